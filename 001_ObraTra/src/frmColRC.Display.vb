' Shows one record at a time of the RC column design data and results, lets the user edit the bar
' counts and the two bar selections, and steps backward and forward through the records or prints
' them. The form works on shared arrays (datf1/datf2, dati1/dati2, resf1/resf2, ud) and a 1-based
' record position `current`. col_ref loads a record into those arrays. col_170 is called with the
' edited values before every move or print. show_dat, show_res and set_stat then redraw from the
' arrays. A mode value chooses between browsing every record (counter) and only the records listed
' in ng_index (ng_count).
Partial Public Class frmColRC
    Inherits System.Windows.Forms.Form

    Private Sub frmColRC_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim j As Int32

        '-----	起動時の初期設定

        job_name = "柱の設計(RC)"
        Me.Text = job_name

        ' LabelDatf is filled from the designer labels so later code can reach the input-data
        ' labels by index. Slots 0 to 33 are filled here, so the clearing loop below needs
        ' MAX_DATF to stay within them.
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

        LabelDatf(10) = LabelDatf10
        LabelDatf(11) = LabelDatf11
        LabelDatf(12) = LabelDatf12
        LabelDatf(13) = LabelDatf13
        LabelDatf(14) = LabelDatf14
        LabelDatf(15) = LabelDatf15
        LabelDatf(16) = LabelDatf16
        LabelDatf(17) = LabelDatf17
        LabelDatf(18) = LabelDatf18
        LabelDatf(19) = LabelDatf19

        LabelDatf(20) = LabelDatf20
        LabelDatf(21) = LabelDatf21
        LabelDatf(22) = LabelDatf22
        LabelDatf(23) = LabelDatf23
        LabelDatf(24) = LabelDatf24
        LabelDatf(25) = LabelDatf25
        LabelDatf(26) = LabelDatf26
        LabelDatf(27) = LabelDatf27
        LabelDatf(28) = LabelDatf28
        LabelDatf(29) = LabelDatf29

        LabelDatf(30) = LabelDatf30
        LabelDatf(31) = LabelDatf31
        LabelDatf(32) = LabelDatf32
        LabelDatf(33) = LabelDatf33

        For j = 0 To MAX_DATF
            LabelDatf(j).Text = ""
        Next

        ' show_dat, show_res and get_val all use one fixed mapping for these eight boxes: 0-2 to
        ' dati1(0-2), 3-5 to dati1(6-8), 6 to dati2(0) and 7 to dati2(6).
        txtDati(0) = txtDati0
        txtDati(1) = txtDati1
        txtDati(2) = txtDati2
        txtDati(3) = txtDati3
        txtDati(4) = txtDati4
        txtDati(5) = txtDati5
        txtDati(6) = txtDati6
        txtDati(7) = txtDati7

        ' The 42 result labels match the 42-entry s and col_err arrays that show_res builds and
        ' then copies across one for one.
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

        lblResf(10) = lblResf10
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
        lblResf(21) = lblResf21
        lblResf(22) = lblResf22
        lblResf(23) = lblResf23
        lblResf(24) = lblResf24
        lblResf(25) = lblResf25
        lblResf(26) = lblResf26
        lblResf(27) = lblResf27
        lblResf(28) = lblResf28
        lblResf(29) = lblResf29

        lblResf(30) = lblResf30
        lblResf(31) = lblResf31
        lblResf(32) = lblResf32
        lblResf(33) = lblResf33
        lblResf(34) = lblResf34
        lblResf(35) = lblResf35
        lblResf(36) = lblResf36
        lblResf(37) = lblResf37
        lblResf(38) = lblResf38
        lblResf(39) = lblResf39

        lblResf(40) = lblResf40
        lblResf(41) = lblResf41

        For j = 0 To 41
            lblResf(j).Text = ""
        Next

        ' Mode 0 starts the form on the full record list. ng_index is cleared so that title_set in
        ' the other mode reads only the positions that were written into it.
        mode = 0
        ReDim ng_index(counter + 1)

        For j = 0 To counter
            ng_index(j) = 0
        Next

        '   主筋本数のコンボ箱

        For j = 0 To 10
            ' bar_maru(3) and bar_maru(4) decide which block of bar_d_c each combo lists: entries
            ' 0-10 when the flag is zero, otherwise the 11 entries starting at SnmaxOld. The item
            ' order matters because dati1(12) and dati1(13) store the SelectedIndex, not the text.
            If (bar_maru(3) = 0) Then
                cboBar1.Items.Add(bar_d_c(j))
            Else
                cboBar1.Items.Add(bar_d_c(SnmaxOld + j))
            End If

            If (bar_maru(4) = 0) Then
                cboBar2.Items.Add(bar_d_c(j))
            Else
                cboBar2.Items.Add(bar_d_c(SnmaxOld + j))
            End If
        Next

        '   可変鉄筋　
        For j = 1 To hi_bar_list

            ' These names are appended after the 11 fixed entries, so a cboBar2 index of 11 or
            ' more selects hi_bar_name(index - 10). For example, index 11 selects hi_bar_name(1).
            cboBar2.Items.Add(hi_bar_name(j))
        Next

        cboMode.SelectedIndex = mode
        '-------------------------------------
        '   積雪時の場合

        If snow_case = 1 Then
            ' In the snow case the data labels and result labels that have no snow-load value are
            ' hidden, and the load headers are relabelled NS, MS and QS.
            LabelDatf(6).Visible = False
            LabelDatf(7).Visible = False
            LabelDatf(10).Visible = False
            LabelDatf(11).Visible = False
            For j = 14 To 17
                LabelDatf(j).Visible = False
            Next

            LabelDatf(20).Visible = False
            LabelDatf(21).Visible = False

            For j = 24 To 33
                LabelDatf(j).Visible = False
            Next
            Me.Text = job_name + "：積雪時"
            lblDatfNL.Text = " NS"
            lblDatfML.Text = " MS"
            lblDatfQL.Text = " QS"

            LabelMLR.Text = " MS"       'LabelMLR:柱の終局時曲げ耐力の項目
            LabelQLR.Text = " QS"       'LabelQLR:柱の終局時せん断耐力

            For j = 2 To 9
                lblResf(j).Visible = False
            Next

            For j = 12 To 15
                lblResf(j).Visible = False
            Next

            For j = 18 To 25
                lblResf(j).Visible = False
            Next

            For j = 28 To 31
                lblResf(j).Visible = False
            Next

            For j = 34 To 35
                lblResf(j).Visible = False
            Next

        End If
        '-------------------------------------------

        title_set()     'タイトルの設定

        ' col_ref has to fill the shared arrays for record 1 before show_dat and show_res read
        ' them. Calling them in any other order would display empty or stale arrays.
        current = 1
        col_ref(datf1, datf2, dati1, dati2, resf1, resf2, ud, title, kei_mat, current, 0)

        show_dat()          'データーの表示 
        show_res()          '結果の表示
        set_stat()          'ステータスバーの表示

    End Sub

    ''' <summary>
    ''' Rebuilds the title list from the record file. frm_act is held at 1 while the items change
    ''' and is set back to 0 afterwards.
    ''' </summary>
    Private Sub title_set()
        Dim i As Int32
        Dim s As String

        frm_act = 1


        cboTitle.Items.Clear()

        If mode = 0 Then

            For i = 1 To counter
                ' Each record begins datsize units after the previous one. Record 3, for example,
                ' is read from offset 2*datsize+1.
                title_fil(s, 1, (i - 1) * datsize + 1)     'タイトルをファイルから読む
                cboTitle.Items.Add(Trim(s))
            Next
        Else
            For i = 1 To ng_count
                ' In the filtered mode, list position i shows record ng_index(i), so the combo
                ' index and `current` count positions in that list, not record numbers.
                title_fil(s, 1, (ng_index(i) - 1) * datsize + 1)   'タイトルをファイルから読む
                cboTitle.Items.Add(Trim(s))
            Next
        End If

        frm_act = 0

    End Sub

    Private Sub show_dat()

        Dim i As Int32
        Dim s As String

        '   データの表示

        For i = 0 To 17

            ' Items 4-15 are shown as whole numbers. Items 0-3 are multiplied by 10 first, so a
            ' stored 60 is displayed as "600". Items 16 and 17 go through num_out_32.
            If (4 <= i) And (i <= 15) Then
                s = Format(datf1(datf_ind(i)), "#####0")
            ElseIf i < 4 Then           'B,H
                s = Format(10 * datf1(datf_ind(i)), "#####0")
            Else                        '16(Sno)~17(Dno)
                num_out_32(datf1(datf_ind(i)), s)
            End If

            LabelDatf(i).Text = s
        Next


        ' The same datf_ind slots 8-13 are read from datf2 this time and written to labels 18-23,
        ' next to the datf1 values.
        For i = 8 To 13
            'M,N引用,Ft,Fs,Mmax,Qmax
            s = Format(datf2(datf_ind(i)), "#####0")
            LabelDatf(10 + i).Text = s
        Next


        For i = 0 To 1
            'Ds,Ss
            num_out_32(datf2(datf_ind(16 + i)), s)
            LabelDatf(24 + i).Text = s
        Next


        '-----RcSso,RcDo表示
        num_out_32(datf1(SnmaxOld), s)       'データファイルからのSno
        LabelDatf(26).Text = s

        num_out_32(datf1(25), s)       'データファイルからのDo：ID：（RcDIo:25）
        LabelDatf(27).Text = s
        '----------------------

        If calc_opt1 = 0 Then
            ' When calc_opt1 is 0 the restraint-bar labels are cleared instead of being filled.
            For i = 28 To RnmaxOld
                LabelDatf(i).Text = ""
            Next
        Else
            ' Both types of restraint bar read datf1/datf2 indices 48 and 49, with datf1 going to
            ' labels 28-29 and datf2 going to labels 30-31.
            For i = 0 To 1
                '2種類の拘束筋を表示

                s = Format(datf1(48 + i), "#####0")
                LabelDatf(28 + i).Text = s
                s = Format(datf2(48 + i), "#####0")
                LabelDatf(30 + i).Text = s
            Next
        End If

        If snow_case = 0 Then       '積雪時以外の時

            ' Values of 0.001 or less are treated as absent and blank the label. In the snow case,
            ' labels 32 and 33 are left untouched because they are hidden.
            If datf1(40) > 0.001 Then
                LabelDatf(32).Text = Format(datf1(40), "##0.00")
            Else
                LabelDatf(32).Text = ""
            End If

            If datf1(41) > 0.001 Then
                LabelDatf(33).Text = Format(datf1(41), "##0.00")
            Else
                LabelDatf(33).Text = ""
            End If
        End If

        For i = 0 To 7

            If i < 3 Then
                txtDati(i).Value = dati1(i)
            ElseIf i < 6 Then
                txtDati(i).Value = dati1(6 + (i - 3))
            ElseIf i = 6 Then
                txtDati(i).Value = dati2(0)
            Else
                txtDati(i).Value = dati2(6)
            End If
        Next
        ' frm_act is 1 while the three combos are set from code, and is reset afterwards. The
        ' title index is current - 1 because `current` is 1-based.
        frm_act = 1                    '0-->1(09.4.16)
        cboBar1.SelectedIndex = dati1(12)
        cboBar2.SelectedIndex = dati1(13)
        cboTitle.SelectedIndex = current - 1
        frm_act = 0

        show_err()
    End Sub

    Private Sub show_err()

        Dim i, k As Int32
        Dim s As String

        '   エラーの表示

        k = -1
        ' Only the first flagged item in err_index order is reported, so a lower index takes
        ' priority. For example, if both 1 and 4 are set, the shear message is shown.
        For i = 0 To 9
            If err_index(i) > 0 Then
                k = i
                Exit For
            End If
        Next

        Select Case k
            Case -1
                s = "なし"
            Case 0
                s = "曲げ耐力が不足"
            Case 1
                s = "せん断耐力が不足"
            Case 2
                s = "pwが規定値以下"
            Case 3
                s = "全鉄筋比が規定値以下"
            Case 4
                s = "最小径/高さの値が規定値以下"
            Case 5
                s = "最大圧縮応力度が規定値を超える"
            Case 6
                s = "HOOP筋の間隔が100を超える"
            Case 7
                s = "付着応力度が許容応力度を超える"
            Case 8
                s = "pwが規定値以下（そで壁付き）"

            Case 9
                s = "引張鉄筋比が限界鉄筋比を超える"

        End Select
        lblWarning.Text = s

    End Sub

    ''' <summary>
    ''' Builds the 42 result strings and an error flag for each one, then copies them onto lblResf
    ''' and colours flagged values OrangeRed.
    ''' </summary>
    Private Sub show_res()
        Dim i, j As Int32


        Dim s(41) As String
        Dim col_err(41) As Int32

        For i = 0 To 41
            s(i) = ""
            col_err(i) = 0
        Next

        For i = 0 To 1
            ' Each i takes a 16-entry block of resf1/resf2 (i*16) and fills every other string
            ' slot (+i). A negative ud(i) leaves that side's strings blank.
            If ud(i) >= 0 Then

                For j = 0 To SnmaxOld

                    If j = 0 Then                       'pg(0)
                        s(i) = Format(10 * datf1(i * Dn + 2), "#####0")  'MMUD0
                    ElseIf (1 <= j) And (j <= 2) Then   'MMUD,MLR,nmjo
                        ' For j = 1 and 2, resf1(i*16 + j - 1) goes to s(2j + i). For example, i =
                        ' 1 and j = 2 reads resf1(17) into s(5).
                        num_out_70(t_to_kn(resf1(i * 16 + j - 1)), s(2 * j + i))
                    ElseIf j = 3 Then                   'QL,QAT
                        num_out_70(t_to_kn(resf1(i * 16 + j - 1)), s(6 + i))
                        num_out_70(t_to_kn(resf2(i * 16 + j - 1)), s(24 + i))
                    ElseIf j = 4 Then                   'MAX(MLUD,QLUD)
                        num_out_70(datf1(44 + i), s(j + 4 + i))
                    ElseIf j <= 7 Then                  'pc,sgmc,pw,pt1,ft1,r3
                        ' For j = 5-7, resf1/resf2 entries j+1 of the block go to s(10..15) and
                        ' s(26..31). With i = 1 and j = 6, resf1(23) goes to s(13) and resf2(23)
                        ' goes to s(29).
                        num_out_32(resf1(i * 16 + j + 1), s(10 + 2 * (j - 5) + i))
                        num_out_32(resf2(i * 16 + j + 1), s(26 + 2 * (j - 5) + i))
                        ' These values are treated as ratios, and anything above 1.0 is flagged.
                        If resf1(i * 16 + j + 1) > 1.0 Then col_err(10 + 2 * (j - 5) + i) = 1
                        If resf2(i * 16 + j + 1) > 1.0 Then col_err(26 + 2 * (j - 5) + i) = 1

                    ElseIf j = 8 Then                   'uple:得られる付着uの制限
                        num_out_32(resf1(i * 16 + j + 4), s(2 * j + i))   '14,uc1,ut1
                        ' For j = 8, the resf2 value lands at s(32 + i), away from the 2j slot
                        ' used for resf1.
                        num_out_32(resf2(i * 16 + j + 4), s(4 * j + i))
                        If resf1(i * 16 + j + 4) > 1.0 Then col_err(2 * j + i) = 1
                        If resf2(i * 16 + j + 4) > 1.0 Then col_err(4 * j + i) = 1
                    ElseIf j = 9 Then
                        num_out_32(resf1(i * 16 + j + 4), s(2 * j + i))   'qc1,ut1
                        If resf1(i * 16 + j + 4) > 1.0 Then col_err(2 * j + i) = 1
                    ElseIf j = 10 Then                   'sdcr
                        num_out_32(100 * resf1(i * 16 + 9), s(2 * j + i)) 'sdcr:オペによらず
                        ' The percentage is flagged when it falls below datf1(46 + i) less the
                        ' UNT1 allowance.
                        If 100 * resf1(i * 16 + 9) < (datf1(46 + i) - UNT1) Then col_err(2 * j + i) = 1
                    Else                                 'Py
                        ' For j = 11, this writes block entry 15 to s(22 + i).
                        num_out_70(t_to_kn(resf1(i * 16 + 15)), s(j * 2 + i))
                    End If
                Next
            End If
        Next
        '   降伏ヒンジ長の計算結果を追加
        '   主筋の必要な累加付着長さの計算結果(35)を追加
        '----------------------------------------------
        num_out_32(resf1(40), s(34))
        num_out_32(resf2(40), s(35))

        ' Here the flag is set for values under 0.8, the opposite direction from the ratio checks
        ' above.
        If resf1(40) < 0.8 Then col_err(34) = 1
        If resf2(40) < 0.8 Then col_err(35) = 1

        num_out_22(100 * resf1(32), s(36))
        num_out_22(100 * resf1(33), s(37))

        ' s(38) and s(39) are filled only when the matching dati1 switch is on and the limit is
        ' non-zero. They are flagged when resf1(32) or resf1(33) exceeds that limit.
        If dati1(20) > 0 And resf1(34) > 0.00001 Then
            num_out_22(100 * resf1(34), s(38))
            If resf1(32) > resf1(34) Then col_err(38) = 1
        End If

        If dati1(21) > 0 And resf1(35) > 0.00001 Then
            num_out_22(100 * resf1(35), s(39))
            If resf1(33) > resf1(35) Then col_err(39) = 1
        End If

        For i = 0 To 1

            ' The result is shown only above 0.001 with skip_tau at 0, and is flagged when resf1
            ' exceeds the matching resf2 value.
            If resf1(38 + i) > 0.001 And skip_tau = 0 Then
                '2014.05.11	skip_tauは常に０
                '2016.4.1(?)	tmax/taを追加(kたす)
                num_out_22(resf1(38 + i), s(40 + i))
                If resf1(38 + i) > resf2(38 + i) Then col_err(40 + i) = 1 '08.07.08
            End If

        Next

        ' The colour is reset on every label so that a flag from the previous record does not
        ' carry over.
        For i = 0 To 41

            lblResf(i).Text = s(i)
            If col_err(i) = 0 Then
                lblResf(i).ForeColor = Color.Black
            Else
                lblResf(i).ForeColor = Color.OrangeRed
            End If
        Next

        For i = 0 To 7

            If i < 3 Then
                txtDati(i).Value = dati1(i)
            ElseIf i < 6 Then
                txtDati(i).Value = dati1(6 + (i - 3))
            ElseIf i = 6 Then
                txtDati(i).Value = dati2(0)
            Else
                txtDati(i).Value = dati2(6)
            End If
        Next

        show_err()

    End Sub

    ''' <summary>
    ''' Disables Before on the first position and Next on the last one. The total is counter in mode
    ''' 0 and ng_count otherwise, so showing position 1 of 5 reads "1 / 5" with Before disabled.
    ''' </summary>
    Private Sub set_stat()

        btnBefore.Enabled = True
        btnNext.Enabled = True

        If mode = 0 Then

            If current = 1 Then
                btnBefore.Enabled = False
            End If

            If current = counter Then
                btnNext.Enabled = False
            End If

            LabelCurData.Text = (Format(current, "###0") & " / " & Format(counter, "###0"))

        Else

            If current = 1 Then
                btnBefore.Enabled = False
            End If

            If current = ng_count Then
                btnNext.Enabled = False
            End If

            LabelCurData.Text = (Format(current, "###0") & " / " & Format(ng_count, "###0"))

        End If

    End Sub

    ''' <summary>
    ''' Writes the eight boxes and two combos back into dati1 and dati2. It reverses the show_dat
    ''' mapping and is run before each col_170 call.
    ''' </summary>
    Private Sub get_val()

        Dim i As Int32


        For i = 0 To 7

            If i < 3 Then

                dati1(i) = CInt(txtDati(i).Value)

                ' A bar count below 2 is raised to 2, and dati1(7) gets the same treatment.
                If (i = 1) And (dati1(i) < 2) Then dati1(i) = 2

                ' Indices 1-2 and 7-8 are copied into dati2. Indices 0 and 6 are not, because
                ' dati2(0) and dati2(6) come from boxes 6 and 7.
                If i > 0 Then dati2(i) = dati1(i)

            ElseIf i < 6 Then
                dati1(6 + i - 3) = CInt(txtDati(i).Value)

                If i = 4 And dati1(7) < 2 Then dati1(7) = 2

                If i > 3 Then dati2(6 + i - 3) = dati1(6 + i - 3)
            ElseIf i = 6 Then
                dati2(0) = CInt(txtDati(i).Value)
            Else
                dati2(6) = CInt(txtDati(i).Value)
            End If
        Next

        ' Both arrays get the same combo indices, which col_170 receives through dati1 and dati2.
        dati1(12) = cboBar1.SelectedIndex
        dati1(13) = cboBar2.SelectedIndex

        dati2(12) = cboBar1.SelectedIndex
        dati2(13) = cboBar2.SelectedIndex


    End Sub

    ''' <summary>
    ''' The current record goes through col_170 first. Only when it returns 1 is the previous record
    ''' loaded. Only when col_ref also returns 1 does `current` move and the form redraw, otherwise
    ''' the form keeps the current record.
    ''' </summary>
    Private Sub show_before()
        Dim calc_flg, f As Int32

        get_val()
        calc_flg = col_170(datf1, datf2, dati1, dati2, resf1, resf2, ud, title, kei_mat, current)

        If calc_flg = 1 Then
            f = col_ref(datf1, datf2, dati1, dati2, resf1, resf2, ud, title, kei_mat, current - 1, 0)
            If f = 1 Then

                current = current - 1
                show_dat()
                show_res()
                set_stat()

            End If
        End If

    End Sub

    ''' <summary>
    ''' This mirrors show_before, with the neighbouring record taken as current + 1.
    ''' </summary>
    Private Sub show_next()
        Dim calc_flg, f As Int32
        get_val()
        calc_flg = col_170(datf1, datf2, dati1, dati2, resf1, resf2, ud, title, kei_mat, current)

        If calc_flg = 1 Then
            f = col_ref(datf1, datf2, dati1, dati2, resf1, resf2, ud, title, kei_mat, current + 1, 0)
            If f = 1 Then

                current = current + 1
                show_dat()
                show_res()
                set_stat()

            End If
        End If

    End Sub

    Private Sub print_begin()

        Dim calc_flg As Int32
        ' A fresh PrinterSettings is given to the dialog before it opens. Nothing is calculated or
        ' printed if the user cancels.
        PrintDialog1.PrinterSettings = New System.Drawing.Printing.PrinterSettings()
        If PrintDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then

            get_val()
            calc_flg = col_170(datf1, datf2, dati1, dati2, resf1, resf2, ud, title, kei_mat, current)

            ' Both counters are reset to 1 before each print run, and the chosen settings are
            ' handed to PrintDocument1 before Print starts its page events.
            pr_page_count = 1
            pr_data_count = 1

            PrintDocument1.PrinterSettings = PrintDialog1.PrinterSettings

            'このオブジェクトが印刷物である時に共通の名前です。
            PrintDocument1.DocumentName = job_name

            PrintDocument1.Print()
        End If
    End Sub

End Class
