Imports LabTech.Interfaces


Partial Public Class HabitatOperator___SafetyScans
    Implements LabTech.Interfaces.ISync
    ''' <summary>
    ''' Initialize must run before Syncronize, because Syncronize calls through myICC.
    ''' </summary>
    Public Sub Initialize(ByVal Host As LabTech.Interfaces.IControlCenter) Implements LabTech.Interfaces.ISync.Initialize
        myICC = Host
        SquidLicense = New SquidLicense(Host)
    End Sub

    Public Sub Decommision() Implements LabTech.Interfaces.ISync.Decommision
        myICC = Nothing
    End Sub
    Public ReadOnly Property Name As String Implements LabTech.Interfaces.ISync.Name
        Get
            Return g_Name & "_ISync"
        End Get
    End Property

    Public Sub Syncronize() Implements LabTech.Interfaces.ISync.Syncronize
        Try
            ' The cycle runs only while the automation row named 'Microsoft Safety Scanner' is
            ' enabled. A count of zero logs that the service is disabled and skips this pass.
            If CInt(myICC.GetSQL(String.Format("SELECT count(*) FROM plugin_lantero_habitat_automation WHERE `Name` = 'Microsoft Safety Scanner' and `Enabled` = 1"))) = 0 Then
                myICC.LogMessage("Habitat Operations (MS Safety Scanner) Service Disabled. ")
                Exit Sub
            End If
            ' Any exception from the check or the cycle is logged by its message and swallowed, so
            ' the host's sync call never sees it.
            runCycle()
        Catch ex As Exception
            myICC.LogMessage(String.Format("Habitat Safety Scan crashed - {0}", ex.Message))
        End Try
    End Sub
    Private myICC As IControlCenter
    Private g_Name As String = "Habitat Operator Safety Scan"
    Private mComputerID As Integer
    Private OnOff As Integer = 0
    Private SquidLicense
    Private LicenseCount As Integer = 0
    Private LicenseUsed As Integer = 0
    Private LicenseFree As Integer = 0
    Private LicenseDate As String = ""
    Private IsLicensed As Integer = 0
    Private WeAreExpired As Boolean = False
End Class
