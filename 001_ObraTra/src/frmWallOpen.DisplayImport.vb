' Drives the wall-opening reinforcement form: it pages through member records kept in a fixed-size
' record file, shows each member's input and results, lets the user change three reinforcing bar
' counts and sizes, and recalculates, saves, prints or previews. Records move between the file and
' the shared arrays datf, dati, resf, title and kei_mat through swall_ref, which reads them, and
' swall_170, which recalculates through swall_150 and then writes. Moving to another member and
' changing mode both save the current record before loading the next one. The mode flag chooses
' between all members and only the members with error flags, and ng_index maps a list position to
' a record number. import_data fills the record file from a text file, and ext_def sets the bar
' tables that the display indexes into.
Option Strict Off
Option Explicit On

Partial Public Class frmWallOpen
	Inherits System.Windows.Forms.Form
    '******************************************
    Private Sub frmWallOpen_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim i As Integer

        job_name = "壁の開口補強筋の計算"
        Me.Text = job_name

        ' Designer labels are gathered into an array so show_dat can address them by index; the
        ' last slot is filled through MAX_DATF, so no slot stays empty only when MAX_DATF is 22.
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
        LabelDatf(MAX_DATF) = LabelDatf22
        For i = 0 To MAX_DATF
            LabelDatf(i).Text = ""
        Next i

        ' Same pattern for the result labels, which leaves no gap only when MAX_RESF is 28.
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
        lblResf(MAX_RESF) = lblResf28
        For i = 0 To MAX_RESF
            lblResf(i).Text = ""
        Next i

        mode = 0
        cboMode.SelectedIndex = mode

        ' ng_index is used from slot 1 up to ng_count by the NG scan, so it is sized past counter.
        ReDim ng_index(counter + 1)
        For i = 0 To counter
            ng_index(i) = 0
        Next i

        Dim j As Integer
        ' The three combos offer five sizes: D10 to D22 from bar_d_c(0..4), or R9 to R22 from
        ' bar_d_c(11..15) when bar_maru(5) is non-zero. The selected index is stored in dati as
        ' is, so it is relative to this offset.
        If bar_maru(5) = 0 Then
            j = 0
        Else
            j = 11
        End If

        For i = 0 To 4
            cboBar1.Items.Add(bar_d_c(j + i))
            cboBar2.Items.Add(bar_d_c(j + i))
            cboBar3.Items.Add(bar_d_c(j + i))
        Next i

        Call title_set()

        ' Records are numbered from 1, and record 1 is loaded into the shared arrays before
        ' anything is shown.
        current = 1
        Call swall_ref(datf, dati, resf, title, kei_mat, current)

        Call show_dat()
        Call show_res()
        Call set_stat()
    End Sub

    Private Sub title_set()
        Dim i As Integer
        Dim wk As String

        ' While frm_act is 1, cboTitle_SelectedIndexChanged returns at once, so rebuilding the
        ' list neither saves nor loads records.
        frm_act = 1

        cboTitle.Items.Clear()
        If mode = 0 Then
            For i = 1 To counter
                ' Record i starts at (i - 1) * datsize + 1; for example, i = 3 gives 2 * datsize +
                ' 1. Passing 1 reads the title stored there.
                Call title_fil(wk, 1, (i - 1) * datsize + 1)
                cboTitle.Items.Add(Trim(wk))
            Next i
        Else
            For i = 1 To ng_count
                ' In NG mode, list position i maps to record ng_index(i), so the list holds only
                ' flagged members.
                Call title_fil(wk, 1, (ng_index(i) - 1) * datsize + 1)
                cboTitle.Items.Add(Trim(wk))
            Next i
        End If

        frm_act = 0
    End Sub
    '******************************************
    '・データをフォームに表示
    '
    Private Sub show_dat()
        Dim i As Integer
        Dim mess As String

        'ラベルの表示を消去
        For i = 0 To MAX_DATF
            LabelDatf(i).Text = ""
        Next i

        ' The value is scaled by 0.001 and shown with two decimals, so datf(1) = 3500 shows as
        ' 3.50.
        LabelDatf(0).Text = Format(0.001 * datf(1), "##0.00")
        LabelDatf(1).Text = Format(0.001 * datf(2), "##0.00")
        LabelDatf(2).Text = Format(datf(0), "####0")
        LabelDatf(3).Text = Format(datf(5), "#####0")
        LabelDatf(4).Text = Format(datf(3), "#####0")
        LabelDatf(5).Text = Format(datf(4), "#####0")

        '壁筋
        ' The wall bars index kei, whose round bars start at 9; the bars below index bar_d_c, whose
        ' round bars start at 11. Each offset follows its own bar_maru switch, as in swall_181.
        If bar_maru(5) = 0 Then
            i = 0
        Else
            i = 9
        End If
        ' The prefix depends only on dati(18), which import_data fills from fc(4).
        If dati(18) = 0 Then
            mess = "2-"
        Else
            mess = "1-"
        End If
        ' Example: with round bars (offset 9) and dati(2) = 2, kei(11) gives R13, followed by @
        ' and the dati(3) value.
        LabelDatf(6).Text = mess & Trim(kei(i + dati(2))) & "@" & Format(dati(3), "####0")
        LabelDatf(7).Text = mess & Trim(kei(i + dati(0))) & "@" & Format(dati(1), "####0")

        '開口補強に使用可能な主筋
        If bar_maru(3) = 0 Then
            i = 0
        Else
            i = 11
        End If
        ' This is a count and a bar name: dati(10) = 4 with dati(11) = 1 and deformed bars gives
        ' 4-D13. bar_maru(3) governs this pair and bar_maru(1) governs the next pair.
        LabelDatf(8).Text = dati(10) & "-" & bar_d_c(i + dati(11))
        LabelDatf(9).Text = dati(12) & "-" & bar_d_c(i + dati(13))
        If bar_maru(1) = 0 Then
            i = 0
        Else
            i = 11
        End If
        LabelDatf(10).Text = dati(14) & "-" & bar_d_c(i + dati(15))
        LabelDatf(11).Text = dati(16) & "-" & bar_d_c(i + dati(17))

        LabelDatf(12).Text = Format(datf(16), "#####0")
        LabelDatf(13).Text = Format(datf(17), "#0.00")

        '開口の形状
        ' The target opening is datf(6..9) when only one opening is considered or dati(21) is 0,
        ' else datf(10..13); the other block is the second opening, left blank when there is none.
        For i = 0 To 3
            If dati(19) = 1 Or dati(21) = 0 Then
                LabelDatf(14 + i).Text = Format(datf(6 + i), "#####0")
            Else
                LabelDatf(14 + i).Text = Format(datf(10 + i), "#####0")
            End If
            If dati(19) <> 1 Then
                If dati(21) = 1 Then
                    LabelDatf(18 + i).Text = Format(datf(6 + i), "#####0")
                Else
                    LabelDatf(18 + i).Text = Format(datf(10 + i), "#####0")
                End If
            End If
        Next i

        ' dati(20) = 1 is a single-storey wall with no wall below it.
        If dati(20) = 1 Then
            mess = "無"
        Else
            mess = "有"
        End If
        LabelDatf(MAX_DATF).Text = mess

        '開口補強筋
        txtBar1.Value = dati(4)
        txtBar2.Value = dati(6)
        txtBar3.Value = dati(8)

        'コンボボックスを当該データの位置に書き換え
        frm_act = 1
        cboBar1.SelectedIndex = dati(5)
        cboBar2.SelectedIndex = dati(7)
        cboBar3.SelectedIndex = dati(9)
        cboTitle.SelectedIndex = current - 1
        frm_act = 0
        Call show_err()
    End Sub
    '******************************************
    '・エラーの記号でステータスバーを更新
    '
    Private Sub show_err()
        Dim lerr As String
        Dim i_max As Integer
        Dim i As Integer

        ' Only the lowest-numbered err_index slot above zero decides the message, so a strength
        ' shortfall in slot 0 hides diameter and count shortfalls.
        i_max = -1
        For i = 0 To 9
            If err_index(i) > 0 Then
                i_max = i
                Exit For
            End If
        Next i

        Select Case i_max
            Case -1
                lerr = "なし"
            Case 0
                lerr = "耐力が不足"
            Case 1
                lerr = "開口補強筋の径が不足"
            Case 2
                lerr = "開口補強筋の本数が不足"
        End Select
        lblWarning.Text = lerr
    End Sub
    '******************************************
    '・結果をフォームに表示
    '
    Private Sub show_res()
        ' The loop below, which runs to MAX_RESF, relies on Dn - 1 being at least MAX_RESF.
        Dim lblStr(Dn - 1) As String
        Dim err_code(Dn - 1) As Integer
        Dim i As Integer, j As Integer, k As Integer

        For i = 0 To MAX_RESF
            lblStr(i) = ""
            err_code(i) = 0
        Next i
        lblStr(0) = Format(resf(0), "#######")

        lblStr(1) = Format(datf(14), "#######")
        lblStr(2) = Format(datf(15), "#######")
        ' j runs from 3 to 14. For each pair (i, k), the value is resf(10 + 6i + 2k) if dati(25 +
        ' 3i + k) is positive, otherwise a dash. For example, i = 1 and k = 2 fill lblStr(8) from
        ' resf(20) when dati(30) > 0.
        j = 2
        For i = 0 To 3
            For k = 0 To 2
                j = j + 1
                If dati(25 + 3 * i + k) > 0 Then
                    lblStr(j) = Format(resf(10 + 6 * i + 2 * k), "#######")
                Else
                    lblStr(j) = "-"
                End If
            Next k
        Next i
        lblStr(15) = Format(resf(1), "#######")
        lblStr(16) = Format(resf(5), "#######")

        For i = 0 To 3
            lblStr(17 + i) = Format(resf(34 + i), "#######")
        Next i

        lblStr(21) = Format(resf(45), "#######")
        ' The comparison is strict, so equal values also count as a shortfall and colour the label
        ' orange-red. The label text is the sign followed by resf(5).
        If resf(45) > resf(5) Then      '補強筋
            lblStr(22) = ">  "
        Else
            lblStr(22) = "<  "
            err_code(22) = 1
        End If
        lblStr(22) = lblStr(22) & Format(resf(5), "#######")

        lblStr(23) = Format(resf(41), "#######")
        lblStr(24) = Format(resf(42), "#######")
        If resf(42) > resf(41) Then     'Ｙ筋
            lblStr(25) = ">  "
        Else
            lblStr(25) = "<  "
            err_code(25) = 1
        End If
        lblStr(25) = lblStr(25) & Format(resf(41), "#######")

        lblStr(26) = Format(resf(43), "#######")
        lblStr(27) = Format(resf(44), "#######")
        If resf(44) > resf(43) Then     'Ｘ筋
            lblStr(MAX_RESF) = ">  "
        Else
            lblStr(MAX_RESF) = "<  "
            err_code(MAX_RESF) = 1
        End If
        lblStr(MAX_RESF) = lblStr(MAX_RESF) & Format(resf(43), "#######")

        ' err_code is set only for the three comparison labels 22, 25 and MAX_RESF, so all other
        ' labels stay black.
        For i = 0 To MAX_RESF
            lblResf(i).Text = lblStr(i)
            If err_code(i) = 0 Then
                lblResf(i).ForeColor = Color.Black
            Else
                lblResf(i).ForeColor = Color.OrangeRed
            End If
        Next i

        Call show_err()
    End Sub
    '******************************************
    '・コントロールの状態を設定
    '
    Private Sub set_stat()
        ' With a single record both buttons end up disabled. show_before and show_next do no
        ' bounds check of their own and rely on these buttons being disabled.
        btnBefore.Enabled = True
        btnNext.Enabled = True

        If mode = 0 Then            'すべての場合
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
    '******************************************
    '・入力値を吸い上げ
    '
    Private Sub get_val()
        ' This must run before any swall_170 or swall_150 call, so that the edited counts and
        ' combo indices take part in the calculation and in the stored record.
        dati(4) = CInt(txtBar1.Value)
        dati(6) = CInt(txtBar2.Value)
        dati(8) = CInt(txtBar3.Value)

        dati(5) = cboBar1.SelectedIndex
        dati(7) = cboBar2.SelectedIndex
        dati(9) = cboBar3.SelectedIndex
    End Sub
    '******************************************
    '・１つ前のデータを表示
    '
    Private Sub show_before()
        Dim ret As Integer

        '現在のデータを登録
        Call get_val()
        ' swall_170 recalculates and writes. When it returns 0 the input is rejected, nothing is
        ' stored, and the form stays on the current member.
        ret = swall_170(datf, dati, resf, title, kei_mat, current)
        If ret = 1 Then
            '１つ前のデータを表示
            ret = swall_ref(datf, dati, resf, title, kei_mat, current - 1)
            If ret = 1 Then
                current = current - 1
                Call show_dat()
                Call show_res()
                Call set_stat()
            End If
        End If
    End Sub
    '******************************************
    '・１つ後のデータを表示
    '
    Private Sub show_next()
        Dim ret As Integer

        '現在のデータを登録
        Call get_val()
        ret = swall_170(datf, dati, resf, title, kei_mat, current)
        If ret = 1 Then
            '１つ後のデータを表示
            ret = swall_ref(datf, dati, resf, title, kei_mat, current + 1)
            If ret = 1 Then
                current = current + 1
                Call show_dat()
                Call show_res()
                Call set_stat()
            End If
        End If
    End Sub
    '******************************************
    '・印刷をするための準備
    '
    Private Sub print_begin()
        ' A fresh PrinterSettings is created each time, so the dialog starts from default
        ' settings.
        PrintDialog1.PrinterSettings = New System.Drawing.Printing.PrinterSettings
        If PrintDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            Call get_val()
            ' Pending edits are saved first, because printing reads members back from the record
            ' file.
            Call swall_170(datf, dati, resf, title, kei_mat, current)
            ' Both counters must be non-zero, or PrintDocument1_PrintPage exits at once. A
            ' finished preview leaves them at 0, which is why they are set again here.
            pr_page_count = 1
            pr_data_count = 1
            PrintDocument1.PrinterSettings = PrintDialog1.PrinterSettings
            PrintDocument1.DocumentName = job_name
            PrintDocument1.Print()
        End If
    End Sub
