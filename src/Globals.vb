''' <summary>
''' Holds the plugin's shared constants. mVersion is appended to the tab name and to error log lines
''' in clsTabs_MapDrives. curVersion is shown in the UserControlTab version label and is the last
''' field of the string built by CheckLicense. LTLicense is both a field of that string and the
''' title of its message boxes. The rest are dotted version strings for individual scripts.
''' </summary>
Module Globals
    ''' <summary>
    ''' As a Double, 1 concatenated with &amp; gives "1" rather than "1.0", so the tab name reads
    ''' "Habitat Config v1".
    ''' </summary>
    Public Const mVersion As Double = 1
    Public Const mAuthor = "Alex Morgan"
    Public Const PluginName = "Habitat"
    Public Const PGUID = "7AAAB14E-51F9-4C79-9735-DE03AFBAEE2C"
    Public Const LTLicense As String = "Habitat - A ConnectWise Automate environment management plugin"
    Public Const curVersion As String = "1.0.1.3"

    'Habitat App Versions
    Public Const HabitatFunctionVersion = "2"

    'Script Versions
    Public Const StalledAgentsScriptVersion = "1.0.0.64"
    Public Const AnnounceMaintenanceScriptVersion = "1.0.0.64"
    Public Const OSUpgradeScriptVersion = "1.0.0.63"
    Public Const MapDriveScriptVersion = "1.0.0.5"
    Public Const PrinterStatusScriptVersion = "1.0.0.64"
    Public Const ADPasswordScriptVersion = "1.0.0.64"
    Public Const LUMScriptVersion = "1.0.0.69"
    Public Const LAGMScriptVersion = "1.0.0.64"
    Public Const POSHScriptVersion = "1.0.0.25"
    Public Const APPManageScriptVersion = "1.0.1.2"
    Public Const BrewManageScriptVersion = "1.0.0.31"
    Public Const MacUpdateManageScriptVersion = "1.0.0.33"
    Public Const NETScanScriptVersion = "1.0.0.66"
    Public Const GhostFileScriptVersion = "1.0.1.1"
    Public Const BackupWindowsScriptVersion = "1.0.0.67"
    Public Const WifiScannerScriptVersion = "1.0.0.72"
    Public Const PatchMaticScriptVersion = "1.0.0.73"
    Public Const SafetyScanScriptVersion = "1.0.0.79"




End Module
