' Checks a column base in two directions (index 0 and 1). Each direction has its own block of 15
' inputs in the datf arrays, and entries 30 and 31 are shared. col_150_base and col_150_base_snow
' copy the caller's arrays into local work arrays and build load combinations. They then fill
' steel data per direction through col_151_base and set the class fields con_use, bar_use,
' bar_use_s, con_mat and dt_s, which col_152_base and col_153_base read. Results are converted
' back to kN when unit_si is 1, remapped into resf0, and ratios above 1 are counted in err_index.
Option Strict Off
Option Explicit On
Partial Public Class frmColSRC
    Inherits System.Windows.Forms.Form
#Region "RCÇÃîÚçú∞∏Ã®ﬁ"
    Private Const MAX_DATF As Integer = 33
    ''' <summary>
    ''' Highest index of the working datf1 copy: direction blocks take entries 0 to 14 and 15 to 29,
    ''' and entries 30 and 31 hold the shared concrete strength and dt_s input.
    ''' </summary>
    Private Const Dn1max As Integer = 44
    Private Const Dn1maxOld As Integer = 29
    ''' <summary>
    ''' Highest column of each resf row, so every work result row holds 40 values.
    ''' </summary>
    Private Const Rn As Integer = 39
    ''' <summary>
    ''' Has three uses: the gap between the long-term and short-term result slots of col_152_base (7
    ''' to 14 and 17 to 24), the opt index of the steel grade given to stl_f, and the bar_use_s
    ''' threshold above which row bar_use_s - 10 of hi_bar_data replaces bar_at.
    ''' </summary>
    Private Const LOAD_IND As Integer = 10
