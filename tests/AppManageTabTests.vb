' The Applications Manager and Registry Search client tabs, through their tab classes. IDs 1110-1119.
Public Class AppManageTabTests
    ''' <summary>
    ''' xUnit builds a new instance for each Fact, so the seed statements in the constructor run on
    ''' this host before every test.
    ''' </summary>
    Private ReadOnly h As ControlCenterHost = Host()

    Public Sub New()
        ' The seed can run repeatedly. REPLACE INTO rewrites rows by key, the update log for 1111
        ' is deleted and then added again, and the package and script rows are inserted only when
        ' missing, so each stays a single row for the lookups below. Only 1111 is a Windows
        ' computer with a current LastContact: 1112 was last seen a day ago and 1113 runs Linux.
        h.SetSQL("REPLACE INTO clients (ClientID, Name) VALUES (1110, 'Apps Client'); REPLACE INTO locations (LocationID, ClientID, Name) VALUES (1110, 1110, 'Apps Office');
            REPLACE INTO computers (ComputerID, ClientID, LocationID, Name, OS, LastContact) VALUES (1111, 1110, 1110, 'APP-WS1', 'Microsoft Windows 10 Pro x64', NOW()),
             (1112, 1110, 1110, 'APP-WS2', 'Microsoft Windows 10 Pro x64', NOW() - INTERVAL 1 DAY), (1113, 1110, 1110, 'app-lnx', 'Ubuntu 22.04 Linux', NOW());
            REPLACE INTO plugin_lantero_habitat_app_manage_agent_apps (ComputerID, AppName, Version, Status) VALUES (1111, '7-Zip', '23.01', 'Installed'), (1111, 'Notepad++', '8.6', 'Update pending'), (1112, 'Firefox', '124.0', 'Installed');
            REPLACE INTO plugin_lantero_habitat_app_manage_enable (ComputerID, AppName, Enabled) VALUES (1111, '7-Zip', 1);
            DELETE FROM plugin_lantero_habitat_app_manage_update_log WHERE AgentID = 1111; INSERT INTO plugin_lantero_habitat_app_manage_update_log (AgentID, AppName, Message) VALUES (1111, '7-Zip', 'Updated 7-Zip to 23.01');
            INSERT INTO plugin_lantero_habitat_app_manage_assoc (RepoName, Active) SELECT 'posh10 7-Zip', 1 FROM DUAL WHERE NOT EXISTS (SELECT 1 FROM plugin_lantero_habitat_app_manage_assoc WHERE RepoName = 'posh10 7-Zip');
            INSERT INTO lt_scripts (ScriptName) SELECT 'Habitat Application Manager Service' FROM DUAL WHERE NOT EXISTS (SELECT 1 FROM lt_scripts WHERE ScriptName = 'Habitat Application Manager Service');")
    End Sub

    ''' <summary>
    ''' Builds the Applications Manager tab for client 1110 and returns the first control ClientInit
    ''' placed in the container it returns.
    ''' </summary>
    Private Function AppView() As Control
        Dim tabs As New clsTabs_AppManage()
        tabs.Initialize(h)
        Return tabs.ClientInit(1110).Controls(0)
    End Function

    ''' <summary>
    ''' Single throws unless exactly one form of type T is open, so each test disposes a dialog
    ''' before another of the same type opens.
    ''' </summary>
    Private Function OpenForm(Of T As Form)() As T
        Return Application.OpenForms.OfType(Of T)().Single()
    End Function

    <Fact>
    Public Sub AppManageTabListsTheClientsComputersAndTheirApps()
        Dim view = AppView()
        Using Shown(view)
            ' All three computers of the client are listed, including the Linux one and the one
            ' last seen a day ago.
            Assert.Equal(3, Find(Of DataGridView)(view, "dgv_Computers").Rows.Count)
            Dim apps = Find(Of DataGridView)(view, "dgv_Apps")
            Assert.Equal(3, apps.Rows.Count)
            Dim zip = RowWith(apps, 2, "7-Zip")
            ' Column 5 shows the enable flag. 7-Zip on 1111 has an enable row with Enabled 1, so
            ' the cell reads True.
            Assert.Equal({"APP-WS1", "23.01", "Installed", "True"}, {apps(1, zip).Value, apps(3, zip).Value, apps(4, zip).Value, apps(5, zip).Value.ToString()})
            ' Notepad++ has no enable row, and its cell is expected to hold False rather than
            ' nothing.
            Assert.False(apps(5, RowWith(apps, 2, "Notepad++")).Value)
        End Using
    End Sub

    <Fact>
    Public Sub InstallPackageSchedulesTheChosenPackageFromTheCache()
        ' Clears earlier schedules so that the single-value GetSQL at the end reads only the row
        ' this test adds.
        h.SetSQL("DELETE FROM scheduledscripts WHERE ComputerID = 1111")
        Dim packageID = h.GetSQL("SELECT ID FROM plugin_lantero_habitat_app_manage_assoc WHERE RepoName = 'posh10 7-Zip'")
        Dim view = AppView()
        Using Shown(view)
            Dim computers = Find(Of DataGridView)(view, "dgv_Computers")
            RightClick(computers, RowWith(computers, 2, "APP-WS1"), 2).Items("ComputerItem_Install").PerformClick()
            Using dialog = OpenForm(Of AppManageSelectRepoPackage)()
                ' Processes pending window messages so the dialog finishes showing before its
                ' controls are checked.
                Application.DoEvents()
                Assert.False(Find(Of Label)(dialog, "lbl_Message").Visible)
                Dim list = Find(Of ListBox)(dialog, "lbox_Applications")
                ' The list is keyed by the package's ID in the assoc table, the same number the
                ' schedule must carry.
                list.SelectedValue = CInt(packageID)
                Find(Of Button)(dialog, "btn_Execute").PerformClick()
            End Using
        End Using
        ' The package ID appears twice. For example, ID 5 must give
        ' MYCMD=INSTALLFROMCACHE|PACKAGE=5|APPID=5|.
        Assert.Equal(String.Format("MYCMD=INSTALLFROMCACHE|PACKAGE={0}|APPID={0}|", packageID),
                     h.GetSQL("SELECT Parameters FROM scheduledscripts WHERE ComputerID = 1111 AND ScriptID = (SELECT ScriptID FROM lt_scripts WHERE ScriptName = 'Habitat Application Manager Service' LIMIT 1)"))
    End Sub

    <Fact>
    Public Sub UpdateLogShowsTheStoredMessageOrSaysThereIsNone()
        Dim view = AppView()
        Using Shown(view)
            Dim apps = Find(Of DataGridView)(view, "dgv_Apps")
            For Each app In {"7-Zip", "Notepad++"}
                RightClick(apps, RowWith(apps, 2, app), 2).Items("AppItem_Log").PerformClick()
                Using log = OpenForm(Of AppManageUpdateLogViewer)()
                    Dim text = Find(Of RichTextBox)(log, "tbox_Message").Text
                    ' Only 7-Zip has a seeded log row, so Notepad++ is expected to get the no-data
                    ' text.
                    Assert.StartsWith(If(app = "7-Zip", "Updated 7-Zip to 23.01", "No log data"), text)
                End Using
            Next
        End Using
    End Sub

    <Fact>
    Public Sub RegistrySearchAsksEachOnlineWindowsComputerAndShowsItsAnswer()
        StartAgent()
        h.SetSQL("DELETE FROM commands WHERE ComputerID IN (1111, 1112, 1113)")
        Dim tabs As New clsTabs_WindowsRegistrySearch()
        tabs.Initialize(h)
        Dim view = tabs.ClientInit(1110).Controls(0)
        Using Shown(view)
            Find(Of TextBox)(view, "tbox_Key").Text = "HKLM\SOFTWARE\posh10"
            Find(Of TextBox)(view, "tbox_Value").Text = "Version"
            Find(Of Button)(view, "btn_Search").PerformClick()
            ' Only 1111 receives a command, because 1112 is a day stale and 1113 is not Windows;
            ' GROUP_CONCAT would join extra pairs if more computers were asked.
            Assert.Equal("1111|cmd!!! /C reg query ""HKLM\SOFTWARE\posh10"" /v ""Version""", h.GetSQL("SELECT GROUP_CONCAT(ComputerID, '|', Parameters) FROM commands WHERE ComputerID IN (1111, 1112, 1113)"))
            Dim grid = Find(Of DataGridView)(view, "dgv_Results")
            Assert.Equal(1, grid.Rows.Count)
            Assert.Equal("APP-WS1", grid(1, 0).Value)
            ' Waits up to 30 for the grid cell to match the Output stored on the command row, and
            ' reports the cell value if it never does.
            Assert.True(WaitFor(Function() CStr(grid(2, 0).Value) = h.GetSQL("SELECT Output FROM commands WHERE ComputerID = 1111"), 30), CStr(grid(2, 0).Value))
            Assert.Contains("reg", CStr(grid(2, 0).Value))
        End Using
    End Sub

    <Fact>
    Public Sub ClosingRegistrySearchBeforeTheAnswersLeavesTheProgramRunning()
        Dim tabs As New clsTabs_WindowsRegistrySearch()
        tabs.Initialize(h)
        Dim view = tabs.ClientInit(1110).Controls(0)
        ' The search is started inside Shown, so the view is closed as soon as the click returns,
        ' before computer 1111 can answer.
        AnswerAfterClose(1111, Sub()
                                   Using Shown(view)
                                       Find(Of TextBox)(view, "tbox_Key").Text = "HKLM\SOFTWARE\posh10"
                                       Find(Of Button)(view, "btn_Search").PerformClick()
                                   End Using
                               End Sub)
    End Sub
End Class
