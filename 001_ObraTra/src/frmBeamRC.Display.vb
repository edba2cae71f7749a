' Drives a windows form that shows one reinforced-concrete beam record at a time and lets the user
' edit, recalculate, browse, print and filter those records. The form reads and writes the shared
' arrays datf, dati, resf, opt and ud: beam_ref loads a record into them, beam_170 stores the
' edited record back, and beam_150 recomputes results from them. Each navigation step first copies
' the controls into dati (get_val), saves the current record, and only then loads another one and
' redraws it with show_dat, show_res and set_stat. The flag frm_act is set to 1 while the code
' fills or selects items in cboTitle, so that its change handler ignores those updates. The
' variable mode picks between browsing every record (0) and browsing only the records that have
' errors, which are listed in ng_index (1).
Option Strict Off
Option Explicit On

Partial Public Class frmBeamRC
	Inherits System.Windows.Forms.Form
	'  ModuleName 　：frmBeamRC
	'  Content 　　：梁の設計(RC)

	Private Sub frmBeamRC_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
		Dim a As Integer
		
		job_name = "梁の設計(RC)"
		Me.Text = job_name
		
		' The designer controls are collected into indexed arrays so that the display routines can
		' loop over them. Each slot is cleared at start so that no designer text stays visible
		' until a record is loaded.
		LabelDatf(0) = LabelDatf0
		LabelDatf(1) = LabelDatf1
		LabelDatf(2) = LabelDatf2
		LabelDatf(3) = LabelDatf3
		LabelDatf(4) = LabelDatf4
		LabelDatf(5) = LabelDatf5
		LabelDatf(6) = LabelDatf6
		LabelDatf(7) = LabelDatf7
		LabelDatf(8) = LabelDatf8
		LabelDatf(9) = LabelDatf9
		LabelDatf(Dn) = LabelDatf10
		LabelDatf(11) = LabelDatf11
		LabelDatf(12) = LabelDatf12
		LabelDatf(13) = LabelDatf13
		LabelDatf(14) = LabelDatf14
		LabelDatf(15) = LabelDatf15
		LabelDatf(16) = LabelDatf16
		LabelDatf(17) = LabelDatf17
		LabelDatf(18) = LabelDatf18
		LabelDatf(MAX_DATF) = LabelDatf19
		For a = 0 To MAX_DATF
			LabelDatf(a).Text = ""
		Next a
		
		txtDati(0) = txtDati0
		txtDati(1) = txtDati1
		txtDati(2) = txtDati2
		txtDati(3) = txtDati3
		txtDati(4) = txtDati4
		txtDati(5) = txtDati5
		txtDati(6) = txtDati6
		txtDati(7) = txtDati7
		txtDati(8) = txtDati8
		txtDati(9) = txtDati9
		txtDati(Dn) = txtDati10
		txtDati(11) = txtDati11
		txtDati(12) = txtDati12
		txtDati(13) = txtDati13
		txtDati(14) = txtDati14
		txtDati(15) = txtDati15
		txtDati(16) = txtDati16
		txtDati(17) = txtDati17
		
		lblResf(0) = lblResf0
		lblResf(1) = lblResf1
		lblResf(2) = lblResf2
		lblResf(3) = lblResf3
		lblResf(4) = lblResf4
		lblResf(5) = lblResf5
		lblResf(6) = lblResf6
		lblResf(7) = lblResf7
		lblResf(8) = lblResf8
		lblResf(9) = lblResf9
		lblResf(Dn) = lblResf10
		lblResf(11) = lblResf11
		lblResf(12) = lblResf12
		lblResf(13) = lblResf13
		lblResf(14) = lblResf14
		lblResf(15) = lblResf15
		lblResf(16) = lblResf16
		lblResf(17) = lblResf17
		lblResf(18) = lblResf18
		lblResf(19) = lblResf19
		lblResf(20) = lblResf20
		lblResf(Rn) = lblResf21
		lblResf(22) = lblResf22
		lblResf(23) = lblResf23
		lblResf(Snmax) = lblResf24
		lblResf(25) = lblResf25
		lblResf(26) = lblResf26
		lblResf(27) = lblResf27
		lblResf(28) = lblResf28
		lblResf(DnmaxOld) = lblResf29
		lblResf(30) = lblResf30
		lblResf(31) = lblResf31
		lblResf(32) = lblResf32
		lblResf(MAX_RESF) = lblResf33
		For a = 0 To MAX_RESF
			lblResf(a).Text = ""
			lblResf(a).ForeColor = System.Drawing.Color.Black
		Next a
		
		LabelTanbu(0) = LabelTanbu0
		LabelTanbu(1) = LabelTanbu1
		
		lblTanbu(0) = lblTanbu0
		lblTanbu(1) = lblTanbu1
		
		For a = 0 To 1
			LabelTanbu(a).Text = ""
			lblTanbu(a).Text = ""
		Next a
		
		mode = 0
		
		' ng_index is filled from position 1 upward in cboMode_SelectedIndexChanged, so counter +
		' 1 slots are enough even if every record fails.
		ReDim ng_index(counter + 1)
		For a = 0 To counter
			ng_index(a) = 0
		Next a
		
		' The item order must match the indexes stored in dati(18) and dati(19), which are
		' read and written as SelectedIndex. A nonzero bar_maru takes names from offset 11 of
		' bar_d_c.
		For a = 0 To Dn
			' When bar_maru is nonzero, the combo takes the same number of names starting at
			' bar_d_c(11) instead of bar_d_c(0).
			If bar_maru(1) = 0 Then
				cboBar1.Items.Add(bar_d_c(a))
			Else
				cboBar1.Items.Add(bar_d_c(11 + a))
			End If
			If bar_maru(2) = 0 Then
				cboBar2.Items.Add(bar_d_c(a))
			Else
				cboBar2.Items.Add(bar_d_c(11 + a))
			End If
		Next 
		
		' Extra bar names go only to cboBar2, after the standard ones, so a dati(19) index past
		' the standard list selects one of these entries.
		For a = 1 To hi_bar_list
			cboBar2.Items.Add(hi_bar_name(a))
		Next a
		
		cboMode.SelectedIndex = mode
		
		' In the snow case, the labels and results that do not apply are hidden, and the moment
		' and shear captions become MS and QS.
		If snow_case = 1 Then
			For a = 9 To 11
				LabelDatf(a).Visible = False
			Next 
			For a = 14 To 18
				LabelDatf(a).Visible = False
			Next 
			For a = 3 To 6
				lblResf(a).Visible = False
			Next 
			For a = Dn To 12
				lblResf(a).Visible = False
			Next 
			For a = 15 To 17
				lblResf(a).Visible = False
			Next 
			For a = Rn To 28
				lblResf(a).Visible = False
			Next 
			lblResfD1.Visible = False
			lblResfD2.Visible = False
			lblResfD3.Visible = False
			Me.Text = job_name & "：積雪時"
			
			lblDatfML.Text = "MS"
			lblDatfQL.Text = "QS"
			
			LabelMLR.Text = "MS"
			LabelQLR.Text = "QS"
			
		End If
		
		title_set()
		
		current = 1
		
		' This loads record 1 into the shared arrays before anything is drawn. The return value is
		' not checked here.
		a = beam_ref(datf, dati, resf, opt, ud, title, l_name, r_name, kei_mat, current, 0)
		
		show_dat()
		
		show_res()
		Call set_stat()
		
	End Sub
	
	''' <summary>
	''' Rebuilds the title list for the current mode. frm_act stays at 1 throughout, so clearing and
	''' adding items cannot start a save or load through cboTitle_SelectedIndexChanged.
	''' </summary>
	Private Sub title_set()
		
		Dim a, i As Integer
		Dim itemp As String
		
		frm_act = 1
		
		cboTitle.Items.Clear()
		
		If mode = 0 Then
			For i = 1 To counter
				' Titles are stored datsize apart. For example, record 3 is read from offset (3 -
				' 1) * datsize + 1 = 2 * datsize + 1.
				Call title_fil(itemp, 1, (i - 1) * datsize + 1)
				cboTitle.Items.Add(Trim(itemp))
			Next 
		Else
			For a = 1 To ng_count
				Call title_fil(itemp, 1, (ng_index(a) - 1) * datsize + 1)
				cboTitle.Items.Add(Trim(itemp))
			Next a
		End If
		
		frm_act = 0
		
	End Sub
	
	Private Sub show_dat()
		
		Dim itemp As String
		Dim cnt As Integer
		
		' The first six values are shown multiplied by 10 as whole numbers, so a stored 35 appears
		' as 350. The next nine are shown unscaled, and the last three go through num_out_32.
		' btnSection_Click reverses this same factor of 10.
		For cnt = 0 To 17
			If cnt < 6 Then
				itemp = Format(10 * datf(datf_ind(cnt)), "#####0")
			ElseIf cnt < 15 Then 
				itemp = Format(datf(datf_ind(cnt)), "#####0")
			Else
				Call num_out_32(datf(datf_ind(cnt)), itemp)
			End If
			LabelDatf(cnt).Text = itemp
			txtDati(cnt).Value = dati(cnt)
		Next 
		
		Call num_out_32(datf(37), itemp)
		LabelDatf(18).Text = itemp
		LabelDatf(MAX_DATF).Text = Format(datf(43), "##0.00")
		
		If opt(7) = 0 Then
			LabelMode.Text = "一般"
		Else
			LabelMode.Text = "片持梁"
		End If
		
		' Setting SelectedIndex here would otherwise trigger cboTitle_SelectedIndexChanged and
		' reload the record while it is still being shown.
		frm_act = 1
		LabelTanbu(0).Text = l_name
		LabelTanbu(1).Text = r_name
		cboBar1.SelectedIndex = dati(18)
		cboBar2.SelectedIndex = dati(19)
		cboTitle.SelectedIndex = current - 1
		frm_act = 0
		
		Call show_err()
		
	End Sub
	
	Private Sub show_err()
		
		Dim i, jtemp As Integer
		Dim itemp As String
		
		' Only the first nonzero entry of err_index(0..8) is reported, so the lower index takes
		' priority. For example, if entries 1 and 5 are both set, only the shear message is shown.
		jtemp = -1
		For i = 0 To 8
			If err_index(i) > 0 Then
				jtemp = i
				Exit For
			End If
		Next 
		
		Select Case jtemp
			
			Case -1
				itemp = "なし"
			Case 0
				itemp = "曲げ耐力が不足"
			Case 1
				itemp = "せん断耐力が不足"
			Case 2
				itemp = "pwが規定値以下"
			Case 3
				itemp = "長期曲げに対するptが規定値以下"
			Case 4
				itemp = "主筋径が規定以下"
			Case 5
				itemp = "ST間隔が規定値を超える"
			Case 6
				itemp = "長期たわみが1/250を超える"
			Case 7
				itemp = "引張鉄筋比が限界鉄筋比を超える"
			Case 8
				itemp = "付着応力度が許容応力度を超える"
		End Select
		lblWarning.Text = itemp
		
	End Sub
	
	Private Sub show_res()
		
		' Every result is first built as text in ltemp2, with a flag in iflg, and then written to
		' the labels in one pass. Flagged labels turn OrangeRed. Positions whose ud entry is
		' negative stay blank.
		Dim cnt, iflg(33) As Integer
		Dim ltemp, ltemp2(33) As String
		
		For cnt = 0 To MAX_RESF
			ltemp2(cnt) = ""
			iflg(cnt) = 0
		Next 
		
		For cnt = 0 To 2
			If ud(cnt) >= 0 Then
				ltemp2(cnt) = Format(10 * datf(cnt * Dn + 2), "####0")
			End If
		Next 
		For cnt = 0 To 2
			If ud(cnt) >= 0 Then
				Call num_out_22(resf(cnt * Rn + 6), ltemp2(cnt + 7)) ' 曲げ
				If resf(cnt * Rn + 6) > 1 Then iflg(cnt + 7) = 1
				
				' Shear is shown only for cnt 0 and 2. Integer division maps them to slots 13 and
				' 14, for example 13 + 2 \ 2 = 14.
				If cnt <> 1 Then
					Call num_out_22(resf(cnt * Rn + 12), ltemp2(13 + cnt \ 2)) ' せん断
					If resf(cnt * Rn + 12) > 1 Then iflg(13 + cnt \ 2) = 1
				End If
				
				Call num_out_22(resf(cnt * Rn + 9) * 100, ltemp2(cnt + 18)) 'pq%
				' The pw percentage is flagged when it falls below the value in datf(36). The
				' ratios on the surrounding lines are flagged when they exceed 1.
				If resf(cnt * Rn + 9) * 100 < datf(36) Then iflg(cnt + 18) = 1
				
				If cnt <> 1 And skip_tau = 0 Then
					ltemp2(cnt + Rn) = Format(resf(cnt * Rn + 20), "#####0.00") ' 付着応力度
					If resf(cnt * Rn + 20) > resf(67) Then iflg(cnt + Rn) = 1
				End If
			End If
		Next 
		If skip_tau = 0 Then
			For cnt = 0 To 1
				ltemp2(cnt + Snmax) = Format(resf(cnt + 68), "#####0.00") ' ジベル長さ
				' Each value here is flagged when it exceeds resf(67) / 1.5. The bond stresses
				' above are compared against resf(67) itself.
				If resf(cnt + 68) > resf(67) / 1.5 Then iflg(cnt + Snmax) = 1
			Next 
		End If
		' Capacities, ultimate, short-term and reinforcement ratios are filled in only when opt(7)
		' is 0, which show_dat labels as the general case. For the cantilever case these labels
		' stay blank.
		If opt(7) = 0 Then
			For cnt = 0 To 2
				If ud(cnt) >= 0 Then
					If cnt <> 1 Then
						ltemp2(cnt \ 2 + 3) = Format(t_to_kn(resf(cnt * Rn + ud(cnt))), "######")
						ltemp2(cnt \ 2 + 5) = Format(t_to_kn(resf(cnt * Rn + 19)), "######")
					End If
					
					Call num_out_22(resf(cnt * Rn + 7), ltemp2(cnt + Dn)) ' 終局
					If resf(cnt * Rn + 7) > 1 Then iflg(cnt + Dn) = 1
					
					Call num_out_22(resf(cnt * Rn + 8), ltemp2(cnt + 26)) ' 短期
					If resf(cnt * Rn + 8) > 1 Then iflg(cnt + 26) = 1
					
					Call num_out_22(resf(cnt * Rn + 13), ltemp2(cnt + 15)) ' 剪断補強
					If resf(cnt * Rn + 13) > 1 Then iflg(cnt + 15) = 1
				End If
			Next 
		End If
		' The value is shown only above 0.01, multiplied by 10. When resf(64) is also above 0.01,
		' it is followed by "(1/N)", where N is resf(64) rounded to an integer.
		If resf(63) > 0.01 Then
			Call num_out_41(10 * resf(63), ltemp)
			ltemp2(DnmaxOld) = ltemp
			If resf(64) > 0.01 Then
				ltemp2(DnmaxOld) = ltemp2(DnmaxOld) + " (1/" + CStr(CInt(resf(64))) + ")"
			End If
		End If
		
		Call num_out_22(resf(2) * 100, ltemp2(30)) ' 長期配筋比
		Call num_out_22(resf(Dnmax) * 100, ltemp2(31)) ' 短期配筋比
		' Limit ratios are shown and compared only when dati(Rn) is 1. A limit at or below 0.00001
		' is neither shown nor used for a flag.
		If dati(Rn) = 1 Then
			If resf(65) > 0.00001 Then
				Call num_out_22(resf(65) * 100, ltemp2(32))
				If resf(2) > resf(65) Then iflg(30) = 1
			End If
			If resf(66) > 0.00001 Then
				Call num_out_22(resf(66) * 100, ltemp2(MAX_RESF))
				If resf(Dnmax) > resf(66) Then iflg(31) = 1
			End If
		End If
		For cnt = 0 To MAX_RESF
			lblResf(cnt).Text = ltemp2(cnt)
			If iflg(cnt) = 0 Then
				lblResf(cnt).ForeColor = System.Drawing.Color.Black
			Else
				lblResf(cnt).ForeColor = System.Drawing.Color.OrangeRed
			End If
		Next 
		
		For cnt = 0 To 1
			lblTanbu(cnt).Text = LabelTanbu(cnt).Text & "端"
		Next 
		
		' When opt(9) is 1, boxes 12–17 keep what the user typed. When opt(9) is 2, boxes 6–17
		' keep it. All other boxes are refreshed from dati, which a calculation may have changed.
		For cnt = 0 To 17
			If cnt >= 12 And opt(9) > 0 Then
				
			ElseIf cnt >= 6 And opt(9) = 2 Then 
				
			Else
				txtDati(cnt).Value = dati(cnt)
			End If
		Next 
		
		Call show_err()
		
	End Sub
	
	''' <summary>
	''' In mode 1, both the end checks and the counter text use ng_count in place of counter.
	''' </summary>
	Private Sub set_stat()
		
		btnBefore.Enabled = True
		btnNext.Enabled = True
		
		If mode = 0 Then
			If current = 1 Then btnBefore.Enabled = False
			If current = counter Then btnNext.Enabled = False
			LabelCurData.Text = Format(current, "###0") & " / " & Format(counter, "###0")
			
		Else
			If current = 1 Then btnBefore.Enabled = False
			If current = ng_count Then btnNext.Enabled = False
			LabelCurData.Text = Format(current, "###0") & " / " & Format(ng_count, "###0")
			
		End If
		
	End Sub
	
	Private Sub get_val()
		
		Dim cnt As Integer
		
		For cnt = 0 To 17
			' CInt rounds each box value to an integer before it is stored in dati.
			dati(cnt) = CInt(txtDati(cnt).Value)
		Next 
		
		dati(18) = cboBar1.SelectedIndex
		dati(19) = cboBar2.SelectedIndex
		
	End Sub
	
	Private Sub show_before()
		
		Dim i_res As Integer
		
		Call get_val()
		' The edited record is saved first, and the neighbouring record is loaded only if the save
		' returns 1. current changes only after that load also returns 1.
		i_res = beam_170(datf, dati, resf, opt, ud, title, l_name, r_name, kei_mat, current)
		
		If i_res = 1 Then
			i_res = beam_ref(datf, dati, resf, opt, ud, title, l_name, r_name, kei_mat, current - 1, 0)
			If i_res = 1 Then
				current = current - 1
				
				Call show_dat()
				Call show_res()
				Call set_stat()
			End If
		End If
		
	End Sub
	
	Private Sub show_next()
		
		Dim i_res As Integer
		
		Call get_val()
		i_res = beam_170(datf, dati, resf, opt, ud, title, l_name, r_name, kei_mat, current)
		
		If i_res = 1 Then
			i_res = beam_ref(datf, dati, resf, opt, ud, title, l_name, r_name, kei_mat, current + 1, 0)
			If i_res = 1 Then
				current = current + 1
				
				Call show_dat()
				Call show_res()
				Call set_stat()
			End If
		End If
		
	End Sub
	
	Private Sub print_begin()
		
		Dim i_res As Integer
		
		' Fresh printer settings are created on every call. The current record is saved before
		' printing, and both print counters restart at 1.
		PrintDialog1.PrinterSettings = New System.Drawing.Printing.PrinterSettings
		If PrintDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
			
			Call get_val()
			i_res = beam_170(datf, dati, resf, opt, ud, title, l_name, r_name, kei_mat, current)
			
			pr_page_count = 1
			pr_data_count = 1
			
			PrintDocument1.PrinterSettings = PrintDialog1.PrinterSettings
			PrintDocument1.DocumentName = job_name
			PrintDocument1.Print()
		End If
		
	End Sub
	
	Private Sub preview_begin()
		
		Dim i_res As Integer
		Dim frmPre As New frmPreview
		
		Call get_val()
		i_res = beam_170(datf, dati, resf, opt, ud, title, l_name, r_name, kei_mat, current)
		
		pr_page_count = 1
		pr_data_count = 1
		
		PrintDocument1.DocumentName = job_name
		
		frmPre.PrintPreviewControl1.Document = PrintDocument1
		' If the preview dialog returns OK, print_begin shows the print dialog and saves the
		' record again.
		If frmPre.ShowDialog() = System.Windows.Forms.DialogResult.OK Then Call print_begin()
		frmPre.Dispose()
		
	End Sub
	
	Private Sub cboMode_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboMode.SelectedIndexChanged
		
		Dim i_cnt, j_cnt, i_res As Integer
		
		' The guard also stops the reentrant call caused by resetting SelectedIndex to 0 below,
		' because mode is still 0 at that point.
		If cboMode.SelectedIndex = mode Then Exit Sub
		
		Call get_val()
		i_res = beam_170(datf, dati, resf, opt, ud, title, l_name, r_name, kei_mat, current)
		
		If cboMode.SelectedIndex = 1 Then
			
			ng_count = 0
			
			' Every record is loaded in turn to count its errors. This overwrites the shared
			' arrays, which is why a record is loaded again afterwards.
			For i_cnt = 1 To counter
				Call beam_ref(datf, dati, resf, opt, ud, title, l_name, r_name, kei_mat, i_cnt, 0)
				j_cnt = 0
				For i_res = 0 To 9
					If err_index(i_res) > 0 Then
						j_cnt = j_cnt + 1
					End If
				Next 
				If j_cnt > 0 Then
					ng_count = ng_count + 1
					ng_index(ng_count) = i_cnt
				End If
			Next 
			
			' With no failing member, the combo returns to all members and the member shown is
			' read back.
			If ng_count = 0 Then
				MsgBox("NG部材はありません", MsgBoxStyle.Information, job_name)
				cboMode.SelectedIndex = 0
				i_res = beam_ref(datf, dati, resf, opt, ud, title, l_name, r_name, kei_mat, current, 0)
				Exit Sub
			End If
			
			mode = 1
			title_set()
		Else
			mode = 0
			title_set()
		End If
		
		current = 1
		i_res = beam_ref(datf, dati, resf, opt, ud, title, l_name, r_name, kei_mat, current, 0)
		
		Call show_dat()
		Call show_res()
		Call set_stat()
		
	End Sub
	
	Private Sub cboTitle_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboTitle.SelectedIndexChanged
		
		Dim i_num, i_res As Integer
		
		' Skips selection changes that the code itself makes while frm_act is 1.
		If frm_act = 1 Then Exit Sub
		
		Call get_val()
		i_res = beam_170(datf, dati, resf, opt, ud, title, l_name, r_name, kei_mat, current)
		
		i_num = cboTitle.SelectedIndex + 1
		
		i_res = beam_ref(datf, dati, resf, opt, ud, title, l_name, r_name, kei_mat, i_num, 0)
		If i_res = 1 Then
			current = i_num
			Call show_dat()
			Call show_res()
		Else
			' If the chosen record cannot be loaded, the list goes back to the record that is
			' still shown.
			cboTitle.SelectedIndex = current - 1
		End If
		Call set_stat()
		
	End Sub
	
	Private Sub btnCalc0_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCalc0.Click
		
		Dim i_res As Integer
		
		Call get_val()
		
		' The results are recalculated from the current inputs without saving, and they are
		' redrawn only when beam_150 returns 1.
		i_res = beam_150(datf, dati, resf, opt, ud, kei_mat)
		
		If i_res = 1 Then Call show_res()
		
	End Sub
	
	Private Sub btnCalc1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCalc1.Click
		
		Dim cnt, i_res As Integer
		
		Call get_val()
		
		For cnt = 0 To 17
			' Every input except indexes 4, 10 and 16 (where cnt Mod 6 = 4) is cleared before the
			' calculation. For example, 10 Mod 6 = 4, so index 10 is kept.
			If cnt Mod 6 <> 4 Then
				dati(cnt) = 0
			End If
		Next 
		
		i_res = beam_150(datf, dati, resf, opt, ud, kei_mat)
		
		If i_res = 1 Then Call show_res()
		
	End Sub
	
	Private Sub btnSection_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSection.Click
		
		Dim i, i_stat As Integer
		Dim frm As frmSection
		
		frm = New frmSection
		
		job_flg = 0
		
		' The dialog exchanges values scaled by 10, matching the scale used in show_dat.
		svf1(0) = 10 * datf(0)
		svf1(1) = 10 * datf(1)
		
		i_stat = frm.ShowDialog()
		
		If i_stat = System.Windows.Forms.DialogResult.OK Then
			
			For i = 0 To 5
				' On OK, svf1(0) goes to the even positions of datf_ind(0..5) and svf1(1) to the
				' odd ones, each scaled back by 0.1. Only the inputs are redrawn, not the results.
				datf(datf_ind(i)) = 0.1 * svf1(i Mod 2)
			Next 
			show_dat()
			
		End If
		
		frm.Dispose()
		
	End Sub
	
End Class
