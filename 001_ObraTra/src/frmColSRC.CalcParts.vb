' Column section checks for the form: piecewise axial-force/moment curves for rectangular and
' circular sections, allowable shear values, bar cover depth and a paged print loop. Boundary
' routines (col_rna, col_rna_en, col_rna_base) turn section data into axial-force breakpoints. The
' moment routines (col_rma, col_rma_en, col_rma_base, col_bma) then pick a formula by comparing
' the given axial force with such breakpoints. Results pass through resf, whose first index is the
' direction (0 or 1) and whose second index groups values by load case in blocks LOAD_IND wide.
' Several routines read form-level state such as bar_use, bar_use_s, dt_s and ModMat settings, so
' these must be set before the calls.
Option Strict Off
Option Explicit On

Imports System.Math

Partial Public Class frmColSRC
    Inherits System.Windows.Forms.Form
#Region "SRC柱2005計算用"

    '柱ＦＴ値，主筋の断面積，使用本数，dt_s，gbar=太さ，ybar=重ね長さ
    '配筋図情報
    '------------------------------------------------------------------------------------
    Private Sub col_154(ByVal xy As Integer, ByRef datf1() As Single, ByRef datf2(,) As Single, ByRef dati2() As Integer, ByRef opt() As Integer, ByRef resf(,) As Single, ByRef kei_mat() As Integer, ByRef wk0(,) As Single, ByRef sqd As Single)
        '断面算定時のQA計算（中柱用）
        'X,Y方向出力のある時、保有水平耐力計算を行った時に呼ばれる。
        '2007.02.09
        Dim fc As Single, Dt_fc(1) As Single, Dt_Hoop(1) As Single, ftw_Hoop(1) As Single
        Dim md As Integer, n As Integer, db As Single, KC_TMP As Single, KB As Single, qa As Single
        Dim q_base0 As Single, q_base1 As Single, sg_base As Single, d As Single, y1 As Single, x2 As Single, WQA As Single, fy(1) As Single
        Dim wsr(1) As Single, fsr As Single
        'wsr(1):上柱主筋仮想筋比
        Dim Aw(1) As Single, Sin08(1) As Single
        ' n fixes which entry of each two-element array is used below; both entries are filled,
        ' but only index 1 reaches the result.
        n = 1
        ' Aw holds one third and two thirds of ModMat.con_use for indices 0 and 1.
        Aw(0) = ModMat.con_use / 3.0
        Aw(1) = ModMat.con_use * 2.0 / 3.0

        ' Index 0 is the index-1 value divided by 1.5; for example, a 0.75*stl_f of 300 gives 200
        ' and 300.
        Sin08(0) = 0.75 * ModMat.stl_f(opt(12)) / 1.5
        Sin08(1) = 0.75 * ModMat.stl_f(opt(12))

        '帯筋による補強効果
        db = 3.141592! * 0.01 * opt(11) * opt(11) / 4 '帯筋の種類
        ' db starts as the circle area of diameter opt(11) times 0.01 and is then scaled by
        ' 2*(dati2(2)+dati2(3))-4; with 3 and 3 the multiplier is 8.
        db = db * ((2 * (dati2(2) + dati2(3))) - 4)
        For md = 0 To n
            Dt_Hoop(md) = db * Sin08(md)
            ' ftw_Hoop also scales by 0.01*datf2(xy,6)/4, so unlike Dt_Hoop it depends on the
            ' direction checked.
            ftw_Hoop(md) = 0.01 * db * Sin08(md) * datf2(xy, 6) / 4
        Next md

        ' fc is the product of both directions' column-5 values in datf2.
        fc = datf2(0, 5) * datf2(1, 5)
        For md = 0 To n
            Dt_fc(md) = 0.001 * fc * Aw(md)
        Next md

        ' When opt(4) is 0, both bases are built from both wk0 rows; 1 and 2 build both, with one
        ' of them taken from a single row; 3 sets only q_base0 and any other value only q_base1,
        ' leaving the other at zero.
        If opt(4) = 0 Then
            KB = 2.0 * wk0(1, 3) + 2.0 * (wk0(1, 2) + wk0(1, 5))
            KC_TMP = wk0(0, 3) + 2.0 * (wk0(0, 2) + wk0(0, 5))
            q_base0 = KB + KC_TMP
            KB = 2.0 * wk0(0, 3) + 2.0 * (wk0(0, 2) + wk0(0, 5))
            KC_TMP = wk0(1, 3) + 2.0 * (wk0(1, 2) + wk0(1, 5))
            q_base1 = KB + KC_TMP
        ElseIf opt(4) = 1 Then
            KB = wk0(1, 3) + (wk0(1, 2) + wk0(1, 5))
            KC_TMP = wk0(0, 3) + 2.0 * (wk0(0, 2) + wk0(0, 5))
            q_base0 = KB + KC_TMP
            q_base1 = 2.0 * wk0(0, 3) + 2.0 * (wk0(0, 2) + wk0(0, 5))
        ElseIf opt(4) = 2 Then
            KB = wk0(0, 3) + (wk0(0, 2) + wk0(0, 5))
            KC_TMP = wk0(1, 3) + 2.0 * (wk0(1, 2) + wk0(1, 5))
            q_base1 = KB + KC_TMP
            q_base0 = 2.0 * wk0(1, 3) + 2.0 * (wk0(1, 2) + wk0(1, 5))
        ElseIf opt(4) = 3 Then
            q_base0 = 2.0 * wk0(0, 3) + 2.0 * (wk0(0, 2) + wk0(0, 5))
        Else
            q_base1 = 2.0 * wk0(1, 3) + 2.0 * (wk0(1, 2) + wk0(1, 5))
        End If

        '--------------
        If xy = 0 Then
            ' sg_base divides below, so it must be non-zero for the chosen direction.
            sg_base = q_base0
        Else
            sg_base = q_base1
        End If

        ' md is an offset of 0 or 11 into the bar tables, chosen by ModMat.bar_maru(4), the same
        ' switch bar_dtf uses.
        If ModMat.bar_maru(4) = 0 Then
            md = 0
        Else
            md = 11
        End If

        ' Indices above LOAD_IND read hi_bar_data row bar_use_s - LOAD_IND instead of bar_at; db
        ' is reused here, since the hoop values were already copied into Dt_Hoop and ftw_Hoop.
        If bar_use_s > LOAD_IND Then
            db = ModMat.hi_bar_data(bar_use_s - LOAD_IND, 1)
        Else
            db = bar_at(md + bar_use_s)
        End If
        fy(0) = 1950
        ' fy(1) is ten times hi_bar_data column 3 for those bars, 3000 when either ModMat unit
        ' flag is zero, and otherwise a bar_ft column-1 entry picked by the bar_maru switches;
        ' fy(0) is never read because n is 1.
        If bar_use_s > LOAD_IND Then
            '引張試験の引張強さの50％の応力度
            fy(1) = 10.0 * ModMat.hi_bar_data(bar_use_s - LOAD_IND, 3)
        ElseIf ModMat.unit_si = 0 Or ModMat.unit_conv = 0 Then
            fy(1) = 3000
        Else '2008.03.28
            If ModMat.bar_maru(4) = 0 Then
                fy(1) = bar_ft(kei_mat(bar_use_s), 1)
            ElseIf ModMat.bar_maru(6) < 2 Then
                fy(1) = bar_ft(4, 1)
            Else
                fy(1) = bar_ft(5, 1)
            End If
        End If

        ' KB is the square root of the direction's datf1 entry (index 0 or 15) over sg_base,
        ' capped at 12; 288 over 2 gives exactly 12.
        KB = Sqrt(datf1(xy * 15) / sg_base) '1部材当り
        If KB > 12 Then
            KB = 12
        End If
        wsr(n) = KB * Aw(n)
        ' When dati2(4+xy) is 1, wsr(1) is lowered to the bar-based bound if that is smaller.
        If dati2(4 + xy) = 1 Then
            '上式より小さい方を採用
            KB = 2.0 * db * fy(n) / (0.1 * opt(Sn1max)) / sg_base
            If wsr(n) > KB Then
                wsr(n) = KB
            End If
        End If

        d = datf1(34) '2007.02.09
        y1 = 1000.0 * sqd
        x2 = sg_base * wsr(n)
        ' The form for WQA depends on d versus y1/x2; with x2 = 4, y1 = 100 and d = 50, y1/x2 is
        ' 25, so the first form gives 1875 - 2500 = -625 and qa is clamped to 0.
        If d > y1 / x2 Then
            WQA = x2 / 4.0 * (d * d - y1 * y1 / (x2 * x2)) - y1 * d / 2.0
        Else
            WQA = x2 * d * d / 4.0 - y1 * d
        End If

        qa = 0.00001 * WQA

        If qa < 0 Then qa = 0

        '------------------------------------------------------------------------------------
        If xy = 0 Then
            ' The column-6 values cross over: for xy 0, direction 1's value goes to fsr and
            ' direction 0's to fc, and the reverse for xy 1.
            fsr = datf2(1, 6)
            fc = datf2(0, 6)
        Else
            fsr = datf2(0, 6)
            fc = datf2(1, 6)
        End If
        ' resf(xy, LOAD_IND+1) only decreases here: col_bma is evaluated at zero axial force, its
        ' moment overwrites x2, and x2+qa is stored only if smaller. The arguments fill col_bma's
        ' b, d, fc, ant, am0 and bnc slots in that order.
        If qa < resf(xy, LOAD_IND + n) Then
            Call col_bma(fsr, fc, Aw(n), Dt_Hoop(n), ftw_Hoop(n), Dt_fc(n), 0, x2)
            If x2 + qa < resf(xy, LOAD_IND + n) Then
                resf(xy, LOAD_IND + n) = x2 + qa
            End If
        End If

    End Sub
    '------------------------------------------------------------------------------------
    Private Sub col_base_rm(ByVal xy As Integer, ByVal load_case As Integer, ByVal b As Single, ByVal d As Single, ByVal bb As Single, ByVal bd As Single, ByVal nd As Single, ByVal fc As Single, ByRef resf(,) As Single, ByRef rm As Single, ByRef smy As Single, ByRef rmy As Single)
        '略算による柱脚断面のＲＭとＲＭｙとＳＭｙの計算をする
        'N－Ｍ相関線に柱脚をプロットするためのルーチン
        '2004.04.27
        Dim ts1 As Single, cn As Single, bn1 As Single, bn2 As Single, dy As Single, y1 As Single, ny As Single, sxy As Single, y2 As Single, d8 As Single, s As Single, md As Integer

        ' All outputs start at zero and stay zero for nd below -y2-ts1 or at or beyond y1+cn+y2.
        rm = 0
        smy = 0
        rmy = 0
        ' Load case 0 reads resf columns 7 to 14; any other case reads the same columns shifted by
        ' LOAD_IND.
        If load_case = 0 Then
            md = 0
        Else
            md = 1
        End If

        ts1 = resf(xy, md * LOAD_IND + 7)
        cn = resf(xy, md * LOAD_IND + 8)
        y2 = resf(xy, md * LOAD_IND + 9)
        y1 = resf(xy, md * LOAD_IND + LOAD_IND)
        dy = resf(xy, md * LOAD_IND + 11)
        bn2 = resf(xy, md * LOAD_IND + 12)
        bn1 = resf(xy, md * LOAD_IND + Sn1max)
        sxy = resf(xy, md * LOAD_IND + 14)
        ' The branches cut nd into consecutive bands at the breakpoints read above; each band
        ' either interpolates linearly with col_getx or evaluates a concrete section term.
        If nd < -y2 - ts1 Then
            '引張り側
        ElseIf nd < -ts1 Then
            ' This is linear from zero at nd = -y2-ts1 to bn1 at nd = -ts1; rmy equals rm and smy
            ' stays zero.
            rm = col_getx(0, -y2 - ts1, bn1, -ts1, nd)
            rmy = rm
        ElseIf nd < dy - ts1 Then
            '圧縮側
            Call col_rna_base(b, d, bb, bd, fc, ny, s)
            ' col_rna_base's two outputs become col_rma_base's breakpoints, y1 serves as its
            ' compression limit cnc, and the axial force is shifted by ts1.
            Call col_rma_base(b, d, bb, bd, fc, ny, s, y1, nd + ts1, rm)
            rm = rm + bn1
            rmy = rm
        ElseIf nd < (dy - (ts1 / 2.0)) Then
            ' In this band and the next two, rmy stays bn1+sxy and smy takes the excess of rm over
            ' it.
            rm = col_getx(bn1, -ts1, bn1 + sxy, dy - ts1, nd - (dy - ts1))
            rm = rm + bn1 + sxy
            rmy = bn1 + sxy
            smy = rm - rmy
        ElseIf nd < (cn + dy - ts1 / 2.0) Then
            '上側が圧縮状態
            d8 = nd - (dy - ts1 / 2.0)
            ' d8 is the fraction of cn passed beyond dy - ts1/2; the quadratic and linear forms
            ' meet at 0.5, where both give bb*bd²*fc/12.
            d8 = d8 / cn
            If d8 < 0.5 Then
                rm = d8 * (0.75 - d8) * 2 * bb * bd * bd * fc / 3
            Else
                rm = (1.0 - d8) * bb * bd * bd * fc / 6
            End If
            rm = (rm * 0.00001) + bn2 + bn1 + sxy
            rmy = bn1 + sxy
            smy = rm - rmy
        ElseIf nd < cn + dy Then
            d8 = bn2 + bn1 + sxy
            s = cn + dy - ts1 / 2.0
            ' rm is interpolated between bn2+bn1+sxy and bn1+sxy over the last ts1/2 of the band,
            ' then offset by bn1+sxy.
            rm = col_getx(d8, s, d8 - bn2, s + ts1 / 2.0, nd - s)
            rm = rm + bn1 + sxy
            rmy = bn1 + sxy
            smy = rm - rmy
        ElseIf nd < y1 + cn Then
            '引張側
            d8 = nd - (y1 + cn)
            Call col_rna_base(b, d, bb, bd, fc, ny, s)
            Call col_rma_base(b, d, bb, bd, fc, ny, s, y1, d8, rm)
            rm = rm + bn1
            rmy = rm
        ElseIf nd < y1 + cn + y2 Then
            d8 = cn + y1
            s = nd - d8
            ' This is linear from bn1 at nd = y1+cn down to zero at nd = y1+cn+y2.
            rm = col_getx(0, d8 + y2, bn1, d8, s)
            rmy = rm
        End If
    End Sub
    '
    Private Sub col_nm(ByVal b As Single, ByVal d As Single, ByVal bb As Single, ByVal bd As Single, ByVal fc As Single, ByVal xn1 As Single, ByRef cn As Single, ByRef cm As Single)
        '2004.04.27 中柱のＮ，Ｍの計算
        Dim kc As Single, kd As Single, d1 As Single, d2 As Single
        ' kc and kd are inner-to-outer width and depth ratios; d1 and d2 are the depth fractions
        ' where the inner part starts and ends, for example 0.3 and 0.7 for d = 100 and bd = 40.
        kc = bb / b
        kd = bd / d
        d1 = (d - bd) / (2.0 * d)
        d2 = (d + bd) / (2.0 * d)
        ' Below d1 only the outer section counts; between d1 and d2, kc times the compressed inner
        ' depth is removed; past d2 the full inner depth kd is removed.
        If xn1 < d1 Then
            cn = xn1 / 2.0
            cm = xn1 * (3.0 - 2.0 * xn1) / 12
        ElseIf xn1 < d2 Then
            cn = xn1 * xn1 - (kc * (xn1 - d1) * (xn1 - d1))
            cn = cn / (2.0 * xn1)
            cm = xn1 * xn1 * (3.0 - 2.0 * xn1) - (kc * (xn1 - d1) * (xn1 - d1) * (1.0 - 2.0 * xn1 + kd))
            cm = cm / (12.0 * xn1)
        Else
            cn = xn1 * xn1 - (kc * kd * (2.0 * xn1 - 1))
            cn = cn / (2.0 * xn1)
            cm = xn1 * xn1 * (3.0 - 2.0 * xn1) - (kc * kd * kd * kd)
            cm = cm / (12.0 * xn1)
        End If
        ' The dimensionless terms are scaled by b*d*fc and b*d²*fc; col_rna_base and col_rma_base
        ' reuse these forms.
        cn = 0.001 * cn * b * d * fc
        cm = 0.00001 * cm * b * d * d * fc
    End Sub
    '
    Private Function col_getx(ByVal x1 As Single, ByVal y1 As Single, ByVal X2 As Single, ByVal y2 As Single, ByVal y0 As Single) As Single
        '２点を通る直線上のｙ0に対するｘ座標を得る
        '２００５.０１.２５
        Dim kk As Single, kx As Single, x3 As Single
        ' This solves for x on the line through (x1,y1) and (X2,y2); for (0,0), (10,2) and y0 = 1
        ' the slope is 5 and the result 5. Nearly equal y values return x1 instead of dividing by
        ' almost zero.
        If Abs(y1 - y2) < 0.001 Then
            x3 = x1
        Else
            kk = (x1 - X2) / (y1 - y2)
            kx = x1 - (kk * y1)
            x3 = (kk * y0) + kx
        End If
        col_getx = x3
    End Function
    '
    Private Sub col_rna_base(ByVal b As Single, ByVal d As Single, ByVal bb As Single, ByVal bd As Single, ByVal fc As Single, ByRef bn1 As Single, ByRef bn2 As Single)
        '柱脚断面の軸力の境界値を求める

        Dim kc As Single, kd As Single, d1 As Single, d2 As Single, xn1 As Single
        kc = bb / b
        kd = bd / d
        d1 = (d - bd) / (2.0 * d)
        d2 = (d + bd) / (2.0 * d)
        ' bn1 and bn2 are col_nm's axial term at xn1 = d1 and xn1 = d2 without its 0.001 factor,
        ' which is why col_rma_base compares 1000*nd against them.
        xn1 = d1
        bn1 = b * d * fc * (xn1 / 2.0)
        xn1 = d2
        bn2 = (xn1 * xn1) - (kc * (xn1 - d1) * (xn1 - d1))
        bn2 = b * d * fc * bn2 / (2.0 * xn1)
    End Sub
    '
    Private Sub col_rma_base(ByVal b0 As Single, ByVal d0 As Single, ByVal bb As Single, ByVal bd As Single, ByVal fc As Single, ByVal bn1 As Single, ByVal bn2 As Single, ByVal cnc As Single, ByVal nd As Single, ByRef rm As Single)
        'RMA計算用　2000年版
        '2004.04.27
        Dim UC As Single, UT As Single
        Dim kc As Single, int_d As Single, RMAC As Single
        Dim d1 As Single, d2 As Single, d8 As Single, s As Single
        kc = bb / b0
        int_d = bd / d0
        d1 = (d0 - bd) / (2.0 * d0)
        d2 = (d0 + bd) / (2.0 * d0)
        ' Above half of cnc, the moment falls linearly to zero at nd = cnc; nd = 0.75*cnc gives a
        ' quarter of RMAC times 0.00001.
        If nd > cnc * 0.5 Then
            RMAC = ((b0 * d0 * d0 * d0) - (bb * bd * bd * bd)) * fc / (6.0 * d0)
            rm = 0.00001 * (1.0 - (nd / cnc)) * RMAC
            Exit Sub
        End If

        ' Each branch solves col_nm's axial relation for the depth fraction d8 at the normalized
        ' force UC, then evaluates col_nm's moment form there.
        UC = 1000.0 * nd / (b0 * d0 * fc)
        If (1000.0 * nd) < bn1 Then
            ' cn = xn1/2 inverts to xn1 = 2*UC.
            d8 = 2 * UC
            rm = (d8 * (3.0 - (2.0 * d8))) / 12
        ElseIf (1000.0 * nd) < bn2 Then
            ' x² - kc(x-d1)² = 2*UC*x rearranges to (1-kc)x² + 2(kc*d1 - UC)x - kc*d1² = 0, and
            ' the plus root is taken.
            UT = 1 - kc
            d8 = 2.0 * ((kc * d1) - UC)
            s = -kc * d1 * d1
            d8 = ((-d8) + Sqrt((d8 * d8) - (4.0 * UT * s))) / (2.0 * UT)
            rm = (d8 * d8 * (3.0 - (2.0 * d8))) - (kc * (d8 - d1) * (d8 - d1) * (1.0 - (2.0 * d8) + int_d))
            rm = rm / (12.0 * d8)
        Else
            UT = 1
            ' x² - kc*kd(2x-1) = 2*UC*x gives x² - 2(kc*kd + UC)x + kc*kd = 0.
            d8 = -2.0 * ((kc * int_d) + UC)
            s = kc * int_d
            d8 = ((-d8) + Sqrt((d8 * d8) - (4.0 * UT * s))) / (2.0 * UT)
            rm = (d8 * d8 * (3.0 - (2.0 * d8))) - (kc * int_d * int_d * int_d)
            rm = rm / (12.0 * d8)
        End If
        rm = rm * 0.00001 * b0 * d0 * d0 * fc
    End Sub
    Private Sub col_bma(ByVal b As Single, ByVal d As Single, ByVal fc As Single, ByVal ant As Single, ByVal am0 As Single, ByVal bnc As Single, ByVal nd As Single, ByRef rm As Single)
        '2004.07.06
        'ＱＡ計算のためのＲＭａを求める
        'ＡＮＴ、ＡＭ０、ＢＮＣ：折れ線の境界値，ＮＤ：軸力（圧縮を＋）
        Dim UC As Single
        Dim d1 As Single
        ' The moment is zero outside -ant < nd <= bnc + ant/2. From -ant to -ant/2 it rises
        ' linearly from zero to am0; up to bnc a concrete term is added to am0; above bnc it is
        ' am0*(nd-bnc)/(ant/2).
        rm = 0
        If nd > ((ant * 0.5) + bnc) Then Exit Sub
        If nd > bnc Then
            rm = am0 * (nd - bnc) / (ant * 0.5)
            Exit Sub
        End If
        If nd > -(ant * 0.5) Then
            d1 = nd + ant * 0.5
            ' UC is nd's distance above -ant/2 as a fraction of bnc; at nd = 0, as col_154 passes
            ' it, UC is ant/(2*bnc).
            UC = d1 / bnc
            If UC < 0.5 Then
                rm = UC * (0.75 - UC) * 2 * b * d * d * fc / 3
            Else
                rm = (1.0 - UC) * b * d * d * fc / 6
            End If
            rm = rm * 0.00001 + am0
            Exit Sub
        End If

        If nd > -ant Then
            rm = am0 * (nd + ant) / (ant * 0.5)
            Exit Sub

        End If


    End Sub
    '
    Private Sub col_153_base(ByVal datf1() As Single, ByVal dati1() As Integer, ByVal opt() As Integer, ByRef resf(,) As Single, ByVal ud() As Integer, ByVal kei_mat() As Integer, ByVal stress(,) As Single, ByVal wk1(,) As Single)
        '2007.02.09
        'X,Y方向出力のある時、保有水平耐力計算を行った時に呼ばれる。
        '   for liner,nc
        Dim con_hi(1) As Single, n_use As Single, Fs As Single, s As Integer, ftb(1) As Single, bar_paloc As Integer

        ' con_hi receives two values: index 0 feeds the liner terms and index 1 the nc terms.
        ModMat.con_fs(con_hi)
        ' ftb and the bar_at offset come from kei_mat(bar_use) with offset 0, or, when bar_maru(3)
        ' is set, from bar_ft row 5 (row 4 if bar_maru(6) is 1) with offset 11.
        If ModMat.bar_maru(3) = 0 Then
            ftb(0) = bar_ft(kei_mat(bar_use), 0)
            ftb(1) = bar_ft(kei_mat(bar_use), 1)
            bar_paloc = 0
        Else
            If ModMat.bar_maru(6) <> 1 Then '2009.07.09
                s = 5
            Else
                s = 4
            End If
            ftb(0) = bar_ft(s, 0)
            ftb(1) = bar_ft(s, 1)
            bar_paloc = 11
        End If

        For s = 0 To 1
            ' A direction whose ud entry is -1 is skipped, and its resf columns are left
            ' unchanged.
            If ud(s) <> -1 Then
                If s = 0 Then
                    n_use = datf1(24)
                Else
                    n_use = datf1(9)
                End If
                'liner----------------------------------------------
                Fs = stress(s, 0) + resf(s, 7) - resf(s, 11)
                resf(s, 15) = 0.4! * Fs + 0.25 * resf(s, 7)
                resf(s, 16) = 0.004 * (wk1(s, 0) - n_use) * (wk1(s, 1) - wk1(s, 2)) * 7 / 8 * con_hi(0)
                If dati1(s * 7 + 2) > 0 Then
                    resf(s, 16) = resf(s, 16) + (0.0005 * bar_at(bar_paloc + bar_use) * dati1(s * 7 + 2)) * ftb(0)
                End If
                resf(s, 30) = stress(s, 5) / (resf(s, 15) + resf(s, 16))
                'nc-------------------------------------------------
                If stress(s, 1) < stress(s, 2) Then
                    Fs = stress(s, 1)
                Else
                    Fs = stress(s, 2)
                End If
                Fs = Fs + resf(s, 17) - resf(s, 21)
                If Fs < 0 Then Fs = 0
                resf(s, 25) = 0.4! * Fs + 0.25 * resf(s, 17)
                resf(s, 26) = 0.004 * (wk1(s, 0) - n_use) * (wk1(s, 1) - wk1(s, 2)) * 7 / 8 * con_hi(1)
                If dati1(s * 7 + 2) > 0 Then
                    resf(s, 26) = resf(s, 26) + (0.0005 * bar_at(bar_paloc + bar_use) * dati1(s * 7 + 2)) * ftb(1)
                End If
                resf(s, 31) = stress(s, 6) / (resf(s, 25) + resf(s, 26))
            End If
        Next
    End Sub
    Private Sub col_dtf(ByRef datf() As Single)
        'Ｄｔ計算
        Dim dt13 As Single
        ' With n2 = 0, bar_dtf returns its single-layer depth, which is stored in both datf(2) and
        ' datf(17).
        bar_dtf(0, 0, dt13)
        datf(2) = dt13
        datf(17) = dt13
    End Sub
    '軸力を考慮した曲げ終局強度ＲＭを計算
    Private Sub col_rma(ByVal b As Single, ByVal d As Single, ByVal dt As Single, ByVal fc As Single, ByVal ft As Single, ByVal pt As Single, ByVal d1 As Single, ByVal b1 As Single, ByVal b2 As Single, ByVal b3 As Single, ByRef rma As Single)
        '２００１年短期曲げ終局強度式
        Dim xn1 As Single, n_use As Single, SK As Single, NT As Single, s As Single
        Dim kxn0 As Single, kxn1 As Single, kxn2 As Single, kxn3 As Single
        n_use = ModMat.get_n(ModMat.con_use)
        ' All four axial inputs are multiplied by 1000 alike, so the comparisons are unchanged; dt
        ' below is the ratio dt/d.
        kxn1 = d1 * 1000.0
        kxn0 = b1 * 1000.0
        kxn2 = b2 * 1000.0
        kxn3 = b3 * 1000.0
        dt = dt / d
        SK = b * d
        NT = b * d * d
        '
        If kxn1 > kxn0 Then
            xn1 = (0.5 + n_use * pt) / (1.0 + 2.0 * n_use * pt - kxn1 / (SK * fc))
            rma = fc * NT * ((xn1 * xn1) - xn1 + 0.33 + (2.0 * xn1 * xn1 - 2.0 * xn1 + 2.0 * dt * dt - 2.0 * dt + 1) * n_use * pt) / xn1 + (0.5 - xn1) * kxn1 * d
        ElseIf kxn1 > kxn2 Then
            s = 2.0 * n_use * pt - kxn1 / (SK * fc)
            s = (s * s) + (2.0 * n_use * pt)
            ' A discriminant under 0.001 is replaced by UNT1 before the square root.
            If s < 0.001 Then s = UNT1
            xn1 = kxn1 / (SK * fc) - (2.0 * n_use * pt) + Sqrt(s)
            rma = fc * NT * (0.33 * xn1 * xn1 * xn1 + (2.0 * xn1 * xn1 - 2.0 * xn1 + 2.0 * dt * dt - 2.0 * dt + 1) * n_use * pt) / xn1 + (0.5 - xn1) * kxn1 * d
        ElseIf kxn1 > kxn3 Then
            s = 2.0 * n_use * pt + n_use * kxn1 / (SK * ft)
            s = (s * s) + (2 * (n_use * pt + 0.9 * n_use * kxn1 / (SK * ft)))
            If s < 0.001 Then s = UNT1
            xn1 = -n_use * kxn1 / (SK * ft) - (2.0 * n_use * pt) + Sqrt(s)
            ' This band divides by n_use*(1 - xn1 - dt) and uses ft instead of fc.
            rma = ft * NT * (0.33 * xn1 * xn1 * xn1 + (2.0 * xn1 * xn1 - 2.0 * xn1 + 2.0 * dt * dt - 2.0 * dt + 1) * n_use * pt) / (n_use * (1.0 - xn1 - dt)) + (0.5 - xn1) * kxn1 * d
        Else
            rma = (1.0 - (2.0 * dt)) * NT * ((pt * ft) + (0.5 * kxn1 / SK))
        End If
        rma = rma * UNT2
    End Sub
    Private Sub col_rma_en(ByVal d As Single, ByVal dt As Single, ByVal fc As Single, ByVal ft As Single, ByVal pg As Single, ByVal d1 As Single, ByVal b1 As Single, ByVal b2 As Single, ByVal b3 As Single, ByVal ttb As Single, ByRef rma As Single)

        '２００１年　円形鋼管コンクリート柱
        Dim a As Single, b As Single, c As Single, e As Single, f As Single, g As Single, rdd As Single
        Dim sn As Single, x As Single, y As Single, z As Single, n_use As Single, K As Single
        n_use = ModMat.get_n(ModMat.con_use)

        ' g and the breakpoints b, c and e are scaled by 1000 alike; K is the share of the radius
        ' rdd remaining after dt.
        g = d1 * 1000.0
        b = b1 * 1000.0
        c = b2 * 1000.0
        e = b3 * 1000.0
        rdd = d / 2.0
        K = (rdd - dt) / rdd

        If g > b Then
            a = -(1.0 + (n_use * pg)) / (g / (fc * 3.141592! * rdd * rdd) - (n_use * pg) - 1.0)
            rma = fc * rdd * rdd * rdd / a * ((3.141592! * 0.25 * (1.0 + (2.0 * n_use * pg * K * K))) + (3.141592! * (1.0 + (n_use * pg)) * (a - 1.0) * (a - 1.0))) - rdd * g * (a - 1.0)
            GoTo LoopE
        End If

        If g > c Then
            '
            x = ttb
            z = 3.141592!
