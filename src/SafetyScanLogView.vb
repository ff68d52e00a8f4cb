' Loads one computer's safety scan log from the database through the control center into a text
' box when the form loads.
Imports LabTech
Imports LabTech.Interfaces
Public Class SafetyScanLogView

    Private ID As Integer
    Private mComputerID As Integer
    Private mClientID As Integer
    Private myICC As IControlCenter
    Public Sub New(ByVal objClient As IControlCenter, ByVal ID As Integer)

        InitializeComponent()

        myICC = objClient
        ' The Load handler's query selects the log by this computer ID.
        mComputerID = ID

    End Sub

    Private Sub SafetyScanLogView_Load(ByVal sender As Object, e As EventArgs) Handles MyBase.Load

        Try
            Dim qry = String.Format("SELECT ScanLog FROM `plugin_lantero_habitat_safety_scans` WHERE ComputerID ='{0}';", mComputerID)
            tbox_Log.Text = myICC.GetSQL(qry)

        Catch ex As Exception
            ' On any error the text box is not assigned, so it keeps its prior text.
            MessageBox.Show("Log view failed to load log")
        End Try


    End Sub

End Class
