' Acts as a sync plugin that the host control center calls about once a minute. Each Syncronize
' call runs runCycle on a fresh background thread and aborts any cycle still running. A cycle
' records offline agents and purges old status rows, then in one slot each hour schedules a scan
' script and maintenance announcements, and finally runs queued commands. Queued commands are rows
' whose ExecuteDate is null: MYSQL rows carry Base64-encoded UTF-8 SQL, and a HOSTCOMMAND row can
' reload plugin log files into a table. All database and log access goes through the host stored
' by Initialize, so Initialize must run before any other member.
Imports System.Text
Imports System.Threading
Imports LabTech.Interfaces

Public Class CommandService
    Implements ISync2

    ' This is the plug-in name Visible as plugins.Name
    ' Declare global variables
    Dim myICC As LabTech.Interfaces.IControlCenter
    ''' <summary>
    ''' The Name property appends "_ISync" to this value, so the host sees
    ''' "Habitat_Command_Manager_ISync".
    ''' </summary>
    Dim g_Name As String = "Habitat_Command_Manager"
    Dim mComputerID As Integer
    Dim OnOff As Integer = 0
    Dim SquidLicense
    Dim LicenseCount As Integer = 0
    Dim LicenseUsed As Integer = 0
    Dim LicenseFree As Integer = 0
    Dim LicenseDate As String = ""
    Dim IsLicensed As Integer = 0
    ''' <summary>
    ''' runCycle does no work while this is True.
    ''' </summary>
    Dim WeAreExpired As Boolean = False
    ' A thread to perform the collection
    Private trd_LT As Thread


    'Sub runs when called by IControlCenter method "PluginAdd".  Commonly called when plugin is loaded in CC
    Public Sub Initialize(Host As LabTech.Interfaces.IControlCenter) Implements LabTech.Interfaces.IPluginBase.Initialize
        ' Every later SQL and log call goes through myICC, and the thread created just below is
        ' not started, so Syncronize and Decommision can test IsAlive without a null check once
        ' Initialize has run.
        myICC = Host
        SquidLicense = New SquidLicense(Host)
        ' Adding thread for Cycle Activity and setting start status
        trd_LT = New Thread(AddressOf runCycle)

    End Sub
    'Sub runs when the plugin is unloaded in CC
    Public Sub Decommision() Implements LabTech.Interfaces.IPluginBase.Decommision
        ' Abort is only needed when a cycle is mid-run; a finished or never-started thread is left
        ' alone.
        If trd_LT.IsAlive Then trd_LT.Abort()
        myICC = Nothing
    End Sub
    'Gets the plugin name used by IControlCenter method. . .
    Public ReadOnly Property Name() As String Implements LabTech.Interfaces.ISync2.Name
        Get
            Return g_Name & "_ISync"
        End Get
    End Property
    'Sub runs when called by IControlCenter method "ISync". . . supposed to happen about every minute or so
    Public Sub Syncronize() Implements LabTech.Interfaces.ISync2.Syncronize
        Try
            ' A new Thread object is built each time because a .NET thread that has already run
            ' cannot be started again.
            If Not (trd_LT.IsAlive) Then
                trd_LT = New Thread(AddressOf runCycle)
                ' Background threads do not keep the host process alive when it shuts down.
                trd_LT.IsBackground = True
                trd_LT.Start()

            Else
                myICC.LogMessage(String.Format("Habitat Command_Manager thread still running - aborting thread"))
                ' The old cycle is aborted rather than awaited, so a cycle that outlasts the sync
                ' interval is cut short and started over.
                trd_LT.Abort()
                trd_LT = New Thread(AddressOf runCycle)
                myICC.LogMessage(String.Format("Habitat Command_Manager thread restarting"))
                trd_LT.IsBackground = True
                trd_LT.Start()
            End If
        Catch ex As Exception
            ' Failures in creating, starting or aborting the thread are logged here and are not
            ' passed back to the host.
            myICC.LogMessage(String.Format("Habitat Command_Manager thread crashed - {0}", ex.Message))
        End Try

    End Sub
    Private Sub runCycle()
        Try
            If Not (WeAreExpired) Then
                ' The minute is read once, so every test in this cycle uses the same value.
                Dim checkTime As Integer = DateTime.Now.Minute
                ' A Static local keeps its value between cycles of this instance. Example: cycles
                ' at minutes 31 and 33 run the scan once and set the flag to 1, so minute 33 is
                ' skipped, and a cycle at minute 38 resets it to 0. Minutes 29 and 37 match no
                ' branch and leave the flag as it is.
                Static maintCheck As Integer = 0
                ' Agent status is recorded on every cycle, before the hourly tasks.
                getAgentStatus()
                ' Scans and announcements are scheduled once an hour, by the first cycle that starts
                ' in minutes 30 to 36.
                If checkTime > 29 AndAlso checkTime < 37 AndAlso maintCheck = 0 Then
                    runLAGMScan()
                    AnnounceMaintenance()
                    maintCheck = 1
                ElseIf checkTime > 37 Then
                    maintCheck = 0
                ElseIf checkTime < 29 Then
                    maintCheck = 0
                End If
                ' Commands are processed on every cycle, whatever the minute.
                ProcessCommands()
            End If
        Catch ex As Exception
            ' The enable checks in ProcessCommands and AnnounceMaintenance sit outside their own
            ' Try blocks, so their failures end up here and stop the rest of the cycle.
            myICC.LogMessage("Habitat Command_Manager failed. " & ex.Message)
        End Try
    End Sub
    Private Sub getAgentStatus()
        Try
            ' Retention is a number of days read from the plugin's properties table.
            Dim AgentStatusRetention As String = myICC.GetSQL(String.Format("Select Value from `plugin_lantero_habitat_properties` Where `Name` = 'AgentStatusRetention'"))
            ' An empty value or "-9999" falls back to 90 days.
            If AgentStatusRetention = "" Or AgentStatusRetention = "-9999" Then AgentStatusRetention = "90"
            'check if feature is enabled or disabled
            Dim enabledAgentStatus As Integer = CInt(myICC.GetSQL("SELECT count(*) from  plugin_lantero_habitat_properties where `Name` = 'AgentStatusService' and `Value` = '1'"))
            ' The value "None" turns purging off. Any other non-numeric value is skipped quietly
            ' by the TryParse below.
            If Not (AgentStatusRetention = "None") Then
                ' The purge runs only when the cycle starts in minutes 0 through 6 of the hour.
                If (Not (DateTime.Now.Minute > 6)) Then
                    Dim retentionDays As Integer
                    If Integer.TryParse(AgentStatusRetention, retentionDays) Then
                        myICC.SetSQL(String.Format("DELETE FROM plugin_lantero_habitat_agent_status WHERE EntryDate < date_add(now(),interval -{0} day);", retentionDays))
                    End If

                End If
            End If
            ' The service is on only when exactly one matching row exists. A count of 0 or of 2 or
            ' more counts as disabled.
            If (enabledAgentStatus = 1) Then
                ' Each computer last heard from more than 5 minutes ago gets a row stamped NOW().
                ' OnlineAgents repeats the same count on every row: computers heard from within 6
                ' minutes. Because the two windows overlap, a computer last seen 5.5 minutes ago
                ' is both recorded as offline and counted as online.
                myICC.SetSQL(String.Format("INSERT INTO plugin_lantero_habitat_agent_status(ComputerID,ClientID,LocationID,LastContact,Name,EntryDate,OnlineAgents) SELECT ComputerID,ClientID,LocationID,LastContact,Name,NOW(),(SELECT Count(*) FROM computers WHERE LastContact > date_add(now(),interval -6 minute)) FROM computers WHERE LastContact < date_add(now(),interval -5 minute);"))
                myICC.LogMessage("Habitat Operations (Agent Status) Service executed successfully. ")


            Else
                ' The disabled notice is logged only in the first minutes of each hour rather than
                ' on every cycle.
                If (Not (DateTime.Now.Minute > 6)) Then

                    myICC.LogMessage("Habitat Operations (Agent Status) Service Disabled. ")
                End If
            End If

        Catch ex As Exception
            myICC.LogMessage("Habitat Agent Status Failed execution of functions - " & ex.Message)
        End Try
    End Sub
    Private Sub ProcessCommands()
        ' A failure in this query or in CInt happens outside the Try below and goes to runCycle's
        ' handler.
        Dim enabled As Integer = CInt(myICC.GetSQL(String.Format("SELECT count(*) FROM plugin_lantero_habitat_automation WHERE `Name` = 'Command Processor Service' and `Enabled` = 1")))
        If enabled = 0 Then
            myICC.LogMessage("Habitat Operations (Command Processor Service) Service Disabled. ")
            Exit Sub
        End If
        Try
            ' A pending command is any row that has not yet been stamped with an ExecuteDate.
            Dim ds As DataSet = myICC.GetDataSet(String.Format("SELECT * FROM `plugin_lantero_habitat_commands` WHERE ExecuteDate IS NULL;"))
            If ds.Tables(0).Rows.Count > 0 Then
                myICC.LogMessage("Command Manager [version " & curVersion & "] has [" & ds.Tables(0).Rows.Count & "] pending commands")
                For i = 0 To ds.Tables(0).Rows.Count - 1
                    ' Concatenating with "" turns a DBNull column into an empty string in VB.
                    Dim Command As String = ds.Tables(0).Rows(i)("Command") & ""
                    Dim Name As String = ds.Tables(0).Rows(i)("Name") & ""
                    Dim Type As String = ds.Tables(0).Rows(i)("Type") & ""
                    ' A null or non-numeric ID throws here, and the handler below then abandons
                    ' the remaining rows.
                    Dim ID As Integer = CInt(ds.Tables(0).Rows(i)("ID"))
                    ' The type match is exact and case-sensitive.
                    If Type = "MYSQL" Then
                        runSQLCommands(ID, Name, Command)
                    ElseIf Type = "HOSTCOMMAND" Then
                        runHostCommands(ID, Name, Command)
                    Else
                        ' Rows of any other type are only logged and keep a null ExecuteDate, so
                        ' they are picked up again on the next cycle.
                        myICC.LogMessage(String.Format("Habitat Commands did not match a command type to function. [{0}]", Type))
                    End If
                Next
            End If
        Catch ex As Exception
            myICC.LogMessage("Habitat Commands Failed execution of command functions - " & ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Turns text into UTF-8 bytes and then Base64, the form DecodeUTF8 expects in the Command
    ''' column. Example: "A;" gives bytes 41 3B, which gives "QTs=". Any exception, such as a null
    ''' input, returns Nothing.
    ''' </summary>
    Public Function EncodeUTF8(ByVal stringToEncode As String) As String
        Try
            Dim utf8bytes As Byte() = Encoding.UTF8.GetBytes(stringToEncode)
            Return Convert.ToBase64String(utf8bytes)
        Catch ex As Exception
            Return Nothing
        End Try
    End Function
    ''' <summary>
    ''' Malformed Base64 throws and returns Nothing. Invalid UTF-8 bytes do not throw; Encoding.UTF8
    ''' replaces them.
    ''' </summary>
    Public Function DecodeUTF8(ByVal stringToDecode As String) As String
        Try
            Dim backToUtf8Bytes As Byte() = Convert.FromBase64String(stringToDecode)
            Return Encoding.UTF8.GetString(backToUtf8Bytes)
        Catch ex As Exception
            Return Nothing
        End Try
    End Function
    Private Sub runSQLCommands(ByVal ID As Integer, ByVal Name As String, ByVal Command As String)
        Try
            Dim result As String = ""
            ' An empty Command skips decoding and leaves result as "".
            If Not Command = "" Then
                result = DecodeUTF8(Command.Trim())
            End If
            ' In VB, Nothing = "" is True, so a failed decode also takes the "Decrypt Function
            ' failed" branch.
            If Not (result = "") Then
                result = result.Trim()
                ' After trimming, the SQL must end in a semicolon to run. "UPDATE t SET x=1;" is
                ' executed, while "SELECT 1" is logged and skipped.
                Dim EndChar As String = result(result.Length - 1)
                If EndChar = ";" Then
                    myICC.SetSQL(result)
                    myICC.LogMessage(String.Format("Habitat Commands (SQL Functions) Executing [{0}]. ", Name))
                Else
                    myICC.LogMessage(String.Format("Habitat Commands (SQL Functions) failed to load function. [{0}]", result))
                End If
            Else
                myICC.LogMessage("Habitat Commands (SQL) Decrypt Function failed. ")

            End If
            ' The row is stamped whatever the outcome, so each SQL command is tried only once,
            ' even when it is rejected or fails to decode.
            myICC.SetSQL(String.Format("UPDATE `plugin_lantero_habitat_commands` SET ExecuteDate = NOW() WHERE ID = '{0}'", ID))

        Catch ex As Exception
            myICC.LogMessage("Habitat Commands (SQL) Failed execution of SQL command - " & ex.Message)
            ' Stamping again in the handler keeps a failing statement from being retried on every
            ' cycle.
            myICC.SetSQL(String.Format("UPDATE `plugin_lantero_habitat_commands` SET ExecuteDate = NOW() WHERE ID = '{0}'", ID))
        End Try
    End Sub
    Private Sub runHostCommands(ByVal ID As Integer, ByVal Name As String, ByVal Command As String)
        ' Only the exact uppercase "REFRESHPLUGINLOGS" is recognised. parseServerLogs stamps the
        ' row itself.
        If Command = "REFRESHPLUGINLOGS" Then

            parseServerLogs(ID)
        Else
            myICC.LogMessage(String.Format("Habitat Operations (Host Commands) failed command [{0}] Unknown Command ", Name))
            ' An unknown host command is stamped at once, unlike an unknown Type in
            ' ProcessCommands.
            myICC.SetSQL(String.Format("UPDATE `plugin_lantero_habitat_commands` SET ExecuteDate = NOW() WHERE ID = '{0}'", ID))
        End If
    End Sub
    Private Function SqlEscape(ByVal value As Object) As String
        ' Backslashes and single quotes are doubled for a MySQL string literal, so "it's a\b"
        ' becomes "it''s a\\b".
        Return CStr(value).Replace("\", "\\").Replace("'", "''")
    End Function
    ''' <summary>
    ''' Reloads every plugin log file into the server-log table, building one multi-row insert per
    ''' file.
    ''' </summary>
    Public Sub parseServerLogs(ByVal ID As Integer)
        Try
            myICC.LogMessage("Habitat Command (Manual Parse Server Logs) Started. ")
            ' The table is emptied first, so afterwards it holds only the lines read in this run.
            myICC.SetSQL(String.Format("TRUNCATE plugin_lantero_habitat_serverlogs;"))
            myICC.LogMessage(String.Format("Habitat Command (Manual Parse Server Logs) removing stale data from database"))
            ' The fixed log folder is searched recursively for files matching Plugin_*.txt.
            For Each file In My.Computer.FileSystem.GetFiles("C:\Program Files\LabTech\Logs", _
                 Microsoft.VisualBasic.FileIO.SearchOption.SearchAllSubDirectories, "Plugin_*.txt")
                Dim valueString As String = ""
                If System.IO.File.Exists(file) Then
                    Try
                        ' With a limit of 5, "C:\Program Files\LabTech\Logs\Plugin_A.txt" splits
                        ' into "C:", "Program Files", "LabTech", "Logs" and "Plugin_A.txt". For a
                        ' file in a subfolder, part 4 keeps the rest of the path, such as
                        ' "Sub\Plugin_A.txt".
                        Dim pathParts As Array = Split(file, "\", 5)
                        If pathParts(4) <> "" Then
                            Dim line As Integer = 0
                            ' The whole file is read once just for the logged count, then read
                            ' again line by line below.
                            Dim count As Integer = System.IO.File.ReadAllLines(file).Length
                            myICC.LogMessage(String.Format("Habitat Command (Manual Parse Server Logs) The file [{1}] has [{0}] log entries", count, pathParts(4)))

                            Using objReader As New System.IO.StreamReader(file)
                            Do While objReader.Peek() <> -1
                                'Line = object,time,message
                                Dim text As String = objReader.ReadLine()
                                ' An empty line also equals Nothing in VB, so blank lines are
                                ' skipped.
                                If text = Nothing Then Continue Do
                                ' A line has the form "Src - M/D/Y hh:mm - Kind: text". The limit
                                ' of 3 keeps any further hyphens inside the message part.
                                Dim lineParts As Array = Split(text, "-", 3)
                                ' The message is split at its first colon, and part 1 holds the
                                ' text after "Kind". A line with fewer than two hyphens or no
                                ' colon throws an index error. The handler then abandons the rest
                                ' of that file, but the rows already built are still inserted
                                ' below.
                                Dim messageParts As Array = Split(lineParts(2), ":", 2)
                                Dim message As Object = SqlEscape(messageParts(1))
                                Dim dateTimeParts As Array = Split(lineParts(1).Trim(), " ", 2)
                                Dim dateParts As Array = Split(dateTimeParts(0), "/", 3)
                                ' The month/day/year date is reordered to year-month-day, and the
                                ' time part is kept as it is.
                                Dim logdate As String = $"{dateParts(2)}-{dateParts(0)}-{dateParts(1)} {dateTimeParts(1)}"
                                ' Only the first row of a file is written without a leading comma.
                                If line = 0 Then
                                    ' The message is escaped before it is trimmed, and its
                                    ' surrounding spaces are trimmed here.
                                    valueString = $"('{SqlEscape(pathParts(4).Trim())}','{SqlEscape(logdate)}','{SqlEscape(lineParts(0).Trim())}','{message.Trim()}')"
                                Else
                                    valueString = valueString & $",('{SqlEscape(pathParts(4).Trim())}','{SqlEscape(logdate)}','{SqlEscape(lineParts(0).Trim())}','{message.Trim()}')"
                                End If
                                line = line + 1
                            Loop
                            End Using
                        End If
                    Catch ex As Exception
                        myICC.LogMessage($"Habitat Command (Manual Parse Server Logs) SQL failed for log file [{file}] with [{ex.Message}]")
                    End Try
                    If Not (valueString = "") Then
                        ' INSERT IGNORE skips rows that break a unique key instead of failing the
                        ' whole file's statement.
                        myICC.SetSQL($"INSERT IGNORE INTO plugin_lantero_habitat_serverlogs (`LogName`,`LogDate`,`LogAgent`,`Message`) Values {valueString};")
                    End If
                End If
            Next
            myICC.LogMessage("Habitat Command (Manual Parse Server Logs) Completed. ")
            ' The command is stamped after all files are done. The handler below stamps it too, so
            ' a failed reload is not retried.
            myICC.SetSQL(String.Format("UPDATE `plugin_lantero_habitat_commands` SET ExecuteDate = NOW() WHERE ID = '{0}'", ID))
        Catch ex As Exception
            myICC.LogMessage($"Habitat Command (Manual Parse Server Logs) failed with {ex.Message}. ")
            myICC.SetSQL(String.Format("UPDATE `plugin_lantero_habitat_commands` SET ExecuteDate = NOW() WHERE ID = '{0}'", ID))
        End Try
    End Sub
    Private Sub AnnounceMaintenance()
        ' This check is outside the Try, so a failure here goes to runCycle's handler.
        Dim enabled As Integer = CInt(myICC.GetSQL(String.Format("SELECT count(*) FROM plugin_lantero_habitat_automation WHERE `Name` = 'Announce Maintenance Service' and `Enabled` = 1")))
        If enabled = 0 Then
            myICC.LogMessage("Habitat Operations (Announce Maintenance Service) Service Disabled. ")
            Exit Sub
        End If
        Try
            ' The two-digit 24-hour string, from "00" to "23", is converted to an Integer
            ' implicitly.
            Dim hour As Integer = DateTime.Now.ToString("HH")
            Dim MaintTime As String = ""
            ' Settings come from a single row with ID 0. If that row is missing, Rows(0) throws
            ' and the error is logged below.
            Dim announceSettings As DataSet = myICC.GetDataSet("SELECT *  FROM `plugin_lantero_habitat_announce_maintenance` Where ID = 0")
            ' A Master value of "0" turns announcements off.
            If announceSettings.Tables(0).Rows(0)("Master") = "0" Then Exit Sub
            If announceSettings.Tables(0).Rows(0)("Window") <> "" Then
                MaintTime = String.Format(announceSettings.Tables(0).Rows(0)("Window"))
            Else
                Exit Sub
            End If
            If MaintTime = "" Then
                Exit Sub
            End If
            ' Announcements run only when the Window label names the current hour. Example: a
            ' Window of "2PM" and a cycle at 14:31 give hour 14, so runAnnouncement runs. Because
            ' runCycle calls this only in minutes 30 to 36, the match happens once in that hour.
            Select Case MaintTime
                Case "7AM"
                    If hour = 7 Then
                        runAnnouncement()
                    Else
                        Exit Sub
                    End If
                Case "8AM"
                    If hour = 8 Then
                        runAnnouncement()
                    Else
                        Exit Sub
                    End If
                Case "9AM"
                    If hour = 9 Then
                        runAnnouncement()
                    Else
                        Exit Sub
                    End If
                Case "10AM"
                    If hour = 10 Then
                        runAnnouncement()
                    Else
                        Exit Sub
                    End If
                Case "11AM"
                    If hour = 11 Then
                        runAnnouncement()
                    Else
                        Exit Sub
                    End If
                Case "12PM"
                    If hour = 12 Then
                        runAnnouncement()
                    Else
                        Exit Sub
                    End If
                Case "1PM"
                    If hour = 13 Then
                        runAnnouncement()
                    Else
                        Exit Sub
                    End If
                Case "2PM"
                    If hour = 14 Then
                        runAnnouncement()
                    Else
                        Exit Sub
                    End If
                Case "3PM"
                    If hour = 15 Then
                        runAnnouncement()
                    Else
                        Exit Sub
                    End If
                Case "4PM"
                    If hour = 16 Then
                        runAnnouncement()
                    Else
                        Exit Sub
                    End If
                Case "5PM"
                    If hour = 17 Then
                        runAnnouncement()
                    Else
                        Exit Sub
                    End If
                Case "6PM"
                    If hour = 18 Then
                        runAnnouncement()
                    Else
                        Exit Sub
                    End If
                Case "7PM"
                    If hour = 19 Then
                        runAnnouncement()
                    Else
                        Exit Sub
                    End If
                ' Any other label, such as "6AM" or "8PM", schedules nothing.
                Case Else
                    Exit Sub
            End Select


        Catch ex As Exception
            myICC.LogMessage("Habitat Announce Maintenance scheduling service failed with - " & ex.Message)
        End Try
    End Sub
    Private Sub runAnnouncement()

        Try
            ' DayOfWeek counts from Sunday as 0 to Saturday as 6.
            Dim dayOfWeek As Integer = CInt(DateTime.Now.DayOfWeek)
            Dim sameDayScan As Integer = CInt(myICC.GetSQL("SELECT count(*) FROM `plugin_lantero_habitat_properties` Where Name = 'Announce_Same_Day' and `Value` = 'True'"))
            ' Unless same-day announcing is on, the next day's install policies are targeted. On
            ' Saturday, 6 becomes 7 and wraps to 0 for Sunday.
            If sameDayScan = 0 Then
                dayOfWeek = dayOfWeek + 1
                If dayOfWeek > 6 Then
                    dayOfWeek = 0
                End If
            End If
            ' A computer is selected when it is in the workstation patch group, its install policy
            ' falls on the target day, it was heard from within 5 minutes, and it runs a
            ' non-Server Windows OS. Its ClientID must also be found among extrafielddata rows
            ' whose field value is '1'.
            Dim ds As DataSet = myICC.GetDataSet(String.Format("SELECT a.ComputerID, b.day, b.starttime, b.CustomAction  FROM v_dv_patchgroupassignment a LEFT JOIN installsoftwarepolicies b on a.PatchingGroupInstallPolicy = b.Name WHERE PatchingGroupName = 'Patch Install - Workstations'  and b.day = '{0}' and ComputerID IN (Select a.ComputerID FROM computers a WHERE a.LastContact > date_add(now(),interval -5 minute) and a.OS LIKE '%Windows%' and a.OS NOT LIKE '%Server%' and a.ClientID IN (SELECT ID FROM extrafielddata WHERE ExtraFieldID = (SELECT ID FROM extrafield WHERE `Name` = 'Enable Habitat Announce Maintenance') and `Value` = '1'))", dayOfWeek))
            ' If the script is missing, Integer.Parse throws and nothing is scheduled.
            Dim scriptID As Integer = Integer.Parse(myICC.GetSQL("SELECT ScriptId FROM lt_scripts WHERE ScriptName = 'Habitat Announce Maintenance' LIMIT 1"))
            ' The flag stays False, so every row gets priority "8".
            Dim ScriptPriority As Boolean = False

            For i = 0 To ds.Tables(0).Rows.Count - 1
                Dim computerID As Integer = Integer.Parse(ds.Tables(0).Rows(i)("ComputerID"))
                ' Each insert is a one-off run starting now, with Interval 0 and Repeat false, and
                ' passes MYCMD=ANNOUNCE| to the script.
                Dim query As String = String.Format("Insert Into scheduledscripts (ComputerID,ScriptID,NextRun,`Interval`,`Repeat`,`Priority`,Parameters) Values({0},{1},Now(),0,false,{2},'MYCMD=ANNOUNCE|')", computerID, scriptID, If(ScriptPriority, "10", "8"))
                myICC.SetSQL(query)
            Next
            myICC.LogMessage("Habitat Announce Maintenance Service Executed on (" & ds.Tables(0).Rows.Count & ") Systems")
        Catch ex As Exception
            myICC.LogMessage("Habitat Announce Maintenance Service failed with - " & ex.Message)
        End Try
    End Sub
    Private Sub runLAGMScan()
        Try
            ' If the scan script is missing, Parse throws before anything is deleted or scheduled.
            Dim scriptID As Integer = Integer.Parse(myICC.GetSQL("SELECT ScriptId FROM lt_scripts WHERE ScriptName = 'Habitat LAGM Maintenance Service' LIMIT 1"))
            'delete old data for non-Windows computers and the existing schedules of the scan script
            myICC.SetSQL(String.Format("DELETE FROM plugin_lantero_habitat_lagm_users WHERE ComputerID NOT IN (Select ComputerID FROM computers WHERE OS Like '%Windows%'); DELETE FROM plugin_lantero_habitat_lagm_monitor WHERE ComputerID NOT IN (Select ComputerID FROM computers WHERE OS Like '%Windows%'); Delete FROM scheduledscripts WHERE ScriptID = {0}", scriptID))
            ' Pending runs of this script were deleted just above, and DISTINCT lists each
            ' computer once. So after this loop each selected computer has exactly one new scan
            ' entry from this run.
            Dim ds As DataSet = myICC.GetDataSet("Select DISTINCT ComputerID FROM computers WHERE LastContact > date_add(now(),interval -5 minute) and ClientID IN (Select ClientID FROM `plugin_lantero_habitat_lagm_config` Where MasterSwitch = 1)")
            For i = 0 To ds.Tables(0).Rows.Count - 1
                Dim computerID As Integer = Integer.Parse(ds.Tables(0).Rows(i)("ComputerID"))
                Dim ScriptPriority As Boolean = False
                ' ScheduleType is 1. CURDATE() is inserted unquoted, so MySQL evaluates it instead
                ' of storing the text.
                Dim query As String = String.Format("Insert Into scheduledscripts (`ComputerID`,`ScriptID`,`NextRun`,`Interval`,`Repeat`,`Priority`,`Parameters`,`ScheduleType`,`EffectiveStartDate`) Values({0},{1},Now(),0,false,{2},'MYCMD=SCAN|',{3},{4})", computerID, scriptID, If(ScriptPriority, "10", "8"), "1", "CURDATE()")
                myICC.SetSQL(query)
                ' One log line is written for each computer scheduled.
                myICC.LogMessage("Habitat LAGM Maintenance Scans Executed on agent ID (" & computerID & ")")
            Next
        Catch ex As Exception
            ' A failure partway through leaves the computers already inserted scheduled.
            myICC.LogMessage("Habitat LAGM Maintenance ISync Scans failed with " & ex.Message)
        End Try

    End Sub
End Class
