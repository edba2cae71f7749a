Imports System.Drawing.Printing

Partial Class frmPanelRC
    Inherits System.Windows.Forms.Form

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPanelRC))
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip
        Me.btnPrint = New System.Windows.Forms.ToolStripButton
        Me.btnPreview = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.btnBefore = New System.Windows.Forms.ToolStripButton
        Me.btnNext = New System.Windows.Forms.ToolStripButton
        Me.btnClose = New System.Windows.Forms.ToolStripButton
        Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument
        Me.PrintDialog1 = New System.Windows.Forms.PrintDialog
        Me.LinkSectionR = New System.Windows.Forms.LinkLabel
        Me.LinkSectionL = New System.Windows.Forms.LinkLabel
        Me.PanelResult = New System.Windows.Forms.Panel
        Me.lblResf10 = New System.Windows.Forms.Label
        Me.lblResf9 = New System.Windows.Forms.Label
        Me.Label34 = New System.Windows.Forms.Label
        Me.Label33 = New System.Windows.Forms.Label
        Me.Label31 = New System.Windows.Forms.Label
        Me.Label30 = New System.Windows.Forms.Label
        Me.Label25 = New System.Windows.Forms.Label
        Me.Label26 = New System.Windows.Forms.Label
        Me.lblResf8 = New System.Windows.Forms.Label
        Me.Label22 = New System.Windows.Forms.Label
        Me.lblResf7 = New System.Windows.Forms.Label
        Me.Label46 = New System.Windows.Forms.Label
        Me.Label21 = New System.Windows.Forms.Label
        Me.lblResf6 = New System.Windows.Forms.Label
        Me.lblResf5 = New System.Windows.Forms.Label
        Me.lblResf4 = New System.Windows.Forms.Label
        Me.Label48 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.lblResf3 = New System.Windows.Forms.Label
        Me.Label32 = New System.Windows.Forms.Label
        Me.Label44 = New System.Windows.Forms.Label
        Me.Label40 = New System.Windows.Forms.Label
        Me.Label29 = New System.Windows.Forms.Label
        Me.lblResf2 = New System.Windows.Forms.Label
        Me.lblResf1 = New System.Windows.Forms.Label
        Me.lblResf0 = New System.Windows.Forms.Label
        Me.Label43 = New System.Windows.Forms.Label
        Me.Label42 = New System.Windows.Forms.Label
        Me.Label49 = New System.Windows.Forms.Label
        Me.Label50 = New System.Windows.Forms.Label
        Me.Label47 = New System.Windows.Forms.Label
        Me.Label45 = New System.Windows.Forms.Label
        Me.Label41 = New System.Windows.Forms.Label
        Me.LabelCurData = New System.Windows.Forms.Label
        Me.Label39 = New System.Windows.Forms.Label
        Me.PanelData = New System.Windows.Forms.Panel
        Me.Label24 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label23 = New System.Windows.Forms.Label
        Me.Label36 = New System.Windows.Forms.Label
        Me.LabelDatf24 = New System.Windows.Forms.Label
        Me.Label35 = New System.Windows.Forms.Label
        Me.LabelDatf23 = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.LabelDatf22 = New System.Windows.Forms.Label
        Me.lblDatfH = New System.Windows.Forms.Label
        Me.Label17 = New System.Windows.Forms.Label
        Me.LabelDatf21 = New System.Windows.Forms.Label
        Me.LabelDatf14 = New System.Windows.Forms.Label
        Me.lblDatfLD = New System.Windows.Forms.Label
        Me.LabelDatf17 = New System.Windows.Forms.Label
        Me.Label20 = New System.Windows.Forms.Label
        Me.LabelDatf15 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label27 = New System.Windows.Forms.Label
        Me.LabelDatf20 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.LabelDatf4 = New System.Windows.Forms.Label
        Me.LabelDatf16 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.lblDatfBC = New System.Windows.Forms.Label
        Me.LabelDatf12 = New System.Windows.Forms.Label
        Me.LabelDatf19 = New System.Windows.Forms.Label
        Me.Label19 = New System.Windows.Forms.Label
        Me.LabelDatf18 = New System.Windows.Forms.Label
        Me.LabelDatf11 = New System.Windows.Forms.Label
        Me.lblDatfDC = New System.Windows.Forms.Label
        Me.Label18 = New System.Windows.Forms.Label
        Me.LabelDatf13 = New System.Windows.Forms.Label
        Me.lblDatfBG = New System.Windows.Forms.Label
        Me.LabelDatf10 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.lblDatfDG = New System.Windows.Forms.Label
        Me.lblDatfL = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.LabelDatf9 = New System.Windows.Forms.Label
        Me.LabelDatf0 = New System.Windows.Forms.Label
        Me.Label28 = New System.Windows.Forms.Label
        Me.LabelDatf1 = New System.Windows.Forms.Label
        Me.LabelDatf8 = New System.Windows.Forms.Label
        Me.LabelDatf2 = New System.Windows.Forms.Label
        Me.LabelDatf7 = New System.Windows.Forms.Label
        Me.LabelDatf3 = New System.Windows.Forms.Label
        Me.LabelDatf6 = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.LabelDatf5 = New System.Windows.Forms.Label
        Me.lblWarning = New System.Windows.Forms.Label
        Me.Label38 = New System.Windows.Forms.Label
        Me.Label37 = New System.Windows.Forms.Label
        Me.cboTitle = New System.Windows.Forms.ComboBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.cboMode = New System.Windows.Forms.ComboBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.btnCalc0 = New System.Windows.Forms.Button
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
        Me.ToolStrip1.Size = New System.Drawing.Size(613, 25)
        Me.ToolStrip1.TabIndex = 4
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
        'PrintDialog1
        '
        '
        'LinkSectionR
        '
        Me.LinkSectionR.AutoSize = True
        Me.LinkSectionR.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.LinkSectionR.LinkColor = System.Drawing.Color.DarkBlue
        Me.LinkSectionR.Location = New System.Drawing.Point(116, 392)
        Me.LinkSectionR.Name = "LinkSectionR"
        Me.LinkSectionR.Size = New System.Drawing.Size(127, 12)
        Me.LinkSectionR.TabIndex = 29
        Me.LinkSectionR.TabStop = True
        Me.LinkSectionR.Text = "右側の梁断面を変更する"
        '
        'LinkSectionL
        '
        Me.LinkSectionL.AutoSize = True
        Me.LinkSectionL.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.LinkSectionL.LinkColor = System.Drawing.Color.DarkBlue
        Me.LinkSectionL.Location = New System.Drawing.Point(116, 368)
        Me.LinkSectionL.Name = "LinkSectionL"
        Me.LinkSectionL.Size = New System.Drawing.Size(127, 12)
        Me.LinkSectionL.TabIndex = 28
        Me.LinkSectionL.TabStop = True
        Me.LinkSectionL.Text = "左側の梁断面を変更する"
        '
        'PanelResult
        '
        Me.PanelResult.BackColor = System.Drawing.Color.FromArgb(CType(CType(212, Byte), Integer), CType(CType(212, Byte), Integer), CType(CType(212, Byte), Integer))
        Me.PanelResult.Controls.Add(Me.lblResf10)
        Me.PanelResult.Controls.Add(Me.lblResf9)
        Me.PanelResult.Controls.Add(Me.Label34)
        Me.PanelResult.Controls.Add(Me.Label33)
        Me.PanelResult.Controls.Add(Me.Label31)
        Me.PanelResult.Controls.Add(Me.Label30)
        Me.PanelResult.Controls.Add(Me.Label25)
        Me.PanelResult.Controls.Add(Me.Label26)
        Me.PanelResult.Controls.Add(Me.lblResf8)
        Me.PanelResult.Controls.Add(Me.Label22)
        Me.PanelResult.Controls.Add(Me.lblResf7)
        Me.PanelResult.Controls.Add(Me.Label46)
        Me.PanelResult.Controls.Add(Me.Label21)
        Me.PanelResult.Controls.Add(Me.lblResf6)
        Me.PanelResult.Controls.Add(Me.lblResf5)
        Me.PanelResult.Controls.Add(Me.lblResf4)
        Me.PanelResult.Controls.Add(Me.Label48)
        Me.PanelResult.Controls.Add(Me.Label13)
        Me.PanelResult.Controls.Add(Me.Label9)
        Me.PanelResult.Controls.Add(Me.Label7)
        Me.PanelResult.Controls.Add(Me.lblResf3)
        Me.PanelResult.Controls.Add(Me.Label32)
        Me.PanelResult.Controls.Add(Me.Label44)
        Me.PanelResult.Controls.Add(Me.Label40)
        Me.PanelResult.Controls.Add(Me.Label29)
        Me.PanelResult.Controls.Add(Me.lblResf2)
        Me.PanelResult.Controls.Add(Me.lblResf1)
        Me.PanelResult.Controls.Add(Me.lblResf0)
        Me.PanelResult.Controls.Add(Me.Label43)
        Me.PanelResult.Controls.Add(Me.Label42)
        Me.PanelResult.Controls.Add(Me.Label49)
        Me.PanelResult.Controls.Add(Me.Label50)
        Me.PanelResult.Controls.Add(Me.Label47)
        Me.PanelResult.Controls.Add(Me.Label45)
        Me.PanelResult.Controls.Add(Me.Label41)
        Me.PanelResult.Location = New System.Drawing.Point(8, 92)
        Me.PanelResult.Name = "PanelResult"
        Me.PanelResult.Size = New System.Drawing.Size(320, 260)
        Me.PanelResult.TabIndex = 17
        '
        'lblResf10
        '
        Me.lblResf10.BackColor = System.Drawing.Color.Transparent
        Me.lblResf10.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblResf10.Location = New System.Drawing.Point(260, 236)
        Me.lblResf10.Name = "lblResf10"
        Me.lblResf10.Size = New System.Drawing.Size(52, 16)
        Me.lblResf10.TabIndex = 55
        Me.lblResf10.Text = "10"
        '
        'lblResf9
        '
        Me.lblResf9.BackColor = System.Drawing.Color.Transparent
        Me.lblResf9.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblResf9.Location = New System.Drawing.Point(160, 236)
        Me.lblResf9.Name = "lblResf9"
        Me.lblResf9.Size = New System.Drawing.Size(40, 16)
        Me.lblResf9.TabIndex = 54
        Me.lblResf9.Text = "9"
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label34.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label34.Location = New System.Drawing.Point(208, 236)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(29, 14)
        Me.Label34.TabIndex = 53
        Me.Label34.Text = "Qcu"
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label33.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label33.Location = New System.Drawing.Point(140, 236)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(16, 14)
        Me.Label33.TabIndex = 52
        Me.Label33.Text = "φ"
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label31.Location = New System.Drawing.Point(220, 80)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(23, 14)
        Me.Label31.TabIndex = 51
        Me.Label31.Text = "QE"
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label30.Location = New System.Drawing.Point(128, 80)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(22, 14)
        Me.Label30.TabIndex = 50
        Me.Label30.Text = "QL"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label25.Location = New System.Drawing.Point(188, 56)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(49, 14)
        Me.Label25.TabIndex = 49
        Me.Label25.Text = "Σ My / j"
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label26.Location = New System.Drawing.Point(128, 56)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(12, 14)
        Me.Label26.TabIndex = 48
        Me.Label26.Text = "ξ"
        '
        'lblResf8
        '
        Me.lblResf8.BackColor = System.Drawing.Color.Transparent
        Me.lblResf8.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblResf8.Location = New System.Drawing.Point(160, 212)
        Me.lblResf8.Name = "lblResf8"
        Me.lblResf8.Size = New System.Drawing.Size(156, 16)
        Me.lblResf8.TabIndex = 45
        Me.lblResf8.Text = "8"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label22.Location = New System.Drawing.Point(12, 8)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(121, 12)
        Me.Label22.TabIndex = 44
        Me.Label22.Text = "設計せん断力のとり方 ："
        '
        'lblResf7
        '
        Me.lblResf7.BackColor = System.Drawing.Color.Transparent
        Me.lblResf7.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblResf7.Location = New System.Drawing.Point(160, 188)
        Me.lblResf7.Name = "lblResf7"
        Me.lblResf7.Size = New System.Drawing.Size(156, 16)
        Me.lblResf7.TabIndex = 43
        Me.lblResf7.Text = "7"
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label46.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label46.Location = New System.Drawing.Point(100, 188)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(34, 14)
        Me.Label46.TabIndex = 42
        Me.Label46.Text = "QDju"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label21.Location = New System.Drawing.Point(24, 190)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(73, 12)
        Me.Label21.TabIndex = 42
        Me.Label21.Text = "設計せん断力"
        '
        'lblResf6
        '
        Me.lblResf6.BackColor = System.Drawing.Color.Transparent
        Me.lblResf6.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblResf6.Location = New System.Drawing.Point(144, 108)
        Me.lblResf6.Name = "lblResf6"
        Me.lblResf6.Size = New System.Drawing.Size(164, 16)
        Me.lblResf6.TabIndex = 41
        Me.lblResf6.Text = "6"
        '
        'lblResf5
        '
        Me.lblResf5.BackColor = System.Drawing.Color.Transparent
        Me.lblResf5.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblResf5.Location = New System.Drawing.Point(268, 80)
        Me.lblResf5.Name = "lblResf5"
        Me.lblResf5.Size = New System.Drawing.Size(44, 16)
        Me.lblResf5.TabIndex = 40
        Me.lblResf5.Text = "5"
        '
        'lblResf4
        '
        Me.lblResf4.BackColor = System.Drawing.Color.Transparent
        Me.lblResf4.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblResf4.Location = New System.Drawing.Point(172, 80)
        Me.lblResf4.Name = "lblResf4"
        Me.lblResf4.Size = New System.Drawing.Size(44, 16)
        Me.lblResf4.TabIndex = 39
        Me.lblResf4.Text = "4"
        '
        'Label48
        '
        Me.Label48.AutoSize = True
        Me.Label48.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label48.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label48.Location = New System.Drawing.Point(108, 212)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(25, 14)
        Me.Label48.TabIndex = 38
        Me.Label48.Text = "Vju"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label13.Location = New System.Drawing.Point(24, 214)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(85, 12)
        Me.Label13.TabIndex = 38
        Me.Label13.Text = "終局せん断耐力"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.Gray
        Me.Label9.Location = New System.Drawing.Point(12, 140)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(136, 13)
        Me.Label9.TabIndex = 37
        Me.Label9.Text = "以下はルート 3 の場合のみ"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(12, 164)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(246, 12)
        Me.Label7.TabIndex = 36
        Me.Label7.Text = "「靭性保証型耐震設計指針」による終局時の検討"
        '
        'lblResf3
        '
        Me.lblResf3.BackColor = System.Drawing.Color.Transparent
        Me.lblResf3.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblResf3.Location = New System.Drawing.Point(244, 56)
        Me.lblResf3.Name = "lblResf3"
        Me.lblResf3.Size = New System.Drawing.Size(40, 16)
        Me.lblResf3.TabIndex = 35
        Me.lblResf3.Text = "3"
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label32.Location = New System.Drawing.Point(12, 110)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(73, 12)
        Me.Label32.TabIndex = 34
        Me.Label32.Text = "許容せん断力"
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label44.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label44.Location = New System.Drawing.Point(88, 108)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(27, 14)
        Me.Label44.TabIndex = 33
        Me.Label44.Text = "QAj"
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label40.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label40.Location = New System.Drawing.Point(88, 32)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(27, 14)
        Me.Label40.TabIndex = 33
        Me.Label40.Text = "QDj"
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label29.Location = New System.Drawing.Point(12, 34)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(73, 12)
        Me.Label29.TabIndex = 33
        Me.Label29.Text = "設計せん断力"
        '
        'lblResf2
        '
        Me.lblResf2.BackColor = System.Drawing.Color.Transparent
        Me.lblResf2.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblResf2.Location = New System.Drawing.Point(144, 56)
        Me.lblResf2.Name = "lblResf2"
        Me.lblResf2.Size = New System.Drawing.Size(40, 16)
        Me.lblResf2.TabIndex = 32
        Me.lblResf2.Text = "2"
        '
        'lblResf1
        '
        Me.lblResf1.BackColor = System.Drawing.Color.Transparent
        Me.lblResf1.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblResf1.Location = New System.Drawing.Point(144, 32)
        Me.lblResf1.Name = "lblResf1"
        Me.lblResf1.Size = New System.Drawing.Size(64, 16)
        Me.lblResf1.TabIndex = 31
        Me.lblResf1.Text = "1"
        '
        'lblResf0
        '
        Me.lblResf0.BackColor = System.Drawing.Color.Transparent
        Me.lblResf0.Location = New System.Drawing.Point(140, 8)
        Me.lblResf0.Name = "lblResf0"
        Me.lblResf0.Size = New System.Drawing.Size(164, 16)
        Me.lblResf0.TabIndex = 30
        Me.lblResf0.Text = "0"
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.ForeColor = System.Drawing.Color.Gray
        Me.Label43.Location = New System.Drawing.Point(244, 82)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(19, 12)
        Me.Label43.TabIndex = 38
        Me.Label43.Text = "kN"
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.ForeColor = System.Drawing.Color.Gray
        Me.Label42.Location = New System.Drawing.Point(148, 82)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(19, 12)
        Me.Label42.TabIndex = 38
        Me.Label42.Text = "kN"
        '
        'Label49
        '
        Me.Label49.AutoSize = True
        Me.Label49.ForeColor = System.Drawing.Color.Gray
        Me.Label49.Location = New System.Drawing.Point(136, 214)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(19, 12)
        Me.Label49.TabIndex = 38
        Me.Label49.Text = "kN"
        '
        'Label50
        '
        Me.Label50.AutoSize = True
        Me.Label50.ForeColor = System.Drawing.Color.Gray
        Me.Label50.Location = New System.Drawing.Point(236, 238)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(19, 12)
        Me.Label50.TabIndex = 38
        Me.Label50.Text = "kN"
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.ForeColor = System.Drawing.Color.Gray
        Me.Label47.Location = New System.Drawing.Point(136, 190)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(19, 12)
        Me.Label47.TabIndex = 38
        Me.Label47.Text = "kN"
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.ForeColor = System.Drawing.Color.Gray
        Me.Label45.Location = New System.Drawing.Point(118, 110)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(19, 12)
        Me.Label45.TabIndex = 38
        Me.Label45.Text = "kN"
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.ForeColor = System.Drawing.Color.Gray
        Me.Label41.Location = New System.Drawing.Point(118, 34)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(19, 12)
        Me.Label41.TabIndex = 38
        Me.Label41.Text = "kN"
        '
        'LabelCurData
        '
        Me.LabelCurData.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelCurData.Location = New System.Drawing.Point(560, 36)
        Me.LabelCurData.Name = "LabelCurData"
        Me.LabelCurData.Size = New System.Drawing.Size(52, 16)
        Me.LabelCurData.TabIndex = 23
        Me.LabelCurData.Text = "-"
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label39.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label39.Location = New System.Drawing.Point(364, 68)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(62, 12)
        Me.Label39.TabIndex = 27
        Me.Label39.Text = "基本データ"
        '
        'PanelData
        '
        Me.PanelData.Controls.Add(Me.Label24)
        Me.PanelData.Controls.Add(Me.Label8)
        Me.PanelData.Controls.Add(Me.Label23)
        Me.PanelData.Controls.Add(Me.Label36)
        Me.PanelData.Controls.Add(Me.LabelDatf24)
        Me.PanelData.Controls.Add(Me.Label35)
        Me.PanelData.Controls.Add(Me.LabelDatf23)
        Me.PanelData.Controls.Add(Me.Label16)
        Me.PanelData.Controls.Add(Me.LabelDatf22)
        Me.PanelData.Controls.Add(Me.lblDatfH)
        Me.PanelData.Controls.Add(Me.Label17)
        Me.PanelData.Controls.Add(Me.LabelDatf21)
        Me.PanelData.Controls.Add(Me.LabelDatf14)
        Me.PanelData.Controls.Add(Me.lblDatfLD)
        Me.PanelData.Controls.Add(Me.LabelDatf17)
        Me.PanelData.Controls.Add(Me.Label20)
        Me.PanelData.Controls.Add(Me.LabelDatf15)
        Me.PanelData.Controls.Add(Me.Label6)
        Me.PanelData.Controls.Add(Me.Label27)
        Me.PanelData.Controls.Add(Me.LabelDatf20)
        Me.PanelData.Controls.Add(Me.Label10)
        Me.PanelData.Controls.Add(Me.Label3)
        Me.PanelData.Controls.Add(Me.Label11)
        Me.PanelData.Controls.Add(Me.LabelDatf4)
        Me.PanelData.Controls.Add(Me.LabelDatf16)
        Me.PanelData.Controls.Add(Me.Label14)
        Me.PanelData.Controls.Add(Me.lblDatfBC)
        Me.PanelData.Controls.Add(Me.LabelDatf12)
        Me.PanelData.Controls.Add(Me.LabelDatf19)
        Me.PanelData.Controls.Add(Me.Label19)
        Me.PanelData.Controls.Add(Me.LabelDatf18)
        Me.PanelData.Controls.Add(Me.LabelDatf11)
        Me.PanelData.Controls.Add(Me.lblDatfDC)
        Me.PanelData.Controls.Add(Me.Label18)
        Me.PanelData.Controls.Add(Me.LabelDatf13)
        Me.PanelData.Controls.Add(Me.lblDatfBG)
        Me.PanelData.Controls.Add(Me.LabelDatf10)
        Me.PanelData.Controls.Add(Me.Label4)
        Me.PanelData.Controls.Add(Me.Label12)
        Me.PanelData.Controls.Add(Me.lblDatfDG)
        Me.PanelData.Controls.Add(Me.lblDatfL)
        Me.PanelData.Controls.Add(Me.Label5)
        Me.PanelData.Controls.Add(Me.LabelDatf9)
        Me.PanelData.Controls.Add(Me.LabelDatf0)
        Me.PanelData.Controls.Add(Me.Label28)
        Me.PanelData.Controls.Add(Me.LabelDatf1)
        Me.PanelData.Controls.Add(Me.LabelDatf8)
        Me.PanelData.Controls.Add(Me.LabelDatf2)
        Me.PanelData.Controls.Add(Me.LabelDatf7)
        Me.PanelData.Controls.Add(Me.LabelDatf3)
        Me.PanelData.Controls.Add(Me.LabelDatf6)
        Me.PanelData.Controls.Add(Me.Label15)
        Me.PanelData.Controls.Add(Me.LabelDatf5)
        Me.PanelData.Location = New System.Drawing.Point(352, 92)
        Me.PanelData.Name = "PanelData"
        Me.PanelData.Size = New System.Drawing.Size(233, 340)
        Me.PanelData.TabIndex = 16
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.ForeColor = System.Drawing.Color.Gray
        Me.Label24.Location = New System.Drawing.Point(58, 278)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(14, 12)
        Me.Label24.TabIndex = 76
        Me.Label24.Text = "m"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.ForeColor = System.Drawing.Color.Gray
        Me.Label8.Location = New System.Drawing.Point(56, 84)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(14, 12)
        Me.Label8.TabIndex = 74
        Me.Label8.Text = "m"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.Location = New System.Drawing.Point(36, 276)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(22, 14)
        Me.Label23.TabIndex = 75
        Me.Label23.Text = "H '"
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Location = New System.Drawing.Point(12, 228)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(51, 12)
        Me.Label36.TabIndex = 82
        Me.Label36.Text = "柱の断面"
        '
        'LabelDatf24
        '
        Me.LabelDatf24.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelDatf24.Location = New System.Drawing.Point(160, 276)
        Me.LabelDatf24.Name = "LabelDatf24"
        Me.LabelDatf24.Size = New System.Drawing.Size(64, 16)
        Me.LabelDatf24.TabIndex = 74
        Me.LabelDatf24.Text = "Datf24"
        Me.LabelDatf24.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Location = New System.Drawing.Point(12, 32)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(51, 12)
        Me.Label35.TabIndex = 82
        Me.Label35.Text = "梁の断面"
        '
        'LabelDatf23
        '
        Me.LabelDatf23.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelDatf23.Location = New System.Drawing.Point(92, 276)
        Me.LabelDatf23.Name = "LabelDatf23"
        Me.LabelDatf23.Size = New System.Drawing.Size(64, 16)
        Me.LabelDatf23.TabIndex = 73
        Me.LabelDatf23.Text = "Datf23"
        Me.LabelDatf23.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label16
        '
        Me.Label16.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label16.Location = New System.Drawing.Point(92, 240)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(64, 12)
        Me.Label16.TabIndex = 49
        Me.Label16.Text = "下側"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'LabelDatf22
        '
        Me.LabelDatf22.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelDatf22.Location = New System.Drawing.Point(160, 80)
        Me.LabelDatf22.Name = "LabelDatf22"
        Me.LabelDatf22.Size = New System.Drawing.Size(64, 16)
        Me.LabelDatf22.TabIndex = 73
        Me.LabelDatf22.Text = "Datf22"
        Me.LabelDatf22.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblDatfH
        '
        Me.lblDatfH.AutoSize = True
        Me.lblDatfH.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDatfH.Location = New System.Drawing.Point(36, 256)
        Me.lblDatfH.Name = "lblDatfH"
        Me.lblDatfH.Size = New System.Drawing.Size(15, 14)
        Me.lblDatfH.TabIndex = 27
        Me.lblDatfH.Text = "H"
        '
        'Label17
        '
        Me.Label17.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label17.Location = New System.Drawing.Point(160, 240)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(64, 12)
        Me.Label17.TabIndex = 50
        Me.Label17.Text = "上側"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'LabelDatf21
        '
        Me.LabelDatf21.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelDatf21.Location = New System.Drawing.Point(92, 80)
        Me.LabelDatf21.Name = "LabelDatf21"
        Me.LabelDatf21.Size = New System.Drawing.Size(64, 16)
        Me.LabelDatf21.TabIndex = 72
        Me.LabelDatf21.Text = "Datf21"
        Me.LabelDatf21.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'LabelDatf14
        '
        Me.LabelDatf14.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelDatf14.Location = New System.Drawing.Point(92, 256)
        Me.LabelDatf14.Name = "LabelDatf14"
        Me.LabelDatf14.Size = New System.Drawing.Size(64, 16)
        Me.LabelDatf14.TabIndex = 34
        Me.LabelDatf14.Text = "Datf14"
        Me.LabelDatf14.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblDatfLD
        '
        Me.lblDatfLD.AutoSize = True
        Me.lblDatfLD.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDatfLD.Location = New System.Drawing.Point(36, 82)
        Me.lblDatfLD.Name = "lblDatfLD"
        Me.lblDatfLD.Size = New System.Drawing.Size(16, 14)
        Me.lblDatfLD.TabIndex = 71
        Me.lblDatfLD.Text = "L'"
        '
        'LabelDatf17
        '
        Me.LabelDatf17.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelDatf17.Location = New System.Drawing.Point(160, 296)
        Me.LabelDatf17.Name = "LabelDatf17"
        Me.LabelDatf17.Size = New System.Drawing.Size(64, 16)
        Me.LabelDatf17.TabIndex = 41
        Me.LabelDatf17.Text = "Datf17"
        Me.LabelDatf17.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(12, 8)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(85, 12)
        Me.Label20.TabIndex = 71
        Me.Label20.Text = "接合部の形状 ："
        '
        'LabelDatf15
        '
        Me.LabelDatf15.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelDatf15.Location = New System.Drawing.Point(160, 256)
        Me.LabelDatf15.Name = "LabelDatf15"
        Me.LabelDatf15.Size = New System.Drawing.Size(64, 16)
        Me.LabelDatf15.TabIndex = 44
        Me.LabelDatf15.Text = "Datf15"
        Me.LabelDatf15.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label6
        '
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(160, 44)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(64, 12)
        Me.Label6.TabIndex = 1
        Me.Label6.Text = "右側"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.ForeColor = System.Drawing.Color.Gray
        Me.Label27.Location = New System.Drawing.Point(58, 298)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(23, 12)
        Me.Label27.TabIndex = 46
        Me.Label27.Text = "mm"
        '
        'LabelDatf20
        '
        Me.LabelDatf20.Location = New System.Drawing.Point(100, 8)
        Me.LabelDatf20.Name = "LabelDatf20"
        Me.LabelDatf20.Size = New System.Drawing.Size(60, 16)
        Me.LabelDatf20.TabIndex = 30
        Me.LabelDatf20.Text = "Datf20"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.ForeColor = System.Drawing.Color.Gray
        Me.Label10.Location = New System.Drawing.Point(58, 258)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(14, 12)
        Me.Label10.TabIndex = 43
        Me.Label10.Text = "m"
        '
        'Label3
        '
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(92, 44)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(64, 12)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "左側"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.ForeColor = System.Drawing.Color.Gray
        Me.Label11.Location = New System.Drawing.Point(58, 318)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(23, 12)
        Me.Label11.TabIndex = 72
        Me.Label11.Text = "mm"
        '
        'LabelDatf4
        '
        Me.LabelDatf4.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelDatf4.Location = New System.Drawing.Point(92, 120)
        Me.LabelDatf4.Name = "LabelDatf4"
        Me.LabelDatf4.Size = New System.Drawing.Size(64, 16)
        Me.LabelDatf4.TabIndex = 10
        Me.LabelDatf4.Text = "Datf4"
        Me.LabelDatf4.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'LabelDatf16
        '
        Me.LabelDatf16.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelDatf16.Location = New System.Drawing.Point(92, 296)
        Me.LabelDatf16.Name = "LabelDatf16"
        Me.LabelDatf16.Size = New System.Drawing.Size(64, 16)
        Me.LabelDatf16.TabIndex = 39
        Me.LabelDatf16.Text = "Datf16"
        Me.LabelDatf16.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(36, 142)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(29, 12)
        Me.Label14.TabIndex = 48
        Me.Label14.Text = "主筋"
        '
        'lblDatfBC
        '
        Me.lblDatfBC.AutoSize = True
        Me.lblDatfBC.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDatfBC.Location = New System.Drawing.Point(36, 296)
        Me.lblDatfBC.Name = "lblDatfBC"
        Me.lblDatfBC.Size = New System.Drawing.Size(14, 14)
        Me.lblDatfBC.TabIndex = 32
        Me.lblDatfBC.Text = "B"
        '
        'LabelDatf12
        '
        Me.LabelDatf12.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelDatf12.Location = New System.Drawing.Point(92, 200)
        Me.LabelDatf12.Name = "LabelDatf12"
        Me.LabelDatf12.Size = New System.Drawing.Size(64, 16)
        Me.LabelDatf12.TabIndex = 29
        Me.LabelDatf12.Text = "Datf12"
        Me.LabelDatf12.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'LabelDatf19
        '
        Me.LabelDatf19.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelDatf19.Location = New System.Drawing.Point(160, 316)
        Me.LabelDatf19.Name = "LabelDatf19"
        Me.LabelDatf19.Size = New System.Drawing.Size(64, 16)
        Me.LabelDatf19.TabIndex = 36
        Me.LabelDatf19.Text = "Datf19"
        Me.LabelDatf19.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(68, 162)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(17, 12)
        Me.Label19.TabIndex = 57
        Me.Label19.Text = "下"
        '
        'LabelDatf18
        '
        Me.LabelDatf18.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelDatf18.Location = New System.Drawing.Point(92, 316)
        Me.LabelDatf18.Name = "LabelDatf18"
        Me.LabelDatf18.Size = New System.Drawing.Size(64, 16)
        Me.LabelDatf18.TabIndex = 47
        Me.LabelDatf18.Text = "Datf18"
        Me.LabelDatf18.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'LabelDatf11
        '
        Me.LabelDatf11.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelDatf11.Location = New System.Drawing.Point(160, 180)
        Me.LabelDatf11.Name = "LabelDatf11"
        Me.LabelDatf11.Size = New System.Drawing.Size(64, 16)
        Me.LabelDatf11.TabIndex = 26
        Me.LabelDatf11.Text = "Datf11"
        Me.LabelDatf11.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblDatfDC
        '
        Me.lblDatfDC.AutoSize = True
        Me.lblDatfDC.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDatfDC.Location = New System.Drawing.Point(36, 316)
        Me.lblDatfDC.Name = "lblDatfDC"
        Me.lblDatfDC.Size = New System.Drawing.Size(15, 14)
        Me.lblDatfDC.TabIndex = 17
        Me.lblDatfDC.Text = "D"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(68, 142)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(17, 12)
        Me.Label18.TabIndex = 56
        Me.Label18.Text = "上"
        '
        'LabelDatf13
        '
        Me.LabelDatf13.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelDatf13.Location = New System.Drawing.Point(160, 200)
        Me.LabelDatf13.Name = "LabelDatf13"
        Me.LabelDatf13.Size = New System.Drawing.Size(64, 16)
        Me.LabelDatf13.TabIndex = 31
        Me.LabelDatf13.Text = "Datf13"
        Me.LabelDatf13.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblDatfBG
        '
        Me.lblDatfBG.AutoSize = True
        Me.lblDatfBG.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDatfBG.Location = New System.Drawing.Point(36, 102)
        Me.lblDatfBG.Name = "lblDatfBG"
        Me.lblDatfBG.Size = New System.Drawing.Size(14, 14)
        Me.lblDatfBG.TabIndex = 6
        Me.lblDatfBG.Text = "B"
        '
        'LabelDatf10
        '
        Me.LabelDatf10.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelDatf10.Location = New System.Drawing.Point(92, 180)
        Me.LabelDatf10.Name = "LabelDatf10"
        Me.LabelDatf10.Size = New System.Drawing.Size(64, 16)
        Me.LabelDatf10.TabIndex = 25
        Me.LabelDatf10.Text = "Datf10"
        Me.LabelDatf10.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.ForeColor = System.Drawing.Color.Gray
        Me.Label4.Location = New System.Drawing.Point(56, 104)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(23, 12)
        Me.Label4.TabIndex = 7
        Me.Label4.Text = "mm"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.ForeColor = System.Drawing.Color.Gray
        Me.Label12.Location = New System.Drawing.Point(56, 64)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(14, 12)
        Me.Label12.TabIndex = 38
        Me.Label12.Text = "m"
        '
        'lblDatfDG
        '
        Me.lblDatfDG.AutoSize = True
        Me.lblDatfDG.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDatfDG.Location = New System.Drawing.Point(36, 122)
        Me.lblDatfDG.Name = "lblDatfDG"
        Me.lblDatfDG.Size = New System.Drawing.Size(15, 14)
        Me.lblDatfDG.TabIndex = 11
        Me.lblDatfDG.Text = "D"
        '
        'lblDatfL
        '
        Me.lblDatfL.AutoSize = True
        Me.lblDatfL.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDatfL.Location = New System.Drawing.Point(36, 62)
        Me.lblDatfL.Name = "lblDatfL"
        Me.lblDatfL.Size = New System.Drawing.Size(13, 14)
        Me.lblDatfL.TabIndex = 16
        Me.lblDatfL.Text = "L"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.ForeColor = System.Drawing.Color.Gray
        Me.Label5.Location = New System.Drawing.Point(56, 124)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(23, 12)
        Me.Label5.TabIndex = 12
        Me.Label5.Text = "mm"
        '
        'LabelDatf9
        '
        Me.LabelDatf9.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelDatf9.Location = New System.Drawing.Point(160, 160)
        Me.LabelDatf9.Name = "LabelDatf9"
        Me.LabelDatf9.Size = New System.Drawing.Size(64, 16)
        Me.LabelDatf9.TabIndex = 24
        Me.LabelDatf9.Text = "Datf9"
        Me.LabelDatf9.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'LabelDatf0
        '
        Me.LabelDatf0.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelDatf0.Location = New System.Drawing.Point(92, 60)
        Me.LabelDatf0.Name = "LabelDatf0"
        Me.LabelDatf0.Size = New System.Drawing.Size(64, 16)
        Me.LabelDatf0.TabIndex = 8
        Me.LabelDatf0.Text = "Datf0"
        Me.LabelDatf0.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(36, 202)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(43, 12)
        Me.Label28.TabIndex = 5
        Me.Label28.Text = "スラブ筋"
        '
        'LabelDatf1
        '
        Me.LabelDatf1.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelDatf1.Location = New System.Drawing.Point(160, 60)
        Me.LabelDatf1.Name = "LabelDatf1"
        Me.LabelDatf1.Size = New System.Drawing.Size(64, 16)
        Me.LabelDatf1.TabIndex = 13
        Me.LabelDatf1.Text = "Datf1"
        Me.LabelDatf1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'LabelDatf8
        '
        Me.LabelDatf8.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelDatf8.Location = New System.Drawing.Point(160, 140)
        Me.LabelDatf8.Name = "LabelDatf8"
        Me.LabelDatf8.Size = New System.Drawing.Size(64, 16)
        Me.LabelDatf8.TabIndex = 21
        Me.LabelDatf8.Text = "Datf8"
        Me.LabelDatf8.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'LabelDatf2
        '
        Me.LabelDatf2.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelDatf2.Location = New System.Drawing.Point(92, 100)
        Me.LabelDatf2.Name = "LabelDatf2"
        Me.LabelDatf2.Size = New System.Drawing.Size(64, 16)
        Me.LabelDatf2.TabIndex = 9
        Me.LabelDatf2.Text = "Datf2"
        Me.LabelDatf2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'LabelDatf7
        '
        Me.LabelDatf7.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelDatf7.Location = New System.Drawing.Point(92, 160)
        Me.LabelDatf7.Name = "LabelDatf7"
        Me.LabelDatf7.Size = New System.Drawing.Size(64, 16)
        Me.LabelDatf7.TabIndex = 20
        Me.LabelDatf7.Text = "Datf7"
        Me.LabelDatf7.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'LabelDatf3
        '
        Me.LabelDatf3.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelDatf3.Location = New System.Drawing.Point(160, 100)
        Me.LabelDatf3.Name = "LabelDatf3"
        Me.LabelDatf3.Size = New System.Drawing.Size(64, 16)
        Me.LabelDatf3.TabIndex = 14
        Me.LabelDatf3.Text = "Datf3"
        Me.LabelDatf3.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'LabelDatf6
        '
        Me.LabelDatf6.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelDatf6.Location = New System.Drawing.Point(92, 140)
        Me.LabelDatf6.Name = "LabelDatf6"
        Me.LabelDatf6.Size = New System.Drawing.Size(64, 16)
        Me.LabelDatf6.TabIndex = 19
        Me.LabelDatf6.Text = "Datf6"
        Me.LabelDatf6.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(36, 176)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(26, 14)
        Me.Label15.TabIndex = 70
        Me.Label15.Text = "ST."
        '
        'LabelDatf5
        '
        Me.LabelDatf5.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelDatf5.Location = New System.Drawing.Point(160, 120)
        Me.LabelDatf5.Name = "LabelDatf5"
        Me.LabelDatf5.Size = New System.Drawing.Size(64, 16)
        Me.LabelDatf5.TabIndex = 15
        Me.LabelDatf5.Text = "Datf5"
        Me.LabelDatf5.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblWarning
        '
        Me.lblWarning.Location = New System.Drawing.Point(124, 68)
        Me.lblWarning.Name = "lblWarning"
        Me.lblWarning.Size = New System.Drawing.Size(160, 16)
        Me.lblWarning.TabIndex = 26
        Me.lblWarning.Text = "なし"
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Location = New System.Drawing.Point(80, 68)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(39, 12)
        Me.Label38.TabIndex = 25
        Me.Label38.Text = "警告 ："
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label37.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label37.Location = New System.Drawing.Point(20, 68)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(57, 12)
        Me.Label37.TabIndex = 24
        Me.Label37.Text = "計算結果"
        '
        'cboTitle
        '
        Me.cboTitle.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTitle.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboTitle.Location = New System.Drawing.Point(388, 32)
        Me.cboTitle.Name = "cboTitle"
        Me.cboTitle.Size = New System.Drawing.Size(164, 22)
        Me.cboTitle.TabIndex = 22
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(292, 36)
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
        Me.cboMode.Location = New System.Drawing.Point(136, 32)
        Me.cboMode.Name = "cboMode"
        Me.cboMode.Size = New System.Drawing.Size(144, 22)
        Me.cboMode.TabIndex = 20
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(20, 36)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(106, 12)
        Me.Label1.TabIndex = 19
        Me.Label1.Text = "表示する部材の種類"
        '
        'btnCalc0
        '
        Me.btnCalc0.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnCalc0.Location = New System.Drawing.Point(20, 364)
        Me.btnCalc0.Name = "btnCalc0"
        Me.btnCalc0.Size = New System.Drawing.Size(78, 24)
        Me.btnCalc0.TabIndex = 18
        Me.btnCalc0.Text = "計算"
        '
        'frmPanelRC
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(613, 439)
        Me.Controls.Add(Me.LinkSectionR)
        Me.Controls.Add(Me.LinkSectionL)
        Me.Controls.Add(Me.PanelResult)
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
        Me.Controls.Add(Me.btnCalc0)
        Me.Controls.Add(Me.ToolStrip1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmPanelRC"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "柱梁接合部の設計(RC)"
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
