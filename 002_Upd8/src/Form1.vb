''' <summary>
''' Updates an installed Needle program, doing the file work on a background worker and showing each
''' step in the window title. A timer tick starts the worker. If qSearch.exe is present, the worker
''' downloads and launches the Needle installer and ends the process. If Needle.exe is present, it
''' deletes the old index and exe and downloads a new exe, which RunWorkerCompleted then starts
''' before closing the form.
''' </summary>
Public Class Form1
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.Text = "Looking for Needles in the Haystack..."
        dir = My.Application.Info.DirectoryPath

    End Sub
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' Disabling the timer keeps a later tick from calling RunWorkerAsync on a busy worker,
        ' which would throw.
        BackgroundWorker1.RunWorkerAsync()
        Timer1.Enabled = False
    End Sub
    Private Sub BackgroundWorker1_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker1.DoWork
        If My.Computer.FileSystem.FileExists(dir & "\qSearch.exe") Then
            Try
                MsgBox("Please uninstall qSearch manually, then click Ok.", MsgBoxStyle.Exclamation, "Attention!")
                My.Computer.Network.DownloadFile("http://downloads.example/Needle/Needle.msi", _
                                                 My.Computer.FileSystem.SpecialDirectories.Temp & "\Needle.msi")
                System.Diagnostics.Process.Start(My.Computer.FileSystem.SpecialDirectories.Temp & "\Needle.msi")
                End
            Catch ex As Exception
                status = ex.Message
            End Try
            ' Reached only if the installer step threw, so RunWorkerCompleted still tries to start
            ' Needle.exe.
            Return
        ElseIf My.Computer.FileSystem.FileExists(dir & "\Needle.exe") Then
            status = "Removing old version"
            BackgroundWorker1.ReportProgress(0)
            ' Each delete has its own Try, so a missing or locked file only changes status and the
            ' download still runs.
            Try
                My.Computer.FileSystem.DeleteFile(dir & "\index.sb")
                status = "Removed old index"
            Catch ex As Exception
                status = ex.Message
            End Try
            BackgroundWorker1.ReportProgress(0)
            Try
                My.Computer.FileSystem.DeleteFile(dir & "\Needle.exe")
                status = "Removed old exe"
            Catch ex As Exception
                status = ex.Message
            End Try
            BackgroundWorker1.ReportProgress(0)
            status = "Downloading core file"
            BackgroundWorker1.ReportProgress(0)
            ' A failed download is not caught here; it reaches RunWorkerCompleted as e.Error.
            My.Computer.Network.DownloadFile("http://downloads.example/Needle/Needle.exe", _
                                             dir & "\Needle.exe")
            status = "Downloaded core file"
            BackgroundWorker1.ReportProgress(0)
        End If

    End Sub

    Private Sub BackgroundWorker1_RunWorkerCompleted(ByVal sender As System.Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker1.RunWorkerCompleted
        Me.Text = "Starting new version"
        ' A failed download, or a Needle.exe that isn't there, is shown before Upd8 closes.
        Try
            If e.Error IsNot Nothing Then Throw e.Error
            Process.Start(dir & "\Needle.exe")
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Attention!")
        End Try
        Me.Close()
    End Sub

    Private Sub BackgroundWorker1_ProgressChanged(ByVal sender As System.Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs) Handles BackgroundWorker1.ProgressChanged
        ' ReportProgress(0) carries no percentage; it only signals the UI thread to copy status,
        ' which the worker writes, into the title.
        Me.Text = status
    End Sub

    ''' <summary>
    ''' Untyped fields shared by the UI thread and the worker: the current step text and the
    ''' application folder.
    ''' </summary>
    Dim status
    Dim dir
End Class
