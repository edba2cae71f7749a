Partial Class frmWallRC
    Inherits System.Windows.Forms.Form

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmWallRC))
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.btnPrint = New System.Windows.Forms.ToolStripButton()
        Me.btnPreview = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnBefore = New System.Windows.Forms.ToolStripButton()
        Me.btnNext = New System.Windows.Forms.ToolStripButton()
        Me.btnClose = New System.Windows.Forms.ToolStripButton()
        Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument
        Me.PrintDialog1 = New System.Windows.Forms.PrintDialog
        Me.LabelCurData = New System.Windows.Forms.Label
        Me.Label39 = New System.Windows.Forms.Label
        Me.PanelData1 = New System.Windows.Forms.Panel
        Me.LabelDatf22 = New System.Windows.Forms.Label
        Me.LabelDatf6 = New System.Windows.Forms.Label
        Me.Label46 = New System.Windows.Forms.Label
        Me.LabelDatf3 = New System.Windows.Forms.Label
        Me.Label45 = New System.Windows.Forms.Label
        Me.LabelHashira = New System.Windows.Forms.Label
        Me.Label44 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.LabelDatf21 = New System.Windows.Forms.Label
        Me.LabelBDL = New System.Windows.Forms.Label
        Me.Label43 = New System.Windows.Forms.Label
        Me.LabelWari = New System.Windows.Forms.Label
        Me.LabelDatf20 = New System.Windows.Forms.Label
        Me.Label25 = New System.Windows.Forms.Label
        Me.Label42 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.LabelDatf19 = New System.Windows.Forms.Label
        Me.LabelSh = New System.Windows.Forms.Label
        Me.Label41 = New System.Windows.Forms.Label
        Me.LabelDatf7 = New System.Windows.Forms.Label
        Me.LabelDatf18 = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label36 = New System.Windows.Forms.Label
        Me.txtDati = New System.Windows.Forms.NumericUpDown
        Me.Label40 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.LabelDatf17 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label35 = New System.Windows.Forms.Label
        Me.LabelHPL = New System.Windows.Forms.Label
        Me.Label34 = New System.Windows.Forms.Label
        Me.cboBar1 = New System.Windows.Forms.ComboBox
        Me.LabelDatf16 = New System.Windows.Forms.Label
        Me.LabelDatf5 = New System.Windows.Forms.Label
        Me.Label33 = New System.Windows.Forms.Label
        Me.LabelDatf1 = New System.Windows.Forms.Label
        Me.LabelDatf15 = New System.Windows.Forms.Label
        Me.LabelDatf4 = New System.Windows.Forms.Label
        Me.Label32 = New System.Windows.Forms.Label
        Me.LabelDatf10 = New System.Windows.Forms.Label
        Me.LabelDatf14 = New System.Windows.Forms.Label
        Me.LabelHPR = New System.Windows.Forms.Label
        Me.LabelDatf13 = New System.Windows.Forms.Label
        Me.LabelDatf11 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.LabelDatf12 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label27 = New System.Windows.Forms.Label
        Me.LabelQE = New System.Windows.Forms.Label
        Me.LabelH = New System.Windows.Forms.Label
        Me.LabelBDR = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.LabelL = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.LabelDatf0 = New System.Windows.Forms.Label
        Me.LabelDatf2 = New System.Windows.Forms.Label
        Me.LabelDatf9 = New System.Windows.Forms.Label
        Me.LabelKabe = New System.Windows.Forms.Label
        Me.LabelRinsetsu = New System.Windows.Forms.Label
        Me.LabelT = New System.Windows.Forms.Label
        Me.LabelDatf8 = New System.Windows.Forms.Label
        Me.LabelBar = New System.Windows.Forms.Label
        Me.lblWarning = New System.Windows.Forms.Label
        Me.Label38 = New System.Windows.Forms.Label
        Me.Label37 = New System.Windows.Forms.Label
        Me.cboTitle = New System.Windows.Forms.ComboBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.cboMode = New System.Windows.Forms.ComboBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.PanelResult1 = New System.Windows.Forms.Panel
        Me.Label49 = New System.Windows.Forms.Label
        Me.Label48 = New System.Windows.Forms.Label
        Me.Label31 = New System.Windows.Forms.Label
        Me.Label54 = New System.Windows.Forms.Label
        Me.Label30 = New System.Windows.Forms.Label
        Me.Label29 = New System.Windows.Forms.Label
        Me.Label28 = New System.Windows.Forms.Label
        Me.Label26 = New System.Windows.Forms.Label
        Me.lblResf13 = New System.Windows.Forms.Label
        Me.Label23 = New System.Windows.Forms.Label
        Me.lblResf12 = New System.Windows.Forms.Label
        Me.Label21 = New System.Windows.Forms.Label
        Me.Label20 = New System.Windows.Forms.Label
        Me.Label22 = New System.Windows.Forms.Label
        Me.Label19 = New System.Windows.Forms.Label
        Me.Label18 = New System.Windows.Forms.Label
        Me.Label17 = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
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
        Me.Label50 = New System.Windows.Forms.Label
        Me.Label53 = New System.Windows.Forms.Label
        Me.Label52 = New System.Windows.Forms.Label
        Me.Label51 = New System.Windows.Forms.Label
        Me.Label47 = New System.Windows.Forms.Label
        Me.Label24 = New System.Windows.Forms.Label
        Me.lblResf10 = New System.Windows.Forms.Label
        Me.btnCalc0 = New System.Windows.Forms.Button
        Me.ToolStrip1.SuspendLayout()
        Me.PanelData1.SuspendLayout()
        CType(Me.txtDati, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelResult1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        Me.ToolStrip1.BackColor = System.Drawing.SystemColors.Control
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnPrint, Me.btnPreview, Me.ToolStripSeparator1, Me.btnBefore, Me.btnNext, Me.btnClose})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(615, 25)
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
        'LabelCurData
        '
        Me.LabelCurData.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelCurData.Location = New System.Drawing.Point(556, 36)
        Me.LabelCurData.Name = "LabelCurData"
        Me.LabelCurData.Size = New System.Drawing.Size(56, 16)
        Me.LabelCurData.TabIndex = 25
        Me.LabelCurData.Text = "-"
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label39.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label39.Location = New System.Drawing.Point(284, 64)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(62, 12)
        Me.Label39.TabIndex = 20
        Me.Label39.Text = "基本データ"
        '
        'PanelData1
        '
        Me.PanelData1.Controls.Add(Me.LabelDatf22)
        Me.PanelData1.Controls.Add(Me.LabelDatf6)
        Me.PanelData1.Controls.Add(Me.Label46)
        Me.PanelData1.Controls.Add(Me.LabelDatf3)
        Me.PanelData1.Controls.Add(Me.Label45)
        Me.PanelData1.Controls.Add(Me.LabelHashira)
        Me.PanelData1.Controls.Add(Me.Label44)
        Me.PanelData1.Controls.Add(Me.Label6)
        Me.PanelData1.Controls.Add(Me.LabelDatf21)
        Me.PanelData1.Controls.Add(Me.LabelBDL)
        Me.PanelData1.Controls.Add(Me.Label43)
        Me.PanelData1.Controls.Add(Me.LabelWari)
        Me.PanelData1.Controls.Add(Me.LabelDatf20)
        Me.PanelData1.Controls.Add(Me.Label25)
        Me.PanelData1.Controls.Add(Me.Label42)
        Me.PanelData1.Controls.Add(Me.Label5)
        Me.PanelData1.Controls.Add(Me.LabelDatf19)
        Me.PanelData1.Controls.Add(Me.LabelSh)
        Me.PanelData1.Controls.Add(Me.Label41)
        Me.PanelData1.Controls.Add(Me.LabelDatf7)
        Me.PanelData1.Controls.Add(Me.LabelDatf18)
        Me.PanelData1.Controls.Add(Me.Label15)
        Me.PanelData1.Controls.Add(Me.Label36)
        Me.PanelData1.Controls.Add(Me.txtDati)
        Me.PanelData1.Controls.Add(Me.Label40)
        Me.PanelData1.Controls.Add(Me.Label8)
        Me.PanelData1.Controls.Add(Me.LabelDatf17)
        Me.PanelData1.Controls.Add(Me.Label14)
        Me.PanelData1.Controls.Add(Me.Label35)
        Me.PanelData1.Controls.Add(Me.LabelHPL)
        Me.PanelData1.Controls.Add(Me.Label34)
        Me.PanelData1.Controls.Add(Me.cboBar1)
        Me.PanelData1.Controls.Add(Me.LabelDatf16)
        Me.PanelData1.Controls.Add(Me.LabelDatf5)
        Me.PanelData1.Controls.Add(Me.Label33)
        Me.PanelData1.Controls.Add(Me.LabelDatf1)
        Me.PanelData1.Controls.Add(Me.LabelDatf15)
        Me.PanelData1.Controls.Add(Me.LabelDatf4)
        Me.PanelData1.Controls.Add(Me.Label32)
        Me.PanelData1.Controls.Add(Me.LabelDatf10)
        Me.PanelData1.Controls.Add(Me.LabelDatf14)
        Me.PanelData1.Controls.Add(Me.LabelHPR)
        Me.PanelData1.Controls.Add(Me.LabelDatf13)
        Me.PanelData1.Controls.Add(Me.LabelDatf11)
        Me.PanelData1.Controls.Add(Me.Label11)
        Me.PanelData1.Controls.Add(Me.Label4)
        Me.PanelData1.Controls.Add(Me.LabelDatf12)
        Me.PanelData1.Controls.Add(Me.Label3)
        Me.PanelData1.Controls.Add(Me.Label13)
        Me.PanelData1.Controls.Add(Me.Label27)
        Me.PanelData1.Controls.Add(Me.LabelQE)
        Me.PanelData1.Controls.Add(Me.LabelH)
        Me.PanelData1.Controls.Add(Me.LabelBDR)
        Me.PanelData1.Controls.Add(Me.Label10)
        Me.PanelData1.Controls.Add(Me.LabelL)
        Me.PanelData1.Controls.Add(Me.Label12)
        Me.PanelData1.Controls.Add(Me.LabelDatf0)
        Me.PanelData1.Controls.Add(Me.LabelDatf2)
        Me.PanelData1.Controls.Add(Me.LabelDatf9)
        Me.PanelData1.Controls.Add(Me.LabelKabe)
        Me.PanelData1.Controls.Add(Me.LabelRinsetsu)
        Me.PanelData1.Controls.Add(Me.LabelT)
        Me.PanelData1.Controls.Add(Me.LabelDatf8)
        Me.PanelData1.Controls.Add(Me.LabelBar)
        Me.PanelData1.Location = New System.Drawing.Point(276, 84)
        Me.PanelData1.Name = "PanelData1"
        Me.PanelData1.Size = New System.Drawing.Size(332, 352)
        Me.PanelData1.TabIndex = 16
        '
        'LabelDatf22
        '
        Me.LabelDatf22.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelDatf22.Location = New System.Drawing.Point(208, 308)
        Me.LabelDatf22.Name = "LabelDatf22"
        Me.LabelDatf22.Size = New System.Drawing.Size(92, 16)
        Me.LabelDatf22.TabIndex = 34
        Me.LabelDatf22.Text = "Datf22"
        '
        'LabelDatf6
        '
        Me.LabelDatf6.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelDatf6.Location = New System.Drawing.Point(152, 124)
        Me.LabelDatf6.Name = "LabelDatf6"
        Me.LabelDatf6.Size = New System.Drawing.Size(128, 16)
        Me.LabelDatf6.TabIndex = 21
        Me.LabelDatf6.Text = "Datf6"
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.ForeColor = System.Drawing.Color.Gray
        Me.Label46.Location = New System.Drawing.Point(36, 330)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(14, 12)
        Me.Label46.TabIndex = 32
        Me.Label46.Text = "m"
        '
        'LabelDatf3
        '
        Me.LabelDatf3.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelDatf3.Location = New System.Drawing.Point(68, 60)
        Me.LabelDatf3.Name = "LabelDatf3"
        Me.LabelDatf3.Size = New System.Drawing.Size(180, 16)
        Me.LabelDatf3.TabIndex = 52
        Me.LabelDatf3.Text = "Datf3"
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.ForeColor = System.Drawing.Color.Gray
        Me.Label45.Location = New System.Drawing.Point(52, 310)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(14, 12)
        Me.Label45.TabIndex = 31
        Me.Label45.Text = "m"
        '
        'LabelHashira
        '
        Me.LabelHashira.AutoSize = True
        Me.LabelHashira.Location = New System.Drawing.Point(8, 86)
        Me.LabelHashira.Name = "LabelHashira"
        Me.LabelHashira.Size = New System.Drawing.Size(51, 12)
        Me.LabelHashira.TabIndex = 13
        Me.LabelHashira.Text = "柱の断面"
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.ForeColor = System.Drawing.Color.Gray
        Me.Label44.Location = New System.Drawing.Point(140, 310)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(14, 12)
        Me.Label44.TabIndex = 30
        Me.Label44.Text = "m"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(32, 62)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(29, 12)
        Me.Label6.TabIndex = 51
        Me.Label6.Text = "縦筋"
        '
        'LabelDatf21
        '
        Me.LabelDatf21.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelDatf21.Location = New System.Drawing.Point(128, 328)
        Me.LabelDatf21.Name = "LabelDatf21"
        Me.LabelDatf21.Size = New System.Drawing.Size(44, 16)
        Me.LabelDatf21.TabIndex = 29
        Me.LabelDatf21.Text = "Datf21"
        '
        'LabelBDL
        '
        Me.LabelBDL.AutoSize = True
        Me.LabelBDL.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelBDL.Location = New System.Drawing.Point(104, 84)
        Me.LabelBDL.Name = "LabelBDL"
        Me.LabelBDL.Size = New System.Drawing.Size(36, 14)
        Me.LabelBDL.TabIndex = 15
        Me.LabelBDL.Text = "B x D"
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label43.Location = New System.Drawing.Point(108, 328)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(13, 14)
        Me.Label43.TabIndex = 28
        Me.Label43.Text = "λ"
        '
        'LabelWari
        '
        Me.LabelWari.AutoSize = True
        Me.LabelWari.Location = New System.Drawing.Point(176, 194)
        Me.LabelWari.Name = "LabelWari"
        Me.LabelWari.Size = New System.Drawing.Size(41, 12)
        Me.LabelWari.TabIndex = 44
        Me.LabelWari.Text = "割増率"
        '
        'LabelDatf20
        '
        Me.LabelDatf20.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelDatf20.Location = New System.Drawing.Point(56, 328)
        Me.LabelDatf20.Name = "LabelDatf20"
        Me.LabelDatf20.Size = New System.Drawing.Size(44, 16)
        Me.LabelDatf20.TabIndex = 27
        Me.LabelDatf20.Text = "Datf20"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(68, 86)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(29, 12)
        Me.Label25.TabIndex = 14
        Me.Label25.Text = "左側"
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label42.Location = New System.Drawing.Point(20, 328)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(16, 14)
        Me.Label42.TabIndex = 26
        Me.Label42.Text = "lo"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.ForeColor = System.Drawing.Color.Gray
        Me.Label5.Location = New System.Drawing.Point(172, 32)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(13, 12)
        Me.Label5.TabIndex = 48
        Me.Label5.Text = "@"
        '
        'LabelDatf19
        '
        Me.LabelDatf19.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelDatf19.Location = New System.Drawing.Point(160, 308)
        Me.LabelDatf19.Name = "LabelDatf19"
        Me.LabelDatf19.Size = New System.Drawing.Size(44, 16)
        Me.LabelDatf19.TabIndex = 25
        Me.LabelDatf19.Text = "Datf19"
        '
        'LabelSh
        '
        Me.LabelSh.AutoSize = True
        Me.LabelSh.Location = New System.Drawing.Point(8, 194)
        Me.LabelSh.Name = "LabelSh"
        Me.LabelSh.Size = New System.Drawing.Size(65, 12)
        Me.LabelSh.TabIndex = 40
        Me.LabelSh.Text = "地震時応力"
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label41.Location = New System.Drawing.Point(116, 308)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(25, 14)
        Me.Label41.TabIndex = 24
        Me.Label41.Text = "Σ h"
        '
        'LabelDatf7
        '
        Me.LabelDatf7.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelDatf7.Location = New System.Drawing.Point(152, 144)
        Me.LabelDatf7.Name = "LabelDatf7"
        Me.LabelDatf7.Size = New System.Drawing.Size(128, 16)
        Me.LabelDatf7.TabIndex = 23
        Me.LabelDatf7.Text = "Datf7"
        '
        'LabelDatf18
        '
        Me.LabelDatf18.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelDatf18.Location = New System.Drawing.Point(72, 308)
        Me.LabelDatf18.Name = "LabelDatf18"
        Me.LabelDatf18.Size = New System.Drawing.Size(44, 16)
        Me.LabelDatf18.TabIndex = 23
        Me.LabelDatf18.Text = "Datf18"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(152, 168)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(39, 12)
        Me.Label15.TabIndex = 38
        Me.Label15.Text = "右側 ："
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label36.Location = New System.Drawing.Point(20, 308)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(32, 14)
        Me.Label36.TabIndex = 22
        Me.Label36.Text = "Σ ho"
        '
        'txtDati
        '
        Me.txtDati.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDati.Increment = New Decimal(New Integer() {10, 0, 0, 0})
        Me.txtDati.Location = New System.Drawing.Point(188, 28)
        Me.txtDati.Maximum = New Decimal(New Integer() {999, 0, 0, 0})
        Me.txtDati.Name = "txtDati"
        Me.txtDati.Size = New System.Drawing.Size(48, 22)
        Me.txtDati.TabIndex = 49
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label40.Location = New System.Drawing.Point(20, 284)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(63, 13)
        Me.Label40.TabIndex = 21
        Me.Label40.Text = "r3 の適用 ："
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.ForeColor = System.Drawing.Color.Gray
        Me.Label8.Location = New System.Drawing.Point(106, 194)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(19, 12)
        Me.Label8.TabIndex = 43
        Me.Label8.Text = "kN"
        '
        'LabelDatf17
        '
        Me.LabelDatf17.Location = New System.Drawing.Point(84, 284)
        Me.LabelDatf17.Name = "LabelDatf17"
        Me.LabelDatf17.Size = New System.Drawing.Size(220, 16)
        Me.LabelDatf17.TabIndex = 20
        Me.LabelDatf17.Text = "Datf17"
        '
        'Label14
        '
        Me.Label14.Location = New System.Drawing.Point(80, 168)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(40, 16)
        Me.Label14.TabIndex = 36
        Me.Label14.Text = "左側 ："
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.ForeColor = System.Drawing.Color.Gray
        Me.Label35.Location = New System.Drawing.Point(128, 262)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(14, 12)
        Me.Label35.TabIndex = 19
        Me.Label35.Text = "m"
        '
        'LabelHPL
        '
        Me.LabelHPL.AutoSize = True
        Me.LabelHPL.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelHPL.Location = New System.Drawing.Point(104, 104)
        Me.LabelHPL.Name = "LabelHPL"
        Me.LabelHPL.Size = New System.Drawing.Size(40, 14)
        Me.LabelHPL.TabIndex = 17
        Me.LabelHPL.Text = "HOOP"
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.ForeColor = System.Drawing.Color.Gray
        Me.Label34.Location = New System.Drawing.Point(128, 242)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(14, 12)
        Me.Label34.TabIndex = 18
        Me.Label34.Text = "m"
        '
        'cboBar1
        '
        Me.cboBar1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboBar1.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboBar1.Location = New System.Drawing.Point(92, 28)
        Me.cboBar1.Name = "cboBar1"
        Me.cboBar1.Size = New System.Drawing.Size(72, 22)
        Me.cboBar1.TabIndex = 47
        '
        'LabelDatf16
        '
        Me.LabelDatf16.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelDatf16.Location = New System.Drawing.Point(144, 260)
        Me.LabelDatf16.Name = "LabelDatf16"
        Me.LabelDatf16.Size = New System.Drawing.Size(48, 16)
        Me.LabelDatf16.TabIndex = 17
        Me.LabelDatf16.Text = "Datf16"
        '
        'LabelDatf5
        '
        Me.LabelDatf5.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelDatf5.Location = New System.Drawing.Point(152, 104)
        Me.LabelDatf5.Name = "LabelDatf5"
        Me.LabelDatf5.Size = New System.Drawing.Size(128, 16)
        Me.LabelDatf5.TabIndex = 18
        Me.LabelDatf5.Text = "Datf5"
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label33.Location = New System.Drawing.Point(100, 260)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(28, 14)
        Me.Label33.TabIndex = 16
        Me.Label33.Text = "hop"
        '
        'LabelDatf1
        '
        Me.LabelDatf1.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelDatf1.Location = New System.Drawing.Point(236, 6)
        Me.LabelDatf1.Name = "LabelDatf1"
        Me.LabelDatf1.Size = New System.Drawing.Size(44, 16)
        Me.LabelDatf1.TabIndex = 5
        Me.LabelDatf1.Text = "Datf1"
        '
        'LabelDatf15
        '
        Me.LabelDatf15.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelDatf15.Location = New System.Drawing.Point(144, 240)
        Me.LabelDatf15.Name = "LabelDatf15"
        Me.LabelDatf15.Size = New System.Drawing.Size(44, 20)
        Me.LabelDatf15.TabIndex = 15
        Me.LabelDatf15.Text = "Datf15"
        '
        'LabelDatf4
        '
        Me.LabelDatf4.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelDatf4.Location = New System.Drawing.Point(152, 84)
        Me.LabelDatf4.Name = "LabelDatf4"
        Me.LabelDatf4.Size = New System.Drawing.Size(128, 16)
        Me.LabelDatf4.TabIndex = 16
        Me.LabelDatf4.Text = "Datf4"
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label32.Location = New System.Drawing.Point(102, 240)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(23, 14)
        Me.Label32.TabIndex = 14
        Me.Label32.Text = "lop"
        '
        'LabelDatf10
        '
        Me.LabelDatf10.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelDatf10.Location = New System.Drawing.Point(128, 192)
        Me.LabelDatf10.Name = "LabelDatf10"
        Me.LabelDatf10.Size = New System.Drawing.Size(44, 16)
        Me.LabelDatf10.TabIndex = 27
        Me.LabelDatf10.Text = "Datf10"
        '
        'LabelDatf14
        '
        Me.LabelDatf14.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelDatf14.Location = New System.Drawing.Point(52, 260)
        Me.LabelDatf14.Name = "LabelDatf14"
        Me.LabelDatf14.Size = New System.Drawing.Size(44, 16)
        Me.LabelDatf14.TabIndex = 13
        Me.LabelDatf14.Text = "Datf14"
        '
        'LabelHPR
        '
        Me.LabelHPR.AutoSize = True
        Me.LabelHPR.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelHPR.Location = New System.Drawing.Point(104, 144)
        Me.LabelHPR.Name = "LabelHPR"
        Me.LabelHPR.Size = New System.Drawing.Size(40, 14)
        Me.LabelHPR.TabIndex = 22
        Me.LabelHPR.Text = "HOOP"
        '
        'LabelDatf13
        '
        Me.LabelDatf13.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelDatf13.Location = New System.Drawing.Point(52, 240)
        Me.LabelDatf13.Name = "LabelDatf13"
        Me.LabelDatf13.Size = New System.Drawing.Size(44, 16)
        Me.LabelDatf13.TabIndex = 3
        Me.LabelDatf13.Text = "Datf13"
        '
        'LabelDatf11
        '
        Me.LabelDatf11.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelDatf11.Location = New System.Drawing.Point(224, 192)
        Me.LabelDatf11.Name = "LabelDatf11"
        Me.LabelDatf11.Size = New System.Drawing.Size(60, 16)
        Me.LabelDatf11.TabIndex = 29
        Me.LabelDatf11.Text = "Datf11"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(20, 240)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(9, 14)
        Me.Label11.TabIndex = 2
        Me.Label11.Text = "l"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.ForeColor = System.Drawing.Color.Gray
        Me.Label4.Location = New System.Drawing.Point(100, 8)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(23, 12)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "mm"
        '
        'LabelDatf12
        '
        Me.LabelDatf12.Location = New System.Drawing.Point(120, 220)
        Me.LabelDatf12.Name = "LabelDatf12"
        Me.LabelDatf12.Size = New System.Drawing.Size(164, 16)
        Me.LabelDatf12.TabIndex = 1
        Me.LabelDatf12.Text = "Datf12"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(68, 126)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(29, 12)
        Me.Label3.TabIndex = 19
        Me.Label3.Text = "右側"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label13.Location = New System.Drawing.Point(8, 220)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(107, 12)
        Me.Label13.TabIndex = 0
        Me.Label13.Text = "開口低減率の計算"
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.ForeColor = System.Drawing.Color.Gray
        Me.Label27.Location = New System.Drawing.Point(36, 242)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(14, 12)
        Me.Label27.TabIndex = 12
        Me.Label27.Text = "m"
        '
        'LabelQE
        '
        Me.LabelQE.AutoSize = True
        Me.LabelQE.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelQE.Location = New System.Drawing.Point(80, 192)
        Me.LabelQE.Name = "LabelQE"
        Me.LabelQE.Size = New System.Drawing.Size(23, 14)
        Me.LabelQE.TabIndex = 41
        Me.LabelQE.Text = "QE"
        '
        'LabelH
        '
        Me.LabelH.AutoSize = True
        Me.LabelH.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelH.Location = New System.Drawing.Point(20, 260)
        Me.LabelH.Name = "LabelH"
        Me.LabelH.Size = New System.Drawing.Size(14, 14)
        Me.LabelH.TabIndex = 7
        Me.LabelH.Text = "h"
        '
        'LabelBDR
        '
        Me.LabelBDR.AutoSize = True
        Me.LabelBDR.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelBDR.Location = New System.Drawing.Point(104, 124)
        Me.LabelBDR.Name = "LabelBDR"
        Me.LabelBDR.Size = New System.Drawing.Size(36, 14)
        Me.LabelBDR.TabIndex = 20
        Me.LabelBDR.Text = "B x D"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.ForeColor = System.Drawing.Color.Gray
        Me.Label10.Location = New System.Drawing.Point(36, 262)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(14, 12)
        Me.Label10.TabIndex = 9
        Me.Label10.Text = "m"
        '
        'LabelL
        '
        Me.LabelL.AutoSize = True
        Me.LabelL.Location = New System.Drawing.Point(168, 8)
        Me.LabelL.Name = "LabelL"
        Me.LabelL.Size = New System.Drawing.Size(45, 12)
        Me.LabelL.TabIndex = 4
        Me.LabelL.Text = "スパン長"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.ForeColor = System.Drawing.Color.Gray
        Me.Label12.Location = New System.Drawing.Point(216, 8)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(14, 12)
        Me.Label12.TabIndex = 6
        Me.Label12.Text = "m"
        '
        'LabelDatf0
        '
        Me.LabelDatf0.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelDatf0.Location = New System.Drawing.Point(128, 6)
        Me.LabelDatf0.Name = "LabelDatf0"
        Me.LabelDatf0.Size = New System.Drawing.Size(40, 16)
        Me.LabelDatf0.TabIndex = 2
        Me.LabelDatf0.Text = "Datf0"
        '
        'LabelDatf2
        '
        Me.LabelDatf2.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelDatf2.Location = New System.Drawing.Point(68, 32)
        Me.LabelDatf2.Name = "LabelDatf2"
        Me.LabelDatf2.Size = New System.Drawing.Size(24, 16)
        Me.LabelDatf2.TabIndex = 11
        Me.LabelDatf2.Text = "Datf2"
        '
        'LabelDatf9
        '
        Me.LabelDatf9.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelDatf9.Location = New System.Drawing.Point(192, 168)
        Me.LabelDatf9.Name = "LabelDatf9"
        Me.LabelDatf9.Size = New System.Drawing.Size(28, 16)
        Me.LabelDatf9.TabIndex = 39
        Me.LabelDatf9.Text = "Datf9"
        '
        'LabelKabe
        '
        Me.LabelKabe.AutoSize = True
        Me.LabelKabe.Location = New System.Drawing.Point(8, 8)
        Me.LabelKabe.Name = "LabelKabe"
        Me.LabelKabe.Size = New System.Drawing.Size(51, 12)
        Me.LabelKabe.TabIndex = 0
        Me.LabelKabe.Text = "壁の形状"
        '
        'LabelRinsetsu
        '
        Me.LabelRinsetsu.AutoSize = True
        Me.LabelRinsetsu.Location = New System.Drawing.Point(8, 168)
        Me.LabelRinsetsu.Name = "LabelRinsetsu"
        Me.LabelRinsetsu.Size = New System.Drawing.Size(65, 12)
        Me.LabelRinsetsu.TabIndex = 35
        Me.LabelRinsetsu.Text = "隣接耐震壁"
        '
        'LabelT
        '
        Me.LabelT.AutoSize = True
        Me.LabelT.Location = New System.Drawing.Point(68, 8)
        Me.LabelT.Name = "LabelT"
        Me.LabelT.Size = New System.Drawing.Size(29, 12)
        Me.LabelT.TabIndex = 1
        Me.LabelT.Text = "壁厚"
        '
        'LabelDatf8
        '
        Me.LabelDatf8.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelDatf8.Location = New System.Drawing.Point(120, 168)
        Me.LabelDatf8.Name = "LabelDatf8"
        Me.LabelDatf8.Size = New System.Drawing.Size(28, 16)
        Me.LabelDatf8.TabIndex = 37
        Me.LabelDatf8.Text = "Datf8"
        '
        'LabelBar
        '
        Me.LabelBar.AutoSize = True
        Me.LabelBar.Location = New System.Drawing.Point(32, 34)
        Me.LabelBar.Name = "LabelBar"
        Me.LabelBar.Size = New System.Drawing.Size(29, 12)
        Me.LabelBar.TabIndex = 46
        Me.LabelBar.Text = "横筋"
        '
        'lblWarning
        '
        Me.lblWarning.Location = New System.Drawing.Point(112, 64)
        Me.lblWarning.Name = "lblWarning"
        Me.lblWarning.Size = New System.Drawing.Size(152, 16)
        Me.lblWarning.TabIndex = 19
        Me.lblWarning.Text = "なし"
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Location = New System.Drawing.Point(68, 64)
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
        Me.Label37.Location = New System.Drawing.Point(8, 64)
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
        Me.cboTitle.Size = New System.Drawing.Size(164, 22)
        Me.cboTitle.TabIndex = 24
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(284, 36)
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
        Me.cboMode.Location = New System.Drawing.Point(124, 32)
        Me.cboMode.Name = "cboMode"
        Me.cboMode.Size = New System.Drawing.Size(144, 22)
        Me.cboMode.TabIndex = 22
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(8, 36)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(106, 12)
        Me.Label1.TabIndex = 21
        Me.Label1.Text = "表示する部材の種類"
        '
        'PanelResult1
        '
        Me.PanelResult1.BackColor = System.Drawing.Color.FromArgb(CType(CType(212, Byte), Integer), CType(CType(212, Byte), Integer), CType(CType(212, Byte), Integer))
        Me.PanelResult1.Controls.Add(Me.Label49)
        Me.PanelResult1.Controls.Add(Me.Label48)
        Me.PanelResult1.Controls.Add(Me.Label31)
        Me.PanelResult1.Controls.Add(Me.Label54)
        Me.PanelResult1.Controls.Add(Me.Label30)
        Me.PanelResult1.Controls.Add(Me.Label29)
        Me.PanelResult1.Controls.Add(Me.Label28)
        Me.PanelResult1.Controls.Add(Me.Label26)
        Me.PanelResult1.Controls.Add(Me.lblResf13)
        Me.PanelResult1.Controls.Add(Me.Label23)
        Me.PanelResult1.Controls.Add(Me.lblResf12)
        Me.PanelResult1.Controls.Add(Me.Label21)
        Me.PanelResult1.Controls.Add(Me.Label20)
        Me.PanelResult1.Controls.Add(Me.Label22)
        Me.PanelResult1.Controls.Add(Me.Label19)
        Me.PanelResult1.Controls.Add(Me.Label18)
        Me.PanelResult1.Controls.Add(Me.Label17)
        Me.PanelResult1.Controls.Add(Me.Label16)
        Me.PanelResult1.Controls.Add(Me.Label9)
        Me.PanelResult1.Controls.Add(Me.Label7)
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
        Me.PanelResult1.Controls.Add(Me.Label50)
        Me.PanelResult1.Controls.Add(Me.Label53)
        Me.PanelResult1.Controls.Add(Me.Label52)
        Me.PanelResult1.Controls.Add(Me.Label51)
        Me.PanelResult1.Controls.Add(Me.Label47)
        Me.PanelResult1.Controls.Add(Me.Label24)
        Me.PanelResult1.Controls.Add(Me.lblResf10)
        Me.PanelResult1.Location = New System.Drawing.Point(8, 84)
        Me.PanelResult1.Name = "PanelResult1"
        Me.PanelResult1.Size = New System.Drawing.Size(260, 280)
        Me.PanelResult1.TabIndex = 14
        '
        'Label49
        '
        Me.Label49.AutoSize = True
        Me.Label49.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label49.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label49.Location = New System.Drawing.Point(8, 32)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(19, 14)
        Me.Label49.TabIndex = 29
        Me.Label49.Text = "ps"
        '
        'Label48
        '
        Me.Label48.AutoSize = True
        Me.Label48.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label48.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label48.Location = New System.Drawing.Point(88, 8)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(16, 14)
        Me.Label48.TabIndex = 28
        Me.Label48.Text = "le"
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label31.Location = New System.Drawing.Point(216, 228)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(12, 14)
        Me.Label31.TabIndex = 27
        Me.Label31.Text = ")"
        '
        'Label54
        '
        Me.Label54.AutoSize = True
        Me.Label54.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label54.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label54.Location = New System.Drawing.Point(76, 188)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(11, 14)
        Me.Label54.TabIndex = 26
        Me.Label54.Text = "r"
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label30.Location = New System.Drawing.Point(148, 228)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(18, 14)
        Me.Label30.TabIndex = 26
        Me.Label30.Text = "r3"
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label29.Location = New System.Drawing.Point(148, 208)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(18, 14)
        Me.Label29.TabIndex = 25
        Me.Label29.Text = "r2"
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label28.Location = New System.Drawing.Point(140, 188)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(27, 14)
        Me.Label28.TabIndex = 24
        Me.Label28.Text = "( r1"
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.BackColor = System.Drawing.Color.Transparent
        Me.Label26.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label26.Location = New System.Drawing.Point(8, 252)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(69, 14)
        Me.Label26.TabIndex = 22
        Me.Label26.Text = "→ r ・ Qa ="
        '
        'lblResf13
        '
        Me.lblResf13.BackColor = System.Drawing.Color.Transparent
        Me.lblResf13.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblResf13.Location = New System.Drawing.Point(84, 252)
        Me.lblResf13.Name = "lblResf13"
        Me.lblResf13.Size = New System.Drawing.Size(172, 16)
        Me.lblResf13.TabIndex = 5
        Me.lblResf13.Text = "13"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.BackColor = System.Drawing.Color.Transparent
        Me.Label23.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label23.Location = New System.Drawing.Point(8, 160)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(38, 14)
        Me.Label23.TabIndex = 18
        Me.Label23.Text = "→ Qa"
        '
        'lblResf12
        '
        Me.lblResf12.BackColor = System.Drawing.Color.Transparent
        Me.lblResf12.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblResf12.Location = New System.Drawing.Point(172, 228)
        Me.lblResf12.Name = "lblResf12"
        Me.lblResf12.Size = New System.Drawing.Size(40, 16)
        Me.lblResf12.TabIndex = 3
        Me.lblResf12.Text = "12"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.BackColor = System.Drawing.Color.Transparent
        Me.Label21.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label21.Location = New System.Drawing.Point(104, 138)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(39, 12)
        Me.Label21.TabIndex = 15
        Me.Label21.Text = "右の柱"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.BackColor = System.Drawing.Color.Transparent
        Me.Label20.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label20.Location = New System.Drawing.Point(104, 118)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(39, 12)
        Me.Label20.TabIndex = 13
        Me.Label20.Text = "左の柱"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.BackColor = System.Drawing.Color.Transparent
        Me.Label22.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label22.Location = New System.Drawing.Point(148, 136)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(22, 14)
        Me.Label22.TabIndex = 12
        Me.Label22.Text = "Qc"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.BackColor = System.Drawing.Color.Transparent
        Me.Label19.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label19.Location = New System.Drawing.Point(148, 116)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(22, 14)
        Me.Label19.TabIndex = 12
        Me.Label19.Text = "Qc"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.BackColor = System.Drawing.Color.Transparent
        Me.Label18.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label18.Location = New System.Drawing.Point(148, 96)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(26, 14)
        Me.Label18.TabIndex = 10
        Me.Label18.Text = "Qw"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.BackColor = System.Drawing.Color.Transparent
        Me.Label17.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label17.Location = New System.Drawing.Point(8, 76)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(23, 14)
        Me.Label17.TabIndex = 8
        Me.Label17.Text = "Q2"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.BackColor = System.Drawing.Color.Transparent
        Me.Label16.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label16.Location = New System.Drawing.Point(8, 56)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(23, 14)
        Me.Label16.TabIndex = 6
        Me.Label16.Text = "Q1"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label9.Location = New System.Drawing.Point(8, 190)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(65, 12)
        Me.Label9.TabIndex = 3
        Me.Label9.Text = "開口低減率"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(10, 8)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(9, 14)
        Me.Label7.TabIndex = 0
        Me.Label7.Text = "l"
        '
        'lblResf9
        '
        Me.lblResf9.BackColor = System.Drawing.Color.Transparent
        Me.lblResf9.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblResf9.Location = New System.Drawing.Point(92, 188)
        Me.lblResf9.Name = "lblResf9"
        Me.lblResf9.Size = New System.Drawing.Size(40, 16)
        Me.lblResf9.TabIndex = 2
        Me.lblResf9.Text = "9"
        '
        'lblResf3
        '
        Me.lblResf3.BackColor = System.Drawing.Color.Transparent
        Me.lblResf3.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblResf3.Location = New System.Drawing.Point(56, 56)
        Me.lblResf3.Name = "lblResf3"
        Me.lblResf3.Size = New System.Drawing.Size(44, 16)
        Me.lblResf3.TabIndex = 11
        Me.lblResf3.Text = "3"
        Me.lblResf3.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblResf4
        '
        Me.lblResf4.BackColor = System.Drawing.Color.Transparent
        Me.lblResf4.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblResf4.Location = New System.Drawing.Point(56, 76)
        Me.lblResf4.Name = "lblResf4"
        Me.lblResf4.Size = New System.Drawing.Size(44, 16)
        Me.lblResf4.TabIndex = 14
        Me.lblResf4.Text = "4"
        Me.lblResf4.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblResf2
        '
        Me.lblResf2.BackColor = System.Drawing.Color.Transparent
        Me.lblResf2.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblResf2.Location = New System.Drawing.Point(52, 32)
        Me.lblResf2.Name = "lblResf2"
        Me.lblResf2.Size = New System.Drawing.Size(124, 16)
        Me.lblResf2.TabIndex = 9
        Me.lblResf2.Text = "2"
        '
        'lblResf1
        '
        Me.lblResf1.BackColor = System.Drawing.Color.Transparent
        Me.lblResf1.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblResf1.Location = New System.Drawing.Point(124, 8)
        Me.lblResf1.Name = "lblResf1"
        Me.lblResf1.Size = New System.Drawing.Size(40, 16)
        Me.lblResf1.TabIndex = 7
        Me.lblResf1.Text = "1"
        '
        'lblResf0
        '
        Me.lblResf0.BackColor = System.Drawing.Color.Transparent
        Me.lblResf0.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblResf0.Location = New System.Drawing.Point(40, 8)
        Me.lblResf0.Name = "lblResf0"
        Me.lblResf0.Size = New System.Drawing.Size(40, 16)
        Me.lblResf0.TabIndex = 1
        Me.lblResf0.Text = "0"
        '
        'lblResf5
        '
        Me.lblResf5.BackColor = System.Drawing.Color.Transparent
        Me.lblResf5.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblResf5.Location = New System.Drawing.Point(176, 96)
        Me.lblResf5.Name = "lblResf5"
        Me.lblResf5.Size = New System.Drawing.Size(48, 16)
        Me.lblResf5.TabIndex = 16
        Me.lblResf5.Text = "5"
        Me.lblResf5.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblResf6
        '
        Me.lblResf6.BackColor = System.Drawing.Color.Transparent
        Me.lblResf6.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblResf6.Location = New System.Drawing.Point(176, 116)
        Me.lblResf6.Name = "lblResf6"
        Me.lblResf6.Size = New System.Drawing.Size(48, 16)
        Me.lblResf6.TabIndex = 19
        Me.lblResf6.Text = "6"
        Me.lblResf6.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblResf8
        '
        Me.lblResf8.BackColor = System.Drawing.Color.Transparent
        Me.lblResf8.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblResf8.Location = New System.Drawing.Point(72, 160)
        Me.lblResf8.Name = "lblResf8"
        Me.lblResf8.Size = New System.Drawing.Size(44, 16)
        Me.lblResf8.TabIndex = 23
        Me.lblResf8.Text = "8"
        Me.lblResf8.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblResf7
        '
        Me.lblResf7.BackColor = System.Drawing.Color.Transparent
        Me.lblResf7.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblResf7.Location = New System.Drawing.Point(176, 136)
        Me.lblResf7.Name = "lblResf7"
        Me.lblResf7.Size = New System.Drawing.Size(48, 16)
        Me.lblResf7.TabIndex = 21
        Me.lblResf7.Text = "7"
        Me.lblResf7.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblResf11
        '
        Me.lblResf11.BackColor = System.Drawing.Color.Transparent
        Me.lblResf11.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblResf11.Location = New System.Drawing.Point(172, 208)
        Me.lblResf11.Name = "lblResf11"
        Me.lblResf11.Size = New System.Drawing.Size(40, 16)
        Me.lblResf11.TabIndex = 5
        Me.lblResf11.Text = "11"
        '
        'Label50
        '
        Me.Label50.AutoSize = True
        Me.Label50.ForeColor = System.Drawing.Color.Gray
        Me.Label50.Location = New System.Drawing.Point(32, 34)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(11, 12)
        Me.Label50.TabIndex = 18
        Me.Label50.Text = "%"
        '
        'Label53
        '
        Me.Label53.AutoSize = True
        Me.Label53.ForeColor = System.Drawing.Color.Gray
        Me.Label53.Location = New System.Drawing.Point(48, 162)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(19, 12)
        Me.Label53.TabIndex = 18
        Me.Label53.Text = "kN"
        '
        'Label52
        '
        Me.Label52.AutoSize = True
        Me.Label52.ForeColor = System.Drawing.Color.Gray
        Me.Label52.Location = New System.Drawing.Point(32, 78)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(19, 12)
        Me.Label52.TabIndex = 18
        Me.Label52.Text = "kN"
        '
        'Label51
        '
        Me.Label51.AutoSize = True
        Me.Label51.ForeColor = System.Drawing.Color.Gray
        Me.Label51.Location = New System.Drawing.Point(32, 58)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(19, 12)
        Me.Label51.TabIndex = 18
        Me.Label51.Text = "kN"
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.ForeColor = System.Drawing.Color.Gray
        Me.Label47.Location = New System.Drawing.Point(106, 10)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(14, 12)
        Me.Label47.TabIndex = 18
        Me.Label47.Text = "m"
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.ForeColor = System.Drawing.Color.Gray
        Me.Label24.Location = New System.Drawing.Point(20, 10)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(14, 12)
        Me.Label24.TabIndex = 18
        Me.Label24.Text = "m"
        '
        'lblResf10
        '
        Me.lblResf10.BackColor = System.Drawing.Color.Transparent
        Me.lblResf10.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblResf10.Location = New System.Drawing.Point(172, 188)
        Me.lblResf10.Name = "lblResf10"
        Me.lblResf10.Size = New System.Drawing.Size(40, 16)
        Me.lblResf10.TabIndex = 4
        Me.lblResf10.Text = "10"
        '
        'btnCalc0
        '
        Me.btnCalc0.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnCalc0.Location = New System.Drawing.Point(16, 376)
        Me.btnCalc0.Name = "btnCalc0"
        Me.btnCalc0.Size = New System.Drawing.Size(84, 24)
        Me.btnCalc0.TabIndex = 15
        Me.btnCalc0.Text = "計算"
        '
        'frmWallRC
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(615, 442)
        Me.Controls.Add(Me.LabelCurData)
        Me.Controls.Add(Me.Label39)
        Me.Controls.Add(Me.PanelData1)
        Me.Controls.Add(Me.lblWarning)
        Me.Controls.Add(Me.Label38)
        Me.Controls.Add(Me.Label37)
        Me.Controls.Add(Me.cboTitle)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.cboMode)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.PanelResult1)
        Me.Controls.Add(Me.btnCalc0)
        Me.Controls.Add(Me.ToolStrip1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmWallRC"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "耐震壁の設計(RC)"
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.PanelData1.ResumeLayout(False)
        Me.PanelData1.PerformLayout()
        CType(Me.txtDati, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelResult1.ResumeLayout(False)
        Me.PanelResult1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
