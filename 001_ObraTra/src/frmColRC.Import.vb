' Imports members from the text export FilExp into a fixed-length record file, lets the user step
' through and filter those records, runs the calculation and prints them. import_data reads file 2
' one line at a time and builds each member's two end arrays with col_import_mat, col_import_str
' and col_import_str_snow. It then stores the member through col_170, which runs col_150 and
' writes one record to file 1. col_ref reads a record back in the same field order. Record numbers
' count from 1, and while mode is 1 they are mapped through ng_index, the list of members with any
' nonzero err_index that cboMode builds. Most handlers first call get_val and col_170, so the
' shown member's edits are in file 1 before another member is loaded or printed.
Imports System.Math
Imports System.Drawing.Printing
Partial Public Class frmColRC
    Inherits System.Windows.Forms.Form

#Region " Windows フォーム デザイナで生成されたコード "

#End Region

#Region "プリント"
#End Region

    ''' <summary>
    ''' Saves the shown member first, so the record file holds its current edits when pages are
    ''' drawn. Both print counters start at 1, so PrintPage treats the next page as the first.
    ''' </summary>
    Private Sub preview_begin()
        Dim fr As New frmPreview
        get_val()
        col_170(datf1, datf2, dati1, dati2, resf1, resf2, ud, title, kei_mat, current)
        pr_page_count = 1
        pr_data_count = 1
        PrintDocument1.DocumentName = job_name
        fr.PrintPreviewControl1.Document = PrintDocument1
        ' An OK from the preview dialog also sends the document to the printer through
        ' print_begin.
        If fr.ShowDialog() = Windows.Forms.DialogResult.OK Then
            print_begin()
        End If
    End Sub
    Private Sub cboMode_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboMode.SelectedIndexChanged
        Dim i As Integer, nc As Integer, err As Integer
        ' Reselecting the active mode does nothing. This also keeps the reset on the no-NG path
        ' from running the handler again.
        If cboMode.SelectedIndex = mode Then
            Exit Sub
        End If
        ' The shown member is written back under the old mode's numbering before any record is
        ' read.
        get_val()
        col_170(datf1, datf2, dati1, dati2, resf1, resf2, ud, title, kei_mat, current)
        If cboMode.SelectedIndex = 1 Then
            ng_count = 0
            ' Each record from 1 to counter is read before mode is set to 1, so col_ref takes it
            ' by its own number. A member counts as NG when any of its ten err_index entries is
            ' above zero. For example, if records 2 and 5 fail, ng_count becomes 2, ng_index(1)=2
            ' and ng_index(2)=5.
            For i = 1 To counter
                col_ref(datf1, datf2, dati1, dati2, resf1, resf2, ud, title, kei_mat, i)
                err = 0
                For nc = 0 To 9
                    If err_index(nc) > 0 Then
                        err = err + 1
                    End If
                Next
                If err > 0 Then
                    ng_count = ng_count + 1
                    ng_index(ng_count) = i
                End If
            Next
            If ng_count = 0 Then
                MsgBox("NG部材はありません", MsgBoxStyle.OkOnly + MsgBoxStyle.Information, job_name)
                ' mode is still 0, so the event raised by this assignment exits at the first
                ' check. The member shown is read back over the scan's last one.
                cboMode.SelectedIndex = 0
                col_ref(datf1, datf2, dati1, dati2, resf1, resf2, ud, title, kei_mat, current)
            Else
                ' In the NG view, current is a position in ng_index, not a record number, so 1
                ' shows the first failing member.
                mode = 1
                title_set()
                current = 1
                col_ref(datf1, datf2, dati1, dati2, resf1, resf2, ud, title, kei_mat, current)
                show_dat()
                show_res()
                set_stat()
            End If
        Else
            ' Back in the full view, current again counts records directly from 1.
            mode = 0
            title_set()
            current = 1
            col_ref(datf1, datf2, dati1, dati2, resf1, resf2, ud, title, kei_mat, current)
            show_dat()
            show_res()
            set_stat()
        End If
    End Sub
    Private Sub cboTitle_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboTitle.SelectedIndexChanged
        Dim i As Integer
        If frm_act = 1 Then Exit Sub
        get_val()
        col_170(datf1, datf2, dati1, dati2, resf1, resf2, ud, title, kei_mat, current)
        ' The combo index is zero-based while the numbers col_ref takes start at 1, so index 0
        ' loads number 1. In mode 1 that number is a position in ng_index.
        i = cboTitle.SelectedIndex + 1
        If col_ref(datf1, datf2, dati1, dati2, resf1, resf2, ud, title, kei_mat, i) = 1 Then
            current = i
            show_dat()
            show_res()
        Else
            cboTitle.SelectedIndex = current - 1
        End If
        set_stat()
    End Sub
    Private Sub btnCalc0_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCalc0.Click
        Dim ret As Integer
        get_val()
        ' Results are redrawn only when col_150 returns 1, the same success value col_170 checks
        ' before writing.
        ret = col_150(datf1, datf2, dati1, dati2, resf1, resf2, ud, kei_mat)
        If ret = 1 Then
            show_res()
        End If
    End Sub

    Private Sub btnCalc1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCalc1.Click
        Dim ret, i As Integer
        get_val()
        ' Entries 0, 1, 6 and 7 of both integer arrays are zeroed before the calculation. They are
        ' not restored, so they stay zero in the form's arrays afterwards.
        For i = 0 To 1
            dati1(i) = 0
            dati1(6 + i) = 0
            dati2(i) = 0
            dati2(6 + i) = 0
        Next
        ret = col_150(datf1, datf2, dati1, dati2, resf1, resf2, ud, kei_mat)
        If ret = 1 Then
            show_res()
        End If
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
    Private Sub btnSection_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSection.Click
        Dim fr As New frmSection
        ' job_flg is dati1(15)+1, which is 1 or 2 for the 0 and 1 that import_data sets. svf1
        ' holds ten times the stored values. With dati1(15)=0 both values are passed in swapped
        ' order, with datf1(1) in svf1(0); otherwise only datf1(1) is passed.
        job_flg = dati1(15) + 1
        If dati1(15) = 0 Then
            svf1(0) = 10 * datf1(1)
            svf1(1) = 10 * datf1(0)
        Else
            svf1(0) = 10 * datf1(1)
        End If
        If fr.ShowDialog() = Windows.Forms.DialogResult.OK Then

            ' On OK the values return to both ends scaled by 0.1. For example, svf1(0)=650 gives
            ' datf1(1)=datf2(1)=65.
            If dati1(15) = 0 Then
                datf1(0) = 0.1 * svf1(1)
                datf1(1) = 0.1 * svf1(0)
                datf2(0) = 0.1 * svf1(1)
                datf2(1) = 0.1 * svf1(0)
            Else
                datf1(1) = 0.1 * svf1(0)
                datf2(1) = 0.1 * svf1(0)
            End If
            ' Entries Dn and 15 are kept as copies of entries 1 and 0 at both ends.
            datf1(Dn) = datf1(1)
            datf1(15) = datf1(0)
            datf2(Dn) = datf1(Dn)
            datf2(15) = datf1(15)
            show_dat()
        End If
        ' A form shown with ShowDialog is not disposed when it closes, so it is released here.
        fr.Dispose()
    End Sub
    Private Sub PrintDocument1_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
        ' A zero counter ends the job without drawing; e.HasMorePages keeps its default of False.
        If pr_page_count = 0 Or pr_data_count = 0 Then
            Exit Sub
        End If
        ' Layout is set once, on the first page, from the page size. If pr_init leaves pr_xn or
        ' pr_yn at 0, the job stops before anything is drawn.
        If pr_page_count = 1 Then
            pr_init(e.Graphics, e.PageBounds.Width, e.PageBounds.Height)
            If pr_xn = 0 Or pr_yn = 0 Then
                pr_page_count = 0
                pr_data_count = 0
                e.HasMorePages = False
                Exit Sub
            End If
        End If
        ' col_180 draws on this page. A nonzero return asks for another page and 0 ends the job;
        ' the counters carry the position between PrintPage calls.
        pr_data_count = col_180(e.Graphics)
        If pr_data_count = 0 Then
            pr_page_count = 0
            e.HasMorePages = False
            ' The print read each member into the form's fields: the member shown is read back.
            col_ref(datf1, datf2, dati1, dati2, resf1, resf2, ud, title, kei_mat, current)
        Else
            pr_page_count = pr_page_count + 1
            max_page = max_page + 1
            e.HasMorePages = True
        End If
    End Sub

    ''' <summary>
    ''' Fills the lookup tables. The same index in bar_d_c, bar_at, gbar and ybar refers to the same
    ''' bar, with indexes 0 to 10 holding D names and 11 to 21 holding R names.
    ''' </summary>
    Public Sub ext_def()
        bar_m_c(0) = "SD295"
        bar_m_c(1) = "SD345"
        bar_m_c(2) = "SD390"
        bar_m_c(3) = "SD490"
        bar_m_c(4) = "SR235"
        bar_m_c(5) = "SR295"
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
        ' datf_ind maps 18 positions to indexes in the datf arrays; for example, position 2 maps
        ' to datf index 14.
        datf_ind(0) = 0
        datf_ind(1) = 1
        datf_ind(2) = 14
        datf_ind(3) = 15
        datf_ind(4) = 3
        datf_ind(5) = 17
        datf_ind(6) = 4
        datf_ind(7) = 18
        datf_ind(8) = 5
        datf_ind(9) = 19
        datf_ind(10) = 30
        datf_ind(11) = 31
        datf_ind(12) = 7
        datf_ind(13) = 21
        datf_ind(14) = 32
        datf_ind(15) = 33
        datf_ind(16) = 34
        datf_ind(17) = 35

        ' datsize is the record length that col_170 and col_ref use to place member n at
        ' (n-1)*datsize+1.
        datsize = DATA_BYTE

        pr_xw = 85
        pr_yw = 27
    End Sub

    ''' <summary>
    ''' Reads FilExp into records 1 to n of file 1 and returns n, the number of members stored.
    ''' </summary>
    Public Function import_data() As Integer
        Dim ss As String, i As Integer, ret As Integer
        ' dati1, dati2, resf1, resf2, kei_mat, title and ud are locals here and hide the
        ' form-level names, so importing does not touch the shown member's copies of these.
        Dim dat1(Dnmax) As Single, dat2(Dnmax) As Single, dati1(Snmax) As Integer, dati2(Snmax) As Integer
        Dim f1(), f2(), qf(), pq() As Single, face() As Integer
        Dim tp, k, j As Integer
        Dim nbar As Integer
        Dim nc As Single
        Dim qs() As Integer
        Dim qnx() As Single
        Dim qny() As Single
        Dim qw() As Single
        Dim resf1(41) As Single, resf2(41) As Single
        Dim kei_mat() As Integer
        Dim n As Integer
        Dim title As String
        Dim ud(1) As Integer
        ReDim kei_mat(10), face(1), qs(1), qnx(2), qny(2), pq(1), qw(1), qf(1), f1(17), f2(17)
        ' The arrays are cleared once, not per member, so an entry that a member's lines do not
        ' set keeps the previous member's value.
        For i = 0 To Dnmax
            dat1(i) = 0
            dat2(i) = 0
        Next
        For i = 0 To Snmax
            dati1(i) = 0
            dati2(i) = 0
        Next
        For i = 0 To 41
            resf1(i) = 0
            resf2(i) = 0
        Next
        FileOpen(2, FilExp, OpenMode.Input)
        ' Finally closes file 2 and clears import even when a read fails; the error itself still
        ' propagates.
        Try
        ' A three-line header comes first: kei_mat, then one line each for face index 0 and face
        ' index 1.
        ss = LineInput(2)
        'ModMat
        get_kei_mat(ss, kei_mat)
        '接合面i:0-j:1
        For i = 0 To 1
            ss = LineInput(2)
            txt_to_val(ss, f1, tp, 5)
            ' Integer fields arrive as floats; 0.1 is added before the implicit rounding
            ' conversion to Integer, here and below.
            face(i) = f1(0) + 0.1
            qs(i) = f1(1) + 0.1
            For j = 0 To 2
                If i = 0 Then
                    qnx(j) = f1(2 + j)
                Else
                    qny(j) = f1(2 + j)
                End If
            Next
            pq(i) = f1(5)
        Next
        import = 1
        n = 0
        ' Each member takes ten lines: title, indexes, a line shared by both ends, a material line
        ' and a stress line per end, two snow lines and a flag line. EOF is tested only before the
        ' title, so reading past the end raises an error.
        While Not EOF(2)
            ss = LineInput(2)
            title = Trim(ss)
            ss = LineInput(2)
            txt_to_val(ss, f1, tp, 9)
            For i = 0 To 4
                memb_index(i) = f1(i) + 0.1
            Next
            dati1(20) = f1(5) + 0.1
            dati1(21) = f1(6) + 0.1
            dati2(20) = dati1(20)
            dati2(21) = dati1(21)
            qw(0) = f1(7)
            qw(1) = f1(8)
            dati1(22) = f1(9) + 0.1
            dati2(22) = dati1(22)
            ss = LineInput(2)
            txt_to_val(ss, f1, tp, 17)
            ' nc is the last value on this line. When nc is above 0.1, nc/10 replaces f1(12) of
            ' each material line; for example, nc=25 gives 2.5.
            nc = f1(17)
            ' When f1(0) is 0, f1(2) goes to index 0 and f1(1) to index 1, and the bar fields come
            ' from f1(9), f1(10), f1(12) and f1(13). Otherwise index 0 is 0 and both bar fields of
            ' an end come from one value, f1(11) or f1(14).
            If Int(f1(0)) = 0 Then
                dati1(15) = 0
                dati2(15) = 0
                dat1(0) = f1(2)
                dat1(1) = f1(1)
                dat2(0) = f1(2)
                dat2(1) = f1(1)
                dati1(0) = f1(9) + 0.1
                dati1(6) = f1(10) + 0.1
                dati2(0) = f1(12) + 0.1
                dati2(6) = f1(13) + 0.1
            Else
                dati1(15) = 1
                dati2(15) = 1
                dat1(0) = 0
                dat2(0) = 0
                dat1(1) = f1(1)
                dat2(1) = f1(1)
                dati1(0) = f1(11) + 0.1
                dati1(6) = f1(11) + 0.1
                dati2(0) = f1(14) + 0.1
                dati2(6) = f1(14) + 0.1
            End If
            dati1(12) = f1(7) + 0.1
            dati1(13) = f1(8) + 0.1
            dati2(12) = dati1(12)
            dati2(13) = dati1(13)
            ' Two counts are packed as thousands and remainder; for example, f1(15)=4019 gives
            ' dati1(1)=4 and dati1(2)=19.
            nbar = f1(15) + 0.1
            dati1(1) = nbar \ 1000
            dati1(2) = nbar Mod 1000
            dati2(1) = dati1(1)
            dati2(2) = dati1(2)
            nbar = f1(16) + 0.1
            dati1(7) = nbar \ 1000
            dati1(8) = nbar Mod 1000
            dati2(7) = dati1(7)
            dati2(8) = dati1(8)
            ss = LineInput(2)
            txt_to_val(ss, f1, tp, 17)
            If nc > 0.1 Then
                f1(12) = 0.1 * nc
            End If
            ' Each end gets its material line and then its stress line; both ends reuse face, qs,
            ' qnx, qny and pq from the header.
            col_import_mat(dat1, dati1, face, qs, qnx, qny, pq, f1)
            ss = LineInput(2)
            txt_to_val(ss, f1, tp, 14)
            col_import_str(dat1, f1, qw)
            ss = LineInput(2)
            txt_to_val(ss, f1, tp, 17)
            If nc > 0.1 Then
                f1(12) = 0.1 * nc
            End If
            col_import_mat(dat2, dati2, face, qs, qnx, qny, pq, f1)
            ss = LineInput(2)
            txt_to_val(ss, f1, tp, 14)
            col_import_str(dat2, f1, qw)
            ss = LineInput(2)
            txt_to_val(ss, f1, tp, 14)
            ss = LineInput(2)
            txt_to_val(ss, f2, tp, 14)
            ' Snow values always go to entries 50 to 54. When snow_case is above 0, the same lines
            ' also overwrite the ordinary stress entries, and because qf is zero both multipliers
            ' fall back to 1.
            col_import_str_snow(dat1, f1)
            col_import_str_snow(dat2, f2)
            If snow_case > 0 Then
                qf(0) = 0
                qf(1) = 0
                col_import_str(dat1, f1, qf)
                col_import_str(dat2, f2, qf)
            End If
            ss = LineInput(2)
            txt_to_val(ss, f1, tp, 5)
            k = f1(0) + 0.1
            j = f1(1) + 0.1
            ' A flag of 0 turns an option on: it sets the dati flag to 1 and keeps the value. For
            ' example, k=0 with f1(2)=3.5 sets dati1(4)=1 and dat1(9)=3.5. Any other flag clears
            ' both, and end 2 receives copies.
            If k = 0 Then
                dati1(4) = 1
                dat1(9) = f1(2)
            Else
                dati1(4) = 0
                dat1(9) = 0
            End If
            If j = 0 Then
                dati1(5) = 1
                dat1(10) = f1(2)
            Else
                dati1(5) = 0
                dat1(10) = 0
            End If
            k = f1(3) + 0.1
            j = f1(4) + 0.1
            If k = 0 Then
                dati1(10) = 1
                dat1(23) = f1(5)
            Else
                dati1(10) = 0
                dat1(23) = 0
            End If
            If j = 0 Then
                dati1(11) = 1
                dat1(24) = f1(5)
            Else
                dati1(11) = 0
                dat1(24) = 0
            End If
            dat2(9) = dat1(9)
            dat2(10) = dat1(10)
            dat2(23) = dat1(23)
            dat2(24) = dat1(24)
            dati2(4) = dati1(4)
            dati2(5) = dati1(5)
            dati2(10) = dati1(10)
            dati2(11) = dati1(11)
            n = n + 1
            ' Each member is saved as record n, counting from 1. With mode 1, col_170 would map
            ' n through ng_index instead. A member that col_170 refuses is not counted, and the
            ' next one takes its record.
            ret = col_170(dat1, dat2, dati1, dati2, resf1, resf2, ud, title, kei_mat, n)
            If ret = 0 Then n = n - 1
        End While

        Finally
        FileClose(2)
        import = 0
        End Try
        import_data = n
    End Function
#Region "断面"
    ''' <summary>
    ''' Fills one end's material entries from an 18-value line. f1(0), f1(4), the two face values,
    ''' f1(10) and f1(11) are divided by 100.
    ''' </summary>
    Private Sub col_import_mat(ByRef datf() As Single, ByRef dati() As Integer, ByRef face() As Integer, ByRef qs() As Integer, ByRef qnx() As Single, ByRef qny() As Single, ByRef pw() As Single, ByVal f1() As Single)
        datf(11) = f1(0) / 100
        datf(25) = f1(4) / 100
        '片面の時は個々の点が-999.9の筈
        If face(0) > 0 Then
            ' face(0) indexes f1 directly, while face(1) is offset by 4; for example, face(1)=2
            ' reads f1(6).
            datf(34) = f1(face(0)) / 100
        Else
            datf(34) = 0
        End If
        If face(1) > 0 Then
            datf(35) = f1(4 + face(1)) / 100
        Else
            datf(35) = 0
        End If
        datf(38) = f1(10) / 100
        datf(39) = f1(11) / 100
        ' qs codes 0 to 3 map to 2, 1, 3 and 4; any other code leaves dati(3) and dati(9)
        ' unchanged.
        Select Case qs(0)
            Case 0 : dati(3) = 2
            Case 1 : dati(3) = 1
            Case 2 : dati(3) = 3
            Case 3 : dati(3) = 4
        End Select
        Select Case qs(1)
            Case 0 : dati(9) = 2
            Case 1 : dati(9) = 1
            Case 2 : dati(9) = 3
            Case 3 : dati(9) = 4
        End Select
        '0の時が心
        If datf(11) < 0 Then
            datf(11) = 0
            dati(3) = 2
        End If
        If datf(25) < 0 Then
            datf(25) = 0
            dati(9) = 2
        End If
        datf(12) = qnx(1)
        datf(36) = qnx(0)
        datf(13) = qnx(2)
        datf(26) = qny(1)
        datf(37) = qny(0)
        datf(27) = qny(2)
        '0>Dn のとき  Dn を引張縁までかぶりに設定する
        If (f1(14) > qnx(0)) Then
            datf(36) = f1(14)
        End If
        If (f1(16) > qny(0)) Then
            datf(37) = f1(16)
        End If
        ' pw defaults to the header's pq; f1(15) and f1(17) take over only when they are larger.
        datf(46) = pw(0)
        datf(47) = pw(1)
        '0>pw(0)のときはpw(0)を柱せい中心とする
        If (f1(15) > pw(0)) Then
            datf(46) = f1(15)
        End If
        If (f1(17) > pw(1)) Then
            datf(47) = f1(17)
        End If
        ' f1(12) may already have been replaced by nc/10 in import_data.
        datf(29) = f1(12)
        datf(28) = f1(8)
        dati(14) = f1(13) + 0.1
    End Sub

    ''' <summary>
    ''' Writes one end's stress entries. Only datf(3), datf(42) and datf(43) keep their sign; all
    ''' other entries are stored as magnitudes.
    ''' </summary>
    Private Sub col_import_str(ByRef datf() As Single, ByVal f1() As Single, ByVal qw() As Single)
        datf(3) = f1(0)
        datf(5) = Abs(f1(1))
        datf(19) = Abs(f1(2))
        datf(7) = Abs(f1(3))
        datf(21) = Abs(f1(4))
        Dim k1, k2 As Single
        k1 = qw(0)
        k2 = qw(1)
        ' Multipliers below 1.001 count as 1, so 0 or 1.0005 leaves values unscaled. For example,
        ' qw(0)=1.25 with f1(5)=-40 gives datf(4)=50.
        If k1 < 1.001 Then k1 = 1
        If k2 < 1.001 Then k2 = 1
        datf(4) = k1 * Abs(f1(5))
        datf(6) = k1 * Abs(f1(6))
        datf(32) = k1 * Abs(f1(7))
        datf(18) = k2 * Abs(f1(8))
        datf(20) = k2 * Abs(f1(9))
        datf(MAX_DATF) = k2 * Abs(f1(10))
        datf(42) = f1(11) / 10
        datf(43) = f1(12) / 10
        ' Entries 30 and 31 copy entries 6 and 20, so these lines must follow those assignments.
        datf(30) = datf(6)
        datf(31) = datf(20)
        datf(48) = Abs(f1(13))
        datf(49) = Abs(f1(14))
        ' The multipliers actually applied are kept in entries 40 and 41.
        datf(40) = k1
        datf(41) = k2
    End Sub
    ''' <summary>
    ''' Only entry 50 keeps its sign; entries 51 to 54 are stored as magnitudes.
    ''' </summary>
    Private Sub col_import_str_snow(ByRef datf() As Single, ByVal f1() As Single)
        datf(50) = f1(5)
        datf(51) = Abs(f1(6))
        datf(52) = Abs(f1(7))
        datf(53) = Abs(f1(8))
        datf(54) = Abs(f1(9))
    End Sub
