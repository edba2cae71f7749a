' Prints the member check sheets page by page through PrintDocument1's PrintPage event, and holds
' the lookup tables that the sheets read. The form-level counters pr_page_count and pr_data_count
' carry state from one event to the next. The caller sets both before printing (the tests set both
' to 1). On the first page the layout is measured once. After that, each event draws the members
' that fit on the page through beam_180, which calls beam_181 once for each member block. ext_def
' has to run first, because beam_181 looks up bar names in its tables and the frame is sized by
' pr_xw and pr_yw.
Option Strict Off
Option Explicit On

Imports System.Drawing.Printing
Partial Public Class frmBeamWRC
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each call draws exactly one page. Whether another page follows depends only on the counters
    ''' left behind by the previous call.
    ''' </summary>
    Private Sub PrintDocument1_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
        'Printボタンが押された時、印刷用ドキュメントにページを追加していく

        If pr_page_count = 0 Or pr_data_count = 0 Then
            Exit Sub
        End If
        ' Only the first page measures the paper. pr_init receives the Graphics and the page size,
        ' and sets pr_xn and pr_yn, the number of block columns and rows a page holds.
        If pr_page_count = 1 Then 'First page
            pr_init(e.Graphics, e.PageBounds.Width, e.PageBounds.Height)
            ' If the page has room for no block, both counters are reset and the job ends with
            ' nothing drawn.
            If pr_xn = 0 Or pr_yn = 0 Then
                pr_page_count = 0
                pr_data_count = 0
                e.HasMorePages = False
                Exit Sub
            End If
        End If

        ' The return value is the index of the first member for the next page, or 0 once the last
        ' member has been drawn or a member could not be read.
        pr_data_count = beam_180(e.Graphics)

        If pr_data_count = 0 Then 'end of Data
            pr_page_count = 0
            e.HasMorePages = False
            ' The print read each member into the form's fields: the member shown is read back.
            beam_ref(datf, dati, resf, opt, ud, title, kei_mat, current, 0)
        Else
            ' Setting HasMorePages to True makes the print system raise this event again. The
            ' event then continues from the member index just stored.
            pr_page_count = pr_page_count + 1
            max_page = max_page + 1
            e.HasMorePages = True
        End If
    End Sub

    ''' <summary>
    ''' The print, preview and member-stepping buttons only hand off to print_begin, preview_begin,
    ''' show_before and show_next.
    ''' </summary>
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
    ''' Bar tables, the input-slot map and the record size. frmMain calls it before import_data or
    ''' before counting the records of a file.
    ''' </summary>
    Sub ext_def()
        ' beam_181 reaches these grade names only through kei_mat, as bar_m_c(kei_mat(dati(18)))
        ' for the main bars and kei_mat(dati(19)) for stirrups.
        bar_m_c(0) = "SD295" : bar_m_c(1) = "SD345"
        bar_m_c(2) = "SD390" : bar_m_c(3) = "SD490"
        bar_m_c(4) = "SR235" : bar_m_c(5) = "SR295"

        ' The index is the bar size code stored in dati(18) for the main bars and dati(19) for
        ' stirrups. Stirrup codes above Dn bypass this table.
        bar_d_c(0) = "D10" : bar_d_c(1) = "D13"
        bar_d_c(2) = "D16" : bar_d_c(3) = "D19"
        bar_d_c(4) = "D22" : bar_d_c(5) = "D25"
        bar_d_c(6) = "D29" : bar_d_c(7) = "D32"
        bar_d_c(8) = "D35" : bar_d_c(9) = "D38"
        bar_d_c(10) = "D41"

        ' Cross-section areas in cm², in the order of bar_d_c.
        bar_at(0) = 0.71 : bar_at(1) = 1.27
        bar_at(2) = 1.99 : bar_at(3) = 2.87
        bar_at(4) = 3.87 : bar_at(5) = 5.07
        bar_at(6) = 6.42 : bar_at(7) = 7.94
        bar_at(8) = 9.57 : bar_at(9) = 11.4
        bar_at(10) = 13.4

        ' datf_ind maps input slots to datf positions: 0 to 5 the width and depth at the left,
        ' centre and right, 6 to 8 the long-term M, 9 to 11 the seismic M, 12 and 13 the long-term
        ' Q at the ends, 14 the seismic Q and 15 the span. Changing it moves fields inside stored
        ' records.
        datf_ind(0) = 0 : datf_ind(1) = 1 : datf_ind(2) = 10 : datf_ind(3) = 11 : datf_ind(4) = 20 : datf_ind(5) = 21
        datf_ind(6) = 3 : datf_ind(7) = 13 : datf_ind(8) = 23 : datf_ind(9) = 7
        datf_ind(10) = 17 : datf_ind(11) = 27 : datf_ind(12) = 5 : datf_ind(13) = 25
        datf_ind(14) = 6 : datf_ind(15) = 8

        datsize = DATA_BYTE
        ' pr_xw and pr_yw give one member block in characters and lines. beam_181 draws its outer
        ' frame pr_xw characters wide and down to line pr_yw - 1.
        pr_xw = 92 : pr_yw = 23
    End Sub

    '========================================================================
    ' 壁梁
    '========================================================================
    Function beam_180(ByVal g As Graphics) As Integer
        ' These local buffers shadow the same-named fields that PrintPage passes to beam_ref.
        ' beam_ref fills them for member m, and beam_181 only reads them.
        Dim datf(Dnmax) As Single
        Dim dati(Snmax) As Integer
        Dim resf(Rnmax) As Single
        Dim opt(Dn - 1) As Integer
        Dim ud(2) As Integer
        Dim kei_mat(Dn) As Integer
        Dim title As String
        Dim ret As Integer
        Dim m As Integer

        ' The drawing position goes back to the origin on every page before pr_page draws the
        ' page-level output for pr_page_count.
        cur_x = origin_x
        cur_y = origin_y
        Call pr_page(g, pr_page_count)
        ' col and row place the next block. With pr_xn = 2, pr_yn = 3 and counter = 10, a page
        ' that starts at member 1 fills column 0 with members 1 to 3. It then switches col to 1,
        ' fills it with members 4 to 6, and returns 7.
        Dim col As Integer = 0
        Dim row As Integer = 0
        ' Printing starts from the first unprinted member. Returns the next member once the page
        ' is full (pr_yn per column; one column when pr_xn=1, otherwise two). Returns 0 when all
        ' members are printed.
        For m = pr_data_count To counter
            ' Any result from beam_ref that is not positive ends the whole print run with 0, even
            ' in the middle of a page.
            ret = beam_ref(datf, dati, resf, opt, ud, title, kei_mat, m, 1)
            If ret > 0 Then
                Call beam_181(g, datf, dati, resf, opt, ud, title, kei_mat)
                row = row + 1
                ' The m < counter test means that a page filled exactly by the last member does
                ' not return counter + 1. The loop runs out and returns 0 instead.
                If m < counter And row = pr_yn Then
                    row = 0
                    If pr_xn = 1 Or col = 1 Then
                        Return m + 1
                    Else
                        col = 1
                    End If
                End If
                ' This runs after every member, including when row has just wrapped to 0 in the
                ' second column.
                pr_set_info(col, row)
            Else
                Return 0
            End If
        Next
        Return 0

    End Function

    ''' <summary>
    ''' One member block: rows 1 to 10 section, bars and long-term bending, 11 to 14 short-term
    ''' bending, 15 and 16 long-term shear, 17 to 19 short-term shear, 20 and 21 the snow check;
    ''' notes from column 65.
    ''' </summary>
    Private Sub beam_181(ByVal g As Graphics, ByVal datf() As Single, ByVal dati() As Integer, ByVal resf() As Single, ByVal opt() As Integer, ByVal ud() As Integer, ByVal title As String, ByVal kei_mat() As Integer)

        Dim cc(2), com As String
        ' A new font is made for each member block and disposed at the end of this method.
        Dim m_font As New Font(pr_font_name, pr_font_size1)
        Dim j, k As Single

        cc(0) = Trim(title)
        ' opt(7) > 0 marks a cantilever. The same flag also hides the short-term rows further down
        ' and switches the displacement note to the tip.
        If opt(7) > 0 Then cc(0) = cc(0) & "（片持梁）"
        pr_print1(g, m_font, 0, 2, cc(0))

        cc(0) = "（ ｺﾝｸﾘｰﾄ：" & get_concrete_name(datf(30), opt(6))
        cc(1) = ", 主筋：" & bar_m_c(kei_mat(dati(18)))
        ' Stirrup codes above Dn are printed with the fixed high-strength label instead of a grade
        ' taken from bar_m_c.
        If dati(19) > Dn Then
            com = "高強度筋"
        Else
            com = bar_m_c(kei_mat(dati(19)))
        End If
        cc(2) = ", ST：" & com & " ）"
        pr_print1(g, m_font, 0, 44, cc(0) & cc(1) & cc(2))

        ' Width and depth are multiplied by 10 for printing. For example, datf(0) = 30 prints "B =
        ' 300".
        cc(0) = "B = " & Format(10 * datf(0), "#####0") & ", D = " & Format(10 * datf(1), "#####0")
        pr_print2(g, m_font, 1, 2, "部材断面", 20, cc(0))
        pr_print3(g, m_font, 2, 24, "左端", 39, "中央", 54, "右端")

        ' dati holds 6 entries per position (left, centre, right): 0/1 the top bar counts in two
        ' layers, 2/3 the bottom counts, 4 the stirrup legs and 5 the spacing.
        com = bar_d_c(dati(18))
        ' j = 0 reads the top layer pair and j = 1 the bottom pair. For the centre (k = 1) with j
        ' = 1, the counts come from dati(8) and dati(9). A position whose ud entry is negative is
        ' left blank.
        For j = 0 To 1
            For k = 0 To 2
                If ud(k) >= 0 Then
                    cc(k) = num_bar(dati(k * 6 + 2 * j)) & "/" & num_bar(dati(k * 6 + 2 * j + 1)) & "-" & com
                Else
                    cc(k) = ""
                End If
            Next
            If j = 0 Then
                pr_print5(g, m_font, 3, 2, "主筋", 10, "上", 19, cc(0), 34, cc(1), 49, cc(2))
            Else
                pr_print4(g, m_font, 4, 10, "下", 19, cc(0), 34, cc(1), 49, cc(2))
            End If
        Next
        ' resf holds Rn values for each position. The value at offset 2 is a ratio that is
        ' multiplied by 100 so it prints as a percentage.
        For k = 0 To 2
            If ud(k) >= 0 Then
                num_out_22(100 * resf(k * Rn + 2), cc(k))
            Else
                cc(k) = ""
            End If
        Next
        pr_print4(g, m_font, 5, 7, "pt(%)", 20, cc(0), 35, cc(1), 50, cc(2))

        ' Stirrup codes above Dn (10) select a high-strength product: a code of 12 reads
        ' hi_bar_name(2).
        If dati(19) > Dn Then
            com = hi_bar_name(dati(19) - Dn)
        Else
            com = bar_d_c(dati(19))
        End If
        For k = 0 To 2
            If ud(k) >= 0 Then
                ' This builds text such as "2-D13@200" from the leg count at offset 4 and the
                ' spacing at offset 5 of that position's six dati entries.
                cc(k) = Format(dati(k * 6 + 4), "0") & "-" & com & "@" & Format(dati(k * 6 + 5), "###")
            Else
                cc(k) = ""
            End If
        Next
        pr_print4(g, m_font, 6, 2, "ST.", 20, cc(0), 35, cc(1), 50, cc(2))
        For k = 0 To 2
            If ud(k) >= 0 Then
                num_out_22(100 * resf(k * Rn + 9), cc(k))
            Else
                cc(k) = ""
            End If
        Next
        pr_print4(g, m_font, 7, 7, "pw(%)", 20, cc(0), 35, cc(1), 50, cc(2))
        For k = 0 To 2
            ' datf also has Dn values for each position, which matches datf_ind placing the left,
            ' centre and right widths at 0, 10 and 20.
            num_out_70(10 * datf(k * Dn + 2), cc(k))
        Next
        pr_print4(g, m_font, 8, 7, "dt", 18, cc(0), 33, cc(1), 48, cc(2))
        For k = 0 To 2
            num_out_70(datf(k * Dn + 3), cc(k))
        Next
        pr_print5(g, m_font, 9, 2, "長期", 7, "ML", 18, cc(0), 33, cc(1), 48, cc(2))
        For k = 0 To 2
            num_out_70(t_to_kn(resf(k * Rn + 3)), cc(k))
            num_out_22(resf(k * Rn + 6), com)
            ' If num_out_22 leaves the ratio empty, " 0.00" is put in its place so the ratio
            ' column keeps its width.
            If com = "" Then com = " 0.00"
            cc(k) = cc(k) & " (" & com & ")"
        Next
        pr_print4(g, m_font, 10, 7, "MA (検定比)", 18, cc(0), 33, cc(1), 48, cc(2))

        If opt(7) = 0 Then
            For k = 0 To 2
                ' The centre is left blank in the seismic moment and capacity rows.
                If k <> 1 Then
                    num_out_70(datf(k * Dn + 4), cc(k))
                Else
                    cc(k) = ""
                End If
            Next
            pr_print5(g, m_font, 11, 2, "短期", 7, "ME", 18, cc(0), 33, cc(1), 48, cc(2))
            ' Each cell joins the upper and lower values. An empty upper value is padded to seven
            ' spaces so the lower value stays in its column.
            For k = 0 To 2
                If k <> 1 Then
                    num_out_70(t_to_kn(resf(k * Rn)), cc(k))
                    If cc(k) = "" Then cc(k) = "       "
                    num_out_70(t_to_kn(resf(k * Rn + 1)), com)
                    cc(k) = cc(k) & com
                Else
                    cc(k) = ""
                End If
            Next
            pr_print5(g, m_font, 12, 7, "MS", 10, "上 下", 18, cc(0), 33, cc(1), 48, cc(2))
            For k = 0 To 2
                If k <> 1 Then
                    num_out_70(t_to_kn(resf(k * Rn + 4)), cc(k))
                    If cc(k) = "" Then cc(k) = "       "
                    num_out_70(t_to_kn(resf(k * Rn + 5)), com)
                    cc(k) = cc(k) & com
                Else
                    cc(k) = ""
                End If
            Next
            pr_print5(g, m_font, 13, 7, "MA", 10, "上 下", 18, cc(0), 33, cc(1), 48, cc(2))
            For k = 0 To 2
                If k <> 1 Then
                    num_out_22(resf(k * Rn + 7), com)
                    If com = "" Then com = " 0.00"
                    cc(k) = " (" & com & ")"
                    num_out_22(resf(k * Rn + 8), com)
                    If com = "" Then com = " 0.00"
                    cc(k) = cc(k) & "(" & com & ")"
                Else
                    cc(k) = ""
                End If
            Next
            pr_print5(g, m_font, 14, 1, "(検定比)", 10, "上 下", 18, cc(0), 33, cc(1), 48, cc(2))
        End If

        For k = 0 To 2
            If k <> 1 Then
                num_out_70(datf(k * Dn + 5), cc(k))
                ' The α value at offset 14 is appended only when the shear itself printed as
                ' non-empty.
                If cc(k) <> "" Then
                    num_out_42(resf(k * Rn + 14), com)
                    cc(k) = cc(k) & com
                End If
            Else
                cc(k) = ""
            End If
        Next
        pr_print5(g, m_font, 15, 2, "長期", 7, "QL α", 18, cc(0), 33, cc(1), 48, cc(2))
        For k = 0 To 2
            If k <> 1 Then
                num_out_70(t_to_kn(resf(k * Rn + 10)), cc(k))
                If cc(k) = "" Then cc(k) = "       "
                num_out_22(resf(k * Rn + 12), com)
                If com = "" Then com = " 0.00"
                cc(k) = cc(k) & " (" & com & ")"
            Else
                cc(k) = ""
            End If
        Next
        pr_print4(g, m_font, 16, 7, "QA (検定比)", 18, cc(0), 33, cc(1), 48, cc(2))

        If opt(7) = 0 Then
            For k = 0 To 2
                If k <> 1 Then
                    ' Both ends print the single seismic shear datf(6), the input slot 14 in
                    ' datf_ind, rather than a separate value for each end.
                    num_out_70(datf(6), cc(k))
                    If cc(k) <> "" Then
                        num_out_42(resf(k * Rn + 15), com)
                        cc(k) = cc(k) & com
                    End If
                Else
                    cc(k) = ""
                End If
            Next
            pr_print5(g, m_font, 17, 2, "短期", 7, "QE α", 18, cc(0), 33, cc(1), 48, cc(2))
            For k = 0 To 2
                ' Unlike the other shear rows, the QS and QA rows also fill the centre position.
                num_out_70(t_to_kn(resf(k * Rn + 19)), cc(k))
                ' resf(k * Rn + 20) is the bond stress at the ends (N/mm²), appended when set.
                If k <> 1 And cc(k) <> "" And resf(k * Rn + 20) > 0.001 Then
                    num_out_42(resf(k * Rn + 20), com)
                    cc(k) = cc(k) & com
                End If
            Next
            pr_print4(g, m_font, 18, 7, "QS τa1", 18, cc(0), 33, cc(1), 48, cc(2))
            For k = 0 To 2
                num_out_70(t_to_kn(resf(k * Rn + 11)), cc(k))
                If cc(k) = "" Then cc(k) = "       "
                num_out_22(resf(k * Rn + 13), com)
                If com = "" Then com = " 0.00"
                cc(k) = cc(k) & " (" & com & ")"
            Next
            pr_print4(g, m_font, 19, 7, "QA (検定比)", 18, cc(0), 33, cc(1), 48, cc(2))
        End If

        ' Snow: resf(85..87) the moments at left, centre and right against the short-term
        ' capacities (ratios resf(80..82)); resf(88..89) the end shears against resf(78..79)
        ' (ratios resf(83..84)).
        If opt(9) > 0 Then
            For k = 0 To 2
                num_out_70(t_to_kn(resf(85 + k)), cc(k))
                If cc(k) = "" Then cc(k) = "       "
                num_out_22(resf(80 + k), com)
                If com = "" Then com = " 0.00"
                cc(k) = cc(k) & " (" & com & ")"
            Next
            pr_print5(g, m_font, 20, 2, "積雪", 7, "M (検定比)", 18, cc(0), 33, cc(1), 48, cc(2))
            For k = 0 To 2
                If k <> 1 Then
                    ' k \ 2 maps k = 0 to 0 and k = 2 to 1. The left end therefore reads resf(88)
                    ' and resf(83), and the right end reads resf(89) and resf(84).
                    num_out_70(t_to_kn(resf(88 + k \ 2)), cc(k))
                    If cc(k) = "" Then cc(k) = "       "
                    num_out_22(resf(83 + k \ 2), com)
                    If com = "" Then com = " 0.00"
                    cc(k) = cc(k) & " (" & com & ")"
                Else
                    cc(k) = ""
                End If
            Next
            pr_print4(g, m_font, 21, 7, "Q (検定比)", 18, cc(0), 33, cc(1), 48, cc(2))
        End If

        ' j is the row counter for the notes column. pp increments it before each print, so the
        ' first note lands on row 2.
        j = 1
        num_out_22(datf(8), cc(0))
        pr_print1(g, m_font, pp(j), 65, "部材長：" & cc(0))
        num_out_22(datf(37), cc(0))
        pr_print1(g, m_font, pp(j), 65, "内のり長さ：" & cc(0))
        pr_print1(g, m_font, pp(j), 65, "偏心補正係数： " & Format(datf(43), "##0.00"))

        If opt(7) = 0 Then
            ' The ultimate bending capacities are printed only when resf(16) holds a value. The
            ' left end comes from resf(16..17) and the right end from resf(58..59).
            If resf(16) > 0.001 Then
                ' The extra increment before each group leaves one blank row between groups in the
                ' notes column.
                j = j + 1
                For k = 0 To 1
                    num_out_70(resf(16 + k), cc(k))
                Next
                pr_print1(g, m_font, pp(j), 65, "終局曲げ耐力")
                pr_print1(g, m_font, pp(j), 67, "左端 上：" & cc(0))
                pr_print1(g, m_font, pp(j), 67, "     下：" & cc(1))
                For k = 0 To 1
                    num_out_70(resf(58 + k), cc(k))
                Next
                pr_print1(g, m_font, pp(j), 67, "右端 上：" & cc(0))
                pr_print1(g, m_font, pp(j), 67, "     下：" & cc(1))
            End If
            j = j + 1
            pr_print1(g, m_font, pp(j), 65, "中央部の変位量")
        Else
            j = j + 1
            pr_print1(g, m_font, pp(j), 65, "先端の変位量")
        End If
        ' resf(63) is held in cm; 0.85 prints as "8.5mm".
        cc(0) = Format(10 * resf(63), "####0.0") & "mm"
        ' The ratio part is added only when the displacement is above 0.01. For example, resf(64)
        ' = 500 appends " (1/500)".
        If resf(63) > 0.01 Then cc(0) = cc(0) & " (1/" & CInt(resf(64)) & ")"
        pr_print1(g, m_font, pp(j), 67, cc(0))

        If opt(9) > 0 Then
            j = j + 1
            ' opt(9) = 1 prints the general-area snow label. Any other positive value prints the
            ' heavy-snow label.
            If opt(9) = 1 Then
                pr_print1(g, m_font, pp(j), 65, "積雪：一般区域")
            Else
                pr_print1(g, m_font, pp(j), 65, "積雪：多雪区域")
            End If
        End If

        ' Horizontal rules fall between the row groups; rules from column 19 split rows within a
        ' group. The verticals at 19, 34, 49 and 64 frame the value columns.
        pr_box(g, 0, line_h, pr_xw * chrx, (pr_yw - 1) * line_h, 1)
        pr_line(g, 0, 3 * line_h, 64 * chrx, 3 * line_h, 0, 1)
        pr_line(g, 0, 6 * line_h, 64 * chrx, 6 * line_h, 0, 1)
        pr_line(g, 0, 8 * line_h, 64 * chrx, 8 * line_h, 0, 1)
        pr_line(g, 0, 9 * line_h, 64 * chrx, 9 * line_h, 0, 1)
        pr_line(g, 0, 11 * line_h, 64 * chrx, 11 * line_h, 0, 1)
        pr_line(g, 0, 15 * line_h, 64 * chrx, 15 * line_h, 0, 1)
        pr_line(g, 0, 17 * line_h, 64 * chrx, 17 * line_h, 0, 1)
        pr_line(g, 0, 20 * line_h, 64 * chrx, 20 * line_h, 0, 1)
        pr_line(g, 19 * chrx, 2 * line_h, 64 * chrx, 2 * line_h, 0, 1)
        pr_line(g, 19 * chrx, 5 * line_h, 64 * chrx, 5 * line_h, 0, 1)
        pr_line(g, 19 * chrx, 7 * line_h, 64 * chrx, 7 * line_h, 0, 1)
        pr_line(g, 19 * chrx, line_h, 19 * chrx, (pr_yw - 1) * line_h, 0, 1)
        pr_line(g, 64 * chrx, line_h, 64 * chrx, (pr_yw - 1) * line_h, 0, 1)
        pr_line(g, 34 * chrx, 2 * line_h, 34 * chrx, (pr_yw - 1) * line_h, 0, 1)
        pr_line(g, 49 * chrx, 2 * line_h, 49 * chrx, (pr_yw - 1) * line_h, 0, 1)
        m_font.Dispose()
    End Sub

    ''' <summary>
    ''' Dn serves as the threshold for two digits, so 5 prints as " 5" and 12 prints as "12".
    ''' </summary>
    Private Function num_bar(ByVal n As Integer) As String
        ' Single-digit counts get a leading space so they align with two-digit counts.
        If n < Dn Then
            num_bar = " " & Format(n, "0")
        Else
            num_bar = Format(n, "00")
        End If
    End Function

    ''' <summary>
    ''' Increments the caller's row counter in place and returns the new row.
    ''' </summary>
    Private Function pp(ByRef k As Single) As Single
        ' k is taken ByRef, so every call inside beam_181 advances the caller's j and each note
        ' goes on a new row.
        k = k + 1
        pp = k
    End Function
End Class
