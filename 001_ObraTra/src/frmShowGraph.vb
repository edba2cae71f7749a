''' <summary>
''' Draws an M–N interaction graph into picGraph: three five-point curves read from mn_curve0,
''' mn_curve1 and mn_curve2, plus two cross markers from mn_stress. Each of these arrays is indexed
''' as (direction, point, component), where component 0 is plotted vertically as N and component 1
''' horizontally as M. The picGraph Paint handler and the copy link both call mn_draw, so the screen
''' and the clipboard bitmap come out the same. The direction radio buttons only force a repaint,
''' and mn_draw reads RadDirY itself to pick which direction to plot.
''' </summary>
Public Class frmShowGraph
    ''' <summary>
    ''' Highest point index, so each curve has MAX_POS + 1 = 5 points and the drawing code below
    ''' links points 0 to 4 with four segments.
    ''' </summary>
    Private Const MAX_POS As Integer = 4

    Private Sub mn_draw(ByRef g As Graphics)
        ' 指定されたグラフィックスに,グラフを描く
        Dim I As Integer, J As Integer, ICurve As Integer
        Dim X0 As Integer, Y0 As Integer, MMin As Single
        Dim MN_Grph(MAX_POS, 1) As Integer
        Dim MN_Graph0(MAX_POS, 1) As Single
        Dim MN_Graph1(MAX_POS, 1) As Single
        Dim MN_Graph2(MAX_POS, 1) As Single
        Dim BrushFont As SolidBrush
        Dim F As Font, P As Pen, CMax As Single, CMin As Single, CSize As Single
        Dim SWidth As Single, SHeight As Single, CSizeX As Integer, CSizeY As Integer
        Dim Width0 As Integer, Top0 As Integer, Width1 As Integer, Height1 As Integer
        Dim NX As Integer, NY As Integer, Str As String, Offset As Integer

        '=========== データの範囲を決める

        ICurve = 0
        ' The minimum and maximum start at zero, so the plotted range always includes M = 0 and N
        ' = 0 and both axes fall inside the plot area.
        CMin = 0 : CMax = 0 : CSize = 0
        ' The range is taken over both directions, so switching the radio button keeps the same
        ' scale and the curves can be compared.
        For ICurve = 0 To 1
            For I = 0 To MAX_POS
                If CMin > mn_curve0(ICurve, I, 0) Then CMin = mn_curve0(ICurve, I, 0)
                If CMin > mn_curve1(ICurve, I, 0) Then CMin = mn_curve1(ICurve, I, 0)
                If CMin > mn_curve2(ICurve, I, 0) Then CMin = mn_curve2(ICurve, I, 0)
                If CMax < mn_curve0(ICurve, I, 0) Then CMax = mn_curve0(ICurve, I, 0)
                If CMax < mn_curve1(ICurve, I, 0) Then CMax = mn_curve1(ICurve, I, 0)
                If CMax < mn_curve2(ICurve, I, 0) Then CMax = mn_curve2(ICurve, I, 0)
                If CSize < mn_curve0(ICurve, I, 1) Then CSize = mn_curve0(ICurve, I, 1)
                If CSize < mn_curve1(ICurve, I, 1) Then CSize = mn_curve1(ICurve, I, 1)
                If CSize < mn_curve2(ICurve, I, 1) Then CSize = mn_curve2(ICurve, I, 1)
            Next
        Next

        '=========== すべて表示するように変換比を決定する

        If Me.RadDirY.Checked = True Then
            ICurve = 1
        Else
            ICurve = 0
        End If
        For I = 0 To MAX_POS
            For J = 0 To 1
                MN_Graph0(I, J) = mn_curve0(ICurve, I, J)
                MN_Graph1(I, J) = mn_curve1(ICurve, I, J)
                MN_Graph2(I, J) = mn_curve2(ICurve, I, J)
            Next
        Next

        ' A margin of 20% of the picture width is kept on each side and at the top and bottom,
        ' measured from the width for both axes.
        CSizeX = Int(0.2 * Me.picGraph.Width)
        Width0 = CSizeX
        Width1 = Me.picGraph.Width - CSizeX
        CSizeY = CSizeX
        Height1 = Me.picGraph.Height - CSizeX

        ' MMin is never assigned and stays 0, so M spans 0 to CSize; e.g. a 500x400 box gives
        ' Width0 = 100, Width1 = 400, and with CSize = 200 SWidth = 1.5.
        SWidth = (Width1 - Width0) / (CSize - MMin)
        SHeight = (Height1 - CSizeY) / (CMax - CMin)

        ' Origin pixel: with the numbers above X0 = 400 - 1.5*200 = 100; with CMin = -50, CMax =
        ' 250 and Height1 = 300, SHeight ≈ 0.667 and Y0 ≈ 267, so N = CMin lands at 300 and N =
        ' CMax at 100.
        X0 = Width1 - SWidth * CSize
        Y0 = Height1 + SHeight * CMin

        g.Clear(Color.White)

        ' 第１カーブ表示

        For I = 0 To MAX_POS
            ' Screen y grows downward, so N is subtracted from Y0 while M is added to X0.
            MN_Grph(I, 0) = X0 + Int(SWidth * MN_Graph0(I, 1))
            MN_Grph(I, 1) = Y0 - Int(SHeight * MN_Graph0(I, 0))
        Next

        P = New Pen(Color.Black, 1)
        F = New Font("Tahoma", 8)
        BrushFont = New SolidBrush(Color.Black)
        NX = F.Height
        NY = NX \ 2

        ' A third of the margin is the length by which the axes extend past the data area.
        CSizeX = CSizeX \ 3
        g.DrawLine(P, X0, CSizeY - CSizeX, X0, Height1 + CSizeX)
        g.DrawLine(P, Width0 - CSizeX, Y0, Width1 + CSizeX, Y0)
        g.DrawString("M", F, BrushFont, CSng(Width1 + CSizeX + NY), CSng(Y0 - NY))
        g.DrawString("N", F, BrushFont, CSng(X0 - NY), CSng(CSizeY - CSizeX - NY - NX))

        P.Color = Color.Red
        g.DrawLine(P, MN_Grph(0, 0), MN_Grph(0, 1), MN_Grph(1, 0), MN_Grph(1, 1))
        g.DrawLine(P, MN_Grph(1, 0), MN_Grph(1, 1), MN_Grph(2, 0), MN_Grph(2, 1))
        g.DrawLine(P, MN_Grph(2, 0), MN_Grph(2, 1), MN_Grph(3, 0), MN_Grph(3, 1))
        g.DrawLine(P, MN_Grph(3, 0), MN_Grph(3, 1), MN_Grph(4, 0), MN_Grph(4, 1))

        BrushFont.Color = P.Color
        ' The middle point (index 2) is labelled with its M value, just to the right of the point.
        Str = Format(MN_Graph0(2, 1), "######0")
        g.DrawString(Str, F, BrushFont, CSng(MN_Grph(2, 0) + 4), CSng(MN_Grph(2, 1) - NY))

        BrushFont.Color = Color.Gray
        ' The end points are labelled with their N values. The text is placed to the left, about
        ' NY pixels per character, so it ends just before the point.
        Str = Format(MN_Graph0(0, 0), "######0")
        Offset = CInt(MN_Grph(0, 0) - NY * (Str.Length + 1))
        g.DrawString(Str, F, BrushFont, CSng(Offset), CSng(MN_Grph(0, 1) - NY))

        Str = Format(MN_Graph0(4, 0), "######0")
        Offset = CInt(MN_Grph(4, 0) - NY * (Str.Length + 1))
        g.DrawString(Str, F, BrushFont, CSng(Offset), CSng(MN_Grph(4, 1) - NY))

        '第２カーブ表示

        For I = 0 To MAX_POS
            MN_Grph(I, 0) = X0 + Int(SWidth * MN_Graph1(I, 1))
            MN_Grph(I, 1) = Y0 - Int(SHeight * MN_Graph1(I, 0))
        Next

        P.Color = Color.Blue
        g.DrawLine(P, MN_Grph(0, 0), MN_Grph(0, 1), MN_Grph(1, 0), MN_Grph(1, 1))
        g.DrawLine(P, MN_Grph(1, 0), MN_Grph(1, 1), MN_Grph(2, 0), MN_Grph(2, 1))
        g.DrawLine(P, MN_Grph(2, 0), MN_Grph(2, 1), MN_Grph(3, 0), MN_Grph(3, 1))
        g.DrawLine(P, MN_Grph(3, 0), MN_Grph(3, 1), MN_Grph(4, 0), MN_Grph(4, 1))

        BrushFont.Color = P.Color
        Str = Format(MN_Graph1(2, 1), "######0")
        g.DrawString(Str, F, BrushFont, CSng(MN_Grph(2, 0) + 4), CSng(MN_Grph(2, 1) - NY))

        BrushFont.Color = Color.Gray
        Str = Format(MN_Graph1(0, 0), "######0")
        Offset = CInt(MN_Grph(0, 0) - NY * (Str.Length + 1))
        g.DrawString(Str, F, BrushFont, CSng(Offset), CSng(MN_Grph(0, 1) - NY))

        Str = Format(MN_Graph1(4, 0), "######0")
        Offset = CInt(MN_Grph(4, 0) - NY * (Str.Length + 1))
        g.DrawString(Str, F, BrushFont, CSng(Offset), CSng(MN_Grph(4, 1) - NY))


        '=== 第３カーブ表示

        For I = 0 To MAX_POS
            MN_Grph(I, 0) = X0 + Int(SWidth * MN_Graph2(I, 1))
            MN_Grph(I, 1) = Y0 - Int(SHeight * MN_Graph2(I, 0))
        Next

        P.Color = Color.YellowGreen
        g.DrawLine(P, MN_Grph(0, 0), MN_Grph(0, 1), MN_Grph(1, 0), MN_Grph(1, 1))
        g.DrawLine(P, MN_Grph(1, 0), MN_Grph(1, 1), MN_Grph(2, 0), MN_Grph(2, 1))
        g.DrawLine(P, MN_Grph(2, 0), MN_Grph(2, 1), MN_Grph(3, 0), MN_Grph(3, 1))
        g.DrawLine(P, MN_Grph(3, 0), MN_Grph(3, 1), MN_Grph(4, 0), MN_Grph(4, 1))

        BrushFont.Color = P.Color
        Str = Format(MN_Graph2(2, 1), "######0")
        ' The third curve's middle label is moved down by 4 pixels instead of being centred on the
        ' point.
        g.DrawString(Str, F, BrushFont, CSng(MN_Grph(2, 0) + 4), CSng(MN_Grph(2, 1) + 4))


        '=== 短期応力
        P.Color = Color.CornflowerBlue

        ' The markers are crosses whose arms are a quarter of the font height long.
        CSizeX = NY \ 2
        For I = 0 To 1
            ' The two mn_stress points for the chosen direction use the same scale and origin as
            ' the curves.
            Offset = CInt(X0 + Int(SWidth * mn_stress(ICurve, I, 1)))
            Top0 = CInt(Y0 - Int(SHeight * mn_stress(ICurve, I, 0)))
            g.DrawLine(P, Offset - CSizeX, Top0, Offset + CSizeX, Top0)
            g.DrawLine(P, Offset, Top0 - CSizeX, Offset, Top0 + CSizeX)
        Next

        '=== キャプション表示

        Offset = 8
        ' The legend sits along the top edge at fixed multiples of NY, so it scales with the font,
        ' not with the picture.
        Top0 = 4 + NY
        P.Color = Color.Red
        BrushFont.Color = P.Color
        g.DrawLine(P, Offset, Top0, Offset + 4 * NY, Top0)
        g.DrawString("終局時", F, BrushFont, CSng(Offset + 5 * NY), CSng(Top0 - NY))

        P.Color = Color.Blue
        BrushFont.Color = P.Color
        g.DrawLine(P, Offset + 14 * NY, Top0, Offset + 18 * NY, Top0)
        g.DrawString("短期", F, BrushFont, CSng(Offset + 19 * NY), CSng(Top0 - NY))

        P.Color = Color.YellowGreen
        BrushFont.Color = P.Color
        g.DrawLine(P, Offset + 26 * NY, Top0, Offset + 30 * NY, Top0)
        g.DrawString("柱の終局耐力", F, BrushFont, CSng(Offset + 31 * NY), CSng(Top0 - NY))

        P.Color = Color.CornflowerBlue
        BrushFont.Color = P.Color
        ' The stress marker legend goes on the bottom line, one font height above the bottom edge.
        Top0 = picGraph.Height - NX - 4
        g.DrawLine(P, Offset - CSizeX, Top0, Offset + CSizeX, Top0)
        g.DrawLine(P, Offset, Top0 - CSizeX, Offset, Top0 + CSizeX)
        g.DrawString("短期応力", F, BrushFont, CSng(Offset + 2 * NY), CSng(Top0 - NY))
        ' The pen, font and brush are created on every call, so they are released here at the end
        ' of each call.
        P.Dispose() : F.Dispose() : BrushFont.Dispose()

    End Sub

    ''' <summary>
    ''' Each repaint redraws everything from the arrays; nothing is cached between paints.
    ''' </summary>
    Private Sub picGraph_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles picGraph.Paint
        mn_draw(e.Graphics)
    End Sub

    Private Sub LinkCopy_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkCopy.LinkClicked
        Dim BM As Bitmap
        ' The bitmap matches the picture box size, so the same margins and scale apply as on
        ' screen.
        BM = New Bitmap(Me.picGraph.Width, Me.picGraph.Height)
        Dim G As Graphics = Graphics.FromImage(BM)
        G.Clear(Color.White) : mn_draw(G) : G.Dispose()
        Dim DOB As New DataObject() : DOB.SetData(BM)
        ' Passing True keeps the image on the clipboard after the application exits.
        Clipboard.SetDataObject(DOB, True)
    End Sub

    Private Sub LinkDraw_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
        Me.picGraph.Refresh()
    End Sub

    ''' <summary>
    ''' A change in either radio button repaints the graph, and mn_draw then reads RadDirY again.
    ''' </summary>
    Private Sub RadDirX_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadDirX.CheckedChanged
        Me.picGraph.Refresh()
    End Sub

    Private Sub RadDirY_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadDirY.CheckedChanged
        Me.picGraph.Refresh()
    End Sub
End Class
