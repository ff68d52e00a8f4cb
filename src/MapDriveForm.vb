Imports LabTech.Interfaces
''' <summary>
''' Collects drive-mapping settings from the form and queues a one-off script run by inserting rows
''' into the scheduledscripts table through the host's SQL methods. The constructor stores the host,
''' a computer ID and a client ID, and the Load handler sets default selections. The Map button
''' builds a pipe-delimited parameter string and inserts one row, either for the stored computer or
''' for each computer of the stored client whose OS starts with "Microsoft". Status messages go to
''' tbox_terminal.
''' </summary>
Public Class MapDriveForm
    Private OnOff As Integer = 0
    ''' <summary>
    ''' Every SQL read and write in this form goes through this host, which is set only in the
    ''' constructor.
    ''' </summary>
    Private myICC As IControlCenter 'Let's not forget to make our reference.
    ''' <summary>
    ''' ComputerID is the target for a single mapping; ClientID selects the computers when mapping
    ''' for the whole client.
    ''' </summary>
    Private ComputerID As Integer = 0
    Private ClientID As Integer = 0
    Sub New(ByVal objHost As IControlCenter, ByVal ID As Integer, ByVal CID As Integer)
        InitializeComponent() ' This must be the first line
        myICC = objHost
        ComputerID = ID
        ClientID = CID
    End Sub
    Private Sub MapDriveForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        cbox_Console.SelectedIndex = 0
        ' Index 24 selects the 25th entry of the drive-letter list as the default.
        cbox_DriveLetter.SelectedIndex = 24

    End Sub
    Private Sub btn_MapIt_Click(sender As Object, e As EventArgs) Handles btn_MapIt.Click
        Dim targetDriveLetter As String = ""
        Dim targetConsole As String = ""
        Dim targetNetworkPath As String = tbox_NetPath.Text
        ' Backslashes and single quotes are doubled so the path survives inside the single-quoted
        ' Parameters literal; for example, \\srv\share becomes \\\\srv\\share.
        targetNetworkPath = targetNetworkPath.Replace("\", "\\") ' gives us latitude
        targetNetworkPath = targetNetworkPath.Replace("'", "''")
        Try
            targetDriveLetter = cbox_DriveLetter.SelectedItem.ToString
            targetConsole = cbox_Console.SelectedItem.ToString
            targetDriveLetter = String.Format("{0}:", targetDriveLetter)
        Catch ex As Exception
            targetConsole = "0"
            targetDriveLetter = "*"
        End Try
        Try
            Dim targetPersistent As String = "/p:No"
            If rb_Persist_Yes.Checked = True Then targetPersistent = "/p:yes"

            Dim targetSaveCreds As String = ""
            If rb_SaveCreds_Yes.Checked = True Then targetSaveCreds = "/SAVECRED"

            Dim targetClient As String = "No"
            If rb_MapClient_Yes.Checked = True Then targetClient = "Yes"

            Dim targetUser As String = ""
            If tbox_Username.Text = "" Then
                ' we have no user name, lets stay with the account that runs the scripts. (save creds and special characters will bite us in the ass here)
            Else
                targetUser = String.Format("/user:{0}", tbox_Username.Text)
                targetUser = targetUser.Replace("\", "\\") ' gives us latitude
                targetUser = targetUser.Replace("'", "''")
                ' Supplying a user name drops SAVECRED, so that flag is only sent when running
                ' under the script account.
                targetSaveCreds = ""
            End If

            Dim targetPassword As String = tbox_Password.Text
            targetPassword = targetPassword.Replace("\", "\\").Replace("'", "''")
            ' A password is only passed along together with a user name.
            If targetUser = "" Then targetPassword = ""

            If targetDriveLetter = "" Then
                tbox_terminal.Clear()
                tbox_terminal.Text = vbCrLf & "You need to provide a Drive Letter"
                tbox_terminal.Refresh()
            ElseIf targetNetworkPath = "" Then
                tbox_terminal.Clear()
                tbox_terminal.Text = vbCrLf & "You need to provide a Network mapping"
                tbox_terminal.Refresh()
            Else
                tbox_terminal.Clear()
                If targetUser <> "" Then
                    tbox_terminal.Text = vbCrLf & "We have a username, removing the savecreds option."
                    tbox_terminal.Refresh()
                End If

                ' Integer.Parse throws if the lookup returns nothing numeric; the outer catch then
                ' reports it, and no row is inserted.
                Dim currentScriptID As Integer = Integer.Parse(myICC.GetSQL("SELECT ScriptId FROM lt_scripts WHERE ScriptName = 'Habitat Map Drives Mapper'"))
                ' This flag is fixed at False, so the priority written is 8.
                Dim ScriptPriority As Boolean = False
                If targetClient = "No" Then
                    'some sort of mapping drive

                    Dim sql As String = String.Format("Insert Into scheduledscripts (ComputerID,ScriptID,NextRun,`Interval`,`Repeat`,`Priority`,Parameters) Values({0},{1},Now(),0,false,{2},'MYCMD=MAP|DRIVE={3}|NETPATH={4}|PERSIST={5}|USER={6}|PASSWORD={7}|SAVECREDS={8}|CONSOLE={9}')", ComputerID, currentScriptID, If(ScriptPriority = True, "10", "8"), targetDriveLetter, targetNetworkPath, targetPersistent, targetUser, targetPassword, targetSaveCreds, targetConsole)
                    ' NextRun Now(), interval 0 and no repeat make this a single immediate run,
                    ' e.g.
                    ' MYCMD=MAP|DRIVE=Z:|NETPATH=\\\\srv\\share|PERSIST=/p:No|USER=|PASSWORD=|SAVECREDS=|CONSOLE=0.
                    myICC.SetSQL(sql)
                    tbox_terminal.Text = vbCrLf & "Pushing Map Drive Script Down"
                    tbox_terminal.Refresh()
                    ' Sleeping blocks the UI thread for one second so the message stays visible
                    ' before the box is cleared.
                    System.Threading.Thread.Sleep(1000)
                    tbox_terminal.Clear()
                    tbox_terminal.Refresh()


                Else
                    Dim sqlText As String = String.Format("SELECT ComputerID FROM computers Where ClientId = '{0}' and OS like 'Microsoft%';", ClientID)
                    Dim DS As DataSet = myICC.GetDataSet(sqlText)

                    For i As Integer = 0 To DS.Tables(0).Rows.Count - 1
                        ' Appending "" turns a DBNull value into an empty string.
                        Dim thisComputerId As String = DS.Tables(0).Rows(i).Item("ComputerID") & ""
                        Dim sql As String = String.Format("Insert Into scheduledscripts (ComputerID,ScriptID,NextRun,`Interval`,`Repeat`,`Priority`,Parameters) Values({0},{1},Now(),0,false,{2},'MYCMD=MAP|DRIVE={3}|NETPATH={4}|PERSIST={5}|USER={6}|PASSWORD={7}|SAVECREDS={8}|CONSOLE={9}')", thisComputerId, currentScriptID, If(ScriptPriority = True, "10", "8"), targetDriveLetter, targetNetworkPath, targetPersistent, targetUser, targetPassword, targetSaveCreds, targetConsole)
                        myICC.SetSQL(sql)
                    Next
                    ' The count reported is the number of rows returned, one inserted row each.
                    tbox_terminal.Text = vbCrLf & String.Format("Pushing Map Drive Script Down to [{0}] agents.", DS.Tables(0).Rows.Count)
                    tbox_terminal.Refresh()
                    System.Threading.Thread.Sleep(1000)
                    tbox_terminal.Clear()
                    tbox_terminal.Refresh()

                End If


            End If


        Catch ex As Exception
            ' There is no transaction, so if the third insert fails, the first two rows stay
            ' scheduled.
            tbox_terminal.Text = vbCrLf & "Map Drive Script was not scheduled: " & ex.Message
        End Try

    End Sub

End Class
