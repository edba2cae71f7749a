Partial Class frmBaseS
    Inherits System.Windows.Forms.Form

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmBaseS))
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.btnPrint = New System.Windows.Forms.ToolStripButton()
        Me.btnPreview = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnBefore = New System.Windows.Forms.ToolStripButton()
        Me.btnNext = New System.Windows.Forms.ToolStripButton()
        Me.btnClose = New System.Windows.Forms.ToolStripButton()
        Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument()
        Me.PrintDialog1 = New System.Windows.Forms.PrintDialog()
        Me.lblResf43 = New System.Windows.Forms.Label()
        Me.LinkShowGraph = New System.Windows.Forms.LinkLabel()
        Me.lblResf42 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.lblResf41 = New System.Windows.Forms.Label()
        Me.lblResf40 = New System.Windows.Forms.Label()
        Me.PanelResult = New System.Windows.Forms.Panel()
        Me.Label64 = New System.Windows.Forms.Label()
        Me.Label72 = New System.Windows.Forms.Label()
        Me.Label71 = New System.Windows.Forms.Label()
        Me.Label70 = New System.Windows.Forms.Label()
        Me.Label69 = New System.Windows.Forms.Label()
        Me.Label68 = New System.Windows.Forms.Label()
        Me.Label67 = New System.Windows.Forms.Label()
        Me.Label66 = New System.Windows.Forms.Label()
        Me.Label76 = New System.Windows.Forms.Label()
        Me.Label75 = New System.Windows.Forms.Label()
        Me.Label74 = New System.Windows.Forms.Label()
        Me.Label73 = New System.Windows.Forms.Label()
        Me.Label65 = New System.Windows.Forms.Label()
        Me.LabelShyukyoku2 = New System.Windows.Forms.Label()
        Me.LabelNd3 = New System.Windows.Forms.Label()
        Me.LabelQa2 = New System.Windows.Forms.Label()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.LabelShyukyoku1 = New System.Windows.Forms.Label()
        Me.LabelQd2 = New System.Windows.Forms.Label()
        Me.LabelMa2 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.LabelMa4 = New System.Windows.Forms.Label()
        Me.lblResf31 = New System.Windows.Forms.Label()
        Me.lblResf29 = New System.Windows.Forms.Label()
        Me.LabelQa3 = New System.Windows.Forms.Label()
        Me.lblResf34 = New System.Windows.Forms.Label()
        Me.lblResf9 = New System.Windows.Forms.Label()
        Me.lblResf35 = New System.Windows.Forms.Label()
        Me.lblResf32 = New System.Windows.Forms.Label()
        Me.lblResf39 = New System.Windows.Forms.Label()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.LabelTanki1 = New System.Windows.Forms.Label()
        Me.LabelMd3 = New System.Windows.Forms.Label()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.LabelTanki2 = New System.Windows.Forms.Label()
        Me.LabelQd4 = New System.Windows.Forms.Label()
        Me.lblResf36 = New System.Windows.Forms.Label()
        Me.lblResf37 = New System.Windows.Forms.Label()
        Me.lblResf3 = New System.Windows.Forms.Label()
        Me.LabelQa1 = New System.Windows.Forms.Label()
        Me.LabelMa1 = New System.Windows.Forms.Label()
        Me.LabelQa4 = New System.Windows.Forms.Label()
        Me.lblResf30 = New System.Windows.Forms.Label()
        Me.LabelPosY1 = New System.Windows.Forms.Label()
        Me.lblPosX1 = New System.Windows.Forms.Label()
        Me.lblResf4 = New System.Windows.Forms.Label()
        Me.lblResf2 = New System.Windows.Forms.Label()
        Me.lblResf1 = New System.Windows.Forms.Label()
        Me.lblResf0 = New System.Windows.Forms.Label()
        Me.lblResf5 = New System.Windows.Forms.Label()
        Me.lblResf6 = New System.Windows.Forms.Label()
        Me.lblResf8 = New System.Windows.Forms.Label()
        Me.lblResf7 = New System.Windows.Forms.Label()
        Me.lblResf11 = New System.Windows.Forms.Label()
        Me.LabelNd1 = New System.Windows.Forms.Label()
        Me.LabelMd1 = New System.Windows.Forms.Label()
        Me.LabelQd1 = New System.Windows.Forms.Label()
        Me.lblResf10 = New System.Windows.Forms.Label()
        Me.lblResf38 = New System.Windows.Forms.Label()
        Me.LabelNd2 = New System.Windows.Forms.Label()
        Me.LabelMd2 = New System.Windows.Forms.Label()
        Me.lblResf12 = New System.Windows.Forms.Label()
        Me.lblResf14 = New System.Windows.Forms.Label()
        Me.lblResf13 = New System.Windows.Forms.Label()
        Me.lblResf33 = New System.Windows.Forms.Label()
        Me.lblResf15 = New System.Windows.Forms.Label()
        Me.lblResf16 = New System.Windows.Forms.Label()
        Me.lblResf17 = New System.Windows.Forms.Label()
        Me.lblResf18 = New System.Windows.Forms.Label()
        Me.lblResf23 = New System.Windows.Forms.Label()
        Me.lblResf24 = New System.Windows.Forms.Label()
        Me.LabelMa3 = New System.Windows.Forms.Label()
        Me.lblResf22 = New System.Windows.Forms.Label()
        Me.lblResf19 = New System.Windows.Forms.Label()
        Me.LabelQd3 = New System.Windows.Forms.Label()
        Me.lblResf21 = New System.Windows.Forms.Label()
        Me.lblResf20 = New System.Windows.Forms.Label()
        Me.LabelNd4 = New System.Windows.Forms.Label()
        Me.lblResf25 = New System.Windows.Forms.Label()
        Me.lblResf26 = New System.Windows.Forms.Label()
        Me.lblResf27 = New System.Windows.Forms.Label()
        Me.lblResf28 = New System.Windows.Forms.Label()
        Me.Label78 = New System.Windows.Forms.Label()
        Me.Label77 = New System.Windows.Forms.Label()
        Me.Label63 = New System.Windows.Forms.Label()
        Me.LabelCurData = New System.Windows.Forms.Label()
        Me.Label62 = New System.Windows.Forms.Label()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.Label61 = New System.Windows.Forms.Label()
        Me.PanelData = New System.Windows.Forms.Panel()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.LabelDatf35 = New System.Windows.Forms.Label()
        Me.LabelDatf34 = New System.Windows.Forms.Label()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.LabelDatf33 = New System.Windows.Forms.Label()
        Me.LabelDatf32 = New System.Windows.Forms.Label()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.LabelDatf31 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.LabelDatf30 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label59 = New System.Windows.Forms.Label()
        Me.Label58 = New System.Windows.Forms.Label()
        Me.Label57 = New System.Windows.Forms.Label()
        Me.Label56 = New System.Windows.Forms.Label()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.Label55 = New System.Windows.Forms.Label()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.Label54 = New System.Windows.Forms.Label()
        Me.LabelDatf29 = New System.Windows.Forms.Label()
        Me.Label53 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.LabelDatf28 = New System.Windows.Forms.Label()
        Me.Label51 = New System.Windows.Forms.Label()
        Me.LabelDatf27 = New System.Windows.Forms.Label()
        Me.LabelDatf16 = New System.Windows.Forms.Label()
        Me.LabelDatf15 = New System.Windows.Forms.Label()
        Me.LabelDatf14 = New System.Windows.Forms.Label()
        Me.LabelDatf13 = New System.Windows.Forms.Label()
        Me.LabelDatf26 = New System.Windows.Forms.Label()
        Me.LabelDatf25 = New System.Windows.Forms.Label()
        Me.LabelDatf12 = New System.Windows.Forms.Label()
        Me.Label50 = New System.Windows.Forms.Label()
        Me.LabelDatf10 = New System.Windows.Forms.Label()
        Me.LabelDatf11 = New System.Windows.Forms.Label()
        Me.LabelDatf8 = New System.Windows.Forms.Label()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.LabelDatf7 = New System.Windows.Forms.Label()
        Me.LabelDatf9 = New System.Windows.Forms.Label()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.LabelDatf6 = New System.Windows.Forms.Label()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.LabelDatf24 = New System.Windows.Forms.Label()
        Me.LabelDatf23 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.LabelShape2 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.LabelShape1 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.LabelDatf17 = New System.Windows.Forms.Label()
        Me.LabelDatf3 = New System.Windows.Forms.Label()
        Me.LabelDatf2 = New System.Windows.Forms.Label()
        Me.LabelDatf1 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.LabelDatf22 = New System.Windows.Forms.Label()
        Me.LabelDatf4 = New System.Windows.Forms.Label()
        Me.LabelDatf18 = New System.Windows.Forms.Label()
        Me.LabelDatf5 = New System.Windows.Forms.Label()
        Me.LabelDatf19 = New System.Windows.Forms.Label()
        Me.LabelDatf21 = New System.Windows.Forms.Label()
        Me.LabelDatf20 = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.LabelDatf0 = New System.Windows.Forms.Label()
        Me.Label60 = New System.Windows.Forms.Label()
        Me.lblWarning = New System.Windows.Forms.Label()
        Me.Label52 = New System.Windows.Forms.Label()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.cboTitle = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cboMode = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ToolStrip1.SuspendLayout()
        Me.PanelResult.SuspendLayout()
        Me.PanelData.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        Me.ToolStrip1.BackColor = System.Drawing.SystemColors.Control
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnPrint, Me.btnPreview, Me.ToolStripSeparator1, Me.btnBefore, Me.btnNext, Me.btnClose})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(682, 25)
        Me.ToolStrip1.TabIndex = 6
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'btnPrint
        '
        Me.btnPrint.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnPrint.Image = CType(resources.GetObject("btnPrint.Image"), System.Drawing.Image)
        Me.btnPrint.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnPrint.Name = "btnPrint"
        Me.btnPrint.Size = New System.Drawing.Size(23, 22)
        Me.btnPrint.Text = "ToolStripButton1"
        '
        'btnPreview
        '
        Me.btnPreview.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnPreview.Image = CType(resources.GetObject("btnPreview.Image"), System.Drawing.Image)
        Me.btnPreview.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnPreview.Name = "btnPreview"
        Me.btnPreview.Size = New System.Drawing.Size(23, 22)
        Me.btnPreview.Text = "ToolStripButton2"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 25)
        '
        'btnBefore
        '
        Me.btnBefore.AutoSize = False
        Me.btnBefore.Image = CType(resources.GetObject("btnBefore.Image"), System.Drawing.Image)
        Me.btnBefore.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnBefore.Name = "btnBefore"
        Me.btnBefore.Size = New System.Drawing.Size(84, 22)
        Me.btnBefore.Text = "前のデータ"
        Me.btnBefore.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnNext
        '
        Me.btnNext.AutoSize = False
        Me.btnNext.Image = CType(resources.GetObject("btnNext.Image"), System.Drawing.Image)
        Me.btnNext.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnNext.Name = "btnNext"
        Me.btnNext.Size = New System.Drawing.Size(84, 22)
        Me.btnNext.Text = "次のデータ"
        Me.btnNext.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnClose
        '
        Me.btnClose.AutoSize = False
        Me.btnClose.Image = CType(resources.GetObject("btnClose.Image"), System.Drawing.Image)
        Me.btnClose.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(68, 22)
        Me.btnClose.Text = "閉じる"
        Me.btnClose.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblResf43
        '
        Me.lblResf43.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblResf43.Location = New System.Drawing.Point(204, 428)
        Me.lblResf43.Name = "lblResf43"
        Me.lblResf43.Size = New System.Drawing.Size(40, 16)
        Me.lblResf43.TabIndex = 107
        Me.lblResf43.Text = "43"
        Me.lblResf43.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'LinkShowGraph
        '
        Me.LinkShowGraph.AutoSize = True
        Me.LinkShowGraph.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.LinkShowGraph.LinkColor = System.Drawing.Color.DarkBlue
        Me.LinkShowGraph.Location = New System.Drawing.Point(16, 464)
        Me.LinkShowGraph.Name = "LinkShowGraph"
        Me.LinkShowGraph.Size = New System.Drawing.Size(75, 12)
        Me.LinkShowGraph.TabIndex = 95
        Me.LinkShowGraph.TabStop = True
        Me.LinkShowGraph.Text = "耐力線の表示"
        '
        'lblResf42
        '
        Me.lblResf42.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblResf42.Location = New System.Drawing.Point(96, 428)
        Me.lblResf42.Name = "lblResf42"
        Me.lblResf42.Size = New System.Drawing.Size(52, 16)
        Me.lblResf42.TabIndex = 106
        Me.lblResf42.Text = "42"
        Me.lblResf42.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label25.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label25.Location = New System.Drawing.Point(16, 68)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(57, 12)
        Me.Label25.TabIndex = 89
        Me.Label25.Text = "計算結果"
        '
        'lblResf41
        '
        Me.lblResf41.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblResf41.Location = New System.Drawing.Point(204, 408)
        Me.lblResf41.Name = "lblResf41"
        Me.lblResf41.Size = New System.Drawing.Size(40, 16)
        Me.lblResf41.TabIndex = 105
        Me.lblResf41.Text = "41"
        Me.lblResf41.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblResf40
        '
        Me.lblResf40.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblResf40.Location = New System.Drawing.Point(96, 408)
        Me.lblResf40.Name = "lblResf40"
        Me.lblResf40.Size = New System.Drawing.Size(52, 16)
        Me.lblResf40.TabIndex = 104
        Me.lblResf40.Text = "40"
        Me.lblResf40.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'PanelResult
        '
        Me.PanelResult.BackColor = System.Drawing.Color.FromArgb(CType(CType(212, Byte), Integer), CType(CType(212, Byte), Integer), CType(CType(212, Byte), Integer))
        Me.PanelResult.Controls.Add(Me.Label64)
        Me.PanelResult.Controls.Add(Me.Label72)
        Me.PanelResult.Controls.Add(Me.Label71)
        Me.PanelResult.Controls.Add(Me.Label70)
        Me.PanelResult.Controls.Add(Me.Label69)
        Me.PanelResult.Controls.Add(Me.Label68)
        Me.PanelResult.Controls.Add(Me.Label67)
        Me.PanelResult.Controls.Add(Me.Label66)
        Me.PanelResult.Controls.Add(Me.Label76)
        Me.PanelResult.Controls.Add(Me.Label75)
        Me.PanelResult.Controls.Add(Me.Label74)
        Me.PanelResult.Controls.Add(Me.Label73)
        Me.PanelResult.Controls.Add(Me.Label65)
        Me.PanelResult.Controls.Add(Me.LabelShyukyoku2)
        Me.PanelResult.Controls.Add(Me.LabelNd3)
        Me.PanelResult.Controls.Add(Me.LabelQa2)
        Me.PanelResult.Controls.Add(Me.Label41)
        Me.PanelResult.Controls.Add(Me.LabelShyukyoku1)
        Me.PanelResult.Controls.Add(Me.LabelQd2)
        Me.PanelResult.Controls.Add(Me.LabelMa2)
        Me.PanelResult.Controls.Add(Me.Label27)
        Me.PanelResult.Controls.Add(Me.LabelMa4)
        Me.PanelResult.Controls.Add(Me.lblResf31)
        Me.PanelResult.Controls.Add(Me.lblResf29)
        Me.PanelResult.Controls.Add(Me.LabelQa3)
        Me.PanelResult.Controls.Add(Me.lblResf34)
        Me.PanelResult.Controls.Add(Me.lblResf9)
        Me.PanelResult.Controls.Add(Me.lblResf35)
        Me.PanelResult.Controls.Add(Me.lblResf32)
        Me.PanelResult.Controls.Add(Me.lblResf39)
        Me.PanelResult.Controls.Add(Me.Label37)
        Me.PanelResult.Controls.Add(Me.LabelTanki1)
        Me.PanelResult.Controls.Add(Me.LabelMd3)
        Me.PanelResult.Controls.Add(Me.Label40)
        Me.PanelResult.Controls.Add(Me.LabelTanki2)
        Me.PanelResult.Controls.Add(Me.LabelQd4)
        Me.PanelResult.Controls.Add(Me.lblResf36)
        Me.PanelResult.Controls.Add(Me.lblResf37)
        Me.PanelResult.Controls.Add(Me.lblResf3)
        Me.PanelResult.Controls.Add(Me.LabelQa1)
        Me.PanelResult.Controls.Add(Me.LabelMa1)
        Me.PanelResult.Controls.Add(Me.LabelQa4)
        Me.PanelResult.Controls.Add(Me.lblResf30)
        Me.PanelResult.Controls.Add(Me.LabelPosY1)
        Me.PanelResult.Controls.Add(Me.lblPosX1)
        Me.PanelResult.Controls.Add(Me.lblResf4)
        Me.PanelResult.Controls.Add(Me.lblResf2)
        Me.PanelResult.Controls.Add(Me.lblResf1)
        Me.PanelResult.Controls.Add(Me.lblResf0)
        Me.PanelResult.Controls.Add(Me.lblResf5)
        Me.PanelResult.Controls.Add(Me.lblResf6)
        Me.PanelResult.Controls.Add(Me.lblResf8)
        Me.PanelResult.Controls.Add(Me.lblResf7)
        Me.PanelResult.Controls.Add(Me.lblResf11)
        Me.PanelResult.Controls.Add(Me.LabelNd1)
        Me.PanelResult.Controls.Add(Me.LabelMd1)
        Me.PanelResult.Controls.Add(Me.LabelQd1)
        Me.PanelResult.Controls.Add(Me.lblResf10)
        Me.PanelResult.Controls.Add(Me.lblResf38)
        Me.PanelResult.Controls.Add(Me.LabelNd2)
        Me.PanelResult.Controls.Add(Me.LabelMd2)
        Me.PanelResult.Controls.Add(Me.lblResf12)
        Me.PanelResult.Controls.Add(Me.lblResf14)
        Me.PanelResult.Controls.Add(Me.lblResf13)
        Me.PanelResult.Controls.Add(Me.lblResf33)
        Me.PanelResult.Controls.Add(Me.lblResf15)
        Me.PanelResult.Controls.Add(Me.lblResf16)
        Me.PanelResult.Controls.Add(Me.lblResf17)
        Me.PanelResult.Controls.Add(Me.lblResf18)
        Me.PanelResult.Controls.Add(Me.lblResf23)
        Me.PanelResult.Controls.Add(Me.lblResf24)
        Me.PanelResult.Controls.Add(Me.LabelMa3)
        Me.PanelResult.Controls.Add(Me.lblResf22)
        Me.PanelResult.Controls.Add(Me.lblResf19)
        Me.PanelResult.Controls.Add(Me.LabelQd3)
        Me.PanelResult.Controls.Add(Me.lblResf21)
        Me.PanelResult.Controls.Add(Me.lblResf20)
        Me.PanelResult.Controls.Add(Me.LabelNd4)
        Me.PanelResult.Controls.Add(Me.lblResf25)
        Me.PanelResult.Controls.Add(Me.lblResf26)
        Me.PanelResult.Controls.Add(Me.lblResf27)
        Me.PanelResult.Controls.Add(Me.lblResf28)
        Me.PanelResult.Location = New System.Drawing.Point(8, 96)
        Me.PanelResult.Name = "PanelResult"
        Me.PanelResult.Size = New System.Drawing.Size(376, 280)
        Me.PanelResult.TabIndex = 93
        '
        'Label64
        '
        Me.Label64.AutoSize = True
        Me.Label64.BackColor = System.Drawing.Color.Transparent
        Me.Label64.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label64.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label64.Location = New System.Drawing.Point(8, 232)
        Me.Label64.Name = "Label64"
        Me.Label64.Size = New System.Drawing.Size(43, 14)
        Me.Label64.TabIndex = 63
        Me.Label64.Text = "負荷重"
        '
        'Label72
        '
        Me.Label72.AutoSize = True
        Me.Label72.ForeColor = System.Drawing.Color.Gray
        Me.Label72.Location = New System.Drawing.Point(332, 258)
        Me.Label72.Name = "Label72"
        Me.Label72.Size = New System.Drawing.Size(19, 12)
        Me.Label72.TabIndex = 73
        Me.Label72.Text = "kN"
        '
        'Label71
        '
        Me.Label71.AutoSize = True
        Me.Label71.ForeColor = System.Drawing.Color.Gray
        Me.Label71.Location = New System.Drawing.Point(332, 218)
        Me.Label71.Name = "Label71"
        Me.Label71.Size = New System.Drawing.Size(19, 12)
        Me.Label71.TabIndex = 73
        Me.Label71.Text = "kN"
        '
        'Label70
        '
        Me.Label70.AutoSize = True
        Me.Label70.ForeColor = System.Drawing.Color.Gray
        Me.Label70.Location = New System.Drawing.Point(332, 194)
        Me.Label70.Name = "Label70"
        Me.Label70.Size = New System.Drawing.Size(19, 12)
        Me.Label70.TabIndex = 73
        Me.Label70.Text = "kN"
        '
        'Label69
        '
        Me.Label69.AutoSize = True
        Me.Label69.ForeColor = System.Drawing.Color.Gray
        Me.Label69.Location = New System.Drawing.Point(332, 154)
        Me.Label69.Name = "Label69"
        Me.Label69.Size = New System.Drawing.Size(19, 12)
        Me.Label69.TabIndex = 73
        Me.Label69.Text = "kN"
        '
        'Label68
        '
        Me.Label68.AutoSize = True
        Me.Label68.ForeColor = System.Drawing.Color.Gray
        Me.Label68.Location = New System.Drawing.Point(332, 130)
        Me.Label68.Name = "Label68"
        Me.Label68.Size = New System.Drawing.Size(19, 12)
        Me.Label68.TabIndex = 73
        Me.Label68.Text = "kN"
        '
        'Label67
        '
        Me.Label67.AutoSize = True
        Me.Label67.ForeColor = System.Drawing.Color.Gray
        Me.Label67.Location = New System.Drawing.Point(332, 90)
        Me.Label67.Name = "Label67"
        Me.Label67.Size = New System.Drawing.Size(19, 12)
        Me.Label67.TabIndex = 73
        Me.Label67.Text = "kN"
        '
        'Label66
        '
        Me.Label66.AutoSize = True
        Me.Label66.ForeColor = System.Drawing.Color.Gray
        Me.Label66.Location = New System.Drawing.Point(332, 66)
        Me.Label66.Name = "Label66"
        Me.Label66.Size = New System.Drawing.Size(19, 12)
        Me.Label66.TabIndex = 73
        Me.Label66.Text = "kN"
        '
        'Label76
        '
        Me.Label76.AutoSize = True
        Me.Label76.ForeColor = System.Drawing.Color.Gray
        Me.Label76.Location = New System.Drawing.Point(332, 238)
        Me.Label76.Name = "Label76"
        Me.Label76.Size = New System.Drawing.Size(34, 12)
        Me.Label76.TabIndex = 73
        Me.Label76.Text = "kN・m"
        '
        'Label75
        '
        Me.Label75.AutoSize = True
        Me.Label75.ForeColor = System.Drawing.Color.Gray
        Me.Label75.Location = New System.Drawing.Point(332, 174)
        Me.Label75.Name = "Label75"
        Me.Label75.Size = New System.Drawing.Size(34, 12)
        Me.Label75.TabIndex = 73
        Me.Label75.Text = "kN・m"
        '
        'Label74
        '
        Me.Label74.AutoSize = True
        Me.Label74.ForeColor = System.Drawing.Color.Gray
        Me.Label74.Location = New System.Drawing.Point(332, 110)
        Me.Label74.Name = "Label74"
        Me.Label74.Size = New System.Drawing.Size(34, 12)
        Me.Label74.TabIndex = 73
        Me.Label74.Text = "kN・m"
        '
        'Label73
        '
        Me.Label73.AutoSize = True
        Me.Label73.ForeColor = System.Drawing.Color.Gray
        Me.Label73.Location = New System.Drawing.Point(332, 46)
        Me.Label73.Name = "Label73"
        Me.Label73.Size = New System.Drawing.Size(34, 12)
        Me.Label73.TabIndex = 73
        Me.Label73.Text = "kN・m"
        '
        'Label65
        '
        Me.Label65.AutoSize = True
        Me.Label65.ForeColor = System.Drawing.Color.Gray
        Me.Label65.Location = New System.Drawing.Point(332, 26)
        Me.Label65.Name = "Label65"
        Me.Label65.Size = New System.Drawing.Size(19, 12)
        Me.Label65.TabIndex = 73
        Me.Label65.Text = "kN"
        '
        'LabelShyukyoku2
        '
        Me.LabelShyukyoku2.AutoSize = True
        Me.LabelShyukyoku2.BackColor = System.Drawing.Color.Transparent
        Me.LabelShyukyoku2.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelShyukyoku2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelShyukyoku2.Location = New System.Drawing.Point(8, 216)
        Me.LabelShyukyoku2.Name = "LabelShyukyoku2"
        Me.LabelShyukyoku2.Size = New System.Drawing.Size(43, 14)
        Me.LabelShyukyoku2.TabIndex = 72
        Me.LabelShyukyoku2.Text = "終局時"
        '
        'LabelNd3
        '
        Me.LabelNd3.AutoSize = True
        Me.LabelNd3.BackColor = System.Drawing.Color.Transparent
        Me.LabelNd3.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelNd3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelNd3.Location = New System.Drawing.Point(56, 152)
        Me.LabelNd3.Name = "LabelNd3"
        Me.LabelNd3.Size = New System.Drawing.Size(26, 14)
        Me.LabelNd3.TabIndex = 55
        Me.LabelNd3.Text = " Nd"
        '
        'LabelQa2
        '
        Me.LabelQa2.AutoSize = True
        Me.LabelQa2.BackColor = System.Drawing.Color.Transparent
        Me.LabelQa2.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelQa2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelQa2.Location = New System.Drawing.Point(56, 128)
        Me.LabelQa2.Name = "LabelQa2"
        Me.LabelQa2.Size = New System.Drawing.Size(26, 14)
        Me.LabelQa2.TabIndex = 50
        Me.LabelQa2.Text = " Qa"
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.BackColor = System.Drawing.Color.Transparent
        Me.Label41.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label41.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label41.Location = New System.Drawing.Point(8, 168)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(43, 14)
        Me.Label41.TabIndex = 71
        Me.Label41.Text = "正荷重"
        '
        'LabelShyukyoku1
        '
        Me.LabelShyukyoku1.AutoSize = True
        Me.LabelShyukyoku1.BackColor = System.Drawing.Color.Transparent
        Me.LabelShyukyoku1.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelShyukyoku1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelShyukyoku1.Location = New System.Drawing.Point(8, 152)
        Me.LabelShyukyoku1.Name = "LabelShyukyoku1"
        Me.LabelShyukyoku1.Size = New System.Drawing.Size(43, 14)
        Me.LabelShyukyoku1.TabIndex = 71
        Me.LabelShyukyoku1.Text = "終局時"
        '
        'LabelQd2
        '
        Me.LabelQd2.AutoSize = True
        Me.LabelQd2.BackColor = System.Drawing.Color.Transparent
        Me.LabelQd2.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelQd2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelQd2.Location = New System.Drawing.Point(88, 128)
        Me.LabelQd2.Name = "LabelQd2"
        Me.LabelQd2.Size = New System.Drawing.Size(27, 14)
        Me.LabelQd2.TabIndex = 47
        Me.LabelQd2.Text = " QS"
        '
        'LabelMa2
        '
        Me.LabelMa2.AutoSize = True
        Me.LabelMa2.BackColor = System.Drawing.Color.Transparent
        Me.LabelMa2.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelMa2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelMa2.Location = New System.Drawing.Point(56, 108)
        Me.LabelMa2.Name = "LabelMa2"
        Me.LabelMa2.Size = New System.Drawing.Size(26, 14)
        Me.LabelMa2.TabIndex = 42
        Me.LabelMa2.Text = " Ma"
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.BackColor = System.Drawing.Color.Transparent
        Me.Label27.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label27.Location = New System.Drawing.Point(88, 236)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(27, 14)
        Me.Label27.TabIndex = 6
        Me.Label27.Text = " Md"
        '
        'LabelMa4
        '
        Me.LabelMa4.AutoSize = True
        Me.LabelMa4.BackColor = System.Drawing.Color.Transparent
        Me.LabelMa4.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelMa4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelMa4.Location = New System.Drawing.Point(56, 236)
        Me.LabelMa4.Name = "LabelMa4"
        Me.LabelMa4.Size = New System.Drawing.Size(27, 14)
        Me.LabelMa4.TabIndex = 4
        Me.LabelMa4.Text = " Mu"
        '
        'lblResf31
        '
        Me.lblResf31.BackColor = System.Drawing.Color.White
        Me.lblResf31.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblResf31.Location = New System.Drawing.Point(228, 172)
        Me.lblResf31.Name = "lblResf31"
        Me.lblResf31.Size = New System.Drawing.Size(52, 16)
        Me.lblResf31.TabIndex = 18
        Me.lblResf31.Text = "31"
        Me.lblResf31.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblResf29
        '
        Me.lblResf29.BackColor = System.Drawing.Color.White
        Me.lblResf29.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblResf29.Location = New System.Drawing.Point(180, 256)
        Me.lblResf29.Name = "lblResf29"
        Me.lblResf29.Size = New System.Drawing.Size(40, 16)
        Me.lblResf29.TabIndex = 13
        Me.lblResf29.Text = "29"
        Me.lblResf29.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'LabelQa3
        '
        Me.LabelQa3.AutoSize = True
        Me.LabelQa3.BackColor = System.Drawing.Color.Transparent
        Me.LabelQa3.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelQa3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelQa3.Location = New System.Drawing.Point(56, 192)
        Me.LabelQa3.Name = "LabelQa3"
        Me.LabelQa3.Size = New System.Drawing.Size(27, 14)
        Me.LabelQa3.TabIndex = 5
        Me.LabelQa3.Text = " Qu"
        '
        'lblResf34
        '
        Me.lblResf34.BackColor = System.Drawing.Color.White
        Me.lblResf34.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblResf34.Location = New System.Drawing.Point(284, 192)
        Me.lblResf34.Name = "lblResf34"
        Me.lblResf34.Size = New System.Drawing.Size(40, 16)
        Me.lblResf34.TabIndex = 41
        Me.lblResf34.Text = "34"
        Me.lblResf34.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblResf9
        '
        Me.lblResf9.BackColor = System.Drawing.Color.White
        Me.lblResf9.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblResf9.Location = New System.Drawing.Point(180, 128)
        Me.lblResf9.Name = "lblResf9"
        Me.lblResf9.Size = New System.Drawing.Size(40, 16)
        Me.lblResf9.TabIndex = 32
        Me.lblResf9.Text = "9"
        Me.lblResf9.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblResf35
        '
        Me.lblResf35.BackColor = System.Drawing.Color.White
        Me.lblResf35.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblResf35.Location = New System.Drawing.Point(228, 216)
        Me.lblResf35.Name = "lblResf35"
        Me.lblResf35.Size = New System.Drawing.Size(96, 16)
        Me.lblResf35.TabIndex = 44
        Me.lblResf35.Text = "35"
        Me.lblResf35.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblResf32
        '
        Me.lblResf32.BackColor = System.Drawing.Color.White
        Me.lblResf32.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblResf32.Location = New System.Drawing.Point(284, 172)
        Me.lblResf32.Name = "lblResf32"
        Me.lblResf32.Size = New System.Drawing.Size(40, 16)
        Me.lblResf32.TabIndex = 20
        Me.lblResf32.Text = "32"
        Me.lblResf32.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblResf39
        '
        Me.lblResf39.BackColor = System.Drawing.Color.White
        Me.lblResf39.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblResf39.ForeColor = System.Drawing.Color.Black
        Me.lblResf39.Location = New System.Drawing.Point(284, 256)
        Me.lblResf39.Name = "lblResf39"
        Me.lblResf39.Size = New System.Drawing.Size(40, 16)
        Me.lblResf39.TabIndex = 57
        Me.lblResf39.Text = "39"
        Me.lblResf39.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.BackColor = System.Drawing.Color.Transparent
        Me.Label37.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label37.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label37.Location = New System.Drawing.Point(8, 40)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(43, 14)
        Me.Label37.TabIndex = 0
        Me.Label37.Text = "正荷重"
        '
        'LabelTanki1
        '
        Me.LabelTanki1.AutoSize = True
        Me.LabelTanki1.BackColor = System.Drawing.Color.Transparent
        Me.LabelTanki1.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelTanki1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelTanki1.Location = New System.Drawing.Point(8, 24)
        Me.LabelTanki1.Name = "LabelTanki1"
        Me.LabelTanki1.Size = New System.Drawing.Size(31, 14)
        Me.LabelTanki1.TabIndex = 0
        Me.LabelTanki1.Text = "短期"
        '
        'LabelMd3
        '
        Me.LabelMd3.AutoSize = True
        Me.LabelMd3.BackColor = System.Drawing.Color.Transparent
        Me.LabelMd3.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelMd3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelMd3.Location = New System.Drawing.Point(88, 172)
        Me.LabelMd3.Name = "LabelMd3"
        Me.LabelMd3.Size = New System.Drawing.Size(27, 14)
        Me.LabelMd3.TabIndex = 3
        Me.LabelMd3.Text = " Md"
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.BackColor = System.Drawing.Color.Transparent
        Me.Label40.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label40.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label40.Location = New System.Drawing.Point(8, 104)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(43, 14)
        Me.Label40.TabIndex = 63
        Me.Label40.Text = "負荷重"
        '
        'LabelTanki2
        '
        Me.LabelTanki2.AutoSize = True
        Me.LabelTanki2.BackColor = System.Drawing.Color.Transparent
        Me.LabelTanki2.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelTanki2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelTanki2.Location = New System.Drawing.Point(8, 88)
        Me.LabelTanki2.Name = "LabelTanki2"
        Me.LabelTanki2.Size = New System.Drawing.Size(31, 14)
        Me.LabelTanki2.TabIndex = 63
        Me.LabelTanki2.Text = "短期"
        '
        'LabelQd4
        '
        Me.LabelQd4.AutoSize = True
        Me.LabelQd4.BackColor = System.Drawing.Color.Transparent
        Me.LabelQd4.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelQd4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelQd4.Location = New System.Drawing.Point(88, 256)
        Me.LabelQd4.Name = "LabelQd4"
        Me.LabelQd4.Size = New System.Drawing.Size(27, 14)
        Me.LabelQd4.TabIndex = 10
        Me.LabelQd4.Text = " Qd"
        '
        'lblResf36
        '
        Me.lblResf36.BackColor = System.Drawing.Color.White
        Me.lblResf36.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblResf36.Location = New System.Drawing.Point(228, 236)
        Me.lblResf36.Name = "lblResf36"
        Me.lblResf36.Size = New System.Drawing.Size(52, 16)
        Me.lblResf36.TabIndex = 46
        Me.lblResf36.Text = "36"
        Me.lblResf36.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblResf37
        '
        Me.lblResf37.BackColor = System.Drawing.Color.White
        Me.lblResf37.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblResf37.Location = New System.Drawing.Point(284, 236)
        Me.lblResf37.Name = "lblResf37"
        Me.lblResf37.Size = New System.Drawing.Size(40, 16)
        Me.lblResf37.TabIndex = 52
        Me.lblResf37.Text = "37"
        Me.lblResf37.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblResf3
        '
        Me.lblResf3.BackColor = System.Drawing.Color.White
        Me.lblResf3.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblResf3.Location = New System.Drawing.Point(124, 64)
        Me.lblResf3.Name = "lblResf3"
        Me.lblResf3.Size = New System.Drawing.Size(52, 16)
        Me.lblResf3.TabIndex = 14
        Me.lblResf3.Text = "3"
        Me.lblResf3.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'LabelQa1
        '
        Me.LabelQa1.AutoSize = True
        Me.LabelQa1.BackColor = System.Drawing.Color.Transparent
        Me.LabelQa1.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelQa1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelQa1.Location = New System.Drawing.Point(56, 64)
        Me.LabelQa1.Name = "LabelQa1"
        Me.LabelQa1.Size = New System.Drawing.Size(26, 14)
        Me.LabelQa1.TabIndex = 21
        Me.LabelQa1.Text = " Qa"
        '
        'LabelMa1
        '
        Me.LabelMa1.AutoSize = True
        Me.LabelMa1.BackColor = System.Drawing.Color.Transparent
        Me.LabelMa1.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelMa1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelMa1.Location = New System.Drawing.Point(56, 44)
        Me.LabelMa1.Name = "LabelMa1"
        Me.LabelMa1.Size = New System.Drawing.Size(26, 14)
        Me.LabelMa1.TabIndex = 11
        Me.LabelMa1.Text = " Ma"
        '
        'LabelQa4
        '
        Me.LabelQa4.AutoSize = True
        Me.LabelQa4.BackColor = System.Drawing.Color.Transparent
        Me.LabelQa4.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelQa4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelQa4.Location = New System.Drawing.Point(56, 256)
        Me.LabelQa4.Name = "LabelQa4"
        Me.LabelQa4.Size = New System.Drawing.Size(27, 14)
        Me.LabelQa4.TabIndex = 65
        Me.LabelQa4.Text = " Qu"
        '
        'lblResf30
        '
        Me.lblResf30.BackColor = System.Drawing.Color.White
        Me.lblResf30.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblResf30.Location = New System.Drawing.Point(228, 152)
        Me.lblResf30.Name = "lblResf30"
        Me.lblResf30.Size = New System.Drawing.Size(96, 16)
        Me.lblResf30.TabIndex = 15
        Me.lblResf30.Text = "30"
        Me.lblResf30.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'LabelPosY1
        '
        Me.LabelPosY1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelPosY1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelPosY1.Location = New System.Drawing.Point(228, 4)
        Me.LabelPosY1.Name = "LabelPosY1"
        Me.LabelPosY1.Size = New System.Drawing.Size(96, 16)
        Me.LabelPosY1.TabIndex = 2
        Me.LabelPosY1.Text = "Y方向"
        Me.LabelPosY1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblPosX1
        '
        Me.lblPosX1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPosX1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPosX1.Location = New System.Drawing.Point(124, 4)
        Me.lblPosX1.Name = "lblPosX1"
        Me.lblPosX1.Size = New System.Drawing.Size(96, 16)
        Me.lblPosX1.TabIndex = 1
        Me.lblPosX1.Text = "X方向"
        Me.lblPosX1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblResf4
        '
        Me.lblResf4.BackColor = System.Drawing.Color.White
        Me.lblResf4.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblResf4.Location = New System.Drawing.Point(180, 64)
        Me.lblResf4.Name = "lblResf4"
        Me.lblResf4.Size = New System.Drawing.Size(40, 16)
        Me.lblResf4.TabIndex = 17
        Me.lblResf4.Text = "4"
        Me.lblResf4.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblResf2
        '
        Me.lblResf2.BackColor = System.Drawing.Color.White
        Me.lblResf2.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblResf2.Location = New System.Drawing.Point(180, 44)
        Me.lblResf2.Name = "lblResf2"
        Me.lblResf2.Size = New System.Drawing.Size(40, 16)
        Me.lblResf2.TabIndex = 10
        Me.lblResf2.Text = "2"
        Me.lblResf2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblResf1
        '
        Me.lblResf1.BackColor = System.Drawing.Color.White
        Me.lblResf1.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblResf1.Location = New System.Drawing.Point(124, 44)
        Me.lblResf1.Name = "lblResf1"
        Me.lblResf1.Size = New System.Drawing.Size(52, 16)
        Me.lblResf1.TabIndex = 12
        Me.lblResf1.Text = "1"
        Me.lblResf1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblResf0
        '
        Me.lblResf0.BackColor = System.Drawing.Color.White
        Me.lblResf0.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblResf0.Location = New System.Drawing.Point(124, 24)
        Me.lblResf0.Name = "lblResf0"
        Me.lblResf0.Size = New System.Drawing.Size(96, 16)
        Me.lblResf0.TabIndex = 9
        Me.lblResf0.Text = "0"
        Me.lblResf0.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblResf5
        '
        Me.lblResf5.BackColor = System.Drawing.Color.White
        Me.lblResf5.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblResf5.Location = New System.Drawing.Point(124, 88)
        Me.lblResf5.Name = "lblResf5"
        Me.lblResf5.Size = New System.Drawing.Size(96, 16)
        Me.lblResf5.TabIndex = 19
        Me.lblResf5.Text = "5"
        Me.lblResf5.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblResf6
        '
        Me.lblResf6.BackColor = System.Drawing.Color.White
        Me.lblResf6.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblResf6.Location = New System.Drawing.Point(124, 108)
        Me.lblResf6.Name = "lblResf6"
        Me.lblResf6.Size = New System.Drawing.Size(52, 16)
        Me.lblResf6.TabIndex = 28
        Me.lblResf6.Text = "6"
        Me.lblResf6.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblResf8
        '
        Me.lblResf8.BackColor = System.Drawing.Color.White
        Me.lblResf8.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblResf8.Location = New System.Drawing.Point(124, 128)
        Me.lblResf8.Name = "lblResf8"
        Me.lblResf8.Size = New System.Drawing.Size(52, 16)
        Me.lblResf8.TabIndex = 29
        Me.lblResf8.Text = "8"
        Me.lblResf8.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblResf7
        '
        Me.lblResf7.BackColor = System.Drawing.Color.White
        Me.lblResf7.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblResf7.Location = New System.Drawing.Point(180, 108)
        Me.lblResf7.Name = "lblResf7"
        Me.lblResf7.Size = New System.Drawing.Size(40, 16)
        Me.lblResf7.TabIndex = 31
        Me.lblResf7.Text = "7"
        Me.lblResf7.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblResf11
        '
        Me.lblResf11.BackColor = System.Drawing.Color.White
        Me.lblResf11.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblResf11.Location = New System.Drawing.Point(228, 44)
        Me.lblResf11.Name = "lblResf11"
        Me.lblResf11.Size = New System.Drawing.Size(52, 16)
        Me.lblResf11.TabIndex = 23
        Me.lblResf11.Text = "11"
        Me.lblResf11.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'LabelNd1
        '
        Me.LabelNd1.AutoSize = True
        Me.LabelNd1.BackColor = System.Drawing.Color.Transparent
        Me.LabelNd1.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelNd1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelNd1.Location = New System.Drawing.Point(56, 24)
        Me.LabelNd1.Name = "LabelNd1"
        Me.LabelNd1.Size = New System.Drawing.Size(26, 14)
        Me.LabelNd1.TabIndex = 8
        Me.LabelNd1.Text = " NS"
        '
        'LabelMd1
        '
        Me.LabelMd1.AutoSize = True
        Me.LabelMd1.BackColor = System.Drawing.Color.Transparent
        Me.LabelMd1.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelMd1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelMd1.Location = New System.Drawing.Point(88, 44)
        Me.LabelMd1.Name = "LabelMd1"
        Me.LabelMd1.Size = New System.Drawing.Size(27, 14)
        Me.LabelMd1.TabIndex = 16
        Me.LabelMd1.Text = " MS"
        '
        'LabelQd1
        '
        Me.LabelQd1.AutoSize = True
        Me.LabelQd1.BackColor = System.Drawing.Color.Transparent
        Me.LabelQd1.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelQd1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelQd1.Location = New System.Drawing.Point(88, 64)
        Me.LabelQd1.Name = "LabelQd1"
        Me.LabelQd1.Size = New System.Drawing.Size(27, 14)
        Me.LabelQd1.TabIndex = 24
        Me.LabelQd1.Text = " QS"
        '
        'lblResf10
        '
        Me.lblResf10.BackColor = System.Drawing.Color.White
        Me.lblResf10.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblResf10.Location = New System.Drawing.Point(228, 24)
        Me.lblResf10.Name = "lblResf10"
        Me.lblResf10.Size = New System.Drawing.Size(96, 16)
        Me.lblResf10.TabIndex = 22
        Me.lblResf10.Text = "10"
        Me.lblResf10.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblResf38
        '
        Me.lblResf38.BackColor = System.Drawing.Color.White
        Me.lblResf38.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblResf38.Location = New System.Drawing.Point(228, 256)
        Me.lblResf38.Name = "lblResf38"
        Me.lblResf38.Size = New System.Drawing.Size(52, 16)
        Me.lblResf38.TabIndex = 54
        Me.lblResf38.Text = "38"
        Me.lblResf38.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'LabelNd2
        '
        Me.LabelNd2.AutoSize = True
        Me.LabelNd2.BackColor = System.Drawing.Color.Transparent
        Me.LabelNd2.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelNd2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelNd2.Location = New System.Drawing.Point(56, 88)
        Me.LabelNd2.Name = "LabelNd2"
        Me.LabelNd2.Size = New System.Drawing.Size(26, 14)
        Me.LabelNd2.TabIndex = 34
        Me.LabelNd2.Text = " NS"
        '
        'LabelMd2
        '
        Me.LabelMd2.AutoSize = True
        Me.LabelMd2.BackColor = System.Drawing.Color.Transparent
        Me.LabelMd2.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelMd2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelMd2.Location = New System.Drawing.Point(88, 108)
        Me.LabelMd2.Name = "LabelMd2"
        Me.LabelMd2.Size = New System.Drawing.Size(27, 14)
        Me.LabelMd2.TabIndex = 37
        Me.LabelMd2.Text = " MS"
        '
        'lblResf12
        '
        Me.lblResf12.BackColor = System.Drawing.Color.White
        Me.lblResf12.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblResf12.Location = New System.Drawing.Point(284, 44)
        Me.lblResf12.Name = "lblResf12"
        Me.lblResf12.Size = New System.Drawing.Size(40, 16)
        Me.lblResf12.TabIndex = 35
        Me.lblResf12.Text = "12"
        Me.lblResf12.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblResf14
        '
        Me.lblResf14.BackColor = System.Drawing.Color.White
        Me.lblResf14.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblResf14.Location = New System.Drawing.Point(284, 64)
        Me.lblResf14.Name = "lblResf14"
        Me.lblResf14.Size = New System.Drawing.Size(40, 16)
        Me.lblResf14.TabIndex = 36
        Me.lblResf14.Text = "14"
        Me.lblResf14.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblResf13
        '
        Me.lblResf13.BackColor = System.Drawing.Color.White
        Me.lblResf13.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblResf13.Location = New System.Drawing.Point(228, 64)
        Me.lblResf13.Name = "lblResf13"
        Me.lblResf13.Size = New System.Drawing.Size(52, 16)
        Me.lblResf13.TabIndex = 38
        Me.lblResf13.Text = "13"
        Me.lblResf13.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblResf33
        '
        Me.lblResf33.BackColor = System.Drawing.Color.White
        Me.lblResf33.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblResf33.Location = New System.Drawing.Point(228, 192)
        Me.lblResf33.Name = "lblResf33"
        Me.lblResf33.Size = New System.Drawing.Size(52, 16)
        Me.lblResf33.TabIndex = 39
        Me.lblResf33.Text = "33"
        Me.lblResf33.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblResf15
        '
        Me.lblResf15.BackColor = System.Drawing.Color.White
        Me.lblResf15.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblResf15.Location = New System.Drawing.Point(228, 88)
        Me.lblResf15.Name = "lblResf15"
        Me.lblResf15.Size = New System.Drawing.Size(96, 16)
        Me.lblResf15.TabIndex = 40
        Me.lblResf15.Text = "15"
        Me.lblResf15.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblResf16
        '
        Me.lblResf16.BackColor = System.Drawing.Color.White
        Me.lblResf16.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblResf16.Location = New System.Drawing.Point(228, 108)
        Me.lblResf16.Name = "lblResf16"
        Me.lblResf16.Size = New System.Drawing.Size(52, 16)
        Me.lblResf16.TabIndex = 43
        Me.lblResf16.Text = "16"
        Me.lblResf16.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblResf17
        '
        Me.lblResf17.BackColor = System.Drawing.Color.White
        Me.lblResf17.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblResf17.Location = New System.Drawing.Point(284, 108)
        Me.lblResf17.Name = "lblResf17"
        Me.lblResf17.Size = New System.Drawing.Size(40, 16)
        Me.lblResf17.TabIndex = 45
        Me.lblResf17.Text = "17"
        Me.lblResf17.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblResf18
        '
        Me.lblResf18.BackColor = System.Drawing.Color.White
        Me.lblResf18.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblResf18.Location = New System.Drawing.Point(228, 128)
        Me.lblResf18.Name = "lblResf18"
        Me.lblResf18.Size = New System.Drawing.Size(52, 16)
        Me.lblResf18.TabIndex = 48
        Me.lblResf18.Text = "18"
        Me.lblResf18.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblResf23
        '
        Me.lblResf23.BackColor = System.Drawing.Color.White
        Me.lblResf23.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblResf23.Location = New System.Drawing.Point(124, 192)
        Me.lblResf23.Name = "lblResf23"
        Me.lblResf23.Size = New System.Drawing.Size(52, 16)
        Me.lblResf23.TabIndex = 58
        Me.lblResf23.Text = "23"
        Me.lblResf23.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblResf24
        '
        Me.lblResf24.BackColor = System.Drawing.Color.White
        Me.lblResf24.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblResf24.Location = New System.Drawing.Point(180, 192)
        Me.lblResf24.Name = "lblResf24"
        Me.lblResf24.Size = New System.Drawing.Size(40, 16)
        Me.lblResf24.TabIndex = 61
        Me.lblResf24.Text = "24"
        Me.lblResf24.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'LabelMa3
        '
        Me.LabelMa3.AutoSize = True
        Me.LabelMa3.BackColor = System.Drawing.Color.Transparent
        Me.LabelMa3.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelMa3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelMa3.Location = New System.Drawing.Point(56, 172)
        Me.LabelMa3.Name = "LabelMa3"
        Me.LabelMa3.Size = New System.Drawing.Size(27, 14)
        Me.LabelMa3.TabIndex = 60
        Me.LabelMa3.Text = " Mu"
        '
        'lblResf22
        '
        Me.lblResf22.BackColor = System.Drawing.Color.White
        Me.lblResf22.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblResf22.Location = New System.Drawing.Point(180, 172)
        Me.lblResf22.Name = "lblResf22"
        Me.lblResf22.Size = New System.Drawing.Size(40, 16)
        Me.lblResf22.TabIndex = 56
        Me.lblResf22.Text = "22"
        Me.lblResf22.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblResf19
        '
        Me.lblResf19.BackColor = System.Drawing.Color.White
        Me.lblResf19.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblResf19.Location = New System.Drawing.Point(284, 128)
        Me.lblResf19.Name = "lblResf19"
        Me.lblResf19.Size = New System.Drawing.Size(40, 16)
        Me.lblResf19.TabIndex = 51
        Me.lblResf19.Text = "19"
        Me.lblResf19.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'LabelQd3
        '
        Me.LabelQd3.AutoSize = True
        Me.LabelQd3.BackColor = System.Drawing.Color.Transparent
        Me.LabelQd3.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelQd3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelQd3.Location = New System.Drawing.Point(88, 192)
        Me.LabelQd3.Name = "LabelQd3"
        Me.LabelQd3.Size = New System.Drawing.Size(27, 14)
        Me.LabelQd3.TabIndex = 66
        Me.LabelQd3.Text = " Qd"
        '
        'lblResf21
        '
        Me.lblResf21.BackColor = System.Drawing.Color.White
        Me.lblResf21.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblResf21.Location = New System.Drawing.Point(124, 172)
        Me.lblResf21.Name = "lblResf21"
        Me.lblResf21.Size = New System.Drawing.Size(52, 16)
        Me.lblResf21.TabIndex = 53
        Me.lblResf21.Text = "21"
        Me.lblResf21.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblResf20
        '
        Me.lblResf20.BackColor = System.Drawing.Color.White
        Me.lblResf20.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblResf20.Location = New System.Drawing.Point(124, 152)
        Me.lblResf20.Name = "lblResf20"
        Me.lblResf20.Size = New System.Drawing.Size(96, 16)
        Me.lblResf20.TabIndex = 49
        Me.lblResf20.Text = "20"
        Me.lblResf20.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'LabelNd4
        '
        Me.LabelNd4.AutoSize = True
        Me.LabelNd4.BackColor = System.Drawing.Color.Transparent
        Me.LabelNd4.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelNd4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelNd4.Location = New System.Drawing.Point(56, 216)
        Me.LabelNd4.Name = "LabelNd4"
        Me.LabelNd4.Size = New System.Drawing.Size(26, 14)
        Me.LabelNd4.TabIndex = 69
        Me.LabelNd4.Text = " Nd"
        '
        'lblResf25
        '
        Me.lblResf25.BackColor = System.Drawing.Color.White
        Me.lblResf25.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblResf25.Location = New System.Drawing.Point(124, 216)
        Me.lblResf25.Name = "lblResf25"
        Me.lblResf25.Size = New System.Drawing.Size(96, 16)
        Me.lblResf25.TabIndex = 62
        Me.lblResf25.Text = "25"
        Me.lblResf25.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblResf26
        '
        Me.lblResf26.BackColor = System.Drawing.Color.White
        Me.lblResf26.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblResf26.Location = New System.Drawing.Point(124, 236)
        Me.lblResf26.Name = "lblResf26"
        Me.lblResf26.Size = New System.Drawing.Size(52, 16)
        Me.lblResf26.TabIndex = 67
        Me.lblResf26.Text = "26"
        Me.lblResf26.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblResf27
        '
        Me.lblResf27.BackColor = System.Drawing.Color.White
        Me.lblResf27.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblResf27.Location = New System.Drawing.Point(180, 236)
        Me.lblResf27.Name = "lblResf27"
        Me.lblResf27.Size = New System.Drawing.Size(40, 16)
        Me.lblResf27.TabIndex = 68
        Me.lblResf27.Text = "27"
        Me.lblResf27.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblResf28
        '
        Me.lblResf28.BackColor = System.Drawing.Color.White
        Me.lblResf28.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblResf28.Location = New System.Drawing.Point(124, 256)
        Me.lblResf28.Name = "lblResf28"
        Me.lblResf28.Size = New System.Drawing.Size(52, 16)
        Me.lblResf28.TabIndex = 70
        Me.lblResf28.Text = "28"
        Me.lblResf28.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label78
        '
        Me.Label78.AutoSize = True
        Me.Label78.ForeColor = System.Drawing.Color.Gray
        Me.Label78.Location = New System.Drawing.Point(248, 430)
        Me.Label78.Name = "Label78"
        Me.Label78.Size = New System.Drawing.Size(34, 12)
        Me.Label78.TabIndex = 96
        Me.Label78.Text = "kN・m"
        '
        'Label77
        '
        Me.Label77.AutoSize = True
        Me.Label77.ForeColor = System.Drawing.Color.Gray
        Me.Label77.Location = New System.Drawing.Point(248, 410)
        Me.Label77.Name = "Label77"
        Me.Label77.Size = New System.Drawing.Size(34, 12)
        Me.Label77.TabIndex = 98
        Me.Label77.Text = "kN・m"
        '
        'Label63
        '
        Me.Label63.AutoSize = True
        Me.Label63.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label63.Location = New System.Drawing.Point(156, 408)
        Me.Label63.Name = "Label63"
        Me.Label63.Size = New System.Drawing.Size(49, 14)
        Me.Label63.TabIndex = 103
        Me.Label63.Text = "α・Mp ="
        '
        'LabelCurData
        '
        Me.LabelCurData.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelCurData.Location = New System.Drawing.Point(612, 36)
        Me.LabelCurData.Name = "LabelCurData"
        Me.LabelCurData.Size = New System.Drawing.Size(68, 16)
        Me.LabelCurData.TabIndex = 88
        Me.LabelCurData.Text = "-"
        '
        'Label62
        '
        Me.Label62.AutoSize = True
        Me.Label62.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label62.Location = New System.Drawing.Point(156, 428)
        Me.Label62.Name = "Label62"
        Me.Label62.Size = New System.Drawing.Size(49, 14)
        Me.Label62.TabIndex = 102
        Me.Label62.Text = "α・Mp ="
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label39.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label39.Location = New System.Drawing.Point(400, 68)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(62, 12)
        Me.Label39.TabIndex = 92
        Me.Label39.Text = "基本データ"
        '
        'Label61
        '
        Me.Label61.AutoSize = True
        Me.Label61.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label61.Location = New System.Drawing.Point(64, 408)
        Me.Label61.Name = "Label61"
        Me.Label61.Size = New System.Drawing.Size(36, 14)
        Me.Label61.TabIndex = 101
        Me.Label61.Text = "Mu ="
        '
        'PanelData
        '
        Me.PanelData.Controls.Add(Me.Label36)
        Me.PanelData.Controls.Add(Me.LabelDatf35)
        Me.PanelData.Controls.Add(Me.LabelDatf34)
        Me.PanelData.Controls.Add(Me.Label31)
        Me.PanelData.Controls.Add(Me.Label18)
        Me.PanelData.Controls.Add(Me.LabelDatf33)
        Me.PanelData.Controls.Add(Me.LabelDatf32)
        Me.PanelData.Controls.Add(Me.Label34)
        Me.PanelData.Controls.Add(Me.Label30)
        Me.PanelData.Controls.Add(Me.Label29)
        Me.PanelData.Controls.Add(Me.Label24)
        Me.PanelData.Controls.Add(Me.LabelDatf31)
        Me.PanelData.Controls.Add(Me.Label23)
        Me.PanelData.Controls.Add(Me.Label15)
        Me.PanelData.Controls.Add(Me.LabelDatf30)
        Me.PanelData.Controls.Add(Me.Label10)
        Me.PanelData.Controls.Add(Me.Label7)
        Me.PanelData.Controls.Add(Me.Label59)
        Me.PanelData.Controls.Add(Me.Label58)
        Me.PanelData.Controls.Add(Me.Label57)
        Me.PanelData.Controls.Add(Me.Label56)
        Me.PanelData.Controls.Add(Me.Label33)
        Me.PanelData.Controls.Add(Me.Label55)
        Me.PanelData.Controls.Add(Me.Label32)
        Me.PanelData.Controls.Add(Me.Label54)
        Me.PanelData.Controls.Add(Me.LabelDatf29)
        Me.PanelData.Controls.Add(Me.Label53)
        Me.PanelData.Controls.Add(Me.Label6)
        Me.PanelData.Controls.Add(Me.LabelDatf28)
        Me.PanelData.Controls.Add(Me.Label51)
        Me.PanelData.Controls.Add(Me.LabelDatf27)
        Me.PanelData.Controls.Add(Me.LabelDatf16)
        Me.PanelData.Controls.Add(Me.LabelDatf15)
        Me.PanelData.Controls.Add(Me.LabelDatf14)
        Me.PanelData.Controls.Add(Me.LabelDatf13)
        Me.PanelData.Controls.Add(Me.LabelDatf26)
        Me.PanelData.Controls.Add(Me.LabelDatf25)
        Me.PanelData.Controls.Add(Me.LabelDatf12)
        Me.PanelData.Controls.Add(Me.Label50)
        Me.PanelData.Controls.Add(Me.LabelDatf10)
        Me.PanelData.Controls.Add(Me.LabelDatf11)
        Me.PanelData.Controls.Add(Me.LabelDatf8)
        Me.PanelData.Controls.Add(Me.Label49)
        Me.PanelData.Controls.Add(Me.LabelDatf7)
        Me.PanelData.Controls.Add(Me.LabelDatf9)
        Me.PanelData.Controls.Add(Me.Label48)
        Me.PanelData.Controls.Add(Me.LabelDatf6)
        Me.PanelData.Controls.Add(Me.Label47)
        Me.PanelData.Controls.Add(Me.Label5)
        Me.PanelData.Controls.Add(Me.Label46)
        Me.PanelData.Controls.Add(Me.Label45)
        Me.PanelData.Controls.Add(Me.Label44)
        Me.PanelData.Controls.Add(Me.Label3)
        Me.PanelData.Controls.Add(Me.Label43)
        Me.PanelData.Controls.Add(Me.Label42)
        Me.PanelData.Controls.Add(Me.LabelDatf24)
        Me.PanelData.Controls.Add(Me.LabelDatf23)
        Me.PanelData.Controls.Add(Me.Label12)
        Me.PanelData.Controls.Add(Me.Label4)
        Me.PanelData.Controls.Add(Me.Label11)
        Me.PanelData.Controls.Add(Me.LabelShape2)
        Me.PanelData.Controls.Add(Me.Label20)
        Me.PanelData.Controls.Add(Me.Label19)
        Me.PanelData.Controls.Add(Me.LabelShape1)
        Me.PanelData.Controls.Add(Me.Label16)
        Me.PanelData.Controls.Add(Me.Label17)
        Me.PanelData.Controls.Add(Me.Label13)
        Me.PanelData.Controls.Add(Me.Label14)
        Me.PanelData.Controls.Add(Me.LabelDatf17)
        Me.PanelData.Controls.Add(Me.LabelDatf3)
        Me.PanelData.Controls.Add(Me.LabelDatf2)
        Me.PanelData.Controls.Add(Me.LabelDatf1)
        Me.PanelData.Controls.Add(Me.Label22)
        Me.PanelData.Controls.Add(Me.Label9)
        Me.PanelData.Controls.Add(Me.Label8)
        Me.PanelData.Controls.Add(Me.Label26)
        Me.PanelData.Controls.Add(Me.LabelDatf22)
        Me.PanelData.Controls.Add(Me.LabelDatf4)
        Me.PanelData.Controls.Add(Me.LabelDatf18)
        Me.PanelData.Controls.Add(Me.LabelDatf5)
        Me.PanelData.Controls.Add(Me.LabelDatf19)
        Me.PanelData.Controls.Add(Me.LabelDatf21)
        Me.PanelData.Controls.Add(Me.LabelDatf20)
        Me.PanelData.Controls.Add(Me.Label28)
        Me.PanelData.Controls.Add(Me.LabelDatf0)
        Me.PanelData.Location = New System.Drawing.Point(392, 96)
        Me.PanelData.Name = "PanelData"
        Me.PanelData.Size = New System.Drawing.Size(284, 456)
        Me.PanelData.TabIndex = 94
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Location = New System.Drawing.Point(16, 306)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(89, 12)
        Me.Label36.TabIndex = 107
        Me.Label36.Text = "地震時応力割増"
        '
        'LabelDatf35
        '
        Me.LabelDatf35.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelDatf35.Location = New System.Drawing.Point(144, 304)
        Me.LabelDatf35.Name = "LabelDatf35"
        Me.LabelDatf35.Size = New System.Drawing.Size(44, 16)
        Me.LabelDatf35.TabIndex = 109
        Me.LabelDatf35.Text = "Datf35"
        Me.LabelDatf35.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'LabelDatf34
        '
        Me.LabelDatf34.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelDatf34.Location = New System.Drawing.Point(100, 304)
        Me.LabelDatf34.Name = "LabelDatf34"
        Me.LabelDatf34.Size = New System.Drawing.Size(44, 16)
        Me.LabelDatf34.TabIndex = 108
        Me.LabelDatf34.Text = "Datf34"
        Me.LabelDatf34.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label31.Location = New System.Drawing.Point(212, 68)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(29, 12)
        Me.Label31.TabIndex = 62
        Me.Label31.Text = "終局"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label18.Location = New System.Drawing.Point(128, 68)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(29, 12)
        Me.Label18.TabIndex = 11
        Me.Label18.Text = "短期"
        '
        'LabelDatf33
        '
        Me.LabelDatf33.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelDatf33.Location = New System.Drawing.Point(160, 432)
        Me.LabelDatf33.Name = "LabelDatf33"
        Me.LabelDatf33.Size = New System.Drawing.Size(44, 16)
        Me.LabelDatf33.TabIndex = 106
        Me.LabelDatf33.Text = "Datf33"
        '
        'LabelDatf32
        '
        Me.LabelDatf32.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelDatf32.Location = New System.Drawing.Point(62, 432)
        Me.LabelDatf32.Name = "LabelDatf32"
        Me.LabelDatf32.Size = New System.Drawing.Size(56, 16)
        Me.LabelDatf32.TabIndex = 65
        Me.LabelDatf32.Text = "Datf32"
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label34.Location = New System.Drawing.Point(16, 432)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(37, 13)
        Me.Label34.TabIndex = 105
        Me.Label34.Text = "Y方向"
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.Location = New System.Drawing.Point(16, 412)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(37, 13)
        Me.Label30.TabIndex = 104
        Me.Label30.Text = "X方向"
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label29.Location = New System.Drawing.Point(6, 328)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(81, 12)
        Me.Label29.TabIndex = 103
        Me.Label29.Text = "終局時の検定"
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.ForeColor = System.Drawing.Color.Gray
        Me.Label24.Location = New System.Drawing.Point(196, 270)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(74, 12)
        Me.Label24.TabIndex = 102
        Me.Label24.Text = "梁フェイス位置"
        '
        'LabelDatf31
        '
        Me.LabelDatf31.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelDatf31.Location = New System.Drawing.Point(158, 412)
        Me.LabelDatf31.Name = "LabelDatf31"
        Me.LabelDatf31.Size = New System.Drawing.Size(44, 16)
        Me.LabelDatf31.TabIndex = 99
        Me.LabelDatf31.Text = "Datf31"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.ForeColor = System.Drawing.Color.Gray
        Me.Label23.Location = New System.Drawing.Point(196, 254)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(53, 12)
        Me.Label23.TabIndex = 101
        Me.Label23.Text = "節点位置"
        '
        'Label15
        '
        Me.Label15.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(144, 188)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(44, 16)
        Me.Label15.TabIndex = 100
        Me.Label15.Text = "-"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'LabelDatf30
        '
        Me.LabelDatf30.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelDatf30.Location = New System.Drawing.Point(62, 412)
        Me.LabelDatf30.Name = "LabelDatf30"
        Me.LabelDatf30.Size = New System.Drawing.Size(56, 16)
        Me.LabelDatf30.TabIndex = 98
        Me.LabelDatf30.Text = "Datf30"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.ForeColor = System.Drawing.Color.Gray
        Me.Label10.Location = New System.Drawing.Point(48, 238)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(19, 12)
        Me.Label10.TabIndex = 97
        Me.Label10.Text = "kN"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(16, 236)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(22, 14)
        Me.Label7.TabIndex = 96
        Me.Label7.Text = "NE"
        '
        'Label59
        '
        Me.Label59.AutoSize = True
        Me.Label59.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label59.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label59.Location = New System.Drawing.Point(236, 84)
        Me.Label59.Name = "Label59"
        Me.Label59.Size = New System.Drawing.Size(37, 13)
        Me.Label59.TabIndex = 95
        Me.Label59.Text = "Y方向"
        '
        'Label58
        '
        Me.Label58.AutoSize = True
        Me.Label58.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label58.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label58.Location = New System.Drawing.Point(192, 84)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(37, 13)
        Me.Label58.TabIndex = 94
        Me.Label58.Text = "X方向"
        '
        'Label57
        '
        Me.Label57.AutoSize = True
        Me.Label57.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label57.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label57.Location = New System.Drawing.Point(148, 84)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(37, 13)
        Me.Label57.TabIndex = 93
        Me.Label57.Text = "Y方向"
        '
        'Label56
        '
        Me.Label56.AutoSize = True
        Me.Label56.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label56.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label56.Location = New System.Drawing.Point(104, 84)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(37, 13)
        Me.Label56.TabIndex = 92
        Me.Label56.Text = "X方向"
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label33.Location = New System.Drawing.Point(126, 432)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(27, 14)
        Me.Label33.TabIndex = 64
        Me.Label33.Text = "α ="
        '
        'Label55
        '
        Me.Label55.AutoSize = True
        Me.Label55.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label55.Location = New System.Drawing.Point(126, 368)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(26, 14)
        Me.Label55.TabIndex = 90
        Me.Label55.Text = "γ ="
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label32.Location = New System.Drawing.Point(126, 412)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(27, 14)
        Me.Label32.TabIndex = 63
        Me.Label32.Text = "α ="
        '
        'Label54
        '
        Me.Label54.AutoSize = True
        Me.Label54.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label54.Location = New System.Drawing.Point(16, 368)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(37, 13)
        Me.Label54.TabIndex = 88
        Me.Label54.Text = "Y方向"
        '
        'LabelDatf29
        '
        Me.LabelDatf29.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelDatf29.Location = New System.Drawing.Point(158, 368)
        Me.LabelDatf29.Name = "LabelDatf29"
        Me.LabelDatf29.Size = New System.Drawing.Size(44, 16)
        Me.LabelDatf29.TabIndex = 87
        Me.LabelDatf29.Text = "Datf29"
        '
        'Label53
        '
        Me.Label53.AutoSize = True
        Me.Label53.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label53.Location = New System.Drawing.Point(126, 348)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(26, 14)
        Me.Label53.TabIndex = 86
        Me.Label53.Text = "γ ="
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label6.Location = New System.Drawing.Point(6, 392)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(133, 12)
        Me.Label6.TabIndex = 83
        Me.Label6.Text = "保有耐力接合部の判定"
        '
        'LabelDatf28
        '
        Me.LabelDatf28.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelDatf28.Location = New System.Drawing.Point(62, 368)
        Me.LabelDatf28.Name = "LabelDatf28"
        Me.LabelDatf28.Size = New System.Drawing.Size(56, 16)
        Me.LabelDatf28.TabIndex = 85
        Me.LabelDatf28.Text = "Datf28"
        '
        'Label51
        '
        Me.Label51.AutoSize = True
        Me.Label51.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label51.Location = New System.Drawing.Point(16, 348)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(37, 13)
        Me.Label51.TabIndex = 84
        Me.Label51.Text = "X方向"
        '
        'LabelDatf27
        '
        Me.LabelDatf27.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelDatf27.Location = New System.Drawing.Point(158, 348)
        Me.LabelDatf27.Name = "LabelDatf27"
        Me.LabelDatf27.Size = New System.Drawing.Size(44, 16)
        Me.LabelDatf27.TabIndex = 82
        Me.LabelDatf27.Text = "Datf27"
        '
        'LabelDatf16
        '
        Me.LabelDatf16.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelDatf16.Location = New System.Drawing.Point(100, 236)
        Me.LabelDatf16.Name = "LabelDatf16"
        Me.LabelDatf16.Size = New System.Drawing.Size(44, 16)
        Me.LabelDatf16.TabIndex = 51
        Me.LabelDatf16.Text = "Datf16"
        Me.LabelDatf16.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'LabelDatf15
        '
        Me.LabelDatf15.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelDatf15.Location = New System.Drawing.Point(100, 220)
        Me.LabelDatf15.Name = "LabelDatf15"
        Me.LabelDatf15.Size = New System.Drawing.Size(44, 16)
        Me.LabelDatf15.TabIndex = 50
        Me.LabelDatf15.Text = "Datf15"
        Me.LabelDatf15.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'LabelDatf14
        '
        Me.LabelDatf14.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelDatf14.Location = New System.Drawing.Point(100, 204)
        Me.LabelDatf14.Name = "LabelDatf14"
        Me.LabelDatf14.Size = New System.Drawing.Size(44, 16)
        Me.LabelDatf14.TabIndex = 41
        Me.LabelDatf14.Text = "Datf14"
        Me.LabelDatf14.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'LabelDatf13
        '
        Me.LabelDatf13.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelDatf13.Location = New System.Drawing.Point(100, 188)
        Me.LabelDatf13.Name = "LabelDatf13"
        Me.LabelDatf13.Size = New System.Drawing.Size(44, 16)
        Me.LabelDatf13.TabIndex = 39
        Me.LabelDatf13.Text = "Datf13"
        Me.LabelDatf13.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'LabelDatf26
        '
        Me.LabelDatf26.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelDatf26.Location = New System.Drawing.Point(62, 348)
        Me.LabelDatf26.Name = "LabelDatf26"
        Me.LabelDatf26.Size = New System.Drawing.Size(56, 16)
        Me.LabelDatf26.TabIndex = 81
        Me.LabelDatf26.Text = "Datf26"
        '
        'LabelDatf25
        '
        Me.LabelDatf25.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelDatf25.Location = New System.Drawing.Point(144, 284)
        Me.LabelDatf25.Name = "LabelDatf25"
        Me.LabelDatf25.Size = New System.Drawing.Size(44, 16)
        Me.LabelDatf25.TabIndex = 80
        Me.LabelDatf25.Text = "Datf25"
        Me.LabelDatf25.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'LabelDatf12
        '
        Me.LabelDatf12.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelDatf12.Location = New System.Drawing.Point(232, 136)
        Me.LabelDatf12.Name = "LabelDatf12"
        Me.LabelDatf12.Size = New System.Drawing.Size(44, 16)
        Me.LabelDatf12.TabIndex = 40
        Me.LabelDatf12.Text = "Datf12"
        Me.LabelDatf12.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label50
        '
        Me.Label50.AutoSize = True
        Me.Label50.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label50.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label50.Location = New System.Drawing.Point(148, 168)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(37, 13)
        Me.Label50.TabIndex = 79
        Me.Label50.Text = "Y方向"
        '
        'LabelDatf10
        '
        Me.LabelDatf10.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelDatf10.Location = New System.Drawing.Point(232, 104)
        Me.LabelDatf10.Name = "LabelDatf10"
        Me.LabelDatf10.Size = New System.Drawing.Size(44, 16)
        Me.LabelDatf10.TabIndex = 35
        Me.LabelDatf10.Text = "Datf10"
        Me.LabelDatf10.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'LabelDatf11
        '
        Me.LabelDatf11.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelDatf11.Location = New System.Drawing.Point(232, 120)
        Me.LabelDatf11.Name = "LabelDatf11"
        Me.LabelDatf11.Size = New System.Drawing.Size(44, 16)
        Me.LabelDatf11.TabIndex = 38
        Me.LabelDatf11.Text = "Datf11"
        Me.LabelDatf11.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'LabelDatf8
        '
        Me.LabelDatf8.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelDatf8.Location = New System.Drawing.Point(188, 120)
        Me.LabelDatf8.Name = "LabelDatf8"
        Me.LabelDatf8.Size = New System.Drawing.Size(44, 16)
        Me.LabelDatf8.TabIndex = 34
        Me.LabelDatf8.Text = "Datf8"
        Me.LabelDatf8.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label49
        '
        Me.Label49.AutoSize = True
        Me.Label49.ForeColor = System.Drawing.Color.Gray
        Me.Label49.Location = New System.Drawing.Point(48, 286)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(19, 12)
        Me.Label49.TabIndex = 78
        Me.Label49.Text = "kN"
        '
        'LabelDatf7
        '
        Me.LabelDatf7.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelDatf7.Location = New System.Drawing.Point(188, 104)
        Me.LabelDatf7.Name = "LabelDatf7"
        Me.LabelDatf7.Size = New System.Drawing.Size(44, 16)
        Me.LabelDatf7.TabIndex = 32
        Me.LabelDatf7.Text = "Datf7"
        Me.LabelDatf7.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'LabelDatf9
        '
        Me.LabelDatf9.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelDatf9.Location = New System.Drawing.Point(188, 136)
        Me.LabelDatf9.Name = "LabelDatf9"
        Me.LabelDatf9.Size = New System.Drawing.Size(44, 16)
        Me.LabelDatf9.TabIndex = 33
        Me.LabelDatf9.Text = "Datf9"
        Me.LabelDatf9.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label48
        '
        Me.Label48.AutoSize = True
        Me.Label48.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label48.Location = New System.Drawing.Point(16, 284)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(23, 14)
        Me.Label48.TabIndex = 77
        Me.Label48.Text = "QE"
        '
        'LabelDatf6
        '
        Me.LabelDatf6.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelDatf6.Location = New System.Drawing.Point(144, 136)
        Me.LabelDatf6.Name = "LabelDatf6"
        Me.LabelDatf6.Size = New System.Drawing.Size(44, 16)
        Me.LabelDatf6.TabIndex = 29
        Me.LabelDatf6.Text = "Datf6"
        Me.LabelDatf6.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label47.Location = New System.Drawing.Point(16, 268)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(30, 14)
        Me.Label47.TabIndex = 76
        Me.Label47.Text = "ME ’"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.ForeColor = System.Drawing.Color.Gray
        Me.Label5.Location = New System.Drawing.Point(48, 254)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(33, 12)
        Me.Label5.TabIndex = 59
        Me.Label5.Text = "kN･m"
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label46.Location = New System.Drawing.Point(16, 252)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(23, 14)
        Me.Label46.TabIndex = 75
        Me.Label46.Text = "ME"
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label45.Location = New System.Drawing.Point(16, 220)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(22, 14)
        Me.Label45.TabIndex = 74
        Me.Label45.Text = "QL"
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label44.Location = New System.Drawing.Point(16, 204)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(22, 14)
        Me.Label44.TabIndex = 73
        Me.Label44.Text = "ML"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(104, 168)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(37, 13)
        Me.Label3.TabIndex = 72
        Me.Label3.Text = "X方向"
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label43.Location = New System.Drawing.Point(16, 188)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(21, 14)
        Me.Label43.TabIndex = 71
        Me.Label43.Text = "NL"
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label42.Location = New System.Drawing.Point(8, 164)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(57, 12)
        Me.Label42.TabIndex = 70
        Me.Label42.Text = "設計応力"
        '
        'LabelDatf24
        '
        Me.LabelDatf24.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelDatf24.Location = New System.Drawing.Point(144, 268)
        Me.LabelDatf24.Name = "LabelDatf24"
        Me.LabelDatf24.Size = New System.Drawing.Size(44, 16)
        Me.LabelDatf24.TabIndex = 14
        Me.LabelDatf24.Text = "Datf24"
        Me.LabelDatf24.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'LabelDatf23
        '
        Me.LabelDatf23.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelDatf23.Location = New System.Drawing.Point(144, 252)
        Me.LabelDatf23.Name = "LabelDatf23"
        Me.LabelDatf23.Size = New System.Drawing.Size(44, 16)
        Me.LabelDatf23.TabIndex = 12
        Me.LabelDatf23.Text = "Datf23"
        Me.LabelDatf23.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.ForeColor = System.Drawing.Color.Gray
        Me.Label12.Location = New System.Drawing.Point(48, 270)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(33, 12)
        Me.Label12.TabIndex = 4
        Me.Label12.Text = "kN･m"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label4.Location = New System.Drawing.Point(8, 48)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(94, 12)
        Me.Label4.TabIndex = 58
        Me.Label4.Text = "露出柱脚の耐力"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(100, 48)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(109, 12)
        Me.Label11.TabIndex = 3
        Me.Label11.Text = "( 露出柱脚リスト番号"
        '
        'LabelShape2
        '
        Me.LabelShape2.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelShape2.Location = New System.Drawing.Point(72, 24)
        Me.LabelShape2.Name = "LabelShape2"
        Me.LabelShape2.Size = New System.Drawing.Size(200, 16)
        Me.LabelShape2.TabIndex = 2
        Me.LabelShape2.Text = "Shape2"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.Location = New System.Drawing.Point(16, 104)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(37, 14)
        Me.Label20.TabIndex = 13
        Me.Label20.Text = "Nmax"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.Location = New System.Drawing.Point(16, 120)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(34, 14)
        Me.Label19.TabIndex = 7
        Me.Label19.Text = "Nmin"
        '
        'LabelShape1
        '
        Me.LabelShape1.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelShape1.Location = New System.Drawing.Point(72, 6)
        Me.LabelShape1.Name = "LabelShape1"
        Me.LabelShape1.Size = New System.Drawing.Size(200, 16)
        Me.LabelShape1.TabIndex = 1
        Me.LabelShape1.Text = "Shape1"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.ForeColor = System.Drawing.Color.Gray
        Me.Label16.Location = New System.Drawing.Point(48, 206)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(33, 12)
        Me.Label16.TabIndex = 43
        Me.Label16.Text = "kN･m"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.ForeColor = System.Drawing.Color.Gray
        Me.Label17.Location = New System.Drawing.Point(56, 122)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(19, 12)
        Me.Label17.TabIndex = 27
        Me.Label17.Text = "kN"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.ForeColor = System.Drawing.Color.Gray
        Me.Label13.Location = New System.Drawing.Point(56, 106)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(19, 12)
        Me.Label13.TabIndex = 23
        Me.Label13.Text = "kN"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(240, 48)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(9, 12)
        Me.Label14.TabIndex = 5
        Me.Label14.Text = ")"
        '
        'LabelDatf17
        '
        Me.LabelDatf17.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelDatf17.Location = New System.Drawing.Point(100, 252)
        Me.LabelDatf17.Name = "LabelDatf17"
        Me.LabelDatf17.Size = New System.Drawing.Size(44, 16)
        Me.LabelDatf17.TabIndex = 54
        Me.LabelDatf17.Text = "Datf17"
        Me.LabelDatf17.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'LabelDatf3
        '
        Me.LabelDatf3.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelDatf3.Location = New System.Drawing.Point(100, 136)
        Me.LabelDatf3.Name = "LabelDatf3"
        Me.LabelDatf3.Size = New System.Drawing.Size(44, 16)
        Me.LabelDatf3.TabIndex = 24
        Me.LabelDatf3.Text = "Datf3"
        Me.LabelDatf3.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'LabelDatf2
        '
        Me.LabelDatf2.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelDatf2.Location = New System.Drawing.Point(100, 120)
        Me.LabelDatf2.Name = "LabelDatf2"
        Me.LabelDatf2.Size = New System.Drawing.Size(44, 16)
        Me.LabelDatf2.TabIndex = 9
        Me.LabelDatf2.Text = "Datf2"
        Me.LabelDatf2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'LabelDatf1
        '
        Me.LabelDatf1.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelDatf1.Location = New System.Drawing.Point(100, 104)
        Me.LabelDatf1.Name = "LabelDatf1"
        Me.LabelDatf1.Size = New System.Drawing.Size(44, 16)
        Me.LabelDatf1.TabIndex = 8
        Me.LabelDatf1.Text = "Datf1"
        Me.LabelDatf1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.ForeColor = System.Drawing.Color.Gray
        Me.Label22.Location = New System.Drawing.Point(48, 190)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(19, 12)
        Me.Label22.TabIndex = 53
        Me.Label22.Text = "kN"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.ForeColor = System.Drawing.Color.Gray
        Me.Label9.Location = New System.Drawing.Point(56, 138)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(33, 12)
        Me.Label9.TabIndex = 37
        Me.Label9.Text = "kN･m"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.ForeColor = System.Drawing.Color.Gray
        Me.Label8.Location = New System.Drawing.Point(48, 222)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(19, 12)
        Me.Label8.TabIndex = 49
        Me.Label8.Text = "kN"
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.Location = New System.Drawing.Point(16, 136)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(38, 14)
        Me.Label26.TabIndex = 15
        Me.Label26.Text = "Mmax"
        '
        'LabelDatf22
        '
        Me.LabelDatf22.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelDatf22.Location = New System.Drawing.Point(144, 236)
        Me.LabelDatf22.Name = "LabelDatf22"
        Me.LabelDatf22.Size = New System.Drawing.Size(44, 16)
        Me.LabelDatf22.TabIndex = 47
        Me.LabelDatf22.Text = "Datf22"
        Me.LabelDatf22.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'LabelDatf4
        '
        Me.LabelDatf4.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelDatf4.Location = New System.Drawing.Point(144, 104)
        Me.LabelDatf4.Name = "LabelDatf4"
        Me.LabelDatf4.Size = New System.Drawing.Size(44, 16)
        Me.LabelDatf4.TabIndex = 25
        Me.LabelDatf4.Text = "Datf4"
        Me.LabelDatf4.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'LabelDatf18
        '
        Me.LabelDatf18.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelDatf18.Location = New System.Drawing.Point(100, 268)
        Me.LabelDatf18.Name = "LabelDatf18"
        Me.LabelDatf18.Size = New System.Drawing.Size(44, 16)
        Me.LabelDatf18.TabIndex = 55
        Me.LabelDatf18.Text = "Datf18"
        Me.LabelDatf18.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'LabelDatf5
        '
        Me.LabelDatf5.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelDatf5.Location = New System.Drawing.Point(144, 120)
        Me.LabelDatf5.Name = "LabelDatf5"
        Me.LabelDatf5.Size = New System.Drawing.Size(44, 16)
        Me.LabelDatf5.TabIndex = 28
        Me.LabelDatf5.Text = "Datf5"
        Me.LabelDatf5.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'LabelDatf19
        '
        Me.LabelDatf19.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelDatf19.Location = New System.Drawing.Point(100, 284)
        Me.LabelDatf19.Name = "LabelDatf19"
        Me.LabelDatf19.Size = New System.Drawing.Size(44, 16)
        Me.LabelDatf19.TabIndex = 44
        Me.LabelDatf19.Text = "Datf19"
        Me.LabelDatf19.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'LabelDatf21
        '
        Me.LabelDatf21.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelDatf21.Location = New System.Drawing.Point(144, 220)
        Me.LabelDatf21.Name = "LabelDatf21"
        Me.LabelDatf21.Size = New System.Drawing.Size(44, 16)
        Me.LabelDatf21.TabIndex = 45
        Me.LabelDatf21.Text = "Datf21"
        Me.LabelDatf21.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'LabelDatf20
        '
        Me.LabelDatf20.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelDatf20.Location = New System.Drawing.Point(144, 204)
        Me.LabelDatf20.Name = "LabelDatf20"
        Me.LabelDatf20.Size = New System.Drawing.Size(44, 16)
        Me.LabelDatf20.TabIndex = 46
        Me.LabelDatf20.Text = "Datf20"
        Me.LabelDatf20.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(8, 8)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(53, 12)
        Me.Label28.TabIndex = 0
        Me.Label28.Text = "断面形状"
        '
        'LabelDatf0
        '
        Me.LabelDatf0.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelDatf0.Location = New System.Drawing.Point(212, 46)
        Me.LabelDatf0.Name = "LabelDatf0"
        Me.LabelDatf0.Size = New System.Drawing.Size(28, 16)
        Me.LabelDatf0.TabIndex = 6
        Me.LabelDatf0.Text = "Datf0"
        '
        'Label60
        '
        Me.Label60.AutoSize = True
        Me.Label60.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label60.Location = New System.Drawing.Point(64, 428)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(36, 14)
        Me.Label60.TabIndex = 100
        Me.Label60.Text = "Mu ="
        '
        'lblWarning
        '
        Me.lblWarning.Location = New System.Drawing.Point(120, 68)
        Me.lblWarning.Name = "lblWarning"
        Me.lblWarning.Size = New System.Drawing.Size(264, 16)
        Me.lblWarning.TabIndex = 91
        Me.lblWarning.Text = "なし"
        '
        'Label52
        '
        Me.Label52.AutoSize = True
        Me.Label52.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label52.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label52.Location = New System.Drawing.Point(24, 428)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(37, 13)
        Me.Label52.TabIndex = 99
        Me.Label52.Text = "Y方向"
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Location = New System.Drawing.Point(76, 68)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(39, 12)
        Me.Label38.TabIndex = 90
        Me.Label38.Text = "警告 ："
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label21.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label21.Location = New System.Drawing.Point(16, 388)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(133, 12)
        Me.Label21.TabIndex = 97
        Me.Label21.Text = "保有耐力接合部の判定"
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label35.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label35.Location = New System.Drawing.Point(24, 408)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(37, 13)
        Me.Label35.TabIndex = 83
        Me.Label35.Text = "X方向"
        '
        'cboTitle
        '
        Me.cboTitle.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTitle.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboTitle.Location = New System.Drawing.Point(400, 32)
        Me.cboTitle.Name = "cboTitle"
        Me.cboTitle.Size = New System.Drawing.Size(200, 22)
        Me.cboTitle.TabIndex = 87
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(300, 36)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(90, 12)
        Me.Label2.TabIndex = 86
        Me.Label2.Text = "表示している部材"
        '
        'cboMode
        '
        Me.cboMode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboMode.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboMode.Items.AddRange(New Object() {"出力指定がある全部材", "ＮＧ部材のみ"})
        Me.cboMode.Location = New System.Drawing.Point(132, 32)
        Me.cboMode.Name = "cboMode"
        Me.cboMode.Size = New System.Drawing.Size(144, 22)
        Me.cboMode.TabIndex = 85
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(16, 36)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(106, 12)
        Me.Label1.TabIndex = 84
        Me.Label1.Text = "表示する部材の種類"
        '
        'frmBaseS
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(682, 554)
        Me.Controls.Add(Me.lblResf43)
        Me.Controls.Add(Me.LinkShowGraph)
        Me.Controls.Add(Me.lblResf42)
        Me.Controls.Add(Me.Label25)
        Me.Controls.Add(Me.lblResf41)
        Me.Controls.Add(Me.lblResf40)
        Me.Controls.Add(Me.PanelResult)
        Me.Controls.Add(Me.Label78)
        Me.Controls.Add(Me.Label77)
        Me.Controls.Add(Me.Label63)
        Me.Controls.Add(Me.LabelCurData)
        Me.Controls.Add(Me.Label62)
        Me.Controls.Add(Me.Label39)
        Me.Controls.Add(Me.Label61)
        Me.Controls.Add(Me.PanelData)
        Me.Controls.Add(Me.Label60)
        Me.Controls.Add(Me.lblWarning)
        Me.Controls.Add(Me.Label52)
        Me.Controls.Add(Me.Label38)
        Me.Controls.Add(Me.Label21)
        Me.Controls.Add(Me.Label35)
        Me.Controls.Add(Me.cboTitle)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.cboMode)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmBaseS"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "露出柱脚の設計"
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.PanelResult.ResumeLayout(False)
        Me.PanelResult.PerformLayout()
        Me.PanelData.ResumeLayout(False)
        Me.PanelData.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
