''' <summary>
''' Dialog that stores the control center it is given and closes with OK on save or Cancel on
''' cancel, so the caller reads the outcome.
''' </summary>
Public Class SchedulerCalender
    Dim PID As Integer = 0

    Dim MyICC As LabTech.Interfaces.IControlCenter
    Public Sub New(ByVal objClient As LabTech.Interfaces.IControlCenter)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        MyICC = objClient
    End Sub


    Private Sub SchedulerCalender_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load

    End Sub


    Private Sub btn_Cancel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btn_Cancel.Click
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub
    Private Sub btn_Save_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btn_Save.Click
        ' The result is set before Close so that a modal caller sees OK.
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

End Class
