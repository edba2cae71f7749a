''' <summary>
''' Startup entry point that checks launch settings through set_env, then opens the frmMain menu
''' when calc_stat is positive, or otherwise runs one frmMain routine chosen by import_job. A
''' negative set_env result or an unknown import_job ends with an error box.
''' </summary>
Module MainModule

    Sub Main()
        Dim stat As Integer

        stat = set_env()
        If stat < 0 Then
            MsgBox("起動情報に誤りがあります (" & stat & ") ", MsgBoxStyle.Critical, "致命的エラー")
            System.Windows.Forms.Application.Exit()
            Exit Sub
        End If

        If calc_stat > 0 Then
            ' ウィンドウの生成
            System.Windows.Forms.Application.EnableVisualStyles()
            System.Windows.Forms.Application.DoEvents()
            System.Windows.Forms.Application.Run(New frmMain)
        Else
            ' Codes 1, 4 and 10 match the DataFile indexes each routine uses.
            If import_job = 1 Then
                frmMain.RunBeamS()
            ElseIf import_job = 4 Then
                frmMain.RunColS()
            ElseIf import_job = 10 Then
                frmMain.RunBrace()
            Else

                MsgBox("起動情報に誤りがあります (-6)", MsgBoxStyle.Critical, "致命的エラー")
                System.Windows.Forms.Application.Exit()
                Exit Sub

            End If

        End If

    End Sub


End Module
