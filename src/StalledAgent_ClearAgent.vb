''' <summary>
''' Terminal for one stalled agent. DoWhat "SCRESTART" starts its ScreenConnect service,
''' "ScreenConnect" restarts its agent through ScreenConnect, "RPC" restarts its LTService from another
''' online computer of its location. Each step and the result are written to the terminal.
''' </summary>
Public Class StalledAgent_ClearAgent
    Dim myICC As IControlCenter
    Dim mComputerID As Integer
    Dim mComputerName As String = ""
    Dim mDoWhat As String = ""
    Dim trd As Threading.Thread

    Public Sub New(ByVal objClient As IControlCenter, ByVal ComputerID As Integer, ByVal ComputerName As String, ByVal DoWhat As String)
        Me.InitializeComponent()
        myICC = objClient
        mComputerID = ComputerID
        mComputerName = ComputerName & ""
        mDoWhat = DoWhat
        Me.Text = String.Format("Stalled Agent [{0}]", mComputerName)
    End Sub

    Private Sub StalledAgent_ClearAgent_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        trd = New Threading.Thread(AddressOf ClearAgent)
        trd.IsBackground = True
        trd.Start()
    End Sub

    Private Sub btn_Close_Click(sender As Object, e As EventArgs) Handles btn_Close.Click
        Me.Close()
    End Sub

    ' Appends a line to the terminal from the worker thread; once the window is closed the line is dropped.
    Private Sub Say(ByVal text As String)
        Try
            If tbox_Terminal.InvokeRequired Then
                tbox_Terminal.Invoke(New Action(Of String)(AddressOf Say), text)
                Return
            End If
            tbox_Terminal.Text &= text & vbNewLine
            tbox_Terminal.SelectionStart = tbox_Terminal.Text.Length
            tbox_Terminal.ScrollToCaret()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub ClearAgent()
        Try
            Dim scr As New StalledAgents_SC_Restart
            scr.Initialize(myICC)
            Select Case mDoWhat
                Case "SCRESTART"
                    Say(String.Format("Starting the ScreenConnect service of {0}...", mComputerName))
                    Say("Result: " & scr.StartScreenConnect(mComputerID))
                Case "ScreenConnect"
                    Say(String.Format("Restarting the agent of {0} through ScreenConnect...", mComputerName))
                    Say("Result: " & scr.Execute(mComputerID, "", "", "", New Hashtable, New Hashtable))
                Case "RPC"
                    Say(String.Format("Restarting LTService of {0} from another computer of its location...", mComputerName))
                    Say("Result: " & RestartByRPC())
            End Select
        Catch ex As Exception
            myICC.LogMessage("Habitat Stalled Agents - Clear Agent Error:" & ex.Message)
            Say("Result: Error " & ex.Message)
        End Try
    End Sub

    Private Function RestartByRPC() As String
        Dim LocationID As Integer = CInt(myICC.GetSQL("SELECT LocationID FROM computers WHERE ComputerID = " & mComputerID))
        Dim peer As DataSet = myICC.GetDataSet(String.Format("SELECT ComputerID, Name FROM computers WHERE LocationID = {0} AND ComputerID <> {1} AND OS LIKE '%Windows%' AND LastContact > date_add(now(),interval -5 minute) ORDER BY LastContact DESC LIMIT 1", LocationID, mComputerID))
        If peer.Tables(0).Rows.Count = 0 Then Return "Failed, no other Windows computer of this location is online."
        Dim PeerID As Integer = peer.Tables(0).Rows(0).Item("ComputerID")
        Dim PeerName As String = peer.Tables(0).Rows(0).Item("Name") & ""
        Say("Using " & PeerName)

        Dim Title As String = myICC.GetSQL("SELECT `Value` from plugin_lantero_habitat_properties where `Name` = 'P4ARPCUserAccount'") & ""
        Dim cred As DataSet = myICC.GetDataSet(String.Format("SELECT UserName, Password FROM passwords WHERE LocationID = {0} AND Title = '{1}' LIMIT 1", LocationID, Title.Replace("\", "\\").Replace("'", "''")))
        If cred.Tables(0).Rows.Count = 0 Then Return String.Format("Failed, this location has no password titled '{0}' (Set RPC User).", Title)
        Dim UserName As String = (cred.Tables(0).Rows(0).Item("UserName") & "").Replace("""", "")
        Dim Password As String = (cred.Tables(0).Rows(0).Item("Password") & "").Replace("""", "")

        ' Double quotes are removed so no value can end its quoted argument.
        Dim Target As String = "\\" & (myICC.GetSQL("SELECT Name FROM computers WHERE ComputerID = " & mComputerID) & "").Replace("""", "")
        RunOnPeer(PeerID, String.Format("net use {0}\IPC$ /user:""{1}""", Target, UserName), String.Format(" ""{0}""", Password))
        RunOnPeer(PeerID, String.Format("sc {0} stop LTService", Target), "")
        Dim output As String = RunOnPeer(PeerID, String.Format("sc {0} start LTService", Target), "")
        ' sc answers a start it accepted with the state START_PENDING (or RUNNING).
        If output.Contains("START_PENDING") OrElse output.Contains("RUNNING") Then Return "Success"
        Return "Failed, LTService did not start."
    End Function

    ' Sends the command line to the peer (SoftTypes.Powershel), shows it without its secret part, waits for the answer and shows it.
    Private Function RunOnPeer(ByVal PeerID As Integer, ByVal strCmd As String, ByVal Secret As String) As String
        Say("> " & strCmd)
        Dim retId As Integer = myICC.SendCommand(PeerID, SoftTypes.Powershel, "cmd!!! /C " & strCmd & Secret)
        While CInt(myICC.GetSQL("Select Status from commands where cmdid=" & retId)) < CommandStatus.Executed_Failed
            Threading.Thread.Sleep(1000)
        End While
        Dim output As String = myICC.GetCommandOutput(retId) & ""
        Say(output)
        Return output
    End Function
End Class
