' Prints the basic base data for a column base form, one entry per printed cell, arranged in rows
' and up to two columns per page. base_180 starts a page at the stored page and data counters,
' fetches each entry through base_ref, and hands the arrays to base_181, which lays the entry out
' line by line. base_180 returns the index the next page should start from, or 0 when printing is
' finished. get_steel_name supplies the material label used in the section line.
Partial Public Class frmBaseS
    Inherits System.Windows.Forms.Form

#Region "Basic Base Data print"
    Private Function base_180(ByVal g As Graphics) As Integer
        Dim datf1(64) As Single, datf2(7) As Single, dati(Sn) As Integer

        '  Data set
        Dim page As Integer, first As Integer, resf1(59) As Single
        Dim j As Integer
        Dim row As Integer, col As Integer

        '  Print Start
        page = pr_page_count 'page number
        first = pr_data_count  'Print start data count

        cur_x = origin_x : cur_y = origin_y   'top part
        pr_page(g, page)             'New page

        '  each page loop
        Dim title As String = Nothing
        col = 0 : row = 0
        ' Entries run from the saved start index up to counter. When base_ref reports no data,
        ' printing stops and 0 is returned.
        For j = first To counter
            If base_ref(datf1, datf2, dati, resf1, title, j, 1) > 0 Then
                '  Data Print
                base_181(g, datf1, datf2, dati, resf1, title)
                row = row + 1
                ' With pr_yn = 3 and pr_xn = 2, entries 1 to 3 fill column 0 and entries 4 to 6
                ' fill column 1. After that the next index is returned so a new page starts. On
                ' the last entry no break is taken, so the loop ends and returns 0.
                If j < counter And row = pr_yn Then  'yn : 1 page column
                    row = 0
                    If pr_xn = 1 Or col = 1 Then
                        Return j + 1
                    End If
                    col = 1
                End If
                ' Called after every entry, including a column switch, so the next cell starts at
                ' the updated column and row.
                pr_set_info(col, row)
            Else
                Return 0
            End If
        Next j
        Return 0
    End Function

    Private Sub base_181(ByVal g As Graphics, ByVal datf1() As Single, _
                ByVal datf2() As Single, ByVal dati() As Integer, _
                ByVal resf1() As Single, ByVal title As String)

        Dim ss As String = Nothing, sb As String, ts(12) As String, i As Integer
        Dim fp As Font, ty As Integer, j As Integer
        Dim j1 As Integer, jx As Integer

        '  font set
        fp = New Font(pr_font_name, pr_font_size1)
        pr_print1(g, fp, 0, 2, title)

        '  Shape Name Check
        Select Case dati(0)
            Case 4 : jx = 13
            Case 5 : jx = Sn
            Case Else : jx = dati(0)
        End Select

        ts(0) = "柱断面 : "
        If jx = 13 Then
            ts(0) = ts(0) + shape_box(datf2)
        ElseIf jx = Sn Then
            ts(0) = ts(0) + shape_pipe(datf2)
        Else
            ts(0) = ts(0) + shape_h(datf2)
        End If
        ts(0) = ts(0) + " " + get_steel_name(dati(0), dati(2))
        ' Only codes below 4 get a strong-axis note, with dati(1) = 0 meaning X.
        If dati(0) < 4 Then
            If dati(1) = 0 Then
                ts(0) = ts(0) + " (強軸方向 X)"
            Else
                ts(0) = ts(0) + " (強軸方向 Y)"
            End If
        End If

        ts(1) = ", 露出柱脚リスト番号 : " & dati(3)
        pr_print1(g, fp, 1, 2, ts(0) + ts(1))
        '  data convert
        For i = 0 To 12
            ' Indices 0, 3 and 9 hold the axial forces (NL, X-direction NE, Y-direction NE) and
            ' use num_out_60. The moments and shears use num_out_50.
            If i = 0 Or i = 3 Or i = 9 Then
                num_out_60(datf1(i), ss)
            Else
                num_out_50(datf1(i), ss)
            End If
            ts(i) = ss
        Next i

        ss = "NL =" + ts(0) + ", ML =" + ts(1) + ", QL =" + ts(2)
        pr_print3(g, fp, 2, 2, "X方向の応力", 15, "常時", 24, ss)
        ss = "NE =" + ts(3) + ", ME =" + ts(4) + ", QE =" + ts(6) + ", ME' =" + ts(5)
        ' The printed stress increase factor is the product of two stored factors per direction:
        ' 60 and 62 for X, 61 and 63 for Y.
        ss = ss + " ( 応力割増率 " + Format(datf1(60) * datf1(62), "#0.00") + " )"
        pr_print2(g, fp, 3, 15, "地震時", 24, ss)
        ss = "NL =" + ts(0) + ", ML =" + ts(7) + ", QL =" + ts(8)
        pr_print3(g, fp, 4, 2, "Y方向の応力", 15, "常時", 24, ss)
        ss = "NE =" + ts(9) + ", ME =" + ts(10) + ", QE =" + ts(12) + ", ME' =" + ts(11)
        ss = ss + " ( 応力割増率 " + Format(datf1(61) * datf1(63), "#0.00") + " )"
        pr_print2(g, fp, 5, 15, "地震時", 24, ss)

        pr_print1(g, fp, 6, 2, "短期の検定")
        ' resf1 stores five values per case at 5*j: N, Ma, MS, Qa, QS. For example, j = 2 (Y
        ' positive) reads resf1(10) to resf1(14). ">" means the allowable value exceeds the
        ' stress.
        For j = 0 To 3
            Select Case j
                Case 0 : ss = "X方向正荷重"
                Case 1 : ss = "X方向負荷重"
                Case 2 : ss = "Y方向正荷重"
                Case 3 : ss = "Y方向負荷重"
            End Select
            pr_print1(g, fp, 7 + j, 4, ss)
            For i = 0 To 4
                If i = 0 Then num_out_60(resf1(5 * j + i), ss) Else num_out_50(resf1(5 * j + i), ss)
                ts(i) = ss
            Next i
            ss = "NS =" + ts(0)
            ss = ss + ", Ma =" + ts(1)
            If resf1(5 * j + 1) > resf1(5 * j + 2) Then ss = ss + " > " Else ss = ss + " < "
            ss = ss + "MS =" + ts(2) + ", Qa =" + ts(3)
            If resf1(5 * j + 3) > resf1(5 * j + 4) Then ss = ss + " > " Else ss = ss + " < "
            ss = ss + "QS =" + ts(4)
            pr_print1(g, fp, 7 + j, 17, ss)
        Next j

        pr_print1(g, fp, 11, 2, "終局時の検定")
        ' ty is the running row. Its final value depends on the dati(4) and dati(5) flags, so each
        ' skipped direction uses one row instead of two.
        ty = 11
        For j = 0 To 1
            If j = 0 Then sb = "X方向" Else sb = "Y方向"
            If dati(4 + j) = 0 Then
                ss = sb & " : 行わない"
                ty = ty + 1
                pr_print1(g, fp, ty, 4, ss)
            Else
                For j1 = 0 To 1
                    If j1 = 0 Then ss = sb & "正荷重" Else ss = sb & "負荷重"
                    ty = ty + 1
                    pr_print1(g, fp, ty, 4, ss)
                    For i = 0 To 4
                        If i = 0 Then
                            ' Ultimate values start at 20, in blocks of ten per direction and five
                            ' per load sign. For example, Y negative (j = 1, j1 = 1) reads
                            ' resf1(35) to resf1(39).
                            num_out_60(resf1(20 + 10 * j + 5 * j1 + i), ss)
                        Else
                            num_out_50(resf1(20 + 10 * j + 5 * j1 + i), ss)
                        End If
                        ts(i) = ss
                    Next i
                    ss = "Nd =" + ts(0)
                    ss = ss + ", Mu =" + ts(1)
                    If resf1(20 + 10 * j + 5 * j1 + 1) > resf1(20 + 10 * j + 5 * j1 + 2) Then ss = ss + " > " Else ss = ss + " < "
                    ss = ss + "Md =" + ts(2) + ", Qu =" + ts(3)
                    If resf1(20 + 10 * j + 5 * j1 + 3) > resf1(20 + 10 * j + 5 * j1 + 4) Then ss = ss + " > " Else ss = ss + " < "
                    ss = ss + "Qd =" + ts(4)
                    ss = ss + " ( γ = " + Format(datf1(13 + j), "##0.00") + " )"
                    pr_print1(g, fp, ty, 17, ss)
                Next j1
            End If
        Next j
        ty = ty + 1
        pr_print1(g, fp, ty, 2, "保有耐力接合部の判定")
        For j = 0 To 1
            If j = 0 Then sb = "X方向" Else sb = "Y方向"
            ty = ty + 1
            If dati(8 + j) = 0 Then
                ss = sb & " : 行わない"
                pr_print1(g, fp, ty, 4, ss)
            Else
                pr_print1(g, fp, ty, 4, sb)
                j1 = 0
                ' Each direction holds two triples: Mp, α·Mp, Mu at 46+6j and at 49+6j. The second
                ' triple is printed when its Mu to α·Mp ratio is smaller. Example: 120/100 versus
                ' 110/100 picks j1 = 1. The 0.1 guard prevents dividing by a zero or near-zero
                ' α·Mp.
                If resf1(47 + 6 * j) > 0.1 And resf1(50 + 6 * j) > 0.1 Then
                    If resf1(51 + 6 * j) / resf1(50 + 6 * j) < resf1(48 + 6 * j) / resf1(47 + 6 * j) Then j1 = 1
                End If
                num_out_50(resf1(48 + 6 * j + 3 * j1), ts(0))
                num_out_50(resf1(47 + 6 * j + 3 * j1), ts(1))
                num_out_50(resf1(46 + 6 * j + 3 * j1), ts(2))
                ss = "Mu =" + ts(0)
                If resf1(47 + 6 * j + 3 * j1) < resf1(48 + 6 * j + 3 * j1) Then ss = ss + " > " Else ss = ss + " < "
                ss = ss + "α･Mp =" + ts(1)
                ss = ss + " ( α = " + Format(datf1(15 + j), "##0.00")
                ss = ss + ", Mp =" + ts(2) + " )"
                pr_print1(g, fp, ty, 11, ss)
            End If
        Next j
        ' Draws the frame around the cell after all lines are printed. The font is then released.
        pr_box(g, 0, line_h, pr_xw * chrx, (pr_yw - 1) * line_h, 1)
        fp.Dispose()
    End Sub

    ''' <summary>
    ''' Increments the ByRef argument and returns the new value.
    ''' </summary>
    Private Function pp(ByRef k As Single) As Single
        k = k + 1 : Return k
    End Function

    Private Function get_steel_name(ByVal shape As Integer, ByVal mat As Integer) As String
        Dim name As String
        ' stl_c(mat) is the default label. Box (4) and pipe (5) sections replace it only for
        ' material codes 0 and 2. The result is wrapped in parentheses.
        name = stl_c(mat)
        If shape = 4 Then
            If mat = 0 Then
                name = "STKR400"
            ElseIf mat = 2 Then
                name = "STKR490"
            End If
        ElseIf shape = 5 Then
            If mat = 0 Then
                name = "STK400"
            ElseIf mat = 2 Then
                name = "STK490"
            End If
        End If
        get_steel_name = "(" + name + ")"
    End Function
#End Region

End Class
