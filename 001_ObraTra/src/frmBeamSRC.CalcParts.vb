' Computes allowable values for a steel-reinforced-concrete beam at left end, centre and right
' end, and prints the results record by record. Positions 0, 1 and 2 are stored in result rows 0,
' 2 and 4 of resf; rows 1 and 3 are filled only when ud(1) or ud(3) is not -1, either copied from
' rows 0 and 4 or derived from row 2. beam_152 loads the module state con_use, bar_use, bar_use_s
' and dt_s and fills the effective depth. That state is later read by bar_dtf, beam_rma and
' beam_153, so beam_152 has to run first. beam_rag and beam_rat invert beam_rma by bisection to
' find the ratio that gives a target moment. beam_180 walks the stored records, fetching each one
' with beam_ref and drawing it with beam_181.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports System.Math
Imports System.Drawing.Graphics
Imports System.Drawing.Drawing2D

Partial Public Class frmBeamSRC
	Inherits System.Windows.Forms.Form
    '////////////////////////////////////////////////
    '// SRC断面 曲げ剛性計算用 (File No.151)
    '//     1998.08.21  壁断面
    '// Ver1.403:主筋なしでも付着は梁上主筋を使用
    '// Ver1.402:中３本なしのエラーを直した
    '// Ver1.401:許容付着計算で Φ19 のみの場合のエラー修正
    '// Ver1.40:1996.02.19   File No.202.11以降対応
    '//     1998.10.26
    '//         許容値：頭付ボルトによる鉄骨付着低減係数対応
    '//     1999.05.14
    '// Ver1.403:短期時（風/地震）の地震用鉄骨露出部のエラーを修正
    '////////////////////////////////////////////////

    Private bar_use As Integer '// 主筋の鉄筋名
    Private bar_use_s As Integer '// 副筋の鉄筋名
    ''' <summary>
    ''' Read from datf1(31) in beam_152; bar_dtf uses it as the base distance to which the bar
    ''' offsets are added.
    ''' </summary>
    Private dt_s As Single '// 引張鉄筋重心から鉄骨引張縁までの距離(cm)
    Private n_qd As Single '// ヤング係数比
    Private b_act As Integer '// タイプ

    ''' <summary>
    ''' Stride of datf1 per position: index i*Dn1+k holds item k of position i, so datf1(2),
    ''' datf1(12) and datf1(22) are the three effective depths. Also the bar_use_s value above which
    ''' the hi_bar_data table is used, at row bar_use_s - Dn1.
    ''' </summary>
    Private Const Dn1 As Integer = 10
    ''' <summary>
    ''' resf is declared with column upper bound Dn1maxOld - 1 = 28, which covers columns 7 to 24
    ''' used here.
    ''' </summary>
    Private Const Dn1maxOld As Integer = 29
    ''' <summary>
    ''' Used both as an opt index and as datf1(23), which is offset 3 of the third position in the
    ''' Dn1 stride.
    ''' </summary>
    Private Const OptMax As Integer = 23


    '/////////////////////////////////////////////////////////////////////
    '// program1  単一断面の剛性計算                                    //
    '/////////////////////////////////////////////////////////////////////

    '***********************************************************
    '*   曲げ剛性計算 サブルーチン BEAM_151 集計処理           *
    '*        Ver.1.16 1993.02.09                              *
    '*        Ver.1.40 1995.02.19 File No.202.11               *
    '***********************************************************
    Private Function beam_151(ByRef datf1() As Single, ByRef datf2(,) As Single, ByRef dati2() As Integer, ByRef opt() As Integer, ByRef resf(,) As Single, _
                      ByRef ud() As Integer, ByRef wk(,) As Single) As Integer
        ' Loop j covers positions 0..2 and writes result rows 2*j; a(3) is the steel section
        ' modulus, at() holds the member dimensions in mm, and coef_av() holds web areas by row
        ' 0..4.
        Dim a(6), b, avr, enw, uav, pt_ref As Single
        Dim k, i, j, ef_ck As Integer
        Dim at(4), bxl, m2, w, gs As Single
        Dim res_work(4) As Single
        Dim coef_av(4), omg(4) As Single

        ' Runs before any stl_f or stl_40 lookup below.
        Call stl_def()
        ' blt_d and blt_h are module values later combined with blt_r to get a per-bolt width.
        blt_d = opt(3)
        blt_h = datf1(36)
        ef_ck = opt(20)
        '//   コンクリート剛性 A6[m2] 計算
        '--------------------------------
        b = 0
        ' Clears coef_av(0..4); the loop stops once j reaches 5.
        j = 0
        Do
            coef_av(j) = 0
            j = j + 1
        Loop Until j > 4
        ' j=1 is the centre member and takes material opt(5); j=0 and j=2 take opt(4).
        j = 0
        Do
            If j = (2 & opt(1)) Then Exit Do
            If dati2(j) <= 3 Then '//鉄骨種別(注.被ったらエラー)
                i = dati2(j)
            Else
                i = 0
            End If


            ' Type 3 copies four dimensions at(0..3) for bh_ai; type 4 copies five dimensions
            ' at(0..4) for hp_ai. Both fill a().
            Select Case dati2(j)
                Case 3
                    k = 0
                    Do
                        at(k) = datf2(j, k)
                        k = k + 1
                    Loop Until k > 3
                    Call bh_ai(at, a)
                Case 4
                    k = 0
                    Do
                        at(k) = datf2(j, k)
                        k = k + 1
                    Loop Until k > 4
                    Call hp_ai(at, a)
            End Select


            If j <> 1 Then
                stl_mat = opt(4)
            Else
                stl_mat = opt(5)
            End If
            ' The stl_40 value replaces the stl_f value when at(3) exceeds 40, and the result is
            ' scaled by datf1(33).
            avr = stl_f(stl_mat)
            If at(3) > 40 Then avr = stl_40(stl_mat)
            avr = datf1(33) * avr

            ' With opt(6)=0, a(3) is replaced by the modulus of the two flanges alone,
            ' w*(H^3-h^3)/12 divided by H/2. For example, H=400, tf=20 and B=200 mm give bxl=40,
            ' m2=36 and w=20 cm, so gs=28906.7 and a(3)=1445.3 cm3.
            If opt(6) = 0 Then
                bxl = CSng(0.1 * at(0)) : m2 = CSng(0.1 * (at(0) - 2 * at(3)))
                w = CSng(0.1 * at(1))
                gs = w * (bxl ^ 3 - m2 ^ 3) / 12
                a(3) = 2 * gs / bxl
            Else
                ' End members only: with ef_ck=0, the web share is cut by (1-datf1(34)) using the
                ' rectangle modulus t*h^2/6.
                If j <> 1 Then
                    If (ef_ck = 0) And (datf1(34) < 0.999) Then
                        bxl = CSng(0.1 * (at(0) - 2 * at(3)))
                        m2 = CSng(0.1 * (1 - datf1(34)) * at(2))
                        a(3) = a(3) - m2 * bxl * bxl / 6
                    ElseIf ef_ck = 1 Then
                        bxl = CSng(0.1 * at(0))
                        m2 = CSng(0.1 * (at(0) - 2 * at(3)))
                        w = CSng(0.1 * at(1))
                        gs = w * (bxl ^ 3 - m2 ^ 3) / 12
                        m2 = m2 - 7 '//支承点から7cm間は剛性するとして
                        If m2 > 0 Then
                            gs = CSng(gs + 0.1 * at(2) * m2 * m2 * m2 / 12)
                        End If
                        a(3) = 2 * gs / bxl
                    End If
                End If
            End If

            ' Web area in cm2 from mm: 0.01*tw*(H-2tf).
            coef_av(2 * j) = CSng(0.01 * at(2) * (at(0) - 2 * at(3)))
            ' Column 20 keeps the modulus, column 8 is 0.01*strength*modulus, and column 7 is
            ' column 8 divided by 1.5.
            resf(2 * j, 20) = a(3)
            resf(2 * j, 7) = CSng(0.01 * avr * a(3) / 1.5)
            resf(2 * j, 8) = CSng(0.01 * avr * a(3))
            ' In the snow case, column 7 is raised back to the same value as column 8.
            If snow_case = 1 Then
                resf(2 * j, 7) = CSng(1.5 * resf(2 * j, 7))
            End If
            ' Width and depth in cm per position, returned to the caller through wk.
            wk(j, 0) = CSng(0.1 * at(1))
            wk(j, 1) = CSng(0.1 * at(0))
            ' The centre member's dimensions are kept for the reductions applied to rows 1 and 3
            ' below.
            If j = 1 Then
                k = 0
                Do
                    res_work(k) = at(k)
                    k = k + 1
                Loop Until k > 4
            End If
            j = j + 1
        Loop While j <= 2

        '//  中子のコンクリートの付着性
        pt_ref = datf1(35)
        ' With opt(18)>0, the web ratio becomes (web depth - bars*bolt width)/web depth, with the
        ' count halved when opt(OptMax)>1. For example, web 360 mm, 4 bars and width 50 give
        ' 160/360=0.44; a result of zero or less leaves datf1(35) in place.
        If (opt(18) > 0) Then
            bxl = CSng(res_work(0) - 2 * res_work(3))
            j = opt(21) '//主筋数
            If opt(OptMax) > 1 Then j = j \ 2
            m2 = CSng(10 * blt_r(opt(22)) + blt_h)
            w = (bxl - j * m2) / bxl
            If w > 0 Then
                pt_ref = w
            End If
        End If

        omg(0) = 0
        omg(1) = 0
        ' Rows 1 and 3 start from the centre modulus and centre web area; row 2 itself is not
        ' changed.
        w = resf(2, 20) : uav = coef_av(2)
        If (ud(1) <> -1) Or (ud(3) <> -1) Then
            '//  コンクリートの剛性低減
            If opt(7) = 1 Then '//   成分に開口あり
                ' Loss width for openings: the per-bolt width is multiplied by 2, 4 or 2.75. The
                ' factor is chosen by opt(18), or by the centre flange width (below 250, above
                ' 250, or 250 itself) when opt(18)=0. The lost flange area times its lever arm
                ' (H-tf) is then taken off w.
                bxl = CSng(10 * blt_r(blt_d) + blt_h)
                If opt(18) = 0 Then
                    If res_work(1) < 249.999 Then
                        bxl = 2 * bxl
                    ElseIf res_work(1) > 250.001 Then
                        bxl = 4 * bxl
                    Else
                        bxl = 2.75 * bxl '//300mmピッチで割り付けされた時の重み率
                    End If
                ElseIf opt(18) < 2 Then
                    bxl = 2 * bxl
                ElseIf opt(18) = 2 Then
                    bxl = 4 * bxl
                Else '//300mmピッチで割り付けされた時の重み率
                    bxl = 2.75 * bxl
                End If
                '//   付着させる鉄筋面積   q1=0.002
                w = w - 0.001 * bxl * res_work(3) * (res_work(0) - res_work(3))
                '//  許容付着力
                omg(0) = 0.002 * bxl * res_work(3)
            End If


            '//  コンクリート中柱の存在による剛性低減
            If (opt(6) = 1) And (pt_ref < 0.999) Then
                ' Same web cut as for the end members, applied to the centre section with pt_ref.
                bxl = CSng(0.1 * (res_work(0) - 2 * res_work(3)))
                m2 = CSng(0.1 * (1 - pt_ref) * res_work(2))
                w = w - m2 * bxl * bxl / 6
            End If

            '--- つりあい断面積も低減する
            If (pt_ref < 0.999) Then
                ' The lost web area (1-pt_ref)*tw*h is also removed from the area used in the
                ' shear rows.
                bxl = CSng(0.1 * (res_work(0) - 2 * res_work(3)))
                m2 = CSng(0.1 * (1 - pt_ref) * res_work(2))
                uav = uav - m2 * bxl
                omg(1) = CSng(bxl * 0.1 * res_work(2) * (1 - pt_ref))
            End If

            ' Columns 7 and 8 are scaled by the reduced modulus ratio, so a w at 90% of resf(2,20)
            ' gives 90% of the centre's values.
            If ud(1) <> -1 Then
                resf(1, 20) = w
                resf(1, 7) = resf(2, 7) * w / resf(2, 20)
                resf(1, 8) = resf(2, 8) * w / resf(2, 20)
                ' コンクリート つりあい断面積も低減したものを採用する
                coef_av(1) = uav
            End If

            If ud(3) <> -1 Then
                resf(3, 20) = w
                resf(3, 7) = resf(2, 7) * w / resf(2, 20)
                resf(3, 8) = resf(2, 8) * w / resf(2, 20)
                coef_av(3) = uav
            End If
        End If

        ' Shear strength is the tensile value divided by √3, separately for the end material and
        ' the centre material.
        m2 = CSng(stl_f(opt(4)) / 1.73205)
        If opt(4) <> opt(5) Then
            w = CSng(stl_f(opt(5)) / 1.73205)
        Else
            w = m2
        End If
        j = 0
        Do
            ' Rows 0 and 4 use the end material; rows 1, 2 and 3 use the centre material.
            If ud(j) <> -1 Then
                If (j = 0) Or (j = 4) Then
                    enw = m2
                Else
                    enw = w
                End If
                bxl = 1
                If (j = 0) Or (j = 4) Then
                    ' The ef_ck=1 case works on at() as left by the last pass of the member loop.
                    ' A web of 360 mm gives a factor of (360-70)/360=0.81, and webs of 70 mm or
                    ' less keep the factor at 1.
                    If (ef_ck = 0) And (datf1(34) < 0.999) And (datf1(34) > 0.001) Then
                        bxl = datf1(34)
                    ElseIf ef_ck = 1 Then
                        uav = CSng(at(0) - 2 * at(3))
                        If uav > 70 Then
                            bxl = CSng((uav - 70) / uav)
                        End If
                    End If
                End If
                ' Column 18 is strength*area*factor, and column 16 is the same divided by 1.5, or
                ' equal to column 18 in the snow case.
                resf(j, 16) = CSng(enw * coef_av(j) * bxl / 1.5)
                resf(j, 18) = enw * coef_av(j) * bxl
                If snow_case = 1 Then
                    resf(j, 16) = CSng(1.5 * resf(j, 16))
                End If
            End If
            j = j + 1
        Loop While j <= 4
        ' Returns 1 on every path.
        beam_151 = 1
    End Function

    '***********************************************************
    '*   曲げ剛性計算 サブルーチン BEAM_152 コンククリート強度
    '*        Ver.1.20 1995.02.19    File No.202.11            *
    '***********************************************************
    Private Function beam_152(ByRef datf1() As Single, ByRef dati1() As Integer, ByRef opt() As Integer, ByRef resf(,) As Single, _
                      ByRef ud() As Integer, ByRef kei_mat() As Integer, ByRef wk1(,) As Single) As Integer
        Dim addr, f_t, rm As Single
        Dim ex_r As Integer
        Dim fs(1), ft(1) As Single
        Dim i, j, k As Integer
        Dim avr As Single
        Dim tau(2, 1) As Single
        Dim gsp(2, 1) As Single

        ' The values set here are module state read later by bar_dtf, beam_rma (through con_use)
        ' and beam_153.
        Call set_bar_ft1(bar_ft)
        con_use = datf1(30)
        con_use = 10 * con_use
        dt_s = datf1(31)
        n_qd = datf1(32)
        bar_use = opt(12)
        bar_use_s = opt(13)
        con_mat = opt(2)
        b_act = 0
        ' With opt(0)=0, the left section dimensions datf1(0..1) are copied to the centre (10..11)
        ' and the right (20..21).
        If opt(0) = 0 Then
            For i = 0 To 1
                datf1((Dn1 + i)) = datf1(i)
                datf1(20 + i) = datf1(i)
            Next
        End If
        ' Depths are zeroed first, so positions skipped by beam_dtf keep 0.
        For i = 0 To 2
            datf1(i * Dn1 + 2) = 0
        Next
        ' Writes the depth dt of each active position into datf1(i*Dn1+2); the d1/d2 outputs land
        ' in f_t and addr.
        Call beam_dtf(datf1, dati1, opt, ud, f_t, addr)
        For i = 0 To 2
            If ud(2 * i) <> -1 Then
                wk1(i, 0) = datf1(Dn1 * i)
                wk1(i, 1) = datf1(Dn1 * i + 1)
                wk1(i, 2) = datf1(Dn1 * i + 2)
                ' Rejects a zero width, or a depth not exceeding 2*dt. For example, d=60 with
                ' dt=31 stops here with result 0, before anything is written to resf.
                If (wk1(i, 0) < 0.001) Or (wk1(i, 1) - 2 * wk1(i, 2) < 0.001) Then
                    If i = 0 Then
                        err_200("梁の有効せいが確保出来ません（左端）", 0)
                    ElseIf i = 1 Then
                        err_200("梁の有効せいが確保出来ません（中央）", 0)
                    Else
                        err_200("梁の有効せいが確保出来ません（右端）", 0)
                    End If
                    beam_152 = 0
                    Exit Function
                End If
            End If
        Next
        ' Concrete allowable: long-term Fc/3, short-term 2Fc/3.
        fs(0) = CSng(con_use / 3)
        fs(1) = CSng(con_use * 2 / 3)
        ' 積雪の時は普通強度のコン強度も短期の２／３にする
        If bar_maru(1) = 0 Then
            ' Deformed bars use table row kei_mat(bar_use). With user_mat=0 and bar_use>=6, the
            ' long-term value is fixed at 2000 or taken from bar_si(6). Round bars use table row 5
            ' or 4 and an offset of 11 into bar_at.
            ft(0) = bar_ft(kei_mat(bar_use), 0)
            If (user_mat = 0) And (bar_use >= 6) Then
                If (unit_si = 0) Or (unit_conv = 0) Then
                    ft(0) = 2000
                Else
                    ft(0) = bar_si(6)
                End If
            End If
            ft(1) = bar_ft(kei_mat(bar_use), 1)
            ex_r = 0
        Else
            If bar_maru(6) <> 1 Then
                k = 5
            Else
                k = 4
            End If
            ft(0) = bar_ft(k, 0)
            ft(1) = bar_ft(k, 1)
            ex_r = 11
        End If
        ' The snow case checks with the short-term allowables in the long-term slot.
        If snow_case = 1 Then
            fs(0) = fs(1)
            ft(0) = ft(1)
        End If

        For i = 0 To 2
            '// コンクリートの付着強度
            If ud(2 * i) <> -1 Then
                For j = 0 To 1
                    ' Bar area of group j (two counts) times the area per bar. For example, 4+2
                    ' bars at 2.87 gives 17.22.
                    avr = CSng((dati1(i * 6 + 2 * j) + dati1(i * 6 + 2 * j + 1)) * bar_at(ex_r + bar_use))
                    ' Tension ratio: bar area / (b*(d-dt)).
                    tau(i, j) = avr / (wk1(i, 0) * (wk1(i, 1) - wk1(i, 2)))
                    ' Moment carried by the bars with lever arm 0.9*(d-dt), scaled by 1e-5.
                    gsp(i, j) = CSng(0.9 * avr * ft(1) * (wk1(i, 1) - wk1(i, 2)))
                    gsp(i, j) = gsp(i, j) * 0.00001
                Next
            End If
        Next
        ' Right-end column 21 takes group 0 of the right section when opt(1)=0, or group 0 of the
        ' left section otherwise.
        If opt(1) = 0 Then
            resf(0, 21) = gsp(0, 1)
            resf(4, 21) = gsp(2, 0)
        Else
            resf(0, 21) = gsp(0, 1)
            resf(4, 21) = gsp(0, 0)
        End If

        '// 許容曲げモーメントの計算
        For i = 0 To 2
            If ud(2 * i) <> -1 Then
                For j = 0 To 1
                    ' The other group's ratio over this group's ratio is passed as the compression
                    ' ratio, capped at 1. For example, 0.005/0.010 gives 0.5.
                    addr = tau(i, j)
                    If j = 0 Then
                        avr = CSng(tau(i, 1) / addr)
                    Else
                        avr = CSng(tau(i, 0) / addr)
                    End If
                    If avr > 1 Then avr = 1

                    ' k=0 uses long-term and k=1 short-term allowables; results go to columns 9,10
                    ' (long, groups 0,1) and 11,12 (short). Moments of 0.001 or less leave the
                    ' column unchanged.
                    For k = 0 To 1
                        Call beam_rma(wk1(i, 0), wk1(i, 1), wk1(i, 2), wk1(i, 2), addr, avr, fs(k), ft(k), f_t, rm)
                        If rm > 0.001 Then
                            resf((i * 2), (9 + 2 * k + j)) = rm
                        End If
                    Next
                Next
            End If
        Next
        ' Rows 1 and 3 reuse the moments of rows 0 and 4.
        If ud(1) <> -1 Then
            For i = 9 To 12
                resf(1, i) = resf(0, i)
            Next
        End If
        If ud(3) <> -1 Then
            For i = 9 To 12
                resf(3, i) = resf(4, i)
            Next
        End If
        beam_152 = 1
    End Function

    '***********************************************************
    '*   曲げ剛性計算 サブルーチン BEAM_153 クラックモーメント*
    '*        Ver.1.30 1995.02.19 File No.202.11               *
    '*        Ver.1.34 1998.10.26                              *
    '*        Ver.1.401 1999.05.13                             *
    '***********************************************************
    Private Function beam_153(ByRef datf1() As Single, ByRef dati1() As Integer, ByRef opt() As Integer, ByRef resf(,) As Single, _
                      ByRef ud() As Integer, ByRef kei_mat() As Integer, ByRef wk0(,) As Single, ByRef wk1(,) As Single) As Integer
        Dim i, j, ex_r As Integer
        Dim fs(1), ft(1), kk(2) As Single
        Dim r1, r2, total_b As Single
        Dim alp(2, 2) As Single
        Dim pw_b As Single
        Dim j_b As Single

        ' fs is obtained from con_fs, while ft comes from the shear-bar tables below.
        Call con_fs(fs)
        ' High-strength shear bars use hi_bar_data columns 2 and 3, multiplied by 10 when both
        ' unit flags are set.
        If bar_use_s > Dn1 Then
            If (unit_si = 0) Or (unit_conv = 0) Then
                ft(0) = hi_bar_data(bar_use_s - Dn1, 2)
                ft(1) = hi_bar_data(bar_use_s - Dn1, 3)
            Else
                ft(0) = CSng(10 * hi_bar_data(bar_use_s - Dn1, 2))
                ft(1) = CSng(10 * hi_bar_data(bar_use_s - Dn1, 3))
            End If
        Else
            If user_mat = 0 Then
                If (unit_si = 0) Or (unit_conv = 0) Then
                    ft(0) = 2000 : ft(1) = 3000
                Else
                    If bar_maru(2) = 0 Then
                        ft(0) = bar_si(7)
                        ft(1) = bar_ft(kei_mat(bar_use_s), 1)
                    Else
                        If bar_maru(6) < 2 Then
                            ft(0) = bar_si(13)
                            ft(1) = bar_ft(4, 1)
                        Else
                            ft(0) = bar_si(14)
                            ft(1) = bar_ft(5, 1)
                        End If
                    End If
                End If
            Else
                ft(0) = bar_ft(kei_mat(bar_use_s), 0)
                ft(1) = bar_ft(kei_mat(bar_use_s), 1)
            End If
        End If
        If snow_case = 1 Then
            fs(0) = fs(1)
            ft(0) = ft(1)
        End If
        ' j_b is the smaller of the left and right effective depths (d-dt) times 0.01.
        r1 = CSng(0.01 * (wk1(0, 1) - wk1(0, 2)))
        r2 = CSng(0.01 * (wk1(2, 1) - wk1(2, 2)))
        If r1 < r2 Then
            j_b = r1
        Else
            j_b = r2
        End If

        For i = 0 To 2
            For j = 0 To 2
                ' Factors default to 1, so an unknown width leaves them at 1.
                alp(i, j) = 1
            Next
        Next
        ' r1 is the largest absolute datf1 at offset 3 over the three positions.
        r1 = Abs(datf1(3))
        If (r1 < Abs(datf1(13))) Then r1 = Abs(datf1(13))
        If (r1 < Abs(datf1(OptMax))) Then r1 = Abs(datf1(OptMax))

        ' 断面寸法が既知の場合柱幅（中子の幅）開放時のα
        total_b = Abs(datf1(5))
        If (total_b < Abs(datf1(25))) Then total_b = Abs(datf1(25))
        If total_b > 0.1 Then
            ' Factor 4/(r1/(b*j_b)+1), clamped to 1..2. For example, r1=30, b=20 and j_b=0.5 give
            ' 4/(3+1)=1; a ratio of 1 gives 2.
            pw_b = CSng(r1 / (total_b * j_b))
            pw_b = CSng(4 / (pw_b + 1))
            If pw_b < 1 Then
                pw_b = 1.0
            ElseIf pw_b > 2.0 Then
                pw_b = 2.0
            End If
            alp(0, 0) = pw_b
        End If
        ' 長期のケースだけ適用
        If snow_case = 0 And opt(14) = 0 Then
            ' Long-term only: offsets 3 and 4 are summed for the left and for the right end, and
            ' the larger sum is used with the width widened by datf1(6).
            r1 = Abs(datf1(3)) + Abs(datf1(4))
            If (r1 < (Abs(datf1(OptMax)) + Abs(datf1(24)))) Then
                r1 = Abs(datf1(OptMax)) + Abs(datf1(24))
            End If
            total_b = Abs(datf1(5))
            If (total_b < Abs(datf1(25))) Then total_b = Abs(datf1(25))
            total_b = total_b + datf1(6)
            If total_b > 0.1 Then
                pw_b = CSng(r1 / (total_b * j_b))
                pw_b = CSng(4 / (pw_b + 1))
                If pw_b < 1 Then
                    pw_b = 1.0
                ElseIf pw_b > 2.0 Then
                    pw_b = 2.0
                End If
                alp(0, 1) = pw_b
                alp(0, 2) = pw_b
            End If
        End If
        ' The same factors apply to all three positions.
        For i = 1 To 2
            For j = 0 To 2
                alp(i, j) = alp(0, j)
            Next
        Next

        If bar_maru(2) = 0 Then
            ex_r = 0
        Else
            ex_r = 11
        End If
        ' r1 holds the area of one shear bar here, and is reused below as the output of beam_rqa.
        If bar_use_s > Dn1 Then
            r1 = hi_bar_data(bar_use_s - Dn1, 1)
        Else
            r1 = bar_at(ex_r + bar_use_s)
        End If

        For i = 0 To 2
            If ud(2 * i) <> -1 Then
                ' Shear bar ratio = count*area/(0.1*b*spacing). For example, 2 bars of 0.71 with
                ' b=40 and spacing 100 give 1.42/400=0.00355.
                resf(i * 2, 24) = CSng(dati1(6 * i + 4) * r1 / (0.1 * wk1(i, 0) * dati1(6 * i + 5)))
            End If
        Next
        For i = 0 To 2
            If ud(2 * i) <> -1 Then
                ' The long-term shear goes to column 17. Column 19 (short term) is computed only
                ' without snow and with opt(14)=0; opt(11) picks factor column 1 or 2.
                Call beam_rqa(wk1(i, 0), wk1(i, 1), wk1(i, 2), wk0(i, 0), fs(0), ft(0), alp(i, 0), resf(i * 2, 24), 0, r1)
                resf((i * 2), 17) = r1
                If (snow_case = 0) And (opt(14) = 0) Then '// 積雪の時は計算しない # 1999ver
                    If opt(11) <> 1 Then
                        Call beam_rqa(wk1(i, 0), wk1(i, 1), wk1(i, 2), wk0(i, 0), fs(1), ft(1), alp(i, 1), resf(i * 2, 24), 1, r1)
                        resf((i * 2), 19) = r1
                    Else
                        Call beam_rqa(wk1(i, 0), wk1(i, 1), wk1(i, 2), wk0(i, 0), fs(1), ft(1), alp(i, 2), resf(i * 2, 24), 1, r1)
                        resf(i * 2, 19) = r1
                    End If
                End If
            End If
        Next

        ' The middle rows reuse the end-row shear values.
        If ud(1) <> -1 Then
            resf(1, 17) = resf(0, 17)
            resf(1, 19) = resf(0, 19)
        End If
        If ud(3) <> -1 Then
            resf(3, 17) = resf(4, 17)
            resf(3, 19) = resf(4, 19)
        End If
        beam_153 = 1
    End Function

    '*****************************************
    '*                                       *
    '*    1999.05.13                         *
    '*                                       *
    '*****************************************
    Private Sub bar_dtf(ByVal n1 As Integer, ByVal n2 As Integer, ByRef dt As Single, ByRef d1 As Single, ByRef d2 As Single)
        ' phi comes from the shear-bar tables; the main-bar values use their own round/deformed
        ' offset.
        Dim phi As Single, ex_r As Integer

        If bar_maru(2) = 0 Then
            ex_r = 0
        Else
            ex_r = 11
        End If
        If bar_use_s > Dn1 Then
            phi = hi_bar_data(bar_use_s - Dn1, 0)
        Else
            phi = gbar(ex_r + bar_use_s)
        End If
        If bar_maru(1) = 0 Then
            ex_r = 0
        Else
            ex_r = 11
        End If
        ' First layer depth: dt_s plus (shear bar + half main bar), converted mm to cm by 0.1.
        d1 = CSng(dt_s + 0.1 * (phi + 0.5 * gbar(ex_r + bar_use)))
        ' The layer gap is 1.5 times the ybar value, with a floor of 31.25; the second layer sits
        ' that gap plus one main bar below the first.
        d2 = CSng(1.5 * ybar(ex_r + bar_use))
        If d2 < 31.25 Then d2 = 31.25
        d2 = CSng(d1 + 0.1 * (d2 + gbar(ex_r + bar_use)))
        ' Weighted mean depth. For example, n1=4 at 6 and n2=2 at 10 give 44/6=7.33; n2=0 gives
        ' d1.
        If n2 > 0 Then
            dt = CSng((n1 * d1 + n2 * d2) / (n1 + n2))
        Else
            dt = d1
        End If
    End Sub

    ''' <summary>
    ''' For each active position, the bar group with the strictly larger total count (ties go to
    ''' group 1) sets the layer counts, and the mean depth is stored in datf(i*Dn1+2). d1 and d2 end
    ''' up holding the values of the last active position.
    ''' </summary>
    Private Sub beam_dtf(ByRef datf() As Single, ByRef dati() As Integer, ByVal opt() As Integer, ByVal ud() As Integer, ByRef d1 As Single, ByRef d2 As Single)
        Dim avr As Single
        Dim i, n1, n2 As Integer

        For i = 0 To 2
            If ud(2 * i) <> -1 Then
                If (dati(i * 6) + dati(i * 6 + 1)) > (dati(i * 6 + 2) + dati(i * 6 + 3)) Then
                    n1 = dati(i * 6)
                    n2 = dati(i * 6 + 1)
                Else
                    n1 = dati(i * 6 + 2)
                    n2 = dati(i * 6 + 3)
                End If
                Call bar_dtf(n1, n2, avr, d1, d2)
                datf(i * Dn1 + 2) = avr
            End If
        Next
    End Sub

    '*****************************************
    '*     Ver.1.20 1995.02.19  File No.202.11
    '*****************************************
    Private Function beam_rag(ByVal md As Single, ByVal b As Single, ByVal d As Single, ByVal dt As Single, _
                              ByVal dc As Single, ByVal fc As Single, ByVal ft As Single, ByRef r As Single, ByRef pt As Single) As Integer
        ' Bisects the compression ratio x in 0..1 until the moment from beam_rma matches md, with
        ' p_t chosen from the balance formula at each x.
        Dim pw, pd, pu, rm, c, p_t As Single
        Dim x0, x1, x2, relx, avr, n As Single
        Dim ij As Integer

        ' A near-zero moment returns ratios of 0 with result 1.
        If md < 0.001 Then '//  モーメントが０の時 -> クラックモーメント==0
            r = 0
            pt = 0
            beam_rag = 1
            Exit Function
        End If
        x0 = 0 : x2 = 1 : relx = 0.0001
        n = get_n(con_use)
        avr = ft / fc '//  鉄骨の強度比
        rm = dc / (d - dt) '//  圧縮鉄骨と有効せいの比
        ' Balanced ratio with no compression steel (r=0); pd is the moment at that ratio.
        pw = CSng(1 / (2 * (1 + avr / n) * avr))
        '//  鉄筋断面積のみ効いている時のクラックモーメント
        Call beam_rma(b, d, dt, dc, pw, 0, fc, ft, c, pd)

        ' Balanced ratio with full compression steel (r=1); pu is the moment at that ratio.
        pw = CSng(1 / (2 * (1 + avr / n) * (avr * (1 + rm) - n * (1 - rm))))
        '//  鉄骨引張側断面積だけが効いている時のクラックモーメント
        Call beam_rma(b, d, dt, dc, pw, 1, fc, ft, c, pu)
        '//  クラックモーメントの計算
        If md < pd Then  '//  鉄筋のみの時より小さい -> 鉄筋断面のみ
            ij = beam_rat(md, b, d, dt, dc, fc, ft, 0, p_t)
            r = 0
        ElseIf md > pu Then '//  鉄骨断面より大きい
            ij = beam_rat(md, b, d, dt, dc, fc, ft, 1, p_t)
            r = 1
        Else
            Do
                x1 = CSng((x0 + x2) / 2)
                ' x stays within [x0,x2]; the loop assumes the moment grows with x.
                p_t = CSng(1 / (2 * (1 + avr / n) * (avr * (1 + x1 * rm) - n * x1 * (1 - rm))))
                Call beam_rma(b, d, dt, dc, p_t, x1, fc, ft, c, pu)
                If pu > md Then
                    x2 = x1
                Else
                    x0 = x1
                End If
            Loop While x2 - x0 > relx
            ' Returns the upper bound, whose moment is at least md, to within 1e-4.
            r = x2
            ij = 1
        End If
        pt = p_t
        beam_rag = ij
    End Function

    '*****************************************
    '*     Ver.1.20 1995.02.19  File No.202.11
    '*****************************************
    Private Function beam_rat(ByVal md As Single, ByVal b As Single, ByVal d As Single, ByVal dt As Single, _
                              ByVal dc As Single, ByVal fc As Single, ByVal ft As Single, ByVal r As Single, ByRef pt As Single) As Integer
        ' Bisects pt in 0..0.02 at a fixed compression ratio r.
        Dim d0, dd, avr, pu, b_int As Single
        d0 = 0 : dd = 0.02 : b_int = 0.0001

        If md < 0.001 Then '//  モーメントが０の時 -> クラックモーメント==0
            pt = 0
            beam_rat = 1
            Exit Function
        End If
        ' If even pt=0.02 cannot reach md, returns 0 and leaves pt unchanged.
        Call beam_rma(b, d, dt, dc, dd, r, fc, ft, avr, pu)
        If md > pu Then
            beam_rat = 0
            Exit Function
        End If
        ' Width 0.02 halved eight times gives 7.8e-5 < 1e-4, so the loop runs eight passes.
        Do
            avr = CSng((d0 + dd) / 2)
            Call beam_rma(b, d, dt, dc, avr, r, fc, ft, avr, pu)
            If (pu > md) Then
                dd = avr
            Else
                d0 = avr
            End If
        Loop While dd - d0 > b_int
        ' Returns the upper bound, whose moment is at least md.
        pt = dd
        beam_rat = 1
    End Function

    '*****************************************
    Private Sub beam_rma(ByVal b As Single, ByVal d As Single, ByVal dt As Single, ByVal dc As Single, _
                         ByVal pt As Single, ByVal r As Single, ByVal fc As Single, ByVal ft As Single, ByVal c As Single, ByRef rm As Single)
        ' The c argument is ByVal, so the result leaves only through rm.
        Dim p1, a, m1, m2 As Single
        Dim n As Single

        n = get_n(con_use)
        Dim i_pt As Single, dpt_dt As Single

        ' Uses d-dt as the effective depth, and the ratio n from con_use.
        i_pt = CSng(n * pt)
        dpt_dt = d - dt
        ' --- 式番号の(3-7)式 C <= 2*fT/3 の時に上式から逆算して、
        ' --- 中立軸の比として係数 p1 を出す。
        Dim avr As Single
        avr = CSng(1 + r)
        ' Neutral axis ratio p1 = n*pt*(√((1+r)²+2(1+r*dc/d')/(n*pt)) - (1+r)). For example, n=15,
        ' pt=0.01 and r=0 give p1 = 0.15*(3.786-1) = 0.418.
        p1 = CSng(i_pt * (Sqrt(avr ^ 2 + 2 * (1 + r * dc / dpt_dt) / i_pt) - avr))

        ' --------------------------------------------------------------
        '-- 中立軸比 kappa = X / D
        '------   1-kappa = (1-kappa)(3-kappa) - r( kapa - dc/d)(3 dc / d - kappa)
        a = CSng((1 - p1) * (3 - p1) - r * (p1 - dc / dpt_dt) * (3 * dc / dpt_dt - p1))
        ' m1 is the stress limit set by concrete and m2 the limit set by tension steel; the same
        ' factor a applies to both (1.503 in the example above).
        m1 = CSng(i_pt * fc / (3 * p1) * a)
        m2 = CSng(pt * ft / (3 * (1 - p1)) * a)
        ' The smaller of the two governs.
        If (m1 < m2) Then
            c = m1
        Else
            c = m2
        End If
        ' Moment = c*b*d'²*1e-5.
        rm = CSng(c * b * dpt_dt * dpt_dt * 0.00001)
    End Sub

    ''' <summary>
    ''' Shear allowable as the smaller of the concrete-plus-bar term and the term for the part
    ''' outside the steel width bs.
    ''' </summary>
    Private Sub beam_rqa(ByVal b As Single, ByVal d As Single, ByVal dt As Single, ByVal bs As Single, ByVal fs As Single, _
                         ByVal ft As Single, ByVal alp As Single, ByVal pw As Single, ByVal l_case As Integer, ByRef rqa As Single)
        Dim pw_max, pw_qa, qaw, qt As Single

        ' Bar ratios above 0.006 are counted as 0.006, so 0.008 gives 0.006.
        pw_max = 0.006
        If (pw > pw_max) Then
            pw_qa = pw_max
        Else
            pw_qa = pw
        End If
        ' 0.875*(d-dt) is the lever arm; the concrete term is multiplied by alp and half of the
        ' bar term is added.
        qt = CSng(0.001 * b * (d - dt) * 0.875 * (alp * fs + 0.5 * ft * pw_qa))
        ' The concrete term here is scaled by 2*(b-bs)/b instead of alp, and the full bar term is
        ' added.
        qaw = CSng(0.001 * b * (d - dt) * 0.875 * (2 * ((b - bs) / b) * fs + ft * pw_qa))
        If (qt < qaw) Then
            rqa = qt
        Else
            rqa = qaw
        End If
    End Sub

    '*************************
    '*   梁のコンクタートの強度検定用
    '*   梁の曲げ耐力図
    '*************************
    Public Function beam_180(ByVal g As Graphics) As Integer
        ' Buffers reused for every record; beam_ref refills them per record before beam_181 draws
        ' it.
        Dim datf1(48) As Single
        Dim datf2(2, 7) As Single
        Dim dati1(17) As Integer
        Dim dati2(8) As Integer
        Dim kei_mat(10) As Integer
        Dim resf(4, (Dn1maxOld - 1)) As Single ' 梁の配筋データ
        Dim opt(23) As Integer  ' 長期のデータ
        Dim l_name As String
        Dim r_name As String
        Dim title As String
        Dim ud(4) As Integer ' 端部主筋の打設コン
        Dim i, pq, first, row As Integer

        '///MAファイルの場合の対応, 2016/06/08追加
        Dim syori_no As Integer

        ' Returns 0 when the list runs out or a record fails, or the index of the next record when
        ' the page is full.
        beam_180 = 0

        syori_no = 1

        ' Resumes from pr_data_count and prints the page header before pq is reset.
        pq = pr_page_count : first = pr_data_count
        cur_x = origin_x : cur_y = origin_y
        Call pr_page(g, pq)
        pq = 0 : row = 0
        ' Each record beam_ref accepts is drawn and takes one row.
        For i = first To counter
            If beam_ref(datf1, datf2, dati1, dati2, resf, opt, ud, title, l_name, r_name, kei_mat, i, syori_no) > 0 Then
                ' 再計算を行う
                Call beam_181(g, datf1, datf2, dati1, dati2, resf, opt, ud, title, l_name, r_name, kei_mat)
                row = row + 1
                ' A full column on the last record does not start a new page.
                If (i < counter) And (row = pr_yn) Then
                    ' 次の頁へ
                    row = 0
                    ' With a single column, or once the second column is used, the next record
                    ' index is returned; otherwise printing continues in the second column.
                    If (pr_xn = 1) Or (pq = 1) Then
                        beam_180 = i + 1
                        Exit Function
                    Else
                        pq = 1
                    End If
                End If
                ' Tells the layout code the current column and row after each record.
                Call pr_set_info(pq, row)
            Else
                ' A record beam_ref rejects ends printing with 0.
                beam_180 = 0
                Exit Function
            End If
        Next
    End Function

End Class
