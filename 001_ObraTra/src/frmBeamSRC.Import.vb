' Imports beam data from the text file FilExp, opened as channel 2, and returns how many beams
' were stored. The header lines come first: a title line, two version rows and two shape lines.
' After them, each block of seven lines describes one beam; it is parsed into the arrays datf1,
' datf2, dati1, dati2 and opt plus three names, and handed to beam_170. beam_170 runs beam_150
' and, when that succeeds, writes a fixed-layout record to channel 1, which beam_ref reads back in
' the same field order. memb_index and err_index are shared form-level state that travel with each
' record.
Option Strict Off
Option Explicit On

Partial Public Class frmBeamSRC
    Inherits System.Windows.Forms.Form
    '入力データのインポート
    'data config

    Public Function import_data() As Integer
        Dim n, i, j, m, IntDat, a, b As Integer
        Dim line1, s2, s3, s6 As String
        Dim count As Integer

        ' These arrays are filled once here, and each beam block overwrites only some entries, so
        ' any value a block does not set carries over from the defaults or from the previous beam.
        Dim datf1(Dn1max) As Single, datf2(2, 7) As Single
        Dim dati1(17) As Integer, dati2(8) As Integer
        Dim opt(OptMax) As Integer

        Dim rslt As Integer

        Dim resf(4, Rn) As Single
        Dim ud(4) As Integer
        Dim kei_mat(Dn1) As Integer

        Dim title, l_name, r_name As String
        Dim dumi1, dumi2 As Integer

        Dim strfy(), strno1(), strno2() As Integer
        Dim dumf1(), dumf2(), dumf3(), dumf4() As Single

        ReDim dumf1(18), dumf2(18), dumf3(18), dumf4(18)

        ReDim strfy(1), strno1(1), strno2(1)

        For i = 0 To Dn1max
            datf1(i) = 0.0#
        Next i

        datf1(31) = 4.0#

        datf1(32) = 2.0#
        datf1(33) = 1.0#
        datf1(34) = 1.0#
        datf1(35) = 1.0#
        datf1(36) = 2.0#

        For i = 0 To 2
            For j = 0 To 7
                datf2(i, j) = 0.0#
            Next j
        Next i

        For i = 0 To 17
            dati1(i) = 0
        Next i

        For i = 0 To 8
            dati2(i) = 0
        Next i

        For i = 0 To OptMax
            opt(i) = 0
        Next i
        ' opt(8) is preset to 1 and is not touched again by the reader, so every stored record
        ' keeps that value unless beam_150 changes it.
        opt(8) = 1

        For i = 0 To 4
            For j = 0 To Rn
                resf(i, j) = 0.0#
            Next j
        Next i

        FileOpen(2, FilExp, OpenMode.Input)
        Try
        'タイトル
        line1 = LineInput(2)

        s2 = LineInput(2)
        s3 = LineInput(2)
        ' The title line is passed to get_kei_mat, whose result is reused unchanged for every
        ' beam.
        Call get_kei_mat(line1, kei_mat)

        'バージョン情報

        Call txt_to_val(s2, dumf1, n, 2)

        ' With Option Strict Off, assigning a Single to an Integer rounds to the nearest whole
        ' number; the 0.1 is added first, so a stored 1.9999 becomes 2.0999 and rounds to 2. Slot
        ' 0 of strno1, strno2 and strfy comes from the first version row, and slot 1 from the
        ' second.
        strno1(0) = dumf1(0) + 0.1
        strno2(0) = dumf1(1) + 0.1
        strfy(0) = dumf1(2) + 0.1

        Call txt_to_val(s3, dumf1, n, 2)

        strno1(1) = dumf1(0) + 0.1
        strno2(1) = dumf1(1) + 0.1
        strfy(1) = dumf1(2) + 0.1

        '記憶形状
        line1 = LineInput(2)

        Call txt_to_val(line1, dumf1, n, 1)

        s2 = LineInput(2)
        Call txt_to_val(s2, dumf2, n, 5)
        opt(4) = dumf1(0) + 0.1
        opt(5) = dumf1(1) + 0.1

        ' The shape-line values are kept in a and b, because each beam may overwrite opt(4) and
        ' opt(5) and they are restored from here at the start of each block.
        a = opt(4)
        b = opt(5)

        datf1(33) = 1.0#

        datf1(34) = dumf2(1)
        datf1(35) = dumf2(2)

        opt(6) = dumf2(3) + 0.1
        opt(7) = dumf2(4) + 0.1

        opt(20) = dumf2(5) + 0.1

        ' import stays 1 while blocks are being read, and the Finally clause sets it back to 0
        ' even if reading throws.
        import = 1
        count = 0

        Do Until EOF(2)

            line1 = LineInput(2)

            n = 0
            r_name = "" : l_name = "" : title = "" '初期化

            ' The name line is split on spaces: the first token becomes title and the second
            ' becomes l_name. Once two tokens have been taken, the rest of the line becomes
            ' r_name. The loop stops early when get_sub_string reports m <= 0.
            Do
                Call get_sub_string(line1, " ", s2, s3, m)
                If m <= 0 Then Exit Do
                If n = 0 Then
                    title = s2
                ElseIf n = 1 Then
                    l_name = s2    '左柱
                Else
                    Exit Do
                End If
                n = n + 1
                line1 = s3
                If n = 2 Then r_name = line1

            Loop

            line1 = LineInput(2)

            Call txt_to_val(line1, dumf1, n, 6)
            For i = 0 To 4
                memb_index(i) = dumf1(i) + 0.1
            Next i

            ' IntDat is memb_index(1) and later chooses which version row (strno1, strno2, strfy)
            ' applies to this beam.
            IntDat = memb_index(1)

            opt(14) = dumf1(5) + 0.1
            If opt(14) > 1 Then opt(14) = 1

            opt(19) = dumf1(6) + 0.1

            line1 = LineInput(2)
            Call txt_to_val(line1, dumf1, n, 16)

            ' The same two values are copied into the three groups of ten, at datf1(0)/(1),
            ' (10)/(11) and (20)/(21).
            For i = 0 To 2
                datf1(i * 10) = dumf1(0)
                datf1(i * 10 + 1) = dumf1(1)
            Next i
            opt(12) = dumf1(2) + 0.1
            opt(13) = dumf1(3) + 0.1

            n = 4

            ' For each group i, dumf1(4..9) are consumed in order, and each packed number is split
            ' into a quotient and a remainder of 100. For example, 1203 gives 12 and 3 in
            ' dati1(6i+2j) and dati1(6i+2j+1). dati1(4+6i) and dati1(5+6i) come from dumf1(Dn1+i)
            ' split by 1000, so 25040 gives 25 and 40.
            For i = 0 To 2
                For j = 0 To 1

                    m = dumf1(n)
                    dati1(6 * i + 2 * j) = m \ 100
                    dati1(6 * i + 2 * j + 1) = m Mod 100
                    n = n + 1

                Next j

                m = dumf1(Dn1 + i)
                dati1(4 + 6 * i) = m \ 1000
                dati1(5 + 6 * i) = m Mod 1000

            Next i

            ' When the kind is 2, the flags (0,1) leave dati1 as read, and (0,0) copies
            ' dati1(0..5) over dati1(12..17). The flags (1,1) copy in the other direction, and any
            ' other pair swaps the two six-entry halves. When the kind is 3, only (1,0) skips, and
            ' every other pair swaps the halves.
            If Int(dumf1(14) + 0.1) = 2 Then
                dumi1 = dumf1(15) + 0.1
                dumi2 = dumf1(16) + 0.1

                If dumi1 = 0 And dumi2 = 1 Then GoTo skip1

                If dumi1 = 0 And dumi2 = 0 Then

                    For i = 0 To 5
                        dati1(12 + i) = dati1(i)
                    Next i

                ElseIf dumi1 = 1 And dumi2 = 1 Then

                    For i = 0 To 5
                        dati1(i) = dati1(12 + i)
                    Next i

                Else

                    For i = 0 To 5
                        n = dati1(i)
                        dati1(i) = dati1(12 + i)
                        dati1(12 + i) = n
                    Next i

                End If

            ElseIf Int(dumf1(14) + 0.1) = 3 Then

                dumi1 = dumf1(15) + 0.1
                dumi2 = dumf1(16) + 0.1

                If dumi1 = 1 And dumi2 = 0 Then GoTo skip1

                For i = 0 To 5
                    n = dati1(i)
                    dati1(i) = dati1(12 + i)
                    dati1(12 + i) = n
                Next i

            End If

