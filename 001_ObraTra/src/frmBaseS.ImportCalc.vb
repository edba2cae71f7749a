' Imports a text file of member data, computes section capacities and failure counts for each
' member, and stores one fixed-length record per member in the file open as number 1. It then
' reads those records back for display, for browsing failing members only, for printing and for an
' M-N graph. import_data parses each member block and hands it to base_170, which runs base_150
' and writes the record. base_ref reads the same layout back into the form's shared datf1, datf2,
' dati, resf1 and title. base_150 fills resf1 through get_m, get_q and set_mn and counts failed
' checks into err_index, which cboMode scans to build ng_index. In NG mode, member positions go
' through ng_index, so ng_index must be built before mode becomes 1.
Imports System.Math

Partial Public Class frmBaseS
    Inherits System.Windows.Forms.Form



    ' ===============================================================
    '   コンボボックス関連処理
    ' ===============================================================

    Private Sub cboMode_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboMode.SelectedIndexChanged

        Dim i As Integer, j As Integer, n As Integer
        ' Index 0 is normal mode and 1 is NG mode, so an index equal to mode means nothing
        ' changed.
        If cboMode.SelectedIndex = mode Then Exit Sub
        If cboMode.SelectedIndex = 1 Then
            ng_count = 0
            ' The scan runs while mode is still 0, so base_ref reads records 1 to counter by plain
            ' number, and the err_index counts come from each stored record rather than from a new
            ' calculation.
            For i = 1 To counter
                base_ref(datf1, datf2, dati, resf1, title, i)
                n = 0
                For j = 0 To 9
                    If err_index(j) > 0 Then n = n + 1
                Next
                If n > 0 Then
                    ng_count = ng_count + 1
                    ' ng_index is 1-based and holds record numbers; with counter 5 and failures
                    ' only in records 2 and 4, the scan leaves ng_index(1)=2, ng_index(2)=4 and
                    ' ng_count=2.
                    ng_index(ng_count) = i
                End If
            Next
            If ng_count = 0 Then
                MsgBox("NG部材はありません", MsgBoxStyle.Information, job_name)
                ' Resetting the selection raises this event again. Mode is still 0 then, so the
                ' handler exits at its first check. The member shown is read back over the scan's
                ' last one.
                cboMode.SelectedIndex = 0
                base_ref(datf1, datf2, dati, resf1, title, current)
                Exit Sub
            Else
                mode = 1
                title_set()
            End If
        Else
            mode = 0
            title_set()
        End If
        ' current is a position in the active numbering, so in NG mode position 1 maps through
        ' ng_index to the first failing record; mode must be set before this reload.
        current = 1
        base_ref(datf1, datf2, dati, resf1, title, current)
        show_dat()
        show_res()
        set_stat()

    End Sub

    Private Sub cboTitle_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboTitle.SelectedIndexChanged

        Dim I As Integer
        ' While frm_act is 1, a selection change is ignored and no record is read.
        If frm_act = 1 Then Exit Sub
        ' Combo entries are 0-based and positions 1-based; in NG mode base_ref resolves the
        ' position through ng_index.
        I = cboTitle.SelectedIndex + 1
        If base_ref(datf1, datf2, dati, resf1, title, I) = 1 Then
            current = I
            show_dat()
            show_res()
        Else
            cboTitle.SelectedIndex = current - 1
        End If
        set_stat()

    End Sub

    ' ===============================================================
    '   印刷処理
    ' ===============================================================

    Private Sub btnPrint_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPrint.Click

        print_begin()

    End Sub

    Private Sub btnPreview_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPreview.Click

        preview_begin()

    End Sub

    ' ===============================================================
    '   移動ボタン
    ' ===============================================================

    Private Sub btnBefore_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnBefore.Click

        show_before()

    End Sub

    Private Sub btnNext_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnNext.Click

        show_next()

    End Sub

    Private Sub btnClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    ' ===============================================================
    '   印刷処理関連
    ' ===============================================================

    Private Sub PrintDocument1_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage

        ' Both counters must be nonzero for a page to be drawn; otherwise HasMorePages keeps its
        ' default False and the job ends.
        If pr_page_count = 0 Or pr_data_count = 0 Then Exit Sub
        ' A page count of 1 marks the first page of a job, so pr_init sets up the layout once,
        ' from that page's bounds.
        If pr_page_count = 1 Then
            pr_init(e.Graphics, e.PageBounds.Width, e.PageBounds.Height)
            ' If pr_init leaves pr_xn or pr_yn at zero, both counters are reset and the job ends
            ' without drawing.
            If pr_xn = 0 Or pr_yn = 0 Then
                pr_page_count = 0
                pr_data_count = 0
                e.HasMorePages = False
                Exit Sub
            End If
        End If

        ' base_180 draws this page and returns a count; zero ends the job, and any other value
        ' requests one more page and advances both page counters.
        pr_data_count = base_180(e.Graphics)
        If pr_data_count = 0 Then
            pr_page_count = 0
            e.HasMorePages = False
        Else
            pr_page_count = pr_page_count + 1
            max_page = max_page + 1
            e.HasMorePages = True
        End If

    End Sub

    ' ===============================================================
    '   曲線表示
    ' ===============================================================

    Private Sub LinkShowGraph_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkShowGraph.LinkClicked

        Dim frm3 As frmShowGraph
        Dim i As Integer, k As Integer

        ' base_150 recomputes resf1 and err_index from the record now held in the shared arrays,
        ' so the graph follows the present input.
        If base_150(datf1, datf2, dati, resf1) = 0 Then Exit Sub

        ' k picks which half of each four-value group in datf1 belongs to the i end, by the same
        ' rule base_150 uses for npsw; with k=1 and i=2 the i end reads datf1(50) and the j end
        ' datf1(48), the reverse of k=0.
        k = 0
        If dati(0) = 4 Then
            If datf2(1) > datf2(0) + 0.1 Then k = 1
        Else
            If dati(0) <> 5 Then k = dati(1)
        End If
        For i = 0 To 4
            mn_curve0(0, i, 0) = datf1(40 + 4 * i + 2 * k)              'i部材端M
            mn_curve0(0, i, 1) = datf1(41 + 4 * i + 2 * k)
            mn_curve1(0, i, 0) = datf1(20 + 4 * i + 2 * k)              'i部材端最大Mz,My
            mn_curve1(0, i, 1) = datf1(21 + 4 * i + 2 * k)
        Next
        For i = 0 To 4
            mn_curve0(1, i, 0) = datf1(42 + 4 * i - 2 * k)              'j部材端M
            mn_curve0(1, i, 1) = datf1(43 + 4 * i - 2 * k)
            mn_curve1(1, i, 0) = datf1(22 + 4 * i - 2 * k)              'j部材端最大Mz,My
            mn_curve1(1, i, 1) = datf1(23 + 4 * i - 2 * k)
        Next
        ' mn_curve2 takes the curves base_150 stored, resf1(40..42) for one direction and
        ' resf1(43..45) for the other, mirrored so points 0 and 4 lie at minus and plus the
        ' largest axial value and points 1 and 3 at minus and plus the next; only points 1 to 3
        ' get a moment here.
        mn_curve2(0, 0, 0) = -resf1(41)
        mn_curve2(0, 1, 0) = -resf1(42)
        mn_curve2(0, 3, 0) = resf1(42)
        mn_curve2(0, 4, 0) = resf1(41)
        mn_curve2(1, 0, 0) = -resf1(44)
        mn_curve2(1, 1, 0) = -resf1(45)
        mn_curve2(1, 3, 0) = resf1(45)
        mn_curve2(1, 4, 0) = resf1(44)
        For i = 1 To 3
            mn_curve2(0, i, 1) = resf1(40)
            mn_curve2(1, i, 1) = resf1(43)
        Next
        ' mn_stress holds two demand points per end: the axial value plus and minus the end term,
        ' with one shared moment and without the datf1(60..63) factors that base_150 applies.
        mn_stress(0, 0, 0) = datf1(0) + datf1(3)
        mn_stress(0, 1, 0) = datf1(0) - datf1(3)
        mn_stress(0, 0, 1) = datf1(1) + datf1(5)
        mn_stress(0, 1, 1) = datf1(1) + datf1(5)
        mn_stress(1, 0, 0) = datf1(0) + datf1(9)
        mn_stress(1, 1, 0) = datf1(0) - datf1(9)
        mn_stress(1, 0, 1) = datf1(7) + datf1(11)
        mn_stress(1, 1, 1) = datf1(7) + datf1(11)


        ' All curve and stress arrays are filled before the modal dialog opens.
        frm3 = New frmShowGraph
        frm3.ShowDialog()


    End Sub

    ' ===============================================================
    '   データファイル関連処理
    ' ===============================================================

    Sub ext_def()

        Call stl_def()
        Call stl_def_add()
        ' datsize is the fixed record length from which base_170 and base_ref derive every record
        ' offset, so it must be set before any record is read or written.
        datsize = DATA_BYTE
        pr_xw = 92                                                  '印刷領域幅(mm)
        pr_yw = 20                                                  '印刷領域の高さ(mm)

    End Sub

    ''' <summary>
    ''' Reads FilExp as one header line followed by seven-line blocks per member: title, member
    ''' numbers, section row, two 20-value rows and one 13-value row. Returns the number of members
    ''' saved.
    ''' </summary>
    Function import_data() As Integer       'テキストファイル取り込み

        Dim cnt As Integer
        Dim n As Integer
        Dim datf0(64) As Single
        Dim datf2(7) As Single
        Dim dati(14) As Integer
        Dim datf3() As Single
        Dim i As Integer, ll As Integer
        Dim resf1(59) As Single
        Dim s1 As String
        Dim title As String
        Dim k As Integer
        Dim l As Integer

        ' The arrays are cleared only once, so any slot a block does not write, such as datf2
        ' entries beyond a shape's dimension count, keeps the previous member's value.
        ReDim datf3(19)
        For i = 0 To 64
            datf0(i) = 0
        Next i
        For i = 0 To 7
            datf2(i) = 0
        Next i
        For i = 0 To 14
            dati(i) = 0
        Next i
        For i = 0 To Rn
            resf1(i) = 0
        Next i

        ' The text file uses number 2 so that it can stay open beside file 1, which base_170
        ' writes during the import.
        FileOpen(2, FilExp, OpenMode.Input)
        Try
        s1 = LineInput(2)
        ' After each txt_to_val call, datf3 is read up to the index given as the last argument,
        ' here 0 to 6.
        Call txt_to_val(s1, datf3, l, 6)
        ' Assigning a Single to an Integer rounds to the nearest whole number with halves going to
        ' even; the added 0.1 moves an exact half upward, so 2.5 gives 3 rather than 2.
        dati(4) = datf3(0) + .1             'acn1i
        dati(5) = datf3(1) + .1             'acn2i
        datf0(13) = datf3(2)      'bmx の前後 mat(8)     'acci
        datf0(14) = datf3(3)     'bmy の前後 mat(8)     'zoi
        dati(8) = datf3(4) + .1             'lay
        dati(9) = datf3(5) + .1             'fai
        ' cnt is read once from the header and is later used only to choose between 1.3 and 1.2
        ' when dati(2) is 8.
        cnt = datf3(6) + .1               'sni 片開口の場合２

        ' import stays 1 for the whole loop and is cleared in Finally, so it is reset even when a
        ' read throws.
        import = 1                            '取り込み中に設定
        n = 0

        ' EOF is checked only before the title line, so each pass needs a complete seven-line
        ' block.
        Do While Not EOF(2)
            title = LineInput(2)
            s1 = LineInput(2)
            Call txt_to_val(s1, datf3, l, 4)
            For i = 0 To 4
                memb_index(i) = datf3(i) + 0.1   '部材連番をセット
            Next
            s1 = LineInput(2)
            Call txt_to_val(s1, datf3, l, 14)
            ' ll chooses the section kind. Below 2 gives dati(0)=7 with five dimensions and keeps
            ' ll in dati(1); 2 gives dati(0)=4 with four; anything larger gives dati(0)=5 with two
            ' and dati(1)=0. base_150 maps these to set_mn shapes 0, 1 and 2.
            ll = datf3(0) + .1                                  'nmn              2
            If ll < 2 Then                                                              ' 開断面 ll=1 の時
                dati(0) = 7
                For i = 0 To 4
                    datf2(i) = datf3(i + 1)
                Next i
                dati(1) = ll
            ElseIf ll = 2 Then                                                          ' 閉断面
                dati(0) = 4
                For i = 0 To 3
                    datf2(i) = datf3(i + 1)
                Next i
            Else                                                                        ' 変断面
                dati(0) = 5
                For i = 0 To 1
                    datf2(i) = datf3(i + 1)
                Next i
                dati(1) = 0
            End If
            dati(2) = datf3(6) + .1       'mat ヤング係数の番号 bs_e=1
            dati(3) = datf3(7) + .1       'stlf
            dati(6) = datf3(8) + .1       'mrx の前後 bzr       1
            dati(7) = datf3(9) + .1       'mry の前後 bzrc      0
            datf0(17) = datf3(10)                               'gamai         0
            datf0(60) = datf3(11) 'ssx   Ical/Isnet        1
            datf0(61) = datf3(12) 'ssy   Ical/Isnet        1
            datf0(62) = datf3(13) 'ssx3  Icalc/Isnet       1
            datf0(63) = datf3(14) 'ssy3  Icalc/Isnet       1

            s1 = LineInput(2)
            Call txt_to_val(s1, datf3, l, 19)
            For i = 0 To 19
                datf0(20 + i) = datf3(i)
            Next i
            s1 = LineInput(2)
            Call txt_to_val(s1, datf3, l, 19)
            For i = 0 To 19
                datf0(40 + i) = datf3(i)
            Next i
            s1 = LineInput(2)
            Call txt_to_val(s1, datf3, l, 12)
            ' This row is not copied straight across: values 0 to 4 and 7 to 10 keep their index,
            ' value 5 goes to datf0(6), value 11 goes to datf0(12), and values 6 and 12 serve only
            ' as multipliers in the reductions below.
            datf0(0) = datf3(0)
            For i = 1 To 4
                datf0(i) = datf3(i)
                datf0(6 + i) = datf3(6 + i)                     '         datf3(6)==datf0(5)
            Next i
            datf0(6) = datf3(5)
            datf0(5) = datf0(4)
            If datf3(6) > 0.1 Then
                ' For example, datf0(4)=50, datf3(6)=2 and datf0(6)=10 give 50 - 0.001*2*10 =
                ' 49.98; a negative result is set to zero.
                datf0(5) = datf0(4) - 0.001 * datf3(6) * datf0(6)   'Aw1
                If datf0(5) < 0 Then datf0(5) = 0
            End If
            datf0(12) = datf3(11)                               '         datf3(12)==datf0(11)
            datf0(11) = datf0(10)                               'Aw2
            If datf3(12) > 0.1 Then
                datf0(11) = datf0(10) - 0.001 * datf3(12) * datf0(12)
                If datf0(11) < 0 Then datf0(11) = 0
            End If
            ' datf0(15) and datf0(16) become the factors base_150 applies to resf1(46), (49), (52)
            ' and (55); dati(2)=3 gives 1.2 and dati(2)=6 gives 1.3.
            If dati(2) = 8 Then                             'Aw の面積: 鋼種区分によって決める
                If cnt = 1 Then
                    datf0(15) = 1.3
                    datf0(16) = 1.3
                Else
                    datf0(15) = 1.2
                    datf0(16) = 1.2
                End If
            Else
                If dati(2) <= 1 Or dati(2) = 6 Then
                    datf0(15) = 1.3
                    datf0(16) = 1.3
                Else
                    datf0(15) = 1.2
                    datf0(16) = 1.2
                End If
            End If
            ' base_150 multiplies datf0(60..63) in pairs to form fc, so flooring each at 1 keeps
            ' fc at 1 or more.
            For i = 60 To 63
                If datf0(i) < 1 Then datf0(i) = 1
            Next i

            n = n + 1
            ' n numbers members from 1 in file order, and base_170 computes and writes record n;
            ' its return value is not checked.
            k = base_170(datf0, datf2, dati, resf1, title, n)           'プロジェクトファイル・データをセーブ

        Loop
        Finally
        FileClose(2)
        import = 0                                          '取り込み完了で解除
        End Try
        import_data = n

    End Function

    ''' <summary>
    ''' Runs base_150 on the passed arrays, which fills resf1 and err_index in place, then writes
    ''' one record at the byte position for n.
    ''' </summary>
    Private Function base_170(ByVal datf1() As Single, ByVal datf2() As Single, ByVal dati() As Integer, _
                              ByVal resf1() As Single, ByVal title As String, ByVal n As Integer) As Integer

        Dim dump As Byte
        Dim i As Integer
        Dim st As Short
        Dim k As Integer
        Dim lng As Integer
        dump = 0
        k = base_150(datf1, datf2, dati, resf1)
        If k = 0 Then
            base_170 = 0
        Else
            If mode = 0 Then                                            '通常モード
                ' Records have a fixed length and positions start at 1, so record n begins at
                ' (n-1)*datsize+1; if datsize were 600, record 3 would begin at byte 1201.
                lng = (n - 1) * datsize + 1                         'フレーム位置計算
            Else                                                        'NGモード
                ' In NG mode n is a position in ng_index, not a record number.
                lng = (ng_index(n) - 1) * datsize + 1
            End If
            ' The FilePut calls below give no position, so each writes at the current file
            ' position and continues after title_fil.
            title_fil(title, 0, lng)

            ' Layout, in order: 5 member numbers, 10 check counts and 1 shape code as Short; Dn+1
            ' Singles of input; 8 Singles of dimensions; 15 Shorts from dati; Rn+1 Singles of
            ' results; 8 padding bytes. base_ref reads the same order, so any change must be made
            ' in both.
            For i = 0 To 4
                st = memb_index(i)
                FilePut(1, st)
            Next i
            For i = 0 To 9
                st = err_index(i)
                FilePut(1, st)
            Next i
            ' The shape code 1, 2 or 0 follows the same mapping from dati(0) as the k value in
            ' base_150.
            If dati(0) = 4 Then
                st = 1
            ElseIf dati(0) = 5 Then
                st = 2
            Else
                st = 0
            End If
            FilePut(1, st)
            For i = 0 To Dn
                FilePut(1, datf1(i))
            Next i
            For i = 0 To 7
                FilePut(1, datf2(i))
            Next i
            For i = 0 To 14
                ' Each dati value is narrowed to Short here, so it must fit the Short range.
                st = dati(i)
                FilePut(1, st)
            Next i
            For i = 0 To Rn
                FilePut(1, resf1(i))
            Next i

            For i = 1 To 8
                FilePut(1, dump)
            Next i

            base_170 = 1

        End If

    End Function

    ''' <summary>
    ''' Reads record n back into the passed arrays, memb_index and err_index, mirroring the layout
    ''' base_170 writes; it returns 1 in every path.
    ''' </summary>
    Private Function base_ref(ByRef datf1() As Single, ByRef datf2() As Single, ByRef dati() As Integer, _
                              ByRef resf1() As Single, ByRef title As String, ByVal n As Integer, _
                              Optional ByVal nPrn As Integer = 0) As Integer

        Dim dump As Byte
        Dim i As Integer
        Dim st As Short
        Dim lng As Integer

        ' フレーム位置計算
        If mode = 0 Or nPrn = 1 Then                                            '通常モード
            ' nPrn=1 forces plain record numbering even in NG mode.
            lng = (n - 1) * datsize + 1
        Else                                                        'NGモード
            lng = (ng_index(n) - 1) * datsize + 1
        End If

        ' タイトル・ファイル位置指定
        title_fil(title, 1, lng)
        For i = 0 To 4
            FileGet(1, st)
            memb_index(i) = st
        Next i
        For i = 0 To 9
            FileGet(1, st)
            err_index(i) = st
        Next i
        ' The stored shape code is read into st and dropped; dati(0) is restored from its own
        ' field below.
        FileGet(1, st)
        For i = 0 To Dn
            FileGet(1, datf1(i))
        Next i
        For i = 0 To 7
            FileGet(1, datf2(i))
        Next i
        For i = 0 To 14
            FileGet(1, st)
            dati(i) = st
        Next i
        For i = 0 To Rn
            FileGet(1, resf1(i))
        Next i
        For i = 1 To 8
            FileGet(1, dump)
        Next i
        base_ref = 1


    End Function

    ''' <summary>
    ''' Fills resf1 in five-slot groups of axial value, moment capacity, moment demand, shear
    ''' capacity and shear demand. It then counts into err_index every group whose capacity is below
    ''' its demand.
    ''' </summary>
    Private Function base_150(ByRef datf1() As Single, ByRef datf2() As Single, ByRef dati() As Integer, _
                              ByRef resf1() As Single) As Integer

        Dim n As Integer
        Dim k As Integer
        Dim npsw As Integer
        Dim ms(4) As Single
        Dim im As Integer
        Dim nx(4) As Single
        Dim fc As Single
        Dim bzr As Integer
        Dim bzrc As Integer
        Dim sigbs As Single

        For n = 0 To Rn
            resf1(n) = 0
        Next n
        For n = 0 To 9
            err_index(n) = 0
        Next n
        For n = 0 To 4
            ms(n) = 0
            nx(n) = 0
        Next n
        npsw = 0
        ' npsw picks which half of each four-value group in datf1 feeds the first pass. For a
        ' closed section it is 1 when datf2(1) exceeds datf2(0) by more than 0.1; otherwise it is
        ' dati(1).
        If dati(0) = 4 Then
            If datf2(1) > datf2(0) + 0.1 Then npsw = 1      'ケース選択　閉断面の）開断面
        Else
            npsw = dati(1)                                  'ケース選択　閉断面以外（）の部材取り出し
        End If
        ' k is the set_mn shape: 1 for dati(0)=4, 2 for 5, and 0 otherwise.
        k = 0
        If dati(0) = 4 Then
            k = 1
        ElseIf dati(0) = 5 Then
            k = 2
        End If

        bzr = dati(6)
        bzrc = dati(7)
        sigbs = datf1(17)
        fc = datf1(60) * datf1(62)
        ' Both ends share the same terms with opposite sign on the axial part; datf1(0)=100,
        ' fc=1.5 and datf1(3)=20 give 130 here and 70 in resf1(5).
        resf1(0) = datf1(0) + fc * datf1(3)                  'n応力度（前） mu  fc  mx1 my1
        resf1(2) = datf1(1) + fc * datf1(5)                  'my応力度（前）              my2(前)
        resf1(4) = datf1(2) + fc * datf1(6)                  'mz応力度（前）

        ' nx and ms take every fourth value from the 20-block, shifted by 2*npsw; ms(0) and ms(4)
        ' stay zero from the clearing above, so this curve has zero moment at both ends.
        nx(0) = datf1(20 + 2 * npsw)
        nx(1) = datf1(24 + 2 * npsw)
        nx(2) = datf1(28 + 2 * npsw)
        nx(3) = datf1(32 + 2 * npsw)
        nx(4) = datf1(36 + 2 * npsw)
        ms(1) = datf1(25 + 2 * npsw)
        ms(2) = datf1(29 + 2 * npsw)
        ms(3) = datf1(33 + 2 * npsw)

        'ｉ応力度（前）
        resf1(1) = get_m(nx, ms, 4, resf1(0))               'ｉ部材mz　断面算定応力
        resf1(3) = get_q(datf1(36), resf1(0), bzr, bzrc, sigbs, 0)          'ｉ部材qy
        'j応力度（前）
        resf1(5) = datf1(0) - fc * datf1(3)                 'n応力度
        resf1(7) = datf1(1) + fc * datf1(5)                 'mz応力度
        resf1(9) = datf1(2) + fc * datf1(6)                 'my応力度
        resf1(6) = get_m(nx, ms, 4, resf1(5))               '断面算定応力
        resf1(8) = get_q(datf1(36), resf1(5), bzr, bzrc, sigbs, 0)

        '後
        fc = datf1(61) * datf1(63)
        resf1(10) = datf1(0) + fc * datf1(9)
        resf1(12) = datf1(7) + fc * datf1(11)
        resf1(14) = datf1(8) + fc * datf1(12)

        ' The second pass takes the other half of each group, so with npsw=1 it reads datf1(20)
        ' where the first pass read datf1(22).
        nx(0) = datf1(22 - 2 * npsw)
        nx(1) = datf1(26 - 2 * npsw)
        nx(2) = datf1(30 - 2 * npsw)
        nx(3) = datf1(34 - 2 * npsw)
        nx(4) = datf1(38 - 2 * npsw)
        ms(1) = datf1(27 - 2 * npsw)
        ms(2) = datf1(31 - 2 * npsw)
        ms(3) = datf1(35 - 2 * npsw)

        'ｉ応力度（後）
        resf1(11) = get_m(nx, ms, 4, resf1(10))               'ｉ部材mz　断面算定応力
        resf1(13) = get_q(datf1(36), resf1(10), bzr, bzrc, sigbs, 0)          'ｉ部材qy
        'j応力度（後）
        resf1(15) = datf1(0) - fc * datf1(9)              'n応力度
        resf1(17) = datf1(7) + fc * datf1(11)                 'mz応力度
        resf1(19) = datf1(8) + fc * datf1(12)               'my応力度
        resf1(16) = get_m(nx, ms, 4, resf1(15))               '断面算定応力
        resf1(18) = get_q(datf1(36), resf1(15), bzr, bzrc, sigbs, 0)
        ' set_mn replaces nx and ms with the computed curve for the npsw direction, which
        ' resf1(40..42) and the next capacities use.
        Call set_mn(k, npsw, datf2, dati(2), ms, nx)               'm - n   曲線のセット
        'ｉ小梁位置応力度

        resf1(20) = datf1(0) + datf1(13) * datf1(3)       'n応力度(前)
        resf1(22) = datf1(1) + datf1(13) * datf1(5)         'mz応力度(前)
        resf1(24) = datf1(2) + datf1(13) * datf1(6)       'my応力度(前)
        resf1(25) = datf1(0) - datf1(13) * datf1(3)       'n応力度(後)
        resf1(27) = datf1(1) + datf1(13) * datf1(5)         'mz応力度(後)
        resf1(29) = datf1(2) + datf1(13) * datf1(6)       'my応力度(後)

        resf1(40) = ms(1)
        resf1(41) = nx(4)
        resf1(42) = nx(3)
        resf1(46) = get_m(nx, ms, 4, resf1(20))       '断面算定応力
        resf1(49) = get_m(nx, ms, 4, resf1(25))
        ' datf1(15) is the 1.3 or 1.2 factor set at import.
        resf1(47) = datf1(15) * resf1(46)                   'lbyc?
        resf1(50) = datf1(15) * resf1(49)                   'lbyc?

        ' When dati(4) is 0 this block is skipped, and resf1(21), (23), (26), (28), (48) and (51)
        ' stay zero.
        If dati(4) > 0 Then
            nx(0) = datf1(40 + 2 * npsw)
            nx(1) = datf1(44 + 2 * npsw)
            nx(2) = datf1(48 + 2 * npsw)
            nx(3) = datf1(52 + 2 * npsw)
            nx(4) = datf1(56 + 2 * npsw)
            ms(1) = datf1(45 + 2 * npsw)
            ms(2) = datf1(49 + 2 * npsw)
            ms(3) = datf1(53 + 2 * npsw)
            resf1(21) = get_m(nx, ms, 4, resf1(20))
            resf1(23) = get_q(datf1(56), resf1(20), bzr, bzrc, sigbs, 1)
            resf1(48) = resf1(21)
            resf1(26) = get_m(nx, ms, 4, resf1(25))
            resf1(28) = get_q(datf1(56), resf1(25), bzr, bzrc, sigbs, 1)
            resf1(51) = resf1(26)
        End If
        ' im is 1 only when npsw is 0, so the second curve is built for the opposite direction and
        ' overwrites nx and ms.
        If npsw = 0 Then im = 1 Else im = 0
        'm-n　曲線
        Call set_mn(k, im, datf2, dati(2), ms, nx)


        resf1(30) = datf1(0) + datf1(14) * datf1(9)                 '後mw応力度
        resf1(32) = datf1(7) + datf1(14) * datf1(11)                        '後mz応力度
        resf1(34) = datf1(8) + datf1(14) * datf1(12)                        '後my応力度
        resf1(35) = datf1(0) - datf1(14) * datf1(9)                 '前mw応力度
        resf1(37) = datf1(7) + datf1(14) * datf1(11)                        '後mz応力度
        resf1(39) = datf1(8) + datf1(14) * datf1(12)                        '後my応力度
        ' resf1(43..45) keep the second curve for the graph, as resf1(40..42) keep the first.
        resf1(43) = ms(1)
        resf1(44) = nx(4)
        resf1(45) = nx(3)
        resf1(52) = get_m(nx, ms, 4, resf1(30))                 '断面算定応力
        resf1(55) = get_m(nx, ms, 4, resf1(35))
        resf1(53) = datf1(16) * resf1(52)                           'mbyc
        resf1(56) = datf1(16) * resf1(55)                           'mbyc
        ' When dati(5) is 0, resf1(31), (33), (36), (38), (54) and (57) stay zero.
        If dati(5) > 0 Then

            nx(0) = datf1(42 - 2 * npsw)
            nx(1) = datf1(46 - 2 * npsw)
            nx(2) = datf1(50 - 2 * npsw)
            nx(3) = datf1(54 - 2 * npsw)
            nx(4) = datf1(58 - 2 * npsw)
            ms(1) = datf1(47 - 2 * npsw)
            ms(2) = datf1(51 - 2 * npsw)
            ms(3) = datf1(55 - 2 * npsw)
            resf1(31) = get_m(nx, ms, 4, resf1(30))
            resf1(33) = get_q(datf1(56), resf1(30), bzr, bzrc, sigbs, 1)
            resf1(54) = resf1(31)
            resf1(36) = get_m(nx, ms, 4, resf1(35))
            resf1(38) = get_q(datf1(56), resf1(35), bzr, bzrc, sigbs, 1)
            resf1(57) = resf1(36)
        End If

        '------------------------------------------------- 許容性チェック---------------------------------------------

        For i As Integer = 0 To 3
            ' Groups start at 0, 5, 10 and 15; err_index(0) counts moment failures and
            ' err_index(1) shear failures, so each can reach 4.
            If resf1(5 * i + 1) < resf1(5 * i + 2) Then err_index(0) += 1
            If resf1(5 * i + 3) < resf1(5 * i + 4) Then err_index(1) += 1
        Next
        If dati(4) > 0 Then
            For i As Integer = 0 To 1
                ' err_index(2) and err_index(3) collect moment and shear failures of groups 20 and
                ' 25 here, and of groups 30 and 35 below.
                If resf1(5 * i + 21) < resf1(5 * i + 22) Then err_index(2) += 1
                If resf1(5 * i + 23) < resf1(5 * i + 24) Then err_index(3) += 1
            Next
        End If
        If dati(5) > 0 Then
            For i As Integer = 0 To 1
                If resf1(5 * i + 31) < resf1(5 * i + 32) Then err_index(2) += 1
                If resf1(5 * i + 33) < resf1(5 * i + 34) Then err_index(3) += 1
            Next
        End If
        If dati(8) > 0 Then
            For i As Integer = 0 To 1
                ' err_index(4) adds two checks per side: the capacity copy in resf1(48) or (51)
                ' against the factored value in resf1(47) or (50), and the shear pair of groups 20
                ' and 25.
                If resf1(3 * i + 48) < resf1(3 * i + 47) Then err_index(4) += 1
                If resf1(5 * i + 23) < resf1(5 * i + 24) Then err_index(4) += 1
            Next
        End If
        If dati(9) > 0 Then
            For i As Integer = 0 To 1
                ' The same two checks for the other side use resf1(54) against (53), resf1(57)
                ' against (56), and the shear pair of groups 30 and 35.
                If resf1(3 * i + 54) < resf1(3 * i + 53) Then err_index(4) += 1
                If resf1(5 * i + 33) < resf1(5 * i + 34) Then err_index(4) += 1
            Next
        End If

        base_150 = 1


    End Function


    'm-nの折れ点とn_valから　mの値を報告する
    Private Function get_m(ByVal n_val() As Single, ByVal m_val() As Single, _
                           ByVal max_point As Integer, ByVal nd As Single) As Single

        Dim i As Integer
        Dim na As Single
        Dim nb As Single
        Dim mna As Single
        Dim mnb As Single

        ' n_val must rise from index 0 to max_point. An nd outside that range returns 0, and so
        ' does an nd exactly equal to n_val(max_point), because the loop needs a breakpoint above
        ' nd.
        get_m = 0
        If nd < n_val(0) Or nd > n_val(max_point) Then Exit Function

        For i = 1 To max_point
            If nd < n_val(i) Then
                na = n_val(i - 1)
                nb = n_val(i)
                mna = m_val(i - 1)
                mnb = m_val(i)
                ' A segment narrower than 0.1 returns 0 instead of dividing by its width.
                If (nb - na) < 0.1 Then Exit Function
                ' Example: n_val -100, -50, 0, 50, 100, m_val 0, 20, 20, 20, 0 and nd=75 stop at
                ' i=4, giving 20 + (0-20)*25/50 = 10.
                get_m = mna + (mnb - mna) * (nd - na) / (nb - na)
                Exit For
            End If
        Next i

    End Function

    'Qy 算定用関数
    Private Function get_q(ByVal nu As Single, ByVal nd As Single, ByVal bn As Integer, ByVal br As Integer, _
                           ByVal f As Single, ByVal stat As Integer) As Single

        Dim sda As Single
        Dim sc As Single
        Dim dpo As Single
        Dim sa As Single
        Dim a As Single
        Dim d As Single
        Dim d1 As Single

        get_q = 0
        ' a is bn times br squared times 3.14159/4 times f, halved and scaled by 0.001; bn=4,
        ' br=10 and f=300 give about 47.12.
        a = bn * (3.14159 * br * br / 4) * f / 2
        a = 0.001 * a
        dpo = 0.5
        ' stat 0 cuts a to 80 percent and dpo from 0.5 to 0.4; base_150 passes 0 for the end
        ' groups and 1 for the groups gated by dati(4) and dati(5).
        If stat = 0 Then
            a = 0.8 * a
            dpo = 0.4
        End If

        sc = a / 1.73205
        sda = 0
        d1 = 0
        ' nd falls into three ranges: above nu-a, between -a and nu-a, or at or below -a; in the
        ' last range sda stays 0.
        If nd > (nu - a) Then
            sda = dpo * nd
            d1 = 2 * sc
        ElseIf nd > (-a) Then
            ' sda must be computed before dpo is reused below, and it is capped at dpo*(nu-a).
            sda = dpo * (nd + a)
            If sda > dpo * (nu - a) Then sda = dpo * (nu - a)
            d = nu - a - nd
            If d > a Then d = a
            ' Because d is capped at a, the root stays real, and d1 falls from 2*sc when d is 0 to
            ' sc when d reaches a.
            dpo = d / a
            dpo = Sqrt(1 - dpo * dpo)
            d1 = sc * (1 + dpo)
        Else
            ' The same cap holds here, where d passes a once the tension nd exceeds 2a.
            d = -a - nd
            If d > a Then d = a
            dpo = d / a
            dpo = Sqrt(1 - dpo * dpo)
            d1 = sc * (1 + dpo)
        End If

        ' The result is the larger of sda and d1; a=10, nu=100, nd=50 and stat 1 give sda 30 and
        ' d1 about 5.77, so 30 is returned.
        If sda > d1 Then
            sa = sda
        Else
            sa = d1
        End If
        get_q = sa

    End Function

    Private Sub set_mn(ByVal shape As Integer, ByVal dir As Integer, ByVal datf As Single(), ByVal mat As Integer, _
                       ByRef m As Single(), ByRef n As Single())

        Dim b As Single
        Dim cs As Integer
        Dim a As Single
        Dim d As Single
        Dim e As Single
        Dim lm As Single
        Dim c As Single
        Dim f As Single
        Dim g As Single
        Dim h As Single
        Dim i As Single
        Dim sa As Single

        ' Builds a five-point curve symmetric in n, with points -n(4), -n(3), 0, n(3), n(4) and
        ' moments 0, M, M, M, 0, where M is 0.01*lm*sa.
        n(2) = 0
        m(0) = 0
        m(4) = 0
        ' lm is 10 times the stl_f entry for material number mat.
        lm = 10 * stl_f(mat)
        d = 0
        ' Shape 0 takes five dimensions, each scaled by 0.1; dir 0 and dir 1 differ in sa and in
        ' n(3), which is halved only for dir 0.
        If shape = 0 Then
            b = 0.1 * datf(0)
            a = 0.1 * datf(1)
            c = 0.1 * datf(2)
            f = 0.1 * datf(3)
            e = 0.1 * datf(4)
            h = b - 2 * f
            If dir = 0 Then
                sa = a * f * (b - f) + h * h * c / 4 + 0.4292 * e * e * (h - 0.4467 * e)
                i = 2 * a * f + c * h
                g = i * lm
                h = c * h
                n(4) = g
                n(3) = g * h / (2 * i)
                d = lm * sa
            Else
                sa = a * a * f / 2 + h * c * c / 4 + 0.4292 * e * e * (c + 0.4467 * e)
                i = 2 * a * f + c * h
                g = i * lm          'kg/cm^2
                h = c * h           'kgm
                n(4) = g
                n(3) = g * h / i
                d = lm * sa
            End If
        ElseIf shape = 1 Then
            b = 0.1 * datf(0)
            a = 0.1 * datf(1)
            ' Shape 1 uses datf(0) and datf(1) as its two sides; unless they are within 0.1 of
            ' each other, dir 0 puts the larger in b and dir 1 the smaller.
            If Abs(datf(0) - datf(1)) < 0.1 Then

            ElseIf dir = 0 Then
                If datf(0) < datf(1) Then
                    b = 0.1 * datf(1)
                    a = 0.1 * datf(0)
                End If
            Else
                If datf(0) > datf(1) Then
                    b = 0.1 * datf(1)
                    a = 0.1 * datf(0)
                End If
            End If
            c = 0.1 * datf(2)
            ' c and f both take datf(2).
            f = 0.1 * datf(2)
            e = 0.1 * datf(3)
            h = b - 2 * f

            i = a * b * b / 4
            g = (a - 2 * c) * h * h / 4
            ' When e exceeds 0.1, both the outer and the inner term lose a corner allowance, the
            ' inner one using e-f.
            If e > 0.1 Then
                i = i - 0.4292 * e * e * (b - 0.4467 * e)
                g = g - 0.4292 * (e - f) * (e - f) * (h - 0.4467 * (e - f))
            End If
            sa = i - g
            i = 2 * a * f + 2 * c * h
            g = i * lm          'kg/cm2
            h = 2 * c * h           'kgm
            n(4) = g
            n(3) = g * h / (2 * i)
            d = lm * sa
        Else
            ' This branch serves shape 2 and any other value. Example: datf(0)=200 and datf(1)=10
            ' give g=9.5, sa about 361.3, n(4) about 59.69*lm and n(3) one fifth of that.
            b = 0.1 * datf(0)
            c = 0.1 * datf(1)

            g = (b - c) / 2
            h = 1 + c / (2 * g)
            i = 1 - c / (2 * g)
            sa = 1.3333 * g * g * g * (h * h * h - i * i * i)
            g = 6.283 * g * c
            h = g * lm
            n(4) = h
            n(3) = 0.2 * h
            d = lm * sa
        End If
        ' The negative side mirrors the positive one, so get_m sees breakpoints rising from n(0)
        ' to n(4) as long as n(3) is below n(4).
        n(0) = -n(4)
        n(1) = -n(3)

        For cs = 1 To 3
            m(cs) = 0.01 * d
        Next cs

    End Sub

End Class
