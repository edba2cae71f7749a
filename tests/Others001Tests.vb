Imports System.Drawing
Imports System.Drawing.Printing
Imports ObraTra

''' <summary>
''' The RC beam-column joint (frmPanelRC), brace (frmBrace) and exposed column base (frmBaseS)
''' dialogs of 001, opened from the menu (calc_stat 1) on work files imported from the stubs/data
''' sample exports. Each export holds four members, the last one NG.
''' </summary>
Public Class Others001Tests
    Inherits TempFolderTests

    Public Sub New()
        MyBase.New("others001_")
        AtRepoRoot()
    End Sub

#Region "helpers"

    Private Shared Sub RunKind(ByVal kind As String, ByVal m As frmMain)
        Select Case kind
            Case "panel_rc" : m.RunPanelRC()
            Case "brace" : m.RunBrace()
            Case Else : m.RunBaseS()
        End Select
    End Sub

    ' Imports stubs/data/<kind>.txt (or export) as the batch launch does, into the temp folder;
    ' setup runs after the launch file is read, and edit may change the export's lines.
    Private Function Import(ByVal kind As String, ByVal export As String, ByVal setup As Action,
                            ByVal edit As Action(Of List(Of String))) As String
        Return ImportSample(dir, kind, Sub(m) RunKind(kind, m),
                            Sub()
                                If export IsNot Nothing Then FilExp = export
                                If setup IsNot Nothing Then setup()
                            End Sub, edit)
    End Function

    ' Opens the kind's dialog from the menu on a copy of the imported file and hands it to act
    ' while it is shown. Returns the work copy as the dialog left it.
    Private Function WithDialog(ByVal kind As String, ByVal act As Action(Of Form), Optional ByVal export As String = Nothing,
                                Optional ByVal setup As Action = Nothing, Optional ByVal edit As Action(Of List(Of String)) = Nothing) As Byte()
        Dim wrk As String = Import(kind, export, setup, edit)
        calc_stat = 1
        DataFile(If(kind = "panel_rc", 9, If(kind = "brace", 10, 11))) = wrk
        FilTmp = Path.Combine(dir, kind & ".tmp")
        Assert.True(InDialog(Sub() RunKind(kind, New frmMain),
                             Function(f) TypeOf f Is frmPanelRC OrElse TypeOf f Is frmBrace OrElse TypeOf f Is frmBaseS, act))
        Return File.ReadAllBytes(FilTmp)
    End Function

    ' The Text of the named labels, trimmed.
    Private Shared Function Texts(ByVal f As Control, ByVal ParamArray names() As String) As String()
        Return Array.ConvertAll(names, Function(n) Txt(f, n))
    End Function

    ' Single i of the datf block (after the title, memb_index and err_index) of record n.
    Private Shared Function RecF(ByVal b() As Byte, ByVal size As Integer, ByVal n As Integer, ByVal i As Integer) As Single
        Return BitConverter.ToSingle(b, (n - 1) * size + 52 + 4 * i)
    End Function

    ' Pixels of one colour on an image.
    Private Shared Function Count(ByVal img As Bitmap, ByVal c As Color) As Integer
        Dim n As Integer = 0
        For y As Integer = 0 To img.Height - 1
            For x As Integer = 0 To img.Width - 1
                If img.GetPixel(x, y).ToArgb() = c.ToArgb() Then n += 1
            Next
        Next
        Return n
    End Function

#End Region

#Region "joint (frmPanelRC)"

    <Fact>
    Public Sub PanelRCShowsTheFirstJointAndMoves()
        WithDialog("panel_rc",
            Sub(f)
                Assert.Equal("1 / 4", Txt(f, "LabelCurData"))
                Assert.Equal("J2-C2", Ctl(Of ComboBox)(f, "cboTitle").Text)
                Assert.False(Tool(f, "btnBefore").Enabled)
                ' Cross joint: beams 400 x 700 (L 7.00 / 6.00 m) with 4/2-D22 top and 4-D22
                ' bottom, D10 stirrups; columns 600 x 600, 3.50 m.
                Assert.Equal({"┼", "7.00", "6.00", "400", "700", "4/2-D22", "4-D22", "D10", "3.50", "600"},
                             Texts(f, "LabelDatf20", "LabelDatf0", "LabelDatf1", "LabelDatf2", "LabelDatf4",
                                   "LabelDatf6", "LabelDatf7", "LabelDatf10", "LabelDatf14", "LabelDatf16"))
                ' D22 is SD345 (short-term ft 345 N/mm²): T = n·3.87 cm²·345 = 133.5 kN a bar,
                ' ΣMy/j = 0.9/0.875·(6 + 4)·133.5 = 1373 kN. j = 0.875·(700 − dt), dt =
                ' (4·63.5 + 2·121.5)/6 = 82.8 mm, so j = 540 mm and ξ = 0.540/(3.5·(1 − 0.6/6.5))
                ' = 0.170; QDj = 1373·(1 − 0.170) = 1140. QAj = κA·(fs − 0.5)·bj·D with κA 10,
                ' fs = 1.5·0.73 = 1.095 N/mm² (Fc 24), bj = 400 + 2·min(200/4, 600/4) = 500 mm:
                ' 10·0.595·500·600 = 1785 kN.
                Assert.Equal({"1140", "0.170", "1373", "1785 > QDj"},
                             Texts(f, "lblResf1", "lblResf2", "lblResf3", "lblResf6"))
                Assert.Equal("なし", Txt(f, "lblWarning"))

                Tool(f, "btnNext").PerformClick()
                Assert.Equal("2 / 4", Txt(f, "LabelCurData"))
                Assert.Equal("J2-C1", Ctl(Of ComboBox)(f, "cboTitle").Text)
                Assert.Equal("├", Txt(f, "LabelDatf20"))
                ' An exterior joint (one beam, two columns) takes κA 7: 7·0.595·500·600 = 1250 kN.
                Assert.Equal("1250 > QDj", Txt(f, "lblResf6"))

                Ctl(Of ComboBox)(f, "cboTitle").SelectedIndex = 3
                Assert.Equal("4 / 4", Txt(f, "LabelCurData"))
                Assert.False(Tool(f, "btnNext").Enabled)
                Assert.Equal("せん断耐力が不足", Txt(f, "lblWarning"))
                Assert.Equal("937 < QDj", Txt(f, "lblResf6"))
                Assert.Equal(Color.OrangeRed, Ctl(Of Label)(f, "lblResf6").ForeColor)

                Tool(f, "btnBefore").PerformClick()
                Assert.Equal("3 / 4", Txt(f, "LabelCurData"))
                Assert.Equal("JR-C2", Ctl(Of ComboBox)(f, "cboTitle").Text)
            End Sub)
    End Sub

    <Fact>
    Public Sub PanelRCNewBeamSectionIsRecalculatedAndKeptAtItsRecord()
        Dim b() As Byte = WithDialog("panel_rc",
            Sub(f)
                ' In "NG members only" the one NG joint, record 4, is shown as 1 / 1.
                Ctl(Of ComboBox)(f, "cboMode").SelectedIndex = 1
                Dim shown As String = Nothing
                Modal.Run(Sub() Invoke(f, "LinkSectionR_LinkClicked", f, Nothing),
                          Sub(s)
                              shown = Txt(s, "txtSection")
                              Ctl(Of TextBox)(s, "txtSection").Text = "400*900"
                              Ctl(Of Button)(s, "btnOk").PerformClick()
                          End Sub)
                Assert.Equal("400*700", shown)
                Assert.Equal("900", Txt(f, "LabelDatf5"))
                ' One beam, 5/2-D25: dt = 83.7 mm, j = 0.875·(900 − 83.7) = 714 mm, ξ = 0.714/(3.5·
                ' (1 − 0.5/6.0)) = 0.223 and QDj = 1259·(1 − 0.223) = 979 (ΣMy/j does not change).
                Ctl(Of Button)(f, "btnCalc0").PerformClick()
                Assert.Equal("0.223", Txt(f, "lblResf2"))
                Assert.Equal("979", Txt(f, "lblResf1"))
                ' Leaving the NG list saves the joint; back in all members it is record 4.
                Ctl(Of ComboBox)(f, "cboMode").SelectedIndex = 0
                Assert.Equal("700", Txt(f, "LabelDatf5"))
                Ctl(Of ComboBox)(f, "cboTitle").SelectedIndex = 3
                Assert.Equal({"900", "979"}, Texts(f, "LabelDatf5", "lblResf1"))
            End Sub)
        ' datf(4), the right beam's D, in the 380-byte records of the work copy.
        Assert.Equal(700.0F, RecF(b, 380, 1, 4))
        Assert.Equal(900.0F, RecF(b, 380, 4, 4))
    End Sub

    <Fact>
    Public Sub PanelRCRoundBarsTakeTheRoundBarAllowables()
        ' The first joint's left beam gets 4-D10 slab bars.
        WithDialog("panel_rc",
            Sub(f)
                ' Round main bars with bar_maru(6) = 1 are SR235: R22 (3.80 cm²) at 235 N/mm²
                ' give 89.3 kN a bar, 10 bars 893 kN. The slab bars stay deformed (bar_maru(5) = 0):
                ' 4·0.71 cm² at SD295 give 83.8 kN. ΣMy/j = 0.9/0.875·(893 + 83.8) = 1005 kN.
                Assert.Equal({"4/2-R22", "4-D10"}, {Txt(f, "LabelDatf6"), Txt(f, "LabelDatf12")})
                Assert.Equal("1005", Txt(f, "lblResf3"))
                ' Otherwise SR295: 0.9/0.875·(10·3.80·29.5 + 83.8) = 1239 kN.
                bar_maru(6) = 0
                Ctl(Of Button)(f, "btnCalc0").PerformClick()
                Assert.Equal("1239", Txt(f, "lblResf3"))
            End Sub, setup:=Sub() bar_maru(1) = 1,
            edit:=Sub(l) l(4) = l(4).Replace("700 0 0 640", "700 4 0 640"))
    End Sub

    <Fact>
    Public Sub PanelRCRoundColumnCountsAQuarterOfItsBars()
        WithDialog("panel_rc",
            Sub(f)
                Ctl(Of ComboBox)(f, "cboTitle").SelectedIndex = 2
                ' The column yields first (dati(27) = 1). Only a quarter of the round column's bars
                ' count, so its yield moment, qc and QDju are a quarter of what all eight give (818,
                ' 77).
                Assert.Equal("204 ( 柱降伏 ) 899 > QDju 19", Row(f, "lblResf7", "lblResf8", "lblResf10"))
            End Sub,
            edit:=Sub(l)
                      ' The third joint (┬) with the ultimate check and a round lower column, 550 mm
                      ' across with 8-D22.
                      l(16) = "3 0 3 1 1 0 1 0 0"
                      l(20) = "1 55 55 0 0 0 0 4 0 4 4 8 4 4 0 0 0 0 350 285"
                  End Sub)
    End Sub

#End Region

#Region "brace (frmBrace)"

    <Fact>
    Public Sub BraceShowsTheFirstMemberAndMoves()
        WithDialog("brace",
            Sub(f)
                Assert.Equal("1 / 4", Txt(f, "LabelCurData"))
                Assert.False(Tool(f, "btnBefore").Enabled)
                Assert.Equal({"7.53", "5.37", "90.0", "SS400", "行わない"},
                             Texts(f, "LabelDatf0", "LabelDatf1", "LabelDatf5", "LabelMat", "LabelInfo"))
                ' Na = Ae·F = 5.37 cm²·235 N/mm² = 126.2 kN; 90 / 126.2 = 0.71.
                Assert.Equal({"126.2", "0.71", ""}, Texts(f, "lblResf0", "lblResf1", "lblResf2"))

                Tool(f, "btnNext").PerformClick()
                Tool(f, "btnNext").PerformClick()
                Assert.Equal("3 / 4", Txt(f, "LabelCurData"))
                Assert.Equal("V3", Ctl(Of ComboBox)(f, "cboTitle").Text)
                ' Compression: λ = 100·4.50/3.75 = 120 > Λ = √(π²·205000/(0.6·235)) = 119.8, so
                ' fc = 1.5·0.277·235/(120/119.8)² = 97.3 N/mm², Na = 39.65 cm²·97.3 = 385.8 kN.
                Dim res() As String = {"814.3", "0.25", "385.8", "0.52", "120.0", "97"}
                Assert.Equal(res, Texts(f, "lblResf0", "lblResf1", "lblResf2", "lblResf3", "lblResf4", "lblResf5"))
                ' 計算 reruns the check on the same data.
                Ctl(Of Button)(f, "btnCalc0").PerformClick()
                Assert.Equal(res, Texts(f, "lblResf0", "lblResf1", "lblResf2", "lblResf3", "lblResf4", "lblResf5"))

                Ctl(Of ComboBox)(f, "cboTitle").SelectedIndex = 3
                Assert.Equal("4 / 4", Txt(f, "LabelCurData"))
                Assert.False(Tool(f, "btnNext").Enabled)
                Assert.Equal("引張耐力が不足", Txt(f, "lblWarning"))
                Assert.Equal("1.27", Txt(f, "lblResf1"))
                Assert.Equal(Color.OrangeRed, Ctl(Of Label)(f, "lblResf1").ForeColor)

                Tool(f, "btnBefore").PerformClick()
                Assert.Equal("V3", Ctl(Of ComboBox)(f, "cboTitle").Text)
            End Sub)
    End Sub

    <Fact>
    Public Sub BraceFlagsCompressionAndSlenderness()
        Dim f As New frmBrace
        f.ext_def()
        unit_si = 1
        ' SS400, Ae 10 cm² both ways, Nd 30 kN, compression checked.
        Dim datf() As Single = {10, 10, 10, 2, 1.6F, 30, 0, 0, 0, 0}
        Dim dati() As Integer = {1, 0, 0, 0, 0}
        Dim resf(9) As Single
        Dim check = Function() As Integer()
                        Invoke(f, "brace_150", datf, dati, resf)
                        Return CType(Fld(f, "err_index"), Integer()).Clone()
                    End Function
        ' λ = 80 < Λ: (λ/Λ)² = 0.446, ν = 1.5 + 2/3·0.446 = 1.797, fc = 1.5·(1 − 0.4·0.446)·235/1.797
        ' = 161.1 N/mm², Na = 161.1 kN; no flag.
        Assert.Equal(0, check().Sum())
        Assert.Equal(80.0F, resf(4), 2)
        Assert.Equal(161.1F, resf(2), 1)
        ' λ = 260: fc = 1.5·0.277·235/(260/119.8)² = 20.7 N/mm², Na = 20.7 kN < 30, and λ > 250.
        datf(3) = 1 : datf(4) = 2.6F
        Assert.Equal({0, 1, 1}, check().Take(3).ToArray())
        f.Dispose()
    End Sub

#End Region

#Region "column base (frmBaseS)"

    <Fact>
    Public Sub BaseSShowsTheFirstBaseAndMoves()
        WithDialog("base_s",
            Sub(f)
                Assert.Equal("1 / 4", Txt(f, "LabelCurData"))
                Assert.False(Tool(f, "btnBefore").Enabled)
                Assert.Equal("□-350x350x12 (BCR295)", Txt(f, "LabelShape1"))
                ' Short-term X curve: Nmax, Nmin and M at N = 0; NL and NE of X.
                Assert.Equal({"3500", "-450", "140", "850", "110"},
                             Texts(f, "LabelDatf1", "LabelDatf2", "LabelDatf3", "LabelDatf13", "LabelDatf16"))
                ' X, positive: N = 850 + 110 = 960 on the M-N line (0, 140)-(1500, 260) allows
                ' Ma = 140 + 120·960/1500 = 217 against M = 10 + 120 = 130. Shear of 8-M24 bolts
                ' (F 235): a = 0.8·8·452 mm²·235/2 = 340 kN, Qa = 0.4·(960 + 340) = 520 against
                ' 8 + 60. Y: N = 850 + 95 = 945, Ma = 140 + 120·945/1500 = 216.
                Assert.Equal({"960", "217  >", "130", "520  >", "68", "945", "216  >"},
                             Texts(f, "lblResf0", "lblResf1", "lblResf2", "lblResf3", "lblResf4", "lblResf10", "lblResf11"))
                Assert.Equal("なし", Txt(f, "lblWarning"))

                Tool(f, "btnNext").PerformClick()
                Assert.Equal("2 / 4", Txt(f, "LabelCurData"))
                Assert.Equal("1C2", Ctl(Of ComboBox)(f, "cboTitle").Text)

                Ctl(Of ComboBox)(f, "cboTitle").SelectedIndex = 3
                Assert.Equal("4 / 4", Txt(f, "LabelCurData"))
                Assert.False(Tool(f, "btnNext").Enabled)
                Assert.Equal("短期曲げ耐力が不足", Txt(f, "lblWarning"))
                Assert.Equal("115  <", Txt(f, "lblResf1"))
                Assert.Equal(Color.OrangeRed, Ctl(Of Label)(f, "lblResf2").ForeColor)

                Tool(f, "btnBefore").PerformClick()
                Assert.Equal("1C3", Ctl(Of ComboBox)(f, "cboTitle").Text)
                Assert.Equal("( 強軸方向： X )", Txt(f, "LabelShape2"))
            End Sub)
    End Sub

    <Fact>
    Public Sub BaseSGraphShowsTheCurrentBase()
        Dim red, blue As Integer
        Dim stress(3) As Single
        WithDialog("base_s",
            Sub(f)
                Tool(f, "btnNext").PerformClick()
                Modal.Run(Sub() Invoke(f, "LinkShowGraph_LinkClicked", f, Nothing),
                          Sub(g)
                              If TypeOf g Is frmShowGraph Then
                                  Dim pic As PictureBox = Ctl(Of PictureBox)(g, "picGraph")
                                  Using bmp As New Bitmap(pic.Width, pic.Height)
                                      pic.DrawToBitmap(bmp, New Rectangle(0, 0, pic.Width, pic.Height))
                                      red = Count(bmp, Color.Red)
                                      blue = Count(bmp, Color.Blue)
                                  End Using
                              End If
                          End Sub)
                ' The short-term forces of 1C2 marked on the graph: N 560 ± 190, M 18 + 105 in X;
                ' N 560 + 80, M 9 + 100 in Y.
                stress = {mn_stress(0, 0, 0), mn_stress(0, 1, 0), mn_stress(0, 0, 1), mn_stress(1, 0, 0), mn_stress(1, 0, 1)}
            End Sub)
        Assert.Equal({750.0F, 370.0F, 123.0F, 640.0F, 109.0F}, stress)
        ' Ultimate (red) and short-term (blue) curves of the base: Nmax 4500 / 3500, M 185 / 140
        ' at N = 0.
        Assert.Equal({4500.0F, 185.0F, 3500.0F, 140.0F}, {mn_curve0(0, 4, 0), mn_curve0(0, 2, 1), mn_curve1(0, 4, 0), mn_curve1(0, 2, 1)})
        Assert.True(red > 100 And blue > 100, "curves drawn: " & red & " / " & blue)
    End Sub

    <Fact>
    Public Sub BaseSNgOnlyWithNoNgMemberGraphsTheShownBase()
        ' The sample without its NG base, 1C4.
        Dim n As Single = 0
        WithDialog("base_s",
            Sub(f)
                Modal.Run(Sub() Ctl(Of ComboBox)(f, "cboMode").SelectedIndex = 1)
                Assert.Contains("NG部材はありません", Modal.Seen.Single())
                Assert.Equal("1C1", Ctl(Of ComboBox)(f, "cboTitle").Text)
                Modal.Run(Sub() Invoke(f, "LinkShowGraph_LinkClicked", f, Nothing))
                n = mn_stress(0, 0, 0)
            End Sub, edit:=Sub(l) l.RemoveRange(l.Count - 6, 6))
        ' 1C1's N 850 + 110 (1C3's would be 420 + 60).
        Assert.Equal(960.0F, n)
    End Sub

    <Fact>
    Public Sub BaseSStrongYAxisTakesTheWholeYCurve()
        ' An H column whose strong axis is Y (section code 1): X takes the second column pair of
        ' each M-N point, Y the first, here (−300, 0) (−130, 60) (0, 95) (1100, 170) (2600, 0).
        Dim export As String = Path.Combine(dir, "base.txt")
        File.WriteAllLines(export, {
            "0 0 1.0 1.0 0 0 1", "1C5", "1 0 1 1 1",
            "1 300 300 10 15 13 3 0 6 22 235 1.0 1.0 1.0 1.0",
            "-300 0 -250 0 -130 60 -110 45 0 95 0 70 1100 170 1100 120 2600 0 2600 0",
            "-400 0 -330 0 -170 80 -145 60 0 125 0 92 1450 225 1450 160 3400 0 3400 0",
            "1500 10 5 0 20 10 0 10 5 100 40 20 0"})
        WithDialog("base_s",
            Sub(f)
                ' Y: N = 1500 ± 100 lies on the last segment, Ma = 170·(2600 − N)/1500 = 113 and
                ' 136 against M = 10 + 40. X: N = 1500 on (1100, 120)-(2600, 0) gives 88.
                Assert.Equal({"1600", "113  >", "1400", "136  >", "88  >"},
                             Texts(f, "lblResf10", "lblResf11", "lblResf15", "lblResf16", "lblResf1"))
                Assert.Equal("なし", Txt(f, "lblWarning"))
            End Sub, export)
    End Sub

    <Fact>
    Public Sub BaseSTakesEachSectionsOwnAreaModulusAndAxes()
        ' An H-300x300x10x15 (r 13, steel code 3) whose strong axis is Y, with both joint checks, under
        ' N 900; then a pipe whose X and Y curves differ.
        Dim export As String = Path.Combine(dir, "base.txt")
        File.WriteAllLines(export, {
            "1 1 1.0 1.0 1 1 1", "1C5", "1 0 1 1 1",
            "1 300 300 10 15 13 3 0 6 22 235 1.0 1.0 1.0 1.0",
            "-300 0 -250 0 -130 60 -110 45 0 95 0 70 1100 170 1100 120 2600 0 2600 0",
            "-400 0 -330 0 -170 80 -145 60 0 125 0 92 1450 225 1450 160 3400 0 3400 0",
            "900 10 5 0 20 10 0 10 5 0 40 20 0",
            "1C6", "2 0 1 1 1",
            "3 318.5 10 0 0 0 6 0 8 24 235 1.0 1.0 1.0 1.0",
            "-450 0 -300 0 -200 90 -150 60 0 140 0 100 1500 260 1200 200 3500 0 3000 0",
            "-600 0 -400 0 -260 120 -200 80 0 185 0 130 1950 340 1560 260 4500 0 3900 0",
            "850 10 8 110 120 60 0 8 6 95 110 55 0"})
        WithDialog("base_s",
            Sub(f)
                ' Steel code 3 is F 325 with α 1.2. A = 2·30·1.5 + 27·1.0 = 117 cm², Ny = 117·32.5 =
                ' 3803 kN. X (weak axis): Zp = 30²·1.5/2 + 27·1.0²/4 + fillets 1.15 = 682.9 cm³, Mp =
                ' 221.9 kN･m up to the web's 27·32.5 = 878 kN; at 900, 1.2·221.9·(3803 − 900)/(3803 −
                ' 878) = 264. Y (strong): Zp = 1483.9 cm³, Mp = 482.3 kN･m up to 439 kN;
                ' 1.2·482.3·(3803 − 900)/(3803 − 439) = 499.
                Assert.Equal({"264", "499"}, Texts(f, "lblResf41", "lblResf43"))
                ' The pipe takes X from the first pair: N = 850 + 110 on (0, 140)-(1500, 260).
                Tool(f, "btnNext").PerformClick()
                Assert.Equal({"140", "217  >"}, Texts(f, "LabelDatf3", "lblResf1"))
            End Sub, export)
    End Sub

    <Fact>
    Public Sub BaseSBoltShearUnderTensionPastTheBolts()
        ' The first base under N = -300 ∓ 500: at the j end the tension 800 passes twice the bolts'
        ' 340 kN, and the bolt shear falls to that of one side, 340/√3 = 196 kN.
        WithDialog("base_s",
            Sub(f)
                Assert.Equal({"-800", "196  >"}, Texts(f, "lblResf5", "lblResf8"))
            End Sub, edit:=Sub(l) l(6) = "-300 10 8 500 120 60 0 8 6 95 110 55 0")
    End Sub

#End Region

#Region "all three"

    <Theory>
    <InlineData("panel_rc", "J2-C4")>
    <InlineData("brace", "V4")>
    <InlineData("base_s", "1C4")>
    Public Sub NgOnlyListsTheNgMemberAndBack(ByVal kind As String, ByVal ng As String)
        Dim before() As Byte = Nothing
        Dim after() As Byte = WithDialog(kind,
            Sub(f)
                before = File.ReadAllBytes(DataFile(If(kind = "panel_rc", 9, If(kind = "brace", 10, 11))))
                Ctl(Of ComboBox)(f, "cboMode").SelectedIndex = 1
                Assert.Equal("1 / 1", Txt(f, "LabelCurData"))
                Assert.Equal(1, Ctl(Of ComboBox)(f, "cboTitle").Items.Count)
                Assert.Equal(ng, Ctl(Of ComboBox)(f, "cboTitle").Text)
                Assert.NotEqual("なし", Txt(f, "lblWarning"))
                Assert.False(Tool(f, "btnBefore").Enabled)
                Assert.False(Tool(f, "btnNext").Enabled)

                Ctl(Of ComboBox)(f, "cboMode").SelectedIndex = 0
                Assert.Equal("1 / 4", Txt(f, "LabelCurData"))
                Assert.Equal(4, Ctl(Of ComboBox)(f, "cboTitle").Items.Count)
                Assert.Equal("なし", Txt(f, "lblWarning"))
            End Sub)
        ' Each record saved on the way went back to its own place.
        Assert.Equal(before, after)
    End Sub

    ' With no NG member the mode falls back to all members; the member shown must be read back over
    ' the scan's last one, or the next save writes that member into the shown record.
    <Theory>
    <InlineData("panel_rc", 7)>
    <InlineData("brace", 3)>
    Public Sub NgOnlyWithNoNgMemberKeepsTheShownMember(ByVal kind As String, ByVal perMember As Integer)
        Dim lines() As String = File.ReadAllLines("stubs/data/" & kind & ".txt")
        Dim export As String = Path.Combine(dir, kind & "_ok.txt")
        Array.Resize(lines, lines.Length - perMember)
        File.WriteAllLines(export, lines)
        Dim before() As Byte = Nothing
        Dim after() As Byte = WithDialog(kind,
            Sub(f)
                before = File.ReadAllBytes(DataFile(If(kind = "panel_rc", 9, If(kind = "brace", 10, 11))))
                Modal.Run(Sub() Ctl(Of ComboBox)(f, "cboMode").SelectedIndex = 1)
                Assert.Contains("NG部材はありません", Modal.Seen.Single())
                Tool(f, "btnNext").PerformClick()
                Assert.Equal("2 / 3", Txt(f, "LabelCurData"))
            End Sub, export)
        Assert.Equal(before, after)
    End Sub

    <Theory>
    <InlineData("panel_rc")>
    <InlineData("brace")>
    <InlineData("base_s")>
    Public Sub PreviewShowsAndPrintPrintsTheRecords(ByVal kind As String)
        Dim pages As New List(Of Integer)
        Dim printed As New List(Of String)
        Dim job As String = Nothing
        WithDialog(kind,
            Sub(f)
                job = f.Text
                Dim doc As PrintDocument = CType(Prop(f, "PrintDocument1"), PrintDocument)
                ' A print is caught where it starts, after OK in the print dialog, so no printer
                ' is needed.
                Dim asked As Boolean = False
                AddHandler doc.BeginPrint, Sub(s, e)
                                               If asked Then printed.Add(doc.DocumentName & " " & pr_page_count & pr_data_count)
                                               asked = False
                                               e.Cancel = True
                                           End Sub
                Dim answer = Sub(p As Form)
                                 If Not TypeOf p Is frmPreview Then asked = True
                                 p.DialogResult = DialogResult.OK
                             End Sub
                ' 印刷 in the preview asks for the printer and prints.
                Dim shownDoc As PrintDocument = Nothing
                Modal.Run(Sub() Tool(f, "btnPreview").PerformClick(),
                          Sub(p)
                              If TypeOf p Is frmPreview Then shownDoc = Ctl(Of PrintPreviewControl)(p, "PrintPreviewControl1").Document
                              answer(p)
                          End Sub)
                Assert.Same(doc, shownDoc)
                Modal.Run(Sub() Tool(f, "btnPrint").PerformClick(), answer)

                ' The page the preview shows, drawn by the dialog's own PrintPage on A4 at 100 dpi:
                ' all four records fit one page.
                pr_page_count = 1 : pr_data_count = 1
                Dim more As Boolean = True
                Do While more And pages.Count < 5
                    Using bmp As New Bitmap(827, 1169)
                        bmp.SetResolution(100, 100)
                        Dim g As Graphics = Graphics.FromImage(bmp)
                        g.Clear(Color.White)
                        Dim e As New PrintPageEventArgs(g, New Rectangle(0, 0, 827, 1169), New Rectangle(0, 0, 827, 1169), Nothing)
                        Invoke(f, "PrintDocument1_PrintPage", doc, e)
                        more = e.HasMorePages
                        pages.Add(Count(bmp, Color.Black))
                    End Using
                Loop
            End Sub)
        Assert.Equal(1, pages.Count)
        Assert.True(pages(0) > 2000, "page drawn: " & pages(0))
        ' Both prints start from the first page and the first record.
        Assert.Equal({job & " 11", job & " 11"}, printed)
    End Sub

#End Region

End Class
