Public Class frmMain
    ''' <summary>
    ''' Opens a work file as file number 1 according to calc_stat, sets counter from an import or
    ''' from the file length, and shows the beam form only when calc_stat is above 0; the Finally
    ''' block closes file 1 and disposes the form even if a step throws.
    ''' </summary>
    Public Sub RunBeamWRC()
        ' Index 0 selects the beam entry of DataFile; RunColWRC uses 1.
        Dim Index As Integer = 0

        Dim frm As New frmBeamWRC

        frm.ext_def()
        Try

        If calc_stat = 0 Then
            FileOpen(1, FilWrk, OpenMode.Binary, OpenAccess.ReadWrite)
            counter = frm.import_data()
        ElseIf calc_stat = 1 Then
            ' File.Copy without overwrite throws if the target exists, so any old copy is deleted
            ' first.
            If IO.File.Exists(FilTmp) Then IO.File.Delete(FilTmp)
            IO.File.Copy(DataFile(Index), FilTmp)
            ' Integer division gives a record count; the added 10 bytes lets a file slightly short
            ' of a whole record still count it, e.g. with datsize 100 a 995-byte file gives 1005 \
            ' 100 = 10.
            counter = (FileLen(FilTmp) + 10) \ datsize
            FileOpen(1, FilTmp, OpenMode.Binary, OpenAccess.ReadWrite)
        ElseIf calc_stat = 2 Then
            FilExp = "c:\temp\BLE52280.txt"
            FilWrk = "c:\temp\beam0.wrk"
            ' Deleting first means import_data writes into an empty file and no old bytes remain
            ' past the new data.
            If IO.File.Exists(FilWrk) Then IO.File.Delete(FilWrk)
            FileOpen(1, FilWrk, OpenMode.Binary, OpenAccess.ReadWrite)
            counter = frm.import_data()
        ElseIf calc_stat = 3 Then
            FilWrk = "c:\temp\beam0.wrk"
            FileOpen(1, FilWrk, OpenMode.Binary, OpenAccess.ReadWrite)
            counter = (FileLen(FilWrk) + 10) \ datsize
        End If

        If calc_stat > 0 Then
            frm.ShowDialog()
        End If
        Finally
        ' Releasing file number 1 here lets the next run reopen it under the same number.
        FileClose(1)
        frm.Dispose()
        End Try
    End Sub
    Public Sub RunColWRC()
        ' Index 1 selects the column entry of DataFile.
        Dim Index As Integer = 1

        Dim frm As New frmWallRC

        frm.ext_def()
        Try

        If calc_stat = 0 Then
            FileOpen(1, FilWrk, OpenMode.Binary, OpenAccess.ReadWrite)
            counter = frm.import_data()
        ElseIf calc_stat = 1 Then
            If IO.File.Exists(FilTmp) Then IO.File.Delete(FilTmp)
            IO.File.Copy(DataFile(Index), FilTmp)
            counter = (FileLen(FilTmp) + 10) \ datsize
            FileOpen(1, FilTmp, OpenMode.Binary, OpenAccess.ReadWrite)
        ElseIf calc_stat = 2 Then
            FilExp = "c:\temp\WCol_test.txt"
            FilWrk = "c:\temp\col0.wrk"
            If IO.File.Exists(FilWrk) Then IO.File.Delete(FilWrk)
            FileOpen(1, FilWrk, OpenMode.Binary, OpenAccess.ReadWrite)
            counter = frm.import_data()
        ElseIf calc_stat = 3 Then
            FilWrk = "c:\temp\col0.wrk"
            FileOpen(1, FilWrk, OpenMode.Binary, OpenAccess.ReadWrite)
            counter = (FileLen(FilWrk) + 10) \ datsize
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
        ' Only in mode 1 does link availability depend on whether a data file name is set.
        If calc_stat = 1 Then
            If DataFile(0) = "" Then
                LnkBeamWRC.Enabled = False
            Else
                LnkBeamWRC.Enabled = True
            End If
            If DataFile(1) = "" Then
                LnkColWRC.Enabled = False
            Else
                LnkColWRC.Enabled = True
            End If
        End If
    End Sub

    Private Sub LnkBeamWRC_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LnkBeamWRC.LinkClicked
        RunBeamWRC()
    End Sub

    Private Sub LnkColWRC_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LnkColWRC.LinkClicked
        RunColWRC()
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub
End Class
