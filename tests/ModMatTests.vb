Imports System.Text
Imports ObraTra

''' <summary>
''' The shared module ModMat as the programs and forms use it: launch settings, export-line
''' parsing, number output, the record title field and the section dialog exchange.
''' </summary>
Public Class ModMatTests

    ''' <summary>
    ''' Code page 932 is the multibyte encoding the launch file is written in and the title bytes
    ''' are checked against; each full-width character takes two bytes.
    ''' </summary>
    Private Shared ReadOnly Sjis As Encoding = Encoding.GetEncoding(932)

    <Fact>
    Public Sub SetEnvReadsLaunchFile()
        Dim d As String = TempFolder("modmat_")
        Dim exp As String = Path.Combine(d, "col.txt")
        File.WriteAllText(exp, "")
        Dim launch As String = Path.Combine(d, "launch.txt")
        ' The file mixes a comment line, a blank line, two hi_bar lines, two bar_ft lines and an
        ' unknown name. set_env still returns 0, so unknown names are passed over.
        File.WriteAllLines(launch, New String() {
            "' from the editor", "",
            "calc_stat=0", "import_job=4",
            "FilWrk=" & Path.Combine(d, "col.wrk"), "FilExp=" & exp,
            "DataFile(16)=C:\job\col_s_snow.dat",
            "Snow_Case=1", "unit_si=1", "unit_conv=1", "user_mat=1",
            "bar_maru=0,1,0,0,0,0,2",
            "snow_opt1=0.7", "tawami=2.5", "calc_opt1=1",
            "hi_bar=KSS785,10,0.71,3900,5900,0.002,1.2",
            "hi_bar=ＵＨＹ６８５,13,1.27,4000,6000,0.003,1.5",
            "bar_ft=2000,3000", "bar_ft=2200,3500,0",
            "pr_font_name=ＭＳ ゴシック", "pr_font_size1=10.5",
            "no_such_name=1"}, Sjis)

        ' set_env overwrites the print font globals, so their values are saved first, copied into
        ' got after the call, and restored before any assertion can fail.
        Dim font As String = pr_font_name, size As Single = pr_font_size1
        Assert.Equal(0, set_env(launch))
        Dim got() As Object = {pr_font_name, pr_font_size1}
        pr_font_name = font : pr_font_size1 = size

        Assert.Equal(0, calc_stat)
        Assert.Equal(4, import_job)
        Assert.Equal(exp, FilExp)
        Assert.Equal("C:\job\col_s_snow.dat", DataFile(16))
        Assert.Equal("", DataFile(4))
        Assert.Equal(1, snow_case)
        Assert.Equal(1, bar_maru(1))
        Assert.Equal(2, bar_maru(6))
        Assert.Equal(0.7F, snow_opt1)
        Assert.Equal(2.5F, tawami)
        Assert.Equal(1, calc_opt1)
        ' hi_bar entries are counted from 1. The second line lands at index 2, and its fields fill
        ' hi_bar_data(2, 0..5) after the name.
        Assert.Equal(2, hi_bar_list)
        Assert.Equal("ＵＨＹ６８５", hi_bar_name(2))
        Assert.Equal(1.27F, hi_bar_data(2, 1))
        Assert.Equal(1.5F, hi_bar_data(2, 5))
        ' The bar_ft lines fill user_bar_ft rows in order, so the second line, "2200,3500,0",
        ' gives row 1 with 3500 in column 1.
        Assert.Equal(3500.0F, user_bar_ft(1, 1))
        Assert.Equal(New Object() {"ＭＳ ゴシック", 10.5F}, got)
    End Sub

    ' Lines are separated by "|"; {exp} is an export file that exists.
    <Theory>
    <InlineData(Nothing, -1)>
    <InlineData("*missing*", -2)>
    <InlineData("import_job=1", -3)>
    <InlineData("calc_stat=4", -3)>
    <InlineData("calc_stat=0|FilWrk=a.wrk|FilExp=no_such_export.txt", -4)>
    <InlineData("calc_stat=0|FilExp={exp}", -4)>
    <InlineData("calc_stat=1|DataFile(1)=b.dat", -4)>
    <InlineData("calc_stat=1|FilTmp=t.tmp|snow_opt1=0,7", -5)>
    <InlineData("calc_stat=1|FilTmp=t.tmp|bar_maru=0,1,1,1,1,1", -5)>
    <InlineData("calc_stat=1|FilTmp=t.tmp|DataFile(18)=x.dat", -5)>
    <InlineData("calc_stat=1|FilTmp=t.tmp|user_mat=1|bar_ft=2000", -5)>
    <InlineData("calc_stat=2|user_mat=0|bar_ft=2000", 0)>
    Public Sub SetEnvReturnCodes(ByVal text As String, ByVal code As Integer)
        Dim d As String = TempFolder("modmat_")
        Dim exp As String = Path.Combine(d, "exp.txt")
        File.WriteAllText(exp, "")
        ' A Nothing case leaves the path empty, which set_env answers with -1. "*missing*" names a
        ' file that is never written, giving -2.
        Dim launch As String = ""
        If text = "*missing*" Then
            launch = Path.Combine(d, "none.txt")
        ElseIf text IsNot Nothing Then
            launch = Path.Combine(d, "launch.txt")
            ' "|" becomes a line break, and {exp} becomes the existing export file, so only the
            ' missing FilWrk can cause that -4.
            File.WriteAllText(launch, text.Replace("{exp}", exp).Replace("|", vbCrLf))
        End If
        Assert.Equal(code, set_env(launch))
    End Sub

    <Fact>
    Public Sub TxtToValReadsShortAndEmptyLines()
        ' The 9s show which slots are written. The last argument is the highest index set, so
        ' slots 0 to 4 change and slot 5 keeps its 9. n counts the numbers actually read.
        Dim v() As Single = {9, 9, 9, 9, 9, 9}
        Dim n As Integer

        txt_to_val("  1  2.5" & vbTab & "-3 ", v, n, 4)
        Assert.Equal(New Single() {1, 2.5F, -3, 0, 0, 9}, v)
        Assert.Equal(3, n)
        ' With top index 2 the empty line zeroes slots 0 to 2, including the -3 left from the
        ' first call.
        txt_to_val("", v, n, 2)
        Assert.Equal(New Single() {0, 0, 0, 0, 0, 9}, v)
        Assert.Equal(0, n)
    End Sub

    <Fact>
    Public Sub NumOutRoundsToWidthAndBlanksZero()
        ' s starts as "x", so an empty result proves the routine wrote a blank. A value that
        ' rounds to zero at the shown precision, such as ±0.004 at two decimals, comes out blank
        ' rather than " 0.00".
        Dim s As String = "x"

        num_out_22(0.996F, s) : Assert.Equal(" 1.00", s)
        num_out_22(0.004F, s) : Assert.Equal("", s)
        num_out_22(-0.004F, s) : Assert.Equal("", s)
        num_out_41(-12.36F, s) : Assert.Equal(" -12.4", s)
        num_out_70(1234.4F, s) : Assert.Equal("   1234", s)
        num_out_70(0.4F, s) : Assert.Equal("", s)
        num_out_00(12.6F, s) : Assert.Equal("13", s)
        num_out_42(12.345F, s) : Assert.Equal("  12.35", s)
    End Sub

    <Fact>
    Public Sub KnConversionOnlyForSiData()
        ' unit_si is shared module state. It is set back to 0 at the end so other tests see legacy
        ' units.
        unit_si = 0
        Assert.Equal(2.0F, t_to_kn(2))
        Assert.Equal(2.0F, kn_to_t(2))
        unit_si = 1
        Assert.Equal(10.0F, t_to_kn(1))
        Assert.Equal(1.0F, kn_to_t(10.0F))
        unit_si = 0
    End Sub

    ' Record 2 of a 40-byte file as the beam forms write it: title, one Short, two end names.
    <Fact>
    Public Sub TitleFieldWrittenAndReadAtRecordPosition()
        Dim f As String = Path.Combine(TempFolder("modmat_"), "rec.wrk")
        ' FileOpen in binary mode counts positions from 1, so record 2 of 40-byte records starts
        ' at 41.
        Dim pos As Integer = 40 + 1
        Dim title As String = "A大梁ＧＢ１２３４５６７"    ' 1 + 2 * 11 = 23 bytes: "７" is cut whole
        Dim l_name As String = "C1"
        Dim r_name As String = "C12345"
        Dim k As Short

        ' The VB runtime keeps file numbers per calling assembly; as in the programs, set_env lets
        ' this FileOpen (standing in for frmMain's) serve ObraTra's record routines.
        Dim launch As String = Path.Combine(Path.GetDirectoryName(f), "launch.txt")
        ' calc_stat=2 alone is a launch file that set_env accepts with 0.
        File.WriteAllText(launch, "calc_stat=2")
        Assert.Equal(0, set_env(launch))
        FileOpen(1, f, OpenMode.Binary, OpenAccess.ReadWrite)
        Try
            ' Mode 0 writes and mode 1 reads. The title goes at pos, and the Short and both names
            ' follow sequentially.
            title_fil(title, 0, pos)
            FilePut(1, CShort(77))
            name_fil(l_name, 0)
            name_fil(r_name, 0)

            ' The variables are cleared so the asserted values can only have come from the file.
            title = "" : l_name = "" : r_name = ""
            title_fil(title, 1, pos)
            FileGet(1, k)
            name_fil(l_name, 1)
            name_fil(r_name, 1)
        Finally
            FileClose(1)
        End Try

        Assert.Equal("A大梁ＧＢ１２３４５６", title)
        Assert.Equal(77, k)
        Assert.Equal("C1", l_name)
        Assert.Equal("C1234", r_name)
        Dim b() As Byte = File.ReadAllBytes(f)
        ' The title field is 22 bytes, the Short 2, and each name 5, so "C12345" loses its last
        ' character.
        Assert.Equal(40 + 22 + 2 + 5 + 5, b.Length)
        ' The kept title is 1 + 2 × 10 = 21 bytes, so the field's last byte is padded with a space
        ' (32).
        Assert.Equal(32, b(40 + 21))
        Assert.Equal(Sjis.GetBytes("大"), New Byte() {b(41), b(42)})
    End Sub

    ' frmSection shows svf1 with float_to_str and reads the typed text back through
    ' get_sub_string and str_to_float.
    <Fact>
    Public Sub SectionDialogExchangesSvf1()
        Dim shown As String = ""
        job_flg = 0
        ' svf1(2) = 99 must survive, showing that only the first two values are shown and read
        ' back.
        svf1(0) = 4.5F : svf1(1) = 600 : svf1(2) = 99

        ' Shown modeless so that a message box from a rejected entry is closed by Modal.Run.
        Modal.Run(Sub()
                      Using dlg As New frmSection
                          dlg.Show()
                          Dim t As TextBox = Ctl(Of TextBox)(dlg, "txtSection")
                          shown = t.Text
                          t.Text = "300*612.5"
                          Click(dlg, "btnOk")
                      End Using
                  End Sub)

        ' No message box means the typed "300*612.5" was accepted.
        Assert.Empty(Modal.Seen)
        Assert.Equal("4.5*600", shown)
        Assert.Equal(New Single() {300, 612.5F, 99}, New Single() {svf1(0), svf1(1), svf1(2)})
    End Sub

End Class
