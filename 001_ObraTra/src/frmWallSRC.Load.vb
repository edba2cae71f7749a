' Sets up the SRC shear-wall design form on load: it gathers the numbered data and result labels
' into indexable arrays and blanks them, starts in mode 0, zeroes ng_index and fills the bar combo
' box. It then lists record titles, loads record 1 through swall_ref and shows its data and
' results. title_set lists every one of the counter records in mode 0, and otherwise only the
' ng_count records named in ng_index.
Partial Public Class frmWallSRC
    Inherits System.Windows.Forms.Form

    Private Sub frmWallSRC_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim i As Integer

        '　ジョブ名設定
        job_name = "耐震壁の設計(SRC)"
        Me.Text = job_name

        ' --- 原データラベルを参照へコピーし配列初期化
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
        ' The last label is stored at MAX_DATF, so the clearing loop covers every slot only when
        ' MAX_DATF is 25.
        LabelDatf(MAX_DATF) = LabelDatf25
        For i = 0 To MAX_DATF
            LabelDatf(i).Text = ""
        Next

        ' --- 結果ラベルを参照へコピーし配列初期化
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
        lblResf(MAX_RESF) = lblResf15
        For i = 0 To MAX_RESF
            lblResf(i).Text = ""
        Next

        mode = 0
        cboMode.SelectedIndex = mode

        ' 計算対象インデックス配列の生成
        ReDim ng_index(counter + 1)
        For i = 0 To counter
            ng_index(i) = 0
        Next

        ' コンボボックス設定
        If (bar_maru(5) = 0) Then
            ' 丸鋼  
            For i = 0 To 8
                cboBar1.Items.Add(kei(i))
            Next i
        Else
            ' 各鉄筋 
            For i = 0 To 8
                cboBar1.Items.Add(kei(9 + i))
            Next i
        End If

        title_set()
        current = 1
        swall_ref(datf, dati, resf, title, kei_mat, current, 0)
        show_dat()
        show_res()

        ' ラベルを計算モードに合わせて設定
        set_stat()

    End Sub

    Private Sub title_set()
        Dim i As Integer
        Dim str As String

        ' frm_act stays 1 only while cboTitle is rebuilt.
        frm_act = 1
        cboTitle.Items.Clear()
        If (mode = 0) Then
            For i = 1 To counter
                ' Record i starts at offset (i-1)*datsize+1; with datsize 10, record 3 starts at
                ' 21.
                title_fil(str, 1, (i - 1) * datsize + 1)
                cboTitle.Items.Add(Trim(str))
            Next i
        Else
            For i = 1 To ng_count
                ' ng_index is read from index 1, so slot 0 is not used here.
                title_fil(str, 1, (ng_index(i) - 1) * datsize + 1)
                cboTitle.Items.Add(Trim(str))
            Next i
        End If
        frm_act = 0
    End Sub

End Class
