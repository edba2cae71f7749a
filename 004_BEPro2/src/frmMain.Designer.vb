<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMain
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows フォーム デザイナのために必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナのために必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.LinkTutrial_BEW = New System.Windows.Forms.LinkLabel()
        Me.imgTool = New System.Windows.Forms.ImageList(Me.components)
        Me.LinkTutrial_BE = New System.Windows.Forms.LinkLabel()
        Me.LinkToChart = New System.Windows.Forms.LinkLabel()
        Me.LinkToXML = New System.Windows.Forms.LinkLabel()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.LinkBEW2 = New System.Windows.Forms.LinkLabel()
        Me.LinkBE6 = New System.Windows.Forms.LinkLabel()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.txtExDir = New System.Windows.Forms.TextBox()
        Me.LinkMakeDir = New System.Windows.Forms.LinkLabel()
        Me.LinkDelete = New System.Windows.Forms.LinkLabel()
        Me.LinkMove = New System.Windows.Forms.LinkLabel()
        Me.LinkCopy = New System.Windows.Forms.LinkLabel()
        Me.LinkRename = New System.Windows.Forms.LinkLabel()
        Me.LinkRun = New System.Windows.Forms.LinkLabel()
        Me.ListViewEx = New System.Windows.Forms.ListView()
        Me.ColumnHeader4 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader5 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader6 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Img16 = New System.Windows.Forms.ImageList(Me.components)
        Me.LinkUpdateData = New System.Windows.Forms.LinkLabel()
        Me.LinkViewOpt = New System.Windows.Forms.LinkLabel()
        Me.LinkUpperFolder = New System.Windows.Forms.LinkLabel()
        Me.LinkNewFolder = New System.Windows.Forms.LinkLabel()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.ChkAutoBackup = New System.Windows.Forms.CheckBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.LinkManual = New System.Windows.Forms.LinkLabel()
        Me.LinkHistryBEW2 = New System.Windows.Forms.LinkLabel()
        Me.LinkHistoryBE6 = New System.Windows.Forms.LinkLabel()
        Me.LinkAbout = New System.Windows.Forms.LinkLabel()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.LinkUserPath = New System.Windows.Forms.LinkLabel()
        Me.txtUserPath = New System.Windows.Forms.TextBox()
        Me.LabelVerBEW = New System.Windows.Forms.Label()
        Me.LabelVerBE = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog()
        Me.LinkClose = New System.Windows.Forms.LinkLabel()
        Me.ChkAutoUpdate = New System.Windows.Forms.CheckBox()
        Me.WebBrowser1 = New System.Windows.Forms.WebBrowser()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.LinkUpdateInfo = New System.Windows.Forms.LinkLabel()
        Me.LinkHelp = New System.Windows.Forms.LinkLabel()
        Me.LinkUpdate = New System.Windows.Forms.LinkLabel()
        Me.LinkActivate = New System.Windows.Forms.LinkLabel()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Location = New System.Drawing.Point(8, 8)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(600, 340)
        Me.TabControl1.TabIndex = 1
        Me.TabControl1.TabStop = False
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.LinkTutrial_BEW)
        Me.TabPage1.Controls.Add(Me.LinkTutrial_BE)
        Me.TabPage1.Controls.Add(Me.LinkToChart)
        Me.TabPage1.Controls.Add(Me.LinkToXML)
        Me.TabPage1.Controls.Add(Me.Label9)
        Me.TabPage1.Controls.Add(Me.Label8)
        Me.TabPage1.Controls.Add(Me.LinkBEW2)
        Me.TabPage1.Controls.Add(Me.LinkBE6)
        Me.TabPage1.Controls.Add(Me.Label11)
        Me.TabPage1.Controls.Add(Me.Label12)
        Me.TabPage1.Controls.Add(Me.Label10)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(592, 314)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "プログラムの起動"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'LinkTutrial_BEW
        '
        Me.LinkTutrial_BEW.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkTutrial_BEW.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LinkTutrial_BEW.ImageIndex = 8
        Me.LinkTutrial_BEW.ImageList = Me.imgTool
        Me.LinkTutrial_BEW.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.LinkTutrial_BEW.LinkColor = System.Drawing.Color.DarkBlue
        Me.LinkTutrial_BEW.Location = New System.Drawing.Point(16, 256)
        Me.LinkTutrial_BEW.Name = "LinkTutrial_BEW"
        Me.LinkTutrial_BEW.Size = New System.Drawing.Size(180, 20)
        Me.LinkTutrial_BEW.TabIndex = 10
        Me.LinkTutrial_BEW.TabStop = True
        Me.LinkTutrial_BEW.Text = "Building Editor/W の例題"
        Me.LinkTutrial_BEW.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'imgTool
        '
        Me.imgTool.ImageStream = CType(resources.GetObject("imgTool.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgTool.TransparentColor = System.Drawing.Color.Fuchsia
        Me.imgTool.Images.SetKeyName(0, "Folder.bmp")
        Me.imgTool.Images.SetKeyName(1, "UpperFolder.bmp")
        Me.imgTool.Images.SetKeyName(2, "DefaultFolder.bmp")
        Me.imgTool.Images.SetKeyName(3, "ViewUpdte.bmp")
        Me.imgTool.Images.SetKeyName(4, "ChartPrint.bmp")
        Me.imgTool.Images.SetKeyName(5, "Update.bmp")
        Me.imgTool.Images.SetKeyName(6, "Help-2.bmp")
        Me.imgTool.Images.SetKeyName(7, "Htm.bmp")
        Me.imgTool.Images.SetKeyName(8, "Pdf.bmp")
        Me.imgTool.Images.SetKeyName(9, "Copyright1.bmp")
        Me.imgTool.Images.SetKeyName(10, "Activate.bmp")
        '
        'LinkTutrial_BE
        '
        Me.LinkTutrial_BE.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkTutrial_BE.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LinkTutrial_BE.ImageIndex = 8
        Me.LinkTutrial_BE.ImageList = Me.imgTool
        Me.LinkTutrial_BE.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.LinkTutrial_BE.LinkColor = System.Drawing.Color.DarkBlue
        Me.LinkTutrial_BE.Location = New System.Drawing.Point(16, 228)
        Me.LinkTutrial_BE.Name = "LinkTutrial_BE"
        Me.LinkTutrial_BE.Size = New System.Drawing.Size(164, 20)
        Me.LinkTutrial_BE.TabIndex = 9
        Me.LinkTutrial_BE.TabStop = True
        Me.LinkTutrial_BE.Text = "Building Editor の例題"
        Me.LinkTutrial_BE.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LinkToChart
        '
        Me.LinkToChart.AutoSize = True
        Me.LinkToChart.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkToChart.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.LinkToChart.LinkColor = System.Drawing.Color.DarkBlue
        Me.LinkToChart.Location = New System.Drawing.Point(16, 156)
        Me.LinkToChart.Name = "LinkToChart"
        Me.LinkToChart.Size = New System.Drawing.Size(272, 14)
        Me.LinkToChart.TabIndex = 6
        Me.LinkToChart.TabStop = True
        Me.LinkToChart.Text = "Building Editor のデータを「チャート」のデータに変換する"
        Me.LinkToChart.Visible = False
        '
        'LinkToXML
        '
        Me.LinkToXML.AutoSize = True
        Me.LinkToXML.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkToXML.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.LinkToXML.LinkColor = System.Drawing.Color.DarkBlue
        Me.LinkToXML.Location = New System.Drawing.Point(16, 132)
        Me.LinkToXML.Name = "LinkToXML"
        Me.LinkToXML.Size = New System.Drawing.Size(241, 14)
        Me.LinkToXML.TabIndex = 5
        Me.LinkToXML.TabStop = True
        Me.LinkToXML.Text = "Building Editor のデータを XML 文書に変換する"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.Gray
        Me.Label9.Location = New System.Drawing.Point(164, 64)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(46, 13)
        Me.Label9.TabIndex = 3
        Me.Label9.Text = "WRC 造"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.Gray
        Me.Label8.Location = New System.Drawing.Point(148, 20)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(82, 13)
        Me.Label8.TabIndex = 1
        Me.Label8.Text = "S / RC / SRC 造"
        '
        'LinkBEW2
        '
        Me.LinkBEW2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.LinkBEW2.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkBEW2.Image = CType(resources.GetObject("LinkBEW2.Image"), System.Drawing.Image)
        Me.LinkBEW2.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LinkBEW2.LinkBehavior = System.Windows.Forms.LinkBehavior.NeverUnderline
        Me.LinkBEW2.LinkColor = System.Drawing.SystemColors.ControlText
        Me.LinkBEW2.Location = New System.Drawing.Point(16, 52)
        Me.LinkBEW2.Name = "LinkBEW2"
        Me.LinkBEW2.Size = New System.Drawing.Size(140, 40)
        Me.LinkBEW2.TabIndex = 2
        Me.LinkBEW2.TabStop = True
        Me.LinkBEW2.Text = "Building Editor/W"
        Me.LinkBEW2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LinkBE6
        '
        Me.LinkBE6.Cursor = System.Windows.Forms.Cursors.Hand
        Me.LinkBE6.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkBE6.Image = CType(resources.GetObject("LinkBE6.Image"), System.Drawing.Image)
        Me.LinkBE6.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LinkBE6.LinkBehavior = System.Windows.Forms.LinkBehavior.NeverUnderline
        Me.LinkBE6.LinkColor = System.Drawing.SystemColors.ControlText
        Me.LinkBE6.Location = New System.Drawing.Point(16, 8)
        Me.LinkBE6.Name = "LinkBE6"
        Me.LinkBE6.Size = New System.Drawing.Size(124, 40)
        Me.LinkBE6.TabIndex = 0
        Me.LinkBE6.TabStop = True
        Me.LinkBE6.Text = "Building Editor"
        Me.LinkBE6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.ForeColor = System.Drawing.Color.DimGray
        Me.Label11.Location = New System.Drawing.Point(16, 208)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(316, 12)
        Me.Label11.TabIndex = 8
        Me.Label11.Text = "以下の文書にある例題にしたがって操作してみることをお勧めします"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.DimGray
        Me.Label12.Location = New System.Drawing.Point(16, 108)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(100, 12)
        Me.Label12.TabIndex = 4
        Me.Label12.Text = "その他のプログラム"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.DimGray
        Me.Label10.Location = New System.Drawing.Point(16, 188)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(180, 12)
        Me.Label10.TabIndex = 7
        Me.Label10.Text = "初めてプログラムを使用される方へ"
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.txtExDir)
        Me.TabPage2.Controls.Add(Me.LinkMakeDir)
        Me.TabPage2.Controls.Add(Me.LinkDelete)
        Me.TabPage2.Controls.Add(Me.LinkMove)
        Me.TabPage2.Controls.Add(Me.LinkCopy)
        Me.TabPage2.Controls.Add(Me.LinkRename)
        Me.TabPage2.Controls.Add(Me.LinkRun)
        Me.TabPage2.Controls.Add(Me.ListViewEx)
        Me.TabPage2.Controls.Add(Me.LinkUpdateData)
        Me.TabPage2.Controls.Add(Me.LinkViewOpt)
        Me.TabPage2.Controls.Add(Me.LinkUpperFolder)
        Me.TabPage2.Controls.Add(Me.LinkNewFolder)
        Me.TabPage2.Controls.Add(Me.Label7)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(592, 314)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "データの一覧"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'txtExDir
        '
        Me.txtExDir.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtExDir.Location = New System.Drawing.Point(108, 8)
        Me.txtExDir.Name = "txtExDir"
        Me.txtExDir.ReadOnly = True
        Me.txtExDir.Size = New System.Drawing.Size(368, 21)
        Me.txtExDir.TabIndex = 32
        '
        'LinkMakeDir
        '
        Me.LinkMakeDir.AutoSize = True
        Me.LinkMakeDir.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.LinkMakeDir.LinkColor = System.Drawing.Color.DarkBlue
        Me.LinkMakeDir.Location = New System.Drawing.Point(488, 184)
        Me.LinkMakeDir.Name = "LinkMakeDir"
        Me.LinkMakeDir.Size = New System.Drawing.Size(92, 12)
        Me.LinkMakeDir.TabIndex = 29
        Me.LinkMakeDir.TabStop = True
        Me.LinkMakeDir.Text = "フォルダを作成する"
        '
        'LinkDelete
        '
        Me.LinkDelete.AutoSize = True
        Me.LinkDelete.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.LinkDelete.LinkColor = System.Drawing.Color.DarkBlue
        Me.LinkDelete.Location = New System.Drawing.Point(488, 136)
        Me.LinkDelete.Name = "LinkDelete"
        Me.LinkDelete.Size = New System.Drawing.Size(48, 12)
        Me.LinkDelete.TabIndex = 27
        Me.LinkDelete.TabStop = True
        Me.LinkDelete.Text = "削除する"
        '
        'LinkMove
        '
        Me.LinkMove.AutoSize = True
        Me.LinkMove.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.LinkMove.LinkColor = System.Drawing.Color.DarkBlue
        Me.LinkMove.Location = New System.Drawing.Point(488, 112)
        Me.LinkMove.Name = "LinkMove"
        Me.LinkMove.Size = New System.Drawing.Size(48, 12)
        Me.LinkMove.TabIndex = 26
        Me.LinkMove.TabStop = True
        Me.LinkMove.Text = "移動する"
        '
        'LinkCopy
        '
        Me.LinkCopy.AutoSize = True
        Me.LinkCopy.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.LinkCopy.LinkColor = System.Drawing.Color.DarkBlue
        Me.LinkCopy.Location = New System.Drawing.Point(488, 88)
        Me.LinkCopy.Name = "LinkCopy"
        Me.LinkCopy.Size = New System.Drawing.Size(51, 12)
        Me.LinkCopy.TabIndex = 25
        Me.LinkCopy.TabStop = True
        Me.LinkCopy.Text = "コピーする"
        '
        'LinkRename
        '
        Me.LinkRename.AutoSize = True
        Me.LinkRename.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.LinkRename.LinkColor = System.Drawing.Color.DarkBlue
        Me.LinkRename.Location = New System.Drawing.Point(488, 160)
        Me.LinkRename.Name = "LinkRename"
        Me.LinkRename.Size = New System.Drawing.Size(81, 12)
        Me.LinkRename.TabIndex = 28
        Me.LinkRename.TabStop = True
        Me.LinkRename.Text = "名前を変更する"
        '
        'LinkRun
        '
        Me.LinkRun.AutoSize = True
        Me.LinkRun.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.LinkRun.LinkColor = System.Drawing.Color.DarkBlue
        Me.LinkRun.Location = New System.Drawing.Point(488, 64)
        Me.LinkRun.Name = "LinkRun"
        Me.LinkRun.Size = New System.Drawing.Size(66, 12)
        Me.LinkRun.TabIndex = 24
        Me.LinkRun.TabStop = True
        Me.LinkRun.Text = "ファイルを開く"
        '
        'ListViewEx
        '
        Me.ListViewEx.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader4, Me.ColumnHeader5, Me.ColumnHeader6})
        Me.ListViewEx.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ListViewEx.FullRowSelect = True
        Me.ListViewEx.HideSelection = False
        Me.ListViewEx.Location = New System.Drawing.Point(12, 36)
        Me.ListViewEx.Name = "ListViewEx"
        Me.ListViewEx.Size = New System.Drawing.Size(464, 236)
        Me.ListViewEx.SmallImageList = Me.Img16
        Me.ListViewEx.TabIndex = 12
        Me.ListViewEx.UseCompatibleStateImageBehavior = False
        Me.ListViewEx.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader4
        '
        Me.ColumnHeader4.Text = "種類"
        Me.ColumnHeader4.Width = 120
        '
        'ColumnHeader5
        '
        Me.ColumnHeader5.Text = "名前"
        Me.ColumnHeader5.Width = 200
        '
        'ColumnHeader6
        '
        Me.ColumnHeader6.Text = "更新日時"
        Me.ColumnHeader6.Width = 110
        '
        'Img16
        '
        Me.Img16.ImageStream = CType(resources.GetObject("Img16.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.Img16.TransparentColor = System.Drawing.Color.Fuchsia
        Me.Img16.Images.SetKeyName(0, "BE6-16.bmp")
        Me.Img16.Images.SetKeyName(1, "BEW2-16.bmp")
        Me.Img16.Images.SetKeyName(2, "Folder.bmp")
        '
        'LinkUpdateData
        '
        Me.LinkUpdateData.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LinkUpdateData.ImageIndex = 3
        Me.LinkUpdateData.ImageList = Me.imgTool
        Me.LinkUpdateData.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.LinkUpdateData.LinkColor = System.Drawing.Color.DarkBlue
        Me.LinkUpdateData.Location = New System.Drawing.Point(420, 280)
        Me.LinkUpdateData.Name = "LinkUpdateData"
        Me.LinkUpdateData.Size = New System.Drawing.Size(88, 24)
        Me.LinkUpdateData.TabIndex = 18
        Me.LinkUpdateData.TabStop = True
        Me.LinkUpdateData.Text = "リストの更新"
        Me.LinkUpdateData.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LinkViewOpt
        '
        Me.LinkViewOpt.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LinkViewOpt.ImageIndex = 2
        Me.LinkViewOpt.ImageList = Me.imgTool
        Me.LinkViewOpt.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.LinkViewOpt.LinkColor = System.Drawing.Color.DarkBlue
        Me.LinkViewOpt.Location = New System.Drawing.Point(276, 280)
        Me.LinkViewOpt.Name = "LinkViewOpt"
        Me.LinkViewOpt.Size = New System.Drawing.Size(132, 24)
        Me.LinkViewOpt.TabIndex = 17
        Me.LinkViewOpt.TabStop = True
        Me.LinkViewOpt.Text = "既定のフォルダの指定"
        Me.LinkViewOpt.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LinkUpperFolder
        '
        Me.LinkUpperFolder.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LinkUpperFolder.ImageIndex = 1
        Me.LinkUpperFolder.ImageList = Me.imgTool
        Me.LinkUpperFolder.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.LinkUpperFolder.LinkColor = System.Drawing.Color.DarkBlue
        Me.LinkUpperFolder.Location = New System.Drawing.Point(132, 280)
        Me.LinkUpperFolder.Name = "LinkUpperFolder"
        Me.LinkUpperFolder.Size = New System.Drawing.Size(132, 24)
        Me.LinkUpperFolder.TabIndex = 15
        Me.LinkUpperFolder.TabStop = True
        Me.LinkUpperFolder.Text = "上位のフォルダを表示"
        Me.LinkUpperFolder.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LinkNewFolder
        '
        Me.LinkNewFolder.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LinkNewFolder.ImageIndex = 0
        Me.LinkNewFolder.ImageList = Me.imgTool
        Me.LinkNewFolder.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.LinkNewFolder.LinkColor = System.Drawing.Color.DarkBlue
        Me.LinkNewFolder.Location = New System.Drawing.Point(20, 280)
        Me.LinkNewFolder.Name = "LinkNewFolder"
        Me.LinkNewFolder.Size = New System.Drawing.Size(100, 24)
        Me.LinkNewFolder.TabIndex = 16
        Me.LinkNewFolder.TabStop = True
        Me.LinkNewFolder.Text = "フォルダの指定"
        Me.LinkNewFolder.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(20, 12)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(84, 12)
        Me.Label7.TabIndex = 13
        Me.Label7.Text = "現在のフォルダ ："
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.ChkAutoBackup)
        Me.TabPage3.Controls.Add(Me.Label17)
        Me.TabPage3.Controls.Add(Me.Label19)
        Me.TabPage3.Controls.Add(Me.Label18)
        Me.TabPage3.Controls.Add(Me.Label5)
        Me.TabPage3.Controls.Add(Me.Label6)
        Me.TabPage3.Controls.Add(Me.Label15)
        Me.TabPage3.Controls.Add(Me.Label16)
        Me.TabPage3.Controls.Add(Me.Label14)
        Me.TabPage3.Controls.Add(Me.LinkManual)
        Me.TabPage3.Controls.Add(Me.LinkHistryBEW2)
        Me.TabPage3.Controls.Add(Me.LinkHistoryBE6)
        Me.TabPage3.Controls.Add(Me.LinkAbout)
        Me.TabPage3.Controls.Add(Me.Label4)
        Me.TabPage3.Controls.Add(Me.LinkUserPath)
        Me.TabPage3.Controls.Add(Me.txtUserPath)
        Me.TabPage3.Controls.Add(Me.LabelVerBEW)
        Me.TabPage3.Controls.Add(Me.LabelVerBE)
        Me.TabPage3.Controls.Add(Me.Label3)
        Me.TabPage3.Controls.Add(Me.Label2)
        Me.TabPage3.Controls.Add(Me.Label1)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage3.Size = New System.Drawing.Size(592, 314)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "各種情報・設定"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'ChkAutoBackup
        '
        Me.ChkAutoBackup.AutoSize = True
        Me.ChkAutoBackup.Location = New System.Drawing.Point(248, 188)
        Me.ChkAutoBackup.Name = "ChkAutoBackup"
        Me.ChkAutoBackup.Size = New System.Drawing.Size(222, 16)
        Me.ChkAutoBackup.TabIndex = 38
        Me.ChkAutoBackup.Text = "データファイルのバックアップを自動作成する"
        Me.ChkAutoBackup.UseVisualStyleBackColor = True
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label17.Location = New System.Drawing.Point(244, 128)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(103, 12)
        Me.Label17.TabIndex = 37
        Me.Label17.Text = "データのバックアップ"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.Location = New System.Drawing.Point(244, 164)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(172, 13)
        Me.Label19.TabIndex = 35
        Me.Label19.Text = "直下の BAK フォルダ内に作られます"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.Location = New System.Drawing.Point(244, 148)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(308, 13)
        Me.Label18.TabIndex = 36
        Me.Label18.Text = "以下が有効な場合、データファイルのバックアップが上記フォルダの"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(244, 48)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(213, 12)
        Me.Label5.TabIndex = 32
        Me.Label5.Text = "するファイルの保存先 ( 下記 ) を変更します"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(244, 32)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(310, 12)
        Me.Label6.TabIndex = 31
        Me.Label6.Text = "各種のユーザー定義情報 ( 荷重名称・形鋼サイズなど ) を格納"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(376, 288)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(69, 13)
        Me.Label15.TabIndex = 30
        Me.Label15.Text = "Copyright ⓒ"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(444, 288)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(120, 13)
        Me.Label16.TabIndex = 29
        Me.Label16.Text = "2016  [株] サンプルソフト"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label14.Location = New System.Drawing.Point(12, 12)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(57, 12)
        Me.Label14.TabIndex = 28
        Me.Label14.Text = "各種情報"
        '
        'LinkManual
        '
        Me.LinkManual.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkManual.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LinkManual.ImageIndex = 8
        Me.LinkManual.ImageList = Me.imgTool
        Me.LinkManual.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.LinkManual.LinkColor = System.Drawing.Color.DarkBlue
        Me.LinkManual.Location = New System.Drawing.Point(12, 116)
        Me.LinkManual.Name = "LinkManual"
        Me.LinkManual.Size = New System.Drawing.Size(116, 24)
        Me.LinkManual.TabIndex = 27
        Me.LinkManual.TabStop = True
        Me.LinkManual.Text = "製品マニュアル"
        Me.LinkManual.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LinkHistryBEW2
        '
        Me.LinkHistryBEW2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkHistryBEW2.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LinkHistryBEW2.ImageIndex = 7
        Me.LinkHistryBEW2.ImageList = Me.imgTool
        Me.LinkHistryBEW2.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.LinkHistryBEW2.LinkColor = System.Drawing.Color.DarkBlue
        Me.LinkHistryBEW2.Location = New System.Drawing.Point(12, 88)
        Me.LinkHistryBEW2.Name = "LinkHistryBEW2"
        Me.LinkHistryBEW2.Size = New System.Drawing.Size(192, 24)
        Me.LinkHistryBEW2.TabIndex = 26
        Me.LinkHistryBEW2.TabStop = True
        Me.LinkHistryBEW2.Text = "Building Editor/W の更新履歴"
        Me.LinkHistryBEW2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LinkHistoryBE6
        '
        Me.LinkHistoryBE6.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkHistoryBE6.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LinkHistoryBE6.ImageIndex = 7
        Me.LinkHistoryBE6.ImageList = Me.imgTool
        Me.LinkHistoryBE6.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.LinkHistoryBE6.LinkColor = System.Drawing.Color.DarkBlue
        Me.LinkHistoryBE6.Location = New System.Drawing.Point(12, 60)
        Me.LinkHistoryBE6.Name = "LinkHistoryBE6"
        Me.LinkHistoryBE6.Size = New System.Drawing.Size(180, 24)
        Me.LinkHistoryBE6.TabIndex = 26
        Me.LinkHistoryBE6.TabStop = True
        Me.LinkHistoryBE6.Text = "Building Editor の更新履歴"
        Me.LinkHistoryBE6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LinkAbout
        '
        Me.LinkAbout.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkAbout.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LinkAbout.ImageIndex = 7
        Me.LinkAbout.ImageList = Me.imgTool
        Me.LinkAbout.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.LinkAbout.LinkColor = System.Drawing.Color.DarkBlue
        Me.LinkAbout.Location = New System.Drawing.Point(12, 32)
        Me.LinkAbout.Name = "LinkAbout"
        Me.LinkAbout.Size = New System.Drawing.Size(152, 24)
        Me.LinkAbout.TabIndex = 25
        Me.LinkAbout.TabStop = True
        Me.LinkAbout.Text = "プログラムの補足説明"
        Me.LinkAbout.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label4.Location = New System.Drawing.Point(244, 12)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(163, 12)
        Me.Label4.TabIndex = 22
        Me.Label4.Text = "ユーザー定義ファイルの格納先"
        '
        'LinkUserPath
        '
        Me.LinkUserPath.AutoSize = True
        Me.LinkUserPath.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.LinkUserPath.LinkColor = System.Drawing.Color.DarkBlue
        Me.LinkUserPath.Location = New System.Drawing.Point(244, 100)
        Me.LinkUserPath.Name = "LinkUserPath"
        Me.LinkUserPath.Size = New System.Drawing.Size(93, 12)
        Me.LinkUserPath.TabIndex = 21
        Me.LinkUserPath.TabStop = True
        Me.LinkUserPath.Text = "格納先を変更する"
        '
        'txtUserPath
        '
        Me.txtUserPath.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtUserPath.Location = New System.Drawing.Point(244, 68)
        Me.txtUserPath.Name = "txtUserPath"
        Me.txtUserPath.ReadOnly = True
        Me.txtUserPath.Size = New System.Drawing.Size(324, 21)
        Me.txtUserPath.TabIndex = 20
        Me.txtUserPath.WordWrap = False
        '
        'LabelVerBEW
        '
        Me.LabelVerBEW.AutoSize = True
        Me.LabelVerBEW.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelVerBEW.Location = New System.Drawing.Point(108, 200)
        Me.LabelVerBEW.Name = "LabelVerBEW"
        Me.LabelVerBEW.Size = New System.Drawing.Size(11, 13)
        Me.LabelVerBEW.TabIndex = 15
        Me.LabelVerBEW.Text = "-"
        '
        'LabelVerBE
        '
        Me.LabelVerBE.AutoSize = True
        Me.LabelVerBE.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelVerBE.Location = New System.Drawing.Point(108, 176)
        Me.LabelVerBE.Name = "LabelVerBE"
        Me.LabelVerBE.Size = New System.Drawing.Size(11, 13)
        Me.LabelVerBE.TabIndex = 14
        Me.LabelVerBE.Text = "-"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(12, 200)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(88, 13)
        Me.Label3.TabIndex = 11
        Me.Label3.Text = "Building Editor/W"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(12, 176)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(74, 13)
        Me.Label2.TabIndex = 10
        Me.Label2.Text = "Building Editor"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.Location = New System.Drawing.Point(12, 152)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(155, 12)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "各プログラムのバージョン情報"
        '
        'LinkClose
        '
        Me.LinkClose.AutoSize = True
        Me.LinkClose.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.LinkClose.LinkColor = System.Drawing.Color.DarkBlue
        Me.LinkClose.Location = New System.Drawing.Point(564, 480)
        Me.LinkClose.Name = "LinkClose"
        Me.LinkClose.Size = New System.Drawing.Size(35, 12)
        Me.LinkClose.TabIndex = 0
        Me.LinkClose.TabStop = True
        Me.LinkClose.Text = "閉じる"
        '
        'ChkAutoUpdate
        '
        Me.ChkAutoUpdate.AutoSize = True
        Me.ChkAutoUpdate.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ChkAutoUpdate.Location = New System.Drawing.Point(220, 358)
        Me.ChkAutoUpdate.Name = "ChkAutoUpdate"
        Me.ChkAutoUpdate.Size = New System.Drawing.Size(235, 16)
        Me.ChkAutoUpdate.TabIndex = 4
        Me.ChkAutoUpdate.Text = "プログラム起動時に情報を自動的に取得する"
        Me.ChkAutoUpdate.UseVisualStyleBackColor = True
        '
        'WebBrowser1
        '
        Me.WebBrowser1.Location = New System.Drawing.Point(16, 385)
        Me.WebBrowser1.MinimumSize = New System.Drawing.Size(20, 20)
        Me.WebBrowser1.Name = "WebBrowser1"
        Me.WebBrowser1.Size = New System.Drawing.Size(464, 102)
        Me.WebBrowser1.TabIndex = 5
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label13.Location = New System.Drawing.Point(16, 360)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(118, 12)
        Me.Label13.TabIndex = 2
        Me.Label13.Text = "プログラムの最新情報"
        '
        'LinkUpdateInfo
        '
        Me.LinkUpdateInfo.AutoSize = True
        Me.LinkUpdateInfo.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LinkUpdateInfo.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.LinkUpdateInfo.LinkColor = System.Drawing.Color.DarkBlue
        Me.LinkUpdateInfo.Location = New System.Drawing.Point(144, 360)
        Me.LinkUpdateInfo.Name = "LinkUpdateInfo"
        Me.LinkUpdateInfo.Size = New System.Drawing.Size(63, 12)
        Me.LinkUpdateInfo.TabIndex = 3
        Me.LinkUpdateInfo.TabStop = True
        Me.LinkUpdateInfo.Text = "情報の更新"
        '
        'LinkHelp
        '
        Me.LinkHelp.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LinkHelp.ImageIndex = 6
        Me.LinkHelp.ImageList = Me.imgTool
        Me.LinkHelp.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.LinkHelp.LinkColor = System.Drawing.Color.DarkBlue
        Me.LinkHelp.Location = New System.Drawing.Point(488, 415)
        Me.LinkHelp.Name = "LinkHelp"
        Me.LinkHelp.Size = New System.Drawing.Size(58, 24)
        Me.LinkHelp.TabIndex = 14
        Me.LinkHelp.TabStop = True
        Me.LinkHelp.Text = "ヘルプ"
        Me.LinkHelp.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LinkUpdate
        '
        Me.LinkUpdate.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LinkUpdate.ImageIndex = 5
        Me.LinkUpdate.ImageList = Me.imgTool
        Me.LinkUpdate.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.LinkUpdate.LinkColor = System.Drawing.Color.DarkBlue
        Me.LinkUpdate.Location = New System.Drawing.Point(488, 384)
        Me.LinkUpdate.Name = "LinkUpdate"
        Me.LinkUpdate.Size = New System.Drawing.Size(108, 24)
        Me.LinkUpdate.TabIndex = 13
        Me.LinkUpdate.TabStop = True
        Me.LinkUpdate.Text = "プログラムの更新"
        Me.LinkUpdate.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LinkActivate
        '
        Me.LinkActivate.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LinkActivate.ImageIndex = 10
        Me.LinkActivate.ImageList = Me.imgTool
        Me.LinkActivate.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.LinkActivate.LinkColor = System.Drawing.Color.DarkBlue
        Me.LinkActivate.Location = New System.Drawing.Point(488, 445)
        Me.LinkActivate.Name = "LinkActivate"
        Me.LinkActivate.Size = New System.Drawing.Size(92, 24)
        Me.LinkActivate.TabIndex = 16
        Me.LinkActivate.TabStop = True
        Me.LinkActivate.Text = "ユーザー認証"
        Me.LinkActivate.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'frmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(616, 502)
        Me.Controls.Add(Me.LinkActivate)
        Me.Controls.Add(Me.LinkHelp)
        Me.Controls.Add(Me.LinkUpdate)
        Me.Controls.Add(Me.ChkAutoUpdate)
        Me.Controls.Add(Me.WebBrowser1)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.LinkUpdateInfo)
        Me.Controls.Add(Me.LinkClose)
        Me.Controls.Add(Me.TabControl1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmMain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Building Editor Professional 2"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents LinkBEW2 As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkBE6 As System.Windows.Forms.LinkLabel
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents ListViewEx As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader4 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader5 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader6 As System.Windows.Forms.ColumnHeader
    Friend WithEvents LinkUpdateData As System.Windows.Forms.LinkLabel
    Friend WithEvents imgTool As System.Windows.Forms.ImageList
    Friend WithEvents LinkViewOpt As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkUpperFolder As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkNewFolder As System.Windows.Forms.LinkLabel
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents LinkMakeDir As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkDelete As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkMove As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkCopy As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkRename As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkRun As System.Windows.Forms.LinkLabel
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents LabelVerBEW As System.Windows.Forms.Label
    Friend WithEvents LabelVerBE As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents LinkUserPath As System.Windows.Forms.LinkLabel
    Friend WithEvents txtUserPath As System.Windows.Forms.TextBox
    Friend WithEvents Img16 As System.Windows.Forms.ImageList
    Friend WithEvents FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents LinkClose As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkTutrial_BE As System.Windows.Forms.LinkLabel
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents LinkTutrial_BEW As System.Windows.Forms.LinkLabel
    Friend WithEvents ChkAutoUpdate As System.Windows.Forms.CheckBox
    Friend WithEvents WebBrowser1 As System.Windows.Forms.WebBrowser
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents LinkUpdateInfo As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkHelp As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkUpdate As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkManual As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkHistoryBE6 As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkAbout As System.Windows.Forms.LinkLabel
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents txtExDir As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents LinkHistryBEW2 As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkToXML As System.Windows.Forms.LinkLabel
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents LinkToChart As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkActivate As System.Windows.Forms.LinkLabel
    Friend WithEvents ChkAutoBackup As System.Windows.Forms.CheckBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label

End Class
