' A Windows Forms dialog's designer part that declares one button and fixed-size arrays for input
' values, result values and their labels, and builds its controls in the constructor.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmWallOpen
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes sure the base form is disposed even if releasing the components
        ' throws.
        Try
            ' Components are released only on an explicit Dispose call, and only when a container
            ' was created.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    Friend WithEvents btnCalc0 As System.Windows.Forms.Button

    ''' <summary>
    ''' VB array bounds are upper indices, so this holds 6 by 3 elements.
    ''' </summary>
    Private bar_ft(5, 2) As Single
    Private bar_at(21) As Single
    Private atf(17) As Single  '仮想断面各部寸法
    Private kei(17) As String
    Private bar_m_c(5) As String
    Private bar_d_c(21) As String
    Private gbar(21) As Integer
    Private import As Integer
    Private memb_index(4) As Integer
    Private err_index(9) As Integer

    'データ構造
    '結果データ数
    Private Const MAX_RESF As Integer = 28
    '入力データ数
    Private Const MAX_DATF As Integer = 22
    '入力データ最大数
    Private Const Dn As Integer = 29
    '結果データ最大数
    Private Const Sn As Integer = 39
    Private Const Rn As Integer = 49
    'バイト最大数
    Private Const DATA_BYTE As Integer = 474

    '固有名
    '入力データ
    Private datf(Dn) As Single
    '結果データ
    Private dati(Sn) As Integer
    ''' <summary>
    ''' Rn = 49 gives 50 elements, indices 0 to 49.
    ''' </summary>
    Private resf(Rn) As Single
    '部材名称キー
    Private title As String
    'キーリスト
    Private kei_mat(10) As Integer
    ''' <summary>
    ''' Sized from Dn, so it holds 29 labels, indices 0 to 28.
    ''' </summary>
    Private lblResf(Dn - 1) As Label
    Private LabelDatf(22) As Label

    ''' <summary>
    ''' InitializeComponent must run first so the designer-built controls exist before the form is
    ''' used.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub
End Class
