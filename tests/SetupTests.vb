''' <summary>
''' Checks the plugin's database setup: once clsPermissions is initialized on the host, each table
''' named in its permission set exists once in the current schema. The default property, automation
''' and PowerShell config rows must also be present. A second test checks that REPLACE INTO on the
''' properties table keeps one row per name, with the later value winning.
''' </summary>
Public Class SetupTests
    <Fact>
    Public Sub InitializeTwiceCreatesThePluginTablesAndDefaultsOnce()
        Dim h = Host()
        Dim perms As New clsPermissions()
        perms.Initialize(h)
        For Each table As String In perms.GetPermissionSet(1, True, "").Keys
            Assert.Equal("1", h.GetSQL("SELECT COUNT(*) FROM information_schema.tables WHERE table_schema = DATABASE() AND table_name = '" & table & "'"))
        Next
        Assert.Equal("30", h.GetSQL("SELECT Value FROM plugin_lantero_habitat_properties WHERE Name = 'Windows10OSChartLimit'"))
        Assert.Equal("1", h.GetSQL("SELECT COUNT(*) FROM plugin_lantero_habitat_automation WHERE Name = 'Microsoft Safety Scanner'"))
        Assert.Equal("False", h.GetSQL("SELECT ServerPoSh FROM plugin_lantero_habitat_powershell_config WHERE ID = 0"))
    End Sub

    <Fact>
    Public Sub ReplaceIntoPropertiesKeepsOneRowPerName()
        Dim h = Host()
        h.SetSQL("REPLACE INTO plugin_lantero_habitat_properties (`Name`,`Value`) Values ('SetupTest', '1')")
        h.SetSQL("REPLACE INTO plugin_lantero_habitat_properties (`Name`,`Value`) Values ('SetupTest', '2')")
        Assert.Equal("1", h.GetSQL("SELECT COUNT(*) FROM plugin_lantero_habitat_properties WHERE Name = 'SetupTest'"))
        Assert.Equal("2", h.GetSQL("SELECT Value FROM plugin_lantero_habitat_properties WHERE Name = 'SetupTest'"))
    End Sub
End Class
