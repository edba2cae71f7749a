' Runs a column check for the snow case on two rows, 0 and 1, one per axis of the column.
' col_150_snow copies and normalises the input and builds a load table per row. It then calls
' col_151 for the capacities of the section described by datf2, col_152 for concrete and bar
' limits and how they combine with axial force, and col_153, and turns the results into ratios.
' The helpers share data only through the arrays passed by reference (resf, wk2 as stress, wk3 as
' wk0, wk as wk1) and through class-level fields such as stl_mat, con_use, bar_use, bar_ft and
' snow_case. col_151 must therefore run before col_152, and those fields must be set first.
' Results go to fixed column slots of resf rows 0 and 1, which every helper uses by the same
' index.
Partial Public Class frmColSRC
    Inherits System.Windows.Forms.Form

#Region " ローカル変数の宣言 "
#End Region

#Region " 定数（一般解析） "

#End Region

#Region " 一般解析（積雪時） "
    ''' <summary>
    ''' Returns 0 when the check stops early because a size stored by col_151 in wk3 exceeds the
    ''' matching size in wk, and 1 otherwise. dati1 is changed in place for the caller, and datf10
    ''' only at indices 2 and 17 at the end; maxmq is passed through to col_153.
    ''' </summary>
    Private Function col_150_snow(ByRef datf10() As Single, ByRef datf2(,) As Single, ByRef dati1() As Integer, ByRef dati2() As Integer, ByRef resf(,) As Single, ByRef opt() As Integer, ByRef ud() As Integer, ByRef kei_mat() As Integer, ByVal maxmq(,) As Single) As Integer

        Dim j As Integer, it As Integer
        Dim wk2(1, 7) As Single, wk3(1, 6) As Single, wk(1, 5) As Single
        ' Works on a copy, so the symmetry and factor overrides below do not reach the caller's
        ' datf10.
        Dim datf1() As Single
        ReDim datf1(Dn1max)
        For j = 0 To Dn1max
            datf1(j) = datf10(j)
        Next
        ' With opt(0)=1, offset 0 of each 15-wide row takes the value at offset 1 (index 1 into 0,
        ' 16 into 15), so the two values become equal.
        If opt(0) = 1 Then     '対称配筋・断面二次モーメント
            datf1(0) = datf1(1)
            datf1(15) = datf1(16)
        End If
        ' Forcing datf1(32) to 1 keeps col_151 from scaling f40, since its test is datf1(32) <
        ' 0.999.
        datf1(32) = 1

        ' calc_opt1 starts at 0 here, so the ratio merge near the end only happens if a later call
        ' sets it to 1.
        calc_opt1 = 0

        ' Every result slot 0..Rn of both rows starts at zero; several branches of col_152 leave
        ' slots untouched, and those then report 0.
        For j = 0 To 1
            For it = 0 To Rn
                resf(j, it) = 0
            Next
        Next

        ' Each row of dati1 is 7 wide: the first two counts are raised to at least 2, and a zero
        ' in the third becomes 100. Example: dati1(7)=1 becomes 2.
        For j = 0 To 1
            If dati1(j * 7) < 2 Then dati1(j * 7) = 2
            If dati1(j * 7 + 1) < 2 Then dati1(j * 7 + 1) = 2
            If dati1(j * 7 + 2) = 0 Then dati1(j * 7 + 2) = 100
        Next
        ' With opt(0)=1 both rows take the larger count, so a 3 and a 5 both become 5.
        If opt(0) = 1 Then
            If dati1(0) > dati1(7) Then
                it = dati1(0)
            Else
                it = dati1(7)
            End If
            dati1(0) = it
            dati1(7) = it
        End If

        Dim jj As Integer
        Dim m As Integer

        '-----------------------------------------------------------------------
        ' データの設定
        '-----------------------------------------------------------------------

        For j = 0 To 1
            ' wk2 row j is filled only when ud(j) <> -1, from datf1 offsets 3..8 and 14 of that
            ' row. Slots 1 and 2 are the sum and difference of offsets 3 and 4; col_152 reads slot
            ' 0 as the long-term axial force and slots 1 and 2 as the two short-term ones.
            For it = 0 To 7
                wk2(j, it) = 0          ' Single
            Next
            If ud(j) <> -1 Then
                wk2(j, 0) = datf1(j * 15 + 3)
                wk2(j, 1) = datf1(j * 15 + 3) + datf1(j * 15 + 4)
                wk2(j, 2) = datf1(j * 15 + 3) - datf1(j * 15 + 4)
                wk2(j, 3) = datf1(j * 15 + 5)
                wk2(j, 4) = datf1(j * 15 + 5) + datf1(j * 15 + 6)
                wk2(j, 5) = datf1(j * 15 + 7)
                wk2(j, 6) = datf1(j * 15 + 8)
                ' When opt(3)=0 and the row's Sn1max offset exceeds UNT1, slot 4 becomes the
                ' absolute value of slot 4 minus slot 6 times that value; e.g. 50 − 4 × 3 gives
                ' 38.
                If opt(3) = 0 And datf1(j * 15 + Sn1max) > UNT1 Then
                    wk2(j, 4) = System.Math.Abs(wk2(j, 4) - wk2(j, 6) * datf1(j * 15 + Sn1max))
                End If
                ' Slot 7 combines offset 5 of the other row with offset 14 of this row.
                If j = 0 Then
                    jj = 1
                Else
                    jj = 0
                End If
                wk2(j, 7) = datf1(jj * 15 + 5) + datf1(j * 15 + 14)
            End If
            ' kn_to_t runs on all eight slots, including the zeros of a row with ud = -1.
            For it = 0 To 7
                wk2(j, it) = kn_to_t(wk2(j, it))
            Next
        Next

        ' Only slots 0..4 are cleared; col_151 writes exactly these for each row it runs on, and a
        ' skipped row keeps the zeros.
        For j = 0 To 1
            For it = 0 To 4
                wk3(j, it) = 0         ' Single
            Next
        Next

        ' stl_mat must be set before col_151, which reads it through stl_f and stl_40.
        Call stl_def()
        stl_mat = opt(5)

        ' opt(4)=4 skips row 0 and opt(4)=3 skips row 1; in those cases col_151 on the remaining
        ' row also fills slot 26 of the skipped row.
        For j = 0 To 1
            If j = 0 And opt(4) = 4 Then
                GoTo line145
            ElseIf j = 1 And opt(4) = 3 Then
                GoTo line145
            Else
                Call col_151(j, datf1, datf2, dati2, opt, resf, wk3)
            End If
line145:
        Next

        ' Slots 8 and 9 are summed over both rows and the total is stored in each, so a skipped
        ' row adds 0. Example: 40 and 25 give 65 in both rows.
        resf(0, 8) = resf(0, 8) + resf(1, 8)
        resf(0, 9) = resf(0, 9) + resf(1, 9)
        resf(1, 8) = resf(0, 8)
        resf(1, 9) = resf(0, 9)

        For j = 0 To 1
            For it = 0 To 3
                wk(j, it) = 0          ' Single
            Next
        Next

        ' These fields are read inside col_152: con_use is datf1(30) times 10, bar_use selects the
        ' entry in bar_at and kei_mat, and set_bar_ft1 is given bar_ft before col_152 reads it.
        Call set_bar_ft1(bar_ft)
        con_use = datf1(30)
        con_use = 10 * con_use
        dt_s = datf1(31)
        bar_use = opt(6)
        bar_use_s = opt(7)
        con_mat = opt(8)

        ' col_152 gets wk2 as its stress table, wk3 as the sizes from col_151 and wk as its work
        ' array, where it stores datf1 offsets 0..2 of each row at slots 0..2.
        Call col_152(datf1, dati1, opt, resf, ud, kei_mat, wk2, wk3, wk)

        ' it becomes 1 when wk3 slot 0 exceeds wk slot 1. It becomes 2 when wk3 slot 1 exceeds wk
        ' slot 0 for ud=0, or wk slot 1 for ud=1. Only the first row that trips a test counts, and
        ' rows with other ud values are not tested.
        it = 0
        For j = 0 To 1
            If it = 0 And ud(j) = 0 Then
                If wk3(j, 0) > wk(j, 1) Then
                    it = 1
                ElseIf wk3(j, 1) > wk(j, 0) Then
                    it = 2
                End If
            ElseIf (it = 0 And ud(j) = 1) Then
                If wk3(j, 0) > wk(j, 1) Then
                    it = 1
                ElseIf wk3(j, 1) > wk(j, 1) Then
                    it = 2
                End If
            End If
        Next

        ' An early return leaves resf with only what col_151 and col_152 wrote, with no unit
        ' conversion, and skips both col_153 and the err_index count.
        If it > 0 Then
            col_150_snow = 0
            Exit Function
        End If

        Call col_153(datf1, dati1, opt, resf, ud, kei_mat, wk2, maxmq, wk3, wk)

        ' Slots 0..5 of each result row are overwritten with the converted loads from wk2 after
        ' col_153, so slots 3 and 5 used below are those input values.
        For j = 0 To 1
            For m = 0 To 5
                resf(j, m) = wk2(j, m)
            Next

        Next


        ' Slot 22 is load slot 3 divided by the sum of capacity slots 12 and 17; a sum not above
        ' UNT1 gives 99.99 instead of dividing. Example: 12 / (10 + 5) = 0.8.
        For j = 0 To 1
            If resf(j, 12) + resf(j, 17) > UNT1 Then
                resf(j, 22) = resf(j, 3) / (resf(j, 12) + resf(j, 17))
            Else
                resf(j, 22) = 99.99
            End If

            ' Slot 25 is replaced in place: the value left there by the calls above is the divisor
            ' for load slot 5, with the same 99.99 fallback.
            If resf(j, 25) > UNT1 Then
                resf(j, 25) = resf(j, 5) / resf(j, 25)
            Else
                resf(j, 25) = 99.99
            End If
        Next
        ' When set, both rows show the sum of the two ratios.
        If calc_opt1 = 1 Then
            resf(0, 22) = resf(0, 22) + resf(1, 22)
            resf(1, 22) = resf(0, 22)
        End If


        ' Only slots 0..21, 28 and 31..36 are converted; ratio slots 22, 25 and 30 are left as
        ' they are.
        If unit_si = 1 Then
            For j = 0 To 1
                For it = 0 To 21
                    resf(j, it) = t_to_kn(resf(j, it))
                Next
                resf(j, 28) = t_to_kn(resf(j, 28))
                For it = 31 To 36
                    resf(j, it) = t_to_kn(resf(j, it))
                Next
            Next
        End If

        ' The caller's datf10 receives slot 2 of each wk row, which col_152 copied from datf1
        ' after col_dtf, at the matching offsets 2 and 17.
        datf10(2) = wk(0, 2)
        datf10(17) = wk(1, 2)

        ' Each ratio above 1 in a row with ud >= 0 adds 1 to err_index(1), so one row adds 0, 1 or
        ' 2; the 99.99 fallback also counts.
        For j = 0 To 1
            If ud(j) >= 0 Then
                If resf(j, 22) > 1.0# Then err_index(1) = err_index(1) + 1
                If resf(j, 25) > 1.0# Then err_index(1) = err_index(1) + 1
            End If
        Next
        col_150_snow = 1
    End Function

'応力度（長期）及び必要補強筋断面積（長期）の計算
    Private Sub col_151(ByVal xy As Integer, ByRef datf1() As Single, ByRef datf2(,) As Single, ByRef dati2() As Integer, ByRef opt() As Integer, ByRef resf(,) As Single, ByRef wk0(,) As Single)

        ' Reads the four section sizes of row xy from datf2 and lets bh_ai fill sec. It turns
        ' sec(0) into axial capacities (slots 8 and 9) and sec(3) into bending capacities
        ' (LOAD_IND and 11), and derives the shear slots 26 and 31. It also stores the sizes times
        ' 0.1 in wk0 for col_152.
        Dim bh(4) As Single, sec() As Single
        Dim f40 As Single, it As Integer
        Dim d_o As Single, d_i As Single, bw As Single, k As Single
        ReDim sec(6)
        For it = 0 To 3
            bh(it) = datf2(xy, it)
        Next
        bh(4) = 0

        Call bh_ai(bh, sec)

        ' f40 switches to stl_40 when bh(3) exceeds 40; on the col_150_snow path datf1(32) is 1,
        ' so the scaling after it does not run.
        f40 = stl_f(stl_mat)
        If bh(3) > 40 Then
            f40 = stl_40(stl_mat)
        End If
        If datf1(32) < 0.999 Then
            f40 = datf1(32) * f40
        End If
        ' And binds tighter than Or, so this reads (opt(4)=1 and xy=1) or (opt(4)=2 and xy=0);
        ' sec(0) then loses 0.01 × bh(1) × bh(3), e.g. 100 and 10 remove 10.
        If opt(4) = 1 And xy = 1 Or opt(4) = 2 And xy = 0 Then
            sec(0) = sec(0) - 0.01 * bh(1) * bh(3)
        End If

        ' With opt(9)=0, sec(3) is recomputed as 2I/d_o for two strips of width bw between depths
        ' d_o and d_i. Example: bh(0)=200, bh(1)=100, bh(3)=10 gives d_o=20, d_i=18, bw=10, I = 10
        ' × (8000 − 5832) / 12 ≈ 1806.7 and sec(3) ≈ 180.7.
        If opt(9) = 0 Then
            d_o = 0.1 * bh(0)
            d_i = 0.1 * (bh(0) - 2.0# * bh(3))
            bw = 0.1 * bh(1)
            k = bw * (d_o * d_o * d_o - d_i * d_i * d_i) / 12.0#
            sec(3) = 2.0# * k / d_o
        ElseIf datf1(MAX_DATF) < 0.999 Then
            d_o = 0.1 * (bh(0) - 2.0# * bh(3))
            d_i = 0.1 * (1.0# - datf1(MAX_DATF)) * bh(2)
            sec(3) = sec(3) - d_i * d_o * d_o / 6.0#
        End If

        ' col_152 uses slots 1 and 2 as a product and slot 4 as an area, and col_150_snow compares
        ' slots 0 and 1 with the wk sizes.
        wk0(xy, 0) = 0.1 * bh(0)      ' h
        wk0(xy, 1) = 0.1 * bh(1)      ' w
        wk0(xy, 2) = 0.1 * bh(3)      ' t
        wk0(xy, 3) = 0.1 * bh(2)      ' D
        wk0(xy, 4) = sec(0)           ' ai

        ' 縦方向補強筋断面積
        resf(xy, 8) = sec(0) * f40 / 1.5
        ' Slot 8 is slot 9 divided by 1.5, and the bending pair LOAD_IND and 11 follows the same
        ' ratio with the extra 0.01 factor.
        resf(xy, 9) = sec(0) * f40
        ' 必要補強筋
        resf(xy, LOAD_IND) = 0.01 * sec(3) * f40 / 1.5
        resf(xy, 11) = 0.01 * sec(3) * f40
        ' With snow_case > 0 the 1.5 divisor is undone, so slot 8 and LOAD_IND equal slots 9 and
        ' 11.
        If snow_case > 0 Then
            resf(xy, 8) = 1.5 * resf(xy, 8)
            resf(xy, LOAD_IND) = 1.5 * resf(xy, LOAD_IND)
        End If

        ' 帯筋に負担させる長期せん断応力
        k = 0.01 * (bh(0) - 2 * bh(3)) * bh(2)
        ' k is 0.01 × (bh(0) − 2 bh(3)) × bh(2), scaled by datf1(MAX_DATF) when that is below
        ' 0.999; slot 26 is k × f40 / √3.
        If datf1(MAX_DATF) < 0.999 Then
            k = datf1(MAX_DATF) * k
        End If
        ' 帯筋断面積
        resf(xy, 26) = k * f40 / 1.73205  ' Sqrt(3)
        ' For opt(4)=3 or 4, where col_150_snow runs this for one row only, the other row's slot
        ' 26 comes from this row's wk0 slots 1 and 2 times 1.33333; slot 31 below copies only this
        ' row's value.
        If opt(4) = 3 Or opt(4) = 4 Then
            If xy = 0 Then
                resf(1, 26) = 1.33333 * wk0(xy, 1) * wk0(xy, 2) * f40 / 1.73205  ' Sqrt(3)
            Else
                resf(0, 26) = 1.33333 * wk0(xy, 1) * wk0(xy, 2) * f40 / 1.73205  ' Sqrt(3)
            End If
        End If
        resf(xy, 31) = resf(xy, 26)

    End Sub

    ''' <summary>
    ''' Builds concrete and bar limits for both rows, finds the axial range in which each row works
    ''' as reinforced concrete, and fills the moment slots. Slots 12 and 17 come from the long-term
    ''' force. Unless snow_case &gt; 0, it also fills Sn1max+iw and 20+iw for the two short-term
    ''' forces, 33..36 for those forces against the other row, and 28 where dati1 asks for it.
    ''' </summary>
    Private Sub col_152(ByRef datf1() As Single, ByRef dati1() As Integer, ByRef opt() As Integer, ByRef resf(,) As Single, ByRef ud() As Integer, ByRef kei_mat() As Integer, ByRef stress(,) As Single, ByRef wk0(,) As Single, ByRef wk1(,) As Single)
        Dim ac As Single, ai As Single, sig_r As Single, sig_b As Single, sig_a As Single
        Dim sig_bo As Single, sig_ao As Single, sig_to As Single
        Dim boyoku As Single
        Dim bar_fg As Single
        Dim bar_fs As Single
        Dim snn As Single, x As Single, y As Single, sig As Single
        Dim s1_a(1) As Single
        Dim s1_b(1) As Single
        Dim rw(1) As Single
        Dim lad As Integer, iw As Integer, lad2 As Integer
        Dim nn As Single

        Dim bar_a As Integer
        Dim x_it As Integer

        ' col_dtf runs before the sizes are read, so slots 0..2 of wk1 take whatever it leaves in
        ' datf1.
        Call col_dtf(datf1)

        For lad = 0 To 1
            For iw = 0 To 2
                wk1(lad, iw) = datf1(15 * lad + iw)
            Next
        Next

        ' A row whose slot 1 minus twice slot 2 is below UNT1 is reported through err_200, and the
        ' sub ends with every result slot it would fill still at zero.
        For lad = 0 To 1
            If wk1(lad, 1) - 2 * wk1(lad, 2) < UNT1 Then
                Call err_200("柱の有効せいが確保できません", 0)
                Exit Sub
            End If
        Next

        ' Concrete limits are one third and two thirds of con_use, for index 0 and index 1.
        s1_a(0) = con_use / 3

        s1_a(1) = con_use * 2.0# / 3.0#

        ' Bar limits come from bar_ft through kei_mat(bar_use), except that with user_mat=0 and
        ' bar_use of 6 or more, index 0 becomes 2000 or bar_si(6) depending on the unit flags. The
        ' other branch picks bar_ft row 4 or 5 and shifts bar_at lookups by 11.
        If bar_maru(3) = 0 Then
            s1_b(0) = bar_ft(kei_mat(bar_use), 0)
            If user_mat = 0 And bar_use >= 6 Then
                If unit_si = 0 Or unit_conv = 0 Then
                    s1_b(0) = 2000.0
                Else
                    s1_b(0) = bar_si(6)
                End If
            End If

            s1_b(1) = bar_ft(kei_mat(bar_use), 1)
            bar_a = 0
        Else            '丸鋼SR235の場合
            If bar_maru(6) <> 1 Then
                x_it = 5
            Else
                x_it = 4
            End If
            s1_b(0) = bar_ft(x_it, 0)
            s1_b(1) = bar_ft(x_it, 1)
            bar_a = 11
        End If

        ' For snow, index 0 takes the index 1 limits, so the long-term pass below runs with the
        ' higher pair.
        If snow_case > 0 Then
            s1_a(0) = s1_a(1)
            s1_b(0) = s1_b(1)
        End If

        ' ac uses row 0 sizes for both rows: b × D for opt(0)=0, otherwise a circle of diameter
        ' wk1(0,1). Example: 40 × 40 gives 1600; a diameter of 40 gives about 1256.6.
        If opt(0) = 0 Then
            ac = wk1(0, 0) * wk1(0, 1)
        Else
            ac = 3.141592F * wk1(0, 1) * wk1(0, 1) / 4.0#
        End If

        nn = get_n(con_use)

        ' For opt(0)=0 bars lie around the rectangle with corners counted once: 4 and 3 per side
        ' give 2 × (4 + 3) − 4 = 10 bars; otherwise the larger count is the total.
        If opt(0) = 0 Then
            ai = (2 * (dati1(0) + dati1(7)) - 4) * bar_at(bar_a + bar_use)
        Else
            If dati1(0) > dati1(7) Then
                ai = dati1(0) * bar_at(bar_a + bar_use)
            Else
                ai = dati1(7) * bar_at(bar_a + bar_use)
            End If
        End If

        ' rw takes the steel area from col_151 for each row: width × thickness, or slot 4 for the
        ' row opt(4)=1 or 2 names. opt(4)=3 uses row 0 for both, and any value above 3 uses row 1
        ' for both.
        If opt(4) = 0 Then
            rw(0) = wk0(0, 1) * wk0(0, 2)
            rw(1) = wk0(1, 1) * wk0(1, 2)
        ElseIf opt(4) = 1 Then
            rw(0) = wk0(0, 1) * wk0(0, 2)
            rw(1) = wk0(0, 4)
        ElseIf opt(4) = 2 Then
            rw(0) = wk0(1, 4)
            rw(1) = wk0(1, 1) * wk0(1, 2)
        ElseIf opt(4) = 3 Then
            rw(0) = wk0(0, 1) * wk0(0, 2)
            rw(1) = rw(0)
        Else
            rw(1) = wk0(1, 1) * wk0(1, 2)
            rw(0) = rw(1)
        End If

        rw(0) = rw(0) / ac
        rw(1) = rw(1) / ac

        ' rw is now 1 − 15 × area / ac; e.g. 10 over 1600 gives 1 − 0.09375 = 0.90625, which
        ' scales the concrete limit below.
        snn = ac + nn * ai

        For lad = 0 To 1
            rw(lad) = 1 - 15.0# * rw(lad)

            ' Slot 15+3iw is the bar-only limit, and slot 16+3iw the smaller of the
            ' concrete-governed and bar-governed limits of snn, both times 0.001; iw=0 fills 15
            ' and 16, iw=1 fills 18 and 19.
            For iw = 0 To 1
                resf(lad, 15 + 3 * iw) = 0.001 * ai * s1_b(iw)

                x = snn * s1_a(iw) * rw(lad)
                y = snn * s1_b(iw) / nn

                If y < x Then x = y

                resf(lad, 16 + 3 * iw) = 0.001 * x
            Next
        Next


        For lad = 0 To 1
            If ud(lad) <> -1 Then
                ' wk1 slot 3 is the bar ratio of one side of the row: dati1(7 × lad) bars over ac.
                wk1(lad, 3) = dati1(7 * lad) * bar_at(bar_a + bar_use) / ac
            End If
        Next

        ' Slot 30 is the ratio of bars plus both steel areas to ac, the same for both rows.
        resf(0, 30) = (ai + wk0(0, 4) + wk0(1, 4)) / ac
        resf(1, 30) = resf(0, 30)

        For lad = 0 To 1

            ' Long-term pass on stress slot 0. For col_method 0, a force beyond limit 16
            ' (positive) or 15 (negative) lowers LOAD_IND linearly over a span of slot 8, and past
            ' that span slot 12 stays 0. Example: limit 100, slot 8 50, force 120, LOAD_IND 30
            ' give 30 × (1 − 20/50) = 18.
            sig = stress(lad, 0)

            If ud(lad) <> -1 Then
                If col_method(lad, opt(4)) = 0 Then
                    If sig > resf(lad, 16) Then
                        If sig < resf(lad, 16) + resf(lad, 8) Then
                            resf(lad, 12) = resf(lad, LOAD_IND) * (1.0# - (sig - resf(lad, 16)) / resf(lad, 8))
                        End If

                    ElseIf sig < 0.0# And -sig > resf(lad, 15) Then
                        sig = -sig
                        If sig < resf(lad, 15) + resf(lad, 8) Then
                            resf(lad, 12) = resf(lad, LOAD_IND) * (1.0# - (sig - resf(lad, 15)) / resf(lad, 8))
                        End If
                    Else
                        ' Between the limits, slot 12 takes the full LOAD_IND and slot 17 the
                        ' col_rma result, which stays 0 when the force lies outside sig_a..sig_b
                        ' from col_rna; rows with ud ≠ 0 use the _en forms, which take no width.
                        sig_r = 0.0#
                        If ud(lad) = 0 Then
                            Call col_rna(wk1(lad, 0), wk1(lad, 1), wk1(lad, 2), s1_a(0) * rw(lad), s1_b(0), wk1(lad, 3), sig_bo, sig_ao, sig_to, sig_b, sig_a)
                            If sig < sig_b And sig > sig_a Then
                                Call col_rma(wk1(lad, 0), wk1(lad, 1), wk1(lad, 2), s1_a(0) * rw(lad), s1_b(0), wk1(lad, 3), sig, sig_bo, sig_ao, sig_to, sig_r)
                            End If
                        Else
                            Call col_rna_en(wk1(lad, 1), wk1(lad, 2), s1_a(0) * rw(lad), s1_b(0), wk1(lad, 3), sig_bo, sig_ao, sig_to, sig_b, sig_a, boyoku)
                            If sig < sig_b And sig > sig_a Then
                                Call col_rma_en(wk1(lad, 1), wk1(lad, 2), s1_a(0) * rw(lad), s1_b(0), wk1(lad, 3), sig, sig_bo, sig_ao, sig_to, boyoku, sig_r)

                            End If
                        End If

                        resf(lad, 17) = sig_r
                        resf(lad, 12) = resf(lad, LOAD_IND)

                    End If
                Else
                    ' For other col_method values the steel carries axial force up to slot 8, and
                    ' the rest is evaluated at the excess. Within ±slot 8 the value at sig_ao is
                    ' used; slot 12 is not written here, and a force past slot 8 plus the matching
                    ' limit leaves 17 at 0.
                    If ud(lad) = 0 Then
                        Call col_rna(wk1(lad, 0), wk1(lad, 1), wk1(lad, 2), s1_a(0) * rw(lad), s1_b(0), wk1(lad, 3), sig_bo, sig_ao, sig_to, sig_b, sig_a)
                        Call col_rma(wk1(lad, 0), wk1(lad, 1), wk1(lad, 2), s1_a(0) * rw(lad), s1_b(0), wk1(lad, 3), sig_ao, sig_bo, sig_ao, sig_to, sig_r)
                    Else
                        Call col_rna_en(wk1(lad, 1), wk1(lad, 2), s1_a(0) * rw(lad), s1_b(0), wk1(lad, 3), sig_bo, sig_ao, sig_to, sig_b, sig_a, boyoku)
                        Call col_rma_en(wk1(lad, 1), wk1(lad, 2), s1_a(0) * rw(lad), s1_b(0), wk1(lad, 3), sig_ao, sig_bo, sig_ao, sig_to, boyoku, sig_r)
                    End If

                    If -resf(lad, 8) < sig And sig < resf(lad, 8) Then
                        resf(lad, 17) = sig_r
                    ElseIf resf(lad, 8) < sig And sig < resf(lad, 8) + resf(lad, 16) Then
                        If ud(lad) = 0 Then
                            Call col_rma(wk1(lad, 0), wk1(lad, 1), wk1(lad, 2), s1_a(0) * rw(lad), s1_b(0), wk1(lad, 3), sig - resf(lad, 8), sig_bo, sig_ao, sig_to, sig_r)
                        Else
                            Call col_rma_en(wk1(lad, 1), wk1(lad, 2), s1_a(0) * rw(lad), s1_b(0), wk1(lad, 3), sig - resf(lad, 8), sig_bo, sig_ao, sig_to, boyoku, sig_r)
                        End If
                        resf(lad, 17) = sig_r
                    ElseIf -resf(lad, 8) - resf(lad, 15) < sig And sig < -resf(lad, 8) Then
                        If ud(lad) = 0 Then
                            Call col_rma(wk1(lad, 0), wk1(lad, 1), wk1(lad, 2), s1_a(0) * rw(lad), s1_b(0), wk1(lad, 3), sig + resf(lad, 8), sig_bo, sig_ao, sig_to, sig_r)
                        Else
                            Call col_rma_en(wk1(lad, 1), wk1(lad, 2), s1_a(0) * rw(lad), s1_b(0), wk1(lad, 3), sig + resf(lad, 8), sig_bo, sig_ao, sig_to, boyoku, sig_r)
                        End If

                        resf(lad, 17) = sig_r
                    End If

                End If

            End If
        Next

        ' With snow_case > 0 the short-term slots, 33..36 and 28 stay at zero.
        If snow_case > 0 Then Exit Sub

        For lad = 0 To 1

            For iw = 0 To 1
                ' Same scheme on short-term stress slots 1 and 2, using limits 18 and 19,
                ' capacities 9 and 11 and the index 1 limits; results go to Sn1max+iw and 20+iw.
                sig = stress(lad, 1 + iw)

                If ud(lad) <> -1 Then
                    If col_method(lad, opt(4)) = 0 Then
                        If sig > resf(lad, 19) Then
                            If sig < resf(lad, 19) + resf(lad, 9) Then
                                resf(lad, Sn1max + iw) = resf(lad, 11) * (1.0# - (sig - resf(lad, 19)) / resf(lad, 9))
                            End If
                        ElseIf sig < 0.0# And -sig > resf(lad, 18) Then
                            sig = -sig
                            If sig < resf(lad, 18) + resf(lad, 9) Then
                                resf(lad, Sn1max + iw) = resf(lad, 11) * (1.0# - (sig - resf(lad, 18)) / resf(lad, 9))
                            End If
                        Else
                            sig_r = 0.0#
                            If ud(lad) = 0 Then
                                Call col_rna(wk1(lad, 0), wk1(lad, 1), wk1(lad, 2), s1_a(1) * rw(lad), s1_b(1), wk1(lad, 3), sig_bo, sig_ao, sig_to, sig_b, sig_a)
                                If sig < sig_b And sig > sig_a Then
                                    Call col_rma(wk1(lad, 0), wk1(lad, 1), wk1(lad, 2), s1_a(1) * rw(lad), s1_b(1), wk1(lad, 3), sig, sig_bo, sig_ao, sig_to, sig_r)
                                End If
                            Else
                                Call col_rna_en(wk1(lad, 1), wk1(lad, 2), s1_a(1) * rw(lad), s1_b(1), wk1(lad, 3), sig_bo, sig_ao, sig_to, sig_b, sig_a, boyoku)
                                If sig < sig_b And sig > sig_a Then
                                    Call col_rma_en(wk1(lad, 1), wk1(lad, 2), s1_a(1) * rw(lad), s1_b(1), wk1(lad, 3), sig, sig_bo, sig_ao, sig_to, boyoku, sig_r)
                                End If
                            End If

                            resf(lad, 20 + iw) = sig_r
                            resf(lad, Sn1max + iw) = resf(lad, 11)

                        End If

                    Else      '一様KNパターン
                        If ud(lad) = 0 Then
                            Call col_rna(wk1(lad, 0), wk1(lad, 1), wk1(lad, 2), s1_a(1) * rw(lad), s1_b(1), wk1(lad, 3), sig_bo, sig_ao, sig_to, sig_b, sig_a)
                            Call col_rma(wk1(lad, 0), wk1(lad, 1), wk1(lad, 2), s1_a(1) * rw(lad), s1_b(1), wk1(lad, 3), sig_ao, sig_bo, sig_ao, sig_to, sig_r)
                        Else
                            Call col_rna_en(wk1(lad, 1), wk1(lad, 2), s1_a(1) * rw(lad), s1_b(1), wk1(lad, 3), sig_bo, sig_ao, sig_to, sig_b, sig_a, boyoku)
                            Call col_rma_en(wk1(lad, 1), wk1(lad, 2), s1_a(1) * rw(lad), s1_b(1), wk1(lad, 3), sig_ao, sig_bo, sig_ao, sig_to, boyoku, sig_r)
                        End If

                        If -resf(lad, 9) < sig And sig < resf(lad, 9) Then      '各パターンにて1)の算定
                            resf(lad, 20 + iw) = sig_r

                        ElseIf resf(lad, 9) < sig And sig < resf(lad, 9) + resf(lad, 19) Then
                            If ud(lad) = 0 Then
                                Call col_rma(wk1(lad, 0), wk1(lad, 1), wk1(lad, 2), s1_a(1) * rw(lad), s1_b(1), wk1(lad, 3), sig - resf(lad, 9), sig_bo, sig_ao, sig_to, sig_r)
                            Else
                                Call col_rma_en(wk1(lad, 1), wk1(lad, 2), s1_a(1) * rw(lad), s1_b(1), wk1(lad, 3), sig - resf(lad, 9), sig_bo, sig_ao, sig_to, boyoku, sig_r)
                            End If
                            resf(lad, 20 + iw) = sig_r
                        ElseIf -resf(lad, 9) - resf(lad, 18) < sig And sig < -resf(lad, 9) Then
                            If ud(lad) = 0 Then
                                Call col_rma(wk1(lad, 0), wk1(lad, 1), wk1(lad, 2), s1_a(1) * rw(lad), s1_b(1), wk1(lad, 3), sig + resf(lad, 9), sig_bo, sig_ao, sig_to, sig_r)
                            Else
                                Call col_rma_en(wk1(lad, 1), wk1(lad, 2), s1_a(1) * rw(lad), s1_b(1), wk1(lad, 3), sig + resf(lad, 9), sig_bo, sig_ao, sig_to, boyoku, sig_r)
                            End If
                            resf(lad, 20 + iw) = sig_r
                        End If

                    End If

                End If
            Next
            ' wk1 slots 4 and 5 keep this row's short-term concrete and bar limits, set even for a
            ' row with ud = -1.
            wk1(lad, 4) = s1_a(1) * rw(lad)
            wk1(lad, 5) = s1_b(1)


        Next

        ' Each row's short-term forces are checked against the limits and section of the other row
        ' lad2, with results in this row's slots 33+iw and 35+iw; a row whose partner has ud = -1
        ' keeps zeros.
        For lad = 0 To 1
            If lad = 0 Then
                lad2 = 1
            Else
                lad2 = 0
            End If

            For iw = 0 To 1
                sig = stress(lad, 1 + iw)

                If ud(lad2) <> -1 Then
                    If col_method(lad2, opt(4)) = 0 Then
                        If sig > resf(lad2, 19) Then
                            If sig < resf(lad2, 19) + resf(lad2, 9) Then
                                resf(lad, 33 + iw) = resf(lad2, 11) * (1.0# - (sig - resf(lad2, 19)) / resf(lad2, 9))
                            End If
                        ElseIf sig < 0.0# And -sig > resf(lad2, 18) Then
                            sig = -sig
                            If sig < resf(lad2, 18) + resf(lad2, 9) Then
                                resf(lad, 33 + iw) = resf(lad2, 11) * (1.0# - (sig - resf(lad2, 18)) / resf(lad2, 9))
                            End If
                        Else
                            sig_r = 0.0#
                            If ud(lad2) = 0 Then
                                Call col_rna(wk1(lad2, 0), wk1(lad2, 1), wk1(lad2, 2), s1_a(1) * rw(lad2), s1_b(1), wk1(lad2, 3), sig_bo, sig_ao, sig_to, sig_b, sig_a)
                                If sig < sig_b And sig > sig_a Then
                                    Call col_rma(wk1(lad2, 0), wk1(lad2, 1), wk1(lad2, 2), s1_a(1) * rw(lad2), s1_b(1), wk1(lad2, 3), sig, sig_bo, sig_ao, sig_to, sig_r)
                                End If
                            Else
                                Call col_rna_en(wk1(lad2, 1), wk1(lad2, 2), s1_a(1) * rw(lad2), s1_b(1), wk1(lad2, 3), sig_bo, sig_ao, sig_to, sig_b, sig_a, boyoku)
                                If sig < sig_b And sig > sig_a Then
                                    Call col_rma_en(wk1(lad2, 1), wk1(lad2, 2), s1_a(1) * rw(lad2), s1_b(1), wk1(lad2, 3), sig, sig_bo, sig_ao, sig_to, boyoku, sig_r)
                                End If
                            End If

                            resf(lad, 35 + iw) = sig_r
                            resf(lad, 33 + iw) = resf(lad2, 11)

                        End If

                    Else      '一様KNパターン

                        If ud(lad2) = 0 Then
                            Call col_rna(wk1(lad2, 0), wk1(lad2, 1), wk1(lad2, 2), s1_a(1) * rw(lad2), s1_b(1), wk1(lad2, 3), sig_bo, sig_ao, sig_to, sig_b, sig_a)
                            Call col_rma(wk1(lad2, 0), wk1(lad2, 1), wk1(lad2, 2), s1_a(1) * rw(lad2), s1_b(1), wk1(lad2, 3), sig_ao, sig_bo, sig_ao, sig_to, sig_r)
                        Else
                            Call col_rna_en(wk1(lad2, 1), wk1(lad2, 2), s1_a(1) * rw(lad2), s1_b(1), wk1(lad2, 3), sig_bo, sig_ao, sig_to, sig_b, sig_a, boyoku)
                            Call col_rma_en(wk1(lad2, 1), wk1(lad2, 2), s1_a(1) * rw(lad2), s1_b(1), wk1(lad2, 3), sig_ao, sig_bo, sig_ao, sig_to, boyoku, sig_r)
                        End If

                        If -resf(lad2, 9) < sig And sig < resf(lad2, 9) Then      '各パターンにて1)の算定
                            resf(lad, 35 + iw) = sig_r

                        ElseIf resf(lad2, 9) < sig And sig < resf(lad2, 9) + resf(lad2, 19) Then
                            If ud(lad2) = 0 Then
                                Call col_rma(wk1(lad2, 0), wk1(lad2, 1), wk1(lad2, 2), s1_a(1) * rw(lad2), s1_b(1), wk1(lad2, 3), sig - resf(lad2, 9), sig_bo, sig_ao, sig_to, sig_r)
                            Else
                                Call col_rma_en(wk1(lad2, 1), wk1(lad2, 2), s1_a(1) * rw(lad2), s1_b(1), wk1(lad2, 3), sig - resf(lad2, 9), sig_bo, sig_ao, sig_to, boyoku, sig_r)
                            End If
                            resf(lad, 35 + iw) = sig_r
                        ElseIf -resf(lad2, 9) - resf(lad2, 18) < sig And sig < -resf(lad2, 9) Then
                            If ud(lad2) = 0 Then
                                Call col_rma(wk1(lad2, 0), wk1(lad2, 1), wk1(lad2, 2), s1_a(1) * rw(lad2), s1_b(1), wk1(lad2, 3), sig + resf(lad2, 9), sig_bo, sig_ao, sig_to, sig_r)
                            Else
                                Call col_rma_en(wk1(lad2, 1), wk1(lad2, 2), s1_a(1) * rw(lad2), s1_b(1), wk1(lad2, 3), sig + resf(lad2, 9), sig_bo, sig_ao, sig_to, boyoku, sig_r)
                            End If
                            resf(lad, 35 + iw) = sig_r
                        End If

                    End If

                End If
            Next

        Next

        For lad = 0 To 1
            ' Slot 28 is computed only for rows flagged by dati1(7 × lad + 3) = 1.
            If dati1(lad * 7 + 3) = 1 Then
                If ud(lad) <> -1 Then
                    If ud(lad) = 0 Then
                        bar_fg = wk1(lad, 0)
                        bar_fs = wk1(lad, 1)
                        ai = dati1(lad * 7) * bar_at(bar_a + bar_use)

                    Else
                        ' A row with ud ≠ 0 is treated as a square of the same area as the circle
                        ' of diameter wk1 slot 1. It counts 2 bars up to 4 and 2 + (n − 4)/4
                        ' above, e.g. 12 bars give 4; nn here replaces the get_n value, which is
                        ' not read again.
                        bar_fg = System.Math.Sqrt(3.141592F * wk1(lad, 1) * wk1(lad, 1) / 4.0#)
                        bar_fs = bar_fg
                        If dati1(lad * 7) <= 4 Then
                            nn = 2.0#
                        Else
                            nn = 2.0# + (dati1(lad * 7) - 4) / 4.0#
                        End If
                        ai = nn * bar_at(bar_a + bar_use)
                    End If


                    ' The larger short-term force, capped at limit 19, is multiplied by 1000 to
                    ' undo the 0.001 factor.
                    If stress(lad, 1) > stress(lad, 2) Then
                        sig = stress(lad, 1)
                    Else
                        sig = stress(lad, 2)
                    End If

                    If sig > resf(lad, 19) Then
                        sig = resf(lad, 19)
                    End If
                    sig = 1000 * sig

                    ' With b = bar_fg, D = bar_fs and F = con_use, both branches agree at sig =
                    ' 0.4 b D F: 0.5 × 0.4 b D F × D × 0.6 = 0.12 b D² F. The bar term 0.8 × ai ×
                    ' limit × D is common to both, and the sum is scaled by 0.00001.
                    If sig <= 0.4 * bar_fg * bar_fs * con_use Then
                        resf(lad, 28) = (0.8 * ai * s1_b(1) * bar_fs) + (0.5 * sig * bar_fs * (1.0# - (sig / (bar_fg * bar_fs * con_use))))
                    Else
                        resf(lad, 28) = (0.8 * ai * s1_b(1) * bar_fs) + (0.12 * bar_fg * bar_fs * bar_fs * con_use)
                    End If
                    resf(lad, 28) = resf(lad, 28) * 0.00001
                End If
            End If
        Next

    End Sub
#End Region

End Class
