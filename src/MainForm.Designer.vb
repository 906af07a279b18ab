<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Friend NotInheritable Class MainForm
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
        Me.TitleLabel = New System.Windows.Forms.Label
        Me.ProfileOption = New System.Windows.Forms.RadioButton
        Me.ProfileComboBox = New System.Windows.Forms.ComboBox
        Me.UserLabel = New System.Windows.Forms.Label
        Me.txtUserName = New System.Windows.Forms.TextBox
        Me.txtLastUserName = New System.Windows.Forms.TextBox
        Me.PasswordLabel = New System.Windows.Forms.Label
        Me.txtPassword = New System.Windows.Forms.TextBox
        Me.ProfileManagerButton = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'TitleLabel
        '
        Me.TitleLabel.Font = New System.Drawing.Font(Me.Font, System.Drawing.FontStyle.Bold)
        Me.TitleLabel.Location = New System.Drawing.Point(12, 12)
        Me.TitleLabel.Name = "TitleLabel"
        Me.TitleLabel.Size = New System.Drawing.Size(360, 20)
        Me.TitleLabel.TabIndex = 0
        '
        'ProfileOption
        '
        Me.ProfileOption.AutoSize = True
        Me.ProfileOption.Checked = True
        Me.ProfileOption.Location = New System.Drawing.Point(12, 46)
        Me.ProfileOption.Name = "ProfileOption"
        Me.ProfileOption.TabIndex = 1
        Me.ProfileOption.TabStop = True
        Me.ProfileOption.Text = "Profile"
        '
        'ProfileComboBox
        '
        Me.ProfileComboBox.Location = New System.Drawing.Point(120, 44)
        Me.ProfileComboBox.Name = "ProfileComboBox"
        Me.ProfileComboBox.Size = New System.Drawing.Size(252, 24)
        Me.ProfileComboBox.TabIndex = 2
        '
        'UserLabel
        '
        Me.UserLabel.AutoSize = True
        Me.UserLabel.Location = New System.Drawing.Point(12, 83)
        Me.UserLabel.Name = "UserLabel"
        Me.UserLabel.TabIndex = 3
        Me.UserLabel.Text = "User name"
        '
        'txtUserName
        '
        Me.txtUserName.Location = New System.Drawing.Point(120, 80)
        Me.txtUserName.Name = "txtUserName"
        Me.txtUserName.Size = New System.Drawing.Size(252, 22)
        Me.txtUserName.TabIndex = 4
        '
        'txtLastUserName
        '
        Me.txtLastUserName.Name = "txtLastUserName"
        Me.txtLastUserName.Visible = False
        '
        'PasswordLabel
        '
        Me.PasswordLabel.AutoSize = True
        Me.PasswordLabel.Location = New System.Drawing.Point(12, 117)
        Me.PasswordLabel.Name = "PasswordLabel"
        Me.PasswordLabel.TabIndex = 5
        Me.PasswordLabel.Text = "Password"
        '
        'txtPassword
        '
        Me.txtPassword.Location = New System.Drawing.Point(120, 114)
        Me.txtPassword.Name = "txtPassword"
        Me.txtPassword.Size = New System.Drawing.Size(252, 22)
        Me.txtPassword.TabIndex = 6
        Me.txtPassword.UseSystemPasswordChar = True
        '
        'ProfileManagerButton
        '
        Me.ProfileManagerButton.Location = New System.Drawing.Point(252, 156)
        Me.ProfileManagerButton.Name = "ProfileManagerButton"
        Me.ProfileManagerButton.Size = New System.Drawing.Size(120, 29)
        Me.ProfileManagerButton.TabIndex = 7
        Me.ProfileManagerButton.Text = "&Profiles..."
        '
        'MainForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(120.0!, 120.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.ClientSize = New System.Drawing.Size(384, 198)
        Me.Controls.Add(Me.TitleLabel)
        Me.Controls.Add(Me.ProfileOption)
        Me.Controls.Add(Me.ProfileComboBox)
        Me.Controls.Add(Me.UserLabel)
        Me.Controls.Add(Me.txtUserName)
        Me.Controls.Add(Me.txtLastUserName)
        Me.Controls.Add(Me.PasswordLabel)
        Me.Controls.Add(Me.txtPassword)
        Me.Controls.Add(Me.ProfileManagerButton)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "MainForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TitleLabel As System.Windows.Forms.Label
    Friend WithEvents ProfileOption As System.Windows.Forms.RadioButton
    Friend WithEvents ProfileComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents UserLabel As System.Windows.Forms.Label
    Friend WithEvents txtUserName As System.Windows.Forms.TextBox
    Friend WithEvents txtLastUserName As System.Windows.Forms.TextBox
    Friend WithEvents PasswordLabel As System.Windows.Forms.Label
    Friend WithEvents txtPassword As System.Windows.Forms.TextBox
    Friend WithEvents ProfileManagerButton As System.Windows.Forms.Button

End Class
