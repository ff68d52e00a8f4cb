' Schedules an agent script for each computer whose row in the Windows upgrade agents table
' carries today's date, running as a plugin that the host drives through ISync. The host calls
' Initialize once with its control center, then Syncronize on each sync. Syncronize runs runCycle
' on a background thread, and runCycle calls CheckWindowsUpdateSchedule unless WeAreExpired is
' set. All database and log work goes through myICC, which Decommision sets to Nothing. EncodeUTF8
' and DecodeUTF8 stand apart from this cycle.
Imports System.Convert
Imports System.Data
Imports LabTech.Interfaces
Imports System.Text
Imports System.Threading
Imports System.Management.Automation
Imports System.Management.Automation.Runspaces

Partial Public Class HabitatOperator_WindowsUpdates
    Implements LabTech.Interfaces.ISync

    Private myICC As IControlCenter
    Private g_Name As String = "Habitat Operator Windows Update"
    Private mComputerID As Integer
    Private OnOff As Integer = 0
    Private SquidLicense As Object
    Private LicenseCount As Integer = 0
    Private LicenseUsed As Integer = 0
    Private LicenseFree As Integer = 0
    Private LicenseDate As String = ""
    Private IsLicensed As Integer = 0
    Private WeAreExpired As Boolean = False
    ''' <summary>
    ''' Worker thread. Initialize creates it unstarted so that Syncronize and Decommision can read
    ''' IsAlive before the first start.
    ''' </summary>
    Private trd_WUA As Thread

    Private W_PoSh As Boolean = False
    Private W_DotNet As Boolean = False
    Private S_PoSh As Boolean = False
    Private S_DotNet As Boolean = False

    Public Sub Initialize(ByVal Host As IControlCenter) Implements ISync.Initialize
        Me.myICC = Host
        Me.SquidLicense = New SquidLicense(Host)
        trd_WUA = New Thread(AddressOf runCycle)
    End Sub

    Public Sub Decommision() Implements ISync.Decommision
        If trd_WUA.IsAlive Then trd_WUA.Abort()
        Me.myICC = Nothing
    End Sub

    Public ReadOnly Property Name() As String Implements ISync.Name
        Get
            Return Me.g_Name & "_ISync"
        End Get
    End Property

    Public Sub Syncronize() Implements ISync.Syncronize
        Try
            ' A Thread cannot be started twice, so each cycle gets a new one. IsBackground keeps
            ' it from holding the host process open.
            If trd_WUA.IsAlive = False Then
                trd_WUA = New Thread(AddressOf runCycle)
                trd_WUA.IsBackground = True
                trd_WUA.Start()
            Else
                myICC.LogMessage(String.Format("Habitat Windows Updates thread still running - aborting thread"))
                trd_WUA.Abort()
                trd_WUA = New Thread(AddressOf runCycle)
                myICC.LogMessage(String.Format("Habitat Windows Updates thread restarting"))
                trd_WUA.IsBackground = True
                trd_WUA.Start()
            End If

        Catch ex As Exception
            myICC.LogMessage(String.Format("Habitat Windows Updates thread crashed - {0}", ex.Message))
        End Try
    End Sub

    Private Sub runCycle()
        Try
            If Not (WeAreExpired) Then
                CheckWindowsUpdateSchedule()
            End If
        Catch ex As Exception
            myICC.LogMessage("Habitat Windows Updates failed. " & ex.Message)
        End Try
    End Sub
    Private Sub CheckWindowsUpdateSchedule()
        Try
            ' If this script is missing or the result is not an integer, Integer.Parse throws and
            ' the catch below logs it, so no agent is scheduled in that cycle.
            Dim scriptid As Integer = Integer.Parse(myICC.GetSQL("SELECT ScriptId FROM lt_scripts WHERE ScriptName = 'Habitat - OS Upgrade Service' LIMIT 1"))
            ' date(`Schedule`) = curdate() keeps the rows whose schedule falls on the server's
            ' current day, at any hour.
            Dim ISql As String = "SELECT * FROM plugin_lantero_habitat_win10upgrades_agents WHERE date(`Schedule`) = curdate();"
            Dim DS As DataSet = myICC.GetDataSet(ISql)
            If DS.Tables(0).Rows.Count > 0 Then
                myICC.LogMessage("Habitat Operations (Windows Upgrade Scheduler) Started. ")
                For x = 0 To DS.Tables(0).Rows.Count - 1
                    Dim uid As Integer = Integer.Parse(CStr(DS.Tables(0).Rows(x)("ComputerID")))
                    ' The value is parsed with the current culture and written into NextRun in the
                    ' database's own date form, so the script runs at that time.
                    Dim opdate As DateTime = DateTime.Parse(CStr(DS.Tables(0).Rows(x)("Schedule")))
                    Dim wupol As Integer = Integer.Parse(CStr(DS.Tables(0).Rows(x)("PolicyID")))
                    Dim ScriptPriority As Boolean = False
                    ' A PolicyID of zero or less is logged and skipped, and that agent's existing
                    ' schedule is left in place.
                    If wupol > 0 Then
                        ' NextRun takes the schedule ({5}) and Priority is 8 because
                        ' ScriptPriority is False. CURDATE() goes in unquoted so MySQL evaluates
                        ' it. For PolicyID 3, Parameters becomes 'CMD=INSTALLNOW|POLICY=3|'.
                        Dim scheduleQuery As String = String.Format("Insert Into scheduledscripts (`ComputerID`,`ScriptID`,`NextRun`,`Interval`,`Repeat`,`Priority`,`Parameters`,`ScheduleType`,`EffectiveStartDate`) Values({0},{1},'{5}',0,false,{2},'CMD=INSTALLNOW|POLICY={6}|',{3},{4})", uid, scriptid, If(ScriptPriority, "10", "8"), "1", "CURDATE()", opdate.ToString("yyyy-MM-dd HH:mm:ss"), wupol)
                        ' Each cycle replaces the agent's earlier schedule instead of adding one more.
                        myICC.SetSQL(String.Format("DELETE FROM scheduledscripts WHERE ComputerID = {0} AND ScriptID = {1}", uid, scriptid))
                        myICC.SetSQL(scheduleQuery)
                    Else
                        myICC.LogMessage(String.Format("Habitat Operations (Windows Upgrade Scheduler) failed for agentID [{0}] with missing policy", uid))
                    End If

                Next x
                ' The count covers every row read for today, including rows skipped for a missing
                ' policy.
                myICC.LogMessage(String.Format("Habitat Operations (Windows Upgrade Scheduler) scripted for [{0}] agents.", DS.Tables(0).Rows.Count))
            End If
        Catch ex As Exception
            myICC.LogMessage(String.Format("Habitat Operations (Windows Upgrade Scheduler) Failed with {0} ", ex.Message))
        End Try

    End Sub


    ''' <summary>
    ''' Returns the Base64 form of the string's UTF-8 bytes, so "hi" becomes "aGk=". It returns
    ''' Nothing on any exception, such as a null input.
    ''' </summary>
    Public Function EncodeUTF8(ByVal stringToEncode As String) As String
        Try
            Dim bytes As Byte() = UTF8Encoding.UTF8.GetBytes(stringToEncode)
            Return Convert.ToBase64String(bytes)
        Catch ex As Exception
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Reverses EncodeUTF8 and returns Nothing when the text is not valid Base64.
    ''' </summary>
    Public Function DecodeUTF8(ByVal stringToDecode As String) As String
        Try
            Dim data As Byte() = Convert.FromBase64String(stringToDecode)
            Return UTF8Encoding.UTF8.GetString(data)
        Catch ex As Exception
            Return Nothing
        End Try
    End Function

End Class
