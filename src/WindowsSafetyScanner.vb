''' <summary>
''' Client tab: the client's Windows computers with their last safety scan. Right-click "View log"
''' opens the scan log of the selected computer in SafetyScanLogView.
''' </summary>
Public Class WindowsSafetyScanner
    Private myICC As IControlCenter
    Private myICC2 As IControlCenter2
    Private SquidLicense As Object
    Private ClientID As Integer = 0

    Public Sub New(ByVal ID As Integer, ByVal objClient As IControlCenter)
        ' This call is required by the designer.
        InitializeComponent()
        myICC = objClient
        myICC2 = objClient
        ClientID = ID
        SquidLicense = New SquidLicense(objClient)
        AddHandler Me.VisibleChanged, AddressOf SafetyScanner_VisibleChanged
    End Sub

    Private Sub SafetyScanner_VisibleChanged(sender As Object, e As EventArgs)
        If Me.Visible Then loadScans()
    End Sub

    Private Sub loadScans()
        Try
            dgv_Scans.Rows.Clear()
            ' The LEFT JOIN keeps computers that were never scanned: their scan fields come back NULL.
            Dim ds As DataSet = myICC.GetDataSet(String.Format("SELECT c.ComputerID, c.Name, IF(c.LastContact > date_add(now(),interval -5 minute),'Yes','No') As Online, c.LocationID, s.Status, s.ScanDate FROM computers c LEFT JOIN plugin_lantero_habitat_safety_scans s ON c.ComputerID = s.ComputerID WHERE c.ClientID = {0} and c.OS Like '%Windows%' ORDER BY c.Name", ClientID))
            For Each row As DataRow In ds.Tables(0).Rows
                Dim ScanDate As String = row("ScanDate") & ""
                Dim imgOnline As Image = If(row("Online") & "" = "Yes", My.Resources.bullet_green, My.Resources.bullet_red)
                Dim imgStatus As Image = If(ScanDate = "", My.Resources.error_on, My.Resources.check_on)
                Dim Status As String = If(ScanDate = "", "Never scanned", row("Status") & "")
                ' Cell order must match the designer columns: View log reads ComputerID at 0 and the scan date at 6.
                dgv_Scans.Rows.Add(New Object() {row("ComputerID") & "", imgOnline, row("Name") & "", myICC2.GetLocation(CInt(row("LocationID"))).Name, imgStatus, Status, ScanDate})
            Next
        Catch ex As Exception
            myICC.LogMessage("Habitat MS Safety Scans failed to load scans -> " & ex.Message)
        End Try
    End Sub

    Private Sub dgv_ScansMenuSelect(sender As Object, e As MouseEventArgs) Handles dgv_Scans.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Right Then
            Dim hti As DataGridView.HitTestInfo = dgv_Scans.HitTest(e.X, e.Y)
            If hti.Type = DataGridViewHitTestType.Cell OrElse hti.Type = DataGridViewHitTestType.RowHeader Then
                If hti.Type = DataGridViewHitTestType.Cell Then dgv_Scans.CurrentCell = dgv_Scans(hti.ColumnIndex, hti.RowIndex)
                dgv_Scans.ContextMenuStrip = ScanMenu
            End If
        End If
    End Sub

    Private Sub ScanItem_ViewLog_Click(sender As Object, e As EventArgs) Handles ScanItem_ViewLog.Click
        Try
            If dgv_Scans.CurrentRow Is Nothing Then Exit Sub
            ' A computer without a scan has no log to show.
            If dgv_Scans(6, dgv_Scans.CurrentRow.Index).Value & "" = "" Then Exit Sub
            Dim logView As New SafetyScanLogView(myICC, CInt(dgv_Scans(0, dgv_Scans.CurrentRow.Index).Value))
            logView.Show()
        Catch ex As Exception
            myICC.LogMessage("Habitat MS Safety Scans failed to open the log -> " & ex.Message)
        End Try
    End Sub

End Class
