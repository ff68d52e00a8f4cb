Imports LabTech.Interfaces

''' <summary>
''' Tab provider that adds an AD Passwords Expired page only for clients; all other levels return
''' Nothing.
''' </summary>
Public Class clsTabs_ADPasswordExpired : Implements ITabs

    ''' <summary>
    ''' Held from Initialize until Decommision sets it to Nothing. It is handed to the client view
    ''' and used to log errors.
    ''' </summary>
    Private objHost As IControlCenter

    Public Sub Initialize(ByVal Host As LabTech.Interfaces.IControlCenter) Implements LabTech.Interfaces.ITabs.Initialize
        objHost = Host
    End Sub

    Public Sub Decommision() Implements LabTech.Interfaces.ITabs.Decommision
        objHost = Nothing
    End Sub

    Public ReadOnly Property Name() As String Implements LabTech.Interfaces.ITabs.Name
        Get
            ' Built from mVersion alone, so it matches the other two tab classes' names.
            Return "Habitat Config v" & mVersion
        End Get
    End Property

    Public Function ConfigInit() As System.Windows.Forms.TabPage Implements LabTech.Interfaces.ITabs.ConfigInit
        Try
            ' No config-level page; returning Nothing tells the host to show none.
            Return Nothing
        Catch ex As Exception
            objHost.LogMessage("PluginHabitat v" & mVersion & " commited an error in " & ex.TargetSite.Name & " " & ex.Message)
            Return Nothing
        End Try
    End Function

    Public Sub ConfigClose() Implements LabTech.Interfaces.ITabs.ConfigClose
    End Sub

    ''' <summary>
    ''' Each call makes a new page holding an ExpiredPasswordClientView constructed with the client
    ''' ID and the host.
    ''' </summary>
    Public Function ClientInit(ByVal ID As Integer) As System.Windows.Forms.TabPage Implements LabTech.Interfaces.ITabs.ClientInit
        Try
            Dim objTab As New TabPage("Habitat AD Passwords Expired")
            Dim clientconsole As New ExpiredPasswordClientView(ID, objHost)
            objTab.Controls.Add(clientconsole)

            ' Fill lets the view occupy the full page.
            clientconsole.Dock = DockStyle.Fill
            clientconsole.BringToFront()
            clientconsole.Text = "Habitat AD Passwords Expired"
            'Change this value to set a label image.
            objTab.Tag = My.Resources.Habitat_house_trans
            ' Images for tabs are stored in the owning TabControl's ImageList, which does not
            ' exist for this page until it is attached, so the Tag image is applied in OnTabLoad
            ' on ParentChanged.
            AddHandler objTab.ParentChanged, AddressOf OnTabLoad
            Return objTab
        Catch ex As Exception
            ' TargetSite is the method that threw, which may be within the view's constructor, and
            ' the Catch then returns no page.
            objHost.LogMessage("PluginHabitat v" & mVersion & " commited an error in " & ex.TargetSite.Name & " " & ex.Message)
            Return Nothing
        End Try
    End Function

    Public Sub ClientClose(ByVal ID As Integer) Implements LabTech.Interfaces.ITabs.ClientClose
    End Sub

    Public Function LocationInit(ByVal ID As Integer) As System.Windows.Forms.TabPage Implements LabTech.Interfaces.ITabs.LocationInit
        Try
            Return Nothing
        Catch ex As Exception
            objHost.LogMessage("PluginHabitat v" & mVersion & " commited an error in " & ex.TargetSite.Name & " " & ex.Message)
            Return Nothing
        End Try
    End Function

    Public Sub LocationClose(ByVal ID As Integer) Implements LabTech.Interfaces.ITabs.LocationClose
    End Sub

    Public Function ComputerInit(ByVal ID As Integer) As System.Windows.Forms.TabPage Implements LabTech.Interfaces.ITabs.ComputerInit
        Try
            Return Nothing
        Catch ex As Exception
            objHost.LogMessage("PluginHabitat v" & mVersion & " commited an error in " & ex.TargetSite.Name & " " & ex.Message)
            Return Nothing
        End Try
    End Function

    Public Sub ComputerClose(ByVal ID As Integer) Implements LabTech.Interfaces.ITabs.ComputerClose
    End Sub

    Public Function DeviceInit(ByVal ID As Integer) As System.Windows.Forms.TabPage Implements LabTech.Interfaces.ITabs.DeviceInit
        ' The device, group, ticket, search, alerts and monitors levels get no page.
        Return Nothing
    End Function

    Public Sub DeviceClose(ByVal ID As Integer) Implements LabTech.Interfaces.ITabs.DeviceClose
    End Sub

    Public Function GroupInit(ByVal ID As Integer) As System.Windows.Forms.TabPage Implements LabTech.Interfaces.ITabs.GroupInit
        Return Nothing
    End Function

    Public Sub GroupClose(ByVal ID As Integer) Implements LabTech.Interfaces.ITabs.GroupClose
    End Sub

    Public Function TicketInit(ByVal ID As Integer) As System.Windows.Forms.TabPage Implements LabTech.Interfaces.ITabs.TicketInit
        Return Nothing
    End Function

    Public Sub TicketClose(ByVal ID As Integer) Implements LabTech.Interfaces.ITabs.TicketClose
    End Sub

    Public Function SearchInit() As System.Windows.Forms.TabPage Implements LabTech.Interfaces.ITabs.SearchInit
        Return Nothing
    End Function

    Public Sub SearchClose() Implements LabTech.Interfaces.ITabs.SearchClose
    End Sub

    Public Function AlertsInit() As System.Windows.Forms.TabPage Implements LabTech.Interfaces.ITabs.AlertsInit
        Return Nothing
    End Function

    Public Sub AlertsClose() Implements LabTech.Interfaces.ITabs.AlertsClose
    End Sub

    Public Function MonitorsInit() As System.Windows.Forms.TabPage Implements LabTech.Interfaces.ITabs.MonitorsInit
        Return Nothing
    End Function

    Public Sub MonitorsClose() Implements LabTech.Interfaces.ITabs.MonitorsClose
    End Sub


    'Change this method to change the functionality of the tab label image.
    Private Sub OnTabLoad(ByVal sender As Object, ByVal e As EventArgs)
        Try
            ' sender is the page from ClientInit, and its Parent is cast to TabControl.
            Dim LoadedTab As TabPage = sender
            If LoadedTab.Tag Is Nothing Then Exit Sub
            ' On detach Parent is Nothing, so the ImageList access below throws, and the empty
            ' Catch exits without changing anything.
            Dim mParent As TabControl = LoadedTab.Parent
            Dim defaultName As Boolean = False
            'Check to see if the tag is a bool.
            If TypeOf LoadedTab.Tag Is Boolean Then
                defaultName = CBool(LoadedTab.Tag)
                'Check to see if the tag are an image reference.
            ElseIf TypeOf LoadedTab.Tag Is Image OrElse TypeOf LoadedTab.Tag Is Bitmap Then
                ' The ImageList is made on first need and shared by later pages of the same
                ' TabControl.
                If mParent.ImageList Is Nothing Then
                    mParent.ImageList = New ImageList()
                End If
                mParent.ImageList.Images.Add(CType(LoadedTab.Tag, Image))
                ' The appended image sits at Count - 1; for example, with three images before the
                ' Add it gets index 3. Repeated ParentChanged events with an image tag keep
                ' appending copies.
                LoadedTab.ImageIndex = mParent.ImageList.Images.Count - 1
            End If
        Catch ex As Exception
        End Try
    End Sub

End Class
