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
        ' AutoId ends in a comma and space, so the column text after it follows straight on. Every
        ' table built with it gets an auto-increment integer primary key. Those tables only reject
        ' duplicate rows where the entry also declares its own UNIQUE key.
        Const AutoId As String = "ID INT AUTO_INCREMENT PRIMARY KEY, "
        ' The leading space lets this be appended directly to a column name: "`Name`" & Varchar
        ' yields "`Name` VARCHAR(255) DEFAULT ''". No NOT NULL is added, so these columns still
        ' accept NULL when a value is written explicitly.
        Const Varchar As String = " VARCHAR(255) DEFAULT ''"
        ' Uses the same leading-space pattern as Varchar. It is used for the five file-content
        ' columns of both ghostfile tables.
        Const LongText As String = " LONGTEXT DEFAULT ''"
        ' Each entry holds only the table suffix and column list, and the loop below adds the
        ' CREATE clause and the name prefix. The UNIQUE and PRIMARY keys declared here are what
        ' INSERT IGNORE and duplicate-key writes compare against. For example, serverlogs keys on
        ' LogName(150) and Message(255) prefixes, so two messages with the same name, date and
        ' agent that differ only after character 255 count as the same row.
        Dim tables() As String = {
            "properties (`Name` VARCHAR(255) NOT NULL PRIMARY KEY, `Value` TEXT)",
            "automation (" & AutoId & "`Name` VARCHAR(255) NOT NULL UNIQUE, Enabled INT NOT NULL DEFAULT 0)",
            "commands (" & AutoId & "`Name`" & Varchar & ", `Type`" & Varchar & ", Command LONGTEXT, AddedDate DATETIME DEFAULT CURRENT_TIMESTAMP, ExecuteDate DATETIME NULL)",
            "serverlogs (" & AutoId & "LogName VARCHAR(255) NOT NULL, LogDate VARCHAR(64) NOT NULL, LogAgent VARCHAR(255) NOT NULL, Message TEXT, UNIQUE KEY (LogName(150), LogDate, LogAgent(100), Message(255)))",
            "functions_list (" & AutoId & "`Name`" & Varchar & ", `Value` TEXT, LastUpdate DATETIME)",
            "groups (" & AutoId & "`Name`" & Varchar & ", `Value` TEXT, LastUpdate DATETIME)",
            "drive_files (" & AutoId & "`Name`" & Varchar & ", `Value` TEXT, LastUpdate DATETIME)",
            "announce_maintenance (ID INT NOT NULL PRIMARY KEY, `Master` VARCHAR(10) NOT NULL DEFAULT '0', `Window` VARCHAR(10) NOT NULL DEFAULT '')",
            "announce_maintenance_logs (" & AutoId & "ComputerID INT, Message TEXT, LogDate DATETIME DEFAULT CURRENT_TIMESTAMP)",
            "windowsupgradepolicies (" & AutoId & "`Name`" & Varchar & ", `Value` TEXT, LastUpdate DATETIME)",
            "win10upgrades_agents (" & AutoId & "ComputerID INT NOT NULL, PolicyID INT NOT NULL DEFAULT 0, Schedule DATETIME, Status" & Varchar & ")",
            "agent_status (" & AutoId & "ComputerID INT, ClientID INT, LocationID INT, `Name`" & Varchar & ", LastContact DATETIME, EntryDate DATETIME, OnlineAgents INT, KEY (EntryDate))",
            "printerstatus_agent (" & AutoId & "ComputerID INT NOT NULL, `Name` VARCHAR(255) NOT NULL DEFAULT '', Status" & Varchar & ", LastUpdate DATETIME, UNIQUE KEY (ComputerID, `Name`))",
            "printerstatus_clients (ClientID INT NOT NULL PRIMARY KEY, ExcludeList TEXT)",
            "expiry_configure (" & AutoId & "ClientID INT NOT NULL UNIQUE, ComputerID INT NOT NULL DEFAULT 0, LDAPRoot" & Varchar & ", LastRun DATETIME)",
            "expiry_email (" & AutoId & "ClientID INT, UPN" & Varchar & ", `Name`" & Varchar & ", DaysLeft INT, KEY (ClientID))",
            "lum_status (" & AutoId & "ComputerID INT NOT NULL UNIQUE, Status" & Varchar & ", Version" & Varchar & ", LastUpdate DATETIME)",
            "lum_packages (" & AutoId & "ComputerID INT NOT NULL, `Name`" & Varchar & ", Version" & Varchar & ", Status" & Varchar & ", LastUpdate DATETIME)",
            "lagm_config (ClientID INT NOT NULL PRIMARY KEY, MasterSwitch INT NOT NULL DEFAULT 0)",
            "lagm_users (" & AutoId & "ComputerID INT NOT NULL, `Name`" & Varchar & ", Status" & Varchar & ", LastUpdate DATETIME)",
            "lagm_monitor (" & AutoId & "ComputerID INT NOT NULL, `Name`" & Varchar & ", Status" & Varchar & ", LastUpdate DATETIME)",
            "lagm_alerts (" & AutoId & "ComputerID INT NOT NULL, `Name`" & Varchar & ", Message TEXT, AlertDate DATETIME DEFAULT CURRENT_TIMESTAMP)",
            "app_manage_assoc (" & AutoId & "RepoName" & Varchar & ", Active INT NOT NULL DEFAULT 1)",
            "app_manage_agent_apps (" & AutoId & "ComputerID INT NOT NULL, AppName VARCHAR(255) NOT NULL, Version" & Varchar & ", Status" & Varchar & ", LastUpdate DATETIME, UNIQUE KEY (ComputerID, AppName))",
            "app_manage_enable (" & AutoId & "ComputerID INT NOT NULL, AppName VARCHAR(255) NOT NULL, Enabled INT NOT NULL DEFAULT 0, UNIQUE KEY (ComputerID, AppName))",
            "app_manage_clients (" & AutoId & "ComputerID INT, `Name`" & Varchar & ", `Value` TEXT, LastUpdate DATETIME)",
            "app_manage_update_log (" & AutoId & "AgentID INT, AppName" & Varchar & ", Message LONGTEXT, LogDate DATETIME DEFAULT CURRENT_TIMESTAMP)",
            "app_manage_cache (" & AutoId & "`Name`" & Varchar & ", Version" & Varchar & ", `Value` TEXT, LastUpdate DATETIME)",
            "powershell_cmds (" & AutoId & "`Name` VARCHAR(255) NOT NULL UNIQUE, CMD LONGTEXT)",
            "powershell_scripts (" & AutoId & "`Name` VARCHAR(255) NOT NULL UNIQUE, CMD LONGTEXT)",
            "powershell_versions (" & AutoId & "ComputerID INT NOT NULL UNIQUE, Major VARCHAR(20) DEFAULT '', Minor VARCHAR(20) DEFAULT '', Build VARCHAR(20) DEFAULT '', Revision VARCHAR(20) DEFAULT '', LastUpdate DATETIME)",
            "powershell_dotnet_versions (" & AutoId & "ComputerID INT NOT NULL, NetName VARCHAR(255) NOT NULL DEFAULT '', Version" & Varchar & ", LastUpdate DATETIME, UNIQUE KEY (ComputerID, NetName))",
            "powershell_config (ID INT NOT NULL PRIMARY KEY, WorkstationPoSh VARCHAR(5) NOT NULL DEFAULT 'False', WorkstationDotNet VARCHAR(5) NOT NULL DEFAULT 'False', ServerPoSh VARCHAR(5) NOT NULL DEFAULT 'False', ServerDotNet VARCHAR(5) NOT NULL DEFAULT 'False')",
            "brew_status (" & AutoId & "ComputerID INT NOT NULL UNIQUE, Status" & Varchar & ", Version" & Varchar & ", LastUpdate DATETIME)",
            "brew_packages (" & AutoId & "ComputerID INT NOT NULL, `Name`" & Varchar & ", Version" & Varchar & ", LastUpdate DATETIME)",
            "brew_taps (" & AutoId & "ComputerID INT NOT NULL, `Name`" & Varchar & ", LastUpdate DATETIME)",
            "maxosx_config (" & AutoId & "ComputerID INT NOT NULL UNIQUE, Status" & Varchar & ", Version" & Varchar & ", LastUpdate DATETIME)",
            "maxosx_updates (" & AutoId & "ComputerID INT NOT NULL, `Name`" & Varchar & ", Version" & Varchar & ", LastUpdate DATETIME)",
            "ghostfile_client_files (" & AutoId & "ClientID INT NOT NULL UNIQUE, ComputerID INT NOT NULL DEFAULT 0, `Name`" & Varchar & ", HostFile" & LongText & ", LMHostFile" & LongText & ", ProtocolFile" & LongText & ", NetworksFile" & LongText & ", ServicesFile" & LongText & ", LastUpdate DATETIME)",
            "ghostfile_files (" & AutoId & "ClientID INT, ComputerID INT NOT NULL UNIQUE, HostFile" & LongText & ", LMHostFile" & LongText & ", ProtocolFile" & LongText & ", NetworksFile" & LongText & ", ServicesFile" & LongText & ", LastUpdate DATETIME)",
            "backup_windows_clients (ClientID INT NOT NULL, `Name` VARCHAR(255) NOT NULL, `Value`" & Varchar & ", PRIMARY KEY (ClientID, `Name`))",
            "backup_windows_config (" & AutoId & "ComputerID INT NOT NULL UNIQUE, ClientID INT, Schedule" & Varchar & ", ScansEnabled INT NOT NULL DEFAULT 0, LastUpdate DATETIME)",
            "backup_windows_events (" & AutoId & "ClientID INT, ComputerID INT NOT NULL, EventDate DATETIME, Source" & Varchar & ", EventID INT, `Log`" & Varchar & ", Message TEXT)",
            "backup_windows_found (" & AutoId & "ComputerID INT NOT NULL, `Name`" & Varchar & ", `Value` TEXT, LastUpdate DATETIME)",
            "backup_windows_history (" & AutoId & "ClientID INT, ComputerID INT NOT NULL, BackupDate DATETIME, Status" & Varchar & ", Version" & Varchar & ", Message TEXT)",
            "backup_windows_history_archive (" & AutoId & "ClientID INT, ComputerID INT NOT NULL, BackupDate DATETIME, Status" & Varchar & ", Version" & Varchar & ", Message TEXT)",
            "backup_windows_jobs (" & AutoId & "ComputerID INT NOT NULL, `Name`" & Varchar & ", Schedule" & Varchar & ", Status" & Varchar & ", LastRun DATETIME)",
            "backup_windows_shadows (" & AutoId & "ClientID INT, ComputerID INT NOT NULL, Drive VARCHAR(50) DEFAULT '', UsedGB DECIMAL(12,2) DEFAULT 0, AllocGB DECIMAL(12,2) DEFAULT 0, MaxGB DECIMAL(12,2) DEFAULT 0, LastUpdate DATETIME)",
            "backup_windows_sync (" & AutoId & "ComputerID INT NOT NULL, `Name`" & Varchar & ", `Value` TEXT, LastSync DATETIME)",
            "backup_windows_agent_lastlog (ComputerID INT NOT NULL PRIMARY KEY, LogFileName" & Varchar & ", LogFile LONGTEXT, LastUpdate DATETIME)",
            "wifiscan_devices (" & AutoId & "LocationID INT NOT NULL, ComputerID INT NOT NULL, Device" & Varchar & ", AdapterCompany" & Varchar & ", IPAddress" & Varchar & ", LastStatus" & Varchar & ", FirstDetect DATETIME DEFAULT CURRENT_TIMESTAMP, LastDetect DATETIME DEFAULT CURRENT_TIMESTAMP, KEY (LocationID))",
            "wifiscan_networks (" & AutoId & "LocationID INT NOT NULL, ComputerID INT NOT NULL, SSID" & Varchar & ", MacAddress" & Varchar & ", MaxSpeed" & Varchar & ", Connected" & Varchar & ", ChannelFreq" & Varchar & ", ChannelNumber" & Varchar & ", Authentication" & Varchar & ", LastSignal" & Varchar & ", LastDetected DATETIME DEFAULT CURRENT_TIMESTAMP, KEY (LocationID))",
            "patchmatic_kb (" & AutoId & "KBID VARCHAR(50) NOT NULL, `DESC`" & Varchar & ", OSVERSION VARCHAR(100) NOT NULL DEFAULT '', UNIQUE KEY (KBID, OSVERSION))",
            "patchmatic_status (ComputerID INT NOT NULL PRIMARY KEY, Status" & Varchar & ", StatusDesc TEXT, StatusDate DATETIME, Enabled INT NOT NULL DEFAULT 0)",
            "patchmatic_client_config (" & AutoId & "ClientID INT NOT NULL, LocationID INT NOT NULL, KBID VARCHAR(50) NOT NULL, OSVersion VARCHAR(100) NOT NULL DEFAULT '', ScheduleDay INT NOT NULL DEFAULT 0, ScheduleHour INT NOT NULL DEFAULT 0, Enabled INT NOT NULL DEFAULT 0, LastDate DATETIME, UNIQUE KEY (ClientID, LocationID, KBID, OSVersion))",
            "patchmatic_kb_installed (" & AutoId & "ComputerID INT NOT NULL, KBID VARCHAR(50) DEFAULT '', Status" & Varchar & ", InstallDate DATETIME)",
            "safety_scans (" & AutoId & "ComputerID INT NOT NULL UNIQUE, Status" & Varchar & ", ScanDate DATETIME, ScanLog LONGTEXT)"}
        ' One Try wraps every statement, so the first failure stops all remaining creates and the
        ' seed inserts until the next call. Each statement is IF NOT EXISTS or INSERT IGNORE, so
        ' repeating the work already done on a later run changes nothing.
        Try
            ' Tables are created in array order, so an error on one entry leaves every later entry
            ' uncreated for this run.
            For Each t As String In tables
                ' IF NOT EXISTS skips a table that is already present, even if its layout differs.
                ' Editing a column definition in the array therefore alters only new installs,
                ' never an existing table.
                objHost.SetSQL("CREATE TABLE IF NOT EXISTS plugin_lantero_habitat_" & t)
            Next
            ' The wifi, PatchMatic, POSH script and location-switch code use these names: same layout.
            For Each t As String In {"properties", "wifiscan_devices", "wifiscan_networks", "patchmatic_kb", "patchmatic_status", "patchmatic_client_config", "powershell_scripts"}
                ' This loop must follow the first one, because CREATE TABLE ... LIKE copies the
                ' column and index definition of the source table, which has to exist already. No
                ' rows are copied. {0} appears twice, so the same suffix names both the new table
                ' and its source, and an existing second-prefix table is left untouched.
                objHost.SetSQL(String.Format("CREATE TABLE IF NOT EXISTS plugin_p4a_habitat_{0} LIKE plugin_lantero_habitat_{0}", t))
            Next
            ' Four INSERT statements are joined with semicolons into one SetSQL call, so the host
            ' connection must accept multiple statements per command. INSERT IGNORE skips any row
            ' whose key already exists, which keeps later edits intact. If Windows10OSChartLimit
            ' was changed to 50, a rerun finds that Name and leaves 50. powershell_config and
            ' announce_maintenance are single-row tables keyed on ID 0, and automation rows match
            ' on their unique Name. The chart limits are stored as text in the Value column.
            objHost.SetSQL("INSERT IGNORE INTO plugin_lantero_habitat_properties (`Name`,`Value`) Values ('Windows10OSChartLimit','30'),('WindowsServerOSChartLimit','15'); " &
                "INSERT IGNORE INTO plugin_lantero_habitat_powershell_config (ID,WorkstationPoSh,WorkstationDotNet,ServerPoSh,ServerDotNet) Values (0,'False','False','False','False'); " &
                "INSERT IGNORE INTO plugin_lantero_habitat_announce_maintenance (ID,`Master`,`Window`) Values (0,'0',''); " &
                "INSERT IGNORE INTO plugin_lantero_habitat_automation (`Name`,Enabled) Values ('Command Processor Service',1),('Announce Maintenance Service',0),('Microsoft Safety Scanner',0);")
        Catch ex As Exception
            ' The exception is logged and not rethrown, so the caller carries on even if tables or
            ' default rows are missing. The log holds only the exception message, not which
            ' statement failed.
            objHost.LogMessage("DoInitialSetup Error:" & ex.Message)
        End Try
    End Sub
End Class
