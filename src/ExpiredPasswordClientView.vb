''' <summary>
''' Client tab: the AD server and LDAP root that the AD password operator scans for this client
''' (expiry_configure), and the accounts its last scan found with their days left (expiry_email).
''' </summary>
Public Class ExpiredPasswordClientView
    Private myICC As IControlCenter
    Private SquidLicense As Object
    Private ClientID As Integer = 0

    Public Sub New(ByVal ID As Integer, ByVal objClient As IControlCenter)
        ' This call is required by the designer.
        InitializeComponent()
        myICC = objClient
        ClientID = ID
        SquidLicense = New SquidLicense(objClient)
        ' The tab is reloaded every time it is shown, so edits saved elsewhere appear on return.
        AddHandler Me.VisibleChanged, AddressOf ExpiredPassword_VisibleChanged
    End Sub

    Private Sub ExpiredPassword_VisibleChanged(sender As Object, e As EventArgs)
        If Me.Visible Then
            ' The configuration loads before the accounts, and each has its own Try, so one
            ' failing query does not stop the other.
            loadConfig()
            loadAccounts()
        End If
    End Sub

    Private Sub loadConfig()
        Try
            ' Only this client's computers with Windows in their OS text are offered as the AD
            ' server, sorted by name.
            Dim ds As DataSet = myICC.GetDataSet(String.Format("SELECT ComputerID, Name FROM computers WHERE ClientID = {0} and OS Like '%Windows%' ORDER BY Name", ClientID))
            cbox_ADServer.DisplayMember = "Name"
            cbox_ADServer.ValueMember = "ComputerID"
            ' DisplayMember and ValueMember are set before binding, so SelectedValue below is a
            ' ComputerID.
            cbox_ADServer.DataSource = ds.Tables(0)
            Dim cfg As DataSet = myICC.GetDataSet(String.Format("SELECT ComputerID, LDAPRoot, LastRun FROM plugin_lantero_habitat_expiry_configure WHERE ClientID = {0}", ClientID))
            If cfg.Tables(0).Rows.Count > 0 Then
                ' Without a stored row, the combo keeps the binding's default selection and the
                ' text box and label keep their earlier text.
                cbox_ADServer.SelectedValue = CInt(cfg.Tables(0).Rows(0)("ComputerID"))
                tbox_LDAPRoot.Text = cfg.Tables(0).Rows(0)("LDAPRoot") & ""
                ' A null LastRun leaves the label reading just "Last scan: ".
                lbl_LastRun.Text = "Last scan: " & cfg.Tables(0).Rows(0)("LastRun")
            End If
        Catch ex As Exception
            myICC.LogMessage("Habitat AD Passwords Expired failed to load its configuration -> " & ex.Message)
        End Try
    End Sub

    Private Sub loadAccounts()
        Try
            ' The grid is cleared before the query, so a failed query leaves it empty.
            dgv_Accounts.Rows.Clear()
            Dim ds As DataSet = myICC.GetDataSet(String.Format("SELECT `Name`, UPN, DaysLeft FROM plugin_lantero_habitat_expiry_email WHERE ClientID = {0} ORDER BY DaysLeft", ClientID))
            For Each row As DataRow In ds.Tables(0).Rows
                ' A password with no days left has expired.
                Dim img As Image = If(Val(row("DaysLeft") & "") > 0, My.Resources.bullet_green, My.Resources.bullet_red)
                ' The cell order image, name, UPN, days left must match the grid's column order.
                dgv_Accounts.Rows.Add(New Object() {img, row("Name") & "", row("UPN") & "", row("DaysLeft") & ""})
            Next
        Catch ex As Exception
            myICC.LogMessage("Habitat AD Passwords Expired failed to load accounts -> " & ex.Message)
        End Try
    End Sub

    Private Sub btn_Save_Click(sender As Object, e As EventArgs) Handles btn_Save.Click
        Try
            ' With no Windows computer in the list, nothing is selected and nothing is saved.
            If cbox_ADServer.SelectedValue Is Nothing Then Exit Sub
            ' One row per client: an empty LDAP root leaves the client out of the operator's scans.
            myICC.SetSQL(String.Format("INSERT INTO plugin_lantero_habitat_expiry_configure (ClientID, ComputerID, LDAPRoot) VALUES ({0},{1},'{2}') ON DUPLICATE KEY UPDATE ComputerID = VALUES(ComputerID), LDAPRoot = VALUES(LDAPRoot)", ClientID, CInt(cbox_ADServer.SelectedValue), Trim(tbox_LDAPRoot.Text).Replace("\", "\\").Replace("'", "''")))
            ' The log entry is written only after SetSQL returns without an exception.
            myICC.LogMessage(String.Format("Habitat AD Passwords Expired: client {0} scans from ComputerID {1}", ClientID, CInt(cbox_ADServer.SelectedValue)))
        Catch ex As Exception
            myICC.LogMessage("Habitat AD Passwords Expired failed to save -> " & ex.Message)
        End Try
    End Sub

End Class
