' Moves input values into the column design work arrays, runs the encased-steel column check for
' an upper and a lower member in two directions, and stores or restores each result record in a
' random-access file. col_170 calls col_150 and writes one fixed-layout record at a slot derived
' from n, but only when col_150 succeeds. col_ref reads the same fields back in the same order, so
' the two field lists must stay in step. col_150 clears err_index and marks directions with no
' load as skipped. It then runs col_150_gen (or the snow and base variants) for the upper member
' and then the lower one, and finally adjusts the hinge-end values. Per-direction data sits at
' stride 15 in the float arrays and stride 7 in dati1, and err_index and several module-level
' settings are shared across all these calls.
Option Strict Off
Option Explicit On
Partial Public Class frmColSRC
	
	Inherits System.Windows.Forms.Form
	'======================================================
	' コンクリート内蔵柱の設計 (SRC規準)
	' Sub col_import_mat, col_import_str
	' Function col_170, col_ref, col_150
	' Function col_150_gen
    '       Call col_151, col_152, col_153, col_154
    '       Call kn_to_t, t_to_kn
    '       Call stl_def, set_bar_ft1
    '       Call err_200, err_300
	'======================================================
	

    '============================================================================
    ' Subroutine col_import_mat
    '
    '   全角から読んできた数値をmatration 計算用ワーク領域に表示させる
    '
    '============================================================================
    Private Sub col_import_mat(ByRef datf() As Single, ByRef dati() As Integer, ByRef face() As Integer, _
                               ByRef qr() As Integer, ByRef qs() As Integer, ByVal f1() As Single)
        ' Percent inputs are divided by 100, and the negative checks below run after this scaling.
        ' A negative input therefore ends as 0, with its paired dati flag forced to 2.
        datf(11) = f1(0) / 100 ' e2
        datf(26) = f1(4) / 100 ' ec
        ' face(0) picks an f1 entry by direct index and face(1) by an offset of 4. A face value of
        ' 0 or less yields 0 instead of reading f1(0) or f1(4); for example, face(1)=2 puts
        ' f1(6)/100 into datf(28).
        If face(0) > 0 Then
            datf(Sn1max) = f1(face(0)) / 100
        Else
            datf(Sn1max) = 0
        End If
        If face(1) > 0 Then
            datf(28) = f1(4 + face(1)) / 100
        Else
            datf(28) = 0
        End If
        ' qr and qs fill one pair of integer slots per direction: 3 and 4, then 10 and 11.
        dati(3) = qr(0)
        dati(4) = qs(0)
        dati(10) = qr(1)
        dati(11) = qs(1)
        '... check 0 <= e2 and 0 <= ec
        If datf(11) < 0 Then
            datf(11) = 0
            dati(3) = 2
        End If
        If datf(26) < 0 Then
            datf(26) = 0
            dati(10) = 2
        End If
        ' These two values are copied unscaled, unlike the percentages above.
        datf(31) = f1(12) ' Ag
        datf(30) = f1(8) ' As
    End Sub
    '============================================================================
    ' Subroutine col_import_str
    '
    ' matration 計算用ワーク領域のデータを構造計算全角へコピーする
    '
    '============================================================================
    Private Sub col_import_str(ByRef datf() As Single, ByVal f1() As Single, ByVal qw() As Single)
        ' Multipliers below 1.001 become exactly 1, so a factor can raise the shears but never
        ' lower them; 0.8 and 1.0005 both become 1. Arrays are reference types, so the caller also
        ' sees the clamped values.
        If qw(0) < 1.001 Then qw(0) = 1
        If qw(1) < 1.001 Then qw(1) = 1

        ' Direction 2 fields sit 15 slots after direction 1 (3→18, 5→20, 7→22), matching the j*15
        ' stride in col_150_gen. Both directions get the same f1(0).
        datf(3) = f1(0) ' Fc1
        datf(18) = f1(0) ' Fc2
        ' Absolute values are taken, so the sign of each input is dropped before design.
        datf(5) = Math.Abs(f1(1)) ' Ld1
        datf(20) = Math.Abs(f1(2)) ' Ld2
        datf(7) = Math.Abs(f1(3)) ' Ln1
        datf(22) = Math.Abs(f1(4)) ' Ln2
        ' Only the shear-type entries are scaled by their direction's factor; for example,
        ' qw(0)=1.5 and f1(5)=-4 give datf(4)=6.
        datf(4) = qw(0) * Math.Abs(f1(5)) ' Qd1
        datf(6) = qw(0) * Math.Abs(f1(6)) ' Qs11
        datf(8) = qw(0) * Math.Abs(f1(7)) ' Qs12
        datf(19) = qw(1) * Math.Abs(f1(8)) ' Qd2
        datf(21) = qw(1) * Math.Abs(f1(9)) ' Qs21
        datf(23) = qw(1) * Math.Abs(f1(10)) ' Qs22
        datf(29) = Math.Abs(f1(13)) ' Dp1
        datf(14) = Math.Abs(f1(14)) ' Dp2
        ' The clamped factors are kept in slots 40 and 41.
        datf(40) = qw(0) ' f_alp1
        datf(41) = qw(1) ' f_alp2

    End Sub
    '============================================================================
    ' Subroutin col_import_str_snow
    '
    ' matration 計算用ワーク領域のデータ(積雪時)を構造計算全角へコピーする
    '
    '============================================================================
    Private Sub col_import_str_snow(ByRef datf() As Single, ByVal f1() As Single)
        ' Ls keeps its sign, while the four values after it are stored as magnitudes.
        datf(35) = f1(5) ' Ls
        datf(36) = Math.Abs(f1(6)) ' Qds1
        datf(37) = Math.Abs(f1(7)) ' Qds2
        datf(38) = Math.Abs(f1(8)) ' Qds3
        datf(39) = Math.Abs(f1(9)) ' Qds4
    End Sub
	Public Function col_170(ByVal datf11() As Single, ByVal datf12() As Single, ByVal datf2(,) As Single, _
	ByVal dati11() As Integer, ByVal dati12() As Integer, ByVal dati2() As Integer, _
	ByVal opt() As Integer, ByVal resf1(,) As Single, ByVal resf2(,) As Single, _
	ByVal ud() As Integer, ByVal title As String, ByVal kei_mat() As Integer, ByVal n As Integer) As Integer

        Dim nptr As Integer ' put / get  pointer
        Dim pad As Byte = 0
		
		Dim i11, i12, i2, ret As Integer
		
		' Nothing is written when col_150 returns 0, so a failed design leaves the file slot
		' untouched.
		ret = col_150(datf11, datf12, datf2, dati11, dati12, dati2, opt, resf1, resf2, ud, kei_mat)
		
		If ret = 0 Then
			col_170 = 0
			Exit Function
		End If
		
		' Records are fixed-size and 1-based; if datsize were 500, n=3 would start at byte 1001.
		' When mode is nonzero, ng_index(n) chooses the slot instead of n.
		If mode = 0 Then
			nptr = (n - 1) * datsize + 1
		Else
			nptr = (ng_index(n) - 1) * datsize + 1
		End If
		
		' The FilePut calls below take no position argument, so they continue from wherever
		' title_fil leaves file number 1.
		Call title_fil(title, 0, nptr)
		For i11 = 0 To 4
			' Integer values are stored as 2-byte Short, so CShort throws an OverflowException for
			' any value outside the Short range.
			FilePut(1, CShort(memb_index(i11)))
		Next 
		For i11 = 0 To 9
			FilePut(1, CShort(err_index(i11)))
		Next 
		' The field order and counts must match col_ref exactly, because the record carries no
		' field tags.
		For i11 = 0 To Dn1max
			FilePut(1, datf11(i11))
		Next 
		For i11 = 0 To Dn1max
			FilePut(1, datf12(i11))
		Next 
		For i11 = 0 To 1
			For i2 = 0 To 7
				FilePut(1, datf2(i11, i2))
			Next 
		Next 
		For i11 = 0 To Sn1max
			FilePut(1, CShort(dati11(i11)))
		Next 
		For i11 = 0 To Sn1max
			FilePut(1, CShort(dati12(i11)))
		Next 
		For i11 = 0 To 5
			FilePut(1, CShort(dati2(i11)))
		Next 
		For i12 = 0 To 15
			FilePut(1, CShort(opt(i12)))
		Next 
		For i12 = 0 To 1
			For i2 = 0 To Rn
				FilePut(1, resf1(i12, i2))
			Next 
		Next 
		For i12 = 0 To 1
			For i2 = 0 To Rn
				FilePut(1, resf2(i12, i2))
			Next 
		Next 
		For i11 = 0 To LOAD_IND
			FilePut(1, CShort(kei_mat(i11)))
		Next 
		For i11 = 0 To 1
			FilePut(1, CShort(ud(i11)))
		Next 
		' Eight zero bytes close the record; col_ref reads them and discards them.
		For i11 = 1 To 8
			FilePut(1, pad)
		Next 
		
		col_170 = 1
		
	End Function
	
	''' <summary>
	''' Reads back one record written by col_170, field for field, in the same order and sizes. It
	''' overwrites memb_index and err_index as well as the ByRef arrays, and it always returns 1.
	''' </summary>
	Public Function col_ref(ByRef datf11() As Single, ByRef datf12() As Single, ByRef datf2(,) As Single, _
         ByRef dati11() As Integer, ByRef dati12() As Integer, ByRef dati2() As Integer, _
         ByRef opt() As Integer, ByRef resf1(,) As Single, ByRef resf2(,) As Single, _
         ByRef ud() As Integer, ByRef title As String, _
         ByRef kei_mat() As Integer, ByVal n As Integer, Optional ByVal nPrn As Integer = 0) As Integer

        Dim nptr As Integer ' put / get  pointer
        Dim pad As Byte
        Dim s_tmp As Short

        ' nPrn=1 forces the direct slot n even when mode would otherwise select ng_index.
        If mode = 0 Or nPrn = 1 Then
            nptr = (n - 1) * datsize + 1
        Else
            nptr = (ng_index(n) - 1) * datsize + 1
        End If

        Call title_fil(title, 1, nptr)
        For i11 As Integer = 0 To 4
            ' Each Short is read into s_tmp and then widened, mirroring the CShort narrowing on
            ' write.
            FileGet(1, s_tmp)
            memb_index(i11) = s_tmp
        Next
        For i11 As Integer = 0 To 9
            FileGet(1, s_tmp)
            err_index(i11) = s_tmp
        Next
        For i11 As Integer = 0 To Dn1max
            FileGet(1, datf11(i11))
        Next
        For i11 As Integer = 0 To Dn1max
            FileGet(1, datf12(i11))
        Next
        For i11 As Integer = 0 To 1
            For i2 As Integer = 0 To 7
                FileGet(1, datf2(i11, i2))
            Next
        Next
        For i11 As Integer = 0 To Sn1max
            FileGet(1, s_tmp)
            dati11(i11) = s_tmp
        Next
        For i11 As Integer = 0 To Sn1max
            FileGet(1, s_tmp)
            dati12(i11) = s_tmp
        Next
        For i11 As Integer = 0 To 5
            FileGet(1, s_tmp)
            dati2(i11) = s_tmp
        Next
        For i12 As Integer = 0 To 15
            FileGet(1, s_tmp)
            opt(i12) = s_tmp
        Next
        For i11 As Integer = 0 To 1
            For i2 As Integer = 0 To Rn
                FileGet(1, resf1(i11, i2))
            Next
        Next
        For i11 As Integer = 0 To 1
            For i2 As Integer = 0 To Rn
                FileGet(1, resf2(i11, i2))
            Next
        Next
        For i11 As Integer = 0 To LOAD_IND
            FileGet(1, s_tmp)
            kei_mat(i11) = s_tmp
        Next
        For i11 As Integer = 0 To 1
            FileGet(1, s_tmp)
            ud(i11) = s_tmp
        Next
        ' Reading the 8 padding bytes leaves the file position at the end of the record.
        For i11 As Integer = 1 To 8
            FileGet(1, pad)
        Next

        col_ref = 1

    End Function
	
	''' <summary>
	''' Designs the upper member (datf11, dati11, resf1) and then the lower member (datf12, dati12,
	''' resf2), which share datf2, dati2, opt, ud and kei_mat. Returns 0 if the upper run fails and
	''' otherwise returns the lower run's result.
	''' </summary>
	Public Function col_150(ByRef datf11() As Single, ByRef datf12() As Single, ByRef datf2(,) As Single, _
         ByRef dati11() As Integer, ByRef dati12() As Integer, ByRef dati2() As Integer, _
         ByRef opt() As Integer, ByRef resf1(,) As Single, ByRef resf2(,) As Single, _
         ByRef ud() As Integer, ByRef kei_mat() As Integer) As Integer

        Dim j As Integer
        Dim maxmq(,) As Single
        Dim f_tmp2 As Single
        Dim f1 As Integer
        Dim sqd() As Single

        ReDim sqd(1)
        ReDim maxmq(1, 1)

        ' err_index is cleared only here, so the counts added by both col_150_gen runs and by the
        ' hinge checks below accumulate into one set.
        For j = 0 To 9
            err_index(j) = 0
        Next
        ' ud(j) takes opt(0) unless the direction has no load in either member, judged on slots 3,
        ' 5 and 6 of datf11 and slots 5 and 6 of datf12. In that case ud(j) = -1 and the direction
        ' is skipped.
        For j = 0 To 1
            ud(j) = opt(0)
            If datf11(j * 15 + 3) < UNT1 And _
             datf11(j * 15 + 5) < UNT1 And _
             datf11(j * 15 + 6) < UNT1 And _
             datf12(j * 15 + 5) < UNT1 And _
             datf12(j * 15 + 6) < UNT1 Then
                ud(j) = -1 'ud=-1はクレームチェックで使用する
            End If
        Next

        sqd(0) = 0
        sqd(1) = 0

        ' For each direction, maxmq holds the larger magnitude of slot 5, and of slot 7, across
        ' the upper and lower members; for example, 12 and -15 give 15.
        For j = 0 To 1
            maxmq(j, 0) = Math.Abs(datf11(15 * j + 5))
            If maxmq(j, 0) < Math.Abs(datf12(15 * j + 5)) Then maxmq(j, 0) = Math.Abs(datf12(15 * j + 5))
            maxmq(j, 1) = Math.Abs(datf11(15 * j + 7))
            If maxmq(j, 1) < Math.Abs(datf12(15 * j + 7)) Then maxmq(j, 1) = Math.Abs(datf12(15 * j + 7))
        Next

        If snow_case = 0 Then
            f1 = col_150_gen(datf11, datf2, dati11, dati2, resf1, opt, ud, kei_mat, maxmq, 0, sqd)
            ' sqd passes the upper member's resf1(j, 6), converted by kn_to_t, to the lower run;
            ' in the snow case it stays 0.
            For j = 0 To 1 ' 下段の短期荷重計算に平成法のQAを仮定するため
                sqd(j) = kn_to_t(resf1(j, 6))
            Next
        Else
            f1 = col_150_snow(datf11, datf2, dati11, dati2, resf1, opt, ud, kei_mat, maxmq)
        End If
        ' A failed upper run stops here, so the lower member is not designed at all.
        If f1 = 0 Then
            col_150 = 0
            Exit Function
        End If

        If snow_case = 0 Then
            ' opt(LOAD_IND) = 1 selects the base routines for the lower member. Otherwise
            ' col_150_gen is called with nBase=1, which lets it use sqd.
            If opt(LOAD_IND) <> 1 Then
                f1 = col_150_gen(datf12, datf2, dati12, dati2, resf2, opt, ud, kei_mat, maxmq, 1, sqd)
            Else
                f1 = col_150_base(datf12, datf2, dati12, dati2, resf2, opt, _
                                     ud, kei_mat)
            End If
        Else
            If opt(LOAD_IND) <> 1 Then
                f1 = col_150_snow(datf12, datf2, dati12, dati2, resf2, opt, _
                                      ud, kei_mat, maxmq)
            Else
                f1 = col_150_base_snow(datf12, datf2, dati12, dati2, resf2, opt, _
                                          ud, kei_mat)
            End If
        End If

        ' The hinge adjustments run only in the non-snow case and only after both members are
        ' done, because they combine resf1 and resf2.
        If snow_case = 0 Then
            For j = 0 To 1
                If dati11(j * 7 + 4) = 1 Then
                    ' 片ヒンジ 柱下部材
                    If opt(LOAD_IND) <> 1 Then
                        ' With the slot 4 hinge flag set, the value becomes the sum of both
                        ' members' resf(j, 11) divided by datf11 slot 11; for example, 30 and 20
                        ' over 4 give 12.5. When the lower member used the base routine, twice the
                        ' upper value is used instead.
                        resf1(j, 6) = (resf1(j, 11) + resf2(j, 11)) / datf11(j * 15 + 11)
                    Else
                        resf1(j, 6) = 2 * resf1(j, 11) / datf11(j * 15 + 11)
                    End If
                    ' The ratio is refreshed only when the slot 31 divisor exceeds 0.001. The
                    ' lower member gets the same value and its own ratio only when it was designed
                    ' by col_150_gen.
                    If resf1(j, 31) > 1.0E-03 Then resf1(j, 26) = resf1(j, 6) / resf1(j, 31)
                    If opt(LOAD_IND) <> 1 And resf2(j, 31) > 0.001 Then
                        resf2(j, 6) = resf1(j, 6)
                        resf2(j, 26) = resf2(j, 6) / resf2(j, 31)
                    End If
                End If
                ' Ratios above 1 in slots 26 and 27 of either member add to err_index(1);
                ' col_150_gen itself counts only slot 25.
                If resf1(j, 26) > 1 Then err_index(1) = err_index(1) + 1
                If resf2(j, 26) > 1 Then err_index(1) = err_index(1) + 1
                If dati11(j * 7 + 3) = 1 Then
                    ' 頂部 片ヒンジ
                    If dati11(j * 7 + 5) = 0 And dati11(j * 7 + 6) = 0 Then
                        f_tmp2 = resf1(j, 28) + resf2(j, 28)
                    ElseIf dati11(j * 7 + 5) = 1 Then
                        'Mo - ( Mu - Qu * a )
                        f_tmp2 = 0.5 * datf11(j * 15 + 9) - resf1(j, 11) + resf2(j, 28)
                    ElseIf dati11(j * 7 + 6) = 1 Then
                        f_tmp2 = 0.5 * datf11(j * 15 + 10) - resf2(j, 11) + resf1(j, 28)
                    End If
                    ' A negative f_tmp2 is clamped to 0 before it is divided by datf11 slot 11.
                    If f_tmp2 < 0 Then f_tmp2 = 0
                    If resf1(j, 32) > 1.0E-03 Then
                        resf1(j, 7) = f_tmp2 / datf11(j * 15 + 11)
                        resf1(j, 27) = resf1(j, 7) / resf1(j, 32)
                    End If
                    If opt(LOAD_IND) <> 1 And resf2(j, 32) > 0.001 Then
                        resf2(j, 7) = resf1(j, 7)
                        resf2(j, 27) = resf2(j, 7) / resf2(j, 32)
                    End If
                End If
                If resf1(j, 27) > 1 Then err_index(1) = err_index(1) + 1
                If resf2(j, 27) > 1 Then err_index(1) = err_index(1) + 1
            Next j
        End If

        ' The lower member's return value is passed back, even though the hinge block above has
        ' already used its results.
        col_150 = f1
    End Function

    ''' <summary>
    ''' Designs one member in both directions. It validates the inputs and builds the design forces
    ''' in Smf_f via kn_to_t. It then calls col_151, col_154, col_152 and col_153 in that order and
    ''' derives the ratios into resf. Returns 0 after reporting through err_300 or err_200, and 1
    ''' otherwise; dati1, resf and datf10 slots 2 and 17 are written back to the caller.
    ''' </summary>
    Private Function col_150_gen(ByRef datf10() As Single, ByRef datf2(,) As Single, _
                                             ByRef dati1() As Integer, ByRef dati2() As Integer, ByRef resf(,) As Single, _
                                             ByRef opt() As Integer, ByRef ud() As Integer, ByRef kei_mat() As Integer, _
                                             ByVal maxmq(,) As Single, ByVal nBase As Integer, ByRef sqd() As Single) As Integer

        Dim Smf_f(,) As Single

        Dim datf1() As Single

        Dim acno2, ls, i, j, l, f1 As Integer
        Dim f_tmp1 As Single
        Dim cnst_tmp(,) As Single
        Dim vqcbef(,) As Single

        ReDim Smf_f(1, 7)
        ReDim cnst_tmp(1, 6)
        ReDim datf1(Dn1max)
        ReDim vqcbef(1, 5)

        ' Working on a copy keeps the opt(0) slot copy and the slot 32 assignment out of the
        ' caller's array.
        For i = 0 To Dn1max
            datf1(i) = datf10(i)
        Next

        ' When opt(0) = 1, slot 1 is copied over slot 0 in each direction, so both section
        ' dimensions become equal.
        If opt(0) = 1 Then
            datf1(0) = datf1(1)
            datf1(15) = datf1(16)
        End If
        datf1(32) = 1

        For i = 0 To 1
            For j = 0 To Rn
                resf(i, j) = 0
            Next
        Next

        ' f1 is not reset per direction, so once it is set, later directions skip the steel-size
        ' checks.
        f1 = 0
        For j = 0 To 1
            ' ud 0 requires both section dimensions (slots 0 and 1), while ud 1 requires only slot
            ' 1.
            If ud(j) = 0 Then
                If datf1(j * 15) < UNT1 Or datf1(j * 15 + 1) < UNT1 Then f1 = 1
            ElseIf ud(j) = 1 Then
                If datf1(j * 15 + 1) < UNT1 Then f1 = 1
            End If
            If ud(j) = -1 Or f1 <> 0 Then Continue For ' Ｙ方向の入力でＹ方向の設計をしない
            ' opt(4) = 4 skips direction 0 and opt(4) = 3 skips direction 1, both here and in the
            ' design calls below.
            If j = 0 And opt(4) = 4 Then Continue For
            If j = 1 And opt(4) = 3 Then Continue For
            ' With dati2(j) = 3, all four sizes datf2(j, 0..3) must be present; otherwise dati2(2
            ' + j) must be nonzero.
            If dati2(j) = 3 Then
                For i = 0 To 3
                    If datf2(j, i) < UNT1 Then f1 = 2
                Next
            Else
                If dati2(2 + j) = 0 Then f1 = 2
            End If
        Next

        ' The member-wide checks run only if every per-direction check passed.
        If f1 = 0 Then
            If datf1(30) < UNT1 Then
                f1 = 3
            ElseIf datf1(32) > 1# + UNT1 Then
                f1 = 4
            ElseIf datf1(MAX_DATF) > 1# + UNT1 Then
                f1 = 5
            End If
        End If

        For j = 0 To 1
            If ud(j) <> -1 And f1 = 0 Then ' Ｙ方向の入力でＹ方向の設計をしない
                ' Flag 3 = 1 needs datf1 slot 11 and, when flag 5 or flag 6 is set, the matching
                ' slot 9 or slot 10. Flag 3 = 2 needs slot 12 to be at least 1.
                If dati1(j * 7 + 3) = 1 Then
                    If datf1(j * 15 + 11) < UNT1 Then
                        f1 = 6
                    ElseIf dati1(j * 7 + 5) = 1 And datf1(j * 15 + 9) < UNT1 Then
                        f1 = 7
                    ElseIf dati1(j * 7 + 6) = 1 And datf1(j * 15 + 10) < UNT1 Then
                        f1 = 7
                    End If
                ElseIf dati1(j * 7 + 3) = 2 Then
                    If datf1(j * 15 + 12) < 1# - UNT1 Then f1 = 8
                End If
            End If
        Next

        ' Each code maps to the err_300 message naming the faulty input. The function then returns
        ' 0 with resf already cleared.
        If f1 > 0 Then
            Select Case f1
                Case 1
                    err_300("コンクリート断面サイズ")
                Case 2
                    err_300("鉄骨部材サイズ")
                Case 3
                    err_300("コンクリート強度")
                Case 4
                    err_300("溶接の有効強度")
                Case 5
                    err_300("ウェブの有効率")
                Case 6
                    err_300("内のり高さ")
                Case 7
                    err_300("梁の降伏曲げ")
                Case 8
                    err_300("地震時せん断力の割増し率")
            End Select
            col_150_gen = 0
            Exit Function
        End If

        ' Slots 0 and 1 of each direction are raised to at least 2, and a zero in slot 2 becomes
        ' 100. The err_index(6) check at the end therefore counts only values above 100.
        For j = 0 To 1
            If dati1(j * 7) < 2 Then dati1(j * 7) = 2
            If dati1(j * 7 + 1) < 2 Then dati1(j * 7 + 1) = 2
            If dati1(j * 7 + 2) = 0 Then dati1(j * 7 + 2) = 100
        Next
        ' Both directions take the larger of dati1(0) and dati1(7), which must be at least 8; for
        ' example, 6 and 10 give 10 for both.
        If opt(0) = 1 Then
            If dati1(0) > dati1(7) Then
                acno2 = dati1(0)
            Else
                acno2 = dati1(7)
            End If
            If acno2 < 8 Then
                Call err_200("円形柱の最低鉄筋本数は8本です", 0)
                col_150_gen = 0
                Exit Function
            End If
            dati1(0) = acno2
            dati1(7) = acno2
        End If

        For j = 0 To 1 ' recis
            For l = 0 To 7
                Smf_f(j, l) = 0
            Next
            ' Skipped directions jump straight to the conversion with all eight entries at 0.
            If ud(j) = -1 Then GoTo continue2 ' Ｙ方向の入力でＹ方向の設計をしない
            ' Entries 1 and 2 are slot 3 plus and minus slot 4, and entry 4 is slot 5 plus slot 6;
            ' for example, 100 and 30 give 130 and 70.
            Smf_f(j, 0) = datf1(j * 15 + 3)
            Smf_f(j, 1) = datf1(j * 15 + 3) + datf1(j * 15 + 4)
            Smf_f(j, 2) = datf1(j * 15 + 3) - datf1(j * 15 + 4)
            Smf_f(j, 3) = datf1(j * 15 + 5)
            Smf_f(j, 4) = datf1(j * 15 + 5) + datf1(j * 15 + 6)
            Smf_f(j, 5) = datf1(j * 15 + 7)
            Smf_f(j, 6) = datf1(j * 15 + 8)

            ' With opt(15) = 2, (snow_opt1 - snow_opt2) times slot 35 is subtracted from entries 1
            ' and 2, and the same factor times slot 36 + j is subtracted from entry 4.
            If opt(15) = 2 Then
                f_tmp1 = snow_opt1 - snow_opt2
                Smf_f(j, 1) = Smf_f(j, 1) - f_tmp1 * datf1(35)
                Smf_f(j, 2) = Smf_f(j, 2) - f_tmp1 * datf1(35)
                Smf_f(j, 4) = Smf_f(j, 4) - f_tmp1 * datf1(36 + j)
            End If

            ' When opt(3) = 0 and the direction's Sn1max slot is above UNT1, entry 4 becomes the
            ' magnitude of entry 4 minus entry 6 times that slot.
            If opt(3) = 0 And datf1(j * 15 + Sn1max) > UNT1 Then Smf_f(j, 4) = System.Math.Abs(Smf_f(j, 4) - Smf_f(j, 6) * datf1(j * 15 + Sn1max))

            ' Entry 7 adds slot 5 of the other direction to slot 14 of this one; for j = 0 that is
            ' datf1(20) + datf1(14).
            If j = 0 Then ls = 1 Else ls = 0
            Smf_f(j, 7) = datf1(ls * 15 + 5) + datf1(j * 15 + 14)

continue2:
            For l = 0 To 7
                Smf_f(j, l) = kn_to_t(Smf_f(j, l))
            Next
        Next

        Call set_bar_ft1(bar_ft) ' 鉄筋の径の断面積
        '... concrete
        con_use = datf1(30)
        ' These module-level settings are read by the col_15x routines called below, so they must
        ' be assigned before those calls.
        con_use = 10 * con_use
        dt_s = datf1(31)
        bar_use = opt(6)
        bar_use_s = opt(7)
        con_mat = opt(8)
        For j = 0 To 1
            For i = 0 To 5
                cnst_tmp(j, i) = 0
            Next
        Next
        '... steel
        Call stl_def()
        stl_mat = opt(5)
        '... col_sxx
        For j = 0 To 1
            If j = 0 And opt(4) = 4 Then
            ElseIf j = 1 And opt(4) = 3 Then
            Else
                Call col_151(j, datf1, datf2, dati2, opt, resf, cnst_tmp)
            End If
        Next j

        ' col_154 runs only for the lower member (nBase = 1) when opt(LOAD_IND) = 2, and it uses
        ' sqd(j) from the upper member.
        If nBase = 1 And opt(LOAD_IND) = 2 Then
            ' 下段の高さが２以上（設計用せん断力を求める場合の）とき
            For j = 0 To 1
                If ud(j) <> -1 Then
                    Call col_154(j, datf1, datf2, dati2, opt, resf, kei_mat, cnst_tmp, sqd(j))
                End If
            Next j
        End If

        ' 2ndと合算する値
        resf(0, 8) = resf(0, 8) + resf(1, 8)
        ' Slots 8 and 9 are summed over both directions, and the total is stored in both rows.
        resf(0, 9) = resf(0, 9) + resf(1, 9)
        resf(1, 8) = resf(0, 8)
        resf(1, 9) = resf(0, 9)

        For j = 0 To 1
            For i = 0 To 3
                vqcbef(j, i) = 0 ' rei_bef
            Next
        Next

        '... col_rxxx
        Call col_152(datf1, dati1, opt, resf, ud, kei_mat, Smf_f, _
                           cnst_tmp, vqcbef)

        f1 = 0
        ' For ud 0, cnst_tmp entries 0 and 1 are checked against vqcbef entries 1 and 0. For ud 1,
        ' both are checked against entry 1. Any excess stops the design through err_200.
        For j = 0 To 1
            If f1 = 0 And ud(j) = 0 Then
                If cnst_tmp(j, 0) > vqcbef(j, 1) Then
                    f1 = 1
                ElseIf cnst_tmp(j, 1) > vqcbef(j, 0) Then
                    f1 = 2
                End If
            ElseIf f1 = 0 And ud(j) = 1 Then
                If cnst_tmp(j, 0) > vqcbef(j, 1) Then
                    f1 = 1
                ElseIf cnst_tmp(j, 1) > vqcbef(j, 1) Then
                    f1 = 2
                End If
            End If
        Next
        If f1 > 0 Then
            Call err_200("鉄骨のせいまたは幅がコンクリート断面より大きい", 0)
            col_150_gen = 0
            Exit Function
        End If

        '... col_wywx     圧縮鉄筋の計算よりあばら筋必要量へ
        Call col_153(datf1, dati1, opt, resf, ud, kei_mat, Smf_f, maxmq, _
                            cnst_tmp, vqcbef)

        '... axial bar & trans bar transform
        For j = 0 To 1
            ' resf(j, 0..5) take the force values from Smf_f as they stand after col_152 and
            ' col_153 have run.
            For i = 0 To 5
                resf(j, i) = Smf_f(j, i)
            Next
        Next

        For j = 0 To 1
            If ud(j) <> -1 Then
                ' f_tmp1 splits the total of entries 5 and 6 between resf slots 6 and 7. With
                ' Smf_f(j, 4) = 10: Sn1max = 4 gives 0.4; Sn1max 12 with slot 20 = 6 gives 1 - 0.6
                ' = 0.4; 12 with 18 gives 12/30 = 0.4.
                If opt(4) = 3 And j = 1 Or opt(4) = 4 And j = 0 Then
                    f_tmp1 = 0
                ElseIf resf(j, Sn1max) < Smf_f(j, 4) Then
                    f_tmp1 = resf(j, Sn1max) / Smf_f(j, 4)
                ElseIf resf(j, 20) < Smf_f(j, 4) Then
                    f_tmp1 = 1 - resf(j, 20) / Smf_f(j, 4)
                Else
                    f_tmp1 = resf(j, Sn1max) / (resf(j, Sn1max) + resf(j, 20))
                End If
                ' The flag 4 hinge uses twice resf(j, 11) divided by datf1 slot 11 instead of the
                ' share. Otherwise, f_tmp1 = 0.4 with entries 3 and 2 gives resf(j, 6) = 2.
                If dati1(7 * j + 4) = 1 Then
                    resf(j, 6) = 2 * resf(j, 11) / datf1(j * 15 + 11)
                Else
                    resf(j, 6) = f_tmp1 * (Smf_f(j, 5) + Smf_f(j, 6))
                End If

                ' Flag 3 = 0 takes (1 - f_tmp1) times entries 5 plus 6. Flag 3 = 2 counts entry 6
                ' twice, so the numbers above give 0.6 * 7 = 4.2. Flag 3 = 1 leaves resf(j, 7) for
                ' the hinge step in col_150.
                If dati1(7 * j + 3) = 0 Then
                    resf(j, 7) = (1 - f_tmp1) * (Smf_f(j, 5) + Smf_f(j, 6))
                ElseIf dati1(7 * j + 3) = 2 Then
                    resf(j, 7) = (1 - f_tmp1) * (Smf_f(j, 5) + 2 * Smf_f(j, 6))
                End If
            End If
        Next

        ' 鉄筋量
        For j = 0 To 1
            ' 99.99 marks a ratio whose divisor is not above UNT1. Because it exceeds 1, the
            ' err_index checks below count it.
            If resf(j, 12) + resf(j, 17) > UNT1 Then ' Qsc
                resf(j, 22) = resf(j, 3) / (resf(j, 12) + resf(j, 17))
            Else
                ' Can't calculate
                resf(j, 22) = 99.99
            End If

            ' Qw
            For i = 0 To 1
                ' Slots 23 and 24 divide resf(j, 4) by the Sn1max + i and 20 + i pair. With
                ' calc_opt1 = 1, entry 7 divided by slots 33 + i and 35 + i is added.
                If resf(j, Sn1max + i) + resf(j, 20 + i) > UNT1 Then
                    resf(j, 23 + i) = resf(j, 4) / (resf(j, Sn1max + i) + resf(j, 20 + i))
                    If calc_opt1 = 1 Then
                        If resf(j, 33 + i) + resf(j, 35 + i) > UNT1 Then
                            resf(j, 23 + i) = resf(j, 23 + i) + Smf_f(j, 7) / (resf(j, 33 + i) + resf(j, 35 + i))
                        End If
                    End If
                Else
                    resf(j, 23 + i) = 99.99
                End If
            Next

            For i = 0 To 2
                ' Slots 25 to 27 are replaced in place by slots 5, 6 and 7 divided by their
                ' current contents.
                If resf(j, 25 + i) > UNT1 Then
                    resf(j, 25 + i) = resf(j, 5 + i) / resf(j, 25 + i)
                Else
                    resf(j, 25 + i) = 99.99
                End If
            Next
        Next

        ' With calc_opt1 = 1, the slot 22 ratios of both directions are summed into both rows.
        If calc_opt1 = 1 Then
            resf(0, 22) = resf(0, 22) + resf(1, 22)
            resf(1, 22) = resf(0, 22)
        End If

        ' Slots 0 to 21, 28 and 31 to 36 are converted by t_to_kn; the ratios in slots 22 to 27
        ' are left as they are.
        If unit_si = 1 Then
            For j = 0 To 1
                For i = 0 To 21
                    resf(j, i) = t_to_kn(resf(j, i))
                Next
                resf(j, 28) = t_to_kn(resf(j, 28))
                For i = 31 To 36
                    resf(j, i) = t_to_kn(resf(j, i))
                Next
            Next
        End If

        ' These are the only writes back into the caller's datf10.
        datf10(2) = vqcbef(0, 2)
        datf10(17) = vqcbef(1, 2)

        ' Only designed directions add their ratio counts and their Dn1maxOld check. The slot 30
        ' check that follows looks at direction 0 only.
        For j = 0 To 1
            If ud(j) >= 0 Then
                For i = 22 To 24
                    If resf(j, i) > 1 Then err_index(0) = err_index(0) + 1
                Next
                If resf(j, 25) > 1 Then err_index(1) = err_index(1) + 1
                If 100 * resf(j, Dn1maxOld) < 0.1 Then err_index(2) = err_index(2) + 1
            End If
        Next

        If 100 * resf(0, 30) < 0.8 Then err_index(3) = err_index(3) + 1

        If opt(6) = 0 Then err_index(5) = err_index(5) + 1

        If dati1(2) > 100 Or dati1(9) > 100 Then err_index(6) = err_index(6) + 1

        col_150_gen = 1

    End Function

End Class
