' Displays one column member at a time with its computed results, moves between members, can
' restrict navigation to members with error flags, edits section data, shows base data, prints or
' previews, and imports members from a text file. The form's shared arrays (datf11, datf12, datf2,
' dati11, dati12, dati2, opt, resf1, resf2, ud, title, kei_mat) hold the member on screen and are
' passed to col_170, col_ref and col_150. Each action first pulls the edit controls into those
' arrays with get_val and hands the shown member to col_170 with current. It then loads another
' member by number through col_ref and redraws with show_dat, show_res and set_stat. mode and
' current choose between the full list of counter members and the NG list of ng_count entries.
Partial Public Class frmColSRC
    Inherits System.Windows.Forms.Form

    '種別
    '定義
    Const MAX_RESF As Integer = 47
    ''' <summary>
    ''' Copied into datsize by ext_def.
    ''' </summary>
    Const DATA_BYTE As Integer = 1250
    '表示

    Private Sub show_res()
        ' Builds 48 label texts (0 to MAX_RESF, the same bound as these arrays) and a warn flag
        ' for each. From slot 4 on, resf1 goes to even slots and resf2 to odd slots for each side.
        ' For example, i = 1 puts resf1(1, 4) in res(6) and resf2(1, 4) in res(7). A side whose ud
        ' value is negative leaves its slots empty and black.
        Dim res(47) As String
        Dim warn(47) As Integer
        Dim i As Integer
        For i = 0 To MAX_RESF
            res(i) = ""
            warn(i) = 0
        Next
        For i = 0 To 1
            If ud(i) >= 0 Then
                num_out_70(resf1(i, 1), res(i))
                num_out_70(resf1(i, 2), res(2 + i))
                num_out_70(resf1(i, 4), res(4 + i * 2))
                num_out_70(resf2(i, 4), res(5 + i * 2))
                num_out_70(resf1(i, 6), res(8 + i * 2))
                num_out_70(resf2(i, 6), res(9 + i * 2))
                num_out_70(resf1(i, 7), res(12 + i * 2))
                num_out_70(resf2(i, 7), res(13 + i * 2))
                num_out_32(resf1(i, 22), res(16 + i * 2))
                ' Items 22 to 27 are compared with 1: any value above 1 turns its label OrangeRed.
                ' For example, resf1(0, 22) = 1.05 sets warn(16).
                If resf1(i, 22) > 1 Then warn(16 + i * 2) = 1
                num_out_32(resf2(i, 22), res(17 + i * 2))
                If resf2(i, 22) > 1 Then warn(17 + i * 2) = 1
                num_out_32(resf1(i, 23), res(20 + i * 2))
                If resf1(i, 23) > 1 Then warn(20 + i * 2) = 1
                num_out_32(resf2(i, 23), res(21 + i * 2))
                If resf2(i, 23) > 1 Then warn(21 + i * 2) = 1
                num_out_32(resf1(i, 24), res(24 + i * 2))
                If resf1(i, 24) > 1 Then warn(24 + i * 2) = 1
                num_out_32(resf2(i, 24), res(25 + i * 2))
                If resf2(i, 24) > 1 Then warn(25 + i * 2) = 1
                num_out_32(resf1(i, 25), res(28 + i * 2))
                If resf1(i, 25) > 1 Then warn(28 + i * 2) = 1
                num_out_32(resf2(i, 25), res(29 + i * 2))
                If resf2(i, 25) > 1 Then warn(29 + i * 2) = 1
                num_out_32(resf1(i, 26), res(32 + i * 2))
                If resf1(i, 26) > 1 Then warn(32 + i * 2) = 1
                num_out_32(resf2(i, 26), res(33 + i * 2))
                If resf2(i, 26) > 1 Then warn(33 + i * 2) = 1
                num_out_32(resf1(i, 27), res(36 + i * 2))
                If resf1(i, 27) > 1 Then warn(36 + i * 2) = 1
                num_out_32(resf2(i, 27), res(37 + i * 2))
                If resf2(i, 27) > 1 Then warn(37 + i * 2) = 1
                num_out_70(resf1(i, 11), res(40 + i * 2))
                num_out_70(resf2(i, 11), res(41 + i * 2))
                ' Item 30 is passed on multiplied by 100, but the warning tests the raw value. So
                ' 0.0075 goes to num_out_32 as 0.75 and is flagged because it is under 0.008.
                num_out_32(100.0 * resf1(i, 30), res(44 + i * 2))
                If resf1(i, 30) < 0.008 Then warn(44 + i * 2) = 1
                num_out_32(100.0 * resf2(i, 30), res(45 + i * 2))
                If resf2(i, 30) < 0.008 Then warn(45 + i * 2) = 1
            End If
        Next
        ' The resf2 texts of items 6, 26 and 11 for both sides are blanked, but their warn flags
        ' are kept, so the colour step still runs on the empty labels.
        If opt(LOAD_IND) = 1 Then
            res(9) = ""
            res(11) = ""
            res(33) = ""
            res(35) = ""
            res(41) = ""
            res(43) = ""
        End If
        ' Every label is recoloured on each call, so a flag that has since cleared returns its
        ' label to black.
        For i = 0 To MAX_RESF
            lblResf(i).Text = res(i)
            If warn(i) = 0 Then
                lblResf(i).ForeColor = Color.Black
            Else
                lblResf(i).ForeColor = Color.OrangeRed
            End If
        Next i
        show_err()
    End Sub

    ''' <summary>
    ''' Enables both arrows, then disables Before on the first entry and Next on the last. The last
    ''' entry is counter in mode 0 and ng_count otherwise, and the caption reads for example "3 /
    ''' 12".
    ''' </summary>
    Private Sub set_stat()
        btnBefore.Enabled = True
        btnNext.Enabled = True
        If mode = 0 Then
            If current = 1 Then btnBefore.Enabled = False
            If current = counter Then btnNext.Enabled = False
            LabelCurData.Text = Format$(current, "###0") & " / " & Format$(counter, "###0")
        Else
            If current = 1 Then btnBefore.Enabled = False
            If current = ng_count Then btnNext.Enabled = False
            LabelCurData.Text = Format$(current, "###0") & " / " & Format$(ng_count, "###0")
        End If
    End Sub

    ''' <summary>
    ''' Reads the edit controls back into the shared arrays before any computation. dati12 shares
    ''' entries 1, 2, 8 and 9 with dati11 and takes only 0 and 7 from its own boxes. CInt rounds
    ''' each control value to a whole number. The bar combo indexes go to opt(6) and opt(7), the
    ''' same slots import_data fills from the file.
    ''' </summary>
    Private Sub get_val()
        dati11(0) = CInt(txtDati(0).Value)
        dati11(1) = CInt(txtDati(1).Value)
        dati11(2) = CInt(txtDati(2).Value)

        dati11(7) = CInt(txtDati(3).Value)
        dati11(8) = CInt(txtDati(4).Value)
        dati11(9) = CInt(txtDati(5).Value)

        dati12(1) = dati11(1)
        dati12(2) = dati11(2)
        dati12(8) = dati11(8)
        dati12(9) = dati11(9)

        dati12(0) = CInt(txtDati(6).Value)
        dati12(7) = CInt(txtDati(7).Value)

        opt(6) = cboBar1.SelectedIndex
        opt(7) = cboBar2.SelectedIndex
    End Sub

    Private Sub show_before()
        ' The shown member is passed to col_170 first; member current - 1 is then loaded through
        ' col_ref. current and the display change only when both return 1, so a failure leaves the
        ' shown member as it was.
        get_val()
        Dim err_code As Integer
        err_code = col_170(datf11, datf12, datf2, dati11, dati12, dati2, opt, resf1, resf2, ud, title, kei_mat, current)
        If err_code = 1 Then
            err_code = col_ref(datf11, datf12, datf2, dati11, dati12, dati2, opt, resf1, resf2, ud, title, kei_mat, current - 1, 0)
            If err_code = 1 Then
                current = current - 1
                show_dat()
                show_res()
                set_stat()
            End If
        End If
    End Sub

    Private Sub show_next()
        ' Same sequence as show_before, with current + 1.
        get_val()
        Dim err_code As Integer
        err_code = col_170(datf11, datf12, datf2, dati11, dati12, dati2, opt, resf1, resf2, ud, title, kei_mat, current)
        If err_code = 1 Then
            err_code = col_ref(datf11, datf12, datf2, dati11, dati12, dati2, opt, resf1, resf2, ud, title, kei_mat, current + 1, 0)
            If err_code = 1 Then
                current = current + 1
                show_dat()
                show_res()
                set_stat()
            End If
        End If
    End Sub

    Private Sub print_begin()
        ' A fresh PrinterSettings means the dialog opens on default settings each time, not the
        ' last choice.
        PrintDialog1.PrinterSettings = New System.Drawing.Printing.PrinterSettings
        If PrintDialog1.ShowDialog() = DialogResult.OK Then
            get_val()
            ' The result of col_170 is not checked here.
            col_170(datf11, datf12, datf2, dati11, dati12, dati2, opt, resf1, resf2, ud, title, kei_mat, current)
            ' Both counters at 1 make PrintPage start with its first-page setup; Print raises
            ' PrintDocument1_PrintPage until HasMorePages is false.
            pr_page_count = 1
            pr_data_count = 1
            PrintDocument1.PrinterSettings = PrintDialog1.PrinterSettings
            PrintDocument1.DocumentName = job_name
            PrintDocument1.Print()
        End If
    End Sub

    Private Sub preview_begin()
        Dim frmPre As frmPreview
        frmPre = New frmPreview()

        get_val()
        ' Prepares the document as print_begin does, and the preview control renders it through
        ' the same PrintPage handler.
        col_170(datf11, datf12, datf2, dati11, dati12, dati2, opt, resf1, resf2, ud, title, kei_mat, current)
        pr_page_count = 1
        pr_data_count = 1
        PrintDocument1.DocumentName = job_name
        frmPre.PrintPreviewControl1.Document = PrintDocument1
        ' OK from the preview opens the print dialog through print_begin, which resets the
        ' counters again. The preview form is disposed either way.
        If frmPre.ShowDialog() = DialogResult.OK Then
            print_begin()
        End If
        frmPre.Dispose()
    End Sub

    Private Sub cboMode_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboMode.SelectedIndexChanged
        Dim istock As Integer
        Dim err_code As Integer
        Dim i As Integer

        ' Index 1 is the NG-only mode. Returning when the index equals mode also stops the
        ' re-entry raised below when SelectedIndex is set back to 0, because mode is still 0 then.
        If cboMode.SelectedIndex = mode Then Return
        get_val()
        err_code = col_170(datf11, datf12, datf2, dati11, dati12, dati2, opt, resf1, resf2, ud, title, kei_mat, current)
        If cboMode.SelectedIndex = 1 Then
            ng_count = 0
            ' Scans every member from 1 to counter with col_ref; a member is NG when any of
            ' err_index(0) to err_index(9) is positive. ng_index fills from 1, so finding members
            ' 2 and 7 gives ng_count = 2, ng_index(1) = 2 and ng_index(2) = 7.
            For istock = 1 To counter
                err_code = col_ref(datf11, datf12, datf2, dati11, dati12, dati2, opt, resf1, resf2, ud, title, kei_mat, istock, 0)
                Dim err_tot As Integer = 0
                For i = 0 To 9
                    If err_index(i) > 0 Then err_tot = err_tot + 1
                Next
                If err_tot > 0 Then
                    ng_count = ng_count + 1
                    ng_index(ng_count) = istock
                End If
            Next

            If ng_count = 0 Then
                MsgBox("NG部材はありません", MsgBoxStyle.Information, job_name)
                cboMode.SelectedIndex = 0
                ' The member shown is read back over the scan's last one.
                err_code = col_ref(datf11, datf12, datf2, dati11, dati12, dati2, opt, resf1, resf2, ud, title, kei_mat, current, 0)
                Return
            End If

            ' Both branches set mode before title_set, restart at entry 1 and load that member
            ' before redrawing.
            mode = 1
            Call title_set()
            current = 1
            err_code = col_ref(datf11, datf12, datf2, dati11, dati12, dati2, opt, resf1, resf2, ud, title, kei_mat, current, 0)
            Call show_dat()
            Call show_res()
        Else
            mode = 0
            Call title_set()
            current = 1
            err_code = col_ref(datf11, datf12, datf2, dati11, dati12, dati2, opt, resf1, resf2, ud, title, kei_mat, current, 0)
            Call show_dat()
            Call show_res()
        End If
        set_stat()
    End Sub

    Private Sub cboTitle_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboTitle.SelectedIndexChanged
        Dim i As Integer
        Dim err_code As Integer

        ' While frm_act is 1 this handler does nothing.
        If frm_act = 1 Then Return
        get_val()
        err_code = col_170(datf11, datf12, datf2, dati11, dati12, dati2, opt, resf1, resf2, ud, title, kei_mat, current)
        ' The combo index is 0-based and member numbers start at 1, so index 4 loads member 5.
        i = cboTitle.SelectedIndex + 1

        err_code = col_ref(datf11, datf12, datf2, dati11, dati12, dati2, opt, resf1, resf2, ud, title, kei_mat, i, 0)
        If err_code = 1 Then
            current = i
            show_dat()
            show_res()
        Else
            ' On a failed load the combo is put back on the current member. Changing SelectedIndex
            ' raises this handler again, which then runs col_ref for current.
            cboTitle.SelectedIndex = current - 1
        End If
        set_stat()
    End Sub

    Private Sub btnCalc0_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCalc0.Click
        ' Recomputes the shown member from the edited values with col_150 and refreshes only the
        ' results. It neither passes the member to col_170 nor changes current.
        get_val()
        If col_150(datf11, datf12, datf2, dati11, dati12, dati2, opt, resf1, resf2, ud, kei_mat) = 1 Then
            show_res()
        End If
    End Sub

    Private Sub btnPrint_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPrint.Click
        print_begin()
    End Sub

    Private Sub btnPreview_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnPreview.Click
        preview_begin()
    End Sub

    Private Sub btnBefore_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnBefore.Click
        show_before()
    End Sub

    Private Sub btnNext_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnNext.Click
        show_next()
    End Sub

    Private Sub btnClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub btnSection_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSection.Click
        Dim frmSec As frmSectionCol
        frmSec = New frmSectionCol()
        Dim i As Integer
        ' svf1 and svf2 are filled before the dialog and copied back after OK. Row 0 of datf2 is
        ' offered unless opt(4) = 4, and row 1 unless opt(4) = 3; import_data sets those codes
        ' when one of its two flags is 0.
        For i = 0 To 3
            svf1(i) = 0.0#
            svf2(i) = 0.0#
        Next
        If opt(4) <> 4 Then
            For i = 0 To 3
                svf1(i) = datf2(0, i)
            Next
        End If
        If opt(4) <> 3 Then
            For i = 0 To 3
                svf2(i) = datf2(1, i)
            Next
        End If
        If frmSec.ShowDialog() = DialogResult.OK Then
            ' Both rows are written back, so a row that was not offered takes whatever svf holds
            ' after the dialog, zeros if untouched.
            For i = 0 To 3
                datf2(0, i) = svf1(i)
                datf2(1, i) = svf2(i)
            Next
            show_dat()
        End If
        frmSec.Dispose()
    End Sub

    Private Sub PrintDocument1_PrintPage(ByVal sender As System.Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
        ' Either counter at 0 marks a finished or cancelled job, and the page event then draws
        ' nothing.
        If pr_page_count = 0 Or pr_data_count = 0 Then Exit Sub

        If pr_page_count = 1 Then
            Call pr_init(e.Graphics, e.PageBounds.Width, e.PageBounds.Height)
            ' If pr_init leaves pr_xn or pr_yn at 0, the job ends without drawing.
            If pr_xn = 0 Or pr_yn = 0 Then
                pr_page_count = 0
                pr_data_count = 0
                e.HasMorePages = False

                Exit Sub
            End If
        End If

        ' col_180 draws one page and returns the next data count. 0 means the last page is done;
        ' anything else asks for another page.
        pr_data_count = col_180(e.Graphics)

        If pr_data_count = 0 Then
            pr_page_count = 0
            e.HasMorePages = False
            ' The print read each member into the form's fields: the member shown is read back.
            col_ref(datf11, datf12, datf2, dati11, dati12, dati2, opt, resf1, resf2, ud, title, kei_mat, current, 0)
        Else
            pr_page_count = pr_page_count + 1
            ' max_page grows with each further page and is not reset in this handler.
            max_page = max_page + 1
            e.HasMorePages = True
        End If
    End Sub

    Private Sub LinkShowBase_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkShowBase.LinkClicked
        Dim frmBase As frmShowBase
        ' Returns at once when opt(LOAD_IND) is 0. Labels 8 to 11 are blanked first so they stay
        ' empty unless the Else branch fills them, which it does for any value other than 1.
        If opt(LOAD_IND) = 0 Then Return
        frmBase = New frmShowBase
        With frmBase
            .LabelBase8.Text = ""
            .LabelBase9.Text = ""
            .LabelBase10.Text = ""
            .LabelBase11.Text = ""
            ' Format "#####0" gives a whole number, so a stored 2.54 is printed as 25.
            .LabelBase1.Text = Format$(10.0 * datf2(0, 5), "#####0")
            .LabelBase2.Text = Format$(10.0 * datf2(1, 5), "#####0")
            .LabelBase3.Text = Format$(10.0 * datf2(0, 6), "#####0")
            .LabelBase4.Text = Format$(10.0 * datf2(1, 6), "#####0")
            .LabelBase5.Text = Format$(dati2(2), "#####0")
            .LabelBase6.Text = Format$(dati2(3), "#####0")
            .LabelBase7.Text = Format$(opt(11), "#####0")
            If opt(LOAD_IND) = 1 Then
                .LabelBase0.Text = "非埋込み型"
            Else
                .LabelBase0.Text = "埋込み型"
                ' Stored at 0.1 times the file value, as the plate and bolt figures above.
                .LabelBase8.Text = Format$(10.0 * datf11(34), "#####0")
                .LabelBase9.Text = Format$(opt(Sn1max), "#####0")
                ' A zero in dati2(4) or dati2(5) selects the first text and any other value the
                ' second. import_data reads both from the last line of each member's record.
                If dati2(4) = 0 Then
                    .LabelBase10.Text = "中柱"
                Else
                    .LabelBase10.Text = "側柱"
                End If
                If dati2(5) = 0 Then
                    .LabelBase11.Text = "中柱"
                Else
                    .LabelBase11.Text = "側柱"
                End If
            End If
        End With
        frmBase.ShowDialog()
        frmBase.Dispose()
    End Sub

    Sub ext_def()
        'mark_str To code
        bar_m_c(0) = "SD295"
        bar_m_c(1) = "SD345"
        bar_m_c(2) = "SD390"
        bar_m_c(3) = "SD490"
        bar_m_c(4) = "SR235"
        bar_m_c(5) = "SR295"
        bar_d_c(0) = "D10"
        bar_d_c(1) = "D13"
        bar_d_c(2) = "D16"
        bar_d_c(3) = "D19"
        bar_d_c(4) = "D22"
        bar_d_c(5) = "D25"
        bar_d_c(6) = "D29"
        bar_d_c(7) = "D32"
        bar_d_c(8) = "D35"
        bar_d_c(9) = "D38"
        bar_d_c(10) = "D41"
        bar_d_c(11) = "R9"
        bar_d_c(12) = "R13"
        bar_d_c(13) = "R16"
        bar_d_c(14) = "R19"
        bar_d_c(15) = "R22"
        bar_d_c(16) = "R25"
        bar_d_c(17) = "R28"
        bar_d_c(18) = "R32"
        bar_d_c(19) = "R35"
        bar_d_c(20) = "R38"
        bar_d_c(21) = "R41"

        bar_at(0) = 0.71
        bar_at(1) = 1.27
        bar_at(2) = 1.99
        bar_at(3) = 2.87
        bar_at(4) = 3.87
        bar_at(5) = 5.07
        bar_at(6) = 6.42
        bar_at(7) = 7.94
        bar_at(8) = 9.57
        bar_at(9) = 11.4
        bar_at(10) = 13.4
        bar_at(11) = 0.64
        bar_at(12) = 1.33
        bar_at(13) = 2.01
        bar_at(14) = 2.84
        bar_at(15) = 3.8
        bar_at(16) = 4.91
        bar_at(17) = 6.16
        bar_at(18) = 8.04
        bar_at(19) = 9.62
        bar_at(20) = 11.34
        bar_at(21) = 13.2

        gbar(0) = 11
        gbar(1) = 14
        gbar(2) = 18
        gbar(3) = 21
        gbar(4) = 25
        gbar(5) = 28
        gbar(6) = 33
        gbar(7) = 36
        gbar(8) = 40
        gbar(9) = 43
        gbar(10) = 47
        gbar(11) = 9
        gbar(12) = 13
        gbar(13) = 16
        gbar(14) = 19
        gbar(15) = 22
        gbar(16) = 25
        gbar(17) = 28
        gbar(18) = 32
        gbar(19) = 35
        gbar(20) = 38
        gbar(21) = 41

        ybar(0) = 10
        ybar(1) = 13
        ybar(2) = 16
        ybar(3) = 19
        ybar(4) = 22
        ybar(5) = 25
        ybar(6) = 29
        ybar(7) = 32
        ybar(8) = 35
        ybar(9) = 38
        ybar(10) = 41
        ybar(11) = 9
        ybar(12) = 13
        ybar(13) = 16
        ybar(14) = 19
        ybar(15) = 22
        ybar(16) = 25
        ybar(17) = 28
        ybar(18) = 32
        ybar(19) = 35
        ybar(20) = 38
        ybar(21) = 41

        Call stl_def()
        datsize = DATA_BYTE
        pr_xw = 85
        pr_yw = 30
    End Sub

    Function import_data() As Integer
        Dim buf As String
        Dim i, istock, itt, ET, jm As Integer
        ' Reads FilExp on channel 2: a four-line header, then one record per member until end of
        ' file. Each record goes into local arrays that shadow the form's opt, kei_mat, title and
        ' ud and is passed to col_170 with its 1-based number; the return value is how many
        ' members col_170 accepted. The locals get defaults only once, so a value a record does
        ' not write keeps what the previous member left.
        Dim dtf11(44) As Single
        Dim dtf12(44) As Single
        Dim dtf2(1, 7) As Single
        Dim dti11(13) As Integer
        Dim dti12(13) As Integer
        Dim dti2(5) As Integer
        Dim opt(15) As Integer
        Dim yps As Single
        Dim yps_def As Integer
        Dim kei_mat(10) As Integer
        Dim kd(0 To 10) As Integer
        Dim kn_b(1) As Integer
        Dim kn_h(1) As Integer
        Dim kn_d(1) As Integer
        Dim dat(1) As Single
        Dim sn_l(1) As Single
        Dim mx(20) As Single
        Dim my(20) As Single
        Dim rsf1(1, 39) As Single
        Dim rsf2(1, 39) As Single
        Dim val_count As Integer
        Dim err_code As Integer
        Dim title As String
        Dim ud(1) As Integer

        For i = 0 To 44
            dtf11(i) = 0
            dtf12(i) = 0
        Next i
        dtf11(32) = 1
        dtf12(32) = 1
        dtf11(12) = 1
        dtf12(12) = 1
        dtf11(27) = 1
        dtf12(27) = 1

        For itt = 0 To 1
            For ET = 0 To 7
                dtf2(itt, ET) = 0
            Next ET
        Next itt

        For i = 0 To 13
            dti11(i) = 0
            dti12(i) = 0
        Next i

        For i = 0 To 5
            dti2(i) = 0
        Next i
        dti2(0) = 3
        dti2(1) = 3

        For i = 0 To 15
            opt(i) = 0
        Next i
        opt(1) = 1
        opt(2) = 1

        For itt = 0 To 1
            For jm = 0 To 39
                rsf1(itt, jm) = 0
                rsf2(itt, jm) = 0
            Next jm
        Next itt

        FileOpen(2, FilExp, OpenMode.Input)
        Try
        buf = LineInput(2)
        get_kei_mat(buf, kei_mat)
        buf = LineInput(2)
        txt_to_val(buf, mx, val_count, 2)
        ' Codes arrive as Singles and are rounded with CInt after adding 0.1, so 3 gives CInt(3.1)
        ' = 3. Where mx is read here directly, the last txt_to_val argument matches the highest
        ' index read.
        kn_b(0) = CInt(mx(0) + 0.1)
        kn_h(0) = CInt(mx(1) + 0.1)
        kn_d(0) = CInt(mx(2) + 0.1)
        buf = LineInput(2)
        txt_to_val(buf, mx, val_count, 2)
        kn_b(1) = CInt(mx(0) + 0.1)
        kn_h(1) = CInt(mx(1) + 0.1)
        kn_d(1) = CInt(mx(2) + 0.1)
        buf = LineInput(2)
        txt_to_val(buf, mx, val_count, 3)
        yps_def = CInt(mx(0) + 0.1)
        opt(9) = CInt(mx(1) + 0.1)
        dtf11(33) = mx(2)
        dtf12(33) = mx(2)
        opt(12) = CInt(mx(3) + 0.1)
        import = 1


        istock = 0
        ' End of file is tested only before a title line. A record cut short makes LineInput
        ' throw, and Finally still closes channel 2.
        Do Until EOF(2)
            title = LineInput(2)
            buf = LineInput(2)
            txt_to_val(buf, mx, val_count, 7)
            For jm = 0 To 4
                memb_index(jm) = CInt(mx(jm) + 0.1)
            Next jm
            sn_l(0) = mx(5)
            sn_l(1) = mx(6)
            opt(15) = CInt(mx(7) + 0.1)

            buf = LineInput(2)
            txt_to_val(buf, mx, val_count, 17)
            yps = mx(17)
            ' Int truncates downward, so a first value from 0 to just under 1 takes this branch,
            ' which sets entries 0, 1, 15 and 16 from two values and the integers from four.
            ' Otherwise entries 0 and 15 are zeroed, 1 and 16 both take mx(1), and each integer
            ' pair takes one value.
            If Int(mx(0)) = 0 Then
                opt(0) = 0
                dtf11(0) = mx(2)
                dtf11(1) = mx(1)
                dtf12(0) = mx(2)
                dtf12(1) = mx(1)
                dtf11(15) = mx(1)
                dtf11(16) = mx(2)
                dtf12(15) = mx(1)
                dtf12(16) = mx(2)

                dti11(0) = CInt(mx(9) + 0.1)
                dti11(7) = CInt(mx(10) + 0.1)
                dti12(0) = CInt(mx(12) + 0.1)
                dti12(7) = CInt(mx(13) + 0.1)
            Else
                opt(0) = 1
                dtf11(0) = 0
                dtf12(0) = 0
                dtf11(1) = mx(1)
                dtf12(1) = mx(1)
                dtf11(15) = 0
                dtf12(15) = 0
                dtf11(16) = mx(1)
                dtf12(16) = mx(1)

                dti11(0) = CInt(mx(11) + 0.1)
                dti11(7) = CInt(mx(11) + 0.1)
                dti12(0) = CInt(mx(14) + 0.1)
                dti12(7) = CInt(mx(14) + 0.1)
            End If

            opt(6) = CInt(mx(7) + 0.1)
            opt(7) = CInt(mx(8) + 0.1)
            ' A packed code splits into thousands and remainder: mx(15) = 2013 gives dti11(1) = 2
            ' and dti11(2) = 13. These are the entries get_val reads from txtDati(1) and
            ' txtDati(2).
            ET = CInt(mx(15) + 0.1)
            dti11(1) = CInt(ET \ 1000)
            dti11(2) = (ET Mod 1000)
            dti12(1) = dti11(1)
            dti12(2) = dti11(2)
            ET = CInt(mx(16) + 0.1)
            dti11(8) = CInt(ET \ 1000)
            dti11(9) = (ET Mod 1000)
            dti12(8) = dti11(8)
            dti12(9) = dti11(9)

            buf = LineInput(2)
            txt_to_val(buf, mx, val_count, 20)
            ' A value above 0.1 is stored less 1, so 3 becomes opt(5) = 2. Otherwise yps_def from
            ' the header is used unchanged.
            If mx(10) > 0.1 Then
                opt(5) = CInt(mx(10) + 0.1)
                opt(5) = opt(5) - 1
            Else
                opt(5) = yps_def
            End If
            kd(0) = CInt(mx(0) + 0.1)
            kd(1) = CInt(mx(1) + 0.1)
            ' The flag pairs (1,1), (1,2), (2,1), (1,0) and (0,1) give codes 0, 1, 2, 3 and 4. Any
            ' other pair leaves opt(4) as the previous member set it, or 0 for the first.
            If kd(0) = 1 And kd(1) = 1 Then
                opt(4) = 0
            ElseIf kd(0) = 1 And kd(1) = 0 Then
                opt(4) = 3
            ElseIf kd(0) = 0 And kd(1) = 1 Then
                opt(4) = 4
            ElseIf kd(0) = 1 And kd(1) = 2 Then
                opt(4) = 1
            ElseIf kd(0) = 2 And kd(1) = 1 Then
                opt(4) = 2
            End If
            For jm = 0 To 3
                dtf2(0, jm) = mx(jm + 2)
                dtf2(1, jm) = mx(jm + 6)

            Next jm
            opt(10) = CInt(mx(11) + 0.1)
            ' Entries 5 and 6 of both dtf2 rows, dti2(2), dti2(3) and opt(11) are set only when
            ' opt(10) is nonzero. dtf11(34), dtf12(34) and opt(13) are set only when opt(10) is 2.
            ' Otherwise the earlier member's values remain.
            If opt(10) <> 0 Then
                dtf2(0, 5) = 0.1 * mx(12)
                dtf2(1, 5) = 0.1 * mx(13)
                dtf2(0, 6) = 0.1 * mx(14)
                dtf2(1, 6) = 0.1 * mx(15)
                dti2(2) = CInt(mx(16) + 0.1)
                dti2(3) = CInt(mx(17) + 0.1)
                opt(11) = CInt(mx(18) + 0.1)
                If opt(10) = 2 Then
                    dtf11(34) = 0.1 * mx(19)
                    dtf12(34) = 0.1 * mx(19)
                    opt(13) = CInt(mx(20) + 0.1)
                End If
            End If

            buf = LineInput(2)
            txt_to_val(buf, mx, val_count, 13)
            ' yps, taken from mx(17) of the earlier line, replaces mx(12) at 0.1 scale when above
            ' 0.1, so 3450 becomes 345. The same override is applied before both material imports.
            If yps > 0.1 Then mx(12) = 0.1 * yps
            opt(8) = CInt(mx(13) + 0.1)
            Call col_import_mat(dtf11, dti11, kn_b, kn_d, kn_h, mx)

            buf = LineInput(2)
            txt_to_val(buf, mx, val_count, 14)
            Call col_import_str(dtf11, mx, sn_l)

            buf = LineInput(2)
            txt_to_val(buf, mx, val_count, 13)
            If yps > 0.1 Then mx(12) = 0.1 * yps
            Call col_import_mat(dtf12, dti12, kn_b, kn_d, kn_h, mx)

            buf = LineInput(2)
            txt_to_val(buf, mx, val_count, 14)
            Call col_import_str(dtf12, mx, sn_l)

            buf = LineInput(2)
            txt_to_val(buf, mx, val_count, 14)
            buf = LineInput(2)
            txt_to_val(buf, my, val_count, 14)
            ' Both lines are read before either import: mx belongs to the first set and my to the
            ' second.
            Call col_import_str_snow(dtf11, mx)
            Call col_import_str_snow(dtf12, my)

            ' snow_case is checked only after both snow imports. When it is positive, each set
            ' goes through col_import_str again with a zeroed pair in place of sn_l.
            If snow_case > 0 Then
                dat(0) = 0
                dat(1) = 0
                Call col_import_str(dtf11, mx, dat)
                Call col_import_str(dtf12, my, dat)
            End If

            buf = LineInput(2)
            txt_to_val(buf, mx, val_count, 7)
            itt = CInt(mx(0) + 0.1)
            ET = CInt(mx(1) + 0.1)
            ' A 0 code turns the flag on and keeps the value; any other code turns it off and
            ' zeroes the value. mx(2) serves both flags of this pair and mx(5) both of the next,
            ' with itt and ET reused as scratch codes.
            If itt = 0 Then
                dti11(5) = 1
                dtf11(9) = mx(2)
            Else
                dti11(5) = 0
                dtf11(9) = 0
            End If
            If ET = 0 Then
                dti11(6) = 1
                dtf11(10) = mx(2)
            Else
                dti11(6) = 0
                dtf11(10) = 0
            End If

            itt = CInt(mx(3) + 0.1)
            ET = CInt(mx(4) + 0.1)
            If itt = 0 Then
                dti11(12) = 1
                dtf11(24) = mx(5)
            Else
                dti11(12) = 0
                dtf11(24) = 0
            End If
            If ET = 0 Then
                dti11(13) = 1
                dtf11(25) = mx(5)
            Else
                dti11(13) = 0
                dtf11(25) = 0
            End If
            dti2(4) = CInt(mx(6) + 0.1)
            dti2(5) = CInt(mx(7) + 0.1)
            ' The second set copies these four values and flags from the first, so both sets
            ' always share them.
            dtf12(9) = dtf11(9)
            dtf12(10) = dtf11(10)
            dtf12(24) = dtf11(24)
            dtf12(25) = dtf11(25)

            dti12(5) = dti11(5)
            dti12(6) = dti11(6)
            dti12(12) = dti11(12)
            dti12(13) = dti11(13)

            istock = istock + 1

            ' istock is 1-based, and a member that col_170 rejects is not counted; import stays 1
            ' for the whole loop and is reset after the file is closed.
            err_code = col_170(dtf11, dtf12, dtf2, dti11, dti12, dti2, opt, rsf1, rsf2, ud, title, kei_mat, istock)
            If err_code = 0 Then istock = istock - 1

        Loop
        Finally
            FileClose(2)
        End Try

        ' Reached only when nothing was thrown inside the Try, because Finally closes the file
        ' without resetting import.
        import = 0
        import_data = istock
    End Function
End Class
