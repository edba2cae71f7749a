Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.Drawing.Text

''' <summary>
''' Print engine of the check programs: one record is one block of pr_xw columns by pr_yw lines,
''' laid out across and down the sheet.
''' </summary>
Partial Module ModMat

    ' "" until the first pr_init picks an installed font; set_env may name one from the launch file.
    Public pr_font_name As String = ""
    Public pr_font_size1 As Single = 9
    Public line_h As Single
    Public chrx As Single
    Public pr_xw As Integer
    Public pr_yw As Integer
    Public pr_xn As Integer
    Public pr_yn As Integer
    Public origin_x As Single
    Public origin_y As Single
    Public cur_x As Single
    Public cur_y As Single
    Public pr_page_count As Integer
    Public pr_data_count As Integer
    Public max_page As Integer

    '-- 用紙の余白（1/100インチ）と、ブロック列の間隔（文字数）
    Private Const PR_MARGIN As Single = 50
    Private Const PR_GAP As Integer = 4
    Private pr_w As Single
    Private pr_ps As Boolean

    ''' <summary>
    ''' Once per job, with the whole sheet (PageBounds): measures the font with g, sets the margins
    ''' and counts the pr_xw by pr_yw blocks that fit across (pr_xn) and down (pr_yn). A sheet too
    ''' small gives 0, which stops the job.
    ''' </summary>
    Public Sub pr_init(ByVal g As Graphics, ByVal w As Integer, ByVal h As Integer)
        '-- 半角が１桁、全角が２桁に揃う固定ピッチのフォントでなければ、入っているものから選ぶ
        If pr_font_name = "" OrElse Not pr_font_fixed(g, pr_font_name) Then pr_font_name = pr_font_find(g)

        Dim f As New Font(pr_font_name, pr_font_size1)
        chrx = g.MeasureString("0000000000", f, PointF.Empty, StringFormat.GenericTypographic).Width / 10
        line_h = f.GetHeight(100)
        f.Dispose()
        pr_ps = g.VisibleClipBounds.IsEmpty

        '-- 最初の行は頁の見出し
        pr_w = w
        origin_x = PR_MARGIN
        origin_y = PR_MARGIN + 2 * line_h
        pr_xn = Math.Max(0, Int((w - 2 * PR_MARGIN + PR_GAP * chrx) / ((pr_xw + PR_GAP) * chrx)))
        pr_yn = Math.Max(0, Int((h - origin_y - PR_MARGIN) / (pr_yw * line_h)))
    End Sub

    ' True when ten half-width characters and five full-width ones take the same width.
    Private Function pr_font_fixed(ByVal g As Graphics, ByVal name As String) As Boolean
        Dim f As New Font(name, pr_font_size1)
        Dim sf As StringFormat = StringFormat.GenericTypographic
        Dim w0 As Single = g.MeasureString("0000000000", f, PointF.Empty, sf).Width
        Dim ok As Boolean = True
        For Each s As String In New String() {"iiiiiiiiii", "WWWWWWWWWW", "部材断面検"}
            If Math.Abs(g.MeasureString(s, f, PointF.Empty, sf).Width - w0) > w0 / 40 Then ok = False
        Next
        f.Dispose()
        Return ok
    End Function

    ' The first installed family (by name) that passes pr_font_fixed, else the generic monospace.
    Private Function pr_font_find(ByVal g As Graphics) As String
        Dim names As New List(Of String)
        For Each ff As FontFamily In New InstalledFontCollection().Families
            If ff.IsStyleAvailable(FontStyle.Regular) Then names.Add(ff.Name)
        Next
        names.Sort(StringComparer.Ordinal)
        For Each n As String In names
            If pr_font_fixed(g, n) Then Return n
        Next
        Return FontFamily.GenericMonospace.Name
    End Function

    ''' <summary>
    ''' Starts a sheet: the job name and the page number on the header line above origin_y.
    ''' </summary>
    Public Sub pr_page(ByVal g As Graphics, ByVal page As Integer)
        Dim f As New Font(pr_font_name, pr_font_size1)
        Dim s As String = "- " & page & " -"
        pr_text(g, f, origin_x, PR_MARGIN, job_name)
        pr_text(g, f, pr_w - PR_MARGIN - Len(s) * chrx, PR_MARGIN, s)
        f.Dispose()
    End Sub

    ''' <summary>
    ''' Moves cur_x/cur_y to the block slot in column col (0, 1 ...) and row row of the sheet.
    ''' </summary>
    Public Sub pr_set_info(ByVal col As Integer, ByVal row As Integer)
        cur_x = origin_x + col * (pr_xw + PR_GAP) * chrx
        cur_y = origin_y + row * pr_yw * line_h
    End Sub

    ''' <summary>
    ''' Draws s at line row, character column c1 of the current block (full-width takes 2 columns).
    ''' </summary>
    Public Sub pr_print1(ByVal g As Graphics, ByVal f As Font, ByVal row As Single, ByVal c1 As Single, ByVal s1 As String)
        pr_text(g, f, cur_x + c1 * chrx, cur_y + row * line_h, s1)
    End Sub

    ' Mono's PostScript printer surface (the one Graphics whose VisibleClipBounds is empty) draws
    ' text 100/72 too large and too far out; scaled by 0.72 it lands where the rules do, with the
    ' advance that MeasureString gave for chrx.
    Private Sub pr_text(ByVal g As Graphics, ByVal f As Font, ByVal x As Single, ByVal y As Single, ByVal s As String)
        Dim st As GraphicsState = g.Save()
        If pr_ps Then g.ScaleTransform(0.72, 0.72)
        g.DrawString(s, f, Brushes.Black, x, y, StringFormat.GenericTypographic)
        g.Restore(st)
    End Sub

    Public Sub pr_print2(ByVal g As Graphics, ByVal f As Font, ByVal row As Single, ByVal c1 As Single, ByVal s1 As String, ByVal c2 As Single, ByVal s2 As String)
        pr_print1(g, f, row, c1, s1)
        pr_print1(g, f, row, c2, s2)
    End Sub

    Public Sub pr_print3(ByVal g As Graphics, ByVal f As Font, ByVal row As Single, ByVal c1 As Single, ByVal s1 As String, ByVal c2 As Single, ByVal s2 As String, ByVal c3 As Single, ByVal s3 As String)
        pr_print2(g, f, row, c1, s1, c2, s2)
        pr_print1(g, f, row, c3, s3)
    End Sub

    Public Sub pr_print4(ByVal g As Graphics, ByVal f As Font, ByVal row As Single, ByVal c1 As Single, ByVal s1 As String, ByVal c2 As Single, ByVal s2 As String, ByVal c3 As Single, ByVal s3 As String, ByVal c4 As Single, ByVal s4 As String)
        pr_print3(g, f, row, c1, s1, c2, s2, c3, s3)
        pr_print1(g, f, row, c4, s4)
    End Sub

    Public Sub pr_print5(ByVal g As Graphics, ByVal f As Font, ByVal row As Single, ByVal c1 As Single, ByVal s1 As String, ByVal c2 As Single, ByVal s2 As String, ByVal c3 As Single, ByVal s3 As String, ByVal c4 As Single, ByVal s4 As String, ByVal c5 As Single, ByVal s5 As String)
        pr_print4(g, f, row, c1, s1, c2, s2, c3, s3, c4, s4)
        pr_print1(g, f, row, c5, s5)
    End Sub

    ''' <summary>
    ''' A rule between two points of the current block; style is a DashStyle (0 solid).
    ''' </summary>
    Public Sub pr_line(ByVal g As Graphics, ByVal x1 As Single, ByVal y1 As Single, ByVal x2 As Single, ByVal y2 As Single, ByVal style As Integer, ByVal width As Integer)
        Dim p As New Pen(Color.Black, width)
        p.DashStyle = CType(style, DashStyle)
        g.DrawLine(p, cur_x + x1, cur_y + y1, cur_x + x2, cur_y + y2)
        p.Dispose()
    End Sub

    ''' <summary>
    ''' The frame of the current block, from corner (x1, y1) to corner (x2, y2).
    ''' </summary>
    Public Sub pr_box(ByVal g As Graphics, ByVal x1 As Single, ByVal y1 As Single, ByVal x2 As Single, ByVal y2 As Single, ByVal width As Integer)
        Dim p As New Pen(Color.Black, width)
        g.DrawRectangle(p, cur_x + x1, cur_y + y1, x2 - x1, y2 - y1)
        p.Dispose()
    End Sub

End Module
