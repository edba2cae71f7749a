' Converts a text export of beam records into fixed-layout binary records and reads such records
' back. import_data parses text file number 2, two header lines and then six lines per record,
' into float, integer and option arrays. It hands each record to beam_170, which runs beam_150
' and, only on success, writes the arrays to file number 1 at the slot for the record number.
' beam_ref reads a slot back with the same order and widths, so the two must change together.
' memb_index is filled by import_data and, with err_index, written by beam_170 and refilled by
' beam_ref.
Option Strict Off
Option Explicit On

Partial Public Class frmBeamWRC
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Maps a position in the parsed record lines to a slot in datf; import_data uses entries 0 to
    ''' 15.
    ''' </summary>
    Dim datf_ind() As Integer
    Dim import As Integer
    Dim memb_index() As Integer
    Dim err_index() As Integer

    ''' <summary>
    ''' Dnmax, Snmax and Rnmax are upper bounds, so the arrays hold 45, 25 and 90 elements; Dn
    ''' serves both as a count (0 to Dn - 1) and as kei_mat's upper bound (11 elements).
    ''' </summary>
    Const MAX_RESF As Integer = 31
    Const Dn As Integer = 10
    Const Dnmax As Integer = 44
    Const Snmax As Integer = 24
    Const Rnmax As Integer = 89

    Dim datf() As Single
    Dim dati() As Integer
    Dim resf() As Single
    Dim opt() As Integer
    Dim ud() As Integer
    Dim title As String
    Dim kei_mat() As Integer

    ''' <summary>
    ''' Reads the export: two header lines, then six lines per record. Returns the number of records
    ''' saved; one that fails the check is left out. EOF is tested only before each record, so the
    ''' file must hold complete six-line groups.
    ''' </summary>
    Function import_data() As Integer

        Dim j3, nd, i, k As Integer
        ' These locals shadow the same-named fields, so parsed values reach only beam_170 and the
        ' fields stay untouched.
        Dim datf(Dnmax) As Single
        Dim dati(Snmax) As Integer
        Dim resf(Rnmax) As Single
        Dim ud(2) As Integer
        Dim title As String
        Dim kei_mat(Dn) As Integer
        Dim title_mat As String
        Dim title_tmp As String
        Dim line1, line2, line3, line4 As String
        Dim opt(Dn - 1) As Integer
        Dim sum As Integer
        Dim sum_cw, dcr_cw1, dcr_cw2 As Single
        Dim ret As Integer
        Dim tmp_dnan(1) As Integer
        Dim ud_tmp(1) As Integer

        Dim dat_tmp5(16) As Single
        Dim dat_tmp6(16) As Single
        Dim dat_tmp7(16) As Single
        Dim dat_tmp9(16) As Single

        For i = 0 To Dnmax
            datf(i) = 0.0
        Next i

        datf(31) = 4.0
        datf(32) = 1
        datf(33) = 1

        ' Indices 4, 10 and 16 start at 2; every other entry starts at 0.
        For i = 0 To Snmax
            If i <= 17 Then
                If (i Mod 6 = 4) Then
                    dati(i) = 2
                Else
                    dati(i) = 0
                End If
            Else
                dati(i) = 0
            End If
        Next i

        dati(18) = 4

        For i = 0 To Rnmax
            resf(i) = 0.0
        Next i

        For i = 0 To 9
            opt(i) = 0
        Next i

        ' opt holds Integers, so 100.0 is stored as 100.
        opt(1) = 100.0
        opt(2) = 200.0
        opt(3) = 1
        opt(4) = 0

        FileOpen(2, FilExp, OpenMode.Input)
        Try

        ' The first header line feeds kei_mat; the second supplies values shared by every record.
        line1 = LineInput(2)
        line2 = LineInput(2)

        Call get_kei_mat(line1, kei_mat)
        ret = 0

        Call txt_to_val(line2, dat_tmp5, ret, 4)

        ' Assigning a Single to an Integer rounds to nearest with ties to even; adding 0.1 first
        ' makes an exact half round up, e.g. 2.5 becomes 3, not 2.
        tmp_dnan(0) = dat_tmp5(0) + 0.1
        ud_tmp(0) = dat_tmp5(1) + 0.1
        dcr_cw1 = dat_tmp5(2)
        dcr_cw2 = dat_tmp5(3)

        sum_cw = dat_tmp5(4)
        import = 1

        nd = 0

        ' Each pass reads one title line, one index line and four data lines.
        Do While Not EOF(2)

            line1 = LineInput(2)
            ret = 0
            title_mat = line1
            title = ""
            title_tmp = ""
            line1 = LineInput(2)

            Call txt_to_val(line1, dat_tmp5, ret, 7)

            For i = 0 To 5
                memb_index(i) = dat_tmp5(i) + 0.1
            Next i

            k = memb_index(1)

            opt(7) = dat_tmp5(6) + 0.1
            ' Caps opt(7) at 1; zero and negative values pass through.
            If (opt(7) > 1) Then
                opt(7) = 1
            End If
            opt(9) = dat_tmp5(7) + 0.1

            line1 = LineInput(2)
            line2 = LineInput(2)
            line3 = LineInput(2)
            line4 = LineInput(2)

            Call txt_to_val(line1, dat_tmp5, ret, 16)
            Call txt_to_val(line2, dat_tmp6, ret, 13)
            Call txt_to_val(line3, dat_tmp7, ret, Dn)
            Call txt_to_val(line4, dat_tmp9, ret, 9)

            ' Alternates between the first two values: datf_ind entries 0, 2 and 4 get
            ' dat_tmp5(0), entries 1, 3 and 5 get dat_tmp5(1).
            For i = 0 To 5

                datf(datf_ind(i)) = dat_tmp5(i Mod 2)
            Next i

            dati(18) = dat_tmp5(2) + 0.1
            dati(19) = dat_tmp5(3) + 0.1

            ' ret now indexes dat_tmp5 from 4 to 9; each value splits by hundreds, e.g. 1203 gives
            ' 12 and 3.
            ret = 4
            For i = 0 To 2
                For j3 = 0 To 1
                    k = dat_tmp5(ret)
                    dati(6 * i + 2 * j3) = k \ 100
                    dati(6 * i + 2 * j3 + 1) = k Mod 100
                    ret = ret + 1
                Next j3
                ' Values 10 to 12 split by thousands, e.g. 25040 gives 25 and 40.
                k = dat_tmp5(10 + i)
                dati(4 + 6 * i) = k \ 1000
                dati(5 + 6 * i) = k Mod 1000
            Next i

            ' Only the first seven values are scaled; e.g. 600, 25 and 25 become 0.6, 0.025 and
            ' 0.025, so datf(34) is 0.55. Entries 7 to 12 are used as read.
            For i = 0 To 6
                dat_tmp6(i) = dat_tmp6(i) / 1000
            Next i

            datf(datf_ind(15)) = dat_tmp6(0)
            datf(34) = dat_tmp6(0) - dat_tmp6(1) - dat_tmp6(2)
            datf(37) = dat_tmp6(0) - dat_tmp6(3) - dat_tmp6(4)
            datf(30) = dat_tmp6(7)
            ' A value below 0.1 selects dat_tmp6(9); otherwise it is scaled by a tenth, e.g. 35
            ' gives 3.5.
            If (dat_tmp5(13) < 0.1) Then
                datf(31) = dat_tmp6(9)
            Else
                datf(31) = 0.1 * dat_tmp5(13)
            End If
            datf(32) = dcr_cw1
            datf(33) = dcr_cw2
            datf(36) = sum_cw

            opt(1) = 100.0
            opt(2) = 200.0
            opt(0) = ud_tmp(0) + 1
            opt(6) = dat_tmp6(10) + 0.1

            dati(22) = dat_tmp6(11) + 0.1
            dati(23) = dat_tmp6(12) + 0.1
            dati(24) = dat_tmp6(8) + 0.1

            ' The first value has its sign flipped; later ones are stored as magnitudes, taken in
            ' the order 5, 6, 7, 3, 4, 8.
            datf(datf_ind(6)) = -dat_tmp7(0)
            datf(datf_ind(7)) = dat_tmp7(1)
            datf(datf_ind(8)) = dat_tmp7(2)
            datf(datf_ind(9)) = Math.Abs(dat_tmp7(5))
            datf(datf_ind(10)) = Math.Abs(dat_tmp7(6))
            datf(datf_ind(11)) = Math.Abs(dat_tmp7(7))
            datf(datf_ind(12)) = Math.Abs(dat_tmp7(3))
            datf(datf_ind(13)) = Math.Abs(dat_tmp7(4))
            datf(datf_ind(14)) = Math.Abs(dat_tmp7(8))

            datf(43) = dat_tmp7(10)

            ' When opt(9) is not positive, datf(38) to datf(42) keep the previous record's values.
            If (opt(9) > 0) Then
                datf(38) = -dat_tmp9(0)
                datf(39) = dat_tmp9(1)
                datf(40) = dat_tmp9(2)
                datf(41) = Math.Abs(dat_tmp9(3))
                datf(42) = Math.Abs(dat_tmp9(4))
            End If

            ' Uses the signed values 3 and 4, unlike the magnitudes stored for them above.
            datf(35) = dat_tmp7(3) + dat_tmp7(4)
            ' Counted before the call, so record numbers start at 1; a record that fails the check
            ' is not counted, and the next one takes its place.
            nd = nd + 1
            sum = beam_170(datf, dati, resf, opt, ud, title_mat, kei_mat, nd)
            If sum = 0 Then nd = nd - 1
        Loop
        Finally
        ' Runs even when a read throws, so the file is closed and import returns to 0; the
        ' exception then propagates and no count is returned.
        FileClose(2)

        import = 0
        End Try
        import_data = nd

    End Function

    ''' <summary>
    ''' Runs beam_150 on one record and, if it passes, writes all arrays to file number 1 at the
    ''' slot for record n; returns 1 when written and 0 otherwise.
    ''' </summary>
    Private Function beam_170(ByVal datf() As Single, ByVal dati() As Integer, ByVal resf() As Single, ByVal opt() As Integer, ByVal ud() As Integer, ByVal title As String, ByVal kei_mat() As Integer, ByVal n As Integer) As Integer

        Dim rcd As Integer
        Dim dummy As Byte
        Dim i3 As Integer
        Dim ret As Integer

        dummy = 0
        ret = beam_150(datf, dati, resf, opt, ud, kei_mat)

        ' On failure nothing is written, so the slot keeps its earlier contents.
        If ret = False Then
            beam_170 = 0
            Exit Function
        End If

        ' Slots are 1-based; with mode 0, record 3 starts at 2 * datsize + 1, otherwise
        ' ng_index(n) chooses the slot.
        If (mode = 0) Then
            rcd = (n - 1) * datsize + 1
        Else
            rcd = (ng_index(n) - 1) * datsize + 1
        End If

        Call title_fil_w(title, 0, rcd)

        ' Integers are narrowed to 2-byte Shorts; a value outside the Short range throws
        ' OverflowException here.
        For i3 = 0 To 5
            Dim ii As Short
            ii = memb_index(i3)
            FilePut(1, ii)
        Next i3


        'err_index
        For i3 = 0 To Dn - 1

            Dim ii As Short
            ii = err_index(i3)
            FilePut(1, ii)
        Next i3

        ' Singles are written as 4 bytes each, in array order.
        For i3 = 0 To Rnmax

            FilePut(1, resf(i3))
        Next i3

        For i3 = 0 To Dnmax

            FilePut(1, datf(i3))
        Next i3

        For i3 = 0 To Snmax

            Dim ii As Short
            ii = dati(i3)
            FilePut(1, ii)
        Next i3


        For i3 = 0 To Dn - 1
            Dim ii As Short
            ii = opt(i3)
            FilePut(1, ii)
        Next i3

        For i3 = 0 To 2
            Dim ii As Short
            ii = ud(i3)
            FilePut(1, ii)
        Next i3

        For i3 = 0 To Dn
            Dim ii As Short
            ii = kei_mat(i3)
            FilePut(1, ii)
        Next i3

        'ダミーレコード
        For i3 = 1 To 8
            ' Eight padding bytes close the record; beam_ref reads the same eight.
            FilePut(1, dummy)
        Next i3

        beam_170 = 1

    End Function

    ''' <summary>
    ''' Reads record n back into the ByRef arrays in exactly the order and widths beam_170 writes
    ''' them, widening each Short to Integer.
    ''' </summary>
    Private Function beam_ref(ByRef datf() As Single, ByRef dati() As Integer, ByRef resf() As Single, ByRef opt() As Integer, ByRef ud() As Integer, ByRef title As String, ByRef kei_mat() As Integer, ByVal n As Integer, Optional ByVal nPrn As Integer = 0) As Integer

        Dim rcd As Integer
        Dim dummy As Byte
        Dim i3 As Integer

        ' nPrn = 1 forces direct numbering even when mode is not 0.
        If (mode = 0 Or nPrn = 1) Then
            rcd = (n - 1) * datsize + 1
        Else
            rcd = (ng_index(n) - 1) * datsize + 1
        End If

        ' Passes 1 here where beam_170 passes 0.
        Call title_fil_w(title, 1, rcd)

        For i3 = 0 To 5
            Dim ii As Short
            FileGet(1, ii)
            memb_index(i3) = CInt(ii)
        Next i3

        For i3 = 0 To Dn - 1
            Dim ii As Short
            FileGet(1, ii)
            err_index(i3) = CInt(ii)
        Next i3

        For i3 = 0 To Rnmax
            FileGet(1, resf(i3))
        Next i3

        For i3 = 0 To Dnmax
            FileGet(1, datf(i3))
        Next i3

        For i3 = 0 To Snmax
            Dim ii As Short
            FileGet(1, ii)
            dati(i3) = CInt(ii)
        Next i3

        For i3 = 0 To Dn - 1
            Dim ii As Short
            FileGet(1, ii)
            opt(i3) = CInt(ii)
        Next i3

        For i3 = 0 To 2
            Dim ii As Short
            FileGet(1, ii)
            ud(i3) = CInt(ii)
        Next i3

        For i3 = 0 To Dn
            Dim ii As Short
            FileGet(1, ii)
            kei_mat(i3) = CInt(ii)
        Next i3

        'ダミーレコード
        For i3 = 1 To 8
            ' Consumes the padding so the file position ends past the whole record.
            FileGet(1, dummy)
        Next i3

        beam_ref = 1

    End Function

End Class
