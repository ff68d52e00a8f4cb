' Keeps PowerShell and .NET versions on agents current by writing rows into scheduledscripts for a
' single maintenance script, running as an ISync plugin. Syncronize starts runCycle on a
' background thread and aborts any cycle still running. runCycle calls PoShThread, which loads
' four on/off flags from the config table into fields and then branches on the hour. Before 05:00
' it queues upgrade requests through runUpdateDotNet and runUpdatePoSh. From 05:00 on,
' RunPSMaintenance clears that script's schedule and queues a version scan on each recently seen
' computer. Every request uses the same ScriptID and differs only in the MYCMD value in
' Parameters.
Imports System.Convert
Imports System.Data
Imports LabTech.Interfaces
Imports System.Text
Imports System.Threading
Imports System.Management.Automation
Imports System.Management.Automation.Runspaces


Partial Public Class HabitatOperator___PowerShell
    Implements LabTech.Interfaces.ISync

    Private myICC As IControlCenter
    Private g_Name As String = "Habitat Operator PowerShell"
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
    ''' Worker thread. Initialize creates it unstarted so that IsAlive can be read before the first
    ''' Syncronize.
    ''' </summary>
    Private trd_PSH As Thread

    ''' <summary>
    ''' Flags that PoShThread loads. W_ gates the workstation pass and S_ the server pass; PoSh
    ''' gates PowerShell upgrades and DotNet gates .NET upgrades. If the config row is missing, they
    ''' keep their earlier values.
    ''' </summary>
    Private W_PoSh As Boolean = False
    Private W_DotNet As Boolean = False
    Private S_PoSh As Boolean = False
    Private S_DotNet As Boolean = False

    Public Sub Initialize(ByVal Host As IControlCenter) Implements ISync.Initialize
        Me.myICC = Host
        Me.SquidLicense = New SquidLicense(Host)
        trd_PSH = New Thread(AddressOf runCycle)
    End Sub

    Public Sub Decommision() Implements ISync.Decommision
        If trd_PSH.IsAlive Then trd_PSH.Abort()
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
            If trd_PSH.IsAlive = False Then
                trd_PSH = New Thread(AddressOf runCycle)
                trd_PSH.IsBackground = True
                trd_PSH.Start()
            Else

                myICC.LogMessage(String.Format("Habitat Powershell thread still running - aborting thread"))
                ' A cycle still running from the last sync is aborted before the new one starts,
                ' so two cycles of this class do not run side by side.
                trd_PSH.Abort()
                trd_PSH = New Thread(AddressOf runCycle)
                myICC.LogMessage(String.Format("Habitat Powershell thread restarting"))
                trd_PSH.IsBackground = True
                trd_PSH.Start()
            End If

        Catch ex As Exception
            myICC.LogMessage(String.Format("Habitat Powershell thread crashed - {0}", ex.Message))
        End Try
    End Sub

    Private Sub runCycle()
        Try
            If Not (WeAreExpired) Then
                PoShThread()
            End If
        Catch ex As Exception
            myICC.LogMessage("Habitat Powershell failed. " & ex.Message)
        End Try
    End Sub
    Public Sub PoShThread()
        Try

            ' Only the row with id 0 is read. Boolean.Parse accepts only text such as "True" or
            ' "false", so any other stored value throws and the whole cycle ends in the catch
            ' below.
            Dim plugincfg As DataSet = myICC.GetDataSet(String.Format("Select * FROM `plugin_lantero_habitat_powershell_config` WHERE id = '0'"))
            If plugincfg.Tables(0).Rows.Count > 0 Then
                W_DotNet = Boolean.Parse(CStr(plugincfg.Tables(0).Rows(0)("WorkstationDotNet")))
                W_PoSh = Boolean.Parse(CStr(plugincfg.Tables(0).Rows(0)("WorkstationPoSh")))
                S_DotNet = Boolean.Parse(CStr(plugincfg.Tables(0).Rows(0)("ServerDotNet")))
                S_PoSh = Boolean.Parse(CStr(plugincfg.Tables(0).Rows(0)("ServerPoSh")))
            End If

            ' The hour comes from the server's local clock in 24-hour form. At 03:40 the hour is 3
            ' and both upgrade passes run, .NET first. At 14:10 it is 14 and only the scan runs.
            Dim hour As Integer = CInt(DateTime.Now.ToString("HH"))
            If hour < 5 Then
                runUpdateDotNet()
                runUpdatePoSh()
            Else
                RunPSMaintenance()
            End If

        Catch ex As Exception
            myICC.LogMessage("POSH Scans failed with -> (" & ex.Message & ")")
        End Try

    End Sub

    Private Sub RunPSMaintenance()

        Try

            ' Removes every pending row for the maintenance script, whatever its Parameters, so
            ' UPGRADEDN462 and UPGRADEPOSH rows still present are dropped along with earlier
            ' SCANNOW rows.
            Dim sqlString As String = String.Format("DELETE FROM scheduledscripts WHERE scriptid = (SELECT ScriptID FROM lt_scripts where ScriptName = 'Habitat PoSh Maintenance' LIMIT 1)")
            myICC.SetSQL(sqlString)

            ' Limits the versions table to computers that still exist in the computers table.
            myICC.SetSQL("DELETE FROM plugin_lantero_habitat_powershell_versions WHERE ComputerID NOT IN (Select ComputerID FROM computers)")


            ' Only computers that checked in during the last five minutes get a scan request.
            Dim r_select As String = "Select ComputerID FROM computers WHERE LastContact > date_add(now(),interval -5 minute)"
            Dim r_ds As DataSet = myICC.GetDataSet(r_select)


            ' A missing script makes Integer.Parse throw here, after the deletes above have
            ' already run. The scan requests are then skipped, but the deletes stand.
            Dim scriptid As Integer = Integer.Parse(myICC.GetSQL("SELECT ScriptId FROM lt_scripts WHERE ScriptName = 'Habitat PoSh Maintenance' LIMIT 1"))
            myICC.SetSQL(String.Format("Delete FROM scheduledscripts WHERE ScriptID = {0}", scriptid))

            For x = 0 To r_ds.Tables(0).Rows.Count - 1
                Dim uid As Integer = Integer.Parse(CStr(r_ds.Tables(0).Rows(x)("ComputerID")))
                Dim ScriptPriority As Boolean = False
                ' Because ScriptPriority is fixed at False, Priority is always 8. The agent script reads
                ' MYCMD=SCANNOW| from Parameters.
                Dim scheduleQuery As String = String.Format("Insert Into scheduledscripts (`ComputerID`,`ScriptID`,`NextRun`,`Interval`,`Repeat`,`Priority`,`Parameters`,`ScheduleType`,`EffectiveStartDate`) Values({0},{1},Now(),0,false,{2},'MYCMD=SCANNOW|',{3},{4})", uid, scriptid, If(ScriptPriority, "10", "8"), "1", "CURDATE()")
                myICC.LogMessage(String.Format("Sending POSH Version Scan request to Computer ID [{0}] ", uid))
                myICC.SetSQL(scheduleQuery)
            Next x

            myICC.LogMessage("Posh Scans Executed on (" & CStr(r_ds.Tables(0).Rows.Count) & ") Systems")
        Catch ex As Exception
            myICC.LogMessage("PoSh Maintenance failed with -> " & ex.Message & "")
        End Try
    End Sub
    ''' <summary>
    ''' Queues the .NET upgrade command for recently seen computers that lack a 4.6.2 entry.
    ''' Workstations and servers are handled in two passes, gated by W_DotNet and S_DotNet.
    ''' </summary>
    Private Sub runUpdateDotNet()

        Try
            Dim scriptid As Integer = Integer.Parse(myICC.GetSQL("SELECT ScriptId FROM lt_scripts WHERE ScriptName = 'Habitat PoSh Maintenance' LIMIT 1"))
            ' Each cycle replaces the earlier upgrade requests instead of adding one more.
            myICC.SetSQL(String.Format("Delete FROM scheduledscripts WHERE ScriptID = {0} AND Parameters = 'MYCMD=UPGRADEDN462|'", scriptid))
            If W_DotNet = True Then
                myICC.LogMessage("PoSh Maintenance Running DotNet Update Checks for Workstations")
                ' A computer is picked when it has at least one row in the .NET versions table, no
                ' row with NetName like '%(4.6.2%)', LastContact within five minutes and an OS
                ' without 'server'. The LastContact test also drops rows the LEFT JOIN could not
                ' match. DISTINCT gives one request per computer, and a computer with no version
                ' rows is never picked.
                Dim r_select As String = "SELECT Distinct v.ComputerID FROM plugin_lantero_habitat_powershell_dotnet_versions v LEFT JOIN computers c on v.ComputerID = c.ComputerID Where v.ComputerID NOT IN (SELECT b.ComputerID FROM plugin_lantero_habitat_powershell_dotnet_versions b Where b.NetName like '%(4.6.2%)') and c.LastContact > date_add(now(),interval -5 minute) and c.OS NOT Like '%server%'"
                Dim r_ds As DataSet = myICC.GetDataSet(r_select)

                For x = 0 To r_ds.Tables(0).Rows.Count - 1
                    Dim uid As Integer = Integer.Parse(CStr(r_ds.Tables(0).Rows(x)("ComputerID")))
                    Dim ScriptPriority As Boolean = False
                    Dim scheduleQuery As String = String.Format("Insert Into scheduledscripts (`ComputerID`,`ScriptID`,`NextRun`,`Interval`,`Repeat`,`Priority`,`Parameters`,`ScheduleType`,`EffectiveStartDate`) Values({0},{1},Now(),0,false,{2},'MYCMD=UPGRADEDN462|',{3},{4})", uid, scriptid, If(ScriptPriority, "10", "8"), "1", "CURDATE()")
                    myICC.LogMessage(String.Format("Sending DotNet install request to Computer ID [{0}] ", uid))
                    myICC.SetSQL(scheduleQuery)
                Next x
                myICC.LogMessage("Posh DotNet Updates Executed on (" & CStr(r_ds.Tables(0).Rows.Count) & ") Workstations")
            Else
                myICC.LogMessage("PoSh Maintenance DotNet Update Checks for Workstations disabled")
            End If

            If S_DotNet = True Then
                myICC.LogMessage("PoSh Maintenance Running DotNet Update Checks for Servers")
                ' Same selection as the workstation pass except that OS must contain 'server', so
                ' each computer falls into only one of the two passes.
                Dim r_select As String = "SELECT Distinct v.ComputerID FROM plugin_lantero_habitat_powershell_dotnet_versions v LEFT JOIN computers c on v.ComputerID = c.ComputerID Where v.ComputerID NOT IN (SELECT b.ComputerID FROM plugin_lantero_habitat_powershell_dotnet_versions b Where b.NetName like '%(4.6.2%)') and c.LastContact > date_add(now(),interval -5 minute) and c.OS Like '%server%'"
                Dim r_ds As DataSet = myICC.GetDataSet(r_select)

                For x = 0 To r_ds.Tables(0).Rows.Count - 1
                    Dim uid As Integer = Integer.Parse(CStr(r_ds.Tables(0).Rows(x)("ComputerID")))
                    Dim ScriptPriority As Boolean = False
                    Dim scheduleQuery As String = String.Format("Insert Into scheduledscripts (`ComputerID`,`ScriptID`,`NextRun`,`Interval`,`Repeat`,`Priority`,`Parameters`,`ScheduleType`,`EffectiveStartDate`) Values({0},{1},Now(),0,false,{2},'MYCMD=UPGRADEDN462|',{3},{4})", uid, scriptid, If(ScriptPriority, "10", "8"), "1", "CURDATE()")
                    myICC.LogMessage(String.Format("Sending DotNet install request to Computer ID [{0}] ", uid))
                    myICC.SetSQL(scheduleQuery)
                Next x
                myICC.LogMessage("Posh DotNet Updates Executed on (" & CStr(r_ds.Tables(0).Rows.Count) & ") Servers")
            Else
                myICC.LogMessage("PoSh Maintenance DotNet Update Checks for servers disabled")
            End If

        Catch ex As Exception
            myICC.LogMessage("PoSh DOTNET Updates failed with -> " & ex.Message & "")
        End Try

    End Sub


    ''' <summary>
    ''' Queues the PowerShell upgrade command for recently seen computers whose recorded major
    ''' version is not '5'. Workstations and servers are handled in separate passes, gated by W_PoSh
    ''' and S_PoSh.
    ''' </summary>
    Private Sub runUpdatePoSh()
        Try
            Dim scriptid As Integer = Integer.Parse(myICC.GetSQL("SELECT ScriptId FROM lt_scripts WHERE ScriptName = 'Habitat PoSh Maintenance' LIMIT 1"))
            ' Clears earlier upgrade requests whether or not either pass is enabled, so turning a
            ' flag off also withdraws requests still pending.
            myICC.SetSQL(String.Format("Delete FROM scheduledscripts WHERE ScriptID = {0} AND Parameters = 'MYCMD=UPGRADEPOSH|'", scriptid))

            If W_PoSh = True Then
                myICC.LogMessage("PoSh Maintenance Running PoSh Update Checks for Workstations")
                ' Major is compared as text: a row with Major '4' is picked and one with '5' is
                ' not. A computer with no row in the versions table is never picked.
                Dim r_select As String = "SELECT Distinct v.ComputerID FROM plugin_lantero_habitat_powershell_versions v LEFT JOIN computers c on v.ComputerID = c.ComputerID Where v.Major != '5' and c.LastContact > date_add(now(),interval -5 minute) and c.OS NOT Like '%server%'"
                Dim r_ds As DataSet = myICC.GetDataSet(r_select)

                For x = 0 To r_ds.Tables(0).Rows.Count - 1
                    Dim uid As Integer = Integer.Parse(CStr(r_ds.Tables(0).Rows(x)("ComputerID")))
                    Dim ScriptPriority As Boolean = False
                    Dim scheduleQuery As String = String.Format("Insert Into scheduledscripts (`ComputerID`,`ScriptID`,`NextRun`,`Interval`,`Repeat`,`Priority`,`Parameters`,`ScheduleType`,`EffectiveStartDate`) Values({0},{1},Now(),0,false,{2},'MYCMD=UPGRADEPOSH|',{3},{4})", uid, scriptid, If(ScriptPriority, "10", "8"), "1", "CURDATE()")
                    myICC.LogMessage(String.Format("Sending PoSh update request to Computer ID [{0}] ", uid))
                    myICC.SetSQL(scheduleQuery)
                Next x
                myICC.LogMessage("Powershell Updates Executed on (" & CStr(r_ds.Tables(0).Rows.Count) & ") Workstations")

            Else
                myICC.LogMessage("PoSh Maintenance Update Checks for Workstations disabled")
            End If

            If S_PoSh = True Then
                myICC.LogMessage("PoSh Maintenance Running PoSh Update Checks for Servers")
                ' Server pass. It is identical to the workstation query except for OS Like
                ' '%server%'.
                Dim r_select As String = "SELECT Distinct v.ComputerID FROM plugin_lantero_habitat_powershell_versions v LEFT JOIN computers c on v.ComputerID = c.ComputerID Where v.Major != '5' and c.LastContact > date_add(now(),interval -5 minute) and c.OS Like '%server%'"
                Dim r_ds As DataSet = myICC.GetDataSet(r_select)

                For x = 0 To r_ds.Tables(0).Rows.Count - 1
                    Dim uid As Integer = Integer.Parse(CStr(r_ds.Tables(0).Rows(x)("ComputerID")))
                    Dim ScriptPriority As Boolean = False
                    Dim scheduleQuery As String = String.Format("Insert Into scheduledscripts (`ComputerID`,`ScriptID`,`NextRun`,`Interval`,`Repeat`,`Priority`,`Parameters`,`ScheduleType`,`EffectiveStartDate`) Values({0},{1},Now(),0,false,{2},'MYCMD=UPGRADEPOSH|',{3},{4})", uid, scriptid, If(ScriptPriority, "10", "8"), "1", "CURDATE()")
                    myICC.LogMessage(String.Format("Sending PoSh update request to Computer ID [{0}] ", uid))
                    myICC.SetSQL(scheduleQuery)
                Next x
                myICC.LogMessage("Powershell Updates Executed on (" & CStr(r_ds.Tables(0).Rows.Count) & ") Servers")

            Else
                myICC.LogMessage("PoSh Maintenance Update Checks for servers disabled")
            End If

        Catch ex As Exception
            myICC.LogMessage("Powershell updates failed with -> " & ex.Message & "")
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
