Imports LabTech.Interfaces

Partial Public Class BackupWindowsClientConsole
    Inherits System.Windows.Forms.UserControl

    Private Sub cbox_OverrideScanner_CheckedChanged(sender As Object, e As EventArgs) Handles cbox_OverrideScanner.CheckedChanged
        Try
            Try
                If cbox_OverrideScanner.Checked = True Then
                    ScannerOverride = 1
                Else
                    ScannerOverride = 0
                End If
                ' An empty selection falls back to the default interval "8:00".
                If Not sbox_OverrideScanInterval.SelectedItem.ToString = "" Then
                    ScannerOverrideInterval = sbox_OverrideScanInterval.SelectedItem.ToString
                Else
                    ScannerOverrideInterval = "8:00"
                End If
                ' Each checkbox change writes both the flag (1 or 0) and the current interval, so
                ' the interval is stored together with the override.
                myICC.SetSQL(String.Format("INSERT INTO `plugin_lantero_habitat_backup_windows_clients` (`ClientID`,`Name`,`Value`) Values('{1}','BackupWindowsScannerOverride','{0}') ON DUPLICATE KEY UPDATE `Value`=Values(`Value`)", ScannerOverride, ClientID))
                ' Backslashes and single quotes are doubled so the interval text stays inside its
                ' quoted SQL literal; "8:00" passes through unchanged.
                myICC.SetSQL(String.Format("INSERT INTO `plugin_lantero_habitat_backup_windows_clients` (`ClientID`,`Name`,`Value`) Values('{1}','BackupWindowsScannerOverrideInterval','{0}') ON DUPLICATE KEY UPDATE `Value`=Values(`Value`)", ScannerOverrideInterval.Replace("\", "\\").Replace("'", "''"), ClientID))
            Catch ex As Exception

            End Try
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Bound to DropDownClosed, so this runs whenever the list closes, even with an unchanged
    ''' choice, and writes only the interval; the override flag keeps its stored value.
    ''' </summary>
    Private Sub sbox_OverrideScanInterval_SelectedIndexChanged(sender As Object, e As EventArgs) Handles sbox_OverrideScanInterval.DropDownClosed
        Try
            If Not sbox_OverrideScanInterval.SelectedItem.ToString = "" Then
                ScannerOverrideInterval = sbox_OverrideScanInterval.SelectedItem.ToString
            Else
                ScannerOverrideInterval = "8:00"
            End If
            myICC.SetSQL(String.Format("INSERT INTO `plugin_lantero_habitat_backup_windows_clients` (`ClientID`,`Name`,`Value`) Values('{1}','BackupWindowsScannerOverrideInterval','{0}') ON DUPLICATE KEY UPDATE `Value`=Values(`Value`)", ScannerOverrideInterval.Replace("\", "\\").Replace("'", "''"), ClientID))
        Catch ex As Exception

        End Try
    End Sub

    Private Sub cbox_PushBackup_CheckedChanged(sender As Object, e As EventArgs) Handles cbox_PushBackup.CheckedChanged
        Try
            ' The push setting is stored as the text '1' or '0' under PushLateBackups for this
            ' client.
            If cbox_PushBackup.Checked = True Then
                myICC.SetSQL(String.Format("INSERT IGNORE INTO `plugin_lantero_habitat_backup_windows_clients` (`ClientID`,`Name`,`Value`) Values('{0}','PushLateBackups','1') ON DUPLICATE KEY UPDATE `Value`=Values(`Value`)", ClientID))
            Else
                myICC.SetSQL(String.Format("INSERT IGNORE INTO `plugin_lantero_habitat_backup_windows_clients` (`ClientID`,`Name`,`Value`) Values('{0}','PushLateBackups','0') ON DUPLICATE KEY UPDATE `Value`=Values(`Value`)", ClientID))
            End If
        Catch ex As Exception

        End Try
    End Sub
End Class
