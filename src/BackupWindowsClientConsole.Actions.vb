Imports LabTech.Interfaces

Partial Public Class BackupWindowsClientConsole
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' This also runs when loadSettings sets Checked to a value that differs from the current
    ''' state, and it then writes the loaded flag and interval back.
    ''' </summary>
    Private Sub cbox_OverrideScanner_CheckedChanged(sender As Object, e As EventArgs) Handles cbox_OverrideScanner.CheckedChanged
        Try
            Try
                If cbox_OverrideScanner.Checked = True Then
                    ' loadSettings reads this field back from the stored
                    ' BackupWindowsScannerOverride value.
                    ScannerOverride = 1
                Else
                    ScannerOverride = 0
                End If
                ' An empty selection falls back to the default interval "8:00".
                If Not Convert.ToString(sbox_OverrideScanInterval.SelectedItem) = "" Then
                    ScannerOverrideInterval = sbox_OverrideScanInterval.SelectedItem.ToString
                Else
                    ScannerOverrideInterval = "8:00"
                End If
                ' Each checkbox change writes both the flag (1 or 0) and the current interval, so
                ' the interval is stored together with the override.
                myICC.SetSQL(String.Format("INSERT INTO `plugin_lantero_habitat_backup_windows_clients` (`ClientID`,`Name`,`Value`) Values('{1}','BackupWindowsScannerOverride','{0}') ON DUPLICATE KEY UPDATE `Value`=Values(`Value`)", ScannerOverride, ClientID))
                ' Backslashes and single quotes are doubled so the interval text stays inside its
                ' quoted SQL literal; "8:00" passes through unchanged.
                myICC.SetSQL(String.Format("INSERT INTO `plugin_lantero_habitat_backup_windows_clients` (`ClientID`,`Name`,`Value`) Values('{1}','BackupWindowsScannerOverrideInterval','{0}') ON DUPLICATE KEY UPDATE `Value`=Values(`Value`)", ScannerOverrideInterval.Replace("\", "\\").Replace("'", "''"), ClientID))
            Catch ex As Exception
                ' A failed first statement skips the interval write, because both statements share
                ' this Try.
                myICC.LogMessage("Habitat Windows Backup failed to save the scan override with -> " & ex.Message)
            End Try
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Bound to DropDownClosed, so this runs whenever the list closes, even with an unchanged
    ''' choice, and writes only the interval; the override flag keeps its stored value.
    ''' </summary>
    Private Sub sbox_OverrideScanInterval_DropDownClosed(sender As Object, e As EventArgs) Handles sbox_OverrideScanInterval.DropDownClosed
        Try
            If Not Convert.ToString(sbox_OverrideScanInterval.SelectedItem) = "" Then
                ScannerOverrideInterval = sbox_OverrideScanInterval.SelectedItem.ToString
            Else
                ScannerOverrideInterval = "8:00"
            End If
            ' This is the same interval statement as in the checkbox handler, so both paths store
            ' identical text for a given selection.
            myICC.SetSQL(String.Format("INSERT INTO `plugin_lantero_habitat_backup_windows_clients` (`ClientID`,`Name`,`Value`) Values('{1}','BackupWindowsScannerOverrideInterval','{0}') ON DUPLICATE KEY UPDATE `Value`=Values(`Value`)", ScannerOverrideInterval.Replace("\", "\\").Replace("'", "''"), ClientID))
        Catch ex As Exception
            myICC.LogMessage("Habitat Windows Backup failed to save the scan override with -> " & ex.Message)
        End Try
    End Sub

    Private Sub cbox_PushBackup_CheckedChanged(sender As Object, e As EventArgs) Handles cbox_PushBackup.CheckedChanged
        Try
            ' The push setting is stored as the text '1' or '0' under PushLateBackups for this
            ' client.
            If cbox_PushBackup.Checked = True Then
                ' With ON DUPLICATE KEY UPDATE present, an existing row for this client and name
                ' is updated, not skipped.
                myICC.SetSQL(String.Format("INSERT IGNORE INTO `plugin_lantero_habitat_backup_windows_clients` (`ClientID`,`Name`,`Value`) Values('{0}','PushLateBackups','1') ON DUPLICATE KEY UPDATE `Value`=Values(`Value`)", ClientID))
            Else
                myICC.SetSQL(String.Format("INSERT IGNORE INTO `plugin_lantero_habitat_backup_windows_clients` (`ClientID`,`Name`,`Value`) Values('{0}','PushLateBackups','0') ON DUPLICATE KEY UPDATE `Value`=Values(`Value`)", ClientID))
            End If
        Catch ex As Exception
            myICC.LogMessage("Habitat Windows Backup failed to save PushLateBackups with -> " & ex.Message)
        End Try
    End Sub
    Private Sub cbox_BackupMonitor_CheckedChanged(sender As Object, e As EventArgs) Handles cbox_BackupMonitor.CheckedChanged
        ' Stored as "1" or "0", which loadSettings compares against "1" when it restores the
        ' checkbox.
        SaveSetting("BackupMonitor", If(cbox_BackupMonitor.Checked, "1", "0"))
    End Sub

    Private Sub cbox_RetentionPeriod_DropDownClosed(sender As Object, e As EventArgs) Handles cbox_RetentionPeriod.DropDownClosed
        ' With nothing selected, nothing is saved. Like the interval list, this runs whenever the
        ' list closes, even if the choice did not change.
        If cbox_RetentionPeriod.SelectedItem IsNot Nothing Then SaveSetting("RetentionPeriod", cbox_RetentionPeriod.SelectedItem.ToString)
    End Sub

    Private Sub cbox_ScanInterval_DropDownClosed(sender As Object, e As EventArgs) Handles cbox_ScanInterval.DropDownClosed
        If cbox_ScanInterval.SelectedItem IsNot Nothing Then SaveSetting("ScanInterval", cbox_ScanInterval.SelectedItem.ToString)
    End Sub

    ''' <summary>
    ''' Only Value is escaped. Every caller passes a literal Name, and ClientID is an Integer. For
    ''' example, a value O'Neil is stored as O''Neil inside the quotes.
    ''' </summary>
    Private Sub SaveSetting(Name As String, Value As String)
        Try
            myICC.SetSQL(String.Format("INSERT INTO `plugin_lantero_habitat_backup_windows_clients` (`ClientID`,`Name`,`Value`) Values('{0}','{1}','{2}') ON DUPLICATE KEY UPDATE `Value`=Values(`Value`)", ClientID, Name, Value.Replace("\", "\\").Replace("'", "''")))
        Catch ex As Exception
            myICC.LogMessage("Habitat Windows Backup failed to save " & Name & " with -> " & ex.Message)
        End Try
    End Sub

    Private Sub dgv_Computers_MouseDown(sender As Object, e As MouseEventArgs) Handles dgv_Computers.MouseDown
        AttachMenu(dgv_Computers, ComputerMenu, e)
    End Sub

    Private Sub dgv_Events_MouseDown(sender As Object, e As MouseEventArgs) Handles dgv_Events.MouseDown
        AttachMenu(dgv_Events, MenuStrip_Events, e)
    End Sub

    Private Sub dgv_ShadowStorage_MouseDown(sender As Object, e As MouseEventArgs) Handles dgv_ShadowStorage.MouseDown
        AttachMenu(dgv_ShadowStorage, ShadowMenu, e)
    End Sub

    ' Attached on MouseDown, before the grid raises its context menu, as PatchMatic_ClientConsole does.
    Private Sub AttachMenu(Grid As DataGridView, Menu As ContextMenuStrip, e As MouseEventArgs)
        If e.Button = Windows.Forms.MouseButtons.Right Then
            Dim hti As DataGridView.HitTestInfo = Grid.HitTest(e.X, e.Y)
            ' Header hits also attach the menu but keep the current row, so the menu then acts on
            ' whichever row was current before.
            If hti.Type = DataGridViewHitTestType.Cell OrElse hti.Type = DataGridViewHitTestType.RowHeader OrElse hti.Type = DataGridViewHitTestType.ColumnHeader Then
                ' The menu acts on the current row, so a clicked cell becomes current.
                If hti.Type = DataGridViewHitTestType.Cell Then Grid.CurrentCell = Grid(hti.ColumnIndex, hti.RowIndex)
                Grid.ContextMenuStrip = Menu
            End If
        End If
    End Sub

    ' The ComputerID of the grid's current row (column 0 in all three grids).
    Private Function SelectedComputer(Grid As DataGridView) As Integer
        ' With no current row this throws a NullReferenceException, and every caller here runs it
        ' inside a Try that logs the failure.
        Return CInt(Grid.CurrentRow.Cells(0).Value)
    End Function

    Private Sub Computer_Menu_Console_Click(sender As Object, e As EventArgs) Handles Computer_Menu_Console.Click
        Try
            ' CType throws InvalidCastException when the console object does not implement
            ' IControlCenter4; the Catch logs it.
            CType(myICC, IControlCenter4).OpenComputerScreen(SelectedComputer(dgv_Computers))
        Catch ex As Exception
            myICC.LogMessage("Habitat Windows Backup failed to open the console with -> " & ex.Message)
        End Try
    End Sub

    Private Sub MenuStripEventItem_Console_Click(sender As Object, e As EventArgs) Handles MenuStripEventItem_Console.Click
        Try
            CType(myICC, IControlCenter4).OpenComputerScreen(SelectedComputer(dgv_Events))
        Catch ex As Exception
            myICC.LogMessage("Habitat Windows Backup failed to open the console with -> " & ex.Message)
        End Try
    End Sub

    Private Sub Computer_Menu_RefreshData_Click(sender As Object, e As EventArgs) Handles Computer_Menu_RefreshData.Click
        ' loadData reloads settings, computers, shadow storage and the current events page, in
        ' that order.
        loadData()
    End Sub

    Private Sub Computer_Menu_LastLog_Click(sender As Object, e As EventArgs) Handles Computer_Menu_LastLog.Click
        Try
            Dim LastLog As New BackupWindowsLastLog(myICC, SelectedComputer(dgv_Computers))
            LastLog.Show()
        Catch ex As Exception
            myICC.LogMessage("Habitat Windows Backup failed to open the last log with -> " & ex.Message)
        End Try
    End Sub

    Private Sub Computer_Menu_GetStatus_Click(sender As Object, e As EventArgs) Handles Computer_Menu_GetStatus.Click
        Try
            Dim Terminal As New BackupWindowsTerminal(myICC, SelectedComputer(dgv_Computers), ClientID, "GetStatus")
            ' Modal: this tab waits until the terminal window is closed.
            Terminal.ShowDialog()
        Catch ex As Exception
            myICC.LogMessage("Habitat Windows Backup failed to get the backup status with -> " & ex.Message)
        End Try
    End Sub

    ' Schedules the backup script for one computer; NextRun is an SQL date expression.
    Private Sub ScheduleBackupScript(ComputerID As Integer, NextRun As String, Command As String)
        ' Integer.Parse throws on a non-numeric answer, and the exception goes to the caller's
        ' Try.
        Dim scriptID As Integer = Integer.Parse(myICC.GetSQL("SELECT ScriptId FROM lt_scripts WHERE ScriptName = 'Habitat Windows Backup Service' LIMIT 1"))
        ' GetSQL answers -9999 when no script has this name.
        If scriptID < 1 Then
            myICC.LogMessage("Habitat Windows Backup: the script 'Habitat Windows Backup Service' is missing")
            Return
        End If
        ' NextRun goes in unquoted, so it can be the function Now() or a quoted literal, and
        ' DATE({2}) takes the start date from that same expression. Interval 0 with Repeat false
        ' schedules a single run. For computer 12 and BACKUPNOW the parameters are
        ' 'MYCMD=BACKUPNOW|'.
        myICC.SetSQL(String.Format("Insert Into scheduledscripts (`ComputerID`,`ScriptID`,`NextRun`,`Interval`,`Repeat`,`Priority`,`Parameters`,`ScheduleType`,`EffectiveStartDate`) Values({0},{1},{2},0,false,8,'MYCMD={3}|',1,DATE({2}))", ComputerID, scriptID, NextRun, Command))
        ' The terminal echoes NextRun exactly as passed, for example "BACKUPNOW scheduled for
        ' computer 12 at Now()".
        tbox_Terminal.AppendText(String.Format("{0} scheduled for computer {1} at {2}{3}", Command, ComputerID, NextRun, vbNewLine))
    End Sub

    Private Sub Computer_Menu_BackupNow_Click(sender As Object, e As EventArgs) Handles Computer_Menu_BackupNow.Click
        Try
            ScheduleBackupScript(SelectedComputer(dgv_Computers), "Now()", "BACKUPNOW")
        Catch ex As Exception
            myICC.LogMessage("Habitat Windows Backup failed to schedule a backup with -> " & ex.Message)
        End Try
    End Sub

    Private Sub Computer_Menu_ScheduleBackup_Click(sender As Object, e As EventArgs) Handles Computer_Menu_ScheduleBackup.Click
        Try
            ' This is read before the calendar opens, so a missing current row fails before any
            ' dialog is shown.
            Dim ComputerID As Integer = SelectedComputer(dgv_Computers)
            Using Calendar As New SchedulerCalender(myICC)
                If Calendar.ShowDialog() = DialogResult.OK Then
                    ' The calendar date comes from one picker and the time of day from the other;
                    ' their other parts are discarded.
                    Dim RunAt As DateTime = Calendar.dtp_Date.Value.Date + Calendar.dtp_Time.Value.TimeOfDay
                    ' The time is formatted with HH, so 2 PM becomes 14:00:00. The surrounding
                    ' quotes make it an SQL string literal for both NextRun and DATE().
                    ScheduleBackupScript(ComputerID, "'" & RunAt.ToString("yyyy-MM-dd HH:mm:ss") & "'", "BACKUPNOW")
                End If
            End Using
        Catch ex As Exception
            myICC.LogMessage("Habitat Windows Backup failed to schedule a backup with -> " & ex.Message)
        End Try
    End Sub

    Private Sub Computer_Menu_EnableScans_Click(sender As Object, e As EventArgs) Handles Computer_Menu_EnableScans.Click
        SetScans(1)
    End Sub

    Private Sub Computer_Menu_DisableScans_Click(sender As Object, e As EventArgs) Handles Computer_Menu_DisableScans.Click
        SetScans(0)
    End Sub

    Private Sub SetScans(Enabled As Integer)
        Try
            ' One settings row per computer is upserted, and the grid is reloaded so its
            ' ScansEnabled column shows the new state.
            myICC.SetSQL(String.Format("INSERT INTO plugin_lantero_habitat_backup_windows_config (`ComputerID`,`ClientID`,`ScansEnabled`) Values ({0},{1},{2}) ON DUPLICATE KEY UPDATE `ScansEnabled` = Values(`ScansEnabled`)", SelectedComputer(dgv_Computers), ClientID, Enabled))
            loadComputers()
        Catch ex As Exception
            myICC.LogMessage("Habitat Windows Backup failed to set scans with -> " & ex.Message)
        End Try
    End Sub

    Private Sub Computer_Menu_AvailableRestorePoints_Click(sender As Object, e As EventArgs) Handles Computer_Menu_AvailableRestorePoints.Click
        Try
            ' RunOnAgent switches to the terminal tab and fills it with the command's output when
            ' the agent answers.
            RunOnAgent(SelectedComputer(dgv_Computers), "wbadmin get versions")
        Catch ex As Exception
            myICC.LogMessage("Habitat Windows Backup failed to list restore points with -> " & ex.Message)
        End Try
    End Sub

    Private Sub ShadowMenuItem_ResizeAssociation_Click(sender As Object, e As EventArgs) Handles ShadowMenuItem_ResizeAssociation.Click
        Try
            Dim Row As DataGridViewRow = dgv_ShadowStorage.CurrentRow
            Dim MaxGB As Integer
            ' The prompt defaults to the current MaxGB (cell 7). Cancel or an empty answer gives
            ' "", which fails TryParse, so cancel, non-numbers and values below 1 all change
            ' nothing.
            If Not Integer.TryParse(InputBox("New maximum shadow storage (GB) for " & Row.Cells(4).Value, "Habitat Windows Backup", Row.Cells(7).Value & ""), MaxGB) OrElse MaxGB < 1 Then Return
            Dim Drive As String = Row.Cells(4).Value & ""
            ' The drive is used for both /For and /On: drive C: with 20 gives "vssadmin resize
            ' shadowstorage /For=C: /On=C: /MaxSize=20GB".
            RunOnAgent(CInt(Row.Cells(0).Value), String.Format("vssadmin resize shadowstorage /For={0} /On={0} /MaxSize={1}GB", Drive, MaxGB))
        Catch ex As Exception
            myICC.LogMessage("Habitat Windows Backup failed to resize shadow storage with -> " & ex.Message)
        End Try
    End Sub

    ' Sends a command line (SoftTypes.Powershel) to the computer and shows its answer in the terminal when it
    ' comes, without holding the screen.
    Private Sub RunOnAgent(ComputerID As Integer, Command As String)
        TabControl1.SelectedTab = TabPage5
        ' The terminal text is replaced here; the answer is appended to it later.
        tbox_Terminal.Text = String.Format("{0}{1}Waiting for system to respond {1}", Command, vbNewLine)
        pbox_Gears.Visible = True
        ' Each call starts a new thread and stores it in ScanThread, replacing the reference to
        ' any earlier thread, which keeps running.
        ScanThread = New Threading.Thread(Sub()
                                    Dim result As String
                                    Try
                                        Dim otaskID As Integer = myICC.SendCommand(ComputerID, SoftTypes.Powershel, "cmd!!! /C " & Command)
                                        ' Status is read every two seconds until it is no longer
                                        ' below CommandStatus.Executed_Failed; the loop has no
                                        ' other exit.
                                        While CInt(myICC.GetSQL("Select Status from commands where cmdid=" & otaskID)) < CommandStatus.Executed_Failed
                                            Threading.Thread.Sleep(2000)
                                        End While
                                        result = myICC.GetCommandOutput(otaskID)
                                    Catch ex As Exception
                                        ' On a failure, the exception text is shown in the
                                        ' terminal in place of output.
                                        result = ex.Message
                                    End Try
                                    ' Once the screen is closed the answer is dropped.
                                    Try
                                        ' BeginInvoke moves the update onto the UI thread, because
                                        ' the worker thread must not touch the controls.
                                        Me.BeginInvoke(Sub()
                                                           tbox_Terminal.AppendText(result & vbNewLine)
                                                           pbox_Gears.Visible = False
                                                       End Sub)
                                    Catch ex As Exception
                                    End Try
                                End Sub)
        ' As a background thread, it does not keep the process alive if the application exits
        ' while it is still polling.
        ScanThread.IsBackground = True
        ScanThread.Start()
    End Sub

    Private Sub btn_Next_Click(sender As Object, e As EventArgs) Handles btn_Next.Click
        ' Only while a later page has rows.
        If CInt(myICC.GetSQL(String.Format("SELECT COUNT(*) FROM plugin_lantero_habitat_backup_windows_events WHERE ClientID = '{0}'", ClientID))) > RecordStart + RecordMax Then
            RecordStart += RecordMax
            loadEvents()
        End If
    End Sub

    Private Sub btn_Previous_Click(sender As Object, e As EventArgs) Handles btn_Previous.Click
        ' The start is clamped at 0, so on the first page this just reloads the same rows.
        RecordStart = Math.Max(0, RecordStart - RecordMax)
        loadEvents()
    End Sub

    Private Sub btn_RefreshStats_Click(sender As Object, e As EventArgs) Handles btn_RefreshStats.Click
        ' These are the same four refreshes as on the status tab switch, but each has its own Try
        ' here, so one failure does not skip the rest.
        getBackupPercentage()
        getMWBErrorCounts()
        getVSSErrorCounts()
        getVersionBar()
    End Sub

    Private Sub btn_RetentionPolicy_Click(sender As Object, e As EventArgs) Handles btn_RetentionPolicy.Click
        Try
            Dim Days As Integer
            ' "30" parses to 30 days; any item that is not a plain integer stops here with a
            ' message.
            If cbox_RetentionPeriod.SelectedItem Is Nothing OrElse Not Integer.TryParse(cbox_RetentionPeriod.SelectedItem.ToString, Days) Then
                tbox_Terminal.AppendText("No retention period set." & vbNewLine)
                Return
            End If
            ' One cut-off for both statements, so every row deleted has been archived.
            myICC.SetSQL(String.Format("SET @cut = NOW() - INTERVAL {1} DAY; INSERT INTO plugin_lantero_habitat_backup_windows_history_archive (ClientID, ComputerID, BackupDate, Status, Version, Message) SELECT ClientID, ComputerID, BackupDate, Status, Version, Message FROM plugin_lantero_habitat_backup_windows_history WHERE ClientID = {0} AND BackupDate < @cut; DELETE FROM plugin_lantero_habitat_backup_windows_history WHERE ClientID = {0} AND BackupDate < @cut;", ClientID, Days))
            ' This is reported once the statement has been sent; the number of rows moved is not
            ' checked.
            tbox_Terminal.AppendText(String.Format("History older than {0} day(s) archived.{1}", Days, vbNewLine))
        Catch ex As Exception
            myICC.LogMessage("Habitat Windows Backup failed to apply the retention with -> " & ex.Message)
        End Try
    End Sub

    Private Sub btn_ScanForEvents_Click(sender As Object, e As EventArgs) Handles btn_ScanForEvents.Click
        ' Only computers online right now are scheduled; see ScheduleOnOnline.
        ScheduleOnOnline("SCANEVENTS")
    End Sub

    Private Sub btn_ScanForArchives_Click(sender As Object, e As EventArgs) Handles btn_ScanForArchives.Click
        ScheduleOnOnline("SCANARCHIVES")
    End Sub

    ' The client's Windows computers that were in contact within the last five minutes.
    Private Sub ScheduleOnOnline(Command As String)
        Try
            Dim ds As DataSet = myICC.GetDataSet(String.Format("SELECT ComputerID FROM computers WHERE ClientID = '{0}' AND OS LIKE '%Windows%' AND LastContact > date_add(now(),interval -5 minute)", ClientID))
            For Each row As DataRow In ds.Tables(0).Rows
                ' If the script is missing, ScheduleBackupScript logs and returns for each
                ' computer in turn. An exception ends the loop, and the computers after it are not
                ' scheduled.
                ScheduleBackupScript(CInt(row("ComputerID")), "Now()", Command)
            Next
        Catch ex As Exception
            myICC.LogMessage("Habitat Windows Backup failed to schedule " & Command & " with -> " & ex.Message)
        End Try
    End Sub

    Private Sub PictureBox1_Click(sender As Object, e As EventArgs) Handles PictureBox1.Click
        ' Toggles between 0 and 1. Only switching on shows LastQuery, which is the computers query
        ' from the latest loadComputers.
        letsDebug = If(letsDebug = 1, 0, 1)
        If letsDebug = 1 Then
            TabControl1.SelectedTab = TabPage5
            tbox_Terminal.Text = LastQuery
        End If
    End Sub
End Class
