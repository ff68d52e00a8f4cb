' Fills a dashboard form with ticket, alert, agent and billable-hour figures read from the host's
' database through myICC, and opens related tool windows from its controls. LoadDashboard runs on
' form load and on the refresh picture box. It first resets each chart title to the chart's Text,
' then calls the data subs in a fixed order, and those subs change a title only in their empty or
' zero cases. A chart sub runs one SQL query, copies the result into a two-column DataTable of a
' count and a label, and binds that table to a series by column name, while the label subs write
' one scalar query result straight into a label. Every query sub catches its own exceptions, so
' one failing query leaves its control as it was and the others still load.
Imports System.Windows.Forms.DataVisualization.Charting
Partial Public Class HabitatControl
    Inherits Form

#Region "Habitat Control Panel Data"
    'Chart2 - Tickets by Status
    Private Sub Chart2Data()

        ' Reads ticket counts for statuses 1, 2 and 3 and plots them as three bars labelled New,
        ' Open and Stalled; any exception from the query or the binding is swallowed, leaving the
        ' chart with whatever it showed before.
        Try
            Dim dt_Chart2 As New DataTable
            dt_Chart2.Columns.Add("Tickets", GetType(Integer))
            dt_Chart2.Columns.Add("Type", GetType(String))

            ' A SELECT made only of scalar subqueries has no FROM clause and returns exactly one
            ' row, so the loop below runs once and adds exactly three rows.
            Dim ds_Chart2 As DataSet = myICC.GetDataSet("SELECT (Select Count(*) from tickets where `Status` = 1) as `New`, (Select Count(*) from tickets where `Status` = 2) as `Open`,(Select Count(*) from tickets where `Status` = 3) as `Stalled`;")
            Dim dr_Open, dr_New, dr_Stalled As Double

            If ds_Chart2.Tables(0).Rows.Count > 0 Then

                For i As Integer = 0 To ds_Chart2.Tables(0).Rows.Count - 1
                    dr_New = CInt(ds_Chart2.Tables(0).Rows(i).Item("New"))
                    dr_Open = CInt(ds_Chart2.Tables(0).Rows(i).Item("Open"))
                    dr_Stalled = CInt(ds_Chart2.Tables(0).Rows(i).Item("Stalled"))
                    dt_Chart2.Rows.Add(dr_New, "New")
                    dt_Chart2.Rows.Add(dr_Open, "Open")
                    dt_Chart2.Rows.Add(dr_Stalled, "Stalled")

                    ' Zero-valued rows are still added, so an all-zero result binds three empty
                    ' bars and only the title tells the user there is nothing active.
                    If dr_New = 0 And dr_Open = 0 And dr_Stalled = 0 Then
                        Chart2.Titles(0).Text = "No Active Tickets"
                    End If
                Next

                ' The chart reads the table through the column names set on the next two lines, so
                ' renaming a column in dt_Chart2 means changing them too.
                Me.Chart2.DataSource = dt_Chart2
                Me.Chart2.Series("Series1").XValueMember = "Type"
                Me.Chart2.Series("Series1").YValueMembers = "Tickets"

            End If

        Catch ex As Exception

        End Try

    End Sub
    'Chart3 - Tickets by Priority
    Private Sub Chart3Data()

        ' Counts tickets per priority above 9 and names each bar after the matching ticketpriority
        ' row; a priority with no name row gets an empty label, because String.Format renders
        ' DBNull as an empty string.
        Try
            Dim dt_Chart3 As New DataTable
            dt_Chart3.Columns.Add("Tickets", GetType(Integer))
            dt_Chart3.Columns.Add("Priority", GetType(String))


            Dim ds_Chart3 As DataSet = myICC.GetDataSet("SELECT COUNT(a.Priority) as Tickets, b.Name as Priority FROM tickets a LEFT JOIN ticketpriority b on a.Priority = b.Priority WHERE a.Priority > 9 GROUP BY a.Priority;")
            Dim dr_Tickets As Double
            Dim dr_Priority As String
            Dim PriorityWithoutTickets As Integer = 0

            ' When the query returns no rows this block is skipped, so the chart keeps its
            ' previous data source and the designer title set by LoadDashboard.
            If ds_Chart3.Tables(0).Rows.Count > 0 Then

                For i As Integer = 0 To ds_Chart3.Tables(0).Rows.Count - 1
                    dr_Tickets = CInt(ds_Chart3.Tables.Item(0).Rows(i).Item("Tickets"))
                    dr_Priority = String.Format("{0}", (ds_Chart3.Tables.Item(0).Rows(i).Item("Priority")))


                    If dr_Tickets > 0 Then
                        dt_Chart3.Rows.Add(dr_Tickets, dr_Priority)
                    Else
                        'There are no tickets open, make the Priority cahrt display something
                        PriorityWithoutTickets = 1
                    End If

                Next
                ' The title changes as soon as one row counts zero, even if other priorities were
                ' added to the table and are still plotted.
                If PriorityWithoutTickets > 0 Then
                    Me.Chart3.Titles(0).Text = "No Priority Tickets"
                End If
                Me.Chart3.DataSource = dt_Chart3

                Me.Chart3.Series("Series1").XValueMember = "Priority"
                Me.Chart3.Series("Series1").YValueMembers = "Tickets"
            End If
        Catch ex As Exception

        End Try
    End Sub
    'Chart4 - Alerts by Status
    Private Sub Chart4Data()

        ' Same shape as Chart2Data, for alerts of severity 1, 2 and 4 labelled Informational,
        ' Warning and Critical; alerts of any other severity are not counted in this chart.
        Try
            Dim dt_Chart4 As New DataTable
            dt_Chart4.Columns.Add("Alerts", GetType(Integer))
            dt_Chart4.Columns.Add("Type", GetType(String))

            Dim ds_Chart4 As DataSet = myICC.GetDataSet("SELECT (SELECT COUNT(*) FROM alerts WHERE Severity = 1) AS Informational,(SELECT COUNT(*) FROM alerts WHERE Severity = 2) AS Warning, (SELECT COUNT(*) FROM alerts WHERE Severity = 4) AS Critical;")
            Dim dr_Informational, dr_Warning, dr_Critical As Double

            If ds_Chart4.Tables(0).Rows.Count > 0 Then

                For i As Integer = 0 To ds_Chart4.Tables(0).Rows.Count - 1
                    dr_Informational = CInt(ds_Chart4.Tables.Item(0).Rows(i).Item("Informational"))
                    dr_Warning = CInt(ds_Chart4.Tables.Item(0).Rows(i).Item("Warning"))
                    dr_Critical = CInt(ds_Chart4.Tables.Item(0).Rows(i).Item("Critical"))
                    dt_Chart4.Rows.Add(dr_Informational, "Informational")
                    dt_Chart4.Rows.Add(dr_Warning, "Warning")
                    dt_Chart4.Rows.Add(dr_Critical, "Critical")

                    ' As in Chart2Data, zero bars are still bound and only the title marks the
                    ' empty case.
                    If dr_Informational = 0 And dr_Warning = 0 And dr_Critical = 0 Then
                        Me.Chart4.Titles(0).Text = "No Active Alerts"
                    End If
                Next

                Me.Chart4.DataSource = dt_Chart4

                Me.Chart4.Series("Series1").XValueMember = "Type"
                Me.Chart4.Series("Series1").YValueMembers = "Alerts"

            End If
        Catch ex As Exception

        End Try

    End Sub
    'Chart5 - Open Tickets by User
    Private Sub Chart5Data()

        ' Counts tickets with status 2 per assigned user; grouping by UserID gives one bar per
        ' user ID, and a ticket whose user has no users row comes back with a NULL name.
        Try
            Dim dt_Chart5 As New DataTable
            dt_Chart5.Columns.Add("OpenTickets", GetType(Integer))
            dt_Chart5.Columns.Add("User", GetType(String))

            Dim ds_Chart5 As DataSet = myICC.GetDataSet("SELECT Count(A.TicketID) as OpenTickets, b.`Name` as `User` FROM tickets A LEFT JOIN users B on A.UserID = B.UserID WHERE `Status` = 2  GROUP BY A.UserID;")
            Dim dr_OpenTickets As Double
            Dim dr_User As String
            If ds_Chart5.Tables(0).Rows.Count > 0 Then
                For i As Integer = 0 To ds_Chart5.Tables(0).Rows.Count - 1
                    dr_OpenTickets = CInt(ds_Chart5.Tables.Item(0).Rows(i).Item("OpenTickets"))
                    dr_User = String.Format("{0}", ds_Chart5.Tables.Item(0).Rows(i).Item("User"))
                    ' A NULL or empty name formats to an empty string and is shown as System, so
                    ' two user IDs without a users row give two bars both labelled System.
                    If dr_User = "" Then
                        dr_User = "System"
                    End If
                    dt_Chart5.Rows.Add(dr_OpenTickets, dr_User)


                Next
            Else
                ' Unlike the ticket and alert charts, the no-rows case is handled here, and the
                ' binding below sits outside the If, so the empty table is still bound and old
                ' bars are cleared.
                Me.Chart5.Titles(0).Text = "No Open Tickets"
            End If
            Me.Chart5.DataSource = dt_Chart5

            Me.Chart5.Series("Series1").XValueMember = "User"
            Me.Chart5.Series("Series1").YValueMembers = "OpenTickets"

        Catch ex As Exception

        End Try

    End Sub
    'Chart6 - Servers Offline
    Private Sub Chart6Data()

        ' Plots the number of computers whose OS contains "server" against how many of them are
        ' offline, as two bars labelled All and Offline.
        Try
            Dim dt_Chart6 As New DataTable
            dt_Chart6.Columns.Add("Servers", GetType(Integer))
            dt_Chart6.Columns.Add("Available", GetType(String))

            ' Offline means LastContact is earlier than now minus five minutes; at 12:07 an agent
            ' last seen at 12:01 counts as offline and one seen at 12:03 does not. Both subqueries
            ' share the OS filter, so Offline never exceeds TotalServers.
            Dim ds_Chart6 As DataSet = myICC.GetDataSet("SELECT (SELECT COUNT(*) FROM Computers WHERE Computers.OS LIKE '%server%') as TotalServers, (SELECT COUNT(*) FROM Computers WHERE Computers.OS LIKE '%server%' AND LastContact < date_add(now(),interval -5 minute)) AS OfflineServers;")
            Dim dr_All, dr_OfflineServers As Double
            If ds_Chart6.Tables(0).Rows.Count > 0 Then
                For i As Integer = 0 To ds_Chart6.Tables(0).Rows.Count - 1
                    dr_All = CInt(ds_Chart6.Tables.Item(0).Rows(i).Item("TotalServers"))
                    dr_OfflineServers = CInt(ds_Chart6.Tables.Item(0).Rows(i).Item("OfflineServers"))
                    ' With no servers at all, no rows are added and an empty table is bound, so
                    ' only the title shows; otherwise both bars are added even when Offline is
                    ' zero.
                    If dr_All = 0 Then
                        Me.Chart6.Titles(0).Text = "No Server Agents"
                    Else
                        dt_Chart6.Rows.Add(dr_All, "All")
                        dt_Chart6.Rows.Add(dr_OfflineServers, "Offline")
                    End If
                Next
                Me.Chart6.DataSource = dt_Chart6

                Me.Chart6.Series("Series1").XValueMember = "Available"
                Me.Chart6.Series("Series1").YValueMembers = "Servers"
            End If
        Catch ex As Exception

        End Try

    End Sub
    'Chart7 - Desktops Online
    Private Sub Chart7Data()

        ' Same as Chart6Data for desktops, meaning an OS containing "Windows" but not "server", so
        ' a Windows server is counted in Chart6Data and not here.
        Try
            Dim dt_Chart7 As New DataTable
            dt_Chart7.Columns.Add("Desktops", GetType(Integer))
            dt_Chart7.Columns.Add("Available", GetType(String))

            Dim ds_Chart7 As DataSet = myICC.GetDataSet("SELECT (SELECT COUNT(*) FROM Computers WHERE Computers.OS NOT LIKE '%server%' AND Computers.OS LIKE '%Windows%') as Total, (SELECT COUNT(*) FROM Computers WHERE Computers.OS NOT LIKE '%server%' AND Computers.OS LIKE '%Windows%' AND LastContact < date_add(now(),interval -5 minute)) AS Offline;")
            Dim dr_All, dr_OfflineDesktops As Double
            If ds_Chart7.Tables(0).Rows.Count > 0 Then
                For i As Integer = 0 To ds_Chart7.Tables(0).Rows.Count - 1
                    dr_All = CInt(ds_Chart7.Tables.Item(0).Rows(i).Item("Total"))
                    dr_OfflineDesktops = CInt(ds_Chart7.Tables.Item(0).Rows(i).Item("Offline"))
                    ' A zero total gives the title and an empty bound table; any other total gives
                    ' both bars.
                    If dr_All = 0 Then
                        Me.Chart7.Titles(0).Text = "No Desktop Agents"
                    Else
                        dt_Chart7.Rows.Add(dr_All, "All")
                        dt_Chart7.Rows.Add(dr_OfflineDesktops, "Offline")
                    End If
                Next
                Me.Chart7.DataSource = dt_Chart7

                Me.Chart7.Series("Series1").XValueMember = "Available"
                Me.Chart7.Series("Series1").YValueMembers = "Desktops"
            End If
        Catch ex As Exception

        End Try

    End Sub
    'Chart8 - Linux Online
    Private Sub Chart8Data()

        ' Same as Chart6Data for computers whose OS contains "Linux", the same text
        ' CountLinuxAgents matches.
        Try
            Dim dt_Chart8 As New DataTable
            dt_Chart8.Columns.Add("Linux", GetType(Integer))
            dt_Chart8.Columns.Add("Available", GetType(String))

            Dim ds_Chart8 As DataSet = myICC.GetDataSet("SELECT (SELECT COUNT(*) FROM Computers WHERE Computers.OS LIKE '%Linux%') as Total, (SELECT COUNT(*) FROM Computers WHERE Computers.OS LIKE '%Linux%' AND LastContact < date_add(now(),interval -5 minute)) AS Offline;")
            Dim dr_All, dr_OfflineLinux As Double
            If ds_Chart8.Tables(0).Rows.Count > 0 Then
                For i As Integer = 0 To ds_Chart8.Tables(0).Rows.Count - 1
                    dr_All = CInt(ds_Chart8.Tables.Item(0).Rows(i).Item("Total"))
                    dr_OfflineLinux = CInt(ds_Chart8.Tables.Item(0).Rows(i).Item("Offline"))
                    If dr_All = 0 Then
                        Me.Chart8.Titles(0).Text = "No Linux Agents"
                    Else
                        dt_Chart8.Rows.Add(dr_All, "All")
                        dt_Chart8.Rows.Add(dr_OfflineLinux, "Offline")
                    End If
                Next
                Me.Chart8.DataSource = dt_Chart8

                Me.Chart8.Series("Series1").XValueMember = "Available"
                Me.Chart8.Series("Series1").YValueMembers = "Linux"
            End If
        Catch ex As Exception

        End Try

    End Sub
    'Chart9 - Apple Online
    Private Sub Chart9Data()

        ' Same as Chart6Data for computers whose OS contains "Mac".
        Try
            Dim dt_Chart9 As New DataTable
            dt_Chart9.Columns.Add("Apple", GetType(Integer))
            dt_Chart9.Columns.Add("Available", GetType(String))

            Dim ds_Chart9 As DataSet = myICC.GetDataSet("SELECT (SELECT COUNT(*) FROM Computers WHERE Computers.OS LIKE '%Mac%') as Total, (SELECT COUNT(*) FROM Computers WHERE Computers.OS LIKE '%Mac%' AND LastContact < date_add(now(),interval -5 minute)) AS Offline;")
            Dim dr_All, dr_OfflineApple As Double
            If ds_Chart9.Tables(0).Rows.Count > 0 Then
                For i As Integer = 0 To ds_Chart9.Tables(0).Rows.Count - 1
                    dr_All = CInt(ds_Chart9.Tables.Item(0).Rows(i).Item("Total"))
                    dr_OfflineApple = CInt(ds_Chart9.Tables.Item(0).Rows(i).Item("Offline"))
                    If dr_All = 0 Then
                        Me.Chart9.Titles(0).Text = "No Apple Agents"
                    Else
                        dt_Chart9.Rows.Add(dr_All, "All")
                        dt_Chart9.Rows.Add(dr_OfflineApple, "Offline")
                    End If
                Next
                Me.Chart9.DataSource = dt_Chart9

                Me.Chart9.Series("Series1").XValueMember = "Available"
                Me.Chart9.Series("Series1").YValueMembers = "Apple"
            End If
        Catch ex As Exception

        End Try

    End Sub
    'Chart10 - Billable Hours Per User
    Private Sub Chart10Data()

        ' Sums timeslips per user as hours and plots one bar per user, in the descending order the
        ' query returns.
        Try
            Dim TimeZeroCounter As Integer = 0
            ' set the data for the chart 10
            Dim dt_Chart10 As New DataTable
            dt_Chart10.Columns.Add("Hours", GetType(Integer))
            dt_Chart10.Columns.Add("Users", GetType(String))
            ' Hours is total minutes over 60: a user with 3 hours and 90 minutes across slips
            ' gives (180 + 90) / 60 = 4.5, which the loop turns into 4. The filter takes slips
            ' dated today or later, and a slip whose user has no users row comes back with a NULL
            ' name.
            Dim ds_Chart10 As DataSet = myICC.GetDataSet("SELECT Users.Name AS Users, ((SUM(hours)*60)+SUM(mins))/60 AS Hours  FROM (timeslips LEFT JOIN timecategory ON timecategory.id=timeslips.category)   LEFT JOIN users ON users.userid=timeslips.userid    WHERE  (timeslips.Date >= CURDATE()) GROUP BY timeslips.userid ORDER BY Hours DESC;")
            Dim dr_Users As String
            Dim dr_Hours As Double
            ' With no matching slips the query returns no rows and this block is skipped, leaving
            ' the chart's previous data and the designer title.
            If ds_Chart10.Tables(0).Rows.Count > 0 Then

                For i As Integer = 0 To ds_Chart10.Tables(0).Rows.Count - 1
                    ' CInt rounds half to even, so 4.5 becomes 4. A user with under half an hour
                    ' today becomes 0 and is left off the chart.
                    dr_Hours = CInt(ds_Chart10.Tables.Item(0).Rows(i).Item("Hours"))
                    dr_Users = String.Format("{0}", ds_Chart10.Tables.Item(0).Rows(i).Item("Users"))
                    ' A NULL name formats to an empty string and is shown as System.
                    If dr_Users = "" Then
                        dr_Users = "System"
                    End If
                    If dr_Hours > 0 Then
                        dt_Chart10.Rows.Add(dr_Hours, dr_Users)
                    Else
                        TimeZeroCounter = 1
                    End If
                Next

                ' The title says so only when no user has bars.
                If TimeZeroCounter > 0 AndAlso dt_Chart10.Rows.Count = 0 Then
                    Chart10.Titles(0).Text = "No Billed Hours For Today"
                End If
                Me.Chart10.DataSource = dt_Chart10

                ' The series is picked by index here, so the bars go to the chart's first series
                ' whatever its name.
                Me.Chart10.Series(0).XValueMember = "Users"
                Me.Chart10.Series(0).YValueMembers = "Hours"

            End If

        Catch ex As Exception

        End Try

    End Sub
    'Chart 11 - Weekly Billable Hours
    Private Sub Chart11Data()

        ' Same as Chart10Data, over the slips of the current week.
        Try
            Dim TimeZeroCounter As Integer = 0

            ' set the data for the chart 11
            Dim dt_Chart11 As New DataTable
            dt_Chart11.Columns.Add("Hours", GetType(Integer))
            dt_Chart11.Columns.Add("Users", GetType(String))

            ' YEARWEEK with mode 1 starts weeks on Monday, so when this runs on a Monday, slips
            ' from the day before belong to the previous week and are left out.
            Dim ds_Chart11 As DataSet = myICC.GetDataSet("SELECT Users.Name AS Users, ((SUM(hours)*60)+SUM(mins))/60 AS Hours FROM (timeslips LEFT JOIN timecategory ON timecategory.id=timeslips.category) LEFT JOIN users ON users.userid=timeslips.userid WHERE YEARWEEK(timeslips.Date, 1) = YEARWEEK(CURDATE(), 1) GROUP BY timeslips.userid ORDER BY Hours DESC;")
            Dim dr_Users As String
            Dim dr_Hours As Double
            If ds_Chart11.Tables(0).Rows.Count > 0 Then

                For i As Integer = 0 To ds_Chart11.Tables(0).Rows.Count - 1
                    ' Rounding also pulls totals up: 2 hours 40 minutes is 160 / 60 = 2.67 and
                    ' shows as 3.
                    dr_Hours = CInt(ds_Chart11.Tables.Item(0).Rows(i).Item("Hours"))
                    dr_Users = String.Format("{0}", ds_Chart11.Tables.Item(0).Rows(i).Item("Users"))
                    If dr_Users = "" Then
                        dr_Users = "System"
                    End If
                    If dr_Hours > 0 Then
                        dt_Chart11.Rows.Add(dr_Hours, dr_Users)
                    Else
                        TimeZeroCounter = 1
                    End If
                Next
                ' As in Chart10Data, the title changes only when every user rounded to zero and
                ' none was plotted.
                If TimeZeroCounter > 0 AndAlso dt_Chart11.Rows.Count = 0 Then
                    Me.Chart11.Titles(0).Text = "No Billed Hours For This Week"
                End If
                Me.Chart11.DataSource = dt_Chart11

                Me.Chart11.Series(0).XValueMember = "Users"
                Me.Chart11.Series(0).YValueMembers = "Hours"
            End If

        Catch ex As Exception

        End Try

    End Sub

