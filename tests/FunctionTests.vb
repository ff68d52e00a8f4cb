' The script functions through Execute; the agent stand-in answers their commands on this machine (IDs 7850-7859).

Public Class FunctionTests
    ''' <summary>
    ''' One host is shared by the whole class, while the constructor runs before each test, so
    ''' REPLACE lets the computer rows be written again without key clashes.
    ''' </summary>
    Private Shared ReadOnly H As ControlCenterHost = TestHost.Host()

    Public Sub New()
        StartAgent()
        ' The OS strings decide which functions accept a computer: 7850 is Linux, 7851 is a
        ' Windows workstation, and 7852 and 7853 are servers in clients of their own.
        H.SetSQL("REPLACE INTO computers (ComputerID, ClientID, LocationID, Name, OS) VALUES (7850, 7850, 7850, 'lnx-7850', 'Ubuntu 22.04.4 LTS Linux 5.15.0'), " &
                 "(7851, 7850, 7850, 'ws-7851', 'Microsoft Windows 10 Pro x64'), (7852, 7852, 7852, 'dc-7852', 'Microsoft Windows Server 2019 Standard x64'), (7853, 7853, 7853, 'dc-7853', 'Microsoft Windows Server 2019 Standard x64')")
    End Sub

    Private Shared Function Execute(f As IFunction, ParamArray p() As String) As String
        f.Initialize(H)
        ' This pads the arguments to four slots, so a caller can pass only a computer ID and a
        ' command; slots not given stay Nothing.
        ReDim Preserve p(3)
        ' Execute runs on a worker task with fresh empty hashtables, so a function that never
        ' answers fails the test after 60 seconds instead of hanging the run.
        Dim t = Task.Run(Function() f.Execute(p(0), p(1), p(2), p(3), New Hashtable, New Hashtable))
        Assert.True(t.Wait(60000), "no answer within a minute")
        Return t.Result
    End Function

    <Fact>
    Public Sub LinuxPoshReturnsTheCommandsOutput()
        Assert.Equal("42", Execute(New ScriptFunction_LinuxPOSH_Exec(), "7850", "Write-Output 42"))
        ' The doubled quotes become one pair in the PowerShell text, so $n expands inside the
        ' string and the output is n=42.
        Assert.Equal("n=42", Execute(New ScriptFunction_LinuxPOSH_Exec(), "7850", "$n = 42; Write-Output ""n=$n"""))
        ' An error comes back as its plain line, not as serialized CLIXML.
        Dim withError = Execute(New ScriptFunction_LinuxPOSH_Exec(), "7850", "Get-Item /nonexistent; ""after""")
        Assert.Contains("Cannot find path '/nonexistent'", withError)
        Assert.DoesNotContain("CLIXML", withError)
    End Sub

    <Fact>
    Public Sub LinuxPoshRefusesAWindowsAgent()
        ' Computer 7851 reports Windows, so the function returns its refusal text without running
        ' the command.
        Assert.Equal("This agent does not appear to be a Linux OS.", Execute(New ScriptFunction_LinuxPOSH_Exec(), "7851", "Write-Output 42"))
    End Sub

    <Fact>
    Public Sub PoshCommandRunsTheStoredCommandOnAWindowsAgent()
        ' Stored commands are kept Base64-encoded in CMD, and the second one holds double quotes
        ' to check that they survive encoding and execution.
        H.SetSQL($"REPLACE INTO plugin_lantero_habitat_powershell_cmds (`Name`, CMD) VALUES ('Echo7851', '{Base64("Write-Output 'posh-7851'")}'), ('Quoted7851', '{Base64("Write-Output ""posh 7851""")}')")
        Assert.Equal("posh-7851", Execute(New ScriptFunction_POSH_command_Exec(), "7851", "Echo7851"))
        Assert.Equal("posh 7851", Execute(New ScriptFunction_POSH_command_Exec(), "7851", "Quoted7851"))
    End Sub

    <Fact>
    Public Sub PoshCommandWithAnUnknownNameFails()
        ' The lookup's "-9999" (no row) is decoded before it is compared, so the decode failure is the message.
        Assert.StartsWith("POSH Script Execute failed with ->", Execute(New ScriptFunction_POSH_command_Exec(), "7851", "NoSuchCommand7851"))
    End Sub

    <Fact>
    Public Sub PoshScriptRunsTheStoredScriptWithItsParameters()
        ' The script declares a Name parameter, and the third argument "-Name World" is passed to
        ' it as the parameter string.
        H.SetSQL($"REPLACE INTO plugin_p4a_habitat_powershell_scripts (`Name`, CMD) VALUES ('Greet7850', '{Base64("param($Name)" & vbLf & "Write-Output ""Hello $Name""")}')")
        Assert.Equal("Hello World", Execute(New ScriptFunction_POSH_script_Exec(), "7850", "Greet7850", "-Name World"))
    End Sub

    <Fact>
    Public Sub ADScanReplacesTheClientsAccountsFromTheAgentsRows()
        ' Client 7852 gets a configuration and one stale account, Old, which the scan has to
        ' remove.
        H.SetSQL("REPLACE INTO plugin_lantero_habitat_expiry_configure (ClientID, ComputerID, LDAPRoot) VALUES (7852, 7852, 'DC=harbor,DC=local'); " &
                 "DELETE FROM plugin_lantero_habitat_expiry_email WHERE ClientID = 7852; INSERT INTO plugin_lantero_habitat_expiry_email (ClientID, UPN, `Name`, DaysLeft) VALUES (7852, 'old@harbor.local', 'Old', 1); " &
                 "DROP TRIGGER IF EXISTS answer7852; " &
                 "CREATE TRIGGER answer7852 BEFORE INSERT ON commands FOR EACH ROW SET NEW.Status = IF(NEW.ComputerID = 7852, 3, NEW.Status), " &
                 "NEW.Output = IF(NEW.ComputerID = 7852, IF(NEW.Command = 49, 'OK', 'WARNING: 1 account skipped\n(''%clientid%'',''ann@harbor.local'',''Ann'',5),(''%clientid%'',''bob@harbor.local'',''Bob'',12)'), NEW.Output)")
        ' In the agent's place, the trigger answers this computer's commands as they are queued: the file write
        ' with OK, the run with a warning and two rows; no agent can answer them first.
        Dim result As String
        ' The trigger is dropped in Finally, so it stops answering commands for 7852 even when
        ' Execute throws or times out.
        Try
            result = Execute(New ScriptFunction_ADPasswordExpiredScan(), "7852", "DC=harbor,DC=local")
        Finally
            H.SetSQL("DROP TRIGGER IF EXISTS answer7852")
        End Try
        Assert.Equal("Success", result)
        ' The stored rows carried a %clientid% placeholder yet end up under client 7852, and Old
        ' is gone; the warning line before the rows did not stop the parse.
        Assert.Equal("ann@harbor.local:5,bob@harbor.local:12", H.GetSQL("SELECT GROUP_CONCAT(UPN, ':', DaysLeft ORDER BY UPN) FROM plugin_lantero_habitat_expiry_email WHERE ClientID = 7852"))
        ' A successful scan also stamps LastRun on the client's configuration within the last
        ' minute.
        Assert.Equal("1", H.GetSQL("SELECT COUNT(*) FROM plugin_lantero_habitat_expiry_configure WHERE ComputerID = 7852 AND LastRun > NOW() - INTERVAL 1 MINUTE"))
        ' The newest command 49 for this computer carries the LDAP root, quoted, as -SearchBase in
        ' its parameters.
        Assert.Contains("-SearchBase ""DC=harbor,DC=local""", H.GetSQL("SELECT Parameters FROM commands WHERE ComputerID = 7852 AND Command = 49 ORDER BY CmdID DESC LIMIT 1"))
    End Sub

    <Fact>
    Public Sub ADScanWhereNoDirectoryAnswersReturnsItsOwnMessage()
        ' No trigger answers computer 7853, so the scan finds no expected output and returns its
        ' own message instead of throwing.
        Assert.Equal("AD Script did not return expected value", Execute(New ScriptFunction_ADPasswordExpiredScan(), "7853", "DC=harbor,DC=local"))
    End Sub
End Class