RPT1:
            y = (x + z) / 2.0
            f = Cos(y)
            sn = Sin(y)
            a = fc * rdd * rdd / (1.0 - f) * ((0.33 * sn * (2.0 + (f * f))) - (y * f) - (n_use * pg * 3.141592! * f))
            If g - a > 100 And z - x > 0.00001 Then
                x = y
                GoTo RPT1
            ElseIf g - a < -100 And z - x > 0.00001 Then
                z = y
                GoTo RPT1
            End If

            rma = fc * rdd * rdd * rdd / (1.0 - f) * (((y * (0.25 + (f * f))) - (sn * f * (1.08 + (0.17 * f * f))) + (n_use * 3.141592! * pg * ((0.5 * K * K) + (f * f))))) + (g * rdd * f)
            GoTo LoopE
        End If

        If g > e Then
            '
            x = 0
            z = ttb
RPT2:
            y = (x + z) / 2.0
            f = Cos(y)
            sn = Sin(y)
            a = ft * rdd * rdd / (n_use * (K + f)) * ((0.33 * sn * (2.0 + (f * f))) - (y * f) - (n_use * pg * 3.141592! * f))
            If g - a > 100 Then
                x = y
                GoTo RPT2
            ElseIf g - a < -100 Then
                z = y
                GoTo RPT2
            End If
            rma = ft * rdd * rdd * rdd / (n_use * (K + f)) * (((y * (0.25 + (f * f))) - (sn * f * (1.08 + (0.17 * f * f))) + (n_use * 3.141592! * pg * ((0.5 * K * K) + (f * f))))) + (g * rdd * f)
            GoTo LoopE

        End If
        ' Below e, the moment is linear in g.
        rma = 0.5 * 3.141592! * rdd * rdd * rdd * K * ((ft * pg) + (g / (3.141592! * rdd * rdd)))