#End Region
#Region "Asset Info Panels"
#Region "Client & Company Panel"
    ''' <summary>
    ''' Shows how many computers have a DateAdded in the current month, checking month and year
    ''' together so the same month of an earlier year is excluded.
    ''' </summary>
    Private Sub getNewAgentsThisMonth()
        Try

            lbl_NewAgentsThisMonth.Text = myICC.GetSQL(String.Format("SELECT  COUNT(computers.name) AS 'New Computers' FROM Computers LEFT JOIN inv_operatingsystem ON (Computers.ComputerId=inv_operatingsystem.ComputerId) LEFT JOIN Clients ON (Computers.ClientId=Clients.ClientId) LEFT JOIN Locations ON (Computers.LocationId=Locations.LocationID) WHERE MONTH(Computers.DateAdded) = MONTH(CURRENT_DATE()) AND YEAR(Computers.DateAdded) = YEAR(CURRENT_DATE());"))
        Catch ex As Exception

        End Try
    End Sub
#End Region
#Region "Ticket Reports"
    ''' <summary>
    ''' Counts tickets whose UpdateDate falls on today; date() drops the time part, so any time
    ''' today matches.
    ''' </summary>
    Private Sub getTicketsUpdatedToday()
        Try
            lbl_TicketsUpdatedToday.Text = myICC.GetSQL(String.Format("SELECT count(*) FROM tickets WHERE date(UpdateDate) = curdate();"))
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Counts ticketdata rows of DataType 6 dated today; count(TicketID) counts rows rather than
    ''' distinct tickets, so a ticket with two such rows today adds two.
    ''' </summary>
    Private Sub getTicketsClosedToday()
        Try
            lbl_TicketsClosedToday.Text = myICC.GetSQL(String.Format("SELECT count(TicketID) as ClosedTickets FROM ticketdata A WHERE DataType='6' and date(TicketDataDate) = CurDate();"))
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Counts tickets whose StartedDate falls on today, by the same date() comparison.
    ''' </summary>
    Private Sub getTicketsOpenedToday()
        Try
            lbl_OpenTicketsToday.Text = myICC.GetSQL(String.Format("SELECT count(*) FROM tickets WHERE date(StartedDate) = curdate();"))
        Catch ex As Exception

        End Try
    End Sub
#End Region
#Region "Agent OS Information"
    ''' <summary>
    ''' Fills the two OS version charts and the four OS count labels; each called sub has its own
    ''' Try, so one failure does not stop the subs after it.
    ''' </summary>
    Private Sub LoadOSTypeChartData()
        Try
            ChartWindows10OSType()
            ChartWindowsServerOSType()
            CountWindows7Agents()
            CountWindows8Agents()
            CountMacAgents()
            CountLinuxAgents()
        Catch ex As Exception

        End Try
    End Sub
    Private Sub ChartWindows10OSType()


        Try
            ' The limit comes from the plugin's properties table. A value that is not an integer
            ' makes Integer.Parse throw, which skips the chart and shows the message in a box. A
            ' negative value falls back to 30, while 0 is kept and makes the query return no rows,
            ' so the chart is left unbound.
            Dim Limit As Integer = Integer.Parse(myICC.GetSQL("Select Value from plugin_lantero_habitat_properties where `Name` = 'Windows10OSChartLimit'"))
            If Limit < 0 Then
                Limit = 30
            End If
            ' Versions are grouped, sorted by Version descending and cut to Limit rows, so agents
            ' on versions past the limit do not appear.
            Dim ds_Win10Version As DataSet = myICC.GetDataSet(String.Format("SELECT DISTINCT(Version) As OS, count(ComputerID) as Agents from Computers WHERE OS LIKE '%Windows 10%' GROUP BY Version ORDER BY Version DESC LIMIT {0}", Limit))
            Dim dr_Agents As Double
            Dim dr_OS As String
            Dim WinVersionCounter As Integer = 0
            Dim dt_WinVersion As New DataTable


            dt_WinVersion.Columns.Add("Agents", GetType(Integer))
            dt_WinVersion.Columns.Add("Version", GetType(String))

            If ds_Win10Version.Tables(0).Rows.Count > 0 Then

                For i As Integer = 0 To ds_Win10Version.Tables(0).Rows.Count - 1
                    dr_Agents = CInt(ds_Win10Version.Tables.Item(0).Rows(i).Item("Agents"))
                    dr_OS = String.Format("{0}", ds_Win10Version.Tables.Item(0).Rows(i).Item("OS"))
                    If dr_Agents > 0 Then
                        dt_WinVersion.Rows.Add(dr_Agents, dr_OS)
                    Else
                        WinVersionCounter = 1
                    End If
                Next
                ' The title changes if any version counted zero agents, while versions with agents
                ' are still plotted under it.
                If WinVersionCounter > 0 Then
                    Chart_OS10Type.Titles(0).Text = "No Windows 10 OS versions found"
                End If

                Chart_OS10Type.DataSource = dt_WinVersion
                Chart_OS10Type.Series(0).XValueMember = "Version"
                Chart_OS10Type.Series(0).YValueMembers = "Agents"
                ' These axis settings are applied on each load, after binding and only when the
                ' query returned rows.
                Chart_OS10Type.ChartAreas(0).AxisX.MajorGrid.Enabled = False
                Chart_OS10Type.ChartAreas(0).AxisX.MinorGrid.Enabled = False
                Chart_OS10Type.ChartAreas(0).AxisY.MajorGrid.Enabled = False
                Chart_OS10Type.ChartAreas(0).AxisY.MinorGrid.Enabled = False
                Chart_OS10Type.ChartAreas(0).AxisX.LabelStyle.Angle = -60
            End If
        Catch ex As Exception
            ' Unlike most subs here, a failure in this chart is shown to the user in a message box
            ' rather than swallowed.
            System.Windows.Forms.MessageBox.Show(ex.Message)
        End Try
    End Sub
    Private Sub ChartWindowsServerOSType()


        Try
            ' Read and parsed as for the Windows 10 chart, with 15 as the fallback for a negative
            ' value.
            Dim Limit As Integer = Integer.Parse(myICC.GetSQL("Select Value from plugin_lantero_habitat_properties where `Name` = 'WindowsServerOSChartLimit'"))
            If Limit < 0 Then
                Limit = 15
            End If
            ' There is no ORDER BY, so which versions survive the LIMIT is left to the database.
            Dim ds_WinServerVersion As DataSet = myICC.GetDataSet(String.Format("SELECT DISTINCT(Version) As OS, count(ComputerID) as Agents from Computers WHERE OS LIKE '%Windows Server%' GROUP by Version LIMIT {0}", Limit))
            Dim dr_Agents As Double
            Dim dr_OS As String
            Dim WinVersionCounter As Integer = 0
            Dim dt_WinVersion As New DataTable


            dt_WinVersion.Columns.Add("Agents", GetType(Integer))
            dt_WinVersion.Columns.Add("Version", GetType(String))

            If ds_WinServerVersion.Tables(0).Rows.Count > 0 Then

                For i As Integer = 0 To ds_WinServerVersion.Tables(0).Rows.Count - 1
                    dr_Agents = CInt(ds_WinServerVersion.Tables.Item(0).Rows(i).Item("Agents"))
                    dr_OS = String.Format("{0}", ds_WinServerVersion.Tables.Item(0).Rows(i).Item("OS"))
                    If dr_Agents > 0 Then
                        dt_WinVersion.Rows.Add(dr_Agents, dr_OS)
                    Else
                        WinVersionCounter = 1
                    End If
                Next
                If WinVersionCounter > 0 Then
                    Chart_WindowsServerOS.Titles(0).Text = "No Windows Server OS versions found"
                End If

                Chart_WindowsServerOS.DataSource = dt_WinVersion
                Chart_WindowsServerOS.Series(0).XValueMember = "Version"
                Chart_WindowsServerOS.Series(0).YValueMembers = "Agents"
                Chart_WindowsServerOS.ChartAreas(0).AxisX.MajorGrid.Enabled = False
                Chart_WindowsServerOS.ChartAreas(0).AxisX.MinorGrid.Enabled = False
                Chart_WindowsServerOS.ChartAreas(0).AxisY.MajorGrid.Enabled = False
                Chart_WindowsServerOS.ChartAreas(0).AxisY.MinorGrid.Enabled = False
                Chart_WindowsServerOS.ChartAreas(0).AxisX.LabelStyle.Angle = -60
            End If
        Catch ex As Exception
            System.Windows.Forms.MessageBox.Show(ex.Message)
        End Try
    End Sub
    Private Sub CountWindows7Agents()
        Try
            ' The result of GetSQL is converted with CInt, so a non-numeric result throws and the
            ' label keeps its previous text.
            Dim Agents As Integer = CInt(myICC.GetSQL("SELECT count(ComputerID) as Agents from computers WHERE OS LIKE '%Windows 7%'"))
            ' Any count that is not above zero shows as "0".
            If Agents > 0 AndAlso Not Agents = "-9999" Then
                lbl_WIn7AgentsCount.Text = Agents.ToString

            Else
                lbl_WIn7AgentsCount.Text = "0"
            End If
        Catch ex As Exception

        End Try
    End Sub
    Private Sub CountWindows8Agents()
        Try
            ' Same pattern as CountWindows7Agents for OS text containing "Windows 8".
            Dim Agents As Integer = CInt(myICC.GetSQL("SELECT count(ComputerID) as Agents from computers WHERE OS LIKE '%Windows 8%'"))
            If Agents > 0 AndAlso Not Agents = "-9999" Then
                lbl_Windows8AgentsCount.Text = Agents.ToString

            Else
                lbl_Windows8AgentsCount.Text = "0"
            End If
        Catch ex As Exception

        End Try
    End Sub
    Private Sub CountMacAgents()
        Try
            ' Mac agents are matched on "Darwin" in the OS text, while Chart9Data matches "Mac",
            ' so the label and the chart can show different numbers.
            Dim Agents As Integer = CInt(myICC.GetSQL("SELECT count(ComputerID) as Agents from computers WHERE OS LIKE '%Darwin%'"))
            If Agents > 0 AndAlso Not Agents = "-9999" Then
                lbl_MacOSXAgentsCount.Text = Agents.ToString

            Else
                lbl_MacOSXAgentsCount.Text = "0"
            End If
        Catch ex As Exception

        End Try
    End Sub
    Private Sub CountLinuxAgents()
        Try
            ' Same pattern for OS text containing "Linux".
            Dim Agents As Integer = CInt(myICC.GetSQL("SELECT count(ComputerID) as Agents from computers WHERE OS LIKE '%Linux%'"))
            If Agents > 0 AndAlso Not Agents = "-9999" Then
                lbl_LinuxAgentsCount.Text = Agents.ToString

            Else
                lbl_LinuxAgentsCount.Text = "0"
            End If
        Catch ex As Exception

        End Try
    End Sub

#End Region
#End Region
#Region "Help"

    ''' <summary>
    ''' The help label and the help picture box share NeedHelp, which only switches the tab group to
    ''' the About tab.
    ''' </summary>
    Private Sub lbl_Help_Click(sender As Object, e As EventArgs) Handles lbl_Help.Click
        NeedHelp()
    End Sub

    Private Sub pbox_Help_Click(sender As Object, e As EventArgs) Handles pbox_Help.Click
        NeedHelp()
    End Sub
    Private Sub NeedHelp()
        HabitatTabGroup.SelectedTab = AboutTab
    End Sub
#End Region
#Region "Window"
    ''' <summary>
    ''' The host is kept in myICC and myICC2 before the form loads; all queries and tool windows
    ''' here go through myICC, so it must be set before the Load event runs LoadDashboard.
    ''' </summary>
    Public Sub New(ByVal objHost As LabTech.Interfaces.IControlCenter)
        InitializeComponent()
        myICC = objHost
        myICC2 = objHost
        SquidLicense = New SquidLicense(objHost)
    End Sub

    Private Sub LoadDashboard(sender As Object, e As EventArgs) Handles Me.Load, pbox_RefreshDashboard.Click
        ' A reload starts from the designer's titles (kept in each chart's Text), which the data subs
        ' change only when they find nothing to show.
        For Each c As Chart In {Chart2, Chart3, Chart4, Chart5, Chart6, Chart7, Chart8, Chart9, Chart10, Chart11, Chart_OS10Type, Chart_WindowsServerOS}
            c.Titles(0).Text = c.Text
        Next
        ' Each sub catches its own errors, so a failed query leaves only its own chart or label
        ' unchanged and the later subs still run.
        Chart2Data()
        Chart3Data()
        Chart4Data()
        Chart5Data()
        Chart6Data()
        Chart7Data()
        Chart8Data()
        Chart9Data()
        Chart10Data()
        Chart11Data()
        getNewAgentsThisMonth()
        getTicketsUpdatedToday()
        getTicketsClosedToday()
        getTicketsOpenedToday()
        LoadOSTypeChartData()
    End Sub

    ' Each OS panel carries in its Tag the OS text its count matches; its labels pass clicks on to it.
    Private Sub OSPanel_Click(sender As Object, e As EventArgs) Handles Panel_Win7Agents.Click, lbl_Windows7txt.Click, lbl_WIn7AgentsCount.Click, lbl_Windows7txtAgents.Click,
            Panel_Win8_Agents.Click, lbl_Windows8txt.Click, lbl_Windows8AgentsCount.Click, lbl_Windows8txtAgents.Click,
            Panel_Linux.Click, lbl_Linux.Click, lbl_LinuxAgentsCount.Click, lbl_LinuxAgent.Click,
            Panel_Mac.Click, lbl_Mac.Click, lbl_MacOSXAgentsCount.Click, lbl_MacAgents.Click
        ' A click on one of a panel's labels is resolved to its parent, so all four controls of a
        ' panel open the viewer with the same Tag.
        Dim p As Control = If(TypeOf sender Is Panel, sender, sender.Parent)
        ' A new viewer is created on each click, so repeated clicks open separate windows.
        OpenTool(New HabitatConsoleAgentOSViewer(myICC, p.Tag))
    End Sub
    Private Sub pbox_StalledAgentsPlugin_Click(sender As Object, e As EventArgs) Handles pbox_StalledAgentsPlugin.Click
        ' Like the other tool buttons, this builds a fresh form with the host object and hands it
        ' to OpenTool.
        OpenTool(New StalledAgentManager(myICC))
    End Sub
    Private Sub pbox_AgentStatusHistory_Click(sender As Object, e As EventArgs) Handles pbox_AgentStatusHistory.Click
        OpenTool(New AgentStatus(myICC))
    End Sub
    Private Sub pbox_LicenseDialog_Click(sender As Object, e As EventArgs) Handles pbox_LicenseDialog.Click
        OpenTool(New LicenseDialogForm(myICC))
    End Sub
    Private Sub pbox_ScriptManager_Click(sender As Object, e As EventArgs) Handles PictureBox4.Click
        OpenTool(New LTScriptManagerConsole(myICC))
    End Sub
    ''' <summary>
    ''' Shows the tool window modelessly; if Show throws, the form's Name and the message are
    ''' written to the host log instead of the exception being raised.
    ''' </summary>
    Private Sub OpenTool(f As Form)
        Try
            f.Show()
        Catch ex As Exception
            myICC.LogMessage(String.Format("Habitat could not open {0} - {1}", f.Name, ex.Message))
        End Try
    End Sub
#End Region

End Class
