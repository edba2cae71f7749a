' Checks steel beams and prints a result block for each member. beam_152 checks lateral-brace
' spacing, beam_154 gives the joint capacities and beam_rnk ranks width-thickness ratios. beam_152
' writes resf(60)–resf(62) and beam_154 writes resf(63)–resf(66), the same slots that beam_181
' later reads for its ultimate-strength rows. beam_180 steps through members from pr_data_count,
' loads each one through beam_ref and hands it to beam_181, which draws the rows and grid.
' beam_152 also uses the class arrays datfh (segment lengths) and resfh (allowed spacing per
' segment).
Option Strict Off
Option Explicit On
Partial Public Class frmBeamS
    Inherits Form
#Region "Fields"
#Region "定数"
#End Region

#Region "Dim"

#End Region
#End Region

#Region "計算処理"
    '*********************************************************************
    '  梁断面算定
    '*********************************************************************
    Private Sub beam_152(ByVal datf() As Single, ByVal dati() As Integer, ByVal opt() As Integer, _
                 ByVal sp1() As Single, ByVal sp2() As Single, _
                 ByRef resf() As Single)
        ' Index 0 of sd, ie, lam, a and b belongs to sp1 and index 1 to sp2; mu holds moment
        ' values at the k+2 brace points.
        Dim rg(6), sd(1), ie(1), lam(1), a(1), b(1), mu(21) As Single
        Dim i As Integer, qu As Single
        Dim s, sm, m, my, my1 As Single

        '配列の存在する全ての項目を０とする．
        For i = 0 To MaxHogo
            ' The whole of resfh is cleared, so segments skipped by the threshold test below keep
            ' an allowed spacing of 0.
            resfh(i) = 0
        Next

        '  resf(60) 細長比又は最大横補剛間隔
        '  resf(61) 必要横補剛数又は横補剛間隔
        '  resf(62) 横補剛間隔が不足する区間番号

        resf(60) = 0
        resf(61) = 0
        resf(62) = 0

        ' dati(0) = 3 routes sp1 through bh_ai and any other value through hp_ai; dati(1) does the
        ' same for sp2.
        If dati(0) = 3 Then
            Call bh_ai(sp1, rg)
        Else
            Call hp_ai(sp1, rg)
        End If
        sd(0) = CSng(Math.Sqrt(rg(2) / rg(6)))
        ' sm comes from the sp1 section alone and is the moment threshold that decides which
        ' segments are checked.
        sm = CSng(stl_f(opt(0)) * rg(3) / 100)

        If dati(1) = 3 Then
            Call bh_ai(sp2, rg)
        Else
            Call hp_ai(sp2, rg)
        End If
        sd(1) = CSng(Math.Sqrt(rg(2) / rg(6)))

        If dati(7) = 1 Then '横補剛指定せずの表示
            ' Example: member length datf(0) 6 and smaller sd 2 give resf(60) = 300; with opt(5) <
            ' 2 the required count is (300 − 170) / 20 = 6.5, and a negative result is clamped to
            ' 0.
            If sd(0) < sd(1) Then resf(60) = sd(0) Else resf(60) = sd(1)
            resf(60) = CSng(100 * datf(0) / resf(60))
            If opt(5) < 2 Then resf(61) = CSng((resf(60) - 170) / 20) Else resf(61) = CSng((resf(60) - 130) / 20)
            If resf(61) < 0 Then resf(61) = 0
        ElseIf dati(7) = 2 Then '横補剛指定
            Call sh_zp(sp1, s)
            ' qu starts as the end moment from sh_zp, raised by 1.2 when opt(0) < 2 and by 1.1
            ' otherwise.
            qu = CSng(stl_f(opt(0)) * s / 100)
            If opt(0) < 2 Then qu = CSng(1.2 * qu) Else qu = CSng(1.1 * qu)
            a(0) = CSng(0.01 * sp1(1) * sp1(3))
            a(1) = CSng(0.01 * sp2(1) * sp2(3))
            b(0) = CSng(0.1 * sp1(0))
            b(1) = CSng(0.1 * sp2(0))

            ' The limits for index 0 follow opt(0) and those for index 1 follow opt(5), so the two
            ' sections can use different grades.
            If opt(0) < 2 Then
                ie(0) = 250
                lam(0) = 65
            Else
                ie(0) = 200
                lam(0) = 50
            End If
            If opt(5) < 2 Then
                ie(1) = 250
                lam(1) = 65
            Else
                ie(1) = 200
                lam(1) = 50
            End If

            Dim k As Integer
            k = dati(8)
            ' Both ends carry qu. qu is then reused as the slope 2·qu / length, so the moment
            ' falls linearly from +qu at the left end to −qu at the right.
            mu(0) = qu : mu(k + 1) = qu
            qu = CSng(2 * qu / datf(0))
            my = 0
            For i = 1 To k
                ' Each point is the absolute value after subtracting slope times the distance from
                ' the left end. With qu 100, slope 33.33 and a first segment of 1.5, mu(1) is 50.
                ' mu(k+1) is set above, not in this loop.
                my = my + datfh(i - 1)
                mu(i) = CSng(Math.Abs((mu(0) - qu * my)))
            Next
            my1 = 0
            my = 0
            ' Segment i runs from my1 to my; there are k + 1 segments and datfh(0..k) must hold
            ' all of their lengths.
            For i = 0 To k
                my = my1 + datfh(i)
                ' A segment is checked only when the moment at either end exceeds sm.
                If mu(i) > sm Or mu(i + 1) > sm Then
                    Dim kt As Integer
                    kt = 0
                    ' kt stays 0 (sp1 limits) when either joint length is under 0.1. It becomes 1
                    ' (sp2 limits) when the segment start or end lies strictly between datf(1) and
                    ' datf(0) − datf(2).
                    If datf(1) < 0.1 Or datf(2) < 0.1 Then
                    ElseIf datf(1) < my1 And my1 < datf(0) - datf(2) Then
                        kt = 1
                    ElseIf datf(1) < my And my < datf(0) - datf(2) Then
                        kt = 1
                    End If
                    s = ie(kt) * a(kt) / b(kt)
                    m = lam(kt) * sd(kt)
                    ' The allowed spacing is 0.01 times the smaller of ie·a/b and lam·sd.
                    If s < m Then resfh(i) = CSng(0.01 * s) Else resfh(i) = CSng(0.01 * m)
                    If resfh(i) < datfh(i) And resf(62) < 0.1 Then
                        ' The first short segment stops the routine. Its number is stored 1-based
                        ' plus 0.1, so segment 0 becomes 1.1 and still passes the "> 0.1" tests
                        ' that the printout uses.
                        resf(62) = CSng(i + 1.1)
                        resf(60) = resfh(i) : resf(61) = datfh(i) : Exit Sub
                    End If
                End If
                my1 = my
            Next
            ' With no short segment, the longer of the two end segments is reported; a segment
            ' that skipped the check reports an allowed spacing of 0.
            If resf(62) < 0.1 Then
                If datfh(0) > datfh(k) Then
                    resf(60) = resfh(0) : resf(61) = datfh(0)
                Else
                    resf(60) = resfh(k) : resf(61) = datfh(k)
                End If
            End If
        ElseIf opt(0) >= 4 Then
            '今ないので保留
            Exit Sub
        End If
    End Sub
    Private Sub beam_153(ByVal sp() As Single, _
     ByRef eiy As Single, ByRef eiw As Single, ByRef gj As Single)
        Dim hp(6) As Single
        Call hp_ai(sp, hp)
        ' hp(2) is scaled by 10000. eiw is derived from eiy before both are multiplied by 205000,
        ' and gj is multiplied by 79000.
        eiy = CSng(10000 * hp(2))
        eiw = CSng(eiy * sp(0) * sp(0) / 4)
        gj = CSng(0.67 * sp(1) * sp(3) * sp(3) * sp(3) + _
                  0.33 * (sp(0) - 2 * sp(3)) * sp(2) * sp(2) * sp(2))
        eiy = 205000 * eiy
        eiw = 205000 * eiw
        gj = 79000 * gj
    End Sub

    Private Sub beam_154(ByVal datf1() As Single, ByVal opt() As Integer, _
                 ByVal sp() As Single, _
                 ByRef resf() As Single)
        Dim sm, p As Single, stl_fs As Single
        stl_fs = stl_f(opt(0))
        Dim sp_sum As Single
        Call sh_zp(sp, sp_sum)
        ' sm is the plastic-modulus moment from sh_zp converted with t_to_kn. resf(63) is 1.3·sm
        ' when opt(0) < 2 and 1.2·sm otherwise; resf(65) is 2·resf(63) / length.
        sm = t_to_kn(CSng(stl_fs * sp_sum / 100))
        If opt(0) < 2 Then
            resf(63) = CSng(1.3 * sm)
        Else
            resf(63) = CSng(1.2 * sm)
        End If
        resf(65) = 2 * resf(63) / datf1(0)
        ' p becomes the smaller joint length above 0.1. If datf1(1) is under 0.1, datf1(2) is used
        ' even when it is also small.
        p = datf1(1)
        If p < 0.1 Then p = datf1(2)
        If datf1(2) > 0.1 And datf1(2) < p Then p = datf1(2)
        ' A short joint position (1000·p < 2·sp(0), or p under a tenth of the length) takes the
        ' reduced factor and sets resf(66) = 1.1. The other branch leaves resf(66) as it was, and
        ' the printout tests it against 1.
        If 1000 * p < 2 * sp(0) Or p < 0.1 * datf1(0) Then
            If opt(0) < 2 Then
                resf(64) = CSng(1.2 * sm)
            Else
                resf(64) = CSng(1.1 * sm)
            End If
            resf(66) = 1.1!
        Else
            ' Example: resf(63) 300 with length 6 gives resf(65) = 100; p 1.5 then gives resf(64)
            ' = |300 − 100 × 1.5| = 150.
            resf(64) = CSng(Math.Abs((resf(63) - resf(65) * p)))
        End If
    End Sub

    '********************************************************
    '   梁断面受圧側幅厚比による区分
    '********************************************************
    Private Sub beam_rnk(ByVal sp() As Single, _
                         ByRef hr() As Single, ByRef rnk() As Integer)
        Dim i As Integer
        Dim k As Single
        Dim x1(2) As Single
        Dim x(1, 2) As Single
        Dim bc As Single = stl_f(stl_mat)

        ' Row 0 holds the flange limits and row 1 the web limits, each in three ascending steps.
        ' hr(0) is sp(1) / 2 / sp(3) and hr(1) is (sp(0) − 2·sp(3)) / sp(2).
        x(0, 0) = 9 : x(0, 1) = 11 : x(0, 2) = 15.5
        x(1, 0) = 60 : x(1, 1) = 65 : x(1, 2) = 71
        hr(0) = CSng(sp(1) / 2 / sp(3))
        hr(1) = CSng((sp(0) - 2 * sp(3)) / sp(2))
        ' The narrow band around 2.35 makes k exactly 1, with no rounding from Sqrt. Example: bc
        ' 3.25 gives k ≈ 0.850 and flange limits ≈ 7.65, 9.35, 13.18.
        If 2.34 < bc And bc < 2.36 Then
            k = 1
        Else
            k = CSng(Math.Sqrt(2.35 / bc))
        End If
        For i = 0 To 2
            x1(i) = k * x(0, i)
        Next
        ' The rank is the first step whose limit the ratio does not exceed, or 3 beyond the last
        ' step. With the limits above, hr(0) = 10 gives rank 2.
        If hr(0) <= x1(2) Then
            For i = 0 To 2
                If hr(0) <= x1(i) Then rnk(0) = i : Exit For
            Next
        Else
            rnk(0) = 3
        End If
        For i = 0 To 2
            x1(i) = k * x(1, i)
        Next
        If hr(1) <= x1(2) Then
            For i = 0 To 2
                If hr(1) <= x1(i) Then rnk(1) = i : Exit For
            Next
        Else
            rnk(1) = 3
        End If
    End Sub
