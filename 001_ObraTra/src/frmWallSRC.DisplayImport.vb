' Pages through members stored as fixed-size records in file number 1, showing each member's input
' in the LabelDatf labels and its results in the lblResf labels. Before moving to another member,
' switching mode or printing, the edited controls are copied into dati by get_val and the current
' record is written back by swall_170, which writes nothing when swall_150 returns 0; swall_ref
' then reads the target record. datf, dati, resf, title, kei_mat, memb_index and err_index are
' form-level state: swall_ref fills them, and show_dat and show_res read them. In mode 1, current
' counts through ng_index, the list of members flagged in err_index, instead of through all
' counter records. import_data turns a text file into saved records through swall_170, and ext_def
' fills the bar name, area and size tables.
Partial Public Class frmWallSRC
    Inherits System.Windows.Forms.Form


    ''--- 初期表示			'V1.0.1 Upd 
    Private Sub show_dat()

        Dim i As Integer, sTmp As String
        Dim j As Integer, k As Integer, d(4) As Single

        'ラベルの表示を消去
        For i = 0 To MAX_DATF
            ' Every label is cleared first, so fields that the later conditions skip (a small
            ' steel size, no openings, no hanging wall) show blank rather than the previous
            ' member's text.
            LabelDatf(i).Text = ""
        Next

        '===> 001
        '-------------- 位置
        LabelDatf(0).Text = Format$(10.0 * datf(0), "#####")
        '-------------- 断面
        LabelDatf(1).Text = Format$(datf(1), "##0.00")
        '-------------- 壁筋
        If dati(32) = 0 Then
            ' dati(32) is filled by import_data from the sixteenth value of the wall line; 0 gives
            ' the "2 -" prefix and any other value gives "1 -".
            sTmp = "2 -"
        Else
            sTmp = "1 -"
        End If
        LabelDatf(2).Text = sTmp
        '-------------- 縦壁
        If dati(2) = 0 Then sTmp = "無" Else sTmp = "有"
        LabelDatf(3).Text = sTmp
        '-------------- 横壁
        If dati(3) = 0 Then sTmp = "無" Else sTmp = "有"
        LabelDatf(4).Text = sTmp

        LabelDatf(5).Text = Format$(datf(10), "#####0")
        LabelDatf(6).Text = Format$(datf(11), "##0.00")

        ' i offsets into bar_d_c: 0 reaches the D names at 0-10 and 11 reaches the R names at
        ' 11-21, as ext_def fills them.
        If bar_maru(4) = 0 Then i = 0 Else i = 11         'ＳＤのとき

        ' Each side uses fixed strides for j: sizes are 2 apart in datf, steel sizes 4 apart, bar
        ' fields 3 apart in dati, and labels 1 apart.
        For j = 0 To 1						'縦. 横ごと					'2007.7.18
            '-------------- 寸法
            If datf(6 + 2 * j) > 0.1 Then
                sTmp = Format$(10.0 * datf(6 + 2 * j), "#####") & " x " & Format$(10.0 * datf(7 + 2 * j), "#####")
            Else
                sTmp = Format$(10.0 * datf(7 + 2 * j), "#####") & " φ"
            End If
            LabelDatf(7 + j).Text = sTmp
            ' The side's four steel dimensions are copied into d(0..3), and d(4) is cleared before
            ' shape_steel is called; the label stays blank when d(0) is 0.1 or less.
            For k = 0 To 3							'2007.5.21
                d(k) = datf(21 + 4 * j + k)
            Next
            d(4) = 0
            '-------------- 鋼材種類
            If d(0) > 0.1 Then LabelDatf(9 + j).Text = shape_steel(d)
            '-------------- 壁筋種類
            sTmp = dati(8 + 3 * j) & "-"						'2007.5.21
            ' Codes up to 10 index bar_d_c shifted by i, and larger codes index hi_bar_name from
            ' 1. For example, count 4, code 3, spacing 200 and i=0 give "4-D19@200", while code 12
            ' uses hi_bar_name(2).
            If dati(9 + 3 * j) <= 10 Then
                sTmp = sTmp & bar_d_c(i + dati(9 + 3 * j))
            Else
                sTmp = sTmp & hi_bar_name(dati(9 + 3 * j) - 10)
            End If
            '-------------- 間隔
            sTmp = sTmp & "@" & dati(10 + 3 * j)
            LabelDatf(11 + j).Text = sTmp
        Next

        '------------ 開口
        If datf(39) > 0.1 Then LabelDatf(13).Text = Format$(datf(39), "#####0")
        ' Each opening value is shown only when it is above 0.1, so zeros leave the label blank.
        If datf(40) > 0.1 Then LabelDatf(14).Text = Format$(datf(40), "#####0")

        ' All three values near zero means no openings; only the wall type is set and the detailed
        ' fields below stay blank from the clearing loop.
        If datf(4) + datf(5) + datf(43) < 0.1 Then		'V1.0.4 Upd
            LabelDatf(15).Text = "無開口耐震壁"
        Else
            ' dati(4) equal to 1 picks the first wall-type text, and any other value picks the
            ' second.
            If dati(4) = 1 Then
                LabelDatf(15).Text = "単一スパンの耐震壁"
            Else
                LabelDatf(15).Text = "連続スパンの耐震壁"
            End If
            '------------ 有効長さ
            LabelDatf(16).Text = Format$(datf(41), "##0.00")
            '------------ 壁の高さ
            LabelDatf(17).Text = Format$(datf(3), "##0.00")
            '------------ 壁厚と壁心距離
            LabelDatf(18).Text = Format$(datf(4), "##0.00")
            LabelDatf(19).Text = Format$(datf(5), "##0.00")
            '------------ 垂れ壁
            If dati(22) = 0 Then		'V1.0.2
                ' When dati(22) is 0, only label 20 gets text and labels 21, 22, 24 and 25 stay
                ' blank; dati(22) comes from the third header value in import_data.
                LabelDatf(20).Text = "考慮しない"
            Else
                LabelDatf(21).Text = Format$(datf(43), "##0.00")
                LabelDatf(22).Text = Format$(datf(44), "##0.00")
                LabelDatf(24).Text = Format$(datf(42), "##0.00")
                LabelDatf(25).Text = Format$(datf(45), "##0.00")
                If dati(5) = 0 Then
                    sTmp = "最下階の壁または下部に接続する壁がある"
                Else
                    sTmp = "下部に壁が接続しない中間階の壁とする"
                End If
                LabelDatf(20).Text = sTmp
            End If
            ' The layer count is shown for every wall that has openings, whatever dati(22) is.
            LabelDatf(23).Text = "( 層数 " & dati(6) & " )"
        End If

        '=== 002 Add
        txtDati.Value = dati(1)

        ' frm_act is raised around the combo updates so that cboTitle_SelectedIndexChanged exits
        ' at once instead of saving and reloading; the combo index is current-1 because current
        ' counts from 1.
        frm_act = 1
        cboBar1.SelectedIndex = dati(0)
        cboTitle.SelectedIndex = current - 1
        frm_act = 0

        ' The warning label is refreshed whenever input is shown, and show_res refreshes it again
        ' after results.
        show_err()

    End Sub
    ''--- データの解釈を表示
    Private Sub show_err()

        Dim i As Integer, s As String

        ' i stays -1 when err_index(0..2) are all zero; otherwise only the first flagged entry is
        ' reported. For example, err_index={0,2,5} gives i=1.
        i = -1
        For j As Integer = 0 To 2
            If err_index(j) > 0 Then
                i = j
                Exit For
            End If
        Next
        Select Case i
            Case -1
                s = "なし"
            Case 0 : s = "せん断耐力が不足"
            Case 1 : s = "psが規定値以下"
            Case 2 : s = "壁筋の間隔が450mmを超える"
        End Select
        lblWarning.Text = s
    End Sub




    ''--- 計算結果の表示
    Private Sub show_res()

        Dim s As String, OutStr(15) As String
        Dim Col(15) As Integer
        Dim i As Integer

        ' OutStr and Col are reset so that no text or highlight flag carries over from the
        ' previous call.
        For i = 0 To MAX_RESF
            OutStr(i) = ""
            Col(i) = 0
        Next
        ' Both values are scaled by 0.001 and shown with two decimals.
        OutStr(0) = Format$(0.001 * resf(16), "##0.00") 'Q基
        OutStr(1) = Format$(0.001 * resf(17), "##0.00") 'Q基
        s = Format$(100.0 * resf(4), "##0.00")                'pw
        ' pw is shown as a percentage and compared with MIN_PW. For example, resf(4)=0.0020 shows
        ' "0.20"; if MIN_PW is larger, the text becomes "0.20 < " plus MIN_PW and label 2 turns
        ' OrangeRed.
        If 100.0 * resf(4) < MIN_PW Then
            s = s & " < "
            Col(2) = 1
        Else
            s = s & " > "
        End If
        OutStr(2) = s & Format$(MIN_PW, "##0.00")
        OutStr(3) = Format$(resf(6), "######0")             'Qun1
        OutStr(4) = Format$(resf(11), "######0")
        OutStr(5) = Format$(resf(5), "##0.00")              'R1
        OutStr(6) = Format$(resf(9), "######0")             'Rup2
        OutStr(7) = Format$(resf(10), "######0")
        OutStr(8) = Format$(resf(7), "######0")             'Qu1
        OutStr(9) = Format$(resf(8), "######0")
        OutStr(10) = Format$(resf(12), "######0")           'Qu2

        OutStr(11) = Format$(resf(3), "##0.00")                 'R0
        ' resf(0), resf(1) and resf(2) fill labels 12 to 14 in order.
        For i = 0 To 2
            OutStr(12 + i) = Format$(resf(i), "##0.00")
        Next
        s = Format$(resf(13), "######0")                            'Qu0
        ' Label 15 is flagged only when resf(13) is strictly below resf(14); equal values show " >
        ' " in black.
        If resf(13) < resf(14) Then
            s = s & " < "
            Col(15) = 1
        Else
            s = s & " > "
        End If
        OutStr(15) = s & Format$(resf(14), "######0")

        ' Every colour is set on each call, so a member without a flag reverts to black.
        For i = 0 To 15
            lblResf(i).Text = OutStr(i)
            If Col(i) = 0 Then lblResf(i).ForeColor = Color.Black Else lblResf(i).ForeColor = Color.OrangeRed
        Next

        show_err()
    End Sub

    ''--- ボタン等の設定
    Private Sub set_stat()

        btnBefore.Enabled = True
        btnNext.Enabled = True

        ' The upper bound is counter in mode 0 and ng_count in mode 1, e.g. "3 / 12". With a
        ' single record, both buttons end up disabled.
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
    ''--- データをクラス配列に代入
    Private Sub get_val()
        ' Copies the edited controls into dati so that the following swall_170 saves them with the
        ' record.
        dati(0) = cboBar1.SelectedIndex                     'bar_m/v5.0.2 Ins
        '=== 002 Add
        dati(1) = txtDati.Value
        ' A zero from txtDati is stored as 100.
        If dati(1) = 0 Then dati(1) = 100
    End Sub

    ''--- 前の部材
    Private Sub show_before()
        Dim i As Integer
        ' get_val runs first so that edits reach dati before saving. When swall_170 returns 0, the
        ' form stays on the current member.
        get_val()
        i = swall_170(datf, dati, resf, title, kei_mat, current)
        If i = 1 Then
            ' btnBefore is disabled at current=1 by set_stat, so this read normally targets record
            ' 1 or later.
            i = swall_ref(datf, dati, resf, title, kei_mat, current - 1)
            If i = 1 Then
                ' current changes only after the read succeeds, and then input, results and
                ' buttons are redrawn in that order.
                current = current - 1
                show_dat()
                show_res()
                set_stat()
            End If
        End If
    End Sub
    ''--- 次の部材
    Private Sub show_next()
        Dim i As Integer
        ' Mirrors show_before with current+1; btnNext is disabled at the last record.
        get_val()
        i = swall_170(datf, dati, resf, title, kei_mat, current)
        If i = 1 Then
            i = swall_ref(datf, dati, resf, title, kei_mat, current + 1)
            If i = 1 Then
                current = current + 1
                show_dat()
                show_res()
                set_stat()
            End If
        End If
    End Sub
    ''--- 印刷開始
    Private Sub print_begin()
        Dim i As Integer

        ' A fresh PrinterSettings is assigned each time, so the dialog opens without earlier
        ' choices.
        PrintDialog1.PrinterSettings = New System.Drawing.Printing.PrinterSettings

        If PrintDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            get_val()
            ' The current member is saved before printing, so its record holds the latest edits.
            i = swall_170(datf, dati, resf, title, kei_mat, current)
            ' Both counters start at 1, so PrintPage calls pr_init on the first page.
            pr_page_count = 1
            pr_data_count = 1
            PrintDocument1.PrinterSettings = PrintDialog1.PrinterSettings
            PrintDocument1.DocumentName = job_name
            PrintDocument1.Print()
        End If
    End Sub
    ''--- プレビュー開始
    Private Sub preview_begin()
        Dim i As Integer
        ' The preview form is disposed after use; pressing OK there runs print_begin, which shows
        ' the print dialog and saves again.
        Dim frmP As New frmPreview
        get_val()
        i = swall_170(datf, dati, resf, title, kei_mat, current)

        pr_page_count = 1
        pr_data_count = 1

        PrintDocument1.DocumentName = job_name
        frmP.PrintPreviewControl1.Document = PrintDocument1
        '===> V4.0.0 Upd
        If frmP.ShowDialog = System.Windows.Forms.DialogResult.OK Then
            Call print_begin()
        End If
        frmP.Dispose()
        '<===
    End Sub

    ''--- 表示モードの切替
    Private Sub cboMode_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboMode.SelectedIndexChanged
        Dim i As Integer, j As Integer, k As Integer

        If cboMode.SelectedIndex = mode Then Exit Sub

        get_val()
        swall_170(datf, dati, resf, title, kei_mat, current)

        If cboMode.SelectedIndex = 1 Then
            ng_count = 0
            ' The scan runs while mode is still 0, so each i maps directly to record i. A member
            ' counts as NG when any of err_index(0..9) is above zero, and ng_index is filled from
            ' 1.
            For i = 1 To counter
                swall_ref(datf, dati, resf, title, kei_mat, i)
                k = 0
                For j = 0 To 9
                    If err_index(j) > 0 Then k = k + 1
                Next
                If k > 0 Then
                    ng_count = ng_count + 1
                    ng_index(ng_count) = i
                End If
            Next
            If ng_count = 0 Then
                MsgBox("NG部材はありません", MsgBoxStyle.Information, job_name)
                ' The scan overwrote the form arrays with the last record, so the member being
                ' shown is read back.
                swall_ref(datf, dati, resf, title, kei_mat, current)
                cboMode.SelectedIndex = 0
            Else
                ' mode is set before swall_ref, so current=1 is resolved through ng_index to the
                ' first NG member.
                mode = 1
                title_set()
                current = 1
                swall_ref(datf, dati, resf, title, kei_mat, current)
                show_dat()
                show_res()
                set_stat()
            End If
        Else
            ' Returning to mode 0 always restarts at record 1.
            mode = 0
            title_set()
            current = 1
            swall_ref(datf, dati, resf, title, kei_mat, current)
            show_dat()
            show_res()
            set_stat()
        End If
    End Sub
    ''--- 部材の選択
    Private Sub cboTitle_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboTitle.SelectedIndexChanged
        Dim i As Integer

        ' Exits when show_dat sets the index from code, so no save and reload happens.
        If frm_act = 1 Then Exit Sub

        get_val()
        swall_170(datf, dati, resf, title, kei_mat, current)
        ' Records are numbered from 1 and combo indexes from 0.
        i = cboTitle.SelectedIndex + 1
        If swall_ref(datf, dati, resf, title, kei_mat, i) = 1 Then
            current = i
            show_dat()
            show_res()
        Else
            ' Restoring the old selection fires this handler again; it saves and re-reads current.
            cboTitle.SelectedIndex = current - 1
        End If
        set_stat()
    End Sub
    ''--- 計算
    Private Sub btnCalc0_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCalc0.Click
        ' Recalculates the current arrays without saving them; the new results reach the file at
        ' the next swall_170.
        get_val()
        If swall_150(datf, dati, resf, kei_mat) = 1 Then
            show_res()
        End If
    End Sub
    ''--- 印刷
    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click
        print_begin()
    End Sub
    ''--- プレビュー
    Private Sub btnPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPreview.Click
        preview_begin()
    End Sub
    ''--- 前へ
    Private Sub btnBefore_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBefore.Click
        show_before()
    End Sub
    ''--- 次へ
    Private Sub btnNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNext.Click
        show_next()
    End Sub
    ''--- 閉じる
    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Close()
    End Sub
    ''--- 印刷ページ出力
    Private Sub PrintDocument1_PrintPage(ByVal sender As System.Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage

        ' Both counters are zero when the job has ended or was never started by print_begin or
        ' preview_begin.
        If pr_page_count = 0 Or pr_data_count = 0 Then Exit Sub

        If pr_page_count = 1 Then
            ' A zero from pr_xn or pr_yn after pr_init ends the job with no pages.
            pr_init(e.Graphics, e.PageBounds.Width, e.PageBounds.Height)
            If pr_xn = 0 Or pr_yn = 0 Then
                pr_page_count = 0
                pr_data_count = 0
                e.HasMorePages = False
                Exit Sub
            End If
        End If

        ' swall_180 returns 0 when nothing is left to print; any other value asks for another page
        ' and increments max_page.
        pr_data_count = swall_180(e.Graphics)
        If pr_data_count = 0 Then
            pr_page_count = 0
            e.HasMorePages = False
            ' The print read each member into the form's fields: the member shown is read back.
            swall_ref(datf, dati, resf, title, kei_mat, current)
        Else
            pr_page_count = pr_page_count + 1
            max_page = max_page + 1
            e.HasMorePages = True
        End If
    End Sub

    ''--- バージョン５対応
    Public Sub ext_def()

        '----- 変数初期値設定
        bar_m_c(0) = "SD295"
        bar_m_c(1) = "SD345"
        bar_m_c(2) = "SD390"
        bar_m_c(3) = "SD490"
        bar_m_c(4) = "SR235"
        bar_m_c(5) = "SR295"

        ' bar_d_c holds D names at 0-10 and R names at 11-21, which matches the offset of 11 used
        ' in show_dat.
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

        ' bar_at runs parallel to bar_d_c with the same indexes.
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

        ' kei and atf are parallel lists. Mixed entries take the mean of their neighbours, e.g.
        ' atf(1)=0.99 is the mean of 0.71 and 1.27.
        kei(0) = "   D10"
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


        ' gbar runs parallel to bar_d_c across indexes 0-21.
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

        gbar(11) = 9			'2007.5.21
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

        ' stl_def is called after the bar tables are filled.
        Call stl_def()

        ' datsize is the record length that swall_170 and swall_ref use to place records.
        datsize = DATA_BYTE
        pr_xw = 93
        pr_yw = 19

    End Sub
    ''--- データ取り込み
    Public Function import_data() As Integer

        Dim f1() As Single, s As String, sName As String
        Dim e As Integer, j As Integer, rtn As Integer
        Dim c1(Dnmax) As Single, b1(Snmax) As Integer, r1(Rnmax) As Single
        Dim k_mat(10) As Integer, v2(1) As Single

        ' f1 is reused for every line, with room for the sixteen values of the wall line.
        ReDim f1(16)

        For i As Integer = 0 To Dnmax : c1(i) = 0 : Next
        For i As Integer = 0 To Snmax : b1(i) = 0 : Next
        For i As Integer = 0 To Rnmax : r1(i) = 0 : Next

        ' Finally closes file 2 and clears import even when LineInput or a conversion throws; the
        ' exception still reaches the caller.
        FileOpen(2, FilExp, OpenMode.Input)
        Try
        ' The first header line gives k_mat, which is saved with every member.
        s = LineInput(2)
        Call get_kei_mat(s, k_mat)
        s = LineInput(2)
        Call txt_to_val(s, f1, e, 7)

        ' The two values are later chosen by memb_index(1), so that index must be 0 or 1.
        v2(0) = f1(0)						'Q基1、Q基2
        v2(1) = f1(1)

        ' Adding 0.1 before CInt moves halves away from banker's rounding: 2.5 becomes 2.6 and
        ' gives 3, where CInt(2.5) gives 2.
        b1(22) = CInt(f1(2) + 0.1)						'V1.0.2
        c1(19) = f1(3)

        Dim s1t As Integer, s2t As Integer, s3t As Integer
        Dim vs As Integer                                   'v4.0.2

        s1t = CInt(f1(4) + 0.1)							'基礎形状             ' "1"、"2"、"3"
        s3t = CInt(f1(5) + 0.1)							' "0"、"1"
        s2t = CInt(f1(6) + 0.1)							' "0"、"1"
        b1(31) = CInt(f1(7) + 0.1)
        ' Each member starts from the header values alone, not from the member before it.
        Dim c0() As Single = c1.Clone(), b0() As Integer = b1.Clone()

        ' import stays 1 only while members are read; Finally resets it.
        import = 1
        j = 0
        ' Each member is a block of eight lines: name, span line, two lines for the left side, two
        ' for the right, the wall line and the last line. A block cut short makes LineInput throw.
        Do Until EOF(2)
            c1 = c0.Clone() : b1 = b0.Clone()
            sName = LineInput(2)							'部材名
            s = LineInput(2)
            Call txt_to_val(s, f1, e, 4)						'スパン１
            For i As Integer = 0 To 4
                ' memb_index is form-level and is saved by swall_170; memb_index(1) becomes vs,
                ' the orientation used by the column routines and the index into v2.
                memb_index(i) = CInt(f1(i) + 0.1)
            Next
            vs = memb_index(1)							'v4.0.2
            s = LineInput(2)
            Call txt_to_val(s, f1, e, 5)
            ' lr 0 fills the left-side slots and lr 1 the right-side slots.
            Call col_import_rc(c1, b1, f1, vs, 0)					'左
            s = LineInput(2)
            Call txt_to_val(s, f1, e, 10)					'v4.0.2
            Call col_import_s(c1, b1, f1, s1t, vs, 0)				'左

            s = LineInput(2)							'スパン２
            Call txt_to_val(s, f1, e, 5)
            Call col_import_rc(c1, b1, f1, vs, 1)					'右
            s = LineInput(2)
            Call txt_to_val(s, f1, e, 10)					'v4.0.2
            Call col_import_s(c1, b1, f1, s1t, vs, 1)				'右

            s = LineInput(2)							'スパン１
            Call txt_to_val(s, f1, e, 16)

            c1(0) = f1(0)
            c1(1) = f1(1)
            c1(2) = f1(2)
            ' Both values are scaled by 0.01, e.g. 25 becomes 0.25.
            c1(4) = 0.01 * f1(3)
            c1(5) = 0.01 * f1(4)
            b1(0) = CInt(f1(5) + 0.1)
            b1(1) = CInt(f1(6) + 0.1)
            c1(18) = f1(7)
            b1(20) = CInt(f1(8) + 0.1)
            c1(10) = f1(9)

            If f1(10) > 0.1 Then b1(2) = 1				'V1.0.2
            If f1(11) > 0.1 Then b1(3) = 1

            Dim lt As Integer, rt As Integer							'2007.6.16
            lt = 0
            rt = 0
            If f1(12) > 0.1 Then lt = 1
            If f1(13) > 0.1 Then rt = 1
            ' b1(21) is 1 unless all four flags are set; e.g. lt=0 with the others set still gives
            ' 1. b1 is reset from b0 for each member, so a 1 never carries over.
            If b1(2) + b1(3) + lt + rt < 4 Then b1(21) = 1

            If s2t = 0 Then							'V1.0.2
                c1(39) = f1(14)					'V1.0.2
            Else								'V1.0.2
                c1(39) = f1(14)					'V1.0.2
            End If								'V1.0.2
            b1(32) = CInt(f1(15) + 0.1)

            ' c1(3) receives the same value as c1(2).
            c1(3) = f1(2)						' g h0 を c1(3) に代入
            c1(11) = v2(vs)						'基礎耐力

            s = LineInput(2)
            ' The last line holds three integers for b1(4..6) and nine values for c1(41..49).
            Call txt_to_val(s, f1, e, 11)
            b1(4) = CInt(f1(0) + 0.1)							'v4.0.2
            b1(5) = CInt(f1(1) + 0.1)
            b1(6) = CInt(f1(2) + 0.1)
            For i As Integer = 0 To 8			'V1.0.2 8
                c1(41 + i) = f1(3 + i)					'V1.0.2
            Next
            ' j is raised before saving, and dropped again when swall_170 returns 0, so the next
            ' member reuses that record number and the saved records have no gaps.
            j += 1
            rtn = swall_170(c1, b1, r1, sName, k_mat, j)
            If rtn = 0 Then j -= 1
        Loop
        Finally
            FileClose(2)
            import = 0
        End Try
        ' Returns the number of members saved, or 0 for a file with headers only.
        import_data = j

    End Function
    ''--- データの取り込み（サブルーチン）			'v4.0.2
    Private Sub col_import_rc(ByRef datf() As Single, ByRef dati() As Integer, ByVal f1() As Single, _
                              ByVal xy As Integer, ByVal lr As Integer)

        Dim j As Integer

        If xy = 0 Then
            datf(6 + 2 * lr) = f1(1)		'lxl、lxr
            datf(7 + 2 * lr) = f1(0)		'lyl、lyr
            ' The field packs count and spacing as count*1000+spacing, e.g. 4200 gives count 4 and
            ' spacing 200.
            j = CInt(f1(4) + 0.1) '13-12-19 ADD ワーニング対策
            dati(8 + 3 * lr) = j \ 1000			'lxal、lxar
            dati(10 + 3 * lr) = j Mod 1000		'lxsl、lxsr
        Else
            ' When xy is 1, the two sizes are taken in the other order and the packed field is
            ' read from f1(5) instead of f1(4).
            datf(6 + 2 * lr) = f1(0)
            datf(7 + 2 * lr) = f1(1)
            j = CInt(f1(5) + 0.1) '13-12-19 ADD ワーニング対策
            dati(8 + 3 * lr) = j \ 1000
            dati(10 + 3 * lr) = j Mod 1000
        End If

        ' These two fields are stored the same way for both orientations.
        dati(27 + lr) = CInt(f1(2) + 0.1)		'端部条件、T形状
        dati(9 + 3 * lr) = CInt(f1(3) + 0.1)
    End Sub
    ''--- データの取り込み（サブルーチン）			'v4.0.2
    Private Sub col_import_s(ByRef datf() As Single, ByRef dati() As Integer, ByVal f1() As Single, _
                             ByVal mat_def As Integer, ByVal xy As Integer, ByVal lr As Integer)

        Dim c1 As Integer, c2 As Integer                    'v4.0.2
        Dim i As Integer

        ' A nonzero code is stored minus one, e.g. 3 becomes 2; otherwise the header default
        ' mat_def is used.
        If f1(10) > 0.1 Then						'鋼材種類
            dati(23 + lr) = CInt(f1(10) + 0.1)
            dati(23 + lr) = dati(23 + lr) - 1
        Else
            dati(23 + lr) = mat_def
        End If

        ' c1 and c2 flag the two groups of dimensions. Orientation 0 copies f1(2..5) when c1 is
        ' set, and orientation 1 copies f1(6..9) when c2 is set. Otherwise the steel sizes stay
        ' zero, and show_dat leaves the steel label blank.
        c1 = CInt(f1(0) + 0.1)                                              'v4.0.2
        c2 = CInt(f1(1) + 0.1)
        If xy = 0 Then
            If c1 > 0 Then
                For i = 0 To 3
                    datf(21 + 4 * lr + i) = f1(2 + i)			'鋼材寸法
                Next
                If c2 > 0 Then						'両面補強
                    datf(37 + lr) = f1(6)
                Else
                    datf(37 + lr) = f1(3)
                End If
            Else
                datf(37 + lr) = f1(6)
            End If
        Else
            If c2 > 0 Then
                For i = 0 To 3
                    datf(21 + 4 * lr + i) = f1(6 + i)			'鋼材寸法
                Next
                If c1 > 0 Then						'両面補強
                    datf(37 + lr) = f1(2)
                Else
                    datf(37 + lr) = f1(7)
                End If
            Else
                datf(37 + lr) = f1(2)
            End If
        End If

    End Sub

    ''--- swall_ 全データの保存
    Private Function swall_170(ByVal datf() As Single, ByVal dati() As Integer, ByVal resf() As Single, _
                     ByVal title As String, ByVal kei_mat() As Integer, ByVal n As Integer) As Integer

        Dim f As Integer, p As Integer, k As Byte
        Dim e As Short

        ' Results are recalculated by swall_150 first; a 0 from it writes nothing.
        f = swall_150(datf, dati, resf, kei_mat)
        If f = 0 Then
            swall_170 = 0
            Exit Function
        End If

        ' Mode 1 maps n through ng_index. If datsize were 512, record 3 would start at byte 1025.
        If mode = 0 Then
            p = (n - 1) * datsize + 1
        Else
            p = (ng_Index(n) - 1) * datsize + 1
        End If

        ' The writes that follow are sequential, so their order and types must match swall_ref
        ' exactly. Integer values outside the Short range make CShort throw OverflowException.
        title_fil(title, 0, p)
        For i As Integer = 0 To 4						'10/8 変更
            e = CShort(memb_index(i))
            FilePut(1, e)
        Next
        For i As Integer = 0 To 9
            e = CShort(err_index(i))
            FilePut(1, e)
        Next
        For i As Integer = 0 To Dnmax
            FilePut(1, datf(i))
        Next
        For i As Integer = 0 To Rnmax
            FilePut(1, resf(i))
        Next
        For i As Integer = 0 To Snmax
            e = CShort(dati(i))
            FilePut(1, e)
        Next
        For i As Integer = 0 To 10
            e = CShort(kei_mat(i))
            FilePut(1, e)
        Next
        ' Six bytes of k, which is never assigned and so is zero, pad the end of each record.
        For i As Integer = 1 To 6						'V1.0.1 Ins Start
            FilePut(1, k)
        Next									'V1.0.1 Ins End

        swall_170 = 1
    End Function

    ''--- swall_ 全データの参照
    Private Function swall_ref(ByRef datf() As Single, ByRef dati() As Integer, ByRef resf() As Single, _
                     ByRef title As String, ByRef kei_mat() As Integer, ByVal n As Integer, Optional ByVal nPrn As Integer = 0) As Integer
        Dim p As Integer, k As Byte
        Dim e As Short

        ' nPrn=1 forces direct record numbering even in mode 1.
        If mode = 0 Or (nPrn = 1) Then
            p = (n - 1) * datsize + 1
        Else
            p = (ng_Index(n) - 1) * datsize + 1
        End If

        ' The arrays are read in place into the caller's variables; callers pass the form's own
        ' arrays, so show_dat sees the new member.
        title_fil(title, 1, p)
        For i As Integer = 0 To 4						'10/8 変更
            FileGet(1, e)
            memb_index(i) = e
        Next
        For i As Integer = 0 To 9
            FileGet(1, e)
            err_index(i) = e
        Next
        For i As Integer = 0 To Dnmax
            FileGet(1, datf(i))
        Next
        For i As Integer = 0 To Rnmax
            FileGet(1, resf(i))
        Next
        For i As Integer = 0 To Snmax
            FileGet(1, e)
            dati(i) = e
        Next
        For i As Integer = 0 To 10
            FileGet(1, e)
            kei_mat(i) = e
        Next
        For i As Integer = 1 To 6					'V1.0.1 Ins Start
            FileGet(1, k)
        Next								'V1.0.1 Ins End

        swall_ref = 1
    End Function

End Class
