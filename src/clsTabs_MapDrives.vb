Imports System.Windows.Forms
Imports System.Drawing
Imports LabTech.Interfaces
''' <summary>
''' Tab provider for the host. Initialize supplies the host interface. ConfigInit and ClientInit are
''' the only Init methods that return pages, and every other Init method returns Nothing.
''' </summary>
Public Class clsTabs_MapDrives
    Implements ITabs
    ''' <summary>
    ''' Set by Initialize and cleared by Decommision, so the Init methods and their error logging
    ''' depend on being called between those two.
    ''' </summary>
    Private objHost As IControlCenter
    Public Sub Initialize(Host As IControlCenter) Implements ITabs.Initialize
        objHost = Host
    End Sub

    Public Sub Decommision() Implements ITabs.Decommision
        objHost = Nothing
    End Sub

    Public ReadOnly Property Name As String Implements ITabs.Name
        Get
            Return "Habitat Config v" & mVersion
        End Get
    End Property


    Public Function ConfigInit() As TabPage Implements ITabs.ConfigInit
        Try
            Dim ConfigTab As New TabPage("Habitat")
            ' ID 0 is passed because the config tab belongs to no single client.
            Dim UserControlTab_uc As New UserControlTab(0, objHost)
            ConfigTab.Controls.Add(UserControlTab_uc)
            UserControlTab_uc.Dock = DockStyle.Fill
            ' The icon travels in Tag until OnTabLoad can reach the parent TabControl.
            ConfigTab.Tag = My.Resources.Habitat_house_trans
            ' The handler is attached before returning, so it runs once the host places the page
            ' in a TabControl.
            AddHandler ConfigTab.ParentChanged, AddressOf OnTabLoad
            Return ConfigTab

        Catch ex As Exception
            ' Logs the name of the failing method and its message, then returns Nothing instead of
            ' a page.
            objHost.LogMessage("PluginHabitat v" & mVersion & " commited an error in " & ex.TargetSite.Name & " " & ex.Message)
            Return Nothing
        End Try
    End Function

    Public Sub ConfigClose() Implements ITabs.ConfigClose

    End Sub

    Public Function ClientInit(ID As Integer) As TabPage Implements ITabs.ClientInit
        Try
            Dim ClientTab As New TabPage("Habitat Map Drive Viewer")
            ' The client view receives this client's ID together with the host, so it can query on
            ' its own.
            Dim MapDriveClientView_uc As New MapDriveClientView(ID, objHost)
            ClientTab.Controls.Add(MapDriveClientView_uc)

            MapDriveClientView_uc.Dock = DockStyle.Fill
            ' Brings the view to the front of the tab page's z-order so it is the control shown in
            ' the page.
            MapDriveClientView_uc.BringToFront()
            MapDriveClientView_uc.Text = "Habitat Map Drives Viewer"
            ClientTab.Tag = My.Resources.Habitat_house_trans


            ' Uses the same icon hookup as the config tab.
            AddHandler ClientTab.ParentChanged, AddressOf OnTabLoad
            Return ClientTab

        Catch ex As Exception
            objHost.LogMessage("PluginHabitat v" & mVersion & " commited an error in " & ex.TargetSite.Name & " " & ex.Message)
            Return Nothing
        End Try
    End Function

    Public Sub ClientClose(ID As Integer) Implements ITabs.ClientClose
    End Sub

    Public Function LocationInit(ID As Integer) As TabPage Implements ITabs.LocationInit
        Try
            Return Nothing

        Catch ex As Exception
            objHost.LogMessage("PluginHabitat v" & mVersion & " commited an error in " & ex.TargetSite.Name & " " & ex.Message)
            Return Nothing
        End Try
    End Function

    Public Sub LocationClose(ID As Integer) Implements ITabs.LocationClose
    End Sub

    Public Function ComputerInit(ID As Integer) As TabPage Implements ITabs.ComputerInit
        Try

            Return Nothing

        Catch ex As Exception
            objHost.LogMessage("PluginHabitat v" & mVersion & " commited an error in " & ex.TargetSite.Name & " " & ex.Message)
            Return Nothing
        End Try
    End Function

    Public Sub ComputerClose(ID As Integer) Implements ITabs.ComputerClose
    End Sub

    Public Function DeviceInit(ID As Integer) As TabPage Implements ITabs.DeviceInit
        Return Nothing
    End Function

    Public Sub DeviceClose(ID As Integer) Implements ITabs.DeviceClose
    End Sub

    Public Function GroupInit(ID As Integer) As TabPage Implements ITabs.GroupInit
        Return Nothing
    End Function

    Public Sub GroupClose(ID As Integer) Implements ITabs.GroupClose
    End Sub

    Public Function TicketInit(ID As Integer) As TabPage Implements ITabs.TicketInit
        Return Nothing
    End Function

    Public Sub TicketClose(ID As Integer) Implements ITabs.TicketClose
    End Sub

    Public Function SearchInit() As TabPage Implements ITabs.SearchInit
        Return Nothing
    End Function

    Public Sub SearchClose() Implements ITabs.SearchClose
    End Sub

    Public Function AlertsInit() As TabPage Implements ITabs.AlertsInit
        Return Nothing
    End Function

    Public Sub AlertsClose() Implements ITabs.AlertsClose
    End Sub

    Public Function MonitorsInit() As TabPage Implements ITabs.MonitorsInit
        Return Nothing
    End Function

    Public Sub MonitorsClose() Implements ITabs.MonitorsClose

    End Sub

    ''' <summary>
    ''' Runs on every parent change, including removal, when Parent is Nothing; the resulting
    ''' NullReferenceException is caught silently.
    ''' </summary>
    Private Sub OnTabLoad(sender As Object, e As EventArgs)
        Try
            Dim tp As TabPage = DirectCast(sender, TabPage)
            If tp.Tag Is Nothing Then Return

            Dim tc As TabControl
            ' DirectCast throws InvalidCastException if the parent is not a TabControl; the catch
            ' below absorbs it.
            tc = DirectCast(tp.Parent, TabControl)

            Dim lg As Boolean = False
            If TypeOf tp.Tag Is Boolean Then
                lg = CBool(tp.Tag)
            ElseIf TypeOf tp.Tag Is Image OrElse TypeOf tp.Tag Is Bitmap Then
                ' The ImageList is created lazily, so all Habitat pages in one TabControl share a
                ' single list.
                If tc.ImageList Is Nothing Then tc.ImageList = New ImageList
                tc.ImageList.Images.Add(DirectCast(tp.Tag, Image))
                ' Each image is appended at the end, so its index is Count - 1: the third icon
                ' added gets index 2. Each parent change appends another copy.
                tp.ImageIndex = tc.ImageList.Images.Count - 1
            End If
        Catch ex As Exception

        End Try
    End Sub

End Class
