' Five tab providers implement the host's ITabs interface, and the host asks each one for a
' TabPage per view through its Init methods; a return of Nothing means that view gets no tab. Each
' class keeps the host passed to Initialize in objHost and uses it to build panes, run a SQL count
' and log errors, so Initialize must run before any Init call and Decommision clears it.
' Computer-view pages are returned only when a count of computers rows matching the ComputerID and
' an OS substring is exactly 1. Every page built here puts an icon resource in Tag and hooks
' ParentChanged to its class's OnTabLoad, which adds that icon to the parent TabControl's
' ImageList once the host places the page.
Imports LabTech
Imports LabTech.Interfaces

''' <summary>
''' Offers the host file manager page in both the client view (GhostFilesClientView) and the
''' computer view (GhostFilesAgentConsole), with the computer page limited to Windows machines.
''' </summary>
Public Class clsTabs_GhostFile
    Implements ITabs

    ''' <summary>
    ''' Set by Initialize and cleared by Decommision; the Catch blocks log through it as well, so an
    ''' Init call made while it is Nothing can throw from inside its own Catch.
    ''' </summary>
    Private objHost As IControlCenter

    ''' <summary>
    ''' Keeps the host for later Init calls; nothing else is prepared here.
    ''' </summary>
    Public Sub Initialize(Host As IControlCenter) Implements Interfaces.ITabs.Initialize
        objHost = Host
    End Sub

    ''' <summary>
    ''' Only the host reference is dropped; pages already handed out keep their panes and their
    ''' ParentChanged handlers.
    ''' </summary>
    Public Sub Decommision() Implements Interfaces.ITabs.Decommision
        objHost = Nothing
    End Sub

    ''' <summary>
    ''' All five classes in this file return this same text, so the host cannot tell them apart by
    ''' Name.
    ''' </summary>
    Public ReadOnly Property Name As String Implements Interfaces.ITabs.Name
        Get
            Return "Habitat Config v" & mVersion
        End Get
    End Property

    ''' <summary>
    ''' Every path returns Nothing, so no configuration tab is shown for this class.
    ''' </summary>
    Public Function ConfigInit() As TabPage Implements Interfaces.ITabs.ConfigInit
        Try
            Dim Page As New TabPage("Habitat")

            Return Nothing

        Catch ex As Exception
            ' The log line holds the plugin version, the name of the method that threw and the
            ' exception message; returning Nothing then lets the host go on without this tab.
            objHost.LogMessage("PluginHabitat v" & mVersion & " commited an error in " & ex.TargetSite.Name & " " & ex.Message)
            Return Nothing
        End Try
    End Function

    Public Sub ConfigClose() Implements Interfaces.ITabs.ConfigClose

    End Sub

    ''' <summary>
    ''' Builds the client-view page with no OS check, so every client gets it; the client ID and
    ''' host go straight to the pane.
    ''' </summary>
    Public Function ClientInit(ID As Integer) As TabPage Implements Interfaces.ITabs.ClientInit
        Try
            Dim XPage As New TabPage("Habitat Host File Manager")
            Dim xFilePane As New GhostFilesClientView(ID, objHost)
            XPage.Controls.Add(xFilePane)
            ' Docking after the pane is added makes it resize with the page; BringToFront puts it
            ' on top of the page's z-order.
            xFilePane.Dock = DockStyle.Fill
            xFilePane.BringToFront()
            xFilePane.Text = "Habitat Host File Manager"
            ' The icon cannot be set yet because the ImageList belongs to the TabControl, which
            ' only exists once the host parents the page; OnTabLoad reads this Tag then.
            XPage.Tag = My.Resources.Habitat_house_trans
            ' Attached before the page is returned, so it is in place for the first time the host
            ' puts the page into a TabControl.
            AddHandler XPage.ParentChanged, AddressOf OnTabLoad
            Return XPage

        Catch ex As Exception
            objHost.LogMessage("PluginHabitat v" & mVersion & " commited an error in " & ex.TargetSite.Name & " " & ex.Message)
            Return Nothing
        End Try
    End Function

    Public Sub ClientClose(ID As Integer) Implements Interfaces.ITabs.ClientClose

    End Sub

    ''' <summary>
    ''' Returns Nothing on every path, so locations get no tab from this class.
    ''' </summary>
    Public Function LocationInit(ID As Integer) As TabPage Implements Interfaces.ITabs.LocationInit
        Try
            Return Nothing
        Catch ex As Exception
            objHost.LogMessage("PluginHabitat v" & mVersion & " commited an error in " & ex.TargetSite.Name & " " & ex.Message)
            Return Nothing
        End Try
    End Function

    Public Sub LocationClose(ID As Integer) Implements Interfaces.ITabs.LocationClose

    End Sub

    ''' <summary>
    ''' Runs the OS query first, builds the page, then chooses whether to return or dispose it. ID
    ''' is an Integer, so String.Format writes it into the SQL as plain digits.
    ''' </summary>
    Public Function ComputerInit(ID As Integer) As TabPage Implements Interfaces.ITabs.ComputerInit
        Try
            ' CInt converts whatever GetSQL returns; a value it cannot convert throws, and the
            ' Catch logs it and returns Nothing. Example: a computer whose OS text contains
            ' "windows" gives 1 and gets the page; one without it gives 0.
            Dim checkWindows As Integer = CInt(objHost.GetSQL(String.Format("Select Count(*) FROM computers WHERE OS LIKE '%windows%' and ComputerID = {0}", ID)))
            Dim XPage As New TabPage("Habitat Host File Manager")
            ' The pane is constructed before the count is checked, so its constructor runs even
            ' for computers whose page is then disposed.
            Dim xFilePane As New GhostFilesAgentConsole(ID, objHost)
            XPage.Controls.Add(xFilePane)
            xFilePane.Dock = DockStyle.Fill
            xFilePane.BringToFront()
            xFilePane.Text = "Habitat Host File Manager"
            XPage.Tag = My.Resources.Habitat_house_trans
            AddHandler XPage.ParentChanged, AddressOf OnTabLoad
            ' Only an exact count of 1 returns the page. A count of 0, or 2 if the ComputerID sat
            ' on two rows, gives Nothing and the page built above is disposed.
            If checkWindows = 1 Then
                Return XPage
            Else
                ' Disposing the page also disposes its child controls, including the pane made
                ' above.
                XPage.Dispose()
                Return Nothing
            End If
        Catch ex As Exception
            objHost.LogMessage("PluginHabitat v" & mVersion & " commited an error in " & ex.TargetSite.Name & " " & ex.Message)
            Return Nothing
        End Try

    End Function

    Public Sub ComputerClose(ID As Integer) Implements Interfaces.ITabs.ComputerClose

    End Sub

    ''' <summary>
    ''' From here on the Init methods return Nothing outside any Try and the Close methods are
    ''' empty, so devices, groups, tickets, search, alerts and monitors get no tab.
    ''' </summary>
    Public Function DeviceInit(ID As Integer) As TabPage Implements Interfaces.ITabs.DeviceInit
        Return Nothing

    End Function

    Public Sub DeviceClose(ID As Integer) Implements Interfaces.ITabs.DeviceClose

    End Sub

    Public Function GroupInit(ID As Integer) As TabPage Implements Interfaces.ITabs.GroupInit
        Return Nothing

    End Function

    Public Sub GroupClose(ID As Integer) Implements Interfaces.ITabs.GroupClose

    End Sub

    Public Function TicketInit(ID As Integer) As TabPage Implements Interfaces.ITabs.TicketInit
        Return Nothing

    End Function

    Public Sub TicketClose(ID As Integer) Implements Interfaces.ITabs.TicketClose

    End Sub

    Public Function SearchInit() As TabPage Implements Interfaces.ITabs.SearchInit
        Return Nothing
    End Function

    Public Sub SearchClose() Implements Interfaces.ITabs.SearchClose

    End Sub

    Public Function AlertsInit() As TabPage Implements Interfaces.ITabs.AlertsInit
        Return Nothing

    End Function

    Public Sub AlertsClose() Implements Interfaces.ITabs.AlertsClose

    End Sub

    Public Function MonitorsInit() As TabPage Implements Interfaces.ITabs.MonitorsInit
        Return Nothing

    End Function

    Public Sub MonitorsClose() Implements Interfaces.ITabs.MonitorsClose

    End Sub

    ''' <summary>
    ''' Fires on every ParentChanged of a page built here, including when the page is removed from
    ''' its parent or moved to another one.
    ''' </summary>
    Private Sub OnTabLoad(sender As Object, e As EventArgs)
        Try
            ' The sender is always the TabPage this handler was attached to in an Init method.
            Dim page As TabPage = DirectCast(sender, TabPage)

            ' Make sure we have a tag to set an icon.
            If page.Tag Is Nothing Then Return

            ' When the page is removed, Parent is Nothing and so is tabControl, and the ImageList
            ' access below throws; a parent that is not a TabControl makes DirectCast throw
            ' instead. The empty Catch swallows both, leaving the tab with no icon.
            Dim tabControl As TabControl = DirectCast(page.Parent, TabControl)

            Dim tabSelected As Boolean = False

            ' Tag is tested as Boolean first, then as Image or Bitmap; any other type leaves the
            ' icon unset. In the image branch a missing ImageList is created, the image appended
            ' and ImageIndex set to Count - 1: with two images already in the list, the new one
            ' lands at index 2. Each time the page is parented again, another copy is appended.
            If TypeOf page.Tag Is Boolean Then
                tabSelected = CBool(page.Tag)
            ElseIf TypeOf page.Tag Is Image OrElse TypeOf page.Tag Is Bitmap Then
                ' Check if an image list exists.
                If tabControl.ImageList Is Nothing Then tabControl.ImageList = New ImageList()

                ' Add image to the image list.
                tabControl.ImageList.Images.Add(DirectCast(page.Tag, Image))

                ' Set the tab images.
                page.ImageIndex = tabControl.ImageList.Images.Count - 1
            End If


        Catch ex As Exception
        End Try
    End Sub
End Class
''' <summary>
''' Offers the Local Administrators Group Monitor page in the client view only; every other Init,
''' including ComputerInit, returns Nothing.
''' </summary>
Public Class clsTabs_LAGM
    Implements ITabs

    ''' <summary>
    ''' Host reference with the same lifetime as in the other classes: set by Initialize, cleared by
    ''' Decommision, and needed by the panes and the error logging.
    ''' </summary>
    Private objHost As IControlCenter

    ''' <summary>
    ''' Stores the host; it must come before any Init call.
    ''' </summary>
    Public Sub Initialize(Host As IControlCenter) Implements Interfaces.ITabs.Initialize
        objHost = Host
    End Sub

    ''' <summary>
    ''' Drops only the host reference; pages and handlers created earlier are not touched.
    ''' </summary>
    Public Sub Decommision() Implements Interfaces.ITabs.Decommision
        objHost = Nothing
    End Sub

    ''' <summary>
    ''' Same text as the other four classes.
    ''' </summary>
    Public ReadOnly Property Name As String Implements Interfaces.ITabs.Name
        Get
            Return "Habitat Config v" & mVersion
        End Get
    End Property

    ''' <summary>
    ''' Always yields Nothing, so this class adds no configuration tab.
    ''' </summary>
    Public Function ConfigInit() As TabPage Implements Interfaces.ITabs.ConfigInit
        Try
            Dim Page As New TabPage("Habitat")

            Return Nothing

        Catch ex As Exception
            ' Logs the version, the throwing method's name and the message, then returns Nothing
            ' so the host shows no tab.
            objHost.LogMessage("PluginHabitat v" & mVersion & " commited an error in " & ex.TargetSite.Name & " " & ex.Message)
            Return Nothing
        End Try
    End Function

    Public Sub ConfigClose() Implements Interfaces.ITabs.ConfigClose

    End Sub

    ''' <summary>
    ''' No OS query is made, so every client gets this page; the pane's Text is shorter than the
    ''' page title.
    ''' </summary>
    Public Function ClientInit(ID As Integer) As TabPage Implements Interfaces.ITabs.ClientInit
        Try
            Dim XPage As New TabPage("Habitat Local Administrators Group Monitor")
            Dim xLagmPane As New LAGM_ClientTab(ID, objHost)
            XPage.Controls.Add(xLagmPane)
            xLagmPane.Dock = DockStyle.Fill
            xLagmPane.BringToFront()
            xLagmPane.Text = "Habitat LAGM"
            ' The icon is applied later by OnTabLoad, once the host has placed the page in a
            ' TabControl and its ImageList is available.
            XPage.Tag = My.Resources.Habitat_house_trans
            ' Hooked before returning, so the first parenting by the host triggers the icon step.
            AddHandler XPage.ParentChanged, AddressOf OnTabLoad
            Return XPage

        Catch ex As Exception
            objHost.LogMessage("PluginHabitat v" & mVersion & " commited an error in " & ex.TargetSite.Name & " " & ex.Message)
            Return Nothing
        End Try
    End Function

    Public Sub ClientClose(ID As Integer) Implements Interfaces.ITabs.ClientClose

    End Sub

    ''' <summary>
    ''' No location tab: Nothing on every path.
    ''' </summary>
    Public Function LocationInit(ID As Integer) As TabPage Implements Interfaces.ITabs.LocationInit
        Try
            Return Nothing
        Catch ex As Exception
            objHost.LogMessage("PluginHabitat v" & mVersion & " commited an error in " & ex.TargetSite.Name & " " & ex.Message)
            Return Nothing
        End Try
    End Function

    Public Sub LocationClose(ID As Integer) Implements Interfaces.ITabs.LocationClose

    End Sub

    ''' <summary>
    ''' This class gives no computer-view tab; the Try only wraps the return.
    ''' </summary>
    Public Function ComputerInit(ID As Integer) As TabPage Implements Interfaces.ITabs.ComputerInit
        Try
            'return empty
            Return Nothing
        Catch ex As Exception
            objHost.LogMessage("PluginHabitat v" & mVersion & " commited an error in " & ex.TargetSite.Name & " " & ex.Message)
            Return Nothing
        End Try
    End Function

    Public Sub ComputerClose(ID As Integer) Implements Interfaces.ITabs.ComputerClose

    End Sub

    ''' <summary>
    ''' The remaining Init methods return Nothing and the Close methods do nothing, so no other
    ''' views get a tab.
    ''' </summary>
    Public Function DeviceInit(ID As Integer) As TabPage Implements Interfaces.ITabs.DeviceInit
        Return Nothing
    End Function

    Public Sub DeviceClose(ID As Integer) Implements Interfaces.ITabs.DeviceClose

    End Sub

    Public Function GroupInit(ID As Integer) As TabPage Implements Interfaces.ITabs.GroupInit
        Return Nothing

    End Function

    Public Sub GroupClose(ID As Integer) Implements Interfaces.ITabs.GroupClose

    End Sub

    Public Function TicketInit(ID As Integer) As TabPage Implements Interfaces.ITabs.TicketInit
        Return Nothing

    End Function

    Public Sub TicketClose(ID As Integer) Implements Interfaces.ITabs.TicketClose

    End Sub

    Public Function SearchInit() As TabPage Implements Interfaces.ITabs.SearchInit
        Return Nothing

    End Function

    Public Sub SearchClose() Implements Interfaces.ITabs.SearchClose

    End Sub

    Public Function AlertsInit() As TabPage Implements Interfaces.ITabs.AlertsInit
        Return Nothing

    End Function

    Public Sub AlertsClose() Implements Interfaces.ITabs.AlertsClose

    End Sub

    Public Function MonitorsInit() As TabPage Implements Interfaces.ITabs.MonitorsInit
        Return Nothing

    End Function

    Public Sub MonitorsClose() Implements Interfaces.ITabs.MonitorsClose

    End Sub

    ''' <summary>
    ''' Each class holds its own copy of this handler and wires its pages to that copy, so a change
    ''' to the icon logic must be made in all five classes.
    ''' </summary>
    Private Sub OnTabLoad(sender As Object, e As EventArgs)
        Try
            Dim page As TabPage = DirectCast(sender, TabPage)

            ' Make sure we have a tag to set an icon.
            If page.Tag Is Nothing Then Return

            ' A removed page has a Nothing parent, and a non-TabControl parent fails the cast;
            ' either way the exception ends in the empty Catch and no icon is set.
            Dim tabControl As TabControl = DirectCast(page.Parent, TabControl)

            Dim tabSelected As Boolean = False

            ' A Boolean Tag only fills the local flag; an Image or Bitmap Tag is appended to the
            ' control's ImageList, created if absent, and ImageIndex becomes Count - 1, so with an
            ' empty list the icon takes index 0.
            If TypeOf page.Tag Is Boolean Then
                tabSelected = CBool(page.Tag)
            ElseIf TypeOf page.Tag Is Image OrElse TypeOf page.Tag Is Bitmap Then
                ' Check if an image list exists.
                If tabControl.ImageList Is Nothing Then tabControl.ImageList = New ImageList()

                ' Add image to the image list.
                tabControl.ImageList.Images.Add(DirectCast(page.Tag, Image))

                ' Set the tab images.
                page.ImageIndex = tabControl.ImageList.Images.Count - 1
            End If


        Catch ex As Exception
        End Try
    End Sub
End Class
''' <summary>
''' Offers the Brew manager page in the computer view only, and only for computers whose OS text
''' contains "Darwin".
''' </summary>
Public Class clsTabs_Brew
    Implements ITabs

    ''' <summary>
    ''' Holds the host between Initialize and Decommision; GetSQL, the pane and LogMessage all go
    ''' through it.
    ''' </summary>
    Private objHost As IControlCenter

    Public Sub Initialize(Host As IControlCenter) Implements Interfaces.ITabs.Initialize
        objHost = Host
    End Sub

    Public Sub Decommision() Implements Interfaces.ITabs.Decommision
        objHost = Nothing
    End Sub

    Public ReadOnly Property Name As String Implements Interfaces.ITabs.Name
        Get
            Return "Habitat Config v" & mVersion
        End Get
    End Property

    ''' <summary>
    ''' Returns Nothing on every path, so there is no configuration tab.
    ''' </summary>
    Public Function ConfigInit() As TabPage Implements Interfaces.ITabs.ConfigInit
        Try
            Dim Page As New TabPage("Habitat")

            Return Nothing

        Catch ex As Exception
            objHost.LogMessage("PluginHabitat v" & mVersion & " commited an error in " & ex.TargetSite.Name & " " & ex.Message)
            Return Nothing
        End Try
    End Function

    Public Sub ConfigClose() Implements Interfaces.ITabs.ConfigClose

    End Sub

    ''' <summary>
    ''' Nothing is returned, so clients get no tab from this class.
    ''' </summary>
    Public Function ClientInit(ID As Integer) As TabPage Implements Interfaces.ITabs.ClientInit
        Try
            Return Nothing
        Catch ex As Exception
            objHost.LogMessage("PluginHabitat v" & mVersion & " commited an error in " & ex.TargetSite.Name & " " & ex.Message)
            Return Nothing
        End Try
    End Function

    Public Sub ClientClose(ID As Integer) Implements Interfaces.ITabs.ClientClose

    End Sub

    Public Function LocationInit(ID As Integer) As TabPage Implements Interfaces.ITabs.LocationInit
        Try
            Return Nothing
        Catch ex As Exception
            objHost.LogMessage("PluginHabitat v" & mVersion & " commited an error in " & ex.TargetSite.Name & " " & ex.Message)
            Return Nothing
        End Try
    End Function

    Public Sub LocationClose(ID As Integer) Implements Interfaces.ITabs.LocationClose

    End Sub

    ''' <summary>
    ''' Counts matching computers rows first, builds the page, then returns it only for a count of
    ''' exactly 1.
    ''' </summary>
    Public Function ComputerInit(ID As Integer) As TabPage Implements Interfaces.ITabs.ComputerInit
        Try

            ' Only rows whose OS contains "Darwin" and whose ComputerID equals ID are counted; a
            ' value CInt cannot convert ends in the Catch. Example: a matching computer gives 1
            ' and gets the page; a Windows computer gives 0 and the page is disposed.
            Dim checkMac As Integer = CInt(objHost.GetSQL(String.Format("Select Count(*) FROM computers WHERE OS LIKE '%Darwin%' and ComputerID = {0}", ID)))
            Dim XPage As New TabPage("Habitat Apple Brew Manager")
            ' The pane is created whatever the count, so its constructor runs before the decision.
            Dim xBrewPane As New BrewAgentConsole(ID, objHost)
            XPage.Controls.Add(xBrewPane)
            xBrewPane.Dock = DockStyle.Fill
            xBrewPane.BringToFront()
            xBrewPane.Text = "Habitat Apple Brew Manager"
            XPage.Tag = My.Resources.Habitat_house_trans
            AddHandler XPage.ParentChanged, AddressOf OnTabLoad
            If checkMac = 1 Then
                Return XPage
            Else
                ' The page and the pane it contains are disposed together, since a disposed
                ' control also disposes its children.
                XPage.Dispose()
                Return Nothing
            End If
        Catch ex As Exception
            objHost.LogMessage("PluginHabitat v" & mVersion & " commited an error in " & ex.TargetSite.Name & " " & ex.Message)
            Return Nothing
        End Try
    End Function

    Public Sub ComputerClose(ID As Integer) Implements Interfaces.ITabs.ComputerClose

    End Sub

    ''' <summary>
    ''' The remaining Init methods return Nothing and the Close methods are empty.
    ''' </summary>
    Public Function DeviceInit(ID As Integer) As TabPage Implements Interfaces.ITabs.DeviceInit
        Return Nothing
    End Function

    Public Sub DeviceClose(ID As Integer) Implements Interfaces.ITabs.DeviceClose

    End Sub

    Public Function GroupInit(ID As Integer) As TabPage Implements Interfaces.ITabs.GroupInit
        Return Nothing

    End Function

    Public Sub GroupClose(ID As Integer) Implements Interfaces.ITabs.GroupClose

    End Sub

    Public Function TicketInit(ID As Integer) As TabPage Implements Interfaces.ITabs.TicketInit
        Return Nothing

    End Function

    Public Sub TicketClose(ID As Integer) Implements Interfaces.ITabs.TicketClose

    End Sub

    Public Function SearchInit() As TabPage Implements Interfaces.ITabs.SearchInit
        Return Nothing
    End Function

    Public Sub SearchClose() Implements Interfaces.ITabs.SearchClose

    End Sub

    Public Function AlertsInit() As TabPage Implements Interfaces.ITabs.AlertsInit
        Return Nothing

    End Function

    Public Sub AlertsClose() Implements Interfaces.ITabs.AlertsClose

    End Sub

    Public Function MonitorsInit() As TabPage Implements Interfaces.ITabs.MonitorsInit
        Return Nothing

    End Function

    Public Sub MonitorsClose() Implements Interfaces.ITabs.MonitorsClose

    End Sub

    ''' <summary>
    ''' Runs on every ParentChanged of a page from this class, whether the page is added, moved or
    ''' removed.
    ''' </summary>
    Private Sub OnTabLoad(sender As Object, e As EventArgs)
        Try
            Dim page As TabPage = DirectCast(sender, TabPage)

            ' Make sure we have a tag to set an icon.
            If page.Tag Is Nothing Then Return

            ' The cast gives Nothing on removal, and the ImageList access that follows throws into
            ' the empty Catch, so no icon work happens then.
            Dim tabControl As TabControl = DirectCast(page.Parent, TabControl)

            Dim tabSelected As Boolean = False

            ' The icon branch creates the ImageList if needed, appends the Tag image and points
            ' ImageIndex at the last entry; re-parenting the page appends the image again.
            If TypeOf page.Tag Is Boolean Then
                tabSelected = CBool(page.Tag)
            ElseIf TypeOf page.Tag Is Image OrElse TypeOf page.Tag Is Bitmap Then
                ' Check if an image list exists.
                If tabControl.ImageList Is Nothing Then tabControl.ImageList = New ImageList()

                ' Add image to the image list.
                tabControl.ImageList.Images.Add(DirectCast(page.Tag, Image))

                ' Set the tab images.
                page.ImageIndex = tabControl.ImageList.Images.Count - 1
            End If


        Catch ex As Exception
        End Try
    End Sub
