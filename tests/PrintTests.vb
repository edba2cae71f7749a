Imports System.Drawing
Imports System.Drawing.Printing
Imports ObraTra

''' <summary>
''' The print engine of ModMat (pr_init, pr_page, pr_set_info, pr_print*, pr_line, pr_box) drawn
''' into bitmaps at 100 dpi, so one pixel is one page unit (1/100 inch) as on a printer.
''' </summary>
Public Class PrintTests

    Private Const A4W As Integer = 827, A4H As Integer = 1169

    Private Shared Function Sheet(ByVal w As Integer, ByVal h As Integer, ByRef bmp As Bitmap) As Graphics
        bmp = New Bitmap(w, h)
        bmp.SetResolution(100, 100)
        Dim g As Graphics = Graphics.FromImage(bmp)
        g.Clear(Color.White)
        Return g
    End Function

    ' Dark pixels on the horizontal line y between x1 and x2 (on either pixel row it touches).
    Private Shared Function Ink(ByVal bmp As Bitmap, ByVal x1 As Single, ByVal x2 As Single, ByVal y As Single) As Integer
        Dim n As Integer = 0
        For x As Integer = CInt(x1) To CInt(x2)
            If Math.Min(bmp.GetPixel(x, CInt(Math.Floor(y))).GetBrightness(), bmp.GetPixel(x, CInt(Math.Ceiling(y))).GetBrightness()) < 0.5 Then n += 1
        Next
        Return n
    End Function

    <Fact>
    Public Sub BlocksAcrossAndDownTheSheet()
        Dim bmp As Bitmap = Nothing
        ModMat.pr_font_name = "" : ModMat.pr_font_size1 = 9
        ModMat.pr_xw = 90 : ModMat.pr_yw = 22

        ' A4 portrait takes one column of blocks, A3 landscape two.
        ModMat.pr_init(Sheet(A4W, A4H, bmp), A4W, A4H)
        Assert.Equal(1, ModMat.pr_xn)
        Dim w As Integer = 1654, h As Integer = A4H
        ModMat.pr_init(Sheet(w, h, bmp), w, h)
        Assert.Equal(2, ModMat.pr_xn)
        Assert.True(ModMat.pr_yn >= 2)

        ' Block n goes down column (n-1)\pr_yn; every block stays inside the margins and clear of
        ' the one before it, and one more row would cross the bottom margin.
        Dim m As Single = ModMat.origin_x, bw As Single = ModMat.pr_xw * ModMat.chrx, bh As Single = ModMat.pr_yw * ModMat.line_h
        Dim lastRight As Single = 0, lastBottom As Single = 0
        For n As Integer = 1 To ModMat.pr_xn * ModMat.pr_yn
            ModMat.pr_set_info((n - 1) \ ModMat.pr_yn, (n - 1) Mod ModMat.pr_yn)
            If (n - 1) Mod ModMat.pr_yn = 0 Then
                Assert.Equal(ModMat.origin_y, ModMat.cur_y)
                Assert.True(ModMat.cur_x >= lastRight)
            Else
                Assert.True(ModMat.cur_y >= lastBottom)
            End If
            Assert.True(ModMat.cur_x + bw <= w - m And ModMat.cur_y + bh <= h - m)
            lastRight = ModMat.cur_x + bw : lastBottom = ModMat.cur_y + bh
        Next
        ModMat.pr_set_info(0, ModMat.pr_yn)
        Assert.True(ModMat.cur_y + bh > h - m)

        ' A sheet narrower or shorter than one block gives 0, and the form's PrintPage stops.
        ModMat.pr_init(Sheet(400, A4H, bmp), 400, A4H)
        Assert.Equal(0, ModMat.pr_xn)
        ModMat.pr_init(Sheet(A4W, 200, bmp), A4W, 200)
        Assert.Equal(0, ModMat.pr_yn)

        Dim f As New frmBeamRC
        f.ext_def()
        ModMat.pr_page_count = 1 : ModMat.pr_data_count = 1
        Dim e As New PrintPageEventArgs(Sheet(A4W, 200, bmp), New Rectangle(0, 0, A4W, 200), New Rectangle(0, 0, A4W, 200), Nothing)
        e.HasMorePages = True
        Invoke(f, "PrintDocument1_PrintPage", f, e)
        Assert.Equal(0, ModMat.pr_page_count)
        Assert.Equal(0, ModMat.pr_data_count)
        Assert.False(e.HasMorePages)
        f.Dispose()
    End Sub

    <Fact>
    Public Sub FontIsFixedPitchAndMeasured()
        Dim bmp As Bitmap = Nothing
        Dim g As Graphics = Sheet(A4W, A4H, bmp)
        ' A launch file may name a Windows font that this machine lacks; pr_init replaces it.
        ModMat.pr_font_name = "ＭＳ ゴシック" : ModMat.pr_font_size1 = 9
        ModMat.pr_xw = 76 : ModMat.pr_yw = 10
        ModMat.pr_init(g, A4W, A4H)
        Assert.NotEqual("ＭＳ ゴシック", ModMat.pr_font_name)

        Dim f As New Font(ModMat.pr_font_name, ModMat.pr_font_size1)
        Dim sf As StringFormat = StringFormat.GenericTypographic
        Assert.Equal(f.GetHeight(100), ModMat.line_h, 2)
        For Each s As String In New String() {"0000000000", "iiiiiiiiii", "WWWWWWWWWW", "部材断面検"}
            Assert.Equal(10 * ModMat.chrx, g.MeasureString(s, f, PointF.Empty, sf).Width, 0)
        Next

        ' A font that fits is kept.
        Dim fit As String = ModMat.pr_font_name
        ModMat.pr_init(g, A4W, A4H)
        Assert.Equal(fit, ModMat.pr_font_name)
    End Sub

    <Fact>
    Public Sub PageDrawnThroughBeamRC()
        Dim bmp As Bitmap = Nothing
        Dim g As Graphics = Sheet(A4W, A4H, bmp)
        Dim f As New frmBeamRC
        f.ext_def()
        ModMat.pr_font_name = "" : ModMat.pr_font_size1 = 9
        ModMat.job_name = "梁の設計(RC)" : ModMat.snow_case = 0
        ModMat.pr_init(g, A4W, A4H)
        Assert.Equal(1, ModMat.pr_xn)
        Assert.True(ModMat.pr_yn >= 2)

        ' Two blocks as beam_180 places them: the first at the origin, the next one row down.
        ModMat.cur_x = ModMat.origin_x : ModMat.cur_y = ModMat.origin_y
        ModMat.pr_page(g, 1)
        For n As Integer = 0 To 1
            Dim datf(44) As Single, dati(24) As Integer, resf(72) As Single, opt(9) As Integer, ud(2) As Integer, kei(10) As Integer
            Invoke(f, "beam_181", g, datf, dati, resf, opt, ud, "G" & (n + 1), "L", "R", kei)
            ModMat.pr_set_info(0, n + 1)
        Next
        bmp.Save(Path.Combine(Path.GetTempPath(), "print_beamrc.png"))
        f.Dispose()

        Dim x1 As Single = ModMat.origin_x, x2 As Single = x1 + ModMat.pr_xw * ModMat.chrx
        For n As Integer = 0 To 1
            Dim top As Single = ModMat.origin_y + n * ModMat.pr_yw * ModMat.line_h
            ' Frame from line 1 to line pr_yw-1 across pr_xw columns; title on line 0.
            Assert.True(Ink(bmp, x1, x2, top + ModMat.line_h) > 0.95 * (x2 - x1))
            Assert.True(Ink(bmp, x1, x2, top + (ModMat.pr_yw - 1) * ModMat.line_h) > 0.95 * (x2 - x1))
            Assert.Equal(0, Ink(bmp, x1, x2, top + ModMat.pr_yw * ModMat.line_h - 2))
            Assert.True(Ink(bmp, x1 + 2 * ModMat.chrx, x1 + 4 * ModMat.chrx, top + ModMat.line_h / 2) > 0)
        Next
        ' Header line with the job name above the first block.
        Assert.True(Ink(bmp, x1, x1 + 10 * ModMat.chrx, ModMat.origin_y - 2 * ModMat.line_h + ModMat.line_h / 2) > 0)
    End Sub

    <Fact>
    Public Sub PreviewPrintGivesOKAndCloseCancel()
        ' preview_begin prints only when the preview window returns OK.
        For Each b As String In New String() {"btnPrint", "btnClose"}
            Dim res As DialogResult = DialogResult.None
            Dim f As New frmPreview
            Modal.Run(Sub() res = f.ShowDialog(),
                      Sub(w)
                          If TypeOf w Is frmPreview Then Click(w, b)
                      End Sub)
            Assert.Equal(If(b = "btnPrint", DialogResult.OK, DialogResult.Cancel), res)
            f.Dispose()
        Next
    End Sub

End Class
