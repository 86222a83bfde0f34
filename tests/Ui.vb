Imports System.Threading

''' <summary>
''' Runs every test on one thread, as the program runs on its UI thread: the default forms of
''' My.Forms and the continuations of refreshData belong to it. Also starts the stand-in for the
''' stats service with two sites.
''' </summary>
Module Ui
    Private ReadOnly Work As New Concurrent.BlockingCollection(Of Action)()
    Public ReadOnly ServiceLog As New IO.StringWriter()
    Public ReadOnly ServiceUrl As String = StartService()
    Private ReadOnly UiThread As Thread = StartUiThread()

    Private Function StartService() As String
        Dim data = IO.Path.GetTempFileName()
        IO.File.WriteAllText(data, "{""counts"": {""online"": ""7"", ""pv"": ""70""}, ""notifying"": {""online"": ""5"", ""pv"": ""50"", ""notifications"": [" &
            "{""notifytitle"": ""New chat"", ""notifydesc"": ""A visitor wrote."", ""notifyurl"": ""https://example.org/chat"", ""notifysound"": ""/media/chimeup""}]}}")
        Dim probe As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        probe.Start()
        Dim port = CType(probe.LocalEndpoint, Net.IPEndPoint).Port
        probe.Stop()
        Dim log = IO.TextWriter.Synchronized(ServiceLog)
        Call New Thread(Sub() StatsService.StatsService.Serve(port, data, log)) With {.IsBackground = True}.Start()
        ' Waits until it listens, so that the first refresh does not find it closed.
        Do
            Try
                Using New Net.Sockets.TcpClient("127.0.0.1", port)
                End Using
                Exit Do
            Catch ex As Net.Sockets.SocketException
                Thread.Sleep(20)
            End Try
        Loop
        Return "http://127.0.0.1:" & port & "/api/chrome.php"
    End Function

    Private Function StartUiThread() As Thread
        Dim ui As New Thread(Sub()
                                 For Each job In Work.GetConsumingEnumerable()
                                     job()
                                 Next
                             End Sub) With {.IsBackground = True}
        ui.SetApartmentState(ApartmentState.STA)
        ui.Start()
        Return ui
    End Function

    ''' <summary>
    ''' Runs body on the UI thread with every setting at its default and the service pointed at
    ''' the stand-in, then disposes the forms that it used.
    ''' </summary>
    Sub Run(body As Action)
        Dim failure As Exception = Nothing
        Dim done As New ManualResetEventSlim()
        Work.Add(Sub()
                     Try
                         My.Settings.Reset()
                         My.Settings.hsapiurl = ServiceUrl
                         body()
                     Catch ex As Exception
                         failure = ex
                     Finally
                         DisposeWidget()
                         My.Forms.config = Nothing
                     End Try
                     done.Set()
                 End Sub)
        ' A dialog that a broken job leaves open would block the thread for good.
        If Not done.Wait(60000) Then Throw New TimeoutException("The test's forms did not close.")
        If failure IsNot Nothing Then Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(failure).Throw()
    End Sub

    ''' <summary>
    ''' Mono's NotifyIcon does not join the form's container, so the form's Dispose would leave
    ''' the icon in the tray.
    ''' </summary>
    Sub DisposeWidget()
        My.Forms.widget.NotifyIcon1.Dispose()
        My.Forms.widget = Nothing
    End Sub

    ''' <summary>
    ''' Pumps the UI thread's messages until condition holds; false when the time is up.
    ''' </summary>
    Function Until(condition As Func(Of Boolean), Optional milliseconds As Integer = 10000) As Boolean
        Dim clock = Stopwatch.StartNew()
        Do Until condition()
            If clock.ElapsedMilliseconds > milliseconds Then Return False
            Application.DoEvents()
            Thread.Sleep(10)
        Loop
        Return True
    End Function

    ''' <summary>
    ''' Once a form with this title shows, does act to it. A modal dialog blocks the test, but
    ''' this timer still ticks in the dialog's message loop.
    ''' </summary>
    Sub WhenOpen(title As String, act As Action(Of Form))
        Dim timer As New Windows.Forms.Timer With {.Interval = 50}
        AddHandler timer.Tick, Sub()
                                   Dim open = Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(f) f.Visible AndAlso f.Text = title)
                                   If open IsNot Nothing Then
                                       timer.Dispose()
                                       act(open)
                                   End If
                               End Sub
        timer.Start()
    End Sub

    ''' <summary>
    ''' Runs start, which refreshes w, and waits until the refresh has put a text in the label.
    ''' </summary>
    Sub Refreshed(w As ElteZa.widget, start As Action)
        w.Label1.Text = ""
        start()
        Until(Function() w.Label1.Text <> "")
    End Sub
End Module
