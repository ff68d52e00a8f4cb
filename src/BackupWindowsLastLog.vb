' Shows the most recent backup agent log for one computer when the form loads. loadLog runs three
' separate GetSQL queries on the lastlog table for that computer's row, fetching the log text,
' file name and last update time. It puts them in a text box and two labels, or placeholder text
' when no log comes back.
Imports LabTech.Interfaces

Public Class BackupWindowsLastLog
    Private ID As Integer
    Private mComputerID As Integer
    Private mClientID As Integer
    Private myICC As IControlCenter
    Public Sub New(objClient As IControlCenter, ID As Integer)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        myICC = objClient
        ' The constructor's ID argument becomes the computer key used in every lastlog query.
        mComputerID = ID
    End Sub 'New

    Private Sub BackupWindowsLastLog_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        loadLog()
    End Sub
    Private Sub loadLog()
        Try
            ''Code to load log data from Mysql
            Dim lLogFile As String = myICC.GetSQL(String.Format("SELECT LogFile FROM plugin_lantero_habitat_backup_windows_agent_lastlog WHERE ComputerID = '{0}' LIMIT 1", mComputerID))

            Dim lLogFileName As String = myICC.GetSQL(String.Format("SELECT LogFileName FROM plugin_lantero_habitat_backup_windows_agent_lastlog WHERE ComputerID = '{0}' LIMIT 1", mComputerID))
            Dim lLastUpdate As String = myICC.GetSQL(String.Format("SELECT LastUpdate FROM plugin_lantero_habitat_backup_windows_agent_lastlog WHERE ComputerID = '{0}' LIMIT 1", mComputerID))
            ' An empty result and "-9999" both count as no log, so the Else branch fills all three
            ' controls with placeholders.
            If lLogFile <> "" AndAlso lLogFile <> "-9999" Then
                tbox_Log.Text = lLogFile
                lbl_LastUpdate.Text = lLastUpdate
                lbl_LogFile.Text = lLogFileName
            Else
                tbox_Log.Text = "No Log Data Available."
                lbl_LastUpdate.Text = "None"
                lbl_LogFile.Text = "None"
            End If
        Catch ex As Exception
            ' Only the text box shows the error; both labels keep whatever text they already had.
            tbox_Log.Text = "The log could not be loaded: " & ex.Message
        End Try
    End Sub
End Class
