Imports System.Reflection
Imports System.Threading

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Drives Needle's forms as the program does: on a UI thread whose message loop is pumped while a
''' test waits, with modal windows answered as a user would.
''' </summary>
Module Ui
    ' Mono's WindowsFormsSynchronizationContext posts to the first thread that made one, so every
    ' test runs on this one UI thread.
    Private ReadOnly Work As New Concurrent.BlockingCollection(Of Action)
    Private ReadOnly UiThread As Thread = StartUiThread()

    Private Function StartUiThread() As Thread
        Dim thread As New Thread(Sub()
                                     SynchronizationContext.SetSynchronizationContext(New WindowsFormsSynchronizationContext())
                                     For Each job As Action In Work.GetConsumingEnumerable()
                                         job()
                                     Next
                                 End Sub) With {.IsBackground = True}
        thread.SetApartmentState(ApartmentState.STA)
        thread.Start()
        Return thread
    End Function

    ''' <summary>Runs a test on the UI thread with default settings and no index.db, then drops its forms.</summary>
    Sub Run(ByVal body As Action)
        Dim failure As Exception = Nothing
        Dim done As New ManualResetEventSlim()
        Work.Add(Sub()
                     Try
                         For Each setting As Configuration.SettingsProperty In Needle.My.Settings.Properties
                             Needle.My.Settings(setting.Name) = Convert.ChangeType(setting.DefaultValue, setting.PropertyType)
                         Next
                         IO.File.Delete(IndexFile)
                         body()
                     Catch ex As Exception
                         failure = ex
                     Finally
                         Needle.My.MyProject.Forms.SearchForm = Nothing
                         Needle.My.MyProject.Forms.Welcome = Nothing
                         Needle.My.MyProject.Forms.AboutBox1 = Nothing
                         done.Set()
                     End Try
                 End Sub)
        done.Wait()
        If failure IsNot Nothing Then Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(failure).Throw()
    End Sub

    Function IndexFile() As String
        Return IO.Path.Combine(Needle.My.MyProject.Application.Info.DirectoryPath, "index.db")
    End Function

    ''' <summary>Pumps the message loop until the condition holds.</summary>
    Sub WaitFor(ByVal condition As Func(Of Boolean))
        Dim deadline As Date = Now.AddSeconds(30)
        Do Until condition()
            If Now > deadline Then Throw New TimeoutException("Waited 30 s in vain.")
            Application.DoEvents()
            Thread.Sleep(20)
        Loop
    End Sub

    ''' <summary>Answers the next modal window, a message box or the folder dialog, with the result.</summary>
    Sub Answer(ByVal result As DialogResult)
        Dim timer As New System.Windows.Forms.Timer With {.Interval = 100}
        AddHandler timer.Tick, Sub()
                                   For Each form As Form In Application.OpenForms
                                       If form.Modal Then
                                           timer.Dispose()
                                           form.DialogResult = result
                                           Exit For
                                       End If
                                   Next
                               End Sub
        timer.Start()
    End Sub

    ''' <summary>Raises a control's event as the mouse or keyboard would, e.g. "OnClick".</summary>
    Sub Raise(ByVal control As Control, ByVal method As String, Optional ByVal e As EventArgs = Nothing)
        GetType(Control).GetMethod(method, BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(control, {If(e, EventArgs.Empty)})
    End Sub

    ''' <summary>A new folder holding the given files, e.g. "sub/b.txt".</summary>
    Function NewFolder(ByVal ParamArray files As String()) As String
        Dim folder As String = IO.Path.Combine(IO.Path.GetTempPath(), IO.Path.GetRandomFileName())
        IO.Directory.CreateDirectory(folder)
        For Each file As String In files
            IO.Directory.CreateDirectory(IO.Path.GetDirectoryName(IO.Path.Combine(folder, file)))
            IO.File.WriteAllText(IO.Path.Combine(folder, file), file)
        Next
        Return folder
    End Function

    ''' <summary>Starts Needle with a folder set, so that its index is built at start, and waits for the search box.</summary>
    Function StartOn(ByVal folder As String) As Needle.SearchForm
        Needle.My.Settings.Folder = folder
        Needle.My.Settings.DelayStart = False
        Needle.My.Settings.lastUpd8 = Now.DayOfYear
        Dim bar As Needle.SearchForm = Needle.My.MyProject.Forms.SearchForm
        bar.Show()
        WaitFor(Function() bar.RefreshToolStripMenuItem.Enabled AndAlso bar.TextBox1.Enabled AndAlso Needle.My.Settings.lastCacheUpd8 = Now.DayOfYear)
        Return bar
    End Function

    ''' <summary>Types a query and waits for the search that follows the pause.</summary>
    Sub Search(ByVal bar As Needle.SearchForm, ByVal query As String)
        bar.TextBox1.Text = query
        WaitFor(Function() bar.ListBox1.Visible AndAlso Not bar.Timer1.Enabled)
    End Sub
End Module
