' Designs and checks a reinforced-concrete beam at three sections (left end, centre, right end),
' reading each section from Dn-strided rows of datf and 6-wide groups of dati, and writes results
' into Rn-strided slots of resf. beam_150_snow drives the run. It copies and converts the input,
' has beam_des set each section's tension side in ud, and has beam_dtf and bar_dtf derive the
' cover depth. It then has beam_151 size the main bars through beam_rag, beam_rat and beam_rma.
' After that it derives bending ratios, stirrup spacing and allowable shear through beam_rqa.
' Form-level fields such as con_use, bar_use, bar_use_s, dt_s and b_act carry shared state and are
' set before beam_des is called. beam_180 loads stored beams with beam_ref and passes each to
' beam_181 with the page's Graphics until the page grid is full.
Option Strict Off
Option Explicit On
Imports System.Drawing.Printing
Partial Public Class frmBeamRC
    Inherits System.Windows.Forms.Form
#Region "梁のメインルーチン"

    '========================================================================
    ' 梁（武member,築member)の計算
    '========================================================================

	'''''''''''''''''''''''''''''''''''''''
	' return    0   データ不足
	'			1	OK計算終了
	'''''''''''''''''''''''''''''''''''''''
    Private Function beam_150_snow(ByRef datf0() As Single, ByRef dati() As Integer, ByRef resf() As Single, ByRef opt() As Integer, ByRef ud() As Integer, ByVal kei_mat() As Integer) As Integer

        Dim i, j, k As Integer
        Dim md As Single
        Dim dt As Single, d2 As Single
        Dim bh As Single, ak As Single
        Dim fbal() As Single, ftal() As Single
        ' datf is a working copy, so unit conversions and adjustments do not touch the caller's
        ' datf0; only the cover values are copied back at the end.
        Dim datf(Dnmax) As Single
        Dim dtal(,) As Single
        Dim maxw() As Single
        Dim na1, na2 As Integer
        Dim P0t As Single
        Dim wd As Single, sw As Single
        Dim bdta(,) As Single
        Dim s2, ecr As Single
        Dim rqa As Single
        Dim pty As Single, ecri As Single

        ' dtal holds width, depth and cover per section. bdta holds per-section values for sides 0
        ' and 1, first reinforcement ratios and later shear-span factors. maxw holds the required
        ' web ratio per load case plus their maximum.
        ReDim dtal(2, 2)
        ReDim fbal(1)
        ReDim ftal(1)
        ReDim maxw(2)
        ReDim bdta(2, 1)
        '********&&&************
        For i = 0 To 9
            ' The counters are reset so the overstress counts made at the end reflect only this
            ' run.
            err_index(i) = 0
        Next i

        For i = 0 To Dnmax
            datf(i) = datf0(i)
        Next

        ' ＪＩＳ単位換算
        For i = 0 To 2
            ' Fields 3 to 7 of each section row are converted with kn_to_t; fields 0 to 2 (width,
            ' depth, cover) keep their units.
            For j = 3 To 7
                datf(i * Dn + j) = kn_to_t(datf(i * Dn + j))
            Next j
        Next i

        datf(30) = 10 * datf(30)
        '鉄筋引張り応力度代入
        Call set_bar_ft1(bar_ft)
        ''''''
        con_use = datf(30)
        ' These form-level fields are read by the helpers below: bar_dtf uses dt_s, and beam_rag
        ' and beam_rma use con_use through get_n.
        dt_s = datf(31)
        n_qd = datf(32)
        ''''''
        bar_use = dati(18)
        bar_use_s = dati(19)
        con_mat = opt(6)
        ' b_act = 1 makes beam_des skip its first block and beam_151 skip its short-term sizing,
        ' and it leaves the side-1 shear slots below unset.
        b_act = 1
        ' With opt(8) = 0, the first section's width and depth are copied into the Dn-offset slots
        ' and into indices 20 and 21.
        If opt(8) = 0 Then
            For i = 0 To 1
                datf(i + Dn) = datf(i)
                datf(i + 20) = datf(i)
            Next i
        End If
        ' With opt(5) = 0, the cover is zeroed here so that beam_dtf, which fills it only under
        ' the same option, derives it from the bar layout.
        If opt(5) = 0 Then
            For i = 0 To 2
                datf(i * Dn + 2) = 0
            Next i
        End If
        ' ''''''''''''   初期化
        For i = 0 To Rnmax
            resf(i) = 0
        Next i
        '----- 応力調整
        Call beam_des(datf, dati, resf, opt, ud)
        Call beam_dtf(datf, dati, opt, ud, d2, dt)

        '' ''''''''''''   データチェック
        For k = 0 To 2
            If ud(k) >= 0 Then
                bh = datf(Dn * k)
                dt = datf(Dn * k + 1)
                d2 = datf(Dn * k + 2)
                ' A section needs a positive width and a depth greater than twice the cover. Depth
                ' 60 with cover 7 passes (60 − 14 = 46), while depth 12 with cover 7 fails and the
                ' run returns 0 at the first bad section.
                If (bh < EP) Or (dt - 2 * d2) < EP Then
                    If k = 0 Then
                        Call err_200("梁の有効せいが確保出来ません（左端）", 0)
                    ElseIf k = 1 Then
                        Call err_200("梁の有効せいが確保出来ません（中央）", 0)
                    Else
                        Call err_200("梁の有効せいが確保出来ません（右端）", 0)
                    End If
                    beam_150_snow = 0
                    Exit Function
                End If
                dtal(k, 0) = bh
                dtal(k, 1) = dt
                dtal(k, 2) = d2
            End If
        Next k

        If con_use < EP Then
            Call err_300("コンクリート強度")
            beam_150_snow = 0
            Exit Function
        ElseIf ud(0) < 0 And ud(2) < 0 Then
            Call err_200(" 端部のデータを入力して下さい", 0)
            beam_150_snow = 0
            Exit Function
        End If

        ' コンクリート設計基準強度と long term check
        fbal(1) = con_use * 2 / 3
        ' Associate the lt value to common one
        If bar_maru(1) = 0 Then
            ftal(1) = bar_ft(kei_mat(bar_use), 1) 'NOT S100 yet
            j = 0
        Else 'S100
            ' j is the offset (0 or 11) into bar_at that matches bar_maru(1); it is reused for the
            ' bar-area lookup in the moment step.
            If bar_maru(6) <> 1 Then '土木系?
                na2 = 5
            Else
                na2 = 4
            End If
            ftal(1) = bar_ft(na2, 1)
            j = 11
        End If

        fbal(0) = fbal(1)
        ftal(0) = ftal(1)
        '**************
      
        For k = 0 To 2
            For i = 0 To 1
                bdta(k, i) = 0
            Next i
        Next k

        ' beam_151 writes required bar counts into dati and can mark a failed section with ud(i) =
        ' -2. Arrays are references even when passed ByVal, so both changes are seen here.
        Call beam_151(datf, dati, resf, opt, ud, fbal, ftal)
        '***********************************************
       
        '** モーメント図の作成
        For k = 0 To 2
            If ud(k) >= 0 Then
                For i = 0 To 1
                    ' The ratio per side is the two rows' bar count times one bar's area over b·(d
                    ' − cover). For example, 4 bars of 3.87 on 30 × (60 − 7) give 15.48/1590 ≈
                    ' 0.0097.
                    P0t = (dati(k * 6 + 2 * i) + dati(k * 6 + 2 * i + 1)) * bar_at(j + bar_use)
                    bdta(k, i) = P0t / (dtal(k, 0) * (dtal(k, 1) - dtal(k, 2)))
                Next i
                resf(k * Rn + 2) = bdta(k, ud(k))
            End If
        Next k

        '  長期断面検定	（ひび割れ検定用の応力度の算定）
        For k = 0 To 2
            If ud(k) >= 0 Then
                md = bdta(k, ud(k))
                ' pty is the compression-to-tension steel ratio, the γ that beam_rma expects.
                pty = bdta(k, ((ud(k) + 1) Mod 2)) / bdta(k, ud(k))
                If k <> 1 Or opt(3) = 0 Then
                    ' beam_rma returns the allowable moment in its last argument; ecri goes to a
                    ' ByVal parameter and is unchanged.
                    Call beam_rma(dtal(k, 0), dtal(k, 1), dtal(k, 2), dtal(k, 2), md, pty, fbal(0), ftal(0), ecri, ecr)
                Else
                    ' The simplified centre check uses As = pt·b·d and a lever arm of 7/8 d,
                    ' giving M = 0.00001·As·ft·7/8·d, the inverse of the simplified sizing in
                    ' beam_151.
                    ecr = md * dtal(k, 0) * (dtal(k, 1) - dtal(k, 2))
                    ecr = 0.00001 * ecr * ftal(0) * (dtal(k, 1) - dtal(k, 2)) * 7 / 8
                End If
                ' Slot +3 holds the allowable moment and slot +6 the demand ratio |M|/Ma; a ratio
                ' above 1 is counted as a bending overstress at the end.
                If ecr > EP Then
                    resf(k * Rn + 3) = ecr
                    resf(k * Rn + 6) = Math.Abs(datf(k * Dn + 3) / ecr)
                End If
            End If
        Next k

        ' 許容圧縮応力度の計算　（ s = 2/3 ? )
        Call con_fs(fbal)

        '??????????  Service load condition. Andallowable stress condition is tested.
        ' 最大鉄筋径と鉄筋強度を求める!
        If bar_maru(2) = 0 Then
            j = 0
        Else
            j = 11
        End If

        ' bar_use_s above Dn selects a hi_bar_data row for the stirrup. Its column 3 gives the
        ' strength, scaled by 10 when both unit_si and unit_conv are nonzero.
        If bar_use_s > Dn Then
            If unit_si = 0 Or unit_conv = 0 Then
                ftal(1) = hi_bar_data(bar_use_s - Dn, 3)
            Else
                ftal(1) = 10 * hi_bar_data(bar_use_s - Dn, 3)
            End If
        Else
            If user_mat = 0 Then
                If unit_si = 0 Or unit_conv = 0 Then
                    ftal(1) = 3000
                    '鉄筋の使用強度  1990.03.31
                ElseIf bar_maru(2) = 0 Then
                    ftal(1) = bar_ft(kei_mat(bar_use_s), 1) '+1
                    '１つ下の材料-1
                ElseIf (bar_maru(6) < 2) Then
                    ftal(1) = bar_ft(4, 1)
                Else
                    ftal(1) = bar_ft(5, 1)
                End If
            Else
                ftal(1) = bar_ft(kei_mat(bar_use_s), 1)
            End If
        End If

        ' Whatever con_fs left in fbal(1) becomes the value for both cases from here on.
        fbal(0) = fbal(1)
        ftal(0) = ftal(1)
        ' d2 becomes the smaller effective depth of the ends in use, times 0.01.
        wd = 0.01 * (dtal(0, 1) - dtal(0, 2))
        sw = 0.01 * (dtal(2, 1) - dtal(2, 2))

        If (wd < sw And ud(0) <> -1) Or ud(2) = -1 Then
            d2 = wd
        Else
            d2 = sw
        End If

        ' wd becomes the largest |M| over the three sections and sw the largest |Q| over the two
        ' ends, so one shear-span ratio serves the whole beam.
        wd = Math.Abs(datf(3))
        bh = Math.Abs(datf(13))
        If wd < bh Then
            wd = bh
        End If
        bh = Math.Abs(datf(23))
        If wd < bh Then
            wd = bh
        End If

        sw = Math.Abs(datf(5))
        bh = Math.Abs(datf(25))
        If sw < bh Then
            sw = bh
        End If

        ' The factor is α = 4/(M/(Q·d) + 1). With M = 30, Q = 10 and d = 0.5, M/(Qd) = 6 and α =
        ' 4/7 ≈ 0.57, which the clamp lifts to 1. The step is skipped for near-zero Q to avoid
        ' dividing by it.
        If sw > EP Then
            ak = wd / (sw * d2)
            bdta(0, 0) = 4 / (ak + 1)
        End If

        ' bdta(0,1) still holds the side-1 bar ratio from the moment step, so it is clamped to
        ' 1..2 like bdta(0,0). With near-zero shear, bdta(0,0) also keeps its bar ratio.
        For i = 0 To 1
            If bdta(0, i) < 1 Then
                bdta(0, i) = 1
            ElseIf bdta(0, i) > 2 Then
                bdta(0, i) = 2
            End If
        Next i
        ' All three sections share the factor taken from the whole-beam maxima.
        For k = 1 To 2
            For i = 0 To 1
                bdta(k, i) = bdta(0, i)
            Next i
        Next k
        ' Slots +14 and +15 hold α for cases 0 and 1; beam_rqa reads them back.
        For k = 0 To 2
            If ud(k) <> -1 Then
                For i = 0 To 1
                    If b_act = 1 And i = 1 Then
                    Else
                        resf(k * Rn + 14 + i) = bdta(k, i)
                    End If
                Next i
            End If
        Next k

        ' s2 is the area of one stirrup bar, from hi_bar_data column 1 or from bar_at with the
        ' offset j chosen by bar_maru(2).
        If bar_use_s > Dn Then
            s2 = hi_bar_data(bar_use_s - Dn, 1)
        Else
            s2 = bar_at(j + bar_use_s)
        End If

        For k = 0 To 2
            ' A spacing is designed only where none is given (dati(k*6+5) <= 0); sections still at
            ' 0 afterwards are skipped by the later shear loops.
            If dati(k * 6 + 5) <= 0 Then
                If ud(k) <> -1 Then
                    For i = 0 To 1
                        maxw(i) = 0
                        If b_act = 1 And i = 1 Then
                        Else
                            ' d2 is reused here as the lever arm j, 7/8 of the effective depth.
                            d2 = (dtal(k, 1) - dtal(k, 2)) * 7 / 8
                            If i = 0 Then
                                ecri = 1000 * datf(k * Dn + 5)
                            Else
                                ecri = 1000 * resf(k * Rn + 19)
                            End If

                            If ecri > EP Then
                                If i = 1 And bar_use_s > Dn Then
                                    bh = hi_bar_data(bar_use_s - Dn, 4)
                                Else
                                    bh = 0.002
                                End If
                                ' The required web ratio is pw = 2(1000Q −
                                ' 0.067·α·b·j·fc)/(b·j·ft) + offset. The offset is 0.002, or the
                                ' table value for case 1 with a hi_bar_data stirrup, and case 1
                                ' reads its shear from slot +19.
                                maxw(i) = 2 * (ecri - 0.067 * resf(k * Rn + 14 + i) * dtal(k, 0) * d2 * fbal(i))
                                maxw(i) = maxw(i) / (dtal(k, 0) * d2 * ftal(i)) + bh
                            End If
                        End If
                    Next i
                    If maxw(0) > maxw(1) Then
                        maxw(2) = maxw(0)
                    Else
                        maxw(2) = maxw(1)
                    End If

                    ' The larger case governs, with a floor of 0.002 so that a lightly sheared
                    ' section still gets a minimum ratio.
                    If maxw(2) < 0.002 Then
                        maxw(2) = 0.002
                    End If
                    ' The spacing comes from pw = n·aw/(b·s), giving s = n·aw/(b·pw) with n from
                    ' dati(k*6+4). For example, 2 × 0.71 on b = 30 at pw 0.002 gives s ≈ 23.7,
                    ' which becomes 236 after the ×10 scaling.
                    bh = dati(k * 6 + 4) * s2 / (dtal(k, 0) * maxw(2))

                    ' The spacing is set only when the scaled value reaches opt(1). It then steps
                    ' down from opt(2) in 25s to the first value not above it: with opt(1) = 100
                    ' and opt(2) = 200, a value of 236 gives 200 and 163 gives 150.
                    If Int(bh * 10) >= opt(1) Then
                        na1 = opt(2)
                        While na1 > opt(1)
                            If na1 <= Int(bh * 10) Then
                                Exit While
                            End If
                            na1 = na1 - 25
                        End While
                        dati(k * 6 + 5) = na1
                    End If
                End If
            End If
        Next k

        '** 鉄筋とコンクリートの強度比計算
        For k = 0 To 2
            If dati(6 * k + 4) = 0 Or dati(6 * k + 5) = 0 Then
                '  比n計算
            ElseIf Not ud(k) = -1 Then
                ' Slot +9 holds the provided web ratio n·aw/(0.1·b·s). For example, 2 × 0.71/(0.1
                ' × 30 × 200) ≈ 0.00237.
                resf(Rn * k + 9) = dati(6 * k + 4) * s2 / (0.1 * dtal(k, 0) * dati(6 * k + 5))
            End If

        Next k

        '  終局発生応力の計算
        For k = 0 To 2
            If dati(6 * k + 4) = 0 Or dati(6 * k + 5) = 0 Then
                '  国土版引張個所の判定
            ElseIf Not ud(k) = -1 Then
                For i = 0 To 1
                    If b_act = 1 And i = 1 Then
                    Else
                        ' beam_rqa receives the cover as its dt, α from slot +14+i, pw from slot
                        ' +9, method 4 and the case index. The allowable shear goes to slots
                        ' +10/+11 and the demand ratios to +12/+13.
                        Call beam_rqa(dtal(k, 0), dtal(k, 1), dtal(k, 2), fbal(i), ftal(i), resf(k * Rn + 14 + i), resf(k * Rn + 9), 4, i, rqa)
                        If rqa > EP Then
                            resf(k * Rn + 10 + i) = rqa
                            If i = 0 Then
                                resf(k * Rn + 12) = datf(k * Dn + 5) / rqa
                            Else
                                resf(k * Rn + 13) = resf(k * Rn + 19) / rqa
                            End If
                        End If
                    End If
                Next i
            End If

        Next k

        For k = 0 To 2
            If ud(k) <> -1 Then
                For i = 6 To 8
                    ' err_index(0) counts bending ratios above 1 in slots +6 to +8 and
                    ' err_index(1) counts shear ratios above 1 in slots +12 and +13, for sections
                    ' in use.
                    If resf(k * Rn + i) > 1 Then err_index(0) = err_index(0) + 1
                Next i

                For i = 12 To 13
                    If resf(k * Rn + i) > 1 Then err_index(1) = err_index(1) + 1
                Next i
            End If
        Next k

        For k = 0 To 2
            ' Only the cover, which beam_dtf may have derived, is written back to the caller.
            datf0(k * Dn + 2) = datf(k * Dn + 2)
        Next k

        beam_150_snow = 1

    End Function
    '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    Private Sub beam_151(ByRef datf() As Single, ByRef dati() As Integer, ByRef resf() As Single, ByVal opt() As Integer, ByVal ud() As Integer, ByVal fc() As Single, ByVal ft() As Single)


        '' Added to adjust bar_use for S100
        Dim MyIndex As Integer, d2, d1, Md As Single
        Dim k, i, na1, na2, n_rein As Integer
        Dim r, Mt(,) As Single
        Dim Pt_bar As Single, Pty As Single
        '' Added to adjust bar_use for S100
        ReDim Mt(3, 2)
        ' Sizes the main bars of each section in use, except sections whose first-row counts on
        ' both sides are already positive. It finds the required steel area per side from the
        ' moment and turns it into a bar count. MyIndex picks the bar_at table from bar_maru(1),
        ' as j does in beam_150_snow.
        If bar_maru(1) = 0 Then
            MyIndex = 0
        Else
            MyIndex = 11
        End If

        For i = 0 To 2
            If dati(i * 6) > 0 And dati(i * 6 + 2) > 0 Then
                'end and middle bar available
            ElseIf ud(i) >= 0 Then    '' Calculation zone?
                ' Md holds the width, not a moment, and is passed as b.
                Md = datf(i * Dn)    ' Beam width
                d1 = datf(i * Dn + 1)
                d2 = datf(i * Dn + 2)

                For na1 = 0 To 2
                    For na2 = 0 To 1
                        Mt(na1, na2) = 0
                    Next na2
                Next na1
                ' End sections, and every section when opt(3) = 0, use beam_rag. It returns γ in
                ' Pty and pt in Pt_bar, while its result code lands in r.
                If i <> 1 Or opt(3) = 0 Then
                    r = beam_rag(Math.Abs(datf(i * Dn + 3)), Md, d1, d2, d2, fc(0), ft(0), Pty, Pt_bar)  ''
                Else    '' Simplification for central beam
                    Pty = 0
                    ' The simplified sizing uses pt = 100000·|M|/(ft·j)/(b·d) with j = 7/8 d; a pt
                    ' of 2% or more counts as a failure, matching beam_rat's upper bound.
                    Pt_bar = 100000 * Math.Abs(datf(i * Dn + 3)) / (ft(0) * (d1 - d2) * 7 / 8)
                    Pt_bar = Pt_bar / (Md * (d1 - d2))
                    If Pt_bar < 0.02 Then
                        r = 1
                    Else
                        r = 0
                    End If
                End If    ''

                '' error in input data
                If r = 0 Then
                    ' A failed section gets ud = -2, which the caller sees and which leads to 99
                    ' bars per side below.
                    ud(i) = -2
                Else
                    '' data Ast(As)>0 and limit
                    Mt(0, ud(i)) = Pt_bar * Md * (d1 - d2)
                    Mt(0, (ud(i) + 1) Mod 2) = Pty * Pt_bar * Md * (d1 - d2)
                    ' When b_act = 1, a tension side under 0.4% gets about 4/3 of its required
                    ' area.
                    If b_act = 1 And Pt_bar < 0.004 Then
                        Mt(0, ud(i)) = Mt(0, ud(i)) * 1.333
                    End If
                End If

                ' for S,Rc and central plate
                If b_act = 0 And ud(i) >= 0 Then
                    ' Short-term sizing uses the combined moments that beam_des left in resf slots
                    ' 0 and 1, with the sides swapped between them.
                    r = beam_rag(resf(i * Rn), Md, d1, d2, d2, fc(1), ft(1), Pty, Pt_bar)  ''
                    If r = 0 Then
                        ud(i) = -2
                    Else
                        Mt(1, 0) = Pt_bar * Md * (d1 - d2)
                        Mt(1, 1) = Pty * Pt_bar * Md * (d1 - d2)
                    End If

                    r = beam_rag(resf(i * Rn + 1), Md, d1, d2, d2, fc(1), ft(1), Pty, Pt_bar)  ''
                    If r = 0 Then
                        ud(i) = -2
                    Else
                        Mt(2, 0) = Pty * Pt_bar * Md * (d1 - d2)
                        Mt(2, 1) = Pt_bar * Md * (d1 - d2)
                    End If

                End If
                '' Set nessesary Mt's
                For k = 1 To 2
                    ' Mt(0,·) becomes the per-side envelope of the long-term and the two
                    ' short-term requirements.
                    If ud(i) <> -2 Then
                        For na2 = 0 To 1
                            If Mt(0, na2) < Mt(k, na2) Then Mt(0, na2) = Mt(k, na2)
                        Next na2
                    End If
                Next k

                '' Calculate Ast of compression
                For na2 = 0 To 1
                    If ud(i) >= 0 Then
                        ' The count is the whole number of bars plus one: 7.5/3.87 ≈ 1.94 gives 2,
                        ' and an exact multiple still gains a bar. At least 2 bars are used.
                        n_rein = Int(Mt(0, na2) / bar_at(MyIndex + bar_use)) + 1
                        If n_rein < 2 Then n_rein = 2
                    Else
                        n_rein = 99
                    End If
                    ' The count goes into the first row, and the second row is cleared.
                    dati(i * 6 + 2 * na2) = n_rein
                    dati(i * 6 + 2 * na2 + 1) = 0
                Next na2

            End If
        Next i
    End Sub

    ''' <summary>
    ''' Returns 1/(sy/(π·k·q_net·√fc) + 1.27·d/ybar(nbar)), where q_net = qd·(d + dt)/(2d). For
    ''' example, qd = 10, d = 50 and dt = 10 give q_all 500, q_red 200 and q_net 6.
    ''' </summary>
    Private Function beam_152(ByVal qd As Single, ByVal d As Single, ByVal dt As Single, ByVal fc As Single, ByVal sy As Single, ByVal k As Single, ByVal nbar As Integer) As Single
        Dim q_all As Single, q_red As Single, q_net As Single
        Dim ratio As Single

        q_all = qd * d
        q_red = 0.5 * qd * (d - dt)
        q_net = (q_all - q_red) / d
        ratio = sy / (3.14159 * k * q_net * Math.Sqrt(fc)) + 1.27 * d / ybar(nbar)
        ratio = 1 / ratio
        beam_152 = ratio
    End Function

    ''' <summary>
    ''' Computes the distances from the tension face to the first and second bar layers and to their
    ''' centroid. d1 = dt_s + 0.1·(stirrup diameter + half the main bar's gbar). d2 adds 0.1·(clear
    ''' gap of 1.5·ybar, at least 31.25, + gbar). The stirrup size comes from hi_bar_data column 0
    ''' or from gbar chosen by bar_maru(2); the main bar comes from the table chosen by bar_maru(1).
    ''' </summary>
    Private Sub bar_dtf(ByVal n1 As Integer, ByVal n2 As Integer, ByRef dt As Single, ByRef d1 As Single, ByRef d2 As Single)
        '   梁有効せいの計算
        Dim bar_ds As Single
        Dim sk As Integer

        If bar_maru(2) = 0 Then
            sk = 0
        Else
            sk = 11
        End If
        If bar_use_s > Dn Then
            bar_ds = hi_bar_data(bar_use_s - Dn, 0)
        Else
            bar_ds = gbar(sk + bar_use_s)
        End If
        If bar_maru(1) = 0 Then
            sk = 0
        Else
            sk = 11
        End If
        d1 = dt_s + 0.1 * (bar_ds + 0.5 * gbar(sk + bar_use))
        d2 = 1.5 * ybar(sk + bar_use)
        If d2 < 31.25 Then d2 = 31.25!
        d2 = d1 + 0.1 * (d2 + gbar(sk + bar_use))

        ' With a second layer, the depth is the centroid weighted by bar count: 4 bars at 6 and 2
        ' at 10 give (24 + 20)/6 ≈ 7.33.
        If n2 > 0 Then ' 柱-梁接合部
            dt = (n1 * d1 + n2 * d2) / (n1 + n2)
        Else ' 柱-柱接合部
            dt = d1
        End If
    End Sub
    ''''''''''''''''''''''''''''''''''''''''
    '	応力データの調整計算
    Private Sub beam_des(ByRef datf() As Single, ByRef dati() As Integer, ByRef resf() As Single, ByRef opt() As Integer, ByRef ud() As Integer)

        ' Prepares the design moments and sets each section's tension side in ud. The first block
        ' runs only when b_act = 0: it derives fields 28, 6, 4, Snmax and 14 from other fields and
        ' clamps field 28 at zero.
        Dim k As Integer, i As Integer, wl_rate As Single

        If b_act = 0 Then
            '  S-long-term ( ライズとライズバリュが無い場合の処理 )
            If datf(27) < EP And datf(DnmaxOld) < EP Then
                datf(28) = datf(8) - 2 * datf(9)
            Else
                datf(28) = datf(8) - datf(9) - datf(DnmaxOld)
            End If
            If datf(28) < EP Then datf(28) = 0
            If datf(6) < EP And datf(8) > EP Then
                If datf(27) < EP Then
                    datf(6) = 2 * datf(7) / datf(8)
                Else
                    datf(6) = (datf(7) + datf(27)) / datf(8)
                End If
            End If

            If opt(4) = 0 Then
                datf(4) = Math.Abs(datf(7) - datf(6) * datf(9))
                datf(Snmax) = Math.Abs(datf(27) - datf(6) * datf(DnmaxOld))
            Else
                datf(4) = Math.Abs(datf(7))
                datf(Snmax) = Math.Abs(datf(27))
            End If

            datf(14) = Math.Abs(datf(17))

        End If

        For i = 0 To 2    ' i = 0 ~ 2
            ud(i) = 0

            ' ud(i) is the tension side, 0 or 1: 1 for a positive middle moment or a negative end
            ' moment, otherwise 0. An end with no moment and no shear gets -1 (unused).
            If Math.Abs(datf(i * Dn + 3)) < EP And Math.Abs(datf(i * Dn + 4)) < EP Then	'	許容応力度の条件	end cases is the same
                ' OK
                If i <> 1 And Math.Abs(datf(i * Dn + 5)) < EP Then ud(i) = -1
            ElseIf datf(i * Dn + 3) > EP And i = 1 Then
                ud(i) = 1
            ElseIf datf(i * Dn + 3) < EP And i <> 1 Then
                ud(i) = 1
            End If

            ' wl_rate is the moment for the combined values; with opt(9) = 2, (snow_opt1 −
            ' snow_opt2) times datf(38 + i) is subtracted from it.
            wl_rate = datf(Dn * i + 3)
            If opt(9) = 2 Then
                Dim Tmp_i As Single
                Tmp_i = snow_opt1 - snow_opt2
                wl_rate = wl_rate - Tmp_i * datf(42 - 4 + i)
            End If
            ' Slots 0 and 1 receive the moment plus and minus field +4, swapped for the centre
            ' section, with negative results set to 0; this happens only when b_act <> 1.
            If b_act <> 1 Then
                If i <> 1 Then  ' End-Members or S or RC mebers
                    resf(Rn * i + 0) = wl_rate + datf(Dn * i + 4)
                    resf(Rn * i + 1) = datf(Dn * i + 4) - wl_rate
                Else   ' Central members
                    resf(Rn * i + 1) = wl_rate + datf(Dn * i + 4)
                    resf(Rn * i + 0) = datf(Dn * i + 4) - wl_rate
                End If


                For k = 0 To 1
                    If resf(Rn * i + k) < EP Then
                        resf(Rn * i + k) = 0!
                    End If
                Next k
            End If
        Next i
        '*********************************************************
    End Sub    ' beam_des

    '	断面算定用計算（コンクリート断面）
    Private Sub beam_dtf(ByRef datf() As Single, ByRef dati() As Integer, ByVal opt() As Integer, ByVal ud() As Integer, ByRef d1 As Single, ByRef d2 As Single)

        ' For each section in use, and only when opt(5) = 0, reads the first- and second-row bar
        ' counts on the tension side ud(i) and stores bar_dtf's centroid depth as the cover field.
        ' d1 and d2 return the layer depths of the last section processed.
        Dim dt As Single
        Dim i As Integer, n1, n2 As Integer
        For i = 0 To 2
            If Not ud(i) < 0 Then
                If opt(5) = 0 Then
                    n1 = dati(i * 6 + 2 * ud(i))
                    n2 = dati(i * 6 + 2 * ud(i) + 1)
                    Call bar_dtf(n1, n2, dt, d1, d2)
                    datf(i * Dn + 2) = dt
                End If
            End If
        Next i
    End Sub

    '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    '	Return Value	0	ng
    '					1	ok
    '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    Private Function beam_rag(ByVal md As Single, ByVal b As Single, ByVal d As Single, ByVal dt As Single, ByVal dc As Single, ByVal fc As Single, ByVal ft As Single, ByRef r As Single, ByRef pt As Single) As Integer

        ' Finds the tension ratio pt and the compression-to-tension ratio γ (returned in r) for a
        ' moment md. beam_rma first gives the moments of balanced designs at γ = 0 (ra0) and γ = 1
        ' (ra1). Below the γ = 0 moment, beam_rat solves pt with no compression steel; above the γ
        ' = 1 moment, it solves pt with γ fixed at 1; in between, γ is bisected. The function
        ' returns 0 when beam_rat cannot reach md.
        Dim rel As Integer
        Dim rm, ptt As Single
        Dim dr As Single
        Dim rati1, ptlim, alp, n_ratio As Single
        Dim ra0, ra1, rm1, rm2, pt0 As Single

        ' A zero or negative moment needs no steel and counts as success.
        If md < EP Then
            ' 0の時 PTも0に戻す
            r = 0
            pt = 0
            rel = 1
            beam_rag = rel
            Exit Function
        End If

        ' Dividing Method
        Dr = 1 / 10000.0!
        ptt = 0
        ptlim = 1

        '********************
        rati1 = ft / fc
        n_ratio = get_n(con_use)
        ' n_ratio is get_n's value for con_use; alp is the compression-steel depth over the
        ' effective depth.
        alp = dc / (d - dt)

        '' Short term Check
        '' if pt=0
        ra0 = 1 / ((2 * (1 + rati1 / n_ratio) * rati1))
        ' beam_rma's ninth parameter is ByVal, so rm is never set; the moments come back in rm1
        ' and rm2.
        Call beam_rma(b, d, dt, dc, ra0, 0.0!, fc, ft, rm, rm1)
        '' if pt = lim
        ra1 = 1 / ((2 * (1 + rati1 / n_ratio) * (rati1 * (1 + alp) - n_ratio * (1 - alp))))
        Call beam_rma(b, d, dt, dc, ra1, 1.0!, fc, ft, rm, rm2)

        If md < rm1 Then
            rel = beam_rat(md, b, d, dt, dc, fc, ft, 0.0!, pt0)
            r = 0
        ElseIf md > rm2 Then
            rel = beam_rat(md, b, d, dt, dc, fc, ft, 1.0!, pt0)
            r = 1
        Else
            ' Each step bisects γ in [0, 1], uses the balanced pt for the midpoint and keeps the
            ' upper bound where capacity exceeds md. The 1e-4 tolerance takes 14 halvings (2^-14 ≈
            ' 6.1e-5).
            Do
                ra1 = (ptlim + ptt) / 2
                pt0 = 1 / (2 * (1 + rati1 / n_ratio) * (rati1 * (1 + ra1 * alp) - n_ratio * ra1 * (1 - alp)))
                Call beam_rma(b, d, dt, dc, pt0, ra1, fc, ft, rm, rm2)
                If rm2 > md Then
                    ptlim = ra1
                Else
                    ptt = ra1
                End If
            Loop While ptlim - ptt > dr
            ' r takes the upper bound, so the chosen γ carries at least md.
            r = ptlim
            rel = 1

        End If
        pt = pt0
        beam_rag = rel
    End Function
    '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    Private Function beam_rat(ByVal md As Single, ByVal b As Single, ByVal d As Single, ByVal dt As Single, ByVal dc As Single, ByVal fc As Single, ByVal ft As Single, ByVal r As Single, ByRef pt As Single) As Integer

        ' Bisects pt between 0 and 2% at a fixed γ = r until the beam_rma capacity brackets md
        ' within 1e-4, which takes 8 halvings (0.02/2^8 ≈ 7.8e-5). It returns 0 without setting pt
        ' when even 2% cannot carry md. pt takes the upper bound, whose capacity is at least md.
        Dim rel As Integer
        Dim rm, fcs, rm1 As Single
        Dim ptt, ptlim, dr As Single


        '''''''''''
        fcs = 0.0!
        ptt = 0 'pt=0.00 %
        ptlim = 0.02 '2% fo the limit for pt
        Dr = 1 / 10000.0!    ' dividing
        If md < EP Then
            pt = 0
            rel = 1
        Else
            '******************
            Call beam_rma(b, d, dt, dc, ptlim, r, fc, ft, rm, rm1)
            '******************
            ' 値がMaxに達しているか否か...
            If md > rm1 Then
                rel = 0
            Else
                Do
                    fcs = (ptlim + ptt) / 2
                    Call beam_rma(b, d, dt, dc, fcs, r, fc, ft, rm, rm1)
                    If rm1 > md Then
                        ptlim = fcs
                    Else
                        ptt = fcs
                    End If
                Loop While ptlim - ptt > dr
                pt = ptlim
                rel = 1
            End If

        End If    ' 0 <= targrt Then に対するEndif

        beam_rat = rel
    End Function

    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    '' Cソースから…(11.15)参照
    '     H10.6.3
    Private Sub beam_rma(ByVal b As Single, ByVal d As Single, ByVal dt As Single, ByVal dc As Single, ByVal pt As Single, ByVal r As Single, ByVal fc As Single, ByVal ft As Single, ByVal c As Single, ByRef rm As Single)

        ' Computes the allowable moment for tension ratio pt and compression ratio γ = r. jc is
        ' the neutral-axis depth over ptd, and the smaller of the concrete-governed coefficient
        ' (rs) and the steel-governed coefficient (rt) gives M = C·b·ptd²·1e-5. For example, n =
        ' 15, pt = 0.01 and γ = 0 give jc ≈ 0.418 and a shape term of 0.582 × 2.582 ≈ 1.50.
        Dim pg, rs, rt As Single
        Dim ptd As Single
        Dim j, jc As Single

        pg = get_n(con_use)

        ptd = d - dt
        j = 1 + r
        jc = pg * pt * (System.Math.Sqrt(j * j + 2 * (1 + r * dc / ptd) / (pg * pt)) - j)
        c = (1 - jc) * (3 - jc) - r * (jc - dc / ptd) * (3 * dc / ptd - jc)
        rs = pg * pt * fc / (3 * jc) * c
        rt = pt * ft / (3 * (1 - jc)) * c
        If rs < rt Then
            c = rs
        Else
            c = rt
        End If
        rm = c * b * ptd * ptd * 0.00001


    End Sub
    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    '' Cソースから…(14.1),(14.2),(14.3)参照
    '' * method 1: 終局耐力式(14.1)の使用
    ''          2: 終局強度式(14.2)の使用
    ''	method 4? => the p_y parameter	michin(?)
    Private Sub beam_rqa(ByVal b As Single, ByVal d As Single, ByVal dt As Single, ByVal fs As Single, ByVal ft As Single, ByVal alp As Single, ByVal Pw As Single, ByVal method As Integer, ByVal l_case As Integer, ByRef rqa As Single)

        ' Computes the allowable shear Q = 0.001·b·0.875(d − dt)·(k·alp·fs + 0.5·ft·(pw − alp_y)).
        ' Case 0 caps pw at 0.006. Case 1 caps pw at 0.012, and with method 4 it also sets k =
        ' 0.667 and limits ft to 3900. When bar_use_s > Dn, case 1 instead takes alp_y and the cap
        ' from hi_bar_data columns 4 and 5. For example, pw = 0.008 in case 0 is cut to 0.006,
        ' leaving 0.5·ft·0.004 for the steel term.
        Dim alp_y, pw_b, k As Single
        alp_y = 0.0020
        k = 1.0!
        If l_case = 1 And bar_use_s > Dn Then
            alp_y = 0.01 * hi_bar_data(bar_use_s - Dn, 4)
            pw_b = 0.01 * hi_bar_data(bar_use_s - Dn, 5)
        ElseIf l_case = 0 Then
            pw_b = 0.006
        Else
            pw_b = 0.012
            If method = 4 Then
                k = 0.667
                If ft > 3900 Then
                    ft = 3900
                End If
            End If
        End If

        If Pw > pw_b Then
            pw_b = pw_b
        Else
            pw_b = Pw
        End If
        rqa = 0.001 * b * (d - dt) * 0.875 * (k * alp * fs + 0.5 * ft * (pw_b - alp_y))
    End Sub


    '========================================================================
    ' 梁
    '========================================================================
    Function beam_180(ByVal g As Graphics) As Integer
        Dim datf(Dnmax) As Single
        Dim dati(Snmax) As Integer
        Dim opt(Dn - 1) As Integer
        Dim ret As Integer

        Dim m As Integer
        '（印刷範囲）
        Dim page, first As Integer
        Dim r_name As String

        Dim ud(2) As Integer, resf(Rnmax) As Single
        Dim title As String
        Dim kei_mat(10) As Integer
        Dim l_name As String

        ' Resumes from pr_page_count and pr_data_count, puts the drawing position back at the
        ' origin and starts the page with pr_page before the loop.
        page = pr_page_count
        first = pr_data_count

        cur_x = origin_x
        cur_y = origin_y
        Call pr_page(g, page)
        Dim col As Integer = 0
        Dim row As Integer = 0
        ' Printing starts from the first unprinted item. Returns the next index once the grid is
        ' full (pr_yn per column; one column when pr_xn=1, otherwise two). Returns 0 when all items are
        ' printed or beam_ref fails.
        For m = first To counter
            ' beam_ref fills the same arrays that beam_150_snow works on, for item m.
            ret = beam_ref(datf, dati, resf, opt, ud, title, l_name, r_name, kei_mat, m, 1) ' Get each data
            If ret > 0 Then
                Call beam_181(g, datf, dati, resf, opt, ud, title, l_name, r_name, kei_mat)
                row = row + 1
                If m < counter And row = pr_yn Then
                    row = 0
                    If pr_xn = 1 Or col = 1 Then
                        Return m + 1
                    Else
                        col = 1
                    End If
                End If
                ' pr_set_info receives the grid cell where the next item goes.
                pr_set_info(col, row)
            Else
                Return 0
            End If
        Next
        Return 0

    End Function

#End Region
End Class
