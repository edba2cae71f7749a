''' <summary>
''' Menu window that launches three editing forms, frmBeamS, frmColS and frmBrace, through
''' near-identical Run routines. Each routine calls the form's ext_def. Then, depending on
''' calc_stat, it opens file number 1 on a work file and either fills it through import_data or
''' sizes counter from the file length. It shows the form modally only when calc_stat is positive.
''' Every routine uses file number 1 and closes it in Finally, so only one routine's file is open at
''' a time. The Load handler and the link clicks tie the routines to DataFile entries 1, 4 and 10.
''' </summary>
Public Class frmMain

    Public Sub RunBeamS()
        Dim frm As frmBeamS
        Dim dataIndex As Integer = 1

        frm = New frmBeamS
        Try
        frm.ext_def()

        If calc_stat = 0 Then
            ' Mode 0 imports into FilWrk as already set and never shows the form, which is how
            ' Main runs a routine when calc_stat is not positive.
            FileOpen(1, FilWrk, OpenMode.Binary, OpenAccess.ReadWrite)
            counter = frm.import_data()
        ElseIf calc_stat = 1 Then
            ' Mode 1 edits a fresh copy at FilTmp so the DataFile source is left untouched, and
            ' File.Copy throws if the target exists, hence the delete first.
            If System.IO.File.Exists(FilTmp) Then
                System.IO.File.Delete(FilTmp)
            End If
            System.IO.File.Copy(DataFile(dataIndex), FilTmp)
            ' Record count by integer division with 10 bytes of slack, for example with datsize
            ' 100 a 190-byte file gives 200 \ 100 = 2 and a 189-byte file gives 1.
            counter = CInt((FileLen(FilTmp) + 10) \ datsize)
            FileOpen(1, FilTmp, OpenMode.Binary, OpenAccess.ReadWrite)
        ElseIf calc_stat = 2 Then
            FilExp = "c:\temp\ble34545.txt"
            FilWrk = "c:\temp\beam1.wrk"
            ' Mode 2 deletes the fixed work file so import_data starts on an empty file, and mode
            ' 3 later reopens that same path without deleting it.
            If System.IO.File.Exists(FilWrk) Then
                System.IO.File.Delete(FilWrk)
            End If
            FileOpen(1, FilWrk, OpenMode.Binary, OpenAccess.ReadWrite)
            counter = frm.import_data()
        ElseIf calc_stat = 3 Then
            FilWrk = "c:\temp\beam1.wrk"
            FileOpen(1, FilWrk, OpenMode.Binary, OpenAccess.ReadWrite)
            counter = CInt((FileLen(FilWrk) + 10) \ datsize)
        End If

        If calc_stat > 0 Then
            frm.ShowDialog()
        End If

        Finally
        ' Runs even if ext_def, the file work or the dialog throws, releasing file number 1 and
        ' the form for the next routine.
        FileClose(1)
        frm.Dispose()
        End Try
    End Sub

    Public Sub RunColS()
        Dim frm As frmColS
        Dim dataIndex As Integer = 4

        frm = New frmColS
        Try
        frm.ext_def()

        If calc_stat = 0 Then
            FileOpen(1, FilWrk, OpenMode.Binary, OpenAccess.ReadWrite)
            counter = frm.import_data()
        ElseIf calc_stat = 1 Then
            If System.IO.File.Exists(FilTmp) Then
                System.IO.File.Delete(FilTmp)
            End If
            System.IO.File.Copy(DataFile(dataIndex), FilTmp)
            counter = CInt((FileLen(FilTmp) + 10) \ datsize)
            FileOpen(1, FilTmp, OpenMode.Binary, OpenAccess.ReadWrite)
        ElseIf calc_stat = 2 Then
            FilExp = "c:\temp\ble38132-1.txt"
            FilWrk = "c:\temp\col1.wrk"
            If System.IO.File.Exists(FilWrk) Then
                System.IO.File.Delete(FilWrk)
            End If
            FileOpen(1, FilWrk, OpenMode.Binary, OpenAccess.ReadWrite)
            counter = frm.import_data()
        ElseIf calc_stat = 3 Then
            FilWrk = "c:\temp\col1.wrk"
            FileOpen(1, FilWrk, OpenMode.Binary, OpenAccess.ReadWrite)
            counter = CInt((FileLen(FilWrk) + 10) \ datsize)
        End If

        If calc_stat > 0 Then
            frm.ShowDialog()
        End If

        Finally
        FileClose(1)
        frm.Dispose()
        End Try
    End Sub

    Public Sub RunBrace()
        Dim frm As frmBrace
        Dim dataIndex As Integer = 10

        frm = New frmBrace
        Try
        frm.ext_def()

        If calc_stat = 0 Then
            FileOpen(1, FilWrk, OpenMode.Binary, OpenAccess.ReadWrite)
            counter = frm.import_data()
        ElseIf calc_stat = 1 Then
            If System.IO.File.Exists(FilTmp) Then
                System.IO.File.Delete(FilTmp)
            End If
            System.IO.File.Copy(DataFile(dataIndex), FilTmp)
            counter = CInt((FileLen(FilTmp) + 10) \ datsize)
            FileOpen(1, FilTmp, OpenMode.Binary, OpenAccess.ReadWrite)
        ElseIf calc_stat = 2 Then
            FilExp = "c:\temp\exp_wind_brace.txt"
            FilWrk = "c:\temp\brace_wind.wrk"
            If System.IO.File.Exists(FilWrk) Then
                System.IO.File.Delete(FilWrk)
            End If
            FileOpen(1, FilWrk, OpenMode.Binary, OpenAccess.ReadWrite)
            counter = frm.import_data()
        ElseIf calc_stat = 3 Then
            FilWrk = "c:\temp\brace_wind.wrk"
            FileOpen(1, FilWrk, OpenMode.Binary, OpenAccess.ReadWrite)
            counter = CInt((FileLen(FilWrk) + 10) \ datsize)
        End If

        If calc_stat > 0 Then
            frm.ShowDialog()
        End If

        Finally
        FileClose(1)
        frm.Dispose()
        End Try
    End Sub


    Private Sub frmMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' In mode 1 a link is disabled when its DataFile entry is empty or missing, since its Run
        ' routine would otherwise fail at File.Copy.
        If calc_stat = 1 Then
            If DataFile(1) = "" Or System.IO.File.Exists(DataFile(1)) = False Then
                LnkBeamS.Enabled = False
            End If
            If DataFile(4) = "" Or System.IO.File.Exists(DataFile(4)) = False Then
                LnkColS.Enabled = False
            End If
            If DataFile(10) = "" Or System.IO.File.Exists(DataFile(10)) = False Then
                LnkBrace.Enabled = False
            End If

        End If

    End Sub


    Private Sub LnkBeamS_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LnkBeamS.LinkClicked

        Call RunBeamS()
    End Sub

    Private Sub LnkColS_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LnkColS.LinkClicked
        Call RunColS()

    End Sub


    Private Sub LnkBrace_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LnkBrace.LinkClicked
        Call RunBrace()

    End Sub


    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub
End Class
