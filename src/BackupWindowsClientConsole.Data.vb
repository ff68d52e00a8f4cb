' Fills a user control with one client's Windows backup data and small status figures, all read
' through the control-center interface passed to the constructor. Becoming visible calls loadData,
' whose four loaders each clear a grid or settings controls and refill them from a query scoped by
' ClientID. Selecting a tab instead builds HTML figures through FigurePage, FigureBar and BarsOf,
' shown by ShowFigure. Each loader and figure catches its own errors and logs them, so one failed
' query leaves the rest of the view working. RecordStart and RecordMax page the event grid, and
' LastQuery keeps the computer query.
Imports LabTech.Interfaces
Imports System.IO.Path
Imports System.Drawing.Text
Imports Google.Apis.Drive.v3.Data
Imports Google.Apis.Auth.OAuth2
Imports Google.Apis.Services
Imports Google.Apis.Drive.v3
Imports System.Security.Cryptography
Imports Google.Apis.Download
Imports System.ServiceProcess
Imports System.Collections.Concurrent
Imports System.Management.Automation
Imports System.Security.Cryptography.X509Certificates
Imports System.Net.Security



Partial Public Class BackupWindowsClientConsole
    Inherits System.Windows.Forms.UserControl

    Private IsLicensed As Integer = 0
    ''' <summary>
    ''' ClientID, set here, scopes every query below; nothing is queried until the control becomes
    ''' visible or a tab changes.
    ''' </summary>
    Public Sub New(ID As Integer, objClient As IControlCenter)

        ' This call is required by the designer.
        InitializeComponent()
        myICC = objClient
        myICC2 = objClient
        ClientID = ID
        SquidLicense = New SquidLicense(objClient)
    End Sub
    Private WeAreExpired As Boolean = False
    ''' <summary>
    ''' Evaluated once, when the control is created, and not refreshed afterwards.
    ''' </summary>
    Private NowDate As DateTime = DateTime.Now
    Private LicenseCount As Integer = 0
    Private LicenseUsed As Integer = 0
    Private LicenseFree As Integer = 0
    Private LicenseDate As String = ""
    Private HabitatID As String = ""
    Private SuperAdminID As String = ""
    Private Automation As Integer = 0
    Private ClientID As Integer = 0
    Private ComputerID As Integer = 0
    Private BackupPercentage As Integer = 0
    ''' <summary>
    ''' Offset and page size for the LIMIT clause in loadEvents; for example, a start of 500 with a
    ''' maximum of 500 fetches event rows 501 to 1000.
    ''' </summary>
    Private RecordStart As Integer = 0
    Private RecordMax As Integer = 500
    Private letsDebug As Integer = 0
    Private ScannerOverride As Integer = 0
    Private ScannerOverrideInterval As String = ""
    Private PushLateBackup As String = ""
    ' The last loading query, shown by PictureBox1_Click in debug mode.
    Private LastQuery As String = ""


    Private Sub TabControl_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabControl1.SelectedIndexChanged
        ' Each figure method catches its own errors, so this Try only sees failures in reading the
        ' selected tab itself, such as SelectedTab being Nothing when no tab is selected.
        Try

            If TabControl1.SelectedTab.Name Is "TabPage2" Then
                getBackupPercentage()
                getMWBErrorCounts()
                getVSSErrorCounts()
                getVersionBar()
            ElseIf TabControl1.SelectedTab.Name Is "TabPage4" Then
                getHistoryLiner()
            End If

        Catch ex As Exception
            myICC.LogMessage("Habitat Windows Backup failed to refresh the status with -> " & ex.Message)
        End Try
    End Sub

    Private Sub BackupWindowsClientConsole_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged
        ' VisibleChanged also fires when the control is hidden; only showing it reloads, and each
        ' showing reloads everything again.
        If Me.Visible Then loadData()
    End Sub

    Private Sub loadData()
        ' The loaders do not depend on each other's results, and each has its own Try, so a
        ' failing query skips only its own grid.
        loadSettings()
        loadComputers()
        loadShadows()
        loadEvents()
    End Sub

    Private Sub loadSettings()
        Try
            ' Settings are stored as one Name/Value row per setting for the client; names not
            ' matched below are ignored.
            Dim ds As DataSet = myICC.GetDataSet(String.Format("SELECT `Name`,`Value` FROM plugin_lantero_habitat_backup_windows_clients WHERE ClientID = '{0}'", ClientID))
            For Each row As DataRow In ds.Tables(0).Rows
                ' Appending an empty string turns a DBNull value into "" instead of throwing.
                Dim Value As String = row("Value") & ""
                ' Setting a control raises its change handler, which stores the same value again.
                Select Case row("Name") & ""
                    ' Only the exact text "1" checks the box; any other value, including an empty
                    ' one, clears it.
                    Case "BackupMonitor" : cbox_BackupMonitor.Checked = (Value = "1")
                    Case "RetentionPeriod" : cbox_RetentionPeriod.SelectedItem = Value
                    Case "ScanInterval" : cbox_ScanInterval.SelectedItem = Value
                    Case "BackupWindowsScannerOverrideInterval" : sbox_OverrideScanInterval.SelectedItem = Value : ScannerOverrideInterval = Value
                    ' Val gives 0 for text that does not start with a number, so such a value
                    ' leaves the override unchecked.
                    Case "BackupWindowsScannerOverride" : ScannerOverride = Val(Value)
                    Case "PushLateBackups" : PushLateBackup = Value
                End Select
            Next
            ' Set after the loop so the override handler stores the interval loaded above.
            cbox_OverrideScanner.Checked = (ScannerOverride = 1)
            cbox_PushBackup.Checked = (PushLateBackup = "1")
        Catch ex As Exception
            myICC.LogMessage("Habitat Windows Backup failed to load settings with -> " & ex.Message)
        End Try
    End Sub

    Private Sub loadComputers()
        Try
            ' A computer counts as online when its last contact is within the past five minutes,
            ' the same rule the shadow and event loaders use.
            dgv_Computers.Rows.Clear()
            ' Last backup is the newest history row of the computer; a computer without one is missing
            ' its backups, and one whose last backup failed or is older than a day is not current.
            LastQuery = String.Format("SELECT c.ComputerID, c.Name, IF(c.LastContact > date_add(now(),interval -5 minute),'Yes','No') As Online, b.Schedule, b.ScansEnabled, h.Status, h.BackupDate FROM computers c LEFT JOIN plugin_lantero_habitat_backup_windows_config b ON c.ComputerID = b.ComputerID LEFT JOIN plugin_lantero_habitat_backup_windows_history h ON h.ID = (SELECT ID FROM plugin_lantero_habitat_backup_windows_history WHERE ComputerID = c.ComputerID ORDER BY BackupDate DESC LIMIT 1) WHERE c.ClientID = '{0}' AND c.OS LIKE '%Windows%' ORDER BY c.Name", ClientID)
            Dim ds As DataSet = myICC.GetDataSet(LastQuery)
            ' Tallies shown in missingCount and failedCount once the loop ends.
            Dim Missing As Integer = 0
            Dim Failed As Integer = 0
            For Each row As DataRow In ds.Tables(0).Rows
                Dim Status As String = row("Status") & ""
                Dim imgOnline As Image = My.Resources.bullet_green
                If row("Online") & "" = "No" Then imgOnline = My.Resources.bullet_red
                Dim imgStatus As Image = My.Resources.check_off
                ' A null BackupDate means the LEFT JOIN found no history row, so the computer
                ' keeps the check_off image and is counted only as missing.
                If IsDBNull(row("BackupDate")) Then
                    Missing += 1
                ElseIf Status.Contains("Success") AndAlso CDate(row("BackupDate")) > DateTime.Now.AddDays(-1) Then
                    imgStatus = My.Resources.check_on
                Else
                    imgStatus = My.Resources.error_on
                    Failed += 1
                End If
                ' The array order must match the grid's column order; the last cell is a Boolean
                ' that is True only when ScansEnabled is "1".
                dgv_Computers.Rows.Add(New Object() {row("ComputerID"), imgOnline, row("Name") & "", row("Schedule") & "", imgStatus, row("BackupDate") & "", row("ScansEnabled") & "" = "1"})
            Next
            missingCount.Text = Missing
            failedCount.Text = Failed
        Catch ex As Exception
            myICC.LogMessage("Habitat Windows Backup failed to load computers with -> " & ex.Message)
        End Try
    End Sub

    Private Sub loadShadows()
        Try
            dgv_ShadowStorage.Rows.Clear()
            ' The inner join to computers drops shadow rows whose computer no longer exists, while
            ' the left join to clients keeps rows with no client and leaves Client blank.
            Dim ds As DataSet = myICC.GetDataSet(String.Format("SELECT s.ComputerID, c.Name, l.Name As Client, IF(c.LastContact > date_add(now(),interval -5 minute),'Yes','No') As Online, s.Drive, s.UsedGB, s.AllocGB, s.MaxGB FROM plugin_lantero_habitat_backup_windows_shadows s JOIN computers c ON s.ComputerID = c.ComputerID LEFT JOIN clients l ON c.ClientID = l.ClientID WHERE s.ClientID = '{0}' ORDER BY c.Name, s.Drive", ClientID))
            For Each row As DataRow In ds.Tables(0).Rows
                Dim imgOnline As Image = My.Resources.bullet_green
                If row("Online") & "" = "No" Then imgOnline = My.Resources.bullet_red
                dgv_ShadowStorage.Rows.Add(New Object() {row("ComputerID"), imgOnline, row("Name") & "", row("Client") & "", row("Drive") & "", row("UsedGB") & "", row("AllocGB") & "", row("MaxGB") & ""})
            Next
        Catch ex As Exception
            myICC.LogMessage("Habitat Windows Backup failed to load shadow storage with -> " & ex.Message)
        End Try
    End Sub

    Private Sub loadEvents()
        Try
            dgv_Events.Rows.Clear()
            ' The result is kept in ds_Events rather than a local so it outlives this call;
            ' sorting ties by ID DESC keeps pages stable when events share a date.
            ds_Events = myICC.GetDataSet(String.Format("SELECT e.ComputerID, c.Name, IF(c.LastContact > date_add(now(),interval -5 minute),'Yes','No') As Online, e.EventDate, e.Source, e.EventID, e.`Log` FROM plugin_lantero_habitat_backup_windows_events e LEFT JOIN computers c ON e.ComputerID = c.ComputerID WHERE e.ClientID = '{0}' ORDER BY e.EventDate DESC, e.ID DESC LIMIT {1},{2}", ClientID, RecordStart, RecordMax))
            For Each row As DataRow In ds_Events.Tables(0).Rows
                Dim imgOnline As Image = My.Resources.bullet_green
                If row("Online") & "" = "No" Then imgOnline = My.Resources.bullet_red
                dgv_Events.Rows.Add(New Object() {row("ComputerID"), imgOnline, row("Name") & "", row("EventDate") & "", row("Source") & "", row("EventID") & "", row("Log") & ""})
            Next
            ' The first number is the offset, not a 1-based position; 500 rows from offset 0 read
            ' "Viewing records 0 through 500".
            lbl_recordcount.Text = String.Format("Viewing records {0} through {1} ", RecordStart, RecordStart + ds_Events.Tables(0).Rows.Count)
        Catch ex As Exception
            myICC.LogMessage("Habitat Windows Backup failed to load events with -> " & ex.Message)
        End Try
    End Sub

#Region "Figures"
    ' Each figure is a small self-contained HTML page: a title and one bar per value.
    Private Function FigurePage(Title As String, Bars As String) As String
        ' CSS braces are doubled because String.Format treats single braces as placeholders; {0}
        ' is the title and {1} the bar markup.
        Return String.Format("<html><head><style>body{{font-family:Arial;font-size:12px}}div.b{{background:YellowGreen;height:14px;margin:2px 0}}</style></head><body><h3>{0}</h3>{1}</body></html>", Title, Bars)
    End Function

    ' The page is kept in Tag too: a WebBrowser without an engine (Mono) gives no DocumentText back.
    Private Sub ShowFigure(Browser As WebBrowser, Page As String)
        Browser.DocumentText = Page
        Browser.Tag = Page
    End Sub

    Private Function FigureBar(Label As String, Value As Integer, Max As Integer) As String
        ' Width is an integer percent of Max, so 3 of 7 gives 300 \ 7 = 42%; a Max of 0 gives a
        ' width of 0 instead of dividing by zero. Only the label is HTML-encoded.
        Return String.Format("<div>{0}: {1}</div><div class=""b"" style=""width:{2}%""></div>", System.Net.WebUtility.HtmlEncode(Label), Value, If(Max > 0, Value * 100 \ Max, 0))
    End Function

    Private Sub getBackupPercentage()
        Try
            Dim Total As Integer = CInt(myICC.GetSQL(String.Format("SELECT COUNT(*) FROM computers WHERE ClientID = '{0}' AND OS LIKE '%Windows%'", ClientID)))
            ' Good counts computers whose newest history row mentions Success at any age, unlike
            ' loadComputers, which also requires a backup within the last day.
            Dim Good As Integer = CInt(myICC.GetSQL(String.Format("SELECT COUNT(*) FROM computers c JOIN plugin_lantero_habitat_backup_windows_history h ON h.ID = (SELECT ID FROM plugin_lantero_habitat_backup_windows_history WHERE ComputerID = c.ComputerID ORDER BY BackupDate DESC LIMIT 1) WHERE c.ClientID = '{0}' AND c.OS LIKE '%Windows%' AND h.Status LIKE '%Success%'", ClientID)))
            ' Integer division truncates, so 7 good of 9 computers gives 77%; with no Windows
            ' computers the result is 0.
            BackupPercentage = If(Total > 0, Good * 100 \ Total, 0)
            ShowFigure(wb_BackupPercent, FigurePage(String.Format("Successful backups: {0}%", BackupPercentage), FigureBar("Computers", Good, Total)))
        Catch ex As Exception
            myICC.LogMessage("Habitat Windows Backup failed to compute the backup percentage with -> " & ex.Message)
        End Try
    End Sub

    ' Windows Backup errors are logged by the Microsoft-Windows-Backup source, shadow copy errors by VSS.
    Private Function ErrorCountPage(Title As String, SourceFilter As String) As String
        ' SourceFilter is inserted as a raw SQL condition, and the count covers every stored event
        ' of the client regardless of age. The page carries only the title, with no bars.
        Dim Count As Integer = CInt(myICC.GetSQL(String.Format("SELECT COUNT(*) FROM plugin_lantero_habitat_backup_windows_events WHERE ClientID = '{0}' AND {1}", ClientID, SourceFilter)))
        Return FigurePage(String.Format("{0}: {1}", Title, Count), "")
    End Function

    Private Sub getMWBErrorCounts()
        Try
            ' LIKE '%Backup%' matches any source whose name contains "Backup".
            ShowFigure(wb_MWBErrorGuage, ErrorCountPage("Windows Backup errors", "Source LIKE '%Backup%'"))
        Catch ex As Exception
            myICC.LogMessage("Habitat Windows Backup failed to count backup errors with -> " & ex.Message)
        End Try
    End Sub

    Private Sub getVSSErrorCounts()
        Try
            ShowFigure(wb_VSSErrorGuage, ErrorCountPage("VSS errors", "Source = 'VSS'"))
        Catch ex As Exception
            myICC.LogMessage("Habitat Windows Backup failed to count VSS errors with -> " & ex.Message)
        End Try
    End Sub

    ' Rows of (label, count) as bars scaled to the largest count.
    Private Function BarsOf(ds As DataSet) As String
        ' The first pass finds the largest count, so the second pass draws that row at 100% and
        ' the others in proportion; an empty table yields an empty string.
        Dim Max As Integer = 0
        For Each row As DataRow In ds.Tables(0).Rows
            Max = Math.Max(Max, CInt(row(1)))
        Next
        Dim Bars As String = ""
        For Each row As DataRow In ds.Tables(0).Rows
            Bars &= FigureBar(row(0) & "", CInt(row(1)), Max)
        Next
        Return Bars
    End Function

    Private Sub getVersionBar()
        Try
            ' The version of each computer's newest backup.
            Dim ds As DataSet = myICC.GetDataSet(String.Format("SELECT h.Version, COUNT(*) FROM computers c JOIN plugin_lantero_habitat_backup_windows_history h ON h.ID = (SELECT ID FROM plugin_lantero_habitat_backup_windows_history WHERE ComputerID = c.ComputerID ORDER BY BackupDate DESC LIMIT 1) WHERE c.ClientID = '{0}' GROUP BY h.Version ORDER BY h.Version", ClientID))
            ' This query has no OS filter, unlike the percentage. A null version becomes an empty
            ' label because row(0) is joined with "".
            ShowFigure(wb_VersionBar, FigurePage("Backup versions", BarsOf(ds)))
        Catch ex As Exception
            myICC.LogMessage("Habitat Windows Backup failed to load backup versions with -> " & ex.Message)
        End Try
    End Sub

    Private Sub getHistoryLiner()
        Try
            ' Only days that have at least one backup appear, so gaps between days are not drawn
            ' as zero bars.
            Dim ds As DataSet = myICC.GetDataSet(String.Format("SELECT DATE_FORMAT(BackupDate,'%Y-%m-%d') As Day, COUNT(*) FROM plugin_lantero_habitat_backup_windows_history WHERE ClientID = '{0}' GROUP BY Day ORDER BY Day", ClientID))
            ShowFigure(wb_HistoryLine, FigurePage("Backups per day", BarsOf(ds)))
        Catch ex As Exception
            myICC.LogMessage("Habitat Windows Backup failed to load the history with -> " & ex.Message)
        End Try
    End Sub
#End Region

End Class
