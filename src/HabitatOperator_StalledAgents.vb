' Schedules a maintenance script as a one-off run on each computer whose OS text contains Windows
' and whose last contact falls within the past five minutes. Initialize must come first: it stores
' the control center and builds the thread object that Decommision and Syncronize test with
' IsAlive. Each Syncronize call starts runCycle on a fresh background thread and aborts an earlier
' one that is still running. runCycle skips all work while WeAreExpired is True; otherwise
' StalledAgentsMaintenance clears this script's schedule rows, inserts new ones and records the
' scan time.
Imports LabTech.Interfaces

Partial Public Class HabitatOperator_StalledAgents
    Implements LabTech.Interfaces.ISync
    Private myICC As IControlCenter
    Private g_Name As String = "Habitat Operator Stalled Agents"
    Private mComputerID As Integer
    Private OnOff As Integer = 0
    Private SquidLicense
    Private LicenseCount As Integer = 0
    Private LicenseUsed As Integer = 0
    Private LicenseFree As Integer = 0
    Private LicenseDate As String = ""
    Private IsLicensed As Integer = 0
    Private WeAreExpired As Boolean = False
    Private trd_SAD As Threading.Thread
    Private W_PoSh As Boolean = False
    Private W_DotNet As Boolean = False
    Private S_PoSh As Boolean = False
    Private S_DotNet As Boolean = False

    ''' <summary>
    ''' The thread is created but not started, so the IsAlive checks in Decommision and Syncronize
    ''' have an object to test; calling either before this leaves trd_SAD Nothing.
    ''' </summary>
    Public Sub Initialize(ByVal Host As LabTech.Interfaces.IControlCenter) Implements LabTech.Interfaces.ISync.Initialize
        myICC = Host
        SquidLicense = New SquidLicense(Host)
        trd_SAD = New Threading.Thread(AddressOf runCycle)

    End Sub

    Public Sub Decommision() Implements LabTech.Interfaces.ISync.Decommision
        ' The running cycle is stopped before the host reference is cleared, because runCycle logs
        ' through myICC.
        If trd_SAD.IsAlive Then trd_SAD.Abort()
        myICC = Nothing
    End Sub
    Public ReadOnly Property Name As String Implements LabTech.Interfaces.ISync.Name
        Get
            Return g_Name & "_ISync"
        End Get
    End Property

    Public Sub Syncronize() Implements LabTech.Interfaces.ISync.Syncronize

        Try
            ' A finished Thread cannot be started again, so each cycle gets a new one;
            ' IsBackground keeps it from holding the process open.
            If Not trd_SAD.IsAlive Then
                trd_SAD = New Threading.Thread(AddressOf runCycle)
                trd_SAD.IsBackground = True
                trd_SAD.Start()
            Else
                myICC.LogMessage(String.Format("Habitat stalled agent thread still running - aborting thread"))

                ' An overlapping call replaces the cycle in progress rather than queueing a second
                ' one behind it.
                trd_SAD.Abort()
                trd_SAD = New Threading.Thread(AddressOf runCycle)
                myICC.LogMessage(String.Format("Habitat stalled agent thread restarting"))
                trd_SAD.IsBackground = True

                trd_SAD.Start()

            End If
        Catch ex As Exception
            myICC.LogMessage(String.Format("Habitat stalled agent thread crashed - {0}", ex.Message))
        End Try
    End Sub


    ' Stalled Agents Cleanup

    Private Sub runCycle()
        Try
            If Not (WeAreExpired) Then
                StalledAgentsMaintenance()
            End If
        Catch ex As Exception
            myICC.LogMessage("Habitat Stalled Agents failed. " & ex.Message)
        End Try
    End Sub
    Private Sub StalledAgentsMaintenance()
        Try
            ' Integer.Parse throws when the returned text is not a number, and the Catch below
            ' logs it before any schedule row is touched.
            Dim ScriptNum As Integer = Integer.Parse(myICC.GetSQL("SELECT ScriptId FROM lt_scripts WHERE ScriptName = 'Habitat SAD Maintenance Service' LIMIT 1"))
            myICC.LogMessage("Habitat Operations (Stalled Agent Maintenance) Started. ")
            ' Clearing this script's rows first means a cycle leaves only the rows inserted below,
            ' so repeated syncs do not pile up duplicates for one computer.
            myICC.SetSQL("DELETE FROM scheduledscripts WHERE ScriptID = (SELECT ScriptId FROM lt_scripts WHERE ScriptName = 'Habitat SAD Maintenance Service');")
            Dim SADSQL As String = "SELECT c.ComputerID AS ComputerID FROM computers c WHERE c.LastContact > DATE_ADD(NOW(),INTERVAL -5 MINUTE) and OS like '%Windows%'"

            Dim dsStalledAgents As DataSet = myICC.GetDataSet(SADSQL)
            For RowNum As Integer = 0 To dsStalledAgents.Tables(0).Rows.Count - 1
                Dim ComputerId As Integer = Integer.Parse(dsStalledAgents.Tables(0).Rows(RowNum)("ComputerID"))
                Dim ScriptRunSQL As String

                Dim ScriptPriority As Boolean = False
                ' This is a one-off run with priority 8 while ScriptPriority is False. For example,
                ' ComputerId 42 and ScriptNum 7 give Values(42,7,Now(),0,false,8,'|',1,CURDATE()).
                ScriptRunSQL = String.Format("Insert Into scheduledscripts (`ComputerID`,`ScriptID`,`NextRun`,`Interval`,`Repeat`,`Priority`,`Parameters`,`ScheduleType`,`EffectiveStartDate`) Values({0},{1},Now(),0,false,{2},'|',{3},{4})", ComputerId, ScriptNum, If(ScriptPriority, "10", "8"), "1", "CURDATE()")

                ' Each insert is its own statement, so a failure partway keeps the earlier rows
                ' and skips both the count log and the scan-time update.
                myICC.SetSQL(ScriptRunSQL)
            Next
            myICC.LogMessage(String.Format("Habitat Operations (Stalled Agent Maintenance) scripted for [{0}] agents.", dsStalledAgents.Tables(0).Rows.Count))

            ' Reached only after every insert succeeded, so this value marks the last complete
            ' cycle.
            myICC.SetSQL("REPLACE INTO plugin_lantero_habitat_properties (`Name`,`Value`) Values ('StaledAgentsDetectorLastScan', now())")
        Catch ex As Exception
            myICC.LogMessage(String.Format("Habitat Operations (Stalled Agent Maintenance) Failed with {0} ", ex.Message))
        End Try

    End Sub


    ' EncodeUTF8 function 
    Function EncodeUTF8(ByVal stringToEncode As String) As String
        ' Returns Nothing instead of throwing, for example on a Nothing input; "Hi" becomes the
        ' bytes 0x48 0x69 and then "SGk=".
        Try
            Dim stringBytes As Byte() = System.Text.Encoding.Utf8.GetBytes(stringToEncode)
            Return Convert.ToBase64String(stringBytes)
        Catch
            Return Nothing
        End Try
    End Function

    ' DecodeUTF8 function 
    Function DecodeUTF8(ByVal stringToDecode As String) As String
        ' Reverses EncodeUTF8: "SGk=" gives "Hi", while malformed Base64 such as "S" makes
        ' FromBase64String throw and the function returns Nothing.
        Try
            Dim stringBytes As Byte() = Convert.FromBase64String(stringToDecode)
            Return System.Text.Encoding.Utf8.GetString(stringBytes)
        Catch
            Return Nothing
        End Try
    End Function


End Class
