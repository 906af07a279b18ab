<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmProfileEditor
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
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

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.txtProfileUser = New System.Windows.Forms.TextBox
        Me.txtProfilePassword1 = New System.Windows.Forms.TextBox
        Me.txtProfilePassword2 = New System.Windows.Forms.TextBox
        Me.Cancel_Button = New System.Windows.Forms.Button
        Me.OK_Button = New System.Windows.Forms.Button
        Me.txtProfileName = New System.Windows.Forms.TextBox
        Me.lblProfileName = New System.Windows.Forms.Label
        Me.lblUserName = New System.Windows.Forms.Label
        Me.lblProfilePassword1 = New System.Windows.Forms.Label
        Me.lblProfilePassword2 = New System.Windows.Forms.Label
        Me.chkDefaultProfile = New System.Windows.Forms.CheckBox
        Me.SuspendLayout()
        '
        'txtProfileUser
        '
        Me.txtProfileUser.Location = New System.Drawing.Point(140, 89)
        Me.txtProfileUser.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtProfileUser.Name = "txtProfileUser"
        Me.txtProfileUser.Size = New System.Drawing.Size(206, 22)
        Me.txtProfileUser.TabIndex = 3
        '
        'txtProfilePassword1
        '
        Me.txtProfilePassword1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtProfilePassword1.Location = New System.Drawing.Point(140, 125)
        Me.txtProfilePassword1.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtProfilePassword1.Name = "txtProfilePassword1"
        Me.txtProfilePassword1.Size = New System.Drawing.Size(206, 23)
        Me.txtProfilePassword1.TabIndex = 5
        Me.txtProfilePassword1.UseSystemPasswordChar = True
        '
        'txtProfilePassword2
        '
        Me.txtProfilePassword2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtProfilePassword2.Location = New System.Drawing.Point(140, 160)
        Me.txtProfilePassword2.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtProfilePassword2.Name = "txtProfilePassword2"
        Me.txtProfilePassword2.PasswordChar = Global.Microsoft.VisualBasic.ChrW(8226)
        Me.txtProfilePassword2.Size = New System.Drawing.Size(206, 23)
        Me.txtProfilePassword2.TabIndex = 7
        Me.txtProfilePassword2.UseSystemPasswordChar = True
        '
        'Cancel_Button
        '
        Me.Cancel_Button.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel_Button.Location = New System.Drawing.Point(266, 240)
        Me.Cancel_Button.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(84, 29)
        Me.Cancel_Button.TabIndex = 10
        Me.Cancel_Button.Text = "Cancel"
        '
        'OK_Button
        '
        Me.OK_Button.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.OK_Button.Location = New System.Drawing.Point(175, 240)
        Me.OK_Button.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(84, 29)
        Me.OK_Button.TabIndex = 9
        Me.OK_Button.Text = "OK"
        '
        'txtProfileName
        '
        Me.txtProfileName.Location = New System.Drawing.Point(140, 32)
        Me.txtProfileName.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtProfileName.Name = "txtProfileName"
        Me.txtProfileName.Size = New System.Drawing.Size(206, 22)
        Me.txtProfileName.TabIndex = 1
        '
        'lblProfileName
        '
        Me.lblProfileName.AutoSize = True
        Me.lblProfileName.Location = New System.Drawing.Point(9, 36)
        Me.lblProfileName.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblProfileName.Name = "lblProfileName"
        Me.lblProfileName.Size = New System.Drawing.Size(91, 17)
        Me.lblProfileName.TabIndex = 0
        Me.lblProfileName.Text = "Profile Name"
        '
        'lblUserName
        '
        Me.lblUserName.AutoSize = True
        Me.lblUserName.Location = New System.Drawing.Point(9, 92)
        Me.lblUserName.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblUserName.Name = "lblUserName"
        Me.lblUserName.Size = New System.Drawing.Size(81, 17)
        Me.lblUserName.TabIndex = 2
        Me.lblUserName.Text = "User Name"
        '
        'lblProfilePassword1
        '
        Me.lblProfilePassword1.AutoSize = True
        Me.lblProfilePassword1.Location = New System.Drawing.Point(9, 129)
        Me.lblProfilePassword1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblProfilePassword1.Name = "lblProfilePassword1"
        Me.lblProfilePassword1.Size = New System.Drawing.Size(73, 17)
        Me.lblProfilePassword1.TabIndex = 4
        Me.lblProfilePassword1.Text = "Password"
        '
        'lblProfilePassword2
        '
        Me.lblProfilePassword2.AutoSize = True
        Me.lblProfilePassword2.Location = New System.Drawing.Point(9, 164)
        Me.lblProfilePassword2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblProfilePassword2.Name = "lblProfilePassword2"
        Me.lblProfilePassword2.Size = New System.Drawing.Size(124, 17)
        Me.lblProfilePassword2.TabIndex = 6
        Me.lblProfilePassword2.Text = "Confirm Password"
        '
        'chkDefaultProfile
        '
        Me.chkDefaultProfile.AutoSize = True
        Me.chkDefaultProfile.Location = New System.Drawing.Point(12, 200)
        Me.chkDefaultProfile.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.chkDefaultProfile.Name = "chkDefaultProfile"
        Me.chkDefaultProfile.Size = New System.Drawing.Size(118, 21)
        Me.chkDefaultProfile.TabIndex = 8
        Me.chkDefaultProfile.Text = "Default Profile"
        Me.chkDefaultProfile.UseVisualStyleBackColor = True
        '
        'frmProfileEditor
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(120.0!, 120.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(362, 279)
        Me.Controls.Add(Me.chkDefaultProfile)
        Me.Controls.Add(Me.lblProfilePassword2)
        Me.Controls.Add(Me.lblProfilePassword1)
        Me.Controls.Add(Me.lblUserName)
        Me.Controls.Add(Me.lblProfileName)
        Me.Controls.Add(Me.txtProfileName)
        Me.Controls.Add(Me.Cancel_Button)
        Me.Controls.Add(Me.OK_Button)
        Me.Controls.Add(Me.txtProfilePassword2)
        Me.Controls.Add(Me.txtProfilePassword1)
        Me.Controls.Add(Me.txtProfileUser)
        Me.DoubleBuffered = True
        Me.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmProfileEditor"
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Remote Desktop Profile"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtProfileUser As System.Windows.Forms.TextBox
    Friend WithEvents txtProfilePassword2 As System.Windows.Forms.TextBox
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents txtProfileName As System.Windows.Forms.TextBox
    Friend WithEvents lblProfileName As System.Windows.Forms.Label
    Friend WithEvents lblUserName As System.Windows.Forms.Label
    Friend WithEvents lblProfilePassword1 As System.Windows.Forms.Label
    Friend WithEvents lblProfilePassword2 As System.Windows.Forms.Label
    Friend WithEvents txtProfilePassword1 As System.Windows.Forms.TextBox
    Friend WithEvents chkDefaultProfile As System.Windows.Forms.CheckBox

End Class
