''' <summary>
''' Client tab of the Local Administrators Group Monitor: the client's MasterSwitch (CommandService.runLAGMScan
''' schedules scans for clients whose switch is 1), the members found in its computers' local administrators
''' groups and the alerts.
''' </summary>
Public Class LAGM_ClientTab
    Private myICC As IControlCenter
    Private SquidLicense As Object
    Private ClientID As Integer = 0
    Private Loading As Boolean = False

    Public Sub New(ByVal ID As Integer, ByVal objClient As IControlCenter)
        ' This call is required by the designer.
        InitializeComponent()
        myICC = objClient
        ClientID = ID
        SquidLicense = New SquidLicense(objClient)
        AddHandler Me.VisibleChanged, AddressOf LAGM_VisibleChanged
    End Sub

    Private Sub LAGM_VisibleChanged(sender As Object, e As EventArgs)
        If Me.Visible Then LoadData()
    End Sub

    Private Sub LoadData()
        Try
            Loading = True
            ' GetSQL gives "-9999" when the client has no row yet: the switch is off.
            cbox_MasterSwitch.Checked = (myICC.GetSQL(String.Format("SELECT MasterSwitch FROM plugin_lantero_habitat_lagm_config WHERE ClientID = {0}", ClientID)) = "1")
            Loading = False
            ' Newest first: the members by their last scan, the alerts by their date.
            Const Q As String = "SELECT c.Name, t.`Name`, t.{1}, t.{2} FROM plugin_lantero_habitat_lagm_{0} t JOIN computers c ON c.ComputerID = t.ComputerID WHERE c.ClientID = {3} ORDER BY t.{2} DESC, c.Name, t.`Name`"
            FillGrid(dgv_Users, String.Format(Q, "users", "Status", "LastUpdate", ClientID))
            FillGrid(dgv_Monitor, String.Format(Q, "monitor", "Status", "LastUpdate", ClientID))
            FillGrid(dgv_Alerts, String.Format(Q, "alerts", "Message", "AlertDate", ClientID))
        Catch ex As Exception
            Loading = False
            myICC.LogMessage("Habitat LAGM failed to load client " & ClientID & " with " & ex.Message)
        End Try
    End Sub

    Private Sub FillGrid(dgv As DataGridView, sql As String)
        dgv.Rows.Clear()
        For Each r As DataRow In myICC.GetDataSet(sql).Tables(0).Rows
            dgv.Rows.Add(r.ItemArray.Select(Function(v) CObj(v & "")).ToArray())
        Next
    End Sub

    Private Sub cbox_MasterSwitch_CheckedChanged(sender As Object, e As EventArgs) Handles cbox_MasterSwitch.CheckedChanged
        If Loading Then Return
        Try
            myICC.SetSQL(String.Format("INSERT INTO plugin_lantero_habitat_lagm_config (ClientID, MasterSwitch) Values ({0},{1}) ON DUPLICATE KEY UPDATE MasterSwitch = Values(MasterSwitch)", ClientID, If(cbox_MasterSwitch.Checked, 1, 0)))
        Catch ex As Exception
            myICC.LogMessage("Habitat LAGM failed to save the switch of client " & ClientID & " with " & ex.Message)
        End Try
    End Sub
End Class
