-- Stand-in host's sample data (fixed IDs, dates relative to NOW(): loading again refreshes it).
REPLACE INTO clients (ClientID, Name, Company, Address1, City, State, Zip, Phone) VALUES
 (1, 'Harbor View Hotel', 'Harbor View Hotel', '1 Quay Road', 'Portsmouth', 'NH', '03801', '6035550100'),
 (2, 'Riverside Dental', 'Riverside Dental', '22 Mill St', 'Dover', 'NH', '03820', '6035550111'),
 (3, 'Bluefin Labs', 'Bluefin Labs', '9 Pier Ave', 'Rye', 'NH', '03870', '6035550122');
REPLACE INTO locations (LocationID, ClientID, Name) VALUES (1, 1, 'Main Office'), (2, 1, 'Annex'), (3, 2, 'Clinic'), (4, 3, 'Headquarters');
REPLACE INTO computers (ComputerID, ClientID, LocationID, Name, OS, Version, LastContact, DateAdded) VALUES
 (1, 1, 1, 'WS-FRONTDESK', 'Microsoft Windows 10 Pro x64', '10.0.19045', NOW(), NOW() - INTERVAL 90 DAY),
 (2, 1, 1, 'WS-ACCOUNTS', 'Microsoft Windows 10 Enterprise x64', '10.0.19044', NOW(), NOW() - INTERVAL 60 DAY),
 (3, 1, 1, 'SRV-DC01', 'Microsoft Windows Server 2019 Standard x64', '10.0.17763', NOW(), NOW() - INTERVAL 200 DAY),
 (4, 2, 3, 'SRV-FILE01', 'Microsoft Windows Server 2022 Standard x64', '10.0.20348', NOW() - INTERVAL 2 HOUR, NOW() - INTERVAL 120 DAY),
 (5, 2, 3, 'WS-XRAY', 'Microsoft Windows 7 Professional x64', '6.1.7601', NOW(), NOW() - INTERVAL 400 DAY),
 (6, 2, 3, 'WS-RECEPTION', 'Microsoft Windows 8.1 Pro x64', '6.3.9600', NOW() - INTERVAL 3 HOUR, NOW() - INTERVAL 300 DAY),
 (7, 3, 4, 'lnx-web01', 'Ubuntu 22.04.4 LTS Linux 5.15.0', '22.04', NOW(), NOW()),
 (8, 3, 4, 'mac-design', 'Mac OS X 14.4 (Darwin 23.4.0)', '14.4', NOW(), NOW()),
 (9, 1, 2, 'WS-LAPTOP', 'Microsoft Windows 10 Pro x64', '10.0.19045', NOW() - INTERVAL 20 MINUTE, NOW() - INTERVAL 30 DAY),
 (10, 2, 3, 'lnx-backup', 'CentOS Linux 7 (Core)', '7', NOW() - INTERVAL 3 DAY, NOW() - INTERVAL 500 DAY);
REPLACE INTO inv_operatingsystem (ComputerID) VALUES (1), (2), (3), (4), (5), (6), (7), (8), (9), (10);
REPLACE INTO config (ID, License, RedirHostName) VALUES (1, 'DEMO-LICENSE', 'habitat.example.local');
REPLACE INTO users (UserID, Name) VALUES (1, 'Admin'), (2, 'Alice Tech'), (3, 'Bob Tech');
REPLACE INTO ticketpriority (Priority, Name) VALUES (5, 'Low'), (10, 'Normal'), (20, 'High'), (30, 'Emergency');
REPLACE INTO tickets (TicketID, Status, Priority, UserID, StartedDate, UpdateDate) VALUES
 (1, 1, 10, 1, NOW(), NOW()), (2, 1, 20, 2, NOW() - INTERVAL 1 DAY, NOW()), (3, 2, 10, 2, NOW() - INTERVAL 2 DAY, NOW()),
 (4, 2, 30, 3, NOW() - INTERVAL 3 DAY, NOW() - INTERVAL 1 DAY), (5, 2, 20, 2, NOW(), NOW()), (6, 3, 10, 3, NOW() - INTERVAL 9 DAY, NOW() - INTERVAL 4 DAY),
 (7, 4, 5, 1, NOW() - INTERVAL 5 DAY, NOW());
REPLACE INTO ticketdata (TicketDataID, TicketID, DataType, TicketDataDate) VALUES (1, 7, 6, NOW()), (2, 3, 1, NOW());
REPLACE INTO alerts (AlertID, Severity) VALUES (1, 1), (2, 1), (3, 1), (4, 2), (5, 2), (6, 4);
REPLACE INTO timecategory (ID, Name) VALUES (1, 'Remote Support'), (2, 'Onsite');
REPLACE INTO timeslips (ID, UserID, Category, Hours, Mins, `Date`) VALUES
 (1, 2, 1, 1, 30, CURDATE() + INTERVAL 9 HOUR), (2, 3, 2, 2, 15, CURDATE() + INTERVAL 10 HOUR),
 (3, 1, 1, 3, 0, CURDATE() - INTERVAL WEEKDAY(CURDATE()) DAY + INTERVAL 8 HOUR), (4, 2, 2, 1, 0, CURDATE() - INTERVAL WEEKDAY(CURDATE()) DAY + INTERVAL 11 HOUR);
REPLACE INTO v_networkadapters (ComputerID, Name, AdapterType) VALUES
 (1, 'Intel Wi-Fi 6 AX201', 'Wifi adapter'), (1, 'Intel Ethernet I219-V', 'Ethernet adapter'), (2, 'Intel Ethernet I219-LM', 'Ethernet adapter'), (9, 'Realtek RTL8822CE Wireless', 'Wifi adapter');
