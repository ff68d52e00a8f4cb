' Runs as a host-driven sync plugin that, during a short window each hour, schedules a one-time
' WiFi scan script on each recently active computer that has a WiFi adapter. Initialize must run
' first, because it stores the host that every later SQL query and log call goes through.
' Syncronize checks the clock and calls runCycle, which calls ScheduleWifiScanner unless
' WeAreExpired is set. ScheduleWifiScanner clears the script's old schedule entries and then
' handles each matching computer. For enabled locations it adds a schedule entry, and for disabled
' locations it deletes that location's stored scan results.
Option Explicit On
Option Infer Off
Imports Habitat.HabitatControlCenterPlugin
Imports LabTech.Interfaces
Imports LabTech.Interfaces.ExecuteShell

''' <summary>
''' ISync2 Based WiFi Scanning 
''' </summary>
Partial Public Class HabitatOperator__WiFi_Scanner

    Implements LabTech.Interfaces.ISync2
 
    Private myICC As IControlCenter
    ''' <summary>
    ''' Name appends "_ISync" to this, giving "Habitat Operator WiFi Scanner_ISync".
    ''' </summary>
    Dim g_Name As String = "Habitat Operator WiFi Scanner"
    Private mComputerID As Int32
    Dim OnOff As Int32 = 0
    Dim SquidLicense As Object
    Dim LicenseCount As Int32 = 0
    Dim LicenseUsed As Int32 = 0
    Dim LicenseFree As Int32 = 0
    Dim LicenseDate As String = ""
    Dim IsLicensed As Int32 = 0
    ''' <summary>
    ''' runCycle skips all scheduling while this is True, and it starts as False.
    ''' </summary>
    Dim WeAreExpired As Boolean = False
    '===============================
    ' Interfaces Required Routines 
    '===============================
    Public Sub Initialize(ByVal Host As LabTech.Interfaces.IControlCenter) Implements LabTech.Interfaces.ISync2.Initialize
        myICC = Host
        SquidLicense = New SquidLicense(Host)
    End Sub

    Public Sub Decommision() Implements LabTech.Interfaces.ISync2.Decommision
        myICC = Nothing
    End Sub

    Public ReadOnly Property Name As String Implements LabTech.Interfaces.ISync2.Name
        Get
            Return g_Name & "_ISync"
        End Get
    End Property

    Public Sub Syncronize() Implements LabTech.Interfaces.ISync2.Syncronize
        Try
            ' CHECK THE Minute 
            Dim currentMinute As Int32 = DateTime.Now.Minute

            If (currentMinute > 6 And currentMinute < 12) Then
                runCycle()
            End If

        Catch ex As Exception
            myICC.LogMessage(String.Format("Habitat WiFi Scanner thread crashed - {0}", ex.Message))
        End Try
    End Sub

    Private Sub runCycle()
        Try
            If Not (WeAreExpired) Then
                ScheduleWifiScanner()
            End If
        Catch ex As Exception
            myICC.LogMessage("Habitat WiFi Scanner failed. " & ex.Message)
        End Try
    End Sub
    Private Sub ScheduleWifiScanner()

        Try


            ' If the lookup returns nothing numeric, Parse throws and the catch at the end logs it
            ' before any delete or insert runs.
            Dim NextRunScriptId As Int32 = Int32.Parse(myICC.GetSQL("SELECT ScriptId FROM lt_scripts WHERE ScriptName = 'Habitat WIFI Scan Service' LIMIT 1"))

            myICC.LogMessage("Habitat Operations (WiFi Scanner) Started. ")

            ' Removes every pending entry for this script on all computers, so each pass rebuilds
            ' the schedule from scratch.
            myICC.SetSQL("DELETE FROM scheduledscripts WHERE ScriptID = (SELECT ScriptId FROM lt_scripts WHERE ScriptName = 'Habitat WIFI Scan Service');")


            ' DISTINCT gives one row for a computer with several WiFi adapters. The LastContact
            ' test in WHERE drops adapter rows that have no matching computer, despite the LEFT
            ' JOIN.
            Dim query As String = "SELECT Distinct(a.ComputerID) As ComputerID, c.LocationID as LocationID " & _
                " FROM v_networkadapters a" & _
                " LEFT JOIN computers c On a.ComputerID = c.ComputerID" & _
                " WHERE `AdapterType` = 'Wifi adapter' and c.LastContact > date_add(now(),interval -5 minute);"
            Dim RS As DataSet = myICC.GetDataSet(query)

            ' Add a Scheduled script entry for the 'WiFi Scan Service' for each computer found
            For intCount As Integer = 0 To RS.Tables(0).Rows.Count - 1
                Dim ComputerId As Int32 = Int32.Parse(CStr(RS.Tables(0).Rows(intCount)("ComputerID")))
                Dim LocationID As Int32 = Int32.Parse(CStr(RS.Tables(0).Rows(intCount)("LocationID")))
                ' The opt-out flag is a property row keyed by location, such as
                ' 'WiFiScannerLocationDisabled-42' with Value '1'.
                Dim CountDisabled As Int32 = CInt(myICC.GetSQL(String.Format("SELECT Count(*) FROM plugin_p4a_habitat_properties WHERE `Name` = 'WiFiScannerLocationDisabled-{0}' and Value  = '1'", LocationID)))
                Dim ScriptPriority As Boolean = False

                If CountDisabled = 0 Then
                    ' Inserts a one-shot run: it is due now, has interval 0 and no repeat, and
                    ' starts today. Priority is 8, because ScriptPriority is never set to True.
                    Dim strSqlCommand As String = "Insert Into scheduledscripts (`ComputerID`,`ScriptID`,`NextRun`,`Interval`,`Repeat`,`Priority`,`Parameters`,`ScheduleType`,`EffectiveStartDate`) " & _
                            String.Format("Values({0},{1},Now(),0,false,{2},'|',{3},{4})", ComputerId, NextRunScriptId, If(ScriptPriority, "10", "8"), "1", "CURDATE()")

                    myICC.SetSQL(strSqlCommand)
                    myICC.LogMessage(String.Format("Habitat Operations (WiFi Scanner) Now scanning WiFi on LocationID  [{0}] - ComputerID[{1}]", LocationID, ComputerId))
                Else
                    ' This runs once for each computer at a disabled location, so a location with
                    ' three WiFi computers repeats the same purge three times.
                    Dim strSqlCommand As String = String.Format("Delete FROM plugin_p4a_habitat_wifiscan_devices Where LocationID = '{0}'; Delete FROM plugin_p4a_habitat_wifiscan_networks Where LocationID = '{0}';", LocationID)
                    myICC.SetSQL(strSqlCommand)
                    myICC.LogMessage(String.Format("Habitat Operations (WiFi Scanner) LocationID  [{0}] - ComputerID[{1}] is disabled for Wifi scanning", LocationID, ComputerId))
                End If

            Next

            ' The logged number is the count of computer rows, and it includes computers at
            ' disabled locations.
            myICC.LogMessage(String.Format("Habitat Operations (WiFi Scanner) scripted for [{0}] Locations.", RS.Tables(0).Rows.Count))
        Catch ex As Exception
            myICC.LogMessage(String.Format("Habitat Operations (WiFi Scanner) Failed with {0} ", ex.Message))
        End Try

    End Sub

End Class
