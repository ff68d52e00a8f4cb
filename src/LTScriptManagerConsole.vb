' Lists every row of the lt_scripts table in a grid, marks scripts whose flags have bit 16 set as
' locked, and lets a right-click menu lock, unlock or delete the script in the current row. The
' IControlCenter host passed to the constructor runs every query and update. Each menu action
' reads the ID from column 0 of the current row, sends one SQL statement through the host, then
' reloads the whole grid so the lock icons match the database. Errors during loading are silently
' ignored; errors in menu actions appear in a message box.
Imports System.Management
Imports System.Windows.Forms.ColumnStyle
Imports Google.Apis.Drive.v3.Data
Imports LabTech.Interfaces
Public Class LTScriptManagerConsole

    ''' <summary>
    ''' Set only in the constructor, which runs before Load, so loadScripts can rely on it.
    ''' </summary>
    Private myICC As IControlCenter
    Private Automation As Integer = 0

#Region " New & Shutdown Events "
    Public Sub New(ByVal objHost As IControlCenter)

        MyBase.New()

        InitializeComponent()

        myICC = objHost
    End Sub
#End Region 'New & Shutdown Events

#Region " Load "
    Private Sub LTScriptManagerConsole_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            loadScripts()
        Catch ex As Exception
        End Try

    End Sub
#End Region ' Load

#Region "Fucntions"
    Private Sub loadScripts()
        Try
            dgv_LTScripts.Rows.Clear()
            ' No WHERE clause: every script is listed, and the grid is cleared first so repeated
            ' reloads don't duplicate rows.
            Dim dsx As DataSet = myICC.GetDataSet(String.Format("SELECT ScriptID,FolderID,ScriptName,ScriptNotes,Scriptflags,Last_Date FROM lt_scripts"))
            For i As Integer = 0 To dsx.Tables(0).Rows.Count - 1
                ' Appending an empty string turns a DBNull cell into an empty string instead of
                ' throwing.
                Dim lastrun As String = dsx.Tables(0).Rows(i).Item("Last_Date") & ""
                Dim scriptName As String = dsx.Tables(0).Rows(i).Item("ScriptName") & ""
                Dim scriptID As String = dsx.Tables(0).Rows(i).Item("ScriptID") & ""
                Dim FolderID As String = dsx.Tables(0).Rows(i).Item("FolderID") & ""
                Dim scriptFlags As Integer = dsx.Tables(0).Rows(i).Item("ScriptFlags")
                Dim scriptNotes As String = dsx.Tables(0).Rows(i).Item("ScriptNotes") & ""
                Dim img As Image = My.Resources.unlocked
                ' Bit 16 marks a locked script; flags 17 gives 17 And 16 = 16, so locked, while
                ' flags 8 gives 0, so unlocked.
                If (scriptFlags And 16) = 16 Then
                    img = My.Resources.locked
                End If
                ' The array order must match the grid's column order, because the menu handlers
                ' read the ID from column 0 and the fonts below are applied by column index.
                dgv_LTScripts.Rows.Add({scriptID, FolderID, img, scriptName, scriptNotes, lastrun})
            Next
            ' Columns 3 to 5 hold the name, notes and last date, matching the order of the row
            ' values added above.
            dgv_LTScripts.Columns(3).DefaultCellStyle.Font = New Font("Tahoma", 9, FontStyle.Bold)
            dgv_LTScripts.Columns(4).DefaultCellStyle.Font = New Font("Tahoma", 8, FontStyle.Regular)
            dgv_LTScripts.Columns(5).DefaultCellStyle.Font = New Font("Tahoma", 8, FontStyle.Regular)
            dgv_LTScripts.DefaultCellStyle.WrapMode = DataGridViewTriState.True
        Catch ex As Exception
        End Try
    End Sub
#End Region
    Private Sub dgv_LTScriptsSelect(sender As Object, e As MouseEventArgs) Handles dgv_LTScripts.MouseClick
        If e.Button = MouseButtons.Right Then
            ' The hit test finds what lies under the pointer, so the menu is attached only for
            ' cells and headers.
            Dim hti As DataGridView.HitTestInfo = dgv_LTScripts.HitTest(e.X, e.Y)
            If hti.Type = DataGridViewHitTestType.Cell Then
                ' The menu acts on the current row, so the clicked cell becomes current.
                dgv_LTScripts.CurrentCell = dgv_LTScripts(hti.ColumnIndex, hti.RowIndex)
                dgv_LTScripts.ContextMenuStrip = MenuStrip
            ElseIf hti.Type = DataGridViewHitTestType.RowHeader Then
                dgv_LTScripts.ContextMenuStrip = MenuStrip
            ElseIf hti.Type = DataGridViewHitTestType.ColumnHeader Then
                dgv_LTScripts.ContextMenuStrip = MenuStrip
            End If

        End If
    End Sub

    Private Sub LockScript_Click(sender As Object, e As EventArgs) Handles StripMenu_LockScript.Click
        Try
            ' If no row is current, CurrentRow is Nothing; the exception is caught and reported in
            ' the message box.
            Dim intI = Me.dgv_LTScripts.CurrentRow.Index
            Dim scriptIDText As String
            scriptIDText = String.Format(dgv_LTScripts(0, intI).Value)
            Dim scriptNumber As Integer
            ' Only an integer ID is placed into the SQL text; anything else exits without a
            ' change.
            If Not Integer.TryParse(scriptIDText, scriptNumber) Then Exit Sub
            ' Bitwise OR sets bit 16 and keeps the other flags, so 8 becomes 24.
            myICC.SetSQL(String.Format("UPDATE lt_scripts SET scriptflags=scriptflags | 16 WHERE scriptid={0};", scriptNumber))
            loadScripts()
        Catch ex As Exception
            MessageBox.Show("The script was not changed: " & ex.Message)
        End Try
    End Sub
    Private Sub UnLockScript_Click(sender As Object, e As EventArgs) Handles StripMenu_UnlockScript.Click
        Try
            Dim intI = Me.dgv_LTScripts.CurrentRow.Index
            Dim scriptIDText As String
            scriptIDText = String.Format(dgv_LTScripts(0, intI).Value)
            Dim scriptNumber As Integer
            If Not Integer.TryParse(scriptIDText, scriptNumber) Then Exit Sub
            ' AND with the complement clears only bit 16, so 24 becomes 8.
            myICC.SetSQL(String.Format("UPDATE lt_scripts SET scriptflags=scriptflags & ~16 WHERE scriptid={0};", scriptNumber))
            loadScripts()
        Catch ex As Exception
            MessageBox.Show("The script was not changed: " & ex.Message)
        End Try
    End Sub
    Private Sub DeleteScript_Click(sender As Object, e As EventArgs) Handles StripMenu_DeleteScript.Click
        Try
            Dim intI = Me.dgv_LTScripts.CurrentRow.Index
            Dim scriptIDText As String
            scriptIDText = String.Format(dgv_LTScripts(0, intI).Value)
            Dim scriptNumber As Integer
            If Not Integer.TryParse(scriptIDText, scriptNumber) Then Exit Sub
            ' The row is deleted at once, with no confirmation step, and the reload removes it
            ' from the grid.
            myICC.SetSQL(String.Format("DELETE FROM lt_scripts WHERE scriptid={0};", scriptNumber))
            loadScripts()
        Catch ex As Exception
            MessageBox.Show("The script was not changed: " & ex.Message)
        End Try
    End Sub


End Class
