<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class StalledAgent_RPCUser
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(StalledAgent_RPCUser))
        Me.RichTextBox1 = New System.Windows.Forms.RichTextBox()
        Me.btn_Save = New System.Windows.Forms.Button()
        Me.tbox_RPCUserAccount = New System.Windows.Forms.TextBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.lbl_Title = New System.Windows.Forms.Label()
        Me.SquidLogoBox = New System.Windows.Forms.PictureBox()
        Me.lbl_Version = New System.Windows.Forms.Label()
        Me.Panel1.SuspendLayout()
        CType(Me.SquidLogoBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'RichTextBox1
        '
        Me.RichTextBox1.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.RichTextBox1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.RichTextBox1.Location = New System.Drawing.Point(14, 61)
        Me.RichTextBox1.Name = "RichTextBox1"
        Me.RichTextBox1.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.None
        Me.RichTextBox1.Size = New System.Drawing.Size(315, 59)
        Me.RichTextBox1.TabIndex = 22
        Me.RichTextBox1.Text = "Use this control to set the ""Name"" we look for in your locations password list to" & _
    " use when sending RPC commands." & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(10) & "Default is ""Domain Admin"""
        '
        'btn_Save
        '
        Me.btn_Save.BackColor = System.Drawing.Color.YellowGreen
        Me.btn_Save.FlatAppearance.BorderSize = 0
        Me.btn_Save.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_Save.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.btn_Save.Location = New System.Drawing.Point(224, 134)
        Me.btn_Save.Name = "btn_Save"
        Me.btn_Save.Size = New System.Drawing.Size(75, 23)
        Me.btn_Save.TabIndex = 21
        Me.btn_Save.Text = "Save"
        Me.btn_Save.UseVisualStyleBackColor = False
        '
        'tbox_RPCUserAccount
        '
        Me.tbox_RPCUserAccount.Location = New System.Drawing.Point(47, 137)
        Me.tbox_RPCUserAccount.Name = "tbox_RPCUserAccount"
        Me.tbox_RPCUserAccount.Size = New System.Drawing.Size(133, 20)
        Me.tbox_RPCUserAccount.TabIndex = 20
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel1.BackColor = System.Drawing.Color.YellowGreen
        Me.Panel1.Controls.Add(Me.lbl_Title)
        Me.Panel1.Controls.Add(Me.SquidLogoBox)
        Me.Panel1.Controls.Add(Me.lbl_Version)
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(355, 41)
        Me.Panel1.TabIndex = 19
        '
        'lbl_Title
        '
        Me.lbl_Title.AutoSize = True
        Me.lbl_Title.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Title.ForeColor = System.Drawing.SystemColors.ControlLightLight
        Me.lbl_Title.Location = New System.Drawing.Point(15, 13)
        Me.lbl_Title.Name = "lbl_Title"
        Me.lbl_Title.Size = New System.Drawing.Size(165, 13)
        Me.lbl_Title.TabIndex = 15
        Me.lbl_Title.Text = "Select A RPC User Account"
        '
        'SquidLogoBox
        '
        Me.SquidLogoBox.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SquidLogoBox.Location = New System.Drawing.Point(682, 2)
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
        Me.lbl_Version.Location = New System.Drawing.Point(640, 13)
        Me.lbl_Version.Name = "lbl_Version"
        Me.lbl_Version.Size = New System.Drawing.Size(36, 13)
        Me.lbl_Version.TabIndex = 14
        Me.lbl_Version.Text = "1.0.0"
        '
        'StalledAgent_RPCUser
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.ClientSize = New System.Drawing.Size(354, 191)
        Me.Controls.Add(Me.RichTextBox1)
        Me.Controls.Add(Me.btn_Save)
        Me.Controls.Add(Me.tbox_RPCUserAccount)
        Me.Controls.Add(Me.Panel1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "StalledAgent_RPCUser"
        Me.Text = "Stalled Agents RPC User"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.SquidLogoBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents RichTextBox1 As System.Windows.Forms.RichTextBox
    Friend WithEvents btn_Save As System.Windows.Forms.Button
    Friend WithEvents tbox_RPCUserAccount As System.Windows.Forms.TextBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents lbl_Title As System.Windows.Forms.Label
    Friend WithEvents SquidLogoBox As System.Windows.Forms.PictureBox
    Friend WithEvents lbl_Version As System.Windows.Forms.Label
End Class
