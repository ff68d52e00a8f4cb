''' <summary>
''' Computer tab of a Mac: its Homebrew status, packages and taps as the Brew scans stored them.
''' </summary>
Public Class BrewAgentConsole
    Private myICC As IControlCenter
    Private SquidLicense As Object
    Private ComputerID As Integer = 0

    Public Sub New(ByVal ID As Integer, ByVal objClient As IControlCenter)
        ' This call is required by the designer.
        InitializeComponent()
        myICC = objClient
        ComputerID = ID
        SquidLicense = New SquidLicense(objClient)
        ' The data is loaded each time the tab becomes visible, not once in the constructor, so
        ' coming back to the tab re-reads all three tables.
        AddHandler Me.VisibleChanged, AddressOf Brew_VisibleChanged
    End Sub

    Private Sub Brew_VisibleChanged(sender As Object, e As EventArgs)
        ' VisibleChanged also fires when the tab is hidden, and only the shown case reloads.
        If Me.Visible Then LoadData()
    End Sub

    Private Sub LoadData()
        Try
            Dim ds As DataSet = myICC.GetDataSet(String.Format("SELECT Status, Version, LastUpdate FROM plugin_lantero_habitat_brew_status WHERE ComputerID = {0}", ComputerID))
            If ds.Tables(0).Rows.Count > 0 Then
                Dim r As DataRow = ds.Tables(0).Rows(0)
                ' Concatenating with "" turns a DBNull into an empty string, so a missing value
                ' prints blank instead of throwing.
                lbl_Status.Text = String.Format("Homebrew {0}   Version {1}   Last update {2}", r("Status") & "", r("Version") & "", r("LastUpdate") & "")
            Else
                lbl_Status.Text = "No Homebrew status reported yet."
            End If
            FillGrid(dgv_Packages, String.Format("SELECT `Name`, Version, LastUpdate FROM plugin_lantero_habitat_brew_packages WHERE ComputerID = {0} ORDER BY `Name`", ComputerID))
            FillGrid(dgv_Taps, String.Format("SELECT `Name`, LastUpdate FROM plugin_lantero_habitat_brew_taps WHERE ComputerID = {0} ORDER BY `Name`", ComputerID))
        Catch ex As Exception
            ' A failure in any query stops the grids after it from filling. Controls that were
            ' already set keep their new contents.
            myICC.LogMessage("Habitat Brew failed to load computer " & ComputerID & " with " & ex.Message)
        End Try
    End Sub

    Private Sub FillGrid(dgv As DataGridView, sql As String)
        ' Clearing first makes a reload replace the rows instead of adding to them.
        dgv.Rows.Clear()
        For Each r As DataRow In myICC.GetDataSet(sql).Tables(0).Rows
            ' Each value is converted to a string, with DBNull becoming "", and the values fill
            ' the grid's columns in the order the SELECT lists them.
            dgv.Rows.Add(r.ItemArray.Select(Function(v) CObj(v & "")).ToArray())
        Next
    End Sub
End Class
