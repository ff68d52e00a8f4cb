' Map Drives tab, MapDriveForm and the Config tab of clsTabs_MapDrives. IDs 1220-1239.
Public Class MapDriveTests
    <Fact>
    Public Sub MapADriveOnASelectedComputerSchedulesTheMapping()
        Dim h = TestHost.Host()
        ' Client 1220 has two Windows computers and one Linux computer; the Mapper script row is
        ' present for the schedule to refer to.
        h.SetSQL("INSERT INTO clients (ClientID, Name) VALUES (1220, 'Map Drives A'); INSERT INTO computers (ComputerID, ClientID, LocationID, Name, OS) VALUES (1220, 1220, 1, 'M-WS1', 'Microsoft Windows 10 Pro'), (1221, 1220, 1, 'M-WS2', 'Microsoft Windows 11 Pro'), (1222, 1220, 1, 'M-LNX', 'Ubuntu Linux');" &
                 "INSERT IGNORE INTO lt_scripts (ScriptID, ScriptName) VALUES (1220, 'Habitat Map Drives Mapper')")
        Dim tabs As New clsTabs_MapDrives()
        tabs.Initialize(h)
        Dim v = Assert.IsType(Of MapDriveClientView)(tabs.ClientInit(1220).Controls(0))
        Using f = TestHost.Shown(v)
            Dim grid = CType(v.Controls.Find("dgv_Computers", True)(0), DataGridView)
            ' Two rows: the Linux computer is left out of the grid.
            Assert.Equal(2, grid.Rows.Count)
            ' The second row is M-WS2, so the mapping has to go to computer 1221.
            grid.CurrentCell = grid.Rows(1).Cells(1)
            CType(v.Controls.Find("btn_MapDrive", True)(0), Button).PerformClick()
            ' The button opens a MapDriveForm, and Using disposes it after the mapping.
            Using mf = Application.OpenForms.OfType(Of MapDriveForm)().Single()
                Application.DoEvents()
                CType(mf.Controls.Find("cbox_DriveLetter", True)(0), ComboBox).SelectedItem = "S"
                CType(mf.Controls.Find("tbox_NetPath", True)(0), TextBox).Text = "\\files\shared"
                ' Answering No here gives CONSOLE=0 in the parameters.
                CType(mf.Controls.Find("rb_MapClient_No", True)(0), RadioButton).Checked = True
                CType(mf.Controls.Find("btn_MapIt", True)(0), Button).PerformClick()
            End Using
        End Using
        ' Exactly one schedule exists, for 1221: the letter gets a colon, persistence is /p:yes,
        ' and the user, password and saved-credentials fields are empty.
        Assert.Equal("1221|MYCMD=MAP|DRIVE=S:|NETPATH=\\files\shared|PERSIST=/p:yes|USER=|PASSWORD=|SAVECREDS=|CONSOLE=0", h.GetSQL("SELECT GROUP_CONCAT(CONCAT(ComputerID, '|', Parameters)) FROM scheduledscripts WHERE ComputerID BETWEEN 1220 AND 1222"))
    End Sub

    <Fact>
    Public Sub MapItReportsAnEmptyPathAndSchedulesNothing()
        Dim h = TestHost.Host()
        ' The form is built directly for client and computer 1225, without a tab.
        Using mf As New MapDriveForm(h, 1225, 1225)
            mf.Show()
            Application.DoEvents()
            CType(mf.Controls.Find("btn_MapIt", True)(0), Button).PerformClick()
            ' An empty path writes this message to the form's terminal box instead of scheduling.
            Assert.Contains("You need to provide a Network mapping", mf.Controls.Find("tbox_terminal", True)(0).Text)
        End Using
        Assert.Equal("0", h.GetSQL("SELECT COUNT(*) FROM scheduledscripts WHERE ComputerID = 1225"))
    End Sub

    <Fact>
    Public Sub ConfigInitReturnsTheHabitatTabHoldingUserControlTab()
        ' Not shown: showing it would run its licence check.
        Dim tabs As New clsTabs_MapDrives()
        tabs.Initialize(TestHost.Host())
        Dim page = tabs.ConfigInit()
        ' The page is titled Habitat and holds one UserControlTab docked to fill it.
        Assert.Equal("Habitat", page.Text)
        Assert.Equal(DockStyle.Fill, Assert.IsType(Of UserControlTab)(page.Controls(0)).Dock)
    End Sub
End Class
