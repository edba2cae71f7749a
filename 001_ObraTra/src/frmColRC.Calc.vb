' Checks the reinforced-concrete section of one column at its top and bottom ends, in two
' directions (kk = 0 and 1). Each direction uses a block of Dn slots in datf, 6 in dati and 16 in
' resf. col_150 takes the larger |M| and |Q| of both ends and runs col_151 on each end, or
' col_151_snow when snow_case = 1; it then forms the short-term design shear from both ends'
' results. col_151 copies and converts the input, then calls col_dtf, col_des and col_152 in that
' order before the bending, ultimate, bond and shear checks, and counts NG items in err_index. The
' module fields con_use, bar_use, bar_use_s and dt_s are set first and then read by get_n, bar_dtf
' and col_rqa. col_180 prints the stored records page by page.
Option Strict Off
Option Explicit On

Imports System.Math
Imports System.Drawing
Imports System.Drawing.Graphics
Imports System.Drawing.Printing

Partial Public Class frmColRC
    Inherits System.Windows.Forms.Form


    '一軸曲げモーメントに対する設計
    '                                                 S56.10.01
    Private Function col_151_snow(ByRef datf0() As Single, ByRef dati() As Integer, ByRef resf() As Single, ByRef ud() As Integer, ByVal kei_mat() As Integer, ByVal maxmq(,) As Single) As Integer
        ' Snow-case check of one end: only the long-term N and M (slots 3 and 5) are checked,
        ' against 2/3 of con_use and the short-term ft, and the function returns 1 on every path.
        Dim qda, qd, load_x, load_y, ex, q_ptv As Single
        Dim nd, locate As Integer
        Dim pg, pg_s, fcos, dtos As Single
        Dim datf(Dnmax) As Single
        Dim fc(1) As Single
        Dim ft(1) As Single
        Dim load_d(1) As Single
        Dim bar_number(1) As Integer
        Dim tt, i, kk As Integer
        Dim dd, pt, a, j0, ds, j1, sig_load, stb_load, sty_load As Single
        Dim bn(1, 3) As Single
        Dim b, d, dt As Single
        Dim c, e, phie, fs(1), rqa_s(1) As Single
        Dim nn As Single
        Dim rb1, rb2, rb3, rma, rnc, rnt, ttb As Single

        ' Works on a copy so the caller's datf0 keeps its units; only the slots copied back at the
        ' end change.
        For kk = 0 To Dnmax
            datf(kk) = datf0(kk)
        Next
        ' con_use is taken from datf(28) times 10, and the allowables and get_n are all based on
        ' this scaled value.
        datf(28) = 10 * datf(28)
        For kk = 0 To 1
            For i = 3 To 10
                ' Slots 3 to 10 of each direction hold forces and moments, so all of them pass
                ' through kn_to_t before any capacity is compared with them.
                datf(kk * Dn + i) = kn_to_t(datf(kk * Dn + i))
            Next
        Next
        For i = 30 To MAX_DATF
            datf(i) = kn_to_t(datf(i))
        Next
        ' Unlike col_151, slots 50 to 54 stay unconverted here, because col_des is called with
        ' snow = 0 and never reads them.
        For i = 48 To 49
            datf(i) = kn_to_t(datf(i))
        Next
        datf(44) = 0 : datf(45) = 0
        rqa_s(0) = 0 : rqa_s(1) = 0

        set_bar_ft1(bar_ft)
        '----------------------
        'ｽﾄｯﾌﾟ対処
        '----------------------
        For kk = 0 To 41
            ' Clearing resf leaves every ratio at 0 for a direction that is skipped later (ud <
            ' 0), so nothing from the previous member survives.
            resf(kk) = 0
        Next
        '----------------------
        '   変数の代入
        '----------------------
        con_use = datf(28)
        dt_s = datf(29)
        bar_use = dati(12)
        bar_use_s = dati(13)
        con_mat = dati(14)
        ' With dati(16) = 0 the second direction's section is derived from the first: with
        ' dati(15) = 0, slots 14/15 take datf(1)/datf(0) (width and depth swapped); otherwise 14
        ' gets 0 and 15 the diameter in datf(1). Slot 17 repeats the axial force of slot 3.
        If dati(16) = 0 Then
            If dati(15) = 0 Then
                datf(14) = datf(1)
                datf(15) = datf(0)
            Else
                datf(14) = 0
                datf(15) = datf(1)
            End If
            datf(17) = datf(3)
        End If
        '----------------------
        '   有効せい,ｋ１の求める
        '----------------------
        dtos = 1.0#
        ' col_dtf must run after dt_s, bar_use and bar_use_s are set, since bar_dtf reads them to
        ' find the bar centroid distance.
        Call col_dtf(datf)
        Call col_des(datf, 0, resf)
        For kk = 0 To 1
            For i = 0 To 2
                bn(kk, i) = datf(Dn * kk + i)
            Next i
        Next kk
        For kk = 0 To 1
            ud(kk) = 0
            ' And binds tighter than Or: ud = -1 when width and depth are both below UNT1, or when
            ' slots 4, 5 and 6 are all below UNT1. A width below 0.1 with a depth above it marks a
            ' circle (ud = 1); anything else is a rectangle (ud = 0).
            If datf(kk * Dn) < UNT1 And datf(kk * Dn + 1) < UNT1 Or datf(kk * Dn + 4) < UNT1 And datf(kk * Dn + 5) < UNT1 And datf(kk * Dn + 6) < UNT1 Then
                ud(kk) = -1
            ElseIf datf(kk * Dn) < 0.1 And datf(kk * Dn + 1) > 0.1 Then
                ud(kk) = 1
            End If
        Next kk
        '----------------------
        '   主筋の断面積の算定
        '----------------------
        fc(1) = con_use * 2 / 3
        '-long-Term-(2730*2/3=1825ｋｇ)ｆｔ=1800
        If bar_maru(3) = 0 Then
            ' locate picks the block of bar_at used for areas: 0 for the first set, SnmaxOld when
            ' bar_maru(3) is set, where ft comes from row 5, or row 4 when bar_maru(6) = 1.
            ft(1) = bar_ft(kei_mat(bar_use), 1)
            locate = 0
        Else
            If bar_maru(6) <> 1 Then
                i = 5
            Else
                i = 4
            End If
            ft(1) = bar_ft(i, 1)
            locate = SnmaxOld
        End If
        ' Both indices carry the short-term values, so col_152 and the bending check below size
        ' and check the snow case with 2fc/3 and the short-term ft.
        fc(0) = fc(1)
        ft(0) = ft(1)
        ' col_152 only fills bar counts that are 0; if a required ratio cannot be found it sets
        ' the count to 999 and ud to -2.
        Call col_152(datf, dati, resf, ud, fc, ft)
        '----------------------
        '   計算
        '----------------------
        For kk = 0 To 1
            If ud(kk) < 0 Then
            Else
                ' a is the total main-bar area of the direction. bn(kk,3) is that area over b·D
                ' for a rectangle or over πD²/4 for a circle, and is passed to col_rna/col_rma as
                ' pt or pg.
                a = dati(kk * 6) * bar_at(locate + bar_use)
                If ud(kk) = 0 Then
                    bn(kk, 3) = a / (bn(kk, 0) * bn(kk, 1))
                    b = bn(kk, 0)
                    d = bn(kk, 1)
                Else
                    bn(kk, 3) = a / (3.141592F * bn(kk, 1) * bn(kk, 1) / 4)
                    b = Sqrt(3.141592F * bn(kk, 1) * bn(kk, 1) / 4)
                    d = b
                    If dati(6 * kk) <= 4 Then
                        nn = 2
                    Else
                        nn = 2 + (dati(6 * kk) - 4) / 4
                    End If
                End If
            End If
        Next kk
        '----------------------
        ' 設計応力度との比較
        '----------------------
        For kk = 0 To 1
            If ud(kk) < 0 Then
            Else
                ' qd is the long-term axial force; it must lie strictly between rnt and rnc for
                ' col_rma to be called, otherwise rma stays 0.
                qd = datf(Dn * kk + 3)
                rma = 0
                If ud(kk) = 0 Then
                    Call col_rna(bn(kk, 0), bn(kk, 1), bn(kk, 2), fc(0), ft(0), bn(kk, 3), rb1, rb2, rb3, rnc, rnt)
                    If qd < rnc And qd > rnt Then
                        Call col_rma(bn(kk, 0), bn(kk, 1), bn(kk, 2), fc(0), ft(0), bn(kk, 3), qd, rb1, rb2, rb3, rma)
                    End If
                Else
                    Call col_rna_en(bn(kk, 1), bn(kk, 2), fc(0), ft(0), bn(kk, 3), rb1, rb2, rb3, rnc, rnt, ttb)
                    If qd < rnc And qd > rnt Then
                        Call col_rma_en(bn(kk, 1), bn(kk, 2), fc(0), ft(0), bn(kk, 3), qd, rb1, rb2, rb3, ttb, rma)
                    End If
                End If
                ' The ratio is |M| / Ma in slot 6; a capacity at or below UNT1 gives 99.999, which
                ' counts as NG below. For example, Ma = 20 and |M| = 15 give 0.75.
                If rma > UNT1 Then
                    resf(16 * kk + 3) = rma
                    resf(16 * kk + 6) = Abs(datf(Dn * kk + 5)) / rma
                Else
                    resf(16 * kk + 6) = 99.999
                End If
            End If
        Next kk
        '
        ' せん断検討
        '
        If bar_maru(4) = 0 Then
            locate = 0
        Else
            locate = SnmaxOld
        End If
        If bar_use_s > 10 Then
            ' Hoop area: bar_use_s above 10 selects row bar_use_s - 10 of hi_bar_data; otherwise
            ' the bar_at entry in the block chosen by bar_maru(4).
            a = hi_bar_data(bar_use_s - 10, 1)
        Else
            a = bar_at(locate + bar_use_s)
        End If
        For kk = 0 To 1
            bar_number(kk) = 0
            If dati(6 * kk + 1) = 0 Or dati(6 * kk + 2) = 0 Then
                ud(kk) = -2
            End If
            If ud(kk) >= 0 Then
                If ud(kk) = 0 Then
                    ' pw = legs × area / (0.1 × b × spacing); for example 2 × 0.71 / (0.1 × 60 ×
                    ' 100) = 0.00237. A leg count or spacing of 0 sets ud = -2 first, so the
                    ' division is never reached with them.
                    ex = dati(6 * kk + 1) * a / (0.1 * bn(kk, 0) * dati(6 * kk + 2))
                Else
                    d = Sqrt(3.141592F * bn(kk, 1) * bn(kk, 1) / 4)
                    ex = dati(6 * kk + 1) * a / (0.1 * d * dati(6 * kk + 2))
                End If
                resf(16 * kk + 9) = ex
                If ex < 0.0019 Then bar_number(kk) = 1
            End If
        Next kk

        Call con_fs(fs)

        ' Only the short-term fs is used, so the snow allowable shear is the short-term one.
        fs(0) = fs(1)
        For kk = 0 To 1
            If ud(kk) < 0 Then
            Else
                If ud(kk) = 0 Then
                    d = bn(kk, 0)
                    b = bn(kk, 1)
                Else
                    d = Sqrt(3.141592F * bn(kk, 1) * bn(kk, 1) / 4)
                    b = d
                End If
                dt = bn(kk, 2)
                ex = 1.0
                If maxmq(kk, 2) > UNT1 Then
                    ' Here d holds the width and b the depth, so b - dt is the effective depth.
                    ' With M/(Q·d) = 2, α = 4/3; 1 gives 2, clamped to 1.5; 4 gives 0.8, raised to
                    ' 1.0.
                    ex = maxmq(kk, 0) / (maxmq(kk, 2) * 0.01 * (b - dt))
                    ex = 4 / (ex + 1)
                    If ex < 1.0 Then
                        ex = 1.0
                    ElseIf ex > 1.5 Then
                        ex = 1.5
                    End If
                End If
                ' Qa = 0.001·width·(7/8)(D - dt)·α·fs goes to slot 10 and |Q|/Qa to slot 12; α
                ' itself is kept in slot 16kk + Dn.
                resf(16 * kk + 10) = 0.001 * d * (b - dt) * 7 / 8 * ex * fs(0)
                If resf(16 * kk + 10) > UNT1 Then
                    resf(16 * kk + 12) = Abs(datf(Dn * kk + 7)) / resf(16 * kk + 10)
                End If
                resf(16 * kk + Dn) = ex
            End If
        Next kk
        If calc_opt1 = 1 Then
            ' Two-way bending, as in col_151: both directions end up with the sum of the two
            ' long-term ratios.
            resf(6) = resf(6) + resf(Snmax) : resf(Snmax) = resf(6)
        End If
        For kk = 0 To 1
            If ud(kk) >= 0 Then
                ' err_index(0) counts bending ratios above 1 and err_index(1) shear ratios above
                ' 1, over both ends, since col_150 clears them once.
                If resf(kk * 16 + 6) > 1 Then err_index(0) = err_index(0) + 1
                If resf(kk * 16 + 12) > 1 Then err_index(1) = err_index(1) + 1
            End If
        Next kk
        '----------------------
        '  破壊規定の強度低減係数
        '----------------------
        datf0(2) = datf(2)
        ' Slots 2, Dn and 15 to 17 go back to the caller; slot 17 is converted back with t_to_kn
        ' because it was converted on entry.
        datf0(Dn) = datf(Dn)
        datf0(15) = datf(15)
        datf0(16) = datf(16)
        datf0(17) = t_to_kn(datf(17))
        col_151_snow = 1
    End Function

    ''' <summary>
    ''' Checks the column top (datf1, dati1, resf1) and bottom (datf2, dati2, resf2) and returns 1,
    ''' or 0 when a check cannot run, so col_170 saves nothing. err_index counts the NG items of
    ''' both ends. The short-term design shear needs the ultimate moments of both ends, so it is
    ''' formed here after the two ends are checked; its results go to resf1, datf1 and datf2.
    ''' </summary>
    Public Function col_150(ByVal datf1() As Single, ByVal datf2() As Single, ByVal dati1() As Integer, ByVal dati2() As Integer, ByVal resf1() As Single, ByVal resf2() As Single, ByVal ud() As Integer, ByVal kei_mat() As Integer) As Integer
        Dim maxmq(1, 2) As Single
        Dim kk, ret As Integer
        Dim ql, qe, qd, qu, mt, mb, an, alp As Single

        ' Counters 0 to 9 are cleared once per column, so each collects NG items of both ends and
        ' both directions.
        For kk = 0 To 9
            err_index(kk) = 0
        Next kk
        ' Column 0 holds the larger |M| and column 2 the larger |Q| of top and bottom, in the
        ' input units (kN･m, kN); column 1 is not used.
        For kk = 0 To 1
            ' maxmq stays in the input units; only the ratio M/Q is taken from it in the shear α,
            ' so unit conversion is not needed there.
            maxmq(kk, 0) = Abs(datf1(kk * Dn + 5))
            If maxmq(kk, 0) < Abs(datf2(kk * Dn + 5)) Then maxmq(kk, 0) = Abs(datf2(kk * Dn + 5))
            maxmq(kk, 2) = Abs(datf1(kk * Dn + 7))
            If maxmq(kk, 2) < Abs(datf2(kk * Dn + 7)) Then maxmq(kk, 2) = Abs(datf2(kk * Dn + 7))
        Next kk
        '----------------------
        '   積雪時
        '----------------------
        If snow_case = 1 Then
            ' ud is rewritten by each call; the snow path returns the second call's result and
            ' forms no short-term design shear.
            ret = col_151_snow(datf1, dati1, resf1, ud, kei_mat, maxmq)
            ret = col_151_snow(datf2, dati2, resf2, ud, kei_mat, maxmq)
            col_150 = ret
            Exit Function
        End If
        ' The same ud array is overwritten by the second call, so the loop below sees the bottom
        ' end's direction states.
        ret = col_151(datf1, dati1, resf1, ud, kei_mat, maxmq)
        If ret = 0 Then
            col_150 = 0
            Exit Function
        End If
        ret = col_151(datf2, dati2, resf2, ud, kei_mat, maxmq)
        If ret = 0 Then
            col_150 = 0
            Exit Function
        End If
        '----------------------
        '   短期設計用せん断力
        '----------------------
        For kk = 0 To 1
            ' Example with ql = 10, n = 1.5, qe = 8: qd = 22; with α = 1, Mu top = Mu bottom = 30
            ' and h0 = 3, qu = 10 + 20 = 30. Method 1 gives 30, method 3 gives 22 and method 4
            ' gives 18.
            If ud(kk) >= 0 Then
                ql = kn_to_t(maxmq(kk, 2))
                If dati1(22) = 2 Then ql = ql - (snow_opt1 - snow_opt2) * kn_to_t(datf1(53 + kk))
                ' qe is read from slot 32 + kk of the top end's data only; the bottom end's copy
                ' is not consulted.
                qe = kn_to_t(datf1(32 + kk))
                ' QL + n·QE, with n below 1 taken as 1.
                an = datf1(kk * Dn + 12)
                If an < 1 Then an = 1
                qd = ql + an * qe
                ' QL + α·(Mu top + Mu bottom)/h0. Flags 4 and 5 take the beam moment at that end
                ' instead of the column's own Mu.
                If dati1(kk * 6 + 4) = 1 Then mt = kn_to_t(datf1(kk * Dn + 9)) Else mt = resf1(16 * kk + 15)
                If dati1(kk * 6 + 5) = 1 Then mb = kn_to_t(datf1(kk * Dn + 10)) Else mb = resf2(16 * kk + 15)
                alp = datf1(kk * Dn + 13)
                If alp < 1 Then alp = 1
                If datf1(kk * Dn + SnmaxOld) > UNT1 Then
                    ' With no clear height (slot SnmaxOld at or below UNT1), the Mu-based shear
                    ' falls back to QL + n·QE.
                    qu = ql + alp * (mt + mb) / datf1(kk * Dn + SnmaxOld)
                Else
                    qu = qd
                End If
                ' 1: Mu, 3: the smaller of both, 4: QL + QE (damage limit); any other value
                ' keeps QL + n·QE.
                Select Case dati1(kk * 6 + 3)
                    Case 1 : qd = qu
                    Case 3 : If qu < qd Then qd = qu
                    Case 4 : qd = ql + qe
                End Select
                ' The design shear is stored back in both ends' data through t_to_kn, so the
                ' caller sees it in the input units.
                datf1(44 + kk) = t_to_kn(qd)
                datf2(44 + kk) = datf1(44 + kk)
                ' Slot SnmaxOld of resf holds the short-term capacity from col_rqa; the same qd is
                ' divided by each end's capacity into slot 13.
                If resf1(16 * kk + SnmaxOld) > UNT1 Then resf1(16 * kk + 13) = qd / resf1(16 * kk + SnmaxOld)
                If resf2(16 * kk + SnmaxOld) > UNT1 Then resf2(16 * kk + 13) = qd / resf2(16 * kk + SnmaxOld)
                If resf1(16 * kk + 13) > 1 Or resf2(16 * kk + 13) > 1 Then err_index(1) = err_index(1) + 1
                ' The bond row shows the larger stress of the two ends in resf1 and its allowable
                ' in resf2, which is how show_res compares them.
                If resf2(38 + kk) > resf1(38 + kk) Then resf1(38 + kk) = resf2(38 + kk)
                resf2(38 + kk) = resf1(36 + kk)
            End If
        Next kk
        col_150 = 1
    End Function

    '一軸曲げモーメントとせん断力に対する設計（長期・短期）
    ''' <summary>
    ''' Checks one end of the column in both directions, long term and short term (N ± ΔN with
    ''' M + ΔM), and returns 1, or 0 without a concrete strength. Works on a copy of datf0 like
    ''' col_151_snow; only indices 2 and 14 to 17 go back. Forces and moments stay in t and t･m in
    ''' resf, the bond stresses in 38/39 and their allowables in 36/37 are in N/mm².
    ''' </summary>
    Private Function col_151(ByRef datf0() As Single, ByRef dati() As Integer, ByRef resf() As Single, ByRef ud() As Integer, ByVal kei_mat() As Integer, ByVal maxmq(,) As Single) As Integer
        Dim datf(Dnmax) As Single
        Dim fc(1), ft(1), fs(1) As Single
        Dim bn(1, 3) As Single
        Dim i, j, kk, ko, locate As Integer
        Dim a, ag, b, d, dt, ex, nd, md, rma, wft, nn, fa As Single
        Dim rb1, rb2, rb3, rnc, rnt, ttb As Single

        ' Copy and conversions as in col_151_snow, so the caller's datf0 keeps its input values.
        For kk = 0 To Dnmax
            datf(kk) = datf0(kk)
        Next
        ' con_use is 10 times datf(28); the check below stops the whole end when it is not
        ' positive.
        datf(28) = 10 * datf(28)
        For kk = 0 To 1
            For i = 3 To 10
                datf(kk * Dn + i) = kn_to_t(datf(kk * Dn + i))
            Next
        Next
        For i = 30 To MAX_DATF
            datf(i) = kn_to_t(datf(i))
        Next
        ' 48, 49 are ME'; 50 to 54 the snow loads that col_des subtracts.
        For i = 48 To 54
            datf(i) = kn_to_t(datf(i))
        Next
        For kk = 0 To 41
            resf(kk) = 0
        Next
        set_bar_ft1(bar_ft)
        '----------------------
        '   変数の代入
        '----------------------
        con_use = datf(28)
        ' resf has already been cleared, so a rejected end leaves zeros, and col_150 returns 0
        ' without checking the other end.
        If con_use < UNT1 Then
            Call err_300("コンクリート強度")
            col_151 = 0
            Exit Function
        End If
        dt_s = datf(29)
        bar_use = dati(12)
        bar_use_s = dati(13)
        con_mat = dati(14)
        If dati(16) = 0 Then
            If dati(15) = 0 Then
                datf(14) = datf(1)
                datf(15) = datf(0)
            Else
                datf(14) = 0
                datf(15) = datf(1)
            End If
            datf(17) = datf(3)
        End If
        '----------------------
        '   有効せい,短期応力
        '----------------------
        Call col_dtf(datf)
        ' dati(22) = 2 takes the (snow_opt1 - snow_opt2) share of snow out of the short-term cases.
        Call col_des(datf, dati(22), resf)
        For kk = 0 To 1
            For i = 0 To 2
                bn(kk, i) = datf(Dn * kk + i)
            Next i
        Next kk
        For kk = 0 To 1
            ud(kk) = 0
            ' Same direction states as col_151_snow: -1 for no section or no forces, 1 for a
            ' circle, 0 for a rectangle.
            If datf(kk * Dn) < UNT1 And datf(kk * Dn + 1) < UNT1 Or datf(kk * Dn + 4) < UNT1 And datf(kk * Dn + 5) < UNT1 And datf(kk * Dn + 6) < UNT1 Then
                ud(kk) = -1
            ElseIf datf(kk * Dn) < 0.1 And datf(kk * Dn + 1) > 0.1 Then
                ud(kk) = 1
            End If
        Next kk
        '----------------------
        '   許容応力度
        '----------------------
        ' Index 0 is long term (Fc/3), index 1 short term (2Fc/3).
        fc(0) = con_use / 3
        fc(1) = con_use * 2 / 3
        If bar_maru(3) = 0 Then
            ft(0) = bar_ft(kei_mat(bar_use), 0)
            ' Deformed bars from D29 up take the lower long-term value.
            If user_mat = 0 And bar_use >= 6 Then
                If unit_si = 0 Or unit_conv = 0 Then
                    ft(0) = 2000
                Else
                    ft(0) = bar_si(6)
                End If
            End If
            ft(1) = bar_ft(kei_mat(bar_use), 1)
            locate = 0
        Else
            If bar_maru(6) <> 1 Then
                i = 5
            Else
                i = 4
            End If
            ft(0) = bar_ft(i, 0)
            ft(1) = bar_ft(i, 1)
            locate = SnmaxOld
        End If
        ' Slot 8 carries QL + n·QE to the hoop sizing in col_152 (QL + QE for method 4).
        For kk = 0 To 1
            nd = datf(kk * Dn + 12)
            If nd < 1 Or dati(kk * 6 + 3) = 4 Then nd = 1
            ' Example: |QL| = 10, n = 1.5, QE = 8 gives 22 in slot 8; with method 4 n is forced to
            ' 1, giving 18.
            datf(kk * Dn + 8) = Abs(datf(kk * Dn + 7)) + nd * datf(32 + kk)
        Next kk
        Call col_152(datf, dati, resf, ud, fc, ft)
        '----------------------
        '   主筋比
        '----------------------
        For kk = 0 To 1
            If ud(kk) >= 0 Then
                ' The same ratio as in col_151_snow; it must be set after col_152, which may have
                ' just filled dati(kk * 6).
                a = dati(kk * 6) * bar_at(locate + bar_use)
                If ud(kk) = 0 Then
                    bn(kk, 3) = a / (bn(kk, 0) * bn(kk, 1))
                Else
                    bn(kk, 3) = a / (3.141592F * bn(kk, 1) * bn(kk, 1) / 4)
                End If
            End If
        Next kk
        '----------------------
        ' 設計応力度との比較
        '----------------------
        ' Case 0: long-term N, M (slots 3, 6); case 1: N + ΔN and case 2: N - ΔN with M + ΔM
        ' (slots 4/7 and 5/8), short-term allowables.
        For kk = 0 To 1
            If ud(kk) >= 0 Then
                For i = 0 To 2
                    If i = 0 Then
                        nd = datf(Dn * kk + 3)
                        md = Abs(datf(Dn * kk + 5))
                        j = 0
                    Else
                        ' For i = 1 and 2 the axial force comes from col_des (slots 16kk and 16kk
                        ' + 1), and both use the moment M + ΔM from slot 16kk + 2.
                        nd = resf(16 * kk + i - 1)
                        md = Abs(resf(16 * kk + 2))
                        j = 1
                    End If
                    rma = 0
                    If ud(kk) = 0 Then
                        Call col_rna(bn(kk, 0), bn(kk, 1), bn(kk, 2), fc(j), ft(j), bn(kk, 3), rb1, rb2, rb3, rnc, rnt)
                        If nd < rnc And nd > rnt Then
                            Call col_rma(bn(kk, 0), bn(kk, 1), bn(kk, 2), fc(j), ft(j), bn(kk, 3), nd, rb1, rb2, rb3, rma)
                        End If
                    Else
                        Call col_rna_en(bn(kk, 1), bn(kk, 2), fc(j), ft(j), bn(kk, 3), rb1, rb2, rb3, rnc, rnt, ttb)
                        If nd < rnc And nd > rnt Then
                            Call col_rma_en(bn(kk, 1), bn(kk, 2), fc(j), ft(j), bn(kk, 3), nd, rb1, rb2, rb3, ttb, rma)
                        End If
                    End If
                    ' Outside rnt..rnc the ratio is 99.999, an NG.
                    If rma > UNT1 Then
                        ' Capacities go to slots 3 to 5 and ratios to slots 6 to 8 of the
                        ' direction's block.
                        resf(16 * kk + 3 + i) = rma
                        resf(16 * kk + 6 + i) = md / rma
                    Else
                        resf(16 * kk + 6 + i) = 99.999
                    End If
                Next i
            End If
        Next kk
        If calc_opt1 = 1 Then
            ' Two-way bending: the long-term ratios of both directions are added, and each
            ' short-term ratio gets the other direction's ML + ME' over its short-term capacity.
            resf(6) = resf(6) + resf(Snmax) : resf(Snmax) = resf(6)
            For kk = 0 To 1
                ko = 1 - kk
                If ud(kk) >= 0 And ud(ko) >= 0 Then
                    For i = 0 To 1
                        If resf(16 * ko + 4 + i) > UNT1 Then
                            ' Example: short-term ratio 0.6, the other direction's |M| = 5 with
                            ' ME' = 3, over its capacity 20, gives 0.6 + 0.4 = 1.0.
                            resf(16 * kk + 7 + i) = resf(16 * kk + 7 + i) + (Abs(datf(Dn * ko + 5)) + datf(48 + kk)) / resf(16 * ko + 4 + i)
                        End If
                    Next i
                End If
            Next kk
        End If
        '----------------------
        '  終局曲げ耐力,引張鉄筋比,付着
        '----------------------
        ' Long-term allowable bond stress of bars other than top bars, short term 1.5 times.
        If bar_maru(3) = 0 Then
            fa = con_use / 10
            ' Example: con_use = 240 gives 24 against 13.5 + 9.6 = 23.1, so fa = 23.1; for round
            ' bars 0.06 × 240 = 14.4 is cut to 13.5.
            If fa > 13.5 + 0.04 * con_use Then fa = 13.5 + 0.04 * con_use
        Else
            fa = 0.06 * con_use
            If fa > 13.5 Then fa = 13.5
        End If
        For kk = 0 To 1
            If ud(kk) >= 0 Then
                ' nn is the number of bars on the tension side; a circle counts 2 + (n - 4)/4 of its
                ' n bars and uses the square of equal area.
                If ud(kk) = 0 Then
                    b = bn(kk, 0)
                    d = bn(kk, 1)
                    nn = dati(6 * kk)
                    ' A rectangle's perimeter bars are 2(n0 + n1) - 4, since each corner bar is
                    ' counted in both directions; 4 and 4 give 12 bars.
                    ag = (2 * (dati(0) + dati(6)) - 4) * bar_at(locate + bar_use)
                Else
                    b = Sqrt(3.141592F * bn(kk, 1) * bn(kk, 1) / 4)
                    d = b
                    If dati(6 * kk) <= 4 Then
                        nn = 2
                    Else
                        nn = 2 + (dati(6 * kk) - 4) / 4
                    End If
                    ag = dati(6 * kk) * bar_at(locate + bar_use)
                End If
                dt = bn(kk, 2)
                a = nn * bar_at(locate + bar_use)
                ' Mu = 0.8·at·σy·D + 0.5·N·D·(1 - N/(b·D·Fc)), reduced linearly to Nmax above
                ' 0.4·b·D·Fc and 0.8·at·σy·D + 0.4·N·D in tension; the largest over NL, N ± ΔN.
                rnc = b * d * con_use + ag * ft(1)
                rma = 0
                For i = 0 To 2
                    ' The loop takes N + ΔN, N - ΔN and then the long-term N (×1000 to the
                    ' section's force scale), and keeps the largest Mu.
                    If i = 2 Then nd = 1000 * datf(Dn * kk + 3) Else nd = 1000 * resf(16 * kk + i)
                    If nd > 0.4 * b * d * con_use Then
                        ex = (0.8 * a * ft(1) * d + 0.12 * b * d * d * con_use) * (rnc - nd) / (rnc - 0.4 * b * d * con_use)
                    ElseIf nd >= 0 Then
                        ex = 0.8 * a * ft(1) * d + 0.5 * nd * d * (1 - nd / (b * d * con_use))
                    Else
                        ex = 0.8 * a * ft(1) * d + 0.4 * nd * d
                    End If
                    If ex > rma Then rma = ex
                Next i
                resf(16 * kk + 15) = rma * UNT2
                ' Slot 15 (Mu) feeds col_150's shear; slot 32 + kk is the tension bar ratio
                ' a/(b·(D - dt)), compared with the limit in slot 34 + kk.
                resf(32 + kk) = a / (b * (d - dt))
                ' 限界引張鉄筋比 from the shear span ratio M/(Q·D) of the short-term forces, as for
                ' beams; k is 0.7 with two bars on the face, else 0.6.
                If dati(20 + kk) > 0 And bar_maru(3) = 0 Then
                    md = Abs(datf(Dn * kk + 5)) + datf(Dn * kk + 6)
                    ex = Abs(datf(Dn * kk + 7)) + datf(32 + kk)
                    If ex > UNT1 Then
                        ' ex becomes the shear span ratio 100·M/(Q·D); the limit is only computed
                        ' for ratios above 0.001 and below 3, otherwise slot 34 stays 0 and no NG
                        ' is counted.
                        ex = 100 * md / (ex * d)
                        If 0.001 < ex And ex < 3 Then
                            If dati(6 * kk) = 2 Then nd = 0.7 Else nd = 0.6
                            resf(34 + kk) = col_153(ex, 10 * d, 10 * dt, 0.1 * con_use, 0.1 * ft(1), nd, bar_use)
                        End If
                    End If
                End If
                ' τ = (QL + QE)/(ψ·j); ψ is 3 + bar index cm for deformed bars (D10 3 cm ... D41
                ' 13 cm) and π·d for round bars.
                If bar_maru(3) = 0 Then
                    ex = 3.0 + bar_use
                Else
                    ex = 0.314159 * ybar(SnmaxOld + bar_use)
                End If
                ex = nn * ex * 0.875 * (d - dt)
                If ex > UNT1 Then
                    ' Slot 38 + kk stays 0 when the perimeter term is not above UNT1, so such a
                    ' direction never fails the bond check.
                    resf(38 + kk) = 0.1 * 1000 * (Abs(datf(Dn * kk + 7)) + datf(32 + kk)) / ex
                End If
                ' Example: fa = 23.1 gives 0.1 × 1.5 × 23.1 = 3.465 in slot 36 + kk.
                resf(36 + kk) = 0.1 * 1.5 * fa
            End If
        Next kk
        '
        ' せん断検討
        '
        If bar_maru(4) = 0 Then
            locate = 0
        Else
            locate = SnmaxOld
        End If
        If bar_use_s > 10 Then
            a = hi_bar_data(bar_use_s - 10, 1)
        Else
            a = bar_at(locate + bar_use_s)
        End If
        For kk = 0 To 1
            If dati(6 * kk + 1) = 0 Or dati(6 * kk + 2) = 0 Then
                ud(kk) = -2
            End If
            If ud(kk) >= 0 Then
                If ud(kk) = 0 Then
                    ' Same hoop ratio as in col_151_snow; slot 9 is then compared with 0.2% and
                    ' with the data's required pw.
                    ex = dati(6 * kk + 1) * a / (0.1 * bn(kk, 0) * dati(6 * kk + 2))
                Else
                    d = Sqrt(3.141592F * bn(kk, 1) * bn(kk, 1) / 4)
                    ex = dati(6 * kk + 1) * a / (0.1 * d * dati(6 * kk + 2))
                End If
                resf(16 * kk + 9) = ex
            End If
        Next kk
        ' Short-term ft of the hoops (wft), chosen as for the stirrups of frmBeamRC.
        If bar_use_s > 10 Then
            If unit_si = 0 Or unit_conv = 0 Then
                wft = hi_bar_data(bar_use_s - 10, 3)
            Else
                wft = 10 * hi_bar_data(bar_use_s - 10, 3)
            End If
        ElseIf user_mat <> 0 Or unit_si = 1 And unit_conv = 1 Then
            If bar_maru(4) = 0 Then
                wft = bar_ft(kei_mat(bar_use_s), 1)
            ElseIf bar_maru(6) < 2 Then
                wft = bar_ft(4, 1)
            Else
                wft = bar_ft(5, 1)
            End If
        Else
            ' The fixed 3000 matches the hoop stress that col_152 uses when it sizes the hoop
            ' legs.
            wft = 3000
        End If

        Call con_fs(fs)

        For kk = 0 To 1
            If ud(kk) >= 0 Then
                If ud(kk) = 0 Then
                    d = bn(kk, 0)
                    b = bn(kk, 1)
                Else
                    d = Sqrt(3.141592F * bn(kk, 1) * bn(kk, 1) / 4)
                    b = d
                End If
                dt = bn(kk, 2)
                ' alpha = 4 / (M/(Q·d) + 1), kept within 1 to 1.5, as in col_151_snow.
                ex = 1.0
                If maxmq(kk, 2) > UNT1 Then
                    ex = maxmq(kk, 0) / (maxmq(kk, 2) * 0.01 * (b - dt))
                    ex = 4 / (ex + 1)
                    If ex < 1.0 Then
                        ex = 1.0
                    ElseIf ex > 1.5 Then
                        ex = 1.5
                    End If
                End If
                ' Long term b·j·α·fs; short term b·j·(fs + 0.5·wft·(pw - 0.002)) through col_rqa,
                ' with 2/3·α·fs for method 4.
                resf(16 * kk + 10) = 0.001 * d * (b - dt) * 7 / 8 * ex * fs(0)
                If resf(16 * kk + 10) > UNT1 Then
                    resf(16 * kk + 12) = Abs(datf(Dn * kk + 7)) / resf(16 * kk + 10)
                End If
                resf(16 * kk + Dn) = ex
                ' α only enters the short-term capacity for method 4, where col_rqa also applies
                ' its 0.667 factor.
                If dati(6 * kk + 3) <> 4 Then ex = 1.0
                Call col_rqa(d, b, dt, fs(1), wft, resf(16 * kk + 9), dati(6 * kk + 3), ex, rma)
                ' col_rqa is passed (width, depth); slot SnmaxOld then holds the short-term
                ' capacity that col_150 divides the design shear by.
                resf(16 * kk + SnmaxOld) = rma
            End If
        Next kk
        '----------------------
        '   全主筋比,軸応力度
        '----------------------
        If ud(0) <> -1 Or ud(1) <> -1 Then
            ' Slot 40 is col_pg's total bar ratio in percent and slot 41 is N/(A·Fc). For example,
            ' N = 300, A = 3600 and Fc = 240 give 300000/864000 = 0.347, which counts in
            ' err_index(5).
            resf(40) = col_pg(datf, dati)
            If dati(15) = 0 Then
                a = datf(0) * datf(1)
            Else
                a = 3.141592F * datf(1) * datf(1) / 4
            End If
            ' With a zero section area slot 41 keeps its cleared 0.
            If a > UNT1 Then resf(41) = 1000 * datf(3) / (a * con_use)
        End If
        '----------------------
        '   判定
        '----------------------
        ' The smallest side (a circle's diameter) is checked against the clear height of each
        ' direction, 1/15 at least.
        If datf(0) < 0.1 Or datf(1) < datf(0) Then d = datf(1) Else d = datf(0)
        For kk = 0 To 1
            If ud(kk) >= 0 Then
                For i = 6 To 8
                    If resf(kk * 16 + i) > 1 Then err_index(0) = err_index(0) + 1
                Next i
                If resf(kk * 16 + 12) > 1 Then err_index(1) = err_index(1) + 1
                ' pw below 0.2% is counted in 2; below the required pw of the data (a wing-wall
                ' column) in 8.
                If 100 * resf(kk * 16 + 9) < 0.2 - UNT1 Then
                    err_index(2) = err_index(2) + 1
                ElseIf 100 * resf(kk * 16 + 9) < datf(46 + kk) - UNT1 Then
                    err_index(8) = err_index(8) + 1
                End If
                ' Example: smallest side 50 and clear height 8 give 750 < 800, so the height limit
                ' is counted in err_index(4).
                If datf(kk * Dn + SnmaxOld) > UNT1 And 15 * d < 100 * datf(kk * Dn + SnmaxOld) Then err_index(4) = err_index(4) + 1
                ' A nonzero skip_tau turns the bond count off, although the stresses are still
                ' stored.
                If skip_tau = 0 And resf(38 + kk) > resf(36 + kk) Then err_index(7) = err_index(7) + 1
                ' Only runs when a limit was computed (slot 34 above 0.00001), so directions
                ' outside the shear span range never count here.
                If dati(20 + kk) > 0 And resf(34 + kk) > 0.00001 And resf(32 + kk) > resf(34 + kk) Then err_index(9) = err_index(9) + 1
            End If
        Next kk
        ' The total bar ratio is in percent, so the limit is 0.8%.
        If (ud(0) <> -1 Or ud(1) <> -1) And resf(40) < 0.8 Then err_index(3) = err_index(3) + 1
        If resf(41) >= 0.333 Then err_index(5) = err_index(5) + 1
        ' dati(2) and dati(8) are the hoop spacings of the two directions; either above 100 is
        ' counted once.
        If dati(2) > 100 Or dati(8) > 100 Then err_index(6) = err_index(6) + 1

        datf0(2) = datf(2)
        datf0(Dn) = datf(Dn)
        datf0(15) = datf(15)
        datf0(16) = datf(16)
        ' Slot 17 was converted on entry, so it goes back to the caller through t_to_kn; the other
        ' returned slots are section dimensions.
        datf0(17) = t_to_kn(datf(17))
        col_151 = 1
    End Function

    ''' <summary>
    ''' Fills main-bar counts and hoop leg counts that are 0 for directions with ud &gt;= 0. Main
    ''' bars: the largest required ratio over the long-term and both short-term cases gives the
    ''' count Int(area/bar area) + 1; for example 0.01 × 60 × 60 = 36 over 3.87 gives 10. ud is a
    ''' ByVal array, so its elements set to -2 are seen by the caller.
    ''' </summary>
    Private Sub col_152(ByRef datf() As Single, ByRef dati() As Integer, ByRef resf() As Single, ByVal ud() As Integer, ByVal fc() As Single, ByVal ft() As Single)
        Dim d_req, d, d0 As Single
        Dim a, locate, i, mx_l, sb, bj_yt As Integer
        Dim load_bar(2) As Single
        Dim fs(1) As Single
        Dim sig_load As Single
        '-------
        If bar_maru(3) = 0 Then
            locate = 0
        Else
            locate = SnmaxOld
        End If
        For i = 0 To 1 '２２． A PRIN
            If dati(i * 6) > 0 Or ud(i) < 0 Then
            Else
                load_bar(0) = 0
                load_bar(1) = 0
                load_bar(2) = 0
                If ud(i) = 0 Then
                    ' col_rat returns 0 when even a ratio of 0.02 cannot carry the case; any
                    ' failed case marks the direction -2 and later 999 bars.
                    a = col_rat(datf(i * Dn), datf(i * Dn + 1), datf(i * Dn + 2), fc(0), ft(0), datf(i * Dn + 3), Abs(datf(i * Dn + 5)), d_req)
                    If a = 0 Then
                        ud(i) = -2
                    Else
                        load_bar(0) = d_req
                    End If
                    a = col_rat(datf(i * Dn), datf(i * Dn + 1), datf(i * Dn + 2), fc(1), ft(1), resf(i * 16), resf(i * 16 + 2), d_req)
                    If a = 0 Then
                        ud(i) = -2
                    Else
                        load_bar(1) = d_req
                    End If
                    a = col_rat(datf(i * Dn), datf(i * Dn + 1), datf(i * Dn + 2), fc(1), ft(1), resf(i * 16 + 1), resf(i * 16 + 2), d_req)
                    If a = 0 Then
                        ud(i) = -2
                    Else
                        load_bar(2) = d_req
                    End If
                Else
                    a = col_rat_en(datf(i * Dn + 1), datf(i * Dn + 2), fc(0), ft(0), datf(i * Dn + 3), Abs(datf(i * Dn + 5)), d_req)
                    If a = 0 Then
                        ud(i) = -2
                    Else
                        load_bar(0) = d_req
                    End If
                    a = col_rat_en(datf(i * Dn + 1), datf(i * Dn + 2), fc(1), ft(1), resf(i * 16), resf(i * 16 + 2), d_req)
                    If a = 0 Then
                        ud(i) = -2
                    Else
                        load_bar(1) = d_req
                    End If
                    a = col_rat_en(datf(i * Dn + 1), datf(i * Dn + 2), fc(1), ft(1), resf(i * 16 + 1), resf(i * 16 + 2), d_req)
                    If a = 0 Then
                        ud(i) = -2
                    Else
                        load_bar(2) = d_req
                    End If
                End If
                '  5/29
                If ud(i) = -2 Then
                    dati(i * 6) = 999
                Else
                    d_req = load_bar(0)
                    For a = 1 To 2
                        If load_bar(a) > d_req Then d_req = load_bar(a)
                    Next a
                    If ud(i) = 0 Then
                        d = d_req * datf(i * Dn) * datf(i * Dn + 1)
                    Else
                        ' A circle is given at least a 0.008 ratio before the count is taken.
                        If d_req < 0.008 Then d_req = 0.008
                        d = d_req * 3.141592F * datf(i * Dn + 1) * datf(i * Dn + 1) / 4
                    End If
                    dati(i * 6) = Int(d / bar_at(locate + bar_use)) + 1
                End If
            End If
        Next i
        '----------------------
        '   せん断補強筋
        '----------------------
        Call con_fs(fs)

        If bar_maru(4) = 0 Then
            locate = 0
        Else
            locate = SnmaxOld
        End If
        For i = 0 To 1
            If ud(i) < 0 Or dati(6 * i + 1) > 0 Then
            Else
                If ud(i) = 0 Then
                    d0 = datf(i * Dn)
                    ' j is 7/8 of the effective depth; a circle uses the side of the square of
                    ' equal area as both width and depth.
                    d = (datf(i * Dn + 1) - datf(i * Dn + 2)) * 7 / 8
                Else
                    d0 = Sqrt(3.141592F * datf(i * Dn + 1) * datf(i * Dn + 1) / 4)
                    d = (d0 - datf(i * Dn + 2)) * 7 / 8
                End If
                If datf(i * Dn + 8) > UNT1 Then
                    ' Required pw = 2(1000·Q - b·j·fs)/(b·j·3000) + 0.002, never below 0.002. Slot
                    ' 8 is the design shear set by col_151; col_151_snow passes the converted
                    ' input slot.
                    sig_load = 2 * (1000 * datf(i * Dn + 8) - d0 * d * fs(1))
                    sig_load = sig_load / (d0 * d * 3000) + 0.002
                    If sig_load < 0.002 Then sig_load = 0.002
                    If bar_use_s > 10 Then
                        d_req = sig_load * d0 * 0.1 * dati(i * 6 + 2) / hi_bar_data(bar_use_s - 10, 1)
                    Else
                        d_req = sig_load * d0 * 0.1 * dati(i * 6 + 2) / bar_at(locate + bar_use_s)
                    End If
                    ' Example: pw = 0.002, width 60, spacing 100, leg area 0.71: 0.002 × 60 × 0.1
                    ' × 100 / 0.71 = 1.69, so Int + 1 gives 2 legs, and fewer than 2 is raised to
                    ' 2.
                    dati(i * 6 + 1) = Int(d_req) + 1
                End If
                If dati(i * 6 + 1) < 2 Then dati(i * 6 + 1) = 2
            End If
        Next i
    End Sub

    ''' <summary>
    ''' Returns the limit tension bar ratio from qd (here the shear span ratio M/(Q·D)), depth,
    ''' cover, concrete strength, bar stress and k. For qd = 2, d = 600, dt = 60: qda = 1200, aa =
    ''' 540, d_12 = 1.1, which feeds 1 / (sy/(π·k·d_12·√fc) + 1.27·d/ybar(nbar)).
    ''' </summary>
    Private Function col_153(ByVal qd As Single, ByVal d As Single, ByVal dt As Single, ByVal fc As Single, ByVal sy As Single, ByVal k As Single, ByVal nbar As Integer) As Single

        Dim qda, aa, d_12 As Single

        qda = qd * d
        aa = 0.5 * qd * (d - dt)
        d_12 = (qda - aa) / d
        col_153 = sy / (3.14159 * k * d_12 * Sqrt(fc)) + 1.27 * d / ybar(nbar)
        col_153 = 1.0# / col_153
    End Function

    ''' <summary>
    ''' Writes the short-term forces of each direction: N + ΔN in slot 16kk, N - ΔN in 16kk + 1 and
    ''' the signed M + ΔM in 16kk + 2; N = 100 and ΔN = 30 give 130 and 70. When ΔN and ΔM are both
    ''' below UNT1 the slots keep their cleared 0.
    ''' </summary>
    Private Sub col_des(ByRef datf() As Single, ByVal snow As Integer, ByRef resf() As Single)
        Dim kk, i As Integer
        Dim qdq As Single
        For kk = 0 To 1
            If datf(Dn * kk + 4) < UNT1 And datf(Dn * kk + 6) < UNT1 Then
            Else
                resf(16 * kk) = datf(Dn * kk + 3) + datf(Dn * kk + 4)
                resf(16 * kk + 1) = datf(Dn * kk + 3) - datf(Dn * kk + 4)
                resf(16 * kk + 2) = datf(Dn * kk + 5) + datf(Dn * kk + 6)
                ' snow = 2 removes (snow_opt1 - snow_opt2) times the snow axial force in slot 50
                ' from both axial cases and times slot 51 + kk from the moment.
                If snow = 2 Then
                    qdq = snow_opt1 - snow_opt2
                    resf(16 * kk) = resf(16 * kk) - qdq * datf(50)
                    resf(16 * kk + 1) = resf(16 * kk + 1) - qdq * datf(50)
                    resf(16 * kk + 2) = resf(16 * kk + 2) - qdq * datf(51 + kk)
                End If
            End If
        Next kk
    End Sub

    ''' <summary>
    ''' Uses a single-layer bar_dtf (both counts 0) and gives both directions the same dt in slots 2
    ''' and 16.
    ''' </summary>
    Private Sub col_dtf(ByRef datf() As Single)
        Dim dt As Single
        Call bar_dtf(0, 0, dt)
        datf(2) = dt : datf(16) = dt
    End Sub

    ''' <summary>
    ''' Bisects the bar ratio between 0 and 0.02 until the bracket is 0.0001 wide, which takes 8
    ''' halvings, and returns the upper end, which always carries md. It returns 1 with pt = 0 when
    ''' no steel is needed, and 0 when 0.02 cannot hold nd within rnt..rnc or reach md.
    ''' </summary>
    Private Function col_rat(ByVal b As Single, ByVal d As Single, ByVal dt As Single, ByVal fc As Single, ByVal ft As Single, ByVal nd As Single, ByVal md As Single, ByRef pt As Single) As Integer
        Dim b0, b1, b2 As Single
        Dim ka, rma, ddpt As Single
        Dim rb1, rb2, rb3, rnc, rnt As Single
        Dim i As Integer

        b1 = 0
        b2 = 0.02
        ddpt = 0.0001
        pt = 0
AA:     Call col_rna(b, d, dt, fc, ft, b1, rb1, rb2, rb3, rnc, rnt)
        If nd < rnc And nd > rnt Then
            Call col_rma(b, d, dt, fc, ft, b1, nd, rb1, rb2, rb3, rma)
            If rma > md Then
                col_rat = 1 : Exit Function
            End If
        End If
        Call col_rna(b, d, dt, fc, ft, b2, rb1, rb2, rb3, rnc, rnt)
        If nd > rnc Or nd < rnt Then
            col_rat = 0 : Exit Function
        End If
        Call col_rma(b, d, dt, fc, ft, b2, nd, rb1, rb2, rb3, rma)
        If rma < md Then
            col_rat = 0 : Exit Function
        End If
        '---
LABEL112:
        ka = (b1 + b2) / 2
        Call col_rna(b, d, dt, fc, ft, ka, rb1, rb2, rb3, rnc, rnt)
        ' A midpoint whose axial range excludes nd is treated like one with too little capacity:
        ' the lower end moves up.
        If nd > rnc Or nd < rnt Then
            b1 = ka : GoTo LABEL115
        End If
        Call col_rma(b, d, dt, fc, ft, ka, nd, rb1, rb2, rb3, rma)
        If rma > md Then
            b2 = ka : GoTo LABEL115
        End If
        b1 = ka
LABEL115:
        If b2 - b1 > ddpt Then GoTo LABEL112
        pt = b2
        col_rat = 1
    End Function

    ''' <summary>
    ''' The same bisection for a circle, between 0 and 0.04 with tolerance 0.0001, which takes 9
    ''' halvings; it returns the upper end pg on success and 0 on failure.
    ''' </summary>
    Private Function col_rat_en(ByVal d As Single, ByVal dt As Single, ByVal fc As Single, ByVal ft As Single, ByVal nd As Single, ByVal md As Single, ByRef pg As Single) As Integer
        Dim b0, b1, b2 As Single
        Dim ka, rma, ddpg As Single
        Dim rb1, rb2, rb3, rnc, rnt, ttb As Single
        Dim i As Integer

        b1 = 0
        b2 = 0.04
        ddpg = 0.0001 '  pg accurarcy
        pg = 0
AA:     Call col_rna_en(d, dt, fc, ft, b1, rb1, rb2, rb3, rnc, rnt, ttb)
        If nd < rnc And nd > rnt Then
            Call col_rma_en(d, dt, fc, ft, b1, nd, rb1, rb2, rb3, ttb, rma)
            If rma > md Then
                col_rat_en = 1 : Exit Function
            End If
        End If
        Call col_rna_en(d, dt, fc, ft, b2, rb1, rb2, rb3, rnc, rnt, ttb)
        If nd > rnc Or nd < rnt Then
            col_rat_en = 0 : Exit Function
        End If
        Call col_rma_en(d, dt, fc, ft, b2, nd, rb1, rb2, rb3, ttb, rma)
        If rma < md Then
            col_rat_en = 0 : Exit Function
        End If
        '---
LABEL112:
        ka = (b1 + b2) / 2
        Call col_rna_en(d, dt, fc, ft, ka, rb1, rb2, rb3, rnc, rnt, ttb)
        If nd > rnc Or nd < rnt Then
            b1 = ka : GoTo LABEL115
        End If
        Call col_rma_en(d, dt, fc, ft, ka, nd, rb1, rb2, rb3, ttb, rma)
        If rma > md Then
            b2 = ka : GoTo LABEL115
        End If
        b1 = ka
LABEL115:
        If b2 - b1 > ddpg Then GoTo LABEL112
        pg = b2
        col_rat_en = 1
    End Function

    ''' <summary>
    ''' Allowable moment of a rectangle with equal bars on both faces for axial force d1, chosen by
    ''' comparing d1 with the bounds bn1 &gt; bn2 &gt; bn3 from col_rna. Cases 1 and 2 are governed
    ''' by fc and cases 3 and 4 by ft; x comes in closed form, from a quadratic root in cases 2 and
    ''' 3. get_n(con_use) requires con_use to be set first.
    ''' </summary>
    Private Sub col_rma(ByVal b As Single, ByVal d As Single, ByVal dt As Single, ByVal fc As Single, ByVal ft As Single, ByVal pt As Single, ByVal d1 As Single, ByVal b1 As Single, ByVal b2 As Single, ByVal b3 As Single, ByRef rma As Single)
        Dim n, x, z, z0, d1x, b1x, b2x, b3x As Single
        Dim aa, bb, rr, cc As Single
        n = get_n(con_use)
        ' d1 and the bounds were scaled by UNT1 in col_rna; ×1000 brings them to the scale of
        ' fc·b·d used in the formulas.
        d1x = d1 * 1000
        b1x = b1 * 1000
        b2x = b2 * 1000
        b3x = b3 * 1000
        z0 = dt / d
        aa = b * d : cc = aa * d
        If d1x > b1x Then
            '(1)
            x = (0.5 + n * pt) / (1 + 2 * n * pt - d1x / (aa * fc))
            rma = fc * cc * (x * x - x + 0.33 + (2 * x * x - 2 * x + 2 * z0 * z0 - 2 * z0 + 1) * n * pt) / x + (0.5 - x) * d1x * d
        ElseIf d1x > b2x Then
            '(2)
            aa = 2 * n * pt - d1x / (aa * fc) : aa = aa * aa + 2 * n * pt
            ' A square-root argument below 0.001 is replaced by UNT1 so Sqrt stays defined.
            If aa < 0.001 Then aa = UNT1
            x = d1x / (b * d * fc) - 2 * n * pt + Sqrt(aa)
            rma = fc * cc * (0.33 * x * x * x + (2 * x * x - 2 * x + 2 * z0 * z0 - 2 * z0 + 1) * n * pt) / x + (0.5 - x) * d1x * d
        ElseIf d1x > b3x Then
            '(3)
            bb = 2 * n * pt + n * d1x / (b * d * ft)
            bb = bb * bb + 2 * (n * pt + 0.9 * n * d1x / (b * d * ft))
            If bb < 0.001 Then bb = UNT1
            x = -n * d1x / (b * d * ft) - 2 * n * pt + Sqrt(bb)
            rma = ft * cc * (0.33 * x * x * x + (2 * x * x - 2 * x + 2 * z0 * z0 - 2 * z0 + 1) * n * pt) / (n * (1 - x - z0)) + (0.5 - x) * d1x * d
        Else
            '(4)
            rma = (1 - 2 * z0) * cc * (pt * ft + 0.5 * d1x / aa)
        End If
        ' The moment is scaled by UNT2, the same scale col_151 applies to Mu.
        rma = rma * UNT2
    End Sub

    ''' <summary>
    ''' Circular counterpart of col_rma: d0 is the radius and z0 the bar ring ratio (d0 - dt)/d0.
    ''' Cases 2 and 3 bisect the compression angle (ttb to π, or 0 to ttb) until the axial force tx
    ''' is within 100 of d1x, then take the moment at that angle.
    ''' </summary>
    Private Sub col_rma_en(ByVal d As Single, ByVal dt As Single, ByVal fc As Single, ByVal ft As Single, ByVal pg As Single, ByVal d1 As Single, ByVal b1 As Single, ByVal b2 As Single, ByVal b3 As Single, ByVal ttb As Single, ByRef rma As Single)
        Dim n, x, z, z0, d_12, d0, c As Single
        Dim tx, d1x, b1x, b2x, b3x As Single
        Dim i, bb As Single
        Dim cc As Single
        n = get_n(con_use)
        d1x = d1 * 1000
        b1x = b1 * 1000
        b2x = b2 * 1000
        b3x = b3 * 1000
        d0 = d / 2
        z0 = (d0 - dt) / d0
        '(1)
        If d1x > b1x Then
            rma = -(1 + n * pg) / (d1x / (fc * 3.141592F * d0 * d0) - n * pg - 1)
            rma = fc * d0 * d0 * d0 / rma * (0.785398006439209 * (1 + 2 * n * pg * z0 * z0) + 3.141592025756836 * (1 + n * pg) * (rma - 1) * (rma - 1)) - d0 * d1x * (rma - 1)
        ElseIf d1x > b2x Then
            '(2)
            bb = ttb
            x = 3.141592