#End Region

#Region "印刷処理"
    '*********
    '印刷処理
    '*********

    ' 梁断面算定
    Public Function beam_180(ByVal g As Graphics) As Integer
        Dim datf1(30) As Single
        Dim datf2(2, 7) As Single
        Dim dati(15) As Integer
        Dim i, j As Integer
        Dim opt(10) As Integer
        Dim resf(67) As Single
        Dim resi(5) As Integer
        Dim title As String
        Dim l_name As String, r_name As String
        Dim col As Integer

        ' Printing resumes at the page and member index left by the previous call. The return
        ' value is the next member index when the page fills, or 0 when the list ends or beam_ref
        ' returns ≤ 0.
        j = pr_page_count  '現在の頁
        i = pr_data_count '印刷を開始する測点
        cur_x = origin_x '印刷開始のＸ座標
        cur_y = origin_y '印刷開始のＹ座標
        Call pr_page(g, j)
        col = 0 : j = 0
        For i = i To counter
            If beam_ref(datf1, datf2, dati, opt, resf, resi, title, _
                l_name, r_name, i, 1) <= 0 Then Exit Function
            Call beam_181(g, datf1, datf2, dati, opt, resf, resi, title, l_name, r_name)
            j = j + 1
            ' After pr_yn blocks in a column, the page is full if there is one column (pr_xn = 1)
            ' or the second column is already in use. Example: pr_yn 3 and pr_xn 2 print members
            ' 0–5 and return 6.
            If i < counter And j = pr_yn Then
                j = 0
                If pr_xn = 1 Or col = 1 Then
                    Return i + 1
                Else
                    col = 1
                End If
            End If
            pr_set_info(col, j) '情報を設定
        Next i
        Return 0
    End Function
    ''' <summary>
    ''' Draws one member's block on rows 0–20, reading results by fixed resf and datf1 indexes, then
    ''' draws the grid.
    ''' </summary>
    Private Sub beam_181(ByVal g As Graphics, ByVal datf1() As Single, ByVal datf2(,) As Single, _
                     ByVal dati() As Integer, ByVal opt() As Integer, ByVal resf() As Single, _
                     ByVal resi() As Integer, ByVal title As String, _
                     ByVal l_name As String, ByVal r_name As String)
        Dim i, j, k As Integer
        Dim dat(7) As Single
        Dim name(5) As String
        Dim pr_font As New Font(pr_font_name, pr_font_size1)
        Dim data1 As String

        '梁断面算定

        name(0) = Trim(title)
        ' dati(12) > 0 marks a cantilever; it also suppresses the earthquake rows and the
        ' width-thickness line below. snow_case > 0 relabels the moment and shear rows.
        If dati(12) > 0 Then name(0) = name(0) & "（片持梁）"
        If snow_case > 0 Then name(0) = name(0) & "（積雪時）"
        Call pr_print1(g, pr_font, 0, 2, name(0))

        '部材断面
        For i = 0 To 1
            For j = 0 To 7
                dat(j) = datf2(i, j)
            Next
            ' Row 0 of datf2 is printed as the end section and row 1 as the centre section, each
            ' with a steel code from opt(0) or opt(5).
            name(i) = shape_h(dat) & "(" & stl_c(opt(5 * i)) & ")"
        Next
        name(2) = "" : name(3) = ""
        ' The joint-length line appears only when the two lengths sum above 0.001. A zero side is
        ' printed as " 0.00", and the bolt size is added only when dati(10) = 0.
        If datf1(1) + datf1(2) > 0.001 Then
            name(2) = "継手長 左："
            If datf1(1) > 0.001 Then Call num_out_22(datf1(1), data1) Else data1 = " 0.00"
            name(2) = name(2) & data1
            name(2) = name(2) & ", 右："
            If datf1(2) > 0.001 Then Call num_out_22(datf1(2), data1) Else data1 = " 0.00"
            name(2) = name(2) & data1
            If dati(10) = 0 Then name(3) = "継手部のボルト径：" & blt_c(opt(4))
        End If
        Call pr_print3(g, pr_font, 1, 2, "部材断面", 12, "端部  " & name(0), 47, name(2))
        Call pr_print2(g, pr_font, 2, 12, "中央  " & name(1), 47, name(3))

        '梁応力
        Call pr_print5(g, pr_font, 3, 19, "端", 28, "左継手", 41, "中  央", 54, "右継手", _
                        71, "端")
        Call pr_print2(g, pr_font, 3, 15, l_name, 67, r_name)
        For i = 0 To 4
            Call num_out_51(resf(43 + i), data1)
            name(i) = data1
        Next
        Call pr_print4(g, pr_font, 4, 2, "Ze", 16, name(0), 29, name(1), 42, name(2))
        Call pr_print2(g, pr_font, 4, 55, name(3), 68, name(4))
        For i = 0 To 4
            name(i) = beam_182(t_to_kn(resf(i)))
        Next
        If snow_case = 0 Then
            Call pr_print4(g, pr_font, 5, 2, "ML", 11, name(0), 24, name(1), 37, name(2))
        Else
            Call pr_print4(g, pr_font, 5, 2, "MS", 11, name(0), 24, name(1), 37, name(2))
        End If
        Call pr_print2(g, pr_font, 5, 50, name(3), 63, name(4))
        For i = 0 To 4
            ' j maps the five columns to 0, 0, 1, 2, 2, so column 2 uses resf(39) and datf1(4).
            ' Columns 1 and 3 are then blanked.
            If i <= 2 Then j = i \ 2 Else j = 2
            name(i) = num_out_f(resf(38 + j)) '材料強度
            Call num_out_22(datf1(3 + j), data1) ' 座屈長さ
            name(i) = name(i) & " " & data1
            If i = 1 Or i = 3 Then name(i) = ""
        Next
        Call pr_print4(g, pr_font, 6, 2, "fb  lb", 14, name(0), 27, name(1), 40, name(2))
        Call pr_print2(g, pr_font, 6, 53, name(3), 66, name(4))
        For i = 0 To 4
            Call num_out_22(resf(21 + i), data1) ' 検定比
            ' An empty formatted ratio is shown as 0.00, here and in each later ratio row.
            If data1 = "" Then data1 = " 0.00"
            name(i) = "(" & data1 & ")"
        Next
        Call pr_print4(g, pr_font, 7, 1, "(検定比)", 11, name(0), 24, name(1), 37, name(2))
        Call pr_print2(g, pr_font, 7, 50, name(3), 63, name(4))
        ' Earthquake moments (resf(5..8)), their short-term pairs (resf(9..12)) and ratios
        ' (resf(26..29)) print only in the normal non-cantilever case.
        If snow_case = 0 And dati(12) = 0 Then
            For i = 0 To 3
                name(i) = beam_182(t_to_kn(resf(5 + i)))
            Next
            Call pr_print4(g, pr_font, 8, 2, "ME", 11, name(0), 24, name(1), 50, name(2))
            Call pr_print1(g, pr_font, 8, 63, name(3))
            For i = 0 To 3
                name(i) = beam_182(t_to_kn(resf(9 + i)))
            Next
            Call pr_print4(g, pr_font, 8, 6, "MS", 17, name(0), 30, name(1), 56, name(2))
            Call pr_print1(g, pr_font, 8, 69, name(3))
            For i = 0 To 3
                name(i) = num_out_f(resf(41 + i \ 2))
                If i = 1 Or i = 2 Then name(i) = ""
            Next
            Call pr_print3(g, pr_font, 9, 2, "fb", 14, name(0), 27, name(1))
            Call pr_print2(g, pr_font, 9, 53, name(2), 66, name(3))
            For i = 0 To 3
                Call num_out_22(resf(26 + i), data1) ' 検定比
                If data1 = "" Then data1 = " 0.00"
                name(i) = "(" & data1 & ")"
            Next
            Call pr_print5(g, pr_font, 10, 1, "(検定比)", 11, name(0), 24, name(1), 50, name(2), 63, name(3))
        End If
        For i = 0 To 3
            name(i) = beam_182(t_to_kn(resf(13 + i))) ' 応力
        Next
        If snow_case = 0 Then
            Call pr_print3(g, pr_font, 11, 2, "QL", 11, name(0), 24, name(1))
        Else
            Call pr_print3(g, pr_font, 11, 2, "QS", 11, name(0), 24, name(1))
        End If
        Call pr_print2(g, pr_font, 11, 50, name(2), 63, name(3))
        For i = 0 To 3
            Call num_out_22(resf(30 + i), data1)
            If data1 = "" Then data1 = " 0.00"
            name(i) = "(" & data1 & ")" ' 検定比
        Next
        Call pr_print5(g, pr_font, 12, 1, "(検定比)", 11, name(0), 24, name(1), 50, name(2), 63, name(3))
        If snow_case = 0 And dati(12) = 0 Then
            ' The earthquake shear is a single value, datf1(16), repeated in all four columns
            ' without the t_to_kn conversion used for the other rows.
            name(0) = beam_182(datf1(16))
            For i = 1 To 3
                name(i) = name(0)
            Next
            Call pr_print3(g, pr_font, 13, 2, "QE", 11, name(0), 24, name(1))
            Call pr_print2(g, pr_font, 13, 50, name(2), 63, name(3))
            For i = 0 To 3
                name(i) = beam_182(t_to_kn(resf(17 + i)))
            Next
            Call pr_print3(g, pr_font, 13, 6, "QS", 17, name(0), 30, name(1))
            Call pr_print2(g, pr_font, 13, 56, name(2), 69, name(3))
            For i = 0 To 3
                Call num_out_22(resf(34 + i), data1)
                If data1 = "" Then data1 = " 0.00"
                name(i) = "(" & data1 & ")"
            Next
            Call pr_print5(g, pr_font, 14, 1, "(検定比)", 11, name(0), 24, name(1), 50, name(2), 63, name(3))
        End If

        name(0) = "曲げ・せん断の合成応力の検定比"
        Call num_out_22(resf(54), data1)
        If data1 = "" Then data1 = " 0.00"
        name(0) = name(0) & data1 & " (長期) "
        ' RnOld holds the index of the short-term combined ratio, paired with the long-term ratio
        ' in resf(54).
        Call num_out_22(resf(RnOld), data1) ' 検定比
        If data1 = "" Then data1 = " 0.00"
        name(0) = name(0) & ", " & data1 & " (短期)"
        Call pr_print1(g, pr_font, 15, 2, name(0))

        For i = 0 To 2
            name(i) = ""
        Next
        If dati(12) = 0 Then
            ' For dati(0) = 4 the ratio text stays empty, but the line is still printed. Codes 0–3
            ' in resi become FA–FD and any other value becomes "(  )".
            If dati(0) <> 4 Then
                For i = 0 To 1
                    For j = 0 To 1
                        Call num_out_31(resf(48 + 2 * i + j), data1)
                        name(i) = name(i) & data1
                        k = i * 2 + j
                        If resi(k) = 0 Then
                            data1 = "(FA)"
                        ElseIf resi(k) = 1 Then
                            data1 = "(FB)"
                        ElseIf resi(k) = 2 Then
                            data1 = "(FC)"
                        ElseIf resi(k) = 3 Then
                            data1 = "(FD)"
                        Else
                            data1 = "(  )"
                        End If
                        name(i) = name(i) & data1
                        If j = 0 Then name(i) = name(i) & "/"
                    Next j
                Next i
            End If
            Call pr_print1(g, pr_font, 16, 2, "幅厚比  端部： " & Trim(name(0)) & _
                            ",  中央： " & Trim(name(1)))
        End If

        Call num_out_32(datf1(0), data1) ' 部材長
        name(0) = "部材長" & data1 & "m"
        If dati(12) = 0 Then
            name(0) = name(0) & ", 中央部の変位量"
        Else
            name(0) = name(0) & ", 先端の変位量"
        End If
        ' resf(56) is multiplied by 10 for the millimetre figure, and the span ratio resf(57) is
        ' added only above 0.01.
        If resf(56) > 0.001 Then
            Call num_out_41(10 * resf(56), data1) '変位量
            name(0) = name(0) & " " & Trim(data1) & "mm"
            If resf(57) > 0.01 Then
                name(0) = name(0) & " (1/" & float_to_int_to_str(resf(57)) & ")"
            End If
        Else
            name(0) = name(0) & "  -"
        End If
        Call pr_print1(g, pr_font, 17, 2, name(0))

        If snow_case = 0 Then
            name(0) = "保有耐力仕口部の検定"
            ' When dati(6) = 1, the joint check prints Mu (resf(59)) against Mp (resf(58)),
            ' labelled 1.3 or 1.2 by opt(0), matching the factor in beam_154.
            If dati(6) = 1 Then
                name(0) = name(0) & "  Mu = " & float_to_int_to_str(resf(59))
                If resf(59) > resf(58) Then
                    name(0) = name(0) & " >"
                Else : name(0) = name(0) & " <"
                End If
                If opt(0) < 2 Then name(0) = name(0) & " 1.3"
                If opt(0) >= 2 Then name(0) = name(0) & " 1.2"
                name(0) = name(0) & "Mp = " & float_to_int_to_str(resf(58))
            End If
            Call pr_print1(g, pr_font, 18, 2, name(0))

            name(0) = "保有耐力横補剛の検定"
            If dati(7) = 1 Then
                name(0) = name(0) & "  横補剛数 " & CStr(dati(8))
                Dim jj As Single
                ' The 0.0001 lets an equal count print as enough: 3 braces against a required 3.0
                ' gives 3.0001 > 3, so ">" is shown.
                jj = CSng((dati(8) + 0.0001))
                If jj > resf(61) Then
                    name(0) = name(0) & " > "
                Else : name(0) = name(0) & " < "
                End If
                Call num_out_31(resf(61), data1)
                If data1 = "" Then data1 = "0"
                name(0) = name(0) & "必要数 " & Trim(data1)
                name(0) = name(0) & " （λy = " & float_to_int_to_str(resf(60)) & "）"
            ElseIf dati(7) = 2 Then
                ' resf(62) > 0.1 means beam_152 found a short segment, and its 1-based number is
                ' printed.
                If resf(62) > 0.1 Then
                    name(0) = name(0) & "  横補剛間隔 " & Format(resf(61), "##0.00")
                    name(0) = name(0) & " > 最大間隔 " & Format(resf(60), "##0.00")
                    name(0) = name(0) & "m（左から"
                    name(0) = name(0) & float_to_int_to_str(resf(62))
                    name(0) = name(0) & "番目）"
                Else
                    name(0) = name(0) & "  横補剛間隔 " & Format(resf(61), "##0.00")
                    name(0) = name(0) & " < 最大間隔 " & Format(resf(60), "##0.00") & "m"
                End If
            ElseIf opt(0) >= 4 Then
                '今はない
            End If
            Call pr_print1(g, pr_font, 19, 2, name(0))
            name(0) = "保有耐力接合部の検定"
            ' Needs dati(14) = 1 and datf1(29) > 0.1. Moment and shear are compared with resf(64)
            ' and resf(65), and resf(66) < 1 selects the text for outside the plastic zone.
            If dati(14) = 1 And datf1(29) > 0.1 Then
                name(0) = name(0) & "  Mu = " & float_to_int_to_str(datf1(29))
                If datf1(29) > resf(64) Then
                    name(0) = name(0) & " > "
                Else
                    name(0) = name(0) & " < "
                End If
                name(0) = name(0) & float_to_int_to_str(resf(64))
                If resf(66) < 1 Then
                    name(0) = name(0) & " (塑性化領域外)"
                Else
                    name(0) = name(0) & " (塑性化領域内)"
                End If
                name(0) = name(0) & ",  Qu = " & float_to_int_to_str(datf1(Dn))
                If datf1(Dn) > resf(65) Then
                    name(0) = name(0) & " > "
                Else
                    name(0) = name(0) & " < "
                End If
                name(0) = name(0) & float_to_int_to_str(resf(65))
            End If
            Call pr_print1(g, pr_font, 20, 2, name(0))
        End If

        ' The frame and horizontal rules follow the row numbers used above, so moving a row also
        ' means moving its line.
        Call pr_box(g, 0, line_h, pr_xw * chrx, (pr_yw - 1) * line_h, 1)

        Call pr_line(g, 0, 4 * line_h, pr_xw * chrx, 4 * line_h, 0, 1)
        Call pr_line(g, 0, 5 * line_h, pr_xw * chrx, 5 * line_h, 0, 1)
        Call pr_line(g, 0, 8 * line_h, pr_xw * chrx, 8 * line_h, 0, 1)
        Call pr_line(g, 0, 11 * line_h, pr_xw * chrx, 11 * line_h, 0, 1)
        Call pr_line(g, 0, 13 * line_h, pr_xw * chrx, 13 * line_h, 0, 1)
        Call pr_line(g, 0, 15 * line_h, pr_xw * chrx, 15 * line_h, 0, 1)
        Call pr_line(g, 0, 18 * line_h, pr_xw * chrx, 18 * line_h, 0, 1)
        Call pr_line(g, 11 * chrx, 3 * line_h, pr_xw * chrx, 3 * line_h, 0, 1)
        Call pr_line(g, 11 * chrx, line_h, 11 * chrx, 15 * line_h, 0, 1)
        ' Four column dividers run from row 3 to row 15, starting at character 24 and spaced
        ' MAX_DATF characters apart.
        For i = 0 To 3
            j = (24 + MAX_DATF * i)
            Call pr_line(g, j * chrx, 3 * line_h, _
                            j * chrx, 15 * line_h, 0, 1)
        Next i

        ' The font is created for each block and released here, after the last draw call.
        pr_font.Dispose()
    End Sub
    ' 絶対値を文字列に変換
    Private Function beam_182(ByVal w As Single) As String
        '浮動小数点数の適切な表現に変換する
        Dim s As String, s1 As String
        ' The sign is dropped, so negative moments and shears print as magnitudes.
        Dim ww As Single = Math.Abs(w)
        Call num_out_60(ww, s1)
        s = s1
        Return s
    End Function
#End Region

#Region "Functions"
    ''' <summary>
    ''' Increments the caller's variable through ByRef and returns the new value.
    ''' </summary>
    Private Function pp(ByRef k As Single) As Single
        k = k + 1
        pp = k
    End Function
#End Region

End Class