skip1:

            line1 = LineInput(2)
            Call txt_to_val(line1, dumf1, n, 18)

            For i = 0 To 2
                dati2(i) = 4
            Next i
            For j = 0 To 4
                datf2(0, j) = dumf1(j)
                datf2(2, j) = dumf1(j)
                datf2(1, j) = dumf1(5 + j)
            Next j

            datf1(9) = dumf1(Dn1)
            datf1(Dn1maxOld) = dumf1(11)

            ' The header values are restored first, then overridden by a positive per-beam entry
            ' minus one. For example, 3.0 becomes 3.1, then 3, then opt(4) = 2.
            opt(4) = a
            opt(5) = b

            If dumf1(12) > 0.1 Then
                opt(4) = dumf1(12) + 0.1
                opt(4) = opt(4) - 1
            End If

            If dumf1(13) > 0.1 Then
                opt(5) = dumf1(13) + 0.1
                opt(5) = opt(5) - 1
            End If

            opt(3) = dumf1(14) + 0.1
            opt(18) = dumf1(15) + 0.1

            opt(21) = dumf1(16) + 0.1
            opt(22) = dumf1(17) + 0.1

            opt(OptMax) = dumf1(18) + 0.1

            s2 = LineInput(2)
            Call txt_to_val(s2, dumf2, n, 13)

            s3 = LineInput(2)
            s6 = LineInput(2)

            Call txt_to_val(s3, dumf3, n, Dn1)
            Call txt_to_val(s6, dumf4, n, 9)

            ' When snow_case is positive, the first five values of the fourth line replace those
            ' of the third line, and entries 5 to 9 of the third line are zeroed.
            If snow_case > 0 Then
                For i = 0 To 4
                    dumf3(i) = dumf4(i)
                Next i
                For i = 5 To 9
                    dumf3(i) = 0.0#
                Next i
            End If

            ' Only the first seven values are divided by 100, so 250 becomes 2.5. datf1(37) and
            ' datf1(38) are the first of these values minus the pairs 3–4 and 1–2.
            For i = 0 To 6
                dumf2(i) = dumf2(i) / 100.0#
            Next i
            datf1(7) = dumf2(0)
            datf1(37) = dumf2(0) - dumf2(3) - dumf2(4)
            datf1(38) = dumf2(0) - dumf2(1) - dumf2(2)

            ' strno1 for this beam selects which scaled pair (1–2, 3–4 or 5–6) goes into datf1(8)
            ' and datf1(Rn). Any other value stores zeros.
            If strno1(IntDat) = 1 Then

                datf1(8) = dumf2(1)
                datf1(Rn) = dumf2(2)

            ElseIf strno1(IntDat) = 2 Then

                datf1(8) = dumf2(3)
                datf1(Rn) = dumf2(4)

            ElseIf strno1(IntDat) = 3 Then

                datf1(8) = dumf2(5)
                datf1(Rn) = dumf2(6)

            Else

                datf1(8) = 0.0#
                datf1(Rn) = 0.0#

            End If

            datf1(30) = dumf2(7)
            datf1(31) = dumf2(9)
            datf1(39) = dumf2(8)

            opt(11) = strfy(IntDat)
            opt(17) = strno2(IntDat)
            opt(2) = dumf2(Dn1) + 0.1
            opt(15) = dumf2(11) + 0.1
            opt(16) = dumf2(12) + 0.1

            datf1(47) = dumf2(13)
            ' datf1(47) is held to at least 1 and then multiplies the absolute values placed in
            ' datf1(4), (14), (24) and (6).
            If datf1(47) < 1 Then datf1(47) = 1

            datf1(3) = -dumf3(0)
            datf1(13) = dumf3(1)
            datf1(OptMax) = dumf3(2)
            'yield axial force

            datf1(4) = datf1(47) * Math.Abs(dumf3(5))
            datf1(14) = datf1(47) * Math.Abs(dumf3(6))
            datf1(24) = datf1(47) * Math.Abs(dumf3(7))
            'yield moment
            datf1(5) = Math.Abs(dumf3(3))
            datf1(25) = Math.Abs(dumf3(4))

            datf1(6) = datf1(47) * Math.Abs(dumf3(8))

            datf1(48) = dumf3(Dn1)

            If opt(19) > 0 Then
                datf1(42) = -dumf4(5) : datf1(43) = dumf4(6) : datf1(44) = dumf4(7)
                datf1(45) = Math.Abs(dumf4(8)) : datf1(46) = Math.Abs(dumf4(9))
            End If

            count = count + 1

            'read finish

            rslt = beam_170(datf1, datf2, dati1, dati2, resf, opt, ud, title, l_name, r_name, kei_mat, count)
            ' When beam_170 rejects a beam, count is decremented. The next accepted beam then
            ' takes the same record number, so stored records stay contiguous and the return value
            ' counts only written beams.
            If rslt = 0 Then count = count - 1

        Loop

        Finally
        FileClose(2)
        import = 0
        End Try

        import_data = count

    End Function
    Public Function beam_170(ByVal datf1() As Single, ByVal datf2(,) As Single, ByVal dati1() As Integer, ByVal dati2() As Integer, ByVal resf(,) As Single, ByVal opt() As Integer, ByVal ud() As Integer, ByVal title As String, ByVal l_name As String, ByVal r_name As String, ByVal kei_mat() As Integer, ByVal n As Integer) As Integer

        Dim i, j As Integer
        Dim irec As Integer
        Dim dum1 As Short
        Dim rslt As Integer

        ' The record is written only when beam_150 returns nonzero; otherwise 0 is returned and
        ' channel 1 is not written.
        rslt = beam_150(datf1, datf2, dati1, dati2, resf, opt, ud, kei_mat)

        If rslt = 0 Then
            beam_170 = 0
        Else
            ' With mode 0, the record position follows n directly, so n = 3 starts at 2 * datsize
            ' + 1. In any other mode, ng_index(n) replaces n.
            If mode = 0 Then
                irec = (n - 1) * datsize + 1
            Else
                irec = (ng_index(n) - 1) * datsize + 1
            End If

            Call title_fil(title, 0, irec)

            ' Integer fields are narrowed to Short before FilePut, so each takes two bytes.
            ' FilePut without a record number continues at the current file position, so field
            ' order alone defines the layout.
            For i = 0 To 4
                dum1 = memb_index(i)
                FilePut(1, dum1)
            Next i

            For i = 0 To 9
                dum1 = err_index(i)
                FilePut(1, dum1)
            Next i

            For i = 0 To Dn1max
                FilePut(1, datf1(i))
            Next i

            For i = 0 To 2
                For j = 0 To 7
                    FilePut(1, datf2(i, j))
                Next j
            Next i

            For i = 0 To 4
                For j = 0 To Rn
                    FilePut(1, resf(i, j))
                Next j
            Next i

            For i = 0 To 17
                dum1 = dati1(i)
                FilePut(1, dum1)
            Next i

            For i = 0 To 8
                dum1 = dati2(i)
                FilePut(1, dum1)
            Next i

            ' opt(0..19) are written here, but opt(20..OptMax) are written only after kei_mat and
            ' the two names. beam_ref reads them in this same split order.
            For i = 0 To 19
                dum1 = opt(i)
                FilePut(1, dum1)
            Next i

            For i = 0 To 4
                dum1 = ud(i)
                FilePut(1, dum1)
            Next i

            For i = 0 To Dn1
                dum1 = kei_mat(i)
                FilePut(1, dum1)
            Next i

            Call name_fil(l_name, 0)
            Call name_fil(r_name, 0)

            For i = 20 To OptMax
                dum1 = opt(i)
                FilePut(1, dum1)
            Next i

            beam_170 = 1
        End If

    End Function
    Public Function beam_ref(ByRef datf1() As Single, ByRef datf2(,) As Single, ByRef dati1() As Integer, ByRef dati2() As Integer, ByRef resf(,) As Single, ByRef opt() As Integer, ByRef ud() As Integer, ByRef [title] As String, ByRef l_name As String, ByRef r_name As String, ByRef kei_mat() As Integer, ByVal n As Integer, Optional ByVal nPrn As Integer = 0) As Integer

        Dim i, j As Integer
        Dim irec As Integer
        Dim dum1 As Short

        ' nPrn = 1 forces the plain n-based position even when mode is not 0. Otherwise the
        ' position is computed as in beam_170, so the same n locates the record that was written.
        If mode = 0 Or nPrn = 1 Then
            irec = (n - 1) * datsize + 1
        Else
            irec = (ng_index(n) - 1) * datsize + 1
        End If

        Call title_fil([title], 1, irec)

        ' Reading overwrites the shared memb_index and err_index with the stored values, as well
        ' as the ByRef arrays passed in.
        For i = 0 To 4
            FileGet(1, dum1)
            memb_index(i) = dum1
        Next i

        For i = 0 To 9
            FileGet(1, dum1)
            err_index(i) = dum1
        Next i

        For i = 0 To Dn1max
            FileGet(1, datf1(i))
        Next i

        For i = 0 To 2
            For j = 0 To 7
                FileGet(1, datf2(i, j))
            Next j
        Next i

        For i = 0 To 4
            For j = 0 To Rn
                FileGet(1, resf(i, j))
            Next j
        Next i

        For i = 0 To 17
            FileGet(1, dum1)
            dati1(i) = dum1
        Next i

        For i = 0 To 8
            FileGet(1, dum1)
            dati2(i) = dum1
        Next i

        For i = 0 To 19
            FileGet(1, dum1)
            opt(i) = dum1
        Next i

        For i = 0 To 4
            FileGet(1, dum1)
            ud(i) = dum1
        Next i

        For i = 0 To Dn1
            FileGet(1, dum1)
            kei_mat(i) = dum1
        Next i

        Call name_fil(l_name, 1)
        Call name_fil(r_name, 1)

        For i = 20 To OptMax
            FileGet(1, dum1)
            opt(i) = dum1
        Next i

        ' The function returns 1 on every path, so a caller cannot learn from the return value
        ' whether the record held data.
        beam_ref = 1

    End Function

End Class
