' Schedules the safety-scanner script as a one-off run on each computer whose OS text contains
' Windows and whose last contact falls within the past five minutes. It does this only while an
' enabled row for it exists in the automation table. Syncronize checks that row and then calls
' runCycle directly on the caller's thread. runCycle resolves the script id, deletes all existing
' schedule rows for it, inserts one row per computer and logs the count. Initialize must run first
' so that myICC is set.
Imports LabTech.Interfaces


Partial Public Class HabitatOperator___SafetyScans
    Implements LabTech.Interfaces.ISync
    Public Sub Initialize(ByVal Host As LabTech.Interfaces.IControlCenter) Implements LabTech.Interfaces.ISync.Initialize
        myICC = Host
        SquidLicense = New SquidLicense(Host)
    End Sub

    Public Sub Decommision() Implements LabTech.Interfaces.ISync.Decommision
        myICC = Nothing
    End Sub
    Public ReadOnly Property Name As String Implements LabTech.Interfaces.ISync.Name
        Get
            Return g_Name & "_ISync"
        End Get
    End Property

    Public Sub Syncronize() Implements LabTech.Interfaces.ISync.Syncronize
        Try
            ' The check runs on every call, so enabling or disabling the row takes effect on the
            ' next sync; a count of zero also covers a missing row.
            If CInt(myICC.GetSQL(String.Format("SELECT count(*) FROM plugin_lantero_habitat_automation WHERE `Name` = 'Microsoft Safety Scanner' and `Enabled` = 1"))) = 0 Then
                myICC.LogMessage("Habitat Operations (MS Safety Scanner) Service Disabled. ")
                Exit Sub
            End If
            runCycle()
        Catch ex As Exception
            myICC.LogMessage(String.Format("Habitat Safety Scan crashed - {0}", ex.Message))
        End Try
    End Sub
    Private Sub runCycle()
        Try
            If Not (WeAreExpired) Then
                Dim ScriptNum As Integer = Integer.Parse(myICC.GetSQL("SELECT ScriptId FROM lt_scripts WHERE ScriptName = 'Habitat MS Safety Scanner Service' LIMIT 1"))
                ' Deleting by the resolved id replaces the previous cycle's rows instead of adding
                ' to them.
                myICC.SetSQL("DELETE FROM scheduledscripts WHERE ScriptID = " & ScriptNum)
                Dim dsAgents As DataSet = myICC.GetDataSet("SELECT ComputerID FROM computers WHERE LastContact > DATE_ADD(NOW(),INTERVAL -5 MINUTE) and OS like '%Windows%'")
                For Each row As DataRow In dsAgents.Tables(0).Rows
                    ' Interval 0 with Repeat false gives a single run at priority 8; ComputerID 15
                    ' with ScriptNum 3 yields Values(15,3,Now(),0,false,8,'|',1,CURDATE()).
                    myICC.SetSQL(String.Format("Insert Into scheduledscripts (`ComputerID`,`ScriptID`,`NextRun`,`Interval`,`Repeat`,`Priority`,`Parameters`,`ScheduleType`,`EffectiveStartDate`) Values({0},{1},Now(),0,false,8,'|',1,CURDATE())", row("ComputerID"), ScriptNum))
                Next
                myICC.LogMessage(String.Format("Habitat Operations (MS Safety Scanner) scripted for [{0}] agents.", dsAgents.Tables(0).Rows.Count))
            End If
        Catch ex As Exception
            myICC.LogMessage("Habitat Safety Scan failed. " & ex.Message)
        End Try
    End Sub
    Private myICC As IControlCenter
    Private g_Name As String = "Habitat Operator Safety Scan"
    Private mComputerID As Integer
    Private OnOff As Integer = 0
    Private SquidLicense
    Private LicenseCount As Integer = 0
    Private LicenseUsed As Integer = 0
    Private LicenseFree As Integer = 0
    Private LicenseDate As String = ""
    Private IsLicensed As Integer = 0
    ''' <summary>
    ''' runCycle does nothing while this is True.
    ''' </summary>
    Private WeAreExpired As Boolean = False
End Class
