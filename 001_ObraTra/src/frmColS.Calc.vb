' Checks steel columns, mainly cold-formed steel pipe columns (冷間成形鋼管柱), and prints the results.
' col_151 takes one member's data arrays, derives allowable stresses and section properties, and
' fills resf and resi with stress ratios for long-term and short-term cases. It calls col_152 for
' combined ratios of box and pipe sections under one option, and col_rnk for width-thickness
' ranks. col_151 sets the shared stl_mat that col_rnk reads, and it adds to the err_index
' counters. col_180 pages through records from ModMat.pr_data_count to ModMat.counter, loading
' each with col_ref and drawing it with col_181.
Partial Public Class frmColS
    Inherits System.Windows.Forms.Form

    '------------------------------------------------------------------------------

    '------------------------------------------------------------------------------
    '------------------------------------------------------------------------------
    '冷間成形鋼管柱の検討
    '------------------------------------------------------------------------------
    Private Function col_151(ByRef datf10() As Single, ByRef datf2() As Single, ByRef datf3() As Single, ByRef dati() As Integer, ByRef opt() As Integer, _
                                ByRef resf() As Single, ByRef resi() As Integer, ByRef td() As Integer) As Integer
        '-----------------------------------------------------------------------------
        ' Locarl Array
        Dim st(4) As Single, ai(6) As Single
        Dim ni(2) As Single
        Dim tmp As Single, tmp1 As Single, qfs As Single, sa As Single, wk As Single, wk2 As Single, wkx As Single, wk3 As Single
        Dim lkx As Single, lky As Single
        Dim fb As Single, fc As Single, fb1 As Single, fc2 As Single
        Dim rate As Integer
        Dim addi_errcod As Integer, ncase As Integer
        Dim i As Integer, j As Integer, ik As Integer
        Dim s(1, 1) As Single, u(1, 1) As Single
        '-----------------------------------------------------------------------------
        Dim dt(40) As Single
        '-----------------------------------------------------------------------------
        '
        For i = 0 To 40
            ' Works on a local copy, so the conversions below do not change the caller's datf10.
            dt(i) = datf10(i)
        Next
        For i = 3 To 18
            ' Entries 3–18, 38–39 and 31–37 go through kn_to_t; 0–2, 20–30 and 40 keep their
            ' values, and dt(19) is only scaled by 10.
            dt(i) = kn_to_t(dt(i))
        Next
        For i = 38 To 39
            dt(i) = kn_to_t(dt(i))
        Next
        For i = 0 To 1
            ' Unlike dt, datf3 is converted in place, so the caller's array holds the converted
            ' values after the call.
            datf3(i) = kn_to_t(datf3(i))
        Next
        dt(19) = 10.0 * dt(19)
        For i = 31 To 37
            dt(i) = kn_to_t(dt(i))
        Next

        '---------------------------------------------------------------------------
        stl_mat = opt(0)
        ' ncase stays 0 while the section sizes are usable; a near-zero required size sets it to 2
        ' below.
        ncase = 0
        '断面形状を確認
        Select Case dati(0)
            ' Maps the section code dati(0) to rate: values below 4 pass through (3 is H), 4
            ' becomes 13 (box), 5 becomes 14 (pipe), 7 becomes 0, and any other value, such as 6,
            ' becomes 8.
            Case Is < 4
                rate = dati(0)
            Case 4
                rate = 13
            Case 5
                rate = 14
            Case 7
                rate = 0
            Case Else
                rate = 8
        End Select
        'データの入力ミスを確認する
        If dt(0) < 0.001 Or dt(1) < 0.001 Then
            Call err_300("部材長")
            col_151 = 0
        ElseIf dt(20) < 0.001 Then
            Call err_300("溶接の有効強度")
            col_151 = 0
        ElseIf (dati(0) = 4 And dati(9) = 1 And dt(22) < 0.99) Then

            ' The cold-formed case (dati(0)=4 with dati(9)=1) needs dt(22) of at least 0.99,
            ' because that factor multiplies the short-term forces later.
            Call err_300("冷間成形鋼管の応力割増し率")
            col_151 = 0
        Else
            'データの読み込み
            If rate <= 2 Or rate = 8 Then
                For i = 0 To 4
                    st(i) = datf2(i)
                Next
                ' rate 0–2 and rate 8 take their section properties from hp_ai without a size
                ' check.
                hp_ai(st, ai)
            Else
                'H,Bx,Pi断面の場合
                For i = 0 To 4
                    st(i) = datf2(i)
                    ' For H (rate 3) the first four sizes must be nonzero; for box and pipe only
                    ' the first two must be.
                    If rate = 3 And i < 4 And st(i) < 0.001 Then
                        ncase = 2
                    ElseIf i < 2 And st(i) < 0.001 Then
                        ncase = 2
                    End If

                Next i
                If ncase = 0 Then
                    Select Case rate
                        Case 3              'H
                            Call bh_ai(st, ai)
                        Case 13             'Bx,
                            ' A box needs st(0) greater than twice st(2), and st(3), when given,
                            ' must exceed st(2); otherwise err_100 reports the case and the
                            ' function returns 0.
                            If st(0) < 2.0 * st(2) + 0.001F Then
                                Call err_100(27, 0)
                                col_151 = 0
                                Exit Function
                            End If
                            If st(3) > 0.001F And st(3) < st(2) + 0.001F Then
                                Call err_100(28, 0)
                                col_151 = 0
                                Exit Function
                            End If
                            Call bx_ai(st, ai)
                        Case 14             'Pi,
                            ' A pipe needs its diameter st(0) to exceed twice its thickness st(1).
                            If st(0) < 2.0 * st(1) + 0.001F Then
                                Call err_400("直径", "板厚")
                                col_151 = 0
                                Exit Function
                            End If
                            Call pi_ai(st, ai)
                        Case Else

                    End Select
                End If
            End If
            If ncase > 0 Then
                If ncase = 1 Then
                    Call err_200("部材を指定して下さい", 0)
                Else
                    Call err_300("部材サイズ")
                End If
                col_151 = 0
            Else
                '---------------------------------------------------------------------------
                If dati(0) = 4 And dati(9) = 1 Then
                    ' addi_errcod=1 marks the cold-formed pipe case, in which every short-term
                    ' increment below is multiplied by dt(22).
                    addi_errcod = 1
                Else
                    addi_errcod = 0
                End If
                ' The base value is stl_f/1.5; stl_40 replaces stl_f once the governing thickness
                ' exceeds 40 (st(3) for H or code 7, st(2) for box, st(1) for pipe).
                sa = stl_f(stl_mat) / 1.5
                If (rate = 3 Or dati(0) = 7) And st(3) > 40 Then
                    sa = stl_40(stl_mat) / 1.5

                ElseIf rate = 13 And st(2) > 40 Then
                    sa = stl_40(stl_mat) / 1.5

                ElseIf rate = 14 And st(1) > 40 Then
                    sa = stl_40(stl_mat) / 1.5
                End If

                'fcの算定用パラメーター
                If dati(1) = 0 Or rate >= 13 Then
                    ' Lengths are scaled by 100. When dati(1) is nonzero, sections other than box
                    ' and pipe swap the two axes; ni (resf 41/42) and ai(3)/ai(4) are swapped the
                    ' same way below.
                    lkx = 100 * dt(0)
                    lky = 100 * dt(1)
                Else
                    lky = 100 * dt(0)
                    lkx = 100 * dt(1)
                End If
                If rate <> 8 Then
                    Call stl_fc1(rate, ai, st(3), lkx, lky, fc, ni)
                ElseIf rate <= 3 Or dati(2) = 0 Or dt(19) < 0.001 Then
                    wk = 0.1 * dati(5)
                    wk2 = 0.1 * dati(6)
                    Call stl_fc2(rate, ai, lkx, lky, wk, wk2, fc, ni)

                Else
                    fc = sa
                End If
                ' resf(34)=sa, resf(35)=fc and resf(36)=1.5·fc. The two long-term fb slots start
                ' at sa and keep it unless recomputed below.
                resf(34) = sa
                resf(35) = fc
                resf(36) = 1.5 * fc
                If dati(1) = 0 Or rate >= 13 Then
                    resf(41) = ni(0)
                    resf(42) = ni(1)
                Else
                    resf(41) = ni(1)
                    resf(42) = ni(0)
                End If
                resf(Dn - 3) = resf(34)
                resf(Dn - 2) = resf(34)

                '-----------------------------------------------------------------------------
                ''長期設計用fb
                If rate < 13 And dt(2) > 0.001F Then
                    ' fb is recomputed only for the axis i equal to dati(1), and only for rate
                    ' below 13 with a nonzero dt(2).
                    For i = 0 To 1
                        If i = dati(1) Then
                            wk = Math.Abs(dt(7 + i))
                            wk2 = Math.Abs(dt(9 + i))
                            wkx = 0
                            ' The ratio r is the smaller end moment over the larger, made negative
                            ' when the ends differ in sign. Then tmp1=1.75−1.05r+0.3r², clamped to
                            ' 1.0–2.3: r=1 gives 1.0, r=0 gives 1.75, and r=−1 gives 3.1, which
                            ' becomes 2.3.
                            If wk < 0.001 And wk2 < 0.001 Then          '端の曲げモーメントが零の場合
                                tmp1 = 1.0
                            Else
                                If wk < wk2 Then wk = wk / wk2 Else wk = wk2 / wk
                                If dt(7 + i) * dt(9 + i) < 0 Then wk = -1 * wk
                                tmp1 = CSng((1.75 - 1.05 * wk + 0.3 * wk * wk))
                                If tmp1 > 2.3 Then
                                    tmp1 = 2.3
                                ElseIf tmp1 < 1.0 Then
                                    tmp1 = 1.0
                                End If
                                wkx = wk
                            End If
                            If rate <> 8 Then
                                Call stl_fb(rate, st, ai, 100 * dt(2), 0, tmp1, fb, wkx)
                            Else
                                ' rate 8 is evaluated as type 13 and passes 0.1·dati(6) as the
                                ' extra parameter.
                                Call stl_fb(13, st, ai, 100 * dt(2), 0.1 * dati(6), tmp1, fb, wkx)
                            End If
                            resf(Dn - 3 + i) = fb

                        End If
                    Next
                End If
                '-----------------------------------------------------------------------------
                ''短期設計用fb
                resf(Dn - 1) = 1.5 * resf(34)
                resf(Dn) = resf(Dn - 1)
                If rate < 13 And dt(2) > 0.001F Then
                    For i = 0 To 1
                        If i = dati(1) Then
                            ' Short-term end moments add the magnitudes of the long-term (7–10)
                            ' and additional (11–14) moments; the sign of r comes from the
                            ' additional moments only.
                            wk = Math.Abs(dt(7 + i)) + Math.Abs(dt(11 + i))
                            wk2 = Math.Abs(dt(9 + i)) + Math.Abs(dt(13 + i))
                            wkx = 0
                            If wk < 0.001 And wk2 < 0.001 Then          '端の曲げモーメントが零の場合
                                tmp1 = 1.0
                            Else
                                If wk < wk2 Then wk = wk / wk2 Else wk = wk2 / wk
                                If dt(11 + i) * dt(13 + i) < 0 Then wk = -1 * wk
                                tmp1 = CSng((1.75 - 1.05 * wk + 0.3 * wk * wk))
                                If tmp1 > 2.3 Then
                                    tmp1 = 2.3
                                ElseIf tmp1 < 1.0 Then
                                    tmp1 = 1.0
                                End If
                                wkx = wk
                            End If
                            If rate <> 8 Then
                                Call stl_fb(rate, st, ai, 100 * dt(2), 0, tmp1, fb, wkx)
                            Else
                                Call stl_fb(13, st, ai, 100 * dt(2), 0.1 * dati(6), tmp1, fb, wkx)
                            End If
                            resf(Dn - 1 + i) = 1.5 * fb

                        End If
                    Next
                End If

                If rate <= 3 Then
                    If dati(7) <> 0 Then
                        ' Replaces ai(3) with the second moment of width st(1) between depth st(0)
                        ' and inner depth st(0)−2·st(3), divided by half of st(0).
                        wk = 0.1 * st(0)
                        wk2 = 0.1 * (st(0) - 2 * st(3))
                        wkx = 0.1 * st(1)
                        wk3 = wkx * (wk * wk * wk - wk2 * wk2 * wk2) / 12
                        ai(3) = 2 * wk3 / wk
                    ElseIf dt(DnOld) < 0.999F Then
                        ' Otherwise, when dt(DnOld) is below 1, subtracts
                        ' (1−dt(DnOld))·st(2)·h²/6, a rectangle modulus over the inner depth h,
                        ' from ai(3).
                        wk = 0.1 * (st(0) - 2 * st(3))
                        wk2 = 0.1 * (1 - dt(DnOld)) * st(2)
                        ai(3) = ai(3) - wk2 * wk * wk / 6
                    End If

                ElseIf rate = 8 Then
                    ' rate 8 doubles one part into two identical parts spaced 0.1·dati(5) apart:
                    ' ai(2) becomes 2·(I+d²·A) with d=spacing/2+ai(5), and ai(4) is that over the
                    ' outer distance. The other properties are simply doubled.
                    wk = 0.1 * dati(5)
                    wk2 = wk / 2 + ai(5)

                    ai(2) = 2 * (ai(2) + wk2 * wk2 * ai(0))
                    ai(4) = ai(2) / (0.1 * st(1) + wk / 2)
                    ai(0) = 2 * ai(0)
                    ai(1) = 2 * ai(1)
                    ai(3) = 2 * ai(3)
                End If
                '-----------------------------------------------------------------------------
                resf(43 + 2) = ai(0)
                '-----------------------------------------------------------------------------
                If dati(1) = 0 Or rate >= 13 Then
                    resf(43 + 3) = ai(3)
                    resf(43 + 4) = ai(4)
                Else
                    resf(43 + 3) = ai(4)
                    resf(43 + 4) = ai(3)
                End If
                For i = 0 To 1
                    resf(i) = dt(3 + i)
                Next
                ' resf(0..1) take dt(3..4); resf(2..5) add the dt(5), dt(6), dt(38) and dt(39)
                ' increments, each scaled by dt(22) in the cold-formed case.
                If addi_errcod = 0 Then
                    resf(2) = dt(3) + dt(5)
                    resf(3) = dt(4) + dt(6)
                    resf(4) = dt(3) + dt(38)
                    resf(5) = dt(4) + dt(39)
                Else                                    ' 冷間成形鋼管柱の場合
                    resf(2) = dt(3) + dt(22) * dt(5)
                    resf(3) = dt(4) + dt(22) * dt(6)
                    resf(4) = dt(3) + dt(22) * dt(38)
                    resf(5) = dt(4) + dt(22) * dt(39)
                End If
                ''積雪
                If dati(Sn) = 2 Then
                    ' With snow option 2, (snow_opt1−snow_opt2)·dt(Dn−9) is removed from each of
                    ' the four combined values.
                    qfs = snow_opt1 - snow_opt2
                    For i = 2 To 5
                        resf(i) = resf(i) - qfs * dt(Dn - 9)
                    Next
                End If
                '-----------------------------------------------------------------------------
                For i = 0 To 1
                    ' td(i) picks which end's moment is used: td(0)=0 reads dt(7), td(0)=1 reads
                    ' dt(9). Slots 6–9 hold bending and slots 10–11 and Sn..Sn+1 the dt(15..18)
                    ' values.
                    resf(6 + i) = Math.Abs(dt(7 + 2 * td(i) + i))
                    If addi_errcod = 0 Then
                        resf(8 + i) = resf(6 + i) + Math.Abs(dt(11 + 2 * td(i) + i))
                    Else                                    ' 冷間成形鋼管柱の場合
                        resf(8 + i) = resf(6 + i) + dt(22) * Math.Abs(dt(11 + 2 * td(i) + i))
                    End If
                    resf(10 + i) = Math.Abs(dt(15 + i))
                    If addi_errcod = 0 Then
                        resf(Sn + i) = resf(10 + i) + Math.Abs(dt(17 + i))
                    Else                                    ' 冷間成形鋼管柱の場合
                        resf(Sn + i) = resf(10 + i) + dt(22) * Math.Abs(dt(17 + i))
                    End If
                    If dati(Sn) = 2 Then
                        qfs = snow_opt1 - snow_opt2
                        resf(8 + i) = resf(8 + i) - qfs * Math.Abs(dt(Dn - 8 + 2 * td(i) + i))
                        resf(Sn + i) = resf(Sn + i) - qfs * Math.Abs(dt(Dn - 4 + i))
                    End If
                Next
                '-----------------------------------------------------------------------------
                For i = 0 To 1
                    ' ik is the other axis. Box and pipe sections with dati(2)=1 and a nonzero
                    ' dt(19) use col_152 with dt(19)/3.
                    ik = (i + 1) Mod 2
                    If rate >= 13 And dati(2) = 1 And dt(19) > 0.001F Then
                        Call col_152(ai, resf(34), dt(19) / 3, resf(i), resf(6 + i), resf(6 + ik), dati(8), ni)
                        resf(14 + i) = ni(0)
                        resf(14 + i) = resf(14 + i) / dt(20)
                        resf(16 + i) = ni(1)
                        resf(18 + i) = ni(2)
                    Else
                        ' The bending ratio is 100·M/modulus/resf(37+i), plus the other axis when
                        ' dati(8)=0, divided by dt(20), which was checked nonzero at the start.
                        ' The axial ratio is N/area/fc, and the two are summed.
                        resf(14 + i) = 100 * resf(6 + i) / resf(46 + i) / resf(37 + i)
                        If dati(8) = 0 Then
                            resf(14 + i) = resf(14 + i) + 100 * resf(6 + ik) / resf(46 + ik) / resf(37 + ik)
                        End If
                        resf(14 + i) = resf(14 + i) / dt(20)
                        resf(16 + i) = resf(i) / resf(45) / resf(35)
                        resf(18 + i) = resf(14 + i) + resf(16 + i)
                    End If
                Next
                ' In the short-term loop, i selects combination 2/3 or 4/5 and j the axis.
                ' Positive and non-positive axial stress each compare two interaction forms and
                ' keep the split of the larger.
                fc2 = 1.5 * resf(34)
                fb1 = resf(36)
                For i = 0 To 1
                    For j = 0 To 1
                        ik = (j + 1) Mod 2
                        If rate >= 13 And dati(2) = 1 And dt(19) > 0.001F Then
                            Call col_152(ai, fc2, dt(19) * 2 / 3, resf(2 + 2 * i + j), resf(8 + j), dt(7 + 2 * td(j) + ik), dati(8), ni)
                            resf(20 + j) = ni(0)
                            resf(22 + 4 * i + j) = ni(1)
                            resf(24 + 4 * i + j) = ni(2)
                        Else
                            fb = resf(Dn - 1 + j)
                            wk = resf(2 + 2 * i + j) / resf(45)
                            wk2 = 100 * resf(8 + j) / resf(46 + j)
                            ' ni is cleared so the other axis adds nothing unless dati(8)=0.
                            ni(0) = 0
                            ni(1) = 0
                            ni(2) = 0
                            If dati(8) = 0 Then
                                ni(0) = 100 * dt(7 + 2 * td(j) + ik) / resf(46 + ik)
                                ni(1) = ni(0) / resf(Dn - 1 + ik)
                                ni(2) = ni(0) / fc2
                            End If
                            If wk > 0.001F Then
                                wkx = wk / fb1 + wk2 / fb
                                wk3 = wk / fc2 - wk2 / fc2
                                If wkx > wk3 Then
                                    resf(22 + 4 * i + j) = wk / fb1
                                    resf(20 + j) = wk2 / fb + ni(1)
                                Else
                                    resf(22 + 4 * i + j) = wk / fc2 / dt(20)
                                    resf(20 + j) = wk2 / fc2 + ni(2)
                                End If
                            Else
                                wkx = -wk / fc2 + wk2 / fc2
                                wk3 = wk / fb + wk2 / fb
                                If wkx > wk3 Then
                                    resf(22 + 4 * i + j) = -wk / fc2 / dt(20)
                                    resf(20 + j) = wk2 / fc2 + ni(2)
                                Else
                                    resf(22 + 4 * i + j) = wk / fb / dt(20)
                                    resf(20 + j) = wk2 / fb + ni(1)
                                End If
                            End If
                            resf(20 + j) = resf(20 + j) / dt(20)
                            resf(24 + 4 * i + j) = resf(20 + j) + resf(22 + 4 * i + j)
                        End If
                    Next
                Next
                '-----------------------------------------------------------------------------
                s(0, 0) = resf(0) / resf(45) + 100 * resf(6) / resf(46) + 100 * resf(7) / resf(47)
                s(1, 0) = s(0, 0)

                s(0, 1) = resf(2) / resf(45) + 100 * resf(8) / resf(46) + 100 * resf(7) / resf(47)
                s(1, 1) = resf(3) / resf(45) + 100 * resf(6) / resf(46) + 100 * resf(9) / resf(47)
                If rate <= 3 Then
                    ' ni is reused as shear areas: for rate 3 or below, web area times dt(DnOld)
                    ' and two thirds of the flange area; for rate 8, a doubled web; for box and
                    ' pipe, half the area on each axis.
                    ni(0) = 0.01 * st(2) * (st(0) - 2 * st(3)) * dt(DnOld)
                    ni(1) = 0.04 * st(1) * st(3) / 3
                ElseIf rate = 8 Then
                    ni(0) = 0.02 * st(2) * (st(0) - 2 * st(3))
                    ni(1) = 0.04 * st(1) * st(3) / 3
                Else
                    ni(0) = ai(0) / 2
                    ni(1) = ni(0)
                End If
                If dati(1) = 1 Then
                    wk = ni(0)
                    ni(0) = ni(1)
                    ni(1) = wk
                End If
                ' The allowable shear is sa/√3. resf(30..31) are long-term shear ratios and
                ' resf(32..33) short-term ratios against 1.5 times that value.
                tmp = resf(34) / 1.73205
                For i = 0 To 1
                    resf(30 + i) = resf(10 + i) / tmp / ni(i)
                    resf(32 + i) = resf(Sn + i) / (1.5 * tmp) / ni(i)


                Next
                u(0, 0) = resf(10) / ni(0)
                u(1, 0) = resf(11) / ni(1)

                u(0, 1) = resf(Sn) / ni(0)
                u(1, 1) = resf(Sn + 1) / ni(1)
                If snow_case = 0 Then
                    For i = 0 To 1
                        ' The equivalent stress √(s²+3u²) is taken over sa (long-term) or 1.5·sa
                        ' (short-term), and only when snow_case=0; otherwise resf(54..57) are left
                        ' as they were.
                        resf(54 + i) = s(i, 0) * s(i, 0) + 3 * u(i, 0) * u(i, 0)     'sqr(x*x+3*r*r)/FT
                        resf(54 + i) = Math.Sqrt(resf(54 + i)) / resf(34)
                        resf(56 + i) = s(i, 1) * s(i, 1) + 3 * u(i, 1) * u(i, 1)
                        resf(56 + i) = Math.Sqrt(resf(56 + i)) / resf(34) / 1.5
                    Next
                End If

                If rate <> 8 Then
                    ' rate 8 gets no width-thickness rank, so it is marked −1 with zero ratios.
                    Call col_rnk(rate, st, ni, resi)       '幅厚比による区分け
                    resf(MAX_RESF - 1) = ni(0)
                    resf(MAX_RESF) = ni(1)
                Else
                    resf(MAX_RESF - 1) = 0.0
                    resf(MAX_RESF) = 0.0
                    resi(0) = -1
                    resi(1) = -1
                End If
                If calc_opt1 = 1 Then

                    ' With calc_opt1=1, the datf3 moments are added to combinations 24/25 and
                    ' 28/29, each against the other axis's modulus and short-term fb.
                    resf(24) = resf(24) + 100 * datf3(1) / resf(47) / resf(Dn)
                    resf(25) = resf(25) + 100 * datf3(0) / resf(46) / resf(Dn - 1)
                    resf(28) = resf(28) + 100 * datf3(1) / resf(47) / resf(Dn)
                    resf(29) = resf(29) + 100 * datf3(0) / resf(46) / resf(Dn - 1)
                End If
                If snow_case = 1 Then
                    ' In the snow case, ratios are divided by 1.5 and the reported allowables
                    ' multiplied by 1.5, so a ratio of 1.2 is shown as 0.8.
                    For i = 14 To 19

                        resf(i) = resf(i) / 1.5

                    Next
                    For i = 30 To 31
                        resf(i) = resf(i) / 1.5
                    Next
                    resf(35) = 1.5 * resf(35)
                    resf(Dn - 3) = 1.5 * resf(Dn - 3)
                    resf(Dn - 2) = 1.5 * resf(Dn - 2)
                End If

                If snow_case = 0 Then
                    For i = 14 To 29
                        ' Counts exceedances: index 0 for axial/bending, 1 for shear and RnOld
                        ' entries, 2 for ranks above nKanwa when dati(11)=0, and 3 for
                        ' resf(41)/resf(42) above 200.
                        If resf(i) > 1.0 Then err_index(0) = err_index(0) + 1
                    Next i
                    For i = 30 To 33
                        If resf(i) > 1.0 Then err_index(1) = err_index(1) + 1
                    Next i
                    If dati(11) = 0 AndAlso (resi(0) > nKanwa Or resi(1) > nKanwa) Then err_index(2) = err_index(2) + 1
                    If resf(41) > 200 Or resf(42) > 200 Then err_index(3) = err_index(3) + 1
                    For i = 1 To 4
                        If resf(RnOld + i) > 1.0 Then err_index(1) = err_index(1) + 1
                    Next i
                Else
                    For i = 14 To 19
                        If resf(i) > 1.0 Then err_index(0) = err_index(0) + 1
                    Next i
                    For i = 30 To 31
                        If resf(i) > 1.0 Then err_index(1) = err_index(1) + 1
                    Next i
                End If
                ' Returns 1 only when every check passed and resf/resi are filled.
                col_151 = 1
            End If
        End If
    End Function
    '-----------------------------------------------------------------------------
    Private Sub col_152(ByVal ai() As Single, ByVal ft As Single, ByVal fc As Single, _
                            ByVal nd As Single, ByVal md1 As Single, ByVal md2 As Single, _
                            ByVal i2 As Integer, ByRef wk() As Single)
        Dim sa As Single

        ' wk(0) is 100·(md1+md2)/ai(3)/ft, or md1 alone when i2 is nonzero. The axial part counts
        ' only nd beyond 0.001·fc·ai(5), or the whole magnitude of a negative nd. For example,
        ' nd=5, threshold 3, ai(0)=10 and ft=1 give wk(1)=0.2, and any nd between 0 and the
        ' threshold gives 0.
        wk(1) = 0
        If i2 = 0 Then
            wk(0) = 100 * (md1 + md2) / ai(3) / ft
        Else
            wk(0) = 100 * (md1) / ai(3) / ft
        End If
        sa = 0.001 * fc * ai(5)
        If nd > sa Then
            wk(1) = (nd - sa) / (ai(0) * ft)
        ElseIf nd < 0 Then
            wk(1) = -nd / (ai(0) * ft)
        End If
        wk(2) = wk(0) + wk(1)
    End Sub

    '幅厚比による区分
    Private Sub col_rnk(ByVal snb As Integer, ByVal sp() As Single, ByRef hr() As Single, ByRef rnk() As Integer)
        ' Row 0 of xc holds the limits for the first ratio of rate 3 or below, row 1 for the
        ' second, row 2 for box and row 3 for pipe.
        Dim sa As Single, wd(2) As Single, xc(3, 2) As Single, r As Single, f As Integer, j As Integer
        'xc(ref_no,j)    :   幅厚比の基準値
        xc(0, 0) = 9.5
        xc(0, 1) = 12
        xc(0, 2) = 15.5
        xc(1, 0) = 43
        xc(1, 1) = 45
        xc(1, 2) = 48
        xc(2, 0) = 33
        xc(2, 1) = 37
        xc(2, 2) = 48
        xc(3, 0) = 50
        xc(3, 1) = 70
        xc(3, 2) = 100
        '------------------------------------------------------------------------------
        sa = stl_f(stl_mat)
        ' The limits scale by r, which is 1 when sa is between 2.34 and 2.36, otherwise
        ' √(2.35/sa); pipe uses 2.35/sa without the root.
        r = 1.0
        If snb <= 3 Then
            If sa > 2.34 And sa < 2.36 Then
                r = 1.0
            Else
                r = CSng(Math.Sqrt(2.35 / sa))
            End If

            '幅厚比の算定
            hr(0) = sp(1) / 2 / sp(3)
            hr(1) = (sp(0) - 2 * sp(3)) / sp(2)
            '------------------------------------------------------------------------------
            For f = 0 To 2
                wd(f) = r * xc(0, f)
            Next
            ' The rank is the index of the first limit at or above the ratio, or 3 above all
            ' limits. With sa=3.25, r≈0.850 and the limits become 8.08, 10.20 and 13.18, so
            ' hr(0)=10 gets rank 1.
            If hr(0) <= wd(2) Then
                For f = 0 To 2
                    If hr(0) <= wd(f) Then
                        rnk(0) = f
                        Exit For
                    End If
                Next
            Else
                rnk(0) = 3
            End If
            For f = 0 To 2
                wd(f) = r * xc(1, f)
            Next
            If hr(1) <= wd(2) Then
                For f = 0 To 2
                    If hr(1) <= wd(f) Then
                        rnk(1) = f
                        Exit For
                    End If
                Next
            Else
                rnk(1) = 3
            End If
        Else
            If snb = 13 Then
                ' A box uses the larger of sp(0) and sp(1) over sp(2). Any snb above 3 other than
                ' 13 takes the pipe path, sp(0)/sp(1) with row 3.
                If sp(0) > sp(1) Then
                    hr(0) = sp(0) / sp(2)
                Else
                    hr(0) = sp(1) / sp(2)
                End If
                If sa > 2.34 And sa < 2.36 Then
                    r = 1.0
                Else
                    r = CSng(Math.Sqrt(2.35 / sa))
                End If
                f = 2
            Else
                hr(0) = sp(0) / sp(1)
                If sa > 2.34 And sa < 2.36 Then
                    r = 1.0
                Else
                    r = CSng(2.35 / sa)
                End If
                f = 3
            End If
            For j = 0 To 2
                wd(j) = r * xc(f, j)
            Next
            If hr(0) <= wd(2) Then
                For j = 0 To 2
                    If hr(0) <= wd(j) Then
                        rnk(0) = j
                        Exit For
                    End If
                Next
            Else
                rnk(0) = 3
            End If
            ' Single-ratio sections report no second ratio and rank −1.
            hr(1) = 0
            rnk(1) = -1
        End If
    End Sub
    '------------------------------------------------------------------------------
    '------------------------------計算ファイル-------------------------------
    Public Function col_180(ByVal g As System.Drawing.Graphics) As Integer
        Dim datf1(40) As Single, dati(12) As Integer, opt(4) As Integer, j As Integer, row As Integer, col As Integer
        Dim resf1(57) As Single, resf2(57) As Single, resi(1) As Integer, first As Integer
        Dim gcc As System.Drawing.Graphics
        Dim datf2(7) As Single
        Dim title As String
        gcc = g
        '------------------------------------------------------------------------------
        Dim page As Integer
        ' Resumes at the page and record stored in ModMat, and resets the cursor to the origin
        ' before pr_page draws the page.
        page = ModMat.pr_page_count
        first = ModMat.pr_data_count

        cur_x = origin_x : cur_y = origin_y
        Call pr_page(gcc, page)
        For j = first To ModMat.counter
            ' A record that col_ref cannot load stops printing with 0, the same value returned
            ' after the last record.
            If col_ref(datf1, datf2, dati, opt, resf1, resf2, resi, title, j, 1) > 0 Then
                Call col_181(gcc, datf1, datf2, dati, opt, resf1, resf2, resi, title)
                row = row + 1
                ' row counts records in the current column. After pr_yn records, a one-column page
                ' or the second column ends the page.
                If j < ModMat.counter And row = pr_yn Then
                    row = 0
                    If pr_xn = 1 Or col = 1 Then
                        Return j + 1
                    Else
                        col = 1
                    End If
                End If
                ' pr_set_info positions the cursor for the next record from the updated column and
                ' row.
                pr_set_info(col, row)
            Else
                Return 0
            End If
        Next
        Return 0
    End Function
    '------------------------------------------------------------------------------
End Class
