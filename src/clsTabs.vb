' Supplies the host with tab pages for five plugin features, one ITabs class per feature. Each
' class keeps the host handle it gets in Initialize and passes it, with the record ID, into the
' user control it builds for its own contexts: the client view for four classes, the location view
' for the Wi-Fi scanner, and also the computer view for PowerShell. Every other Init method
' returns Nothing. A built tab carries an image in its Tag and subscribes OnTabLoad to
' ParentChanged, which turns that image into the tab's icon once the page sits in a TabControl.
' Initialize must run before any Init call, because both control construction and error logging
' use the stored host.
Imports LabTech.Interfaces
''' <summary>
''' Builds tabs for two contexts, client and computer, each with its own console control type. It
''' returns Nothing for all the others.
''' </summary>
Public Class clsTabs_PowerShell
    Implements ITabs
    ''' <summary>
    ''' Host handle from Initialize. It is Nothing before that call and again after Decommision.
    ''' Every Catch below calls LogMessage on it, so an error raised while it is Nothing escapes the
    ''' Catch as a NullReferenceException.
    ''' </summary>
    Private objHost As IControlCenter

    Public Sub Initialize(Host As IControlCenter) Implements ITabs.Initialize
        objHost = Host
    End Sub

    Public Sub Decommision() Implements ITabs.Decommision
        ' Drops the host reference. Init calls made after this would hand Nothing to the new
        ' controls and could not log.
        objHost = Nothing
    End Sub

    Public ReadOnly Property Name() As String Implements ITabs.Name
        Get
            ' mVersion, the Double 1, concatenates as "1", so this returns "Habitat Config v1". All five
            ' classes return this same name.
            Return "Habitat Config v" & mVersion
        End Get
    End Property

    Public Function ConfigInit() As System.Windows.Forms.TabPage Implements ITabs.ConfigInit
        Try
            Return Nothing
        Catch ex As Exception
            ' ex.TargetSite.Name names the method that actually threw, which can be a framework
            ' method called deeper down rather than ConfigInit itself.
            objHost.LogMessage("PluginHabitat v" & mVersion & " commited an error in " & ex.TargetSite.Name & " " & ex.Message)
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' The class keeps no per-tab or per-ID state, so this and every other Close method here has
    ''' nothing to undo.
    ''' </summary>
    Public Sub ConfigClose() Implements ITabs.ConfigClose

    End Sub

    ''' <summary>
    ''' Builds the client tab: a TabPage holding one docked control made from the ID and the host.
    ''' The icon can't be set yet because the page has no TabControl parent at this point. So the
    ''' image is parked in Tag and applied by OnTabLoad once the page is inserted.
    ''' </summary>
    Public Function ClientInit(ID As Integer) As System.Windows.Forms.TabPage Implements ITabs.ClientInit
        Try
            Dim NewTab As New TabPage("Habitat PowerShell")
            Dim NewView As New PowerShellClientConsole(ID, objHost)
            NewTab.Controls.Add(NewView)
            ' Fill makes the control follow the page's size instead of keeping its designed size.
            NewView.Dock = DockStyle.Fill
            NewView.BringToFront()
            NewView.Text = "Habitat PowerShell"
            ' OnTabLoad reads this Tag. An Image becomes the tab icon, while a Boolean or Nothing
            ' adds no icon.
            NewTab.Tag = My.Resources.Habitat_house_trans
            ' The handler stays attached for the page's whole life. Each later change of parent
            ' runs OnTabLoad again and appends another copy of the image to the TabControl's list.
            AddHandler NewTab.ParentChanged, AddressOf OnTabLoad
            Return NewTab
        Catch ex As Exception
            ' If any step above fails, the host gets Nothing instead of a half-built page, plus
            ' one log line.
            objHost.LogMessage("PluginHabitat v" & mVersion & " commited an error in " & ex.TargetSite.Name & " " & ex.Message)
            Return Nothing
        End Try
    End Function

    Public Sub ClientClose(ID As Integer) Implements ITabs.ClientClose

    End Sub

    ''' <summary>
    ''' PowerShell offers no location tab. The Try wrapper only matters if the return itself could
    ''' fail.
    ''' </summary>
    Public Function LocationInit(ID As Integer) As System.Windows.Forms.TabPage Implements ITabs.LocationInit
        Try
            Return Nothing
        Catch ex As Exception
            objHost.LogMessage("PluginHabitat v" & mVersion & " commited an error in " & ex.TargetSite.Name & " " & ex.Message)
            Return Nothing
        End Try
    End Function

    Public Sub LocationClose(ID As Integer) Implements ITabs.LocationClose

    End Sub

    ''' <summary>
    ''' Follows the same recipe as ClientInit but builds the agent console control, fed with the ID
    ''' passed for the computer view.
    ''' </summary>
    Public Function ComputerInit(ID As Integer) As System.Windows.Forms.TabPage Implements ITabs.ComputerInit
        Try
            Dim NewTab As New TabPage("Habitat PowerShell")
            Dim NewView As New PowerShellAgentConsole(ID, objHost)
            NewTab.Controls.Add(NewView)
            NewView.Dock = DockStyle.Fill
            NewView.BringToFront()
            NewView.Text = "Habitat PowerShell"
            NewTab.Tag = My.Resources.Habitat_house_trans
            AddHandler NewTab.ParentChanged, AddressOf OnTabLoad
            Return NewTab
        Catch ex As Exception
            objHost.LogMessage("PluginHabitat v" & mVersion & " commited an error in " & ex.TargetSite.Name & " " & ex.Message)
            Return Nothing
        End Try
    End Function

    Public Sub ComputerClose(ID As Integer) Implements ITabs.ComputerClose

    End Sub

    ''' <summary>
    ''' The remaining contexts return Nothing directly, with no Try block, since a bare Return has
    ''' nothing to log.
    ''' </summary>
    Public Function DeviceInit(ID As Integer) As System.Windows.Forms.TabPage Implements ITabs.DeviceInit
        Return Nothing
    End Function

    Public Sub DeviceClose(ID As Integer) Implements ITabs.DeviceClose

    End Sub

    Public Function GroupInit(ID As Integer) As System.Windows.Forms.TabPage Implements ITabs.GroupInit
        Return Nothing
    End Function

    Public Sub GroupClose(ID As Integer) Implements ITabs.GroupClose

    End Sub

    Public Function TicketInit(ID As Integer) As System.Windows.Forms.TabPage Implements ITabs.TicketInit
        Return Nothing
    End Function

    Public Sub TicketClose(ID As Integer) Implements ITabs.TicketClose

    End Sub

    Public Function SearchInit() As System.Windows.Forms.TabPage Implements ITabs.SearchInit
        Return Nothing
    End Function

    Public Sub SearchClose() Implements ITabs.SearchClose

    End Sub

    Public Function AlertsInit() As System.Windows.Forms.TabPage Implements ITabs.AlertsInit
        Return Nothing
    End Function

    Public Sub AlertsClose() Implements ITabs.AlertsClose

    End Sub

    Public Function MonitorsInit() As System.Windows.Forms.TabPage Implements ITabs.MonitorsInit
        Return Nothing
    End Function

    Public Sub MonitorsClose() Implements ITabs.MonitorsClose

    End Sub

    ''' <summary>
    ''' Runs on every ParentChanged of a page built above and turns its Tag image into the tab icon.
    ''' Any failure is swallowed. A parent that is not a TabControl fails the CType with
    ''' InvalidCastException. A page taken off its parent makes oTabs Nothing, so the ImageList
    ''' access throws NullReferenceException. In both cases the tab simply shows no icon.
    ''' </summary>
    Private Sub OnTabLoad(sender As Object, e As EventArgs)
        Try
            Dim oTab As TabPage = CType(sender, TabPage)
            ' Pages without a Tag keep their plain text-only header.
            If oTab.Tag Is Nothing Then Return

            Dim oTabs As TabControl = CType(oTab.Parent, TabControl)
            Dim bUseTitle As Boolean = False
            ' A Boolean Tag is read but leads to no icon work.
            If TypeOf oTab.Tag Is Boolean Then
                bUseTitle = CBool(oTab.Tag)
            ElseIf TypeOf oTab.Tag Is Image OrElse TypeOf oTab.Tag Is Bitmap Then
                ' An ImageList already on the TabControl is reused rather than replaced, so icons
                ' of the other pages keep their indices.
                If oTabs.ImageList Is Nothing Then
                    oTabs.ImageList = New ImageList
                End If
                oTabs.ImageList.Images.Add(CType(oTab.Tag, Image))
                ' The new image is always last. With two images already present, Add raises Count
                ' to 3 and this tab gets index 2.
                oTab.ImageIndex = oTabs.ImageList.Images.Count - 1
            End If
        Catch ex As Exception

        End Try
    End Sub

