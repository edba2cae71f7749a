''' <summary>
''' Display options of the file list: the default folder listed when the program starts. frmMain
''' fills the fields, calls SetData and, on OK, reads m_strDefaultExDir and m_bDefaultExDir back and
''' saves the folder to the registry value DefFolder. An empty folder is stored when the option is
''' off, which Load ignores at the next start.
''' </summary>
Public Class ViewOptDlg

    Public m_strDefaultExDir As String      '既定のファイル表示フォルダ名
    Public m_strExDir As String             '現在のファイル表示フォルダ名
    Public m_bDefaultExDir As Boolean       '起動時に既定のフォルダを表示する

    'メンバ変数の内容をコントロールに設定する
    Public Sub SetData()

        chkDefaultExDir.Checked = m_bDefaultExDir
        txtDefaultExDir.Text = m_strDefaultExDir
        ' Without a current folder there is nothing to take over.
        btnCurrent.Enabled = (m_strExDir <> "")

    End Sub

    Private Sub btnCurrent_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCurrent.Click

        txtDefaultExDir.Text = m_strExDir
        chkDefaultExDir.Checked = True

    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click

        m_bDefaultExDir = chkDefaultExDir.Checked
        If m_bDefaultExDir = True Then
            m_strDefaultExDir = txtDefaultExDir.Text
        Else
            m_strDefaultExDir = ""
        End If

    End Sub

End Class
