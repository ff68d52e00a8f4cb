''' <summary>
''' Printers of one client's computers, without those whose name holds a keyword of the client's
''' exclude list (one keyword a line); "Exclude list" edits that list in ExcludeListForm.
''' </summary>
Public Class PrinterStatus_Client_uc
    Private myICC As IControlCenter
    Private SquidLicense As Object
    Private ClientID As Integer = 0

    Public Sub New(ByVal ID As Integer, ByVal objClient As IControlCenter)
        InitializeComponent()
        myICC = objClient
        ClientID = ID
        SquidLicense = New SquidLicense(objClient)
        ' The grid is rebuilt each time the control becomes visible, so coming back to the tab
        ' shows current data.
        AddHandler Me.VisibleChanged, AddressOf PrinterStatus_Client_uc_VisibleChanged
    End Sub

    Private Sub PrinterStatus_Client_uc_VisibleChanged(sender As Object, e As EventArgs)
        If Me.Visible Then LoadPrinters()
    End Sub

    Private Sub LoadPrinters()
        Try
            dgv_Printers.Rows.Clear()
            Dim excludeList As String = myICC.GetSQL("SELECT ExcludeList FROM plugin_lantero_habitat_printerstatus_clients WHERE ClientID = " & ClientID)
            ' A GetSQL answer of -9999 is handled as an empty list, so no printer is filtered out.
            If excludeList = "-9999" Then excludeList = ""
            ' Splitting on CR and LF separately, trimming and dropping blanks turns the text HP,
            ' CR, LF, space, pdf, CR, LF, CR, LF into the keywords HP and pdf, so Windows line
            ' ends leave no empty keywords.
            Dim keywords = excludeList.Split({vbCr, vbLf}, StringSplitOptions.RemoveEmptyEntries).Select(Function(k) k.Trim()).Where(Function(k) k <> "").ToList()
            Dim ds As DataSet = myICC.GetDataSet(String.Format("SELECT c.Name AS Computer, p.Name, p.Status, p.LastUpdate FROM plugin_lantero_habitat_printerstatus_agent p JOIN computers c ON c.ComputerID = p.ComputerID WHERE c.ClientID = {0} Order By c.Name, p.Name", ClientID))
            For Each row As DataRow In ds.Tables(0).Rows
                ' Appending an empty string turns a NULL column into empty text.
                Dim printer As String = row("Name") & ""
                ' A keyword matches anywhere in the printer name and ignores case, so pdf drops a
                ' printer named Office PDF Writer.
                If keywords.Any(Function(k) printer.IndexOf(k, StringComparison.OrdinalIgnoreCase) >= 0) Then Continue For
                dgv_Printers.Rows.Add(row("Computer") & "", printer, row("Status") & "", row("LastUpdate") & "")
            Next
        Catch ex As Exception
            myICC.LogMessage("Habitat PrinterStatus_Client_uc LoadPrinters: " & ex.Message)
        End Try
    End Sub

    Private Sub btn_ExcludeList_Click(sender As Object, e As EventArgs) Handles btn_ExcludeList.Click
        Try
            Dim F As New ExcludeListForm(myICC, ClientID)
            F.ShowDialog()
            ' Reloading after the dialog closes applies the edited list at once, whatever the
            ' dialog returned.
            LoadPrinters()
        Catch ex As Exception
            myICC.LogMessage("Habitat PrinterStatus_Client_uc ExcludeList: " & ex.Message)
        End Try
    End Sub
End Class
