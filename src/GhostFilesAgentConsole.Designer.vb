<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class GhostFilesAgentConsole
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
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.tbox_HostFile = New System.Windows.Forms.TextBox()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.tbox_LMHostFile = New System.Windows.Forms.TextBox()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.tbox_NetworksFile = New System.Windows.Forms.TextBox()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.tbox_ProtocolFile = New System.Windows.Forms.TextBox()
        Me.TabPage5 = New System.Windows.Forms.TabPage()
        Me.tbox_ServicesFile = New System.Windows.Forms.TextBox()
        Me.btn_FetchFiles = New System.Windows.Forms.Button()
        Me.btn_SaveFile = New System.Windows.Forms.Button()
        Me.lbl_Status = New System.Windows.Forms.Label()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        Me.TabPage5.SuspendLayout()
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
        Me.Label2.Location = New System.Drawing.Point(708, 9)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(143, 20)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "HostFile Management"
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
        'TabControl1
        '
        Me.TabControl1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Controls.Add(Me.TabPage4)
        Me.TabControl1.Controls.Add(Me.TabPage5)
        Me.TabControl1.Location = New System.Drawing.Point(6, 85)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(851, 400)
        Me.TabControl1.TabIndex = 3
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.tbox_HostFile)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Host File"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'tbox_HostFile
        '
        Me.tbox_HostFile.AcceptsReturn = True
        Me.tbox_HostFile.AcceptsTab = True
        Me.tbox_HostFile.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tbox_HostFile.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tbox_HostFile.Multiline = True
        Me.tbox_HostFile.Name = "tbox_HostFile"
        Me.tbox_HostFile.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.tbox_HostFile.WordWrap = False
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.tbox_LMHostFile)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "LMHost File"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'tbox_LMHostFile
        '
        Me.tbox_LMHostFile.AcceptsReturn = True
        Me.tbox_LMHostFile.AcceptsTab = True
        Me.tbox_LMHostFile.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tbox_LMHostFile.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tbox_LMHostFile.Multiline = True
        Me.tbox_LMHostFile.Name = "tbox_LMHostFile"
        Me.tbox_LMHostFile.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.tbox_LMHostFile.WordWrap = False
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.tbox_NetworksFile)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Networks File"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'tbox_NetworksFile
        '
        Me.tbox_NetworksFile.AcceptsReturn = True
        Me.tbox_NetworksFile.AcceptsTab = True
        Me.tbox_NetworksFile.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tbox_NetworksFile.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tbox_NetworksFile.Multiline = True
        Me.tbox_NetworksFile.Name = "tbox_NetworksFile"
        Me.tbox_NetworksFile.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.tbox_NetworksFile.WordWrap = False
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.tbox_ProtocolFile)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Text = "Protocol File"
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'tbox_ProtocolFile
        '
        Me.tbox_ProtocolFile.AcceptsReturn = True
        Me.tbox_ProtocolFile.AcceptsTab = True
        Me.tbox_ProtocolFile.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tbox_ProtocolFile.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tbox_ProtocolFile.Multiline = True
        Me.tbox_ProtocolFile.Name = "tbox_ProtocolFile"
        Me.tbox_ProtocolFile.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.tbox_ProtocolFile.WordWrap = False
        '
        'TabPage5
        '
        Me.TabPage5.Controls.Add(Me.tbox_ServicesFile)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage5.TabIndex = 4
        Me.TabPage5.Text = "Services File"
        Me.TabPage5.UseVisualStyleBackColor = True
        '
        'tbox_ServicesFile
        '
        Me.tbox_ServicesFile.AcceptsReturn = True
        Me.tbox_ServicesFile.AcceptsTab = True
        Me.tbox_ServicesFile.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tbox_ServicesFile.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tbox_ServicesFile.Multiline = True
        Me.tbox_ServicesFile.Name = "tbox_ServicesFile"
        Me.tbox_ServicesFile.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.tbox_ServicesFile.WordWrap = False
        '
        'btn_FetchFiles
        '
        Me.btn_FetchFiles.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_FetchFiles.BackColor = System.Drawing.Color.YellowGreen
        Me.btn_FetchFiles.FlatAppearance.BorderSize = 0
        Me.btn_FetchFiles.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_FetchFiles.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.btn_FetchFiles.Location = New System.Drawing.Point(560, 52)
        Me.btn_FetchFiles.Name = "btn_FetchFiles"
        Me.btn_FetchFiles.Size = New System.Drawing.Size(110, 23)
        Me.btn_FetchFiles.TabIndex = 4
        Me.btn_FetchFiles.Text = "Fetch Files"
        Me.btn_FetchFiles.UseVisualStyleBackColor = False
        '
        'btn_SaveFile
        '
        Me.btn_SaveFile.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_SaveFile.BackColor = System.Drawing.Color.YellowGreen
        Me.btn_SaveFile.FlatAppearance.BorderSize = 0
        Me.btn_SaveFile.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_SaveFile.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.btn_SaveFile.Location = New System.Drawing.Point(690, 52)
        Me.btn_SaveFile.Name = "btn_SaveFile"
        Me.btn_SaveFile.Size = New System.Drawing.Size(167, 23)
        Me.btn_SaveFile.TabIndex = 5
        Me.btn_SaveFile.Text = "Save File"
        Me.btn_SaveFile.UseVisualStyleBackColor = False
        '
        'lbl_Status
        '
        Me.lbl_Status.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lbl_Status.AutoSize = True
        Me.lbl_Status.Location = New System.Drawing.Point(8, 57)
        Me.lbl_Status.Name = "lbl_Status"
        Me.lbl_Status.TabIndex = 6
        '
        'GhostFilesAgentConsole
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.Controls.Add(Me.lbl_Status)
        Me.Controls.Add(Me.btn_SaveFile)
        Me.Controls.Add(Me.btn_FetchFiles)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.PictureBox1)
        Me.Name = "GhostFilesAgentConsole"
        Me.Size = New System.Drawing.Size(863, 495)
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

    Friend WithEvents PictureBox1 As PictureBox
    Friend WithEvents Label2 As Label
    Friend WithEvents Panel1 As Panel
    Friend WithEvents TabControl1 As TabControl
    Friend WithEvents TabPage1 As TabPage
    Friend WithEvents tbox_HostFile As TextBox
    Friend WithEvents TabPage2 As TabPage
    Friend WithEvents tbox_LMHostFile As TextBox
    Friend WithEvents TabPage3 As TabPage
    Friend WithEvents tbox_NetworksFile As TextBox
    Friend WithEvents TabPage4 As TabPage
    Friend WithEvents tbox_ProtocolFile As TextBox
    Friend WithEvents TabPage5 As TabPage
    Friend WithEvents tbox_ServicesFile As TextBox
    Friend WithEvents btn_FetchFiles As Button
    Friend WithEvents btn_SaveFile As Button
    Friend WithEvents lbl_Status As Label
End Class
