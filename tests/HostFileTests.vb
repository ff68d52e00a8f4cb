' Host File Manager: client view, computer view and its tab class. IDs 1200-1219.
Public Class HostFileTests
    Private Shared Function Box(view As Control, name As String) As TextBox
        ' The first TextBox with this name anywhere under the view; a missing name throws.
        Return CType(view.Controls.Find(name, True)(0), TextBox)
    End Function

    <Fact>
    Public Sub ClientViewShowsTheFirstComputersFilesWhenShown()
        Dim h = TestHost.Host()
        ' Client 1200 has three Windows computers and one Linux computer; only A-WS and B-WS have
        ' stored host files, kept Base64-encoded.
        h.SetSQL("INSERT INTO clients (ClientID, Name) VALUES (1200, 'Host Files A'); INSERT INTO computers (ComputerID, ClientID, LocationID, Name, OS) VALUES (1200, 1200, 1, 'A-WS', 'Microsoft Windows 10 Pro'), (1201, 1200, 1, 'B-WS', 'Microsoft Windows 11 Pro'), (1202, 1200, 1, 'A-LNX', 'Ubuntu Linux'), (1204, 1200, 1, 'C-WS', 'Microsoft Windows 11 Pro');" &
                 "INSERT INTO plugin_lantero_habitat_ghostfile_files (ClientID, ComputerID, HostFile) VALUES (1200, 1200, '" & Base64("127.0.0.1 a-ws") & "'), (1200, 1201, '" & Base64("127.0.0.1 b-ws") & "')")
        Dim v As New GhostFilesClientView(1200, h)
        Using f = TestHost.Shown(v)
            Dim list = CType(v.Controls.Find("lbox_Workstations", True)(0), ListBox)
            ' Three items: the Linux computer, A-LNX, is left out of the list.
            Assert.Equal(3, list.Items.Count)
            ' Once shown, the view selects the first computer and decodes its stored host file
            ' into the box.
            Assert.Equal("127.0.0.1 a-ws", Box(v, "tbox_HostFile").Text)
            ' C-WS has no stored files: its boxes are empty.
            list.ClearSelected()
            list.SelectedIndex = 2
            Assert.Equal("", Box(v, "tbox_HostFile").Text)
        End Using
    End Sub

    <Fact>
    Public Sub ClientViewLoadsTheClientsSavedFilesBack()
        Dim h = TestHost.Host()
        ' Stored as the view's Save stores it: one row per client, no ComputerID.
        h.SetSQL("INSERT INTO clients (ClientID, Name) VALUES (1203, 'Host Files B'); INSERT INTO computers (ComputerID, ClientID, LocationID, Name, OS) VALUES (1203, 1203, 1, 'C-WS', 'Microsoft Windows 10 Pro');" &
                 "INSERT IGNORE INTO plugin_lantero_habitat_ghostfile_client_files (`ClientID`,`ServicesFile`,`LastUpdate`) Values ('1203','" & Base64("http 80/tcp") & "',NOW())")
        Dim v As New GhostFilesClientView(1203, h)
        Using f = TestHost.Shown(v)
            ' The client-level services file is decoded from its Base64 column when the view is
            ' shown.
            Assert.Equal("http 80/tcp", Box(v, "tbox_ServicesFile").Text)
        End Using
    End Sub

    <Fact>
    Public Sub ComputerTabSavesTheOpenFileAndSchedulesForItsComputerOnly()
        Dim h = TestHost.Host()
        ' Computer 1210 is Windows and 1211 is Linux; 1210 starts with a stored host file and one
        ' UPDATEHOSTFILE schedule for the maintenance script.
        h.SetSQL("INSERT INTO clients (ClientID, Name) VALUES (1210, 'Host Files C'); INSERT INTO computers (ComputerID, ClientID, LocationID, Name, OS) VALUES (1210, 1210, 1, 'D-WS', 'Microsoft Windows 10 Pro'), (1211, 1210, 1, 'D-LNX', 'Ubuntu Linux');" &
                 "INSERT IGNORE INTO lt_scripts (ScriptID, ScriptName) VALUES (1210, 'Habitat GhostFile Maintenance');" &
                 "INSERT INTO plugin_lantero_habitat_ghostfile_files (ClientID, ComputerID, HostFile) VALUES (1210, 1210, '" & Base64("10.1.1.1 files") & "');" &
                 "INSERT INTO scheduledscripts (ComputerID, ScriptID, Parameters) SELECT 1210, ScriptId, 'MYCMD=UPDATEHOSTFILE|' FROM lt_scripts WHERE ScriptName = 'Habitat GhostFile Maintenance' LIMIT 1")
        Dim tabs As New clsTabs_GhostFile()
        tabs.Initialize(h)
        ' The Linux computer gets no tab, and ComputerInit returns Nothing for it.
        Assert.Null(tabs.ComputerInit(1211))
        Dim page = tabs.ComputerInit(1210)
        Dim v = Assert.IsType(Of GhostFilesAgentConsole)(page.Controls(0))
        Using f = TestHost.Shown(v)
            Assert.Equal("10.1.1.1 files", Box(v, "tbox_HostFile").Text)
            ' The second inner tab holds the LMHOSTS file, so Save stores that box.
            CType(v.Controls.Find("TabControl1", True)(0), TabControl).SelectedIndex = 1
            Box(v, "tbox_LMHostFile").Text = "10.1.1.2 LMHOSTS #PRE"
            CType(v.Controls.Find("btn_SaveFile", True)(0), Button).PerformClick()
            ' Save encodes the LMHOSTS text, keeps the stored host file unchanged and fills in the
            ' computer's client, 1210.
            Assert.Equal(Base64("10.1.1.2 LMHOSTS #PRE") & "|" & Base64("10.1.1.1 files") & "|1210", h.GetSQL("SELECT CONCAT(LMHostFile, '|', HostFile, '|', ClientID) FROM plugin_lantero_habitat_ghostfile_files WHERE ComputerID = 1210"))
            ' The earlier UPDATEHOSTFILE schedule is gone, and only the LMHOSTS update is
            ' scheduled for this computer.
            Assert.Equal("MYCMD=UPDATELMHOSTSFILE|", h.GetSQL("SELECT GROUP_CONCAT(Parameters) FROM scheduledscripts WHERE ComputerID = 1210"))
            CType(v.Controls.Find("btn_FetchFiles", True)(0), Button).PerformClick()
            ' Fetch adds a second schedule after the first instead of replacing it.
            Assert.Equal("MYCMD=UPDATELMHOSTSFILE|,MYCMD=FETCHFILES|", h.GetSQL("SELECT GROUP_CONCAT(Parameters ORDER BY ScheduleID) FROM scheduledscripts WHERE ComputerID = 1210"))
        End Using
    End Sub
End Class
