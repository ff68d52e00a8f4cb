' Part of the host stand-in program: stands in for the host's agents. Each `commands` row with Status < 3, sent in
' the last hour, is answered on this machine, in a folder per computer (rootFolder/<ComputerID>/): type 49 writes a file
' (path!!!!!content), type 2 runs a command line (cmd!!! /C line, program!!!args, or a plain shell line) with /bin/sh,
' type 58 starts the service named in Parameters (its `services` row becomes Running).
' The computers online when it starts (contact in the last 5 minutes) check in on each poll; the others stay offline.

Public Class AgentStandIn
    Private ReadOnly connStr As String
    Private ReadOnly root As String
    Private ReadOnly gate As New Object
    Private hasDateUpdated As Boolean?
    Private onlineAtStart As String

    Public Sub New(connectionString As String, rootFolder As String)
        connStr = connectionString
        root = Path.GetFullPath(rootFolder)
    End Sub

    Public Sub Start()
        Dim t As New Thread(Sub()
                                Do
                                    Try
                                        CheckIn()
                                        AnswerPending()
                                    Catch ex As Exception
                                        Console.WriteLine("Agent stand-in: " & ex.Message)
                                    End Try
                                    Thread.Sleep(1000)
                                Loop
                            End Sub) With {.IsBackground = True}
        t.Start()
    End Sub

    Private Sub CheckIn()
        Using cn As New MySqlConnection(connStr)
            cn.Open()
            If onlineAtStart Is Nothing Then onlineAtStart = Convert.ToString(New MySqlCommand("SELECT IFNULL(GROUP_CONCAT(ComputerID), '') FROM computers WHERE LastContact > NOW() - INTERVAL 5 MINUTE", cn).ExecuteScalar())
            Dim up As New MySqlCommand("UPDATE computers SET LastContact = NOW() WHERE FIND_IN_SET(ComputerID, @ids)", cn)
            up.Parameters.AddWithValue("@ids", onlineAtStart)
            up.ExecuteNonQuery()
        End Using
    End Sub

    Public Function AnswerPending() As Integer
        SyncLock gate
            Dim rows As New List(Of Object())
            Using cn As New MySqlConnection(connStr)
                cn.Open()
                If hasDateUpdated Is Nothing Then hasDateUpdated = Convert.ToInt32(New MySqlCommand("SELECT COUNT(*) FROM information_schema.COLUMNS WHERE TABLE_SCHEMA = DATABASE() AND TABLE_NAME = 'commands' AND COLUMN_NAME = 'DateUpdated'", cn).ExecuteScalar()) > 0
                Using rd = New MySqlCommand("SELECT CmdID, ComputerID, Command, Parameters FROM commands WHERE Status < 3 AND DateUpdated > NOW() - INTERVAL 1 HOUR ORDER BY CmdID", cn).ExecuteReader()
                    While rd.Read()
                        rows.Add({rd(0), rd(1), rd(2), rd(3)})
                    End While
                End Using
                For Each r In rows
                    Dim output = Answer(CInt(r(1)), CInt(r(2)), If(IsDBNull(r(3)), "", r(3).ToString()))
                    Dim up As New MySqlCommand("UPDATE commands SET Status = 3, Output = @o" & If(hasDateUpdated, ", DateUpdated = NOW()", "") & " WHERE CmdID = @id", cn)
                    up.Parameters.AddWithValue("@o", output)
                    up.Parameters.AddWithValue("@id", r(0))
                    up.ExecuteNonQuery()
                Next
            End Using
            Return rows.Count
        End SyncLock
    End Function

    ''' <summary>
    ''' Commands are carried out on this machine, in one folder per computer, and not on the
    ''' computer itself as the host's real agents do. Only types 49, 2 and 58 are handled here; any
    ''' other type gets an ERROR output, although the real agent accepts many more command types.
    ''' </summary>
    Private Function Answer(computerID As Integer, type As Integer, params As String) As String
        Dim folder = Path.Combine(root, computerID.ToString())
        Directory.CreateDirectory(Path.Combine(folder, "tmp"))
        Try
            Select Case type
                Case SoftTypes.PatchManagerScript
                    Dim i = params.IndexOf("!!!!!")
                    If i < 0 Then Return "ERROR - no file name before !!!!!"
                    Dim target = MapPath(folder, params.Substring(0, i).Trim())
                    Directory.CreateDirectory(Path.GetDirectoryName(target))
                    File.WriteAllText(target, params.Substring(i + 5))
                    Return "OK"
                Case SoftTypes.Powershel
                    Return Run(folder, params)
                Case 58
                    Using cn As New MySqlConnection(connStr)
                        cn.Open()
                        Dim up As New MySqlCommand("UPDATE services SET State = 'Running' WHERE ComputerID = @c AND Name = @n", cn)
                        up.Parameters.AddWithValue("@c", computerID)
                        up.Parameters.AddWithValue("@n", params)
                        Return If(up.ExecuteNonQuery() > 0, "OK", "ERROR - no service named " & params)
                    End Using
                Case Else
                    Return String.Format("ERROR - command type {0} is not supported by the agent stand-in", type)
            End Select
        Catch ex As Exception
            Return "ERROR - " & ex.Message
        End Try
    End Function

    ' C:\Windows\Temp\x.ps1, %windir%\Temp\x.ps1 and /tmp/x all land under the computer's folder.
    Private Shared Function MapPath(folder As String, p As String) As String
        p = Regex.Replace(p, "^%windir%", "Windows", RegexOptions.IgnoreCase)
        p = Regex.Replace(p, "^[A-Za-z]:", "")
        Return folder & "/" & p.Replace("\", "/").TrimStart("/"c)
    End Function

    Private Function Run(folder As String, params As String) As String
        Dim line = params.Trim()
        Dim m = Regex.Match(line, "^(.*?)!!!(.*)$", RegexOptions.Singleline)
        If m.Success Then
            Dim prog = m.Groups(1).Value.Trim()
            line = m.Groups(2).Value.Trim()
            If Regex.IsMatch(prog, "^cmd(\.exe)?$", RegexOptions.IgnoreCase) Then
                line = Regex.Replace(line, "^/c\s*", "", RegexOptions.IgnoreCase)
            Else
                line = prog & " " & line
            End If
        End If
        ' Absolute Linux paths whose first folder exists in the computer's folder (e.g. /tmp) point into it.
        line = Regex.Replace(line, "(?<=^|[\s""'(])/([^\s""'/()]+)(?=/|[\s""')]|$)",
                             Function(x) If(Directory.Exists(Path.Combine(folder, x.Groups(1).Value)), folder & x.Value, x.Value))
        line = Regex.Replace(line, "(?:[A-Za-z]:|%windir%)\\[^\s""']*", Function(x) MapPath(folder, x.Value), RegexOptions.IgnoreCase)
        Dim ps = Regex.Match(line, "^@?powershell(\.exe)?\s+(.*)$", RegexOptions.IgnoreCase Or RegexOptions.Singleline)
        If ps.Success Then Return Exec("/usr/bin/pwsh", ps.Groups(2).Value, folder)
        ' Here a type 2 command line runs under /bin/sh, or under pwsh when it is a powershell
        ' line, where a real agent would run it under Windows on the target computer.
        Return Exec("/bin/sh", "-s", folder, line)
    End Function

    Private Shared Function Exec(program As String, args As String, folder As String, Optional input As String = "") As String
        Dim psi As New ProcessStartInfo(program, args) With {.WorkingDirectory = folder, .UseShellExecute = False,
            .RedirectStandardInput = True, .RedirectStandardOutput = True, .RedirectStandardError = True}
        psi.EnvironmentVariables("NO_COLOR") = "1"
        Using p = Process.Start(psi)
            Dim out = p.StandardOutput.ReadToEndAsync(), err = p.StandardError.ReadToEndAsync()
            p.StandardInput.Write(input)
            p.StandardInput.Close()
            If Not p.WaitForExit(120000) Then
                p.Kill()
                Return "ERROR - timed out after 120 seconds"
            End If
            p.WaitForExit()
            Return (out.Result & err.Result).TrimEnd()
        End Using
    End Function
End Class
