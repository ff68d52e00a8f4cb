' The client tab of clsTabs_WindowsBackup on its own rows (IDs 900-999): client 900 with three Windows
' computers (901 online with a recent successful backup, 902 online with a failed one, 903 offline without
' any) and a Linux computer 904.

Public Class WindowsBackupTabTests
    ''' <summary>
    ''' Shared prefix of the plugin's tables; the suffixes in Seed and in the tests complete the
    ''' names.
    ''' </summary>
    Private Const T As String = "plugin_lantero_habitat_backup_windows_"

    Private Function Seed() As ControlCenterHost
        Dim h = Host()
        ' Plain INSERTs follow, so these DELETEs are what let Seed run again for every test
        ' without duplicate keys.
        h.SetSQL("DELETE FROM clients WHERE ClientID = 900; DELETE FROM computers WHERE ComputerID BETWEEN 900 AND 999; DELETE FROM lt_scripts WHERE ScriptID = 900; DELETE FROM scheduledscripts WHERE ComputerID BETWEEN 900 AND 999;" &
                 "INSERT INTO clients (ClientID, Name) VALUES (900, 'Backup Client'); INSERT INTO lt_scripts (ScriptID, ScriptName) VALUES (900, 'Habitat Windows Backup Service');" &
                 "INSERT INTO computers (ComputerID, ClientID, LocationID, Name, OS, LastContact) VALUES (901, 900, 900, 'BK-ONE', 'Microsoft Windows 10 Pro', NOW()), (902, 900, 900, 'BK-TWO', 'Microsoft Windows 11 Pro', NOW())," &
                 " (903, 900, 900, 'BK-THREE', 'Microsoft Windows Server 2019', NOW() - INTERVAL 1 DAY), (904, 900, 900, 'bk-linux', 'Ubuntu Linux', NOW());")
        ' config rows are keyed by computer, and the other tables by client.
        For Each tb In {"clients", "config", "events", "history", "history_archive", "shadows"}
            h.SetSQL("DELETE FROM " & T & tb & " WHERE " & If(tb = "config", "ComputerID BETWEEN 900 AND 999", "ClientID = 900"))
        Next
        ' Seeds BackupMonitor 1 and RetentionPeriod 30. In history, 901 has a failure two days ago
        ' followed by a success an hour ago, and 902 one failure; two backups are on version 10.1
        ' and one on 10.0. It also adds one shadow-storage row, plus two Microsoft-Windows-Backup
        ' events and one VSS event.
        h.SetSQL("INSERT INTO " & T & "clients (ClientID, Name, Value) VALUES (900, 'BackupMonitor', '1'), (900, 'RetentionPeriod', '30');" &
                 "INSERT INTO " & T & "history (ClientID, ComputerID, BackupDate, Status, Version) VALUES (900, 901, NOW() - INTERVAL 2 DAY, 'Failed', '10.0'), (900, 901, NOW() - INTERVAL 1 HOUR, 'Success', '10.1'), (900, 902, NOW() - INTERVAL 1 HOUR, 'Failed', '10.1');" &
                 "INSERT INTO " & T & "shadows (ClientID, ComputerID, Drive, UsedGB, AllocGB, MaxGB) VALUES (900, 901, 'C:', 2, 3, 10);" &
                 "INSERT INTO " & T & "events (ClientID, ComputerID, EventDate, Source, EventID, `Log`) VALUES (900, 901, NOW(), 'Microsoft-Windows-Backup', 517, 'Application'), (900, 902, NOW(), 'Microsoft-Windows-Backup', 521, 'Application'), (900, 902, NOW(), 'VSS', 8193, 'Application');")
        Return h
    End Function

    ' The control as the tab builds it, shown so that it loads.
    Private Function Open() As UserControl
        Dim tabs As New clsTabs_WindowsBackup()
        tabs.Initialize(Host())
        ' ClientInit(900) returns a container whose first child is the view. Shown puts the view
        ' on its own form, which the tests later reach through FindForm.
        Dim view = CType(tabs.ClientInit(900).Controls(0), UserControl)
        Shown(view)
        Return view
    End Function

    ' Buttons click only on the shown page.
    Private Sub Click(view As Control, page As String, button As String)
        ' Button.PerformClick raises Click only when the button can be selected, and a button on a
        ' hidden tab page is not visible, so its page is selected first.
        Find(Of TabControl)(view, "TabControl1").SelectedTab = Find(Of TabPage)(view, page)
        Find(Of Button)(view, button).PerformClick()
    End Sub

    ' Right-clicks the grid's row (MouseDown attaches the menu) and clicks the menu item.
    Private Sub MenuClick(grid As DataGridView, row As Integer, item As String)
        ' Column 2 holds the computer name, as Row below expects.
        RightClick(grid, row, 2).Items(item).PerformClick()
    End Sub

    Private Function Row(grid As DataGridView, name As String) As Integer
        ' First throws when no row has that name.
        Return grid.Rows.Cast(Of DataGridViewRow)().First(Function(x) x.Cells(2).Value = name).Index
    End Function

    <Fact>
    Public Sub LoadFillsSettingsGridsAndCounts()
        Seed()
        Dim view = Open()
        Assert.True(Find(Of CheckBox)(view, "cbox_BackupMonitor").Checked)
        Assert.Equal("30", Find(Of ComboBox)(view, "cbox_RetentionPeriod").SelectedItem)
        Dim grid = Find(Of DataGridView)(view, "dgv_Computers")
        ' Rows are sorted by name, and the Linux computer 904 is left out.
        Assert.Equal({"BK-ONE", "BK-THREE", "BK-TWO"}, grid.Rows.Cast(Of DataGridViewRow)().Select(Function(x) CStr(x.Cells(2).Value)).ToArray())
        ' 903 has no history, which makes one missing. 902's backup failed, and the failed count
        ' is still 1 although 901 also has an older failure.
        Assert.Equal("1", Find(Of Label)(view, "missingCount").Text)
        Assert.Equal("1", Find(Of Label)(view, "failedCount").Text)
        Assert.Equal("C:", Find(Of DataGridView)(view, "dgv_ShadowStorage").Rows(0).Cells(4).Value)
        Assert.Equal(3, Find(Of DataGridView)(view, "dgv_Events").Rows.Count)
        ' The three events fit on the first page, so the label reads '0 through 3' with a trailing
        ' space.
        Assert.Equal("Viewing records 0 through 3 ", Find(Of Label)(view, "lbl_recordcount").Text)
    End Sub

    <Fact>
    Public Sub SettingHandlersStoreTheirValues()
        Dim h = Seed()
        Dim view = Open()
        Find(Of CheckBox)(view, "cbox_BackupMonitor").Checked = False
        ' The override gets no interval of its own. The final assertion expects the 8 chosen for
        ' ScanInterval to be stored as its interval 8:00.
        Find(Of CheckBox)(view, "cbox_OverrideScanner").Checked = True ' no interval chosen
        ' OnDropDownClosed is invoked through reflection after each SelectedItem change, raising
        ' DropDownClosed as closing the list would.
        Dim closed = GetType(ComboBox).GetMethod("OnDropDownClosed", BindingFlags.NonPublic Or BindingFlags.Instance)
        For Each c In {"cbox_RetentionPeriod", "cbox_ScanInterval"}
            Dim cb = Find(Of ComboBox)(view, c)
            cb.SelectedItem = If(c = "cbox_ScanInterval", "8", "7")
            closed.Invoke(cb, {EventArgs.Empty})
        Next
        ' Reads one stored client setting by name; the names passed are the fixed literals below.
        Dim Setting = Function(n As String) h.GetSQL("SELECT Value FROM " & T & "clients WHERE ClientID = 900 AND Name = '" & n & "'")
        Assert.Equal("0", Setting("BackupMonitor"))
        Assert.Equal("7", Setting("RetentionPeriod"))
        Assert.Equal("8", Setting("ScanInterval"))
        Assert.Equal("1|8:00", Setting("BackupWindowsScannerOverride") & "|" & Setting("BackupWindowsScannerOverrideInterval"))
    End Sub

    <Fact>
    Public Sub PagingMovesByRecordMaxAndStopsAtTheEnds()
        Dim h = Seed()
        ' 498 more events plus the three seeded make 501, one more than a page of 500.
        h.SetSQL("INSERT INTO " & T & "events (ClientID, ComputerID, EventDate, Source, EventID, `Log`) VALUES " & String.Join(",", Enumerable.Repeat("(900, 901, NOW() - INTERVAL 1 DAY, 'VSS', 1, 'Application')", 498)))
        Dim view = Open()
        Dim events = Find(Of DataGridView)(view, "dgv_Events")
        Dim label = Find(Of Label)(view, "lbl_recordcount")
        Assert.Equal(500, events.Rows.Count)
        ' Next from records 0 to 500 shows the single remaining row, labelled 500 through 501.
        Click(view, "TabPage3", "btn_Next")
        Assert.Equal(1, events.Rows.Count)
        Assert.Equal("Viewing records 500 through 501 ", label.Text)
        ' A second Next on the last page leaves the label unchanged.
        Click(view, "TabPage3", "btn_Next")
        Assert.Equal("Viewing records 500 through 501 ", label.Text)
        Click(view, "TabPage3", "btn_Previous")
        ' The second Previous is already on the first page, so the label ends at 0 through 500.
        Click(view, "TabPage3", "btn_Previous")
        Assert.Equal("Viewing records 0 through 500 ", label.Text)
    End Sub

    <Fact>
    Public Sub RetentionMovesOnlyHistoryOlderThanThePeriod()
        Dim h = Seed()
        ' A 40-day-old row is past the 30-day RetentionPeriod, while the three seeded rows are at
        ' most two days old.
        h.SetSQL("INSERT INTO " & T & "history (ClientID, ComputerID, BackupDate, Status) VALUES (900, 901, NOW() - INTERVAL 40 DAY, 'Success')")
        Dim view = Open()
        Click(view, "TabPage5", "btn_RetentionPolicy")
        ' Exactly that one row is moved to the archive, and the three recent rows stay in history.
        Assert.Equal("1", h.GetSQL("SELECT COUNT(*) FROM " & T & "history_archive WHERE ClientID = 900"))
        Assert.Equal("0", h.GetSQL("SELECT COUNT(*) FROM " & T & "history WHERE ClientID = 900 AND BackupDate < NOW() - INTERVAL 30 DAY"))
        Assert.Equal("3", h.GetSQL("SELECT COUNT(*) FROM " & T & "history WHERE ClientID = 900"))
    End Sub

    <Fact>
    Public Sub BackupNowAndEventScansScheduleTheBackupScript()
        Dim h = Seed()
        Dim view = Open()
        Dim grid = Find(Of DataGridView)(view, "dgv_Computers")
        ' 903 is offline, yet Backup Now still schedules the script for it. The concatenation
        ' shows that this is the only row for script 900, because Seed cleared the scheduled
        ' scripts.
        MenuClick(grid, Row(grid, "BK-THREE"), "Computer_Menu_BackupNow")
        Assert.Equal("903:MYCMD=BACKUPNOW|", h.GetSQL("SELECT GROUP_CONCAT(ComputerID, ':', Parameters) FROM scheduledscripts WHERE ScriptID = 900"))
        ' Only the online Windows computers are scanned.
        Click(view, "TabPage5", "btn_ScanForEvents")
        ' 903 was last seen a day ago and 904 runs Linux, which leaves 901 and 902.
        Assert.Equal("901,902", h.GetSQL("SELECT GROUP_CONCAT(ComputerID ORDER BY ComputerID) FROM scheduledscripts WHERE ScriptID = 900 AND Parameters = 'MYCMD=SCANEVENTS|'"))
    End Sub

    <Fact>
    Public Sub EnableAndDisableScansSetTheComputersFlag()
        Dim h = Seed()
        Dim view = Open()
        Dim grid = Find(Of DataGridView)(view, "dgv_Computers")
        MenuClick(grid, Row(grid, "BK-TWO"), "Computer_Menu_EnableScans")
        ' Seed deleted 902's config rows, so after the click a row with ScansEnabled 1 has to
        ' exist.
        Assert.Equal("1", h.GetSQL("SELECT ScansEnabled FROM " & T & "config WHERE ComputerID = 902"))
        ' Column 6 reflects the flag as Boolean True right away.
        Assert.True(grid.Rows(Row(grid, "BK-TWO")).Cells(6).Value)
        MenuClick(grid, Row(grid, "BK-TWO"), "Computer_Menu_DisableScans")
        Assert.Equal("0", h.GetSQL("SELECT ScansEnabled FROM " & T & "config WHERE ComputerID = 902"))
    End Sub

    <Fact>
    Public Sub FiguresComputeTheirValues()
        Seed()
        Dim view = Open()
        Dim tabs = Find(Of TabControl)(view, "TabControl1")
        tabs.SelectedTab = Find(Of TabPage)(view, "TabPage2")
        ' The figures are read from each WebBrowser's Tag, not from the rendered page. One of
        ' three history rows succeeded, giving 33%, and the two Microsoft-Windows-Backup events
        ' count as Windows Backup errors.
        Assert.Contains("Successful backups: 33%", Find(Of WebBrowser)(view, "wb_BackupPercent").Tag)
        Assert.Contains("Windows Backup errors: 2", Find(Of WebBrowser)(view, "wb_MWBErrorGuage").Tag)
        Assert.Contains("VSS errors: 1", Find(Of WebBrowser)(view, "wb_VSSErrorGuage").Tag)
        ' Two history rows are on version 10.1.
        Assert.Contains("<div>10.1: 2</div>", Find(Of WebBrowser)(view, "wb_VersionBar").Tag)
        tabs.SelectedTab = Find(Of TabPage)(view, "TabPage4")
        ' Both backups seeded an hour ago fall on the date of one hour before now, which stays
        ' correct when the test runs just after midnight.
        Dim today = Date.Now.AddHours(-1).ToString("yyyy-MM-dd")
        Assert.Contains(String.Format("<div>{0}: 2</div>", today), Find(Of WebBrowser)(view, "wb_HistoryLine").Tag)
    End Sub

    <Fact>
    Public Sub RestorePointsShowTheComputersAnswer()
        Dim h = Seed()
        Dim view = Open()
        ' The shared agent loop answers pending commands every half second while AgentPaused is
        ' False, as it is for this class.
        StartAgent()
        Dim grid = Find(Of DataGridView)(view, "dgv_Computers")
        MenuClick(grid, Row(grid, "BK-ONE"), "Computer_Menu_AvailableRestorePoints")
        Dim terminal = Find(Of RichTextBox)(view, "tbox_Terminal")
        Dim until = Date.Now.AddSeconds(15)
        ' The gears show while the answer is awaited.
        While Find(Of PictureBox)(view, "pbox_Gears").Visible AndAlso Date.Now < until
            Application.DoEvents()
            Threading.Thread.Sleep(100)
        End While
        Assert.Equal("cmd!!! /C wbadmin get versions", h.GetSQL("SELECT Parameters FROM commands WHERE ComputerID = 901 ORDER BY CmdID DESC LIMIT 1"))
        Assert.Contains(h.GetSQL("SELECT Output FROM commands WHERE ComputerID = 901 ORDER BY CmdID DESC LIMIT 1").Trim(), terminal.Text)
    End Sub

    <Fact>
    Public Sub ClosingWhileTheAgentIsAwaitedLeavesTheProgramRunning()
        Seed()
        Dim view = Open()
        Dim grid = Find(Of DataGridView)(view, "dgv_Computers")
        ' AnswerAfterClose pauses the agent during the action, then waits up to 30 seconds for
        ' 901's commands to be answered and four more seconds for the waiting workers, so the
        ' program has to keep running after the form is gone.
        AnswerAfterClose(901, Sub()
                                  ' Get Backup Status waits in a dialog: a timer closes it from within ShowDialog.
                                  Dim closer As New Timer With {.Interval = 3000}
                                  AddHandler closer.Tick, Sub()
                                                              closer.Stop()
                                                              Application.OpenForms.OfType(Of BackupWindowsTerminal)().Single().Close()
                                                          End Sub
                                  closer.Start()
                                  ' This blocks in the dialog until the timer closes it three
                                  ' seconds later.
                                  MenuClick(grid, Row(grid, "BK-ONE"), "Computer_Menu_GetStatus")
                                  MenuClick(grid, Row(grid, "BK-ONE"), "Computer_Menu_AvailableRestorePoints")
                                  ' The host form closes while both requests still wait for the
                                  ' paused agent.
                                  view.FindForm().Close()
                              End Sub)
    End Sub
End Class
