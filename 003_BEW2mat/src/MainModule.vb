Module MainModule

    Sub Main()
        Dim stat As Integer

        stat = set_env()
        If stat < 0 Then
            MsgBox("起動情報に誤りがあります (" & stat & ") ", MsgBoxStyle.Critical, "致命的エラー")
            System.Windows.Forms.Application.Exit()
            Exit Sub
        End If

        ' A calc_stat above 0 opens the selection window. Otherwise import_job runs a single import
        ' directly, using codes 0 (wall beam) and 1 (bearing wall), the same numbers that index
        ' DataFile.
        If calc_stat > 0 Then
            ' ウィンドウの生成
            System.Windows.Forms.Application.EnableVisualStyles()
            System.Windows.Forms.Application.DoEvents()
            System.Windows.Forms.Application.Run(New frmMain)
        Else
            If import_job = 0 Then
                frmMain.RunBeamWRC()
            ElseIf import_job = 1 Then
                frmMain.RunColWRC()
            Else

                MsgBox("起動情報に誤りがあります (-6)", MsgBoxStyle.Critical, "致命的エラー")
                System.Windows.Forms.Application.Exit()
                Exit Sub

            End If

        End If

    End Sub


End Module