LoopE:
        rma = rma * UNT2
    End Sub

    '軸力の境界値を計算

    Private Sub col_rna(ByVal b As Single, ByVal d As Single, ByVal dt As Single, ByVal fc As Single, ByVal ft As Single, ByVal pt As Single, ByRef bn1 As Single, ByRef bn2 As Single, ByRef bn3 As Single, ByRef rnc As Single, ByRef rnt As Single)
        '２００１年短期曲げ終局強度式
        Dim SK As Single, n_use As Single, d8 As Single, d1 As Single

        n_use = ModMat.get_n(ModMat.con_use)
        SK = b * d * ((2.0 * n_use * pt) + 1)

        d8 = dt / d
        ' d1 is the depth fraction where fc and ft are reached together; with n_use 15, fc 100, ft
        ' 3000 and dt/d 0.1, it is 0.9*1500/4500 = 0.3.
        d1 = (1.0 - d8) * n_use * fc / (ft + (n_use * fc))
        ' rnc is the smaller of the concrete-governed and steel-governed limits on the transformed
        ' area SK; rnt is the pure tension limit.
        If SK * fc < ((SK * ft) / n_use) Then
            rnc = SK * fc
        Else
            rnc = (SK * ft) / n_use
        End If
        rnt = -2.0 * ft * b * d * pt

        d8 = dt / d

        '中立軸ポイント
        bn1 = fc * b * d * (0.5 + (n_use * pt))

        ' bn1 is the force with the neutral axis at mid-depth, bn2 at depth fraction d1, and bn3
        ' the tension-side boundary.
        bn2 = fc * b * d * ((0.5 * d1 * d1) + (n_use * pt * (2.0 * d1 - 1))) / d1

        bn3 = (-ft) * pt * b * d / (1.0 - d8)

        rnc = rnc * UNT1
        rnt = rnt * UNT1
        bn1 = bn1 * UNT1
        bn2 = bn2 * UNT1
        bn3 = bn3 * UNT1
    End Sub

    Private Sub col_rna_en(ByVal d As Single, ByVal dt As Single, ByVal fc As Single, ByVal ft As Single, ByVal pg As Single, ByRef bn1 As Single, ByRef bn2 As Single, ByRef bn3 As Single, ByRef rnc As Single, ByRef rnt As Single, ByRef ttb As Single)

        '２００１年　円形鋼管コンクリート柱
        Dim n_use As Single, K As Single, a As Single, e As Single, d1 As Single, d2 As Single
        Dim rdd As Single
        n_use = ModMat.get_n(ModMat.con_use)

        rdd = d / 2.0
        K = (rdd - dt) / rdd

        rnc = 3.141592! * rdd * rdd * (fc + pg * ft)
        rnt = -3.141592! * rdd * rdd * pg * ft

        '中立軸の位置と中心角の計算
        d1 = rdd - (1.0 - (dt / d)) * n_use * fc * d / (ft + (n_use * fc))
        d2 = Sqrt(rdd * rdd - d1 * d1)
        If d1 > 0 Then
            ttb = Atan(d2 / d1)
        Else
            ttb = CSng(Atan2(d2, d1))
        End If

        a = Cos(ttb)
        e = Sin(ttb)

        bn1 = 0.5 * fc * 3.141592! * rdd * rdd * ((n_use * pg) + 1.0)
        ' bn2 is the axial expression col_rma_en bisects, evaluated at ttb, so its two searches
        ' meet there.
        bn2 = fc * rdd * rdd / (1.0 - a) * ((0.33 * e * (2.0 + (a * a))) - (ttb * a) - (n_use * pg * 3.141592! * a))
        bn3 = -3.141592! * rdd * rdd * ft * pg / (K + 1.0)

        rnc = rnc * UNT1
        rnt = rnt * UNT1
        bn1 = bn1 * UNT1
        bn2 *= UNT1
        bn3 *= UNT1
    End Sub
    Private Sub col_rqa(ByVal b As Single, ByVal d As Single, ByVal dt As Single, ByVal b1 As Single, ByVal fs As Single, ByVal ft As Single, ByVal pw As Single, ByRef rqa As Single)
        'QAの計算　2000年版
        Dim pw_n As Single
        Dim nx1 As Single, nx2 As Single
        pw_n = pw
        ' pw is capped at 0.006, so 0.01 is used as 0.006; the smaller of two expressions sharing
        ' 0.001*b*(d-dt)*0.875 is returned.
        If pw_n > 0.006 Then pw_n = 0.006
        nx1 = 0.001 * b * (d - dt) * 0.875 * (fs + 0.5 * ft * pw_n)
        nx2 = 0.001 * b * (d - dt) * 0.875 * (2 * b1 * fs + ft * pw_n)
        If nx1 < nx2 Then
            rqa = nx1
        Else
            rqa = nx2
        End If
    End Sub
    Public Function col_method(ByVal xy As Integer, ByVal shape As Integer) As Integer
        '　2009.04.08
        If shape = 3 And xy = 1 Then
            col_method = 1
        ElseIf shape = 4 And xy = 0 Then
            col_method = 1
        Else
            col_method = 0
        End If
    End Function
    Private Sub bar_dtf(ByVal n1 As Integer, ByVal n2 As Integer, ByRef dt As Single)
        'dt_s = 鉄筋のあきからくる数値, gbar =　太さ, ybar = 重ね長さ
        Dim d8 As Single, dlx As Single
        Dim dz1 As Single, dz2 As Single
        Dim md As Integer

        ' The bar_maru(4) offset picks the bar_use_s size; the bar_maru(3) offset below picks the
        ' bar_use size and lap value.
        If ModMat.bar_maru(4) = 0 Then
            md = 0
        Else
            md = 11
        End If

        If bar_use_s > LOAD_IND Then
            dz2 = ModMat.hi_bar_data(bar_use_s - LOAD_IND, 0)
        Else
            dz2 = gbar(md + bar_use_s)
        End If

        If ModMat.bar_maru(3) = 0 Then
            md = 0
        Else
            md = 11
        End If

        d8 = dt_s + (0.1 * (dz2 + (0.5 * gbar(md + bar_use))))
        dz1 = d8
        If n2 > 0 Then
            ' A second layer sits 1.5 times the lap value (at least 31.25) plus the bar size
            ' deeper; dt is the count-weighted mean, so n1 = 2 and n2 = 1 give (2*dz1 + dz2)/3.
            dlx = ybar(md + bar_use) * 1.5
            If dlx < 31.25 Then dlx = 31.25
            dz2 = d8 + (0.1 * (dlx + gbar(md + bar_use)))
            'Dtの計算
            d8 = (n1 * dz1 + n2 * dz2) / (n1 + n2)
        End If
        dt = d8
    End Sub
    Public Function col_180(ByVal g As Graphics) As Integer
        Dim datf11(44) As Single, datf12(44) As Single, datf2(1, 7) As Single, dati11(13) As Integer, dati12(13) As Integer
        Dim dati2(5) As Integer, opt(15) As Integer, ud(1) As Integer, col As Integer
        Dim resf1(1, 39) As Single, resf2(1, 39) As Single, title As String, kei_mat(10) As Integer

        Dim page As Integer, first As Integer, i As Integer, row As Integer

        ' Printing resumes at item pr_data_count on page pr_page_count with the cursor reset to
        ' the origin.
        page = ModMat.pr_page_count
        first = ModMat.pr_data_count

        ModMat.cur_x = ModMat.origin_x
        ModMat.cur_y = ModMat.origin_y
        Call ModMat.pr_page(g, page) '用紙別枠処理を行う
        col = 0 : row = 0
        For i = first To ModMat.counter
            ' A non-positive col_ref result ends the function with 0, as does finishing the last
            ' item.
            If col_ref(datf11, datf12, datf2, dati11, dati12, dati2, opt, resf1, resf2, ud, title, kei_mat, i, 1) > 0 Then
                Call col_181(g, datf11, datf12, datf2, dati11, dati12, dati2, opt, resf1, resf2, ud, title, kei_mat)
                row = row + 1
                ' The first time the count reaches pr_yn, col becomes 1 and printing continues.
                ' The second time, or at once when pr_xn is 1, the page ends and the next index is
                ' returned. At the last item no index is returned, so the caller never gets an
                ' index past counter.
                If i < ModMat.counter And row = ModMat.pr_yn Then
                    row = 0
                    If ModMat.pr_xn = 1 Or col = 1 Then
                        Return i + 1
                    Else
                        col = 1
                    End If
                End If
                ' The print position is updated after every printed item, including right after
                ' row resets to 0.
                ModMat.pr_set_info(col, row)
            Else
                Exit Function
            End If
        Next i
    End Function
#End Region
End Class
