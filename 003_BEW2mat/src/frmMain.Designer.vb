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

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Me.LnkColWRC = New System.Windows.Forms.LinkLabel
        Me.Label3 = New System.Windows.Forms.Label
        Me.LnkBeamWRC = New System.Windows.Forms.LinkLabel
        Me.btnClose = New System.Windows.Forms.Button
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'LnkColWRC
        '
        Me.LnkColWRC.AutoSize = True
        Me.LnkColWRC.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LnkColWRC.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.LnkColWRC.LinkColor = System.Drawing.Color.DarkBlue
        Me.LnkColWRC.Location = New System.Drawing.Point(60, 36)
        Me.LnkColWRC.Name = "LnkColWRC"
        Me.LnkColWRC.Size = New System.Drawing.Size(43, 14)
        Me.LnkColWRC.TabIndex = 3
        Me.LnkColWRC.TabStop = True
        Me.LnkColWRC.Text = "耐力壁"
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
        'LnkBeamWRC
        '
        Me.LnkBeamWRC.AutoSize = True
        Me.LnkBeamWRC.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LnkBeamWRC.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.LnkBeamWRC.LinkColor = System.Drawing.Color.DarkBlue
        Me.LnkBeamWRC.Location = New System.Drawing.Point(12, 36)
        Me.LnkBeamWRC.Name = "LnkBeamWRC"
        Me.LnkBeamWRC.Size = New System.Drawing.Size(31, 14)
        Me.LnkBeamWRC.TabIndex = 2
        Me.LnkBeamWRC.TabStop = True
        Me.LnkBeamWRC.Text = "壁梁"
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(16, 120)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(76, 24)
        Me.btnClose.TabIndex = 0
        Me.btnClose.Text = "閉じる"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.ForeColor = System.Drawing.Color.Gray
        Me.Label6.Location = New System.Drawing.Point(12, 64)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(29, 12)
        Me.Label6.TabIndex = 4
        Me.Label6.Text = "注意"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.ForeColor = System.Drawing.Color.Gray
        Me.Label5.Location = New System.Drawing.Point(52, 92)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(183, 12)
        Me.Label5.TabIndex = 6
        Me.Label5.Text = "断面リストの変更は別途行ってください"
        '
        'Label4
        '
        Me.Label4.ForeColor = System.Drawing.Color.Gray
        Me.Label4.Location = New System.Drawing.Point(52, 64)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(288, 28)
        Me.Label4.TabIndex = 5
        Me.Label4.Text = "ここで行う断面の変更は検討用のもので、実際の断面リストが変更されるわけではありません"
        '
        'frmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(794, 568)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.LnkColWRC)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.LnkBeamWRC)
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
    Friend WithEvents LnkColWRC As System.Windows.Forms.LinkLabel
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents LnkBeamWRC As System.Windows.Forms.LinkLabel
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
End Class
