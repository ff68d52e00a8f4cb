<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class StalledAgentManager
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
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
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(StalledAgentManager))
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lbl_StalledAgents = New System.Windows.Forms.Label()
        Me.dgv_StalledAgents = New System.Windows.Forms.DataGridView()
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column6 = New System.Windows.Forms.DataGridViewImageColumn()
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lbl_OfflineAgents = New System.Windows.Forms.Label()
        Me.dgv_OfflineAgents = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewImageColumn1 = New System.Windows.Forms.DataGridViewImageColumn()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PictureBox5 = New System.Windows.Forms.PictureBox()
        Me.PictureBox4 = New System.Windows.Forms.PictureBox()
        Me.PictureBox3 = New System.Windows.Forms.PictureBox()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.lbl_RMMPlusNeeded = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.lbl_OfflineSCAgentCount = New System.Windows.Forms.Label()
        Me.dgv_OfflineSCAgents = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn8 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.lbl_BuggyTestScan = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.lbl_BuggyAgents = New System.Windows.Forms.Label()
        Me.dgv_BuggyAgents = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn9 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewImageColumn2 = New System.Windows.Forms.DataGridViewImageColumn()
        Me.Column7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn10 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn13 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.RichTextBox1 = New System.Windows.Forms.RichTextBox()
        Me.PictureBox6 = New System.Windows.Forms.PictureBox()
        Me.btn_Refresh = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.MenuStrip = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.MenuItem_OpenConsole = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem_SetAccessCode = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem_SetRPCUser = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem_Clear = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem_ScreenConnect = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.MenuItem1_OpenConsole = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem1_SetAccessCode = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem1_Clear = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem1_ScreenConnect = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.MenuStrip2 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.MenuItem2_RestartSC = New System.Windows.Forms.ToolStripMenuItem()
        Me.tbox_AutomationID = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.btn_SetAutomation = New System.Windows.Forms.Button()
        Me.pbox_DLLExists = New System.Windows.Forms.PictureBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.PictureBox7 = New System.Windows.Forms.PictureBox()
        Me.tbox_Terminal = New System.Windows.Forms.RichTextBox()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgv_StalledAgents, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage2.SuspendLayout()
        CType(Me.dgv_OfflineAgents, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage3.SuspendLayout()
        CType(Me.dgv_OfflineSCAgents, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage4.SuspendLayout()
        CType(Me.dgv_BuggyAgents, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox6, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MenuStrip.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.MenuStrip2.SuspendLayout()
        CType(Me.pbox_DLLExists, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox7, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Controls.Add(Me.TabPage4)
        Me.TabControl1.Location = New System.Drawing.Point(4, 58)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(900, 409)
        Me.TabControl1.TabIndex = 27
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.PictureBox2)
        Me.TabPage1.Controls.Add(Me.Label2)
        Me.TabPage1.Controls.Add(Me.lbl_StalledAgents)
        Me.TabPage1.Controls.Add(Me.dgv_StalledAgents)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(892, 383)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Running Commands"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'PictureBox2
        '
        Me.PictureBox2.Image = My.Resources.Resources.help
        Me.PictureBox2.Location = New System.Drawing.Point(8, 4)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(24, 22)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox2.TabIndex = 30
        Me.PictureBox2.TabStop = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(38, 13)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(110, 13)
        Me.Label2.TabIndex = 26
        Me.Label2.Text = "Excessive Executions"
        '
        'lbl_StalledAgents
        '
        Me.lbl_StalledAgents.AutoSize = True
        Me.lbl_StalledAgents.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_StalledAgents.ForeColor = System.Drawing.Color.Black
        Me.lbl_StalledAgents.Location = New System.Drawing.Point(159, 13)
        Me.lbl_StalledAgents.Name = "lbl_StalledAgents"
        Me.lbl_StalledAgents.Size = New System.Drawing.Size(14, 13)
        Me.lbl_StalledAgents.TabIndex = 25
        Me.lbl_StalledAgents.Text = "0"
        '
        'dgv_StalledAgents
        '
        Me.dgv_StalledAgents.AllowUserToAddRows = False
        Me.dgv_StalledAgents.AllowUserToDeleteRows = False
        Me.dgv_StalledAgents.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgv_StalledAgents.BackgroundColor = System.Drawing.SystemColors.ControlLightLight
        Me.dgv_StalledAgents.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.None
        Me.dgv_StalledAgents.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgv_StalledAgents.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column1, Me.Column6, Me.Column2, Me.Column3, Me.Column4, Me.Column5})
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.Color.SeaGreen
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgv_StalledAgents.DefaultCellStyle = DataGridViewCellStyle1
        Me.dgv_StalledAgents.Location = New System.Drawing.Point(6, 32)
        Me.dgv_StalledAgents.Name = "dgv_StalledAgents"
        Me.dgv_StalledAgents.ReadOnly = True
        Me.dgv_StalledAgents.RowHeadersVisible = False
        Me.dgv_StalledAgents.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgv_StalledAgents.Size = New System.Drawing.Size(881, 345)
        Me.dgv_StalledAgents.TabIndex = 24
        '
        'Column1
        '
        Me.Column1.HeaderText = "ID"
        Me.Column1.Name = "Column1"
        Me.Column1.ReadOnly = True
        Me.Column1.Visible = False
        '
        'Column6
        '
        Me.Column6.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.Column6.HeaderText = ""
        Me.Column6.Name = "Column6"
        Me.Column6.ReadOnly = True
        Me.Column6.ToolTipText = "Agent is currently checking in"
        Me.Column6.Width = 20
        '
        'Column2
        '
        Me.Column2.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.Column2.HeaderText = "Computer"
        Me.Column2.Name = "Column2"
        Me.Column2.ReadOnly = True
        '
        'Column3
        '
        Me.Column3.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.Column3.HeaderText = "Running CMDs"
        Me.Column3.Name = "Column3"
        Me.Column3.ReadOnly = True
        Me.Column3.Width = 110
        '
        'Column4
        '
        Me.Column4.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.Column4.HeaderText = "Script ID"
        Me.Column4.Name = "Column4"
        Me.Column4.ReadOnly = True
        Me.Column4.Width = 110
        '
        'Column5
        '
        Me.Column5.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.Column5.HeaderText = "Last Update"
        Me.Column5.Name = "Column5"
        Me.Column5.ReadOnly = True
        Me.Column5.Width = 150
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.Label7)
        Me.TabPage2.Controls.Add(Me.Label6)
        Me.TabPage2.Controls.Add(Me.Label3)
        Me.TabPage2.Controls.Add(Me.lbl_OfflineAgents)
        Me.TabPage2.Controls.Add(Me.dgv_OfflineAgents)
        Me.TabPage2.Controls.Add(Me.PictureBox5)
        Me.TabPage2.Controls.Add(Me.PictureBox4)
        Me.TabPage2.Controls.Add(Me.PictureBox3)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(892, 383)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Offline LT Agents"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(696, 28)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(183, 13)
        Me.Label7.TabIndex = 39
        Me.Label7.Text = "Offline LT Agents more than 24 hours"
        '
        'Label6
        '
        Me.Label6.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(696, 7)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(178, 13)
        Me.Label6.TabIndex = 37
        Me.Label6.Text = "Offline LT Agents less than 24 hours"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(38, 17)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(89, 13)
        Me.Label3.TabIndex = 34
        Me.Label3.Text = "Offline LT Agents"
        '
        'lbl_OfflineAgents
        '
        Me.lbl_OfflineAgents.AutoSize = True
        Me.lbl_OfflineAgents.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_OfflineAgents.ForeColor = System.Drawing.Color.Black
        Me.lbl_OfflineAgents.Location = New System.Drawing.Point(134, 18)
        Me.lbl_OfflineAgents.Name = "lbl_OfflineAgents"
        Me.lbl_OfflineAgents.Size = New System.Drawing.Size(14, 13)
        Me.lbl_OfflineAgents.TabIndex = 33
        Me.lbl_OfflineAgents.Text = "0"
        '
        'dgv_OfflineAgents
        '
        Me.dgv_OfflineAgents.AllowUserToAddRows = False
        Me.dgv_OfflineAgents.AllowUserToDeleteRows = False
        Me.dgv_OfflineAgents.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgv_OfflineAgents.BackgroundColor = System.Drawing.SystemColors.ControlLightLight
        Me.dgv_OfflineAgents.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.None
        Me.dgv_OfflineAgents.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgv_OfflineAgents.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn1, Me.DataGridViewImageColumn1, Me.DataGridViewTextBoxColumn2, Me.DataGridViewTextBoxColumn4, Me.DataGridViewTextBoxColumn5})
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.Color.SeaGreen
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgv_OfflineAgents.DefaultCellStyle = DataGridViewCellStyle2
        Me.dgv_OfflineAgents.Location = New System.Drawing.Point(6, 46)
        Me.dgv_OfflineAgents.Name = "dgv_OfflineAgents"
        Me.dgv_OfflineAgents.ReadOnly = True
        Me.dgv_OfflineAgents.RowHeadersVisible = False
        Me.dgv_OfflineAgents.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgv_OfflineAgents.Size = New System.Drawing.Size(881, 331)
        Me.dgv_OfflineAgents.TabIndex = 32
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.HeaderText = "ID"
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
        Me.DataGridViewImageColumn1.ToolTipText = "Has been seen in the last 24 hours"
        Me.DataGridViewImageColumn1.Width = 20
        '
        'DataGridViewTextBoxColumn2
        '
        Me.DataGridViewTextBoxColumn2.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DataGridViewTextBoxColumn2.HeaderText = "Computer"
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.ReadOnly = True
        '
        'DataGridViewTextBoxColumn4
        '
        Me.DataGridViewTextBoxColumn4.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.DataGridViewTextBoxColumn4.HeaderText = "Client"
        Me.DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4"
        Me.DataGridViewTextBoxColumn4.ReadOnly = True
        Me.DataGridViewTextBoxColumn4.Width = 110
        '
        'DataGridViewTextBoxColumn5
        '
        Me.DataGridViewTextBoxColumn5.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.DataGridViewTextBoxColumn5.HeaderText = "Last Check In"
        Me.DataGridViewTextBoxColumn5.Name = "DataGridViewTextBoxColumn5"
        Me.DataGridViewTextBoxColumn5.ReadOnly = True
        Me.DataGridViewTextBoxColumn5.Width = 150
        '
        'PictureBox5
        '
        Me.PictureBox5.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox5.Image = My.Resources.Resources.bullet_red
        Me.PictureBox5.Location = New System.Drawing.Point(670, 25)
        Me.PictureBox5.Name = "PictureBox5"
        Me.PictureBox5.Size = New System.Drawing.Size(20, 20)
        Me.PictureBox5.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox5.TabIndex = 38
        Me.PictureBox5.TabStop = False
        '
        'PictureBox4
        '
        Me.PictureBox4.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox4.Image = My.Resources.Resources.bullet_green
        Me.PictureBox4.Location = New System.Drawing.Point(670, 4)
        Me.PictureBox4.Name = "PictureBox4"
        Me.PictureBox4.Size = New System.Drawing.Size(20, 20)
        Me.PictureBox4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox4.TabIndex = 36
        Me.PictureBox4.TabStop = False
        '
        'PictureBox3
        '
        Me.PictureBox3.Image = My.Resources.Resources.help
        Me.PictureBox3.Location = New System.Drawing.Point(6, 9)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(24, 22)
        Me.PictureBox3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox3.TabIndex = 35
        Me.PictureBox3.TabStop = False
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.lbl_RMMPlusNeeded)
        Me.TabPage3.Controls.Add(Me.Label5)
        Me.TabPage3.Controls.Add(Me.lbl_OfflineSCAgentCount)
        Me.TabPage3.Controls.Add(Me.dgv_OfflineSCAgents)
        Me.TabPage3.Controls.Add(Me.PictureBox1)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage3.Size = New System.Drawing.Size(892, 383)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Offline SC Agents"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'lbl_RMMPlusNeeded
        '
        Me.lbl_RMMPlusNeeded.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.lbl_RMMPlusNeeded.AutoSize = True
        Me.lbl_RMMPlusNeeded.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_RMMPlusNeeded.ForeColor = System.Drawing.Color.Maroon
        Me.lbl_RMMPlusNeeded.Location = New System.Drawing.Point(250, 11)
        Me.lbl_RMMPlusNeeded.Name = "lbl_RMMPlusNeeded"
        Me.lbl_RMMPlusNeeded.Size = New System.Drawing.Size(412, 16)
        Me.lbl_RMMPlusNeeded.TabIndex = 18
        Me.lbl_RMMPlusNeeded.Text = "Version 1.0.5 of RMM+ plugin for SC needed for this feature"
        Me.lbl_RMMPlusNeeded.Visible = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(38, 14)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(90, 13)
        Me.Label5.TabIndex = 38
        Me.Label5.Text = "Offline SC Agents"
        '
        'lbl_OfflineSCAgentCount
        '
        Me.lbl_OfflineSCAgentCount.AutoSize = True
        Me.lbl_OfflineSCAgentCount.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_OfflineSCAgentCount.ForeColor = System.Drawing.Color.Black
        Me.lbl_OfflineSCAgentCount.Location = New System.Drawing.Point(134, 15)
        Me.lbl_OfflineSCAgentCount.Name = "lbl_OfflineSCAgentCount"
        Me.lbl_OfflineSCAgentCount.Size = New System.Drawing.Size(14, 13)
        Me.lbl_OfflineSCAgentCount.TabIndex = 37
        Me.lbl_OfflineSCAgentCount.Text = "0"
        '
        'dgv_OfflineSCAgents
        '
        Me.dgv_OfflineSCAgents.AllowUserToAddRows = False
        Me.dgv_OfflineSCAgents.AllowUserToDeleteRows = False
        Me.dgv_OfflineSCAgents.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgv_OfflineSCAgents.BackgroundColor = System.Drawing.SystemColors.ControlLightLight
        Me.dgv_OfflineSCAgents.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.None
        Me.dgv_OfflineSCAgents.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgv_OfflineSCAgents.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn3, Me.DataGridViewTextBoxColumn6, Me.DataGridViewTextBoxColumn7, Me.DataGridViewTextBoxColumn8})
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.Color.SeaGreen
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgv_OfflineSCAgents.DefaultCellStyle = DataGridViewCellStyle3
        Me.dgv_OfflineSCAgents.Location = New System.Drawing.Point(6, 34)
        Me.dgv_OfflineSCAgents.Name = "dgv_OfflineSCAgents"
        Me.dgv_OfflineSCAgents.ReadOnly = True
        Me.dgv_OfflineSCAgents.RowHeadersVisible = False
        Me.dgv_OfflineSCAgents.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgv_OfflineSCAgents.Size = New System.Drawing.Size(881, 342)
        Me.dgv_OfflineSCAgents.TabIndex = 36
        '
        'DataGridViewTextBoxColumn3
        '
        Me.DataGridViewTextBoxColumn3.HeaderText = "ID"
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        Me.DataGridViewTextBoxColumn3.ReadOnly = True
        Me.DataGridViewTextBoxColumn3.Visible = False
        '
        'DataGridViewTextBoxColumn6
        '
        Me.DataGridViewTextBoxColumn6.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DataGridViewTextBoxColumn6.HeaderText = "Computer"
        Me.DataGridViewTextBoxColumn6.Name = "DataGridViewTextBoxColumn6"
        Me.DataGridViewTextBoxColumn6.ReadOnly = True
        '
        'DataGridViewTextBoxColumn7
        '
        Me.DataGridViewTextBoxColumn7.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.DataGridViewTextBoxColumn7.HeaderText = "Client"
        Me.DataGridViewTextBoxColumn7.Name = "DataGridViewTextBoxColumn7"
        Me.DataGridViewTextBoxColumn7.ReadOnly = True
        Me.DataGridViewTextBoxColumn7.Width = 110
        '
        'DataGridViewTextBoxColumn8
        '
        Me.DataGridViewTextBoxColumn8.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.DataGridViewTextBoxColumn8.HeaderText = "Last Check In"
        Me.DataGridViewTextBoxColumn8.Name = "DataGridViewTextBoxColumn8"
        Me.DataGridViewTextBoxColumn8.ReadOnly = True
        Me.DataGridViewTextBoxColumn8.Width = 150
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = My.Resources.Resources.help
        Me.PictureBox1.Location = New System.Drawing.Point(6, 6)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(24, 22)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1.TabIndex = 39
        Me.PictureBox1.TabStop = False
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.Label9)
        Me.TabPage4.Controls.Add(Me.lbl_BuggyTestScan)
        Me.TabPage4.Controls.Add(Me.Label8)
        Me.TabPage4.Controls.Add(Me.lbl_BuggyAgents)
        Me.TabPage4.Controls.Add(Me.dgv_BuggyAgents)
        Me.TabPage4.Controls.Add(Me.RichTextBox1)
        Me.TabPage4.Controls.Add(Me.PictureBox6)
        Me.TabPage4.Location = New System.Drawing.Point(4, 22)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage4.Size = New System.Drawing.Size(892, 383)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Text = "Buggy Agents"
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(509, 67)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(79, 13)
        Me.Label9.TabIndex = 36
        Me.Label9.Text = "Last Test Scan"
        '
        'lbl_BuggyTestScan
        '
        Me.lbl_BuggyTestScan.AutoSize = True
        Me.lbl_BuggyTestScan.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_BuggyTestScan.ForeColor = System.Drawing.Color.Black
        Me.lbl_BuggyTestScan.Location = New System.Drawing.Point(594, 67)
        Me.lbl_BuggyTestScan.Name = "lbl_BuggyTestScan"
        Me.lbl_BuggyTestScan.Size = New System.Drawing.Size(37, 13)
        Me.lbl_BuggyTestScan.TabIndex = 35
        Me.lbl_BuggyTestScan.Text = "None"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(36, 72)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(73, 13)
        Me.Label8.TabIndex = 33
        Me.Label8.Text = "Buggy Agents"
        '
        'lbl_BuggyAgents
        '
        Me.lbl_BuggyAgents.AutoSize = True
        Me.lbl_BuggyAgents.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_BuggyAgents.ForeColor = System.Drawing.Color.Black
        Me.lbl_BuggyAgents.Location = New System.Drawing.Point(115, 74)
        Me.lbl_BuggyAgents.Name = "lbl_BuggyAgents"
        Me.lbl_BuggyAgents.Size = New System.Drawing.Size(14, 13)
        Me.lbl_BuggyAgents.TabIndex = 32
        Me.lbl_BuggyAgents.Text = "0"
        '
        'dgv_BuggyAgents
        '
        Me.dgv_BuggyAgents.AllowUserToAddRows = False
        Me.dgv_BuggyAgents.AllowUserToDeleteRows = False
        Me.dgv_BuggyAgents.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgv_BuggyAgents.BackgroundColor = System.Drawing.SystemColors.ControlLightLight
        Me.dgv_BuggyAgents.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.None
        Me.dgv_BuggyAgents.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgv_BuggyAgents.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn9, Me.DataGridViewImageColumn2, Me.Column7, Me.DataGridViewTextBoxColumn10, Me.DataGridViewTextBoxColumn13})
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.Color.SeaGreen
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgv_BuggyAgents.DefaultCellStyle = DataGridViewCellStyle4
        Me.dgv_BuggyAgents.Location = New System.Drawing.Point(6, 93)
        Me.dgv_BuggyAgents.Name = "dgv_BuggyAgents"
        Me.dgv_BuggyAgents.ReadOnly = True
        Me.dgv_BuggyAgents.RowHeadersVisible = False
        Me.dgv_BuggyAgents.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgv_BuggyAgents.Size = New System.Drawing.Size(881, 276)
        Me.dgv_BuggyAgents.TabIndex = 31
        '
        'DataGridViewTextBoxColumn9
        '
        Me.DataGridViewTextBoxColumn9.HeaderText = "ID"
        Me.DataGridViewTextBoxColumn9.Name = "DataGridViewTextBoxColumn9"
        Me.DataGridViewTextBoxColumn9.ReadOnly = True
        Me.DataGridViewTextBoxColumn9.Visible = False
        '
        'DataGridViewImageColumn2
        '
        Me.DataGridViewImageColumn2.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.DataGridViewImageColumn2.HeaderText = ""
        Me.DataGridViewImageColumn2.Name = "DataGridViewImageColumn2"
        Me.DataGridViewImageColumn2.ReadOnly = True
        Me.DataGridViewImageColumn2.ToolTipText = "Agent is currently checking in"
        Me.DataGridViewImageColumn2.Width = 20
        '
        'Column7
        '
        Me.Column7.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.Column7.HeaderText = "Client"
        Me.Column7.Name = "Column7"
        Me.Column7.ReadOnly = True
        Me.Column7.Width = 200
        '
        'DataGridViewTextBoxColumn10
        '
        Me.DataGridViewTextBoxColumn10.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.DataGridViewTextBoxColumn10.HeaderText = "Computer"
        Me.DataGridViewTextBoxColumn10.Name = "DataGridViewTextBoxColumn10"
        Me.DataGridViewTextBoxColumn10.ReadOnly = True
        Me.DataGridViewTextBoxColumn10.Width = 200
        '
        'DataGridViewTextBoxColumn13
        '
        Me.DataGridViewTextBoxColumn13.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DataGridViewTextBoxColumn13.HeaderText = "Error Data"
        Me.DataGridViewTextBoxColumn13.Name = "DataGridViewTextBoxColumn13"
        Me.DataGridViewTextBoxColumn13.ReadOnly = True
        '
        'RichTextBox1
        '
        Me.RichTextBox1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.RichTextBox1.Location = New System.Drawing.Point(6, 10)
        Me.RichTextBox1.Name = "RichTextBox1"
        Me.RichTextBox1.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.None
        Me.RichTextBox1.Size = New System.Drawing.Size(802, 59)
        Me.RichTextBox1.TabIndex = 0
        Me.RichTextBox1.Text = resources.GetString("RichTextBox1.Text")
        '
        'PictureBox6
        '
        Me.PictureBox6.Image = My.Resources.Resources.help
        Me.PictureBox6.Location = New System.Drawing.Point(6, 65)
        Me.PictureBox6.Name = "PictureBox6"
        Me.PictureBox6.Size = New System.Drawing.Size(24, 22)
        Me.PictureBox6.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox6.TabIndex = 34
        Me.PictureBox6.TabStop = False
        '
        'btn_Refresh
        '
        Me.btn_Refresh.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_Refresh.BackColor = System.Drawing.Color.YellowGreen
        Me.btn_Refresh.FlatAppearance.BorderSize = 0
        Me.btn_Refresh.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_Refresh.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.btn_Refresh.Location = New System.Drawing.Point(816, 473)
        Me.btn_Refresh.Name = "btn_Refresh"
        Me.btn_Refresh.Size = New System.Drawing.Size(75, 23)
        Me.btn_Refresh.TabIndex = 26
        Me.btn_Refresh.Text = "Refresh"
        Me.btn_Refresh.UseVisualStyleBackColor = False
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel1.BackColor = System.Drawing.Color.YellowGreen
        Me.Panel1.Location = New System.Drawing.Point(0, 34)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(907, 12)
        Me.Panel1.TabIndex = 28
        '
        'MenuStrip
        '
        Me.MenuStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuItem_OpenConsole, Me.MenuItem_SetAccessCode, Me.MenuItem_SetRPCUser, Me.MenuItem_Clear, Me.MenuItem_ScreenConnect})
        Me.MenuStrip.Name = "MenuStrip"
        Me.MenuStrip.Size = New System.Drawing.Size(379, 114)
        '
        'MenuItem_OpenConsole
        '
        Me.MenuItem_OpenConsole.Name = "MenuItem_OpenConsole"
        Me.MenuItem_OpenConsole.Size = New System.Drawing.Size(378, 22)
        Me.MenuItem_OpenConsole.Text = "Open Console"
        Me.MenuItem_OpenConsole.ToolTipText = "Opens the LabTech agent console for this system."
        '
        'MenuItem_SetAccessCode
        '
        Me.MenuItem_SetAccessCode.Name = "MenuItem_SetAccessCode"
        Me.MenuItem_SetAccessCode.Size = New System.Drawing.Size(378, 22)
        Me.MenuItem_SetAccessCode.Text = "Set ScreenConnect RMM+ Access Code"
        '
        'MenuItem_SetRPCUser
        '
        Me.MenuItem_SetRPCUser.Name = "MenuItem_SetRPCUser"
        Me.MenuItem_SetRPCUser.Size = New System.Drawing.Size(378, 22)
        Me.MenuItem_SetRPCUser.Text = "Set RPC User Account To Use"
        '
        'MenuItem_Clear
        '
        Me.MenuItem_Clear.Name = "MenuItem_Clear"
        Me.MenuItem_Clear.Size = New System.Drawing.Size(378, 22)
        Me.MenuItem_Clear.Text = "Clear And Attempt LT Agent Service Restart Using RPC"
        Me.MenuItem_Clear.ToolTipText = resources.GetString("MenuItem_Clear.ToolTipText")
        '
        'MenuItem_ScreenConnect
        '
        Me.MenuItem_ScreenConnect.Name = "MenuItem_ScreenConnect"
        Me.MenuItem_ScreenConnect.Size = New System.Drawing.Size(378, 22)
        Me.MenuItem_ScreenConnect.Text = "Clear And Attempt LT Agent Service Using ScreenConnect"
        Me.MenuItem_ScreenConnect.ToolTipText = "This control uses the RMM+Plus Screenconnect plugin to send secure commands to end" & _
    " system to restart the LT agent service"
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuItem1_OpenConsole, Me.MenuItem1_SetAccessCode, Me.MenuItem1_Clear, Me.MenuItem1_ScreenConnect})
        Me.MenuStrip1.Name = "MenuStrip"
        Me.MenuStrip1.Size = New System.Drawing.Size(379, 92)
        '
        'MenuItem1_OpenConsole
        '
        Me.MenuItem1_OpenConsole.Name = "MenuItem1_OpenConsole"
        Me.MenuItem1_OpenConsole.Size = New System.Drawing.Size(378, 22)
        Me.MenuItem1_OpenConsole.Text = "Open Console"
        Me.MenuItem1_OpenConsole.ToolTipText = "Opens the LabTech agent console for this system."
        '
        'MenuItem1_SetAccessCode
        '
        Me.MenuItem1_SetAccessCode.Name = "MenuItem1_SetAccessCode"
        Me.MenuItem1_SetAccessCode.Size = New System.Drawing.Size(378, 22)
        Me.MenuItem1_SetAccessCode.Text = "Set ScreenConnect RMM+ Access Code"
        '
        'MenuItem1_Clear
        '
        Me.MenuItem1_Clear.Name = "MenuItem1_Clear"
        Me.MenuItem1_Clear.Size = New System.Drawing.Size(378, 22)
        Me.MenuItem1_Clear.Text = "Clear And Attempt LT Agent Service Restart Using RPC"
        Me.MenuItem1_Clear.ToolTipText = resources.GetString("MenuItem1_Clear.ToolTipText")
        '
        'MenuItem1_ScreenConnect
        '
        Me.MenuItem1_ScreenConnect.Name = "MenuItem1_ScreenConnect"
        Me.MenuItem1_ScreenConnect.Size = New System.Drawing.Size(378, 22)
        Me.MenuItem1_ScreenConnect.Text = "Clear And Attempt LT Agent Service Using ScreenConnect"
        Me.MenuItem1_ScreenConnect.ToolTipText = "This control uses the RMM+Plus Screenconnect plugin to send secure commands to end" & _
    " system to restart the LT agent service"
        '
        'MenuStrip2
        '
        Me.MenuStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuItem2_RestartSC})
        Me.MenuStrip2.Name = "MenuStrip2"
        Me.MenuStrip2.Size = New System.Drawing.Size(234, 26)
        '
        'MenuItem2_RestartSC
        '
        Me.MenuItem2_RestartSC.Name = "MenuItem2_RestartSC"
        Me.MenuItem2_RestartSC.Size = New System.Drawing.Size(233, 22)
        Me.MenuItem2_RestartSC.Text = "Restart ScreenConnect Service"
        '
        'tbox_AutomationID
        '
        Me.tbox_AutomationID.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tbox_AutomationID.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbox_AutomationID.Location = New System.Drawing.Point(210, 483)
        Me.tbox_AutomationID.Name = "tbox_AutomationID"
        Me.tbox_AutomationID.Size = New System.Drawing.Size(59, 21)
        Me.tbox_AutomationID.TabIndex = 29
        Me.tbox_AutomationID.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(33, 486)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(171, 13)
        Me.Label10.TabIndex = 30
        Me.Label10.Text = "Use AgentID for Automation Tasks"
        '
        'btn_SetAutomation
        '
        Me.btn_SetAutomation.BackColor = System.Drawing.Color.YellowGreen
        Me.btn_SetAutomation.FlatAppearance.BorderSize = 0
        Me.btn_SetAutomation.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_SetAutomation.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.btn_SetAutomation.Location = New System.Drawing.Point(284, 482)
        Me.btn_SetAutomation.Name = "btn_SetAutomation"
        Me.btn_SetAutomation.Size = New System.Drawing.Size(51, 22)
        Me.btn_SetAutomation.TabIndex = 31
        Me.btn_SetAutomation.Text = "Set"
        Me.btn_SetAutomation.UseVisualStyleBackColor = False
        '
        'pbox_DLLExists
        '
        Me.pbox_DLLExists.Image = My.Resources.Resources.bullet_green
        Me.pbox_DLLExists.Location = New System.Drawing.Point(734, 7)
        Me.pbox_DLLExists.Name = "pbox_DLLExists"
        Me.pbox_DLLExists.Size = New System.Drawing.Size(20, 20)
        Me.pbox_DLLExists.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.pbox_DLLExists.TabIndex = 33
        Me.pbox_DLLExists.TabStop = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Arial Narrow", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.YellowGreen
        Me.Label1.Location = New System.Drawing.Point(792, 7)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(99, 20)
        Me.Label1.TabIndex = 32
        Me.Label1.Text = "Stalled Agents"
        '
        'PictureBox7
        '
        Me.PictureBox7.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox7.Image = My.Resources.Resources.Habitat_logo
        Me.PictureBox7.Location = New System.Drawing.Point(0, -5)
        Me.PictureBox7.Name = "PictureBox7"
        Me.PictureBox7.Size = New System.Drawing.Size(124, 38)
        Me.PictureBox7.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox7.TabIndex = 34
        Me.PictureBox7.TabStop = False
        '
        'tbox_Terminal
        '
        Me.tbox_Terminal.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.tbox_Terminal.Location = New System.Drawing.Point(248, 7)
        Me.tbox_Terminal.Name = "tbox_Terminal"
        Me.tbox_Terminal.Size = New System.Drawing.Size(422, 21)
        Me.tbox_Terminal.TabIndex = 35
        Me.tbox_Terminal.Text = ""
        '
        'StalledAgentManager
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.ClientSize = New System.Drawing.Size(906, 539)
        Me.Controls.Add(Me.tbox_Terminal)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.PictureBox7)
        Me.Controls.Add(Me.pbox_DLLExists)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.btn_SetAutomation)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.tbox_AutomationID)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.btn_Refresh)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "StalledAgentManager"
        Me.Text = "Stalled Agent Manager"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgv_StalledAgents, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        CType(Me.dgv_OfflineAgents, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        CType(Me.dgv_OfflineSCAgents, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage4.ResumeLayout(False)
        Me.TabPage4.PerformLayout()
        CType(Me.dgv_BuggyAgents, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox6, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MenuStrip.ResumeLayout(False)
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip2.ResumeLayout(False)
        CType(Me.pbox_DLLExists, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox7, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lbl_StalledAgents As System.Windows.Forms.Label
    Friend WithEvents dgv_StalledAgents As System.Windows.Forms.DataGridView
    Friend WithEvents Column1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column6 As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents Column2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents PictureBox5 As System.Windows.Forms.PictureBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents PictureBox4 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox3 As System.Windows.Forms.PictureBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents lbl_OfflineAgents As System.Windows.Forms.Label
    Friend WithEvents dgv_OfflineAgents As System.Windows.Forms.DataGridView
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewImageColumn1 As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents lbl_RMMPlusNeeded As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents lbl_OfflineSCAgentCount As System.Windows.Forms.Label
    Friend WithEvents dgv_OfflineSCAgents As System.Windows.Forms.DataGridView
    Friend WithEvents DataGridViewTextBoxColumn3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn7 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn8 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents lbl_BuggyTestScan As System.Windows.Forms.Label
    Friend WithEvents PictureBox6 As System.Windows.Forms.PictureBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents lbl_BuggyAgents As System.Windows.Forms.Label
    Friend WithEvents dgv_BuggyAgents As System.Windows.Forms.DataGridView
    Friend WithEvents DataGridViewTextBoxColumn9 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewImageColumn2 As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents Column7 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn10 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn13 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents RichTextBox1 As System.Windows.Forms.RichTextBox
    Friend WithEvents btn_Refresh As System.Windows.Forms.Button
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents MenuStrip As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents MenuItem_OpenConsole As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItem_SetAccessCode As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItem_SetRPCUser As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItem_Clear As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItem_ScreenConnect As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents MenuItem1_OpenConsole As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItem1_SetAccessCode As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItem1_Clear As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItem1_ScreenConnect As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents MenuStrip2 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents MenuItem2_RestartSC As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tbox_AutomationID As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents btn_SetAutomation As System.Windows.Forms.Button
    Friend WithEvents pbox_DLLExists As System.Windows.Forms.PictureBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents PictureBox7 As System.Windows.Forms.PictureBox
    Friend WithEvents tbox_Terminal As System.Windows.Forms.RichTextBox
End Class
