' Shows stored base design records on this form one at a time, with their input values, results,
' pass/fail marks and a warning line. On load it gathers the numbered data and result labels into
' arrays, clears them, fills the title list and loads record 1 through base_ref. After each
' successful load, show_dat, show_res and set_stat run together, so the labels, marks and
' navigation buttons stay in step with current. mode decides whether current counts over all
' counter records or over the ng_count entries of ng_index. Printing and preview both reset the
' shared page and data counters before PrintDocument1 renders.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports System.Drawing.Printing

Partial Public Class frmBaseS
    Inherits System.Windows.Forms.Form

    Private Sub frmBaseS_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        job_name = "露出柱脚の設計"
        Me.Text = job_name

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
        LabelDatf(27) = LabelDatf27
        LabelDatf(28) = LabelDatf28
        LabelDatf(29) = LabelDatf29
        LabelDatf(30) = LabelDatf30
        LabelDatf(31) = LabelDatf31
        LabelDatf(32) = LabelDatf32
        LabelDatf(33) = LabelDatf33
        LabelDatf(34) = LabelDatf34
        LabelDatf(35) = LabelDatf35
        Dim i As Integer
        ' MAX_DATF must not exceed 35, the last index filled above, or the loop reaches an empty
        ' array slot.
        For i = 0 To MAX_DATF
            LabelDatf(i).Text = ""
        Next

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

        ' MAX_RESF must likewise be at most 43 to stay within the labels assigned above.
        For i = 0 To MAX_RESF
            lblResf(i).Text = ""
        Next

        '------
        '現在使用中のデータ数
        '------
        'mode = 0 にて現在の場合

        mode = 0

        ' ng_index gets slots 0 to counter+1 and slots 0 to counter are zeroed; in mode 1,
        ' title_set reads entries 1 to ng_count, so ng_count must stay within that range.
        ReDim ng_index(counter + 1)

        For i = 0 To counter
            ng_index(i) = 0
        Next

        cboMode.SelectedIndex = mode

        title_set()

        '------
        '現在のデータをuse_xxx .を参照にて採用する
        '------
        current = 1
        ' Fills datf1, datf2, dati, resf1 and title for record number current; the return value is
        ' ignored here, while show_before and show_next rely on it being 1 when the record exists.
        base_ref(datf1, datf2, dati, resf1, title, current, 0)
        '------
        '画面に表示
        '------
        show_dat()
        show_res()
        set_stat()
    End Sub

    Private Sub title_set()

        ' frm_act stays at 1 while the combo is rebuilt and goes back to 0 afterwards, flagging
        ' that the list is being filled.
        frm_act = 1
        Dim ti As String
        Dim i, data_rec As Integer
        cboTitle.Items.Clear()
        If mode = 0 Then
            For i = 1 To counter
                ' Each record takes datsize slots and numbering starts at 1, so record i begins at
                ' (i-1)*datsize+1; with datsize 10, record 3 begins at 21.
                data_rec = (i - 1) * datsize + 1
                title_fil(ti, 1, data_rec)
                cboTitle.Items.Add(VB.Trim(ti))
            Next
        Else
            For i = 1 To ng_count
                ' In mode 1 the list goes through ng_index, so item i shows the title of stored
                ' record ng_index(i).
                data_rec = (ng_index(i) - 1) * datsize + 1
                title_fil(ti, 1, data_rec)
                cboTitle.Items.Add(VB.Trim(ti))
            Next
        End If
        frm_act = 0
    End Sub

    Private Sub show_err()

        Dim i As Integer
        Dim err_num As Integer
        Dim err_mssg As String
        err_num = -1
        ' Only the first ten err_index entries are scanned, and the lowest index with a positive
        ' value wins, so one message appears even when several checks fail.
        For i = 0 To 9
            If err_index(i) > 0 Then
                err_num = i
                Exit For
            End If
        Next
        ' An err_num from 5 to 9 matches no case, so err_mssg stays Nothing and the warning label
        ' shows empty text.
        Select Case err_num
            Case -1
                err_mssg = "なし"
            Case 0
                err_mssg = "短期曲げ耐力が不足"
            Case 1
                err_mssg = "短期せん断耐力が不足"
            Case 2
                err_mssg = "終局時曲げ耐力が不足"
            Case 3
                err_mssg = "終局時せん断耐力が不足"
            Case 4
                err_mssg = "保有耐力接合を満足しない"
        End Select
        lblWarning.Text = err_mssg


    End Sub
    Private Sub show_res()

        Dim i As Integer
        Dim red_flag(MAX_RESF) As Integer
        Dim strs(MAX_RESF) As String
        For i = 0 To MAX_RESF
            strs(i) = ""
            red_flag(i) = 0
        Next
        'As yield or max. momnet(kN*m)   - Mp , Mmax 
        'Allowable axial strength(kN)    - 許容軸耐力σca
        'Allowable bending strength(kN*m)
        '                                - 許容曲げ耐力 固定方向 Mc1
        '                                - 許容曲げ耐力 回転方向 Mc2
        'Allowable shearing strength(kN*m)
        '                                - 許容せん断耐力 固定方向 Qa1
        '                                - 許容せん断耐力 回転方向 Qa2
        '初期化
        For i = 0 To 19
            ' Results 0 to 19 are always formatted, 20 to 29 only when dati(4) > 0 and 30 to 39
            ' only when dati(5) > 0; the rest stay empty, and that also suppresses their
            ' comparison marks below.
            strs(i) = VB.Format(resf1(i), "#######0")
        Next
        '中地震
        If dati(4) > 0 Then
            For i = 20 To 29
                strs(i) = VB.Format(resf1(i), "#######0")
            Next
        End If
        '大地震
        If dati(5) > 0 Then
            For i = 30 To 39
                strs(i) = VB.Format(resf1(i), "#######0")
            Next
        End If
        For i = 0 To 7
            ' Results come in groups of five: offset 1 is compared with offset 2, and offset 3
            ' with offset 4. A ">" is added when the first is larger; otherwise a "<" is added and
            ' the second label is flagged. For i=2 this compares 11 with 12 and 13 with 14. Values
            ' of 0.1 or less get no mark.
            If resf1(5 * i + 1) > 0.1 And Not strs(5 * i + 1) = "" Then
                If resf1(5 * i + 1) > resf1(5 * i + 2) Then
                    strs(5 * i + 1) = strs(5 * i + 1) & "  >"
                Else
                    strs(5 * i + 1) = strs(5 * i + 1) & "  <"
                    red_flag(5 * i + 2) = 1
                End If
            End If
            If resf1(5 * i + 3) > 0.1 And Not strs(5 * i + 3) = "" Then
                If resf1(5 * i + 3) > resf1(5 * i + 4) Then
                    strs(5 * i + 3) = strs(5 * i + 3) & "  >"
                Else
                    strs(5 * i + 3) = strs(5 * i + 3) & "  <"
                    red_flag(5 * i + 4) = 1
                End If
            End If
        Next


        '保有耐力接合
        If dati(8) > 0 Then
            Dim ind As Integer
            '２組　大きい方の値を採用

            ind = 0
            If resf1(47) > 0.1 And resf1(50) > 0.1 Then
                ' Picks between the pairs (47,48) and (50,51) by the ratio of second to first,
                ' taking the smaller. With 100/150 (1.5) and 80/100 (1.25), ind becomes 1. Both
                ' divisors must exceed 0.1, or pair 0 is kept.
                If resf1(51) / resf1(50) < resf1(48) / resf1(47) Then ind = 1
            End If
            strs(40) = VB.Format(resf1(48 + 3 * ind), "#######0")            'Qp,y
            strs(41) = VB.Format(resf1(47 + 3 * ind), "#######0")            'Mp,y

            ' When the chosen first value is below its partner, label 40 gets ">"; otherwise it
            ' gets "<" and label 41 turns orange-red.
            If resf1(47 + 3 * ind) < resf1(48 + 3 * ind) Then
                strs(40) = strs(40) & "  >"
            Else
                strs(40) = strs(40) & "  <"
                red_flag(41) = 1
            End If
        End If
        If dati(9) > 0 Then
            Dim ind As Integer
            '２組　大きい方の値を採用

            ind = 0
            ' Same selection for the pairs (53,54) and (56,57), written to labels 42 and 43.
            If resf1(53) > 0.1 And resf1(56) > 0.1 Then
                If resf1(57) / resf1(56) < resf1(54) / resf1(53) Then ind = 1
            End If
            strs(42) = VB.Format(resf1(54 + 3 * ind), "#######0")            'Qp,y
            strs(43) = VB.Format(resf1(53 + 3 * ind), "#######0")            'Mp,y

            If resf1(53 + 3 * ind) < resf1(54 + 3 * ind) Then
                strs(42) = strs(42) & "  >"
            Else
                strs(42) = strs(42) & "  <"
                red_flag(43) = 1
            End If
        End If

        ' Every label's colour is set again on each call, so a flag from the previous record does
        ' not carry over.
        For i = 0 To MAX_RESF
            If red_flag(i) = 0 Then
                lblResf(i).ForeColor = System.Drawing.Color.Black
            Else
                lblResf(i).ForeColor = System.Drawing.Color.OrangeRed
            End If
            lblResf(i).Text = strs(i)

        Next
        ' err_index is not set here; the warning reflects whatever state it holds when this runs.
        show_err()
    End Sub
    Private Sub set_stat()

        btnBefore.Enabled = True
        btnNext.Enabled = True

        If mode = 0 Then
            ' current is 1-based in both modes; its upper bound is counter in mode 0 and ng_count
            ' in mode 1. With a single record, both buttons end up disabled.
            If current = 1 Then btnBefore.Enabled = False
            If current = counter Then btnNext.Enabled = False
            LabelCurData.Text = VB.Format(current, "###0") & " / " & VB.Format(counter, "###0")
        Else
            If current = 1 Then btnBefore.Enabled = False
            If current = ng_count Then btnNext.Enabled = False
            LabelCurData.Text = VB.Format(current, "###0") & " / " & VB.Format(ng_count, "###0")
        End If

    End Sub

    Private Sub get_val()


    End Sub
    Private Sub show_before()
        '現在データにuse_xxxによる呼び出し
        Dim exist As Integer
        ' The neighbouring record is loaded first, and current moves only when base_ref returns 1,
        ' so at the first record nothing changes.
        exist = base_ref(datf1, datf2, dati, resf1, title, current - 1, 0)
        If exist = 1 Then
            current = current - 1
            '画面に表示
            show_dat()
            show_res()
            set_stat()
        End If


    End Sub
    Private Sub show_next()
        '現在データにuse_xxxによる呼び出し
        Dim exist As Integer
        ' Moves forward only when base_ref reports that the next record exists, leaving the
        ' display unchanged at the end.
        exist = base_ref(datf1, datf2, dati, resf1, title, current + 1, 0)
        If exist = 1 Then
            current = current + 1
            '画面に表示
            show_dat()
            show_res()
            set_stat()
        End If

    End Sub

    Private Sub print_begin()
        ' A new PrinterSettings each time makes the dialog start from the default printer
        ' settings.
        PrintDialog1.PrinterSettings = New PrinterSettings
        If PrintDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ' Both counters go back to 1 so page rendering starts at the first page and first
            ' record, even after a preview has already advanced them.
            pr_page_count = 1
            pr_data_count = 1
            PrintDocument1.PrinterSettings = Me.PrintDialog1.PrinterSettings
            PrintDocument1.DocumentName = job_name
            PrintDocument1.Print()
        End If
    End Sub
    Private Sub preview_begin()
        Dim frmPre As New frmPreview
        pr_page_count = 1
        pr_data_count = 1

        PrintDocument1.DocumentName = job_name
        frmPre.PrintPreviewControl1.Document = PrintDocument1

        ' OK in the preview starts a real print through print_begin, which shows the printer
        ' dialog again.
        If frmPre.ShowDialog() = Windows.Forms.DialogResult.OK Then
            '印刷
            print_begin()
        End If
        ' A form shown with ShowDialog is not disposed when it closes, so it is released here.
        frmPre.Dispose()
    End Sub

End Class
