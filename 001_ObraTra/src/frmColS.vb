' Designer half of a Windows Forms form that declares its labels and button, integer bookkeeping
' arrays, size constants, and single-precision data and result arrays. The constructor builds the
' controls, and Dispose releases the component container before handing off to the base form. The
' arrays are sized from literal upper bounds that match the constants.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmColS
    Inherits System.Windows.Forms.Form

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer
    Friend WithEvents lblResf25 As System.Windows.Forms.Label
    Friend WithEvents LabelRamda As System.Windows.Forms.Label
    Friend WithEvents lblResf26 As System.Windows.Forms.Label
    Friend WithEvents lblResf27 As System.Windows.Forms.Label
    Friend WithEvents LabelFW As System.Windows.Forms.Label
    Friend WithEvents lblResf28 As System.Windows.Forms.Label
    Friend WithEvents btnCalc0 As System.Windows.Forms.Button
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents Label32 As System.Windows.Forms.Label

    ''' <summary>
    ''' VB array bounds are upper bounds, so datf_ind(19) holds 20 integers, indexed 0 to 19.
    ''' </summary>
    Private datf_ind(19) As Integer        '入力データの配列インデックス
    Private import As Integer              'インポートファイルに選択されていればTrue
    Private calc_opt1 As Integer = 1       '計算オプション
    Private nKanwa As Integer              '完了チェック
    Private memb_index(4) As Integer       '部材データの完了チェック配列
    Private err_index(9) As Integer        'エラー配列インデックス

    '定数宣言----------------------------------------------------------------------
    Private Const MAX_RESF As Integer = 44  '計算結果配列の最大
    Private Const MAX_DATF As Integer = 26  '入力データ配列の最大
    Private Const Dn As Integer = 40        'データファイル行数
    Private Const DnOld As Integer = 21     'DnOld以降は不使用セル（すべて未入力）
    Private Const Sn As Integer = 12        '断面数
    Private Const SnOld As Integer = 8      'SnOld以降は不使用セル
    Private Const Rn As Integer = 57        '結果数
    Private Const RnOld As Integer = 53     'RnOld以降は不使用
    Private Const DATA_BYTE As Integer = 760 'データファイル長さ

    '配列宣言----------------------------------------------------------------------
    Private datf1(40) As Single         'データファイル配列f1
    Private datf2(7) As Single          'データファイル配列f2
    Private dati(12) As Integer         'データファイル配列i
    ''' <summary>
    ''' The upper bound 57 here and on resf2 equals Rn.
    ''' </summary>
    Private resf1(57) As Single         '計算結果配列f1
    Private resf2(57) As Single         '計算結果配列f2
    Private opt(4) As Integer        '計算オプション配列
    Private resi(1) As Integer         '整数データ計算結果配列i
    Private title As String             'タイトル文字列
    ''' <summary>
    ''' lblResf's upper bound equals MAX_RESF (44) and LabelDatf's equals MAX_DATF (26).
    ''' </summary>
    Private lblResf(44) As Label        'ラベル配列-結果
    Private LabelDatf(26) As Label      'ラベル配列-入力データ

    ''' <summary>
    ''' InitializeComponent must run first, since the WithEvents control fields stay Nothing until
    ''' it does.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Finally makes the base Dispose run even if disposing the container throws.
        Try
            ' The container is disposed only on an explicit Dispose call and only when it exists.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
