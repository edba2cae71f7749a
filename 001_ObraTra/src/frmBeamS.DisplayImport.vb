' Shows one stored beam member at a time on the form, saves it back before every move, and imports
' members from a text export into fixed-size records in file 1. import_data parses each member
' into local arrays and hands them to beam_170, which runs the beam_150 calculation and, only if
' that succeeds, writes the record. beam_ref reads a record back into the form's shared arrays,
' and show_dat and show_res then display it. In mode 0 the member number is the record number; in
' mode 1 it counts through ng_index, which cboMode fills with the members that have error flags.
' Printing and preview reset pr_page_count and pr_data_count to 1, and PrintPage then draws
' through beam_180 until it reports no data left.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Partial Public Class frmBeamS
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Highest label index: show_res fills lblResf(0) to lblResf(29), and index 29 holds the
    ''' plasticity line.
    ''' </summary>
    Private Const MAX_RESF As Integer = 29
    Private Const MAX_DATF As Integer = 13
    ''' <summary>
    ''' Serves both as the first slenderness index, resf(30..33), and as datf1(30), the shear value
    ''' read beside datf1(29).
    ''' </summary>
    Private Const Dn As Integer = 30
    Private Const Sn As Integer = 15
    Private Const Rn As Integer = 67 'resf()
    ''' <summary>
    ''' Record slot size: ext_def copies it into datsize, which beam_170 and beam_ref multiply by
    ''' the record number.
    ''' </summary>
    Private Const DATA_BYTE As Integer = 800
    ''' <summary>
    ''' Upper index of datfh and resfh in import_data's clearing loop and in every saved record.
    ''' </summary>
    Private Const MaxHogo As Integer = 20
    ''' <summary>
    ''' Turns resf, resi, dati and datf1 into the 30 result label texts; a ratio above 1 turns its
    ''' label OrangeRed, and every other label is black.
    ''' </summary>
    Private Sub show_res()
        Dim str(MAX_RESF) As String
        Dim col(MAX_RESF) As Integer
        Dim l As Integer
        Dim i, j As Integer
        Dim k As String
        Dim s As Single
        For i = 0 To MAX_RESF 'resf(5)
            str(i) = ""
            col(i) = 0
        Next
        ' Shear ratios resf(21..25) go to str(0..4). Stress ratios exist for every i except 2, so
        ' resf(26..29) go to str(5..8).
        For i = 0 To 4
            Call num_out_22(resf(21 + i), k)     'せん断比
            str(i) = k
            If resf(21 + i) > 1 Then col(i) = 1
            ' Trace: i=0 gives l=5 and i=1 gives l=6; i=3 gives l=7 and i=4 gives l=8. resf(21+l)
            ' therefore runs 26, 27, 28, 29 with no gap.
            If i <> 2 Then
                If i < 2 Then
                    l = 5 + i
                Else
                    l = 4 + i
                End If
                Call num_out_22(resf(21 + l), k) '応力比
                str(l) = k
                If resf(21 + l) > 1 Then col(l) = 1
            End If
        Next
        ' Deflections are written without a colour check, so these labels stay black.
        For i = 0 To 2
            str(9 + i) = num_out_f(resf(38 + i))    'たわみ
        Next
        ' Slenderness resf(30..33) fills str(12..15), and width-thickness ratios resf(34..37) fill
        ' str(16..19).
        For i = 0 To 3
            Call num_out_22(resf(Dn + i), k)     '細長比
            str(12 + i) = k
            If resf(Dn + i) > 1 Then col(12 + i) = 1
            Call num_out_22(resf(34 + i), k)     '幅厚比
            str(16 + i) = k
            If resf(34 + i) > 1 Then col(16 + i) = 1
        Next
        For i = 0 To 1
            Call num_out_22(resf(54 + i), k)     '幅厚比2段
            str(20 + i) = k
            If resf(54 + i) > 1 Then col(20 + i) = 1
        Next
        ' Each pair resi(2i), resi(2i+1) becomes a code text. For example, 1 and 3 give "FB / FD".
        ' A pair whose first value is negative is skipped, and import_data starts all resi at -1.
        If dati(12) = 0 Then
            For i = 0 To 2
                If resi(2 * i) >= 0 Then
                    For j = 0 To 1
                        If resi(2 * i + j) = 0 Then
                            k = "FA"
                        ElseIf resi(2 * i + j) = 1 Then
                            k = "FB"
                        ElseIf resi(2 * i + j) = 2 Then
                            k = "FC"
                        ElseIf resi(2 * i + j) = 3 Then
                            k = "FD"
                        Else
                            k = "  "
                        End If
                        If j = 0 Then
                            str(22 + i) = k
                        Else
                            str(22 + i) = str(22 + i) & " / " & k
                        End If
                    Next
                End If
            Next
        End If
        ' The 0.01 thresholds hide near-zero values. Adding 0.1 before Int keeps a span like
        ' 299.95 at 300 rather than 299.
        If resf(56) > 0.01 Then
            Call num_out_41(10.0 * resf(56), k)    'たわみ　弾性
            str(25) = k
            If resf(57) > 0.01 Then
                str(25) = str(25) & " ( 1/" & VB.Int(resf(57) + 0.1) & " )"
            End If
        End If
        If dati(6) = 1 Then
            str(26) = "Mu = " & float_to_int_to_str(resf(59))
            If resf(59) > resf(58) Then
                str(26) = str(26) & " >"
            Else
                str(26) = str(26) & " <"
            End If
            ' The factor printed between Mu and Mp follows opt(0): below 2 it is 1.3, otherwise
            ' 1.2.
            If opt(0) < 2 Then  'ST-SN
                str(26) = str(26) & " 1.3"
            Else                'BB
                str(26) = str(26) & " 1.2"
            End If
            str(26) = str(26) & "Mp = " & float_to_int_to_str(resf(58))
        End If
        If dati(7) = 1 Then  '横補剛
            str(27) = " ( 均等配置 )"
            str(28) = "横補剛数 " & dati(8)
            ' The 0.0001 margin makes an equal count read as enough. With dati(8)=3 and
            ' resf(61)=3.0, 3.0001 > 3 prints " > ".
            s = dati(8) + 0.0001
            If s > resf(61) Then
                str(28) = str(28) & " > "
            Else
                str(28) = str(28) & " < "
            End If

            ' num_out_31 can leave k empty for a zero count, so "0" is shown in its place.
            Call num_out_31(resf(61), k)
            If k = "" Then k = "0"
            str(28) = str(28) & "必要数 " & Trim(k)
            str(28) = str(28) & "  ( λy = " & float_to_int_to_str(resf(60)) & " )"
        ElseIf dati(7) = 2 Then
            str(27) = " ( 端部に配置 )"
            If resf(62) > 0.1 Then
                str(28) = "横補剛間隔 " & Format(resf(61), "##0.00")
                str(28) = str(28) & " > 最大間隔 " & Format(resf(60), "##0.00")
                str(28) = str(28) & "m ( 左から"
                str(28) = str(28) & float_to_int_to_str(resf(62))
                str(28) = str(28) & "番目 )"
            Else
                str(28) = "横補剛間隔 " & Format(resf(61), "##0.00")
                str(28) = str(28) & " < 最大間隔 " & Format(resf(60), "##0.00") & "m"
            End If
        ElseIf opt(0) = 4 Then    'H-CT

        End If
        ' The plasticity line needs both the dati(14) flag and a positive Mu in datf1(29). Qu is
        ' datf1(Dn), which is datf1(30).
        If dati(14) = 1 And datf1(29) > 0.1 Then  '塑性化
            str(MAX_RESF) = "Mu = " & float_to_int_to_str(datf1(29))
            If datf1(29) > resf(64) Then
                str(MAX_RESF) = str(MAX_RESF) & " > "
            Else
                str(MAX_RESF) = str(MAX_RESF) & " < "
            End If
            str(MAX_RESF) = str(MAX_RESF) & float_to_int_to_str(resf(64))

            '20060710
            If resf(66) < 1 Then
                str(MAX_RESF) = str(MAX_RESF) & " ( 塑性化領域外 )"
            Else
                str(MAX_RESF) = str(MAX_RESF) & " ( 塑性化領域内 )"
            End If
            str(MAX_RESF) = str(MAX_RESF) & "  Qu = " & float_to_int_to_str(datf1(Dn))
            If datf1(Dn) > resf(65) Then
                str(MAX_RESF) = str(MAX_RESF) & " > "
            Else
                str(MAX_RESF) = str(MAX_RESF) & " < "
            End If
            str(MAX_RESF) = str(MAX_RESF) & float_to_int_to_str(resf(65))
        End If
        ' All 30 labels are rewritten, so stale texts from the previous member are cleared by the
        ' empty strings set above.
        For i = 0 To MAX_RESF
            lblResf(i).Text = str(i)
            If col(i) = 0 Then
                lblResf(i).ForeColor = System.Drawing.Color.Black
            Else
                lblResf(i).ForeColor = System.Drawing.Color.OrangeRed
            End If
        Next
        show_err()
    End Sub
    ''' <summary>
    ''' Sets the previous and next buttons and the "current / total" text. The total is counter in
    ''' mode 0 and ng_count in mode 1.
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
    ''' Saves the shown member first; it moves only if beam_170 accepts it and the earlier record is
    ''' read. There is no bound check here: at the first member it depends on set_stat having
    ''' disabled the button.
    ''' </summary>
    Private Sub show_before()
        Dim i As Integer
        get_val()
        i = beam_170(datf1, datf2, dati, opt, resf, resi, title, l_name, r_name, current)
        If i = 1 Then
            i = beam_ref(datf1, datf2, dati, opt, resf, resi, title, l_name, r_name, current - 1)
            If i = 1 Then
                current = current - 1
                show_dat()
                show_res()
                set_stat()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Works like show_before, but moves forward; at the last member it depends on set_stat
    ''' disabling btnNext.
    ''' </summary>
    Private Sub show_next()
        Dim i As Integer
        get_val()
        i = beam_170(datf1, datf2, dati, opt, resf, resi, title, l_name, r_name, current)
        If i = 1 Then
            i = beam_ref(datf1, datf2, dati, opt, resf, resi, title, l_name, r_name, current + 1)
            If i = 1 Then
                current = current + 1
                show_dat()
                show_res()
                set_stat()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Each call starts from fresh printer settings. Before printing, the shown member is saved so
    ''' the printed records include its edits.
    ''' </summary>
    Private Sub print_begin()
        PrintDialog1.PrinterSettings = New System.Drawing.Printing.PrinterSettings
        If PrintDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            get_val()
            beam_170(datf1, datf2, dati, opt, resf, resi, title, l_name, r_name, current)
            ' Both counters must be non-zero, or PrintPage exits without drawing; page 1 also
            ' triggers pr_init.
            pr_page_count = 1
            pr_data_count = 1
            PrintDocument1.PrinterSettings = PrintDialog1.PrinterSettings
            PrintDocument1.DocumentName = job_name
            PrintDocument1.Print()
        End If
    End Sub
    ''' <summary>
    ''' Preview needs the same counter reset as printing. Confirming the preview calls print_begin,
    ''' which shows the print dialog and resets the counters again.
    ''' </summary>
    Private Sub preview_begin()         '2010/02/02
        Dim f As New frmPreview
        get_val()
        beam_170(datf1, datf2, dati, opt, resf, resi, title, l_name, r_name, current)
        pr_page_count = 1
        pr_data_count = 1
        PrintDocument1.DocumentName = job_name
        f.PrintPreviewControl1.Document = PrintDocument1
        If (f.ShowDialog() = System.Windows.Forms.DialogResult.OK) Then
            print_begin()
        End If
        f.Dispose()
    End Sub
    ''' <summary>
    ''' Switches between browsing all members (index 0) and only members with error flags (index 1).
    ''' Either way the shown member is saved first, and the view restarts at position 1.
    ''' </summary>
    Private Sub cboMode_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboMode.SelectedIndexChanged
        Dim i, j, icc As Integer
        ' Re-selecting the current mode does nothing, and this check also stops the re-raised
        ' event when the index is reset below.
        If cboMode.SelectedIndex = mode Then Exit Sub
        get_val()
        beam_170(datf1, datf2, dati, opt, resf, resi, title, l_name, r_name, current)
        If cboMode.SelectedIndex = 1 Then
            ng_count = 0
            ' mode is still 0 during the scan, so beam_ref(j) reads record j directly, not through
            ' ng_index.
            For j = 1 To counter
                Call beam_ref(datf1, datf2, dati, opt, resf, resi, title, l_name, r_name, j)
                icc = 0
                ' A member counts as NG when any of err_index(0..9) is positive.
                For i = 0 To 9
                    If err_index(i) > 0 Then
                        icc = icc + 1
                    End If
                Next i
                If icc > 0 Then
                    ng_count = ng_count + 1
                    ' ng_index is 1-based: ng_index(1) holds the first NG member number, and
                    ' ng_index(0) is left untouched.
                    ng_index(ng_count) = j
                End If
            Next j
            If ng_count = 0 Then
                MsgBox("NG部材はありません", MsgBoxStyle.Information, job_name)
                ' Resetting the index re-raises this event. It exits at the first check because
                ' mode is still 0. The member shown is read back over the scan's last one.
                cboMode.SelectedIndex = 0
                beam_ref(datf1, datf2, dati, opt, resf, resi, title, l_name, r_name, current)
            Else
                ' mode must become 1 before beam_ref, so that current=1 is mapped through ng_index
                ' to the first NG record.
                mode = 1
                title_set()
                current = 1
                beam_ref(datf1, datf2, dati, opt, resf, resi, title, l_name, r_name, current)
                show_dat()
                show_res()
                set_stat()
            End If
        Else
            mode = 0
            title_set()
            current = 1
            beam_ref(datf1, datf2, dati, opt, resf, resi, title, l_name, r_name, current)
            show_dat()
            show_res()
            set_stat()
        End If
    End Sub
    ''' <summary>
    ''' Jumps to the member picked in the title list; its position is SelectedIndex + 1, mapped
    ''' through ng_index in mode 1.
    ''' </summary>
    Private Sub cboTitle_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboTitle.SelectedIndexChanged
        Dim i As Integer
        ' frm_act = 1 makes this handler return at once without saving or reading anything.
        If frm_act = 1 Then Exit Sub
        get_val()
        beam_170(datf1, datf2, dati, opt, resf, resi, title, l_name, r_name, current)
        i = cboTitle.SelectedIndex + 1
        If beam_ref(datf1, datf2, dati, opt, resf, resi, title, l_name, r_name, i) = 1 Then
            current = i
            show_dat()
            show_res()
        Else
            ' On a failed read the list is put back on the member still shown.
            cboTitle.SelectedIndex = current - 1
        End If
        set_stat()
    End Sub
    ''' <summary>
    ''' Recomputes the shown member without saving it; the labels refresh only if beam_150 returns
    ''' 1.
    ''' </summary>
    Private Sub btnCalc0_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCalc0.Click
        get_val()
        If beam_150(datf1, datf2, dati, opt, resf, resi) = 1 Then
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
    ''' <summary>
    ''' Edits the section through frmSectionH, using svf1, svf2 and svf3 as the exchange buffers.
    ''' Rows 0 and 1 of datf2 and datf1(1..2) are copied out, and come back only on OK.
    ''' </summary>
    Private Sub btnSection_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSection.Click
        Dim D_frmSectionH As New frmSectionH
        Dim ls As Integer
        For ls = 0 To 4
            svf1(ls) = datf2(0, ls)
        Next
        For ls = 0 To 4
            svf2(ls) = datf2(1, ls)
        Next
        svf3(0) = datf1(1)
        svf3(1) = datf1(2)
        If D_frmSectionH.ShowDialog() = Windows.Forms.DialogResult.OK Then
            For ls = 0 To 4
                datf2(0, ls) = svf1(ls)
                ' Row 2 is kept equal to row 0, as import_data also sets it.
                datf2(2, ls) = svf1(ls)
            Next
            For ls = 0 To 4
                datf2(1, ls) = svf2(ls)
            Next
            datf1(1) = svf3(0)
            datf1(2) = svf3(1)
            show_dat()
        End If
        D_frmSectionH.Dispose()
    End Sub
    ''' <summary>
    ''' Prints the stored members across pages; pr_page_count and pr_data_count hold the page state
    ''' between calls.
    ''' </summary>
    Private Sub PrintDocument1_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
        ' A zero counter means the job has already finished or was never started by print_begin or
        ' preview_begin.
        If pr_page_count = 0 Or pr_data_count = 0 Then
            Exit Sub
        End If
        If pr_page_count = 1 Then
            pr_init(e.Graphics, e.PageBounds.Width, e.PageBounds.Height)
            ' If pr_init gives a zero layout in either direction, the job stops before anything is
            ' drawn.
            If pr_xn = 0 Or pr_yn = 0 Then
                pr_page_count = 0
                pr_data_count = 0
                e.HasMorePages = False
                Exit Sub
            End If
        End If
        ' beam_180 draws one page and returns 0 when no data is left to print.
        pr_data_count = beam_180(e.Graphics)
        If pr_data_count = 0 Then
            pr_page_count = 0
            e.HasMorePages = False
            ' The print read each member into the form's fields: the member shown is read back.
            beam_ref(datf1, datf2, dati, opt, resf, resi, title, l_name, r_name, current)
        Else
            ' max_page is only ever increased here, so it keeps growing across print jobs.
            pr_page_count = pr_page_count + 1
            max_page = max_page + 1
            e.HasMorePages = True
        End If
    End Sub
    ''' <summary>
    ''' Sets shared defaults. datsize must be set before beam_170 or beam_ref compute record
    ''' positions.
    ''' </summary>
    Public Sub ext_def()
        stl_def()
        datsize = DATA_BYTE
        new_fb = 1
        pr_xw = 76
        pr_yw = 22
    End Sub
    ''' <summary>
    ''' Reads the export file FilExp, stores each member it contains as a record, and returns ncbn,
    ''' the number of members that beam_170 accepted.
    ''' </summary>
    Public Function import_data() As Integer
        Dim line1 As String
        Dim line2 As String
        Dim line3 As String
        Dim line4 As String
        Dim line5 As String
        Dim i, j, kc, ic As Integer
        Dim e As Single
        Dim datf1d(30) As Single
        Dim datf2d(2, 7) As Single
        Dim dati1d(15) As Integer
        Dim j1d(), k1d(), l1d(), m1d(), n1d() As Single
        Dim resf1d(67) As Single
        Dim opt1d(10) As Integer
        Dim ret As Integer
        Dim resi1d(5) As Integer
        Dim rst As String
        Dim lname1, rname1 As String
        Dim ncbn, u0, v0 As Integer
        ReDim j1d(23)
        ReDim k1d(23)
        ReDim l1d(23)
        ReDim m1d(23)
        ReDim n1d(23)
        ' Defaults: datf1d(13..16) start at 1, datf1d(17) at 2, and other entries from 7 up at 0.
        ' These arrays are reused for every member, so a field that a member does not set keeps
        ' the earlier member's value.
        For i = 7 To 30 'ｽﾀｰﾄ
            If 13 <= i And i <= 16 Then
                datf1d(i) = 1
            Else
                datf1d(i) = 0
            End If
        Next
        datf1d(17) = 2
        For i = 0 To 2
            For j = 0 To 7
                datf2d(i, j) = 0
            Next
        Next
        For i = 0 To 15
            dati1d(i) = 0
        Next

        For i = 0 To 10
            opt1d(i) = 0
        Next
        opt1d(2) = 1
        opt1d(4) = 2
        For i = 0 To 67
            resf1d(i) = 0
        Next
        ' -1 makes show_res skip the FA/FB code pairs until beam_150 fills them.
        For i = 0 To 5
            resi1d(i) = -1
        Next
        For i = 0 To MaxHogo
            datfh(i) = 0
            resfh(i) = 0
        Next

        ' Try starts only after FileOpen, so Finally closes file 2 even if a read throws part way.
        FileOpen(2, FilExp, OpenMode.Input)
        Try
        line1 = LineInput(2)
        line2 = LineInput(2)
        Call txt_to_val(line1, j1d, ic, 3)            'タイトル(未使用)
        ' Adding 0.1 before the implicit conversion to Integer keeps whole values whole, for
        ' example 3 → 3.1 → 3.
        opt1d(0) = j1d(0) + 0.1
        opt1d(5) = j1d(1) + 0.1
        kc = j1d(2) + 0.1
        opt1d(6) = j1d(3) + 0.1
        Call txt_to_val(line2, k1d, ic, 4)            'ｸﾗｽ    1:SS400
        datf1d(13) = k1d(0)         'クラス

        datf1d(14) = k1d(1)         'COLｽﾗﾌﾞ高さ
        datf1d(15) = k1d(2)         'COLｽﾗﾌﾞDIA
        dati1d(9) = k1d(3) + 0.1     '合成
        dati1d(10) = k1d(4) + 0.1     '併用
        ' (x + 1) Mod 2 flips the flags, so 1 in the file is stored as 0 and 0 as 1.
        dati1d(9) = (dati1d(9) + 1) Mod 2
        dati1d(10) = (dati1d(10) + 1) Mod 2

        import = 1
        ncbn = 0
        ' Header defaults are kept so each member starts from them. opt1d is reused across
        ' members and would otherwise carry the previous override.
        u0 = opt1d(0) : v0 = opt1d(5)
        ' Each member takes seven lines, but EOF is checked only before the name line. A truncated
        ' last member makes LineInput throw.
        Do While EOF(2) = False
            line1 = LineInput(2)                '部材name
            ic = 0 : rst = "" : lname1 = "" : rname1 = ""
            ' As get_sub_string splits on spaces, the first token becomes the title and the second
            ' the left name. Whatever follows the second token becomes the right name.
            Do
                Call get_sub_string(line1, " ", line2, line3, ret)
                If ret <= 0 Then
                    Exit Do
                End If
                If ic = 0 Then
                    rst = line2
                ElseIf ic = 1 Then
                    lname1 = line2
                Else
                    Exit Do
                End If
                ic = ic + 1
                line1 = line3
                If ic = 2 Then rname1 = line1
            Loop
            ' The first five values are node numbers, which go into the shared memb_index that
            ' beam_170 saves.
            line1 = LineInput(2)                            '表１
            Call txt_to_val(line1, j1d, ic, 7)
            For i = 0 To 4                                  '節点
                memb_index(i) = j1d(i) + 0.1
            Next
            dati1d(12) = j1d(5) + 0.1
            dati1d(11) = j1d(6) + 0.1
            dati1d(13) = j1d(7) + 0.1
            nKanwa = 0
            line1 = LineInput(2)
            line2 = LineInput(2)
            line3 = LineInput(2)
            line4 = LineInput(2)
            line5 = LineInput(2)
            Call txt_to_val(line1, j1d, ic, 23)             '単位
            Call txt_to_val(line2, k1d, ic, 2)              '単位
            Call txt_to_val(line3, l1d, ic, 10)
            Call txt_to_val(line4, m1d, ic, 9)

            '積雪101003
            If snow_case > 0 Then
                ' With snow_case above 0, the first five values of the fourth line replace the
                ' main forces, and l1d(5..9) are zeroed. The fifth line is then read but not
                ' parsed, so the bracing fields keep earlier values.
                For i = 0 To 4
                    l1d(i) = m1d(i)
                Next
                For i = 5 To 9
                    l1d(i) = 0
                Next
            End If

            For i = 0 To 2                               'ip
                dati1d(i) = 5                            'A12 A16 M20 etc
            Next
            ' Rows 0 and 2 of datf2d get the same five values, and row 1 gets the next five.
            For i = 0 To 4                              'ip(0)-ip(4)
                datf2d(0, i) = j1d(i)
                datf2d(2, i) = j1d(i)
            Next i
            For i = 0 To 4                              'ip(5)-ip(9)
                datf2d(1, i) = j1d(5 + i)
            Next
            datf1d(1) = j1d(10)        'dx1
            datf1d(2) = j1d(11)        'dx2
            ' Each member starts from the header codes. A positive override in the file is
            ' 1-based, for example 3 → 3.1 → 3 → stored 2.
            opt1d(0) = u0
            opt1d(5) = v0
            If j1d(12) > 0.1 Then
                opt1d(0) = j1d(12) + 0.1
                opt1d(0) = opt1d(0) - 1
            End If
            If j1d(13) > 0.1 Then
                opt1d(5) = j1d(13) + 0.1
                opt1d(5) = opt1d(5) - 1
            End If
            For i = 0 To 2
                datf1d(i + 3) = j1d(14 + i) 'dx(17),dx(18),dx(19)
            Next
            opt1d(4) = j1d(17) + 0.1
            opt1d(7) = j1d(18) + 0.1
            opt1d(8) = j1d(19) + 0.1
            opt1d(9) = j1d(20) + 0.1
            opt1d(10) = j1d(21) + 0.1   'pcf追加コードとしてのデータ(必要性？)
            '-------------------------------------------
            datf1d(29) = j1d(22)         'clsso
            datf1d(30) = j1d(23)         'clsso
            '-------------------------------------------
            If datf1d(29) > 0.1 Then dati1d(15) = 1  '塑性化
            ' The length is scaled by 1/100, for example 650 → 6.5. The same 0.01 factor is
            ' applied to the bracing positions below.
            datf1d(0) = k1d(0) / 100
            ' If the two end values together exceed the length, both are zeroed.
            If (datf1d(1) + datf1d(2)) > datf1d(0) Then
                datf1d(1) = 0
                datf1d(2) = 0
            End If
            ' The maximum axial force is stored with its sign flipped; the shears are stored as
            ' magnitudes.
            datf1d(6) = -l1d(0)         'force max
            datf1d(7) = l1d(1)          'force min
            datf1d(8) = l1d(2)          'force der
            datf1d(9) = Math.Abs(l1d(5))          'qx max
            datf1d(10) = Math.Abs(l1d(7))         'qx min
            datf1d(11) = Math.Abs(l1d(3))         'qy max
            datf1d(12) = Math.Abs(l1d(4))         'qy min
            datf1d(16) = Math.Abs(l1d(8))         'q der
            ' Copies are taken before the kc adjustment, so datf1d(21) and datf1d(22) keep the
            ' unadjusted shears.
            datf1d(21) = datf1d(9)       'qx max
            datf1d(22) = datf1d(10)      'qx min
            datf1d(23) = l1d(10)
            ' The second force set uses m1d(5..9) even when snow_case has already used m1d(0..4).
            If dati1d(13) > 0 Then
                datf1d(24) = -m1d(5)         'force max
                datf1d(25) = m1d(6)          'force min
                datf1d(26) = m1d(7)          'force der
                datf1d(27) = Math.Abs(m1d(8))         'qx max
                datf1d(28) = Math.Abs(m1d(9))         'qx min
            End If
            '2003/11/11
            If kc = 1 Then
                ' Trace: with shear 50, q 2 and k1d(1)=100, the result is |50 − 0.01·2·100| = 48.
                datf1d(9) = Math.Abs(datf1d(9) - 0.01 * datf1d(16) * k1d(1))    '第一段
                datf1d(10) = Math.Abs(datf1d(10) - 0.01 * datf1d(16) * k1d(2))    '第二段
            End If
            If snow_case = 0 Then
                Call txt_to_val(line5, n1d, ic, 23)             '2004/08/20
                dati1d(6) = n1d(0) + 0.1                        'ic(0)
                dati1d(7) = n1d(1) + 0.1                        'ic(1)
                dati1d(14) = n1d(2) + 0.1                       'ic(2)
                ' The plasticity flag is cleared when dati1d(12) is 1 or when the end values add
                ' up to less than 0.1.
                If dati1d(12) = 1 Then
                    dati1d(14) = 0
                Else
                    If datf1d(1) + datf1d(2) < 0.1 Then
                        dati1d(14) = 0
                    End If
                End If

                ' Bracing count. Positions are read from n1d(4) on, and the last interval uses
                ' index dati1d(8), so the count must stay within MaxHogo.
                dati1d(8) = n1d(3) + 0.1           'zi
                e = 0
                For i = 1 To dati1d(8)
                    ' Positions become intervals. With positions 200 and 500 and a length of 8,
                    ' datfh(0)=2 and datfh(1)=3, and the line below sets datfh(2)=8−5=3.
                    datfh(i - 1) = 0.01 * (n1d(3 + i) - e)
                    e = n1d(3 + i)
                Next
                datfh(dati1d(8)) = datf1d(0) - 0.01 * e
            End If
            ncbn = ncbn + 1
            ' Record position follows mode; with mode 0, member number ncbn goes to record ncbn.
            ' If beam_150 rejects the member, nothing is written and ncbn goes back, so the next
            ' member takes that record.
            ret = beam_170(datf1d, datf2d, dati1d, opt1d, resf1d, resi1d, rst, lname1, rname1, ncbn)
            If ret = 0 Then ncbn = ncbn - 1
            import = 0
        Loop
        Finally
        FileClose(2)
        End Try
        import = 0
        ' The count excludes members rejected by beam_150, so it equals the last record number
        ' written in mode 0.
        import_data = ncbn
    End Function
    ''' <summary>
    ''' Checks a member with beam_150 and, on success, writes it as one record at a position found
    ''' from n. Returns 0, having written nothing, when beam_150 rejects the member.
    ''' </summary>
    Function beam_170(ByVal datf1() As Single, ByVal datf2(,) As Single, ByVal dati() As Integer, _
                    ByVal opt() As Integer, ByVal resf() As Single, ByVal resi() As Integer, _
                    ByVal title As String, ByVal l_name As String, ByVal r_name As String, ByVal n As Integer) As Integer
        ' リターン値 0=error  1=normal
        Dim ipp As Byte : ipp = 0
        Dim np, i, j As Integer
        ' beam_150 runs before anything is written, and its results are what get stored: resf,
        ' resi and err_index.
        Dim ip As Integer : ip = beam_150(datf1, datf2, dati, opt, resf, resi)
        If ip = 0 Then
            beam_170 = 0
            Exit Function
        End If
        ' Trace: in mode 0, n=3 gives np = 2·800 + 1 = 1601. In mode 1, n picks the member number
        ' from ng_index(n).
        If mode = 0 Then
            np = (n - 1) * datsize + 1
        Else
            np = (ng_index(n) - 1) * datsize + 1
        End If
        Call title_fil(title, 0, np)

        ' Field order and types must match beam_ref exactly. The Shorts and Singles here take 48·2
        ' + 165·4 bytes, plus 12 pad bytes, 768 in all, in an 800-byte slot.
        For i = 0 To 4                  '節点index
            FilePut(1, CShort(memb_index(i)))
        Next
        For i = 0 To 9                  'like err_index()
            FilePut(1, CShort(err_index(i)))
        Next
        For i = 0 To 30
            FilePut(1, datf1(i))
        Next
        For i = 0 To 2
            For j = 0 To 7
                FilePut(1, datf2(i, j))
            Next
        Next
        For i = 0 To 15
            FilePut(1, CShort(dati(i)))
        Next
        For i = 0 To 67
            FilePut(1, resf(i))
        Next
        For i = 0 To 5
            FilePut(1, CShort(resi(i)))
        Next
        For i = 0 To 10
            FilePut(1, CShort(opt(i)))
        Next
        Call name_fil(l_name, 0)
        Call name_fil(r_name, 0)
        For i = 0 To MaxHogo
            FilePut(1, datfh(i))
        Next
        For i = 0 To MaxHogo
            FilePut(1, resfh(i))
        Next
        ' The 12 zero bytes are padding; beam_ref reads them and discards them.
        For i = 1 To 12
            FilePut(1, ipp)
        Next
        beam_170 = 1
    End Function
    ''' <summary>
    ''' Reads one record written by beam_170 into the given arrays and into memb_index, err_index,
    ''' datfh and resfh. nPrn = 1 forces direct record numbering even in mode 1.
    ''' </summary>
    Function beam_ref(ByRef datf1() As Single, ByRef datf2(,) As Single, ByRef dati() As Integer, _
                ByRef opt() As Integer, ByRef resf() As Single, ByRef resi() As Integer, _
                ByRef title As String, ByRef l_name As String, ByRef r_name As String, ByVal n As Integer, Optional ByVal nPrn As Integer = 0) As Integer
        ' リターン値 0=error  1=normal
        Dim ipp As Byte : Dim np As Integer
        If mode = 0 Or nPrn = 1 Then
            np = (n - 1) * datsize + 1
        Else
            np = (ng_index(n) - 1) * datsize + 1
        End If
        Call title_fil(title, 1, np)
        Dim i, j As Integer : Dim k As Short
        ' Integer fields were stored as Short, so each is read into k and then widened.
        For i = 0 To 4
            FileGet(1, k)
            memb_index(i) = k
        Next
        For i = 0 To 9
            FileGet(1, k)
            err_index(i) = k
        Next
        For i = 0 To 30
            FileGet(1, datf1(i))
        Next
        For i = 0 To 2
            For j = 0 To 7
                FileGet(1, datf2(i, j))
            Next
        Next
        For i = 0 To 15
            FileGet(1, k)
            dati(i) = k
        Next
        For i = 0 To 67
            FileGet(1, resf(i))
        Next
        For i = 0 To 5
            FileGet(1, k)
            resi(i) = k
        Next
        For i = 0 To 10
            FileGet(1, k)
            opt(i) = k
        Next
        Call name_fil(l_name, 1)
        Call name_fil(r_name, 1)
        For i = 0 To MaxHogo
            FileGet(1, datfh(i))
        Next
        For i = 0 To MaxHogo
            FileGet(1, resfh(i))
        Next
        For i = 1 To 12
            FileGet(1, ipp)
        Next
        ' Returns 1 once every field is read; nothing in this function produces 0.
        beam_ref = 1
    End Function
End Class
