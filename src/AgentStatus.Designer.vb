<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AgentStatus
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(AgentStatus))
        Dim ChartArea4 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Legend4 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim ChartArea5 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Legend5 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim ChartArea6 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Legend6 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.cbox_RetentionPeriod = New System.Windows.Forms.ComboBox()
        Me.cbox_AgentDataCollection = New System.Windows.Forms.CheckBox()
        Me.Panel_Main = New System.Windows.Forms.Panel()
        Me.Panel_NoData = New System.Windows.Forms.Panel()
        Me.tbox_NoDataMessage = New System.Windows.Forms.RichTextBox()
        Me.Panel_DayOfWeek = New System.Windows.Forms.Panel()
        Me.Chart_DayOfWeek = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.Panel_HourPerDay = New System.Windows.Forms.Panel()
        Me.Chart_HourOfDay = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.Panel_HistoryTimeline = New System.Windows.Forms.Panel()
        Me.Chart_HistoryTimeline = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.cbox_ViewGraphs = New System.Windows.Forms.ComboBox()
        Me.Panel1.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel_Main.SuspendLayout()
        Me.Panel_NoData.SuspendLayout()
        Me.Panel_DayOfWeek.SuspendLayout()
        CType(Me.Chart_DayOfWeek, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel_HourPerDay.SuspendLayout()
        CType(Me.Chart_HourOfDay, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel_HistoryTimeline.SuspendLayout()
        CType(Me.Chart_HistoryTimeline, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel1.BackColor = System.Drawing.Color.YellowGreen
        Me.Panel1.Controls.Add(Me.Panel2)
        Me.Panel1.Location = New System.Drawing.Point(-2, 32)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1092, 14)
        Me.Panel1.TabIndex = 64
        '
        'Panel2
        '
        Me.Panel2.Location = New System.Drawing.Point(0, 12)
        Me.Panel2.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(13, 599)
        Me.Panel2.TabIndex = 14
        '
        'Label2
        '
        Me.Label2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Arial Narrow", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.YellowGreen
        Me.Label2.Location = New System.Drawing.Point(924, 5)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(136, 20)
        Me.Label2.TabIndex = 63
        Me.Label2.Text = "Agent Status History"
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = My.Resources.Resources.Habitat_logo
        Me.PictureBox1.Location = New System.Drawing.Point(1, -2)
        Me.PictureBox1.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(124, 38)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 62
        Me.PictureBox1.TabStop = False
        '
        'Label8
        '
        Me.Label8.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Arial Rounded MT Bold", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.YellowGreen
        Me.Label8.Location = New System.Drawing.Point(745, 63)
        Me.Label8.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(158, 15)
        Me.Label8.TabIndex = 66
        Me.Label8.Text = "Global Retention Policy"
        '
        'Label10
        '
        Me.Label10.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Arial Rounded MT Bold", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.YellowGreen
        Me.Label10.Location = New System.Drawing.Point(1018, 63)
        Me.Label10.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(49, 15)
        Me.Label10.TabIndex = 67
        Me.Label10.Text = "Day(s)"
        '
        'cbox_RetentionPeriod
        '
        Me.cbox_RetentionPeriod.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cbox_RetentionPeriod.FormattingEnabled = True
        Me.cbox_RetentionPeriod.Items.AddRange(New Object() {"None", "1", "7", "15", "30", "45", "60", "90", "120", "180"})
        Me.cbox_RetentionPeriod.Location = New System.Drawing.Point(911, 59)
        Me.cbox_RetentionPeriod.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.cbox_RetentionPeriod.Name = "cbox_RetentionPeriod"
        Me.cbox_RetentionPeriod.Size = New System.Drawing.Size(99, 23)
        Me.cbox_RetentionPeriod.TabIndex = 65
        '
        'cbox_AgentDataCollection
        '
        Me.cbox_AgentDataCollection.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cbox_AgentDataCollection.AutoSize = True
        Me.cbox_AgentDataCollection.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbox_AgentDataCollection.ForeColor = System.Drawing.Color.YellowGreen
        Me.cbox_AgentDataCollection.Location = New System.Drawing.Point(486, 62)
        Me.cbox_AgentDataCollection.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.cbox_AgentDataCollection.Name = "cbox_AgentDataCollection"
        Me.cbox_AgentDataCollection.Size = New System.Drawing.Size(230, 20)
        Me.cbox_AgentDataCollection.TabIndex = 68
        Me.cbox_AgentDataCollection.Text = "Enable Agent Data Collection"
        Me.cbox_AgentDataCollection.UseVisualStyleBackColor = True
        '
        'Panel_Main
        '
        Me.Panel_Main.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel_Main.Controls.Add(Me.Panel_NoData)
        Me.Panel_Main.Controls.Add(Me.Panel_DayOfWeek)
        Me.Panel_Main.Controls.Add(Me.Panel_HourPerDay)
        Me.Panel_Main.Controls.Add(Me.Panel_HistoryTimeline)
        Me.Panel_Main.Location = New System.Drawing.Point(4, 107)
        Me.Panel_Main.Name = "Panel_Main"
        Me.Panel_Main.Size = New System.Drawing.Size(1080, 491)
        Me.Panel_Main.TabIndex = 70
        '
        'Panel_NoData
        '
        Me.Panel_NoData.Controls.Add(Me.tbox_NoDataMessage)
        Me.Panel_NoData.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel_NoData.Location = New System.Drawing.Point(0, 0)
        Me.Panel_NoData.Name = "Panel_NoData"
        Me.Panel_NoData.Size = New System.Drawing.Size(1080, 491)
        Me.Panel_NoData.TabIndex = 3
        '
        'tbox_NoDataMessage
        '
        Me.tbox_NoDataMessage.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tbox_NoDataMessage.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.tbox_NoDataMessage.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbox_NoDataMessage.Location = New System.Drawing.Point(3, 27)
        Me.tbox_NoDataMessage.Name = "tbox_NoDataMessage"
        Me.tbox_NoDataMessage.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.Horizontal
        Me.tbox_NoDataMessage.Size = New System.Drawing.Size(1074, 449)
        Me.tbox_NoDataMessage.TabIndex = 0
        Me.tbox_NoDataMessage.Text = resources.GetString("tbox_NoDataMessage.Text")
        '
        'Panel_DayOfWeek
        '
        Me.Panel_DayOfWeek.Controls.Add(Me.Chart_DayOfWeek)
        Me.Panel_DayOfWeek.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel_DayOfWeek.Location = New System.Drawing.Point(0, 0)
        Me.Panel_DayOfWeek.Name = "Panel_DayOfWeek"
        Me.Panel_DayOfWeek.Size = New System.Drawing.Size(1080, 491)
        Me.Panel_DayOfWeek.TabIndex = 2
        '
        'Chart_DayOfWeek
        '
        ChartArea4.Name = "ChartArea_DayOfWeek"
        Me.Chart_DayOfWeek.ChartAreas.Add(ChartArea4)
        Me.Chart_DayOfWeek.Dock = System.Windows.Forms.DockStyle.Fill
        Legend4.Name = "Legend_DayOfWeek"
        Me.Chart_DayOfWeek.Legends.Add(Legend4)
        Me.Chart_DayOfWeek.Location = New System.Drawing.Point(0, 0)
        Me.Chart_DayOfWeek.Name = "Chart_DayOfWeek"
        Me.Chart_DayOfWeek.Palette = System.Windows.Forms.DataVisualization.Charting.ChartColorPalette.SeaGreen
        Me.Chart_DayOfWeek.Size = New System.Drawing.Size(1080, 491)
        Me.Chart_DayOfWeek.TabIndex = 0
        Me.Chart_DayOfWeek.Text = "Day of Week"
        '
        'Panel_HourPerDay
        '
        Me.Panel_HourPerDay.Controls.Add(Me.Chart_HourOfDay)
        Me.Panel_HourPerDay.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel_HourPerDay.Location = New System.Drawing.Point(0, 0)
        Me.Panel_HourPerDay.Name = "Panel_HourPerDay"
        Me.Panel_HourPerDay.Size = New System.Drawing.Size(1080, 491)
        Me.Panel_HourPerDay.TabIndex = 1
        '
        'Chart_HourOfDay
        '
        ChartArea5.Name = "ChartArea_HourOfDay"
        Me.Chart_HourOfDay.ChartAreas.Add(ChartArea5)
        Me.Chart_HourOfDay.Dock = System.Windows.Forms.DockStyle.Fill
        Legend5.Name = "Legend_HoursOfDay"
        Me.Chart_HourOfDay.Legends.Add(Legend5)
        Me.Chart_HourOfDay.Location = New System.Drawing.Point(0, 0)
        Me.Chart_HourOfDay.Name = "Chart_HourOfDay"
        Me.Chart_HourOfDay.Palette = System.Windows.Forms.DataVisualization.Charting.ChartColorPalette.SeaGreen
        Me.Chart_HourOfDay.Size = New System.Drawing.Size(1080, 491)
        Me.Chart_HourOfDay.TabIndex = 0
        Me.Chart_HourOfDay.Text = "Hour of the day"
        '
        'Panel_HistoryTimeline
        '
        Me.Panel_HistoryTimeline.Controls.Add(Me.Chart_HistoryTimeline)
        Me.Panel_HistoryTimeline.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel_HistoryTimeline.Location = New System.Drawing.Point(0, 0)
        Me.Panel_HistoryTimeline.Name = "Panel_HistoryTimeline"
        Me.Panel_HistoryTimeline.Size = New System.Drawing.Size(1080, 491)
        Me.Panel_HistoryTimeline.TabIndex = 0
        '
        'Chart_HistoryTimeline
        '
        ChartArea6.Name = "ChartArea_HistoryTimeline"
        Me.Chart_HistoryTimeline.ChartAreas.Add(ChartArea6)
        Me.Chart_HistoryTimeline.Dock = System.Windows.Forms.DockStyle.Fill
        Legend6.Name = "Legend_HistoryTimeline"
        Me.Chart_HistoryTimeline.Legends.Add(Legend6)
        Me.Chart_HistoryTimeline.Location = New System.Drawing.Point(0, 0)
        Me.Chart_HistoryTimeline.Name = "Chart_HistoryTimeline"
        Me.Chart_HistoryTimeline.Palette = System.Windows.Forms.DataVisualization.Charting.ChartColorPalette.SeaGreen
        Me.Chart_HistoryTimeline.Size = New System.Drawing.Size(1080, 491)
        Me.Chart_HistoryTimeline.TabIndex = 0
        Me.Chart_HistoryTimeline.Text = "History Timeline"
        '
        'cbox_ViewGraphs
        '
        Me.cbox_ViewGraphs.FormattingEnabled = True
        Me.cbox_ViewGraphs.Items.AddRange(New Object() {"History Timeline", "Hours of the day", "Day of the week"})
        Me.cbox_ViewGraphs.Location = New System.Drawing.Point(12, 61)
        Me.cbox_ViewGraphs.Name = "cbox_ViewGraphs"
        Me.cbox_ViewGraphs.Size = New System.Drawing.Size(171, 23)
        Me.cbox_ViewGraphs.TabIndex = 71
        '
        'AgentStatus
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.ClientSize = New System.Drawing.Size(1087, 600)
        Me.Controls.Add(Me.cbox_ViewGraphs)
        Me.Controls.Add(Me.Panel_Main)
        Me.Controls.Add(Me.cbox_AgentDataCollection)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.cbox_RetentionPeriod)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.PictureBox1)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.Name = "AgentStatus"
        Me.Text = "Agent Status"
        Me.Panel1.ResumeLayout(False)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel_Main.ResumeLayout(False)
        Me.Panel_NoData.ResumeLayout(False)
        Me.Panel_DayOfWeek.ResumeLayout(False)
        CType(Me.Chart_DayOfWeek, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel_HourPerDay.ResumeLayout(False)
        CType(Me.Chart_HourOfDay, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel_HistoryTimeline.ResumeLayout(False)
        CType(Me.Chart_HistoryTimeline, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents cbox_RetentionPeriod As System.Windows.Forms.ComboBox
    Friend WithEvents cbox_AgentDataCollection As System.Windows.Forms.CheckBox
    Friend WithEvents Panel_Main As System.Windows.Forms.Panel
    Friend WithEvents Panel_HistoryTimeline As System.Windows.Forms.Panel
    Friend WithEvents Chart_HistoryTimeline As System.Windows.Forms.DataVisualization.Charting.Chart
    Friend WithEvents cbox_ViewGraphs As System.Windows.Forms.ComboBox
    Friend WithEvents Panel_HourPerDay As System.Windows.Forms.Panel
    Friend WithEvents Chart_HourOfDay As System.Windows.Forms.DataVisualization.Charting.Chart
    Friend WithEvents Panel_DayOfWeek As System.Windows.Forms.Panel
    Friend WithEvents Chart_DayOfWeek As System.Windows.Forms.DataVisualization.Charting.Chart
    Friend WithEvents Panel_NoData As System.Windows.Forms.Panel
    Friend WithEvents tbox_NoDataMessage As System.Windows.Forms.RichTextBox
End Class
