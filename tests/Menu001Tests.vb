Imports System.Linq
Imports ObraTra

''' <summary>
''' 001's start and menu: MainModule.Main on a launch file, frmMain's links (enabled from DataFile,
''' switched by the snow check box through SetStat) and each link opening its dialog.
''' </summary>
Public Class Menu001Tests
    Inherits TempFolderTests

    Public Sub New()
        MyBase.New("menu001_")
        AtRepoRoot()
    End Sub

    Private Shared ReadOnly Links() As String = {"LnkBeamRC", "LnkBeamS", "LnkBeamSRC", "LnkColRC", "LnkColS", "LnkColSRC",
        "LnkWallRC", "LnkWallSRC", "LnkWallOpen", "LnkPanelRC", "LnkBrace", "LnkBaseS"}

    ' Names of the enabled links.
    Private Shared Function Enabled(ByVal m As Form) As String
        Return String.Join(" ", Array.FindAll(Links, Function(n) Ctl(Of LinkLabel)(m, n).Enabled))
    End Function

    <Fact>
    Public Sub BadLaunchFileShowsTheCodeAndOpensNoWindow()
        ' A missing launch file (-2) and one whose calc_stat is 9 (-3): the message, and Main stops.
        For Each c In {New String() {Path.Combine(dir, "missing.txt"), "(-2)"}, New String() {"stubs/launch/bad_calc_stat.txt", "(-3)"}}
            Modal.Run(Sub() RunMain(GetType(frmMain), c(0)))
            Assert.Single(Modal.Seen)
            Assert.StartsWith("致命的エラー|", Modal.Seen(0))
            Assert.Contains("起動情報に誤りがあります " & c(1), Modal.Seen(0))
            Assert.Empty(Application.OpenForms.OfType(Of frmMain)())
        Next

        ' An import_job outside 0 to 11 runs no import and shows nothing.
        Dim wrk As String = Path.Combine(dir, "x.wrk")
        Dim launch As String = Path.Combine(dir, "job12.txt")
        File.WriteAllLines(launch, {"calc_stat=0", "import_job=12", "FilExp=stubs/data/brace.txt", "FilWrk=" & wrk})
        Modal.Run(Sub() RunMain(GetType(frmMain), launch))
        Assert.Empty(Modal.Seen)
        Assert.False(File.Exists(wrk))
    End Sub

    <Fact>
    Public Sub MenuEnablesTheLinksFromDataFileAndTheSnowBoxSwitchesThem()
        Dim data As String = Path.Combine(dir, "d.wrk")
        File.WriteAllBytes(data, New Byte(9) {})
        calc_stat = 1 : snow_case = 1
        For i As Integer = 0 To 17
            DataFile(i) = data
        Next
        ' The RC wall's file is gone and the S beam has no snow results.
        DataFile(6) = Path.Combine(dir, "gone.wrk")
        DataFile(13) = ""
        Using m As New frmMain
            m.Show()
            Dim snow As CheckBox = Ctl(Of CheckBox)(m, "ChkSnow")
            Assert.Equal("", DataFile(6))
            Assert.True(snow.Enabled)
            Assert.Equal("LnkBeamRC LnkBeamS LnkBeamSRC LnkColRC LnkColS LnkColSRC LnkWallSRC LnkWallOpen LnkPanelRC LnkBrace LnkBaseS", Enabled(m))
            ' Snow results: only beams and columns with a snow file stay.
            snow.Checked = True
            Assert.Equal("LnkBeamRC LnkBeamSRC LnkColRC LnkColS LnkColSRC", Enabled(m))
            snow.Checked = False
            Assert.Equal("LnkBeamRC LnkBeamS LnkBeamSRC LnkColRC LnkColS LnkColSRC LnkWallSRC LnkWallOpen LnkPanelRC LnkBrace LnkBaseS", Enabled(m))
        End Using

        ' Without snow_case the box stays off.
        snow_case = 0
        Using m As New frmMain
            m.Show()
            Assert.False(Ctl(Of CheckBox)(m, "ChkSnow").Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub EachLinkOpensItsDialogOnTheFirstRecord()
        ' The user's way: a batch import of each member type through Main, then the menu's launch
        ' file on the twelve work files.
        FileClose()
        mode = 0
        For Each t In {"beam_rc", "beam_s", "beam_src", "col_rc", "col_s", "col_src", "wall_rc", "wall_src", "wall_open", "panel_rc", "brace", "base_s"}
            Modal.Run(Sub() RunMain(GetType(frmMain), "stubs/launch/obratra_import_" & t & ".txt"))
            Assert.Empty(Modal.Seen)
        Next
        Assert.Equal(0, set_env("stubs/launch/obratra_menu.txt"))
        frm_act = 0

        Dim shown As New List(Of String)
        Dim look As Action(Of Form) = Sub(f) shown.Add(f.GetType().Name & " " & Row(f, "LabelCurData", "cboTitle"))
        Using m As New frmMain
            m.Show()
            For Each n In Links
                InDialog(Sub() ClickLink(Ctl(Of LinkLabel)(m, n)), Function(f) True, look)
            Next

            ' With the snow box checked the RC beam link takes the snow case and opens DataFile(12),
            ' here two records.
            DataFile(12) = Path.Combine(dir, "snow.wrk")
            File.WriteAllBytes(DataFile(12), File.ReadAllBytes(DataFile(0)).Take(2 * 640).ToArray())
            Ctl(Of CheckBox)(m, "ChkSnow").Checked = True
            InDialog(Sub() ClickLink(Ctl(Of LinkLabel)(m, "LnkBeamRC")), Function(f) True, look)
        End Using

        Assert.Equal(New String() {"frmBeamRC 1 / 4 2G1", "frmBeamS 1 / 4 2G1", "frmBeamSRC 1 / 4 2G1",
                                   "frmColRC 1 / 4 1C1", "frmColS 1 / 4 1C1", "frmColSRC 1 / 4 1C1",
                                   "frmWallRC 1 / 4 W1", "frmWallSRC 1 / 4 W1", "frmWallOpen 1 / 4 W1-O1",
                                   "frmPanelRC 1 / 4 J2-C2", "frmBrace 1 / 4 V1", "frmBaseS 1 / 4 1C1",
                                   "frmBeamRC 1 / 2 2G1"}, shown.ToArray())
        Assert.Equal(1, snow_case)
    End Sub

End Class
