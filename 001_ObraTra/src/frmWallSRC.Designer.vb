Partial Class frmWallSRC
    Inherits System.Windows.Forms.Form

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmWallSRC))
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip
        Me.btnPrint = New System.Windows.Forms.ToolStripButton
        Me.btnPreview = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.btnBefore = New System.Windows.Forms.ToolStripButton
        Me.btnNext = New System.Windows.Forms.ToolStripButton
        Me.btnClose = New System.Windows.Forms.ToolStripButton
        Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument
        Me.PrintDialog1 = New System.Windows.Forms.PrintDialog
        Me.LabelCurData = New System.Windows.Forms.Label
        Me.Label39 = New System.Windows.Forms.Label
        Me.lblWarning = New System.Windows.Forms.Label
        Me.Label38 = New System.Windows.Forms.Label
        Me.Label37 = New System.Windows.Forms.Label
        Me.cboTitle = New System.Windows.Forms.ComboBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.cboMode = New System.Windows.Forms.ComboBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.btnCalc0 = New System.Windows.Forms.Button
        Me.PanelResult1 = New System.Windows.Forms.Panel
        Me.Label46 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label34 = New System.Windows.Forms.Label
        Me.Label47 = New System.Windows.Forms.Label
        Me.Label45 = New System.Windows.Forms.Label
        Me.lblResf15 = New System.Windows.Forms.Label
        Me.Label51 = New System.Windows.Forms.Label
        Me.Label50 = New System.Windows.Forms.Label
        Me.Label49 = New System.Windows.Forms.Label
        Me.Label48 = New System.Windows.Forms.Label
        Me.Label29 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.lblResf13 = New System.Windows.Forms.Label
        Me.lblResf12 = New System.Windows.Forms.Label
        Me.lblResf14 = New System.Windows.Forms.Label
        Me.Label23 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label22 = New System.Windows.Forms.Label
        Me.lblResf10 = New System.Windows.Forms.Label
        Me.Label21 = New System.Windows.Forms.Label
        Me.Label20 = New System.Windows.Forms.Label
        Me.Label19 = New System.Windows.Forms.Label
        Me.Label43 = New System.Windows.Forms.Label
        Me.Label18 = New System.Windows.Forms.Label
        Me.Label17 = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.Label27 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label24 = New System.Windows.Forms.Label
        Me.lblResf9 = New System.Windows.Forms.Label
        Me.lblResf3 = New System.Windows.Forms.Label
        Me.lblResf4 = New System.Windows.Forms.Label
        Me.lblResf2 = New System.Windows.Forms.Label
        Me.lblResf1 = New System.Windows.Forms.Label
        Me.lblResf0 = New System.Windows.Forms.Label
        Me.lblResf5 = New System.Windows.Forms.Label
        Me.lblResf6 = New System.Windows.Forms.Label
        Me.lblResf8 = New System.Windows.Forms.Label
        Me.lblResf7 = New System.Windows.Forms.Label
        Me.lblResf11 = New System.Windows.Forms.Label
        Me.Label44 = New System.Windows.Forms.Label
        Me.Label33 = New System.Windows.Forms.Label
        Me.Label31 = New System.Windows.Forms.Label
        Me.Label26 = New System.Windows.Forms.Label
        Me.PanelData1 = New System.Windows.Forms.Panel
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label42 = New System.Windows.Forms.Label
        Me.LabelRinsetsu = New System.Windows.Forms.Label
        Me.LabelDatf25 = New System.Windows.Forms.Label
        Me.Label32 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.LabelDatf14 = New System.Windows.Forms.Label
        Me.LabelDatf22 = New System.Windows.Forms.Label
        Me.LabelDatf23 = New System.Windows.Forms.Label
        Me.Label41 = New System.Windows.Forms.Label
        Me.Label52 = New System.Windows.Forms.Label
        Me.Label53 = New System.Windows.Forms.Label
        Me.Label40 = New System.Windows.Forms.Label
        Me.Label54 = New System.Windows.Forms.Label
        Me.LabelDatf9 = New System.Windows.Forms.Label
        Me.Label57 = New System.Windows.Forms.Label
        Me.LabelDatf11 = New System.Windows.Forms.Label
        Me.LabelDatf18 = New System.Windows.Forms.Label
        Me.LabelDatf13 = New System.Windows.Forms.Label
        Me.Label58 = New System.Windows.Forms.Label
        Me.LabelDatf12 = New System.Windows.Forms.Label
        Me.Label59 = New System.Windows.Forms.Label
        Me.Label36 = New System.Windows.Forms.Label
        Me.LabelDatf17 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label60 = New System.Windows.Forms.Label
        Me.Label35 = New System.Windows.Forms.Label
        Me.Label61 = New System.Windows.Forms.Label
        Me.LabelDatf10 = New System.Windows.Forms.Label
        Me.LabelDatf16 = New System.Windows.Forms.Label
        Me.LabelDatf20 = New System.Windows.Forms.Label
        Me.LabelBDL = New System.Windows.Forms.Label
        Me.Label62 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.LabelDatf15 = New System.Windows.Forms.Label
        Me.LabelDatf21 = New System.Windows.Forms.Label
        Me.txtDati = New System.Windows.Forms.NumericUpDown
        Me.Label63 = New System.Windows.Forms.Label
        Me.LabelHashira = New System.Windows.Forms.Label
        Me.Label64 = New System.Windows.Forms.Label
        Me.cboBar1 = New System.Windows.Forms.ComboBox
        Me.LabelDatf24 = New System.Windows.Forms.Label
        Me.Label65 = New System.Windows.Forms.Label
        Me.LabelWari = New System.Windows.Forms.Label
        Me.Label66 = New System.Windows.Forms.Label
        Me.LabelDatf19 = New System.Windows.Forms.Label
        Me.Label25 = New System.Windows.Forms.Label
        Me.Label67 = New System.Windows.Forms.Label
        Me.LabelDatf3 = New System.Windows.Forms.Label
        Me.Label68 = New System.Windows.Forms.Label
        Me.LabelDatf7 = New System.Windows.Forms.Label
        Me.Label69 = New System.Windows.Forms.Label
        Me.LabelSh = New System.Windows.Forms.Label
        Me.LabelHPL = New System.Windows.Forms.Label
        Me.LabelDatf1 = New System.Windows.Forms.Label
        Me.LabelDatf2 = New System.Windows.Forms.Label
        Me.LabelDatf8 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.LabelL = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.LabelDatf0 = New System.Windows.Forms.Label
        Me.LabelDatf4 = New System.Windows.Forms.Label
        Me.LabelDatf5 = New System.Windows.Forms.Label
        Me.LabelDatf6 = New System.Windows.Forms.Label
        Me.LabelT = New System.Windows.Forms.Label
        Me.LabelQE = New System.Windows.Forms.Label
        Me.LabelBar = New System.Windows.Forms.Label
        Me.ToolStrip1.SuspendLayout()
        Me.PanelResult1.SuspendLayout()
        Me.PanelData1.SuspendLayout()
        CType(Me.txtDati, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        Me.ToolStrip1.BackColor = System.Drawing.SystemColors.Control
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnPrint, Me.btnPreview, Me.ToolStripSeparator1, Me.btnBefore, Me.btnNext, Me.btnClose})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(634, 25)
        Me.ToolStrip1.TabIndex = 3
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
        'PrintDocument1
        '
        '
        'LabelCurData
        '
        Me.LabelCurData.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelCurData.Location = New System.Drawing.Point(576, 36)
        Me.LabelCurData.Name = "LabelCurData"
        Me.LabelCurData.Size = New System.Drawing.Size(56, 16)
        Me.LabelCurData.TabIndex = 23
        Me.LabelCurData.Text = "-"
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label39.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label39.Location = New System.Drawing.Point(276, 64)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(62, 12)
        Me.Label39.TabIndex = 18
        Me.Label39.Text = "基本データ"
        '
        'lblWarning
        '
        Me.lblWarning.Location = New System.Drawing.Point(116, 64)
        Me.lblWarning.Name = "lblWarning"
        Me.lblWarning.Size = New System.Drawing.Size(152, 16)
        Me.lblWarning.TabIndex = 17
        Me.lblWarning.Text = "なし"
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Location = New System.Drawing.Point(72, 64)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(39, 12)
        Me.Label38.TabIndex = 16
        Me.Label38.Text = "警告 ："
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label37.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label37.Location = New System.Drawing.Point(12, 64)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(57, 12)
        Me.Label37.TabIndex = 15
        Me.Label37.Text = "計算結果"
        '
        'cboTitle
        '
        Me.cboTitle.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTitle.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboTitle.Location = New System.Drawing.Point(388, 32)
        Me.cboTitle.Name = "cboTitle"
        Me.cboTitle.Size = New System.Drawing.Size(180, 22)
        Me.cboTitle.TabIndex = 22
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(288, 36)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(90, 12)
        Me.Label2.TabIndex = 21
        Me.Label2.Text = "表示している部材"
        '
        'cboMode
        '
        Me.cboMode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboMode.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboMode.Items.AddRange(New Object() {"出力指定がある全部材", "ＮＧ部材のみ"})
        Me.cboMode.Location = New System.Drawing.Point(128, 32)
        Me.cboMode.Name = "cboMode"
        Me.cboMode.Size = New System.Drawing.Size(144, 22)
        Me.cboMode.TabIndex = 20
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 36)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(106, 12)
        Me.Label1.TabIndex = 19
        Me.Label1.Text = "表示する部材の種類"
        '
        'btnCalc0
        '
        Me.btnCalc0.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnCalc0.Location = New System.Drawing.Point(16, 392)
        Me.btnCalc0.Name = "btnCalc0"
        Me.btnCalc0.Size = New System.Drawing.Size(84, 24)
        Me.btnCalc0.TabIndex = 13
        Me.btnCalc0.Text = "計算"
        '
        'PanelResult1
        '
        Me.PanelResult1.BackColor = System.Drawing.Color.FromArgb(CType(CType(212, Byte), Integer), CType(CType(212, Byte), Integer), CType(CType(212, Byte), Integer))
        Me.PanelResult1.Controls.Add(Me.Label46)
        Me.PanelResult1.Controls.Add(Me.Label6)
        Me.PanelResult1.Controls.Add(Me.Label34)
        Me.PanelResult1.Controls.Add(Me.Label47)
        Me.PanelResult1.Controls.Add(Me.Label45)
        Me.PanelResult1.Controls.Add(Me.lblResf15)
        Me.PanelResult1.Controls.Add(Me.Label51)
        Me.PanelResult1.Controls.Add(Me.Label50)
        Me.PanelResult1.Controls.Add(Me.Label49)
        Me.PanelResult1.Controls.Add(Me.Label48)
        Me.PanelResult1.Controls.Add(Me.Label29)
        Me.PanelResult1.Controls.Add(Me.Label13)
        Me.PanelResult1.Controls.Add(Me.lblResf13)
        Me.PanelResult1.Controls.Add(Me.lblResf12)
        Me.PanelResult1.Controls.Add(Me.lblResf14)
        Me.PanelResult1.Controls.Add(Me.Label23)
        Me.PanelResult1.Controls.Add(Me.Label7)
        Me.PanelResult1.Controls.Add(Me.Label22)
        Me.PanelResult1.Controls.Add(Me.lblResf10)
        Me.PanelResult1.Controls.Add(Me.Label21)
        Me.PanelResult1.Controls.Add(Me.Label20)
        Me.PanelResult1.Controls.Add(Me.Label19)
        Me.PanelResult1.Controls.Add(Me.Label43)
        Me.PanelResult1.Controls.Add(Me.Label18)
        Me.PanelResult1.Controls.Add(Me.Label17)
        Me.PanelResult1.Controls.Add(Me.Label16)
        Me.PanelResult1.Controls.Add(Me.Label27)
        Me.PanelResult1.Controls.Add(Me.Label9)
        Me.PanelResult1.Controls.Add(Me.Label24)
        Me.PanelResult1.Controls.Add(Me.lblResf9)
        Me.PanelResult1.Controls.Add(Me.lblResf3)
        Me.PanelResult1.Controls.Add(Me.lblResf4)
        Me.PanelResult1.Controls.Add(Me.lblResf2)
        Me.PanelResult1.Controls.Add(Me.lblResf1)
        Me.PanelResult1.Controls.Add(Me.lblResf0)
        Me.PanelResult1.Controls.Add(Me.lblResf5)
        Me.PanelResult1.Controls.Add(Me.lblResf6)
        Me.PanelResult1.Controls.Add(Me.lblResf8)
        Me.PanelResult1.Controls.Add(Me.lblResf7)
        Me.PanelResult1.Controls.Add(Me.lblResf11)
        Me.PanelResult1.Controls.Add(Me.Label44)
        Me.PanelResult1.Controls.Add(Me.Label33)
        Me.PanelResult1.Controls.Add(Me.Label31)
        Me.PanelResult1.Controls.Add(Me.Label26)
        Me.PanelResult1.Location = New System.Drawing.Point(12, 88)
        Me.PanelResult1.Name = "PanelResult1"
        Me.PanelResult1.Size = New System.Drawing.Size(248, 292)
        Me.PanelResult1.TabIndex = 24
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.BackColor = System.Drawing.Color.Transparent
        Me.Label46.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label46.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label46.Location = New System.Drawing.Point(12, 268)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(69, 14)
        Me.Label46.TabIndex = 46
        Me.Label46.Text = "→ r ・ Qa ="
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(92, 8)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(16, 14)
        Me.Label6.TabIndex = 45
        Me.Label6.Text = "le"
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.BackColor = System.Drawing.Color.Transparent
        Me.Label34.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label34.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label34.Location = New System.Drawing.Point(14, 8)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(9, 14)
        Me.Label34.TabIndex = 40
        Me.Label34.Text = "l"
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.ForeColor = System.Drawing.Color.Gray
        Me.Label47.Location = New System.Drawing.Point(110, 10)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(14, 12)
        Me.Label47.TabIndex = 43
        Me.Label47.Text = "m"
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.ForeColor = System.Drawing.Color.Gray
        Me.Label45.Location = New System.Drawing.Point(24, 10)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(14, 12)
        Me.Label45.TabIndex = 44
        Me.Label45.Text = "m"
        '
        'lblResf15
        '
        Me.lblResf15.BackColor = System.Drawing.Color.Transparent
        Me.lblResf15.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblResf15.Location = New System.Drawing.Point(84, 268)
        Me.lblResf15.Name = "lblResf15"
        Me.lblResf15.Size = New System.Drawing.Size(160, 16)
        Me.lblResf15.TabIndex = 39
        Me.lblResf15.Text = "15"
        '
        'Label51
        '
        Me.Label51.AutoSize = True
        Me.Label51.BackColor = System.Drawing.Color.Transparent
        Me.Label51.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label51.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label51.Location = New System.Drawing.Point(216, 240)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(12, 14)
        Me.Label51.TabIndex = 38
        Me.Label51.Text = ")"
        '
        'Label50
        '
        Me.Label50.AutoSize = True
        Me.Label50.BackColor = System.Drawing.Color.Transparent
        Me.Label50.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label50.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label50.Location = New System.Drawing.Point(152, 240)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(18, 14)
        Me.Label50.TabIndex = 37
        Me.Label50.Text = "r3"
        '
        'Label49
        '
        Me.Label49.AutoSize = True
        Me.Label49.BackColor = System.Drawing.Color.Transparent
        Me.Label49.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label49.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label49.Location = New System.Drawing.Point(152, 224)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(18, 14)
        Me.Label49.TabIndex = 36
        Me.Label49.Text = "r2"
        '
        'Label48
        '
        Me.Label48.AutoSize = True
        Me.Label48.BackColor = System.Drawing.Color.Transparent
        Me.Label48.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label48.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label48.Location = New System.Drawing.Point(144, 208)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(27, 14)
        Me.Label48.TabIndex = 35
        Me.Label48.Text = "( r1"
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.BackColor = System.Drawing.Color.Transparent
        Me.Label29.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label29.Location = New System.Drawing.Point(104, 116)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(46, 14)
        Me.Label29.TabIndex = 25
        Me.Label29.Text = "( wsQa"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label13.Location = New System.Drawing.Point(120, 52)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(36, 14)
        Me.Label13.TabIndex = 8
        Me.Label13.Text = "( β ="
        '
        'lblResf13
        '
        Me.lblResf13.BackColor = System.Drawing.Color.Transparent
        Me.lblResf13.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblResf13.Location = New System.Drawing.Point(176, 224)
        Me.lblResf13.Name = "lblResf13"
        Me.lblResf13.Size = New System.Drawing.Size(44, 16)
        Me.lblResf13.TabIndex = 9
        Me.lblResf13.Text = "13"
        '
        'lblResf12
        '
        Me.lblResf12.BackColor = System.Drawing.Color.Transparent
        Me.lblResf12.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblResf12.Location = New System.Drawing.Point(176, 208)
        Me.lblResf12.Name = "lblResf12"
        Me.lblResf12.Size = New System.Drawing.Size(44, 16)
        Me.lblResf12.TabIndex = 5
        Me.lblResf12.Text = "12"
        '
        'lblResf14
        '
        Me.lblResf14.BackColor = System.Drawing.Color.Transparent
        Me.lblResf14.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblResf14.Location = New System.Drawing.Point(176, 240)
        Me.lblResf14.Name = "lblResf14"
        Me.lblResf14.Size = New System.Drawing.Size(44, 16)
        Me.lblResf14.TabIndex = 28
        Me.lblResf14.Text = "14"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.BackColor = System.Drawing.Color.Transparent
        Me.Label23.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label23.Location = New System.Drawing.Point(12, 180)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(38, 14)
        Me.Label23.TabIndex = 29
        Me.Label23.Text = "→ Qa"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(212, 116)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(12, 14)
        Me.Label7.TabIndex = 10
        Me.Label7.Text = ")"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.BackColor = System.Drawing.Color.Transparent
        Me.Label22.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label22.Location = New System.Drawing.Point(212, 52)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(12, 14)
        Me.Label22.TabIndex = 10
        Me.Label22.Text = ")"
        '
        'lblResf10
        '
        Me.lblResf10.BackColor = System.Drawing.Color.Transparent
        Me.lblResf10.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblResf10.Location = New System.Drawing.Point(80, 180)
        Me.lblResf10.Name = "lblResf10"
        Me.lblResf10.Size = New System.Drawing.Size(56, 16)
        Me.lblResf10.TabIndex = 32
        Me.lblResf10.Text = "10"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.BackColor = System.Drawing.Color.Transparent
        Me.Label21.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label21.Location = New System.Drawing.Point(84, 158)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(39, 12)
        Me.Label21.TabIndex = 16
        Me.Label21.Text = "右の柱"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.BackColor = System.Drawing.Color.Transparent
        Me.Label20.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label20.Location = New System.Drawing.Point(84, 138)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(39, 12)
        Me.Label20.TabIndex = 14
        Me.Label20.Text = "左の柱"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.BackColor = System.Drawing.Color.Transparent
        Me.Label19.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label19.Location = New System.Drawing.Point(124, 96)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(26, 14)
        Me.Label19.TabIndex = 18
        Me.Label19.Text = "Qw"
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.BackColor = System.Drawing.Color.Transparent
        Me.Label43.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label43.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label43.Location = New System.Drawing.Point(128, 156)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(22, 14)
        Me.Label43.TabIndex = 13
        Me.Label43.Text = "Qc"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.BackColor = System.Drawing.Color.Transparent
        Me.Label18.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label18.Location = New System.Drawing.Point(128, 136)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(22, 14)
        Me.Label18.TabIndex = 13
        Me.Label18.Text = "Qc"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.BackColor = System.Drawing.Color.Transparent
        Me.Label17.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label17.Location = New System.Drawing.Point(12, 70)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(23, 14)
        Me.Label17.TabIndex = 11
        Me.Label17.Text = "Q2"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.BackColor = System.Drawing.Color.Transparent
        Me.Label16.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label16.Location = New System.Drawing.Point(12, 50)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(23, 14)
        Me.Label16.TabIndex = 6
        Me.Label16.Text = "Q1"
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.BackColor = System.Drawing.Color.Transparent
        Me.Label27.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label27.Location = New System.Drawing.Point(84, 208)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(11, 14)
        Me.Label27.TabIndex = 3
        Me.Label27.Text = "r"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label9.Location = New System.Drawing.Point(12, 210)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(65, 12)
        Me.Label9.TabIndex = 3
        Me.Label9.Text = "開口低減率"
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.BackColor = System.Drawing.Color.Transparent
        Me.Label24.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label24.Location = New System.Drawing.Point(12, 28)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(19, 14)
        Me.Label24.TabIndex = 0
        Me.Label24.Text = "ps"
        '
        'lblResf9
        '
        Me.lblResf9.BackColor = System.Drawing.Color.Transparent
        Me.lblResf9.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblResf9.Location = New System.Drawing.Point(160, 156)
        Me.lblResf9.Name = "lblResf9"
        Me.lblResf9.Size = New System.Drawing.Size(48, 16)
        Me.lblResf9.TabIndex = 30
        Me.lblResf9.Text = "9"
        Me.lblResf9.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblResf3
        '
        Me.lblResf3.BackColor = System.Drawing.Color.Transparent
        Me.lblResf3.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblResf3.Location = New System.Drawing.Point(64, 52)
        Me.lblResf3.Name = "lblResf3"
        Me.lblResf3.Size = New System.Drawing.Size(48, 16)
        Me.lblResf3.TabIndex = 15
        Me.lblResf3.Text = "3"
        Me.lblResf3.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblResf4
        '
        Me.lblResf4.BackColor = System.Drawing.Color.Transparent
        Me.lblResf4.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblResf4.Location = New System.Drawing.Point(64, 72)
        Me.lblResf4.Name = "lblResf4"
        Me.lblResf4.Size = New System.Drawing.Size(48, 16)
        Me.lblResf4.TabIndex = 17
        Me.lblResf4.Text = "4"
        Me.lblResf4.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblResf2
        '
        Me.lblResf2.BackColor = System.Drawing.Color.Transparent
        Me.lblResf2.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblResf2.Location = New System.Drawing.Point(60, 28)
        Me.lblResf2.Name = "lblResf2"
        Me.lblResf2.Size = New System.Drawing.Size(116, 16)
        Me.lblResf2.TabIndex = 12
        Me.lblResf2.Text = "2"
        '
        'lblResf1
        '
        Me.lblResf1.BackColor = System.Drawing.Color.Transparent
        Me.lblResf1.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblResf1.Location = New System.Drawing.Point(128, 8)
        Me.lblResf1.Name = "lblResf1"
        Me.lblResf1.Size = New System.Drawing.Size(48, 16)
        Me.lblResf1.TabIndex = 7
        Me.lblResf1.Text = "1"
        '
        'lblResf0
        '
        Me.lblResf0.BackColor = System.Drawing.Color.Transparent
        Me.lblResf0.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblResf0.Location = New System.Drawing.Point(44, 8)
        Me.lblResf0.Name = "lblResf0"
        Me.lblResf0.Size = New System.Drawing.Size(40, 16)
        Me.lblResf0.TabIndex = 1
        Me.lblResf0.Text = "0"
        '
        'lblResf5
        '
        Me.lblResf5.BackColor = System.Drawing.Color.Transparent
        Me.lblResf5.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblResf5.Location = New System.Drawing.Point(160, 52)
        Me.lblResf5.Name = "lblResf5"
        Me.lblResf5.Size = New System.Drawing.Size(48, 16)
        Me.lblResf5.TabIndex = 20
        Me.lblResf5.Text = "5"
        '
        'lblResf6
        '
        Me.lblResf6.BackColor = System.Drawing.Color.Transparent
        Me.lblResf6.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblResf6.Location = New System.Drawing.Point(160, 96)
        Me.lblResf6.Name = "lblResf6"
        Me.lblResf6.Size = New System.Drawing.Size(48, 16)
        Me.lblResf6.TabIndex = 22
        Me.lblResf6.Text = "6"
        Me.lblResf6.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblResf8
        '
        Me.lblResf8.BackColor = System.Drawing.Color.Transparent
        Me.lblResf8.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblResf8.Location = New System.Drawing.Point(160, 136)
        Me.lblResf8.Name = "lblResf8"
        Me.lblResf8.Size = New System.Drawing.Size(48, 16)
        Me.lblResf8.TabIndex = 26
        Me.lblResf8.Text = "8"
        Me.lblResf8.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblResf7
        '
        Me.lblResf7.BackColor = System.Drawing.Color.Transparent
        Me.lblResf7.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblResf7.Location = New System.Drawing.Point(160, 116)
        Me.lblResf7.Name = "lblResf7"
        Me.lblResf7.Size = New System.Drawing.Size(48, 16)
        Me.lblResf7.TabIndex = 24
        Me.lblResf7.Text = "7"
        Me.lblResf7.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblResf11
        '
        Me.lblResf11.BackColor = System.Drawing.Color.Transparent
        Me.lblResf11.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblResf11.Location = New System.Drawing.Point(100, 208)
        Me.lblResf11.Name = "lblResf11"
        Me.lblResf11.Size = New System.Drawing.Size(48, 16)
        Me.lblResf11.TabIndex = 4
        Me.lblResf11.Text = "11"
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.ForeColor = System.Drawing.Color.Gray
        Me.Label44.Location = New System.Drawing.Point(56, 184)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(19, 12)
        Me.Label44.TabIndex = 3
        Me.Label44.Text = "kN"
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.ForeColor = System.Drawing.Color.Gray
        Me.Label33.Location = New System.Drawing.Point(40, 72)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(19, 12)
        Me.Label33.TabIndex = 3
        Me.Label33.Text = "kN"
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.ForeColor = System.Drawing.Color.Gray
        Me.Label31.Location = New System.Drawing.Point(40, 52)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(19, 12)
        Me.Label31.TabIndex = 3
        Me.Label31.Text = "kN"
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.ForeColor = System.Drawing.Color.Gray
        Me.Label26.Location = New System.Drawing.Point(40, 30)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(11, 12)
        Me.Label26.TabIndex = 3
        Me.Label26.Text = "%"
        '
        'PanelData1
        '
        Me.PanelData1.Controls.Add(Me.Label10)
        Me.PanelData1.Controls.Add(Me.Label42)
        Me.PanelData1.Controls.Add(Me.LabelRinsetsu)
        Me.PanelData1.Controls.Add(Me.LabelDatf25)
        Me.PanelData1.Controls.Add(Me.Label32)
        Me.PanelData1.Controls.Add(Me.Label11)
        Me.PanelData1.Controls.Add(Me.LabelDatf14)
        Me.PanelData1.Controls.Add(Me.LabelDatf22)
        Me.PanelData1.Controls.Add(Me.LabelDatf23)
        Me.PanelData1.Controls.Add(Me.Label41)
        Me.PanelData1.Controls.Add(Me.Label52)
        Me.PanelData1.Controls.Add(Me.Label53)
        Me.PanelData1.Controls.Add(Me.Label40)
        Me.PanelData1.Controls.Add(Me.Label54)
        Me.PanelData1.Controls.Add(Me.LabelDatf9)
        Me.PanelData1.Controls.Add(Me.Label57)
        Me.PanelData1.Controls.Add(Me.LabelDatf11)
        Me.PanelData1.Controls.Add(Me.LabelDatf18)
        Me.PanelData1.Controls.Add(Me.LabelDatf13)
        Me.PanelData1.Controls.Add(Me.Label58)
        Me.PanelData1.Controls.Add(Me.LabelDatf12)
        Me.PanelData1.Controls.Add(Me.Label59)
        Me.PanelData1.Controls.Add(Me.Label36)
        Me.PanelData1.Controls.Add(Me.LabelDatf17)
        Me.PanelData1.Controls.Add(Me.Label3)
        Me.PanelData1.Controls.Add(Me.Label60)
        Me.PanelData1.Controls.Add(Me.Label35)
        Me.PanelData1.Controls.Add(Me.Label61)
        Me.PanelData1.Controls.Add(Me.LabelDatf10)
        Me.PanelData1.Controls.Add(Me.LabelDatf16)
        Me.PanelData1.Controls.Add(Me.LabelDatf20)
        Me.PanelData1.Controls.Add(Me.LabelBDL)
        Me.PanelData1.Controls.Add(Me.Label62)
        Me.PanelData1.Controls.Add(Me.Label5)
        Me.PanelData1.Controls.Add(Me.LabelDatf15)
        Me.PanelData1.Controls.Add(Me.LabelDatf21)
        Me.PanelData1.Controls.Add(Me.txtDati)
        Me.PanelData1.Controls.Add(Me.Label63)
        Me.PanelData1.Controls.Add(Me.LabelHashira)
        Me.PanelData1.Controls.Add(Me.Label64)
        Me.PanelData1.Controls.Add(Me.cboBar1)
        Me.PanelData1.Controls.Add(Me.LabelDatf24)
        Me.PanelData1.Controls.Add(Me.Label65)
        Me.PanelData1.Controls.Add(Me.LabelWari)
        Me.PanelData1.Controls.Add(Me.Label66)
        Me.PanelData1.Controls.Add(Me.LabelDatf19)
        Me.PanelData1.Controls.Add(Me.Label25)
        Me.PanelData1.Controls.Add(Me.Label67)
        Me.PanelData1.Controls.Add(Me.LabelDatf3)
        Me.PanelData1.Controls.Add(Me.Label68)
        Me.PanelData1.Controls.Add(Me.LabelDatf7)
        Me.PanelData1.Controls.Add(Me.Label69)
        Me.PanelData1.Controls.Add(Me.LabelSh)
        Me.PanelData1.Controls.Add(Me.LabelHPL)
        Me.PanelData1.Controls.Add(Me.LabelDatf1)
        Me.PanelData1.Controls.Add(Me.LabelDatf2)
        Me.PanelData1.Controls.Add(Me.LabelDatf8)
        Me.PanelData1.Controls.Add(Me.Label4)
        Me.PanelData1.Controls.Add(Me.Label8)
        Me.PanelData1.Controls.Add(Me.LabelL)
        Me.PanelData1.Controls.Add(Me.Label12)
        Me.PanelData1.Controls.Add(Me.LabelDatf0)
        Me.PanelData1.Controls.Add(Me.LabelDatf4)
        Me.PanelData1.Controls.Add(Me.LabelDatf5)
        Me.PanelData1.Controls.Add(Me.LabelDatf6)
        Me.PanelData1.Controls.Add(Me.LabelT)
        Me.PanelData1.Controls.Add(Me.LabelQE)
        Me.PanelData1.Controls.Add(Me.LabelBar)
        Me.PanelData1.Location = New System.Drawing.Point(268, 88)
        Me.PanelData1.Name = "PanelData1"
        Me.PanelData1.Size = New System.Drawing.Size(360, 328)
        Me.PanelData1.TabIndex = 25
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(164, 84)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(39, 12)
        Me.Label10.TabIndex = 61
        Me.Label10.Text = "右側 ："
        '
        'Label42
        '
        Me.Label42.Location = New System.Drawing.Point(80, 84)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(40, 16)
        Me.Label42.TabIndex = 60
        Me.Label42.Text = "左側 ："
        '
        'LabelRinsetsu
        '
        Me.LabelRinsetsu.AutoSize = True
        Me.LabelRinsetsu.Location = New System.Drawing.Point(8, 84)
        Me.LabelRinsetsu.Name = "LabelRinsetsu"
        Me.LabelRinsetsu.Size = New System.Drawing.Size(65, 12)
        Me.LabelRinsetsu.TabIndex = 59
        Me.LabelRinsetsu.Text = "隣接耐震壁"
        '
        'LabelDatf25
        '
        Me.LabelDatf25.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelDatf25.Location = New System.Drawing.Point(116, 308)
        Me.LabelDatf25.Name = "LabelDatf25"
        Me.LabelDatf25.Size = New System.Drawing.Size(40, 16)
        Me.LabelDatf25.TabIndex = 58
        Me.LabelDatf25.Text = "25"
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(64, 170)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(29, 12)
        Me.Label32.TabIndex = 29
        Me.Label32.Text = "鉄骨"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.ForeColor = System.Drawing.Color.Gray
        Me.Label11.Location = New System.Drawing.Point(36, 310)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(14, 12)
        Me.Label11.TabIndex = 49
        Me.Label11.Text = "m"
        '
        'LabelDatf14
        '
        Me.LabelDatf14.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelDatf14.Location = New System.Drawing.Point(292, 58)
        Me.LabelDatf14.Name = "LabelDatf14"
        Me.LabelDatf14.Size = New System.Drawing.Size(40, 16)
        Me.LabelDatf14.TabIndex = 23
        Me.LabelDatf14.Text = "14"
        '
        'LabelDatf22
        '
        Me.LabelDatf22.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelDatf22.Location = New System.Drawing.Point(164, 284)
        Me.LabelDatf22.Name = "LabelDatf22"
        Me.LabelDatf22.Size = New System.Drawing.Size(40, 16)
        Me.LabelDatf22.TabIndex = 57
        Me.LabelDatf22.Text = "22"
        '
        'LabelDatf23
        '
        Me.LabelDatf23.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelDatf23.Location = New System.Drawing.Point(208, 284)
        Me.LabelDatf23.Name = "LabelDatf23"
        Me.LabelDatf23.Size = New System.Drawing.Size(78, 16)
        Me.LabelDatf23.TabIndex = 56
        Me.LabelDatf23.Text = "23"
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.ForeColor = System.Drawing.Color.Gray
        Me.Label41.Location = New System.Drawing.Point(264, 60)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(23, 12)
        Me.Label41.TabIndex = 24
        Me.Label41.Text = "mm"
        '
        'Label52
        '
        Me.Label52.AutoSize = True
        Me.Label52.ForeColor = System.Drawing.Color.Gray
        Me.Label52.Location = New System.Drawing.Point(52, 286)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(14, 12)
        Me.Label52.TabIndex = 48
        Me.Label52.Text = "m"
        '
        'Label53
        '
        Me.Label53.AutoSize = True
        Me.Label53.ForeColor = System.Drawing.Color.Gray
        Me.Label53.Location = New System.Drawing.Point(144, 286)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(14, 12)
        Me.Label53.TabIndex = 47
        Me.Label53.Text = "m"
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.ForeColor = System.Drawing.Color.Gray
        Me.Label40.Location = New System.Drawing.Point(112, 60)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(29, 12)
        Me.Label40.TabIndex = 21
        Me.Label40.Text = "mm2"
        '
        'Label54
        '
        Me.Label54.AutoSize = True
        Me.Label54.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label54.Location = New System.Drawing.Point(100, 308)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(13, 14)
        Me.Label54.TabIndex = 46
        Me.Label54.Text = "λ"
        '
        'LabelDatf9
        '
        Me.LabelDatf9.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelDatf9.Location = New System.Drawing.Point(112, 168)
        Me.LabelDatf9.Name = "LabelDatf9"
        Me.LabelDatf9.Size = New System.Drawing.Size(120, 16)
        Me.LabelDatf9.TabIndex = 30
        Me.LabelDatf9.Text = "Datf9"
        '
        'Label57
        '
        Me.Label57.AutoSize = True
        Me.Label57.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label57.Location = New System.Drawing.Point(20, 308)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(16, 14)
        Me.Label57.TabIndex = 45
        Me.Label57.Text = "lo"
        '
        'LabelDatf11
        '
        Me.LabelDatf11.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelDatf11.Location = New System.Drawing.Point(112, 188)
        Me.LabelDatf11.Name = "LabelDatf11"
        Me.LabelDatf11.Size = New System.Drawing.Size(120, 16)
        Me.LabelDatf11.TabIndex = 32
        Me.LabelDatf11.Text = "Datf11"
        '
        'LabelDatf18
        '
        Me.LabelDatf18.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelDatf18.Location = New System.Drawing.Point(220, 236)
        Me.LabelDatf18.Name = "LabelDatf18"
        Me.LabelDatf18.Size = New System.Drawing.Size(40, 16)
        Me.LabelDatf18.TabIndex = 55
        Me.LabelDatf18.Text = "18"
        '
        'LabelDatf13
        '
        Me.LabelDatf13.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelDatf13.Location = New System.Drawing.Point(148, 58)
        Me.LabelDatf13.Name = "LabelDatf13"
        Me.LabelDatf13.Size = New System.Drawing.Size(44, 16)
        Me.LabelDatf13.TabIndex = 20
        Me.LabelDatf13.Text = "13"
        '
        'Label58
        '
        Me.Label58.AutoSize = True
        Me.Label58.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label58.Location = New System.Drawing.Point(116, 284)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(25, 14)
        Me.Label58.TabIndex = 44
        Me.Label58.Text = "Σ h"
        '
        'LabelDatf12
        '
        Me.LabelDatf12.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelDatf12.Location = New System.Drawing.Point(232, 188)
        Me.LabelDatf12.Name = "LabelDatf12"
        Me.LabelDatf12.Size = New System.Drawing.Size(120, 16)
        Me.LabelDatf12.TabIndex = 36
        Me.LabelDatf12.Text = "Datf12"
        '
        'Label59
        '
        Me.Label59.AutoSize = True
        Me.Label59.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label59.Location = New System.Drawing.Point(20, 284)
        Me.Label59.Name = "Label59"
        Me.Label59.Size = New System.Drawing.Size(32, 14)
        Me.Label59.TabIndex = 43
        Me.Label59.Text = "Σ ho"
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Location = New System.Drawing.Point(8, 60)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(102, 12)
        Me.Label36.TabIndex = 19
        Me.Label36.Text = "内蔵ブレース断面積"
        '
        'LabelDatf17
        '
        Me.LabelDatf17.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelDatf17.Location = New System.Drawing.Point(132, 236)
        Me.LabelDatf17.Name = "LabelDatf17"
        Me.LabelDatf17.Size = New System.Drawing.Size(40, 16)
        Me.LabelDatf17.TabIndex = 54
        Me.LabelDatf17.Text = "17"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(244, 132)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(29, 12)
        Me.Label3.TabIndex = 33
        Me.Label3.Text = "右側"
        '
        'Label60
        '
        Me.Label60.AutoSize = True
        Me.Label60.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label60.Location = New System.Drawing.Point(20, 258)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(63, 13)
        Me.Label60.TabIndex = 42
        Me.Label60.Text = "r3 の適用 ："
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Location = New System.Drawing.Point(196, 60)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(65, 12)
        Me.Label35.TabIndex = 22
        Me.Label35.Text = "内蔵鋼板厚"
        '
        'Label61
        '
        Me.Label61.AutoSize = True
        Me.Label61.ForeColor = System.Drawing.Color.Gray
        Me.Label61.Location = New System.Drawing.Point(292, 238)
        Me.Label61.Name = "Label61"
        Me.Label61.Size = New System.Drawing.Size(14, 12)
        Me.Label61.TabIndex = 41
        Me.Label61.Text = "m"
        '
        'LabelDatf10
        '
        Me.LabelDatf10.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelDatf10.Location = New System.Drawing.Point(232, 168)
        Me.LabelDatf10.Name = "LabelDatf10"
        Me.LabelDatf10.Size = New System.Drawing.Size(120, 16)
        Me.LabelDatf10.TabIndex = 35
        Me.LabelDatf10.Text = "Datf10"
        '
        'LabelDatf16
        '
        Me.LabelDatf16.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelDatf16.Location = New System.Drawing.Point(52, 236)
        Me.LabelDatf16.Name = "LabelDatf16"
        Me.LabelDatf16.Size = New System.Drawing.Size(40, 16)
        Me.LabelDatf16.TabIndex = 53
        Me.LabelDatf16.Text = "16"
        '
        'LabelDatf20
        '
        Me.LabelDatf20.Location = New System.Drawing.Point(88, 260)
        Me.LabelDatf20.Name = "LabelDatf20"
        Me.LabelDatf20.Size = New System.Drawing.Size(244, 16)
        Me.LabelDatf20.TabIndex = 47
        Me.LabelDatf20.Text = "20"
        '
        'LabelBDL
        '
        Me.LabelBDL.AutoSize = True
        Me.LabelBDL.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelBDL.Location = New System.Drawing.Point(64, 148)
        Me.LabelBDL.Name = "LabelBDL"
        Me.LabelBDL.Size = New System.Drawing.Size(36, 14)
        Me.LabelBDL.TabIndex = 27
        Me.LabelBDL.Text = "B x D"
        '
        'Label62
        '
        Me.Label62.AutoSize = True
        Me.Label62.ForeColor = System.Drawing.Color.Gray
        Me.Label62.Location = New System.Drawing.Point(200, 238)
        Me.Label62.Name = "Label62"
        Me.Label62.Size = New System.Drawing.Size(14, 12)
        Me.Label62.TabIndex = 40
        Me.Label62.Text = "m"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.ForeColor = System.Drawing.Color.Gray
        Me.Label5.Location = New System.Drawing.Point(208, 32)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(13, 12)
        Me.Label5.TabIndex = 17
        Me.Label5.Text = "@"
        '
        'LabelDatf15
        '
        Me.LabelDatf15.Location = New System.Drawing.Point(120, 216)
        Me.LabelDatf15.Name = "LabelDatf15"
        Me.LabelDatf15.Size = New System.Drawing.Size(192, 16)
        Me.LabelDatf15.TabIndex = 52
        Me.LabelDatf15.Text = "15"
        '
        'LabelDatf21
        '
        Me.LabelDatf21.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelDatf21.Location = New System.Drawing.Point(72, 284)
        Me.LabelDatf21.Name = "LabelDatf21"
        Me.LabelDatf21.Size = New System.Drawing.Size(40, 16)
        Me.LabelDatf21.TabIndex = 42
        Me.LabelDatf21.Text = "21"
        '
        'txtDati
        '
        Me.txtDati.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDati.Increment = New Decimal(New Integer() {10, 0, 0, 0})
        Me.txtDati.Location = New System.Drawing.Point(228, 28)
        Me.txtDati.Maximum = New Decimal(New Integer() {999, 0, 0, 0})
        Me.txtDati.Name = "txtDati"
        Me.txtDati.Size = New System.Drawing.Size(56, 22)
        Me.txtDati.TabIndex = 18
        '
        'Label63
        '
        Me.Label63.AutoSize = True
        Me.Label63.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label63.Location = New System.Drawing.Point(264, 236)
        Me.Label63.Name = "Label63"
        Me.Label63.Size = New System.Drawing.Size(28, 14)
        Me.Label63.TabIndex = 39
        Me.Label63.Text = "hop"
        '
        'LabelHashira
        '
        Me.LabelHashira.AutoSize = True
        Me.LabelHashira.Location = New System.Drawing.Point(8, 150)
        Me.LabelHashira.Name = "LabelHashira"
        Me.LabelHashira.Size = New System.Drawing.Size(51, 12)
        Me.LabelHashira.TabIndex = 25
        Me.LabelHashira.Text = "柱の断面"
        '
        'Label64
        '
        Me.Label64.AutoSize = True
        Me.Label64.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label64.Location = New System.Drawing.Point(176, 236)
        Me.Label64.Name = "Label64"
        Me.Label64.Size = New System.Drawing.Size(23, 14)
        Me.Label64.TabIndex = 38
        Me.Label64.Text = "lop"
        '
        'cboBar1
        '
        Me.cboBar1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboBar1.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboBar1.Location = New System.Drawing.Point(132, 28)
        Me.cboBar1.Name = "cboBar1"
        Me.cboBar1.Size = New System.Drawing.Size(72, 22)
        Me.cboBar1.TabIndex = 16
        '
        'LabelDatf24
        '
        Me.LabelDatf24.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelDatf24.Location = New System.Drawing.Point(56, 308)
        Me.LabelDatf24.Name = "LabelDatf24"
        Me.LabelDatf24.Size = New System.Drawing.Size(40, 16)
        Me.LabelDatf24.TabIndex = 41
        Me.LabelDatf24.Text = "24"
        '
        'Label65
        '
        Me.Label65.AutoSize = True
        Me.Label65.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label65.Location = New System.Drawing.Point(22, 236)
        Me.Label65.Name = "Label65"
        Me.Label65.Size = New System.Drawing.Size(9, 14)
        Me.Label65.TabIndex = 34
        Me.Label65.Text = "l"
        '
        'LabelWari
        '
        Me.LabelWari.AutoSize = True
        Me.LabelWari.Location = New System.Drawing.Point(196, 110)
        Me.LabelWari.Name = "LabelWari"
        Me.LabelWari.Size = New System.Drawing.Size(41, 12)
        Me.LabelWari.TabIndex = 53
        Me.LabelWari.Text = "割増率"
        '
        'Label66
        '
        Me.Label66.AutoSize = True
        Me.Label66.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label66.Location = New System.Drawing.Point(8, 216)
        Me.Label66.Name = "Label66"
        Me.Label66.Size = New System.Drawing.Size(107, 12)
        Me.Label66.TabIndex = 33
        Me.Label66.Text = "開口低減率の計算"
        '
        'LabelDatf19
        '
        Me.LabelDatf19.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelDatf19.Location = New System.Drawing.Point(312, 236)
        Me.LabelDatf19.Name = "LabelDatf19"
        Me.LabelDatf19.Size = New System.Drawing.Size(40, 16)
        Me.LabelDatf19.TabIndex = 39
        Me.LabelDatf19.Text = "19"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(128, 132)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(29, 12)
        Me.Label25.TabIndex = 26
        Me.Label25.Text = "左側"
        '
        'Label67
        '
        Me.Label67.AutoSize = True
        Me.Label67.ForeColor = System.Drawing.Color.Gray
        Me.Label67.Location = New System.Drawing.Point(32, 238)
        Me.Label67.Name = "Label67"
        Me.Label67.Size = New System.Drawing.Size(14, 12)
        Me.Label67.TabIndex = 37
        Me.Label67.Text = "m"
        '
        'LabelDatf3
        '
        Me.LabelDatf3.Location = New System.Drawing.Point(124, 84)
        Me.LabelDatf3.Name = "LabelDatf3"
        Me.LabelDatf3.Size = New System.Drawing.Size(44, 16)
        Me.LabelDatf3.TabIndex = 14
        Me.LabelDatf3.Text = "3"
        '
        'Label68
        '
        Me.Label68.AutoSize = True
        Me.Label68.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label68.Location = New System.Drawing.Point(96, 236)
        Me.Label68.Name = "Label68"
        Me.Label68.Size = New System.Drawing.Size(14, 14)
        Me.Label68.TabIndex = 35
        Me.Label68.Text = "h"
        '
        'LabelDatf7
        '
        Me.LabelDatf7.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelDatf7.Location = New System.Drawing.Point(112, 148)
        Me.LabelDatf7.Name = "LabelDatf7"
        Me.LabelDatf7.Size = New System.Drawing.Size(120, 16)
        Me.LabelDatf7.TabIndex = 28
        Me.LabelDatf7.Text = "Datf7"
        '
        'Label69
        '
        Me.Label69.AutoSize = True
        Me.Label69.ForeColor = System.Drawing.Color.Gray
        Me.Label69.Location = New System.Drawing.Point(112, 238)
        Me.Label69.Name = "Label69"
        Me.Label69.Size = New System.Drawing.Size(14, 12)
        Me.Label69.TabIndex = 36
        Me.Label69.Text = "m"
        '
        'LabelSh
        '
        Me.LabelSh.AutoSize = True
        Me.LabelSh.Location = New System.Drawing.Point(8, 110)
        Me.LabelSh.Name = "LabelSh"
        Me.LabelSh.Size = New System.Drawing.Size(65, 12)
        Me.LabelSh.TabIndex = 49
        Me.LabelSh.Text = "地震時応力"
        '
        'LabelHPL
        '
        Me.LabelHPL.AutoSize = True
        Me.LabelHPL.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelHPL.Location = New System.Drawing.Point(64, 188)
        Me.LabelHPL.Name = "LabelHPL"
        Me.LabelHPL.Size = New System.Drawing.Size(40, 14)
        Me.LabelHPL.TabIndex = 31
        Me.LabelHPL.Text = "HOOP"
        '
        'LabelDatf1
        '
        Me.LabelDatf1.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelDatf1.Location = New System.Drawing.Point(176, 6)
        Me.LabelDatf1.Name = "LabelDatf1"
        Me.LabelDatf1.Size = New System.Drawing.Size(40, 18)
        Me.LabelDatf1.TabIndex = 8
        Me.LabelDatf1.Text = "1"
        '
        'LabelDatf2
        '
        Me.LabelDatf2.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelDatf2.Location = New System.Drawing.Point(108, 32)
        Me.LabelDatf2.Name = "LabelDatf2"
        Me.LabelDatf2.Size = New System.Drawing.Size(20, 16)
        Me.LabelDatf2.TabIndex = 11
        Me.LabelDatf2.Text = "2"
        '
        'LabelDatf8
        '
        Me.LabelDatf8.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelDatf8.Location = New System.Drawing.Point(232, 148)
        Me.LabelDatf8.Name = "LabelDatf8"
        Me.LabelDatf8.Size = New System.Drawing.Size(120, 16)
        Me.LabelDatf8.TabIndex = 34
        Me.LabelDatf8.Text = "Datf8"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.ForeColor = System.Drawing.Color.Gray
        Me.Label4.Location = New System.Drawing.Point(40, 8)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(23, 12)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "mm"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.ForeColor = System.Drawing.Color.Gray
        Me.Label8.Location = New System.Drawing.Point(104, 110)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(19, 12)
        Me.Label8.TabIndex = 52
        Me.Label8.Text = "kN"
        '
        'LabelL
        '
        Me.LabelL.AutoSize = True
        Me.LabelL.Location = New System.Drawing.Point(108, 8)
        Me.LabelL.Name = "LabelL"
        Me.LabelL.Size = New System.Drawing.Size(45, 12)
        Me.LabelL.TabIndex = 4
        Me.LabelL.Text = "スパン長"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.ForeColor = System.Drawing.Color.Gray
        Me.Label12.Location = New System.Drawing.Point(156, 8)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(14, 12)
        Me.Label12.TabIndex = 6
        Me.Label12.Text = "m"
        '
        'LabelDatf0
        '
        Me.LabelDatf0.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelDatf0.Location = New System.Drawing.Point(68, 6)
        Me.LabelDatf0.Name = "LabelDatf0"
        Me.LabelDatf0.Size = New System.Drawing.Size(44, 18)
        Me.LabelDatf0.TabIndex = 5
        Me.LabelDatf0.Text = "0"
        '
        'LabelDatf4
        '
        Me.LabelDatf4.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelDatf4.Location = New System.Drawing.Point(208, 84)
        Me.LabelDatf4.Name = "LabelDatf4"
        Me.LabelDatf4.Size = New System.Drawing.Size(44, 16)
        Me.LabelDatf4.TabIndex = 51
        Me.LabelDatf4.Text = "4"
        '
        'LabelDatf5
        '
        Me.LabelDatf5.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelDatf5.Location = New System.Drawing.Point(128, 108)
        Me.LabelDatf5.Name = "LabelDatf5"
        Me.LabelDatf5.Size = New System.Drawing.Size(60, 16)
        Me.LabelDatf5.TabIndex = 54
        Me.LabelDatf5.Text = "5"
        '
        'LabelDatf6
        '
        Me.LabelDatf6.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelDatf6.Location = New System.Drawing.Point(244, 108)
        Me.LabelDatf6.Name = "LabelDatf6"
        Me.LabelDatf6.Size = New System.Drawing.Size(60, 16)
        Me.LabelDatf6.TabIndex = 2
        Me.LabelDatf6.Text = "6"
        '
        'LabelT
        '
        Me.LabelT.AutoSize = True
        Me.LabelT.Location = New System.Drawing.Point(8, 8)
        Me.LabelT.Name = "LabelT"
        Me.LabelT.Size = New System.Drawing.Size(29, 12)
        Me.LabelT.TabIndex = 1
        Me.LabelT.Text = "壁厚"
        '
        'LabelQE
        '
        Me.LabelQE.AutoSize = True
        Me.LabelQE.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelQE.Location = New System.Drawing.Point(80, 108)
        Me.LabelQE.Name = "LabelQE"
        Me.LabelQE.Size = New System.Drawing.Size(23, 14)
        Me.LabelQE.TabIndex = 50
        Me.LabelQE.Text = "QE"
        '
        'LabelBar
        '
        Me.LabelBar.AutoSize = True
        Me.LabelBar.Location = New System.Drawing.Point(8, 34)
        Me.LabelBar.Name = "LabelBar"
        Me.LabelBar.Size = New System.Drawing.Size(95, 12)
        Me.LabelBar.TabIndex = 15
        Me.LabelBar.Text = "壁の配筋 ( 横筋 )"
        '
        'frmWallSRC
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(634, 427)
        Me.Controls.Add(Me.PanelData1)
        Me.Controls.Add(Me.PanelResult1)
        Me.Controls.Add(Me.LabelCurData)
        Me.Controls.Add(Me.Label39)
        Me.Controls.Add(Me.lblWarning)
        Me.Controls.Add(Me.Label38)
        Me.Controls.Add(Me.Label37)
        Me.Controls.Add(Me.cboTitle)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.cboMode)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.btnCalc0)
        Me.Controls.Add(Me.ToolStrip1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmWallSRC"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "耐震壁の設計(SRC)"
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.PanelResult1.ResumeLayout(False)
        Me.PanelResult1.PerformLayout()
        Me.PanelData1.ResumeLayout(False)
        Me.PanelData1.PerformLayout()
        CType(Me.txtDati, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
