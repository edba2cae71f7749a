Imports System.Reflection
Imports ObraTra

''' <summary>
''' Batch imports of 001 as MainModule runs them: a launch file from stubs/launch (calc_stat 0), one
''' frmMain Run sub, then the work file read back through the form's own record reader. Each export
''' file in stubs/data holds four members, the last one NG.
''' </summary>
Public Class Import001Tests

    ' Sets the globals from the launch file, runs the import and returns every record of the work
    ' file as the arguments of the form's *_ref call, by parameter name, plus err_index.
    Private Shared Function Import(ByVal launch As String, ByVal run As Action(Of frmMain), ByVal form As Form, ByVal refName As String) As List(Of Dictionary(Of String, Object))
        Dim root As String = AppDomain.CurrentDomain.BaseDirectory
        Do Until Directory.Exists(Path.Combine(root, "stubs"))
            root = Path.GetDirectoryName(root.TrimEnd(Path.DirectorySeparatorChar))
        Loop
        Directory.SetCurrentDirectory(root)
        Assert.Equal(0, set_env("stubs/launch/" & launch))
        If File.Exists(FilWrk) Then File.Delete(FilWrk)
        mode = 0
        run(New frmMain)

        CallByName(form, "ext_def", CallType.Method)
        Dim recs As New List(Of Dictionary(Of String, Object))
        Dim m As MethodInfo = form.GetType().GetMethod(refName, BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic)
        Dim ps() As ParameterInfo = m.GetParameters()
        FileOpen(1, FilWrk, OpenMode.Binary, OpenAccess.Read)
        Try
            For n As Integer = 1 To CInt((FileLen(FilWrk) + 10) \ datsize)
                Dim args(ps.Length - 1) As Object
                For i As Integer = 0 To ps.Length - 1
                    Dim t As Type = ps(i).ParameterType
                    If t.IsByRef Then t = t.GetElementType()
                    If t.IsArray Then
                        If t.GetArrayRank() = 1 Then
                            args(i) = Array.CreateInstance(t.GetElementType(), 200)
                        Else
                            args(i) = Array.CreateInstance(t.GetElementType(), 10, 100)
                        End If
                    ElseIf t Is GetType(String) Then
                        args(i) = ""
                    Else
                        args(i) = n
                    End If
                Next
                m.Invoke(form, args)
                Dim r As New Dictionary(Of String, Object)
                For i As Integer = 0 To ps.Length - 1
                    r(ps(i).Name) = args(i)
                Next
                r("title") = Trim(CStr(r("title")))
                r("err_index") = CType(form.GetType().GetField("err_index", BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic).GetValue(form), Integer()).Clone()
                recs.Add(r)
            Next
        Finally
            FileClose(1)
        End Try
        Assert.Equal(4, counter)
        Assert.Equal(4, recs.Count)
        Return recs
    End Function

    ' The first member passes every check and the last one fails at least one.
    Private Shared Sub FirstOkLastNg(ByVal recs As List(Of Dictionary(Of String, Object)))
        Assert.All(CType(recs(0)("err_index"), Integer()), Sub(e) Assert.Equal(0, e))
        Assert.Contains(CType(recs(3)("err_index"), Integer()), Function(e) e > 0)
    End Sub

    Private Shared Function F(ByVal r As Dictionary(Of String, Object), ByVal name As String, ByVal i As Integer) As Single
        Return CType(r(name), Single())(i)
    End Function

    Private Shared Function F2(ByVal r As Dictionary(Of String, Object), ByVal name As String, ByVal i As Integer, ByVal j As Integer) As Single
        Return CType(r(name), Single(,))(i, j)
    End Function

    <Fact>
    Public Sub BeamRC()
        Dim recs = Import("obratra_import_beam_rc.txt", Sub(m) m.RunBeamRC(), New frmBeamRC, "beam_ref")
        Dim r = recs(0)
        Assert.Equal("2G1", r("title"))
        Assert.Equal("C1", Trim(CStr(r("l_name"))))
        Assert.Equal("C2", Trim(CStr(r("r_name"))))
        Assert.Equal(7.0!, F(r, "datf", 8), 3)
        ' Seismic moment at the left face: 230 - 66 * 0.35. Top bars 4 + 2 D22 over stirrup D10 at
        ' cover 4.0 give dt = (4 * 6.35 + 2 * 12.15) / 6 and pt = 6 * 3.87 / (40 * (70 - dt)).
        Assert.Equal(206.9!, F(r, "datf", 4), 1)
        Assert.Equal(8.283!, F(r, "datf", 2), 2)
        Assert.Equal(0.009406!, F(r, "resf", 2), 5)
        FirstOkLastNg(recs)
    End Sub

    <Fact>
    Public Sub BeamRCSnow()
        Dim recs = Import("obratra_import_beam_rc_snow.txt", Sub(m) m.RunBeamRC(), New frmBeamRC, "beam_ref")
        ' The snow line replaces the long-term forces and the seismic ones are cleared.
        Assert.Equal(168.0!, F(recs(0), "datf", 3), 2)
        Assert.Equal(0.0!, F(recs(0), "datf", 7))
        Assert.InRange(F(recs(0), "resf", 6), 0.1!, 1.0!)
    End Sub

    <Fact>
    Public Sub BeamS()
        Dim recs = Import("obratra_import_beam_s.txt", Sub(m) m.RunBeamS(), New frmBeamS, "beam_ref")
        Dim r = recs(0)
        Assert.Equal("2G1", r("title"))
        Assert.Equal(7.2!, F(r, "datf1", 0), 3)
        Assert.Equal(500.0!, F2(r, "datf2", 0, 0))
        ' Short-term moment at the left end: long-term 135 plus seismic 210, in t.
        Assert.Equal(kn_to_t(345), F(r, "resf", 9), 3)
        FirstOkLastNg(recs)
    End Sub

    <Fact>
    Public Sub BeamSSnow()
        Dim recs = Import("obratra_import_beam_s_snow.txt", Sub(m) m.RunBeamS(), New frmBeamS, "beam_ref")
        Assert.Equal(160.0!, F(recs(0), "datf1", 6), 2)
        Assert.Equal(0.0!, F(recs(0), "datf1", 9))
        Assert.InRange(F(recs(0), "resf", 21), 0.1!, 1.0!)
    End Sub

    <Fact>
    Public Sub BeamSRC()
        Dim recs = Import("obratra_import_beam_src.txt", Sub(m) m.RunBeamSRC(), New frmBeamSRC, "beam_ref")
        Dim r = recs(0)
        Assert.Equal("2G1", r("title"))
        Assert.Equal("C1", Trim(CStr(r("l_name"))))
        Assert.Equal(8.0!, F(r, "datf1", 7), 3)
        ' Short-term moment at the left end: 250 + (420 - 105 * 0.45), the seismic moment taken to
        ' the face of the column.
        Assert.Equal(622.75!, F2(r, "resf", 0, 1), 1)
        FirstOkLastNg(recs)
    End Sub

    <Fact>
    Public Sub BeamSRCSnow()
        Dim recs = Import("obratra_import_beam_src_snow.txt", Sub(m) m.RunBeamSRC(), New frmBeamSRC, "beam_ref")
        Assert.Equal(285.0!, F(recs(0), "datf1", 3), 2)
        Assert.Equal(0.0!, F(recs(0), "datf1", 4))
    End Sub

    <Fact>
    Public Sub ColRC()
        Dim recs = Import("obratra_import_col_rc.txt", Sub(m) m.RunColRC(), New frmColRC, "col_ref")
        Dim r = recs(0)
        Assert.Equal("1C1", r("title"))
        Assert.Equal(1250.0!, F(r, "datf1", 3))
        Assert.Equal(360.0!, F(r, "datf2", 6))
        ' Cover 4.0 cm, hoop D10 and main bar D22: dt = 4.0 + 0.1 * (11 + 12.5).
        Assert.Equal(6.35!, F(r, "datf1", 2), 2)
        FirstOkLastNg(recs)
    End Sub

    <Fact>
    Public Sub ColRCSnow()
        Dim recs = Import("obratra_import_col_rc_snow.txt", Sub(m) m.RunColRC(), New frmColRC, "col_ref")
        Assert.Equal(1420.0!, F(recs(0), "datf1", 3))
        Assert.Equal(1460.0!, F(recs(0), "datf2", 3))
    End Sub

    <Fact>
    Public Sub ColS()
        Dim recs = Import("obratra_import_col_s.txt", Sub(m) m.RunColS(), New frmColS, "col_ref")
        Dim r = recs(0)
        Assert.Equal("1C1", r("title"))
        Assert.Equal(3.6!, F(r, "datf1", 0), 3)
        Assert.Equal(350.0!, F(r, "datf2", 0))
        ' Axial force of the first short-term case: 850 + 110, in t.
        Assert.Equal(kn_to_t(960), F(r, "resf1", 2), 3)
        FirstOkLastNg(recs)
    End Sub

    <Fact>
    Public Sub ColSSnow()
        Dim recs = Import("obratra_import_col_s_snow.txt", Sub(m) m.RunColS(), New frmColS, "col_ref")
        ' Only entries 1 to 5 come from the snow line; the seismic moments stay.
        Assert.Equal(980.0!, F(recs(0), "datf1", 3))
        Assert.Equal(200.0!, F(recs(0), "datf1", 11))
    End Sub

    <Fact>
    Public Sub ColSRC()
        Dim recs = Import("obratra_import_col_src.txt", Sub(m) m.RunColSRC(), New frmColSRC, "col_ref")
        Dim r = recs(0)
        Assert.Equal("1C1", r("title"))
        Assert.Equal(450.0!, F2(r, "datf2", 0, 0))
        ' N + NE of the column head in X.
        Assert.Equal(2050.0!, F2(r, "resf1", 0, 1), 0)
        FirstOkLastNg(recs)
    End Sub

    <Fact>
    Public Sub ColSRCSnow()
        Dim recs = Import("obratra_import_col_src_snow.txt", Sub(m) m.RunColSRC(), New frmColSRC, "col_ref")
        Assert.Equal(2050.0!, F(recs(0), "datf11", 3))
        Assert.Equal(2090.0!, F(recs(0), "datf12", 3))
    End Sub

    <Fact>
    Public Sub WallRC()
        Dim recs = Import("obratra_import_wall_rc.txt", Sub(m) m.RunWallRC(), New frmWallRC, "swall_ref")
        Dim r = recs(0)
        Assert.Equal("W1", r("title"))
        Assert.Equal(1.5!, F(r, "datf", 11))
        ' Wall length with half of each boundary column: 100 * 6.0 + 30 + 30.
        Assert.Equal(660.0!, F(r, "resf", 4), 2)
        FirstOkLastNg(recs)
    End Sub

    <Fact>
    Public Sub WallSRC()
        Dim recs = Import("obratra_import_wall_src.txt", Sub(m) m.RunWallSRC(), New frmWallSRC, "swall_ref")
        Dim r = recs(0)
        Assert.Equal("W1", r("title"))
        ' Wall length with half and without half of each column, in mm.
        Assert.Equal(6700.0!, F(r, "resf", 16), 1)
        Assert.Equal(5300.0!, F(r, "resf", 17), 1)
        FirstOkLastNg(recs)
    End Sub

    <Fact>
    Public Sub WallOpen()
        Dim recs = Import("obratra_import_wall_open.txt", Sub(m) m.RunWallOpen(), New frmWallOpen, "swall_ref")
        Dim r = recs(0)
        Assert.Equal("W1-O1", r("title"))
        ' l + (cl + cr) / 2 in mm, and Qd = 400 * 1.5.
        Assert.Equal(6600.0!, F(r, "resf", 0), 1)
        Assert.Equal(600.0!, F(r, "resf", 1), 1)
        FirstOkLastNg(recs)
    End Sub

    <Fact>
    Public Sub PanelRC()
        Dim recs = Import("obratra_import_panel_rc.txt", Sub(m) m.RunPanelRC(), New frmPanelRC, "panel_ref")
        Dim r = recs(0)
        Assert.Equal("J2-C2", r("title"))
        ' Cross joint: kappa 10; bj = 40 + 2 * min((60 - 40) / 4, 60 / 4).
        Assert.Equal(10.0!, F(r, "resf", 14))
        Assert.Equal(50.0!, F(r, "resf", 9), 2)
        FirstOkLastNg(recs)
    End Sub

    <Fact>
    Public Sub Brace()
        Dim recs = Import("obratra_import_brace.txt", Sub(m) m.RunBrace(), New frmBrace, "brace_ref")
        Dim r = recs(0)
        Assert.Equal("V1", r("title"))
        ' Nd / (Ae * F) with SS400.
        Assert.Equal(90 / t_to_kn(5.37! * stl_f(0)), F(r, "resf", 1), 3)
        FirstOkLastNg(recs)
    End Sub

    <Fact>
    Public Sub BaseS()
        Dim recs = Import("obratra_import_base_s.txt", Sub(m) m.RunBaseS(), New frmBaseS, "base_ref")
        Dim r = recs(0)
        Assert.Equal("1C1", r("title"))
        ' At N = 850 + 110 the M-N line from (0, 140) to (1500, 260) allows 140 + 120 * 960 / 1500,
        ' against M = 10 + 120.
        Assert.Equal(216.8!, F(r, "resf1", 1), 1)
        Assert.Equal(130.0!, F(r, "resf1", 2), 1)
        FirstOkLastNg(recs)
    End Sub

End Class
