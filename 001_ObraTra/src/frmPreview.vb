Option Strict On
Option Explicit On 

Imports System.Windows.Forms

''' <summary>
''' Print preview of a check form. The caller sets PrintPreviewControl1.Document; 印刷 returns OK
''' (the caller then prints), 閉じる returns Cancel.
''' </summary>
Public Class frmPreview

    Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    '前の頁を表示する
    Private Sub btnBefore_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnBefore.Click
        If PrintPreviewControl1.StartPage > 0 Then PrintPreviewControl1.StartPage -= 1
    End Sub

    '次の頁を表示する（最終頁を越える指定は、コントロールが最終頁に戻す）
    Private Sub btnNext_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnNext.Click
        PrintPreviewControl1.StartPage += 1
    End Sub

    'プレビューが文書に付けた印刷コントローラを外し、閉じた後の印刷を用紙へ出す（Mono は元に戻さない）
    Private Sub frmPreview_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        Dim doc As System.Drawing.Printing.PrintDocument = PrintPreviewControl1.Document
        If doc IsNot Nothing AndAlso doc.PrintController IsNot Nothing AndAlso doc.PrintController.IsPreview Then
            doc.PrintController = New System.Drawing.Printing.StandardPrintController
        End If
    End Sub

End Class
