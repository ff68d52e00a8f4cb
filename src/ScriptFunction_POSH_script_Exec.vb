Imports System.Text
Imports LabTech.Interfaces

''' <summary>
''' Script function the host calls through IFunction. Execute hands its first three parameters to
''' runPSExec, which looks up a stored PowerShell script by name, stages it on one agent, runs it
''' there and returns the output of that run as text.
''' </summary>
Public Class ScriptFunction_POSH_script_Exec : Implements IFunction
    ''' <summary>
    ''' Set by Initialize. Every database query, computer lookup and command send in runPSExec goes
    ''' through this host, so Initialize has to run before Execute.
    ''' </summary>
    Protected myICC As IControlCenter
    Public Sub Decommision() Implements IFunction.Decommision
    End Sub

    ''' <summary>
    ''' Execute reads only three parameters: parameter1 is the agent ID, parameter2 the script name
    ''' and parameter3 the extra arguments. parameter4 and both hashtables are left untouched, and
    ''' whatever runPSExec returns, script output or failure text, becomes the result.
    ''' </summary>
    Public Function Execute(ByVal parameter1 As String, ByVal parameter2 As String, ByVal parameter3 As String, ByVal parameter4 As String, ByRef userVariables As Hashtable, ByRef internalVariables As Hashtable) As String Implements IFunction.Execute
        Return runPSExec(parameter1, parameter2, parameter3)
    End Function

    Public ReadOnly Property FunctionGUID As String Implements IFunction.FunctionGUID
        Get
            Return "94e7a77d-8a1c-11ea-af5b-0efa58d4571c"
        End Get
    End Property

    Public ReadOnly Property FunctionName As String Implements IFunction.FunctionName
        Get
            Return "Habitat PowerShell - POSH Script Execute"
        End Get
    End Property

    Public Function GetParameterDescriptions() As String() Implements IFunction.GetParameterDescriptions
        ' Entries line up by position with parameter1 through parameter4 of Execute, and Execute
        ' never reads the fourth.
        Return New String() _
            {
                "AgentID",
                "POSH Script Name",
                "Optional Prams",
                "Not Used"
            }
    End Function

    Public Function GetParameterNames() As String() Implements IFunction.GetParameterNames
        Return New String() _
            {
                "Agent ID",
                "POSH Script Name",
                "Optional Prams",
                "Not Used"
            }
    End Function

    Public Sub Initialize(host As IControlCenter) Implements IFunction.Initialize
        myICC = host
    End Sub

    Public ReadOnly Property Name As String Implements IFunction.Name
        Get
            Return "Habitat PowerShell - POSH Script Execute"
        End Get
    End Property


    ''' <summary>
    ''' Sends three commands to the agent in strict order: write the Base64 script text to a temp
    ''' .txt file, decode that file with PowerShell into a .ps1 file, then run the .ps1. Each
    ''' command must reach a finished status before the next is sent, because each one reads what
    ''' the previous one wrote.
    ''' </summary>
    Private Function runPSExec(mComputerID As String, POSHScriptName As String, OptPrams As String)
        Try
            ' The agent's commands get ten minutes in all; an agent that is offline or stuck ends the function with a timeout.
            Dim deadline = DateTime.Now.AddMinutes(10)
            Dim result As String = ""
            ' Backslashes and single quotes are doubled so the name fits inside the quoted SQL
            ' literal below; for example Bob's\Tool becomes Bob''s\\Tool.
            Dim safeScriptName As String = Replace(Replace(POSHScriptName, "\", "\\"), "'", "''")
            ' The CMD column holds the script body as Base64, which is decoded to UTF-8 text here.
            ' A value that is not valid Base64 throws and ends in the failure message from the
            ' Catch.
            Dim POSHContents As String = FromBase64(myICC.GetSQL($"SELECT CMD FROM plugin_p4a_habitat_powershell_scripts WHERE Name = '{safeScriptName}'"))
            ' An empty body or -9999 sends nothing to the agent, and the function then returns an
            ' empty string.
            If POSHContents <> "" AndAlso
                POSHContents <> "-9999" Then
                ' The computer's OS text picks the branch: text containing Linux first, then Mac,
                ' and anything else is treated as Windows; the match is case-sensitive. The
                ' branches differ only in temp paths, pwsh location and the cmd wrapper.
                If myICC.GetComputer(CInt(mComputerID)).OS.Contains("Linux") Then
                    Dim userFilePath As String = String.Format("/tmp/myPSScript.ps1")
                    ' The body is encoded back to Base64 so it travels inside the command text as
                    ' letters, digits, +, / and = only, with no quotes or line breaks that could
                    ' split the later shell command.
                    Dim sBase64 As String = ToBase64(POSHContents)
                    Dim TempFilePath As String = "/tmp/myPSScript.txt"
                    ' The command text is the target path, five exclamation marks, then the data;
                    ' for example /tmp/myPSScript.txt!!!!!SGk=.
                    Dim writeFileCommand As String = String.Format("{1}!!!!!{0}", sBase64, TempFilePath)
                    Dim PSCmd As String = ""
                    Dim PSPoshCmd As Integer = myICC.SendCommand(CInt(mComputerID), SoftTypes.PatchManagerScript, writeFileCommand)
                    ' Polls the commands table every 1.5 seconds. Any status at or above
                    ' Executed_Failed counts as finished, so the loop also ends when this step
                    ' failed, and the next step is still sent.
                    While CInt(myICC.GetSQL("Select Status from commands where cmdid=" & PSPoshCmd)) < CommandStatus.Executed_Failed
                        Threading.Thread.Sleep(1500)
                        If DateTime.Now > deadline Then Throw New TimeoutException()
                    End While
                    ' PowerShell reads the .txt file, decodes the Base64 to UTF-8 and writes the
                    ' result to the .ps1 path with Out-File. The paths sit in single quotes so
                    ' they do not clash with the double quotes around -command.
                    PSCmd = $"cd /tmp/ && /usr/bin/pwsh -NoProfile -ExecutionPolicy unrestricted -command ""Out-File -FilePath '{userFilePath}' -InputObject ([System.Text.Encoding]::UTF8.GetString([System.Convert]::FromBase64String([IO.File]::ReadAllText('{TempFilePath}'))) ) """
                    PSPoshCmd = myICC.SendCommand(CInt(mComputerID), SoftTypes.Powershel, PSCmd)
                    While CInt(myICC.GetSQL("Select Status from commands where cmdid=" & PSPoshCmd)) < CommandStatus.Executed_Failed
                        Threading.Thread.Sleep(1500)
                        If DateTime.Now > deadline Then Throw New TimeoutException()
                    End While
                    ' OptPrams is appended as is after the file path, so the script receives it as
                    ' its own arguments; for example -Name x gives ... -file "/tmp/myPSScript.ps1"
                    ' -Name x.
                    PSCmd = $"cd /tmp/ && /usr/bin/pwsh -NoProfile -ExecutionPolicy unrestricted -file ""{userFilePath}"" {OptPrams}"
                    PSPoshCmd = myICC.SendCommand(CInt(mComputerID), SoftTypes.Powershel, PSCmd)
                    While CInt(myICC.GetSQL("Select Status from commands where cmdid=" & PSPoshCmd)) < CommandStatus.Executed_Failed
                        Threading.Thread.Sleep(1500)
                        If DateTime.Now > deadline Then Throw New TimeoutException()
                    End While
                    ' Only the output of this last command is returned; the output of the two
                    ' staging commands is never read.
                    result = myICC.GetCommandOutput(PSPoshCmd)
                ElseIf myICC.GetComputer(CInt(mComputerID)).OS.Contains("Mac") Then
                    Dim userFilePath As String = String.Format("/tmp/myPSScript.ps1")
                    Dim sBase64 As String = ToBase64(POSHContents)
                    Dim TempFilePath As String = "/tmp/myPSScript.txt"
                    Dim writeFileCommand As String = String.Format("{1}!!!!!{0}", sBase64, TempFilePath)
                    Dim PSCmd As String = ""
                    Dim PSPoshCmd As Integer = myICC.SendCommand(CInt(mComputerID), SoftTypes.PatchManagerScript, writeFileCommand)
                    While CInt(myICC.GetSQL("Select Status from commands where cmdid=" & PSPoshCmd)) < CommandStatus.Executed_Failed
                        Threading.Thread.Sleep(1500)
                        If DateTime.Now > deadline Then Throw New TimeoutException()
                    End While
                    ' Same three-step sequence as the Linux branch. Only the pwsh location
                    ' differs, /usr/local/bin instead of /usr/bin.
                    PSCmd = $"cd /tmp/ && /usr/local/bin/pwsh -NoProfile -ExecutionPolicy unrestricted -command ""Out-File -FilePath '{userFilePath}' -InputObject ([System.Text.Encoding]::UTF8.GetString([System.Convert]::FromBase64String([IO.File]::ReadAllText('{TempFilePath}'))) ) """
                    PSPoshCmd = myICC.SendCommand(CInt(mComputerID), SoftTypes.Powershel, PSCmd)
                    While CInt(myICC.GetSQL("Select Status from commands where cmdid=" & PSPoshCmd)) < CommandStatus.Executed_Failed
                        Threading.Thread.Sleep(1500)
                        If DateTime.Now > deadline Then Throw New TimeoutException()
                    End While
                    PSCmd = $"cd /tmp/ && /usr/local/bin/pwsh -NoProfile -ExecutionPolicy unrestricted -file ""{userFilePath}"" {OptPrams}"
                    PSPoshCmd = myICC.SendCommand(CInt(mComputerID), SoftTypes.Powershel, PSCmd)
                    While CInt(myICC.GetSQL("Select Status from commands where cmdid=" & PSPoshCmd)) < CommandStatus.Executed_Failed
                        Threading.Thread.Sleep(1500)
                        If DateTime.Now > deadline Then Throw New TimeoutException()
                    End While
                    result = myICC.GetCommandOutput(PSPoshCmd)
                Else
                    ' %windir% is left unexpanded here and is only resolved later, when the
                    ' PowerShell steps go through cmd /C.
                    Dim userFilePath As String = String.Format("%windir%\temp\myPSScript.ps1")
                    Dim sBase64 As String = ToBase64(POSHContents)
                    Dim TempFilePath As String = "%windir%\temp\myPSScript.txt"
                    Dim writeFileCommand As String = String.Format("{1}!!!!!{0}", sBase64, TempFilePath)
                    Dim PSCmd As String = ""
                    Dim PSPoshCmd As Integer = myICC.SendCommand(CInt(mComputerID), SoftTypes.PatchManagerScript, writeFileCommand)
                    While CInt(myICC.GetSQL("Select Status from commands where cmdid=" & PSPoshCmd)) < CommandStatus.Executed_Failed
                        Threading.Thread.Sleep(1500)
                        If DateTime.Now > deadline Then Throw New TimeoutException()
                    End While
                    PSCmd = $"@powershell -NoProfile -ExecutionPolicy unrestricted -command ""Out-File -FilePath '{userFilePath}' -InputObject ([System.Text.Encoding]::UTF8.GetString([System.Convert]::FromBase64String([IO.File]::ReadAllText('{TempFilePath}'))) ) """
                    ' In the cmd /C form, cmd expands %windir% even inside the quotes before
                    ' PowerShell sees the paths, and the leading @ keeps cmd from echoing the
                    ' command line.
                    PSPoshCmd = myICC.SendCommand(CInt(mComputerID), SoftTypes.Powershel, $"cmd!!! /C {PSCmd}")
                    While CInt(myICC.GetSQL("Select Status from commands where cmdid=" & PSPoshCmd)) < CommandStatus.Executed_Failed
                        Threading.Thread.Sleep(1500)
                        If DateTime.Now > deadline Then Throw New TimeoutException()
                    End While
                    ' Runs the staged .ps1 with OptPrams appended in the same way as on Linux and
                    ' Mac.
                    PSCmd = $"@powershell -NoProfile -ExecutionPolicy unrestricted -file ""{userFilePath}"" {OptPrams}"
                    PSPoshCmd = myICC.SendCommand(CInt(mComputerID), SoftTypes.Powershel, $"cmd!!! /C {PSCmd}")
                    While CInt(myICC.GetSQL("Select Status from commands where cmdid=" & PSPoshCmd)) < CommandStatus.Executed_Failed
                        Threading.Thread.Sleep(1500)
                        If DateTime.Now > deadline Then Throw New TimeoutException()
                    End While
                    result = myICC.GetCommandOutput(PSPoshCmd)
                End If
            End If
            Return result
        Catch ex As Exception
            ' Any exception becomes returned text with this prefix instead of being thrown to the
            ' host. That includes the TimeoutException, a non-numeric agent ID failing CInt, and
            ' Base64 that cannot be decoded.
            Return $"POSH Script Execute failed with -> {ex.Message}"
        End Try
    End Function
    ''' <summary>
    ''' Turns the text into UTF-8 bytes and then into Base64; for example Hi becomes SGk=.
    ''' </summary>
    Public Function ToBase64(ByVal stringToEncode As String) As String
        Dim textBytes As Byte() = Encoding.UTF8.GetBytes(stringToEncode)
        Return Convert.ToBase64String(textBytes)
    End Function

    ' Read an encoded string and convert it to UTF-8 text

    Public Function FromBase64(ByVal stringToDecode As String) As String
        ' Throws FormatException for text that is not valid Base64. Inside runPSExec that
        ' exception ends in the failure message.
        Dim base64Bytes As Byte() = Convert.FromBase64String(stringToDecode)
        Return Encoding.UTF8.GetString(base64Bytes)
    End Function

End Class
