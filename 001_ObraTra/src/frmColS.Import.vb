' Imports column design records from a text export file, checks each one and stores the accepted
' records in a binary file, and can read a stored record back. import_data parses a two-line
' header, then loops over record blocks, fills the datf1/datf2/dati/opt arrays and passes them to
' col_170. col_170 runs the two-member check in col_150 and writes the arrays at a computed slot
' only when that check passes. col_ref reads a slot back in the same field order, so the write and
' read layouts must stay in step. File number 2 is the text input; file number 1 is the binary
' store, which these methods expect to be open already.
Option Strict Off
Option Explicit On
Partial Public Class frmColS
	Inherits System.Windows.Forms.Form
	
	
	
	' --------------------------------------------------------------------
	'   For Column 170602
	'
	'   datf1               float data
	'   datf2               more float data
	'   dati                integer data
	'   opt                 input&output option data
	'   resf1               results float data
	'   resf2               more float data
	'   resi                results in integer
	'
	
	' --------------------------------------------------------------------
	'       Import Data of Column
	'====================================================================
	Public Function import_data() As Integer
        Dim st As String
        Dim i As Integer
        Dim nval As Integer

        ' <<< set arrays for input >>>
        Dim datf1(Dn) As Single
        Dim datf2(7) As Single
        Dim dati(Sn) As Integer
        Dim opt(4) As Integer
        Dim resf1(Rn) As Single
        Dim resf2(Rn) As Single
        Dim resi(1) As Integer

        ' Parse buffers hold 18 entries each (indices 0 to 17). The two *_tmp buffers hold the
        ' second line of each load pair, which is used for the snow case and for fields 31 to 37.
        Dim DF(17) As Single
        Dim DF2w(17) As Single
        Dim DFw_tmp(17) As Single
        Dim DFd_tmp(17) As Single
        Dim DFd(17) As Single

        ' <<< data init >>>
        For i = 0 To Dn
            datf1(i) = 0
        Next
        For i = 0 To 7
            datf2(i) = 0
        Next
        For i = 0 To Sn
            dati(i) = 0
        Next
        For i = 0 To 4
            opt(i) = 0
        Next
        For i = 0 To Rn
            resf1(i) = 0 : resf2(i) = 0
        Next
        For i = 0 To 1
            resi(i) = 0
        Next

        ' <<<<<<<< import file is open >>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>
        FileOpen(2, FilExp, OpenMode.Input)

        ' The first header line gives kg, yr, kjs and KjX, which apply to every record in the
        ' file.
        st = LineInput(2)     'Title
        Call txt_to_val(st, DF, nval, 4)

        Dim kg As Integer
        Dim yr As Integer
        Dim KjX As Integer
        Dim kjs As Integer

        ' Adding 0.1 before the implicit Single-to-Integer conversion, which rounds to nearest,
        ' leaves whole numbers unchanged: 3.0 becomes 3.1 and then 3.
        kg = DF(0) + 0.1
        KjX = DF(4) + 0.1
        yr = DF(1) + 0.1
        ' Example: yr = 1 gives (1 + 1) Mod 2 = 0, and yr = 2 gives 1.
        dati(7) = (yr + 1) Mod 2    'axis 0:x=x, 1:y=y
        kjs = DF(3) + 0.1

        Dim kax As Integer

        st = LineInput(2)     'fc, fs
        Call txt_to_val(st, DF, nval, 2)
        datf1(20) = DF(0)
        datf1(DnOld) = DF(1)
        ' kax decides which pair of section-line values becomes datf1(29) and datf1(30), for every
        ' record.
        kax = DF(2) + 0.1

        dati(9) = 0

        datf1(22) = 1   'N/A, set const value

        ' =====================================
        '   import one data
        ' =====================================
        Dim dname As String
        Dim n, tnos As Integer
        ' There is no Catch, so when parsing or writing throws, the input file is still closed and
        ' the import flag reset, and the exception still reaches the caller.
        Try
        import = 1

        Dim ret As Integer


        ' tnos counts accepted records and is also the slot number passed to col_170.
        tnos = 0
        Do While EOF(2) = False

            ' Each record takes seven lines: the title, a member line, a section line, a pair of
            ' lines into DF2w/DFw_tmp and a pair into DFd/DFd_tmp.
            dname = LineInput(2)           'Data (title)

            st = LineInput(2)              'member no. Or Iname.
            ' There are six values: five member indices go into the shared memb_index, then two
            ' flags go into dati(11) and dati(12). dati(12) > 0 later enables fields 31 to 37.
            Call txt_to_val(st, DF, nval, 6)
            For i = 0 To 4
                memb_index(i) = DF(i) + 0.1
            Next
            i = 5
            dati(11) = DF(i) + 0.1  'Rone
            dati(12) = DF(i + 1) + 0.1  'Rone

            ' --- 2009/4/5 kanwa (kg) ---
            nKanwa = 0
            ' ---------------------------

            st = LineInput(2)
            Call txt_to_val(st, DF, nval, 12)
            n = Int(DF(0))
            Dim kgx As Integer = kg
            Dim kgy As Integer = KjX
            ' A positive DF(9) or DF(10) overrides the header default and shifts from 1-based to
            ' 0-based, so DF(9) = 2 gives kgx = 1. Zero keeps kg or KjX unshifted.
            If (DF(9) > 0.1) Then
                kgx = DF(9) + 0.1
                kgx = kgx - 1
            End If
            If (DF(10) > 0.1) Then
                kgy = DF(10) + 0.1
                kgy = kgy - 1
            End If
            If (n < 2) Then
                dati(0) = 7     'n=1, rectangular
                For i = 0 To 4
                    datf2(i) = DF(i + 1)
                Next
                dati(1) = n
                opt(0) = kgy
            Else
                If (n = 2) Then
                    dati(0) = 4 'n=2, I section
                    For i = 0 To 3
                        datf2(i) = DF(i + 1)
                    Next
                Else
                    dati(0) = 5 'n=3, L:BCJ section
                    For i = 0 To 1
                        datf2(i) = DF(i + 1)
                    Next
                End If
                opt(0) = kgx
            End If


            st = LineInput(2)
            Call txt_to_val(st, DF2w, nval, 17)
            st = LineInput(2)
            Call txt_to_val(st, DFw_tmp, nval, 17)
            ' With snow_case = 1, entries 1 to 5 come from the second line of the pair. Entry 0
            ' and entries 6 to 17 always come from the first line.
            If (snow_case = 1) Then
                For i = 1 To 5
                    DF2w(i) = DFw_tmp(i)
                Next
            End If

            st = LineInput(2)
            Call txt_to_val(st, DFd, nval, 17)
            st = LineInput(2)
            Call txt_to_val(st, DFd_tmp, nval, 17)
            If (snow_case = 1) Then
                For i = 1 To 5
                    DFd(i) = DFd_tmp(i)
                Next
            End If

            ' DF still holds the section line read above, not a load line.
            If (kax = 0) Then
                datf1(29) = DF(6)
                datf1(30) = DF(7)
            Else
                datf1(29) = DF(11)
                datf1(30) = DF(12)
            End If
            ' Entry 0 of each load line is a percentage: datf1(29) = 200 with DF2w(0) = 80 gives
            ' datf1(0) = 160.
            datf1(0) = datf1(29) * DF2w(0) / 100
            datf1(1) = datf1(30) * DFd(0) / 100

            datf1(2) = 0
            ' Only rectangular sections carry DF(8); other shapes keep datf1(2) at 0.
            If (n < 2) Then datf1(2) = DF(8)

            datf1(3) = DF2w(1) : datf1(4) = DFd(1)
            datf1(5) = DF2w(6) : datf1(6) = DFd(6)
            ' Only magnitudes are stored for these fields; the sign of the load value is dropped.
            datf1(7) = Math.Abs(DF2w(2)) : datf1(8) = Math.Abs(DFd(2))
            datf1(9) = Math.Abs(DF2w(3)) : datf1(10) = Math.Abs(DFd(3))
            datf1(11) = Math.Abs(DF2w(7)) : datf1(12) = Math.Abs(DFd(7))
            datf1(13) = Math.Abs(DF2w(8)) : datf1(14) = Math.Abs(DFd(8))
            ' The larger magnitude of entries 4 and 5 is kept, so -3.2 and 2.5 give 3.2.
            If (Math.Abs(DF2w(4)) > Math.Abs(DF2w(5))) Then
                datf1(15) = Math.Abs(DF2w(4))
            Else
                datf1(15) = Math.Abs(DF2w(5))
            End If
            If (Math.Abs(DFd(4)) > Math.Abs(DFd(5))) Then
                datf1(16) = Math.Abs(DFd(4))
            Else
                datf1(16) = Math.Abs(DFd(5))
            End If
            datf1(17) = Math.Abs(DF2w(9)) : datf1(18) = Math.Abs(DFd(9))
            ' Fields 23 and 24 copy 13 and 14 before the kjs adjustment below, so they keep the
            ' unadjusted values.
            datf1(23) = datf1(13) : datf1(24) = datf1(14)

            datf1(38) = DF2w(17) : datf1(39) = DFd(17)

            ' Fields 31 to 37 are only set here. For a record with dati(12) = 0 they are cleared
            ' to 0.
            If (dati(12) > 0) Then
                datf1(31) = DFw_tmp(6)
                datf1(32) = Math.Abs(DFw_tmp(7)) : datf1(33) = Math.Abs(DFd_tmp(7))
                datf1(34) = Math.Abs(DFw_tmp(8)) : datf1(35) = Math.Abs(DFd_tmp(8))
                If (Math.Abs(DFw_tmp(9)) > Math.Abs(DFw_tmp(10))) Then
                    datf1(36) = Math.Abs(DFw_tmp(9))
                Else
                    datf1(36) = Math.Abs(DFw_tmp(10))
                End If
                If (Math.Abs(DFd_tmp(9)) > Math.Abs(DFd_tmp(10))) Then
                    datf1(37) = Math.Abs(DFd_tmp(9))
                Else
                    datf1(37) = Math.Abs(DFd_tmp(10))
                End If
            Else
                For i = 31 To 37 : datf1(i) = 0 : Next
            End If

            ' With kjs = 1, datf1(13) is reduced by datf1(17) times DF2w(12) percent, taken as a
            ' magnitude. For example, 50 - 0.01 * 20 * 10 = 48.
            If (kjs = 1) Then
                datf1(13) = Math.Abs(datf1(13) - 0.01 * datf1(17) * DF2w(12))
                datf1(14) = Math.Abs(datf1(14) - 0.01 * datf1(18) * DFd(12))
            End If

            ' These are the pairs col_150 passes to col_151: datf1(25) with datf1(MAX_DATF) for
            ' member 1, and datf1(27) with datf1(28) for member 2.
            datf1(25) = Math.Abs(DFd(13))
            datf1(27) = Math.Abs(DFd(14))
            datf1(MAX_DATF) = Math.Abs(DF2w(13))
            datf1(28) = Math.Abs(DF2w(14))

            ' Two-decimal factors become integer hundredths. Int truncates, so the added 0.1 keeps
            ' 0.35, held as 34.99..., from becoming 34.
            opt(1) = Int(100! * DF2w(15) + 0.1)
            opt(2) = Int(100! * DF2w(16) + 0.1)
            opt(3) = Int(100! * DFd(15) + 0.1)
            opt(4) = Int(100! * DFd(16) + 0.1)

            tnos = tnos + 1

            ' *******************************************************
            '       write data
            ' *******************************************************
            ret = col_170(datf1, datf2, dati, opt, resf1, resf2, resi, dname, tnos)
            ' A rejected record is not written and its slot number is handed back, so the next
            ' accepted record reuses it. The function therefore returns the count of written
            ' records.
            If ret = 0 Then tnos = tnos - 1

        Loop

        Finally
        FileClose(2)

        import = 0
        End Try
        import_data = tnos

    End Function

	' --------------------------------------------------------------------
	'   Column : 170602
	'********************************************************************
	Public Function col_170(ByVal datf1() As Single, ByVal datf2() As Single, ByVal dati() As Integer, ByVal opt() As Integer, ByVal resf1() As Single, ByVal resf2() As Single, ByVal resi() As Integer, ByVal title As String, ByVal n As Integer) As Integer
		
		Dim dmy As Byte
		Dim j, m As Integer
		Dim shtdat As Short 'short
		

        ' Arrays are references, so the results col_150 puts into resf1, resf2 and resi are the
        ' ones written below, even though the arrays are passed ByVal.
        Dim ret As Integer = col_150(datf1, datf2, dati, opt, resf1, resf2, resi)

		' --------------
		' call check_col
		' --------------
		If (ret = 0) Then
            col_170 = 0 : Return 0
        End If

        ' With mode 0, the n-th accepted record goes to slot n; otherwise ng_index maps n to its
        ' slot. With datsize = 100, n = 3 gives position 201.
        If (mode = 0) Then
            m = (n - 1) * datsize + 1
        Else
            m = (ng_index(n) - 1) * datsize + 1
        End If
        ' The FilePut calls below pass no position, so they continue from wherever title_fil
        ' leaves file 1.
        Call ModMat.title_fil(title, 0, m)


        ' Integer values are narrowed to 2-byte Short; a value outside -32768 to 32767 makes the
        ' conversion overflow.
        For j = 0 To 4 : shtdat = memb_index(j) : FilePut(1, shtdat) : Next j        'memb_index
		For j = 0 To 9 : shtdat = err_index(j) : FilePut(1, shtdat) : Next j        'err_index
		

        If (dati(0) = 4) Then : shtdat = 1         ' I Section
        ElseIf (dati(0) = 5) Then : shtdat = 2         ' L Section 、 ('89.11.14)
        Else : shtdat = 0
        End If

        FilePut(1, shtdat)

        ' The order and sizes of the fields written here must match the reads in col_ref exactly.
        For j = 0 To Dn : FilePut(1, datf1(j)) : Next j        'datf1
        For j = 0 To 7 : FilePut(1, datf2(j)) : Next j        'datf2
        For j = 0 To Sn : shtdat = dati(j) : FilePut(1, shtdat) : Next j        'dati
        For j = 0 To 4 : shtdat = opt(j) : FilePut(1, shtdat) : Next j        'opt
        For j = 0 To Rn : FilePut(1, resf1(j)) : Next j        'resf1
        For j = 0 To Rn : FilePut(1, resf2(j)) : Next j        'resf2
        For j = 0 To 1 : shtdat = resi(j) : FilePut(1, shtdat) : Next j        'resi
        ' Six zero bytes of padding close the record.
        For j = 1 To 6 : FilePut(1, dmy) : Next j

        Return 1

		
	End Function
	
	
	' --------------------------------------------------------------------
	'       Reference Data of Column
	'********************************************************************
	Public Function col_ref(ByRef datf1() As Single, ByRef datf2() As Single, ByRef dati() As Integer, ByRef opt() As Integer, ByRef resf1() As Single, ByRef resf2() As Single, ByRef resi() As Integer, ByRef title As String, ByVal n As Integer, Optional ByVal nPrn As Integer = 0) As Integer
		
		Dim m As Integer
		Dim j As Integer
		Dim shtdat As Short 'short
		Dim bytedat As Byte
		
		
		' ------
		' title
		' ------
        If (mode = 0 Or nPrn = 1) Then
            m = (n - 1) * datsize + 1
        Else
            m = (ng_index(n) - 1) * datsize + 1
        End If
        Call ModMat.title_fil(title, 1, m)
		
		' ----------
		' input data
		' ----------
		
        For j = 0 To 4 : FileGet(1, shtdat) : memb_index(j) = shtdat : Next j        'memb_index
        For j = 0 To 9 : FileGet(1, shtdat) : err_index(j) = shtdat : Next j        'err_index
		
        ' The section code written by col_170 is read only to step past it; it is not stored.
        FileGet(1, shtdat)

        ' FileGet fills the passed arrays in place, so they must cover indices up to Dn, Sn and
        ' Rn.
        For j = 0 To Dn : FileGet(1, datf1(j)) : Next j        'datf1
        For j = 0 To 7 : FileGet(1, datf2(j)) : Next j        'datf2
        For j = 0 To Sn : FileGet(1, shtdat) : dati(j) = shtdat : Next j        'dati
        For j = 0 To 4 : FileGet(1, shtdat) : opt(j) = shtdat : Next j        'opt
        For j = 0 To Rn : FileGet(1, resf1(j)) : Next j        'resf1
        For j = 0 To Rn : FileGet(1, resf2(j)) : Next j        'resf2
        For j = 0 To 1 : FileGet(1, shtdat) : resi(j) = shtdat : Next j        'resi
        For j = 1 To 6 : FileGet(1, bytedat) : Next j        'dummy

        col_ref = 1

	End Function
	

	
	' --------------------------------------------------------------------
	'       Check of Column Design
	'********************************************************************
	Public Function col_150(ByRef datf1() As Single, ByRef datf2() As Single, ByRef dati() As Integer, ByRef opt() As Integer, ByRef resf1() As Single, ByRef resf2() As Single, ByRef resi() As Integer) As Integer

        Dim ret As Integer

		' ----------
		' for memb-1
		' ----------

        Dim j As Integer
        Dim dati1(1) As Integer
        Dim datf11(1) As Single
        ' err_index is cleared once, before both col_151 calls, and not between them.
        For j = 0 To 9 : err_index(j) = 0 : Next j
        ' Member 1 uses dati1 = (0, 0) and writes its results into resf1; member 2 uses (1, 1) and
        ' resf2.
        dati1(0) = 0 : dati1(1) = 0
        datf11(0) = datf1(25) : datf11(1) = datf1(MAX_DATF)


        ret = col_151(datf1, datf2, datf11, dati, opt, resf1, resi, dati1)

        ' ----------
        ' for memb-2
        ' ----------
        dati1(0) = 1 : dati1(1) = 1
        datf11(0) = datf1(27) : datf11(1) = datf1(28)

        ' The first call's ret is overwritten here, so col_150 returns the second member's result.
        ret = col_151(datf1, datf2, datf11, dati, opt, resf2, resi, dati1)

		col_150 = ret
		
	End Function
End Class