#End Region
#Region "データ入出力"
    ''' <summary>
    ''' Writes member n to file 1 and returns 1. If col_150 returns 0, nothing is written and 0 is
    ''' returned.
    ''' </summary>
    Public Function col_170(ByVal datf1() As Single, ByVal datf2() As Single, ByVal dati1() As Integer, ByVal dati2() As Integer, ByVal resf1() As Single, ByVal resf2() As Single, ByVal ud() As Integer, ByVal title As String, ByVal kei_mat() As Integer, ByVal n As Integer) As Integer
        Dim i As Integer, ln As Integer
        Dim k As Byte
        Dim ret As Integer
        ' save data to direct access file
        ' return value=1 --> save completed
        'Default値は0
        k = 0
        ret = col_150(datf1, datf2, dati1, dati2, resf1, resf2, ud, kei_mat)
        If ret = 0 Then
            col_170 = 0
            Exit Function
        End If
        ' Member n starts at position (n-1)*datsize+1; for example, n=3 starts at 2*datsize+1. In
        ' mode 1, n is a position in ng_index.
        If mode = 0 Then
            ln = (n - 1) * datsize + 1
        Else
            ln = (ng_index(n) - 1) * datsize + 1
        End If
        ' title_fil receives ln. The FilePut calls below give no record number, so each write
        ' continues where the previous one ended.
        title_fil(title, 0, ln)
        ' The order and types must match col_ref exactly: 5 and 10 shorts, two Single blocks of
        ' Dnmax+1, two Short blocks of Snmax+1, two blocks of 42 Singles, 11 and 2 shorts, then 12
        ' zero bytes. CShort raises an overflow for any integer outside the Short range.
        For i = 0 To 4
            FilePut(1, CShort(memb_index(i)))
        Next
        For i = 0 To 9
            FilePut(1, CShort(err_index(i)))
        Next
        For i = 0 To Dnmax
            FilePut(1, datf1(i))
        Next
        For i = 0 To Dnmax
            FilePut(1, datf2(i))
        Next
        For i = 0 To Snmax
            FilePut(1, CShort(dati1(i)))
        Next
        For i = 0 To Snmax
            FilePut(1, CShort(dati2(i)))
        Next
        For i = 0 To 41
            FilePut(1, resf1(i))
        Next
        For i = 0 To 41
            FilePut(1, resf2(i))
        Next
        For i = 0 To 10
            FilePut(1, CShort(kei_mat(i)))
        Next
        For i = 0 To 1
            FilePut(1, CShort(ud(i)))
        Next
        For i = 1 To 12
            FilePut(1, k)
        Next
        col_170 = 1
    End Function
    ''' <summary>
    ''' Reads record n into the arrays passed by reference and into memb_index and err_index, and
    ''' always returns 1. nPrn=1 forces direct numbering whatever the mode.
    ''' </summary>
    Public Function col_ref(ByRef datf1() As Single, ByRef datf2() As Single, ByRef dati1() As Integer, ByRef dati2() As Integer, ByRef resf1() As Single, ByRef resf2() As Single, ByRef ud() As Integer, ByRef title As String, ByRef kei_mat() As Integer, ByVal n As Integer, Optional ByVal nPrn As Integer = 0) As Integer
        Dim i As Integer, ln As Integer
        Dim k As Byte
        Dim sv As Short
        'データの読込 n=rec No
        If mode = 0 Or nPrn = 1 Then
            ln = (n - 1) * datsize + 1
        Else
            ln = (ng_index(n) - 1) * datsize + 1
        End If
        title_fil(title, 1, ln)
        For i = 0 To 4
            FileGet(1, sv)
            memb_index(i) = sv
        Next
        For i = 0 To 9
            FileGet(1, sv)
            err_index(i) = sv
        Next
        For i = 0 To Dnmax
            FileGet(1, datf1(i))
        Next
        For i = 0 To Dnmax
            FileGet(1, datf2(i))
        Next
        For i = 0 To Snmax
            FileGet(1, sv)
            dati1(i) = sv
        Next
        For i = 0 To Snmax
            FileGet(1, sv)
            dati2(i) = sv
        Next
        For i = 0 To 41
            FileGet(1, resf1(i))
        Next
        For i = 0 To 41
            FileGet(1, resf2(i))
        Next
        For i = 0 To 10
            FileGet(1, sv)
            kei_mat(i) = sv
        Next
        For i = 0 To 1
            FileGet(1, sv)
            ud(i) = sv
        Next
        ' The 12 padding bytes are read into k and discarded, so the read covers the whole record
        ' as written.
        For i = 1 To 12
            FileGet(1, k)
        Next
        col_ref = 1
    End Function
#End Region

End Class
