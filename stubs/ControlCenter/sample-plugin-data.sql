-- Sample rows for the plugin's own tables (the plugin creates them at the host's start), for the stand-in host's demo.
REPLACE INTO plugin_lantero_habitat_properties (`Name`, `Value`) VALUES ('ScreenConnectRMM+AccessCode', 'habitat-sc'), ('ScreenConnectRMM+AllowedOrigin', 'http://127.0.0.1'), ('P4ARPCUserAccount', 'Domain Admin');
REPLACE INTO plugin_lantero_habitat_backup_windows_clients (ClientID, `Name`, `Value`) VALUES
 (1, 'BackupMonitor', '1'), (1, 'RetentionPeriod', '30'), (1, 'ScanInterval', '8'), (1, 'PushLateBackups', '0');
REPLACE INTO plugin_lantero_habitat_backup_windows_config (ID, ComputerID, ClientID, Schedule, ScansEnabled, LastUpdate) VALUES
 (1, 1, 1, 'Daily 21:00', 1, NOW()), (2, 2, 1, 'Daily 22:00', 1, NOW()), (3, 3, 1, 'Daily 23:00', 0, NOW());
REPLACE INTO plugin_lantero_habitat_backup_windows_history (ID, ClientID, ComputerID, BackupDate, Status, Version, Message) VALUES
 (1, 1, 1, NOW() - INTERVAL 2 DAY, 'Success', '10.0.19041', ''), (2, 1, 1, NOW() - INTERVAL 3 HOUR, 'Success', '10.0.19041', ''),
 (3, 1, 2, NOW() - INTERVAL 1 DAY - INTERVAL 2 HOUR, 'Failed', '10.0.19041', 'The backup operation stopped before completing.'),
 (4, 1, 3, NOW() - INTERVAL 5 HOUR, 'Success', '10.0.17763', ''), (5, 1, 3, NOW() - INTERVAL 40 DAY, 'Success', '10.0.17763', '');
REPLACE INTO plugin_lantero_habitat_backup_windows_shadows (ID, ClientID, ComputerID, Drive, UsedGB, AllocGB, MaxGB, LastUpdate) VALUES
 (1, 1, 1, 'C:', 4.2, 5.0, 23.8, NOW()), (2, 1, 3, 'C:', 12.5, 14.0, 40.0, NOW()), (3, 1, 3, 'D:', 30.1, 31.0, 50.0, NOW());
REPLACE INTO plugin_lantero_habitat_backup_windows_events (ID, ClientID, ComputerID, EventDate, Source, EventID, `Log`, Message) VALUES
 (1, 1, 2, NOW() - INTERVAL 1 DAY - INTERVAL 2 HOUR, 'Microsoft-Windows-Backup', 521, 'Application', 'The backup operation that started has failed.'),
 (2, 1, 2, NOW() - INTERVAL 1 DAY - INTERVAL 2 HOUR, 'VSS', 8193, 'Application', 'Volume Shadow Copy Service error.'),
 (3, 1, 1, NOW() - INTERVAL 3 HOUR, 'Microsoft-Windows-Backup', 4, 'Application', 'The backup operation has finished successfully.');
REPLACE INTO plugin_lantero_habitat_backup_windows_agent_lastlog (ComputerID, LogFileName, LogFile, LastUpdate) VALUES
 (2, 'Backup_Error-01-01-2024_22-00-01.log', 'Error in backup of C:\\ during write: The device is not ready.', NOW() - INTERVAL 1 DAY);
-- Client 1's computers 1, 2, 3, 9; Linux 7 and Mac 8 of client 3.
REPLACE INTO plugin_lantero_habitat_powershell_versions (ID, ComputerID, Major, Minor, Build, Revision, LastUpdate) VALUES
 (1, 1, '5', '1', '19041', '3031', NOW()), (2, 2, '5', '1', '19041', '2673', NOW()), (3, 3, '5', '1', '17763', '1', NOW());
REPLACE INTO plugin_lantero_habitat_powershell_dotnet_versions (ID, ComputerID, NetName, Version, LastUpdate) VALUES
 (1, 1, '.NET Framework 4.8', '4.8.04084', NOW()), (2, 3, '.NET Framework 4.7.2', '4.7.03190', NOW());
REPLACE INTO plugin_lantero_habitat_powershell_cmds (ID, `Name`, CMD) VALUES (1, 'Current date', 'R2V0LURhdGU=');
REPLACE INTO plugin_lantero_habitat_app_manage_agent_apps (ID, ComputerID, AppName, Version, Status, LastUpdate) VALUES
 (1, 1, 'Google Chrome', '120.0.6099', 'Current', NOW()), (2, 2, '7-Zip', '23.01', 'Update available', NOW());
