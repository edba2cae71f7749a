' Declares a Windows Forms window and its fields, and its constructor builds the controls. The
' controls are a toolbar with print, preview, back, next and close buttons, a print document with
' its dialog, and labels, numeric inputs, combo boxes and a calculate button for input and result
' values. The class also declares fixed-size Single and Integer arrays for data, results, options
' and flags, sized by the constants below. Three further arrays hold control references so other
' code can reach them by index. The constructor must run InitializeComponent before any control
' field is touched.
Option Explicit On

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmColSRC
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes sure the base form's Dispose still runs if disposing the component
        ' container throws.
        Try
            ' When disposing is False the call comes from finalization, so the managed components
            ' are left alone. components is Nothing when the designer added no components.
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
    ''' WithEvents lets handler methods attach through Handles clauses. Each field stays Nothing
    ''' until InitializeComponent assigns it.
    ''' </summary>
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents btnPrint As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnPreview As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnBefore As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnNext As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnClose As System.Windows.Forms.ToolStripButton
    ''' <summary>
    ''' The print document and print dialog are non-visual components, separate from the toolbar
    ''' buttons that sit beside them.
    ''' </summary>
    Friend WithEvents PrintDocument1 As System.Drawing.Printing.PrintDocument
    Friend WithEvents PrintDialog1 As System.Windows.Forms.PrintDialog
    Friend WithEvents btnSection As System.Windows.Forms.Button
    Friend WithEvents LabelCurData As System.Windows.Forms.Label
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents PanelData As System.Windows.Forms.Panel
    Friend WithEvents LabelDatf33 As System.Windows.Forms.Label
    Friend WithEvents LabelDatf32 As System.Windows.Forms.Label
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents LinkShowBase As LinkLabel
    Friend WithEvents LabelBaseInfo As System.Windows.Forms.Label
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents LabelSteel2 As System.Windows.Forms.Label
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents LabelSteel1 As System.Windows.Forms.Label
    Friend WithEvents LabelSteel0 As System.Windows.Forms.Label
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents LabelDatf27 As System.Windows.Forms.Label
    Friend WithEvents LabelDatf26 As System.Windows.Forms.Label
    Friend WithEvents LabelDatf25 As System.Windows.Forms.Label
    Friend WithEvents LabelDatf24 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents LabelDatf23 As System.Windows.Forms.Label
    Friend WithEvents lblDatfQLD As System.Windows.Forms.Label
    Friend WithEvents lblDatfQLU As System.Windows.Forms.Label
    Friend WithEvents LabelDatf31 As System.Windows.Forms.Label
    Friend WithEvents LabelDatf30 As System.Windows.Forms.Label
    Friend WithEvents LabelDatf29 As System.Windows.Forms.Label
    Friend WithEvents LabelDatf28 As System.Windows.Forms.Label
    Friend WithEvents lblDatfMETD As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents lblDatfNL As System.Windows.Forms.Label
    Friend WithEvents lblDatfQL As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents cboBar1 As System.Windows.Forms.ComboBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents LabelDatf1 As System.Windows.Forms.Label
    Friend WithEvents lblDatfNE As System.Windows.Forms.Label
    Friend WithEvents LabelDatf17 As System.Windows.Forms.Label
    ''' <summary>
    ''' The txtDati controls are numeric up-down inputs. They can be gathered into the txtDati array
    ''' declared further down.
    ''' </summary>
    Friend WithEvents txtDati0 As System.Windows.Forms.NumericUpDown
    Friend WithEvents LabelDatf2 As System.Windows.Forms.Label
    Friend WithEvents txtDati6 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents cboBar2 As System.Windows.Forms.ComboBox
    Friend WithEvents txtDati1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents LabelDatf3 As System.Windows.Forms.Label
    Friend WithEvents txtDati4 As System.Windows.Forms.NumericUpDown
    Friend WithEvents txtDati5 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents lblDatfPos As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents LabelDatf0 As System.Windows.Forms.Label
    Friend WithEvents LabelDatf16 As System.Windows.Forms.Label
    Friend WithEvents lblResf22 As System.Windows.Forms.Label
    Friend WithEvents lblResf21 As System.Windows.Forms.Label
    Friend WithEvents lblResf16 As System.Windows.Forms.Label
    Friend WithEvents lblResf17 As System.Windows.Forms.Label
    Friend WithEvents lblResf12 As System.Windows.Forms.Label
    Friend WithEvents lblResf9 As System.Windows.Forms.Label
    Friend WithEvents lblResf3 As System.Windows.Forms.Label
    Friend WithEvents LabelQLR As System.Windows.Forms.Label
    Friend WithEvents LabelMSR1 As System.Windows.Forms.Label
    Friend WithEvents LabelMLR As System.Windows.Forms.Label
    Friend WithEvents lblResfKentei As System.Windows.Forms.Label
    Friend WithEvents LabelRQD As System.Windows.Forms.Label
    Friend WithEvents LabelMSU As System.Windows.Forms.Label
    Friend WithEvents LabelStr As System.Windows.Forms.Label
    Friend WithEvents LabelPosY As System.Windows.Forms.Label
    Friend WithEvents LabelMSR2 As System.Windows.Forms.Label
    Friend WithEvents lblPosX As System.Windows.Forms.Label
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
    Friend WithEvents lblResf38 As System.Windows.Forms.Label
    ''' <summary>
    ''' btnCalc0 is the only plain Button besides btnSection. The rest of the commands live on the
    ''' toolbar.
    ''' </summary>
    Friend WithEvents btnCalc0 As System.Windows.Forms.Button

    '******************************************************************
    '               変数設定
    '******************************************************************
    '*	ボルトデータ（テスト用）
    Dim bar_ft(5, 2) As Single
    ''' <summary>
    ''' A VB upper bound of 21 gives 22 slots, indices 0 through 21. bar_d_c, gbar and ybar use the
    ''' same bound and so have the same length.
    ''' </summary>
    Dim bar_at(21) As Single
    ''' <summary>
    ''' These scalars are private to the form and start at 0 until assigned.
    ''' </summary>
    Dim bar_use As Integer
    Dim bar_use_s As Integer
    Dim dt_s As Single
    Dim n_qd As Single
    Dim b_act As Integer

    ''' <summary>
    ''' Six entries, indices 0 to 5, the same count as the first dimension of bar_ft.
    ''' </summary>
    Dim bar_m_c(5) As String
    Dim bar_d_c(21) As String

    ''' <summary>
    ''' Holds 0 until assigned.
    ''' </summary>
    Dim import As Integer

    'put the related module level variavles here
    Dim gbar(21) As Integer
    Dim ybar(21) As Integer
    Dim memb_index(4) As Integer
    ''' <summary>
    ''' Both index arrays start filled with zeros: memb_index has 5 entries and err_index has 10.
    ''' </summary>
    Dim err_index(9) As Integer

    '結果ファイル アレー数の設定
    'データファイル serial access real array size
    'データファイル serial access integer array size
    Const MAX_DATI = 7

    ''' <summary>
    ''' These constants have no As clause, so each takes the Integer type of its literal. With Dn1 =
    ''' 15, dati11(Dn1 - 1) has exactly 15 slots, 0 to 14, while an array bounded by Sn1 = 7 gets 8
    ''' slots.
    ''' </summary>
    Const Dn1 = 15   'now version
    Const Sn1 = 7    'now version
    Const Sn1max = 13
    Const Sn2 = 5
    Const Optmax = 15
    'unit conversion
    ''' <summary>
    ''' Most results are scaled by these on exit: forces by UNT1, moments by UNT2. UNT1 also floors
    ''' Sqrt arguments in col_rma.
    ''' </summary>
    Const UNT1 As Single = 1 / 1000
    ''' <summary>
    ''' Both factors are stored as Single, so they are approximations of the decimal fractions. For
    ''' example, a moment of 250000 times UNT2 gives about 2.5, and a force of 4500 times UNT1 gives
    ''' about 4.5.
    ''' </summary>
    Const UNT2 As Single = 1 / 100000

    'データファイル
    Dim datf11(Dn1max) As Single
    Dim datf12(Dn1max) As Single
    ''' <summary>
    ''' The first dimension has two rows, indices 0 and 1. The second runs 0 to Sn1, which is 8
    ''' columns.
    ''' </summary>
    Dim datf2(1, Sn1) As Single

    '*****
    Dim dati11(Dn1 - 1) As Integer
    ''' <summary>
    ''' dati12 is sized like dati11, so the two can be read or copied index by index.
    ''' </summary>
    Dim dati12(Dn1 - 1) As Integer
    ''' <summary>
    ''' Sn2 = 5 gives 6 entries, and Optmax = 15 gives opt 16 entries.
    ''' </summary>
    Dim dati2(Sn2) As Integer
    Dim opt(Optmax) As Integer

    '結果ファイル
    Dim resf1(1, Rn) As Single
    ''' <summary>
    ''' resf2 has the same two-row shape as resf1, so a result index means the same column in both.
    ''' </summary>
    Dim resf2(1, Rn) As Single

    'ディフォルト flag
    Dim ud(1) As Integer
    ''' <summary>
    ''' title is Nothing, not an empty string, until something assigns it.
    ''' </summary>
    Dim title As String

    ''' <summary>
    ''' An upper bound of 10 gives 11 entries.
    ''' </summary>
    Dim kei_mat(10) As Integer
    ''' <summary>
    ''' Arrays of controls start with every element Nothing. Indexing into them before they are
    ''' filled with the designer's labels and inputs raises a NullReferenceException on member
    ''' access.
    ''' </summary>
    Dim lblResf(MAX_RESF) As Label
    Dim LabelDatf(MAX_DATF) As Label
    Dim txtDati(MAX_DATI) As NumericUpDown

    ''' <summary>
    ''' InitializeComponent creates and lays out every WithEvents control. Any code added here that
    ''' uses a control must come after that call, or the field will still be Nothing.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub
End Class
