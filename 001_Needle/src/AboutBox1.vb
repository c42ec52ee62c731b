Public Class AboutBox1
    Private Sub AboutBox1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Label1.Text = My.Application.Info.ProductName & " " & My.Application.Info.Version.ToString
        CheckBox1.Checked = My.Settings.DelayStart
        CheckBox2.Checked = My.Settings.ToolTip
    End Sub
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        ' version.txt sits in the folder Upd8 downloads Needle.exe from, and holds the served
        ' version's number. Timer2_Tick clicks this at start, so a failure is only shown.
        Try
            Dim newest As New Version(New System.Net.WebClient().DownloadString("http://downloads.example/Needle/version.txt").Trim())
            If newest > My.Application.Info.Version Then
                Label2.Text = "Version " & newest.ToString & " is available."
                Button1.Text = "&Install"
            Else
                Label2.Text = "Needle is up to date."
            End If
        Catch ex As Exception
            Label2.Text = "Could not check for update: " & ex.Message
        End Try
    End Sub
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Upd8 replaces Needle.exe once Needle has ended; SearchForm's FormClosing saves the settings.
        Process.Start(IO.Path.Combine(My.Application.Info.DirectoryPath, "Upd8.exe"))
        Application.Exit()
    End Sub
    Private Sub CheckBox1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckedChanged
        My.Settings.DelayStart = CheckBox1.Checked
        My.Settings.Save()
    End Sub
    Private Sub CheckBox2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox2.CheckedChanged
        My.Settings.ToolTip = CheckBox2.Checked
        My.Settings.Save()
    End Sub
End Class
