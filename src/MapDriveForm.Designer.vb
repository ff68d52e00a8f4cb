<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MapDriveForm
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MapDriveForm))
        Me.Label7 = New System.Windows.Forms.Label()
        Me.cbox_Console = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.tbox_Password = New System.Windows.Forms.TextBox()
        Me.tbox_Username = New System.Windows.Forms.TextBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.rb_SaveCreds_No = New System.Windows.Forms.RadioButton()
        Me.rb_SaveCreds_Yes = New System.Windows.Forms.RadioButton()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.rb_Persist_No = New System.Windows.Forms.RadioButton()
        Me.rb_Persist_Yes = New System.Windows.Forms.RadioButton()
        Me.tbox_terminal = New System.Windows.Forms.RichTextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btn_MapIt = New System.Windows.Forms.Button()
        Me.tbox_NetPath = New System.Windows.Forms.TextBox()
        Me.cbox_DriveLetter = New System.Windows.Forms.ComboBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.rb_MapClient_No = New System.Windows.Forms.RadioButton()
        Me.rb_MapClient_Yes = New System.Windows.Forms.RadioButton()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox3.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.Black
        Me.Label7.Location = New System.Drawing.Point(505, 93)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(54, 15)
        Me.Label7.TabIndex = 38
        Me.Label7.Text = "Console"
        '
        'cbox_Console
        '
        Me.cbox_Console.FormattingEnabled = True
        Me.cbox_Console.Items.AddRange(New Object() {"0", "1", "2", "3", "4", "5", "6", "7", "8", "9"})
        Me.cbox_Console.Location = New System.Drawing.Point(508, 123)
        Me.cbox_Console.Name = "cbox_Console"
        Me.cbox_Console.Size = New System.Drawing.Size(68, 21)
        Me.cbox_Console.TabIndex = 37
        Me.ToolTip1.SetToolTip(Me.cbox_Console, "Select the console number (0 typically) you want mapping sent to.")
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Black
        Me.Label6.Location = New System.Drawing.Point(401, 213)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(52, 14)
        Me.Label6.TabIndex = 36
        Me.Label6.Text = "(optional)"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Black
        Me.Label5.Location = New System.Drawing.Point(401, 167)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(52, 14)
        Me.Label5.TabIndex = 35
        Me.Label5.Text = "(optional)"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Location = New System.Drawing.Point(208, 212)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(63, 15)
        Me.Label4.TabIndex = 34
        Me.Label4.Text = "Password"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(208, 167)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(151, 15)
        Me.Label3.TabIndex = 33
        Me.Label3.Text = "Username (Domain\User)"
        '
        'tbox_Password
        '
        Me.tbox_Password.Location = New System.Drawing.Point(211, 230)
        Me.tbox_Password.Name = "tbox_Password"
        Me.tbox_Password.Size = New System.Drawing.Size(233, 20)
        Me.tbox_Password.TabIndex = 32
        '
        'tbox_Username
        '
        Me.tbox_Username.Location = New System.Drawing.Point(211, 185)
        Me.tbox_Username.Name = "tbox_Username"
        Me.tbox_Username.Size = New System.Drawing.Size(233, 20)
        Me.tbox_Username.TabIndex = 31
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.rb_SaveCreds_No)
        Me.GroupBox2.Controls.Add(Me.rb_SaveCreds_Yes)
        Me.GroupBox2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox2.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.GroupBox2.Location = New System.Drawing.Point(42, 223)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(126, 62)
        Me.GroupBox2.TabIndex = 30
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Save Creds"
        Me.ToolTip1.SetToolTip(Me.GroupBox2, "Should we save the creditals locally so driv maps automaticlly on next reboot?")
        '
        'rb_SaveCreds_No
        '
        Me.rb_SaveCreds_No.AutoSize = True
        Me.rb_SaveCreds_No.Checked = True
        Me.rb_SaveCreds_No.Location = New System.Drawing.Point(68, 26)
        Me.rb_SaveCreds_No.Name = "rb_SaveCreds_No"
        Me.rb_SaveCreds_No.Size = New System.Drawing.Size(41, 19)
        Me.rb_SaveCreds_No.TabIndex = 1
        Me.rb_SaveCreds_No.TabStop = True
        Me.rb_SaveCreds_No.Text = "No"
        Me.rb_SaveCreds_No.UseVisualStyleBackColor = True
        '
        'rb_SaveCreds_Yes
        '
        Me.rb_SaveCreds_Yes.AutoSize = True
        Me.rb_SaveCreds_Yes.Location = New System.Drawing.Point(17, 26)
        Me.rb_SaveCreds_Yes.Name = "rb_SaveCreds_Yes"
        Me.rb_SaveCreds_Yes.Size = New System.Drawing.Size(45, 19)
        Me.rb_SaveCreds_Yes.TabIndex = 0
        Me.rb_SaveCreds_Yes.Text = "Yes"
        Me.rb_SaveCreds_Yes.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.rb_Persist_No)
        Me.GroupBox1.Controls.Add(Me.rb_Persist_Yes)
        Me.GroupBox1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.GroupBox1.Location = New System.Drawing.Point(42, 155)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(126, 62)
        Me.GroupBox1.TabIndex = 29
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Persistent"
        Me.ToolTip1.SetToolTip(Me.GroupBox1, "Should the drive stay connected even after reboots?")
        '
        'rb_Persist_No
        '
        Me.rb_Persist_No.AutoSize = True
        Me.rb_Persist_No.Location = New System.Drawing.Point(68, 26)
        Me.rb_Persist_No.Name = "rb_Persist_No"
        Me.rb_Persist_No.Size = New System.Drawing.Size(41, 19)
        Me.rb_Persist_No.TabIndex = 1
        Me.rb_Persist_No.Text = "No"
        Me.rb_Persist_No.UseVisualStyleBackColor = True
        '
        'rb_Persist_Yes
        '
        Me.rb_Persist_Yes.AutoSize = True
        Me.rb_Persist_Yes.Checked = True
        Me.rb_Persist_Yes.Location = New System.Drawing.Point(17, 26)
        Me.rb_Persist_Yes.Name = "rb_Persist_Yes"
        Me.rb_Persist_Yes.Size = New System.Drawing.Size(45, 19)
        Me.rb_Persist_Yes.TabIndex = 0
        Me.rb_Persist_Yes.TabStop = True
        Me.rb_Persist_Yes.Text = "Yes"
        Me.rb_Persist_Yes.UseVisualStyleBackColor = True
        '
        'tbox_terminal
        '
        Me.tbox_terminal.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.tbox_terminal.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.tbox_terminal.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbox_terminal.ForeColor = System.Drawing.Color.DarkRed
        Me.tbox_terminal.Location = New System.Drawing.Point(250, 13)
        Me.tbox_terminal.Name = "tbox_terminal"
        Me.tbox_terminal.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.None
        Me.tbox_terminal.Size = New System.Drawing.Size(372, 63)
        Me.tbox_terminal.TabIndex = 28
        Me.tbox_terminal.Text = ""
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.Label2.Location = New System.Drawing.Point(81, 126)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(17, 18)
        Me.Label2.TabIndex = 27
        Me.Label2.Text = "="
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(250, 92)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(216, 16)
        Me.Label1.TabIndex = 26
        Me.Label1.Text = "Assign Drive Letter To Network Path"
        '
        'btn_MapIt
        '
        Me.btn_MapIt.BackColor = System.Drawing.Color.YellowGreen
        Me.btn_MapIt.FlatAppearance.BorderSize = 0
        Me.btn_MapIt.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_MapIt.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_MapIt.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.btn_MapIt.Location = New System.Drawing.Point(499, 261)
        Me.btn_MapIt.Name = "btn_MapIt"
        Me.btn_MapIt.Size = New System.Drawing.Size(107, 36)
        Me.btn_MapIt.TabIndex = 25
        Me.btn_MapIt.Text = "Map It"
        Me.btn_MapIt.UseVisualStyleBackColor = False
        '
        'tbox_NetPath
        '
        Me.tbox_NetPath.Location = New System.Drawing.Point(104, 124)
        Me.tbox_NetPath.Name = "tbox_NetPath"
        Me.tbox_NetPath.Size = New System.Drawing.Size(350, 20)
        Me.tbox_NetPath.TabIndex = 24
        Me.ToolTip1.SetToolTip(Me.tbox_NetPath, "the network path of the resource (\\myagent\myresource)")
        '
        'cbox_DriveLetter
        '
        Me.cbox_DriveLetter.FormattingEnabled = True
        Me.cbox_DriveLetter.Items.AddRange(New Object() {"LPT1", "LPT2", "LPT3", "D", "E", "F", "G", "H", "I", "J", "K", "L", "M", "N", "O", "P", "Q", "R", "S", "T", "U", "V", "W", "X", "Y", "Z"})
        Me.cbox_DriveLetter.Location = New System.Drawing.Point(27, 123)
        Me.cbox_DriveLetter.Name = "cbox_DriveLetter"
        Me.cbox_DriveLetter.Size = New System.Drawing.Size(48, 21)
        Me.cbox_DriveLetter.TabIndex = 23
        Me.cbox_DriveLetter.Text = "Drive"
        Me.ToolTip1.SetToolTip(Me.cbox_DriveLetter, "The local drive letter for the mapping.")
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = My.Resources.Resources.Habitat_logo
        Me.PictureBox1.Location = New System.Drawing.Point(2, 2)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(124, 38)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 39
        Me.PictureBox1.TabStop = False
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.rb_MapClient_No)
        Me.GroupBox3.Controls.Add(Me.rb_MapClient_Yes)
        Me.GroupBox3.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox3.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.GroupBox3.Location = New System.Drawing.Point(490, 181)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(126, 62)
        Me.GroupBox3.TabIndex = 40
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Map Across Client"
        Me.ToolTip1.SetToolTip(Me.GroupBox3, "Map the drive to all agents under the current client.")
        '
        'rb_MapClient_No
        '
        Me.rb_MapClient_No.AutoSize = True
        Me.rb_MapClient_No.Location = New System.Drawing.Point(68, 26)
        Me.rb_MapClient_No.Name = "rb_MapClient_No"
        Me.rb_MapClient_No.Size = New System.Drawing.Size(41, 19)
        Me.rb_MapClient_No.TabIndex = 1
        Me.rb_MapClient_No.Text = "No"
        Me.rb_MapClient_No.UseVisualStyleBackColor = True
        '
        'rb_MapClient_Yes
        '
        Me.rb_MapClient_Yes.AutoSize = True
        Me.rb_MapClient_Yes.Checked = True
        Me.rb_MapClient_Yes.Location = New System.Drawing.Point(17, 26)
        Me.rb_MapClient_Yes.Name = "rb_MapClient_Yes"
        Me.rb_MapClient_Yes.Size = New System.Drawing.Size(45, 19)
        Me.rb_MapClient_Yes.TabIndex = 0
        Me.rb_MapClient_Yes.TabStop = True
        Me.rb_MapClient_Yes.Text = "Yes"
        Me.rb_MapClient_Yes.UseVisualStyleBackColor = True
        '
        'Label8
        '
        Me.Label8.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Arial Narrow", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.YellowGreen
        Me.Label8.Location = New System.Drawing.Point(452, 9)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(170, 20)
        Me.Label8.TabIndex = 66
        Me.Label8.Text = "Mac OSX Update Manager"
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel1.BackColor = System.Drawing.Color.YellowGreen
        Me.Panel1.Location = New System.Drawing.Point(-3, 38)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(634, 14)
        Me.Panel1.TabIndex = 65
        '
        'MapDriveForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.ClientSize = New System.Drawing.Size(628, 329)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.cbox_Console)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.tbox_Password)
        Me.Controls.Add(Me.tbox_Username)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.tbox_terminal)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.btn_MapIt)
        Me.Controls.Add(Me.tbox_NetPath)
        Me.Controls.Add(Me.cbox_DriveLetter)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "MapDriveForm"
        Me.Text = "Map A Drive "
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents cbox_Console As System.Windows.Forms.ComboBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents tbox_Password As System.Windows.Forms.TextBox
    Friend WithEvents tbox_Username As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents rb_SaveCreds_No As System.Windows.Forms.RadioButton
    Friend WithEvents rb_SaveCreds_Yes As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents rb_Persist_No As System.Windows.Forms.RadioButton
    Friend WithEvents rb_Persist_Yes As System.Windows.Forms.RadioButton
    Friend WithEvents tbox_terminal As System.Windows.Forms.RichTextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btn_MapIt As System.Windows.Forms.Button
    Friend WithEvents tbox_NetPath As System.Windows.Forms.TextBox
    Friend WithEvents cbox_DriveLetter As System.Windows.Forms.ComboBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents rb_MapClient_No As System.Windows.Forms.RadioButton
    Friend WithEvents rb_MapClient_Yes As System.Windows.Forms.RadioButton
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
End Class
