' Defines the designer half of a Windows Forms window and the shared state it works on. The window
' has a toolbar for printing, previewing, moving back and forward and closing, a print document
' and print dialog, two link labels, and a result panel and a data panel filled with value and
' caption labels. It also has two combo boxes and a calculate button. The data-member region holds
' the fixed-size single, integer and string arrays that the rest of the class works on. Option
' Strict Off permits implicit narrowing conversions and late binding across the whole class.
Option Strict Off
Option Explicit On
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmPanelRC
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents on each control lets handler methods elsewhere in the class attach with Handles
    ''' clauses, so renaming a field here breaks those bindings.
    ''' </summary>
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents btnPrint As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnPreview As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnBefore As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnNext As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnClose As System.Windows.Forms.ToolStripButton
    ''' <summary>
    ''' The print document and print dialog are declared alongside the toolbar's print and preview
    ''' buttons, which would drive them.
    ''' </summary>
    Friend WithEvents PrintDocument1 As System.Drawing.Printing.PrintDocument
    Friend WithEvents PrintDialog1 As System.Windows.Forms.PrintDialog
    Friend WithEvents LinkSectionR As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkSectionL As System.Windows.Forms.LinkLabel
    ''' <summary>
    ''' The numbered lblResf labels sit beside caption labels, and their numeric suffixes 0 to 10
    ''' line up with the slots of the lblResf array below.
    ''' </summary>
    Friend WithEvents PanelResult As System.Windows.Forms.Panel
    Friend WithEvents lblResf10 As System.Windows.Forms.Label
    Friend WithEvents lblResf9 As System.Windows.Forms.Label
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents lblResf8 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents lblResf7 As System.Windows.Forms.Label
    Friend WithEvents Label46 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents lblResf6 As System.Windows.Forms.Label
    Friend WithEvents lblResf5 As System.Windows.Forms.Label
    Friend WithEvents lblResf4 As System.Windows.Forms.Label
    Friend WithEvents Label48 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents lblResf3 As System.Windows.Forms.Label
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents Label44 As System.Windows.Forms.Label
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents lblResf2 As System.Windows.Forms.Label
    Friend WithEvents lblResf1 As System.Windows.Forms.Label
    Friend WithEvents lblResf0 As System.Windows.Forms.Label
    Friend WithEvents Label43 As System.Windows.Forms.Label
    Friend WithEvents Label42 As System.Windows.Forms.Label
    Friend WithEvents Label49 As System.Windows.Forms.Label
    Friend WithEvents Label50 As System.Windows.Forms.Label
    Friend WithEvents Label47 As System.Windows.Forms.Label
    Friend WithEvents Label45 As System.Windows.Forms.Label
    Friend WithEvents Label41 As System.Windows.Forms.Label
    Friend WithEvents LabelCurData As System.Windows.Forms.Label
    Friend WithEvents Label39 As System.Windows.Forms.Label
    ''' <summary>
    ''' The LabelDatf labels numbered 0 to 24 match the 25 slots of the LabelDatf array, while the
    ''' lblDatf labels with letter suffixes stand outside that numbering.
    ''' </summary>
    Friend WithEvents PanelData As System.Windows.Forms.Panel
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents LabelDatf24 As System.Windows.Forms.Label
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents LabelDatf23 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents LabelDatf22 As System.Windows.Forms.Label
    Friend WithEvents lblDatfH As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents LabelDatf21 As System.Windows.Forms.Label
    Friend WithEvents LabelDatf14 As System.Windows.Forms.Label
    Friend WithEvents lblDatfLD As System.Windows.Forms.Label
    Friend WithEvents LabelDatf17 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents LabelDatf15 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents LabelDatf20 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents LabelDatf4 As System.Windows.Forms.Label
    Friend WithEvents LabelDatf16 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents lblDatfBC As System.Windows.Forms.Label
    Friend WithEvents LabelDatf12 As System.Windows.Forms.Label
    Friend WithEvents LabelDatf19 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents LabelDatf18 As System.Windows.Forms.Label
    Friend WithEvents LabelDatf11 As System.Windows.Forms.Label
    Friend WithEvents lblDatfDC As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents LabelDatf13 As System.Windows.Forms.Label
    Friend WithEvents lblDatfBG As System.Windows.Forms.Label
    Friend WithEvents LabelDatf10 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents lblDatfDG As System.Windows.Forms.Label
    Friend WithEvents lblDatfL As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents LabelDatf9 As System.Windows.Forms.Label
    Friend WithEvents LabelDatf0 As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents LabelDatf1 As System.Windows.Forms.Label
    Friend WithEvents LabelDatf8 As System.Windows.Forms.Label
    Friend WithEvents LabelDatf2 As System.Windows.Forms.Label
    Friend WithEvents LabelDatf7 As System.Windows.Forms.Label
    Friend WithEvents LabelDatf3 As System.Windows.Forms.Label
    Friend WithEvents LabelDatf6 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents LabelDatf5 As System.Windows.Forms.Label
    Friend WithEvents lblWarning As System.Windows.Forms.Label
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents cboTitle As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cboMode As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnCalc0 As System.Windows.Forms.Button

