Imports System.Reflection
Imports System.Runtime.InteropServices

''' <summary>
''' Test helper: runs a program's Sub Main in this process as if started as "Program.exe
''' &lt;launch file&gt;", finds the repository root that the launch files in stubs/ are relative to,
''' and makes a test's own temporary folder.
''' </summary>
Public Module ProgramMain

    <DllImport("__Internal")>
    Private Function mono_runtime_set_main_args(ByVal argc As Integer, ByVal argv() As IntPtr) As Integer
    End Function

    ''' <summary>
    ''' Runs &lt;RootNamespace&gt;.MainModule.Main of the program that holds the type program: the
    ''' runtime's argument list is replaced for the call (Mono) and put back afterwards.
    ''' </summary>
    Public Sub RunMain(ByVal program As Type, ByVal launch As String)
        Dim old() As String = Environment.GetCommandLineArgs()
        Dim asm As Assembly = program.Assembly
        Dim main As MethodInfo = asm.GetType(program.Namespace & ".MainModule").GetMethod("Main", BindingFlags.Static Or BindingFlags.Public Or BindingFlags.NonPublic)
        SetArgs(New String() {asm.GetName().Name & ".exe", launch})
        Try
            main.Invoke(Nothing, Nothing)
        Finally
            SetArgs(old)
        End Try
        ' Main ends the error paths with Application.Exit, whose quit message would end the next
        ' modal loop of this process; it is taken here, as the end of the process would.
        Application.DoEvents()
    End Sub

    Private Sub SetArgs(ByVal args() As String)
        Dim p(args.Length - 1) As IntPtr
        For i As Integer = 0 To args.Length - 1
            p(i) = Marshal.StringToHGlobalAnsi(args(i))
        Next
        ' The runtime keeps its own copies of the strings.
        mono_runtime_set_main_args(args.Length, p)
        For Each q As IntPtr In p
            Marshal.FreeHGlobal(q)
        Next
    End Sub

    ''' <summary>Makes the repository root (the folder holding stubs/) the working folder.</summary>
    Public Sub AtRepoRoot()
        Dim root As String = Path.GetDirectoryName(GetType(ProgramMain).Assembly.Location)
        Do Until Directory.Exists(Path.Combine(root, "stubs"))
            root = Path.GetDirectoryName(root)
        Loop
        Directory.SetCurrentDirectory(root)
    End Sub

    ''' <summary>Makes a new folder prefix&lt;guid&gt; in the temporary folder and returns its path.</summary>
    Public Function TempFolder(ByVal prefix As String) As String
        Dim d As String = Path.Combine(Path.GetTempPath(), prefix & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(d)
        Return d
    End Function

End Module

''' <summary>
''' Base of a test class whose tests each get their own temporary folder dir; after the test the
''' folder is deleted with what it holds (if it can be) and the working folder is put back.
''' </summary>
Public MustInherit Class TempFolderTests
    Implements IDisposable

    Protected ReadOnly dir As String
    Private ReadOnly oldDir As String = Environment.CurrentDirectory

    Protected Sub New(ByVal prefix As String)
        dir = TempFolder(prefix)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Environment.CurrentDirectory = oldDir
        Try
            Directory.Delete(dir, True)
        Catch
        End Try
    End Sub

End Class
