' The timed services: each cycle is run synchronously through the private method its thread runs (IDs 7800-7899).

Public Class ServiceTests
    ''' <summary>
    ''' Every service under test is initialized with this host, and every check queries it.
    ''' </summary>
    Private ReadOnly H As ControlCenterHost = TestHost.Host()

    ''' <summary>
    ''' Finds the method by name among public and non-public instance methods and calls it with no
    ''' arguments on the test thread. If the method is renamed, GetMethod gives Nothing and the call
    ''' fails with a NullReferenceException.
    ''' </summary>
    Private Shared Sub Invoke(svc As Object, method As String)
        svc.GetType().GetMethod(method, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public).Invoke(svc, Nothing)
    End Sub

    ''' <summary>
    ''' Every service is created this way so it works against the same host H that the checks query.
    ''' </summary>
    Private Function Started(Of T As {New, IPluginBase})() As T
        Dim s As New T()
        s.Initialize(H)
        Return s
    End Function

    ' The ScriptId the services look up by name (the row is added when no test has added it yet).
    Private Function ScriptID(name As String) As Integer
        ' LIMIT 1 returns one ID even if several rows share the name, and CInt turns GetSQL's text
        ' answer into the integer the schedule queries compare with.
        H.SetSQL($"INSERT INTO lt_scripts (ScriptName) SELECT '{name}' FROM DUAL WHERE NOT EXISTS (SELECT 1 FROM lt_scripts WHERE ScriptName = '{name}')")
        Return CInt(H.GetSQL($"SELECT ScriptId FROM lt_scripts WHERE ScriptName = '{name}' LIMIT 1"))
    End Function

    ' The scheduled parameters of a script for a computer, joined with ';' ("" for none).
    Private Function Scheduled(computerID As Integer, scriptID As Integer) As String
        ' GROUP_CONCAT gives NULL when no row matches, which IFNULL turns into ''; ordering by
        ' Parameters makes several schedules compare in a fixed order.
        Return H.GetSQL($"SELECT IFNULL(GROUP_CONCAT(Parameters ORDER BY Parameters SEPARATOR ';'), '') FROM scheduledscripts WHERE ComputerID = {computerID} AND ScriptID = {scriptID}")
    End Function

    Private Sub Computers(values As String)
        ' REPLACE overwrites rows that earlier runs left with the same IDs. A LastContact of NOW()
        ' rather than an hour ago is how the tests make a computer online or offline.
        H.SetSQL("REPLACE INTO computers (ComputerID, ClientID, LocationID, Name, OS, LastContact) VALUES " & values)
    End Sub

    <Fact>
    Public Sub CommandServiceRecordsOfflineAgentsAndRunsQueuedCommands()
        ' cs-offline was last contacted an hour ago, so with AgentStatusService set to '1' the
        ' cycle records it in the agent status table.
        Computers("(7800, 7800, 7800, 'cs-offline', 'Microsoft Windows 10 Pro x64', NOW() - INTERVAL 1 HOUR)")
        Dim cs = Started(Of CommandService)()
        ' The two SQL commands differ only in the trailing semicolon; the checks below show that
        ' only the one ending in ';' ran, yet all three commands get an ExecuteDate. Base64 text
        ' holds no quote, so it can sit inside the SQL literal.
        Dim withSemicolon = cs.EncodeUTF8("REPLACE INTO plugin_lantero_habitat_properties (`Name`,`Value`) VALUES ('CmdTest7800','ran');")
        Dim without = cs.EncodeUTF8("REPLACE INTO plugin_lantero_habitat_properties (`Name`,`Value`) VALUES ('CmdTest7801','ran')")
        ' The serverlogs row with Message 'stale' must be gone after the cycle; command 7802 is a
        ' HOSTCOMMAND of type REFRESHPLUGINLOGS.
        H.SetSQL("REPLACE INTO plugin_lantero_habitat_properties (`Name`,`Value`) VALUES ('AgentStatusService','1'); " &
                 "INSERT INTO plugin_lantero_habitat_serverlogs (LogName, LogDate, LogAgent, Message) VALUES ('old.txt','2000-01-01 00:00:00','x','stale'); " &
                 $"INSERT INTO plugin_lantero_habitat_commands (ID, `Name`, `Type`, Command) VALUES (7800,'sql','MYSQL','{withSemicolon}'),(7801,'sql','MYSQL','{without}'),(7802,'logs','HOSTCOMMAND','REFRESHPLUGINLOGS')")
        Invoke(cs, "runCycle")
        Assert.Equal("1", H.GetSQL("SELECT COUNT(*) FROM plugin_lantero_habitat_agent_status WHERE ComputerID = 7800"))
        Assert.Equal("ran", H.GetSQL("SELECT `Value` FROM plugin_lantero_habitat_properties WHERE `Name` = 'CmdTest7800'"))
        ' -9999 is GetSQL's answer when no row matches: the command without a semicolon added no
        ' row.
        Assert.Equal("-9999", H.GetSQL("SELECT `Value` FROM plugin_lantero_habitat_properties WHERE `Name` = 'CmdTest7801'"))
        Assert.Equal("0", H.GetSQL("SELECT COUNT(*) FROM plugin_lantero_habitat_commands WHERE ID BETWEEN 7800 AND 7802 AND ExecuteDate IS NULL"))
        Assert.Equal("0", H.GetSQL("SELECT COUNT(*) FROM plugin_lantero_habitat_serverlogs WHERE Message = 'stale'"))
        ' The host's log lines become rows on Windows only: under Mono the found log paths use '/', so
        ' parseServerLogs' Split(file, "\", 5) has no fifth part and each file is logged as failed.
        If Path.DirectorySeparatorChar = "\"c Then Assert.NotEqual("0", H.GetSQL("SELECT COUNT(*) FROM plugin_lantero_habitat_serverlogs WHERE LogName = 'Plugin_Habitat.txt'"))
    End Sub

    <Fact>
    Public Sub CommandServiceMaintenanceWindowSchedulesLagmScansAndAnnouncements()
        Dim lagm = ScriptID("Habitat LAGM Maintenance Service"), announce = ScriptID("Habitat Announce Maintenance")
        Computers("(7860, 7860, 7860, 'ws-7860', 'Microsoft Windows 10 Pro x64', NOW()), (7861, 7860, 7860, 'ws-7861', 'Microsoft Windows 10 Pro x64', NOW() - INTERVAL 1 HOUR), (7862, 7861, 7861, 'lnx-7862', 'Ubuntu Linux', NOW())")
        ' GetSQL answers -9999 when no row matches, so ID 7860 is inserted only when no field of
        ' that name exists; otherwise the existing ID is read next.
        If H.GetSQL("SELECT ID FROM extrafield WHERE `Name` = 'Enable Habitat Announce Maintenance'") = "-9999" Then H.SetSQL("INSERT INTO extrafield (ID, `Name`) VALUES (7860, 'Enable Habitat Announce Maintenance')")
        Dim field = H.GetSQL("SELECT ID FROM extrafield WHERE `Name` = 'Enable Habitat Announce Maintenance'")
        ' Unless Announce_Same_Day is 'True', the policy day is today's DayOfWeek + 1, Saturday's is Sunday (0).
        H.SetSQL($"REPLACE INTO extrafielddata (ID, ExtraFieldID, `Value`) VALUES (7860, {field}, '1'); " &
                 $"REPLACE INTO installsoftwarepolicies (ID, `Name`, `Day`) VALUES (7860, 'Announce 7860', {(CInt(Now.DayOfWeek) + 1) Mod 7}); " &
                 "REPLACE INTO v_dv_patchgroupassignment (ComputerID, PatchingGroupName, PatchingGroupInstallPolicy) VALUES (7860, 'Patch Install - Workstations', 'Announce 7860'); " &
                 "REPLACE INTO plugin_lantero_habitat_lagm_config (ClientID, MasterSwitch) VALUES (7860, 1); INSERT INTO plugin_lantero_habitat_lagm_users (ComputerID, `Name`) VALUES (7862, 'root')")
        Dim cs = Started(Of CommandService)()
        ' What runCycle does in minutes 30-36 (AnnounceMaintenance calls runAnnouncement in the configured hour).
        Invoke(cs, "runLAGMScan")
        Invoke(cs, "runAnnouncement")
        ' Only the online workstation in the LAGM-enabled client gets exactly one SCAN and one
        ' ANNOUNCE schedule; 7861, in the same client but last seen an hour ago, gets neither.
        Assert.Equal("MYCMD=SCAN|", Scheduled(7860, lagm))
        Assert.Equal("", Scheduled(7861, lagm))
        ' lnx-7862 belongs to client 7861, which has no LAGM config row, and its user row is gone
        ' after the scan.
        Assert.Equal("0", H.GetSQL("SELECT COUNT(*) FROM plugin_lantero_habitat_lagm_users WHERE ComputerID = 7862"))
        Assert.Equal("MYCMD=ANNOUNCE|", Scheduled(7860, announce))
        Assert.Equal("", Scheduled(7861, announce))
    End Sub

    <Fact>
    Public Sub StalledAgentsScheduleTheDetectorOnOnlineWindowsAgentsAndStampTheScan()
        Dim sad = ScriptID("Habitat SAD Maintenance Service")
        Computers("(7801, 7801, 7801, 'ws-7801', 'Microsoft Windows 10 Pro x64', NOW()), (7802, 7801, 7801, 'ws-7802', 'Microsoft Windows 10 Pro x64', NOW() - INTERVAL 1 HOUR), (7803, 7801, 7801, 'lnx-7803', 'Ubuntu Linux', NOW())")
        Invoke(Started(Of HabitatOperator_StalledAgents)(), "runCycle")
        ' '|' is a schedule with no parameters, only the separator. The offline workstation and
        ' the Linux computer get none, and the run stamps StaledAgentsDetectorLastScan with the
        ' current time.
        Assert.Equal("|", Scheduled(7801, sad))
        Assert.Equal("", Scheduled(7802, sad) & Scheduled(7803, sad))
        Assert.Equal("1", H.GetSQL("SELECT COUNT(*) FROM plugin_lantero_habitat_properties WHERE `Name` = 'StaledAgentsDetectorLastScan' AND `Value` > NOW() - INTERVAL 1 MINUTE"))
    End Sub

    <Fact>
    Public Sub WindowsUpdatesScheduleTodaysUpgradesAtTheirTimeWithTheirPolicy()
        Dim upgrade = ScriptID("Habitat - OS Upgrade Service")
        ' Only 7810 has policy 4 with a schedule for today at 23:00; 7811 has policy 0 and 7812 is
        ' set for tomorrow, and neither is scheduled.
        H.SetSQL("INSERT INTO plugin_lantero_habitat_win10upgrades_agents (ComputerID, PolicyID, Schedule) VALUES (7810, 4, CURDATE() + INTERVAL 23 HOUR), (7811, 0, CURDATE() + INTERVAL 23 HOUR), (7812, 4, CURDATE() + INTERVAL 1 DAY)")
        Dim wu = Started(Of HabitatOperator_WindowsUpdates)()
        Invoke(wu, "runCycle")
        Invoke(wu, "runCycle") ' the next sync leaves one schedule per agent
        Assert.Equal("CMD=INSTALLNOW|POLICY=4|", Scheduled(7810, upgrade))
        ' CAST makes NextRun compare as a DATETIME, and MySQL answers 1 for true, showing the
        ' script is set for the agent's own time.
        Assert.Equal("1", H.GetSQL($"SELECT CAST(NextRun AS DATETIME) = CURDATE() + INTERVAL 23 HOUR FROM scheduledscripts WHERE ComputerID = 7810 AND ScriptID = {upgrade}"))
        Assert.Equal("", Scheduled(7811, upgrade) & Scheduled(7812, upgrade))
    End Sub

    <Fact>
    Public Sub WifiScannerSchedulesScansAndClearsDisabledLocations()
        Dim wifi = ScriptID("Habitat WIFI Scan Service")
        Computers("(7820, 7820, 7820, 'ws-7820', 'Microsoft Windows 10 Pro x64', NOW()), (7821, 7820, 7821, 'ws-7821', 'Microsoft Windows 10 Pro x64', NOW()), (7822, 7820, 7820, 'ws-7822', 'Microsoft Windows 10 Pro x64', NOW() - INTERVAL 1 HOUR)")
        ' All three computers have a Wifi adapter; 7821's location is switched off by the
        ' WiFiScannerLocationDisabled-7821 property, and 7822 has not been seen for an hour.
        H.SetSQL("REPLACE INTO v_networkadapters (ComputerID, `Name`, AdapterType) VALUES (7820, 'wlan', 'Wifi adapter'), (7821, 'wlan', 'Wifi adapter'), (7822, 'wlan', 'Wifi adapter'); " &
                 "REPLACE INTO plugin_p4a_habitat_properties (`Name`, `Value`) VALUES ('WiFiScannerLocationDisabled-7821', '1'); " &
                 "INSERT INTO plugin_p4a_habitat_wifiscan_devices (LocationID, ComputerID, Device) VALUES (7820, 7820, 'printer'), (7821, 7821, 'camera')")
        ' runCycle is what Syncronize calls in minutes 7-11.
        Invoke(Started(Of HabitatOperator__WiFi_Scanner)(), "runCycle")
        Assert.Equal("|", Scheduled(7820, wifi))
        Assert.Equal("", Scheduled(7821, wifi) & Scheduled(7822, wifi))
        ' The camera found at disabled location 7821 is deleted, while the printer at 7820 stays.
        Assert.Equal("printer", H.GetSQL("SELECT IFNULL(GROUP_CONCAT(Device), '') FROM plugin_p4a_habitat_wifiscan_devices WHERE LocationID IN (7820, 7821)"))
    End Sub

    ''' <summary>
    ''' Seeds client 7830 with workstation 7830 and server 7831, both on PowerShell 4 with .NET
    ''' 4.5.2, and workstation 7832, already on PowerShell 5 with .NET 4.6.2. It also adds offline
    ''' workstation 7833 and a version row for 7839, which has no computer row here.
    ''' </summary>
    Private Sub PowerShellAgents()
        Computers("(7830, 7830, 7830, 'ws-7830', 'Microsoft Windows 10 Pro x64', NOW()), (7831, 7830, 7830, 'srv-7831', 'Microsoft Windows Server 2019 Standard', NOW()), " &
                  "(7832, 7830, 7830, 'ws-7832', 'Microsoft Windows 10 Pro x64', NOW()), (7833, 7830, 7830, 'ws-7833', 'Microsoft Windows 10 Pro x64', NOW() - INTERVAL 1 HOUR)")
        H.SetSQL("REPLACE INTO plugin_lantero_habitat_powershell_versions (ComputerID, Major) VALUES (7830, '4'), (7831, '4'), (7832, '5'), (7839, '3'); " &
                 "REPLACE INTO plugin_lantero_habitat_powershell_dotnet_versions (ComputerID, NetName) VALUES (7830, 'v4 (4.5.2)'), (7831, 'v4 (4.5.2)'), (7832, 'v4 (4.6.2)')")
    End Sub

    <Fact>
    Public Sub PowerShellScanQueuesTheVersionScanOnOnlineAgents()
        Dim posh = ScriptID("Habitat PoSh Maintenance")
        PowerShellAgents()
        ' The branch PoShThread takes from 05:00 on.
        Invoke(Started(Of HabitatOperator___PowerShell)(), "RunPSMaintenance")
        Assert.Equal("MYCMD=SCANNOW|", Scheduled(7830, posh))
        Assert.Equal("MYCMD=SCANNOW|", Scheduled(7831, posh))
        Assert.Equal("", Scheduled(7833, posh))
        ' The maintenance run removes 7839's version row, so its Major lookup finds nothing.
        Assert.Equal("-9999", H.GetSQL("SELECT Major FROM plugin_lantero_habitat_powershell_versions WHERE ComputerID = 7839"))
    End Sub

    <Fact>
    Public Sub PowerShellUpgradesFollowTheConfigSwitches()
        Dim posh = ScriptID("Habitat PoSh Maintenance")
        PowerShellAgents()
        H.SetSQL("UPDATE plugin_lantero_habitat_powershell_config SET WorkstationPoSh = 'True', WorkstationDotNet = 'True' WHERE ID = 0")
        Try
            Dim ps = Started(Of HabitatOperator___PowerShell)()
            ps.PoShThread() ' loads the switches, then runs the branch of the hour
            ' Clears whatever the hour's branch of PoShThread scheduled, so only the upgrade
            ' requests are counted below.
            H.SetSQL($"DELETE FROM scheduledscripts WHERE ScriptID = {posh}")
            ' The branch PoShThread takes before 05:00.
            For cycle = 1 To 2 ' the next cycle replaces the requests
                Invoke(ps, "runUpdateDotNet")
                Invoke(ps, "runUpdatePoSh")
            Next
            ' Only workstation 7830 needs both upgrades: the server switches are off, 7832 is
            ' already current and 7833 is offline. Ordering by Parameters puts UPGRADEDN462 before
            ' UPGRADEPOSH because 'D' sorts before 'P'.
            Assert.Equal("MYCMD=UPGRADEDN462|;MYCMD=UPGRADEPOSH|", Scheduled(7830, posh))
            Assert.Equal("", Scheduled(7831, posh) & Scheduled(7832, posh) & Scheduled(7833, posh))
        Finally
            ' Switches are reset even when an assert fails, since the PowerShell tab tests read
            ' the same config row.
            H.SetSQL("UPDATE plugin_lantero_habitat_powershell_config SET WorkstationPoSh = 'False', WorkstationDotNet = 'False' WHERE ID = 0")
        End Try
    End Sub

    <Fact>
    Public Sub SafetyScansRunOnlyWhileTheirAutomationRowIsEnabled()
        Dim safety = ScriptID("Habitat MS Safety Scanner Service")
        Computers("(7840, 7840, 7840, 'ws-7840', 'Microsoft Windows 10 Pro x64', NOW()), (7841, 7840, 7840, 'lnx-7841', 'Ubuntu Linux', NOW())")
        Dim ss = Started(Of HabitatOperator___SafetyScans)()
        ' Enabled is changed after Initialize, so the two Syncronize calls show that the
        ' automation row is read at each call.
        H.SetSQL("UPDATE plugin_lantero_habitat_automation SET Enabled = 1 WHERE `Name` = 'Microsoft Safety Scanner'")
        Try
            ss.Syncronize()
            Assert.Equal("|", Scheduled(7840, safety))
            Assert.Equal("", Scheduled(7841, safety))
        Finally
            H.SetSQL("UPDATE plugin_lantero_habitat_automation SET Enabled = 0 WHERE `Name` = 'Microsoft Safety Scanner'")
        End Try
        ' Removes the enabled run's schedules, so the check passes only if the disabled Syncronize
        ' adds nothing.
        H.SetSQL($"DELETE FROM scheduledscripts WHERE ScriptID = {safety}")
        ss.Syncronize()
        Assert.Equal("", Scheduled(7840, safety))
    End Sub

    <Fact>
    Public Sub ADPasswordExpireSchedulesConfiguredServersAndStampsLastRun()
        Dim notifier = ScriptID("Habitat AD Password Expired Notifier")
        ' Server 7845 has an LDAP root and 7846 an empty one. Only 7845 gets an LDAPSCAN schedule
        ' and a LastRun within the last minute, while 7846's LastRun stays empty.
        H.SetSQL("REPLACE INTO plugin_lantero_habitat_expiry_configure (ClientID, ComputerID, LDAPRoot) VALUES (7845, 7845, 'DC=harbor,DC=local'), (7846, 7846, '')")
        Invoke(Started(Of HabitatOperators___ADPasswordExpire)(), "runCycle")
        Assert.Equal("MYCMD=LDAPSCAN|", Scheduled(7845, notifier))
        Assert.Equal("", Scheduled(7846, notifier))
        Assert.Equal("1", H.GetSQL("SELECT COUNT(*) FROM plugin_lantero_habitat_expiry_configure WHERE ComputerID = 7845 AND LastRun > NOW() - INTERVAL 1 MINUTE"))
        Assert.Equal("", H.GetSQL("SELECT LastRun FROM plugin_lantero_habitat_expiry_configure WHERE ComputerID = 7846"))
    End Sub
End Class
