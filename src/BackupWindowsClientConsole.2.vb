Imports LabTech.Interfaces
Imports System.IO.Path
Imports System.Drawing.Text
Imports Google.Apis.Drive.v3.Data
Imports Google.Apis.Auth.OAuth2
Imports Google.Apis.Services
Imports Google.Apis.Drive.v3
Imports System.Security.Cryptography
Imports Google.Apis.Download
Imports System.ServiceProcess
Imports System.Collections.Concurrent
Imports System.Management.Automation
Imports System.Security.Cryptography.X509Certificates
Imports System.Net.Security



Partial Public Class BackupWindowsClientConsole
    Inherits System.Windows.Forms.UserControl

    Private IsLicensed As Integer = 0
    ''' <summary>
    ''' Takes the client ID and the console object. Every later refresh depends on these fields, so
    ''' they are set here, right after the designer controls are built.
    ''' </summary>
    Public Sub New(ID As Integer, objClient As IControlCenter)

        ' This call is required by the designer.
        InitializeComponent()
        myICC = objClient
        ' The same client object is stored twice. It must also implement IControlCenter2, or this
        ' implicit conversion throws an InvalidCastException and the constructor fails.
        myICC2 = objClient
        ClientID = ID
        SquidLicense = New SquidLicense(objClient)
    End Sub
    Private WeAreExpired As Boolean = False
    ''' <summary>
    ''' Captured once, when the control is created. It does not advance while the panel stays open.
    ''' </summary>
    Private NowDate As DateTime = DateTime.Now
    Private LicenseCount As Integer = 0
    Private LicenseUsed As Integer = 0
    Private LicenseFree As Integer = 0
    Private LicenseDate As String = ""
    Private HabitatID As String = ""
    Private SuperAdminID As String = ""
    Private Automation As Integer = 0
    Private ClientID As Integer = 0
    Private ComputerID As Integer = 0
    Private BackupPercentage As Integer = 0
    Private RecordStart As Integer = 0
    Private RecordMax As Integer = 500
    Private letsDebug As Integer = 0
    Private ScannerOverride As Integer = 0
    Private ScannerOverrideInterval As String = ""
    Private PushLateBackup As String = ""


    ''' <summary>
    ''' Runs on every tab switch. When no tab is selected, SelectedTab is Nothing and the resulting
    ''' exception is caught, so nothing refreshes. All four status refreshes share one Try, so an
    ''' exception in an earlier refresh skips the ones after it.
    ''' </summary>
    Private Sub TabControl_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabControl1.SelectedIndexChanged
        Try

            If TabControl1.SelectedTab.Name Is "TabPage2" Then
                getBackupPercentage()
                getMWBErrorCounts()
                getVSSErrorCounts()
                getVersionBar()
            ElseIf TabControl1.SelectedTab.Name Is "TabPage4" Then
                ' The history tab refreshes only the history view, not the status figures.
                getHistoryLiner()
            End If

        Catch ex As Exception
        End Try
    End Sub

End Class
