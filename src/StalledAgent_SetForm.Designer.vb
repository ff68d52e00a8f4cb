<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class StalledAgent_SetForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(StalledAgent_SetForm))
        Me.btn_Save = New System.Windows.Forms.Button()
        Me.tbox_AccessCode = New System.Windows.Forms.TextBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.lbl_Title = New System.Windows.Forms.Label()
        Me.SquidLogoBox = New System.Windows.Forms.PictureBox()
        Me.lbl_Version = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.tbox_AllowedOrigin = New System.Windows.Forms.TextBox()
        Me.RichTextBox1 = New System.Windows.Forms.RichTextBox()
        Me.Panel1.SuspendLayout()
        CType(Me.SquidLogoBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btn_Save
        '
        Me.btn_Save.BackColor = System.Drawing.Color.YellowGreen
        Me.btn_Save.FlatAppearance.BorderSize = 0
        Me.btn_Save.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_Save.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.btn_Save.Location = New System.Drawing.Point(274, 225)
        Me.btn_Save.Name = "btn_Save"
        Me.btn_Save.Size = New System.Drawing.Size(75, 23)
        Me.btn_Save.TabIndex = 20
        Me.btn_Save.Text = "Save"
        Me.btn_Save.UseVisualStyleBackColor = False
        '
        'tbox_AccessCode
        '
        Me.tbox_AccessCode.Location = New System.Drawing.Point(27, 80)
        Me.tbox_AccessCode.Name = "tbox_AccessCode"
        Me.tbox_AccessCode.Size = New System.Drawing.Size(311, 20)
        Me.tbox_AccessCode.TabIndex = 19
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel1.BackColor = System.Drawing.Color.YellowGreen
        Me.Panel1.Controls.Add(Me.lbl_Title)
        Me.Panel1.Controls.Add(Me.SquidLogoBox)
        Me.Panel1.Controls.Add(Me.lbl_Version)
        Me.Panel1.Location = New System.Drawing.Point(0, 1)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(370, 41)
        Me.Panel1.TabIndex = 18
        '
        'lbl_Title
        '
        Me.lbl_Title.AutoSize = True
        Me.lbl_Title.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Title.ForeColor = System.Drawing.SystemColors.ControlLightLight
        Me.lbl_Title.Location = New System.Drawing.Point(15, 13)
        Me.lbl_Title.Name = "lbl_Title"
        Me.lbl_Title.Size = New System.Drawing.Size(235, 13)
        Me.lbl_Title.TabIndex = 15
        Me.lbl_Title.Text = "Set ScreenConnect RMM+ Access Code"
        '
        'SquidLogoBox
        '
        Me.SquidLogoBox.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SquidLogoBox.Location = New System.Drawing.Point(697, 2)
        Me.SquidLogoBox.Name = "SquidLogoBox"
        Me.SquidLogoBox.Size = New System.Drawing.Size(36, 36)
        Me.SquidLogoBox.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.SquidLogoBox.TabIndex = 13
        Me.SquidLogoBox.TabStop = False
        '
        'lbl_Version
        '
        Me.lbl_Version.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbl_Version.AutoSize = True
        Me.lbl_Version.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Version.ForeColor = System.Drawing.SystemColors.ControlLightLight
        Me.lbl_Version.Location = New System.Drawing.Point(655, 13)
        Me.lbl_Version.Name = "lbl_Version"
        Me.lbl_Version.Size = New System.Drawing.Size(36, 13)
        Me.lbl_Version.TabIndex = 14
        Me.lbl_Version.Text = "1.0.0"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(25, 63)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(70, 13)
        Me.Label1.TabIndex = 21
        Me.Label1.Text = "Access Code"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(25, 116)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(74, 13)
        Me.Label2.TabIndex = 23
        Me.Label2.Text = "Allowed Origin"
        '
        'tbox_AllowedOrigin
        '
        Me.tbox_AllowedOrigin.Location = New System.Drawing.Point(27, 133)
        Me.tbox_AllowedOrigin.Name = "tbox_AllowedOrigin"
        Me.tbox_AllowedOrigin.Size = New System.Drawing.Size(311, 20)
        Me.tbox_AllowedOrigin.TabIndex = 22
        '
        'RichTextBox1
        '
        Me.RichTextBox1.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.RichTextBox1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.RichTextBox1.Location = New System.Drawing.Point(12, 159)
        Me.RichTextBox1.Name = "RichTextBox1"
        Me.RichTextBox1.Size = New System.Drawing.Size(337, 60)
        Me.RichTextBox1.TabIndex = 24
        Me.RichTextBox1.Text = "If you are on Automate 20.11+,  you will need to make sure your RMM+ extension is" & _
    " updated to 1.17+ and you need to set the ""AllowedOrigin"" setting on the extensi" & _
    "on page and here in the Habitat plugin."
        '
        'StalledAgent_SetForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.ClientSize = New System.Drawing.Size(370, 274)
        Me.Controls.Add(Me.RichTextBox1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.tbox_AllowedOrigin)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.btn_Save)
        Me.Controls.Add(Me.tbox_AccessCode)
        Me.Controls.Add(Me.Panel1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "StalledAgent_SetForm"
        Me.Text = "Stalled Agent RMM+ Access Code"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.SquidLogoBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btn_Save As System.Windows.Forms.Button
    Friend WithEvents tbox_AccessCode As System.Windows.Forms.TextBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents lbl_Title As System.Windows.Forms.Label
    Friend WithEvents SquidLogoBox As System.Windows.Forms.PictureBox
    Friend WithEvents lbl_Version As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents tbox_AllowedOrigin As System.Windows.Forms.TextBox
    Friend WithEvents RichTextBox1 As System.Windows.Forms.RichTextBox
End Class
