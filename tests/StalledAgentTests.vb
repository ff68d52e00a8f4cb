' Stalled agents: the manager's four grids, the ScreenConnect restart function, the clear-agent terminal and the
' two settings forms. IDs 600-699; the ScreenConnect stand-in listens on ports 8146-8148.
Public Class StalledAgentTests
    Implements IDisposable

    ' These tests answer the agent's commands themselves.
    Public Sub New()
        ' xUnit builds a new instance for each test, so every test here runs with the shared agent
        ' loop from TestHost paused, and Dispose resumes it afterwards. Tests that need command
        ' answers supply them through Terminal's answer callback instead.
        AgentPaused = True
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        AgentPaused = False
    End Sub

    Private Shared Function Rows() As ControlCenterHost
        Dim h = Host()
        ' Each test reseeds these fixed rows on the shared database, and REPLACE INTO lets it do
        ' so again without key conflicts. 600 has two running scripts and a waiting command, while
        ' 601 has one of each. 602 was last seen ten minutes ago and has error output in
        ' h_commands, and 603 three minutes ago. 604 and 605 have session GUIDs and 606 has none.
        ' 610 and 613 have been silent for two hours; location 601 has the online Windows peer
        ' 611, and location 602 has only the Linux 614.
        h.SetSQL("REPLACE INTO clients (ClientID, Name) VALUES (600, 'Stall Client');
            REPLACE INTO locations (LocationID, ClientID, Name) VALUES (600, 600, 'Stall Main'), (601, 600, 'Stall RPC'), (602, 600, 'Stall Lab');
            REPLACE INTO computers (ComputerID, ClientID, LocationID, Name, OS, LastContact) VALUES
             (600, 600, 600, 'SA-STALLED', 'Microsoft Windows 10 Pro x64', NOW()), (601, 600, 600, 'SA-ONEPAIR', 'Microsoft Windows 10 Pro x64', NOW()),
             (602, 600, 600, 'SA-OFFLINE', 'Microsoft Windows 10 Pro x64', NOW() - INTERVAL 10 MINUTE), (603, 600, 600, 'SA-RECENT', 'Microsoft Windows 10 Pro x64', NOW() - INTERVAL 3 MINUTE),
             (604, 600, 600, 'SA-SC-ONLINE', 'Microsoft Windows 10 Pro x64', NOW()), (605, 600, 600, 'SA-SC-OFFLINE', 'Microsoft Windows 10 Pro x64', NOW()),
             (606, 600, 600, 'SA-SC-STOPPED', 'Microsoft Windows 10 Pro x64', NOW()),
             (610, 600, 601, 'SA-RPC-TARGET', 'Microsoft Windows 10 Pro x64', NOW() - INTERVAL 2 HOUR), (611, 600, 601, 'SA-RPC-PEER', 'Microsoft Windows 10 Pro x64', NOW()),
             (613, 600, 602, 'SA-LAB-TARGET', 'Microsoft Windows 10 Pro x64', NOW() - INTERVAL 2 HOUR), (614, 600, 602, 'sa-lab-linux', 'Ubuntu 22.04 LTS Linux', NOW());
            REPLACE INTO runningscripts (ID, ComputerID, ScriptID, Running) VALUES (600600, 600, 1, 1), (600601, 600, 2, 1), (600602, 601, 1, 1);
            REPLACE INTO commands (CmdID, ComputerID, Command, Parameters, Status, Output, DateUpdated) VALUES
             (600600, 600, 2, 'cmd!!! /C hostname', 2, '', NOW() - INTERVAL 2 HOUR), (600601, 601, 2, 'cmd!!! /C hostname', 2, '', NOW() - INTERVAL 2 HOUR);
            REPLACE INTO h_commands (CmdID, ComputerID, Output) VALUES (600600, 602, 'AmIBuggy-ERR an error occurred reading the agent state');
            REPLACE INTO services (ComputerID, Name, State, Startup) VALUES (605, 'ScreenConnect Client (600)', 'Stopped', 'Auto'), (606, 'ScreenConnect Client (600)', 'Stopped', 'Disabled');
            REPLACE INTO passwords (PasswordID, ClientID, LocationID, Title, UserName, Password) VALUES (600, 600, 601, 'Stall Admin', 'STALL\\rpcadmin', 'Stall-Pass1'), (601, 600, 602, 'Stall Admin', 'STALL\\lab', 'x');
            REPLACE INTO plugin_lantero_habitat_properties (`Name`,`Value`) VALUES ('P4ARPCUserAccount', 'Stall Admin');
            REPLACE INTO plugin_screenconnect_scinstalled (ComputerID, SessionGUID) VALUES (604, '60460460-0000-0000-0000-000000000604'), (605, '60560560-0000-0000-0000-000000000605');")
        Return h
    End Function

    ' A ScreenConnect stand-in on its own port, with the plugin's access code and the config row pointing at it.
    Private Shared Function ScreenConnect(h As ControlCenterHost, port As Integer) As ScreenConnectStandIn
        ' Points config row 1 at the given local port and stores the same access code the server
        ' object is built with, so both sides agree. The tests that call this delete the
        ' access-code property again in their Finally blocks.
        h.SetSQL(String.Format("REPLACE INTO plugin_screenconnect_config (ID, URL, Port, AccessCode) VALUES (1, 'http://127.0.0.1', {0}, 'stall-code');
            REPLACE INTO plugin_lantero_habitat_properties (`Name`,`Value`) VALUES ('ScreenConnectRMM+AccessCode', 'stall-code')", port))
        Dim sc As New ScreenConnectStandIn(Settings.ConnectionString, port, "stall-code")
        sc.Start()
        Return sc
    End Function

    Private Shared Function Grid(f As Form, name As String) As List(Of String)
        ' Find searches nested controls too, and indexing (0) throws when no control has the name.
        ' The assignment to DataGridView narrows the returned Control without a cast.
        Dim dgv As DataGridView = f.Controls.Find(name, True)(0)
        ' Flattens each row to its String and Integer cell values joined by '|'. Cells holding
        ' Nothing, Booleans or other types are skipped, so a row with 600, 'SA-STALLED', 2 and a
        ' check box reads '600|SA-STALLED|2|' followed by the remaining text cells.
        Return dgv.Rows.Cast(Of DataGridViewRow).Select(Function(r) String.Join("|", r.Cells.Cast(Of DataGridViewCell).Where(Function(c) TypeOf c.Value Is String OrElse TypeOf c.Value Is Integer).Select(Function(c) c.Value.ToString()))).ToList()
    End Function

    ' Pumps the window (answering the agent's commands with answer) until its terminal shows the result.
    Private Shared Function Terminal(f As Form, Optional answer As Action = Nothing) As String
        Dim box = f.Controls.Find("tbox_Terminal", True)(0)
        ' After 60 seconds it returns whatever the terminal holds, so a run that never finishes
        ' fails on the caller's assertion instead of hanging.
        Dim until = Now.AddSeconds(60)
        While Not box.Text.Contains("Result:") AndAlso Now < until
            ' The callback runs on every 100 ms pass, before the window processes its messages, so
            ' each command the form has queued since the last pass is completed by the test's own
            ' SQL.
            If answer IsNot Nothing Then answer()
            Application.DoEvents()
            Threading.Thread.Sleep(100)
        End While
        Return box.Text
    End Function

    <Fact>
    Public Sub ManagerFillsItsFourGrids()
        Dim h = Rows()
        Dim sc = ScreenConnect(h, 8146)
        Dim f As New StalledAgentManager(h)
        Try
            f.Show()
            Dim until = Now.AddSeconds(60)
            ' The background load has finished once the grid holds 605 and as many rows as its count label.
            Dim sco = Grid(f, "dgv_OfflineSCAgents")
            ' Grid returns a snapshot, so the list is read again on each pass. The other three
            ' grids are asserted after this wait with no wait of their own.
            While Not (sco.Any(Function(r) r.StartsWith("605|")) AndAlso f.Controls.Find("lbl_OfflineSCAgentCount", True)(0).Text = sco.Count.ToString()) AndAlso Now < until
                Application.DoEvents()
                Threading.Thread.Sleep(100)
                sco = Grid(f, "dgv_OfflineSCAgents")
            End While
            ' Stalled: two or more running script and waiting command pairs.
            Assert.Contains(Grid(f, "dgv_StalledAgents"), Function(r) r.StartsWith("600|SA-STALLED|2|"))
            Assert.DoesNotContain(Grid(f, "dgv_StalledAgents"), Function(r) r.StartsWith("601|"))
            ' Offline: no contact for five minutes.
            Assert.Contains(Grid(f, "dgv_OfflineAgents"), Function(r) r.StartsWith("602|SA-OFFLINE|Stall Client|"))
            ' 603's contact three minutes ago is inside the five-minute limit, while 602's ten
            ' minutes is past it.
            Assert.DoesNotContain(Grid(f, "dgv_OfflineAgents"), Function(r) r.StartsWith("603|"))
            ' This is an exact match, so the row must carry just these four values; the error text
            ' comes from the h_commands row seeded for 602.
            Assert.Contains("602|Stall Client|SA-OFFLINE|AmIBuggy-ERR an error occurred reading the agent state", Grid(f, "dgv_BuggyAgents"))
            ' ScreenConnect offline: online agents whose session the ScreenConnect server reports offline.
            Assert.Contains(Grid(f, "dgv_OfflineSCAgents"), Function(r) r.StartsWith("605|SA-SC-OFFLINE|Stall Client|"))
            ' 604 also has a session GUID, so having a session alone does not put a computer in
            ' this grid.
            Assert.DoesNotContain(Grid(f, "dgv_OfflineSCAgents"), Function(r) r.StartsWith("604|"))
        Finally
            f.Close()
            sc.Stop()
            ' Removing the access code keeps it out of later tests that expect it unset, such as
            ' the missing-code check below.
            h.SetSQL("DELETE FROM plugin_lantero_habitat_properties WHERE Name = 'ScreenConnectRMM+AccessCode'")
        End Try
    End Sub

    <Fact>
    Public Sub ScRestartNamesTheMissingAccessCodeThenTheMissingSession()
        Dim h = Rows()
        ' Both prerequisites are missing for 606 at first, yet the first message must name the
        ' access code, so the access code is checked before the session is looked up.
        h.SetSQL("DELETE FROM plugin_lantero_habitat_properties WHERE Name = 'ScreenConnectRMM+AccessCode'")
        Dim fn As New StalledAgents_SC_Restart()
        fn.Initialize(h)
        Assert.StartsWith("The ScreenConnect RMM+ Access Code does not look to be set.", fn.Execute("606", "", "", "", Nothing, Nothing))
        h.SetSQL("REPLACE INTO plugin_lantero_habitat_properties (`Name`,`Value`) VALUES ('ScreenConnectRMM+AccessCode', 'stall-code')")
        ' With the code back, 606 still has no plugin_screenconnect_scinstalled row, and that
        ' yields the session message.
        Assert.StartsWith("The ScreenConnect Session GUID for 606 does not exist.", fn.Execute("606", "", "", "", Nothing, Nothing))
        h.SetSQL("DELETE FROM plugin_lantero_habitat_properties WHERE Name = 'ScreenConnectRMM+AccessCode'")
    End Sub

    <Fact>
    Public Sub ClearAgentScreenConnectRestartsAnOnlineWindowsAgentThroughScreenConnect()
        Dim h = Rows()
        Dim sc = ScreenConnect(h, 8147)
        Dim f As New StalledAgent_ClearAgent(h, "604", "SA-SC-ONLINE", "ScreenConnect")
        Try
            f.Show()
            ' No answer callback is passed, because here the commands go through the server
            ' object, which records them, not through the agent's commands table.
            Assert.Contains("Result: Success", Terminal(f))
            Dim g = "60460460-0000-0000-0000-000000000604|"
            ' Each recorded entry is the session GUID, a bar and the command text, in the order
            ' sent: stop the service, kill its process, then start it again.
            Assert.Equal({g & "net stop ltservice", g & "taskkill /im LTSVC.exe /f", g & "net start ltservice"}, sc.Commands)
        Finally
            f.Close()
            sc.Stop()
            h.SetSQL("DELETE FROM plugin_lantero_habitat_properties WHERE Name = 'ScreenConnectRMM+AccessCode'")
        End Try
    End Sub

    <Fact>
    Public Sub ClearAgentScRestartEnablesADisabledScreenConnectServiceAndStartsIt()
        Dim h = Rows()
        ' No server is started; in this mode 606's service, seeded as Stopped with Disabled
        ' startup, is handled through agent commands.
        Dim f As New StalledAgent_ClearAgent(h, "606", "SA-SC-STOPPED", "SCRESTART")
        f.Show()
        ' Every pass marks all of 606's unfinished commands done with output OK, which lets each
        ' step of the run proceed.
        Dim text = Terminal(f, Sub() h.SetSQL("UPDATE commands SET Status = 3, Output = 'OK' WHERE ComputerID = 606 AND Status < 3"))
        f.Close()
        Assert.Contains("Result: Success", text)
        ' These are the two newest commands by CmdID, newest first. Row 0 must be command 58 with
        ' the service name, and row 1 the sc config call that sets automatic startup, so the
        ' startup type changes before the start command is queued.
        Dim ds = h.GetDataSet("SELECT Command, Parameters FROM commands WHERE ComputerID = 606 ORDER BY CmdID DESC LIMIT 2")
        Assert.Equal("58", ds.Tables(0).Rows(0)(0).ToString())
        Assert.Equal("ScreenConnect Client (600)", ds.Tables(0).Rows(0)(1))
        Assert.Equal("cmd!!! /C sc config ""ScreenConnect Client (600)"" start= auto", ds.Tables(0).Rows(1)(1))
    End Sub

    <Fact>
    Public Sub ScRestartSendsTheLinuxCommandsToAnOnlineLinuxAgent()
        Dim h = Rows()
        ' Only this test gives the Linux computer 614 a session row, which sets up the Linux path.
        h.SetSQL("REPLACE INTO plugin_screenconnect_scinstalled (ComputerID, SessionGUID) VALUES (614, '61461461-0000-0000-0000-000000000614')")
        Dim sc = ScreenConnect(h, 8148)
        Dim fn As New StalledAgents_SC_Restart()
        fn.Initialize(h)
        Try
            ' Execute returns exactly 'Success' here, while the failures earlier begin with an
            ' explanatory sentence.
            Assert.Equal("Success", fn.Execute("614", "", "", "", Nothing, Nothing))
            Dim g = "61461461-0000-0000-0000-000000000614|"
            ' The Linux path sends just two commands, with no process kill between stop and start.
            Assert.Equal({g & "linux_agent stop", g & "linux_agent start"}, sc.Commands)
        Finally
            sc.Stop()
            h.SetSQL("DELETE FROM plugin_lantero_habitat_properties WHERE Name = 'ScreenConnectRMM+AccessCode'")
        End Try
    End Sub

    <Fact>
    Public Sub ClearAgentRpcRestartsTheServiceFromAnOnlinePeerWithTheLocationsCredential()
        Dim h = Rows()
        ' 610 has been silent for two hours. 611 is the online Windows peer at the same location
        ' 601, and the password row whose title matches the P4ARPCUserAccount property 'Stall
        ' Admin' belongs to that location.
        Dim f As New StalledAgent_ClearAgent(h, "610", "SA-RPC-TARGET", "RPC")
        f.Show()
        ' Answers 611's commands: the one whose parameters end in 'start LTService' gets a
        ' START_PENDING state, and every other one gets the usual success line.
        Dim text = Terminal(f, Sub() h.SetSQL("UPDATE commands SET Status = 3, Output = IF(Parameters LIKE '%start LTService', 'STATE : 2 START_PENDING', 'The command completed successfully.') WHERE ComputerID = 611 AND Status < 3"))
        f.Close()
        Assert.Contains("Using SA-RPC-PEER", text)
        ' The seeded user name is written 'STALL\\rpcadmin' in the MySQL literal, which stores one
        ' backslash, so the terminal shows STALL\rpcadmin.
        Assert.Contains("> net use \\SA-RPC-TARGET\IPC$ /user:""STALL\rpcadmin""", text)
        Assert.Contains("> sc \\SA-RPC-TARGET stop LTService", text)
        Assert.Contains("STATE : 2 START_PENDING", text)
        Assert.EndsWith("Result: Success", text.TrimEnd())
        ' The password stays out of the terminal text but, as the next assertion shows, is part of
        ' the net use command queued for the peer.
        Assert.DoesNotContain("Stall-Pass1", text)
        Assert.Equal("cmd!!! /C net use \\SA-RPC-TARGET\IPC$ /user:""STALL\rpcadmin"" ""Stall-Pass1""", h.GetSQL("SELECT Parameters FROM commands WHERE ComputerID = 611 AND Parameters LIKE '%net use%' ORDER BY CmdID DESC LIMIT 1"))
    End Sub

    <Fact>
    Public Sub OfflineAgentsClearMenuOpensTheRpcTerminalWhichNeedsAnOnlineWindowsPeer()
        Dim h = Rows()
        h.SetSQL("DELETE FROM plugin_lantero_habitat_properties WHERE Name = 'ScreenConnectRMM+AccessCode'")
        ' The commands count is taken before the manager opens so that the last assertion can show
        ' the failed run queued nothing.
        Dim sent = h.GetSQL("SELECT COUNT(*) FROM commands")
        Dim m As New StalledAgentManager(h)
        m.Show()
        ' One message pass must be enough for 613's row to reach the offline grid; First below
        ' throws otherwise.
        Application.DoEvents()
        Dim dgv As DataGridView = m.Controls.Find("dgv_OfflineAgents", True)(0)
        ' Another row is selected; the user right-clicks 613's.
        dgv.CurrentCell = dgv.Rows.Cast(Of DataGridViewRow).First(Function(r) r.Cells(0).Value <> "613").Cells(2)
        ' RightClick raises the grid's mouse-down and mouse-click handlers through reflection, two
        ' pixels inside the cell. The clear item is then found by name and clicked.
        RightClick(dgv, dgv.Rows.Cast(Of DataGridViewRow).First(Function(r) r.Cells(0).Value = "613").Index, 2).Items("MenuItem1_Clear").PerformClick()
        ' Single fails unless exactly one clear-agent window is open.
        Dim f = Application.OpenForms.OfType(Of StalledAgent_ClearAgent)().Single()
        Dim text = Terminal(f)
        f.Close()
        m.Close()
        Assert.Equal("Stalled Agent [SA-LAB-TARGET]", f.Text)
        ' The location's only other online computer runs Linux.
        Assert.Contains("Result: Failed, no other Windows computer of this location is online.", text)
        ' Equal counts mean the failed run queued no command at all.
        Assert.Equal(sent, h.GetSQL("SELECT COUNT(*) FROM commands"))
    End Sub

    <Fact>
    Public Sub RpcUserWritesItsDefaultAndStoresTheTitle()
        Dim h = Host()
        ' Deleting the property first makes the form find no account and write its default on
        ' Show, which is checked in both the text box and the table.
        h.SetSQL("DELETE FROM plugin_lantero_habitat_properties WHERE Name = 'P4ARPCUserAccount'")
        Dim f As New StalledAgent_RPCUser(h)
        f.Show()
        Assert.Equal("Domain Admin", f.Controls.Find("tbox_RPCUserAccount", True)(0).Text)
        Assert.Equal("Domain Admin", h.GetSQL("SELECT Value FROM plugin_lantero_habitat_properties WHERE Name = 'P4ARPCUserAccount'"))
        ' The quote and the backslash check that saving stores the text unchanged, without
        ' breaking the SQL or losing the backslash to MySQL escaping.
        f.Controls.Find("tbox_RPCUserAccount", True)(0).Text = "O'Neil\Admin"
        CType(f.Controls.Find("btn_Save", True)(0), Button).PerformClick()
        Assert.Equal("O'Neil\Admin", h.GetSQL("SELECT Value FROM plugin_lantero_habitat_properties WHERE Name = 'P4ARPCUserAccount'"))
        f.Close()
    End Sub

    <Fact>
    Public Sub SetFormStoresAccessCodeAndAllowedOrigin()
        Dim h = Host()
        Dim f As New StalledAgent_SetForm(h)
        f.Show()
        ' The quote checks that the access code is stored exactly as typed.
        f.Controls.Find("tbox_AccessCode", True)(0).Text = "code'1"
        f.Controls.Find("tbox_AllowedOrigin", True)(0).Text = "https://sc.example"
        CType(f.Controls.Find("btn_Save", True)(0), Button).PerformClick()
        f.Close()
        Assert.Equal("code'1", h.GetSQL("SELECT Value FROM plugin_lantero_habitat_properties WHERE Name = 'ScreenConnectRMM+AccessCode'"))
        Assert.Equal("https://sc.example", h.GetSQL("SELECT Value FROM plugin_lantero_habitat_properties WHERE Name = 'ScreenConnectRMM+AllowedOrigin'"))
        ' LIKE removes both stored settings and any other ScreenConnectRMM+ row, leaving the
        ' access code unset for other tests.
        h.SetSQL("DELETE FROM plugin_lantero_habitat_properties WHERE Name LIKE 'ScreenConnectRMM+%'")
    End Sub
End Class