'******************************************
'・印刷プレビュー
'
    Private Sub preview_begin()
        Dim frm As New frmPreview

        Call get_val()
        Call swall_170(datf, dati, resf, title, kei_mat, current)
        ' The counters are reset because the preview control renders by raising PrintPage, which
        ' consumes them.
        pr_page_count = 1
        pr_data_count = 1

        PrintDocument1.DocumentName = job_name

        frm.PrintPreviewControl1.Document = PrintDocument1
        ' OK in the preview dialog leads into print_begin, which shows the printer dialog and
        ' prints again from the first page.
        If frm.ShowDialog() = Windows.Forms.DialogResult.OK Then
            print_begin()
        End If
        frm.Dispose()
    End Sub
    '******************************************
    '・入力と出力の状態のＯＮＯＦＦ
    '
    Private Sub cboMode_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboMode.SelectedIndexChanged
        Dim ng_a As Integer
        Dim i As Integer, j As Integer
        ' This check also stops the nested event raised when the combo is reset to 0 below,
        ' because mode is still 0 at that point.
        If cboMode.SelectedIndex = mode Then Exit Sub

        '現在のモードでの終了時のデータを確保
        Call get_val()
        ' The record is saved under the old mode, since mode has not been changed yet.
        Call swall_170(datf, dati, resf, title, kei_mat, current)

        If cboMode.SelectedIndex = 1 Then       'NG部材のみ
            ng_count = 0
            ' mode is still 0 here, so swall_ref reads record i directly and loads its err_index.
            ' A member is NG when any of its ten flags is positive; with records 2 and 5 flagged,
            ' ng_count = 2 and ng_index(1..2) holds 2 and 5.
            For i = 1 To counter
                Call swall_ref(datf, dati, resf, title, kei_mat, i)
                ng_a = 0
                For j = 0 To 9
                    If err_index(j) > 0 Then ng_a = ng_a + 1
                Next j
                If ng_a > 0 Then
                    ng_count = ng_count + 1
                    ng_index(ng_count) = i
                End If
            Next i

            If ng_count = 0 Then
                MsgBox("NG部材はありません", MsgBoxStyle.Information, job_name)
                cboMode.SelectedIndex = 0
                ' The scan left the last record in the shared arrays, so the member at current is
                ' read back.
                Call swall_ref(datf, dati, resf, title, kei_mat, current)
            Else
                ' mode must change before title_set and swall_ref run, so that both map positions
                ' through ng_index.
                mode = 1
                Call title_set()
                current = 1
                Call swall_ref(datf, dati, resf, title, kei_mat, current)
                Call show_dat()
                Call show_res()
                Call set_stat()
            End If
        Else
            ' Returning to all members starts at record 1, not at the member that was being
            ' viewed.
            mode = 0
            Call title_set()
            current = 1
            Call swall_ref(datf, dati, resf, title, kei_mat, current)
            Call show_dat()
            Call show_res()
            Call set_stat()
        End If
    End Sub
    '******************************************
    '・部材名の選択
    '
    Private Sub cboTitle_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboTitle.SelectedIndexChanged
        Dim ret As Integer, n As Integer

        ' Changes made by code while frm_act is 1, in title_set and show_dat, are ignored.
        If frm_act = 1 Then Exit Sub

        Call get_val()
        Call swall_170(datf, dati, resf, title, kei_mat, current)

        ' List positions are 0-based and records are 1-based; in NG mode swall_ref maps n through
        ' ng_index.
        n = cboTitle.SelectedIndex + 1
        ret = swall_ref(datf, dati, resf, title, kei_mat, n)
        If ret = 1 Then
            current = n
            Call show_dat()
            Call show_res()
        Else
            cboTitle.SelectedIndex = current - 1
        End If
        Call set_stat()
    End Sub
    '******************************************
    '・計算
    '
    Private Sub btnCalc0_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnCalc0.Click
        Dim ret As Integer

        ' This recalculates into resf without writing the record. The result reaches the file only
        ' when swall_170 runs on navigation, mode change, print or preview.
        Call get_val()
        ret = swall_150(datf, dati, resf, kei_mat)
        If ret = 1 Then
            Call show_res()
        End If
    End Sub
    '******************************************
    '・印刷
    '
    Private Sub btnPrint_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnPrint.Click
        Call print_begin()
    End Sub
    '******************************************
    'プレビュー
    '
    Private Sub btnPreview_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnPreview.Click
        Call preview_begin()
    End Sub
    '******************************************
    '・前へボタンが押された
    '
    Private Sub btnBefore_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnBefore.Click
        Call show_before()
    End Sub
    '******************************************
    '・次へボタンが押された
    '
    Private Sub btnNext_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnNext.Click
        Call show_next()
    End Sub
    '******************************************
    '・閉じるボタンが押された
    '
    Private Sub btnClose_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub
    '******************************************
    '印刷処理（ドキュメントにテキストデータを設定）
    '
    Private Sub PrintDocument1_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
        ' A counter of 0 means printing has finished or was stopped.
        If pr_page_count = 0 Or pr_data_count = 0 Then Exit Sub

        If pr_page_count = 1 Then
            ' The layout is sized from the page bounds on the first page only. A pr_xn or pr_yn of
            ' 0 means nothing fits, and the job ends with no more pages.
            Call pr_init(e.Graphics, e.PageBounds.Width, e.PageBounds.Height)
            If pr_xn = 0 Or pr_yn = 0 Then
                pr_page_count = 0
                pr_data_count = 0
                e.HasMorePages = False
                Exit Sub
            End If
        End If
        'データをプリント
        pr_data_count = swall_180(e.Graphics)

        ' swall_180 returns 0 once no data remains; any other value asks for another page and is
        ' kept for the next PrintPage call.
        If pr_data_count = 0 Then
            'データがプリントされなくなった場合のみ、ページの終わり
            pr_page_count = 0
            e.HasMorePages = False
            ' The print read each member into the form's fields: the member shown is read back.
            swall_ref(datf, dati, resf, title, kei_mat, current)
        Else
            ' max_page grows by one for each extra page and is not reset in this handler.
            pr_page_count = pr_page_count + 1
            max_page = max_page + 1
            e.HasMorePages = True
        End If
    End Sub

    ' データの初期化
    ' 　COMMON/EXT_DEF/の各パラメータを設定
    '
    Public Sub ext_def()
        ' 鉄筋の略号
        bar_m_c(0) = "SD295"
        bar_m_c(1) = "SD345"
        bar_m_c(2) = "SD390"
        bar_m_c(3) = "SD490"
        bar_m_c(4) = "SR235"
        bar_m_c(5) = "SR295"
        ' Indexes 0 to 10 are deformed bars and 11 to 21 are round bars; the offsets 0 and 11
        ' chosen from bar_maru in this form depend on this split.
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
        ' 鉄筋の断面積
        bar_at(0) = 0.71
        ' bar_at runs parallel to bar_d_c index for index, so bar_at(11) = 0.64 belongs to R9.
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
        ' 鉄筋かかり長さ計算における断面係数
        kei(0) = "   D10"
        ' kei interleaves single sizes with mixed pairs: deformed entries sit at 0 to 8 and round
        ' entries from 9, which is the offset show_dat adds.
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
        '
        atf(0) = 0.71
        ' atf runs parallel to kei, and a mixed pair takes the mean of its two sizes: atf(1) =
        ' (0.71 + 1.27) / 2 = 0.99 for D10D13, and atf(10) = (0.64 + 1.33) / 2 = 0.985.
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
        ' gbar runs parallel to bar_d_c, index 0 to 21.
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

        ' datsize is the record stride used in every (n - 1) * datsize + 1 position.
        datsize = DATA_BYTE
        '
        pr_xw = 96
        pr_yw = 18
    End Sub

    ' 断面データファイル(*.bar)の読込
    '
    '   部材数を返す
    Public Function import_data() As Integer
        Dim line_text1 As String, line_text2 As String, line_text3 As String

        Dim wdatf(29) As Single, widati(39) As Integer
        Dim wkei_mat(10) As Integer
        Dim wtitle As String
        Dim wriat(1) As Single, wdn As Integer, memb_n As Integer
        Dim index As Integer

        Dim s(17) As Single, fc(17) As Single, gy(17) As Single

        Dim wresf(49) As Single

        Dim i As Integer

        ' The work arrays are cleared once, before the loop, so a slot that a member does not
        ' assign keeps the previous member's value. The loops rely on Dn <= 29, Sn <= 39 and Rn <=
        ' 49.
        For i = 0 To Dn
            wdatf(i) = 0.0#
        Next i
        For i = 0 To Sn
            widati(i) = 0
        Next i
        For i = 0 To Rn
            wresf(i) = 0
        Next i

        ' File number 2 is the text being imported; file number 1 is the record file that
        ' swall_170 writes to.
        Call FileOpen(2, FilExp, OpenMode.Input)
        ' Finally closes the file and clears import even when LineInput throws, for example on a
        ' file that ends partway through a member; the exception still propagates.
        Try
        line_text1 = LineInput(2)
        line_text2 = LineInput(2)

        ' The two header lines are read once: kei_mat is shared by every member, and wriat holds
        ' two values that each member picks from by index.
        Call get_kei_mat(line_text1, wkei_mat)
        Call txt_to_val(line_text2, s, wdn, 1)
        wriat(0) = s(0)
        wriat(1) = s(1)
        import = 1
        memb_n = 0
        ' Each member takes seven lines: a title, the index values, three value lines (s, gy, fc)
        ' and one opening line. EOF is tested only between members.
        Do While EOF(2) = False
            wtitle = LineInput(2)
            line_text1 = LineInput(2)
            Call txt_to_val(line_text1, s, wdn, 4)
            For i = 0 To 4
                memb_index(i) = CInt(s(i) + 0.1)      '' index配列は捨てないで残しておく
            Next i
            ' index picks one of two alternatives in each paired field below: s(index), s(5 +
            ' index), s(2 + index), s(7 + index) and wriat(index). Because wriat has two slots,
            ' index is expected to be 0 or 1.
            index = memb_index(1)

            line_text1 = LineInput(2)
            line_text2 = LineInput(2)
            line_text3 = LineInput(2)
            ' s is overwritten here and again by the opening line; the index values read into it
            ' earlier have already been copied to memb_index.
            Call txt_to_val(line_text1, s, wdn, 9)
            Call txt_to_val(line_text2, gy, wdn, 7)
            Call txt_to_val(line_text3, fc, wdn, 10)

            'Ls・Lz・Bx
            wdatf(3) = 10.0# * s(index)
            ' Values read from the file are multiplied by 10 before being stored, as are the
            ' opening values below.
            wdatf(4) = 10.0# * s(5 + index)
            '鉄筋の本数
            '（本数配列に上端と下端の両方の情報があるため、２因子ずつ渡す）
            widati(10) = CInt(s(2 + index) + 0.1)    'mp
            widati(11) = CInt(s(4) + 0.1)     'mp2
            widati(12) = CInt(s(7 + index) + 0.1)    'mat
            widati(13) = CInt(s(9) + 0.1)     'mat2
            'En
            wdatf(5) = 10.0# * gy(4)
            '径
            widati(14) = CInt(gy(1) + 0.1)     'max
            widati(15) = CInt(gy(3) + 0.1)    '上端　> gste
            widati(16) = CInt(gy(6) + 0.1)     'min
            widati(17) = CInt(gy(7) + 0.1)    '下端  < gsbe
            'Bb
            wdatf(18) = 10.0# * gy(0)

            '鉄筋の種類
            For i = 0 To 3
                ' fc(0..3) go to dati(0..3), fc(5..10) to dati(4..9), and fc(4) to dati(18), the
                ' prefix flag that show_dat reads.
                widati(i) = CInt(fc(i) + 0.1)
            Next i
            For i = 0 To 5
                widati(4 + i) = CInt(fc(5 + i) + 0.1)
            Next i
            widati(18) = CInt(fc(4) + 0.1)

            '開口情報
            line_text1 = LineInput(2)
            Call txt_to_val(line_text1, s, wdn, 17)
            wdatf(0) = 10.0# * s(0)      'X
            wdatf(1) = 10.0# * s(1)      'Y
            wdatf(2) = 10.0# * s(3)      'Dx
            ' s(4..13) fill datf(6..15): the two opening blocks, 6..9 and 10..13, that show_dat
            ' picks between, plus datf(14) and datf(15), which show_res displays.
            For i = 0 To 9
                wdatf(6 + i) = 10.0# * s(4 + i)
            Next i
            wdatf(16) = s(14) 'Ang

            '補強筋Dt
            wdatf(17) = wriat(index)
            'de
            widati(19) = CInt(s(16) + 0.1)
            'se
            widati(20) = CInt(s(15) + 0.1)
            'ke
            widati(21) = CInt(s(17) + 0.1)

            ' memb_n is also the record number the member is written to, so members are stored in
            ' file order starting from 1.
            memb_n = memb_n + 1
            ' Each member is calculated through swall_150 inside swall_170 before it is written.
            Call swall_170(wdatf, widati, wresf, wtitle, wkei_mat, memb_n)
        Loop

        Finally
        Call FileClose(2)
        import = 0
        End Try
        ' The member count is returned only when no exception was thrown.
        import_data = memb_n
    End Function

    '***************************************************************
    '***************************************************************
    '・概要　データ入力
    '          data -> disk
    '・機能　入力された１データをディスクに格納する
    '　データをフォーマット変換せずに格納する
    '　(I/O)
    Private Function swall_170(ByVal datf() As Single, _
                                ByVal dati() As Integer, _
                                ByVal resf() As Single, _
                                ByVal title As String, _
                                ByVal kei_mat() As Integer, _
                                ByVal n As Integer) As Integer

        ' Arrays passed ByVal still share their elements with the caller, so results that
        ' swall_150 writes into resf are visible to the caller.
        Dim w_index As Integer
        Dim i As Integer
        Dim wmemb_index As Short

        '鉄筋の組み合わせ、剛比関連、塑性関連定数
        Dim ret As Integer
        ' Recalculating first keeps each stored record's results matched to its input. A return of
        ' 0 leaves the record in the file untouched.
        ret = swall_150(datf, dati, resf, kei_mat)
        If ret = 0 Then
            '        入力エラーなので記録はしない
            swall_170 = 0
            Exit Function
        End If
        If mode = 0 Then            'すべての場合
            ' Example: n = 3 in all-members mode gives 2 * datsize + 1. In NG mode, n is a list
            ' position and is translated through ng_index.
            w_index = (n - 1) * datsize + 1
        Else                        'NG部材のみ
            w_index = (ng_index(n) - 1) * datsize + 1
        End If

        'タイトル部分を書き込む
        Call title_fil(title, 0, w_index)

        'レコードにデータを入力
        '部材ＮＯ　整数５
        For i = 0 To 4
            ' The FilePut calls pass no record number, so they continue from file 1's current
            ' position after title_fil. Their order must match swall_ref field for field.
            wmemb_index = memb_index(i)
            FilePut(1, wmemb_index)
        Next i
        '出力エラーインデックス　整数１０
        For i = 0 To 9
            wmemb_index = err_index(i)
            FilePut(1, wmemb_index)
        Next i
        'datf
        For i = 0 To Dn
            FilePut(1, datf(i))
        Next i
        'resf
        For i = 0 To Rn
            FilePut(1, resf(i))
        Next i
        'dati
        For i = 0 To Sn
            ' Integer values are narrowed to Short for storage, so a value outside -32768 to 32767
            ' throws OverflowException.
            wmemb_index = dati(i)
            FilePut(1, wmemb_index)
        Next i
        '断面算定用鉄筋径本数
        For i = 0 To 10
            wmemb_index = kei_mat(i)
            FilePut(1, wmemb_index)
        Next i

        swall_170 = 1
    End Function
    ' ***************************************************************
    ' *
    ' *・概要　 データ参照
    ' *           disk -> data
    ' *・機能　 データを読み込み、すべてを取り出す
    ' *
    '     n番目のデータを読み出す
    '(I/O)
    Private Function swall_ref(ByRef datf() As Single, _
                                ByRef dati() As Integer, _
                                ByRef resf() As Single, _
                                ByRef title As String, _
                                ByRef kei_mat() As Integer, _
                                ByVal n As Integer, Optional ByVal nPrn As Integer = 0) As Integer

        ' nPrn = 1 forces absolute record numbering even in NG mode.
        Dim w_index As Integer
        Dim wmemb_index As Short
        Dim i As Integer

        'タイトル部分を読み出す
        If mode = 0 Or nPrn = 1 Then
            w_index = (n - 1) * (datsize) + 1
        Else
            w_index = (ng_index(n) - 1) * (datsize) + 1
        End If
        Call title_fil(title, 1, w_index)


        'レコードからデータを読み出す
        '部材ＮＯ　整数５
        For i = 0 To 4
            ' Reads the same layout that swall_170 writes, in the same order. Besides the ByRef
            ' arrays, it fills the shared memb_index and err_index, which cboMode's scan and
            ' show_err read.
            FileGet(1, wmemb_index)
            memb_index(i) = wmemb_index
        Next i
        '出力エラーインデックス　整数１０
        For i = 0 To 9
            FileGet(1, wmemb_index)
            err_index(i) = wmemb_index
        Next i
        'datf
        For i = 0 To Dn
            FileGet(1, datf(i))
        Next i
        'resf
        For i = 0 To Rn
            FileGet(1, resf(i))
        Next i
        'dati
        For i = 0 To Sn
            FileGet(1, wmemb_index)
            dati(i) = wmemb_index
        Next i
        '断面算定用鉄筋径本数
        For i = 0 To 10
            FileGet(1, wmemb_index)
            kei_mat(i) = wmemb_index
        Next i

        ' Always returns 1; a failed read surfaces as an exception instead.
        swall_ref = 1
    End Function

End Class
