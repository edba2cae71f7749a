' Windows Forms window whose declared state is a large set of labels, one panel and two combo
' boxes, plus fixed-size Single and Integer buffers and two Label arrays whose upper bounds come
' from the constants below. The constructor calls InitializeComponent before anything else, and
' Dispose tears down the components container before handing off to the base Form. The numeric
' buffers, the title string and the index arrays are instance fields, so each open form keeps its
' own copies. Array bounds follow Visual Basic rules: the number in a declaration is the highest
' index, so each array holds one more element than that number.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmBaseS
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Try/Finally makes MyBase.Dispose run even if disposing the components container
        ' throws, so the base Form still releases its own resources.
        Try
            ' disposing is False on the finalizer path, where other managed objects may already be
            ' finalized, so the container is touched only on an explicit Dispose; the IsNot
            ' Nothing test covers a form that never created a container.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Passing the same disposing flag lets the base Form choose between full cleanup and
            ' finalizer-only cleanup.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets members of this partial class attach handlers to these controls with Handles
    ''' clauses; each field holds Nothing until it is assigned a control.
    ''' </summary>
    Friend WithEvents lblResf38 As System.Windows.Forms.Label
    Friend WithEvents LabelNd2 As System.Windows.Forms.Label
    Friend WithEvents LabelMd2 As System.Windows.Forms.Label
    Friend WithEvents lblResf12 As System.Windows.Forms.Label
    Friend WithEvents lblResf14 As System.Windows.Forms.Label
    Friend WithEvents lblResf13 As System.Windows.Forms.Label
    Friend WithEvents lblResf33 As System.Windows.Forms.Label
    Friend WithEvents lblResf15 As System.Windows.Forms.Label
    Friend WithEvents lblResf16 As System.Windows.Forms.Label
    Friend WithEvents lblResf17 As System.Windows.Forms.Label
    Friend WithEvents lblResf18 As System.Windows.Forms.Label
    Friend WithEvents lblResf23 As System.Windows.Forms.Label
    Friend WithEvents lblResf24 As System.Windows.Forms.Label
    Friend WithEvents LabelMa3 As System.Windows.Forms.Label
    Friend WithEvents lblResf22 As System.Windows.Forms.Label
    Friend WithEvents lblResf19 As System.Windows.Forms.Label
    Friend WithEvents LabelQd3 As System.Windows.Forms.Label
    Friend WithEvents lblResf21 As System.Windows.Forms.Label
    Friend WithEvents lblResf20 As System.Windows.Forms.Label
    Friend WithEvents LabelNd4 As System.Windows.Forms.Label
    Friend WithEvents lblResf25 As System.Windows.Forms.Label
    Friend WithEvents lblResf26 As System.Windows.Forms.Label
    Friend WithEvents lblResf27 As System.Windows.Forms.Label
    Friend WithEvents lblResf28 As System.Windows.Forms.Label
    Friend WithEvents Label78 As System.Windows.Forms.Label
    Friend WithEvents Label77 As System.Windows.Forms.Label
    Friend WithEvents Label63 As System.Windows.Forms.Label
    Friend WithEvents LabelCurData As System.Windows.Forms.Label
    Friend WithEvents Label62 As System.Windows.Forms.Label
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents Label61 As System.Windows.Forms.Label
    Friend WithEvents PanelData As System.Windows.Forms.Panel
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents LabelDatf35 As System.Windows.Forms.Label
    Friend WithEvents LabelDatf34 As System.Windows.Forms.Label
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents LabelDatf33 As System.Windows.Forms.Label
    Friend WithEvents LabelDatf32 As System.Windows.Forms.Label
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents LabelDatf31 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents LabelDatf30 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label59 As System.Windows.Forms.Label
    Friend WithEvents Label58 As System.Windows.Forms.Label
    Friend WithEvents Label57 As System.Windows.Forms.Label
    Friend WithEvents Label56 As System.Windows.Forms.Label
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents Label55 As System.Windows.Forms.Label
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents Label54 As System.Windows.Forms.Label
    Friend WithEvents LabelDatf29 As System.Windows.Forms.Label
    Friend WithEvents Label53 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents LabelDatf28 As System.Windows.Forms.Label
    Friend WithEvents Label51 As System.Windows.Forms.Label
    Friend WithEvents LabelDatf27 As System.Windows.Forms.Label
    Friend WithEvents LabelDatf16 As System.Windows.Forms.Label
    Friend WithEvents LabelDatf15 As System.Windows.Forms.Label
    Friend WithEvents LabelDatf14 As System.Windows.Forms.Label
    Friend WithEvents LabelDatf13 As System.Windows.Forms.Label
    Friend WithEvents LabelDatf26 As System.Windows.Forms.Label
    Friend WithEvents LabelDatf25 As System.Windows.Forms.Label
    Friend WithEvents LabelDatf12 As System.Windows.Forms.Label
    Friend WithEvents Label50 As System.Windows.Forms.Label
    Friend WithEvents LabelDatf10 As System.Windows.Forms.Label
    Friend WithEvents LabelDatf11 As System.Windows.Forms.Label
    Friend WithEvents LabelDatf8 As System.Windows.Forms.Label
    Friend WithEvents Label49 As System.Windows.Forms.Label
    Friend WithEvents LabelDatf7 As System.Windows.Forms.Label
    Friend WithEvents LabelDatf9 As System.Windows.Forms.Label
    Friend WithEvents Label48 As System.Windows.Forms.Label
    Friend WithEvents LabelDatf6 As System.Windows.Forms.Label
    Friend WithEvents Label47 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label46 As System.Windows.Forms.Label
    Friend WithEvents Label45 As System.Windows.Forms.Label
    Friend WithEvents Label44 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label43 As System.Windows.Forms.Label
    Friend WithEvents Label42 As System.Windows.Forms.Label
    Friend WithEvents LabelDatf24 As System.Windows.Forms.Label
    Friend WithEvents LabelDatf23 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents LabelShape2 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents LabelShape1 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents LabelDatf17 As System.Windows.Forms.Label
    Friend WithEvents LabelDatf3 As System.Windows.Forms.Label
    Friend WithEvents LabelDatf2 As System.Windows.Forms.Label
    Friend WithEvents LabelDatf1 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents LabelDatf22 As System.Windows.Forms.Label
    Friend WithEvents LabelDatf4 As System.Windows.Forms.Label
    Friend WithEvents LabelDatf18 As System.Windows.Forms.Label
    Friend WithEvents LabelDatf5 As System.Windows.Forms.Label
    Friend WithEvents LabelDatf19 As System.Windows.Forms.Label
    Friend WithEvents LabelDatf21 As System.Windows.Forms.Label
    Friend WithEvents LabelDatf20 As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents LabelDatf0 As System.Windows.Forms.Label
    Friend WithEvents Label60 As System.Windows.Forms.Label
    Friend WithEvents lblWarning As System.Windows.Forms.Label
    Friend WithEvents Label52 As System.Windows.Forms.Label
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label35 As System.Windows.Forms.Label
    ''' <summary>
    ''' cboTitle and cboMode are the only input controls declared here; every other control field is
    ''' a Label, apart from PanelData.
    ''' </summary>
    Friend WithEvents cboTitle As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cboMode As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label

    ''' <summary>
    ''' Upper bound of lblResf, so that array has 44 slots, indices 0 through 43.
    ''' </summary>
    Private Const MAX_RESF As Integer = 43
    ''' <summary>
    ''' Upper bound of LabelDatf, giving 36 slots, 0 through 35, the same count as the LabelDatf0 to
    ''' LabelDatf35 fields declared above.
    ''' </summary>
    Private Const MAX_DATF As Integer = 35
    ''' <summary>
    ''' Upper bound of datf1, giving 65 Single elements indexed 0 to 64.
    ''' </summary>
    Private Const Dn As Integer = 64
    ''' <summary>
    ''' dati is declared with the literal 14, equal to this value, so editing Sn alone does not
    ''' resize dati.
    ''' </summary>
    Private Const Sn As Integer = 14
    ''' <summary>
    ''' Upper bound of resf1, giving 60 Single elements, 0 to 59.
    ''' </summary>
    Private Const Rn As Integer = 59
    Private Const DATA_BYTE As Integer = &H270  '&H270  624 = 4*26*6 

    ''' <summary>
    ''' Visual Basic zero-initialises numeric arrays, so every element starts at 0.0; the size is
    ''' fixed per instance unless ReDim is used.
    ''' </summary>
    Dim datf1(Dn) As Single
    ''' <summary>
    ''' Fixed bound 7, so 8 Single elements indexed 0 to 7, independent of the constants above.
    ''' </summary>
    Dim datf2(7) As Single
    ''' <summary>
    ''' 15 Integer elements, 0 to 14, each starting at 0.
    ''' </summary>
    Dim dati(14) As Integer
    ''' <summary>
    ''' Indexing past 59 raises IndexOutOfRangeException, so loops over this array should stop at Rn
    ''' rather than at a separate hard-coded count.
    ''' </summary>
    Dim resf1(Rn) As Single

    ''' <summary>
    ''' Holds Nothing until assigned, so code reading it first must handle Nothing.
    ''' </summary>
    Dim title As String

    ''' <summary>
    ''' The array holds only references: its slots are Nothing until code stores Label instances in
    ''' them, and declaring it neither creates nor links any labels.
    ''' </summary>
    Dim lblResf(MAX_RESF) As Label
    ''' <summary>
    ''' As with lblResf, the slots start as Nothing; element n refers to field LabelDatfn only if
    ''' code assigns it that way.
    ''' </summary>
    Dim LabelDatf(MAX_DATF) As Label

    ''' <summary>
    ''' Integer field that starts at 0 for each new form.
    ''' </summary>
    Private import As Integer
    ''' <summary>
    ''' 5 Integer elements, indices 0 to 4, each starting at 0.
    ''' </summary>
    Private memb_index(4) As Integer
    ''' <summary>
    ''' 10 Integer elements, indices 0 to 9, each starting at 0.
    ''' </summary>
    Private err_index(9) As Integer

    ''' <summary>
    ''' Control fields and their Handles hookups are in place only after InitializeComponent
    ''' returns, so code that reads controls or fills the label arrays must come after that call.
    ''' </summary>
    Public Sub New()
        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。

    End Sub

End Class