REPLACE INTO lt_scripts (ScriptID, FolderID, ScriptName, ScriptNotes, ScriptFlags, Last_Date) VALUES
 (6001, 100, 'Habitat - OS Upgrade Service', 'Windows upgrade at a scheduled time', 0, NOW() - INTERVAL 1 DAY),
 (6002, 100, 'Habitat AD Password Expired Notifier', 'LDAP scan for expiring passwords', 0, NOW() - INTERVAL 1 DAY),
 (6003, 100, 'Habitat Announce Maintenance', 'Announces patch windows', 0, NOW() - INTERVAL 1 DAY),
 (6004, 100, 'Habitat Application Manager Service', 'Installs packages from the cache', 0, NULL),
 (6005, 100, 'Habitat GhostFile Maintenance', 'Hosts, services, protocol, networks files', 0, NOW() - INTERVAL 2 DAY),
 (6006, 100, 'Habitat LAGM Maintenance Service', 'Local administrator group scan', 0, NOW() - INTERVAL 2 DAY),
 (6007, 100, 'Habitat MS Safety Scanner Service', 'Safety scan', 0, NULL),
 (6008, 100, 'Habitat Map Drives Mapper', 'Maps network drives', 16, NULL),
 (6009, 100, 'Habitat PatchMatic Service', 'KB scan and install', 0, NOW() - INTERVAL 3 DAY),
 (6010, 100, 'Habitat PoSh Maintenance', 'PowerShell and .NET versions', 0, NOW() - INTERVAL 1 DAY),
 (6011, 100, 'Habitat SAD Maintenance Service', 'Stalled agent detector', 0, NOW() - INTERVAL 1 HOUR),
 (6012, 100, 'Habitat WIFI Scan Service', 'WiFi devices and networks', 0, NOW() - INTERVAL 1 HOUR),
 (6013, 100, 'Habitat Windows Backup Service', 'Windows Backup: backup now, event and archive scans', 0, NOW() - INTERVAL 1 DAY);
REPLACE INTO runningscripts (ID, ComputerID, ScriptID, Running) VALUES (1, 6, 6010, 1), (2, 6, 6005, 1), (3, 1, 6012, 0);
REPLACE INTO commands (CmdID, ComputerID, Command, Parameters, Status, Output, DateUpdated) VALUES
 (1, 6, 2, 'cmd!!! /C ipconfig', 2, '', NOW() - INTERVAL 3 HOUR), (2, 6, 2, 'cmd!!! /C whoami', 2, '', NOW() - INTERVAL 3 HOUR),
 (3, 1, 2, 'cmd!!! /C hostname', 3, 'WS-FRONTDESK', NOW() - INTERVAL 1 DAY);
REPLACE INTO h_commands (CmdID, ComputerID, Output) VALUES (1, 5, 'AmIBuggy-ERR an error occurred reading the agent state'), (2, 1, 'OK');
REPLACE INTO services (ComputerID, Name, State, Startup) VALUES
 (1, 'ScreenConnect Client (4f1c2a9e7b3d8c10)', 'Running', 'Auto'), (3, 'ScreenConnect Client (4f1c2a9e7b3d8c10)', 'Running', 'Auto'),
 (5, 'ScreenConnect Client (4f1c2a9e7b3d8c10)', 'Stopped', 'Disabled'), (6, 'ScreenConnect Client (4f1c2a9e7b3d8c10)', 'Running', 'Auto'), (1, 'LTService', 'Running', 'Auto'), (6, 'LTService', 'Running', 'Auto');
REPLACE INTO passwords (PasswordID, ClientID, LocationID, Title, UserName, Password) VALUES
 (1, 1, 1, 'Domain Admin', 'HARBOR\\rpcadmin', 'Demo-Passw0rd!'), (2, 2, 3, 'Domain Admin', 'RIVERSIDE\\rpcadmin', 'Demo-Passw0rd!');
REPLACE INTO extrafield (ID, Name) VALUES (1, 'Enable Habitat Announce Maintenance');
REPLACE INTO extrafielddata (ID, ExtraFieldID, Value) VALUES (1, 1, '1'), (2, 1, '0');
REPLACE INTO installsoftwarepolicies (ID, Name, Day, StartTime, CustomAction) VALUES
 (1, 'Workstations Next Day', DAYOFWEEK(CURDATE()), 22, 0), (2, 'Workstations Same Day', DAYOFWEEK(CURDATE()) - 1, 23, 0);
REPLACE INTO v_dv_patchgroupassignment (ComputerID, PatchingGroupName, PatchingGroupInstallPolicy) VALUES
 (1, 'Patch Install - Workstations', 'Workstations Next Day'), (2, 'Patch Install - Workstations', 'Workstations Same Day'), (5, 'Patch Install - Workstations', 'Workstations Next Day');
REPLACE INTO plugin_screenconnect_config (ID, URL, Port, AccessCode) VALUES (1, 'http://127.0.0.1', 8040, 'habitat-sc');
REPLACE INTO plugin_screenconnect_scinstalled (ComputerID, SessionGUID) VALUES
 (1, '6b0e3c52-8f4a-4a43-9d0e-1c2f3a4b5c01'), (2, '00000000-0000-0000-0000-000000000000'), (3, '6b0e3c52-8f4a-4a43-9d0e-1c2f3a4b5c03'),
 (5, '6b0e3c52-8f4a-4a43-9d0e-1c2f3a4b5c05'), (6, '6b0e3c52-8f4a-4a43-9d0e-1c2f3a4b5c06'), (7, '6b0e3c52-8f4a-4a43-9d0e-1c2f3a4b5c07'),
 (8, '6b0e3c52-8f4a-4a43-9d0e-1c2f3a4b5c08');
