Imports Microsoft.Win32

''' <summary>
''' Keeps the profiles in the registry: secure ("On Top") profiles under the current user, the
''' others under the local machine, the default profile in the settings key.
''' </summary>
Friend Module ProfileStore

	Friend Enum eLang
		Common
		Profile_Manager
	End Enum

	'Hive chosen by the last Add, Edit or On Top click
	Friend ShowOnTop As Boolean
	Friend ProfileChanged As Boolean
	Friend NewProfileRequested As Boolean
	Friend EditProfileRequested As Boolean
	Friend ConnectRequested As Boolean

	Friend ReadOnly Property SettingsKey As RegistryKey
		Get
			Return Registry.CurrentUser.CreateSubKey("Software\" & Application.ProductName)
		End Get
	End Property

	Friend ReadOnly Property UserProfilesKey As RegistryKey
		Get
			Return Registry.CurrentUser.CreateSubKey("Software\" & Application.ProductName & "\Profiles")
		End Get
	End Property

	Friend ReadOnly Property MachineProfilesKey As RegistryKey
		Get
			Return Registry.LocalMachine.CreateSubKey("Software\" & Application.ProductName & "\Profiles")
		End Get
	End Property

	Friend ReadOnly Property ProfileCount As Integer
		Get
			Return UserProfilesKey.SubKeyCount + MachineProfilesKey.SubKeyCount
		End Get
	End Property

	Friend Function GetDefaultProfile() As String
		Return CType(SettingsKey.GetValue("DefaultProfile", Nothing), String)
	End Function

	Friend Sub SetDefaultProfile(ByVal Profile As String)
		SettingsKey.SetValue("DefaultProfile", Profile)
	End Sub

	''' <summary>
	''' Writes the profile to the hive that OnTop picks and removes it from the other one.
	''' ShowErrors tells the user why a save failed; import counts failures instead.
	''' </summary>
	Friend Function SaveProfile(ByVal Profile As String, ByVal User As String, ByVal Password As String, ByVal OnTop As Boolean, ByVal ShowErrors As Boolean) As Boolean
		Try
			If OnTop Then
				MachineProfilesKey.DeleteSubKeyTree(Profile, False)
			Else
				UserProfilesKey.DeleteSubKeyTree(Profile, False)
			End If
			With If(OnTop, UserProfilesKey, MachineProfilesKey).CreateSubKey(Profile)
				.SetValue("UserName", User)
				.SetValue("Password", ProfileCrypto.Encrypt(Password, ProfileCrypto.ProtectionScope.Simple))
			End With
			Return True
		Catch ex As Exception
			If ShowErrors Then ShowMessage("Could not save profile %0.", MsgBoxStyle.Critical, eLang.Profile_Manager, Profile)
			Return False
		End Try
	End Function

	''' <summary>
	''' Reads user name and decrypted password, from the current user's hive first.
	''' </summary>
	Friend Sub LoadProfile(ByVal Profile As String, ByRef User As String, ByRef Password As String, ByVal ShowErrors As Boolean)
		Try
			With If(UserProfilesKey.OpenSubKey(Profile), MachineProfilesKey.OpenSubKey(Profile))
				User = CType(.GetValue("UserName", Nothing), String)
				Password = ProfileCrypto.Decrypt(CType(.GetValue("Password", Nothing), String), ProfileCrypto.ProtectionScope.Simple)
			End With
		Catch ex As Exception
			If ShowErrors Then ShowMessage("Could not load profile %0.", MsgBoxStyle.Critical, eLang.Profile_Manager, Profile)
		End Try
	End Sub

	''' <summary>
	''' No language data ships, so every section gives the text itself with %0 replaced by Value.
	''' </summary>
	Friend Function Lang(ByVal Text As String, ByVal Section As eLang, ByVal Value As String) As String
		Return Replace(Text, "%0", Value)
	End Function

	Friend Function ShowMessage(ByVal Text As String, ByVal Style As MsgBoxStyle, ByVal Section As eLang, ByVal Value As String) As MsgBoxResult
		Return MsgBox(Lang(Text, Section, Value), Style, Application.ProductName)
	End Function

	''' <summary>
	''' Gives every form the program's icon; with HoldLayout the layout waits for AcceptTheme.
	''' </summary>
	Friend Sub ApplyTheme(ByVal Form As Form, ByVal HoldLayout As Boolean)
		If HoldLayout Then Form.SuspendLayout()
		Form.Icon = My.Resources.AppIcon
	End Sub

	Friend Sub AcceptTheme(ByVal Form As Form)
		Form.ResumeLayout(True)
	End Sub

End Module
