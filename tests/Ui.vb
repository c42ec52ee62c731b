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

    Sub New()
        Dim thread As New Thread(Sub()
                                     SynchronizationContext.SetSynchronizationContext(New WindowsFormsSynchronizationContext())
                                     For Each job As Action In Work.GetConsumingEnumerable()
                                         job()
                                     Next
                                 End Sub) With {.IsBackground = True}
        thread.SetApartmentState(ApartmentState.STA)
        thread.Start()
    End Sub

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

    ''' <summary>Starts Needle with a folder set, so that its index is built at start, and waits for the docked search box.</summary>
    Function StartOn(ByVal folder As String) As Needle.SearchForm
        Needle.My.Settings.Folder = folder
        Needle.My.Settings.DelayStart = False
        Needle.My.Settings.lastUpd8 = Now.DayOfYear
        Dim bar As Needle.SearchForm = Needle.My.MyProject.Forms.SearchForm
        bar.Show()
        WaitFor(Function() bar.RefreshToolStripMenuItem.Enabled AndAlso bar.ComboBox1.Enabled AndAlso Needle.My.Settings.lastCacheUpd8 = Now.DayOfYear AndAlso Not bar.Timer3.Enabled)
        Return bar
    End Function

    ''' <summary>Types a query and waits for the search that follows the pause.</summary>
    Sub Search(ByVal bar As Needle.SearchForm, ByVal query As String)
        bar.ComboBox1.Text = query
        WaitFor(Function() bar.ListBox1.Visible AndAlso Not bar.Timer1.Enabled)
    End Sub
End Module

''' <summary>The desktop's opener and the download server, as this machine has them for tests.</summary>
Module Host
    ''' <summary>Puts an xdg-open first on PATH that only writes down what it is asked to open, and returns that log.</summary>
    Function FakeOpener() As String
        Dim folder As String = NewFolder()
        Dim log As String = IO.Path.Combine(folder, "opened")
        IO.File.WriteAllText(IO.Path.Combine(folder, "xdg-open"), "#!/bin/sh" & vbLf & "echo ""$1"" >> '" & log & "'" & vbLf)
        Diagnostics.Process.Start("chmod", "+x """ & IO.Path.Combine(folder, "xdg-open") & """").WaitForExit()
        Environment.SetEnvironmentVariable("PATH", folder & ":" & Environment.GetEnvironmentVariable("PATH"))
        Return log
    End Function

    ''' <summary>Waits for the opener to have been asked for the given target.</summary>
    Sub WaitOpened(ByVal log As String, ByVal target As String)
        WaitFor(Function() IO.File.Exists(log) AndAlso IO.File.ReadAllLines(log).Contains(target))
    End Sub

    Private served As String

    ''' <summary>
    ''' The folder that stubs/downloads.py serves as http://downloads.example/, started once and
    ''' reached through http_proxy, as the README starts the programs.
    ''' </summary>
    Function Downloads() As String
        If served Is Nothing Then
            served = NewFolder()
            IO.Directory.CreateDirectory(IO.Path.Combine(served, "Needle"))
            Dim listener As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
            listener.Start()
            Dim port As Integer = CType(listener.LocalEndpoint, Net.IPEndPoint).Port
            listener.Stop()
            Dim server As Diagnostics.Process = Diagnostics.Process.Start("python3", String.Format("""{0}"" ""{1}"" {2}", IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "downloads.py"), served, port))
            AddHandler AppDomain.CurrentDomain.DomainUnload, Sub() server.Kill()
            Environment.SetEnvironmentVariable("http_proxy", "http://127.0.0.1:" & port)
            Dim deadline As Date = Now.AddSeconds(10)
            Do
                Try
                    Using client As New Net.Sockets.TcpClient("127.0.0.1", port)
                    End Using
                    Exit Do
                Catch When Now < deadline
                    Thread.Sleep(100)
                End Try
            Loop
        End If
        Return IO.Path.Combine(served, "Needle")
    End Function
End Module