#Region "Constructor"

    ''' <summary>
    ''' Controls exist only after InitializeComponent runs, so any setup that touches them must come
    ''' after this call.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        'この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

    End Sub

#End Region

#Region "Data Members"

	''' <summary>
	''' VB array bounds are inclusive upper indices, so this is 6 by 3 elements and bar_m_c(5) has
	''' the same 6 rows.
	''' </summary>
	Dim bar_ft(5, 2) As Single
	''' <summary>
	''' bar_at, bar_d_c, gbar and ybar all use upper bound 21, giving 22 elements indexed 0 to 21.
	''' </summary>
	Dim bar_at(21) As Single
	''' <summary>
	''' In VB.NET the single As clause types both names, so bar_use and bar_use_s are both Integer,
	''' and the same holds for gbar and ybar below.
	''' </summary>
	Dim bar_use, bar_use_s As Integer
	Dim dt_s As Single
	Dim n_qd As Single
	Dim b_act As Integer
	Dim bar_m_c(5) As String
	Dim bar_d_c(21) As String
	Dim gbar(21), ybar(21) As Integer

	''' <summary>
	''' Upper bound 8 gives 9 rows, equal to MAX_TYPE, by 4 columns.
	''' </summary>
	Dim type_ind(8, 3) As Integer
	Dim import As Integer
	Dim memb_index(4) As Integer
	''' <summary>
	''' MAX_RESF is 10, so this gives indices 0 to 9; VB resolves the class constant even though it
	''' is declared further down.
	''' </summary>
	Dim err_index(MAX_RESF - 1) As Integer

	'-- 追加（1995.02.10)
	Const MAX_RESF As Integer = 10
	Const MAX_DATF As Integer = 24
	Const MAX_DATI As Integer = 19
	''' <summary>
	''' Writing 30 - 1 makes arrays declared with Dn, Sn or Rn hold exactly 30 elements, indices 0
	''' to 29.
	''' </summary>
	Const Dn As Integer = 30 - 1
	Const Sn As Integer = 30 - 1
	Const Rn As Integer = 30 - 1
	Const MAX_TYPE As Integer = 9
	''' <summary>
	''' BEAM_L, BEAM_R, COL_B and COL_T are the consecutive indices 0 to 3, all within memb_index,
	''' which has upper bound 4.
	''' </summary>
	Const BEAM_L As Integer = 0
	Const BEAM_R As Integer = 1
	Const COL_B As Integer = 2
	Const COL_T As Integer = 3
	Const DATA_BYTE As Integer = 380

	''' <summary>
	''' datf, dati and resf each have 30 slots, more than MAX_DATF, MAX_DATI or MAX_RESF need, so
	''' index checks must use the MAX constants rather than the array length.
	''' </summary>
	Dim datf(Dn) As Single
	Dim dati(Dn) As Integer
	Dim resf(Rn) As Single
	Dim title As String
	''' <summary>
	''' kei_mat uses upper bound MAX_RESF and so has 11 slots, one per lblResf label; err_index has
	''' only 10.
	''' </summary>
	Dim kei_mat(MAX_RESF) As Integer
	''' <summary>
	''' This array is declared but not filled here; until the class stores the lblResf0 to lblResf10
	''' controls in it, every slot is Nothing.
	''' </summary>
	Dim lblResf(MAX_RESF) As Label
	''' <summary>
	''' Upper bound MAX_DATF gives 25 slots, one for each LabelDatf0 to LabelDatf24, which stay
	''' Nothing until assigned.
	''' </summary>
	Dim LabelDatf(MAX_DATF) As Label

#End Region

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes sure the base form's Dispose runs even if disposing the component
        ' container throws.
        Try
            ' The container is released only on an explicit dispose; during finalization disposing
            ' is False, and managed objects are left alone.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
