' Test helpers: one fresh database with the host's schema, the host stand-in over it and the plugin's tables; finding,
' showing and right-clicking a view's controls.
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

    ' Starts and closes a run while the agent is paused, then lets the agent answer the computer's commands:
    ' the answer that comes after the close is dropped, and the run goes on.
    Public Sub AnswerAfterClose(computerID As Integer, startAndClose As Action)
        StartAgent()
        AgentPaused = True
        Try
            startAndClose()
        Finally
            AgentPaused = False
        End Try
        Assert.True(WaitFor(Function() Host().GetSQL("SELECT COUNT(*) FROM commands WHERE Status < 3 AND ComputerID = " & computerID) = "0", 30))
        ' The waiting workers poll every two seconds.
        WaitFor(Function() False, 4)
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

    Public Function Find(Of T As Control)(parent As Control, name As String) As T
        Return CType(parent.Controls.Find(name, True)(0), T)
    End Function

    Public Function WaitFor(condition As Func(Of Boolean), seconds As Integer) As Boolean
        Dim until = Now.AddSeconds(seconds)
        Do Until condition() OrElse Now > until
            Application.DoEvents()
            Threading.Thread.Sleep(100)
        Loop
        Return condition()
    End Function

    ' Right-clicks the grid's row as a user does and returns the menu that the grid then opens.
    Public Function RightClick(grid As DataGridView, row As Integer, column As Integer) As ContextMenuStrip
        Dim cell = grid.GetCellDisplayRectangle(column, row, False)
        For Each raise In {"OnMouseDown", "OnMouseClick"}
            GetType(DataGridView).GetMethod(raise, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(grid, {New MouseEventArgs(MouseButtons.Right, 1, cell.X + 2, cell.Y + 2, 0)})
        Next
        Return grid.ContextMenuStrip
    End Function

    Public Sub ShowPage(view As Control, index As Integer)
        Find(Of TabControl)(view, "TabControl1").SelectedIndex = index
        Application.DoEvents()
    End Sub

    Public Function RowWith(grid As DataGridView, column As Integer, text As String) As Integer
        For Each r As DataGridViewRow In grid.Rows
            If CStr(r.Cells(column).Value) = text Then Return r.Index
        Next
        Return -1
    End Function
End Module
