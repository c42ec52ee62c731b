' Keeps an in-memory list of every file under one chosen folder and filters it as the user types,
' from a bar docked at the bottom of the primary screen. BackgroundWorker1 scans the folder into
' the shared index field and saves it to index.db, and BackgroundWorker2 reads that file back on
' later launches. Timer2 picks one of the two once at startup, rebuilding whenever lastCacheUpd8
' is not today's day number. Timer1 debounces typing and fills ListBox1, whose entries are opened
' by Enter in ComboBox1 or by a double-click. The form switches between a thin strip and the full
' working area depending on the results.
Imports System.Windows.Forms

Public Class SearchForm
    ''' <summary>
    ''' Untyped on purpose of use: it holds a List(Of String) after a scan or a String() after
    ''' reading index.db, and For Each works on both. It stays Nothing until one of them finishes,
    ''' and it is assigned on worker threads but read on the UI thread.
    ''' </summary>
    Dim index
    ''' <summary>
    ''' Root folder for GetReadableFiles, copied from My.Settings.Folder in Timer2_Tick or from the
    ''' dialog in ChangeDirectoryToolStripMenuItem_Click.
    ''' </summary>
    Dim folder

    Private Sub ComboBox1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox1.TextChanged
        If ComboBox1.Text.Length > 0 Then
            ' Turning the timer off and on again restarts its countdown, so a search runs only
            ' once typing pauses for a full Timer1 interval, not on every keystroke.
            Timer1.Enabled = False
            Timer1.Enabled = True
        Else
            ' Empty text collapses the form back to a 32-pixel strip along the bottom of the
            ' working area and cancels any pending search.
            ListBox1.Items.Clear()
            ListBox1.Visible = False
            Label1.Text = ""
            SetBounds(0, Screen.PrimaryScreen.WorkingArea.Height - 32, Screen.PrimaryScreen.WorkingArea.Width, 32)
            Timer1.Enabled = False
        End If
    End Sub
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' The form grows to the whole working area before the scan so that "Searching..." and the
        ' wait cursor are visible; Refresh paints them because the loop below blocks the UI
        ' thread.
        SetBounds(0, 0, Screen.PrimaryScreen.WorkingArea.Width, Screen.PrimaryScreen.WorkingArea.Height)
        Timer1.Enabled = False
        UseWaitCursor = True
        Label1.Text = "Searching..."
        Refresh()
        Try
            ListBox1.Items.Clear()
            ' Name-only matching is case-sensitive on the file name, while full-path matching
            ' lowercases both sides. For the text "Rep" and the entry C:\docs\report.txt,
            ' name-only mode finds nothing, but path mode matches.
            If SearchFilenamesOnlyToolStripMenuItem.Checked = True Then
                For Each a As String In index
                    If My.Computer.FileSystem.GetName(a).Contains(ComboBox1.Text) Then
                        ListBox1.Items.Add(a)
                    End If
                Next
            Else
                For Each b As String In index
                    If b.ToLower.Contains(ComboBox1.Text.ToLower) Then
                        ListBox1.Items.Add(b)
                    End If
                Next
            End If
            Label1.Text = ListBox1.Items.Count & " Results"
        Catch ex As Exception
            My.Application.Log.WriteException(ex)
        End Try
        ' These two entries are always added last, even when the search above threw (for example,
        ' before the index is loaded). ListBox1_DoubleClick recognises them by their text.
        ListBox1.Items.Add("Search online")
        ListBox1.Items.Add("Go to this address")
        SetBounds(0, 0, Screen.PrimaryScreen.WorkingArea.Width, Screen.PrimaryScreen.WorkingArea.Height)
        ' Exactly two items means no file matched and only the two fixed entries are present. The
        ' form then shrinks to a 65-pixel strip that fits just those two rows.
        If ListBox1.Items.Count = 2 Then
            SetBounds(0, Screen.PrimaryScreen.WorkingArea.Height - 65, Screen.PrimaryScreen.WorkingArea.Width, 65)
        End If
        ListBox1.Visible = True
        UseWaitCursor = False
    End Sub
    Private Sub ComboBox1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ComboBox1.KeyDown
        ' Typed commands that start with "!" trigger menu items through PerformClick, so they
        ' behave exactly like the menu, including its enabled checks.
        If e.KeyCode = Keys.Enter Then
            If ComboBox1.Text = "!Exit" Then
                ExitToolStripMenuItem.PerformClick()
            ElseIf ComboBox1.Text = "!Refresh" Then
                RefreshToolStripMenuItem.PerformClick()
            ElseIf ComboBox1.Text = "!Change" Then
                ChangeDirectoryToolStripMenuItem.PerformClick()
            ElseIf ComboBox1.Text = "!About" Then
                AboutToolStripMenuItem.PerformClick()
            ElseIf ComboBox1.Text = "!Settings" Then
                AboutToolStripMenuItem.PerformClick()
            ElseIf ComboBox1.Text = "!Update" Then
                AboutToolStripMenuItem.PerformClick()
                AboutBox1.Button1.PerformClick()
            ElseIf ListBox1.Items.Count > 0 Then
                ListBox1.SelectedIndex = 0
                ListBox1_DoubleClick(ListBox1, EventArgs.Empty)
            Else
                ' The list can be empty when Enter comes before Timer1 has fired. Adding the entry
                ' makes the text go to a web search.
                ListBox1.Items.Add("Search online")
                ListBox1.SelectedIndex = 0
                ListBox1_DoubleClick(ListBox1, EventArgs.Empty)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Also called directly when Enter is pressed.
    ''' </summary>
    Private Sub ListBox1_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListBox1.DoubleClick
        ' With Shift held, the folder that contains the selected path is opened instead of the
        ' item itself.
        If My.Computer.Keyboard.ShiftKeyDown Then
            Try
                Process.Start(My.Computer.FileSystem.GetParentPath(ListBox1.SelectedItem))
                ' Successful opens store the query in ComboBox1's drop-down history. Clearing the
                ' text then raises TextChanged, which collapses the form.
                ComboBox1.Items.Add(ComboBox1.Text)
                ComboBox1.Text = ""
            Catch ex As Exception
                MsgBox(ex.Message)
            End Try
        ElseIf ListBox1.SelectedItem = "Search online" Then
            ' The query is percent-encoded, so spaces, "&" or "#" in it stay part of the search
            ' terms.
            Process.Start("http://duckduckgo.com/?q=" & Uri.EscapeDataString(ComboBox1.Text))
            ComboBox1.Items.Add(ComboBox1.Text)
            ComboBox1.Text = ""
        ElseIf ListBox1.SelectedItem = "Go to this address" Then
            If Not ComboBox1.Text.StartsWith("http://") And Not ComboBox1.Text.StartsWith("https://") Then
                Process.Start("http://" & ComboBox1.Text)
            Else
                Process.Start(ComboBox1.Text)
            End If
            ComboBox1.Items.Add(ComboBox1.Text)
            ComboBox1.Text = ""
        Else
            Try
                ' Process.Start opens the path with its associated program. If that fails, the
                ' message is shown and the containing folder is opened as a fallback; a second
                ' failure repeats the first message.
                Process.Start(ListBox1.SelectedItem)
                ComboBox1.Items.Add(ComboBox1.Text)
                ComboBox1.Text = ""
            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.Exclamation)
                Try
                    Process.Start(My.Computer.FileSystem.GetParentPath(ListBox1.SelectedItem))
                Catch
                    MsgBox(ex.Message)
                End Try
            End Try
        End If
        ' The text is selected, so the next keystroke replaces any query left after a failed open.
        ComboBox1.SelectAll()
    End Sub
    Private Sub SearchForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The form starts 30 pixels below the working area. Timer3 later slides it up into view on
        ' a first run.
        SetBounds(0, Screen.PrimaryScreen.WorkingArea.Height + 30, Screen.PrimaryScreen.WorkingArea.Width, 32) 'puts Needle offscreen
        Dim indexName As String = My.Application.Info.DirectoryPath & "\index.db"
        ' An existing index.db or a saved folder means setup has already happened, so loading is
        ' deferred to Timer2_Tick, letting the form finish showing first.
        If My.Computer.FileSystem.FileExists(indexName) Or My.Settings.Folder.Length > 0 Then
            'brings the index file to memory
            Timer2.Enabled = True
            If My.Settings.DelayStart = False Then
                ' Without delayed start, Timer2 fires after half a second. Otherwise it keeps the
                ' interval set in the designer until Label1_Click shortens it.
                Timer2.Interval = 500
                Label1.Text = "Please wait..."
            Else
                Label1.Text = "Startup delayed"
            End If
        Else
            ' First launch: no index and no folder, so the welcome window is shown and only the
            ' folder menu item is needed to begin.
            WindowState = FormWindowState.Normal
            ComboBox1.Enabled = True
            Label1.Text = "Welcome to Needle!"
            Welcome.Show()
            PictureBox3.Image = My.Resources.loading13
            PictureBox3.SizeMode = PictureBoxSizeMode.CenterImage
            Refresh()
            ChangeDirectoryToolStripMenuItem.Enabled = True
            ToolTip1.ToolTipTitle = "Getting started"
            ToolTip1.ToolTipIcon = ToolTipIcon.Info
            Timer3.Enabled = False
            Timer2.Enabled = False
        End If
        SearchFilenamesOnlyToolStripMenuItem.Checked = My.Settings.NameOnly
        If My.Settings.ToolTip = False Then
            ToolTip1.RemoveAll()
        End If
    End Sub
    Private Sub Timer3_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer3.Tick
        ' The form moves up one pixel per tick until its top sits 32 pixels above the working
        ' area's bottom. With a working height of 1040 it starts at 1070 and stops at 1008, after
        ' 62 ticks.
        If Location.Y = Screen.PrimaryScreen.WorkingArea.Height - 32 Then
            Timer3.Enabled = False
        Else
            SetBounds(0, Location.Y - 1, Screen.PrimaryScreen.WorkingArea.Width, 32)
            Timer3.Interval = 1
        End If
    End Sub
    Private Sub Label1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label1.Click
        If Label1.Text = "Startup delayed" Then
            If MsgBox("Do you want to read the index now?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                ' Setting Interval on a running timer restarts its count, so the index is read
                ' about 100 ms after the user agrees.
                Timer2.Interval = 100
            End If
        End If
    End Sub
    Private Sub Timer2_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer2.Tick
        ' Disabling first makes this handler run once per startup.
        Timer2.Enabled = False
        ComboBox1.Text = ""
        Label1.Text = "Checking for update"
        ' The update check runs when more than four days have passed, or when the stored day is
        ' larger than today, which happens after the year rolls over. Stored 10 and today 15: 14 <
        ' 15, so it checks. Stored 360 and today 3: 360 > 3, so it checks too.
        If My.Settings.lastUpd8 + 4 < Now.DayOfYear Or My.Settings.lastUpd8 > Now.DayOfYear Then
            My.Settings.lastUpd8 = Now.DayOfYear
            My.Settings.Save()
            AboutBox1.WindowState = FormWindowState.Minimized
            AboutBox1.ShowInTaskbar = False
            AboutBox1.Show()
            AboutBox1.Button3.PerformClick()
            ' After Button3 runs the check, an "&Install" caption on Button1 is what this code
            ' takes as a new version being available.
            If AboutBox1.Button1.Text = "&Install" Then
                AboutBox1.ShowInTaskbar = True
                If MsgBox("A new version is available!" & vbCrLf & "Do you want to update now?" & vbCrLf & "(You can do this at any time later from the About/Settings dialog.)", MsgBoxStyle.YesNo, "Needle") = MsgBoxResult.Yes Then
                    AboutBox1.WindowState = FormWindowState.Normal
                    AboutBox1.Button1.PerformClick()
                End If
            Else
                AboutBox1.Close()
            End If
        End If
        FolderBrowserDialog1.SelectedPath = My.Settings.Folder
        folder = FolderBrowserDialog1.SelectedPath
        ' The index is rebuilt at most once a day automatically. On other launches of the same day
        ' the saved index.db is read instead.
        If My.Settings.lastCacheUpd8 <> Now.DayOfYear Then
            Label1.Text = "Creating index..."
            WindowState = FormWindowState.Normal
            ComboBox1.Enabled = True
            PictureBox3.Image = My.Resources.aptana
            PictureBox3.SizeMode = PictureBoxSizeMode.Zoom
            Refresh()
            ' With no saved folder, the user must pick one before anything can be scanned.
            If My.Settings.Folder = "" Then
                ChangeDirectoryToolStripMenuItem.PerformClick()
            Else
                RefreshToolStripMenuItem.PerformClick()
            End If
        Else
            Label1.Text = "Reading index..."
            ' Searching is disabled while index is still Nothing, until
            ' BackgroundWorker2_RunWorkerCompleted turns it back on.
            ComboBox1.Enabled = False
            BackgroundWorker2.RunWorkerAsync()
            PictureBox3.Image = My.Resources.loading13
            PictureBox3.SizeMode = PictureBoxSizeMode.CenterImage
            Refresh()
        End If
    End Sub
    Private Sub BackgroundWorker2_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker2.DoWork
        Dim indexFile As String = My.Application.Info.DirectoryPath & "\index.db"
        Dim theReader As Microsoft.VisualBasic.FileIO.TextFieldParser
        theReader = My.Computer.FileSystem.OpenTextFieldParser(indexFile)

        ' index.db is a single line of quoted, comma-separated paths with a trailing comma, and
        ' ReadFields returns that whole line as the index array.
        theReader.SetDelimiters(",")

        index = theReader.ReadFields
        theReader.Close()
    End Sub
    Private Sub BackgroundWorker2_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker2.RunWorkerCompleted
        WindowState = FormWindowState.Normal
        ComboBox1.Enabled = True
        Label1.Text = "Needle"
        PictureBox3.Image = My.Resources.aptana
        PictureBox3.SizeMode = PictureBoxSizeMode.Zoom
        Refresh()
        ' index.db could not be read (missing or empty), so it is built again.
        If index Is Nothing Then RefreshToolStripMenuItem.PerformClick()
    End Sub
    Private Sub ChangeDirectoryToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChangeDirectoryToolStripMenuItem.Click
        If FolderBrowserDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            My.Settings.Folder = FolderBrowserDialog1.SelectedPath
            My.Settings.Save()
            folder = FolderBrowserDialog1.SelectedPath
            ' The same start sequence as RefreshToolStripMenuItem_Click, run after the new folder
            ' is stored.
            BackgroundWorker1.RunWorkerAsync()
            RefreshToolStripMenuItem.Enabled = False
            ChangeDirectoryToolStripMenuItem.Enabled = False
            ComboBox1.Enabled = False
            Label1.Text = "Creating index..."
            PictureBox3.Image = My.Resources.loading13
            PictureBox3.SizeMode = PictureBoxSizeMode.CenterImage
            Refresh()
        End If
    End Sub
    Private Sub RefreshToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RefreshToolStripMenuItem.Click
        BackgroundWorker1.RunWorkerAsync()
        ' Both menu items stay disabled until BackgroundWorker1_RunWorkerCompleted, so the worker
        ' cannot be started again while busy. ExitToolStripMenuItem_Click also reads this flag to
        ' detect indexing in progress.
        RefreshToolStripMenuItem.Enabled = False
        ChangeDirectoryToolStripMenuItem.Enabled = False
        ComboBox1.Enabled = False
        Label1.Text = "Creating index..."
        PictureBox3.Image = My.Resources.loading13
        PictureBox3.SizeMode = PictureBoxSizeMode.CenterImage
        Refresh()
    End Sub
    Private Sub BackgroundWorker1_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker1.DoWork
        Try
            ' If the scan throws, the old index.db is left in place, because the delete comes
            ' after it.
            index = GetReadableFiles(folder)
            Try
                My.Computer.FileSystem.DeleteFile(My.Application.Info.DirectoryPath & "\index.db")
            Catch
            End Try
            ' Raised once the scan is complete and index is filled, so ProgressChanged can
            ' re-enable searching while the file is still being written.
            BackgroundWorker1.ReportProgress(0)
            For Each x As String In index
                ' Appends one quoted path and a comma per call, so the file stays one line and a
                ' comma in a name stays in its path, matching the reader in BackgroundWorker2_DoWork.
                My.Computer.FileSystem.WriteAllText(My.Application.Info.DirectoryPath & "\index.db", """" & x.Replace("""", """""") & """,", True)
            Next
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Indexing error:")
            ' Tells RunWorkerCompleted that the index was not built.
            e.Cancel = True
        End Try
    End Sub
    ' The files of dir and its subfolders, leaving out the subfolders that can't be read.
    Private Function GetReadableFiles(ByVal dir As String) As List(Of String)
        ' Only subfolder failures are caught. If the root itself can't be read, the exception
        ' reaches BackgroundWorker1_DoWork, and any exception other than
        ' UnauthorizedAccessException in a subfolder aborts the whole scan.
        Dim files As New List(Of String)(My.Computer.FileSystem.GetFiles(dir))
        For Each subDir As String In My.Computer.FileSystem.GetDirectories(dir)
            Try
                files.AddRange(GetReadableFiles(subDir))
            Catch ex As UnauthorizedAccessException
            End Try
        Next
        Return files
    End Function
    Private Sub BackgroundWorker1_ProgressChanged(ByVal sender As Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs) Handles BackgroundWorker1.ProgressChanged
        ' Runs on the UI thread, which makes it the point where searching becomes possible during
        ' a rebuild. The spinner stays until writing finishes.
        ComboBox1.Enabled = True
        Label1.Text = "Needle"
        Welcome.Button2.Visible = True
        If My.Settings.isFirstRun Then
            Label1.Text = "<--Type here to search"
            ' On a first run, Timer3 slides the strip up from its off-screen start position.
            Timer3.Enabled = True
            Timer3.Interval = 100
            Welcome.Button2.Visible = True
        End If
        PictureBox3.Image = My.Resources.loading13
        PictureBox3.SizeMode = PictureBoxSizeMode.CenterImage
        Refresh()
    End Sub
    Private Sub BackgroundWorker1_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker1.RunWorkerCompleted
        ' Re-enabling these items is also how ExitToolStripMenuItem_Click learns that indexing has
        ' ended.
        RefreshToolStripMenuItem.Enabled = True
        ChangeDirectoryToolStripMenuItem.Enabled = True
        PictureBox3.Image = My.Resources.aptana
        PictureBox3.SizeMode = PictureBoxSizeMode.Zoom
        Refresh()
        ' An index that failed to build is not marked as built today, so the next launch builds it.
        If Not e.Cancelled Then
            My.Settings.lastCacheUpd8 = Now.DayOfYear
            My.Settings.Save()
        End If
    End Sub
    Private Sub SearchForm_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' The first close ends the first run and turns tooltips off for later launches;
        ' SearchForm_Load removes them when ToolTip is False.
        If My.Settings.isFirstRun = True Then
            My.Settings.isFirstRun = False
            My.Settings.ToolTip = False
        End If
        ' Saves the name-only choice so SearchForm_Load can restore it on the next launch.
        My.Settings.NameOnly = SearchFilenamesOnlyToolStripMenuItem.Checked
        My.Settings.Save()
    End Sub
    Private Sub AboutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AboutToolStripMenuItem.Click
        AboutBox1.Show()
    End Sub
    Private Sub ExitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click
        ' A disabled Refresh item means BackgroundWorker1 is still writing index.db, so the user
        ' is asked before closing.
        If RefreshToolStripMenuItem.Enabled = False Then
            If MsgBox("If you exit now, the index will be incomplete the next time you launch Needle. Do you still want to exit?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                Me.Close()
            End If
        Else
            Me.Close()
        End If
    End Sub
    Private Sub PictureBox1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.Click
        ' Sets what the mouse-leave handler restores. Clearing the text also empties Label1
        ' through TextChanged, and without this the hover caption would come back instead.
        Label1.Tag = "Needle"
        ComboBox1.Text = ""
    End Sub
    Private Sub PictureBox2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox2.Click
        SearchFilenamesOnlyToolStripMenuItem.PerformClick()
    End Sub
    Private Sub SearchFilenamesOnlyToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SearchFilenamesOnlyToolStripMenuItem.Click
        ' The check state has just changed, so a non-empty query is searched again through Timer1
        ' in the new mode.
        If ComboBox1.Text.Length > 0 Then
            Timer1.Enabled = True
        End If
    End Sub
    Private Sub PictureBox2_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox2.MouseEnter
        ' Each hover saves the current caption in Tag, and the matching MouseLeave handler puts it
        ' back.
        Label1.Tag = Label1.Text
        Label1.Text = "Name-only search"
    End Sub
    Private Sub PictureBox2_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox2.MouseLeave
        Label1.Text = Label1.Tag
    End Sub
    Private Sub PictureBox1_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.MouseEnter
        Label1.Tag = Label1.Text
        Label1.Text = "Clear"
    End Sub
    Private Sub PictureBox1_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox1.MouseLeave
        Label1.Text = Label1.Tag
    End Sub
    Private Sub PictureBox3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox3.Click
        ' PointToScreen converts the picture box's position on the form to screen coordinates, so
        ' the menu opens at its top-left corner.
        PictureBox3.ContextMenuStrip.Show(PointToScreen(PictureBox3.Location))
    End Sub
    Private Sub PictureBox3_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox3.MouseEnter
        Label1.Tag = Label1.Text
        Label1.Text = "Needle Menu"
    End Sub
    Private Sub PictureBox3_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox3.MouseLeave
        Label1.Text = Label1.Tag
    End Sub
    Private Sub HelpToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HelpToolStripMenuItem.Click
        Welcome.Show()
        ' The welcome window opens without its first tab. isFirstRun is set so that the next close
        ' turns tooltips off again and the next index build slides the strip into view.
        Welcome.TabControl1.TabPages.Remove(Welcome.TabPage1)
        My.Settings.isFirstRun = True
        My.Settings.Save()
    End Sub
End Class
