Imports System.Drawing.Printing
Imports ObraTra

''' <summary>
''' 002_BE6matw: its own start (MainModule) and menu (frmMain) on the launch files in stubs/launch,
''' and 001's steel beam, steel column and brace dialogs opened from that menu.
''' </summary>
Public Class BE6matw002Tests
    Inherits TempFolderTests

    Public Sub New()
        MyBase.New("be6_")
        AtRepoRoot()
    End Sub

    ' Batch import of one member type as BE6matw.exe runs it: stubs/launch/be6matw_import_<t>.txt.
    ' A new process starts in mode 0 with no file open.
    Private Shared Sub Import(ByVal t As String)
        FileClose()
        mode = 0
        Modal.Run(Sub() RunMain(GetType(BE6matw.frmMain), "stubs/launch/be6matw_import_" & t & ".txt"))
        Assert.Empty(Modal.Seen)
    End Sub

    ' Imports the three types, opens 002's menu on be6matw_menu.txt and clicks the link; act gets
    ' the dialog while it is shown.
    Private Shared Sub WithDialog(ByVal link As String, ByVal act As Action(Of Form))
        For Each t In {"beam_s", "col_s", "brace"}
            Import(t)
        Next
        Assert.Equal(0, set_env("stubs/launch/be6matw_menu.txt"))
        FileClose()
        mode = 0 : frm_act = 0
        Using m As New BE6matw.frmMain
            m.Show()
            InDialog(Sub() ClickLink(Ctl(Of LinkLabel)(m, link)),
                     Function(f) TypeOf f Is frmBeamS OrElse TypeOf f Is frmColS OrElse TypeOf f Is frmBrace, act)
        End Using
    End Sub

    ' Preview hands the dialog's own document to frmPreview, and print opens the print dialog
    ' (closed here, so no printer is needed). The pages are then drawn through the form's
    ' PrintPage into bitmaps, counters set as both do: the page count.
    Private Shared Function PrintedPages(ByVal f As Form) As Integer
        Dim doc As PrintDocument = PreviewDoc(f)
        Assert.Same(Prop(f, "PrintDocument1"), doc)
        Modal.Run(Sub() Tool(f, "btnPrint").PerformClick())
        Assert.Single(Modal.Seen)

        Dim n As Integer = 0
        Dim e As PrintPageEventArgs
        pr_page_count = 1 : pr_data_count = 1
        Do
            Dim bmp As New Drawing.Bitmap(827, 1169)
            bmp.SetResolution(100, 100)
            e = New PrintPageEventArgs(Drawing.Graphics.FromImage(bmp), New Drawing.Rectangle(50, 50, 727, 1069), New Drawing.Rectangle(0, 0, 827, 1169), Nothing)
            Invoke(f, "PrintDocument1_PrintPage", doc, e)
            n += 1
        Loop While e.HasMorePages And n < 10
        Return n
    End Function

    <Fact>
    Public Sub BadLaunchFileAndBadImportJobShowTheirCodes()
        Modal.Run(Sub() RunMain(GetType(BE6matw.frmMain), "stubs/launch/bad_calc_stat.txt"))
        Assert.Single(Modal.Seen)
        Assert.Contains("起動情報に誤りがあります (-3)", Modal.Seen(0))

        ' import_job 2 is valid for set_env but not one of 002's (1, 4, 10): Main's own -6.
        Dim wrk As String = Path.Combine(dir, "x.wrk")
        Dim launch As String = Path.Combine(dir, "job2.txt")
        File.WriteAllLines(launch, {"calc_stat=0", "import_job=2", "FilExp=stubs/data/beam_s.txt", "FilWrk=" & wrk})
        Modal.Run(Sub() RunMain(GetType(BE6matw.frmMain), launch))
        Assert.Single(Modal.Seen)
        Assert.Contains("起動情報に誤りがあります (-6)", Modal.Seen(0))
        Assert.False(File.Exists(wrk))
    End Sub

    <Fact>
    Public Sub BatchImportOfJobs1And4And10WritesTheWorkFiles()
        ' Each work file: four records of the form's size, the imported title first, the results
        ' computed (one value checked), the last member NG.
        For Each c In {New Object() {"beam_s", 800, "2G1", 304 + 4 * 9},
                       New Object() {"col_s", 760, "1C1", 286 + 4 * 2},
                       New Object() {"brace", 142, "V1", 102 + 4 * 1}}
            File.Delete("stubs/work/be6_" & CStr(c(0)) & ".wrk")
            Import(CStr(c(0)))
            ' beam: short-term M at the left end, long-term 135 + seismic 210 kN·m; column: N of
            ' the first short-term case, 850 + 110 kN; brace: Nd / (Ae F) = 90 / (5.37 cm2 SS400).
            Dim expect As Single = If(import_job = 1, kn_to_t(135 + 210), If(import_job = 4, kn_to_t(850 + 110), 90 / t_to_kn(5.37! * stl_f(0))))
            Dim b() As Byte = File.ReadAllBytes("stubs/work/be6_" & CStr(c(0)) & ".wrk")
            Dim size As Integer = CInt(c(1))
            Assert.Equal(4, counter)
            Assert.Equal(4 * size, b.Length)
            Assert.Equal(CStr(c(2)), System.Text.Encoding.ASCII.GetString(b, 0, 22).Trim())
            Assert.Equal(expect, BitConverter.ToSingle(b, CInt(c(3))), 3)
            Dim ng As Integer = 0
            For i As Integer = 0 To 9
                Assert.Equal(0S, BitConverter.ToInt16(b, 32 + 2 * i))
                ng += BitConverter.ToInt16(b, 3 * size + 32 + 2 * i)
            Next
            Assert.True(ng > 0)
        Next
    End Sub

    <Fact>
    Public Sub MenuEnablesOnlyTheLinksWithAFile()
        calc_stat = 1
        DataFile(1) = Path.Combine(dir, "beam.wrk")
        File.WriteAllBytes(DataFile(1), New Byte(9) {})
        DataFile(4) = Path.Combine(dir, "gone.wrk")
        DataFile(10) = ""
        Using m As New BE6matw.frmMain
            m.Show()
            Assert.True(Ctl(Of LinkLabel)(m, "LnkBeamS").Enabled)
            Assert.False(Ctl(Of LinkLabel)(m, "LnkColS").Enabled)
            Assert.False(Ctl(Of LinkLabel)(m, "LnkBrace").Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub SteelBeamDialogWorksFromTheMenu()
        Dim pages As Integer = 0
        WithDialog("LnkBeamS",
            Sub(f)
                ' 2G1, H-500x200x10x16 (Z about 1.87e6 mm3): long-term 135 kN·m gives 72 N/mm2,
                ' against fb 208.5 a ratio of 0.35.
                Assert.Equal("1 / 4", Txt(f, "LabelCurData"))
                Assert.Equal("2G1", Ctl(Of ComboBox)(f, "cboTitle").Text)
                Assert.Equal("208.5", Txt(f, "lblResf9"))
                Assert.Equal("0.35", Txt(f, "lblResf0"))
                Tool(f, "btnNext").PerformClick()
                Assert.Equal("2 / 4", Txt(f, "LabelCurData"))
                Assert.Equal("2G2", Ctl(Of ComboBox)(f, "cboTitle").Text)

                ' NG only: 2G3 fails in short-term bending.
                Ctl(Of ComboBox)(f, "cboMode").SelectedIndex = 1
                Assert.Equal("1 / 1", Txt(f, "LabelCurData"))
                Assert.Equal("2G3", Ctl(Of ComboBox)(f, "cboTitle").Text)
                Assert.Equal("曲げ耐力が不足", Txt(f, "lblWarning"))
                Assert.Equal("1.24", Txt(f, "lblResf5"))

                ' A deeper H at the ends and a recalculation take the ratio under 1.
                NewSection(f, "txtShape0", "500*200*10*16*13")
                Assert.Equal("H-500x200x10x16", Txt(f, "LabelShape1"))
                Ctl(Of Button)(f, "btnCalc0").PerformClick()
                Assert.Equal("0.78", Txt(f, "lblResf5"))
                Ctl(Of ComboBox)(f, "cboMode").SelectedIndex = 0
                Assert.Equal("1 / 4", Txt(f, "LabelCurData"))

                pages = PrintedPages(f)
            End Sub)
        ' The changed section is kept in the fourth record of the work copy.
        Assert.Equal(500.0!, BitConverter.ToSingle(File.ReadAllBytes(FilTmp), 3 * 800 + 176))
        ' Three members a page.
        Assert.Equal(2, pages)
    End Sub

    <Fact>
    Public Sub SteelColumnDialogWorksFromTheMenu()
        Dim pages As Integer = 0
        WithDialog("LnkColS",
            Sub(f)
                ' 1C1, □-350x350x12 (A 157.3 cm2): 850 kN / (15730 mm2 x fc 186.9) = 0.29.
                Assert.Equal("1 / 4", Txt(f, "LabelCurData"))
                Assert.Equal("1C1", Ctl(Of ComboBox)(f, "cboTitle").Text)
                Assert.Equal("186.9", Txt(f, "lblResf6"))
                Assert.Equal("0.29", Txt(f, "lblResf0"))
                Tool(f, "btnNext").PerformClick()
                Assert.Equal("1C2", Ctl(Of ComboBox)(f, "cboTitle").Text)

                Ctl(Of ComboBox)(f, "cboMode").SelectedIndex = 1
                Assert.Equal("1 / 1", Txt(f, "LabelCurData"))
                Assert.Equal("1C3", Ctl(Of ComboBox)(f, "cboTitle").Text)
                Assert.NotEqual("なし", Txt(f, "lblWarning"))

                NewSection(f, "txtSection", "400*400*19")
                Assert.StartsWith("□-400x400x19", Txt(f, "LabelShape1"))
                Ctl(Of Button)(f, "btnCalc0").PerformClick()
                Assert.Equal("なし", Txt(f, "lblWarning"))

                pages = PrintedPages(f)
            End Sub)
        Assert.Equal(2, pages)
    End Sub

    <Fact>
    Public Sub BraceDialogWorksFromTheMenu()
        Dim pages As Integer = 0
        WithDialog("LnkBrace",
            Sub(f)
                ' V1: Na = Ae F = 5.37 cm2 x 235 N/mm2 = 126.2 kN; Nd / Na = 90 / 126.2 = 0.71.
                Assert.Equal("1 / 4", Txt(f, "LabelCurData"))
                Assert.Equal("126.2", Txt(f, "lblResf0"))
                Assert.Equal("0.71", Txt(f, "lblResf1"))
                Tool(f, "btnNext").PerformClick()
                Assert.Equal("V2", Ctl(Of ComboBox)(f, "cboTitle").Text)

                ' V4 carries 160 kN on the same section: 160 / 126.2 = 1.27.
                Ctl(Of ComboBox)(f, "cboMode").SelectedIndex = 1
                Assert.Equal("1 / 1", Txt(f, "LabelCurData"))
                Assert.Equal("V4", Ctl(Of ComboBox)(f, "cboTitle").Text)
                Ctl(Of Button)(f, "btnCalc0").PerformClick()
                Assert.Equal("1.27", Txt(f, "lblResf1"))

                pages = PrintedPages(f)
            End Sub)
        Assert.Equal(1, pages)
    End Sub

End Class
