''' <summary>
''' Waits for the updater executable in the application folder to finish, then moves downloaded
''' replacement files into place. A one-second timer polls running processes through GetProcess. The
''' first sighting of the updater sets a latch, and the first later tick without it stops the timer
''' and calls Rename. Without the debug marker file the form is hidden and the program ends after
''' renaming.
''' </summary>
Public Class frmRenamer

    Private procUpdater As Process = Nothing
    ''' <summary>
    ''' Latch that stays True once the updater has been seen, so a tick without it means the updater
    ''' exited rather than never started.
    ''' </summary>
    Private bUpdateStarted As Boolean = False

    Private Sub frmRenamer_Shown(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Shown
        Timer1.Interval = 1000
        Timer1.Start()
        Me.Location = New System.Drawing.Point(0, 200)
        If My.Computer.FileSystem.FileExists("c:\tmp\debug.txt") Then
            Me.Text &= " DEBUG"
        Else
            Me.Hide()
        End If
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        procUpdater = GetProcess(My.Application.Info.DirectoryPath & "\SelraDorUpdater.exe")
        If procUpdater Is Nothing Then
            chkUpdaterRunning.Checked = False
        Else
            chkUpdaterRunning.Checked = True
        End If

        If chkUpdaterRunning.Checked Then
            bUpdateStarted = True
        End If

        If Not chkUpdaterRunning.Checked Then
            If bUpdateStarted Then
                ' Stopping before Rename keeps later ticks from renaming again.
                Timer1.Stop()
                Rename()
                If Not My.Computer.FileSystem.FileExists("c:\tmp\debug.txt") Then
                    Me.Close()
                    End
                End If
            End If
        End If
    End Sub

    Private Sub Rename()
        If My.Computer.FileSystem.FileExists(My.Application.Info.DirectoryPath & "\New_SelraDorUpdater.exe") Then
            lblRenameInfo.Text = "Renaming New_SelraDorUpdater.exe"
            ' The old file is removed first because RenameFile throws when the target name already
            ' exists.
            My.Computer.FileSystem.DeleteFile(My.Application.Info.DirectoryPath & "\SelraDorUpdater.exe")
            My.Computer.FileSystem.RenameFile(My.Application.Info.DirectoryPath & "\New_SelraDorUpdater.exe", "SelraDorUpdater.exe")
        End If
        If My.Computer.FileSystem.FileExists(My.Application.Info.DirectoryPath & "\en\New_SelraDorUpdater.resources.dll") Then
            lblRenameInfo.Text = "Renaming \en\New_SelraDorUpdater.dll"
            If My.Computer.FileSystem.FileExists(My.Application.Info.DirectoryPath & "\en\SelraDorUpdater.resources.dll") Then
                My.Computer.FileSystem.DeleteFile(My.Application.Info.DirectoryPath & "\en\SelraDorUpdater.resources.dll")
            End If
            My.Computer.FileSystem.RenameFile(My.Application.Info.DirectoryPath & "\en\New_SelraDorUpdater.resources.dll", "SelraDorUpdater.resources.dll")
        End If
    End Sub

    Private Function GetProcess(ByVal sFilename As String) As Process
        Dim Pcs() As Process = Process.GetProcesses
        Dim Pc As Process = Nothing
        ' Pc is cleared after each non-matching pass, so Exit For leaves the match in Pc and no
        ' match returns Nothing. Processes whose MainModule cannot be read throw and are skipped.
        ' ToLower makes the path comparison case-insensitive.
        For Each Pc In Pcs
            Try
                If Pc.MainModule.FileName.ToLower = sFilename.ToLower Then Exit For
            Catch ex As Exception
            End Try
            Pc = Nothing
        Next
        Return Pc
    End Function

End Class
