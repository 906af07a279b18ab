Option Compare Text

Partial Friend NotInheritable Class ProfileDialog

    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub

    Protected Overrides ReadOnly Property CreateParams As CreateParams
        <System.Security.Permissions.SecurityPermissionAttribute( _
            System.Security.Permissions.SecurityAction.LinkDemand, _
            Flags:=System.Security.Permissions.SecurityPermissionFlag.UnmanagedCode)> _
        Get
            Dim myCp As CreateParams = MyBase.CreateParams
            myCp.ExStyle = myCp.ExStyle Or 33554432 ' WS_EX_COMPOSITED (reduces flicker)
            Return myCp
        End Get
    End Property

    Private Sub Setup(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Keeps the name the dialog opened with, so a save can tell whether the profile was
        ' renamed.
        Me.Tag = ProfileNameTextBox.Text
        ProfileStore.ApplyTheme(Me, True)

        ProfileNameLabel.Text = ProfileStore.Lang("Profile name", ProfileStore.eLang.Profile_Manager, Nothing)
        UserLabel.Text = ProfileStore.Lang("User name", ProfileStore.eLang.Profile_Manager, Nothing)
        PasswordLabel1.Text = ProfileStore.Lang("Password", ProfileStore.eLang.Profile_Manager, Nothing)
        PasswordLabel2.Text = ProfileStore.Lang("Confirm Password", ProfileStore.eLang.Profile_Manager, Nothing)
        SecureCheckBox.Text = ProfileStore.Lang("Secure profile", ProfileStore.eLang.Profile_Manager, Nothing)
        DefaultProfileCheckBox.Text = ProfileStore.Lang("Default profile", ProfileStore.eLang.Profile_Manager, Nothing)

        OkButton.Text = ProfileStore.Lang("&Save", ProfileStore.eLang.Common, Nothing)
        CancelButton.Text = ProfileStore.Lang("Cancel", ProfileStore.eLang.Common, Nothing)

        Call ProfileStore.AcceptTheme(Me)
    End Sub

    ''' <summary>
    ''' Shared by all four text boxes, so the sender is always a TextBox.
    ''' </summary>
    Private Sub SelectText(ByVal sender As Object, ByVal e As System.EventArgs) Handles ProfileNameTextBox.Enter, UserTextBox.Enter, Password1TextBox.Enter, Password2TextBox.Enter
        ' When focus is gained, select all text
        Dim tb As TextBox = sender
        tb.SelectAll()
    End Sub

    ''' <summary>
    ''' Checks run in order and stop at the first failure, leaving the dialog open with focus on the
    ''' field to fix.
    ''' </summary>
    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OkButton.Click
        ' Check form and save profile settings
        If ProfileNameTextBox.Text = vbNullString Then
            ProfileStore.ShowMessage("Profile name cannot be blank.", MsgBoxStyle.Critical, ProfileStore.eLang.Profile_Manager, Nothing)
            ProfileNameTextBox.Focus()
            Exit Sub
        End If

        If UserTextBox.Text = vbNullString Then
            ProfileStore.ShowMessage("User name cannot be blank.", MsgBoxStyle.Critical, ProfileStore.eLang.Profile_Manager, Nothing)
            UserTextBox.Focus()
            Exit Sub
        End If

        If Password1TextBox.Text = vbNullString Then
            ProfileStore.ShowMessage("Passwords cannot be blank.", MsgBoxStyle.Critical, ProfileStore.eLang.Profile_Manager, Nothing)
            Password1TextBox.Focus()
            Exit Sub
        End If

        ' Ordinal comparison is needed here because Option Compare Text would otherwise treat
        ' passwords differing only in letter case as equal.
        If String.CompareOrdinal(Password1TextBox.Text, Password2TextBox.Text) <> 0 Then
            ProfileStore.ShowMessage("Passwords do not match.", MsgBoxStyle.Critical, ProfileStore.eLang.Profile_Manager, Nothing)
            Password1TextBox.Focus()
            Exit Sub
        End If

        ' Delete old profile if renamed
        Dim oldProfile As String = Tag

        ' Under Option Compare Text this test ignores case, so changing only the case of a name
        ' does not delete the old entry. An empty Tag means a new profile, so nothing is deleted.
        If oldProfile <> ProfileNameTextBox.Text AndAlso oldProfile <> vbNullString Then
            Try
                ' The old profile may sit under either key. Each delete is tried on its own, and a
                ' failure (for example, a missing key) is ignored.
                ProfileStore.UserProfilesKey.DeleteSubKeyTree(oldProfile)
            Catch
            End Try
            Try
                ProfileStore.MachineProfilesKey.DeleteSubKeyTree(oldProfile)
            Catch
            End Try
        End If

        ' If this is the only profile (a new or renamed profile is not stored yet),
        '  make it the default profile.
        If ProfileStore.ProfileCount = If(oldProfile = ProfileNameTextBox.Text, 1, 0) Then
            DefaultProfileCheckBox.Checked = True
        End If

        ' If default profile was selected, store it in the default profile registry entry. Otherwise
        '  delete the default profile entry if it points to this profile.
        If DefaultProfileCheckBox.Checked Then
            ProfileStore.SetDefaultProfile(ProfileNameTextBox.Text)
        Else
            Dim tempDefaultProfile As String = ProfileStore.GetDefaultProfile
            If tempDefaultProfile <> vbNullString Then
                ' This match also ignores case, so the default entry is removed even if its stored
                ' name differs from the typed one only in case.
                If tempDefaultProfile = ProfileNameTextBox.Text Then
                    ProfileStore.SettingsKey.DeleteValue("DefaultProfile")
                End If
            End If
        End If

        ' Ensure dialog returns OK so that connection dialog knows a connection is requested immediately
        '  after profile is created.
        DialogResult = DialogResult.OK
        Me.Close()

    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CancelButton.Click
        ' Close the form and let the parent know it was cancelled (to handle ESC keypress)
        DialogResult = DialogResult.Cancel
        ' Clears the pending request flags so a cancel, including one from ESC, starts no new,
        ' edit or connect action.
        ProfileStore.NewProfileRequested = False
        ProfileStore.EditProfileRequested = False
        ProfileStore.ConnectRequested = False
        Close()
    End Sub

    Private Sub ProfileDialog_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        ' Clear fields when the form is disposed
        ProfileNameTextBox.Clear()
        UserTextBox.Clear()
        Password1TextBox.Clear()
        Password2TextBox.Clear()

        ' Focus to profile name field
        ProfileNameTextBox.Focus()
    End Sub

End Class
