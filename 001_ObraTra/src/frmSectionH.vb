Option Strict On
Option Explicit On 

Imports System.Windows.Forms

''' <summary>
''' Dialog that edits a steel beam's two H-sections, the end in svf1 and the centre in svf2 (H, B,
''' tw, tf and an optional r, in mm), and the left and right joint lengths in svf3 (m).
''' </summary>
Public Class frmSectionH
    Inherits System.Windows.Forms.Form

    Private Sub frmSectionH_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        txtShape0.Text = shape_str(svf1)
        txtShape1.Text = shape_str(svf2)
        txtJoint0.Text = float_to_str(svf3(0), 0)
        txtJoint1.Text = float_to_str(svf3(1), 0)

    End Sub

    ''' <summary>
    ''' H * B * tw * tf, with r added only when it is above 0.001, as frmSection shows an H-section.
    ''' </summary>
    Private Function shape_str(ByVal sv() As Single) As String

        Dim str1 As String
        str1 = float_to_str(sv(0), 0) & "*" & float_to_str(sv(1), 0) & "*" & float_to_str(sv(2), 0) & "*" & float_to_str(sv(3), 0)
        If sv(4) > 0.001 Then str1 = str1 & "*" & float_to_str(sv(4), 0)
        Return str1

    End Function

    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click

        Dim i As Integer, k As Integer
        Dim str1 As String, str2 As String, str3 As String
        Dim fwk(1, 4) As Single
        Dim j As Integer, ikey As Integer, iwk As Integer

        str2 = "" : str3 = ""

        ' Both sections are read before anything is stored, so a refused entry leaves svf1 and
        ' svf2 as they were.
        For k = 0 To 1
            If k = 0 Then
                str1 = Trim(txtShape0.Text)
            Else
                str1 = Trim(txtShape1.Text)
            End If
            If str1 = "" Then
                err_200("断面寸法の入力に誤りがあります", 0)
                Exit Sub
            End If
            iwk = 0
            For j = 0 To 4
                get_sub_string(str1, "*", str2, str3, ikey)
                fwk(k, j) = str_to_float(str2) : iwk = j : str1 = str3
                If ikey < 0 Then Exit For
            Next j
            If ikey >= 0 Then iwk = 5
            ' iwk is the index of the last value read: 3 for H * B * tw * tf, 4 with r.
            If iwk <> 3 And iwk <> 4 Then
                err_200("断面寸法の入力に誤りがあります", 0)
                Exit Sub
            End If
        Next k

        ' All five slots are written, so a section entered without r gets r = 0.
        For i = 0 To 4
            svf1(i) = fwk(0, i)
            svf2(i) = fwk(1, i)
        Next i
        svf3(0) = str_to_float(Trim(txtJoint0.Text))
        svf3(1) = str_to_float(Trim(txtJoint1.Text))

        Me.DialogResult = DialogResult.OK

    End Sub

End Class
