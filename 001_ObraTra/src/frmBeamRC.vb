' Partial Windows Forms class that sets up the form's controls through InitializeComponent, owns
' its designer components and releases them when disposed. It also declares the per-form numeric,
' string and control-array state, sized from the constants below, that the form's other members
' read and write.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmBeamRC
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Finally makes MyBase.Dispose run even if disposing the components throws; when disposing
        ' is False, the owned components are left untouched.
        Try
            ' components stays Nothing when the designer created no container-owned components, so
            ' this check avoids a null dereference.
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
    ''' WithEvents lets handlers bind to these controls through Handles clauses.
    ''' </summary>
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
    Friend WithEvents lblResf20 As System.Windows.Forms.Label
    Friend WithEvents lblResfD5 As System.Windows.Forms.Label
    Friend WithEvents btnCalc0 As System.Windows.Forms.Button
    Friend WithEvents btnCalc1 As System.Windows.Forms.Button
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents LabelMode As System.Windows.Forms.Label
    Friend WithEvents PrintDocument1 As System.Drawing.Printing.PrintDocument
    Friend WithEvents PrintDialog1 As System.Windows.Forms.PrintDialog

    ''' <summary>
    ''' Visual Basic bounds are upper indexes, so bar_ft(5, 2) holds 6 by 3 = 18 elements and
    ''' bar_at(21) holds 22.
    ''' </summary>
    Private bar_ft(5, 2) As Single
    Private bar_at(21) As Single
    Private bar_use As Integer
    Private bar_use_s As Integer
    Private dt_s As Single
    Private n_qd As Single
    Private b_act As Integer
    Private bar_m_c(5) As String
    Private bar_d_c(21) As String
    Private datf_ind(17) As Integer
    Private import As Integer
    Private memb_index(4) As Integer
    Private gbar(21) As Integer
    Private ybar(21) As Integer
    ''' <summary>
    ''' Dn is declared further down, but constants resolve at compile time, so this gives 10
    ''' elements (0 to 9).
    ''' </summary>
    Private err_index(Dn - 1) As Integer

    Private Const MAX_RESF As Integer = 33
    Private Const MAX_DATF As Integer = 19
    Private Const MAX_DATI As Integer = 17

    Private Const Dn As Integer = 10
    Private Const Dnmax As Integer = 44
    Private Const DnmaxOld As Integer = 29
    Private Const Sn As Integer = 6
    Private Const Snmax As Integer = 24
    Private Const SnmaxOld As Integer = 17
    Private Const Rn As Integer = 21
    Private Const Rnmax As Integer = 72
    Private Const RnmaxOld As Integer = 62

    Public Const DATA_BYTE As Integer = 640
    Public Const EP As Single = 0.001

    ''' <summary>
    ''' Upper bounds work out as 19+25 = 44 (Dnmax), 17+7 = 24 (Snmax) and 33+39 = 72 (Rnmax) for
    ''' datf, dati and resf.
    ''' </summary>
    Private datf(MAX_DATF + 25) As Single
    Private dati(MAX_DATI + 7) As Integer
    Private resf(MAX_RESF + 39) As Single
    Private opt(Dn - 1) As Integer
    Private ud(2) As Integer
    Private title As String
    Private l_name As String
    Private r_name As String
    Private kei_mat(10) As Integer

    ''' <summary>
    ''' These arrays start with Nothing in every slot until controls are assigned to them; lblResf
    ''' has MAX_RESF+1 = 34 slots.
    ''' </summary>
    Private lblResf(MAX_RESF) As Label
    Private LabelDatf(MAX_DATF) As Label
    Private txtDati(MAX_DATI) As NumericUpDown
    Private LabelTanbu(1) As Label
    Private lblTanbu(1) As Label

    ''' <summary>
    ''' InitializeComponent must run before any control field is used, since it creates the designer
    ''' controls.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

End Class
