' Printer Status tab and ExcludeListForm. IDs 1240-1259.
Public Class PrinterStatusTests
    <Fact>
    Public Sub PrinterViewHidesPrintersMatchingTheExcludeList()
        Dim h = TestHost.Host()
        ' Client 1240's exclude list holds 'pdf', an empty line and 'FAX'. It must hide 'Microsoft
        ' Print to PDF' and 'Fax' regardless of case, and the empty line must not hide every
        ' printer, leaving only the LaserJet. Client 1241's printer must not appear.
        h.SetSQL("INSERT INTO clients (ClientID, Name) VALUES (1240, 'Printers A'), (1241, 'Printers B'); INSERT INTO computers (ComputerID, ClientID, LocationID, Name, OS) VALUES (1240, 1240, 1, 'P-WS1', 'Microsoft Windows 10 Pro'), (1241, 1241, 1, 'P-WS2', 'Microsoft Windows 10 Pro');" &
                 "INSERT INTO plugin_lantero_habitat_printerstatus_agent (ComputerID, Name, Status) VALUES (1240, 'HP LaserJet Front', 'Ready'), (1240, 'Microsoft Print to PDF', 'Ready'), (1240, 'Fax', 'Offline'), (1241, 'Other Client Printer', 'Ready');" &
                 "INSERT INTO plugin_lantero_habitat_printerstatus_clients (ClientID, ExcludeList) VALUES (1240, 'pdf" & vbCrLf & vbCrLf & "FAX" & vbCrLf & "')")
        Dim tabs As New clsTabs_PrinterStatus()
        tabs.Initialize(h)
        Dim v = Assert.IsType(Of PrinterStatus_Client_uc)(tabs.ClientInit(1240).Controls(0))
        Using f = TestHost.Shown(v)
            Dim grid = CType(v.Controls.Find("dgv_Printers", True)(0), DataGridView)
            Assert.Equal(1, grid.Rows.Count)
            Assert.Equal("HP LaserJet Front", grid.Rows(0).Cells(1).Value)
        End Using
    End Sub

    <Fact>
    Public Sub ExcludeListFormStoresTheList()
        Dim h = TestHost.Host()
        ' Shown and pumped with DoEvents so the form loads before its controls are used.
        Using ef As New ExcludeListForm(h, 1245)
            ef.Show()
            Application.DoEvents()
            ef.Controls.Find("tbox_ExcludeList", True)(0).Text = "PDF" & vbCrLf & "O'Neil\Fax"
            CType(ef.Controls.Find("btn_ExcludeListSave", True)(0), Button).PerformClick()
        End Using
        ' The apostrophe and backslash come back unchanged, and each line ends with
        ' Environment.NewLine, the last one included.
        Assert.Equal("PDF" & Environment.NewLine & "O'Neil\Fax" & Environment.NewLine, h.GetSQL("SELECT ExcludeList FROM plugin_lantero_habitat_printerstatus_clients WHERE ClientID = 1245"))
    End Sub
End Class
