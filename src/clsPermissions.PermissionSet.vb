Imports LabTech.Interfaces

Partial Public Class clsPermissions
    Implements IPermissions

    Public Function GetPermissionSet(ByVal UserID As Integer, ByVal IsSuperAdmin As Boolean, ByVal UserClasses As String) As Collections.Hashtable Implements IPermissions.GetPermissionSet
        'Permissions format is TABLE NAME, COMMA DELIMITED actions allowed to perform
        Dim objList As New Collections.Hashtable
        Try
            objList.Add("plugin_lantero_habitat_functions_list", "SELECT,INSERT,UPDATE,DELETE")

            ' Groups data
            objList.Add("plugin_lantero_habitat_groups", "SELECT,INSERT,UPDATE,DELETE")

            ' Log data
            objList.Add("plugin_lantero_habitat_serverlogs", "SELECT,INSERT,UPDATE,DELETE")

            ' Client Commands
            objList.Add("plugin_lantero_habitat_commands", "SELECT,INSERT,UPDATE,DELETE")

            ' Google Drive Files
            objList.Add("plugin_lantero_habitat_drive_files", "SELECT,INSERT,UPDATE,DELETE")

            ' Announce System Maintenance
            objList.Add("plugin_lantero_habitat_announce_maintenance", "SELECT,INSERT,UPDATE,DELETE")

            ' Windows Upgrade Policies
            objList.Add("plugin_lantero_habitat_windowsupgradepolicies", "SELECT,INSERT,UPDATE,DELETE")

            ' Windows UpgradeTasks Log
            objList.Add("plugin_lantero_habitat_win10upgrades_agents", "SELECT,INSERT,UPDATE,DELETE")

            ' Properties data
            objList.Add("plugin_lantero_habitat_properties", "SELECT,INSERT,UPDATE,DELETE")

            ' Data for Announce System Maintenance Logging
            objList.Add("plugin_lantero_habitat_announce_maintenance_logs", "SELECT,INSERT,UPDATE,DELETE")

            ' Printer Status Data
            objList.Add("plugin_lantero_habitat_printerstatus_agent", "SELECT,INSERT,UPDATE,DELETE")

            ' Printer Status Data (Collected)
            objList.Add("plugin_lantero_habitat_printerstatus_clients", "SELECT,INSERT,UPDATE,DELETE")

            ' Module Expiry Data
            objList.Add("plugin_lantero_habitat_expiry_configure", "SELECT,INSERT,UPDATE,DELETE")

            ' Module Expiry Email
            objList.Add("plugin_lantero_habitat_expiry_email", "SELECT,INSERT,UPDATE,DELETE")

            ' LUM Status
            objList.Add("plugin_lantero_habitat_lum_status", "SELECT,INSERT,UPDATE,DELETE")

            ' LUM Packages
            objList.Add("plugin_lantero_habitat_lum_packages", "SELECT,INSERT,UPDATE,DELETE")

            ' Local Admin Group Management Users
            objList.Add("plugin_lantero_habitat_lagm_users", "SELECT,INSERT,UPDATE,DELETE")

            ' Local Admin Group Management Config
            objList.Add("plugin_lantero_habitat_lagm_config", "SELECT,INSERT,UPDATE,DELETE")

            ' Local Admin Group Management Monitor
            objList.Add("plugin_lantero_habitat_lagm_monitor", "SELECT,INSERT,UPDATE,DELETE")

            ' Local Admin Group Management Alerts
            objList.Add("plugin_lantero_habitat_lagm_alerts", "SELECT,INSERT,UPDATE,DELETE")

            ' Application Manage table for managing associations
            objList.Add("plugin_lantero_habitat_app_manage_assoc", "SELECT,INSERT,UPDATE,DELETE")

            ' Application Manage table for managing app "parameters"
            objList.Add("plugin_lantero_habitat_app_manage_agent_apps", "SELECT,INSERT,UPDATE,DELETE")

            ' Application Manage table for enabling applications for agent control
            objList.Add("plugin_lantero_habitat_app_manage_enable", "SELECT,INSERT,UPDATE,DELETE")

            ' Application Manage table for temporary agent data storage
            objList.Add("plugin_lantero_habitat_app_manage_clients", "SELECT,INSERT,UPDATE,DELETE")

            ' Application Manage table to store updates initiated
            objList.Add("plugin_lantero_habitat_app_manage_update_log", "SELECT,INSERT,UPDATE,DELETE")

            ' Application Manage table to store processed cache files
            objList.Add("plugin_lantero_habitat_app_manage_cache", "SELECT,INSERT,UPDATE,DELETE")

            ' Powershell commands hash table
            objList.Add("plugin_lantero_habitat_powershell_cmds", "SELECT,INSERT,UPDATE,DELETE")

            ' Powershell command configuration scripts
            objList.Add("plugin_lantero_habitat_powershell_scripts", "SELECT,INSERT,UPDATE,DELETE")

            ' Available versions of PowerShell from Microsoft
            objList.Add("plugin_lantero_habitat_powershell_versions", "SELECT,INSERT,UPDATE,DELETE")

            ' Available versions of .NET Framework from Microsoft
            objList.Add("plugin_lantero_habitat_powershell_dotnet_versions", "SELECT,INSERT,UPDATE,DELETE")

            ' PowerShell configuration files
            objList.Add("plugin_lantero_habitat_powershell_config", "SELECT,INSERT,UPDATE,DELETE")

            ' LTSH Brew Status
            objList.Add("plugin_lantero_habitat_brew_status", "SELECT,INSERT,UPDATE,DELETE")

            ' LTSH Brew Packages
            objList.Add("plugin_lantero_habitat_brew_packages", "SELECT,INSERT,UPDATE,DELETE")

            ' LTSH Brew Taps
            objList.Add("plugin_lantero_habitat_brew_taps", "SELECT,INSERT,UPDATE,DELETE")

            ' Mac Status
            objList.Add("plugin_lantero_habitat_maxosx_config", "SELECT,INSERT,UPDATE,DELETE")

            ' Mac OS X Updates
            objList.Add("plugin_lantero_habitat_maxosx_updates", "SELECT,INSERT,UPDATE,DELETE")

            ' Native Windows Backup Automation
            objList.Add("plugin_lantero_habitat_automation", "SELECT,INSERT,UPDATE,DELETE")

            'File Entry on the System
            objList.Add("plugin_lantero_habitat_ghostfile_client_files", "SELECT,INSERT,UPDATE,DELETE")
            objList.Add("plugin_lantero_habitat_ghostfile_files", "SELECT,INSERT,UPDATE,DELETE")

            ' Windows Backup Core
            objList.Add("plugin_lantero_habitat_backup_windows_config", "SELECT,INSERT,UPDATE,DELETE")
            objList.Add("plugin_lantero_habitat_backup_windows_events", "SELECT,INSERT,UPDATE,DELETE")
            objList.Add("plugin_lantero_habitat_backup_windows_found", "SELECT,INSERT,UPDATE,DELETE")
            objList.Add("plugin_lantero_habitat_backup_windows_history", "SELECT,INSERT,UPDATE,DELETE")
            objList.Add("plugin_lantero_habitat_backup_windows_history_archive", "SELECT,INSERT,UPDATE,DELETE")
            objList.Add("plugin_lantero_habitat_backup_windows_jobs", "SELECT,INSERT,UPDATE,DELETE")
            objList.Add("plugin_lantero_habitat_backup_windows_shadows", "SELECT,INSERT,UPDATE,DELETE")
            objList.Add("plugin_lantero_habitat_backup_windows_sync", "SELECT,INSERT,UPDATE,DELETE")
            objList.Add("plugin_lantero_habitat_backup_windows_clients", "SELECT,INSERT,UPDATE,DELETE")
            objList.Add("plugin_lantero_habitat_backup_windows_agent_lastlog", "SELECT,INSERT,UPDATE,DELETE")

            ' Agent Status Data
            objList.Add("plugin_lantero_habitat_agent_status", "SELECT,INSERT,UPDATE,DELETE")

            ' WiFiScan Data
            objList.Add("plugin_lantero_habitat_wifiscan_devices", "SELECT,INSERT,UPDATE,DELETE")
            objList.Add("plugin_lantero_habitat_wifiscan_networks", "SELECT,INSERT,UPDATE,DELETE")

            ' Patchmatic Data
            objList.Add("plugin_lantero_habitat_patchmatic_kb", "SELECT,INSERT,UPDATE,DELETE")
            objList.Add("plugin_lantero_habitat_patchmatic_client_config", "SELECT,INSERT,UPDATE,DELETE")
            objList.Add("plugin_lantero_habitat_patchmatic_status", "SELECT,INSERT,UPDATE,DELETE")
            objList.Add("plugin_lantero_habitat_patchmatic_kb_installed", "SELECT,INSERT,UPDATE,DELETE")

            ' Habitat Safety Scans
            objList.Add("plugin_lantero_habitat_safety_scans", "SELECT,INSERT,UPDATE,DELETE")

        Catch ex As Exception
            objHost.LogMessage("GetPermissionSet Error:" & ex.Message)
        End Try
        Return objList
    End Function

    Public Sub Initialize(ByVal Host As IControlCenter) Implements IPermissions.Initialize
        objHost = Host
        DoInitialSetup()
    End Sub

    Public Sub Decommision() Implements IControlCenterPlugin.Decommision
        objHost = Nothing
    End Sub

    Public ReadOnly Property Name() As String Implements IControlCenterPlugin.Name
        Get
            Return "Habitat Permissions v" & mVersion
        End Get
    End Property
End Class