REPLACE INTO plugin_lantero_habitat_app_manage_enable (ID, ComputerID, AppName, Enabled) VALUES (1, 1, 'Google Chrome', 1), (2, 2, '7-Zip', 0);
REPLACE INTO plugin_lantero_habitat_printerstatus_agent (ID, ComputerID, `Name`, Status, LastUpdate) VALUES
 (1, 1, 'HP LaserJet Front Desk', 'Ready', NOW()), (2, 2, 'Microsoft Print to PDF', 'Ready', NOW()), (3, 2, 'Canon Accounts', 'Paper jam', NOW());
REPLACE INTO plugin_lantero_habitat_printerstatus_clients (ClientID, ExcludeList) VALUES (1, 'Print to PDF');
REPLACE INTO plugin_lantero_habitat_safety_scans (ID, ComputerID, Status, ScanDate, ScanLog) VALUES
 (1, 1, 'No infection found', NOW() - INTERVAL 2 DAY, 'Microsoft Safety Scanner: scan finished, no infection found.');
REPLACE INTO plugin_lantero_habitat_expiry_configure (ID, ClientID, ComputerID, LDAPRoot, LastRun) VALUES (1, 1, 3, 'OU=Staff,DC=harborview,DC=local', NOW() - INTERVAL 1 DAY);
REPLACE INTO plugin_lantero_habitat_expiry_email (ID, ClientID, UPN, `Name`, DaysLeft) VALUES
 (1, 1, 'jane@harborview.local', 'Jane Porter', 3), (2, 1, 'tom@harborview.local', 'Tom Reyes', 12);
REPLACE INTO plugin_lantero_habitat_lagm_config (ClientID, MasterSwitch) VALUES (1, 1);
REPLACE INTO plugin_lantero_habitat_lagm_users (ID, ComputerID, `Name`, Status, LastUpdate) VALUES (1, 1, 'HARBORVIEW\\Domain Admins', 'Member', NOW()), (2, 1, 'WS-FRONTDESK\\frontdesk', 'Member', NOW());
REPLACE INTO plugin_lantero_habitat_lagm_monitor (ID, ComputerID, `Name`, Status, LastUpdate) VALUES (1, 1, 'WS-FRONTDESK\\frontdesk', 'Not allowed', NOW());
REPLACE INTO plugin_lantero_habitat_lagm_alerts (ID, ComputerID, `Name`, Message, AlertDate) VALUES (1, 1, 'WS-FRONTDESK\\frontdesk', 'Added to the local Administrators group', NOW() - INTERVAL 1 HOUR);
REPLACE INTO plugin_lantero_habitat_brew_status (ID, ComputerID, Status, Version, LastUpdate) VALUES (1, 8, '2 outdated', '4.2.5', NOW());
REPLACE INTO plugin_lantero_habitat_brew_packages (ID, ComputerID, `Name`, Version, LastUpdate) VALUES (1, 8, 'git', '2.44.0', NOW()), (2, 8, 'wget', '1.24.5', NOW());
REPLACE INTO plugin_lantero_habitat_brew_taps (ID, ComputerID, `Name`, LastUpdate) VALUES (1, 8, 'homebrew/core', NOW());
REPLACE INTO plugin_lantero_habitat_lum_status (ID, ComputerID, Status, Version, LastUpdate) VALUES (1, 7, '3 updates pending', '22.04', NOW());
REPLACE INTO plugin_lantero_habitat_lum_packages (ID, ComputerID, `Name`, Version, Status, LastUpdate) VALUES (1, 7, 'openssl', '3.0.2-0ubuntu1.15', 'upgradable', NOW()), (2, 7, 'curl', '7.81.0-1ubuntu1.16', 'upgradable', NOW());
REPLACE INTO plugin_lantero_habitat_ghostfile_files (ID, ClientID, ComputerID, HostFile, LastUpdate) VALUES (1, 1, 1, 'MTI3LjAuMC4xIGxvY2FsaG9zdAo=', NOW());
REPLACE INTO plugin_p4a_habitat_wifiscan_devices (ID, LocationID, ComputerID, Device, AdapterCompany, IPAddress, LastStatus) VALUES (1, 1, 1, 'Intel Wi-Fi 6 AX201', 'Intel', '192.0.2.15', 'Connected');
REPLACE INTO plugin_p4a_habitat_wifiscan_networks (ID, LocationID, ComputerID, SSID, MacAddress, MaxSpeed, Connected, ChannelFreq, ChannelNumber, Authentication, LastSignal) VALUES
 (1, 1, 1, 'HarborGuest', '00:11:22:33:44:55', '300 Mbps', 'True', '5 GHz', '36', 'WPA2-Personal', '82%');
REPLACE INTO plugin_p4a_habitat_patchmatic_kb (ID, KBID, `DESC`, OSVERSION) VALUES (1, 'KB5034441', 'Windows Recovery Environment update', '10.0.19045');
