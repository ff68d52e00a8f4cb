'------------------------------------------------------------------------------
' Strongly typed access to the resources in My Project\Resources.resx.
'------------------------------------------------------------------------------

Namespace My.Resources

    <Global.Microsoft.VisualBasic.HideModuleName()>
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    resourceMan = New Global.System.Resources.ResourceManager("Habitat.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property Habitat_house_trans() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Habitat_house_trans"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Habitat_logo() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Habitat_logo"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property GearAnimate2() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("GearAnimate2"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property _stop() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("_stop"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property add() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("add"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property bullet_green() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("bullet_green"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property bullet_red() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("bullet_red"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property check_off() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("check_off"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property check_on() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("check_on"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property error_on() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("error_on"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property locked() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("locked"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property unlocked() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("unlocked"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property delete() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("delete"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property down() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("down"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property edit() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("edit"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property help() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("help"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property remove() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("remove"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property rescan() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("rescan"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property save() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("save"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property schedule() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("schedule"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property settings() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("settings"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property squid() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("squid"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property stats() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("stats"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property success() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("success"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property up() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("up"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property warning() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("warning"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property LTClientPrep() As String
            Get
                Return ResourceManager.GetString("LTClientPrep")
            End Get
        End Property

        Friend ReadOnly Property DisplayVersions() As String
            Get
                Return ResourceManager.GetString("DisplayVersions")
            End Get
        End Property

        Friend ReadOnly Property HabitatADPasswordScan() As String
            Get
                Return ResourceManager.GetString("HabitatADPasswordScan")
            End Get
        End Property

        Friend ReadOnly Property System_Management_Automation() As Byte()
            Get
                Return CType(ResourceManager.GetObject("System_Management_Automation"), Byte())
            End Get
        End Property
    End Module
End Namespace
