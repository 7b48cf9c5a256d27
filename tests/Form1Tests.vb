<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

' Each test shows a new Form1 on the UI thread, as the program does, and drives it through its controls.
Public Class Form1Tests
    Implements IDisposable

    ''' <summary>
    ''' This is the one shared settings instance the form reads, so a value one test saves is still
    ''' there in the next test unless the constructor resets it.
    ''' </summary>
    Private ReadOnly settings As Global.MDBReaderApp.My.MySettings = Global.MDBReaderApp.My.MySettings.Default
    Private ReadOnly mdb As String = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "history.mdb")
    Private Shared host As Control
    Private form As Global.MDBReaderApp.Form1

    Public Sub New()
        ' xUnit makes a new instance for each test, so every setting is put back to its declared
        ' default, converted to the property's type, before each test.
        For Each p As Configuration.SettingsProperty In settings.Properties
            settings(p.Name) = Convert.ChangeType(p.DefaultValue, p.PropertyType)
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' This is guarded because a test may already have closed the form through the tray menu,
        ' or called Dispose itself before a restart; xUnit then calls it again.
        If form IsNot Nothing AndAlso Not form.IsDisposed Then OnUi(Sub() form.Close())
    End Sub

    ' One UI thread for the whole run, as in the program: Windows Forms under Mono posts Await continuations to the first one
    Private Shared Sub StartUiThread()
        ' The caller blocks until the host control's handle exists on the UI thread, so
        ' host.Invoke can marshal to it right away.
        Dim ready As New ManualResetEvent(False)
        Dim ui As New Thread(Sub()
                                 host = New Control()
                                 host.CreateControl()
                                 ready.Set()
                                 ' Application.Run returns when its message loop is ended. The
                                 ' loop starts a new one so later tests still have a running pump
                                 ' on the same thread.
                                 Do
                                     Application.Run()
                                 Loop
                             End Sub)
        ' A background thread doesn't keep the test process alive. STA is the apartment Windows
        ' Forms expects.
        ui.IsBackground = True
        ui.SetApartmentState(ApartmentState.STA)
        ui.Start()
        ready.WaitOne()
    End Sub

    Private Sub Start()
        If host Is Nothing Then StartUiThread()
        host.Invoke(Sub()
                        form = New Global.MDBReaderApp.Form1()
                        form.Show()
                    End Sub)
    End Sub

    Private Function OnUi(Of T)(f As Func(Of T)) As T
        ' Invoke blocks until the function has run on the UI thread and hands back its result.
        Return CType(form.Invoke(f), T)
    End Function

    Private Sub OnUi(a As Action)
        form.Invoke(a)
    End Sub

    Private Function WaitStatus(ParamArray ends As String()) As String
        Dim status As String = ""
        ' Polls every 100 ms, up to 300 times (about 30 s). While btnLoad is disabled, a pull is
        ' running and the status counts as "". Only a status left after the button is enabled
        ' again can match, for example "Gagal: ..." against "Gagal". On timeout the last status is
        ' returned so the assert shows it.
        For i As Integer = 1 To 300
            status = OnUi(Function() If(form.btnLoad.Enabled, form.Lstatus.Text, ""))
            If Array.Exists(ends, Function(s) status.StartsWith(s)) Then Return status
            Thread.Sleep(100)
        Next
        Return status
    End Function

    Private Sub Pull(path As String, dari As Date, ke As Date)
        OnUi(Sub()
                 form.txtFilePath.Text = path
                 form.dtpTanggalDari.Value = dari
                 form.dtpTanggalKe.Value = ke
                 ' The click only starts the pull, which may still be running when this returns,
                 ' so callers wait with WaitStatus.
                 form.btnLoad.PerformClick()
             End Sub)
    End Sub

    ' Clicks a button that shows a MessageBox, closes the box and returns its caption
    Private Function ClickAndCloseMessageBox(button As Button) As String
        Dim caption As String = Nothing
        OnUi(Sub()
                 ' The timer is created on the UI thread. Its ticks are still dispatched while the
                 ' message box's modal loop runs inside PerformClick. Every open form other than
                 ' the tested one is taken as the box. If none appears, the caption stays Nothing.
                 Dim closer As New Windows.Forms.Timer() With {.Interval = 200}
                 AddHandler closer.Tick, Sub()
                                             ' The forms are copied to an array first because
                                             ' closing one changes Application.OpenForms during
                                             ' the loop.
                                             For Each f As Form In Application.OpenForms.Cast(Of Form)().ToArray()
                                                 If f IsNot form Then
                                                     caption = f.Text
                                                     f.Close()
                                                 End If
                                             Next
                                         End Sub
                 closer.Start()
                 button.PerformClick()
                 closer.Dispose()
             End Sub)
        Return caption
    End Function

    Private Shared Function HttpGet(url As String) As String
        Using client As New WebClient()
            Return client.DownloadString(url)
        End Using
    End Function

    <Fact>
    Public Sub StartsWithTrayIconAndStatusListener()
        Start()
        Assert.True(OnUi(Function() form.NotifyIcon1.Visible))
        ' Before any pull, the default listener port 8080 answers etag|edate|etime|count as
        ' "...|...|...|0".
        Assert.Equal("...|...|...|0", HttpGet("http://localhost:8080/status"))
    End Sub

    <Fact>
    Public Sub PullPutsTheRowsOfTheRangeInTheGrid()
        Start()
        Pull(mdb, #2026-12-01#, #2026-12-05#)
        ' No server URL is saved: sending fails quietly and the pull still ends
        Assert.Equal("Selesai", WaitStatus("Selesai", "Gagal", "Tidak"))
        Dim table = OnUi(Function() CType(form.dgvData.DataSource, DataTable))
        ' The test file has three rows from 1 to 5 December 2026, and the grid keeps their order.
        Assert.Equal({"1002", "1003", "1004"}, table.Rows.Cast(Of DataRow)().Select(Function(r) CStr(r("ETAG"))))
        ' The labels show the last row sent (1004, 20261205, 17:00) and the count 3.
        Assert.Equal({"1004", "20261205", "17:00", "3"}, OnUi(Function() {form.lEtag.Text, form.lEdate.Text, form.lEtime.Text, form.lTotalq.Text}))
    End Sub

    <Fact>
    Public Sub PullReportsAnEmptyRangeAndAMissingFile()
        Start()
        Pull(mdb, #2027-01-01#, #2027-01-31#)
        Assert.Equal("Tidak ada data", WaitStatus("Selesai", "Gagal", "Tidak"))
        ' An empty path makes the pull fail with a message starting "Gagal: ". The button must
        ' still come back enabled.
        Pull("", #2026-12-01#, #2026-12-05#)
        Assert.StartsWith("Gagal: ", WaitStatus("Selesai", "Gagal", "Tidak"))
        Assert.True(OnUi(Function() form.btnLoad.Enabled))
    End Sub

    <Fact>
    Public Sub PullSendsEachRowBetweenTheStatusChanges()
        Dim server As New HttpListener()
        server.Prefixes.Add("http://localhost:8091/")
        server.Start()
        Dim requests As New List(Of String)
        ' The listener stands in for the attendance server and records each request path. Stop
        ' makes GetContext throw HttpListenerException, which ends the thread.
        Dim serving As New Thread(Sub()
                                      Try
                                          While True
                                              Dim context = server.GetContext()
                                              SyncLock requests
                                                  requests.Add(context.Request.Url.PathAndQuery)
                                              End SyncLock
                                              context.Response.Close()
                                          End While
                                      Catch ex As HttpListenerException
                                      End Try
                                  End Sub)
        serving.Start()
        settings.server = "http://localhost:8091"
        Start()
        Pull(mdb, #2026-12-01#, #2026-12-05#)
        Assert.Equal("Selesai", WaitStatus("Selesai", "Gagal", "Tidak"))
        ' The listener is stopped only after the pull has finished, and the thread is joined, so
        ' the list is complete before it is compared.
        server.Stop()
        serving.Join()
        ' Status 1 is sent before the first row and status 0 after the last, with one request per
        ' row in grid order.
        Assert.Equal({"/api/rubahstatustarikdata?status=1",
                      "/api/inputabsen?etag=1002&edate=20261201&etime=08:01",
                      "/api/inputabsen?etag=1003&edate=20261203&etime=16:05",
                      "/api/inputabsen?etag=1004&edate=20261205&etime=17:00",
                      "/api/rubahstatustarikdata?status=0"}, requests)
    End Sub

    <Fact>
    Public Sub TarikabsenPullsTheAskedRangeAndStatusAnswersTheLastRow()
        settings.LastMDBPath = mdb
        Start()
        ' "OK" comes back at once while the pull runs on. The range 1 to 3 December holds 1002 and
        ' 1003, so the status then answers with row 1003 and count 2.
        Assert.Equal("OK", HttpGet("http://localhost:8080/tarikabsen?dari=2026-12-01&ke=2026-12-03"))
        Assert.Equal("Selesai", WaitStatus("Selesai", "Gagal", "Tidak"))
        Assert.Equal("1003|20261203|16:05|2", HttpGet("http://localhost:8080/status"))
    End Sub

    <Fact>
    Public Sub SavedPortIsTheOneListenedOnAfterARestart()
        Start()
        OnUi(Sub() form.TbPortTarik.Text = "80")
        ' Port 80 is refused with an "Error" box, and porttarik stays at its empty default.
        Assert.Equal("Error", ClickAndCloseMessageBox(form.BtPortTarik))
        Assert.Equal("", settings.porttarik)
        OnUi(Sub() form.TbPortTarik.Text = "8092")
        Assert.Equal("Sukses", ClickAndCloseMessageBox(form.BtPortTarik))
        ' Closing and showing a new Form1 makes it listen on the saved port 8092 rather than 8080.
        Dispose()
        Start()
        Assert.Equal("...|...|...|0", HttpGet("http://localhost:8092/status"))
    End Sub

    <Fact>
    Public Sub ScheduleAndServerAreSaved()
        Start()
        OnUi(Sub()
                 form.pagi.Text = "06:30"
                 form.sore.Text = "17:45"
                 form.TbInterval.Text = "5"
                 form.CBtarikauto.Checked = True
                 form.TBServer.Text = "http://localhost:8093"
             End Sub)
        Assert.Equal("Sukses", ClickAndCloseMessageBox(form.btnSave))
        Assert.Equal("Success", ClickAndCloseMessageBox(form.BTServer))
        Assert.Equal({"06:30", "17:45", "5", "http://localhost:8093"}, {settings.pagi, settings.sore, settings.intervalTarik, settings.server})
        Assert.True(settings.autotarikopenapps)
        ' 5 minutes × 60000 ms = 300000 ms.
        Assert.Equal(300000, OnUi(Function() form.Timer2.Interval))
        OnUi(Sub() form.TbInterval.Text = "0")
        ' An interval of 0 is refused, and the timer keeps its earlier 300000 ms.
        Assert.Equal("Error", ClickAndCloseMessageBox(form.btnSave))
        Assert.Equal(300000, OnUi(Function() form.Timer2.Interval))
    End Sub

    <Fact>
    Public Sub ScheduledIntervalAndOpeningPullsRun()
        settings.LastMDBPath = mdb
        settings.autotarikopenapps = True
        Start()
        ' The pull at opening asks for the last three days, which the test data doesn't hold
        Assert.Equal("Tidak ada data", WaitStatus("Tidak", "Gagal"))
        Dim now As Date = Date.Now
        OnUi(Sub()
                 form.Lstatus.Text = "..."
                 ' Neither time equals the current minute (one is two minutes ago, the other two
                 ' ahead), so cekjadwal starts no pull and the status stays "...".
                 form.pagi.Text = now.AddMinutes(-2).ToString("HH:mm")
                 form.sore.Text = now.AddMinutes(2).ToString("HH:mm")
                 form.cekjadwal()
             End Sub)
        Assert.Equal("...", OnUi(Function() form.Lstatus.Text))
        OnUi(Sub()
                 ' pagi now equals the current minute, so cekjadwal pulls; the range again holds
                 ' no rows.
                 form.pagi.Text = now.ToString("HH:mm")
                 form.sore.Text = now.AddMinutes(1).ToString("HH:mm")
                 form.cekjadwal()
             End Sub)
        Assert.Equal("Tidak ada data", WaitStatus("Tidak", "Gagal"))
        OnUi(Sub()
                 form.Lstatus.Text = "..."
                 ' A 100 ms interval makes Timer2 fire almost at once. It is stopped afterwards so
                 ' no further pulls run.
                 form.Timer2.Interval = 100
             End Sub)
        Assert.Equal("Tidak ada data", WaitStatus("Tidak", "Gagal"))
        OnUi(Sub() form.Timer2.Stop())
    End Sub

    <Fact>
    Public Sub AutoRunIsSetAndRemoved()
        Start()
        Const runKey As String = "Software\Microsoft\Windows\CurrentVersion\Run"
        Assert.Equal("Sukses", ClickAndCloseMessageBox(form.BTAutorun))
        ' Autorun writes a value named NamaAplikasiKamu under the current user's Run key, pointing
        ' at the executable. BTHAutorun deletes it.
        Assert.Equal(Application.ExecutablePath, Microsoft.Win32.Registry.CurrentUser.OpenSubKey(runKey).GetValue("NamaAplikasiKamu"))
        Assert.Equal("Sukses", ClickAndCloseMessageBox(form.BTHAutorun))
        Assert.Null(Microsoft.Win32.Registry.CurrentUser.OpenSubKey(runKey).GetValue("NamaAplikasiKamu"))
    End Sub

    <Fact>
    Public Sub TrayShowsTheWindowAndExitEndsTheListener()
        Start()
        OnUi(Sub() form.menuShow.PerformClick())
        Assert.Equal(FormWindowState.Normal, OnUi(Function() form.WindowState))
        OnUi(Sub() form.menuExit.PerformClick())
        Assert.True(form.IsDisposed)
        ' Once Exit has closed the form, nothing listens on 8080, so the request fails.
        Assert.Throws(Of WebException)(Function() HttpGet("http://localhost:8080/status"))
    End Sub
End Class
