' Lets the user pick one of twelve structural member forms and runs it against a binary work file
' that is always open as file number 1. Each Run routine follows the same order: call the form's
' ext_def, open or prepare the data file according to the shared calc_stat mode, set counter, show
' the form modally when calc_stat is above zero, then close file 1 and dispose the form in a
' Finally block. In mode 1 the shared DataFile array (18 entries) supplies the template copied
' into FilTmp; entries 0 to 11 belong to the twelve members and entries 12 to 17 are the ChkSnow
' variants of the first six. The load handler and SetStat enable only the links whose template
' entries are non-empty.
Imports System.IO
Public Class frmMain

    ''' <summary>
    ''' Runs the beam form with DataFile index 0, or index 12 when ChkSnow is checked. The file is
    ''' opened before the dialog is shown, so the form works on an already open file number 1.
    ''' </summary>
    Sub RunBeamRC()
        ' Holds the DataFile index used in mode 1; the snow branch below replaces it.
        Dim DefCase As Integer = 0
        Dim beamrc As New frmBeamRC

        ' ext_def is called before the Try block, so the Finally's FileClose and Dispose only
        ' cover the steps after it.
        beamrc.ext_def()
        Try
        ' Mode 0 opens the existing FilWrk, sets counter from import_data, and never shows the
        ' form, because the ShowDialog check below requires calc_stat above zero.
        If calc_stat = 0 Then
            ' Each runner opens file number 1 and closes it in its own Finally, so the number is
            ' free again when the next runner starts.
            FileOpen(1, FilWrk, OpenMode.Binary, OpenAccess.ReadWrite)
            counter = beamrc.import_data()

        ElseIf calc_stat = 1 Then
            ' Records the snow choice in the shared snow_case and moves to the snow template,
            ' which is this member's base index plus 12.
            If ChkSnow.Checked = True Then
                snow_case = 1
                DefCase = 12
            Else
                snow_case = 0
                DefCase = 0
            End If
            ' File.Copy without an overwrite flag throws if the target exists, so any FilTmp left
            ' from an earlier run is removed first.
            If File.Exists(FilTmp) Then File.Delete(FilTmp)
            File.Copy(DataFile(DefCase), FilTmp)
            ' Derives the record count from the file length with integer division. With a record
            ' size of 100, a 990-byte file gives (990 + 10) \ 100 = 10, and a 989-byte file gives
            ' 999 \ 100 = 9. The +10 lets a file up to 10 bytes short of a whole record count that
            ' record.
            counter = (FileLen(FilTmp) + 10) \ datsize
            ' The file is opened only after the copy and the length read, so both steps work on
            ' the closed file.
            FileOpen(1, FilTmp, OpenMode.Binary, OpenAccess.ReadWrite)
        ElseIf calc_stat = 2 Then
            ' Mode 2 points FilExp and FilWrk at fixed paths under the temp folder, so this member
            ' always uses the same pair of files.
            FilExp = "c:\temp\beam_tmp.txt"
            FilWrk = "c:\temp\beam0.wrk"
            ' Deletes the old work file so import_data starts from an empty file rather than
            ' appending to or overwriting parts of old records.
            If File.Exists(FilWrk) Then File.Delete(FilWrk)
            FileOpen(1, FilWrk, OpenMode.Binary, OpenAccess.ReadWrite)
            counter = beamrc.import_data()
        ElseIf calc_stat = 3 Then
            ' Mode 3 reopens the work file left by an earlier mode 2 run without deleting it. Its
            ' record count comes from its length, the same way as in mode 1.
            FilWrk = "c:\temp\beam0.wrk"
            FileOpen(1, FilWrk, OpenMode.Binary, OpenAccess.ReadWrite)
            counter = (FileLen(FilWrk) + 10) \ datsize
        End If

        ' Modes 1, 2 and 3 show the form modally, so file 1 stays open for the whole dialog and is
        ' closed only after it returns.
        If calc_stat > 0 Then
            beamrc.ShowDialog()
        End If
        Finally
            ' Runs whether the branches succeed or throw, so file number 1 and the form are
            ' released on every path through the Try.
            FileClose(1)
            beamrc.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' Same sequence as RunBeamRC with DataFile index 1, or 13 when ChkSnow is checked, and its own
    ''' fixed work and export files for modes 2 and 3.
    ''' </summary>
    Sub RunBeamS()
        Dim DefCase As Integer = 1
        Dim beams As New frmBeamS

        beams.ext_def()
        Try
        If calc_stat = 0 Then
            FileOpen(1, FilWrk, OpenMode.Binary, OpenAccess.ReadWrite)
            counter = beams.import_data()
        ElseIf calc_stat = 1 Then
            ' Index 13 is this member's base index 1 plus 12. SetStat applies the same offset when
            ' it checks whether the link can stay enabled.
            If ChkSnow.Checked = True Then
                snow_case = 1
                DefCase = 13
            Else
                snow_case = 0
                DefCase = 1
            End If
            If File.Exists(FilTmp) Then File.Delete(FilTmp)
            File.Copy(DataFile(DefCase), FilTmp)
            counter = (FileLen(FilTmp) + 10) \ datsize
            FileOpen(1, FilTmp, OpenMode.Binary, OpenAccess.ReadWrite)
        ElseIf calc_stat = 2 Then
            ' FilExp is the file import_data receives data from in mode 2; its name is used as it
            ' stands.
            FilExp = "c:\temp\test_s_141008_1.txt"
            FilWrk = "c:\temp\beam1.wrk"
            If File.Exists(FilWrk) Then File.Delete(FilWrk)
            FileOpen(1, FilWrk, OpenMode.Binary, OpenAccess.ReadWrite)
            counter = beams.import_data()
        ElseIf calc_stat = 3 Then
            FilWrk = "c:\temp\beam1.wrk"
            FileOpen(1, FilWrk, OpenMode.Binary, OpenAccess.ReadWrite)
            counter = (FileLen(FilWrk) + 10) \ datsize
        End If

        If calc_stat > 0 Then
            beams.ShowDialog()
        End If
        Finally
        FileClose(1)
        beams.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Same sequence with DataFile index 2, or 14 with ChkSnow checked.
    ''' </summary>
    Sub RunBeamSRC()
        Dim DefCase As Integer = 2
        Dim beamsrc As New frmBeamSRC

        beamsrc.ext_def()
        Try
        If calc_stat = 0 Then
            FileOpen(1, FilWrk, OpenMode.Binary, OpenAccess.ReadWrite)
            counter = beamsrc.import_data()
        ElseIf calc_stat = 1 Then
            If ChkSnow.Checked = True Then
                snow_case = 1
                DefCase = 14
            Else
                snow_case = 0
                DefCase = 2
            End If
            If File.Exists(FilTmp) Then File.Delete(FilTmp)
            File.Copy(DataFile(DefCase), FilTmp)
            counter = (FileLen(FilTmp) + 10) \ datsize
            FileOpen(1, FilTmp, OpenMode.Binary, OpenAccess.ReadWrite)
        ElseIf calc_stat = 2 Then
            FilExp = "c:\temp\beam_src.txt"
            FilWrk = "c:\temp\beam2.wrk"
            If File.Exists(FilWrk) Then File.Delete(FilWrk)
            FileOpen(1, FilWrk, OpenMode.Binary, OpenAccess.ReadWrite)
            counter = beamsrc.import_data()
        ElseIf calc_stat = 3 Then
            FilWrk = "c:\temp\beam2.wrk"
            FileOpen(1, FilWrk, OpenMode.Binary, OpenAccess.ReadWrite)
            counter = (FileLen(FilWrk) + 10) \ datsize
        End If

        If calc_stat > 0 Then
            beamsrc.ShowDialog()
        End If
        Finally
        FileClose(1)
        beamsrc.Dispose()
        End Try
    End Sub


    ''' <summary>
    ''' Same sequence for the column form with DataFile index 3, or 15 with ChkSnow checked.
    ''' </summary>
    Sub RunColRC()
        Dim DefCase As Integer = 3
        Dim colrc As New frmColRC

        colrc.ext_def()
        Try
        If calc_stat = 0 Then
            FileOpen(1, FilWrk, OpenMode.Binary, OpenAccess.ReadWrite)
            counter = colrc.import_data()
        ElseIf calc_stat = 1 Then
            If ChkSnow.Checked = True Then
                snow_case = 1
                DefCase = 15
            Else
                snow_case = 0
                DefCase = 3
            End If
            If File.Exists(FilTmp) Then File.Delete(FilTmp)
            File.Copy(DataFile(DefCase), FilTmp)
            counter = (FileLen(FilTmp) + 10) \ datsize
            FileOpen(1, FilTmp, OpenMode.Binary, OpenAccess.ReadWrite)
        ElseIf calc_stat = 2 Then
            FilExp = "c:\temp\exp_col01.txt"
            FilWrk = "c:\temp\col0.wrk"
            If File.Exists(FilWrk) Then File.Delete(FilWrk)
            FileOpen(1, FilWrk, OpenMode.Binary, OpenAccess.ReadWrite)
            counter = colrc.import_data()
        ElseIf calc_stat = 3 Then
            ' Must match the FilWrk set in mode 2 above, or mode 3 would open a different or
            ' missing work file.
            FilWrk = "c:\temp\col0.wrk"
            FileOpen(1, FilWrk, OpenMode.Binary, OpenAccess.ReadWrite)
            counter = (FileLen(FilWrk) + 10) \ datsize
        End If

        If calc_stat > 0 Then
            colrc.ShowDialog()
        End If
        Finally
        FileClose(1)
        colrc.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' Same sequence with DataFile index 4, or 16 with ChkSnow checked.
    ''' </summary>
    Sub RunColS()
        Dim DefCase As Integer = 4
        Dim cols As New frmColS

        cols.ext_def()
        Try
        If calc_stat = 0 Then
            FileOpen(1, FilWrk, OpenMode.Binary, OpenAccess.ReadWrite)
            counter = cols.import_data()
        ElseIf calc_stat = 1 Then
            If ChkSnow.Checked = True Then
                snow_case = 1
                DefCase = 16
            Else
                snow_case = 0
                DefCase = 4
            End If
            If File.Exists(FilTmp) Then File.Delete(FilTmp)
            File.Copy(DataFile(DefCase), FilTmp)
            counter = (FileLen(FilTmp) + 10) \ datsize
            FileOpen(1, FilTmp, OpenMode.Binary, OpenAccess.ReadWrite)
        ElseIf calc_stat = 2 Then
            FilExp = "c:\temp\ble49106.txt"
            FilWrk = "c:\temp\col1.wrk"
            If File.Exists(FilWrk) Then File.Delete(FilWrk)
            FileOpen(1, FilWrk, OpenMode.Binary, OpenAccess.ReadWrite)
            counter = cols.import_data()
        ElseIf calc_stat = 3 Then
            FilWrk = "c:\temp\col1.wrk"
            FileOpen(1, FilWrk, OpenMode.Binary, OpenAccess.ReadWrite)
            counter = (FileLen(FilWrk) + 10) \ datsize
        End If

        If calc_stat > 0 Then
            cols.ShowDialog()
        End If
        Finally
        FileClose(1)
        cols.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Same sequence with DataFile index 5, or 17 with ChkSnow checked. This is the last member
    ''' with a snow variant.
    ''' </summary>
    Sub RunColSRC()
        Dim DefCase As Integer = 5
        Dim colsrc As New frmColSRC

        colsrc.ext_def()
        Try
        If calc_stat = 0 Then
            FileOpen(1, FilWrk, OpenMode.Binary, OpenAccess.ReadWrite)
            counter = colsrc.import_data()
        ElseIf calc_stat = 1 Then
            If ChkSnow.Checked = True Then
                snow_case = 1
                DefCase = 17
            Else
                snow_case = 0
                DefCase = 5
            End If
            If File.Exists(FilTmp) Then File.Delete(FilTmp)
            File.Copy(DataFile(DefCase), FilTmp)
            counter = (FileLen(FilTmp) + 10) \ datsize
            FileOpen(1, FilTmp, OpenMode.Binary, OpenAccess.ReadWrite)
        ElseIf calc_stat = 2 Then
            FilExp = "c:\temp\exp_col024.txt"
            FilWrk = "c:\temp\col2.wrk"
            If File.Exists(FilWrk) Then File.Delete(FilWrk)
            FileOpen(1, FilWrk, OpenMode.Binary, OpenAccess.ReadWrite)
            counter = colsrc.import_data()
        ElseIf calc_stat = 3 Then
            FilWrk = "c:\temp\col2.wrk"
            FileOpen(1, FilWrk, OpenMode.Binary, OpenAccess.ReadWrite)
            counter = (FileLen(FilWrk) + 10) \ datsize
        End If

        If calc_stat > 0 Then
            colsrc.ShowDialog()
        End If
        Finally
        FileClose(1)
        colsrc.Dispose()
        End Try
    End Sub


    ''' <summary>
    ''' Runs the wall form with DataFile index 6. Unlike the six runners above, it has no ChkSnow
    ''' branch and does not change snow_case.
    ''' </summary>
    Sub RunWallRC()
        Dim DefCase As Integer = 6
        Dim wallrc As New frmWallRC

        wallrc.ext_def()
        Try
        If calc_stat = 0 Then
            FileOpen(1, FilWrk, OpenMode.Binary, OpenAccess.ReadWrite)
            counter = wallrc.import_data()
        ElseIf calc_stat = 1 Then
            ' Mode 1 copies the base template directly. SetStat disables this link while ChkSnow
            ' is checked, so through the link this branch only runs with it unchecked.
            If File.Exists(FilTmp) Then File.Delete(FilTmp)
            File.Copy(DataFile(DefCase), FilTmp)
            counter = (FileLen(FilTmp) + 10) \ datsize
            FileOpen(1, FilTmp, OpenMode.Binary, OpenAccess.ReadWrite)
        ElseIf calc_stat = 2 Then
            FilExp = "c:\temp\BLE37361.txt"
            FilWrk = "c:\temp\swall.wrk"
            If File.Exists(FilWrk) Then File.Delete(FilWrk)
            FileOpen(1, FilWrk, OpenMode.Binary, OpenAccess.ReadWrite)
            counter = wallrc.import_data()
        ElseIf calc_stat = 3 Then
            FilWrk = "c:\temp\swall.wrk"
            FileOpen(1, FilWrk, OpenMode.Binary, OpenAccess.ReadWrite)
            counter = (FileLen(FilWrk) + 10) \ datsize
        End If

        If calc_stat > 0 Then
            wallrc.ShowDialog()
        End If
        Finally
        FileClose(1)
        wallrc.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Same no-snow sequence with DataFile index 7.
    ''' </summary>
    Sub RunWallSRC()
        Dim DefCase As Integer = 7
        Dim wallsrc As New frmWallSRC

        wallsrc.ext_def()
        Try
        If calc_stat = 0 Then
            FileOpen(1, FilWrk, OpenMode.Binary, OpenAccess.ReadWrite)
            counter = wallsrc.import_data()
        ElseIf calc_stat = 1 Then
            If File.Exists(FilTmp) Then File.Delete(FilTmp)
            File.Copy(DataFile(DefCase), FilTmp)
            counter = (FileLen(FilTmp) + 10) \ datsize
            FileOpen(1, FilTmp, OpenMode.Binary, OpenAccess.ReadWrite)
        ElseIf calc_stat = 2 Then
            FilExp = "c:\temp\exp_swall_src_new2.txt"
            FilWrk = "c:\temp\swall2.wrk"
            If File.Exists(FilWrk) Then File.Delete(FilWrk)
            FileOpen(1, FilWrk, OpenMode.Binary, OpenAccess.ReadWrite)
            counter = wallsrc.import_data()
        ElseIf calc_stat = 3 Then
            FilWrk = "c:\temp\swall2.wrk"
            FileOpen(1, FilWrk, OpenMode.Binary, OpenAccess.ReadWrite)
            counter = (FileLen(FilWrk) + 10) \ datsize
        End If

        If calc_stat > 0 Then
            wallsrc.ShowDialog()
        End If
        Finally
        FileClose(1)
        wallsrc.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Uses DataFile index 9. Index 8 belongs to RunWallOpen below, so the indices do not follow
    ''' the order of the routines in this class.
    ''' </summary>
    Sub RunPanelRC()
        Dim DefCase As Integer = 9
        Dim panelrc As New frmPanelRC

        panelrc.ext_def()
        Try
        If calc_stat = 0 Then
            FileOpen(1, FilWrk, OpenMode.Binary, OpenAccess.ReadWrite)
            counter = panelrc.import_data()
        ElseIf calc_stat = 1 Then
            If File.Exists(FilTmp) Then File.Delete(FilTmp)
            File.Copy(DataFile(DefCase), FilTmp)
            counter = (FileLen(FilTmp) + 10) \ datsize
            FileOpen(1, FilTmp, OpenMode.Binary, OpenAccess.ReadWrite)
        ElseIf calc_stat = 2 Then
            FilExp = "c:\temp\ble47725-1.txt"
            FilWrk = "c:\temp\panel0.wrk"
            If File.Exists(FilWrk) Then File.Delete(FilWrk)
            FileOpen(1, FilWrk, OpenMode.Binary, OpenAccess.ReadWrite)
            counter = panelrc.import_data()
        ElseIf calc_stat = 3 Then
            FilWrk = "c:\temp\panel0.wrk"
            FileOpen(1, FilWrk, OpenMode.Binary, OpenAccess.ReadWrite)
            counter = (FileLen(FilWrk) + 10) \ datsize
        End If

        If calc_stat > 0 Then
            panelrc.ShowDialog()
        End If
        Finally
        FileClose(1)
        panelrc.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Same no-snow sequence with DataFile index 8. SetStat checks the same index for LnkWallOpen.
    ''' </summary>
    Sub RunWallOpen()
        Dim DefCase As Integer = 8
        Dim wallopen As New frmWallOpen

        wallopen.ext_def()
        Try
        If calc_stat = 0 Then
            FileOpen(1, FilWrk, OpenMode.Binary, OpenAccess.ReadWrite)
            counter = wallopen.import_data()
        ElseIf calc_stat = 1 Then
            If File.Exists(FilTmp) Then File.Delete(FilTmp)
            File.Copy(DataFile(DefCase), FilTmp)
            counter = (FileLen(FilTmp) + 10) \ datsize
            FileOpen(1, FilTmp, OpenMode.Binary, OpenAccess.ReadWrite)
        ElseIf calc_stat = 2 Then
            FilExp = "c:\temp\BLE41342.txt"
            FilWrk = "c:\temp\wallopen.wrk"
            If File.Exists(FilWrk) Then File.Delete(FilWrk)
            FileOpen(1, FilWrk, OpenMode.Binary, OpenAccess.ReadWrite)
            counter = wallopen.import_data()
        ElseIf calc_stat = 3 Then
            FilWrk = "c:\temp\wallopen.wrk"
            FileOpen(1, FilWrk, OpenMode.Binary, OpenAccess.ReadWrite)
            counter = (FileLen(FilWrk) + 10) \ datsize
        End If

        If calc_stat > 0 Then
            wallopen.ShowDialog()
        End If
        Finally
        FileClose(1)
        wallopen.Dispose()
        End Try
    End Sub


    ''' <summary>
    ''' Same no-snow sequence with DataFile index 10.
    ''' </summary>
    Sub RunBrace()
        Dim DefCase As Integer = 10
        Dim brace As New frmBrace

        brace.ext_def()
        Try
        If calc_stat = 0 Then
            FileOpen(1, FilWrk, OpenMode.Binary, OpenAccess.ReadWrite)
            counter = brace.import_data()
        ElseIf calc_stat = 1 Then
            If File.Exists(FilTmp) Then File.Delete(FilTmp)
            File.Copy(DataFile(DefCase), FilTmp)
            counter = (FileLen(FilTmp) + 10) \ datsize
            FileOpen(1, FilTmp, OpenMode.Binary, OpenAccess.ReadWrite)
        ElseIf calc_stat = 2 Then
            FilExp = "c:\temp\exp_brace.txt"
            FilWrk = "c:\temp\brace.wrk"
            If File.Exists(FilWrk) Then File.Delete(FilWrk)
            FileOpen(1, FilWrk, OpenMode.Binary, OpenAccess.ReadWrite)
            counter = brace.import_data()
        ElseIf calc_stat = 3 Then
            FilWrk = "c:\temp\brace.wrk"
            FileOpen(1, FilWrk, OpenMode.Binary, OpenAccess.ReadWrite)
            counter = (FileLen(FilWrk) + 10) \ datsize
        End If

        If calc_stat > 0 Then
            brace.ShowDialog()
        End If
        Finally
        FileClose(1)
        brace.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Same no-snow sequence with DataFile index 11, the last of the base templates.
    ''' </summary>
    Sub RunBaseS()
        Dim DefCase As Integer = 11
        Dim baseS As New frmBaseS

        baseS.ext_def()
        Try
        If calc_stat = 0 Then
            FileOpen(1, FilWrk, OpenMode.Binary, OpenAccess.ReadWrite)
            counter = baseS.import_data()
        ElseIf calc_stat = 1 Then
            If File.Exists(FilTmp) Then File.Delete(FilTmp)
            File.Copy(DataFile(DefCase), FilTmp)
            counter = (FileLen(FilTmp) + 10) \ datsize
            FileOpen(1, FilTmp, OpenMode.Binary, OpenAccess.ReadWrite)
        ElseIf calc_stat = 2 Then
            FilExp = "c:\temp\ble38995.txt"
            FilWrk = "c:\temp\base1.wrk"
            If File.Exists(FilWrk) Then File.Delete(FilWrk)
            FileOpen(1, FilWrk, OpenMode.Binary, OpenAccess.ReadWrite)
            counter = baseS.import_data()
        ElseIf calc_stat = 3 Then
            FilWrk = "c:\temp\base1.wrk"
            FileOpen(1, FilWrk, OpenMode.Binary, OpenAccess.ReadWrite)
            counter = (FileLen(FilWrk) + 10) \ datsize
        End If

        If calc_stat > 0 Then
            baseS.ShowDialog()
        End If
        Finally
        FileClose(1)
        baseS.Dispose()
        End Try
    End Sub


    ''' <summary>
    ''' Each link handler only forwards to its Run routine. The mode, file names and snow choice are
    ''' all read inside that routine.
    ''' </summary>
    Private Sub LnkBeamRC_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LnkBeamRC.LinkClicked
        RunBeamRC()
    End Sub
    Private Sub LnkBeamS_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LnkBeamS.LinkClicked
        RunBeamS()
    End Sub
    Private Sub LnkBeamSRC_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LnkBeamSRC.LinkClicked
        RunBeamSRC()
    End Sub

    Private Sub LnkColRC_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LnkColRC.LinkClicked
        RunColRC()
    End Sub
    Private Sub LnkWallRC_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LnkWallRC.LinkClicked
        RunWallRC()
    End Sub
    Private Sub LnkColS_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LnkColS.LinkClicked
        RunColS()
    End Sub
    Private Sub LnkColSRC_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LnkColSRC.LinkClicked
        RunColSRC()
    End Sub

    Private Sub LnkWallSRC_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LnkWallSRC.LinkClicked
        RunWallSRC()
    End Sub
    Private Sub LnkPanelRC_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LnkPanelRC.LinkClicked
        RunPanelRC()
    End Sub

    Private Sub LnkWallOpen_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LnkWallOpen.LinkClicked
        RunWallOpen()
    End Sub

    Private Sub LnkBrace_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LnkBrace.LinkClicked
        RunBrace()
    End Sub
    Private Sub LnkBaseS_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LnkBaseS.LinkClicked
        RunBaseS()
    End Sub

    ''' <summary>
    ''' Closes only this form. The member forms are modal and already disposed by their Run
    ''' routines.
    ''' </summary>
    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Checks the templates only in mode 1, because only that mode copies from DataFile. In other
    ''' modes the links keep their designer state.
    ''' </summary>
    Private Sub frmMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If calc_stat = 1 Then
            ' Covers all 18 entries: the twelve base templates and the six snow variants.
            For i As Integer = 0 To 17
                If DataFile(i) <> "" Then
                    ' Blanks the entry of any template that is missing on disk, so SetStat's
                    ' empty-string test disables the link instead of letting File.Copy fail later.
                    If Not File.Exists(DataFile(i)) Then DataFile(i) = ""
                End If
            Next
            ' With snow_case 0 at load, ChkSnow cannot be turned on, so only the base templates 0
            ' to 11 are ever used.
            If snow_case = 0 Then
                ChkSnow.Enabled = False
            End If
            ' Must run after the blanking loop so the link states reflect which files actually
            ' exist.
            SetStat()
        End If
    End Sub
    ''' <summary>
    ''' Recomputes which member links are enabled from the DataFile entries and ChkSnow. It only
    ''' acts in mode 1.
    ''' </summary>
    Private Sub SetStat()
        If calc_stat = 1 Then
            ' The first six links only need their base template here. The snow check at the end
            ' may still disable them.
            If DataFile(0) = "" Then
                LnkBeamRC.Enabled = False
            Else
                LnkBeamRC.Enabled = True
            End If
            If DataFile(1) = "" Then
                LnkBeamS.Enabled = False
            Else
                LnkBeamS.Enabled = True
            End If
            If DataFile(2) = "" Then
                LnkBeamSRC.Enabled = False
            Else
                LnkBeamSRC.Enabled = True
            End If

            If DataFile(3) = "" Then
                LnkColRC.Enabled = False
            Else
                LnkColRC.Enabled = True
            End If
            If DataFile(4) = "" Then
                LnkColS.Enabled = False
            Else
                LnkColS.Enabled = True
            End If
            If DataFile(5) = "" Then
                LnkColSRC.Enabled = False
            Else
                LnkColSRC.Enabled = True
            End If

            ' The six links from walls onward have no snow template, so checking ChkSnow disables
            ' them even when their base file exists.
            If DataFile(6) = "" Or ChkSnow.Checked = True Then
                LnkWallRC.Enabled = False
            Else
                LnkWallRC.Enabled = True
            End If
            If DataFile(7) = "" Or ChkSnow.Checked = True Then
                LnkWallSRC.Enabled = False
            Else
                LnkWallSRC.Enabled = True
            End If
            If DataFile(8) = "" Or ChkSnow.Checked = True Then
                LnkWallOpen.Enabled = False
            Else
                LnkWallOpen.Enabled = True
            End If

            If DataFile(9) = "" Or ChkSnow.Checked = True Then
                LnkPanelRC.Enabled = False
            Else
                LnkPanelRC.Enabled = True
            End If
            If DataFile(10) = "" Or ChkSnow.Checked = True Then
                LnkBrace.Enabled = False
            Else
                LnkBrace.Enabled = True
            End If
            If DataFile(11) = "" Or ChkSnow.Checked = True Then
                LnkBaseS.Enabled = False
            Else
                LnkBaseS.Enabled = True
            End If

            ' With ChkSnow checked, each of the first six links also needs its snow template at
            ' base index plus 12. For example, if DataFile(3) is set but DataFile(15) is empty,
            ' LnkColRC ends up disabled.
            If ChkSnow.Checked = True Then
                ' Only narrows the result of the checks above, so a link disabled for a missing
                ' base template stays disabled.
                If LnkBeamRC.Enabled = True And DataFile(12) = "" Then LnkBeamRC.Enabled = False
                If LnkBeamS.Enabled = True And DataFile(13) = "" Then LnkBeamS.Enabled = False
                If LnkBeamSRC.Enabled = True And DataFile(14) = "" Then LnkBeamSRC.Enabled = False
                If LnkColRC.Enabled = True And DataFile(15) = "" Then LnkColRC.Enabled = False
                If LnkColS.Enabled = True And DataFile(16) = "" Then LnkColS.Enabled = False
                If LnkColSRC.Enabled = True And DataFile(17) = "" Then LnkColSRC.Enabled = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' Toggling ChkSnow changes which templates are required, so the link states are recomputed
    ''' immediately.
    ''' </summary>
    Private Sub ChkSnow_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ChkSnow.CheckedChanged
        Call SetStat()
    End Sub
End Class
