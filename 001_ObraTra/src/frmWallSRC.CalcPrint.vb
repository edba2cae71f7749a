' Computes and prints the allowable shear force of a shear wall with embedded steel and boundary
' columns, one stored record at a time. swall_150 copies and checks the inputs. It then builds a
' concrete term Q1 and a term Q2, which adds the wall bars, any embedded brace or plate and the
' two boundary columns (each from swall_151, which gets its bar centroid depth from bar_dtf). It
' keeps the larger of Q1 and Q2, applies the opening reduction r, compares the result with the
' design shear Qd, and fills resf and err_index. swall_180 pages through records loaded by
' swall_ref, and swall_181 prints each one using the same index layout of datf, dati and resf.
' Material strength tables such as bar_ft are shared state set up inside swall_150 before
' swall_151 reads them.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Partial Public Class frmWallSRC
    Inherits System.Windows.Forms.Form
#Region "SRC造耐震壁(87版)"

    '
    '
    Private Function swall_150(ByRef datf0() As Single, ByRef dati() As Integer, ByRef resf() As Single, ByRef kei_mat() As Integer) As Integer
        Dim i, n As Integer
        Dim wf, fs(1), sgm, pw As Single
        Dim a, b, c As Single
        Dim AA, wwf, sfs As Single
        Dim datf(Dnmax) As Single
        '変数の初期化
        For i = 0 To 9
            ' Clears the warning counters on every call, so the counts raised at the end of the
            ' method describe this wall only.
            err_index(i) = 0
        Next i
        '作業領域へコピーと単位の変換
        For i = 0 To Dnmax
            ' Works on a local copy so that scaling datf(39) below leaves the caller's array
            ' unchanged.
            datf(i) = datf0(i)
        Next i
        ' For example, a brace area entered as 500 becomes 5 here, and that scaled value feeds β
        ' and wsQa.
        datf(39) = 0.01 * datf(39)    '内蔵ブレース　単位の変換
        '警告メッセージ
        n = 0
        ' Checks run in order and only the first missing value is reported. On failure resf is
        ' left untouched, because it is cleared only after these checks pass.
        If datf(0) < 0.001 Then
            n = 1
        ElseIf datf(1) < 0.001 Then
            n = 2
        ElseIf datf(18) < 0.001 Then
            n = 6
        End If
        If n > 0 Then
            Select Case n
                Case 1
                    err_300("壁厚")
                Case 2
                    err_300("L")
                Case 6
                    err_300("コンクリート強度")
            End Select
            swall_150 = 0
            Exit Function
        End If
        For i = 0 To Rnmax
            resf(i) = 0
        Next i
        con_use = datf(18)
        con_mat = dati(20)
        con_use *= 10 '*** MPaとする
        Call set_bar_ft1(bar_ft) '鉄筋の使用材料の基準強度(長期又は短期)を求める
        'コンクリートの長期、短期の基準強度
        Call con_fs(fs)
        '
        Call stl_def() '鉄骨の材料の算定用定数
        ' pw is the full wall length l in cm: span (m) times 100, plus half of each column depth
        ' where there is no adjacent wall. b is the clear length le. Example: L = 6.0 m with two
        ' 80 cm columns and no adjacent walls gives pw = 680 and b = 520.
        pw = 100 * datf(1)
        If dati(2) = 0 Then pw += datf(7) / 2
        If dati(3) = 0 Then pw += datf(9) / 2
        b = 100 * datf(1) - datf(7) / 2 - datf(9) / 2

        ' 1.73205 is √3, so sfs is the steel yield stress from stl_f divided by √3 and scaled by
        ' 1000.
        sfs = 1000 * stl_f(dati(23)) / 1.73205
        ' The left column reads datf(6), datf(7), datf(21..24) and dati(8..10), dati(27); the
        ' right column reads datf(8), datf(9), datf(25..28) and dati(11..13), dati(28). memb 0
        ' selects the 1.5·fs factor.
        resf(7) = swall_151(0, datf(6), datf(7), datf(21), datf(22), datf(23), datf(24), datf(37), dati(8), dati(9), dati(10), dati(27), datf(19), fs(1), sfs, kei_mat)
        sfs = 1000 * stl_f(dati(24)) / 1.73205
        resf(8) = swall_151(0, datf(8), datf(9), datf(25), datf(26), datf(27), datf(28), datf(38), dati(11), dati(12), dati(13), dati(28), datf(19), fs(1), sfs, kei_mat)

        ' resf(0..3) hold r1, r2, r3 and the combined r, as already stored in datf(46..49).
        ' resf(3) scales the final allowable shear.
        For i = 0 To 3
            resf(i) = datf(46 + i)
        Next i
        '組筋
        If bar_maru(5) = 0 Then
            i = 0
        Else
            i = 9
        End If
        ' A zero pitch skips this step, so resf(4) stays 0, the wall bar term vanishes and the
        ' MIN_PW warning is counted.
        If dati(1) > 0 Then
            AA = dati(1) / 10
            If dati(32) = 0 Then
                ' VB is case-insensitive, so A is the Single a declared above. It is 2 (double
                ' layer) when dati(32) is 0. Example: t = 18 cm and pitch 200 mm give ps =
                ' 2·area/(18·20).
                A = 2
            Else
                A = 1
            End If
            resf(4) = A * atf(i + dati(0)) / (datf(0) * AA) '組筋-比
        End If

        ' A brace takes precedence over a plate when both are given.
        If datf(39) > 0.001 Then 'ブレース
            ' Uses the angle whose tangent is datf(2)/datf(1). β uses cos·sin of that angle, and
            ' resf(10) is the horizontal component of the brace yield force.
            AA = Math.Atan(datf(2) / datf(1))
            resf(5) = 36 * datf(39) * Math.Cos(AA) * Math.Sin(AA) / (100 * datf(0) * datf(1)) 'β
            resf(10) = datf(39) * 1000 * stl_f(dati(31)) * Math.Cos(AA)
        ElseIf datf(40) > 0.001 Then
            ' Example: a 6 mm plate in an 18 cm wall gives β = 1.5·6/18 = 0.5. The 0.1 factor
            ' turns plate thickness times b into an area.
            resf(5) = 1.5 * datf(40) / datf(0) 'β
            sfs = 1000 * stl_f(dati(31)) / 1.73205
            resf(10) = sfs * 0.1 * datf(40) * b
        End If
        ' Q1 uses the full length pw, while the wall bar term below uses the clear length b.
        resf(6) = datf(0) * pw * fs(1) * (1 + resf(5))

        ' dati(0) is grouped into a material class: 0–1 → 0, 2–3 → 1, 4–5 → 2, and 6 or more →
        ' dati(0)−3. swall_181 uses the same grouping for its printout.
        If bar_maru(5) = 0 Then
            If dati(0) < 2 Then
                c = 0
            ElseIf dati(0) < 4 Then
                c = 1
            ElseIf dati(0) < 6 Then
                c = 2
            Else
                c = dati(0) - 3
            End If
            sgm = bar_ft(kei_mat(c), 1)
        Else
            If bar_maru(6) < 2 Then
                sgm = bar_si(10)
            Else
                sgm = bar_si(12)
            End If
        End If
        ' Qw = ps·σ·t·le, plus the embedded steel share wsQa.
        wf = resf(4) * sgm * datf(0) * b
        resf(9) = wf + resf(10)

        ' AA is reused as a factor: a column shared with an adjacent wall contributes only half to
        ' Q2.
        If dati(2) > 0 Then AA = 0.5 Else AA = 1
        If dati(3) > 0 Then wwf = 0.5 Else wwf = 1
        resf(11) = AA * resf(7) + wwf * resf(8) + resf(9)

        ' Qa is the larger of Q1 and Q2, reduced to 80% when a brace or plate is present.
        If resf(6) > resf(11) Then
            resf(12) = resf(6)
        Else
            resf(12) = resf(11)
        End If
        If datf(39) > 0.001 Or datf(40) > 0.001 Then
            resf(12) *= 0.8
        End If
        resf(13) = resf(3) * resf(12)
        ' Scales resf(6) through resf(13), including wsQa, by 0.001 and passes them through
        ' t_to_kn. ps in resf(4) and β in resf(5) are not converted.
        For i = 6 To 13
            resf(i) = t_to_kn(0.001 * resf(i))
        Next i

        ' Qd is the product datf(10)·datf(11) and is not unit-converted.
        resf(14) = datf(10) * datf(11)
        ' The ratio is formed only when rQa exceeds 0.1, which avoids dividing by zero. A ratio
        ' above 1 counts as err_index(0).
        If resf(13) > 0.1 Then resf(MAX_RESF) = resf(14) / resf(13) 'Qd/rQa比
        If resf(MAX_RESF) > 1 Then err_index(0) += 1
        ' Both lengths are stored in mm for printing, e.g. 680 cm becomes 6800, which prints as
        ' 6.80 m.
        resf(16) = 10 * pw
        resf(17) = 10 * b


        ' err_index(1) counts a wall bar ratio (%) below MIN_PW, and err_index(2) counts a wall
        ' bar pitch above 450 mm.
        If 100 * resf(4) < MIN_PW Then err_index(1) += 1
        If dati(1) > 450 Then err_index(2) += 1
        '制限・・・現在無し

        swall_150 = 1
    End Function
    ''' <summary>
    ''' Returns one column's shear capacity. Without encased steel it uses b·j·(α·fs +
    ''' 0.5·σy·(ps−0.002)). With encased steel it adds the web shear to a concrete term capped by
    ''' bcs. memb 0 gives α = 1.5·fs; any other value gives 2·fs.
    ''' </summary>
    Private Function swall_151(ByVal memb As Integer, ByVal b As Single, ByVal d As Single, ByVal sd As Single, ByVal sb As Single, ByVal tw As Single, ByVal tf As Single, ByVal sb1 As Single, ByVal n As Integer, ByVal nbar2 As Integer, ByVal pitch As Integer, ByVal nbar1 As Integer, ByVal dts As Single, ByVal fs As Single, ByVal sfs As Single, ByVal kei_mat() As Integer) As Single
        Dim bcs, dtf As Single
        ' dts is passed as bar_dtf's depth argument, so dtf is dts plus bar diameters converted
        ' from mm to cm.
        dtf = bar_dtf(nbar1, nbar2, dts)    '引張鉄筋
        Dim i As Integer
        Dim at, dt0, a, ps, wfs, sgr As Single
        i = 0
        ' A bar code above 10 selects the high-strength table, area included; round bars use an
        ' offset of 11 into bar_at.
        If nbar2 > 10 Then
            sgr = 10 * hi_bar_data(nbar2 - 10, 3) '鉄筋降伏点
            ' Data not in SI give it on the bar_ft scale already, as in frmColRC.
            If unit_si = 0 Or unit_conv = 0 Then sgr = hi_bar_data(nbar2 - 10, 3)
        ElseIf bar_maru(4) = 0 Then
            sgr = bar_ft(kei_mat(nbar2), 1)
        Else
            If bar_maru(6) < 2 Then
                sgr = bar_ft(4, 1) '鉄筋降伏点
            Else
                sgr = bar_ft(5, 1) '
            End If
            ' Round bars read bar_at at offset 11.
            i = 11
        End If
        wfs = 0
        ' A zero pitch is treated as 100 so that ps never divides by zero; pitch is ByVal, so the
        ' caller is unaffected.
        If pitch = 0 Then pitch = 100
        ' j = 7/8 of (D − dtf). Example: D = 80 and dtf = 6 give 64.75.
        dt0 = (d - dtf) * 7 / 8 '応力中心間距離
        at = bar_at(i + nbar2)
        If nbar2 > 10 Then at = hi_bar_data(nbar2 - 10, 1)

        ' Pitch is in mm, hence the 0.1. Example: n = 2, b = 60, pitch = 100 gives ps = 2·at/600.
        ps = n * at / (0.1 * b * pitch)
        ' The plain concrete formula applies when any of the four steel dimensions is missing and
        ' sb1 is zero.
        If (sd < 0.001 Or sb < 0.001 Or tw < 0.001 Or tf < 0.001) And sb1 < 0.001 Then
            ' ps is capped at 0.012 in this branch only.
            If ps > 0.012 Then ps = 0.012
            If memb = 0 Then
                a = 1.5 * fs
            Else
                a = 2 * fs
            End If
            wfs = b * dt0 * (a + 0.5 * sgr * (ps - 0.002))
        Else
            ' Web area (sd − 2·tf)·tw is scaled by 0.01 and multiplied by the steel shear stress
            ' sfs.
            wfs = 0.01 * (sd - 2 * tf) * tw * sfs
            If memb = 0 Then
                a = 1.5 * fs + 0.5 * ps * sgr
            Else
                a = 2 * fs + 0.5 * ps * sgr
            End If
            ' Example: b = 60 and sb1 = 300 give (60−30)/60 = 0.5, so bcs = fs + ps·sgr. If
            ' 0.1·sb1 reaches b, bcs is 0 and the concrete term drops to zero.
            If b - 0.1 * sb1 > 0 Then
                bcs = 2 * (b - 0.1 * sb1) / b * fs + ps * sgr
            Else
                bcs = 0
            End If
            If a > bcs Then a = bcs
            wfs += b * dt0 * a '
        End If

        swall_151 = wfs
    End Function
    '***  鉄筋重心間距離を求める
    '入力  nbar1   : 圧縮側鉄筋の径Ｂ
    '    nbar2   : 引張側鉄筋の径Ｔ
    '    d       : コンクリートの断面せい
    '              (ただしフランジのある場合は除く)
    '出力  returnSw   DTF    : 引張鉄筋中心間距離(cm)
    '===
    Private Function bar_dtf(ByVal nbar1 As Integer, ByVal nbar2 As Integer, ByVal d As Single) As Single
        ' b1 is the nbar2 diameter, taken from the high-strength table, from gbar, or from gbar at
        ' offset 11. The nbar1 offset depends on bar_maru(3). Example: d = 4, b1 = 10, nbar1
        ' diameter 25 gives 4 + 0.1·22.5 = 6.25.
        Dim b1, dtf As Single

        If nbar2 > 10 Then
            b1 = hi_bar_data(nbar2 - 10, 0)
        ElseIf bar_maru(4) = 0 Then
            b1 = gbar(nbar2)
        Else
            b1 = gbar(11 + nbar2)
        End If

        If bar_maru(3) = 0 Then
            dtf = d + 0.1 * (b1 + 0.5 * gbar(nbar1))
        Else
            dtf = d + 0.1 * (b1 + 0.5 * gbar(11 + nbar1))
        End If

        bar_dtf = dtf
    End Function

    ''' <summary>
    ''' Prints records from pr_data_count onward. It returns the index of the record to start the
    ''' next page from when the page fills, and 0 when no records remain.
    ''' </summary>
    Private Function swall_180(ByVal g As Graphics) As Integer
        Dim page, first, n As Integer
        Dim col, row As Integer
        Dim datf(Dnmax) As Single
        Dim dati(34) As Integer
        Dim kei_mat(10) As Integer
        Dim resf(Rnmax) As Single
        Dim title As String
        '
        page = pr_page_count
        first = pr_data_count
        '
        '計画書のタイトルはフォーム座標系で行う。（標準フォントで計画する）
        cur_x = origin_x : cur_y = origin_y  'タイトルの開始座標
        '
        pr_page(g, page) '頁の書式
        '
        col = 0 : row = 0
        For n = first To counter
            If swall_ref(datf, dati, resf, title, kei_mat, n, 1) > 0 Then
                swall_181(g, datf, dati, resf, title, kei_mat) : row = row + 1
                '
                If n < counter And row = pr_yn Then
                    row = 0
                    If pr_xn = 1 Or col = 1 Then
                        swall_180 = n + 1
                        Exit Function
                    Else
                        col = 1 '段
                    End If
                End If
                pr_set_info(col, row)
            Else
                ' The first record that swall_ref cannot load ends printing.
                swall_180 = 0 'The data is exhausted.
                Exit Function
            End If
        Next n
        swall_180 = 0
    End Function
    ''' <summary>
    ''' Prints one record in fixed rows 0 to 17. The indices it reads match those swall_150 fills.
    ''' </summary>
    Private Sub swall_181(ByVal g As Graphics, ByVal datf() As Single, ByVal dati() As Integer, ByVal resf() As Single, ByVal title As String, ByVal kei_mat() As Integer)
        Dim mj(5) As String
        Dim i, j, k As Integer
        Dim outf(4) As Single, strs As String
        Dim AA As Single
        Dim prFont As New System.Drawing.Font(pr_font_name, pr_font_size1)
        '
        pr_print1(g, prFont, 0, 2, title)
        '
        mj(0) = "( ｺﾝｸﾘｰﾄ：" & get_concrete_name(datf(18), dati(20))
        If bar_maru(5) = 0 Then
            k = 0
            ' Uses the same dati(0) grouping as swall_150. Values outside 0–8 keep k at 0.
            Select Case dati(0)
                Case 0, 1
                    k = 0
                Case 2, 3
                    k = 1
                Case 4, 5
                    k = 2
                Case 6
                    k = 3
                Case 7
                    k = 4
                Case 8
                    k = 5
            End Select
            strs = bar_m_c(kei_mat(k))
        Else
            If bar_maru(6) < 2 Then
                strs = bar_m_c(4) '丸鋼SR23
            Else
                strs = bar_m_c(5) '異型
            End If
        End If
        mj(1) = ", 壁筋：" & strs
        '
        Call swall_182(dati(9), kei_mat, mj(2))
        Call swall_182(dati(12), kei_mat, mj(3))
        If mj(2) <> mj(3) Then mj(2) = mj(2) & "," & mj(3)
        mj(2) = ", HOOP：" & mj(2)
        Call swall_182(dati(15), kei_mat, mj(4))
        Call swall_182(dati(18), kei_mat, mj(5))
        If mj(4) <> mj(5) Then mj(4) = mj(4) & "," & mj(5)
        mj(4) = ", ST：" & mj(4) & " )"
        pr_print1(g, prFont, 0, 34, mj(0) + mj(1) + mj(2) + mj(4))

        ' AA is used here as the indent column for every row after the title.
        AA = 2
        mj(0) = "壁厚 " + Format(10 * datf(0), "####0")
        mj(1) = ", スパン長（柱芯間） " + Format(datf(1), "##0.00") & "m"
        mj(2) = ", 隣接する耐震壁  左側："
        ' The text depends on dati(2) and dati(3). A value of 0 is the case where swall_150 adds
        ' half the column depth to l.
        If dati(2) = 0 Then
            mj(2) = mj(2) & VB.ChrW(28961)
        Else
            mj(2) = mj(2) & VB.ChrW(26377)
        End If
        mj(2) = mj(2) & VB.ChrW(12539) & VB.ChrW(21491) & VB.ChrW(20596) & VB.ChrW(65306)
        If dati(3) = 0 Then
            mj(2) = mj(2) & VB.ChrW(28961)
        Else
            mj(2) = mj(2) & VB.ChrW(26377)
        End If
        pr_print1(g, prFont, 1, AA, mj(0) + mj(1) + mj(2))
        If bar_maru(5) = 0 Then
            k = 0
        Else
            k = 9
        End If
        If dati(32) = 0 Then
            strs = "2-"
        Else
            strs = "1-"
        End If
        mj(0) = "壁横筋 " & strs & Trim(kei(k + dati(0))) & "@" & Format(dati(1), "####0")
        '
        '
        mj(1) = " → ps = " + Format(100 * resf(4), "##0.00") + "%"
        mj(2) = Format(MIN_PW, "##0.00")
        ' An exactly equal ratio prints with " < ".
        If 100 * resf(4) > MIN_PW Then
            mj(2) = " > " + mj(2)
        Else
            mj(2) = " < " + mj(2)
        End If
        pr_print1(g, prFont, 2, AA, mj(0) + mj(1) + mj(2))
        If bar_maru(4) = 0 Then
            k = 0
        Else
            k = 11
        End If
        ' j = 0 is the left column and j = 1 the right. The strides (2 in datf(6..9), 3 in
        ' dati(8..13), 4 in datf(21..28)) match the two swall_151 calls.
        For j = 0 To 1
            If j = 0 Then
                mj(0) = "柱断面 左"
            Else
                mj(0) = "       右"
            End If
            mj(0) = mj(0) + " B x D = " + Format(10 * datf(6 + 2 * j), "####0") + " x " + Format(10 * datf(7 + 2 * j), "####0")
            '
            If dati(9 + 3 * j) > 10 Then
                strs = hi_bar_name(dati(9 + 3 * j) - 10)
            Else
                strs = bar_d_c(k + dati(9 + 3 * j))
            End If
            mj(1) = ", HOOP " + Format(dati(8 + 3 * j), "##") + "-" + strs
            mj(1) = mj(1) + "@" + Format(dati(10 + 3 * j), "###")
            '===
            For i = 0 To 3
                outf(i) = datf(21 + (j * 4) + i)
            Next i
            ' The fifth entry is zeroed before calling shape_steel. Steel is printed only when its
            ' first dimension exceeds 0.1.
            outf(4) = 0
            If outf(0) > 0.1 Then
                mj(2) = ", 鉄骨 " + shape_steel(outf) + "(" + stl_c(dati(23 + j)) + ")"
            Else
                mj(2) = ""
            End If
            pr_print1(g, prFont, 3 + j, AA, mj(0) + mj(1) + mj(2))
        Next j
        ' As in swall_150, the brace is checked before the plate, here on the raw entered values.
        If datf(39) < 0.1 And datf(40) < 0.1 Then
            mj(0) = "内蔵ブレース・内蔵鋼板：なし"
        ElseIf datf(39) > 0.1 Then
            mj(0) = "内蔵ブレースの断面積  " & Format(datf(39), "######0") & "mm2"
        Else
            mj(0) = "内蔵鋼板の厚さ  " & Format(datf(40), "######0") & "mm"
        End If

        pr_print1(g, prFont, 5, AA, mj(0))
        pr_print1(g, prFont, 7, AA, "開口低減率を考慮しない許容せん断力")

        mj(0) = "耐力計算用の壁の全せい l = " + Format(0.001 * resf(16), "##0.00") + "m"
        mj(1) = ", 有効せい le = " + Format(0.001 * resf(17), "##0.00") + "m"
        pr_print1(g, prFont, 8, AA, "  " + mj(0) + mj(1))
        mj(0) = "内蔵鉄骨の効果 "
        If datf(39) < 0.1 And datf(40) < 0.1 Then
            mj(0) = mj(0) + VB.ChrW(12394) + VB.ChrW(12375)
        Else
            mj(0) = mj(0) + VB.ChrW(946) + " = " + Format(resf(5), "##0.00")
            mj(0) = mj(0) + ", wsQa = " + Format(resf(10), "######0") + "kN"
        End If
        pr_print1(g, prFont, 9, AA, "  " + mj(0))
        mj(0) = "Q1 = " + Format(resf(6), "######0") + "kN"
        mj(1) = Format(resf(9), "######0")
        mj(2) = Format(resf(7), "######0")
        ' "/2" marks the half share of a column next to an adjacent wall.
        If dati(2) = 1 Then
            mj(2) = mj(2) & "/2"
        End If
        mj(3) = Format(resf(8), "######0")
        If dati(3) = 1 Then
            mj(3) = mj(3) & "/2"
        End If
        mj(4) = Format(resf(11), "######0")
        mj(1) = ", Q2 = Qw + ΣQc = " & mj(1) & " + " & mj(2) & " + " & mj(3) & " = " & mj(4) & "kN"
        mj(2) = " → Qa = " + Format(resf(12), "######0") + "kN"
        pr_print1(g, prFont, 10, AA, "  " + mj(0) + mj(1) + mj(2))
        '
        mj(0) = "開口低減率の値"
        If dati(4) = 1 Then
            mj(1) = "（単一スパンの壁として計算）"
        Else
            mj(1) = "（連続スパンの壁として計算）"
        End If
        pr_print1(g, prFont, 11, AA, mj(0) + mj(1))

        mj(0) = "開口低減率計算用の壁の全せい l = " + Format(datf(41), "##0.00") + "m"
        mj(1) = ", h = " + Format(datf(3), "##0.00") + "m"
        mj(2) = ", lop = " & Format(datf(4), "##0.00") & "m"
        mj(3) = ", hop = " & Format(datf(5), "##0.00") & "m"
        pr_print1(g, prFont, 12, AA, "  " + mj(0) + mj(1) + mj(2) + mj(3))
        mj(0) = "→  r1 = " + Format(resf(0), "#0.00")
        mj(1) = ", r2 = " + Format(resf(1), "#0.00")
        pr_print1(g, prFont, 13, AA, "  " + mj(0) + mj(1))
        mj(0) = "開口低減率r3の値："
        i = dati(22)
        ' When dati(22) is 0, a fixed text is printed and the Σho/Σh row below is skipped.
        If i = 0 Then
            mj(0) = mj(0) + VB.ChrW(32771) + VB.ChrW(24942) + VB.ChrW(12375) + VB.ChrW(12394) + VB.ChrW(12356)
        ElseIf dati(5) = 0 Then
            mj(0) = mj(0) + "最下階の壁または下部に接続する耐震壁があるものとして適用"
        Else
            mj(0) = mj(0) + "下部に接続する耐震壁がない中間階の壁として適用"
        End If
        pr_print1(g, prFont, 14, AA, "  " + mj(0))
        If dati(22) > 0 Then
            mj(0) = "Σho = " + Format(datf(43), "##0.00") + "m"
            mj(1) = ", Σh = " + Format(datf(44), "##0.00") + "m"
            mj(1) = mj(1) & " ( 層数 " & dati(6) & " )"
            mj(2) = ""
            mj(3) = ""
            ' lo and λ are printed only when dati(5) is 0.
            If dati(5) = 0 Then
                mj(2) = ", lo = " + Format(datf(42), "##0.00") + "m"
                mj(3) = ", " + VB.ChrW(955) + " = " + Format(datf(45), "##0.00")
            End If
            mj(4) = "  →  r3 = " + Format(resf(2), "##0.00")
            pr_print1(g, prFont, 15, AA, "  " + mj(0) + mj(1) + mj(2) + mj(3) + mj(4))
        End If
        mj(0) = "→  開口低減率" + " r = " + Format(resf(3), "##0.00")
        pr_print1(g, prFont, 16, AA, "  " + mj(0))
        mj(0) = "開口低減率を考慮した許容せん断力  r･Qa = " + Format(resf(13), "######0") + "kN"
        mj(1) = Format(datf(11), "##0.00") + " x " + Format(datf(10), "######0")
        mj(1) = mj(1) + " = " + Format(resf(14), "######0") + "kN"
        ' Compares the reduced allowable shear with Qd, using the same product as resf(14).
        If resf(13) > resf(14) Then
            mj(1) = "  >  Qd = " + mj(1)
        Else
            mj(1) = "  <  Qd = " + mj(1)
        End If
        pr_print1(g, prFont, 17, AA, mj(0) + mj(1))
        ' Frames the record's block and then releases the font created for it.
        pr_box(g, 0, line_h, pr_xw * chrx, (pr_yw - 1) * line_h, 1)
        prFont.Dispose()
    End Sub
    ''' <summary>
    ''' Gives the material name for one bar code: a fixed label above 10, otherwise from kei_mat or
    ''' the round-bar classes.
    ''' </summary>
    Private Sub swall_182(ByVal nBar As Integer, ByVal kei_mat() As Integer, ByRef strMat As String)
        If nBar > 10 Then
            strMat = "高強度筋"
        ElseIf bar_maru(4) = 0 Then
            strMat = bar_m_c(kei_mat(nBar))
        Else
            If bar_maru(6) < 2 Then
                strMat = bar_m_c(4)
            Else
                strMat = bar_m_c(5)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Increments k through the reference and returns the new value, e.g. k = 3 becomes 4 and 4 is
    ''' returned.
    ''' </summary>
    Private Function pp(ByRef k As Single) As Single
        k = k + 1
        pp = k
    End Function
#End Region
End Class
