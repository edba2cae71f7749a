' Drives the SRC beam design screen. It gathers the designer's numbered controls into arrays,
' shows one member at a time from shared module fields, and moves between members, an NG-only
' list, a section editor, calculation and printing. Every move away from a member follows the same
' order: get_val copies the screen into dati1 and opt, beam_170 takes the member at index current,
' and only then does beam_ref read another member into the same datf1, datf2, dati1, resf, opt and
' ud fields that show_dat and show_res draw from. The frm_act flag is set around code that changes
' cboTitle, so its handler does not start that store-and-read cycle. current is 1-based; mode 0
' pages over counter members and mode 1 over the ng_count members recorded in ng_index.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Partial Public Class frmBeamSRC
    Inherits System.Windows.Forms.Form

#Region "読込・初期設定"
    Private Sub frmBeamSRC_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim i As Integer
        ' job_name is reused as the window caption, the prefix of the snow-case caption, the
        ' message box title and the print document name.
        job_name = "梁の設計(SRC)"
        Me.Text = job_name

        'Labelをイニシャライズ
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

        ' Labels start blank so nothing set at design time shows before show_dat fills them.
        For i = 0 To 19
            LabelDatf(i).Text = ""
        Next i

        ' txtDati holds the 18 editable section values; get_val reads them back into dati1 by the
        ' same index.
        txtDati(0) = txtDati0
        txtDati(1) = txtDati1
        txtDati(2) = txtDati2
        txtDati(3) = txtDati3
        txtDati(4) = txtDati4
        txtDati(5) = txtDati5
        txtDati(6) = txtDati6
        txtDati(7) = txtDati7
        txtDati(8) = txtDati8
        txtDati(9) = txtDati9
        txtDati(10) = txtDati10
        txtDati(11) = txtDati11
        txtDati(12) = txtDati12
        txtDati(13) = txtDati13
        txtDati(14) = txtDati14
        txtDati(15) = txtDati15
        txtDati(16) = txtDati16
        txtDati(17) = txtDati17


        ' lblResf holds 68 result labels, 0 to 67; show_res fills them by fixed slot number, and
        ' the snow-case block below hides ranges of them.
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
        lblResf(45) = lblResf45
        lblResf(46) = lblResf46
        lblResf(47) = lblResf47
        lblResf(48) = lblResf48
        lblResf(49) = lblResf49
        lblResf(50) = lblResf50
        lblResf(51) = lblResf51
        lblResf(52) = lblResf52
        lblResf(53) = lblResf53
        lblResf(54) = lblResf54
        lblResf(55) = lblResf55
        lblResf(56) = lblResf56
        lblResf(57) = lblResf57
        lblResf(58) = lblResf58
        lblResf(59) = lblResf59
        lblResf(60) = lblResf60
        lblResf(61) = lblResf61
        lblResf(62) = lblResf62
        lblResf(63) = lblResf63
        lblResf(64) = lblResf64
        lblResf(65) = lblResf65
        lblResf(66) = lblResf66
        lblResf(67) = lblResf67

        For i = 0 To MAX_RESF
            lblResf(i).Text = ""
        Next i

        LabelTanbu(0) = LabelTanbu0
        LabelTanbu(1) = LabelTanbu1
        For i = 0 To 1
            LabelTanbu(i).Text = ""
        Next i

        LabelShape(0) = LabelShape0
        LabelShape(1) = LabelShape1
        LabelShape(2) = LabelShape2
        LabelShape(3) = LabelShape3

        mode = 0 'Allでスタート
        ' The NG scan in cboMode_SelectedIndexChanged fills ng_index from index 1, so it needs
        ' room for up to counter entries after slot 0.
        ReDim ng_index(counter + 1)
        For i = 0 To counter
            ng_index(i) = 0
        Next i

        ' Each combo gets entries 0 to Dn1 of bar_d_c. A bar_maru value other than 0 shifts that
        ' run by 11, to the entries from R9 on as ext_def numbers them. The selected index is
        ' stored unchanged in opt(12) or opt(13).
        For i = 0 To Dn1
            If bar_maru(1) = 0 Then
                cboBar1.Items.Add(bar_d_c(i))   'D or R 
            Else
                cboBar1.Items.Add(bar_d_c(i + 11)) 'D only 
            End If

            If bar_maru(2) = 0 Then
                cboBar2.Items.Add(bar_d_c(i))   'D or R 
            Else
                cboBar2.Items.Add(bar_d_c(i + 11)) 'D only 
            End If
        Next i
        ' The high-strength stirrups follow the standard sizes, as opt(13) numbers them.
        For i = 1 To hi_bar_list
            cboBar2.Items.Add(hi_bar_name(i))
        Next i

        ' Setting the index raises cboMode_SelectedIndexChanged, which exits at once because mode
        ' already equals the new index.
        cboMode.SelectedIndex = mode

        ' In the snow case the only labels that stay visible are the ones show_res still fills
        ' while its Chk flag is 1 (slots 10 to 14 and 25 to 34). The load-term captions are
        ' renamed to the snow terms.
        If snow_case = 1 Then
            For i = 9 To 11
                LabelDatf(i).Visible = False
            Next
            For i = 14 To 18
                LabelDatf(i).Visible = False
            Next
            For i = 0 To 9
                lblResf(i).Visible = False
            Next
            For i = 15 To 24
                lblResf(i).Visible = False
            Next
            For i = 35 To MAX_RESF
                lblResf(i).Visible = False
            Next
            Me.Text = job_name & "：積雪時"
            lblDatfML.Text = "MS"
            lblDatfQL.Text = "QS"
            LabelMLR.Text = "MS"
            LabelQLSR.Text = "QS-S"
            LabelQLRCR.Text = "QS-RC"
        End If

        ' The title list must be filled before show_dat sets cboTitle.SelectedIndex to current -
        ' 1.
        Call title_set()

        current = 1

        ' Reads member 1 into the shared fields; beam_ref takes a 1-based member number.
        Call beam_ref(datf1, datf2, dati1, dati2, resf, opt, ud, title, l_name, r_name, kei_mat, current, 0)
        'リストボックス選択によりDB呼び出し、画面描画

        Call show_dat()
        Call show_res()
        Call set_stat()

    End Sub

    ''' <summary>
    ''' Rebuilds cboTitle with one title per member in the current mode. title_fil reads member n's
    ''' title from the record starting at (n - 1) * datsize + 1, so member 3 starts at 2 * datsize +
    ''' 1. In NG mode, n comes from ng_index(1) to ng_index(ng_count). frm_act is 1 while the list
    ''' is cleared and refilled, so the selection changes this causes do not run
    ''' cboTitle_SelectedIndexChanged.
    ''' </summary>
    Private Sub title_set() 'タイトル設定(今のモードで）
        'リストボックスへタイトル入れる
        Dim wtitle As String
        Dim i As Integer

        frm_act = 1

        cboTitle.Items.Clear() 'クリア

        If mode = 0 Then    'All
            For i = 1 To counter
                Call title_fil(wtitle, 1, (i - 1) * datsize + 1)
                cboTitle.Items.Add(Trim(wtitle))
            Next i
        Else 'NG
            For i = 1 To ng_count
                Call title_fil(wtitle, 1, (ng_index(i) - 1) * datsize + 1)
                cboTitle.Items.Add(Trim(wtitle))
            Next i
        End If

        frm_act = 0

    End Sub

    ''' <summary>
    ''' Draws the input side of the member held in datf1, datf2, dati1, opt, l_name and r_name; it
    ''' reads nothing from resf. It ends by syncing the bar combos and cboTitle to the member and
    ''' refreshing the warning line.
    ''' </summary>
    Private Sub show_dat()
        Dim i As Integer
        Dim sedf As String
        Dim wbuf(4) As Single

        'ラベルへデータ表示（データリスト）
        For i = 0 To 19
            ' The first six labels show datf1(0) and datf1(1) in turn, each times 10. Labels 6 to
            ' 8 step through datf1 by Dn1 from index 3, and labels 9 to 11 do the same from index
            ' 4, so label 7 shows datf1(Dn1 + 3).
            If i = 0 Or i = 2 Or i = 4 Then
                sedf = VB.Format(10 * datf1(0), "#####0")
            ElseIf i = 1 Or i = 3 Or i = 5 Then
                sedf = VB.Format(10 * datf1(1), "#####0")
            ElseIf i < 9 Then
                sedf = VB.Format(datf1((i - 6) * Dn1 + 3), "#####0")
            ElseIf i < 12 Then
                sedf = VB.Format(datf1((i - 9) * Dn1 + 4), "#####0")
            ElseIf i = 12 Then
                sedf = VB.Format(datf1(5), "#####0")
            ElseIf i = 13 Then
                sedf = VB.Format(datf1(25), "#####0")
            ElseIf i = 14 Then
                sedf = VB.Format(datf1(6), "#####0")
            ElseIf i = 15 Then
                sedf = VB.Format(datf1(7), "#####0.00")
            ElseIf i = 16 Then
                sedf = VB.Format(datf1(8), "#####0.00")
            ElseIf i = 17 Then
                sedf = VB.Format(datf1(Rn), "#####0.00")
            ElseIf i = 18 Then
                sedf = VB.Format(datf1(37), "####0.00")
            ElseIf i = 19 Then
                sedf = VB.Format(datf1(47), "####0.00")
            End If
            LabelDatf(i).Text = sedf
        Next

        'テキストボックスへデータ表示（断面リスト）
        For i = 0 To 17
            txtDati(i).Value = dati1(i)
        Next

        'ラベル断面(左)
        For i = 0 To 4
            ' shape_h receives a five-value copy of row 0 of datf2; row 1 below gives the
            ' right-hand section. btnSection_Click edits these same rows.
            wbuf(i) = datf2(0, i)
        Next
        LabelShape(0).Text = shape_h(wbuf) & " " & "(" & stl_c(opt(4)) & ")"

        '断面ラベル(右)
        For i = 0 To 4
            wbuf(i) = datf2(1, i)
        Next
        LabelShape(1).Text = shape_h(wbuf) & " " & "(" & stl_c(opt(5)) & ")"

        ' datf1(9) and datf1(29) are the two values the section editor in btnSection_Click also
        ' returns.
        LabelShape(2).Text = VB.Format(datf1(9), "#####0.00")
        LabelShape(3).Text = VB.Format(datf1(29), "#####0.00")

        '純片持モード
        If opt(14) = 0 Then
            LabelMode.Text = "一般"
        Else
            LabelMode.Text = "片持梁"
        End If

        LabelTanbu(0).Text = l_name
        LabelTanbu(1).Text = r_name

        ' frm_act guards these index changes: without it, setting cboTitle would run its handler,
        ' which would store and reload the member while it is being drawn.
        frm_act = 1
        cboBar1.SelectedIndex = opt(12)
        cboBar2.SelectedIndex = opt(13)

        cboTitle.SelectedIndex = current - 1  'Index0スタート
        frm_act = 0
        Call show_err()

    End Sub

    ''' <summary>
    ''' Only err_index slots 0 to 3 have a message here, and the first slot above 0 wins, so a
    ''' bending shortfall hides a shear one. The NG scan in cboMode counts slots 0 to 9, so a member
    ''' listed as NG there can still show なし here if only later slots are set.
    ''' </summary>
    Private Sub show_err()
        ''Warning表示
        Dim sewarning As String
        Dim idx As Integer
        Dim i As Integer

        idx = -1
        For i = 0 To 3
            If err_index(i) > 0 Then 'Warning
                idx = i
                Exit For
            End If
        Next

        Select Case idx
            Case -1  '　なし
                sewarning = "なし"
            Case 0  '　曲げ耐力
                sewarning = "曲げ耐力が不足"
            Case 1  '　せん断耐力
                sewarning = "せん断耐力が不足"
            Case 2  '　pw
                sewarning = "pwが規定値以下"
            Case 3  '　撓み
                sewarning = "長期たわみが1/250を超える"
        End Select

        lblWarning.Text = sewarning

    End Sub

    ''' <summary>
    ''' Fills the result labels from resf by fixed slot. Every loop advances LCount even when a
    ''' position is skipped, so each quantity keeps five slots, one for each of positions 0 to 4. A
    ''' position whose ud entry is -1 stays blank, and a label turns OrangeRed only where its ratio
    ''' exceeds 1.
    ''' </summary>
    Private Sub show_res()
        '計算結果の表示
        Dim LCount As Integer
        Dim semarg As String
        Dim str_res(MAX_RESF) As String
        Dim ng_c(MAX_RESF) As Integer
        Dim coma As String
        Dim i, j, k As Integer
        Dim Chk As Integer

        'ラベルへデータ表示(データリスト）
        For i = 0 To MAX_RESF
            str_res(i) = ""
            ng_c(i) = 0
        Next

        coma = "#######0"

        ' Chk is 1 in the snow case or for a pure cantilever (opt(14) = 1). Mp, Qp and Qd then
        ' stay blank, only ratio groups k = 0, 3 and 4 are filled, and everything after the ratio
        ' block is skipped.
        If snow_case = 1 Or opt(14) = 1 Then
            Chk = 1
        Else
            Chk = 0
        End If

        LCount = 0

        'Mp及びQp
        For i = 0 To 4
            ' Slots 0 to 4 show the larger of resf(i, 1) and resf(i, 2); the Qd loop below uses
            ' slots 5 to 9 for resf(i, 5) + resf(i, 6).
            If ud(i) = -1 Or Chk = 1 Then
            Else
                If resf(i, 1) > resf(i, 2) Then
                    str_res(LCount) = VB.Format(resf(i, 1), coma)
                Else
                    str_res(LCount) = VB.Format(resf(i, 2), coma)
                End If
            End If
            LCount = LCount + 1
        Next

        'Qd
        For i = 0 To 4
            If ud(i) = -1 Or Chk = 1 Then
            Else
                str_res(LCount) = VB.Format(resf(i, 5) + resf(i, 6), coma)
            End If
            LCount = LCount + 1
        Next

        '安全率部分
        For k = 0 To 6    '長期・短期3箇所　  resf(i,13 + k)はことなる

            ' Ratio group k reads resf column 13 + k into slot 10 + 5k + i: k = 3 at position 2
            ' lands in slot 27 and shows resf(2, 16).
            For i = 0 To 4
                If (k = 1 Or k = 2 Or k = 5 Or k = 6) And Chk = 1 Then
                Else
                    If ud(i) <> -1 Then
                        str_res(LCount) = VB.Format(resf(i, 13 + k), "##0.00")
                        If resf(i, 13 + k) > 1 Then
                            ng_c(LCount) = 1
                        End If
                    End If
                End If
                LCount = LCount + 1
            Next
        Next

        ' With Chk at 0 the slots continue at 45: pw in 45 to 49, ML in 50 to 54 and QL in 55 to
        ' 59. The groups after that write to fixed slots 60 to 67 instead of using LCount.
        If Chk = 0 Then
            'pw
            For i = 0 To 4
                If ud(i) <> -1 Then
                    str_res(LCount) = VB.Format(resf(i, 8), coma)
                End If
                LCount = LCount + 1
            Next

            'ML
            For i = 0 To 4
                If ud(i) <> -1 Then
                    If resf(i, 11) > resf(i, 12) Then
                        str_res(LCount) = VB.Format(resf(i, 11), coma)
                    Else
                        str_res(LCount) = VB.Format(resf(i, 12), coma)
                    End If
                End If
                LCount = LCount + 1
            Next

            'QL
            For i = 0 To 4
                If ud(i) <> -1 Then
                    str_res(LCount) = VB.Format(resf(i, OptMax), "##0.00")
                End If
                LCount = LCount + 1
            Next

            'MLR,QLR
            For j = 0 To 1
                If j = 1 Then
                    k = 1
                Else
                    k = 3
                End If
                If ud(k) <> -1 Then
                    str_res(66 + j) = VB.Format(resf(k, Rn), "##0.00")
                    If resf(k, Rn) > 1 Then
                        ng_c(66 + j) = 1
                    End If
                End If
            Next

            'δ
            For j = 0 To 4
                ' Slots 60 to 64 show resf(j, 24) times 100; values at or below 0.00001 stay
                ' blank, so a zero deflection does not print as 0.00.
                If ud(j) <> -1 And resf(j, 24) > 0.00001 Then
                    str_res(60 + j) = VB.Format(100 * resf(j, 24), "##0.00")
                End If
                LCount = LCount + 1
            Next

            ' Slot 65 shows 10 * resf(0, 25), so 0.02 shows as 0.20. When resf(0, 26) is above
            ' 0.01, the ratio is appended as 1/n using float_to_int_to_str.
            If (10 * resf(0, 25)) > 0.01 Then
                semarg = VB.Format(10 * resf(0, 25), "##0.00")
                If (resf(0, 26)) > 0.01 Then
                    semarg = semarg & " " & "(" & "1/" & float_to_int_to_str(resf(0, 26)) & ")"
                End If
                str_res(65) = semarg
            End If

        End If

        ' Every label is written, so blank entries clear text left from the previous member; the
        ' colour goes back to black where no ratio exceeded 1.
        For i = 0 To MAX_RESF
            lblResf(i).Text = str_res(i)
            If ng_c(i) = 0 Then
                lblResf(i).ForeColor = Color.Black
            Else
                lblResf(i).ForeColor = Color.OrangeRed
            End If
        Next

        Call show_err()

    End Sub

    ''' <summary>
    ''' Enables paging except at the ends of the current list: counter members in All mode, ng_count
    ''' in NG mode. With a single member both buttons are disabled, since current is then both 1 and
    ''' the last.
    ''' </summary>
    Private Sub set_stat()
        btnBefore.Enabled = True
        btnNext.Enabled = True

        If mode = 0 Then 'All
            If current = 1 Then
                btnBefore.Enabled = False
            End If
            If current = counter Then
                btnNext.Enabled = False
            End If
            LabelCurData.Text = VB.Format(current, "###0") & " / " & VB.Format(counter, "###0")

        Else 'NGのみ
            If current = 1 Then
                btnBefore.Enabled = False
            End If
            If current = ng_count Then
                btnNext.Enabled = False
            End If
            LabelCurData.Text = VB.Format(current, "###0") & " / " & VB.Format(ng_count, "###0")
        End If

    End Sub

