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
        Me.btnClose = New System.Windows.Forms.Button
        Me.LnkColS = New System.Windows.Forms.LinkLabel
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.LnkBeamS = New System.Windows.Forms.LinkLabel
        Me.LnkBrace = New System.Windows.Forms.LinkLabel
        Me.SuspendLayout()
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(16, 124)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(76, 24)
        Me.btnClose.TabIndex = 0
        Me.btnClose.Text = "閉じる"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'LnkColS
        '
        Me.LnkColS.AutoSize = True
        Me.LnkColS.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LnkColS.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.LnkColS.LinkColor = System.Drawing.Color.DarkBlue
        Me.LnkColS.Location = New System.Drawing.Point(80, 36)
        Me.LnkColS.Name = "LnkColS"
        Me.LnkColS.Size = New System.Drawing.Size(43, 14)
        Me.LnkColS.TabIndex = 6
        Me.LnkColS.TabStop = True
        Me.LnkColS.Text = "鉄骨柱"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.ForeColor = System.Drawing.Color.Gray
        Me.Label6.Location = New System.Drawing.Point(16, 68)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(29, 12)
        Me.Label6.TabIndex = 2
        Me.Label6.Text = "注意"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.ForeColor = System.Drawing.Color.Gray
        Me.Label5.Location = New System.Drawing.Point(56, 96)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(183, 12)
        Me.Label5.TabIndex = 4
        Me.Label5.Text = "断面リストの変更は別途行ってください"
        '
        'Label4
        '
        Me.Label4.ForeColor = System.Drawing.Color.Gray
        Me.Label4.Location = New System.Drawing.Point(56, 68)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(288, 28)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "ここで行う断面の変更は検討用のもので、実際の断面リストが変更されるわけではありません"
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
        'LnkBeamS
        '
        Me.LnkBeamS.AutoSize = True
        Me.LnkBeamS.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LnkBeamS.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.LnkBeamS.LinkColor = System.Drawing.Color.DarkBlue
        Me.LnkBeamS.Location = New System.Drawing.Point(12, 36)
        Me.LnkBeamS.Name = "LnkBeamS"
        Me.LnkBeamS.Size = New System.Drawing.Size(55, 14)
        Me.LnkBeamS.TabIndex = 5
        Me.LnkBeamS.TabStop = True
        Me.LnkBeamS.Text = "鉄骨大梁"
        '
        'LnkBrace
        '
        Me.LnkBrace.AutoSize = True
        Me.LnkBrace.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LnkBrace.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.LnkBrace.LinkColor = System.Drawing.Color.DarkBlue
        Me.LnkBrace.Location = New System.Drawing.Point(140, 36)
        Me.LnkBrace.Name = "LnkBrace"
        Me.LnkBrace.Size = New System.Drawing.Size(44, 14)
        Me.LnkBrace.TabIndex = 6
        Me.LnkBrace.TabStop = True
        Me.LnkBrace.Text = "ブレース"
        '
        'frmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(792, 566)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.LnkBrace)
        Me.Controls.Add(Me.LnkColS)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.LnkBeamS)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmMain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "断面計算詳細 ( 風荷重時 )"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents LnkColS As System.Windows.Forms.LinkLabel
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents LnkBeamS As System.Windows.Forms.LinkLabel
    Friend WithEvents LnkBrace As System.Windows.Forms.LinkLabel

End Class
