' Edits two four-part section shapes at once, the first held in svf1 and the second in svf2. On
' load, each shape is shown only when its first dimension is above 0.1; otherwise its box is
' emptied and disabled. On OK, each non-empty box is parsed and written back, and the form closes
' with DialogResult.OK.
Option Strict On
Option Explicit On 

Imports System.Windows.Forms

Public Class frmSectionCol
    Inherits System.Windows.Forms.Form

    Private Sub frmSectionCol_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim str1 As String
        If svf1(0) > 0.1 Then
            str1 = float_to_str(svf1(0), 0) & "*" & float_to_str(svf1(1), 0) & "*" & float_to_str(svf1(2), 0) & "*" & float_to_str(svf1(3), 0)
            txtShape0.Text = str1
            txtShape0.Enabled = True
        Else
            txtShape0.Text = ""
            txtShape0.Enabled = False
        End If

        If svf2(0) > 0.1 Then
            str1 = float_to_str(svf2(0), 0) & "*" & float_to_str(svf2(1), 0) & "*" & float_to_str(svf2(2), 0) & "*" & float_to_str(svf2(3), 0)
            txtShape1.Text = str1
            txtShape1.Enabled = True
        Else
            txtShape1.Text = ""
            txtShape1.Enabled = False
        End If

    End Sub

    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click

        Dim i As Integer, k As Integer
        Dim str1 As String, str2 As String, str3 As String
        Dim fwk(3) As Single, iwk As Integer
        Dim j As Integer, ikey As Integer

        ' At least one box must hold text. An empty box is skipped below, and its array keeps its
        ' earlier values.
        If Trim(txtShape0.Text) = "" And Trim(txtShape1.Text) = "" Then
            err_200("断面寸法の入力に誤りがあります", 0)
            Exit Sub
        End If

        For k = 0 To 1
            If k = 0 Then
                str1 = Trim(txtShape0.Text)
            Else
                str1 = Trim(txtShape1.Text)
            End If
            If str1 <> "" Then
                For j = 0 To 3 : fwk(j) = 0.0 : Next j
                iwk = 0
                For j = 0 To 3
                    get_sub_string(str1, "*", str2, str3, ikey)
                    fwk(j) = str_to_float(str2) : iwk = j : str1 = str3
                    If ikey < 0 Then Exit For
                Next j
                ' Exactly four "*"-separated pieces are accepted: iwk is 3 only then, and it
                ' becomes 4 when more text remains after the fourth piece.
                If ikey >= 0 Then iwk = 4
                If iwk <> 3 Then
                    err_200("断面寸法の入力に誤りがあります", 0)
                    Exit Sub
                End If
                ' svf1 is written before txtShape1 is checked, so an error in the second box exits
                ' with svf1 already updated.
                If k = 0 Then
                    For i = 0 To iwk : svf1(i) = fwk(i) : Next
                Else
                    For i = 0 To iwk : svf2(i) = fwk(i) : Next
                End If
            End If
        Next k

        Me.DialogResult = DialogResult.OK

    End Sub

End Class
