' PatchMatic client tab. IDs 1431-1449.
Public Class PatchMaticTabTests
    Private Function OpenTab(clientID As Integer, ByRef f As Form) As Control
        Dim tabs As New clsTab_PatchMatic()
        tabs.Initialize(Host())
        Dim tab = tabs.ClientInit(clientID)
        Dim tc As New TabControl()
        tc.TabPages.Add(tab)
        f = Shown(tc)
        ' The page's first control is the PatchMatic view that the tests search; the form goes
        ' back through f so the test can close it.
        Return tab.Controls(0)
    End Function

    <Fact>
    Public Sub LoadsStatusConfigsAndTheKBLibrary()
        Dim h = Host()
        ' PM-WS01 has a status row and PM-LNX has none; a KB and one schedule for day 3 at hour 14
        ' are stored for the client.
        h.SetSQL("REPLACE INTO clients (ClientID, Name) VALUES (1431, 'Patch Client'); REPLACE INTO locations (LocationID, ClientID, Name) VALUES (1431, 1431, 'Patch Office');
            REPLACE INTO computers (ComputerID, ClientID, LocationID, Name, OS) VALUES (1431, 1431, 1431, 'PM-WS01', 'Microsoft Windows 10 Pro'), (1432, 1431, 1431, 'PM-LNX', 'Ubuntu Linux');
            REPLACE INTO plugin_p4a_habitat_patchmatic_status (ComputerID, Status, StatusDesc, StatusDate, Enabled) VALUES (1431, 'Success', 'KB1431 installed', NOW(), 1);
            REPLACE INTO plugin_p4a_habitat_patchmatic_kb (KBID, `DESC`, OSVERSION) VALUES ('KB1431', 'Cumulative fix', 'Windows 10');
            REPLACE INTO plugin_p4a_habitat_patchmatic_client_config (ClientID, LocationID, KBID, OSVersion, ScheduleDay, ScheduleHour, Enabled) VALUES (1431, 1431, 'KB1431', 'Windows 10', 3, 14, 1);")
        Dim f As Form = Nothing
        Dim view = OpenTab(1431, f)
        Dim status = CType(view.Controls.Find("dgv_Status", True)(0), DataGridView)
        ' One row: PM-LNX, which has no status row, does not appear.
        Assert.Equal(1, status.Rows.Count)
        ' Column 2 holds the computer name, column 5 the description and column 7 the enabled
        ' flag.
        Assert.Equal("PM-WS01", status(2, 0).Value)
        Assert.Equal("KB1431 installed", status(5, 0).Value)
        Assert.True(CBool(status(7, 0).Value))
        Dim configs = CType(view.Controls.Find("dgv_Configs", True)(0), DataGridView)
        Assert.Equal("Cumulative fix", configs(2, 0).Value)
        ' The stored day 3 and hour 14 show as "14:00 on Wednesday"; with day 2 and hour 9 below
        ' showing "9:00 on Tuesday", day 0 falls on Sunday.
        Assert.Equal("14:00 on Wednesday", configs(5, 0).Value)
        Dim kb = CType(view.Controls.Find("cbox_KB", True)(0), ComboBox)
        ' The KB items are key-value pairs whose value joins KBID, OS version and description with
        ' "<=>".
        Assert.Contains(kb.Items.Cast(Of KeyValuePair(Of String, String))(), Function(i) i.Value = "KB1431<=>Windows 10<=>Cumulative fix")
        f.Close()
    End Sub

    <Fact>
    Public Sub EnableSavesTheChosenKBSchedule()
        Dim h = Host()
        ' Client 1441 has no computers and no configurations, only one KB for Windows 11.
        h.SetSQL("REPLACE INTO clients (ClientID, Name) VALUES (1441, 'Patch Client 2'); REPLACE INTO locations (LocationID, ClientID, Name) VALUES (1441, 1441, 'Patch Annex');
            REPLACE INTO plugin_p4a_habitat_patchmatic_kb (KBID, `DESC`, OSVERSION) VALUES ('KB1441', 'Security fix', 'Windows 11');")
        Dim f As Form = Nothing
        Dim view = OpenTab(1441, f)
        ' The schedule box sits on the "Configure" page: a user opens it first.
        CType(view.Controls.Find("TabControl1", True)(0), TabControl).SelectedIndex = 1
        Application.DoEvents()
        Dim kb = CType(view.Controls.Find("cbox_KB", True)(0), ComboBox)
        ' The KB is chosen by the value prefix, so the OS version and description come from the KB
        ' row.
        kb.SelectedItem = kb.Items.Cast(Of KeyValuePair(Of String, String))().First(Function(i) i.Value.StartsWith("KB1441<=>"))
        ' Day index 2 and hour index 9 are stored as ScheduleDay 2 and ScheduleHour 9, so the
        ' index is the stored value.
        CType(view.Controls.Find("cbox_DOW", True)(0), ComboBox).SelectedIndex = 2
        CType(view.Controls.Find("cbox_HOD", True)(0), ComboBox).SelectedIndex = 9
        CType(view.Controls.Find("btn_Enable", True)(0), Button).PerformClick()
        Dim ds = h.GetDataSet("SELECT LocationID, OSVersion, ScheduleDay, ScheduleHour, Enabled FROM plugin_p4a_habitat_patchmatic_client_config WHERE ClientID = 1441 AND KBID = 'KB1441'")
        Assert.Equal(1, ds.Tables(0).Rows.Count)
        ' The new row takes the client's location, 1441, and the KB's OS version, and is enabled.
        Assert.Equal({"1441", "Windows 11", "2", "9", "1"}, ds.Tables(0).Rows(0).ItemArray.Select(Function(v) v.ToString()).ToArray())
        ' The configs grid reloads after Enable and shows the new schedule.
        Assert.Equal("9:00 on Tuesday", CType(view.Controls.Find("dgv_Configs", True)(0), DataGridView)(5, 0).Value)
        f.Close()
    End Sub

    <Fact>
    Public Sub MenusActOnTheRightClickedRow()
        Dim h = Host()
        ' Two computers are enabled, and two configurations share KB1446 but differ in OS version.
        h.SetSQL("REPLACE INTO clients (ClientID, Name) VALUES (1446, 'Patch Client 3'), (1447, 'Patch Client Empty'); REPLACE INTO locations (LocationID, ClientID, Name) VALUES (1446, 1446, 'Patch Lab'), (1447, 1447, 'Empty Office');
            REPLACE INTO computers (ComputerID, ClientID, LocationID, Name, OS) VALUES (1446, 1446, 1446, 'PM-A', 'Microsoft Windows 10 Pro'), (1448, 1446, 1446, 'PM-B', 'Microsoft Windows 10 Pro');
            REPLACE INTO plugin_p4a_habitat_patchmatic_status (ComputerID, Status, Enabled) VALUES (1446, 'Success', 1), (1448, 'Success', 1);
            REPLACE INTO plugin_p4a_habitat_patchmatic_kb (KBID, `DESC`, OSVERSION) VALUES ('KB1446', 'Stack fix', 'Windows 10'), ('KB1446', 'Stack fix', 'Windows 11');
            REPLACE INTO plugin_p4a_habitat_patchmatic_client_config (ClientID, LocationID, KBID, OSVersion, ScheduleDay, ScheduleHour, Enabled) VALUES (1446, 1446, 'KB1446', 'Windows 10', 3, 14, 1), (1446, 1446, 'KB1446', 'Windows 11', 3, 14, 1);")
        Dim f As Form = Nothing
        Dim view = OpenTab(1446, f)
        ' Row 0 is selected; the user right-clicks row 1 and picks the action.
        Dim status = CType(view.Controls.Find("dgv_Status", True)(0), DataGridView)
        ' This is the computer in the selected row 0, which the action must not touch.
        Dim other = status(0, 0).Value
        RightClick(status, 1, 2).Items("StatusItem_Enable").PerformClick()
        Assert.Equal("1", h.GetSQL($"SELECT Enabled FROM plugin_p4a_habitat_patchmatic_status WHERE ComputerID = {other}"))
        ' Only the right-clicked row's computer changes, from 1 to 0, so the action follows the
        ' clicked row and not the selection.
        Assert.Equal("0", h.GetSQL("SELECT Enabled FROM plugin_p4a_habitat_patchmatic_status WHERE ComputerID IN (1446, 1448) AND ComputerID <> " & other))
        Dim configs = CType(view.Controls.Find("dgv_Configs", True)(0), DataGridView)
        ' Column 4 holds the OS version of row 0, the row that has to survive the delete.
        Dim kept = configs(4, 0).Value
        RightClick(configs, 1, 2).Items("ConfigMenu_Delete").PerformClick()
        ' Only row 0's configuration remains for the client.
        Assert.Equal(kept, h.GetSQL("SELECT GROUP_CONCAT(OSVersion) FROM plugin_p4a_habitat_patchmatic_client_config WHERE ClientID = 1446"))
        f.Close()
        ' A client with no computers: Scan, from the column header's menu, has no row to act on.
        view = OpenTab(1447, f)
        ' Row index -1 is the column header, and Scan must not throw when the grid has no rows.
        RightClick(CType(view.Controls.Find("dgv_Status", True)(0), DataGridView), -1, 2).Items("StatusItem_Scan").PerformClick()
        f.Close()
    End Sub
End Class
