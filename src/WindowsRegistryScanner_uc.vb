''' <summary>
''' Client tab: sends `reg query "key" [/v "name"]` as a SoftTypes.Powershel command to each online Windows
''' computer of the client and lists each computer's answer when its agent has replied.
''' </summary>
Public Class WindowsRegistryScanner_uc
    Private myICC As IControlCenter
    Private SquidLicense As Object
    Private ClientID As Integer = 0

    Public Sub New(ByVal ID As Integer, ByVal objClient As IControlCenter)
        ' This call is required by the designer.
        InitializeComponent()
        myICC = objClient
        ClientID = ID
        SquidLicense = New SquidLicense(objClient)
    End Sub

    Private Sub btn_Search_Click(sender As Object, e As EventArgs) Handles btn_Search.Click
        Try
            ' Quotes would end the quoted key or value name early, so they are dropped.
            Dim Key As String = tbox_Key.Text.Replace("""", "").Trim
            Dim ValueName As String = tbox_Value.Text.Replace("""", "").Trim
            If Key = "" Then Exit Sub
            Dim RegCmd As String = String.Format("cmd!!! /C reg query ""{0}""", Key) & If(ValueName <> "", String.Format(" /v ""{0}""", ValueName), "")
            dgv_Results.Rows.Clear()
            Dim ds As DataSet = myICC.GetDataSet(String.Format("SELECT ComputerID, Name FROM computers WHERE ClientID = '{0}' AND OS LIKE '%Windows%' AND LastContact > date_add(now(),interval -5 minute) ORDER BY Name", ClientID))
            Dim Sent As New List(Of Integer)
            For Each r As DataRow In ds.Tables(0).Rows
                Dim cmdID As Integer = myICC.SendCommand(CInt(r("ComputerID")), SoftTypes.Powershel, RegCmd)
                Sent.Add(cmdID)
                dgv_Results.Rows.Add(New Object() {cmdID, r("Name") & "", "Waiting for the agent..."})
            Next
            lbl_Status.Text = String.Format("Sent to {0} online Windows computer(s).", Sent.Count)
            If Sent.Count = 0 Then Exit Sub
            btn_Search.Enabled = False
            ' Each answer is waited for on a worker thread and written into its row.
            Dim worker As New Threading.Thread(
                Sub()
                    For i As Integer = 0 To Sent.Count - 1
                        Dim row As Integer = i
                        Dim Answer As String
                        Try
                            While CInt(myICC.GetSQL("Select Status from commands where cmdid=" & Sent(row))) < CommandStatus.Executed_Failed
                                Threading.Thread.Sleep(1500)
                            End While
                            Answer = myICC.GetCommandOutput(Sent(row))
                        Catch ex As Exception
                            Answer = "ERROR - " & ex.Message
                        End Try
                        Say(Sub() dgv_Results(2, row).Value = Answer)
                    Next
                    Say(Sub() btn_Search.Enabled = True)
                End Sub)
            worker.IsBackground = True
            worker.Start()
        Catch ex As Exception
            myICC.LogMessage("Habitat Registry Search failed with -> " & ex.Message)
        End Try
    End Sub

    ' Runs a write on the screen's thread; once the screen is closed the write is dropped.
    Private Sub Say(ByVal write As Action)
        Try
            Me.BeginInvoke(write)
        Catch ex As Exception
        End Try
    End Sub

End Class
