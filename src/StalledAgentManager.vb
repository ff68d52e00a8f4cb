' Lists problem agents in four grids: agents with two or more pending commands while a script
' runs, agents silent for over five minutes, agents whose command output holds a fixed error
' marker, and recently seen agents that the remote-access server reports offline. Load and Refresh
' fill the first three grids synchronously through the IControlCenter passed to the constructor.
' The remote-access query runs on a background thread and reaches the controls only through
' Invoke. Right-click handlers make the clicked cell current and attach a context menu, whose
' items read the current row and open helper forms. Settings are read from and written to the
' plugin_lantero_habitat_properties name/value table.
Imports LabTech.Interfaces
Imports System.IO
Imports System.Collections.ObjectModel
Imports System.Threading
Imports System.Management.Automation

Public Class StalledAgentManager
    ''' <summary>
    ''' Set on load from a row count. The debug message boxes and PictureBox1_Click test for exactly
    ''' 1, so they turn on only when a single matching property row has Value '1'.
    ''' </summary>
    Dim Debug As Int32 = 0
    Private myICC As IControlCenter
    Private EmailServer As String = ""
    Private EmailUser As String = ""
    Private EmailPassword As String = ""
    Private EmailPort As Integer = 110
    Private UseSSL As Boolean = False
    ''' <summary>
    ''' Holds the last query built by loadSCOfflineAgents, written on the background thread and read
    ''' by PictureBox1_Click. It stays empty until that query has been built once.
    ''' </summary>
    Private SCOFFLINESQL As String = ""
    ''' <summary>
    ''' Every loader and menu handler queries, logs and builds forms through myICC, so it must be
    ''' set before Load runs.
    ''' </summary>
    Public Sub New(objClient As IControlCenter)
        MyBase.New
        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        myICC = objClient
    End Sub

