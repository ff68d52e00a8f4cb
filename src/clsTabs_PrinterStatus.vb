''' <summary>
''' Supplies the host control center with one client-level tab, "Habitat Printer Status", and
''' returns Nothing from every other Init function, while all Close methods stay empty. Initialize
''' stores the host so that the catch blocks in the Init functions can log through it, and
''' Decommision releases it. ClientInit builds the page around a client user control, keeps an icon
''' in the page's Tag and subscribes OnTabLoad to ParentChanged. Once the host places the page in a
''' TabControl, OnTabLoad moves that icon into the control's image list.
''' </summary>
Public Class clsTabs_PrinterStatus
    Implements LabTech.Interfaces.ITabs

#Region "CC Events"
#Region "Initialization"
    ''' <summary>
    ''' Host reference set by Initialize and cleared by Decommision; the catch blocks in the Init
    ''' functions call LogMessage on it, so Initialize has to come before them.
    ''' </summary>
    Private objHost As LabTech.Interfaces.IControlCenter

    Public Sub Initialize(Host As LabTech.Interfaces.IControlCenter) Implements LabTech.Interfaces.ITabs.Initialize
        objHost = Host
    End Sub

    Public Sub Decommision() Implements LabTech.Interfaces.ITabs.Decommision
        objHost = Nothing
    End Sub
#End Region

#Region "Main UI"
    Public ReadOnly Property Name As String Implements LabTech.Interfaces.ITabs.Name
        Get
            ' mVersion, the Double 1, concatenates as "1", so this yields "Habitat Config v1".
            Return "Habitat Config v" & mVersion & ""
        End Get
    End Property
#End Region

#Region "Config"
    Public Function ConfigInit() As TabPage Implements LabTech.Interfaces.ITabs.ConfigInit
        Try
            Return Nothing
        Catch ex As Exception
            ' Logs the name of the method that threw and the exception message, then returns
            ' Nothing rather than letting the exception reach the host.
            objHost.LogMessage("PluginHabitat v" & mVersion & " commited an error in " & ex.TargetSite.Name & " " & ex.Message)
            Return Nothing
        End Try
    End Function

    Public Sub ConfigClose() Implements LabTech.Interfaces.ITabs.ConfigClose
    End Sub
#End Region

#Region "Client"
    Public Function ClientInit(ID As Integer) As TabPage Implements LabTech.Interfaces.ITabs.ClientInit
        Try
            Dim tp As New TabPage("Habitat Printer Status")
            ' The user control is given both the client ID and the host reference, so it works
            ' against the same client and host as this tab.
            Dim clientPrinterStatus As New PrinterStatus_Client_uc(ID, objHost)
            tp.Controls.Add(clientPrinterStatus)
            ' Fill docking makes the control grow and shrink with the page.
            clientPrinterStatus.Dock = DockStyle.Fill
            clientPrinterStatus.BringToFront()
            clientPrinterStatus.Text = "Habitat Printer Status"
            ' The icon is kept in Tag because the page has no TabControl yet, and OnTabLoad reads
            ' it from there.
            tp.Tag = My.Resources.Habitat_house_trans
            ' ParentChanged is the first point at which the page's TabControl is known, so the
            ' icon is applied in that handler rather than here.
            AddHandler tp.ParentChanged, AddressOf OnTabLoad

            Return tp
        Catch ex As Exception
            objHost.LogMessage("PluginHabitat v" & mVersion & " commited an error in " & ex.TargetSite.Name & " " & ex.Message)
            Return Nothing
        End Try
    End Function

    Public Sub ClientClose(ID As Integer) Implements LabTech.Interfaces.ITabs.ClientClose
    End Sub
#End Region

#Region "Location"
    Public Function LocationInit(ID As Integer) As TabPage Implements LabTech.Interfaces.ITabs.LocationInit
        Try
            Return Nothing
        Catch ex As Exception
            objHost.LogMessage("PluginHabitat v" & mVersion & " commited an error in " & ex.TargetSite.Name & " " & ex.Message)
            Return Nothing
        End Try
    End Function

    Public Sub LocationClose(ID As Integer) Implements LabTech.Interfaces.ITabs.LocationClose
    End Sub
