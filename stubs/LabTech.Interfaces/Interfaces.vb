' Stand-in for the host's interface assembly (LabTech.Interfaces): the Control Center hands these
' types to its plugins. Only the types and members that the plugin calls are here.

Namespace LabTech.Interfaces

    Public Enum SoftTypes
        Powershel = 2
        PatchManagerScript = 49
    End Enum

    Public Enum CommandStatus
        Executed_Failed = 3
    End Enum

    Public Interface IComputer
        ReadOnly Property Name As String
        ReadOnly Property OS As String
        ReadOnly Property ClientID As Integer
        ReadOnly Property LocationID As Integer
    End Interface

    Public Interface ILocation
        ReadOnly Property Name As String
    End Interface

    Public Interface IControlCenter
        Function GetSQL(sql As String) As String
        Function SetSQL(sql As String) As Integer
        Function GetDataSet(sql As String) As DataSet
        Sub LogMessage(message As String)
        Function SendCommand(computerID As Integer, command As Integer, parameters As String) As Integer
        Function GetCommandOutput(commandID As Integer) As String
        Function GetComputer(computerID As Integer) As IComputer
    End Interface

    Public Interface IControlCenter2
        Inherits IControlCenter
        Function GetLocation(locationID As Integer) As ILocation
    End Interface

    Public Interface IControlCenter4
        Inherits IControlCenter2
        Sub OpenComputerScreen(computerID As Integer)
        Sub OpenClientScreen(clientID As Integer)
        Sub OpenLocationScreen(locationID As Integer)
    End Interface

    Public Interface IPluginBase
        Sub Initialize(Host As IControlCenter)
        Sub Decommision()
        ReadOnly Property Name As String
    End Interface

    Public Interface IControlCenterPlugin
        Inherits IPluginBase
    End Interface

    Public Interface iPlugin
        ReadOnly Property Name As String
        ReadOnly Property About As String
        ReadOnly Property Author As String
        ReadOnly Property Version As Integer
        Function IsCompatible(Objhost As IControlCenter) As Boolean
        Function IsLicensed() As Boolean
        Function IsLicensed(Objhost As IControlCenter) As Boolean
        Function Install(Objhost As IControlCenter) As Boolean
        Function Remove(Objhost As IControlCenter) As Boolean
        Property Filename As String
        Property hMD5 As String
    End Interface

    Public Interface ISync
        Inherits IControlCenterPlugin
        Sub Syncronize()
    End Interface

    Public Interface ISync2
        Inherits IControlCenterPlugin
        Sub Syncronize()
    End Interface

    Public Interface IMenu
        Inherits IControlCenterPlugin
        Function CreateMainMenu() As MenuItem()
        Function CreateToolsMenu() As MenuItem()
        Function CreateViewMenu() As MenuItem()
    End Interface

    Public Interface IPermissions
        Inherits IControlCenterPlugin
        Function GetPermissionSet(UserID As Integer, IsSuperAdmin As Boolean, UserClasses As String) As Hashtable
    End Interface

    Public Interface ITabs
        Inherits IControlCenterPlugin
        Function ConfigInit() As TabPage
        Sub ConfigClose()
        Function ClientInit(ID As Integer) As TabPage
        Sub ClientClose(ID As Integer)
        Function LocationInit(ID As Integer) As TabPage
        Sub LocationClose(ID As Integer)
        Function ComputerInit(ID As Integer) As TabPage
        Sub ComputerClose(ID As Integer)
        Function DeviceInit(ID As Integer) As TabPage
        Sub DeviceClose(ID As Integer)
        Function GroupInit(ID As Integer) As TabPage
        Sub GroupClose(ID As Integer)
        Function TicketInit(ID As Integer) As TabPage
        Sub TicketClose(ID As Integer)
        Function SearchInit() As TabPage
        Sub SearchClose()
        Function AlertsInit() As TabPage
        Sub AlertsClose()
        Function MonitorsInit() As TabPage
        Sub MonitorsClose()
    End Interface

    Public Interface IFunction
        Inherits IControlCenterPlugin
        Function Execute(parameter1 As String, parameter2 As String, parameter3 As String, parameter4 As String, ByRef userVariables As Hashtable, ByRef internalVariables As Hashtable) As String
        ReadOnly Property FunctionGUID As String
        ReadOnly Property FunctionName As String
        Function GetParameterDescriptions() As String()
        Function GetParameterNames() As String()
    End Interface

End Namespace
