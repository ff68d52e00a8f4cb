' Adds one Habitat item to the host's View menu and keeps at most one Habitat window open at a
' time. Initialize stores the host that each new window is built with. A click on the item either
' creates the window or brings the open one to the front, and Decommision closes the window and
' drops the host.
Imports LabTech.Interfaces
Imports System.Windows.Forms

Public Class clsMenus
    Implements IMenu
    Private objHost As IControlCenter
    Private F As System.Windows.Forms.Form

    Public Function CreateMainMenu() As System.Windows.Forms.MenuItem() Implements LabTech.Interfaces.IMenu.CreateMainMenu

        Return Nothing
    End Function
    Public Function CreateToolsMenu() As System.Windows.Forms.MenuItem() Implements LabTech.Interfaces.IMenu.CreateToolsMenu
        Return Nothing
    End Function

    Public Sub ShowHabitatForm(sender As Object, e As EventArgs)

        ' A form shown with Show is disposed when the user closes it, so the IsDisposed check
        ' catches a window that was already shut and builds a new one.
        If F Is Nothing OrElse F.IsDisposed Then

            F = New HabitatControl(objHost)
            F.Text = "Habitat"
            F.Show()
        Else
            F.BringToFront()
        End If

    End Sub
    Public Function CreateViewMenu() As System.Windows.Forms.MenuItem() Implements LabTech.Interfaces.IMenu.CreateViewMenu
        ' The array's upper bound is 0, so it has exactly one element, the Habitat item.
        Dim mi(0) As System.Windows.Forms.MenuItem
        Dim H As New MenuItem("Habitat", AddressOf Me.ShowHabitatForm)

        mi(0) = H
        Return mi
    End Function

    Public Sub Decommision() Implements LabTech.Interfaces.IMenu.Decommision
        If F IsNot Nothing AndAlso Not F.IsDisposed Then
            F.Close()
            F.Dispose()
        End If
        objHost = Nothing
    End Sub

    Public Sub Initialize(Host As LabTech.Interfaces.IControlCenter) Implements LabTech.Interfaces.IMenu.Initialize
        objHost = Host
    End Sub

    Public ReadOnly Property Name() As String Implements LabTech.Interfaces.IMenu.Name
        Get
            ' mVersion, a Double, converts to "1" when joined with &, so the name reads "Habitat Menu
            ' v1".
            Return "Habitat Menu v" & mVersion
        End Get
    End Property

End Class
