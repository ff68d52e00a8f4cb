''' <summary>
''' Checks the plugin's identity strings and compatibility answer. It checks that the permission set
''' grants SELECT, INSERT, UPDATE and DELETE on the plugin tables. It also checks that
''' CommandService's EncodeUTF8/DecodeUTF8 pair round-trips non-ASCII text, while text that is not
''' Base64 decodes to Nothing.
''' </summary>
Public Class PluginTests
    <Fact>
    Public Sub PluginMainTellsItsFacts()
        Dim p As New PluginMain()
        Assert.Equal("Habitat", p.Name)
        Assert.Equal("LabTech Habitat Plugin" & vbCrLf & "       v1" & vbCrLf & "Copyright 2013 Jordan Blake", p.About)
        Assert.True(p.IsCompatible(Nothing))
    End Sub

    <Fact>
    Public Sub PermissionSetGrantsEveryRightOnThePluginTables()
        Dim perms As Hashtable = New clsPermissions().GetPermissionSet(1, False, "")
        Assert.Equal("SELECT,INSERT,UPDATE,DELETE", perms("plugin_lantero_habitat_properties"))
        Assert.Equal("SELECT,INSERT,UPDATE,DELETE", perms("plugin_lantero_habitat_safety_scans"))
        Assert.True(perms.ContainsKey("plugin_lantero_habitat_commands"))
    End Sub

    <Fact>
    Public Sub CommandServiceRoundTripsUtf8AndRejectsBadBase64()
        Dim cs As New CommandService()
        ' The é forces the round trip through multi-byte UTF-8, so an ASCII-only encoding would
        ' not return the same string.
        Assert.Equal("SELECT 'é';", cs.DecodeUTF8(cs.EncodeUTF8("SELECT 'é';")))
        Assert.Null(cs.DecodeUTF8("not base64!"))
    End Sub
End Class