#End Region

#Region "計算実行・データ格納（数字右詰）"

#End Region

#Region "画面等"

    ''' <summary>
    ''' Copies the screen back into dati1 and opt; CInt rounds any fraction in a text box to an
    ''' integer. dati1(4), dati1(Dn1) and dati1(16) are raised to at least 2, so a 0 or 1 typed
    ''' there is stored as 2.
    ''' </summary>
    Private Sub get_val()
        Dim i As Integer

        'txtから読み込み
        For i = 0 To 17
            dati1(i) = CInt(txtDati(i).Value)
        Next

        If dati1(4) < 2 Then dati1(4) = 2
        If dati1(Dn1) < 2 Then dati1(Dn1) = 2
        If dati1(16) < 2 Then dati1(16) = 2

        opt(12) = cboBar1.SelectedIndex '縁筋選択
        opt(13) = cboBar2.SelectedIndex '縁筋選択

    End Sub
#End Region

#Region "スクロールボタン等"
    ''' <summary>
    ''' The member at current goes to beam_170 first, and the previous member is read only when that
    ''' returns 1. current and the screen change only when the read also returns 1, so a failed read
    ''' leaves current where it was.
    ''' </summary>
    Private Sub show_before()

        Dim Rc As Integer

        Call get_val()

        Rc = beam_170(datf1, datf2, dati1, dati2, resf, opt, ud, title, l_name, r_name, kei_mat, current)
        ''データのチェック

        If Rc = 1 Then

            Rc = beam_ref(datf1, datf2, dati1, dati2, resf, opt, ud, title, l_name, r_name, kei_mat, current - 1, 0)
            If Rc = 1 Then
                current = current - 1   'Index1スタート
                Call show_dat()
                Call show_res()
                Call set_stat()
            End If
        End If

    End Sub

    ''' <summary>
    ''' Same order as show_before, moving to current + 1 instead.
    ''' </summary>
    Private Sub show_next()

        Dim Rc As Integer

        Call get_val()

        Rc = beam_170(datf1, datf2, dati1, dati2, resf, opt, ud, title, l_name, r_name, kei_mat, current)
        ''データのチェック

        If Rc = 1 Then

            Rc = beam_ref(datf1, datf2, dati1, dati2, resf, opt, ud, title, l_name, r_name, kei_mat, current + 1, 0)
            If Rc = 1 Then
                current = current + 1
                Call show_dat()
                Call show_res()
                Call set_stat()
            End If

        End If

    End Sub

    ''' <summary>
    ''' Prints only after the dialog returns OK. The member shown is first handed to beam_170; its
    ''' return value is not checked. Setting pr_page_count and pr_data_count to 1 is what
    ''' PrintDocument1_PrintPage needs to start: page 1 runs pr_init, and a 0 in either counter
    ''' stops printing.
    ''' </summary>
    Private Sub print_begin()

        Dim Rc As Integer

        PrintDialog1.PrinterSettings = New System.Drawing.Printing.PrinterSettings
        If PrintDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Call get_val()

            Rc = beam_170(datf1, datf2, dati1, dati2, resf, opt, ud, title, l_name, r_name, kei_mat, current)
            pr_page_count = 1
            pr_data_count = 1
            PrintDocument1.PrinterSettings = PrintDialog1.PrinterSettings
            PrintDocument1.DocumentName = job_name
            PrintDocument1.Print()

        End If

    End Sub

    ''' <summary>
    ''' Sets the same counters as print_begin and shows PrintDocument1 in frmPreview, whose preview
    ''' control raises PrintPage to render it. An OK from the preview runs print_begin, which asks
    ''' for a printer and resets the counters again.
    ''' </summary>
    Private Sub preview_begin()

        Dim myPreview As New frmPreview
        Dim Rc As Integer

        Call get_val()

        Rc = beam_170(datf1, datf2, dati1, dati2, resf, opt, ud, title, l_name, r_name, kei_mat, current)
        pr_page_count = 1
        pr_data_count = 1
        PrintDocument1.DocumentName = job_name

        myPreview.PrintPreviewControl1.Document = PrintDocument1
        If myPreview.ShowDialog() = Windows.Forms.DialogResult.OK Then
            print_begin()
        End If

        myPreview.Dispose()

    End Sub

