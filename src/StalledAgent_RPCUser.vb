''' <summary>
''' Shows and edits the RPC user account setting, which is kept as a name/value row in
''' plugin_lantero_habitat_properties and read and written through the control center's GetSQL and
''' SetSQL. On load, if no usable row exists, the form stores and shows "Domain Admin". Save writes
''' the text box back and closes the form.
''' </summary>
Public Class StalledAgent_RPCUser
    Private Debug As Integer = 1
    Dim myICC As LabTech.Interfaces.IControlCenter

    Public Sub New(ByVal objClient As LabTech.Interfaces.IControlCenter)
        InitializeComponent()
        myICC = objClient
    End Sub

    ''' <summary>
    ''' Doubles each backslash and each single quote so the text can sit inside a single-quoted SQL
    ''' literal, so O'Brien becomes O''Brien; the &amp; "" turns a null value into an empty string.
    ''' </summary>
    Private Shared Function EscapeSql(ByVal value As String) As String
        Return (value & "").Replace("\", "\\").Replace("'", "''")
    End Function

    Private Sub StalledAgent_RPCUser_Load(sender As Object, e As EventArgs) Handles Me.Load
        Dim execUser As String = myICC.GetSQL(String.Format("SELECT `Value` from plugin_lantero_habitat_properties where `Name` = 'P4ARPCUserAccount'")) & ""
        ' An empty result or "-9999" counts as no stored value, so the default is written to the
        ' table as well as shown.
        If execUser <> "" AndAlso execUser <> "-9999" Then
            tbox_RPCUserAccount.Text = execUser
        Else
            myICC.SetSQL(String.Format("REPLACE INTO plugin_lantero_habitat_properties (`Name`,`Value`) Values ('P4ARPCUserAccount','Domain Admin')"))
            tbox_RPCUserAccount.Text = "Domain Admin"
        End If
    End Sub
    Private Sub btn_Save_Click(sender As Object, e As EventArgs) Handles btn_Save.Click
        Try
            ' Close runs only if SetSQL did not throw, so a failed save leaves the form open with
            ' the typed text still in place.
            myICC.SetSQL(String.Format("REPLACE INTO plugin_lantero_habitat_properties (`Name`,`Value`) Values ('P4ARPCUserAccount','{0}')", EscapeSql(tbox_RPCUserAccount.Text)))
            Me.Close()
        Catch ex As Exception
            MessageBox.Show("Stalled Agents RPC user account was not saved: " & ex.Message)
        End Try
    End Sub

End Class
