' Provides a form that stores two agent-status settings and draws charts from recorded agent
' status rows. The two settings are a retention period and a data-collection on/off flag, kept as
' name/value rows in a properties table. Each time the form becomes visible, LoadRetention reads
' those settings back into their controls, and the control handlers write them again with REPLACE
' INTO. Choosing a chart in the drop-down shows that chart's panel, hides the others, and rebuilds
' its series from a fresh query. All database access goes through the client passed to the
' constructor; the settings code swallows errors, while the chart methods report them in a message
' box.
Imports LabTech.Interfaces

Public Class AgentStatus
    Inherits System.Windows.Forms.Form

    Dim IsLicensed As Integer = 0
    Dim SquidLicense
    Dim WeAreExpired As Boolean = False
    ''' <summary>
    ''' Captured once when the form instance is created and not refreshed afterwards.
    ''' </summary>
    Dim NowDate As Date = System.DateTime.Now
    Dim LicenseCount As Integer = 0
    Dim LicenseUsed As Integer = 0
    Dim LicenseFree As Integer = 0
    Dim LicenseDate As String = ""
    ''' <summary>
    ''' Both fields refer to the client passed to New, so assigning it to myICC2 needs that object
    ''' to also implement IControlCenter2, or the constructor throws an invalid cast.
    ''' </summary>
    Private myICC As IControlCenter
    Private myICC2 As IControlCenter2
    Dim HabitatID As String = ""
    Dim SuperAdminID As String = ""
    ''' <summary>
    ''' The handler is attached after InitializeComponent, so the settings are read each time the
    ''' form is shown rather than once during construction.
    ''' </summary>
    Public Sub New(ByVal objClient As IControlCenter)
        Me.InitializeComponent()
        myICC = objClient
        myICC2 = objClient
        SquidLicense = New SquidLicense(objClient)
        AddHandler Me.VisibleChanged, AddressOf AgentStatus_uc_VisibleChanged
    End Sub

    Private Sub AgentStatus_uc_VisibleChanged(sender As Object, e As EventArgs)
        ' Hiding the form also raises VisibleChanged, and this check skips the reload in that
        ' case.
        If Me.Visible Then LoadRetention()
    End Sub
    ''' <summary>
    ''' Errors are swallowed, so a failure after the first query leaves the retention choice applied
    ''' but the checkbox untouched.
    ''' </summary>
    Private Sub LoadRetention()
        Try
            ' If() turns a Nothing result into an empty string so the comparison below cannot
            ' fail; an empty value and the -9999 marker both select the "None" item.
            Dim strRetention As String = If(myICC.GetSQL("SELECT Value FROM plugin_lantero_habitat_properties where Name = 'AgentStatusRetention';"), "")
            If Not strRetention = "" AndAlso strRetention <> "-9999" Then
                Me.cbox_RetentionPeriod.SelectedItem = strRetention
            Else
                Me.cbox_RetentionPeriod.SelectedItem = "None"
            End If
            ' Only exactly one row with value '1' checks the box, and any other count leaves the
            ' box as it was. If the box was unchecked, checking it raises CheckedChanged, which
            ' writes the same '1' back.
            Dim serviceOnCount = CInt(myICC.GetSQL("SELECT count(*) from  plugin_lantero_habitat_properties where `Name` = 'AgentStatusService' and `Value` = '1'"))
            If serviceOnCount = 1 Then
                Me.cbox_AgentDataCollection.Checked = True
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Saves every time the list closes, even when the selection did not change, and the saved text
    ''' is what LoadRetention selects again later. With no item selected, ToString throws and the
    ''' empty catch skips the write.
    ''' </summary>
    Private Sub cbox_RetentionPeriod_DropDownClosed(sender As Object, e As EventArgs) Handles cbox_RetentionPeriod.DropDownClosed
        Try
            Dim strSQL As String = String.Format("REPLACE INTO `plugin_lantero_habitat_properties` (`Name`,`VALUE`) Values ('AgentStatusRetention','{0}')", Me.cbox_RetentionPeriod.SelectedItem.ToString)
            myICC.SetSQL(strSQL)
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Stores '1' when checked and '0' when unchecked. LoadRetention treats only '1' as on, so '0'
    ''' and a missing row both leave the box unchecked.
    ''' </summary>
    Private Sub cbox_AgentDataCollection_CheckedChanged(sender As Object, e As EventArgs) Handles cbox_AgentDataCollection.CheckedChanged
        Try
            If Me.cbox_AgentDataCollection.Checked Then
                'checked
                myICC.SetSQL(String.Format("REPLACE INTO `plugin_lantero_habitat_properties` (`Name`,`VALUE`) Values ('AgentStatusService','1')"))
            Else
                'unchecked
                myICC.SetSQL(String.Format("REPLACE INTO `plugin_lantero_habitat_properties` (`Name`,`VALUE`) Values ('AgentStatusService','0')"))
            End If

        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Each branch makes exactly one chart panel visible and hides the NoData panel before drawing.
    ''' A selection that matches none of the three strings changes nothing.
    ''' </summary>
    Private Sub cbox_ViewGraphs_DropDownClosed(sender As Object, e As EventArgs) Handles cbox_ViewGraphs.DropDownClosed
        Try
            Dim selectedGraph As String = String.Format(Me.cbox_ViewGraphs.SelectedItem.ToString)
            If selectedGraph = "History Timeline" Then
                Me.Panel_HistoryTimeline.Visible = True
                Me.Panel_HourPerDay.Visible = False
                Me.Panel_DayOfWeek.Visible = False
                Me.Panel_NoData.Visible = False
                chartHistoryTimeline()
            ElseIf selectedGraph = "Hours of the day" Then
                Me.Panel_HistoryTimeline.Visible = False
                Me.Panel_HourPerDay.Visible = True
                Me.Panel_DayOfWeek.Visible = False
                Me.Panel_NoData.Visible = False
                chartHoursOfDay()
            ElseIf selectedGraph = "Day of the week" Then
                Me.Panel_HistoryTimeline.Visible = False
                Me.Panel_HourPerDay.Visible = False
                Me.Panel_DayOfWeek.Visible = True
                Me.Panel_NoData.Visible = False
                chartDayOfWeek()
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Draws two spline series over the newest 30 days that have data. For each day, Offline is the
    ''' number of distinct computers with rows and Online is the largest stored OnlineAgents value.
    ''' DESC ordering adds the newest day first, so the x axis runs from most recent to oldest.
    ''' </summary>
    Private Sub chartHistoryTimeline()
        Try
            ' Pull the SQL Command
            Dim strSQL As String = "SELECT DATE(EntryDate) as DayOfYear, COUNT(Distinct(ComputerID)) as OfflineAgents, MAX(OnlineAgents) as OnlineAgents FROM plugin_lantero_habitat_agent_status GROUP BY DATE(EntryDate) ORDER BY EntryDate DESC LIMIT 30"
            ' Convert it to a dataset
            Dim myData As DataSet = myICC.GetDataSet(strSQL)
            ' Clear the graph if there is old data
            If chart_HistoryTimeline.Series.Count > 0 Then
                'Then clear the chart
                Me.Chart_HistoryTimeline.Series.Remove(Me.Chart_HistoryTimeline.Series("Online"))
                Me.Chart_HistoryTimeline.Series.Remove(Me.Chart_HistoryTimeline.Series("Offline"))
                ' Clear also drops any series other than the two named ones.
                Me.Chart_HistoryTimeline.Series.Clear()
            End If
            Me.Chart_HistoryTimeline.ChartAreas(0).AxisX.LabelStyle.Angle = -45
            ' The axis angle above is set even with no rows, but in that case the chart keeps no
            ' series and shows only the legend.
            If myData.Tables(0).Rows.Count > 0 Then
                ' Add the online series
                Me.Chart_HistoryTimeline.Series.Add(New DataVisualization.Charting.Series("Online"))
                Me.Chart_HistoryTimeline.Series("Online").IsValueShownAsLabel = True
                Me.Chart_HistoryTimeline.Series("Online").BorderWidth = 3
                Me.Chart_HistoryTimeline.Series("Online").ChartType = DataVisualization.Charting.SeriesChartType.Spline
                ' loop through the results
                For i = 0 To myData.Tables(0).Rows.Count - 1
                    ' add the results to the graph
                    Me.Chart_HistoryTimeline.Series("Online").Points.AddXY(String.Format(CStr(myData.Tables(0).Rows(i)("DayOfYear"))), {Integer.Parse(CStr(myData.Tables(0).Rows(i)("OnlineAgents")))})
                Next
                ' Add the offline series
                Me.Chart_HistoryTimeline.Series.Add(New DataVisualization.Charting.Series("Offline"))
                ' Both series take their x labels from the same DayOfYear rows, so each day gets
                ' an Online point and an Offline point in the same category.
                Me.Chart_HistoryTimeline.Series("Offline").IsValueShownAsLabel = True
                Me.Chart_HistoryTimeline.Series("Offline").BorderWidth = 3
                Me.Chart_HistoryTimeline.Series("Offline").ChartType = DataVisualization.Charting.SeriesChartType.Spline
                ' loop through the results
                For i = 0 To myData.Tables(0).Rows.Count - 1
                    ' add the results to the graph
                    Me.Chart_HistoryTimeline.Series("Offline").Points.AddXY(String.Format(CStr(myData.Tables(0).Rows(i)("DayOfYear"))), {Integer.Parse(CStr(myData.Tables(0).Rows(i)("OfflineAgents")))})
                Next
            End If
            Me.Chart_HistoryTimeline.Legends(0).Enabled = True
        Catch ex As Exception
            ' A null count makes CStr or Integer.Parse throw and lands here, and any points
            ' already added stay on the chart.
            MessageBox.Show("Error in History Timeline Graph -> " & ex.Message)
        End Try
    End Sub


    ''' <summary>
    ''' Charts yesterday only, with one row for each hour that has entries; hours without rows get
    ''' no bar. Each hour's Offline and Online values are stacked into one horizontal bar.
    ''' </summary>
    Private Sub chartHoursOfDay()
        Try
            ' Pull the SQL Command
            Dim strSQL As String = "SELECT Hour(EntryDate) as HourOfDay, count(distinct(computerID)) as OfflineAgents, MAX(OnlineAgents) as OnlineAgents  FROM plugin_lantero_habitat_agent_status WHERE date(EntryDate) = subdate(current_date, 1)  GROUP BY HOUR(EntryDate)"
            ' Convert it to a dataset
            Dim myData As DataSet = myICC.GetDataSet(strSQL)
            ' Clear the graph if there is old data
            If chart_HourOfDay.Series.Count > 0 Then
                'Then clear the chart
                Me.Chart_HourOfDay.Series.Remove(Me.Chart_HourOfDay.Series("Online"))
                Me.Chart_HourOfDay.Series.Remove(Me.Chart_HourOfDay.Series("Offline"))
                Me.Chart_HourOfDay.Series.Clear()
            End If
            ' if there are rows: begin charting
            If myData.Tables(0).Rows.Count > 0 Then
                Me.Chart_HourOfDay.ChartAreas(0).AxisX.LabelStyle.Angle = -45
                ' Offline is added before Online, so within each stacked bar it is drawn first,
                ' nearest the axis.
                Me.Chart_HourOfDay.Series.Add(New DataVisualization.Charting.Series("Offline"))
                Me.Chart_HourOfDay.Series("Offline").IsValueShownAsLabel = True
                Me.Chart_HourOfDay.Series("Offline").BorderWidth = 3
                Me.Chart_HourOfDay.Series("Offline").ChartType = DataVisualization.Charting.SeriesChartType.StackedBar
                Me.Chart_HourOfDay.Series.Add(New DataVisualization.Charting.Series("Online"))
                Me.Chart_HourOfDay.Series("Online").IsValueShownAsLabel = True
                Me.Chart_HourOfDay.Series("Online").BorderWidth = 3
                Me.Chart_HourOfDay.Series("Online").ChartType = DataVisualization.Charting.SeriesChartType.StackedBar
                ' loop through the results
                For i = 0 To myData.Tables(0).Rows.Count - 1
                    ' This converts a 24-hour value to a label. For example, 9 gives "9AM", 13
                    ' gives "1PM", 12 gives "12PM" and 0 gives "12AM".
                    If myData.Tables(0).Rows(i)("HourOfDay") < 12 Then
                        Me.Chart_HourOfDay.Series("Online").Points.AddXY(String.Format("{0}AM", If(myData.Tables(0).Rows(i)("HourOfDay") = 0, 12, myData.Tables(0).Rows(i)("HourOfDay"))), {Integer.Parse(CStr(myData.Tables(0).Rows(i)("OnlineAgents")))})
                    Else
                        ' Hour 15 takes this branch and gives "3PM".
                        Me.Chart_HourOfDay.Series("Online").Points.AddXY(String.Format("{0}PM", If(myData.Tables(0).Rows(i)("HourOfDay") = 12, 12, myData.Tables(0).Rows(i)("HourOfDay") - 12)), {Integer.Parse(CStr(myData.Tables(0).Rows(i)("OnlineAgents")))})
                    End If
                Next
                For i = 0 To myData.Tables(0).Rows.Count - 1
                    ' This uses the same labels as the Online loop, so each hour's two values fall
                    ' into one category and stack together.
                    If myData.Tables(0).Rows(i)("HourOfDay") < 12 Then
                        Me.Chart_HourOfDay.Series("Offline").Points.AddXY(String.Format("{0}AM", If(myData.Tables(0).Rows(i)("HourOfDay") = 0, 12, myData.Tables(0).Rows(i)("HourOfDay"))), {Integer.Parse(CStr(myData.Tables(0).Rows(i)("OfflineAgents")))})
                    Else
                        Me.Chart_HourOfDay.Series("Offline").Points.AddXY(String.Format("{0}PM", If(myData.Tables(0).Rows(i)("HourOfDay") = 12, 12, myData.Tables(0).Rows(i)("HourOfDay") - 12)), {Integer.Parse(CStr(myData.Tables(0).Rows(i)("OfflineAgents")))})
                    End If
                Next
            End If
            ' Clean up chart
            Me.Chart_HourOfDay.ChartAreas(0).AxisX.Interval = 1
            ' Interval 1 with DecreaseFont shrinks the label text so that no category label is
            ' skipped. These settings run even when there are no rows.
            Me.Chart_HourOfDay.ChartAreas(0).AxisX.LabelAutoFitStyle = DataVisualization.Charting.LabelAutoFitStyles.DecreaseFont
            ' Y labels are hidden because each bar segment already shows its own value.
            Me.Chart_HourOfDay.ChartAreas(0).AxisY.LabelStyle.Enabled = False
            Me.Chart_HourOfDay.Legends(0).Docking = DataVisualization.Charting.Docking.Bottom
            Me.Chart_HourOfDay.Legends(0).Alignment = StringAlignment.Center
            Me.Chart_HourOfDay.Legends(0).Enabled = True
        Catch ex As Exception
            MessageBox.Show("Error in Hours of Day Graph -> " & ex.Message)
        End Try
    End Sub


    ''' <summary>
    ''' Keeps rows dated after six days ago. For example, if today is the 10th, rows from the 4th
    ''' through the 10th count, which is seven calendar days including today, so each weekday
    ''' appears at most once. Rows are grouped by weekday number, and DAYNAME supplies the label.
    ''' </summary>
    Private Sub chartDayOfWeek()
        Try
            ' Pull the SQL Command
            Dim strSQL As String = "SELECT DayNAME(EntryDate) as DayOfWeek, count(distinct(computerID)) as OfflineAgents, MAX(OnlineAgents) as OnlineAgents  FROM plugin_lantero_habitat_agent_status WHERE date(EntryDate) > subdate(current_date, 7) GROUP BY dayofweek(EntryDate)"
            ' Convert it to a dataset
            Dim myData As DataSet = myICC.GetDataSet(strSQL)
            ' Clear the graph if there is old data
            If Chart_DayOfWeek.Series.Count > 0 Then
                'Then clear the chart
                Me.Chart_DayOfWeek.Series.Remove(Me.Chart_DayOfWeek.Series("Online"))
                Me.Chart_DayOfWeek.Series.Remove(Me.Chart_DayOfWeek.Series("Offline"))
                Me.Chart_DayOfWeek.Series.Clear()
            End If
            ' if there are rows: begin charting
            If myData.Tables(0).Rows.Count > 0 Then
                Me.Chart_DayOfWeek.ChartAreas(0).AxisX.LabelStyle.Angle = -45
                ' As in the hours chart, Offline is added first so it sits nearest the axis in
                ' each stacked bar.
                Me.Chart_DayOfWeek.Series.Add(New DataVisualization.Charting.Series("Offline"))
                Me.Chart_DayOfWeek.Series("Offline").IsValueShownAsLabel = True
                Me.Chart_DayOfWeek.Series("Offline").BorderWidth = 3
                Me.Chart_DayOfWeek.Series("Offline").ChartType = DataVisualization.Charting.SeriesChartType.StackedBar
                Me.Chart_DayOfWeek.Series.Add(New DataVisualization.Charting.Series("Online"))
                Me.Chart_DayOfWeek.Series("Online").IsValueShownAsLabel = True
                Me.Chart_DayOfWeek.Series("Online").BorderWidth = 3
                Me.Chart_DayOfWeek.Series("Online").ChartType = DataVisualization.Charting.SeriesChartType.StackedBar
                ' loop through the results
                For i = 0 To myData.Tables(0).Rows.Count - 1
                    ' The day name becomes the category label shared by both series, so each
                    ' weekday's Online and Offline values stack in one bar.
                    Me.Chart_DayOfWeek.Series("Online").Points.AddXY(String.Format("{0}", myData.Tables(0).Rows(i)("DayOfWeek")), {Integer.Parse(CStr(myData.Tables(0).Rows(i)("OnlineAgents")))})
                Next
                For i = 0 To myData.Tables(0).Rows.Count - 1
                    Me.Chart_DayOfWeek.Series("Offline").Points.AddXY(String.Format("{0}", myData.Tables(0).Rows(i)("DayOfWeek")), {Integer.Parse(CStr(myData.Tables(0).Rows(i)("OfflineAgents")))})
                Next
            End If
            ' Clean up chart
            Me.Chart_DayOfWeek.ChartAreas(0).AxisX.Interval = 1
            Me.Chart_DayOfWeek.ChartAreas(0).AxisX.LabelAutoFitStyle = DataVisualization.Charting.LabelAutoFitStyles.DecreaseFont
            Me.Chart_DayOfWeek.ChartAreas(0).AxisY.LabelStyle.Enabled = False
            Me.Chart_DayOfWeek.Legends(0).Docking = DataVisualization.Charting.Docking.Bottom
            Me.Chart_DayOfWeek.Legends(0).Alignment = StringAlignment.Center
            Me.Chart_DayOfWeek.Legends(0).Enabled = True
        Catch ex As Exception
            ' Failures while parsing counts or building the series land here, and any points
            ' already added remain on the chart.
            MessageBox.Show("Error in Days of Week Graph -> " & ex.Message)
        End Try
    End Sub
End Class