End Class

''' <summary>
''' Builds only a client-view tab, holding the applications manager control. Every other Init
''' returns Nothing.
''' </summary>
Public Class clsTabs_AppManage
    Implements ITabs
    ''' <summary>
    ''' Same lifetime as in the other classes: set by Initialize, cleared by Decommision, and used
    ''' by each Catch to log.
    ''' </summary>
    Private objHost As IControlCenter

    Public Sub Initialize(Host As IControlCenter) Implements ITabs.Initialize
        objHost = Host
    End Sub

    Public Sub Decommision() Implements ITabs.Decommision
        ' After this, an error in ClientInit would fail again inside its own Catch, because
        ' LogMessage runs on Nothing.
        objHost = Nothing
    End Sub

    Public ReadOnly Property Name() As String Implements ITabs.Name
        Get
            Return "Habitat Config v" & mVersion
        End Get
    End Property

    Public Function ConfigInit() As System.Windows.Forms.TabPage Implements ITabs.ConfigInit
        Try
            Return Nothing
        Catch ex As Exception
            objHost.LogMessage("PluginHabitat v" & mVersion & " commited an error in " & ex.TargetSite.Name & " " & ex.Message)
            Return Nothing
        End Try
    End Function

    Public Sub ConfigClose() Implements ITabs.ConfigClose

    End Sub

    ''' <summary>
    ''' Same construction as the PowerShell client tab, with the applications manager control in
    ''' place of the console.
    ''' </summary>
    Public Function ClientInit(ID As Integer) As System.Windows.Forms.TabPage Implements ITabs.ClientInit
        Try
            Dim NewTab As New TabPage("Habitat Applications Manager")
            Dim NewView As New AppManageClientConsole(ID, objHost)
            NewTab.Controls.Add(NewView)
            NewView.Dock = DockStyle.Fill
            NewView.BringToFront()
            NewView.Text = "Habitat Applications Manager"
            ' The image stored here is what OnTabLoad later adds to the parent's ImageList.
            NewTab.Tag = My.Resources.Habitat_house_trans
            ' Without this subscription the page would be shown with no icon, because nothing else
            ' reads the Tag.
            AddHandler NewTab.ParentChanged, AddressOf OnTabLoad
            Return NewTab
        Catch ex As Exception
            objHost.LogMessage("PluginHabitat v" & mVersion & " commited an error in " & ex.TargetSite.Name & " " & ex.Message)
            Return Nothing
        End Try
    End Function

    Public Sub ClientClose(ID As Integer) Implements ITabs.ClientClose

    End Sub

    Public Function LocationInit(ID As Integer) As System.Windows.Forms.TabPage Implements ITabs.LocationInit
        Try
            Return Nothing
        Catch ex As Exception
            objHost.LogMessage("PluginHabitat v" & mVersion & " commited an error in " & ex.TargetSite.Name & " " & ex.Message)
            Return Nothing
        End Try
    End Function

    Public Sub LocationClose(ID As Integer) Implements ITabs.LocationClose

    End Sub

    ''' <summary>
    ''' Unlike the PowerShell class, this one offers no computer tab.
    ''' </summary>
    Public Function ComputerInit(ID As Integer) As System.Windows.Forms.TabPage Implements ITabs.ComputerInit
        Try
            Return Nothing
        Catch ex As Exception
            objHost.LogMessage("PluginHabitat v" & mVersion & " commited an error in " & ex.TargetSite.Name & " " & ex.Message)
            Return Nothing
        End Try
    End Function

    Public Sub ComputerClose(ID As Integer) Implements ITabs.ComputerClose

    End Sub

    Public Function DeviceInit(ID As Integer) As System.Windows.Forms.TabPage Implements ITabs.DeviceInit
        Return Nothing
    End Function

    Public Sub DeviceClose(ID As Integer) Implements ITabs.DeviceClose

    End Sub

    Public Function GroupInit(ID As Integer) As System.Windows.Forms.TabPage Implements ITabs.GroupInit
        Return Nothing
    End Function

    Public Sub GroupClose(ID As Integer) Implements ITabs.GroupClose

    End Sub

    Public Function TicketInit(ID As Integer) As System.Windows.Forms.TabPage Implements ITabs.TicketInit
        Return Nothing
    End Function

    Public Sub TicketClose(ID As Integer) Implements ITabs.TicketClose

    End Sub

    Public Function SearchInit() As System.Windows.Forms.TabPage Implements ITabs.SearchInit
        Return Nothing
    End Function

    Public Sub SearchClose() Implements ITabs.SearchClose

    End Sub

    Public Function AlertsInit() As System.Windows.Forms.TabPage Implements ITabs.AlertsInit
        Return Nothing
    End Function

    Public Sub AlertsClose() Implements ITabs.AlertsClose

    End Sub

    Public Function MonitorsInit() As System.Windows.Forms.TabPage Implements ITabs.MonitorsInit
        Return Nothing
    End Function

    Public Sub MonitorsClose() Implements ITabs.MonitorsClose

    End Sub

    ''' <summary>
    ''' Each class holds its own copy of this icon handler. A change to one must be repeated in the
    ''' other four to keep all tab icons behaving the same.
    ''' </summary>
    Private Sub OnTabLoad(sender As Object, e As EventArgs)
        Try
            Dim oTab As TabPage = CType(sender, TabPage)
            If oTab.Tag Is Nothing Then Return

            Dim oTabs As TabControl = CType(oTab.Parent, TabControl)
            Dim bUseTitle As Boolean = False
            If TypeOf oTab.Tag Is Boolean Then
                bUseTitle = CBool(oTab.Tag)
            ElseIf TypeOf oTab.Tag Is Image OrElse TypeOf oTab.Tag Is Bitmap Then
                ' The ImageList is created on first need and then shared by every page of this
                ' TabControl.
                If oTabs.ImageList Is Nothing Then
                    oTabs.ImageList = New ImageList
                End If
                oTabs.ImageList.Images.Add(CType(oTab.Tag, Image))
                ' Count − 1 points at the image just added, whatever the list held before.
                oTab.ImageIndex = oTabs.ImageList.Images.Count - 1
            End If
        Catch ex As Exception

        End Try
    End Sub

End Class

''' <summary>
''' Builds only a location-view tab, and only for a location that has at least one computer with a
''' Wi-Fi adapter.
''' </summary>
Public Class clsTabs_WifiScanner
    Implements ITabs
    ''' <summary>
    ''' Host handle. LocationInit also uses it to run the Wi-Fi check query, so that query needs
    ''' Initialize first.
    ''' </summary>
    Private objHost As IControlCenter

    Public Sub Initialize(Host As IControlCenter) Implements ITabs.Initialize
        objHost = Host
    End Sub

    Public Sub Decommision() Implements ITabs.Decommision
        objHost = Nothing
    End Sub

    Public ReadOnly Property Name() As String Implements ITabs.Name
        Get
            Return "Habitat Config v" & mVersion
        End Get
    End Property

    Public Function ConfigInit() As System.Windows.Forms.TabPage Implements ITabs.ConfigInit
        Try
            Dim NewTab As New TabPage("Habitat")
            Return Nothing
        Catch ex As Exception
            objHost.LogMessage("PluginHabitat v" & mVersion & " commited an error in " & ex.TargetSite.Name & " " & ex.Message)
            Return Nothing
        End Try
    End Function

    Public Sub ConfigClose() Implements ITabs.ConfigClose

    End Sub

    Public Function ClientInit(ID As Integer) As System.Windows.Forms.TabPage Implements ITabs.ClientInit
        Try
            Return Nothing
        Catch ex As Exception
            objHost.LogMessage("PluginHabitat v" & mVersion & " commited an error in " & ex.TargetSite.Name & " " & ex.Message)
            Return Nothing
        End Try
    End Function

    Public Sub ClientClose(ID As Integer) Implements ITabs.ClientClose

    End Sub

    ''' <summary>
    ''' Decides per location whether the scanner tab appears. The page and control are always built
    ''' first, and the query result then chooses between returning them and returning Nothing.
    ''' </summary>
    Public Function LocationInit(ID As Integer) As System.Windows.Forms.TabPage Implements ITabs.LocationInit
        Try
            ' Counts distinct LocationID values among this location's computers that appear in
            ' v_networkadapters with AdapterType 'Wifi adapter'. Because the filter fixes
            ' LocationID, the count can only be 0 or 1. A location with three such computers gives
            ' 1, and one with none gives 0.
            Dim HasWifi As Integer = objHost.GetSQL(String.Format("Select count(distinct(LocationID)) as Enabled from computers Where ComputerID in (SELECT ComputerID FROM v_networkadapters Where AdapterType = 'Wifi adapter') and LocationID = '{0}'", ID))
            ' These lines run whatever the count is, so the view's constructor runs even when
            ' Nothing is returned below.
            Dim NewTab As New TabPage("Habitat Wifi Scanner")
            Dim NewView As New WifiScannerLocationView(ID, objHost)
            NewTab.Controls.Add(NewView)
            NewView.Dock = DockStyle.Fill
            NewView.BringToFront()
            NewView.Text = "Habitat Wifi Scanner"
            NewTab.Tag = My.Resources.Habitat_house_trans
            AddHandler NewTab.ParentChanged, AddressOf OnTabLoad
            ' Only a count of exactly 1 yields the tab. A failed query, or a result that can't
            ' convert to Integer, ends in the Catch and also returns Nothing.
            If HasWifi = 1 Then
                Return NewTab
            Else
                Return Nothing
            End If
        Catch ex As Exception
            objHost.LogMessage("PluginHabitat v" & mVersion & " commited an error in " & ex.TargetSite.Name & " " & ex.Message)
            Return Nothing
        End Try
    End Function

    Public Sub LocationClose(ID As Integer) Implements ITabs.LocationClose

    End Sub

    ''' <summary>
    ''' No computer tab for the scanner.
    ''' </summary>
    Public Function ComputerInit(ID As Integer) As System.Windows.Forms.TabPage Implements ITabs.ComputerInit
        Try
            Return Nothing
        Catch ex As Exception
            objHost.LogMessage("PluginHabitat v" & mVersion & " commited an error in " & ex.TargetSite.Name & " " & ex.Message)
            Return Nothing
        End Try
    End Function

    Public Sub ComputerClose(ID As Integer) Implements ITabs.ComputerClose

    End Sub

    Public Function DeviceInit(ID As Integer) As System.Windows.Forms.TabPage Implements ITabs.DeviceInit
        Return Nothing
    End Function

    Public Sub DeviceClose(ID As Integer) Implements ITabs.DeviceClose

    End Sub

    ''' <summary>
    ''' Group, device, ticket, search, alerts and monitors views never get a scanner tab.
    ''' </summary>
    Public Function GroupInit(ID As Integer) As System.Windows.Forms.TabPage Implements ITabs.GroupInit
        Return Nothing
    End Function

    Public Sub GroupClose(ID As Integer) Implements ITabs.GroupClose

    End Sub

    Public Function TicketInit(ID As Integer) As System.Windows.Forms.TabPage Implements ITabs.TicketInit
        Return Nothing
    End Function

    Public Sub TicketClose(ID As Integer) Implements ITabs.TicketClose

    End Sub

    Public Function SearchInit() As System.Windows.Forms.TabPage Implements ITabs.SearchInit
        Return Nothing
    End Function

    Public Sub SearchClose() Implements ITabs.SearchClose

    End Sub

    Public Function AlertsInit() As System.Windows.Forms.TabPage Implements ITabs.AlertsInit
        Return Nothing
    End Function

    Public Sub AlertsClose() Implements ITabs.AlertsClose

    End Sub

    Public Function MonitorsInit() As System.Windows.Forms.TabPage Implements ITabs.MonitorsInit
        Return Nothing
    End Function

    Public Sub MonitorsClose() Implements ITabs.MonitorsClose

    End Sub

    ''' <summary>
    ''' Same icon handler as in the other classes. It reads the Tag set in LocationInit.
    ''' </summary>
    Private Sub OnTabLoad(sender As Object, e As EventArgs)
        Try
            Dim oTab As TabPage = CType(sender, TabPage)
            If oTab.Tag Is Nothing Then Return

            Dim oTabs As TabControl = CType(oTab.Parent, TabControl)
            Dim bUseTitle As Boolean = False
            If TypeOf oTab.Tag Is Boolean Then
                bUseTitle = CBool(oTab.Tag)
            ElseIf TypeOf oTab.Tag Is Image OrElse TypeOf oTab.Tag Is Bitmap Then
                If oTabs.ImageList Is Nothing Then
                    oTabs.ImageList = New ImageList
                End If
                ' CType to Image covers both branches of the test above, since a Bitmap is an
                ' Image.
                oTabs.ImageList.Images.Add(CType(oTab.Tag, Image))
                oTab.ImageIndex = oTabs.ImageList.Images.Count - 1
            End If
        Catch ex As Exception

        End Try
    End Sub

