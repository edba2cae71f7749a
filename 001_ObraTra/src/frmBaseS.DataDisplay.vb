Partial Public Class frmBaseS
    Inherits System.Windows.Forms.Form

    Private Sub show_dat()
        Dim i As Integer
        Dim k As Integer

        '断面形状
        ' dati(0) 4 is a box and 5 a pipe; any other code is an H, whose strong axis dati(1) gives.
        LabelShape2.Text = ""
        If dati(0) = 4 Then
            LabelShape1.Text = shape_box(datf2) & " " & get_steel_name(dati(0), dati(2))
        ElseIf dati(0) = 5 Then
            LabelShape1.Text = shape_pipe(datf2) & " " & get_steel_name(dati(0), dati(2))
        Else
            LabelShape1.Text = shape_h(datf2) & " " & get_steel_name(dati(0), dati(2))
            If dati(1) = 0 Then
                LabelShape2.Text = " ( 強軸方向： X )"
            Else
                LabelShape2.Text = " ( 強軸方向： Y )"
            End If
        End If
        LabelDatf(0).Text = Format(dati(3), "##0")

        '露出柱脚の耐力
        ' The M-N curves hold five points of four values each, datf1(20..39) short-term and
        ' datf1(40..59) ultimate. k picks the column pair of X as in base_150 (npsw), and Y takes
        ' the other pair. Point 0 gives Nmin, point 4 Nmax and point 2 Mmax, as frmShowGraph marks
        ' them.
        k = 0
        If dati(0) = 4 Then
            If datf2(1) > datf2(0) + 0.1 Then k = 1
        Else
            k = dati(1)
        End If
        For i = 0 To 1
            LabelDatf(1 + 6 * i).Text = Format(datf1(36 + 20 * i + 2 * k), "######0")
            LabelDatf(2 + 6 * i).Text = Format(datf1(20 + 20 * i + 2 * k), "######0")
            LabelDatf(3 + 6 * i).Text = Format(datf1(29 + 20 * i + 2 * k), "######0")
            LabelDatf(4 + 6 * i).Text = Format(datf1(38 + 20 * i - 2 * k), "######0")
            LabelDatf(5 + 6 * i).Text = Format(datf1(22 + 20 * i - 2 * k), "######0")
            LabelDatf(6 + 6 * i).Text = Format(datf1(31 + 20 * i - 2 * k), "######0")
        Next i

        '設計応力
        ' X takes NL, ML, QL, NE, ME, ME', QE from datf1(0..6); Y shares NL and takes the rest
        ' from datf1(7..12).
        For i = 0 To 6
            LabelDatf(13 + i).Text = Format(datf1(i), "######0")
        Next i
        For i = 0 To 5
            LabelDatf(20 + i).Text = Format(datf1(7 + i), "######0")
        Next i
        LabelDatf(34).Text = Format(datf1(60) * datf1(62), "#0.00")
        LabelDatf(35).Text = Format(datf1(61) * datf1(63), "#0.00")

        '終局時の検定・保有耐力接合部の判定
        For i = 0 To 1
            If dati(4 + i) = 0 Then
                LabelDatf(26 + 2 * i).Text = "行わない"
            Else
                LabelDatf(26 + 2 * i).Text = "行う"
            End If
            LabelDatf(27 + 2 * i).Text = Format(datf1(13 + i), "##0.00")
            If dati(8 + i) = 0 Then
                LabelDatf(30 + 2 * i).Text = "行わない"
            Else
                LabelDatf(30 + 2 * i).Text = "行う"
            End If
            LabelDatf(31 + 2 * i).Text = Format(datf1(15 + i), "##0.00")
        Next i

        frm_act = 1
        cboTitle.SelectedIndex = current - 1
        frm_act = 0

        show_err()

    End Sub

End Class
