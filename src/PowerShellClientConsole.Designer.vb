<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class PowerShellClientConsole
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
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.dgv_Versions = New System.Windows.Forms.DataGridView()
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column2 = New System.Windows.Forms.DataGridViewImageColumn()
        Me.Column3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.chk_WorkstationPoSh = New System.Windows.Forms.CheckBox()
        Me.chk_WorkstationDotNet = New System.Windows.Forms.CheckBox()
        Me.chk_ServerPoSh = New System.Windows.Forms.CheckBox()
        Me.chk_ServerDotNet = New System.Windows.Forms.CheckBox()
        Me.btn_SaveConfig = New System.Windows.Forms.Button()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.dgv_Saved = New System.Windows.Forms.DataGridView()
        Me.Column8 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column9 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column10 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cbox_Type = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.tbox_Name = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.tbox_CMD = New System.Windows.Forms.TextBox()
        Me.btn_Add = New System.Windows.Forms.Button()
        Me.SavedMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.SavedItem_Delete = New System.Windows.Forms.ToolStripMenuItem()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        CType(Me.dgv_Versions, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage2.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        CType(Me.dgv_Saved, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.SavedMenu.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label2
        '
        Me.Label2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Arial Narrow", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.YellowGreen
        Me.Label2.Location = New System.Drawing.Point(700, 9)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(180, 20)
        Me.Label2.Text = "PowerShell Management"
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel1.BackColor = System.Drawing.Color.YellowGreen
        Me.Panel1.Location = New System.Drawing.Point(-3, 37)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(909, 12)
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = My.Resources.Resources.Habitat_logo
        Me.PictureBox1.Location = New System.Drawing.Point(0, 0)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(124, 38)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabStop = False
        '
        'TabControl1
        '
        Me.TabControl1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Location = New System.Drawing.Point(6, 55)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(891, 459)
        Me.TabControl1.TabIndex = 0
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.dgv_Versions)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Text = "Versions"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'dgv_Versions
        '
        Me.dgv_Versions.AllowUserToAddRows = False
        Me.dgv_Versions.AllowUserToDeleteRows = False
        Me.dgv_Versions.BackgroundColor = System.Drawing.SystemColors.ControlLightLight
        Me.dgv_Versions.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.None
        Me.dgv_Versions.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgv_Versions.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column1, Me.Column2, Me.Column3, Me.Column4, Me.Column5, Me.Column6, Me.Column7})
        Me.dgv_Versions.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgv_Versions.MultiSelect = False
        Me.dgv_Versions.Name = "dgv_Versions"
        Me.dgv_Versions.ReadOnly = True
        Me.dgv_Versions.RowHeadersVisible = False
        Me.dgv_Versions.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgv_Versions.TabIndex = 0
        '
        'Column1
        '
        Me.Column1.HeaderText = "ComputerID"
        Me.Column1.Name = "Column1"
        Me.Column1.Visible = False
        '
        'Column2
        '
        Me.Column2.HeaderText = "Online"
        Me.Column2.Name = "Column2"
        Me.Column2.Width = 50
        '
        'Column3
        '
        Me.Column3.HeaderText = "Computer"
        Me.Column3.Name = "Column3"
        Me.Column3.Width = 140
        '
        'Column4
        '
        Me.Column4.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.Column4.HeaderText = "Operating System"
        Me.Column4.Name = "Column4"
        '
        'Column5
        '
        Me.Column5.HeaderText = "PowerShell"
        Me.Column5.Name = "Column5"
        Me.Column5.Width = 80
        '
        'Column6
        '
        Me.Column6.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.Column6.HeaderText = ".NET Framework"
        Me.Column6.Name = "Column6"
        '
        'Column7
        '
        Me.Column7.HeaderText = "Last Scan"
        Me.Column7.Name = "Column7"
        Me.Column7.Width = 130
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.chk_WorkstationPoSh)
        Me.TabPage2.Controls.Add(Me.chk_WorkstationDotNet)
        Me.TabPage2.Controls.Add(Me.chk_ServerPoSh)
        Me.TabPage2.Controls.Add(Me.chk_ServerDotNet)
        Me.TabPage2.Controls.Add(Me.btn_SaveConfig)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Text = "Updates"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'chk_WorkstationPoSh
        '
        Me.chk_WorkstationPoSh.AutoSize = True
        Me.chk_WorkstationPoSh.Location = New System.Drawing.Point(16, 20)
        Me.chk_WorkstationPoSh.Name = "chk_WorkstationPoSh"
        Me.chk_WorkstationPoSh.Text = "Upgrade PowerShell on workstations"
        '
        'chk_WorkstationDotNet
        '
        Me.chk_WorkstationDotNet.AutoSize = True
        Me.chk_WorkstationDotNet.Location = New System.Drawing.Point(16, 46)
        Me.chk_WorkstationDotNet.Name = "chk_WorkstationDotNet"
        Me.chk_WorkstationDotNet.Text = "Upgrade .NET Framework on workstations"
        '
        'chk_ServerPoSh
        '
        Me.chk_ServerPoSh.AutoSize = True
        Me.chk_ServerPoSh.Location = New System.Drawing.Point(16, 72)
        Me.chk_ServerPoSh.Name = "chk_ServerPoSh"
        Me.chk_ServerPoSh.Text = "Upgrade PowerShell on servers"
        '
        'chk_ServerDotNet
        '
        Me.chk_ServerDotNet.AutoSize = True
        Me.chk_ServerDotNet.Location = New System.Drawing.Point(16, 98)
        Me.chk_ServerDotNet.Name = "chk_ServerDotNet"
        Me.chk_ServerDotNet.Text = "Upgrade .NET Framework on servers"
        '
        'btn_SaveConfig
        '
        Me.btn_SaveConfig.BackColor = System.Drawing.Color.YellowGreen
        Me.btn_SaveConfig.FlatAppearance.BorderSize = 0
        Me.btn_SaveConfig.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_SaveConfig.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.btn_SaveConfig.Location = New System.Drawing.Point(16, 130)
        Me.btn_SaveConfig.Name = "btn_SaveConfig"
        Me.btn_SaveConfig.Size = New System.Drawing.Size(94, 23)
        Me.btn_SaveConfig.Text = "Save"
        Me.btn_SaveConfig.UseVisualStyleBackColor = False
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.dgv_Saved)
        Me.TabPage3.Controls.Add(Me.GroupBox1)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage3.Text = "Commands and Scripts"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'dgv_Saved
        '
        Me.dgv_Saved.AllowUserToAddRows = False
        Me.dgv_Saved.AllowUserToDeleteRows = False
        Me.dgv_Saved.BackgroundColor = System.Drawing.SystemColors.ControlLightLight
        Me.dgv_Saved.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.None
        Me.dgv_Saved.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgv_Saved.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column8, Me.Column9, Me.Column10})
        Me.dgv_Saved.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgv_Saved.MultiSelect = False
        Me.dgv_Saved.Name = "dgv_Saved"
        Me.dgv_Saved.ReadOnly = True
        Me.dgv_Saved.RowHeadersVisible = False
        Me.dgv_Saved.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgv_Saved.TabIndex = 1
        '
        'Column8
        '
        Me.Column8.HeaderText = "Type"
        Me.Column8.Name = "Column8"
        Me.Column8.Width = 80
        '
        'Column9
        '
        Me.Column9.HeaderText = "Name"
        Me.Column9.Name = "Column9"
        Me.Column9.Width = 180
        '
        'Column10
        '
        Me.Column10.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.Column10.HeaderText = "PowerShell"
        Me.Column10.Name = "Column10"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.cbox_Type)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.tbox_Name)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.tbox_CMD)
        Me.GroupBox1.Controls.Add(Me.btn_Add)
        Me.GroupBox1.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(877, 104)
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Add a command or script (a saved name is replaced)"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(6, 18)
        Me.Label3.Name = "Label3"
        Me.Label3.Text = "Type"
        '
        'cbox_Type
        '
        Me.cbox_Type.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbox_Type.Items.AddRange(New Object() {"Command", "Script"})
        Me.cbox_Type.Location = New System.Drawing.Point(9, 34)
        Me.cbox_Type.Name = "cbox_Type"
        Me.cbox_Type.Size = New System.Drawing.Size(100, 21)
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(122, 18)
        Me.Label4.Name = "Label4"
        Me.Label4.Text = "Name"
        '
        'tbox_Name
        '
        Me.tbox_Name.Location = New System.Drawing.Point(125, 34)
        Me.tbox_Name.Name = "tbox_Name"
        Me.tbox_Name.Size = New System.Drawing.Size(200, 20)
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(337, 18)
        Me.Label5.Name = "Label5"
        Me.Label5.Text = "PowerShell"
        '
        'tbox_CMD
        '
        Me.tbox_CMD.AcceptsReturn = True
        Me.tbox_CMD.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tbox_CMD.Location = New System.Drawing.Point(340, 34)
        Me.tbox_CMD.Multiline = True
        Me.tbox_CMD.Name = "tbox_CMD"
        Me.tbox_CMD.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.tbox_CMD.Size = New System.Drawing.Size(420, 62)
        '
        'btn_Add
        '
        Me.btn_Add.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_Add.BackColor = System.Drawing.Color.YellowGreen
        Me.btn_Add.FlatAppearance.BorderSize = 0
        Me.btn_Add.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_Add.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.btn_Add.Image = My.Resources.Resources.add
        Me.btn_Add.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_Add.Location = New System.Drawing.Point(772, 73)
        Me.btn_Add.Name = "btn_Add"
        Me.btn_Add.Size = New System.Drawing.Size(94, 23)
        Me.btn_Add.Text = "Add"
        Me.btn_Add.UseVisualStyleBackColor = False
        '
        'SavedMenu
        '
        Me.SavedMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SavedItem_Delete})
        Me.SavedMenu.Name = "SavedMenu"
        '
        'SavedItem_Delete
        '
        Me.SavedItem_Delete.Image = My.Resources.Resources.delete
        Me.SavedItem_Delete.Name = "SavedItem_Delete"
        Me.SavedItem_Delete.Text = "Delete"
        '
        'PowerShellClientConsole
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.PictureBox1)
        Me.Name = "PowerShellClientConsole"
        Me.Size = New System.Drawing.Size(903, 520)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        CType(Me.dgv_Versions, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.TabPage3.ResumeLayout(False)
        CType(Me.dgv_Saved, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.SavedMenu.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label2 As Label
    Friend WithEvents Panel1 As Panel
    Friend WithEvents PictureBox1 As PictureBox
    Friend WithEvents TabControl1 As TabControl
    Friend WithEvents TabPage1 As TabPage
    Friend WithEvents dgv_Versions As DataGridView
    Friend WithEvents Column1 As DataGridViewTextBoxColumn
    Friend WithEvents Column2 As DataGridViewImageColumn
    Friend WithEvents Column3 As DataGridViewTextBoxColumn
    Friend WithEvents Column4 As DataGridViewTextBoxColumn
    Friend WithEvents Column5 As DataGridViewTextBoxColumn
    Friend WithEvents Column6 As DataGridViewTextBoxColumn
    Friend WithEvents Column7 As DataGridViewTextBoxColumn
    Friend WithEvents TabPage2 As TabPage
    Friend WithEvents chk_WorkstationPoSh As CheckBox
    Friend WithEvents chk_WorkstationDotNet As CheckBox
    Friend WithEvents chk_ServerPoSh As CheckBox
    Friend WithEvents chk_ServerDotNet As CheckBox
    Friend WithEvents btn_SaveConfig As Button
    Friend WithEvents TabPage3 As TabPage
    Friend WithEvents dgv_Saved As DataGridView
    Friend WithEvents Column8 As DataGridViewTextBoxColumn
    Friend WithEvents Column9 As DataGridViewTextBoxColumn
    Friend WithEvents Column10 As DataGridViewTextBoxColumn
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents Label3 As Label
    Friend WithEvents cbox_Type As ComboBox
    Friend WithEvents Label4 As Label
    Friend WithEvents tbox_Name As TextBox
    Friend WithEvents Label5 As Label
    Friend WithEvents tbox_CMD As TextBox
    Friend WithEvents btn_Add As Button
    Friend WithEvents SavedMenu As ContextMenuStrip
    Friend WithEvents SavedItem_Delete As ToolStripMenuItem
End Class
