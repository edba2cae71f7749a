' Handles this form's events and moves member records between the form's arrays, a fixed-layout
' record file on file number 1, and an imported text file. Switching the title combo first saves
' the shown member through panel_170 and then loads the chosen one through panel_ref. Both find a
' record from its slot number times datsize, mapped through ng_index when mode is not 0.
' import_data parses a text file member by member, classifies each by matching its flags against
' the type_ind table filled by ext_def, so ext_def must run first, and saves each through
' panel_170. Printing goes page by page through pr_init and panel_180, then reloads the current
' member.
Partial Public Class frmPanelRC
    Inherits System.Windows.Forms.Form

    Private Sub cboTitle_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboTitle.SelectedIndexChanged
        Dim n As Integer
        Dim res As Integer

        ' When frm_act is 1 the handler does nothing, so nothing is saved or loaded.
        If frm_act = 1 Then Exit Sub

        Call get_val()
        ' Writes the edited values back to the slot still marked current before that slot is left.
        ' The result is not checked: if panel_150 returns 0, nothing is written and the switch
        ' still goes ahead.
        Call panel_170(datf, dati, resf, title, kei_mat, current)  'èëï∂éù

        ' Slots are 1-based while combo indexes are 0-based, so the first entry is slot 1.
        n = cboTitle.SelectedIndex + 1
        res = panel_ref(datf, dati, resf, title, kei_mat, n)
        If res = 1 Then
            current = n
            show_dat()
            show_res()
        Else
            ' Puts the combo back on the member still held in the arrays.
            cboTitle.SelectedIndex = current - 1
        End If

        set_stat()
    End Sub

    Private Sub btnCalc0_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCalc0.Click
        Dim res As Integer

        Call get_val()
        ' panel_150 works on the values just collected by get_val, and results are shown only when
        ' it returns 1.
        res = panel_150(datf, dati, resf, kei_mat)
        If res = 1 Then show_res()
    End Sub

    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click
        print_begin()
    End Sub

    Private Sub btnPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPreview.Click
        preview_begin()
    End Sub

    Private Sub btnBefore_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBefore.Click
        show_before()
    End Sub

    Private Sub btnNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNext.Click
        show_next()
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub PrintDocument1_PrintPage(ByVal sender As System.Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage

        ' A count of 0 means no print run is under way, or the last page has already ended it.
        ' Because HasMorePages is left unset, printing stops.
        If pr_page_count = 0 Or pr_data_count = 0 Then
            Exit Sub
        ElseIf pr_page_count = 1 Then
            ' Layout is set up once, from the first page's bounds. If pr_init leaves pr_xn or
            ' pr_yn at 0, both counters are cleared and nothing is drawn.
            Call pr_init(e.Graphics, e.PageBounds.Width, e.PageBounds.Height)
            If pr_xn = 0 Or pr_yn = 0 Then
                pr_page_count = 0
                pr_data_count = 0
                e.HasMorePages = False
                Exit Sub
            End If
        End If

        ' panel_180 draws one page and returns the count of data left. Zero ends the run, and any
        ' other value asks for another page.
        pr_data_count = panel_180(e.Graphics)
        If pr_data_count = 0 Then
            pr_page_count = 0
            e.HasMorePages = False
            ' The print read each member into the form's fields: the member shown is read back.
            panel_ref(datf, dati, resf, title, kei_mat, current, 0)
        Else
            pr_page_count = pr_page_count + 1
            max_page += 1
            e.HasMorePages = True
        End If

    End Sub


    Private Sub LinkSectionL_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkSectionL.LinkClicked
        Dim form As New frmSection

        job_flg = 0
        ' svf1 carries datf(0) and datf(1) into frmSection. They are copied back only on OK, so
        ' Cancel leaves them unchanged.
        svf1(0) = datf(0)
        svf1(1) = datf(1)
        If form.ShowDialog() = Windows.Forms.DialogResult.OK Then
            datf(0) = svf1(0)
            datf(1) = svf1(1)
            show_dat()
        End If
        form.Dispose()
        form = Nothing
    End Sub

    Private Sub LinkSectionR_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkSectionR.LinkClicked
        Dim form As New frmSection

        job_flg = 0
        ' Same exchange as the left link, but through datf(3) and datf(4).
        svf1(0) = datf(3)
        svf1(1) = datf(4)
        If form.ShowDialog() = Windows.Forms.DialogResult.OK Then
            datf(3) = svf1(0)
            datf(4) = svf1(1)
            show_dat()
        End If
        form.Dispose()
        form = Nothing
    End Sub

    ''' <summary>
    ''' Fills the lookup tables used by the rest of the form. Each name, area and size table below
    ''' is indexed the same way, so bar_d_c(i), bar_at(i), gbar(i) and ybar(i) all describe one
    ''' entry. Only rows 0 to 2 of bar_ft are set here.
    ''' </summary>
    Sub ext_def()

        bar_m_c(0) = "SD295"
        bar_m_c(1) = "SD345"
        bar_m_c(2) = "SD390"
        bar_m_c(3) = "SR235"
        bar_m_c(4) = "SR295"

        bar_ft(0, 0) = 2000
        bar_ft(0, 1) = 3000
        bar_ft(1, 0) = 2200
        bar_ft(1, 1) = 3500
        bar_ft(2, 0) = 2200
        bar_ft(2, 1) = 4000

        ' Entries 0 to 10 have D names and entries 11 to 21 have R names. Each table that follows
        ' keeps this split.
        bar_d_c(0) = "D10"
        bar_d_c(1) = "D13"
        bar_d_c(2) = "D16"
        bar_d_c(3) = "D19"
        bar_d_c(4) = "D22"
        bar_d_c(5) = "D25"
        bar_d_c(6) = "D29"
        bar_d_c(7) = "D32"
        bar_d_c(8) = "D35"
        bar_d_c(9) = "D38"
        bar_d_c(10) = "D41"
        bar_d_c(11) = "R9"
        bar_d_c(12) = "R13"
        bar_d_c(13) = "R16"
        bar_d_c(14) = "R19"
        bar_d_c(15) = "R22"
        bar_d_c(16) = "R25"
        bar_d_c(17) = "R28"
        bar_d_c(18) = "R32"
        bar_d_c(19) = "R35"
        bar_d_c(20) = "R38"
        bar_d_c(21) = "R41"

        bar_at(0) = 0.71
        bar_at(1) = 1.27
        bar_at(2) = 1.99
        bar_at(3) = 2.87
        bar_at(4) = 3.87
        bar_at(5) = 5.07
        bar_at(6) = 6.42
        bar_at(7) = 7.94
        bar_at(8) = 9.57
        bar_at(9) = 11.4
        bar_at(10) = 13.4
        bar_at(11) = 0.64
        bar_at(12) = 1.33
        bar_at(13) = 2.01
        bar_at(14) = 2.84
        bar_at(15) = 3.8
        bar_at(16) = 4.91
        bar_at(17) = 6.16
        bar_at(18) = 8.04
        bar_at(19) = 9.62
        bar_at(20) = 11.34
        bar_at(21) = 13.2

        gbar(0) = 11
        gbar(1) = 14
        gbar(2) = 18
        gbar(3) = 21
        gbar(4) = 25
        gbar(5) = 28
        gbar(6) = 33
        gbar(7) = 36
        gbar(8) = 40
        gbar(9) = 43
        gbar(10) = 47
        gbar(11) = 9
        gbar(12) = 13
        gbar(13) = 16
        gbar(14) = 19
        gbar(15) = 22
        gbar(16) = 25
        gbar(17) = 28
        gbar(18) = 32
        gbar(19) = 35
        gbar(20) = 38
        gbar(21) = 41

        ybar(0) = 10
        ybar(1) = 13
        ybar(2) = 16
        ybar(3) = 19
        ybar(4) = 22
        ybar(5) = 25
        ybar(6) = 29
        ybar(7) = 32
        ybar(8) = 35
        ybar(9) = 38
        ybar(10) = 41
        ybar(11) = 9
        ybar(12) = 13
        ybar(13) = 16
        ybar(14) = 19
        ybar(15) = 22
        ybar(16) = 25
        ybar(17) = 28
        ybar(18) = 32
        ybar(19) = 35
        ybar(20) = 38
        ybar(21) = 41

        ' Each row of type_ind holds four 0/1 flags, and import_data gives a member the row number
        ' whose flags equal its four index values. For example, index values 1,0,1,1 match row 2
        ' only.
        type_ind(0, 0) = 1 ' G
        type_ind(0, 1) = 1 ' x
        type_ind(0, 2) = 1 ' y
        type_ind(0, 3) = 1 ' y'

        type_ind(1, 0) = 0 ' G
        type_ind(1, 1) = 1 ' x
        type_ind(1, 2) = 1 ' y
        type_ind(1, 3) = 1 ' y'

        type_ind(2, 0) = 1 ' G
        type_ind(2, 1) = 0 ' x
        type_ind(2, 2) = 1 ' y
        type_ind(2, 3) = 1 ' y'

        type_ind(3, 0) = 1 ' G
        type_ind(3, 1) = 1 ' x
        type_ind(3, 2) = 0 ' y
        type_ind(3, 3) = 1 ' y'

        type_ind(4, 0) = 1 ' G
        type_ind(4, 1) = 1 ' x
        type_ind(4, 2) = 1 ' y
        type_ind(4, 3) = 0 ' y'

        type_ind(5, 0) = 0 ' G
        type_ind(5, 1) = 1 ' x
        type_ind(5, 2) = 1 ' y
        type_ind(5, 3) = 0 ' y'

        type_ind(6, 0) = 1 ' G
        type_ind(6, 1) = 0 ' x
        type_ind(6, 2) = 1 ' y
        type_ind(6, 3) = 0 ' y'

        type_ind(7, 0) = 0 ' G
        type_ind(7, 1) = 1 ' x
        type_ind(7, 2) = 0 ' y
        type_ind(7, 3) = 1 ' y'

        type_ind(8, 0) = 1 ' G
        type_ind(8, 1) = 0 ' x
        type_ind(8, 2) = 0 ' y
        type_ind(8, 3) = 1 ' y'

        ' datsize is the record stride used to turn a slot number into a file position.
        datsize = DATA_BYTE
        pr_xw = 90
        pr_yw = 16

    End Sub

    ' ÉfÅ[É^ÉoÉìÉN
    Function import_data() As Integer
        Dim line_txt, line_txt1, line_txt2, line_txt3 As String
        Dim ns As Integer
        Dim datf_imp(29) As Single
        Dim dati_imp(29) As Integer
        Dim datd(19) As Single
        Dim res As Integer, i As Integer, num As Integer
        Dim t_kei_mat(10) As Integer
        Dim index(3) As Integer
        Dim bind, bcon, buse As Integer ' binding ibar, Ç–Ç´çÌ, ÉnÉìÉ`çÌ
        Dim bdep As Single ' ibar pitch
        Dim resf_imp(29) As Single
        Dim title As String

        ' These buffers are cleared once for the whole file, not once per member. Any slot a
        ' member's lines do not set keeps the previous member's value.
        For i = 0 To 29
            datf_imp(i) = 0
        Next
        datf_imp(22) = 1
        For i = 0 To 29
            dati_imp(i) = 0
        Next
        For i = 0 To 29
            resf_imp(i) = 0
        Next

        FileOpen(2, FilExp, OpenMode.Input)
        Try
        line_txt = LineInput(2)
        ' The first line holds kei_mat, and that one set is saved with every member in the file.
        Call get_kei_mat(line_txt, t_kei_mat)
        ' import stays 1 while members are being read, and the Finally block sets it back to 0.
        import = 1

        ns = 0
        ' Each member takes seven lines: a title, a type line, a section line and four bar lines.
        ' A file that ends partway through a member makes LineInput throw. Finally still closes
        ' the file, and the exception reaches the caller.
        While Not EOF(2)

            title = LineInput(2)
            'read member type
            line_txt = LineInput(2)
            Call txt_to_val(line_txt, datd, res, 8)
            For i = 0 To 4
                ' Adding 0.1 before converting to a whole number stops a value read as slightly
                ' under an integer from dropping low. For example, 0.99998 becomes 1.09998, which
                ' converts to 1.
                memb_index(i) = datd(i) + 0.1
            Next
            num = CInt(datd(5) + 0.1)
            If num > 1 Then
                dati_imp(16) = 1 'àÍí[è◊ñ@
            Else
                dati_imp(16) = 0
            End If
            dati_imp(24) = CInt(datd(6) + 0.1)  'çΩåUóp
            dati_imp(28) = CInt(datd(7) + 0.1)  'è∞ì àÕê—
            datf_imp(28) = datd(8)  'éÃçﬂÇ®ÇÈÇ›
            'read section and bar material
            line_txt = LineInput(2)
            Call txt_to_val(line_txt, datd, res, 9)
            For i = 0 To 3
                index(i) = datd(i) + 0.1
            Next
            ' Ç–Ç´çÌÅ®ëÂ
            For i = 0 To 8
                ' If no row matches, dati_imp(0) keeps its earlier value, which is 0 for the first
                ' member.
                If type_ind(i, 0) = index(0) And _
                   type_ind(i, 1) = index(1) And _
                   type_ind(i, 2) = index(2) And _
                   type_ind(i, 3) = index(3) Then

                    dati_imp(0) = CInt(i) 'Ç–Ç´çÌ
                    Exit For
                End If
            Next

            buse = CInt(datd(4) + 0.1)
            datf_imp(23) = datd(5)
            dati_imp(29) = CInt(datd(6) + 0.1)
            bdep = datd(7)
            datf_imp(27) = datd(8)
            datf_imp(26) = bdep
            datf_imp(29) = datd(9)

            ' ÇΩÇ©Ç‚
            dati_imp(27) = 0
            ' Rows 3 and 4 are the only rows with index(2) or index(3) alone set to 0.
            If dati_imp(24) = 1 And (dati_imp(0) = 3 Or dati_imp(0) = 4) Then dati_imp(27) = 1

            'read rebar conditions for top,bot,con and use bars
            line_txt = LineInput(2)
            ' All four bar lines are read even when their index flag is 0, so the next member's
            ' title stays on the right line.
            line_txt1 = LineInput(2)
            line_txt2 = LineInput(2)
            line_txt3 = LineInput(2)
            For i = 13 To 20
                datf_imp(i) = 0
            Next

            ' è„ÉèÅ[Éå
            If index(0) > 0 Then
                Call txt_to_val(line_txt, datd, res, 18)
                ' For example, a field value of 250 is stored as 2.5. When field 18 is below 0.1
                ' after scaling, the value from field 15 is used in its place.
                datf_imp(13) = 0.01 * datd(15)
                datf_imp(14) = 0.01 * datd(18)
                If datf_imp(14) < 0.1 Then datf_imp(14) = datf_imp(13)
                datf_imp(0) = datd(0) * 10
                datf_imp(1) = datd(1) * 10
                dati_imp(9) = CInt(datd(2) + 0.1)
                dati_imp(22) = CInt(datd(3) + 0.1)

                ' bind and bcon first pick which columns to read (4 and 5, or 8 and 9) and are
                ' then overwritten with the values found there. Here num 0 picks 8 and 9, num 1
                ' picks 4 and 5, and any other num picks by whether index(1) is 0.
                num = CInt(datd(14) + 0.1)
                If num = 0 Then
                    bind = 8
                    bcon = 9
                ElseIf num = 1 Then
                    bind = 4
                    bcon = 5
                Else
                    'â°étÇ¢
                    If index(1) = 0 Then
                        bind = 4
                        bcon = 5
                    Else
                        bind = 8
                        bcon = 9
                    End If
                End If
                bind = CInt(datd(bind) + 0.1)
                bcon = CInt(datd(bcon) + 0.1)
                ' Each packed value splits into its hundreds and its remainder. For example, 1304
                ' gives 13 and 4.
                dati_imp(1) = bind \ 100
                dati_imp(18) = bind Mod 100
                dati_imp(2) = bcon \ 100
                dati_imp(19) = bcon Mod 100
                ' A spacing below 0.1 falls back to bdep, the value read from the section line.
                If datd(13) < 0.1 Then
                    datf_imp(24) = bdep
                Else
                    datf_imp(24) = datd(13)
                End If
                dati_imp(3) = CInt(datd(16) + 0.1)
                dati_imp(10) = CInt(datd(17) + 0.1)

            End If

            ' â∫ÉèÅ[Éå
            If index(1) > 0 Then
                Call txt_to_val(line_txt1, datd, res, 18)
                datf_imp(15) = 0.01 * datd(15)
                datf_imp(16) = 0.01 * datd(18)
                If datf_imp(16) < 0.1 Then datf_imp(16) = datf_imp(15)
                datf_imp(3) = datd(0) * 10
                datf_imp(4) = datd(1) * 10
                dati_imp(11) = CInt(datd(2) + 0.1)
                dati_imp(23) = CInt(datd(3) + 0.1)
                num = CInt(datd(14) + 0.1)
                ' This bottom line differs from the top: num 0 and 1 both take columns 4 and 5,
                ' and only a higher num looks at index(0).
                If num < 2 Then
                    bind = 4
                    bcon = 5
                Else
                    'â°étÇ¢
                    If index(0) = 0 Then
                        bind = 4
                        bcon = 5
                    Else
                        bind = 8
                        bcon = 9
                    End If
                End If
                bind = CInt(datd(bind) + 0.1)
                bcon = CInt(datd(bcon) + 0.1)
                dati_imp(4) = bind \ 100
                dati_imp(20) = bind Mod 100
                dati_imp(5) = bcon \ 100
                dati_imp(21) = bcon Mod 100
                If datd(13) < 0.1 Then
                    datf_imp(25) = bdep
                Else
                    datf_imp(25) = datd(13)
                End If
                dati_imp(6) = CInt(datd(16) + 0.1)
                dati_imp(12) = CInt(datd(17) + 0.1)
            End If

            ' idelÅ@Ç–Ç´ì
            If index(2) > 0 Then
                Call txt_to_val(line_txt2, datd, res, 19)
                dati_imp(13) = CInt(datd(7) + 0.1)
                dati_imp(25) = CInt(datd(8) + 0.1)
                num = CInt(datd(0) + 0.1)
                ' When num is 0, buse chooses which of datd(1) and datd(2) goes to datf_imp(6),
                ' and which of datd(9) and datd(10) goes to dati_imp(7). Any other num stores 0 in
                ' datf_imp(6) and reads dati_imp(7) from datd(11).
                If num = 0 Then
                    If buse = 0 Then
                        bind = 2
                        bcon = 1
                        dati_imp(7) = CInt(datd(9) + 0.1)
                    Else
                        bind = 1
                        bcon = 2
                        dati_imp(7) = CInt(datd(10) + 0.1)
                    End If
                    datf_imp(6) = 10 * datd(bind)
                    datf_imp(7) = 10 * datd(bcon)
                Else
                    datf_imp(6) = 0
                    datf_imp(7) = 10 * datd(1)
                    dati_imp(7) = CInt(datd(11) + 0.1)
                End If
                datf_imp(17) = 0.01 * datd(18)
                datf_imp(18) = 0.01 * datd(19)
                If datf_imp(18) < 0.1 Then datf_imp(18) = datf_imp(17)
            End If

            ' ±Ã◊ÌÀﬂ
            If index(3) > 0 Then
                Call txt_to_val(line_txt3, datd, res, 19)
                dati_imp(14) = CInt(datd(7) + 0.1)
                dati_imp(26) = CInt(datd(8) + 0.1)
                num = CInt(datd(0) + 0.1)
                ' This follows the previous block, but the counts come from datd(12), datd(13) or
                ' datd(14) and go into dati_imp(8).
                If num = 0 Then
                    If buse = 0 Then
                        bind = 2
                        bcon = 1
                        dati_imp(8) = CInt(datd(12) + 0.1)
                    Else
                        bind = 1
                        bcon = 2
                        dati_imp(8) = CInt(datd(13) + 0.1)
                    End If
                    datf_imp(9) = 10 * datd(bind)
                    datf_imp(10) = 10 * datd(bcon)
                Else
                    datf_imp(9) = 0
                    datf_imp(10) = 10 * datd(1)
                    dati_imp(8) = CInt(datd(14) + 0.1)
                End If
                datf_imp(19) = 0.01 * datd(18)
                datf_imp(20) = 0.01 * datd(19)
                If datf_imp(20) < 0.1 Then datf_imp(20) = datf_imp(19)
            End If

            ' A member that panel_170 rejects is not counted, and the next one takes its record.
            ns = ns + 1
            ' ns is the slot number, so with mode 0 the members fill records 1, 2, 3 and so on in
            ' file order.
            res = panel_170(datf_imp, dati_imp, resf_imp, title, t_kei_mat, ns)
            If res = 0 Then ns = ns - 1

        End While

        Finally
        FileClose(2)
        import = 0
        End Try

        ' Count of members saved.
        Return ns

    End Function

    Private Function panel_170(ByVal datf() As Single, ByVal dati() As Integer, ByVal resf() As Single, ByVal title As String, ByVal kei_mat() As Integer, ByVal n As Integer) As Integer

        Dim buf As Byte = 0
        Dim r, loc As Integer

        ' Nothing is written unless panel_150 returns 1, and the 0 is passed back to the caller.
        r = panel_150(datf, dati, resf, kei_mat)
        If r = 0 Then Return 0

        If mode = 0 Then
            ' The position is 1-based. For example, slot 3 starts at 2 * datsize + 1.
            loc = (n - 1) * datsize + 1
        Else
            loc = (ng_index(n) - 1) * datsize + 1
        End If

        ' After the title, the fields follow in a fixed order: 5 memb_index, 10 err_index, 30
        ' datf, 30 dati, 30 resf and 11 kei_mat, then 6 zero bytes. panel_ref reads them in
        ' exactly this order, so the two methods must change together.
        Call title_fil(title, 0, loc)

        For i As Integer = 0 To 4
            Dim wk As Short
            ' memb_index, err_index, dati and kei_mat are stored as Short. A value outside the
            ' Short range makes CShort throw an OverflowException before that field is written.
            wk = CShort(memb_index(i))
            FilePut(1, wk)
        Next
        For i As Integer = 0 To 9
            Dim wk As Short
            wk = CShort(err_index(i))
            FilePut(1, wk)
        Next
        For i As Integer = 0 To 29
            FilePut(1, datf(i))
        Next

        For i As Integer = 0 To 29
            Dim wk As Short
            wk = CShort(dati(i))
            FilePut(1, wk)
        Next
        For i As Integer = 0 To 29
            FilePut(1, resf(i))
        Next
        For i As Integer = 0 To 10
            Dim wk As Short
            wk = CShort(kei_mat(i))
            FilePut(1, wk)
        Next
        For i As Integer = 1 To 6
            FilePut(1, buf)
        Next

        Return 1

    End Function

    Private Function panel_ref(ByRef datf() As Single, ByRef dati() As Integer, ByRef resf() As Single, ByRef title As String, ByRef kei_mat() As Integer, ByVal n As Integer, Optional ByVal nPrn As Integer = 0) As Integer

        Dim buf As Byte
        Dim loc As Integer
        Dim wk As Short

        ' nPrn = 1 treats n as a raw slot number and skips the ng_index mapping.
        If mode = 0 Or nPrn = 1 Then
            loc = (n - 1) * datsize + 1
        Else
            loc = (ng_index(n) - 1) * datsize + 1
        End If

        ' The arrays are filled in place through ByRef. memb_index and err_index are form-level,
        ' so reading a record also replaces the form's current values.
        Call title_fil(title, 1, loc)
        For i As Integer = 0 To 4
            FileGet(1, wk)
            memb_index(i) = wk
        Next
        For i As Integer = 0 To 9
            FileGet(1, wk)
            err_index(i) = wk
        Next
        For i As Integer = 0 To 29
            FileGet(1, datf(i))
        Next

        For i As Integer = 0 To 29
            FileGet(1, wk)
            dati(i) = wk
        Next
        For i As Integer = 0 To 29
            FileGet(1, resf(i))
        Next
        For i As Integer = 0 To 10
            FileGet(1, wk)
            kei_mat(i) = wk
        Next
        ' The 6 padding bytes are read and thrown away, which leaves the file position at the end
        ' of the record.
        For i As Integer = 1 To 6
            FileGet(1, buf)
        Next

        Return 1

    End Function

End Class
