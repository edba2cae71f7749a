' Builds the form, disposes its designer components, and declares private arrays of numbers, text
' and control references shared by the form's members.
Option Strict Off
Option Explicit On

Partial Public Class frmBeamSRC
	Inherits System.Windows.Forms.Form

	Public Sub New()
		InitializeComponent()
	End Sub

	'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
	<System.Diagnostics.DebuggerNonUserCode()> _
	Protected Overrides Sub Dispose(ByVal disposing As Boolean)
		Try
			If disposing AndAlso components IsNot Nothing Then
				components.Dispose()
			End If
		Finally
			' Placed in Finally so the base form is disposed even if disposing components throws.
			MyBase.Dispose(disposing)
		End Try
	End Sub

	'Windows フォーム デザイナーで必要です。

	Dim bar_ft(5, 2) As Single, bar_at(21) As Single, bar_m_c(5) As String
	Dim bar_d_c(21) As String, memb_index(4) As Integer, gbar(21) As Integer
	''' <summary>
	''' Bounds are inclusive, so err_index holds Dn1 elements, indexes 0 to Dn1 - 1.
	''' </summary>
	Dim ybar(21) As Integer, err_index(Dn1 - 1) As Integer
	Dim datf1(48) As Single, datf2(2, 7) As Single
	Dim dati1(17) As Integer, dati2(8) As Integer, opt(23) As Integer, ud(4) As Integer
	Dim resf(4, Dn1maxOld - 1) As Single, kei_mat(10) As Integer
	Dim lblResf(67) As System.Windows.Forms.Label
	Dim LabelDatf(19) As System.Windows.Forms.Label
	Dim LabelShape(4) As System.Windows.Forms.Label
	Dim txtDati(17) As System.Windows.Forms.NumericUpDown
	Dim LabelTanbu(1) As System.Windows.Forms.Label
End Class
