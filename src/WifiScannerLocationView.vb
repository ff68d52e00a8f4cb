' A per-location WiFi scanner panel. When the control is shown, it reads an on/off switch for its
' location from a properties table, then either empties both grids or fills them with the stored
' scanned devices and networks for that location. Ticking or clearing the checkbox writes the
' switch back and reloads through the same path. The scan button queues a one-off run of a named
' script on each recently active WiFi-equipped computer at the location. Every query is built by
' formatting LocationID, set once in the constructor, into the SQL text.
Imports System
Imports System.Data
Imports Interfaces
Imports System.ComponentModel
Imports LabTech.Interfaces

Public Class WifiScannerLocationView
    Private myICC As IControlCenter
    Private LocationID As Integer = Nothing
    Dim Interval As String = "1"
    Dim LicenseCount As Integer = Nothing
    Dim LicenseUsed As Integer = Nothing
    Dim LicenseFree As Integer = Nothing
    Dim LicenseDate As String = ""
    Dim IsLicensed As Integer = Nothing
    Dim WeAreExpired As Boolean = False
    Dim HabitatID As String = ""
    Dim SuperAdminID As String = ""
    Dim myICC2 As IControlCenter2
    Dim SquidLicense As Object
    ''' <summary>
    ''' Cached switch value that loadData branches on: only 1 counts as disabled. It is refreshed
    ''' each time the control is shown and each time the checkbox changes.
    ''' </summary>
    Dim LocationDisabled As Integer = 0

    Public Sub New(ByVal ID As Integer, ByVal objClient As IControlCenter)
        ' This call is required by the designer.
        InitializeComponent()
        myICC = objClient
        ' With late binding this is a runtime conversion, so the constructor throws if the client
        ' object does not also implement IControlCenter2.
        myICC2 = objClient
        LocationID = ID
        SquidLicense = New SquidLicense(objClient)
        ' Add any initialization after the InitializeComponent() call.
    End Sub

    ''' <summary>
    ''' A LocationDisabled of 1 means scanning is off, so both grids are emptied instead of queried. Any
    ''' exception here is dropped without a message.
    ''' </summary>
    Private Sub loadData()
        Try
            If LocationDisabled = 1 Then
                ' If the box was unchecked, setting Checked raises CheckedChanged, which rewrites
                ' the '1' row and re-enters loadData once. On that pass the box is already
                ' checked, so no further event fires.
                cbox_DisableLocation.Checked = True
                dgv_Wifiscans.Rows.Clear()
                dgv_WifiNetworks.Rows.Clear()
            Else
                ' Each fill method clears its own grid and reports its own errors, so a failure in
                ' the networks query does not stop the scans grid from loading.
                getWifiNetworks()
                getWifiScans()

            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub WifiScannerLocationView_VisibleChanged(sender As System.Object, e As System.EventArgs) Handles Me.VisibleChanged
        ' Hiding the control also raises VisibleChanged, so only becoming visible triggers the
        ' database read.
        If Not Me.Visible Then Exit Sub
        Try
            ' GetSQL gives "-9999" when the location has no switch row yet, which reads as enabled.
            LocationDisabled = CInt(Val(myICC.GetSQL(String.Format("SELECT `Value` FROM plugin_p4a_habitat_properties WHERE `Name` = 'WiFiScannerLocationDisabled-{0}'", LocationID))))
            loadData()
        Catch ex As Exception
            myICC.LogMessage("Habitat Wifi Scanner failed to load -> " & ex.Message)
        End Try
    End Sub

    Private Sub cbox_DisableLocation_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles cbox_DisableLocation.CheckedChanged
        Try

            If cbox_DisableLocation.Checked Then
                ' The row name embeds the location, so each location has its own switch; location
                ' 42, for example, uses WiFiScannerLocationDisabled-42.
                myICC.SetSQL(String.Format("REPLACE INTO plugin_p4a_habitat_properties (`Name`,`Value`) Values ('WiFiScannerLocationDisabled-{0}','1')", LocationID))

                LocationDisabled = 1
                loadData()
            Else
                myICC.SetSQL(String.Format("REPLACE INTO plugin_p4a_habitat_properties (`Name`,`Value`) Values ('WiFiScannerLocationDisabled-{0}','0')", LocationID))

                LocationDisabled = 0
                loadData()
            End If

        Catch ex As Exception
            MessageBox.Show(String.Format("Wifi Scanner hit an error -> {0}", ex.Message))
        End Try
    End Sub

    Private Sub getWifiScans()
        Try
            Dim dsScans As DataSet = myICC.GetDataSet(String.Format("Select * from plugin_p4a_habitat_wifiscan_devices Where LocationID = '{0}';", LocationID))
            ' The grid is cleared before filling so reloads do not duplicate rows. An empty result
            ' leaves the grid empty.
            dgv_Wifiscans.Rows.Clear()
            If dsScans.Tables(0).Rows.Count > 0 Then
                For i As Integer = 0 To (dsScans.Tables(0).Rows.Count - 1) Step 1
                    Dim StatusImage As Image = My.Resources.check_on
                    ' The implicit Integer conversion throws on a null ComputerID, which abandons
                    ' the remaining rows and shows the error box.
                    Dim cid As Integer = dsScans.Tables(0).Rows(i).Item("ComputerID")
                    ' Formatting through "{0}" turns a database null into an empty string instead
                    ' of throwing.
                    Dim dname As String = String.Format("{0}", dsScans.Tables(0).Rows(i).Item("Device")) & ""
                    Dim adapCom As String = String.Format("{0}", dsScans.Tables(0).Rows(i).Item("AdapterCompany")) & ""
                    Dim ipadress As String = String.Format("{0}", dsScans.Tables(0).Rows(i).Item("IPAddress")) & ""
                    Dim lastStatus As String = String.Format("{0}", dsScans.Tables(0).Rows(i).Item("LastStatus")) & ""
                    Dim firstdetect As String = String.Format("{0}", dsScans.Tables(0).Rows(i).Item("FirstDetect")) & ""
                    Dim lastdetect As String = String.Format("{0}", dsScans.Tables(0).Rows(i).Item("LastDetect")) & ""
                    ' Only the exact text "Offline" gets the off icon; any other status, including
                    ' empty, shows as on.
                    If lastStatus = "Offline" Then
                        StatusImage = My.Resources.check_off
                    End If
                    ' The argument order must match the grid's column order: computer name,
                    ' device, adapter company, IP, status image, first detect, last detect.
                    dgv_Wifiscans.Rows.Add(myICC.GetComputer(cid).Name, dname, adapCom, ipadress, StatusImage, firstdetect, lastdetect)
                Next
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("Wifi Scanner hit an error -> {0}", ex.Message))
        End Try

    End Sub



    Private Sub getWifiNetworks()
        Try
            Dim dsNetwork As DataSet = myICC.GetDataSet(String.Format("Select * from plugin_p4a_habitat_wifiscan_networks Where LocationID = '{0}';", LocationID))
            dgv_WifiNetworks.Rows.Clear()
            If dsNetwork.Tables(0).Rows.Count > 0 Then
                For i As Integer = 0 To (dsNetwork.Tables(0).Rows.Count - 1) Step 1
                    Dim StatusImage As Image = My.Resources.check_on
                    ' The ID stays a String here and is converted when passed to GetComputer, so
                    ' non-numeric text throws at that call.
                    Dim cid As String = String.Format("{0}", dsNetwork.Tables(0).Rows(i).Item("ComputerID")) & ""
                    Dim SSid As String = String.Format("{0}", dsNetwork.Tables(0).Rows(i).Item("SSID")) & ""
                    Dim mac As String = String.Format("{0}", dsNetwork.Tables(0).Rows(i).Item("MacAddress")) & ""
                    Dim maxSpeed As String = String.Format("{0}", dsNetwork.Tables(0).Rows(i).Item("MaxSpeed")) & ""
                    Dim connected As String = String.Format("{0}", dsNetwork.Tables(0).Rows(i).Item("Connected")) & ""
                    ' A value of 5 becomes "5 Ghz". A null value still gets the suffix, giving "
                    ' Ghz".
                    Dim frequency As String = String.Format("{0}", dsNetwork.Tables(0).Rows(i).Item("ChannelFreq")) & " Ghz"
                    Dim lastdetect As String = String.Format("{0}", dsNetwork.Tables(0).Rows(i).Item("LastDetected")) & ""
                    Dim auth As String = String.Format("{0}", dsNetwork.Tables(0).Rows(i).Item("Authentication")) & ""
                    Dim Channel As String = String.Format("{0}", dsNetwork.Tables(0).Rows(i).Item("ChannelNumber")) & ""
                    Dim signal As String = String.Format("{0}", dsNetwork.Tables(0).Rows(i).Item("LastSignal")) & ""
                    ' Only the exact text "No" gets the off icon.
                    If connected = "No" Then
                        StatusImage = My.Resources.check_off
                    End If
                    ' Ten values in grid column order; the status image is the fifth column.
                    dgv_WifiNetworks.Rows.Add(myICC.GetComputer(cid).Name, SSid, mac, maxSpeed, StatusImage, frequency, lastdetect, Channel, auth, signal)
                Next
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("Wifi Network Scanner hit an error -> {0}", ex.Message))
        End Try
    End Sub

    Private Sub btn_ScanLocation_Click(sender As System.Object, e As System.EventArgs) Handles btn_ScanLocation.Click
        btn_ScanLocation.Text = "Pushing Scans.."
        ' The handler blocks the UI thread until it finishes, so Refresh forces the new caption to
        ' paint immediately.
        btn_ScanLocation.Refresh()

        'Grab the scriptid from the scriputtable to wifi scans
        Try

            ' If the returned text is not an integer, Parse throws and no scans are queued.
            Dim scriptID As Integer = Integer.Parse(myICC.GetSQL("SELECT ScriptId FROM lt_scripts WHERE ScriptName = 'Habitat WIFI Scan Service' LIMIT 1"))
            ' DISTINCT keeps a computer with several WiFi adapters to one row. The five-minute
            ' LastContact filter skips computers that have not checked in recently.
            Dim computerSql As String = String.Format("SELECT Distinct(a.ComputerID) As ComputerID  FROM v_networkadapters a LEFT JOIN computers c On a.ComputerID = c.ComputerID WHERE a.AdapterType = 'Wifi adapter' and c.LocationID = '{0}' and c.LastContact > date_add(now(),interval -5 minute);", LocationID)
            Dim dsComputers As DataSet = myICC.GetDataSet(computerSql)
            For i As Integer = 0 To (dsComputers.Tables(0).Rows.Count - 1) Step 1
                'Loop through each computer in that locaiton and push the scan to it.
                Dim computerID As Integer = Integer.Parse(dsComputers.Tables(0).Rows(i).Item("ComputerID"))
                Dim ClientSideScript As Boolean = False
                Dim Priority As String
                If ClientSideScript Then
                    Priority = "10"
                Else
                    Priority = "8"
                End If
                ' NextRun set to Now(), Interval 0 and Repeat false schedule a single immediate
                ' run. The last two values are inserted as raw SQL, unquoted, so CURDATE() is
                ' evaluated by the database.
                Dim insertsql As String = String.Format("Insert Into scheduledscripts (`ComputerID`,`ScriptID`,`NextRun`,`Interval`,`Repeat`,`Priority`,`Parameters`,`ScheduleType`,`EffectiveStartDate`) Values({0},{1},Now(),0,false,{2},'|',{3},{4})", computerID, scriptID, Priority, "1", "CURDATE()")
                ' Each insert runs on its own, so an error partway through leaves the earlier
                ' computers queued and skips the rest.
                myICC.SetSQL(insertsql)
                myICC.LogMessage(String.Format("Habitat Operations (WiFi Scanner) Now scanning WiFi on LocationID  [{0}] - ComputerID[{1}]", LocationID, computerID))
            Next
        Catch ex As Exception
            MessageBox.Show(String.Format("Wifi Network Scanner hit an error -> {0}", ex.Message))
        End Try
        ' This runs even after an error, keeping the "Pushing Scans.." caption visible for one
        ' second while the UI is blocked before the original text is restored.
        System.Threading.Thread.Sleep(1000)
        btn_ScanLocation.Text = "Scan Location"
        btn_ScanLocation.Refresh()

    End Sub


End Class
