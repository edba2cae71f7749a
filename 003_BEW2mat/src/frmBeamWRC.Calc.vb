' Checks a reinforced-concrete beam at three sections (left end, centre, right end). beam_150
' copies the input array, converts forces from kN to tonf and then calls the helpers in a fixed
' order. beam_des derives design forces and marks each section's tension side in ud. beam_dtf and
' bar_dtf place the bar centroid dt, and beam_151 fills in main-bar counts that were not given.
' Allowable moments come from beam_rma and allowable shears from beam_rqa after a stirrup pitch is
' chosen; results go into resf with a stride of 21 per section. The form-level fields carry the
' bar and concrete choices that beam_150 sets into the helpers, so the helpers depend on beam_150
' having run first.
Partial Public Class frmBeamWRC
    Inherits System.Windows.Forms.Form

    '共有変数定義 (モジュール外には公開しない変数)

    '配筋用変数
    Dim bar_ft(,) As Single
    ''' <summary>
    ''' Bar cross-sectional areas indexed by bar size number; bar counts are multiplied by these to
    ''' get steel areas.
    ''' </summary>
    Dim bar_at() As Single
    ''' <summary>
    ''' Main-bar size index taken from dati(18). It selects entries in bar_at, in bar_ft through
    ''' kei_mat and in the diameter tables of bar_dtf; a value of 0 is counted in err_index(4).
    ''' </summary>
    Dim bar_use As Integer
    ''' <summary>
    ''' Stirrup size index taken from dati(19). Values above 10 switch the diameter, area and
    ''' strength lookups to hi_bar_data row bar_use_s - Dn.
    ''' </summary>
    Dim bar_use_s As Integer
    ''' <summary>
    ''' Cover taken from datf(31); bar_dtf adds the bar diameters to it to place the first bar
    ''' layer.
    ''' </summary>
    Dim dt_s As Single

    ''' <summary>
    ''' Copied from datf(32), the shear increase factor n, which beam_150 requires to be at least
    ''' 1.0.
    ''' </summary>
    Dim n_qd As Single
    '処理コード
    Dim b_act As Integer

