' Declares the controls, working arrays and size constants of a Windows Forms dialog, as the
' designer-generated half of a partial class. Array bounds come from the private constants, so
' changing one constant resizes every array declared with it. The constructor builds the controls
' through InitializeComponent, and Dispose frees the component container before the base form
' cleans up.
Option Strict Off
Option Explicit On

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmColRC
    Inherits System.Windows.Forms.Form

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets event handlers bind to these controls through Handles clauses.
    ''' </summary>
    Friend WithEvents LabelQS As System.Windows.Forms.Label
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
    Friend WithEvents btnCalc0 As System.Windows.Forms.Button
    Friend WithEvents btnCalc1 As System.Windows.Forms.Button

#Region "変数宣言"
    ' 鉄筋情報の配列
    Private bar_ft(5, 2) As Single
    ''' <summary>
    ''' The upper bound Snmax - 1 gives exactly Snmax elements, so 22 elements indexed 0 to 21.
    ''' bar_d_c, gbar and ybar use the same bound.
    ''' </summary>
    Private bar_at(Snmax - 1) As Single
    Private bar_use As Integer
    Private bar_use_s As Integer
    Private dt_s As Single
    Private n_qd As Single
    Private b_act As Integer
    ''' <summary>
    ''' The bound of 5 gives six entries, matching the first dimension of bar_ft (0 to 5).
    ''' </summary>
    Private bar_m_c(5) As String
    Private bar_d_c(Snmax - 1) As String
    Private datf_ind(19) As Integer
    Private import As Integer
    Private gbar(Snmax - 1) As Integer
    Private ybar(Snmax - 1) As Integer
    Private memb_index(4) As Integer
    Private err_index(9) As Integer
#End Region

#Region "定数宣言"
    ''' <summary>
    ''' Visual Basic resolves class-level constants regardless of where they are declared, so the
    ''' arrays above can already use Snmax.
    ''' </summary>
    Private Const MAX_RESF As Integer = 41
    Private Const MAX_DATF As Integer = 33
    ' データの型宣言
    Private Const MAX_DATI As Integer = 7
    Private Const Dn As Integer = 14   '// Down_的なモノの総数
    Private Const Dnmax As Integer = 54  '// Down_的なモノの要素数(矢印行を含む)
    Private Const DnmaxOld As Integer = 27  '// Down_的なモノの要素数(矢印行なし)
    Private Const Sn As Integer = 6    '// Side_的なモノの総数
    Private Const Snmax As Integer = 22  '// Side_的なモノの要素数(矢印行を含む)
    Private Const SnmaxOld As Integer = 11  '// Side_的なモノの要素数(矢印行なし)
    Private Const Rn As Integer = 16   '// Rc_的なモノの総数(Rc_***の種類数)
    Private Const Rnmax As Integer = 41 '// Rc_的なモノの要素数(矢印行を含む)
    Private Const RnmaxOld As Integer = 31 '// Rc_的なモノの要素数(矢印行なし)
    Private Const DATA_BYTE As Integer = 958 '// 1ケースのデータサイズ
    Private Const UNT1 As Single = 0.001
    Private Const UNT2 As Single = 1.0E-05
#End Region

#Region "構造体宣言"
    ' Class（構造体置き換え）のグローバル変数を構造体みたいに宣言
    Private datf1(Dnmax) As Single, datf2(Dnmax) As Single
    ''' <summary>
    ''' An upper bound of 22 gives 23 elements per array.
    ''' </summary>
    Private dati1(22) As Integer, dati2(22) As Integer
    ''' <summary>
    ''' Rnmax as the upper bound gives 42 elements, indexed 0 to 41, the same size as lblResf.
    ''' </summary>
    Private resf1(Rnmax) As Single, resf2(Rnmax) As Single
    Private ud(1) As Integer
    Private title As String
    ''' <summary>
    ''' SnmaxOld - 1 gives 11 elements, indexed 0 to 10.
    ''' </summary>
    Private kei_mat(SnmaxOld - 1) As Integer

    ' ラベル配列
    Private lblResf(Rnmax) As System.Windows.Forms.Label
    ''' <summary>
    ''' MAX_DATF as the upper bound gives 34 labels, and MAX_DATI gives txtDati 8 entries.
    ''' </summary>
    Private LabelDatf(MAX_DATF) As System.Windows.Forms.Label
    Private txtDati(MAX_DATI) As System.Windows.Forms.NumericUpDown  '数値エディットテキストボックス版
#End Region

    ''' <summary>
    ''' The controls exist only after InitializeComponent runs, so form code must not use them
    ''' before this call.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally runs the base form's Dispose even if releasing the component container
        ' throws.
        Try
            ' disposing is False on the finalizer path, and then the managed container is left
            ' alone.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
