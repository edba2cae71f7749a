' Checks a beam section at up to five positions along its span (0 and 4 at the ends, 2 in between,
' 1 and 3 at the lengths datf1(9) and datf1(Dn1maxOld) from each end) and writes the results into
' resf, one row per position. beam_150 validates the input and normalises the reinforcement data,
' then builds the values at each position from end and middle inputs in the work table rr. It then
' calls beam_151, beam_152 and beam_153 in that order; these fill resf and the shape arrays dt and
' wh, and a 0 from any of them ends the calculation with 0. Between and after those calls it
' derives split ratios, shears, demand ratios and a deflection ratio, and it counts exceedances in
' err_index. When snow_case is 1 the work goes to beam_150_snow, a shorter path with the same call
' order. Both functions return 1 on success and 0 on failure.
Imports System.Math

Partial Public Class frmBeamSRC
    Inherits System.Windows.Forms.Form

#Region "形状の定義"

#End Region

    '梁 断面計算

    Public Function beam_150(ByRef datf1() As Single, ByRef datf2(,) As Single, ByRef dati1() As Integer, ByRef dati2() As Integer, ByRef resf(,) As Single, ByRef opt() As Integer, ByRef ud() As Integer, ByRef kei_mat() As Integer) As Integer
        'datf1        (I)   一般データ(float)
        'datf2(,)     (I)   主筋データ(float)
        'dati1()      (I)   一般データ(int)
        'dati2()      (I)   主筋データ(int)
        'resf(,)      (O)   計算結果
        'opt()        (I)   形状データ
        'ud()   断面位置
        'kei_mat材料区分

        '大梁断面計算  2000.5.10.revised

        Dim i, j, k As Integer
        Dim win, wm, fm As Single
        Dim bd, ha, ka, denom, wsca, sr As Single
        ' Work table. The first index is the quantity row (0 to 7), and the second is the same
        ' position index used by ud and by the first index of resf. Rows 6 and 7 are filled only
        ' when opt(19) is 2.
        Dim rr(7, 4) As Single
        Dim af1, af2, af3, af4, bn As Single
        Dim rol, af9 As Single
        ' dt(i, 0..1) is filled by beam_151 and wh(i, 0..2) by beam_152. Row i of each belongs to
        ' position 2*i, which is how the width and depth comparison after those calls pairs them.
        Dim dt(2, 1) As Single
        Dim wh(2, 2) As Single  'V6.0.0
        Dim reslt As Integer

        ' The snow path does all its own validation and clearing, so nothing below runs when
        ' snow_case is 1.
        If snow_case = 1 Then
            beam_150 = beam_150_snow(datf1, datf2, dati1, dati2, resf, opt, ud, kei_mat)
            Exit Function
        End If


        '--- 入力データ確認 ---

        For i = 0 To 9
            ' err_index entries serve as counters that the checks at the end of the success path
            ' increment. They are reset here so that a run that stops early leaves none set.
            err_index(i) = False
        Next i
        datf1(33) = 1.0
        reslt = 0
        For i = 0 To 2
            ' Row 2 of datf2 is validated only when opt(1) is 0. When opt(1) is 1, row 2 is later
            ' overwritten with a copy of row 0, so its own values never matter.
            If (i = 2) And (opt(1) = 1) Then   'i=2且つスラブとしない場合はスラブ関連データを確認しない
                '何もしない
            Else
                For k = 0 To 3
                    ' Any of the first four values in a checked row being below 0.001 is treated
                    ' as missing and yields code 2.
                    If datf2(i, k) < 0.001 Then
                        reslt = 2
                    End If
                Next k
            End If
        Next i
        ' The span checks form a single ElseIf chain, so only the first failing condition sets the
        ' code and only that error is reported.
        If reslt = 0 Then 'V6.0.0
            If datf1(7) < 0.001 Then
                reslt = 3 'スパン未入力
            ElseIf datf1(9) + datf1(Dn1maxOld) > datf1(7) Then
                reslt = 4 '端部リジット部加算長大
            ElseIf datf1(33) < 0.001 Then
                reslt = 5 '溶接の有効強度未入力  'Val2014
            ElseIf datf1(30) < 0.001 Then
                reslt = 6 'コンクリート強度未入力 'Val2014
            ElseIf datf1(32) < 0.999 Then
                reslt = 7  'V6.0.0
            End If

        End If

        If reslt > 0 Then
            Select Case reslt
                Case 1, 2
                    err_300("部材サイズ")
                Case 3
                    err_300("部材長")
                Case 4 'ver1.3.3追加 V6.0.0
                    err_400("部材長", "継手長")
                Case 5 'Val2014 V6.0.0
                    err_300("溶接の有効強度")
                Case 6 'Val2014 V6.0.0
                    err_300("コンクリート強度")
                Case 7  'V6.0.0
                    err_300("せん断力の割増し率")
            End Select
            ' Validation failures show a message through err_300 or err_400 and return 0 before
            ' resf, ud or the input arrays are changed.
            beam_150 = 0
        Else
            ' dati1 is read as three groups of six integers. In each group, entries 0, 2 and 4 are
            ' raised to at least 2, and entry 5 is set to 200 when it is zero. These edits persist
            ' in the caller's array because it is passed ByRef.
            For i = 0 To 2
                If dati1(6 * i) < 2 Then
                    dati1(6 * i) = 2
                End If
                If dati1(2 + 6 * i) < 2 Then
                    dati1(2 + 6 * i) = 2
                End If
                If dati1(4 + 6 * i) < 2 Then
                    dati1(4 + 6 * i) = 2
                End If
                If dati1(5 + 6 * i) = 0 Then
                    dati1(5 + 6 * i) = 200
                End If
            Next i

            ' With opt(9) = 1, the reinforcement of row 1 (integers 1 and 4, floats 0..7) is
            ' overwritten by row 0.
            If opt(9) = 1 Then '両引張ならば、下端筋も上場筋と同じ配筋とする
                dati2(1) = dati2(0)
                dati2(4) = dati2(3)
                For k = 0 To 7
                    datf2(1, k) = datf2(0, k)
                Next k
            End If
            ' Row 2 is copied from row 0 under the same pattern. This is what lets validation skip
            ' row 2 when opt(1) is 1.
            If opt(8) = 1 Or opt(1) = 1 Then 'V6.0.0
                dati2(2) = dati2(0)
                dati2(5) = dati2(3)
                For k = 0 To 7
                    datf2(2, k) = datf2(0, k)
                Next k
            End If
            ' With opt(1) = 1 the right-end length takes the left-end value, which keeps the two
            ' ends symmetric for the later reductions.
            If opt(1) = 1 Then
                datf1(Rn) = datf1(8)
            End If
            ' Only columns 0 to OptMax of the five rows are cleared. The later calls and steps
            ' rely on these starting at zero before they accumulate or test values.
            For i = 0 To 4
                For j = 0 To OptMax  'V6.0.0
                    resf(i, j) = 0.0
                Next j
            Next i
            ' wsca holds the span for the interpolations below and is reused later for unrelated
            ' intermediate values.
            wsca = datf1(7)
            For i = 0 To 4
                ud(i) = 0
            Next i
            For i = 0 To 7
                For j = 0 To 4
                    rr(i, j) = 0.0
                Next j
            Next i
            ' ud(j) = -1 removes position j from every later loop. Position 4 is dropped when
            ' opt(1) is 1, and positions 1 and 3 are dropped when their end length is under 0.001.
            If opt(1) = 1 Then
                ud(4) = -1
            End If
            If datf1(9) < 0.001 Then
                ud(1) = -1
            End If
            If datf1(Dn1maxOld) < 0.001 Then
                ud(3) = -1
            End If
            ' A position at an end length shorter than the matching end-rigid length (datf1(8) on
            ' the left, datf1(Rn) on the right) is also dropped.
            If datf1(8) > 0.001 And datf1(9) > 0.001 Then
                If datf1(8) > datf1(9) Then
                    ud(1) = -1
                End If
            End If
            If datf1(Rn) > 0.001 And datf1(Dn1maxOld) > 0.001 Then   'V6.0.0
                If datf1(Rn) > datf1(Dn1maxOld) Then
                    ud(3) = -1
                End If
            End If

            ' Row 0 holds the left, middle and right inputs that are spread across the span. Row 3
            ' holds the left and right values that are interpolated linearly.
            rr(0, 0) = datf1(3) '長期＋地震によるたわみ角
            rr(0, 2) = datf1(13) '長期によるたわみ角
            rr(3, 0) = datf1(5) '長期たわみ量

            If opt(1) = 0 Then  '両端とも梁の場合
                rr(0, 4) = datf1(OptMax) '長期＋地震によるたわみ角(右)
                rr(3, 4) = datf1(25) 'V6.0.0 '長期たわみ量(右)
            Else
                ' When opt(1) is 1 the right end mirrors the left, so the interpolated profile is
                ' symmetric.
                rr(0, 4) = rr(0, 0) 'スラブとする場合
                rr(3, 4) = rr(3, 0) 'V6.0.0
            End If

            If opt(14) = 0 Then  'V6.0.0
                ' Fits a parabola through rr(0,0) at x=0, -rr(0,2) at mid-span and rr(0,4) at
                ' x=span. Example with span 10 and inputs -20, 10, -20: denom=-0.4, bd=4, ha=-20,
                ' which gives -13.6 at x=2 and -10 at x=5.
                denom = (2.0 * (rr(0, 4) - rr(0, 0)) + 4.0 * (rr(0, 2) + rr(0, 0))) / wsca / wsca  'V6.0.0
                bd = (-4.0 * rr(0, 2) - 3.0 * rr(0, 0) - rr(0, 4)) / wsca  'V6.0.0
                ha = rr(0, 0)  'V6.0.0
                If ud(1) <> -1 Then
                    sr = datf1(9)
                    rr(0, 1) = denom * sr * sr + bd * sr + ha
                    ' Straight line from rr(3,0) at the left end to -rr(3,4) at the right end,
                    ' taken as an absolute value. For example, with 10, 10 and span 10, x=2 gives
                    ' |10-2*20/10|=6.
                    rr(3, 1) = Abs(rr(3, 0) - sr * (rr(3, 0) + rr(3, 4)) / wsca) 'V6.0.0
                End If
                If ud(3) <> -1 Then
                    sr = wsca - datf1(Dn1maxOld)
                    rr(0, 3) = denom * sr * sr + bd * sr + ha
                    rr(3, 3) = Abs(rr(3, 4) - sr * (rr(3, 0) + rr(3, 4)) / wsca) 'V6.0.0
                End If
                '端部応力
                If opt(19) = 2 Then
                    ' For opt(19) = 2, rows 6 and 7 hold the row 0 and row 3 inputs reduced by
                    ' p_dp times datf1(42..46). They are then interpolated with the same parabola
                    ' and line.
                    Dim p_dp As Single = snow_opt1 - snow_opt2
                    rr(6, 0) = rr(0, 0) - p_dp * datf1(42)
                    rr(6, 4) = rr(0, 4) - p_dp * datf1(44)
                    rr(6, 2) = rr(0, 2) - p_dp * datf1(43)
                    rr(7, 0) = rr(3, 0) - p_dp * datf1(45)
                    rr(7, 4) = rr(3, 4) - p_dp * datf1(46)
                    denom = (2.0 * (rr(6, 4) - rr(6, 0)) + 4.0 * (rr(6, 2) + rr(6, 0))) / wsca / wsca
                    bd = (-4.0 * rr(6, 2) - 3.0 * rr(6, 0) - rr(6, 4)) / wsca
                    ha = rr(6, 0)
                    If ud(1) <> -1 Then
                        sr = datf1(9)
                        rr(6, 1) = denom * sr * sr + bd * sr + ha
                        rr(7, 1) = Abs(rr(7, 0) - sr * (rr(7, 0) + rr(7, 4)) / wsca)
                    End If
                    If ud(3) <> -1 Then
                        sr = wsca - datf1(Dn1maxOld)
                        rr(6, 3) = denom * sr * sr + bd * sr + ha
                        rr(7, 3) = Abs(rr(7, 4) - sr * (rr(7, 0) + rr(7, 4)) / wsca)
                    End If
                    ' Negating the middle input makes the stored middle value equal to the
                    ' parabola's mid-span value. The parabola coefficients have to be computed
                    ' before this sign change.
                    rr(6, 2) = -rr(6, 2) '撓の方向を逆にする
                End If

                rr(0, 2) = -rr(0, 2) '撓の方向を逆にする

                rr(1, 0) = datf1(4) 'M0.15
                rr(1, 2) = datf1(14) 'M1.8
                If opt(1) = 0 Then
                    rr(1, 4) = datf1(24) 'M0.2
                Else
                    rr(1, 4) = rr(1, 0) 'V6.0.0
                End If

                ' When datf1(6) is below 0.001, wm falls back to the sum of the two end values in
                ' row 1 divided by the span.
                wm = datf1(6)
                If wm < 0.001 Then
                    wm = (rr(1, 0) + rr(1, 4)) / wsca 'V6.0.0
                End If
                rr(4, 0) = wm
                rr(4, 2) = wm
                rr(4, 4) = wm
                If ud(1) <> -1 Then
                    ' The row 1 values at positions 1 and 3 are the end values reduced by wm times
                    ' their distance from that end.
                    rr(1, 1) = rr(1, 0) - wm * datf1(9) 'V6.0.0
                    rr(4, 1) = wm    'V6.0.0

                End If
                If ud(3) <> -1 Then
                    rr(1, 3) = rr(1, 4) - wm * datf1(Dn1maxOld) 'V6.0.0
                    rr(4, 3) = wm    'V6.0.0
                End If
                ' The end values in row 1 are reduced to the face of the end-rigid lengths only
                ' when opt(Dn1) is 0. Position 4 is reduced only if it is still active.
                If opt(Dn1) = 0 Then 'V6.0.0
                    rr(1, 0) = rr(1, 0) - wm * datf1(8) 'V6.0.0
                    If ud(4) <> -1 Then
                        rr(1, 4) = rr(1, 4) - wm * datf1(Rn)  'V6.0.0
                    End If
                End If
                ' For each active position, row 0 (or row 6) is combined with the magnitude of row
                ' 1 to give one value per sign in rows 1 and 2. Row 3 (or row 7) is added onto row
                ' 4.
                For j = 0 To 4
                    If (ud(j) <> -1) Then
                        If opt(19) <> 2 Then
                            win = rr(0, j) 'V6.0.0
                            fm = Abs(rr(1, j))
                            rr(4, j) = rr(4, j) + rr(3, j)   'V6.0.0
                        Else
                            win = rr(6, j) 'V6.0.0
                            fm = Abs(rr(1, j))
                            rr(4, j) = rr(4, j) + rr(7, j)  'V6.0.0
                        End If

                        ' Example: win=5 and fm=3 give rr(1)=8 and rr(2)=0. A value of win=-2 with
                        ' fm=5 gives rr(2)=7 and rr(1)=3. The opposite-sign side is clamped at
                        ' zero rather than going negative.
                        If win > 0.001 Then
                            rr(1, j) = win + fm
                            If win > fm Then
                                rr(2, j) = 0.0
                            Else
                                rr(2, j) = fm - win
                            End If
                        Else
                            win = -win
                            rr(2, j) = win + fm
                            If win > fm Then
                                rr(1, j) = 0.0
                            Else
                                rr(1, j) = fm - win
                            End If
                        End If
                        ' Row 5 takes the magnitude of the raw datf1(6) even when wm used the
                        ' fallback. It is used only by the opt(11) >= 2 shear case.
                        rr(5, j) = Abs(datf1(6)) 'V6.0.0 '全ての場所で等分布荷重と仮定
                    End If
                Next j
            Else
                ' With opt(14) nonzero there is no middle position. Depending on whether datf1(3)
                ' is zero, either the left pair or the right pair is dropped, and the remaining
                ' middle-side row 3 value is copied from its end.
                ud(2) = -1
                If Abs(datf1(3)) < 0.001 Then
                    ud(0) = -1
                    ud(1) = -1
                    rr(3, 3) = rr(3, 4) 'V6.0.0
                Else
                    ud(3) = -1
                    ud(4) = -1
                    rr(3, 1) = rr(3, 0) 'V6.0.0
                End If
            End If

            '単位の変換Unit conversion
            For i = 0 To 7
                For j = 0 To 4
                    rr(i, j) = kn_to_t(rr(i, j)) 'V6.0.0
                Next j
            Next i

            For i = 0 To 2
                For j = 0 To 1
                    dt(i, j) = 0.0
                Next j
            Next i

            For i = 0 To 2
                For j = 0 To 2
                    wh(i, j) = 0.0
                Next j
            Next i


            ' beam_151 fills dt and part of resf for the active positions. A zero return aborts
            ' without any message from this method.
            j = beam_151(datf1, datf2, dati2, opt, resf, ud, dt)
            If (j = 0) Then
                beam_150 = 0
                Exit Function
            End If

            ' beam_152 fills wh, which is needed for the comparison against dt that follows.
            j = beam_152(datf1, dati1, opt, resf, ud, kei_mat, wh)
            If (j = 0) Then
                beam_150 = 0
                Exit Function
            End If


            '梁の許容応力度を求めるプロシージャで梁形状を求めています
            'コンクリート幅や厚さが計算でださないとコンクリートの許容応力度を計算できないので
            'ここでチェックしています
            For i = 0 To 2
                ' Positions 0, 2 and 4 map to rows 0, 1 and 2 of wh and dt. A width or depth in wh
                ' smaller than in dt stops the calculation with a message.
                If (ud(2 * i) <> -1) Then
                    If wh(i, 0) < dt(i, 0) Then
                        err_200("梁のコンクリート幅が鉄骨の幅より小さくなっています", 0)
                        beam_150 = 0
                        Exit Function
                    ElseIf (wh(i, 1) < dt(i, 1)) Then
                        err_200("梁のコンクリートせいが鉄骨せいより小さくなっています", 0)
                        beam_150 = 0
                        Exit Function
                    End If
                End If
            Next i
            For i = 0 To 4
                If (ud(i) = -1) Then
                Else
                    For j = 0 To 2 'V6.0.0
                        ' The table is transposed here: rr rows 0 to 2 become columns 0 to 2 of
                        ' the position's resf row.
                        resf(i, j) = rr(j, i)
                    Next j
                    ' resf(i,22) is the fraction assigned to the resf(i,7) part. Example:
                    ' resf(i,7)=30, |M|=20 and a capacity of 40 on the bending side give af1=1.5
                    ' and af2=2, so the fraction is 1.5/3.5, about 0.43.
                    If Abs(resf(i, 0)) > 0.001 Then 'V6.0.0
                        af1 = resf(i, 7) / Abs(resf(i, 0)) 'V6.0.0
                        If resf(i, 0) > 0.001 Then '正曲げか負曲げかで決める V6.0.0
                            wsca = resf(i, 9) 'V6.0.0 
                        Else
                            wsca = resf(i, Dn1)   'V6.0.0
                        End If
                        af2 = wsca / Abs(resf(i, 0))
                        If af1 < 1.0 Then 'V6.0.0
                            resf(i, 22) = af1
                        ElseIf af2 < 1.0 Then
                            resf(i, 22) = 1.0 - af2
                        Else
                            resf(i, 22) = af1 / (af1 + af2)
                        End If
                    Else
                        ' With a near-zero moment the split uses capacities only: resf(i,7) over
                        ' itself plus the larger of columns 9 and 10.
                        If resf(i, 9) > resf(i, 10) Then 'V6.0.0
                            wsca = resf(i, 9)  'V6.0.0
                        Else
                            wsca = resf(i, 10) 'V6.0.0
                        End If
                        resf(i, 22) = resf(i, 7) / (resf(i, 7) + wsca)
                    End If
                    ' Row 3 is divided by that fraction. Continuing the example with rr(3,i)=10
                    ' gives about 4.3 and 5.7.
                    resf(i, 3) = rr(3, i) * resf(i, 22)
                    resf(i, 4) = rr(3, i) * (1.0 - resf(i, 22))

                    '小梁材反曲点位置によるせん断分の比率
                    If opt(14) = 0 Then 'V6.0.0
                        ' The same three-way rule is applied to the larger of columns 1 and 2,
                        ' against columns 8 and 11 or 12, to give the fraction stored in
                        ' resf(i,OptMax).
                        If Abs(resf(i, 1) + resf(i, 2)) > 0.001 Then
                            If resf(i, 1) > resf(i, 2) Then
                                af1 = resf(i, 8) / resf(i, 1) 'V6.0.0
                                af2 = resf(i, 11) / resf(i, 1)
                            Else
                                af1 = resf(i, 8) / resf(i, 2) 'V6.0.0
                                af2 = resf(i, 12) / resf(i, 2)
                            End If
                            If af1 < 1.0 Then
                                resf(i, OptMax) = af1 'V6.0.0
                            ElseIf af2 < 1.0 Then
                                resf(i, OptMax) = 1.0 - af2 'V6.0.0
                            Else
                                resf(i, OptMax) = af1 / (af1 + af2)
                            End If
                        Else
                            If resf(i, 11) > resf(i, 12) Then
                                wsca = resf(i, 11) 'V6.0.0
                            Else
                                wsca = resf(i, 12)
                            End If
                            resf(i, OptMax) = resf(i, 8) / (resf(i, 8) + wsca) 'V6.0.0
                        End If

                        '小梁材のせん断力
                        If opt(17) = 0 Then
                            resf(i, 5) = rr(4, i) * resf(i, OptMax) 'V6.0.0
                        Else
                            resf(i, 5) = 2.0 * resf(0, 8) / datf1(37) 'V6.0.0
                        End If

                    End If 'V6.0.0
                End If
            Next i

            ' beam_153 receives the fractions and splits computed above, so those must be set
            ' before it is called.
            j = beam_153(datf1, dati1, opt, resf, ud, kei_mat, dt, wh)
            If (j = 0) Then
                beam_150 = 0
                Exit Function
            End If

            ' wm is reused here for a value derived from the column 21 results of both end
            ' positions that beam_153 left in resf.
            wm = (resf(0, 21) + resf(4, 21)) / datf1(37) 'V6.0.0
            For i = 0 To 4
                If (ud(i) = -1) Then
                Else
                    ' opt(11) selects how column 6 is formed: from the row 4 remainder, from the
                    ' row 3 remainder plus wm, or from row 3 plus datf1(32) times row 5 scaled by
                    ' 1 - resf(i,23).
                    If opt(11) = 0 Then
                        resf(i, 6) = rr(4, i) * (1.0 - resf(i, OptMax)) 'V6.0.0
                    ElseIf opt(11) = 1 Then
                        resf(i, 6) = rr(3, i) * (1.0 - resf(i, OptMax)) + wm 'V6.0.0
                    Else
                        resf(i, 6) = (1.0 - resf(i, 23)) * (rr(3, i) + datf1(32) * rr(5, i)) 'V6.0.0
                    End If
                End If
            Next i

            '束はせん断変形なし
            If opt(14) = 0 Then
                Dim At As Single

                ' At and ka are chosen by range of opt(4): below 2, 2 to 3, and 4 or more.
                If opt(4) < 2 Then  'V6.0.0
                    At = 0.59
                    ka = 1.2
                ElseIf opt(4) < 4 Then
                    At = 0.66
                    ka = 1.1
                Else
                    At = 0.7
                    ka = 1.1
                End If

                For i = 0 To 1
                    If i = 0 Then
                        j = 1
                        k = 0
                    Else
                        j = 3
                        k = 4
                    End If

                    '小梁に直交する束の軸力による応力を求める

                    If (ud(j) <> -1) Then
                        ' Positions 1 and 3 take data from end rows 0 and 4 respectively.
                        ' resf(j,27) is capped at At*ka*resf(k,8), and resf(j,5) is capped at
                        ' At*ka times the smaller of the span-averaged column 8 sum and
                        ' resf(j,18).
                        wsca = rr(0, j) + 0.5 * (rr(0, 0) + rr(0, 4))
                        bn = resf(k, 8) - If(i = 0, datf1(9), datf1(Dn1maxOld)) / datf1(7) * (resf(0, 8) + resf(4, 8))

                        resf(j, 27) = At * (resf(k, 23) * wsca + ka * (resf(k, 8) - bn))
                        If resf(j, 27) > At * ka * resf(k, 8) Then resf(j, 27) = At * ka * resf(k, 8)

                        wsca = rr(3, j)
                        bn = ka * (resf(0, 8) + resf(4, 8)) / datf1(7) 'V6.0.0
                        resf(j, 5) = At * (resf(k, OptMax) * wsca + bn)

                        af4 = (resf(0, 8) + resf(4, 8)) / datf1(7)
                        If af4 > resf(j, 18) Then af4 = resf(j, 18)
                        If resf(j, 5) > At * ka * af4 Then resf(j, 5) = At * ka * af4
                    End If
                Next i
            End If


            'end.束はせん断変形によらない


            For i = 0 To 4
                If (ud(i) = -1) Then
                Else
                    ' Column 13 divides the moment by column 7 plus the capacity on its own sign
                    ' side, using column 9 when positive and column 10 otherwise.
                    If (resf(i, 0) > 0.0) Then
                        resf(i, 13) = resf(i, 0) / (resf(i, 7) + resf(i, 9)) 'V6.0.0
                    Else
                        resf(i, 13) = -resf(i, 0) / (resf(i, 7) + resf(i, 10)) 'V6.0.0
                    End If
                    For j = 0 To 1 'V6.0.0
                        resf(i, 14 + j) = resf(i, 1 + j) / (resf(i, 8) + resf(i, 11 + j)) 'V6.0.0

                    Next j
                    ' Columns 16 to 19 hold divisors left by earlier steps and are overwritten by
                    ' column 3..6 divided by them. Divisors of 0.001 or less are left unchanged.
                    For j = 0 To 3
                        If (resf(i, 16 + j) > 0.001) Then 'sml
                            resf(i, 16 + j) = resf(i, 3 + j) / resf(i, 16 + j)
                        End If
                    Next j
                    ' Column 28 exists only for positions 1 and 3, as column 27 over column 8.
                    If (i = 1) Or (i = 3) Then
                        If resf(i, 8) > 0.001 Then 'sml 
                            resf(i, 28) = resf(i, 27) / resf(i, 8)
                        End If
                    End If

                End If
            Next i

            '単位の変換Unit conversion
            If (unit_si = 1) Then
                For i = 0 To 4
                    For j = 0 To 12 'V6.0.0
                        resf(i, j) = t_to_kn(resf(i, j))
                    Next j
                    resf(i, 21) = t_to_kn(resf(i, 21))
                    resf(i, 27) = t_to_kn(resf(i, 27))

                Next i
            End If

            '----------------たわみ-------------------------
            ' SS + SRC　換算断面 V6.0.0
            rol = datf1(0) * datf1(1) * datf1(1) * datf1(1) / 12.0
            af9 = 335.0 * ((datf1(39) - 1!) / 24.0) ^ 2 * (datf1(30) / 60.0) ^ 0.33

            rol = af9 * rol

            ' sr is the span scaled by 100 and is used both in the deflection terms and as the
            ' numerator of the span-to-deflection ratio.
            sr = 100.0 * datf1(7)

            If opt(14) = 0 Then
                ' When datf1(Dn1max) exceeds 0.1 it is used directly and the load-based term is
                ' skipped.
                If datf1(Dn1max) > 0.1 Then
                    af3 = 1000.0 * datf1(Dn1max) / rol
                Else

                    af3 = 5.0 * (datf1(5) + datf1(25)) * sr * sr * sr / (384.0 * rol)
                End If


                ' The end term subtracted from af3 uses the two end inputs datf1(3) and
                ' datf1(OptMax) with span squared over 16 times stiffness.
                af2 = 100.0 * (datf1(3) + datf1(OptMax)) * sr * sr / (16.0 * rol)  'V6.0.0
            Else

                If datf1(Dn1max) > 0.1 Then
                    af3 = 1000.0 * datf1(Dn1max) / rol
                Else

                    ' With opt(14) nonzero, the same cubic term uses a coefficient of 1/3 instead
                    ' of 5/384, and no end term is subtracted.
                    af3 = (datf1(5) + datf1(25)) * sr * sr * sr / (3.0 * rol)
                End If

                af2 = 0.0
            End If


            ' The stored value is 0.4 times (af3 - af2).
            resf(0, 25) = 4.0 * (af3 - af2)  'V6.0.0
            resf(0, 25) = 0.1 * resf(0, 25)



            If Abs(resf(0, 25)) > 0.001 Then 'sml
                ' resf(0,26) is sr divided by the deflection magnitude, capped at 9999. For
                ' example, a span of 10 (sr=1000) with a deflection of 2 gives 500. It stays at 0
                ' when the deflection is 0.001 or less.
                resf(0, 26) = sr / Abs(resf(0, 25))
                If resf(0, 26) > 9999.0 Then
                    resf(0, 26) = 9999
                End If
            End If

            ' af1 is datf1(1) over 100 times datf1(38). It gates the deflection ratio check
            ' further down.
            af1 = datf1(1) / (100.0 * datf1(38))
            'ver1.4.7
            For i = 0 To 4
                If (ud(i) <> -1) Then
                    For j = 13 To 15
                        If (resf(i, j) > 1.0) Then
                            err_index(0) = err_index(0) + 1
                        End If
                    Next j


                    For j = 16 To 19
                        If (resf(i, j) > 1.0) Then
                            err_index(1) = err_index(1) + 1
                        End If
                    Next j
                    If (i = 1) Or (i = 3) Then
                        If (resf(i, 28) > 1.0) Then
                            err_index(1) = err_index(1) + 1
                        End If
                    End If
                    If (i <> 1) And (i <> 3) Then
                        ' The column 24 check applies only to positions 0, 2 and 4.
                        If (100.0 * resf(i, 24) < 0.1) Then
                            err_index(2) = err_index(2) + 1
                        End If
                    End If
                End If
            Next i

            ' The deflection ratio is counted in err_index(3) only when af1 is below 0.08333 and
            ' the ratio lies between 0.01 and 250.
            If af1 < 0.08333 Then
                If resf(0, 26) > 0.01 Then
                    If resf(0, 26) < 250.0 Then
                        err_index(3) = err_index(3) + 1
                    End If
                End If
            End If

            ' Returns 1 even when err_index counts are nonzero. The counters are left for the
            ' caller to report.
            beam_150 = 1
        End If

    End Function

    ''' <summary>
    ''' Follows the same order as beam_150, with the beam_151, beam_152 and beam_153 calls, but
    ''' without messages, the row 1 and 2 moment build-up, the shear fractions or the deflection
    ''' check.
    ''' </summary>
    Private Function beam_150_snow(ByRef datf1() As Single, ByRef datf2(,) As Single, ByRef dati1() As Integer, ByRef dati2() As Integer, ByRef resf(,) As Single, ByRef opt() As Integer, ByRef ud() As Integer, ByRef kei_mat() As Integer) As Integer
        'datf1        (I)   一般データ(float)
        'datf2(,)     (I)   主筋データ(float)
        'dati1()      (I)   一般データ(int)
        'dati2()      (I)   主筋データ(int)
        'resf(,)      (O)   計算結果
        'opt()        (I)   形状データ
        'ud()   断面位置
        'kei_mat材料区分

        Dim i, j, k As Integer
        Dim bd, ha, denom, wsca, sr As Single
        Dim rr(5, 4) As Single
        Dim af1, af2 As Single
        Dim dt(2, 1) As Single
        Dim wh(2, 2) As Single  'V6.0.0
        Dim reslt As Integer


        For i = 0 To 9
            err_index(i) = False
        Next i

        datf1(33) = 1.0

        reslt = 0
        For i = 0 To 2
            If (i = 2) And (opt(1) = 1) Then   'i=2且つスラブとしない場合はスラブ関連データを確認しない
                '何もしない
            Else
                For k = 0 To 3
                    If datf2(i, k) < 0.001 Then
                        reslt = 2
                    End If
                Next k
            End If
        Next i

        If reslt = 0 Then
            If datf1(7) < 0.001 Then
                reslt = 3 'スパン未入力
            ElseIf datf1(8) + datf1(Rn) > datf1(7) Then
                reslt = 4 '端部リジット部加算長大
            ElseIf datf1(33) < 0.001 Then
                reslt = 5 '溶接の有効強度未入力  'Val2014
            ElseIf datf1(30) < 0.001 Then
                reslt = 6 'コンクリート強度未入力 'Val2014
            ElseIf datf1(32) < 0.999 Then
                reslt = 7  'V6.0.0
            End If
        End If
        ' Failures on this path return 0 without calling err_300 or err_400.
        If reslt > 0 Then
            beam_150_snow = 0
            Exit Function
        End If

        For i = 0 To 2
            If dati1(6 * i) < 2 Then
                dati1(6 * i) = 2
            End If
            If dati1(2 + 6 * i) < 2 Then
                dati1(2 + 6 * i) = 2
            End If
            If dati1(4 + 6 * i) < 2 Then
                dati1(4 + 6 * i) = 2
            End If
            If dati1(5 + 6 * i) = 0 Then
                dati1(5 + 6 * i) = 200
            End If
        Next i

        If opt(9) = 1 Then '両引張ならば、下端筋も上場筋と同じ配筋とする
            dati2(1) = dati2(0)
            dati2(4) = dati2(3)
            For k = 0 To 7
                datf2(1, k) = datf2(0, k)
            Next k
        End If
        If opt(8) = 1 Or opt(1) = 1 Then
            dati2(2) = dati2(0)
            dati2(5) = dati2(3)
            For k = 0 To 7
                datf2(2, k) = datf2(0, k)
            Next k
        End If
        If opt(1) = 1 Then
            datf1(Rn) = datf1(8)
        End If
        For i = 0 To 4
            ' Only columns 0 to 23 are cleared here.
            For j = 0 To 23
                resf(i, j) = 0.0
            Next j
        Next i


        wsca = datf1(7)
        For i = 0 To 4
            ud(i) = 0
        Next i
        For i = 0 To 5
            For j = 0 To 4
                rr(i, j) = 0.0
            Next j
        Next i
        If opt(1) = 1 Then
            ud(4) = -1 'V6.0.0
        End If
        If datf1(9) < 0.001 Then
            ud(1) = -1
        End If
        If datf1(Dn1maxOld) < 0.001 Then 'V6.0.0 
            ud(3) = -1
        End If

        ' Rows 1, 2, 4 and 5 of rr are never assigned on this path, so columns 1 and 2 of resf are
        ' copied from those unassigned rows.
        rr(0, 0) = datf1(3) '長期たわみ角
        rr(0, 2) = datf1(13) '積雪時たわみ角
        rr(3, 0) = datf1(5) '長期たわみ量

        If opt(1) = 0 Then
            rr(0, 4) = datf1(OptMax)
            rr(3, 4) = datf1(25)
        Else
            rr(0, 4) = rr(0, 0) : rr(3, 4) = rr(3, 0)   'V6.0.0 OK
        End If

        If opt(14) = 0 Then
            ' Uses the same parabola through the left, middle and right inputs, with the same
            ' example values as the main path.
            denom = (2.0 * (rr(0, 4) - rr(0, 0)) + 4.0 * (rr(0, 2) + rr(0, 0))) / wsca / wsca
            bd = (-4.0 * rr(0, 2) - 3.0 * rr(0, 0) - rr(0, 4)) / wsca
            ha = rr(0, 0)
            If ud(1) <> -1 Then
                sr = datf1(9)
                rr(0, 1) = denom * sr * sr + bd * datf1(9) + ha
                rr(3, 1) = Abs(rr(3, 0) - sr * (rr(3, 0) + rr(3, 4)) / wsca)
            End If
            If ud(3) <> -1 Then
                sr = wsca - datf1(Dn1maxOld)
                rr(0, 3) = denom * sr * sr + bd * sr + ha
                rr(3, 3) = Abs(rr(3, 4) - sr * (rr(3, 0) + rr(3, 4)) / wsca)
            End If
            rr(0, 2) = -rr(0, 2)
        Else
            ' With opt(14) nonzero, the same end-pair selection as in the main path applies.
            ud(2) = -1
            If Abs(datf1(3)) < 0.001 Then
                ud(0) = -1
                ud(1) = -1
                rr(3, 3) = rr(3, 4)
            Else
                ud(3) = -1
                ud(4) = -1
                rr(3, 1) = rr(3, 0)
            End If
        End If

        ' All six rows are passed through kn_to_t before the calls.
        For i = 0 To 5
            For j = 0 To 4
                rr(i, j) = kn_to_t(rr(i, j))
            Next j
        Next i
        For i = 0 To 2
            For j = 0 To 1
                dt(i, j) = 0.0
            Next j
        Next i

        For i = 0 To 2
            For j = 0 To 2
                wh(i, j) = 0.0
            Next j
        Next i

        reslt = beam_151(datf1, datf2, dati2, opt, resf, ud, dt)
        If (reslt = 0) Then
            beam_150_snow = 0
            Exit Function
        End If

        reslt = beam_152(datf1, dati1, opt, resf, ud, kei_mat, wh)
        If (reslt = 0) Then
            beam_150_snow = 0
            Exit Function
        End If

        '梁の許容応力度を求めるプロシージャで梁形状を求めています
        'コンクリート幅や厚さが計算でださないとコンクリートの許容応力度を計算できないので
        'ここでチェックしています
        For i = 0 To 2
            If (ud(2 * i) <> -1) Then
                ' The width and depth checks stop silently here, without the error message the
                ' main path shows.
                If wh(i, 0) < dt(i, 0) Then
                    beam_150_snow = 0
                    Exit Function
                ElseIf (wh(i, 1) < dt(i, 1)) Then
                    beam_150_snow = 0
                    Exit Function
                End If
            End If
        Next i
        ' resf(i,22) and the split of row 3 into columns 3 and 4 follow the same three-way rule as
        ' in beam_150.
        For i = 0 To 4
            If (ud(i) = -1) Then
            Else
                For j = 0 To 2
                    resf(i, j) = rr(j, i)
                Next j
                If Abs(resf(i, 0)) > 0.001 Then 'V6.0.0
                    af1 = resf(i, 7) / Abs(resf(i, 0)) 'V6.0.0
                    '正曲げか負曲げかで決める V6.0.0
                    If resf(i, 0) > 0.001 Then
                        wsca = resf(i, 9)
                    Else
                        wsca = resf(i, 10)
                    End If
                    af2 = wsca / Abs(resf(i, 0))
                    If af1 < 1.0 Then
                        resf(i, 22) = af1
                    ElseIf af2 < 1.0 Then
                        resf(i, 22) = 1.0 - af2
                    Else
                        resf(i, 22) = af1 / (af1 + af2)
                    End If
                Else
                    If resf(i, 9) > resf(i, 10) Then
                        wsca = resf(i, 9) 'V6.0.0
                    Else
                        wsca = resf(i, 10) 'V6.0.0
                    End If

                    resf(i, 22) = resf(i, 7) / (resf(i, 7) + wsca)
                End If
                resf(i, 3) = rr(3, i) * resf(i, 22)
                resf(i, 4) = rr(3, i) * (1.0 - resf(i, 22))

            End If
        Next i

        ' beam_153 sees the columns 3 and 4 split but no column OptMax fraction, because this path
        ' does not compute one.
        reslt = beam_153(datf1, dati1, opt, resf, ud, kei_mat, dt, wh)

        If (reslt = 0) Then
            beam_150_snow = 0
            Exit Function
        End If

        For i = 0 To 4
            If (ud(i) = -1) Then
            Else
                If resf(i, 0) > 0.0 Then
                    resf(i, 13) = resf(i, 0) / (resf(i, 7) + resf(i, 9)) 'V6.0.0
                Else
                    resf(i, 13) = -resf(i, 0) / (resf(i, 7) + resf(i, 10)) 'V6.0.0
                End If
                ' Only columns 16 and 17 are turned into ratios, and so only those two and column
                ' 13 are counted below.
                For j = 0 To 1
                    If resf(i, 16 + j) > 0.001 Then
                        resf(i, 16 + j) = resf(i, 3 + j) / resf(i, 16 + j)
                    End If
                Next j
            End If
        Next i

        ' Columns 27 and 28 are neither converted nor produced on this path.
        If (unit_si = 1) Then '単位の変換Unit conversion
            For i = 0 To 4
                For j = 0 To 12
                    resf(i, j) = t_to_kn(resf(i, j))
                Next j
                resf(i, 21) = t_to_kn(resf(i, 21))

            Next i
        End If

        For i = 0 To 4
            If (ud(i) = -1) Then
            Else
                If resf(i, 13) > 1.0 Then
                    err_index(0) = err_index(0) + 1
                End If
                For j = 16 To 17
                    If (resf(i, j) > 1.0) Then
                        err_index(1) = err_index(1) + 1
                    End If
                Next j
            End If
        Next i

        ' Returns 1 on completion. err_index(0) and err_index(1) carry the exceedance counts.
        beam_150_snow = 1

    End Function

End Class
