' Draws one printed page of SRC column data onto a Graphics surface. col_181 builds each text cell
' in the reused fr_head array, passes it to the pr_print helpers, and then rules the table grid
' with pr_box and pr_line. Index i selects the direction (0 for X, 1 for Y). datf11, dati11 and
' resf1 feed the column-top (柱頭) cells, and datf12, dati12 and resf2 feed the column-base (柱脚)
' cells. The left table sits on fixed rows, while the right-hand block at column 48 takes its rows
' from a running counter that pp advances. Form-level state (snow_case, bar_maru, calc_opt1,
' line_h, chrx, pr_xw, pr_yw) is read during the call and must already be set.
Partial Public Class frmColSRC
    Inherits System.Windows.Forms.Form
#Region "変数設定部"


#End Region

#Region "SRC柱データ印刷"
    ''' <summary>
    ''' datf11 and datf12 hold per-direction values with a stride of 15, so the Y-direction ML is
    ''' datf11(1*15+5) = datf11(20). dati11 and dati12 use a stride of 7, and resf1 and resf2 take
    ''' the direction as their first index.
    ''' </summary>
    Private Sub col_181(ByVal g As Graphics, ByVal datf11() As Single, _
            ByVal datf12() As Single, ByVal datf2(,) As Single, _
            ByVal dati11() As Integer, ByVal dati12() As Integer, ByVal dati2() As Integer, _
            ByVal opt() As Integer, _
            ByVal resf1(,) As Single, ByVal resf2(,) As Single, _
            ByVal ud() As Integer, ByVal title As String, ByVal kei_mat() As Integer)

        ' Every row overwrites only the slots it prints, so each block must set every slot it
        ' passes on, or text from an earlier row is printed again.
        Dim fr_head(5) As String
        Dim pr_font As Font
        Dim i, j As Integer
        Dim pp1 As Single
        Dim ih As Integer
        ' This first holds a bar material name, later a bar diameter name, and from the moment
        ' rows on it is the scratch output of num_out_70 and num_out_22. The hoop name is
        ' therefore gone once the HOOP row is done.
        Dim bar_d1 As String
        Dim dats(4) As Single
        Dim datf3(1, 3) As Single
        ' The font is created on each call and released by the Dispose at the end of the method.
        pr_font = New Font(pr_font_name, pr_font_size1)

        If snow_case = 0 Then
            pr_print1(g, pr_font, 0, 2, title)
        Else
            pr_print1(g, pr_font, 0, 2, Trim(title) & "（積雪時）")
        End If


        fr_head(0) = "（ ｺﾝｸﾘｰﾄ：" & get_concrete_name(datf11(30), opt(8))
        ' Main bars take bar_m_c(3) only when bar_maru(6) is 1, and hoops take bar_m_c(3) when
        ' bar_maru(6) is below 2. With bar_maru(6) = 0, main bars print bar_m_c(4) and hoops print
        ' bar_m_c(3).
        If bar_maru(3) = 0 Then
            bar_d1 = bar_m_c(kei_mat(opt(6)))
        Else
            If bar_maru(6) <> 1 Then
                bar_d1 = bar_m_c(4)
            Else
                bar_d1 = bar_m_c(3)
            End If
        End If
        fr_head(1) = ", 主筋：" & bar_d1

        ' A hoop code above LOAD_IND marks a high-strength bar. The same offset is subtracted
        ' later to index hi_bar_name.
        If opt(7) > LOAD_IND Then
            bar_d1 = "高強度筋"
        Else
            If bar_maru(4) = 0 Then
                bar_d1 = bar_m_c(kei_mat(opt(7)))
            Else
                If bar_maru(6) < 2 Then
                    bar_d1 = bar_m_c(3)
                Else
                    bar_d1 = bar_m_c(4)
                End If
            End If
        End If
        fr_head(2) = ", HOOP：" & bar_d1 & " ）"
        pr_print1(g, pr_font, 0, 37, fr_head(0) & fr_head(1) & fr_head(2))

        ' With opt(0) = 0 both sides print, Dx from datf11(1) and Dy from datf11(0). Otherwise one
        ' D is printed. For example, datf11(1) = 60 gives "Dx = 600".
        If opt(0) = 0 Then
            fr_head(0) = "Dx = " & Format(10.0 * datf11(1), "#####0")
            fr_head(0) = fr_head(0) & ", Dy = " & Format(10.0 * datf11(0), "#####0")
        Else
            fr_head(0) = "D = " & Format(10.0 * datf11(1), "#####0")
        End If
        pr_print2(g, pr_font, 1, 2, "部材断面", 16, fr_head(0))

        fr_head(0) = "X方向："
        fr_head(1) = ""
        ' opt(4) = 4 leaves the X line empty and opt(4) = 3 leaves the Y line empty. opt(4) = 2
        ' makes X a T-section and opt(4) = 1 makes Y a T-section.
        If opt(4) <> 4 Then
            For i = 0 To 4
                dats(i) = datf2(0, i)
            Next i
            fr_head(1) = shape_steel(dats)
            If opt(4) = 2 Then
                fr_head(1) = "T-" & fr_head(1)
            Else
                fr_head(1) = "H-" & fr_head(1)
            End If
            fr_head(1) = fr_head(1) & " (" & stl_c(opt(5)) & ")"
        End If

        fr_head(2) = "Y方向："
        fr_head(3) = ""
        If opt(4) <> 3 Then
            For i = 0 To 4
                dats(i) = datf2(1, i)
            Next i
            fr_head(3) = shape_steel(dats)
            If opt(4) = 1 Then
                fr_head(3) = "T-" & fr_head(3)
            Else
                fr_head(3) = "H-" & fr_head(3)
            End If
            ' The steel grade is printed once. It goes on the Y line only when the X line is empty
            ' (opt(4) = 4), and on the X line otherwise.
            If opt(4) = 4 Then fr_head(3) = fr_head(3) & " (" & stl_c(opt(5)) & ")"
        End If
        pr_print2(g, pr_font, 2, 2, "鉄骨断面", 16, fr_head(0) & fr_head(1))
        pr_print1(g, pr_font, 3, 16, fr_head(2) & fr_head(3))

        ' Values sit at column 14 for X top, 22 for X base, 30 for Y top and 38 for Y base. This
        ' is why the value rows pass fr_head(0), fr_head(2), fr_head(1), fr_head(3) in that order.
        pr_print2(g, pr_font, 4, 20, "X方向", 36, "Y方向")
        pr_print4(g, pr_font, 5, 17, "柱頭", 25, "柱脚", 33, "柱頭", 41, "柱脚")
        '主筋の径
        If bar_maru(3) = 0 Then
            ' When bar_maru(3) is not 0, the diameter table is read 11 entries further on, so
            ' opt(6) = 2 reads bar_d_c(13). The hoop diameter below uses the same rule with
            ' bar_maru(4).
            bar_d1 = bar_d_c(opt(6))
        Else
            bar_d1 = bar_d_c(11 + opt(6))
        End If
        'X方向:柱頭,柱脚( Y方向:柱頭,柱脚
        For i = 0 To 1
            ' Bar counts below LOAD_IND get one extra leading space before the common leading
            ' space added on the next line.
            ih = dati11(i * 7) : If ih < LOAD_IND Then
                fr_head(i) = " " & Format(ih, "0")
            Else
                fr_head(i) = Format(ih, "###")
            End If
            fr_head(i) = " " & fr_head(i) & "-" & bar_d1
            ih = dati12(i * 7) : If ih < LOAD_IND Then
                fr_head(2 + i) = " " & Format(ih, "0")
            Else
                fr_head(2 + i) = Format(ih, "###")
            End If
            fr_head(2 + i) = " " & fr_head(2 + i) & "-" & bar_d1
        Next i
        pr_print5(g, pr_font, 6, 2, "主筋", 14, fr_head(0), 22, fr_head(2), 30, fr_head(1), 38, fr_head(3))

        If snow_case = 0 Then
            ' pg comes from row 0 of resf1 and resf2 only, and that pair is printed under both the
            ' X and the Y columns.
            num_out_42(100 * resf1(0, 30), fr_head(0)) : num_out_42(100 * resf2(0, 30), fr_head(1))
            pr_print5(g, pr_font, 7, 7, "pg(%)", 14, fr_head(0), 22, fr_head(1), 30, fr_head(0), 38, fr_head(1))
        End If

        '補強筋
        If opt(7) > LOAD_IND Then
            bar_d1 = hi_bar_name(opt(7) - LOAD_IND)
        Else
            If bar_maru(4) = 0 Then
                bar_d1 = bar_d_c(opt(7))
            Else
                bar_d1 = bar_d_c(11 + opt(7))
            End If
        End If
        'X方向:柱頭,柱脚( Y方向:柱頭,柱脚
        For i = 0 To 1
            ' A negative ud(i) blanks both the hoop text and the pw cell for that direction. Count
            ' and pitch come from dati11 only, so each direction prints one hoop entry.
            If ud(i) >= 0 Then
                fr_head(i) = Format(dati11(i * 7 + 1), "0") & "-" & bar_d1
                fr_head(i) = fr_head(i) & "@" & Format(dati11(i * 7 + 2), "###")
                'pw(%)
                num_out_22(100 * resf1(i, Dn1maxOld), fr_head(2 + i))
            Else
                fr_head(i) = "" : fr_head(2 + i) = ""
            End If
        Next i
        pr_print3(g, pr_font, 8, 2, "HOOP", 17, fr_head(0), 33, fr_head(1))
        If snow_case = 0 Then
            pr_print3(g, pr_font, 9, 7, "pw(%)", 16, fr_head(2), 32, fr_head(3))
        End If
        '
        '長期
        '
        num_out_70(datf11(3), fr_head(0))
        If snow_case = 0 Then
            pr_print4(g, pr_font, 10, 2, "長期", 9, "NL", 14, fr_head(0), 30, fr_head(0))
        Else
            pr_print4(g, pr_font, 10, 2, "短期", 9, "NS", 14, fr_head(0), 30, fr_head(0))
        End If

        For i = 0 To 1
            num_out_70(datf11(i * 15 + 5), bar_d1)
            fr_head(i) = bar_d1 : num_out_70(datf12(i * 15 + 5), bar_d1)
            fr_head(2 + i) = bar_d1
        Next i
        If snow_case = 0 Then
            pr_print5(g, pr_font, 11, 9, "ML", 14, fr_head(0), 22, fr_head(2), 30, fr_head(1), 38, fr_head(3))
        Else
            pr_print5(g, pr_font, 11, 9, "MS", 14, fr_head(0), 22, fr_head(2), 30, fr_head(1), 38, fr_head(3))
        End If
        For i = 0 To 1
            ' Parentheses are added only when num_out_22 returned text, so an empty result leaves
            ' the cell blank.
            fr_head(i) = "" : num_out_22(resf1(i, 22), bar_d1) : If bar_d1 <> "" Then fr_head(i) = "(" & bar_d1 & ")"
            fr_head(2 + i) = "" : num_out_22(resf2(i, 22), bar_d1) : If bar_d1 <> "" Then fr_head(2 + i) = "(" & bar_d1 & ")"
        Next i
        pr_print5(g, pr_font, 12, 1, "(検定比)", 15, fr_head(0), 23, fr_head(2), 31, fr_head(1), 39, fr_head(3))
        '
        '短期
        '
        If snow_case = 0 Then
            For i = 0 To 1
                ' NE gives one value per direction from offset 4, printed only at columns 14 and
                ' 30.
                num_out_70(datf11(i * 15 + 4), bar_d1)
                fr_head(i) = bar_d1
            Next i
            pr_print4(g, pr_font, 13, 2, "短期", 9, "NE", 14, fr_head(0), 30, fr_head(1))

            For i = 0 To 1
                num_out_70(datf11(i * 15 + 6), bar_d1)
                fr_head(i) = bar_d1 : num_out_70(datf12(i * 15 + 6), bar_d1)
                fr_head(2 + i) = bar_d1
            Next i
            pr_print5(g, pr_font, 14, 9, "ME", 14, fr_head(0), 22, fr_head(2), 30, fr_head(1), 38, fr_head(3))

            '
            'MS
            '
            For i = 0 To 1
                num_out_70(resf1(i, 4), bar_d1)
                fr_head(i) = bar_d1 : num_out_70(resf2(i, 4), bar_d1)
                fr_head(2 + i) = bar_d1
            Next i
            pr_print5(g, pr_font, 15, 9, "MS", 14, fr_head(0), 22, fr_head(2), 30, fr_head(1), 38, fr_head(3))

            For j = 0 To 1
                For i = 0 To 1
                    ' NS+ and NS- read columns 1 and 2 of resf1 only, one value per direction.
                    num_out_70(resf1(i, j + 1), bar_d1)
                    fr_head(i) = bar_d1
                Next i
                If j = 0 Then
                    bar_d1 = "NS+"
                Else
                    bar_d1 = "NS-"
                End If
                pr_print3(g, pr_font, 16 + j, 9, bar_d1, 14, fr_head(0), 30, fr_head(1))
            Next j

            ' When calc_opt1 is not 1, the ME' row still prints its label but all four value cells
            ' are empty.
            If calc_opt1 = 1 Then
                For i = 0 To 1
                    num_out_70(datf11(i * 15 + 14), bar_d1)
                    fr_head(i) = bar_d1 : num_out_70(datf12(i * 15 + 14), bar_d1)
                    fr_head(2 + i) = bar_d1
                Next i
            Else
                For i = 0 To 3
                    fr_head(i) = ""
                Next i
            End If
            '
            pr_print5(g, pr_font, 18, 9, "ME'", 14, fr_head(0), 22, fr_head(2), 30, fr_head(1), 38, fr_head(3))

            For i = 0 To 1
                ' Here num_out_70 writes straight into the cells, with no bar_d1 step.
                num_out_70(resf1(i, 11), fr_head(i))
                num_out_70(resf2(i, 11), fr_head(2 + i))
            Next i
            pr_print5(g, pr_font, 19, 9, "sMo", 14, fr_head(0), 22, fr_head(2), 30, fr_head(1), 38, fr_head(3))

            For j = 0 To 1
                For i = 0 To 1
                    ' The positive and negative check ratios come from resf columns 23 and 24. The
                    ' second label is padded so the minus sign lines up under the plus.
                    fr_head(i) = "" : num_out_22(resf1(i, 23 + j), bar_d1) : If bar_d1 <> "" Then fr_head(i) = "(" & bar_d1 & ")"
                    fr_head(2 + i) = "" : num_out_22(resf2(i, 23 + j), bar_d1) : If bar_d1 <> "" Then fr_head(2 + i) = "(" & bar_d1 & ")"
                Next i
                If j = 0 Then
                    bar_d1 = "(検定比) +"
                Else
                    bar_d1 = "         -"
                End If
                pr_print5(g, pr_font, 20 + j, 1, bar_d1, 15, fr_head(0), 23, fr_head(2), 31, fr_head(1), 39, fr_head(3))
            Next j
        End If


        '
        'Q
        '
        For i = 0 To 1
            ' Q values use offset 7 for both top and base, and only the label changes with
            ' snow_case.
            num_out_70(datf11(i * 15 + 7), bar_d1)
            fr_head(i) = bar_d1 : num_out_70(datf12(i * 15 + 7), bar_d1)
            fr_head(2 + i) = bar_d1
        Next i
        If snow_case = 0 Then
            pr_print2(g, pr_font, 22, 2, "長期", 9, "QL")
            pr_print4(g, pr_font, 22, 14, fr_head(0), 22, fr_head(2), 30, fr_head(1), 38, fr_head(3))
        Else
            pr_print2(g, pr_font, 22, 2, "短期", 9, "QS")
            pr_print4(g, pr_font, 22, 14, fr_head(0), 22, fr_head(2), 30, fr_head(1), 38, fr_head(3))
        End If

        For i = 0 To 1
            num_out_22(resf1(i, 25), bar_d1) : fr_head(i) = ""
            If bar_d1 <> "" Then fr_head(i) = "(" & bar_d1 & ")"
            num_out_22(resf2(i, 25), bar_d1) : fr_head(2 + i) = ""
            If bar_d1 <> "" Then fr_head(2 + i) = "(" & bar_d1 & ")"
        Next i
        pr_print5(g, pr_font, 23, 1, "(検定比)", 15, fr_head(0), 23, fr_head(2), 31, fr_head(1), 39, fr_head(3))
        '
        '短期
        '
        If snow_case = 0 Then
            For i = 0 To 1
                num_out_70(datf11(i * 15 + 8), bar_d1)
                fr_head(i) = bar_d1
            Next i
            pr_print4(g, pr_font, 24, 2, "短期", 9, "QE", 14, fr_head(0), 30, fr_head(1))
            For i = 0 To 1
                num_out_70(resf1(i, 6), bar_d1)
                fr_head(i) = bar_d1 : num_out_70(resf2(i, 6), bar_d1)
                fr_head(2 + i) = bar_d1
            Next i
            pr_print5(g, pr_font, 25, 2, "sQd", 14, fr_head(0), 22, fr_head(2), 30, fr_head(1), 38, fr_head(3))
            For i = 0 To 1
                num_out_22(resf1(i, 26), bar_d1) : fr_head(i) = ""
                If bar_d1 <> "" Then fr_head(i) = "(" & bar_d1 & ")"
                ' When opt(10) is 1 (printed below as 非埋込み型), the base sQd check-ratio cells are
                ' left blank.
                If opt(10) <> 1 Then
                    num_out_22(resf2(i, 26), bar_d1) : fr_head(2 + i) = ""
                    If bar_d1 <> "" Then fr_head(2 + i) = "(" & bar_d1 & ")"
                Else
                    fr_head(2 + i) = ""
                End If
            Next i
            pr_print5(g, pr_font, 26, 1, "(検定比)", 15, fr_head(0), 23, fr_head(2), 31, fr_head(1), 39, fr_head(3))

            For i = 0 To 1
                num_out_70(resf1(i, 7), bar_d1) : fr_head(i) = bar_d1
                num_out_70(resf2(i, 7), bar_d1) : fr_head(i + 2) = bar_d1
            Next i
            pr_print5(g, pr_font, 27, 2, "rQd", 14, fr_head(0), 22, fr_head(2), 30, fr_head(1), 38, fr_head(3))
            For i = 0 To 1
                num_out_22(resf1(i, 27), bar_d1) : fr_head(i) = ""
                If bar_d1 <> "" Then fr_head(i) = "(" & bar_d1 & ")"
                num_out_22(resf2(i, 27), bar_d1) : fr_head(2 + i) = ""
                If bar_d1 <> "" Then fr_head(2 + i) = "(" & bar_d1 & ")"
            Next i
            pr_print5(g, pr_font, 28, 1, "(検定比)", 15, fr_head(0), 23, fr_head(2), 31, fr_head(1), 39, fr_head(3))

            '柱脚の指定
            pp1 = 1
            fr_head(0) = "柱脚の指定："
            If opt(10) = 0 Then
                fr_head(0) = fr_head(0) & "なし"
                pr_print1(g, pr_font, pp(pp1), 48, fr_head(0))
                pp1 = pp1 + 1

                '--------------------------------------------------------------------
            Else
                If opt(10) = 1 Then
                    fr_head(0) = fr_head(0) & "非埋込み型"
                Else
                    fr_head(0) = fr_head(0) & "埋込み型"
                End If
                pr_print1(g, pr_font, pp(pp1), 48, fr_head(0))

                ' Each pp call moves down one row. The direction header is on row 3 and the four
                ' plate and bolt rows follow on rows 4 to 7.
                pr_print1(g, pr_font, pp(pp1), 65, "X方向 Y方向")

                '  ｜   ﾍﾞｰｽﾌﾟﾚｰﾄの幅      100      100
                '  ｜   ｱﾝｶｰﾎﾞﾙﾄの間隔           420      420
                '  ｜   ｱﾝｶｰﾎﾞﾙﾄの本数              4        4
                '  ｜   ｱﾝｶｰﾎﾞﾙﾄの径      　     20       20

                fr_head(0) = "ﾍﾞｰｽﾌﾟﾚｰﾄの幅 " : num_out_60(10 * datf2(0, 5), fr_head(1))
                num_out_60(10 * datf2(1, 5), fr_head(2))
                pr_print1(g, pr_font, pp(pp1), 50, fr_head(0) & fr_head(1) & fr_head(2))

                fr_head(0) = "ｱﾝｶｰﾎﾞﾙﾄの間隔" : num_out_60(10 * datf2(0, 6), fr_head(1))
                num_out_60(10 * datf2(1, 6), fr_head(2))
                pr_print1(g, pr_font, pp(pp1), 50, fr_head(0) & fr_head(1) & fr_head(2))

                fr_head(0) = "ｱﾝｶｰﾎﾞﾙﾄの本数" : num_out_60(dati2(2) + 0.1, fr_head(1))
                num_out_60(dati2(3) + 0.1, fr_head(2))
                pr_print1(g, pr_font, pp(pp1), 50, fr_head(0) & fr_head(1) & fr_head(2))

                ' opt(11) holds a single bolt diameter, which is printed in both direction
                ' columns.
                fr_head(0) = "ｱﾝｶｰﾎﾞﾙﾄの径  " : num_out_60(opt(11) + 0.1, fr_head(1))
                pr_print1(g, pr_font, pp(pp1), 50, fr_head(0) & fr_head(1) & fr_head(1))

                ' Only the embedded type (opt(10) = 2) adds the column-position, embedment-length
                ' and hoop-spacing rows, which are rows 8 to 10.
                If opt(10) = 2 Then
                    fr_head(0) = "中柱・外柱の別"
                    For i = 0 To 1
                        If dati2(4 + i) = 0 Then
                            fr_head(i + 1) = "  中柱"
                        Else
                            fr_head(i + 1) = "  側柱"
                        End If
                    Next i
                    pr_print1(g, pr_font, pp(pp1), 50, fr_head(0) & fr_head(1) & fr_head(2))

                    fr_head(0) = "埋込み長さ    " : num_out_60(10 * datf11(34), fr_head(1))
                    pr_print1(g, pr_font, pp(pp1), 50, fr_head(0) & fr_head(1))
                    fr_head(0) = "HOOP筋の間隔  " : num_out_60(opt(Sn1max) + 0.1, fr_head(1))
                    pr_print1(g, pr_font, pp(pp1), 50, fr_head(0) & fr_head(1))
                End If

                ' This leaves one blank row before the face-length block.
                pp1 = pp1 + 1
            End If

            For i = 0 To 1
                ' Face length reads offset Sn1max per direction, with top values from datf11 and
                ' base values from datf12.
                num_out_22(datf11(i * 15 + Sn1max), fr_head(i))
                num_out_22(datf12(i * 15 + Sn1max), fr_head(2 + i))
            Next i
            pr_print1(g, pr_font, pp(pp1), 48, "フェイス長")
            pr_print2(g, pr_font, pp(pp1), 50, "X方向", 58, "柱頭：" & fr_head(0))
            pr_print1(g, pr_font, pp(pp1), 58, "柱脚：" & fr_head(2))
            pr_print2(g, pr_font, pp(pp1), 50, "Y方向", 58, "柱頭：" & fr_head(1))
            pr_print1(g, pr_font, pp(pp1), 58, "柱脚：" & fr_head(3))

            For i = 0 To 1
                num_out_22(datf11(i * 15 + 11), fr_head(i))
            Next i
            pr_print1(g, pr_font, pp(pp1), 48, "内のり高さ")
            pr_print2(g, pr_font, pp(pp1), 50, "X方向：" & fr_head(0), 65, "Y方向：" & fr_head(1))

            For i = 0 To 3
                fr_head(i) = ""
            Next i
            For i = 0 To 1
                ' Direction i gets ultimate bending values only when dati11(i*7+3) is 1. With both
                ' flags at +5 and +6 clear, top and base both come from resf column 28, tagged
                ' (柱). Flag +5 alone takes the top from datf11 offset 9, tagged (梁). Flag +6 alone
                ' swaps the base source. With both flags set, the cells stay blank from the
                ' clearing loop above.
                If dati11(i * 7 + 3) = 1 Then
                    If dati11(i * 7 + 5) + dati11(i * 7 + 6) = 0 Then
                        num_out_70(resf1(i, 28), bar_d1) : fr_head(2 * i) = bar_d1 & "(柱)"
                        num_out_70(resf2(i, 28), bar_d1) : fr_head(2 * i + 1) = bar_d1 & "(柱)"

                    Else
                        If dati11(i * 7 + 5) = 1 And dati11(i * 7 + 6) = 0 Then
                            num_out_70(datf11(i * 15 + 9), bar_d1) : fr_head(2 * i) = bar_d1 & "(梁)"
                            num_out_70(resf2(i, 28), bar_d1) : fr_head(2 * i + 1) = bar_d1 & "(柱)"
                        Else
                            If dati11(i * 7 + 5) = 0 And dati11(i * 7 + 6) = 1 Then
                                num_out_70(resf1(i, 28), bar_d1) : fr_head(2 * i) = bar_d1 & "(柱)"
                                num_out_70(datf11(i * 15 + LOAD_IND), bar_d1) : fr_head(2 * i + 1) = bar_d1 & "(梁)"
                            End If
                        End If
                    End If
                End If
            Next i
            ' The extra increment leaves one blank row before each of these two headings.
            pp1 = pp1 + 1 : pr_print1(g, pr_font, pp(pp1), 48, "終局曲げ耐力")
            pr_print2(g, pr_font, pp(pp1), 50, "X方向", 58, "柱頭：" & fr_head(0))
            pr_print1(g, pr_font, pp(pp1), 58, "柱脚：" & fr_head(1))
            pr_print2(g, pr_font, pp(pp1), 50, "Y方向", 58, "柱頭：" & fr_head(2))
            pr_print1(g, pr_font, pp(pp1), 58, "柱脚：" & fr_head(3))

            pp1 = pp1 + 1 : pr_print1(g, pr_font, pp(pp1), 48, "地震時応力割増率")
            ' The seismic amplification factors are one value per direction, datf11(40) for X and
            ' datf11(41) for Y.
            num_out_22(datf11(40), fr_head(0)) : num_out_22(datf11(41), fr_head(1))
            pr_print2(g, pr_font, pp(pp1), 50, "X方向：" & fr_head(0), 65, "Y方向：" & fr_head(1))

        End If

        ' The outer frame starts one line down and stops one line short of pr_yw, matching the
        ' vertical rules below.
        pr_box(g, 0, line_h, pr_xw * chrx, (pr_yw - 1) * line_h, 1)
        ' These full-width rules at rows 6, 8, 10, 13, 22 and 24 separate the label groups of the
        ' left table, which ends at column 47.
        pr_line(g, 0, 6 * line_h, 47 * chrx, 6 * line_h, 0, 1)
        pr_line(g, 0, 8 * line_h, 47 * chrx, 8 * line_h, 0, 1)
        pr_line(g, 0, 10 * line_h, 47 * chrx, 10 * line_h, 0, 1)
        pr_line(g, 0, 13 * line_h, 47 * chrx, 13 * line_h, 0, 1)
        pr_line(g, 0, 22 * line_h, 47 * chrx, 22 * line_h, 0, 1)
        pr_line(g, 0, 24 * line_h, 47 * chrx, 24 * line_h, 0, 1)

        ' These rules start at column 15, so they divide only the value area and leave the left
        ' labels spanning two rows.
        pr_line(g, 15 * chrx, 4 * line_h, 47 * chrx, 4 * line_h, 0, 1)
        pr_line(g, 15 * chrx, 5 * line_h, 47 * chrx, 5 * line_h, 0, 1)
        pr_line(g, 15 * chrx, 7 * line_h, 47 * chrx, 7 * line_h, 0, 1)
        pr_line(g, 15 * chrx, 9 * line_h, 47 * chrx, 9 * line_h, 0, 1)
        ' The vertical rules fall at 47 (the right-hand block edge), 15 (labels against values),
        ' 31 (X against Y) and 23 and 39 (top against base).
        pr_line(g, 47 * chrx, line_h, 47 * chrx, (pr_yw - 1) * line_h, 0, 1)
        pr_line(g, 15 * chrx, line_h, 15 * chrx, (pr_yw - 1) * line_h, 0, 1)
        pr_line(g, 31 * chrx, 4 * line_h, 31 * chrx, (pr_yw - 1) * line_h, 0, 1)
        pr_line(g, 23 * chrx, 5 * line_h, 23 * chrx, (pr_yw - 1) * line_h, 0, 1)
        pr_line(g, 39 * chrx, 5 * line_h, 39 * chrx, (pr_yw - 1) * line_h, 0, 1)
        pr_font.Dispose()


    End Sub
    ''' <summary>
    ''' Takes the counter ByRef, so each call advances the caller's row and returns the new value.
    ''' Calling it twice in one statement would skip a row.
    ''' </summary>
    Private Function pp(ByRef k As Single) As Single
        k = k + 1
        pp = k
    End Function
#End Region

End Class
