' Prints one page summarising a reinforced-concrete wall's allowable shear check onto a Graphics
' surface, drawing text rows through pr_print1 and pr_print2 and a frame through pr_box. swall_181
' takes input values from datf and dati, computed results from resf, and grade indexes from
' kei_mat, and builds each line from fragments in the reused buffer bxc. Flags in bar_maru choose
' between an old and a new bar-naming scheme, which shifts the indexes used in bar_m_c, kei and
' bar_d_c. pp is a small counter helper.
Imports System.Drawing.Drawing2D
Partial Public Class frmWallRC
    Inherits System.Windows.Forms.Form

    '	-----------------------------------------------------------------------



    '	-----------------------------------------------------------------------
    Private Sub swall_181(ByVal g As Graphics, _
                               ByVal datf() As Single, _
                               ByVal dati() As Integer, _
                               ByVal resf() As Single, _
                               ByVal title As String, _
                               ByVal kei_mat() As Integer)
        ' Each line is assembled from up to five fragments in bxc, which are overwritten for every
        ' line. The first position argument steps from 0 to 15, and the second stays at dan except
        ' for the heading's material note at 44.
        Dim nn As Integer, dan As Single
        Dim kei_s As String
        Dim bxc(5) As String
        Dim font1 As New Font(pr_font_name, pr_font_size1)
        ' - - - - - - - - - - - - - - - - - - - - - -
        pr_print1(g, font1, 0.0, 2.0, title)
        ' - - - - - - - - - - - - - - - - - - - - - -
        ' 許容せん断力
        bxc(0) = "( ｺﾝｸﾘｰﾄ：" & get_concrete_name(datf(12), dati(15))
        ' In the old scheme, dati(0) is grouped into six classes. For example, 5 gives nn=2 and
        ' the label bar_m_c(kei_mat(2)), and any value outside 0..8 keeps nn=0.
        If bar_maru(5) = 0 Then ' 旧 
            nn = 0
            Select Case dati(0)
                Case 0, 1
                    nn = 0
                Case 2, 3
                    nn = 1
                Case 4, 5
                    nn = 2
                Case 6
                    nn = 3
                Case 7
                    nn = 4
                Case 8
                    nn = 5
            End Select
            bxc(1) = ", 壁筋：" & bar_m_c(kei_mat(nn))
        Else ' 新
            ' In the new scheme, dati(0) is ignored, and bar_maru(6) alone picks label 4 or 5.
            If bar_maru(6) < 2 Then
                bxc(1) = ", 壁筋：" & bar_m_c(4)
            Else
                bxc(1) = ", 壁筋：" & bar_m_c(5)
            End If
        End If
        ' Codes above 10 in dati(9) (left hoop) and dati(12) (right hoop) get a fixed
        ' high-strength label instead of a table lookup.
        If dati(9) > 10 Then
            bxc(2) = "高強度筋"
        Else
            If bar_maru(4) = 0 Then ' 旧
                bxc(2) = bar_m_c(kei_mat(dati(9)))
            Else ' 新
                If bar_maru(6) < 2 Then
                    bxc(2) = bar_m_c(4)
                Else
                    bxc(2) = bar_m_c(5)
                End If
            End If
        End If
        If dati(12) > 10 Then
            bxc(3) = "高強度筋"
        Else
            If bar_maru(4) = 0 Then ' 旧
                bxc(3) = bar_m_c(kei_mat(dati(12)))
            Else ' 新
                If bar_maru(6) < 2 Then
                    bxc(3) = bar_m_c(4)
                Else
                    bxc(3) = bar_m_c(5)
                End If
            End If
        End If
        ' When both hoop grades produce the same text, it is printed once; otherwise both are
        ' joined by a comma.
        If bxc(2) <> bxc(3) Then bxc(2) = bxc(2) & "," & bxc(3)
        bxc(2) = ", HOOP：" & bxc(2) & " )"
        pr_print1(g, font1, 0.0, 44.0, bxc(0) & bxc(1) & bxc(2))
        ' - - - - - - - - - - - - - - - - - - - - - -
        dan = 2.0
        ' datf(0) is scaled by 10 and printed without decimals, so 18.5 prints as 185.
        bxc(0) = "壁厚 " & Format(10.0 * datf(0), "####0")
        bxc(1) = ", スパン長（柱芯間） " & Format(datf(1), "##0.00") & "m"
        bxc(2) = ", 隣接する耐震壁  左側："
        ' Any nonzero flag counts as an adjacent wall here, but the Q2 line appends "/2" only when
        ' the flag is exactly 1.
        If dati(19) = 0 Then
            bxc(2) = bxc(2) & "無"
        Else
            bxc(2) = bxc(2) & "有"
        End If
        bxc(2) = bxc(2) & "・右側："
        If dati(20) = 0 Then
            bxc(2) = bxc(2) & "無"
        Else
            bxc(2) = bxc(2) & "有"
        End If
        pr_print1(g, font1, 1.0, dan, bxc(0) & bxc(1) & bxc(2))
        ' - - - - - - - - - - - - - - - - - - - - - -
        If bar_maru(5) = 0 Then ' 旧
            nn = 0
        Else ' 新
            ' New-scheme bar names start at index 9 of kei, so dati(0)=2 reads kei(11) instead of
            ' kei(2).
            nn = 9
        End If

        If dati(18) = 0 Then
            kei_s = "2-"
        Else
            kei_s = "1-"
        End If

        bxc(0) = "壁横筋 " & kei_s & Trim(kei(nn + dati(0))) & "@" & Format(dati(1), "####0")
        bxc(1) = ", 縦筋 " & kei_s & Trim(kei(nn + dati(16))) & "@" & Format(dati(17), "####0")
        bxc(2) = " → ps = " & Format(100.0 * resf(6), "##0.00") & "%"
        bxc(3) = Format(datf(23), "##0.00") '2007.05.30
        ' The percentage ps is compared with the limit datf(23); equal values fall to the else
        ' branch and print " < ".
        If 100.0 * resf(6) > datf(23) Then '2008.05.30
            bxc(3) = " > " & bxc(3)
        Else
            bxc(3) = " < " & bxc(3)
        End If
        pr_print1(g, font1, 2.0, dan, bxc(0) & bxc(1) & bxc(2) & bxc(3))
        ' - - - - - - - - - - - - - - - - - - - - - -
        If bar_maru(4) = 0 Then ' 旧
            nn = 0
        Else ' 新
            ' New-scheme hoop names start at index 11 of bar_d_c. High-strength codes index
            ' hi_bar_name with 10 subtracted, so 12 reads hi_bar_name(2).
            nn = 11
        End If
        bxc(0) = "左 B x D = " & Format(10.0 * datf(6), "####0") & " x " & Format(10.0 * datf(7), "####0")
        If dati(9) > 10 Then
            kei_s = hi_bar_name(dati(9) - 10)
        Else
            kei_s = bar_d_c(nn + dati(9))
        End If
        bxc(1) = ", HOOP " & Format(dati(8), "##") & "-" & kei_s & "@" & Format(dati(10), "###")
        ' The label goes at column dan and the left-column text at dan+7. The right-column row is
        ' printed directly at dan+7 so both rows line up.
        pr_print2(g, font1, 3.0, dan, "柱断面", dan + 7.0, bxc(0) & bxc(1))

        bxc(0) = "右 B x D = " & Format(10.0 * datf(8), "####0") & " x " & Format(10.0 * datf(9), "####0")
        If dati(12) > 10 Then
            kei_s = hi_bar_name(dati(12) - 10)
        Else
            kei_s = bar_d_c(nn + dati(12))
        End If
        bxc(1) = ", HOOP " & Format(dati(11), "##") & "-" & kei_s & "@" & Format(dati(13), "###")
        pr_print1(g, font1, 4.0, dan + 7.0, bxc(0) & bxc(1))
        ' - - - - - - - - - - - - - - - - - - - - - -
        pr_print1(g, font1, 6.0, dan, "開口低減率を考慮しない許容せん断力")
        ' Lengths are multiplied by 0.01 to print in metres, so 450 prints as 4.50m.
        bxc(0) = "耐力計算用の壁の全せい l = " & Format(0.01 * resf(4), "##0.00") & "m"
        bxc(1) = ", 有効せい le = " & Format(0.01 * resf(5), "##0.00") & "m"
        pr_print1(g, font1, 7.0, dan, "  " & bxc(0) & bxc(1))
        bxc(0) = "Q1 = " & Format(t_to_kn(resf(7)), "######0") & "kN"
        bxc(1) = Format(t_to_kn(resf(8)), "######0")
        bxc(2) = Format(t_to_kn(resf(11)), "######0")
        ' The "/2" suffix only marks the column share in the text; the total comes straight from
        ' resf(14) and is not recalculated.
        If dati(19) = 1 Then bxc(2) = bxc(2) & "/2"
        bxc(3) = Format(t_to_kn(resf(12)), "######0")
        If dati(20) = 1 Then bxc(3) = bxc(3) & "/2"
        bxc(4) = Format(t_to_kn(resf(14)), "######0")
        bxc(1) = ", Q2 = Qw + ΣQc = " & bxc(1) & " + " & bxc(2) & " + " & bxc(3) & " = " & bxc(4) & "kN"
        bxc(2) = " → Qa = " & Format(t_to_kn(resf(15)), "######0") & "kN"
        pr_print1(g, font1, 8.0, dan, "  " & bxc(0) & bxc(1) & bxc(2))
        ' - - - - - - - - - - - - - - - - - - - - - -
        bxc(0) = "開口低減率の値"
        If dati(25) = 1 Then
            bxc(1) = "（単一スパンの壁として計算）"
        Else
            bxc(1) = "（連続スパンの壁として計算）"
        End If
        pr_print1(g, font1, 9.0, dan, bxc(0) & bxc(1))
        bxc(0) = "開口低減率計算用の壁の全せい l = " & Format(datf(13), "##0.00") & "m"
        bxc(1) = ", h = " & Format(datf(2), "##0.00") & "m"
        bxc(2) = ", lop = " & Format(datf(4), "##0.00") & "m"
        bxc(3) = ", hop = " & Format(datf(5), "##0.00") & "m"
        pr_print1(g, font1, 10.0, dan, "  " & bxc(0) & bxc(1) & bxc(2) & bxc(3))
        bxc(0) = "→  r1 = " & Format(resf(0), "#0.00")
        bxc(1) = ", r2 = " & Format(resf(1), "#0.00")
        pr_print1(g, font1, 11.0, dan, "  " & bxc(0) & bxc(1))
        bxc(0) = "開口低減率r3の値："
        ' When dati(22)=0, r3 is not used and row 13 stays blank; otherwise dati(26) picks which
        ' of two applications is stated.
        If dati(22) = 0 Then
            bxc(0) = bxc(0) & "考慮しない"
        Else
            If dati(26) = 0 Then
                bxc(0) = bxc(0) & "最下階の壁または下部に接続する耐震壁があるものとして適用"
            Else
                bxc(0) = bxc(0) & "下部に接続する耐震壁がない中間階の壁として適用"
            End If
        End If
        pr_print1(g, font1, 12.0, dan, "  " & bxc(0))
        If dati(22) > 0 Then
            bxc(0) = "Σho = " & Format(datf(15), "##0.00") & "m"
            bxc(1) = ", Σh = " & Format(datf(16), "##0.00") & "m"
            bxc(1) = bxc(1) & " ( 層数 " & dati(27) & " )"
            ' Clearing these fragments keeps text from earlier lines out of row 13 when lo and λ
            ' are not shown.
            bxc(2) = ""
            bxc(3) = ""
            If dati(26) = 0 Then
                bxc(2) = ", lo = " & Format(datf(14), "##0.00") & "m"
                bxc(3) = ", λ = " & Format(datf(17), "##0.00")
            End If
            bxc(4) = "  →  r3 = " & Format(resf(2), "##0.00")

            pr_print1(g, font1, 13.0, dan, "  " & bxc(0) & bxc(1) & bxc(2) & bxc(3) & bxc(4))
        End If
        bxc(0) = "→  開口低減率 r = " & Format(resf(3), "##0.00")
        pr_print1(g, font1, 14.0, dan, "  " & bxc(0))
        bxc(0) = "開口低減率を考慮した許容せん断力  r･Qa = " & Format(t_to_kn(resf(16)), "######0") & "kN"
        ' Qd is shown as the product datf(11) x datf(10), but its value is taken from resf(17). As
        ' with ps, equal values print " < ".
        bxc(1) = Format(datf(11), "##0.00") & " x " & Format(datf(10), "######0")
        bxc(1) = bxc(1) & " = " & Format(t_to_kn(resf(17)), "######0") & "kN"
        If resf(16) > resf(17) Then
            bxc(1) = "  >  Qd = " & bxc(1)
        Else
            bxc(1) = "  <  Qd = " & bxc(1)
        End If
        pr_print1(g, font1, 15.0, dan, bxc(0) & bxc(1))
        ' - - - - - - - - - - - - - - - - - - - - - -
        pr_box(g, 0.0, line_h, chrx * pr_xw, (pr_yw - 1) * line_h, 1)
        ' The font is created for this page only, so it is released once drawing ends.
        font1.Dispose()
        ' - - - - - - - - - - - - - - - - - - - - - -
    End Sub

    '	-----------------------------------------------------------------------
    Private Function pp(ByRef k As Single) As Single
        ' Increments k in place through ByRef and returns the new value: k=3 becomes 4, and 4 is
        ' returned.
        Dim ppp As Single
        k = k + 1.0
        ppp = k
        pp = ppp
    End Function

End Class
