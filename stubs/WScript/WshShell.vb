' Stand-in for the COM object WScript.Shell (Windows Script Host), which Mono cannot create. It is
' compiled into BEPro2 (BEPro2.vbproj) and CreateObject("WScript.Shell") finds it by its ProgId.
' It holds only what frmMain.MakeShortcut uses: CreateShortcut, and on the shortcut TargetPath,
' Description and Save. Save writes the shortcut file at the given path as text lines
' (TargetPath=..., Description=...) in place of the binary .lnk format.
Imports System.Runtime.InteropServices

<ProgId("WScript.Shell")> _
Public Class WshShell

    Public Function CreateShortcut(ByVal PathLink As String) As WshShortcut

        Return New WshShortcut(PathLink)

    End Function

End Class

Public Class WshShortcut

    Private m_FullName As String

    Public Property TargetPath As String = ""
    Public Property Description As String = ""

    Public Sub New(ByVal PathLink As String)

        m_FullName = PathLink

    End Sub

    Public Sub Save()

        IO.File.WriteAllText(m_FullName, "TargetPath=" & TargetPath & vbCrLf & "Description=" & Description & vbCrLf)

    End Sub

End Class
