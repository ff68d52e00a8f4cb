' Lets a user view and edit five network text files (hosts, LM hosts, protocol, networks,
' services) for one client's Windows computers, and push edits to selected computers. File text is
' stored Base64-encoded in two tables: one row per client holds client-level copies, and one row
' per computer holds that computer's copies. Showing the control fills the computer list and loads
' the client-level files. Picking a computer loads that computer's files instead. Each save button
' writes one box's text to the client row and to every selected computer's row, then schedules the
' maintenance script with a command naming that file; the fetch button only schedules a fetch run.
Imports System.Text
Imports Microsoft.VisualBasic
Public Class GhostFilesClientView
    ''' <summary>
    ''' Set once in the constructor; it scopes the computer list query and keys every client-level
    ''' row read or written here.
    ''' </summary>
    Dim ClientID As Integer
    Dim mComputerID As Integer
    ''' <summary>
    ''' Every query and statement in this control goes through this object's GetDataSet, GetSQL and
    ''' SetSQL.
    ''' </summary>
    Dim myICC As LabTech.Interfaces.IControlCenter
    Dim IsLicensed As Integer = 0
    Dim SquidLicense
    Dim LicenseCount As Integer = 0
    Dim LicenseUsed As Integer = 0
    Dim LicenseFree As Integer = 0
    Dim LicenseDate As String = ""
    Dim WeAreExpired As Boolean = False
    Dim myServers As Integer = 0
    Dim myWorkstations As Integer = 0
    Dim HabitatID As String = ""
    Dim SuperAdminID As String = ""
    ''' <summary>
    ''' Same object as myICC, cast to the second interface; DirectCast throws in the constructor if
    ''' the object does not implement it.
    ''' </summary>
    Dim myICC2 As LabTech.Interfaces.IControlCenter2
    Public Sub New(ByVal ID As Integer, ByVal objClient As LabTech.Interfaces.IControlCenter)
        ' This call is required by the designer.
        InitializeComponent()
        myICC = objClient
        myICC2 = DirectCast(objClient, LabTech.Interfaces.IControlCenter2)
        ' Add any initialization after the InitializeComponent() call.
        ClientID = ID
        Me.SquidLicense = New SquidLicense(objClient)
        ' Hooked here rather than loading in the constructor, so the list is rebuilt every time
        ' the control is shown, picking up computers added since.
        AddHandler Me.VisibleChanged, AddressOf GhostFilesClientView_VisibleChanged
    End Sub

