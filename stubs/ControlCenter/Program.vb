' Part of the host stand-in program (Control Center): starts the host, its agent and ScreenConnect stand-ins,
' loads the plugin and shows the main window; "--setup-only": load the plugin (which creates its tables) and exit.

Public Module Program
    <STAThread>
    Public Sub Main(args As String())
        Dim host As New ControlCenterHost(ConnectionString)
        host.LogMessage(String.Format("Host: database {0}@{1}:{2}/{3}, log folder {4}, agent folder {5}", DbUser, DbHost, DbPort, DbName, LogFolder, AgentRoot))
        Dim agent As New AgentStandIn(ConnectionString, AgentRoot)
        agent.Start()
        Dim sc As New ScreenConnectStandIn(ConnectionString, ScPort, ScAccessCode)
        Try
            sc.Start()
        Catch ex As Exception
            host.LogMessage("Host: ScreenConnect stand-in failed to start: " & ex.Message)
        End Try
        host.Plugins = LoadPlugins(PluginPath, host)
        If args.Contains("--setup-only") Then
            ' The plugin's tables now exist (IPermissions.Initialize): build.sh loads its sample rows next.
        Else
            Application.EnableVisualStyles()
            ' As the host on Windows does, a screen's unhandled exception is reported (here: logged) and the host goes on.
            AddHandler Application.ThreadException, Sub(sender, e) host.LogMessage("Host: unhandled exception: " & e.Exception.ToString())
            host.MainWindow = New MainForm(host)
            Application.Run(host.MainWindow)
        End If
        sc.Stop()
        Environment.Exit(0)
    End Sub
End Module
