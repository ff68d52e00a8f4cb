<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class SchedulerCalender
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SchedulerCalender))
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.RichTextBox1 = New System.Windows.Forms.RichTextBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.dtp_Time = New System.Windows.Forms.DateTimePicker()
        Me.dtp_Date = New System.Windows.Forms.DateTimePicker()
        Me.Menu_Scheduler = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.MenuSchedulerItem_AssignPolicy = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuSchedulerItem_UpgradeNow = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuSchedulerItem_ScheduleUpgrade = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuSchedulerItem_LastUpdateLog = New System.Windows.Forms.ToolStripMenuItem()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.btn_Cancel = New System.Windows.Forms.Button()
        Me.btn_Save = New System.Windows.Forms.Button()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.Menu_Scheduler.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = My.Resources.Resources.Habitat_logo
        Me.PictureBox1.Location = New System.Drawing.Point(0, 0)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(124, 38)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 21
        Me.PictureBox1.TabStop = False
        '
        'RichTextBox1
        '
        Me.RichTextBox1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.RichTextBox1.Location = New System.Drawing.Point(54, 3)
        Me.RichTextBox1.Name = "RichTextBox1"
        Me.RichTextBox1.Size = New System.Drawing.Size(346, 23)
        Me.RichTextBox1.TabIndex = 22
        Me.RichTextBox1.Text = "Use the calender below to set the scedule for the Habitat operation."
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.dtp_Time)
        Me.Panel1.Controls.Add(Me.dtp_Date)
        Me.Panel1.Controls.Add(Me.RichTextBox1)
        Me.Panel1.Location = New System.Drawing.Point(0, 67)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(429, 87)
        Me.Panel1.TabIndex = 25
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(103, 26)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(93, 13)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Day to execute"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(241, 27)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(98, 13)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Time to execute"
        '
        'dtp_Time
        '
        Me.dtp_Time.CustomFormat = "HH:mm:ss"
        Me.dtp_Time.Format = System.Windows.Forms.DateTimePickerFormat.Time
        Me.dtp_Time.Location = New System.Drawing.Point(241, 46)
        Me.dtp_Time.MaxDate = New Date(2099, 12, 31, 0, 0, 0, 0)
        Me.dtp_Time.MinDate = New Date(2019, 1, 1, 0, 0, 0, 0)
        Me.dtp_Time.Name = "dtp_Time"
        Me.dtp_Time.ShowUpDown = True
        Me.dtp_Time.Size = New System.Drawing.Size(101, 20)
        Me.dtp_Time.TabIndex = 1
        '
        'dtp_Date
        '
        Me.dtp_Date.CustomFormat = "yyyy-mm-dd"
        Me.dtp_Date.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.dtp_Date.Location = New System.Drawing.Point(103, 46)
        Me.dtp_Date.MaxDate = New Date(2099, 12, 31, 0, 0, 0, 0)
        Me.dtp_Date.MinDate = New Date(2019, 1, 1, 0, 0, 0, 0)
        Me.dtp_Date.Name = "dtp_Date"
        Me.dtp_Date.Size = New System.Drawing.Size(101, 20)
        Me.dtp_Date.TabIndex = 0
        '
        'Menu_Scheduler
        '
        Me.Menu_Scheduler.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuSchedulerItem_AssignPolicy, Me.MenuSchedulerItem_UpgradeNow, Me.MenuSchedulerItem_ScheduleUpgrade, Me.MenuSchedulerItem_LastUpdateLog})
        Me.Menu_Scheduler.Name = "Menu_Scheduler"
        Me.Menu_Scheduler.Size = New System.Drawing.Size(171, 92)
        '
        'MenuSchedulerItem_AssignPolicy
        '
        Me.MenuSchedulerItem_AssignPolicy.Image = My.Resources.Resources.success
        Me.MenuSchedulerItem_AssignPolicy.Name = "MenuSchedulerItem_AssignPolicy"
        Me.MenuSchedulerItem_AssignPolicy.Size = New System.Drawing.Size(170, 22)
        Me.MenuSchedulerItem_AssignPolicy.Text = "Assign Policy"
        '
        'MenuSchedulerItem_UpgradeNow
        '
        Me.MenuSchedulerItem_UpgradeNow.Image = My.Resources.Resources._stop
        Me.MenuSchedulerItem_UpgradeNow.Name = "MenuSchedulerItem_UpgradeNow"
        Me.MenuSchedulerItem_UpgradeNow.Size = New System.Drawing.Size(170, 22)
        Me.MenuSchedulerItem_UpgradeNow.Text = "Upgrade Now"
        '
        'MenuSchedulerItem_ScheduleUpgrade
        '
        Me.MenuSchedulerItem_ScheduleUpgrade.Image = My.Resources.Resources.schedule
        Me.MenuSchedulerItem_ScheduleUpgrade.Name = "MenuSchedulerItem_ScheduleUpgrade"
        Me.MenuSchedulerItem_ScheduleUpgrade.Size = New System.Drawing.Size(170, 22)
        Me.MenuSchedulerItem_ScheduleUpgrade.Text = "Schedule Upgrade"
        '
        'MenuSchedulerItem_LastUpdateLog
        '
        Me.MenuSchedulerItem_LastUpdateLog.Image = My.Resources.Resources.stats
        Me.MenuSchedulerItem_LastUpdateLog.Name = "MenuSchedulerItem_LastUpdateLog"
        Me.MenuSchedulerItem_LastUpdateLog.Size = New System.Drawing.Size(170, 22)
        Me.MenuSchedulerItem_LastUpdateLog.Text = "Last Update Log"
        '
        'Panel2
        '
        Me.Panel2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel2.BackColor = System.Drawing.Color.YellowGreen
        Me.Panel2.Controls.Add(Me.Panel3)
        Me.Panel2.Location = New System.Drawing.Point(-3, 36)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(432, 12)
        Me.Panel2.TabIndex = 43
        '
        'Panel3
        '
        Me.Panel3.Location = New System.Drawing.Point(0, 10)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(10, 519)
        Me.Panel3.TabIndex = 14
        '
        'Label3
        '
        Me.Label3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Arial Narrow", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.YellowGreen
        Me.Label3.Location = New System.Drawing.Point(342, 9)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(72, 20)
        Me.Label3.TabIndex = 62
        Me.Label3.Text = "Scheduler"
        '
        'btn_Cancel
        '
        Me.btn_Cancel.BackColor = System.Drawing.Color.YellowGreen
        Me.btn_Cancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btn_Cancel.FlatAppearance.BorderSize = 0
        Me.btn_Cancel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_Cancel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_Cancel.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.btn_Cancel.Location = New System.Drawing.Point(327, 180)
        Me.btn_Cancel.Name = "btn_Cancel"
        Me.btn_Cancel.Size = New System.Drawing.Size(75, 23)
        Me.btn_Cancel.TabIndex = 79
        Me.btn_Cancel.Text = "Cancel"
        Me.btn_Cancel.UseVisualStyleBackColor = False
        '
        'btn_Save
        '
        Me.btn_Save.BackColor = System.Drawing.Color.YellowGreen
        Me.btn_Save.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btn_Save.FlatAppearance.BorderSize = 0
        Me.btn_Save.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_Save.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_Save.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.btn_Save.Location = New System.Drawing.Point(231, 180)
        Me.btn_Save.Name = "btn_Save"
        Me.btn_Save.Size = New System.Drawing.Size(75, 23)
        Me.btn_Save.TabIndex = 78
        Me.btn_Save.Text = "Save"
        Me.btn_Save.UseVisualStyleBackColor = False
        '
        'SchedulerCalender
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.ClientSize = New System.Drawing.Size(429, 256)
        Me.Controls.Add(Me.btn_Cancel)
        Me.Controls.Add(Me.btn_Save)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.PictureBox1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "SchedulerCalender"
        Me.Text = "Habitat  Schedule Calender"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Menu_Scheduler.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents PictureBox1 As PictureBox
    Friend WithEvents RichTextBox1 As RichTextBox
    Friend WithEvents Panel1 As Panel
    Friend WithEvents Menu_Scheduler As ContextMenuStrip
    Friend WithEvents MenuSchedulerItem_AssignPolicy As ToolStripMenuItem
    Friend WithEvents MenuSchedulerItem_UpgradeNow As ToolStripMenuItem
    Friend WithEvents MenuSchedulerItem_ScheduleUpgrade As ToolStripMenuItem
    Friend WithEvents MenuSchedulerItem_LastUpdateLog As ToolStripMenuItem
    Friend WithEvents dtp_Date As DateTimePicker
    Friend WithEvents Label2 As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents dtp_Time As DateTimePicker
    Friend WithEvents Panel2 As Panel
    Friend WithEvents Panel3 As Panel
    Friend WithEvents Label3 As Label
    Friend WithEvents btn_Cancel As Button
    Friend WithEvents btn_Save As Button
End Class
