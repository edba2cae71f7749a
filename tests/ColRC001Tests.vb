Imports ObraTra

''' <summary>
''' frmColRC.col_150: the RC column check of both column ends.
''' </summary>
Public Class ColRC001Tests

    ' One end of a 600 x 600 column with 4-D25 per face and 2-D10@100 hoops, Fc 24, forces in t
    ' and t･m (unit_si = 0): NL 100, ΔN 30, ML 20, ME 15, QL 8, QE 10, clear height 3 m.
    Private Shared Sub SetEnd(ByVal datf() As Single, ByVal dati() As Integer, ByVal ml As Single)
        For kk As Integer = 0 To 1
            datf(kk * 14 + 4) = 30
            datf(kk * 14 + 5) = ml
            datf(kk * 14 + 6) = 15
            datf(kk * 14 + 7) = 8
            datf(kk * 14 + 11) = 3
            datf(kk * 14 + 12) = 1.5F
            datf(kk * 14 + 13) = 1
            datf(32 + kk) = 10
            datf(46 + kk) = 0.2F
            dati(kk * 6) = 4
            dati(kk * 6 + 1) = 2
            dati(kk * 6 + 2) = 100
            dati(kk * 6 + 3) = 2
        Next
        datf(0) = 60 : datf(1) = 60 : datf(3) = 100
        datf(28) = 24 : datf(29) = 4
        dati(12) = 5 : dati(13) = 0
    End Sub

    Private Shared Sub SetGlobals(ByVal snow As Integer)
        snow_case = snow
        unit_si = 0 : unit_conv = 0 : user_mat = 0
        For i As Integer = 0 To 6
            bar_maru(i) = 0
        Next
        calc_opt1 = 0 : skip_tau = 0
        snow_opt1 = 0 : snow_opt2 = 0
    End Sub

    ' Runs col_150 on a fresh form with arrays sized as ext_def and the form fields size them;
    ' change, where given, then edits each end.
    Private Shared Function Check(ByVal ml As Single, ByVal spacing As Integer, ByRef resf1() As Single, ByRef datf1() As Single, ByRef err() As Integer,
                                  Optional ByVal change As Action(Of Single(), Integer()) = Nothing) As Integer
        Dim f As New frmColRC
        f.ext_def()
        datf1 = New Single(54) {}
        Dim datf2(54) As Single, dati1(22) As Integer, dati2(22) As Integer
        resf1 = New Single(41) {}
        Dim resf2(41) As Single, ud(1) As Integer, kei_mat(10) As Integer
        SetEnd(datf1, dati1, ml)
        SetEnd(datf2, dati2, ml)
        dati1(2) = spacing : dati2(2) = spacing
        If change IsNot Nothing Then
            change(datf1, dati1)
            change(datf2, dati2)
        End If
        Dim ret As Integer = f.col_150(datf1, datf2, dati1, dati2, resf1, resf2, ud, kei_mat)
        err = CType(Fld(f, "err_index"), Integer())
        f.Dispose()
        Return ret
    End Function

    <Fact>
    Public Sub LongTermBendingMatchesHandCalculation()
        SetGlobals(0)
        Dim resf1() As Single = Nothing, datf1() As Single = Nothing, err() As Integer = Nothing
        Assert.Equal(1, Check(20, 100, resf1, datf1, err))
        ' dt = 4 + 0.1·(11 + 28/2) = 6.5 cm; pt = 4·5.07/(60·60) = 0.005633, n = 15, fc = 240/3,
        ' ft = 2000. N = 100 t lies between the balance loads 24.0 t and 168.3 t (case 2):
        ' x = 100000/288000 - 0.169 + √((0.169 - 0.347222)² + 0.169) = 0.62629,
        ' Ma = 80·216000·(0.33x³ + (2x² - 2x + 2z0² - 2z0 + 1)·n·pt)/x + (0.5 - x)·100000·60
        '    = 22.69 t･m, ML/Ma = 20/22.69 = 0.882.
        Assert.Equal(6.5F, datf1(2), 3)
        Assert.Equal(22.69F, resf1(3), 1)
        Assert.InRange(resf1(6), 0.879F, 0.885F)
        ' Short term: N + ΔN = 130, N - ΔN = 70, M + ΔM = 35 against 2/3·Fc and the short ft.
        Assert.Equal(130.0F, resf1(0), 3)
        Assert.Equal(70.0F, resf1(1), 3)
        Assert.Equal(35.0F, resf1(2), 3)
        Assert.All(err, Sub(e) Assert.Equal(0, e))
    End Sub

    <Fact>
    Public Sub NgMemberIsCounted()
        SetGlobals(0)
        Dim resf1() As Single = Nothing, datf1() As Single = Nothing, err() As Integer = Nothing
        ' ML 40 t･m exceeds Ma; hoops at 150 mm exceed the 100 mm limit.
        Assert.Equal(1, Check(40, 150, resf1, datf1, err))
        Assert.True(resf1(6) > 1)
        Assert.True(err(0) > 0)
        Assert.True(err(6) > 0)
    End Sub

    <Fact>
    Public Sub CircularColumnWithItsNeutralAxisPastTheCentre()
        SetGlobals(0)
        Dim resf1() As Single = Nothing, datf1() As Single = Nothing, err() As Integer = Nothing
        ' A 60 cm circle, Fc 70, 8-D25 a face, N 300 t.
        Assert.Equal(1, Check(20, 100, resf1, datf1, err,
                              Sub(d, i)
                                  d(0) = 0 : d(3) = 300 : d(28) = 70
                                  i(0) = 8 : i(6) = 8 : i(15) = 1
                              End Sub))
        ' Under N + ΔN = 330 t the compression zone passes the centre: the balance angle is 92.3°
        ' (acos of the axis depth over the radius), not 177.7°, so the short-term Ma is 66.8 t･m
        ' (70.1 with the wrong angle) and the ratio 0.52.
        Assert.Equal(66.8, resf1(4), 1)
        Assert.InRange(resf1(7), 0.52F, 0.53F)
    End Sub

    <Fact>
    Public Sub SnowCaseTakesTheSnowCheck()
        SetGlobals(1)
        Dim resf1() As Single = Nothing, datf1() As Single = Nothing, err() As Integer = Nothing
        Assert.Equal(1, Check(20, 100, resf1, datf1, err))
        ' The snow check is short term throughout (2/3·Fc) and leaves the short-term bending
        ' ratios, the ultimate moment and the design shear unset.
        Assert.True(resf1(3) > 22.69F * 1.2F)
        Assert.Equal(0.0F, resf1(7))
        Assert.Equal(0.0F, resf1(15))
        Assert.Equal(0.0F, datf1(44))
        SetGlobals(0)
    End Sub

End Class
