''' <summary>
''' Client tab: the client's computers and the applications managed on them. Right-click a
''' computer to install a package from the cache, an application to read its update log.
''' </summary>
Public Class AppManageClientConsole
    ''' <summary>
    ''' Console object through which every query, log message and opened dialog in this control
    ''' goes.
    ''' </summary>
    Private myICC As IControlCenter
    Private SquidLicense As Object
    ''' <summary>
    ''' Filters both grid queries to one client; it stays 0 until the constructor stores the ID it
    ''' is given.
    ''' </summary>
    Private ClientID As Integer = 0

    Public Sub New(ByVal ID As Integer, ByVal objClient As IControlCenter)
        ' This call is required by the designer.
        InitializeComponent()
        myICC = objClient
        ClientID = ID
        SquidLicense = New SquidLicense(objClient)
        ' The handler is attached in code, so each time the control becomes visible both grids are
        ' rebuilt from the database.
        AddHandler Me.VisibleChanged, AddressOf AppManage_VisibleChanged
    End Sub

    Private Sub AppManage_VisibleChanged(sender As Object, e As EventArgs)
        ' VisibleChanged also fires when the control is hidden; only becoming visible reloads.
        If Me.Visible Then
            loadComputers()
            loadApps()
        End If
    End Sub

    Private Sub loadComputers()
        Try
            dgv_Computers.Rows.Clear()
            ' Online is "Yes" when LastContact is later than five minutes ago: with now at 10:06,
            ' a contact at 10:02 gives Yes and one at 10:00 gives No.
            Dim ds As DataSet = myICC.GetDataSet(String.Format("SELECT ComputerID, Name, OS, IF(LastContact > date_add(now(),interval -5 minute),'Yes','No') As Online FROM computers WHERE ClientID = '{0}' ORDER BY Name", ClientID))
            For Each r As DataRow In ds.Tables(0).Rows
                ' Appending "" turns a DBNull into an empty string, so a null Online value shows
                ' the red bullet.
                Dim imgOnline As Image = If(r("Online") & "" = "Yes", My.Resources.bullet_green, My.Resources.bullet_red)
                ' Column 0 holds the ComputerID as text; ComputerItem_Install_Click turns it back
                ' into a number with CInt.
                dgv_Computers.Rows.Add(New Object() {r("ComputerID") & "", imgOnline, r("Name") & "", r("OS") & ""})
            Next
        Catch ex As Exception
            myICC.LogMessage("Habitat Applications Manager failed to load computers with -> " & ex.Message)
        End Try
    End Sub

    Private Sub loadApps()
        Try
            dgv_Apps.Rows.Clear()
            ' The LEFT JOIN keeps applications that have no enable row; for them Enabled comes
            ' back null.
            Dim ds As DataSet = myICC.GetDataSet(String.Format("SELECT a.ComputerID, c.Name, a.AppName, a.Version, a.Status, e.Enabled, a.LastUpdate FROM plugin_lantero_habitat_app_manage_agent_apps a JOIN computers c ON c.ComputerID = a.ComputerID LEFT JOIN plugin_lantero_habitat_app_manage_enable e ON e.ComputerID = a.ComputerID AND e.AppName = a.AppName WHERE c.ClientID = '{0}' ORDER BY c.Name, a.AppName", ClientID))
            For Each r As DataRow In ds.Tables(0).Rows
                ' The Enabled cell is True only for the text "1", so a null becomes False;
                ' AppItem_Log_Click reads ComputerID from column 0 and AppName from column 2.
                dgv_Apps.Rows.Add(New Object() {r("ComputerID") & "", r("Name") & "", r("AppName") & "", r("Version") & "", r("Status") & "", r("Enabled") & "" = "1", r("LastUpdate") & ""})
            Next
        Catch ex As Exception
            myICC.LogMessage("Habitat Applications Manager failed to load applications with -> " & ex.Message)
        End Try
    End Sub

    ' The right-clicked row becomes current, so the menu acts on it.
    Private Sub dgv_ComputersMenuSelect(sender As Object, e As MouseEventArgs) Handles dgv_Computers.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Right Then
            Dim hti As DataGridView.HitTestInfo = dgv_Computers.HitTest(e.X, e.Y)
            ' Clicks on headers or empty space leave the current cell and the menu as they were.
            If hti.Type = DataGridViewHitTestType.Cell Then
                dgv_Computers.CurrentCell = dgv_Computers(hti.ColumnIndex, hti.RowIndex)
                dgv_Computers.ContextMenuStrip = ComputerMenu
            End If
        End If
    End Sub

    Private Sub dgv_AppsMenuSelect(sender As Object, e As MouseEventArgs) Handles dgv_Apps.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Right Then
            Dim hti As DataGridView.HitTestInfo = dgv_Apps.HitTest(e.X, e.Y)
            ' Same as the computers grid: only a cell hit moves the current row and attaches
            ' AppMenu.
            If hti.Type = DataGridViewHitTestType.Cell Then
                dgv_Apps.CurrentCell = dgv_Apps(hti.ColumnIndex, hti.RowIndex)
                dgv_Apps.ContextMenuStrip = AppMenu
            End If
        End If
    End Sub

    Private Sub ComputerItem_Install_Click(sender As Object, e As EventArgs) Handles ComputerItem_Install.Click
        Try
            If dgv_Computers.CurrentRow Is Nothing Then Exit Sub
            ' A column 0 value that is not numeric makes CInt throw, and the Catch below logs it.
            Dim f As New AppManageSelectRepoPackage(myICC, CInt(dgv_Computers(0, dgv_Computers.CurrentRow.Index).Value))
            ' Shown non-modally, so this tab stays usable while the package list is open.
            f.Show()
        Catch ex As Exception
            myICC.LogMessage("Habitat Applications Manager failed to open the package list with -> " & ex.Message)
        End Try
    End Sub

    Private Sub AppItem_Log_Click(sender As Object, e As EventArgs) Handles AppItem_Log.Click
        Try
            If dgv_Apps.CurrentRow Is Nothing Then Exit Sub
            Dim CurrentRow As Integer = dgv_Apps.CurrentRow.Index
            ' Both values are passed as the cell objects, that is, the text written by loadApps.
            Dim f As New AppManageUpdateLogViewer(myICC, dgv_Apps(0, CurrentRow).Value, dgv_Apps(2, CurrentRow).Value)
            f.Show()
        Catch ex As Exception
            myICC.LogMessage("Habitat Applications Manager failed to open the update log with -> " & ex.Message)
        End Try
    End Sub

End Class
