<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class AppManageClientConsole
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
        Me.Label3 = New System.Windows.Forms.Label()
        Me.dgv_Computers = New System.Windows.Forms.DataGridView()
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column2 = New System.Windows.Forms.DataGridViewImageColumn()
        Me.Column3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.dgv_Apps = New System.Windows.Forms.DataGridView()
        Me.Column5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column8 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column9 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column10 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.Column11 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ComputerMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ComputerItem_Install = New System.Windows.Forms.ToolStripMenuItem()
        Me.AppMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.AppItem_Log = New System.Windows.Forms.ToolStripMenuItem()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgv_Computers, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgv_Apps, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ComputerMenu.SuspendLayout()
        Me.AppMenu.SuspendLayout()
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
        Me.Label2.Text = "Applications Manager"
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
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.YellowGreen
        Me.Label3.Location = New System.Drawing.Point(3, 55)
        Me.Label3.Name = "Label3"
        Me.Label3.Text = "Client Systems"
        '
        'dgv_Computers
        '
        Me.dgv_Computers.AllowUserToAddRows = False
        Me.dgv_Computers.AllowUserToDeleteRows = False
        Me.dgv_Computers.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.dgv_Computers.BackgroundColor = System.Drawing.SystemColors.ControlLightLight
        Me.dgv_Computers.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.None
        Me.dgv_Computers.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgv_Computers.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column1, Me.Column2, Me.Column3, Me.Column4})
        Me.dgv_Computers.Location = New System.Drawing.Point(6, 75)
        Me.dgv_Computers.MultiSelect = False
        Me.dgv_Computers.Name = "dgv_Computers"
        Me.dgv_Computers.ReadOnly = True
        Me.dgv_Computers.RowHeadersVisible = False
        Me.dgv_Computers.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgv_Computers.Size = New System.Drawing.Size(300, 439)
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
        Me.Column3.Width = 120
        '
        'Column4
        '
        Me.Column4.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.Column4.HeaderText = "Operating System"
        Me.Column4.Name = "Column4"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.YellowGreen
        Me.Label4.Location = New System.Drawing.Point(312, 55)
        Me.Label4.Name = "Label4"
        Me.Label4.Text = "Managed Applications"
        '
        'dgv_Apps
        '
        Me.dgv_Apps.AllowUserToAddRows = False
        Me.dgv_Apps.AllowUserToDeleteRows = False
        Me.dgv_Apps.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgv_Apps.BackgroundColor = System.Drawing.SystemColors.ControlLightLight
        Me.dgv_Apps.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.None
        Me.dgv_Apps.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgv_Apps.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column5, Me.Column6, Me.Column7, Me.Column8, Me.Column9, Me.Column10, Me.Column11})
        Me.dgv_Apps.Location = New System.Drawing.Point(315, 75)
        Me.dgv_Apps.MultiSelect = False
        Me.dgv_Apps.Name = "dgv_Apps"
        Me.dgv_Apps.ReadOnly = True
        Me.dgv_Apps.RowHeadersVisible = False
        Me.dgv_Apps.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgv_Apps.Size = New System.Drawing.Size(582, 439)
        '
        'Column5
        '
        Me.Column5.HeaderText = "ComputerID"
        Me.Column5.Name = "Column5"
        Me.Column5.Visible = False
        '
        'Column6
        '
        Me.Column6.HeaderText = "Computer"
        Me.Column6.Name = "Column6"
        Me.Column6.Width = 110
        '
        'Column7
        '
        Me.Column7.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.Column7.HeaderText = "Application"
        Me.Column7.Name = "Column7"
        '
        'Column8
        '
        Me.Column8.HeaderText = "Version"
        Me.Column8.Name = "Column8"
        Me.Column8.Width = 80
        '
        'Column9
        '
        Me.Column9.HeaderText = "Status"
        Me.Column9.Name = "Column9"
        Me.Column9.Width = 90
        '
        'Column10
        '
        Me.Column10.HeaderText = "Enabled"
        Me.Column10.Name = "Column10"
        Me.Column10.Width = 55
        '
        'Column11
        '
        Me.Column11.HeaderText = "Last Update"
        Me.Column11.Name = "Column11"
        Me.Column11.Width = 120
        '
        'ComputerMenu
        '
        Me.ComputerMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ComputerItem_Install})
        Me.ComputerMenu.Name = "ComputerMenu"
        '
        'ComputerItem_Install
        '
        Me.ComputerItem_Install.Image = My.Resources.Resources.add
        Me.ComputerItem_Install.Name = "ComputerItem_Install"
        Me.ComputerItem_Install.Text = "Install package"
        '
        'AppMenu
        '
        Me.AppMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AppItem_Log})
        Me.AppMenu.Name = "AppMenu"
        '
        'AppItem_Log
        '
        Me.AppItem_Log.Image = My.Resources.Resources.help
        Me.AppItem_Log.Name = "AppItem_Log"
        Me.AppItem_Log.Text = "Update log"
        '
        'AppManageClientConsole
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.Controls.Add(Me.dgv_Apps)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.dgv_Computers)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.PictureBox1)
        Me.Name = "AppManageClientConsole"
        Me.Size = New System.Drawing.Size(903, 520)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgv_Computers, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgv_Apps, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ComputerMenu.ResumeLayout(False)
        Me.AppMenu.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label2 As Label
    Friend WithEvents Panel1 As Panel
    Friend WithEvents PictureBox1 As PictureBox
    Friend WithEvents Label3 As Label
    Friend WithEvents dgv_Computers As DataGridView
    Friend WithEvents Column1 As DataGridViewTextBoxColumn
    Friend WithEvents Column2 As DataGridViewImageColumn
    Friend WithEvents Column3 As DataGridViewTextBoxColumn
    Friend WithEvents Column4 As DataGridViewTextBoxColumn
    Friend WithEvents Label4 As Label
    Friend WithEvents dgv_Apps As DataGridView
    Friend WithEvents Column5 As DataGridViewTextBoxColumn
    Friend WithEvents Column6 As DataGridViewTextBoxColumn
    Friend WithEvents Column7 As DataGridViewTextBoxColumn
    Friend WithEvents Column8 As DataGridViewTextBoxColumn
    Friend WithEvents Column9 As DataGridViewTextBoxColumn
    Friend WithEvents Column10 As DataGridViewCheckBoxColumn
    Friend WithEvents Column11 As DataGridViewTextBoxColumn
    Friend WithEvents ComputerMenu As ContextMenuStrip
    Friend WithEvents ComputerItem_Install As ToolStripMenuItem
    Friend WithEvents AppMenu As ContextMenuStrip
    Friend WithEvents AppItem_Log As ToolStripMenuItem
End Class
