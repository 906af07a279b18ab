<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ProfileDialog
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
        Me.UserTextBox = New System.Windows.Forms.TextBox
        Me.Password1TextBox = New System.Windows.Forms.TextBox
        Me.Password2TextBox = New System.Windows.Forms.TextBox
        Me.CancelButton = New System.Windows.Forms.Button
        Me.OkButton = New System.Windows.Forms.Button
        Me.ProfileNameTextBox = New System.Windows.Forms.TextBox
        Me.ProfileNameLabel = New System.Windows.Forms.Label
        Me.UserLabel = New System.Windows.Forms.Label
        Me.PasswordLabel1 = New System.Windows.Forms.Label
        Me.PasswordLabel2 = New System.Windows.Forms.Label
        Me.DefaultProfileCheckBox = New System.Windows.Forms.CheckBox
        Me.SeparatorLabel = New System.Windows.Forms.Label
        Me.SecureCheckBox = New System.Windows.Forms.CheckBox
        Me.SuspendLayout()
        '
        'UserTextBox
        '
        Me.UserTextBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.UserTextBox.Location = New System.Drawing.Point(154, 104)
        Me.UserTextBox.Margin = New System.Windows.Forms.Padding(4)
        Me.UserTextBox.Name = "c_User"
        Me.UserTextBox.Size = New System.Drawing.Size(228, 22)
        Me.UserTextBox.TabIndex = 3
        '
        'Password1TextBox
        '
        Me.Password1TextBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Password1TextBox.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Password1TextBox.Location = New System.Drawing.Point(154, 137)
        Me.Password1TextBox.Margin = New System.Windows.Forms.Padding(4)
        Me.Password1TextBox.Name = "c_Password1"
        Me.Password1TextBox.Size = New System.Drawing.Size(228, 23)
        Me.Password1TextBox.TabIndex = 5
        Me.Password1TextBox.UseSystemPasswordChar = True
        '
        'Password2TextBox
        '
        Me.Password2TextBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Password2TextBox.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Password2TextBox.Location = New System.Drawing.Point(154, 170)
        Me.Password2TextBox.Margin = New System.Windows.Forms.Padding(4)
        Me.Password2TextBox.Name = "c_Password2"
        Me.Password2TextBox.PasswordChar = Global.Microsoft.VisualBasic.ChrW(8226)
        Me.Password2TextBox.Size = New System.Drawing.Size(228, 23)
        Me.Password2TextBox.TabIndex = 7
        Me.Password2TextBox.UseSystemPasswordChar = True
        '
        'CancelButton
        '
        Me.CancelButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CancelButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.CancelButton.Location = New System.Drawing.Point(298, 290)
        Me.CancelButton.Margin = New System.Windows.Forms.Padding(4)
        Me.CancelButton.Name = "Cancel_Button"
        Me.CancelButton.Size = New System.Drawing.Size(84, 29)
        Me.CancelButton.TabIndex = 10
        Me.CancelButton.Text = "Cancel"
        '
        'OkButton
        '
        Me.OkButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.OkButton.Location = New System.Drawing.Point(205, 290)
        Me.OkButton.Margin = New System.Windows.Forms.Padding(4)
        Me.OkButton.Name = "OK_Button"
        Me.OkButton.Size = New System.Drawing.Size(84, 29)
        Me.OkButton.TabIndex = 9
        Me.OkButton.Text = "&Save"
        '
        'ProfileNameTextBox
        '
        Me.ProfileNameTextBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ProfileNameTextBox.Location = New System.Drawing.Point(154, 54)
        Me.ProfileNameTextBox.Margin = New System.Windows.Forms.Padding(4)
        Me.ProfileNameTextBox.Name = "c_ProfileName"
        Me.ProfileNameTextBox.Size = New System.Drawing.Size(228, 22)
        Me.ProfileNameTextBox.TabIndex = 1
        '
        'ProfileNameLabel
        '
        Me.ProfileNameLabel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ProfileNameLabel.AutoSize = True
        Me.ProfileNameLabel.Location = New System.Drawing.Point(10, 57)
        Me.ProfileNameLabel.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.ProfileNameLabel.Name = "c_ProfileNameLabel"
        Me.ProfileNameLabel.Size = New System.Drawing.Size(91, 17)
        Me.ProfileNameLabel.TabIndex = 0
        Me.ProfileNameLabel.Text = "Profile name"
        '
        'UserLabel
        '
        Me.UserLabel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.UserLabel.AutoSize = True
        Me.UserLabel.Location = New System.Drawing.Point(10, 107)
        Me.UserLabel.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.UserLabel.Name = "c_UserLabel"
        Me.UserLabel.Size = New System.Drawing.Size(81, 17)
        Me.UserLabel.TabIndex = 2
        Me.UserLabel.Text = "User name"
        '
        'PasswordLabel1
        '
        Me.PasswordLabel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.PasswordLabel1.AutoSize = True
        Me.PasswordLabel1.Location = New System.Drawing.Point(10, 141)
        Me.PasswordLabel1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.PasswordLabel1.Name = "c_PasswordLabel1"
        Me.PasswordLabel1.Size = New System.Drawing.Size(73, 17)
        Me.PasswordLabel1.TabIndex = 4
        Me.PasswordLabel1.Text = "Password"
        '
        'PasswordLabel2
        '
        Me.PasswordLabel2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.PasswordLabel2.AutoSize = True
        Me.PasswordLabel2.Location = New System.Drawing.Point(10, 174)
        Me.PasswordLabel2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.PasswordLabel2.Name = "c_PasswordLabel2"
        Me.PasswordLabel2.Size = New System.Drawing.Size(124, 17)
        Me.PasswordLabel2.TabIndex = 6
        Me.PasswordLabel2.Text = "Confirm Password"
        '
        'DefaultProfileCheckBox
        '
        Me.DefaultProfileCheckBox.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.DefaultProfileCheckBox.AutoSize = True
        Me.DefaultProfileCheckBox.Location = New System.Drawing.Point(13, 247)
        Me.DefaultProfileCheckBox.Margin = New System.Windows.Forms.Padding(4)
        Me.DefaultProfileCheckBox.Name = "c_DefaultProfile"
        Me.DefaultProfileCheckBox.Size = New System.Drawing.Size(118, 21)
        Me.DefaultProfileCheckBox.TabIndex = 8
        Me.DefaultProfileCheckBox.Text = "Default profile"
        Me.DefaultProfileCheckBox.UseVisualStyleBackColor = True
        '
        'SeparatorLabel
        '
        Me.SeparatorLabel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SeparatorLabel.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.SeparatorLabel.Location = New System.Drawing.Point(-2, 279)
        Me.SeparatorLabel.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.SeparatorLabel.Name = "c_Separator"
        Me.SeparatorLabel.Size = New System.Drawing.Size(400, 2)
        Me.SeparatorLabel.TabIndex = 17
        Me.SeparatorLabel.UseCompatibleTextRendering = True
        '
        'SecureCheckBox
        '
        Me.SecureCheckBox.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.SecureCheckBox.AutoSize = True
        Me.SecureCheckBox.Checked = True
        Me.SecureCheckBox.CheckState = System.Windows.Forms.CheckState.Checked
        Me.SecureCheckBox.Location = New System.Drawing.Point(13, 218)
        Me.SecureCheckBox.Margin = New System.Windows.Forms.Padding(4)
        Me.SecureCheckBox.Name = "c_Secure"
        Me.SecureCheckBox.Size = New System.Drawing.Size(117, 21)
        Me.SecureCheckBox.TabIndex = 8
        Me.SecureCheckBox.Text = "Secure profile"
        Me.SecureCheckBox.UseVisualStyleBackColor = True
        '
        'ProfileDialog
        '
        Me.AcceptButton = Me.OkButton
        Me.AutoScaleDimensions = New System.Drawing.SizeF(120.0!, 120.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        MyBase.CancelButton = Me.CancelButton
        Me.ClientSize = New System.Drawing.Size(396, 328)
        Me.Controls.Add(Me.SeparatorLabel)
        Me.Controls.Add(Me.SecureCheckBox)
        Me.Controls.Add(Me.DefaultProfileCheckBox)
        Me.Controls.Add(Me.PasswordLabel2)
        Me.Controls.Add(Me.PasswordLabel1)
        Me.Controls.Add(Me.UserLabel)
        Me.Controls.Add(Me.ProfileNameLabel)
        Me.Controls.Add(Me.ProfileNameTextBox)
        Me.Controls.Add(Me.CancelButton)
        Me.Controls.Add(Me.OkButton)
        Me.Controls.Add(Me.Password2TextBox)
        Me.Controls.Add(Me.Password1TextBox)
        Me.Controls.Add(Me.UserTextBox)
        Me.DoubleBuffered = True
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "ProfileDialog"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Profile Setup"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents UserTextBox As System.Windows.Forms.TextBox
    Friend WithEvents Password2TextBox As System.Windows.Forms.TextBox
    Friend Shadows WithEvents CancelButton As System.Windows.Forms.Button
    Friend WithEvents OkButton As System.Windows.Forms.Button
    Friend WithEvents ProfileNameTextBox As System.Windows.Forms.TextBox
    Friend WithEvents ProfileNameLabel As System.Windows.Forms.Label
    Friend WithEvents UserLabel As System.Windows.Forms.Label
    Friend WithEvents PasswordLabel1 As System.Windows.Forms.Label
    Friend WithEvents PasswordLabel2 As System.Windows.Forms.Label
    Friend WithEvents Password1TextBox As System.Windows.Forms.TextBox
    Friend WithEvents DefaultProfileCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents SeparatorLabel As System.Windows.Forms.Label
    Friend WithEvents SecureCheckBox As System.Windows.Forms.CheckBox

End Class
