' Checks the shear capacity of reinforced concrete beam-column joints and prints the results.
' panel_150 validates one joint's dimensions and bar data, then works out the design shear from
' beam yielding or from column shear. It compares that with the allowable joint shear, and
' optionally checks ultimate strength too, writing results into resf and counting failures in
' err_index. bar_dtf turns the shared fields dt_s, bar_use and bar_use_s, which the caller sets
' first, into the depth to the bar centroid. panel_180 walks records from pr_data_count to
' counter, loads each through panel_ref and passes it to panel_181 to lay out; get_bar_str and
' get_bar_ft resolve bar labels and strengths through the bar_maru flags, using 11 as the offset
' into the alternate bar tables.
Imports System.Math

Partial Public Class frmPanelRC
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Returns 0 when a required input is missing, after err_300 reports it and with resf left all
    ''' zero; otherwise returns 1. datf0 is changed only at index 21, and the caller's resf and
    ''' err_index receive the results.
    ''' </summary>
    Private Function panel_150(ByRef datf0() As Single, ByRef dati() As Integer, ByRef resf() As Single, ByVal kei_mat() As Integer) As Integer
        Dim i As Integer, j As Integer, a1 As Single, a2 As Single, d1 As Single, d2 As Single
        Dim dt As Single
        ' A working copy, so that scaling the first 12 entries by 0.1 does not alter the caller's
        ' datf0.
        Dim datf(29) As Single
        Dim ndt As Integer
        Dim qu0(3) As Single, qt0(3) As Single
        Dim fsc(1) As Single
        Dim NF1 As Integer
        '
        '  RESULT  X
        '      1=pÜ×ÌX
        '      2=ÚÍ
        '      3=xÝÍ

        For i = 0 To 9
            ' Only entries 0 and 1 are counted at the end; clearing all ten each call keeps counts
            ' from a previous joint from carrying over.
            err_index(i) = 0
        Next

        ' datf0 is ByRef, so the caller's array also gets 0.75; it is used later as the width
        ' factor when the joint has exactly one beam.
        datf0(21) = 0.75        'XNb`žÌîúzu[ÌÊvu
        For i = 0 To 29
            datf(i) = datf0(i)
        Next

        'AÚpâàOb`fÊũßé
        For i = 0 To 11
            'àÝ
            datf(i) = 0.1 * datf(i)
        Next

        '*fê§àÝlàÝÊ[0Åjï©¸éB
        For i = 0 To 29
            resf(i) = 0
        Next
        ' Picks one of nine joint shapes, 0 to 8, as a row of type_ind; columns 0 to 3 flag left
        ' beam, right beam, lower column and upper column, as panel_181 labels them. For example,
        ' dati(0) = 10 gives NF1 = 1.
        NF1 = dati(0) Mod 9

        'Õèlàãpik
        ndt = 0     '0.³íI¹@1.f@2.c@3.kf@6.pXpÎÝ/@7.¤³ÎÝ
        '8.ÍãÝ@9.zßNeXÌÝè     255.ÈO(ðÌÝè)
        If type_ind(NF1, 0) > 0 Then
            ' Each later failing check overwrites ndt, so the last failure wins: a missing beam
            ' section together with missing column sizes reports the column.
            If datf(0) < 0.001 Or datf(1) < 0.001 Then
                ndt = 1
            ElseIf dati(1) = 0 Or dati(2) = 0 Then
                ndt = 2
            End If
        End If

        If type_ind(NF1, 1) > 0 Then
            If datf(3) < 0.001 Or datf(4) < 0.001 Then
                ndt = 1
            ElseIf dati(4) = 0 Or dati(5) = 0 Then
                ndt = 2
            End If
        End If

        If type_ind(NF1, 2) > 0 Then
            ' With only the width missing, the column is treated as round with diameter datf(7)
            ' and replaced by the equal-area square: with diameter 60, a2 = 30 and the side is
            ' Sqrt(3.14159 × 900) ≈ 53.2, stored in both entries.
            If datf(6) < 0.001 And datf(7) < 0.001 Then
                ndt = 3
            ElseIf datf(6) < 0.001 Then
                a2 = datf(7) / 2
                datf(6) = Sqrt(3.14159 * a2 * a2)
                datf(7) = datf(6)
            End If
        End If

        If type_ind(NF1, 3) > 0 Then
            If datf(9) < 0.001 And datf(10) < 0.001 Then
                ndt = 3
            ElseIf datf(9) < 0.001 Then
                a2 = datf(10) / 2
                datf(9) = Sqrt(3.14159 * a2 * a2)
                datf(10) = datf(9)
            End If
        End If

        ' Member lengths are checked only when every section passed, so a section error is never
        ' masked by a length error.
        If ndt = 0 Then
            If type_ind(NF1, 0) > 0 Then
                If datf(13) < 0.001 Then ndt = 6
            End If
            If type_ind(NF1, 1) > 0 Then
                If datf(15) < 0.001 Then ndt = 6
            End If
            If type_ind(NF1, 2) > 0 Then
                If datf(17) < 0.001 Then ndt = 7
            End If
            If type_ind(NF1, 3) > 0 Then
                If datf(19) < 0.001 Then ndt = 7
            End If
        End If

        ' The stress increase factor must be at least 0.99 and the concrete strength positive; if
        ' both fail, code 9 is the one reported.
        If ndt = 0 Then
            If datf(22) < 0.99 Then ndt = 8
            If datf(23) < 0.001 Then ndt = 9
        End If

        If ndt > 0 Then
            '³íI¹
            Select Case ndt
                Case 1
                    Call err_300("梁断面")
                Case 2
                    Call err_300("梁主筋")
                Case 3
                    Call err_300("柱断面")
                Case 6
                    Call err_300("梁のスパン長")
                Case 7
                    Call err_300("柱の高さ")
                Case 8
                    Call err_300("応力割増し率")
                Case 9
                    Call err_300("コンクリート強度")
            End Select

            panel_150 = 0
            Exit Function
        End If

        '²ÄåΜaÅÌâc»zfâØÄfÐØÌàqvZB
        For i = 0 To 3
            qu0(i) = 0
            qt0(i) = 0
        Next

        'âc»zfiPÊ100mm^23=3.5mm^2Åjïé
        If bar_maru(1) = 0 Then
            ' Offset 0 or 11 into bar_at for beam main bars, chosen by bar_maru(1); j plays the
            ' same role for slab bars.
            i = 0
        Else
            i = 11  '¹IàÝƵÄ
        End If
        ' The slab bars take their own offset from bar_maru(5), as get_bar_str and get_bar_ft do.
        If bar_maru(5) = 0 Then j = 0 Else j = 11
        ' Fills bar_ft, which every get_bar_ft call below reads.
        Call set_bar_ft1(bar_ft)

        'Ž
        If type_ind(NF1, 0) > 0 Then
            ' Tension force of the left beam's top bars: bar count × bar area × strength, plus the
            ' slab bars that act with the top bars. qu0(2) holds the bottom bars. The right beam
            ' mirrors this with the slab added to its top (qu0(3)), so qu0(0)+qu0(1) and
            ' qu0(2)+qu0(3) are the two sway directions.
            qu0(0) = (dati(1) + dati(18)) * bar_at(i + dati(9)) _
                   * get_bar_ft(kei_mat, dati(9))
            qu0(0) = qu0(0) + dati(3) * bar_at(j + dati(10)) _
                   * get_bar_ft(kei_mat, dati(10), 1)
            qu0(2) = (dati(2) + dati(19)) * bar_at(i + dati(9)) _
                   * get_bar_ft(kei_mat, dati(9))
        End If

        'E
        If type_ind(NF1, 1) > 0 Then
            qu0(1) = (dati(5) + dati(21)) * bar_at(i + dati(11)) _
                   * get_bar_ft(kei_mat, dati(11))
            qu0(3) = (dati(4) + dati(20)) * bar_at(i + dati(11)) _
                   * get_bar_ft(kei_mat, dati(11))
            qu0(3) = qu0(3) + dati(6) * bar_at(j + dati(12)) _
                   * get_bar_ft(kei_mat, dati(12), 1)
        End If

        For i = 0 To 3
            qu0(i) = qu0(i) / 100
        Next

        a1 = 0          'Ž
        a2 = 0          'E

        'Ž
        If type_ind(NF1, 0) > 0 Then
            ' bar_dtf reads these shared fields rather than parameters, so they must be set before
            ' each call.
            dt_s = 0.1 * datf(24)       '¹àÌo[tF[Xiãàj m
            bar_use = dati(9)
            bar_use_s = dati(22)

            ' dt is taken for the top and for the bottom bars, and the larger one is kept; a1 is
            ' only a temporary here.
            Call bar_dtf(dati(1), dati(18), dt, d1, d2)
            Call bar_dtf(dati(2), dati(19), a1, d1, d2)
            If a1 > dt Then dt = a1
            ' My = 0.9·T·(D−dt)/100, then divided by j = 0.875·(D−dt)/100. The depth cancels, so
            ' the result is T × 0.9/0.875: T = 500 gives about 514.3. a1 keeps the left beam's j,
            ' and stays 0 when that beam is absent.
            qt0(0) = 0.9 * qu0(0) * (datf(1) - dt) / 100
            qt0(2) = 0.9 * qu0(2) * (datf(1) - dt) / 100

            a1 = 0.875 * (datf(1) - dt) / 100
            qt0(0) = qt0(0) / a1
            qt0(2) = qt0(2) / a1

            '«»Ãå
            resf(17) = 10 * dt
        End If

        'E
        If type_ind(NF1, 1) > 0 Then
            dt_s = 0.1 * datf(25)       '¹àÌo[tF[Xiãàj m
            bar_use = dati(11)
            bar_use_s = dati(23)

            Call bar_dtf(dati(4), dati(20), dt, d1, d2)
            Call bar_dtf(dati(5), dati(21), a2, d1, d2)
            If a2 > dt Then dt = a2
            qt0(1) = 0.9 * qu0(1) * (datf(4) - dt) / 100
            qt0(3) = 0.9 * qu0(3) * (datf(4) - dt) / 100

            a2 = 0.875 * (datf(4) - dt) / 100
            qt0(1) = qt0(1) / a2
            qt0(3) = qt0(3) / a2

            '«»Ãå
            resf(18) = 10 * dt
        End If

        '»Ý±Ì
        If qt0(0) + qt0(1) > qt0(2) + qt0(3) Then
            resf(12) = qt0(0) + qt0(1)
            resf(19) = qt0(0) * a1
            resf(20) = qt0(1) * a2
        Else
            resf(12) = qt0(2) + qt0(3)
            resf(19) = qt0(2) * a1
            resf(20) = qt0(3) * a2
        End If

        'â½·Ì½Ï
        If a1 < 0.001 Then
            a1 = a2
        ElseIf a2 > 0.001 Then
            a1 = (a1 + a2) / 2
        End If

        'żü·ÌÏ
        If type_ind(NF1, 2) > 0 And type_ind(NF1, 3) > 0 Then
            a2 = (datf(17) + datf(19)) / 2
        ElseIf type_ind(NF1, 2) > 0 Then
            a2 = datf(17) / 2
        Else
            a2 = datf(19) / 2
        End If

        'àο¶
        If type_ind(NF1, 0) > 0 And type_ind(NF1, 1) > 0 Then
            d1 = (datf(13) + datf(15)) / 2
        ElseIf type_ind(NF1, 0) > 0 Then
            d1 = datf(13)
        Else
            d1 = datf(15)
        End If
        'Ît
        If type_ind(NF1, 2) > 0 Then
            d2 = 0.01 * datf(7)
        Else
            d2 = 0.01 * datf(10)
        End If

        ' ξ = j / (H·(1 − D/L)). For example, j = 0.5, H = 1.75, D = 0.7 and L = 7 give 0.5/(1.75
        ' × 0.9) ≈ 0.317.
        resf(13) = a1 / (a2 * (1 - d2 / d1))
        ' resf(24) is the beam-yield design shear, factor × ΣMy/j × (1−ξ); resf(25) is (QL +
        ' n·QE)(1−ξ)/ξ. dati(28) = 1 selects the second. Both are computed so that either can be
        ' printed.
        resf(24) = datf(22) * resf(12) * (1 - resf(13))

        '15.12®
        resf(25) = (datf(29) + datf(27) * datf(28)) * (1 - resf(13)) / resf(13)

        If dati(28) = 1 Then resf(5) = resf(25) Else resf(5) = resf(24)
        '----------------------------------------------------------
        'JγΓÝNeXÑÍ
        Select Case NF1
            ' NF1 picks κA and χ. Case 0 (┼) gives 10 and 1.0. Cases 1 and 2 (├ ┤) give 7 and 0.7.
            ' Cases 3 and 4 (┴ ┬) give 5 and 0.7. The corner types give 3 and 0.4.
            Case 0
                resf(14) = 10
                resf(6) = 1
            Case 1, 2
                resf(14) = 7
                resf(6) = 0.7
            Case 3, 4
                resf(14) = 5
                resf(6) = 0.7
            Case Else
                resf(14) = 3
                resf(6) = 0.4
        End Select

        '----------------------------------------------------------
        'JζA eðvZB
        '
        con_use = datf(23)      'RNèφ
        ' con_fs is fed ten times the strength and its outputs are scaled back by 0.1; only fsc(1)
        ' is used below.
        con_use = 10 * con_use
        con_mat = dati(29)      'RNåèÖ
        Call con_fs(fsc)
        fsc(0) = 0.1 * fsc(0)
        fsc(1) = 0.1 * fsc(1)

        'e»Ý± bj
        '     »ì² ²àÏÊÍNeXÅùßé
        '¹àÍÜÉêàÊ
        If type_ind(NF1, 2) > 0 Then
            ' resf(10) is the column depth, printed later as Dj; a1 is the column width.
            resf(10) = datf(7)      'Εy³Ý»Êf a
            a1 = datf(6)            '         f
        Else
            resf(10) = datf(10)     'Εy³Ý»Êf a
            a1 = datf(9)            '         f
        End If

        ' With exactly one beam, the depth is multiplied by the 0.75 set at the start.
        If type_ind(NF1, 0) + type_ind(NF1, 1) = 1 Then
            resf(10) = datf(21) * resf(10)       '¹IàÝC­µ_È½®
        End If

        ' qu0 is reused here: qu0(0) becomes the beam width, taking the larger width when there
        ' are two beams.
        If type_ind(NF1, 0) + type_ind(NF1, 1) = 2 Then
            'ÜÔè(¯LÔ)8.3.3
            If datf(0) > datf(3) Then qu0(0) = datf(0) Else qu0(0) = datf(3)
        Else
            If type_ind(NF1, 0) = 1 Then
                qu0(0) = datf(0)
            ElseIf type_ind(NF1, 1) = 1 Then
                qu0(0) = datf(3)
            End If
        End If

        ' The column width is raised to at least the beam width, so the overhang below is never
        ' negative.
        If a1 < qu0(0) Then a1 = qu0(0)

        d1 = resf(10) / 4       'Ôè4´àÍªÄ

        ' Each side overhang is the smaller of a quarter of (column width − beam width) and a
        ' quarter of the depth. Width 60, beam 40 and depth 60 give min(5, 15) = 5, so bj = 40 + 5
        ' + 5 = 50.
        If 0.25 * (a1 - qu0(0)) < d1 Then
            qu0(1) = 0.25 * (a1 - qu0(0))   '8.2.2(2)
        Else
            qu0(1) = d1
        End If

        qu0(2) = qu0(1)     '»Ý±¸ÀÞÍzÉÑol[hÈó

        resf(9) = qu0(0) + qu0(1) + qu0(2)

        If type_ind(NF1, 2) > 0 Then
            d2 = datf(7)
        Else
            d2 = datf(10)
        End If

        'bordama[0,1fÌçÝ¼ì³¹é
        resf(11) = 0.1 * resf(14) * (fsc(1) - 0.5) * resf(9) * d2
        resf(15) = fsc(1)

        ' dati(24) = 1 turns on the ultimate-strength check. Without it resf(21) to resf(23) stay
        ' 0 and err_index(1) is not counted.
        If dati(24) = 1 Then
            '----------------------------------------------------------
            'χAÚpâàΌvZB
            If dati(16) = 1 Then
                resf(7) = 1
            Else
                resf(7) = 0.85
            End If

            'xÝÍön
            resf(8) = 0.8 * System.Math.Pow(datf(23), 0.7)

            ' Vju = χ·φ·Fj·bj·Dj; multiplying by 100 and then 0.001 amounts to a factor of 0.1.
            resf(21) = 100 * resf(6) * resf(7) * resf(8) * resf(9) * resf(10)
            resf(21) = 0.001 * resf(21)

            '¹àÚpâà
            If dati(27) = 0 Then
                a1 = 0
                If type_ind(NF1, 0) > 0 Then
                    a1 = a1 + resf(19) * datf(13) / datf(14)
                End If

                If type_ind(NF1, 1) > 0 Then
                    a1 = a1 + resf(20) * datf(15) / datf(16)
                End If

                a2 = datf(17) + datf(19)

                'qc = (ΣMu/ΣL)
                resf(22) = 2 * a1 / a2
                'QDju(2/j)α=1.1 QDju=¼ÚpâàÌ.2{
                resf(23) = 1.1 * (resf(12) - resf(22))
                If resf(23) < 0 Then resf(23) = 0
            Else
                ' Column-yield type: column bar force and moment take the place of the beam
                ' values, and the column lengths and beam spans swap roles. Offset i now follows
                ' bar_maru(3).
                a1 = 0

                If bar_maru(3) = 0 Then
                    i = 0
                Else
                    i = 11  '¹IàÝƵÄ
                End If
                'Ž
                If type_ind(NF1, 2) > 0 Then
                    resf(2) = dati(7) * bar_at(i + dati(13)) _
                            * get_bar_ft(kei_mat, dati(13), 2)

                    ' A zero width marks a round column: only a quarter of the bars count. The width is
                    ' read from datf0, since datf(6) and datf(7) already hold the equal-area side,
                    ' 0.886 × diameter, which is also the lever depth.
                    If datf0(6) < 1 Then
                        resf(2) = 0.25 * resf(2)
                    End If

                    resf(2) = resf(2) / 100
                    dt_s = 0.1 * datf(26)       '¹àÌo[tF[Xiãàj m
                    bar_use = dati(13)
                    bar_use_s = dati(25)

                    ' With n2 = 0, bar_dtf returns its single-layer depth d1.
                    Call bar_dtf(2, 0, dt, d1, d2)

                    a2 = datf(7)
                    If datf(6) < 0.1 Then a2 = 0.886 * a2
                    ' Reuses resf(24) for the column moment. resf(5) has already taken its value
                    ' above, so QDj is not affected.
                    resf(24) = 0.9 * resf(2) * (a2 - dt) / 100
                    'Ž
                    a1 = a1 + resf(24) * datf(17) / datf(18)
                End If

                If type_ind(NF1, 3) > 0 Then
                    resf(3) = dati(8) * bar_at(i + dati(14)) _
                            * get_bar_ft(kei_mat, dati(14), 2)

                    If datf0(9) < 1 Then
                        resf(3) = 0.25 * resf(3)
                    End If

                    resf(3) = resf(3) / 100
                    dt_s = 0.1 * datf(26)       '¹àÌo[tF[Xiãàj m
                    bar_use = dati(14)
                    bar_use_s = dati(26)

                    Call bar_dtf(2, 0, dt, d1, d2)

                    a2 = datf(10)
                    If datf(9) < 0.1 Then a2 = 0.886 * a2
                    resf(25) = 0.9 * resf(3) * (a2 - dt) / 100
                    'Ž
                    a1 = a1 + resf(25) * datf(19) / datf(20)
                End If

                a2 = datf(13) + datf(15)

                'qc = (ΣMu/ΣL)
                resf(22) = 2 * a1 / a2

                'QDju(2/j)α=1.1 QDju=¼ÚpâàÌ.2{
                resf(23) = 1.1 * (resf(2) + resf(3) - resf(22))

                'xÝÍn
                If type_ind(NF1, 2) > 0 Then
                    a1 = datf(7)
                Else
                    a1 = datf(10)
                End If
                '
                If type_ind(NF1, 0) > 0 And type_ind(NF1, 1) > 0 Then
                    If datf(1) > datf(4) Then
                        a2 = datf(1)
                    Else
                        a2 = datf(4)
                    End If
                ElseIf type_ind(NF1, 0) > 0 Then
                    a2 = datf(1)
                Else
                    a2 = datf(4)
                End If
                '
                resf(23) = resf(23) * a1 / a2
                If resf(23) < 0 Then resf(23) = 0
            End If
        End If

        '²ÄÚg©½»èB
        'qve} > resf(5)
        If resf(11) < resf(5) Then err_index(0) = err_index(0) + 1

        If dati(24) = 1 Then
            If resf(21) < resf(23) Then
                err_index(1) = err_index(1) + 1
            End If

        End If

        panel_150 = 1
    End Function

    '      õàÝÌμÝÞì¹àÌo[tF[Xðßé
    Private Sub bar_dtf(ByVal n1 As Integer, ByVal n2 As Integer, ByRef dt As Single, ByRef d1 As Single, ByRef d2 As Single)
        '8įÝ
        Dim i As Single, j As Integer

        ' Offset for gbar when looking up the bar_use_s diameter, set by bar_maru(2); index values
        ' above MAX_RESF read hi_bar_data instead.
        If bar_maru(2) = 0 Then
            j = 0
        Else
            j = 11
        End If

        If bar_use_s > MAX_RESF Then
            i = hi_bar_data(bar_use_s - MAX_RESF, 0)
        Else
            i = gbar(j + bar_use_s)
        End If

        '¹àbóãàwóÊE 
        If bar_maru(1) = 0 Then
            j = 0
        Else
            j = 11
        End If

        'Ε½Ïdt
        d1 = dt_s + 0.1 * (i + 0.5 * gbar(j + bar_use))

        ' Second layer: spacing of at least 31.25 or 1.5 × ybar, plus one more diameter, added to
        ' d1.
        d2 = 1.5 * ybar(j + bar_use)
        If d2 < 31.25 Then d2 = 31.25
        d2 = d1 + 0.1 * (d2 + gbar(j + bar_use))

        ' Weights the two layers by bar count: n1 = 4, n2 = 2, d1 = 6 and d2 = 10 give (24 + 20)/6
        ' ≈ 7.33.
        If n2 > 0 Then
            'Najdt
            dt = (n1 * d1 + n2 * d2) / (n1 + n2)
        Else
            dt = d1
        End If
    End Sub


    ''' <summary>
    ''' Prints records on one page starting from pr_data_count. Returns the index to resume from on
    ''' the next page, or 0 when all records are done or panel_ref fails.
    ''' </summary>
    Private Function panel_180(ByVal g As Graphics) As Integer
        Dim first As Integer, i As Integer, j As Integer
        Dim datf(29) As Single, dati(29) As Integer
        Dim resf(29) As Single, title As String
        Dim kei_mat() As Integer

        ReDim kei_mat(10)
        '/* ­ú­»»ÝðZbg· */
        j = pr_page_count
        first = pr_data_count
        cur_x = origin_x
        cur_y = origin_y
        Call pr_page(g, j)
        Dim col As Integer = 0
        '/* ----- fìÁ ----- */
        j = 0
        ' j counts the records in the current column; after pr_yn records it moves to a second
        ' column, or ends the page when pr_xn is 1 or the second column is full.
        For i = first To counter
            '/* ----- fîñÌÇÝì± ----- */
            If panel_ref(datf, dati, resf, title, kei_mat, i, 1) > 0 Then
                Call panel_181(g, datf, dati, resf, title, kei_mat)
                '/* Î½lÅÌo· */
                j = j + 1
                If i < counter And j = pr_yn Then
                    '/* ----- tÖÌ·Ú ----- */
                    j = 0
                    '/* ---------------------- */
                    If pr_xn = 1 Or col = 1 Then
                        panel_180 = i + 1
                        Exit Function
                    Else
                        col = 1
                    End If
                End If
                Call pr_set_info(col, j)
            Else
                panel_180 = 0
                Exit Function
            End If
        Next
        panel_180 = 0
    End Function


    ' o/* Úâàwi¯Ä				 */
    Private Sub panel_181(ByVal g As Graphics, ByVal datf() As Single, ByVal dati() As Integer, ByVal resf() As Single, ByVal title As String, ByVal kei_mat() As Integer)
        Dim s(3) As String         '
        Dim pr_font As Font         ' tHg
        Dim i As Integer

        'tHg)
        pr_font = New Font(pr_font_name, pr_font_size1)
        '********************************************************
        s(0) = Trim(title)
        Call pr_print1(g, pr_font, 0, 2, s(0))

        'àüÆßüt
        Dim NF1 As Integer
        Dim s_arr(2) As String
        'Õèlàãpik
        NF1 = dati(0) Mod 9
        'Af
        s(0) = "接合部の形式： "
        ' Same shape order as the κA and χ choice in panel_150.
        Select Case NF1
            Case 0
                s(1) = "┼"
            Case 1
                s(1) = "├"
            Case 2
                s(1) = "┤"
            Case 3
                s(1) = "┴"
            Case 4
                s(1) = "┬"
            Case 5
                s(1) = "┌"
            Case 6
                s(1) = "┐"
            Case 7
                s(1) = "└"
            Case 8
                s(1) = "┘"
        End Select
        Call pr_print1(g, pr_font, 1, 2, s(0) + s(1))
        '¢½àÌFÛJ
        s(0) = "左の梁："
        s(2) = ""
        ' Absent members print as a dash with no bar details.
        If type_ind(NF1, 0) = 0 Then
            s(1) = "  －"
        Else
            Call num_out_50(datf(0), s_arr(0))
            s(1) = s_arr(0)
            Call num_out_50(datf(1), s_arr(1))
            s(1) = s(1) + " x" + s_arr(1)

            s(2) = " ( 主筋 上 " + _
                    get_bar_str(dati(1), dati(18), dati(9))
            s(2) = s(2) + " 下 " + _
                    get_bar_str(dati(2), dati(19), dati(9))
            If dati(3) > 0 Then
                s(2) = s(2) + ", スラブ筋 " + _
                    get_bar_str(dati(3), 0, dati(10), 1)
            End If
            s(2) = s(2) + ", dt = " + Format(resf(17), "####0") + " )"
        End If
        '
        Call pr_print1(g, pr_font, 2, 2, s(0) + s(1) + s(2))
        '
        s(0) = "右の梁："
        s(2) = ""
        If type_ind(NF1, 1) = 0 Then
            s(1) = "  －"
        Else
            Call num_out_50(datf(3), s_arr(0))
            s(1) = s_arr(0)
            Call num_out_50(datf(4), s_arr(1))
            s(1) = s(1) + " x" + s_arr(1)

            s(2) = " ( 主筋 上 " + _
                    get_bar_str(dati(4), dati(20), dati(11))
            s(2) = s(2) + " 下 " + _
                    get_bar_str(dati(5), dati(21), dati(11))
            If dati(6) > 0 Then
                s(2) = s(2) + ", スラブ筋 " + _
                    get_bar_str(dati(6), 0, dati(12), 1)
            End If
            s(2) = s(2) + ", dt = " + Format(resf(18), "####0") + " )"
        End If
        '
        Call pr_print1(g, pr_font, 3, 2, s(0) + s(1) + s(2))
        '
        s(0) = "下の柱："
        s(2) = ""
        If type_ind(NF1, 2) = 0 Then
            s(1) = "  －"
        ElseIf datf(6) > 0.001 Then
            Call num_out_50(datf(6), s_arr(0))
            s(1) = s_arr(0)
            Call num_out_50(datf(7), s_arr(1))
            s(1) = s(1) + " x" + s_arr(1)
        Else
            Call num_out_50(datf(7), s_arr(0))
            s(1) = s_arr(0) + "φ"
        End If
        '
        Call pr_print1(g, pr_font, 4, 2, s(0) + s(1) + s(2))
        '
        s(0) = "上の柱："
        s(2) = ""
        If type_ind(NF1, 3) = 0 Then
            s(1) = "  －"
        ElseIf datf(9) > 0.001 Then
            Call num_out_50(datf(9), s_arr(0))
            s(1) = s_arr(0)
            Call num_out_50(datf(10), s_arr(1))
            s(1) = s(1) + " x" + s_arr(1)
        Else
            Call num_out_50(datf(10), s_arr(0))
            s(1) = s_arr(0) + "φ"
        End If
        '
        Call pr_print1(g, pr_font, 5, 2, s(0) + s(1) + s(2))
        '
        For i = 0 To 3
            s(i) = ""
        Next
        If type_ind(NF1, 0) > 0 Then
            s(0) = "左の梁： " + Format(datf(13), "##0.00")
        End If
        If type_ind(NF1, 1) > 0 Then
            s(1) = "右の梁： "
            ' The comma is added only when the left beam was printed before it.
            If type_ind(NF1, 0) > 0 Then s(1) = ", " + s(1)
            s(1) = s(1) + Format(datf(15), "##0.00")
        End If
        If type_ind(NF1, 2) > 0 Then
            s(2) = ", 下の柱： " + Format(datf(17), "##0.00")
        End If
        If type_ind(NF1, 3) > 0 Then
            s(3) = ", 上の柱： " + Format(datf(19), "##0.00")
        End If
        Call pr_print1(g, pr_font, 6, 2, "部材長(m) " + s(0) + s(1) + s(2) + s(3))

        '𿶬Ì^
        If dati(29) = 0 Then s_arr(0) = "Fc" Else s_arr(0) = "Lc"
        '
        s(0) = "コンクリート：" + s_arr(0) + CStr(Int(datf(23) + 0.1))
        '
        s(1) = ", 梁主筋："
        s(2) = ""

        '梢©ãàåèÖðªßé
        Dim m1(), m3() As Integer
        'm1(0)=Ûx m1(1)=XPÕ m3(0)=ûÊÞ¸ÙÌåèÖ ­ú²0
        ReDim m1(1), m3(0)
        ' -1 marks "no member". If one beam is absent it copies the other's grade, and when the
        ' right beam has slab bars, its slab grade replaces the left one's.
        m1(0) = -1
        m1(1) = -1
        m3(0) = -1
        If type_ind(NF1, 0) > 0 Then
            '©
            m1(0) = kei_mat(dati(9))
            '©
            If dati(3) > 0 Then
                'Εy
                m3(0) = kei_mat(dati(10))
            End If
        End If
        '½
        If type_ind(NF1, 1) > 0 Then
            '©
            m1(1) = kei_mat(dati(11))
            '©
            If dati(6) > 0 Then
                'Εy
                m3(0) = kei_mat(dati(12))
            End If
        End If

        If m1(0) = -1 Then m1(0) = m1(1)
        If m1(1) = -1 Then m1(1) = m1(0)
        If bar_maru(1) = 0 Then
            '½·Ïý
            If m1(0) = m1(1) Then
                s(1) = s(1) + bar_m_c(m1(0))
            Else
                s(1) = s(1) + bar_m_c(m1(0)) + "(左)" + _
                            bar_m_c(m1(1)) + "(右)"
            End If
        Else
            'åk(v)
            If bar_maru(6) <> 1 Then
                'SD295
                s(1) = s(1) + bar_m_c(4)
            Else
                'SD345
                s(1) = s(1) + bar_m_c(3)
            End If
        End If

        '»Ý±pì
        If m3(0) <> -1 Then
            s(2) = ", スラブ筋："
            If bar_maru(5) = 0 Then
                'ÏŻˆk¶³±
                s(2) = s(2) + bar_m_c(m3(0))
            Else
                'åkÊÚpÃÞ°Ñðgp
                If bar_maru(6) < 2 Then
                    'SD345
                    s(2) = s(2) + bar_m_c(3)
                Else
                    'SD295
                    s(2) = s(2) + bar_m_c(4)
                End If
            End If
        End If


        Call pr_print1(g, pr_font, 7, 2, s(0) + s(1) + s(2))
        '
        '**************************************************************************
        '
        s(0) = "設計せん断力QDjの算定 : "
        Call num_out_60(resf(5), s_arr(0))
        s(1) = "  QDj  =" + s_arr(0) + "kN"

        '15.11®Ì­µÝè­µbÅQDjßé
        s(1) = s(1) + " ( ξ = " + Format(resf(13), "##0.000")

        ' Uses the same dati(28) choice as panel_150, so the printed formula matches resf(5).
        If dati(28) = 1 Then
            '15.12®
            s(0) = s(0) + "柱のせん断力の割増しによる（RC規準15.12式）"
            Call num_out_00(datf(29), s(2))     'QL
            Call num_out_00(datf(27), s(3))     'QE
            ' An empty string from num_out_00 is shown as 0.
            If s(2) = "" Then s(2) = "0"
            If s(3) = "" Then s(3) = "0"
            s(1) = s(1) + ", QL = " + s(2) + ", QE = " + s(3) + _
                    ", n = " + Format(datf(28), "#0.00") + " )"
        Else
            '15.11
            s(0) = s(0) + "梁の降伏曲げによる（RC規準15.11式）"
            Call num_out_00(resf(12), s(2))
            s(1) = s(1) + ", ΣMy/j = " + s(2) + " )"
        End If

        'pì±
        Call pr_print1(g, pr_font, 9, 2, s(0))
        Call pr_print1(g, pr_font, 10, 2, s(1))
        '
        '**************************************************************************
        '
        Call num_out_60(resf(11), s(1))
        s(0) = "  QAj  =" + s(1) + "kN"
        ' Str puts a leading space before the positive number.
        s(0) = s(0) + " ( κA = " + Str(Int(resf(14) + 0.1))

        Call num_out_22(resf(15), s(1))
        s(0) = s(0) + ", fs = " + Trim(s(1))
        Call num_out_60(10 * resf(9), s(1))
        s(0) = s(0) + ", bj = " + Trim(s(1)) + " )"
        '
        If resf(11) > resf(5) Then
            s(1) = "  >  QDj"
        Else
            s(1) = "  <  QDj"
        End If
        '
        Call pr_print1(g, pr_font, 11, 2, s(0) + s(1))
        '
        '**************************************************************************
        '
        If dati(24) <> 1 Then GoTo Last
        'oÚg©½»èp
        Call pr_print1(g, pr_font, 12, 2, _
            "日本建築学会「靭性保証型耐震設計指針」による終局強度の検討")
        s(0) = "  QDju ="
        Call num_out_60(resf(23), s(2))
        s(2) = s(2) + "kN"
        If dati(27) = 0 Then
            s(1) = " ( 梁降伏型. "
        Else
            s(1) = " ( 柱降伏型. "
        End If
        s(1) = s(1) + " α = 1.1"
        '
        s(1) = s(1) + ", Qcu = " + _
            Format(resf(22), "########0") + " )"
        '
        Call pr_print1(g, pr_font, 13, 2, s(0) + s(2) + s(1))
        '
        s(0) = "  Vju  ="
        Call num_out_60(resf(21), s(2))
        s(0) = s(0) + s(2) + "kN"
        s(1) = " ( χ = " + _
            Format(resf(6), "##0.0")
        s(1) = s(1) + ", φ = " + _
            Format(resf(7), "##0.00")

        s(1) = s(1) + ", Dj = " & Format(10 * resf(10), "#####0") + " )"
        '
        If resf(21) > resf(23) Then
            s(2) = "  >  QDju"
        Else
            s(2) = "  <  QDju"
        End If
        Call pr_print1(g, pr_font, 14, 2, s(0) + s(1) + s(2))
        '
Last:
        ' o/* j
        Call pr_box(g, _
                    0, line_h, _
                    pr_xw * chrx, (pr_yw - 1) * line_h, 1)
        ' The font is created on each call, so it is disposed here.
        pr_font.Dispose()
    End Sub


    '
    '##################################################################################
    '      õàÝÆÚàåêðÖ·
    Private Function get_bar_str(ByVal n1 As Integer, _
                                  ByVal n2 As Integer, _
                                  ByVal nbar As Integer, _
                                  Optional ByVal nSlab As Integer = 0 _
                                  ) As String

        ' Builds a label such as "4/2-" followed by the bar name, meaning 4 bars in the first
        ' layer and 2 in the second. It is empty when n1 is 0. Slab bars take their offset from
        ' bar_maru(5), main bars from bar_maru(1).
        Dim s As String = "", i As Integer = 0

        If nSlab = 0 Then
            'àb¯Ä
            If bar_maru(1) = 1 Then '8řŻIàÝ
                i = 11 '¹IàÝƵÄ
            End If
        Else
            'ÎÊb¯Ä
            If bar_maru(5) = 1 Then
                i = 11 '¹IàÝƵÄ
            End If
        End If

        If n1 > 0 Then
            s = n1
            If n2 > 0 Then s = s & "/" & n2
            s = s & "-" & bar_d_c(i + nbar)
        End If

        Return s
    End Function


    'à¾²øîñaâ¾mF
    Private Function get_bar_ft(ByVal kei_mat() As Integer, _
                                ByVal nBar As Integer, _
                                Optional ByVal nMemb As Integer = 0 _
                                ) As Single

        ' Beam main bars, slab bars and column bars each check their own flag: bar_maru(1), (5) or
        ' (3). When the flag is 0, the row is kei_mat(nBar); otherwise it is row 4 or 5 chosen by
        ' bar_maru(6). The slab branch tests bar_maru(6) < 2 where the others test ≠ 1, so the two
        ' can pick different rows.
        Dim ftt As Single
        ' nMemb 0 means beam main bars, 1 means slab bars, and any other value means column bars.
        ' When the flag is 0, the grade comes from kei_mat; otherwise bar_maru(6) picks row 4 (SR235)
        ' or 5 (SR295) of the set_bar_ft1 table.
        If nMemb = 0 Then
            'à
            If bar_maru(1) = 0 Then
                '»Ý±pàêã
                ftt = bar_ft(kei_mat(nBar), 1)
            Else
                'åkSD295©SD345(SD295)
                If bar_maru(6) <> 1 Then
                    'SD295
                    ftt = bar_ft(5, 1)
                Else
                    'SD345
                    ftt = bar_ft(4, 1)
                End If
            End If
        ElseIf nMemb = 1 Then
            'Î
            If bar_maru(5) = 0 Then
                '»Ý±pàêã
                ftt = bar_ft(kei_mat(nBar), 1)
            Else
                'åkSD295©SD345(SD345)
                If bar_maru(6) < 2 Then
                    'SD345
                    ftt = bar_ft(4, 1)
                Else
                    'SD295
                    ftt = bar_ft(5, 1)
                End If
            End If
        Else
            'ÎÈOiߋȣjictÜÜÅιIàÝj
            'à
            If bar_maru(3) = 0 Then
                '»Ý±pàêã
                ftt = bar_ft(kei_mat(nBar), 1)
            Else
                'åkSD295©SD345(SD295)
                If bar_maru(6) <> 1 Then
                    'SD295
                    ftt = bar_ft(5, 1)
                Else
                    'SD345
                    ftt = bar_ft(4, 1)
                End If
            End If
        End If

        ' Returns column 1 of the chosen bar_ft row.
        Return ftt

    End Function

End Class