LABEL33:
            i = (bb + x) / 2
            cc = Cos(i)
            z = Sin(i)
            tx = fc * d0 * d0 / (1 - cc) * (0.33 * z * (2 + cc * cc) - i * cc - n * pg * 3.141592F * cc)
            ' Case 2 also stops once the angle bracket is narrower than 10^-5.
            If d1x - tx > 100 And x - bb > 10 ^ -5 Then
                bb = i : GoTo LABEL33
            ElseIf d1x - tx < -100 And x - bb > 10 ^ -5 Then
                x = i : GoTo LABEL33
            Else
                rma = fc * d0 * d0 * d0 / (1 - cc) * (i * (0.25 + cc * cc) - z * cc * (1.08 + 0.17 * cc * cc) + n * 3.141592F * pg * (0.5 * z0 * z0 + cc * cc)) + d1x * d0 * cc
            End If
        ElseIf d1x > b3x Then
            '(3)
            bb = 0 : x = ttb
44:         i = (bb + x) / 2
            cc = Cos(i)
            z = Sin(i)
            tx = ft * d0 * d0 / (n * (z0 + cc)) * (0.33 * z * (2 + cc * cc) - i * cc - n * pg * 3.141592F * cc)
            If d1x - tx > 100 Then
                bb = i : GoTo 44
            ElseIf d1x - tx < -100 Then
                x = i : GoTo 44
            Else
                rma = ft * d0 * d0 * d0 / (n * (z0 + cc)) * (i * (0.25 + cc * cc) - z * cc * (1.08 + 0.17 * cc * cc) + n * 3.141592F * pg * (0.5 * z0 * z0 + cc * cc)) + d1x * d0 * cc
            End If
        Else
            '(4)
            rma = 1.570796012878418 * d0 * d0 * d0 * z0 * (ft * pg + d1x / (3.141592F * d0 * d0))
        End If
        rma = rma * UNT2
    End Sub

    ''' <summary>
    ''' Bounds for a rectangle. rnc = min(fc, ft/n)·b·d·(1 + 2n·pt); rnt = -2·ft·b·d·pt; bn1 is the
    ''' N where case 1's x reaches 1; bn2 is the balanced point with fd = (1 - z0)·n·fc/(ft + n·fc);
    ''' bn3 is the tension bound. With n = 15, fc = 80, ft = 2000 and z0 = 0.1, fd = 1080/3200 =
    ''' 0.3375.
    ''' </summary>
    Private Sub col_rna(ByVal b As Single, ByVal d As Single, ByVal dt As Single, ByVal fc As Single, ByVal ft As Single, ByVal pt As Single, ByRef bn1 As Single, ByRef bn2 As Single, ByRef bn3 As Single, ByRef rnc As Single, ByRef rnt As Single)
        Dim n, bd, z0, fd, fa As Single
        n = get_n(con_use)
        bd = b * d * (2 * n * pt + 1)
        z0 = dt / d
        fd = (1 - z0) * n * fc / (ft + n * fc)
        If bd * fc < bd * ft / n Then
            rnc = bd * fc
        Else
            rnc = bd * ft / n
        End If
        rnt = -2 * ft * b * d * pt
        z0 = dt / d
        bn1 = fc * b * d * (0.5 + n * pt)
        bn2 = fc * b * d * (0.5 * fd * fd + n * pt * (2 * fd - 1)) / fd
        bn3 = -ft * pt * b * d / (1 - z0)
        ' All five bounds are scaled by UNT1 so they compare directly with the converted axial
        ' forces.
        rnc = rnc * UNT1
        rnt = rnt * UNT1
        bn1 = bn1 * UNT1
        bn2 = bn2 * UNT1
        bn3 = bn3 * UNT1
    End Sub

    ''' <summary>
    ''' Circular bounds: rnc = πr²(fc + pg·ft), rnt = -πr²·pg·ft; ka is the balanced neutral axis's
    ''' offset from the centre and ttb the matching angle, which col_rma_en uses as its bisection
    ''' limit.
    ''' </summary>
    Private Sub col_rna_en(ByVal d As Single, ByVal dt As Single, ByVal fc As Single, ByVal ft As Single, ByVal pg As Single, ByRef bn1 As Single, ByRef bn2 As Single, ByRef bn3 As Single, ByRef rnc As Single, ByRef rnt As Single, ByRef ttb As Single)
        Dim n, d_12, z0, ka, kd, d0 As Single
        Dim a, b As Single
        n = get_n(con_use)
        d0 = d / 2
        z0 = (d0 - dt) / d0
        rnc = 3.141592F * d0 * d0 * (fc + pg * ft)
        rnt = -3.141592F * d0 * d0 * pg * ft
        ka = d0 - (1 - dt / d) * n * fc * d / (ft + n * fc)
        kd = Sqrt(d0 * d0 - ka * ka)
        ' Atan2 is used when ka is not positive, so the angle passes π/2 once the axis lies beyond
        ' the centre.
        If ka > 0 Then
            ttb = Atan(kd / ka)
        Else
            ttb = CSng(Atan2(kd, ka))
        End If
        b = Cos(ttb) : a = Sin(ttb)
        bn1 = 0.5 * fc * 3.141592F * d0 * d0 * (n * pg + 1)
        bn2 = fc * d0 * d0 / (1 - b) * (0.33 * a * (2 + b * b) - ttb * b - n * pg * 3.141592F * b)
        bn3 = -3.141592F * d0 * d0 * ft * pg / (z0 + 1)
        rnc = rnc * UNT1
        rnt = rnt * UNT1
        bn1 = bn1 * UNT1
        bn2 = bn2 * UNT1
        bn3 = bn3 * UNT1
    End Sub

    ''' <summary>
    ''' Short-term shear capacity 0.001·b·(7/8)(d - dt)·(a·alp·fs + 0.5·ft·(pw - offset)), with pw
    ''' capped. Ordinary hoops use offset 0.002 and cap 0.012; method 4 sets a = 0.667 and caps ft
    ''' at 3900. For pw = 0.004, ft = 3000, fs = 10, alp = 1, the bracket is 10 + 3 = 13.
    ''' </summary>
    Private Sub col_rqa(ByVal b As Single, ByVal d As Single, ByVal dt As Single, ByVal fs As Single, ByVal ft As Single, ByVal pw As Single, ByVal method As Integer, ByVal alp As Single, ByRef rqa As Single)
        Dim a As Single
        Dim pt, fy As Single
        a = 1.0
        If bar_use_s > 10 Then
            ' For bar_use_s above 10 the offset and cap come from hi_bar_data columns 4 and 5,
            ' with column 5 treated as a percentage.
            fy = hi_bar_data(bar_use_s - 10, 4)
            pt = 0.01 * hi_bar_data(bar_use_s - 10, 5)
        Else
            fy = 0.002
            pt = 0.012
            If method = 4 Then
                a = 0.667
                If ft > 3900 Then ft = 3900
            End If
        End If
        If pw > pt Then pw = pt
        rqa = 0.001 * b * (d - dt) * 7 / 8 * (a * alp * fs + 0.5 * ft * (pw - fy))
    End Sub

    ''' <summary>
    ''' Total main-bar ratio in percent: a rectangle uses its 2(n0 + n1) - 4 perimeter bars over
    ''' b·D, a circle the smaller of the two counts over πD²/4. For example 12 × 3.87 / 3600 gives
    ''' 1.29; a zero area leaves 0.
    ''' </summary>
    Private Function col_pg(ByVal datf() As Single, ByVal dati() As Integer) As Single
        Dim pw As Single
        Dim loc As Integer
        Dim i, ix As Integer

        If bar_maru(3) = 0 Then
            loc = 0
        Else
            loc = SnmaxOld
        End If
        If dati(15) = 0 Then
            ix = 2 * (dati(0) + dati(6)) - 4
            If datf(0) * datf(1) > UNT1 Then
                pw = ix * bar_at(loc + dati(12))
                pw = 100 * pw / (datf(0) * datf(1))
            End If
        Else
            If dati(0) < dati(6) Then ix = dati(0) Else ix = dati(6)
            pw = 3.141592F * datf(1) * datf(1) / 4
            If pw > UNT1 Then pw = 100 * ix * bar_at(loc + dati(12)) / pw
        End If
        col_pg = pw
    End Function

    ''' <summary>
    ''' Distance dt = dt_s + 0.1·(hoop gbar + 0.5·main gbar); for example dt_s = 4, 10 and 25 give
    ''' 6.25. With n2 &gt; 0 a second layer is placed max(1.5·ybar, 31.25) + gbar further in, and dt
    ''' becomes the n1/n2-weighted mean.
    ''' </summary>
    Private Sub bar_dtf(ByVal n1 As Integer, ByVal n2 As Integer, ByRef dt As Single)
        '------------------ｔ１　=  40 +8.5　＋　D／２
        Dim bd1, bd2, ka As Single
        Dim a, ix As Integer
        If bar_maru(4) = 0 Then
            ix = 0
        Else
            ix = SnmaxOld
        End If
        If bar_use_s > 10 Then
            ka = hi_bar_data(bar_use_s - 10, 0)
        Else
            ka = gbar(ix + bar_use_s)
        End If
        If bar_maru(3) = 0 Then
            ix = 0
        Else
            ix = SnmaxOld
        End If
        bd1 = dt_s + 0.1 * (ka + 0.5 * gbar(ix + bar_use))
        If n2 > 0 Then
            bd2 = 1.5 * ybar(ix + bar_use)
            If bd2 < 31.25 Then bd2 = 31.25
            bd2 = bd1 + 0.1 * (bd2 + gbar(ix + bar_use))
            bd1 = (n1 * bd1 + n2 * bd2) / (n1 + n2)
        End If
        dt = bd1
    End Sub

