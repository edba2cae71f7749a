' Prints a beam result sheet onto a Graphics surface in five columns (left end, left joint,
' center, right joint, right end). beam_181 fills the table from top to bottom: the title, the end
' and center sections, the joint lengths and bolt text, Ze and lb, the long-term M and Q, and then
' three rows (moment, shear, fb) for each of X+, X-, Y+ and Y-. It then draws the outer box and
' the grid lines. beam_182 and beam_183 format each cell, and pp is a by-reference counter.
Partial Public Class frmBeamS
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' These fields share their names with beam_181's parameters, so inside that method the
    ''' parameters are read instead.
    ''' </summary>
    Dim datf1() As Single, datf2(,) As Single, dati() As Integer, resf() As Single
    Dim opt() As Integer
    Dim title As String
    Dim l_name As String, r_name As String

#Region " Windows フォーム デザイナで生成されたコード "
    Const OptMax = 10

#End Region

    Private Sub beam_181(ByVal g As Graphics, ByVal datf1() As Single, ByVal datf2(,) As Single, ByVal dati() As Integer, _
        ByVal opt() As Integer, ByVal resf() As Single, ByVal title As String, _
        ByVal l_name As String, ByVal r_name As String)
        Dim i As Single, w As Single, j As Single
        Dim shape() As Single = New Single(7) {}
        Dim buf(5) As String, h As String
        Dim pr_font As Font = New Font(pr_font_name, pr_font_size1)
        Dim row1 As Single, row2 As Single, row3 As Single, row4 As Single
        Dim row5 As Single
        ' These are character columns 15, 28, 41, 54 and 67, spaced 13 apart; later code
        ' multiplies them by chrx for the x positions of the five result columns and their
        ' dividers.
        row1 = 15
        row2 = row1 + 13
        row3 = row2 + 13
        row4 = row3 + 13
        row5 = row4 + 13
        buf(0) = Trim(title)
        ' A positive dati(15) appends the bracketed label to the title.
        If dati(15) > 0 Then buf(0) = buf(0) + "（片持梁）"
        pr_print1(g, pr_font, 0, 2, buf(0))
        ' Pass 0 reads datf2 row 0 with opt(0) for the end section; pass 1 reads row 1 with opt(5)
        ' for the center section.
        For i = 0 To 1
            For w = 0 To 7
                shape(w) = datf2(i, w)
            Next w
            buf(i) = shape_h(shape) + "(" + stl_c(opt(5 * i)) + ")"
        Next i
        buf(2) = "" : buf(3) = ""
        ' The joint line appears only when the two lengths sum above 0.001; a side at or below
        ' 0.001 prints " 0.00". The bolt text also needs dati(10)=0.
        If datf1(1) + datf1(2) > 0.001 Then
            buf(2) = "継手長 左："
            If datf1(1) > 0.001 Then
                num_out_22(datf1(1), h)
            Else
                h = " 0.00"
            End If
            buf(2) = buf(2) + h
            buf(2) = buf(2) + ", 右："
            If datf1(2) > 0.001 Then
                num_out_22(datf1(2), h)
            Else
                h = " 0.00"
            End If
            buf(2) = buf(2) + h
            If dati(10) = 0 Then buf(3) = "継手部のボルト径：" + blt_c(opt(4))
        End If
        pr_print3(g, pr_font, 1, 1, "部材断面", _
            row1 + 1, "端部  " + buf(0), 50, buf(2))
        pr_print2(g, pr_font, 2, row1 + 1, "中央  " + buf(1), 50, buf(3))
        pr_print5(g, pr_font, 3, row1 + 8, "端", row1 + 17, "左継手", row1 + 30, "中  央", _
            row1 + 43, "右継手", row1 + 60, "端")
        pr_print2(g, pr_font, 3, row1 + 4, l_name, row5 + 4, r_name)
        For i = 0 To 4
            num_out_51(resf(51 + i), h)
            buf(i) = h
        Next i
        pr_print4(g, pr_font, 4, 1, "Ze", row1 + 5, buf(0), row2 + 5, buf(1), row3 + 5, buf(2))
        pr_print2(g, pr_font, 4, row4 + 5, buf(3), row5 + 5, buf(4))
        ' With w = i\2 clamped at 2, columns 0 and 1 use datf1(3), column 2 uses datf1(4), and
        ' columns 3 and 4 use datf1(5).
        For i = 0 To 4
            If i <= 2 Then
                w = i \ 2
            Else
                w = 2
            End If
            num_out_32(datf1(3 + w), h)
            buf(i) = h
        Next i
        pr_print4(g, pr_font, 5, 1, "lb", row1 + 6, buf(0), row2 + 6, buf(1), row3 + 6, buf(2))
        pr_print2(g, pr_font, 5, row4 + 6, buf(3), row5 + 6, buf(4))
        ' Moments come from resf(56..60); shear is appended from resf(61,62) for columns 0 and 1
        ' and from resf(63,64) for columns 3 and 4, while the center column shows only a moment.
        For i = 0 To 4
            buf(i) = beam_182(t_to_kn(resf(56 + i)))
            If i < 2 Then
                buf(i) = buf(i) + beam_182(t_to_kn(resf(61 + i)))
            ElseIf i > 2 Then
                buf(i) = buf(i) + beam_182(t_to_kn(resf(60 + i)))
            End If
        Next i
        pr_print4(g, pr_font, 6, 1, "長期 M  Q", row1, buf(0), row2, buf(1), row3, buf(2))
        pr_print2(g, pr_font, 6, row4, buf(3), row5, buf(4))
        ' i is the print row, and each direction adds three rows: X+ fills rows 7 to 9 and Y-
        ' fills rows 16 to 18.
        i = 6
        For w = 0 To 3
            If w = 0 Then
                buf(5) = "X+ "
            ElseIf w = 1 Then
                buf(5) = "X- "
            ElseIf w = 2 Then
                buf(5) = "Y+ "
            Else
                buf(5) = "Y- "
            End If
            For j = 0 To 4
                ' Each direction uses a block of 9: for example, w=1, j=2 prints resf(76) followed
                ' by the ratio resf(11). A ratio is added only when the value text is non-empty.
                buf(j) = beam_182(t_to_kn(resf(65 + 9 * w + j)))
                If buf(j) <> "" Then
                    buf(j) = buf(j) + beam_183(resf(9 * w + j))
                End If
            Next j
            i = i + 1
            pr_print4(g, pr_font, i, 1, buf(5) + "  M (検定)", row1, buf(0), row2, buf(1), row3, buf(2))
            pr_print2(g, pr_font, i, row4, buf(3), row5, buf(4))
            For j = 0 To 3
                ' Four shears skip the center: they are printed at row1, row2, row4 and row5, and
                ' their ratios come from resf(5+9w+j).
                buf(j) = beam_182(t_to_kn(resf(70 + 9 * w + j)))
                If buf(j) <> "" Then
                    buf(j) = buf(j) + beam_183(resf(5 + 9 * w + j))
                End If
            Next j
            i = i + 1
            pr_print3(g, pr_font, i, 6, "Q (検定)", row1, buf(0), row2, buf(1))
            pr_print2(g, pr_font, i, row4, buf(2), row5, buf(3))
            For j = 0 To 2
                ' The three fb values, resf(39+3w..41+3w), go under the first, center and last
                ' columns.
                buf(j) = num_out_f(resf(39 + 3 * w + j))
            Next j
            i = i + 1
            pr_print4(g, pr_font, i, 6, "fb", row1 + 3, buf(0), row3 + 3, buf(1), row5 + 3, buf(2))
        Next w
        ' ＢＯＸ
        pr_box(g, 0, line_h, pr_xw * chrx, (pr_yw - 1) * line_h, 1)
        ' ＬＩＮＥ
        pr_line(g, 0, 4 * line_h, pr_xw * chrx, 4 * line_h, 0, 1)
        ' The horizontal rules at rows 4, 6, 7, 10, 13 and 16 separate the header, Ze/lb, the
        ' long-term block and each direction's three-row block.
        pr_line(g, 0, 6 * line_h, pr_xw * chrx, 6 * line_h, 0, 1)
        pr_line(g, 0, 7 * line_h, pr_xw * chrx, 7 * line_h, 0, 1)
        pr_line(g, 0, 10 * line_h, pr_xw * chrx, 10 * line_h, 0, 1)
        pr_line(g, 0, 13 * line_h, pr_xw * chrx, 13 * line_h, 0, 1)
        pr_line(g, 0, 16 * line_h, pr_xw * chrx, 16 * line_h, 0, 1)
        pr_line(g, row1 * chrx, 3 * line_h, pr_xw * chrx, 3 * line_h, 0, 1)

        ' The vertical dividers sit at row1 and half a character right of each later column start;
        ' all except the first begin at row 3, below the section header.
        pr_line(g, row1 * chrx, line_h, row1 * chrx, (pr_yw - 1) * line_h, 0, 1)
        pr_line(g, (row2 + 0.5) * chrx, 3 * line_h, (row2 + 0.5) * chrx, (pr_yw - 1) * line_h, 0, 1)
        pr_line(g, (row3 + 0.5) * chrx, 3 * line_h, (row3 + 0.5) * chrx, (pr_yw - 1) * line_h, 0, 1)
        pr_line(g, (row4 + 0.5) * chrx, 3 * line_h, (row4 + 0.5) * chrx, (pr_yw - 1) * line_h, 0, 1)
        pr_line(g, (row5 + 0.5) * chrx, 3 * line_h, (row5 + 0.5) * chrx, (pr_yw - 1) * line_h, 0, 1)
        ' The font is created at the start of this method and released here once drawing ends.
        pr_font.Dispose()
    End Sub

    ''' <summary>
    ''' Values above 9999.9 or below -999.9 (for example 12000 or -1500) go through num_out_60; all
    ''' others go through num_out_41.
    ''' </summary>
    Private Function beam_182(ByVal w As Single) As String
        Dim h As String

        If w > 9999.9 Or w < -999.9 Then
            num_out_60(w, h)
        Else
            num_out_41(w, h)
        End If
        Return (h)
    End Function

    ''' <summary>
    ''' Formats the value with num_out_22 and wraps it in parentheses, as in "(0.85)" for a ratio.
    ''' </summary>
    Private Function beam_183(ByVal w As Single) As String
        Dim h As String

        num_out_22(w, h)
        Return ("(" + h + ")")

    End Function

    ''' <summary>
    ''' Increments the caller's variable and returns the new value: for k=3, k becomes 4 and 4 is
    ''' returned.
    ''' </summary>
    Private Function pp(ByRef k As Single) As Single
        k = k + 1
        Return (k)
    End Function

End Class
