' Draws one reinforced-concrete beam result sheet onto a Graphics surface. beam_181 lays out a
' titled table with left-end, centre and right-end columns holding bar arrangement, reinforcement
' ratios, and moments and shears with their check ratios, then writes notes to the right and rules
' the grid last. Values come from datf and dati (inputs) and resf (results), each read through a
' fixed per-column block offset. Each pr_print helper gets a row number and character column for
' every piece of text, and pp advances a shared row counter for the notes column.
Option Strict Off
Option Explicit On

Partial Public Class frmBeamRC
	Inherits System.Windows.Forms.Form


	'======================================================================
    Private Sub beam_181(ByVal g As Graphics, ByVal datf() As Single, ByVal dati() As Integer, ByVal resf() As Single, ByVal opt() As Integer, ByVal ud() As Integer, ByVal title As String, ByVal l_name As String, ByVal r_name As String, ByVal kei_mat() As Integer)

        ' cc holds the three column strings (left end, centre, right end) and is reused for every
        ' row; com is scratch for one formatted value or name.
        Dim cc(2), com As String
        Dim m_font As New Font(pr_font_name, pr_font_size1)
        ' j and k are Single yet serve as loop counters and array indexes, which Option Strict Off
        ' lets convert implicitly; j is later reused as the side-note row counter.
        Dim j, k As Single
		cc(0) = Trim(title)
		If opt(7) > 0 Then cc(0) = cc(0) & "（片持梁）"
        If snow_case > 0 Then cc(0) = cc(0) & "（積雪時）"

        pr_print1(g, m_font, 0, 2, cc(0))
        cc(0) = "（ ｺﾝｸﾘｰﾄ：" & get_concrete_name(datf(30), opt(6))
        ' With bar_maru(1) = 0 the material follows kei_mat for the bar code in dati(18);
        ' otherwise bar_maru(6) alone picks entry 4 (when 1) or 5. Stirrups use a different split,
        ' so bar_maru(6) = 0 gives main bars entry 5 but stirrups entry 4.
        If bar_maru(1) = 0 Then
            com = bar_m_c(kei_mat(dati(18)))
        Else
            If bar_maru(6) = 1 Then
                com = bar_m_c(4)
            Else
                com = bar_m_c(5)
            End If
        End If
        cc(1) = ", 主筋：" & com
        ' A stirrup code above Dn marks a high-strength bar; the same test later selects
        ' hi_bar_name with the code minus Dn.
        If dati(19) > Dn Then
            com = "高強度筋"
        Else
            If bar_maru(2) = 0 Then
                com = bar_m_c(kei_mat(dati(19)))
            Else
                If bar_maru(6) >= 2 Then
                    com = bar_m_c(5)
                Else
                    com = bar_m_c(4)
                End If
            End If
        End If
        cc(2) = ", ST：" & com & " ）"
        pr_print1(g, m_font, 0, 44, cc(0) & cc(1) & cc(2))

        cc(0) = "B = " & Format(10 * datf(0), "#####0") & ", D = " & Format(10 * datf(1), "#####0")
        pr_print2(g, m_font, 1, 2, "部材断面", 20, cc(0))
        pr_print3(g, m_font, 2, 26, "端", 39, "中央", 56, "端")
        pr_print2(g, m_font, 2, 22, l_name, 52, r_name)
        ' When bar_maru(1) is set, the diameter name comes from a second range 11 entries further
        ' on, e.g. dati(18) = 3 reads bar_d_c(14).
        If bar_maru(1) = 0 Then
            com = bar_d_c(dati(18))
        Else
            com = bar_d_c(11 + dati(18))
        End If
        ' Each column owns six dati entries from k*6: top bars +0/+1, bottom bars +2/+3, stirrup
        ' count +4, spacing +5; the right-end bottom row (k=2, j=1) reads dati(14) and dati(15).
        For j = 0 To 1
            For k = 0 To 2
                ' A negative ud(k) blanks that column only for the bar, pt, stirrup and pw rows;
                ' later rows ignore ud.
                If ud(k) >= 0 Then
                    cc(k) = num_bar(dati(k * 6 + 2 * j)) & "/" & num_bar(dati(k * 6 + 2 * j + 1)) & "-" & com
                Else
                    cc(k) = ""
                End If
            Next
            If j = 0 Then
                pr_print5(g, m_font, 3, 2, "主筋", 10, "上", 19, cc(0), 34, cc(1), 49, cc(2))
            Else
                pr_print4(g, m_font, 4, 10, "下", 19, cc(0), 34, cc(1), 49, cc(2))
            End If
        Next
        For k = 0 To 2
            If ud(k) >= 0 Then
                ' Results use a stride of Rn per column; offset 2 is printed as a percentage.
                num_out_22(100 * resf(k * Rn + 2), cc(k))
            Else
                cc(k) = ""
            End If
        Next
        pr_print4(g, m_font, 5, 7, "pt(%)", 20, cc(0), 35, cc(1), 50, cc(2))

        If dati(19) > Dn Then
            com = hi_bar_name(dati(19) - Dn)
        Else
            If bar_maru(2) = 0 Then
                com = bar_d_c(dati(19))
            Else
                com = bar_d_c(11 + dati(19))
            End If
        End If
        For k = 0 To 2
            If ud(k) >= 0 Then
                cc(k) = Format(dati(k * 6 + 4), "0") & "-" & com & "@" & Format(dati(k * 6 + 5), "###")
            Else
                cc(k) = ""
            End If
        Next
        pr_print4(g, m_font, 6, 2, "ST.", 20, cc(0), 35, cc(1), 50, cc(2))
        For k = 0 To 2
            If ud(k) >= 0 Then
                num_out_22(100 * resf(k * Rn + 9), cc(k))
            Else
                cc(k) = ""
            End If
        Next
        pr_print4(g, m_font, 7, 7, "pw(%)", 20, cc(0), 35, cc(1), 50, cc(2))
        ' Inputs use a stride of 10 per column: +2 dt (shown times ten), +3 long-term moment, +4
        ' seismic moment, +5 long-term shear.
        For k = 0 To 2
            num_out_70(10 * datf(k * 10 + 2), cc(k))
        Next
        pr_print4(g, m_font, 8, 7, "dt", 18, cc(0), 33, cc(1), 48, cc(2))
        For k = 0 To 2
            num_out_70(datf(k * 10 + 3), cc(k))
        Next
        If snow_case = 0 Then
            pr_print5(g, m_font, 9, 2, "長期", 7, "ML", 18, cc(0), 33, cc(1), 48, cc(2))
        Else
            pr_print5(g, m_font, 9, 2, "短期", 7, "MS", 18, cc(0), 33, cc(1), 48, cc(2))
        End If
        ' An empty ratio string is replaced by " 0.00" so the parentheses never print empty.
        For k = 0 To 2
            num_out_70(t_to_kn(resf(k * Rn + 3)), cc(k))
            num_out_22(resf(k * Rn + 6), com)
            If com = "" Then com = " 0.00"
            cc(k) = cc(k) & " (" & com & ")"
        Next
        pr_print4(g, m_font, 10, 7, "MA (検定比)", 18, cc(0), 33, cc(1), 48, cc(2))

        ' The seismic rows 11 to 14 appear only outside the snow case for a non-cantilever beam,
        ' and their centre column is blank.
        If snow_case = 0 And opt(7) = 0 Then
            For k = 0 To 2
                If k <> 1 Then
                    num_out_70(datf(k * 10 + 4), cc(k))
                Else
                    cc(k) = ""
                End If
            Next
            pr_print5(g, m_font, 11, 2, "短期", 7, "ME", 18, cc(0), 33, cc(1), 48, cc(2))
            ' If the top value formats to nothing, seven spaces hold its place so the bottom value
            ' still lands in the second half of the cell.
            For k = 0 To 2
                If k <> 1 Then
                    num_out_70(t_to_kn(resf(k * Rn)), cc(k))
                    If cc(k) = "" Then cc(k) = "       "
                    num_out_70(t_to_kn(resf(k * Rn + 1)), com)
                    cc(k) = cc(k) & com
                Else
                    cc(k) = ""
                End If
            Next
            pr_print5(g, m_font, 12, 7, "MS", 10, "上 下", 18, cc(0), 33, cc(1), 48, cc(2))
            For k = 0 To 2
                If k <> 1 Then
                    num_out_70(t_to_kn(resf(k * Rn + 4)), cc(k))
                    If cc(k) = "" Then cc(k) = "       "
                    num_out_70(t_to_kn(resf(k * Rn + 5)), com)
                    cc(k) = cc(k) & com
                Else
                    cc(k) = ""
                End If
            Next
            pr_print5(g, m_font, 13, 7, "MA", 10, "上 下", 18, cc(0), 33, cc(1), 48, cc(2))
            For k = 0 To 2
                If k <> 1 Then
                    num_out_22(resf(k * Rn + 7), com)
                    If com = "" Then com = " 0.00"
                    cc(k) = " (" & com & ")"
                    num_out_22(resf(k * Rn + 8), com)
                    If com = "" Then com = " 0.00"
                    cc(k) = cc(k) & "(" & com & ")"
                Else
                    cc(k) = ""
                End If
            Next
            pr_print5(g, m_font, 14, 1, "(検定比)", 10, "上 下", 18, cc(0), 33, cc(1), 48, cc(2))
        End If

        ' Only the ends get a shear entry; the α factor at offset 14 is appended only when the
        ' shear string is non-empty.
        For k = 0 To 2
            If k <> 1 Then
                num_out_70(datf(k * 10 + 5), cc(k))
                If cc(k) <> "" Then
                    num_out_42(resf(k * Rn + 14), com)
                    cc(k) = cc(k) & com
                End If
            Else
                cc(k) = ""
            End If
        Next
        ' In the long-term case row 16 adds τa1 values, resf(68) in the left column and resf(69)
        ' in the right column, each shifted seven spaces.
        If snow_case = 0 Then
            pr_print5(g, m_font, 15, 2, "長期", 7, "QL α", 18, cc(0), 33, cc(1), 48, cc(2))
			num_out_42(resf(68), cc(0))
			num_out_42(resf(69), cc(1))
			cc(0) = "       " & cc(0)
			cc(1) = "       " & cc(1)
			pr_print3(g, m_font, 16, 7, "   τa1", 18, cc(0), 48, cc(1))
        Else
            pr_print5(g, m_font, 15, 2, "短期", 7, "QS α", 18, cc(0), 33, cc(1), 48, cc(2))
        End If

        For k = 0 To 2
            If k <> 1 Then
                num_out_70(t_to_kn(resf(k * Rn + 10)), cc(k))
                If cc(k) = "" Then cc(k) = "       "
                num_out_22(resf(k * Rn + 12), com)
                If com = "" Then com = " 0.00"
                cc(k) = cc(k) & " (" & com & ")"
            Else
                cc(k) = ""
            End If
        Next
        pr_print4(g, m_font, 17, 7, "QA (検定比)", 18, cc(0), 33, cc(1), 48, cc(2))

        If snow_case = 0 And opt(7) = 0 Then
            For k = 0 To 2
                If k <> 1 Then
                    ' The seismic shear is the single value datf(6), repeated in both end columns
                    ' instead of read per column.
                    num_out_70(datf(6), cc(k))
                    If cc(k) <> "" Then
                        num_out_42(resf(k * Rn + 15), com)
                        cc(k) = cc(k) & com
                    End If
                Else
                    cc(k) = ""
                End If
            Next
            pr_print5(g, m_font, 18, 2, "短期", 7, "QE α", 18, cc(0), 33, cc(1), 48, cc(2))
            For k = 0 To 2
                num_out_70(t_to_kn(resf(k * Rn + 19)), cc(k))
                ' τa1 is appended only at the ends, for a non-empty shear, a value above 0.001 and
                ' skip_tau = 0; the centre still prints its shear.
                If k <> 1 And cc(k) <> "" And resf(k * Rn + 20) > 0.001 And skip_tau = 0 Then
                    num_out_42(resf(k * Rn + 20), com)
                    cc(k) = cc(k) & com
                End If
            Next
            pr_print4(g, m_font, 19, 7, "QS τa1", 18, cc(0), 33, cc(1), 48, cc(2))
            ' This loop and the one before fill the centre column too, without checking ud.
            For k = 0 To 2
                num_out_70(t_to_kn(resf(k * Rn + 11)), cc(k))
                If cc(k) = "" Then cc(k) = "       "
                num_out_22(resf(k * Rn + 13), com)
                If com = "" Then com = " 0.00"
                cc(k) = cc(k) & " (" & com & ")"
            Next
            pr_print4(g, m_font, 20, 7, "QA (検定比)", 18, cc(0), 33, cc(1), 48, cc(2))

            ' Side notes sit at column 65, outside the table frame; pp increments j before each
            ' use, so the first note lands on row 2, while a bare j keeps the current row so the
            ' left face length shares its label's row.
            j = 1
            num_out_22(datf(8), cc(0))
            pr_print1(g, m_font, pp(j), 65, "部材長：" & cc(0))

            num_out_22(datf(9), cc(0))
            num_out_22(datf(DnmaxOld), cc(1))
            pr_print1(g, m_font, pp(j), 65, "フェイス長")
            pr_print1(g, m_font, j, 76, " 左：" & cc(0))
            pr_print1(g, m_font, pp(j), 76, " 右：" & cc(1))
            num_out_22(datf(37), cc(0))
            pr_print1(g, m_font, pp(j), 65, "内のり長さ：" & cc(0))
            pr_print1(g, m_font, pp(j), 65, "地震時応力割増率： " & Format(datf(43), "##0.00"))

            ' The ultimate flexural strength block appears only when resf(16) exceeds EP; the
            ' extra increment leaves a blank row before it.
            If resf(16) > EP Then
                j = j + 1
                For k = 0 To 1
                    num_out_70(resf(16 + k), cc(k))
                Next
                pr_print1(g, m_font, pp(j), 65, "終局曲げ耐力")
                pr_print1(g, m_font, pp(j), 67, "左端 上：" & cc(0))
                pr_print1(g, m_font, pp(j), 67, "     下：" & cc(1))
                For k = 0 To 1
                    num_out_70(resf(58 + k), cc(k))
                Next
                pr_print1(g, m_font, pp(j), 67, "右端 上：" & cc(0))
                pr_print1(g, m_font, pp(j), 67, "     下：" & cc(1))
            End If

            j = j + 1
            pr_print1(g, m_font, pp(j), 65, "中央部の変位量")
            ' Deflection is printed times ten in mm; above 0.01 the ratio resf(64) follows, so
            ' resf(63) = 0.25 and resf(64) = 2400 give "2.5mm (1/2400)".
            cc(0) = Format(10 * resf(63), "####0.0") & "mm"
            If resf(63) > 0.01 Then cc(0) = cc(0) & " (1/" & CInt(resf(64)) & ")"
            pr_print1(g, m_font, pp(j), 67, cc(0))
            ' Each end compares its limit ratio with the provided ratio; equal values print " >"
            ' because only a strictly smaller limit gives " <".
            If dati(Rn) > 0 And resf(65) + resf(66) > 0.00001 Then
                j = j + 1
                pr_print1(g, m_font, pp(j), 65, "限界引張鉄筋比(%)")
                cc(0) = "左端"
                num_out_22(100 * resf(65), cc(1))
                num_out_22(100 * resf(2), cc(2))
                If resf(65) < resf(2) Then
                    cc(1) = cc(1) & " <"
                Else
                    cc(1) = cc(1) & " >"
                End If
                pr_print1(g, m_font, pp(j), 67, cc(0) & cc(1) & cc(2))
                cc(0) = "右端"
                num_out_22(100 * resf(66), cc(1))
                num_out_22(100 * resf(Dnmax), cc(2))
                If resf(66) < resf(Dnmax) Then
                    cc(1) = cc(1) & " <"
                Else
                    cc(1) = cc(1) & " >"
                End If
                pr_print1(g, m_font, pp(j), 67, cc(0) & cc(1) & cc(2))
            End If
        ElseIf snow_case = 0 And opt(7) = 1 Then
            j = 1
            pr_print1(g, m_font, pp(j), 65, "先端の変位量")
            cc(0) = Format(10 * resf(63), "####0.0") & "mm"
            If resf(63) > 0.01 Then cc(0) = cc(0) & " (1/" & CInt(resf(64)) & ")"
            pr_print1(g, m_font, pp(j), 67, cc(0))
        End If
        ' The frame is ruled after the text: outer box, full-width lines at rows 3, 6, 8, 9, 11,
        ' 15 and 18, lines from column 19 at rows 2, 5 and 7, and verticals at columns 19, 34, 49
        ' and 64 bounding the label area and three value columns.
        pr_box(g, 0, line_h, pr_xw * chrx, (pr_yw - 1) * line_h, 1)
        pr_line(g, 0, 3 * line_h, 64 * chrx, 3 * line_h, 0, 1)
        pr_line(g, 0, 6 * line_h, 64 * chrx, 6 * line_h, 0, 1)
        pr_line(g, 0, 8 * line_h, 64 * chrx, 8 * line_h, 0, 1)
        pr_line(g, 0, 9 * line_h, 64 * chrx, 9 * line_h, 0, 1)
        pr_line(g, 0, 11 * line_h, 64 * chrx, 11 * line_h, 0, 1)
        pr_line(g, 0, 15 * line_h, 64 * chrx, 15 * line_h, 0, 1)
        pr_line(g, 0, 18 * line_h, 64 * chrx, 18 * line_h, 0, 1)
        pr_line(g, 19 * chrx, 2 * line_h, 64 * chrx, 2 * line_h, 0, 1)
        pr_line(g, 19 * chrx, 5 * line_h, 64 * chrx, 5 * line_h, 0, 1)
        pr_line(g, 19 * chrx, 7 * line_h, 64 * chrx, 7 * line_h, 0, 1)
        pr_line(g, 19 * chrx, line_h, 19 * chrx, (pr_yw - 1) * line_h, 0, 1)
        pr_line(g, 64 * chrx, line_h, 64 * chrx, (pr_yw - 1) * line_h, 0, 1)
        pr_line(g, 34 * chrx, 2 * line_h, 34 * chrx, (pr_yw - 1) * line_h, 0, 1)
        pr_line(g, 49 * chrx, 2 * line_h, 49 * chrx, (pr_yw - 1) * line_h, 0, 1)
        m_font.Dispose()
    End Sub
    ''' <summary>
    ''' Counts below Dn get a leading space; counts at or above Dn are zero-filled to at least two
    ''' digits and get no space.
    ''' </summary>
    Private Function num_bar(ByVal n As Integer) As String
        If n < Dn Then
            num_bar = " " & Format(n, "0")
        Else
            num_bar = Format(n, "00")
        End If
    End Function
    ''' <summary>
    ''' Changes the caller's counter in place through ByRef and returns the new value, so each pp(j)
    ''' moves the side notes one row down.
    ''' </summary>
    Private Function pp(ByRef k As Single) As Single
        k = k + 1
        pp = k
    End Function
End Class
