' The main window (View > Habitat) and the tool windows it opens. IDs 500-599.

Public Class HabitatControlTests
    ''' <summary>
    ''' These flags reach non-public instance members through reflection: OnClick, OnDropDownClosed
    ''' and the script manager's menu properties.
    ''' </summary>
    Private Shared ReadOnly Hidden As BindingFlags = BindingFlags.NonPublic Or BindingFlags.Instance

    ' Opens the window the way the host does: through the View menu item of clsMenus.
    Private Shared Function OpenHabitat(menu As clsMenus) As HabitatControl
        ' Clicking the first View item opens the window; DoEvents lets it finish showing, and
        ' Single fails if no Habitat window is open or if more than one is.
        menu.Initialize(TestHost.Host())
        menu.CreateViewMenu()(0).PerformClick()
        Application.DoEvents()
        Return Application.OpenForms.OfType(Of HabitatControl)().Single()
    End Function

    Private Shared Function Find(Of T As Control)(f As Control, name As String) As T
        ' The search covers the whole control tree and takes the first match, so a missing name
        ' throws on the index and a wrong type fails the cast.
        Return DirectCast(f.Controls.Find(name, True)(0), T)
    End Function

    ' PictureBoxes, panels and labels have no PerformClick.
    Private Shared Sub Click(c As Control)
        ' Raising the protected Control.OnClick fires the Click handlers just as a user's click
        ' would; DoEvents then processes any window those handlers open.
        GetType(Control).GetMethod("OnClick", Hidden).Invoke(c, {EventArgs.Empty})
        Application.DoEvents()
    End Sub

    Private Shared Function Opened(Of T As Form)() As T
        ' Single throws when no form of type T is open or when several are, so each test has to
        ' close the windows it opens.
        Return Application.OpenForms.OfType(Of T)().Single()
    End Function

    Private Shared Function Value(c As Chart, label As String) As Double
        ' DataBind first refreshes the points from the chart's data source; a label with no point
        ' counts as 0, so a status that had no tickets before starts from 0.
        c.DataBind()
        Dim p = c.Series("Series1").Points.FirstOrDefault(Function(x) x.AxisLabel = label)
        Return If(p Is Nothing, 0, p.YValues(0))
    End Function

    <Fact>
    Public Sub ViewHabitatShowsOneWindowBringsItBackAndRebuildsAClosedOne()
        Dim menu As New clsMenus()
        Dim first = OpenHabitat(menu)
        ' A second click on the menu has to bring back the open window, not build another one.
        menu.CreateViewMenu()(0).PerformClick()
        Assert.Same(first, Application.OpenForms.OfType(Of HabitatControl)().Single())
        ' The help label switches the window's tab group to the About tab.
        Click(Find(Of Label)(first, "lbl_Help"))
        Assert.Equal("AboutTab", Find(Of TabControl)(first, "HabitatTabGroup").SelectedTab.Name)
        first.Close()
        ' Once the first window is closed, the same menu item builds a new instance.
        Dim second = OpenHabitat(menu)
        Assert.NotSame(first, second)
        menu.Decommision()
    End Sub

    <Fact>
    Public Sub DashboardRefreshCountsTheInsertedTicketsAndAgents()
        Dim h = TestHost.Host()
        Dim menu As New clsMenus()
        Dim f = OpenHabitat(menu)
        Try
            Dim tickets = Find(Of Chart)(f, "Chart2"), servers = Find(Of Chart)(f, "Chart6")
            ' The counts are read before the inserts and compared as differences, so other rows in
            ' the shared database do not matter.
            Dim before = {Value(tickets, "New"), Value(tickets, "Open"), Value(tickets, "Stalled"), Value(servers, "All"), Value(servers, "Offline")}
            Dim newAgents = CInt(Find(Of Label)(f, "lbl_NewAgentsThisMonth").Text)
            ' Ticket statuses 1,1,2,3,3,3 give +2 New, +1 Open and +3 Stalled; servers 500 and 501
            ' give +2 All, and 501, last seen an hour ago, gives +1 Offline.
            h.SetSQL("INSERT INTO tickets (TicketID, Status) VALUES (500, 1), (501, 1), (502, 2), (503, 3), (504, 3), (505, 3);" &
                     "INSERT INTO computers (ComputerID, ClientID, LocationID, Name, OS, LastContact, DateAdded) VALUES " &
                     "(500, 500, 500, 'srv-500', 'Windows Server 2022', NOW(), NOW()), (501, 500, 500, 'srv-501', 'Windows Server 2019', NOW() - INTERVAL 1 HOUR, NOW()), " &
                     "(502, 500, 500, 'ws-502', 'Windows 10 Pro', NOW(), NOW() - INTERVAL 1 YEAR);" &
                     "INSERT INTO users (UserID, Name) VALUES (500, 'Biller 500'); INSERT INTO timeslips (ID, UserID, Hours, `Date`) VALUES (500, 500, 2, CURDATE());")
            ' The refresh icon is a PictureBox, so it is clicked through OnClick.
            Click(Find(Of PictureBox)(f, "pbox_RefreshDashboard"))
            Assert.Equal({before(0) + 2, before(1) + 1, before(2) + 3, before(3) + 2, before(4) + 1},
                         {Value(tickets, "New"), Value(tickets, "Open"), Value(tickets, "Stalled"), Value(servers, "All"), Value(servers, "Offline")})
            Assert.Equal("Tickets by Status", tickets.Titles(0).Text)
            ' Only agents added this calendar month count as new.
            Assert.Equal(newAgents + 2, CInt(Find(Of Label)(f, "lbl_NewAgentsThisMonth").Text))
            ' A timeslip dated today without a time counts as today's.
            Assert.Equal(2, Value(Find(Of Chart)(f, "Chart10"), "Biller 500"))
        Finally
            ' The inserted rows are removed even when an assertion fails, so the next run's
            ' differences start from the same base.
            h.SetSQL("DELETE FROM tickets WHERE TicketID BETWEEN 500 AND 505; DELETE FROM computers WHERE ComputerID BETWEEN 500 AND 502; DELETE FROM users WHERE UserID = 500; DELETE FROM timeslips WHERE ID = 500;")
            menu.Decommision()
        End Try
    End Sub

    <Fact>
    Public Sub LinuxPanelListsOnlyLinuxComputers()
        Dim h = TestHost.Host()
        Dim menu As New clsMenus()
        Dim f = OpenHabitat(menu)
        ' Both computers belong to client 500; only the Debian one may show in the Linux viewer.
        h.SetSQL("INSERT INTO computers (ComputerID, ClientID, LocationID, Name, OS) VALUES (510, 500, 500, 'lnx-510', 'Debian GNU/Linux 12'), (511, 500, 500, 'ws-511', 'Windows 10 Pro');")
        Try
            Click(Find(Of Label)(f, "lbl_LinuxAgentsCount"))
            Dim viewer = Opened(Of HabitatConsoleAgentOSViewer)()
            ' Column 4 of the agents grid holds the computer name.
            Dim names = Find(Of DataGridView)(viewer, "dgv_Agents").Rows.Cast(Of DataGridViewRow)().Select(Function(r) CStr(r.Cells(4).Value)).ToList()
            Assert.Contains("lnx-510", names)
            Assert.DoesNotContain("ws-511", names)
            viewer.Close()
        Finally
            h.SetSQL("DELETE FROM computers WHERE ComputerID IN (510, 511);")
            menu.Decommision()
        End Try
    End Sub

    <Fact>
    Public Sub AgentStatusShowsAndSavesRetentionAndTheCollectionSwitch()
        Dim h = TestHost.Host()
        ' The seed sets retention to 45 and turns the collection service off, so the window has
        ' known values to show.
        h.SetSQL("REPLACE INTO plugin_lantero_habitat_properties (`Name`,`Value`) VALUES ('AgentStatusRetention','45'), ('AgentStatusService','0');")
        Dim menu As New clsMenus()
        Click(Find(Of PictureBox)(OpenHabitat(menu), "pbox_AgentStatusHistory"))
        Dim w = Opened(Of AgentStatus)()
        Dim retention = Find(Of ComboBox)(w, "cbox_RetentionPeriod")
        Assert.Equal("45", retention.SelectedItem)
        retention.SelectedItem = "90"
        ' Retention is saved when the drop-down closes, not when the selection changes, so the
        ' test raises OnDropDownClosed after setting the item.
        GetType(ComboBox).GetMethod("OnDropDownClosed", Hidden).Invoke(retention, {EventArgs.Empty})
        Assert.Equal("90", h.GetSQL("SELECT Value FROM plugin_lantero_habitat_properties WHERE Name = 'AgentStatusRetention'"))
        Dim collect = Find(Of CheckBox)(w, "cbox_AgentDataCollection")
        ' The checkbox writes its value as soon as it changes: 1 when checked, 0 when cleared.
        collect.Checked = True
        Assert.Equal("1", h.GetSQL("SELECT Value FROM plugin_lantero_habitat_properties WHERE Name = 'AgentStatusService'"))
        collect.Checked = False
        Assert.Equal("0", h.GetSQL("SELECT Value FROM plugin_lantero_habitat_properties WHERE Name = 'AgentStatusService'"))
        w.Close()
        menu.Decommision()
    End Sub

    <Fact>
    Public Sub AgentStatusHistoryTimelineHasOnePointPerDate()
        Dim h = TestHost.Host()
        ' There are two readings a month apart, each at 10:00, for computer 520.
        h.SetSQL("INSERT INTO plugin_lantero_habitat_agent_status (ComputerID, EntryDate, OnlineAgents) VALUES (520, '2020-11-14 10:00:00', 5), (520, '2020-12-14 10:00:00', 7);")
        Dim w As New AgentStatus(h)
        w.Show()
        Dim graphs = Find(Of ComboBox)(w, "cbox_ViewGraphs")
        graphs.SelectedItem = "History Timeline"
        ' Choosing the graph also takes effect only when the drop-down closes.
        GetType(ComboBox).GetMethod("OnDropDownClosed", Hidden).Invoke(graphs, {EventArgs.Empty})
        Dim labels = Find(Of Chart)(w, "Chart_HistoryTimeline").Series("Online").Points.Select(Function(p) p.AxisLabel).ToList()
        w.Close()
        h.SetSQL("DELETE FROM plugin_lantero_habitat_agent_status WHERE ComputerID = 520")
        ' The expected labels come from CStr of date literals, so they follow the machine's date
        ' format and show no time of day.
        Assert.Contains(CStr(#11/14/2020#), labels)
        Assert.Contains(CStr(#12/14/2020#), labels)
    End Sub

    <Fact>
    Public Sub ScriptManagerLockSetsBit16AndUnlockClearsIt()
        Dim h = TestHost.Host()
        ' The script starts with flags 2, so locking and unlocking can be checked against a bit
        ' that is already set.
        h.SetSQL("REPLACE INTO lt_scripts (ScriptID, ScriptName, ScriptFlags) VALUES (500, 'Habitat Test 500', 2);")
        Dim menu As New clsMenus()
        Click(Find(Of PictureBox)(OpenHabitat(menu), "PictureBox4"))
        Dim w = Opened(Of LTScriptManagerConsole)()
        Try
            Dim grid = Find(Of DataGridView)(w, "dgv_LTScripts")
            ' This makes the current cell column 3 of the row whose ID is 500; it runs again
            ' before unlock so that action also targets row 500.
            Dim pick = Sub() grid.CurrentCell = grid.Rows.Cast(Of DataGridViewRow)().First(Function(r) CStr(r.Cells(0).Value) = "500").Cells(3)
            pick()
            ' The lock item is reached through a non-public property on the console, read by
            ' reflection.
            DirectCast(GetType(LTScriptManagerConsole).GetProperty("StripMenu_LockScript", Hidden).GetValue(w), ToolStripMenuItem).PerformClick()
            ' Locking gives 2 Or 16 = 18, and unlocking below returns 2, so the bit that was
            ' already set is left alone.
            Assert.Equal("18", h.GetSQL("SELECT ScriptFlags FROM lt_scripts WHERE ScriptID = 500"))
            pick()
            DirectCast(GetType(LTScriptManagerConsole).GetProperty("StripMenu_UnlockScript", Hidden).GetValue(w), ToolStripMenuItem).PerformClick()
            Assert.Equal("2", h.GetSQL("SELECT ScriptFlags FROM lt_scripts WHERE ScriptID = 500"))
        Finally
            w.Close()
            h.SetSQL("DELETE FROM lt_scripts WHERE ScriptID = 500;")
            menu.Decommision()
        End Try
    End Sub

    <Fact>
    Public Sub LicenseDialogStoresTheKeyUnderValidity()
        Dim h = TestHost.Host()
        Dim menu As New clsMenus()
        Click(Find(Of PictureBox)(OpenHabitat(menu), "pbox_LicenseDialog"))
        Dim w = Opened(Of LicenseDialogForm)()
        ' The key holds a single quote and a backslash, so the stored value has to match it
        ' character for character.
        Find(Of TextBox)(w, "tbox_LicenseKey").Text = "KEY-5'0\0"
        Find(Of Button)(w, "btn_Save").PerformClick()
        Assert.Equal("KEY-5'0\0", h.GetSQL("SELECT Value FROM plugin_lantero_habitat_properties WHERE Name = 'Validity'"))
        ' Save also closes and disposes the dialog.
        Assert.True(w.IsDisposed)
        menu.Decommision()
    End Sub
End Class
