' Sets up and fills the screen for checking reinforced-concrete shear walls. The load handler puts
' the designer labels into indexed arrays and clears them. It then fills the bar combo and the
' title list, loads record 1 and displays it. title_set, show_dat and show_res all read shared
' form-level state (datf, dati, resf, current, mode, ng_index), which loading a record fills.
' show_dat shows the input values and show_res shows the results with failing comparisons in
' OrangeRed. Both finish with show_err, and frm_act is held at 1 whenever the combos are rewritten
' in code.
Partial Public Class frmWallRC
    Inherits System.Windows.Forms.Form

    Private Sub frmWallRC_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim i As Integer

        job_name = "耐震壁の設計(RC)"
        Me.Text = job_name

        'データ表示の配列にラベルを設定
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

        ' Every data label starts blank, so a field that show_dat does not set for a record stays
        ' empty.
        For i = 0 To MAX_DATF
            LabelDatf(i).Text = ""
        Next
        '出力の配列にラベルを設定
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
        lblResf(MAX_RESF) = lblResf13

        For i = 0 To MAX_RESF
            lblResf(i).Text = ""
        Next

        '全データモード
        mode = 0
        cboMode.SelectedIndex = mode
        '検定比の値が１を超えるデータのインデックスをセット
        ReDim ng_index(counter + 1)
        For i = 0 To counter
            ng_index(i) = 0
        Next

        '鉄筋をセット
        If bar_maru(5) = 0 Then
            For i = 0 To 8
                cboBar1.Items.Add(kei(i))
            Next
        Else
            For i = 0 To 8
                cboBar1.Items.Add(kei(i + 9))
            Next
        End If

        ' The order matters here. show_dat sets cboTitle.SelectedIndex = current - 1 and
        ' cboBar1.SelectedIndex = dati(0), and a WinForms combo throws if the index is past its
        ' item count, so both combos must be filled before the first show_dat.
        Call title_set()
        current = 1     'カレントデータに１をセット
        'データ、出力を初期化（削除）し、データ１を読み込み、データ、結果、断面リスト画面に表示
        Call swall_ref(datf, dati, resf, title, kei_mat, current, 0)
        Call show_dat()
        Call show_res()
        Call set_stat()
    End Sub
    Sub title_set()
        Dim title As String
        Dim i As Integer
        ' frm_act stays 1 while the list is cleared and refilled, and goes back to 0 at the end,
        ' the same way as in show_dat.
        frm_act = 1
        cboTitle.Items.Clear()
        If mode = 0 Then    '全データモード
            '全データをセット
            For i = 1 To counter
                'データファイルより指定位置（i番目）からタイトルを１件読み込む
                Call title_fil(title, 1, ((i - 1) * datsize) + 1)
                cboTitle.Items.Add(Trim(title))  'コンボボックスにタイトルをセット
            Next i
        Else     '照査NGモード
            '検定比の値が１以上のデータ名をセット
            For i = 1 To ng_count
                'データファイルより指定位置より１件読み込む
                Call title_fil(title, 1, (ng_index(i) - 1) * datsize + 1)
                cboTitle.Items.Add(Trim(title))  'コンボボックスにタイトルをセット
            Next i
        End If
        frm_act = 0
    End Sub
    Private Sub show_dat()
        Dim i As Integer
        Dim mess As String

        'ラベルの表示を消去
        For i = 0 To MAX_DATF
            LabelDatf(i).Text = ""
        Next i

        'データの項目毎にラベルに表示
        LabelDatf(0).Text = Format(10 * datf(0), "#####")
        LabelDatf(1).Text = Format(datf(1), "##0.00")
        If dati(18) = 0 Then
            mess = "2 -"
        Else
            mess = "1 -"
        End If
        LabelDatf(2).Text = mess
        If bar_maru(5) = 0 Then i = 0 Else i = 9
        ' The bar name is kei(offset + dati(16)) with the offset from bar_maru(5). For example, an
        ' offset of 9 and dati(16) = 2 give kei(11).
        mess = mess & " " & Trim(kei(i + dati(16))) & "@" & dati(17)
        LabelDatf(3).Text = mess
        LabelDatf(4).Text = Format(10 * datf(6), "#####") & " x " & Format(10 * datf(7), "#####")
        mess = dati(8) & "-"
        ' i becomes the offset into bar_d_c (0 or 11, set by bar_maru(4)). It is reused for
        ' dati(12) further down.
        If bar_maru(4) = 0 Then
            i = 0
        Else
            i = 11
        End If
        ' Codes up to 10 are looked up in bar_d_c, and higher codes go to hi_bar_name. For
        ' example, dati(9) = 12 gives hi_bar_name(2).
        If dati(9) <= 10 Then
            mess = mess & (bar_d_c(i + dati(9)))
        Else
            mess = mess & hi_bar_name(dati(9) - 10)
        End If
        mess = mess & "@" & dati(10)
        LabelDatf(5).Text = mess
        LabelDatf(6).Text = Format(10 * datf(8), "#####") & " x " & Format(10 * datf(9), "#####")
        mess = dati(11) & "-"
        If dati(12) <= 10 Then
            mess = mess & (bar_d_c(i + dati(12)))
        Else
            mess = mess & hi_bar_name(dati(12) - 10)
        End If
        mess = mess & "@" & dati(13)
        LabelDatf(7).Text = mess
        If dati(19) = 1 Then
            mess = "有"
        Else
            mess = "無"
        End If
        LabelDatf(8).Text = mess
        If dati(20) = 1 Then
            mess = "有"
        Else
            mess = "無"
        End If
        LabelDatf(9).Text = mess
        LabelDatf(10).Text = Format(datf(10), "#######")
        LabelDatf(11).Text = Format(datf(11), "##0.00")
        txtDati.Value = dati(1)     '防火被覆率

        ' When this sum is below 0.1, only label 12 is set, and labels 13 through MAX_DATF stay
        ' blank from the clearing at the top.
        If (datf(4) + datf(5) + datf(15)) < 0.1 Then 'Lo1*p1old+Lo2*p2old+hop
            LabelDatf(12).Text = "無開口耐震壁"
        Else
            If dati(25) = 1 Then
                LabelDatf(12).Text = "単一スパンの耐震壁"
            Else
                LabelDatf(12).Text = "連続スパンの耐震壁"
            End If
            LabelDatf(13).Text = Format(datf(13), "##0.00")
            LabelDatf(14).Text = Format(datf(2), "##0.00")
            LabelDatf(15).Text = Format(datf(4), "##0.00")
            LabelDatf(16).Text = Format(datf(5), "##0.00")
            ' When dati(22) is 0, only label 17 is written, and labels 18 to 21 stay empty.
            If dati(22) = 0 Then
                LabelDatf(17).Text = "考慮しない"
            Else
                LabelDatf(18).Text = Format(datf(15), "##0.00")
                LabelDatf(19).Text = Format(datf(16), "##0.00")
                LabelDatf(20).Text = Format(datf(14), "##0.00")
                LabelDatf(21).Text = Format(datf(17), "##0.00")
                If dati(26) = 0 Then
                    mess = "最下階の壁または下部に接続する壁がある"
                Else
                    mess = "下部に壁が接続しない中間階の壁とする"
                End If
                LabelDatf(17).Text = mess
            End If
            LabelDatf(MAX_DATF).Text = "( 層数 " & dati(27) & " )"
        End If

        'コンボボックスを当該データの位置に書き換え
        frm_act = 1
        cboBar1.SelectedIndex = dati(0)
        ' current counts from 1, but combo indexes count from 0.
        cboTitle.SelectedIndex = current - 1
        frm_act = 0
        Call show_err()
    End Sub
    Private Sub show_err()
        Dim i As Integer
        Dim ii As Integer
        Dim mess As String

        ' ii stays -1 unless some err_index entry is positive. Only the lowest such entry is
        ' shown: err_index = {0, 3, 1} gives ii = 1, so the ps message appears.
        ii = -1
        For i = 0 To 2
            If err_index(i) > 0 Then
                ii = i
                Exit For
            End If
        Next

        Select Case ii
            Case -1     'エラーなし
                mess = "なし"
            Case 0      '粘りがない
                mess = "せん断耐力が不足"
            Case 1      ' psが小さい
                mess = "psが規定値以下"
            Case 2      '壁筋の間隔が大きい
                mess = "壁筋の間隔が450mmを超える"
        End Select

        lblWarning.Text = mess

    End Sub
    Private Sub show_res()
        Dim res(13) As String
        Dim mess As String
        Dim msize(13) As Integer    '0 small  1:medium
        Dim i As Integer

        For i = 0 To MAX_RESF
            res(i) = ""
            msize(i) = 0
        Next i

        res(0) = Format(0.01 * resf(4), "##0.00")
        res(1) = Format(0.01 * resf(5), "##0.00")
        mess = Format(100 * resf(6), "##0.00")
        ' A result below datf(23) is marked "<" and drawn in OrangeRed. For example, resf(6) =
        ' 0.0025 gives 0.25, and with datf(23) = 0.25 they are equal, so the text is "0.25  >
        ' 0.25" in black.
        If (100 * resf(6)) < datf(23) Then
            mess = mess & "  <  "
            msize(2) = 1
        Else
            mess = mess & "  >  "
        End If
        mess = mess & Format(datf(23), "##0.00")
        res(2) = mess
        ' These force values go through t_to_kn before formatting with no decimals.
        res(3) = Format(t_to_kn(resf(7)), "#######")
        res(4) = Format(t_to_kn(resf(14)), "#######")
        res(5) = Format(t_to_kn(resf(8)), "#######")
        res(6) = Format(t_to_kn(resf(11)), "#######")
        res(7) = Format(t_to_kn(resf(12)), "#######")
        res(8) = Format(t_to_kn(resf(15)), "#######")
        res(9) = Format(resf(3), "##0.00")
        res(10) = Format(resf(0), "##0.00")
        res(11) = Format(resf(1), "##0.00")
        res(12) = Format(resf(2), "##0.00")
        res(MAX_RESF) = Format(t_to_kn(resf(16)), "#######")

        mess = Format(t_to_kn(resf(17)), "#######")
        ' The test uses resf(16) and resf(17) before conversion. If they are equal, the "<" branch
        ' runs and the label turns OrangeRed.
        If resf(16) > resf(17) Then
            mess = "  >  " & mess
        Else
            mess = "  <  " & mess
            msize(MAX_RESF) = 1
        End If
        res(MAX_RESF) = res(MAX_RESF) & mess

        For i = 0 To MAX_RESF
            lblResf(i).Text = res(i)
            ' Each label's colour is set again on every call, so a red mark from an earlier record
            ' does not carry over.
            If msize(i) = 0 Then
                lblResf(i).ForeColor = Color.Black
            Else
                lblResf(i).ForeColor = Color.OrangeRed
            End If
        Next i
        Call show_err()

    End Sub

End Class
