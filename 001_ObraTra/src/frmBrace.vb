''' <summary>
''' Shows, recalculates, stores and prints brace design checks for a set of members, one fixed-size
''' record per member in file 1. The form keeps one member's inputs (datf, dati), results (resf) and
''' flags (memb_index, err_index) in fields. brace_ref loads a record into those fields, brace_150
''' recomputes results and flags from the inputs, and brace_170 recomputes and writes them back.
''' Navigation, the title list, mode changes and printing each save the shown member with brace_170
''' before brace_ref loads another. In mode 1 only flagged members are listed, and ng_index maps
''' list positions 1..ng_count to record numbers.
''' </summary>
Public Class frmBrace
    ''' <summary>
    ''' Highest index of lblResf and LabelDatf, so loops over 0 To MAX_RESF or MAX_DATF cover six
    ''' labels.
    ''' </summary>
    Const MAX_RESF As Integer = 5
    Const MAX_DATF As Integer = 5

    ''' <summary>
    ''' Used as upper bounds in brace_180, so its local arrays match the fields datf(9), dati(4) and
    ''' resf(9).
    ''' </summary>
    Const Dn As Integer = 9  'データ数文字（元データ）
    Const Sn As Integer = 4  'データ数整数（元データ）
    Const Rn As Integer = 9  '計算結果

    ''' <summary>
    ''' Copied into datsize by ext_def and used as the stride between records. The fields written
    ''' after the title take 5*2 + 10*2 + 10*4 + 5*2 + 10*4 = 120 bytes of each 142-byte record.
    ''' </summary>
    Const DATA_BYTE As Integer = 142
    '計算表データのサイズ

    '集約データ相当（Dn*4+Sn*2+Rn*4+T*2)

    Private memb_index(4) As Integer
    ''' <summary>
    ''' Check counters set by brace_150: index 0 is tension, 1 is compression and 2 is slenderness.
    ''' Indexes 3..9 are stored and read back but never set here.
    ''' </summary>
    Private err_index(9) As Integer
    ''' <summary>
    ''' Set to 1 while import_data runs and reset to 0 afterwards; nothing in this class reads it.
    ''' </summary>
    Private import As Integer

    '-- 入力データ
    Private datf(9) As Single
    ''' <summary>
    ''' dati(0) = 1 turns on the compression check and dati(1) selects the steel grade.
    ''' </summary>
    Private dati(4) As Integer
    ''' <summary>
    ''' resf(0) and resf(2) are tension and compression capacities, resf(1) and resf(3) their
    ''' demand/capacity ratios, resf(4) slenderness and resf(5) the allowable stress for display.
    ''' </summary>
    Private resf(9) As Single '計算結果
    Private title As String
    '-- Form
    Dim lblResf(5) As Label
    Dim LabelDatf(5) As Label

    ''' <summary>
    ''' Wires the label arrays, clears the display, lists all titles and loads member 1 into the
    ''' fields before showing it.
    ''' </summary>
    Private Sub frmBrace_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim i As Integer

        '-- 定義モジュール
        '-- 初期設定
        job_name = "ブレースの設計"

        '-- Form

        Text = job_name

        '-- 表示初期化
        LabelDatf(0) = LabelDatf0
        LabelDatf(1) = LabelDatf1
        LabelDatf(2) = LabelDatf2
        LabelDatf(3) = LabelDatf3
        LabelDatf(4) = LabelDatf4
        LabelDatf(5) = LabelDatf5
        For i = 0 To MAX_DATF
            LabelDatf(i).Text = ""
        Next
        lblResf(0) = lblResf0
        lblResf(1) = lblResf1
        lblResf(2) = lblResf2
        lblResf(3) = lblResf3
        lblResf(4) = lblResf4
        lblResf(5) = lblResf5
        For i = 0 To MAX_RESF
            lblResf(i).Text = ""
        Next

        '-- 表示するデータ
        mode = 0
        ' ng_index is used 1-based up to counter in cboMode_SelectedIndexChanged, so it needs at
        ' least counter + 1 slots.
        ReDim ng_index(counter + 1)
        For i = 0 To counter
            ng_index(i) = 0
        Next
        ' mode is already 0 here, so the handler's equality guard exits at once when this
        ' assignment fires it.
        cboMode.SelectedIndex = mode
        title_set()

        '-- 初期部材
        current = 1

        ' Loads record 1 into the fields; show_dat and show_res only display what the fields
        ' already hold.
        brace_ref(datf, dati, resf, title, current)

        show_dat()
        show_res()

        set_stat()
    End Sub

    ''' <summary>
    ''' Rebuilds the title list for the current mode, so list position k-1 matches current = k.
    ''' frm_act stays 1 throughout so clearing and refilling the list do not run
    ''' cboTitle_SelectedIndexChanged.
    ''' </summary>
    Private Sub title_set()

        frm_act = 1

        cboTitle.Items.Clear()

        Dim title_str As String
        If mode = 0 Then
            For i As Integer = 1 To counter
                ' Record i starts at byte (i - 1) * datsize + 1; for i = 3 and datsize 142 that is
                ' 285.
                title_fil(title_str, 1, (i - 1) * datsize + 1)
                cboTitle.Items.Add(Trim(title_str))
            Next
        Else
            For i As Integer = 1 To ng_count
                ' In mode 1 the list holds only flagged members, so ng_index converts each list
                ' position to its record number.
                title_fil(title_str, 1, (ng_index(i) - 1) * datsize + 1)
                cboTitle.Items.Add(Trim(title_str))
            Next
        End If

        frm_act = 0

    End Sub


    ''' <summary>
    ''' datf(4) (buckling length) is shown only when the compression check is on; otherwise the
    ''' label is cleared.
    ''' </summary>
    Private Sub show_dat()
        Dim i As Integer

        For i = 0 To 3
            LabelDatf(i).Text = float_to_str(datf(i), 0)
        Next
        LabelDatf(5).Text = Format(datf(5), "########0.0")

        LabelMat.Text = stl_c(dati(1))

        If dati(0) = 0 Then
            LabelInfo.Text = "行わない"
            LabelDatf(4).Text = ""
        Else
            LabelInfo.Text = "行う"
            LabelDatf(4).Text = Format(datf(4), "##0.00")
        End If

        ' Blocks cboTitle_SelectedIndexChanged while the selection is set to match current, so
        ' that setting it does not start a save and reload.
        frm_act = 1

        cboTitle.SelectedIndex = current - 1

        frm_act = 0
        show_err()

    End Sub

    ''' <summary>
    ''' Shows one message only: the first of err_index(0..2) above zero. For example, if both
    ''' tension and slenderness are flagged, only the tension message appears.
    ''' </summary>
    Private Sub show_err()
        Dim str As String
        Dim WarnId As Integer

        WarnId = -1
        For i As Integer = 0 To 2
            If err_index(i) > 0 Then
                WarnId = i
                Exit For
            End If
        Next

        Select Case WarnId
            Case -1
                str = "なし"
            Case 0
                str = "引張耐力が不足"
            Case 1
                str = "圧縮耐力が不足"
            Case 2
                str = "細長比が250を超える"
        End Select
        lblWarning.Text = str
    End Sub

    ''' <summary>
    ''' brace_150 zeroes resf before computing, so a capacity at or below 0.001 means that check was
    ''' not run and its labels stay blank. Ratios above 1 and slenderness above 250 are coloured
    ''' orange-red.
    ''' </summary>
    Private Sub show_res()
        Dim resfs(MAX_RESF) As String
        Dim i As Integer
        Dim WarnId(MAX_RESF) As Integer

        For i = 0 To MAX_RESF
            resfs(i) = ""
            WarnId(i) = 0
        Next

        ' resf(0) comes from the tension check, which brace_150 runs for every member.
        If resf(0) > 0.001 Then
            resfs(0) = Format(resf(0), "#######0.0")
            resfs(1) = Format(resf(1), "##0.00")

            If resf(1) > 1 Then WarnId(1) = 1

        End If

        ' resf(2) is only above zero when dati(0) = 1 turned on the compression check.
        If resf(2) > 0.001 Then
            resfs(2) = Format(resf(2), "#######0.0")
            resfs(3) = Format(resf(3), "##0.00")

            If resf(3) > 1 Then WarnId(3) = 1

            resfs(4) = Format(resf(4), "#######0.0")
            If resf(4) > 250 Then WarnId(4) = 1
            resfs(5) = float_to_int_to_str(resf(5))
        End If

        For i = 0 To MAX_RESF
            lblResf(i).Text = resfs(i)
            If WarnId(i) = 0 Then
                lblResf(i).ForeColor = Color.Black
            Else
                lblResf(i).ForeColor = Color.OrangeRed
            End If
        Next

        show_err()
    End Sub

    ''' <summary>
    ''' In mode 0 the last position is counter and in mode 1 it is ng_count; the buttons at each end
    ''' are disabled.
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
        '-- 画面に入力されたデータを読み込む

        '-- 必要なし
    End Sub

    ''' <summary>
    ''' If brace_170 returns 0, nothing is saved and the view stays on the current member. current
    ''' only changes after the neighbouring record has been read.
    ''' </summary>
    Private Sub show_before()
        get_val()
        '-- 計算がなされていなければデータの保存は行わない
        Dim ret As Integer = brace_170(datf, dati, resf, title, current)
        If ret = 0 Then Exit Sub
        '--

        ret = brace_ref(datf, dati, resf, title, current - 1)


        '--　エラーの場合は、データは変更せず、前のままにしておく
        If ret = 0 Then Exit Sub
        '--
        current = current - 1

        show_dat()
        show_res()

        set_stat()

    End Sub

    ''' <summary>
    ''' Mirrors show_before but moves to current + 1; set_stat keeps this button disabled on the
    ''' last member.
    ''' </summary>
    Private Sub show_next()

        get_val()
        '-- 計算がなされていなければデータの保存は行わない
        Dim ret As Integer = brace_170(datf, dati, resf, title, current)
        If ret = 0 Then Exit Sub
        '--

        ret = brace_ref(datf, dati, resf, title, current + 1)

        '--　エラーの場合は、データは変更せず、前のままにしておく
        If ret = 0 Then Exit Sub
        '--
        current = current + 1


        show_dat()
        show_res()

        set_stat()

    End Sub


    '----
    Private Sub print_begin()
        ' Starts from fresh printer settings each time, then copies the chosen ones onto
        ' PrintDocument1.
        PrintDialog1.PrinterSettings() = New _
            System.Drawing.Printing.PrinterSettings()
        If (PrintDialog1.ShowDialog() = DialogResult.OK) Then
            '-- 入力されたデータはここで読み込む
            get_val()
            '-- 計算がなされていなければデータの保存は行わない
            brace_170(datf, dati, resf, title, current)
            '--

            pr_page_count = 1
            ' pr_data_count is the next member number to print, and PrintPage reads it.
            pr_data_count = 1

            PrintDocument1.PrinterSettings() = _
                PrintDialog1.PrinterSettings()
            PrintDocument1.DocumentName = job_name
            PrintDocument1.Print()

        End If
    End Sub

    ''' <summary>
    ''' Saves the shown member before previewing, because printing reads every member back from the
    ''' file. Choosing OK in the preview starts a real print through print_begin.
    ''' </summary>
    Private Sub preview_begin()
        Dim frmP As New frmPreview
        '-- 入力されたデータはここで読み込む
        get_val()
        brace_170(datf, dati, resf, title, current)
        '--

        pr_page_count = 1
        pr_data_count = 1

        PrintDocument1.DocumentName = job_name
        frmP.PrintPreviewControl1.Document = PrintDocument1
        If (frmP.ShowDialog() = DialogResult.OK) Then
            print_begin()
        End If
        frmP.Dispose()
    End Sub


    ''' <summary>
    ''' The guard stops work when mode already matches the selection. That includes the reset to 0
    ''' below when no member is flagged.
    ''' </summary>
    Private Sub cboMode_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboMode.SelectedIndexChanged
        '-- 初期設定中は

        If cboMode.SelectedIndex = mode Then Exit Sub

        get_val()
        brace_170(datf, dati, resf, title, current)

        If cboMode.SelectedIndex = 1 Then
            '-- NG部材
            ng_count = 0
            ' Each brace_ref call overwrites the form's fields, so after this loop they hold the
            ' last member. Every branch below reloads current or member 1.
            For i As Integer = 1 To counter
                brace_ref(datf, dati, resf, title, i)
                Dim cnt As Integer = 0
                ' Counts every err_index slot 0..Rn, so any flag stored in a record puts the
                ' member on the list.
                For k As Integer = 0 To Rn
                    If err_index(k) > 0 Then
                        cnt = cnt + 1
                    End If
                Next
                If cnt > 0 Then
                    ng_count = ng_count + 1
                    ng_index(ng_count) = i
                End If
            Next
            If ng_count = 0 Then
                MsgBox("NG部材はありません", MsgBoxStyle.OKOnly + _
                    MsgBoxStyle.Information, job_name)

                cboMode.SelectedIndex = 0
                ' Mode stays 0, so this reloads the member that was shown before the scan.
                brace_ref(datf, dati, resf, title, current)
            Else
                mode = 1
                title_set()
                current = 1
                brace_ref(datf, dati, resf, title, current)

                show_dat()
                show_res()
                set_stat()

            End If
        Else
            '-- すべての部材
            mode = 0
            title_set()
            current = 1
            brace_ref(datf, dati, resf, title, current)

            show_dat()
            show_res()
            set_stat()

        End If
    End Sub


    ''' <summary>
    ''' frm_act = 1 means the list is being set from code, so the save and reload are skipped.
    ''' Otherwise the shown member is saved and the chosen position becomes current.
    ''' </summary>
    Private Sub cboTitle_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboTitle.SelectedIndexChanged
        '-- 現在のデータをセーブ

        If frm_act = 1 Then Exit Sub
        get_val()
        brace_170(datf, dati, resf, title, current)

        Dim new_crt As Integer = cboTitle.SelectedIndex + 1

        '-- 新しいタイトルデータを取得
        Dim ret As Integer = brace_ref(datf, dati, resf, title, new_crt)

        If ret = 1 Then
            current = new_crt
            show_dat()
            show_res()
        Else
            ' If the read fails, the list selection goes back to the member still shown.
            cboTitle.SelectedIndex = current - 1
        End If

        set_stat()

    End Sub


    ''' <summary>
    ''' Recalculates the shown member in memory only; nothing is written until a later brace_170
    ''' call.
    ''' </summary>
    Private Sub btnCalc0_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCalc0.Click
        Dim ret As Integer

        get_val()
        ret = brace_150(datf, dati, resf)

        If ret = 1 Then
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
        Close()
    End Sub


    '----------------------- 印刷
    Private Sub PrintDocument1_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
        ' Both counters are zero after the last page or after a failed layout, so extra PrintPage
        ' events do nothing.
        If pr_page_count = 0 Or pr_data_count = 0 Then Exit Sub

        If pr_page_count = 1 Then
            ' On the first page the layout is measured. pr_xn or pr_yn of 0 means no member fits,
            ' so printing stops.
            pr_init(e.Graphics, e.PageBounds.Width, e.PageBounds.Height)
            If pr_xn = 0 Or pr_yn = 0 Then
                pr_page_count = 0
                pr_data_count = 0
                e.HasMorePages = False
                Exit Sub
            End If
        End If

        ' brace_180 returns the next member to print, or 0 when all are printed; that value drives
        ' HasMorePages.
        pr_data_count = brace_180(e.Graphics)
        If pr_data_count = 0 Then
            pr_page_count = 0
            e.HasMorePages = False
            ' The print read each member into the form's fields: the member shown is read back.
            brace_ref(datf, dati, resf, title, current)
        Else
            pr_page_count = pr_page_count + 1
            max_page = max_page + 1
            e.HasMorePages = True

        End If
    End Sub

    ''' <summary>
    ''' Sets the record size and the print title width that the rest of the class uses; it must run
    ''' before any record is read or written.
    ''' </summary>
    Public Sub ext_def()

        '-- 部材群の定義
        stl_def()

        '-- データサイズ
        datsize = DATA_BYTE
        '-- タイトル印字幅
        pr_xw = 76
        ' pr_xw also sets the width of each printed box in brace_181, as pr_xw * chrx.
        pr_yw = 10
    End Sub

    '----- データのインポート

    Public Function import_data() As Integer
        Dim title As String


        Dim datf(9) As Single
        Dim dati(4) As Integer
        Dim temp(8) As Single
        Dim ss As String
        Dim ty As Integer
        Dim resf(9) As Single

        For i As Integer = 0 To 9
            datf(i) = 0
        Next
        For j As Integer = 0 To 4
            dati(j) = 0
        Next
        For j As Integer = 0 To 9
            resf(j) = 0
        Next

        ' File number 2 is kept apart from file 1, which holds the records; Finally closes it even
        ' if a read throws.
        FileOpen(2, FilExp, OpenMode.Input)

        import = 1
        Dim cnt As Integer = 0
        Try
        Do While Not EOF(2)
            title = LineInput(2)
            ss = LineInput(2)

            txt_to_val(ss, temp, ty, 4)
            For i As Integer = 0 To 4
                ' Adding 0.1 before conversion keeps a value read as, say, 2.9999 from becoming 2.
                memb_index(i) = temp(i) + 0.1
            Next

            ss = LineInput(2)

            txt_to_val(ss, temp, ty, 8)

            For i As Integer = 0 To 5
                datf(i) = temp(i)
            Next

            ' Int truncates, so the 0.1 offset turns 0.9999 into 1 rather than 0 for the flag and
            ' the grade.
            dati(0) = Int(temp(6) + 0.1)
            dati(1) = Int(temp(7) + 0.1)
            dati(2) = Int(temp(8) + 0.1)

            cnt += 1

            ' In mode 0 the record is placed at cnt; brace_170 also recalculates it, so err_index
            ' is stored with each record.
            Dim retNum As Integer = brace_170(datf, dati, resf, title, cnt)

            import = 0
        Loop

        Finally
            FileClose(2)
        End Try

        import = 0
        Return cnt
    End Function


    '------ 計算データの保存

    Private Function brace_170(ByVal datf() As Single, ByVal dati() As Integer, _
        ByVal resf() As Single, ByVal title As String, ByVal n As Integer) As Integer


        '-- ブレースの計算書

        Dim crec As Integer ' 現在のレコードポイント
        Dim ret As Integer
        Dim i As Integer

        Dim b As Byte = 0
        Dim s As Short

        ret = brace_150(datf, dati, resf)
        If ret = 0 Then
            Return 0
        End If

        If mode = 0 Then
            ' Uses the same record position as title_set and brace_ref for the same mode and n.
            crec = (n - 1) * datsize + 1
        Else
            crec = (ng_index(n) - 1) * datsize + 1
        End If

        '-- タイトル保存
        title_fil(title, 0, crec)

        For i = 0 To 4
            s = memb_index(i)
            ' FilePut is given no position, so each write continues straight after the title
            ' written by title_fil. Integer flags are narrowed to Short and take 2 bytes each.
            FilePut(1, s)
        Next

        For i = 0 To 9
            s = err_index(i)
            FilePut(1, s)
        Next

        For i = 0 To 9
            FilePut(1, datf(i))
        Next

        For i = 0 To 4
            s = dati(i)
            FilePut(1, s)
        Next
        For i = 0 To 9
            FilePut(1, resf(i))
        Next

        Return 1
    End Function


    ''' <summary>
    ''' Reads back exactly what brace_170 wrote, in the same order and sizes. nPrn = 1 makes n an
    ''' absolute record number even in mode 1, which printing relies on.
    ''' </summary>
    Private Function brace_ref(ByRef datf() As Single, ByRef dati() As Integer, ByRef resf() As Single, ByRef title As String, ByVal n As Integer, Optional ByVal nPrn As Integer = 0) As Integer
        Dim crec As Integer ' 現在のレコードポイント
        Dim ret As Integer
        Dim i As Integer

        Dim s As Short

        If mode = 0 Or nPrn = 1 Then
            crec = (n - 1) * datsize + 1
        Else
            crec = (ng_index(n) - 1) * datsize + 1
        End If

        '-- タイトル読み込み
        title_fil(title, 1, crec)
        '-- レコードの選択 (この関数の利用範囲) 
        For i = 0 To 4
            FileGet(1, s)
            memb_index(i) = s
        Next

        For i = 0 To 9
            FileGet(1, s)
            err_index(i) = s
        Next

        For i = 0 To 9
            FileGet(1, datf(i))
        Next

        For i = 0 To 4
            FileGet(1, s)
            dati(i) = s
        Next
        For i = 0 To 9
            FileGet(1, resf(i))
        Next
        Return 1

    End Function

    ''' <summary>
    ''' Clears results and flags, then checks tension capacity and, when dati(0) = 1, compression
    ''' capacity with buckling reduction.
    ''' </summary>
    Private Function brace_150(ByRef datf() As Single, ByRef dati() As Integer, ByRef resf() As Single) As Integer

        Dim ret As Integer
        Dim fc, Ec, lambda As Single
        Dim Es As Single
        Dim facE, facN, nu As Single

        For i As Integer = 0 To 9
            err_index(i) = 0
        Next

        For i As Integer = 0 To 9
            resf(i) = 0
        Next

        '--　定義
        stl_def()

        '-- 使用材料
        stl_mat = dati(1)

        '-- 圧縮耐力に対する検定
        Ec = stl_f(stl_mat)     '設計強度
        ' Capacity is area times design strength, converted by t_to_kn. resf(1) = demand /
        ' capacity, so a value above 1 means the tension capacity is exceeded.
        resf(0) = datf(1) * Ec  '断面耐力
        resf(0) = t_to_kn(resf(0))
        resf(1) = datf(5) / resf(0)
        If resf(1) > 1 Then err_index(0) = err_index(0) + 1

        '-- 圧縮と曲げに対する検定
        If dati(0) = 1 Then
            '-- 基準強度
            set_young(Es)
            facE = stl_f(stl_mat)

            'π^2E /0.6F*
            facN = Math.Sqrt(9.8696F * Es / (0.6 * facE))
            '-- 細長比
            resf(4) = 100.0 * datf(4) / datf(3)
            If resf(4) < 0.001 Then
                fc = facE / 1.5
            Else
                '-- 細長比に応じた臨界応力度
                lambda = resf(4) * resf(4) / (facN * facN)
                ' At slenderness = facN, lambda = 1 and nu = 2.1667, so (1 - 0.4) / 2.1667 ≈
                ' 0.277. The two branches therefore meet at that point.
                nu = 1.5 + 2.0 * lambda / 3.0
                If resf(4) <= facN Then
                    fc = (1 - 0.4 * lambda) * facE / nu
                Else
                    fc = 0.277 * facE / lambda
                End If

            End If
            ' Allowable stress is raised by 1.5 before it multiplies the area, and is then scaled
            ' by 100 only for display.
            resf(5) = 1.5 * fc
            resf(2) = datf(2) * resf(5)
            resf(2) = t_to_kn(resf(2))
            resf(3) = datf(5) / resf(2)

            '-- cm2 表示
            resf(5) = 100 * resf(5)

            If resf(3) > 1 Then err_index(1) = err_index(1) + 1

            If resf(4) > 250 Then
                err_index(2) = err_index(2) + 1
            End If

        End If


        Return 1
    End Function


    ''' <summary>
    ''' Prints the members from pr_data_count onward in up to pr_xn columns of pr_yn rows. It
    ''' returns the member to start the next page with, or 0 when all are done.
    ''' </summary>
    Private Function brace_180(ByVal g As System.Drawing.Graphics) As Integer

        Dim datf(Dn) As Single
        Dim dati(Sn) As Integer
        Dim resf(Rn) As Single

        Dim page As Integer
        Dim i As Integer
        Dim first As Integer

        page = pr_page_count
        first = pr_data_count

        cur_x = origin_x
        cur_y = origin_y


        '-- pr_page()関数でpr_xn, pr_yn を求めている。
        pr_page(g, page)


        Dim ret As Integer
        Dim title As String
        Dim col, row As Integer
        col = 0
        row = 0
        For i = first To counter
            ' nPrn = 1 reads by absolute record number, so printing covers every member whatever
            ' the mode. It reuses local arrays, but the title and flags are still written into the
            ' form's fields.
            ret = brace_ref(datf, dati, resf, title, i, 1)
            If ret > 0 Then
                brace_181(g, datf, dati, resf, title)
                row = row + 1

                ' row counts rows in the current column. After pr_yn rows, printing moves to a
                ' second column. The page is full after one column when pr_xn = 1, or after two
                ' columns otherwise. The next page then starts at i + 1.
                If i < counter And row = pr_yn Then
                    row = 0
                    If pr_xn = 1 Or col = 1 Then
                        Return i + 1
                    Else
                        col = 1
                    End If
                End If

                ' Moves the print origin to the next slot, row by row within the current column.
                pr_set_info(col, row)

            Else
                Return 0

            End If

        Next
        Return 0
    End Function


    ''' <summary>
    ''' Prints one member's block. The comparison sign is "&gt;" when the ratio is below 1, so the
    ''' capacity Na is shown above the demand Nd.
    ''' </summary>
    Private Sub brace_181(ByVal g As System.Drawing.Graphics, ByVal datf() As Single, ByVal dati() As Integer, ByVal resf() As Single, ByVal title As String)
        Dim fnt As New Font(pr_font_name, pr_font_size1)
        Dim str As String


        pr_print1(g, fnt, 0, 2, title & " ( 使用鋼材：" & stl_c(dati(1)) & " )")

        Dim cur_y As Single = 2

        '-- 引張耐力
        pr_print1(g, fnt, 1, cur_y, "引張力に対する検定")

        str = "Ae = " & float_to_str(datf(1), 0) & "cm2"
        pr_print1(g, fnt, 2, cur_y + 2, str)

        str = "Na = " & Format(resf(0), "#######0.0")
        If resf(1) < 1 Then
            str = str & " > "
        Else
            str = str & " < "
        End If
        str = str & "Nd = " & Format(datf(5), "#######0.0")
        pr_print1(g, fnt, 3, cur_y + 2, str)

        '-- 圧縮耐力
        str = "圧縮力に対する検定"

        ' With the compression check off, only the heading line is printed, followed by the words
        ' "not performed" (行わない).
        If dati(0) = 0 Then
            str = str & " : 行わない"
            pr_print1(g, fnt, 5, cur_y, str)
        Else
            pr_print1(g, fnt, 5, cur_y, str)

            str = "Ae = " & float_to_str(datf(2), 0) & "cm2"
            str = str & ", i = " & float_to_str(datf(3), 0) & "cm"
            str = str & ", lk = " & Format(datf(4), "##0.00") & "m"
            str = str & " → " & "λ= " & Format(resf(4), "#####0.0")
            pr_print1(g, fnt, 6, cur_y + 2, str)

            str = "fc = " & float_to_int_to_str(resf(5))
            pr_print1(g, fnt, 7, cur_y + 2, str)

            str = "Na = " & Format(resf(2), "#######0.0")
            If resf(3) < 1 Then
                str = str & " > "
            Else
                str = str & " < "
            End If
            str = str & "Nd = " & Format(datf(5), "#######0.0")
            pr_print1(g, fnt, 8, cur_y + 2, str)
        End If


        '-- 枠
        pr_box(g, 0, line_h, pr_xw * chrx, 9 * line_h, 1)
        ' The font is created per member, so it is disposed at the end of each call.
        fnt.Dispose()

    End Sub


    ''' <summary>
    ''' Adds 1 to the caller's variable through ByRef and returns the new value; nothing in this
    ''' class calls it.
    ''' </summary>
    Private Function pp(ByRef k As Single) As Single
        k = k + 1
        pp = k
    End Function

End Class
