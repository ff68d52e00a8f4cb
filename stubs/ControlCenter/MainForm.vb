' Part of the host stand-in program (Control Center): its main window, the client/location/computer and
' Config screens holding the plugin's tabs, and the Functions window.

Public Class MainForm
    Inherits Form
    Private ReadOnly host As ControlCenterHost
    Private ReadOnly tree As New TreeView With {.Dock = DockStyle.Fill}
    Private ReadOnly timer As New System.Windows.Forms.Timer With {.Interval = 60000}

    Public Sub New(host As ControlCenterHost)
        Me.host = host
        Text = "Control Center (stand-in)"
        Size = New Size(800, 600)
        Dim fileMenu As New MenuItem("File")
        fileMenu.MenuItems.Add("Sync now", Sub() host.SyncNow())
        fileMenu.MenuItems.Add("Functions...", Sub() Call New FunctionsForm(host).Show())
        fileMenu.MenuItems.Add("Config...", Sub() host.OpenScreen("Config", 0))
        fileMenu.MenuItems.Add("Exit", Sub() Close())
        Menu = New MainMenu({fileMenu, PluginMenu("Main", Function(m) m.CreateMainMenu()),
                             PluginMenu("Tools", Function(m) m.CreateToolsMenu()), PluginMenu("View", Function(m) m.CreateViewMenu())})
        Controls.Add(tree)
        AddHandler tree.NodeMouseDoubleClick, Sub(s, e) If e.Node.Tag IsNot Nothing Then host.OpenScreen(e.Node.Tag(0), e.Node.Tag(1))
        LoadTree()
        AddHandler timer.Tick, Sub() host.SyncNow()
        timer.Start()
    End Sub

    ' A menu with the items that every IMenu returns from get(m).
    Private Function PluginMenu(title As String, [get] As Func(Of IMenu, MenuItem())) As MenuItem
        Dim menu As New MenuItem(title)
        For Each m In host.Plugins.OfType(Of IMenu)()
            Try
                Dim items = [get](m)
                If items IsNot Nothing Then menu.MenuItems.AddRange(items.Where(Function(i) i IsNot Nothing).ToArray())
            Catch ex As Exception
                host.LogMessage("Host: " & title & " menu of " & m.GetType().Name & " failed: " & ex.ToString())
            End Try
        Next
        Return menu
    End Function

    ' Clients > locations > computers.
    Private Sub LoadTree()
        tree.Nodes.Clear()
        Dim ds = host.GetDataSet("SELECT ClientID, Name FROM clients ORDER BY Name; SELECT LocationID, ClientID, Name FROM locations ORDER BY Name; SELECT ComputerID, LocationID, Name, OS FROM computers ORDER BY Name")
        If ds Is Nothing Then Return
        For Each c As DataRow In ds.Tables(0).Rows
            Dim cn = tree.Nodes.Add(String.Format("{0} [{1}]", c("Name"), c("ClientID")))
            cn.Tag = New Object() {"Client", CInt(c("ClientID"))}
            For Each l In ds.Tables(1).Select("ClientID = " & CInt(c("ClientID")))
                Dim ln = cn.Nodes.Add(String.Format("{0} [{1}]", l("Name"), l("LocationID")))
                ln.Tag = New Object() {"Location", CInt(l("LocationID"))}
                For Each p In ds.Tables(2).Select("LocationID = " & CInt(l("LocationID")))
                    ln.Nodes.Add(String.Format("{0} [{1}] - {2}", p("Name"), p("ComputerID"), p("OS"))).Tag = New Object() {"Computer", CInt(p("ComputerID"))}
                Next
            Next
        Next
        tree.ExpandAll()
    End Sub
End Class

