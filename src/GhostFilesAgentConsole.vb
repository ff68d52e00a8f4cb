''' <summary>
''' One Windows computer's five network files (base64 in ghostfile_files): Save stores the file of the
''' open tab and schedules the maintenance script with the MYCMD value GhostFilesClientView uses.
''' </summary>
Public Class GhostFilesAgentConsole
    Private myICC As IControlCenter
    Private SquidLicense As Object
    Private ComputerID As Integer = 0
    ' Tab order: column and MYCMD of each file.
    Private ReadOnly FileColumns() As String = {"HostFile", "LMHostFile", "NetworksFile", "ProtocolFile", "ServicesFile"}
    ''' <summary>
    ''' Both arrays and FileBoxes share one index, the tab position, so reordering tabs means
    ''' reordering all three together.
    ''' </summary>
    Private ReadOnly FileCommands() As String = {"UPDATEHOSTFILE", "UPDATELMHOSTSFILE", "UPDATENETWORKSFILE", "UPDATEPROTOCOLFILE", "UPDATESERVICESFILE"}

    Public Sub New(ByVal ID As Integer, ByVal objClient As IControlCenter)
        InitializeComponent()
        myICC = objClient
        ComputerID = ID
        SquidLicense = New SquidLicense(objClient)
        AddHandler Me.VisibleChanged, AddressOf GhostFilesAgentConsole_VisibleChanged
    End Sub

    Private Function FileBoxes() As TextBox()
        ' The boxes come back in the same order as FileColumns and FileCommands.
        Return {tbox_HostFile, tbox_LMHostFile, tbox_NetworksFile, tbox_ProtocolFile, tbox_ServicesFile}
    End Function

    Private Sub GhostFilesAgentConsole_VisibleChanged(sender As Object, e As EventArgs)
        If Me.Visible Then LoadFiles()
    End Sub

    Private Sub LoadFiles()
        Try
            ' The SELECT lists the columns in FileBoxes order, so column i fills box i.
            Dim tmpData As DataSet = myICC.GetDataSet(String.Format("SELECT HostFile,LMHostFile,NetworksFile,ProtocolFile,ServicesFile FROM plugin_lantero_habitat_ghostfile_files WHERE ComputerID = {0} LIMIT 1", ComputerID))
            For i As Integer = 0 To 4
                ' Each box is blanked first, so a computer with no row shows empty boxes instead
                ' of another computer's files.
                FileBoxes()(i).Text = ""
                ' A DBNull becomes "", and Trim strips whitespace before the text is decoded.
                If tmpData.Tables(0).Rows.Count > 0 Then FileBoxes()(i).Text = GhostFilesClientView.FromBase64(Trim(tmpData.Tables(0).Rows(0).Item(i) & ""))
            Next
        Catch ex As Exception
            myICC.LogMessage("Habitat GhostFilesAgentConsole LoadFiles: " & ex.Message)
        End Try
    End Sub

    Private Sub ScheduleMaintenance(ByVal MyCmd As String, ByVal ReplaceScheduled As Boolean)
        ' Int32.Parse throws if no script with that name exists. The callers catch this and show
        ' it in the status label.
        Dim ScriptID As Integer = Int32.Parse(myICC.GetSQL("SELECT ScriptId FROM lt_scripts WHERE ScriptName = 'Habitat GhostFile Maintenance'"))
        ' NextRun Now(), Interval 0 and Repeat false describe a single run that carries its
        ' command in Parameters as "MYCMD=<command>|".
        Dim scriptQuery As String = String.Format("Insert Into scheduledscripts (`ComputerID`,`ScriptID`,`NextRun`,`Interval`,`Repeat`,`Priority`,`Parameters`,`ScheduleType`,`EffectiveStartDate`) Values({0},{1},Now(),0,false,8,'MYCMD={2}|',1,CURDATE())", ComputerID, ScriptID, MyCmd)
        ' When replacing, every pending schedule of this script for the computer is deleted in the
        ' same batch. After saving the Hosts tab and then the Services tab, only
        ' UPDATESERVICESFILE stays queued.
        If ReplaceScheduled Then scriptQuery = String.Format("DELETE FROM scheduledscripts WHERE ComputerID = '{0}' and ScriptID = '{1}'; ", ComputerID, ScriptID) & scriptQuery
        myICC.SetSQL(scriptQuery)
    End Sub

    Private Sub btn_SaveFile_Click(sender As Object, e As EventArgs) Handles btn_SaveFile.Click
        Try
            Dim i As Integer = TabControl1.SelectedIndex
            ' The files row stores ClientID, so it is looked up here. CInt throws if the computer
            ' has no row.
            Dim ClientID As Integer = CInt(myICC.GetSQL(String.Format("SELECT ClientID FROM computers WHERE ComputerID = {0}", ComputerID)))
            ' Only the open tab's column is written. On an existing row the other four files keep
            ' their stored values.
            myICC.SetSQL(String.Format("INSERT INTO plugin_lantero_habitat_ghostfile_files (`ClientID`,`ComputerID`,`{2}`,`LastUpdate`) Values ({0},{1},'{3}',NOW()) ON DUPLICATE KEY UPDATE {2}=Values({2}), LastUpdate=NOW();", ClientID, ComputerID, FileColumns(i), GhostFilesClientView.ToBase64(FileBoxes()(i).Text)))
            ' Scheduling runs only if the INSERT succeeded, because an exception skips straight to
            ' the Catch.
            ScheduleMaintenance(FileCommands(i), True)
            lbl_Status.Text = TabControl1.SelectedTab.Text & " saved, maintenance script scheduled."
        Catch ex As Exception
            lbl_Status.Text = "Save failed: " & ex.Message
            myICC.LogMessage("Habitat GhostFilesAgentConsole Save: " & ex.Message)
        End Try
    End Sub

    Private Sub btn_FetchFiles_Click(sender As Object, e As EventArgs) Handles btn_FetchFiles.Click
        Try
            ' False leaves any pending UPDATE command queued next to the fetch.
            ScheduleMaintenance("FETCHFILES", False)
            lbl_Status.Text = "Script scheduled to fetch the current files from this agent."
        Catch ex As Exception
            lbl_Status.Text = "Fetch failed: " & ex.Message
            myICC.LogMessage("Habitat GhostFilesAgentConsole Fetch: " & ex.Message)
        End Try
    End Sub
End Class