#Region "Load Data"
    Private Sub GhostFilesClientView_VisibleChanged(sender As Object, e As EventArgs)
        ' VisibleChanged also fires when the control is hidden, so loading is limited to the
        ' moment it becomes visible.
        If Me.Visible Then LoadWorkstations()
    End Sub
    Private Sub LoadWorkstations()
        Try
            ' Only this client's computers whose OS text contains "Windows" are listed, ordered by
            ' name; column order matters because the save handlers read the ID as column 1.
            Dim tmpData As DataSet = myICC.GetDataSet(String.Format("SELECT Name, ComputerID FROM computers WHERE OS LIKE '%Windows%' and ClientID = '{0}' Order By Name", ClientID))
            lbox_Workstations.DisplayMember = "Name"
            lbox_Workstations.ValueMember = "ComputerId"
            ' The display and value members are set before the data source so the binding uses
            ' them from the start.
            lbox_Workstations.DataSource = tmpData.Tables(0)
            ' Loads the client-level files into the boxes. With no Windows computers, Rows(0)
            ' throws, the catch swallows it, and the list stays empty while the boxes keep their
            ' text.
            LoadFiles(tmpData.Tables(0).Rows(0).Item("ComputerId").ToString)
        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' The query is keyed only by ClientID, so the client-level row is shown whichever computer ID
    ''' is passed. LIMIT 1 means the loop runs at most once.
    ''' </summary>
    Private Sub LoadFiles(ComputerID)
        Try
            ' Boxes are not cleared here, so if the client has no stored row they keep whatever
            ' text they held before.
            Dim tmpData As DataSet = myICC.GetDataSet(String.Format("SELECT HostFile,LMHostFile,ProtocolFile,NetworksFile,ServicesFile  FROM plugin_lantero_habitat_ghostfile_client_files WHERE ClientID = '{0}' LIMIT 1", ClientID))
            For i As Integer = 0 To tmpData.Tables(0).Rows.Count - 1
                ' A null column cannot be turned into a string, so the exception ends the loop in
                ' the silent catch and this box and those after it stay as they were.
                tbox_HostFile.Text = FromBase64(tmpData.Tables(0).Rows(i).Item("HostFile"))
                tbox_LMHostFile.Text = FromBase64(tmpData.Tables(0).Rows(i).Item("LMHostFile"))
                tbox_ProtocolFile.Text = FromBase64(tmpData.Tables(0).Rows(i).Item("ProtocolFile"))
                tbox_NetworksFile.Text = FromBase64(tmpData.Tables(0).Rows(i).Item("NetworksFile"))
                tbox_ServicesFile.Text = FromBase64(tmpData.Tables(0).Rows(i).Item("ServicesFile"))
                tbox_HostFile.Refresh()

            Next

        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' Reads the row for a single computer, so the boxes show what was last stored for that
    ''' computer rather than the client-level copy.
    ''' </summary>
    Private Sub LoadAgentFiles(ComputerID)
        Try
            Dim tmpData As DataSet = myICC.GetDataSet(String.Format("SELECT HostFile,LMHostFile,ProtocolFile,NetworksFile,ServicesFile FROM plugin_lantero_habitat_ghostfile_files WHERE ComputerID = '{0}'  LIMIT 1", ComputerID))
            ' The boxes are cleared first, so a computer with no stored row shows empty boxes.
            tbox_HostFile.Text = ""
            tbox_LMHostFile.Text = ""
            tbox_ProtocolFile.Text = ""
            tbox_NetworksFile.Text = ""
            tbox_ServicesFile.Text = ""
            For i As Integer = 0 To tmpData.Tables(0).Rows.Count - 1
                ' Trim removes surrounding whitespace before decoding, because Base64 decoding
                ' rejects the input with a format error if stray characters are left in it.
                tbox_HostFile.Text = FromBase64(Trim(tmpData.Tables(0).Rows(i).Item("HostFile")))
                tbox_LMHostFile.Text = FromBase64(Trim(tmpData.Tables(0).Rows(i).Item("LMHostFile")))
                tbox_ProtocolFile.Text = FromBase64(Trim(tmpData.Tables(0).Rows(i).Item("ProtocolFile")))
                tbox_NetworksFile.Text = FromBase64(Trim(tmpData.Tables(0).Rows(i).Item("NetworksFile")))
                tbox_ServicesFile.Text = FromBase64(Trim(tmpData.Tables(0).Rows(i).Item("ServicesFile")))
                tbox_HostFile.Refresh()

            Next

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Saves the hosts box. The same steps are used by the other four save buttons, varying only
    ''' the column and the command word.
    ''' </summary>
    Private Sub btn_SaveHostFile_Click(sender As Object, e As EventArgs) Handles btn_SaveHostFile.Click
        Try
            Dim myFile As String = ToBase64(tbox_HostFile.Text)
            ' On a new client a row is inserted with only HostFile set. On an existing ClientID
            ' key, only HostFile and LastUpdate change, so the other four file columns are kept.
            myICC.SetSQL(String.Format("INSERT IGNORE INTO plugin_lantero_habitat_ghostfile_client_files (`ClientID`,`HostFile`,`LastUpdate`) Values ('{0}','{1}',NOW()) ON DUPLICATE KEY UPDATE HostFile = Values(HostFile), LastUpdate=NOW();", ClientID, myFile))
            ' Works on every selected item, not just the focused one; with nothing selected only
            ' the client-level row is written and no script is scheduled.
            For Each myRow As DataRowView In lbox_Workstations.SelectedItems
                ' Column 1 is ComputerID because the list query selects Name first and ComputerID
                ' second.
                Dim myagent As String = myRow(1).ToString
                ' A per-computer upsert like the client one. Only this file's column changes on an
                ' existing row, so the computer's other stored files are left alone.
                myICC.SetSQL(String.Format("INSERT IGNORE INTO plugin_lantero_habitat_ghostfile_files (`ClientID`,`ComputerID`,`HostFile`,`LastUpdate`) Values ('{0}','{1}','{2}',NOW()) ON DUPLICATE KEY UPDATE HostFile=Values(HostFile), LastUpdate=NOW();", ClientID, myagent, myFile))

                ' The script ID is looked up by name on each pass. If no script has that name,
                ' Int32.Parse throws, the error box appears, and rows already written before the
                ' throw stay written.
                Dim scriptID As Integer = Int32.Parse(myICC.GetSQL("SELECT ScriptId FROM lt_scripts WHERE ScriptName = 'Habitat GhostFile Maintenance'"))
                Dim ScriptPriority As Boolean = False
                ' The DELETE runs first so a computer has at most one pending maintenance run per
                ' save. Each new save replaces the earlier schedule rather than stacking runs.
                ' ScriptPriority is always False here, so the priority is always "8".
                Dim scriptQuery As String = String.Format("DELETE FROM scheduledscripts WHERE ComputerID = '{0}' and ScriptID = '{1}'; Insert Into scheduledscripts (`ComputerID`,`ScriptID`,`NextRun`,`Interval`,`Repeat`,`Priority`,`Parameters`,`ScheduleType`,`EffectiveStartDate`) Values({0},{1},Now(),0,false,{2},'MYCMD=UPDATEHOSTFILE|',{3},{4})",
                                                          myagent,
                                                          scriptID,
                                                          If(ScriptPriority = True, "10", "8"),
                                                          "1",
                                                          "CURDATE()")
                ' The scheduled row carries Parameters 'MYCMD=UPDATEHOSTFILE|', which tells the
                ' script which file to apply; the other save handlers differ only in this word.
                myICC.SetSQL(scriptQuery)

            Next

            ' Shown after all writes have finished, so the OK/Cancel choice is not read and
            ' cancels nothing.
            MessageBox.Show("Saving Host file to all selected systems", "Habitat - A ConnectWise Automate environment management plugin GhostFile Save", MessageBoxButtons.OKCancel, MessageBoxIcon.Information)
        Catch ex As Exception
            MessageBox.Show("Saving failed: " & ex.Message, "Habitat GhostFile Save", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Same flow as the hosts save, using the ServicesFile column and the UPDATESERVICESFILE
    ''' command.
    ''' </summary>
    Private Sub btn_ServicesFile_Click(sender As Object, e As EventArgs) Handles btn_ServicesFile.Click
        Try
            Dim myFile As String = ToBase64(tbox_ServicesFile.Text)
            ' Upserts the services text into the client row, leaving the client's other file
            ' columns unchanged.
            myICC.SetSQL(String.Format("INSERT IGNORE INTO plugin_lantero_habitat_ghostfile_client_files (`ClientID`,`ServicesFile`,`LastUpdate`) Values ('{0}','{1}',NOW()) ON DUPLICATE KEY UPDATE ServicesFile = Values(ServicesFile), LastUpdate=NOW();", ClientID, myFile))
            For Each myRow As DataRowView In lbox_Workstations.SelectedItems
                Dim myagent As String = myRow(1).ToString
                myICC.SetSQL(String.Format("INSERT IGNORE INTO plugin_lantero_habitat_ghostfile_files (`ClientID`,`ComputerID`,`ServicesFile`,`LastUpdate`) Values ('{0}','{1}','{2}',NOW()) ON DUPLICATE KEY UPDATE ServicesFile=Values(ServicesFile), LastUpdate=NOW();", ClientID, myagent, myFile))

                Dim scriptID As Integer = Int32.Parse(myICC.GetSQL("SELECT ScriptId FROM lt_scripts WHERE ScriptName = 'Habitat GhostFile Maintenance'"))
                Dim ScriptPriority As Boolean = False
                ' The DELETE before the insert keeps one pending services run per computer.
                Dim scriptQuery As String = String.Format("DELETE FROM scheduledscripts WHERE ComputerID = '{0}' and ScriptID = '{1}'; Insert Into scheduledscripts (`ComputerID`,`ScriptID`,`NextRun`,`Interval`,`Repeat`,`Priority`,`Parameters`,`ScheduleType`,`EffectiveStartDate`) Values({0},{1},Now(),0,false,{2},'MYCMD=UPDATESERVICESFILE|',{3},{4})",
                                                          myagent,
                                                          scriptID,
                                                          If(ScriptPriority = True, "10", "8"),
                                                          "1",
                                                          "CURDATE()")
                myICC.SetSQL(scriptQuery)

            Next

            MessageBox.Show("Saving Services File to all selected systems", "Habitat - A ConnectWise Automate environment management plugin ServicesFile Save", MessageBoxButtons.OKCancel, MessageBoxIcon.Information)
        Catch ex As Exception
            MessageBox.Show("Saving failed: " & ex.Message, "Habitat GhostFile Save", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Same flow as the hosts save, using the ProtocolFile column and the UPDATEPROTOCOLFILE
    ''' command.
    ''' </summary>
    Private Sub btn_ProtocolFile_Click(sender As Object, e As EventArgs) Handles btn_ProtocolFile.Click
        Try
            Dim myFile As String = ToBase64(tbox_ProtocolFile.Text)
            myICC.SetSQL(String.Format("INSERT IGNORE INTO plugin_lantero_habitat_ghostfile_client_files (`ClientID`,`ProtocolFile`,`LastUpdate`) Values ('{0}','{1}',NOW()) ON DUPLICATE KEY UPDATE ProtocolFile = Values(ProtocolFile), LastUpdate=NOW();", ClientID, myFile))
            For Each myRow As DataRowView In lbox_Workstations.SelectedItems
                Dim myagent As String = myRow(1).ToString
                myICC.SetSQL(String.Format("INSERT IGNORE INTO plugin_lantero_habitat_ghostfile_files (`ClientID`,`ComputerID`,`ProtocolFile`,`LastUpdate`) Values ('{0}','{1}','{2}',NOW()) ON DUPLICATE KEY UPDATE ProtocolFile=Values(ProtocolFile), LastUpdate=NOW();", ClientID, myagent, myFile))

                Dim scriptID As Integer = Int32.Parse(myICC.GetSQL("SELECT ScriptId FROM lt_scripts WHERE ScriptName = 'Habitat GhostFile Maintenance'"))
                Dim ScriptPriority As Boolean = False
                ' Replaces any pending maintenance run for this computer with a single
                ' protocol-file run.
                Dim scriptQuery As String = String.Format("DELETE FROM scheduledscripts WHERE ComputerID = '{0}' and ScriptID = '{1}'; Insert Into scheduledscripts (`ComputerID`,`ScriptID`,`NextRun`,`Interval`,`Repeat`,`Priority`,`Parameters`,`ScheduleType`,`EffectiveStartDate`) Values({0},{1},Now(),0,false,{2},'MYCMD=UPDATEPROTOCOLFILE|',{3},{4})",
                                                          myagent,
                                                          scriptID,
                                                          If(ScriptPriority = True, "10", "8"),
                                                          "1",
                                                          "CURDATE()")
                myICC.SetSQL(scriptQuery)

            Next

            MessageBox.Show("Saving Protocol File to all selected systems", "Habitat - A ConnectWise Automate environment management plugin ProtocolFile Save", MessageBoxButtons.OKCancel, MessageBoxIcon.Information)
        Catch ex As Exception
            MessageBox.Show("Saving failed: " & ex.Message, "Habitat GhostFile Save", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Same flow as the hosts save, using the NetworksFile column and the UPDATENETWORKSFILE
    ''' command.
    ''' </summary>
    Private Sub btnNetworksFile_Click(sender As Object, e As EventArgs) Handles btnNetworksFile.Click
        Try
            Dim myFile As String = ToBase64(tbox_NetworksFile.Text)
            myICC.SetSQL(String.Format("INSERT IGNORE INTO plugin_lantero_habitat_ghostfile_client_files (`ClientID`,`NetworksFile`,`LastUpdate`) Values ('{0}','{1}',NOW()) ON DUPLICATE KEY UPDATE NetworksFile = Values(NetworksFile), LastUpdate=NOW();", ClientID, myFile))
            For Each myRow As DataRowView In lbox_Workstations.SelectedItems
                Dim myagent As String = myRow(1).ToString
                myICC.SetSQL(String.Format("INSERT IGNORE INTO plugin_lantero_habitat_ghostfile_files (`ClientID`,`ComputerID`,`NetworksFile`,`LastUpdate`) Values ('{0}','{1}','{2}',NOW()) ON DUPLICATE KEY UPDATE NetworksFile = Values(NetworksFile), LastUpdate=NOW();", ClientID, myagent, myFile))

                Dim scriptID As Integer = Int32.Parse(myICC.GetSQL("SELECT ScriptId FROM lt_scripts WHERE ScriptName = 'Habitat GhostFile Maintenance'"))
                Dim ScriptPriority As Boolean = False
                ' Replaces any pending maintenance run for this computer with a single
                ' networks-file run.
                Dim scriptQuery As String = String.Format("DELETE FROM scheduledscripts WHERE ComputerID = '{0}' and ScriptID = '{1}'; Insert Into scheduledscripts (`ComputerID`,`ScriptID`,`NextRun`,`Interval`,`Repeat`,`Priority`,`Parameters`,`ScheduleType`,`EffectiveStartDate`) Values({0},{1},Now(),0,false,{2},'MYCMD=UPDATENETWORKSFILE|',{3},{4})",
                                                          myagent,
                                                          scriptID,
                                                          If(ScriptPriority = True, "10", "8"),
                                                          "1",
                                                          "CURDATE()")
                myICC.SetSQL(scriptQuery)

            Next

            MessageBox.Show("Saving Networks File to all selected systems", "Habitat - A ConnectWise Automate environment management plugin NetworksFile Save", MessageBoxButtons.OKCancel, MessageBoxIcon.Information)
        Catch ex As Exception
            MessageBox.Show("Saving failed: " & ex.Message, "Habitat GhostFile Save", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Same flow as the hosts save, except the text is altered before encoding and the command word
    ''' is UPDATELMHOSTSFILE.
    ''' </summary>
    Private Sub btn_LMHostFile_Click(sender As Object, e As EventArgs) Handles btn_LMHostFile.Click
        Try
            Dim OriginalString As String = tbox_LMHostFile.Text
            ' "\0" is a literal two-character backslash-zero in VB, not a null character, so each
            ' such pair gains a backslash: a\0b becomes a\\0b. The altered text, not the box text,
            ' is what gets stored.
            Dim FixedString As String = OriginalString.Replace("\0", "\\0")
            Dim myFile As String = ToBase64(FixedString)
            myICC.SetSQL(String.Format("INSERT IGNORE INTO plugin_lantero_habitat_ghostfile_client_files (`ClientID`,`LMHostFile`,`LastUpdate`) Values ('{0}','{1}',NOW()) ON DUPLICATE KEY UPDATE LMHostFile = Values(LMHostFile), LastUpdate=NOW();", ClientID, myFile))
            For Each myRow As DataRowView In lbox_Workstations.SelectedItems
                Dim myagent As String = myRow(1).ToString
                myICC.SetSQL(String.Format("INSERT IGNORE INTO plugin_lantero_habitat_ghostfile_files (`ClientID`,`ComputerID`,`LMHostFile`,`LastUpdate`) Values ('{0}','{1}','{2}',NOW()) ON DUPLICATE KEY UPDATE LMHostFile=Values(LMHostFile), LastUpdate=NOW();", ClientID, myagent, myFile))

                Dim scriptID As Integer = Int32.Parse(myICC.GetSQL("SELECT ScriptId FROM lt_scripts WHERE ScriptName = 'Habitat GhostFile Maintenance'"))
                Dim ScriptPriority As Boolean = False
                ' Scheduled like the other saves, with the UPDATELMHOSTSFILE command word.
                Dim scriptQuery As String = String.Format("DELETE FROM scheduledscripts WHERE ComputerID = '{0}' and ScriptID = '{1}'; Insert Into scheduledscripts (`ComputerID`,`ScriptID`,`NextRun`,`Interval`,`Repeat`,`Priority`,`Parameters`,`ScheduleType`,`EffectiveStartDate`) Values({0},{1},Now(),0,false,{2},'MYCMD=UPDATELMHOSTSFILE|',{3},{4})",
                                                          myagent,
                                                          scriptID,
                                                          If(ScriptPriority = True, "10", "8"),
                                                          "1",
                                                          "CURDATE()")
                myICC.SetSQL(scriptQuery)

            Next

            MessageBox.Show("Saving LMHost File to all selected systems", "Habitat - A ConnectWise Automate environment management plugin LMHostFile Save", MessageBoxButtons.OKCancel, MessageBoxIcon.Information)
        Catch ex As Exception
            MessageBox.Show("Saving failed: " & ex.Message, "Habitat GhostFile Save", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Writes no file content; it only queues a FETCHFILES run for each selected computer. Any data
    ''' the script sends back appears only when LoadAgentFiles rereads that computer's row.
    ''' </summary>
    Private Sub btn_FetchFiles_Click(sender As Object, e As EventArgs) Handles btn_FetchFiles.Click
        Try

            For Each myRow As DataRowView In lbox_Workstations.SelectedItems
                Dim myagent As String = myRow(1).ToString

                Dim scriptID As Integer = Int32.Parse(myICC.GetSQL("SELECT ScriptId FROM lt_scripts WHERE ScriptName = 'Habitat GhostFile Maintenance'"))
                Dim ScriptPriority As Boolean = False
                ' Unlike the save handlers, there is no DELETE first, so each click adds another
                ' pending run per computer instead of replacing one.
                Dim scriptQuery As String = String.Format("Insert Into scheduledscripts (`ComputerID`,`ScriptID`,`NextRun`,`Interval`,`Repeat`,`Priority`,`Parameters`,`ScheduleType`,`EffectiveStartDate`) Values({0},{1},Now(),0,false,{2},'MYCMD=FETCHFILES|',{3},{4})",
                                                          myagent,
                                                          scriptID,
                                                          If(ScriptPriority = True, "10", "8"),
                                                          "1",
                                                          "CURDATE()")
                myICC.SetSQL(scriptQuery)

            Next

            ' As with the saves, the box appears after the scheduling is done and the button
            ' pressed is not read.
            MessageBox.Show("Sending script to fetch current files from selected agents.", "Habitat - A ConnectWise Automate environment management plugin NetworksFile Save", MessageBoxButtons.OKCancel, MessageBoxIcon.Information)
        Catch ex As Exception
            MessageBox.Show("Sending the fetch script failed: " & ex.Message, "Habitat GhostFile Save", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Fires on every selection change and reloads the boxes from the per-computer table, replacing
    ''' the client-level text that was loaded when the control was shown.
    ''' </summary>
    Private Sub lbox_Workstations_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lbox_Workstations.SelectedIndexChanged

        Try
            ' With several computers selected, SelectedValue comes from the first selected item.
            ' With none selected it is Nothing, CInt gives 0, and the boxes are cleared unless a
            ' row for computer 0 exists.
            Dim selectedComputerID As Integer = CInt(lbox_Workstations.SelectedValue)
            LoadAgentFiles(selectedComputerID)

        Catch ex As Exception

        End Try

    End Sub


    ''' <summary>
    ''' Encodes UTF-8 bytes as Base64, so any text, including line breaks and quotes, is stored as
    ''' letters, digits, +, / and =. For example, "ab" becomes bytes 61 62 and then "YWI=".
    ''' </summary>
    Shared Function ToBase64(ByVal stringToEncode As String) As String
        Dim byt As Byte() = System.Text.Encoding.UTF8.GetBytes(stringToEncode)
        Return System.Convert.ToBase64String(byt)
    End Function

    ''' <summary>
    ''' Reverses ToBase64: "YWI=" decodes to bytes 61 62, which read as UTF-8 give "ab". Text that
    ''' is not valid Base64 throws a FormatException, which the load routines' catch blocks swallow.
    ''' </summary>
    Shared Function FromBase64(ByVal stringToDecode As String) As String
        Dim byt As Byte() = System.Convert.FromBase64String(stringToDecode)
        Return (System.Text.Encoding.UTF8.GetString(byt))
    End Function

#End Region


End Class
