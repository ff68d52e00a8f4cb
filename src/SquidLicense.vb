''' <summary>
''' Built with the host by the plugin's services and views; it holds the host and grants or refuses nothing.
''' </summary>
Public Class SquidLicense
    Private myICC As IControlCenter

    Public Sub New(Host As IControlCenter)
        myICC = Host
    End Sub
End Class
