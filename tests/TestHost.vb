' Test helper: one fresh database with the host's schema, the host stand-in over it and the plugin's tables.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Public Module TestHost
    Private mHost As ControlCenterHost

    Public Function Host() As ControlCenterHost
        If mHost Is Nothing Then
            Dim db = If(Environment.GetEnvironmentVariable("HABITAT_TEST_DB"), "habitat_test")
            Environment.SetEnvironmentVariable("HABITAT_DB_NAME", db)
            Dim admin As New MySqlConnector.MySqlConnectionStringBuilder(Settings.ConnectionString) With {.Database = ""}
            mHost = New ControlCenterHost(admin.ConnectionString)
            mHost.SetSQL("DROP DATABASE IF EXISTS " & db & "; CREATE DATABASE " & db & ";")
            mHost = New ControlCenterHost(Settings.ConnectionString)
            mHost.SetSQL(File.ReadAllText(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "host-schema.sql")))
            Dim perms As New clsPermissions()
            perms.Initialize(mHost)
        End If
        Return mHost
    End Function

    ' The plugin stores commands and files as base64 of their UTF-8 text.
    Public Function Base64(text As String) As String
        Return Convert.ToBase64String(System.Text.Encoding.UTF8.GetBytes(text))
    End Function

    Public AgentPaused As Boolean
    Private agentOn As Boolean

    ' One agent stand-in for the whole run, for the tests that wait for agent answers; a test that
    ' answers the commands itself pauses it.
    Public Sub StartAgent()
        If agentOn Then Return
        agentOn = True
        Dim agent As New AgentStandIn(Settings.ConnectionString, Path.Combine(Path.GetTempPath(), "habitat-agents-test"))
        Call New Threading.Thread(Sub()
                                      Do
                                          Try
                                              If Not AgentPaused Then agent.AnswerPending()
                                          Catch ex As Exception
                                              Console.WriteLine("Agent stand-in: " & ex.Message)
                                          End Try
                                          Threading.Thread.Sleep(500)
                                      Loop
                                  End Sub) With {.IsBackground = True}.Start()
    End Sub

    ' Shows a view on a form, as the host's screens do, so that its VisibleChanged handlers load it.
    Public Function Shown(view As Control) As Form
        Dim f As New Form With {.Width = 1000, .Height = 700}
        view.Dock = DockStyle.Fill
        f.Controls.Add(view)
        f.Show()
        Application.DoEvents()
        Return f
    End Function
End Module
