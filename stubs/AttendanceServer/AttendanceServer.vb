' Stand-in for the attendance server that MDBReaderApp sends the pulled rows to; that server is not part
' of this project. It answers only GET /api/inputabsen and /api/rubahstatustarikdata on localhost, keeps
' the rows it receives and the pull status, and prints a line for each request.
' Usage: mono AttendanceServer.exe PORT
Imports System.Net
Imports System.Text

Module AttendanceServer

    Sub Main(args As String())
        Dim rows As New List(Of String())
        Dim status As String = "0"
        Dim listener As New HttpListener()
        listener.Prefixes.Add("http://localhost:" & args(0) & "/")
        listener.Start()
        Console.WriteLine("Attendance server stand-in on http://localhost:" & args(0) & "/")
        While True
            Dim context As HttpListenerContext = listener.GetContext()
            Dim query = context.Request.QueryString
            Dim answer As String
            Select Case context.Request.Url.AbsolutePath
                Case "/api/inputabsen"
                    rows.Add({query("etag"), query("edate"), query("etime")})
                    answer = $"row {rows.Count} saved: etag={query("etag")} edate={query("edate")} etime={query("etime")}"
                Case "/api/rubahstatustarikdata"
                    status = query("status")
                    answer = $"status={status}, rows={rows.Count}"
                Case Else
                    context.Response.StatusCode = 404
                    answer = "not found"
            End Select
            Console.WriteLine(context.Request.Url.PathAndQuery & " -> " & answer)
            Dim buffer As Byte() = Encoding.UTF8.GetBytes(answer)
            context.Response.ContentLength64 = buffer.Length
            context.Response.OutputStream.Write(buffer, 0, buffer.Length)
            context.Response.Close()
        End While
    End Sub
End Module
