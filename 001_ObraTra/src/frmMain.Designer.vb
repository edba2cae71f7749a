<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMain
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Me.Label1 = New System.Windows.Forms.Label
        Me.LnkBeamRC = New System.Windows.Forms.LinkLabel
        Me.Label2 = New System.Windows.Forms.Label
        Me.LnkBeamS = New System.Windows.Forms.LinkLabel
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.LnkBeamSRC = New System.Windows.Forms.LinkLabel
        Me.LnkColRC = New System.Windows.Forms.LinkLabel
        Me.LnkColS = New System.Windows.Forms.LinkLabel
        Me.LnkColSRC = New System.Windows.Forms.LinkLabel
        Me.LnkWallRC = New System.Windows.Forms.LinkLabel
        Me.LnkPanelRC = New System.Windows.Forms.LinkLabel
        Me.LnkWallSRC = New System.Windows.Forms.LinkLabel
        Me.LnkBrace = New System.Windows.Forms.LinkLabel
        Me.LnkBaseS = New System.Windows.Forms.LinkLabel
        Me.LnkWallOpen = New System.Windows.Forms.LinkLabel
        Me.btnClose = New System.Windows.Forms.Button
        Me.ChkSnow = New System.Windows.Forms.CheckBox
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(12, 36)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(77, 13)
        Me.Label1.TabIndex = 5
        Me.Label1.Text = "RC 部材関連"
        '
        'LnkBeamRC
        '
        Me.LnkBeamRC.AutoSize = True
        Me.LnkBeamRC.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LnkBeamRC.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.LnkBeamRC.LinkColor = System.Drawing.Color.DarkBlue
        Me.LnkBeamRC.Location = New System.Drawing.Point(112, 36)
        Me.LnkBeamRC.Name = "LnkBeamRC"
        Me.LnkBeamRC.Size = New System.Drawing.Size(31, 14)
        Me.LnkBeamRC.TabIndex = 6
        Me.LnkBeamRC.TabStop = True
        Me.LnkBeamRC.Text = "大梁"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(12, 64)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(69, 13)
        Me.Label2.TabIndex = 11
        Me.Label2.Text = "S 部材関連"
        '
        'LnkBeamS
        '
        Me.LnkBeamS.AutoSize = True
        Me.LnkBeamS.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LnkBeamS.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.LnkBeamS.LinkColor = System.Drawing.Color.DarkBlue
        Me.LnkBeamS.Location = New System.Drawing.Point(112, 64)
        Me.LnkBeamS.Name = "LnkBeamS"
        Me.LnkBeamS.Size = New System.Drawing.Size(31, 14)
        Me.LnkBeamS.TabIndex = 12
        Me.LnkBeamS.TabStop = True
        Me.LnkBeamS.Text = "大梁"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(12, 12)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(281, 12)
        Me.Label3.TabIndex = 1
        Me.Label3.Text = "断面計算の詳細を表示する部材の種別を選択してください"
        '
        'Label4
        '
        Me.Label4.ForeColor = System.Drawing.Color.Gray
        Me.Label4.Location = New System.Drawing.Point(52, 152)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(288, 28)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "ここで行う断面の変更は検討用のもので、実際の断面リストが変更されるわけではありません"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.ForeColor = System.Drawing.Color.Gray
        Me.Label5.Location = New System.Drawing.Point(52, 180)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(183, 12)
        Me.Label5.TabIndex = 4
        Me.Label5.Text = "断面リストの変更は別途行ってください"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.ForeColor = System.Drawing.Color.Gray
        Me.Label6.Location = New System.Drawing.Point(12, 152)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(29, 12)
        Me.Label6.TabIndex = 2
        Me.Label6.Text = "注意"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(12, 92)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(84, 13)
        Me.Label7.TabIndex = 16
        Me.Label7.Text = "SRC 部材関連"
        '
        'LnkBeamSRC
        '
        Me.LnkBeamSRC.AutoSize = True
        Me.LnkBeamSRC.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LnkBeamSRC.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.LnkBeamSRC.LinkColor = System.Drawing.Color.DarkBlue
        Me.LnkBeamSRC.Location = New System.Drawing.Point(112, 92)
        Me.LnkBeamSRC.Name = "LnkBeamSRC"
        Me.LnkBeamSRC.Size = New System.Drawing.Size(31, 14)
        Me.LnkBeamSRC.TabIndex = 17
        Me.LnkBeamSRC.TabStop = True
        Me.LnkBeamSRC.Text = "大梁"
        '
        'LnkColRC
        '
        Me.LnkColRC.AutoSize = True
        Me.LnkColRC.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LnkColRC.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.LnkColRC.LinkColor = System.Drawing.Color.DarkBlue
        Me.LnkColRC.Location = New System.Drawing.Point(160, 36)
        Me.LnkColRC.Name = "LnkColRC"
        Me.LnkColRC.Size = New System.Drawing.Size(19, 14)
        Me.LnkColRC.TabIndex = 7
        Me.LnkColRC.TabStop = True
        Me.LnkColRC.Text = "柱"
        '
        'LnkColS
        '
        Me.LnkColS.AutoSize = True
        Me.LnkColS.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LnkColS.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.LnkColS.LinkColor = System.Drawing.Color.DarkBlue
        Me.LnkColS.Location = New System.Drawing.Point(160, 64)
        Me.LnkColS.Name = "LnkColS"
        Me.LnkColS.Size = New System.Drawing.Size(19, 14)
        Me.LnkColS.TabIndex = 13
        Me.LnkColS.TabStop = True
        Me.LnkColS.Text = "柱"
        '
        'LnkColSRC
        '
        Me.LnkColSRC.AutoSize = True
        Me.LnkColSRC.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LnkColSRC.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.LnkColSRC.LinkColor = System.Drawing.Color.DarkBlue
        Me.LnkColSRC.Location = New System.Drawing.Point(160, 92)
        Me.LnkColSRC.Name = "LnkColSRC"
        Me.LnkColSRC.Size = New System.Drawing.Size(19, 14)
        Me.LnkColSRC.TabIndex = 18
        Me.LnkColSRC.TabStop = True
        Me.LnkColSRC.Text = "柱"
        '
        'LnkWallRC
        '
        Me.LnkWallRC.AutoSize = True
        Me.LnkWallRC.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LnkWallRC.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.LnkWallRC.LinkColor = System.Drawing.Color.DarkBlue
        Me.LnkWallRC.Location = New System.Drawing.Point(196, 36)
        Me.LnkWallRC.Name = "LnkWallRC"
        Me.LnkWallRC.Size = New System.Drawing.Size(43, 14)
        Me.LnkWallRC.TabIndex = 8
        Me.LnkWallRC.TabStop = True
        Me.LnkWallRC.Text = "耐震壁"
        '
        'LnkPanelRC
        '
        Me.LnkPanelRC.AutoSize = True
        Me.LnkPanelRC.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LnkPanelRC.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.LnkPanelRC.LinkColor = System.Drawing.Color.DarkBlue
        Me.LnkPanelRC.Location = New System.Drawing.Point(364, 36)
        Me.LnkPanelRC.Name = "LnkPanelRC"
        Me.LnkPanelRC.Size = New System.Drawing.Size(67, 14)
        Me.LnkPanelRC.TabIndex = 10
        Me.LnkPanelRC.TabStop = True
        Me.LnkPanelRC.Text = "柱梁接合部"
        '
        'LnkWallSRC
        '
        Me.LnkWallSRC.AutoSize = True
        Me.LnkWallSRC.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LnkWallSRC.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.LnkWallSRC.LinkColor = System.Drawing.Color.DarkBlue
        Me.LnkWallSRC.Location = New System.Drawing.Point(196, 92)
        Me.LnkWallSRC.Name = "LnkWallSRC"
        Me.LnkWallSRC.Size = New System.Drawing.Size(43, 14)
        Me.LnkWallSRC.TabIndex = 19
        Me.LnkWallSRC.TabStop = True
        Me.LnkWallSRC.Text = "耐震壁"
        '
        'LnkBrace
        '
        Me.LnkBrace.AutoSize = True
        Me.LnkBrace.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LnkBrace.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.LnkBrace.LinkColor = System.Drawing.Color.DarkBlue
        Me.LnkBrace.Location = New System.Drawing.Point(196, 64)
        Me.LnkBrace.Name = "LnkBrace"
        Me.LnkBrace.Size = New System.Drawing.Size(44, 14)
        Me.LnkBrace.TabIndex = 14
        Me.LnkBrace.TabStop = True
        Me.LnkBrace.Text = "ブレース"
        '
        'LnkBaseS
        '
        Me.LnkBaseS.AutoSize = True
        Me.LnkBaseS.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LnkBaseS.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.LnkBaseS.LinkColor = System.Drawing.Color.DarkBlue
        Me.LnkBaseS.Location = New System.Drawing.Point(256, 64)
        Me.LnkBaseS.Name = "LnkBaseS"
        Me.LnkBaseS.Size = New System.Drawing.Size(55, 14)
        Me.LnkBaseS.TabIndex = 15
        Me.LnkBaseS.TabStop = True
        Me.LnkBaseS.Text = "露出柱脚"
        '
        'LnkWallOpen
        '
        Me.LnkWallOpen.AutoSize = True
        Me.LnkWallOpen.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LnkWallOpen.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.LnkWallOpen.LinkColor = System.Drawing.Color.DarkBlue
        Me.LnkWallOpen.Location = New System.Drawing.Point(256, 36)
        Me.LnkWallOpen.Name = "LnkWallOpen"
        Me.LnkWallOpen.Size = New System.Drawing.Size(89, 14)
        Me.LnkWallOpen.TabIndex = 9
        Me.LnkWallOpen.TabStop = True
        Me.LnkWallOpen.Text = "壁の開口補強筋"
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(16, 208)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(76, 24)
        Me.btnClose.TabIndex = 0
        Me.btnClose.Text = "閉じる"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'ChkSnow
        '
        Me.ChkSnow.AutoSize = True
        Me.ChkSnow.Location = New System.Drawing.Point(16, 124)
        Me.ChkSnow.Name = "ChkSnow"
        Me.ChkSnow.Size = New System.Drawing.Size(194, 16)
        Me.ChkSnow.TabIndex = 20
        Me.ChkSnow.Text = "積雪荷重時の計算結果を表示する"
        Me.ChkSnow.UseVisualStyleBackColor = True
        '
        'frmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(852, 586)
        Me.Controls.Add(Me.ChkSnow)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.LnkBaseS)
        Me.Controls.Add(Me.LnkBrace)
        Me.Controls.Add(Me.LnkWallOpen)
        Me.Controls.Add(Me.LnkWallSRC)
        Me.Controls.Add(Me.LnkPanelRC)
        Me.Controls.Add(Me.LnkWallRC)
        Me.Controls.Add(Me.LnkColSRC)
        Me.Controls.Add(Me.LnkColS)
        Me.Controls.Add(Me.LnkColRC)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.LnkBeamSRC)
        Me.Controls.Add(Me.LnkBeamS)
        Me.Controls.Add(Me.LnkBeamRC)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmMain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "断面計算の詳細"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents LnkBeamRC As System.Windows.Forms.LinkLabel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents LnkBeamS As System.Windows.Forms.LinkLabel
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents LnkBeamSRC As System.Windows.Forms.LinkLabel
    Friend WithEvents LnkColRC As System.Windows.Forms.LinkLabel
    Friend WithEvents LnkColS As System.Windows.Forms.LinkLabel
    Friend WithEvents LnkColSRC As System.Windows.Forms.LinkLabel
    Friend WithEvents LnkWallRC As System.Windows.Forms.LinkLabel
    Friend WithEvents LnkPanelRC As System.Windows.Forms.LinkLabel
    Friend WithEvents LnkWallSRC As System.Windows.Forms.LinkLabel
    Friend WithEvents LnkBrace As System.Windows.Forms.LinkLabel
    Friend WithEvents LnkBaseS As System.Windows.Forms.LinkLabel
    Friend WithEvents LnkWallOpen As System.Windows.Forms.LinkLabel
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents ChkSnow As System.Windows.Forms.CheckBox
End Class
