''' <summary>
''' One client's Windows computers; "Map a drive" opens MapDriveForm for the selected one.
''' </summary>
Public Class MapDriveClientView
    Private myICC As IControlCenter
    Private SquidLicense As Object
    Private ClientID As Integer = 0

    Public Sub New(ByVal ID As Integer, ByVal objClient As IControlCenter)
        InitializeComponent()
        myICC = objClient
        ClientID = ID
        SquidLicense = New SquidLicense(objClient)
        ' Computers are reloaded each time the view becomes visible.
        AddHandler Me.VisibleChanged, AddressOf MapDriveClientView_VisibleChanged
    End Sub

    Private Sub MapDriveClientView_VisibleChanged(sender As Object, e As EventArgs)
        If Me.Visible Then LoadComputers()
    End Sub

    Private Sub LoadComputers()
        Try
            dgv_Computers.Rows.Clear()
            ' Only computers whose OS text contains "Windows" are listed, sorted by name.
            Dim ds As DataSet = myICC.GetDataSet(String.Format("SELECT ComputerID, Name, OS, LastContact FROM computers WHERE OS LIKE '%Windows%' and ClientID = {0} Order By Name", ClientID))
            For Each row As DataRow In ds.Tables(0).Rows
                ' The ComputerID goes into the first cell unconverted; btn_MapDrive_Click reads it
                ' back from cell 0, so it must stay the first column.
                dgv_Computers.Rows.Add(row("ComputerID"), row("Name") & "", row("OS") & "", row("LastContact") & "")
            Next
        Catch ex As Exception
            myICC.LogMessage("Habitat MapDriveClientView LoadComputers: " & ex.Message)
        End Try
    End Sub

    Private Sub btn_MapDrive_Click(sender As Object, e As EventArgs) Handles btn_MapDrive.Click
        Try
            ' Without a selected row the click does nothing.
            If dgv_Computers.CurrentRow Is Nothing Then Return
            Dim F As New MapDriveForm(myICC, CInt(dgv_Computers.CurrentRow.Cells(0).Value), ClientID)
            ' Shown non-modally, so this view stays usable and several forms can be open at once.
            F.Show()
        Catch ex As Exception
            myICC.LogMessage("Habitat MapDriveClientView MapDrive: " & ex.Message)
        End Try
    End Sub
End Class