End Class

''' <summary>
''' Builds only a client-view tab, holding the Windows backup control. Every other Init returns
''' Nothing.
''' </summary>
Public Class clsTabs_WindowsBackup
    Implements ITabs
    ''' <summary>
    ''' Host handle passed to the backup control and used for error logging. It must be set before
    ''' ClientInit runs.
    ''' </summary>
    Private objHost As IControlCenter

    Public Sub Initialize(Host As IControlCenter) Implements ITabs.Initialize
        objHost = Host
    End Sub

    Public Sub Decommision() Implements ITabs.Decommision
        objHost = Nothing
    End Sub

    Public ReadOnly Property Name() As String Implements ITabs.Name
        Get
            Return "Habitat Config v" & mVersion
        End Get
    End Property

    Public Function ConfigInit() As System.Windows.Forms.TabPage Implements ITabs.ConfigInit
        Try
            Return Nothing
        Catch ex As Exception
            objHost.LogMessage("PluginHabitat v" & mVersion & " commited an error in " & ex.TargetSite.Name & " " & ex.Message)
            Return Nothing
        End Try
    End Function

    Public Sub ConfigClose() Implements ITabs.ConfigClose

    End Sub

    ''' <summary>
    ''' Same client-tab recipe as the other classes. The ID goes unchanged to the backup control's
    ''' constructor.
    ''' </summary>
    Public Function ClientInit(ID As Integer) As System.Windows.Forms.TabPage Implements ITabs.ClientInit
        Try
            Dim NewTab As New TabPage("Habitat Windows Backup")
            Dim NewView As New BackupWindowsClientConsole(ID, objHost)
            NewTab.Controls.Add(NewView)
            NewView.Dock = DockStyle.Fill
            NewView.BringToFront()
            NewView.Text = "Habitat Windows Backup"
            ' This image becomes the tab's icon only after OnTabLoad runs on insertion into a
            ' TabControl.
            NewTab.Tag = My.Resources.Habitat_house_trans
            ' Added once per built page. The handler runs again on each later change of parent.
            AddHandler NewTab.ParentChanged, AddressOf OnTabLoad
            Return NewTab
        Catch ex As Exception
            objHost.LogMessage("PluginHabitat v" & mVersion & " commited an error in " & ex.TargetSite.Name & " " & ex.Message)
            Return Nothing
        End Try
    End Function

    Public Sub ClientClose(ID As Integer) Implements ITabs.ClientClose

    End Sub

    Public Function LocationInit(ID As Integer) As System.Windows.Forms.TabPage Implements ITabs.LocationInit
        Try
            Return Nothing
        Catch ex As Exception
            objHost.LogMessage("PluginHabitat v" & mVersion & " commited an error in " & ex.TargetSite.Name & " " & ex.Message)
            Return Nothing
        End Try
    End Function

    Public Sub LocationClose(ID As Integer) Implements ITabs.LocationClose

    End Sub

    ''' <summary>
    ''' No computer tab for backup.
    ''' </summary>
    Public Function ComputerInit(ID As Integer) As System.Windows.Forms.TabPage Implements ITabs.ComputerInit
        Try
            Return Nothing
        Catch ex As Exception
            objHost.LogMessage("PluginHabitat v" & mVersion & " commited an error in " & ex.TargetSite.Name & " " & ex.Message)
            Return Nothing
        End Try
    End Function

    Public Sub ComputerClose(ID As Integer) Implements ITabs.ComputerClose

    End Sub

    ''' <summary>
    ''' Contexts without a backup view answer Nothing directly.
    ''' </summary>
    Public Function DeviceInit(ID As Integer) As System.Windows.Forms.TabPage Implements ITabs.DeviceInit
        Return Nothing
    End Function

    Public Sub DeviceClose(ID As Integer) Implements ITabs.DeviceClose

    End Sub

    Public Function GroupInit(ID As Integer) As System.Windows.Forms.TabPage Implements ITabs.GroupInit
        Return Nothing
    End Function

    Public Sub GroupClose(ID As Integer) Implements ITabs.GroupClose

    End Sub

    Public Function TicketInit(ID As Integer) As System.Windows.Forms.TabPage Implements ITabs.TicketInit
        Return Nothing
    End Function

    Public Sub TicketClose(ID As Integer) Implements ITabs.TicketClose

    End Sub

    Public Function SearchInit() As System.Windows.Forms.TabPage Implements ITabs.SearchInit
        Return Nothing
    End Function

    Public Sub SearchClose() Implements ITabs.SearchClose

    End Sub

    Public Function AlertsInit() As System.Windows.Forms.TabPage Implements ITabs.AlertsInit
        Return Nothing
    End Function

    Public Sub AlertsClose() Implements ITabs.AlertsClose

    End Sub

    Public Function MonitorsInit() As System.Windows.Forms.TabPage Implements ITabs.MonitorsInit
        Return Nothing
    End Function

    Public Sub MonitorsClose() Implements ITabs.MonitorsClose

    End Sub

    ''' <summary>
    ''' Copy of the shared icon handler. Errors here leave the tab without an icon and are not
    ''' logged.
    ''' </summary>
    Private Sub OnTabLoad(sender As Object, e As EventArgs)
        Try
            Dim oTab As TabPage = CType(sender, TabPage)
            If oTab.Tag Is Nothing Then Return

            Dim oTabs As TabControl = CType(oTab.Parent, TabControl)
            Dim bUseTitle As Boolean = False
            If TypeOf oTab.Tag Is Boolean Then
                bUseTitle = CBool(oTab.Tag)
            ElseIf TypeOf oTab.Tag Is Image OrElse TypeOf oTab.Tag Is Bitmap Then
                If oTabs.ImageList Is Nothing Then
                    ' Created only when the parent TabControl has no ImageList yet.
                    oTabs.ImageList = New ImageList
                End If
                oTabs.ImageList.Images.Add(CType(oTab.Tag, Image))
                ' The index is tied to this TabControl's list. Moving the page to another
                ' TabControl re-runs this and indexes that control's list instead.
                oTab.ImageIndex = oTabs.ImageList.Images.Count - 1
            End If
        Catch ex As Exception

        End Try
    End Sub

