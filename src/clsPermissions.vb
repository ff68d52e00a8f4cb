Partial Public Class clsPermissions
    Implements LabTech.Interfaces.IPermissions

    ''' <summary>
    ''' Host console reference, typed to the interface rather than a concrete console class.
    ''' </summary>
    Private objHost As LabTech.Interfaces.IControlCenter

#Region "Properties"

#End Region

    ''' <summary>
    ''' Creates every plugin table that is missing and the default rows the code parses. Safe on
    ''' every start: CREATE TABLE IF NOT EXISTS and INSERT IGNORE.
    ''' </summary>
    Private Sub DoInitialSetup()
        Const K As String = "ID INT AUTO_INCREMENT PRIMARY KEY, "
        Const S As String = " VARCHAR(255) DEFAULT ''"
        Const F As String = " LONGTEXT DEFAULT ''"
        Dim tables() As String = {
            "properties (`Name` VARCHAR(255) NOT NULL PRIMARY KEY, `Value` TEXT)",
            "automation (" & K & "`Name` VARCHAR(255) NOT NULL UNIQUE, Enabled INT NOT NULL DEFAULT 0)",
            "commands (" & K & "`Name`" & S & ", `Type`" & S & ", Command LONGTEXT, AddedDate DATETIME DEFAULT CURRENT_TIMESTAMP, ExecuteDate DATETIME NULL)",
            "serverlogs (" & K & "LogName VARCHAR(255) NOT NULL, LogDate VARCHAR(64) NOT NULL, LogAgent VARCHAR(255) NOT NULL, Message TEXT, UNIQUE KEY (LogName(150), LogDate, LogAgent(100), Message(255)))",
            "functions_list (" & K & "`Name`" & S & ", `Value` TEXT, LastUpdate DATETIME)",
            "groups (" & K & "`Name`" & S & ", `Value` TEXT, LastUpdate DATETIME)",
            "drive_files (" & K & "`Name`" & S & ", `Value` TEXT, LastUpdate DATETIME)",
            "announce_maintenance (ID INT NOT NULL PRIMARY KEY, `Master` VARCHAR(10) NOT NULL DEFAULT '0', `Window` VARCHAR(10) NOT NULL DEFAULT '')",
            "announce_maintenance_logs (" & K & "ComputerID INT, Message TEXT, LogDate DATETIME DEFAULT CURRENT_TIMESTAMP)",
            "windowsupgradepolicies (" & K & "`Name`" & S & ", `Value` TEXT, LastUpdate DATETIME)",
            "win10upgrades_agents (" & K & "ComputerID INT NOT NULL, PolicyID INT NOT NULL DEFAULT 0, Schedule DATETIME, Status" & S & ")",
            "agent_status (" & K & "ComputerID INT, ClientID INT, LocationID INT, `Name`" & S & ", LastContact DATETIME, EntryDate DATETIME, OnlineAgents INT, KEY (EntryDate))",
            "printerstatus_agent (" & K & "ComputerID INT NOT NULL, `Name` VARCHAR(255) NOT NULL DEFAULT '', Status" & S & ", LastUpdate DATETIME, UNIQUE KEY (ComputerID, `Name`))",
            "printerstatus_clients (ClientID INT NOT NULL PRIMARY KEY, ExcludeList TEXT)",
            "expiry_configure (" & K & "ClientID INT NOT NULL UNIQUE, ComputerID INT NOT NULL DEFAULT 0, LDAPRoot" & S & ", LastRun DATETIME)",
            "expiry_email (" & K & "ClientID INT, UPN" & S & ", `Name`" & S & ", DaysLeft INT, KEY (ClientID))",
            "lum_status (" & K & "ComputerID INT NOT NULL UNIQUE, Status" & S & ", Version" & S & ", LastUpdate DATETIME)",
            "lum_packages (" & K & "ComputerID INT NOT NULL, `Name`" & S & ", Version" & S & ", Status" & S & ", LastUpdate DATETIME)",
            "lagm_config (ClientID INT NOT NULL PRIMARY KEY, MasterSwitch INT NOT NULL DEFAULT 0)",
            "lagm_users (" & K & "ComputerID INT NOT NULL, `Name`" & S & ", Status" & S & ", LastUpdate DATETIME)",
            "lagm_monitor (" & K & "ComputerID INT NOT NULL, `Name`" & S & ", Status" & S & ", LastUpdate DATETIME)",
            "lagm_alerts (" & K & "ComputerID INT NOT NULL, `Name`" & S & ", Message TEXT, AlertDate DATETIME DEFAULT CURRENT_TIMESTAMP)",
            "app_manage_assoc (" & K & "RepoName" & S & ", Active INT NOT NULL DEFAULT 1)",
            "app_manage_agent_apps (" & K & "ComputerID INT NOT NULL, AppName VARCHAR(255) NOT NULL, Version" & S & ", Status" & S & ", LastUpdate DATETIME, UNIQUE KEY (ComputerID, AppName))",
            "app_manage_enable (" & K & "ComputerID INT NOT NULL, AppName VARCHAR(255) NOT NULL, Enabled INT NOT NULL DEFAULT 0, UNIQUE KEY (ComputerID, AppName))",
            "app_manage_clients (" & K & "ComputerID INT, `Name`" & S & ", `Value` TEXT, LastUpdate DATETIME)",
            "app_manage_update_log (" & K & "AgentID INT, AppName" & S & ", Message LONGTEXT, LogDate DATETIME DEFAULT CURRENT_TIMESTAMP)",
            "app_manage_cache (" & K & "`Name`" & S & ", Version" & S & ", `Value` TEXT, LastUpdate DATETIME)",
            "powershell_cmds (" & K & "`Name` VARCHAR(255) NOT NULL UNIQUE, CMD LONGTEXT)",
            "powershell_scripts (" & K & "`Name` VARCHAR(255) NOT NULL UNIQUE, CMD LONGTEXT)",
            "powershell_versions (" & K & "ComputerID INT NOT NULL UNIQUE, Major VARCHAR(20) DEFAULT '', Minor VARCHAR(20) DEFAULT '', Build VARCHAR(20) DEFAULT '', Revision VARCHAR(20) DEFAULT '', LastUpdate DATETIME)",
            "powershell_dotnet_versions (" & K & "ComputerID INT NOT NULL, NetName VARCHAR(255) NOT NULL DEFAULT '', Version" & S & ", LastUpdate DATETIME, UNIQUE KEY (ComputerID, NetName))",
            "powershell_config (ID INT NOT NULL PRIMARY KEY, WorkstationPoSh VARCHAR(5) NOT NULL DEFAULT 'False', WorkstationDotNet VARCHAR(5) NOT NULL DEFAULT 'False', ServerPoSh VARCHAR(5) NOT NULL DEFAULT 'False', ServerDotNet VARCHAR(5) NOT NULL DEFAULT 'False')",
            "brew_status (" & K & "ComputerID INT NOT NULL UNIQUE, Status" & S & ", Version" & S & ", LastUpdate DATETIME)",
            "brew_packages (" & K & "ComputerID INT NOT NULL, `Name`" & S & ", Version" & S & ", LastUpdate DATETIME)",
            "brew_taps (" & K & "ComputerID INT NOT NULL, `Name`" & S & ", LastUpdate DATETIME)",
            "maxosx_config (" & K & "ComputerID INT NOT NULL UNIQUE, Status" & S & ", Version" & S & ", LastUpdate DATETIME)",
            "maxosx_updates (" & K & "ComputerID INT NOT NULL, `Name`" & S & ", Version" & S & ", LastUpdate DATETIME)",
            "ghostfile_client_files (" & K & "ClientID INT NOT NULL UNIQUE, ComputerID INT NOT NULL DEFAULT 0, `Name`" & S & ", HostFile" & F & ", LMHostFile" & F & ", ProtocolFile" & F & ", NetworksFile" & F & ", ServicesFile" & F & ", LastUpdate DATETIME)",
            "ghostfile_files (" & K & "ClientID INT, ComputerID INT NOT NULL UNIQUE, HostFile" & F & ", LMHostFile" & F & ", ProtocolFile" & F & ", NetworksFile" & F & ", ServicesFile" & F & ", LastUpdate DATETIME)",
            "backup_windows_clients (ClientID INT NOT NULL, `Name` VARCHAR(255) NOT NULL, `Value`" & S & ", PRIMARY KEY (ClientID, `Name`))",
            "backup_windows_config (" & K & "ComputerID INT NOT NULL UNIQUE, ClientID INT, Schedule" & S & ", ScansEnabled INT NOT NULL DEFAULT 0, LastUpdate DATETIME)",
            "backup_windows_events (" & K & "ClientID INT, ComputerID INT NOT NULL, EventDate DATETIME, Source" & S & ", EventID INT, `Log`" & S & ", Message TEXT)",
            "backup_windows_found (" & K & "ComputerID INT NOT NULL, `Name`" & S & ", `Value` TEXT, LastUpdate DATETIME)",
            "backup_windows_history (" & K & "ClientID INT, ComputerID INT NOT NULL, BackupDate DATETIME, Status" & S & ", Version" & S & ", Message TEXT)",
            "backup_windows_history_archive (" & K & "ClientID INT, ComputerID INT NOT NULL, BackupDate DATETIME, Status" & S & ", Version" & S & ", Message TEXT)",
            "backup_windows_jobs (" & K & "ComputerID INT NOT NULL, `Name`" & S & ", Schedule" & S & ", Status" & S & ", LastRun DATETIME)",
            "backup_windows_shadows (" & K & "ClientID INT, ComputerID INT NOT NULL, Drive VARCHAR(50) DEFAULT '', UsedGB DECIMAL(12,2) DEFAULT 0, AllocGB DECIMAL(12,2) DEFAULT 0, MaxGB DECIMAL(12,2) DEFAULT 0, LastUpdate DATETIME)",
            "backup_windows_sync (" & K & "ComputerID INT NOT NULL, `Name`" & S & ", `Value` TEXT, LastSync DATETIME)",
            "backup_windows_agent_lastlog (ComputerID INT NOT NULL PRIMARY KEY, LogFileName" & S & ", LogFile LONGTEXT, LastUpdate DATETIME)",
            "wifiscan_devices (" & K & "LocationID INT NOT NULL, ComputerID INT NOT NULL, Device" & S & ", AdapterCompany" & S & ", IPAddress" & S & ", LastStatus" & S & ", FirstDetect DATETIME DEFAULT CURRENT_TIMESTAMP, LastDetect DATETIME DEFAULT CURRENT_TIMESTAMP, KEY (LocationID))",
            "wifiscan_networks (" & K & "LocationID INT NOT NULL, ComputerID INT NOT NULL, SSID" & S & ", MacAddress" & S & ", MaxSpeed" & S & ", Connected" & S & ", ChannelFreq" & S & ", ChannelNumber" & S & ", Authentication" & S & ", LastSignal" & S & ", LastDetected DATETIME DEFAULT CURRENT_TIMESTAMP, KEY (LocationID))",
            "patchmatic_kb (" & K & "KBID VARCHAR(50) NOT NULL, `DESC`" & S & ", OSVERSION VARCHAR(100) NOT NULL DEFAULT '', UNIQUE KEY (KBID, OSVERSION))",
            "patchmatic_status (ComputerID INT NOT NULL PRIMARY KEY, Status" & S & ", StatusDesc TEXT, StatusDate DATETIME, Enabled INT NOT NULL DEFAULT 0)",
            "patchmatic_client_config (" & K & "ClientID INT NOT NULL, LocationID INT NOT NULL, KBID VARCHAR(50) NOT NULL, OSVersion VARCHAR(100) NOT NULL DEFAULT '', ScheduleDay INT NOT NULL DEFAULT 0, ScheduleHour INT NOT NULL DEFAULT 0, Enabled INT NOT NULL DEFAULT 0, LastDate DATETIME, UNIQUE KEY (ClientID, LocationID, KBID, OSVersion))",
            "patchmatic_kb_installed (" & K & "ComputerID INT NOT NULL, KBID VARCHAR(50) DEFAULT '', Status" & S & ", InstallDate DATETIME)",
            "safety_scans (" & K & "ComputerID INT NOT NULL UNIQUE, Status" & S & ", ScanDate DATETIME, ScanLog LONGTEXT)"}
        Try
            For Each t As String In tables
                objHost.SetSQL("CREATE TABLE IF NOT EXISTS plugin_lantero_habitat_" & t)
            Next
            ' The wifi, PatchMatic, POSH script and location-switch code use these names: same layout.
            For Each t As String In {"properties", "wifiscan_devices", "wifiscan_networks", "patchmatic_kb", "patchmatic_status", "patchmatic_client_config", "powershell_scripts"}
                objHost.SetSQL(String.Format("CREATE TABLE IF NOT EXISTS plugin_p4a_habitat_{0} LIKE plugin_lantero_habitat_{0}", t))
            Next
            objHost.SetSQL("INSERT IGNORE INTO plugin_lantero_habitat_properties (`Name`,`Value`) Values ('Windows10OSChartLimit','30'),('WindowsServerOSChartLimit','15'); " &
                "INSERT IGNORE INTO plugin_lantero_habitat_powershell_config (ID,WorkstationPoSh,WorkstationDotNet,ServerPoSh,ServerDotNet) Values (0,'False','False','False','False'); " &
                "INSERT IGNORE INTO plugin_lantero_habitat_announce_maintenance (ID,`Master`,`Window`) Values (0,'0',''); " &
                "INSERT IGNORE INTO plugin_lantero_habitat_automation (`Name`,Enabled) Values ('Command Processor Service',1),('Announce Maintenance Service',0),('Microsoft Safety Scanner',0);")
        Catch ex As Exception
            objHost.LogMessage("DoInitialSetup Error:" & ex.Message)
        End Try
    End Sub
End Class
