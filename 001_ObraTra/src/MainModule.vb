''' <summary>
''' Startup entry point that checks the startup settings through set_env, then either shows frmMain
''' with a message loop or runs one frmMain routine picked by import_job without one.
''' </summary>
Module MainModule
	Sub Main()
		Dim stat As Integer
		stat = set_env()
		' A negative status from set_env stops startup; zero or above continues.
		If stat < 0 Then
			MsgBox("起動情報に誤りがあります (" & stat & ") ", MsgBoxStyle.Critical, "致命的エラー")
			Application.Exit()
			Exit Sub
		End If

		'通常モードならば，フォームから開始
		If calc_stat > 0 Then

			' Visual styles must be switched on before any form is created.
			Application.EnableVisualStyles()
			Application.DoEvents() 'ここで更新
			Application.Run(New frmMain)

		Else
			'BE6からの転送処理があればここで実行

			Select Case import_job
				' An import_job outside 0 to 11 matches no case, so Main just returns and nothing
				' runs.
				Case 0
					frmMain.RunBeamRC()
				Case 1
					frmMain.RunBeamS()
				Case 2
					frmMain.RunBeamSRC()
				Case 3
					frmMain.RunColRC()
				Case 4
					frmMain.RunColS()
				Case 5
					frmMain.RunColSRC()
				Case 6
					frmMain.RunWallRC()
				Case 7
					frmMain.RunWallSRC()
				Case 8
					frmMain.RunWallOpen()
				Case 9
					frmMain.RunPanelRC()
				Case 10
					frmMain.RunBrace()
				Case 11
					frmMain.RunBaseS()
			End Select
		End If
	End Sub
	
End Module
