<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class PrinterStatus_Client_uc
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
        Me.dgv_Printers = New System.Windows.Forms.DataGridView()
        Me.ComputerName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PrinterName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Status = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.LastUpdate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.btn_ExcludeList = New System.Windows.Forms.Button()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgv_Printers, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.Label2.Text = "Printer Status"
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
        Me.Label1.Text = "Printers of this client's computers; names holding a keyword of the exclude list are hidden."
        '
        'dgv_Printers
        '
        Me.dgv_Printers.AllowUserToAddRows = False
        Me.dgv_Printers.AllowUserToDeleteRows = False
        Me.dgv_Printers.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgv_Printers.BackgroundColor = System.Drawing.SystemColors.ControlLightLight
        Me.dgv_Printers.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.None
        Me.dgv_Printers.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgv_Printers.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ComputerName, Me.PrinterName, Me.Status, Me.LastUpdate})
        Me.dgv_Printers.Location = New System.Drawing.Point(6, 85)
        Me.dgv_Printers.MultiSelect = False
        Me.dgv_Printers.Name = "dgv_Printers"
        Me.dgv_Printers.ReadOnly = True
        Me.dgv_Printers.RowHeadersVisible = False
        Me.dgv_Printers.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgv_Printers.Size = New System.Drawing.Size(851, 400)
        Me.dgv_Printers.TabIndex = 4
        '
        'ComputerName
        '
        Me.ComputerName.HeaderText = "Computer"
        Me.ComputerName.Name = "ComputerName"
        Me.ComputerName.ReadOnly = True
        Me.ComputerName.Width = 180
        '
        'PrinterName
        '
        Me.PrinterName.HeaderText = "Printer"
        Me.PrinterName.Name = "PrinterName"
        Me.PrinterName.ReadOnly = True
        Me.PrinterName.Width = 300
        '
        'Status
        '
        Me.Status.HeaderText = "Status"
        Me.Status.Name = "Status"
        Me.Status.ReadOnly = True
        Me.Status.Width = 200
        '
        'LastUpdate
        '
        Me.LastUpdate.HeaderText = "Last Update"
        Me.LastUpdate.Name = "LastUpdate"
        Me.LastUpdate.ReadOnly = True
        Me.LastUpdate.Width = 150
        '
        'btn_ExcludeList
        '
        Me.btn_ExcludeList.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_ExcludeList.BackColor = System.Drawing.Color.YellowGreen
        Me.btn_ExcludeList.FlatAppearance.BorderSize = 0
        Me.btn_ExcludeList.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_ExcludeList.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.btn_ExcludeList.Location = New System.Drawing.Point(690, 52)
        Me.btn_ExcludeList.Name = "btn_ExcludeList"
        Me.btn_ExcludeList.Size = New System.Drawing.Size(167, 23)
        Me.btn_ExcludeList.TabIndex = 5
        Me.btn_ExcludeList.Text = "Exclude list"
        Me.btn_ExcludeList.UseVisualStyleBackColor = False
        '
        'PrinterStatus_Client_uc
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.Controls.Add(Me.btn_ExcludeList)
        Me.Controls.Add(Me.dgv_Printers)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.PictureBox1)
        Me.Name = "PrinterStatus_Client_uc"
        Me.Size = New System.Drawing.Size(863, 495)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgv_Printers, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents PictureBox1 As PictureBox
    Friend WithEvents Label2 As Label
    Friend WithEvents Panel1 As Panel
    Friend WithEvents Label1 As Label
    Friend WithEvents dgv_Printers As DataGridView
    Friend WithEvents ComputerName As DataGridViewTextBoxColumn
    Friend WithEvents PrinterName As DataGridViewTextBoxColumn
    Friend WithEvents Status As DataGridViewTextBoxColumn
    Friend WithEvents LastUpdate As DataGridViewTextBoxColumn
    Friend WithEvents btn_ExcludeList As Button
End Class
