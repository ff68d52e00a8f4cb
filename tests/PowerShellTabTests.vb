' The PowerShell client and computer tabs, through clsTabs_PowerShell as the host calls it. IDs 1010-1019.

Public Class PowerShellTabTests
    ''' <summary>
    ''' xUnit builds a new instance of the class for each test, so this field is created for each
    ''' test; every query the tests check goes through this host.
    ''' </summary>
    Private ReadOnly h As ControlCenterHost = Host()
    Private ReadOnly tabs As New clsTabs_PowerShell()

    ''' <summary>
    ''' Runs before every test: it seeds client 1010 with workstation 1011, online with PowerShell
    ''' and .NET version rows, and server 1012, last seen a day ago with no version rows. REPLACE
    ''' and the NOT EXISTS insert keep reruns from adding duplicates. The maintenance script row
    ''' must exist so Scan Now can find its ScriptID.
    ''' </summary>
    Public Sub New()
        tabs.Initialize(h)
        h.SetSQL("REPLACE INTO clients (ClientID, Name) VALUES (1010, 'PoSh Client'); REPLACE INTO locations (LocationID, ClientID, Name) VALUES (1010, 1010, 'PoSh Office');
            REPLACE INTO computers (ComputerID, ClientID, LocationID, Name, OS, LastContact) VALUES (1011, 1010, 1010, 'POSH-WS1', 'Microsoft Windows 10 Pro x64', NOW()), (1012, 1010, 1010, 'POSH-SRV', 'Microsoft Windows Server 2019 Standard', NOW() - INTERVAL 1 DAY);
            REPLACE INTO plugin_lantero_habitat_powershell_versions (ComputerID, Major, Minor, Build, Revision, LastUpdate) VALUES (1011, '5', '1', '19041', '1', NOW());
            REPLACE INTO plugin_lantero_habitat_powershell_dotnet_versions (ComputerID, NetName, Version, LastUpdate) VALUES (1011, '.NET Framework 4.8 (4.8.04084)', '4.8.04084', NOW());
            INSERT INTO lt_scripts (ScriptName) SELECT 'Habitat PoSh Maintenance' FROM DUAL WHERE NOT EXISTS (SELECT 1 FROM lt_scripts WHERE ScriptName = 'Habitat PoSh Maintenance');")
    End Sub

    <Fact>
    Public Sub ClientTabListsVersionsAndItsSwitchesRoundTripThroughTheConfig()
        Try
            ' Set before the tab opens, so chk_ServerDotNet must show the loaded value, and the
            ' save later shows that switches left untouched in the UI are kept.
            h.SetSQL("UPDATE plugin_lantero_habitat_powershell_config SET ServerDotNet = 'True' WHERE ID = 0")
            Dim view = tabs.ClientInit(1010).Controls(0)
            Using Shown(view)
                Dim grid = Find(Of DataGridView)(view, "dgv_Versions")
                ' Column 2 holds the computer name, column 4 the PowerShell major version and
                ' column 5 the .NET name; the server without version rows shows an empty string.
                Dim ws = RowWith(grid, 2, "POSH-WS1")
                Assert.Equal("5", grid(4, ws).Value)
                Assert.Equal(".NET Framework 4.8 (4.8.04084)", grid(5, ws).Value)
                Assert.Equal("", grid(4, RowWith(grid, 2, "POSH-SRV")).Value)
                Assert.True(Find(Of CheckBox)(view, "chk_ServerDotNet").Checked)
                Assert.False(Find(Of CheckBox)(view, "chk_WorkstationPoSh").Checked)
                ShowPage(view, 1)
                Find(Of CheckBox)(view, "chk_WorkstationPoSh").Checked = True
                Find(Of Button)(view, "btn_SaveConfig").PerformClick()
            End Using
            ' The order is WorkstationPoSh, WorkstationDotNet, ServerPoSh, ServerDotNet. The first
            ' True comes from the checkbox ticked above and the last from the UPDATE at the start,
            ' so the save writes all four switches from the form.
            Assert.Equal("True|False|False|True", h.GetSQL("SELECT CONCAT_WS('|', WorkstationPoSh, WorkstationDotNet, ServerPoSh, ServerDotNet) FROM plugin_lantero_habitat_powershell_config WHERE ID = 0"))
        Finally
            ' Resets every switch to 'False' even when an assert fails, so other tests reading
            ' this config row start with all switches off.
            h.SetSQL("UPDATE plugin_lantero_habitat_powershell_config SET WorkstationPoSh = 'False', WorkstationDotNet = 'False', ServerPoSh = 'False', ServerDotNet = 'False' WHERE ID = 0")
        End Try
    End Sub

    <Fact>
    Public Sub CommandAddedOnTheClientTabRunsOnTheComputerTab()
        StartAgent()
        ' The doubled quote escapes the name's apostrophe in SQL; removing an earlier run's row
        ' lets the lookups below match exactly one command.
        h.SetSQL("DELETE FROM plugin_lantero_habitat_powershell_cmds WHERE Name = 'posh10''s echo'")
        Dim client = tabs.ClientInit(1010).Controls(0)
        Using Shown(client)
            ShowPage(client, 2)
            Find(Of ComboBox)(client, "cbox_Type").Text = "Command"
            Find(Of TextBox)(client, "tbox_Name").Text = "posh10's echo"
            Find(Of TextBox)(client, "tbox_CMD").Text = "Write-Output 'posh10 ok'"
            Find(Of Button)(client, "btn_Add").PerformClick()
        End Using
        ' The command text is stored Base64-encoded rather than as typed, so the query compares
        ' against the helper's encoding of the same text.
        Assert.Equal(Base64("Write-Output 'posh10 ok'"), h.GetSQL("SELECT CMD FROM plugin_lantero_habitat_powershell_cmds WHERE Name = 'posh10''s echo'"))

        Dim agent = tabs.ComputerInit(1011).Controls(0)
        Using Shown(agent)
            Dim commands = Find(Of ComboBox)(agent, "cbox_Command")
            commands.SelectedIndex = commands.FindStringExact("posh10's echo")
            Find(Of Button)(agent, "btn_Run").PerformClick()
            Dim output = Find(Of TextBox)(agent, "tbox_Output")
            ' Output appears only after the agent runs the command, so the test polls; the text
            ' box contents become the failure message if the wait runs out.
            Assert.True(WaitFor(Function() output.Text.Contains("posh10 ok"), 90), output.Text)
        End Using
    End Sub

    <Fact>
    Public Sub ClosingTheComputerScreenWhileTheCommandRunsLeavesTheProgramRunning()
        h.SetSQL("REPLACE INTO plugin_lantero_habitat_powershell_cmds (ID, `Name`, CMD) VALUES (1010, 'posh10 date', 'R2V0LURhdGU=')")
        Dim agent = tabs.ComputerInit(1011).Controls(0)
        ' Inside the callback the computer screen is shown and the command is run. The test then
        ' waits until a commands row for 1011 has Status below 3 before the Using block disposes
        ' the screen, so the screen closes while that command is pending.
        AnswerAfterClose(1011, Sub()
                                   Using Shown(agent)
                                       Dim commands = Find(Of ComboBox)(agent, "cbox_Command")
                                       commands.SelectedIndex = commands.FindStringExact("posh10 date")
                                       Find(Of Button)(agent, "btn_Run").PerformClick()
                                       WaitFor(Function() h.GetSQL("SELECT COUNT(*) FROM commands WHERE Status < 3 AND ComputerID = 1011") <> "0", 10)
                                   End Using
                               End Sub)
    End Sub

    <Fact>
    Public Sub ComputerTabListsItsVersionsAndScanNowSchedulesTheMaintenanceScript()
        ' Clears older schedules so the count below sees only the one Scan Now adds.
        h.SetSQL("DELETE FROM scheduledscripts WHERE ComputerID = 1011")
        Dim view = tabs.ComputerInit(1011).Controls(0)
        Using Shown(view)
            Dim grid = Find(Of DataGridView)(view, "dgv_Versions")
            ' The computer tab joins Major, Minor, Build and Revision with dots: '5', '1',
            ' '19041', '1' becomes 5.1.19041.1.
            Assert.Equal("5.1.19041.1", grid(1, RowWith(grid, 0, "PowerShell")).Value)
            Assert.Equal("4.8.04084", grid(1, RowWith(grid, 0, ".NET Framework 4.8 (4.8.04084)")).Value)
            Find(Of Button)(view, "btn_ScanNow").PerformClick()
        End Using
        Assert.Equal("1", h.GetSQL("SELECT COUNT(*) FROM scheduledscripts WHERE ComputerID = 1011 AND Parameters = 'MYCMD=SCANNOW|' AND ScriptID = (SELECT ScriptID FROM lt_scripts WHERE ScriptName = 'Habitat PoSh Maintenance' LIMIT 1)"))
    End Sub

    <Fact>
    Public Sub ScriptsGoToTheScriptTableAndTheMenuDeletesThem()
        h.SetSQL("DELETE FROM plugin_p4a_habitat_powershell_scripts WHERE Name = 'posh10 script'")
        Dim view = tabs.ClientInit(1010).Controls(0)
        Using Shown(view)
            ShowPage(view, 2)
            Find(Of ComboBox)(view, "cbox_Type").Text = "Script"
            Find(Of TextBox)(view, "tbox_Name").Text = "posh10 script"
            Find(Of TextBox)(view, "tbox_CMD").Text = "Get-Date"
            Find(Of Button)(view, "btn_Add").PerformClick()
            Assert.Equal("R2V0LURhdGU=", h.GetSQL("SELECT CMD FROM plugin_p4a_habitat_powershell_scripts WHERE Name = 'posh10 script'"))
            Dim grid = Find(Of DataGridView)(view, "dgv_Saved")
            RightClick(grid, RowWith(grid, 1, "posh10 script"), 1).Items("SavedItem_Delete").PerformClick()
        End Using
        ' -9999 is what GetSQL returns when no row matches, so the context menu's delete removed
        ' the script row.
        Assert.Equal("-9999", h.GetSQL("SELECT CMD FROM plugin_p4a_habitat_powershell_scripts WHERE Name = 'posh10 script'"))
    End Sub
End Class
