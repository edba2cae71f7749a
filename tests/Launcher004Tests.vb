Imports Microsoft.Win32

''' <summary>
''' The launcher 004_BEPro2: each job of frmMain through its own handlers, with its settings seeded
''' in Mono's registry and its data files in a fresh folder. The stand-in editors (stubs/editors)
''' are copied beside the test assembly; the registry value Path points the launcher there.
''' </summary>
Public Class Launcher004Tests
    Implements IDisposable

    Private Const KEY_START As String = "Software\Structure\BuildingEditorPro2\Startup"

    Private ReadOnly ExeDir As String = IO.Path.GetDirectoryName(GetType(BEPro2.frmMain).Assembly.Location)
    ''' <summary>
    ''' A fresh folder for each test-class instance: the "N" format gives 32 hex digits with no
    ''' hyphens, so repeated or parallel runs never share a listing.
    ''' </summary>
    Private ReadOnly dir As String = IO.Path.Combine(IO.Path.GetTempPath(), "bepro2_" & Guid.NewGuid().ToString("N"))
    ''' <summary>
    ''' A sibling of dir, not a child, so copy and move targets differ from the listed folder. Other
    ''' tests also use it as a Path with no editors and as a desktop folder.
    ''' </summary>
    Private ReadOnly dest As String = dir & "_dest"
    ''' <summary>
    ''' Every frmMain that Start creates is kept here, so Dispose can close whichever ones a test
    ''' left open.
    ''' </summary>
    Private ReadOnly opened As New List(Of Form)

    ''' <summary>
    ''' Builds the listing the tests expect. note.txt is there only to show that files other than
    ''' .ble and .blw are left out.
    ''' </summary>
    Public Sub New()
        ' CreateDirectory also creates dir itself, as the parent of sub.
        Directory.CreateDirectory(dir & "/sub")
        Directory.CreateDirectory(dest)
        ' x.ble is the only entry in sub, so entering sub lists exactly {"x"}.
        File.WriteAllText(dir & "/sub/x.ble", "x")
        ' Each entry is "name|write time". The times are distinct, so the time column gives one
        ' fixed order.
        For Each f In {"a.ble|2024-01-02", "b.blw|2023-05-06", "c.ble|2025-03-04", "note.txt|2022-01-01"}
            Dim p = f.Split("|"c)
            File.WriteAllText(dir & "/" & p(0), p(0))
            ' The time is set after the write, because writing the file stamps it with the current
            ' time.
            File.SetLastWriteTime(dir & "/" & p(0), Date.Parse(p(1)))
        Next
        ' The folder's time is set after x.ble was written into it, because creating a file inside
        ' a folder updates the folder's write time. This makes sub the newest entry in the time
        ' sort.
        Directory.SetLastWriteTime(dir & "/sub", #1/1/2026#)
    End Sub

    ''' <summary>
    ''' xUnit disposes each test's instance after that test, so forms, folders, editor records and
    ''' the registry key are reset for every test.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        For Each f In opened
            ' Both statements after Then belong to the single-line If, so forms that are already
            ' disposed are left alone.
            If Not f.IsDisposed Then f.Close() : f.Dispose()
        Next
        For Each d In {dir, dest}
            ' Directory.Delete throws on a missing folder, hence the check. True deletes the
            ' contents too.
            If Directory.Exists(d) Then Directory.Delete(d, True)
        Next
        ' File.Delete does nothing when the file is absent. Removing the records keeps a later
        ' Recorded from reading this test's result.
        File.Delete(ExeDir & "/BE6.txt")
        File.Delete(ExeDir & "/BEW2.txt")
        ' The next start of the program is a first start again.
        Registry.CurrentUser.DeleteSubKeyTree(KEY_START, False)
    End Sub

    ' ---- helpers ----

    ''' <summary>Empties the launcher's registry key and writes Path (the editors), ShowActivate=1 and the given name/value pairs.</summary>
    Private Sub Seed(ParamArray nv() As Object)
        ' Passing False means a missing key raises no error. Deleting first means no value from an
        ' earlier test survives.
        Registry.CurrentUser.DeleteSubKeyTree(KEY_START, False)
        Using k = Registry.CurrentUser.CreateSubKey(KEY_START)
            k.SetValue("Path", ExeDir)
            k.SetValue("ShowActivate", 1)
            ' The arguments are read as alternating name and value. They are written after Path
            ' and ShowActivate, so a pair such as ("Path", dest) or ("ShowActivate", 0) replaces
            ' those defaults.
            For i = 0 To nv.Length - 1 Step 2
                k.SetValue(CStr(nv(i)), nv(i + 1))
            Next
        End Using
    End Sub

    ''' <summary>
    ''' Reads what the launcher wrote back, so it is only meaningful after the handler under test
    ''' has run.
    ''' </summary>
    Private Shared Function Reg(ByVal name As String) As Object
        Using k = Registry.CurrentUser.OpenSubKey(KEY_START)
            Return k.GetValue(name)
        End Using
    End Function

    ''' <summary>Opens frmMain as the program does (Load and the first Paint run) on the file list tab.</summary>
    Private Function Start() As BEPro2.frmMain
        Dim f As New BEPro2.frmMain
        opened.Add(f)
        ' Show raises Load. The DoEvents below then lets the first Paint run before the test
        ' touches the form.
        f.Show()
        ' Index 1 is the file list tab, which every listing assertion reads.
        Ctl(Of TabControl)(f, "TabControl1").SelectedIndex = 1
        Application.DoEvents()
        Return f
    End Function

    ''' <summary>Calls one of frmMain's private event handlers.</summary>
    Private Shared Sub Handler(ByVal f As Object, ByVal name As String, Optional ByVal e As EventArgs = Nothing)
        Invoke(f, name, Nothing, e)
    End Sub

    ''' <summary>Runs a handler; every dialog it opens goes to onOpen first.</summary>
    Private Shared Sub Click(ByVal f As Object, ByVal name As String, Optional ByVal onOpen As Action(Of Form) = Nothing)
        Modal.Run(Sub() Handler(f, name), onOpen)
    End Sub

    ''' <summary>The FolderBrowserDialog that opens returns OK with the given folder (message boxes are just closed).</summary>
    Private Shared Function Choose(ByVal f As BEPro2.frmMain, ByVal path As String) As Action(Of Form)
        ' SelectedPath is set on frmMain's own FolderBrowserDialog1, fetched once here, not on the
        ' dialog form that the callback receives.
        Dim fbd = CType(Prop(f, "FolderBrowserDialog1"), FolderBrowserDialog)
        Return Sub(dlg)
                   If dlg.GetType().Name = "MessageBoxForm" Then Exit Sub
                   fbd.SelectedPath = path
                   ' Setting DialogResult closes the modal dialog with OK, which returns control
                   ' to the handler.
                   dlg.DialogResult = DialogResult.OK
               End Sub
    End Function

    ''' <summary>InpNameDlg gets the name typed and OK clicked (message boxes are just closed).</summary>
    Private Shared Function Answer(ByVal name As String) As Action(Of Form)
        Return Sub(dlg)
                   ' Any other form, such as a message box, is passed over unchanged.
                   If Not TypeOf dlg Is BEPro2.InpNameDlg Then Exit Sub
                   Ctl(Of TextBox)(dlg, "txtName").Text = name
                   ' Clicking btnOK confirms the name that was just typed into txtName.
                   Ctl(Of Button)(dlg, "btnOK").PerformClick()
               End Sub
    End Function

    Private Shared Function Names(ByVal f As Form) As String()
        ' Reads the second column, the name without its extension; Text holds the type. The order
        ' is the list's current order, which the sorting tests check.
        Return Ctl(Of ListView)(f, "ListViewEx").Items.Cast(Of ListViewItem).Select(Function(i) i.SubItems(1).Text).ToArray()
    End Function

    Private Shared Sub Pick(ByVal f As Form, ParamArray names() As String)
        For Each it As ListViewItem In Ctl(Of ListView)(f, "ListViewEx").Items
            ' Every row is assigned, so rows not named are deselected. Pick(f) with no names
            ' clears the selection.
            it.Selected = names.Contains(it.SubItems(1).Text)
        Next
    End Sub

    ''' <summary>What a stand-in editor recorded (the path it was given), waiting for it to run.</summary>
    Private Function Recorded(ByVal editor As String) As String
        Dim path = ExeDir & "/" & editor & ".txt"
        ' Polls every 100 ms for up to 30 seconds. If the editor never writes its record, the
        ' result is Nothing.
        Dim until = Now.AddSeconds(30)
        Do Until Now > until
            Try
                ' An IOException while the editor is still writing is ignored and the read is
                ' retried. TrimEnd drops CR and LF, so an editor started without a file reads as
                ' "".
                If File.Exists(path) Then Return File.ReadAllText(path).TrimEnd(ChrW(13), ChrW(10))
            Catch ex As IOException
            End Try
            Threading.Thread.Sleep(100)
        Loop
        Return Nothing
    End Function

    ' ---- start ----

    <Fact>
    Public Sub ProgramStartsWithFrmMainAsItsForm()
        Seed("DefFolder", dir)
        ' The test starts mono directly on BEPro2.exe rather than through the shell.
        Dim psi As New ProcessStartInfo("mono", """" & ExeDir & "/BEPro2.exe""") With {.UseShellExecute = False}
        Using p = Process.Start(psi)
            ' Success means the process is still running after 8 seconds; it is killed afterwards.
            ' If the process exits early, that is a failed start.
            Dim running = Not p.WaitForExit(8000)
            If running Then p.Kill()
            ' If is the short-circuit ternary, so ExitCode is read only when the process has
            ' actually exited.
            Assert.True(running, "BEPro2.exe ended at start with code " & If(running, 0, p.ExitCode))
        End Using
    End Sub

    <Fact>
    Public Sub StartKeepsTrialAndListsTheDefaultFolder()
        Seed("DefFolder", dir)
        Dim f = Start()
        ' The title keeps its trial suffix, and LinkActivate stays hidden.
        Assert.Equal("Building Editor Professional 2 体験版", f.Text)
        Assert.False(Ctl(Of LinkLabel)(f, "LinkActivate").Visible)
        Assert.Equal(dir, Ctl(Of TextBox)(f, "txtExDir").Text)
        ' .ble and .blw files, then folders; other files are left out.
        Dim lv = Ctl(Of ListView)(f, "ListViewEx")
        Assert.Equal({"a", "b", "c", "sub"}, Names(f).OrderBy(Function(s) s).ToArray())
        ' Maps each name to "type|image index": image 0 for .ble, 1 for .blw and 2 for folders.
        ' Folders have an empty type.
        Dim types = lv.Items.Cast(Of ListViewItem).ToDictionary(Function(i) i.SubItems(1).Text, Function(i) i.Text & "|" & i.ImageIndex)
        Assert.Equal(" S / RC / SRC|0", types("a"))
        Assert.Equal(" WRC|1", types("b"))
        Assert.Equal("|2", types("sub"))
        ' The time column shows the write time set in the constructor, down to hours and minutes.
        Assert.Equal("2024/01/02 00:00", lv.Items.Cast(Of ListViewItem).First(Function(i) i.SubItems(1).Text = "a").SubItems(2).Text)
    End Sub

    <Fact>
    Public Sub StartWithAMissingDefaultFolderListsNothing()
        ' The folder does not exist, so the list stays empty and txtExDir is left blank.
        Seed("DefFolder", dir & "/gone")
        Dim f = Start()
        Assert.Empty(Names(f))
        Assert.Equal("", Ctl(Of TextBox)(f, "txtExDir").Text)
    End Sub

    <Fact>
    Public Sub FolderLinkListsTheChosenFolder()
        ' No DefFolder is seeded, so nothing is listed until a folder is chosen through the link.
        Seed()
        Dim f = Start()
        Assert.Empty(Names(f))
        Click(f, "LinkNewFolder_LinkClicked", Choose(f, dir))
        ' Fld reads the private field strExDir that holds the current folder.
        Assert.Equal(dir, CStr(Fld(f, "strExDir")))
        Assert.Equal({"a", "b", "c", "sub"}, Names(f).OrderBy(Function(s) s).ToArray())
    End Sub

    ' ---- sorting ----

    <Fact>
    Public Sub ColumnsSortAscendingThenDescending()
        Seed("DefFolder", dir)
        Dim f = Start()
        ' The order before any sort, used later to check the type column.
        Dim scan = Names(f)
        ' Simulates a header click on column n.
        Dim col = Sub(n As Integer) Handler(f, "ListViewEx_ColumnClick", New ColumnClickEventArgs(n))

        col(1)
        Assert.Equal({"a", "b", "c", "sub"}, Names(f))
        ' A second click on the same column reverses the order.
        col(1)
        Assert.Equal({"sub", "c", "b", "a"}, Names(f))
        ' Time column: b 2023, a 2024, c 2025, sub 2026.
        col(2)
        Assert.Equal({"b", "a", "c", "sub"}, Names(f))
        col(2)
        Assert.Equal({"sub", "c", "a", "b"}, Names(f))
        ' Type column: scan order reversed, then scan order again.
        col(0)
        Assert.Equal(scan.Reverse().ToArray(), Names(f))
        col(0)
        Assert.Equal(scan, Names(f))
        ' A rebuild resets the name column, so its next click is ascending again.
        col(1)
        Assert.Equal({"a", "b", "c", "sub"}, Names(f))
    End Sub

    ' ---- folders ----

    <Fact>
    Public Sub OpenFolderRowGoesIntoItAndUpperFolderComesBack()
        Seed("DefFolder", dir)
        Dim f = Start()
        Pick(f, "sub")
        Click(f, "LinkRun_LinkClicked")
        ' The launcher joins the folder and the row name with a backslash.
        Assert.Equal(dir & "\sub", Ctl(Of TextBox)(f, "txtExDir").Text)
        Assert.Equal({"x"}, Names(f))

        Click(f, "LinkUpperFolder_LinkClicked")
        ' Going up from a subfolder shows no message.
        Assert.Empty(Modal.Seen)
        Assert.Equal(dir, CStr(Fld(f, "strExDir")))
        Assert.Contains("sub", Names(f))
    End Sub

    <Fact>
    Public Sub FolderWithADotInItsNameOpens()
        ' A dot in a folder name must not make the row count as a file with an extension.
        Directory.CreateDirectory(dir & "/old.2023")
        File.WriteAllText(dir & "/old.2023/o.ble", "o")
        Seed("DefFolder", dir)
        Dim f = Start()
        Pick(f, "old.2023")
        Click(f, "LinkRun_LinkClicked")
        Assert.Equal(dir & "\old.2023", Ctl(Of TextBox)(f, "txtExDir").Text)
        Assert.Equal({"o"}, Names(f))
    End Sub

    <Fact>
    Public Sub UpperFolderStopsBelowTheRoot()
        ' index 0 is empty for an absolute path, so this gives the first folder under the root.
        Dim top = "/" & dir.Split("/"c)(1)
        Seed("DefFolder", top)
        Dim f = Start()
        ' From one level below the root, going up is refused with a message and strExDir is
        ' unchanged.
        Click(f, "LinkUpperFolder_LinkClicked")
        Assert.Contains(Modal.Seen, Function(s) s.Contains("上位のフォルダを表示できません"))
        Assert.Equal(top, CStr(Fld(f, "strExDir")))
    End Sub

    <Fact>
    Public Sub RefreshShowsFilesAddedSinceListing()
        Seed("DefFolder", dir)
        Dim f = Start()
        ' The file is written after the listing, so only a refresh shows it.
        File.WriteAllText(dir & "/d.blw", "d")
        Assert.DoesNotContain("d", Names(f))
        Click(f, "LinkUpdateData_LinkClicked")
        Assert.Contains("d", Names(f))
    End Sub

    ' ---- editors ----

    <Fact>
    Public Sub SelectedFileOpensInTheEditorOfItsType()
        Seed("DefFolder", dir)
        Dim f = Start()
        ' Removes records from earlier starts, so Recorded waits for this run's editor.
        File.Delete(ExeDir & "/BE6.txt")
        File.Delete(ExeDir & "/BEW2.txt")
        Pick(f, "a")
        Click(f, "LinkRun_LinkClicked")
        ' A .ble row starts BE6 and a .blw row starts BEW2, each given the full path with a
        ' backslash.
        Assert.Equal(dir & "\a.ble", Recorded("BE6"))
        Pick(f, "b")
        Click(f, "ListViewEx_DoubleClick")
        Assert.Equal(dir & "\b.blw", Recorded("BEW2"))
        Assert.Empty(Modal.Seen)
    End Sub

    <Fact>
    Public Sub EditorLinksStartTheEditorsWithoutAFile()
        Seed()
        Dim f = Start()
        File.Delete(ExeDir & "/BE6.txt")
        File.Delete(ExeDir & "/BEW2.txt")
        ' The MouseClick handlers are called with no dialog callback.
        Modal.Run(Sub() Handler(f, "LinkBE6_MouseClick"))
        ' An empty record means the editor started without a file argument.
        Assert.Equal("", Recorded("BE6"))
        Modal.Run(Sub() Handler(f, "LinkBEW2_MouseClick"))
        Assert.Equal("", Recorded("BEW2"))
    End Sub

    <Fact>
    Public Sub VersionLabelsShowTheEditorsFileVersions()
        Seed()
        Dim f = Start()
        Assert.Equal("Ver.6.2.0.15", Ctl(Of Label)(f, "LabelVerBE").Text)
        Assert.Equal("Ver.2.1.0.3", Ctl(Of Label)(f, "LabelVerBEW").Text)
    End Sub

    <Fact>
    Public Sub WithoutTheEditorsVersionsAreDashesAndRunReportsTheMissingProgram()
        ' dest holds no editors, so neither version can be read and starting one fails with a
        ' message.
        Seed("Path", dest)
        Dim f = Start()
        Assert.Equal("-", Ctl(Of Label)(f, "LabelVerBE").Text)
        Assert.Equal("-", Ctl(Of Label)(f, "LabelVerBEW").Text)
        Click(f, "LinkBEW2_MouseClick")
        Assert.Contains(Modal.Seen, Function(s) s.Contains("BEW2.Exe が見つかりません"))
    End Sub

    ' ---- file operations ----

    <Fact>
    Public Sub CopyCopiesTheSelectedFilesToTheChosenFolder()
        Seed("DefFolder", dir)
        Dim f = Start()
        ' sub is selected too, but only the two files arrive in dest.
        Pick(f, "a", "b", "sub")
        Click(f, "LinkCopy_LinkClicked", Choose(f, dest))
        Assert.Equal({"a.ble", "b.blw"}, Directory.GetFileSystemEntries(dest).Select(Function(p) IO.Path.GetFileName(p)).OrderBy(Function(s) s).ToArray())
        ' A copy leaves the source file in place.
        Assert.True(File.Exists(dir & "/a.ble"))
    End Sub

    <Fact>
    Public Sub MoveMovesTheSelectedFileAndRelists()
        Seed("DefFolder", dir)
        Dim f = Start()
        Pick(f, "c")
        Click(f, "LinkMove_LinkClicked", Choose(f, dest))
        Assert.True(File.Exists(dest & "/c.ble"))
        Assert.False(File.Exists(dir & "/c.ble"))
        ' After the move the list is rebuilt without the moved file.
        Assert.DoesNotContain("c", Names(f))
    End Sub

    <Fact>
    Public Sub CopyAndMoveRefuseTheSameFolder()
        Seed("DefFolder", dir)
        Dim f = Start()
        Pick(f, "a")
        Click(f, "LinkCopy_LinkClicked", Choose(f, dir))
        Assert.Contains(Modal.Seen, Function(s) s.Contains("コピー先とコピー元が同じになっています"))
        Pick(f, "a")
        Click(f, "LinkMove_LinkClicked", Choose(f, dir))
        Assert.Contains(Modal.Seen, Function(s) s.Contains("移動先と移動元が同じになっています"))
        ' Neither refused operation touched the file.
        Assert.True(File.Exists(dir & "/a.ble"))
    End Sub

    <Fact>
    Public Sub CopyIntoTheCurrentSubFolderIsRefused()
        Seed("DefFolder", dir)
        Dim f = Start()
        Pick(f, "sub")
        Click(f, "LinkRun_LinkClicked")
        Pick(f, "x")
        ' The chosen path uses "/" while the current folder is shown with "\"; the launcher still
        ' treats them as the same folder.
        Click(f, "LinkCopy_LinkClicked", Choose(f, dir & "/sub"))
        Assert.Contains(Modal.Seen, Function(s) s.Contains("コピー先とコピー元が同じになっています"))
        ' The file keeps its content, so nothing was copied over it.
        Assert.Equal("x", File.ReadAllText(dir & "/sub/x.ble"))
    End Sub

    <Fact>
    Public Sub SelectionChecks()
        Seed("DefFolder", dir)
        Dim f = Start()
        ' With no selection, Run reports that an item must be selected.
        Pick(f)
        Click(f, "LinkRun_LinkClicked")
        Assert.Contains(Modal.Seen, Function(s) s.Contains("項目を選択してください"))
        Pick(f, "a", "b")
        ' Rename needs exactly one selected item.
        Click(f, "LinkRename_LinkClicked")
        Assert.Contains(Modal.Seen, Function(s) s.Contains("項目を一つだけ選択してください"))
        Pick(f, "sub")
        Click(f, "LinkRename_LinkClicked")
        Assert.Contains(Modal.Seen, Function(s) s.Contains("フォルダの名前を変更することはできません"))
        ' Folders are skipped by copy, move and delete; with nothing else selected nothing happens.
        Pick(f, "sub")
        Click(f, "LinkDelete_LinkClicked")
        Assert.Empty(Modal.Seen)
        Assert.True(Directory.Exists(dir & "/sub"))
    End Sub

    <Fact>
    Public Sub RenameKeepsTheExtensionAndReportsATakenName()
        Seed("DefFolder", dir)
        Dim f = Start()
        Pick(f, "a")
        ' Only the base name is typed; the extension .ble is kept.
        Click(f, "LinkRename_LinkClicked", Answer("alpha"))
        Assert.True(File.Exists(dir & "/alpha.ble"))
        Assert.False(File.Exists(dir & "/a.ble"))
        Assert.Contains("alpha", Names(f))

        Pick(f, "alpha")
        ' c.ble already exists, so the rename fails and alpha.ble keeps its name.
        Click(f, "LinkRename_LinkClicked", Answer("c"))
        Assert.Contains(Modal.Seen, Function(s) s.Contains("ファイル名の変更に失敗しました"))
        Assert.True(File.Exists(dir & "/alpha.ble"))
    End Sub

    <Fact>
    Public Sub DeleteRemovesTheSelectedFiles()
        Seed("DefFolder", dir)
        Dim f = Start()
        Pick(f, "a", "b")
        Click(f, "LinkDelete_LinkClicked")
        Assert.False(File.Exists(dir & "/a.ble"))
        Assert.False(File.Exists(dir & "/b.blw"))
        ' The deleted files are gone from the rebuilt list; the unselected c and sub remain.
        Assert.Equal({"c", "sub"}, Names(f).OrderBy(Function(s) s).ToArray())
    End Sub

    <Fact>
    Public Sub MakeFolderCreatesItInTheCurrentFolder()
        Seed()
        Dim f = Start()
        ' Without a current folder, making a folder is refused.
        Click(f, "LinkMakeDir_LinkClicked", Answer("new"))
        Assert.Contains(Modal.Seen, Function(s) s.Contains("現在のフォルダが指定されていません"))

        Click(f, "LinkNewFolder_LinkClicked", Choose(f, dir))
        Click(f, "LinkMakeDir_LinkClicked", Answer("new"))
        Assert.True(Directory.Exists(dir & "/new"))
        Assert.Contains("new", Names(f))
        ' Making a folder with a name that already exists is refused.
        Click(f, "LinkMakeDir_LinkClicked", Answer("new"))
        Assert.Contains(Modal.Seen, Function(s) s.Contains("同名のフォルダがすでに存在します"))
    End Sub

    ' ---- settings ----

    <Fact>
    Public Sub ViewOptionsDefaultFolderIsKeptAcrossStarts()
        Seed()
        Dim f = Start()
        Click(f, "LinkNewFolder_LinkClicked", Choose(f, dir))
        ' btnCurrent followed by OK stores the current folder as DefFolder in the registry.
        Click(f, "LinkViewOpt_LinkClicked", Sub(dlg)
                                                 Ctl(Of Button)(dlg, "btnCurrent").PerformClick()
                                                 Ctl(Of Button)(dlg, "btnOK").PerformClick()
                                             End Sub)
        Assert.Equal(dir, CStr(Reg("DefFolder")))
        ' The form is closed before the next Start, which then reads the stored folder.
        Handler(f, "LinkClose_LinkClicked")

        f = Start()
        Assert.Equal(dir, Ctl(Of TextBox)(f, "txtExDir").Text)
        Assert.Contains("a", Names(f))
        ' Turning the option off stores an empty folder, so the next start lists nothing.
        Dim wasOn As Boolean
        Click(f, "LinkViewOpt_LinkClicked", Sub(dlg)
                                                 wasOn = Ctl(Of CheckBox)(dlg, "chkDefaultExDir").Checked
                                                 Ctl(Of CheckBox)(dlg, "chkDefaultExDir").Checked = False
                                                 Ctl(Of Button)(dlg, "btnOK").PerformClick()
                                             End Sub)
        Assert.True(wasOn)
        Assert.Equal("", CStr(Reg("DefFolder")))
        Handler(f, "LinkClose_LinkClicked")
        ' A new start with the empty DefFolder lists nothing.
        Assert.Empty(Names(Start()))
    End Sub

    <Fact>
    Public Sub UserFileFolderIsSavedAndAMissingOneFallsBackToDocuments()
        Seed()
        Dim f = Start()
        Click(f, "LinkUserPath_LinkClicked", Choose(f, dest))
        Assert.Equal(dest, Ctl(Of TextBox)(f, "txtUserPath").Text)
        Assert.Equal(dest, CStr(Reg("UserFile")))
        ' A new start reads UserFile back into txtUserPath.
        Assert.Equal(dest, Ctl(Of TextBox)(Start(), "txtUserPath").Text)

        Seed("UserFile", dir & "/gone")
        ' A UserFile folder that does not exist falls back to BuildingEditorPro2 under the
        ' Personal folder.
        Assert.Equal(Environment.GetFolderPath(Environment.SpecialFolder.Personal) & "\BuildingEditorPro2", Ctl(Of TextBox)(Start(), "txtUserPath").Text)
    End Sub

    <Fact>
    Public Sub CheckBoxesAreKeptAcrossStarts()
        ' Auto 0 leaves its box unchecked, while Backup 0 checks its box.
        Seed("Auto", 0, "Backup", 0)
        Dim f = Start()
        Assert.False(Ctl(Of CheckBox)(f, "ChkAutoUpdate").Checked)
        Assert.True(Ctl(Of CheckBox)(f, "ChkAutoBackup").Checked)
        Ctl(Of CheckBox)(f, "ChkAutoUpdate").Checked = True
        Ctl(Of CheckBox)(f, "ChkAutoBackup").Checked = False
        Handler(f, "LinkClose_LinkClicked")
        ' Closing either disposes the form or hides it; both are accepted.
        Assert.True(f.IsDisposed OrElse Not f.Visible)
        ' Backup holds the inverse of its check box.
        Assert.Equal(1, CInt(Reg("Auto")))
        Assert.Equal(1, CInt(Reg("Backup")))

        f = Start()
        Assert.True(Ctl(Of CheckBox)(f, "ChkAutoUpdate").Checked)
        Assert.False(Ctl(Of CheckBox)(f, "ChkAutoBackup").Checked)
    End Sub

    <Fact>
    Public Sub FirstStartOffersADesktopShortcutOnce()
        ' dest serves as the desktop folder. The variable's old value is restored in Finally so
        ' later tests are unaffected.
        Dim desk = dest
        Dim old = Environment.GetEnvironmentVariable("XDG_DESKTOP_DIR")
        Environment.SetEnvironmentVariable("XDG_DESKTOP_DIR", desk)
        Try
            ' ShowActivate 0 marks a first start, which offers the shortcut.
            Seed("ShowActivate", 0)
            Modal.Run(Sub() Start(), Sub(dlg)
                                         ' The Yes button is found by its text and clicked to
                                         ' accept the offer.
                                         Dim yes = dlg.Controls.OfType(Of Button).First(Function(b) b.Text = "Yes")
                                         yes.PerformClick()
                                     End Sub)
            Assert.Contains(Modal.Seen, Function(s) s.Contains("デスクトップにプログラムのショートカットを作成しますか?"))
            ' The shortcut is read as plain text and checked for its TargetPath and Description
            ' lines.
            Dim lnk = File.ReadAllText(desk & "/Building Editor Pro2.lnk")
            Assert.Contains("TargetPath=" & ExeDir & "\", lnk)
            Assert.Contains("Description=Building Editor Pro2", lnk)
            ' ShowActivate is set to 1 after the offer, so the second start below shows no dialog.
            Assert.Equal(1, CInt(Reg("ShowActivate")))

            Modal.Run(Sub() Start())
            Assert.Empty(Modal.Seen)
        Finally
            Environment.SetEnvironmentVariable("XDG_DESKTOP_DIR", old)
        End Try
    End Sub

    ' ---- information links (their files are not installed) ----

    <Theory>
    <InlineData("LinkHelp_LinkClicked", "BEPro2.chm が見つかりません")>
    <InlineData("LinkTutrial_BE_LinkClicked", "ファイルが見つかりません")>
    <InlineData("LinkTutrial_BEW_LinkClicked", "ファイルが見つかりません")>
    <InlineData("LinkHistoryBE6_LinkClicked", "History_BE6.htm が見つかりません")>
    <InlineData("LinkHistoryBEW2_LinkClicked", "History_BEW2.htm が見つかりません")>
    <InlineData("LinkAbout_LinkClicked", "about.htm が見つかりません")>
    <InlineData("LinkToXML_LinkClicked", "プログラムファイルが見つかりません")>
    <InlineData("LinkToChart_LinkClicked", "プログラムファイルが見つかりません")>
    <InlineData("LinkUpdate_LinkClicked", "体験版ではこの機能は使えません")>
    Public Sub InformationLinksGiveTheirOwnMessage(ByVal link As String, ByVal message As String)
        ' The files these links open are not installed, so each link answers with its own message;
        ' the update link reports that the trial version cannot use it.
        Seed()
        Dim f = Start()
        Click(f, link)
        Assert.Contains(Modal.Seen, Function(s) s.Contains(message))
    End Sub

End Class
