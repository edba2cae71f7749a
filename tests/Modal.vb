''' <summary>
''' Test helper: runs code that may open modal windows (MsgBox, dialogs) and closes each window that
''' opens, recording its text, so a test never waits on a person.
''' </summary>
Public Module Modal

    ''' <summary>Texts of the message boxes and windows closed by the last Run.</summary>
    Public Seen As New List(Of String)

    ''' <summary>Runs act; every modal window that opens is handed to onOpen (if given) and then closed.</summary>
    Public Sub Run(ByVal act As Action, Optional ByVal onOpen As Action(Of Form) = Nothing)
        Seen.Clear()
        Dim t As New Timer With {.Interval = 50}
        Dim known As New List(Of Form)
        For Each f As Form In Application.OpenForms
            known.Add(f)
        Next
        AddHandler t.Tick, Sub()
                               For Each f As Form In Application.OpenForms
                                   If Not known.Contains(f) AndAlso f.Visible AndAlso f.Modal Then
                                       known.Add(f)
                                       Seen.Add(f.Text & "|" & AllText(f))
                                       If onOpen IsNot Nothing Then onOpen(f)
                                       f.Close()
                                       Exit For
                                   End If
                               Next
                           End Sub
        t.Start()
        Try
            act()
        Finally
            t.Stop()
            t.Dispose()
        End Try
    End Sub

    Private Function AllText(ByVal c As Control) As String
        Dim s As String = ""
        Dim fi = c.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        If fi IsNot Nothing Then s = CStr(fi.GetValue(c)) & " "
        For Each k As Control In c.Controls
            s &= k.Text & " " & AllText(k)
        Next
        Return s
    End Function

End Module
