''' <summary>
''' A modal dialog that saves the typed license key as the 'Validity' value in a plugin properties
''' table through the control center's SQL call, then closes with OK, or closes with Cancel when
''' dismissed.
''' </summary>
Public Class LicenseDialogForm
    Private MyICC As LabTech.Interfaces.IControlCenter

    Public Sub New(ByVal objClient As LabTech.Interfaces.IControlCenter)
        InitializeComponent()
        MyICC = objClient
    End Sub


    ''' <summary>
    ''' LoadEvent
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub MainMenuForm_Load(sender As Object, e As EventArgs) Handles Me.Load

    End Sub

    Private Sub pbox_Cancel_Click(sender As Object, e As EventArgs) Handles btn_Cancel.Click
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub pbox_Save_Click(sender As Object, e As EventArgs) Handles btn_Save.Click
        ' Doubling backslashes and single quotes keeps the key inside the SQL string literal, so
        ' a\b'c becomes a\\b''c.
        Dim licenseKey As String = tbox_LicenseKey.Text.Replace("\", "\\").Replace("'", "''")
        MyICC.SetSQL("REPLACE INTO `plugin_lantero_habitat_properties` (`Name`,`Value`) Values ('Validity','" & licenseKey & "')")
        ' The result is set before closing, so the caller's ShowDialog returns OK.
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

End Class
