''' <summary>
''' Edits two settings, an access code and an allowed origin, kept as name/value rows in
''' plugin_lantero_habitat_properties through the control center's GetSQL and SetSQL. On load, each
''' text box is filled only when its stored value is usable; otherwise the box keeps its designer
''' default and nothing is written. Save sends both rows in one SetSQL call and closes the form when
''' that call succeeds.
''' </summary>
Public Class StalledAgent_SetForm
    Private Debug As Integer = 1
    Dim myICC As LabTech.Interfaces.IControlCenter

    Public Sub New(ByVal objClient As LabTech.Interfaces.IControlCenter)
        InitializeComponent()
        myICC = objClient
    End Sub

    ''' <summary>
    ''' Same escaping as in the RPC user form: backslashes and single quotes are doubled, so a\b'c
    ''' becomes a\\b''c, and null becomes an empty string.
    ''' </summary>
    Private Shared Function EscapeSql(ByVal value As String) As String
        Return (value & "").Replace("\", "\\").Replace("'", "''")
    End Function

    Private Sub StalledAgent_SetForm_Load(sender As Object, e As EventArgs) Handles Me.Load
        Dim accessCode As String = myICC.GetSQL(String.Format("SELECT `Value` from plugin_lantero_habitat_properties where `Name` = 'ScreenConnectRMM+AccessCode'")) & ""
        ' An empty result or "-9999" leaves the box unchanged.
        If accessCode <> "" AndAlso accessCode <> "-9999" Then
            tbox_AccessCode.Text = accessCode
        End If

        Dim allowedOrigin As String = myICC.GetSQL(String.Format("SELECT `Value` from plugin_lantero_habitat_properties where `Name` = 'ScreenConnectRMM+AllowedOrigin'")) & ""
        If allowedOrigin <> "" AndAlso allowedOrigin <> "-9999" Then
            tbox_AllowedOrigin.Text = allowedOrigin
        End If
    End Sub
    Private Sub btn_Save_Click(sender As Object, e As EventArgs) Handles btn_Save.Click
        Try
            ' Both REPLACE statements go in one string, separated by a semicolon, and each value
            ' is escaped separately before it is placed in its quoted literal. On an exception the
            ' form stays open and shows the message.
            myICC.SetSQL(String.Format("REPLACE INTO plugin_lantero_habitat_properties (`Name`,`Value`) Values ('ScreenConnectRMM+AccessCode','{0}'); REPLACE INTO plugin_lantero_habitat_properties (`Name`,`Value`) Values ('ScreenConnectRMM+AllowedOrigin','{1}')", EscapeSql(tbox_AccessCode.Text), EscapeSql(tbox_AllowedOrigin.Text)))
            Me.Close()
        Catch ex As Exception
            MessageBox.Show("Stalled Agents access code and origin were not saved: " & ex.Message)
        End Try
    End Sub

    Private Sub Label2_Click(sender As Object, e As EventArgs) Handles Label2.Click

    End Sub
End Class
