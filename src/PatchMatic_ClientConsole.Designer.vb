<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class PatchMatic_ClientConsole
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lbl_Expired = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.dgv_Status = New System.Windows.Forms.DataGridView()
        Me.Column6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.online = New System.Windows.Forms.DataGridViewImageColumn()
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column7 = New System.Windows.Forms.DataGridViewImageColumn()
        Me.StatusDesc = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column10 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.dgv_Configs = New System.Windows.Forms.DataGridView()
        Me.Column5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column8 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Schedule = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewCheckBoxColumn1 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.cbox_KB = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cbox_Location = New System.Windows.Forms.ComboBox()
        Me.btn_Enable = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cbox_HOD = New System.Windows.Forms.ComboBox()
        Me.cbox_DOW = New System.Windows.Forms.ComboBox()
        Me.StatusMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.StatusItem_Enable = New System.Windows.Forms.ToolStripMenuItem()
        Me.StatusItem_Scan = New System.Windows.Forms.ToolStripMenuItem()
        Me.ConfigMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ConfigMenu_Enable = New System.Windows.Forms.ToolStripMenuItem()
        Me.ConfigMenu_Delete = New System.Windows.Forms.ToolStripMenuItem()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        CType(Me.dgv_Status, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage2.SuspendLayout()
        CType(Me.dgv_Configs, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.StatusMenu.SuspendLayout()
        Me.ConfigMenu.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label2
        '
        Me.Label2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Arial Narrow", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.YellowGreen
        Me.Label2.Location = New System.Drawing.Point(731, 12)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(153, 20)
        Me.Label2.TabIndex = 62
        Me.Label2.Text = "PatchMatic KB Installer"
        '
        'lbl_Expired
        '
        Me.lbl_Expired.AutoSize = True
        Me.lbl_Expired.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Expired.ForeColor = System.Drawing.Color.DarkRed
        Me.lbl_Expired.Location = New System.Drawing.Point(133, 14)
        Me.lbl_Expired.Name = "lbl_Expired"
        Me.lbl_Expired.Size = New System.Drawing.Size(472, 18)
        Me.lbl_Expired.TabIndex = 61
        Me.lbl_Expired.Text = "Habitat plugin has expired. Please visit vendor.example"
        Me.lbl_Expired.Visible = False
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel1.BackColor = System.Drawing.Color.YellowGreen
        Me.Panel1.Location = New System.Drawing.Point(2, 41)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(900, 11)
        Me.Panel1.TabIndex = 59
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = My.Resources.Resources.Habitat_logo
        Me.PictureBox1.Location = New System.Drawing.Point(3, 3)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(124, 38)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 60
        Me.PictureBox1.TabStop = False
        '
        'TabControl1
        '
        Me.TabControl1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Location = New System.Drawing.Point(9, 69)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(885, 382)
        Me.TabControl1.TabIndex = 63
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.dgv_Status)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(877, 356)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Status"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'dgv_Status
        '
        Me.dgv_Status.AllowUserToAddRows = False
        Me.dgv_Status.AllowUserToDeleteRows = False
        Me.dgv_Status.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgv_Status.BackgroundColor = System.Drawing.SystemColors.ControlLightLight
        Me.dgv_Status.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.None
        Me.dgv_Status.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgv_Status.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column6, Me.online, Me.Column2, Me.Column3, Me.Column7, Me.StatusDesc, Me.Column1, Me.Column10})
        Me.dgv_Status.Location = New System.Drawing.Point(6, 6)
        Me.dgv_Status.MultiSelect = False
        Me.dgv_Status.Name = "dgv_Status"
        Me.dgv_Status.ReadOnly = True
        Me.dgv_Status.RowHeadersVisible = False
        Me.dgv_Status.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.dgv_Status.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgv_Status.Size = New System.Drawing.Size(865, 335)
        Me.dgv_Status.TabIndex = 55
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
        'Column3
        '
        Me.Column3.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.Column3.HeaderText = "Location"
        Me.Column3.Name = "Column3"
        Me.Column3.ReadOnly = True
        '
        'Column7
        '
        Me.Column7.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.Column7.HeaderText = "Status"
        Me.Column7.Name = "Column7"
        Me.Column7.ReadOnly = True
        Me.Column7.Width = 50
        '
        'StatusDesc
        '
        Me.StatusDesc.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.StatusDesc.HeaderText = "Status Desc "
        Me.StatusDesc.Name = "StatusDesc"
        Me.StatusDesc.ReadOnly = True
        '
        'Column1
        '
        Me.Column1.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.Column1.HeaderText = "Status Date"
        Me.Column1.Name = "Column1"
        Me.Column1.ReadOnly = True
        Me.Column1.Width = 120
        '
        'Column10
        '
        Me.Column10.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.Column10.HeaderText = "Enable"
        Me.Column10.Name = "Column10"
        Me.Column10.ReadOnly = True
        Me.Column10.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Column10.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.Column10.Width = 60
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.dgv_Configs)
        Me.TabPage2.Controls.Add(Me.GroupBox1)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(877, 356)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Configure"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'dgv_Configs
        '
        Me.dgv_Configs.AllowUserToAddRows = False
        Me.dgv_Configs.AllowUserToDeleteRows = False
        Me.dgv_Configs.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgv_Configs.BackgroundColor = System.Drawing.SystemColors.ControlLightLight
        Me.dgv_Configs.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.None
        Me.dgv_Configs.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgv_Configs.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column5, Me.DataGridViewTextBoxColumn2, Me.Column4, Me.DataGridViewTextBoxColumn3, Me.Column8, Me.Schedule, Me.DataGridViewCheckBoxColumn1})
        Me.dgv_Configs.Location = New System.Drawing.Point(6, 116)
        Me.dgv_Configs.MultiSelect = False
        Me.dgv_Configs.Name = "dgv_Configs"
        Me.dgv_Configs.ReadOnly = True
        Me.dgv_Configs.RowHeadersVisible = False
        Me.dgv_Configs.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.dgv_Configs.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgv_Configs.Size = New System.Drawing.Size(865, 225)
        Me.dgv_Configs.TabIndex = 56
        '
        'Column5
        '
        Me.Column5.HeaderText = "LocationID"
        Me.Column5.Name = "Column5"
        Me.Column5.ReadOnly = True
        Me.Column5.Visible = False
        '
        'DataGridViewTextBoxColumn2
        '
        Me.DataGridViewTextBoxColumn2.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.DataGridViewTextBoxColumn2.HeaderText = "KB Number"
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.ReadOnly = True
        Me.DataGridViewTextBoxColumn2.Width = 90
        '
        'Column4
        '
        Me.Column4.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.Column4.HeaderText = "Description"
        Me.Column4.Name = "Column4"
        Me.Column4.ReadOnly = True
        '
        'DataGridViewTextBoxColumn3
        '
        Me.DataGridViewTextBoxColumn3.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DataGridViewTextBoxColumn3.HeaderText = "Location"
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        Me.DataGridViewTextBoxColumn3.ReadOnly = True
        '
        'Column8
        '
        Me.Column8.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.Column8.HeaderText = "OS Version"
        Me.Column8.Name = "Column8"
        Me.Column8.ReadOnly = True
        Me.Column8.Width = 90
        '
        'Schedule
        '
        Me.Schedule.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.Schedule.HeaderText = "Schedule"
        Me.Schedule.Name = "Schedule"
        Me.Schedule.ReadOnly = True
        Me.Schedule.Width = 120
        '
        'DataGridViewCheckBoxColumn1
        '
        Me.DataGridViewCheckBoxColumn1.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.DataGridViewCheckBoxColumn1.HeaderText = "Enable"
        Me.DataGridViewCheckBoxColumn1.Name = "DataGridViewCheckBoxColumn1"
        Me.DataGridViewCheckBoxColumn1.ReadOnly = True
        Me.DataGridViewCheckBoxColumn1.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewCheckBoxColumn1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.DataGridViewCheckBoxColumn1.Width = 80
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.cbox_KB)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.cbox_Location)
        Me.GroupBox1.Controls.Add(Me.btn_Enable)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.cbox_HOD)
        Me.GroupBox1.Controls.Add(Me.cbox_DOW)
        Me.GroupBox1.Location = New System.Drawing.Point(6, 6)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(865, 104)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Schedule KB Install"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(6, 18)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(279, 13)
        Me.Label5.TabIndex = 9
        Me.Label5.Text = "KB to install (KB Number <=> OS Version <=> Description)"
        '
        'cbox_KB
        '
        Me.cbox_KB.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cbox_KB.FormattingEnabled = True
        Me.cbox_KB.Location = New System.Drawing.Point(9, 34)
        Me.cbox_KB.Name = "cbox_KB"
        Me.cbox_KB.Size = New System.Drawing.Size(312, 21)
        Me.cbox_KB.TabIndex = 8
        '
        'Label4
        '
        Me.Label4.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(387, 18)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(48, 13)
        Me.Label4.TabIndex = 7
        Me.Label4.Text = "Location"
        '
        'cbox_Location
        '
        Me.cbox_Location.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cbox_Location.FormattingEnabled = True
        Me.cbox_Location.Location = New System.Drawing.Point(390, 34)
        Me.cbox_Location.Name = "cbox_Location"
        Me.cbox_Location.Size = New System.Drawing.Size(161, 21)
        Me.cbox_Location.TabIndex = 6
        '
        'btn_Enable
        '
        Me.btn_Enable.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_Enable.BackColor = System.Drawing.Color.YellowGreen
        Me.btn_Enable.FlatAppearance.BorderSize = 0
        Me.btn_Enable.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_Enable.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.btn_Enable.Location = New System.Drawing.Point(737, 71)
        Me.btn_Enable.Name = "btn_Enable"
        Me.btn_Enable.Size = New System.Drawing.Size(94, 23)
        Me.btn_Enable.TabIndex = 5
        Me.btn_Enable.Text = "Enable"
        Me.btn_Enable.UseVisualStyleBackColor = False
        '
        'Label3
        '
        Me.Label3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(575, 18)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(67, 13)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Day of week"
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(716, 18)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(62, 13)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "Hour of day"
        '
        'cbox_HOD
        '
        Me.cbox_HOD.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cbox_HOD.FormattingEnabled = True
        Me.cbox_HOD.Location = New System.Drawing.Point(719, 34)
        Me.cbox_HOD.Name = "cbox_HOD"
        Me.cbox_HOD.Size = New System.Drawing.Size(121, 21)
        Me.cbox_HOD.TabIndex = 2
        '
        'cbox_DOW
        '
        Me.cbox_DOW.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cbox_DOW.FormattingEnabled = True
        Me.cbox_DOW.Location = New System.Drawing.Point(578, 34)
        Me.cbox_DOW.Name = "cbox_DOW"
        Me.cbox_DOW.Size = New System.Drawing.Size(121, 21)
        Me.cbox_DOW.TabIndex = 1
        '
        'StatusMenu
        '
        Me.StatusMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.StatusItem_Enable, Me.StatusItem_Scan})
        Me.StatusMenu.Name = "StatusMenu"
        Me.StatusMenu.Size = New System.Drawing.Size(189, 48)
        '
        'StatusItem_Enable
        '
        Me.StatusItem_Enable.Image = My.Resources.Resources.rescan
        Me.StatusItem_Enable.Name = "StatusItem_Enable"
        Me.StatusItem_Enable.Size = New System.Drawing.Size(188, 22)
        Me.StatusItem_Enable.Text = "Enable / Disable"
        '
        'StatusItem_Scan
        '
        Me.StatusItem_Scan.Image = My.Resources.Resources.save
        Me.StatusItem_Scan.Name = "StatusItem_Scan"
        Me.StatusItem_Scan.Size = New System.Drawing.Size(188, 22)
        Me.StatusItem_Scan.Text = "Scan For Installed KBs"
        '
        'ConfigMenu
        '
        Me.ConfigMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ConfigMenu_Enable, Me.ConfigMenu_Delete})
        Me.ConfigMenu.Name = "StatusMenu"
        Me.ConfigMenu.Size = New System.Drawing.Size(159, 48)
        '
        'ConfigMenu_Enable
        '
        Me.ConfigMenu_Enable.Image = My.Resources.Resources.rescan
        Me.ConfigMenu_Enable.Name = "ConfigMenu_Enable"
        Me.ConfigMenu_Enable.Size = New System.Drawing.Size(158, 22)
        Me.ConfigMenu_Enable.Text = "Enable / Disable"
        '
        'ConfigMenu_Delete
        '
        Me.ConfigMenu_Delete.Image = My.Resources.Resources.delete
        Me.ConfigMenu_Delete.Name = "ConfigMenu_Delete"
        Me.ConfigMenu_Delete.Size = New System.Drawing.Size(158, 22)
        Me.ConfigMenu_Delete.Text = "Delete"
        '
        'PatchMatic_ClientConsole
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.lbl_Expired)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.PictureBox1)
        Me.Name = "PatchMatic_ClientConsole"
        Me.Size = New System.Drawing.Size(903, 520)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        CType(Me.dgv_Status, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage2.ResumeLayout(False)
        CType(Me.dgv_Configs, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.StatusMenu.ResumeLayout(False)
        Me.ConfigMenu.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label2 As Label
    Friend WithEvents lbl_Expired As Label
    Friend WithEvents Panel1 As Panel
    Friend WithEvents PictureBox1 As PictureBox
    Friend WithEvents TabControl1 As TabControl
    Friend WithEvents TabPage1 As TabPage
    Friend WithEvents TabPage2 As TabPage
    Friend WithEvents dgv_Status As DataGridView
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents cbox_HOD As ComboBox
    Friend WithEvents cbox_DOW As ComboBox
    Friend WithEvents Label4 As Label
    Friend WithEvents cbox_Location As ComboBox
    Friend WithEvents btn_Enable As Button
    Friend WithEvents Label3 As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents Label5 As Label
    Friend WithEvents cbox_KB As ComboBox
    Friend WithEvents dgv_Configs As DataGridView
    Friend WithEvents Column6 As DataGridViewTextBoxColumn
    Friend WithEvents online As DataGridViewImageColumn
    Friend WithEvents Column2 As DataGridViewTextBoxColumn
    Friend WithEvents Column3 As DataGridViewTextBoxColumn
    Friend WithEvents Column7 As DataGridViewImageColumn
    Friend WithEvents StatusDesc As DataGridViewTextBoxColumn
    Friend WithEvents Column1 As DataGridViewTextBoxColumn
    Friend WithEvents Column10 As DataGridViewCheckBoxColumn
    Friend WithEvents StatusMenu As ContextMenuStrip
    Friend WithEvents StatusItem_Enable As ToolStripMenuItem
    Friend WithEvents ConfigMenu As ContextMenuStrip
    Friend WithEvents ConfigMenu_Enable As ToolStripMenuItem
    Friend WithEvents ConfigMenu_Delete As ToolStripMenuItem
    Friend WithEvents StatusItem_Scan As ToolStripMenuItem
    Friend WithEvents Column5 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As DataGridViewTextBoxColumn
    Friend WithEvents Column4 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn3 As DataGridViewTextBoxColumn
    Friend WithEvents Column8 As DataGridViewTextBoxColumn
    Friend WithEvents Schedule As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewCheckBoxColumn1 As DataGridViewCheckBoxColumn
End Class
