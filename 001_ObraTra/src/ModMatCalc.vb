''' <summary>
''' Materials and sections of the check programs: steel, concrete, rebar, bolts, section shapes,
''' M-N curves and calculation options.
''' </summary>
''' <remarks>
''' Scales, as the callers compute with them: lengths in cm, forces in t, steel strengths in t/cm²
''' taken as N/mm² / 100 (SS400: 2.35; the width-thickness ranks test for 2.35, Brace prints
''' 100·fc as N/mm², BaseS takes 10·F as kN/cm²), concrete and rebar stresses on the kgf/cm² scale
''' (N/mm² × 10, as the callers scale Fc by 10). Section dimensions come in mm.
''' </remarks>
Partial Module ModMat

    ' D. Steel
    ' Grade index: 0, 1 the 400 class, 2, 3 the 490 class, 4 the 520 class, 5 the 590 class;
    ' stl_def_add adds the cold-formed tubes from 6.
    Public stl_c(20) As String
    Public stl_f(20) As Single
    Public stl_40(20) As Single
    Public stl_mat As Integer
    Public new_fb As Integer

    ' Young's and shear modulus in N/mm²; set_young gives E on the stl_f scale.
    Private Const E_STEEL As Single = 205000
    Private Const G_STEEL As Single = 79000

    ''' <summary>
    ''' Fills the steel grades (F for plates up to 40 mm and over 40 mm) and the bolt sizes.
    ''' Called again inside the calculations, so it only sets values.
    ''' </summary>
    Public Sub stl_def()
        set_stl(0, "SS400", 235, 215)
        set_stl(1, "SN400", 235, 215)
        set_stl(2, "SM490", 325, 295)
        set_stl(3, "SN490", 325, 295)
        set_stl(4, "SM520", 355, 335)
        set_stl(5, "SA440", 440, 440)

        ' High-strength bolts; blt_r in cm, the hole is 10·blt_r + blt_h in mm.
        Dim d() As Integer = {12, 16, 20, 22, 24, 27, 30}
        For i As Integer = 0 To 6
            blt_c(i) = "M" & d(i)
            blt_r(i) = 0.1F * d(i)
        Next i
    End Sub

    ''' <summary>
    ''' Adds the cold-formed square and round tubes after the grades of stl_def.
    ''' </summary>
    Public Sub stl_def_add()
        set_stl(6, "BCR295", 295, 295)
        set_stl(7, "BCP325", 325, 295)
        set_stl(8, "BCP235", 235, 215)
    End Sub

    Private Sub set_stl(ByVal k As Integer, ByVal name As String, ByVal f As Single, ByVal f40 As Single)
        stl_c(k) = name
        stl_f(k) = f / 100
        stl_40(k) = f40 / 100
    End Sub

    ''' <summary>
    ''' Young's modulus of steel on the stl_f scale (205000 N/mm² gives 2050).
    ''' </summary>
    Public Sub set_young(ByRef e As Single)
        e = E_STEEL / 100
    End Sub

    ' F of grade stl_mat for the plate thickness t (mm).
    Private Function stl_use(ByVal t As Single) As Single
        If t > 40 Then Return stl_40(stl_mat)
        Return stl_f(stl_mat)
    End Function

    ' Λ = sqrt(π²E / 0.6F), the limit slenderness.
    Private Function stl_lambda(ByVal f As Single) As Single
        Dim e As Single
        set_young(e)
        Return CSng(Math.Sqrt(Math.PI * Math.PI * e / (0.6 * f)))
    End Function

    ' Allowable compressive stress (long term) for slenderness lam.
    Private Function stl_fc(ByVal lam As Single, ByVal f As Single) As Single
        Dim r, nu As Single
        If lam < 0.001 Then Return f / 1.5F
        r = lam / stl_lambda(f)
        r = r * r
        nu = 1.5F + 2.0F * r / 3.0F
        If r <= 1 Then
            Return (1 - 0.4F * r) * f / nu
        Else
            Return 0.277F * f / r
        End If
    End Function

    ''' <summary>
    ''' Allowable bending stress fb (long term, t/cm²) of grade stl_mat over the laterally unbraced
    ''' length lb (cm). typ 0 to 3 are H sections (sp: H, B, tw, tf in mm; ai from bh_ai or hp_ai);
    ''' 13 and above have no lateral buckling. c is the moment-gradient factor and r the end-moment
    ''' ratio of the callers (positive in single curvature). new_fb = 1 takes λb = √(My/Me) with
    ''' pλb = 0.6 − 0.3r; otherwise the older pair of formulas, the larger governing. F above 40 mm
    ''' flange thickness is stl_40. x is not used.
    ''' </summary>
    Public Sub stl_fb(ByVal typ As Integer, ByVal sp() As Single, ByVal ai() As Single, ByVal lb As Single, ByVal x As Single, ByVal c As Single, ByRef fb As Single, ByVal r As Single)
        Dim f, ft As Single
        Dim h, b, tw, tf, hw As Single
        f = stl_use(sp(3))
        ft = f / 1.5F
        If typ >= 13 Or lb < 0.001 Then
            fb = ft
            Exit Sub
        End If
        h = sp(0) : b = sp(1) : tw = sp(2) : tf = sp(3)
        hw = h - 2 * tf
        If new_fb = 1 Then
            ' In N and mm: Me = C·√(π⁴·EIy·EIw/lb⁴ + π²·EIy·GJ/lb²), My = F·Z.
            Dim iy, iw, j, l, mcr, my, lb_e, lb_p, lam, nu As Double
            iy = 10000.0 * ai(2)
            iw = iy * (h - tf) * (h - tf) / 4
            j = (2 * b * tf * tf * tf + hw * tw * tw * tw) / 3
            l = 10.0 * lb
            mcr = c * Math.Sqrt(Math.PI ^ 4 * E_STEEL * iy * E_STEEL * iw / l ^ 4 + Math.PI ^ 2 * E_STEEL * iy * G_STEEL * j / l ^ 2)
            my = 100.0 * f * 1000.0 * ai(3)
            lam = Math.Sqrt(my / mcr)
            lb_e = 1 / Math.Sqrt(0.6)
            lb_p = 0.6 - 0.3 * r
            nu = 1.5 + 2.0 / 3.0 * (lam / lb_e) ^ 2
            If lam <= lb_p Then
                fb = CSng(f / nu)
            ElseIf lam <= lb_e Then
                fb = CSng((1 - 0.4 * (lam - lb_p) / (lb_e - lb_p)) * f / nu)
            Else
                fb = CSng(f / (2.17 * lam * lam))
            End If
        Else
            ' i of the compression flange with a sixth of the web; fb2 = 89000/(lb·h/Af) N/mm².
            Dim at, it, fb1, fb2, lam As Single
            at = 0.01F * (b * tf + hw * tw / 6)
            it = 0.0001F * (tf * b * b * b + hw * tw * tw * tw / 6) / 12
            lam = lb / CSng(Math.Sqrt(it / at)) / stl_lambda(f)
            fb1 = (1 - 0.4F * lam * lam / c) * ft
            fb2 = 890 / (lb * 0.1F * h / (0.01F * b * tf))
            If fb1 > fb2 Then fb = fb1 Else fb = fb2
        End If
        If fb > ft Then fb = ft
    End Sub

    ''' <summary>
    ''' Allowable compressive stress fc (long term, t/cm²) of grade stl_mat from the buckling lengths
    ''' lkx and lky (cm); ni(0), ni(1) return the slenderness ratios. t is the flange thickness
    ''' (mm) of an H section (typ below 13), which above 40 takes stl_40.
    ''' </summary>
    Public Sub stl_fc1(ByVal typ As Integer, ByVal ai() As Single, ByVal t As Single, ByVal lkx As Single, ByVal lky As Single, ByRef fc As Single, ByVal ni() As Single)
        Dim f As Single
        If typ < 13 Then f = stl_use(t) Else f = stl_f(stl_mat)
        ni(0) = lkx / CSng(Math.Sqrt(ai(1) / ai(0)))
        ni(1) = lky / CSng(Math.Sqrt(ai(2) / ai(0)))
        If ni(0) > ni(1) Then fc = stl_fc(ni(0), f) Else fc = stl_fc(ni(1), f)
    End Sub

    ''' <summary>
    ''' fc for two members side by side (ai of one member from hp_ai), a cm apart and tied every
    ''' b cm: about the open axis λye = √(λy² + λ1²) with λ1 = b / i of one member, or λy when λ1
    ''' is 20 or less.
    ''' </summary>
    Public Sub stl_fc2(ByVal typ As Integer, ByVal ai() As Single, ByVal lkx As Single, ByVal lky As Single, ByVal a As Single, ByVal b As Single, ByRef fc As Single, ByVal ni() As Single)
        Dim iy, l1 As Single
        iy = a / 2 + ai(5)
        iy = CSng(Math.Sqrt((ai(2) + iy * iy * ai(0)) / ai(0)))
        ni(0) = lkx / CSng(Math.Sqrt(ai(1) / ai(0)))
        ni(1) = lky / iy
        l1 = b / CSng(Math.Sqrt(ai(2) / ai(0)))
        If l1 > 20 Then ni(1) = CSng(Math.Sqrt(ni(1) * ni(1) + l1 * l1))
        If ni(0) > ni(1) Then fc = stl_fc(ni(0), stl_f(stl_mat)) Else fc = stl_fc(ni(1), stl_f(stl_mat))
    End Sub

    ' E. Concrete
    ' con_use is Fc on the kgf/cm² scale; con_mat 0 normal, 1 and 2 lightweight types 1 and 2.
    Public con_use As Single
    Public con_mat As Integer

    ''' <summary>
    ''' Allowable shear stress of concrete: fs(0) long term Fc/30, at most 0.49 + Fc/100 N/mm²
    ''' (5 + Fc/100 kgf/cm² in legacy units), 0.9 times that for lightweight concrete; fs(1) short
    ''' term 1.5 times fs(0).
    ''' </summary>
    Public Sub con_fs(ByVal fs() As Single)
        Dim s As Single
        If unit_si = 0 Or unit_conv = 0 Then s = 5 Else s = 4.9F
        s = s + con_use / 100
        fs(0) = con_use / 30
        If fs(0) > s Then fs(0) = s
        If con_mat = 1 Or con_mat = 2 Then fs(0) = 0.9F * fs(0)
        fs(1) = 1.5F * fs(0)
    End Sub

    ''' <summary>
    ''' Young's modulus ratio n for Fc on the con_use scale: 15 up to Fc 27, 13 up to 36, 11 up to
    ''' 48, 9 above.
    ''' </summary>
    Public Function get_n(ByVal fc As Single) As Single
        If fc <= 270 Then Return 15
        If fc <= 360 Then Return 13
        If fc <= 480 Then Return 11
        Return 9
    End Function

    ''' <summary>
    ''' Concrete text for the prints from the stored Fc (N/mm²) and the con_mat code.
    ''' </summary>
    Public Function get_concrete_name(ByVal fc As Single, ByVal kind As Integer) As String
        Dim s As String = "Fc" & Format(fc, "0.#")
        If kind = 1 Then s = "軽量1種 " & s
        If kind = 2 Then s = "軽量2種 " & s
        Return s
    End Function

    ' F. Rebar
    ' bar_si: SI allowables (kgf/cm² scale) that replace the legacy fixed values: (6) long term of
    ' deformed main bars D29 and up, (7) long term of deformed shear reinforcement, (10), (12)
    ' short term of SR235, SR295, (13), (14) long term of SR235, SR295 shear reinforcement.
    Public bar_maru(6) As Integer
    Public bar_si() As Single = {0, 0, 0, 0, 0, 0, 1950, 1950, 0, 0, 2350, 0, 2950, 1550, 1950}
    Public hi_bar_list As Integer
    Public hi_bar_name(0) As String
    Public hi_bar_data(0, 5) As Single

    ' Rows SD295, SD345, SD390, SD490, SR235, SR295; long and short term tension, kgf/cm² scale.
    Private ReadOnly bar_ft_legacy(,) As Single = {{2000, 3000}, {2200, 3500}, {2200, 4000}, {2200, 5000}, {1600, 2400}, {1600, 3000}}
    Private ReadOnly bar_ft_si(,) As Single = {{1950, 2950}, {2150, 3450}, {2150, 3900}, {2150, 4900}, {1550, 2350}, {1550, 2950}}

    ''' <summary>
    ''' Fills ft(row, 0) long and ft(row, 1) short term allowable tension of the six bar materials
    ''' (rows as bar_m_c): the user table when user_mat is not 0, otherwise the legacy values
    ''' (unit_si = 0 or unit_conv = 0) or the SI values. ft is allocated (5, 2) when Nothing.
    ''' </summary>
    Public Sub set_bar_ft1(ByRef ft(,) As Single)
        If ft Is Nothing Then ReDim ft(5, 2)
        For i As Integer = 0 To 5
            For j As Integer = 0 To 1
                If user_mat <> 0 Then
                    ft(i, j) = user_bar_ft(i, j)
                ElseIf unit_si = 0 Or unit_conv = 0 Then
                    ft(i, j) = bar_ft_legacy(i, j)
                Else
                    ft(i, j) = bar_ft_si(i, j)
                End If
            Next j
        Next i
    End Sub

    ''' <summary>
    ''' Reads the bar material line of an export file: one material number (1 = SD295 ...) for each
    ''' bar size D10 to D41, into kei(0..10) as bar_ft rows. Missing numbers give row 0.
    ''' </summary>
    Public Sub get_kei_mat(ByVal line As String, ByVal kei() As Integer)
        Dim w() As String = Split(Trim(Replace(line, vbTab, " ")))
        Dim k As Integer = 0
        For i As Integer = 0 To 10
            kei(i) = 0
        Next i
        For Each s As String In w
            If s <> "" And k <= 10 Then
                kei(k) = CInt(Int(Val(s) + 0.1)) - 1
                If kei(k) < 0 Or kei(k) > 5 Then kei(k) = 0
                k = k + 1
            End If
        Next s
    End Sub

    ' G. Bolts
    Public blt_c(10) As String
    Public blt_r(10) As Single
    Public blt_d As Integer
    Public blt_h As Single
    Public blt_n As Integer
    Public blt_p As Integer
    Public htb_mat As Integer

    ' H. Section shapes
    ' sp in mm; ai in cm: (0) A, (1) Ix, (2) Iy, (3) Zx, (4) Zy, (5) for H the distance B/2 from
    ' the flange edge to the centroid, for box and pipe the hollow area, (6) A.

    ' A fillet of radius r (cm) at each of the four web-flange corners: area (1 − π/4)r², its
    ' centroid 0.2234r from both faces, own moment of inertia 0.00755r⁴.
    Private Const FIL_A As Single = 0.2146F
    Private Const FIL_E As Single = 0.2234F
    Private Const FIL_I As Single = 0.007545F

    ''' <summary>
    ''' Built-up H: H, B, tw, tf (mm).
    ''' </summary>
    Public Sub bh_ai(ByVal sp() As Single, ByVal ai() As Single)
        Dim h, b, tw, tf, hw As Single
        h = 0.1F * sp(0) : b = 0.1F * sp(1) : tw = 0.1F * sp(2) : tf = 0.1F * sp(3)
        hw = h - 2 * tf
        ai(0) = 2 * b * tf + hw * tw
        ai(1) = (b * h * h * h - (b - tw) * hw * hw * hw) / 12
        ai(2) = (2 * tf * b * b * b + hw * tw * tw * tw) / 12
        ai(3) = 2 * ai(1) / h
        ai(4) = 2 * ai(2) / b
        ai(5) = b / 2
        ai(6) = ai(0)
    End Sub

    ''' <summary>
    ''' Rolled H: H, B, tw, tf, r (mm), the four fillets added to the built-up H.
    ''' </summary>
    Public Sub hp_ai(ByVal sp() As Single, ByVal ai() As Single)
        Dim h, tw, tf, r, fa, e As Single
        bh_ai(sp, ai)
        h = 0.1F * sp(0) : tw = 0.1F * sp(2) : tf = 0.1F * sp(3) : r = 0.1F * sp(4)
        fa = FIL_A * r * r
        e = h / 2 - tf - FIL_E * r
        ai(1) = ai(1) + 4 * (FIL_I * r * r * r * r + fa * e * e)
        e = tw / 2 + FIL_E * r
        ai(2) = ai(2) + 4 * (FIL_I * r * r * r * r + fa * e * e)
        ai(0) = ai(0) + 4 * fa
        ai(3) = 2 * ai(1) / h
        ai(4) = 2 * ai(2) / (0.1F * sp(1))
        ai(6) = ai(0)
    End Sub

    ' Area and moments of inertia of an x by y rectangle with corners rounded to r (cm).
    Private Sub rect_ai(ByVal x As Single, ByVal y As Single, ByVal r As Single, ByVal a() As Single)
        Dim fa As Single = FIL_A * r * r
        Dim fi As Single = FIL_I * r * r * r * r
        a(0) = x * y - 4 * fa
        a(1) = y * x * x * x / 12 - 4 * (fi + fa * (x / 2 - FIL_E * r) * (x / 2 - FIL_E * r))
        a(2) = x * y * y * y / 12 - 4 * (fi + fa * (y / 2 - FIL_E * r) * (y / 2 - FIL_E * r))
    End Sub

    ''' <summary>
    ''' Square tube: X, Y, t and the outer corner radius r (mm, 0 for square corners). Ix and Zx
    ''' bend over the depth X.
    ''' </summary>
    Public Sub bx_ai(ByVal sp() As Single, ByVal ai() As Single)
        Dim x, y, t, r As Single
        Dim ao(2), an(2) As Single
        x = 0.1F * sp(0) : y = 0.1F * sp(1) : t = 0.1F * sp(2) : r = 0.1F * sp(3)
        rect_ai(x, y, r, ao)
        If r > t Then r = r - t Else r = 0
        rect_ai(x - 2 * t, y - 2 * t, r, an)
        ai(0) = ao(0) - an(0)
        ai(1) = ao(1) - an(1)
        ai(2) = ao(2) - an(2)
        ai(3) = 2 * ai(1) / x
        ai(4) = 2 * ai(2) / y
        ai(5) = an(0)
        ai(6) = ai(0)
    End Sub

    ''' <summary>
    ''' Round tube: D, t (mm).
    ''' </summary>
    Public Sub pi_ai(ByVal sp() As Single, ByVal ai() As Single)
        Dim d, di As Single
        d = 0.1F * sp(0) : di = d - 0.2F * sp(1)
        ai(0) = CSng(Math.PI * (d * d - di * di) / 4)
        ai(1) = CSng(Math.PI * (d * d * d * d - di * di * di * di) / 64)
        ai(2) = ai(1)
        ai(3) = 2 * ai(1) / d
        ai(4) = ai(3)
        ai(5) = CSng(Math.PI * di * di / 4)
        ai(6) = ai(0)
    End Sub

    ''' <summary>
    ''' Plastic section modulus Zp (cm³) of an H about its strong axis: H, B, tw, tf[, r] (mm).
    ''' </summary>
    Public Sub sh_zp(ByVal sp() As Single, ByRef zp As Single)
        Dim h, b, tw, tf, hw, r As Single
        h = 0.1F * sp(0) : b = 0.1F * sp(1) : tw = 0.1F * sp(2) : tf = 0.1F * sp(3)
        hw = h - 2 * tf
        zp = b * tf * (h - tf) + tw * hw * hw / 4
        If UBound(sp) >= 4 Then
            r = 0.1F * sp(4)
            zp = zp + 2 * FIL_A * r * r * (hw - 2 * FIL_E * r)
        End If
    End Sub

    ' One dimension as text, without trailing zeros.
    Private Function dim_str(ByVal x As Single) As String
        Return Format(x, "0.#")
    End Function

    ''' <summary>
    ''' H section text "H-HxBxtwxtf".
    ''' </summary>
    Public Function shape_h(ByVal d() As Single) As String
        Return "H-" & dim_str(d(0)) & "x" & dim_str(d(1)) & "x" & dim_str(d(2)) & "x" & dim_str(d(3))
    End Function

    ''' <summary>
    ''' Square tube text "□-XxYxt".
    ''' </summary>
    Public Function shape_box(ByVal d() As Single) As String
        Return "□-" & dim_str(d(0)) & "x" & dim_str(d(1)) & "x" & dim_str(d(2))
    End Function

    ''' <summary>
    ''' Round tube text "○-Dxt".
    ''' </summary>
    Public Function shape_pipe(ByVal d() As Single) As String
        Return "○-" & dim_str(d(0)) & "x" & dim_str(d(1))
    End Function

    ''' <summary>
    ''' Steel dimensions without a prefix, "HxBxtwxtf", with "xr" when d(4) is not 0.
    ''' </summary>
    Public Function shape_steel(ByVal d() As Single) As String
        Dim s As String = dim_str(d(0)) & "x" & dim_str(d(1)) & "x" & dim_str(d(2)) & "x" & dim_str(d(3))
        If d(4) <> 0 Then s = s & "x" & dim_str(d(4))
        Return s
    End Function

    ' I. M-N curves and calculation options
    Public mn_curve0(1, 4, 1) As Single
    Public mn_curve1(1, 4, 1) As Single
    Public mn_curve2(1, 4, 1) As Single
    Public mn_stress(1, 1, 1) As Single
    Public tawami As Single
    Public snow_opt1 As Single
    Public snow_opt2 As Single
    Public calc_opt1 As Integer
    Public skip_tau As Integer
    Public q_beam As Integer

    ' User bar allowables (user_mat <> 0), filled by set_env.

End Module