#Region "Stalled Agent Form Loading Functions"
    Private Sub StalledAgentManager_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' GetSQL returns the count as text, which is converted implicitly to Int32 on assignment.
        Debug = myICC.GetSQL(String.Format("SELECT Count(`Value`) from plugin_lantero_habitat_properties where `Name` = 'StalledAgentDebug' and Value = '1';"))

        ' The DLL check and any install start before the grids load. The three fills below run on
        ' the UI thread and block it until their queries return.
        testDLLFile()
        loadStalledAgents()
        loadOfflineAgents()
        loadBuggyAgents()

        'LOAD OFFLINE AGENTS IN THIS THREAD BECAUSE IT IS SLOW ON GETTING A RESPONSE
        Dim t As New Threading.Thread(AddressOf loadSCOfflineAgents)
        ' A background thread does not keep the process alive while the web request is pending. No
        ' handle to it is kept, so each Refresh starts another independent run.
        t.IsBackground = True
        t.Start()
    End Sub

    ''' <summary>
    ''' Reads the automation ID and the access code. When a code exists it posts the code to the
    ''' server, splits the reply into session GUIDs, and lists installed sessions from that list
    ''' whose computers reported in the last five minutes.
    ''' </summary>
    Private Sub loadSCOfflineAgents()
        Try
            ' Appending "" turns a Nothing result into an empty string, so the comparisons below
            ' do not fail.
            Dim paramAutomationID As String = myICC.GetSQL(String.Format("SELECT `Value` from plugin_lantero_habitat_properties where `Name` = 'ScreenConnectAutomateRestarts'")) & ""
            ' Both an empty value and "-9999" leave the text box untouched.
            ' This runs on its own thread: the controls are changed through Invoke, on the form's thread.
            If paramAutomationID <> "" AndAlso paramAutomationID <> "-9999" Then Invoke(New MethodInvoker(Sub() tbox_AutomationID.Text = paramAutomationID))

            'Does the SC RMM+ Plugin Access Code Property Exist
            Dim paramSCRMM As String = myICC.GetSQL(String.Format("SELECT `Value` from plugin_lantero_habitat_properties where `Name` = 'ScreenConnectRMM+AccessCode'")) & ""
            ' With no access code the remote query is skipped and only the notice label is shown,
            ' with its designer text.
            If paramSCRMM <> "" AndAlso paramSCRMM <> "-9999" Then
                ' The URL is URL:Port followed by the extension path. If the config table returns
                ' nothing, scURL is "" and this is only logged; the request below then runs with
                ' an empty URI.
                Dim scURL As String = myICC.GetSQL(String.Format("SELECT CONCAT(URL,':',Port,'/App_Extensions/8e78224d-79db-4dbb-b62a-833276b46c6e/Service.ashx/AgentsOffline') FROM plugin_screenconnect_config")) & ""
                If scURL = "" Then myICC.LogMessage("LANTERO Stalled Agents Plugin- ScreenConnect plugin failed to return valid URL:")

                'SCURL WORKS IN NO PROXY OR BYPASS LIST ENVIRONMENTS...

                Dim ScriptBlock As String = "param($uri, $body) Invoke-RestMethod -Method Post -Uri $uri -Body $body -ContentType 'application/json' "

                Dim offlineaid As String = ""

                'LOAD POWERSHELL
                Try
                    ' The script takes $uri and $body as parameters, so the URL and the code are
                    ' passed as values rather than spliced into the script text.
                    Dim PsCmd As New PSCommand
                    PsCmd.AddScript(ScriptBlock)
                    PsCmd.AddParameter("uri", scURL)
                    ' The body is a JSON array holding one string: code abc becomes ["abc"].
                    PsCmd.AddParameter("body", String.Format("[""{0}""]", paramSCRMM))
                    Dim PoShell As PowerShell = PowerShell.Create
                    PoShell.Commands = PsCmd
                    Dim Results As Collection(Of PSObject) = PoShell.Invoke
                    ' The first returned object, as text, is taken as the whole reply. If nothing
                    ' is returned, Results(0) throws, the catch logs it, and offlineaid stays
                    ' empty.
                    offlineaid = Results(0).ToString & ""
                Catch ex As Exception
                    myICC.LogMessage("LANTERO Stalled Agents Plugin PSCommand Error:" & ex.Message)
                End Try

                Dim NOTIN As String = ""
                If offlineaid <> "" Then
                    ' The reply is pipe-separated: "g1|g2" builds NOTIN = 'g1','g2' for the IN
                    ' clause below.
                    Dim offlineArr() As String = offlineaid.Split("|"c)
                    Dim guid As String
                    Dim g As Integer = 0
                    For Each guid In offlineArr
                        ' Backslashes are doubled before quotes, so each value fits a
                        ' single-quoted MySQL literal: a'b becomes a''b.
                        Dim safeGuid As String = guid.Replace("\", "\\").Replace("'", "''")
                        ' g marks the first item, so commas go only between items.
                        If g = 0 Then
                            NOTIN = String.Format("'{0}'", safeGuid)
                            g = 1
                        Else
                            NOTIN += String.Format(",'{0}'", safeGuid)
                        End If
                    Next
                    myICC.LogMessage("Stalled Agents Connect Server reports ID's offline  -> " & NOTIN)
                Else
                    myICC.LogMessage("Stalled Agents ConnectServer reports no offline agents..")
                    ' An empty reply still yields a valid IN list, '', which matches only an empty
                    ' SessionGUID.
                    NOTIN = "''"
                End If

                ' LEFT JOIN plus c.Name IS Not Null drops installed rows with no matching
                ' computer. The five-minute window keeps only agents that are contacting the
                ' server while their session is listed offline, plus rows holding the fixed GUID
                ' in the last clause.
                Dim offlineAgents As String = String.Format("SELECT a.ComputerID, c.name as Computer, b.Name as Client, c.LastContact FROM plugin_screenconnect_scinstalled a LEFT JOIN computers c on a.ComputerID = c.ComputerID LEFT JOIN clients b on c.ClientID = b.ClientID WHERE c.Name IS Not Null and c.LastContact > date_add(now(),interval -5 minute) and (a.SessionGUID IN ({0}) or a.SessionGUID = '00000000-0000-0000-0000-000000000000')", NOTIN)

                ' Stored before the query runs, so the debug view shows the SQL even when
                ' GetDataSet throws.
                SCOFFLINESQL = offlineAgents

                ' The dataset is fetched on this background thread; only the grid fill is
                ' marshalled.
                Dim offlineDS As DataSet = myICC.GetDataSet(offlineAgents)
                ' With no rows, the grid is emptied, the count set to 0 and the label shown.
                Invoke(New MethodInvoker(Sub()
                If offlineDS.Tables(0).Rows.Count > 0 Then
                    lbl_OfflineSCAgentCount.Text = offlineDS.Tables(0).Rows.Count
                    dgv_OfflineSCAgents.Rows.Clear()

                    ' Columns are ID, computer, client, last contact. RestartSC_Click reads
                    ' columns 0 and 1 in this order.
                    For i = 0 To offlineDS.Tables(0).Rows.Count - 1
                        Dim cmpid As String = CStr(offlineDS.Tables(0).Rows(i).Item("ComputerID") & "")
                        Dim cmp As String = CStr(offlineDS.Tables(0).Rows(i).Item("Computer") & "")
                        Dim lcl As String = CStr(offlineDS.Tables(0).Rows(i).Item("Client") & "")
                        Dim lst As String = CStr(offlineDS.Tables(0).Rows(i).Item("LastContact") & "")
                        dgv_OfflineSCAgents.Rows.Add(cmpid, cmp, lcl, lst)
                    Next
                Else
                    lbl_OfflineSCAgentCount.Text = 0
                    dgv_OfflineSCAgents.Rows.Clear()
                    lbl_RMMPlusNeeded.Visible = True
                    lbl_RMMPlusNeeded.Text = "ScreenConnect reports no offline agents"
                    lbl_RMMPlusNeeded.Refresh()
                End If
                End Sub))
            Else
                Invoke(New MethodInvoker(Sub()
                lbl_RMMPlusNeeded.Visible = True
                lbl_RMMPlusNeeded.Refresh()
                End Sub))
            End If
        Catch ex As Exception
            ' A window closed while the query ran has nothing left to show it on.
            If Not IsDisposed Then Invoke(New MethodInvoker(Sub()
            lbl_RMMPlusNeeded.Visible = True
            lbl_RMMPlusNeeded.Text = "Error during plugin offline query."
            lbl_RMMPlusNeeded.Refresh()
            End Sub))
            ' Logging happens even when the window is already disposed.
            myICC.LogMessage("RMM+ Plugin Offline Agents Error:" & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Joins runningscripts rows with running=1 to status-2 commands of the same computer, grouped
    ''' per computer. COUNT(*) counts joined pairs: one running script and three status-2 commands
    ''' give RunningCMDs 3. Online is 'Yes' when LastContact falls within five minutes.
    ''' </summary>
    Private Sub loadStalledAgents()
        Try
            Dim StalledAgents As String = "SELECT IF(computers.LastContact > date_add(now(),interval -5 minute),'Yes','No') As Online,rs.computerid AS 'ComputerID', computers.name 'ComputerName',  rs.scriptid 'LastScriptID', COUNT(*) AS 'RunningCMDs', c.`dateupdated`  FROM runningscripts rs LEFT JOIN commands c USING (computerid) LEFT JOIN computers ON rs.computerid=computers.computerid  WHERE rs.running=1 AND c.status = 2 GROUP BY c.computerid;"

            Dim stalledDS As DataSet = myICC.GetDataSet(StalledAgents)
            ' The label counts every grouped row, including rows with a count below two that the
            ' loop skips.
            lbl_StalledAgents.Text = stalledDS.Tables(0).Rows.Count
            dgv_StalledAgents.Rows.Clear()

            For i = 0 To stalledDS.Tables(0).Rows.Count - 1
                ' The per-row Try skips a row whose values fail conversion and keeps filling the
                ' rest. A message is shown only in debug mode.
                Try
                    Dim cmpid As String = CStr(stalledDS.Tables(0).Rows(i).Item("ComputerID") & "")
                    Dim cmpOnline As String = CStr(stalledDS.Tables(0).Rows(i).Item("Online") & "")
                    Dim cmp As String = CStr(stalledDS.Tables(0).Rows(i).Item("ComputerName") & "")
                    Dim SID As String = CStr(stalledDS.Tables(0).Rows(i).Item("LastScriptID") & "")
                    Dim RunCMD As Integer = stalledDS.Tables(0).Rows(i).Item("RunningCMDs")

                    Dim LastTimeRun As String = CStr(stalledDS.Tables(0).Rows(i).Item("dateupdated") & "")
                    If RunCMD >= 2 Then
                        Dim image As Image = My.Resources.bullet_green
                        If cmpOnline = "No" Then
                            image = My.Resources.bullet_red
                        End If

                        ' Columns are ID, status image, name, count, script, last update. The menu
                        ' handlers read columns 0 and 2.
                        dgv_StalledAgents.Rows.Add(cmpid, image, cmp, RunCMD, SID, LastTimeRun)
                    End If
                Catch ex As Exception
                    If Debug = 1 Then
                        MessageBox.Show("Stalled Agents loading completed  row failed " & ex.Message)
                    End If
                End Try
            Next
        Catch ex As Exception
            ' A failed query leaves the grid and label as they were, because the Clear is never
            ' reached.
            myICC.LogMessage("Stalled Agents loading failed: " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Lists every computer silent for more than five minutes, ordered by client name. SeenResently
    ''' colours the bullet: a last contact two hours ago is green, three days ago is red.
    ''' </summary>
    Private Sub loadOfflineAgents()
        Try
            Dim offlineAgents As String = "SELECT c.computerid, c.name as ComputerName, a.name as ClientName, IF(c.LastContact > date_add(now(),interval -24 hour),'Yes','No') As SeenResently, c.LastContact from computers c LEFT JOIN clients a ON a.clientid = c.clientid WHERE c.LastContact < date_add(now(),interval -5 minute) ORDER BY a.Name;"

            Dim offlineDS As DataSet = myICC.GetDataSet(offlineAgents)
            lbl_OfflineAgents.Text = offlineDS.Tables(0).Rows.Count
            dgv_OfflineAgents.Rows.Clear()

            For i = 0 To offlineDS.Tables(0).Rows.Count - 1
                Try
                    Dim cmpid As String = CStr(offlineDS.Tables(0).Rows(i).Item("ComputerID") & "")
                    Dim cmp As String = CStr(offlineDS.Tables(0).Rows(i).Item("ComputerName") & "")
                    Dim lcl As String = CStr(offlineDS.Tables(0).Rows(i).Item("ClientName") & "")
                    Dim checkedin As String = CStr(offlineDS.Tables(0).Rows(i).Item("SeenResently") & "")
                    Dim lst As String = CStr(offlineDS.Tables(0).Rows(i).Item("LastContact") & "")
                    Dim image As Image = My.Resources.bullet_green
                    If checkedin = "No" Then
                        image = My.Resources.bullet_red
                    End If
                    ' Columns are ID, image, computer, client, last contact. The menu handlers
                    ' read columns 0 and 2.
                    dgv_OfflineAgents.Rows.Add(cmpid, image, cmp, lcl, lst)
                Catch ex As Exception
                    If Debug = 1 Then
                        MessageBox.Show("Offline Agents loading row failed " & ex.Message)
                    End If
                End Try
            Next
        Catch ex As Exception
            myICC.LogMessage("Offline Agents loading failed: " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Finds computers with any h_commands output containing the error marker. DISTINCT covers the
    ''' whole row, Output included, so a computer with two different matching outputs appears twice.
    ''' Unlike the other loaders, a failed query is swallowed without logging.
    ''' </summary>
    Private Sub loadBuggyAgents()
        Try
            Dim scanDate As String = myICC.GetSQL(String.Format("SELECT `Value` from `plugin_lantero_habitat_properties` where `Name` = 'StaledAgentsDetectorLastScan'")) & ""
            Dim buggySQL As String = "SELECT DISTINCT cl.name as ClientName, c.name as ComputerName,IF(c.LastContact > date_add(now(),interval -24 hour),'Yes','No') As SeenResently, h.ComputerID, h.OutPut FROM computers c LEFT JOIN h_commands h USING (computerid) LEFT JOIN clients cl USING (clientid) WHERE h.OutPut LIKE '%AmIBuggy-ERR an error occurred%'"

            Dim buggyAgents As DataSet = myICC.GetDataSet(buggySQL)
            lbl_BuggyAgents.Text = buggyAgents.Tables(0).Rows.Count

            ' The scan-time label keeps its designer text when the property is empty or "-9999".
            If scanDate <> "" AndAlso scanDate <> "-9999" Then
                lbl_BuggyTestScan.Text = scanDate
            End If
            dgv_BuggyAgents.Rows.Clear()

            For i = 0 To buggyAgents.Tables(0).Rows.Count - 1
                Try
                    Dim cid As String = CStr(buggyAgents.Tables(0).Rows(i).Item("ComputerID") & "")
                    Dim cpm As String = CStr(buggyAgents.Tables(0).Rows(i).Item("ComputerName") & "")
                    Dim cln As String = CStr(buggyAgents.Tables(0).Rows(i).Item("ClientName") & "")
                    Dim checkedin As String = CStr(buggyAgents.Tables(0).Rows(i).Item("SeenResently") & "")
                    ' DataRow lookup by name falls back to a case-insensitive match, so "Output"
                    ' finds the OutPut column.
                    Dim dat As String = CStr(buggyAgents.Tables(0).Rows(i).Item("Output") & "")

                    Dim image As Image = My.Resources.bullet_green
                    If checkedin = "No" Then
                        image = My.Resources.bullet_red
                    End If
                    ' In this grid the client column comes before the computer column, unlike the
                    ' other two grids.
                    dgv_BuggyAgents.Rows.Add(cid, image, cln, cpm, dat)
                Catch ex As Exception
                    If Debug = 1 Then
                        MessageBox.Show("Buggy Agents loading  row failed " & ex.Message)
                    End If
                End Try
            Next
        Catch ex As Exception

        End Try
    End Sub
#End Region

#Region "Right Click Menu Selections"
    ''' <summary>
    ''' A right click on a cell, row header or column header attaches MenuStrip. A click elsewhere
    ''' keeps whatever menu was attached before.
    ''' </summary>
    Private Sub dgv_StalledAgents_MouseClick(sender As Object, e As MouseEventArgs) Handles dgv_StalledAgents.MouseClick
        ' If this was a right mouse click
        If (e.Button = System.Windows.Forms.MouseButtons.Right) Then
            ' If clicked on controls, then show context menu
            Dim info As System.Windows.Forms.DataGridView.HitTestInfo = dgv_StalledAgents.HitTest(e.X, e.Y)
            If (info.Type = System.Windows.Forms.DataGridViewHitTestType.Cell) Then
                ' The menu's actions act on the current row, so the clicked cell becomes current.
                dgv_StalledAgents.CurrentCell = dgv_StalledAgents(info.ColumnIndex, info.RowIndex)
                dgv_StalledAgents.ContextMenuStrip = MenuStrip
            ElseIf (info.Type = System.Windows.Forms.DataGridViewHitTestType.RowHeader) Then
                dgv_StalledAgents.ContextMenuStrip = MenuStrip
            ElseIf (info.Type = System.Windows.Forms.DataGridViewHitTestType.ColumnHeader) Then
                dgv_StalledAgents.ContextMenuStrip = MenuStrip
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same pattern as the stalled grid, attaching MenuStrip1.
    ''' </summary>
    Private Sub dgv_OfflineAgents_MouseClick(sender As Object, e As MouseEventArgs) Handles dgv_OfflineAgents.MouseClick
        ' If this was a right mouse click
        If (e.Button = System.Windows.Forms.MouseButtons.Right) Then
            ' If clicked on controls, then show context menu
            Dim info As System.Windows.Forms.DataGridView.HitTestInfo = dgv_OfflineAgents.HitTest(e.X, e.Y)
            If (info.Type = System.Windows.Forms.DataGridViewHitTestType.Cell) Then
                ' The menu's actions act on the current row, so the clicked cell becomes current.
                dgv_OfflineAgents.CurrentCell = dgv_OfflineAgents(info.ColumnIndex, info.RowIndex)
                dgv_OfflineAgents.ContextMenuStrip = MenuStrip1
            ElseIf (info.Type = System.Windows.Forms.DataGridViewHitTestType.RowHeader) Then
                dgv_OfflineAgents.ContextMenuStrip = MenuStrip1
            ElseIf (info.Type = System.Windows.Forms.DataGridViewHitTestType.ColumnHeader) Then
                dgv_OfflineAgents.ContextMenuStrip = MenuStrip1
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same pattern, attaching MenuStrip2, whose restart item reads this grid's current row.
    ''' </summary>
    Private Sub dgv_OfflineSCAgents_MouseClick(sender As Object, e As MouseEventArgs) Handles dgv_OfflineSCAgents.MouseClick
        ' If this was a right mouse click
        If (e.Button = System.Windows.Forms.MouseButtons.Right) Then
            ' If clicked on controls, then show context menu
            Dim info As System.Windows.Forms.DataGridView.HitTestInfo = dgv_OfflineSCAgents.HitTest(e.X, e.Y)
            If (info.Type = System.Windows.Forms.DataGridViewHitTestType.Cell) Then
                ' The menu's actions act on the current row, so the clicked cell becomes current.
                dgv_OfflineSCAgents.CurrentCell = dgv_OfflineSCAgents(info.ColumnIndex, info.RowIndex)
                dgv_OfflineSCAgents.ContextMenuStrip = MenuStrip2
            ElseIf (info.Type = System.Windows.Forms.DataGridViewHitTestType.RowHeader) Then
                dgv_OfflineSCAgents.ContextMenuStrip = MenuStrip2
            ElseIf (info.Type = System.Windows.Forms.DataGridViewHitTestType.ColumnHeader) Then
                dgv_OfflineSCAgents.ContextMenuStrip = MenuStrip2
            End If
        End If
    End Sub

    ''' <summary>
    ''' This grid has no image column, so the computer name sits in column 1. The ID and name go to
    ''' StalledAgent_ClearAgent with the action "SCRESTART".
    ''' </summary>
    Private Sub RestartSC_Click(sender As Object, e As EventArgs) Handles MenuItem2_RestartSC.Click
        Try

            ' CurrentRow is the right-clicked or selected row. With an empty grid, CurrentRow is
            ' Nothing and the catch swallows the error.
            Dim row As Integer = dgv_OfflineSCAgents.CurrentRow.Index
            ' Cell values are Objects, converted implicitly to String.
            Dim SelID As String = dgv_OfflineSCAgents.Item(0, row).Value
            Dim ComputerName As String = dgv_OfflineSCAgents.Item(1, row).Value
            Dim DoWhat As String = "SCRESTART"
            Dim ctr As New StalledAgent_ClearAgent(myICC, SelID, ComputerName, DoWhat)
            ctr.Show()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Opens the RPC user form. Any error while creating or showing it is swallowed.
    ''' </summary>
    Private Sub SetRPCUserCode_Click(sender As Object, e As EventArgs) Handles MenuItem_SetRPCUser.Click
        Try
            Dim ctr As New StalledAgent_RPCUser(myICC)
            ctr.Show()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' The stalled and offline menus both open this same settings form.
    ''' </summary>
    Private Sub StalledAgentsMenuSelect_SetAccessCode_Click(sender As Object, e As EventArgs) Handles MenuItem_SetAccessCode.Click
        Try
            Dim ctr As New StalledAgent_SetForm(myICC)
            ctr.Show()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Column 2 holds the name because column 1 holds the bullet image. The action passed is "RPC".
    ''' </summary>
    Private Sub StalledAgentsMenuSelect_Item_Click(sender As Object, e As EventArgs) Handles MenuItem_Clear.Click
        Try

            Dim row As Integer = dgv_StalledAgents.CurrentRow.Index
            Dim SelID As String = dgv_StalledAgents.Item(0, row).Value
            Dim ComputerName As String = dgv_StalledAgents.Item(2, row).Value
            Dim DoWhat As String = "RPC"
            Dim ctr As New StalledAgent_ClearAgent(myICC, SelID, ComputerName, DoWhat)
            ctr.Show()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' The computer screen opens only when the control center also implements IControlCenter4;
    ''' otherwise the click does nothing.
    ''' </summary>
    Private Sub StalledAgentsMenuSelect_Item_OpenConsoleClick(sender As Object, e As EventArgs) Handles MenuItem_OpenConsole.Click
        Try

            Dim row As Integer = dgv_StalledAgents.CurrentRow.Index
            Dim SelID As String = dgv_StalledAgents.Item(0, row).Value
            Dim cc4 As IControlCenter4 = TryCast(myICC, IControlCenter4)

            If cc4 IsNot Nothing Then
                ' CInt throws on a non-numeric ID, and the empty Catch absorbs it.
                cc4.OpenComputerScreen(CInt(SelID))
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Same row read as the Clear item, passing the action "ScreenConnect".
    ''' </summary>
    Private Sub StalledAgentsMenuSelect_Item_ScreenconnectClick(sender As Object, e As EventArgs) Handles MenuItem_ScreenConnect.Click
        Try

            Dim row As Integer = dgv_StalledAgents.CurrentRow.Index
            Dim SelID As String = dgv_StalledAgents.Item(0, row).Value
            Dim ComputerName As String = dgv_StalledAgents.Item(2, row).Value
            Dim DoWhat As String = "ScreenConnect"
            Dim ctr As New StalledAgent_ClearAgent(myICC, SelID, ComputerName, DoWhat)
            ctr.Show()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub OfflineAgentsMenuSelect_SetAccessCode_Click(sender As Object, e As EventArgs) Handles MenuItem1_SetAccessCode.Click
        Try
            Dim ctr As New StalledAgent_SetForm(myICC)
            ctr.Show()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Uses the same column layout as the stalled grid: ID in 0, name in 2.
    ''' </summary>
    Private Sub OfflineAgentsMenuSelect_Item_Click(sender As Object, e As EventArgs) Handles MenuItem1_Clear.Click
        Try

            Dim row As Integer = dgv_OfflineAgents.CurrentRow.Index
            Dim SelID As String = dgv_OfflineAgents.Item(0, row).Value
            Dim ComputerName As String = dgv_OfflineAgents.Item(2, row).Value
            Dim DoWhat As String = "RPC"
            Dim ctr As New StalledAgent_ClearAgent(myICC, SelID, ComputerName, DoWhat)
            ctr.Show()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Same IControlCenter4 check as the stalled-grid console item.
    ''' </summary>
    Private Sub OfflineAgentsMenuSelect_Item_OpenConsoleClick(sender As Object, e As EventArgs) Handles MenuItem1_OpenConsole.Click
        Try

            Dim row As Integer = dgv_OfflineAgents.CurrentRow.Index
            Dim SelID As String = dgv_OfflineAgents.Item(0, row).Value
            Dim cc4 As IControlCenter4 = TryCast(myICC, IControlCenter4)

            If cc4 IsNot Nothing Then
                cc4.OpenComputerScreen(CInt(SelID))
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Same as the stalled-grid ScreenConnect item, applied to the offline grid.
    ''' </summary>
    Private Sub OfflineAgentsMenuSelect_Item_ScreenconnectClick(sender As Object, e As EventArgs) Handles MenuItem1_ScreenConnect.Click
        Try

            Dim row As Integer = dgv_OfflineAgents.CurrentRow.Index
            Dim SelID As String = dgv_OfflineAgents.Item(0, row).Value
            Dim ComputerName As String = dgv_OfflineAgents.Item(2, row).Value
            Dim DoWhat As String = "ScreenConnect"
            Dim ctr As New StalledAgent_ClearAgent(myICC, SelID, ComputerName, DoWhat)
            ctr.Show()
        Catch ex As Exception

        End Try
    End Sub

#End Region

    ''' <summary>
    ''' Looks for the automation DLL under the client's folder on the system drive. If it is
    ''' missing, a red bullet is shown, the DLL and a batch file are written to temp, and the batch
    ''' is started with the "runas" verb, which requests elevation. Example: SystemDirectory
    ''' C:\Windows\system32 gives drive "C:". When the file exists the picture box keeps its
    ''' designer image.
    ''' </summary>
    Private Sub testDLLFile()
        Try
            ' Get the Windows Path so that the File Path Compare will work on any version Windows
            Dim WindowsDrive As String = System.Environment.SystemDirectory.Substring(0, 2)
            Dim strAuto As String = WindowsDrive & "\Program Files (x86)\LabTech Client\System.Management.Automation.dll"
            If (Not My.Computer.FileSystem.FileExists(strAuto)) Then
                pbox_DLLExists.Image = My.Resources.bullet_red
                pbox_DLLExists.Refresh()

                ' The user's own temp folder: other users cannot change the batch before it runs elevated.
                Dim strTemp As String = Path.GetTempPath()
                ' The folder is created if missing, so the writes below do not fail.
                If (Not System.IO.Directory.Exists(strTemp)) Then
                    System.IO.Directory.CreateDirectory(strTemp)
                End If

                strAuto = strTemp & "System.Management.Automation.dll"
                ' The DLL and the batch file are written from embedded resources into that folder
                ' before the batch runs there.
                File.WriteAllBytes(strAuto, My.Resources.System_Management_Automation)
                Dim strBat As String = strTemp & "LTClientPrep.bat"
                File.WriteAllText(strBat, My.Resources.LTClientPrep)

                Dim shpStart As New ProcessStartInfo
                ' The "runas" verb works only through the shell, so UseShellExecute must be True.
                shpStart.UseShellExecute = True
                shpStart.WorkingDirectory = strTemp
                shpStart.FileName = "LTClientPrep.bat"
                shpStart.Verb = "runas"
                ' Start does not wait for the batch. If the elevation prompt is declined, the
                ' exception goes to the catch, which logs it and shows the red bullet.
                Process.Start(shpStart)
            End If
        Catch ex As Exception
            myICC.LogMessage("LANTERO - StalledAgents - Installing Automation DLL Error:" & ex.Message)
            pbox_DLLExists.Image = My.Resources.bullet_red
            pbox_DLLExists.Refresh()
        End Try

    End Sub

#Region "Standard Button Actions"
    ''' <summary>
    ''' Reruns the Load sequence without the DLL check and without re-reading Debug.
    ''' </summary>
    Private Sub btn_Refresh_Click(sender As Object, e As EventArgs) Handles btn_Refresh.Click
        'Reload Data Elements for Form
        loadStalledAgents()
        loadOfflineAgents()
        loadBuggyAgents()

        'LOAD OFFLINE AGENTS IN THIS THREAD BECAUSE IT IS SLOW ON GETTING A RESPONSE
        Dim t As New Threading.Thread(AddressOf loadSCOfflineAgents)
        t.IsBackground = True
        t.Start()
    End Sub

    ''' <summary>
    ''' Upserts the text box value as the ScreenConnectAutomateRestarts property. An empty box
    ''' writes nothing and only resets the button.
    ''' </summary>
    Private Sub btn_SetAutomation_Click(sender As Object, e As EventArgs) Handles btn_SetAutomation.Click
        Try
            If tbox_AutomationID.Text <> "" Then

                'UPDATE AUTOMATION ID
                btn_SetAutomation.Text = "Setting"
                btn_SetAutomation.Refresh()

                ' Uses the same escaping as the GUID list: C:\x becomes C:\\x.
                Dim AID As String = tbox_AutomationID.Text.Replace("\", "\\").Replace("'", "''")
                myICC.SetSQL(String.Format("INSERT INTO plugin_lantero_habitat_properties (`Name`, `Value`) VALUES ('ScreenConnectAutomateRestarts','{0}') ON DUPLICATE KEY UPDATE `Value`=Values(`Value`)", AID))
                ' The sleep blocks the UI thread for two seconds, which keeps "Setting" visible
                ' before the label returns to "Set".
                Threading.Thread.Sleep(2000)
            End If
            btn_SetAutomation.Text = "Set"
            btn_SetAutomation.Refresh()
        Catch ex As Exception
            btn_SetAutomation.Text = "Set"
            btn_SetAutomation.Refresh()
        End Try
    End Sub
#End Region

    ''' <summary>
    ''' In debug mode, shows the last remote-offline query in the terminal box. It is empty until
    ''' the background query has built one.
    ''' </summary>
    Private Sub PictureBox1_Click(sender As Object, e As EventArgs) Handles PictureBox1.Click
        Try
            If Debug = 1 Then
                tbox_Terminal.Text = SCOFFLINESQL
                tbox_Terminal.Refresh()
            End If
        Catch ex As Exception

        End Try
    End Sub
End Class
