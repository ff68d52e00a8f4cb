<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class HabitatConsoleAgentOSViewer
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(HabitatConsoleAgentOSViewer))
        Me.lbl_ScheduleJob = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.dgv_Agents = New System.Windows.Forms.DataGridView()
        Me.ComputerID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ClientID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.LocationID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column1 = New System.Windows.Forms.DataGridViewImageColumn()
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.MenuStrip_Agent = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.MenuItem_AgentConsole = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem_ClientConsole = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem_LocationConsole = New System.Windows.Forms.ToolStripMenuItem()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        CType(Me.dgv_Agents, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MenuStrip_Agent.SuspendLayout()
        Me.SuspendLayout()
        '
        'lbl_ScheduleJob
        '
        Me.lbl_ScheduleJob.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbl_ScheduleJob.AutoSize = True
        Me.lbl_ScheduleJob.Font = New System.Drawing.Font("Arial Narrow", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_ScheduleJob.ForeColor = System.Drawing.Color.YellowGreen
        Me.lbl_ScheduleJob.Location = New System.Drawing.Point(758, 9)
        Me.lbl_ScheduleJob.Name = "lbl_ScheduleJob"
        Me.lbl_ScheduleJob.Size = New System.Drawing.Size(113, 20)
        Me.lbl_ScheduleJob.TabIndex = 70
        Me.lbl_ScheduleJob.Text = "Agent OS Viewer"
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel1.BackColor = System.Drawing.Color.YellowGreen
        Me.Panel1.Location = New System.Drawing.Point(-5, 35)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(893, 11)
        Me.Panel1.TabIndex = 68
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = My.Resources.Resources.Habitat_logo
        Me.PictureBox1.Location = New System.Drawing.Point(2, -2)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(124, 38)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 69
        Me.PictureBox1.TabStop = False
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.dgv_Agents)
        Me.Panel2.Location = New System.Drawing.Point(7, 52)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(869, 440)
        Me.Panel2.TabIndex = 71
        '
        'dgv_Agents
        '
        Me.dgv_Agents.AllowUserToAddRows = False
        Me.dgv_Agents.AllowUserToDeleteRows = False
        Me.dgv_Agents.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgv_Agents.BackgroundColor = System.Drawing.SystemColors.ControlLightLight
        Me.dgv_Agents.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.None
        Me.dgv_Agents.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        Me.dgv_Agents.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgv_Agents.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ComputerID, Me.ClientID, Me.LocationID, Me.Column1, Me.Column2, Me.Column3, Me.Column4, Me.Column5})
        Me.dgv_Agents.Location = New System.Drawing.Point(5, 9)
        Me.dgv_Agents.Name = "dgv_Agents"
        Me.dgv_Agents.ReadOnly = True
        Me.dgv_Agents.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        Me.dgv_Agents.RowHeadersVisible = False
        Me.dgv_Agents.RowTemplate.Height = 26
        Me.dgv_Agents.RowTemplate.ReadOnly = True
        Me.dgv_Agents.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.dgv_Agents.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgv_Agents.Size = New System.Drawing.Size(861, 423)
        Me.dgv_Agents.TabIndex = 2
        '
        'ComputerID
        '
        Me.ComputerID.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.ComputerID.HeaderText = "ComputerID"
        Me.ComputerID.Name = "ComputerID"
        Me.ComputerID.ReadOnly = True
        Me.ComputerID.Visible = False
        '
        'ClientID
        '
        Me.ClientID.HeaderText = "ClientID"
        Me.ClientID.Name = "ClientID"
        Me.ClientID.ReadOnly = True
        Me.ClientID.Visible = False
        '
        'LocationID
        '
        Me.LocationID.HeaderText = "LocationID"
        Me.LocationID.Name = "LocationID"
        Me.LocationID.ReadOnly = True
        Me.LocationID.Visible = False
        '
        'Column1
        '
        Me.Column1.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.Column1.HeaderText = ""
        Me.Column1.Image = My.Resources.Resources.bullet_red
        Me.Column1.Name = "Column1"
        Me.Column1.ReadOnly = True
        Me.Column1.Width = 20
        '
        'Column2
        '
        Me.Column2.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Column2.DefaultCellStyle = DataGridViewCellStyle1
        Me.Column2.HeaderText = "Name"
        Me.Column2.Name = "Column2"
        Me.Column2.ReadOnly = True
        '
        'Column3
        '
        Me.Column3.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle2.Padding = New System.Windows.Forms.Padding(2)
        Me.Column3.DefaultCellStyle = DataGridViewCellStyle2
        Me.Column3.HeaderText = "Client"
        Me.Column3.Name = "Column3"
        Me.Column3.ReadOnly = True
        '
        'Column4
        '
        Me.Column4.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.Column4.HeaderText = "Location"
        Me.Column4.Name = "Column4"
        Me.Column4.ReadOnly = True
        '
        'Column5
        '
        Me.Column5.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.Column5.HeaderText = "Version"
        Me.Column5.Name = "Column5"
        Me.Column5.ReadOnly = True
        '
        'MenuStrip_Agent
        '
        Me.MenuStrip_Agent.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuItem_AgentConsole, Me.MenuItem_ClientConsole, Me.MenuItem_LocationConsole})
        Me.MenuStrip_Agent.Name = "MenuStrip_Agent"
        Me.MenuStrip_Agent.Size = New System.Drawing.Size(199, 70)
        '
        'MenuItem_AgentConsole
        '
        Me.MenuItem_AgentConsole.Name = "MenuItem_AgentConsole"
        Me.MenuItem_AgentConsole.Size = New System.Drawing.Size(198, 22)
        Me.MenuItem_AgentConsole.Text = "Open Agent Console"
        '
        'MenuItem_ClientConsole
        '
        Me.MenuItem_ClientConsole.Name = "MenuItem_ClientConsole"
        Me.MenuItem_ClientConsole.Size = New System.Drawing.Size(198, 22)
        Me.MenuItem_ClientConsole.Text = "Open Client Console"
        '
        'MenuItem_LocationConsole
        '
        Me.MenuItem_LocationConsole.Name = "MenuItem_LocationConsole"
        Me.MenuItem_LocationConsole.Size = New System.Drawing.Size(198, 22)
        Me.MenuItem_LocationConsole.Text = "Open Location Console"
        '
        'HabitatConsoleAgentOSViewer
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.ClientSize = New System.Drawing.Size(883, 523)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.lbl_ScheduleJob)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.PictureBox1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "HabitatConsoleAgentOSViewer"
        Me.Text = "Habitat Agent OS Viewer"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        CType(Me.dgv_Agents, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MenuStrip_Agent.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lbl_ScheduleJob As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents dgv_Agents As System.Windows.Forms.DataGridView
    Friend WithEvents ComputerID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ClientID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents LocationID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column1 As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents Column2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents MenuStrip_Agent As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents MenuItem_AgentConsole As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItem_ClientConsole As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItem_LocationConsole As System.Windows.Forms.ToolStripMenuItem
End Class
