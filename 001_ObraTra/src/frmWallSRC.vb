' Holds the designer-managed part of a Windows Forms window, along with private arrays sized by
' the constants declared at the end. The window has a toolbar with print, preview, previous, next
' and close buttons, a print document and print dialog, two combo boxes, a numeric up-down, a
' calculate button, and two panels of labels. The constructor must run InitializeComponent before
' any control field is used, because every WithEvents field stays Nothing until then. Dispose
' releases the components container first and then the base form. The numbered labels lblResf0 to
' lblResf15 and LabelDatf0 to LabelDatf25 match, one per index, the bounds of the lblResf and
' LabelDatf arrays, which equal MAX_RESF and MAX_DATF.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmWallSRC
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Calling InitializeComponent first creates and lays out every control. Any setup that reads
    ''' or changes a control belongs after that call, since before it each control field is Nothing.
    ''' </summary>
    Public Sub New()

        ' この呼び出しは、 Windows フォーム デザイナで必要です。
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加してください。

    End Sub

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes sure the base form is disposed even if disposing the components
        ' container throws.
        Try
            ' When disposing is False the call comes from finalization, so managed objects such as
            ' the container are left alone. The components field is Nothing when the designer
            ' created nothing that needs it, and the check skips the call in that case.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Base disposal runs last, so the form's own handle and child controls are released
            ' after the container's components.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets handlers in other parts of the partial class attach with Handles clauses,
    ''' and Friend exposes these controls to the rest of the assembly.
    ''' </summary>
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents btnPrint As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnPreview As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnBefore As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnNext As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnClose As System.Windows.Forms.ToolStripButton
    Friend WithEvents PrintDocument1 As System.Drawing.Printing.PrintDocument
    Friend WithEvents PrintDialog1 As System.Windows.Forms.PrintDialog
    Friend WithEvents LabelCurData As System.Windows.Forms.Label
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents lblWarning As System.Windows.Forms.Label
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents cboTitle As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cboMode As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnCalc0 As System.Windows.Forms.Button
    Friend WithEvents PanelResult1 As System.Windows.Forms.Panel
    Friend WithEvents Label46 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents Label47 As System.Windows.Forms.Label
    Friend WithEvents Label45 As System.Windows.Forms.Label
    Friend WithEvents lblResf15 As System.Windows.Forms.Label
    Friend WithEvents Label51 As System.Windows.Forms.Label
    Friend WithEvents Label50 As System.Windows.Forms.Label
    Friend WithEvents Label49 As System.Windows.Forms.Label
    Friend WithEvents Label48 As System.Windows.Forms.Label
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents lblResf13 As System.Windows.Forms.Label
    Friend WithEvents lblResf12 As System.Windows.Forms.Label
    Friend WithEvents lblResf14 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents lblResf10 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label43 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents lblResf9 As System.Windows.Forms.Label
    Friend WithEvents lblResf3 As System.Windows.Forms.Label
    Friend WithEvents lblResf4 As System.Windows.Forms.Label
    Friend WithEvents lblResf2 As System.Windows.Forms.Label
    Friend WithEvents lblResf1 As System.Windows.Forms.Label
    Friend WithEvents lblResf0 As System.Windows.Forms.Label
    Friend WithEvents lblResf5 As System.Windows.Forms.Label
    Friend WithEvents lblResf6 As System.Windows.Forms.Label
    Friend WithEvents lblResf8 As System.Windows.Forms.Label
    Friend WithEvents lblResf7 As System.Windows.Forms.Label
    Friend WithEvents lblResf11 As System.Windows.Forms.Label
    Friend WithEvents Label44 As System.Windows.Forms.Label
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents PanelData1 As System.Windows.Forms.Panel
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label42 As System.Windows.Forms.Label
    Friend WithEvents LabelRinsetsu As System.Windows.Forms.Label
    Friend WithEvents LabelDatf25 As System.Windows.Forms.Label
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents LabelDatf14 As System.Windows.Forms.Label
    Friend WithEvents LabelDatf22 As System.Windows.Forms.Label
    Friend WithEvents LabelDatf23 As System.Windows.Forms.Label
    Friend WithEvents Label41 As System.Windows.Forms.Label
    Friend WithEvents Label52 As System.Windows.Forms.Label
    Friend WithEvents Label53 As System.Windows.Forms.Label
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents Label54 As System.Windows.Forms.Label
    Friend WithEvents LabelDatf9 As System.Windows.Forms.Label
    Friend WithEvents Label57 As System.Windows.Forms.Label
    Friend WithEvents LabelDatf11 As System.Windows.Forms.Label
    Friend WithEvents LabelDatf18 As System.Windows.Forms.Label
    Friend WithEvents LabelDatf13 As System.Windows.Forms.Label
    Friend WithEvents Label58 As System.Windows.Forms.Label
    Friend WithEvents LabelDatf12 As System.Windows.Forms.Label
    Friend WithEvents Label59 As System.Windows.Forms.Label
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents LabelDatf17 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label60 As System.Windows.Forms.Label
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents Label61 As System.Windows.Forms.Label
    Friend WithEvents LabelDatf10 As System.Windows.Forms.Label
    Friend WithEvents LabelDatf16 As System.Windows.Forms.Label
    Friend WithEvents LabelDatf20 As System.Windows.Forms.Label
    Friend WithEvents LabelBDL As System.Windows.Forms.Label
    Friend WithEvents Label62 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents LabelDatf15 As System.Windows.Forms.Label
    Friend WithEvents LabelDatf21 As System.Windows.Forms.Label
    ''' <summary>
    ''' txtDati is the only NumericUpDown on the form. Its Value is a Decimal, so storing it in an
    ''' Integer field needs a conversion.
    ''' </summary>
    Friend WithEvents txtDati As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label63 As System.Windows.Forms.Label
    Friend WithEvents LabelHashira As System.Windows.Forms.Label
    Friend WithEvents Label64 As System.Windows.Forms.Label
    Friend WithEvents cboBar1 As System.Windows.Forms.ComboBox
    Friend WithEvents LabelDatf24 As System.Windows.Forms.Label
    Friend WithEvents Label65 As System.Windows.Forms.Label
    Friend WithEvents LabelWari As System.Windows.Forms.Label
    Friend WithEvents Label66 As System.Windows.Forms.Label
    Friend WithEvents LabelDatf19 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label67 As System.Windows.Forms.Label
    Friend WithEvents LabelDatf3 As System.Windows.Forms.Label
    Friend WithEvents Label68 As System.Windows.Forms.Label
    Friend WithEvents LabelDatf7 As System.Windows.Forms.Label
    Friend WithEvents Label69 As System.Windows.Forms.Label
    Friend WithEvents LabelSh As System.Windows.Forms.Label
    Friend WithEvents LabelHPL As System.Windows.Forms.Label
    Friend WithEvents LabelDatf1 As System.Windows.Forms.Label
    Friend WithEvents LabelDatf2 As System.Windows.Forms.Label
    Friend WithEvents LabelDatf8 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents LabelL As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents LabelDatf0 As System.Windows.Forms.Label
    Friend WithEvents LabelDatf4 As System.Windows.Forms.Label
    Friend WithEvents LabelDatf5 As System.Windows.Forms.Label
    Friend WithEvents LabelDatf6 As System.Windows.Forms.Label
    Friend WithEvents LabelT As System.Windows.Forms.Label
    Friend WithEvents LabelQE As System.Windows.Forms.Label
    Friend WithEvents LabelBar As System.Windows.Forms.Label

    ''' <summary>
    ''' Visual Basic array bounds are upper indexes, so bar_ft(5, 2) holds 6 by 3 Singles, indexed 0
    ''' to 5 and 0 to 2. bar_m_c(5) uses the same 0 to 5 range as the first dimension.
    ''' </summary>
    Private bar_ft(5, 2) As Single
    ''' <summary>
    ''' bar_at, bar_d_c and gbar all have upper bound 21, so any index from 0 to 21 is valid in each
    ''' of the three arrays, which gives 22 entries apiece.
    ''' </summary>
    Private bar_at(21) As Single
    ''' <summary>
    ''' atf and kei share upper bound 17, giving 18 entries each, so each index holds one Single and
    ''' one String.
    ''' </summary>
    Private atf(17) As Single
    Private kei(17) As String
    Private bar_m_c(5) As String
    Private bar_d_c(21) As String
    Private gbar(21) As Integer
    Private import As Integer
    ''' <summary>
    ''' memb_index holds 5 entries (0 to 4), err_index holds 10 (0 to 9), and kei_mat further down
    ''' holds 11 (0 to 10). All of them start at zero, because Integer arrays default to zero.
    ''' </summary>
    Private memb_index(4) As Integer
    Private err_index(9) As Integer
    ''' <summary>
    ''' MAX_RESF and MAX_DATF equal the upper bounds of the lblResf and LabelDatf arrays, so a loop
    ''' from 0 to either constant visits every slot without going out of range.
    ''' </summary>
    Private Const MAX_RESF As Integer = 15
    Private Const MAX_DATF As Integer = 25
    ''' <summary>
    ''' Dnmax, Snmax and Rnmax equal the upper bounds of datf, dati and resf. Dnmax of 54 gives 55
    ''' Singles, Snmax of 34 gives 35 Integers, and Rnmax of 29 gives 30 Singles. If a constant
    ''' changes without its array being resized, or the reverse, any loop bounded by that constant
    ''' will fall out of step with the array.
    ''' </summary>
    Private Const Dnmax As Integer = 54
    Private Const Snmax As Integer = 34
    Private Const Rnmax As Integer = 29
    Private Const DATA_BYTE As Integer = 490
    ''' <summary>
    ''' The ! suffix on 0.25 makes the literal a Single, so it matches the declared type without a
    ''' conversion.
    ''' </summary>
    Private Const MIN_PW As Single = 0.25!
    ''' <summary>
    ''' datf starts as 55 zeros, dati as 35 zeros and resf as 30 zeros. title below stays Nothing
    ''' until it is assigned.
    ''' </summary>
    Private datf(54) As Single
    Private dati(34) As Integer
    Private resf(29) As Single
    Private title As String
    Private kei_mat(10) As Integer
    ''' <summary>
    ''' Both arrays begin filled with Nothing and hold no label until code stores the controls in
    ''' them. Slot n can then hold the label whose name ends in n, because the named sets run 0 to
    ''' 15 and 0 to 25, matching the array bounds.
    ''' </summary>
    Private lblResf(15) As System.Windows.Forms.Label
    Private LabelDatf(25) As System.Windows.Forms.Label

End Class
