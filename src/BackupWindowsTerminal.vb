Imports LabTech.Interfaces
Imports System.Threading
Imports System.Management.Automation.Runspaces
Imports System.Management.Automation


Public Class BackupWindowsTerminal
    Dim ID, mComputerID, mClientID As Integer
    Dim myICC As IControlCenter
    Dim trd As System.Threading.Thread
    Dim myVolume As String = ""
    Dim HitError As Integer = 0
    Dim mFunction As String = ""

    Public Sub New(ByVal objClient As LabTech.Interfaces.IControlCenter, ByVal ID As Integer, ByVal Client As Integer, ByVal MyFunction As String)
        Me.InitializeComponent()
        myICC = objClient
        mComputerID = ID
        mClientID = Client
        mFunction = MyFunction
    End Sub

    Private Sub BackupWindowsTerminal_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Only "GetStatus" starts any work; any other function leaves the terminal empty.
        If mFunction = "GetStatus" Then
            trd = New Thread(AddressOf getBackupStatus)
            ' A background thread does not keep the process alive after the window closes.
            trd.IsBackground = True
            trd.Start()
        End If
    End Sub

    ' This runs on its own thread: the terminal is written through Say, on the window's thread.
    Private Sub getBackupStatus()

        Say(Sub() tbox_Terminal.Text = String.Format("Checking to see if the backup is currently running {0}", vbNewLine))
        Say(Sub() tbox_Terminal.Refresh())

        Dim otaskID As Integer

        Try
            ' The agent's commands get ten minutes in all; an agent that is offline or stuck ends the run with a timeout.
            Dim deadline = DateTime.Now.AddMinutes(10)
            Dim result As String = ""

            otaskID = myICC.SendCommand(mComputerID, SoftTypes.Powershel, "cmd!!! /C wbadmin get status")

            Say(Sub() tbox_Terminal.Text &= String.Format("Waiting for system to respond {0} ", vbNewLine))
            ' Polls until the command status reaches Executed_Failed or higher; a status that is not numeric
            ' makes CInt throw and ends the whole run in the Catch.
            While CInt(myICC.GetSQL("Select Status from commands where cmdid=" & otaskID)) < CommandStatus.Executed_Failed
                Thread.Sleep(2000)
                If DateTime.Now > deadline Then Throw New TimeoutException()
                Say(Sub() tbox_Terminal.Text &= ".")
            End While

            result = myICC.GetCommandOutput(otaskID)
            If result.Contains("ERROR - ") Then
                ' Replace removes every "ERROR - ", not just a leading one.
                result = result.Replace("ERROR - ", "")
            End If
            Say(Sub() tbox_Terminal.Text &= String.Format("{1}{0}{1} ", result, vbNewLine))
            ' Moving the caret to the end before ScrollToCaret keeps the newest output in view.
            Say(Sub() tbox_Terminal.SelectionStart = tbox_Terminal.Text.Length)
            Say(Sub() tbox_Terminal.Refresh())
            Say(Sub() tbox_Terminal.ScrollToCaret())


            Dim PSscriptPath As String = "%windir%\temp\DisplaySVersions.ps1"
            Dim PSscript As String = PSscriptPath & "!!!!!" & Convert.ToString(My.Resources.DisplayVersions)
            Dim PSCommand As String = "@powershell -NoProfile -ExecutionPolicy unrestricted -file " & PSscriptPath

            ' The script file must exist before PowerShell runs it, so this wait has to finish
            ' before the run command below is sent.
            otaskID = myICC.SendCommand(mComputerID, SoftTypes.PatchManagerScript, PSscript)
            'make sure the script runs
            While CInt(myICC.GetSQL("Select Status from commands where cmdid=" & otaskID)) < CommandStatus.Executed_Failed
                Thread.Sleep(1000)
                If DateTime.Now > deadline Then Throw New TimeoutException()
            End While

            Say(Sub() tbox_Terminal.Text &= String.Format("Grabbing all available volume information {0}", vbNewLine))
            Say(Sub() tbox_Terminal.Refresh())

            'send the command to the server
            otaskID = myICC.SendCommand(mComputerID, SoftTypes.Powershel, "cmd!!! /C " & PSCommand)
            'wait for the commands to start
            While CInt(myICC.GetSQL("Select Status from commands where cmdid=" & otaskID)) < CommandStatus.Executed_Failed
                Thread.Sleep(1000)
                If DateTime.Now > deadline Then Throw New TimeoutException()
                Say(Sub() tbox_Terminal.Text &= ".")
            End While

            Say(Sub() tbox_Terminal.Text &= String.Format("{0}", vbNewLine))

            result = myICC.GetCommandOutput(otaskID)
            Say(Sub() tbox_Terminal.Text &= String.Format("{1} {0}", vbNewLine, result))
            Say(Sub() tbox_Terminal.Refresh())
        Catch ex As Exception
            ' Any failure skips the remaining steps and shows only the exception message.
            Say(Sub() tbox_Terminal.Text &= String.Format("{1} {0}", vbNewLine, ex.Message))
            Say(Sub() tbox_Terminal.Refresh())
        End Try

    End Sub

    ' Runs a write to the terminal on the window's thread; once the window is closed the write is dropped.
    Private Sub Say(ByVal write As Action)
        Try
            Invoke(write)
        Catch ex As Exception
        End Try
    End Sub

End Class
