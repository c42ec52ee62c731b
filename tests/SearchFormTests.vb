Imports Microsoft.VisualBasic.ApplicationServices

Public Class SearchFormTests
    ''' <summary>
    ''' Three files are made and two hold "txt" in their paths, one in upper case, so the expected
    ''' count of two means the match ignores case while gamma.log stays out.
    ''' </summary>
    <Fact>
    Public Sub TypingListsEveryPathHoldingTheTextAndAnEmptyBoxCollapsesTheBar()
        Run(Sub()
                Dim folder As String = NewFolder("Alpha.txt", "sub/beta.TXT", "gamma.log")
                Dim bar As Needle.SearchForm = StartOn(folder)
                Search(bar, "txt")
                Assert.Equal("2 Results", bar.Label1.Text)
                Dim items As String() = bar.ListBox1.Items.Cast(Of String).ToArray()
                ' The order of the file hits isn't fixed, so only the first two items are sorted
                ' before comparing; the two web entries are expected after them in a set order.
                Assert.Equal({IO.Path.Combine(folder, "Alpha.txt"), IO.Path.Combine(folder, "sub", "beta.TXT")}, items.Take(2).OrderBy(Function(path) path))
                Assert.Equal({"Search online", "Go to this address"}, items.Skip(2))
                ' While results are listed the bar is expected to stretch to the primary screen's
                ' full working-area height, and emptying the box hides the list and shrinks it
                ' back to 32.
                Assert.Equal(Screen.PrimaryScreen.WorkingArea.Height, bar.Height)
                bar.ComboBox1.Text = ""
                Assert.False(bar.ListBox1.Visible)
                Assert.Equal(32, bar.Height)
            End Sub)
    End Sub

    <Fact>
    Public Sub NameOnlySearchRerunsTheQueryOnFileNamesAndIsRememberedOnClose()
        ' The folder holds sub/b.txt and sub.txt: the full-path search for "sub" finds both, while
        ' a name-only search finds just sub.txt, because b.txt's own name lacks the text.
        Run(Sub()
                Dim bar As Needle.SearchForm = StartOn(NewFolder("sub/b.txt", "sub.txt"))
                Search(bar, "sub")
                Assert.Equal("2 Results", bar.Label1.Text)
                ' Clicking the second picture turns name-only mode on, mirrored by the checked
                ' menu item; setting the box to the same text again is no change to the text, so
                ' the single result comes from the search the click reruns.
                Raise(bar.PictureBox2, "OnClick")
                Assert.True(bar.SearchFilenamesOnlyToolStripMenuItem.Checked)
                Search(bar, "sub")
                Assert.Equal("1 Results", bar.Label1.Text)
                ' Closing the bar is what must write the mode into the settings.
                bar.Close()
                Assert.True(Needle.My.Settings.NameOnly)
            End Sub)
    End Sub

    <Fact>
    Public Sub EnterOpensTheFirstResultAndAFileThatCannotBeOpenedOpensItsFolder()
        Run(Sub()
                ' The logging xdg-open goes first on PATH, so each open that the Process stub
                ' hands to xdg-open is written to the log instead of launching anything.
                Dim opened As String = FakeOpener()
                Dim folder As String = NewFolder("a.txt", "sub/b.txt")
                Dim bar As Needle.SearchForm = StartOn(folder)
                Search(bar, "b.txt")
                ' Enter in the box opens the first listed result; afterwards the box is empty and
                ' the query is kept in its drop-down history.
                Raise(bar.ComboBox1, "OnKeyDown", New KeyEventArgs(Keys.Enter))
                WaitOpened(opened, IO.Path.Combine(folder, "sub", "b.txt"))
                Assert.Equal("", bar.ComboBox1.Text)
                Assert.Contains("b.txt", bar.ComboBox1.Items.Cast(Of String))
                Search(bar, "a.txt")
                ' Deleting a.txt after it is listed makes opening it fail, and the stub throws for
                ' a path that exists nowhere; OK is armed before the double-click because the
                ' message box blocks that call until the timer answers it, and the containing
                ' folder is opened instead.
                IO.File.Delete(IO.Path.Combine(folder, "a.txt"))
                bar.ListBox1.SelectedIndex = 0
                Answer(DialogResult.OK)
                Raise(bar.ListBox1, "OnDoubleClick")
                WaitOpened(opened, folder)
            End Sub)
    End Sub

    <Fact>
    Public Sub SearchOnlineAndGoToThisAddressOpenTheBrowser()
        Run(Sub()
                Dim opened As String = FakeOpener()
                Dim bar As Needle.SearchForm = StartOn(NewFolder("a.txt"))
                Search(bar, "needle haystack")
                bar.ListBox1.SelectedItem = "Search online"
                Raise(bar.ListBox1, "OnDoubleClick")
                WaitOpened(opened, "http://duckduckgo.com/?q=needle%20haystack")
                Search(bar, "example.org")
                bar.ListBox1.SelectedItem = "Go to this address"
                Raise(bar.ListBox1, "OnDoubleClick")
                WaitOpened(opened, "http://example.org")
            End Sub)
    End Sub

    <Fact>
    Public Sub TypedCommandsRunTheMenu()
        ' Each command typed with a leading ! and entered runs the menu item of that name; the
        ' wait before each one lets the previous refresh end, since Refresh stays disabled while
        ' the index is built, and after !Exit the bar is disposed.
        Run(Sub()
                Dim bar As Needle.SearchForm = StartOn(NewFolder("a.txt"))
                For Each command As String In {"!About", "!Refresh", "!Exit"}
                    WaitFor(Function() bar.RefreshToolStripMenuItem.Enabled)
                    bar.ComboBox1.Text = command
                    Raise(bar.ComboBox1, "OnKeyDown", New KeyEventArgs(Keys.Enter))
                    If command = "!About" Then Assert.True(Needle.My.MyProject.Forms.AboutBox1.Visible)
                    If command = "!Refresh" Then Assert.False(bar.RefreshToolStripMenuItem.Enabled)
                Next
                Assert.True(bar.IsDisposed)
            End Sub)
    End Sub

    <Fact>
    Public Sub RefreshAndChangeDirectoryRebuildTheIndex()
        Run(Sub()
                Dim bar As Needle.SearchForm = StartOn(NewFolder("a.txt"))
                Dim other As String = NewFolder("b.txt")
                ' The dialog's path is preset and OK armed before the click, so Change Directory
                ' takes the other folder with no user.
                bar.FolderBrowserDialog1.SelectedPath = other
                Answer(DialogResult.OK)
                bar.ChangeDirectoryToolStripMenuItem.PerformClick()
                WaitFor(Function() bar.RefreshToolStripMenuItem.Enabled)
                Assert.Equal(other, Needle.My.Settings.Folder)
                ' index.db holds each path quoted and followed by a comma, so with one file the
                ' whole file is that single entry.
                Assert.Equal("""" & IO.Path.Combine(other, "b.txt") & """,", IO.File.ReadAllText(IndexFile))
                IO.File.WriteAllText(IO.Path.Combine(other, "c.txt"), "")
                ' Refresh must rescan the same folder and pick up c.txt, added after the first
                ' build.
                bar.RefreshToolStripMenuItem.PerformClick()
                WaitFor(Function() bar.RefreshToolStripMenuItem.Enabled)
                Assert.Contains("""" & IO.Path.Combine(other, "c.txt") & """,", IO.File.ReadAllText(IndexFile))
            End Sub)
    End Sub

    <Fact>
    Public Sub LaterStartsReadTheIndexBuiltTodayAndRebuildItOnANewDay()
        Run(Sub()
                ' The first start builds today's index and closes; late.txt is added afterwards,
                ' so a second start on the same day, reading the stored index, finds nothing for
                ' it, while x,y.txt checks that a comma inside a quoted path survives the index.
                Dim folder As String = NewFolder("a.txt", "x,y.txt")
                StartOn(folder).Close()
                IO.File.WriteAllText(IO.Path.Combine(folder, "late.txt"), "")
                Dim bar As Needle.SearchForm = Needle.My.MyProject.Forms.SearchForm
                bar.Show()
                WaitFor(Function() bar.Label1.Text = "Needle" AndAlso bar.ComboBox1.Enabled)
                Search(bar, "late")
                Assert.Equal("0 Results", bar.Label1.Text)
                Search(bar, "x,y")
                Assert.Equal(IO.Path.Combine(folder, "x,y.txt"), bar.ListBox1.Items(0))
                Assert.Equal("1 Results", bar.Label1.Text)
                bar.Close()
                ' Setting the last index day one back makes the next start rebuild the index,
                ' which now holds late.txt.
                Needle.My.Settings.lastCacheUpd8 = Now.DayOfYear - 1
                Search(StartOn(folder), "late")
                Assert.Equal("1 Results", Needle.My.MyProject.Forms.SearchForm.Label1.Text)
            End Sub)
    End Sub

    <Fact>
    Public Sub ADelayedStartLoadsAtOnceWhenItsLabelIsClicked()
        ' lastUpd8 set to today keeps the update check out of the way; with DelayStart left at its
        ' default the bar opens saying startup is delayed, and clicking the label, answered Yes,
        ' must build the index within ten seconds of the click.
        Run(Sub()
                Needle.My.Settings.Folder = NewFolder("a.txt")
                Needle.My.Settings.lastUpd8 = Now.DayOfYear
                Dim bar As Needle.SearchForm = Needle.My.MyProject.Forms.SearchForm
                bar.Show()
                Assert.Equal("Startup delayed", bar.Label1.Text)
                Dim clicked As Date = Now
                Answer(DialogResult.Yes)
                Raise(bar.Label1, "OnClick")
                WaitFor(Function() Needle.My.Settings.lastCacheUpd8 = Now.DayOfYear)
                Assert.InRange((Now - clicked).TotalSeconds, 0, 10)
            End Sub)
    End Sub

    <Fact>
    Public Sub ExitAsksWhileIndexingAndTheFirstCloseSavesAndTurnsToolTipsOff()
        ' Name-only is turned on and a refresh started, so the first Exit comes during indexing:
        ' it asks, and No keeps the bar open; once the refresh ends Exit closes it, and Reload
        ' rereads what that close saved.
        Run(Sub()
                Dim bar As Needle.SearchForm = StartOn(NewFolder("a.txt"))
                bar.SearchFilenamesOnlyToolStripMenuItem.PerformClick()
                bar.RefreshToolStripMenuItem.PerformClick()
                Answer(DialogResult.No)
                bar.ExitToolStripMenuItem.PerformClick()
                Assert.False(bar.IsDisposed)
                WaitFor(Function() bar.RefreshToolStripMenuItem.Enabled)
                bar.ExitToolStripMenuItem.PerformClick()
                Assert.True(bar.IsDisposed)
                Needle.My.Settings.Reload()
                Assert.False(Needle.My.Settings.isFirstRun)
                Assert.False(Needle.My.Settings.ToolTip)
                Assert.True(Needle.My.Settings.NameOnly)
            End Sub)
    End Sub

    <Fact>
    Public Sub ThePicturesClearOpenTheMenuAndHint()
        ' Hovering each picture puts its hint in Label1 and leaving puts the Needle title back;
        ' the first picture clears the box and the third opens the context menu, closed again
        ' before leaving.
        Run(Sub()
                Dim bar As Needle.SearchForm = StartOn(NewFolder("a.txt"))
                Search(bar, "a")
                Raise(bar.PictureBox1, "OnMouseEnter")
                Assert.Equal("Clear", bar.Label1.Text)
                Raise(bar.PictureBox1, "OnClick")
                Raise(bar.PictureBox1, "OnMouseLeave")
                Assert.Equal("", bar.ComboBox1.Text)
                Assert.Equal("Needle", bar.Label1.Text)
                Raise(bar.PictureBox2, "OnMouseEnter")
                Assert.Equal("Name-only search", bar.Label1.Text)
                Raise(bar.PictureBox2, "OnMouseLeave")
                Raise(bar.PictureBox3, "OnMouseEnter")
                Assert.Equal("Needle Menu", bar.Label1.Text)
                Raise(bar.PictureBox3, "OnClick")
                Assert.True(bar.ContextMenuStrip1.Visible)
                bar.ContextMenuStrip1.Close()
                Raise(bar.PictureBox3, "OnMouseLeave")
                Assert.Equal("Needle", bar.Label1.Text)
            End Sub)
    End Sub

    <Fact>
    Public Sub ASecondLaunchShowsOrHidesTheBar()
        Run(Sub()
                Dim bar As Needle.SearchForm = StartOn(NewFolder("a.txt"))
                ' OnStartupNextInstance is protected, so reflection calls it as a second launch
                ' with no arguments would; the bar shown after StartOn is expected at full height
                ' after the call, and once hidden it comes back at 32.
                Dim secondLaunch As Action = Sub() GetType(WindowsFormsApplicationBase).GetMethod("OnStartupNextInstance", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(Needle.My.MyProject.Application, {New StartupNextInstanceEventArgs(New ObjectModel.ReadOnlyCollection(Of String)({}), True)})
                secondLaunch()
                Assert.Equal(Screen.PrimaryScreen.WorkingArea.Height, bar.Height)
                bar.Hide()
                secondLaunch()
                Assert.Equal(32, bar.Height)
            End Sub)
    End Sub
End Class