#Region "梁合成計算プログラム"

    '梁計算関数（引数付き)
    Private Function beam_150(ByRef datf0() As Single, ByRef dati() As Integer, ByRef resf() As Single, ByRef opt() As Integer, ByRef ud() As Integer, _
                                ByVal kei_mat() As Integer) As Integer
        '戻り値 =0;計算せず終了（エラーあり）
        '       =1;正常計算 

        '一時使用配列（データ集約用)
        Dim datf(Dnmax) As Single
        Dim sec(2, 2) As Single
        ' pt_ar(i, 0..1) first holds the steel ratio of each side, and pt_ar(i, 2..3) a value
        ' based on bar count. From the shear stage on, pt_ar(i, 0..1) is overwritten with the M/Qd
        ' factors alpha.
        Dim pt_ar(2, 3) As Single
        ' qd(i, 0) is the design shear from factor n and qd(i, 1) the one from end capacities.
        ' Index 0 or 1 of con_sh and te_bar_ft_ls means long-term or short-term.
        Dim qd(2, 1) As Single
        Dim con_sh(1) As Single
        Dim te_bar_ft_ls(1) As Single
        Dim pw_req(2) As Single
        Dim ql(2) As Single
        Dim d1, d2 As Single
        Dim c_prm, ma, qa As Single
        Dim a_st, pitch, n, pt, s, at_s, j_len, q_sng As Single
        Dim tmp_x, tmp_y, tmp_z As Single
        Dim sp As Integer

        'エラーフラグクリア
        Dim i, j As Integer
        ' err_index is shared with the caller and each slot counts failing sections, so every run
        ' must start it at zero.
        For i = 0 To 9
            err_index(i) = 0
        Next

        '一時使用配列にデータコピー
        For i = 0 To Dnmax
            ' The work is done on a copy so the unit conversions below leave datf0 alone; only
            ' selected values are copied back at the end.
            datf(i) = datf0(i)
        Next

        '単位をtonfに統一
        For i = 0 To 2
            For j = 3 To 7
                ' Slots 3 to 7 of each section block, together with slots 35 and 38 to 42, are
                ' converted from kN to tonf so that later formulas all run in tonf.
                datf(i * Dn + j) = kn_to_t(datf(i * Dn + j))
            Next
        Next

        For i = 38 To 42
            datf(i) = kn_to_t(datf(i))
        Next
        datf(35) = kn_to_t(datf(35))

        ' Scaled by 10 to give con_use; the stiffness in the deflection step reads datf0(30), so
        ' it sees the unscaled value.
        datf(30) = 10.0 * datf(30)

        ' bar_ft must be filled before the strength lookups below index it through kei_mat.
        set_bar_ft1(bar_ft)

        con_use = datf(30)
        dt_s = datf(31)
        n_qd = datf(32)

        bar_use = dati(18)
        bar_use_s = dati(19)

        con_mat = opt(6)
        b_act = opt(7)

        ' n grows with the main-bar index, e.g. 8 when bar_use is 5; it feeds the bar-count value
        ' in pt_ar(i, 2..3).
        n = 3.0 + bar_use

        ' With opt(8) = 0, the left section's first two values are copied to the centre block and
        ' to datf(20) and datf(21), so one section size serves all three sections.
        If opt(8) = 0 Then
            For j = 0 To 1
                datf(Dn + j) = datf(j)
                datf(20 + j) = datf(j)
            Next
        End If

        ' With opt(5) = 0, dt is cleared here and then rebuilt from bar counts by beam_dtf.
        If opt(5) = 0 Then
            For j = 0 To 2
                datf(j * Dn + 2) = 0.0
            Next
        End If

        '導出力格納用記憶域クリア
        For i = 0 To Rnmax
            resf(i) = 0
        Next

        ' beam_des must run before beam_dtf. It sets ud, which beam_dtf uses to pick the
        ' tension-side counts, and it fills the short-term moments in resf(21*i) and resf(21*i+1).
        beam_des(datf, dati, resf, opt, ud)
        beam_dtf(datf, dati, opt, ud, d1, d2)

        '最小せい比
        Dim min_dt_d As Single
        ' Smallest ratio of D to 100 × datf(34) over the loaded sections. For example, D = 60 with
        ' datf(34) = 6 gives 0.1, which later allows the deflection flag.
        min_dt_d = 1.0

        For i = 0 To 2
            If ud(i) >= 0 Then
                sec(i, 0) = datf(Dn * i)
                sec(i, 1) = datf(Dn * i + 1)
                sec(i, 2) = datf(Dn * i + 2)

                ' Width and D - 2·dt must both stay positive; e.g. D = 60 with dt = 30 fails, and
                ' the function returns 0 before any capacity is computed.
                If sec(i, 0) < 0.001 _
                Or (sec(i, 1) - 2.0 * sec(i, 2)) < 0.001 Then
                    If i = 0 Then
                        err_200("梁の有効せいが確保出来ません（左端）", 0)
                    ElseIf i = 1 Then
                        err_200("梁の有効せいが確保出来ません（中央）", 0)
                    Else
                        err_200("梁の有効せいが確保出来ません（右端）", 0)
                    End If
                    beam_150 = 0
                    Exit Function
                End If

                If (sec(i, 1) / (100.0 * datf(34))) < min_dt_d Then
                    min_dt_d = sec(i, 1) / (100.0 * datf(34))
                End If
            End If

        Next i

        'コンクリート強度チェック
        If con_use < 0.001 Then
            err_300("コンクリート強度")
            beam_150 = 0
            Exit Function
        End If

        '端部データ無しはエラー終了する
        If ud(0) < 0 And ud(2) < 0 Then
            ' The function stops only when both ends lack data; a beam with data at one end only
            ' goes on.
            err_200(" 端部のデータを入力して下さい", 0)
            beam_150 = 0
            Exit Function
        End If

        '梁長未入力
        If opt(0) <> 1 And datf(8) < 0.001 Then
            ' Member length datf(8) is required unless opt(0) = 1.
            err_200(" 部材長を入力して下さい", 0)
            beam_150 = 0
            Exit Function
        End If

        ' opt(0) = 1 uses only factor n, opt(0) = 2 only factor alpha in datf(33), and any other
        ' value uses both. Each factor in use must be at least 1.0, and alpha is checked only
        ' after n passes.
        If opt(0) <> 2 And datf(32) < 1.0 Then
            err_300("せん断力の割増率ｎ")
            beam_150 = 0
            Exit Function
        ElseIf opt(0) <> 1 And datf(33) < 1.0 Then
            err_300("せん断力の割増率α")
            beam_150 = 0
            Exit Function
        End If

        '0:長期;1:短期
        con_sh(0) = con_use / 3.0
        ' Main-bar strengths come from bar_ft. For default materials with a size index of 6 or
        ' more, the long-term value is replaced by a fixed 2000 or by bar_si(6).
        te_bar_ft_ls(0) = bar_ft(kei_mat(bar_use), 0)

        'default材料で設定する
        If user_mat = 0 And bar_use >= 6 Then

            If unit_si = 0 Or unit_conv = 0 Then
                te_bar_ft_ls(0) = 2000
            Else
                te_bar_ft_ls(0) = bar_si(6)
            End If

        End If

        con_sh(1) = con_use * 2.0 / 3.0
        te_bar_ft_ls(1) = bar_ft(kei_mat(bar_use), 1)

        '必要主筋本数計算
        beam_151(datf, dati, resf, opt, ud, con_sh, te_bar_ft_ls)

        Dim a_add As Single = 0
        For i = 0 To 2
            If ud(i) >= 0 Then
                For j = 0 To 1
                    ' Each side j has two bar layers, dati(i*6+2*j) and dati(i*6+2*j+1); their
                    ' total times the bar area gives a_st.
                    a_st = (dati(i * 6 + 2 * j) + dati(i * 6 + 2 * j + 1)) * bar_at(bar_use)
                    ' Steel ratio over b times effective depth; e.g. 5.0 / (40 × 63) ≈ 0.002.
                    pt_ar(i, j) = a_st / (sec(i, 0) * (sec(i, 1) - sec(i, 2)))
                    ' Ultimate moments are skipped when b_act = 1 or opt(0) = 1, because only the
                    ' capacity-based shear (b_act = 0 and opt(0) other than 1) reads them.
                    If Not (b_act = 1 Or opt(0) = 1) Then
                        If dati(20) > 0 Then
                            a_st = a_st + a_add * Math.Cos(resf(63))
                        End If
                        ' The ultimate moment is 0.9 × steel area × short-term strength ×
                        ' effective depth, stored per side in resf(i*21+16+j). Extra bars dati(22)
                        ' of size dati(23) add to side 0, and 0.00001 rescales the total.
                        resf(i * 21 + 16 + j) = 0.9 * a_st * te_bar_ft_ls(1) * (sec(i, 1) - sec(i, 2))
                        If j = 0 And dati(22) > 0 Then
                            a_st = dati(22) * bar_at(dati(23))
                            resf(i * 21 + 16 + j) = resf(i * 21 + 16 + j) + 0.9 * a_st * bar_ft(kei_mat(dati(23)), 1) * (sec(i, 1) - sec(i, 2))
                        End If
                        resf(i * 21 + 16 + j) = resf(i * 21 + 16 + j) * 0.00001
                    End If
                    ' Bar count × n × 7/8 of effective depth. The end sections keep the tension
                    ' side's value in resf(i*21+20), which later divides the design shear.
                    pt_ar(i, 2 + j) = (dati(i * 6 + 2 * j) + dati(i * 6 + 2 * j + 1)) * n
                    pt_ar(i, 2 + j) = 0.875 * pt_ar(i, 2 + j) * (sec(i, 1) - sec(i, 2))
                Next
                resf(i * 21 + 2) = pt_ar(i, ud(i))
                If i <> 1 Then
                    resf(i * 21 + 20) = pt_ar(i, 2 + ud(i))
                End If
            End If
        Next i

        ' opt(9) = 1 adds the datf(38..40) moments and the datf(41) and datf(42) end shears in
        ' full. opt(9) = 2 scales them by 1 - snow_opt1, and it also stores in resf(73..75) the
        ' moment less the snow_opt1 - snow_opt2 share.
        If opt(9) = 1 Then
            For i = 0 To 2
                resf(85 + i) = datf(Dn * i + 3) + datf(38 + i)
            Next
            resf(88) = datf(5) + datf(41)
            resf(89) = datf(25) + datf(42)
        ElseIf opt(9) = 2 Then
            s = 1.0 - snow_opt1
            For i = 0 To 2
                resf(85 + i) = datf(Dn * i + 3) + s * datf(38 + i)
            Next
            resf(88) = datf(5) + s * datf(41)
            resf(89) = datf(25) + s * datf(42)
            s = snow_opt1 - snow_opt2
            For i = 0 To 2
                resf(73 + i) = datf(Dn * i + 3) - s * datf(38 + i)
            Next
        End If

        For i = 0 To 2
            If ud(i) >= 0 Then
                ' Long-term allowable moment of the tension side goes to resf(21*i+3), and |M|
                ' over it goes to resf(21*i+6).
                pt = pt_ar(i, ud(i))
                s = pt_ar(i, (ud(i) + 1) Mod 2) / pt_ar(i, ud(i))
                If i <> 1 Or opt(3) = 0 Then
                    beam_rma(sec(i, 0), sec(i, 1), sec(i, 2), sec(i, 2), pt, s, con_sh(0), te_bar_ft_ls(0), c_prm, ma)
                Else
                    ' For the centre with opt(3) set, the same lever-arm formula as beam_rma is
                    ' evaluated inline.
                    ma = pt * sec(i, 0) * (sec(i, 1) - sec(i, 2))
                    ma = 0.00001 * ma * te_bar_ft_ls(0) * (sec(i, 1) - sec(i, 2)) * 7.0 / 8.0
                End If
                ' A capacity of 0.001 or less leaves the ratio at 0, so err_index(0) is not raised
                ' for that section.
                If ma > 0.001 Then
                    resf(21 * i + 3) = ma
                    resf(21 * i + 6) = Math.Abs(datf(Dn * i + 3) / ma)
                End If
            End If
        Next i

        For i = 0 To 2
            ' Short-term capacities are found for both sides unless b_act = 1 and opt(9) = 0.
            If Not (b_act = 1 And opt(9) = 0) Then
                If ud(i) >= 0 Then
                    For j = 0 To 1
                        pt = pt_ar(i, j)
                        s = pt_ar(i, (j + 1) Mod 2) / pt_ar(i, j)
                        If s > 1.0 Then
                            s = 1
                        End If
                        beam_rma(sec(i, 0), sec(i, 1), sec(i, 2), sec(i, 2), pt, s, con_sh(1), te_bar_ft_ls(1), c_prm, ma)
                        If ma > 0.001 Then
                            resf(21 * i + 4 + j) = ma
                            ' resf(21*i+j) is the short-term moment of side j from beam_des; its
                            ' ratio to the capacity goes to resf(21*i+7+j).
                            resf(21 * i + 7 + j) = resf(21 * i + j) / ma
                        End If
                    Next
                End If
            End If
        Next i

        ' Ratios for the opt(9) case. The centre divides by the larger of its two side capacities,
        ' resf(25) or resf(26), and each end divides by its side-0 capacity.
        If opt(9) > 0 Then
            If resf(4) > 0.001 Then
                resf(80) = Math.Abs(resf(85)) / resf(4)
            End If
            If resf(25) > 0.001 Then
                If resf(25) > resf(26) Then
                    resf(81) = Math.Abs(resf(86)) / resf(25)
                Else
                    resf(81) = Math.Abs(resf(86)) / resf(26)
                End If
            End If
            If resf(46) > 0.001 Then
                resf(82) = Math.Abs(resf(87)) / resf(46)
            End If
        End If

        ' con_sh is passed to con_fs here, before the shear steps below read it.
        con_fs(con_sh)
        ' Stirrup strengths come from one of three places. Indices above 10 use hi_bar_data
        ' columns 2 and 3, times 10 in SI mode; default materials in non-SI mode use a fixed 2000
        ' and 3000; otherwise bar_ft is used.
        If bar_use_s > 10 Then
            If unit_si = 0 Or unit_conv = 0 Then
                te_bar_ft_ls(0) = hi_bar_data(bar_use_s - Dn, 2)
                te_bar_ft_ls(1) = hi_bar_data(bar_use_s - Dn, 3)
            Else
                te_bar_ft_ls(0) = 10.0 * hi_bar_data(bar_use_s - Dn, 2)
                te_bar_ft_ls(1) = 10.0 * hi_bar_data(bar_use_s - Dn, 3)
            End If
        ElseIf user_mat = 0 Then
            If unit_si = 0 Or unit_conv = 0 Then
                te_bar_ft_ls(0) = 2000
                te_bar_ft_ls(1) = 3000
            Else
                te_bar_ft_ls(0) = bar_si(7)
                te_bar_ft_ls(1) = bar_ft(kei_mat(bar_use_s), 1)
            End If
        Else
            te_bar_ft_ls(0) = bar_ft(kei_mat(bar_use_s), 0)
            te_bar_ft_ls(1) = bar_ft(kei_mat(bar_use_s), 1)
        End If

        For i = 0 To 2
            ql(i) = datf(i * Dn + 5)
            ' With opt(9) = 2, the end shears lose the snow_opt1 - snow_opt2 share of datf(41) or
            ' datf(42).
            If opt(9) = 2 Then
                s = snow_opt1 - snow_opt2
                If i = 0 Then
                    ql(i) = ql(i) - s * datf(41)
                ElseIf i = 2 Then
                    ql(i) = ql(i) - s * datf(42)
                End If
            End If
        Next i

        ' Design shears are formed only when b_act = 0; otherwise resf(i*21+19) keeps the 0 it was
        ' cleared to.
        If b_act = 0 Then
            For i = 0 To 2
                For j = 0 To 1
                    ' 100000 is a large default, so the minimum below picks whichever shear was
                    ' actually computed.
                    qd(i, j) = 100000
                Next
            Next
            If opt(0) <> 2 Then
                For i = 0 To 2
                    If ud(i) <> -1 Then
                        ' Shear from factor n is the long-term shear + datf(43) × n × datf(6);
                        ' e.g. 5 + 1 × 1.5 × 10 = 20.
                        qd(i, 0) = ql(i) + datf(43) * datf(32) * datf(6)
                    End If
                Next
            End If
            If opt(0) <> 1 And datf(37) > 0.001 Then
                ' Capacity shear takes the larger sum of opposite-side end moments and divides it
                ' by datf(37). resf(59) or resf(58), when positive, replaces one of the two terms.
                If resf(59) > 0.001 Then
                    tmp_x = resf(16) + resf(59)
                Else
                    tmp_x = resf(16) + resf(17)
                End If
                If resf(58) > 0.001 Then
                    tmp_y = resf(17) + resf(58)
                Else
                    tmp_y = resf(16) + resf(17)
                End If
                If tmp_x > tmp_y Then
                    resf(18) = tmp_x / datf(37)
                Else
                    resf(18) = tmp_y / datf(37)
                End If
                For i = 0 To 2
                    If ud(i) <> -1 Then
                        ' Shear from alpha, e.g. 5 + 1.1 × 18 = 24.8; against the 20 from n, the
                        ' mixed mode keeps 20.
                        qd(i, 1) = ql(i) + datf(33) * resf(18)
                    End If
                Next
            End If
            For i = 0 To 2
                ' When dati(20) is positive, only the centre gets a design shear and the ends stay
                ' at 0.
                If Not (dati(20) > 0 And i <> 1) Then
                    If opt(0) = 1 Then
                        resf(i * 21 + 19) = qd(i, 0)
                    ElseIf opt(0) = 2 Then
                        resf(i * 21 + 19) = qd(i, 1)
                    ElseIf qd(i, 0) < qd(i, 1) Then
                        resf(i * 21 + 19) = qd(i, 0)
                    Else
                        resf(i * 21 + 19) = qd(i, 1)
                    End If
                End If
            Next
        End If

        ' From here on pt_ar(.., 0..1) holds M/(Q·d). 1000 is the default where no ratio can be
        ' formed, and 4/(1000 + 1) is then clamped to 1. The centre stays at 1000 because it takes
        ' its factors from the ends.
        pt_ar(1, 0) = 1000
        pt_ar(1, 1) = 1000
        For i = 0 To 2 Step 2
            pt_ar(i, 0) = 1000
            pt_ar(i, 1) = 1000
            If ud(i) <> -1 Then
                j_len = 0.01 * (sec(i, 1) - sec(i, 2))
                If datf(i * Dn + 5) > 0.001 Then
                    pt_ar(i, 0) = Math.Abs(datf(i * Dn + 3)) / (datf(i * Dn + 5) * j_len)
                End If
                If b_act = 0 Then
                    ' Short-term ratio. With opt(0) = 1 it is the sum of the two moment slots over
                    ' the long-term shear plus datf(6); otherwise it is the larger end capacity
                    ' over ql + resf(18).
                    If opt(0) = 1 And ql(i) + datf(6) > 0.001 Then
                        pt_ar(i, 1) = Math.Abs(datf(i * Dn + 3)) + Math.Abs(datf(i * Dn + 4))
                        pt_ar(i, 1) = pt_ar(i, 1) / ((ql(i) + datf(6)) * j_len)
                    ElseIf opt(0) <> 1 And resf(18) > 0.001 Then
                        If resf(i * 21 + 16) > resf(i * 21 + 17) Then
                            tmp_x = resf(i * 21 + 16)
                        Else
                            tmp_x = resf(i * 21 + 17)
                        End If
                        pt_ar(i, 1) = tmp_x / ((ql(i) + resf(18)) * j_len)
                    End If
                End If
                For j = 0 To 1
                    ' alpha = 4 / (M/Qd + 1), kept between 1 and 2; e.g. M/Qd = 4 gives 0.8, which
                    ' is raised to 1, and M/Qd = 1 gives 2.
                    pt_ar(i, j) = 4.0 / (pt_ar(i, j) + 1.0)
                    If pt_ar(i, j) < 1.0 Then
                        pt_ar(i, j) = 1
                    ElseIf pt_ar(i, j) > 2.0 Then
                        pt_ar(i, j) = 2
                    End If
                Next
            End If
        Next i

        For i = 0 To 2
            If ud(i) <> -1 Then
                For j = 0 To 1
                    If Not (b_act = 1 And j = 1) Then
                        If i <> 1 Then
                            resf(i * 21 + 14 + j) = pt_ar(i, j)
                        ElseIf pt_ar(0, j) > pt_ar(2, j) Then
                            resf(i * 21 + 14 + j) = pt_ar(2, j)
                        Else
                            resf(i * 21 + 14 + j) = pt_ar(0, j)
                        End If
                    End If
                Next
            End If
        Next i

        ' Stirrup area comes from hi_bar_data column 1 for indices above 10, else from bar_at.
        If bar_use_s > 10 Then
            at_s = hi_bar_data(bar_use_s - Dn, 1)
        Else
            at_s = bar_at(bar_use_s)
        End If

        For i = 0 To 2
            ' Pitch is designed only where dati(i*6+5) is zero or negative; a pitch already given
            ' is kept.
            If dati(i * 6 + 5) <= 0 AndAlso ud(i) <> -1 Then
                For j = 0 To 1
                    pw_req(j) = 0
                    If Not (b_act = 1 And j = 1) Then
                        j_len = (sec(i, 1) - sec(i, 2)) * 7.0 / 8.0
                        If j = 0 Then
                            q_sng = 1000.0 * datf(i * Dn + 5)
                        Else
                            q_sng = 1000.0 * resf(i * 21 + 19)
                        End If
                        If q_sng > 0.001 Then
                            If j = 1 And bar_use_s > 10 Then
                                tmp_x = hi_bar_data(bar_use_s - Dn, 4)
                            Else
                                tmp_x = 0.002
                            End If
                            ' Required stirrup ratio, found by solving Q = b·j·(alpha·fs +
                            ' 0.5·ft·(pw - tmp_x)) for pw, with the shear scaled by 1000.
                            pw_req(j) = 2.0 * (q_sng - resf(i * 21 + 14 + j) * sec(i, 0) * j_len * con_sh(j))
                            pw_req(j) = pw_req(j) / (sec(i, 0) * j_len * te_bar_ft_ls(j)) + tmp_x
                        End If
                    End If
                Next
                If pw_req(0) > pw_req(1) Then
                    pw_req(2) = pw_req(0)
                Else
                    pw_req(2) = pw_req(1)
                End If
                ' The governing ratio is the larger of the two cases and never below 0.002.
                If pw_req(2) < 0.002 Then
                    pw_req(2) = 0.002
                End If
                ' Pitch from dati(i*6+4) legs of area at_s; Int(pitch*10) brings it to the unit of
                ' opt(1) and opt(2).
                pitch = dati(i * 6 + 4) * at_s / (sec(i, 0) * pw_req(2))
                If Int(pitch * 10) >= opt(1) Then
                    sp = opt(2)
                    ' Steps down from opt(2) by 25 until a value fits the required pitch. For
                    ' example, a required 173 with opt(2) = 200 and opt(1) = 100 tries 200 and 175
                    ' and stops at 150. A required pitch below opt(1) leaves dati unchanged.
                    Do While sp > opt(1)
                        If sp <= Int(pitch * 10) Then
                            Exit Do
                        End If
                        sp = sp - 25
                    Loop
                    dati(i * 6 + 5) = sp
                End If
            End If
        Next i

        For i = 0 To 2
            If Not (dati(6 * i + 4) = 0 Or dati(6 * i + 5) = 0) Then
                If ud(i) <> -1 Then
                    ' Provided stirrup ratio, with 0.1 undoing the pitch scaling; e.g. 2 × 0.71 /
                    ' (0.1 × 40 × 150) ≈ 0.00237.
                    resf(21 * i + 9) = dati(6 * i + 4) * at_s / (0.1 * sec(i, 0) * dati(6 * i + 5))
                End If
            End If
        Next i

        For i = 0 To 2
            If Not (dati(6 * i + 4) = 0 Or dati(6 * i + 5) = 0) Then
                If ud(i) <> -1 Then
                    For j = 0 To 1
                        If Not (b_act = 1 And j = 1) Then
                            ' The long-term capacity is checked against the long-term shear and
                            ' the short-term one against resf(i*21+19); b_act = 1 skips the
                            ' short-term case.
                            beam_rqa(sec(i, 0), sec(i, 1), sec(i, 2), con_sh(j), te_bar_ft_ls(j), resf(21 * i + 14 + j), resf(21 * i + 9), j, qa)
                            If qa > 0.001 Then
                                resf(21 * i + 10 + j) = qa
                                If j = 0 Then
                                    resf(21 * i + 12) = datf(Dn * i + 5) / qa
                                Else
                                    resf(21 * i + 13) = resf(21 * i + 19) / qa
                                End If
                            End If
                        End If
                    Next
                    ' For the opt(9) cases, the ends also get a short-term capacity using the
                    ' long-term alpha, checked against resf(88) and resf(89).
                    If opt(9) > 0 And i <> 1 Then
                        beam_rqa(sec(i, 0), sec(i, 1), sec(i, 2), con_sh(1), te_bar_ft_ls(1), resf(21 * i + 14), resf(21 * i + 9), 1, qa)
                        If qa > 0.001 Then
                            If i = 0 Then
                                resf(78) = qa
                                resf(83) = Math.Abs(resf(88)) / qa
                            Else
                                resf(79) = qa
                                resf(84) = Math.Abs(resf(89)) / qa
                            End If
                        End If
                    End If
                    ' The design shear × 1000 is divided by the bar-count value stored earlier;
                    ' only the ends hold that value.
                    If resf(i * 21 + 20) > 0.001 Then
                        resf(i * 21 + 20) = 1000.0 * resf(i * 21 + 19) / resf(i * 21 + 20)
                    End If
                End If
            End If
        Next i

        ' resf(67) = 1.5 × min(9 + 0.0266·con_use, con_use/15); e.g. 240 gives 1.5 × min(15.38,
        ' 16) ≈ 23.1.
        resf(67) = 9.0 + 0.0266 * con_use
        If resf(67) > con_use / 15.0 Then
            resf(67) = con_use / 15.0
        End If
        resf(67) = 1.5 * resf(67)

        ' Stiffness is datf(10)·datf(11)³/12 times a modulus built from dati(24) and the unscaled
        ' datf0(30).
        d1 = datf(10) * datf(11) * datf(11) * datf(11) / 12.0
        tmp_x = 335.0 * ((dati(24) - 1) / 24.0) ^ 2.0 * (datf0(30) / 60.0) ^ 0.33
        d1 = tmp_x * d1
        ' Span is 100 × datf(8). With b_act = 0 the deflection is 5·W·L³/384EI less the (datf(3) +
        ' datf(23))·L²/16EI term; with b_act = 1 it is W·L³/3EI.
        tmp_x = 100.0 * datf(8)
        If b_act = 0 Then
            tmp_y = 5.0 * datf(35) * tmp_x * tmp_x * tmp_x / (384.0 * d1)
            tmp_z = 100.0 * (datf(3) + datf(23)) * tmp_x * tmp_x / (16.0 * d1)
        Else
            tmp_y = datf(35) * tmp_x * tmp_x * tmp_x / (3.0 * d1)
            tmp_z = 0
        End If
        ' Deflection × tawami goes to resf(63). resf(64) is span over deflection, capped at 9999
        ' and left at 0 when the deflection is near zero.
        resf(63) = tawami * (tmp_y - tmp_z)
        If Math.Abs(resf(63)) > 0.001 Then
            resf(64) = tmp_x / Math.Abs(resf(63))
            If resf(64) > 9999.0 Then
                resf(64) = 9999
            End If
        End If

        ' Count of failing sections per slot: 0 for long-term moment, 2 for short-term moment on
        ' either side, 1 for long-term shear, 3 for short-term shear, and 6 for a stirrup ratio in
        ' percent below datf(36).
        For i = 0 To 2
            If ud(i) <> -1 Then
                If resf(i * 21 + 6) > 1.0 Then
                    err_index(0) += 1
                End If
                If resf(i * 21 + 7) > 1.0 Then
                    err_index(2) += 1
                End If
                If resf(i * 21 + 8) > 1.0 Then
                    err_index(2) += 1
                End If
                If resf(i * 21 + 12) > 1.0 Then
                    err_index(1) += 1
                End If
                If resf(i * 21 + 13) > 1.0 Then
                    err_index(3) += 1
                End If
                If 100.0 * resf(i * 21 + 9) < datf(36) Then
                    err_index(6) += 1
                End If
            End If
        Next i

        ' Ratios from the opt(9) case add to err_index(1) for moments and to err_index(3) for
        ' shears.
        For i = 80 To 82
            If resf(i) > 1.0 Then
                err_index(1) += 1
            End If
        Next
        For i = 83 To 84
            If resf(i) > 1.0 Then
                err_index(3) += 1
            End If
        Next

        ' The deflection flag is raised only for a depth ratio up to about 0.1 with span over
        ' deflection below 250.
        If min_dt_d < 0.1001 And resf(63) > 0.01 And resf(64) < 250.0 Then
            err_index(7) += 1
        End If
        If dati(18) = 0 Then
            err_index(4) += 1
        End If

        ' Only dt, datf(6), datf(4) and datf(24) go back to datf0, converted to kN.
        For i = 0 To 2
            datf0(i * Dn + 2) = datf(i * Dn + 2)
        Next
        datf0(6) = t_to_kn(datf(6))
        datf0(4) = t_to_kn(datf(4))
        datf0(24) = t_to_kn(datf(24))

        ' Ultimate moments go back to kN, and the bar-count based value is scaled by 0.1.
        For i = 0 To 2
            If ud(i) >= 0 Then
                For j = 0 To 1
                    resf(i * 21 + 16 + j) = t_to_kn(resf(i * 21 + 16 + j))
                Next
                resf(i * 21 + 20) = 0.1 * resf(i * 21 + 20)
            End If
        Next i

        beam_150 = 1

    End Function

