<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class LTScriptManagerConsole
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(LTScriptManagerConsole))
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.dgv_LTScripts = New System.Windows.Forms.DataGridView()
        Me.ScriptID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FolderID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Locked = New System.Windows.Forms.DataGridViewImageColumn()
        Me.Script = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ScriptNotes = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.LastRun = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.MenuStrip = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.StripMenu_UnlockScript = New System.Windows.Forms.ToolStripMenuItem()
        Me.StripMenu_LockScript = New System.Windows.Forms.ToolStripMenuItem()
        Me.StripMenu_DeleteScript = New System.Windows.Forms.ToolStripMenuItem()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Panel2.SuspendLayout()
        CType(Me.dgv_LTScripts, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MenuStrip.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel2
        '
        Me.Panel2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel2.Controls.Add(Me.dgv_LTScripts)
        Me.Panel2.Location = New System.Drawing.Point(-3, 57)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(935, 471)
        Me.Panel2.TabIndex = 8
        '
        'dgv_LTScripts
        '
        Me.dgv_LTScripts.AllowUserToAddRows = False
        Me.dgv_LTScripts.AllowUserToDeleteRows = False
        Me.dgv_LTScripts.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgv_LTScripts.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.DisplayedCellsExceptHeader
        Me.dgv_LTScripts.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.DisplayedCellsExceptHeaders
        Me.dgv_LTScripts.BackgroundColor = System.Drawing.SystemColors.ControlLightLight
        Me.dgv_LTScripts.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.None
        Me.dgv_LTScripts.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgv_LTScripts.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ScriptID, Me.FolderID, Me.Locked, Me.Script, Me.ScriptNotes, Me.LastRun})
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        DataGridViewCellStyle1.Padding = New System.Windows.Forms.Padding(0, 1, 0, 1)
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgv_LTScripts.DefaultCellStyle = DataGridViewCellStyle1
        Me.dgv_LTScripts.GridColor = System.Drawing.Color.YellowGreen
        Me.dgv_LTScripts.Location = New System.Drawing.Point(15, 18)
        Me.dgv_LTScripts.MultiSelect = False
        Me.dgv_LTScripts.Name = "dgv_LTScripts"
        Me.dgv_LTScripts.ReadOnly = True
        Me.dgv_LTScripts.RowHeadersVisible = False
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgv_LTScripts.RowsDefaultCellStyle = DataGridViewCellStyle2
        Me.dgv_LTScripts.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgv_LTScripts.Size = New System.Drawing.Size(899, 423)
        Me.dgv_LTScripts.TabIndex = 12
        '
        'ScriptID
        '
        Me.ScriptID.HeaderText = "ScriptID"
        Me.ScriptID.Name = "ScriptID"
        Me.ScriptID.ReadOnly = True
        Me.ScriptID.Visible = False
        Me.ScriptID.Width = 5
        '
        'FolderID
        '
        Me.FolderID.HeaderText = "FolderID"
        Me.FolderID.Name = "FolderID"
        Me.FolderID.ReadOnly = True
        Me.FolderID.Visible = False
        Me.FolderID.Width = 5
        '
        'Locked
        '
        Me.Locked.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.Locked.HeaderText = ""
        Me.Locked.Image = My.Resources.Resources.bullet_green
        Me.Locked.Name = "Locked"
        Me.Locked.ReadOnly = True
        Me.Locked.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Locked.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.Locked.Width = 30
        '
        'Script
        '
        Me.Script.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle3.Format = "G"
        DataGridViewCellStyle3.NullValue = Nothing
        Me.Script.DefaultCellStyle = DataGridViewCellStyle3
        Me.Script.HeaderText = "Script"
        Me.Script.Name = "Script"
        Me.Script.ReadOnly = True
        Me.Script.Width = 180
        '
        'ScriptNotes
        '
        Me.ScriptNotes.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.ScriptNotes.HeaderText = "ScriptNotes"
        Me.ScriptNotes.Name = "ScriptNotes"
        Me.ScriptNotes.ReadOnly = True
        '
        'LastRun
        '
        Me.LastRun.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.LastRun.HeaderText = "LastRun"
        Me.LastRun.Name = "LastRun"
        Me.LastRun.ReadOnly = True
        Me.LastRun.Width = 130
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = My.Resources.Resources.Habitat_logo
        Me.PictureBox1.Location = New System.Drawing.Point(2, 0)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(124, 38)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 7
        Me.PictureBox1.TabStop = False
        '
        'MenuStrip
        '
        Me.MenuStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.StripMenu_UnlockScript, Me.StripMenu_LockScript, Me.StripMenu_DeleteScript})
        Me.MenuStrip.Name = "MenuStrip"
        Me.MenuStrip.Size = New System.Drawing.Size(145, 70)
        '
        'StripMenu_UnlockScript
        '
        Me.StripMenu_UnlockScript.Name = "StripMenu_UnlockScript"
        Me.StripMenu_UnlockScript.Size = New System.Drawing.Size(144, 22)
        Me.StripMenu_UnlockScript.Text = "Unlock Script"
        '
        'StripMenu_LockScript
        '
        Me.StripMenu_LockScript.Name = "StripMenu_LockScript"
        Me.StripMenu_LockScript.Size = New System.Drawing.Size(144, 22)
        Me.StripMenu_LockScript.Text = "Lock Script"
        '
        'StripMenu_DeleteScript
        '
        Me.StripMenu_DeleteScript.Name = "StripMenu_DeleteScript"
        Me.StripMenu_DeleteScript.Size = New System.Drawing.Size(144, 22)
        Me.StripMenu_DeleteScript.Text = "Delete Script"
        '
        'Label2
        '
        Me.Label2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Arial Narrow", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.YellowGreen
        Me.Label2.Location = New System.Drawing.Point(717, 9)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(204, 20)
        Me.Label2.TabIndex = 61
        Me.Label2.Text = "LT Script Management Console"
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel1.BackColor = System.Drawing.Color.YellowGreen
        Me.Panel1.Controls.Add(Me.Panel3)
        Me.Panel1.Location = New System.Drawing.Point(-4, 38)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(941, 13)
        Me.Panel1.TabIndex = 78
        '
        'Panel3
        '
        Me.Panel3.Location = New System.Drawing.Point(0, 10)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(10, 519)
        Me.Panel3.TabIndex = 14
        '
        'LTScriptManagerConsole
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.ClientSize = New System.Drawing.Size(933, 540)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.PictureBox1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "LTScriptManagerConsole"
        Me.Text = "LTScript Management Console"
        Me.Panel2.ResumeLayout(False)
        CType(Me.dgv_LTScripts, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MenuStrip.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Panel2 As Panel
    Friend WithEvents dgv_LTScripts As DataGridView
    Friend WithEvents ScriptID As DataGridViewTextBoxColumn
    Friend WithEvents FolderID As DataGridViewTextBoxColumn
    Friend WithEvents Locked As DataGridViewImageColumn
    Friend WithEvents Script As DataGridViewTextBoxColumn
    Friend WithEvents ScriptNotes As DataGridViewTextBoxColumn
    Friend WithEvents LastRun As DataGridViewTextBoxColumn
    Friend WithEvents PictureBox1 As PictureBox
    Friend WithEvents MenuStrip As ContextMenuStrip
    Friend WithEvents StripMenu_UnlockScript As ToolStripMenuItem
    Friend WithEvents StripMenu_LockScript As ToolStripMenuItem
    Friend WithEvents StripMenu_DeleteScript As ToolStripMenuItem
    Friend WithEvents Label2 As Label
    Friend WithEvents Panel1 As Panel
    Friend WithEvents Panel3 As Panel
End Class
