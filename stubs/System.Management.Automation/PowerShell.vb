' Stand-in for PowerShell's hosting library (System.Management.Automation): only what the plugin calls.
' Invoke runs the commands with pwsh -NoProfile -NonInteractive and returns one PSObject per output line.

Namespace System.Management.Automation

    Public Class PSObject
        Private ReadOnly mText As String
        Public Sub New(text As String)
            mText = text
        End Sub
        Public Overrides Function ToString() As String
            Return mText
        End Function
    End Class

    ''' <summary>A pipeline of scripts; each script is run as a script block with the parameters added after it.</summary>
    Public Class PSCommand
        Friend ReadOnly Parts As New List(Of String)

        Public Function AddScript(script As String) As PSCommand
            Parts.Add("& {" & vbLf & script & vbLf & "}")
            Return Me
        End Function

        ' Values become single-quoted PowerShell literals (quote characters doubled), so quotes and spaces pass unchanged.
        Public Function AddParameter(parameterName As String, value As Object) As PSCommand
            Dim literal As String = If(value Is Nothing, "$null", "'" & Regex.Replace(value.ToString(), "['‘’‚‛]", "$0$0") & "'")
            Parts(Parts.Count - 1) &= " -" & parameterName & " " & literal
            Return Me
        End Function
    End Class

    Public Class PowerShell
        Public Property Commands As New PSCommand

        Public Shared Function Create() As PowerShell
            Return New PowerShell
        End Function

        Public Function Invoke() As Collection(Of PSObject)
            Dim result As New Collection(Of PSObject)
            Dim pwsh As String = "/usr/bin/pwsh"
            If Not File.Exists(pwsh) Then pwsh = Path.Combine(Environment.GetEnvironmentVariable("HOME"), ".dotnet/tools/pwsh")
            Dim scriptFile As String = Path.Combine(Path.GetTempPath(), "habitat-ps-" & Guid.NewGuid().ToString("N") & ".ps1")
            File.WriteAllText(scriptFile, String.Join(" | ", Commands.Parts), New UTF8Encoding(True))
            Try
                Dim psi As New ProcessStartInfo(pwsh, "-NoProfile -NonInteractive -File """ & scriptFile & """") With {
                    .UseShellExecute = False, .RedirectStandardOutput = True, .StandardOutputEncoding = New UTF8Encoding(False)}
                Using p As Process = Process.Start(psi)
                    Dim line As String = p.StandardOutput.ReadLine()
                    While line IsNot Nothing
                        If line.Trim() <> "" Then result.Add(New PSObject(line))
                        line = p.StandardOutput.ReadLine()
                    End While
                    p.WaitForExit()
                End Using
            Finally
                File.Delete(scriptFile)
            End Try
            Return result
        End Function
    End Class

End Namespace
