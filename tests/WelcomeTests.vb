''' <summary>
''' Checks the Welcome form: on a first run it opens over the bar without its follow-up button, and
''' its first button, with the folder dialog preset and answered, sets the folder and builds an
''' index holding the nested file. Opened later from Help, it is expected to show without its first
''' page, leaving one tab.
''' </summary>
Public Class WelcomeTests
    <Fact>
    Public Sub FirstRunIndexesTheFolderChosenFromWelcome()
        Run(Sub()
                Dim folder As String = NewFolder("a.txt", "sub/b.txt")
                Dim bar As Needle.SearchForm = Needle.My.MyProject.Forms.SearchForm
                bar.Show()
                Dim welcome As Needle.Welcome = Needle.My.MyProject.Forms.Welcome
                Assert.True(welcome.Visible)
                Assert.False(welcome.Button2.Visible)
                bar.FolderBrowserDialog1.SelectedPath = folder
                Answer(DialogResult.OK)
                welcome.Button1.PerformClick()
                ' The follow-up button and the search hint appear once the folder is chosen,
                ' before the index build has finished.
                WaitFor(Function() welcome.Button2.Visible)
                Assert.Equal("<--Type here to search", bar.Label1.Text)
                WaitFor(Function() bar.RefreshToolStripMenuItem.Enabled)
                Assert.Equal(folder, Needle.My.Settings.Folder)
                Assert.Contains("""" & IO.Path.Combine(folder, "sub", "b.txt") & """,", IO.File.ReadAllText(IndexFile))
            End Sub)
    End Sub

    <Fact>
    Public Sub HelpShowsWelcomeWithoutItsFirstPage()
        Run(Sub()
                Dim bar As Needle.SearchForm = StartOn(NewFolder("a.txt"))
                bar.HelpToolStripMenuItem.PerformClick()
                Dim welcome As Needle.Welcome = Needle.My.MyProject.Forms.Welcome
                Assert.True(welcome.Visible)
                Assert.False(welcome.TabControl1.TabPages.Contains(welcome.TabPage1))
                Assert.Equal(1, welcome.TabControl1.TabPages.Count)
            End Sub)
    End Sub
End Class
