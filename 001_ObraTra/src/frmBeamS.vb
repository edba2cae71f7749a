' Declares the designer-managed half of the frmBeamS Windows Forms window: disposal of its
' component container, the labels, combo boxes, panel and button it shows, and private Single and
' Integer arrays that hold its numeric values. The constructor calls InitializeComponent, and the
' control fields stay Nothing until something assigns them. Option Strict Off lets code in this
' class use late binding and implicit narrowing conversions, while Option Explicit On still
' requires every variable to be declared.
Option Strict Off
Option Explicit On
Imports System.Runtime.InteropServices

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmBeamS
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Finally makes the base form's disposal run even if disposing the container throws.
        Try
            ' disposing is False on the finalizer path, where other managed objects must not be
            ' touched, so the container is skipped then; a form without components leaves
            ' components Nothing, hence the second test.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets methods of this class bind to these controls' events through Handles
    ''' clauses, and Friend lets other code in the same assembly reach them.
    ''' </summary>
    Friend WithEvents lblDatfME As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents LabelDatf8 As System.Windows.Forms.Label
    Friend WithEvents lblWarning As System.Windows.Forms.Label
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents cboTitle As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cboMode As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents PanelResult1 As System.Windows.Forms.Panel
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label45 As System.Windows.Forms.Label
    Friend WithEvents Label43 As System.Windows.Forms.Label
    Friend WithEvents Label42 As System.Windows.Forms.Label
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents LabelFb As System.Windows.Forms.Label
    Friend WithEvents LabelFW As System.Windows.Forms.Label
    Friend WithEvents LabelQSR As System.Windows.Forms.Label
    Friend WithEvents lblResf24 As System.Windows.Forms.Label
    Friend WithEvents lblResf23 As System.Windows.Forms.Label
    Friend WithEvents lblResf22 As System.Windows.Forms.Label
    Friend WithEvents lblResf16 As System.Windows.Forms.Label
    Friend WithEvents lblResf17 As System.Windows.Forms.Label
    Friend WithEvents lblResf12 As System.Windows.Forms.Label
    Friend WithEvents lblResf9 As System.Windows.Forms.Label
    Friend WithEvents lblResf3 As System.Windows.Forms.Label
    Friend WithEvents LabelQLR As System.Windows.Forms.Label
    Friend WithEvents LabelMSR As System.Windows.Forms.Label
    Friend WithEvents LabelMLR As System.Windows.Forms.Label
    Friend WithEvents lblResfKentei As System.Windows.Forms.Label
    Friend WithEvents lblPos1 As System.Windows.Forms.Label
    Friend WithEvents LabelPos2 As System.Windows.Forms.Label
    Friend WithEvents lblPos0 As System.Windows.Forms.Label
    Friend WithEvents lblResf4 As System.Windows.Forms.Label
    Friend WithEvents lblResf2 As System.Windows.Forms.Label
    Friend WithEvents lblResf1 As System.Windows.Forms.Label
    Friend WithEvents lblResf0 As System.Windows.Forms.Label
    Friend WithEvents lblResf5 As System.Windows.Forms.Label
    Friend WithEvents lblResf6 As System.Windows.Forms.Label
    Friend WithEvents lblResf8 As System.Windows.Forms.Label
    Friend WithEvents lblResf7 As System.Windows.Forms.Label
    Friend WithEvents lblResf11 As System.Windows.Forms.Label
    Friend WithEvents lblResf10 As System.Windows.Forms.Label
    Friend WithEvents lblResf13 As System.Windows.Forms.Label
    Friend WithEvents lblResf14 As System.Windows.Forms.Label
    Friend WithEvents lblResf15 As System.Windows.Forms.Label
    Friend WithEvents lblResf18 As System.Windows.Forms.Label
    Friend WithEvents lblResf19 As System.Windows.Forms.Label
    Friend WithEvents Label44 As System.Windows.Forms.Label
    Friend WithEvents btnCalc0 As System.Windows.Forms.Button
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents LabelMode As System.Windows.Forms.Label

	''' <summary>
	''' Class-level Const and Dim without an access modifier are Private.
	''' </summary>
	Const DnOld As Integer = 16
	Const SnOld As Integer = 10
	Const Optmax As Integer = 10
    'float 変数
    Dim datfh(20) As Single
    Dim resfh(20) As Single
    'int 変数
    Public memb_index(4) As Integer
    Public err_index(9) As Integer
    Dim import As Integer
    Dim nKanwa As Integer
    'ポインタ変数
    Dim datf1(30) As Single
    ''' <summary>
    ''' Two-dimensional with bounds 2 and 7: 3 by 8, 24 Singles in all.
    ''' </summary>
    Dim datf2(2, 7) As Single
    Dim dati(15) As Integer
    ''' <summary>
    ''' resf holds 68 Singles, indices 0 to 67.
    ''' </summary>
    Dim resf(67) As Single
    Dim opt(10) As Integer
    Dim resi(5) As Integer

    '入力ファイル名
    Dim title As String
	Dim l_name As String
	Dim r_name As String
    ''' <summary>
    ''' Sized from Dn, giving Dn slots, 0 to Dn - 1; like LabelDatf's 14 slots, each holds Nothing
    ''' until a Label is assigned to it.
    ''' </summary>
    Dim lblResf(Dn - 1) As Label
    Dim LabelDatf(13) As Label

    ''' <summary>
    ''' InitializeComponent must stay first: until the control fields are assigned they are Nothing,
    ''' and touching them raises NullReferenceException.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

End Class