#Region "柱・大梁設計の印刷処理"
    ''' <summary>
    ''' Prints records from pr_data_count to counter starting on page pr_page_count, pr_yn rows per
    ''' column and up to two columns (one when pr_xn = 1). It returns the next record's index when
    ''' the page is full, and 0 when all records are printed or col_ref fails; with pr_yn = 3 and
    ''' two columns a page holds 6 records.
    ''' </summary>
    Function col_180(ByVal g As System.Drawing.Graphics) As Integer
        Dim datf1(Dnmax) As Single
        Dim datf2(Dnmax) As Single
        Dim dati1(22) As Integer
        Dim dati2(22) As Integer
        Dim i, page, first As Integer
        Dim resf1(41) As Single
        Dim resf2(41) As Single
        Dim title As String
        Dim ud(1) As Integer
        Dim kei_mat(SnmaxOld - 1) As Integer

        page = pr_page_count
        first = pr_data_count
        cur_x = origin_x : cur_y = origin_y
        Call pr_page(g, page)
        Dim col As Integer = 0
        Dim row As Integer = 0

        For i = first To counter
            If col_ref(datf1, datf2, dati1, dati2, resf1, resf2, ud, title, kei_mat, i, 1) > 0 Then
                Call col_181(g, datf1, datf2, dati1, dati2, resf1, resf2, ud, title, kei_mat)
                row += 1
                ' The page only breaks when more records remain, so a last record that fills the
                ' page still ends with a return of 0.
                If i < counter And row = pr_yn Then
                    row = 0
                    If pr_xn = 1 Or col = 1 Then
                        Return i + 1
                    Else
                        col = 1
                    End If
                End If
                pr_set_info(col, row)
            Else
                Return 0
            End If
        Next
        Return 0
    End Function

#End Region
End Class
