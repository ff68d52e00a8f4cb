' Declares the controls of a Windows Forms window: a tab control with tab pages, panels, picture
' boxes, labels, charts and a tooltip. Each control is held in a WithEvents field, so event
' handlers can attach to it through Handles clauses. The class also holds state at class level:
' two control center interface references, two general settings and a group of license fields.
' Each of these starts at its type's default until it is assigned. Dispose releases the designer's
' component container and then the form itself.
Imports LabTech.Interfaces
Imports System.Data.SqlClient
Imports System.ComponentModel
Imports System.Net.NetworkInformation
Imports System.Management.Automation
Imports System.Security.Cryptography.X509Certificates
Imports System.Net.Security
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Math
Imports System.Data.Sql
Imports System.Diagnostics.Process
Imports System.Timers
Imports Habitat.SharedObjects
Imports Google.Apis
Imports Google.Apis.Drive.v3
Imports Google.Apis.Drive.v3.Data
Imports Google.Apis.Auth.OAuth2
Imports Google.Apis.Services

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class HabitatControl
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Friend makes these fields reachable anywhere in the assembly. Because they are WithEvents,
    ''' assigning a new control to a field moves any Handles-bound handlers to the new instance, and
    ''' assigning Nothing detaches them.
    ''' </summary>
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents HabitatTabGroup As System.Windows.Forms.TabControl
    Friend WithEvents AboutTab As System.Windows.Forms.TabPage
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents tbox_About1 As System.Windows.Forms.RichTextBox
    Friend WithEvents PluginsTab As System.Windows.Forms.TabPage
    Friend WithEvents Panel_Plugins As System.Windows.Forms.Panel
    Friend WithEvents pbox_SQLAnalizerPlugin As System.Windows.Forms.PictureBox
    Friend WithEvents pbox_StalledAgentsPlugin As System.Windows.Forms.PictureBox
    Friend WithEvents pbox_AnnounceMaintenancePlugin As System.Windows.Forms.PictureBox
    Friend WithEvents pbox_WindowsUpgrades As System.Windows.Forms.PictureBox
    Friend WithEvents lbl_LicenseExpired As System.Windows.Forms.Label
    Friend WithEvents pbox_Databasemaintenance As System.Windows.Forms.PictureBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents pbox_Help As System.Windows.Forms.PictureBox
    Friend WithEvents lbl_Help As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents pbox_LicenseDialog As System.Windows.Forms.PictureBox
    Friend WithEvents lbl_Version As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents lbl_LicenseDate As System.Windows.Forms.Label
    Friend WithEvents pbox_ServerPluginLogs As System.Windows.Forms.PictureBox
    Friend WithEvents pbox_PrinterStatusPlugin As System.Windows.Forms.PictureBox
    Friend WithEvents pbox_LUMPlugin As System.Windows.Forms.PictureBox
    Friend WithEvents pbox_GoogleDrivePlugin As System.Windows.Forms.PictureBox
    Friend WithEvents DashboardTab As System.Windows.Forms.TabPage
    Friend WithEvents Chart5 As System.Windows.Forms.DataVisualization.Charting.Chart
    Friend WithEvents Chart4 As System.Windows.Forms.DataVisualization.Charting.Chart
    Friend WithEvents Chart3 As System.Windows.Forms.DataVisualization.Charting.Chart
    Friend WithEvents Chart2 As System.Windows.Forms.DataVisualization.Charting.Chart
    Friend WithEvents Chart1 As System.Windows.Forms.DataVisualization.Charting.Chart
    Friend WithEvents Chart6 As System.Windows.Forms.DataVisualization.Charting.Chart
    Friend WithEvents Chart7 As System.Windows.Forms.DataVisualization.Charting.Chart
    Friend WithEvents Chart8 As System.Windows.Forms.DataVisualization.Charting.Chart
    Friend WithEvents Chart9 As System.Windows.Forms.DataVisualization.Charting.Chart
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents lbl_NewAgentsThisMonth As System.Windows.Forms.Label
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents lbl_TicketsUpdatedToday As System.Windows.Forms.Label
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents lbl_TicketsClosedToday As System.Windows.Forms.Label
    Friend WithEvents Panel6 As System.Windows.Forms.Panel
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents lbl_OpenTicketsToday As System.Windows.Forms.Label
    Friend WithEvents Chart10 As System.Windows.Forms.DataVisualization.Charting.Chart
    Friend WithEvents Chart11 As System.Windows.Forms.DataVisualization.Charting.Chart
    Friend WithEvents pbox_RefreshDashboard As System.Windows.Forms.PictureBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents pbox_POSHPlugin As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox4 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox5 As System.Windows.Forms.PictureBox
    Friend WithEvents lbl_NoPermission As System.Windows.Forms.Label
    Friend WithEvents PictureBox6 As System.Windows.Forms.PictureBox
    Friend WithEvents pbox_Automatedservices As System.Windows.Forms.PictureBox
    Friend WithEvents pbox_AgentStatusHistory As System.Windows.Forms.PictureBox
    Friend WithEvents pbox_PatchMaticLibrary As System.Windows.Forms.PictureBox
    Friend WithEvents OSTypeTab As System.Windows.Forms.TabPage
    Friend WithEvents Chart_OS10Type As System.Windows.Forms.DataVisualization.Charting.Chart
    Friend WithEvents Chart_WindowsServerOS As System.Windows.Forms.DataVisualization.Charting.Chart
    Friend WithEvents Panel_Win7Agents As System.Windows.Forms.Panel
    Friend WithEvents lbl_WIn7AgentsCount As System.Windows.Forms.Label
    Friend WithEvents lbl_Windows7txtAgents As System.Windows.Forms.Label
    Friend WithEvents lbl_Windows7txt As System.Windows.Forms.Label
    Friend WithEvents Panel_Win8_Agents As System.Windows.Forms.Panel
    Friend WithEvents lbl_Windows8txtAgents As System.Windows.Forms.Label
    Friend WithEvents lbl_Windows8txt As System.Windows.Forms.Label
    Friend WithEvents lbl_Windows8AgentsCount As System.Windows.Forms.Label
    Friend WithEvents Panel_Linux As System.Windows.Forms.Panel
    Friend WithEvents lbl_LinuxAgent As System.Windows.Forms.Label
    Friend WithEvents lbl_Linux As System.Windows.Forms.Label
    Friend WithEvents lbl_LinuxAgentsCount As System.Windows.Forms.Label
    Friend WithEvents Panel_Mac As System.Windows.Forms.Panel
    Friend WithEvents lbl_MacAgents As System.Windows.Forms.Label
    Friend WithEvents lbl_Mac As System.Windows.Forms.Label
    Friend WithEvents lbl_MacOSXAgentsCount As System.Windows.Forms.Label

    ''' <summary>
    ''' At class level, Dim makes these fields Private. Both hold Nothing until they are assigned,
    ''' so a member that reads them earlier gets a null reference.
    ''' </summary>
    Dim myICC As IControlCenter
    Dim myICC2 As IControlCenter2


    'general variables
    Dim onoff As Integer
    ''' <summary>
    ''' Interval is a String, not a number, so any numeric use needs a conversion, and that
    ''' conversion can fail on non-numeric text. The onoff field above starts at 0.
    ''' </summary>
    Dim Interval As String
#Region "License Variables"
    'License management
    Dim LicenseCount As Integer
    ''' <summary>
    ''' These counters, like LicenseCount, start at 0 and are separate fields. No relation between
    ''' them is computed here, so whatever sets one must keep the others consistent.
    ''' </summary>
    Dim LicenseUsed As Integer
    Dim LicenseFree As Integer
    ''' <summary>
    ''' LicenseDate is stored as text, so it must be parsed before it can be compared with a date.
    ''' </summary>
    Dim LicenseDate As String
    ''' <summary>
    ''' IsLicensed is an Integer flag rather than a Boolean and starts at 0. WeAreExpired starts as
    ''' False.
    ''' </summary>
    Dim IsLicensed As Integer
    Dim WeAreExpired As Boolean 'flag variable
    ''' <summary>
    ''' With no As clause, SquidLicense is typed Object under Option Strict Off. It starts as
    ''' Nothing and its members are resolved by late binding at run time.
    ''' </summary>
    Dim SquidLicense
    ''' <summary>
    ''' These identifiers are Strings that hold Nothing until assigned.
    ''' </summary>
    Dim SuperAdminID As String
    Dim HabitatID As String
#End Region

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Try/Finally makes sure the base form is disposed even if disposing the component
        ' container throws.
        Try
            ' disposing is True on an explicit Dispose call and False when the finalizer calls
            ' this method, where other managed objects must not be touched. The components field
            ' stays Nothing when no container-owned components were created, so it is checked
            ' before use.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' The base call comes last, so the form releases its window handle and child controls
            ' only after the container's components have been disposed.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
