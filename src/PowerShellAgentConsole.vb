''' <summary>
''' Computer tab: the computer's PowerShell and .NET versions, a version scan on request and a
''' saved POSH command run on this computer through ScriptFunction_POSH_command_Exec.
''' </summary>
Public Class PowerShellAgentConsole
    Private myICC As IControlCenter
    Private SquidLicense As Object
    ''' <summary>
    ''' Used in every query and passed as text to the POSH command function.
    ''' </summary>
    Private mComputerID As Integer = 0

    Public Sub New(ByVal ID As Integer, ByVal objClient As IControlCenter)
        ' This call is required by the designer.
        InitializeComponent()
        myICC = objClient
        mComputerID = ID
        SquidLicense = New SquidLicense(objClient)
        AddHandler Me.VisibleChanged, AddressOf PowerShell_VisibleChanged
    End Sub

    Private Sub PowerShell_VisibleChanged(sender As Object, e As EventArgs)
        If Me.Visible Then
            ' Versions and the command list are both reloaded each time the tab is shown.
            loadVersions()
            loadCommands()
        End If
    End Sub

    Private Sub loadVersions()
        Try
            dgv_Versions.Rows.Clear()
            ' The first part gives one "PowerShell" row whose parts are joined by dots; NULLIF
            ' turns empty parts into NULL, which CONCAT_WS skips, so Major 5, Minor 1 and empty
            ' Build and Revision give "5.1". The second part adds one row per .NET entry.
            Dim ds As DataSet = myICC.GetDataSet(String.Format("SELECT 'PowerShell' As Component, CONCAT_WS('.', NULLIF(Major,''), NULLIF(Minor,''), NULLIF(Build,''), NULLIF(Revision,'')) As Version, LastUpdate FROM plugin_lantero_habitat_powershell_versions WHERE ComputerID = {0} UNION ALL SELECT NetName, Version, LastUpdate FROM plugin_lantero_habitat_powershell_dotnet_versions WHERE ComputerID = {0}", mComputerID))
            For Each r As DataRow In ds.Tables(0).Rows
                dgv_Versions.Rows.Add(New Object() {r("Component") & "", r("Version") & "", r("LastUpdate") & ""})
            Next
        Catch ex As Exception
            myICC.LogMessage("Habitat PowerShell failed to load versions with -> " & ex.Message)
        End Try
    End Sub

    Private Sub loadCommands()
        Try
            Dim ds As DataSet = myICC.GetDataSet("SELECT `Name` FROM plugin_lantero_habitat_powershell_cmds ORDER BY `Name`")
            ' DisplayMember is set before DataSource so the list shows names; cbox_Command.Text is
            ' what btn_Run_Click passes as the command name.
            cbox_Command.DisplayMember = "Name"
            cbox_Command.DataSource = ds.Tables(0)
        Catch ex As Exception
            myICC.LogMessage("Habitat PowerShell failed to load commands with -> " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Schedules the maintenance script with MYCMD=SCANNOW| as HabitatOperator___PowerShell does.
    ''' </summary>
    Private Sub btn_ScanNow_Click(sender As Object, e As EventArgs) Handles btn_ScanNow.Click
        Try
            ' The script is found by its name; a result that is not an integer makes Parse throw,
            ' which is handled by the catch below.
            Dim scriptID As Integer = Integer.Parse(myICC.GetSQL("SELECT ScriptId FROM lt_scripts WHERE ScriptName = 'Habitat PoSh Maintenance' LIMIT 1"))
            ' With RunScriptNow False, the priority written is 8.
            Dim RunScriptNow As Boolean = False
            ' The row is due at Now() with Interval 0 and Repeat false, and it passes
            ' MYCMD=SCANNOW| as the script parameter.
            myICC.SetSQL(String.Format("Insert Into scheduledscripts (`ComputerID`,`ScriptID`,`NextRun`,`Interval`,`Repeat`,`Priority`,`Parameters`,`ScheduleType`,`EffectiveStartDate`) Values({0},{1},Now(),0,false,{2},'MYCMD=SCANNOW|',{3},{4})", mComputerID, scriptID, If(RunScriptNow, "10", "8"), "1", "CURDATE()"))
            ' The new versions only appear when the tab is loaded again.
            lbl_Status.Text = "Scan scheduled. Please allow a few minutes to complete."
        Catch ex As Exception
            lbl_Status.Text = "The scan could not be scheduled."
            myICC.LogMessage("Habitat PowerShell failed to schedule a scan with -> " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' The function waits for the agent, so it runs on its own thread and hands the output back.
    ''' </summary>
    Private Sub btn_Run_Click(sender As Object, e As EventArgs) Handles btn_Run.Click
        ' The name is read on the UI thread before the worker starts; the worker uses this local
        ' and never reads the control.
        Dim CommandName As String = cbox_Command.Text
        If CommandName = "" Then Exit Sub
        ' This stays disabled until the result callback re-enables it, so only one run per tab can
        ' be pending.
        btn_Run.Enabled = False
        tbox_Output.Text = "Running " & CommandName & "..."
        Dim worker As New Threading.Thread(
            Sub()
                Dim result As String
                Try
                    Dim fn As New ScriptFunction_POSH_command_Exec()
                    ' A new function instance is created and initialized with the control center
                    ' for each run.
                    fn.Initialize(myICC)
                    ' The two empty strings and empty hashtables are passed as they are; only the
                    ' computer ID and command name carry values.
                    result = fn.Execute(CStr(mComputerID), CommandName, "", "", New Hashtable, New Hashtable)
                Catch ex As Exception
                    ' On failure, the exception message becomes the output shown to the user.
                    result = ex.Message
                    myICC.LogMessage("Habitat PowerShell failed to run a command with -> " & ex.Message)
                End Try
                ' Once the screen is closed the answer is dropped.
                Try
                    ' BeginInvoke moves the update onto the UI thread, because controls cannot be
                    ' touched from the worker.
                    Me.BeginInvoke(Sub()
                                       ' An empty result is shown as "(no output)" rather than a
                                       ' blank box.
                                       tbox_Output.Text = If(result = "", "(no output)", result)
                                       btn_Run.Enabled = True
                                   End Sub)
                Catch ex As Exception
                End Try
            End Sub)
        ' As a background thread, it does not keep the process alive after the console closes.
        worker.IsBackground = True
        worker.Start()
    End Sub

End Class
