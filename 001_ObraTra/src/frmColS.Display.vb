' Shows one column record at a time and lets the user page through, filter, recalculate and print
' them. On load, the designer labels are gathered into the LabelDatf and lblResf arrays. col_ref
' then fills the shared arrays datf1, datf2, dati, opt, resf1, resf2, resi and title for record
' `current`, and show_dat, show_res and set_stat paint the inputs, results and navigation buttons.
' Every move runs col_170 on the current record first and changes `current` only when the calls
' return 1. frm_act = 1 marks code-driven changes to cboTitle so that its handler ignores them.
' Printing is driven page by page through the shared counters pr_page_count and pr_data_count.
Option Explicit On

Imports System.Drawing.Printing

Partial Public Class frmColS
    Inherits System.Windows.Forms.Form

    Private Sub frmColS_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim i, j As Integer

        ' job_name is reused later as the form caption, the print document name and the message
        ' box title.
        job_name = "柱の設計(S)"
        Me.Text = job_name

        ' The array slots must match the designer labels one to one, because show_dat writes each
        ' value by slot index.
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
        LabelDatf(14) = LabelDatf14
        LabelDatf(15) = LabelDatf15
        LabelDatf(16) = LabelDatf16
        LabelDatf(17) = LabelDatf17
        LabelDatf(18) = LabelDatf18
        LabelDatf(19) = LabelDatf19
        LabelDatf(20) = LabelDatf20
        LabelDatf(21) = LabelDatf21
        LabelDatf(22) = LabelDatf22
        LabelDatf(23) = LabelDatf23
        LabelDatf(24) = LabelDatf24
        LabelDatf(25) = LabelDatf25
        LabelDatf(26) = LabelDatf26

        ' The loop runs to MAX_DATF, so every slot up to that bound must be assigned above or
        ' LabelDatf(i) would be Nothing.
        For i = 0 To MAX_DATF '26
            LabelDatf(i).Text = ""
        Next
        '-----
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
        lblResf(30) = lblResf30
        lblResf(31) = lblResf31
        lblResf(32) = lblResf32
        lblResf(33) = lblResf33
        lblResf(34) = lblResf34
        lblResf(35) = lblResf35
        lblResf(36) = lblResf36
        lblResf(37) = lblResf37
        lblResf(38) = lblResf38
        lblResf(39) = lblResf39
        lblResf(40) = lblResf40
        lblResf(41) = lblResf41
        lblResf(42) = lblResf42
        lblResf(43) = lblResf43
        lblResf(44) = lblResf44

        For i = 0 To MAX_RESF '44
            lblResf(i).Text = ""
        Next

        ' Mode 0 walks all `counter` records. ng_index is sized so that the 1-based NG list filled
        ' in cboMode_SelectedIndexChanged can hold up to `counter` entries.
        mode = 0
        ReDim ng_index(counter + 1)
        For i = 0 To counter
            ng_index(i) = 0
        Next
        ' Setting the index here raises cboMode_SelectedIndexChanged, which returns at once
        ' because the index already equals mode.
        cboMode.SelectedIndex = mode

        LabelChoki.Text = "長期検定比"
        LabelTanki.Text = "短期検定比"

        ' In the snow case the hidden long-term input and result labels stay hidden for the form's
        ' lifetime, because nothing in this file sets them visible again.
        If snow_case = 1 Then
            For i = 11 To 14
                LabelDatf(i).Visible = False
            Next
            For i = 17 To 22
                LabelDatf(i).Visible = False
            Next
            Me.Text = job_name & "：積雪時"
            lblDatfNL.Text = "NS"
            lblDatfML.Text = "MS"
            lblDatfQL.Text = "QS"
            LabelMLR.Text = "MS"
            LabelQLR.Text = "QS"
            LabelChoki.Text = "短期検定比"

            For i = 12 To 28
                lblResf(i).Visible = False
            Next
            For i = 33 To 40
                lblResf(i).Visible = False
            Next
            For i = 43 To MAX_RESF
                lblResf(i).Visible = False
            Next
        End If

        ' Order matters: the title list must exist before show_dat selects an entry in it, and
        ' col_ref must fill the arrays before any show_ routine reads them.
        title_set()
        current = 1
        col_ref(datf1, datf2, dati, opt, resf1, resf2, resi, title, current, 0)
        show_dat()
        show_res()
        set_stat()

    End Sub

    Private Sub title_set()
        Dim i As Integer
        Dim wstr As String

        ' Clearing and refilling cboTitle would otherwise fire its handler, which would load
        ' records mid-rebuild.
        frm_act = 1

        cboTitle.Items.Clear()
        If mode = 0 Then
            For i = 1 To counter
                ' Each record's title is read at byte offset (i - 1) * datsize + 1; for example,
                ' with a datsize of 100, record 3 starts at 201.
                title_fil(wstr, 1, (i - 1) * datsize + 1)
                cboTitle.Items.Add(Trim(wstr))
            Next
        Else
            For i = 1 To ng_count
                ' In mode 1 the list position is mapped to the real record number through
                ' ng_index, so entry 2 reads the title of record ng_index(2).
                title_fil(wstr, 1, (ng_index(i) - 1) * datsize + 1)
                cboTitle.Items.Add(Trim(wstr))
            Next
        End If

        frm_act = 0

    End Sub

    Private Sub show_dat()
        Dim i As Integer
        Dim wstr As String
        Dim wstrn As String

        ' Only the H-shape branch writes LabelShape2, so it is cleared first to drop text left
        ' from a previous record.
        LabelShape2.Text = ""
        wstrn = " " & get_steel_name(dati(0), opt(0))
        If dati(0) = 4 Then
            LabelShape1.Text = shape_box(datf2) & wstrn
        ElseIf dati(0) = 5 Then
            LabelShape1.Text = shape_pipe(datf2) & wstrn
        Else
            LabelShape1.Text = shape_h(datf2) & wstrn
            If dati(1) = 0 Then
                LabelShape2.Text = " ( 強軸方向： X )"
            Else
                LabelShape2.Text = " ( 強軸方向： Y )"
            End If
        End If

        For i = 0 To 2
            num_out_32(datf1(i), wstr)
            LabelDatf(i).Text = wstr
        Next
        ' Labels 3 to 18 take datf1(3) to datf1(18) as whole numbers, while labels 25 and 26 take
        ' datf1(38) and datf1(39).
        For i = 3 To 17 + 1
            wstr = Format(datf1(i), "######0")
            LabelDatf(i).Text = wstr
        Next
        LabelDatf(25).Text = Format(datf1(38), "######0")
        LabelDatf(26).Text = Format(datf1(39), "######0")

        ' Labels 19 to 22 come from datf1(25) to datf1(28) and are blanked unless calc_opt1 is 1.
        For i = 0 To 3
            If calc_opt1 = 1 Then
                wstr = Format(datf1(25 + i), "######0")
            Else
                wstr = ""
            End If
            LabelDatf(19 + i).Text = wstr
        Next

        For i = 0 To 1
            num_out_32(datf1(29 + i), wstr)
            LabelDatf(23 + i).Text = wstr
        Next

        ' opt(1) to opt(4) hold hundredths. For example, opt(1) = opt(2) = 150 shows "1.50" with
        ' the X tag, while differing values show opt(2) with the column-base tag. The block is
        ' hidden when all four sum to zero or in the snow case.
        If opt(1) + opt(2) + opt(3) + opt(4) = 0 Or snow_case = 1 Then
            LabelReikan1.Visible = False
            LabelReikan2.Visible = False
        Else
            LabelReikan1.Visible = True
            LabelReikan2.Visible = True
            If opt(1) = opt(2) Then
                wstr = Format(opt(1) / 100, "#0.00") & " ( X方向 )"
            Else
                wstr = Format(opt(2) / 100, "#0.00") & " ( X方向柱脚 )"
            End If
            wstr = wstr & "  "
            If opt(3) = opt(4) Then
                wstr = wstr & Format(opt(3) / 100, "#0.00") & " ( Y方向 )"
            Else
                wstr = wstr & Format(opt(4) / 100, "#0.00") & " ( Y方向柱脚 )"
            End If
            LabelReikan2.Text = wstr

        End If
        '--

        frm_act = 1
        ' The guard keeps this programmatic selection from re-entering
        ' cboTitle_SelectedIndexChanged.
        cboTitle.SelectedIndex = current - 1
        frm_act = 0

        show_err()

    End Sub

    Private Sub show_err()
        Dim wstr As String
        Dim wer As Integer
        Dim i As Integer

        ' The first of err_index(0) to err_index(3) with a positive value decides the message, so
        ' lower indexes take priority. For example, {0, 2, 1, 0} gives wer = 1 and the shear
        ' message. With no positive entry, wer stays -1.
        wer = -1
        For i = 0 To 3
            If err_index(i) > 0 Then
                wer = i
                Exit For
            End If
        Next

        Select Case wer
            Case -1 : wstr = "なし"
            Case 0 : wstr = "曲げ耐力が不足"
            Case 1 : wstr = "せん断耐力が不足"
            Case 2 : wstr = "幅厚比が規定値を超える"
            Case 3 : wstr = "細長比が200を超える"
        End Select
        lblWarning.Text = wstr

    End Sub

    Private Sub show_res()
        Dim wstr As String
        Dim ip(), id(), i As Integer
        Dim wv() As String
        Dim c() As Integer

        ' ip maps each display slot to an index in resf1 or resf2. Slot 28 is filled from resi
        ' instead, so ip(28) = -1 is never used as an index.
        ReDim ip(40)
        ReDim wv(MAX_RESF)
        ReDim c(MAX_RESF)
        For i = 0 To MAX_RESF '44
            wv(i) = ""
            c(i) = 0
        Next

        ip(0) = 16
        ip(1) = 14
        ip(2) = 17
        ip(3) = 15
        ip(4) = 18
        ip(5) = 19

        ip(6) = 35
        ip(7) = 37
        ip(8) = 35
        ip(9) = 38

        ip(10) = 30
        ip(11) = 31

        ip(12) = 22
        ip(13) = 20
        ip(14) = 23
        ip(15) = 21
        ip(16) = 24
        ip(17) = 25
        ip(18) = 26

        ip(19) = 20
        ip(20) = 27
        ip(21) = 21
        ip(22) = 28
        ip(23) = 29

        ip(24) = 32
        ip(25) = 33
        ip(26) = 41
        ip(27) = 42
        ip(28) = -1

        ' Slots 29 to 40 reuse the resf indexes of earlier slots but read resf2 instead of resf1.
        ' For example, slot 29 shows resf2(14) beside slot 1's resf1(14).
        ip(29) = ip(1)
        ip(30) = ip(3)
        ip(31) = ip(4)
        ip(32) = ip(5)
        ip(33) = ip(13)
        ip(34) = ip(15)
        ip(35) = ip(16)
        ip(36) = ip(17)
        ip(37) = ip(19)
        ip(38) = ip(21)
        ip(39) = ip(22)
        ip(40) = ip(23)

        ' Slots 6 to 9 are formatted by num_out_f and never colored. Every other slot turns
        ' OrangeRed when its value exceeds 1; for example, resf1(16) = 1.05 flags slot 0.
        For i = 0 To 25
            If 6 <= i And i <= 9 Then
                wstr = num_out_f(resf1(ip(i)))
            Else
                num_out_22(resf1(ip(i)), wstr)
            End If
            If (Not (6 <= i And i <= 9)) Then
                If resf1(ip(i)) > 1 Then c(i) = 1
            End If

            wv(i) = wstr
        Next

        ' Slots 26 and 27 use the num_out_41 format and are never flagged.
        For i = 26 To 27
            num_out_41(resf1(ip(i)), wstr)
            wv(i) = wstr
        Next

        ' resi(0) and resi(1) values 0 to 3 map to FA to FD, and negative entries are skipped. For
        ' example, {1, 2} gives "FB / FC" and {0, -1} gives "FA".
        wstr = ""
        For i = 0 To 1
            If resi(i) >= 0 Then
                If i = 1 Then wstr = wstr & " / "
                Select Case resi(i)
                    Case 0
                        wstr = wstr & "FA"
                    Case 1
                        wstr = wstr & "FB"
                    Case 2
                        wstr = wstr & "FC"
                    Case 3
                        wstr = wstr & "FD"
                    Case 4
                        wstr = ""
                End Select
            End If
        Next
        wv(28) = wstr

        For i = 29 To 41 - 1
            num_out_22(resf2(ip(i)), wstr)
            If resf2(ip(i)) > 1 Then c(i) = 1
            wv(i) = wstr
        Next

        ' Each of slots 41 to 44 shows the larger of resf1(54 + i) and resf2(54 + i). For example,
        ' 0.8 against 1.2 shows 1.2 in OrangeRed. In the snow case the slot is left blank.
        For i = 0 To 3
            wstr = ""
            If snow_case = 0 Then
                Dim wf As Single
                If resf1(54 + i) > resf2(54 + i) Then
                    wf = resf1(54 + i)
                Else
                    wf = resf2(54 + i)
                End If
                If wf > 1 Then c(41 + i) = 1
                num_out_22(wf, wstr)
            End If

            wv(41 + i) = wstr
        Next

        ' Colors are set both ways because the labels are reused across records, and a flag from
        ' the previous record would otherwise persist.
        For i = 0 To MAX_RESF '44
            lblResf(i).Text = wv(i)
            If c(i) = 0 Then
                lblResf(i).ForeColor = Drawing.Color.Black
            Else
                lblResf(i).ForeColor = Drawing.Color.OrangeRed
            End If
        Next

        show_err()
    End Sub

    ''' <summary>
    ''' With current = 1 the back button is disabled, and at the last record the next button is; a
    ''' single record disables both. The label reads, for example, "3 / 12".
    ''' </summary>
    Private Sub set_stat()

        btnBefore.Enabled = True
        btnNext.Enabled = True

        If mode = 0 Then
            If current = 1 Then btnBefore.Enabled = False
            If current = counter Then btnNext.Enabled = False
            LabelCurData.Text = Format(current, "###0") & " / " & Format(counter, "###0")
        Else
            If current = 1 Then btnBefore.Enabled = False
            If current = ng_count Then btnNext.Enabled = False
            LabelCurData.Text = Format(current, "###0") & " / " & Format(ng_count, "###0")
        End If

    End Sub

    Private Sub get_val()
    End Sub

    ''' <summary>
    ''' col_170 runs on the record being left, and a result other than 1 cancels the move. current
    ''' is decremented only after col_ref returns 1, so a failed load leaves the position unchanged.
    ''' </summary>
    Private Sub show_before()
        Dim ist As Integer

        get_val()
        ist = col_170(datf1, datf2, dati, opt, resf1, resf2, _
                resi, title, current)

        If ist <> 1 Then Exit Sub
        ist = col_ref(datf1, datf2, dati, opt, resf1, resf2, _
                resi, title, current - 1, 0)
        If ist <> 1 Then Exit Sub
        current = current - 1
        show_dat()
        show_res()
        set_stat()
    End Sub

    ''' <summary>
    ''' This mirrors show_before but moves forward: the record index and the display change only
    ''' when both col_170 and col_ref return 1.
    ''' </summary>
    Private Sub show_next()
        Dim ist As Integer

        get_val()
        ist = col_170(datf1, datf2, dati, opt, resf1, resf2, _
                resi, title, current)

        If ist <> 1 Then Exit Sub
        ist = col_ref(datf1, datf2, dati, opt, resf1, resf2, _
                    resi, title, current + 1, 0)
        If ist <> 1 Then Exit Sub
        current = current + 1
        show_dat()
        show_res()
        set_stat()
    End Sub

    ''' <summary>
    ''' A fresh PrinterSettings is used for each print. Both counters are set to 1 so that the first
    ''' PrintPage call runs pr_init.
    ''' </summary>
    Private Sub print_begin()

        PrintDialog1.PrinterSettings = New Printing.PrinterSettings
        If PrintDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            Dim ist As Integer

            get_val()
            ist = col_170(datf1, datf2, dati, opt, resf1, resf2, _
                        resi, title, current)
            pr_page_count = 1
            pr_data_count = 1
            PrintDocument1.PrinterSettings = PrintDialog1.PrinterSettings
            PrintDocument1.DocumentName = job_name
            PrintDocument1.Print()
        End If

    End Sub

    ''' <summary>
    ''' The counters are reset before the preview control renders the document. If the preview
    ''' returns OK, print_begin resets them again for the real print.
    ''' </summary>
    Private Sub preview_begin()
        Dim ist As Integer
        Dim fpr As frmPreview

        fpr = New frmPreview
        get_val()
        ist = col_170(datf1, datf2, dati, opt, resf1, resf2, _
                    resi, title, current)
        pr_page_count = 1
        pr_data_count = 1
        PrintDocument1.DocumentName = job_name
        fpr.PrintPreviewControl1.Document = PrintDocument1
        If fpr.ShowDialog() = Windows.Forms.DialogResult.OK Then
            print_begin()
        End If
        fpr.Dispose()

    End Sub

    Private Sub cboMode_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboMode.SelectedIndexChanged
        Dim ist, i, ll, lss As Integer

        ' This early exit stops re-entry when the handler itself sets cboMode back to 0 with mode
        ' still 0, and when Load sets the initial index.
        If cboMode.SelectedIndex = mode Then Exit Sub
        get_val()
        ist = col_170(datf1, datf2, dati, opt, resf1, resf2, _
                    resi, title, current)

        If cboMode.SelectedIndex = 1 Then
            '----->NG selection
            ng_count = 0
            ' Each record is loaded in turn through col_ref, so the shared arrays end up holding
            ' the last record; the branches below reload the member to show.
            For i = 1 To counter
                col_ref(datf1, datf2, dati, opt, resf1, resf2, _
                        resi, title, i, 0)
                ll = 0
                ' A record counts as NG when any of err_index(0) to err_index(9) is positive. Its
                ' record number is stored 1-based in ng_index(ng_count).
                For lss = 0 To 9
                    If err_index(lss) > 0 Then
                        ll = ll + 1
                    End If
                Next
                If ll > 0 Then
                    ng_count = ng_count + 1
                    ng_index(ng_count) = i
                End If
            Next
            ' With no NG record, the combo is put back to "all" and the record that was shown
            ' before the scan is reloaded.
            If ng_count = 0 Then
                MsgBox("NG部材はありません", MsgBoxStyle.Information, job_name)
                cboMode.SelectedIndex = 0
                col_ref(datf1, datf2, dati, opt, resf1, resf2, _
                        resi, title, current, 0)
            Else
                ' mode must be set before title_set so that the title list holds only NG records.
                mode = 1
                title_set()
                current = 1
                col_ref(datf1, datf2, dati, opt, resf1, resf2, _
                        resi, title, current, 0)
                show_dat()
                show_res()
                set_stat()
            End If

        Else
            '----->ALL
            mode = 0
            title_set()
            current = 1
            col_ref(datf1, datf2, dati, opt, resf1, resf2, _
                    resi, title, current, 0)
            show_dat()
            show_res()
            set_stat()
        End If

    End Sub

    Private Sub cboTitle_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboTitle.SelectedIndexChanged
        Dim wcd, ist As Integer

        ' frm_act = 1 means the selection was changed by code, which must not trigger a load.
        If frm_act = 1 Then Exit Sub
        get_val()
        ist = col_170(datf1, datf2, dati, opt, resf1, resf2, _
                    resi, title, current)

        ' The combo is 0-based and records are 1-based, so list entry 0 is record 1.
        wcd = cboTitle.SelectedIndex + 1
        ist = col_ref(datf1, datf2, dati, opt, resf1, resf2, _
                    resi, title, wcd, 0)
        If ist = 1 Then
            current = wcd
            show_dat()
            show_res()
        Else
            ' When the load fails, the selection returns to the record still on show.
            cboTitle.SelectedIndex = current - 1
        End If
        set_stat()
    End Sub

    Private Sub btnCalc0_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCalc0.Click
        Dim ist As Integer

        get_val()
        ' col_150 recomputes from the arrays already in memory without a record number, and the
        ' results are redrawn only when it returns 1.
        ist = col_150(datf1, datf2, dati, opt, resf1, resf2, resi)
        If ist = 1 Then
            show_res()
        End If
    End Sub

    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click
        print_begin()
    End Sub

    Private Sub btnPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPreview.Click
        preview_begin()
    End Sub

    Private Sub btnBefore_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBefore.Click
        show_before()
    End Sub

    Private Sub btnNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNext.Click
        show_next()
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub
    Private Sub btnSection_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSection.Click
        Dim frmSec As frmSection
        Dim i As Integer

        frmSec = New frmSection
        ' The dati(0) section codes 4 and 5 map to job_flg 4 and 5, and all others map to 3,
        ' matching the branches in show_dat.
        If dati(0) = 4 Then
            job_flg = 4
        ElseIf dati(0) = 5 Then
            job_flg = 5
        Else
            job_flg = 3
        End If
        ' datf2(0) to datf2(4) go to frmSection through svf1 and are copied back only on OK, so
        ' Cancel leaves the section unchanged.
        For i = 0 To 4
            svf1(i) = datf2(i)
        Next
        If frmSec.ShowDialog() = Windows.Forms.DialogResult.OK Then
            For i = 0 To 4
                datf2(i) = svf1(i)
            Next
            show_dat()
        End If
        frmSec.Dispose()
    End Sub

    Private Sub PrintDocument1_PrintPage(ByVal sender As System.Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
        Dim ist As Integer

        ' Either counter at 0 means printing has ended or was never started through print_begin or
        ' preview_begin.
        If pr_page_count = 0 Or pr_data_count = 0 Then Exit Sub
        If pr_page_count = 1 Then
            pr_init(e.Graphics, e.PageBounds.Width, e.PageBounds.Height)
            ' If pr_init leaves pr_xn or pr_yn at 0, the job ends before anything is drawn.
            If pr_xn = 0 Or pr_yn = 0 Then
                pr_page_count = 0
                pr_data_count = 0
                e.HasMorePages = False
                Exit Sub
            End If
        End If

        ' col_180 draws this page. A return of 0 means nothing is left, and any other value asks
        ' for another page.
        pr_data_count = col_180(e.Graphics)

        If pr_data_count = 0 Then
            pr_page_count = 0
            e.HasMorePages = False
            ' The print read each member into the form's fields: the member shown is read back.
            col_ref(datf1, datf2, dati, opt, resf1, resf2, resi, title, current, 0)
        Else
            pr_page_count = pr_page_count + 1
            ' max_page grows by one for each extra page requested, and pr_page_count above 1 skips
            ' pr_init on later pages.
            max_page = max_page + 1
            e.HasMorePages = True
        End If
    End Sub

    ''' <summary>
    ''' stl_def runs before stl_def_add. datsize, set here from DATA_BYTE, is the record stride that
    ''' title_set uses to find titles.
    ''' </summary>
    Public Sub ext_def()
        stl_def()
        stl_def_add()
        datsize = DATA_BYTE
        new_fb = 1
        pr_xw = 90
        pr_yw = 22
    End Sub

End Class
