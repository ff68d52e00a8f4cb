Imports LabTech.Interfaces
Imports Microsoft.Win32
Imports System.Threading
Imports System.Math

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class BackupWindowsClientConsole
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' disposing is False when called from a finalizer, when other managed objects may
            ' already be finalized, so the designer container is released only on an explicit
            ' Dispose; the Nothing check covers the case where no container was created.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Kept in Finally so the base control still releases its window handle even if
            ' disposing the container throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents Computer_Menu_ScheduleBackup As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Computer_Menu_GetStatus As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Computer_Menu_EnableScans As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Column6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents online As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents Column2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column7 As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents Column5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column10 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Computer_Menu_DisableScans As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Computer_Menu_AvailableRestorePoints As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cbox_PushBackup As System.Windows.Forms.CheckBox
    Friend WithEvents Panel_Terminal As System.Windows.Forms.Panel
    Friend WithEvents Panel_Buttons As System.Windows.Forms.Panel
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewImageColumn1 As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewImageColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column9 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column8 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Computer_Menu_LastLog As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Computer_Menu_RefreshData As System.Windows.Forms.ToolStripMenuItem

    ' license counts variables
    ''' <summary>
    ''' Typed as Object, so member calls on it are late-bound and only fail at run time if the
    ''' member is missing.
    ''' </summary>
    Dim SquidLicense As Object
    ' add interface for communication
    Dim myICC As IControlCenter
    ''' <summary>
    ''' Stays Nothing until assigned, just like myICC, so calls through either interface before
    ''' assignment throw.
    ''' </summary>
    Dim myICC2 As IControlCenter2
    ' habitats variables
    ' backup percentage
    ' recordcounts
    ''' <summary>
    ''' Stays Nothing until events are loaded, so any use before the first load must check for
    ''' Nothing.
    ''' </summary>
    Dim ds_Events As DataSet
    ' make the thread global so we can kill it
    Dim ScanThread As System.Threading.Thread
    ' make the timer global so anyone can see it
    Dim timercount As Integer
    ' declare the services override globally
    ' declare the pushbackup value back to the console
End Class
