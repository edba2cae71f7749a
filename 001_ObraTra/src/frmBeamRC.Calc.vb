' Runs the full check of a reinforced-concrete beam at three sections (left end, centre, right
' end): it reads the float, integer and option arrays passed by reference and fills resf with
' allowable moments and shears, stress ratios, stirrup ratio, bond stresses, deflection and crack
' results. beam_150 first copies datf0 into a local datf, converts selected entries with kn_to_t,
' and sets form-level fields such as con_use, bar_use and b_act that later steps and the helper
' calls read. It then calls beam_des, beam_dtf and beam_151, checks its input, and computes
' bending, shear, stirrup pitch, bond, deflection and cracking in that order, because later steps
' reuse xy0, ra, bar_ft2 and resf values left by earlier ones. Violations are counted into
' err_index, a few converted inputs are written back to datf0, and the function returns 1, or 0
' when validation stops it.
Option Strict Off
Option Explicit On
Partial Public Class frmBeamRC
    Inherits System.Windows.Forms.Form

    '---------------------------------------------
    '　　　　　　　　　　　許容耐力の計算
    '---------------------------------------------

    Public Function beam_150(ByRef datf0() As Single, ByRef dati() As Integer, _
                             ByRef resf() As Single, ByRef opt() As Integer, _
                             ByRef ud() As Integer, ByVal kei_mat() As Integer) As Integer
        Dim pw, sg, dai, ma_t, qa_t, ngx, tsin As Single
        Dim i2, i7, fex, at, as_t, qrt As Single
        Dim ra(), fs() As Single, tt As Single
        ' wrk holds three values per section, rows 0 to 2 for left, centre and right; column 0 is
        ' the width in every ratio below and column 1 minus column 2 is the effective depth. xy0
        ' first holds the two layer ratios and then the two bar-count-times-lever-arm products per
        ' section.
        Dim wrk(2, 2) As Single, xy0(2, 3) As Single
        Dim datf(44) As Single, bar_ft2(1) As Single, def(2) As Single
        Dim dd_As(,) As Single
        fs = New Single(2) {} : ra = New Single(1) {}
        Dim i, j, k, i_hk, l As Integer '配列用カウンタ
        Dim a2_t, qat, pg, pv As Single

        ' dd_As keeps two design shear candidates per section; the candidates are chosen only when
        ' b_act is 0.
        dd_As = New Single(2, 1) {}
        '################################################
        '2014-10-09

        If snow_case = 1 Then
            ' With snow_case set, the snow variant produces the whole result and none of the code
            ' below runs.
            beam_150 = beam_150_snow(datf0, dati, resf, opt, ud, kei_mat)
            Exit Function

        Else

            ' The violation counters are reset here so that the counts at the end cover only this
            ' call.
            For i = 0 To 9
                err_index(i) = 0
            Next i
            'datf0(*)を配列datf(*)へ格納する

            For j = 0 To Dnmax
                ' The work is done on a copy, so datf0 changes only through the explicit
                ' write-back at the end.
                datf(j) = datf0(j)
            Next j
            For i = 0 To 2
                For i_hk = 3 To 7
                    ' Entries 3 to 7 of each of the three blocks (offsets 0, Dn and 2*Dn) are
                    ' converted with kn_to_t; t_to_kn converts some of them back at the end.
                    datf(i * Dn + i_hk) = kn_to_t(datf(i * Dn + i_hk))
                Next i_hk
            Next i
            For i = 38 To 42 '38-42
                datf(i) = kn_to_t(datf(i))
            Next i
            datf(35) = kn_to_t(datf(35))
            ' datf(30) is scaled by 10 here, so con_use holds the scaled value, while the
            ' deflection step reads the raw datf0(30) and the crack step multiplies by 0.1 to get
            ' back to it.
            datf(30) = (10.0# * datf(30))
            '-----------------------------------------------------
            set_bar_ft1(bar_ft)
            con_use = datf(30) '計画基準強度
            dt_s = datf(31) 'コンクリートの短期基準強度
            n_qd = datf(32)

            bar_use = dati(18) 'タテ鉄筋No.
            bar_use_s = dati(19)

            con_mat = opt(6) 'コンクリート種別
            b_act = opt(7) '設計区分 *****************
            ' qrt is the per-bar factor that turns a bar count into the bond perimeter term used
            ' for xy0 columns 2 and 3.
            If bar_maru(1) = 0 Then
                qrt = 3.0# + bar_use
            Else
                qrt = 0.314159 * ybar(11 + bar_use)
            End If

            '---------------------------------------
            If opt(8) = 0 Then 'スパン長が同一であるとき
                ' With opt(8) = 0 the centre and right blocks take the first two section values of
                ' the left block.
                For i = 0 To 1
                    datf(Dn + i) = datf(i)
                    datf(2 * Dn + i) = datf(i)
                Next i
            End If
            ' With opt(5) = 0 entry 2 of each block is cleared, and that zero is also written back
            ' to datf0 at the end.
            If opt(5) = 0 Then
                For i = 0 To 2
                    datf(i * Dn + 2) = 0.0#
                Next i
            End If

            '-----梁の計算------
            For i = 0 To Rnmax
                ' resf is cleared before beam_des runs, so any values the helpers write below are
                ' kept, and every result this function skips stays 0.
                resf(i) = 0.0#
            Next i

            Call beam_des(datf, dati, resf, opt, ud)
            Call beam_dtf(datf, dati, opt, ud, fex, qa_t)

            ' i7 tracks the smallest ratio of wrk(i,1) to 100*datf(34) over the used sections,
            ' starting from 1; e.g. 60/(100*7) = 0.086, which later takes part in the deflection
            ' flag.
            i7 = 1

            For i = 0 To 2
                If ud(i) >= 0 Then
                    wrk(i, 0) = datf(Dn * i)
                    wrk(i, 1) = datf(Dn * i + 1)
                    wrk(i, 2) = datf(Dn * i + 2)
                    ' A section with no width, or whose wrk(i,1) is not larger than twice wrk(i,2)
                    ' (e.g. 50 and 25 give 0), stops the calculation with 0 and an error for that
                    ' section.
                    If wrk(i, 0) < EP Or wrk(i, 1) - 2.0# * wrk(i, 2) < EP Then
                        If i = 0 Then
                            Call err_200("梁の有効せいが確保出来ません（左端）", 0)
                        ElseIf i = 1 Then
                            Call err_200("梁の有効せいが確保出来ません（中央）", 0)
                        Else
                            Call err_200("梁の有効せいが確保出来ません（右端）", 0)
                        End If
                        beam_150 = 0
                        Exit Function
                    End If
                    If wrk(i, 1) / (100.0# * datf(34)) < i7 Then
                        i7 = wrk(i, 1) / (100.0# * datf(34))
                    End If
                End If
            Next i

            '***********************************
            If con_use < EP Then
                Call err_300("コンクリート強度")
                beam_150 = 0
                Exit Function
            End If

            ' ud(j) below 0 marks an unused section; at least one end must be in use.
            If ud(0) < 0 And ud(2) < 0 Then
                Call err_200(" 端部のデータを入力して下さい", 0)
                beam_150 = 0
                Exit Function
            End If
            ' Which inputs are required depends on opt(0): length unless it is 1, factor n of at
            ' least 1 unless it is 2, factor α of at least 1 unless it is 1.
            If opt(0) <> 1 And datf(8) < EP Then
                Call err_200(" 部材長を入力して下さい", 0)
                beam_150 = 0
                Exit Function
            End If
            If opt(0) <> 2 And datf(32) < 1.0# Then
                Call err_300("せん断力の割増率ｎ")
                beam_150 = 0
                Exit Function
            End If
            If opt(0) <> 1 And datf(33) < 1.0# Then
                Call err_300("せん断力の割増率α")
                beam_150 = 0
                Exit Function
            End If

            If dati(20) > 0 And datf(8) < EP And datf(34) < EP Then
                '45.02.01追加(スラブdh=0)
            End If

            For j = 0 To 2
                For i = 0 To 3
                    xy0(j, i) = 0.0#
                Next i
            Next j
            ' ra(0) is a third and ra(1) two thirds of con_use, e.g. 240 gives 80 and 160; index 0
            ' pairs with bar_ft2(0) and index 1 with bar_ft2(1) in the bending checks.
            ra(0) = con_use / 3.0#
            ra(1) = con_use * 2.0# / 3.0#
            ' k is the offset into bar_at: 0 for the normal bar table, 11 for the other one;
            ' bar_ft2 holds the two bar stress values paired with ra.
            If bar_maru(1) = 0 Then '通常鉄筋
                bar_ft2(0) = bar_ft(kei_mat(bar_use), 0)
                If user_mat = 0 And bar_use >= 6 Then
                    If unit_si = 0 Or unit_conv = 0 Then
                        bar_ft2(0) = 2000.0#
                    Else
                        bar_ft2(0) = bar_si(6)
                    End If
                End If
                bar_ft2(1) = bar_ft(kei_mat(bar_use), 1)

                k = 0
            Else
                If bar_maru(6) <> 1 Then
                    l = 5
                Else
                    l = 4
                End If
                bar_ft2(0) = bar_ft(l, 0)
                bar_ft2(1) = bar_ft(l, 1)
                k = 11
            End If

            ' beam_151 receives ra and bar_ft2 in their bending state; both are changed for the
            ' shear steps further down.
            Call beam_151(datf, dati, resf, opt, ud, ra, bar_ft2)

            a2_t = 0.0#
            For j = 0 To 2
                If ud(j) >= 0 Then
                    For i = 0 To 1
                        ' Each section uses six integers in dati: counts 0 and 1 form layer 0,
                        ' counts 2 and 3 form layer 1. Example: 4+2 bars of area 3.87 give at =
                        ' 23.22, and with width 40 and depth 55 the ratio is 23.22/2200 = 0.01055.
                        at = (dati(j * 6 + 2 * i) + dati(j * 6 + 2 * i + 1)) * bar_at(k + bar_use)
                        xy0(j, i) = at / (wrk(j, 0) * (wrk(j, 1) - wrk(j, 2)))
                        ' The layer capacity resf(16+i) is computed only outside the b_act = 1 and
                        ' opt(0) = 1 or 4 cases; otherwise it stays 0.
                        If b_act = 1 Or opt(0) = 1 Or opt(0) = 4 Then
                            ' ##B##
                        Else
                            ' ##S##
                            If dati(20) > 0 Then
                                at = at + a2_t * Math.Cos(resf(63))
                            End If
                            ' Capacity is 0.9 times area times bar stress times depth, with extra
                            ' bars from dati(22) and dati(23) added for layer 0, then scaled by
                            ' 1.0E-05 and converted with t_to_kn at the end.
                            resf(j * Rn + 16 + i) = 0.9 * at * bar_ft2(1) * (wrk(j, 1) - wrk(j, 2))
                            If i = 0 And dati(22) > 0 Then
                                If bar_maru(5) = 0 Then
                                    at = dati(22) * bar_at(dati(23))
                                    resf(j * Rn + 16 + i) = resf(j * Rn + 16 + i) + 0.9 * at * bar_ft(kei_mat(dati(23)), 1) * (wrk(j, 1) - wrk(j, 2))
                                Else
                                    at = dati(22) * bar_at(k + dati(23))
                                    If bar_maru(6) < 2 Then
                                        l = 4
                                    Else
                                        l = 5
                                    End If
                                    resf(j * Rn + 16 + i) = resf(j * Rn + 16 + i) + 0.9 * at * bar_ft(l, 1) * (wrk(j, 1) - wrk(j, 2))

                                End If
                            End If
                            resf(j * Rn + 16 + i) = resf(j * Rn + 16 + i) * 1.0E-05 'Kn
                        End If
                        xy0(j, 2 + i) = (dati(j * 6 + 2 * i) + dati(j * 6 + 2 * i + 1)) * qrt
                        ' xy0 columns 2 and 3 hold bar count times qrt times 0.875 times depth,
                        ' the divisor of the bond stresses computed later.
                        xy0(j, 2 + i) = 0.875 * xy0(j, 2 + i) * (wrk(j, 1) - wrk(j, 2))
                    Next i

                    '  結果配列へ記憶
                    resf(j * Rn + 2) = xy0(j, ud(j))
                End If
            Next j

            For j = 0 To 2
                If ud(j) >= 0 Then
                    ' For the long-term check, pg is the ratio of the layer chosen by ud and tt is
                    ' the ratio of the other layer to it; ra(0) and bar_ft2(0) go to beam_rma.
                    pg = xy0(j, ud(j))
                    tt = xy0(j, (ud(j) + 1) Mod 2) / xy0(j, ud(j))
                    If j <> 1 Or opt(3) = 0 Then
                        Call beam_rma(wrk(j, 0), wrk(j, 1), wrk(j, 2), wrk(j, 2), pg, tt, ra(0), bar_ft2(0), i2, ma_t)
                    Else
                        ' At the centre with opt(3) set, beam_rma is bypassed: pg*b*d gives the
                        ' bar area, times bar stress times 7/8 of the depth, times 1.0E-05.
                        ma_t = pg * wrk(j, 0) * (wrk(j, 1) - wrk(j, 2))
                        ma_t = 1.0E-05 * ma_t * bar_ft2(0) * (wrk(j, 1) - wrk(j, 2)) * 7.0# / 8.0#
                    End If
                    ' The allowable moment goes to offset 3 and |M|/Ma to offset 6 only when Ma is
                    ' positive; otherwise both stay 0 from the clearing.
                    If ma_t > EP Then
                        resf(Rn * j + 3) = ma_t
                        resf(Rn * j + 6) = System.Math.Abs(datf(Dn * j + 3) / ma_t)
                    End If
                End If
            Next j

            For j = 0 To 2
                ' Short-term moments are checked for both layers unless b_act is 1, with tt capped
                ' at 1 and ra(1) and bar_ft2(1).
                If b_act <> 1 Then 'b_act==0(S)
                    If ud(j) >= 0 Then
                        For i_hk = 0 To 1
                            If dati(20) = 0 Or j = 1 Then
                                pg = xy0(j, i_hk)
                                tt = xy0(j, (i_hk + 1) Mod 2) / xy0(j, i_hk)
                            Else
                                pw = a2_t * Math.Cos(resf(63)) / (wrk(j, 0) * (wrk(j, 1) - wrk(j, 2))) ' 45.02.08
                                pg = xy0(j, i_hk) + pw
                                tt = (xy0(j, (i_hk + 1) Mod 2) + pw) / pg
                            End If
                            If tt > 1 Then tt = 1.0#
                            ' ##S##
                            Call beam_rma(wrk(j, 0), wrk(j, 1), wrk(j, 2), wrk(j, 2), pg, tt, ra(1), bar_ft2(1), i2, ma_t)
                            If ma_t > EP Then
                                resf(Rn * j + 4 + i_hk) = ma_t
                                ' The numerator resf(Rn*j+i_hk) is not written by this function
                                ' before this point, so it comes from beam_des, beam_dtf or
                                ' beam_151, or is 0.
                                resf(Rn * j + 7 + i_hk) = resf(Rn * j + i_hk) / ma_t
                            End If
                        Next i_hk
                    End If
                End If
            Next j
            ' From here on ra is used for shear, in whatever state con_fs leaves it.
            Call con_fs(ra)
            If bar_maru(2) = 0 Then
                k = 0
            Else
                k = 11
            End If
            ' A stirrup number above Dn selects row bar_use_s - Dn of hi_bar_data; columns 2 and 3
            ' give the two stresses, scaled by 10 in the SI-converted mode, column 1 the area and
            ' column 4 a minimum ratio.
            If bar_use_s > Dn Then
                If unit_si = 0 Or unit_conv = 0 Then
                    bar_ft2(0) = hi_bar_data(bar_use_s - Dn, 2)
                    bar_ft2(1) = hi_bar_data(bar_use_s - Dn, 3)
                Else
                    bar_ft2(0) = 10.0# * hi_bar_data(bar_use_s - Dn, 2)
                    bar_ft2(1) = 10.0# * hi_bar_data(bar_use_s - Dn, 3)
                End If
            Else
                If user_mat = 0 Then
                    If unit_si = 0 Or unit_conv = 0 Then
                        bar_ft2(0) = 2000.0#
                        bar_ft2(1) = 3000.0#
                    Else
                        If bar_maru(2) = 0 Then
                            bar_ft2(0) = bar_si(7)
                            bar_ft2(1) = bar_ft(kei_mat(bar_use_s), 1)
                        Else
                            If bar_maru(6) < 2 Then
                                bar_ft2(0) = bar_si(13)
                                bar_ft2(1) = bar_ft(4, 1)
                            Else
                                bar_ft2(0) = bar_si(14)
                                bar_ft2(1) = bar_ft(5, 1)
                            End If
                        End If
                    End If
                Else
                    bar_ft2(0) = bar_ft(kei_mat(bar_use_s), 0)
                    bar_ft2(1) = bar_ft(kei_mat(bar_use_s), 1)

                End If
            End If
            ' fs holds the shear of each section; with opt(9) = 2 the two end values are reduced
            ' by (snow_opt1 - snow_opt2) times datf(41) or datf(42).
            For i = 0 To 2
                fs(i) = datf(i * Dn + 5)
                '#############　snow 2018-08-08
                If opt(9) = 2 Then
                    tt = (snow_opt1 - snow_opt2)
                    If i = 0 Then
                        fs(i) = fs(i) - tt * datf(41)
                    ElseIf i = 2 Then
                        fs(i) = fs(i) - tt * datf(42)
                    End If
                End If
            Next i
            '##S##
            If b_act = 0 Then '(long)
                For j = 0 To 2
                    For i = 0 To 1
                        ' 1.0E+05 is a large placeholder, so a candidate that is never computed
                        ' loses every minimum comparison below.
                        dd_As(j, i) = 1.0E+05
                    Next i
                Next j

                If opt(0) <> 2 Then
                    For i = 0 To 2
                        If ud(i) <> -1 Then
                            If dati(20) = 0 Or i = 1 Then
                                If opt(0) <> 4 Then
                                    ' Candidate 0 is section shear plus n times datf(6), or plus
                                    ' datf(6) alone when opt(0) is 4.
                                    dd_As(i, 0) = fs(i) + datf(32) * datf(6)
                                Else
                                    dd_As(i, 0) = fs(i) + datf(6)
                                End If
                            End If
                        End If
                    Next i
                End If

                ' Candidate 1 divides the larger of two layer-capacity sums by datf(37). Example:
                ' resf(16) = 30, resf(17) = 20, resf(58) and resf(59) zero give 50/5 = 10 with
                ' datf(37) = 5; with α = 1.5 and shear 40 the candidate is 55.
                If opt(0) <> 1 And opt(0) <> 4 Then
                    If datf(37) > EP Then
                        If resf(59) > EP Then
                            pw = resf(16) + resf(59)
                        Else
                            pw = resf(16) + resf(17)
                        End If
                        If resf(58) > EP Then
                            sg = resf(17) + resf(58)
                        Else
                            sg = resf(16) + resf(17)
                        End If
                        If pw > sg Then
                            resf(18) = (pw) / datf(37)
                        Else
                            resf(18) = (sg) / datf(37)
                        End If
                        For i = 0 To 2
                            If ud(i) <> -1 Then
                                If dati(20) = 0 Or i = 1 Then
                                    dd_As(i, 1) = fs(i) + datf(33) * resf(18)
                                End If
                            End If
                        Next i
                    End If
                End If

                If dati(20) > 0 Then
                End If

                '45.02.09
                For i = 0 To 2
                    If dati(20) > 0 And i <> 1 Then
                    ElseIf opt(0) = 1 Or opt(0) = 4 Then
                        resf(19 + i * Rn) = dd_As(i, 0)
                    ElseIf opt(0) = 2 Then
                        resf(19 + i * Rn) = dd_As(i, 1)
                    Else
                        If dd_As(i, 0) < dd_As(i, 1) Then
                            resf(19 + i * Rn) = dd_As(i, 0)
                        Else
                            resf(19 + i * Rn) = dd_As(i, 1)
                        End If
                    End If
                Next i
            End If

            '---------コンクリートの断面検討-----
            pw = 0.01 * (wrk(0, 1) - wrk(0, 2))
            ' Both end depths are scaled by 0.01 so that they match the moment and shear units in
            ' the M/(Qd) ratio below.
            sg = 0.01 * (wrk(2, 1) - wrk(2, 2))
            ' d here is the smaller effective depth of the ends in use, times 0.01. It is paired with
            ' the largest |M| and |Q| over the sections.
            If (pw < sg And ud(0) <> -1) Or ud(2) = -1 Then
                dai = pw
            Else
                dai = sg
            End If
            pw = System.Math.Abs(datf(3))
            If pw < System.Math.Abs(datf(13)) Then
                pw = System.Math.Abs(datf(13))
            End If
            If pw < System.Math.Abs(datf(23)) Then
                pw = System.Math.Abs(datf(23))
            End If
            sg = System.Math.Abs(fs(0))
            If sg < System.Math.Abs(fs(2)) Then
                sg = System.Math.Abs(fs(2))
            End If
            If sg > EP Then
                ' The factor is 4/(M/(Qd)+1), using the largest |M| and |Q|. Example: M = 20, Q =
                ' 10, d = 0.5 gives 4, so 4/5 = 0.8, which the clamp below raises to 1.
                tsin = pw / (sg * dai)
                xy0(0, 0) = (2.0# * 2.0#) / (tsin + 1.0#)
            End If

            pw = System.Math.Abs(datf(3)) + System.Math.Abs(datf(4))
            If pw < System.Math.Abs(datf(13)) Then
                pw = System.Math.Abs(datf(13))
            End If
            If pw < System.Math.Abs(datf(23)) + System.Math.Abs(datf(24)) Then
                pw = System.Math.Abs(datf(23)) + System.Math.Abs(datf(24))
            End If
            ' The second factor adds datf(6) to the end shears and the second moment component to
            ' the moments.
            sg = System.Math.Abs(fs(0)) + System.Math.Abs(datf(6))
            If sg < System.Math.Abs(fs(2)) + System.Math.Abs(datf(6)) Then
                sg = System.Math.Abs(fs(2)) + System.Math.Abs(datf(6))
            End If
            If sg > EP Then
                tsin = pw / (sg * dai)
                xy0(0, 1) = (2.0# * 2.0#) / (tsin + 1.0#)
            End If

            ' Both factors are kept between 1 and 2 and copied to all three rows, replacing the
            ' layer ratios in columns 0 and 1; columns 2 and 3 stay in place for the bond check.
            For i = 0 To 1
                If xy0(0, i) < 1.0# Then
                    xy0(0, i) = 1.0#
                ElseIf xy0(0, i) > 2.0# Then
                    xy0(0, i) = 2.0#
                End If
            Next i
            For j = 1 To 2
                For i = 0 To 1
                    xy0(j, i) = xy0(0, i)
                Next i
            Next j

            For j = 0 To 2
                If ud(j) <> -1 Then
                    For i = 0 To 1
                        If b_act = 1 And i = 1 Then
                            'pass
                        Else
                            resf(j * Rn + 14 + i) = xy0(j, i)
                        End If
                    Next i
                End If
            Next j
            ' ***** 梁のせん断補強筋必要間隔
            If bar_use_s > Dn Then
                ' ngx is the area of one stirrup bar, from hi_bar_data or from bar_at with the
                ' offset k chosen just above.
                ngx = hi_bar_data(bar_use_s - Dn, 1)
            Else
                ngx = bar_at(k + bar_use_s)
            End If
            For j = 0 To 2
                ' A pitch is designed only when dati(j*6+5) holds none; a given pitch is kept.
                If dati(j * 6 + 5) <= 0 Then
                    If ud(j) <> -1 Then
                        For i = 0 To 1
                            def(i) = 0.0#
                            If opt(0) = 4 Then
                                sg = 0.667
                            Else
                                sg = 1.0#
                            End If
                            If b_act = 1 And i = 1 Then
                                'pass
                            Else
                                ' ##S##
                                dai = (wrk(j, 1) - wrk(j, 2)) * 7.0# / 8.0#
                                If (i = 0) Then
                                    pv = 1.0E+03 * datf(j * Dn + 5)
                                Else
                                    pv = 1.0E+03 * resf(j * Rn + 19)
                                End If
                                If pv > EP Then
                                    If i = 1 And bar_use_s > Dn Then
                                        pw = hi_bar_data(bar_use_s - Dn, 4)
                                    Else
                                        pw = 0.002
                                    End If
                                    ' The required ratio is twice the shear left after the
                                    ' concrete share, divided by width times lever arm times bar
                                    ' stress, plus a minimum pw; sg lowers the concrete share to
                                    ' 0.667 when opt(0) is 4.
                                    def(i) = 2.0# * (pv - sg * resf(j * Rn + 14 + i) * wrk(j, 0) * dai * ra(i))
                                    def(i) = def(i) / (wrk(j, 0) * dai * bar_ft2(i)) + pw
                                End If
                            End If
                        Next i

                        If def(0) > def(1) Then
                            def(2) = def(0)
                        Else
                            def(2) = def(1)
                        End If
                        ' The larger of the two required ratios is used, but never less than
                        ' 0.002.
                        If def(2) < 0.002 Then
                            def(2) = 0.002
                        End If

                        ' as_t is the spacing that gives the required ratio with dati(j*6+4) bars;
                        ' the pitch is in tenths. Example: as_t = 18.3 gives 183; with opt(1) =
                        ' 100 and opt(2) = 200 the loop tries 200, then 175 and stops, so 175 is
                        ' written.
                        as_t = dati(j * 6 + 4) * ngx / (wrk(j, 0) * def(2))
                        If Int(as_t * 10) >= opt(1) Then
                            l = opt(2)
                            Do While l > opt(1)
                                If l <= Int(as_t * 10) Then
                                    Exit Do
                                Else
                                    l = l - 25
                                End If
                            Loop

                            dati(j * 6 + 5) = l
                        End If ' デフォルトScp(5)に最小ピッチがOPT2の値にて書き込まれる
                    End If
                End If
            Next j

            For j = 0 To 2
                If dati(6 * j + 4) = 0 Or dati(6 * j + 5) = 0 Then
                ElseIf ud(j) <> -1 Then
                    ' The provided stirrup ratio uses the same tenths. Example:
                    ' 2*0.71/(0.1*40*200) = 0.001775, later compared with datf(36)/100.
                    resf(Rn * j + 9) = dati(6 * j + 4) * ngx / (0.1 * wrk(j, 0) * dati(6 * j + 5))
                End If
            Next j

            For j = 0 To 2
                If dati(6 * j + 4) = 0 Or dati(6 * j + 5) = 0 Then
                ElseIf ud(j) <> -1 Then
                    For i = 0 To 1
                        If b_act = 1 And i = 1 Then
                        Else
                            ' ##S##
                            beam_rqa(wrk(j, 0), wrk(j, 1), wrk(j, 2), ra(i), bar_ft2(i), resf(Rn * j + 14 + i), resf(Rn * j + 9), opt(0), i, qat)
                            If qat > EP Then
                                resf(Rn * j + Dn + i) = qat
                                If i = 0 Then
                                    resf(Rn * j + 12) = datf(Dn * j + 5) / qat
                                Else
                                    resf(Rn * j + 13) = resf(Rn * j + 19) / qat
                                End If
                            End If
                        End If
                    Next i
                    '付着検討2019
                    If ud(j) >= 0 AndAlso xy0(j, 2 + ud(j)) > EP Then
                        ' Bond stress is 1000 times section shear plus datf(6), over the perimeter
                        ' product of the layer chosen by ud.
                        resf(j * Rn + 20) = 1.0E+03 * (fs(j) + datf(6)) / xy0(j, 2 + ud(j))
                    End If
                End If
            Next j
            '------------------------------
            If bar_maru(1) = 0 Then
                ' The bond limit is min(9+0.0266*Fc, Fc/15) for normal bars, min(0.04*Fc, 9)
                ' otherwise, then ×1.5. Example: Fc = 240 gives 15.384 against 16, so 23.08.
                resf(67) = 9.0# + 0.0266 * con_use
                If resf(67) > con_use / 15.0# Then
                    resf(67) = con_use / 15.0#
                End If
            Else
                resf(67) = 0.04 * con_use
                If resf(67) > 9.0# Then
                    resf(67) = 9.0#
                End If
            End If
            resf(67) = 1.5 * resf(67)
            ' End bond stresses without the datf(6) term; they are checked against resf(67)/1.5.
            If ud(0) >= 0 AndAlso xy0(0, 2 + ud(0)) > EP Then
                resf(68) = 1000.0# * (fs(0)) / xy0(0, 2 + ud(0))
            End If
            If ud(2) >= 0 AndAlso xy0(2, 2 + ud(2)) > EP Then
                resf(69) = 1000.0# * (fs(2)) / xy0(2, 2 + ud(2))
            End If
            '------------------------------
            ' *****	梁のたわみ
            '------------------------------
            fex = datf(10) * datf(11) * datf(11) * datf(11) / 12.0#
            ' fex is width times datf(11) cubed over 12, scaled by a factor built from dati(24)
            ' and the raw datf0(30).
            pw = 335.0# * ((dati(24) - 1) / 24.0#) ^ 2 * ((datf0(30) / 60.0#) ^ 0.33)
            fex = pw * fex
            ' With b_act = 0, datf(35) times the span cubed takes the 5/384 coefficient and the
            ' end moments subtract; otherwise a 1/3 coefficient with no subtraction. A positive
            ' datf(44) replaces the load term.
            pw = 100.0# * datf(8)
            If b_act = 0 Then
                If datf(44) > 0.1# Then
                    sg = 100.0# * datf(44) / fex
                Else
                    sg = 5.0# * datf(35) * pw * pw * pw / (384.0# * fex)
                End If
                tsin = 100.0# * (datf(3) + datf(23)) * pw * pw / (16.0# * fex)
            Else
                If datf(44) > 0.1# Then
                    sg = 100.0# * datf(44) / fex
                Else
                    sg = (datf(35) * pw * pw * pw) / (3.0# * fex)
                End If
                tsin = 0.0#
            End If
            resf(63) = tawami * (sg - tsin)
            If System.Math.Abs(resf(63)) > 0.001 Then
                ' resf(64) is span over deflection, capped at 9999, e.g. 600/1.2 = 500; it stays 0
                ' when |deflection| is 0.001 or less.
                resf(64) = (pw) / System.Math.Abs(resf(63))
                If resf(64) > 9999.0# Then
                    resf(64) = 9999.0#
                End If
            End If
            ' ひび割れ検討
            If bar_maru(1) = 0 And dati(Rn) = 1 Then
                If System.Math.Abs(datf(5)) + System.Math.Abs(datf(6)) > 0.1# Then
                    If System.Math.Abs(datf(25)) + System.Math.Abs(datf(6)) > 0.1# Then
                        resf(65) = 0.0#
                        resf(66) = 0.0#
                        ' pw and sg are the end M/(Qd) ratios with datf(1) as depth; the smaller
                        ' one is used and must lie between 0.001 and 3.
                        pw = 100.0# * (System.Math.Abs(datf(3)) + System.Math.Abs(datf(4))) / (System.Math.Abs(datf(5)) + System.Math.Abs(datf(6))) / datf(1)
                        sg = 100.0# * (System.Math.Abs(datf(23)) + System.Math.Abs(datf(24))) / (System.Math.Abs(datf(25)) + System.Math.Abs(datf(6))) / datf(1)
                        If (pw < sg) Then
                            pv = pw
                        Else
                            pv = sg
                        End If
                        If 0.001 < pv And pv < 3.0# Then
                            ' The factor passed to beam_152 is 0.7 when that end's four layer
                            ' counts sum to 4, otherwise 0.6.
                            If dati(0) + dati(1) + dati(2) + dati(3) = 4 Then
                                pw = 0.7 '45.02.08
                            Else
                                pw = 0.6
                            End If
                            resf(65) = beam_152(pv, 10.0# * datf(1), 10.0# * datf(2), 0.1 * datf(30), 0.1 * bar_ft(kei_mat(bar_use), 1), pw, dati(18))
                            If dati(12) + dati(13) + dati(14) + dati(15) = 4 Then
                                pw = 0.7
                            Else
                                pw = 0.6
                            End If
                            resf(66) = beam_152(pv, 10.0# * datf(1), 10.0# * datf(22), 0.1 * datf(30), 0.1 * bar_ft(kei_mat(bar_use), 1), pw, dati(18))
                        End If
                    End If
                End If
            End If

            '2011.8.4
            For j = 0 To 2
                ' Each counter gathers its violation across the used sections: moment ratios over
                ' 1, shear ratios over 1, stirrup ratio below datf(36)/100.
                If ud(j) <> -1 Then
                    For i = 6 To 8
                        If resf(j * Rn + i) > 1.0# Then
                            err_index(0) += 1
                        End If
                    Next i
                    For i = 12 To 13
                        If resf(j * Rn + i) > 1.0# Then
                            err_index(1) += 1
                        End If
                    Next i
                    If 100.0# * resf(j * Rn + 9) < datf(36) Then
                        err_index(2) += 1
                    End If

                    ' Counter 3 counts sections whose long-term moment ratio dominates, exceeds
                    ' 0.75, and whose tension ratio is below 0.004.
                    If resf(j * Rn + 6) > 0.75 And (resf(j * Rn + 6) > resf(j * Rn + 7)) And (resf(j * Rn + 6) > resf(j * Rn + 8)) And resf(j * Rn + 2) < 0.004 Then
                        err_index(3) += 1
                    End If

                    ' The pitch limit is half of 10*datf(1), capped at 250; +0.1 keeps Int from
                    ' dropping a whole unit. Example: datf(1) = 40 gives 200; 60 gives 300, capped
                    ' to 250.
                    l = Int(10 * datf(1) / 2 + 0.1)
                    If l > 250 Then
                        l = 250
                    End If
                    If dati(6 * j + 5) > l Then
                        err_index(5) += 1
                    End If

                    If skip_tau = 0 Then
                        If resf(j * Rn + 20) > resf(67) Then
                            err_index(8) += 1
                        End If
                    End If
                End If
            Next j
            If skip_tau = 0 Then
                If resf(68) > (resf(67) / 1.5#) Then
                    err_index(8) += 1
                End If
                If resf(69) > (resf(67) / 1.5#) Then
                    err_index(8) += 1
                End If
            End If

            ' The deflection counter needs a small i7, a deflection above 0.01 and a span ratio
            ' under 250.
            If i7 < 0.1001 And resf(63) > 0.01# And resf(64) < 250.0# Then
                err_index(6) += 1
            End If

            If dati(18) = 0 Then err_index(4) += 1

            If dati(Rn) = 1 Then
                ' The crack counter compares the reported ratio at the left end, then at the right
                ' end, with the beam_152 limits.
                If resf(65) > 0.00001 And resf(2) > resf(65) Then
                    err_index(7) += 1
                ElseIf resf(66) > 0.00001 And resf(44) > resf(66) Then
                    err_index(7) += 1
                End If
            End If

            For j = 0 To 2
                ' datf0 receives entry 2 of each block and entries 4, 6 and 24 converted back with
                ' t_to_kn; the rest of datf0 keeps its input values.
                datf0(j * Dn + 2) = datf(j * Dn + 2)
            Next j

            datf0(6) = t_to_kn(datf(6))
            datf0(4) = t_to_kn(datf(4))
            datf0(24) = t_to_kn(datf(24))
            For j = 0 To 2
                If ud(j) >= 0 Then
                    For i = 0 To 1
                        ' Layer capacities are converted with t_to_kn and bond stresses scaled by
                        ' 0.1 only at the end, because the checks above compare them in the
                        ' working units.
                        resf(j * Rn + 16 + i) = t_to_kn(resf(j * Rn + 16 + i))
                    Next i

                    resf(j * Rn + 20) = 0.1 * resf(j * Rn + 20)
                End If
            Next j
            For j = 0 To 1
                resf(68 + j) = 0.1 * resf(68 + j)
            Next j

            beam_150 = 1
        End If
    End Function

End Class
