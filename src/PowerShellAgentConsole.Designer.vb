<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class PowerShellAgentConsole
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
        Me.dgv_Versions = New System.Windows.Forms.DataGridView()
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.btn_ScanNow = New System.Windows.Forms.Button()
        Me.lbl_Status = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cbox_Command = New System.Windows.Forms.ComboBox()
        Me.btn_Run = New System.Windows.Forms.Button()
        Me.tbox_Output = New System.Windows.Forms.TextBox()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgv_Versions, System.ComponentModel.ISupportInitialize).BeginInit()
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
        'dgv_Versions
        '
        Me.dgv_Versions.AllowUserToAddRows = False
        Me.dgv_Versions.AllowUserToDeleteRows = False
        Me.dgv_Versions.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgv_Versions.BackgroundColor = System.Drawing.SystemColors.ControlLightLight
        Me.dgv_Versions.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.None
        Me.dgv_Versions.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgv_Versions.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column1, Me.Column2, Me.Column3})
        Me.dgv_Versions.Location = New System.Drawing.Point(6, 55)
        Me.dgv_Versions.MultiSelect = False
        Me.dgv_Versions.Name = "dgv_Versions"
        Me.dgv_Versions.ReadOnly = True
        Me.dgv_Versions.RowHeadersVisible = False
        Me.dgv_Versions.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgv_Versions.Size = New System.Drawing.Size(891, 190)
        Me.dgv_Versions.TabIndex = 0
        '
        'Column1
        '
        Me.Column1.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.Column1.HeaderText = "Component"
        Me.Column1.Name = "Column1"
        '
        'Column2
        '
        Me.Column2.HeaderText = "Version"
        Me.Column2.Name = "Column2"
        Me.Column2.Width = 150
        '
        'Column3
        '
        Me.Column3.HeaderText = "Last Scan"
        Me.Column3.Name = "Column3"
        Me.Column3.Width = 150
        '
        'btn_ScanNow
        '
        Me.btn_ScanNow.BackColor = System.Drawing.Color.YellowGreen
        Me.btn_ScanNow.FlatAppearance.BorderSize = 0
        Me.btn_ScanNow.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_ScanNow.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.btn_ScanNow.Location = New System.Drawing.Point(6, 251)
        Me.btn_ScanNow.Name = "btn_ScanNow"
        Me.btn_ScanNow.Size = New System.Drawing.Size(94, 23)
        Me.btn_ScanNow.TabIndex = 1
        Me.btn_ScanNow.Text = "Scan now"
        Me.btn_ScanNow.UseVisualStyleBackColor = False
        '
        'lbl_Status
        '
        Me.lbl_Status.AutoSize = True
        Me.lbl_Status.Location = New System.Drawing.Point(110, 256)
        Me.lbl_Status.Name = "lbl_Status"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.YellowGreen
        Me.Label3.Location = New System.Drawing.Point(3, 288)
        Me.Label3.Name = "Label3"
        Me.Label3.Text = "Run a saved command"
        '
        'cbox_Command
        '
        Me.cbox_Command.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbox_Command.Location = New System.Drawing.Point(6, 310)
        Me.cbox_Command.Name = "cbox_Command"
        Me.cbox_Command.Size = New System.Drawing.Size(300, 21)
        Me.cbox_Command.TabIndex = 2
        '
        'btn_Run
        '
        Me.btn_Run.BackColor = System.Drawing.Color.YellowGreen
        Me.btn_Run.FlatAppearance.BorderSize = 0
        Me.btn_Run.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_Run.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.btn_Run.Location = New System.Drawing.Point(315, 309)
        Me.btn_Run.Name = "btn_Run"
        Me.btn_Run.Size = New System.Drawing.Size(94, 23)
        Me.btn_Run.TabIndex = 3
        Me.btn_Run.Text = "Run"
        Me.btn_Run.UseVisualStyleBackColor = False
        '
        'tbox_Output
        '
        Me.tbox_Output.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tbox_Output.Font = New System.Drawing.Font("Courier New", 9.0!)
        Me.tbox_Output.Location = New System.Drawing.Point(6, 338)
        Me.tbox_Output.Multiline = True
        Me.tbox_Output.Name = "tbox_Output"
        Me.tbox_Output.ReadOnly = True
        Me.tbox_Output.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.tbox_Output.Size = New System.Drawing.Size(891, 176)
        Me.tbox_Output.TabIndex = 4
        Me.tbox_Output.WordWrap = False
        '
        'PowerShellAgentConsole
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.Controls.Add(Me.tbox_Output)
        Me.Controls.Add(Me.btn_Run)
        Me.Controls.Add(Me.cbox_Command)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.lbl_Status)
        Me.Controls.Add(Me.btn_ScanNow)
        Me.Controls.Add(Me.dgv_Versions)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.PictureBox1)
        Me.Name = "PowerShellAgentConsole"
        Me.Size = New System.Drawing.Size(903, 520)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgv_Versions, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label2 As Label
    Friend WithEvents Panel1 As Panel
    Friend WithEvents PictureBox1 As PictureBox
    Friend WithEvents dgv_Versions As DataGridView
    Friend WithEvents Column1 As DataGridViewTextBoxColumn
    Friend WithEvents Column2 As DataGridViewTextBoxColumn
    Friend WithEvents Column3 As DataGridViewTextBoxColumn
    Friend WithEvents btn_ScanNow As Button
    Friend WithEvents lbl_Status As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents cbox_Command As ComboBox
    Friend WithEvents btn_Run As Button
    Friend WithEvents tbox_Output As TextBox
End Class
