<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class MapDriveClientView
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
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.dgv_Computers = New System.Windows.Forms.DataGridView()
        Me.ComputerID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ComputerName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.OS = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.LastContact = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.btn_MapDrive = New System.Windows.Forms.Button()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgv_Computers, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = My.Resources.Resources.Habitat_logo
        Me.PictureBox1.Location = New System.Drawing.Point(0, 0)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(124, 38)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 0
        Me.PictureBox1.TabStop = False
        '
        'Label2
        '
        Me.Label2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Arial Narrow", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.YellowGreen
        Me.Label2.Location = New System.Drawing.Point(690, 9)
        Me.Label2.Name = "Label2"
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Map Drives"
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel1.BackColor = System.Drawing.Color.YellowGreen
        Me.Panel1.Location = New System.Drawing.Point(-3, 37)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(866, 12)
        Me.Panel1.TabIndex = 2
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(6, 57)
        Me.Label1.Name = "Label1"
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "Select a computer and map a network drive on it."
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
        Me.dgv_Computers.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ComputerID, Me.ComputerName, Me.OS, Me.LastContact})
        Me.dgv_Computers.Location = New System.Drawing.Point(6, 85)
        Me.dgv_Computers.MultiSelect = False
        Me.dgv_Computers.Name = "dgv_Computers"
        Me.dgv_Computers.ReadOnly = True
        Me.dgv_Computers.RowHeadersVisible = False
        Me.dgv_Computers.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgv_Computers.Size = New System.Drawing.Size(851, 400)
        Me.dgv_Computers.TabIndex = 4
        '
        'ComputerID
        '
        Me.ComputerID.HeaderText = "ID"
        Me.ComputerID.Name = "ComputerID"
        Me.ComputerID.ReadOnly = True
        Me.ComputerID.Width = 60
        '
        'ComputerName
        '
        Me.ComputerName.HeaderText = "Computer"
        Me.ComputerName.Name = "ComputerName"
        Me.ComputerName.ReadOnly = True
        Me.ComputerName.Width = 200
        '
        'OS
        '
        Me.OS.HeaderText = "Operating System"
        Me.OS.Name = "OS"
        Me.OS.ReadOnly = True
        Me.OS.Width = 330
        '
        'LastContact
        '
        Me.LastContact.HeaderText = "Last Contact"
        Me.LastContact.Name = "LastContact"
        Me.LastContact.ReadOnly = True
        Me.LastContact.Width = 150
        '
        'btn_MapDrive
        '
        Me.btn_MapDrive.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_MapDrive.BackColor = System.Drawing.Color.YellowGreen
        Me.btn_MapDrive.FlatAppearance.BorderSize = 0
        Me.btn_MapDrive.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_MapDrive.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.btn_MapDrive.Location = New System.Drawing.Point(690, 52)
        Me.btn_MapDrive.Name = "btn_MapDrive"
        Me.btn_MapDrive.Size = New System.Drawing.Size(167, 23)
        Me.btn_MapDrive.TabIndex = 5
        Me.btn_MapDrive.Text = "Map a drive"
        Me.btn_MapDrive.UseVisualStyleBackColor = False
        '
        'MapDriveClientView
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.Controls.Add(Me.btn_MapDrive)
        Me.Controls.Add(Me.dgv_Computers)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.PictureBox1)
        Me.Name = "MapDriveClientView"
        Me.Size = New System.Drawing.Size(863, 495)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgv_Computers, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents PictureBox1 As PictureBox
    Friend WithEvents Label2 As Label
    Friend WithEvents Panel1 As Panel
    Friend WithEvents Label1 As Label
    Friend WithEvents dgv_Computers As DataGridView
    Friend WithEvents ComputerID As DataGridViewTextBoxColumn
    Friend WithEvents ComputerName As DataGridViewTextBoxColumn
    Friend WithEvents OS As DataGridViewTextBoxColumn
    Friend WithEvents LastContact As DataGridViewTextBoxColumn
    Friend WithEvents btn_MapDrive As Button
End Class
