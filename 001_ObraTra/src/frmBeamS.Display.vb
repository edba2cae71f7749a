' Sets up and refreshes the steel beam design form. On load it binds the numbered designer labels
' into the LabelDatf and lblResf arrays and clears them, resets the all/NG filter, adapts labels
' for the snow case, then loads the first section and fills the data, results and status.
' title_set fills the section combo from either every record or the NG index list. show_dat writes
' shape, material, end names and input values, selects the current section, and calls show_err to
' turn the first flagged err_index entry into a warning. frm_act is set to 1 around programmatic
' combo changes and back to 0 afterwards.
#Region "Option"

Option Explicit On 

#End Region

Partial Public Class frmBeamS
    Inherits System.Windows.Forms.Form

    Private Sub frmBeamS_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim i As Integer

        job_name = "梁の設計(S)"
        Me.Text = job_name

        ' The loops below run to MAX_DATF and MAX_RESF, so each array slot up to those bounds must
        ' be bound here before its Text is touched.
        LabelDatf(0) = LabelDatf0
        LabelDatf(1) = LabelDatf1
        LabelDatf(2) = LabelDatf2
        LabelDatf(3) = LabelDatf3
        LabelDatf(4) = LabelDatf4
        LabelDatf(5) = LabelDatf5
        LabelDatf(6) = LabelDatf6
        LabelDatf(7) = LabelDatf7
        LabelDatf(8) = LabelDatf8
        LabelDatf(9) = LabelDatf9
        LabelDatf(10) = LabelDatf10
        LabelDatf(11) = LabelDatf11
        LabelDatf(12) = LabelDatf12
        LabelDatf(13) = LabelDatf13
        For i = 0 To MAX_DATF
            LabelDatf(i).Text = ""
        Next i

        lblResf(0) = lblResf0
        lblResf(1) = lblResf1
        lblResf(2) = lblResf2
        lblResf(3) = lblResf3
        lblResf(4) = lblResf4
        lblResf(5) = lblResf5
        lblResf(6) = lblResf6
        lblResf(7) = lblResf7
        lblResf(8) = lblResf8
        lblResf(9) = lblResf9
        lblResf(10) = lblResf10
        lblResf(11) = lblResf11
        lblResf(12) = lblResf12
        lblResf(13) = lblResf13
        lblResf(14) = lblResf14
        lblResf(15) = lblResf15
        lblResf(16) = lblResf16
        lblResf(17) = lblResf17
        lblResf(18) = lblResf18
        lblResf(19) = lblResf19
        lblResf(20) = lblResf20
        lblResf(21) = lblResf21
        lblResf(22) = lblResf22
        lblResf(23) = lblResf23
        lblResf(24) = lblResf24
        lblResf(25) = lblResf25
        lblResf(26) = lblResf26
        lblResf(27) = lblResf27
        lblResf(28) = lblResf28
        lblResf(29) = lblResf29
        For i = 0 To MAX_RESF
            lblResf(i).Text = ""
        Next


        mode = 0                'すべてモード
        ' ng_index gets slots 0 to counter+1, all zero; slot 0 stays 0 because title_set reads
        ' only slots 1 to ng_count.
        ReDim ng_index(counter + 1)
        For i = 0 To counter
            ng_index(i) = 0
        Next

        cboMode.SelectedIndex = mode                        'フォームコントロール更新


        ' In the snow case three groups of result labels are hidden, and the ML/QL captions become
        ' MS/QS.
        If snow_case = 1 Then
            For i = 5 To 8
                lblResf(i).Visible = False
            Next
            For i = 16 To 19
                lblResf(i).Visible = False
            Next
            For i = 21 To 24
                lblResf(i).Visible = False
            Next
            lblDatfML.Text = "MS"
            lblDatfQL.Text = "QS"
            LabelMLR.Text = "MS"
            LabelQLR.Text = "QS"
            Me.Text = job_name + "：積雪時"
        End If


        title_set()
        ' current is 1-based; show_dat selects combo index current-1.
        current = 1                         '最初の断面位置を設定
        ' beam_ref fills the shared data and result arrays for section current before anything is
        ' displayed.
        beam_ref(datf1, datf2, dati, opt, resf, resi, title, l_name, r_name, current, 0)
        show_dat()
        show_res()
        set_stat()

    End Sub

    Private Sub title_set()
        Dim i As Integer
        Dim a As String


        frm_act = 1

        cboTitle.Items.Clear()

        If mode = 0 Then
            For i = 1 To counter        '目的の断面位置を検索
                ' Records are datsize apart, so with datsize 10 the title of section 3 is read at
                ' (3-1)*10+1 = 21.
                title_fil(a, 1, (i - 1) * datsize + 1)
                cboTitle.Items.Add(Trim(a))
            Next i
        Else
            For i = 1 To ng_count
                ' In NG mode ng_index(i) supplies the 1-based record number, so the same offset
                ' formula applies.
                title_fil(a, 1, (ng_index(i) - 1) * datsize + 1)            'ng_index(0)=0
                cboTitle.Items.Add(Trim(a))
            Next i
        End If

        frm_act = 0
    End Sub

    Private Sub show_dat()
        Dim i As Integer
        Dim r As String
        Dim shape(4) As Single

        For i = 0 To 4
            shape(i) = datf2(0, i)
        Next i
        LabelShape1.Text = shape_h(shape)
        LabelMat1.Text = "(" + stl_c(opt(0)) + ")"

        For i = 0 To 4
            shape(i) = datf2(1, i)
        Next i
        LabelShape2.Text = shape_h(shape)
        LabelMat2.Text = "(" + stl_c(opt(5)) + ")"

        LabelTanbu1.Text = l_name + " 端"
        LabelTanbu2.Text = r_name + " 端"

        For i = 0 To MAX_DATF
            ' Indexes 6 to 12 show as integers, 0 to 5 go through num_out_22, the rest below
            ' MAX_DATF through num_out_32, and the last label shows datf1(16) rather than
            ' datf1(MAX_DATF).
            If 6 <= i And i <= 12 Then
                r = Format(datf1(i), "#####0")

            ElseIf (i <= 5) Then                                                'それ以外は３桁表示
                num_out_22(datf1(i), r)

            ElseIf i < MAX_DATF Then                                            'それ以外は３桁表示
                num_out_32(datf1(i), r)

            Else

                r = Format(datf1(16), "#####0")            'JIS2014
            End If
            LabelDatf(i).Text = r
        Next i

        If dati(12) = 0 Then
            LabelMode.Text = "一般"
        Else
            LabelMode.Text = "片持梁"
        End If

        ' frm_act is raised only while SelectedIndex is set from code.
        frm_act = 1

        cboTitle.SelectedIndex = current - 1

        frm_act = 0

        show_err()

    End Sub


    Private Sub show_err()
        Dim i As Integer
        Dim a As String
        Dim x As Integer

        x = -1
        ' Only the lowest flagged index is reported: if entries 1 and 3 are both above zero, x is
        ' 1 and the shear message is shown; x stays -1 when none are set.
        For i = 0 To 7
            If (err_index(i) > 0) Then
                x = i
                Exit For
            End If
        Next i

        Select Case x
            Case -1
                a = "なし"
            Case 0
                a = "曲げ耐力が不足"
            Case 1
                a = "せん断耐力が不足"
            Case 2
                a = "幅厚比が規定値を超える"
            Case 3
                a = "長期たわみが1/250を超える"
            Case 4 '2011
                a = "保有耐力仕口部の規定を満足しない"
            Case 5
                a = "保有耐力横補剛の規定を満足しない"
            Case 6
                a = "保有耐力接合部の検討は行われません"
            Case 7 '2011
                a = "保有耐力接合部の規定を満足しない"

        End Select

        lblWarning.Text = a
    End Sub
End Class