End Class
''' <summary>
''' Offers the Linux Update Manager page in the computer view only, and only for computers whose OS
''' text contains "linux".
''' </summary>
Public Class clsTabs_LUM
    Implements ITabs

    ''' <summary>
    ''' Host reference set by Initialize and cleared by Decommision; the Init methods need it for
    ''' the query, the pane and error logging.
    ''' </summary>
    Private objHost As IControlCenter

    Public Sub Initialize(Host As IControlCenter) Implements Interfaces.ITabs.Initialize
        objHost = Host
    End Sub

    Public Sub Decommision() Implements Interfaces.ITabs.Decommision
        objHost = Nothing
    End Sub

    Public ReadOnly Property Name As String Implements Interfaces.ITabs.Name
        Get
            Return "Habitat Config v" & mVersion
        End Get
    End Property

    ''' <summary>
    ''' Every path returns Nothing, so no configuration tab comes from this class.
    ''' </summary>
    Public Function ConfigInit() As TabPage Implements Interfaces.ITabs.ConfigInit
        Try
            Dim Page As New TabPage("Habitat")

            Return Nothing

        Catch ex As Exception
            objHost.LogMessage("PluginHabitat v" & mVersion & " commited an error in " & ex.TargetSite.Name & " " & ex.Message)
            Return Nothing
        End Try
    End Function

    Public Sub ConfigClose() Implements Interfaces.ITabs.ConfigClose

    End Sub

    ''' <summary>
    ''' Clients get no tab: the method always returns Nothing.
    ''' </summary>
    Public Function ClientInit(ID As Integer) As TabPage Implements Interfaces.ITabs.ClientInit
        Try
            Return Nothing
        Catch ex As Exception
            objHost.LogMessage("PluginHabitat v" & mVersion & " commited an error in " & ex.TargetSite.Name & " " & ex.Message)
            Return Nothing
        End Try
    End Function

    Public Sub ClientClose(ID As Integer) Implements Interfaces.ITabs.ClientClose

    End Sub

    Public Function LocationInit(ID As Integer) As TabPage Implements Interfaces.ITabs.LocationInit
        Try
            Return Nothing
        Catch ex As Exception
            objHost.LogMessage("PluginHabitat v" & mVersion & " commited an error in " & ex.TargetSite.Name & " " & ex.Message)
            Return Nothing
        End Try
    End Function

    Public Sub LocationClose(ID As Integer) Implements Interfaces.ITabs.LocationClose

    End Sub

    ''' <summary>
    ''' The OS query runs before the page is built, and the count decides whether the page is
    ''' returned or disposed.
    ''' </summary>
    Public Function ComputerInit(ID As Integer) As TabPage Implements Interfaces.ITabs.ComputerInit
        Try

            ' Counts rows whose OS contains "linux" and whose ComputerID equals ID; CInt turns
            ' GetSQL's result into the count, and a value it cannot convert ends in the Catch.
            Dim checkLinux As Integer = CInt(objHost.GetSQL(String.Format("Select Count(*) FROM computers WHERE OS LIKE '%linux%' and ComputerID = {0}", ID)))
            Dim XPage As New TabPage("Habitat Linux Update Manager")
            ' The pane gets the computer ID and the host, and is constructed even when the page is
            ' about to be disposed.
            Dim xLumPane As New LUMAgentConsole(ID, objHost)
            XPage.Controls.Add(xLumPane)
            xLumPane.Dock = DockStyle.Fill
            xLumPane.BringToFront()
            xLumPane.Text = "Habitat Linux Update Manager"
            XPage.Tag = My.Resources.Habitat_house_trans
            AddHandler XPage.ParentChanged, AddressOf OnTabLoad
            If checkLinux = 1 Then
                Return XPage
            Else
                ' Disposing the page also disposes the pane it contains.
                XPage.Dispose()
                Return Nothing
            End If
        Catch ex As Exception
            objHost.LogMessage("PluginHabitat v" & mVersion & " commited an error in " & ex.TargetSite.Name & " " & ex.Message)
            Return Nothing
        End Try

    End Function

    Public Sub ComputerClose(ID As Integer) Implements Interfaces.ITabs.ComputerClose

    End Sub

    ''' <summary>
    ''' The remaining Init methods return Nothing, and the Close methods are empty.
    ''' </summary>
    Public Function DeviceInit(ID As Integer) As TabPage Implements Interfaces.ITabs.DeviceInit
        Return Nothing
    End Function

    Public Sub DeviceClose(ID As Integer) Implements Interfaces.ITabs.DeviceClose

    End Sub

    Public Function GroupInit(ID As Integer) As TabPage Implements Interfaces.ITabs.GroupInit
        Return Nothing

    End Function

    Public Sub GroupClose(ID As Integer) Implements Interfaces.ITabs.GroupClose

    End Sub

    Public Function TicketInit(ID As Integer) As TabPage Implements Interfaces.ITabs.TicketInit
        Return Nothing

    End Function

    Public Sub TicketClose(ID As Integer) Implements Interfaces.ITabs.TicketClose

    End Sub

    Public Function SearchInit() As TabPage Implements Interfaces.ITabs.SearchInit
        Return Nothing

    End Function

    Public Sub SearchClose() Implements Interfaces.ITabs.SearchClose

    End Sub

    Public Function AlertsInit() As TabPage Implements Interfaces.ITabs.AlertsInit
        Return Nothing

    End Function

    Public Sub AlertsClose() Implements Interfaces.ITabs.AlertsClose

    End Sub

    Public Function MonitorsInit() As TabPage Implements Interfaces.ITabs.MonitorsInit
        Return Nothing

    End Function

    Public Sub MonitorsClose() Implements Interfaces.ITabs.MonitorsClose

    End Sub

    ''' <summary>
    ''' Same icon handler as in the other classes, kept as a separate copy that only pages from this
    ''' class are wired to.
    ''' </summary>
    Private Sub OnTabLoad(sender As Object, e As EventArgs)
        Try
            Dim page As TabPage = DirectCast(sender, TabPage)

            ' Make sure we have a tag to set an icon.
            If page.Tag Is Nothing Then Return

            ' A Nothing parent on removal, or a parent of another type, makes the lines below
            ' throw into the empty Catch.
            Dim tabControl As TabControl = DirectCast(page.Parent, TabControl)

            Dim tabSelected As Boolean = False

            ' For an image Tag, the icon is appended to the TabControl's ImageList and ImageIndex
            ' is set to Count - 1; with three images already in the list, this page's icon lands
            ' at index 3.
            If TypeOf page.Tag Is Boolean Then
                tabSelected = CBool(page.Tag)
            ElseIf TypeOf page.Tag Is Image OrElse TypeOf page.Tag Is Bitmap Then
                ' Check if an image list exists.
                If tabControl.ImageList Is Nothing Then tabControl.ImageList = New ImageList()

                ' Add image to the image list.
                tabControl.ImageList.Images.Add(DirectCast(page.Tag, Image))

                ' Set the tab images.
                page.ImageIndex = tabControl.ImageList.Images.Count - 1
            End If


        Catch ex As Exception
        End Try
    End Sub
End Class
''' <summary>
''' Implements ITabs with the same host handling, Name and icon handler as the classes above.
''' </summary>
Public Class clsTabs_NETScanAgentConsole
    Implements ITabs

    ''' <summary>
    ''' Set by Initialize and cleared by Decommision; the pane and the Catch blocks use it.
    ''' </summary>
    Private objHost As IControlCenter

    Public Sub Initialize(Host As IControlCenter) Implements Interfaces.ITabs.Initialize
        objHost = Host
    End Sub

    Public Sub Decommision() Implements Interfaces.ITabs.Decommision
        objHost = Nothing
    End Sub

    ''' <summary>
    ''' Returns the same name text as the other four classes.
    ''' </summary>
    Public ReadOnly Property Name As String Implements Interfaces.ITabs.Name
        Get
            Return "Habitat Config v" & mVersion
        End Get
    End Property

    Public Function ConfigInit() As TabPage Implements Interfaces.ITabs.ConfigInit
        Try

            Return Nothing

        Catch ex As Exception
            objHost.LogMessage("PluginHabitat v" & mVersion & " commited an error in " & ex.TargetSite.Name & " " & ex.Message)
            Return Nothing
        End Try
    End Function

    Public Sub ConfigClose() Implements Interfaces.ITabs.ConfigClose

    End Sub

    Public Function ClientInit(ID As Integer) As TabPage Implements Interfaces.ITabs.ClientInit
        Try
            Return Nothing
        Catch ex As Exception
            objHost.LogMessage("PluginHabitat v" & mVersion & " commited an error in " & ex.TargetSite.Name & " " & ex.Message)
            Return Nothing
        End Try
    End Function

    Public Sub ClientClose(ID As Integer) Implements Interfaces.ITabs.ClientClose

    End Sub

    Public Function LocationInit(ID As Integer) As TabPage Implements Interfaces.ITabs.LocationInit
        Try

            Return Nothing
        Catch ex As Exception
            objHost.LogMessage("PluginHabitat v" & mVersion & " commited an error in " & ex.TargetSite.Name & " " & ex.Message)
            Return Nothing
        End Try
    End Function

    Public Sub LocationClose(ID As Integer) Implements Interfaces.ITabs.LocationClose

    End Sub

    Public Function ComputerInit(ID As Integer) As TabPage Implements Interfaces.ITabs.ComputerInit
        Try
            Dim XPage As New TabPage("Habitat NETScan")
            Dim xNetScanPane As New NETScanAgentConsole(ID, objHost)
            XPage.Controls.Add(xNetScanPane)
            xNetScanPane.Dock = DockStyle.Fill
            xNetScanPane.BringToFront()
            xNetScanPane.Text = "Habitat NETScan"
            XPage.Tag = My.Resources.Habitat_house_trans
            AddHandler XPage.ParentChanged, AddressOf OnTabLoad

            Return Nothing
        Catch ex As Exception
            objHost.LogMessage("PluginHabitat v" & mVersion & " commited an error in " & ex.TargetSite.Name & " " & ex.Message)
            Return Nothing
        End Try
    End Function

    Public Sub ComputerClose(ID As Integer) Implements Interfaces.ITabs.ComputerClose

    End Sub

    Public Function DeviceInit(ID As Integer) As TabPage Implements Interfaces.ITabs.DeviceInit
        Return Nothing
    End Function

    Public Sub DeviceClose(ID As Integer) Implements Interfaces.ITabs.DeviceClose

    End Sub

    Public Function GroupInit(ID As Integer) As TabPage Implements Interfaces.ITabs.GroupInit
        Return Nothing

    End Function

    Public Sub GroupClose(ID As Integer) Implements Interfaces.ITabs.GroupClose

    End Sub

    Public Function TicketInit(ID As Integer) As TabPage Implements Interfaces.ITabs.TicketInit
        Return Nothing

    End Function

    Public Sub TicketClose(ID As Integer) Implements Interfaces.ITabs.TicketClose

    End Sub

    Public Function SearchInit() As TabPage Implements Interfaces.ITabs.SearchInit
        Return Nothing

    End Function

    Public Sub SearchClose() Implements Interfaces.ITabs.SearchClose

    End Sub

    Public Function AlertsInit() As TabPage Implements Interfaces.ITabs.AlertsInit
        Return Nothing

    End Function

    Public Sub AlertsClose() Implements Interfaces.ITabs.AlertsClose

    End Sub

    Public Function MonitorsInit() As TabPage Implements Interfaces.ITabs.MonitorsInit
        Return Nothing

    End Function

    Public Sub MonitorsClose() Implements Interfaces.ITabs.MonitorsClose

    End Sub

    ''' <summary>
    ''' Copy of the shared icon handler; it adds the Tag image to the parent TabControl's ImageList,
    ''' and exceptions, such as on removal from the parent, end in the empty Catch.
    ''' </summary>
    Private Sub OnTabLoad(sender As Object, e As EventArgs)
        Try
            Dim page As TabPage = DirectCast(sender, TabPage)

            ' Make sure we have a tag to set an icon.
            If page.Tag Is Nothing Then Return

            Dim tabControl As TabControl = DirectCast(page.Parent, TabControl)

            Dim tabSelected As Boolean = False

            If TypeOf page.Tag Is Boolean Then
                tabSelected = CBool(page.Tag)
            ElseIf TypeOf page.Tag Is Image OrElse TypeOf page.Tag Is Bitmap Then
                ' Check if an image list exists.
                If tabControl.ImageList Is Nothing Then tabControl.ImageList = New ImageList()

                ' Add image to the image list.
                tabControl.ImageList.Images.Add(DirectCast(page.Tag, Image))

                ' Set the tab images.
                page.ImageIndex = tabControl.ImageList.Images.Count - 1
            End If


        Catch ex As Exception
        End Try
    End Sub
End Class
