
' MS Safety Scans client tab. IDs 1401-1409.
Public Class SafetyScanTabTests
    ''' <summary>
    ''' ClientInit returns a TabPage, so this wraps it in a TabControl and shows it on a form. The
    ''' form comes back through f for the caller to close, and the user control on the page is
    ''' returned.
    ''' </summary>
    Private Function OpenTab(clientID As Integer, ByRef f As Form) As Control
        Dim tabs As New clsTab_SafetyScan()
        tabs.Initialize(Host())
        Dim tab = tabs.ClientInit(clientID)
        Dim tc As New TabControl()
        tc.TabPages.Add(tab)
        f = Shown(tc)
        Return tab.Controls(0)
    End Function

    ' Right-clicks the computer's row as a user does and clicks "View log".
    Private Sub ViewLog(view As Control, computerName As String)
        Dim dgv = CType(view.Controls.Find("dgv_Scans", True)(0), DataGridView)
        ' Column 2 holds the computer name; First throws if no row has it.
        Dim row = dgv.Rows.Cast(Of DataGridViewRow)().First(Function(r) r.Cells(2).Value = computerName)
        dgv.CurrentCell = row.Cells(2)
        Dim rect = dgv.GetCellDisplayRectangle(2, row.Index, False)
        ' OnMouseDown is protected, so it is invoked by reflection with a right-button event 2
        ' pixels inside the cell. The grid's mouse-down handling then runs as for a real click
        ' before the menu item is clicked.
        GetType(Control).GetMethod("OnMouseDown", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(dgv, {New MouseEventArgs(MouseButtons.Right, 1, rect.X + 2, rect.Y + 2, 0)})
        dgv.ContextMenuStrip.Items("ScanItem_ViewLog").PerformClick()
        ' Lets any log window opened by the click be created before the caller looks for it.
        Application.DoEvents()
    End Sub

    <Fact>
    Public Sub ListsTheClientsWindowsComputersWithTheirScanAndShowsTheLog()
        Dim h = Host()
        h.SetSQL("REPLACE INTO clients (ClientID, Name) VALUES (1401, 'Safety Client'); REPLACE INTO locations (LocationID, ClientID, Name) VALUES (1401, 1401, 'Safety Office');
            REPLACE INTO computers (ComputerID, ClientID, LocationID, Name, OS) VALUES (1401, 1401, 1401, 'SS-SCANNED', 'Microsoft Windows 10 Pro'), (1402, 1401, 1401, 'SS-NEVER', 'Microsoft Windows 11 Pro'), (1403, 1401, 1401, 'SS-LINUX', 'Ubuntu Linux');
            REPLACE INTO plugin_lantero_habitat_safety_scans (ComputerID, Status, ScanDate, ScanLog) VALUES (1401, 'No infection found', NOW(), 'Scan log of SS-SCANNED');")
        Dim f As Form = Nothing
        Dim view = OpenTab(1401, f)
        Dim dgv = CType(view.Controls.Find("dgv_Scans", True)(0), DataGridView)
        ' Only the Windows computers are listed, in name order. Row 0 is therefore SS-NEVER and
        ' row 1 SS-SCANNED, which the checks below rely on, with column 3 the location and column
        ' 5 the scan status.
        Assert.Equal({"SS-NEVER", "SS-SCANNED"}, dgv.Rows.Cast(Of DataGridViewRow)().Select(Function(r) CStr(r.Cells(2).Value)).ToArray())
        Assert.Equal("Safety Office", dgv(3, 1).Value)
        Assert.Equal("No infection found", dgv(5, 1).Value)
        Assert.Equal("Never scanned", dgv(5, 0).Value)
        ViewLog(view, "SS-SCANNED")
        Dim logView = Application.OpenForms.OfType(Of SafetyScanLogView)().Single()
        Assert.Equal("Scan log of SS-SCANNED", logView.Controls.Find("tbox_Log", True)(0).Text)
        ' Both forms are closed so no open SafetyScanLogView is left over for the next test's
        ' Assert.Empty.
        logView.Close()
        f.Close()
    End Sub

    <Fact>
    Public Sub AComputerNeverScannedOpensNoLog()
        Dim h = Host()
        h.SetSQL("REPLACE INTO clients (ClientID, Name) VALUES (1405, 'Safety Client 2'); REPLACE INTO locations (LocationID, ClientID, Name) VALUES (1405, 1405, 'Office');
            REPLACE INTO computers (ComputerID, ClientID, LocationID, Name, OS) VALUES (1405, 1405, 1405, 'SS-NEW', 'Microsoft Windows 10 Pro');")
        Dim f As Form = Nothing
        Dim view = OpenTab(1405, f)
        ViewLog(view, "SS-NEW")
        Assert.Empty(Application.OpenForms.OfType(Of SafetyScanLogView)())
        f.Close()
    End Sub
End Class
