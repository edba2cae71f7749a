' Checks a steel beam made of three members: a first span, a middle member and a second span.
' beam_150 validates the input and converts selected load entries with kn_to_t. It builds a
' parabolic moment diagram and evaluates it at the joints and span ends, then obtains allowable
' values from stl_fb. It fills resf with section properties, bending and shear ratios,
' combined-stress ratios and deflection. It then calls beam_151, beam_152 and beam_154 when their
' dati flags are set, and tallies ratios above 1.0 into the class-level err_index counters. It
' relies on class fields (snow_case, snow_opt1/2, stl_mat, blt_*), so set_young and stl_def must
' run first, and stl_mat must be set before each stl_fb call.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Partial Public Class frmBeamS
	Inherits System.Windows.Forms.Form
	
	
	'   Dn      :    定数データ数
	'   Sn      :    断面特性数
	'   Rn      :    結果数
	'
	Private Const RnOld As Integer = 55
	
	''' <summary>
	''' Returns 0 after reporting the first validation error through err_200/err_300/err_400,
	''' without computing anything else; returns 1 when the checks finish. The caller's opt array is
	''' modified when a member type is 4 (opt(5) is overwritten with opt(0)).
	''' </summary>
	Public Function beam_150(ByRef datf10() As Single, ByRef datf2(,) As Single, ByRef dati() As Integer, ByRef opt() As Integer, ByRef resf() As Single, ByRef resi() As Integer) As Integer
		Dim alfA, mo2 As Single
		Dim bh() As Single
		Dim bra, mo5 As Single
		Dim sfa, mo3 As Single
		Dim bh2() As Single
		Dim opm As Single
		Dim datf() As Single
		Dim Es, fb1 As Single
		Dim nErr As Integer
		Dim fs As Single
		Dim mp() As Single
		Dim i, j As Integer
		Dim ssf(,) As Single
		Dim qs0, qs1, qs2 As Single
		Dim jt, mtyp, snowj As Integer
		Dim ac3, qd1, qd2 As Single
		Dim isbh(1) As Integer
		Dim rku() As Single
		Dim sp(4) As Single
		Dim spo(4) As Single
		Dim wa, wb, wc, wd, we As Single
		Dim fb1c(1, 2) As Single
		Dim ma(4) As Single
		Dim sp2(4) As Single
		Dim sq(2) As Single
		
		ReDim bh(6)
		ReDim mp(1)
		ReDim ssf(1, 2)
		ReDim bh2(2)
		ReDim rku(8)
		ReDim datf(30)
		
		' err_index is shared with the caller, so its ten counters are reset on every call before
		' any check can increment them.
		For i = 0 To 9
			err_index(i) = 0
		Next i
		
		set_young(Es)
		stl_def()
		
		For i = 0 To Dn
			datf(i) = datf10(i)
		Next i
		For i = 6 To 12
			datf(i) = kn_to_t(datf(i))
		Next i
		For i = 24 To 28
			datf(i) = kn_to_t(datf(i))
		Next i
		datf(16) = kn_to_t(datf(16))
		datf(18) = kn_to_t(datf(18))
		datf(19) = kn_to_t(datf(19))
		
		' These bolt settings are stored in class fields that later helpers such as blt_r and
		' stl_fb read, so they must be assigned before any of those calls.
		blt_n = opt(1)
		htb_mat = opt(2)
		blt_p = opt(3)
		blt_d = opt(4)
		blt_h = datf(17)
		snowj = opt(6)
		nErr = 0
		'結果配列のクリア
		For i = 0 To Rn
			resf(i) = 0
		Next i
		' resi starts at -1 for each of its six slots; beam_rnk overwrites only the slots of
		' members whose type is 3 or less.
		For i = 0 To 5
			resi(i) = -1
		Next i
		
		'単純梁の断面寸法
		
		For i = 0 To 2
			' Members of types other than 3 and 5 need a nonzero entry in dati(i+3). Types 3 and 5
			' instead need their four dimensions in datf2 to be at least 0.001.
			If dati(i) <> 3 And dati(i) <> 5 Then
				If dati(i + 3) = 0 Then nErr = 1
			Else
				
				For j = 0 To 3
					If datf2(i, j) < 0.001F Then nErr = 2
				Next j
			End If
		Next i
		
		
		'単純梁の長さ
		If nErr = 0 Then
			If datf(0) < 0.001F Then
				nErr = 3
			ElseIf datf(1) + datf(2) > datf(0) And dati(0) <> 4 Then 
				nErr = 4
			ElseIf datf(13) < 0.001F Then 
				nErr = 5
			ElseIf (dati(0) = 4 Or dati(1) = 4 Or dati(2) = 4) And dati(0) + dati(1) + dati(2) <> 12 Then 
				nErr = 6
			End If
		End If
		If nErr > 0 Then
			If nErr = 1 Then
				err_200("部材を指定して下さい", 0)
			ElseIf nErr = 2 Then 
				err_300("部材サイズ")
			ElseIf nErr = 3 Then 
				err_300("部材長")
			ElseIf nErr = 4 Then 
				err_400("部材長", "継手長")
			ElseIf nErr = 5 Then 
				err_300("溶接の有効強度")
			ElseIf nErr = 6 Then 
				err_200("部材種別の混用はできません", 0)
			End If
			beam_150 = 0
			Exit Function
		End If
		
		' 1.2  単純梁の曲げ応力図の作成
		'  Mo = a*y*y + b*y + c
		
		alfA = (2.0 * (datf(8) - datf(6)) + 4.0 * (datf(7) + datf(6))) / datf(0) / datf(0)
		bra = (-4.0 * datf(7) - 3.0 * datf(6) - datf(8)) / datf(0)
		sfa = datf(6)
		ac3 = datf(16)
		
		resf(0) = datf(6)
		resf(2) = -datf(7)
		resf(4) = datf(8)
		resf(5) = datf(9)
		resf(8) = datf(10)
		resf(9) = datf(6) + datf(9)
		resf(12) = datf(8) + datf(10)
		
		resf(13) = datf(11)
		resf(16) = datf(12)
		
		resf(17) = datf(11) + ac3
		resf(MaxHogo) = datf(12) + ac3
		
		'雪荷重を考慮時の処理
		If snow_case = 0 Then
			If dati(MAX_DATF) = 2 Then
				
				' Under snow_case 0 with option 2, each load term is reduced by its snow component
				' scaled by the difference of the two snow options. The combined end values are
				' then rebuilt from those reduced terms.
				Dim ssf1 As Single = snow_opt1 - snow_opt2
				qs0 = datf(6) - ssf1 * datf(24)
				qs1 = datf(7) - ssf1 * datf(25)
				qs2 = datf(8) - ssf1 * datf(26)
				
				mo2 = (2.0 * (qs2 - qs0) + 4.0 * (qs1 + qs0)) / datf(0) / datf(0)
				mo5 = (-4.0 * qs1 - 3.0 * qs0 - qs2) / datf(0)
				mo3 = qs0
				
				qd1 = datf(11) - ssf1 * datf(27)
				qd2 = datf(12) - ssf1 * datf(28)
				resf(9) = qs0 + datf(9)
				resf(12) = qs2 + datf(10)
				resf(17) = qd1 + ac3
				resf(MaxHogo) = qd2 + ac3
				
				
			End If
		End If
		
		'  継手位置での断面
		If datf(1) > 0.001F Then
			' dati(12)=0 evaluates the parabola at the joint. The other modes interpolate linearly
			' from one end: with dati(12)=1, L=6 and a joint at 1.5,
			' resf(1)=resf(0)·4.5/6=0.75·resf(0).
			If dati(12) = 0 Then
				wa = datf(1)                      '位置y
				resf(1) = alfA * wa * wa + bra * wa + sfa    '位置 y での応力
				resf(6) = resf(5) - ac3 * wa
				resf(10) = System.Math.Abs(resf(1)) + resf(6)
				resf(14) = System.Math.Abs(resf(13) - wa * (datf(11) + datf(12)) / datf(0))
				resf(18) = resf(14) + ac3
				
				'雪荷重
				If snow_case = 0 Then
					If dati(MAX_DATF) = 2 Then
						resf(10) = System.Math.Abs(mo2 * wa * wa + mo5 * wa + mo3) + resf(6)
						resf(18) = System.Math.Abs(qd1 - wa * (qd1 + qd2) / datf(0)) + ac3
					End If
				End If
			ElseIf dati(12) = 1 Then 
				resf(1) = resf(0) * (datf(0) - datf(1)) / datf(0)
				resf(14) = System.Math.Abs(resf(13)) * (datf(0) - datf(1)) / datf(0)
			Else
				resf(1) = resf(4) * datf(1) / datf(0)
				resf(14) = System.Math.Abs(resf(16)) * datf(1) / datf(0)
			End If
		End If
		If datf(2) > 0.001F Then
			If dati(12) = 0 Then
				wa = datf(0) - datf(2)
				resf(3) = alfA * wa * wa + bra * wa + sfa
				resf(7) = resf(8) - ac3 * datf(2)
				resf(11) = System.Math.Abs(resf(3)) + resf(7)
				resf(Sn) = System.Math.Abs(resf(16) - datf(2) * (datf(11) + datf(12)) / datf(0))
				resf(19) = resf(Sn) + ac3
				
				If snow_case = 0 Then
					If dati(MAX_DATF) = 2 Then
						resf(11) = System.Math.Abs(mo2 * wa * wa + mo5 * wa + mo3) + resf(7)
						resf(19) = System.Math.Abs(qd2 - datf(2) * (qd1 + qd2) / datf(0)) + ac3
					End If
				End If
			ElseIf dati(12) = 1 Then 
				resf(3) = resf(0) * datf(2) / datf(0)
				resf(Sn) = System.Math.Abs(resf(13)) * datf(2) / datf(0)
			Else
				resf(3) = resf(4) * (datf(0) - datf(2)) / datf(0)
				resf(Sn) = System.Math.Abs(resf(16)) * (datf(0) - datf(2)) / datf(0)
			End If
		End If
		
		'  部材、規格等の決定
		For i = 0 To 1
			For j = 0 To 2
				fb1c(i, j) = 0.0
				ssf(i, j) = 0.0
			Next j
		Next i
		
		' 第1スパン
		If datf(3) > 0.001F Then
			' wb is the ratio of the inner-point moment to the end moment, inverted when it
			' exceeds 1 so that |wb|≤1. For wb=0, fb1c is 1.75; for wb=1 it is 1.0; for wb=-1 it
			' is 3.1 before the clamp below.
			wa = datf(3)
			wa = alfA * wa * wa + bra * wa + sfa
			If System.Math.Abs(resf(0)) < 0.001F Then
				wb = 0.0
			Else
				wb = wa / resf(0)
				If System.Math.Abs(wb) > 1.0 Then wb = 1.0 / wb
			End If
			fb1c(0, 0) = 1.75 - 1.05 * wb + 0.3 * wb * wb
			ssf(0, 0) = wb
			wa = wa + resf(5) - ac3 * datf(3)
			If System.Math.Abs(resf(9)) < 0.001F Then
				wb = 0.0
			Else
				wb = wa / resf(9)
				If System.Math.Abs(wb) > 1.0 Then wb = 1.0 / wb
			End If
			
			fb1c(1, 0) = 1.75 - 1.05 * wb + 0.3 * wb * wb
			ssf(1, 0) = wb
		End If
		'第2スパン
		If datf(5) > 0.001F Then
			wa = datf(0) - datf(5)
			wa = alfA * wa * wa + bra * wa + sfa
			If System.Math.Abs(resf(4)) < 0.001F Then
				wb = 0.0
			Else
				wb = wa / resf(4)
				If System.Math.Abs(wb) > 1.0 Then wb = 1.0 / wb
			End If
			fb1c(0, 2) = 1.75 - 1.05 * wb + 0.3 * wb * wb
			ssf(0, 2) = wb
			wa = wa + resf(8) - ac3 * datf(5)
			If System.Math.Abs(resf(12)) < 0.001F Then
				wb = 0.0
			Else
				wb = wa / resf(12)
				If System.Math.Abs(wb) > 1.0 Then wb = 1.0 / wb
			End If
			
			fb1c(1, 2) = 1.75 - 1.05 * wb + 0.3 * wb * wb
			ssf(1, 2) = wb
		End If
		
		' Clamps every coefficient to the range 1.0 to 2.3, so the -1 case above becomes 2.3.
		' Spans whose length is not above 0.001 keep 0 and are raised to 1.0.
		For i = 0 To 1
			For j = 0 To 2
				If fb1c(i, j) > 2.3 Then
					fb1c(i, j) = 2.3
				ElseIf fb1c(i, j) < 1.0 Then 
					fb1c(i, j) = 1.0
				End If
			Next j
		Next i
		
		For i = 0 To 4
			ma(i) = 0
		Next i
		opm = 0.0
		
		' For each member, bh is filled from sp by bh_ai or hp_ai, depending on the type.
		' Allowable values come from stl_fb at the member's length scaled by 100. The section
		' modulus goes to resf(43+2i), and the web area goes to ma(2i).
		For i = 0 To 2
			If dati(i) <= 3 Then
				mtyp = dati(i)
			ElseIf dati(i) = 4 Then 
				mtyp = MAX_DATF
				opt(5) = opt(0)
			Else
				mtyp = 0
			End If
			
			If dati(i) = 3 Then
				For j = 0 To 3
					sp(j) = datf2(i, j)
				Next j
				bh_ai(sp, bh)
			ElseIf dati(i) = 5 Then 
				For j = 0 To 4
					sp(j) = datf2(i, j)
				Next j
				hp_ai(sp, bh)
			End If
			' The middle member uses the material in opt(5) and the end members use opt(0). spo
			' keeps the middle member's dimensions for beam_152.
			If i <> 1 Then
				stl_mat = opt(0)
			Else
				stl_mat = opt(5)
				For j = 0 To 4
					spo(j) = sp(j)
				Next j
			End If
			stl_fb(mtyp, sp, bh, 100.0 * datf(3 + i), 0.0, fb1c(0, i), fb1, ssf(0, i))
			resf(38 + i) = fb1
			If (i <> 1) Or (mtyp > 3) Then
				stl_fb(mtyp, sp, bh, 100.0 * datf(3 + i), 0.0, fb1c(1, i), fb1, ssf(1, i))
				resf(41 + i / 2) = 1.5 * fb1
			ElseIf opt(0) = opt(5) Then 
				' With one material throughout, the middle section is also rated at both end-span
				' lengths. resf(38) and resf(41) keep the smaller of the values.
				stl_fb(mtyp, sp, bh, 100.0 * datf(3), 0.0, fb1c(0, 0), wa, ssf(0, 0))
				stl_fb(mtyp, sp, bh, 100.0 * datf(3), 0.0, fb1c(1, 0), wb, ssf(1, 0))
				If resf(38) > wa Then resf(38) = wa
				If resf(41) > 1.5 * wb Then resf(41) = 1.5 * wb
				stl_fb(mtyp, sp, bh, 100.0 * datf(5), 0.0, fb1c(0, 2), wa, ssf(0, 2))
				stl_fb(mtyp, sp, bh, 100.0 * datf(5), 0.0, fb1c(1, 2), wb, ssf(1, 2))
			End If
			If i = 2 And mtyp <= 3 And (opt(0) = opt(5)) Then
				If resf(40) > wa Then resf(40) = wa
				If resf(42) > 1.5 * wb Then resf(42) = 1.5 * wb
			ElseIf i = 1 Then 
				For j = 0 To 4
					sp2(j) = sp(j)
				Next j
			End If
			If mtyp <= 3 Then
				If (dati(9) > 0) Then
					wa = 0.1 * sp(0)
					wb = 0.1 * (sp(0) - 2.0 * sp(3))
					wc = 0.1 * sp(1)                       '  幅
					wd = wc * (wa * wa * wa - wb * wb * wb) / 12.0
					bh(3) = 2.0 * wd / wa
				ElseIf i <> 1 Then 
					' When datf(14) is below 0.999, part of the web's contribution, scaled by
					' (1-datf(14)), is subtracted from the section modulus of the end members.
					If snowj = 0 And datf(14) < 0.999 Then
						
						wa = 0.1 * (sp(0) - 2.0 * sp(3))
						wb = 0.1 * (1.0 - datf(14)) * sp(2)
						bh(3) = bh(3) - wb * wa * wa / 6.0
						
					ElseIf snowj = 1 Then 
						wa = 0.1 * sp(0)
						wb = 0.1 * (sp(0) - 2.0 * sp(3))
						wc = 0.1 * sp(1)                       '  幅
						wd = wc * (wa * wa * wa - wb * wb * wb) / 12.0
						wb = wb - 7
						If wb > 0.0 Then
							wc = 0.1 * sp(2) * wb * wb * wb / 12.0
							wd = wd + 0.1 * sp(2) * wb * wb * wb / 12.0
						End If
						bh(3) = 2.0 * wd / wa
					End If
				End If
				' Web thickness times clear web depth (overall depth minus both flanges), scaled
				' by 0.01.
				ma(2 * i) = 0.01 * sp(2) * (sp(0) - 2.0 * sp(3))
				beam_rnk(sp, mp, isbh)
				For j = 0 To 1
					resf(48 + 2 * i + j) = mp(j)
					resi(2 * i + j) = isbh(j)
				Next j
			Else
				ma(2 * i) = 0.02 * sp(0) * sp(3)
			End If
			If mtyp <= 3 Then
				resf(43 + 2 * i) = bh(3)
			Else
				resf(43 + 2 * i) = 2.0 * bh(3)
			End If
			
			If i = 1 Then
				If (System.Math.Abs(datf(18)) + System.Math.Abs(datf(19))) > 0.001 Then
					If dati(i) <> 4 Then
						wa = 100.0 * datf(0)
						If datf(MaxHogo) > 0.001 Then
							wb = 100.0 * datf(MaxHogo)
						Else
							wb = wa
						End If
						'材軸強度(H形鋼)
						stl_fc1(mtyp, bh, sp(3), wa, wb, wc, sq)
						resf(60) = wc
					End If
				End If
				If dati(i) <> 4 Then
					bh2(0) = bh(0)
					bh2(1) = bh(1)
					bh2(2) = bh(0)
				Else
					bh2(0) = 2.0 * bh(0)
					bh2(1) = 2.0 * bh(1)
					bh2(2) = 2.0 * bh(0)
				End If
				' opm is the middle member's depth divided by 1000 times the length; it later
				' gates the deflection check.
				opm = sp(0) / (1000.0 * datf(0))
				
			End If
		Next i
		
		
		
		'断面係数の計算
		sq(0) = 0.0
		sq(1) = 0.0
		we = datf(Sn)
		
		' we becomes the fraction of web depth left after jt holes. For example, a depth of 500
		' with jt=4 and a hole width of 22 gives (500-88)/500 = 0.824. The result is used only
		' when it is positive.
		If dati(Sn) = 1 Then
			wa = sp2(0) - 2.0 * sp2(3)                      'ウェブのせい
			jt = opt(8)
			If opt(10) > 1 Then jt = jt \ 2
			wb = 10.0 * blt_r(opt(9)) + blt_h
			wc = (wa - jt * wb) / wa
			
			If (wc > 0.0) Then we = wc
		End If
		
		If dati(0) <= 3 Or dati(0) = 5 Then
			wc = resf(45)
			wd = ma(2)
			If (dati(10) = 0) Then
				wa = 10.0 * blt_r(blt_d) + blt_h
				If (dati(Sn) = 0) Then
					' Hole-count factor by flange width: below 300 gives 2, above 300 gives 4, and
					' exactly 300 (within 0.001) gives 2.75.
					If sp2(1) < 299.999 Then
						wa = 2.0 * wa
					ElseIf sp2(1) > 300.001 Then 
						wa = 4.0 * wa
					Else
						wa = 2.75 * wa
					End If
				Else
					If opt(7) < 2 Then
						wa = 2.0 * wa
					ElseIf opt(7) = 2 Then 
						wa = 4.0 * wa
					Else
						wa = 2.75 * wa
					End If
				End If
				' Deducts the flange holes from the middle section's modulus, using the distance
				' between flange centres.
				wc = wc - 0.001 * wa * sp2(3) * (sp2(0) - sp2(3))
				'        フランジボルト孔
				sq(0) = 0.002 * wa * sp2(3)
			End If
			If dati(9) = 0 Then
				If we < 0.999 Then
					wa = 0.1 * (sp2(0) - 2.0 * sp2(3))
					wb = 0.1 * (1.0 - we) * sp2(2)
					wc = wc - wb * wa * wa / 6.0
				End If
			End If
			If we < 0.999 Then
				wa = 0.1 * (sp2(0) - 2.0 * sp2(3))
				wb = 0.1 * (1.0 - we) * sp2(2)
				wd = wd - wb * wa
				sq(1) = wa * 0.1 * sp2(2) * (1.0 - we)
			End If
			If datf(1) > 0.001F Then
				resf(44) = wc
				ma(1) = wd
			End If
			If datf(2) > 0.001F Then
				resf(46) = wc
				ma(3) = wd
			End If
			' Reduces the middle member's area entry by the flange and web hole areas when either
			' joint exists.
			If datf(1) + datf(2) > 0.001F Then bh2(2) = bh2(2) - sq(0) - sq(1)
		End If
		
		' Bending ratio = |100·moment / section modulus / allowable|. For odd indices (joint
		' sections), the end-member allowable is rescaled by the strength ratio
		' stl_f(opt(5))/stl_f(opt(0)).
		For i = 0 To 4
			If resf(43 + i) > 0.001F Then
				If i < 2 Then
					fb1 = resf(38)
				ElseIf i = 2 Then 
					fb1 = resf(39)
				Else
					fb1 = resf(40)
				End If
				If i Mod 2 = 1 Then
					If opt(0) <> opt(5) Then fb1 = fb1 * stl_f(opt(5)) / stl_f(opt(0))
				End If
				resf(21 + i) = System.Math.Abs(100.0 * resf(i) / resf(43 + i) / fb1)
				rku(i) = resf(21 + i) * fb1
				If i < 2 Then
					fb1 = resf(41)
					If i = 1 Then
						If opt(0) <> opt(5) Then fb1 = fb1 * stl_f(opt(5)) / stl_f(opt(0))
					End If
					resf(26 + i) = System.Math.Abs(100.0 * resf(9 + i) / resf(43 + i) / fb1)
					rku(5 + i) = resf(26 + i) * fb1
				ElseIf i > 2 Then 
					fb1 = resf(42)
					If i = 3 Then
						If opt(0) <> opt(5) Then fb1 = fb1 * stl_f(opt(5)) / stl_f(opt(0))
					End If
					resf(25 + i) = System.Math.Abs(100.0 * resf(8 + i) / resf(43 + i) / fb1)
					rku(4 + i) = resf(25 + i) * fb1
				End If
			End If
		Next i
		' datf(13) is at least 0.001 after validation, so these divisions raise the ratios when
		' the weld strength factor is below 0.999.
		If datf(13) < 0.999 Then
			resf(21) = resf(21) / datf(13)
			resf(25) = resf(25) / datf(13)
			resf(26) = resf(26) / datf(13)
			resf(29) = resf(29) / datf(13)
		End If
		
		wb = stl_f(opt(0)) / 1.5 / 1.73205
		If dati(0) = 4 Then
			' For type 4, the shear allowable is capped by 6000·tf²/h² taken from the middle
			' section.
			wa = 6000.0 * sp2(3) * sp2(3) / (sp2(0) * sp2(0))
			If wa < wb Then wb = wa
			wc = wb
		ElseIf opt(0) <> opt(5) Then 
			wc = stl_f(opt(5)) / 1.5 / 1.73205
		Else
			wc = wb
		End If
		For i = 0 To 4
			'   作用力2はせん断力で許容応力度が決まるため除く
			If (i = 2 Or ma(i) < 0.001F) Then
			Else
				If (i = 0 Or i = 4) Then
					fs = wb
				Else
					fs = wc
				End If
				If i < 2 Then
					j = i
				Else
					j = i - 1
				End If
				wa = 1.0
				If (i = 0 Or i = 4) And snowj = 0 And datf(14) < 0.999 And datf(14) > 0.001F Then
					wa = datf(14)
				ElseIf (i = 0 Or i = 4) And snowj = 1 Then 
					wd = sp(0) - 2.0 * sp(3)
					' With snowj=1 and a clear depth of 350, wa=280/350=0.8, which raises the
					' ratio by a factor of 1.25. Depths of 70 or less leave wa at 1.
					If wd > 70.0 Then wa = (wd - 70.0) / wd
				Else
				End If
				resf(30 + j) = System.Math.Abs(resf(13 + j) / (fs * ma(i))) / wa
				resf(34 + j) = System.Math.Abs(resf(17 + j) / (fs * ma(i) * 1.5)) / wa
			End If
		Next i
		wa = stl_f(opt(0)) / 1.5
		
		' Combined ratio √((σ/f)²+3(τ/f)²) at the two ends. The shear stress is rebuilt with the
		' fs left over from the previous loop; the larger of the two results goes to resf(54).
		For i = 0 To 1
			wb = resf(21 + 4 * i) * resf(38 + 2 * i)
			wb = wb * wb / wa / wa
			wc = resf(30 + 3 * i) * fs
			wc = 3.0 * wc * wc / wa / wa
			If wb + wc > 0.001F Then
				ma(i) = System.Math.Sqrt(wb + wc)
			Else
				ma(i) = 0.0
			End If
		Next i
		If ma(0) > ma(1) Then
			resf(54) = ma(0)
		Else
			resf(54) = ma(1)
		End If
		' Repeats the combination with all allowables scaled by 1.5, storing the larger end value
		' in resf(RnOld).
		wa = 1.5 * wa
		fs = 1.5 * fs
		For i = 0 To 1
			wb = resf(26 + 3 * i) * resf(41 + i)
			wb = wb * wb / wa / wa
			wc = resf(34 + 3 * i) * fs
			wc = 3.0 * wc * wc / wa / wa
			If wb + wc > 0.001F Then
				ma(i) = System.Math.Sqrt(wb + wc)
			Else
				ma(i) = 0.0
			End If
		Next i
		If ma(0) > ma(1) Then
			resf(RnOld) = ma(0)
		Else
			resf(RnOld) = ma(1)
		End If
		
		'全たわみ
		wa = 100.0 * datf(0)                                'Ｌ(cm)
		' dati(12)=0 uses 5·W·L³/(384·E·I) minus an end-moment term (M1+M2)·L²/(16·E·I). The other
		' modes use W·L³/(3·E·I). A datf(23) above 0.1 replaces the load term.
		If dati(12) = 0 Then
			If datf(23) > 0.1 Then
				wb = 100.0 * datf(23) / (Es * bh2(1))
			Else
				wb = 5.0 * (datf(11) + datf(12)) * wa * wa * wa / (384.0 * Es * bh2(1))
			End If
			wc = 100.0 * (datf(6) + datf(8)) * wa * wa / (16.0 * Es * bh2(1))
			
		Else
			If datf(23) > 0.1 Then
				wb = 100.0 * datf(23) / (Es * bh2(1))
			Else
				wb = (datf(11) + datf(12)) * wa * wa * wa / (3.0 * Es * bh2(1))
			End If
			wc = 0.0
		End If
		
		resf(56) = wb - wc
		If System.Math.Abs(resf(56)) > 0.001 Then
			' Span-to-deflection ratio capped at 9999. For example, L=600 cm with a deflection of
			' 1.2 gives 500.
			resf(57) = wa / System.Math.Abs(resf(56))
			If resf(57) > 9999.0 Then resf(57) = 9999.0
		End If
		
		'１ 腹板の補強要否 #############################
		If dati(6) = 1 Then beam_151(opt, sp, resf)
		
		'   中間突起の補強要否
		If dati(7) > 0 Then beam_152(datf, dati, opt, sp, spo, resf)
		
		'  腹板の設計
		If dati(14) = 1 And dati(Sn) = 1 Then beam_154(datf, opt, sp, resf)
		
		
		'積雪時の結果
		
		If snow_case = 1 Then
			' In snow_case 1, the ratios are divided by 1.5 and the allowables multiplied by 1.5
			' after every helper has read them.
			For i = 21 To 25
				resf(i) = resf(i) / 1.5
			Next i
			For i = 30 To 33
				resf(i) = resf(i) / 1.5
			Next i
			For i = 38 To 40
				resf(i) = 1.5 * resf(i)
			Next i
			resf(54) = resf(54) / 1.5
		End If
		
		' For dati(12)>0, the shear-related outputs are cleared so that they add nothing to the
		' err_index counts below.
		If dati(12) > 0 Then
			'     gapは剪断関係をクリア
			For i = 9 To 12
				resf(i) = 0.0
			Next i
			For i = 17 To MaxHogo
				resf(i) = 0.0
			Next i
			For i = 26 To MAX_RESF
				resf(i) = 0.0
			Next i
			For i = 34 To 37
				resf(i) = 0.0
			Next i
		End If
		
		If snow_case = 0 Then
			For i = 21 To MAX_RESF
				If (resf(i) > 1.0) Then err_index(0) = err_index(0) + 1
			Next i
			For i = 30 To 37
				If (resf(i) > 1.0) Then err_index(1) = err_index(1) + 1
			Next i
			For i = 54 To RnOld
				If (resf(i) > 1.0) Then err_index(1) = err_index(1) + 1
			Next i
			' The rank count is checked only when dati(12) and dati(11) are both 0. Any slot left
			' at -1 counts only if nKanwa is below -1.
			If dati(12) = 0 And dati(11) = 0 Then
				For i = 0 To 5
					If resi(i) > nKanwa Then err_index(2) = err_index(2) + 1
				Next i
			End If
			If opm < 0.06667 And resf(56) > 0.01 And resf(57) < 250.0 Then
				err_index(3) = err_index(3) + 1
			End If
			If dati(6) = 1 And resf(58) > resf(59) Then
				err_index(4) = err_index(4) + 1
			End If
			If dati(7) = 1 Then
				wa = dati(8) + 0.001
				If resf(61) > wa Then err_index(5) = err_index(5) + 1
			ElseIf dati(7) = 2 Then 
				If resf(62) > 0.1 Then err_index(5) = err_index(5) + 1
			End If
			If dati(14) = 1 Then
				If dati(Sn) = 0 Then
					err_index(6) = err_index(6) + 1
				Else
					If datf(29) < resf(64) Or datf(Dn) < resf(65) Then
						err_index(7) = err_index(7) + 1
					End If
				End If
			End If
		Else
			For i = 21 To 25
				If resf(i) > 1.0 Then
					err_index(0) = err_index(0) + 1
				End If
			Next i
			For i = 30 To 33
				If resf(i) > 1.0 Then
					err_index(1) = err_index(1) + 1
				End If
			Next i
			For i = 54 To RnOld
				If resf(i) > 1.0 Then
					err_index(1) = err_index(1) + 1
				End If
			Next i
		End If
		
		beam_150 = 1
	End Function
	
	''' <summary>
	''' Writes two capacities to resf(58) and resf(59), converted with t_to_kn; beam_150 counts an
	''' error when resf(58) exceeds resf(59).
	''' </summary>
	Private Sub beam_151(ByVal opt() As Integer, ByVal sp() As Single, ByRef resf() As Single)
		Dim bf, sigmax As Single
		Dim fb1 As Single = stl_f(opt(0))
		Dim hj, huka, fun, leg, tf, tw, sigmax2, zp As Single
		
		sh_zp(sp, zp)
		' The plastic modulus from sh_zp times the steel strength is scaled by 1.3 for opt(0)
		' below 2 and by 1.2 otherwise.
		resf(58) = fb1 * zp / 100.0    'tons
		If opt(0) < 2 Then
			resf(58) = 1.3 * resf(58)
		Else
			resf(58) = 1.2 * resf(58)
		End If
		
		hj = 0.1 * sp(0)
		bf = 0.1 * sp(1)
		tw = 0.1 * sp(2)
		tf = 0.1 * sp(3)
		' Clear web depth less 70, scaled by 0.1; this is used as the weld length term.
		huka = 0.1 * (sp(0) - 2.0 * sp(3) - 70.0)
		' 鋼種別の係数funの決定
		If opt(0) < 2 Then
			fun = 4.0
		ElseIf opt(0) < 4 Then 
			fun = 4.9
		ElseIf opt(0) = 4 Then 
			fun = 5.2
		Else
			fun = 5.9
		End If
		' The weld leg is 0.75 of the web thickness, with a floor of 0.6.
		leg = 0.75 * tw
		If leg < 0.6 Then leg = 0.6
		sigmax = tf * bf * fun
		' resf(59) adds a flange term, lever-armed by (hj-tf), to a weld term that uses huka/4 as
		' its lever arm.
		sigmax2 = 0.7 * leg * 2.0 * huka * fun / 1.73205
		sigmax = sigmax * (hj - tf) / 100.0
		sigmax2 = sigmax2 * huka / 4.0 / 100.0
		resf(59) = sigmax + sigmax2
		
		resf(58) = t_to_kn(resf(58))
		resf(59) = t_to_kn(resf(59))
	End Sub
End Class
