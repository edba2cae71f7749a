' Draws one printed page of a steel column check on a Graphics surface. col_181 first fills a
' left-hand table of axial force, moment, shear and check ratio, set out by X/Y direction and
' column head/base. It then prints a right-hand list of section properties, slenderness, allowable
' stresses and ratios, and finally draws the frame and grid lines. The class-level snow_case
' switches between a long-term-plus-seismic layout and a shorter snow-only short-term layout. pp
' supplies successive row numbers for the right-hand list, and get_steel_name supplies the
' material suffix of the section line.
Option Strict Off
Option Explicit On

Imports System.Drawing.Graphics

Partial Public Class frmColS
	Inherits System.Windows.Forms.Form

#Region "archi1_roof"

	''' <summary>
	''' In the pr_print calls the first number after the font matches the rows of the grid drawn at
	''' the end, and the numbers after that match its columns. os and s are reused as scratch cells,
	''' so each block overwrites them before it prints.
	''' </summary>
	Private Sub col_181(ByVal g As System.Drawing.Graphics, ByVal datf1 As Single(), ByVal datf2 As Single(), ByVal dati As Integer(), ByVal opt As Integer(), ByVal resf1 As Single(), ByVal resf2 As Single(), ByVal resi As Integer(), ByVal title As String)
		Dim i, j As Integer
		Dim s As String
		Dim f(4) As Single
		Dim r(6) As Single
		Dim os(5) As String

		Dim GFont As New System.Drawing.Font(pr_font_name, pr_font_size1)

		Dim fx, fy As Single
		Dim pp01 As Single = 46

		' 縦表題
		If snow_case = 0 Then
			pr_print1(g, GFont, 0, 2, title)
		Else
			pr_print1(g, GFont, 0, 2, Trim(title) & " (積雪時)")
		End If

		' shape_dat stays 0 when dati(0) is outside 0 to 7, so such sections are treated like an H
		' shape both here and in the later axis and web checks.
		Dim shape_dat As Integer
		Select Case dati(0)
			Case 0, 1, 2, 3 'H形
				shape_dat = dati(0)
			Case 4 '角形鋼管
				shape_dat = 13
			Case 5 '丸形鋼管
				shape_dat = 14
			Case 6
				shape_dat = 9
			Case 7 '辺長等厚山形
				shape_dat = 15
		End Select

		s = get_steel_name(dati(0), opt(0))
		' Box (13) and pipe (14) get their own section text; H, code 9 and angle (15) all use
		' shape_h.
		If shape_dat = 13 Then
			pr_print2(g, GFont, 1, 2, "部材断面", 17, shape_box(datf2) & s)
		ElseIf shape_dat = 14 Then
			pr_print2(g, GFont, 1, 2, "部材断面", 17, shape_pipe(datf2) & s)
		Else
			pr_print2(g, GFont, 1, 2, "部材断面", 17, shape_h(datf2) & s)
		End If

		os(1) = "X方向"
		os(2) = "Y方向"
		' For H and angle sections, dati(1) names the strong-axis direction: 0 marks X strong and
		' Y weak, 1 the reverse, and any other value marks both weak. Other shapes get three
		' spaces of padding instead.
		If shape_dat <= 3 Or shape_dat = 15 Then 'H形鋼 or 辺長等厚山形
			For i = 0 To 1
				If i = dati(1) Then
					os(i + 1) = os(i + 1) & "(強軸)"
				Else
					os(i + 1) = os(i + 1) & "(弱軸)"
				End If
			Next
		Else
			os(1) = "   " & os(1)
			os(2) = "   " & os(2)
		End If

		pr_print2(g, GFont, 2, 17, os(1), 33, os(2))
		pr_print4(g, GFont, 3, 17, "柱頭", 25, "柱脚", 33, "柱頭", 41, "柱脚")


		' Axial force comes only from resf1 and fills one cell per direction, at columns 14 (X)
		' and 30 (Y).
		For i = 0 To 1
			num_out_70(t_to_kn(resf1(i)), s)
			os(i) = s
		Next
		If snow_case = 0 Then
			pr_print4(g, GFont, 4, 2, "長期", 9, "NL", 14, os(0), 30, os(1))
		Else
			pr_print4(g, GFont, 4, 2, "短期", 9, "NS", 14, os(0), 30, os(1))
		End If

		' The os(0), os(2), os(1), os(3) print order puts datf1(7) at X head, datf1(9) at X base,
		' datf1(8) at Y head and datf1(10) at Y base.
		For i = 0 To 3
			num_out_70(datf1(7 + i), s)
			os(i) = s
		Next
		If snow_case = 0 Then
			pr_print5(g, GFont, 5, 9, "ML", 14, os(0), 22, os(2), 30, os(1), 38, os(3))
		Else
			pr_print5(g, GFont, 5, 9, "MS", 14, os(0), 22, os(2), 30, os(1), 38, os(3))
		End If

		'検定比
		For i = 0 To 1
			os(i) = ""
			num_out_22(resf1(18 + i), s)
			If s <> "" Then
				os(i) = "(" & s & ")"
			End If
			os(i + 2) = ""
			num_out_22(resf2(18 + i), s)
			If s <> "" Then
				os(i + 2) = "(" & s & ")"
			End If
		Next
		' resf1 ratios land under the head columns and resf2 ratios under the base columns, at
		' index 18 for X and 19 for Y. An empty formatter result leaves the cell blank rather than
		' printing "()".
		pr_print5(g, GFont, 6, 1, "(検定比)", 15, os(0), 23, os(2), 31, os(1), 39, os(3))


		'短期
		'もし長期のみで計算された場合は、datf1(5)のデータはない
		If snow_case = 0 Then
			' NE+ reads datf1(5..6) and NE- reads datf1(38..39). Rows 7 to 15 stay empty in the
			' snow layout.
			For i = 0 To 1
				num_out_70(datf1(5 + i), s)
				os(i) = s
				num_out_70(datf1(38 + i), s)
				os(i + 2) = s
			Next
			pr_print4(g, GFont, 7, 2, "短期", 9, "NE+", 14, os(0), 30, os(1))
			pr_print3(g, GFont, 8, 9, "NE-", 14, os(2), 30, os(3))

			For i = 0 To 3
				num_out_70(datf1(11 + i), s)
				os(i) = s
			Next
			pr_print5(g, GFont, 9, 9, "ME", 14, os(0), 22, os(2), 30, os(1), 38, os(3))

			For i = 0 To 1
				num_out_70(t_to_kn(resf1(8 + i)), s)
				os(i) = s
				num_out_70(t_to_kn(resf2(8 + i)), s)
				os(i + 2) = s
			Next
			pr_print5(g, GFont, 10, 9, "MS", 14, os(0), 22, os(2), 30, os(1), 38, os(3))

			' i = 0 reads resf1(2) and (3) for NS+; i = 1 reads resf1(4) and (5) for NS-.
			For i = 0 To 1
				For j = 0 To 1
					num_out_70(t_to_kn(resf1(2 + i * 2 + j)), s)
					os(j) = s
				Next j
				If i = 0 Then
					s = "NS+"
				Else
					s = "NS-"
				End If
				pr_print3(g, GFont, 11 + i, 9, s, 14, os(0), 30, os(1))
			Next i

			For i = 0 To 3
				num_out_70(datf1(25 + i), s)
				' With calc_opt1 = 1, an empty ME' value prints as a right-aligned 0 instead of a
				' blank.
				If calc_opt1 = 1 And s = "" Then
					s = "      0"
				End If
				os(i) = s
			Next

			pr_print5(g, GFont, 13, 9, "ME'", 14, os(0), 22, os(2), 30, os(1), 38, os(3))

			For i = 0 To 1
				For j = 0 To 1
					os(j) = ""
					' The stride of 4 makes the + row read indexes 24 and 25 and the - row read 28
					' and 29, from both resf1 and resf2.
					num_out_22(resf1(24 + i * 4 + j), s)
					If s <> "" Then
						os(j) = "(" & s & ")"
					End If
					os(j + 2) = ""
					num_out_22(resf2(24 + i * 4 + j), s)
					If s <> "" Then
						os(j + 2) = "(" & s & ")"
					End If
				Next j
				If i = 0 Then
					s = "(検定比) +"
				Else
					s = "         -"
				End If
				pr_print5(g, GFont, 14 + i, 1, s, 15, os(0), 23, os(2), 31, os(1), 39, os(3))
			Next i
		End If

		' Shear is printed per direction from resf1 only: QL (or QS) from indexes 10 and 11, with
		' ratios from 30 and 31.
		For j = 0 To 1
			num_out_70(t_to_kn(resf1(10 + j)), s)
			os(j) = s
		Next
		If snow_case = 0 Then
			pr_print4(g, GFont, 16, 2, "長期", 9, "QL", 14, os(0), 30, os(1))
		Else
			pr_print4(g, GFont, 16, 2, "短期", 9, "QS", 14, os(0), 30, os(1))
		End If
		For j = 0 To 1
			num_out_22(resf1(30 + j), s)
			os(j) = ""
			If s <> "" Then
				os(j) = "(" & s & ")"
			End If
		Next
		pr_print3(g, GFont, 17, 1, "(検定比)", 15, os(0), 31, os(1))
		' QE comes from datf1(17..18), QS from resf1(12..13), and their ratios from resf1(32..33).
		If snow_case = 0 Then
			For j = 0 To 1
				num_out_70(datf1(17 + j), s)
				os(j) = s
			Next
			pr_print4(g, GFont, 18, 2, "短期", 9, "QE", 14, os(0), 30, os(1))
			For j = 0 To 1
				num_out_70(t_to_kn(resf1(12 + j)), s)
				os(j) = s
			Next
			pr_print3(g, GFont, 19, 9, "QS", 14, os(0), 30, os(1))
			For j = 0 To 1
				num_out_22(resf1(32 + j), s)
				os(j) = ""
				If s <> "" Then
					os(j) = "(" & s & ")"
				End If
			Next
			pr_print3(g, GFont, 20, 1, "(検定比)", 15, os(0), 31, os(1))
		End If

		pp01 = pp01 + 2
		' Each pp call adds one to num_rev_column before returning it, so the first line gets row
		' 2 and every label or value line takes the next row. Labels sit at column 48 and values
		' at 50.
		Dim num_rev_column As Single = 1
		pr_print1(g, GFont, pp(num_rev_column), pp01, "断面性能")    '90.2.16 修正
		os(0) = "Ae = " & Format(resf1(45), "########0.0")
		os(0) = os(0) & ", Zex = " & Format(resf1(46), "#########0")
		os(0) = os(0) & ", Zey = " & Format(resf1(47), "#########0")
		pr_print1(g, GFont, pp(num_rev_column), pp01 + 2, os(0))
		pr_print1(g, GFont, pp(num_rev_column), pp01, "細長比")
		num_out_32(datf1(0), s)
		os(0) = "lkx =" & s
		num_out_41(resf1(41), s)
		os(0) = os(0) & ", λx =" & s
		pr_print1(g, GFont, pp(num_rev_column), pp01 + 2, os(0))
		num_out_32(datf1(1), s)
		os(0) = "lky =" & s
		num_out_41(resf1(42), s)
		os(0) = os(0) & ", λy =" & s
		pr_print1(g, GFont, pp(num_rev_column), pp01 + 2, os(0))
		pr_print1(g, GFont, pp(num_rev_column), pp01, "許容圧縮応力度")
		' The long-term layout prints resf1(35) and (36) on one line; the snow layout prints only
		' resf1(35), labelled short-term.
		If snow_case = 0 Then
			os(0) = "長期："
			os(1) = ", 短期："
			For i = 0 To 1
				os(i) = os(i) & num_out_f(resf1(35 + i))
			Next
		Else
			os(0) = "短期：" & num_out_f(resf1(35))
			os(1) = ""
		End If
		pr_print1(g, GFont, pp(num_rev_column), pp01 + 2, os(0) & os(1))
		os(0) = "許容曲げ応力度"
		' The lb length is shown only for shapes other than box (4) and pipe (5).
		If Not dati(0) = 4 And Not dati(0) = 5 Then
			os(0) = os(0) & " ( lb = " & Format(datf1(2), "##0.00") & " )"
		End If
		pr_print1(g, GFont, pp(num_rev_column), pp01, os(0))
		If snow_case = 0 Then
			os(0) = "長期：" & num_out_f(resf1(37)) & "(X)"
			os(0) = os(0) & ", " & num_out_f(resf1(38)) & "(Y)"
			os(1) = "短期：" & num_out_f(resf1(39)) & "(X)"
			os(1) = os(1) & ", " & num_out_f(resf1(40)) & "(Y)"
			pr_print1(g, GFont, pp(num_rev_column), pp01 + 2, os(0))
			pr_print1(g, GFont, pp(num_rev_column), pp01 + 2, os(1))
		Else
			os(0) = "短期：" & num_out_f(resf1(37)) & "(X)"
			os(0) = os(0) & ", " & num_out_f(resf1(38)) & "(Y)"
			pr_print1(g, GFont, pp(num_rev_column), pp01 + 2, os(0))
		End If

		' The combined-ratio, width-thickness and web lines are skipped for code 9 and in the snow
		' layout.
		If snow_case = 0 And Not shape_dat = 9 Then
			os(0) = "曲げ・せん断の合成検定比"
			pr_print1(g, GFont, pp(num_rev_column), pp01, os(0))
			' Each printed ratio is the larger of the two ends. For example, resf1(54) = 0.42 and
			' resf2(54) = 0.57 print as 0.57(X).
			If resf1(54) > resf2(54) Then
				fx = resf1(54)
			Else
				fx = resf2(54)
			End If
			If resf1(55) > resf2(55) Then
				fy = resf1(55)
			Else
				fy = resf2(55)
			End If
			s = Format(fx, "#0.00")
			os(0) = "長期：" & s & "(X)"
			s = Format(fy, "#0.00")
			os(0) = os(0) & ", " & s & "(Y)"
			pr_print1(g, GFont, pp(num_rev_column), pp01 + 2, os(0))
			If resf1(56) > resf2(56) Then
				fx = resf1(56)
			Else
				fx = resf2(56)
			End If
			If resf1(57) > resf2(57) Then
				fy = resf1(57)
			Else
				fy = resf2(57)
			End If
			s = Format(fx, "#0.00")
			os(0) = "短期：" & s & "(X)"
			s = Format(fy, "#0.00")
			os(0) = os(0) & ", " & s & "(Y)"
			pr_print1(g, GFont, pp(num_rev_column), pp01 + 2, os(0))

			'幅厚比 
			For i = 0 To 1
				' Width-thickness ranks 0 to 3 become FA to FD; any other value prints empty
				' parentheses.
				If resi(i) = 0 Then
					os(i + 1) = "(FA)"
				ElseIf resi(i) = 1 Then
					os(i + 1) = "(FB)"
				ElseIf resi(i) = 2 Then
					os(i + 1) = "(FC)"
				ElseIf resi(i) = 3 Then
					os(i + 1) = "(FD)"
				Else
					os(i + 1) = "(  )"
				End If

			Next i

			os(0) = "幅厚比 "
			If shape_dat <= 3 Or shape_dat = 15 Then
				os(0) = os(0) & "フランジ"
			End If
			num_out_41(resf1(43), s)
			os(0) = os(0) & s & os(1)
			pr_print1(g, GFont, pp(num_rev_column), pp01, os(0))
			' Only H and angle sections get a web line, placed at column pp01 + 7.
			If shape_dat <= 3 Or shape_dat = 15 Then
				os(0) = "ウェブ  "
				num_out_41(resf1(44), s)
				os(0) = os(0) & s & os(2)
				pr_print1(g, GFont, pp(num_rev_column), pp01 + 7, os(0))
			End If
		End If

		' opt(1) to opt(4) are hundredths, so 130 prints as 1.30. When the two X values differ,
		' only opt(2) is printed, labelled as the column base; Y works the same way with opt(3)
		' and opt(4).
		If (opt(1) + opt(2) + opt(3) + opt(4)) > 0 And snow_case = 0 Then
			pr_print1(g, GFont, pp(num_rev_column), pp01, "冷間成形角形鋼管の応力割増率")
			If opt(1) = opt(2) Then
				os(0) = Format(opt(1) / 100#, "#0.00") & "(X方向)"
			Else
				os(0) = Format(opt(2) / 100#, "#0.00") & "(X方向柱脚)"
			End If
			os(0) = os(0) & ", "
			If opt(3) = opt(4) Then
				os(0) = os(0) & Format(opt(3) / 100#, "#0.00") & "(Y方向)"
			Else
				os(0) = os(0) & Format(opt(4) / 100#, "#0.00") & "(Y方向柱脚)"
			End If
			pr_print1(g, GFont, pp(num_rev_column), pp01 + 2, os(0))
		End If


		' Column 47 is the divider between the table and the right-hand list. The horizontal rules
		' at rows 4, 7, 16 and 18 separate the force groups, and the verticals at 15, 23, 31 and
		' 39 match the cell columns used above.
		pp01 = pp01 - 1
		pr_box(g, 0, line_h, pr_xw * chrx, (pr_yw - 1) * line_h, 1)
		pr_line(g, 0, 4 * line_h, pp01 * chrx, 4 * line_h, 0, 1)
		pr_line(g, 0, 7 * line_h, pp01 * chrx, 7 * line_h, 0, 1)
		pr_line(g, 0, 16 * line_h, pp01 * chrx, 16 * line_h, 0, 1)
		pr_line(g, 0, 18 * line_h, pp01 * chrx, 18 * line_h, 0, 1)
		pr_line(g, 15 * chrx, 2 * line_h, pp01 * chrx, 2 * line_h, 0, 1)
		pr_line(g, 15 * chrx, 3 * line_h, pp01 * chrx, 3 * line_h, 0, 1)
		pr_line(g, pp01 * chrx, line_h, pp01 * chrx, (pr_yw - 1) * line_h, 0, 1)
		pr_line(g, 15 * chrx, line_h, 15 * chrx, (pr_yw - 1) * line_h, 0, 1)
		pr_line(g, 31 * chrx, 2 * line_h, 31 * chrx, (pr_yw - 1) * line_h, 0, 1)
		pr_line(g, 23 * chrx, 3 * line_h, 23 * chrx, (pr_yw - 1) * line_h, 0, 1)
		pr_line(g, 39 * chrx, 3 * line_h, 39 * chrx, (pr_yw - 1) * line_h, 0, 1)
		GFont.Dispose()

	End Sub
	''' <summary>
	''' The ByRef argument is advanced in place, so the caller's counter keeps the running row
	''' across calls.
	''' </summary>
	Private Function pp(ByRef k As Single) As Single
		k = k + 1
		pp = k
	End Function
#End Region

#Region "テーブル用関数"

	''' <summary>
	''' The default name comes from stl_c(mat). Box (4) and pipe (5) sections override it only for
	''' mat 0 and 2, and the result is wrapped in parentheses to be appended to the section text.
	''' </summary>
	Function get_steel_name(ByVal shape As Integer, ByVal mat As Integer) As String
		Dim steel_name As String
		Dim ret As String

		steel_name = stl_c(mat)

		'角形鋼管、丸形鋼管の場合
		If shape = 4 Then
			If mat = 0 Then
				steel_name = "STKR400"
			ElseIf mat = 2 Then
				steel_name = "STKR490"
			End If
		ElseIf shape = 5 Then
			If mat = 0 Then
				steel_name = "STK400"
			ElseIf mat = 2 Then
				steel_name = "STK490"
			End If
		End If

		ret = "(" & steel_name & ")"

		get_steel_name = ret
	End Function

#End Region

#Region "変数宣言"


#End Region

End Class
