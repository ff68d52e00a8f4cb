' Restarts the RMM agent on one computer through the ScreenConnect RMM+ extension, exposed to the
' LabTech host as an IFunction whose Execute hands its first parameter, an agent ID, to
' RunScreenConnect. RunScreenConnect reads the session GUID, the extension URLs, the access code,
' the allowed origin and the OS from the database. It then sends a WakeGuest request, waits two
' seconds, asks IsOnline, and if the agent answers online it posts OS-specific stop and start
' commands to ExecuteCommand. Each of those requests is an Invoke-RestMethod script run in one
' PowerShell instance. StartScreenConnect instead queues host commands that enable and start the
' agent's ScreenConnect service, polling the commands table until each one finishes, and both
' methods need the host stored by Initialize and report failures as returned text rather than
' exceptions.
Imports LabTech.Interfaces
Imports System.IO
Imports System.Threading
Imports System.Runtime.InteropServices
Imports System.ComponentModel
Imports System.Net.Mail
Imports System.Management.Automation

Public Class StalledAgents_SC_Restart
    Implements LabTech.Interfaces.IFunction
    Protected myICC As LabTech.Interfaces.IControlCenter

    ''' <summary>
    ''' Empty because the class holds no resources beyond the host reference.
    ''' </summary>
    Sub Decommision() Implements LabTech.Interfaces.IFunction.Decommision

    End Sub

    ''' <summary>
    ''' Only parameter1 is used, so the agent ID must arrive there; the two hashtables are neither
    ''' read nor written, and the returned text is either "Success" or an error message.
    ''' </summary>
    Function Execute(parameter1 As String, parameter2 As String, parameter3 As String, parameter4 As String, ByRef userVariables As Hashtable, ByRef internalVariables As Hashtable) As String Implements LabTech.Interfaces.IFunction.Execute
        Return RunScreenConnect(parameter1)

    End Function


    ''' <summary>
    ''' A fixed constant, so every load of this class reports the same GUID to the host.
    ''' </summary>
    Public ReadOnly Property FunctionGUID() As String Implements LabTech.Interfaces.IFunction.FunctionGUID
        Get
            Return "2f3541be-16ca-11ea-8e95-0efa58d4571c"
        End Get
    End Property

    Public ReadOnly Property FunctionName() As String Implements LabTech.Interfaces.IFunction.FunctionName
        Get
            Return "Habitat Stalled Agent - Restart Failed Agents via ScreenConnect"
        End Get
    End Property

    ''' <summary>
    ''' Only the first slot carries a value; the other three are placeholders that Execute ignores.
    ''' </summary>
    Public Function GetParameterDescriptions() As String() Implements LabTech.Interfaces.IFunction.GetParameterDescriptions
        Return {
            "AgentID",
            "Not Used",
            "Not Used",
            "Not Used"
                    }
    End Function

    Function GetParameterNames() As String() Implements LabTech.Interfaces.IFunction.GetParameterNames
        Return {"Agent ID", "Not Used", "Not Used", "Not Used"}
    End Function

    ''' <summary>
    ''' Both worker methods call myICC, so Initialize must run before Execute; without it the first
    ''' GetSQL throws inside the Try and the call returns the error text instead of restarting
    ''' anything.
    ''' </summary>
    Public Sub Initialize(host As IControlCenter) Implements IFunction.Initialize
        myICC = host
    End Sub

    ''' <summary>
    ''' Returns the same text as FunctionName.
    ''' </summary>
    Public ReadOnly Property Name() As String Implements LabTech.Interfaces.IFunction.Name
        Get
            Return "Habitat Stalled Agent - Restart Failed Agents via ScreenConnect"
        End Get
    End Property


    '#################################################################
    '#################################################################
    '                     Subroutines and Functions
    '#################################################################
    '#################################################################

    Private Function RunScreenConnect(ComputerID As String)
        ' Stays empty on the happy path; any text put here replaces "Success" as the return value
        ' at the end.
        Dim result As String = ""
        Try

            Dim ScreenconnectAccessCode As String = ""
            Dim ScreenConnectSessionGUID As String = ""
            Dim screenConnectURL As String = ""
            Dim screenconnectOnlineCheckURL As String = ""
            Dim ScreenConnectExecuteURL As String = ""
            Dim ScreenConnectRMMPlus_AccessCode As String = ""
            Dim screenconnectOrigin As String = ""
            Dim SCPSCommand As String = ""
            Dim AgentOS As String = ""
            ' Backslashes are doubled before quotes so the value stays one MySQL string literal,
            ' for example O'Neil becomes O''Neil; the GUID and OS queries both use this escaped
            ' copy.
            Dim sqlComputerID As String = (ComputerID & "").Replace("\", "\\").Replace("'", "''")

            ' Appending "" turns Nothing into ""; a missing row comes back as "-9999", so the checks below test both.
            ScreenConnectSessionGUID = myICC.GetSQL(String.Format("SELECT SessionGUID FROM plugin_screenconnect_scinstalled WHERE ComputerID = '{0}'", sqlComputerID)) & ""

            ' The three URLs share the URL:Port prefix from plugin_screenconnect_config and differ
            ' only in the final method name, WakeGuest, IsOnline or ExecuteCommand.
            screenConnectURL = myICC.GetSQL(String.Format("SELECT CONCAT(URL,':',Port,'/App_Extensions/8e78224d-79db-4dbb-b62a-833276b46c6e/Service.ashx/WakeGuest') FROM plugin_screenconnect_config")) & ""
            screenconnectOnlineCheckURL = myICC.GetSQL(String.Format("SELECT CONCAT(URL,':',Port,'/App_Extensions/8e78224d-79db-4dbb-b62a-833276b46c6e/Service.ashx/IsOnline') FROM plugin_screenconnect_config")) & ""
            ScreenConnectExecuteURL = myICC.GetSQL(String.Format("SELECT CONCAT(URL,':',Port,'/App_Extensions/8e78224d-79db-4dbb-b62a-833276b46c6e/Service.ashx/ExecuteCommand') FROM plugin_screenconnect_config")) & ""

            ' The access code and the optional Origin value come from the plugin's own name/value
            ' property table, while the OS text decides which restart commands are sent.
            ScreenConnectRMMPlus_AccessCode = myICC.GetSQL(String.Format("SELECT `Value` from plugin_lantero_habitat_properties where `Name` = 'ScreenConnectRMM+AccessCode'")) & ""
            screenconnectOrigin = myICC.GetSQL(String.Format("SELECT `Value` from plugin_lantero_habitat_properties where `Name` = 'ScreenConnectRMM+AllowedOrigin'")) & ""
            AgentOS = myICC.GetSQL(String.Format("SELECT `OS` from computers where `computerID` = '{0}'", sqlComputerID)) & ""

            ' The access code is checked before the session GUID, so when both are missing the
            ' caller sees only the access-code message.
            If (ScreenConnectRMMPlus_AccessCode = "" OrElse ScreenConnectRMMPlus_AccessCode = "-9999") Then
                result = String.Format("The ScreenConnect RMM+ Access Code does not look to be set. Please set access code and verify that plugin is installed first. {0}", vbCrLf, ComputerID)
                Return result
            End If

            If (ScreenConnectSessionGUID = "" OrElse ScreenConnectSessionGUID = "-9999") Then
                result = String.Format("The ScreenConnect Session GUID for {1} does not exist. Verify that ScreenConnect is installed on agent.{0}", vbCrLf, ComputerID)
                Return result
            End If

            ' Single quotes are doubled so the values stay inside the PowerShell string literals
            screenConnectURL = screenConnectURL.Replace("'", "''")
            screenconnectOnlineCheckURL = screenconnectOnlineCheckURL.Replace("'", "''")
            ScreenConnectExecuteURL = ScreenConnectExecuteURL.Replace("'", "''")
            ScreenConnectRMMPlus_AccessCode = ScreenConnectRMMPlus_AccessCode.Replace("'", "''")
            ScreenConnectSessionGUID = ScreenConnectSessionGUID.Replace("'", "''")
            screenconnectOrigin = screenconnectOrigin.Replace("'", "''")

            Dim SCPSCommand_headers As String = ""

            ' The Origin header is added only when an allowed origin is configured; the body is a
            ' JSON array of the access code followed by the session GUID, the same pair every
            ' request below starts with.
            If (screenconnectOrigin <> "") Then
                SCPSCommand_headers = "-headers @{Origin= '" & screenconnectOrigin & "'}"
                SCPSCommand = String.Format("Invoke-RestMethod -Method Post -Uri '{0}' -Body '[""{1}"", ""{2}""]' -ContentType 'application/json' {3} ", screenConnectURL, ScreenConnectRMMPlus_AccessCode, ScreenConnectSessionGUID, SCPSCommand_headers)
            Else
                SCPSCommand = String.Format("Invoke-RestMethod -Method Post -Uri '{0}' -Body '[""{1}"", ""{2}""]' -ContentType 'application/json' ", screenConnectURL, ScreenConnectRMMPlus_AccessCode, ScreenConnectSessionGUID)
            End If


            ' This first command is the WakeGuest request; its output is overwritten by the next
            ' Invoke and never examined.
            Dim shellCommand As PSCommand = New PSCommand
            shellCommand.AddScript(SCPSCommand)


            ' Powershell configuration
            Dim Shell As PowerShell = PowerShell.Create
            Shell.Commands = shellCommand

            ' Invoke command
            Dim output As Collections.ObjectModel.Collection(Of PSObject) = Shell.Invoke
            ' The online check always starts two seconds after the wake request has returned.
            Thread.Sleep(2000)


            'Check to see if the computer is online
            Dim onlineCheck As String = "-"

            ' Because onlineCheck starts as "-", a failure anywhere in this block leaves it
            ' counting as offline, so no restart is sent and the message set in the Catch is
            ' returned instead of "Success".
            Try
                If (screenconnectOrigin <> "") Then
                    SCPSCommand = String.Format("Invoke-RestMethod -Method Post -Uri '{0}' -Body '[""{1}"", ""{2}""]' -ContentType 'application/json' {3} ", screenconnectOnlineCheckURL, ScreenConnectRMMPlus_AccessCode, ScreenConnectSessionGUID, SCPSCommand_headers)
                Else
                    SCPSCommand = String.Format("Invoke-RestMethod -Method Post -Uri '{0}' -Body '[""{1}"", ""{2}""]' -ContentType 'application/json' ", screenconnectOnlineCheckURL, ScreenConnectRMMPlus_AccessCode, ScreenConnectSessionGUID)
                End If

                ' A new PSCommand per request: AddScript appends to the pipeline, which would send the earlier requests again.
                shellCommand = New PSCommand
                shellCommand.AddScript(SCPSCommand)
                Shell.Commands = shellCommand
                output = Shell.Invoke
                ' If the reply produced no objects, output(0) throws and the Catch takes over;
                ' appending "" guards against a Nothing string.
                onlineCheck = String.Format(output(0).ToString) & ""
            Catch ex As Exception
                result = String.Format("Agents online status from Screenconnect is unavailable {0}", vbCrLf)
            End Try

            ' Any reply containing a hyphen counts as not online. The host's OS text reads "...Linux..."
            ' or "...(Darwin ...)", so those two tests ignore case.
            If Not onlineCheck.Contains("-") Then
                'The command runs are different depending on the OS type.
                If (AgentOS.Contains("Windows")) Then
                    ' On Windows three ExecuteCommand requests go out in order, stopping the
                    ' service, force-killing LTSVC.exe and starting the service again, so a
                    ' process the stop left running is ended before the start; each body adds the
                    ' command text and "15" as the third and fourth array elements.
                    If (screenconnectOrigin <> "") Then
                        SCPSCommand = String.Format("Invoke-RestMethod -Method Post -Uri '{0}' -Body '[""{1}"", ""{2}"", ""net stop ltservice"", ""15""]' -ContentType 'application/json' {3} ", ScreenConnectExecuteURL, ScreenConnectRMMPlus_AccessCode, ScreenConnectSessionGUID, SCPSCommand_headers)
                    Else
                        SCPSCommand = String.Format("Invoke-RestMethod -Method Post -Uri '{0}' -Body '[""{1}"", ""{2}"", ""net stop ltservice"", ""15""]' -ContentType 'application/json' ", ScreenConnectExecuteURL, ScreenConnectRMMPlus_AccessCode, ScreenConnectSessionGUID)
                    End If
                    shellCommand = New PSCommand
                    shellCommand.AddScript(SCPSCommand)
                    Shell.Commands = shellCommand
                    output = Shell.Invoke
                    ' The replies from these requests are not read, so reaching the end without an
                    ' exception returns "Success" whatever the remote commands did.
                    If (screenconnectOrigin <> "") Then
                        SCPSCommand = String.Format("Invoke-RestMethod -Method Post -Uri '{0}' -Body '[""{1}"", ""{2}"", ""taskkill /im LTSVC.exe /f"", ""15""]' -ContentType 'application/json' {3} ", ScreenConnectExecuteURL, ScreenConnectRMMPlus_AccessCode, ScreenConnectSessionGUID, SCPSCommand_headers)
                    Else
                        SCPSCommand = String.Format("Invoke-RestMethod -Method Post -Uri '{0}' -Body '[""{1}"", ""{2}"", ""taskkill /im LTSVC.exe /f"", ""15""]' -ContentType 'application/json' ", ScreenConnectExecuteURL, ScreenConnectRMMPlus_AccessCode, ScreenConnectSessionGUID)
                    End If
                    shellCommand = New PSCommand
                    shellCommand.AddScript(SCPSCommand)
                    Shell.Commands = shellCommand
                    output = Shell.Invoke
                    If (screenconnectOrigin <> "") Then
                        SCPSCommand = String.Format("Invoke-RestMethod -Method Post -Uri '{0}' -Body '[""{1}"", ""{2}"", ""net start ltservice"", ""15""]' -ContentType 'application/json' {3} ", ScreenConnectExecuteURL, ScreenConnectRMMPlus_AccessCode, ScreenConnectSessionGUID, SCPSCommand_headers)
                    Else
                        SCPSCommand = String.Format("Invoke-RestMethod -Method Post -Uri '{0}' -Body '[""{1}"", ""{2}"", ""net start ltservice"", ""15""]' -ContentType 'application/json' ", ScreenConnectExecuteURL, ScreenConnectRMMPlus_AccessCode, ScreenConnectSessionGUID)
                    End If
                    shellCommand = New PSCommand
                    shellCommand.AddScript(SCPSCommand)
                    Shell.Commands = shellCommand
                    output = Shell.Invoke
                ElseIf (AgentOS.ToLower().Contains("darwin")) Then
                    If (screenconnectOrigin <> "") Then
                        SCPSCommand = String.Format("Invoke-RestMethod -Method Post -Uri '{0}' -Body '[""{1}"", ""{2}"", ""launchctl unload /Library/LaunchDaemons/com.labtechsoftware.LTSvc.plist"", ""15""]' -ContentType 'application/json' {3} ", ScreenConnectExecuteURL, ScreenConnectRMMPlus_AccessCode, ScreenConnectSessionGUID, SCPSCommand_headers)
                    Else
                        SCPSCommand = String.Format("Invoke-RestMethod -Method Post -Uri '{0}' -Body '[""{1}"", ""{2}"", ""launchctl unload /Library/LaunchDaemons/com.labtechsoftware.LTSvc.plist"", ""15""]' -ContentType 'application/json' ", ScreenConnectExecuteURL, ScreenConnectRMMPlus_AccessCode, ScreenConnectSessionGUID)
                    End If
                    shellCommand = New PSCommand
                    shellCommand.AddScript(SCPSCommand)
                    Shell.Commands = shellCommand
                    output = Shell.Invoke
                    If (screenconnectOrigin <> "") Then
                        SCPSCommand = String.Format("Invoke-RestMethod -Method Post -Uri '{0}' -Body '[""{1}"", ""{2}"", ""launchctl unload /Library/LaunchDaemons/com.labtechsoftware.LTTray.plist"", ""15""]' -ContentType 'application/json' {3} ", ScreenConnectExecuteURL, ScreenConnectRMMPlus_AccessCode, ScreenConnectSessionGUID, SCPSCommand_headers)
                    Else
                        SCPSCommand = String.Format("Invoke-RestMethod -Method Post -Uri '{0}' -Body '[""{1}"", ""{2}"", ""launchctl unload /Library/LaunchDaemons/com.labtechsoftware.LTTray.plist"", ""15""]' -ContentType 'application/json' ", ScreenConnectExecuteURL, ScreenConnectRMMPlus_AccessCode, ScreenConnectSessionGUID)
                    End If
                    shellCommand = New PSCommand
                    shellCommand.AddScript(SCPSCommand)
                    Shell.Commands = shellCommand
                    output = Shell.Invoke
                    If (screenconnectOrigin <> "") Then
                        SCPSCommand = String.Format("Invoke-RestMethod -Method Post -Uri '{0}' -Body '[""{1}"", ""{2}"", ""launchctl load /Library/LaunchDaemons/com.labtechsoftware.LTSvc.plist"", ""15""]' -ContentType 'application/json' {3} ", ScreenConnectExecuteURL, ScreenConnectRMMPlus_AccessCode, ScreenConnectSessionGUID, SCPSCommand_headers)
                    Else
                        SCPSCommand = String.Format("Invoke-RestMethod -Method Post -Uri '{0}' -Body '[""{1}"", ""{2}"", ""launchctl load /Library/LaunchDaemons/com.labtechsoftware.LTSvc.plist"", ""15""]' -ContentType 'application/json' ", ScreenConnectExecuteURL, ScreenConnectRMMPlus_AccessCode, ScreenConnectSessionGUID)
                    End If
                    shellCommand = New PSCommand
                    shellCommand.AddScript(SCPSCommand)
                    Shell.Commands = shellCommand
                    output = Shell.Invoke
                    If (screenconnectOrigin <> "") Then
                        SCPSCommand = String.Format("Invoke-RestMethod -Method Post -Uri '{0}' -Body '[""{1}"", ""{2}"", ""launchctl load /Library/LaunchDaemons/com.labtechsoftware.LTTray.plist"", ""15""]' -ContentType 'application/json' {3} ", ScreenConnectExecuteURL, ScreenConnectRMMPlus_AccessCode, ScreenConnectSessionGUID, SCPSCommand_headers)
                    Else
                        SCPSCommand = String.Format("Invoke-RestMethod -Method Post -Uri '{0}' -Body '[""{1}"", ""{2}"", ""launchctl load /Library/LaunchDaemons/com.labtechsoftware.LTTray.plist"", ""15""]' -ContentType 'application/json' ", ScreenConnectExecuteURL, ScreenConnectRMMPlus_AccessCode, ScreenConnectSessionGUID)
                    End If
                    shellCommand = New PSCommand
                    shellCommand.AddScript(SCPSCommand)
                    Shell.Commands = shellCommand
                    output = Shell.Invoke
                ElseIf (AgentOS.ToLower().Contains("linux")) Then
                    If (screenconnectOrigin <> "") Then
                        SCPSCommand = String.Format("Invoke-RestMethod -Method Post -Uri '{0}' -Body '[""{1}"", ""{2}"", ""linux_agent stop"", ""15""]' -ContentType 'application/json' {3} ", ScreenConnectExecuteURL, ScreenConnectRMMPlus_AccessCode, ScreenConnectSessionGUID, SCPSCommand_headers)
                    Else
                        SCPSCommand = String.Format("Invoke-RestMethod -Method Post -Uri '{0}' -Body '[""{1}"", ""{2}"", ""linux_agent stop"", ""15""]' -ContentType 'application/json' ", ScreenConnectExecuteURL, ScreenConnectRMMPlus_AccessCode, ScreenConnectSessionGUID)
                    End If
                    shellCommand = New PSCommand
                    shellCommand.AddScript(SCPSCommand)
                    Shell.Commands = shellCommand
                    output = Shell.Invoke
                    If (screenconnectOrigin <> "") Then
                        SCPSCommand = String.Format("Invoke-RestMethod -Method Post -Uri '{0}' -Body '[""{1}"", ""{2}"", ""linux_agent start"", ""15""]' -ContentType 'application/json' {3} ", ScreenConnectExecuteURL, ScreenConnectRMMPlus_AccessCode, ScreenConnectSessionGUID, SCPSCommand_headers)
                    Else
                        SCPSCommand = String.Format("Invoke-RestMethod -Method Post -Uri '{0}' -Body '[""{1}"", ""{2}"", ""linux_agent start"", ""15""]' -ContentType 'application/json' ", ScreenConnectExecuteURL, ScreenConnectRMMPlus_AccessCode, ScreenConnectSessionGUID)
                    End If
                    shellCommand = New PSCommand
                    shellCommand.AddScript(SCPSCommand)
                    Shell.Commands = shellCommand
                    output = Shell.Invoke
                Else
                    'The OS Type look to be mobile or an appliance and are excluded from the restart command.
                End If
            End If

        Catch ex As Exception
            ' Any exception thrown here, such as a database or PowerShell failure, replaces any
            ' earlier message with one naming the agent ID.
            result = String.Format("Habitat Stalled Agent Restart Error: for Agent ID [{0}]  Error -> [{1}]", ComputerID, ex.Message)
        End Try

        ' The early returns for missing settings have already left the method, so a non-empty
        ' result here comes only from the online-check Catch or from this outer Catch.
        If result <> "" Then
            Return result
        Else
            Return "Success"
        End If

    End Function


    ''' <summary>
    ''' Reads the agent's ScreenConnect service entry from the services table, switches it to
    ''' automatic start when it is disabled, and then sends command 58 with the service name; it
    ''' returns "Success" or an error message.
    ''' </summary>
    Friend Function StartScreenConnect(ComputerID As String)

        Dim result As String = ""
        Try

            Dim ServiceName As String = ""
            Dim ServiceState As String = ""
            Dim ServiceStartup As String = ""
            Dim retId As Integer
            Dim output As String
            ' The same escaping as in RunScreenConnect; the three queries below each match any
            ' service whose name contains "ScreenConnect".
            Dim sqlComputerID As String = (ComputerID & "").Replace("\", "\\").Replace("'", "''")

            ServiceName = myICC.GetSQL(String.Format("SELECT Name FROM services Where ComputerID = '{0}' and Name like '%ScreenConnect%';", sqlComputerID)) & ""
            ServiceState = myICC.GetSQL(String.Format("SELECT State FROM services Where ComputerID = '{0}' and Name like '%ScreenConnect%';", sqlComputerID)) & ""
            ServiceStartup = myICC.GetSQL(String.Format("SELECT Startup FROM services Where ComputerID = '{0}' and Name like '%ScreenConnect%';", sqlComputerID)) & ""

            If (ServiceStartup.Contains("Disabled")) Then

                ' Double quotes are stripped from the name so it cannot end the quoted argument,
                ' for example ScreenConnect Client (abc) gives sc config "ScreenConnect Client
                ' (abc)" start= auto.
                Dim strCmd As String = String.Format("sc config ""{0}"" start= auto", ServiceName.Replace("""", ""))
                ' CInt(ComputerID) throws for a non-numeric ID, which the Catch turns into the
                ' error message before any command is queued.
                retId = myICC.SendCommand(CInt(ComputerID), SoftTypes.Powershel, "cmd!!! /C " & strCmd)

                ' Polls every two seconds until the command's Status reaches CommandStatus.Executed_Failed. A non-numeric
                ' Status makes CInt throw.
                While CInt(myICC.GetSQL("Select Status from commands where cmdid=" & retId)) < CommandStatus.Executed_Failed
                    Thread.Sleep(2000)
                End While
                output = myICC.GetCommandOutput(retId)
            End If

            ' This command is sent whether or not the startup type had to be changed, and it takes
            ' the unescaped service name as its only argument.
            retId = myICC.SendCommand(CInt(ComputerID), 58, ServiceName)

            ' The same poll as above with no time limit: the method blocks, two seconds at a time,
            ' until the host records a status at or above Executed_Failed.
            While CInt(myICC.GetSQL("Select Status from commands where cmdid=" & retId)) < CommandStatus.Executed_Failed
                Thread.Sleep(2000)
            End While
            output = myICC.GetCommandOutput(retId)

        Catch ex As Exception
            ' Any failure, from a query, a conversion or SendCommand, ends the method with this
            ' prefixed message.
            result = "RMM+ Start ScreenConnect Agent Error:" & ex.Message
        End Try

        If result <> "" Then
            Return result
        Else
            Return "Success"
        End If
    End Function


End Class
