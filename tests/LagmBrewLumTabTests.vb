' Local Admin Group Monitor, Brew, LUM and NETScan tab classes, called as the host calls them (IDs 1300-1399).
Public Class LagmBrewLumTabTests
    Shared Sub New()
        ' The shared constructor runs once for the class; client 1301 gets a Windows, a Mac
        ' (Darwin) and a Linux computer, and client 1302 gets one Windows computer.
        Host().SetSQL("REPLACE INTO clients (ClientID, Name) VALUES (1301, 'LAGM One'), (1302, 'LAGM Two');
            REPLACE INTO locations (LocationID, ClientID, Name) VALUES (1301, 1301, 'L1'), (1302, 1302, 'L2');
            REPLACE INTO computers (ComputerID, ClientID, LocationID, Name, OS) VALUES
             (1301, 1301, 1301, 'WS-1301', 'Microsoft Windows 10 Pro x64'), (1302, 1302, 1302, 'WS-1302', 'Microsoft Windows 10 Pro x64'),
             (1303, 1301, 1301, 'mac-1303', 'Mac OS X 14.4 (Darwin 23.4.0)'), (1304, 1301, 1301, 'lnx-1304', 'Ubuntu 22.04.4 LTS Linux 5.15.0');")
    End Sub

    ' Puts the page on a screen's TabControl as the host does and selects it, so the view loads.
    Private Shared Function Grid(page As TabPage, name As String) As DataGridView
        Dim f As New Form With {.Width = 1000, .Height = 700}
        Dim tabs As New TabControl With {.Dock = DockStyle.Fill}
        f.Controls.Add(tabs)
        tabs.TabPages.Add(page)
        f.Show()
        ' DoEvents processes pending messages so the view's load has run before the grid is looked
        ' up; Find throws if the name is absent.
        Application.DoEvents()
        Return DirectCast(page.Controls.Find(name, True)(0), DataGridView)
    End Function

    Private Shared Function Tabs(Of T As {ITabs, New})() As T
        ' The New constraint lets the helper create any tab class, and Initialize with the host
        ' comes before ClientInit or ComputerInit.
        Dim tab As New T()
        tab.Initialize(Host())
        Return tab
    End Function

    <Fact>
    Public Sub LagmSwitchRoundTripsThroughTheClientTab()
        Dim page = Tabs(Of clsTabs_LAGM)().ClientInit(1301)
        ' Grid is called only to show the page so that it loads; its return value is not used.
        Grid(page, "dgv_Users")
        Dim box = DirectCast(page.Controls.Find("cbox_MasterSwitch", True)(0), CheckBox)
        ' The switch starts off, and the test ends by clearing it, so a rerun starts from the same
        ' state.
        Assert.False(box.Checked)
        box.Checked = True
        ' Checking the box writes MasterSwitch at once, with no save step.
        Assert.Equal("1", Host().GetSQL("SELECT MasterSwitch FROM plugin_lantero_habitat_lagm_config WHERE ClientID = 1301"))
        ' A new tab instance reads the saved switch back from the database.
        Dim again = Tabs(Of clsTabs_LAGM)().ClientInit(1301)
        Grid(again, "dgv_Users")
        Dim box2 = DirectCast(again.Controls.Find("cbox_MasterSwitch", True)(0), CheckBox)
        Assert.True(box2.Checked)
        box2.Checked = False
        Assert.Equal("0", Host().GetSQL("SELECT MasterSwitch FROM plugin_lantero_habitat_lagm_config WHERE ClientID = 1301"))
    End Sub

    <Fact>
    Public Sub LagmGridsListOnlyTheClientsComputers()
        ' The lagm rows for both computers are cleared and seeded again; the rows for 1302 belong
        ' to the other client and must not appear.
        Host().SetSQL("DELETE FROM plugin_lantero_habitat_lagm_users WHERE ComputerID IN (1301, 1302);
            DELETE FROM plugin_lantero_habitat_lagm_monitor WHERE ComputerID IN (1301, 1302);
            DELETE FROM plugin_lantero_habitat_lagm_alerts WHERE ComputerID IN (1301, 1302);
            INSERT INTO plugin_lantero_habitat_lagm_users (ComputerID, Name, Status, LastUpdate) VALUES (1301, 'WS-1301\\Administrator', 'Allowed', NOW()), (1302, 'OTHER\\admin', 'Allowed', NOW());
            INSERT INTO plugin_lantero_habitat_lagm_monitor (ComputerID, Name, Status, LastUpdate) VALUES (1301, 'CORP\\helpdesk', 'Added', NOW());
            INSERT INTO plugin_lantero_habitat_lagm_alerts (ComputerID, Name, Message) VALUES (1301, 'CORP\\helpdesk', 'New member in Administrators'), (1302, 'x', 'other client');")
        Dim page = Tabs(Of clsTabs_LAGM)().ClientInit(1301)
        Dim users = Grid(page, "dgv_Users")
        Assert.Equal(1, users.Rows.Count)
        ' Column 0 holds the computer name and column 1 the account.
        Assert.Equal("WS-1301", users(0, 0).Value)
        Assert.Equal("WS-1301\Administrator", users(1, 0).Value)
        Dim monitor = DirectCast(page.Controls.Find("dgv_Monitor", True)(0), DataGridView)
        Assert.Equal("CORP\helpdesk", monitor(1, 0).Value)
        Dim alerts = DirectCast(page.Controls.Find("dgv_Alerts", True)(0), DataGridView)
        Assert.Equal(1, alerts.Rows.Count)
        ' Column 2 of the alerts grid holds the message; the other client's alert is left out.
        Assert.Equal("New member in Administrators", alerts(2, 0).Value)
    End Sub

    <Fact>
    Public Sub BrewTabShowsOnlyOnDarwinWithItsPackagesAndTaps()
        ' The Mac computer gets a Brew status with version 4.2.17, two packages and one tap.
        Host().SetSQL("DELETE FROM plugin_lantero_habitat_brew_status WHERE ComputerID = 1303; DELETE FROM plugin_lantero_habitat_brew_packages WHERE ComputerID = 1303; DELETE FROM plugin_lantero_habitat_brew_taps WHERE ComputerID = 1303;
            INSERT INTO plugin_lantero_habitat_brew_status (ComputerID, Status, Version, LastUpdate) VALUES (1303, 'Installed', '4.2.17', NOW());
            INSERT INTO plugin_lantero_habitat_brew_packages (ComputerID, Name, Version) VALUES (1303, 'wget', '1.24.5'), (1303, 'git', '2.44.0');
            INSERT INTO plugin_lantero_habitat_brew_taps (ComputerID, Name) VALUES (1303, 'homebrew/cask');")
        Dim brew = Tabs(Of clsTabs_Brew)()
        ' The Linux computer gets no Brew tab.
        Assert.Null(brew.ComputerInit(1304))
        Dim page = brew.ComputerInit(1303)
        Dim packages = Grid(page, "dgv_Packages")
        Assert.Equal(2, packages.Rows.Count)
        ' git is listed first although wget was inserted first.
        Assert.Equal("git", packages(0, 0).Value)
        Assert.Equal("homebrew/cask", DirectCast(page.Controls.Find("dgv_Taps", True)(0), DataGridView)(0, 0).Value)
        ' The status label includes the stored Brew version.
        Assert.Contains("4.2.17", page.Controls.Find("lbl_Status", True)(0).Text)
    End Sub

    <Fact>
    Public Sub LumTabShowsOnlyOnLinuxWithItsPackages()
        ' The Linux computer has packages but no status row.
        Host().SetSQL("DELETE FROM plugin_lantero_habitat_lum_status WHERE ComputerID = 1304; DELETE FROM plugin_lantero_habitat_lum_packages WHERE ComputerID = 1304;
            INSERT INTO plugin_lantero_habitat_lum_packages (ComputerID, Name, Version, Status) VALUES (1304, 'openssl', '3.0.2', 'Upgradable');")
        Dim lum = Tabs(Of clsTabs_LUM)()
        ' The Mac computer gets no LUM tab.
        Assert.Null(lum.ComputerInit(1303))
        Dim page = lum.ComputerInit(1304)
        Dim packages = Grid(page, "dgv_Packages")
        Assert.Equal("openssl", packages(0, 0).Value)
        Assert.Equal("Upgradable", packages(2, 0).Value)
        ' With no status row, the label shows this fallback text.
        Assert.Equal("No update status reported yet.", page.Controls.Find("lbl_Status", True)(0).Text)
    End Sub

    <Fact>
    Public Sub NetScanClassReturnsNoTab()
        ' No tab comes back even for a Windows computer of a known client.
        Assert.Null(Tabs(Of clsTabs_NETScanAgentConsole)().ComputerInit(1301))
    End Sub
End Class
