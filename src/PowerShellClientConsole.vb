''' <summary>
''' Client tab: the client's computers with their PowerShell and .NET versions, the four update
''' switches of powershell_config id 0, and the saved POSH commands and scripts (CMD stored as
''' Base64 of the UTF-8 text, found by Name by the POSH command and script functions).
''' </summary>
Public Class PowerShellClientConsole
    Private myICC As IControlCenter
    Private SquidLicense As Object
    Private ClientID As Integer = 0

    Public Sub New(ByVal ID As Integer, ByVal objClient As IControlCenter)
        ' This call is required by the designer.
        InitializeComponent()
        myICC = objClient
        ClientID = ID
        SquidLicense = New SquidLicense(objClient)
        ' This ensures cbox_Type.Text holds an entry before the first save; SavedTable maps
        ' anything other than "Script" to the command table.
        cbox_Type.SelectedIndex = 0
        AddHandler Me.VisibleChanged, AddressOf PowerShell_VisibleChanged
    End Sub

    Private Sub PowerShell_VisibleChanged(sender As Object, e As EventArgs)
        If Me.Visible Then
            ' Versions, settings and saved entries are all reloaded each time the tab is shown.
            loadVersions()
            loadConfig()
            loadSaved()
        End If
    End Sub

    Private Function SqlEscape(ByVal Value As String) As String
        If Value Is Nothing Then Return ""
        ' Backslashes are doubled and single quotes are doubled, so O'Brien\x becomes O''Brien\\x
        ' inside a quoted literal; Nothing gives "".
        Return Value.Replace("\", "\\").Replace("'", "''")
    End Function

    ' The command table for "Command", the script table the script function reads for "Script".
    Private Function SavedTable(ByVal Type As String) As String
        ' Any value other than exactly "Script", including empty text, selects the command table.
        Return If(Type = "Script", "plugin_p4a_habitat_powershell_scripts", "plugin_lantero_habitat_powershell_cmds")
    End Function

    Private Sub loadVersions()
        Try
            dgv_Versions.Rows.Clear()
            ' Online is "Yes" when the last contact was within five minutes. The LEFT JOIN keeps
            ' computers without a version row, leaving Major and LastUpdate blank. The subquery
            ' joins each computer's .NET names in sorted order, so entries A and B give "A, B".
            Dim ds As DataSet = myICC.GetDataSet(String.Format("SELECT c.ComputerID, c.Name, c.OS, IF(c.LastContact > date_add(now(),interval -5 minute),'Yes','No') As Online, v.Major, (SELECT GROUP_CONCAT(d.NetName ORDER BY d.NetName SEPARATOR ', ') FROM plugin_lantero_habitat_powershell_dotnet_versions d WHERE d.ComputerID = c.ComputerID) As DotNet, v.LastUpdate FROM computers c LEFT JOIN plugin_lantero_habitat_powershell_versions v ON c.ComputerID = v.ComputerID WHERE c.ClientID = '{0}' ORDER BY c.Name", ClientID))
            For Each r As DataRow In ds.Tables(0).Rows
                ' A green bullet marks an online computer and a red one marks an offline computer.
                Dim imgOnline As Image = If(r("Online") & "" = "Yes", My.Resources.bullet_green, My.Resources.bullet_red)
                ' The cell order must match the grid's columns, with the image in the second
                ' column.
                dgv_Versions.Rows.Add(New Object() {r("ComputerID") & "", imgOnline, r("Name") & "", r("OS") & "", r("Major") & "", r("DotNet") & "", r("LastUpdate") & ""})
            Next
        Catch ex As Exception
            myICC.LogMessage("Habitat PowerShell failed to load versions with -> " & ex.Message)
        End Try
    End Sub

    Private Sub loadConfig()
        Try
            ' Settings come from the row with ID 0 and are not filtered by ClientID, so every
            ' client tab shows and saves the same row.
            Dim ds As DataSet = myICC.GetDataSet("SELECT WorkstationPoSh, WorkstationDotNet, ServerPoSh, ServerDotNet FROM plugin_lantero_habitat_powershell_config WHERE ID = 0")
            ' If the row is missing, the checkboxes keep their current state.
            If ds.Tables(0).Rows.Count > 0 Then
                Dim r As DataRow = ds.Tables(0).Rows(0)
                ' A box is checked only when the stored text reads "True"; any other value, or
                ' null, leaves it unchecked.
                chk_WorkstationPoSh.Checked = (r("WorkstationPoSh") & "" = "True")
                chk_WorkstationDotNet.Checked = (r("WorkstationDotNet") & "" = "True")
                chk_ServerPoSh.Checked = (r("ServerPoSh") & "" = "True")
                chk_ServerDotNet.Checked = (r("ServerDotNet") & "" = "True")
            End If
        Catch ex As Exception
            myICC.LogMessage("Habitat PowerShell failed to load settings with -> " & ex.Message)
        End Try
    End Sub

    Private Sub loadSaved()
        Try
            dgv_Saved.Rows.Clear()
            ' Both tables fill one grid, and the type in the first column is what the delete
            ' handler uses to pick the table again.
            For Each Type As String In {"Command", "Script"}
                Dim ds As DataSet = myICC.GetDataSet(String.Format("SELECT `Name`, CMD FROM {0} ORDER BY `Name`", SavedTable(Type)))
                For Each r As DataRow In ds.Tables(0).Rows
                    ' The stored CMD is decoded from Base64 for display.
                    dgv_Saved.Rows.Add(New Object() {Type, r("Name") & "", GhostFilesClientView.FromBase64(r("CMD") & "")})
                Next
            Next
        Catch ex As Exception
            myICC.LogMessage("Habitat PowerShell failed to load saved commands with -> " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Stored as 'True'/'False', the text HabitatOperator___PowerShell parses.
    ''' </summary>
    Private Sub btn_SaveConfig_Click(sender As Object, e As EventArgs) Handles btn_SaveConfig.Click
        Try
            ' String.Format writes each Boolean as True or False, and the upsert always targets ID
            ' 0.
            myICC.SetSQL(String.Format("INSERT INTO plugin_lantero_habitat_powershell_config (ID,WorkstationPoSh,WorkstationDotNet,ServerPoSh,ServerDotNet) Values (0,'{0}','{1}','{2}','{3}') ON DUPLICATE KEY UPDATE WorkstationPoSh = Values(WorkstationPoSh), WorkstationDotNet = Values(WorkstationDotNet), ServerPoSh = Values(ServerPoSh), ServerDotNet = Values(ServerDotNet)",
                                       chk_WorkstationPoSh.Checked, chk_WorkstationDotNet.Checked, chk_ServerPoSh.Checked, chk_ServerDotNet.Checked))
            ' The settings are reloaded so the boxes show what was stored.
            loadConfig()
        Catch ex As Exception
            myICC.LogMessage("Habitat PowerShell failed to save settings with -> " & ex.Message)
        End Try
    End Sub

    Private Sub btn_Add_Click(sender As Object, e As EventArgs) Handles btn_Add.Click
        Try
            ' Name and command must both be non-blank; the name is stored trimmed, while the
            ' command is stored as typed.
            If tbox_Name.Text.Trim = "" OrElse tbox_CMD.Text.Trim = "" Then Exit Sub
            ' Only the name goes through SqlEscape; if the insert hits a duplicate key, only CMD
            ' is replaced.
            myICC.SetSQL(String.Format("INSERT INTO {0} (`Name`,CMD) Values ('{1}','{2}') ON DUPLICATE KEY UPDATE CMD = Values(CMD)", SavedTable(cbox_Type.Text), SqlEscape(tbox_Name.Text.Trim), GhostFilesClientView.ToBase64(tbox_CMD.Text)))
            ' The inputs are cleared only after the save succeeded.
            tbox_Name.Text = ""
            tbox_CMD.Text = ""
            loadSaved()
        Catch ex As Exception
            myICC.LogMessage("Habitat PowerShell failed to save a command with -> " & ex.Message)
        End Try
    End Sub

    Private Sub dgv_SavedMenuSelect(sender As Object, e As MouseEventArgs) Handles dgv_Saved.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Right Then
            ' The hit test locates the cell under the mouse; a right-click outside any cell
            ' changes nothing.
            Dim hti As DataGridView.HitTestInfo = dgv_Saved.HitTest(e.X, e.Y)
            If hti.Type = DataGridViewHitTestType.Cell Then
                ' Making the clicked cell current lets the delete act on the row under the mouse,
                ' not on the previously selected one.
                dgv_Saved.CurrentCell = dgv_Saved(hti.ColumnIndex, hti.RowIndex)
                dgv_Saved.ContextMenuStrip = SavedMenu
            End If
        End If
    End Sub

    Private Sub SavedItem_Delete_Click(sender As Object, e As EventArgs) Handles SavedItem_Delete.Click
        Try
            If dgv_Saved.CurrentRow Is Nothing Then Exit Sub
            Dim CurrentRow As Integer = dgv_Saved.CurrentRow.Index
            ' The table comes from the Type cell and the name from the Name cell; every row with
            ' that name in that table is deleted.
            myICC.SetSQL(String.Format("DELETE FROM {0} WHERE `Name` = '{1}'", SavedTable(dgv_Saved(0, CurrentRow).Value), SqlEscape(dgv_Saved(1, CurrentRow).Value)))
            ' The grid is reloaded so the deleted entry disappears.
            loadSaved()
        Catch ex As Exception
            myICC.LogMessage("Habitat PowerShell failed to delete a command with -> " & ex.Message)
        End Try
    End Sub

End Class
