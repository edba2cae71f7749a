' Runs a launcher window that starts two product executables, browses a folder of their data
' files, and copies, moves, renames or deletes files in it. On load it makes sure a per-user
' registry key exists and reads paths and flags from it. On close it writes the checkbox flags
' back, and several link handlers each save one value as soon as it changes. The file browser
' keeps three parallel ArrayLists that SearchFiles fills through SearchFile and SearchFolder.
' InitExList turns those lists into ListView rows whose image index encodes the entry type, and
' RunFromEx, SetExSel and the rename handler read that index back to rebuild full paths. Every
' change of folder and most file operations end with SearchFiles, so the lists and rows match the
' disk again.
Imports System.IO
Imports Microsoft.Win32

Public Class frmMain

    ''' <summary>
    ''' Registry path under HKEY_CURRENT_USER that holds every setting this form reads or writes.
    ''' frmMain_Load creates it if absent, and the other writers open it without checking for
    ''' Nothing, so they rely on Load having run first.
    ''' </summary>
    Private Const KEY_START As String = "Software\Structure\BuildingEditorPro2\Startup"
    Private Const PATH_CHAR As String = "\"                         'パス区切り記号
    Private Const ERR_MSG1 As String = "項目を選択してください"                'エラーメッセージ１
    Private Const ERR_MSG2 As String = "ファイルが見つかりません"              'エラーメッセージ２
    Private Const VAL_DIR As String = "Dir"
    Private Const VAL_PATH As String = "Path"
    Private Const VAL_FOLDER As String = "ShowFolder"
    Private Const VAL_DEFAULT_FOLDER As String = "DefFolder"
    Private Const VAL_USER_PATH As String = "UserFile"
    Private Const VAL_AUTO_UPDATE As String = "Auto"                    'プログラム起動時に自動更新
    ''' <summary>
    ''' Stored inverted in both Load and FormClosed: 0 means backup on (checkbox ticked) and 1 means
    ''' off.
    ''' </summary>
    Private Const VAL_NO_BACKUP As String = "Backup"                    'データファイルの自動バックアップ
    Private Const DEFAULT_USER_PATH As String = PATH_CHAR & "BuildingEditorPro2"               '既定のパス
    ''' <summary>
    ''' Codes 1 and 2 are the two file types in EXT_NAME. Each ListView image index is the code
    ''' minus 1, so folders use image 2.
    ''' </summary>
    Private Const FOLDER_INDEX As Integer = 3                           'フォルダを示すアイコンのインデックス

    ''' <summary>
    ''' Element 0 of these three arrays is a placeholder, so a product or entry-type code of 1 or 2
    ''' indexes them directly, and EXE_NAME(n), EXE_TITLE(n) and EXT_NAME(n) describe the same
    ''' product.
    ''' </summary>
    Private EXE_NAME() As String = {"", "BE6.Exe", "BEW2.Exe"}    '製品名
    Private EXE_TITLE() As String = {"", " S / RC / SRC", " WRC"}  '製品タイトル
    Private EXT_NAME() As String = {"", "ble", "blw"}             '拡張子

    Private Const HELP_FILE As String = "BEPro2.chm"                    'ヘルプファイル名
    Private Const DIR_TOOLS As String = "Tools\"
    Private Const DIR_DOCS As String = "Docs\"
    Private Const DIR_SAMPLES As String = "Samples\"

    Private strApp As String               'プログラムのフォルダ名/EXEファイル名
    Private strHelp As String              'ヘルプファイル名
    Private strDefaultDir As String        'プログラム起動時の既定のフォルダ

    Private strProgramPath As String
    Private strUserPath As String         '一時ファイルの格納先
    Private strMyDoc As String            'マイドキュメント
    Private strExDir As String            'ファイル表示フォルダ名
    Private strDefaultExDir As String     '既定のファイル表示フォルダ名

    ''' <summary>
    ''' Parallel lists filled together by SearchFile and SearchFolder: the same position in each
    ''' holds one entry's type code as text, its file or folder name, and its last-write time as
    ''' text. They must stay equal in length because InitExList indexes all three with one counter.
    ''' </summary>
    Private strExIndex As New ArrayList
    Private strExName As New ArrayList
    Private strExTime As New ArrayList
    ''' <summary>
    ''' File names without folder for the selected files, rebuilt by SetExSel. The copy, move and
    ''' delete handlers prefix strExDir again.
    ''' </summary>
    Private strExSel As New ArrayList

    Private ColumnSort As Integer
    ''' <summary>
    ''' Toggled by ListViewEx_ColumnClick through (value + 1) Mod 2. SortContents 0 keeps the
    ''' gathered order and 1 reverses it. SortName and SortTime start at -1, so the first click
    ''' yields 0.
    ''' </summary>
    Private SortContents As Integer
    Private SortName As Integer
    Private SortTime As Integer
    ''' <summary>
    ''' When True, SearchFiles adds subfolders to the list and LinkMakeDir refreshes it after
    ''' creating a folder.
    ''' </summary>
    Private bShowFolder As Boolean

    ''' <summary>
    ''' True when a default browse folder is stored and still exists; Load then lists that folder at
    ''' startup.
    ''' </summary>
    Private bDefaultExDir As Boolean

    ''' <summary>
    ''' Loaded from the registry. A value of 0 makes frmMain_Paint offer once to create a desktop
    ''' shortcut and then store 1.
    ''' </summary>
    Private nShowActivate As Integer = 0 'ユーザー認証の表示
    Private Const VAL_ACTIVATE As String = "ShowActivate"

    ''' <summary>
    ''' A value above zero marks trial mode: Load changes the title and hides LinkActivate, and
    ''' LinkUpdate refuses to run.
    ''' </summary>
    Private nTrial As Integer = 1

    ''' <summary>
    ''' Settles the program path before deriving the help file and version labels from it, and opens
    ''' the registry key before reading any value. The key is closed before SearchFiles and
    ''' UpdateBrowser run.
    ''' </summary>
    Private Sub frmMain_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim strPath As String
        Dim nAutoUpdate As Integer                      'プログラム起動時自動更新
        Dim nNoBackup As Integer

        'プログラムのフルパスを取得、フォルダ名を取得
        strApp = Application.ExecutablePath
        strApp = IO.Path.GetDirectoryName(strApp)
        ' Guarantees a trailing backslash so file names can be appended directly, e.g. "C:\App"
        ' becomes "C:\App\"; a root such as "C:\" already ends with one.
        If Microsoft.VisualBasic.Right(strApp, 1) <> PATH_CHAR Then
            strApp = strApp & PATH_CHAR
        End If

        '登録情報の読み込み
        'エラーが発生（登録キーがない）した場合は新規作成する
        Try
            Dim RegKey As Microsoft.Win32.RegistryKey
            ' OpenSubKey returns Nothing when the key is missing, so Close raises and the Catch
            ' creates the key instead, which lets the OpenSubKey below find it.
            RegKey = Microsoft.Win32.Registry.CurrentUser.OpenSubKey(KEY_START, True)
            RegKey.Close()
        Catch
            Dim RegKey As Microsoft.Win32.RegistryKey
            RegKey = Microsoft.Win32.Registry.CurrentUser.CreateSubKey(KEY_START)
            RegKey.Close()
        End Try

        Dim key As RegistryKey
        key = Microsoft.Win32.Registry.CurrentUser.OpenSubKey(KEY_START, True)

        '自動更新のフラグを取得
        nAutoUpdate = key.GetValue(VAL_AUTO_UPDATE, 0)
        nNoBackup = key.GetValue(VAL_NO_BACKUP, 0)
        nShowActivate = key.GetValue(VAL_ACTIVATE, 0)

        'プログラムファイル格納先
        strPath = key.GetValue(VAL_PATH, "")
        ' An empty or absent Path value falls back to the launcher's own folder. A stored path
        ' gets a trailing backslash added the same way as strApp.
        If strPath <> "" Then
            If Microsoft.VisualBasic.Right(strPath, 1) <> PATH_CHAR Then strPath = strPath & PATH_CHAR
            strProgramPath = strPath
        Else
            strProgramPath = strApp
        End If

        'プログラム起動時の既定のフォルダ
        strDefaultDir = key.GetValue(VAL_DIR, "")

        'マイドキュメント
        strMyDoc = Environment.GetFolderPath(Environment.SpecialFolder.Personal)

        'ユーザー定義ファイルの格納先
        strUserPath = strMyDoc & DEFAULT_USER_PATH
        ' The stored user folder is used only if it still exists; otherwise the default under My
        ' Documents stays.
        strPath = key.GetValue(VAL_USER_PATH, "")
        If strPath <> "" And Directory.Exists(strPath) Then
            strUserPath = strPath
        End If
        txtUserPath.Text = strUserPath

        ' Inverted flag: 0, which is also the first-run default, ticks the checkbox.
        If nNoBackup = 0 Then
            ChkAutoBackup.Checked = True
        Else
            ChkAutoBackup.Checked = False
        End If

        'ヘルプファイル名
        strHelp = strProgramPath & HELP_FILE
        ' Cleared when the file is missing, so LinkHelp_LinkClicked can test for an empty string
        ' instead of checking the disk again.
        If File.Exists(strHelp) = False Then
            strHelp = ""
        End If

        'ファイル一覧にフォルダを表示
        bShowFolder = True


        '実行形式のファイル一覧表示フォルダをデフォルトに設定する
        bDefaultExDir = False
        ' A stored default folder counts as enabled only when it is non-empty and still exists.
        ' Otherwise bDefaultExDir stays False and the list starts empty.
        strPath = key.GetValue(VAL_DEFAULT_FOLDER, "")
        If strPath <> "" And Directory.Exists(strPath) Then
            strDefaultExDir = strPath
            bDefaultExDir = True
        End If

        key.Close()

        'ファイル一覧の関連
        SortContents = 0                                '並び順（種類）
        SortName = -1                                   '並び順（名前）
        SortTime = -1                                   '並び順（時刻）
        '既定のフォルダ名設定があればドキュメントフォルダを一覧表示する
        If bDefaultExDir = True Then
            ' SearchFiles reads strExDir, so it must be set first.
            strExDir = strDefaultExDir
            SearchFiles()
        End If

        ' Each label shows its product's file version, or "-" when the executable is absent from
        ' strProgramPath.
        LabelVerBE.Text = GetVerInfo(1)
        LabelVerBEW.Text = GetVerInfo(2)

        '自動更新の設定
        If nAutoUpdate > 0 Then
            ' Any positive stored Auto value ticks the box and loads the information page into
            ' WebBrowser1 right away.
            ChkAutoUpdate.Checked = True
            UpdateBrowser()
        End If
        ' In trial mode the window title is replaced and the activation link is hidden.
        If nTrial > 0 Then
            Me.Text = "Building Editor Professional 2 体験版"
            LinkActivate.Visible = False
        End If

    End Sub

    ''' <summary>
    ''' Writes back only the two checkbox flags; the other settings are saved when they change. The
    ''' key is opened without a Nothing check, relying on Load having created it.
    ''' </summary>
    Private Sub frmMain_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

        'ユーザー設定の保存
        Dim nChecked As Integer
        Dim key As RegistryKey
        key = Microsoft.Win32.Registry.CurrentUser.OpenSubKey(KEY_START, True)

        '自動更新のフラグを保存
        nChecked = 0
        ' A ticked box stores 1, which matches Load's test of > 0.
        If ChkAutoUpdate.Checked = True Then nChecked = 1
        key.SetValue(VAL_AUTO_UPDATE, nChecked)

        'データファイルの自動バックアップ
        If ChkAutoBackup.Checked = True Then
            nChecked = 0
        Else
            nChecked = 1
        End If
        ' Stored inverted, as Load expects: ticked saves 0 and unticked saves 1.
        key.SetValue(VAL_NO_BACKUP, nChecked)

        key.Close()

    End Sub

    ''' <summary>
    ''' Creates a .lnk file on the user's desktop through the late-bound WScript.Shell COM object.
    ''' Saving over an existing shortcut of the same name replaces it.
    ''' </summary>
    Private Sub MakeShortcut()

        'ショートカットの作成
        Dim WSH, lnk As Object
        Dim quicklaunch As String

        WSH = CreateObject("WScript.Shell")
        quicklaunch = Environment.GetFolderPath(Environment.SpecialFolder.DesktopDirectory)

        lnk = WSH.CreateShortcut(quicklaunch & "\" & "Building Editor Pro2" & ".lnk")
        ' The target is the launcher's own file name under strProgramPath, so a registry Path
        ' elsewhere redirects it, e.g. Path "D:\Prog" with "X.exe" gives "D:\Prog\X.exe".
        lnk.targetpath = strProgramPath & System.IO.Path.GetFileName(Application.ExecutablePath)
        lnk.description = "Building Editor Pro2"
        lnk.save()
        lnk = Nothing

    End Sub

    Private Function GetVerInfo(ByVal nProduct As Integer) As String

        Dim strVer As String
        Dim strFile As String

        strVer = "-"
        strFile = strProgramPath & EXE_NAME(nProduct)
        If File.Exists(strFile) Then
            Dim fvi As System.Diagnostics.FileVersionInfo
            fvi = System.Diagnostics.FileVersionInfo.GetVersionInfo(strFile)
            strVer = "Ver." & fvi.FileMajorPart & "." & fvi.FileMinorPart
            strVer = strVer & "." & fvi.FileBuildPart & "." & fvi.FilePrivatePart
        End If

        GetVerInfo = strVer

    End Function

    ''' <summary>
    ''' Rebuilds the parallel lists from strExDir and redraws ListViewEx. A folder that does not
    ''' exist, including the empty string, resets strExDir to "" and empties the list, after which
    ''' the up, refresh and new-folder handlers do nothing or warn. Entries are gathered as type 1
    ''' files, then type 2 files, then folders, and SortContents is reset to 0 so InitExList shows
    ''' that order.
    ''' </summary>
    Private Sub SearchFiles()

        If Directory.Exists(strExDir) = False Then
            strExDir = ""
            txtExDir.Text = ""
            strExIndex.Clear()
            strExName.Clear()
            strExTime.Clear()
            ListViewEx.Items.Clear()
            Exit Sub
        End If

        txtExDir.Text = strExDir

        strExIndex.Clear()
        strExName.Clear()
        strExTime.Clear()

        Dim nIndex As Integer
        For nIndex = 1 To 2
            SearchFile(EXT_NAME(nIndex), nIndex)
        Next

        If bShowFolder = True Then
            SearchFolder(FOLDER_INDEX)
        End If

        SortContents = 0

        InitExList()

    End Sub

    ''' <summary>
    ''' Appends one entry for each file matching "*." &amp; strExt in strExDir, tagged with nIndex.
    ''' Times are stored as strings through CStr and parsed back to Date in InitExList, so both
    ''' steps depend on the same current culture.
    ''' </summary>
    Private Sub SearchFile(ByVal strExt As String, ByVal nIndex As Integer)

        Dim Directory As String
        For Each Directory In System.IO.Directory.GetFiles(strExDir, "*." & strExt)
            strExIndex.Add(CStr(nIndex))
            strExName.Add(System.IO.Path.GetFileName(Directory))
            strExTime.Add(CStr(System.IO.File.GetLastWriteTime(Directory)))
        Next

    End Sub

    ''' <summary>
    ''' Adds each immediate subfolder with the folder code; File.GetLastWriteTime is given the
    ''' directory path here as well.
    ''' </summary>
    Private Sub SearchFolder(ByVal nIndex As Integer)

        Dim Directory As String
        For Each Directory In System.IO.Directory.GetDirectories(strExDir)
            strExIndex.Add(CStr(nIndex))
            strExName.Add(System.IO.Path.GetFileName(Directory))
            strExTime.Add(CStr(System.IO.File.GetLastWriteTime(Directory)))
        Next
    End Sub

    ''' <summary>
    ''' Clears any column sorter first so the rows appear in the order built here. With SortContents
    ''' 1 the loop walks the lists backward: with 5 entries, row 0 takes entry 4. SortName and
    ''' SortTime are reset to -1 so the next column click starts a fresh toggle.
    ''' </summary>
    Private Sub InitExList()

        'ソート指定（複数列）の解除
        ListViewEx.ListViewItemSorter = Nothing

        ListViewEx.Items.Clear()

        Dim strTitle As String
        Dim nCnt, nNum As Integer
        Dim nIndex, nImg As Integer
        Dim timeStamp As Date
        Dim strStamp As String
        For nCnt = 0 To strExName.Count - 1
            Dim item As ListViewItem

            If SortContents = 0 Then
                nNum = nCnt
            Else
                nNum = strExName.Count - 1 - nCnt
            End If

            ' The stored text code converts back to Integer. Files get their product title in
            ' column 0; folders get an empty title.
            nIndex = strExIndex(nNum)
            If nIndex < FOLDER_INDEX Then
                strTitle = EXE_TITLE(nIndex)
            Else
                strTitle = ""
            End If

            ' Implicit conversion from the stored string back to Date before it is formatted for
            ' display.
            timeStamp = strExTime(nNum)
            strStamp = Format(timeStamp, "yyyy/MM/dd HH:mm")

            ' The image index is the code minus 1 (0, 1 or 2), and the readers add 1 to recover
            ' the code, so the ImageList order must follow the codes.
            nImg = nIndex - 1
            item = New ListViewItem(strTitle, nImg)

            ListViewEx.Items.Add(item)
            ' Folders show their full name and files their name without extension, which is why
            ' the callers append "." & EXT_NAME when they rebuild a path.
            item.SubItems.Add(If(nIndex = FOLDER_INDEX, strExName(nNum), System.IO.Path.GetFileNameWithoutExtension(strExName(nNum))))
            item.SubItems.Add(strStamp)

        Next

        SortName = -1
        SortTime = -1

    End Sub

    '長いパス名のマイドキュメント直下を短くして表示
    Private Function GetShortPath(ByVal PathName As String) As String

        Dim ShortPath As String

        If PathName.StartsWith(strMyDoc) Then
            If PathName = strMyDoc Then
                ShortPath = PathName
            Else
                Dim strBase As String
                strBase = strMyDoc.Substring(0, 3) & "..."
                ShortPath = PathName.Replace(strMyDoc, strBase)
            End If
        Else
            ShortPath = PathName
        End If

        Return ShortPath

    End Function

    '該当の実行ファイルを起動する
    '管理者権限が必要
    Private Sub RunExe(ByVal nProduct As Integer, ByVal strParam As String)

        ' nProduct selects the EXE_NAME entry under strProgramPath; a missing file only shows a
        ' message.
        Dim strMsg As String = ""
        Dim strPath As String = strProgramPath & EXE_NAME(nProduct)
        If File.Exists(strPath) = False Then
            MsgBox(EXE_NAME(nProduct) & " が見つかりません", MsgBoxStyle.Critical, "エラー")
            Exit Sub
        End If

        Dim startInfo As New System.Diagnostics.ProcessStartInfo()
        startInfo.UseShellExecute = True
        startInfo.FileName = strPath
        ' With UseShellExecute, the runas verb asks Windows to start the program elevated. If the
        ' user declines, Process.Start raises and the Catch shows the failure message.
        startInfo.Verb = "runas"

        ' Wraps a non-empty argument in double quotes so a data-file path containing spaces
        ' arrives as one argument; an empty string passes no argument.
        If strParam <> "" Then strParam = """" & strParam & """"
        startInfo.Arguments = strParam

        ' The error dialog is parented only when this form sits inside another form; for a
        ' top-level form ParentForm is Nothing and this step is skipped.
        If Me.ParentForm IsNot Nothing Then
            startInfo.ErrorDialog = True
            startInfo.ErrorDialogParentHandle = Me.ParentForm.Handle
        End If
        Try
            Dim p As System.Diagnostics.Process = System.Diagnostics.Process.Start(startInfo)

        Catch
            MsgBox("プログラムの起動に失敗しました", MsgBoxStyle.Critical, "エラー")
        End Try

    End Sub

    ''' <summary>
    ''' Acts on exactly one selected row. A file is opened by starting its product with the rebuilt
    ''' path, e.g. image 1 named "Plan" gives code 2 and runs EXE_NAME(2) with strExDir &amp;
    ''' "\Plan." &amp; EXT_NAME(2). A folder is entered by appending its name to strExDir and
    ''' rescanning.
    ''' </summary>
    Private Sub RunFromEx()

        Dim strPath As String
        Dim nSel As Integer = GetSelIndex()
        If nSel = -1 Then Exit Sub

        Dim strOrg As String = ListViewEx.Items(nSel).SubItems(1).Text
        Dim nIndex As Integer = ListViewEx.Items(nSel).ImageIndex + 1

        If nIndex < FOLDER_INDEX Then
            strPath = strExDir & "\" & strOrg & "." & EXT_NAME(nIndex)
            RunExe(nIndex, strPath)
        ElseIf nIndex = FOLDER_INDEX Then
            strExDir = strExDir & "\" & strOrg
            SearchFiles()
        End If

        ListViewEx.SelectedItems.Clear()

        Exit Sub

    End Sub

    '一覧の項目を一つだけ選択されているか
    Private Function GetSelIndex() As Integer

        ' Returns the one selected row's index, or -1 after a warning when no row or several rows
        ' are selected; callers treat -1 as "do nothing".
        Dim nSelect As Integer = ListViewEx.SelectedItems.Count
        If nSelect = 0 Then
            ShowWarning(ERR_MSG1)
            GetSelIndex = -1
        ElseIf nSelect <> 1 Then
            ShowWarning("項目を一つだけ選択してください")
            GetSelIndex = -1
        Else
            GetSelIndex = ListViewEx.SelectedIndices(0)
        End If

    End Function

    '一覧の選択項目から実行ファイル（データ／入力支援）を選択
    Private Function SetExSel() As Boolean

        ' Fills strExSel from every selected row, skipping folders, and returns True only if at
        ' least one file was added. A selection holding only folders returns False without a
        ' warning, unlike an empty selection.
        Dim nCnt As Integer
        Dim nSelect As Integer = ListViewEx.SelectedItems.Count
        If nSelect = 0 Then
            ShowWarning(ERR_MSG1)
            SetExSel = False
            Exit Function
        End If

        Dim nIdxOrg As Integer
        Dim nIndex As Integer
        Dim strPath As String
        Dim nNum As Integer = 0
        strExSel.Clear()
        For nCnt = 0 To nSelect - 1
            ' After a column sort a row's position no longer matches the parallel lists, so the
            ' path is built from the row's own text and image.
            nIdxOrg = ListViewEx.SelectedItems(nCnt).Index
            nIndex = ListViewEx.Items(nIdxOrg).ImageIndex + 1
            If nIndex < FOLDER_INDEX Then
                strPath = strExDir & "\" & ListViewEx.Items(nIdxOrg).SubItems(1).Text & "." & EXT_NAME(nIndex)
                strExSel.Add(System.IO.Path.GetFileName(strPath))
                nNum = nNum + 1
            End If
        Next

        If nNum > 0 Then
            SetExSel = True
        Else
            SetExSel = False
        End If

    End Function

    Private Sub ShowWarning(ByVal strMessage As String)

        MsgBox(strMessage, MsgBoxStyle.Exclamation, "警告")

    End Sub

    Private Sub ShowError()

        MsgBox("操作に失敗しました", MsgBoxStyle.Critical, "致命的エラー")

    End Sub

    ''' <summary>
    ''' Points WebBrowser1 at the fixed information page; any exception raised while setting Url is
    ''' ignored, so startup and the link click carry on.
    ''' </summary>
    Private Sub UpdateBrowser()

        Try
            WebBrowser1.Url = New Uri("http://www.vendor.example/bepro2_info.html")
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Starts the helper from strApp, not strProgramPath, elevated with the -a argument.
    ''' WaitForExit blocks this form until the helper closes, and a declined elevation or failed
    ''' launch is reported.
    ''' </summary>
    Private Sub GetNRInfo()

        Dim strPath As String = strApp & "BEPro2NR.exe"
        If File.Exists(strPath) = False Then
            MsgBox("認証情報ファイルが見つかりません", MsgBoxStyle.Critical, "エラー")
            Exit Sub
        End If

        Dim startInfo As New System.Diagnostics.ProcessStartInfo()
        startInfo.UseShellExecute = True
        startInfo.FileName = strPath
        startInfo.Verb = "runas"
        startInfo.Arguments = "-a"
        If Me.ParentForm IsNot Nothing Then
            startInfo.ErrorDialog = True
            startInfo.ErrorDialogParentHandle = Me.ParentForm.Handle
        End If
        Try
            Dim p As System.Diagnostics.Process = System.Diagnostics.Process.Start(startInfo)
            p.WaitForExit()
        Catch
            MsgBox("認証情報ファイルの起動に失敗しました", MsgBoxStyle.Critical, "エラー")
        End Try

    End Sub


    ''' <summary>
    ''' Opens the dialog at the current folder; on OK the chosen folder becomes current and is
    ''' rescanned.
    ''' </summary>
    Private Sub LinkNewFolder_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkNewFolder.LinkClicked

        FolderBrowserDialog1.Description = "表示するフォルダを選択してください"
        FolderBrowserDialog1.SelectedPath = strExDir

        If (FolderBrowserDialog1.ShowDialog() = DialogResult.OK) Then
            Dim strDir As String = FolderBrowserDialog1.SelectedPath
            If Microsoft.VisualBasic.Right(strDir, 1) = PATH_CHAR Then
                '今のところ OK
            End If
            strExDir = strDir
            SearchFiles()
        End If

    End Sub

    ''' <summary>
    ''' Moves to the parent unless it is a drive root or there is none: GetDirectoryName("C:\A\B")
    ''' gives "C:\A" and is allowed, but "C:\A" gives "C:\" of length 3, and a root gives Nothing,
    ''' which equals "" in VB, so both are refused.
    ''' </summary>
    Private Sub LinkUpperFolder_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkUpperFolder.LinkClicked

        If strExDir = "" Then Exit Sub

        Dim strDir As String = IO.Path.GetDirectoryName(strExDir)
        If strDir = "" OrElse strDir.Length <= 3 Then
            ShowWarning("上位のフォルダを表示できません")
            Exit Sub
        End If

        strExDir = strDir
        SearchFiles()

    End Sub

    ''' <summary>
    ''' Passes the current and default folders to ViewOptDlg through its public fields and calls
    ''' SetData before showing it. On OK it copies the default back and saves only the folder path;
    ''' Load later treats any stored, existing path as an enabled default. The dialog is disposed
    ''' whether or not OK was chosen.
    ''' </summary>
    Private Sub LinkViewOpt_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkViewOpt.LinkClicked

        Dim dlg As ViewOptDlg = New ViewOptDlg
        dlg.m_strDefaultExDir = strDefaultExDir
        dlg.m_strExDir = strExDir
        dlg.m_bDefaultExDir = bDefaultExDir
        dlg.SetData()

        If dlg.ShowDialog() = Windows.Forms.DialogResult.OK Then
            strDefaultExDir = dlg.m_strDefaultExDir
            bDefaultExDir = dlg.m_bDefaultExDir

            Dim key As RegistryKey
            key = Microsoft.Win32.Registry.CurrentUser.OpenSubKey(KEY_START, True)
            key.SetValue(VAL_DEFAULT_FOLDER, strDefaultExDir)
            key.Close()
        End If
        dlg.Dispose()

    End Sub

    Private Sub LinkUpdateData_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkUpdateData.LinkClicked

        ' Rescans only when a folder is current; with strExDir empty the list stays as it is.
        If strExDir <> "" Then SearchFiles()

    End Sub


    ''' <summary>
    ''' Column 0 is sorted by rebuilding the rows in forward or reversed gathered order instead of
    ''' through a comparer. Columns 1 and 2 install a ListViewItemComparer with the column and a
    ''' toggled 0/1 value, and because InitExList resets the toggles to -1, the first click after
    ''' any rebuild passes 0.
    ''' </summary>
    Private Sub ListViewEx_ColumnClick(sender As Object, e As System.Windows.Forms.ColumnClickEventArgs) Handles ListViewEx.ColumnClick

        '今回クリックされたカラムの番号を取得する
        Dim col As Integer = e.Column

        '最初の列はエクスプローラと同じ動きでソートする（特殊処理）
        If (col = 0) Then
            'ソート指定（複数列）の解除
            ListViewEx.ListViewItemSorter = Nothing

            ' SearchFiles also resets this to 0 after each rescan, so a new folder always starts
            ' in forward order.
            SortContents = (SortContents + 1) Mod 2
            InitExList()

        ElseIf (col = 1) Then
            SortName = (SortName + 1) Mod 2
            ListViewEx.ListViewItemSorter = New ListViewItemComparer(col, SortName)

        ElseIf (col = 2) Then
            SortTime = (SortTime + 1) Mod 2
            ListViewEx.ListViewItemSorter = New ListViewItemComparer(col, SortTime)

        End If

    End Sub

    ''' <summary>
    ''' Double-click and LinkRun share RunFromEx, so both warn when the selection is not exactly one
    ''' row.
    ''' </summary>
    Private Sub ListViewEx_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListViewEx.DoubleClick

        RunFromEx()

    End Sub

    Private Sub LinkRun_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkRun.LinkClicked

        RunFromEx()

    End Sub

    ''' <summary>
    ''' Copies each file in strExSel into the chosen folder, overwriting files of the same name. No
    ''' rescan follows because the current folder's contents do not change. An exception stops the
    ''' loop with one warning, and files already copied stay.
    ''' </summary>
    Private Sub LinkCopy_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkCopy.LinkClicked

        If SetExSel() = False Then
            'メッセージ表示は SetExSel 内で行っている
            ListViewEx.SelectedItems.Clear()
            Exit Sub
        End If

        Dim nCnt As Integer
        Dim strFile As String = ""
        Dim strDest As String = ""
        FolderBrowserDialog1.Description = "コピー先のフォルダを指定してください"
        If (FolderBrowserDialog1.ShowDialog() = DialogResult.OK) Then
            Dim strDir As String = FolderBrowserDialog1.SelectedPath
            ' GetFullPath turns both paths into absolute form before the string comparison, so
            ' copying into the current folder itself is refused.
            If IO.Path.GetFullPath(strDir) = IO.Path.GetFullPath(strExDir) Then
                ShowWarning("コピー先とコピー元が同じになっています")
                ListViewEx.SelectedItems.Clear()
                Exit Sub
            End If

            Try
                For nCnt = 0 To strExSel.Count - 1
                    strFile = strExDir & "\" & strExSel(nCnt)
                    strDest = strDir & "\" & strExSel(nCnt)
                    My.Computer.FileSystem.CopyFile(strFile, strDest, True)
                Next
            Catch ex As Exception
                ShowWarning("ファイルのコピーに失敗しました")
            End Try
        End If

        ListViewEx.SelectedItems.Clear()

    End Sub

    ''' <summary>
    ''' Works like LinkCopy but moves the files and always rescans afterward, because moved files
    ''' leave strExDir. A failure part-way leaves the earlier files already moved.
    ''' </summary>
    Private Sub LinkMove_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkMove.LinkClicked

        If SetExSel() = False Then
            'メッセージ表示は SetExSel 内で行っている
            ListViewEx.SelectedItems.Clear()
            SearchFiles()
            Exit Sub
        End If

        Dim nCnt As Integer
        Dim strFile As String = ""
        Dim strDest As String = ""
        FolderBrowserDialog1.Description = "移動先のフォルダを指定してください"
        If (FolderBrowserDialog1.ShowDialog() = DialogResult.OK) Then
            Dim strDir As String = FolderBrowserDialog1.SelectedPath
            If IO.Path.GetFullPath(strDir) = IO.Path.GetFullPath(strExDir) Then
                ShowWarning("移動先と移動元が同じになっています")
                ListViewEx.SelectedItems.Clear()
                Exit Sub
            End If

            strDir = FolderBrowserDialog1.SelectedPath
            If IO.Path.GetFullPath(strDir) = IO.Path.GetFullPath(strExDir) Then
                ShowWarning("コピー先とコピー元が同じになっています")
                ListViewEx.SelectedItems.Clear()
                Exit Sub
            End If
            Try
                For nCnt = 0 To strExSel.Count - 1
                    strFile = strExDir & "\" & strExSel(nCnt)
                    strDest = strDir & "\" & strExSel(nCnt)
                    ' Overwrite True replaces same-named files in the destination.
                    My.Computer.FileSystem.MoveFile(strFile, strDest, True)
                Next
            Catch ex As Exception
                ShowWarning("ファイルの移動に失敗しました")
            End Try
        End If

        ListViewEx.SelectedItems.Clear()
        SearchFiles()

    End Sub

    ''' <summary>
    ''' Renames one file within strExDir and keeps its extension, because the dialog edits only the
    ''' displayed name and EXT_NAME is appended again. For example, "Plan" renamed to "Plan2" with
    ''' code 1 moves "Plan." &amp; EXT_NAME(1) to "Plan2." &amp; EXT_NAME(1). Folders are refused.
    ''' </summary>
    Private Sub LinkRename_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkRename.LinkClicked

        Dim nSel As Integer = GetSelIndex()
        If nSel = -1 Then Exit Sub

        Dim nIndex As Integer
        nIndex = ListViewEx.Items(nSel).ImageIndex + 1
        If nIndex = FOLDER_INDEX Then
            ShowWarning("フォルダの名前を変更することはできません")
            ListViewEx.SelectedItems.Clear()
            Exit Sub
        End If

        Dim strFile As String = strExDir & "\" & ListViewEx.Items(nSel).SubItems(1).Text & "." & EXT_NAME(nIndex)
        Dim strDest As String
        Dim strExt As String
        Dim strOrg As String

        Dim dlg As New InpNameDlg
        dlg.m_Info1 = "新しいファイル名を入力してください"
        dlg.m_Info2 = "注） 拡張子の入力は不要です"
        dlg.m_Name = ListViewEx.Items(nSel).SubItems(1).Text
        dlg.SetData()
        If (dlg.ShowDialog() = Windows.Forms.DialogResult.OK) Then
            strOrg = dlg.m_Name
            strExt = "." & EXT_NAME(nIndex)
            strDest = strExDir & "\" & strOrg & strExt

            ' An unchanged name needs no move; the list is still rescanned below.
            If (strDest <> strFile) Then
                Try
                    File.Move(strFile, strDest)
                    ListViewEx.Items(nSel).SubItems(1).Text = strOrg
                Catch ex As Exception
                    ShowWarning("ファイル名の変更に失敗しました")
                    Exit Sub
                End Try
            End If
        End If

        dlg.Dispose()
        ListViewEx.SelectedItems.Clear()
        SearchFiles()

    End Sub

    ''' <summary>
    ''' Creates a subfolder of strExDir under the name typed into InpNameDlg, and an existing name
    ''' only warns. An empty name yields strExDir plus a backslash, which exists, so it is reported
    ''' as a duplicate. The list is rescanned only when folders are shown, since otherwise the new
    ''' folder would not appear.
    ''' </summary>
    Private Sub LinkMakeDir_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkMakeDir.LinkClicked

        If strExDir = "" Then
            ShowWarning("現在のフォルダが指定されていません")
            Exit Sub

        End If

        Dim strPath As String
        Dim dlg As New InpNameDlg
        dlg.m_Info1 = "現在のフォルダ内に新しいフォルダを作成します"
        dlg.m_Info2 = "新しいフォルダ名を入力してください"
        dlg.m_Name = ""
        dlg.SetData()

        If (dlg.ShowDialog() = DialogResult.OK) Then
            strPath = strExDir & "\" & dlg.m_Name
            If Directory.Exists(strPath) Then
                ShowWarning("同名のフォルダがすでに存在します")
            Else
                Try
                    Directory.CreateDirectory(strPath)
                Catch ex As Exception
                    ShowWarning("フォルダの作成に失敗しました")
                End Try
            End If
        End If
        dlg.Dispose()

        If bShowFolder = True Then SearchFiles()

    End Sub

    ''' <summary>
    ''' Sends each selected file, skipping folders, to the Recycle Bin without a confirmation prompt
    ''' of its own, then rescans.
    ''' </summary>
    Private Sub LinkDelete_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkDelete.LinkClicked

        If SetExSel() = False Then
            'メッセージ表示は SetExSel 内で行っている
            ListViewEx.SelectedItems.Clear()
            SearchFiles()
            Exit Sub
        End If

        Dim nCnt As Integer
        Dim strFile As String = ""
        Try
            For nCnt = 0 To strExSel.Count - 1
                strFile = strExDir & "\" & strExSel(nCnt)
                ' Files go to the Recycle Bin. Shell error dialogs may appear; any exception ends
                ' the loop without a message. FileIO.FileSystem is called directly because Mono's
                ' My.Computer.FileSystem.DeleteFile with these options looks for a folder and fails.
                FileIO.FileSystem.DeleteFile(strFile, FileIO.UIOption.OnlyErrorDialogs, FileIO.RecycleOption.SendToRecycleBin)
            Next
        Catch ex As Exception
        End Try

        ListViewEx.SelectedItems.Clear()
        SearchFiles()

    End Sub

    ''' <summary>
    ''' Opens the dialog at the user folder only if it still exists. On OK it shows the choice and
    ''' saves it as UserFile, and Load ignores the saved value if that folder later disappears.
    ''' </summary>
    Private Sub LinkUserPath_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkUserPath.LinkClicked

        FolderBrowserDialog1.Description = "ユーザー定義ファイルの格納先を選択してください"
        If (Directory.Exists(strUserPath)) Then
            FolderBrowserDialog1.SelectedPath = strUserPath
        End If

        If FolderBrowserDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            strUserPath = FolderBrowserDialog1.SelectedPath
            txtUserPath.Text = strUserPath

            Dim key As RegistryKey
            key = Microsoft.Win32.Registry.CurrentUser.OpenSubKey(KEY_START, True)
            key.SetValue(VAL_USER_PATH, strUserPath)
            key.Close()
        End If

    End Sub

    Private Sub LinkClose_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkClose.LinkClicked

        Me.Close()

    End Sub

    ''' <summary>
    ''' Opens the PDF under Docs in strProgramPath through the shell's file association after
    ''' checking that it exists; the other document links below follow the same check-then-open
    ''' pattern.
    ''' </summary>
    Private Sub LinkTutrial_BE_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkTutrial_BE.LinkClicked

        Dim strFile As String = strProgramPath & "Docs\Tutrial_BE6.pdf"
        If File.Exists(strFile) = False Then
            MsgBox(ERR_MSG2, MsgBoxStyle.Critical, "エラー")
            Exit Sub
        End If
        System.Diagnostics.Process.Start(strFile)

    End Sub

    Private Sub LinkTutrial_BEW_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkTutrial_BEW.LinkClicked

        Dim strFile As String = strProgramPath & "Docs\Tutrial_BEW2.pdf"
        If File.Exists(strFile) = False Then
            MsgBox(ERR_MSG2, MsgBoxStyle.Critical, "エラー")
            Exit Sub
        End If
        System.Diagnostics.Process.Start(strFile)

    End Sub

    ''' <summary>
    ''' Codes 1 and 2 index EXE_NAME; passing no argument starts the program without a data file.
    ''' </summary>
    Private Sub LinkBE6_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles LinkBE6.MouseClick

        RunExe(1, "")

    End Sub

    Private Sub LinkBEW2_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles LinkBEW2.MouseClick

        RunExe(2, "")

    End Sub

    ''' <summary>
    ''' Reloads the information page on demand, whatever the Auto setting.
    ''' </summary>
    Private Sub LinkUpdateInfo_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkUpdateInfo.LinkClicked

        UpdateBrowser()

    End Sub

    ''' <summary>
    ''' Blocked in trial mode. Otherwise the updater is looked for in strApp, the launcher's own
    ''' folder, rather than in strProgramPath.
    ''' </summary>
    Private Sub LinkUpdate_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkUpdate.LinkClicked

        If nTrial > 0 Then
            MsgBox("体験版ではこの機能は使えません", MsgBoxStyle.Exclamation, "警告")
            Exit Sub
        End If

        Dim strPath As String = strApp & "wiseupdt.exe"
        If File.Exists(strPath) = False Then
            MsgBox("wiseupdt.exe が見つかりません", MsgBoxStyle.Critical, "エラー")
            Exit Sub
        End If
        System.Diagnostics.Process.Start(strPath)

    End Sub

    ''' <summary>
    ''' Relies on Load having cleared strHelp when the help file was absent; the file is not checked
    ''' again here.
    ''' </summary>
    Private Sub LinkHelp_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkHelp.LinkClicked

        If strHelp <> "" Then
            Help.ShowHelp(Me, strHelp, HelpNavigator.TableOfContents)
        Else
            MsgBox("BEPro2.chm が見つかりません", MsgBoxStyle.Critical, "エラー")
        End If

    End Sub

    ''' <summary>
    ''' The version history pages live under Docs in strProgramPath and open in the default handler
    ''' for .htm files.
    ''' </summary>
    Private Sub LinkHistoryBE6_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkHistoryBE6.LinkClicked

        Dim strPath As String

        strPath = strProgramPath & "Docs\History_BE6.htm"
        If IO.File.Exists(strPath) = False Then
            MsgBox("History_BE6.htm が見つかりません", MsgBoxStyle.Critical, "エラー")
            Exit Sub
        End If

        System.Diagnostics.Process.Start(strPath)

    End Sub

    Private Sub LinkHistoryBEW2_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkHistryBEW2.LinkClicked

        Dim strPath As String

        strPath = strProgramPath & "Docs\History_BEW2.htm"
        If IO.File.Exists(strPath) = False Then
            MsgBox("History_BEW2.htm が見つかりません", MsgBoxStyle.Critical, "エラー")
            Exit Sub
        End If

        System.Diagnostics.Process.Start(strPath)

    End Sub

    Private Sub LinkAbout_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkAbout.LinkClicked

        Dim strFile As String

        strFile = strProgramPath & "Docs\about.htm"
        If File.Exists(strFile) = False Then
            MsgBox("about.htm が見つかりません", MsgBoxStyle.Critical, "エラー")
            Exit Sub
        End If

        System.Diagnostics.Process.Start(strFile)

    End Sub

    ''' <summary>
    ''' Opens the online manual in the default browser through the shell.
    ''' </summary>
    Private Sub LinkManual_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkManual.LinkClicked

        System.Diagnostics.Process.Start("http://www.vendor.example/manual.html")

    End Sub

    '内蔵のデータ変換ユーティリティを起動する
    Private Sub LinkToXML_LinkClicked( _
            ByVal sender As System.Object, _
            ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkToXML.LinkClicked

        ' Starts the converter from Tools under strProgramPath with Shell, which returns the
        ' process ID without waiting, so this window stays responsive; a launch exception is
        ' reported.
        Dim strFile As String = strProgramPath & "Tools\BldXml.exe"

        'このユーティリティが「インストール済み」のときのみ使用できる
        If IO.File.Exists(strFile) = True Then
            Dim p As Integer
            Try
                p = Shell(strFile, vbNormalFocus)
            Catch
                MsgBox("プログラムの起動に失敗しました", MsgBoxStyle.Critical, "エラー")
            End Try
        Else
            MsgBox("プログラムファイルが見つかりません", MsgBoxStyle.Critical, "エラー")
        End If

    End Sub

    '[Building Editor のデータを「チャート」のデータに変換する]をクリックする
    Private Sub LinkToChart_LinkClicked( _
            ByVal sender As System.Object, _
            ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkToChart.LinkClicked

        ' Uses the same pattern as LinkToXML_LinkClicked for the chart converter in Tools.
        Dim strFile As String = strProgramPath & "Tools\ChartCnv.exe"

        'このユーティリティが「インストール済み」のときのみ使用できる
        If IO.File.Exists(strFile) = True Then
            Dim p As Integer
            Try
                p = Shell(strFile, vbNormalFocus)
            Catch
                MsgBox("プログラムの起動に失敗しました", MsgBoxStyle.Critical, "エラー")
            End Try
        Else
            MsgBox("プログラムファイルが見つかりません", MsgBoxStyle.Critical, "エラー")
        End If

    End Sub

    ''' <summary>
    ''' Runs the authentication helper through GetNRInfo; Load hides this link in trial mode.
    ''' </summary>
    Private Sub LinkActivate_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkActivate.LinkClicked

        GetNRInfo()

    End Sub

    ''' <summary>
    ''' Uses the Paint event to ask once, after the window is first drawn, whether to create a
    ''' desktop shortcut. nShowActivate is set to 1 before the message box because the box can raise
    ''' further Paint events, which would otherwise ask again. The 1 is then stored so later starts
    ''' skip the question whatever the answer.
    ''' </summary>
    Private Sub frmMain_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint

        If nShowActivate = 0 Then
            nShowActivate = 1
            '旧バージョンからの更新の場合
            'メッセージを出す
            Dim reg As RegistryKey
            Dim message As String
            message = "デスクトップにプログラムのショートカットを作成しますか?"
            If MsgBox(message, MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "確認") = MsgBoxResult.Yes Then
                MakeShortcut()
            End If

            reg = Registry.CurrentUser.OpenSubKey(KEY_START, True)
            reg.SetValue(VAL_ACTIVATE, nShowActivate)
            reg.Close()
        End If

    End Sub

End Class
