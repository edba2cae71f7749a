<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmBeamWRC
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

    Friend WithEvents lblTanbu0 As System.Windows.Forms.Label
    Friend WithEvents Label55 As System.Windows.Forms.Label
    Friend WithEvents Label54 As System.Windows.Forms.Label
    Friend WithEvents Label56 As System.Windows.Forms.Label
    Friend WithEvents Label48 As System.Windows.Forms.Label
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
    Friend WithEvents lblResf20 As System.Windows.Forms.Label
    Friend WithEvents btnCalc0 As System.Windows.Forms.Button
    Friend WithEvents btnCalc1 As System.Windows.Forms.Button
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents LabelMode As System.Windows.Forms.Label

    ''' <summary>
    ''' Upper indexes of the label and input control arrays: LabelDatf0 to LabelDatf21 and
    ''' txtDati0 to txtDati17. lblResf uses MAX_RESF (31).
    ''' </summary>
    Private Const MAX_DATF As Integer = 21
    Private Const MAX_DATI As Integer = 17
    ''' <summary>
    ''' Results per position (left, centre, right) in resf, as beam_150 indexes them (i * 21 + k).
    ''' </summary>
    Private Const Rn As Integer = 21

    ''' <summary>
    ''' Record length: the 22-byte title of title_fil_w and the 678 bytes beam_170 writes after it.
    ''' </summary>
    Public Const DATA_BYTE As Integer = 700

    ''' <summary>
    ''' bar_m_c follows the rows of bar_ft (SD295 ... SR295); bar_d_c lists D10 to D41 in the order
    ''' of the bar indexes dati(18) and dati(19).
    ''' </summary>
    Private bar_m_c(5) As String
    Private bar_d_c(Dn) As String

    Private LabelDatf(MAX_DATF) As Label
    Private lblResf(MAX_RESF) As Label
    Private txtDati(MAX_DATI) As NumericUpDown

    ''' <summary>
    ''' The arrays declared without a size in the other files get their sizes here, the ones
    ''' beam_170 and beam_ref read and write: datf 45, dati 25, resf 90, opt 10, ud 3, kei_mat 11,
    ''' memb_index 6 and err_index 10 entries.
    ''' </summary>
    Public Sub New()
        InitializeComponent()

        ReDim datf_ind(15)
        ReDim memb_index(5)
        ReDim err_index(Dn - 1)
        ReDim datf(Dnmax)
        ReDim dati(Snmax)
        ReDim resf(Rnmax)
        ReDim opt(Dn - 1)
        ReDim ud(2)
        ReDim kei_mat(Dn)
        ReDim bar_ft(5, 2)
        ReDim bar_at(Dn)
    End Sub

End Class
