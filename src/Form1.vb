Imports System.Data.OleDb
Imports System.Text
Imports Microsoft.Win32

''' <summary>
''' Pulls attendance rows from the HISTORY table of an Access .mdb file for a date range and
''' forwards each row to the server held in settings, one GET request at a time, while the form's
''' labels show progress. Every trigger ends in ambildata: the Load button, the two HH:mm times that
''' Timer1 checks, the repeating Timer2, startup, and the /tarikabsen HTTP endpoint, which reaches
''' it through btnLoad. A separate thread runs an HttpListener that can start a pull and, through
''' /status, reports the last row sent by reading those labels. Settings persist the file path,
''' schedule, interval, server and port, and Form1_Load reads them before it opens the listener.
''' FormClosing clears the listening flag before stopping the listener, so the GetContext call that
''' is blocked at that moment ends the loop quietly.
''' </summary>
Public Class Form1

    ''' <summary>
    ''' Created in bukalistener and used by the listener thread; FormClosing stops and closes it to
    ''' release the blocked GetContext call.
    ''' </summary>
    Dim listener As System.Net.HttpListener
    Dim t As Threading.Thread
    ''' <summary>
    ''' Shared by the UI thread and the listener thread and set to False only in FormClosing. It is
    ''' checked both as the loop condition and in the exception filter, so an error from GetContext
    ''' ends the loop only during shutdown.
    ''' </summary>
    Dim listening As Boolean = True

    Private Sub btnBrowse_Click(sender As Object, e As EventArgs) Handles btnBrowse.Click
        ' The filter offers only .mdb files, which suits the Jet 4.0 provider that ambildata uses.
        Dim ofd As New OpenFileDialog()
        ofd.Filter = "Access DB (*.mdb)|*.mdb"
        If ofd.ShowDialog() = DialogResult.OK Then
            txtFilePath.Text = ofd.FileName

            ' Simpan path terakhir ke settings
            My.Settings.LastMDBPath = ofd.FileName
            ' Saving right away lets Form1_Load restore the path on the next start, even if the
            ' app is not closed normally.
            My.Settings.Save()
        End If
    End Sub

    Private Sub btnLoad_Click(sender As Object, e As EventArgs) Handles btnLoad.Click
        ' Because yyyyMMdd is zero-padded, the order of these strings matches calendar order when
        ' they are compared with EDATE in the query.
        Dim tanggalDari As String = dtpTanggalDari.Value.ToString("yyyyMMdd")
        Dim tanggalKe As String = dtpTanggalKe.Value.ToString("yyyyMMdd")
        ambildata(tanggalDari, tanggalKe)
    End Sub

    Public Sub cekjadwal()

        ' The comparison is exact text, so pagi and sore must use the same HH:mm form with leading
        ' zeros. Every Timer1 tick that falls inside the matching minute starts another pull.
        Dim jam As String = DateTime.Now.ToString("HH:mm")
        Ljam.Text = jam

        ' Cek jadwal pagi dan sore
        If jam = pagi.Text Then
            ' Empty arguments make ambildata use its default window, from three days ago to today.
            ambildata("", "")
        End If
        If jam = sore.Text Then
            ambildata("", "")
        End If

    End Sub

    Public Sub bukalistener()
        ' Setup HttpListener
        listener = New System.Net.HttpListener()
        ' The port text is used as it is. With a '+' host prefix, Start usually needs admin rights
        ' or a URL reservation on Windows and otherwise throws here, inside Form1_Load.
        Dim porttarik As String = TbPortTarik.Text
        listener.Prefixes.Add("http://+:" & porttarik & "/")
        listener.Start()

        ' Thread untuk mendengarkan request
        t = New Threading.Thread(AddressOf Listen)
        t.Start()
    End Sub


    ''' <summary>
    ''' Serves one request at a time. GetContext blocks until a request arrives, and the response is
    ''' closed at the end of every pass, whatever the path was.
    ''' </summary>
    Private Sub Listen()
        While listening
            Dim context As System.Net.HttpListenerContext
            Try
                ' Stopping the listener makes GetContext throw. The When Not listening filter
                ' catches that only during shutdown; at any other time the exception is not caught
                ' here.
                context = listener.GetContext()
            Catch ex As Exception When Not listening
                Exit While
            End Try
            Dim req = context.Request
            Dim res = context.Response

            Dim responseStr = "OK"

            ' For /tarikabsen?dari=...&ke=..., each value that DateTime.TryParse accepts replaces
            ' a picker date. A missing or unparsable value leaves that picker unchanged before
            ' Load is clicked.
            If req.Url.AbsolutePath = "/tarikabsen" Then
                Dim dari As String = req.QueryString("dari")
                Dim ke As String = req.QueryString("ke")
                ' Invoke blocks this thread until the UI thread has run the lambda. Because
                ' ambildata is an Async Sub, the click returns at its first Await, so "OK" is sent
                ' while the pull is still running.
                Invoke(Sub()
                           ' Set nilai ke DateTimePicker
                           Dim dariDate As DateTime
                           Dim keDate As DateTime

                           If DateTime.TryParse(dari, dariDate) Then
                               dtpTanggalDari.Value = DateTime.Parse(dari)
                           End If

                           If DateTime.TryParse(ke, keDate) Then
                               dtpTanggalKe.Value = DateTime.Parse(ke)
                           End If

                           ' Klik tombol Load setelah tanggal dimasukkan
                           btnLoad.PerformClick()
                       End Sub)
                Dim buffer As Byte() = Encoding.UTF8.GetBytes(responseStr)
                ' The wildcard CORS header lets browser pages from other origins read the reply.
                res.Headers.Add("Access-Control-Allow-Origin", "*")
                res.ContentType = "text/plain"
                res.ContentLength64 = buffer.Length
                res.OutputStream.Write(buffer, 0, buffer.Length)
                res.OutputStream.Close()
            End If
            If req.Url.AbsolutePath = "/status" Then
                ' Returns etag|edate|etime|count from the labels that ambildata updates for each
                ' row, so it shows the last row sent and the running count.
                Dim responseText As String = $"{lEtag.Text}|{lEdate.Text}|{lEtime.Text}|{lTotalq.Text}"

                Dim buffer As Byte() = Encoding.UTF8.GetBytes(responseText)
                res.Headers.Add("Access-Control-Allow-Origin", "*")
                res.ContentType = "text/plain"
                res.ContentLength64 = buffer.Length
                res.OutputStream.Write(buffer, 0, buffer.Length)
                res.OutputStream.Close()

            End If
            ' Requests to other paths get an empty body with the default status once the response
            ' is closed.
            res.Close()
        End While
    End Sub


    Private Sub Form1_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' The start date goes three days back, the same window ambildata uses when it is given
        ' empty dates.
        Me.dtpTanggalDari.Value = DateTime.Now.AddDays(-3)

        ' Buka form full layar utama monitor
        ' Atur posisi dan ukuran form agar full screen di monitor utama
        Me.StartPosition = FormStartPosition.Manual


        ' WorkingArea leaves out the taskbar. The Manual start position stops Windows from moving
        ' the form away from these bounds.
        Me.Bounds = Screen.PrimaryScreen.WorkingArea


        Dim jam As String = DateTime.Now.ToString("HH:mm")
        Ljam.Text = jam


        ' Supaya form tetap responsif saat resize (opsional)
        dgvData.Dock = DockStyle.Fill

        ' Each stored setting replaces the designer value only when it is not empty.
        If Not String.IsNullOrEmpty(My.Settings.LastMDBPath) Then
            txtFilePath.Text = My.Settings.LastMDBPath
        End If

        If Not String.IsNullOrEmpty(My.Settings.pagi) Then
            pagi.Text = My.Settings.pagi
        End If

        If Not String.IsNullOrEmpty(My.Settings.sore) Then
            sore.Text = My.Settings.sore
        End If

        If Not String.IsNullOrEmpty(My.Settings.lastTarik) Then
            lastTarik.Text = My.Settings.lastTarik
        End If

        If Not String.IsNullOrEmpty(My.Settings.intervalTarik) Then
            ' Val gives 0 for non-numeric text, so an unusable stored interval leaves the text box
            ' unchanged.
            If Val(My.Settings.intervalTarik) > 0 Then
                TbInterval.Text = My.Settings.intervalTarik
            End If
        End If

        If Not String.IsNullOrEmpty(My.Settings.server) Then
            TBServer.Text = My.Settings.server
        End If

        If Not String.IsNullOrEmpty(My.Settings.porttarik) Then
            TbPortTarik.Text = My.Settings.porttarik
        End If

        ' The listener opens only after the port has been loaded from settings, so a changed port
        ' takes effect at the next start.
        bukalistener()

        Me.WindowState = FormWindowState.Minimized
        Me.ShowInTaskbar = True

        ' Aktifkan ikon di info notif
        NotifyIcon1.Visible = True


        Dim interval As Integer
        ' The interval is given in minutes. For example, 15 gives 15 * 60000 = 900000 ms, and
        ' invalid text falls back to 1200000 ms, which is 20 minutes.
        If Integer.TryParse(TbInterval.Text, interval) AndAlso interval > 0 Then
            Timer2.Interval = interval * 60000 ' Menit ke milidetik
        Else
            Timer2.Interval = 1200000 ' Default 20 menit
        End If
        Timer2.Start()

        CBtarikauto.Checked = My.Settings.autotarikopenapps

        If My.Settings.autotarikopenapps = True Then
            ambildata("", "")
        End If

    End Sub


    ''' <summary>
    ''' Called on the worker thread once for each row. Invoke is used only for the URL display, and
    ''' a failure is only written to the console, so the row loop carries on and the reply text is
    ''' never checked.
    ''' </summary>
    Public Sub KirimKeAPI(etag As String, edate As String, etime As String)
        ' Bangun URL dengan parameter query string
        Dim url As String = $"{My.Settings.server}/api/inputabsen?etag={etag}&edate={edate}&etime={etime}"
        Invoke(Sub()
                   TextBox1.Text = url
               End Sub)
        Try
            Dim request As System.Net.HttpWebRequest = CType(System.Net.WebRequest.Create(url), System.Net.HttpWebRequest)
            request.Method = "GET"
            Dim response As System.Net.HttpWebResponse = CType(request.GetResponse(), System.Net.HttpWebResponse)

            Dim reader As New System.IO.StreamReader(response.GetResponseStream())
            Dim result As String = reader.ReadToEnd()
            response.Close()
            Console.WriteLine("Response dari API: " & result)
        Catch ex As Exception
            Console.WriteLine("Gagal kirim ke API: " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Sends 1 before the rows and 0 after them. It touches no controls, so the worker thread calls
    ''' it directly, and it handles errors the same way KirimKeAPI does.
    ''' </summary>
    Public Sub rubahstatus(status As String)
        Dim url As String = $"{My.Settings.server}/api/rubahstatustarikdata?status={status}"
        Try
            Dim request As System.Net.HttpWebRequest = CType(System.Net.WebRequest.Create(url), System.Net.HttpWebRequest)
            request.Method = "GET"
            Dim response As System.Net.HttpWebResponse = CType(request.GetResponse(), System.Net.HttpWebResponse)

            Dim reader As New System.IO.StreamReader(response.GetResponseStream())
            Dim result As String = reader.ReadToEnd()
            response.Close()
            Console.WriteLine("Response dari API: " & result)
        Catch ex As Exception
            Console.WriteLine("Gagal kirim ke API: " & ex.Message)
        End Try
    End Sub

    Private Sub btnjadwal_Click(sender As Object, e As EventArgs) Handles btnjadwal.Click
        ' cekjadwal reads the text boxes directly, so new times apply even without saving; saving
        ' only keeps them for the next start.
        My.Settings.pagi = Me.pagi.Text
        My.Settings.sore = Me.sore.Text
        My.Settings.Save()

        MessageBox.Show("Data berhasil disimpan!", "Sukses", MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        cekjadwal()
    End Sub

    Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click
        ' The settings are saved even when the interval is invalid, but the timer is restarted
        ' only when the value is valid.
        My.Settings.pagi = Me.pagi.Text
        My.Settings.sore = Me.sore.Text
        My.Settings.intervalTarik = TbInterval.Text
        My.Settings.autotarikopenapps = CBtarikauto.Checked
        My.Settings.Save()

        Dim interval As Integer
        If Integer.TryParse(TbInterval.Text, interval) AndAlso interval > 0 Then
            ' Stopping and starting again makes the new interval count from now.
            Timer2.Stop()
            Timer2.Interval = interval * 60000 ' Menit ke milidetik
            Timer2.Start()
            MessageBox.Show("Data berhasil disimpan!", "Sukses", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            MessageBox.Show("Interval harus berupa angka lebih dari 0.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If

    End Sub

    Private Sub BTAutorun_Click(sender As Object, e As EventArgs) Handles BTAutorun.Click
        SetAutoRun()
    End Sub

    ''' <summary>
    ''' Adds a value under HKCU Run holding the exe path, so Windows starts the app when this user
    ''' logs in. If the key can't be opened, the catch block shows the error.
    ''' </summary>
    Private Sub SetAutoRun()
        Try
            Dim appName As String = "NamaAplikasiKamu" ' Nama entry registry
            Dim appPath As String = Application.ExecutablePath

            Dim key As RegistryKey = Registry.CurrentUser.OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Run", True)

            key.SetValue(appName, appPath)
            key.Close()

            MessageBox.Show("Berhasil diset untuk auto run.", "Sukses", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Catch ex As Exception
            MessageBox.Show("Gagal set auto run: " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub BTHAutorun_Click(sender As Object, e As EventArgs) Handles BTHAutorun.Click
        Try
            Dim key As RegistryKey = Registry.CurrentUser.OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Run", True)
            ' Passing False means no error is raised when the value is already absent.
            key.DeleteValue("NamaAplikasiKamu", False)
            key.Close()
            MessageBox.Show("Berhasil hapus untuk auto run.", "Sukses", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Catch ex As Exception
            MessageBox.Show("Gagal hapus auto run: " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub NotifyIcon1_MouseDoubleClick(sender As Object, e As MouseEventArgs) Handles NotifyIcon1.MouseDoubleClick
        ' Tampilkan form kembali saat icon ditekan dua kali
        Me.WindowState = FormWindowState.Normal
        ' Show brings the form back even if it was hidden, not only minimized.
        Me.Show()
        Me.BringToFront()
    End Sub

    Private Sub menuShow_Click(sender As Object, e As EventArgs) Handles menuShow.Click
        Me.WindowState = FormWindowState.Normal
        Me.Show()
        Me.BringToFront()
    End Sub

    Private Sub menuExit_Click(sender As Object, e As EventArgs) Handles menuExit.Click
        Application.Exit()
    End Sub

    Private Sub Timer2_Tick(sender As Object, e As EventArgs) Handles Timer2.Tick
        ' Resetting the pickers here happens right after the pull starts, not after it ends,
        ' because ambildata returns at its first Await.
        ambildata("", "") ' Ambil data di aplikasi tanpa parameter = melakukan penarikan
        Me.dtpTanggalDari.Value = DateTime.Now.AddDays(-3)
        Me.dtpTanggalKe.Value = DateTime.Now
    End Sub


    Private Sub BTServer_Click(sender As Object, e As EventArgs) Handles BTServer.Click
        My.Settings.server = Me.TBServer.Text
        My.Settings.Save()

        MessageBox.Show("Berhasil Disimpan!", "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    Private Sub Form1_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' The flag is set before Stop so that the exception GetContext then throws matches the
        ' filter in Listen.
        listening = False
        NotifyIcon1.Visible = False
        If listener IsNot Nothing AndAlso listener.IsListening Then
            listener.Stop()
            listener.Close()
        End If
        ' Pastikan thread tidak terus hidup
        If t IsNot Nothing AndAlso t.IsAlive Then
            ' Waits at most one second, so a request still being handled cannot hold up closing
            ' for long.
            t.Join(1000)
        End If
    End Sub

    Private Sub BtPortTarik_Click(sender As Object, e As EventArgs) Handles BtPortTarik.Click
        ' Only the exact text "80" is rejected. The saved port is used by bukalistener at the next
        ' start.
        If TbPortTarik.Text = "80" Then
            MessageBox.Show("Port tidak boleh 80.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        ' Jika valid, simpan ke settings
        My.Settings.porttarik = TbPortTarik.Text
        My.Settings.Save()
        MessageBox.Show("Data berhasil disimpan!", "Sukses", MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    ''' <summary>
    ''' As an Async Sub, it gives control back to its caller at the first Await, and the caller
    ''' cannot wait for it to finish. Disabling btnLoad blocks only the button path.
    ''' </summary>
    Public Async Sub ambildata(dari As String, ke As String)

        pbLoading.Visible = True

        Lstatus.Text = "Coba Koneksi ..."
        btnLoad.Enabled = False  ' Disable tombol
        ' The short delay lets the UI repaint the status and progress bar before the work starts.
        Await Task.Delay(100)

        ' Opens the .mdb chosen in the text box through the Jet 4.0 OLE DB provider.
        Dim constr As String = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & txtFilePath.Text
        Dim tanggalDari As String = dari
        Dim tanggalKe As String = ke

        If String.IsNullOrEmpty(tanggalDari) Then
            tanggalDari = DateTime.Now.AddDays(-3).ToString("yyyyMMdd")
        End If

        If String.IsNullOrEmpty(tanggalKe) Then
            tanggalKe = DateTime.Now.ToString("yyyyMMdd")
        End If

        Dim sekarang As DateTime = DateTime.Now
        Dim format As String = sekarang.ToString("yyyy-MM-dd HH:mm:ss")
        ' lastTarik is saved when the pull starts, even if it later fails; the label changes only
        ' when the pull completes.
        My.Settings.lastTarik = format
        My.Settings.Save()

        ' The database and HTTP work runs on the thread pool, and every control update from there
        ' goes through Invoke.
        Await Task.Run(Sub()
                           Using conn As New OleDbConnection(constr)
                               Try
                                   conn.Open()
                                   Invoke(Sub() Lstatus.Text = "Koneksi Berhasil!")

                                   ' OLE DB binds the ? placeholders by position and ignores the
                                   ' parameter names, so dari must be added before ke. Both ends
                                   ' of the range are included.
                                   Dim query As String = "SELECT * FROM HISTORY WHERE EDATE >= ? AND EDATE <= ?"
                                   Dim cmd As New OleDbCommand(query, conn)
                                   cmd.Parameters.AddWithValue("@dari", tanggalDari)
                                   cmd.Parameters.AddWithValue("@ke", tanggalKe)
                                   Dim reader As OleDbDataReader = cmd.ExecuteReader()

                                   Dim table As New DataTable()
                                   table.Load(reader)

                                   ' The table is bound even when empty, which clears rows left in
                                   ' the grid by an earlier pull.
                                   Invoke(Sub() dgvData.DataSource = table)

                                   If table.Rows.Count = 0 Then
                                       Invoke(Sub() Lstatus.Text = "Tidak ada data")
                                       ' Exit Sub leaves only the lambda, and Using closes the
                                       ' connection. The status is never set to 1 in this case.
                                       Exit Sub
                                   End If

                                   Invoke(Sub() Lstatus.Text = "Ambil Data ...")
                                   rubahstatus("1")

                                   Dim count As Integer = 0

                                   ' Rows are sent one after another, each with a blocking GET.
                                   ' count is 1-based, so the third row shows 3.
                                   For Each row As DataRow In table.Rows
                                       count += 1
                                       ' These locals are declared fresh in each pass, so the
                                       ' Invoke lambda shows this row's values.
                                       Dim etag As String = row("ETAG").ToString()
                                       Dim edate As String = row("EDATE").ToString()
                                       Dim etime As String = row("ETIME").ToString()

                                       Invoke(Sub()
                                                  lEtag.Text = etag
                                                  lEdate.Text = edate
                                                  lEtime.Text = etime
                                                  lTotalq.Text = count.ToString()
                                              End Sub)

                                       KirimKeAPI(etag, edate, etime)
                                   Next

                                   ' Reached only if no exception escapes the loop. KirimKeAPI and
                                   ' rubahstatus catch their own errors, so mostly database errors
                                   ' skip this step.
                                   rubahstatus("0")
                                   Invoke(Sub() Lstatus.Text = "Selesai")
                                   Invoke(Sub()
                                              lastTarik.Text = format
                                          End Sub)
                               Catch ex As Exception
                                   Invoke(Sub() Lstatus.Text = "Gagal: " & ex.Message)
                               End Try
                           End Using
                       End Sub)
        ' Runs after the Await on the UI thread, whether the pull succeeded, found no rows or
        ' failed.
        pbLoading.Visible = False
        btnLoad.Enabled = True   ' Enable tombol

    End Sub

End Class
