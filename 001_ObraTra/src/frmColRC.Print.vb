' Renders one printed results sheet for a reinforced-concrete column check onto a Graphics
' surface, with col_181 doing all the layout and num_bar and pp as small helpers. col_181 reads
' section, bar and force data from paired arrays and turns each value into a string through the
' num_out_* routines. It places those strings with the pr_print* helpers by row and character
' column, and the arrays ending in 1 fill the 柱頭 sub-columns while those ending in 2 fill the 柱脚
' ones. The form-level flags snow_case, bar_maru, calc_opt1 and skip_tau choose labels, bar tables
' and which rows appear. When snow_case is nonzero, the NE to ME' rows, the shear-check rows and
' the right-hand summary block are left out. Text is placed first and the frame and grid lines
' last, at multiples of line_h and chrx.
Partial Public Class frmColRC
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each direction j (0 = X cells, 1 = Y cells) reads its own block of every array: dati1/dati2
    ''' in strides of 6, resf1/resf2 in strides of 16 and datf1/datf2 in strides of Dn. So the X
    ''' hoop pitch is dati1(2) and the Y one is dati1(8).
    ''' </summary>
    Private Sub col_181(ByVal g As Graphics, ByVal datf1() As Single, ByVal datf2() As _
                        Single, ByVal dati1() As Integer, ByVal dati2() As Integer, ByVal resf1() As _
                        Single, ByVal resf2() As Single, ByVal ud() As Integer, ByVal title As _
                        String, ByVal kei_mat() As Integer)
        Dim s(5) As String, pr_font As Font
        Dim i As Integer, j As Integer, k As Single
        Dim ii As Integer, xname As String
        Dim zr_f(1, 3) As Single

        ' A new font is built on every call and disposed after the last grid line, so each page
        ' call owns and releases its own font.
        pr_font = New Font(pr_font_name, pr_font_size1)

        ' A snow_case other than 0 marks the snow variant: the title gets a suffix, and many rows
        ' below switch label or are skipped.
        If snow_case = 0 Then
            pr_print1(g, pr_font, 0, 2, title)
        Else
            pr_print1(g, pr_font, 0, 2, title & "（積雪時）")
        End If

        s(0) = "（ ｺﾝｸﾘｰﾄ：" & get_concrete_name(datf1(28), dati1(Dn))
        ' For the main-bar material, bar_maru(3) = 0 looks the name up through kei_mat from the
        ' code dati1(12). Otherwise bar_maru(6) = 1 selects entry 4 and any other value selects
        ' entry 5.
        If bar_maru(3) = 0 Then
            xname = bar_m_c(kei_mat(dati1(12)))
        ElseIf bar_maru(6) = 1 Then
            xname = bar_m_c(4)
        Else
            xname = bar_m_c(5)
        End If
        s(1) = ", 主筋：" & xname

        ' Hoop codes above 10 get a fixed high-strength label. The bar_maru(6) test here is < 2,
        ' so with bar_maru(6) = 0 the main bar shows entry 5 while the hoop shows entry 4.
        If dati1(13) > 10 Then
            xname = "高強度筋"
        ElseIf bar_maru(4) = 0 Then
            xname = bar_m_c(kei_mat(dati1(13)))
        ElseIf bar_maru(6) < 2 Then
            xname = bar_m_c(4)
        Else
            xname = bar_m_c(5)
        End If
        s(2) = ", HOOP：" & xname & " ）"
        pr_print1(g, pr_font, 0, 37, s(0) & s(1) & s(2))

        ' dati1(15) = 0 prints two dimensions, Dx from datf1(1) and Dy from datf1(0); any other
        ' value prints a single D from datf1(1). Each is multiplied by 10 and shown as a whole
        ' number, so 45.5 prints as 455.
        If dati1(15) = 0 Then
            s(0) = "Dx = " & Format(10.0 * datf1(1), "#####0")
            s(0) &= ", Dy = " & Format(10.0 * datf1(0), "#####0")
        Else
            s(0) = "D = " & Format(10.0 * datf1(1), "#####0")
        End If
        pr_print2(g, pr_font, 1, 2, "部材断面", 16, s(0))
        pr_print2(g, pr_font, 2, 20, "X方向", 36, "Y方向")
        pr_print2(g, pr_font, 3, 17, "柱頭    柱脚", 33, "柱頭    柱脚")

        ' When bar_maru(3) is set, the diameter name is read from the table range that starts at
        ' offset SnmaxOld.
        If bar_maru(3) = 0 Then
            xname = bar_d_c(dati1(12))
        Else
            xname = bar_d_c(SnmaxOld + dati1(12))
        End If
        For j = 0 To 1
            ii = dati1(j * 6)
            ' Counts under 10 get a leading space so one- and two-digit counts line up. With the
            ' space added on the next line, a count of 4 becomes "  4-" followed by the diameter
            ' name.
            If ii < 10 Then s(j) = " " & Format(ii, "0") Else s(j) = Format(ii, "###")
            s(j) = " " & s(j) & "-" & xname

            ii = dati2(j * 6)
            If ii < 10 Then s(2 + j) = " " & Format(ii, "0") Else s(2 + j) = Format(ii, "###")
            s(2 + j) = " " & s(2 + j) & "-" & xname
        Next
        ' s(0)/s(2) are the X 柱頭/柱脚 cells and s(1)/s(3) the Y ones, the order every later
        ' pr_print5 row repeats at columns 14, 22, 30 and 38.
        pr_print5(g, pr_font, 4, 2, "主筋", 14, s(0), 22, s(2), 30, s(1), 38, s(3))

        If snow_case = 0 Then
            num_out_42(resf1(40), s(0))
            num_out_42(resf2(40), s(1))
            ' pg has one value per array rather than per direction, so the same pair is printed
            ' under both X and Y.
            pr_print5(g, pr_font, 5, 7, "pg(%)", 14, s(0), 22, s(1), 30, s(0), 38, s(1))
        End If

        If dati1(13) > 10 Then
            ' High-strength hoop codes are shifted down by 10 into hi_bar_name, so code 12 reads
            ' hi_bar_name(2).
            xname = hi_bar_name(dati1(13) - 10)
        ElseIf bar_maru(4) = 0 Then
            xname = bar_d_c(dati1(13))
        Else
            xname = bar_d_c(SnmaxOld + dati1(13))
        End If
        For j = 0 To 1
            ' A negative ud(j) blanks both the hoop cell and the pw cell for that direction.
            If ud(j) >= 0 Then
                s(j) = Format(dati1(j * 6 + 1), "0") & "-" & xname
                s(j) &= "@" & Format(dati1(j * 6 + 2), "###")
                ' pw is stored as a ratio and multiplied by 100 for the percent row, so 0.0025
                ' becomes 0.25 before formatting.
                num_out_22(CSng(100.0 * resf1(j * 16 + 9)), s(2 + j))
            Else
                s(j) = ""
                s(2 + j) = ""
            End If
        Next
        pr_print3(g, pr_font, 6, 2, "HOOP", 17, s(0), 33, s(1))

        If snow_case = 0 Then
            pr_print3(g, pr_font, 7, 7, "pw(%)", 16, s(2), 32, s(3))
        End If

        num_out_70(datf1(3), s(0))
        If snow_case = 0 Then
            ' The axial force datf1(3) is shared by both directions and printed in both 柱頭
            ' columns, while the 柱脚 cells stay empty.
            pr_print4(g, pr_font, 8, 2, "長期", 9, "NL", 14, s(0), 30, s(0))
        Else
            pr_print4(g, pr_font, 8, 2, "短期", 9, "NS", 14, s(0), 30, s(0))
        End If

        For j = 0 To 1
            num_out_70(datf1(j * Dn + 5), xname)
            s(j) = xname
            num_out_70(datf2(j * Dn + 5), xname)
            s(2 + j) = xname
        Next
        If snow_case = 0 Then
            pr_print5(g, pr_font, 9, 9, "ML", 14, s(0), 22, s(2), 30, s(1), 38, s(3))
        Else
            pr_print5(g, pr_font, 9, 9, "MS", 14, s(0), 22, s(2), 30, s(1), 38, s(3))
        End If

        ' A check ratio is wrapped in parentheses only when num_out_22 returns text; an empty
        ' result leaves the cell blank.
        For j = 0 To 1
            s(j) = ""
            num_out_22(resf1(j * 16 + 6), xname)
            If xname <> "" Then s(j) = "(" & xname & ")"
            s(2 + j) = ""
            num_out_22(resf2(j * 16 + 6), xname)
            If xname <> "" Then s(2 + j) = "(" & xname & ")"
        Next
        pr_print5(g, pr_font, 10, 1, "(検定比)", 15, s(0), 23, s(2), 31, s(1), 39, s(3))

        If snow_case = 0 Then
            For j = 0 To 1
                num_out_70(datf1(j * Dn + 4), xname)
                s(j) = xname
            Next
            pr_print4(g, pr_font, 11, 2, "短期", 9, "NE", 14, s(0), 30, s(1))

            For j = 0 To 1
                num_out_70(datf1(j * Dn + 6), xname)
                s(j) = xname
                num_out_70(datf2(j * Dn + 6), xname)
                s(2 + j) = xname
            Next
            pr_print5(g, pr_font, 12, 9, "ME", 14, s(0), 22, s(2), 30, s(1), 38, s(3))

            For j = 0 To 1
                ' Values taken from resf1/resf2 pass through t_to_kn before formatting, while datf
                ' values are printed as stored.
                num_out_70(t_to_kn(resf1(j * 16 + 2)), xname)
                s(j) = xname
                num_out_70(t_to_kn(resf2(j * 16 + 2)), xname)
                s(2 + j) = xname
            Next
            pr_print5(g, pr_font, 13, 9, "MS", 14, s(0), 22, s(2), 30, s(1), 38, s(3))

            For j = 0 To 1
                For i = 0 To 1
                    num_out_70(t_to_kn(resf1(i * 16 + j)), xname)
                    s(i) = xname
                Next i
                If j = 0 Then xname = "NS+" Else xname = "NS-"
                pr_print3(g, pr_font, Dn + j, 9, xname, 14, s(0), 30, s(1))
            Next

            ' ME' values are shown only when calc_opt1 = 1. Otherwise the row still prints its
            ' label, with blank cells.
            If calc_opt1 = 1 Then
                For j = 0 To 1
                    num_out_70(datf1(48 + j), xname)
                    s(j) = xname
                    num_out_70(datf2(48 + j), xname)
                    s(2 + j) = xname
                Next
            Else
                For j = 0 To 3
                    s(j) = ""
                Next
            End If
            pr_print5(g, pr_font, 16, 9, "ME'", 14, s(0), 22, s(2), 30, s(1), 38, s(3))

            For j = 0 To 1
                For i = 0 To 1
                    s(i) = ""
                    ' resf offsets 7 and 8 give the + and - ratios for each direction, and only
                    ' the first of the two rows carries the (検定比) label.
                    num_out_22(resf1(i * 16 + 7 + j), xname)
                    If xname <> "" Then s(i) = "(" & xname & ")"
                    s(2 + i) = ""
                    num_out_22(resf2(i * 16 + 7 + j), xname)
                    If xname <> "" Then s(2 + i) = "(" & xname & ")"
                Next
                If j = 0 Then xname = "(検定比) +" Else xname = "         -"
                pr_print5(g, pr_font, 17 + j, 1, xname, 15, s(0), 23, s(2), 31, s(1), 39, s(3))
            Next
        End If

        For j = 0 To 1
            num_out_70(datf1(j * Dn + 7), xname)
            s(j) = xname
            num_out_70(datf2(j * Dn + 7), xname)
            s(2 + j) = xname
        Next
        If snow_case = 0 Then
            pr_print1(g, pr_font, 19, 2, "長期")
            pr_print5(g, pr_font, 19, 9, "QL", 14, s(0), 22, s(2), 30, s(1), 38, s(3))
        Else
            pr_print1(g, pr_font, 19, 2, "短期")
            pr_print5(g, pr_font, 19, 9, "QS", 14, s(0), 22, s(2), 30, s(1), 38, s(3))
        End If

        For j = 0 To 1
            num_out_22(resf1(j * 16 + 12), xname)
            s(j) = "" : If xname <> "" Then s(j) = "(" & xname & ")"
            num_out_22(resf2(j * 16 + 12), xname)
            s(2 + j) = "" : If xname <> "" Then s(2 + j) = "(" & xname & ")"
        Next
        pr_print5(g, pr_font, 20, 1, "(検定比)", 15, s(0), 23, s(2), 31, s(1), 39, s(3))

        If snow_case = 0 Then
            For j = 0 To 1
                num_out_70(datf1(32 + j), xname)
                s(j) = xname
            Next
            ' The QE, QS, QA and ratio rows print only the 柱頭-side values at columns 14 and 30.
            pr_print4(g, pr_font, 21, 2, "短期", 9, "QE", 14, s(0), 30, s(1))

            For j = 0 To 1
                num_out_70(datf1(44 + j), xname)
                s(j) = xname
            Next
            pr_print3(g, pr_font, 22, 9, "QS", 14, s(0), 30, s(1))

            For j = 0 To 1
                num_out_70(t_to_kn(resf1(j * 16 + SnmaxOld)), xname)
                s(j) = xname
            Next
            pr_print3(g, pr_font, 23, 9, "QA", 14, s(0), 30, s(1))

            For j = 0 To 1
                num_out_22(resf1(j * 16 + 13), xname)
                s(j) = "" : If xname <> "" Then s(j) = "(" & xname & ")"
            Next
            pr_print3(g, pr_font, 24, 1, "(検定比)", 15, s(0), 31, s(1))

            For j = 0 To 1
                ' τa1 is printed only when it exceeds 0.001 and skip_tau is 0.
                If resf1(38 + j) > 0.001 And skip_tau = 0 Then
                    num_out_22(resf1(38 + j), s(j))
                Else
                    s(j) = ""
                End If
            Next
            pr_print3(g, pr_font, 25, 9, "τa1", 16, s(0), 32, s(1))

            ' k is the running row of the right-hand block from column 48. pp(k) advances it and
            ' returns the new row, while a bare k reuses the current row. Starting at 1, the
            ' face-length header falls on row 2, X on row 3 with its 柱脚 value on that same row at
            ' column 69, and Y on row 4.
            k = 1
            For j = 0 To 1
                num_out_22(datf1(34 + j), s(j))
                num_out_22(datf2(34 + j), s(2 + j))
            Next

            pr_print1(g, pr_font, pp(k), 48, "フェイス長")
            pr_print2(g, pr_font, pp(k), 50, "X方向", 58, "柱頭：" & s(0))
            pr_print1(g, pr_font, k, 69, "  柱脚：" & s(2))
            pr_print2(g, pr_font, pp(k), 50, "Y方向", 58, "柱頭：" & s(1))
            pr_print1(g, pr_font, k, 69, "  柱脚：" & s(3))

            For j = 0 To 1
                num_out_22(datf1(j * Dn + SnmaxOld), s(j))
            Next
            ' Each k += 1 before a group leaves one blank row, so the clear-height header lands on
            ' row 6 and its values on row 7.
            k += 1.0
            pr_print1(g, pr_font, pp(k), 48, "内のり高さ")
            pr_print1(g, pr_font, pp(k), 50, "X方向：" & s(0) & "  Y方向：" & s(1))

            For j = 0 To 1
                num_out_70(t_to_kn(resf1(j * 16 + 15)), s(j))
                num_out_70(t_to_kn(resf2(j * 16 + 15)), s(2 + j))
            Next
            ' Cells are cleared first, so a direction with dati1(j*6+3) = 2, or with both end
            ' flags set to 1, prints nothing.
            For j = 0 To 3
                s(j) = ""
            Next
            For j = 0 To 1
                ' Per end, flags dati1(j*6+4) (top) and dati1(j*6+5) (bottom) choose the source. A
                ' flag of 0 takes the column value from resf through t_to_kn, tagged (柱); a flag
                ' of 1 takes datf1(j*Dn+9) or datf1(j*Dn+10), tagged (梁). Results go to s(2j) and
                ' s(2j+1), so X fills s(0)/s(1) and Y fills s(2)/s(3).
                If dati1(j * 6 + 3) <> 2 Then
                    If dati1(j * 6 + 4) + dati1(j * 6 + 5) = 0 Then
                        num_out_70(t_to_kn(resf1(j * 16 + 15)), xname)
                        ' An empty formatted value is replaced by a dash so the tag never stands
                        ' alone.
                        If xname = "" Then xname = "   -   "
                        s(2 * j) = xname & "(柱)"
                        num_out_70(t_to_kn(resf2(j * 16 + 15)), xname)
                        If xname = "" Then xname = "   -   "
                        s(2 * j + 1) = xname & "(柱)"
                    ElseIf dati1(j * 6 + 4) = 1 And dati1(j * 6 + 5) = 0 Then
                        num_out_70(datf1(j * Dn + 9), xname)
                        If xname = "" Then xname = "   -   "
                        s(2 * j) = xname & "(梁)"
                        num_out_70(t_to_kn(resf2(j * 16 + 15)), xname)
                        If xname = "" Then xname = "   -   "
                        s(2 * j + 1) = xname & "(柱)"
                    ElseIf dati1(j * 6 + 4) = 0 And dati1(j * 6 + 5) = 1 Then
                        num_out_70(t_to_kn(resf1(j * 16 + 15)), xname)
                        If xname = "" Then xname = "   -   "
                        s(2 * j) = xname & "(柱)"
                        num_out_70(datf1(j * Dn + 10), xname)
                        If xname = "" Then xname = "   -   "
                        s(2 * j + 1) = xname & "(梁)"
                    End If
                End If
            Next
            k += 1.0
            pr_print1(g, pr_font, pp(k), 48, "終局曲げ耐力")
            pr_print2(g, pr_font, pp(k), 50, "X方向", 58, "柱頭：" & s(0))
            pr_print1(g, pr_font, pp(k), 58, "柱脚：" & s(1))
            pr_print2(g, pr_font, pp(k), 50, "Y方向", 58, "柱頭：" & s(2))
            pr_print1(g, pr_font, pp(k), 58, "柱脚：" & s(3))

            k += 1.0
            pr_print1(g, pr_font, pp(k), 48, "地震時応力割増率")
            ' Factors below 0.99 are shown as 1. The assignment writes into the caller's array,
            ' since ByVal passes only the array reference.
            If datf1(40) < 0.99 Then datf1(40) = 1
            If datf1(41) < 0.99 Then datf1(41) = 1
            num_out_22(datf1(40), s(0))
            num_out_22(datf1(41), s(1))
            pr_print1(g, pr_font, pp(k), 50, "X方向：" & s(0) & "  Y方向：" & s(1))

            k += 1.0
            num_out_22(resf1(41), xname)
            ' The cut-off is 0.333, so a ratio of 0.3334 is reported as > 1/3.
            If resf1(41) < 0.333 Then
                s(0) = xname & " < 1/3"
            Else
                s(0) = xname & " > 1/3"
            End If
            pr_print1(g, pr_font, pp(k), 48, "最大圧縮応力度/Fc = " & Trim(s(0)))

            k += 1.0
            ' The header is printed, and k advanced, only if at least one direction's flag is set.
            If dati1(20) > 0 Or dati1(21) > 0 Then
                pr_print1(g, pr_font, pp(k), 48, "限界引張鉄筋比(%)")
            End If
            ' Both ratios are shown in percent with a sign for which is larger: 0.008 against
            ' 0.006 gives 0.8, then >, then 0.6. A value at or below 0.00001 suppresses that
            ' direction.
            If dati1(20) > 0 And resf1(34) > 0.00001 Then
                num_out_22(CSng(100.0 * resf1(34)), s(0))
                num_out_22(CSng(100.0 * resf1(32)), s(1))
                If resf1(34) > resf1(32) Then
                    s(0) &= " >"
                Else
                    s(0) &= " <"
                End If
                s(0) &= " pt ="
                pr_print1(g, pr_font, pp(k), 50, "X方向：" & s(0) & s(1))
            End If
            If dati1(21) > 0 And resf1(35) > 0.00001 Then
                num_out_22(CSng(100.0 * resf1(35)), s(0))
                num_out_22(CSng(100.0 * resf1(33)), s(1))
                If resf1(35) > resf1(33) Then
                    s(0) &= " >"
                Else
                    s(0) &= " <"
                End If
                s(0) &= " pt ="
                pr_print1(g, pr_font, pp(k), 50, "Y方向：" & s(0) & s(1))
            End If
        End If

        ' Full-width rules run from column 0 to 47 under the row groups, and shorter rules start
        ' at column 15 in the header area. Vertical lines at 15, 23, 31, 39 and 47 run down to row
        ' pr_yw - 1.
        pr_box(g, 0, line_h, pr_xw * chrx, (pr_yw - 1) * line_h, 1)

        pr_line(g, 0, 4 * line_h, 47 * chrx, 4 * line_h, 0, 1)
        pr_line(g, 0, 6 * line_h, 47 * chrx, 6 * line_h, 0, 1)
        pr_line(g, 0, 8 * line_h, 47 * chrx, 8 * line_h, 0, 1)
        pr_line(g, 0, 11 * line_h, 47 * chrx, 11 * line_h, 0, 1)
        pr_line(g, 0, 19 * line_h, 47 * chrx, 19 * line_h, 0, 1)
        pr_line(g, 0, 21 * line_h, 47 * chrx, 21 * line_h, 0, 1)

        pr_line(g, 15 * chrx, 2 * line_h, 47 * chrx, 2 * line_h, 0, 1)
        pr_line(g, 15 * chrx, 3 * line_h, 47 * chrx, 3 * line_h, 0, 1)
        pr_line(g, 15 * chrx, 5 * line_h, 47 * chrx, 5 * line_h, 0, 1)
        pr_line(g, 15 * chrx, 7 * line_h, 47 * chrx, 7 * line_h, 0, 1)

        pr_line(g, 47 * chrx, line_h, 47 * chrx, (pr_yw - 1) * line_h, 0, 1)
        pr_line(g, 15 * chrx, line_h, 15 * chrx, (pr_yw - 1) * line_h, 0, 1)
        pr_line(g, 31 * chrx, 2 * line_h, 31 * chrx, (pr_yw - 1) * line_h, 0, 1)
        pr_line(g, 23 * chrx, 3 * line_h, 23 * chrx, (pr_yw - 1) * line_h, 0, 1)
        pr_line(g, 39 * chrx, 3 * line_h, 39 * chrx, (pr_yw - 1) * line_h, 0, 1)
        pr_font.Dispose()

    End Sub

    ''' <summary>
    ''' Pads a bar count to two characters: 5 gives " 5", 12 gives "12", and 123 is printed in full.
    ''' </summary>
    Private Function num_bar(ByVal n As Integer) As String
        Dim s As String
        If n < 10 Then
            s = " " & Format(n, "0")
        Else
            s = Format(n, "00")
        End If
        Return s
    End Function

    ''' <summary>
    ''' Advances the caller's row counter in place and returns the new value, so one call both moves
    ''' to the next row and supplies it as the print position.
    ''' </summary>
    Private Function pp(ByRef k As Single) As Single
        k += 1
        Return k
    End Function

End Class
