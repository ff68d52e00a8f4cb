Imports LabTech.Interfaces
Imports System.IO

''' <summary>
''' Looks up a stored PowerShell command by name and runs it on a Linux, macOS or other agent,
''' returning the output or a message.
''' </summary>
Public Class ScriptFunction_POSH_command_Exec
    Implements IFunction
    Protected myICC As IControlCenter

    Public Sub Decommision() Implements IFunction.Decommision

    End Sub

    ''' <summary>
    ''' Only the agent ID and the command name are used.
    ''' </summary>
    Function Execute(parameter1 As String, parameter2 As String, parameter3 As String, parameter4 As String, ByRef userVariables As Hashtable, ByRef internalVariables As Hashtable) As String Implements IFunction.Execute

        Return runPSExec(parameter1, parameter2)

    End Function

    ReadOnly Property FunctionGUID As String Implements IFunction.FunctionGUID
        Get
            Return "4cd9d470-8a20-11ea-af5b-0efa58d4571c"
        End Get
    End Property

    ReadOnly Property FunctionName As String Implements IFunction.FunctionName
        Get
            Return "Habitat PowerShell - POSH Command Execute"
        End Get
    End Property

    Function GetParameterDescriptions() As String() Implements IFunction.GetParameterDescriptions
        Return {"AgentID", "POSH Command Name", "Not Used", "Not Used"}
    End Function

    Function GetParameterNames() As String() Implements IFunction.GetParameterNames
        Return {"Agent ID", "POSH Command Name", "Not Used", "Not Used"}
    End Function

    Public Sub Initialize(host As IControlCenter) Implements IFunction.Initialize
        myICC = host
    End Sub

    ReadOnly Property Name As String Implements IFunction.Name
        Get
            Return "Habitat PowerShell - POSH Command Execute"
        End Get
    End Property

    ''' <summary>
    ''' The launch path is chosen from the agent's OS string: Linux first, then Mac, otherwise the
    ''' cmd.exe path.
    ''' </summary>
    Private Function runPSExec(mComputerID As String, POSHCommandName As String)

        Try
            ' The agent's commands get ten minutes in all; an agent that is offline or stuck ends the function with a timeout.
            Dim deadline = DateTime.Now.AddMinutes(10)

            Dim PSOutput As String = ""
            ' The name is escaped for the SQL literal by doubling backslashes and single quotes,
            ' e.g. it's becomes it''s, and a Nothing name counts as empty; stored text that isn't
            ' Base64 makes FromBase64 throw, which the Catch reports.
            Dim theCMD As String = FromBase64(myICC.GetSQL($"SELECT CMD FROM plugin_lantero_habitat_powershell_cmds WHERE Name = '{If(POSHCommandName, "").Replace("\", "\\").Replace("'", "''")}'"))
            ' When this test fails, every branch is skipped and the empty PSOutput is returned.
            If theCMD <> "" AndAlso theCMD <> "-9999" Then
                'Lets get our Habitat POSH command for running
                'Now lets determine if Linux or Windows as this will determine how we execute the command.
                If myICC.GetComputer(CType(mComputerID, Integer)).OS.Contains("Linux") Then 'Look for LabTech Agent For Debian Linux
                    ' pwsh must be found before the command is sent; without it the branch returns
                    ' a not-found message.
                    Dim cmdID = myICC.SendCommand(CType(mComputerID, Integer), SoftTypes.Powershel, "cd /tmp/ && test -f /usr/bin/pwsh && echo ""File Exists""")
                    While CInt(myICC.GetSQL($"Select Status from commands where cmdid={cmdID}")) < CommandStatus.Executed_Failed
                        Threading.Thread.Sleep(1500)
                        If DateTime.Now > deadline Then Throw New TimeoutException()
                    End While
                    If myICC.GetCommandOutput(cmdID).Contains("File Exists") Then
                        ' UTF-16LE Base64, as -EncodedCommand requires, so the command's quoting
                        ' survives the shell.
                        cmdID = myICC.SendCommand(CType(mComputerID, Integer), SoftTypes.Powershel, "cd /tmp/ && /usr/bin/pwsh -NoProfile -ExecutionPolicy unrestricted -OutputFormat Text -EncodedCommand " & Convert.ToBase64String(Text.Encoding.Unicode.GetBytes(theCMD)))
                        While CInt(myICC.GetSQL($"Select Status from commands where cmdid={cmdID}")) < CommandStatus.Executed_Failed
                            Threading.Thread.Sleep(1500)
                            If DateTime.Now > deadline Then Throw New TimeoutException()
                        End While
                        PSOutput = myICC.GetCommandOutput(cmdID)
                    Else
                        PSOutput = "Powershell executable not found at location /usr/bin/pwsh exiting... "
                    End If
                ElseIf myICC.GetComputer(CType(mComputerID, Integer)).OS.Contains("Mac") Then 'Look for LabTech Agent For macos/Darwin
                    ' macOS looks for pwsh under /usr/local/bin rather than /usr/bin; a Linux
                    ' agent has already taken the branch above.
                    Dim cmdID = myICC.SendCommand(CType(mComputerID, Integer), SoftTypes.Powershel, "cd /tmp/ && test -f /usr/local/bin/pwsh && echo ""File Exists""")
                    While CInt(myICC.GetSQL($"Select Status from commands where cmdid={cmdID}")) < CommandStatus.Executed_Failed
                        Threading.Thread.Sleep(1500)
                        If DateTime.Now > deadline Then Throw New TimeoutException()
                    End While
                    If myICC.GetCommandOutput(cmdID).Contains("File Exists") Then
                        cmdID = myICC.SendCommand(CType(mComputerID, Integer), SoftTypes.Powershel, "cd /tmp/ && /usr/local/bin/pwsh -NoProfile -ExecutionPolicy unrestricted -OutputFormat Text -EncodedCommand " & Convert.ToBase64String(Text.Encoding.Unicode.GetBytes(theCMD)))
                        While CInt(myICC.GetSQL($"Select Status from commands where cmdid={cmdID}")) < CommandStatus.Executed_Failed
                            Threading.Thread.Sleep(1500)
                            If DateTime.Now > deadline Then Throw New TimeoutException()
                        End While
                        PSOutput = myICC.GetCommandOutput(cmdID)
                    Else
                        PSOutput = "Powershell executable not found at location /usr/local/bin/pwsh exiting... "
                    End If
                Else
                    'Lets create OneLine Script as string for now.
                    Dim OneLineScriptString As String = $"@powershell -NoProfile -ExecutionPolicy unrestricted -OutputFormat Text -EncodedCommand {Convert.ToBase64String(Text.Encoding.Unicode.GetBytes(theCMD))}"
                    'Now lets execute our file.
                    Dim cmdID = myICC.SendCommand(CType(mComputerID, Integer), SoftTypes.Powershel, "cmd.exe!!! /c " & OneLineScriptString)
                    ' Any OS string without "Linux" or "Mac" ends up here; the encoded command
                    ' runs inline through cmd.exe /c with no script file, and this loop waits for
                    ' it like the others.
                    While CInt(myICC.GetSQL($"Select Status from commands where cmdid={cmdID}")) < CommandStatus.Executed_Failed
                        Threading.Thread.Sleep(1500)
                        If DateTime.Now > deadline Then Throw New TimeoutException()
                    End While
                    PSOutput = myICC.GetCommandOutput(cmdID)
                End If
            End If
            ' The result is the command output, a pwsh not-found message, or "" when no command
            ' was found.
            Return PSOutput
        Catch ex As Exception
            ' Timeouts, Base64 decoding errors and bad agent IDs all come back as this message.
            Return "POSH Script Execute failed with -> " & ex.Message
        End Try

    End Function

    ''' <summary>
    ''' Produces the same UTF-8 Base64 form that FromBase64 reads, e.g. "hi" gives "aGk=".
    ''' </summary>
    Function ToBase64(ByVal stringToEncode As String) As String
        Dim BytestoEncode() As Byte = Text.Encoding.Utf8.GetBytes(stringToEncode)
        Return Convert.ToBase64String(BytestoEncode)
    End Function

    ''' <summary>
    ''' Unlike DecodeUTF8 in the sync class, this lets a FormatException or a null-argument error
    ''' propagate to runPSExec's Catch.
    ''' </summary>
    Function FromBase64(ByVal stringToDecode As String) As String
        Dim encodedBytes() As Byte = Convert.FromBase64String(stringToDecode)
        Return Text.Encoding.Utf8.GetString(encodedBytes)
    End Function

End Class
