' Imports beam member data from a text file into fixed-size binary records, reads a record back
' into arrays, and prints records page by page. import_data opens the text file on channel 2,
' reads a three-line header, then parses each six-line member block into datf, dati, resf and opt
' arrays and hands them to beam_170, which runs beam_150 and writes the record to channel 1.
' beam_ref reads a record back field by field in exactly the order beam_170 writes it, so the two
' must always change together. ext_def sets datsize, the record stride both of them use, and the
' bar tables. Printing relies on pr_page_count and pr_data_count, which the PrintPage handler
' advances and resets.
Option Strict Off
Option Explicit On

Imports System.Drawing.Printing
Imports VB = Microsoft.VisualBasic
Partial Public Class frmBeamRC
    Inherits System.Windows.Forms.Form
#Region "パラメータ設定"
    ' 部材の種類
#End Region
    ' Sub ext_def() で定義 ***********************************************

    Private Sub PrintDocument1_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
        'Printボタンが押された時、印刷用ドキュメントにページを追加していく

        If pr_page_count = 0 Or pr_data_count = 0 Then
            ' Nothing to print when either counter is zero; leaving here keeps HasMorePages at its
            ' default of False, so the job ends.
            Exit Sub
        End If
        ' A page counter of 1 marks the first page of a job, the only time pr_init is given the
        ' page size.
        If pr_page_count = 1 Then 'First page
            pr_init(e.Graphics, e.PageBounds.Width, e.PageBounds.Height)
            ' If pr_init leaves either pr_xn or pr_yn at zero, the job stops at once and both
            ' counters are cleared so a later print starts from a clean state.
            If pr_xn = 0 Or pr_yn = 0 Then
                pr_page_count = 0
                pr_data_count = 0
                e.HasMorePages = False
                Exit Sub
            End If
        End If

        ' beam_180 draws this page and returns how many items remain, and that count alone decides
        ' whether another page is requested.
        pr_data_count = beam_180(e.Graphics) 'returns number to be printed
        'Return  残りのデータ数

        If pr_data_count = 0 Then 'end of Data
            ' Zero remaining ends the job and resets the page counter for the next print.
            pr_page_count = 0
            e.HasMorePages = False
            ' The print read each member into the form's fields: the member shown is read back.
            beam_ref(datf, dati, resf, opt, ud, title, l_name, r_name, kei_mat, current, 0)
        Else
            ' A nonzero count asks the framework for one more PrintPage call, which returns here
            ' with the next page number.
            pr_page_count = pr_page_count + 1
            max_page = max_page + 1 '写図を印刷する前は max_page = 0
            e.HasMorePages = True
        End If
    End Sub
    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click
        Call print_begin()
    End Sub

    Private Sub btnPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPreview.Click
        Call preview_begin()
    End Sub


    Private Sub btnBefore_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBefore.Click
        Call show_before()
    End Sub

    Private Sub btnNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNext.Click
        Call show_next()
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Fills lookup tables that line up by index: bar_d_c, bar_at, gbar and ybar all use indices 0
    ''' to 21, with 0 to 10 holding the D names and 11 to 21 the R names; bar_m_c holds six entries.
    ''' </summary>
    Sub ext_def() ' 2009/12/05 変更
        bar_m_c(0) = "SD295" : bar_m_c(1) = "SD345"
        bar_m_c(2) = "SD390" : bar_m_c(3) = "SD490"
        bar_m_c(4) = "SR235" : bar_m_c(5) = "SR295"

        bar_d_c(0) = "D10" : bar_d_c(1) = "D13"
        bar_d_c(2) = "D16" : bar_d_c(3) = "D19"
        bar_d_c(4) = "D22" : bar_d_c(5) = "D25"
        bar_d_c(6) = "D29" : bar_d_c(7) = "D32"
        bar_d_c(8) = "D35" : bar_d_c(9) = "D38"
        bar_d_c(10) = "D41"
        bar_d_c(11) = "R9" : bar_d_c(12) = "R13"
        bar_d_c(13) = "R16" : bar_d_c(14) = "R19"
        bar_d_c(15) = "R22" : bar_d_c(16) = "R25"
        bar_d_c(17) = "R28" : bar_d_c(18) = "R32"
        bar_d_c(19) = "R35" : bar_d_c(20) = "R38"
        bar_d_c(21) = "R41"

        ' Each bar_at entry belongs to the bar_d_c name at the same index, e.g. bar_at(5) = 5.07
        ' goes with "D25".
        bar_at(0) = 0.71 : bar_at(1) = 1.27
        bar_at(2) = 1.99 : bar_at(3) = 2.87
        bar_at(4) = 3.87 : bar_at(5) = 5.07
        bar_at(6) = 6.42 : bar_at(7) = 7.94
        bar_at(8) = 9.57 : bar_at(9) = 11.4
        bar_at(10) = 13.4

        bar_at(11) = 0.64 : bar_at(12) = 1.33
        bar_at(13) = 2.01 : bar_at(14) = 2.84
        bar_at(15) = 3.8 : bar_at(16) = 4.91
        bar_at(17) = 6.16 : bar_at(18) = 8.04
        bar_at(19) = 9.62 : bar_at(20) = 11.34
        bar_at(21) = 13.2


        ' gbar and ybar share the bar_d_c index too; for R names both equal the name's number,
        ' while for D names only ybar does, e.g. index 6 ("D29") has ybar 29 but gbar 33.
        gbar(0) = 11 : gbar(1) = 14 : gbar(2) = 18 : gbar(3) = 21 ': gbar(0:3)径(9mm~19mm)
        gbar(4) = 25 : gbar(5) = 28 : gbar(6) = 33 : gbar(7) = 36 ': gbar(4:7)径(22mm~32mm)
        gbar(8) = 40 : gbar(9) = 43 : gbar(10) = 47 '            gbar(8:10)径(35mm~41mm)

        gbar(11) = 9 : gbar(12) = 13 : gbar(13) = 16 : gbar(14) = 19 ': gbar(11:14)径((R)9mm~19mm)
        gbar(15) = 22 : gbar(16) = 25 : gbar(17) = 28 : gbar(18) = 32 'gbar(15:18)径((R)22mm~32mm)
        gbar(19) = 35 : gbar(20) = 38 : gbar(21) = 41 '             gbar(19:21)径((R)35mm~41mm)

        ybar(0) = 10 : ybar(1) = 13 : ybar(2) = 16 : ybar(3) = 19 ': ybar(0:3)径(10mm~19mm)
        ybar(4) = 22 : ybar(5) = 25 : ybar(6) = 29 : ybar(7) = 32 ': ybar(4:7)径(22mm~32mm)
        ybar(8) = 35 : ybar(9) = 38 : ybar(10) = 41 '            ybar(8:10)径(35mm~41mm)

        ybar(11) = 9 : ybar(12) = 13 : ybar(13) = 16 : ybar(14) = 19 ': ybar(11:14)径((R)9mm~19mm)
        ybar(15) = 22 : ybar(16) = 25 : ybar(17) = 28 : ybar(18) = 32 'ybar(15:18)径((R)22mm~32mm)
        ybar(19) = 35 : ybar(20) = 38 : ybar(21) = 41 '             ybar(19:21)径((R)35mm~41mm)

        ' datf_ind maps logical field numbers 0 to 17 onto datf slots, and import_data writes
        ' through it; e.g. datf_ind(15) = 8, so t_sn(0) lands in datf(8).
        datf_ind(0) = 0 : datf_ind(1) = 1 : datf_ind(2) = 10 : datf_ind(3) = 11 : datf_ind(4) = 20 : datf_ind(5) = 21
        datf_ind(6) = 3 : datf_ind(7) = 13 : datf_ind(8) = 23 : datf_ind(9) = 7
        datf_ind(10) = 17 : datf_ind(11) = 27 : datf_ind(12) = 5 : datf_ind(13) = 25
        datf_ind(14) = 6 : datf_ind(15) = 8 : datf_ind(16) = 9 : datf_ind(17) = 29

        ' datsize is the stride between records: record n starts at (n - 1) * datsize + 1, so
        ' record 3 starts at 2 * datsize + 1.
        datsize = DATA_BYTE
        pr_xw = 92 : pr_yw = 22
    End Sub

    ''' <summary>
    ''' Returns the number of records that beam_170 accepted. The arrays declared below are locals,
    ''' so the import works on its own copies and leaves the form's same-named arrays used by
    ''' printing alone.
    ''' </summary>
    Function import_data() As Integer ' 2009/06/23 変更
        Dim i_loop, count As Integer
        Dim line_text1, line_text2, line_text3, line_text4 As String
        Dim data_text1, data_text2, data_text3 As String
        Dim p As Integer
        ' Sized 0 to Dnmax, matching the write loop in beam_170 and the read loop in beam_ref.
        Dim datf(Dnmax + 1 - 1) As Single
        Dim dati(Snmax + 1 - 1) As Integer
        '
        Dim t_datal(), t_sn(), t_datan() As Single
        Dim count2 As Integer
        Dim iy As Integer
        Dim kei_mat() As Integer
        Dim a1(), b1() As Integer
        Dim c1(,) As Single
        Dim d1() As Single
        Dim title As String
        Dim b As Integer
        Dim opt() As Integer ' 2009/02/27
        Dim datal() As Single ' 2009/10/04
        Dim ud(2) As Integer

        '///ＦＲＣ追加項目
        Dim resf(Rnmax + 1 - 1) As Single
        '//異形鉄筋1999.06.03
        opt = New Integer(Dn - 1) {}
        '///ＦＲＣ追加項目
        '

        ' 2009/02/27
        ' 0番目 実行モード情報
        ' 2番目 短期付着の検討	
        ' 3番目 長期付着の検討	
        ' 4番目 SI(Site Information file)フォーマットの読み込み
        kei_mat = New Integer(10) {}
        ' The header arrays have two rows because iy, read from each member, picks row 0 or 1.
        a1 = New Integer(1) {}
        b1 = New Integer(1) {}
        c1 = New Single(1, 1) {}
        d1 = New Single(1) {}
        ' datal is the shared parse buffer for most lines; its 17 slots hold the highest index,
        ' 16, read from it.
        datal = New Single(16) {}

        t_sn = New Single(16) {}
        t_datal = New Single(16) {}
        t_datan = New Single(16) {}
        'データファイルの初期化を行う
        For i_loop = 0 To Dnmax ' 2009/06/23
            ' These defaults are set once before the member loop, not per member, so a slot a
            ' member does not overwrite keeps the previous member's value.
            datf(i_loop) = 0.0#
        Next i_loop
        datf(31) = 4.0# : datf(32) = 1.0# : datf(33) = 1.0#
        For i_loop = 0 To Snmax ' 2009/06/23
            If i_loop <= 17 Then
                ' Within dati 0 to 17, the slots at offset 4 of each group of six (4, 10 and 16)
                ' start at 2 and all others at 0.
                If (i_loop Mod 6) = 4 Then : dati(i_loop) = 2
                Else : dati(i_loop) = 0
                End If
            Else
                dati(i_loop) = 0
            End If
        Next i_loop
        dati(18) = 4  '///90/10/01
        '///ＦＲＣ追加項目
        For i_loop = 0 To Rnmax
            resf(i_loop) = 0.0#
        Next i_loop
        '///ＦＲＣ追加項目

        For i_loop = 0 To 9
            opt(i_loop) = 0
        Next i_loop
        opt(1) = 100 : opt(2) = 200
        opt(3) = 1 : opt(4) = 0 '///baseモード
        '
        FileOpen(2, FilExp, OpenMode.Input) '- 2009/07/13
        ' Finally closes channel 2 and clears the import flag even when a read or parse throws;
        ' the exception still reaches the caller.
        Try
        ' 2009/02/27
        line_text1 = LineInput(2)
        line_text2 = LineInput(2)
        line_text3 = LineInput(2)
        Call get_kei_mat(line_text1, kei_mat)
        '
        Call txt_to_val(line_text2, datal, count, 4)
        ' Adding 0.1 before conversion keeps a value read slightly under a whole number from
        ' dropping, e.g. 2.9999 becomes 3.0999 and converts to 3.
        a1(0) = CInt(datal(0) + 0.1)
        b1(0) = CInt(datal(1) + 0.1)
        c1(0, 0) = datal(2)
        c1(0, 1) = datal(3)
        d1(0) = datal(4)
        '
        Call txt_to_val(line_text3, datal, count, 4)
        a1(1) = CInt(datal(0) + 0.1)
        b1(1) = CInt(datal(1) + 0.1)
        c1(1, 0) = datal(2)
        c1(1, 1) = datal(3)
        d1(1) = datal(4)
        '
        import = 1 '///1999.06.22
        count2 = 0 '///1999.06.22
        ' EOF is tested only at the start of a block, and each block reads six lines: the name
        ' line, the index line and four coefficient lines.
        Do While Not EOF(2)
            '///以降データの取り込み
            ' ラインテキストの読み込み
            line_text1 = LineInput(2)
            ' 1行目データは部材名とコメント
            i_loop = 0
            ' The name line is cut at spaces: the first token becomes title, the second
            ' data_text2, and data_text3 takes the uncut remainder after the second cut.
            title = "" : data_text2 = "" : data_text3 = ""
            Do
                Call get_sub_string(line_text1, " ", data_text1, line_text2, count)
                ' A count of zero or less means no token was found, which ends the split early and
                ' leaves the later names empty.
                If count <= 0 Then
                    Exit Do
                ElseIf i_loop = 0 Then
                    title = data_text1
                ElseIf i_loop = 1 Then
                    data_text2 = data_text1
                Else
                    Exit Do
                End If
                i_loop = i_loop + 1
                line_text1 = line_text2
                If i_loop = 2 Then
                    data_text3 = line_text1
                End If
            Loop
            line_text1 = LineInput(2)
            ' Fields 0 to 4 go to memb_index, 5 to the recalculation flag, 6 to dati(21) and 7 to
            ' opt(9).
            Call txt_to_val(line_text1, datal, count, 7)
            For i_loop = 0 To 4
                memb_index(i_loop) = CInt(datal(i_loop) + 0.1)
            Next i_loop
            ' iy indexes the two-row header arrays, so it must be 0 or 1.
            iy = memb_index(1)
            opt(7) = CInt(datal(5) + 0.1)
            ' Values above 1 become 1; values of 1 or less are kept as read.
            If opt(7) > 1 Then : opt(7) = 1 : End If '///再計算指定は１（有）以外は強制的に０とする

            dati(21) = CInt(datal(6) + 0.1) '／／　複配筋フラグ

            opt(9) = CInt(datal(7) + 0.1) '/// SRC指定

            ' 2行目データは鉄筋、構造物種別、主筋位置など
            'txt_to_val で空文字列はエラー処理されない

            line_text1 = LineInput(2)
            line_text2 = LineInput(2)
            line_text3 = LineInput(2)
            line_text4 = LineInput(2)
            'RCの場合、次のデータは ld設計用データとなっている
            Call txt_to_val(line_text1, datal, count, 16)          ' coef.大梁　接合部用 v2.2
            Call txt_to_val(line_text2, t_sn, count, 14)           ' coef.大梁　接合部用 v2.2
            Call txt_to_val(line_text3, t_datal, count, 10)        ' coef.柱    接合部用 v2.2
            Call txt_to_val(line_text4, t_datan, count, 9)         ' coef.大梁　接合部用 v2.2
            ' With snow_case positive, t_datal takes its first five values from t_datan and slots
            ' 5 to 9 are cleared.
            If snow_case > 0 Then
                For i_loop = 0 To 4
                    t_datal(i_loop) = t_datan(i_loop)
                Next i_loop
                For i_loop = 5 To 9 ' 2009/02/27
                    t_datal(i_loop) = 0.0#
                Next i_loop
            End If
            '3行目データは断面形状と各断面部の幅せい、カバー、対応鉄筋、加えて
            '  コンクリートの強度を読み込み（比較用のIcは未考慮 2000.06.14）

            For i_loop = 0 To 5
                ' i_loop Mod 2 alternates datal(0) and datal(1), so datf slots 0, 10 and 20 get
                ' datal(0) and slots 1, 11 and 21 get datal(1).
                datf(datf_ind(i_loop)) = datal(i_loop Mod 2)
            Next i_loop
            dati(18) = CInt(datal(2) + 0.1)
            dati(19) = CInt(datal(3) + 0.1)

            'RCの場合、次のデータ順は上側　上段１段目，２段目　下側　上段　ｎ段目　のように続く
            '数値の最後の２桁が段目，残りが本数で表されている

            ' datal(4¥ 7)は配筋データである。((R)での使用は change 2004/03/09)
            p = 4
            Dim j As Integer
            ' Each of the three groups fills six dati slots (0 to 5, 6 to 11, 12 to 17): two
            ' values split by 100, e.g. 402 gives 4 and 2, then datal(10 + i) split by 1000, e.g.
            ' 13025 gives 13 and 25.
            For i_loop = 0 To 2
                count = 0
                Do While count <= 1
                    j = CInt(datal(p)) 'Conversion from Single to integer
                    dati(6 * i_loop + 2 * count) = CInt(j \ 100)
                    dati(6 * i_loop + 2 * count + 1) = CInt(j Mod 100)
                    p = p + 1
                    count = count + 1
                Loop
                j = CInt(datal(10 + i_loop))
                dati(4 + 6 * i_loop) = CInt(j \ 1000)
                dati(5 + 6 * i_loop) = CInt(j Mod 1000)
            Next i_loop

            Dim t_data1, t_data2 As Integer
            ' With datal(14) = 2 the two flags pick the action on groups 0 and 2: (0,1) leaves
            ' them, (0,0) copies group 0 over group 2, (1,1) copies group 2 over group 0, and any
            ' other pair swaps them.
            If Int(datal(14) + 0.1) = 2 Then
                ' 片面配筋で載荷状態が下端の場合  - 2009/02/27 if文エラー修正
                t_data1 = CInt(datal(15) + 0.1) '/// radio button with idx 0
                t_data2 = CInt(datal(16) + 0.1) '/// radio button with idx 1
                If (t_data1 = 0 And t_data2 = 1) Then
                ElseIf (t_data1 = 0 And t_data2 = 0) Then ' 配筋する時
                    For i_loop = 0 To 5
                        dati(12 + i_loop) = dati(i_loop)
                    Next i_loop
                ElseIf (t_data1 = 1 And t_data2 = 1) Then ' 配筋した時
                    For i_loop = 0 To 5
                        dati(i_loop) = dati(12 + i_loop)
                    Next i_loop
                Else
                    For i_loop = 0 To 5
                        ' p is no longer needed as a read position here, so it serves as the swap
                        ' temporary.
                        p = dati(i_loop)
                        dati(i_loop) = dati(12 + i_loop)
                        dati(12 + i_loop) = p
                    Next i_loop
                End If
            ElseIf Int(datal(14) + 0.1) = 3 Then
                ' With datal(14) = 3, only the flag pair (1,0) leaves the groups as read; every
                ' other pair swaps them.
                t_data1 = CInt(datal(15) + 0.1) : t_data2 = CInt(datal(16) + 0.1)
                If t_data1 = 1 And t_data2 = 0 Then
                Else
                    For i_loop = 0 To 5
                        p = dati(i_loop)
                        dati(i_loop) = dati(12 + i_loop)
                        dati(12 + i_loop) = p
                    Next i_loop
                End If
            End If

            'coef. for calculating ld !!! 2000.6.2
            For i_loop = 0 To 6
                ' Only t_sn 0 to 6 are scaled, e.g. 250 becomes 2.5; the later slots are used as
                ' read.
                t_sn(i_loop) = t_sn(i_loop) / 100.0#
            Next i_loop

            datf(datf_ind(15)) = t_sn(0)
            ' Each remainder subtracts one pair from t_sn(0), e.g. 5.0 - 1.2 - 1.3 = 2.5.
            datf(34) = t_sn(0) - t_sn(1) - t_sn(2) ' needs for λdc
            datf(37) = t_sn(0) - t_sn(3) - t_sn(4)
            ' a1 for the selected header row picks which pair fills datf slots 9 and 29; a value
            ' other than 1, 2 or 3 sets both to zero.
            If a1(iy) = 1 Then
                datf(datf_ind(16)) = t_sn(1) : datf(datf_ind(17)) = t_sn(2)
            ElseIf a1(iy) = 2 Then
                datf(datf_ind(16)) = t_sn(3) : datf(datf_ind(17)) = t_sn(4)
            ElseIf a1(iy) = 3 Then
                datf(datf_ind(16)) = t_sn(5) : datf(datf_ind(17)) = t_sn(6)
            Else
                datf(datf_ind(16)) = 0.0#
                datf(datf_ind(17)) = 0.0#
            End If
            datf(30) = t_sn(7) 'coef. for determining ld   v2.2 !!! 2000.6.2

            ' A datal(13) below 0.1 falls back to t_sn(9); otherwise one tenth of it is used, e.g.
            ' 24 gives 2.4.
            If datal(13) < 0.1 Then
                datf(31) = t_sn(9)
            Else
                datf(31) = 0.1 * datal(13)
            End If

            datf(32) = c1(iy, 0) : datf(33) = c1(iy, 1)
            datf(36) = d1(iy)

            ' opt(1) and opt(2) are reset for every member, and opt(0) is b1 of the selected row
            ' plus one.
            opt(1) = 100 : opt(2) = 200 : opt(0) = b1(iy) + 1
            opt(6) = CInt(t_sn(10) + 0.1)

            dati(22) = CInt(t_sn(11) + 0.1)
            dati(23) = CInt(t_sn(12) + 0.1)
            dati(Snmax) = CInt(t_sn(8) + 0.1)

            '///既製杭の場合!!
            If memb_index(3) = 0 And q_beam = 1 Then : opt(0) = 1 : End If
            If datf(37) < 0.1 Then : opt(0) = 1
            ElseIf t_sn(13) > datf(32) Then : datf(32) = t_sn(13)
            End If

            ' datf(43) is a factor floored at 1.0, e.g. 0.8 becomes 1.0, and it scales the moment
            ' slots filled below.
            datf(43) = t_sn(14)
            ' 接合部材については 1.0以上の設定
            If (datf(43) < 1#) Then : datf(43) = 1.0# : End If

            ' t_datal(0) is stored with its sign flipped, while the moments and loads below are
            ' stored as absolute values.
            datf(datf_ind(6)) = -t_datal(0)
            'N+
            datf(datf_ind(7)) = t_datal(1)
            'N-
            datf(datf_ind(8)) = t_datal(2)
            'coef. for determ. ld   v2.2   M+  !!!change 2000.6.2
            datf(datf_ind(9)) = datf(43) * Math.Abs(t_datal(5))
            'coef. for determ. ld   v2.2   M-
            datf(datf_ind(10)) = datf(43) * Math.Abs(t_datal(6))
            'coef. for determ. ld   v2.2   M-
            datf(datf_ind(11)) = datf(43) * Math.Abs(t_datal(7))
            '
            datf(datf_ind(12)) = Math.Abs(t_datal(3)) 'q  ,linear bar load
            datf(datf_ind(13)) = Math.Abs(t_datal(4)) '重力1/03/09
            datf(datf_ind(14)) = datf(43) * Math.Abs(t_datal(8))

            datf(Dnmax) = t_datal(Dn) ' QL	'daf(44、RCの長期せん断力追加、1/03/23
            '現行版ではDatf(Dnmaxold)となっている

            If opt(9) > 0 Then
                ' Slots 38 to 42 are written only when opt(9) is positive; otherwise they keep
                ' their earlier contents.
                datf(38) = -t_datan(5) : datf(39) = t_datan(6) : datf(40) = t_datan(7)  '重力1/03/09
                datf(41) = Math.Abs(t_datan(8)) : datf(42) = Math.Abs(t_datan(9))  ' 'qb/////1999.06.07
            End If

            ' Unlike the two absolute copies above, datf(35) sums t_datal(3) and t_datal(4) with
            ' their signs.
            datf(35) = t_datal(3) + t_datal(4)
            '///ＦＲＣ追加項目
            ''''''''''''''''''''''''''''''''''''''''''''''''''''''
            count2 = count2 + 1
            ' count2 is raised first so records are numbered from 1. A member that beam_170 rejects
            ' is not counted, and the next one takes its record.
            b = beam_170(datf, dati, resf, opt, ud, title, data_text2, data_text3, kei_mat, count2)
            If b = 0 Then count2 = count2 - 1
            '内部ファイル数に応じたデータの書き込み
            '//2000.08.02
            ''''''''''''''''''''''''''''''''''''''''''''''''''''''
        Loop
        Finally
        ' Runs on both normal end and error, so channel 2 is always released.
        FileClose(2) ' 2009/12/05
        import = 0
        End Try
        import_data = count2
    End Function

    ''' <summary>
    ''' Runs beam_150 first; on a zero result nothing is written and 0 is returned. Otherwise it
    ''' writes, in fixed order, 5 and then 10 Shorts of index data, datf as Singles, dati as Shorts,
    ''' resf as Singles, 10 opt, 3 ud and 11 kei_mat Shorts, the two names and 8 padding bytes.
    ''' </summary>
    Function beam_170(ByVal datf() As Single, ByVal dati() As Integer, ByVal resf() As Single, ByVal opt() As Integer, ByVal ud() As Integer, ByVal title As String, ByVal l_name As String, ByVal r_name As String, ByVal kei_mat() As Integer, ByVal n As Integer) As Integer
        ' 2009/12/21
        Dim bf As Byte : bf = 0
        Dim internal, loop_count, i As Integer
        '
        '   Ｒｃ，ＳＲＣ断面煮算
        '
        i = beam_150(datf, dati, resf, opt, ud, kei_mat) '  Ｒｃ、ＳＲＣ応力度・ひび割れ計算
        If i = 0 Then
            beam_170 = 0
            Exit Function
        End If
        '///１９９９．０７．２２
        If mode = 0 Then
            ' With mode 0 the record number is used directly; otherwise ng_index(n) gives the
            ' record number.
            internal = (n - 1) * datsize + 1
        Else
            internal = (ng_index(n) - 1) * datsize + 1
        End If
        ' The start position is passed to title_fil, and the FilePut calls after it continue from
        ' there.
        Call title_fil(title, 0, internal)

        For i = 0 To 4
            ' CShort raises OverflowException for a value outside the Short range, which stops the
            ' write partway through the record.
            FilePut(1, CShort(memb_index(i))) ' 2009/12/21
        Next i
        For i = 0 To 9
            FilePut(1, CShort(err_index(i))) ' 2009/11/02 2009/12/21
        Next i
        For i = 0 To Dnmax
            FilePut(1, datf(i)) '
        Next i
        For i = 0 To Snmax
            FilePut(1, CShort(dati(i)))
        Next i
        For i = 0 To Rnmax
            FilePut(1, resf(i))
        Next i
        For i = 0 To 9
            FilePut(1, CShort(opt(i)))
        Next i
        For i = 0 To 2
            FilePut(1, CShort(ud(i)))
        Next i
        For i = 0 To 10
            FilePut(1, CShort(kei_mat(i)))
        Next i

        Call name_fil(l_name, 0)
        Call name_fil(r_name, 0)

        ' Eight zero bytes close the record; beam_ref reads and discards the same eight.
        For i = 1 To 8 ' 2009/12/21
            FilePut(1, bf)
        Next i
        beam_170 = 1
    End Function
    ''' <summary>
    ''' Reads the record beam_170 wrote, field for field in the same order, into the caller's
    ''' variables through ByRef; nPrn = 1 uses the record number directly whatever the mode. Always
    ''' returns 1.
    ''' </summary>
    Function beam_ref(ByRef datf() As Single, ByRef dati() As Integer, ByRef resf() As Single, ByRef opt() As Integer, ByRef ud() As Integer, ByRef title As String, ByRef l_name As String, ByRef r_name As String, ByRef kei_mat() As Integer, ByVal n As Integer, Optional ByVal nPrn As Integer = 0) As Integer
        Dim bf As Byte
        Dim internal As Integer
        Dim i As Integer
        Dim t_dat As Short

        If mode = 0 Or nPrn = 1 Then ' 2014/04/18 Added nPrn 
            internal = (n - 1) * datsize + 1
        Else
            internal = (ng_index(n) - 1) * datsize + 1
        End If
        ' Passing 1 rather than the 0 used in beam_170 is the only difference in this call.
        Call title_fil(title, 1, internal)

        For i = 0 To 4
            ' Each stored Short is read into t_dat and then widened into the Integer array.
            FileGet(1, t_dat) ' 2009/12/21
            memb_index(i) = t_dat
        Next i
        For i = 0 To 9
            FileGet(1, t_dat) ' 2009/12/21
            err_index(i) = t_dat
        Next i
        For i = 0 To Dnmax
            FileGet(1, datf(i))
        Next i
        For i = 0 To Snmax
            FileGet(1, t_dat) ' 2009/12/21
            dati(i) = t_dat
        Next i
        For i = 0 To Rnmax
            FileGet(1, resf(i))
        Next i
        For i = 0 To 9
            FileGet(1, t_dat) ' 2009/12/21
            opt(i) = t_dat
        Next i
        For i = 0 To 2
            FileGet(1, t_dat) ' 2009/12/21
            ud(i) = t_dat
        Next i
        For i = 0 To 10
            FileGet(1, t_dat) ' 2009/12/21
            kei_mat(i) = t_dat ' 2009/06/23
        Next i

        Call name_fil(l_name, 1)
        Call name_fil(r_name, 1)
        ' The padding bytes are read only so that reading covers the whole record as written.
        For i = 1 To 8 ' 2009/12/21
            FileGet(1, bf)
        Next i
        beam_ref = 1 '1999.8.16
    End Function
End Class
