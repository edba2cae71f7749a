Imports System.Reflection
Imports System.Drawing.Printing
Imports ObraTra

''' <summary>
''' Test helper: finds and reads the controls of a check dialog, calls a form's private members,
''' opens a dialog under Modal.Run and hands it to the test, and catches its preview and print in
''' memory.
''' </summary>
Public Module DialogTest

    Private Const Members As BindingFlags = BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic

    ''' <summary>The control of that name anywhere on f.</summary>
    Public Function Ctl(Of T As Control)(ByVal f As Control, ByVal name As String) As T
        Return CType(f.Controls.Find(name, True)(0), T)
    End Function

    ''' <summary>The trimmed text of the named control.</summary>
    Public Function Txt(ByVal f As Control, ByVal name As String) As String
        Return Ctl(Of Control)(f, name).Text.Trim()
    End Function

    ''' <summary>The texts of the named controls, trimmed and joined by blanks.</summary>
    Public Function Row(ByVal f As Control, ByVal ParamArray names() As String) As String
        Return String.Join(" ", Array.ConvertAll(names, Function(n) Txt(f, n)))
    End Function

    ''' <summary>A button of the dialog's ToolStrip1 (btnBefore, btnNext, btnPreview, btnPrint).</summary>
    Public Function Tool(ByVal f As Control, ByVal name As String) As ToolStripButton
        Return CType(Ctl(Of ToolStrip)(f, "ToolStrip1").Items(name), ToolStripButton)
    End Function

    ''' <summary>Clicks the named button.</summary>
    Public Sub Click(ByVal f As Control, ByVal name As String)
        Ctl(Of Button)(f, name).PerformClick()
    End Sub

    ''' <summary>A click on the link, through its LinkClicked event.</summary>
    Public Sub ClickLink(ByVal link As LinkLabel)
        GetType(LinkLabel).GetMethod("OnLinkClicked", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(link, New Object() {New LinkLabelLinkClickedEventArgs(link.Links(0))})
    End Sub

    ''' <summary>Calls a method of o, private ones too (an event handler takes sender and e); what it throws is thrown here.</summary>
    Public Function Invoke(ByVal o As Object, ByVal name As String, ByVal ParamArray args() As Object) As Object
        Try
            Return o.GetType().GetMethod(name, Members).Invoke(o, args)
        Catch ex As TargetInvocationException
            Throw ex.InnerException
        End Try
    End Function

    ''' <summary>A field of o, private ones too.</summary>
    Public Function Fld(ByVal o As Object, ByVal name As String) As Object
        Return o.GetType().GetField(name, Members).GetValue(o)
    End Function

    ''' <summary>A property of o, private ones too (a designer's component).</summary>
    Public Function Prop(ByVal o As Object, ByVal name As String) As Object
        Return o.GetType().GetProperty(name, Members).GetValue(o)
    End Function

    ''' <summary>
    ''' Runs open under Modal.Run and hands each window that isDialog takes to act while it is
    ''' shown; what act throws is thrown here. Returns whether such a window opened.
    ''' </summary>
    Public Function InDialog(ByVal open As Action, ByVal isDialog As Func(Of Form, Boolean), ByVal act As Action(Of Form)) As Boolean
        Dim err As Exception = Nothing
        Dim opened As Boolean = False
        Modal.Run(open,
                  Sub(f)
                      If isDialog(f) Then
                          opened = True
                          Try
                              act(f)
                          Catch ex As Exception
                              err = ex
                          End Try
                      End If
                  End Sub)
        If err IsNot Nothing Then Throw New Exception("in the dialog", err)
        Return opened
    End Function

    ''' <summary>
    ''' Imports the sample export of name through its launch file stubs/launch/obratra_import_&lt;name&gt;.txt
    ''' into the work file name.wrk of dir, by run on a new frmMain; setup runs after the launch
    ''' file is read, then edit may change the export's lines (written to name.txt in dir). Returns
    ''' the work file.
    ''' </summary>
    Public Function ImportSample(ByVal dir As String, ByVal name As String, ByVal run As Action(Of frmMain), Optional ByVal setup As Action = Nothing,
                                 Optional ByVal edit As Action(Of List(Of String)) = Nothing) As String
        Assert.Equal(0, set_env("stubs/launch/obratra_import_" & name & ".txt"))
        If setup IsNot Nothing Then setup()
        If edit IsNot Nothing Then
            Dim lines As New List(Of String)(File.ReadAllLines(FilExp))
            edit(lines)
            FilExp = Path.Combine(dir, name & ".txt")
            File.WriteAllLines(FilExp, lines)
        End If
        FileClose()
        FilWrk = Path.Combine(dir, name & ".wrk")
        mode = 0
        run(New frmMain)
        Return FilWrk
    End Function

    ''' <summary>The section dialog opened by btnSection: text typed into box and OK. Returns what box showed.</summary>
    Public Function NewSection(ByVal f As Form, ByVal box As String, ByVal text As String) As String
        Dim shown As String = ""
        Modal.Run(Sub() Click(f, "btnSection"),
                  Sub(d)
                      shown = Txt(d, box)
                      Ctl(Of TextBox)(d, box).Text = text
                      Click(d, "btnOk")
                  End Sub)
        Return shown
    End Function

    ''' <summary>"current / count", the shown title, and whether before and next are enabled.</summary>
    Public Function Place(ByVal f As Control) As String
        Return Txt(f, "LabelCurData") & " " & Ctl(Of ComboBox)(f, "cboTitle").Text & " " &
            If(Tool(f, "btnBefore").Enabled, "<", "-") & If(Tool(f, "btnNext").Enabled, ">", "-")
    End Function

    ''' <summary>
    ''' Walks the records with next, to the last one through the title list, back with before,
    ''' then the NG-only mode and back, noting the place after each step.
    ''' </summary>
    Public Function Walk(ByVal f As Form) As String()
        Dim seen As New List(Of String) From {Place(f)}
        Tool(f, "btnNext").PerformClick()
        seen.Add(Place(f))
        Ctl(Of ComboBox)(f, "cboTitle").SelectedIndex = 3
        seen.Add(Place(f) & " " & Txt(f, "lblWarning"))
        Tool(f, "btnBefore").PerformClick()
        seen.Add(Place(f))
        Ctl(Of ComboBox)(f, "cboMode").SelectedIndex = 1
        seen.Add(Place(f) & " " & Ctl(Of ComboBox)(f, "cboTitle").Items.Count)
        Ctl(Of ComboBox)(f, "cboMode").SelectedIndex = 0
        seen.Add(Place(f) & " " & Ctl(Of ComboBox)(f, "cboTitle").Items.Count)
        Return seen.ToArray()
    End Function

    ''' <summary>Shows the preview (btnPreview); returns the document frmPreview was given.</summary>
    Public Function PreviewDoc(ByVal f As Form) As PrintDocument
        Dim doc As PrintDocument = Nothing
        Modal.Run(Sub() Tool(f, "btnPreview").PerformClick(),
                  Sub(p)
                      If TypeOf p Is frmPreview Then doc = Ctl(Of PrintPreviewControl)(p, "PrintPreviewControl1").Document
                  End Sub)
        Assert.NotNull(doc)
        Return doc
    End Function

    ''' <summary>The pages of doc printed in memory from the first page and record, as the preview shows them.</summary>
    Public Function PrintInMemory(ByVal doc As PrintDocument) As PreviewPageInfo()
        Dim pc As New PreviewPrintController
        doc.PrintController = pc
        pr_page_count = 1
        pr_data_count = 1
        doc.Print()
        Return pc.GetPreviewPageInfo()
    End Function

    ''' <summary>Prints through btnPrint and the print dialog (OK); returns the pages, caught in memory.</summary>
    Public Function PrintByButton(ByVal f As Form, ByVal doc As PrintDocument) As PreviewPageInfo()
        Dim pc As New PreviewPrintController
        doc.PrintController = pc
        Modal.Run(Sub() Tool(f, "btnPrint").PerformClick(), Sub(p) p.DialogResult = DialogResult.OK)
        Return pc.GetPreviewPageInfo()
    End Function

    ''' <summary>
    ''' Shows the preview, then prints through the print dialog (OK); both are caught in memory.
    ''' Returns the preview's and the print's page counts.
    ''' </summary>
    Public Function PreviewAndPrint(ByVal f As Form) As Integer()
        Dim doc As PrintDocument = PreviewDoc(f)
        Dim pages() As PreviewPageInfo = PrintInMemory(doc)
        Assert.True(Inked(pages(0).Image) > 1000)
        Dim printed() As PreviewPageInfo = PrintByButton(f, doc)
        Assert.Single(Modal.Seen)
        Return {pages.Length, printed.Length}
    End Function

    ''' <summary>Dark pixels on a page image (every second pixel each way).</summary>
    Public Function Inked(ByVal img As Drawing.Image) As Integer
        Dim n As Integer = 0
        Using b As New Drawing.Bitmap(img)
            For y As Integer = 0 To b.Height - 1 Step 2
                For x As Integer = 0 To b.Width - 1 Step 2
                    If b.GetPixel(x, y).GetBrightness() < 0.5 Then n += 1
                Next
            Next
        End Using
        Return n
    End Function

End Module

''' <summary>
''' Base of the beam and column tests of 001: a test folder, the repository root as working folder,
''' and the three check dialogs of one member kind opened from the menu on work files imported for
''' the test.
''' </summary>
Public MustInherit Class MenuDialogTests
    Inherits TempFolderTests

    Protected Sub New(ByVal prefix As String)
        MyBase.New(prefix)
        AtRepoRoot()
    End Sub

    ' A member type: export name, DataFile index, the menu link, the dialog's type and record size.
    Protected Class Kind
        Public Name As String, Index As Integer, Link As String, Dialog As Type, Size As Integer
        Public Run As Action(Of frmMain)
    End Class

    ' Imports the sample export of k (its snow version with snow) through the launch file's
    ' batch run into a work file of this test; edit may change the export's lines first.
    Protected Function Import(ByVal k As Kind, ByVal snow As Boolean, Optional ByVal edit As Action(Of List(Of String)) = Nothing) As String
        Dim name As String = k.Name & If(snow, "_snow", "")
        Return ImportSample(dir, name, k.Run, edit:=edit)
    End Function

    ' Opens the dialog of k from the menu (launch file obratra_menu, or obratra_menu_snow with
    ' the snow box checked unless box is False) on work files imported for this test, and hands
    ' it to act. Returns the work copy the dialog wrote to.
    Protected Function Open(ByVal k As Kind, ByVal act As Action(Of Form), Optional ByVal snow As Boolean = False,
                            Optional ByVal edit As Action(Of List(Of String)) = Nothing, Optional ByVal box As Boolean = True) As String
        Dim wrk As String = Import(k, False, edit)
        Dim wrkSnow As String = If(snow, Import(k, True), "")
        Assert.Equal(0, set_env("stubs/launch/obratra_menu" & If(snow, "_snow", "") & ".txt"))
        For i As Integer = 0 To 17
            DataFile(i) = ""
        Next
        DataFile(k.Index) = wrk
        If snow Then DataFile(k.Index + 12) = wrkSnow
        FilTmp = Path.Combine(dir, "work.tmp")
        Using m As New frmMain
            m.Show()
            If snow And box Then Ctl(Of CheckBox)(m, "ChkSnow").Checked = True
            Assert.True(Ctl(Of LinkLabel)(m, k.Link).Enabled)
            Assert.True(InDialog(Sub() Invoke(m, k.Link & "_LinkClicked", m, Nothing), Function(f) f.GetType() Is k.Dialog, act))
        End Using
        Return FilTmp
    End Function

    ' Record n (1-based) of a work file, as bytes.
    Protected Shared Function Record(ByVal file As String, ByVal k As Kind, ByVal n As Integer) As Byte()
        Dim b() As Byte = IO.File.ReadAllBytes(file)
        Dim r(k.Size - 1) As Byte
        Array.Copy(b, (n - 1) * k.Size, r, 0, k.Size)
        Return r
    End Function

End Class
