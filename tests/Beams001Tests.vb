Imports ObraTra

''' <summary>
''' The beam checks of 001 as a user works them: the RC (frmBeamRC), steel (frmBeamS with
''' frmSectionH) and SRC (frmBeamSRC) dialogs, each opened from the menu on a work file imported
''' from the sample export in stubs/data (four members, the last one NG).
''' </summary>
Public Class Beams001Tests
    Inherits MenuDialogTests

    Public Sub New()
        MyBase.New("beams001_")
    End Sub

#Region "helpers"

    ' The three beam types.
    Private Shared ReadOnly RC As New Kind With {.Name = "beam_rc", .Index = 0, .Link = "LnkBeamRC", .Dialog = GetType(frmBeamRC), .Size = 640, .Run = Sub(m) m.RunBeamRC()}
    Private Shared ReadOnly S As New Kind With {.Name = "beam_s", .Index = 1, .Link = "LnkBeamS", .Dialog = GetType(frmBeamS), .Size = 800, .Run = Sub(m) m.RunBeamS()}
    Private Shared ReadOnly SRC As New Kind With {.Name = "beam_src", .Index = 2, .Link = "LnkBeamSRC", .Dialog = GetType(frmBeamSRC), .Size = 1068, .Run = Sub(m) m.RunBeamSRC()}

#End Region

#Region "RC beam"

    <Fact>
    Public Sub RCOpensOnTheFirstMember()
        Open(RC, Sub(f)
                     Assert.Equal("梁の設計(RC)", f.Text)
                     Assert.Equal("1 / 4 2G1 ->", Place(f))
                     ' b x D, ML, ME, QL, QE of the C1 end.
                     Assert.Equal({"400", "700", "145", "230", "120", "66", "C1"},
                                  {Txt(f, "LabelDatf0"), Txt(f, "LabelDatf1"), Txt(f, "LabelDatf6"), Txt(f, "LabelDatf9"),
                                   Txt(f, "LabelDatf12"), Txt(f, "LabelDatf14"), Txt(f, "LabelTanbu0")})
                     ' MS = 145 + (230 - 66 x 0.35) = 352 (seismic moment at the column face);
                     ' QS = 120 + 1.5 x 66 = 219.
                     Assert.Equal("352", Txt(f, "lblResf3"))
                     Assert.Equal("219", Txt(f, "lblResf5"))
                     ' Top bars 4 + 2 D22, bottom 4 D22, d = 70 - 8.28 cm: pt = 23.22 / (40 x 61.72)
                     ' = 0.94 %, γ = 2/3, n = 15, fc = 8 N/mm2: xn = 0.367 d, and the concrete
                     ' governs: Ma = 17.02 x 40 x 61.72² = 259.3 kN･m, ML / Ma = 145 / 259.3 = 0.56.
                     Assert.Equal("0.94", Txt(f, "lblResf30"))
                     Assert.Equal("0.56", Txt(f, "lblResf7"))
                     ' Stirrups 2-D10 @ 150: pw = 2 x 0.71 / (40 x 15) = 0.24 %.
                     Assert.Equal("0.24", Txt(f, "lblResf18"))
                     Assert.Equal("なし", Txt(f, "lblWarning"))
                 End Sub)
    End Sub

    <Fact>
    Public Sub RCMovesThroughTheMembers()
        Dim seen() As String = Nothing
        Open(RC, Sub(f) seen = Walk(f))
        Assert.Equal({"1 / 4 2G1 ->", "2 / 4 2G2 <>", "4 / 4 2G3 <- 曲げ耐力が不足", "3 / 4 RG1 <>",
                      "1 / 1 2G3 -- 1", "1 / 4 2G1 -> 4"}, seen)
    End Sub

    <Fact>
    Public Sub RCRecalculatesAndKeepsTheChange()
        Dim wrk As String = Nothing
        Dim seen As New List(Of String)
        Dim work As String = Open(RC, Sub(f)
                                          wrk = DataFile(RC.Index)
                                          ' In the NG-only mode the one member shown is record 4: more top bars and
                                          ' closer stirrups at both ends make it pass, so the next NG-only request
                                          ' finds none.
                                          Ctl(Of ComboBox)(f, "cboMode").SelectedIndex = 1
                                          For Each n In {"txtDati1", "txtDati13"}
                                              Ctl(Of NumericUpDown)(f, n).Value = 3
                                          Next
                                          For Each n In {"txtDati5", "txtDati17"}
                                              Ctl(Of NumericUpDown)(f, n).Value = 100
                                          Next
                                          Click(f, "btnCalc0")
                                          seen.Add(Place(f) & " " & Txt(f, "lblWarning"))
                                          Ctl(Of ComboBox)(f, "cboMode").SelectedIndex = 0
                                          Modal.Run(Sub() Ctl(Of ComboBox)(f, "cboMode").SelectedIndex = 1)
                                          seen.Add(Modal.Seen.Single().Split("|"c)(1).Trim() & " " & Place(f))

                                          ' No second row of top bars at the C1 end: dt = 6.35 cm, pt = 4 x 3.87 /
                                          ' (40 x 63.65) = 0.61 %, Ma = 190.6 kN･m and ML / Ma = 0.76.
                                          Ctl(Of NumericUpDown)(f, "txtDati1").Value = 0
                                          Click(f, "btnCalc0")
                                          seen.Add(Txt(f, "lblResf30") & " " & Txt(f, "lblResf7"))
                                          ' The design run chooses the bars and stirrup pitches itself.
                                          Click(f, "btnCalc1")
                                          seen.Add(Ctl(Of NumericUpDown)(f, "txtDati0").Value & " " & Ctl(Of NumericUpDown)(f, "txtDati5").Value & " " & Txt(f, "lblResf7"))
                                          Tool(f, "btnNext").PerformClick()
                                          Tool(f, "btnBefore").PerformClick()
                                          seen.Add(Ctl(Of NumericUpDown)(f, "txtDati0").Value & " " & Ctl(Of NumericUpDown)(f, "txtDati5").Value & " " & Txt(f, "lblResf7"))
                                      End Sub)
        Assert.Equal({"1 / 1 2G3 -- なし", "NG部材はありません OK 1 / 4 2G1 ->", "0.61 0.76", "5 175 0.62", "5 175 0.62"}, seen)
        ' The work copy holds the two changed records at their places; the others are as imported.
        For n As Integer = 1 To 4
            Assert.Equal(n = 2 Or n = 3, Record(work, RC, n).SequenceEqual(Record(wrk, RC, n)))
        Next
    End Sub

    <Fact>
    Public Sub RCTakesANewSection()
        Dim seen As New List(Of String)
        Open(RC, Sub(f)
                     Modal.Run(Sub() Click(f, "btnSection"),
                               Sub(d)
                                   seen.Add(d.GetType().Name & " " & Txt(d, "txtSection"))
                                   Ctl(Of TextBox)(d, "txtSection").Text = "450*800"
                                   Click(d, "btnOk")
                               End Sub)
                     Click(f, "btnCalc0")
                     seen.Add(Row(f, "LabelDatf0", "LabelDatf1", "LabelDatf4", "LabelDatf5", "lblResf7"))
                 End Sub)
        ' 450 x 800 with the same bars: d = 71.72 cm, pt = 0.72 %, now the bars govern: Ma = 317.8
        ' kN･m, ML / Ma = 145 / 317.8 = 0.46.
        Assert.Equal({"frmSection 400*700", "450 800 450 800 0.46"}, seen)
    End Sub

    <Fact>
    Public Sub RCPreviewsAndPrints()
        Dim pages() As Integer = Nothing
        Open(RC, Sub(f) pages = PreviewAndPrint(f))
        Assert.Equal({2, 2}, pages)
    End Sub

    <Fact>
    Public Sub RCShowsTheSnowResults()
        Dim seen As New List(Of String)
        Open(RC, Sub(f)
                     seen.Add(f.Text)
                     ' The snow line's moments and shear (168, 93, 139) stand for the long-term
                     ' ones; the seismic fields are hidden.
                     seen.Add(Row(f, "lblDatfML", "LabelDatf6", "LabelDatf7", "LabelDatf12"))
                     seen.Add(Ctl(Of Label)(f, "LabelDatf9").Visible & " " & Txt(f, "lblWarning"))
                     ' The shear check takes α = 4 / (M/(Q·d) + 1) = 4 / (168 / (139 x 0.6172) + 1)
                     ' = 1.35 at the ends (1 would give 0.56).
                     seen.Add(Row(f, "lblResf13", "lblResf14"))
                 End Sub, snow:=True)
        ' With the box left clear the same menu opens the ordinary results.
        Open(RC, Sub(f) seen.Add(f.Text & " " & snow_case & " " & Txt(f, "LabelDatf6")), snow:=True, box:=False)
        Assert.Equal({"梁の設計(RC)：積雪時", "MS 168 93 139", "False なし", "0.42 0.42", "梁の設計(RC) 0 145"}, seen)
    End Sub

#End Region

#Region "steel beam"

    <Fact>
    Public Sub SOpensOnTheFirstMember()
        Open(S, Sub(f)
                    Assert.Equal("梁の設計(S)", f.Text)
                    Assert.Equal("1 / 4 2G1 ->", Place(f))
                    ' Sections of the ends and the middle, length, joints, ML, ME, QL, QE of the C1 end.
                    Assert.Equal({"H-500x200x10x16", "(SN490)", "H-500x200x10x16", "7.20", "0.90", "135", "210", "118", "58"},
                                 {Txt(f, "LabelShape1"), Txt(f, "LabelMat1"), Txt(f, "LabelShape2"), Txt(f, "LabelDatf0"),
                                  Txt(f, "LabelDatf1"), Txt(f, "LabelDatf6"), Txt(f, "LabelDatf9"), Txt(f, "LabelDatf11"),
                                  Txt(f, "LabelDatf13")})
                    ' H-500x200x10x16, r = 13: Ix = 46811 cm4 (fillets included), Zx = 1872 cm3,
                    ' Iy = 2138 cm4. Lateral buckling over lb = 2.4 m from the C1 end: the long-term
                    ' moment there is -4.7 t･m against 13.5, M2/M1 = -0.35, C = 2.15, Me = C·√(π⁴
                    ' EIy EIw / lb⁴ + π² EIy GJ / lb²), λb = √(My / Me) = 0.383 below pλb = 0.705,
                    ' ν = 1.5 + 2/3 (λb / eλb)² = 1.559, fb = 325 / ν = 208.5 N/mm2.
                    ' ML / (Zx fb) = 135e6 / (1872e3 x 208.5) = 0.35.
                    Assert.Equal("208.5", Txt(f, "lblResf9"))
                    Assert.Equal("0.35", Txt(f, "lblResf0"))
                    ' Short term 135 + 210 = 345 kN･m: C = 1.68, fb = 206.3, 345e6 / (1872e3 x
                    ' 1.5 x 206.3) = 0.60. Long-term shear 118e3 / (468 x 10) / (325 / 1.5 / √3) = 0.20.
                    Assert.Equal("0.60", Txt(f, "lblResf5"))
                    Assert.Equal("0.20", Txt(f, "lblResf12"))
                    Assert.Equal("なし", Txt(f, "lblWarning"))
                End Sub)
    End Sub

    <Fact>
    Public Sub SMovesThroughTheMembers()
        Dim seen() As String = Nothing
        Open(S, Sub(f) seen = Walk(f))
        Assert.Equal({"1 / 4 2G1 ->", "2 / 4 2G2 <>", "4 / 4 2G3 <- 曲げ耐力が不足", "3 / 4 RG1 <>",
                      "1 / 1 2G3 -- 1", "1 / 4 2G1 -> 4"}, seen)
    End Sub

    ' Sets the end and middle sections and the joint lengths in frmSectionH and takes them with
    ' OK, noting what the dialog showed.
    Private Shared Sub NewSteel(ByVal f As Form, ByVal ends As String, ByVal middle As String, ByVal joint As String, ByVal seen As List(Of String))
        Modal.Run(Sub() Click(f, "btnSection"),
                  Sub(d)
                      seen.Add(d.GetType().Name & " " & Row(d, "txtShape0", "txtShape1", "txtJoint0", "txtJoint1"))
                      Ctl(Of TextBox)(d, "txtShape0").Text = ends
                      Ctl(Of TextBox)(d, "txtShape1").Text = middle
                      Ctl(Of TextBox)(d, "txtJoint0").Text = joint
                      Ctl(Of TextBox)(d, "txtJoint1").Text = joint
                      Click(d, "btnOk")
                  End Sub)
    End Sub

    <Fact>
    Public Sub STakesANewSectionAndKeepsIt()
        Dim wrk As String = Nothing
        Dim seen As New List(Of String)
        Dim work As String = Open(S, Sub(f)
                                         wrk = DataFile(S.Index)
                                         Dim shown = Function() Row(f, "LabelShape1", "LabelDatf1", "lblResf0", "lblResf5", "lblWarning")
                                         ' In the NG-only mode the one member shown is record 4, 2G3: a deeper H
                                         ' takes its short-term moment, so the next NG-only request finds none.
                                         Ctl(Of ComboBox)(f, "cboMode").SelectedIndex = 1
                                         NewSteel(f, "600*200*12*17*13", "600*200*12*17*13", "1.2", seen)
                                         Click(f, "btnCalc0")
                                         seen.Add(Place(f) & " " & shown())
                                         Ctl(Of ComboBox)(f, "cboMode").SelectedIndex = 0
                                         Modal.Run(Sub() Ctl(Of ComboBox)(f, "cboMode").SelectedIndex = 1)
                                         seen.Add(Modal.Seen.Single().Split("|"c)(1).Trim() & " " & Place(f))

                                         ' Record 1, 2G1, with the deeper H: the ratios fall from 0.35 and 0.60.
                                         NewSteel(f, "600*200*12*17*13", "600*200*12*17*13", "1.2", seen)
                                         Click(f, "btnCalc0")
                                         seen.Add(shown())
                                         Tool(f, "btnNext").PerformClick()
                                         Tool(f, "btnBefore").PerformClick()
                                         seen.Add(shown())
                                     End Sub)
        Assert.Equal({"frmSectionH 400*200*8*13*13 400*200*8*13*13 0 0",
                      "1 / 1 2G3 -- H-600x200x12x17 1.20 0.28 0.57 なし", "NG部材はありません OK 1 / 4 2G1 ->",
                      "frmSectionH 500*200*10*16*13 500*200*10*16*13 0.9 0.9",
                      "H-600x200x12x17 1.20 0.25 0.44 なし", "H-600x200x12x17 1.20 0.25 0.44 なし"}, seen)
        ' The work copy holds the two changed records at their places; the others are as imported.
        For n As Integer = 1 To 4
            Assert.Equal(n = 2 Or n = 3, Record(work, S, n).SequenceEqual(Record(wrk, S, n)))
        Next
    End Sub

    <Fact>
    Public Sub SListsAndNamesAMemberFailingOnlyTheJointCheck()
        Dim seen As New List(Of String)
        ' 2G1 asks for the 保有耐力接合部 check (third value of its last line) but its export gives
        ' no plastic-zone data for it: the check is flagged as not made.
        Open(S, Sub(f)
                    Ctl(Of ComboBox)(f, "cboMode").SelectedIndex = 1
                    seen.Add(Place(f) & " " & Txt(f, "lblWarning"))
                End Sub, edit:=Sub(lines) lines(8) = "0 0 1 2 240 480")
        Assert.Equal({"1 / 2 2G1 -> 保有耐力接合部の検討は行われません"}, seen)
    End Sub

    <Fact>
    Public Sub SPreviewsAndPrints()
        Dim pages() As Integer = Nothing
        Dim wrk As String = Nothing
        ' The print reads every member; the save on moving on still writes record 1's own member
        ' indices and lateral-brace data.
        Dim work As String = Open(S, Sub(f)
                                         wrk = DataFile(S.Index)
                                         pages = PreviewAndPrint(f)
                                         Tool(f, "btnNext").PerformClick()
                                     End Sub)
        Assert.Equal({2, 2}, pages)
        Assert.Equal(Record(wrk, S, 1), Record(work, S, 1))
    End Sub

    <Fact>
    Public Sub SShowsTheSnowResults()
        Dim seen As New List(Of String)
        Open(S, Sub(f)
                    seen.Add(f.Text)
                    ' The snow line's moments and shear (160, 85, 138) stand for the long-term ones.
                    seen.Add(Row(f, "lblDatfML", "LabelDatf6", "LabelDatf7", "LabelDatf11", "lblResf0"))
                    seen.Add(Ctl(Of Label)(f, "lblResf5").Visible & " " & Txt(f, "lblWarning"))
                End Sub, snow:=True)
        Assert.Equal({"梁の設計(S)：積雪時", "MS 160 85 138 0.27", "False なし"}, seen)
    End Sub

#End Region

#Region "SRC beam"

    <Fact>
    Public Sub SRCOpensOnTheFirstMember()
        Open(SRC, Sub(f)
                      Assert.Equal("梁の設計(SRC)", f.Text)
                      Assert.Equal("1 / 4 2G1 ->", Place(f))
                      ' b x D, ML, ME, QL, QE of the C1 end, the steel and its joint length.
                      Assert.Equal({"450", "800", "250", "420", "190", "105", "H-500x200x10x16 (SS400)", "0.45"},
                                   {Txt(f, "LabelDatf0"), Txt(f, "LabelDatf1"), Txt(f, "LabelDatf6"), Txt(f, "LabelDatf9"),
                                    Txt(f, "LabelDatf12"), Txt(f, "LabelDatf14"), Txt(f, "LabelShape0"), Txt(f, "LabelShape2")})
                      ' MS = 250 + (420 - 105 x 0.45) = 623, QS = 190 + 105 = 295.
                      Assert.Equal("623", Txt(f, "lblResf0"))
                      Assert.Equal("295", Txt(f, "lblResf5"))
                      ' Steel part, flanges only: Z = 20 x (50³ - 46.8³) / 12 / 25 = 1500 cm3, sMo =
                      ' 1500e3 x 235 = 352 kN･m at every section.
                      Assert.Equal("352", Txt(f, "lblResf45"))
                      ' Stirrups 2-D10 @ 150: pw = 2 x 0.71 / (45 x 15) = 0.21 %.
                      Assert.Equal("0.21", Txt(f, "lblResf60"))
                      ' The concrete shear takes α = 4 / (M/(Q·d) + 1) = 4 / (250 / (190 x 0.729) + 1)
                      ' = 1.43 (with α 1: 0.04 and 0.40).
                      Assert.Equal("0.03 0.31", Row(f, "lblResf30", "lblResf31"))
                      Assert.Equal("なし", Txt(f, "lblWarning"))
                  End Sub)
    End Sub

    <Fact>
    Public Sub SRCMovesThroughTheMembers()
        Dim seen() As String = Nothing
        Open(SRC, Sub(f) seen = Walk(f))
        Assert.Equal({"1 / 4 2G1 ->", "2 / 4 2G2 <>", "4 / 4 2G3 <- 曲げ耐力が不足", "3 / 4 RG1 <>",
                      "1 / 1 2G3 -- 1", "1 / 4 2G1 -> 4"}, seen)
    End Sub

    <Fact>
    Public Sub SRCRecalculatesAndKeepsTheChange()
        Dim wrk As String = Nothing
        Dim seen As New List(Of String)
        Dim work As String = Open(SRC, Sub(f)
                                           wrk = DataFile(SRC.Index)
                                           ' rMo, pw and the top-tension ratio MS 上 of the C1 end.
                                           Dim shown = Function() Row(f, "lblResf50", "lblResf60", "lblResf15", "lblWarning")
                                           ' No second row of top bars at the C1 end, D13 stirrups: rMo falls, pw =
                                           ' 2 x 1.27 / (45 x 15) = 0.38 %.
                                           Ctl(Of NumericUpDown)(f, "txtDati1").Value = 0
                                           Ctl(Of ComboBox)(f, "cboBar2").SelectedIndex = 1
                                           Click(f, "btnCalc0")
                                           seen.Add(shown())
                                           Tool(f, "btnNext").PerformClick()
                                           Tool(f, "btnBefore").PerformClick()
                                           seen.Add(shown() & " " & Ctl(Of NumericUpDown)(f, "txtDati1").Value & " " & Ctl(Of ComboBox)(f, "cboBar2").Text)

                                           ' In the NG-only mode the one member shown is record 4, 2G3: three more
                                           ' top bars at each section make it pass, so the next NG-only request
                                           ' finds none.
                                           Ctl(Of ComboBox)(f, "cboMode").SelectedIndex = 1
                                           For Each n In {"txtDati1", "txtDati7", "txtDati13"}
                                               Ctl(Of NumericUpDown)(f, n).Value = 3
                                           Next
                                           Click(f, "btnCalc0")
                                           seen.Add(Place(f) & " " & shown())
                                           Ctl(Of ComboBox)(f, "cboMode").SelectedIndex = 0
                                           Modal.Run(Sub() Ctl(Of ComboBox)(f, "cboMode").SelectedIndex = 1)
                                           seen.Add(Modal.Seen.Single().Split("|"c)(1).Trim() & " " & Place(f) & " " & shown())
                                       End Sub)
        Assert.Equal({"462 0.38 0.76 なし", "462 0.38 0.76 なし 0 D13", "1 / 1 2G3 -- 423 0.18 0.86 なし",
                      "NG部材はありません OK 1 / 4 2G1 -> 462 0.38 0.76 なし"}, seen)
        ' The work copy holds the two changed records at their places; the others are as imported.
        For n As Integer = 1 To 4
            Assert.Equal(n = 2 Or n = 3, Record(work, SRC, n).SequenceEqual(Record(wrk, SRC, n)))
        Next
    End Sub

    <Fact>
    Public Sub SRCShowsAHighStrengthStirrup()
        Dim seen As New List(Of String)
        ' 2G1's stirrups are the launch file's high-strength bar HS785 (bar code 11).
        Open(SRC, Sub(f)
                      seen.Add(Ctl(Of ComboBox)(f, "cboBar2").Text & " " & Ctl(Of ComboBox)(f, "cboBar2").Items.Count)
                      seen.Add(Txt(f, "lblResf60") & " " & Txt(f, "lblResf40"))
                  End Sub, edit:=Sub(lines) lines(7) = "45 80 5 11 402 400 400 400 402 400 2150 2200 2150 0 0 0 0")
        ' The list holds the eleven D sizes and the high-strength bar. HS785 has D10's area, so pw
        ' stays 0.21 %, and its strength takes QS-RC at the C1 end from 0.32 to 0.27.
        Assert.Equal({"HS785 12", "0.21 0.27"}, seen)
    End Sub

    <Fact>
    Public Sub SRCTakesANewSteelSection()
        Dim seen As New List(Of String)
        Open(SRC, Sub(f)
                      NewSteel(f, "600*200*12*17*13", "500*200*10*16*13", "0.6", seen)
                      Click(f, "btnCalc0")
                      seen.Add(Row(f, "LabelShape0", "LabelShape1", "LabelShape2", "LabelShape3", "lblResf45", "lblResf47"))
                  End Sub)
        ' Flanges of the 600 H: Z = 20 x (60³ - 56.6³) / 12 / 30 = 1927 cm3, sMo = 1927e3 x 235
        ' = 453 kN･m at the ends; the middle keeps 352.
        Assert.Equal({"frmSectionH 500*200*10*16*13 500*200*10*16*13 0.45 0.45",
                      "H-600x200x12x17 (SS400) H-500x200x10x16 (SS400) 0.60 0.60 453 352"}, seen)
    End Sub

    <Fact>
    Public Sub SRCPreviewsAndPrints()
        Dim pages() As Integer = Nothing
        Open(SRC, Sub(f) pages = PreviewAndPrint(f))
        Assert.Equal({2, 2}, pages)
    End Sub

    <Fact>
    Public Sub SRCShowsTheSnowResults()
        Dim seen As New List(Of String)
        Open(SRC, Sub(f)
                      seen.Add(f.Text)
                      ' The snow line's moments and shear (285, 148, 216) stand for the long-term
                      ' ones, checked against the short-term allowables; the seismic fields and the
                      ' short-term stresses are hidden.
                      seen.Add(Row(f, "lblDatfML", "LabelDatf6", "LabelDatf7", "LabelDatf12", "lblResf10"))
                      seen.Add(Ctl(Of Label)(f, "LabelDatf9").Visible & " " & Ctl(Of Label)(f, "lblResf0").Visible & " " & Txt(f, "lblWarning"))
                  End Sub, snow:=True)
        Assert.Equal({"梁の設計(SRC)：積雪時", "MS 285 148 216 0.28", "False False なし"}, seen)
    End Sub

#End Region

End Class
