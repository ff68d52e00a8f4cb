' Part of the host stand-in program (Control Center): the host object handed to the plugin, over MySqlConnector.

Public Class ControlCenterHost
    Implements IControlCenter4

    Private ReadOnly connStr As String
    Private Shared ReadOnly logGate As New Object
    ' The plugin objects the host created (set by Program) and the main window (for the screens).
    Public Plugins As New List(Of Object)
    Public MainWindow As Form

    Public Sub New(connectionString As String)
        connStr = connectionString
    End Sub

    ' Runs f on a command for sql whose values are @p0, @p1...
    Private Function Run(Of T)(sql As String, f As Func(Of MySqlCommand, T), ParamArray values() As Object) As T
        Using cn As New MySqlConnection(connStr)
            cn.Open()
            Using c As New MySqlCommand(sql, cn)
                For i = 0 To values.Length - 1
                    c.Parameters.AddWithValue("@p" & i, values(i))
                Next
                Return f(c)
            End Using
        End Using
    End Function

    Public Function Scalar(sql As String, ParamArray values() As Object) As String
        Return Run(sql, Function(c)
                            Using r = c.ExecuteReader()
                                If Not r.Read() Then Return "-9999"
                                Return If(r.IsDBNull(0), "", r.GetValue(0).ToString())
                            End Using
                        End Function, values)
    End Function

    Public Function GetSQL(sql As String) As String Implements IControlCenter.GetSQL
        Try
            Return Scalar(sql)
        Catch ex As Exception
            LogMessage("Host: GetSQL failed [" & ex.Message & "] for: " & sql)
            Return "-9999"
        End Try
    End Function

    Public Function SetSQL(sql As String) As Integer Implements IControlCenter.SetSQL
        Try
            Return Run(sql, Function(c) c.ExecuteNonQuery())
        Catch ex As Exception
            LogMessage("Host: SetSQL failed [" & ex.Message & "] for: " & sql)
            Return -1
        End Try
    End Function

    Public Function GetDataSet(sql As String) As DataSet Implements IControlCenter.GetDataSet
        Try
            Dim ds As New DataSet
            Run(sql, Function(c) New MySqlDataAdapter(c).Fill(ds))
            Return ds
        Catch ex As Exception
            LogMessage("Host: GetDataSet failed [" & ex.Message & "] for: " & sql)
            Return Nothing
        End Try
    End Function

    ' Console, and the host's plugin log that the plugin's log parser reads (Settings.LogFolder).
    Public Sub LogMessage(message As String) Implements IControlCenter.LogMessage
        Dim line = String.Format("Habitat - {0} - Info: {1}", Now.ToString("M/d/yyyy H:mm:ss", Globalization.CultureInfo.InvariantCulture), message)
        Console.WriteLine(line)
        SyncLock logGate
            For attempt = 1 To 2
                Try
                    Directory.CreateDirectory(LogFolder)
                    Using w As New StreamWriter(New FileStream(Path.Combine(LogFolder, "Plugin_Habitat.txt"), FileMode.Append, FileAccess.Write, FileShare.ReadWrite))
                        w.WriteLine(line.Replace(vbCr, " ").Replace(vbLf, " ")) ' one line per message for the parser
                    End Using
                    Exit For
                Catch ex As IOException
                    ' The plugin's log parser leaves its reader open until it is collected.
                    GC.Collect() : GC.WaitForPendingFinalizers()
                End Try
            Next
        End SyncLock
    End Sub

    Public Function SendCommand(computerID As Integer, command As Integer, parameters As String) As Integer Implements IControlCenter.SendCommand
        Return CInt(Run("INSERT INTO commands (ComputerID, Command, Parameters, Status, DateUpdated) VALUES (@p0, @p1, @p2, 0, NOW()); SELECT LAST_INSERT_ID();",
                        Function(c) c.ExecuteScalar(), computerID, command, parameters))
    End Function

    Public Function GetCommandOutput(commandID As Integer) As String Implements IControlCenter.GetCommandOutput
        Return Scalar("SELECT Output FROM commands WHERE CmdID = @p0", commandID)
    End Function

    Public Function GetComputer(computerID As Integer) As IComputer Implements IControlCenter.GetComputer
        Return Run("SELECT Name, OS, ClientID, LocationID FROM computers WHERE ComputerID = @p0", Function(c)
                       Using r = c.ExecuteReader()
                           If Not r.Read() Then Return Nothing
                           Return New HostComputer With {.Name = r("Name").ToString(), .OS = r("OS").ToString(), .ClientID = CInt(r("ClientID")), .LocationID = CInt(r("LocationID"))}
                       End Using
                   End Function, computerID)
    End Function

    Public Function GetLocation(locationID As Integer) As ILocation Implements IControlCenter2.GetLocation
        Dim name = Scalar("SELECT Name FROM locations WHERE LocationID = @p0", locationID)
        Return If(name = "-9999", Nothing, New HostLocation With {.Name = name})
    End Function

    Public Sub OpenComputerScreen(computerID As Integer) Implements IControlCenter4.OpenComputerScreen
        OpenScreen("Computer", computerID)
    End Sub

    Public Sub OpenClientScreen(clientID As Integer) Implements IControlCenter4.OpenClientScreen
        OpenScreen("Client", clientID)
    End Sub

    Public Sub OpenLocationScreen(locationID As Integer) Implements IControlCenter4.OpenLocationScreen
        OpenScreen("Location", locationID)
    End Sub

    ''' <summary>
    ''' The screen opened here holds only the plugins' tabs, unlike the real Control Center, whose
    ''' client, location and computer screens also carry its own built-in tabs.
    ''' </summary>
    Public Sub OpenScreen(kind As String, id As Integer)
        If MainWindow IsNot Nothing AndAlso MainWindow.InvokeRequired Then
            MainWindow.BeginInvoke(Sub() OpenScreen(kind, id))
        Else
            Dim f As New ScreenForm(Me, kind, id)
            f.Show()
        End If
    End Sub

    ' Calls Syncronize on every ISync and ISync2 the plugin has.
    Public Sub SyncNow()
        For Each p In Plugins
            Try
                If TypeOf p Is ISync Then CType(p, ISync).Syncronize() Else If TypeOf p Is ISync2 Then CType(p, ISync2).Syncronize()
            Catch ex As Exception
                LogMessage("Host: Syncronize of " & p.GetType().Name & " failed: " & ex.ToString())
            End Try
        Next
    End Sub
End Class

Public Class HostComputer
    Implements IComputer
    Public Property Name As String Implements IComputer.Name
    Public Property OS As String Implements IComputer.OS
    Public Property ClientID As Integer Implements IComputer.ClientID
    Public Property LocationID As Integer Implements IComputer.LocationID
End Class

Public Class HostLocation
    Implements ILocation
    Public Property Name As String Implements ILocation.Name
End Class
