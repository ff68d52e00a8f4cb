' Shows one client's Windows computers and that client's KB install schedules in two grids. It
' lets the user add, toggle and delete schedules, toggle a computer, or queue a scan on one. Every
' read and write goes through the control-center object given to the constructor, as SQL text
' built with String.Format. Values from grid cells, the location list and the KB list pass through
' SqlEscape first. Each time the control becomes visible, the loaders refill both grids and the
' four combo boxes, and each edit handler writes its SQL and then reloads the grid it changed. The
' menu handlers read cells by fixed column index, so they depend on the column order that
' loadStatus and loadConfigs add.
Imports LabTech.Interfaces
Imports System.Text.RegularExpressions

Public Class PatchMatic_ClientConsole

    Private IsLicensed As Integer = 0
    Private SquidLicense As Object
    Private WeAreExpired As Boolean = False
    Private NowDate As DateTime = DateTime.Now()
    Private LicenseCount As Integer = 0
    Private LicenseUsed As Integer = 0
    Private LicenseFree As Integer = 0
    Private LicenseDate As String = ""
    ''' <summary>
    ''' myICC and myICC2 are set to the same constructor argument; myICC runs the SQL and myICC2
    ''' supplies GetLocation for the location-name columns.
    ''' </summary>
    Private myICC As IControlCenter
    Private myICC2 As IControlCenter2
    Private HabitatID As String = ""
    Private SuperAdminID As String = ""
    ''' <summary>
    ''' Scopes the location, status and config queries and is written as ClientID on every new
    ''' config row.
    ''' </summary>
    Private ClientID As Integer = 0

    Public Sub New(ID As Integer, objClient As IControlCenter)
        ' This call is required by the designer.
        InitializeComponent()

        myICC = objClient
        myICC2 = objClient
        ClientID = ID
        ' Built once per control from the same control-center object.
        SquidLicense = New SquidLicense(objClient)
    End Sub

    ''' <summary>
    ''' Doubles backslashes and single quotes so a value can sit inside a single-quoted SQL literal,
    ''' for example O'Neil\A becomes O''Neil\\A; Nothing becomes an empty string.
    ''' </summary>
    Private Function SqlEscape(ByVal Value As String) As String
        If Value Is Nothing Then Return ""
        Return Value.Replace("\", "\\").Replace("'", "''")
    End Function

    Private Sub loadLocations()
        Try


            Dim LocationsList As New Dictionary(Of String, String)
            ' ClientID is an Integer, so it goes into the quoted literal unescaped.
            Dim ds As DataSet = myICC.GetDataSet(String.Format("SELECT LocationID, Name From Locations Where ClientID = '{0}'", ClientID))

            If ds.Tables(0).Rows.Count > 0 Then
                For i As Integer = 0 To ds.Tables(0).Rows.Count - 1

                    Dim LocationID As String = ds.Tables(0).Rows(i)("LocationID") & ""
                    Dim LocationName As String = ds.Tables(0).Rows(i)("Name") & ""
                    ' Keys are LocationID text, which btn_Enable_Click later reads back as the
                    ' stored LocationID.
                    LocationsList.Add(LocationID, LocationName)

                Next
            End If
            cbox_Location.DataSource = New BindingSource(LocationsList, Nothing)
            cbox_Location.DisplayMember = "Value"
            cbox_Location.ValueMember = "Key"
            ' When the client has no locations the list is empty, SelectedIndex = 0 throws, and
            ' the catch shows the error message instead.
            cbox_Location.SelectedIndex = 0
        Catch ex As Exception
            MessageBox.Show(String.Format("Habitat error loading Locations with -> {0}", ex.Message))
        End Try


    End Sub
    Private Sub loadKB()
        Try


            Dim KBList As New Dictionary(Of String, String)
            Dim ds As DataSet = myICC.GetDataSet(String.Format("SELECT `KBID`,`DESC`,`OSVERSION` FROM plugin_p4a_habitat_patchmatic_kb"))

            If ds.Tables(0).Rows.Count > 0 Then
                For i As Integer = 0 To ds.Tables(0).Rows.Count - 1

                    Dim KBID As String = ds.Tables(0).Rows(i)("KBID") & ""
                    Dim KBDesc As String = ds.Tables(0).Rows(i)("DESC") & ""
                    Dim KBOSVersion As String = ds.Tables(0).Rows(i)("OSVERSION") & ""

                    ' The order puts OSVERSION second, which is the position btn_Enable_Click
                    ' reads after splitting on "<=>".
                    Dim Joined As String = String.Format("{0}<=>{2}<=>{1}", KBID, KBDesc, KBOSVersion)

                    ' The key is the row position, not the KBID, because the save reads only the
                    ' Value text.
                    KBList.Add(i, Joined)

                Next
            Else
                ' This placeholder keeps the combo non-empty, so SelectedIndex = 0 below does not
                ' throw.
                KBList.Add("0", "No KBs listed in library")

            End If
            cbox_KB.DataSource = New BindingSource(KBList, Nothing)
            cbox_KB.DisplayMember = "Value"
            cbox_KB.ValueMember = "Key"
            cbox_KB.SelectedIndex = 0
        Catch ex As Exception
            MessageBox.Show(String.Format("Habitat error loading KB library with -> {0}", ex.Message))
        End Try
    End Sub
    Private Sub loadDOW()
        Try


            ' Keys "0" to "7" are stored as ScheduleDay and mapped back by MyDayOfWeek, which uses
            ' the same positions, with 7 meaning every day.
            Dim DOWList() As KeyValuePair(Of String, String) = New KeyValuePair(Of String, String)() {
                New KeyValuePair(Of String, String)("0", "Sunday"),
                New KeyValuePair(Of String, String)("1", "Monday"),
                New KeyValuePair(Of String, String)("2", "Tuesday"),
                New KeyValuePair(Of String, String)("3", "Wednesday"),
                New KeyValuePair(Of String, String)("4", "Thursday"),
                New KeyValuePair(Of String, String)("5", "Friday"),
                New KeyValuePair(Of String, String)("6", "Satruday"),
                New KeyValuePair(Of String, String)("7", "Everyday")
            }
            cbox_DOW.DataSource = DOWList
            cbox_DOW.ValueMember = "Key"
            cbox_DOW.DisplayMember = "Value"
            cbox_DOW.SelectedIndex = 0
        Catch ex As Exception
            MessageBox.Show(String.Format("Habitat error loading Days of the week with -> {0}", ex.Message))
        End Try



    End Sub

    Private Sub loadHOD()
        Try


            ' The Integer keys are converted to String by VB, so the stored ScheduleHour is "0" to
            ' "23"; loadConfigs shows "13" as "13:00".
            Dim HOD() As KeyValuePair(Of String, String) = New KeyValuePair(Of String, String)() {
                New KeyValuePair(Of String, String)(0, "12 AM"),
                New KeyValuePair(Of String, String)(1, "1 AM"),
                New KeyValuePair(Of String, String)(2, "2 AM"),
                New KeyValuePair(Of String, String)(3, "3 AM"),
                New KeyValuePair(Of String, String)(4, "4 AM"),
                New KeyValuePair(Of String, String)(5, "5 AM"),
                New KeyValuePair(Of String, String)(6, "6 AM"),
                New KeyValuePair(Of String, String)(7, "7 AM"),
                New KeyValuePair(Of String, String)(8, "8 AM"),
                New KeyValuePair(Of String, String)(9, "9 AM"),
                New KeyValuePair(Of String, String)(10, "10 AM"),
                New KeyValuePair(Of String, String)(11, "11 AM"),
                New KeyValuePair(Of String, String)(12, "12 PM"),
                New KeyValuePair(Of String, String)(13, "1 PM"),
                New KeyValuePair(Of String, String)(14, "2 PM"),
                New KeyValuePair(Of String, String)(15, "3 PM"),
                New KeyValuePair(Of String, String)(16, "4 PM"),
                New KeyValuePair(Of String, String)(17, "5 PM"),
                New KeyValuePair(Of String, String)(18, "6 PM"),
                New KeyValuePair(Of String, String)(19, "7 PM"),
                New KeyValuePair(Of String, String)(20, "8 PM"),
                New KeyValuePair(Of String, String)(21, "9 PM"),
                New KeyValuePair(Of String, String)(22, "10 PM"),
                New KeyValuePair(Of String, String)(23, "11 PM")
            }
            cbox_HOD.DataSource = HOD
            cbox_HOD.ValueMember = "Key"
            cbox_HOD.DisplayMember = "Value"
            cbox_HOD.SelectedIndex = 0
        Catch ex As Exception
            MessageBox.Show(String.Format("Habitat error loading hours of the day with -> {0}", ex.Message))
        End Try
    End Sub

    Private Sub loadStatus()
        Try


            ' Clears the old rows first, so a reload does not append duplicates.
            dgv_Status.Rows.Clear()
            ' The LEFT JOIN keeps computers that have no status row, with Status and Enabled as
            ' null. A computer is Online when LastContact falls within the last five minutes.
            Dim ds As DataSet = myICC.GetDataSet(String.Format("Select c.ComputerID, c.Name, IF(c.LastContact > date_add(now(),interval -5 minute),'Yes','No') As Online, c.LocationID, s.Status, s.StatusDesc, s.StatusDate, s.Enabled from computers c  LEFT JOIN plugin_p4a_habitat_patchmatic_status s on c.ComputerID = s.ComputerID WHERE ClientID = '{0}' and OS Like '%Windows%'", ClientID))

            If ds.Tables(0).Rows.Count > 0 Then
                For i As Integer = 0 To ds.Tables(0).Rows.Count - 1

                    Dim LocationID As String = ds.Tables(0).Rows(i)("LocationID") & ""
                    Dim ComputerName As String = ds.Tables(0).Rows(i)("Name") & ""
                    Dim Online As String = ds.Tables(0).Rows(i)("Online") & ""
                    Dim ComputerID As String = ds.Tables(0).Rows(i)("ComputerID") & ""
                    Dim Status As String = ds.Tables(0).Rows(i)("Status") & ""
                    Dim StatusDesc As String = ds.Tables(0).Rows(i)("StatusDesc") & ""
                    Dim StatusDate As String = ds.Tables(0).Rows(i)("StatusDate") & ""
                    ' The & "" turns a database null into an empty string, which the checks below
                    ' rely on.
                    Dim mEnabled As String = ds.Tables(0).Rows(i)("Enabled") & ""

                    Dim Enabled As Boolean = False
                    If mEnabled = "1" Then Enabled = True

                    Dim imgOnline As Image = My.Resources.bullet_green
                    If Online = "No" Then imgOnline = My.Resources.bullet_red

                    Dim imgStatus As Image = My.Resources.check_off
                    If Status.Contains("Success") Then imgStatus = My.Resources.check_on
                    ' These checks run after the Success check, so a disabled computer, or one
                    ' with no status row (Enabled ""), shows error_on even if its last status was
                    ' Success.
                    If mEnabled = "0" Then imgStatus = My.Resources.error_on
                    If mEnabled = "" Then imgStatus = My.Resources.error_on

                    ' Column order 0 ComputerID, 1 online icon, 2 name, 3 location, 4 status icon,
                    ' 5 description, 6 date, 7 Enabled; the menu handlers read columns 0 and 7.
                    dgv_Status.Rows.Add(New Object() {ComputerID, imgOnline, ComputerName, myICC2.GetLocation(Trim(LocationID)).Name, imgStatus, StatusDesc, StatusDate, Enabled})

                Next
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("Habitat Patchmatic KB failed to load Status  with -> {0}", ex.Message))
        End Try


    End Sub
    Private Sub loadConfigs()
        Try

            dgv_Configs.Rows.Clear()

            ' SELECT * so the loop can read each column by name; the grid receives only the ones
            ' listed below.
            Dim ds As DataSet = myICC.GetDataSet(String.Format("SELECT * FROM plugin_p4a_habitat_patchmatic_client_config Where ClientID = '{0}'", ClientID))

            If ds.Tables(0).Rows.Count > 0 Then
                For i As Integer = 0 To ds.Tables(0).Rows.Count - 1

                    Dim LocationID As String = ds.Tables(0).Rows(i)("LocationID") & ""
                    Dim KBID As String = ds.Tables(0).Rows(i)("KBID") & ""
                    Dim Day As String = ds.Tables(0).Rows(i)("ScheduleDay") & ""
                    ' Read without & "" into an Integer, so a null Enabled would throw and the
                    ' catch would end the loop for the remaining rows.
                    Dim IsEnable As Integer = ds.Tables(0).Rows(i)("Enabled")
                    Dim Hour As String = ds.Tables(0).Rows(i)("ScheduleHour") & ":00"
                    Dim LastDate As String = ds.Tables(0).Rows(i)("LastDate") & ""
                    Dim OSVersion As String = ds.Tables(0).Rows(i)("OSVersion") & ""


                    Dim Enabled As Boolean = False
                    If IsEnable = 1 Then Enabled = True

                    ' One extra query per config row to get the KB description from the library
                    ' table.
                    Dim KBID_Desc As String = myICC.GetSQL(String.Format("SELECT `DESC` FROM plugin_p4a_habitat_patchmatic_kb WHERE KBID = '{0}'", SqlEscape(Trim(KBID))))
                    ' Day is text and is converted to Short for MyDayOfWeek, so "2" with Hour
                    ' "3:00" gives "3:00 on Tuesday".
                    Dim Schedule As String = String.Format("{0} on {1}", Hour, MyDayOfWeek(Day))

                    ' Column order 0 LocationID, 1 KBID, 2 description, 3 location name, 4
                    ' OSVersion, 5 schedule, 6 Enabled; the config menu handlers read columns 0,
                    ' 1, 4 and 6.
                    dgv_Configs.Rows.Add(New Object() {LocationID, KBID, KBID_Desc, myICC2.GetLocation(Trim(LocationID)).Name, OSVersion, Schedule, Enabled})
                Next
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("Habitat Patchmatic KB failed to load configured KBs with -> {0}", ex.Message))

        End Try
    End Sub

    ''' <summary>
    ''' Indexes 0 to 7 match the keys in loadDOW; any other value throws IndexOutOfRangeException,
    ''' which the loadConfigs catch turns into its message.
    ''' </summary>
    Function MyDayOfWeek(ByVal DayIn As Short) As String
        Dim myWeek As String() = {"Sunday", "Monday", "Tuesday", "Wednesday", "Thursday", "Friday", "Saturday", "Everyday"}
        Return myWeek(DayIn)
    End Function

    Private Sub dvg_StatusMenuSelect(sender As Object, e As MouseEventArgs) Handles dgv_Status.MouseDown
        ' Only right-clicks are handled; the assigned menu is never cleared, so it stays attached
        ' for later right-clicks anywhere in the grid.
        If e.Button = Windows.Forms.MouseButtons.Right Then
            Dim hti As DataGridView.HitTestInfo
            hti = dgv_Status.HitTest(e.X, e.Y)
            If hti.Type = DataGridViewHitTestType.Cell Then
                ' The menu's actions act on the current row, so the clicked cell becomes current.
                dgv_Status.CurrentCell = dgv_Status(hti.ColumnIndex, hti.RowIndex)
                dgv_Status.ContextMenuStrip = StatusMenu
            ElseIf hti.Type = DataGridViewHitTestType.RowHeader Then
                ' Header clicks attach the menu but leave the current row as it was, so the menu
                ' acts on that row.
                dgv_Status.ContextMenuStrip = StatusMenu
            ElseIf hti.Type = DataGridViewHitTestType.ColumnHeader Then
                dgv_Status.ContextMenuStrip = StatusMenu
            End If
        End If
    End Sub
    Private Sub dvg_ConfigMenuSelect(sender As Object, e As MouseEventArgs) Handles dgv_Configs.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Right Then
            Dim hti As DataGridView.HitTestInfo
            hti = dgv_Configs.HitTest(e.X, e.Y)
            If hti.Type = DataGridViewHitTestType.Cell Then
                ' Works the same as the status grid handler, making the clicked cell current for
                ' the config menu.
                dgv_Configs.CurrentCell = dgv_Configs(hti.ColumnIndex, hti.RowIndex)
                dgv_Configs.ContextMenuStrip = ConfigMenu
            ElseIf hti.Type = DataGridViewHitTestType.RowHeader Then
                dgv_Configs.ContextMenuStrip = ConfigMenu
            ElseIf hti.Type = DataGridViewHitTestType.ColumnHeader Then
                dgv_Configs.ContextMenuStrip = ConfigMenu
            End If
        End If
    End Sub

    Private Sub menu_Status_Scan_Click(sender As Object, e As EventArgs) Handles StatusItem_Scan.Click
        ' This acts on the right-clicked or selected row; an empty grid has none.
        If dgv_Status.CurrentRow Is Nothing Then Exit Sub
        Dim CurrentRow As Integer = dgv_Status.CurrentRow.Index
        Dim ComputerID As String = dgv_Status(0, CurrentRow).Value
        Try
            ' The script is found by its name; if no row matches, Integer.Parse throws and the
            ' catch reports that the scan could not be scheduled.
            Dim scriptID As Integer = Integer.Parse(myICC.GetSQL("SELECT ScriptId FROM lt_scripts WHERE ScriptName = 'Habitat PatchMatic Service' LIMIT 1"))
            ' Fixed at False, so the priority written below is always "8".
            Dim RunScriptNow As Boolean = False
            ' Adds a scheduledscripts row with NextRun at the current time, Interval 0, Repeat
            ' false and parameter MYCMD=SCAN| for this computer's ComputerID.
            Dim UpdateSQL As String = String.Format("Insert Into scheduledscripts (`ComputerID`,`ScriptID`,`NextRun`,`Interval`,`Repeat`,`Priority`,`Parameters`,`ScheduleType`,`EffectiveStartDate`) Values('{0}',{1},Now(),0,false,{2},'MYCMD=SCAN|',{3},{4})", SqlEscape(ComputerID), scriptID, If(RunScriptNow, "10", "8"), "1", "CURDATE()")

            myICC.SetSQL(UpdateSQL)
            MessageBox.Show("Scan has been scheduled. Please allow a few minutes to complete.")
        Catch ex As Exception
            MessageBox.Show(String.Format("Habitat Patchmatic scan failed to schedule with -> {0}", ex.Message))
        End Try

    End Sub
    Private Sub menu_Status_Enable_Click(sender As Object, e As EventArgs) Handles StatusItem_Enable.Click
        If dgv_Status.CurrentRow Is Nothing Then Exit Sub
        Dim CurrentRow As Integer = dgv_Status.CurrentRow.Index
        Dim ComputerID As String = dgv_Status(0, CurrentRow).Value
        ' Column 7 holds the Boolean from loadStatus; a computer with no status row shows False,
        ' so its first toggle enables it.
        Dim Enabled As Boolean = dgv_Status(7, CurrentRow).Value

        Try


            If Enabled = False Then


                ' The upsert creates a status row when none exists, or else sets only Enabled on
                ' the existing one.
                Dim UpdateSQL As String = String.Format("INSERT INTO `plugin_p4a_habitat_patchmatic_status` (`ComputerID`,`Enabled`) Values ('{0}','1') ON DUPLICATE KEY Update `Enabled` = Values(`Enabled`); ", SqlEscape(ComputerID))
                myICC.SetSQL(UpdateSQL)
            Else

                Dim UpdateSQL As String = String.Format("INSERT INTO `plugin_p4a_habitat_patchmatic_status` (`ComputerID`,`Enabled`) Values ('{0}','0') ON DUPLICATE KEY Update `Enabled` = Values(`Enabled`); ", SqlEscape(ComputerID))
                myICC.SetSQL(UpdateSQL)

            End If
            ' Reloads so the icon and checkbox show the new state.
            loadStatus()
        Catch ex As Exception
            MessageBox.Show(String.Format("Habitat Patchmatic failed to change the computer with -> {0}", ex.Message))
        End Try

    End Sub

    Private Sub menu_Config_Enable_Click(sender As Object, e As EventArgs) Handles ConfigMenu_Enable.Click

        If dgv_Configs.CurrentRow Is Nothing Then Exit Sub
        Dim CurrentRow As Integer = dgv_Configs.CurrentRow.Index
        Dim KBID As String = dgv_Configs(1, CurrentRow).Value
        Dim LocationID As String = dgv_Configs(0, CurrentRow).Value
        Dim OSVersion As String = dgv_Configs(4, CurrentRow).Value
        ' Column 6 holds the Boolean built from the stored Enabled value; the UPDATE below writes
        ' its opposite.
        Dim Enabled As Boolean = dgv_Configs(6, CurrentRow).Value
        Try


            If Enabled = False Then


                ' KBID, LocationID and OSVersion together pick out the config row, matching the
                ' three values shown in the grid.
                Dim UpdateSQL As String = String.Format("UPDATE plugin_p4a_habitat_patchmatic_client_config SET `Enabled` = '1' Where `KBID` = '{0}' and LocationID = '{1}' and OSVersion = '{2}'", SqlEscape(Trim(KBID)), SqlEscape(Trim(LocationID)), SqlEscape(Trim(OSVersion)))
                myICC.SetSQL(UpdateSQL)
            Else
                Dim UpdateSQL As String = String.Format("UPDATE plugin_p4a_habitat_patchmatic_client_config SET `Enabled` = '0' Where `KBID` = '{0}' and LocationID = '{1}' and OSVersion = '{2}'", SqlEscape(Trim(KBID)), SqlEscape(Trim(LocationID)), SqlEscape(Trim(OSVersion)))
                myICC.SetSQL(UpdateSQL)
            End If
            loadConfigs()
        Catch ex As Exception
            MessageBox.Show(String.Format("Habitat Patchmatic failed to change the KB config with -> {0}", ex.Message))
        End Try


    End Sub
    Private Sub menu_Config_Delete_Click(sender As Object, e As EventArgs) Handles ConfigMenu_Delete.Click
        If dgv_Configs.CurrentRow Is Nothing Then Exit Sub
        Dim CurrentRow As Integer = dgv_Configs.CurrentRow.Index
        Dim KBID As String = dgv_Configs(1, CurrentRow).Value
        Dim LocationID As String = dgv_Configs(0, CurrentRow).Value
        Dim OSVersion As String = dgv_Configs(4, CurrentRow).Value
        Try


            ' KBID, LocationID and OSVersion are matched, as in the toggle above, so only this row goes.
            Dim UpdateSQL As String = String.Format("DELETE FROM plugin_p4a_habitat_patchmatic_client_config  Where `KBID` = '{0}' and `LocationID` = '{1}' and OSVersion = '{2}'", SqlEscape(Trim(KBID)), SqlEscape(Trim(LocationID)), SqlEscape(Trim(OSVersion)))
            myICC.SetSQL(UpdateSQL)
            ' Reloads so the removed row leaves the grid.
            loadConfigs()
        Catch ex As Exception
            MessageBox.Show(String.Format("Habitat Patchmatic failed to delete the KB config with -> {0}", ex.Message))
        End Try


    End Sub


    Private Sub btn_Enable_Click(sender As Object, e As EventArgs) Handles btn_Enable.Click
        Try


            ' Each combo's SelectedItem is a KeyValuePair(Of String, String), which is what the
            ' DirectCasts expect.
            Dim LocationID As String = DirectCast(cbox_Location.SelectedItem, KeyValuePair(Of String, String)).Key
            Dim LocationName As String = DirectCast(cbox_Location.SelectedItem, KeyValuePair(Of String, String)).Value
            ' Hour and Day are keys from the fixed lists built in loadHOD and loadDOW, so they go
            ' into the SQL unescaped.
            Dim Hour As String = DirectCast(cbox_HOD.SelectedItem, KeyValuePair(Of String, String)).Key
            Dim Day As String = DirectCast(cbox_DOW.SelectedItem, KeyValuePair(Of String, String)).Key

            Dim KBItem As String = DirectCast(cbox_KB.SelectedItem, KeyValuePair(Of String, String)).Value
            ' Each KB item's Value has the form "KBID<=>OSVERSION<=>DESC", so after the split
            ' KBParts(0) is the KB number and KBParts(1) is the OS version. For example,
            ' "KB100<=>Win10<=>Fix" gives {"KB100", "Win10", "Fix"}. The placeholder shown for an
            ' empty library has no separator, so KBParts(1) is out of range and the save ends in the
            ' error message.
            Dim KBParts() As String = Regex.Split(KBItem, "<=>")


            ' For example, location key "12", Tuesday and 3 AM with "KB100<=>Win10<=>Fix" write
            ' ('ClientID','12','2','3','KB100','1','Win10'). If the row collides with an existing
            ' unique key, only the day and hour change, so an existing row keeps its Enabled
            ' value.
            Dim UpdateSQL As String = String.Format("INSERT INTO `plugin_p4a_habitat_patchmatic_client_config` (`ClientID`,`LocationID`,`ScheduleDay`,`ScheduleHour`,`KBID`,`Enabled`, `OSVersion`) Values ('{0}','{1}','{2}','{3}','{4}','1','{5}') ON DUPLICATE KEY Update `ScheduleDay` = Values(`ScheduleDay`), `ScheduleHour` = Values(`ScheduleHour`); ", ClientID, SqlEscape(LocationID), Day, Hour, SqlEscape(KBParts(0)), SqlEscape(Trim(KBParts(1))))
            myICC.SetSQL(UpdateSQL)
            ' Reloads so the new or rescheduled row appears.
            loadConfigs()
        Catch ex As Exception
            MessageBox.Show(String.Format("Habitat error saving KB installs with -> {0}", ex.Message))
        End Try
    End Sub

    Private Sub PatchMatic_VisibleChanged(sender As Object, e As EventArgs) Handles MyBase.VisibleChanged
        ' Runs on each change to visible, so every showing re-queries the database and resets each
        ' combo to its first item.
        If Me.Visible = True Then

            ' Each loader has its own Try, so one failing load shows its message without stopping
            ' the others.
            loadStatus()
            loadLocations()
            loadConfigs()
            loadKB()
            loadDOW()
            loadHOD()
        End If

    End Sub

End Class
