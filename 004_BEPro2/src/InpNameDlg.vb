''' <summary>
''' Asks for one name: a file name without its extension (rename) or a new folder name. frmMain
''' sets the two prompt lines and the starting name, calls SetData and, on OK, reads m_Name.
''' </summary>
Public Class InpNameDlg

    Public m_Info1 As String                '説明（１行目）
    Public m_Info2 As String                '説明（２行目）
    Public m_Name As String                 '名前

    'メンバ変数の内容をコントロールに設定する
    Public Sub SetData()

        lblInfo1.Text = m_Info1
        lblInfo2.Text = m_Info2
        txtName.Text = m_Name

    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click

        m_Name = txtName.Text

    End Sub

End Class
