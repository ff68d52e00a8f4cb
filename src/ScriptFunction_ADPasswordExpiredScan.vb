Imports LabTech.Interfaces
Imports System.IO

''' <summary>
''' Called from a script with an agent ID and an LDAP root; it uploads the embedded scan script to
''' the agent, runs it, and replaces that client's rows in plugin_lantero_habitat_expiry_email with
''' the parsed results.
''' </summary>
Public Class ScriptFunction_ADPasswordExpiredScan
    Implements IFunction
    Protected myICC As IControlCenter

    Public Sub Decommision() Implements IFunction.Decommision

    End Sub

    ''' <summary>
    ''' Only the first two parameters are used; the returned text is the result the calling script
    ''' receives, either "Success" or a message.
    ''' </summary>
    Function Execute(parameter1 As String, parameter2 As String, parameter3 As String, parameter4 As String, ByRef userVariables As Hashtable, ByRef internalVariables As Hashtable) As String Implements IFunction.Execute

        Return runPSExec(parameter1, parameter2)

    End Function

    ReadOnly Property FunctionGUID As String Implements IFunction.FunctionGUID
        Get
            Return "b9948a94-6f88-11ea-929b-0efa58d4571c"
        End Get
    End Property

    ReadOnly Property FunctionName As String Implements IFunction.FunctionName
        Get
            Return "Habitat AD Password Expired Scan"
        End Get
    End Property

    ''' <summary>
    ''' Descriptions and names are positional and match parameter1 to parameter4 of Execute.
    ''' </summary>
    Function GetParameterDescriptions() As String() Implements IFunction.GetParameterDescriptions
        Return {"Agent ID", "LDAPRoot", "Not Used", "Not Used"}
    End Function

    Function GetParameterNames() As String() Implements IFunction.GetParameterNames
        Return {"Agent ID", "LDAPRoot", "Not Used", "Not Used"}
    End Function

    Public Sub Initialize(host As IControlCenter) Implements IFunction.Initialize
        myICC = host
    End Sub

    ReadOnly Property Name As String Implements IFunction.Name
        Get
            Return "Habitat AD Password Expired Scan"
        End Get
    End Property

    ''' <summary>
    ''' Sends two agent commands in order, first writing the script file and then running it, and
    ''' polls the commands table once a second for each; failures come back as message strings
    ''' rather than exceptions.
    ''' </summary>
    Private Function runPSExec(ComputerID As String, LDAPRoot As String)

        Try
            ' The agent's commands get ten minutes in all; an agent that is offline or stuck ends the function with a timeout.
            Dim deadline = DateTime.Now.AddMinutes(10)

            Dim PSCommand As String = Nothing
            Dim cmdID As Integer
            Dim PSOutput As String = ""
            Dim tmpDirectory = "c:\windows\ltsvc\"

            ' This client ID takes the place of the %clientid% marker in every result row, so the
            ' Delete and Insert below touch only this client.
            Dim clientID As String = CStr(myICC.GetComputer(CInt(ComputerID)).ClientID)

            ' String.Contains is case-sensitive, so only OS strings containing "Windows" exactly
            ' are scanned.
            If myICC.GetComputer(CType(ComputerID, Integer)).OS.Contains("Windows") Then

                Dim scriptLocation As String = $"{tmpDirectory}HabitatADScan.ps1"
                'lets write out our powershell script file
                Dim StringToSend As String = scriptLocation & "!!!!!" & Convert.ToString(My.Resources.HabitatADPasswordScan)
                ' Every @LDAPRoot@ marker in the embedded script text becomes the LDAPRoot
                ' parameter before the text is sent.
                StringToSend = StringToSend.Replace("@LDAPRoot@", LDAPRoot)

                ' The payload is the target path and the script text joined by "!!!!!"; the output
                ' check below decides whether the file was written.
                cmdID = myICC.SendCommand(CType(ComputerID, Integer), SoftTypes.PatchManagerScript, StringToSend)
                ' Statuses below Executed_Failed count as unfinished; any status at or above it
                ' ends the wait, including failure.
                While CInt(myICC.GetSQL($"Select Status from commands where cmdid={cmdID}")) < CommandStatus.Executed_Failed
                    Threading.Thread.Sleep(1000)
                    If DateTime.Now > deadline Then Throw New TimeoutException()
                End While
                PSOutput = myICC.GetCommandOutput(cmdID)
                ' This is a substring test, so any output that contains "OK" counts as a written
                ' file.
                If PSOutput.Contains("OK") Then
                    PSCommand = $"@powershell -NoProfile -ExecutionPolicy unrestricted -File {scriptLocation}"
                    cmdID = myICC.SendCommand(CType(ComputerID, Integer), SoftTypes.Powershel, "cmd!!! /C " & PSCommand)

                    While CInt(myICC.GetSQL($"Select Status from commands where cmdid={cmdID}")) < CommandStatus.Executed_Failed
                        Threading.Thread.Sleep(1000)
                        If DateTime.Now > deadline Then Throw New TimeoutException()
                    End While

                    'So the LDAP scan returns an array (password expire date , UPN of AD account) we need to process this data for the module to consume.
                    PSOutput = myICC.GetCommandOutput(cmdID)

                    ' Only the ('%clientid%','UPN','Name',DaysLeft) rows are taken from the output, as values, so the agent's text never runs as SQL.
                    Dim OutputWithClient = String.Join(",", From row As Text.RegularExpressions.Match In Text.RegularExpressions.Regex.Matches(PSOutput, "\('%clientid%','((?:[^']|'')*)','((?:[^']|'')*)',(-?\d+)\)")
                                                            Select $"('{clientID}','{row.Groups(1).Value.Replace("\", "\\")}','{row.Groups(2).Value.Replace("\", "\\")}',{row.Groups(3).Value})")
                    ' With client 12 and output ('%clientid%','u1','User One',5), this becomes
                    ' ('12','u1','User One',5); several rows are joined by commas, and doubled
                    ' quotes stay as SQL escapes while backslashes are doubled.
                    If OutputWithClient <> "" Then
                        ' Delete and Insert go out in one SetSQL call, so the client's old rows
                        ' give way to the new set; when nothing matched, the old rows are kept.
                        Dim sSQL As String = $"Delete from plugin_lantero_habitat_expiry_email WHERE ClientID = '{clientID}'; INSERT INTO  plugin_lantero_habitat_expiry_email (ClientID, UPN, Name, DaysLeft) Values {OutputWithClient};"
                        myICC.SetSQL(sSQL)
                        ' LastRun is stamped again, but only after results were stored.
                        Dim SQL2 As String = "UPDATE plugin_lantero_habitat_expiry_configure SET LastRun = NOW() Where ComputerID = " & CInt(ComputerID)
                        myICC.SetSQL(SQL2)
                        Return "Success"
                    Else
                        Return "AD Script did not return expected value"
                    End If
                Else
                    Return "LDAP Scan File Creation Failed"
                End If
            Else
                Return "This agent does not appear to be a Windows AD server OS."
            End If

        Catch ex As Exception
            ' Timeouts from the polling loops and failed ComputerID conversions end here as a
            ' message.
            Return "LDAP Scan Execute failed with -> " & ex.Message
        End Try

    End Function

End Class
