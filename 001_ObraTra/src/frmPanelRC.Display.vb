' Shows one reinforced-concrete record at a time (input values in the LabelDatf labels, results in
' the lblResf labels), lets the user page through records, and prints or previews the current
' record. The form shares module-level state with the routines it calls: panel_ref loads the
' record numbered by its sixth argument into datf, dati, resf, title and kei_mat, and show_dat,
' show_res and set_stat then read those arrays together with current, counter and mode. Before
' leaving a record, printing or switching mode, panel_170 is called with the current record. The
' mode combo switches between listing all records and listing only those flagged in err_index.
Imports System.Drawing.Printing
Partial Public Class frmPanelRC
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Wires up the label arrays, blanks them, starts in the all-records mode, loads record 1 and
    ''' displays it.
    ''' </summary>
    Private Sub frmPanelRC_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim i As Integer

        job_name = "柱梁接合部の設計(RC)"
        Me.Text = job_name

        'Datfラベル配列にセット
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

        ' The labels were assigned only for indices 0 to 24, so MAX_DATF must not exceed 24 or the
        ' loop hits an unassigned entry.
        For i = 0 To MAX_DATF
            LabelDatf(i).Text = ""
        Next

        'Resfラベルをラベル配列にセット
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
        '计算结果标签
        For i = 0 To MAX_RESF
            ' As with LabelDatf, MAX_RESF must stay within the 0 to 10 labels assigned above.
            lblResf(i).Text = ""
            lblResf(i).ForeColor = Color.Black
        Next


        ' mode is set before cboMode.SelectedIndex, so the SelectedIndexChanged handler sees the
        ' two equal and returns at once.
        mode = 0
        ' Index 0 is unused; positions 1 to ng_count later hold record numbers, so counter + 1
        ' slots leave room for every record being flagged.
        ReDim ng_index(counter + 1)
        For i = 0 To counter
            ng_index(i) = 0
        Next

        cboMode.SelectedIndex = mode

        'コンボボックス「符号」にセット
        title_set()
        current = 1
        ' current is 1-based; this fills datf, dati and resf for record 1 before show_dat and
        ' show_res read them.
        panel_ref(datf, dati, resf, title, kei_mat, current, 0)

        'データ、計算結果を表示
        show_dat()
        show_res()
        'ボタンの設定
        set_stat()

    End Sub


    '部材番号リストのセット
    Private Sub title_set()

        Dim i As Integer
        Dim title_str As String

        ' frm_act stays 1 while the combo list is rebuilt and is cleared afterwards.
        frm_act = 1

        cboTitle.Items.Clear()

        If mode = 0 Then
            For i = 1 To counter
                ' Each record's title is read at offset (i - 1) * datsize + 1, so record 3 starts
                ' at 2 * datsize + 1.
                title_fil(title_str, 1, (i - 1) * datsize + 1)
                cboTitle.Items.Add(Trim(title_str))
            Next
        Else
            ' In the NG-only mode the list follows ng_index, so item n belongs to record
            ' ng_index(n).
            For i = 1 To ng_count
                title_fil(title_str, 1, (ng_index(i) - 1) * datsize + 1)
                cboTitle.Items.Add(Trim(title_str))
            Next
        End If

        frm_act = 0

    End Sub

    'データを表示
    Private Sub show_dat()

        Dim i As Integer
        Dim metr_out As String
        Dim k As Integer

        ' Every label starts as "-", so a field whose group is switched off by type_ind keeps the
        ' dash.
        For i = 0 To MAX_DATF
            LabelDatf(i).Text = "-"
        Next

        ' k keeps the type_ind row within 0 to 8, while the glyph below is chosen from dati(0)
        ' itself.
        k = dati(0) Mod 9
        Select Case dati(0)
            Case 0
                metr_out = "┼"
            Case 1
                metr_out = "├"
            Case 2
                metr_out = "┤"
            Case 3
                metr_out = "┴"
            Case 4
                metr_out = "┬"
            Case 5
                metr_out = "┌"
            Case 6
                metr_out = "┐"
            Case 7
                metr_out = "└"
            Case 8
                metr_out = "┘"
        End Select

        LabelDatf(20).Text = metr_out

        LinkSectionL.Enabled = False
        LinkSectionR.Enabled = False

        Dim curve As Integer
        Dim d_bar As Integer

        ' bar_d_c holds two blocks of names 11 apart, and bar_maru(2) picks the block.
        If bar_maru(2) = 0 Then
            curve = 0
        Else
            curve = 11
        End If

        ' Each type_ind(k, n) column switches one group of labels on; only groups 0 and 1 enable
        ' the section links.
        If type_ind(k, 0) > 0 Then
            LabelDatf(0).Text = Format(datf(13), "####0.00")
            LabelDatf(2).Text = Format(datf(0), "#####0")
            LabelDatf(4).Text = Format(datf(1), "#####0")
            LabelDatf(6).Text = get_bar_str(dati(1), dati(18), dati(9), 0)
            LabelDatf(7).Text = get_bar_str(dati(2), dati(19), dati(9), 0)

            d_bar = dati(22)
            ' Codes above 10 index hi_bar_name after subtracting 10, so 13 shows hi_bar_name(3);
            ' code 4 with bar_maru(2) nonzero shows bar_d_c(15).
            If d_bar > 10 Then
                LabelDatf(10).Text = hi_bar_name(d_bar - 10)
            Else
                LabelDatf(10).Text = bar_d_c(curve + d_bar)
            End If
            LabelDatf(12).Text = get_bar_str(dati(3), 0, dati(10), 1)

            ' dati(24) = 1 adds the extra value in labels 21 to 24; show_res uses the same flag
            ' for its results in slots 7 to 10.
            If dati(24) = 1 Then
                LabelDatf(21).Text = Format(datf(14), "####0.00")
            End If

            LinkSectionL.Enabled = True
        End If
        If type_ind(k, 1) > 0 Then
            LabelDatf(1).Text = Format(datf(15), "####0.00")
            LabelDatf(3).Text = Format(datf(3), "#####0")
            LabelDatf(5).Text = Format(datf(4), "#####0")
            LabelDatf(8).Text = get_bar_str(dati(4), dati(20), dati(11), 0)
            LabelDatf(9).Text = get_bar_str(dati(5), dati(21), dati(11), 0)


            d_bar = dati(23)
            If d_bar > 10 Then
                LabelDatf(11).Text = hi_bar_name(d_bar - 10)
            Else
                LabelDatf(11).Text = bar_d_c(curve + d_bar)
            End If
            LabelDatf(13).Text = get_bar_str(dati(6), 0, dati(12), 1)

            If dati(24) = 1 Then
                LabelDatf(22).Text = Format(datf(16), "####0.00")
            End If

            LinkSectionR.Enabled = True
        End If
        If type_ind(k, 2) > 0 Then
            LabelDatf(14).Text = Format(datf(17), "####0.00")

            ' A first dimension of 0.1 or less leaves label 16 blank and shows only the second
            ' value with a φ suffix.
            If datf(6) > 0.1 Then
                LabelDatf(16).Text = Format(datf(6), "#####0")
                LabelDatf(18).Text = Format(datf(7), "#####0")
            Else
                LabelDatf(16).Text = ""
                LabelDatf(18).Text = Format(datf(7), "#####0") & "φ"
            End If

            If dati(24) = 1 Then
                LabelDatf(23).Text = Format(datf(18), "####0.00")
            End If
        End If

        If type_ind(k, 3) > 0 Then
            LabelDatf(15).Text = Format(datf(19), "####0.00")

            If datf(9) > 0.1 Then
                LabelDatf(17).Text = Format(datf(9), "#####0")
                LabelDatf(19).Text = Format(datf(10), "#####0")
            Else
                LabelDatf(17).Text = ""
                LabelDatf(19).Text = Format(datf(10), "#####0") & "φ"
            End If

            If dati(24) = 1 Then
                LabelDatf(24).Text = Format(datf(20), "####0.00")
            End If
        End If

        ' current is 1-based and the combo index 0-based, so record 1 selects item 0.
        cboTitle.SelectedIndex = current - 1
        frm_act = 0

        show_err()

    End Sub

    'メッセージを表示
    Private Sub show_err()

        Dim err_str As String
        Dim err_j As Integer
        Dim i As Integer

        ' err_index is checked in order 0, 1, 2 and the first positive entry decides the message,
        ' so index 0 outranks index 1.
        err_j = -1
        For i = 0 To 2
            If (err_index(i) > 0) Then
                err_j = i
                Exit For
            End If
        Next

        Select Case err_j
            Case -1
                err_str = "なし"
            Case 0
                err_str = "せん断耐力が不足"
            Case 1
                err_str = "終局時のせん断耐力が不足"
        End Select

        lblWarning.Text = err_str

    End Sub

    'Resfラベルに計算結果値をセット
    Private Sub show_res()

        Dim res_eval(10) As String
        Dim res_err(10) As Integer

        For i As Integer = 0 To MAX_RESF
            res_eval(i) = ""
            res_err(i) = 0
        Next

        ' resf(5) below 0.001 counts as no result, so the lblResf labels are cleared and the
        ' method returns.
        If resf(5) < 0.001 Then
            For i As Integer = 0 To MAX_RESF
                lblResf(i).Text = ""
                lblResf(i).ForeColor = Color.Black
            Next
            Exit Sub
        End If

        ' dati(28) picks both this basis text and which slots receive the moment values below.
        If dati(28) = 1 Then
            res_eval(0) = "柱のせん断力の割増しによる"
        ElseIf dati(28) = 2 Then
            '梁の降伏曲げによる
            res_eval(0) = "梁の降伏曲げによる"
        End If

        ' num_out_00 is given the target slot and formats resf(5) into it.
        num_out_00(resf(5), res_eval(1))

        res_eval(2) = Format(resf(13), "##0.000")

        'M0j
        If dati(28) = 1 Then
            ' With dati(28) = 1, slots 4 and 5 are filled from datf and slot 3 stays empty;
            ' otherwise only slot 3 is filled.
            num_out_00(datf(29), res_eval(4))
            num_out_00(datf(27), res_eval(5))
        Else
            num_out_00(resf(12), res_eval(3))
        End If
        num_out_00(resf(11), res_eval(6))
        ' The test is strict: resf(11) = 120 against resf(5) = 100 gives "> QDj" in black, but
        ' equal values give "< QDj" and flag the slot red.
        If resf(11) > resf(5) Then
            res_eval(6) = res_eval(6) & " > QDj"
        Else
            res_eval(6) = res_eval(6) & " < QDj"
            res_err(6) = 1
        End If

        ' Slots 7 to 10 are filled only when dati(24) = 1 and stay empty otherwise.
        If dati(24) = 1 Then
            num_out_00(resf(23), res_eval(7))
            If dati(27) = 0 Then
                res_eval(7) = res_eval(7) & " ( 梁降伏 )"
            Else
                res_eval(7) = res_eval(7) & " ( 柱降伏 )"
            End If
            'ＱDju
            num_out_00(resf(21), res_eval(8))
            ' Same strict comparison as slot 6, here against resf(23).
            If resf(21) > resf(23) Then
                res_eval(8) = res_eval(8) & " > QDju"
            Else
                res_eval(8) = res_eval(8) & " < QDju"
                res_err(8) = 1
            End If

            res_eval(9) = Format(resf(7), "##0.00")
            res_eval(10) = Format(resf(22), "#######0")
        End If

        ' Flagged slots turn OrangeRed and all others are reset to black, so a colour left from
        ' the previous record does not carry over.
        For i As Integer = 0 To MAX_RESF
            lblResf(i).Text = res_eval(i)
            If res_err(i) = 0 Then
                lblResf(i).ForeColor = Color.Black
            Else
                lblResf(i).ForeColor = Color.OrangeRed
            End If
        Next

        ' The early exit above skips this call, so lblWarning is then left as show_dat last set
        ' it.
        show_err()

    End Sub

    'NEXT BEFORE ボタンの制御
    Private Sub set_stat()

        ' Both buttons are re-enabled first and then disabled at the ends; with a single record
        ' (counter = 1) both end up disabled.
        btnBefore.Enabled = True
        btnNext.Enabled = True


        If mode = 0 Then
            '全データ参照モード
            If current = 1 Then
                btnBefore.Enabled = False
            End If
            If current = counter Then
                btnNext.Enabled = False
            End If

            ' Shows the position as, for example, "3 / 12".
            LabelCurData.Text = Format(current, "###0") & " / " & Format(counter, "###0")
        Else
            'エラーのみ参照モード
            If current = 1 Then
                btnBefore.Enabled = False
            End If
            If current = ng_count Then
                btnNext.Enabled = False
            End If

            LabelCurData.Text = Format(current, "###0") & " / " & Format(ng_count, "###0")
        End If

    End Sub

    'データのチェック及び取得
    Private Sub get_val()


    End Sub

    ''' <summary>
    ''' Moves to the previous record only if panel_170 succeeds for the current one and panel_ref
    ''' then loads current - 1; if either call does not return 1, current and the display stay
    ''' unchanged.
    ''' </summary>
    Private Sub show_before()

        Dim ret_val As Integer

        get_val()
        ret_val = panel_170(datf, dati, resf, title, kei_mat, current)

        If ret_val = 1 Then
            ret_val = panel_ref(datf, dati, resf, title, kei_mat, current - 1, 0)
            If ret_val = 1 Then
                current = current - 1
                show_dat()
                show_res()
                set_stat()
            End If
        End If

    End Sub

    Private Sub show_next()

        Dim ret_val As Integer

        get_val()
        ret_val = panel_170(datf, dati, resf, title, kei_mat, current)

        If ret_val = 1 Then
            ' Same two-step check as show_before, loading current + 1.
            ret_val = panel_ref(datf, dati, resf, title, kei_mat, current + 1, 0)
            If ret_val = 1 Then
                current = current + 1
                show_dat()
                show_res()
                set_stat()
            End If
        End If

    End Sub

    'Print添付
    Private Sub print_begin()
        '设定打印属性
        PrintDialog1.PrinterSettings = New Printing.PrinterSettings


        ' A cancelled dialog returns before the record is passed to panel_170 or anything is
        ' printed.
        If PrintDialog1.ShowDialog() <> Windows.Forms.DialogResult.OK Then
            Exit Sub
        End If

        get_val()

        Dim ret_val As Integer
        ret_val = panel_170(datf, dati, resf, title, kei_mat, current)

        ' Both counters are reset to 1 before each print run, so a later run starts from the same
        ' values as the first.
        pr_page_count = 1
        pr_data_count = 1

        ' The printer chosen in the dialog is copied to the document, because the dialog does not
        ' print by itself.
        PrintDocument1.PrinterSettings = PrintDialog1.PrinterSettings
        PrintDocument1.DocumentName = job_name

        '开始文档
        PrintDocument1.Print()


    End Sub

    Private Sub preview_begin()

        Dim frmPre As New frmPreview

        get_val()
        Dim ret_val As Integer
        ret_val = panel_170(datf, dati, resf, title, kei_mat, current)

        pr_page_count = 1
        pr_data_count = 1

        PrintDocument1.DocumentName = job_name

        ' The preview renders PrintDocument1, and the counters were reset just above for this.
        frmPre.PrintPreviewControl1.Document = PrintDocument1

        ' Confirming the preview leads to print_begin, which shows the printer dialog and calls
        ' panel_170 again.
        If frmPre.ShowDialog() = Windows.Forms.DialogResult.OK Then
            print_begin()
        End If
        ' A form shown with ShowDialog is not disposed on close, so it is disposed here.
        frmPre.Dispose()


    End Sub

    '動作モード変更
    Private Sub cboMode_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboMode.SelectedIndexChanged

        'frm_actはコンボボックス初期化中を表す  1:初期化中

        If cboMode.SelectedIndex = mode Then
            ' Also stops re-entry when Load or this handler sets SelectedIndex while mode already
            ' equals the new value.
            Exit Sub
        End If

        get_val()

        Dim ret_val As Integer
        Dim ok_count As Integer
        ret_val = panel_170(datf, dati, resf, title, kei_mat, current)

        If cboMode.SelectedIndex = 1 Then
            'エラーのみ参照モードに変更する時の処理

            Dim i As Integer
            Dim j As Integer

            ' Scanning reuses the shared arrays, so after the loop they hold the last record and
            ' must be reloaded.
            ng_count = 0
            For i = 1 To counter
                panel_ref(datf, dati, resf, title, kei_mat, i, 0)

                ok_count = 0
                ' A record counts as NG if any of err_index(0) to err_index(9) is positive;
                ' show_err looks only at indices 0 to 2.
                For j = 0 To 9
                    If err_index(j) > 0 Then
                        ok_count = ok_count + 1
                    End If
                Next

                If ok_count > 0 Then
                    ng_count = ng_count + 1
                    ' ng_index fills from position 1 upward, matching the 1-based current used in
                    ' this mode.
                    ng_index(ng_count) = i
                End If
            Next

            If ng_count = 0 Then
                MsgBox("NG部材はありません", vbOKOnly + vbInformation, job_name)
                ' mode is still 0 here, so the event raised by this assignment exits early; the
                ' current record is reloaded without changing the display.
                cboMode.SelectedIndex = 0
                panel_ref(datf, dati, resf, title, kei_mat, current, 0)
            Else
                ' mode must change before title_set, which builds the list from mode.
                mode = 1
                title_set()
                current = 1
                panel_ref(datf, dati, resf, title, kei_mat, current, 0)

                'データ、計算結果を表示
                show_dat()
                show_res()
                'ボタンの設定
                set_stat()
            End If
        Else
            ' Going back to all records also restarts at record 1.
            mode = 0
            title_set()
            current = 1
            panel_ref(datf, dati, resf, title, kei_mat, current, 0)

            'データ、計算結果を表示
            show_dat()
            show_res()
            'ボタンの設定
            set_stat()
        End If

    End Sub

End Class
