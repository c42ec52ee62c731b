''' <summary>
''' Covers updating: the About box's check against a version.txt placed in the folder that Downloads
''' serves, the check run at start when the last one is older than four days, the two option boxes,
''' and Upd8 both failing and replacing Needle.exe. Downloads starts the local server once and
''' routes HTTP through it by http_proxy, so the About box's fixed download address reaches that
''' folder. The first four tests run on the UI thread through Run; the last starts Upd8 as its own
''' mono process.
''' </summary>
Public Class UpdateTests
    ''' <summary>
    ''' Written into version.txt so that the served version equals the running Needle's.
    ''' </summary>
    Private Shared ReadOnly NeedleVersion As String = GetType(Needle.SearchForm).Assembly.GetName().Version.ToString()

    <Fact>
    Public Sub TheCheckOffersToInstallOnlyANewerServedVersionAndShowsAFailure()
        Run(Sub()
                Dim versionFile As String = IO.Path.Combine(Downloads(), "version.txt")
                Dim bar As Needle.SearchForm = StartOn(NewFolder("a.txt"))
                bar.AboutToolStripMenuItem.PerformClick()
                Dim about As Needle.AboutBox1 = Needle.My.MyProject.Forms.AboutBox1
                IO.File.WriteAllText(versionFile, NeedleVersion & vbLf)
                about.Button3.PerformClick()
                Assert.Equal("Needle is up to date.", about.Label2.Text)
                Assert.Equal("&Update", about.Button1.Text)
                IO.File.Delete(versionFile)
                about.Button3.PerformClick()
                Assert.StartsWith("Could not check for update: ", about.Label2.Text)
                IO.File.WriteAllText(versionFile, "99.0")
                about.Button3.PerformClick()
                Assert.Equal("&Install", about.Button1.Text)
            End Sub)
    End Sub

    <Fact>
    Public Sub AStartMoreThanFourDaysAfterTheLastCheckOffersTheUpdate()
        Run(Sub()
                IO.File.WriteAllText(IO.Path.Combine(Downloads(), "version.txt"), "99.0")
                Needle.My.Settings.Folder = NewFolder("a.txt")
                Needle.My.Settings.DelayStart = False
                Needle.My.Settings.lastUpd8 = Now.DayOfYear - 5
                Dim bar As Needle.SearchForm = Needle.My.MyProject.Forms.SearchForm
                Answer(DialogResult.No)
                bar.Show()
                WaitFor(Function() Needle.My.Settings.lastUpd8 = Now.DayOfYear AndAlso bar.RefreshToolStripMenuItem.Enabled AndAlso bar.ComboBox1.Enabled)
                Dim about As Needle.AboutBox1 = Needle.My.MyProject.Forms.AboutBox1
                Assert.Equal("&Install", about.Button1.Text)
                Assert.True(about.ShowInTaskbar)
                Assert.False(Application.OpenForms.Cast(Of Form).Any(Function(form) form.Modal))
            End Sub)
    End Sub

    <Fact>
    Public Sub TheCheckBoxesSetDelayStartAndToolTip()
        Run(Sub()
                Dim bar As Needle.SearchForm = StartOn(NewFolder("a.txt"))
                bar.AboutToolStripMenuItem.PerformClick()
                Dim about As Needle.AboutBox1 = Needle.My.MyProject.Forms.AboutBox1
                Assert.False(about.CheckBox1.Checked)
                Assert.True(about.CheckBox2.Checked)
                about.CheckBox1.Checked = True
                about.CheckBox2.Checked = False
                Needle.My.Settings.Reload()
                Assert.True(Needle.My.Settings.DelayStart)
                Assert.False(Needle.My.Settings.ToolTip)
            End Sub)
    End Sub

    <Fact>
    Public Sub Upd8ShowsAFailedDownloadOrAMissingNeedleAndCloses()
        Run(Sub()
                IO.File.Delete(IO.Path.Combine(Downloads(), "Needle.exe"))
                For Each folder As String In {NewFolder("Needle.exe"), NewFolder()}
                    Dim updater As New Upd8.Form1()
                    updater.Show()
                    GetType(Upd8.Form1).GetField("dir", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).SetValue(updater, folder)
                    Answer(DialogResult.OK)
                    WaitFor(Function() updater.IsDisposed)
                Next
            End Sub)
    End Sub

    <Fact>
    Public Sub Upd8ReplacesNeedleWithTheServedOneAndStartsIt()
        Dim served As String = IO.Path.Combine(Downloads(), "Needle.exe")
        Dim bin As String = AppDomain.CurrentDomain.BaseDirectory
        IO.File.Copy(IO.Path.Combine(bin, "Needle.exe"), served, True)
        Dim folder As String = NewFolder("Needle.exe")
        For Each file As String In IO.Directory.GetFiles(bin, "Upd8.exe*").Concat(IO.Directory.GetFiles(bin, "System.*.dll"))
            IO.File.Copy(file, IO.Path.Combine(folder, IO.Path.GetFileName(file)))
        Next
        Dim upd8 As Diagnostics.Process = Diagnostics.Process.Start("mono", """" & IO.Path.Combine(folder, "Upd8.exe") & """")
        Try
            Assert.True(upd8.WaitForExit(60000))
            Assert.Equal(IO.File.ReadAllBytes(served), IO.File.ReadAllBytes(IO.Path.Combine(folder, "Needle.exe")))
            ' The pause gives the started Needle time to appear; pgrep -f matches the whole
            ' command line, the dot matching any path separator, and exits 0 on a match.
            Threading.Thread.Sleep(5000)
            Dim started As Diagnostics.Process = Diagnostics.Process.Start("pgrep", "-f """ & folder & ".Needle.exe""")
            started.WaitForExit()
            Assert.Equal(0, started.ExitCode)
        Finally
            If Not upd8.HasExited Then upd8.Kill()
            ' pkill ends whatever was started from the copy folder, so nothing is left running
            ' after the test.
            Diagnostics.Process.Start("pkill", "-f """ & folder & """").WaitForExit()
        End Try
    End Sub
End Class
