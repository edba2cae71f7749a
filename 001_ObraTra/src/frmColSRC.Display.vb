' Form-load and display code for the SRC column design dialog, drawing on shared arrays and
' counters that the rest of the class and program hold. Load binds the numbered controls into
' indexable arrays and blanks them. It then fills the bar, mode and title combo boxes and, in the
' snow case, hides or relabels the fields that do not apply. It loads record 1 through col_ref and
' then calls show_dat, show_res and set_stat in turn. show_dat writes member data, inputs, combo
' selections, steel sizes and base info, then ends with show_err, which shows one warning picked
' by a fixed priority.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Partial Public Class frmColSRC
    Inherits System.Windows.Forms.Form

    Private Sub frmColSRC_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim i As Integer

        job_name = "柱の設計(SRC)"
        Me.Text = job_name

        ' Each designer label is stored in the array so later code can fill it by index. The last
        ' slot is addressed as MAX_DATF, so the array and the loop below depend on MAX_DATF
        ' matching LabelDatf33.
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
        LabelDatf(MAX_DATF) = LabelDatf33

        For i = 0 To MAX_DATF
            LabelDatf(i).Text = ""
        Next


        txtDati(0) = txtDati0
        txtDati(1) = txtDati1
        txtDati(2) = txtDati2
        txtDati(3) = txtDati3
        txtDati(4) = txtDati4
        txtDati(5) = txtDati5
        txtDati(6) = txtDati6
        txtDati(7) = txtDati7

        ' As with LabelDatf, the final result label goes in at MAX_RESF, and the clearing loop
        ' below runs up to that same bound.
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
        lblResf(MAX_RESF) = lblResf47

        For i = 0 To MAX_RESF
            lblResf(i).Text = ""
        Next


        mode = 0 '個別モード

        ' ng_index is later read from index 1 up to ng_count in title_set. Each entry holds a
        ' 1-based record number, which is used to list only flagged records when mode is not 0.
        ReDim ng_index(counter + 1)
        For i = 0 To counter
            ng_index(i) = 0
        Next

        ' Both bar combos get 11 entries (i = 0 to 10). A nonzero bar_maru flag shifts the read by
        ' 11 into the second block of bar_d_c; for example, with bar_maru(3) = 1, entry 0 of
        ' cboBar1 is bar_d_c(11).
        For i = 0 To 10
            If bar_maru(3) = 0 Then
                cboBar1.Items.Add(bar_d_c(i))
            Else
                cboBar1.Items.Add(bar_d_c(i + 11))
            End If
            If bar_maru(4) = 0 Then
                cboBar2.Items.Add(bar_d_c(i)) '丸鋼　通常はNG
            Else
                cboBar2.Items.Add(bar_d_c(i + 11)) '異形鉄筋
            End If

        Next

        '異形鉄筋 D13 --- D41
        For i = 1 To hi_bar_list
            cboBar2.Items.Add(hi_bar_name(i)) '異形鉄筋
        Next

        ' The mode combo is set after the bar lists are filled, and it starts on individual mode
        ' (0).
        cboMode.SelectedIndex = mode

        '積雪時の修正------------------------------------------------------

        If snow_case = 1 Then

            '表示 off

            '（部材）雪重量・フープ間隔など
            For i = 6 To 7
                LabelDatf(i).Visible = False
            Next
            For i = 12 To 19
                LabelDatf(i).Visible = False
            Next

            For i = 24 To 31
                LabelDatf(i).Visible = False
            Next

            For i = 0 To 15
                lblResf(i).Visible = False
            Next
            For i = 20 To 27
                lblResf(i).Visible = False
            Next
            For i = 32 To MAX_RESF
                lblResf(i).Visible = False
            Next

            Me.Text = job_name & "：積雪時"

            lblDatfNL.Text = "NS"

            lblDatfML.Text = "MS"
            lblDatfQL.Text = "QS"


            LabelMLR.Text = "MS"
            LabelQLR.Text = "QS"


        End If '-------------------------------------------------------------

        ' The title list must be filled before show_dat, because show_dat selects entry current -
        ' 1 in cboTitle.
        Call title_set()

        current = 1


        ' The record pointer current is 1-based and starts at the first record. col_ref receives
        ' it together with the shared data, option and result arrays before they are displayed.
        Call col_ref(datf11, datf12, datf2, dati11, dati12, dati2, opt, resf1, resf2, ud, title, kei_mat, current, 0)


        Call show_dat()
        Call show_res()

        Call set_stat()

    End Sub
    Private Sub title_set()
        Dim title As String
        Dim i As Integer

        ' frm_act stays at 1 while the title list is rebuilt and goes back to 0 afterwards, so the
        ' combo changes made here can be told apart from ones the user makes.
        frm_act = 1 'コンボボックスの設定中
        cboTitle.Items.Clear()
        If mode = 0 Then
            For i = 1 To counter '個数分ある
                ' Record i begins at (i - 1) * datsize + 1. For i = 3, that is 2 * datsize + 1.
                Call title_fil(title, 1, (i - 1) * datsize + 1)
                cboTitle.Items.Add(VB.Trim(title))
            Next i
        Else
            For i = 1 To ng_count
                ' In this branch, the list shows only the ng_count records named in ng_index, so a
                ' combo position maps to ng_index(position + 1) rather than to the record number
                ' itself.
                Call title_fil(title, 1, (ng_index(i) - 1) * datsize + 1)
                cboTitle.Items.Add(VB.Trim(title))
            Next i

        End If
        frm_act = 0

    End Sub

    Private Sub show_dat()
        '部材データの表示（図に表示する項目は除く）

        '-------------------------------------------------------------------------------
        'datf11,12(サイズ表示)
        '-------------------------------------------------------------------------------
        Dim t As String
        Dim i As Integer
        Dim is_size(4) As Single

        ' The first four values are multiplied by 10 before display. With "#####0", the result is
        ' rounded to a whole number, so 12.34 is shown as 123.
        LabelDatf(0).Text = VB.Format(10 * datf11(0), "#####0")    'U1
        LabelDatf(1).Text = VB.Format(10 * datf11(1), "#####0")    'U2
        LabelDatf(2).Text = VB.Format(10 * datf11(15), "#####0")    'LH
        LabelDatf(3).Text = VB.Format(10 * datf11(16), "#####0")    'LX
        LabelDatf(4).Text = VB.Format(datf11(3), "#####0")    'Q1
        ' Labels 4 and 5 both show datf11(3).
        LabelDatf(5).Text = VB.Format(datf11(3), "#####0")
        LabelDatf(6).Text = VB.Format(datf11(4), "#####0")    'Q2
        LabelDatf(7).Text = VB.Format(datf11(19), "#####0")    '積雪
        LabelDatf(8).Text = VB.Format(datf11(5), "#####0")    'ｈ11
        LabelDatf(9).Text = VB.Format(datf11(20), "#####0") 'h12
        LabelDatf(10).Text = VB.Format(datf12(5), "#####0")    'hｄ1
        LabelDatf(11).Text = VB.Format(datf12(20), "#####0") 'h22
        LabelDatf(12).Text = VB.Format(datf11(6), "#####0")    'ｂ11
        LabelDatf(13).Text = VB.Format(datf11(21), "#####0") 'ｂ12
        LabelDatf(14).Text = VB.Format(datf12(6), "#####0")    'hｄ1
        LabelDatf(15).Text = VB.Format(datf12(21), "#####0") 'hｄ1

        LabelDatf(16).Text = VB.Format(datf11(14), "#####0")  'h1
        LabelDatf(17).Text = VB.Format(datf11(29), "#####0")  'Db1
        LabelDatf(18).Text = VB.Format(datf12(14), "#####0")   'dh1
        LabelDatf(19).Text = VB.Format(datf12(29), "#####0")  'dDb1

        LabelDatf(20).Text = VB.Format(datf11(7), "#####0")    'rb11
        LabelDatf(21).Text = VB.Format(datf11(22), "#####0") 'rb12
        LabelDatf(22).Text = VB.Format(datf12(7), "#####0")    'drb1
        LabelDatf(23).Text = VB.Format(datf12(22), "#####0")     'drb2

        LabelDatf(24).Text = VB.Format(datf11(8), "#####0")    'pt11-1
        LabelDatf(25).Text = VB.Format(datf11(23), "#####0") 'pt12-1

        ' These fields use two decimals ("###0.00"), so 1.234 is shown as 1.23.
        LabelDatf(26).Text = VB.Format(datf11(13), "###0.00") '中柱を考慮した鉄骨の幅厚比

        LabelDatf(27).Text = VB.Format(datf11(28), "###0.00") 'ｆｃ2'1
        LabelDatf(28).Text = VB.Format(datf12(13), "###0.00") '中柱を考慮した鉄骨の幅厚比
        LabelDatf(29).Text = VB.Format(datf12(28), "###0.00") 'ｆｃ2'2

        LabelDatf(30).Text = VB.Format(datf11(11), "###0.00") 'ｆｓ234I

        LabelDatf(31).Text = VB.Format(datf11(26), "###0.00") 'pb2.12

        LabelDatf(32).Text = VB.Format(datf11(40), "###0.00") 'pｗ1:1:    datf11(40) 公文書P508(2)(2.8.28)
        LabelDatf(33).Text = VB.Format(datf11(41), "###0.00") 'ra11      datf11(41) 公文書P508(1)(2.8.27)

        'ダイアログの入力部--------------------------------------------------------------------
        '----------------------------------------------------------------------------------------
        txtDati(0).Value = dati11(0)
        txtDati(1).Value = dati11(1)
        txtDati(2).Value = dati11(2)
        txtDati(3).Value = dati11(7)
        txtDati(4).Value = dati11(8)
        txtDati(5).Value = dati11(9)
        txtDati(6).Value = dati12(0)
        txtDati(7).Value = dati12(7)


        '選択リスト部-----------------------------------------------------------------
        frm_act = 1 'コンボボックス操作中
        ' frm_act is raised again while the selections are set in code. cboTitle takes current - 1
        ' because combo indexes start at 0 and current starts at 1.
        cboBar1.SelectedIndex = opt(6)
        cboBar2.SelectedIndex = opt(7)

        cboTitle.SelectedIndex = current - 1
        frm_act = 0

        '鋼材のサイズ----------------------------------------------------------
        If opt(4) = 4 Then  '4:山形鋼　3:T形鋼 2:J
            t = "-"
        Else
            For i = 0 To 4
                is_size(i) = datf2(0, i)
            Next i
            t = shape_steel(is_size)
            If opt(4) = 2 Then t = "T-" & t Else t = "H-" & t
        End If
        LabelSteel0.Text = t

        ' The second section reads row 1 of datf2. It shows "-" when opt(4) = 3, gets "T-" when
        ' opt(4) = 1, and gets "H-" otherwise, so a single opt(4) value decides both sections.
        If opt(4) = 3 Then  '4:山形鋼　3:T形鋼 2:J
            t = "-"
        Else
            For i = 0 To 4
                is_size(i) = datf2(1, i)
            Next i
            t = shape_steel(is_size)
            If opt(4) = 1 Then t = "T-" & t Else t = "H-" & t
        End If
        LabelSteel1.Text = t

        LabelSteel2.Text = stl_c(opt(5))

        ' When opt(10) = 0, the base link is disabled, so the base details cannot be opened.
        If opt(10) = 0 Then
            LabelBaseInfo.Text = "なし"
            LinkShowBase.Enabled = False
        Else
            LabelBaseInfo.Text = "あり"
            LinkShowBase.Enabled = True
        End If

        '---共通の警告欄
        Call show_err()

    End Sub

    Private Sub show_err()
        Dim t As String
        Dim ifind As Integer = -1 'エラーのindex
        Dim i As Integer

        ' Only the first positive err_index entry in 0 to 6 is reported, so a lower index takes
        ' priority. If entries 2 and 5 are both set, only the pw message appears. If none are set,
        ' ifind stays -1 and the text reads "なし".
        For i = 0 To 6
            If err_index(i) > 0 Then
                ifind = i
                Exit For
            End If
        Next i
        Select Case ifind
            Case -1
                t = "なし"
            Case 0
                t = "曲げ耐力が不足"
            Case 1
                t = "せん断耐力が不足"
            Case 2
                t = "pwが規定値以下"
            Case 3
                t = "全鋼材比pgが規定値以下"
            Case 4
                t = "最大圧縮応力度が規定値を超える"
            Case 5
                t = "主筋径が規定以下"
            Case 6
                t = "HOOP間隔が100mmを超える"
        End Select
        lblWarning.Text = t

    End Sub


End Class
