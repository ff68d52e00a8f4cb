<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UserControlTab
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
        Me.SquidLogoBox = New System.Windows.Forms.PictureBox()
        Me.lbl_Version = New System.Windows.Forms.Label()
        CType(Me.SquidLogoBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'SquidLogoBox
        '
        Me.SquidLogoBox.Image = Global.Habitat.My.Resources.Resources.squid
        Me.SquidLogoBox.Location = New System.Drawing.Point(939, 12)
        Me.SquidLogoBox.Name = "SquidLogoBox"
        Me.SquidLogoBox.Size = New System.Drawing.Size(38, 65)
        Me.SquidLogoBox.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.SquidLogoBox.TabIndex = 0
        Me.SquidLogoBox.TabStop = False
        '
        'lbl_Version
        '
        Me.lbl_Version.AutoSize = True
        Me.lbl_Version.Location = New System.Drawing.Point(943, 68)
        Me.lbl_Version.Name = "lbl_Version"
        Me.lbl_Version.Size = New System.Drawing.Size(31, 13)
        Me.lbl_Version.TabIndex = 1
        Me.lbl_Version.Text = "1.0.0"
        '
        'UserControlTab
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.lbl_Version)
        Me.Controls.Add(Me.SquidLogoBox)
        Me.Name = "UserControlTab"
        Me.Size = New System.Drawing.Size(991, 597)
        CType(Me.SquidLogoBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents SquidLogoBox As PictureBox
    Friend WithEvents lbl_Version As Label
End Class