#End Region

#Region "必要主筋本数計算"
    '必要主筋本数計算
    Private Sub beam_151(ByRef datf() As Single, ByRef dati() As Integer, ByRef resf() As Single, _
                               ByVal opt() As Integer, ByVal ud() As Integer, _
                               ByVal fc() As Single, ByVal ft() As Single)

        ' Sizes main bars from the largest of one long-term and two short-term moment demands per
        ' side.
        Dim b As Single, D As Single, dt As Single, d_sng As Single
        Dim d0 As Single
        Dim ten_bar(3, 2) As Single
        Dim con_flg As Integer
        Dim n_bar As Integer

        Dim i, j, k As Integer

        For i = 0 To 2

            ' Runs only when either side's first-layer count is zero or negative, and then
            ' rewrites both sides. Sections with ud < 0 are skipped.
            If dati(i * 6) <= 0 Or dati(i * 6 + 2) <= 0 Then
                'データが入力されていない場合処理スキップ
                If ud(i) < 0 Then
                    Continue For
                End If

                ' dt here was set by beam_dtf from the counts before this sizing; with no counts,
                ' bar_dtf returns the single-layer depth.
                b = datf(i * Dn)
                D = datf(i * Dn + 1)
                dt = datf(i * Dn + 2)

                'Initialize 
                For j = 0 To 2
                    For k = 0 To 1
                        ten_bar(j, k) = 0.0
                    Next
                Next

                If ud(i) >= 0 Then
                    d0 = 0.0
                    ' Required area = M/(ft·7/8·d), with 100000 rescaling M; dividing by b·d and
                    ' multiplying back gives the same area. For example, M = 20, ft = 2000 and d =
                    ' 63 give about 18.1.
                    d_sng = 100000.0 * Math.Abs(datf(i * Dn + 3)) / (ft(0) * (D - dt) * 7.0 / 8.0)
                    d_sng = d_sng / (b * (D - dt))

                    If d_sng < 0.02 Then
                        con_flg = 1
                    Else
                        con_flg = 0
                    End If
                End If

                '引張り側
                ten_bar(0, ud(i)) = d_sng * b * (D - dt)
                '圧縮側
                ten_bar(0, (ud(i) + 1) Mod 2) = d0 * d_sng * b * (D - dt)

                ' resf(i*21) sizes side 0 and resf(i*21+1) sizes side 1; with d0 = 0 the opposite
                ' side has no requirement.
                If b_act = 0 And ud(i) >= 0 Then
                    d0 = 0.0
                    d_sng = 100000.0 * Math.Abs(resf(i * 21)) / (ft(1) * (D - dt) * 7.0 / 8.0)
                    d_sng = d_sng / (b * (D - dt))
                    ten_bar(1, 0) = d_sng * b * (D - dt)
                    ten_bar(1, 1) = d0 * d_sng * b * (D - dt)
                    d_sng = 100000.0 * Math.Abs(resf(i * 21 + 1)) / (ft(1) * (D - dt) * 7.0 / 8.0)
                    d_sng = d_sng / (b * (D - dt))
                    ten_bar(2, 0) = d0 * d_sng * b * (D - dt)
                    ten_bar(2, 1) = d_sng * b * (D - dt)
                End If

                ' Each side keeps the largest of the three required areas.
                For j = 1 To 2
                    If ud(i) <> -2 Then
                        For k = 0 To 1
                            If ten_bar(0, k) < ten_bar(j, k) Then
                                ten_bar(0, k) = ten_bar(j, k)
                            End If
                        Next
                    End If
                Next

                For k = 0 To 1
                    If ud(i) >= 0 Then
                        ' Count = Int(area / bar area) + 1, at least 2; e.g. 18.1 with a bar area
                        ' of 3.87 gives 5. The whole count goes to the first layer and the second
                        ' layer is set to 0.
                        n_bar = CInt(Int(ten_bar(0, k) / bar_at(bar_use)) + 1)
                        If n_bar < 2 Then
                            n_bar = 2
                        End If
                    Else
                        n_bar = 99
                    End If
                    dati(i * 6 + 2 * k) = n_bar
                    dati(i * 6 + 2 * k + 1) = 0
                Next
            End If
        Next i

    End Sub
