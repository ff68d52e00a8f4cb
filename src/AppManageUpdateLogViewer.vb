' Loads the update-log message for one agent and application into a text box when the form opens.
Imports LabTech.Interfaces


Public Class AppManageUpdateLogViewer

    Private AppName As String
    Private mComputerID As Integer
    Private myICC As IControlCenter
    Private MyMessage As String = ""

    Sub New(ByVal objClient As IControlCenter, ByVal ID As String, ByVal App As String)
        InitializeComponent()
        myICC = objClient
        AppName = App
        mComputerID = CInt(ID)
    End Sub

    Private Sub AppManageUpdateLogViewer_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' Backslashes and single quotes in the app name are doubled to keep it inside its quoted
        ' literal; a null name becomes empty.
        MyMessage = Convert.ToString(myICC.GetSQL(String.Format("SELECT Message FROM plugin_lantero_habitat_app_manage_update_log WHERE AgentID = '{0}' and AppName = '{1}' ", mComputerID, If(AppName, "").Replace("\", "\\").Replace("'", "''"))))
        ' Empty or -9999 results show the fallback notice.
        If MyMessage <> "" AndAlso MyMessage <> "-9999" Then
            tbox_Message.Text = MyMessage
        Else
            tbox_Message.Text = "No log data is currently available application updates, verify update was scheduled in your script logs."
        End If

    End Sub

End Class
