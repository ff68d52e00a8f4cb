<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class LAGM_ClientTab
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
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.cbox_MasterSwitch = New System.Windows.Forms.CheckBox()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.dgv_Users = New System.Windows.Forms.DataGridView()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.dgv_Monitor = New System.Windows.Forms.DataGridView()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.dgv_Alerts = New System.Windows.Forms.DataGridView()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        CType(Me.dgv_Users, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage2.SuspendLayout()
        CType(Me.dgv_Monitor, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage3.SuspendLayout()
        CType(Me.dgv_Alerts, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label2
        '
        Me.Label2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Arial Narrow", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.YellowGreen
        Me.Label2.Location = New System.Drawing.Point(620, 12)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(264, 20)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "Local Administrators Group Monitor"
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel1.BackColor = System.Drawing.Color.YellowGreen
        Me.Panel1.Location = New System.Drawing.Point(2, 41)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(900, 11)
        Me.Panel1.TabIndex = 1
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = My.Resources.Resources.Habitat_logo
        Me.PictureBox1.Location = New System.Drawing.Point(3, 3)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(124, 38)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 2
        Me.PictureBox1.TabStop = False
        '
        'cbox_MasterSwitch
        '
        Me.cbox_MasterSwitch.AutoSize = True
        Me.cbox_MasterSwitch.Location = New System.Drawing.Point(12, 60)
        Me.cbox_MasterSwitch.Name = "cbox_MasterSwitch"
        Me.cbox_MasterSwitch.Size = New System.Drawing.Size(420, 17)
        Me.cbox_MasterSwitch.TabIndex = 3
        Me.cbox_MasterSwitch.Text = "Scan the local administrators group of this client's computers"
        Me.cbox_MasterSwitch.UseVisualStyleBackColor = True
        '
        'TabControl1
        '
        Me.TabControl1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Location = New System.Drawing.Point(9, 85)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(885, 366)
        Me.TabControl1.TabIndex = 4
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.dgv_Users)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Administrators found"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'dgv_Users
        '
        Me.dgv_Users.AllowUserToAddRows = False
        Me.dgv_Users.AllowUserToDeleteRows = False
        Me.dgv_Users.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgv_Users.BackgroundColor = System.Drawing.SystemColors.ControlLightLight
        Me.dgv_Users.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.None
        Me.dgv_Users.ColumnCount = 4
        Me.dgv_Users.Columns(0).HeaderText = "PC"
        Me.dgv_Users.Columns(1).HeaderText = "Member"
        Me.dgv_Users.Columns(2).HeaderText = "Status"
        Me.dgv_Users.Columns(3).HeaderText = "Last Scan"
        Me.dgv_Users.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgv_Users.Name = "dgv_Users"
        Me.dgv_Users.ReadOnly = True
        Me.dgv_Users.RowHeadersVisible = False
        Me.dgv_Users.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgv_Users.TabIndex = 0
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.dgv_Monitor)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Monitored"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'dgv_Monitor
        '
        Me.dgv_Monitor.AllowUserToAddRows = False
        Me.dgv_Monitor.AllowUserToDeleteRows = False
        Me.dgv_Monitor.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgv_Monitor.BackgroundColor = System.Drawing.SystemColors.ControlLightLight
        Me.dgv_Monitor.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.None
        Me.dgv_Monitor.ColumnCount = 4
        Me.dgv_Monitor.Columns(0).HeaderText = "PC"
        Me.dgv_Monitor.Columns(1).HeaderText = "Member"
        Me.dgv_Monitor.Columns(2).HeaderText = "Status"
        Me.dgv_Monitor.Columns(3).HeaderText = "Last Scan"
        Me.dgv_Monitor.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgv_Monitor.Name = "dgv_Monitor"
        Me.dgv_Monitor.ReadOnly = True
        Me.dgv_Monitor.RowHeadersVisible = False
        Me.dgv_Monitor.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgv_Monitor.TabIndex = 0
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.dgv_Alerts)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Alerts"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'dgv_Alerts
        '
        Me.dgv_Alerts.AllowUserToAddRows = False
        Me.dgv_Alerts.AllowUserToDeleteRows = False
        Me.dgv_Alerts.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgv_Alerts.BackgroundColor = System.Drawing.SystemColors.ControlLightLight
        Me.dgv_Alerts.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.None
        Me.dgv_Alerts.ColumnCount = 4
        Me.dgv_Alerts.Columns(0).HeaderText = "PC"
        Me.dgv_Alerts.Columns(1).HeaderText = "Member"
        Me.dgv_Alerts.Columns(2).HeaderText = "Alert"
        Me.dgv_Alerts.Columns(3).HeaderText = "Date"
        Me.dgv_Alerts.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgv_Alerts.Name = "dgv_Alerts"
        Me.dgv_Alerts.ReadOnly = True
        Me.dgv_Alerts.RowHeadersVisible = False
        Me.dgv_Alerts.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgv_Alerts.TabIndex = 0
        '
        'LAGM_ClientTab
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.cbox_MasterSwitch)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.PictureBox1)
        Me.Name = "LAGM_ClientTab"
        Me.Size = New System.Drawing.Size(900, 460)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        CType(Me.dgv_Users, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage2.ResumeLayout(False)
        CType(Me.dgv_Monitor, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage3.ResumeLayout(False)
        CType(Me.dgv_Alerts, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label2 As Label
    Friend WithEvents Panel1 As Panel
    Friend WithEvents PictureBox1 As PictureBox
    Friend WithEvents cbox_MasterSwitch As CheckBox
    Friend WithEvents TabControl1 As TabControl
    Friend WithEvents TabPage1 As TabPage
    Friend WithEvents dgv_Users As DataGridView
    Friend WithEvents TabPage2 As TabPage
    Friend WithEvents dgv_Monitor As DataGridView
    Friend WithEvents TabPage3 As TabPage
    Friend WithEvents dgv_Alerts As DataGridView
End Class
