-- Sample rows for the plugin's own tables (the plugin creates them at the host's start), for the stand-in host's demo.
REPLACE INTO plugin_lantero_habitat_properties (`Name`, `Value`) VALUES ('ScreenConnectRMM+AccessCode', 'habitat-sc'), ('ScreenConnectRMM+AllowedOrigin', 'http://127.0.0.1'), ('P4ARPCUserAccount', 'Domain Admin');
