' Part of the host stand-in program: stands in for the remote-support server's extension web service
' (.../Service.ashx/WakeGuest, IsOnline, ExecuteCommand, AgentsOffline). The sessions are plugin_screenconnect_scinstalled's;
' one is online while its computer's ScreenConnect service is Running, or, with no such service row, while the computer's
' LastContact is within 5 minutes.

Public Class ScreenConnectStandIn
    Public Const ServicePath As String = "/App_Extensions/8e78224d-79db-4dbb-b62a-833276b46c6e/Service.ashx/"
    Public ReadOnly Commands As New List(Of String)
    Private ReadOnly connStr As String
    Private ReadOnly code As String
    Private ReadOnly listener As New HttpListener

    Public Sub New(connectionString As String, port As Integer, accessCode As String)
        connStr = connectionString
        code = accessCode
        listener.Prefixes.Add(String.Format("http://127.0.0.1:{0}/", port))
    End Sub

    Public Sub Start()
        listener.Start()
        Dim t As New Thread(AddressOf Serve) With {.IsBackground = True}
        t.Start()
    End Sub

    Private Function Sessions() As Dictionary(Of String, Boolean)
        Dim result As New Dictionary(Of String, Boolean)
        Using cn As New MySqlConnection(connStr)
            cn.Open()
            Using rd = New MySqlCommand("SELECT s.SessionGUID, IFNULL((SELECT MAX(v.State = 'Running') FROM services v WHERE v.ComputerID = s.ComputerID AND v.Name LIKE '%ScreenConnect%'), c.LastContact > NOW() - INTERVAL 5 MINUTE) FROM plugin_screenconnect_scinstalled s LEFT JOIN computers c ON c.ComputerID = s.ComputerID WHERE s.SessionGUID IS NOT NULL", cn).ExecuteReader()
                While rd.Read()
                    result(rd(0).ToString()) = Not rd.IsDBNull(1) AndAlso Convert.ToInt32(rd(1)) = 1
                End While
            End Using
        End Using
        Return result
    End Function

    Public Sub [Stop]()
        listener.Close()
    End Sub

    Private Sub Serve()
        Do
            Dim ctx As HttpListenerContext
            Try
                ctx = listener.GetContext()
            Catch
                Exit Do
            End Try
            Try
                Handle(ctx)
            Catch ex As Exception
                Console.WriteLine("ScreenConnect stand-in: " & ex.Message)
            End Try
        Loop
    End Sub

    Private Sub Handle(ctx As HttpListenerContext)
        Dim body = New StreamReader(ctx.Request.InputStream).ReadToEnd()
        ' The body is a flat JSON array of strings and numbers: [access code, session GUID, command, timeout].
        Dim args = Regex.Matches(body, """((?:[^""\\]|\\.)*)""|-?\d+(?:\.\d+)?").Cast(Of Match)().
            Select(Function(m) If(m.Groups(1).Success, Regex.Unescape(m.Groups(1).Value), m.Value)).ToList()
        Dim urlPath = ctx.Request.Url.AbsolutePath
        Dim guid = If(args.Count > 1, args(1), "")
        Dim status = 200, answer As String
        If ctx.Request.HttpMethod <> "POST" OrElse Not urlPath.StartsWith(ServicePath, StringComparison.OrdinalIgnoreCase) Then
            status = 404 : answer = "Not found"
        ElseIf args.Count = 0 OrElse args(0) <> code Then
            status = 403 : answer = "Access denied: wrong access code"
        Else
            Select Case urlPath.Substring(ServicePath.Length).ToLowerInvariant()
                Case "wakeguest"
                    ' WakeGuest answers OK for any session GUID, known or not, and wakes nothing,
                    ' whereas the real remote-support server wakes the guest.
                    answer = "OK"
                Case "isonline"
                    ' The caller treats any answer holding a '-' as offline.
                    Dim all = Sessions()
                    answer = If(Not all.ContainsKey(guid), "False - unknown session", If(all(guid), "True", "False - session offline"))
                Case "agentsoffline"
                    answer = String.Join("|", Sessions().Where(Function(s) Not s.Value).Select(Function(s) s.Key))
                Case "executecommand"
                    Dim cmd = If(args.Count > 2, args(2), "")
                    ' Nothing runs here: each call is only appended to Commands as "guid|command",
                    ' under the lock because Serve runs on its own thread, and then answered with
                    ' "Executed: " and the command text, whereas the real server runs the command
                    ' in the guest session.
                    SyncLock Commands
                        Commands.Add(guid & "|" & cmd)
                    End SyncLock
                    answer = "Executed: " & cmd
                    Console.WriteLine("ScreenConnect stand-in: session {0} runs {1}", guid, cmd)
                Case Else
                    status = 404 : answer = "Unknown method"
            End Select
        End If
        Dim bytes = Text.Encoding.UTF8.GetBytes(answer)
        ctx.Response.StatusCode = status
        ctx.Response.ContentType = "text/plain; charset=utf-8"
        ctx.Response.ContentLength64 = bytes.Length
        ctx.Response.OutputStream.Write(bytes, 0, bytes.Length)
        ctx.Response.Close()
    End Sub
End Class
