' Checks a reinforced concrete bearing wall with one or two openings and prints the results.
' swall_150 reads geometry and bar choices from datf and dati. It calls swall_151 to find how far
' the effective strip beside each edge of the target opening reaches, and whether it runs into the
' adjoining column or beam. It then fills resf with steel areas, capacities and demands, and
' counts failed checks in err_index. swall_180 prints a page of records, loading each through
' swall_ref and drawing it with swall_181, which reads the same resf and dati slots, so a slot
' moved in one routine must move in all.
Partial Public Class frmWallOpen
    Inherits System.Windows.Forms.Form

    ' **************************************************************************
    '       開口を有する耐力壁の検定 (AIJ Guidline)
    ' **************************************************************************
    Private Function swall_150(ByRef datf() As Single, ByRef dati() As Integer, _
            ByRef resf() As Single, ByVal kei_mat() As Integer) As Integer
        Dim lw As Single, lop As Single, cl As Single, cr As Single
        Dim sb As Single, sf As Single, s0 As Single, s1 As Single
        Dim c1() As Integer, c2() As Integer, c3() As Integer
        Dim lp() As Integer, lm() As Integer, lu() As Integer, ld() As Integer
        Dim cpl As Single, cpr As Single, cpdl As Single, cpdr As Single
        Dim q As Single, qsb As Single, qsf As Single, qss As Single, qst As Single
        Dim qs As Single, qt As Single
        Dim sl As Single, sr As Single, sdl As Single, sdr As Single
        Dim qpl As Single, qpr As Single
        Dim slm As Single, srm As Single, sum As Single, sdm As Single
        Dim i As Integer, sp As Integer
        Dim as0 As Single
        Dim tt As Single, spt As Single, ptt As Single, nts As Integer
        Dim dts As Single, nps As Single, spl As Single, spr As Single, spu As Single
        Dim i_c As Integer, j_c As Single
        Dim ii As Single, opl(1) As Integer, opr(1) As Integer, opd(1) As Integer, opu(1) As Integer
        Dim t1 As Integer, t2 As Integer, tcpl As Single, tcpr As Single
        Dim w2t As Single, qto As Single

        Const pt = 0.002

        ' Clears error counters, results, the four effective widths and the twelve side/row flags;
        ' later steps only set entries, so values from a previous record would otherwise leak into
        ' this one.
        For i = 0 To 9
            err_index(i) = 0
        Next i
        For i = 0 To Rn
            resf(i) = 0
        Next i
        For i = 20 To 23
            datf(i) = 0
        Next i
        For i = 25 To 36
            dati(i) = 0
        Next i

        ' Clear span is the span less half of each column depth, e.g. 6000 - 0.5*(600+600) = 5400;
        ' lop is the story height less the upper beam depth datf(5).
        lw = datf(1) - 0.5 * (datf(3) + datf(4))
        lop = datf(2) - datf(5)

        '開口を計算対象に選んだ場合
        If dati(19) = 1 Then
            ' With one opening (dati(19)=1) the second opening is passed as zeros. Each opening
            ' goes in as left offset, width, bottom offset, height, i.e. datf(8), datf(6),
            ' datf(9), datf(7) for the first set.
            Call swall_151(lw, lop, datf(3), datf(4), datf(18), datf(5), _
                    dati(19), datf(8), datf(6), datf(9), datf(7), 0, 0, 0, 0, _
                    opl, opr, opd, opu)
        Else
            ' dati(21) picks which of the two stored openings is checked; the other is passed
            ' second and only shortens the effective widths.
            If dati(21) = 0 Then
                Call swall_151(lw, lop, datf(3), datf(4), datf(18), datf(5), _
                        dati(19), datf(8), datf(6), datf(9), datf(7), datf(12), datf(10), datf(13), datf(11), _
                        opl, opr, opd, opu)
            Else
                Call swall_151(lw, lop, datf(3), datf(4), datf(18), datf(5), _
                        dati(19), datf(12), datf(10), datf(13), datf(11), datf(8), datf(6), datf(9), datf(7), _
                        opl, opr, opd, opu)
            End If
        End If
        ' Only the wall part of each effective width is kept, in the order left, right, up, down;
        ' the printout shows it beside the wall-bar areas.
        datf(20) = opl(0)
        datf(21) = opr(0)
        datf(22) = opu(0)
        datf(23) = opd(0)

        ' Per side: wall bars count when the wall part is wider than one bar spacing (vertical
        ' spacing dati(3) left/right, horizontal spacing dati(1) up/down); opening bars count when
        ' the strip stays inside the wall; main bars count when it reaches the member. Flags are
        ' 25-27 left, 28-30 right, 31-33 up, 34-36 down.
        If opl(0) > 0 Then
            If opl(0) > dati(3) Then
                dati(26) = 1
            End If
            If opl(1) = 0 Then
                dati(25) = 1
            End If
        End If
        If opl(1) > 0 Then
            dati(27) = 1
        End If

        If opr(0) > 0 Then
            If opr(0) > dati(3) Then
                dati(29) = 1
            End If
            If opr(1) = 0 Then
                dati(28) = 1
            End If
        End If
        If opr(1) > 0 Then
            dati(30) = 1
        End If

        If opu(0) > 0 Then
            If opu(0) > dati(1) Then
                dati(32) = 1
            End If
            If opu(1) = 0 Then
                dati(31) = 1
            End If
        End If
        If opu(1) > 0 Then
            dati(33) = 1
        End If

        If opd(0) > 0 Then
            If opd(0) > dati(1) Then
                dati(35) = 1
            End If
            If opd(1) = 0 Then
                dati(34) = 1
            End If
        End If
        If opd(1) > 0 Then
            dati(36) = 1
        End If


        ' resf(0) is the span plus half of each column depth, used as l; resf(1) is the design
        ' shear Qd.
        resf(0) = datf(1) + 0.5 * (datf(3) + datf(4))
        resf(1) = datf(16) * datf(17)
        Call set_bar_ft1(bar_ft)
        ' Maps the horizontal bar index dati(0) to a kei_mat slot: 0-1 give 0, 2-3 give 1, 4-5
        ' give 2, and from 6 on dati(0)-3, e.g. 7 gives 4. The same mapping is then applied to the
        ' vertical bar index dati(2); as0 and j_c are the horizontal and vertical wall bar
        ' strengths scaled by 0.1.
        If bar_maru(5) = 0 Then
            If dati(0) < 2 Then
                i_c = 0
            ElseIf dati(0) < 4 Then
                i_c = 1
            ElseIf dati(0) < 6 Then
                i_c = 2
            Else
                i_c = dati(0) - 3
            End If
            sp = 0
            as0 = 0.1 * bar_ft(kei_mat(i_c), 1)
            If dati(2) < 2 Then
                i_c = 0
            ElseIf dati(2) < 4 Then
                i_c = 1
            ElseIf dati(2) < 6 Then
                i_c = 2
            Else
                i_c = dati(2) - 3
            End If
            j_c = 0.1 * bar_ft(kei_mat(i_c), 1)
        Else    'テーブットル
            ' In the other bar system both wall bar strengths come from one bar_si entry chosen by
            ' bar_maru(6), and areas are read from atf 9 entries further on.
            If bar_maru(6) < 2 Then
                j_c = 0.1 * bar_si(10)
            Else
                j_c = 0.1 * bar_si(12)
            End If
            as0 = j_c
            sp = 9
        End If
        ' i_c is reused as the layer count: 2 for double layers (printed "2-"), otherwise 1.
        If dati(18) = 0 Then i_c = 2 Else i_c = 1
        tt = 100.0 * i_c * atf(sp + dati(0))
        spt = 100.0 * i_c * atf(sp + dati(2))

        ' Bar ratio is area over thickness times spacing. Example: two layers with an atf entry of
        ' 0.71 give tt = 142; thickness 150 and spacing 200 give 142/30000 = 0.0047, printed as
        ' 0.47%.
        resf(2) = tt / (datf(0) * dati(1))
        resf(3) = spt / (datf(0) * dati(3))

        ' Strengths of the vertical (dati(5)), horizontal (dati(7)) and diagonal (dati(9)) opening
        ' bars; in the other bar system all three take the wall bar strength and bar_at is offset
        ' by 11.
        If bar_maru(5) = 0 Then
            ii = 0.1 * bar_ft(kei_mat(dati(5)), 1)
            spl = 0.1 * bar_ft(kei_mat(dati(7)), 1)
            spr = 0.1 * bar_ft(kei_mat(dati(9)), 1)
        Else
            ii = j_c
            spl = j_c
            spr = j_c
            sp = 11
        End If
        ' Area is count times bar area times 100: ptt vertical, tcpl horizontal, tcpr diagonal
        ' opening bars, later copied to resf(38..40) for printing.
        ptt = 100.0 * dati(4) * bar_at(sp + dati(5))
        tcpl = 100.0 * dati(6) * bar_at(sp + dati(7))
        tcpr = 100.0 * dati(8) * bar_at(sp + dati(9))

        ' Column main bars follow the bar system of bar_maru(3) and beam main bars that of
        ' bar_maru(1), independent of the wall bars.
        If bar_maru(3) = 0 Then
            cpl = 0.1 * bar_ft(kei_mat(dati(11)), 1)
            cpr = 0.1 * bar_ft(kei_mat(dati(13)), 1)
        Else
            If bar_maru(6) = 1 Then
                cpl = 0.1 * bar_si(10)
            Else
                cpl = 0.1 * bar_si(12)
            End If
            cpr = cpl
        End If
        If bar_maru(1) = 0 Then
            cpdl = 0.1 * bar_ft(kei_mat(dati(15)), 1)
            cpdr = 0.1 * bar_ft(kei_mat(dati(17)), 1)
        Else
            If bar_maru(6) = 1 Then
                cpdl = 0.1 * bar_si(10)
            Else
                cpdl = 0.1 * bar_si(12)
            End If
            cpdr = cpdl
        End If

        ' sl and sr are the left and right column bar areas, sum the lower beam (dati(14),
        ' dati(15)) and sdm the upper beam (dati(16), dati(17)).
        If bar_maru(3) = 0 Then sp = 0 Else sp = 11
        sl = 100.0 * dati(10) * bar_at(sp + dati(11))
        sr = 100.0 * dati(12) * bar_at(sp + dati(13))
        If bar_maru(1) = 0 Then sp = 0 Else sp = 11
        sum = 100.0 * dati(14) * bar_at(sp + dati(15))
        sdm = 100.0 * dati(16) * bar_at(sp + dati(17))


        '**************** 計算開始 ****************

        If dati(25) > 0 Then
            ' Each flagged cell stores an area in resf(10+2m+6k) and its force 0.001*area*strength
            ' in the next slot, m being the row (opening, wall, main bars) and k the side;
            ' unflagged slots stay zero from the reset.
            resf(10) = ptt
            resf(11) = 0.001 * ptt * ii
        End If
        If dati(26) > 0 And datf(20) > 0.001 Then
            ' Counts whole bar spacings inside the wall part. Example: width 450 and spacing 200
            ' give t1 = 2, so the area is 2*spt.
            t1 = Int(datf(20) / dati(3))
            resf(12) = t1 * spt
            resf(13) = 0.001 * j_c * resf(12)   '旧式 一様応力を壁筋は仮定しても、開口補強は外力でカバーするとのこと。
        End If
        If dati(27) > 0 Then
            resf(14) = sl
            resf(15) = 0.001 * sl * cpl
        End If
        If dati(28) > 0 Then
            resf(16) = ptt
            resf(17) = 0.001 * ptt * ii
        End If
        If dati(29) > 0 And datf(21) > 0.001 Then
            t1 = Int(datf(21) / dati(3))
            resf(18) = t1 * spt
            resf(19) = 0.001 * j_c * resf(18)
        End If
        If dati(30) > 0 Then
            resf(20) = sr
            resf(21) = 0.001 * sr * cpr
        End If

        ' Above and below the opening the horizontal opening bars (tcpl, spl) and the horizontal
        ' wall bars (tt, as0) are used instead of vertical ones.
        If dati(31) > 0 Then
            resf(22) = tcpl
            resf(23) = 0.001 * tcpl * spl
        End If
        If dati(32) > 0 And datf(22) > 0.001 Then
            t1 = Int(datf(22) / dati(1))
            resf(24) = t1 * tt
            resf(25) = 0.001 * as0 * resf(24)
        End If
        If dati(33) > 0 Then
            resf(26) = sdm
            resf(27) = 0.001 * sdm * cpdr
        End If
        If dati(34) > 0 Then
            resf(28) = tcpl
            resf(29) = 0.001 * tcpl * spl
        End If
        If dati(35) > 0 And datf(23) > 0.001 Then
            t1 = Int(datf(23) / dati(1))
            resf(30) = t1 * tt
            resf(31) = 0.001 * as0 * resf(30)
        End If
        If dati(36) > 0 Then
            resf(32) = sum
            resf(33) = 0.001 * sum * cpdl
        End If

        ' sdl and sdr are the target opening's width lo and height ho, from the set dati(21)
        ' chose.
        If dati(21) = 0 Then
            sdl = datf(6)
            sdr = datf(7)
        Else
            sdl = datf(10)
            sdr = datf(11)
        End If
        ' Corner demand Qd*(lo+ho)/(2.8284*l), 2.8284 being twice root 2. Example: lo=1000,
        ' ho=800, Qd=500, l=6000 give 900000/16970, about 53.
        resf(5) = (sdl + sdr) * resf(1) / (2.8284 * resf(0))
        resf(6) = 0.001 * tcpr * spr
        ' Each corner capacity is the diagonal bar force plus 0.707 of the forces on its two
        ' adjoining sides: 34 left+up, 35 left+down, 36 right+up, 37 right+down.
        resf(34) = resf(11) + resf(13) + resf(15) + resf(23) + resf(25) + resf(27)
        resf(34) = resf(6) + 0.707 * resf(34)
        resf(35) = resf(11) + resf(13) + resf(15) + resf(29) + resf(31) + resf(33)
        resf(35) = resf(6) + 0.707 * resf(35)
        resf(36) = resf(17) + resf(19) + resf(21) + resf(23) + resf(25) + resf(27)
        resf(36) = resf(6) + 0.707 * resf(36)
        resf(37) = resf(17) + resf(19) + resf(21) + resf(29) + resf(31) + resf(33)
        resf(37) = resf(6) + 0.707 * resf(37)

        ' The weakest of the four corners is the capacity compared with resf(5).
        resf(45) = resf(34)
        For i = 35 To 37
            If (resf(45) > resf(i)) Then resf(45) = resf(i)
        Next i

        resf(38) = ptt
        resf(39) = tcpl
        resf(40) = tcpr
        ' Demand moment beside the opening, 0.001*Qd*ho/2.
        resf(41) = 0.001 * resf(1) * sdr / 2
        ' Capacity over l less lop: vertical opening bars plus 0.707 of the diagonals, plus wall
        ' bars as t*s1^2*ps*fy/(4*(nts+1)), all scaled by 1e-6.
        s1 = resf(0) - datf(14)
        qto = 0.000001 * s1 * (0.707 * tcpr * spr + ptt * ii)
        ' nts becomes 2 when both openings exist and their widths together exceed lop, giving a
        ' divisor of 12 instead of 8.
        nts = 1
        If dati(19) = 2 Then
            If datf(6) + datf(10) > datf(14) Then nts = 2
        End If
        qt = 0.000001 * datf(0) * s1 * s1 * resf(3) * j_c / (4 * (nts + 1))
        resf(42) = qto + qt
        ' Demand moment above and below, 0.001*Qd*lo*h/(2*l), h being the story height.
        resf(43) = 0.001 * resf(1) * sdl * datf(2) / (2 * resf(0))
        ' Same form over the height less hop, with horizontal opening and wall bars, but the
        ' divisor is 4*nts, so 4, 8 or 12.
        s1 = datf(2) - datf(15)
        qto = 0.000001 * s1 * (0.707 * tcpr * spr + tcpl * spl)
        nts = 1
        If dati(19) = 2 Then
            If datf(7) + datf(11) > datf(15) Then nts = 2
        End If
        ' dati(20)=1 is printed as a single-layer wall with no wall on the floor below; it adds
        ' one to nts.
        If (dati(20) = 1) Then
            nts = nts + 1
        End If
        qt = 0.000001 * datf(0) * s1 * s1 * resf(2) * as0 / (4 * nts)
        resf(44) = qto + qt


        '許容量の判定
        If resf(45) < resf(5) Then
            ' One count per failed check (corner, side moment, top/bottom moment), so err_index(0)
            ' runs from 0 to 3.
            err_index(0) += 1
        End If
        If resf(42) < resf(41) Then
            err_index(0) += 1
        End If
        If resf(44) < resf(43) Then
            err_index(0) += 1
        End If

        '計算範囲の制限
        If dati(5) < 1 Or dati(7) < 1 Or dati(9) < 1 Then
            err_index(1) += 1 '補強筋が見つからない
        End If
        If dati(18) = 0 Then '複配筋の場合
            If dati(4) < 2 Or dati(6) < 2 Or dati(8) < 2 Then
                err_index(2) += 1 '補強筋が２本以下
            End If
        End If

        ' Always returns 1; callers read the outcome from err_index.
        swall_150 = 1
    End Function

    ''' <summary>
    ''' Finds the effective width at each edge of the first opening into two-element arrays: index 0
    ''' is the part in the wall, index 1 the part reaching into the column or beam. Parameters are
    ''' Integer, so Single arguments are converted on the call.
    ''' </summary>
    Private Sub swall_151(ByVal lw As Integer, ByVal hw As Integer, ByVal cl As Integer, ByVal cr As Integer, _
            ByVal gd As Integer, ByVal gu As Integer, ByVal nop As Integer, _
            ByVal a1 As Integer, ByVal b1 As Integer, ByVal c1 As Integer, ByVal d1 As Integer, _
            ByVal a2 As Integer, ByVal b2 As Integer, ByVal c2 As Integer, ByVal d2 As Integer, _
            ByRef el() As Integer, ByRef er() As Integer, ByRef ed() As Integer, ByVal eu() As Integer)
        Dim i As Integer, dl As Integer, dw As Integer
        For i = 0 To 1
            el(i) = 0
            er(i) = 0
            ed(i) = 0
            eu(i) = 0
        Next i

        ' left
        dl = (a1 + cl) \ 2
        ' Width is half of wall strip plus member depth, capped at 500. Example: a1=300, cl=600
        ' give 450, so el = (300, 150); a1=800 gives 700, capped to 500, so el = (500, 0).
        If dl > 500 Then dl = 500
        If a1 > dl Then
            el(0) = dl
        Else
            el(0) = a1
            el(1) = dl - a1
        End If
        ' right
        dw = lw - a1 - b1
        ' The strip right of the opening is lw less offset and width, floored at zero so the width
        ' then comes from the column depth alone.
        If dw < 0 Then dw = 0
        dl = (dw + cr) \ 2
        If dl > 500 Then dl = 500
        If dw > dl Then
            er(0) = dl
        Else
            er(0) = dw
            er(1) = dl - dw
        End If
        ' down
        dl = (c1 + gd) \ 2
        If dl > 500 Then dl = 500
        If c1 > dl Then
            ed(0) = dl
        Else
            ed(0) = c1
            ed(1) = dl - c1
        End If
        ' Up
        dw = hw - c1 - d1
        ' Up uses hw and the upper beam depth gu in the same way.
        If dw < 0 Then dw = 0
        dl = (dw + gu) \ 2
        If dl > 500 Then dl = 500
        If dw > dl Then
            eu(0) = dl
        Else
            eu(0) = dw
            eu(1) = dl - dw
        End If

        ' When the second opening lies beside the first and their extents overlap in the other
        ' direction, that side's width becomes half the gap as written, capped at 500, all in the
        ' wall. Example: a1=1400, a2=600 with overlapping heights give el = (400, 0).
        If nop > 1 Then
            If a1 > a2 Then
                If c1 <= c2 + d2 Then
                    If c1 + d1 >= c2 Then
                        dl = (a1 - a2) \ 2
                        If dl > 500 Then dl = 500
                        el(0) = dl
                        el(1) = 0
                    End If
                End If
            End If
            ' Right applies when the first opening's right edge lies left of the second opening's
            ' left edge.
            If a1 + b1 < a2 Then
                If c1 <= c2 + d2 Then
                    If c1 + d1 >= c2 Then
                        dl = (a2 - a1 - b1) \ 2
                        If dl > 500 Then dl = 500
                        er(0) = dl
                        er(1) = 0
                    End If
                End If
            End If
            ' Vertical cases use bottom offsets and heights with the horizontal overlap test.
            If c1 > c2 Then
                If a1 <= a2 + b2 Then
                    If a1 + b1 >= a2 Then
                        dl = (c1 - c2) \ 2
                        If dl > 500 Then dl = 500
                        ed(0) = dl
                        ed(1) = 0
                    End If
                End If
            End If
            If c1 + d1 < c2 Then
                If a1 <= a2 + b2 Then
                    If a1 + b1 >= a2 Then
                        dl = (c2 - c1 - d1) \ 2
                        If dl > 500 Then dl = 500
                        eu(0) = dl
                        eu(1) = 0
                    End If
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Prints records from pr_data_count onward, filling pr_yn rows per column and a second column
    ''' when pr_xn allows; returns the first record not printed, or 0 when all are done or a record
    ''' fails to load.
    ''' </summary>
    Private Function swall_180(ByVal g As System.Drawing.Graphics) As Integer
        Dim i As Integer, n As Integer
        Dim datf(29) As Single, dati(39) As Integer
        Dim resf(49) As Single, title As String, kei_mat(10) As Integer
        Dim page As Integer, first As Integer
        page = pr_page_count
        first = pr_data_count

        cur_x = origin_x
        cur_y = origin_y
        Call pr_page(g, page)

        Dim col As Integer, row As Integer
        col = 0
        row = 0

        ' Example: pr_yn=3, pr_xn=2, first=1: records 1-3 fill column 0, 4-6 column 1, and 7 is
        ' returned.
        For i = first To counter
            n = swall_ref(datf, dati, resf, title, kei_mat, i, 1)
            If n > 0 Then
                Call swall_181(g, datf, dati, resf, title, kei_mat)
                row += 1
                ' The check i < counter keeps the last record from ending the page.
                If i < counter And row = pr_yn Then
                    row = 0
                    If pr_xn = 1 Or col = 1 Then
                        Return i + 1
                    End If
                    col = 1
                End If
                ' Sets the position of the next block after each printed record.
                Call pr_set_info(col, row)
            Else
                Return 0
            End If
        Next i
        Return 0
    End Function
    ''' <summary>
    ''' Draws one record: input summary, a table of areas per side, then the three checks with their
    ''' demands.
    ''' </summary>
    Private Sub swall_181(ByVal g As System.Drawing.Graphics, ByVal datf() As Single, ByVal dati() As Integer, _
            ByVal resf() As Single, ByVal title As String, ByVal kei_mat() As Integer)
        Dim i As Integer
        Dim st(5) As String
        Dim f1 As New System.Drawing.Font(pr_font_name, pr_font_size1)
        Dim si_h As Single, si_w As Single, sp_wt As Single
        Dim ts As String

        Call pr_print1(g, f1, 0, 2, title)

        si_h = 2
        si_w = si_h
        st(0) = "スパン長 " & Format(0.001 * datf(1), "##0.00") & "m"
        st(1) = ", 階高 " & Format(0.001 * datf(2), "##0.00") & "m"
        st(2) = ", 柱せい 左 " & Format(datf(3), "#####0 右 ") & Format(datf(4), "#####0")
        st(3) = ", 梁せい 上 " & Format(datf(5), "#####0 下 ") & Format(datf(18), "#####0")
        Call pr_print1(g, f1, 1, si_w, st(0) & st(1) & st(2) & st(3) & st(4))
        st(0) = "壁厚 " & Format(datf(0), "####0")
        ' Wall bar names use kei offset 0 or 9, matching the atf offset in swall_150; opening and
        ' main bars use bar_d_c offset 0 or 11.
        If bar_maru(5) = 0 Then
            i = 0
        Else
            i = 9
        End If
        If dati(18) = 0 Then ts = "2-" Else ts = "1-"
        st(1) = ", 縦筋 " & ts & Trim(kei(i + dati(2))) & "@" & Format(dati(3), "####0")
        st(1) = st(1) & " ( ps = " & Format(100.0 * resf(3), "##0.00") & "% )"
        st(2) = ", 横筋 " & ts & Trim(kei(i + dati(0))) & "@" & Format(dati(1), "####0")
        st(2) = st(2) & " ( ps = " & Format(100.0 * resf(2), "##0.00") & "% )"
        Call pr_print1(g, f1, 2, si_w, st(0) & st(1) & st(2))

        If bar_maru(5) = 0 Then
            i = 0
        Else
            i = 11
        End If

        st(0) = "開口補強筋 縦筋 " & dati(4) & "-" & bar_d_c(i + dati(5))
        st(0) = st(0) & " ( A = " & Format(resf(38), "#####0") & " )"
        st(1) = ", 横筋 " & dati(6) & "-" & bar_d_c(i + dati(7))
        st(1) = st(1) & " ( A = " & Format(resf(39), "#####0") & " )"
        st(2) = ", 斜め筋 " & dati(8) & "-" & bar_d_c(i + dati(9))
        st(2) = st(2) & " ( A = " & Format(resf(40), "#####0") & " )"
        Call pr_print1(g, f1, 3, si_w, st(0) & st(1) & st(2))


        If bar_maru(3) = 0 Then
            i = 0
        Else
            i = 11
        End If
        st(0) = "開口部の耐力に算入可能な主筋  左の柱 " & dati(10) & "-" & bar_d_c(i + dati(11))
        st(0) = st(0) & "  右の柱 " & dati(12) & "-" & bar_d_c(i + dati(13))
        If bar_maru(1) = 0 Then
            i = 0
        Else
            i = 11
        End If
        st(1) = ", 上の梁 " & dati(16) & "-" & bar_d_c(i + dati(17))
        st(1) = st(1) & "  下の梁 " & dati(14) & "-" & bar_d_c(i + dati(15))
        Call pr_print1(g, f1, 4, si_w, st(0) & st(1))

        ' Same target choice as swall_150: datf(6..9) when one opening or dati(21)=0, else
        ' datf(10..13), printed as lo, ho, l1, h1.
        For i = 0 To 3
            If dati(19) = 1 Or dati(21) = 0 Then
                Call num_out_50(datf(6 + i), st(i))
            Else
                Call num_out_50(datf(10 + i), st(i))
            End If
        Next i
        st(0) = "計算対象とする開口の形状  lo = " & st(0)
        st(1) = ", ho = " & st(1)
        st(2) = ", l1 = " & st(2)
        st(3) = ", h1 = " & st(3)
        Call pr_print1(g, f1, 5, si_w, st(0) & st(1) & st(2) & st(3))

        If dati(19) = 1 Then
            Call pr_print1(g, f1, 6, si_w, "計算対象以外の開口 : なし")
        Else
            ' The other opening uses the opposite set.
            For i = 0 To 3
                If dati(21) = 1 Then
                    Call num_out_50(datf(6 + i), st(i))
                Else
                    Call num_out_50(datf(10 + i), st(i))
                End If
            Next i
            st(0) = "計算対象以外の開口の形状  lo = " & st(0)
            st(1) = ", ho = " & st(1)
            st(2) = ", l1 = " & st(2)
            st(3) = ", h1 = " & st(3)
            Call pr_print1(g, f1, 6, si_w, st(0) & st(1) & st(2) & st(3))
        End If

        st(0) = "→ l = " & Format(resf(0), "#####0")
        st(1) = ", lop = " & Format(datf(14), "#####0")
        st(2) = ", hop = " & Format(datf(15), "#####0")
        st(3) = ", Qd = " & Format(datf(17), "#0.00") & " x " & Format(datf(16), "#####0")
        st(3) = st(3) & " = " & Format(resf(1), "#####0") & "kN"
        Call pr_print1(g, f1, 7, si_w + 2, st(0) & st(1) & st(2) & st(3))

        Call pr_print1(g, f1, 8, si_w, "開口部の耐力に算入する鉄筋断面積(mm2)")
        Call pr_print4(g, f1, 9, si_w + 23, "開口左側", si_w + 39, "開口右側", _
                si_w + 55, "開口上側", si_w + 71, "開口下側")

        Call pr_print1(g, f1, 10, si_w + 2, "開口補強筋")
        Call pr_print1(g, f1, 11, si_w + 2, "壁筋 (壁の有効幅)")
        Call pr_print1(g, f1, 12, si_w + 2, "柱または梁の主筋")
        Dim m As Integer, k As Integer
        ' Rows m (opening, wall, main bars) and columns k (left, right, up, down) read flag
        ' dati(25+m+3k) and area resf(10+2m+6k), the layout swall_150 writes; unflagged cells
        ' print a dash and wall cells add the width datf(20+k).
        For m = 0 To 2
            For k = 0 To 3
                i = 25 + m + 3 * k
                If dati(i) > 0 Then
                    Call num_out_50(resf(10 + 2 * m + 6 * k), st(k))
                    If m = 1 Then
                        st(k) = st(k) & " (" & Format(datf(20 + k), "####0") & ")"
                    End If
                Else
                    st(k) = "  -  "
                End If
            Next k
            Call pr_print4(g, f1, 10 + m, si_w + 22, st(0), si_w + 38, st(1), _
                        si_w + 54, st(2), si_w + 70, st(3))
        Next m

        Call num_out_60(resf(45), ts)
        st(0) = "開口隅角部の付加斜張力に関する耐力  " & ts
        If resf(45) > resf(5) Then
            st(1) = " > "
        Else
            st(1) = " < "
        End If
        st(1) = st(1) & Format(resf(5), "#####0") & "kN"
        Call pr_print1(g, f1, 13, si_w, st(0) & st(1))
        ' Corner capacities in the order upper-left, lower-left, upper-right, lower-right, as set
        ' in resf(34..37).
        For i = 0 To 3
            st(i) = Format(resf(34 + i), "#####0")
        Next i
        st(0) = "各隅角部における耐力  左上 " & st(0)
        st(1) = ", 左下 " & st(1)
        st(2) = ", 右上 " & st(2)
        st(3) = ", 右下 " & st(3)
        Call pr_print1(g, f1, 14, si_w + 2, st(0) & st(1) & st(2) & st(3))

        Call num_out_60(resf(42), ts)
        st(0) = "開口左右の付加曲げモーメントに関する耐力  " & ts
        If resf(42) > resf(41) Then
            st(1) = " > "
        Else
            st(1) = " < "
        End If
        st(1) = st(1) & Format(resf(41), "#####0") & "kN･m"
        Call pr_print1(g, f1, 15, si_w, st(0) & st(1))
        Call num_out_60(resf(44), ts)
        st(0) = "開口上下の付加曲げモーメントに関する耐力  " & ts
        If resf(44) > resf(43) Then
            st(1) = " > "
        Else
            st(1) = " < "
        End If
        st(1) = st(1) & Format(resf(43), "#####0") & "kN･m"
        If dati(20) = 1 Then
            st(1) = st(1) & " ( 下階に壁がない単層壁とする )"
        End If
        Call pr_print1(g, f1, 16, si_w, st(0) & st(1))

        ' Frames the record block; the font is released after drawing.
        Call pr_box(g, 0, line_h, pr_xw * chrx, (pr_yw - 1) * line_h, 1)
        f1.Dispose()

    End Sub

End Class
