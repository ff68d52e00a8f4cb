Imports LabTech.Interfaces
Imports System.IO

''' <summary>
''' Runs a PowerShell command on a Linux agent through /usr/bin/pwsh and returns its output to the
''' calling script.
''' </summary>
Public Class ScriptFunction_LinuxPOSH_Exec
    Implements IFunction
    Protected myICC As IControlCenter

    Public Sub Decommision() Implements IFunction.Decommision

    End Sub

    ''' <summary>
    ''' Parameters 3 and 4 and both hashtables are ignored.
    ''' </summary>
    Function Execute(parameter1 As String, parameter2 As String, parameter3 As String, parameter4 As String, ByRef userVariables As Hashtable, ByRef internalVariables As Hashtable) As String Implements IFunction.Execute

        Return runPSExec(parameter1, parameter2)

    End Function

    ReadOnly Property FunctionGUID As String Implements IFunction.FunctionGUID
        Get
            Return "7639718d-5264-11ea-a5c7-0efa58d4571c"
        End Get
    End Property

    ReadOnly Property FunctionName As String Implements IFunction.FunctionName
        Get
            Return "Habitat PowerShell - Linux POSH Execute"
        End Get
    End Property

    Function GetParameterDescriptions() As String() Implements IFunction.GetParameterDescriptions
        Return {"AgentID", "POSH Command", "Not Used", "Not Used"}
    End Function

    Function GetParameterNames() As String() Implements IFunction.GetParameterNames
        Return {"Agent ID", "POSH Command", "Not Used", "Not Used"}
    End Function

    Public Sub Initialize(host As IControlCenter) Implements IFunction.Initialize
        myICC = host
    End Sub

    ReadOnly Property Name As String Implements IFunction.Name
        Get
            Return "Habitat PowerShell - Linux POSH Execute"
        End Get
    End Property

    ''' <summary>
    ''' Sends two agent commands in order, a probe for pwsh and then the encoded command, and polls
    ''' the commands table every 1.5 seconds for each.
    ''' </summary>
    Private Function runPSExec(mComputerID As String, POSHCommand As String)

        Try
            ' The agent's commands get ten minutes in all; an agent that is offline or stuck ends the function with a timeout.
            Dim deadline = DateTime.Now.AddMinutes(10)

            Dim cmdID As Integer
            'Lets first ensure this is a linux system
            If myICC.GetComputer(CType(mComputerID, Integer)).OS.Contains("Linux") Then
                ' The probe echoes "File Exists" only when test -f succeeds, so a missing pwsh
                ' leaves that text out of the output.
                cmdID = myICC.SendCommand(CType(mComputerID, Integer), SoftTypes.Powershel, "cd /tmp/ && test -f /usr/bin/pwsh && echo ""File Exists""")
                While CInt(myICC.GetSQL($"Select Status from commands where cmdid={cmdID}")) < CommandStatus.Executed_Failed
                    Threading.Thread.Sleep(1500)
                    If DateTime.Now > deadline Then Throw New TimeoutException()
                End While
                If myICC.GetCommandOutput(cmdID).Contains("File Exists") Then
                    ' -EncodedCommand takes Base64 of UTF-16LE bytes, so quotes and shell
                    ' characters in the command pass through the shell unchanged; e.g. "ls"
                    ' becomes bABzAA==.
                    cmdID = myICC.SendCommand(CType(mComputerID, Integer), SoftTypes.Powershel, "cd /tmp/ && /usr/bin/pwsh -NoProfile -ExecutionPolicy unrestricted -OutputFormat Text -EncodedCommand " & Convert.ToBase64String(Text.Encoding.Unicode.GetBytes(POSHCommand)))
                    While CInt(myICC.GetSQL($"Select Status from commands where cmdid={cmdID}")) < CommandStatus.Executed_Failed
                        Threading.Thread.Sleep(1500)
                        If DateTime.Now > deadline Then Throw New TimeoutException()
                    End While
                    ' The raw output is returned as it is, whether the command succeeded or
                    ' failed.
                    Return myICC.GetCommandOutput(cmdID)
                Else
                    Return "Linux Powershell install maybe missing, /usr/bin/pwsh was not found."
                End If
            Else
                Return "This agent does not appear to be a Linux OS."
            End If

        Catch ex As Exception
            ' Timeouts, and agent IDs that CType can't turn into an Integer, come back as text
            ' here.
            Return "Linux POSH Execute failed with -> " & ex.Message
        End Try

    End Function

End Class
