Imports ObraTra

''' <summary>
''' Materials and sections of ModMat (ModMatCalc.vb): steel strengths and allowable stresses,
''' concrete shear, rebar allowables, section properties. Scales as the callers use them: steel in
''' t/cm² = N/mm² / 100, concrete and rebar on the kgf/cm² scale (N/mm² × 10), sections in cm.
''' </summary>
Public Class ModMatCalcTests

    ' H-400x200x8x13, r 13 (mm).
    Private ReadOnly h400() As Single = {400, 200, 8, 13, 13}

    Private Shared Sub Near(ByVal expected As Double, ByVal actual As Double, Optional ByVal tol As Double = 0.001)
        Assert.InRange(actual, expected - tol, expected + tol)
    End Sub

    ''' <summary>
    ''' The S beam check through the module: a 6 m simple beam H-400x200x8x13 (SS400), unbraced
    ''' over the centre span, 2 t/m (M = 9 t·m, Q = 6 t at each end), 10 t axial.
    ''' </summary>
    <Fact>
    Public Sub BeamSCheckUsesSteelAndSectionRules()
        Dim f As frmBeamS = NewBeamS()
        Dim datf(30), datf2(2, 7), resf(67) As Single
        Dim dati(15), opt(10), resi(5) As Integer
        SimpleBeam(datf, datf2, dati, opt)

        Assert.Equal(1, f.beam_150(datf, datf2, dati, opt, resf, resi))
        ' Ends with no unbraced length: fb = F/1.5 = 2.35/1.5.
        Near(1.5667, resf(38))
        ' Centre, lb 600, C 1: fb 0.8982 (see LateralBucklingFb). Zx 1172.83 cm³.
        Near(0.8982, resf(39))
        Near(1172.83, resf(45), 0.05)
        ' σ/fb = 100·9/1172.83/0.8982 = 0.8544.
        Near(0.8544, resf(23))
        ' Deflection 5WL³/384EI = 5·12·600³/(384·2050·23456.6) = 0.7019 cm.
        Near(0.7019, resf(56))
        ' fc over lk 600 on the weak axis: λ 131.5 > Λ, 0.277·2.35/(131.5/119.79)² = 0.5402.
        Near(0.5402, resf(60))

        ' Joints 1 m from each end with QL 6 t and QR 2 t: Q(y) = 6 - 8y/6 is 4.667 at the left
        ' joint and -0.667 at the right one, in the second load case (dati(13) = 2) too.
        datf(1) = 1 : datf(2) = 1 : datf(12) = 2
        Assert.Equal(1, f.beam_150(datf, datf2, dati, opt, resf, resi))
        Near(4.6667, resf(14))
        Near(0.6667, resf(15))
        dati(13) = 2
        Assert.Equal(1, f.beam_150(datf, datf2, dati, opt, resf, resi))
        Near(0.6667, resf(19))
    End Sub

    ''' <summary>
    ''' The same beam braced at 1, 3.5 and 5.5 m: the moment at each brace is taken at its distance
    ''' from the left end, so the 2.0 m segment from 3.5 to 5.5 m is checked against its limit
    ''' 250 x 26 / 40 = 162.5 cm and counted.
    ''' </summary>
    <Fact>
    Public Sub BeamSBraceSegmentsPastMidspanAreChecked()
        Dim f As frmBeamS = NewBeamS()
        Dim datfh() As Single = CType(Fld(f, "datfh"), Single())
        datfh(0) = 1 : datfh(1) = 2.5F : datfh(2) = 2 : datfh(3) = 0.5F
        Dim datf(30), datf2(2, 7), resf(67) As Single
        Dim dati(15), opt(10), resi(5) As Integer
        SimpleBeam(datf, datf2, dati, opt)
        dati(7) = 2 : dati(8) = 3
        Assert.Equal(1, f.beam_150(datf, datf2, dati, opt, resf, resi))
        Near(1.625, resf(60))
        Near(2.0, resf(61))
        Near(3.1, resf(62))
        Assert.Equal(1, f.err_index(5))
    End Sub

    ' A frmBeamS without its designer, which reads images that are not part of these tests; the
    ' check needs only err_index and the brace arrays.
    Private Shared Function NewBeamS() As frmBeamS
        ModMat.unit_si = 0 : ModMat.snow_case = 0 : ModMat.new_fb = 1
        Dim f As frmBeamS = CType(Runtime.Serialization.FormatterServices.GetUninitializedObject(GetType(frmBeamS)), frmBeamS)
        f.err_index = New Integer(9) {}
        For Each n As String In {"datfh", "resfh"}
            GetType(frmBeamS).GetField(n, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).SetValue(f, New Single(20) {})
        Next
        Return f
    End Function

    ' A 6 m simple beam H-400x200x8x13 (SS400), unbraced over the centre span, 2 t/m (M = 9 t·m,
    ' Q = 6 t at each end), 10 t axial.
    Private Sub SimpleBeam(ByVal datf() As Single, ByVal datf2(,) As Single, ByVal dati() As Integer, ByVal opt() As Integer)
        datf(0) = 6 : datf(4) = 6 : datf(7) = 9 : datf(11) = 6 : datf(12) = 6
        datf(13) = 1 : datf(14) = 1 : datf(15) = 1 : datf(17) = 2 : datf(18) = 10
        For i As Integer = 0 To 2
            dati(i) = 5
            For j As Integer = 0 To 4
                datf2(i, j) = h400(j)
            Next j
        Next i
        opt(4) = 2
    End Sub

    <Fact>
    Public Sub SteelStrengthByGradeAndPlateThickness()
        ModMat.stl_def()
        ModMat.stl_def_add()
        Assert.Equal("SS400", ModMat.stl_c(0))
        Near(2.35, ModMat.stl_f(0)) : Near(2.15, ModMat.stl_40(0))
        Assert.Equal("SM490", ModMat.stl_c(2))
        Near(3.25, ModMat.stl_f(2)) : Near(2.95, ModMat.stl_40(2))
        Near(3.55, ModMat.stl_f(4)) : Near(3.35, ModMat.stl_40(4))
        Assert.Equal("BCR295", ModMat.stl_c(6))
        Near(2.95, ModMat.stl_f(6))
        Dim e As Single
        ModMat.set_young(e)
        Near(2050, e)
        ' M22: hole 10·2.2 + 2 = 24 mm.
        Assert.Equal("M22", ModMat.blt_c(3))
        Near(24, 10 * ModMat.blt_r(3) + 2)

        ' Allowable bending without lateral buckling is F/1.5, F by flange thickness:
        ' SM490 tf 20: 3.25/1.5 = 2.1667; tf 50: 2.95/1.5 = 1.9667.
        Dim fb As Single
        Dim ai(6) As Single
        ModMat.stl_mat = 2
        ModMat.stl_fb(13, New Single() {400, 200, 12, 20, 0}, ai, 600, 0, 1, fb, 0)
        Near(2.1667, fb)
        ModMat.stl_fb(13, New Single() {400, 200, 12, 50, 0}, ai, 600, 0, 1, fb, 0)
        Near(1.9667, fb)
    End Sub

    ''' <summary>
    ''' fb of H-400x200x8x13 (SS400, Zx 1172.83, Iy 1735.71 cm⁴) with C = 1 and r = 0.
    ''' My = 235·1172830 = 2.756E8 N·mm; Me = √(π⁴EIy·EIw/lb⁴ + π²EIy·GJ/lb²) with
    ''' Iw = Iy(H − tf)²/4, J = (2·200·13³ + 374·8³)/3.
    ''' </summary>
    <Fact>
    Public Sub LateralBucklingFb()
        Dim ai(6), fb As Single
        ModMat.stl_def()
        ModMat.hp_ai(h400, ai)
        ModMat.stl_mat = 0
        ModMat.new_fb = 1
        ' Short, lb 100: Me 6.868E9, λb 0.2003 ≤ pλb 0.6; ν = 1.5 + 0.6·0.2003²·2/3 = 1.5161,
        ' fb = 2.35/1.5161 = 1.5501.
        ModMat.stl_fb(0, h400, ai, 100, 0, 1, fb, 0)
        Near(1.5501, fb)
        ' lb 600: Me 2.512E8, λb 1.0474 between 0.6 and 1.291; ν 1.9388,
        ' fb = (1 − 0.4·0.4474/0.6910)·2.35/1.9388 = 0.8982.
        ModMat.stl_fb(0, h400, ai, 600, 0, 1, fb, 0)
        Near(0.8982, fb)
        ' Same with r = 1 (uniform moment, single curvature): pλb 0.3, fb = 0.8464.
        ModMat.stl_fb(0, h400, ai, 600, 0, 1, fb, 1)
        Near(0.8464, fb)
        ' Slender, lb 900: Me 1.388E8, λb 1.4093 > 1.291: fb = 2.35/(2.17·1.4093²) = 0.5453.
        ModMat.stl_fb(0, h400, ai, 900, 0, 1, fb, 0)
        Near(0.5453, fb)

        ' Older formulas: i of flange + web/6 = 5.289 cm, Λ 119.79;
        ' fb1 = (1 − 0.4·(600/5.289/119.79)²)·1.5667 = 1.0047, fb2 = 890/(600·40/26) = 0.9642.
        ModMat.new_fb = 0
        ModMat.stl_fb(0, h400, ai, 600, 0, 1, fb, 0)
        Near(1.0047, fb)
        ' lb 900: fb1 0.3023 < fb2 = 890/(900·40/26) = 0.6428.
        ModMat.stl_fb(0, h400, ai, 900, 0, 1, fb, 0)
        Near(0.6428, fb)
        ModMat.new_fb = 1
    End Sub

    ''' <summary>
    ''' fc = (1 − 0.4(λ/Λ)²)F/ν up to Λ = √(π²E/0.6F), 0.277F/(λ/Λ)² beyond;
    ''' H-400x200x8x13: ix 16.774, iy 4.5628 cm.
    ''' </summary>
    <Fact>
    Public Sub BucklingFc()
        Dim ai(6), ni(2), fc As Single
        ModMat.stl_def()
        ModMat.hp_ai(h400, ai)
        ModMat.stl_mat = 0
        ' Short, lk 300: λy 65.75, (λ/Λ)² 0.3013, ν 1.7008, fc = 0.8795·2.35/1.7008 = 1.2152.
        ModMat.stl_fc1(0, ai, 13, 300, 300, fc, ni)
        Near(17.885, ni(0), 0.01) : Near(65.749, ni(1), 0.01)
        Near(1.2152, fc)
        ' Slender, lk 600: λy 131.5 > 119.79, fc = 0.277·2.35/1.2050 = 0.5402.
        ModMat.stl_fc1(0, ai, 13, 600, 600, fc, ni)
        Near(0.5402, fc)
        ' SM490 flange over 40: F 2.95, Λ 106.92, (65.75/106.92)² 0.3782, ν 1.7521,
        ' fc = 0.8487·2.95/1.7521 = 1.4290.
        ModMat.stl_mat = 2
        ModMat.stl_fc1(0, ai, 50, 300, 300, fc, ni)
        Near(1.429, fc)

        ' Two H-200x100x5.5x8 (A 26.67, Ix 1805.65, Iy 133.71 cm⁴) 1 cm apart, tied every 100 cm,
        ' lk 300: iy of the pair √(133.71/26.67 + 5.5²) = 5.938, λy 50.52; λ1 = 100/2.2391 = 44.66
        ' > 20, λye = √(50.52² + 44.66²) = 67.43; λx = 300/8.228 = 36.46; SS400 fc = 1.1992.
        ModMat.stl_mat = 0
        ModMat.hp_ai(New Single() {200, 100, 5.5, 8, 8}, ai)
        ModMat.stl_fc2(8, ai, 300, 300, 1, 10, fc, ni)
        ' Ties every 10 cm: λ1 4.47 ≤ 20 leaves λy 50.52.
        Near(50.52, ni(1), 0.01)
        ModMat.stl_fc2(8, ai, 300, 300, 1, 100, fc, ni)
        Near(36.46, ni(0), 0.01) : Near(67.43, ni(1), 0.01)
        Near(1.1992, fc)
    End Sub

    <Fact>
    Public Sub ConcreteAllowableShearAndYoungRatio()
        Dim fs(1) As Single
        ModMat.unit_si = 1 : ModMat.unit_conv = 1 : ModMat.con_mat = 0
        ' Fc 24: min(240/30 = 8, 4.9 + 2.4 = 7.3) = 7.3 long, 10.95 short.
        ModMat.con_use = 240
        ModMat.con_fs(fs)
        Near(7.3, fs(0)) : Near(10.95, fs(1))
        ' Fc 18: 180/30 = 6 below 4.9 + 1.8 = 6.7.
        ModMat.con_use = 180
        ModMat.con_fs(fs)
        Near(6, fs(0)) : Near(9, fs(1))
        ' Lightweight type 1: 0.9·6 = 5.4.
        ModMat.con_mat = 1
        ModMat.con_fs(fs)
        Near(5.4, fs(0))
        ' Legacy units, Fc 240 kgf/cm²: min(8, 5 + 2.4 = 7.4).
        ModMat.unit_si = 0 : ModMat.con_mat = 0 : ModMat.con_use = 240
        ModMat.con_fs(fs)
        Near(7.4, fs(0))

        Assert.Equal(15.0F, ModMat.get_n(240))
        Assert.Equal(13.0F, ModMat.get_n(300))
        Assert.Equal(11.0F, ModMat.get_n(420))
        Assert.Equal(9.0F, ModMat.get_n(600))
        Assert.Equal("Fc24", ModMat.get_concrete_name(24, 0))
        Assert.Equal("軽量1種 Fc22.5", ModMat.get_concrete_name(22.5, 1))
    End Sub

    <Fact>
    Public Sub SectionProperties()
        Dim ai(6), zp As Single
        ' Built-up H-400x200x8x13 (cm): A = 2·20·1.3 + 37.4·0.8 = 81.92;
        ' Ix = (20·40³ − 19.2·37.4³)/12 = 22964.9; Iy = (2·1.3·20³ + 37.4·0.8³)/12 = 1734.93.
        ModMat.bh_ai(New Single() {400, 200, 8, 13, 0}, ai)
        Near(81.92, ai(0)) : Near(22964.9, ai(1), 0.1) : Near(1734.93, ai(2), 0.01)
        Near(1148.24, ai(3), 0.01) : Near(173.49, ai(4), 0.01) : Near(10, ai(5))
        ' Rolled, r 13: four fillets of 0.2146·1.3² = 0.3627 give A 83.37; Ix 23456.6.
        ModMat.hp_ai(h400, ai)
        Near(83.37, ai(0), 0.005) : Near(23456.6, ai(1), 0.5) : Near(1172.83, ai(3), 0.05)
        ' Zp = 20·1.3·38.7 + 0.8·37.4²/4 = 1285.95, fillets 0.4292·1.69·(37.4 − 0.4468·1.3) add 26.71.
        ModMat.sh_zp(New Single() {400, 200, 8, 13, 0}, zp)
        Near(1285.95, zp, 0.01)
        ModMat.sh_zp(h400, zp)
        Near(1312.66, zp, 0.02)

        ' Box 200x100x6, square corners: A = 20·10 − 18.8·8.8 = 34.56;
        ' Ix = (10·20³ − 8.8·18.8³)/12 = 1793.91 (depth X); Iy = (20·10³ − 18.8·8.8³)/12 = 599.03.
        ModMat.bx_ai(New Single() {200, 100, 6, 0}, ai)
        Near(34.56, ai(0)) : Near(1793.91, ai(1), 0.02) : Near(599.03, ai(2), 0.02)
        Near(179.39, ai(3), 0.01) : Near(119.81, ai(4), 0.01) : Near(165.44, ai(5), 0.01)
        ' 300x300x12, outer r 30: 30² − 0.8584·3² − (27.6² − 0.8584·1.8²) = 133.30.
        ModMat.bx_ai(New Single() {300, 300, 12, 30}, ai)
        Near(133.3, ai(0), 0.005)

        ' Pipe 318.5x10: A = π(31.85² − 29.85²)/4 = 96.92; I = π(31.85⁴ − 29.85⁴)/64 = 11542.0;
        ' Z = I/15.925 = 724.77; hollow π·29.85²/4 = 699.81.
        ModMat.pi_ai(New Single() {318.5, 10}, ai)
        Near(96.92, ai(0), 0.005) : Near(11542.0, ai(1), 0.5) : Near(724.77, ai(3), 0.05)
        Near(699.81, ai(5), 0.02)
    End Sub

    <Fact>
    Public Sub RebarAllowablesInLegacyAndSIUnits()
        Dim ft(,) As Single = Nothing
        ModMat.user_mat = 0
        ' Legacy (kgf/cm²): SD345 2200/3500, SR235 1600/2400; an unallocated table is made (5, 2).
        ModMat.unit_si = 0 : ModMat.unit_conv = 1
        ModMat.set_bar_ft1(ft)
        Assert.Equal(5, ft.GetUpperBound(0))
        Near(2200, ft(1, 0)) : Near(3500, ft(1, 1))
        Near(1600, ft(4, 0)) : Near(2400, ft(4, 1))
        ' SI (N/mm² × 10): SD345 215/345, SD490 215/490, SR295 155/295.
        ModMat.unit_si = 1
        ModMat.set_bar_ft1(ft)
        Near(2150, ft(1, 0)) : Near(3450, ft(1, 1))
        Near(2150, ft(3, 0)) : Near(4900, ft(3, 1))
        Near(1550, ft(5, 0)) : Near(2950, ft(5, 1))
        ' SI data without conversion keeps the legacy values.
        ModMat.unit_conv = 0
        ModMat.set_bar_ft1(ft)
        Near(3000, ft(0, 1))
        ' SI replacements: D29 and up 195, shear reinforcement 195, SR235 155/235, SR295 195/295.
        Near(1950, ModMat.bar_si(6)) : Near(1950, ModMat.bar_si(7))
        Near(2350, ModMat.bar_si(10)) : Near(2950, ModMat.bar_si(12))
        Near(1550, ModMat.bar_si(13)) : Near(1950, ModMat.bar_si(14))
        ' A user table is taken as it is.
        ModMat.user_mat = 1
        ModMat.user_bar_ft(2, 0) = 2500
        ModMat.set_bar_ft1(ft)
        Near(2500, ft(2, 0))
        ModMat.user_mat = 0
    End Sub

    <Fact>
    Public Sub BarMaterialLineAndSectionText()
        Dim kei(10) As Integer
        ' Material numbers from 1, for D10 up: D29 and up in SD390.
        ModMat.get_kei_mat("1 1 1 2 2 2  3 3 3 3 3", kei)
        Assert.Equal(New Integer() {0, 0, 0, 1, 1, 1, 2, 2, 2, 2, 2}, kei)
        ModMat.get_kei_mat("2 2", kei)
        Assert.Equal(0, kei(2))

        Assert.Equal("H-400x200x8x13", ModMat.shape_h(h400))
        Assert.Equal("400x200x8x13x13", ModMat.shape_steel(h400))
        Assert.Equal("600x250x12x25", ModMat.shape_steel(New Single() {600, 250, 12, 25, 0}))
        Assert.Equal("□-300x300x12", ModMat.shape_box(New Single() {300, 300, 12, 30, 0}))
        Assert.Equal("○-318.5x10.3", ModMat.shape_pipe(New Single() {318.5, 10.3, 0, 0, 0}))
    End Sub

End Class
