' Draws one page of a calculation sheet for a beam of steel and reinforced concrete onto a
' Graphics surface. beam_181 writes the title and material line and the row labels, then the
' section, bar, stirrup and steel-shape rows. It then fills a result table with one column per
' position: left end, left joint, centre, right joint and right end. It finishes with the grid
' lines. Any position whose ud entry is -1 is left blank, and the current row lives in sx and is
' advanced through pp, so each block depends on the rows used before it.
Partial Public Class frmBeamSRC
    Inherits System.Windows.Forms.Form

    '計算書作成
    Private Sub beam_181(ByVal g As Graphics, ByVal datf1() As Single, ByVal datf2(,) As Single, _
ByVal dati1() As Integer, ByVal dati2() As Integer, ByVal resf(,) As Single, _
ByVal opt() As Integer, ByVal ud() As Integer, _
ByVal title As String, ByVal l_name As String, ByVal r_name As String, _
ByVal kei_mat() As Integer)
        '計算書の作成
        Dim type() As String, i, j, k As Integer
        ' Holds the eight dimensions of one steel shape, copied from a row of datf2 before it is
        ' passed to shape_h.
        Dim shape_d(7) As Single
        Dim pr_font As Font
        Dim st As String
        Dim bar_mat As String
        Dim sy As Single

        ' Six scratch strings: indices 0 to 4 carry per-position text, while 2 and 3 also carry
        ' the joint-length and bolt lines.
        ReDim type(5)
        ' The font is created on each call and disposed at the end of the method, because Font
        ' holds a GDI handle.
        pr_font = New Font(pr_font_name, pr_font_size1)

        'タイトル
        type(0) = Trim(title)
        ' The cantilever flag and the snow case each append a suffix, so both can appear together,
        ' e.g. title & "（片持梁）（積雪時）".
        If opt(14) > 0 Then type(0) = type(0) & "（片持梁）"
        If snow_case > 0 Then type(0) = type(0) & "（積雪時）"
        Call pr_print1(g, pr_font, 0, 2, type(0))  '1行目

        'デフォルト部材材料;
        type(0) = "（ ｺﾝｸﾘｰﾄ：" & get_concrete_name(datf1(30), opt(2))
        ' Main bar grade: with bar_maru(1) = 0 it comes through kei_mat indexed by opt(12);
        ' otherwise bar_maru(6) = 1 selects bar_m_c(4) and any other value selects bar_m_c(5).
        If bar_maru(1) = 0 Then '(非高強度配筋)
            bar_mat = bar_m_c(kei_mat(opt(12)))
        Else '一般配筋の場合
            If bar_maru(6) <> 1 Then
                bar_mat = bar_m_c(5)
            Else
                bar_mat = bar_m_c(4)
            End If
        End If
        type(1) = ", 主筋：" & bar_mat
        ' An opt(13) above Dn1 prints a fixed high-strength label; otherwise the grade follows the
        ' main-bar rule, except that bar_maru(6) values below 2 select bar_m_c(4).
        If opt(13) > Dn1 Then '高強度筋
            bar_mat = "高強度筋"
        ElseIf bar_maru(2) = 0 Then 'スターラップは文字で表示する(非高強度配筋)
            bar_mat = bar_m_c(kei_mat(opt(13)))
        Else '一般配筋の場合
            If bar_maru(6) < 2 Then
                bar_mat = bar_m_c(4)
            Else
                bar_mat = bar_m_c(5)
            End If
        End If
        type(2) = ", ST：" & bar_mat & " ）"

        ' The material line shares row 0 with the title, starting at column 36.
        Call pr_print1(g, pr_font, 0, 36, type(0) & type(1) & type(2))

        'データ印刷
        Dim sy1 As Single = 13
        ' sx and sx1 are the two label columns (4 and 9) used by pr_print2; sy1 is the 13-column
        ' stride between positions in the result table.
        Dim sx As Single = 4
        Dim sx1 As Single = sx + 5

        Call pr_print1(g, pr_font, 1, 2, "断面") '1行目
        Call pr_print1(g, pr_font, 2, 2, "主筋")
        Call pr_print1(g, pr_font, 3, 2, "ST.")
        Call pr_print1(g, pr_font, 4, 2, "鉄骨部材")

        ' The normal case labels rows 7 to 23 as long-term and short-term items; the snow case
        ' labels only rows 7 to 12, as short-term.
        If snow_case = 0 Then '通常時
            Call pr_print1(g, pr_font, 7, 0.3, "長")
            Call pr_print1(g, pr_font, 8, 0.3, "期")
            Call pr_print1(g, pr_font, 13, 0.3, "短")
            Call pr_print1(g, pr_font, 14, 0.3, "期")

            Call pr_print2(g, pr_font, 7, sx, " ML", sx1, "(検定)")   '長期・曲げ
            Call pr_print2(g, pr_font, 8, sx, "sMo,", sx1, "rMo")

            Call pr_print1(g, pr_font, 9, sx, " QL") '長期・せん断
            Call pr_print2(g, pr_font, 10, sx, "sQa,", sx1, "rQa")
            Call pr_print2(g, pr_font, 11, sx, "sQd", sx1, "(検定)")
            Call pr_print2(g, pr_font, 12, sx, "rQd", sx1, "(検定)")

            Call pr_print1(g, pr_font, 13, sx, " ME") '短期・曲げ
            Call pr_print2(g, pr_font, 14, sx, "sMo", sx1, "(検定)")
            Call pr_print1(g, pr_font, 15, sx, "rMo上")
            Call pr_print1(g, pr_font, 16, sx, "rMo下")

            Call pr_print2(g, pr_font, 17, sx, " MS上", sx1, "(検定)")
            Call pr_print2(g, pr_font, 18, sx, " MS下", sx1, "(検定)")

            Call pr_print2(g, pr_font, 19, sx, " QS,", sx1, " QE") '短期・せん断
            Call pr_print2(g, pr_font, 20, sx, "sQa,", sx1, "rQa")
            Call pr_print2(g, pr_font, 21, sx, "sQd", sx1, "(検定)")
            Call pr_print2(g, pr_font, 22, sx, "rQd", sx1, "(検定)")
            Call pr_print1(g, pr_font, 23, sx, "sMd/M")
        Else '積雪時
            Call pr_print1(g, pr_font, 7, 0.5, "短")
            Call pr_print1(g, pr_font, 8, 0.5, "期")
            Call pr_print2(g, pr_font, 7, sx, " MS", sx1, "(検定)") '短期・曲げ
            Call pr_print2(g, pr_font, 8, sx, "sMo,", sx1, "rMo")
            Call pr_print1(g, pr_font, 9, sx, " QS") '短期・せん断
            Call pr_print2(g, pr_font, 10, sx, "sQa,", sx1, "rQa")
            Call pr_print2(g, pr_font, 11, sx, "sQd", sx1, "(検定)")
            Call pr_print2(g, pr_font, 12, sx, "rQd", sx1, "(検定)")
        End If

        '断面
        sx = 0
        type(0) = Format(10 * datf1(0), "#####0") & " x " & Format(10 * datf1(1), "#####0")
        ' sx was reset to 0 and now counts rows: pp(sx) increments it first, so the section size
        ' lands on row 1. Sizes are multiplied by 10 and printed as integers, e.g. datf1(0) = 40
        ' gives 400.
        Call pr_print1(g, pr_font, pp(sx), 18, type(0))
        ' When bar_maru(1) is nonzero, the bar name comes from a second block of bar_d_c, offset
        ' by 11.
        If bar_maru(1) = 0 Then '主筋(非高強度配筋)
            bar_mat = bar_d_c(0 + opt(12))
        Else '一般配筋の場合
            bar_mat = bar_d_c(11 + opt(12))
        End If
        ' Only the ends and the centre (ud(0), ud(2), ud(4)) carry bar layouts, with six dati1
        ' entries per position. For example, 4, 2, 3, 0 gives "4/2(上)3(下)-" & bar_mat, since the
        ' value after "/" is shown only when it is positive.
        For i = 0 To 2
            If ud(2 * i) <> -1 Then
                type(i) = dati1(i * 6)
                If dati1(i * 6 + 1) > 0 Then type(i) = type(i) & "/" & dati1(i * 6 + 1)
                type(i) = type(i) & "(上)"
                type(i) = type(i) & dati1(i * 6 + 2)
                If dati1(i * 6 + 3) > 0 Then type(i) = type(i) & "/" & dati1(i * 6 + 3)
                type(i) = type(i) & "(下)-" & bar_mat
            Else
                type(i) = ""
            End If
        Next i
        ' The three layouts go on row 2 at columns 18, 39 and 60.
        Call pr_print3(g, pr_font, pp(sx), 18, type(0), 18 + 21, type(1), 18 + 42, type(2))

        'スタ
        If opt(13) > Dn1 Then '高強度筋
            bar_mat = hi_bar_name(opt(13) - Dn1)
        ElseIf bar_maru(2) = 0 Then 'スターラップは文字で表示する(非高強度配筋)
            bar_mat = bar_d_c(0 + opt(13))
        Else '一般配筋の場合
            bar_mat = bar_d_c(11 + opt(13))
        End If
        ' Entries 4 and 5 of each block give the stirrup count and spacing, e.g. 2 and 100 give
        ' "2-" & bar_mat & "@100", printed on row 3.
        For i = 0 To 2
            If ud(2 * i) <> -1 Then
                type(i) = dati1(i * 6 + 4)
                type(i) = type(i) & "-" & bar_mat
                type(i) = type(i) & "@" & dati1(i * 6 + 5)
            Else
                type(i) = ""
            End If
        Next i
        Call pr_print3(g, pr_font, pp(sx), 18, type(0), 18 + 21, type(1), 18 + 42, type(2))

        '形鋼
        For i = 0 To 1
            If i = 0 Then
                If ud(0) <> -1 Then k = 0 Else k = 2
            Else
                k = 1
            End If
            If ud(k) <> -1 Then
                For j = 0 To 7
                    shape_d(j) = datf2(i, j)
                Next j
                type(k) = shape_h(shape_d) & "(" & stl_c(opt(4 + i)) & ")"
            Else
                type(i) = ""
            End If
        Next i

        '継手長さ
        type(2) = "" : type(3) = ""
        ' The joint line is built only when at least one joint position exists. The left value
        ' comes from datf1(9), the right from datf1(Dn1maxOld), and a missing side prints "なし";
        ' the bolt text is added only when opt(7) = 1.
        If ud(1) <> -1 Or ud(3) <> -1 Then
            type(2) = "継手長 左 : "
            If ud(1) <> -1 Then
                type(2) = type(2) & Format(datf1(9), "###0.00")
            Else
                type(2) = type(2) & "なし"
            End If
            type(2) = type(2) & ", 右 : "
            If ud(3) <> -1 Then
                type(2) = type(2) & Format(datf1(Dn1maxOld), "###0.00")
            Else
                type(2) = type(2) & "なし"
            End If
            '継手部のボルト径
            If opt(7) = 1 Then type(3) = "継手部のボルト径 : " & blt_c(opt(3))
        End If

        ' Rows 4 and 5 pair the end shape with the joint lengths and the centre shape with the
        ' bolt text, at columns 18 and 52.
        Call pr_print2(g, pr_font, pp(sx), 18, "端部 " & type(0), 52, type(2))
        Call pr_print2(g, pr_font, pp(sx), 18, "中央 " & type(1), 52, type(3))

        '表題
        For i = 0 To 4
            ' Headings go on row 6 at columns 20 + 13 * i. A blank l_name or r_name falls back to
            ' 左 or 右, positions 1 and 3 are joints, and position 2 is the centre.
            If ud(i) <> -1 Then
                If i = 0 Then
                    type(i) = Trim(l_name)
                    If type(i) = "" Then type(i) = "左"
                    type(i) = type(i) & "端"
                ElseIf i = 4 Then
                    type(i) = Trim(r_name)
                    If type(i) = "" Then type(i) = "右"
                    type(i) = type(i) & "端"
                ElseIf i = 2 Then
                    type(i) = "中央"
                Else
                    type(i) = "継手"
                End If
            Else
                type(i) = ""
            End If
        Next i

        Call pr_print5(g, pr_font, pp(sx), 20, type(0), 20 + 13, type(1), _
                    20 + 26, type(2), 20 + 39, type(3), 20 + 52, type(4))

        '鉄筋の種類・鉄骨の種類・XYZE・強度
        sy = 16 '開始行
        ' From here sx is the row and sy + sy1 * i is the column of position i, e.g. the centre (i
        ' = 2) starts at 16 + 26 = 42; results begin on row 7.
        sx = sx + 1

        For i = 0 To 4
            If ud(i) <> -1 Then
                ' The magnitude of resf(i, 0) is printed, so its sign does not show here; instead
                ' it selects the value used on the next row.
                type(i) = beam_182(Math.Abs(resf(i, 0))) & beam_183(resf(i, 13))
                Call pr_print1(g, pr_font, sx, sy + sy1 * i, type(i))
            End If
        Next i

        '許容限界位置及ビ此レニ応スル高サ
        sx = sx + 1
        For i = 0 To 4
            If ud(i) <> -1 Then
                type(i) = beam_182(resf(i, 7)) & ","
                ' A positive resf(i, 0) shows resf(i, 9), and zero or negative shows resf(i, 10).
                If resf(i, 0) > 0 Then
                    type(i) = type(i) & beam_184(resf(i, 9))
                Else
                    type(i) = type(i) & beam_184(resf(i, 10))
                End If
                Call pr_print1(g, pr_font, sx, sy + sy1 * i, type(i))
            End If
        Next i

        '検定比 1 曲げ /断面係数比 曲げ+軸
        sx = sx + 1
        ' Row 9 holds just two values: datf1(5) under the first position and datf1(25) under the
        ' last (column 16 + 52 = 68).
        Call pr_print1(g, pr_font, sx, sy, beam_182(datf1(5)))
        Call pr_print1(g, pr_font, sx, sy + 4 * sy1, beam_182(datf1(25)))

        '検定比 曲げ・軸　長期
        sx = sx + 1
        For i = 0 To 4
            If ud(i) <> -1 And i <> 2 Then
                ' Both capacities must exceed 0.001 before dividing, so a zero capacity leaves the
                ' cell empty; the long-term rows 10 to 12 skip the centre.
                If resf(i, 16) > 0.001 And resf(i, 17) > 0.001 Then
                    type(i) = beam_182(resf(i, 3) / resf(i, 16)) & "," & beam_184(resf(i, 4) / resf(i, 17))
                    Call pr_print1(g, pr_font, sx, sy + sy1 * i, type(i))
                End If
            End If
        Next i
        '検定比 曲げ    長期
        sx = sx + 1
        For i = 0 To 4
            If ud(i) <> -1 And i <> 2 Then
                type(i) = beam_182(resf(i, 3)) & beam_183(resf(i, 16))
                Call pr_print1(g, pr_font, sx, sy + sy1 * i, type(i))
            End If
        Next i
        '検定比rQAt   長期
        sx = sx + 1
        For i = 0 To 4
            If ud(i) <> -1 And i <> 2 Then
                type(i) = beam_182(resf(i, 4)) & beam_183(resf(i, 17))
                Call pr_print1(g, pr_font, sx, sy + sy1 * i, type(i))
            End If
        Next i

        ' Rows 13 to 24 are printed only in the normal, non-cantilever case. Otherwise sx jumps
        ' straight to 24, so the displacement line always lands on row 25.
        If snow_case = 0 And opt(14) = 0 Then
            '応力
            sx = sx + 1
            ' Stresses exist only for the left end, right end and centre: datf1(4 + i * Dn1) goes
            ' to every second column (16, 42, 68).
            For i = 0 To 2 '左，右，中央位置応力 
                If ud(2 * i) <> -1 Then
                    type(i) = beam_182(datf1(4 + i * Dn1))
                    Call pr_print1(g, pr_font, sx, sy + sy1 * 2 * i, type(i))
                End If
            Next i

            '検定応力比1
            sx = sx + 1
            For i = 0 To 4
                If ud(i) <> -1 Then
                    st = beam_182(resf(i, 8))
                    ' Joint positions also show a ratio taken from resf(i, Rn).
                    If i = 1 Or i = 3 Then st = st & beam_183(resf(i, Rn))
                    Call pr_print1(g, pr_font, sx, sy + sy1 * i, st)
                End If
            Next i
            '短期 Qm
            sx = sx + 1
            For i = 0 To 4
                If ud(i) <> -1 Then
                    Call pr_print1(g, pr_font, sx, sy + sy1 * i, beam_182(resf(i, 11)))
                End If
            Next i
            '短期 Qmc
            sx = sx + 1
            For i = 0 To 4
                If ud(i) <> -1 Then
                    Call pr_print1(g, pr_font, sx, sy + sy1 * i, beam_182(resf(i, 12)))
                End If
            Next i

            sx = sx + 1
            'Mmuo/Muo  短期
            For i = 0 To 4
                ' Rows 17 and 18 are both gated on resf(i, 1) exceeding 0.001.
                If ud(i) <> -1 And resf(i, 1) > 0.001 Then
                    type(i) = beam_182(resf(i, 1)) & beam_183(resf(i, 14))
                    Call pr_print1(g, pr_font, sx, sy + sy1 * i, type(i))
                End If
            Next i
            'Mmlo/Mlo  短期
            sx = sx + 1
            For i = 0 To 4
                If ud(i) <> -1 And resf(i, 1) > 0.001 Then
                    type(i) = beam_182(resf(i, 2)) & beam_183(resf(i, 15))
                    Call pr_print1(g, pr_font, sx, sy + sy1 * i, type(i))
                End If
            Next i
            '設計用短期せん断
            sx = sx + 1
            For i = 0 To 4
                If ud(i) <> -1 Then
                    ' The design short-term shear is the sum of resf(i, 5) and resf(i, 6); only
                    ' the left end adds datf1(6) after a comma.
                    type(i) = beam_182(resf(i, 5) + resf(i, 6))
                    If i = 0 Then type(i) = type(i) & "," & beam_184(datf1(6)) 'Qe
                    Call pr_print1(g, pr_font, sx, sy + sy1 * i, type(i))
                End If
            Next i
            '検定比Qm/Qma  短期
            sx = sx + 1
            For i = 0 To 4
                ' Each ratio is printed only when both divisors exceed 0.001, which avoids
                ' dividing by zero.
                If ud(i) <> -1 And resf(i, 18) > 0.001 And resf(i, 19) > 0.001 Then
                    type(i) = beam_182(resf(i, 5) / resf(i, 18)) & "," & beam_184(resf(i, 6) / resf(i, 19))
                    Call pr_print1(g, pr_font, sx, sy + sy1 * i, type(i))
                End If
            Next i

            '検定比Qm/Qma  短期
            sx = sx + 1
            For i = 0 To 4
                If ud(i) <> -1 Then
                    type(i) = beam_182(resf(i, 5)) & beam_183(resf(i, 18))
                    Call pr_print1(g, pr_font, sx, sy + sy1 * i, type(i))
                End If
            Next i

            '検定比Qc/Qca  短期
            sx = sx + 1
            For i = 0 To 4
                If ud(i) <> -1 Then
                    type(i) = beam_182(resf(i, 6)) & beam_183(resf(i, 19))
                    Call pr_print1(g, pr_font, sx, sy + sy1 * i, type(i))
                End If
            Next i
            'せん断補強筋比
            sx = sx + 1
            For i = 0 To 4
                If ud(i) <> -1 Then
                    ' num_out_32 fills st by reference, so st must be written before it is
                    ' printed.
                    Call num_out_32(resf(i, OptMax), st)
                    Call pr_print1(g, pr_font, sx, sy + sy1 * i, st)
                End If
            Next i

            '部材長;

            type(0) = "部材長 : " & Format(datf1(7), "###0.00")
            type(0) = type(0) & "  フェイス長 左 : " & Format(datf1(8), "###0.00")
            type(0) = type(0) & ", 右 : " & Format(datf1(Rn), "###0.00")
            type(0) = type(0) & "  内のり長さ : " & Format(datf1(37), "###0.00")
            ' Row 24 lists the member length, the left and right face lengths, and the clear
            ' length, all from datf1.
            Call pr_print1(g, pr_font, pp(sx), 2, type(0))
        Else
            sx = 24 '開始行
        End If
        If snow_case = 0 Then
            '地震時割増率,中央点のたわみ変形量 
            If opt(14) = 0 Then
                type(0) = "地震時応力割増率 : " & Format(datf1(47), "###0.00")
                type(0) = type(0) & ", 中央部の変位量 : "
            Else
                type(0) = "先端の変位量 : "
            End If
            ' resf(0, 25) is scaled by 10 and shown in mm, e.g. 0.35 prints as 3.5 mm; results of
            ' 0.001 or less show "-". The "(1/n)" ratio is added only when resf(0, 26) exceeds
            ' 0.01.
            If 10 * resf(0, 25) > 0.001 Then
                Call num_out_41(CSng(10 * resf(0, 25)), st)
                type(0) = type(0) & Trim(st) & "mm"
                If resf(0, 26) > 0.01 Then
                    type(0) = type(0) & " (1/" & float_to_int_to_str(resf(0, 26)) & ")"
                End If
            Else
                type(0) = type(0) & "  -"
            End If
            Call pr_print1(g, pr_font, pp(sx), 2, type(0))
        End If

        '罫線
        Call pr_box(g, 0, line_h, pr_xw * chrx, (pr_yw - 1) * line_h, 1)
        Call pr_line(g, 0, 4 * line_h, pr_xw * chrx, 4 * line_h, 0, 1)
        Call pr_line(g, 0, 7 * line_h, pr_xw * chrx, 7 * line_h, 0, 1)
        Call pr_line(g, 0, 13 * line_h, pr_xw * chrx, 13 * line_h, 0, 1)
        Call pr_line(g, 0, 24 * line_h, pr_xw * chrx, 24 * line_h, 0, 1)

        Call pr_line(g, 17 * chrx, 6 * line_h, pr_xw * chrx, 6 * line_h, 0, 1)
        Call pr_line(g, 3 * chrx, 9 * line_h, pr_xw * chrx, 9 * line_h, 0, 1)
        Call pr_line(g, 3 * chrx, 19 * line_h, pr_xw * chrx, 19 * line_h, 0, 1)
        Call pr_line(g, 17 * chrx, 1 * line_h, 17 * chrx, 24 * line_h, 0, 1)
        Call pr_line(g, 3 * chrx, 7 * line_h, 3 * chrx, 24 * line_h, 0, 1)
        ' Draws vertical lines at columns 30, 43, 56 and 69 between the five position columns; sy1
        ' is 13, so both ends share the same x.
        For i = 0 To 3
            Call pr_line(g, (30 + sy1 * i) * chrx, 6 * line_h, (30 + 13 * i) * chrx, 24 * line_h, 0, 1)
        Next i
        ' Releases the font created at the start of the method.
        pr_font.Dispose()
    End Sub

    '鉄筋量出力;
    Private Function beam_182(ByVal s As Single) As String
        Dim str As String
        Call num_out_60(s, str)
        ' An empty string from num_out_60 becomes a padded zero, so a present position never shows
        ' an empty cell.
        If str = "" Then str = "     0"
        beam_182 = str
    End Function

    '検定比出力;
    Private Function beam_183(ByVal s As Single) As String
        Dim str As String
        Call num_out_22(s, str)
        ' An empty string from num_out_22 stays empty, so no bare "()" is printed after a value;
        ' otherwise the text is wrapped in parentheses.
        If str = "" Then
            beam_183 = ""
        Else
            beam_183 = "(" & str & ")"
        End If
    End Function

    '鉄骨量出力;
    Private Function beam_184(ByVal s As Single) As String
        Dim str As String
        ' Values strictly between -10000 and 100000 use num_out_50; anything else, e.g. 250000,
        ' uses num_out_60.
        If -10000 < s And s < 100000 Then
            Call num_out_50(s, str)
        Else
            Call num_out_60(s, str)
        End If
        ' An empty result is replaced by a padded zero, as in beam_182.
        If str = "" Then str = "    0"
        beam_184 = str
    End Function

    ''' <summary>
    ''' Increments k in place and returns the new value, so pp(sx) both supplies a row and advances
    ''' sx; sx = 3 yields row 4 and leaves sx at 4.
    ''' </summary>
    Private Function pp(ByRef k As Single) As Single
        k = k + 1
        pp = k
    End Function
End Class
