Imports ObraTra

''' <summary>
''' Batch imports of 001 as MainModule runs them: a launch file from stubs/launch (calc_stat 0), one
''' frmMain Run sub, then the work file read back. Each export file in stubs/data holds four
''' members, the last one NG. The records are read as bytes, at the offsets of each form's *_170
''' (22-byte title, memb_index and err_index as Short, then the fields in their write order).
''' </summary>
Public Class Import001Tests
    Inherits TempFolderTests

    Public Sub New()
        MyBase.New("import001_")
    End Sub

    Private Class Rec
        Private ReadOnly b() As Byte

        Public Sub New(ByVal b() As Byte)
            Me.b = b
        End Sub

        Public Function Text(ByVal at As Integer, ByVal length As Integer) As String
            Return Trim(System.Text.Encoding.ASCII.GetString(b, at, length))
        End Function

        ' Element i of a Single field that starts at byte base.
        Public Function F(ByVal base As Integer, ByVal i As Integer) As Single
            Return BitConverter.ToSingle(b, base + 4 * i)
        End Function

        ' Sum of err_index(0..9), which follow the title and memb_index(0..4).
        Public Function Errors() As Integer
            Dim n As Integer
            For i As Integer = 0 To 9
                n += BitConverter.ToInt16(b, 32 + 2 * i)
            Next
            Return n
        End Function
    End Class

    ' Runs the import of one launch file and returns the records of its work file.
    Private Shared Function Import(ByVal launch As String, ByVal run As Action(Of frmMain)) As List(Of Rec)
        AtRepoRoot()
        Assert.Equal(0, set_env("stubs/launch/" & launch))
        ' set_env gives every assembly the program's file numbers, so this also closes a file #1
        ' that an earlier failed import left open.
        FileClose()
        If File.Exists(FilWrk) Then File.Delete(FilWrk)
        mode = 0
        run(New frmMain)

        Dim all() As Byte = File.ReadAllBytes(FilWrk)
        Dim recs As New List(Of Rec)
        For at As Integer = 0 To all.Length - 1 Step datsize
            Dim b(datsize - 1) As Byte
            Array.Copy(all, at, b, 0, Math.Min(datsize, all.Length - at))
            recs.Add(New Rec(b))
        Next
        Assert.Equal(4, counter)
        Assert.Equal(4, recs.Count)
        Return recs
    End Function

    Private Shared Sub FirstOkLastNg(ByVal recs As List(Of Rec))
        Assert.Equal(0, recs(0).Errors())
        Assert.NotEqual(0, recs(3).Errors())
    End Sub

    <Fact>
    Public Sub BeamRC()
        Const DATF = 52, RESF = 282
        Dim recs = Import("obratra_import_beam_rc.txt", Sub(m) m.RunBeamRC())
        Dim r = recs(0)
        Assert.Equal("2G1", r.Text(0, 22))
        Assert.Equal("C1", r.Text(622, 5))
        Assert.Equal("C2", r.Text(627, 5))
        Assert.Equal(7.0, r.F(DATF, 8), 3)
        ' Seismic moment at the left face: 230 - 66 * 0.35. Top bars 4 + 2 D22 over stirrup D10 at
        ' cover 4.0 give dt = (4 * 6.35 + 2 * 12.15) / 6 and pt = 6 * 3.87 / (40 * (70 - dt)).
        Assert.Equal(206.9, r.F(DATF, 4), 1)
        Assert.Equal(8.283, r.F(DATF, 2), 2)
        Assert.Equal(0.009406, r.F(RESF, 2), 5)
        FirstOkLastNg(recs)
    End Sub

    <Fact>
    Public Sub BeamRCSnow()
        Const DATF = 52, RESF = 282
        Dim r = Import("obratra_import_beam_rc_snow.txt", Sub(m) m.RunBeamRC())(0)
        ' The snow line replaces the long-term forces and the seismic ones are cleared.
        Assert.Equal(168.0, r.F(DATF, 3), 2)
        Assert.Equal(0.0, r.F(DATF, 7))
        Assert.InRange(r.F(RESF, 6), 0.1, 1.0)
    End Sub

    <Fact>
    Public Sub BeamS()
        Const DATF1 = 52, DATF2 = 176, RESF = 304
        Dim recs = Import("obratra_import_beam_s.txt", Sub(m) m.RunBeamS())
        Dim r = recs(0)
        Assert.Equal("2G1", r.Text(0, 22))
        Assert.Equal("C1", r.Text(610, 5))
        Assert.Equal(7.2, r.F(DATF1, 0), 3)
        Assert.Equal(500.0, r.F(DATF2, 0))
        ' Short-term moment at the left end: long-term 135 plus seismic 210, in t.
        Assert.Equal(kn_to_t(345), r.F(RESF, 9), 3)
        FirstOkLastNg(recs)
    End Sub

    <Fact>
    Public Sub BeamSSnow()
        Const DATF1 = 52, RESF = 304
        Dim r = Import("obratra_import_beam_s_snow.txt", Sub(m) m.RunBeamS())(0)
        Assert.Equal(160.0, r.F(DATF1, 6), 2)
        Assert.Equal(0.0, r.F(DATF1, 9))
        Assert.InRange(r.F(RESF, 21), 0.1, 1.0)
    End Sub

    <Fact>
    Public Sub BeamSRC()
        ' resf(i, j) holds 29 values per section.
        Const DATF1 = 52, RESF = 344
        Dim recs = Import("obratra_import_beam_src.txt", Sub(m) m.RunBeamSRC())
        Dim r = recs(0)
        Assert.Equal("2G1", r.Text(0, 22))
        Assert.Equal("C1", r.Text(1050, 5))
        Assert.Equal(8.0, r.F(DATF1, 7), 3)
        ' Short-term moment at the left end, resf(0, 1): 250 + (420 - 105 * 0.45), the seismic
        ' moment taken to the face of the column.
        Assert.Equal(622.75, r.F(RESF, 1), 1)
        FirstOkLastNg(recs)
    End Sub

    <Fact>
    Public Sub BeamSRCSnow()
        Const DATF1 = 52
        Dim r = Import("obratra_import_beam_src_snow.txt", Sub(m) m.RunBeamSRC())(0)
        Assert.Equal(285.0, r.F(DATF1, 3), 2)
        Assert.Equal(0.0, r.F(DATF1, 4))
    End Sub

    <Fact>
    Public Sub ColRC()
        ' Column head, then column foot.
        Const DATF1 = 52, DATF2 = 272
        Dim recs = Import("obratra_import_col_rc.txt", Sub(m) m.RunColRC())
        Dim r = recs(0)
        Assert.Equal("1C1", r.Text(0, 22))
        Assert.Equal(1250.0, r.F(DATF1, 3))
        Assert.Equal(360.0, r.F(DATF2, 6))
        ' Cover 4.0 cm, hoop D10 and main bar D22: dt = 4.0 + 0.1 * (11 + 12.5).
        Assert.Equal(6.35, r.F(DATF1, 2), 2)
        FirstOkLastNg(recs)
    End Sub

    ' The second member made invalid (Fc 0, or a zero size or length): the check refuses it, it is
    ' not counted, and the third member takes its record.
    <Theory>
    <InlineData("beam_rc", "RunBeamRC", 12, "0 0 24 24", "0 0 0 24", "RG1")>
    <InlineData("beam_s", "RunBeamS", 12, "600 0 0", "0 0 0", "RG1")>
    <InlineData("beam_src", "RunBeamSRC", 16, "0 0 24 24", "0 0 0 24", "RG1")>
    <InlineData("col_rc", "RunColRC", 16, " 24 ", " 0 ", "2C1")>
    <InlineData("col_s", "RunColS", 11, "30 0 3.6", "30 0 0", "2C1")>
    <InlineData("col_src", "RunColSRC", 19, " 24 ", " 0 ", "2C1")>
    <InlineData("wall_rc", "RunWallRC", 9, " 24 ", " 0 ", "W3")>
    <InlineData("wall_src", "RunWallSRC", 16, " 24 ", " 0 ", "W3")>
    <InlineData("panel_rc", "RunPanelRC", 10, " 24 ", " 0 ", "JR-C2")>
    Public Sub LeavesOutAMemberItsCheckRefuses(ByVal kind As String, ByVal run As String, ByVal line As Integer,
                                               ByVal value As String, ByVal invalid As String, ByVal third As String)
        AtRepoRoot()
        Dim wrk As String = Nothing
        Modal.Run(Sub() wrk = ImportSample(dir, kind, Sub(m) CallByName(m, run, CallType.Method), edit:=
            Sub(l)
                Assert.Contains(value, l(line))
                l(line) = l(line).Replace(value, invalid)
                ' An RC or SRC column gives the concrete on the line of each direction.
                If kind.StartsWith("col_") And kind <> "col_s" Then l(line + 2) = l(line)
            End Sub))
        Dim all() As Byte = File.ReadAllBytes(wrk)
        Assert.Equal(3, counter)
        Assert.Equal(3 * datsize, all.Length)
        Assert.Equal(third, New Rec(all.Skip(datsize).ToArray()).Text(0, 22))
    End Sub

    <Fact>
    Public Sub ColRCSnow()
        Const DATF1 = 52, DATF2 = 272
        Dim r = Import("obratra_import_col_rc_snow.txt", Sub(m) m.RunColRC())(0)
        Assert.Equal(1420.0, r.F(DATF1, 3))
        Assert.Equal(1460.0, r.F(DATF2, 3))
    End Sub

    <Fact>
    Public Sub ColS()
        ' A section code follows err_index, so the fields start two bytes later.
        Const DATF1 = 54, DATF2 = 218, RESF1 = 286
        Dim recs = Import("obratra_import_col_s.txt", Sub(m) m.RunColS())
        Dim r = recs(0)
        Assert.Equal("1C1", r.Text(0, 22))
        Assert.Equal(3.6, r.F(DATF1, 0), 3)
        Assert.Equal(350.0, r.F(DATF2, 0))
        ' Axial force of the first short-term case: 850 + 110, in t.
        Assert.Equal(kn_to_t(960), r.F(RESF1, 2), 3)
        FirstOkLastNg(recs)
    End Sub

    <Fact>
    Public Sub ColSSnow()
        Const DATF1 = 54
        Dim r = Import("obratra_import_col_s_snow.txt", Sub(m) m.RunColS())(0)
        ' Only entries 1 to 5 come from the snow line; the seismic moments stay.
        Assert.Equal(980.0, r.F(DATF1, 3))
        Assert.Equal(200.0, r.F(DATF1, 11))
    End Sub

    <Fact>
    Public Sub ColSRC()
        ' resf1(i, j) holds 40 values per direction.
        Const DATF2 = 412, RESF1 = 576
        Dim recs = Import("obratra_import_col_src.txt", Sub(m) m.RunColSRC())
        Dim r = recs(0)
        Assert.Equal("1C1", r.Text(0, 22))
        Assert.Equal(450.0, r.F(DATF2, 0))
        ' N + NE of the column head in X, resf1(0, 1).
        Assert.Equal(2050.0, r.F(RESF1, 1), 0)
        FirstOkLastNg(recs)
    End Sub

    <Fact>
    Public Sub ColSRCSnow()
        Const DATF11 = 52, DATF12 = 232
        Dim r = Import("obratra_import_col_src_snow.txt", Sub(m) m.RunColSRC())(0)
        Assert.Equal(2050.0, r.F(DATF11, 3))
        Assert.Equal(2090.0, r.F(DATF12, 3))
    End Sub

    <Fact>
    Public Sub WallRC()
        Const DATF = 52, RESF = 204
        Dim recs = Import("obratra_import_wall_rc.txt", Sub(m) m.RunWallRC())
        Dim r = recs(0)
        Assert.Equal("W1", r.Text(0, 22))
        Assert.Equal(1.5, r.F(DATF, 11))
        ' Wall length with half of each boundary column: 100 * 6.0 + 30 + 30.
        Assert.Equal(660.0, r.F(RESF, 4), 2)
        FirstOkLastNg(recs)
    End Sub

    <Fact>
    Public Sub WallSRC()
        Const RESF = 272
        Dim recs = Import("obratra_import_wall_src.txt", Sub(m) m.RunWallSRC())
        Dim r = recs(0)
        Assert.Equal("W1", r.Text(0, 22))
        ' Wall length with and without half of each column, in mm.
        Assert.Equal(6700.0, r.F(RESF, 16), 1)
        Assert.Equal(5300.0, r.F(RESF, 17), 1)
        FirstOkLastNg(recs)
    End Sub

    <Fact>
    Public Sub WallOpen()
        Const RESF = 172
        Dim recs = Import("obratra_import_wall_open.txt", Sub(m) m.RunWallOpen())
        Dim r = recs(0)
        Assert.Equal("W1-O1", r.Text(0, 22))
        ' l + (cl + cr) / 2 in mm, and Qd = 400 * 1.5.
        Assert.Equal(6600.0, r.F(RESF, 0), 1)
        Assert.Equal(600.0, r.F(RESF, 1), 1)
        FirstOkLastNg(recs)
    End Sub

    <Fact>
    Public Sub PanelRC()
        Const RESF = 232
        Dim recs = Import("obratra_import_panel_rc.txt", Sub(m) m.RunPanelRC())
        Dim r = recs(0)
        Assert.Equal("J2-C2", r.Text(0, 22))
        ' Cross joint: kappa 10; bj = 40 + 2 * min((60 - 40) / 4, 60 / 4).
        Assert.Equal(10.0, r.F(RESF, 14))
        Assert.Equal(50.0, r.F(RESF, 9), 2)
        FirstOkLastNg(recs)
    End Sub

    <Fact>
    Public Sub Brace()
        Const RESF = 102
        Dim recs = Import("obratra_import_brace.txt", Sub(m) m.RunBrace())
        Dim r = recs(0)
        Assert.Equal("V1", r.Text(0, 22))
        ' Nd / (Ae * F) with SS400.
        Assert.Equal(90 / t_to_kn(5.37! * stl_f(0)), r.F(RESF, 1), 3)
        FirstOkLastNg(recs)
    End Sub

    <Fact>
    Public Sub BaseS()
        ' A section code follows err_index, so the fields start two bytes later.
        Const RESF1 = 376
        Dim recs = Import("obratra_import_base_s.txt", Sub(m) m.RunBaseS())
        Dim r = recs(0)
        Assert.Equal("1C1", r.Text(0, 22))
        ' At N = 850 + 110 the M-N line from (0, 140) to (1500, 260) allows 140 + 120 * 960 / 1500,
        ' against M = 10 + 120.
        Assert.Equal(216.8, r.F(RESF1, 1), 1)
        Assert.Equal(130.0, r.F(RESF1, 2), 1)
        FirstOkLastNg(recs)
    End Sub

End Class
