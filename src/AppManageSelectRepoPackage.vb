' Lists the active application entries from the plugin's association table for one computer.
' Picking one and pressing Execute inserts a scheduledscripts row that runs the named service
' script on that computer, with install-from-cache parameters. The control center and computer ID
' from the constructor serve both steps.
Imports System.Threading

Public Class AppManageSelectRepoPackage
#Region " Class Members "
    Private ComputerID As Integer
    Private myICC As LabTech.Interfaces.IControlCenter
#End Region

#Region " Constructors "
    Public Sub New(ByVal Obj_Client As LabTech.Interfaces.IControlCenter,
                   ByVal ID As Integer)
        ' This call is required by the designer.
        InitializeComponent()

        myICC = Obj_Client
        ComputerID = ID
    End Sub
#End Region

#Region " Form Events "
    ''' <summary>
    ''' This runs on hiding as well as showing, so the agent name and list are queried again on each
    ''' visibility change.
    ''' </summary>
    Private Sub Form_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged
        lbl_Agent.Text = myICC.GetComputer(ComputerID).Name
        LoadApps()
    End Sub

    Private Sub LoadApps()
        Try
            Dim qsFiltered = myICC.GetDataSet("SELECT ID,RepoName FROM plugin_lantero_habitat_app_manage_assoc WHERE `Active` = '1';")

            lbox_Applications.DisplayMember = "RepoName"
            lbox_Applications.ValueMember = "ID"
            lbox_Applications.DataSource = qsFiltered.Tables(0)

        Catch ex As Exception
            MessageBox.Show("Habitat Applications Manager failed to load the packages with -> " & ex.Message)
        End Try
    End Sub

    Private Sub btn_Execute_Click(sender As Object, e As EventArgs) Handles btn_Execute.Click
        Try
            lbl_Message.Visible = True
            ' Refresh paints the label now, because the UI thread stays busy until the handler
            ' ends.
            lbl_Message.Refresh()
            ' ValueMember is "ID", so this and the next line read the same column. Row ID 7 gives
            ' 'MYCMD=INSTALLFROMCACHE|PACKAGE=7|APPID=7|'. With no selection, the next line throws
            ' and the catch reports it.
            Dim QS_param As Integer = CInt(lbox_Applications.SelectedValue)
            Dim QS_Pack As Integer = CInt(CType(lbox_Applications.SelectedItem, DataRowView)("ID"))
            Dim ScriptPriority As Boolean
            Const QS_Start As String = "CURDATE()"
            Const QS_ScriptName As String = "Habitat Application Manager Service"
            Const QS_ScheduleType As String = "1"
            Dim ASQL As String

            Dim ServiceID As Integer
            ' If the script name is not found, Parse throws, the catch says so, and nothing is
            ' scheduled.
            ServiceID = Integer.Parse(myICC.GetSQL("SELECT ScriptId FROM lt_scripts WHERE ScriptName = '" & QS_ScriptName & "'"))

            ScriptPriority = False
            ' Priority is 8 unless ScriptPriority is set, which gives 10. CURDATE() is inserted
            ' unquoted, so the database evaluates it as the start date.
            ASQL = String.Format("Insert Into scheduledscripts (`ComputerID`,`ScriptID`,`NextRun`,`Interval`,`Repeat`,`Priority`,`Parameters`,`ScheduleType`,`EffectiveStartDate`) Values({0},{1},Now(),0,false,{2},'MYCMD=INSTALLFROMCACHE|PACKAGE={5}|APPID={6}|',{3},{4})", ComputerID, ServiceID, If(ScriptPriority = True, "10", "8"), QS_ScheduleType, QS_Start, QS_Pack, QS_param)
            myICC.SetSQL(ASQL)
            ' Sleep blocks the UI thread, so the message stays on screen for two seconds.
            Thread.Sleep(2000)
            lbl_Message.Visible = False
            lbl_Message.Refresh()
        Catch ex As Exception
            ' The label is hidden here as well, so a failure does not leave it showing.
            lbl_Message.Visible = False
            MessageBox.Show("Habitat Applications Manager did not schedule the install -> " & ex.Message)
        End Try

    End Sub

    Private Sub btn_Cancel_Click(sender As Object, e As EventArgs) Handles btn_Cancel.Click
        Close()
    End Sub
#End Region

End Class
