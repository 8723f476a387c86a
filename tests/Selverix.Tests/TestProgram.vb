' The one program that all test classes share, joined as the program joins its parts: one STA UI thread
' (Mono's WinForms pumps timers and messages per thread), one main window, the connection page used as a user does.

' The test classes share the program's globals (myForm1, the pages); they run one after another.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Friend Module TestProgram

    Private ReadOnly jobs As New Concurrent.BlockingCollection(Of Action)
    Private ui As Threading.Thread, started As Boolean
    ''' <summary>Whether the start page was the active page right after the main window started.</summary>
    Friend StartPageShownAtStart As Boolean

    ''' <summary>Runs the body on the one UI thread of the run and rethrows its exception with its stack.</summary>
    Friend Sub OnUi(body As Action)
        SyncLock jobs
            If ui Is Nothing Then
                ui = New Threading.Thread(Sub()
                                              For Each j In jobs.GetConsumingEnumerable()
                                                  j()
                                              Next
                                          End Sub) With {.IsBackground = True}
                ui.SetApartmentState(Threading.ApartmentState.STA)
                ui.Start()
            End If
        End SyncLock
        If Threading.Thread.CurrentThread Is ui Then body() : Return
        Dim err As Exception = Nothing
        Dim done As New Threading.ManualResetEventSlim
        jobs.Add(Sub()
                     Try
                         body()
                     Catch ex As Exception
                         err = ex
                     Finally
                         done.Set()
                     End Try
                 End Sub)
        If Not done.Wait(TimeSpan.FromMinutes(3)) Then Throw New TimeoutException("The UI thread is still busy (a modal window left open?)")
        If err IsNot Nothing Then Throw New Exception(err.ToString(), err)
    End Sub

    Friend Sub Pump(ms As Integer)
        Dim t = Date.Now.AddMilliseconds(ms)
        While Date.Now < t
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        End While
    End Sub

    ''' <summary>The main window, made and shown as the program does on the first call (all eight pages, as with -tdd or a task project); the same one after.</summary>
    Friend Function MainWindow() As Form1
        Assert.Same(ui, Threading.Thread.CurrentThread)
        If Not started Then
            started = True
            myAppSettings.FeatureTasksEnabled = True
            Dim f As New Form1
            f.Show()
            Pump(4000) ' the splash screen closes after 1.5 s
            StartPageShownAtStart = myFormStartPage IsNot Nothing AndAlso f.ActiveMdiChild Is myFormStartPage
        End If
        Return myForm1
    End Function

    ''' <summary>Manual TCP connect to the stand-in on the connection page, as the user does.</summary>
    Friend Sub Connect(reader As ReaderStandIn.Reader)
        MainWindow()
        If myConnection.Connected Then
            If mySettings.ConnectionHostPort = CStr(reader.Port) Then Return
            Disconnect()
        End If
        With myFormConnection
            .updateGUI() ' as its timer does, should another test have used myConnection without the page
            .RadioButtonConnectionModeManual.Checked = True
            .RadioButtonConnectTCP.Checked = True
            .TextBoxTcpHost.Text = "127.0.0.1"
            .TextBoxTcpPort.Text = CStr(reader.Port)
            .ButtonConnect.PerformClick()
        End With
        Assert.True(myConnection.Connected)
        Assert.Equal(reader.State.Model, myReaderVersion.ReaderModelName())
    End Sub

    ''' <summary>The connection page's Disconnect button.</summary>
    Friend Sub Disconnect()
        myFormConnection.updateGUI()
        If myConnection.Connected Then myFormConnection.ButtonDisconnect.PerformClick()
        Assert.False(myConnection.Connected)
    End Sub

    ''' <summary>Closes every modal form (message box) that comes up while the timer lives, recording its type.</summary>
    Friend Function CloseNextMessage(shown As List(Of String)) As Windows.Forms.Timer
        Dim t As New Windows.Forms.Timer With {.Interval = 200}
        AddHandler t.Tick, Sub()
                               For Each f As Form In Application.OpenForms
                                   If f.Modal Then
                                       shown.Add(f.GetType().Name)
                                       f.Close()
                                       Exit For
                                   End If
                               Next
                           End Sub
        t.Start()
        Return t
    End Function
End Module