#Region "ÉxÅ[ÉX"
    ''' <summary>
    ''' For each direction whose ud is not -1, stores in resf(xi,25) a value scaled by the clamped
    ''' factor wkg2 and a con_fs value. Unless snow_case is set, it also stores resf(xi,29) and the
    ''' col_rqa result in resf(xi,27) and resf(xi,32). wk1 rows must already hold width, depth and
    ''' cover, and wk0 the scaled steel dimensions; of opt only opt(4) is read, and datf1 and stress
    ''' are not read.
    ''' </summary>
    Private Sub col_153(ByRef datf1() As Single, ByRef dati1() As Integer, ByRef opt() As Integer, _
                        ByRef resf(,) As Single, ByRef ud() As Integer, ByRef kei_mat() As Integer, _
                        ByRef stress(,) As Single, ByRef maxmq(,) As Single, ByRef wk0(,) As Single, _
                        ByRef wk1(,) As Single)
        Dim wkj As Integer
        Dim bh As Single
        Dim wkg2 As Single
        Dim md_e(1) As Integer
        Dim wkd(1), wkb(1), DD As Single
        Dim d0, dd1, DDD, wk2, abs, bhm As Single
        Dim xi As Integer
        ' wkd is, per direction, the column width wk1(xi,0) minus a steel dimension from wk0.
        ' opt(4) picks which wk0 row and column is subtracted; for 1 and 2 it also takes off half
        ' of wk0(x,1) in one direction, and any opt(4) above 3 falls into the last branch.
        If opt(4) = 0 Then
            wkd(0) = wk1(0, 0) - wk0(1, 0)
            wkd(1) = wk1(1, 0) - wk0(0, 0)
        ElseIf opt(4) = 1 Then
            wkd(0) = wk1(0, 0) - wk0(1, 0) - 0.5 * wk0(0, 1)
            wkd(1) = wk1(1, 0) - wk0(0, 0)
        ElseIf opt(4) = 2 Then
            wkd(0) = wk1(0, 0) - wk0(1, 0)
            wkd(1) = wk1(1, 0) - wk0(0, 0) - 0.5 * wk0(1, 1)
        ElseIf opt(4) = 3 Then
            wkd(0) = wk1(0, 0) - wk0(0, 1)
            wkd(1) = wk1(1, 0) - wk0(0, 0)
        Else
            wkd(0) = wk1(0, 0) - wk0(1, 0)
            wkd(1) = wk1(1, 0) - wk0(1, 1)
        End If
        ' Turns each margin into a fraction of the width; a zero width gives Infinity or NaN in
        ' Single arithmetic rather than an exception.
        wkd(0) = wkd(0) / wk1(0, 0)
        wkd(1) = wkd(1) / wk1(1, 0)
        Call con_fs(wkb)
        ' With snow_case set, the second con_fs value replaces the first, so resf(xi,25) is based
        ' on wkb(1).
        If snow_case > 0 Then
            wkb(0) = wkb(1)
        End If
        For xi = 0 To 1
            If ud(xi) <> -1 Then
                If ud(xi) = 0 Then
                    DD = wk1(xi, 0)
                    d0 = wk1(xi, 1)
                Else
                    ' A circular section is replaced by the square of equal area: diameter 40
                    ' gives sqrt(3.141592*1600/4), about 35.45, used as both width and depth.
                    DD = System.Math.Sqrt(3.141592F * wk1(xi, 1) * wk1(xi, 1) / 4.0#)
                    d0 = DD
                End If
                dd1 = wk1(xi, 2)
                wkg2 = 1
                ' wkg2 stays 1 unless maxmq(xi,1) exceeds UNT1; then ratio =
                ' maxmq(xi,0)/(maxmq(xi,1)*0.01*(d0-dd1)) and wkg2 = 4/(ratio+1), clamped to 1..2.
                ' Ratio 1 gives 2, ratio 3 gives 1, ratio 0.5 gives 2.67 clamped to 2.
                If maxmq(xi, 1) > UNT1 Then
                    wkg2 = maxmq(xi, 0) / (maxmq(xi, 1) * 0.01 * (d0 - dd1))
                    wkg2 = 4.0 / (wkg2 + 1.0#)
                    If wkg2 < 1 Then
                        wkg2 = 1
                    ElseIf wkg2 > 2 Then
                        wkg2 = 2
                    End If
                End If
                ' Caps the factor at three times the relative margin: with wkd 0.2 and wkg2 2, 0.2
                ' is below 0.667, so wkg2 becomes 0.6; this cap can take it below 1.
                If wkd(xi) < wkg2 / 3.0# Then wkg2 = 3.0# * wkd(xi)
                DDD = DD * (d0 - dd1) * 7.0# / 8.0#
                ' And binds tighter than Or, so this covers opt(4) below 3 plus the one direction
                ' that keeps its own steel under 3 (xi 0) or 4 (xi 1). The other direction of
                ' those layouts uses wk0 columns 1 and 2 instead.
                If opt(4) < 3 Or (opt(4) = 3 And xi = 0) Or (opt(4) = 4 And xi = 1) Then
                    abs = 15.0# * wk0(xi, 3) * (wk0(xi, 0) - wk0(xi, 2)) / DDD
                Else
                    abs = 20.0# * wk0(xi, 1) * wk0(xi, 2) / DDD
                End If
                ' DDD is 7/8 of width times effective depth (d0 - dd1); the result multiplies it
                ' by (1 + abs), the factor and wkb(0), then by 0.001.
                resf(xi, 25) = 0.001 * (1.0# + abs) * DDD * wkg2 * wkb(0)
            End If
        Next
        ' The rest runs only without snow_case, so resf columns 27, 29 and 32 are untouched in the
        ' snow case.
        If snow_case > 0 Then Exit Sub
        If bar_maru(4) = 0 Then
            wkj = 0
        Else
            wkj = 11
        End If
        ' bhm is the per-bar value of grade bar_use_s. It comes from hi_bar_data when bar_use_s
        ' exceeds LOAD_IND, otherwise from bar_at, offset by 11 when bar_maru(4) is non-zero.
        If bar_use_s > LOAD_IND Then
            bhm = hi_bar_data(bar_use_s - LOAD_IND, 1)
        Else
            bhm = bar_at(wkj + bar_use_s)
        End If
        ' wk2, passed to col_rqa, is column 3 of hi_bar_data (times 10 when both unit_si and
        ' unit_conv are non-zero), or 3000 for built-in materials in unconverted units. Otherwise
        ' it is a bar_ft column 1 entry chosen by kei_mat or bar_maru(6).
        If bar_use_s > LOAD_IND Then
            If unit_si = 0 Or unit_conv = 0 Then
                wk2 = hi_bar_data(bar_use_s - LOAD_IND, 3)
            Else
                wk2 = 10 * hi_bar_data(bar_use_s - LOAD_IND, 3)
            End If
        ElseIf user_mat = 0 Then
            If unit_si = 0 Or unit_conv = 0 Then
                wk2 = 3000
            Else
                If bar_maru(4) = 0 Then
                    wk2 = bar_ft(kei_mat(bar_use_s), 1)
                Else
                    If bar_maru(6) < 2 Then
                        wk2 = bar_ft(4, 1)
                    Else
                        wk2 = bar_ft(5, 1)
                    End If
                End If
            End If
        Else
            wk2 = bar_ft(kei_mat(bar_use_s), 1)
        End If
        For xi = 0 To 1
            If ud(xi) <> -1 Then
                If ud(xi) = 0 Then
                    DD = wk1(xi, 0)
                    d0 = wk1(xi, 1)
                    ' Both branches use the same formula dati1(7xi+1)*bhm/(0.1*DD*dati1(7xi+2));
                    ' only DD differs.
                    resf(xi, 29) = dati1(7 * xi + 1) * bhm / (0.1 * DD * dati1(7 * xi + 2))
                Else
                    DD = System.Math.Sqrt(3.141592F * wk1(xi, 1) * wk1(xi, 1) / 4.0#)
                    d0 = DD
                    resf(xi, 29) = dati1(7 * xi + 1) * bhm / (0.1 * DD * dati1(7 * xi + 2))
                End If
                ' col_rqa returns bh from width, depth, cover, relative margin, wkb(1), wk2 and
                ' resf(xi,29). resf(xi,32) always receives it; resf(xi,27) receives it only above
                ' UNT1 and otherwise keeps its earlier value.
                col_rqa(DD, d0, wk1(xi, 2), wkd(xi), wkb(1), wk2, resf(xi, 29), bh)
                If bh > UNT1 Then
                    resf(xi, 27) = bh
                End If
                resf(xi, 32) = bh
            End If
        Next
    End Sub
    ''' <summary>
    ''' Returns 1 once resf0 is filled, or 0 after reporting an input error through err_300 or
    ''' err_200. The caller's arrays are copied first so the edits made for the calculation stay
    ''' local. The exceptions are datf10(2) and datf10(17), which receive cover values, and
    ''' err_index, which is incremented on success.
    ''' </summary>
    Private Function col_150_base(ByRef datf10() As Single, ByRef datf20(,) As Single, ByRef dati10() As Integer, _
                                  ByRef dati20() As Integer, ByRef resf0(,) As Single, ByRef opt0() As Integer, _
                                  ByRef ud() As Integer, ByRef kei_mat() As Integer) As Integer
        Dim wk_datf1(Dn1max) As Single
        Dim wk_datf2(1, 7) As Single
        Dim wk_dati1(Sn1max) As Integer
        Dim wk_dati2(5) As Integer
        Dim wk_opt(15) As Integer
        Dim wk_resf(1, Rn) As Single
        Dim wk_stress(1, 7) As Single
        Dim wk_wk0(1, 6) As Single
        Dim wk_wk1(1, 4) As Single
        Dim wk_err, wk_n As Integer
        Dim xi, xj, xk As Integer
        For xi = 0 To Dn1max
            wk_datf1(xi) = datf10(xi)
        Next
        ' datf20 columns 5 and 6 override entries 9 and 10 of each block (24 and 25 for direction
        ' 1); later checks treat them as base plate width and anchor bolt spacing.
        For xi = 0 To 1
            wk_datf1(xi * 15 + 9) = datf20(xi, 5)
            wk_datf1(xi * 15 + 10) = datf20(xi, 6)
        Next
        For xi = 0 To 1
            For xj = 0 To 3
                wk_datf2(xi, xj) = datf20(xi, xj)
            Next
        Next
        For xi = 0 To Sn1max
            wk_dati1(xi) = dati10(xi)
        Next
        ' Entries 1 and 8 take the counts from dati20(2) and dati20(3), which col_152_base uses
        ' for the anchor bolt count; entries 2 and 9 are cleared.
        wk_dati1(1) = dati20(2)
        wk_dati1(8) = dati20(3)
        wk_dati1(2) = 0
        wk_dati1(9) = 0
        For xi = 0 To 5
            wk_dati2(xi) = dati20(xi)
        Next
        For xi = 0 To 15
            wk_opt(xi) = opt0(xi)
        Next
        ' opt(9) and opt(10) are replaced by opt(11) and opt(12). col_152_base reads opt(9) as the
        ' anchor bolt diameter and opt(LOAD_IND) as the grade given to stl_f.
        wk_opt(9) = wk_opt(11)
        wk_opt(10) = wk_opt(12)
        For xi = 0 To 1
            For xj = 0 To Rn
                wk_resf(xi, xj) = 0
            Next
        Next
        wk_err = 0
        ' Code 1 flags a missing concrete dimension (both for ud 0, only the second for ud 1), and
        ' code 2 missing steel data in a direction not excluded by opt(4). Once wk_err is set, the
        ' steel check is skipped, but direction 1's dimension check can still turn a 2 into a 1.
        For xi = 0 To 1
            If ud(xi) = 0 Then
                If wk_datf1(xi * 15) < UNT1 Or wk_datf1(xi * 15 + 1) < UNT1 Then
                    wk_err = 1
                End If
            ElseIf ud(xi) = 1 AndAlso wk_datf1(xi * 15 + 1) < UNT1 Then
                wk_err = 1
            End If
            If ud(xi) <> -1 And wk_err = 0 Then
                If Not ((xi = 0 And wk_opt(4) = 4) Or (xi = 1 And wk_opt(4) = 3)) Then
                    ' Steel type 3 needs all four dimensions in datf2; any other type needs a
                    ' non-zero dati20(2+xi).
                    If wk_dati2(xi) <> 3 Then
                        If wk_dati2(2 + xi) = 0 Then
                            wk_err = 2
                        End If
                    Else
                        For xj = 0 To 3
                            If wk_datf2(xi, xj) < UNT1 Then
                                wk_err = 2
                            End If
                        Next
                    End If
                End If
            End If
        Next
        ' Runs the shared checks in order, so only the first failure is reported among concrete
        ' strength, plate widths, bolt spacing and bolt diameter.
        If wk_err = 0 Then
            If wk_datf1(30) < UNT1 Then
                wk_err = 3
            ElseIf wk_datf1(9) < UNT1 Or wk_datf1(24) < UNT1 Then
                wk_err = 4
            ElseIf wk_datf1(10) < UNT1 Or wk_datf1(25) < UNT1 Then
                wk_err = 5
            ElseIf wk_opt(9) <= 0 Then
                wk_err = 6
            End If
        End If
        ' Each code maps to the label err_300 shows: concrete section size, steel member size,
        ' concrete strength, base plate width, anchor bolt spacing, anchor bolt diameter.
        If wk_err > 0 Then
            Select Case wk_err
                Case 1
                    err_300("コンクリート断面サイズ")
                Case 2
                    err_300("鉄骨部材サイズ")
                Case 3
                    err_300("コンクリート強度")
                Case 4
                    err_300("ベースプレートの幅")
                Case 5
                    err_300("アンカーボルトの間隔")
                Case 6
                    err_300("アンカーボルトの径")
            End Select
            col_150_base = 0
        Else
            ' Raises entries 0/7 and 1/8 to at least 2; with 2 and 2, the perimeter count
            ' 2*(a+b)-4 in col_152_base yields 4.
            For xi = 0 To 1
                If wk_dati1(xi * 7) < 2 Then
                    wk_dati1(xi * 7) = 2
                End If
                If wk_dati1(xi * 7 + 1) < 2 Then
                    wk_dati1(xi * 7 + 1) = 2
                End If
            Next
            ' For a circular column (opt(0) = 1), both directions take the larger count, which
            ' must be at least 8; otherwise err_200 reports the minimum and 0 is returned.
            If wk_opt(0) = 1 Then
                If wk_dati1(0) > wk_dati1(7) Then
                    wk_n = wk_dati1(0)
                Else
                    wk_n = wk_dati1(7)
                End If
                If wk_n < 8 Then
                    err_200("円形柱の最低鉄筋本数は8本です", 0)
                    col_150_base = 0
                    Exit Function
                End If
                wk_dati1(0) = wk_n
                wk_dati1(7) = wk_n
            End If
            For xi = 0 To 1
                For xj = 0 To 7
                    wk_stress(xi, xj) = 0
                Next
                If ud(xi) <> -1 Then
                    ' Builds one stress row per direction from its block at xi*15. Column 0 is
                    ' entry 3, 1 and 2 are entry 3 plus and minus entry 4, 3 and 4 are entry 5 and
                    ' entry 5 plus 6, and 5 and 6 are entry 7 and entry 7 plus 8. With entries 3 =
                    ' 100 and 4 = 20, columns 0..2 are 100, 120 and 80.
                    wk_stress(xi, 0) = wk_datf1(xi * 15 + 3)
                    wk_stress(xi, 1) = wk_datf1(xi * 15 + 3) + wk_datf1(xi * 15 + 4)
                    wk_stress(xi, 2) = wk_datf1(xi * 15 + 3) - wk_datf1(xi * 15 + 4)
                    wk_stress(xi, 3) = wk_datf1(xi * 15 + 5)
                    wk_stress(xi, 4) = wk_datf1(xi * 15 + 5) + wk_datf1(xi * 15 + 6)
                    wk_stress(xi, 5) = wk_datf1(xi * 15 + 7)
                    wk_stress(xi, 6) = wk_datf1(xi * 15 + 7) + wk_datf1(xi * 15 + 8)
                    ' When opt(3) is 0 and entry 13 is set, column 4 becomes |entry5 + entry6 -
                    ' entry8*entry13|.
                    If wk_opt(3) = 0 And wk_datf1(xi * 15 + 13) > UNT1 Then
                        wk_stress(xi, 4) = System.Math.Abs(wk_stress(xi, 4) - wk_datf1(xi * 15 + 8) * wk_datf1(xi * 15 + 13))
                    End If
                    If xi = 0 Then
                        xk = 1
                    Else
                        xk = 0
                    End If
                    ' Column 7 joins the other direction's entry 5 with this direction's entry 14;
                    ' col_152_base divides it by capacity for results 36 and 37.
                    wk_stress(xi, 7) = wk_datf1(xk * 15 + 5) + wk_datf1(xi * 15 + 14)
                End If
                ' Converts every direction, including those with ud -1.
                For xj = 0 To 7
                    wk_stress(xi, xj) = kn_to_t(wk_stress(xi, xj))
                Next
            Next
            For xi = 0 To 1
                For xj = 0 To 4
                    wk_wk0(xi, xj) = 0
                Next
            Next
            ' stl_def runs before col_151_base, which calls bh_ai. The direction excluded by
            ' opt(4) (0 for 4, 1 for 3) keeps a zero wk0 row.
            stl_def()
            For xk = 0 To 1
                If Not ((xk = 0 And wk_opt(4) = 4) Or (xk = 1 And wk_opt(4) = 3)) Then
                    col_151_base(xk, wk_datf1, wk_datf2, wk_dati2, wk_opt, wk_resf, wk_wk0)
                End If
            Next
            For xi = 0 To 1
                For xj = 0 To 4
                    wk_wk1(xi, xj) = 0
                Next
            Next
            ' Sets the class fields that col_152_base and col_153_base read for concrete and bar
            ' data, so this must happen before either call; con_use is entry 30 times 10.
            set_bar_ft1(bar_ft)
            con_use = wk_datf1(30)
            con_use = 10 * con_use
            dt_s = wk_datf1(31)
            bar_use = wk_opt(6)
            bar_use_s = wk_opt(7)
            con_mat = wk_opt(8)
            ' col_152_base fills wk_wk1 through its ByVal array parameter, since the copied
            ' reference still points at the same elements.
            col_152_base(wk_datf1, wk_dati1, wk_opt, wk_resf, ud, kei_mat, wk_stress, wk_wk0, wk_wk1)
            ' col_152_base has already shown the effective-depth message when this fails, so only
            ' 0 is returned here.
            For xi = 0 To 1
                If wk_wk1(xi, 1) - 2.0# * wk_wk1(xi, 2) < UNT1 Then
                    col_150_base = 0
                    Exit Function
                End If
            Next
            ' Compares plate width entry 9 with wk1(0,1) and entry 24 with wk1(0,0), both from
            ' direction 0's row.
            If wk_datf1(9) > wk_wk1(0, 1) Or wk_datf1(24) > wk_wk1(0, 0) Then
                err_200("ベースプレートの幅がコンクリート断面より大きい", 0)
                col_150_base = 0
            Else
                col_153_base(wk_datf1, wk_dati1, wk_opt, wk_resf, ud, kei_mat, wk_stress, wk_wk1)
                ' After col_153_base, result columns 0..6 are replaced by the load combinations in
                ' stress.
                For xk = 0 To 1
                    For xi = 0 To 6
                        wk_resf(xk, xi) = wk_stress(xk, xi)
                    Next
                Next
                ' Leaves columns 27 to 31 and 36 to 39 unconverted; col_152_base writes ratios or
                ' 99.99 into 27 to 29 and ratios into 36 and 37.
                If unit_si = 1 Then
                    For xi = 0 To 1
                        For xj = 0 To 26
                            wk_resf(xi, xj) = t_to_kn(wk_resf(xi, xj))
                        Next
                        For xj = 32 To 35
                            wk_resf(xi, xj) = t_to_kn(wk_resf(xi, xj))
                        Next
                    Next
                End If
                ' Writes back the cover values that wk1 read from datf1 after col_dtf; these are
                ' the only writes to datf10.
                datf10(2) = wk_wk1(0, 2)
                datf10(17) = wk_wk1(1, 2)
                For xi = 0 To 1
                    For xj = 0 To Rn
                        resf0(xi, xj) = 0
                    Next
                Next
                ' Maps each used direction's work columns into the caller's layout: 0..5 directly,
                ' 6 to 7, 32/34 to 13/14, 33/35 to 20/21, 27..30 to 22..25, 31 to 27, the larger
                ' of 33 and 35 to 28, the bar ratio to 30, and 25/26 to 31/32.
                For xk = 0 To 1
                    If ud(xk) <> -1 Then
                        For xi = 0 To 5
                            resf0(xk, xi) = wk_resf(xk, xi)
                        Next
                        resf0(xk, 7) = wk_resf(xk, 6)
                        resf0(xk, 13) = wk_resf(xk, 32)
                        resf0(xk, 14) = wk_resf(xk, 34)
                        resf0(xk, 20) = wk_resf(xk, 33)
                        resf0(xk, 21) = wk_resf(xk, 35)
                        For xi = 22 To 25
                            resf0(xk, xi) = wk_resf(xk, xi + 5)
                        Next
                        resf0(xk, 27) = wk_resf(xk, 31)
                        If wk_resf(xk, 33) > wk_resf(xk, 35) Then
                            resf0(xk, 28) = wk_resf(xk, 33)
                        Else
                            resf0(xk, 28) = wk_resf(xk, 35)
                        End If
                        resf0(xk, 30) = wk_wk1(xk, 4)
                        resf0(xk, 31) = wk_resf(xk, 25)
                        resf0(xk, 32) = wk_resf(xk, 26)
                        ' With calc_opt1 = 1, the other-direction ratios 36 and 37 are added to 23
                        ' and 24, and column 22 of both rows becomes their sum: 0.4 and 0.5 give
                        ' 0.9 in each row.
                        If calc_opt1 = 1 Then
                            resf0(xk, 23) = resf0(xk, 23) + wk_resf(xk, 36)
                            resf0(xk, 24) = resf0(xk, 24) + wk_resf(xk, 37)
                        End If
                    End If
                Next
                If calc_opt1 = 1 Then
                    resf0(0, 22) = resf0(0, 22) + resf0(1, 22)
                    resf0(1, 22) = resf0(0, 22)
                End If
                ' Each ratio above 1 in columns 22..24 adds one to err_index(0), and column 25
                ' above 1 adds one to err_index(1); the counters are added to, not reset, here.
                For xi = 0 To 1
                    If ud(xi) >= 0 Then
                        For xj = 22 To 24
                            If resf0(xi, xj) > 1 Then
                                err_index(0) = err_index(0) + 1
                            End If
                        Next
                        If resf0(xi, 25) > 1 Then
                            err_index(1) = err_index(1) + 1
                        End If
                    End If
                Next
                ' resf0(0,30) is total bar value over section area, which col_152_base sets equal
                ' for both directions; below 0.8 percent it adds one to err_index(3).
                If 100.0# * resf0(0, 30) < 0.8 Then
                    err_index(3) = err_index(3) + 1
                End If
                col_150_base = 1
            End If
        End If
    End Function
    ''' <summary>
    ''' Follows col_150_base's sequence but skips the input checks, the circular bar minimum, the
    ''' base plate size check and the err_index(3) test. It still returns 0 when the effective-depth
    ''' check fails and 1 otherwise. Only resf0 columns 0..5, 7, 22 and 25 are filled, from work
    ''' columns 0..5, 6, 27 and 30.
    ''' </summary>
    Private Function col_150_base_snow(ByRef datf10() As Single, ByRef datf20(,) As Single, ByRef dati10() As Integer, _
                                       ByRef dati20() As Integer, ByRef resf0(,) As Single, ByRef opt0() As Integer, _
                                       ByRef ud() As Integer, ByRef kei_mat() As Integer) As Integer
        Dim wk_datf1(Dn1max) As Single
        Dim wk_datf2(1, 7) As Single
        Dim wk_dati1(Sn1max) As Integer
        Dim wk_dati2(5) As Integer
        Dim wk_opt(15) As Integer
        Dim wk_resf(1, Rn) As Single
        Dim wk_stress(1, 7) As Single
        Dim wk_wk0(1, 6) As Single
        Dim wk_wk1(1, 4) As Single
        Dim xi, xj, xk As Integer
        For xi = 0 To Dn1max
            wk_datf1(xi) = datf10(xi)
        Next
        For xi = 0 To 1
            wk_datf1(xi * 15 + 9) = datf20(xi, 5)
            wk_datf1(xi * 15 + 10) = datf20(xi, 6)
        Next
        For xi = 0 To 1
            For xj = 0 To 3
                wk_datf2(xi, xj) = datf20(xi, xj)
            Next
        Next
        For xi = 0 To Sn1max
            wk_dati1(xi) = dati10(xi)
        Next
        wk_dati1(1) = dati20(2)
        wk_dati1(8) = dati20(3)
        wk_dati1(2) = 0
        wk_dati1(9) = 0
        For xi = 0 To 5
            wk_dati2(xi) = dati20(xi)
        Next
        For xi = 0 To 15
            wk_opt(xi) = opt0(xi)
        Next
        wk_opt(9) = wk_opt(11)
        wk_opt(10) = wk_opt(12)
        For xi = 0 To 1
            For xj = 0 To Rn
                wk_resf(xi, xj) = 0
            Next
        Next
        ' Still raises bar counts to 2, but with no circular check each direction keeps its own
        ' count.
        For xi = 0 To 1
            If wk_dati1(xi * 7) < 2 Then
                wk_dati1(xi * 7) = 2
            End If
            If wk_dati1(xi * 7 + 1) < 2 Then
                wk_dati1(xi * 7 + 1) = 2
            End If
        Next
        For xi = 0 To 1
            For xj = 0 To 7
                wk_stress(xi, xj) = 0
            Next
            If ud(xi) <> -1 Then
                wk_stress(xi, 0) = wk_datf1(xi * 15 + 3)
                wk_stress(xi, 1) = wk_datf1(xi * 15 + 3) + wk_datf1(xi * 15 + 4)
                wk_stress(xi, 2) = wk_datf1(xi * 15 + 3) - wk_datf1(xi * 15 + 4)
                wk_stress(xi, 3) = wk_datf1(xi * 15 + 5)
                wk_stress(xi, 4) = wk_datf1(xi * 15 + 5) + wk_datf1(xi * 15 + 6)
                wk_stress(xi, 5) = wk_datf1(xi * 15 + 7)
                wk_stress(xi, 6) = wk_datf1(xi * 15 + 7) + wk_datf1(xi * 15 + 8)
                If wk_opt(3) = 0 And wk_datf1(xi * 15 + 13) > UNT1 Then
                    wk_stress(xi, 4) = System.Math.Abs(wk_stress(xi, 4) - wk_datf1(xi * 15 + 8) * wk_datf1(xi * 15 + 13))
                End If
                If xi = 0 Then
                    xk = 1
                Else
                    xk = 0
                End If
                wk_stress(xi, 7) = wk_datf1(xk * 15 + 5) + wk_datf1(xi * 15 + 14)
            End If
            For xj = 0 To 7
                wk_stress(xi, xj) = kn_to_t(wk_stress(xi, xj))
            Next
        Next
        For xi = 0 To 1
            For xj = 0 To 4
                wk_wk0(xi, xj) = 0
            Next
        Next
        stl_def()
        For xk = 0 To 1
            If Not ((xk = 0 And wk_opt(4) = 4) Or (xk = 1 And wk_opt(4) = 3)) Then
                col_151_base(xk, wk_datf1, wk_datf2, wk_dati2, wk_opt, wk_resf, wk_wk0)
            End If
        Next
        For xi = 0 To 1
            For xj = 0 To 4
                wk_wk1(xi, xj) = 0
            Next
        Next
        set_bar_ft1(bar_ft)
        con_use = wk_datf1(30)
        con_use = 10 * con_use
        dt_s = wk_datf1(31)
        bar_use = wk_opt(6)
        bar_use_s = wk_opt(7)
        con_mat = wk_opt(8)
        col_152_base(wk_datf1, wk_dati1, wk_opt, wk_resf, ud, kei_mat, wk_stress, wk_wk0, wk_wk1)
        For xi = 0 To 1
            If wk_wk1(xi, 1) - 2.0# * wk_wk1(xi, 2) < UNT1 Then
                col_150_base_snow = 0
                Exit Function
            End If
        Next
        col_153_base(wk_datf1, wk_dati1, wk_opt, wk_resf, ud, kei_mat, wk_stress, wk_wk1)
        For xk = 0 To 1
            For xi = 0 To 6
                wk_resf(xk, xi) = wk_stress(xk, xi)
            Next
        Next
        If unit_si = 1 Then
            For xi = 0 To 1
                For xj = 0 To 26
                    wk_resf(xi, xj) = t_to_kn(wk_resf(xi, xj))
                Next
                For xj = 32 To 35
                    wk_resf(xi, xj) = t_to_kn(wk_resf(xi, xj))
                Next
            Next
        End If
        datf10(2) = wk_wk1(0, 2)
        datf10(17) = wk_wk1(1, 2)
        For xi = 0 To 1
            For xj = 0 To Rn
                resf0(xi, xj) = 0
            Next
        Next
        For xk = 0 To 1
            If ud(xk) <> -1 Then
                For xi = 0 To 5
                    resf0(xk, xi) = wk_resf(xk, xi)
                Next
                resf0(xk, 7) = wk_resf(xk, 6)
                resf0(xk, 22) = wk_resf(xk, 27)
                resf0(xk, 25) = wk_resf(xk, 30)
            End If
        Next
        ' With calc_opt1 = 1, column 22 of both directions is again summed into each row.
        If calc_opt1 = 1 Then
            resf0(0, 22) = resf0(0, 22) + resf0(1, 22)
            resf0(1, 22) = resf0(0, 22)
        End If
        For xi = 0 To 1
            If ud(xi) >= 0 Then
                For xj = 22 To 24
                    If resf0(xi, xj) > 1 Then
                        err_index(0) = err_index(0) + 1
                    End If
                Next
                If resf0(xi, 25) > 1 Then
                    err_index(1) = err_index(1) + 1
                End If
            End If
        Next
        col_150_base_snow = 1
    End Function
    ''' <summary>
    ''' Fills row xy of wk0 from the four steel dimensions in datf2 row xy, each scaled by 0.1, with
    ''' dimensions 2 and 3 swapped into columns 3 and 2; column 4 gets the bh_ai result. datf1,
    ''' dati2 and resf are not read.
    ''' </summary>
    Private Sub col_151_base(ByVal xy As Integer, ByRef datf1() As Single, ByRef datf2(,) As Single, _
                             ByVal dati2() As Integer, ByVal opt() As Integer, ByRef resf(,) As Single, _
                             ByRef wk0(,) As Single)
        Dim wk_ai(6) As Single
        Dim xi As Integer
        Dim wk_h(4) As Single
        For xi = 0 To 3
            wk_h(xi) = datf2(xy, xi)
        Next
        wk_h(4) = 0
        bh_ai(wk_h, wk_ai)
        ' And binds tighter than Or. For opt(4) = 1 in direction 1 or opt(4) = 2 in direction 0,
        ' 0.01*h1*h3 (equal to wk0(xy,1)*wk0(xy,2)) is taken off wk_ai(0); h1 = 200 and h3 = 10
        ' remove 20.
        If opt(4) = 1 And xy = 1 Or opt(4) = 2 And xy = 0 Then
            wk_ai(0) = wk_ai(0) - 0.01 * wk_h(1) * wk_h(3)
        End If
        wk0(xy, 0) = 0.1 * wk_h(0)
        wk0(xy, 1) = 0.1 * wk_h(1)
        wk0(xy, 2) = 0.1 * wk_h(3)
        wk0(xy, 3) = 0.1 * wk_h(2)
        wk0(xy, 4) = wk_ai(0)
    End Sub
    ''' <summary>
    ''' Computes capacities per direction for the long-term (xj 0) and short-term (xj 1) cases, plus
    ''' a third combination (xj 2) through col_base_rm; with snow_case set, only xj 0 runs, using
    ''' short-term values. Results go to resf 7..14 and 17..24, 27..29 and 32..37. wk1 gets width,
    ''' depth and cover (columns 0..2), the direction's bar ratio (3) and the total bar ratio (4).
    ''' </summary>
    Private Sub col_152_base(ByRef datf1() As Single, ByRef dati1() As Integer, ByRef opt() As Integer, _
                             ByRef resf(,) As Single, ByRef ud() As Integer, ByRef kei_mat() As Integer, _
                             ByRef stress(,) As Single, ByRef wk0(,) As Single, ByVal wk1(,) As Single)
        Dim wkh, Dd0, wkd, wk_abt As Single
        Dim wkj, wkk, wkxj As Integer
        Dim wkdt, wkdtde As Single
        Dim sgm(1) As Single
        Dim xi, xj As Integer
        Dim tb(1) As Single
        Dim ptu(1) As Single
        Dim wkg2(1) As Single
        Dim py, wk_py, wk_Pt, wk_md As Single
        Dim wk_nep, wk_nepy, wk_ket As Single
        ' col_dtf runs first, so wk1 copies entries 0..2 of each block after any change it makes.
        Call col_dtf(datf1)
        For xi = 0 To 1
            For xj = 0 To 2
                wk1(xi, xj) = datf1(15 * xi + xj)
            Next
        Next
        For xi = 0 To 1
            ' The depth wk1(xi,1) must exceed twice wk1(xi,2). The exit returns no status, so a
            ' caller that does not repeat this test runs on wk1 rows filled only up to column 2
            ' and on resf as it was.
            If wk1(xi, 1) - 2.0# * wk1(xi, 2) < UNT1 Then
                err_200("柱の有効せいが確保できません", 0)
                Exit Sub
            End If
        Next
        ' tb holds one third and two thirds of con_use for the long-term and short-term cases.
        tb(0) = con_use / 3.0#
        tb(1) = con_use * 2.0# / 3.0#
        ' ptu comes from bar_ft by kei_mat(bar_use). For built-in grades 6 and up, the long-term
        ' value is forced to 2000 (or bar_si(6) in converted units). With bar_maru(3) set, fixed
        ' bar_ft row 5 or 4 is used and wkj = 11 offsets the bar_at lookups.
        If bar_maru(3) = 0 Then
            ptu(0) = bar_ft(kei_mat(bar_use), 0)
            If user_mat = 0 And bar_use >= 6 Then
                If unit_si = 0 Or unit_conv = 0 Then
                    ptu(0) = 2000.0#
                Else
                    ptu(0) = bar_si(6)
                End If
            End If
            ptu(1) = bar_ft(kei_mat(bar_use), 1)
            wkj = 0
        Else
            If bar_maru(6) <> 1 Then
                wkk = 5
            Else
                wkk = 4
            End If
            ptu(0) = bar_ft(wkk, 0)
            ptu(1) = bar_ft(wkk, 1)
            wkj = 11
        End If
        ' Takes steel values from stl_f of grade opt(10), as 0.75*F/1.5 and 0.75*F; F = 235 gives
        ' 117.5 and 176.25.
        wkg2(0) = 0.75 * stl_f(opt(LOAD_IND)) / 1.5
        wkg2(1) = 0.75 * stl_f(opt(LOAD_IND))
        ' wk_abt is one bolt's 0.01*pi*d^2/4 times the perimeter count 2*(n1+n2)-4: d = 20 with n1
        ' = n2 = 3 gives 3.1416 * 8 = 25.13.
        wk_abt = CSng(0.01 * 3.141592F * opt(9) * opt(9) / 4.0#) * (2 * (dati1(1) + dati1(8)) - 4)
        ' In the snow case the long-term slot takes the short-term values, so the xj 0 results
        ' below use them.
        If snow_case > 0 Then
            tb(0) = tb(1)
            ptu(0) = ptu(1)
            wkg2(0) = wkg2(1)
        End If
        For xi = 0 To 1
            If ud(xi) <> -1 Then
                For xj = 0 To 1
                    ' Columns 7 and 17 get wk_abt*wkg2(xj); columns 12 and 22 get that times 0.01
                    ' times this block's entry 10, divided by 4.
                    resf(xi, 7 + xj * LOAD_IND) = wk_abt * wkg2(xj)
                    resf(xi, 12 + xj * LOAD_IND) = 0.01 * wk_abt * wkg2(xj) * datf1(xi * 15 + LOAD_IND) / 4.0#
                Next
            End If
        Next
        ' Dd0 is entry 9 times entry 24, and columns 8 and 18 get 0.001*Dd0*tb(xj).
        Dd0 = datf1(9) * datf1(24)
        For xi = 0 To 1
            If ud(xi) <> -1 Then
                For xj = 0 To 1
                    resf(xi, 8 + xj * LOAD_IND) = 0.001 * Dd0 * tb(xj)
                Next
            End If
        Next
        ' wkh is the section area from direction 0: width times depth, or pi*D^2/4 with D from
        ' wk1(0,1) for a circular column.
        If opt(0) = 0 Then
            wkh = wk1(0, 0) * wk1(0, 1)
        Else
            wkh = 3.141592F * wk1(0, 1) * wk1(0, 1) / 4.0#
        End If
        ' wkd is the total bar value. For a rectangle it is the perimeter count times bar_at (3
        ' and 4 per side give 10 bars); for a circle it uses the larger count. wkd/wkh goes to
        ' wk1(0,4) for both directions.
        If opt(0) = 0 Then
            wkd = (2 * (dati1(0) + dati1(7)) - 4) * bar_at(wkj + bar_use)
        Else
            If dati1(0) > dati1(7) Then
                wkd = dati1(0) * bar_at(wkj + bar_use)
            Else
                wkd = dati1(7) * bar_at(wkj + bar_use)
            End If
        End If
        wk1(0, 4) = wkd / wkh
        wk1(1, 4) = wk1(0, 4)
        ' Reuses wkg2 after its strength values were written to resf; from here wkg2(xi) is
        ' direction xi's steel ratio. It comes from wk0 products or the bh_ai value in wk0(x,4),
        ' and opt(4) 3 and 4 copy one direction's ratio to the other.
        If opt(4) = 0 Then
            wkg2(0) = wk0(0, 1) * wk0(0, 2)
            wkg2(1) = wk0(1, 1) * wk0(1, 2)
        ElseIf opt(4) = 1 Then
            wkg2(0) = wk0(0, 1) * wk0(0, 2)
            wkg2(1) = wk0(0, 4)
        ElseIf opt(4) = 2 Then
            wkg2(0) = wk0(1, 4)
            wkg2(1) = wk0(1, 1) * wk0(1, 2)
        ElseIf opt(4) = 3 Then
            wkg2(0) = wk0(0, 1) * wk0(0, 2)
            wkg2(1) = wkg2(0)
        Else
            wkg2(1) = wk0(1, 1) * wk0(1, 2)
            wkg2(0) = wkg2(1)
        End If
        wkg2(0) = wkg2(0) / wkh
        wkg2(1) = wkg2(1) / wkh
        For xi = 0 To 1
            If ud(xi) <> -1 Then
                ' Counts only this direction's bars, dati1(7*xi).
                wk1(xi, 3) = dati1(7 * xi) * bar_at(wkj + bar_use) / wkh
            End If
        Next
        For xi = 0 To 1
            If ud(xi) <> -1 Then
                If xi = 0 Then
                    ' Swaps the two plate widths per direction, so direction 1 gets entry 9 as
                    ' wkdt.
                    wkdt = datf1(24)
                    wkdtde = datf1(9)
                Else
                    wkdt = datf1(9)
                    wkdtde = datf1(24)
                End If
                If snow_case = 0 Then
                    wkxj = 1
                Else
                    wkxj = 0
                End If
                For xj = 0 To wkxj
                    resf(xi, 9 + xj * LOAD_IND) = 0.001 * wkd * ptu(xj)
                    ' Columns 10 and 20 use the area outside the plate, wkh - Dd0, reduced by (1 -
                    ' 15*wkg2(xi)).
                    resf(xi, 10 + xj * LOAD_IND) = 0.001 * (wkh - Dd0) * tb(xj) * (1.0# - 15.0# * wkg2(xi))
                    wk_nep = 0
                    wk_nepy = 0
                    wk_ket = 0.3
                    ' Scans wk_ket from 0.3 in 0.01 steps and keeps the previous col_nm result as
                    ' soon as wk_py drops, so the peak wk_py is stored. If wk_py never drops, the
                    ' loop stops after the first call with wk_ket past 1.0 and keeps that call's
                    ' values. A negative first wk_py stores zeros.
                    Do
                        col_nm(wk1(xi, 0), wk1(xi, 1), wkdt, wkdtde, (tb(xj) * (1.0# - 15.0# * wkg2(xi))), wk_ket, wk_Pt, wk_py)
                        If wk_ket > 1.0# Then
                            Exit Do
                        ElseIf wk_py < wk_nepy Then
                            wk_Pt = wk_nep
                            wk_py = wk_nepy
                            Exit Do
                        End If
                        wk_nep = wk_Pt
                        wk_nepy = wk_py
                        wk_ket = wk_ket + 0.01
                    Loop
                    resf(xi, 11 + xj * LOAD_IND) = wk_Pt
                    resf(xi, 14 + xj * LOAD_IND) = wk_py
                    ' Columns 13 and 23 get 0.00001 times this direction's bar value
                    ' (wkh*wk1(xi,3)) times (depth - 2*cover) times ptu(xj).
                    resf(xi, 13 + xj * LOAD_IND) = 0.00001 * wkh * wk1(xi, 3) * (wk1(xi, 1) - 2 * wk1(xi, 2)) * ptu(xj)
                Next
            End If
        Next
        ' A second pass runs col_base_rm for stress columns 0..2 (only 0 in the snow case); xj 2
        ' reuses the short-term tb(1).
        For xi = 0 To 1
            If xi = 0 Then
                wkdt = datf1(24)
                wkdtde = datf1(9)
            Else
                wkdt = datf1(9)
                wkdtde = datf1(24)
            End If
            py = 0
            If ud(xi) <> -1 Then
                If snow_case = 0 Then
                    wkxj = 2
                Else
                    wkxj = 0
                End If
                For xj = 0 To wkxj
                    If xj = 0 Then
                        sgm(0) = tb(0) * (1.0# - 15.0# * wkg2(xi))
                    Else
                        sgm(0) = tb(1) * (1.0# - 15.0# * wkg2(xi))
                    End If
                    Call col_base_rm(xi, xj, wk1(xi, 0), wk1(xi, 1), wkdt, wkdtde, stress(xi, xj), sgm(0), resf, py, wk_Pt, wk_md)
                    ' Ratio columns 27..29 divide stress column 3 (xj 0) or 4 (xj 1 and 2) by py;
                    ' a py of 0.01 or less gives the marker 99.99.
                    If py > 0.01 Then
                        If xj = 0 Then
                            resf(xi, 27 + xj) = stress(xi, 3) / py
                        Else
                            resf(xi, 27 + xj) = stress(xi, 4) / py
                        End If
                    Else
                        resf(xi, 27 + xj) = 99.99
                    End If
                    ' Stores Pt and md of xj 1 in 32 and 33 and of xj 2 in 34 and 35 before the
                    ' next call can overwrite them.
                    If xj = 1 Then
                        resf(xi, 32) = wk_Pt
                        resf(xi, 33) = wk_md
                    ElseIf xj = 2 Then
                        resf(xi, 34) = wk_Pt
                        resf(xi, 35) = wk_md
                    End If
                    ' For xj 1 and 2, the other direction's section is checked against stress
                    ' column 7, with wkdt and wkdtde still those of xi. The ratios go to 36 and 37
                    ' and are left unchanged when py is 0.01 or less.
                    If xj > 0 Then
                        If xi = 0 Then
                            wkj = 1
                        Else
                            wkj = 0
                        End If
                        Call col_base_rm(wkj, xj, wk1(wkj, 0), wk1(wkj, 1), wkdt, wkdtde, stress(xi, xj), sgm(0), resf, py, wk_Pt, wk_md)
                        If py > 0.01 Then
                            resf(xi, 35 + xj) = stress(xi, 7) / py
                        End If
                    End If
                Next
            End If
        Next
    End Sub
#End Region
#End Region
End Class
