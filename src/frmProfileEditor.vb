#Region "Imports"
Imports Microsoft.Win32
#End Region

Public Class frmProfileEditor

#Region "Protected Properties"

'''<summary>
'''Enables composited painting of the window to reduce flicker
'''</summary>
Protected Overrides ReadOnly Property CreateParams() As System.Windows.Forms.CreateParams
    <System.Security.Permissions.SecurityPermission(System.Security.Permissions.SecurityAction.LinkDemand, Flags:=System.Security.Permissions.SecurityPermissionFlag.UnmanagedCode)> _
    Get
        Dim cp As CreateParams = MyBase.CreateParams
        ' The extra style bit is OR-ed onto the base form's extended styles, so any styles the
        ' base class already sets are kept.
        cp.ExStyle = cp.ExStyle Or &H2000000
        Return cp
    End Get
End Property

#End Region

#Region "Private Methods"

'''<summary>
'''Sets the icon, remembers the original profile name and applies the common form settings
'''</summary>
Private Sub frmProfileEditor_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
    With Me
        .Icon = My.Resources.AppIcon
        ' Tag keeps the profile name as it was when the form opened, and Button_Save compares
        ' against it to spot a rename. If the form opens with an empty name, no old profile is
        ' deleted on save.
        .Tag = txtProfileName.Text
        ProfileStore.ApplyTheme(Me, False)
        .Refresh()
    End With
End Sub

'''<summary>
'''Selects the whole text of the focused text box
'''</summary>
Private Sub control_Focus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtProfileName.Enter, txtProfileUser.Enter, txtProfilePassword1.Enter, txtProfilePassword2.Enter
    ' This handler is only wired to the Enter events of the four text boxes, so the sender is
    ' always a TextBox.
    Dim control As TextBox = sender
    control.SelectAll()
End Sub

''' <Summary>
''' Check Every Control and save data or return error message
''' </Summary>
Private Sub Button_Save(ByVal sender As Object, ByVal e As System.EventArgs) Handles OK_Button.Click
    ' The checks run in order, and only the first failing one is reported. The dialog stays open
    ' with focus on that field. In VB, an empty Text compares equal to Nothing.
    If txtProfileName.Text = Nothing Then 'Controll Panel Name
        MsgBox(My.Resources.TXT_PROFILE_NAME, MsgBoxStyle.Critical, Application.ProductName)
        txtProfileName.Focus()
    ElseIf txtProfileUser.Text = Nothing Then 'Controll Panel User
        MsgBox(My.Resources.TXT_USERNAME, MsgBoxStyle.Critical, Application.ProductName)
        txtProfileUser.Focus()
    ElseIf txtProfilePassword1.Text = Nothing Then 'Controll Panel Password1
        MsgBox(My.Resources.TXT_PROFILE_PASSWORD, MsgBoxStyle.Critical, Application.ProductName)
        txtProfilePassword1.Focus()
    ElseIf txtProfilePassword1.Text <> txtProfilePassword2.Text Then 'Controll Panel Passwords no match
        MsgBox(My.Resources.TXT_PASSWORD_MISMATCH, MsgBoxStyle.Critical, Application.ProductName)
        ' Both password boxes are emptied so the user has to retype the password and its
        ' confirmation.
        txtProfilePassword1.Clear()
        txtProfilePassword2.Clear()
        txtProfilePassword1.Focus()
    Else
        ' This encrypted copy is decrypted again at the end of the save to fill the main form's
        ' password box.
        Dim password_enc As String = ProfileCrypto.Encrypt(txtProfilePassword1.Text, ProfileCrypto.ProtectionScope.Simple)
        ProfileStore.SaveProfile(txtProfileName.Text, txtProfileUser.Text, txtProfilePassword1.Text, True, True)

        ' On a rename, the old profile's registry subtree is removed only after the new name has
        ' been saved. Any error, such as a missing key, is ignored.
        If CStr(Me.Tag) <> txtProfileName.Text Then
            If CStr(Me.Tag) <> Nothing Then
                Try
                    ProfileStore.UserProfilesKey.DeleteSubKeyTree(CStr(Me.Tag))
                Catch
                End Try
            End If
        End If

        ' If the saved profile is the only one, it becomes the default whatever the checkbox
        ' showed.
        If ProfileStore.UserProfilesKey.SubKeyCount = 1 Then
            chkDefaultProfile.Checked = True
        End If

        If chkDefaultProfile.Checked Then
            ProfileStore.SettingsKey.SetValue("DefaultProfile", txtProfileName.Text)
        ElseIf CStr(ProfileStore.SettingsKey.GetValue("DefaultProfile", Nothing)) <> Nothing AndAlso CStr(ProfileStore.SettingsKey.GetValue("DefaultProfile", Nothing)) = txtProfileName.Text Then
            ProfileStore.SettingsKey.DeleteValue("DefaultProfile", False)
        End If

        With ApplicationHost.Forms.MainForm
            ProfileStore.LoadProfile(txtProfileName.Text, .txtUserName.Text, Nothing, True)
            .txtLastUserName.Text = .txtUserName.Text
            .txtPassword.Text = ProfileCrypto.Decrypt(password_enc, ProfileCrypto.ProtectionScope.Simple)
        End With
        ' The caller of ShowDialog sees OK only after a successful save. Cancel_Button returns
        ' Cancel instead.
        DialogResult = Windows.Forms.DialogResult.OK
        Close()
    End If
End Sub

''' <Summary>
''' Get Action if Cancel Button is clicked
''' </Summary>
Private Sub Button_Cancel(ByVal sender As Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
    DialogResult = Windows.Forms.DialogResult.Cancel
    Close()
End Sub

''' <summary>
''' Empties all four boxes and puts focus back on the profile name.
''' </summary>
Private Sub Button_Clear(ByVal sender As Object, ByVal e As System.EventArgs)
    txtProfileName.Clear()
    txtProfileUser.Clear()
    txtProfilePassword1.Clear()
    txtProfilePassword2.Clear()
    txtProfileName.Focus()
End Sub

#End Region

End Class
