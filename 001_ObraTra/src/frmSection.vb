' Edits one section-size string for the shape chosen by the shared job_flg, reading from and
' writing back to the shared svf1 array. On load, the form joins the current svf1 values with "*"
' and shows them under a guide label for that shape. On OK, it splits the typed text on "*" and
' checks the piece count against the shape. It then copies the numbers into svf1 and returns
' DialogResult.OK. A count error shows err_200 and leaves the dialog open with svf1 unchanged.
Option Strict On
Option Explicit On 

Imports System.Windows.Forms

Public Class frmSection

    Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    'ジョブに合わせて、ラベルに記載する寸法入力メッセージを切り替える
    Private Sub frmSection_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        If job_flg = 0 Then
            LabelGuide.Text = "幅 * せい"
            LabelSection.Text = " ( 長方形 )"
            txtSection.Text = float_to_str(svf1(0), 0) & "*" & float_to_str(svf1(1), 0)

        ElseIf job_flg = 1 Then
            LabelGuide.Text = "X辺長 * Y辺長"
            LabelSection.Text = " ( 長方形 )"
            txtSection.Text = float_to_str(svf1(0), 0) & "*" & float_to_str(svf1(1), 0)

        ElseIf job_flg = 2 Then
            LabelGuide.Text = "直径"
            LabelSection.Text = " ( 円形 )"
            txtSection.Text = float_to_str(svf1(0), 0)

        ElseIf job_flg = 3 Then
            LabelGuide.Text = "H * B * tw * tf ( * r )"
            LabelSection.Text = " ( H形鋼 )"
            Dim str2 As String
            str2 = float_to_str(svf1(0), 0) & "*" & float_to_str(svf1(1), 0) & "*" & float_to_str(svf1(2), 0) & "*" & float_to_str(svf1(3), 0)
            ' The optional r is shown only when it is above 0.001, so a stored 0 comes back as a
            ' four-part string, which OK still accepts for H-steel.
            If svf1(4) > 0.001 Then str2 = str2 & "*" & float_to_str(svf1(4), 0)
            txtSection.Text = str2

        ElseIf job_flg = 4 Then
            LabelGuide.Text = "X辺長 * Y辺長 * 板厚 ( * r )"
            LabelSection.Text = " ( 角形鋼管 )"
            Dim str2 As String
            str2 = float_to_str(svf1(0), 0) & "*" & float_to_str(svf1(1), 0) & "*" & float_to_str(svf1(2), 0)
            If svf1(3) > 0.001 Then str2 = str2 & "*" & float_to_str(svf1(3), 0)
            txtSection.Text = str2

        ElseIf job_flg = 5 Then
            LabelGuide.Text = "直径 * 板厚"
            LabelSection.Text = " ( 円形鋼管 )"
            txtSection.Text = float_to_str(svf1(0), 0) & "*" & float_to_str(svf1(1), 0)

        End If

    End Sub

    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click

        Dim i As Integer, iwk As Integer
        Dim j As Integer
        Dim fwk() As Single = New Single(4) {}
        Dim str1 As String, str2 As String, str3 As String
        Dim flgErr As Integer

        str1 = "" : str2 = "" : str3 = ""

        str1 = Trim(txtSection.Text)
        If str1 = "" Then
            err_200("断面寸法の入力に誤りがあります", 0)
            Exit Sub
        End If

        For i = 0 To 4 : fwk(i) = 0.0 : Next i

        iwk = 0
        For i = 0 To 4
            get_sub_string(str1, "*", str2, str3, j)
            fwk(i) = str_to_float(str2)
            iwk = i : str1 = str3
            If j < 0 Then Exit For
        Next i
        If j >= 0 Then iwk = 5

        flgErr = 0
        ' Allowed last indexes are 1 (two pieces) for rectangles and round tubes, 0 for solid
        ' circles, 3 or 4 for H-steel and 2 or 3 for square tubes.
        If job_flg = 0 Or job_flg = 1 Then
            If iwk <> 1 Then flgErr = 1
        ElseIf job_flg = 2 Then
            If iwk <> 0 Then flgErr = 1
        ElseIf job_flg = 3 Then
            If iwk <> 3 And iwk <> 4 Then flgErr = 1
        ElseIf job_flg = 4 Then
            If iwk <> 2 And iwk <> 3 Then flgErr = 1
        ElseIf job_flg = 5 Then
            If iwk <> 1 Then flgErr = 1
        End If

        If flgErr = 1 Then
            err_200("断面寸法の入力に誤りがあります", 0)
            Exit Sub
        End If

        ' Only slots 0 to iwk are written, and later svf1 slots keep their earlier values,
        ' except that the optional r slot of H-steel or square tube is always written.
        If job_flg = 3 Then iwk = 4
        If job_flg = 4 Then iwk = 3
        For i = 0 To iwk
            svf1(i) = fwk(i)
        Next i

        ' Setting DialogResult closes the modal form; the error paths above return without setting
        ' it, so the dialog stays open for correction.
        Me.DialogResult = DialogResult.OK

    End Sub

End Class
