' Lists the computers whose OS text contains a given string, one grid row per computer with an
' online bullet. A right-click menu then opens that computer's, client's or location's screen in
' the host console. The constructor stores the host interfaces and the OS filter, and Load fills
' the grid with a single query. The menu handlers read the hidden ID columns 0 to 2 of the current
' row, which the mouse-down handler moves to a right-clicked cell.
Imports LabTech

Public Class HabitatConsoleAgentOSViewer
    Private myICC As Interfaces.IControlCenter
    Private myICC4 As Interfaces.IControlCenter4
    Dim myOS As String = ""

#Region "Generate View Form"
    Public Sub New(ByVal objHost As Interfaces.IControlCenter, ByVal OS As String)
        MyBase.New()
        InitializeComponent()
        myICC = objHost
        ' The same host object is held through the wider interface, which is needed for the
        ' open-screen calls in the menu handlers.
        myICC4 = objHost
        myOS = OS
    End Sub
    Private Sub HabitatConsoleAgentOSViewer_Load(sender As Object, e As EventArgs) Handles Me.Load
        loadAgents()
    End Sub

#End Region

#Region "Load & Refresh DataGrid"
    Private Sub loadAgents()
        dgv_Agents.Rows.Clear()
        ' Nothing becomes an empty filter, so LIKE '%%' matches every computer. Quotes are doubled
        ' and backslashes escaped so the value stays inside the string literal, e.g. Win'7 becomes
        ' Win''7.
        Dim safeOS As String = If(myOS, "").Replace("\", "\\").Replace("'", "''")
        ' Online is Yes only when the last contact falls within the last five minutes of database
        ' time. The client and location names come from subqueries and are null when no row
        ' matches.
        Dim sqlcmd As String = "SELECT IF(a.LastContact > date_add(now(),interval -5 minute),'Yes','No') As Online, a.ComputerID, a.LocationID, a.ClientID, " +
        "a.Name as ComputerName, " +
        "(Select Name as ClientName from clients Where ClientID = a.ClientID) as ClientName, " +
        "(select Name as LocationName from locations Where LocationID = .a.LocationID) as LocationName, " +
        "a.Version FROM computers a WHERE a.OS LIKE '%" + safeOS + "%';"

        Dim myData As DataSet = myICC.GetDataSet(sqlcmd)
        ' With no matching computers, the grid is left empty after the clear above.
        If myData.Tables(0).Rows.Count > 0 Then
            For x = 0 To (myData.Tables(0).Rows.Count - 1)
                ' Concatenating with an empty string turns a DBNull name into an empty text.
                Dim computerName As String = myData.Tables(0).Rows(x)("ComputerName") & ""
                Dim online As String = myData.Tables(0).Rows(x)("Online") & ""
                ' The ID columns are converted straight to Integer, so a null ID would raise an
                ' error here.
                Dim agentComputerID As Integer = myData.Tables(0).Rows(x)("ComputerID")
                Dim agentClientID As Integer = myData.Tables(0).Rows(x)("ClientID")
                Dim agentLocationID As Integer = myData.Tables(0).Rows(x)("LocationID")
                Dim clientName As String = myData.Tables(0).Rows(x)("ClientName") & ""
                Dim locationName As String = myData.Tables(0).Rows(x)("LocationName") & ""
                Dim Version As String = myData.Tables(0).Rows(x)("Version") & ""

                ' Red is the default, and only the exact text Yes switches the bullet to green.
                Dim iconStatus As Image = My.Resources.bullet_red

                If online = "Yes" Then iconStatus = My.Resources.bullet_green

                ' The IDs fill the first three columns, in this order, because the menu handlers
                ' read them by index 0, 1 and 2.
                dgv_Agents.Rows.Add(agentComputerID, agentClientID, agentLocationID, iconStatus, computerName, clientName, locationName, Version)

            Next
        End If

    End Sub
#End Region


#Region "DataGrid Menu"

    ''' <summary>
    ''' Only right clicks change anything. A hit elsewhere, such as empty grid space, keeps whatever
    ''' menu was set before.
    ''' </summary>
    Private Sub dgv_Agent_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles dgv_Agents.MouseDown
        If e.Button = MouseButtons.Right Then
            Dim info = dgv_Agents.HitTest(e.X, e.Y)
            If info.Type = DataGridViewHitTestType.Cell Then
                ' The menu acts on the current row, so the clicked cell becomes current.
                dgv_Agents.CurrentCell = dgv_Agents(info.ColumnIndex, info.RowIndex)
                dgv_Agents.ContextMenuStrip = Me.MenuStrip_Agent

            ElseIf info.Type = DataGridViewHitTestType.RowHeader Then

                ' A row-header hit does not move the current cell, so the menu acts on the row
                ' that was already current.
                Me.dgv_Agents.ContextMenuStrip = Me.MenuStrip_Agent

            ElseIf info.Type = DataGridViewHitTestType.ColumnHeader Then
                dgv_Agents.ContextMenuStrip = Me.MenuStrip_Agent

            End If
        End If

    End Sub
    Private Sub menuItem_AgentConsole_Click(sender As Object, e As EventArgs) Handles MenuItem_AgentConsole.Click
        Try
            ' Acts on the right-clicked or selected row. Any error, such as there being no
            ' current row, is shown.
            Dim selectedrowindex As Integer = dgv_Agents.CurrentRow.Index
            Dim computerID As String = dgv_Agents.Item(0, selectedrowindex).Value
            ' TypeOf is False when myICC4 is Nothing, so nothing opens and no message is shown.
            If TypeOf myICC4 Is Interfaces.IControlCenter4 Then
                myICC4.OpenComputerScreen(computerID)
            Else
            End If

        Catch ex As Exception
            MessageBox.Show("Habitat could not open the computer screen -> " & ex.Message)
        End Try
    End Sub
    Private Sub menuItem_ClientConsole_Click(sender As Object, e As EventArgs) Handles MenuItem_ClientConsole.Click
        Try
            Dim selectedrowindex As Integer = dgv_Agents.CurrentRow.Index
            ' Column 1 holds the ClientID added in loadAgents.
            Dim clientID As String = dgv_Agents.Item(1, selectedrowindex).Value
            If TypeOf myICC4 Is Interfaces.IControlCenter4 Then
                myICC4.OpenClientScreen(clientID)
            Else
            End If

        Catch ex As Exception
            MessageBox.Show("Habitat could not open the client screen -> " & ex.Message)
        End Try
    End Sub
    Private Sub menuItem_LocationConsole_Click(sender As Object, e As EventArgs) Handles MenuItem_LocationConsole.Click
        Try
            Dim selectedrowindex As Integer = dgv_Agents.CurrentRow.Index
            ' Column 2 holds the LocationID added in loadAgents.
            Dim locationID As String = dgv_Agents.Item(2, selectedrowindex).Value
            If TypeOf myICC4 Is Interfaces.IControlCenter4 Then
                myICC4.OpenLocationScreen(locationID)
            Else
            End If

        Catch ex As Exception
            MessageBox.Show("Habitat could not open the location screen -> " & ex.Message)
        End Try
    End Sub
#End Region

End Class
