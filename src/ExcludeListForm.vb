''' <summary>
''' Editor for one client's printer exclude list, stored as a single text value per ClientID.
''' </summary>
Public Class ExcludeListForm

    ' ######### Variable Definition Area #########
    Private myICC As LabTech.Interfaces.IControlCenter
    Dim ClientID As Integer = 0

    Public Sub New(ByVal objHost As LabTech.Interfaces.IControlCenter, ByVal ID As Integer)
        ' This call is required by the designer.

        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

        myICC = objHost
        ClientID = ID

    End Sub

    Private Sub ExcludeListForm_Load(sender As Object, e As EventArgs) Handles Me.Load

        loadExcludeList()

    End Sub

    Private Sub btn_ExcludeListSave_Click(sender As Object, e As EventArgs) Handles btn_ExcludeListSave.Click

        Dim excludeStr As String = ""

        ' An empty box saves an empty string, which overwrites any list saved before.
        If tbox_ExcludeList.TextLength > 0 Then
            For Each str As String In tbox_ExcludeList.Lines.Where(Function(l) l <> "")
                ' Every line, the last included, ends with Environment.NewLine, so "a" and "b" are
                ' stored as "a", newline, "b", newline; blank lines are left out.
                excludeStr += str + Environment.NewLine
            Next
        End If

        ' Backslashes and single quotes are doubled so the list stays inside the MySQL string
        ' literal. ON DUPLICATE KEY UPDATE keeps one row per client and replaces its list on each
        ' save.
        myICC.SetSQL(String.Format("INSERT INTO plugin_lantero_habitat_printerstatus_clients (ClientID,ExcludeList) Values ({0},'{1}') ON DUPLICATE KEY UPDATE ExcludeList=Values(ExcludeList)", ClientID, excludeStr.Replace("\", "\\").Replace("'", "''")))
        Me.Close()


    End Sub


    Private Sub loadExcludeList()
        ' Get the Exclude List
        Dim str As String = ""

        str = myICC.GetSQL("SELECT ExcludeList FROM plugin_lantero_habitat_printerstatus_clients WHERE  ClientID = " & ClientID)
        ' For an empty result or "-9999", the box keeps its empty designer text.
        If str <> "" And str <> "-9999" Then
            tbox_ExcludeList.Text = str
        End If

    End Sub


End Class
