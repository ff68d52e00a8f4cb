Partial Class HabitatControl

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.HabitatTabGroup = New System.Windows.Forms.TabControl()
        Me.AboutTab = New System.Windows.Forms.TabPage()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.tbox_About1 = New System.Windows.Forms.RichTextBox()
        Me.PluginsTab = New System.Windows.Forms.TabPage()
        Me.Panel_Plugins = New System.Windows.Forms.Panel()
        Me.pbox_SQLAnalizerPlugin = New System.Windows.Forms.PictureBox()
        Me.pbox_StalledAgentsPlugin = New System.Windows.Forms.PictureBox()
        Me.pbox_AnnounceMaintenancePlugin = New System.Windows.Forms.PictureBox()
        Me.pbox_WindowsUpgrades = New System.Windows.Forms.PictureBox()
        Me.lbl_LicenseExpired = New System.Windows.Forms.Label()
        Me.pbox_Databasemaintenance = New System.Windows.Forms.PictureBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.pbox_Help = New System.Windows.Forms.PictureBox()
        Me.lbl_Help = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.pbox_LicenseDialog = New System.Windows.Forms.PictureBox()
        Me.lbl_Version = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.lbl_LicenseDate = New System.Windows.Forms.Label()
        Me.pbox_ServerPluginLogs = New System.Windows.Forms.PictureBox()
        Me.pbox_PrinterStatusPlugin = New System.Windows.Forms.PictureBox()
        Me.pbox_LUMPlugin = New System.Windows.Forms.PictureBox()
        Me.pbox_GoogleDrivePlugin = New System.Windows.Forms.PictureBox()
        Me.DashboardTab = New System.Windows.Forms.TabPage()
        Me.Chart5 = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.Chart4 = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.Chart3 = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.Chart2 = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.Chart1 = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.Chart6 = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.Chart7 = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.Chart8 = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.Chart9 = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lbl_NewAgentsThisMonth = New System.Windows.Forms.Label()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.lbl_TicketsUpdatedToday = New System.Windows.Forms.Label()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.lbl_TicketsClosedToday = New System.Windows.Forms.Label()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.lbl_OpenTicketsToday = New System.Windows.Forms.Label()
        Me.Chart10 = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.Chart11 = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.pbox_RefreshDashboard = New System.Windows.Forms.PictureBox()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.pbox_POSHPlugin = New System.Windows.Forms.PictureBox()
        Me.PictureBox4 = New System.Windows.Forms.PictureBox()
        Me.PictureBox5 = New System.Windows.Forms.PictureBox()
        Me.lbl_NoPermission = New System.Windows.Forms.Label()
        Me.PictureBox6 = New System.Windows.Forms.PictureBox()
        Me.pbox_Automatedservices = New System.Windows.Forms.PictureBox()
        Me.pbox_AgentStatusHistory = New System.Windows.Forms.PictureBox()
        Me.pbox_PatchMaticLibrary = New System.Windows.Forms.PictureBox()
        Me.OSTypeTab = New System.Windows.Forms.TabPage()
        Me.Chart_OS10Type = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.Chart_WindowsServerOS = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.Panel_Win7Agents = New System.Windows.Forms.Panel()
        Me.lbl_WIn7AgentsCount = New System.Windows.Forms.Label()
        Me.lbl_Windows7txtAgents = New System.Windows.Forms.Label()
        Me.lbl_Windows7txt = New System.Windows.Forms.Label()
        Me.Panel_Win8_Agents = New System.Windows.Forms.Panel()
        Me.lbl_Windows8txtAgents = New System.Windows.Forms.Label()
        Me.lbl_Windows8txt = New System.Windows.Forms.Label()
        Me.lbl_Windows8AgentsCount = New System.Windows.Forms.Label()
        Me.Panel_Linux = New System.Windows.Forms.Panel()
        Me.lbl_LinuxAgent = New System.Windows.Forms.Label()
        Me.lbl_Linux = New System.Windows.Forms.Label()
        Me.lbl_LinuxAgentsCount = New System.Windows.Forms.Label()
        Me.Panel_Mac = New System.Windows.Forms.Panel()
        Me.lbl_MacAgents = New System.Windows.Forms.Label()
        Me.lbl_Mac = New System.Windows.Forms.Label()
        Me.lbl_MacOSXAgentsCount = New System.Windows.Forms.Label()
        Me.Panel1.SuspendLayout()
        Me.HabitatTabGroup.SuspendLayout()
        Me.DashboardTab.SuspendLayout()
        Me.OSTypeTab.SuspendLayout()
        Me.PluginsTab.SuspendLayout()
        Me.Panel_Plugins.SuspendLayout()
        Me.AboutTab.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.Chart5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Chart4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Chart3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Chart2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Chart1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Chart6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Chart7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Chart8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Chart9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Chart10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Chart11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Chart_OS10Type, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Chart_WindowsServerOS, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        'Panel1
        Me.Panel1.BackColor = System.Drawing.Color.YellowGreen
        Me.Panel1.Controls.Add(Me.PictureBox1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1100, 44)
        'PictureBox1
        Me.PictureBox1.Image = Global.Habitat.My.Resources.Resources.Habitat_logo
        Me.PictureBox1.Location = New System.Drawing.Point(4, 3)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(124, 38)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        'HabitatTabGroup
        Me.HabitatTabGroup.Controls.AddRange(New System.Windows.Forms.Control() {Me.DashboardTab, Me.OSTypeTab, Me.PluginsTab, Me.AboutTab})
        Me.HabitatTabGroup.Dock = System.Windows.Forms.DockStyle.Fill
        Me.HabitatTabGroup.Name = "HabitatTabGroup"
        Me.HabitatTabGroup.SelectedIndex = 0
        Me.HabitatTabGroup.TabIndex = 0
        'DashboardTab
        Me.DashboardTab.Controls.AddRange(New System.Windows.Forms.Control() {Me.Panel3, Me.Panel4, Me.Panel5, Me.Panel6, Me.pbox_RefreshDashboard, Me.Chart1, Me.Chart2, Me.Chart3, Me.Chart4, Me.Chart5, Me.Chart6, Me.Chart7, Me.Chart8, Me.Chart9, Me.Chart10, Me.Chart11})
        Me.DashboardTab.Name = "DashboardTab"
        Me.DashboardTab.Text = "Dashboard"
        Me.DashboardTab.UseVisualStyleBackColor = True
        'pbox_RefreshDashboard
        Me.pbox_RefreshDashboard.BackColor = System.Drawing.Color.WhiteSmoke
        Me.pbox_RefreshDashboard.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pbox_RefreshDashboard.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pbox_RefreshDashboard.Image = Global.Habitat.My.Resources.Resources.rescan
        Me.pbox_RefreshDashboard.Location = New System.Drawing.Point(976, 8)
        Me.pbox_RefreshDashboard.Name = "pbox_RefreshDashboard"
        Me.pbox_RefreshDashboard.Size = New System.Drawing.Size(110, 64)
        Me.pbox_RefreshDashboard.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.ToolTip1.SetToolTip(Me.pbox_RefreshDashboard, "Refresh")
        'Chart1
        Me.Chart1.ChartAreas.Add(New DataVisualization.Charting.ChartArea With {.Name = "ChartArea1"})
        Me.Chart1.Series.Add(New DataVisualization.Charting.Series("Series1") With {.ChartArea = "ChartArea1", .ChartType = DataVisualization.Charting.SeriesChartType.Column, .IsValueShownAsLabel = True})
        Me.Chart1.Titles.Add(New DataVisualization.Charting.Title With {.Name = "Title1", .Text = "Habitat", .Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)})
        Me.Chart1.Palette = DataVisualization.Charting.ChartColorPalette.SeaGreen
        Me.Chart1.Location = New System.Drawing.Point(0, 0)
        Me.Chart1.Name = "Chart1"
        Me.Chart1.Size = New System.Drawing.Size(214, 290)
        Me.Chart1.Text = "Habitat"
        Me.Chart1.Visible = False
        'Chart2
        Me.Chart2.ChartAreas.Add(New DataVisualization.Charting.ChartArea With {.Name = "ChartArea1"})
        Me.Chart2.Legends.Add(New DataVisualization.Charting.Legend With {.Name = "Legend1", .Docking = DataVisualization.Charting.Docking.Bottom, .Alignment = System.Drawing.StringAlignment.Center})
        Me.Chart2.Series.Add(New DataVisualization.Charting.Series("Series1") With {.ChartArea = "ChartArea1", .ChartType = DataVisualization.Charting.SeriesChartType.Pie, .IsValueShownAsLabel = True, .Legend = "Legend1"})
        Me.Chart2.Titles.Add(New DataVisualization.Charting.Title With {.Name = "Title1", .Text = "Tickets by Status", .Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)})
        Me.Chart2.Palette = DataVisualization.Charting.ChartColorPalette.SeaGreen
        Me.Chart2.Location = New System.Drawing.Point(8, 80)
        Me.Chart2.Name = "Chart2"
        Me.Chart2.Size = New System.Drawing.Size(214, 290)
        Me.Chart2.Text = "Tickets by Status"
        'Chart3
        Me.Chart3.ChartAreas.Add(New DataVisualization.Charting.ChartArea With {.Name = "ChartArea1"})
        Me.Chart3.Legends.Add(New DataVisualization.Charting.Legend With {.Name = "Legend1", .Docking = DataVisualization.Charting.Docking.Bottom, .Alignment = System.Drawing.StringAlignment.Center})
        Me.Chart3.Series.Add(New DataVisualization.Charting.Series("Series1") With {.ChartArea = "ChartArea1", .ChartType = DataVisualization.Charting.SeriesChartType.Pie, .IsValueShownAsLabel = True, .Legend = "Legend1"})
        Me.Chart3.Titles.Add(New DataVisualization.Charting.Title With {.Name = "Title1", .Text = "Tickets by Priority", .Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)})
        Me.Chart3.Palette = DataVisualization.Charting.ChartColorPalette.SeaGreen
        Me.Chart3.Location = New System.Drawing.Point(224, 80)
        Me.Chart3.Name = "Chart3"
        Me.Chart3.Size = New System.Drawing.Size(214, 290)
        Me.Chart3.Text = "Tickets by Priority"
        'Chart4
        Me.Chart4.ChartAreas.Add(New DataVisualization.Charting.ChartArea With {.Name = "ChartArea1"})
        Me.Chart4.Legends.Add(New DataVisualization.Charting.Legend With {.Name = "Legend1", .Docking = DataVisualization.Charting.Docking.Bottom, .Alignment = System.Drawing.StringAlignment.Center})
        Me.Chart4.Series.Add(New DataVisualization.Charting.Series("Series1") With {.ChartArea = "ChartArea1", .ChartType = DataVisualization.Charting.SeriesChartType.Pie, .IsValueShownAsLabel = True, .Legend = "Legend1"})
        Me.Chart4.Titles.Add(New DataVisualization.Charting.Title With {.Name = "Title1", .Text = "Alerts by Severity", .Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)})
        Me.Chart4.Palette = DataVisualization.Charting.ChartColorPalette.SeaGreen
        Me.Chart4.Location = New System.Drawing.Point(440, 80)
        Me.Chart4.Name = "Chart4"
        Me.Chart4.Size = New System.Drawing.Size(214, 290)
        Me.Chart4.Text = "Alerts by Severity"
        'Chart5
        Me.Chart5.ChartAreas.Add(New DataVisualization.Charting.ChartArea With {.Name = "ChartArea1"})
        Me.Chart5.Series.Add(New DataVisualization.Charting.Series("Series1") With {.ChartArea = "ChartArea1", .ChartType = DataVisualization.Charting.SeriesChartType.Bar, .IsValueShownAsLabel = True})
        Me.Chart5.Titles.Add(New DataVisualization.Charting.Title With {.Name = "Title1", .Text = "Open Tickets by User", .Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)})
        Me.Chart5.Palette = DataVisualization.Charting.ChartColorPalette.SeaGreen
        Me.Chart5.Location = New System.Drawing.Point(656, 80)
        Me.Chart5.Name = "Chart5"
        Me.Chart5.Size = New System.Drawing.Size(214, 290)
        Me.Chart5.Text = "Open Tickets by User"
        'Chart10
        Me.Chart10.ChartAreas.Add(New DataVisualization.Charting.ChartArea With {.Name = "ChartArea1"})
        Me.Chart10.Series.Add(New DataVisualization.Charting.Series("Series1") With {.ChartArea = "ChartArea1", .ChartType = DataVisualization.Charting.SeriesChartType.Bar, .IsValueShownAsLabel = True})
        Me.Chart10.Titles.Add(New DataVisualization.Charting.Title With {.Name = "Title1", .Text = "Billed Hours Today", .Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)})
        Me.Chart10.Palette = DataVisualization.Charting.ChartColorPalette.SeaGreen
        Me.Chart10.Location = New System.Drawing.Point(872, 80)
        Me.Chart10.Name = "Chart10"
        Me.Chart10.Size = New System.Drawing.Size(214, 290)
        Me.Chart10.Text = "Billed Hours Today"
        'Chart6
        Me.Chart6.ChartAreas.Add(New DataVisualization.Charting.ChartArea With {.Name = "ChartArea1"})
        Me.Chart6.Series.Add(New DataVisualization.Charting.Series("Series1") With {.ChartArea = "ChartArea1", .ChartType = DataVisualization.Charting.SeriesChartType.Column, .IsValueShownAsLabel = True})
        Me.Chart6.Titles.Add(New DataVisualization.Charting.Title With {.Name = "Title1", .Text = "Server Agents", .Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)})
        Me.Chart6.Palette = DataVisualization.Charting.ChartColorPalette.SeaGreen
        Me.Chart6.Location = New System.Drawing.Point(8, 374)
        Me.Chart6.Name = "Chart6"
        Me.Chart6.Size = New System.Drawing.Size(214, 290)
        Me.Chart6.Text = "Server Agents"
        'Chart7
        Me.Chart7.ChartAreas.Add(New DataVisualization.Charting.ChartArea With {.Name = "ChartArea1"})
        Me.Chart7.Series.Add(New DataVisualization.Charting.Series("Series1") With {.ChartArea = "ChartArea1", .ChartType = DataVisualization.Charting.SeriesChartType.Column, .IsValueShownAsLabel = True})
        Me.Chart7.Titles.Add(New DataVisualization.Charting.Title With {.Name = "Title1", .Text = "Desktop Agents", .Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)})
        Me.Chart7.Palette = DataVisualization.Charting.ChartColorPalette.SeaGreen
        Me.Chart7.Location = New System.Drawing.Point(224, 374)
        Me.Chart7.Name = "Chart7"
        Me.Chart7.Size = New System.Drawing.Size(214, 290)
        Me.Chart7.Text = "Desktop Agents"
        'Chart8
        Me.Chart8.ChartAreas.Add(New DataVisualization.Charting.ChartArea With {.Name = "ChartArea1"})
        Me.Chart8.Series.Add(New DataVisualization.Charting.Series("Series1") With {.ChartArea = "ChartArea1", .ChartType = DataVisualization.Charting.SeriesChartType.Column, .IsValueShownAsLabel = True})
        Me.Chart8.Titles.Add(New DataVisualization.Charting.Title With {.Name = "Title1", .Text = "Linux Agents", .Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)})
        Me.Chart8.Palette = DataVisualization.Charting.ChartColorPalette.SeaGreen
        Me.Chart8.Location = New System.Drawing.Point(440, 374)
        Me.Chart8.Name = "Chart8"
        Me.Chart8.Size = New System.Drawing.Size(214, 290)
        Me.Chart8.Text = "Linux Agents"
        'Chart9
        Me.Chart9.ChartAreas.Add(New DataVisualization.Charting.ChartArea With {.Name = "ChartArea1"})
        Me.Chart9.Series.Add(New DataVisualization.Charting.Series("Series1") With {.ChartArea = "ChartArea1", .ChartType = DataVisualization.Charting.SeriesChartType.Column, .IsValueShownAsLabel = True})
        Me.Chart9.Titles.Add(New DataVisualization.Charting.Title With {.Name = "Title1", .Text = "Apple Agents", .Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)})
        Me.Chart9.Palette = DataVisualization.Charting.ChartColorPalette.SeaGreen
        Me.Chart9.Location = New System.Drawing.Point(656, 374)
        Me.Chart9.Name = "Chart9"
        Me.Chart9.Size = New System.Drawing.Size(214, 290)
        Me.Chart9.Text = "Apple Agents"
        'Chart11
        Me.Chart11.ChartAreas.Add(New DataVisualization.Charting.ChartArea With {.Name = "ChartArea1"})
        Me.Chart11.Series.Add(New DataVisualization.Charting.Series("Series1") With {.ChartArea = "ChartArea1", .ChartType = DataVisualization.Charting.SeriesChartType.Bar, .IsValueShownAsLabel = True})
        Me.Chart11.Titles.Add(New DataVisualization.Charting.Title With {.Name = "Title1", .Text = "Billed Hours This Week", .Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)})
        Me.Chart11.Palette = DataVisualization.Charting.ChartColorPalette.SeaGreen
        Me.Chart11.Location = New System.Drawing.Point(872, 374)
        Me.Chart11.Name = "Chart11"
        Me.Chart11.Size = New System.Drawing.Size(214, 290)
        Me.Chart11.Text = "Billed Hours This Week"
        'Chart_OS10Type
        Me.Chart_OS10Type.ChartAreas.Add(New DataVisualization.Charting.ChartArea With {.Name = "ChartArea1"})
        Me.Chart_OS10Type.Series.Add(New DataVisualization.Charting.Series("Series1") With {.ChartArea = "ChartArea1", .ChartType = DataVisualization.Charting.SeriesChartType.Column, .IsValueShownAsLabel = True})
        Me.Chart_OS10Type.Titles.Add(New DataVisualization.Charting.Title With {.Name = "Title1", .Text = "Windows 10 Versions", .Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)})
        Me.Chart_OS10Type.Palette = DataVisualization.Charting.ChartColorPalette.SeaGreen
        Me.Chart_OS10Type.Location = New System.Drawing.Point(8, 8)
        Me.Chart_OS10Type.Name = "Chart_OS10Type"
        Me.Chart_OS10Type.Size = New System.Drawing.Size(536, 440)
        Me.Chart_OS10Type.Text = "Windows 10 Versions"
        'Chart_WindowsServerOS
        Me.Chart_WindowsServerOS.ChartAreas.Add(New DataVisualization.Charting.ChartArea With {.Name = "ChartArea1"})
        Me.Chart_WindowsServerOS.Series.Add(New DataVisualization.Charting.Series("Series1") With {.ChartArea = "ChartArea1", .ChartType = DataVisualization.Charting.SeriesChartType.Column, .IsValueShownAsLabel = True})
        Me.Chart_WindowsServerOS.Titles.Add(New DataVisualization.Charting.Title With {.Name = "Title1", .Text = "Windows Server Versions", .Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)})
        Me.Chart_WindowsServerOS.Palette = DataVisualization.Charting.ChartColorPalette.SeaGreen
        Me.Chart_WindowsServerOS.Location = New System.Drawing.Point(552, 8)
        Me.Chart_WindowsServerOS.Name = "Chart_WindowsServerOS"
        Me.Chart_WindowsServerOS.Size = New System.Drawing.Size(536, 440)
        Me.Chart_WindowsServerOS.Text = "Windows Server Versions"

        'Panel3
        Me.Panel3.BackColor = System.Drawing.Color.White
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel3.Controls.AddRange(New System.Windows.Forms.Control() {Me.Label3, Me.lbl_NewAgentsThisMonth})
        Me.Panel3.Location = New System.Drawing.Point(8, 8)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(212, 64)
        'Label3
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        Me.Label3.Location = New System.Drawing.Point(8, 6)
        Me.Label3.Name = "Label3"
        Me.Label3.Text = "New agents this month"
        'lbl_NewAgentsThisMonth
        Me.lbl_NewAgentsThisMonth.AutoSize = True
        Me.lbl_NewAgentsThisMonth.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold)
        Me.lbl_NewAgentsThisMonth.Location = New System.Drawing.Point(8, 26)
        Me.lbl_NewAgentsThisMonth.Name = "lbl_NewAgentsThisMonth"
        Me.lbl_NewAgentsThisMonth.Text = "0"
        'Panel4
        Me.Panel4.BackColor = System.Drawing.Color.White
        Me.Panel4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel4.Controls.AddRange(New System.Windows.Forms.Control() {Me.Label5, Me.lbl_TicketsUpdatedToday})
        Me.Panel4.Location = New System.Drawing.Point(224, 8)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(212, 64)
        'Label5
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        Me.Label5.Location = New System.Drawing.Point(8, 6)
        Me.Label5.Name = "Label5"
        Me.Label5.Text = "Tickets updated today"
        'lbl_TicketsUpdatedToday
        Me.lbl_TicketsUpdatedToday.AutoSize = True
        Me.lbl_TicketsUpdatedToday.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold)
        Me.lbl_TicketsUpdatedToday.Location = New System.Drawing.Point(8, 26)
        Me.lbl_TicketsUpdatedToday.Name = "lbl_TicketsUpdatedToday"
        Me.lbl_TicketsUpdatedToday.Text = "0"
        'Panel5
        Me.Panel5.BackColor = System.Drawing.Color.White
        Me.Panel5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel5.Controls.AddRange(New System.Windows.Forms.Control() {Me.Label6, Me.lbl_TicketsClosedToday})
        Me.Panel5.Location = New System.Drawing.Point(440, 8)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(212, 64)
        'Label6
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        Me.Label6.Location = New System.Drawing.Point(8, 6)
        Me.Label6.Name = "Label6"
        Me.Label6.Text = "Tickets closed today"
        'lbl_TicketsClosedToday
        Me.lbl_TicketsClosedToday.AutoSize = True
        Me.lbl_TicketsClosedToday.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold)
        Me.lbl_TicketsClosedToday.Location = New System.Drawing.Point(8, 26)
        Me.lbl_TicketsClosedToday.Name = "lbl_TicketsClosedToday"
        Me.lbl_TicketsClosedToday.Text = "0"
        'Panel6
        Me.Panel6.BackColor = System.Drawing.Color.White
        Me.Panel6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel6.Controls.AddRange(New System.Windows.Forms.Control() {Me.Label7, Me.lbl_OpenTicketsToday})
        Me.Panel6.Location = New System.Drawing.Point(656, 8)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(212, 64)
        'Label7
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        Me.Label7.Location = New System.Drawing.Point(8, 6)
        Me.Label7.Name = "Label7"
        Me.Label7.Text = "Tickets opened today"
        'lbl_OpenTicketsToday
        Me.lbl_OpenTicketsToday.AutoSize = True
        Me.lbl_OpenTicketsToday.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold)
        Me.lbl_OpenTicketsToday.Location = New System.Drawing.Point(8, 26)
        Me.lbl_OpenTicketsToday.Name = "lbl_OpenTicketsToday"
        Me.lbl_OpenTicketsToday.Text = "0"
        'Panel_Win7Agents
        Me.Panel_Win7Agents.BackColor = System.Drawing.Color.White
        Me.Panel_Win7Agents.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel_Win7Agents.Controls.AddRange(New System.Windows.Forms.Control() {Me.lbl_Windows7txt, Me.lbl_WIn7AgentsCount, Me.lbl_Windows7txtAgents})
        Me.Panel_Win7Agents.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Panel_Win7Agents.Location = New System.Drawing.Point(8, 456)
        Me.Panel_Win7Agents.Name = "Panel_Win7Agents"
        Me.Panel_Win7Agents.Size = New System.Drawing.Size(266, 92)
        Me.Panel_Win7Agents.Tag = "Windows 7"
        Me.ToolTip1.SetToolTip(Me.Panel_Win7Agents, "List the Windows 7 agents")
        'lbl_Windows7txt
        Me.lbl_Windows7txt.AutoSize = True
        Me.lbl_Windows7txt.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        Me.lbl_Windows7txt.Location = New System.Drawing.Point(8, 6)
        Me.lbl_Windows7txt.Name = "lbl_Windows7txt"
        Me.lbl_Windows7txt.Text = "Windows 7"
        'lbl_WIn7AgentsCount
        Me.lbl_WIn7AgentsCount.AutoSize = True
        Me.lbl_WIn7AgentsCount.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Bold)
        Me.lbl_WIn7AgentsCount.Location = New System.Drawing.Point(8, 26)
        Me.lbl_WIn7AgentsCount.Name = "lbl_WIn7AgentsCount"
        Me.lbl_WIn7AgentsCount.Text = "0"
        'lbl_Windows7txtAgents
        Me.lbl_Windows7txtAgents.AutoSize = True
        Me.lbl_Windows7txtAgents.Location = New System.Drawing.Point(8, 66)
        Me.lbl_Windows7txtAgents.Name = "lbl_Windows7txtAgents"
        Me.lbl_Windows7txtAgents.Text = "agents: click to list them"
        'Panel_Win8_Agents
        Me.Panel_Win8_Agents.BackColor = System.Drawing.Color.White
        Me.Panel_Win8_Agents.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel_Win8_Agents.Controls.AddRange(New System.Windows.Forms.Control() {Me.lbl_Windows8txt, Me.lbl_Windows8AgentsCount, Me.lbl_Windows8txtAgents})
        Me.Panel_Win8_Agents.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Panel_Win8_Agents.Location = New System.Drawing.Point(282, 456)
        Me.Panel_Win8_Agents.Name = "Panel_Win8_Agents"
        Me.Panel_Win8_Agents.Size = New System.Drawing.Size(266, 92)
        Me.Panel_Win8_Agents.Tag = "Windows 8"
        Me.ToolTip1.SetToolTip(Me.Panel_Win8_Agents, "List the Windows 8 agents")
        'lbl_Windows8txt
        Me.lbl_Windows8txt.AutoSize = True
        Me.lbl_Windows8txt.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        Me.lbl_Windows8txt.Location = New System.Drawing.Point(8, 6)
        Me.lbl_Windows8txt.Name = "lbl_Windows8txt"
        Me.lbl_Windows8txt.Text = "Windows 8"
        'lbl_Windows8AgentsCount
        Me.lbl_Windows8AgentsCount.AutoSize = True
        Me.lbl_Windows8AgentsCount.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Bold)
        Me.lbl_Windows8AgentsCount.Location = New System.Drawing.Point(8, 26)
        Me.lbl_Windows8AgentsCount.Name = "lbl_Windows8AgentsCount"
        Me.lbl_Windows8AgentsCount.Text = "0"
        'lbl_Windows8txtAgents
        Me.lbl_Windows8txtAgents.AutoSize = True
        Me.lbl_Windows8txtAgents.Location = New System.Drawing.Point(8, 66)
        Me.lbl_Windows8txtAgents.Name = "lbl_Windows8txtAgents"
        Me.lbl_Windows8txtAgents.Text = "agents: click to list them"
        'Panel_Linux
        Me.Panel_Linux.BackColor = System.Drawing.Color.White
        Me.Panel_Linux.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel_Linux.Controls.AddRange(New System.Windows.Forms.Control() {Me.lbl_Linux, Me.lbl_LinuxAgentsCount, Me.lbl_LinuxAgent})
        Me.Panel_Linux.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Panel_Linux.Location = New System.Drawing.Point(556, 456)
        Me.Panel_Linux.Name = "Panel_Linux"
        Me.Panel_Linux.Size = New System.Drawing.Size(266, 92)
        Me.Panel_Linux.Tag = "Linux"
        Me.ToolTip1.SetToolTip(Me.Panel_Linux, "List the Linux agents")
        'lbl_Linux
        Me.lbl_Linux.AutoSize = True
        Me.lbl_Linux.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        Me.lbl_Linux.Location = New System.Drawing.Point(8, 6)
        Me.lbl_Linux.Name = "lbl_Linux"
        Me.lbl_Linux.Text = "Linux"
        'lbl_LinuxAgentsCount
        Me.lbl_LinuxAgentsCount.AutoSize = True
        Me.lbl_LinuxAgentsCount.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Bold)
        Me.lbl_LinuxAgentsCount.Location = New System.Drawing.Point(8, 26)
        Me.lbl_LinuxAgentsCount.Name = "lbl_LinuxAgentsCount"
        Me.lbl_LinuxAgentsCount.Text = "0"
        'lbl_LinuxAgent
        Me.lbl_LinuxAgent.AutoSize = True
        Me.lbl_LinuxAgent.Location = New System.Drawing.Point(8, 66)
        Me.lbl_LinuxAgent.Name = "lbl_LinuxAgent"
        Me.lbl_LinuxAgent.Text = "agents: click to list them"
        'Panel_Mac
        Me.Panel_Mac.BackColor = System.Drawing.Color.White
        Me.Panel_Mac.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel_Mac.Controls.AddRange(New System.Windows.Forms.Control() {Me.lbl_Mac, Me.lbl_MacOSXAgentsCount, Me.lbl_MacAgents})
        Me.Panel_Mac.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Panel_Mac.Location = New System.Drawing.Point(830, 456)
        Me.Panel_Mac.Name = "Panel_Mac"
        Me.Panel_Mac.Size = New System.Drawing.Size(258, 92)
        Me.Panel_Mac.Tag = "Darwin"
        Me.ToolTip1.SetToolTip(Me.Panel_Mac, "List the Darwin agents")
        'lbl_Mac
        Me.lbl_Mac.AutoSize = True
        Me.lbl_Mac.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        Me.lbl_Mac.Location = New System.Drawing.Point(8, 6)
        Me.lbl_Mac.Name = "lbl_Mac"
        Me.lbl_Mac.Text = "Mac OS X"
        'lbl_MacOSXAgentsCount
        Me.lbl_MacOSXAgentsCount.AutoSize = True
        Me.lbl_MacOSXAgentsCount.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Bold)
        Me.lbl_MacOSXAgentsCount.Location = New System.Drawing.Point(8, 26)
        Me.lbl_MacOSXAgentsCount.Name = "lbl_MacOSXAgentsCount"
        Me.lbl_MacOSXAgentsCount.Text = "0"
        'lbl_MacAgents
        Me.lbl_MacAgents.AutoSize = True
        Me.lbl_MacAgents.Location = New System.Drawing.Point(8, 66)
        Me.lbl_MacAgents.Name = "lbl_MacAgents"
        Me.lbl_MacAgents.Text = "agents: click to list them"

        'OSTypeTab
        Me.OSTypeTab.Controls.AddRange(New System.Windows.Forms.Control() {Me.Chart_OS10Type, Me.Chart_WindowsServerOS, Me.Panel_Win7Agents, Me.Panel_Win8_Agents, Me.Panel_Linux, Me.Panel_Mac})
        Me.OSTypeTab.Name = "OSTypeTab"
        Me.OSTypeTab.Text = "OS Types"
        Me.OSTypeTab.UseVisualStyleBackColor = True
        'PluginsTab
        Me.PluginsTab.Controls.Add(Me.Panel_Plugins)
        Me.PluginsTab.Name = "PluginsTab"
        Me.PluginsTab.Text = "Plugins"
        Me.PluginsTab.UseVisualStyleBackColor = True
        'Panel_Plugins
        Me.Panel_Plugins.AutoScroll = True
        Me.Panel_Plugins.Controls.AddRange(New System.Windows.Forms.Control() {Me.Label1, Me.lbl_Version, Me.Label2, Me.lbl_LicenseDate, Me.PictureBox2, Me.lbl_LicenseExpired, Me.lbl_NoPermission, Me.Label4, Me.pbox_Help, Me.lbl_Help, Me.pbox_StalledAgentsPlugin, Me.pbox_AgentStatusHistory, Me.PictureBox4, Me.pbox_LicenseDialog, Me.pbox_POSHPlugin, Me.pbox_PatchMaticLibrary, Me.pbox_PrinterStatusPlugin, Me.pbox_LUMPlugin, Me.pbox_WindowsUpgrades, Me.pbox_AnnounceMaintenancePlugin, Me.pbox_Automatedservices, Me.pbox_Databasemaintenance, Me.pbox_SQLAnalizerPlugin, Me.pbox_ServerPluginLogs, Me.pbox_GoogleDrivePlugin, Me.PictureBox5, Me.PictureBox6})
        Me.Panel_Plugins.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel_Plugins.Name = "Panel_Plugins"
        'Label1
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        Me.Label1.Location = New System.Drawing.Point(16, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Text = "Version:"
        'lbl_Version
        Me.lbl_Version.AutoSize = True
        Me.lbl_Version.Location = New System.Drawing.Point(140, 18)
        Me.lbl_Version.Name = "lbl_Version"
        Me.lbl_Version.Text = Global.Habitat.Globals.curVersion
        'Label2
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        Me.Label2.Location = New System.Drawing.Point(16, 40)
        Me.Label2.Name = "Label2"
        Me.Label2.Text = "License date:"
        'lbl_LicenseDate
        Me.lbl_LicenseDate.AutoSize = True
        Me.lbl_LicenseDate.Location = New System.Drawing.Point(140, 42)
        Me.lbl_LicenseDate.Name = "lbl_LicenseDate"
        Me.lbl_LicenseDate.Text = "-"
        'PictureBox2
        Me.PictureBox2.Image = Global.Habitat.My.Resources.Resources.squid
        Me.PictureBox2.Location = New System.Drawing.Point(260, 16)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(40, 40)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        'lbl_LicenseExpired
        Me.lbl_LicenseExpired.AutoSize = True
        Me.lbl_LicenseExpired.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        Me.lbl_LicenseExpired.ForeColor = System.Drawing.Color.Red
        Me.lbl_LicenseExpired.Location = New System.Drawing.Point(16, 64)
        Me.lbl_LicenseExpired.Name = "lbl_LicenseExpired"
        Me.lbl_LicenseExpired.Text = "License expired"
        Me.lbl_LicenseExpired.Visible = False
        'lbl_NoPermission
        Me.lbl_NoPermission.AutoSize = True
        Me.lbl_NoPermission.ForeColor = System.Drawing.Color.Red
        Me.lbl_NoPermission.Location = New System.Drawing.Point(320, 64)
        Me.lbl_NoPermission.Name = "lbl_NoPermission"
        Me.lbl_NoPermission.Text = "You do not have permission to change Habitat's settings"
        Me.lbl_NoPermission.Visible = False
        'Label4
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        Me.Label4.Location = New System.Drawing.Point(736, 18)
        Me.Label4.Name = "Label4"
        Me.Label4.Text = "Need help?"
        'pbox_Help
        Me.pbox_Help.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pbox_Help.Image = Global.Habitat.My.Resources.Resources.help
        Me.pbox_Help.Location = New System.Drawing.Point(840, 16)
        Me.pbox_Help.Name = "pbox_Help"
        Me.pbox_Help.Size = New System.Drawing.Size(20, 20)
        Me.pbox_Help.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.ToolTip1.SetToolTip(Me.pbox_Help, "Help")
        'lbl_Help
        Me.lbl_Help.AutoSize = True
        Me.lbl_Help.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lbl_Help.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Underline)
        Me.lbl_Help.ForeColor = System.Drawing.Color.Blue
        Me.lbl_Help.Location = New System.Drawing.Point(864, 18)
        Me.lbl_Help.Name = "lbl_Help"
        Me.lbl_Help.Text = "Help"
        'pbox_StalledAgentsPlugin
        Me.pbox_StalledAgentsPlugin.BackColor = System.Drawing.Color.WhiteSmoke
        Me.pbox_StalledAgentsPlugin.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pbox_StalledAgentsPlugin.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pbox_StalledAgentsPlugin.Location = New System.Drawing.Point(16, 96)
        Me.pbox_StalledAgentsPlugin.Name = "pbox_StalledAgentsPlugin"
        Me.pbox_StalledAgentsPlugin.Size = New System.Drawing.Size(112, 72)
        Me.ToolTip1.SetToolTip(Me.pbox_StalledAgentsPlugin, "Stalled Agents")
        'pbox_AgentStatusHistory
        Me.pbox_AgentStatusHistory.BackColor = System.Drawing.Color.WhiteSmoke
        Me.pbox_AgentStatusHistory.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pbox_AgentStatusHistory.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pbox_AgentStatusHistory.Location = New System.Drawing.Point(136, 96)
        Me.pbox_AgentStatusHistory.Name = "pbox_AgentStatusHistory"
        Me.pbox_AgentStatusHistory.Size = New System.Drawing.Size(112, 72)
        Me.ToolTip1.SetToolTip(Me.pbox_AgentStatusHistory, "Agent Status History")
        'PictureBox4
        Me.PictureBox4.BackColor = System.Drawing.Color.WhiteSmoke
        Me.PictureBox4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox4.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox4.Location = New System.Drawing.Point(256, 96)
        Me.PictureBox4.Name = "PictureBox4"
        Me.PictureBox4.Size = New System.Drawing.Size(112, 72)
        Me.ToolTip1.SetToolTip(Me.PictureBox4, "Script Manager")
        'pbox_LicenseDialog
        Me.pbox_LicenseDialog.BackColor = System.Drawing.Color.WhiteSmoke
        Me.pbox_LicenseDialog.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pbox_LicenseDialog.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pbox_LicenseDialog.Location = New System.Drawing.Point(376, 96)
        Me.pbox_LicenseDialog.Name = "pbox_LicenseDialog"
        Me.pbox_LicenseDialog.Size = New System.Drawing.Size(112, 72)
        Me.ToolTip1.SetToolTip(Me.pbox_LicenseDialog, "License Key")
        'pbox_POSHPlugin
        Me.pbox_POSHPlugin.BackColor = System.Drawing.Color.WhiteSmoke
        Me.pbox_POSHPlugin.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pbox_POSHPlugin.Location = New System.Drawing.Point(496, 96)
        Me.pbox_POSHPlugin.Name = "pbox_POSHPlugin"
        Me.pbox_POSHPlugin.Size = New System.Drawing.Size(112, 72)
        Me.ToolTip1.SetToolTip(Me.pbox_POSHPlugin, "PowerShell")
        'pbox_PatchMaticLibrary
        Me.pbox_PatchMaticLibrary.BackColor = System.Drawing.Color.WhiteSmoke
        Me.pbox_PatchMaticLibrary.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pbox_PatchMaticLibrary.Location = New System.Drawing.Point(616, 96)
        Me.pbox_PatchMaticLibrary.Name = "pbox_PatchMaticLibrary"
        Me.pbox_PatchMaticLibrary.Size = New System.Drawing.Size(112, 72)
        Me.ToolTip1.SetToolTip(Me.pbox_PatchMaticLibrary, "PatchMatic Library")
        'pbox_PrinterStatusPlugin
        Me.pbox_PrinterStatusPlugin.BackColor = System.Drawing.Color.WhiteSmoke
        Me.pbox_PrinterStatusPlugin.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pbox_PrinterStatusPlugin.Location = New System.Drawing.Point(736, 96)
        Me.pbox_PrinterStatusPlugin.Name = "pbox_PrinterStatusPlugin"
        Me.pbox_PrinterStatusPlugin.Size = New System.Drawing.Size(112, 72)
        Me.ToolTip1.SetToolTip(Me.pbox_PrinterStatusPlugin, "Printer Status")
        'pbox_LUMPlugin
        Me.pbox_LUMPlugin.BackColor = System.Drawing.Color.WhiteSmoke
        Me.pbox_LUMPlugin.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pbox_LUMPlugin.Location = New System.Drawing.Point(856, 96)
        Me.pbox_LUMPlugin.Name = "pbox_LUMPlugin"
        Me.pbox_LUMPlugin.Size = New System.Drawing.Size(112, 72)
        Me.ToolTip1.SetToolTip(Me.pbox_LUMPlugin, "Linux Update Manager")
        'pbox_WindowsUpgrades
        Me.pbox_WindowsUpgrades.BackColor = System.Drawing.Color.WhiteSmoke
        Me.pbox_WindowsUpgrades.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pbox_WindowsUpgrades.Location = New System.Drawing.Point(16, 176)
        Me.pbox_WindowsUpgrades.Name = "pbox_WindowsUpgrades"
        Me.pbox_WindowsUpgrades.Size = New System.Drawing.Size(112, 72)
        Me.ToolTip1.SetToolTip(Me.pbox_WindowsUpgrades, "Windows Upgrades")
        'pbox_AnnounceMaintenancePlugin
        Me.pbox_AnnounceMaintenancePlugin.BackColor = System.Drawing.Color.WhiteSmoke
        Me.pbox_AnnounceMaintenancePlugin.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pbox_AnnounceMaintenancePlugin.Location = New System.Drawing.Point(136, 176)
        Me.pbox_AnnounceMaintenancePlugin.Name = "pbox_AnnounceMaintenancePlugin"
        Me.pbox_AnnounceMaintenancePlugin.Size = New System.Drawing.Size(112, 72)
        Me.ToolTip1.SetToolTip(Me.pbox_AnnounceMaintenancePlugin, "Announce Maintenance")
        'pbox_Automatedservices
        Me.pbox_Automatedservices.BackColor = System.Drawing.Color.WhiteSmoke
        Me.pbox_Automatedservices.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pbox_Automatedservices.Location = New System.Drawing.Point(256, 176)
        Me.pbox_Automatedservices.Name = "pbox_Automatedservices"
        Me.pbox_Automatedservices.Size = New System.Drawing.Size(112, 72)
        Me.ToolTip1.SetToolTip(Me.pbox_Automatedservices, "Automated Services")
        'pbox_Databasemaintenance
        Me.pbox_Databasemaintenance.BackColor = System.Drawing.Color.WhiteSmoke
        Me.pbox_Databasemaintenance.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pbox_Databasemaintenance.Location = New System.Drawing.Point(376, 176)
        Me.pbox_Databasemaintenance.Name = "pbox_Databasemaintenance"
        Me.pbox_Databasemaintenance.Size = New System.Drawing.Size(112, 72)
        Me.ToolTip1.SetToolTip(Me.pbox_Databasemaintenance, "Database Maintenance")
        'pbox_SQLAnalizerPlugin
        Me.pbox_SQLAnalizerPlugin.BackColor = System.Drawing.Color.WhiteSmoke
        Me.pbox_SQLAnalizerPlugin.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pbox_SQLAnalizerPlugin.Location = New System.Drawing.Point(496, 176)
        Me.pbox_SQLAnalizerPlugin.Name = "pbox_SQLAnalizerPlugin"
        Me.pbox_SQLAnalizerPlugin.Size = New System.Drawing.Size(112, 72)
        Me.ToolTip1.SetToolTip(Me.pbox_SQLAnalizerPlugin, "SQL Analyzer")
        'pbox_ServerPluginLogs
        Me.pbox_ServerPluginLogs.BackColor = System.Drawing.Color.WhiteSmoke
        Me.pbox_ServerPluginLogs.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pbox_ServerPluginLogs.Location = New System.Drawing.Point(616, 176)
        Me.pbox_ServerPluginLogs.Name = "pbox_ServerPluginLogs"
        Me.pbox_ServerPluginLogs.Size = New System.Drawing.Size(112, 72)
        Me.ToolTip1.SetToolTip(Me.pbox_ServerPluginLogs, "Server Plugin Logs")
        'pbox_GoogleDrivePlugin
        Me.pbox_GoogleDrivePlugin.BackColor = System.Drawing.Color.WhiteSmoke
        Me.pbox_GoogleDrivePlugin.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pbox_GoogleDrivePlugin.Location = New System.Drawing.Point(736, 176)
        Me.pbox_GoogleDrivePlugin.Name = "pbox_GoogleDrivePlugin"
        Me.pbox_GoogleDrivePlugin.Size = New System.Drawing.Size(112, 72)
        Me.ToolTip1.SetToolTip(Me.pbox_GoogleDrivePlugin, "Google Drive Backup")
        'PictureBox5
        Me.PictureBox5.BackColor = System.Drawing.Color.WhiteSmoke
        Me.PictureBox5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox5.Location = New System.Drawing.Point(856, 176)
        Me.PictureBox5.Name = "PictureBox5"
        Me.PictureBox5.Size = New System.Drawing.Size(112, 72)
        Me.ToolTip1.SetToolTip(Me.PictureBox5, "Ghost Files")
        'PictureBox6
        Me.PictureBox6.BackColor = System.Drawing.Color.WhiteSmoke
        Me.PictureBox6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox6.Location = New System.Drawing.Point(16, 256)
        Me.PictureBox6.Name = "PictureBox6"
        Me.PictureBox6.Size = New System.Drawing.Size(112, 72)
        Me.ToolTip1.SetToolTip(Me.PictureBox6, "Wi-Fi Scanner")
        'AboutTab
        Me.AboutTab.Controls.Add(Me.Panel2)
        Me.AboutTab.Name = "AboutTab"
        Me.AboutTab.Text = "About"
        Me.AboutTab.UseVisualStyleBackColor = True
        'Panel2
        Me.Panel2.Controls.Add(Me.tbox_About1)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Padding = New System.Windows.Forms.Padding(12)
        'tbox_About1
        Me.tbox_About1.BackColor = System.Drawing.Color.White
        Me.tbox_About1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.tbox_About1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tbox_About1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.tbox_About1.Name = "tbox_About1"
        Me.tbox_About1.ReadOnly = True
        Me.tbox_About1.Text = New PluginMain().About
        'HabitatControl
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1100, 744)
        Me.Controls.Add(Me.HabitatTabGroup)
        Me.Controls.Add(Me.Panel1)
        Me.Name = "HabitatControl"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Habitat"
        Me.Panel1.ResumeLayout(False)
        Me.HabitatTabGroup.ResumeLayout(False)
        Me.DashboardTab.ResumeLayout(False)
        Me.OSTypeTab.ResumeLayout(False)
        Me.PluginsTab.ResumeLayout(False)
        Me.Panel_Plugins.ResumeLayout(False)
        Me.Panel_Plugins.PerformLayout()
        Me.AboutTab.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        CType(Me.Chart5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Chart4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Chart3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Chart2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Chart1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Chart6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Chart7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Chart8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Chart9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Chart10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Chart11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Chart_OS10Type, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Chart_WindowsServerOS, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