' A client, location, computer or Config screen: the tabs every ITabs returns for it; the matching Close on closing.
Public Class ScreenForm
    Inherits Form
    Private ReadOnly kind As String
    Private ReadOnly id As Integer

    Public Sub New(host As ControlCenterHost, kind As String, id As Integer)
        Me.kind = kind
        Me.id = id
        Text = If(kind = "Config", "Config", kind & " " & id & " - " & host.Scalar("SELECT Name FROM " & kind.ToLower() & "s WHERE " & kind & "ID = @p0", id))
        Size = New Size(1000, 700)
        Dim tabs As New TabControl With {.Dock = DockStyle.Fill}
        Controls.Add(tabs)
        Dim plugins = host.Plugins.OfType(Of ITabs)().ToList()
        For Each t In plugins
            Try
                Dim page = InitTab(t)
                If page IsNot Nothing Then tabs.TabPages.Add(page)
            Catch ex As Exception
                host.LogMessage("Host: " & kind & "Init of " & t.GetType().Name & " failed: " & ex.ToString())
            End Try
        Next
        AddHandler FormClosed, Sub()
                                   For Each t In plugins
                                       Try
                                           CloseTab(t)
                                       Catch ex As Exception
                                           host.LogMessage("Host: " & kind & "Close of " & t.GetType().Name & " failed: " & ex.ToString())
                                       End Try
                                   Next
                               End Sub
    End Sub

    Private Function InitTab(t As ITabs) As TabPage
        Select Case kind
            Case "Client" : Return t.ClientInit(id)
            Case "Location" : Return t.LocationInit(id)
            Case "Computer" : Return t.ComputerInit(id)
            Case Else : Return t.ConfigInit()
        End Select
    End Function

    Private Sub CloseTab(t As ITabs)
        Select Case kind
            Case "Client" : t.ClientClose(id)
            Case "Location" : t.LocationClose(id)
            Case "Computer" : t.ComputerClose(id)
            Case Else : t.ConfigClose()
        End Select
    End Sub
End Class

' Lists every IFunction; runs one with four parameters on a background thread and shows what it returns.
Public Class FunctionsForm
    Inherits Form
    Private ReadOnly list As New ListBox With {.Dock = DockStyle.Left, .Width = 220}
    Private ReadOnly labels(3) As Label
    Private ReadOnly boxes(3) As TextBox
    Private ReadOnly output As New TextBox With {.Multiline = True, .ScrollBars = ScrollBars.Both, .Location = New Point(230, 290), .Size = New Size(540, 250), .Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right}

    Public Sub New(host As ControlCenterHost)
        Text = "Functions"
        Size = New Size(800, 600)
        Dim functions = host.Plugins.OfType(Of IFunction)().ToList()
        For Each f In functions
            list.Items.Add(f.FunctionName)
        Next
        For i = 0 To 3
            labels(i) = New Label With {.Location = New Point(230, 10 + i * 60), .AutoSize = True, .Text = "Parameter " & (i + 1)}
            boxes(i) = New TextBox With {.Location = New Point(230, 30 + i * 60), .Width = 540}
            Controls.AddRange({labels(i), boxes(i)})
        Next
        Dim run As New Button With {.Text = "Run", .Location = New Point(230, 255)}
        Controls.AddRange({list, run, output})
        AddHandler list.SelectedIndexChanged, Sub()
                                                  Dim f = functions(list.SelectedIndex)
                                                  Try
                                                      Dim names = f.GetParameterNames(), descs = f.GetParameterDescriptions()
                                                      For i = 0 To 3
                                                          labels(i).Text = If(names IsNot Nothing AndAlso i < names.Length, names(i), "") & If(descs IsNot Nothing AndAlso i < descs.Length, " - " & descs(i), "")
                                                      Next
                                                  Catch ex As Exception
                                                      host.LogMessage("Host: parameters of " & f.FunctionName & " failed: " & ex.Message)
                                                  End Try
                                              End Sub
        AddHandler run.Click, Sub()
                                  If list.SelectedIndex < 0 Then Return
                                  Dim f = functions(list.SelectedIndex)
                                  Dim p = boxes.Select(Function(b) b.Text).ToArray()
                                  output.Text = "Running " & f.FunctionName & "..."
                                  Dim t As New Thread(Sub()
                                                          Dim result As String
                                                          Try
                                                              result = f.Execute(p(0), p(1), p(2), p(3), New Hashtable, New Hashtable)
                                                          Catch ex As Exception
                                                              result = ex.ToString()
                                                          End Try
                                                          host.LogMessage("Host: function " & f.FunctionName & " returned: " & result)
                                                          BeginInvoke(Sub() output.Text = result)
                                                      End Sub) With {.IsBackground = True}
                                  t.Start()
                              End Sub
    End Sub
End Class