End Class

''' <summary>
''' Builds only a client-view tab, holding the registry search control. Every other Init returns
''' Nothing.
''' </summary>
Public Class clsTabs_WindowsRegistrySearch
    Implements ITabs
    ''' <summary>
    ''' Host handle. The registry search control receives it along with the ID.
    ''' </summary>
    Private objHost As IControlCenter

    Public Sub Initialize(Host As IControlCenter) Implements ITabs.Initialize
        objHost = Host
    End Sub

    Public Sub Decommision() Implements ITabs.Decommision
        ' Clears the handle. Later Init calls would pass Nothing to the control and could not log.
        objHost = Nothing
    End Sub

    Public ReadOnly Property Name() As String Implements ITabs.Name
        Get
            Return "Habitat Config v" & mVersion
        End Get
    End Property

    Public Function ConfigInit() As System.Windows.Forms.TabPage Implements ITabs.ConfigInit
        Try
            Return Nothing
        Catch ex As Exception
            objHost.LogMessage("PluginHabitat v" & mVersion & " commited an error in " & ex.TargetSite.Name & " " & ex.Message)
            Return Nothing
        End Try
    End Function

    Public Sub ConfigClose() Implements ITabs.ConfigClose

    End Sub

    ''' <summary>
    ''' The string given to TabPage is the text shown on the tab header. NewView.Text is a separate
    ''' property of the control and is set on its own below.
    ''' </summary>
    Public Function ClientInit(ID As Integer) As System.Windows.Forms.TabPage Implements ITabs.ClientInit
        Try
            Dim NewTab As New TabPage("Habitat Windows Registry Search")
            Dim NewView As New WindowsRegistryScanner_uc(ID, objHost)
            NewTab.Controls.Add(NewView)
            NewView.Dock = DockStyle.Fill
            NewView.BringToFront()
            NewView.Text = "Habitat Windows Registry Searchs"
            ' Tag image that OnTabLoad turns into the tab icon.
            NewTab.Tag = My.Resources.Habitat_house_trans
            AddHandler NewTab.ParentChanged, AddressOf OnTabLoad
            Return NewTab
        Catch ex As Exception
            ' The log line combines the version, the name of the method that threw and the
            ' exception message. No stack trace is recorded.
            objHost.LogMessage("PluginHabitat v" & mVersion & " commited an error in " & ex.TargetSite.Name & " " & ex.Message)
            Return Nothing
        End Try
    End Function

    Public Sub ClientClose(ID As Integer) Implements ITabs.ClientClose

    End Sub

    Public Function LocationInit(ID As Integer) As System.Windows.Forms.TabPage Implements ITabs.LocationInit
        Try
            Return Nothing
        Catch ex As Exception
            objHost.LogMessage("PluginHabitat v" & mVersion & " commited an error in " & ex.TargetSite.Name & " " & ex.Message)
            Return Nothing
        End Try
    End Function

    Public Sub LocationClose(ID As Integer) Implements ITabs.LocationClose

    End Sub

    ''' <summary>
    ''' No computer tab for registry search.
    ''' </summary>
    Public Function ComputerInit(ID As Integer) As System.Windows.Forms.TabPage Implements ITabs.ComputerInit
        Try
            Return Nothing
        Catch ex As Exception
            objHost.LogMessage("PluginHabitat v" & mVersion & " commited an error in " & ex.TargetSite.Name & " " & ex.Message)
            Return Nothing
        End Try
    End Function

    Public Sub ComputerClose(ID As Integer) Implements ITabs.ComputerClose

    End Sub

    Public Function DeviceInit(ID As Integer) As System.Windows.Forms.TabPage Implements ITabs.DeviceInit
        Return Nothing
    End Function

    Public Sub DeviceClose(ID As Integer) Implements ITabs.DeviceClose

    End Sub

    Public Function GroupInit(ID As Integer) As System.Windows.Forms.TabPage Implements ITabs.GroupInit
        Return Nothing
    End Function

    Public Sub GroupClose(ID As Integer) Implements ITabs.GroupClose

    End Sub

    Public Function TicketInit(ID As Integer) As System.Windows.Forms.TabPage Implements ITabs.TicketInit
        Return Nothing
    End Function

    Public Sub TicketClose(ID As Integer) Implements ITabs.TicketClose

    End Sub

    ''' <summary>
    ''' Search, alerts and monitors views get no tab from this class.
    ''' </summary>
    Public Function SearchInit() As System.Windows.Forms.TabPage Implements ITabs.SearchInit
        Return Nothing
    End Function

    Public Sub SearchClose() Implements ITabs.SearchClose

    End Sub

    Public Function AlertsInit() As System.Windows.Forms.TabPage Implements ITabs.AlertsInit
        Return Nothing
    End Function

    Public Sub AlertsClose() Implements ITabs.AlertsClose

    End Sub

    Public Function MonitorsInit() As System.Windows.Forms.TabPage Implements ITabs.MonitorsInit
        Return Nothing
    End Function

    Public Sub MonitorsClose() Implements ITabs.MonitorsClose

    End Sub

    ''' <summary>
    ''' Same icon handler as in the other four classes. Keep them in step when changing it.
    ''' </summary>
    Private Sub OnTabLoad(sender As Object, e As EventArgs)
        Try
            Dim oTab As TabPage = CType(sender, TabPage)
            If oTab.Tag Is Nothing Then Return

            Dim oTabs As TabControl = CType(oTab.Parent, TabControl)
            Dim bUseTitle As Boolean = False
            ' A Boolean Tag is only read and adds no icon. An Image Tag goes to the branch below.
            If TypeOf oTab.Tag Is Boolean Then
                bUseTitle = CBool(oTab.Tag)
            ElseIf TypeOf oTab.Tag Is Image OrElse TypeOf oTab.Tag Is Bitmap Then
                If oTabs.ImageList Is Nothing Then
                    oTabs.ImageList = New ImageList
                End If
                oTabs.ImageList.Images.Add(CType(oTab.Tag, Image))
                ' Points the tab at the image just appended, which is always the last index of the
                ' list.
                oTab.ImageIndex = oTabs.ImageList.Images.Count - 1
            End If
        Catch ex As Exception

        End Try
    End Sub

End Class
