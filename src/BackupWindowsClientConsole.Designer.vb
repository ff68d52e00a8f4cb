Partial Class BackupWindowsClientConsole
    Inherits System.Windows.Forms.UserControl

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.missingCount = New System.Windows.Forms.Label()
        Me.cbox_RetentionPeriod = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.failedCount = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.dgv_Computers = New System.Windows.Forms.DataGridView()
        Me.Column6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.online = New System.Windows.Forms.DataGridViewImageColumn()
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column7 = New System.Windows.Forms.DataGridViewImageColumn()
        Me.Column5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column10 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cbox_BackupMonitor = New System.Windows.Forms.CheckBox()
        Me.TabPage7 = New System.Windows.Forms.TabPage()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.dgv_ShadowStorage = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewImageColumn3 = New System.Windows.Forms.DataGridViewImageColumn()
        Me.DataGridViewTextBoxColumn6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn8 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn9 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn10 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column18 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.wb_VersionBar = New System.Windows.Forms.WebBrowser()
        Me.wb_BackupPercent = New System.Windows.Forms.WebBrowser()
        Me.wb_MWBErrorGuage = New System.Windows.Forms.WebBrowser()
        Me.wb_VSSErrorGuage = New System.Windows.Forms.WebBrowser()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.wb_HistoryLine = New System.Windows.Forms.WebBrowser()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.lbl_recordcount = New System.Windows.Forms.Label()
        Me.btn_Previous = New System.Windows.Forms.Button()
        Me.btn_Next = New System.Windows.Forms.Button()
        Me.dgv_Events = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewImageColumn1 = New System.Windows.Forms.DataGridViewImageColumn()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewImageColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column9 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column8 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TabPage5 = New System.Windows.Forms.TabPage()
        Me.cbox_PushBackup = New System.Windows.Forms.CheckBox()
        Me.Panel_Terminal = New System.Windows.Forms.Panel()
        Me.tbox_Terminal = New System.Windows.Forms.RichTextBox()
        Me.Panel_Buttons = New System.Windows.Forms.Panel()
        Me.btn_ScanForArchives = New System.Windows.Forms.Button()
        Me.btn_ScanForEvents = New System.Windows.Forms.Button()
        Me.btn_RefreshStats = New System.Windows.Forms.Button()
        Me.btn_RetentionPolicy = New System.Windows.Forms.Button()
        Me.lbl_Timer = New System.Windows.Forms.Label()
        Me.sbox_OverrideScanInterval = New System.Windows.Forms.ComboBox()
        Me.cbox_OverrideScanner = New System.Windows.Forms.CheckBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.cbox_ScanInterval = New System.Windows.Forms.ComboBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.lbl_Expired = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.ShadowMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ShadowMenuItem_ResizeAssociation = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuStrip_Events = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.MenuStripEventItem_Console = New System.Windows.Forms.ToolStripMenuItem()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ComputerMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.Computer_Menu_Console = New System.Windows.Forms.ToolStripMenuItem()
        Me.Computer_Menu_BackupNow = New System.Windows.Forms.ToolStripMenuItem()
        Me.Computer_Menu_ScheduleBackup = New System.Windows.Forms.ToolStripMenuItem()
        Me.Computer_Menu_GetStatus = New System.Windows.Forms.ToolStripMenuItem()
        Me.Computer_Menu_EnableScans = New System.Windows.Forms.ToolStripMenuItem()
        Me.Computer_Menu_DisableScans = New System.Windows.Forms.ToolStripMenuItem()
        Me.Computer_Menu_AvailableRestorePoints = New System.Windows.Forms.ToolStripMenuItem()
        Me.Computer_Menu_LastLog = New System.Windows.Forms.ToolStripMenuItem()
        Me.Computer_Menu_RefreshData = New System.Windows.Forms.ToolStripMenuItem()
        Me.pbox_Gears = New System.Windows.Forms.PictureBox()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        CType(Me.dgv_Computers, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage7.SuspendLayout()
        CType(Me.dgv_ShadowStorage, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage2.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        CType(Me.dgv_Events, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage5.SuspendLayout()
        Me.Panel_Terminal.SuspendLayout()
        Me.Panel_Buttons.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ShadowMenu.SuspendLayout()
        Me.MenuStrip_Events.SuspendLayout()
        Me.ComputerMenu.SuspendLayout()
        CType(Me.pbox_Gears, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage7)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage4)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Controls.Add(Me.TabPage5)
        Me.TabControl1.Location = New System.Drawing.Point(3, 53)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(849, 495)
        Me.TabControl1.TabIndex = 47
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.Label8)
        Me.TabPage1.Controls.Add(Me.Label10)
        Me.TabPage1.Controls.Add(Me.Label5)
        Me.TabPage1.Controls.Add(Me.missingCount)
        Me.TabPage1.Controls.Add(Me.cbox_RetentionPeriod)
        Me.TabPage1.Controls.Add(Me.Label6)
        Me.TabPage1.Controls.Add(Me.failedCount)
        Me.TabPage1.Controls.Add(Me.Label4)
        Me.TabPage1.Controls.Add(Me.dgv_Computers)
        Me.TabPage1.Controls.Add(Me.cbox_BackupMonitor)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(841, 469)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Manager"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'Label8
        '
        Me.Label8.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Arial Rounded MT Bold", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.YellowGreen
        Me.Label8.Location = New System.Drawing.Point(508, 382)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(158, 15)
        Me.Label8.TabIndex = 53
        Me.Label8.Text = "Global Retention Policy"
        '
        'Label10
        '
        Me.Label10.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Arial Rounded MT Bold", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.YellowGreen
        Me.Label10.Location = New System.Drawing.Point(770, 380)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(49, 15)
        Me.Label10.TabIndex = 54
        Me.Label10.Text = "Day(s)"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.YellowGreen
        Me.Label5.Location = New System.Drawing.Point(76, 30)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(126, 13)
        Me.Label5.TabIndex = 59
        Me.Label5.Text = "PCs missing backups"
        '
        'missingCount
        '
        Me.missingCount.AutoSize = True
        Me.missingCount.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.missingCount.ForeColor = System.Drawing.Color.DarkRed
        Me.missingCount.Location = New System.Drawing.Point(208, 30)
        Me.missingCount.Name = "missingCount"
        Me.missingCount.Size = New System.Drawing.Size(16, 16)
        Me.missingCount.TabIndex = 58
        Me.missingCount.Text = "0"
        '
        'cbox_RetentionPeriod
        '
        Me.cbox_RetentionPeriod.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cbox_RetentionPeriod.FormattingEnabled = True
        Me.cbox_RetentionPeriod.Items.AddRange(New Object() {"None", "1", "7", "15", "30", "45", "60", "90"})
        Me.cbox_RetentionPeriod.Location = New System.Drawing.Point(672, 378)
        Me.cbox_RetentionPeriod.Name = "cbox_RetentionPeriod"
        Me.cbox_RetentionPeriod.Size = New System.Drawing.Size(92, 21)
        Me.cbox_RetentionPeriod.TabIndex = 52
        '
        'Label6
        '
        Me.Label6.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.YellowGreen
        Me.Label6.Location = New System.Drawing.Point(593, 29)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(95, 13)
        Me.Label6.TabIndex = 57
        Me.Label6.Text = "PCs not current"
        '
        'failedCount
        '
        Me.failedCount.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.failedCount.AutoSize = True
        Me.failedCount.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.failedCount.ForeColor = System.Drawing.Color.DarkRed
        Me.failedCount.Location = New System.Drawing.Point(694, 29)
        Me.failedCount.Name = "failedCount"
        Me.failedCount.Size = New System.Drawing.Size(16, 16)
        Me.failedCount.TabIndex = 56
        Me.failedCount.Text = "0"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.YellowGreen
        Me.Label4.Location = New System.Drawing.Point(19, 6)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(117, 18)
        Me.Label4.TabIndex = 55
        Me.Label4.Text = "Backup Status"
        '
        'dgv_Computers
        '
        Me.dgv_Computers.AllowUserToAddRows = False
        Me.dgv_Computers.AllowUserToDeleteRows = False
        Me.dgv_Computers.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgv_Computers.BackgroundColor = System.Drawing.SystemColors.ControlLightLight
        Me.dgv_Computers.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.None
        Me.dgv_Computers.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgv_Computers.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column6, Me.online, Me.Column2, Me.Column4, Me.Column7, Me.Column5, Me.Column10})
        Me.dgv_Computers.Location = New System.Drawing.Point(6, 50)
        Me.dgv_Computers.MultiSelect = False
        Me.dgv_Computers.Name = "dgv_Computers"
        Me.dgv_Computers.ReadOnly = True
        Me.dgv_Computers.RowHeadersVisible = False
        Me.dgv_Computers.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.dgv_Computers.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgv_Computers.Size = New System.Drawing.Size(833, 314)
        Me.dgv_Computers.TabIndex = 54
        '
        'Column6
        '
        Me.Column6.HeaderText = "ComputerID"
        Me.Column6.Name = "Column6"
        Me.Column6.ReadOnly = True
        Me.Column6.Visible = False
        '
        'online
        '
        Me.online.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.online.HeaderText = ""
        Me.online.Name = "online"
        Me.online.ReadOnly = True
        Me.online.Width = 25
        '
        'Column2
        '
        Me.Column2.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.Column2.HeaderText = "PC"
        Me.Column2.Name = "Column2"
        Me.Column2.ReadOnly = True
        '
        'Column4
        '
        Me.Column4.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.Column4.HeaderText = "Schedule"
        Me.Column4.Name = "Column4"
        Me.Column4.ReadOnly = True
        '
        'Column7
        '
        Me.Column7.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.Column7.HeaderText = ""
        Me.Column7.Name = "Column7"
        Me.Column7.ReadOnly = True
        Me.Column7.Width = 30
        '
        'Column5
        '
        Me.Column5.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.Column5.HeaderText = "Last Backup"
        Me.Column5.Name = "Column5"
        Me.Column5.ReadOnly = True
        Me.Column5.Width = 160
        '
        'Column10
        '
        Me.Column10.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.Column10.HeaderText = "Enable Scans"
        Me.Column10.Name = "Column10"
        Me.Column10.ReadOnly = True
        '
        'cbox_BackupMonitor
        '
        Me.cbox_BackupMonitor.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cbox_BackupMonitor.AutoSize = True
        Me.cbox_BackupMonitor.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbox_BackupMonitor.ForeColor = System.Drawing.Color.YellowGreen
        Me.cbox_BackupMonitor.Location = New System.Drawing.Point(596, 6)
        Me.cbox_BackupMonitor.Name = "cbox_BackupMonitor"
        Me.cbox_BackupMonitor.Size = New System.Drawing.Size(239, 20)
        Me.cbox_BackupMonitor.TabIndex = 52
        Me.cbox_BackupMonitor.Text = "Enable Backup Failure Monitor"
        Me.cbox_BackupMonitor.UseVisualStyleBackColor = True
        '
        'TabPage7
        '
        Me.TabPage7.Controls.Add(Me.Label15)
        Me.TabPage7.Controls.Add(Me.dgv_ShadowStorage)
        Me.TabPage7.Location = New System.Drawing.Point(4, 22)
        Me.TabPage7.Name = "TabPage7"
        Me.TabPage7.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage7.Size = New System.Drawing.Size(841, 469)
        Me.TabPage7.TabIndex = 6
        Me.TabPage7.Text = "Shadow Storage"
        Me.TabPage7.UseVisualStyleBackColor = True
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.Color.YellowGreen
        Me.Label15.Location = New System.Drawing.Point(6, 3)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(185, 18)
        Me.Label15.TabIndex = 57
        Me.Label15.Text = "Shadow Storage Status"
        '
        'dgv_ShadowStorage
        '
        Me.dgv_ShadowStorage.AllowUserToAddRows = False
        Me.dgv_ShadowStorage.AllowUserToDeleteRows = False
        Me.dgv_ShadowStorage.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgv_ShadowStorage.BackgroundColor = System.Drawing.SystemColors.ControlLightLight
        Me.dgv_ShadowStorage.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.None
        Me.dgv_ShadowStorage.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgv_ShadowStorage.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn5, Me.DataGridViewImageColumn3, Me.DataGridViewTextBoxColumn6, Me.DataGridViewTextBoxColumn7, Me.DataGridViewTextBoxColumn8, Me.DataGridViewTextBoxColumn9, Me.DataGridViewTextBoxColumn10, Me.Column18})
        Me.dgv_ShadowStorage.Location = New System.Drawing.Point(1, 24)
        Me.dgv_ShadowStorage.MultiSelect = False
        Me.dgv_ShadowStorage.Name = "dgv_ShadowStorage"
        Me.dgv_ShadowStorage.ReadOnly = True
        Me.dgv_ShadowStorage.RowHeadersVisible = False
        Me.dgv_ShadowStorage.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.dgv_ShadowStorage.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgv_ShadowStorage.Size = New System.Drawing.Size(838, 371)
        Me.dgv_ShadowStorage.TabIndex = 56
        '
        'DataGridViewTextBoxColumn5
        '
        Me.DataGridViewTextBoxColumn5.HeaderText = "ComputerID"
        Me.DataGridViewTextBoxColumn5.Name = "DataGridViewTextBoxColumn5"
        Me.DataGridViewTextBoxColumn5.ReadOnly = True
        Me.DataGridViewTextBoxColumn5.Visible = False
        '
        'DataGridViewImageColumn3
        '
        Me.DataGridViewImageColumn3.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.DataGridViewImageColumn3.HeaderText = ""
        Me.DataGridViewImageColumn3.Name = "DataGridViewImageColumn3"
        Me.DataGridViewImageColumn3.ReadOnly = True
        Me.DataGridViewImageColumn3.Width = 30
        '
        'DataGridViewTextBoxColumn6
        '
        Me.DataGridViewTextBoxColumn6.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DataGridViewTextBoxColumn6.FillWeight = 50.0!
        Me.DataGridViewTextBoxColumn6.HeaderText = "PC"
        Me.DataGridViewTextBoxColumn6.Name = "DataGridViewTextBoxColumn6"
        Me.DataGridViewTextBoxColumn6.ReadOnly = True
        '
        'DataGridViewTextBoxColumn7
        '
        Me.DataGridViewTextBoxColumn7.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DataGridViewTextBoxColumn7.FillWeight = 50.0!
        Me.DataGridViewTextBoxColumn7.HeaderText = "Client"
        Me.DataGridViewTextBoxColumn7.Name = "DataGridViewTextBoxColumn7"
        Me.DataGridViewTextBoxColumn7.ReadOnly = True
        '
        'DataGridViewTextBoxColumn8
        '
        Me.DataGridViewTextBoxColumn8.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.DataGridViewTextBoxColumn8.HeaderText = "Drive"
        Me.DataGridViewTextBoxColumn8.Name = "DataGridViewTextBoxColumn8"
        Me.DataGridViewTextBoxColumn8.ReadOnly = True
        Me.DataGridViewTextBoxColumn8.Width = 50
        '
        'DataGridViewTextBoxColumn9
        '
        Me.DataGridViewTextBoxColumn9.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.DataGridViewTextBoxColumn9.HeaderText = "Used(GB)"
        Me.DataGridViewTextBoxColumn9.Name = "DataGridViewTextBoxColumn9"
        Me.DataGridViewTextBoxColumn9.ReadOnly = True
        Me.DataGridViewTextBoxColumn9.Width = 70
        '
        'DataGridViewTextBoxColumn10
        '
        Me.DataGridViewTextBoxColumn10.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.DataGridViewTextBoxColumn10.HeaderText = "Alloc(GB)"
        Me.DataGridViewTextBoxColumn10.Name = "DataGridViewTextBoxColumn10"
        Me.DataGridViewTextBoxColumn10.ReadOnly = True
        Me.DataGridViewTextBoxColumn10.Width = 70
        '
        'Column18
        '
        Me.Column18.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.Column18.HeaderText = "Max(GB)"
        Me.Column18.Name = "Column18"
        Me.Column18.ReadOnly = True
        Me.Column18.Width = 70
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.wb_VersionBar)
        Me.TabPage2.Controls.Add(Me.wb_BackupPercent)
        Me.TabPage2.Controls.Add(Me.wb_MWBErrorGuage)
        Me.TabPage2.Controls.Add(Me.wb_VSSErrorGuage)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(841, 469)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Metrics"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'wb_VersionBar
        '
        Me.wb_VersionBar.AllowNavigation = False
        Me.wb_VersionBar.IsWebBrowserContextMenuEnabled = False
        Me.wb_VersionBar.Location = New System.Drawing.Point(4, 212)
        Me.wb_VersionBar.MinimumSize = New System.Drawing.Size(20, 20)
        Me.wb_VersionBar.Name = "wb_VersionBar"
        Me.wb_VersionBar.ScriptErrorsSuppressed = True
        Me.wb_VersionBar.ScrollBarsEnabled = False
        Me.wb_VersionBar.Size = New System.Drawing.Size(718, 233)
        Me.wb_VersionBar.TabIndex = 3
        Me.wb_VersionBar.WebBrowserShortcutsEnabled = False
        '
        'wb_BackupPercent
        '
        Me.wb_BackupPercent.AllowNavigation = False
        Me.wb_BackupPercent.IsWebBrowserContextMenuEnabled = False
        Me.wb_BackupPercent.Location = New System.Drawing.Point(501, 6)
        Me.wb_BackupPercent.MinimumSize = New System.Drawing.Size(20, 20)
        Me.wb_BackupPercent.Name = "wb_BackupPercent"
        Me.wb_BackupPercent.ScriptErrorsSuppressed = True
        Me.wb_BackupPercent.ScrollBarsEnabled = False
        Me.wb_BackupPercent.Size = New System.Drawing.Size(221, 200)
        Me.wb_BackupPercent.TabIndex = 2
        Me.wb_BackupPercent.WebBrowserShortcutsEnabled = False
        '
        'wb_MWBErrorGuage
        '
        Me.wb_MWBErrorGuage.AllowNavigation = False
        Me.wb_MWBErrorGuage.IsWebBrowserContextMenuEnabled = False
        Me.wb_MWBErrorGuage.Location = New System.Drawing.Point(259, 6)
        Me.wb_MWBErrorGuage.MinimumSize = New System.Drawing.Size(20, 20)
        Me.wb_MWBErrorGuage.Name = "wb_MWBErrorGuage"
        Me.wb_MWBErrorGuage.ScriptErrorsSuppressed = True
        Me.wb_MWBErrorGuage.ScrollBarsEnabled = False
        Me.wb_MWBErrorGuage.Size = New System.Drawing.Size(236, 200)
        Me.wb_MWBErrorGuage.TabIndex = 1
        Me.wb_MWBErrorGuage.WebBrowserShortcutsEnabled = False
        '
        'wb_VSSErrorGuage
        '
        Me.wb_VSSErrorGuage.AllowNavigation = False
        Me.wb_VSSErrorGuage.IsWebBrowserContextMenuEnabled = False
        Me.wb_VSSErrorGuage.Location = New System.Drawing.Point(6, 6)
        Me.wb_VSSErrorGuage.MinimumSize = New System.Drawing.Size(20, 20)
        Me.wb_VSSErrorGuage.Name = "wb_VSSErrorGuage"
        Me.wb_VSSErrorGuage.ScriptErrorsSuppressed = True
        Me.wb_VSSErrorGuage.ScrollBarsEnabled = False
        Me.wb_VSSErrorGuage.Size = New System.Drawing.Size(232, 200)
        Me.wb_VSSErrorGuage.TabIndex = 0
        Me.wb_VSSErrorGuage.WebBrowserShortcutsEnabled = False
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.Label7)
        Me.TabPage4.Controls.Add(Me.wb_HistoryLine)
        Me.TabPage4.Location = New System.Drawing.Point(4, 22)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage4.Size = New System.Drawing.Size(841, 469)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Text = "History"
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.YellowGreen
        Me.Label7.Location = New System.Drawing.Point(7, 7)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(153, 16)
        Me.Label7.TabIndex = 5
        Me.Label7.Text = "Restore Point Timeline"
        '
        'wb_HistoryLine
        '
        Me.wb_HistoryLine.AllowNavigation = False
        Me.wb_HistoryLine.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.wb_HistoryLine.IsWebBrowserContextMenuEnabled = False
        Me.wb_HistoryLine.Location = New System.Drawing.Point(3, 42)
        Me.wb_HistoryLine.MinimumSize = New System.Drawing.Size(20, 20)
        Me.wb_HistoryLine.Name = "wb_HistoryLine"
        Me.wb_HistoryLine.ScriptErrorsSuppressed = True
        Me.wb_HistoryLine.ScrollBarsEnabled = False
        Me.wb_HistoryLine.Size = New System.Drawing.Size(835, 399)
        Me.wb_HistoryLine.TabIndex = 4
        Me.wb_HistoryLine.WebBrowserShortcutsEnabled = False
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.lbl_recordcount)
        Me.TabPage3.Controls.Add(Me.btn_Previous)
        Me.TabPage3.Controls.Add(Me.btn_Next)
        Me.TabPage3.Controls.Add(Me.dgv_Events)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage3.Size = New System.Drawing.Size(841, 469)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Event Logs"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'lbl_recordcount
        '
        Me.lbl_recordcount.AutoSize = True
        Me.lbl_recordcount.Font = New System.Drawing.Font("Arial Rounded MT Bold", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_recordcount.ForeColor = System.Drawing.Color.YellowGreen
        Me.lbl_recordcount.Location = New System.Drawing.Point(23, 10)
        Me.lbl_recordcount.Name = "lbl_recordcount"
        Me.lbl_recordcount.Size = New System.Drawing.Size(208, 15)
        Me.lbl_recordcount.TabIndex = 58
        Me.lbl_recordcount.Text = "Viewing records 0 through 500 "
        '
        'btn_Previous
        '
        Me.btn_Previous.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_Previous.BackColor = System.Drawing.Color.YellowGreen
        Me.btn_Previous.FlatAppearance.BorderSize = 0
        Me.btn_Previous.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_Previous.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_Previous.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.btn_Previous.Location = New System.Drawing.Point(636, 6)
        Me.btn_Previous.Name = "btn_Previous"
        Me.btn_Previous.Size = New System.Drawing.Size(75, 23)
        Me.btn_Previous.TabIndex = 57
        Me.btn_Previous.Text = "<< Previous"
        Me.btn_Previous.UseVisualStyleBackColor = False
        '
        'btn_Next
        '
        Me.btn_Next.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_Next.BackColor = System.Drawing.Color.YellowGreen
        Me.btn_Next.FlatAppearance.BorderSize = 0
        Me.btn_Next.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_Next.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_Next.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.btn_Next.Location = New System.Drawing.Point(717, 6)
        Me.btn_Next.Name = "btn_Next"
        Me.btn_Next.Size = New System.Drawing.Size(75, 23)
        Me.btn_Next.TabIndex = 56
        Me.btn_Next.Text = "Next >>"
        Me.btn_Next.UseVisualStyleBackColor = False
        '
        'dgv_Events
        '
        Me.dgv_Events.AllowUserToAddRows = False
        Me.dgv_Events.AllowUserToDeleteRows = False
        Me.dgv_Events.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgv_Events.BackgroundColor = System.Drawing.SystemColors.ControlLightLight
        Me.dgv_Events.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.None
        Me.dgv_Events.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgv_Events.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn1, Me.DataGridViewImageColumn1, Me.DataGridViewTextBoxColumn2, Me.DataGridViewTextBoxColumn4, Me.DataGridViewImageColumn2, Me.Column9, Me.Column8})
        Me.dgv_Events.Location = New System.Drawing.Point(1, 34)
        Me.dgv_Events.MultiSelect = False
        Me.dgv_Events.Name = "dgv_Events"
        Me.dgv_Events.ReadOnly = True
        Me.dgv_Events.RowHeadersVisible = False
        Me.dgv_Events.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.dgv_Events.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgv_Events.Size = New System.Drawing.Size(838, 383)
        Me.dgv_Events.TabIndex = 55
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.HeaderText = "ComputerID"
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.ReadOnly = True
        Me.DataGridViewTextBoxColumn1.Visible = False
        '
        'DataGridViewImageColumn1
        '
        Me.DataGridViewImageColumn1.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.DataGridViewImageColumn1.HeaderText = ""
        Me.DataGridViewImageColumn1.Name = "DataGridViewImageColumn1"
        Me.DataGridViewImageColumn1.ReadOnly = True
        Me.DataGridViewImageColumn1.Width = 30
        '
        'DataGridViewTextBoxColumn2
        '
        Me.DataGridViewTextBoxColumn2.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.DataGridViewTextBoxColumn2.HeaderText = "PC"
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.ReadOnly = True
        Me.DataGridViewTextBoxColumn2.Width = 120
        '
        'DataGridViewTextBoxColumn4
        '
        Me.DataGridViewTextBoxColumn4.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.DataGridViewTextBoxColumn4.HeaderText = "Event Date"
        Me.DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4"
        Me.DataGridViewTextBoxColumn4.ReadOnly = True
        Me.DataGridViewTextBoxColumn4.Width = 150
        '
        'DataGridViewImageColumn2
        '
        Me.DataGridViewImageColumn2.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.DataGridViewImageColumn2.HeaderText = "Source"
        Me.DataGridViewImageColumn2.Name = "DataGridViewImageColumn2"
        Me.DataGridViewImageColumn2.ReadOnly = True
        Me.DataGridViewImageColumn2.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewImageColumn2.Width = 150
        '
        'Column9
        '
        Me.Column9.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.Column9.HeaderText = "EventID"
        Me.Column9.Name = "Column9"
        Me.Column9.ReadOnly = True
        Me.Column9.Width = 50
        '
        'Column8
        '
        Me.Column8.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.Column8.HeaderText = "Log"
        Me.Column8.Name = "Column8"
        Me.Column8.ReadOnly = True
        '
        'TabPage5
        '
        Me.TabPage5.Controls.Add(Me.cbox_PushBackup)
        Me.TabPage5.Controls.Add(Me.Panel_Terminal)
        Me.TabPage5.Controls.Add(Me.Panel_Buttons)
        Me.TabPage5.Controls.Add(Me.sbox_OverrideScanInterval)
        Me.TabPage5.Controls.Add(Me.cbox_OverrideScanner)
        Me.TabPage5.Controls.Add(Me.Label14)
        Me.TabPage5.Controls.Add(Me.cbox_ScanInterval)
        Me.TabPage5.Location = New System.Drawing.Point(4, 22)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage5.Size = New System.Drawing.Size(841, 469)
        Me.TabPage5.TabIndex = 4
        Me.TabPage5.Text = "Scanning"
        Me.TabPage5.UseVisualStyleBackColor = True
        '
        'cbox_PushBackup
        '
        Me.cbox_PushBackup.AutoSize = True
        Me.cbox_PushBackup.Location = New System.Drawing.Point(29, 41)
        Me.cbox_PushBackup.Name = "cbox_PushBackup"
        Me.cbox_PushBackup.Size = New System.Drawing.Size(166, 17)
        Me.cbox_PushBackup.TabIndex = 34
        Me.cbox_PushBackup.Text = "Push backup if late or missing"
        Me.cbox_PushBackup.UseVisualStyleBackColor = True
        '
        'Panel_Terminal
        '
        Me.Panel_Terminal.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel_Terminal.Controls.Add(Me.tbox_Terminal)
        Me.Panel_Terminal.Location = New System.Drawing.Point(142, 79)
        Me.Panel_Terminal.Name = "Panel_Terminal"
        Me.Panel_Terminal.Size = New System.Drawing.Size(692, 384)
        Me.Panel_Terminal.TabIndex = 33
        '
        'tbox_Terminal
        '
        Me.tbox_Terminal.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.tbox_Terminal.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tbox_Terminal.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.tbox_Terminal.Location = New System.Drawing.Point(0, 0)
        Me.tbox_Terminal.Name = "tbox_Terminal"
        Me.tbox_Terminal.Size = New System.Drawing.Size(692, 384)
        Me.tbox_Terminal.TabIndex = 0
        Me.tbox_Terminal.Text = ""
        '
        'Panel_Buttons
        '
        Me.Panel_Buttons.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Panel_Buttons.Controls.Add(Me.btn_ScanForArchives)
        Me.Panel_Buttons.Controls.Add(Me.btn_ScanForEvents)
        Me.Panel_Buttons.Controls.Add(Me.btn_RefreshStats)
        Me.Panel_Buttons.Controls.Add(Me.btn_RetentionPolicy)
        Me.Panel_Buttons.Controls.Add(Me.lbl_Timer)
        Me.Panel_Buttons.Location = New System.Drawing.Point(7, 79)
        Me.Panel_Buttons.Name = "Panel_Buttons"
        Me.Panel_Buttons.Size = New System.Drawing.Size(129, 384)
        Me.Panel_Buttons.TabIndex = 32
        '
        'btn_ScanForArchives
        '
        Me.btn_ScanForArchives.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_ScanForArchives.BackColor = System.Drawing.Color.YellowGreen
        Me.btn_ScanForArchives.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btn_ScanForArchives.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btn_ScanForArchives.FlatAppearance.BorderSize = 0
        Me.btn_ScanForArchives.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_ScanForArchives.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.btn_ScanForArchives.Location = New System.Drawing.Point(5, 32)
        Me.btn_ScanForArchives.Name = "btn_ScanForArchives"
        Me.btn_ScanForArchives.Size = New System.Drawing.Size(118, 30)
        Me.btn_ScanForArchives.TabIndex = 23
        Me.btn_ScanForArchives.Text = "Scan For Archives"
        Me.btn_ScanForArchives.UseVisualStyleBackColor = False
        '
        'btn_ScanForEvents
        '
        Me.btn_ScanForEvents.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_ScanForEvents.BackColor = System.Drawing.Color.YellowGreen
        Me.btn_ScanForEvents.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btn_ScanForEvents.FlatAppearance.BorderSize = 0
        Me.btn_ScanForEvents.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_ScanForEvents.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.btn_ScanForEvents.Location = New System.Drawing.Point(5, 68)
        Me.btn_ScanForEvents.Name = "btn_ScanForEvents"
        Me.btn_ScanForEvents.Size = New System.Drawing.Size(118, 30)
        Me.btn_ScanForEvents.TabIndex = 22
        Me.btn_ScanForEvents.Text = "Scan For Events"
        Me.btn_ScanForEvents.UseVisualStyleBackColor = False
        '
        'btn_RefreshStats
        '
        Me.btn_RefreshStats.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_RefreshStats.BackColor = System.Drawing.Color.YellowGreen
        Me.btn_RefreshStats.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btn_RefreshStats.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btn_RefreshStats.FlatAppearance.BorderSize = 0
        Me.btn_RefreshStats.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_RefreshStats.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.btn_RefreshStats.Location = New System.Drawing.Point(5, 104)
        Me.btn_RefreshStats.Name = "btn_RefreshStats"
        Me.btn_RefreshStats.Size = New System.Drawing.Size(118, 30)
        Me.btn_RefreshStats.TabIndex = 25
        Me.btn_RefreshStats.Text = "Refresh Scan Stats"
        Me.btn_RefreshStats.UseVisualStyleBackColor = False
        '
        'btn_RetentionPolicy
        '
        Me.btn_RetentionPolicy.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_RetentionPolicy.BackColor = System.Drawing.Color.YellowGreen
        Me.btn_RetentionPolicy.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btn_RetentionPolicy.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btn_RetentionPolicy.FlatAppearance.BorderSize = 0
        Me.btn_RetentionPolicy.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_RetentionPolicy.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.btn_RetentionPolicy.Location = New System.Drawing.Point(5, 140)
        Me.btn_RetentionPolicy.Name = "btn_RetentionPolicy"
        Me.btn_RetentionPolicy.Size = New System.Drawing.Size(118, 30)
        Me.btn_RetentionPolicy.TabIndex = 27
        Me.btn_RetentionPolicy.Text = "Push Retention"
        Me.btn_RetentionPolicy.UseVisualStyleBackColor = False
        '
        'lbl_Timer
        '
        Me.lbl_Timer.AutoSize = True
        Me.lbl_Timer.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Timer.ForeColor = System.Drawing.Color.YellowGreen
        Me.lbl_Timer.Location = New System.Drawing.Point(34, 9)
        Me.lbl_Timer.Name = "lbl_Timer"
        Me.lbl_Timer.Size = New System.Drawing.Size(51, 18)
        Me.lbl_Timer.TabIndex = 24
        Me.lbl_Timer.Text = "0 Sec"
        Me.lbl_Timer.Visible = False
        '
        'sbox_OverrideScanInterval
        '
        Me.sbox_OverrideScanInterval.FormattingEnabled = True
        Me.sbox_OverrideScanInterval.Items.AddRange(New Object() {"0:00", "1:00", "2:00", "3:00", "4:00", "5:00", "6:00", "7:00", "8:00", "9:00", "10:00", "11:00", "12:00", "13:00", "14:00", "15:00", "16:00", "17:00", "18:00", "19:00", "20:00", "21:00", "22:00", "23:00", "24:00"})
        Me.sbox_OverrideScanInterval.Location = New System.Drawing.Point(638, 12)
        Me.sbox_OverrideScanInterval.Name = "sbox_OverrideScanInterval"
        Me.sbox_OverrideScanInterval.Size = New System.Drawing.Size(58, 21)
        Me.sbox_OverrideScanInterval.TabIndex = 31
        '
        'cbox_OverrideScanner
        '
        Me.cbox_OverrideScanner.AutoSize = True
        Me.cbox_OverrideScanner.Location = New System.Drawing.Point(702, 14)
        Me.cbox_OverrideScanner.Name = "cbox_OverrideScanner"
        Me.cbox_OverrideScanner.Size = New System.Drawing.Size(132, 17)
        Me.cbox_OverrideScanner.TabIndex = 30
        Me.cbox_OverrideScanner.Text = "Override Scan Interval"
        Me.cbox_OverrideScanner.UseVisualStyleBackColor = True
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(83, 16)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(493, 15)
        Me.Label14.TabIndex = 29
        Me.Label14.Text = "Set the scan interval (in hours) you want Automate to go out and check for backup" & _
    " updates"
        '
        'cbox_ScanInterval
        '
        Me.cbox_ScanInterval.FormattingEnabled = True
        Me.cbox_ScanInterval.Items.AddRange(New Object() {"1", "2", "4", "8", "12", "24"})
        Me.cbox_ScanInterval.Location = New System.Drawing.Point(29, 14)
        Me.cbox_ScanInterval.Name = "cbox_ScanInterval"
        Me.cbox_ScanInterval.Size = New System.Drawing.Size(48, 21)
        Me.cbox_ScanInterval.TabIndex = 28
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel1.BackColor = System.Drawing.Color.YellowGreen
        Me.Panel1.Location = New System.Drawing.Point(0, 32)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(852, 11)
        Me.Panel1.TabIndex = 48
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = My.Resources.Resources.Habitat_logo
        Me.PictureBox1.Location = New System.Drawing.Point(0, -5)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(124, 38)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 55
        Me.PictureBox1.TabStop = False
        '
        'lbl_Expired
        '
        Me.lbl_Expired.AutoSize = True
        Me.lbl_Expired.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Expired.ForeColor = System.Drawing.Color.DarkRed
        Me.lbl_Expired.Location = New System.Drawing.Point(130, 7)
        Me.lbl_Expired.Name = "lbl_Expired"
        Me.lbl_Expired.Size = New System.Drawing.Size(472, 18)
        Me.lbl_Expired.TabIndex = 57
        Me.lbl_Expired.Text = "Habitat plugin has expired. Please visit plugins.example"
        Me.lbl_Expired.Visible = False
        '
        'Label2
        '
        Me.Label2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Arial Narrow", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.YellowGreen
        Me.Label2.Location = New System.Drawing.Point(728, 5)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(114, 20)
        Me.Label2.TabIndex = 58
        Me.Label2.Text = "Backup Windows"
        '
        'ShadowMenu
        '
        Me.ShadowMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ShadowMenuItem_ResizeAssociation})
        Me.ShadowMenu.Name = "ShadowMenu"
        Me.ShadowMenu.Size = New System.Drawing.Size(311, 26)
        '
        'ShadowMenuItem_ResizeAssociation
        '
        Me.ShadowMenuItem_ResizeAssociation.Name = "ShadowMenuItem_ResizeAssociation"
        Me.ShadowMenuItem_ResizeAssociation.Size = New System.Drawing.Size(310, 22)
        Me.ShadowMenuItem_ResizeAssociation.Text = "Resized the shadow copy storage association"
        '
        'MenuStrip_Events
        '
        Me.MenuStrip_Events.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuStripEventItem_Console})
        Me.MenuStrip_Events.Name = "MenuStrip_Events"
        Me.MenuStrip_Events.Size = New System.Drawing.Size(150, 26)
        '
        'MenuStripEventItem_Console
        '
        Me.MenuStripEventItem_Console.Name = "MenuStripEventItem_Console"
        Me.MenuStripEventItem_Console.Size = New System.Drawing.Size(149, 22)
        Me.MenuStripEventItem_Console.Text = "Open Console"
        '
        'Timer1
        '
        Me.Timer1.Interval = 1000
        '
        'ComputerMenu
        '
        Me.ComputerMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Computer_Menu_Console, Me.Computer_Menu_BackupNow, Me.Computer_Menu_ScheduleBackup, Me.Computer_Menu_GetStatus, Me.Computer_Menu_EnableScans, Me.Computer_Menu_DisableScans, Me.Computer_Menu_AvailableRestorePoints, Me.Computer_Menu_LastLog, Me.Computer_Menu_RefreshData})
        Me.ComputerMenu.Name = "ComputerMenu"
        Me.ComputerMenu.Size = New System.Drawing.Size(213, 202)
        '
        'Computer_Menu_Console
        '
        Me.Computer_Menu_Console.Image = My.Resources.Resources.settings
        Me.Computer_Menu_Console.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.Computer_Menu_Console.Name = "Computer_Menu_Console"
        Me.Computer_Menu_Console.Size = New System.Drawing.Size(212, 22)
        Me.Computer_Menu_Console.Text = "Open Console"
        '
        'Computer_Menu_BackupNow
        '
        Me.Computer_Menu_BackupNow.Image = My.Resources.Resources.stats
        Me.Computer_Menu_BackupNow.Name = "Computer_Menu_BackupNow"
        Me.Computer_Menu_BackupNow.Size = New System.Drawing.Size(212, 22)
        Me.Computer_Menu_BackupNow.Text = "Backup Now"
        '
        'Computer_Menu_ScheduleBackup
        '
        Me.Computer_Menu_ScheduleBackup.Image = My.Resources.Resources.schedule
        Me.Computer_Menu_ScheduleBackup.Name = "Computer_Menu_ScheduleBackup"
        Me.Computer_Menu_ScheduleBackup.Size = New System.Drawing.Size(212, 22)
        Me.Computer_Menu_ScheduleBackup.Text = "Schedule Backup"
        '
        'Computer_Menu_GetStatus
        '
        Me.Computer_Menu_GetStatus.Image = My.Resources.Resources.edit
        Me.Computer_Menu_GetStatus.Name = "Computer_Menu_GetStatus"
        Me.Computer_Menu_GetStatus.Size = New System.Drawing.Size(212, 22)
        Me.Computer_Menu_GetStatus.Text = "Get Backup Status"
        '
        'Computer_Menu_EnableScans
        '
        Me.Computer_Menu_EnableScans.Image = My.Resources.Resources.add
        Me.Computer_Menu_EnableScans.Name = "Computer_Menu_EnableScans"
        Me.Computer_Menu_EnableScans.Size = New System.Drawing.Size(212, 22)
        Me.Computer_Menu_EnableScans.Text = "Enable Scans"
        '
        'Computer_Menu_DisableScans
        '
        Me.Computer_Menu_DisableScans.Image = My.Resources.Resources.remove
        Me.Computer_Menu_DisableScans.Name = "Computer_Menu_DisableScans"
        Me.Computer_Menu_DisableScans.Size = New System.Drawing.Size(212, 22)
        Me.Computer_Menu_DisableScans.Text = "Disable Scans"
        '
        'Computer_Menu_AvailableRestorePoints
        '
        Me.Computer_Menu_AvailableRestorePoints.Image = My.Resources.Resources.down
        Me.Computer_Menu_AvailableRestorePoints.Name = "Computer_Menu_AvailableRestorePoints"
        Me.Computer_Menu_AvailableRestorePoints.Size = New System.Drawing.Size(212, 22)
        Me.Computer_Menu_AvailableRestorePoints.Text = "Available Restore Points"
        '
        'Computer_Menu_LastLog
        '
        Me.Computer_Menu_LastLog.Image = My.Resources.Resources.warning
        Me.Computer_Menu_LastLog.Name = "Computer_Menu_LastLog"
        Me.Computer_Menu_LastLog.Size = New System.Drawing.Size(212, 22)
        Me.Computer_Menu_LastLog.Text = "Last Windows Backup Log"
        '
        'Computer_Menu_RefreshData
        '
        Me.Computer_Menu_RefreshData.Image = My.Resources.Resources.up
        Me.Computer_Menu_RefreshData.Name = "Computer_Menu_RefreshData"
        Me.Computer_Menu_RefreshData.Size = New System.Drawing.Size(212, 22)
        Me.Computer_Menu_RefreshData.Text = "Refresh Backup Data"
        '
        'pbox_Gears
        '
        Me.pbox_Gears.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pbox_Gears.Image = My.Resources.Resources.GearAnimate2
        Me.pbox_Gears.Location = New System.Drawing.Point(688, 1)
        Me.pbox_Gears.Name = "pbox_Gears"
        Me.pbox_Gears.Size = New System.Drawing.Size(34, 30)
        Me.pbox_Gears.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pbox_Gears.TabIndex = 60
        Me.pbox_Gears.TabStop = False
        Me.pbox_Gears.Visible = False
        '
        'BackupWindowsClientConsole
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.Controls.Add(Me.pbox_Gears)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.lbl_Expired)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.PictureBox1)
        Me.Name = "BackupWindowsClientConsole"
        Me.Size = New System.Drawing.Size(852, 581)
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        CType(Me.dgv_Computers, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage7.ResumeLayout(False)
        Me.TabPage7.PerformLayout()
        CType(Me.dgv_ShadowStorage, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage4.ResumeLayout(False)
        Me.TabPage4.PerformLayout()
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        CType(Me.dgv_Events, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage5.ResumeLayout(False)
        Me.TabPage5.PerformLayout()
        Me.Panel_Terminal.ResumeLayout(False)
        Me.Panel_Buttons.ResumeLayout(False)
        Me.Panel_Buttons.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ShadowMenu.ResumeLayout(False)
        Me.MenuStrip_Events.ResumeLayout(False)
        Me.ComputerMenu.ResumeLayout(False)
        CType(Me.pbox_Gears, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
