Imports ObraTra

''' <summary>
''' The form-level pieces of 001: frmShowBase as frmColSRC fills it, and show_dat of frmBaseS and
''' frmWallOpen showing a record.
''' </summary>
Public Class Forms001Tests

    Private Shared Function TextOf(ByVal f As Form, ByVal name As String) As String
        Return f.Controls.Find(name, True)(0).Text
    End Function

    ''' <summary>
    ''' Opens a check dialog the way the program does for a data file (calc_stat 1: frmMain copies
    ''' DataFile(n) to FilTmp, opens it as file #1 and shows the dialog, whose Load reads record 1
    ''' and shows it). While the dialog is open it gets the record's arrays and show_dat is called
    ''' again. Returns the Text of the named controls.
    ''' </summary>
    Private Shared Function ShowRecord(ByVal run As Action(Of frmMain), ByVal record As Byte(),
                                       ByVal fields As Dictionary(Of String, Array),
                                       ByVal names As IEnumerable(Of String)) As List(Of String)
        Dim data As String = Path.GetTempFileName(), work As String = Path.GetTempFileName()
        File.WriteAllBytes(data, record)
        For i As Integer = 0 To 17
            DataFile(i) = data
        Next
        calc_stat = 1 : FilTmp = work : mode = 0 : frm_act = 0
        Dim shown As New List(Of String)
        Dim main As New frmMain
        Try
            Modal.Run(Sub() run(main),
                      Sub(f)
                          For Each kv In fields
                              Array.Copy(kv.Value, CType(Fld(f, kv.Key), Array), kv.Value.Length)
                          Next
                          Invoke(f, "show_dat")
                          For Each n In names
                              shown.Add(TextOf(f, n))
                          Next
                      End Sub)
        Finally
            main.Dispose()
            File.Delete(data)
            File.Delete(work)
        End Try
        Return shown
    End Function

    <Fact>
    Public Sub ShowBaseShowsColumnBaseOfColSRC()
        Dim col As New frmColSRC
        Dim opt As Integer() = Fld(col, "opt")
        Dim datf2 As Single(,) = Fld(col, "datf2")
        Dim dati2 As Integer() = Fld(col, "dati2")
        opt(10) = 1 : opt(11) = 24
        datf2(0, 5) = 45 : datf2(1, 5) = 50 : datf2(0, 6) = 32 : datf2(1, 6) = 38
        dati2(2) = 4 : dati2(3) = 6
        Dim shown As New List(Of String)
        Modal.Run(Sub() Invoke(col, "LinkShowBase_LinkClicked", col, Nothing),
                  Sub(f)
                      For i As Integer = 0 To 11
                          shown.Add(TextOf(f, "LabelBase" & i))
                      Next
                  End Sub)
        col.Dispose()

        ' The embedded-base rows 8 to 11 stay blank for an exposed base.
        Assert.Equal({"非埋込み型", "450", "500", "320", "380", "4", "6", "24", "", "", "", ""}, shown)
    End Sub

    <Fact>
    Public Sub BaseSShowsRecord()
        Dim d1(64) As Single, d2(7) As Single, di(14) As Integer
        For i As Integer = 0 To 59
            d1(i) = 10 * i + 1
        Next
        d1(13) = 1.5 : d1(14) = 1.25 : d1(15) = 1.3 : d1(16) = 1.2
        d1(60) = 1.25 : d1(61) = 1 : d1(62) = 1.2 : d1(63) = 1.1
        d2(0) = 400 : d2(1) = 200 : d2(2) = 8 : d2(3) = 13
        ' An H whose strong axis is Y: the X curves take the second column pair.
        di(0) = 7 : di(1) = 1 : di(3) = 12 : di(4) = 1 : di(5) = 0 : di(8) = 0 : di(9) = 1
        Dim names As New List(Of String) From {"LabelShape2"}
        For i As Integer = 0 To 35
            names.Add("LabelDatf" & i)
        Next
        ' A blank record of 624 bytes for Load; the test record comes in through the arrays.
        Dim shown = ShowRecord(Sub(m) m.RunBaseS(), New Byte(623) {},
                               New Dictionary(Of String, Array) From {{"datf1", d1}, {"datf2", d2}, {"dati", di}}, names)

        Assert.Equal(" ( 強軸方向： Y )", shown(0))
        Assert.Equal("12", shown(1))
        ' Short-term X: Nmax, Nmin, Mmax from points 4, 0, 2 of pair 2; Y from pair 0; then the
        ' ultimate curves, twenty further on.
        Assert.Equal({"381", "221", "311", "361", "201", "291", "581", "421", "511", "561", "401", "491"},
                     shown.GetRange(2, 12))
        ' X NL, ML, QL, NE, ME, ME', QE, then Y ML to QE.
        Assert.Equal({"1", "11", "21", "31", "41", "51", "61", "71", "81", "91", "101", "111", "121"},
                     shown.GetRange(14, 13))
        Assert.Equal({"行う", "1.50", "行わない", "1.25", "行わない", "1.30", "行う", "1.20", "1.50", "1.10"},
                     shown.GetRange(27, 10))
    End Sub

    <Fact>
    Public Sub WallOpenShowsRecord()
        bar_maru(1) = 0 : bar_maru(3) = 0 : bar_maru(5) = 0
        Dim d(29) As Single, di(39) As Integer
        d(0) = 180 : d(1) = 6000 : d(2) = 3500 : d(3) = 600 : d(4) = 700 : d(5) = 800 : d(18) = 900
        d(6) = 1000 : d(7) = 1200 : d(8) = 1500 : d(9) = 800
        d(10) = 900 : d(11) = 1100 : d(12) = 3500 : d(13) = 700
        d(16) = 850 : d(17) = 1.5
        di(0) = 2 : di(1) = 200 : di(2) = 4 : di(3) = 150
        di(4) = 2 : di(5) = 3 : di(6) = 3 : di(7) = 2 : di(8) = 1 : di(9) = 4
        di(10) = 4 : di(11) = 7 : di(12) = 6 : di(13) = 8 : di(14) = 3 : di(15) = 5 : di(16) = 5 : di(17) = 9
        ' Two openings, the second block (datf 10..13) being the one checked; no wall below.
        di(18) = 0 : di(19) = 0 : di(20) = 1 : di(21) = 1
        Dim names As New List(Of String)
        For i As Integer = 0 To 22
            names.Add("LabelDatf" & i)
        Next
        names.AddRange({"txtBar1", "txtBar2", "txtBar3", "cboBar1", "cboBar2", "cboBar3"})
        ' Load needs bar counts of at least 1 (the NumericUpDown minimum), so the record for Load
        ' has every 2-byte field 1, wherever its data part starts.
        Dim blank(473) As Byte
        For i As Integer = 0 To 473 Step 2
            blank(i) = 1
        Next
        Dim shown = ShowRecord(Sub(m) m.RunWallOpen(), blank,
                               New Dictionary(Of String, Array) From {{"datf", d}, {"dati", di}}, names)

        Assert.Equal({"6.00", "3.50", "180", "800", "600", "700", "2-D16@150", "2-D13@200",
                      "4-D32", "6-D35", "3-D25", "5-D38", "850", "1.50",
                      "900", "1100", "3500", "700", "1000", "1200", "1500", "800", "無"},
                     shown.GetRange(0, 23))
        ' The inputs that get_val reads back hold the record's values.
        Assert.Equal({"2", "3", "1", "D19", "D16", "D22"}, shown.GetRange(23, 6))
    End Sub

    <Fact>
    Public Sub SectionHRoundTrip()
        svf1 = New Single() {400, 200, 8, 13, 0} : svf2 = New Single() {400, 200, 9, 16, 13} : svf3 = New Single() {1.2, 1.5}
        Dim loaded As String() = Nothing
        Dim result As DialogResult
        Modal.Run(Sub()
                      Dim f As New frmSectionH
                      result = f.ShowDialog()
                      f.Dispose()
                  End Sub,
                  Sub(f)
                      loaded = {TextOf(f, "txtShape0"), TextOf(f, "txtShape1"), TextOf(f, "txtJoint0"), TextOf(f, "txtJoint1")}
                      Ctl(Of TextBox)(f, "txtShape0").Text = "500*250*10*16*13"
                      Ctl(Of TextBox)(f, "txtShape1").Text = "500 * 250 * 12 * 19"
                      Ctl(Of TextBox)(f, "txtJoint0").Text = "1.8"
                      Ctl(Of TextBox)(f, "txtJoint1").Text = "0"
                      Click(f, "btnOk")
                  End Sub)

        Assert.Equal({"400*200*8*13", "400*200*9*16*13", "1.2", "1.5"}, loaded)
        Assert.Equal(DialogResult.OK, result)
        Assert.Equal(New Single() {500, 250, 10, 16, 13}, svf1)
        ' A section given without r gets r = 0.
        Assert.Equal(New Single() {500, 250, 12, 19, 0}, svf2)
        Assert.Equal(New Single() {1.8, 0}, svf3)
    End Sub

    <Fact>
    Public Sub SectionHRefusesThreeValues()
        svf1 = New Single() {400, 200, 8, 13, 0} : svf2 = New Single() {400, 200, 9, 16, 13} : svf3 = New Single() {1.2, 1.5}
        Dim f As New frmSectionH
        f.Show()
        Ctl(Of TextBox)(f, "txtShape0").Text = "500*250*10*16"
        Ctl(Of TextBox)(f, "txtShape1").Text = "500*250*12"
        Modal.Run(Sub() Click(f, "btnOk"))
        Dim result = f.DialogResult
        f.Close()

        Assert.Contains(Modal.Seen, Function(s) s.Contains("断面寸法の入力に誤りがあります"))
        ' The dialog stays open, and neither section is taken, not even the good one.
        Assert.Equal(DialogResult.None, result)
        Assert.Equal(New Single() {400, 200, 8, 13, 0}, svf1)
        Assert.Equal(New Single() {400, 200, 9, 16, 13}, svf2)
    End Sub

End Class