#End Region

#Region "ボタン等"

    ''' <summary>
    ''' Switches between all members (index 0) and NG members only (index 1). The early exit when
    ''' the index equals mode stops re-entry when the code sets the index itself.
    ''' </summary>
    Private Sub cboMode_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboMode.SelectedIndexChanged
        Dim tmp_mode As Integer
        Dim i, check, Rc, err_c As Integer

        tmp_mode = cboMode.SelectedIndex

        If tmp_mode = mode Then
            '同じ値が来たので、メソッド終了
            Exit Sub
        End If

        Call get_val()
        Rc = beam_170(datf1, datf2, dati1, dati2, resf, opt, ud, title, l_name, r_name, kei_mat, current)

        If tmp_mode = 1 Then
            'NGデータのモード
            ng_count = 0
            ' The NG scan reads every member with beam_ref in turn, overwriting the shared fields,
            ' and counts the err_index slots 0 to 9 above 0. Members with any such slot are stored
            ' in ng_index from 1 up.
            For i = 1 To counter
                Rc = beam_ref(datf1, datf2, dati1, dati2, resf, opt, ud, title, l_name, r_name, kei_mat, i, 0)
                err_c = 0
                For check = 0 To 9
                    If err_index(check) > 0 Then
                        err_c = err_c + 1
                    End If
                Next

                If err_c > 0 Then
                    ng_count = ng_count + 1
                    ng_index(ng_count) = i
                End If

            Next

            If ng_count = 0 Then
                MsgBox("NG部材はありません", MsgBoxStyle.Information, job_name)
                ' mode is still 0 here, so the re-entered handler exits at the same-value check.
                ' The member shown is read back over the scan's last one.
                cboMode.SelectedIndex = 0
                Rc = beam_ref(datf1, datf2, dati1, dati2, resf, opt, ud, title, l_name, r_name, kei_mat, current, 0)
            Else

                ' NG mode starts at position 1 of the rebuilt title list.
                mode = 1 'NGのみモード
                Call title_set()
                current = 1
                Rc = beam_ref(datf1, datf2, dati1, dati2, resf, opt, ud, title, l_name, r_name, kei_mat, current, 0)
                'リストボックス選択によりDB呼び出し、画面描画

                Call show_dat()
                Call show_res()
                Call set_stat()

            End If
        Else
            ' Returning to All rebuilds the full title list and restarts at member 1 instead of
            ' keeping the member shown.
            mode = 0
            Call title_set()
            current = 1
            Rc = beam_ref(datf1, datf2, dati1, dati2, resf, opt, ud, title, l_name, r_name, kei_mat, current, 0)
            'リストボックス選択によりDB呼び出し、画面描画

            Call show_dat()
            Call show_res()
            Call set_stat()

        End If

    End Sub

    ''' <summary>
    ''' Moves to the member picked in the title list; SelectedIndex is 0-based, so next_index is the
    ''' 1-based member number. The frm_act check skips the changes that title_set and show_dat make
    ''' themselves.
    ''' </summary>
    Private Sub cboTitle_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboTitle.SelectedIndexChanged
        '変更不能ゾーン

        Dim next_index, Rc As Integer
        If frm_act = 1 Then Exit Sub

        Call get_val() '現在のデータ格納
        Rc = beam_170(datf1, datf2, dati1, dati2, resf, opt, ud, title, l_name, r_name, kei_mat, current)
        next_index = cboTitle.SelectedIndex + 1
        Rc = beam_ref(datf1, datf2, dati1, dati2, resf, opt, ud, title, l_name, r_name, kei_mat, next_index, 0)

        If Rc = 1 Then
            current = next_index
            Call show_dat()
            Call show_res()
        Else
            ' When the read fails, the selection is put back to current. That change raises this
            ' handler again, which stores and reads the member at current.
            cboTitle.SelectedIndex = current - 1
        End If

        Call set_stat()

    End Sub

    ''' <summary>
    ''' Recalculates the member shown from the current screen values with beam_150 and redraws only
    ''' the results. show_dat is not called, and nothing is handed to beam_170 here.
    ''' </summary>
    Private Sub btnCalc0_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCalc0.Click
        Dim Rc As Integer

        Call get_val()

        Rc = beam_150(datf1, datf2, dati1, dati2, resf, opt, ud, kei_mat)

        If Rc = 1 Then
            Call show_res()
        End If

    End Sub

    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click
        Call print_begin()
    End Sub

    Private Sub btnPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPreview.Click
        Call preview_begin()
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
    ''' Opens frmSectionH with job_flg set to 3, passing the two section rows of datf2, plus
    ''' datf1(9) and datf1(29), through the shared svf1, svf2 and svf3 buffers. The edits are copied
    ''' back only on OK.
    ''' </summary>
    Private Sub btnSection_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSection.Click
        Dim myForm As New frmSectionH
        Dim i As Integer

        job_flg = 3

        For i = 0 To 4
            svf1(i) = datf2(0, i)
            svf2(i) = datf2(1, i)
        Next
        svf3(0) = datf1(9)
        svf3(1) = datf1(29)

        If myForm.ShowDialog() = Windows.Forms.DialogResult.OK Then

            '戻り
            For i = 0 To 4
                ' Row 2 of datf2 is kept as a copy of row 0, the left section.
                datf2(0, i) = svf1(i)
                datf2(2, i) = svf1(i)
            Next
            For i = 0 To 4
                datf2(1, i) = svf2(i)
            Next
            datf1(9) = svf3(0)
            datf1(29) = svf3(1)

            ' show_res is not called, so the result labels still show the values computed for the
            ' old section.
            Call show_dat()

        End If

        myForm.Dispose()

    End Sub

    ''' <summary>
    ''' Prints one page per call through beam_180, which returns the remaining data count; printing
    ''' stops when that count reaches 0. A 0 in either counter on entry leaves the page empty
    ''' without setting HasMorePages.
    ''' </summary>
    Private Sub PrintDocument1_PrintPage(ByVal sender As System.Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage

        '印刷開始

        If pr_page_count = 0 Or pr_data_count = 0 Then
            Exit Sub
        End If

        If pr_page_count = 1 Then
            ' On the first page pr_init gets the page size. If pr_xn or pr_yn is 0 after that, the
            ' job ends before anything is drawn.
            pr_init(e.Graphics, CInt(e.PageBounds.Width), CInt(e.PageBounds.Height))
            If pr_xn = 0 Or pr_yn = 0 Then
                pr_page_count = 0
                pr_data_count = 0
                e.HasMorePages = False
                Exit Sub
            End If
        End If

        pr_data_count = beam_180(e.Graphics)


        If pr_data_count = 0 Then
            pr_page_count = 0
            e.HasMorePages = False
            ' The print read each member into the form's fields: the member shown is read back.
            beam_ref(datf1, datf2, dati1, dati2, resf, opt, ud, title, l_name, r_name, kei_mat, current, 0)
        Else
            ' max_page grows with each extra page and is never reset here.
            pr_page_count = pr_page_count + 1
            max_page = max_page + 1
            e.HasMorePages = True
        End If

    End Sub

    ''' <summary>
    ''' Fills the shared bar tables. bar_d_c, bar_at, gbar and ybar are parallel by index, 0 to 10
    ''' for the D sizes and 11 to 21 for the R sizes, so one index gives a bar's name, its area in
    ''' cm2 and its two sizes. Load reads bar_d_c by this numbering when filling the bar combos, so
    ''' these tables must be filled first.
    ''' </summary>
    Public Sub ext_def()
        '鉄筋材料（鉄筋）
        bar_m_c(0) = "SD295"
        bar_m_c(1) = "SD345"
        bar_m_c(2) = "SD390"
        bar_m_c(3) = "SD490"
        bar_m_c(4) = "SR235"
        bar_m_c(5) = "SR295"

        '異型鉄筋・丸鋼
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

        '鉄筋の断面積(cm2)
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

        '鉄筋最小かぶり(最小あき）（Dn1径)　鉄筋記号が入る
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

        '鉄筋有効高さ(重ね無し）（Dn1径)　鉄筋記号が入る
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

        ' datsize is the record stride title_set uses to find each member's title.
        datsize = DATA_BYTE

        pr_xw = 82
        pr_yw = 27

    End Sub


#End Region

End Class
