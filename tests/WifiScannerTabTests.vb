' WiFi Scanner location tab, built as clsTabs_WifiScanner.LocationInit builds it. IDs 1451-1469.
Public Class WifiScannerTabTests
    Private Sub AddLocationWithScans(id As Integer)
        ' Client, location and computer are REPLACEd, but device and network rows are INSERTed on
        ' every call, so each location ID is seeded by one test only; the one-row count below
        ' depends on that. String.Format turns {{5G}} into a literal {5G}, and MaxSpeed is left
        ' NULL.
        Host().SetSQL(String.Format("REPLACE INTO clients (ClientID, Name) VALUES ({0}, 'Wifi Client'); REPLACE INTO locations (LocationID, ClientID, Name) VALUES ({0}, {0}, 'Wifi Office');
            REPLACE INTO computers (ComputerID, ClientID, LocationID, Name, OS) VALUES ({0}, {0}, {0}, 'WIFI-{0}', 'Microsoft Windows 10 Pro');
            INSERT INTO plugin_p4a_habitat_wifiscan_devices (LocationID, ComputerID, Device, AdapterCompany, IPAddress, LastStatus) VALUES ({0}, {0}, 'printer-{0}', 'Acme', '10.0.0.9', 'Offline');
            INSERT INTO plugin_p4a_habitat_wifiscan_networks (LocationID, ComputerID, SSID, MacAddress, MaxSpeed, Connected, ChannelFreq, ChannelNumber, Authentication, LastSignal) VALUES ({0}, {0}, 'Guest-{0} {{5G}}', 'aa:bb:cc:dd:ee:ff', NULL, 'Yes', '2.4', '6', 'WPA2', '80');", id))
    End Sub

    <Fact>
    Public Sub ListsTheLocationsDevicesAndNetworks()
        AddLocationWithScans(1451)
        Dim view As New WifiScannerLocationView(1451, Host())
        Dim f = Shown(view)
        Dim devices = CType(view.Controls.Find("dgv_Wifiscans", True)(0), DataGridView)
        Assert.Equal(1, devices.Rows.Count)
        ' The DataGridView indexer takes the column first, then the row: column 0 holds the
        ' computer name and column 1 the device.
        Assert.Equal("WIFI-1451", devices(0, 0).Value)
        Assert.Equal("printer-1451", devices(1, 0).Value)
        Dim networks = CType(view.Controls.Find("dgv_WifiNetworks", True)(0), DataGridView)
        ' Braces in a name and an empty column are shown as they are.
        Assert.Equal("Guest-1451 {5G}", networks(1, 0).Value)
        ' The NULL MaxSpeed shows as an empty string, and on the next line the stored '2.4' gains
        ' its unit.
        Assert.Equal("", networks(3, 0).Value)
        Assert.Equal("2.4 Ghz", networks(5, 0).Value)
        f.Close()
    End Sub

    <Fact>
    Public Sub TheDisableSwitchClearsTheGridsAndIsStoredForTheLocation()
        AddLocationWithScans(1461)
        Dim view As New WifiScannerLocationView(1461, Host())
        Dim f = Shown(view)
        ' Setting Checked raises CheckedChanged at once, so the grids are emptied and the flag
        ' stored before the next line runs, with no message pumping.
        CType(view.Controls.Find("cbox_DisableLocation", True)(0), CheckBox).Checked = True
        Assert.Equal(0, CType(view.Controls.Find("dgv_Wifiscans", True)(0), DataGridView).Rows.Count)
        Assert.Equal(0, CType(view.Controls.Find("dgv_WifiNetworks", True)(0), DataGridView).Rows.Count)
        ' The setting is kept per location, under a name ending in the location ID.
        Assert.Equal("1", Host().GetSQL("SELECT `Value` FROM plugin_p4a_habitat_properties WHERE `Name` = 'WiFiScannerLocationDisabled-1461'"))
        f.Close()
        ' Opened again, the location shows switched off and loads nothing.
        Dim again As New WifiScannerLocationView(1461, Host())
        ' A fresh view for the same location reads the stored flag while it loads.
        f = Shown(again)
        Assert.True(CType(again.Controls.Find("cbox_DisableLocation", True)(0), CheckBox).Checked)
        Assert.Equal(0, CType(again.Controls.Find("dgv_Wifiscans", True)(0), DataGridView).Rows.Count)
        f.Close()
    End Sub
End Class
