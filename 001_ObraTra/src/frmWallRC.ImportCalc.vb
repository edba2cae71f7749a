' Keeps a list of wall members as fixed-size records in file channel 1 and lets the form step
' through them, recalculate them, screen them for failures and print them. Every move to another
' record follows one order: get_val copies the controls into dati, swall_170 checks and
' recalculates the shown member through swall_150 and writes it back, and swall_ref then loads the
' target record into the shared datf, dati, resf, title and kei_mat fields. In mode 0 the record
' numbers run 1..counter; in mode 1 they run 1..ng_count and are mapped through ng_index to the
' flagged records. import_data fills the file from the text file FilExp. Printing saves the
' current member, resets pr_page_count and pr_data_count to 1, and lets PrintDocument1_PrintPage
' call swall_180 once per page until it returns 0.
Partial Public Class frmWallRC
    Inherits System.Windows.Forms.Form
    'インポートデータのフラグ
    Private Sub set_stat()
        ' Both buttons start enabled and are turned off only at the ends of the range. With
        ' current 3 of 12 the label reads "3 / 12". A single record disables both buttons.
        btnBefore.Enabled = True
        btnNext.Enabled = True
        ' Mode 0 pages over all counter records, and the other mode over the ng_count flagged
        ' ones.
        If mode = 0 Then
            If current = 1 Then
                btnBefore.Enabled = False
            End If
            If current = counter Then
                btnNext.Enabled = False
            End If
            LabelCurData.Text = Format(current, "###0") & " / " & _
            Format(counter, "###0")
        Else
            If current = 1 Then
                btnBefore.Enabled = False
            End If
            If current = ng_count Then
                btnNext.Enabled = False
            End If
            LabelCurData.Text = Format(current, "###0") & " / " & _
            Format(ng_count, "###0")
        End If
    End Sub
    Private Sub get_val()
        '生データ設定
        dati(0) = cboBar1.SelectedIndex
        ' A zero here is stored as 100, so swall_150 works with 100/10 = 10. Values over 450 set
        ' err_index(2) there.
        dati(1) = CInt(txtDati.Value)
        If dati(1) = 0 Then dati(1) = 100
    End Sub

    Private Sub show_before()
        Dim ret As Int32, bf_id As Int32

        '生データ入力
        get_val()
        '現データ登録
        ret = swall_170(datf, dati, resf, title, kei_mat, current)
        ' If swall_150 rejects the input, nothing is written and the form stays on the same record
        ' with the user's values still shown.
        If ret <> 1 Then Exit Sub

        '前のデータ引き出し
        bf_id = current - 1
        ret = swall_ref(datf, dati, resf, title, kei_mat, bf_id, 0)
        If ret <> 1 Then Exit Sub

        current = current - 1
        '新データ表示
        show_dat()
        show_res()
        'ボタン
        set_stat()
    End Sub

    Private Sub show_next()
        Dim ret As Int32, nx_id As Int32

        '生データ入力
        get_val()
        '現データ登録
        ret = swall_170(datf, dati, resf, title, kei_mat, current)
        If ret <> 1 Then Exit Sub

        '次のデータ引き出し
        nx_id = current + 1
        ret = swall_ref(datf, dati, resf, title, kei_mat, nx_id, 0)
        If ret <> 1 Then Exit Sub

        current = current + 1
        '新データ表示
        show_dat()
        show_res()
        'ボタン
        set_stat()
    End Sub
    Private Sub print_begin()
        ' New settings are created on every call, so choices from an earlier dialog are not
        ' carried over.
        PrintDialog1.PrinterSettings = New System.Drawing.Printing.PrinterSettings
        Dim r As DialogResult = PrintDialog1.ShowDialog()
        If r <> DialogResult.OK Then Exit Sub
        '印刷処理
        'ページ・データカウンタ
        get_val()
        ' swall_180 prints from the file, so the shown member is saved first. The result is
        ' ignored, so a rejected member prints as last stored.
        swall_170(datf, dati, resf, title, kei_mat, current)
        ' Page 1 makes PrintPage run pr_init, and record 1 is where swall_180 starts.
        pr_page_count = 1
        pr_data_count = 1
        PrintDocument1.PrinterSettings = PrintDialog1.PrinterSettings
        PrintDocument1.DocumentName = job_name
        PrintDocument1.Print()
    End Sub
    Private Sub preview_begin()
        Dim f_pre As New frmPreview
        'ページ数カウンタ
        get_val()
        swall_170(datf, dati, resf, title, kei_mat, current)
        pr_page_count = 1
        pr_data_count = 1
        PrintDocument1.DocumentName = job_name
        f_pre.PrintPreviewControl1.Document = PrintDocument1
        Dim r As DialogResult = f_pre.ShowDialog()
        ' The preview renders through the same PrintDocument1 and counters, which print_begin
        ' resets again before the real print.
        f_pre.Dispose()
        If r <> DialogResult.OK Then Exit Sub
        print_begin()
    End Sub

    Private Sub cboMode_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboMode.SelectedIndexChanged
        Dim i As Int32, j As Int32, k As Int32

        ' Selecting the current mode does nothing. This also ends the re-entry caused when the
        ' no-NG branch sets SelectedIndex back to 0 while mode is still 0.
        If cboMode.SelectedIndex = mode Then Exit Sub
        get_val()
        swall_170(datf, dati, resf, title, kei_mat, current)
        If cboMode.SelectedIndex = 1 Then
            '通常モード-->エラーチェックモード
            ng_count = 0
            ' mode is still 0 during this scan, so swall_ref reads records by their direct number.
            For i = 1 To counter
                ' The flags come back as swall_150 set them at the record's last save. Only
                ' indices 0 to 2 are ever set there.
                swall_ref(datf, dati, resf, title, kei_mat, i, 0)
                k = 0
                For j = 0 To 9
                    If err_index(j) > 0 Then k = k + 1
                Next
                If k > 0 Then
                    ng_count = ng_count + 1
                    ' ng_index is 1-based. For example, if records 2 and 5 are flagged, ng_count
                    ' is 2, ng_index(1) = 2 and ng_index(2) = 5.
                    ng_index(ng_count) = i
                End If
            Next
            If ng_count = 0 Then
                MsgBox("NG部材はありません", MsgBoxStyle.Information, job_name)
                cboMode.SelectedIndex = 0
                ' The scan left the last record in the shared arrays, so the shown one is read
                ' back.
                swall_ref(datf, dati, resf, title, kei_mat, current, 0)
            Else
                ' The mode changes only after the scan, because swall_ref chooses positions from
                ' it.
                mode = 1
                title_set()
                'データ表示
                current = 1
                swall_ref(datf, dati, resf, title, kei_mat, current, 0)
                show_dat()
                show_res()
                set_stat()
            End If
        Else
            'エラーチェックモード-->通常モード
            mode = 0
            title_set()
            'データ表示
            current = 1
            swall_ref(datf, dati, resf, title, kei_mat, current, 0)
            show_dat()
            show_res()
            set_stat()
        End If
    End Sub

    Private Sub cboTitle_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboTitle.SelectedIndexChanged
        Dim ret As Int32, sel_id As Int32

        ' While frm_act is 1, the handler neither saves nor loads anything.
        If frm_act = 1 Then Exit Sub
        '生データ入力
        get_val()
        '現データ登録
        ret = swall_170(datf, dati, resf, title, kei_mat, current)
        ' The combo index is 0-based, but record numbers start at 1.
        sel_id = cboTitle.SelectedIndex + 1
        ret = swall_ref(datf, dati, resf, title, kei_mat, sel_id, 0)
        If ret = 1 Then
            current = sel_id
            '新データ表示
            show_dat()
            show_res()
        Else
            ' Setting SelectedIndex again raises this handler, which then saves and reads back the
            ' current record.
            cboTitle.SelectedIndex = current - 1
        End If
        'ボタン
        set_stat()
    End Sub

    Private Sub btnCalc0_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCalc0.Click
        Dim ret As Int32

        '生データ入力
        get_val()
        ' This recalculates and shows results only; nothing is written to the file until the next
        ' save.
        ret = swall_150(datf, dati, resf, kei_mat)
        If ret = 1 Then show_res()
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

    Private Sub PrintDocument1_PrintPage(ByVal sender As System.Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
        ' Zero counters mean the job has finished or was abandoned, so any later page call draws
        ' nothing.
        If pr_page_count = 0 Or pr_data_count = 0 Then Exit Sub
        If pr_page_count = 1 Then
            '初期処理
            pr_init(e.Graphics, e.PageBounds.Width, e.PageBounds.Height)
            ' pr_init sets the layout grid; a zero count in either direction means no entry fits,
            ' so the job ends on the first page.
            If pr_xn = 0 Or pr_yn = 0 Then
                pr_page_count = 0
                pr_data_count = 0
                e.HasMorePages = False
                Exit Sub
            End If
        End If

        '印刷処理
        pr_data_count = swall_180(e.Graphics)
        If pr_data_count = 0 Then
            pr_page_count = 0
            e.HasMorePages = False
            ' The print read each member into the form's fields: the member shown is read back.
            swall_ref(datf, dati, resf, title, kei_mat, current, 0)
        Else
            pr_page_count = pr_page_count + 1
            max_page = max_page + 1
            e.HasMorePages = True
        End If
    End Sub
    Public Sub ext_def()
        ' The tables are parallel by index. bar_d_c entries 0 to 10 are D names and 11 to 21 are R
        ' names, and bar_at uses the same index, which is why swall_150 adds 11 for round bars.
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
        ' For example, bar_d_c(2) "D16" pairs with bar_at(2) 1.99.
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
        '鉄筋径名称 kei
        kei(0) = "   D10"
        ' Combined entries sit between their two neighbours, and atf holds the mean of their
        ' areas. For example, atf(1) = (0.71 + 1.27) / 2 = 0.99.
        kei(1) = "D10D13"
        kei(2) = "   D13"
        kei(3) = "D13D16"
        kei(4) = "   D16"
        kei(5) = "D16D19"
        kei(6) = "   D19"
        kei(7) = "   D22"
        kei(8) = "   D25"
        kei(9) = "    R9"
        kei(10) = " R9R13"
        kei(11) = "   R13"
        kei(12) = "R13R16"
        kei(13) = "   R16"
        kei(14) = "R16R19"
        kei(15) = "   R19"
        kei(16) = "   R22"
        kei(17) = "   R25"
        '鉄筋面積 atf
        atf(0) = 0.71
        atf(1) = 0.99
        atf(2) = 1.27
        atf(3) = 1.63
        atf(4) = 1.99
        atf(5) = 2.43
        atf(6) = 2.87
        atf(7) = 3.87
        atf(8) = 5.07
        atf(9) = 0.64
        atf(10) = 0.985
        atf(11) = 1.33
        atf(12) = 1.67
        atf(13) = 2.01
        atf(14) = 2.425
        atf(15) = 2.84
        atf(16) = 3.8
        atf(17) = 4.91
        ' gbar follows the same 0-10 / 11-21 split as bar_d_c. bar_dtf picks gbar(n) or gbar(11 +
        ' n).
        gbar(0) = 11 : gbar(1) = 14 : gbar(2) = 18 : gbar(3) = 21 : gbar(4) = 25
        gbar(5) = 28 : gbar(6) = 33 : gbar(7) = 36 : gbar(8) = 40 : gbar(9) = 43
        gbar(10) = 47
        gbar(11) = 9 : gbar(12) = 13 : gbar(13) = 16 : gbar(14) = 19 : gbar(15) = 22
        gbar(16) = 25 : gbar(17) = 28 : gbar(18) = 32 : gbar(19) = 35 : gbar(20) = 38
        gbar(21) = 41
        'データ１レコードのサイズ(byte)
        datsize = DATA_BYTE
        pr_xw = 93 : pr_yw = 17
    End Sub
    Public Function import_data() As Int32
        Dim ss As String, fg1 As String, fg2 As String, fg3 As String, nx As Int32
        ' These locals shadow the form's fields of the same names, so importing leaves the shown
        ' member's arrays untouched.
        Dim datf(Dn) As Single, dati(Sn) As Int32, resf(Rn) As Single, i As Int32, r As Int32
        Dim kei_mat(10) As Int32, data As Int32
        Dim kin(1, 1) As Single, wfc(14) As Single, wfs(14) As Single, tfs(14) As Single
        Dim id As Int32, title As String, wk_kei As String

        For i = 0 To Dn
            datf(i) = 0.0#
        Next
        For i = 0 To Sn
            dati(i) = 0
        Next
        For i = 0 To Rn
            resf(i) = 0.0#
        Next
        ' Layout: a line for kei_mat, a common line, then five lines per member (title, index
        ' line, main bars, web bars, hoop bars).
        FileOpen(2, FilExp, OpenMode.Input)
        Try

        'データ切り替え
        wk_kei = LineInput(2)
        '共通
        fg1 = LineInput(2)
        get_kei_mat(wk_kei, kei_mat)
        txt_to_val(fg1, wfc, data, 5)
        '副壁
        kin(0, 0) = wfc(0) : kin(0, 1) = wfc(1) : kin(1, 0) = wfc(2) : kin(1, 1) = wfc(3)
        ' Neither dati(22) nor datf(24) is set in the loop, so every imported member shares these
        ' two values. Other unset slots carry over from the previous member.
        dati(22) = CInt(wfc(4) + 0.1)
        datf(24) = wfc(5)
        import = 1
        '個別
        nx = 0
        Do While Not EOF(2)
            title = LineInput(2)
            fg1 = LineInput(2)
            txt_to_val(fg1, wfc, data, 4)
            For i = 0 To 4
                ' Adding 0.1 leaves integer-valued fields unchanged; for example, 3.0 becomes
                ' CInt(3.1) = 3.
                memb_index(i) = CInt(wfc(i) + 0.1)
            Next
            ' The second index value picks the row of kin, which has only rows 0 and 1.
            r = memb_index(1)
            '配筋記号
            '主筋
            fg1 = LineInput(2)
            '腹筋
            fg2 = LineInput(2)
            '帯筋
            fg3 = LineInput(2)
            txt_to_val(fg1, wfc, data, 14)
            txt_to_val(fg2, wfs, data, 11)
            txt_to_val(fg3, tfs, data, 11)
            datf(0) = wfc(0)
            datf(1) = wfc(1)
            datf(2) = wfc(2)
            datf(4) = wfc(3)
            datf(5) = wfc(4)
            dati(0) = CInt(wfc(5) + 0.1)
            dati(1) = CInt(wfc(6) + 0.1)
            datf(12) = wfc(7)
            dati(15) = CInt(wfc(8) + 0.1)
            datf(10) = wfc(9)
            dati(19) = CInt(wfc(10) + 0.1)
            dati(20) = CInt(wfc(11) + 0.1)
            dati(16) = CInt(wfc(12) + 0.1)
            dati(17) = CInt(wfc(13) + 0.1)
            dati(18) = CInt(wfc(14) + 0.1)
            datf(11) = kin(r, 0)
            datf(23) = kin(r, 1)

            ' Any negative value is stored as -1.
            If wfs(0) < 0.0# Then
                dati(25) = -1
            Else
                dati(25) = CInt(wfs(0) + 0.1)
            End If
            dati(26) = CInt(wfs(1) + 0.1)
            dati(27) = CInt(wfs(2) + 0.1)
            For i = 0 To 8
                datf(13 + i) = wfs(3 + i)
            Next
            datf(6) = tfs(0)
            datf(7) = tfs(1)
            datf(8) = tfs(6)
            datf(9) = tfs(7)
            dati(8) = CInt(tfs(2) + 0.1)
            dati(9) = CInt(tfs(3) + 0.1)
            dati(10) = CInt(tfs(4) + 0.1)
            dati(23) = CInt(tfs(5) + 0.1)
            dati(11) = CInt(tfs(8) + 0.1)
            dati(12) = CInt(tfs(9) + 0.1)
            dati(13) = CInt(tfs(10) + 0.1)
            dati(24) = CInt(tfs(11) + 0.1)
            ' Records are numbered 1..nx in file order, and nx is returned as the record count. A
            ' member that swall_170 rejects is not counted, and the next one takes its record.
            nx = nx + 1
            '書き込み
            id = swall_170(datf, dati, resf, title, kei_mat, nx)
            ' A rejected member's position is reused by the next one, so no gaps are left in the
            ' record numbers.
            If id = 0 Then nx = nx - 1
        Loop
        Finally
        ' Finally closes the file and clears import even when a read throws; the exception still
        ' propagates and nx is not returned.
        FileClose(2)
        import = 0
        End Try
        import_data = nx
    End Function
    Private Function swall_170(ByVal datf() As Single, ByVal dati() As Int32, ByVal resf() As Single, _
               ByVal title As String, ByVal kei_mat() As Int32, ByVal n As Int32) As Int32
        Dim ret As Int32, pos As Int32, i As Int32
        Dim d0 As Int16


        'チェック
        ret = swall_150(datf, dati, resf, kei_mat)
        ' Nothing is written on a failed check, so the stored record keeps its previous content.
        If ret = 0 Then
            swall_170 = 0
            Exit Function
        End If
        'データ書き込み
        If mode = 0 Then
            ' For example, with n = 3 the record starts at byte 2 * datsize + 1.
            pos = (n - 1) * datsize + 1
        Else
            pos = (ng_index(n) - 1) * datsize + 1
        End If
        ' The following FilePut calls carry no position, so they continue on from title_fil's
        ' access at pos.
        title_fil(title, 0, pos)
        ' Field order: memb_index(5), err_index(10), datf, resf, dati, kei_mat(11). swall_ref
        ' reads in exactly this order. The Int16 fields raise an overflow for values outside the
        ' Int16 range.
        For i = 0 To 4
            d0 = memb_index(i)
            FilePut(1, d0)
        Next
        For i = 0 To 9
            d0 = err_index(i)
            FilePut(1, d0)
        Next
        For i = 0 To Dn
            FilePut(1, datf(i))
        Next
        For i = 0 To Rn
            FilePut(1, resf(i))
        Next
        For i = 0 To Sn
            d0 = dati(i)
            FilePut(1, d0)
        Next
        For i = 0 To 10
            d0 = kei_mat(i)
            FilePut(1, d0)
        Next
        swall_170 = 1
    End Function
    Private Function swall_ref(ByRef datf() As Single, ByRef dati() As Int32, ByRef resf() As Single, _
               ByRef title As String, ByRef kei_mat() As Int32, ByVal n As Int32, Optional ByVal nPrn As Int32 = 0) As Int32
        Dim pos As Int32, i As Int32
        Dim d0 As Int16

        '位置計算
        If mode = 0 Or nPrn = 1 Then
            pos = (n - 1) * datsize + 1
        Else
            pos = (ng_index(n) - 1) * datsize + 1
        End If
        '読み込み位置
        title_fil(title, 1, pos)
        ' These reads overwrite the shared memb_index and err_index along with the ByRef arrays.
        For i = 0 To 4
            FileGet(1, d0)
            memb_index(i) = d0
        Next
        For i = 0 To 9
            FileGet(1, d0)
            err_index(i) = d0
        Next
        For i = 0 To Dn
            FileGet(1, datf(i))
        Next
        For i = 0 To Rn
            FileGet(1, resf(i))
        Next
        For i = 0 To Sn
            FileGet(1, d0)
            dati(i) = d0
        Next
        For i = 0 To 10
            FileGet(1, d0)
            kei_mat(i) = d0
        Next
        ' The shown code returns 1 after every read.
        swall_ref = 1
    End Function
    Private Function swall_150(ByRef datf0() As Single, ByRef dati() As Int32, ByRef resf() As Single, ByVal kei_mat() As Int32) As Int32
        Dim dsn As Int32, fc_s As Single, pw As Single
        ' Working on a copy means the unit conversions below reach only the calculation, while the
        ' caller's datf0 is what swall_170 stores.
        Dim datf(37) As Single, fc() As Single, i As Int32
        Dim qy As Single, aw As Single, aa As Single, ps As Single
        Dim ndt As Int32
        ReDim fc(1)
        '初期設定
        For i = 0 To 9
            err_index(i) = 0
        Next
        'データコピー
        For i = 0 To Dn
            datf(i) = datf0(i)
        Next
        datf(10) = kn_to_t(datf(10))
        datf(12) = 10.0 * datf(12)
        'チェック
        If datf(0) < 0.001! Or datf(1) < 0.001! Or datf(12) < 0.001! Then
            If datf(0) < 0.001! Then
                err_300("壁厚")
            ElseIf datf(1) < 0.001! Then
                err_300("L")
            ElseIf datf(12) < 0.001! Then
                err_300("Fc")
            Else
                err_200("柱せいの合計がスパン長をこえています", 0)
            End If
            swall_150 = 0 : Exit Function
        End If
        'データ設定
        For i = 0 To Rn
            resf(i) = 0.0#
        Next
        resf(0) = datf(18)
        resf(1) = datf(19)
        resf(2) = datf(20)
        resf(3) = datf(21)

        ' bar_ft and fc are filled from the concrete settings just assigned, and fc(1) feeds
        ' resf(7) and resf(11) to resf(12).
        set_bar_ft1(bar_ft)
        con_use = datf(12) : con_mat = dati(15)
        con_fs(fc)
        If bar_maru(5) = 0 Then
            '主筋
            If dati(0) < 2 Then
                ndt = 0
            ElseIf dati(0) < 4 Then
                ndt = 1
            ElseIf dati(0) < 6 Then
                ndt = 2
            Else
                ndt = dati(0) - 3
            End If
            aw = bar_ft(kei_mat(ndt), 1)
            dsn = 0
        Else
            '丸鋼の場合
            If bar_maru(6) < 2 Then
                aw = bar_si(10)
            Else
                aw = bar_si(12)
            End If
            dsn = 9
        End If

        '同一配筋断面(中子筋)
        resf(4) = 100.0 * datf(1)
        If dati(19) = 0 Then resf(4) = resf(4) + 0.5 * datf(7)
        If dati(20) = 0 Then resf(4) = resf(4) + 0.5 * datf(9)
        'わきbs(腹筋伸長用)
        resf(5) = 100.0 * datf(1) - 0.5 * (datf(7) + datf(9))
        '同一配筋断面(横筋比)
        If dati(1) > 0 Then
            ' Int32 / Int32 yields a Double here; for example, 250 / 10 = 25.
            fc_s = dati(1) / 10
            If dati(18) = 0 Then
                pw = 2.0
            Else
                pw = 1.0
            End If
            ' For example, with dati(0) = 2 and dsn = 0, atf(2) = 1.27; with datf(0) = 15 and fc_s
            ' = 20 this gives 2 * 1.27 / 300 ≈ 0.00847, then capped at 2 * qy and 0.012. When
            ' dati(1) is 0, resf(6) stays 0.
            resf(6) = pw * atf(dsn + dati(0)) / (datf(0) * fc_s)
            fc_s = dati(17) / 10
            qy = pw * atf(dsn + dati(16)) / (datf(0) * fc_s)
            If resf(6) > 2.0 * qy Then resf(6) = 2.0 * qy
            If resf(6) > 0.012 Then resf(6) = 0.012
        End If
        'jmwl
        resf(7) = 0.001 * datf(0) * resf(4) * fc(1)
        'jtwl((D=0)
        resf(8) = 0.001 * resf(5) * datf(0) * resf(6) * aw
        '柱配筋
        If bar_maru(4) = 0 Then
            dsn = 0
        Else
            dsn = 11
        End If
        For i = 0 To 1
            ' If either value is 0 for a side, resf(9 + i) and resf(11 + i) stay at their zeroed
            ' 0.
            If dati(8 + 3 * i) > 0 And dati(10 + 3 * i) > 0 Then
                ' Indices up to 10 use the built-in tables; larger ones use hi_bar_data row index
                ' - 10.
                If dati(9 + 3 * i) <= 10 Then
                    '鉄筋名称No.0-10
                    aa = dati(8 + 3 * i) * bar_at(dsn + dati(9 + 3 * i))
                    If bar_maru(4) = 0 Then
                        aw = bar_ft(kei_mat(dati(9 + 3 * i)), 1)
                    Else
                        If bar_maru(6) < 2 Then
                            aw = bar_si(10)
                        Else
                            aw = bar_si(12)
                        End If
                    End If
                    ps = 0.002
                Else
                    '鉄筋名称No.11-23
                    aa = dati(8 + 3 * i) * hi_bar_data((dati(9 + 3 * i) - 10), 1)
                    aw = hi_bar_data((dati(9 + 3 * i) - 10), 3)
                    ' SI data give it in N/mm², ten times smaller than the bar_ft scale, as in frmColRC.
                    If unit_si = 1 And unit_conv = 1 Then aw = 10 * aw
                    ps = hi_bar_data((dati(9 + 3 * i) - 10), 4)
                End If
                '柱筋比
                pw = CSng(aa / (datf(6 + 2 * i) * (dati(10 + 3 * i) / 10)))
                ' The ratio is clamped to 0.002..0.012, so 0.015 becomes 0.012 and 0.001 becomes
                ' 0.002.
                If pw > 0.012 Then
                    pw = 0.012
                ElseIf pw < 0.002 Then
                    pw = 0.002
                End If
                resf(9 + i) = pw
                '柱主筋耐力
                aa = CSng(0.8 * datf(7 + 2 * i))
                resf(11 + i) = 0.001 * datf(6 + 2 * i) * aa * (1.5 * fc(1) + 0.5 * aw * (pw - ps))
            End If
        Next
        '中子柱筋耐力
        If dati(19) = 0 Then
            pw = 1.0
        Else
            pw = 0.5
        End If
        If dati(20) = 0 Then
            qy = 1.0
        Else
            qy = 0.5
        End If
        ' Each side counts fully when its flag is 0 and half otherwise.
        resf(13) = pw * resf(11) + qy * resf(12)
        '壁量
        resf(14) = resf(8) + resf(13)
        '壁量計算用強度(long.)
        If resf(7) > resf(14) Then
            resf(15) = resf(7)
        Else
            resf(15) = resf(14)
        End If
        '壁量(入力値x地震地域係数)
        resf(16) = resf(3) * resf(15)
        '必要な壁量
        resf(17) = datf(10) * datf(11)
        '判定
        If resf(16) < resf(17) Then err_index(0) = err_index(0) + 1
        'ftw-10
        If resf(6) < 0.01 * datf(23) Then err_index(1) = err_index(1) + 1
        If dati(1) > 450 Then err_index(2) = err_index(2) + 1

        swall_150 = 1
    End Function
    Private Function bar_dtf(ByVal nbar1 As Int32, ByVal nbar2 As Int32, ByVal d As Single) As Single
        Dim dsize As Single, dreal As Single

        ' For example, with nbar2 = 2, nbar1 = 0, both bar_maru flags 0 and d = 3, the result is 3
        ' + 0.1 * (18 + 0.5 * 11) = 5.35.
        If nbar2 > 10 Then
            dsize = hi_bar_data(nbar2 - 10, 0)
        Else
            If bar_maru(4) = 0 Then
                dsize = gbar(nbar2)
            Else
                dsize = gbar(11 + nbar2)
            End If
        End If
        If bar_maru(3) = 0 Then
            dreal = d + 0.1 * (dsize + 0.5 * gbar(nbar1))
        Else
            dreal = d + 0.1 * (dsize + 0.5 * gbar(11 + nbar1))
        End If
        bar_dtf = dreal
    End Function
    Private Function swall_180(ByVal g As System.Drawing.Graphics) As Int32
        Dim resf(Rn) As Single, nn As Int32, dati(Sn) As Int32
        Dim datf(Dn) As Single, i As Int32, page_count As Int32, data_count As Int32
        Dim p_memb_index(9) As Int32, p_err_index(2) As Int32, n_pr_xn As Int32
        Dim kei_mat(10) As Int32, pr_dcount As Int32, title As String

        ' The counters are copied once; the page's result goes back to the caller instead of being
        ' written to these fields here.
        page_count = pr_page_count : data_count = pr_data_count
        '開始座標
        cur_x = origin_x : cur_y = origin_y
        '左上座標
        pr_page(g, page_count)
        'データ数を初期設定
        n_pr_xn = 0
        pr_dcount = 0
        ' Records are read by direct number into local arrays, so the form's arrays stay as they
        ' are, but memb_index and err_index are overwritten, which PrintPage undoes once the job
        ' ends.
        For nn = data_count To counter
            'データ参照
            i = swall_ref(datf, dati, resf, title, kei_mat, nn, 1)
            If i <= 0 Then swall_180 = 0 : Exit Function
            swall_181(g, datf, dati, resf, title, kei_mat)
            pr_dcount = pr_dcount + 1
            ' At most two columns are used per page. With pr_yn = 3, pr_xn = 2 and counter = 10,
            ' page 1 prints 1-3 and 4-6 and returns 7, and page 2 prints 7-10 and returns 0.
            If nn < counter And pr_dcount = pr_yn Then
                pr_dcount = 0
                If pr_xn = 1 Or n_pr_xn = 1 Then
                    'データ終了(A4/A3)
                    swall_180 = nn + 1
                    Exit Function
                End If
                n_pr_xn = 1
            End If
            ' The layout position advances after every entry, including the move to the second
            ' column.
            pr_set_info(n_pr_xn, pr_dcount)
        Next
        'データ終了
        swall_180 = 0
    End Function

End Class
