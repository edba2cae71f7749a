' Declares a designer-built window that holds its labels, combo boxes, a button and a panel, along
' with private arrays of calculation data sized by named constants. The constructor builds the
' controls through InitializeComponent. The Dispose override releases the component container
' before handing off to the base form.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmWallRC
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes the base Dispose run even if disposing the container throws.
        Try
            ' components stays Nothing when no component needed a container, and disposing is
            ' False on the finalizer path, where managed objects must not be touched.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets Handles clauses attach event handlers, and Friend exposes the control within
    ''' the assembly.
    ''' </summary>
    Friend WithEvents LabelBar As System.Windows.Forms.Label
    Friend WithEvents lblWarning As System.Windows.Forms.Label
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents cboTitle As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cboMode As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents PanelResult1 As System.Windows.Forms.Panel
    Friend WithEvents Label49 As System.Windows.Forms.Label
    Friend WithEvents Label48 As System.Windows.Forms.Label
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents Label54 As System.Windows.Forms.Label
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents lblResf13 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents lblResf12 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents lblResf9 As System.Windows.Forms.Label
    Friend WithEvents lblResf3 As System.Windows.Forms.Label
    Friend WithEvents lblResf4 As System.Windows.Forms.Label
    Friend WithEvents lblResf2 As System.Windows.Forms.Label
    Friend WithEvents lblResf1 As System.Windows.Forms.Label
    ''' <summary>
    ''' lblResf0 to lblResf13 are fourteen result labels, matching the lblResf(13) array and
    ''' MAX_RESF = 13.
    ''' </summary>
    Friend WithEvents lblResf0 As System.Windows.Forms.Label
    Friend WithEvents lblResf5 As System.Windows.Forms.Label
    Friend WithEvents lblResf6 As System.Windows.Forms.Label
    Friend WithEvents lblResf8 As System.Windows.Forms.Label
    Friend WithEvents lblResf7 As System.Windows.Forms.Label
    Friend WithEvents lblResf11 As System.Windows.Forms.Label
    Friend WithEvents Label50 As System.Windows.Forms.Label
    Friend WithEvents Label53 As System.Windows.Forms.Label
    Friend WithEvents Label52 As System.Windows.Forms.Label
    Friend WithEvents Label51 As System.Windows.Forms.Label
    Friend WithEvents Label47 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents lblResf10 As System.Windows.Forms.Label
    Friend WithEvents btnCalc0 As System.Windows.Forms.Button

    ''' <summary>
    ''' VB upper bounds are inclusive, so bar_ft has 6 × 3 = 18 elements.
    ''' </summary>
    Private bar_ft(5, 2) As Single
    ''' <summary>
    ''' MAX_DATF - 1 = 21 gives 22 elements, indexed 0 to 21; a constant may be used before its
    ''' declaration line.
    ''' </summary>
    Private bar_at(MAX_DATF - 1) As Single
    ''' <summary>
    ''' Each of atf and kei has 18 elements, indexed 0 to 17.
    ''' </summary>
    Private atf(17) As Single
    Private kei(17) As String
    Private bar_m_c(5) As String
    Private bar_d_c(MAX_DATF - 1) As String
    Private gbar(MAX_DATF - 1) As Integer
    Private import As Integer
    Private memb_index(4) As Integer
    Private err_index(9) As Integer
    Private Const MAX_RESF As Integer = 13
    ''' <summary>
    ''' The arrays sized MAX_DATF - 1 hold 22 entries, while LabelDatf(22) holds 23.
    ''' </summary>
    Private Const MAX_DATF As Integer = 22
    '''早見用
    Private Const Dn As Integer = 37
    ''' <summary>
    ''' dati(Sn) holds 31 integers.
    ''' </summary>
    Private Const Sn As Integer = 30
    Private Const Rn As Integer = 36
    Private Const DATA_BYTE As Integer = 436
    ''' <summary>
    ''' datf(Dn) holds 38 values and resf(Dn - 1) holds 37, so an index valid in datf can overflow
    ''' resf.
    ''' </summary>
    Private datf(Dn) As Single
    Private dati(Sn) As Integer
    Private resf(Dn - 1) As Single
    Private title As String
    Private kei_mat(10) As Integer
    ''' <summary>
    ''' At class level Dim means Private, and each slot is Nothing until it is assigned.
    ''' </summary>
    Dim lblResf(13) As Label
    Dim LabelDatf(22) As Label

    ''' <summary>
    ''' InitializeComponent must run before any control field is read, or those fields are Nothing.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

End Class
