' AD Passwords Expired client tab. IDs 1411-1419.
Public Class ExpiredPasswordTabTests
    Private Function OpenTab(clientID As Integer, ByRef f As Form) As Control
        Dim tabs As New clsTabs_ADPasswordExpired()
        tabs.Initialize(Host())
        Dim tab = tabs.ClientInit(clientID)
        Dim tc As New TabControl()
        ' The page's first control is the view that every lookup below searches; the form goes
        ' back through f because each test has to close it.
        tc.TabPages.Add(tab)
        f = Shown(tc)
        Return tab.Controls(0)
    End Function

    <Fact>
    Public Sub SavesTheADServerAndLdapRootAndListsAccountsWithDaysLeft()
        Dim h = Host()
        ' Client 1411 has two accounts and client 1412 has one, so a grid showing only Ann and Bob
        ' proves it filters by client.
        h.SetSQL("REPLACE INTO clients (ClientID, Name) VALUES (1411, 'AD Client'); REPLACE INTO locations (LocationID, ClientID, Name) VALUES (1411, 1411, 'HQ');
            REPLACE INTO computers (ComputerID, ClientID, LocationID, Name, OS) VALUES (1411, 1411, 1411, 'AD-DC01', 'Microsoft Windows Server 2019'), (1412, 1411, 1411, 'AD-WS01', 'Microsoft Windows 10 Pro');
            INSERT INTO plugin_lantero_habitat_expiry_email (ClientID, UPN, `Name`, DaysLeft) VALUES (1411, 'ann@corp.example', 'Ann', 12), (1411, 'bob@corp.example', 'Bob', -2), (1412, 'other@else.example', 'Other', 3);")
        Dim f As Form = Nothing
        Dim view = OpenTab(1411, f)
        Dim dgv = CType(view.Controls.Find("dgv_Accounts", True)(0), DataGridView)
        ' Bob's row comes first although Ann's was inserted first and sorts first by name, so the
        ' order is not by insertion or by name.
        Assert.Equal({"Bob", "Ann"}, dgv.Rows.Cast(Of DataGridViewRow)().Select(Function(r) CStr(r.Cells(1).Value)).ToArray())
        ' Column 3 holds the days left as text, and an account that has already expired keeps its
        ' negative count.
        Assert.Equal("-2", dgv(3, 0).Value)
        CType(view.Controls.Find("cbox_ADServer", True)(0), ComboBox).SelectedValue = 1411
        ' The apostrophe in the root checks that the value is saved intact through the SQL write.
        view.Controls.Find("tbox_LDAPRoot", True)(0).Text = "DC=corp,DC=o'brien"
        CType(view.Controls.Find("btn_Save", True)(0), Button).PerformClick()
        ' Save stores the combo's SelectedValue, which is the ComputerID, not the name the combo
        ' shows.
        Assert.Equal("1411", h.GetSQL("SELECT ComputerID FROM plugin_lantero_habitat_expiry_configure WHERE ClientID = 1411"))
        Assert.Equal("DC=corp,DC=o'brien", h.GetSQL("SELECT LDAPRoot FROM plugin_lantero_habitat_expiry_configure WHERE ClientID = 1411"))
        f.Close()
    End Sub

    <Fact>
    Public Sub ShowsTheSavedConfigurationAndSavingAgainKeepsOneRow()
        Dim h = Host()
        ' The saved configuration already points at the second server, 1416, so loading it has to
        ' select that server and not the first one in the list.
        h.SetSQL("REPLACE INTO clients (ClientID, Name) VALUES (1415, 'AD Client 2'); REPLACE INTO locations (LocationID, ClientID, Name) VALUES (1415, 1415, 'HQ');
            REPLACE INTO computers (ComputerID, ClientID, LocationID, Name, OS) VALUES (1415, 1415, 1415, 'AD2-DC01', 'Microsoft Windows Server 2022'), (1416, 1415, 1415, 'AD2-DC02', 'Microsoft Windows Server 2022');
            REPLACE INTO plugin_lantero_habitat_expiry_configure (ClientID, ComputerID, LDAPRoot, LastRun) VALUES (1415, 1416, 'DC=two,DC=example', NOW());")
        Dim f As Form = Nothing
        Dim view = OpenTab(1415, f)
        Dim server = CType(view.Controls.Find("cbox_ADServer", True)(0), ComboBox)
        Assert.Equal(1416, CInt(server.SelectedValue))
        Assert.Equal("DC=two,DC=example", view.Controls.Find("tbox_LDAPRoot", True)(0).Text)
        server.SelectedValue = 1415
        CType(view.Controls.Find("btn_Save", True)(0), Button).PerformClick()
        ' Saving a second time for the same client leaves one row, changed to the newly chosen
        ' server.
        Assert.Equal("1", h.GetSQL("SELECT COUNT(*) FROM plugin_lantero_habitat_expiry_configure WHERE ClientID = 1415"))
        Assert.Equal("1415", h.GetSQL("SELECT ComputerID FROM plugin_lantero_habitat_expiry_configure WHERE ClientID = 1415"))
        f.Close()
    End Sub
End Class
