Partial Class frmColSRC
    Inherits System.Windows.Forms.Form

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmColSRC))
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip
        Me.btnPrint = New System.Windows.Forms.ToolStripButton
        Me.btnPreview = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.btnBefore = New System.Windows.Forms.ToolStripButton
        Me.btnNext = New System.Windows.Forms.ToolStripButton
        Me.btnClose = New System.Windows.Forms.ToolStripButton
        Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument
        Me.PrintDialog1 = New System.Windows.Forms.PrintDialog
        Me.btnSection = New System.Windows.Forms.Button
        Me.LabelCurData = New System.Windows.Forms.Label
        Me.Label39 = New System.Windows.Forms.Label
        Me.PanelData = New System.Windows.Forms.Panel
        Me.LabelDatf33 = New System.Windows.Forms.Label
        Me.LabelDatf32 = New System.Windows.Forms.Label
        Me.Label34 = New System.Windows.Forms.Label
        Me.LinkShowBase = New System.Windows.Forms.LinkLabel
        Me.LabelBaseInfo = New System.Windows.Forms.Label
        Me.Label33 = New System.Windows.Forms.Label
        Me.LabelSteel2 = New System.Windows.Forms.Label
        Me.Label32 = New System.Windows.Forms.Label
        Me.LabelSteel1 = New System.Windows.Forms.Label
        Me.LabelSteel0 = New System.Windows.Forms.Label
        Me.Label31 = New System.Windows.Forms.Label
        Me.Label30 = New System.Windows.Forms.Label
        Me.Label29 = New System.Windows.Forms.Label
        Me.LabelDatf27 = New System.Windows.Forms.Label
        Me.LabelDatf26 = New System.Windows.Forms.Label
        Me.LabelDatf25 = New System.Windows.Forms.Label
        Me.LabelDatf24 = New System.Windows.Forms.Label
        Me.Label21 = New System.Windows.Forms.Label
        Me.LabelDatf23 = New System.Windows.Forms.Label
        Me.lblDatfQLD = New System.Windows.Forms.Label
        Me.lblDatfQLU = New System.Windows.Forms.Label
        Me.LabelDatf31 = New System.Windows.Forms.Label
        Me.LabelDatf30 = New System.Windows.Forms.Label
        Me.LabelDatf29 = New System.Windows.Forms.Label
        Me.LabelDatf28 = New System.Windows.Forms.Label
        Me.lblDatfMETD = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.Label17 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.lblDatfNL = New System.Windows.Forms.Label
        Me.lblDatfQL = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.cboBar1 = New System.Windows.Forms.ComboBox
        Me.Label18 = New System.Windows.Forms.Label
        Me.Label19 = New System.Windows.Forms.Label
        Me.LabelDatf1 = New System.Windows.Forms.Label
        Me.lblDatfNE = New System.Windows.Forms.Label
        Me.LabelDatf17 = New System.Windows.Forms.Label
        Me.txtDati0 = New System.Windows.Forms.NumericUpDown
        Me.LabelDatf2 = New System.Windows.Forms.Label
        Me.txtDati6 = New System.Windows.Forms.NumericUpDown
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label20 = New System.Windows.Forms.Label
        Me.cboBar2 = New System.Windows.Forms.ComboBox
        Me.txtDati1 = New System.Windows.Forms.NumericUpDown
        Me.LabelDatf3 = New System.Windows.Forms.Label
        Me.txtDati4 = New System.Windows.Forms.NumericUpDown
        Me.txtDati5 = New System.Windows.Forms.NumericUpDown
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label22 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.lblDatfPos = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.LabelDatf0 = New System.Windows.Forms.Label
        Me.LabelDatf16 = New System.Windows.Forms.Label
        Me.LabelDatf15 = New System.Windows.Forms.Label
        Me.LabelDatf22 = New System.Windows.Forms.Label
        Me.LabelDatf13 = New System.Windows.Forms.Label
        Me.LabelDatf4 = New System.Windows.Forms.Label
        Me.LabelDatf18 = New System.Windows.Forms.Label
        Me.LabelDatf5 = New System.Windows.Forms.Label
        Me.LabelDatf9 = New System.Windows.Forms.Label
        Me.LabelDatf19 = New System.Windows.Forms.Label
        Me.LabelDatf21 = New System.Windows.Forms.Label
        Me.LabelDatf11 = New System.Windows.Forms.Label
        Me.lblDatfSpan1 = New System.Windows.Forms.Label
        Me.Label28 = New System.Windows.Forms.Label
        Me.LabelDatf14 = New System.Windows.Forms.Label
        Me.LabelDatf12 = New System.Windows.Forms.Label
        Me.LabelDatf10 = New System.Windows.Forms.Label
        Me.LabelDatf6 = New System.Windows.Forms.Label
        Me.LabelDatf20 = New System.Windows.Forms.Label
        Me.lblDatfMET = New System.Windows.Forms.Label
        Me.txtDati3 = New System.Windows.Forms.NumericUpDown
        Me.txtDati7 = New System.Windows.Forms.NumericUpDown
        Me.lblDatfB = New System.Windows.Forms.Label
        Me.lblDatfD = New System.Windows.Forms.Label
        Me.lblDatfQE = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.txtDati2 = New System.Windows.Forms.NumericUpDown
        Me.LabelDatf7 = New System.Windows.Forms.Label
        Me.lblDatfML = New System.Windows.Forms.Label
        Me.lblDatfME = New System.Windows.Forms.Label
        Me.Label26 = New System.Windows.Forms.Label
        Me.LabelDatf8 = New System.Windows.Forms.Label
        Me.lblWarning = New System.Windows.Forms.Label
        Me.Label38 = New System.Windows.Forms.Label
        Me.Label37 = New System.Windows.Forms.Label
        Me.cboTitle = New System.Windows.Forms.ComboBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.cboMode = New System.Windows.Forms.ComboBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.PanelResult = New System.Windows.Forms.Panel
        Me.Label40 = New System.Windows.Forms.Label
        Me.Label36 = New System.Windows.Forms.Label
        Me.Label35 = New System.Windows.Forms.Label
        Me.lblResf46 = New System.Windows.Forms.Label
        Me.lblResf47 = New System.Windows.Forms.Label
        Me.lblResf45 = New System.Windows.Forms.Label
        Me.lblResf44 = New System.Windows.Forms.Label
        Me.lblResf43 = New System.Windows.Forms.Label
        Me.lblResf42 = New System.Windows.Forms.Label
        Me.lblResf40 = New System.Windows.Forms.Label
        Me.lblResf41 = New System.Windows.Forms.Label
        Me.Label27 = New System.Windows.Forms.Label
        Me.Label25 = New System.Windows.Forms.Label
        Me.Label24 = New System.Windows.Forms.Label
        Me.Label23 = New System.Windows.Forms.Label
        Me.lblResf39 = New System.Windows.Forms.Label
        Me.LabelNS2 = New System.Windows.Forms.Label
        Me.LabelNS1 = New System.Windows.Forms.Label
        Me.lblResf36 = New System.Windows.Forms.Label
        Me.lblResf34 = New System.Windows.Forms.Label
        Me.lblResf37 = New System.Windows.Forms.Label
        Me.lblResf35 = New System.Windows.Forms.Label
        Me.lblResf33 = New System.Windows.Forms.Label
        Me.lblResf32 = New System.Windows.Forms.Label
        Me.lblResf30 = New System.Windows.Forms.Label
        Me.lblResf31 = New System.Windows.Forms.Label
        Me.LabelSQD = New System.Windows.Forms.Label
        Me.LabelSM0 = New System.Windows.Forms.Label
        Me.LabelPg = New System.Windows.Forms.Label
        Me.LabelRQDR = New System.Windows.Forms.Label
        Me.LabelSQDR = New System.Windows.Forms.Label
        Me.lblResf29 = New System.Windows.Forms.Label
        Me.lblResf26 = New System.Windows.Forms.Label
        Me.lblResf28 = New System.Windows.Forms.Label
        Me.lblResf24 = New System.Windows.Forms.Label
        Me.lblResf27 = New System.Windows.Forms.Label
        Me.lblResf25 = New System.Windows.Forms.Label
        Me.lblResf23 = New System.Windows.Forms.Label
        Me.lblResf22 = New System.Windows.Forms.Label
        Me.lblResf21 = New System.Windows.Forms.Label
        Me.lblResf16 = New System.Windows.Forms.Label
        Me.lblResf17 = New System.Windows.Forms.Label
        Me.lblResf12 = New System.Windows.Forms.Label
        Me.lblResf9 = New System.Windows.Forms.Label
        Me.lblResf3 = New System.Windows.Forms.Label
        Me.LabelQLR = New System.Windows.Forms.Label
        Me.LabelMSR1 = New System.Windows.Forms.Label
        Me.LabelMLR = New System.Windows.Forms.Label
        Me.lblResfKentei = New System.Windows.Forms.Label
        Me.LabelRQD = New System.Windows.Forms.Label
        Me.LabelMSU = New System.Windows.Forms.Label
        Me.LabelStr = New System.Windows.Forms.Label
        Me.LabelPosY = New System.Windows.Forms.Label
        Me.LabelMSR2 = New System.Windows.Forms.Label
        Me.lblPosX = New System.Windows.Forms.Label
        Me.lblResf4 = New System.Windows.Forms.Label
        Me.lblResf2 = New System.Windows.Forms.Label
        Me.lblResf1 = New System.Windows.Forms.Label
        Me.lblResf0 = New System.Windows.Forms.Label
        Me.lblResf5 = New System.Windows.Forms.Label
        Me.lblResf6 = New System.Windows.Forms.Label
        Me.lblResf8 = New System.Windows.Forms.Label
        Me.lblResf7 = New System.Windows.Forms.Label
        Me.lblResf11 = New System.Windows.Forms.Label
        Me.lblResf10 = New System.Windows.Forms.Label
        Me.lblResf13 = New System.Windows.Forms.Label
        Me.lblResf14 = New System.Windows.Forms.Label
        Me.lblResf15 = New System.Windows.Forms.Label
        Me.lblResf18 = New System.Windows.Forms.Label
        Me.lblResf19 = New System.Windows.Forms.Label
        Me.lblResf20 = New System.Windows.Forms.Label
        Me.lblResf38 = New System.Windows.Forms.Label
        Me.btnCalc0 = New System.Windows.Forms.Button
        Me.ToolStrip1.SuspendLayout()
        Me.PanelData.SuspendLayout()
        CType(Me.txtDati0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDati6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDati1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDati4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDati5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDati3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDati7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDati2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelResult.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        Me.ToolStrip1.BackColor = System.Drawing.SystemColors.Control
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnPrint, Me.btnPreview, Me.ToolStripSeparator1, Me.btnBefore, Me.btnNext, Me.btnClose})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(682, 25)
        Me.ToolStrip1.TabIndex = 2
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
        'btnSection
        '
        Me.btnSection.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnSection.Location = New System.Drawing.Point(100, 420)
        Me.btnSection.Name = "btnSection"
        Me.btnSection.Size = New System.Drawing.Size(76, 24)
        Me.btnSection.TabIndex = 15
        Me.btnSection.Text = "断面の変更"
        '
        'LabelCurData
        '
        Me.LabelCurData.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelCurData.Location = New System.Drawing.Point(588, 36)
        Me.LabelCurData.Name = "LabelCurData"
        Me.LabelCurData.Size = New System.Drawing.Size(84, 16)
        Me.LabelCurData.TabIndex = 25
        Me.LabelCurData.Text = "-"
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label39.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label39.Location = New System.Drawing.Point(352, 68)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(62, 12)
        Me.Label39.TabIndex = 20
        Me.Label39.Text = "基本データ"
        '
        'PanelData
        '
        Me.PanelData.Controls.Add(Me.LabelDatf33)
        Me.PanelData.Controls.Add(Me.LabelDatf32)
        Me.PanelData.Controls.Add(Me.Label34)
        Me.PanelData.Controls.Add(Me.LinkShowBase)
        Me.PanelData.Controls.Add(Me.LabelBaseInfo)
        Me.PanelData.Controls.Add(Me.Label33)
        Me.PanelData.Controls.Add(Me.LabelSteel2)
        Me.PanelData.Controls.Add(Me.Label32)
        Me.PanelData.Controls.Add(Me.LabelSteel1)
        Me.PanelData.Controls.Add(Me.LabelSteel0)
        Me.PanelData.Controls.Add(Me.Label31)
        Me.PanelData.Controls.Add(Me.Label30)
        Me.PanelData.Controls.Add(Me.Label29)
        Me.PanelData.Controls.Add(Me.LabelDatf27)
        Me.PanelData.Controls.Add(Me.LabelDatf26)
        Me.PanelData.Controls.Add(Me.LabelDatf25)
        Me.PanelData.Controls.Add(Me.LabelDatf24)
        Me.PanelData.Controls.Add(Me.Label21)
        Me.PanelData.Controls.Add(Me.LabelDatf23)
        Me.PanelData.Controls.Add(Me.lblDatfQLD)
        Me.PanelData.Controls.Add(Me.lblDatfQLU)
        Me.PanelData.Controls.Add(Me.LabelDatf31)
        Me.PanelData.Controls.Add(Me.LabelDatf30)
        Me.PanelData.Controls.Add(Me.LabelDatf29)
        Me.PanelData.Controls.Add(Me.LabelDatf28)
        Me.PanelData.Controls.Add(Me.lblDatfMETD)
        Me.PanelData.Controls.Add(Me.Label16)
        Me.PanelData.Controls.Add(Me.Label17)
        Me.PanelData.Controls.Add(Me.Label13)
        Me.PanelData.Controls.Add(Me.lblDatfNL)
        Me.PanelData.Controls.Add(Me.lblDatfQL)
        Me.PanelData.Controls.Add(Me.Label14)
        Me.PanelData.Controls.Add(Me.cboBar1)
        Me.PanelData.Controls.Add(Me.Label18)
        Me.PanelData.Controls.Add(Me.Label19)
        Me.PanelData.Controls.Add(Me.LabelDatf1)
        Me.PanelData.Controls.Add(Me.lblDatfNE)
        Me.PanelData.Controls.Add(Me.LabelDatf17)
        Me.PanelData.Controls.Add(Me.txtDati0)
        Me.PanelData.Controls.Add(Me.LabelDatf2)
        Me.PanelData.Controls.Add(Me.txtDati6)
        Me.PanelData.Controls.Add(Me.Label15)
        Me.PanelData.Controls.Add(Me.Label20)
        Me.PanelData.Controls.Add(Me.cboBar2)
        Me.PanelData.Controls.Add(Me.txtDati1)
        Me.PanelData.Controls.Add(Me.LabelDatf3)
        Me.PanelData.Controls.Add(Me.txtDati4)
        Me.PanelData.Controls.Add(Me.txtDati5)
        Me.PanelData.Controls.Add(Me.Label11)
        Me.PanelData.Controls.Add(Me.Label4)
        Me.PanelData.Controls.Add(Me.Label22)
        Me.PanelData.Controls.Add(Me.Label9)
        Me.PanelData.Controls.Add(Me.Label5)
        Me.PanelData.Controls.Add(Me.Label8)
        Me.PanelData.Controls.Add(Me.Label7)
        Me.PanelData.Controls.Add(Me.lblDatfPos)
        Me.PanelData.Controls.Add(Me.Label10)
        Me.PanelData.Controls.Add(Me.Label12)
        Me.PanelData.Controls.Add(Me.LabelDatf0)
        Me.PanelData.Controls.Add(Me.LabelDatf16)
        Me.PanelData.Controls.Add(Me.LabelDatf15)
        Me.PanelData.Controls.Add(Me.LabelDatf22)
        Me.PanelData.Controls.Add(Me.LabelDatf13)
        Me.PanelData.Controls.Add(Me.LabelDatf4)
        Me.PanelData.Controls.Add(Me.LabelDatf18)
        Me.PanelData.Controls.Add(Me.LabelDatf5)
        Me.PanelData.Controls.Add(Me.LabelDatf9)
        Me.PanelData.Controls.Add(Me.LabelDatf19)
        Me.PanelData.Controls.Add(Me.LabelDatf21)
        Me.PanelData.Controls.Add(Me.LabelDatf11)
        Me.PanelData.Controls.Add(Me.lblDatfSpan1)
        Me.PanelData.Controls.Add(Me.Label28)
        Me.PanelData.Controls.Add(Me.LabelDatf14)
        Me.PanelData.Controls.Add(Me.LabelDatf12)
        Me.PanelData.Controls.Add(Me.LabelDatf10)
        Me.PanelData.Controls.Add(Me.LabelDatf6)
        Me.PanelData.Controls.Add(Me.LabelDatf20)
        Me.PanelData.Controls.Add(Me.lblDatfMET)
        Me.PanelData.Controls.Add(Me.txtDati3)
        Me.PanelData.Controls.Add(Me.txtDati7)
        Me.PanelData.Controls.Add(Me.lblDatfB)
        Me.PanelData.Controls.Add(Me.lblDatfD)
        Me.PanelData.Controls.Add(Me.lblDatfQE)
        Me.PanelData.Controls.Add(Me.Label3)
        Me.PanelData.Controls.Add(Me.Label6)
        Me.PanelData.Controls.Add(Me.txtDati2)
        Me.PanelData.Controls.Add(Me.LabelDatf7)
        Me.PanelData.Controls.Add(Me.lblDatfML)
        Me.PanelData.Controls.Add(Me.lblDatfME)
        Me.PanelData.Controls.Add(Me.Label26)
        Me.PanelData.Controls.Add(Me.LabelDatf8)
        Me.PanelData.Location = New System.Drawing.Point(344, 84)
        Me.PanelData.Name = "PanelData"
        Me.PanelData.Size = New System.Drawing.Size(332, 476)
        Me.PanelData.TabIndex = 16
        '
        'LabelDatf33
        '
        Me.LabelDatf33.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelDatf33.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelDatf33.Location = New System.Drawing.Point(224, 268)
        Me.LabelDatf33.Name = "LabelDatf33"
        Me.LabelDatf33.Size = New System.Drawing.Size(100, 16)
        Me.LabelDatf33.TabIndex = 90
        Me.LabelDatf33.Text = "Datf33"
        Me.LabelDatf33.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'LabelDatf32
        '
        Me.LabelDatf32.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelDatf32.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelDatf32.Location = New System.Drawing.Point(116, 268)
        Me.LabelDatf32.Name = "LabelDatf32"
        Me.LabelDatf32.Size = New System.Drawing.Size(100, 16)
        Me.LabelDatf32.TabIndex = 89
        Me.LabelDatf32.Text = "Datf32"
        Me.LabelDatf32.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Location = New System.Drawing.Point(8, 268)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(101, 12)
        Me.Label34.TabIndex = 88
        Me.Label34.Text = "地震時応力割増率"
        '
        'LinkShowBase
        '
        Me.LinkShowBase.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.LinkShowBase.LinkColor = System.Drawing.Color.DarkBlue
        Me.LinkShowBase.Location = New System.Drawing.Point(172, 452)
        Me.LinkShowBase.Name = "LinkShowBase"
        Me.LinkShowBase.Size = New System.Drawing.Size(96, 16)
        Me.LinkShowBase.TabIndex = 87
        Me.LinkShowBase.TabStop = True
        Me.LinkShowBase.Text = "柱脚データの表示"
        '
        'LabelBaseInfo
        '
        Me.LabelBaseInfo.Location = New System.Drawing.Point(132, 452)
        Me.LabelBaseInfo.Name = "LabelBaseInfo"
        Me.LabelBaseInfo.Size = New System.Drawing.Size(32, 16)
        Me.LabelBaseInfo.TabIndex = 86
        Me.LabelBaseInfo.Text = "なし"
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Location = New System.Drawing.Point(8, 452)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(121, 12)
        Me.Label33.TabIndex = 85
        Me.Label33.Text = "鉄骨柱脚断面の指定 ："
        '
        'LabelSteel2
        '
        Me.LabelSteel2.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelSteel2.Location = New System.Drawing.Point(252, 424)
        Me.LabelSteel2.Name = "LabelSteel2"
        Me.LabelSteel2.Size = New System.Drawing.Size(48, 16)
        Me.LabelSteel2.TabIndex = 84
        Me.LabelSteel2.Text = "Steel2"
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(252, 408)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(53, 12)
        Me.Label32.TabIndex = 83
        Me.Label32.Text = "使用鋼材"
        '
        'LabelSteel1
        '
        Me.LabelSteel1.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelSteel1.Location = New System.Drawing.Point(112, 428)
        Me.LabelSteel1.Name = "LabelSteel1"
        Me.LabelSteel1.Size = New System.Drawing.Size(132, 16)
        Me.LabelSteel1.TabIndex = 82
        Me.LabelSteel1.Text = "Steel1"
        '
        'LabelSteel0
        '
        Me.LabelSteel0.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelSteel0.Location = New System.Drawing.Point(112, 408)
        Me.LabelSteel0.Name = "LabelSteel0"
        Me.LabelSteel0.Size = New System.Drawing.Size(132, 16)
        Me.LabelSteel0.TabIndex = 80
        Me.LabelSteel0.Text = "Steel0"
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.Location = New System.Drawing.Point(68, 428)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(37, Sn1max)
        Me.Label31.TabIndex = 81
        Me.Label31.Text = "Y方向"
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.Location = New System.Drawing.Point(68, 408)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(37, Sn1max)
        Me.Label30.TabIndex = 79
        Me.Label30.Text = "X方向"
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(8, 410)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(53, 12)
        Me.Label29.TabIndex = 78
        Me.Label29.Text = "鉄骨断面"
        '
        'LabelDatf27
        '
        Me.LabelDatf27.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelDatf27.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelDatf27.Location = New System.Drawing.Point(224, 228)
        Me.LabelDatf27.Name = "LabelDatf27"
        Me.LabelDatf27.Size = New System.Drawing.Size(48, 16)
        Me.LabelDatf27.TabIndex = 56
        Me.LabelDatf27.Text = "Datf27"
        Me.LabelDatf27.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'LabelDatf26
        '
        Me.LabelDatf26.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelDatf26.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelDatf26.Location = New System.Drawing.Point(116, 228)
        Me.LabelDatf26.Name = "LabelDatf26"
        Me.LabelDatf26.Size = New System.Drawing.Size(48, 16)
        Me.LabelDatf26.TabIndex = 54
        Me.LabelDatf26.Text = "Datf26"
        Me.LabelDatf26.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'LabelDatf25
        '
        Me.LabelDatf25.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelDatf25.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelDatf25.Location = New System.Drawing.Point(224, 204)
        Me.LabelDatf25.Name = "LabelDatf25"
        Me.LabelDatf25.Size = New System.Drawing.Size(100, 16)
        Me.LabelDatf25.TabIndex = 51
        Me.LabelDatf25.Text = "Datf25"
        Me.LabelDatf25.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'LabelDatf24
        '
        Me.LabelDatf24.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelDatf24.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelDatf24.Location = New System.Drawing.Point(116, 204)
        Me.LabelDatf24.Name = "LabelDatf24"
        Me.LabelDatf24.Size = New System.Drawing.Size(100, 16)
        Me.LabelDatf24.TabIndex = 50
        Me.LabelDatf24.Text = "Datf24"
        Me.LabelDatf24.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label21
        '
        Me.Label21.Location = New System.Drawing.Point(116, 24)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(48, 16)
        Me.Label21.TabIndex = 2
        Me.Label21.Text = "柱頭"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabelDatf23
        '
        Me.LabelDatf23.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelDatf23.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelDatf23.Location = New System.Drawing.Point(276, 184)
        Me.LabelDatf23.Name = "LabelDatf23"
        Me.LabelDatf23.Size = New System.Drawing.Size(48, 16)
        Me.LabelDatf23.TabIndex = 47
        Me.LabelDatf23.Text = "Datf23"
        Me.LabelDatf23.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblDatfQLD
        '
        Me.lblDatfQLD.Location = New System.Drawing.Point(168, 24)
        Me.lblDatfQLD.Name = "lblDatfQLD"
        Me.lblDatfQLD.Size = New System.Drawing.Size(48, 16)
        Me.lblDatfQLD.TabIndex = 3
        Me.lblDatfQLD.Text = "柱脚"
        Me.lblDatfQLD.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblDatfQLU
        '
        Me.lblDatfQLU.Location = New System.Drawing.Point(224, 24)
        Me.lblDatfQLU.Name = "lblDatfQLU"
        Me.lblDatfQLU.Size = New System.Drawing.Size(48, 16)
        Me.lblDatfQLU.TabIndex = 4
        Me.lblDatfQLU.Text = "柱頭"
        Me.lblDatfQLU.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabelDatf31
        '
        Me.LabelDatf31.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelDatf31.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelDatf31.Location = New System.Drawing.Point(224, 248)
        Me.LabelDatf31.Name = "LabelDatf31"
        Me.LabelDatf31.Size = New System.Drawing.Size(100, 16)
        Me.LabelDatf31.TabIndex = 61
        Me.LabelDatf31.Text = "Datf31"
        Me.LabelDatf31.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'LabelDatf30
        '
        Me.LabelDatf30.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelDatf30.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelDatf30.Location = New System.Drawing.Point(116, 248)
        Me.LabelDatf30.Name = "LabelDatf30"
        Me.LabelDatf30.Size = New System.Drawing.Size(100, 16)
        Me.LabelDatf30.TabIndex = 60
        Me.LabelDatf30.Text = "Datf30"
        Me.LabelDatf30.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'LabelDatf29
        '
        Me.LabelDatf29.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelDatf29.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelDatf29.Location = New System.Drawing.Point(276, 228)
        Me.LabelDatf29.Name = "LabelDatf29"
        Me.LabelDatf29.Size = New System.Drawing.Size(48, 16)
        Me.LabelDatf29.TabIndex = 57
        Me.LabelDatf29.Text = "Datf29"
        Me.LabelDatf29.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'LabelDatf28
        '
        Me.LabelDatf28.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelDatf28.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelDatf28.Location = New System.Drawing.Point(168, 228)
        Me.LabelDatf28.Name = "LabelDatf28"
        Me.LabelDatf28.Size = New System.Drawing.Size(48, 16)
        Me.LabelDatf28.TabIndex = 55
        Me.LabelDatf28.Text = "Datf28"
        Me.LabelDatf28.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblDatfMETD
        '
        Me.lblDatfMETD.Location = New System.Drawing.Point(276, 24)
        Me.lblDatfMETD.Name = "lblDatfMETD"
        Me.lblDatfMETD.Size = New System.Drawing.Size(48, 16)
        Me.lblDatfMETD.TabIndex = 5
        Me.lblDatfMETD.Text = "柱脚"
        Me.lblDatfMETD.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.ForeColor = System.Drawing.Color.Gray
        Me.Label16.Location = New System.Drawing.Point(76, 166)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(33, 12)
        Me.Label16.TabIndex = 37
        Me.Label16.Text = "kN･m"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.ForeColor = System.Drawing.Color.Gray
        Me.Label17.Location = New System.Drawing.Point(76, 106)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(19, 12)
        Me.Label17.TabIndex = 21
        Me.Label17.Text = "kN"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.ForeColor = System.Drawing.Color.Gray
        Me.Label13.Location = New System.Drawing.Point(76, 86)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(19, 12)
        Me.Label13.TabIndex = 17
        Me.Label13.Text = "kN"
        '
        'lblDatfNL
        '
        Me.lblDatfNL.AutoSize = True
        Me.lblDatfNL.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDatfNL.Location = New System.Drawing.Point(40, 84)
        Me.lblDatfNL.Name = "lblDatfNL"
        Me.lblDatfNL.Size = New System.Drawing.Size(21, 14)
        Me.lblDatfNL.TabIndex = 16
        Me.lblDatfNL.Text = "NL"
        '
        'lblDatfQL
        '
        Me.lblDatfQL.AutoSize = True
        Me.lblDatfQL.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDatfQL.Location = New System.Drawing.Point(40, 184)
        Me.lblDatfQL.Name = "lblDatfQL"
        Me.lblDatfQL.Size = New System.Drawing.Size(22, 14)
        Me.lblDatfQL.TabIndex = 42
        Me.lblDatfQL.Text = "QL"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(8, 296)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(29, 12)
        Me.Label14.TabIndex = 62
        Me.Label14.Text = "主筋"
        '
        'cboBar1
        '
        Me.cboBar1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboBar1.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboBar1.Location = New System.Drawing.Point(8, 316)
        Me.cboBar1.Name = "cboBar1"
        Me.cboBar1.Size = New System.Drawing.Size(60, 22)
        Me.cboBar1.TabIndex = 63
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(112, 296)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(29, 12)
        Me.Label18.TabIndex = 64
        Me.Label18.Text = "柱頭"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(112, 324)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(29, 12)
        Me.Label19.TabIndex = 66
        Me.Label19.Text = "柱脚"
        '
        'LabelDatf1
        '
        Me.LabelDatf1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelDatf1.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelDatf1.Location = New System.Drawing.Point(116, 64)
        Me.LabelDatf1.Name = "LabelDatf1"
        Me.LabelDatf1.Size = New System.Drawing.Size(100, 16)
        Me.LabelDatf1.TabIndex = Sn1max
        Me.LabelDatf1.Text = "Datf1"
        Me.LabelDatf1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblDatfNE
        '
        Me.lblDatfNE.AutoSize = True
        Me.lblDatfNE.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDatfNE.Location = New System.Drawing.Point(40, 104)
        Me.lblDatfNE.Name = "lblDatfNE"
        Me.lblDatfNE.Size = New System.Drawing.Size(22, 14)
        Me.lblDatfNE.TabIndex = 20
        Me.lblDatfNE.Text = "NE"
        '
        'LabelDatf17
        '
        Me.LabelDatf17.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelDatf17.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelDatf17.Location = New System.Drawing.Point(224, 164)
        Me.LabelDatf17.Name = "LabelDatf17"
        Me.LabelDatf17.Size = New System.Drawing.Size(48, 16)
        Me.LabelDatf17.TabIndex = 40
        Me.LabelDatf17.Text = "Datf17"
        Me.LabelDatf17.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtDati0
        '
        Me.txtDati0.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDati0.Location = New System.Drawing.Point(148, 292)
        Me.txtDati0.Maximum = New Decimal(New Integer() {99, 0, 0, 0})
        Me.txtDati0.Name = "txtDati0"
        Me.txtDati0.Size = New System.Drawing.Size(44, 22)
        Me.txtDati0.TabIndex = 65
        Me.txtDati0.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LabelDatf2
        '
        Me.LabelDatf2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelDatf2.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelDatf2.Location = New System.Drawing.Point(224, 44)
        Me.LabelDatf2.Name = "LabelDatf2"
        Me.LabelDatf2.Size = New System.Drawing.Size(100, 16)
        Me.LabelDatf2.TabIndex = 10
        Me.LabelDatf2.Text = "Datf2"
        Me.LabelDatf2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtDati6
        '
        Me.txtDati6.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDati6.Location = New System.Drawing.Point(148, 320)
        Me.txtDati6.Maximum = New Decimal(New Integer() {99, 0, 0, 0})
        Me.txtDati6.Name = "txtDati6"
        Me.txtDati6.Size = New System.Drawing.Size(44, 22)
        Me.txtDati6.TabIndex = 67
        Me.txtDati6.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(8, 352)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(40, 14)
        Me.Label15.TabIndex = 70
        Me.Label15.Text = "HOOP"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(112, 352)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(67, 12)
        Me.Label20.TabIndex = 72
        Me.Label20.Text = "本数 - 間隔"
        '
        'cboBar2
        '
        Me.cboBar2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboBar2.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboBar2.Location = New System.Drawing.Point(8, 372)
        Me.cboBar2.Name = "cboBar2"
        Me.cboBar2.Size = New System.Drawing.Size(60, 22)
        Me.cboBar2.TabIndex = 71
        '
        'txtDati1
        '
        Me.txtDati1.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDati1.Location = New System.Drawing.Point(112, 372)
        Me.txtDati1.Maximum = New Decimal(New Integer() {9, 0, 0, 0})
        Me.txtDati1.Name = "txtDati1"
        Me.txtDati1.Size = New System.Drawing.Size(36, 22)
        Me.txtDati1.TabIndex = 74
        Me.txtDati1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtDati1.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'LabelDatf3
        '
        Me.LabelDatf3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelDatf3.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelDatf3.Location = New System.Drawing.Point(224, 64)
        Me.LabelDatf3.Name = "LabelDatf3"
        Me.LabelDatf3.Size = New System.Drawing.Size(100, 16)
        Me.LabelDatf3.TabIndex = 14
        Me.LabelDatf3.Text = "Datf3"
        Me.LabelDatf3.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtDati4
        '
        Me.txtDati4.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDati4.Location = New System.Drawing.Point(224, 372)
        Me.txtDati4.Maximum = New Decimal(New Integer() {9, 0, 0, 0})
        Me.txtDati4.Name = "txtDati4"
        Me.txtDati4.Size = New System.Drawing.Size(36, 22)
        Me.txtDati4.TabIndex = 76
        Me.txtDati4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtDati4.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'txtDati5
        '
        Me.txtDati5.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDati5.Location = New System.Drawing.Point(268, 372)
        Me.txtDati5.Maximum = New Decimal(New Integer() {999, 0, 0, 0})
        Me.txtDati5.Name = "txtDati5"
        Me.txtDati5.Size = New System.Drawing.Size(56, 22)
        Me.txtDati5.TabIndex = 77
        Me.txtDati5.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.ForeColor = System.Drawing.Color.Gray
        Me.Label11.Location = New System.Drawing.Point(180, 352)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(23, 12)
        Me.Label11.TabIndex = 73
        Me.Label11.Text = "mm"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.ForeColor = System.Drawing.Color.Gray
        Me.Label4.Location = New System.Drawing.Point(76, 46)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(23, 12)
        Me.Label4.TabIndex = 8
        Me.Label4.Text = "mm"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.ForeColor = System.Drawing.Color.Gray
        Me.Label22.Location = New System.Drawing.Point(76, 206)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(19, 12)
        Me.Label22.TabIndex = 49
        Me.Label22.Text = "kN"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.ForeColor = System.Drawing.Color.Gray
        Me.Label9.Location = New System.Drawing.Point(76, 146)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(33, 12)
        Me.Label9.TabIndex = 31
        Me.Label9.Text = "kN･m"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.ForeColor = System.Drawing.Color.Gray
        Me.Label5.Location = New System.Drawing.Point(76, 66)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(23, 12)
        Me.Label5.TabIndex = 12
        Me.Label5.Text = "mm"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.ForeColor = System.Drawing.Color.Gray
        Me.Label8.Location = New System.Drawing.Point(76, 186)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(19, 12)
        Me.Label8.TabIndex = 43
        Me.Label8.Text = "kN"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.ForeColor = System.Drawing.Color.Gray
        Me.Label7.Location = New System.Drawing.Point(76, 126)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(33, 12)
        Me.Label7.TabIndex = 25
        Me.Label7.Text = "kN･m"
        '
        'lblDatfPos
        '
        Me.lblDatfPos.AutoSize = True
        Me.lblDatfPos.Location = New System.Drawing.Point(8, 228)
        Me.lblDatfPos.Name = "lblDatfPos"
        Me.lblDatfPos.Size = New System.Drawing.Size(53, 12)
        Me.lblDatfPos.TabIndex = 52
        Me.lblDatfPos.Text = "計算位置"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.ForeColor = System.Drawing.Color.Gray
        Me.Label10.Location = New System.Drawing.Point(68, 248)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(14, 12)
        Me.Label10.TabIndex = 59
        Me.Label10.Text = "m"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.ForeColor = System.Drawing.Color.Gray
        Me.Label12.Location = New System.Drawing.Point(68, 228)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(14, 12)
        Me.Label12.TabIndex = 53
        Me.Label12.Text = "m"
        '
        'LabelDatf0
        '
        Me.LabelDatf0.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelDatf0.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelDatf0.Location = New System.Drawing.Point(116, 44)
        Me.LabelDatf0.Name = "LabelDatf0"
        Me.LabelDatf0.Size = New System.Drawing.Size(100, 16)
        Me.LabelDatf0.TabIndex = 9
        Me.LabelDatf0.Text = "Datf0"
        Me.LabelDatf0.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'LabelDatf16
        '
        Me.LabelDatf16.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelDatf16.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelDatf16.Location = New System.Drawing.Point(116, 164)
        Me.LabelDatf16.Name = "LabelDatf16"
        Me.LabelDatf16.Size = New System.Drawing.Size(48, 16)
        Me.LabelDatf16.TabIndex = 38
        Me.LabelDatf16.Text = "Datf16"
        Me.LabelDatf16.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'LabelDatf15
        '
        Me.LabelDatf15.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelDatf15.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelDatf15.Location = New System.Drawing.Point(276, 144)
        Me.LabelDatf15.Name = "LabelDatf15"
        Me.LabelDatf15.Size = New System.Drawing.Size(48, 16)
        Me.LabelDatf15.TabIndex = 35
        Me.LabelDatf15.Text = "Datf15"
        Me.LabelDatf15.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'LabelDatf22
        '
        Me.LabelDatf22.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelDatf22.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelDatf22.Location = New System.Drawing.Point(168, 184)
        Me.LabelDatf22.Name = "LabelDatf22"
        Me.LabelDatf22.Size = New System.Drawing.Size(48, 16)
        Me.LabelDatf22.TabIndex = 45
        Me.LabelDatf22.Text = "Datf22"
        Me.LabelDatf22.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'LabelDatf13
        '
        Me.LabelDatf13.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelDatf13.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelDatf13.Location = New System.Drawing.Point(224, 144)
        Me.LabelDatf13.Name = "LabelDatf13"
        Me.LabelDatf13.Size = New System.Drawing.Size(48, 16)
        Me.LabelDatf13.TabIndex = 34
        Me.LabelDatf13.Text = "Datf13"
        Me.LabelDatf13.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'LabelDatf4
        '
        Me.LabelDatf4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelDatf4.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelDatf4.Location = New System.Drawing.Point(116, 84)
        Me.LabelDatf4.Name = "LabelDatf4"
        Me.LabelDatf4.Size = New System.Drawing.Size(100, 16)
        Me.LabelDatf4.TabIndex = 18
        Me.LabelDatf4.Text = "Datf4"
        Me.LabelDatf4.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'LabelDatf18
        '
        Me.LabelDatf18.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelDatf18.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelDatf18.Location = New System.Drawing.Point(168, 164)
        Me.LabelDatf18.Name = "LabelDatf18"
        Me.LabelDatf18.Size = New System.Drawing.Size(48, 16)
        Me.LabelDatf18.TabIndex = 39
        Me.LabelDatf18.Text = "Datf18"
        Me.LabelDatf18.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'LabelDatf5
        '
        Me.LabelDatf5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelDatf5.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelDatf5.Location = New System.Drawing.Point(224, 84)
        Me.LabelDatf5.Name = "LabelDatf5"
        Me.LabelDatf5.Size = New System.Drawing.Size(100, 16)
        Me.LabelDatf5.TabIndex = 19
        Me.LabelDatf5.Text = "Datf5"
        Me.LabelDatf5.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'LabelDatf9
        '
        Me.LabelDatf9.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelDatf9.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelDatf9.Location = New System.Drawing.Point(224, 124)
        Me.LabelDatf9.Name = "LabelDatf9"
        Me.LabelDatf9.Size = New System.Drawing.Size(48, 16)
        Me.LabelDatf9.TabIndex = 28
        Me.LabelDatf9.Text = "Datf9"
        Me.LabelDatf9.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'LabelDatf19
        '
        Me.LabelDatf19.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelDatf19.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelDatf19.Location = New System.Drawing.Point(276, 164)
        Me.LabelDatf19.Name = "LabelDatf19"
        Me.LabelDatf19.Size = New System.Drawing.Size(48, 16)
        Me.LabelDatf19.TabIndex = 41
        Me.LabelDatf19.Text = "Datf19"
        Me.LabelDatf19.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'LabelDatf21
        '
        Me.LabelDatf21.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelDatf21.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelDatf21.Location = New System.Drawing.Point(224, 184)
        Me.LabelDatf21.Name = "LabelDatf21"
        Me.LabelDatf21.Size = New System.Drawing.Size(48, 16)
        Me.LabelDatf21.TabIndex = 46
        Me.LabelDatf21.Text = "Datf21"
        Me.LabelDatf21.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'LabelDatf11
        '
        Me.LabelDatf11.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelDatf11.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelDatf11.Location = New System.Drawing.Point(276, 124)
        Me.LabelDatf11.Name = "LabelDatf11"
        Me.LabelDatf11.Size = New System.Drawing.Size(48, 16)
        Me.LabelDatf11.TabIndex = 29
        Me.LabelDatf11.Text = "Datf11"
        Me.LabelDatf11.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblDatfSpan1
        '
        Me.lblDatfSpan1.AutoSize = True
        Me.lblDatfSpan1.Location = New System.Drawing.Point(8, 248)
        Me.lblDatfSpan1.Name = "lblDatfSpan1"
        Me.lblDatfSpan1.Size = New System.Drawing.Size(47, 12)
        Me.lblDatfSpan1.TabIndex = 58
        Me.lblDatfSpan1.Text = "内のり高"
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(8, 46)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(29, 12)
        Me.Label28.TabIndex = 6
        Me.Label28.Text = "断面"
        '
        'LabelDatf14
        '
        Me.LabelDatf14.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelDatf14.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelDatf14.Location = New System.Drawing.Point(168, 144)
        Me.LabelDatf14.Name = "LabelDatf14"
        Me.LabelDatf14.Size = New System.Drawing.Size(48, 16)
        Me.LabelDatf14.TabIndex = 33
        Me.LabelDatf14.Text = "Datf14"
        Me.LabelDatf14.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'LabelDatf12
        '
        Me.LabelDatf12.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelDatf12.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelDatf12.Location = New System.Drawing.Point(116, 144)
        Me.LabelDatf12.Name = "LabelDatf12"
        Me.LabelDatf12.Size = New System.Drawing.Size(48, 16)
        Me.LabelDatf12.TabIndex = 32
        Me.LabelDatf12.Text = "Datf12"
        Me.LabelDatf12.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'LabelDatf10
        '
        Me.LabelDatf10.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelDatf10.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelDatf10.Location = New System.Drawing.Point(168, 124)
        Me.LabelDatf10.Name = "LabelDatf10"
        Me.LabelDatf10.Size = New System.Drawing.Size(48, 16)
        Me.LabelDatf10.TabIndex = 27
        Me.LabelDatf10.Text = "Datf10"
        Me.LabelDatf10.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'LabelDatf6
        '
        Me.LabelDatf6.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelDatf6.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelDatf6.Location = New System.Drawing.Point(116, 104)
        Me.LabelDatf6.Name = "LabelDatf6"
        Me.LabelDatf6.Size = New System.Drawing.Size(100, 16)
        Me.LabelDatf6.TabIndex = 22
        Me.LabelDatf6.Text = "Datf6"
        Me.LabelDatf6.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'LabelDatf20
        '
        Me.LabelDatf20.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelDatf20.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelDatf20.Location = New System.Drawing.Point(116, 184)
        Me.LabelDatf20.Name = "LabelDatf20"
        Me.LabelDatf20.Size = New System.Drawing.Size(48, 16)
        Me.LabelDatf20.TabIndex = 44
        Me.LabelDatf20.Text = "Datf20"
        Me.LabelDatf20.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblDatfMET
        '
        Me.lblDatfMET.AutoSize = True
        Me.lblDatfMET.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDatfMET.Location = New System.Drawing.Point(40, 164)
        Me.lblDatfMET.Name = "lblDatfMET"
        Me.lblDatfMET.Size = New System.Drawing.Size(30, 14)
        Me.lblDatfMET.TabIndex = 36
        Me.lblDatfMET.Text = "ME '"
        '
        'txtDati3
        '
        Me.txtDati3.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDati3.Location = New System.Drawing.Point(224, 292)
        Me.txtDati3.Maximum = New Decimal(New Integer() {99, 0, 0, 0})
        Me.txtDati3.Name = "txtDati3"
        Me.txtDati3.Size = New System.Drawing.Size(44, 22)
        Me.txtDati3.TabIndex = 68
        Me.txtDati3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtDati7
        '
        Me.txtDati7.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDati7.Location = New System.Drawing.Point(224, 320)
        Me.txtDati7.Maximum = New Decimal(New Integer() {99, 0, 0, 0})
        Me.txtDati7.Name = "txtDati7"
        Me.txtDati7.Size = New System.Drawing.Size(44, 22)
        Me.txtDati7.TabIndex = 69
        Me.txtDati7.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblDatfB
        '
        Me.lblDatfB.AutoSize = True
        Me.lblDatfB.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDatfB.Location = New System.Drawing.Point(44, 44)
        Me.lblDatfB.Name = "lblDatfB"
        Me.lblDatfB.Size = New System.Drawing.Size(14, 14)
        Me.lblDatfB.TabIndex = 7
        Me.lblDatfB.Text = "B"
        '
        'lblDatfD
        '
        Me.lblDatfD.AutoSize = True
        Me.lblDatfD.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDatfD.Location = New System.Drawing.Point(44, 64)
        Me.lblDatfD.Name = "lblDatfD"
        Me.lblDatfD.Size = New System.Drawing.Size(15, 14)
        Me.lblDatfD.TabIndex = 11
        Me.lblDatfD.Text = "D"
        '
        'lblDatfQE
        '
        Me.lblDatfQE.AutoSize = True
        Me.lblDatfQE.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDatfQE.Location = New System.Drawing.Point(40, 204)
        Me.lblDatfQE.Name = "lblDatfQE"
        Me.lblDatfQE.Size = New System.Drawing.Size(23, 14)
        Me.lblDatfQE.TabIndex = 48
        Me.lblDatfQE.Text = "QE"
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(116, 4)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(100, 16)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "X方向"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(224, 4)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(100, 16)
        Me.Label6.TabIndex = 1
        Me.Label6.Text = "Y方向"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtDati2
        '
        Me.txtDati2.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDati2.Location = New System.Drawing.Point(156, 372)
        Me.txtDati2.Maximum = New Decimal(New Integer() {999, 0, 0, 0})
        Me.txtDati2.Name = "txtDati2"
        Me.txtDati2.Size = New System.Drawing.Size(52, 22)
        Me.txtDati2.TabIndex = 75
        Me.txtDati2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LabelDatf7
        '
        Me.LabelDatf7.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelDatf7.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelDatf7.Location = New System.Drawing.Point(224, 104)
        Me.LabelDatf7.Name = "LabelDatf7"
        Me.LabelDatf7.Size = New System.Drawing.Size(100, 16)
        Me.LabelDatf7.TabIndex = 23
        Me.LabelDatf7.Text = "Datf7"
        Me.LabelDatf7.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblDatfML
        '
        Me.lblDatfML.AutoSize = True
        Me.lblDatfML.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDatfML.Location = New System.Drawing.Point(40, 124)
        Me.lblDatfML.Name = "lblDatfML"
        Me.lblDatfML.Size = New System.Drawing.Size(22, 14)
        Me.lblDatfML.TabIndex = 24
        Me.lblDatfML.Text = "ML"
        '
        'lblDatfME
        '
        Me.lblDatfME.AutoSize = True
        Me.lblDatfME.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDatfME.Location = New System.Drawing.Point(40, 144)
        Me.lblDatfME.Name = "lblDatfME"
        Me.lblDatfME.Size = New System.Drawing.Size(23, 14)
        Me.lblDatfME.TabIndex = 30
        Me.lblDatfME.Text = "ME"
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(8, 86)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(29, 12)
        Me.Label26.TabIndex = 15
        Me.Label26.Text = "応力"
        '
        'LabelDatf8
        '
        Me.LabelDatf8.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelDatf8.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelDatf8.Location = New System.Drawing.Point(116, 124)
        Me.LabelDatf8.Name = "LabelDatf8"
        Me.LabelDatf8.Size = New System.Drawing.Size(48, 16)
        Me.LabelDatf8.TabIndex = 26
        Me.LabelDatf8.Text = "Datf8"
        Me.LabelDatf8.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblWarning
        '
        Me.lblWarning.Location = New System.Drawing.Point(120, 68)
        Me.lblWarning.Name = "lblWarning"
        Me.lblWarning.Size = New System.Drawing.Size(220, 16)
        Me.lblWarning.TabIndex = 19
        Me.lblWarning.Text = "なし"
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Location = New System.Drawing.Point(76, 68)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(39, 12)
        Me.Label38.TabIndex = 18
        Me.Label38.Text = "警告 ："
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label37.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label37.Location = New System.Drawing.Point(16, 68)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(57, 12)
        Me.Label37.TabIndex = 17
        Me.Label37.Text = "計算結果"
        '
        'cboTitle
        '
        Me.cboTitle.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTitle.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboTitle.Location = New System.Drawing.Point(384, 32)
        Me.cboTitle.Name = "cboTitle"
        Me.cboTitle.Size = New System.Drawing.Size(196, 22)
        Me.cboTitle.TabIndex = 24
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(288, 36)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(90, 12)
        Me.Label2.TabIndex = 23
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
        Me.cboMode.TabIndex = 22
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(16, 36)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(106, 12)
        Me.Label1.TabIndex = 21
        Me.Label1.Text = "表示する部材の種類"
        '
        'PanelResult
        '
        Me.PanelResult.BackColor = System.Drawing.Color.FromArgb(CType(CType(212, Byte), Integer), CType(CType(212, Byte), Integer), CType(CType(212, Byte), Integer))
        Me.PanelResult.Controls.Add(Me.Label40)
        Me.PanelResult.Controls.Add(Me.Label36)
        Me.PanelResult.Controls.Add(Me.Label35)
        Me.PanelResult.Controls.Add(Me.lblResf46)
        Me.PanelResult.Controls.Add(Me.lblResf47)
        Me.PanelResult.Controls.Add(Me.lblResf45)
        Me.PanelResult.Controls.Add(Me.lblResf44)
        Me.PanelResult.Controls.Add(Me.lblResf43)
        Me.PanelResult.Controls.Add(Me.lblResf42)
        Me.PanelResult.Controls.Add(Me.lblResf40)
        Me.PanelResult.Controls.Add(Me.lblResf41)
        Me.PanelResult.Controls.Add(Me.Label27)
        Me.PanelResult.Controls.Add(Me.Label25)
        Me.PanelResult.Controls.Add(Me.Label24)
        Me.PanelResult.Controls.Add(Me.Label23)
        Me.PanelResult.Controls.Add(Me.lblResf39)
        Me.PanelResult.Controls.Add(Me.LabelNS2)
        Me.PanelResult.Controls.Add(Me.LabelNS1)
        Me.PanelResult.Controls.Add(Me.lblResf36)
        Me.PanelResult.Controls.Add(Me.lblResf34)
        Me.PanelResult.Controls.Add(Me.lblResf37)
        Me.PanelResult.Controls.Add(Me.lblResf35)
        Me.PanelResult.Controls.Add(Me.lblResf33)
        Me.PanelResult.Controls.Add(Me.lblResf32)
        Me.PanelResult.Controls.Add(Me.lblResf30)
        Me.PanelResult.Controls.Add(Me.lblResf31)
        Me.PanelResult.Controls.Add(Me.LabelSQD)
        Me.PanelResult.Controls.Add(Me.LabelSM0)
        Me.PanelResult.Controls.Add(Me.LabelPg)
        Me.PanelResult.Controls.Add(Me.LabelRQDR)
        Me.PanelResult.Controls.Add(Me.LabelSQDR)
        Me.PanelResult.Controls.Add(Me.lblResf29)
        Me.PanelResult.Controls.Add(Me.lblResf26)
        Me.PanelResult.Controls.Add(Me.lblResf28)
        Me.PanelResult.Controls.Add(Me.lblResf24)
        Me.PanelResult.Controls.Add(Me.lblResf27)
        Me.PanelResult.Controls.Add(Me.lblResf25)
        Me.PanelResult.Controls.Add(Me.lblResf23)
        Me.PanelResult.Controls.Add(Me.lblResf22)
        Me.PanelResult.Controls.Add(Me.lblResf21)
        Me.PanelResult.Controls.Add(Me.lblResf16)
        Me.PanelResult.Controls.Add(Me.lblResf17)
        Me.PanelResult.Controls.Add(Me.lblResf12)
        Me.PanelResult.Controls.Add(Me.lblResf9)
        Me.PanelResult.Controls.Add(Me.lblResf3)
        Me.PanelResult.Controls.Add(Me.LabelQLR)
        Me.PanelResult.Controls.Add(Me.LabelMSR1)
        Me.PanelResult.Controls.Add(Me.LabelMLR)
        Me.PanelResult.Controls.Add(Me.lblResfKentei)
        Me.PanelResult.Controls.Add(Me.LabelRQD)
        Me.PanelResult.Controls.Add(Me.LabelMSU)
        Me.PanelResult.Controls.Add(Me.LabelStr)
        Me.PanelResult.Controls.Add(Me.LabelPosY)
        Me.PanelResult.Controls.Add(Me.LabelMSR2)
        Me.PanelResult.Controls.Add(Me.lblPosX)
        Me.PanelResult.Controls.Add(Me.lblResf4)
        Me.PanelResult.Controls.Add(Me.lblResf2)
        Me.PanelResult.Controls.Add(Me.lblResf1)
        Me.PanelResult.Controls.Add(Me.lblResf0)
        Me.PanelResult.Controls.Add(Me.lblResf5)
        Me.PanelResult.Controls.Add(Me.lblResf6)
        Me.PanelResult.Controls.Add(Me.lblResf8)
        Me.PanelResult.Controls.Add(Me.lblResf7)
        Me.PanelResult.Controls.Add(Me.lblResf11)
        Me.PanelResult.Controls.Add(Me.lblResf10)
        Me.PanelResult.Controls.Add(Me.lblResf13)
        Me.PanelResult.Controls.Add(Me.lblResf14)
        Me.PanelResult.Controls.Add(Me.lblResf15)
        Me.PanelResult.Controls.Add(Me.lblResf18)
        Me.PanelResult.Controls.Add(Me.lblResf19)
        Me.PanelResult.Controls.Add(Me.lblResf20)
        Me.PanelResult.Controls.Add(Me.lblResf38)
        Me.PanelResult.Location = New System.Drawing.Point(8, 92)
        Me.PanelResult.Name = "PanelResult"
        Me.PanelResult.Size = New System.Drawing.Size(328, 316)
        Me.PanelResult.TabIndex = Sn1max
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.ForeColor = System.Drawing.Color.Gray
        Me.Label40.Location = New System.Drawing.Point(60, 294)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(11, 12)
        Me.Label40.TabIndex = 70
        Me.Label40.Text = "%"
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.ForeColor = System.Drawing.Color.Gray
        Me.Label36.Location = New System.Drawing.Point(60, 274)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(33, 12)
        Me.Label36.TabIndex = 70
        Me.Label36.Text = "kN･m"
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.ForeColor = System.Drawing.Color.Gray
        Me.Label35.Location = New System.Drawing.Point(8, 64)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(57, 12)
        Me.Label35.TabIndex = 70
        Me.Label35.Text = "kN , kN･m"
        '
        'lblResf46
        '
        Me.lblResf46.BackColor = System.Drawing.Color.White
        Me.lblResf46.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblResf46.Location = New System.Drawing.Point(220, 292)
        Me.lblResf46.Name = "lblResf46"
        Me.lblResf46.Size = New System.Drawing.Size(48, 16)
        Me.lblResf46.TabIndex = 68
        Me.lblResf46.Text = "46"
        Me.lblResf46.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblResf47
        '
        Me.lblResf47.BackColor = System.Drawing.Color.White
        Me.lblResf47.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblResf47.Location = New System.Drawing.Point(272, 292)
        Me.lblResf47.Name = "lblResf47"
        Me.lblResf47.Size = New System.Drawing.Size(48, 16)
        Me.lblResf47.TabIndex = 69
        Me.lblResf47.Text = "47"
        Me.lblResf47.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblResf45
        '
        Me.lblResf45.BackColor = System.Drawing.Color.White
        Me.lblResf45.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblResf45.Location = New System.Drawing.Point(164, 292)
        Me.lblResf45.Name = "lblResf45"
        Me.lblResf45.Size = New System.Drawing.Size(48, 16)
        Me.lblResf45.TabIndex = 67
        Me.lblResf45.Text = "45"
        Me.lblResf45.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblResf44
        '
        Me.lblResf44.BackColor = System.Drawing.Color.White
        Me.lblResf44.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblResf44.Location = New System.Drawing.Point(112, 292)
        Me.lblResf44.Name = "lblResf44"
        Me.lblResf44.Size = New System.Drawing.Size(48, 16)
        Me.lblResf44.TabIndex = 66
        Me.lblResf44.Text = "44"
        Me.lblResf44.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblResf43
        '
        Me.lblResf43.BackColor = System.Drawing.Color.White
        Me.lblResf43.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblResf43.Location = New System.Drawing.Point(272, 272)
        Me.lblResf43.Name = "lblResf43"
        Me.lblResf43.Size = New System.Drawing.Size(48, 16)
        Me.lblResf43.TabIndex = 64
        Me.lblResf43.Text = "43"
        Me.lblResf43.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblResf42
        '
        Me.lblResf42.BackColor = System.Drawing.Color.White
        Me.lblResf42.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblResf42.Location = New System.Drawing.Point(220, 272)
        Me.lblResf42.Name = "lblResf42"
        Me.lblResf42.Size = New System.Drawing.Size(48, 16)
        Me.lblResf42.TabIndex = 63
        Me.lblResf42.Text = "42"
        Me.lblResf42.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblResf40
        '
        Me.lblResf40.BackColor = System.Drawing.Color.White
        Me.lblResf40.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblResf40.Location = New System.Drawing.Point(112, 272)
        Me.lblResf40.Name = "lblResf40"
        Me.lblResf40.Size = New System.Drawing.Size(48, 16)
        Me.lblResf40.TabIndex = 61
        Me.lblResf40.Text = "40"
        Me.lblResf40.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblResf41
        '
        Me.lblResf41.BackColor = System.Drawing.Color.White
        Me.lblResf41.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblResf41.Location = New System.Drawing.Point(164, 272)
        Me.lblResf41.Name = "lblResf41"
        Me.lblResf41.Size = New System.Drawing.Size(48, 16)
        Me.lblResf41.TabIndex = 62
        Me.lblResf41.Text = "41"
        Me.lblResf41.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label27
        '
        Me.Label27.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label27.Location = New System.Drawing.Point(272, 24)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(48, 16)
        Me.Label27.TabIndex = 6
        Me.Label27.Text = "柱脚"
        Me.Label27.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label25
        '
        Me.Label25.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label25.Location = New System.Drawing.Point(164, 24)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(48, 16)
        Me.Label25.TabIndex = 4
        Me.Label25.Text = "柱脚"
        Me.Label25.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label24
        '
        Me.Label24.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label24.Location = New System.Drawing.Point(220, 24)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(48, 16)
        Me.Label24.TabIndex = 5
        Me.Label24.Text = "柱頭"
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label23
        '
        Me.Label23.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label23.Location = New System.Drawing.Point(112, 24)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(48, 16)
        Me.Label23.TabIndex = 3
        Me.Label23.Text = "柱頭"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblResf39
        '
        Me.lblResf39.BackColor = System.Drawing.Color.White
        Me.lblResf39.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblResf39.ForeColor = System.Drawing.Color.Black
        Me.lblResf39.Location = New System.Drawing.Point(272, 248)
        Me.lblResf39.Name = "lblResf39"
        Me.lblResf39.Size = New System.Drawing.Size(48, 16)
        Me.lblResf39.TabIndex = 59
        Me.lblResf39.Text = "39"
        Me.lblResf39.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'LabelNS2
        '
        Me.LabelNS2.AutoSize = True
        Me.LabelNS2.BackColor = System.Drawing.Color.Transparent
        Me.LabelNS2.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelNS2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelNS2.Location = New System.Drawing.Point(64, 64)
        Me.LabelNS2.Name = "LabelNS2"
        Me.LabelNS2.Size = New System.Drawing.Size(38, 14)
        Me.LabelNS2.TabIndex = 11
        Me.LabelNS2.Text = " NS－"
        '
        'LabelNS1
        '
        Me.LabelNS1.AutoSize = True
        Me.LabelNS1.BackColor = System.Drawing.Color.Transparent
        Me.LabelNS1.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelNS1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelNS1.Location = New System.Drawing.Point(64, 44)
        Me.LabelNS1.Name = "LabelNS1"
        Me.LabelNS1.Size = New System.Drawing.Size(38, 14)
        Me.LabelNS1.TabIndex = 8
        Me.LabelNS1.Text = " NS＋"
        '
        'lblResf36
        '
        Me.lblResf36.BackColor = System.Drawing.Color.White
        Me.lblResf36.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblResf36.Location = New System.Drawing.Point(112, 248)
        Me.lblResf36.Name = "lblResf36"
        Me.lblResf36.Size = New System.Drawing.Size(48, 16)
        Me.lblResf36.TabIndex = 56
        Me.lblResf36.Text = "36"
        Me.lblResf36.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblResf34
        '
        Me.lblResf34.BackColor = System.Drawing.Color.White
        Me.lblResf34.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblResf34.Location = New System.Drawing.Point(220, 228)
        Me.lblResf34.Name = "lblResf34"
        Me.lblResf34.Size = New System.Drawing.Size(48, 16)
        Me.lblResf34.TabIndex = 53
        Me.lblResf34.Text = "34"
        Me.lblResf34.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblResf37
        '
        Me.lblResf37.BackColor = System.Drawing.Color.White
        Me.lblResf37.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblResf37.Location = New System.Drawing.Point(164, 248)
        Me.lblResf37.Name = "lblResf37"
        Me.lblResf37.Size = New System.Drawing.Size(48, 16)
        Me.lblResf37.TabIndex = 57
        Me.lblResf37.Text = "37"
        Me.lblResf37.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblResf35
        '
        Me.lblResf35.BackColor = System.Drawing.Color.White
        Me.lblResf35.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblResf35.Location = New System.Drawing.Point(272, 228)
        Me.lblResf35.Name = "lblResf35"
        Me.lblResf35.Size = New System.Drawing.Size(48, 16)
        Me.lblResf35.TabIndex = 54
        Me.lblResf35.Text = "35"
        Me.lblResf35.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblResf33
        '
        Me.lblResf33.BackColor = System.Drawing.Color.White
        Me.lblResf33.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblResf33.Location = New System.Drawing.Point(164, 228)
        Me.lblResf33.Name = "lblResf33"
        Me.lblResf33.Size = New System.Drawing.Size(48, 16)
        Me.lblResf33.TabIndex = 52
        Me.lblResf33.Text = "33"
        Me.lblResf33.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblResf32
        '
        Me.lblResf32.BackColor = System.Drawing.Color.White
        Me.lblResf32.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblResf32.Location = New System.Drawing.Point(112, 228)
        Me.lblResf32.Name = "lblResf32"
        Me.lblResf32.Size = New System.Drawing.Size(48, 16)
        Me.lblResf32.TabIndex = 51
        Me.lblResf32.Text = "32"
        Me.lblResf32.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblResf30
        '
        Me.lblResf30.BackColor = System.Drawing.Color.White
        Me.lblResf30.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblResf30.Location = New System.Drawing.Point(220, 208)
        Me.lblResf30.Name = "lblResf30"
        Me.lblResf30.Size = New System.Drawing.Size(48, 16)
        Me.lblResf30.TabIndex = 48
        Me.lblResf30.Text = "30"
        Me.lblResf30.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblResf31
        '
        Me.lblResf31.BackColor = System.Drawing.Color.White
        Me.lblResf31.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblResf31.Location = New System.Drawing.Point(272, 208)
        Me.lblResf31.Name = "lblResf31"
        Me.lblResf31.Size = New System.Drawing.Size(48, 16)
        Me.lblResf31.TabIndex = 49
        Me.lblResf31.Text = "31"
        Me.lblResf31.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'LabelSQD
        '
        Me.LabelSQD.AutoSize = True
        Me.LabelSQD.BackColor = System.Drawing.Color.Transparent
        Me.LabelSQD.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelSQD.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelSQD.Location = New System.Drawing.Point(64, 104)
        Me.LabelSQD.Name = "LabelSQD"
        Me.LabelSQD.Size = New System.Drawing.Size(32, 14)
        Me.LabelSQD.TabIndex = 19
        Me.LabelSQD.Text = " sQd"
        '
        'LabelSM0
        '
        Me.LabelSM0.AutoSize = True
        Me.LabelSM0.BackColor = System.Drawing.Color.Transparent
        Me.LabelSM0.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelSM0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelSM0.Location = New System.Drawing.Point(24, 272)
        Me.LabelSM0.Name = "LabelSM0"
        Me.LabelSM0.Size = New System.Drawing.Size(28, 14)
        Me.LabelSM0.TabIndex = 60
        Me.LabelSM0.Text = "sMo"
        '
        'LabelPg
        '
        Me.LabelPg.AutoSize = True
        Me.LabelPg.BackColor = System.Drawing.Color.Transparent
        Me.LabelPg.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelPg.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelPg.Location = New System.Drawing.Point(24, 292)
        Me.LabelPg.Name = "LabelPg"
        Me.LabelPg.Size = New System.Drawing.Size(21, 14)
        Me.LabelPg.TabIndex = 65
        Me.LabelPg.Text = "pg"
        '
        'LabelRQDR
        '
        Me.LabelRQDR.AutoSize = True
        Me.LabelRQDR.BackColor = System.Drawing.Color.Transparent
        Me.LabelRQDR.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelRQDR.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelRQDR.Location = New System.Drawing.Point(64, 248)
        Me.LabelRQDR.Name = "LabelRQDR"
        Me.LabelRQDR.Size = New System.Drawing.Size(31, 14)
        Me.LabelRQDR.TabIndex = 55
        Me.LabelRQDR.Text = " rQd"
        '
        'LabelSQDR
        '
        Me.LabelSQDR.AutoSize = True
        Me.LabelSQDR.BackColor = System.Drawing.Color.Transparent
        Me.LabelSQDR.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelSQDR.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelSQDR.Location = New System.Drawing.Point(64, 228)
        Me.LabelSQDR.Name = "LabelSQDR"
        Me.LabelSQDR.Size = New System.Drawing.Size(32, 14)
        Me.LabelSQDR.TabIndex = 50
        Me.LabelSQDR.Text = " sQd"
        '
        'lblResf29
        '
        Me.lblResf29.BackColor = System.Drawing.Color.White
        Me.lblResf29.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblResf29.Location = New System.Drawing.Point(164, 208)
        Me.lblResf29.Name = "lblResf29"
        Me.lblResf29.Size = New System.Drawing.Size(48, 16)
        Me.lblResf29.TabIndex = 47
        Me.lblResf29.Text = "29"
        Me.lblResf29.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblResf26
        '
        Me.lblResf26.BackColor = System.Drawing.Color.White
        Me.lblResf26.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblResf26.Location = New System.Drawing.Point(220, 188)
        Me.lblResf26.Name = "lblResf26"
        Me.lblResf26.Size = New System.Drawing.Size(48, 16)
        Me.lblResf26.TabIndex = 43
        Me.lblResf26.Text = "26"
        Me.lblResf26.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblResf28
        '
        Me.lblResf28.BackColor = System.Drawing.Color.White
        Me.lblResf28.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblResf28.Location = New System.Drawing.Point(112, 208)
        Me.lblResf28.Name = "lblResf28"
        Me.lblResf28.Size = New System.Drawing.Size(48, 16)
        Me.lblResf28.TabIndex = 46
        Me.lblResf28.Text = "28"
        Me.lblResf28.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblResf24
        '
        Me.lblResf24.BackColor = System.Drawing.Color.White
        Me.lblResf24.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblResf24.Location = New System.Drawing.Point(112, 188)
        Me.lblResf24.Name = "lblResf24"
        Me.lblResf24.Size = New System.Drawing.Size(48, 16)
        Me.lblResf24.TabIndex = 41
        Me.lblResf24.Text = "24"
        Me.lblResf24.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblResf27
        '
        Me.lblResf27.BackColor = System.Drawing.Color.White
        Me.lblResf27.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblResf27.Location = New System.Drawing.Point(272, 188)
        Me.lblResf27.Name = "lblResf27"
        Me.lblResf27.Size = New System.Drawing.Size(48, 16)
        Me.lblResf27.TabIndex = 44
        Me.lblResf27.Text = "27"
        Me.lblResf27.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblResf25
        '
        Me.lblResf25.BackColor = System.Drawing.Color.White
        Me.lblResf25.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblResf25.Location = New System.Drawing.Point(164, 188)
        Me.lblResf25.Name = "lblResf25"
        Me.lblResf25.Size = New System.Drawing.Size(48, 16)
        Me.lblResf25.TabIndex = 42
        Me.lblResf25.Text = "25"
        Me.lblResf25.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblResf23
        '
        Me.lblResf23.BackColor = System.Drawing.Color.White
        Me.lblResf23.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblResf23.Location = New System.Drawing.Point(272, 168)
        Me.lblResf23.Name = "lblResf23"
        Me.lblResf23.Size = New System.Drawing.Size(48, 16)
        Me.lblResf23.TabIndex = 39
        Me.lblResf23.Text = "23"
        Me.lblResf23.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblResf22
        '
        Me.lblResf22.BackColor = System.Drawing.Color.White
        Me.lblResf22.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblResf22.Location = New System.Drawing.Point(220, 168)
        Me.lblResf22.Name = "lblResf22"
        Me.lblResf22.Size = New System.Drawing.Size(48, 16)
        Me.lblResf22.TabIndex = 38
        Me.lblResf22.Text = "22"
        Me.lblResf22.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblResf21
        '
        Me.lblResf21.BackColor = System.Drawing.Color.White
        Me.lblResf21.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblResf21.Location = New System.Drawing.Point(164, 168)
        Me.lblResf21.Name = "lblResf21"
        Me.lblResf21.Size = New System.Drawing.Size(48, 16)
        Me.lblResf21.TabIndex = 37
        Me.lblResf21.Text = "21"
        Me.lblResf21.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblResf16
        '
        Me.lblResf16.BackColor = System.Drawing.Color.White
        Me.lblResf16.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblResf16.Location = New System.Drawing.Point(112, 148)
        Me.lblResf16.Name = "lblResf16"
        Me.lblResf16.Size = New System.Drawing.Size(48, 16)
        Me.lblResf16.TabIndex = 31
        Me.lblResf16.Text = "16"
        Me.lblResf16.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblResf17
        '
        Me.lblResf17.BackColor = System.Drawing.Color.White
        Me.lblResf17.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblResf17.Location = New System.Drawing.Point(164, 148)
        Me.lblResf17.Name = "lblResf17"
        Me.lblResf17.Size = New System.Drawing.Size(48, 16)
        Me.lblResf17.TabIndex = 32
        Me.lblResf17.Text = "17"
        Me.lblResf17.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblResf12
        '
        Me.lblResf12.BackColor = System.Drawing.Color.White
        Me.lblResf12.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblResf12.Location = New System.Drawing.Point(112, 124)
        Me.lblResf12.Name = "lblResf12"
        Me.lblResf12.Size = New System.Drawing.Size(48, 16)
        Me.lblResf12.TabIndex = 25
        Me.lblResf12.Text = "12"
        Me.lblResf12.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblResf9
        '
        Me.lblResf9.BackColor = System.Drawing.Color.White
        Me.lblResf9.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblResf9.Location = New System.Drawing.Point(164, 104)
        Me.lblResf9.Name = "lblResf9"
        Me.lblResf9.Size = New System.Drawing.Size(48, 16)
        Me.lblResf9.TabIndex = 21
        Me.lblResf9.Text = "9"
        Me.lblResf9.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblResf3
        '
        Me.lblResf3.BackColor = System.Drawing.Color.White
        Me.lblResf3.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblResf3.Location = New System.Drawing.Point(220, 64)
        Me.lblResf3.Name = "lblResf3"
        Me.lblResf3.Size = New System.Drawing.Size(100, 16)
        Me.lblResf3.TabIndex = Sn1max
        Me.lblResf3.Text = "3"
        Me.lblResf3.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'LabelQLR
        '
        Me.LabelQLR.AutoSize = True
        Me.LabelQLR.BackColor = System.Drawing.Color.Transparent
        Me.LabelQLR.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelQLR.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelQLR.Location = New System.Drawing.Point(64, 208)
        Me.LabelQLR.Name = "LabelQLR"
        Me.LabelQLR.Size = New System.Drawing.Size(26, 14)
        Me.LabelQLR.TabIndex = 45
        Me.LabelQLR.Text = " QL"
        '
        'LabelMSR1
        '
        Me.LabelMSR1.AutoSize = True
        Me.LabelMSR1.BackColor = System.Drawing.Color.Transparent
        Me.LabelMSR1.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelMSR1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelMSR1.Location = New System.Drawing.Point(64, 168)
        Me.LabelMSR1.Name = "LabelMSR1"
        Me.LabelMSR1.Size = New System.Drawing.Size(39, 14)
        Me.LabelMSR1.TabIndex = 35
        Me.LabelMSR1.Text = " MS＋"
        '
        'LabelMLR
        '
        Me.LabelMLR.AutoSize = True
        Me.LabelMLR.BackColor = System.Drawing.Color.Transparent
        Me.LabelMLR.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelMLR.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelMLR.Location = New System.Drawing.Point(64, 148)
        Me.LabelMLR.Name = "LabelMLR"
        Me.LabelMLR.Size = New System.Drawing.Size(26, 14)
        Me.LabelMLR.TabIndex = 30
        Me.LabelMLR.Text = " ML"
        '
        'lblResfKentei
        '
        Me.lblResfKentei.AutoSize = True
        Me.lblResfKentei.BackColor = System.Drawing.Color.Transparent
        Me.lblResfKentei.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblResfKentei.Location = New System.Drawing.Point(8, 150)
        Me.lblResfKentei.Name = "lblResfKentei"
        Me.lblResfKentei.Size = New System.Drawing.Size(41, 12)
        Me.lblResfKentei.TabIndex = 29
        Me.lblResfKentei.Text = "検定比"
        '
        'LabelRQD
        '
        Me.LabelRQD.AutoSize = True
        Me.LabelRQD.BackColor = System.Drawing.Color.Transparent
        Me.LabelRQD.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelRQD.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelRQD.Location = New System.Drawing.Point(64, 124)
        Me.LabelRQD.Name = "LabelRQD"
        Me.LabelRQD.Size = New System.Drawing.Size(31, 14)
        Me.LabelRQD.TabIndex = 24
        Me.LabelRQD.Text = " rQd"
        '
        'LabelMSU
        '
        Me.LabelMSU.AutoSize = True
        Me.LabelMSU.BackColor = System.Drawing.Color.Transparent
        Me.LabelMSU.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelMSU.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelMSU.Location = New System.Drawing.Point(64, 84)
        Me.LabelMSU.Name = "LabelMSU"
        Me.LabelMSU.Size = New System.Drawing.Size(27, 14)
        Me.LabelMSU.TabIndex = 14
        Me.LabelMSU.Text = " MS"
        '
        'LabelStr
        '
        Me.LabelStr.AutoSize = True
        Me.LabelStr.BackColor = System.Drawing.Color.Transparent
        Me.LabelStr.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelStr.Location = New System.Drawing.Point(8, 46)
        Me.LabelStr.Name = "LabelStr"
        Me.LabelStr.Size = New System.Drawing.Size(53, 12)
        Me.LabelStr.TabIndex = 7
        Me.LabelStr.Text = "短期応力"
        '
        'LabelPosY
        '
        Me.LabelPosY.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelPosY.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelPosY.Location = New System.Drawing.Point(220, 4)
        Me.LabelPosY.Name = "LabelPosY"
        Me.LabelPosY.Size = New System.Drawing.Size(100, 16)
        Me.LabelPosY.TabIndex = 2
        Me.LabelPosY.Text = "Y方向"
        Me.LabelPosY.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabelMSR2
        '
        Me.LabelMSR2.AutoSize = True
        Me.LabelMSR2.BackColor = System.Drawing.Color.Transparent
        Me.LabelMSR2.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelMSR2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelMSR2.Location = New System.Drawing.Point(64, 188)
        Me.LabelMSR2.Name = "LabelMSR2"
        Me.LabelMSR2.Size = New System.Drawing.Size(39, 14)
        Me.LabelMSR2.TabIndex = 40
        Me.LabelMSR2.Text = " MS－"
        '
        'lblPosX
        '
        Me.lblPosX.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPosX.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPosX.Location = New System.Drawing.Point(112, 4)
        Me.lblPosX.Name = "lblPosX"
        Me.lblPosX.Size = New System.Drawing.Size(100, 16)
        Me.lblPosX.TabIndex = 1
        Me.lblPosX.Text = "X方向"
        Me.lblPosX.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblResf4
        '
        Me.lblResf4.BackColor = System.Drawing.Color.White
        Me.lblResf4.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblResf4.Location = New System.Drawing.Point(112, 84)
        Me.lblResf4.Name = "lblResf4"
        Me.lblResf4.Size = New System.Drawing.Size(48, 16)
        Me.lblResf4.TabIndex = 15
        Me.lblResf4.Text = "4"
        Me.lblResf4.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblResf2
        '
        Me.lblResf2.BackColor = System.Drawing.Color.White
        Me.lblResf2.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblResf2.Location = New System.Drawing.Point(112, 64)
        Me.lblResf2.Name = "lblResf2"
        Me.lblResf2.Size = New System.Drawing.Size(100, 16)
        Me.lblResf2.TabIndex = 12
        Me.lblResf2.Text = "2"
        Me.lblResf2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblResf1
        '
        Me.lblResf1.BackColor = System.Drawing.Color.White
        Me.lblResf1.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblResf1.Location = New System.Drawing.Point(220, 44)
        Me.lblResf1.Name = "lblResf1"
        Me.lblResf1.Size = New System.Drawing.Size(100, 16)
        Me.lblResf1.TabIndex = 10
        Me.lblResf1.Text = "1"
        Me.lblResf1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblResf0
        '
        Me.lblResf0.BackColor = System.Drawing.Color.White
        Me.lblResf0.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblResf0.Location = New System.Drawing.Point(112, 44)
        Me.lblResf0.Name = "lblResf0"
        Me.lblResf0.Size = New System.Drawing.Size(100, 16)
        Me.lblResf0.TabIndex = 9
        Me.lblResf0.Text = "0"
        Me.lblResf0.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblResf5
        '
        Me.lblResf5.BackColor = System.Drawing.Color.White
        Me.lblResf5.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblResf5.Location = New System.Drawing.Point(164, 84)
        Me.lblResf5.Name = "lblResf5"
        Me.lblResf5.Size = New System.Drawing.Size(48, 16)
        Me.lblResf5.TabIndex = 16
        Me.lblResf5.Text = "5"
        Me.lblResf5.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblResf6
        '
        Me.lblResf6.BackColor = System.Drawing.Color.White
        Me.lblResf6.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblResf6.Location = New System.Drawing.Point(220, 84)
        Me.lblResf6.Name = "lblResf6"
        Me.lblResf6.Size = New System.Drawing.Size(48, 16)
        Me.lblResf6.TabIndex = 17
        Me.lblResf6.Text = "6"
        Me.lblResf6.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblResf8
        '
        Me.lblResf8.BackColor = System.Drawing.Color.White
        Me.lblResf8.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblResf8.Location = New System.Drawing.Point(112, 104)
        Me.lblResf8.Name = "lblResf8"
        Me.lblResf8.Size = New System.Drawing.Size(48, 16)
        Me.lblResf8.TabIndex = 20
        Me.lblResf8.Text = "8"
        Me.lblResf8.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblResf7
        '
        Me.lblResf7.BackColor = System.Drawing.Color.White
        Me.lblResf7.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblResf7.Location = New System.Drawing.Point(272, 84)
        Me.lblResf7.Name = "lblResf7"
        Me.lblResf7.Size = New System.Drawing.Size(48, 16)
        Me.lblResf7.TabIndex = 18
        Me.lblResf7.Text = "7"
        Me.lblResf7.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblResf11
        '
        Me.lblResf11.BackColor = System.Drawing.Color.White
        Me.lblResf11.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblResf11.Location = New System.Drawing.Point(272, 104)
        Me.lblResf11.Name = "lblResf11"
        Me.lblResf11.Size = New System.Drawing.Size(48, 16)
        Me.lblResf11.TabIndex = 23
        Me.lblResf11.Text = "11"
        Me.lblResf11.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblResf10
        '
        Me.lblResf10.BackColor = System.Drawing.Color.White
        Me.lblResf10.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblResf10.Location = New System.Drawing.Point(220, 104)
        Me.lblResf10.Name = "lblResf10"
        Me.lblResf10.Size = New System.Drawing.Size(48, 16)
        Me.lblResf10.TabIndex = 22
        Me.lblResf10.Text = "10"
        Me.lblResf10.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblResf13
        '
        Me.lblResf13.BackColor = System.Drawing.Color.White
        Me.lblResf13.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblResf13.Location = New System.Drawing.Point(164, 124)
        Me.lblResf13.Name = "lblResf13"
        Me.lblResf13.Size = New System.Drawing.Size(48, 16)
        Me.lblResf13.TabIndex = 26
        Me.lblResf13.Text = "13"
        Me.lblResf13.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblResf14
        '
        Me.lblResf14.BackColor = System.Drawing.Color.White
        Me.lblResf14.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblResf14.Location = New System.Drawing.Point(220, 124)
        Me.lblResf14.Name = "lblResf14"
        Me.lblResf14.Size = New System.Drawing.Size(48, 16)
        Me.lblResf14.TabIndex = 27
        Me.lblResf14.Text = "14"
        Me.lblResf14.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblResf15
        '
        Me.lblResf15.BackColor = System.Drawing.Color.White
        Me.lblResf15.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblResf15.Location = New System.Drawing.Point(272, 124)
        Me.lblResf15.Name = "lblResf15"
        Me.lblResf15.Size = New System.Drawing.Size(48, 16)
        Me.lblResf15.TabIndex = 28
        Me.lblResf15.Text = "15"
        Me.lblResf15.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblResf18
        '
        Me.lblResf18.BackColor = System.Drawing.Color.White
        Me.lblResf18.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblResf18.Location = New System.Drawing.Point(220, 148)
        Me.lblResf18.Name = "lblResf18"
        Me.lblResf18.Size = New System.Drawing.Size(48, 16)
        Me.lblResf18.TabIndex = 33
        Me.lblResf18.Text = "18"
        Me.lblResf18.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblResf19
        '
        Me.lblResf19.BackColor = System.Drawing.Color.White
        Me.lblResf19.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblResf19.Location = New System.Drawing.Point(272, 148)
        Me.lblResf19.Name = "lblResf19"
        Me.lblResf19.Size = New System.Drawing.Size(48, 16)
        Me.lblResf19.TabIndex = 34
        Me.lblResf19.Text = "19"
        Me.lblResf19.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblResf20
        '
        Me.lblResf20.BackColor = System.Drawing.Color.White
        Me.lblResf20.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblResf20.Location = New System.Drawing.Point(112, 168)
        Me.lblResf20.Name = "lblResf20"
        Me.lblResf20.Size = New System.Drawing.Size(48, 16)
        Me.lblResf20.TabIndex = 36
        Me.lblResf20.Text = "20"
        Me.lblResf20.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblResf38
        '
        Me.lblResf38.BackColor = System.Drawing.Color.White
        Me.lblResf38.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblResf38.Location = New System.Drawing.Point(220, 248)
        Me.lblResf38.Name = "lblResf38"
        Me.lblResf38.Size = New System.Drawing.Size(48, 16)
        Me.lblResf38.TabIndex = 58
        Me.lblResf38.Text = "38"
        Me.lblResf38.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'btnCalc0
        '
        Me.btnCalc0.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnCalc0.Location = New System.Drawing.Point(16, 420)
        Me.btnCalc0.Name = "btnCalc0"
        Me.btnCalc0.Size = New System.Drawing.Size(76, 24)
        Me.btnCalc0.TabIndex = 14
        Me.btnCalc0.Text = "検定計算"
        '
        'frmColSRC
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(682, 563)
        Me.Controls.Add(Me.btnSection)
        Me.Controls.Add(Me.LabelCurData)
        Me.Controls.Add(Me.Label39)
        Me.Controls.Add(Me.PanelData)
        Me.Controls.Add(Me.lblWarning)
        Me.Controls.Add(Me.Label38)
        Me.Controls.Add(Me.Label37)
        Me.Controls.Add(Me.cboTitle)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.cboMode)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.PanelResult)
        Me.Controls.Add(Me.btnCalc0)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmColSRC"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "柱の設計(SRC)"
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.PanelData.ResumeLayout(False)
        Me.PanelData.PerformLayout()
        CType(Me.txtDati0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDati6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDati1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDati4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDati5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDati3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDati7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDati2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelResult.ResumeLayout(False)
        Me.PanelResult.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
