<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class GhostFilesClientView
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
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
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.lbl_Expired = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.RichTextBox1 = New System.Windows.Forms.RichTextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lbox_Workstations = New System.Windows.Forms.ListBox()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.btn_SaveHostFile = New System.Windows.Forms.Button()
        Me.tbox_HostFile = New System.Windows.Forms.TextBox()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.btn_LMHostFile = New System.Windows.Forms.Button()
        Me.tbox_LMHostFile = New System.Windows.Forms.TextBox()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.btnNetworksFile = New System.Windows.Forms.Button()
        Me.tbox_NetworksFile = New System.Windows.Forms.TextBox()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.btn_ProtocolFile = New System.Windows.Forms.Button()
        Me.tbox_ProtocolFile = New System.Windows.Forms.TextBox()
        Me.TabPage5 = New System.Windows.Forms.TabPage()
        Me.btn_ServicesFile = New System.Windows.Forms.Button()
        Me.tbox_ServicesFile = New System.Windows.Forms.TextBox()
        Me.btn_FetchFiles = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Panel1.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        Me.TabPage5.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel1.BackColor = System.Drawing.Color.YellowGreen
        Me.Panel1.Controls.Add(Me.Panel2)
        Me.Panel1.Location = New System.Drawing.Point(-3, 37)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(866, 12)
        Me.Panel1.TabIndex = 58
        '
        'Panel2
        '
        Me.Panel2.Location = New System.Drawing.Point(0, 10)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(10, 519)
        Me.Panel2.TabIndex = 14
        '
        'lbl_Expired
        '
        Me.lbl_Expired.AutoSize = True
        Me.lbl_Expired.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Expired.ForeColor = System.Drawing.Color.DarkRed
        Me.lbl_Expired.Location = New System.Drawing.Point(156, 9)
        Me.lbl_Expired.Name = "lbl_Expired"
        Me.lbl_Expired.Size = New System.Drawing.Size(472, 18)
        Me.lbl_Expired.TabIndex = 61
        Me.lbl_Expired.Text = "Habitat plugin has expired. Please visit dalvivex.com"
        Me.lbl_Expired.Visible = False
        '
        'Label2
        '
        Me.Label2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Arial Narrow", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.YellowGreen
        Me.Label2.Location = New System.Drawing.Point(708, 9)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(143, 20)
        Me.Label2.TabIndex = 60
        Me.Label2.Text = "HostFile Management"
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = My.Resources.Resources.Habitat_logo
        Me.PictureBox1.Location = New System.Drawing.Point(0, 0)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(124, 38)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 59
        Me.PictureBox1.TabStop = False
        '
        'RichTextBox1
        '
        Me.RichTextBox1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.RichTextBox1.Location = New System.Drawing.Point(8, 55)
        Me.RichTextBox1.Name = "RichTextBox1"
        Me.RichTextBox1.Size = New System.Drawing.Size(847, 31)
        Me.RichTextBox1.TabIndex = 63
        Me.RichTextBox1.Text = "Select one or more agents from the list and make changes to each file as required" & ", then select the ""Save File"" button to execute and save the changes to all the agent" & "s selected."
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.YellowGreen
        Me.Label3.Location = New System.Drawing.Point(5, 83)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(110, 16)
        Me.Label3.TabIndex = 65
        Me.Label3.Text = "Client Systems"
        '
        'lbox_Workstations
        '
        Me.lbox_Workstations.FormattingEnabled = True
        Me.lbox_Workstations.Location = New System.Drawing.Point(6, 107)
        Me.lbox_Workstations.Name = "lbox_Workstations"
        Me.lbox_Workstations.SelectionMode = System.Windows.Forms.SelectionMode.MultiExtended
        Me.lbox_Workstations.Size = New System.Drawing.Size(167, 342)
        Me.lbox_Workstations.TabIndex = 64
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Controls.Add(Me.TabPage4)
        Me.TabControl1.Controls.Add(Me.TabPage5)
        Me.TabControl1.Location = New System.Drawing.Point(191, 86)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(614, 363)
        Me.TabControl1.TabIndex = 66
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.Label1)
        Me.TabPage1.Controls.Add(Me.btn_FetchFiles)
        Me.TabPage1.Controls.Add(Me.btn_SaveHostFile)
        Me.TabPage1.Controls.Add(Me.tbox_HostFile)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(606, 337)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Host Files"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'btn_SaveHostFile
        '
        Me.btn_SaveHostFile.BackColor = System.Drawing.Color.YellowGreen
        Me.btn_SaveHostFile.FlatAppearance.BorderSize = 0
        Me.btn_SaveHostFile.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_SaveHostFile.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_SaveHostFile.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.btn_SaveHostFile.Location = New System.Drawing.Point(419, 270)
        Me.btn_SaveHostFile.Name = "btn_SaveHostFile"
        Me.btn_SaveHostFile.Size = New System.Drawing.Size(167, 23)
        Me.btn_SaveHostFile.TabIndex = 9
        Me.btn_SaveHostFile.Text = "Save Host File"
        Me.btn_SaveHostFile.UseVisualStyleBackColor = False
        '
        'tbox_HostFile
        '
        Me.tbox_HostFile.AcceptsReturn = True
        Me.tbox_HostFile.AcceptsTab = True
        Me.tbox_HostFile.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tbox_HostFile.Location = New System.Drawing.Point(18, 20)
        Me.tbox_HostFile.Multiline = True
        Me.tbox_HostFile.Name = "tbox_HostFile"
        Me.tbox_HostFile.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.tbox_HostFile.Size = New System.Drawing.Size(568, 235)
        Me.tbox_HostFile.TabIndex = 8
        Me.tbox_HostFile.WordWrap = False
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.btn_LMHostFile)
        Me.TabPage2.Controls.Add(Me.tbox_LMHostFile)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(606, 337)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "LMHost Files"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'btn_LMHostFile
        '
        Me.btn_LMHostFile.BackColor = System.Drawing.Color.YellowGreen
        Me.btn_LMHostFile.FlatAppearance.BorderSize = 0
        Me.btn_LMHostFile.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_LMHostFile.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_LMHostFile.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.btn_LMHostFile.Location = New System.Drawing.Point(419, 270)
        Me.btn_LMHostFile.Name = "btn_LMHostFile"
        Me.btn_LMHostFile.Size = New System.Drawing.Size(167, 23)
        Me.btn_LMHostFile.TabIndex = 12
        Me.btn_LMHostFile.Text = "Save LMHost File"
        Me.btn_LMHostFile.UseVisualStyleBackColor = False
        '
        'tbox_LMHostFile
        '
        Me.tbox_LMHostFile.AcceptsReturn = True
        Me.tbox_LMHostFile.AcceptsTab = True
        Me.tbox_LMHostFile.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tbox_LMHostFile.Location = New System.Drawing.Point(18, 19)
        Me.tbox_LMHostFile.Multiline = True
        Me.tbox_LMHostFile.Name = "tbox_LMHostFile"
        Me.tbox_LMHostFile.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.tbox_LMHostFile.Size = New System.Drawing.Size(568, 235)
        Me.tbox_LMHostFile.TabIndex = 11
        Me.tbox_LMHostFile.WordWrap = False
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.btnNetworksFile)
        Me.TabPage3.Controls.Add(Me.tbox_NetworksFile)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage3.Size = New System.Drawing.Size(606, 337)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Networks Files"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'btnNetworksFile
        '
        Me.btnNetworksFile.BackColor = System.Drawing.Color.YellowGreen
        Me.btnNetworksFile.FlatAppearance.BorderSize = 0
        Me.btnNetworksFile.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnNetworksFile.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnNetworksFile.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.btnNetworksFile.Location = New System.Drawing.Point(419, 268)
        Me.btnNetworksFile.Name = "btnNetworksFile"
        Me.btnNetworksFile.Size = New System.Drawing.Size(167, 23)
        Me.btnNetworksFile.TabIndex = 14
        Me.btnNetworksFile.Text = "Save Networks File"
        Me.btnNetworksFile.UseVisualStyleBackColor = False
        '
        'tbox_NetworksFile
        '
        Me.tbox_NetworksFile.AcceptsReturn = True
        Me.tbox_NetworksFile.AcceptsTab = True
        Me.tbox_NetworksFile.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tbox_NetworksFile.Location = New System.Drawing.Point(18, 17)
        Me.tbox_NetworksFile.Multiline = True
        Me.tbox_NetworksFile.Name = "tbox_NetworksFile"
        Me.tbox_NetworksFile.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.tbox_NetworksFile.Size = New System.Drawing.Size(568, 237)
        Me.tbox_NetworksFile.TabIndex = 13
        Me.tbox_NetworksFile.WordWrap = False
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.btn_ProtocolFile)
        Me.TabPage4.Controls.Add(Me.tbox_ProtocolFile)
        Me.TabPage4.Location = New System.Drawing.Point(4, 22)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage4.Size = New System.Drawing.Size(606, 337)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Text = "Protocol Files"
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'btn_ProtocolFile
        '
        Me.btn_ProtocolFile.BackColor = System.Drawing.Color.YellowGreen
        Me.btn_ProtocolFile.FlatAppearance.BorderSize = 0
        Me.btn_ProtocolFile.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_ProtocolFile.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_ProtocolFile.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.btn_ProtocolFile.Location = New System.Drawing.Point(419, 269)
        Me.btn_ProtocolFile.Name = "btn_ProtocolFile"
        Me.btn_ProtocolFile.Size = New System.Drawing.Size(167, 23)
        Me.btn_ProtocolFile.TabIndex = 14
        Me.btn_ProtocolFile.Text = "Save Protocol File"
        Me.btn_ProtocolFile.UseVisualStyleBackColor = False
        '
        'tbox_ProtocolFile
        '
        Me.tbox_ProtocolFile.AcceptsReturn = True
        Me.tbox_ProtocolFile.AcceptsTab = True
        Me.tbox_ProtocolFile.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tbox_ProtocolFile.Location = New System.Drawing.Point(18, 17)
        Me.tbox_ProtocolFile.Multiline = True
        Me.tbox_ProtocolFile.Name = "tbox_ProtocolFile"
        Me.tbox_ProtocolFile.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.tbox_ProtocolFile.Size = New System.Drawing.Size(568, 237)
        Me.tbox_ProtocolFile.TabIndex = 13
        Me.tbox_ProtocolFile.WordWrap = False
        '
        'TabPage5
        '
        Me.TabPage5.Controls.Add(Me.btn_ServicesFile)
        Me.TabPage5.Controls.Add(Me.tbox_ServicesFile)
        Me.TabPage5.Location = New System.Drawing.Point(4, 22)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage5.Size = New System.Drawing.Size(606, 337)
        Me.TabPage5.TabIndex = 4
        Me.TabPage5.Text = "Services Files"
        Me.TabPage5.UseVisualStyleBackColor = True
        '
        'btn_ServicesFile
        '
        Me.btn_ServicesFile.BackColor = System.Drawing.Color.YellowGreen
        Me.btn_ServicesFile.FlatAppearance.BorderSize = 0
        Me.btn_ServicesFile.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_ServicesFile.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_ServicesFile.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.btn_ServicesFile.Location = New System.Drawing.Point(419, 270)
        Me.btn_ServicesFile.Name = "btn_ServicesFile"
        Me.btn_ServicesFile.Size = New System.Drawing.Size(167, 23)
        Me.btn_ServicesFile.TabIndex = 14
        Me.btn_ServicesFile.Text = "Save Services File"
        Me.btn_ServicesFile.UseVisualStyleBackColor = False
        '
        'tbox_ServicesFile
        '
        Me.tbox_ServicesFile.AcceptsReturn = True
        Me.tbox_ServicesFile.AcceptsTab = True
        Me.tbox_ServicesFile.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tbox_ServicesFile.Location = New System.Drawing.Point(18, 17)
        Me.tbox_ServicesFile.Multiline = True
        Me.tbox_ServicesFile.Name = "tbox_ServicesFile"
        Me.tbox_ServicesFile.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.tbox_ServicesFile.Size = New System.Drawing.Size(568, 239)
        Me.tbox_ServicesFile.TabIndex = 13
        Me.tbox_ServicesFile.WordWrap = False
        '
        'btn_FetchFiles
        '
        Me.btn_FetchFiles.BackColor = System.Drawing.Color.YellowGreen
        Me.btn_FetchFiles.FlatAppearance.BorderSize = 0
        Me.btn_FetchFiles.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_FetchFiles.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_FetchFiles.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.btn_FetchFiles.Location = New System.Drawing.Point(300, 270)
        Me.btn_FetchFiles.Name = "btn_FetchFiles"
        Me.btn_FetchFiles.Size = New System.Drawing.Size(102, 23)
        Me.btn_FetchFiles.TabIndex = 67
        Me.btn_FetchFiles.Text = "Fetch Files"
        Me.btn_FetchFiles.UseVisualStyleBackColor = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(35, 275)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(247, 13)
        Me.Label1.TabIndex = 68
        Me.Label1.Text = "Select one or more agents from list to fetch files for."
        '
        'GhostFilesClientView
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.lbox_Workstations)
        Me.Controls.Add(Me.RichTextBox1)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.lbl_Expired)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.PictureBox1)
        Me.Name = "GhostFilesClientView"
        Me.Size = New System.Drawing.Size(863, 663)
        Me.Panel1.ResumeLayout(False)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        Me.TabPage4.ResumeLayout(False)
        Me.TabPage4.PerformLayout()
        Me.TabPage5.ResumeLayout(False)
        Me.TabPage5.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents lbl_Expired As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents RichTextBox1 As System.Windows.Forms.RichTextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents lbox_Workstations As System.Windows.Forms.ListBox
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents btn_SaveHostFile As System.Windows.Forms.Button
    Friend WithEvents tbox_HostFile As System.Windows.Forms.TextBox
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents btn_LMHostFile As System.Windows.Forms.Button
    Friend WithEvents tbox_LMHostFile As System.Windows.Forms.TextBox
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents btnNetworksFile As System.Windows.Forms.Button
    Friend WithEvents tbox_NetworksFile As System.Windows.Forms.TextBox
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents btn_ProtocolFile As System.Windows.Forms.Button
    Friend WithEvents tbox_ProtocolFile As System.Windows.Forms.TextBox
    Friend WithEvents TabPage5 As System.Windows.Forms.TabPage
    Friend WithEvents btn_ServicesFile As System.Windows.Forms.Button
    Friend WithEvents tbox_ServicesFile As System.Windows.Forms.TextBox
    Friend WithEvents btn_FetchFiles As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label

End Class
