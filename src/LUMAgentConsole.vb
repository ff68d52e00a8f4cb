''' <summary>
''' Computer tab of a Linux computer: its update status and packages as the Linux Update Manager stored them.
''' </summary>
Public Class LUMAgentConsole
    ''' <summary>
    ''' Every query, update and log entry of this tab goes through this object.
    ''' </summary>
    Private myICC As IControlCenter
    Private SquidLicense As Object
    ''' <summary>
    ''' Set once in the constructor; both queries in LoadData filter on it.
    ''' </summary>
    Private ComputerID As Integer = 0

    Public Sub New(ByVal ID As Integer, ByVal objClient As IControlCenter)
        ' This call is required by the designer.
        InitializeComponent()
        myICC = objClient
        ComputerID = ID
        SquidLicense = New SquidLicense(objClient)
        ' The data is read each time the tab is shown, not once at construction, so reopening the
        ' tab picks up what was stored since.
        AddHandler Me.VisibleChanged, AddressOf LUM_VisibleChanged
    End Sub

    Private Sub LUM_VisibleChanged(sender As Object, e As EventArgs)
        ' VisibleChanged also fires when the tab is hidden; only a change to visible reloads.
        If Me.Visible Then LoadData()
    End Sub

    Private Sub LoadData()
        Try
            Dim ds As DataSet = myICC.GetDataSet(String.Format("SELECT Status, Version, LastUpdate FROM plugin_lantero_habitat_lum_status WHERE ComputerID = {0}", ComputerID))
            ' Only the first row is shown; any further rows for the computer are ignored.
            If ds.Tables(0).Rows.Count > 0 Then
                Dim r As DataRow = ds.Tables(0).Rows(0)
                ' Concatenating with "" turns a DBNull into empty text, so a missing value shows
                ' blank instead of throwing.
                lbl_Status.Text = String.Format("Updates: {0}   Version {1}   Last update {2}", r("Status") & "", r("Version") & "", r("LastUpdate") & "")
            Else
                lbl_Status.Text = "No update status reported yet."
            End If
            ' Cleared first so that showing the tab again does not add duplicate rows.
            dgv_Packages.Rows.Clear()
            For Each p As DataRow In myICC.GetDataSet(String.Format("SELECT `Name`, Version, Status, LastUpdate FROM plugin_lantero_habitat_lum_packages WHERE ComputerID = {0} ORDER BY `Name`", ComputerID)).Tables(0).Rows
                ' Cells follow the SELECT order Name, Version, Status, LastUpdate, which must
                ' match the grid's column order.
                dgv_Packages.Rows.Add(p.ItemArray.Select(Function(v) CObj(v & "")).ToArray())
            Next
        Catch ex As Exception
            ' A failure is only logged; the label and grid keep whatever was already set.
            myICC.LogMessage("Habitat LUM failed to load computer " & ComputerID & " with " & ex.Message)
        End Try
    End Sub
End Class
