''' <summary>
''' Built by clsTabs_NETScanAgentConsole.ComputerInit, which shows no tab: a plain control that constructs.
''' </summary>
Public Class NETScanAgentConsole
    Public Sub New(ByVal ID As Integer, ByVal objClient As LabTech.Interfaces.IControlCenter)
        ' This call is required by the designer.
        InitializeComponent()
    End Sub
End Class