#End Region

    ''' <summary>
    ''' Places the bar layers. d1 is the first layer at cover plus stirrup diameter plus half a main
    ''' bar. d2 lies a further clear spacing and one bar diameter beyond d1, table diameters being
    ''' scaled by 0.1. dt is the count-weighted mean of d1 and d2.
    ''' </summary>
    Private Sub bar_dtf(ByVal n1 As Integer, ByVal n2 As Integer, _
                    ByRef dt As Single, ByRef d1 As Single, ByRef d2 As Single)
        Dim d_bar As Single
        Dim dia1() As Integer = New Integer() {11, 14, 18, 21, 25, 28, 33, 36, 40, 43, 47}
        Dim dia2() As Integer = New Integer() {10, 13, 16, 19, 22, 25, 29, 32, 35, 38, 41}

        If bar_use_s > 10 Then
            d_bar = hi_bar_data(bar_use_s - Dn, 0)
        Else
            d_bar = dia1(bar_use_s)
        End If

        d1 = dt_s + 0.1 * (d_bar + 0.5 * dia1(bar_use))
        ' Clear spacing is 1.5 × dia2 but at least 31.25.
        d2 = 1.5 * dia2(bar_use)
        If d2 < 31.25 Then
            d2 = 31.25
        End If
        d2 = d1 + 0.1 * (d2 + dia1(bar_use))
        ' Example: dt_s = 4, bar_use 5 and stirrup index 1 give d1 = 6.8 and d2 = 6.8 + 0.1 ×
        ' (37.5 + 28) = 13.35. Four bars in the first layer and two in the second then give dt ≈
        ' 8.98. With no second layer, including when both counts are 0, dt = d1.
        If n2 > 0 Then
            dt = (n1 * d1 + n2 * d2) / (n1 + n2)
        Else
            dt = d1
        End If

    End Sub

    ''' <summary>
    ''' For b_act = 0 it fills datf(28), datf(6), datf(4), datf(24) and datf(14). For every b_act it
    ''' then sets ud, and unless b_act = 1 it fills the short-term moments of each side.
    ''' </summary>
    Private Sub beam_des(ByRef datf() As Single, ByRef dati() As Integer, ByRef resf() As Single, _
                         ByRef opt() As Integer, ByRef ud() As Integer)

        If b_act = 0 Then
            ' datf(8) minus 2 × datf(9) when datf(27) and datf(29) are empty, else minus datf(9)
            ' and datf(29); a result below 0.001 becomes 0.
            If datf(27) < 0.001 And datf(29) < 0.001 Then
                datf(28) = datf(8) - 2.0 * datf(9)
            Else
                datf(28) = datf(8) - datf(9) - datf(29)
            End If
            If datf(28) < 0.001 Then
                datf(28) = 0
            End If
            ' datf(6) is derived only when not given: (datf(7) + datf(27)) / datf(8), with datf(7)
            ' doubled when datf(27) is empty; e.g. 2 × 30 / 6 = 10.
            If datf(6) < 0.001 And datf(8) > 0.001 Then
                If datf(27) < 0.001 Then
                    datf(6) = 2.0 * datf(7) / datf(8)
                Else
                    datf(6) = (datf(7) + datf(27)) / datf(8)
                End If
            End If
            ' opt(4) = 0 reduces each end value by datf(6) × datf(9) or datf(6) × datf(29); e.g.
            ' |30 − 10 × 0.5| = 25.
            If opt(4) = 0 Then
                datf(4) = Math.Abs(datf(7) - datf(6) * datf(9))
                datf(24) = Math.Abs(datf(27) - datf(6) * datf(29))
            Else
                datf(4) = Math.Abs(datf(7))
                datf(24) = Math.Abs(datf(27))
            End If
            datf(14) = Math.Abs(datf(17))
        End If

        Dim i As Integer
        For i = 0 To 2
            ' Ends with near-zero shear start at -1, and the centre starts at 0.
            If i <> 1 And Math.Abs(datf(i * Dn + 5)) < 0.001 Then ud(i) = -1 Else ud(i) = 0
            ' ud picks the tension side. It is 1 for a positive mid-span moment or a non-positive
            ' end moment. It is 0 otherwise, and -1 at an end where the moment, datf(+4) and the
            ' shear are all near zero.
            If Not (Math.Abs(datf(i * Dn + 3)) < 0.001 And Math.Abs(datf(i * Dn + 4)) < 0.001) Then
                ud(i) = 0
                If datf(i * Dn + 3) > 0.001 And i = 1 Then
                    ud(i) = 1
                ElseIf datf(i * Dn + 3) < 0.001 And i <> 1 Then
                    ud(i) = 1
                End If
            End If
            Dim j As Integer
            ' With opt(9) = 2, the moment drops by the snow_opt1 - snow_opt2 share of datf(38+i).
            Dim mt As Single = datf(Dn * i + 3)
            If opt(9) = 2 Then
                mt -= (snow_opt1 - snow_opt2) * datf(38 + i)
            End If
            If b_act <> 1 Then
                ' Each side's moment is datf(43) × datf(+4) plus or minus the moment, with the
                ' sign swapped at the centre; negatives become 0. For example, mt = -10, datf(43)
                ' = 1 and datf(+4) = 15 at an end give 5 and 25.
                If i <> 1 Then
                    resf(21 * i + 0) = mt + datf(43) * datf(Dn * i + 4)
                    resf(21 * i + 1) = datf(43) * datf(Dn * i + 4) - mt
                Else
                    resf(21 * i + 1) = mt + datf(43) * datf(Dn * i + 4)
                    resf(21 * i + 0) = datf(43) * datf(Dn * i + 4) - mt
                End If
                For j = 0 To 1
                    If resf(21 * i + j) < 0.001 Then
                        resf(21 * i + j) = 0
                    End If
                Next
            End If
        Next

    End Sub

    ''' <summary>
    ''' Only when opt(5) = 0, rebuilds dt of each loaded section from its tension-side layer counts;
    ''' d1 and d2 return the layer depths of the last section processed.
    ''' </summary>
    Private Sub beam_dtf(ByRef datf() As Single, ByRef dati() As Integer, ByVal opt() As Integer, ByVal ud() As Integer, ByRef d1 As Single, ByRef d2 As Single)
        Dim dt_n As Single
        Dim ns As Integer

        Dim i As Integer

        For i = 0 To 2
            If ud(i) >= 0 Then
                If opt(5) = 0 Then
                    ns = dati(i * 6 + ud(i) * 2)
                    Dim x2 As Integer
                    x2 = dati(i * 6 + ud(i) * 2 + 1)
                    bar_dtf(ns, x2, dt_n, d1, d2)
                    datf(i * Dn + 2) = dt_n
                End If
            End If
        Next
    End Sub
    ''' <summary>
    ''' rm = 0.00001·b·d'·pt·ft·d'·7/8 with d' = d - dt; e.g. b = 40, d' = 63, pt = 0.01 and ft =
    ''' 2000 give about 27.8.
    ''' </summary>
    Private Sub beam_rma(ByVal b As Single, _
                            ByVal d As Single, _
                            ByVal dt As Single, _
                            ByVal dc As Single, _
                            ByVal pt As Single, _
                            ByVal r As Single, _
                            ByVal fc As Single, _
                            ByVal ft As Single, _
                            ByVal c As Single, _
                            ByRef rm As Single)

        Dim d_sng, ACS As Single

        d_sng = d - dt

        ACS = b * d_sng * pt

        rm = 0.00001 * ACS * ft * d_sng * 7.0 / 8.0

    End Sub
    ''' <summary>
    ''' rqa = 0.001·b·(d - dt)·7/8·(alp·fs + 0.5·ft·(pw - pw_N)), with pw first capped at pt_N. For
    ''' example, b = 40, d - dt = 63, alp = 1.5, fs = 8, ft = 2000 and pw = 0.004 give 30.87.
    ''' </summary>
    Private Sub beam_rqa(ByVal b As Single, _
                                ByVal d As Single, _
                                ByVal dt As Single, _
                                ByVal fs As Single, _
                                ByVal ft As Single, _
                                ByVal alp As Single, _
                                ByVal pw As Single, _
                                ByVal l_case As Integer, _
                                ByRef rqa As Single)

        Const j As Single = 7.0 / 8.0

        Dim pw_N, pt_N As Single

        ' Short-term checks with a stirrup index above 10 take the limits from hi_bar_data columns
        ' 4 and 5 as percentages; all other checks use 0.002 and 0.012.
        If l_case = 1 And bar_use_s > 10 Then
            pw_N = 0.01 * hi_bar_data(bar_use_s - Dn, 4)
            pt_N = 0.01 * hi_bar_data(bar_use_s - Dn, 5)
        Else
            pw_N = 0.002
            pt_N = 0.012
        End If

        If (pw > pt_N) Then
            pw = pt_N
        End If
        pw -= pw_N

        ' A remaining ratio below 0.001 counts as zero; e.g. pw = 0.0025 leaves 0.0005, which adds
        ' nothing.
        If pw < 0.001 Then
            pw = 0.0
        End If

        'コンクリート負担RC
        rqa = 0.001 * b * (d - dt) * j * (alp * fs + 0.5 * ft * pw)
    End Sub
End Class