#End Region

#Region "Computer"
    Public Function ComputerInit(ID As Integer) As TabPage Implements LabTech.Interfaces.ITabs.ComputerInit
        Try
            Return Nothing
        Catch ex As Exception
            objHost.LogMessage("PluginHabitat v" & mVersion & " commited an error in " & ex.TargetSite.Name & " " & ex.Message)
            Return Nothing
        End Try
    End Function

    Public Sub ComputerClose(ID As Integer) Implements LabTech.Interfaces.ITabs.ComputerClose
    End Sub
#End Region

#Region "Device"
    Public Function DeviceInit(ID As Integer) As TabPage Implements LabTech.Interfaces.ITabs.DeviceInit
        Return Nothing
    End Function

    Public Sub DeviceClose(ID As Integer) Implements LabTech.Interfaces.ITabs.DeviceClose
    End Sub
#End Region

#Region "Group"
    Public Function GroupInit(ID As Integer) As TabPage Implements LabTech.Interfaces.ITabs.GroupInit
        Return Nothing
    End Function

    Public Sub GroupClose(ID As Integer) Implements LabTech.Interfaces.ITabs.GroupClose
    End Sub
#End Region

#Region "Ticket"
    Public Function TicketInit(ID As Integer) As TabPage Implements LabTech.Interfaces.ITabs.TicketInit
        Return Nothing
    End Function

    Public Sub TicketClose(ID As Integer) Implements LabTech.Interfaces.ITabs.TicketClose
    End Sub
#End Region

#Region "Search"
    Public Function SearchInit() As TabPage Implements LabTech.Interfaces.ITabs.SearchInit
        Return Nothing
    End Function

    Public Sub SearchClose() Implements LabTech.Interfaces.ITabs.SearchClose
    End Sub
#End Region

#Region "Alerts"
    Public Function AlertsInit() As TabPage Implements LabTech.Interfaces.ITabs.AlertsInit
        Return Nothing
    End Function

    Public Sub AlertsClose() Implements LabTech.Interfaces.ITabs.AlertsClose
    End Sub
#End Region

#Region "Monitors"

    Public Function MonitorsInit() As TabPage Implements LabTech.Interfaces.ITabs.MonitorsInit
        Return Nothing
    End Function

    Public Sub MonitorsClose() Implements LabTech.Interfaces.ITabs.MonitorsClose
    End Sub
#End Region
#End Region
    ''' <summary>
    ''' Runs each time the page's parent changes. Every exception is swallowed, so a parent that is
    ''' Nothing or is not a TabControl just leaves the tab without an icon.
    ''' </summary>
    Private Sub OnTabLoad(sender As Object, e As EventArgs)
        Try
            Dim tpTab As TabPage = DirectCast(sender, TabPage)
            ' A page with no Tag has no icon to add, so there is nothing to do.
            If tpTab.Tag Is Nothing Then Exit Sub
            Dim tcControl As TabControl = DirectCast(tpTab.Parent, TabControl)

            'Check if we have an image
            Dim boolImage As Boolean = False
            ' A Boolean Tag only sets the local flag and leaves the image list untouched.
            If TypeOf tpTab.Tag Is Boolean Then
                boolImage = CBool(tpTab.Tag)
            ElseIf TypeOf tpTab.Tag Is Image OrElse TypeOf tpTab.Tag Is Bitmap Then
                ' The TabControl may have no image list yet, so one is created on first use; every
                ' page in that control then indexes into it.
                If tcControl.ImageList Is Nothing Then tcControl.ImageList = New ImageList()
                tcControl.ImageList.Images.Add(DirectCast(tpTab.Tag, Image))
                ' The new image is always the last entry, so its index is Count - 1: with two
                ' images already present, the added one lands at index 2.
                tpTab.ImageIndex = tcControl.ImageList.Images.Count - 1
            End If

        Catch ex As Exception
        End Try
    End Sub
End Class
