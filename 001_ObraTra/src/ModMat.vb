Imports System.Globalization
Imports System.Text

''' <summary>
''' Shared module of the check programs: run environment and launch settings, record helpers,
''' text and number output, and messages.
''' </summary>
Public Module ModMat

    Public calc_stat As Integer
    Public import_job As Integer
    Public DataFile(17) As String
    Public FilWrk As String = ""
    Public FilExp As String = ""
    Public FilTmp As String = ""
    Public snow_case As Integer
    Public unit_si As Integer
    Public unit_conv As Integer
    Public user_mat As Integer
    Public job_name As String = ""
    Public counter As Integer
    Public current As Integer
    Public mode As Integer
    Public datsize As Integer
    Public ng_count As Integer
    Public ng_index() As Integer
    Public frm_act As Integer

    ' User allowable tension of the bars (user_mat <> 0): rows SD295, SD345, SD390, SD490, SR235,
    ' SR295; column 0 long-term, 1 short-term, 2 spare. Read by set_bar_ft1.
    Public user_bar_ft(5, 2) As Single

    Public svf1(4) As Single
    Public svf2(4) As Single
    Public svf3(1) As Single
    Public job_flg As Integer

    ' Bytes of the record title and of a beam-end name in file #1.
    Const TITLE_BYTE As Integer = 22
    Const NAME_BYTE As Integer = 5
    ' The checks work in t with 1 t = 10 kN, the scale of stl_f (N/mm2 / 100) and con_use (10 Fc).
    Const KN_PER_T As Single = 10.0F

    ''' <summary>
    ''' The VB runtime keeps file numbers per calling assembly, but a program opens file #1 in its
    ''' own frmMain and the forms and records of ObraTra read and write it: every assembly of the
    ''' program (on this thread) is given ObraTra's file numbers.
    ''' </summary>
    Private Class OneFileTable
        Inherits Hashtable
        Private data As Object
        Public Sub New(ByVal d As Object)
            data = d
        End Sub
        Default Public Overrides Property Item(ByVal key As Object) As Object
            Get
                Return data
            End Get
            Set(ByVal value As Object)
            End Set
        End Property
    End Class

    Friend Sub share_file_numbers()
        Dim fl = Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Static Or Reflection.BindingFlags.Instance
        Dim pdT As Type = GetType(CompilerServices.ProjectData)
        Dim pd As Object = pdT.GetMethod("GetProjectData", fl).Invoke(Nothing, Nothing)
        Dim fi As Reflection.FieldInfo = pdT.GetField("m_AssemblyData", fl)
        If TypeOf fi.GetValue(pd) Is OneFileTable Then Return
        fi.SetValue(pd, New OneFileTable(pdT.GetMethod("GetAssemblyData", fl).Invoke(pd, New Object() {GetType(ModMat).Assembly})))
    End Sub

    ''' <summary>
    ''' Reads the launch file (the first command-line argument, or launch when given) into the
    ''' launch globals. One name=value a line; blank lines and lines starting with ' are skipped,
    ''' unknown names ignored, names absent stay 0 or "".
    ''' Returns 0, -1 no argument, -2 file missing or unreadable, -3 calc_stat missing or not 0..3,
    ''' -4 a path the mode needs is missing, -5 a value that does not parse.
    ''' </summary>
    Public Function set_env(Optional ByVal launch As String = Nothing) As Integer
        Dim lines() As String
        Dim stat_set As Boolean = False
        Dim hn As New List(Of String)
        Dim hd As New List(Of Single())
        Dim ft As New List(Of String)
        Dim f() As Single = Nothing
        Dim i, k As Integer

        If launch Is Nothing Then
            Dim args() As String = Environment.GetCommandLineArgs()
            launch = ""
            If args.Length > 1 Then launch = args(1)
        End If
        If launch = "" Then Return -1
        share_file_numbers()
        Try
            lines = System.IO.File.ReadAllLines(launch, ansi_code())
        Catch
            Return -2
        End Try

        calc_stat = 0 : import_job = 0
        FilWrk = "" : FilExp = "" : FilTmp = ""
        For i = 0 To 17 : DataFile(i) = "" : Next
        snow_case = 0 : unit_si = 0 : unit_conv = 0 : user_mat = 0
        For i = 0 To 6 : bar_maru(i) = 0 : Next
        snow_opt1 = 0 : snow_opt2 = 0 : tawami = 0
        calc_opt1 = 0 : skip_tau = 0 : q_beam = 0
        Array.Clear(user_bar_ft, 0, user_bar_ft.Length)

        For Each ln As String In lines
            Dim t As String = ln.Trim()
            Dim p As Integer = t.IndexOf("="c)
            If t = "" OrElse t.StartsWith("'") OrElse p < 1 Then Continue For
            Dim nm As String = t.Substring(0, p).Trim().ToLowerInvariant()
            Dim v As String = t.Substring(p + 1).Trim()
            Dim ok As Boolean = True
            Select Case nm
                Case "calc_stat" : ok = env_int(v, calc_stat) : stat_set = ok
                Case "import_job" : ok = env_int(v, import_job)
                Case "filwrk" : FilWrk = v
                Case "filexp" : FilExp = v
                Case "filtmp" : FilTmp = v
                Case "snow_case" : ok = env_int(v, snow_case)
                Case "unit_si" : ok = env_int(v, unit_si)
                Case "unit_conv" : ok = env_int(v, unit_conv)
                Case "user_mat" : ok = env_int(v, user_mat)
                Case "calc_opt1" : ok = env_int(v, calc_opt1)
                Case "skip_tau" : ok = env_int(v, skip_tau)
                Case "q_beam" : ok = env_int(v, q_beam)
                Case "snow_opt1" : ok = env_sng(v, snow_opt1)
                Case "snow_opt2" : ok = env_sng(v, snow_opt2)
                Case "tawami" : ok = env_sng(v, tawami)
                Case "pr_font_name" : pr_font_name = v
                Case "pr_font_size1" : ok = env_sng(v, pr_font_size1)
                Case "bar_maru"
                    ' Seven values, indexes 0..6 (0 unused).
                    Dim a() As String = v.Split(","c)
                    ok = (a.Length = 7)
                    For i = 0 To a.Length - 1
                        If ok Then ok = env_int(a(i), bar_maru(i))
                    Next
                Case "hi_bar"
                    ' name,d,area,ft long,ft short,pw min,pw max: product hi_bar_list+1.
                    Dim a() As String = v.Split(","c)
                    ok = (a.Length = 7)
                    If ok Then ok = env_list(String.Join(",", a, 1, 6), 6, f)
                    If ok Then hn.Add(a(0).Trim()) : hd.Add(f)
                Case "bar_ft"
                    ft.Add(v)
                Case Else
                    If nm.StartsWith("datafile(") AndAlso nm.EndsWith(")") Then
                        ok = Integer.TryParse(nm.Substring(9, nm.Length - 10), NumberStyles.Integer, CultureInfo.InvariantCulture, k)
                        If ok Then ok = (k >= 0 And k <= 17)
                        If ok Then DataFile(k) = v
                    End If
            End Select
            If Not ok Then Return -5
        Next

        ' bar_ft rows (long, short[, spare]) in the order of user_bar_ft, only for user materials.
        If user_mat <> 0 Then
            If ft.Count > 6 Then Return -5
            For i = 0 To ft.Count - 1
                If Not env_list(ft(i), 2, f) AndAlso Not env_list(ft(i), 3, f) Then Return -5
                For k = 0 To f.Length - 1
                    user_bar_ft(i, k) = f(k)
                Next
            Next
        End If

        hi_bar_list = hn.Count
        ReDim hi_bar_name(hi_bar_list)
        ReDim hi_bar_data(hi_bar_list, 5)
        For i = 1 To hi_bar_list
            hi_bar_name(i) = hn(i - 1)
            For k = 0 To 5
                hi_bar_data(i, k) = hd(i - 1)(k)
            Next
        Next

        If Not stat_set OrElse calc_stat < 0 OrElse calc_stat > 3 Then Return -3
        If calc_stat = 0 Then
            If FilWrk = "" OrElse FilExp = "" Then Return -4
            If Not System.IO.File.Exists(FilExp) Then Return -4
        ElseIf calc_stat = 1 Then
            If FilTmp = "" Then Return -4
        End If
        Return 0
    End Function

    Private Function env_int(ByVal s As String, ByRef x As Integer) As Boolean
        Return Integer.TryParse(s.Trim(), NumberStyles.Integer, CultureInfo.InvariantCulture, x)
    End Function

    Private Function env_sng(ByVal s As String, ByRef x As Single) As Boolean
        Return Single.TryParse(s.Trim(), NumberStyles.Float, CultureInfo.InvariantCulture, x)
    End Function

    ' Exactly n comma-separated numbers into f.
    Private Function env_list(ByVal s As String, ByVal n As Integer, ByRef f() As Single) As Boolean
        Dim a() As String = s.Split(","c)
        If a.Length <> n Then Return False
        f = New Single(n - 1) {}
        For i As Integer = 0 To n - 1
            If Not env_sng(a(i), f(i)) Then Return False
        Next
        Return True
    End Function

    ' The ANSI code page of the data files (CP932), or the system default where Mono lacks it.
    Private Function ansi_code() As Encoding
        Try
            Return Encoding.GetEncoding(932)
        Catch
            Return Encoding.Default
        End Try
    End Function

    ''' <summary>
    ''' Record title in file #1 (Binary): rw 0 writes title at byte pos, rw 1 reads it into title.
    ''' The field is 22 bytes of CP932, padded with spaces or cut at a whole character; the file
    ''' pointer is left right after it.
    ''' </summary>
    Public Sub title_fil(ByRef title As String, ByVal rw As Integer, ByVal pos As Integer)
        Call fix_fil(title, rw, pos, TITLE_BYTE)
    End Sub

    ''' <summary>Record title of the wall-beam file (003); the same 22-byte field as title_fil.</summary>
    Public Sub title_fil_w(ByRef title As String, ByVal rw As Integer, ByVal pos As Integer)
        Call fix_fil(title, rw, pos, TITLE_BYTE)
    End Sub

    ''' <summary>Beam-end name, 5 bytes at the current position of file #1 (rw 0 write, 1 read).</summary>
    Public Sub name_fil(ByRef name As String, ByVal rw As Integer)
        Call fix_fil(name, rw, -1, NAME_BYTE)
    End Sub

    ' size bytes of text at pos of file #1 (-1: the current position).
    Private Sub fix_fil(ByRef s As String, ByVal rw As Integer, ByVal pos As Integer, ByVal size As Integer)
        Dim enc As Encoding = ansi_code()
        Dim b(size - 1) As Byte

        If rw = 0 Then
            Dim t As String = If(s, "")
            Do While enc.GetByteCount(t) > size
                t = t.Substring(0, t.Length - 1)
            Loop
            For i As Integer = 0 To size - 1 : b(i) = 32 : Next
            enc.GetBytes(t, 0, t.Length, b, 0)
            FilePut(1, b, pos)
        Else
            FileGet(1, b, pos)
            s = enc.GetString(b).TrimEnd(" "c, ChrW(0))
        End If
    End Sub

    ''' <summary>
    ''' The numbers of an export-file line (separated by spaces, tabs or commas) into v(0..n);
    ''' n is the highest index. Missing values and words that are not numbers read as 0; ret is
    ''' the count of values found on the line.
    ''' </summary>
    Public Sub txt_to_val(ByVal line As String, ByVal v() As Single, ByRef ret As Integer, ByVal n As Integer)
        Dim a() As String = If(line, "").Split(New Char() {" "c, ControlChars.Tab, ","c}, StringSplitOptions.RemoveEmptyEntries)

        For i As Integer = 0 To n
            If i < a.Length Then
                v(i) = CSng(Val(a(i)))
            Else
                v(i) = 0
            End If
        Next
        ret = a.Length
    End Sub

    ''' <summary>
    ''' Splits src at the first delim: head before it, rest after it, ret its position (> 0).
    ''' Without delim: head = src, rest = "", ret = -1.
    ''' </summary>
    Public Sub get_sub_string(ByVal src As String, ByVal delim As String, ByRef head As String, ByRef rest As String, ByRef ret As Integer)
        Dim p As Integer = InStr(src, delim)

        If p > 0 Then
            head = Left(src, p - 1)
            rest = Mid(src, p + Len(delim))
            ret = p
        Else
            head = If(src, "")
            rest = ""
            ret = -1
        End If
    End Sub

    ''' <summary>A typed number; text that is no number gives 0.</summary>
    Public Function str_to_float(ByVal s As String) As Single
        Return CSng(Val(s))
    End Function

    ''' <summary>Shortest text of x that keeps its decimals (4.5, 12.34, 300); fmt is always 0.</summary>
    Public Function float_to_str(ByVal x As Single, ByVal fmt As Integer) As String
        Return x.ToString(CultureInfo.InvariantCulture)
    End Function

    ''' <summary>x rounded to a whole number (312.4 gives "312"), as BeamRC does with CStr(CInt(x)).</summary>
    Public Function float_to_int_to_str(ByVal x As Single) As String
        Return CStr(CInt(x))
    End Function

    ''' <summary>
    ''' Allowable stress in N/mm2 from the stored t/cm2 scale (x 100, as frmBrace scales its fc),
    ''' one decimal.
    ''' </summary>
    Public Function num_out_f(ByVal x As Single) As String
        Return (100 * x).ToString("0.0", CultureInfo.InvariantCulture)
    End Function

    ' num_out_XY: X places before the point (sign included) and Y decimals, right-aligned in
    ' X+1+Y characters (X when Y = 0; 00 has no fixed width). A value that rounds to zero gives "".
    Public Sub num_out_00(ByVal x As Single, ByRef s As String)
        s = num_fix(x, 0, 0)
    End Sub
    Public Sub num_out_22(ByVal x As Single, ByRef s As String)
        s = num_fix(x, 5, 2)
    End Sub
    Public Sub num_out_31(ByVal x As Single, ByRef s As String)
        s = num_fix(x, 5, 1)
    End Sub
    Public Sub num_out_32(ByVal x As Single, ByRef s As String)
        s = num_fix(x, 6, 2)
    End Sub
    Public Sub num_out_41(ByVal x As Single, ByRef s As String)
        s = num_fix(x, 6, 1)
    End Sub
    Public Sub num_out_42(ByVal x As Single, ByRef s As String)
        s = num_fix(x, 7, 2)
    End Sub
    Public Sub num_out_50(ByVal x As Single, ByRef s As String)
        s = num_fix(x, 5, 0)
    End Sub
    Public Sub num_out_51(ByVal x As Single, ByRef s As String)
        s = num_fix(x, 7, 1)
    End Sub
    Public Sub num_out_60(ByVal x As Single, ByRef s As String)
        s = num_fix(x, 6, 0)
    End Sub
    Public Sub num_out_70(ByVal x As Single, ByRef s As String)
        s = num_fix(x, 7, 0)
    End Sub

    Private Function num_fix(ByVal x As Single, ByVal w As Integer, ByVal d As Integer) As String
        Dim t As String = x.ToString("F" & d, CultureInfo.InvariantCulture)
        If t.Trim("-"c, "0"c, "."c) = "" Then Return ""
        Return t.PadLeft(w)
    End Function

    ''' <summary>tf to kN for SI data (unit_si = 1); unchanged when unit_si = 0.</summary>
    Public Function t_to_kn(ByVal x As Single) As Single
        If unit_si = 0 Then Return x
        Return x * KN_PER_T
    End Function

    ''' <summary>kN to tf for SI data (unit_si = 1); unchanged when unit_si = 0.</summary>
    Public Function kn_to_t(ByVal x As Single) As Single
        If unit_si = 0 Then Return x
        Return x / KN_PER_T
    End Function

    ''' <summary>Message by code: 27 box width, 28 box corner radius; n is always 0.</summary>
    Public Sub err_100(ByVal code As Integer, ByVal n As Integer)
        Dim msg As String

        Select Case code
            Case 27
                msg = "角形鋼管の幅は板厚の２倍より大きくして下さい"
            Case 28
                msg = "角形鋼管のコーナー半径は板厚より大きくして下さい"
            Case Else
                msg = "入力データに誤りがあります (" & code & ")"
        End Select
        MsgBox(msg, MsgBoxStyle.Exclamation, job_name)
    End Sub

    ''' <summary>Shows msg in a modal box; n is always 0.</summary>
    Public Sub err_200(ByVal msg As String, ByVal n As Integer)
        MsgBox(msg, MsgBoxStyle.Exclamation, job_name)
    End Sub

    ''' <summary>Input error of the named item.</summary>
    Public Sub err_300(ByVal item As String)
        MsgBox("「" & item & "」の入力に誤りがあります", MsgBoxStyle.Exclamation, job_name)
    End Sub

    ''' <summary>The two named items do not fit together.</summary>
    Public Sub err_400(ByVal a As String, ByVal b As String)
        MsgBox("「" & a & "」と「" & b & "」の関係に誤りがあります", MsgBoxStyle.Exclamation, job_name)
    End Sub

End Module
