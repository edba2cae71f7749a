<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmShowBase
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
        Me.Label1 = New System.Windows.Forms.Label
        Me.LabelBase0 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.LabelBase1 = New System.Windows.Forms.Label
        Me.LabelBase2 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.LabelBase3 = New System.Windows.Forms.Label
        Me.LabelBase4 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.LabelBase5 = New System.Windows.Forms.Label
        Me.LabelBase6 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.LabelBase7 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.LabelBase10 = New System.Windows.Forms.Label
        Me.LabelBase11 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.LabelBase8 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.LabelBase9 = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.btnClose = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 12)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(53, 12)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "柱脚形式"
        '
        'LabelBase0
        '
        Me.LabelBase0.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelBase0.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelBase0.Location = New System.Drawing.Point(132, 10)
        Me.LabelBase0.Name = "LabelBase0"
        Me.LabelBase0.Size = New System.Drawing.Size(88, 16)
        Me.LabelBase0.TabIndex = 1
        Me.LabelBase0.Text = "Base0"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(148, 40)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(37, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "X方向"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(220, 40)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(37, 13)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = "Y方向"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(12, 62)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(101, 12)
        Me.Label4.TabIndex = 4
        Me.Label4.Text = "ベースプレートの幅"
        '
        'LabelBase1
        '
        Me.LabelBase1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelBase1.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelBase1.Location = New System.Drawing.Point(132, 60)
        Me.LabelBase1.Name = "LabelBase1"
        Me.LabelBase1.Size = New System.Drawing.Size(64, 16)
        Me.LabelBase1.TabIndex = 5
        Me.LabelBase1.Text = "Base1"
        Me.LabelBase1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'LabelBase2
        '
        Me.LabelBase2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelBase2.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelBase2.Location = New System.Drawing.Point(204, 60)
        Me.LabelBase2.Name = "LabelBase2"
        Me.LabelBase2.Size = New System.Drawing.Size(64, 16)
        Me.LabelBase2.TabIndex = 6
        Me.LabelBase2.Text = "Base2"
        Me.LabelBase2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.ForeColor = System.Drawing.Color.Gray
        Me.Label5.Location = New System.Drawing.Point(276, 62)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(23, 12)
        Me.Label5.TabIndex = 7
        Me.Label5.Text = "mm"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(12, 82)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(113, 12)
        Me.Label6.TabIndex = 8
        Me.Label6.Text = "アンカーボルトの間隔"
        '
        'LabelBase3
        '
        Me.LabelBase3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelBase3.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelBase3.Location = New System.Drawing.Point(132, 80)
        Me.LabelBase3.Name = "LabelBase3"
        Me.LabelBase3.Size = New System.Drawing.Size(64, 16)
        Me.LabelBase3.TabIndex = 9
        Me.LabelBase3.Text = "Base3"
        Me.LabelBase3.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'LabelBase4
        '
        Me.LabelBase4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelBase4.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelBase4.Location = New System.Drawing.Point(204, 80)
        Me.LabelBase4.Name = "LabelBase4"
        Me.LabelBase4.Size = New System.Drawing.Size(64, 16)
        Me.LabelBase4.TabIndex = 10
        Me.LabelBase4.Text = "Base4"
        Me.LabelBase4.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.ForeColor = System.Drawing.Color.Gray
        Me.Label7.Location = New System.Drawing.Point(276, 82)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(23, 12)
        Me.Label7.TabIndex = 11
        Me.Label7.Text = "mm"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(12, 102)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(113, 12)
        Me.Label8.TabIndex = 12
        Me.Label8.Text = "アンカーボルトの本数"
        '
        'LabelBase5
        '
        Me.LabelBase5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelBase5.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelBase5.Location = New System.Drawing.Point(132, 100)
        Me.LabelBase5.Name = "LabelBase5"
        Me.LabelBase5.Size = New System.Drawing.Size(64, 16)
        Me.LabelBase5.TabIndex = 13
        Me.LabelBase5.Text = "Base5"
        Me.LabelBase5.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'LabelBase6
        '
        Me.LabelBase6.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelBase6.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelBase6.Location = New System.Drawing.Point(204, 100)
        Me.LabelBase6.Name = "LabelBase6"
        Me.LabelBase6.Size = New System.Drawing.Size(64, 16)
        Me.LabelBase6.TabIndex = 14
        Me.LabelBase6.Text = "Base6"
        Me.LabelBase6.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.ForeColor = System.Drawing.Color.Gray
        Me.Label9.Location = New System.Drawing.Point(276, 102)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(17, 12)
        Me.Label9.TabIndex = 15
        Me.Label9.Text = "本"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(12, 122)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(101, 12)
        Me.Label10.TabIndex = 16
        Me.Label10.Text = "アンカーボルトの径"
        '
        'LabelBase7
        '
        Me.LabelBase7.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelBase7.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelBase7.Location = New System.Drawing.Point(132, 120)
        Me.LabelBase7.Name = "LabelBase7"
        Me.LabelBase7.Size = New System.Drawing.Size(64, 16)
        Me.LabelBase7.TabIndex = 17
        Me.LabelBase7.Text = "Base7"
        Me.LabelBase7.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.ForeColor = System.Drawing.Color.Gray
        Me.Label11.Location = New System.Drawing.Point(276, 122)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(23, 12)
        Me.Label11.TabIndex = 18
        Me.Label11.Text = "mm"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(12, 150)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(89, 12)
        Me.Label12.TabIndex = 19
        Me.Label12.Text = "中柱・側柱の別"
        '
        'LabelBase10
        '
        Me.LabelBase10.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelBase10.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelBase10.Location = New System.Drawing.Point(132, 148)
        Me.LabelBase10.Name = "LabelBase10"
        Me.LabelBase10.Size = New System.Drawing.Size(64, 16)
        Me.LabelBase10.TabIndex = 20
        Me.LabelBase10.Text = "Base10"
        Me.LabelBase10.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'LabelBase11
        '
        Me.LabelBase11.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelBase11.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelBase11.Location = New System.Drawing.Point(204, 148)
        Me.LabelBase11.Name = "LabelBase11"
        Me.LabelBase11.Size = New System.Drawing.Size(64, 16)
        Me.LabelBase11.TabIndex = 21
        Me.LabelBase11.Text = "Base11"
        Me.LabelBase11.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(12, 170)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(65, 12)
        Me.Label13.TabIndex = 22
        Me.Label13.Text = "埋込み長さ"
        '
        'LabelBase8
        '
        Me.LabelBase8.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelBase8.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelBase8.Location = New System.Drawing.Point(132, 168)
        Me.LabelBase8.Name = "LabelBase8"
        Me.LabelBase8.Size = New System.Drawing.Size(64, 16)
        Me.LabelBase8.TabIndex = 23
        Me.LabelBase8.Text = "Base8"
        Me.LabelBase8.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.ForeColor = System.Drawing.Color.Gray
        Me.Label14.Location = New System.Drawing.Point(276, 170)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(23, 12)
        Me.Label14.TabIndex = 24
        Me.Label14.Text = "mm"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(12, 190)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(79, 12)
        Me.Label15.TabIndex = 25
        Me.Label15.Text = "HOOP筋の間隔"
        '
        'LabelBase9
        '
        Me.LabelBase9.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelBase9.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelBase9.Location = New System.Drawing.Point(132, 188)
        Me.LabelBase9.Name = "LabelBase9"
        Me.LabelBase9.Size = New System.Drawing.Size(64, 16)
        Me.LabelBase9.TabIndex = 26
        Me.LabelBase9.Text = "Base9"
        Me.LabelBase9.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.ForeColor = System.Drawing.Color.Gray
        Me.Label16.Location = New System.Drawing.Point(276, 190)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(23, 12)
        Me.Label16.TabIndex = 27
        Me.Label16.Text = "mm"
        '
        'btnClose
        '
        Me.btnClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnClose.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnClose.Location = New System.Drawing.Point(228, 220)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(72, 24)
        Me.btnClose.TabIndex = 28
        Me.btnClose.Text = "閉じる"
        '
        'frmShowBase
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnClose
        Me.ClientSize = New System.Drawing.Size(312, 256)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.LabelBase9)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.LabelBase8)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.LabelBase11)
        Me.Controls.Add(Me.LabelBase10)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.LabelBase7)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.LabelBase6)
        Me.Controls.Add(Me.LabelBase5)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.LabelBase4)
        Me.Controls.Add(Me.LabelBase3)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.LabelBase2)
        Me.Controls.Add(Me.LabelBase1)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.LabelBase0)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmShowBase"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "柱脚データ"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents LabelBase0 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents LabelBase1 As System.Windows.Forms.Label
    Friend WithEvents LabelBase2 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents LabelBase3 As System.Windows.Forms.Label
    Friend WithEvents LabelBase4 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents LabelBase5 As System.Windows.Forms.Label
    Friend WithEvents LabelBase6 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents LabelBase7 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents LabelBase10 As System.Windows.Forms.Label
    Friend WithEvents LabelBase11 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents LabelBase8 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents LabelBase9 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents btnClose As System.Windows.Forms.Button
End Class
