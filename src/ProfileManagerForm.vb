' Shows every stored profile from the per-user and machine-wide registry keys in a grid and lets
' the user add, edit, delete, import and export them. UpdateProfileGrid rebuilds the grid from the
' registry and is called again after each change, so the grid always mirrors the registry rather
' than being edited row by row. Add and edit both go through the shared ProfileDialog, and the
' on-top choice is carried between them in ProfileStore.ShowOnTop, which SaveProfile then
' receives. Option Compare Text makes every string comparison here case-insensitive, including the
' default-profile and combo-box matches.
Option Compare Text

Imports System.Xml

Partial Friend NotInheritable Class ProfileManagerForm

#Region "MSForms stuff, Load procedure"

	'Prevents flickering when repainting child controls; I love this solution, because it works and is just one line :)))
	Protected Overrides ReadOnly Property CreateParams As System.Windows.Forms.CreateParams
		<System.Security.Permissions.SecurityPermission(System.Security.Permissions.SecurityAction.LinkDemand, Flags:=System.Security.Permissions.SecurityPermissionFlag.UnmanagedCode)> Get
			Dim Params As System.Windows.Forms.CreateParams = MyBase.CreateParams
			' The style bit is ORed in so that the extended styles already set by the base class
			' are kept.
			Params.ExStyle = Params.ExStyle Or &H2000000
			Return Params
		End Get
	End Property

	Private Sub ProfileManagerForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
		ProfileStore.ApplyTheme(Me, True)

		'Override extra padding HACK
		With ProfileGrid.RowTemplate.DefaultCellStyle
			' The left padding equals the header cell's content offset, so cell text starts at the
			' same x position as the header text above it.
			.Padding = New System.Windows.Forms.Padding(ProfileGrid.Columns(0).HeaderCell.ContentBounds.X, 3, 0, 3)
		End With

		'Translations #########################################################################################################################

		Text = ProfileStore.Lang("Profile Manager", ProfileStore.eLang.Profile_Manager, Nothing)
		AddButton.Text = ProfileStore.Lang("Add", ProfileStore.eLang.Common, Nothing)
		EditButton.Text = ProfileStore.Lang("Edit", ProfileStore.eLang.Common, Nothing)
		DeleteButton.Text = ProfileStore.Lang("Delete", ProfileStore.eLang.Common, Nothing)
		CloseButton.Text = ProfileStore.Lang("Close", ProfileStore.eLang.Common, Nothing)
		ProfileColumn.HeaderText = ProfileStore.Lang("Profile", ProfileStore.eLang.Profile_Manager, Nothing)
		UserNameColumn.HeaderText = ProfileStore.Lang("User Name", ProfileStore.eLang.Profile_Manager, Nothing)
		PasswordColumn.HeaderText = ProfileStore.Lang("Password", ProfileStore.eLang.Profile_Manager, Nothing)
		SecureColumn.HeaderText = ProfileStore.Lang("On Top", ProfileStore.eLang.Profile_Manager, Nothing)
		DefaultProfileColumn.HeaderText = ProfileStore.Lang("Default", ProfileStore.eLang.Profile_Manager, Nothing)
		ContextMenu.Items(0).Text = ProfileStore.Lang("Edit Profile", ProfileStore.eLang.Profile_Manager, Nothing)
		ContextMenu.Items(1).Text = ProfileStore.Lang("Delete", ProfileStore.eLang.Profile_Manager, Nothing)
		ExportButton.Text = ProfileStore.Lang("Export", ProfileStore.eLang.Common, Nothing)
		ImportButton.Text = ProfileStore.Lang("Import", ProfileStore.eLang.Common, Nothing)

		'Taskleiste ###########################################################################################################################

		MainForm.DrawText(Me, Text, My.Resources.RdpImage, 40, 12)

		'Load List ############################################################################################################################

		UpdateProfileGrid()

		ProfileStore.AcceptTheme(Me)
	End Sub

#End Region

#Region "Form functions"

	Private Sub UpdateProfileGrid()
		Dim List As New List(Of String)
		Dim Item As String

		'Create sorted table of all profiles (current user and local machine)
		With List
			' Names from both keys are merged before sorting, so user and machine profiles are
			' interleaved alphabetically; a name present in both keys appears twice.
			.AddRange(ProfileStore.UserProfilesKey.GetSubKeyNames())
			.AddRange(ProfileStore.MachineProfilesKey.GetSubKeyNames())
			.Sort()
		End With

		'Write data to table
		ProfileGrid.Rows.Clear()

		For Each Item In List
			' With Option Compare Text, comparing to Nothing matches the empty string, so empty
			' subkey names get no row.
			If Not (Item = Nothing) Then
				ProfileGrid.Rows.Add()
				With ProfileGrid.Rows(ProfileGrid.Rows.Count - 1)
					.Cells(0).Value = Item
					'User name
					Dim Key As Microsoft.Win32.RegistryKey = ProfileStore.UserProfilesKey.OpenSubKey(Item, False)
					' The user key is tried first, so a name found in both keys shows the user
					' entry's data in both of its rows. The On Top column is not read from the
					' registry: it is True exactly when the profile lives under the user key.
					If Key IsNot Nothing Then
						.Cells(1).Value = CType(Key.GetValue("UserName", Nothing), String)
						.Cells(3).Value = True
					Else
						Key = ProfileStore.MachineProfilesKey.OpenSubKey(Item)
						.Cells(1).Value = CType(Key.GetValue("UserName", Nothing), String)
						.Cells(3).Value = False
					End If
					Key.Close()
					'Password
					.Cells(2).Value = StrDup(8, Chr(164))
					.ContextMenuStrip = ContextMenu
					'On Top
					.Cells(3).Style.Alignment = DataGridViewContentAlignment.MiddleCenter
					'Default Profile
					.Cells(4).Style.Alignment = DataGridViewContentAlignment.MiddleCenter
					If Item = ProfileStore.GetDefaultProfile() Then
						.Cells(4).Value = True
					End If
					' The row matching the main form's current profile gets selected, so the grid
					' opens on the profile in use.
					If Item = ApplicationHost.Forms.MainForm.ProfileComboBox.Text Then
						.Cells(0).Selected = True
					End If
				End With
			End If
		Next

		'Disable/enable edit and delete button
		If ProfileGrid.Rows.Count = 0 Then
			DeleteButton.Enabled = False
			EditButton.Enabled = False
		Else
			DeleteButton.Enabled = True
			EditButton.Enabled = True
		End If

		ProfileGrid.Select()
	End Sub

	Private Sub AddButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AddButton.Click
		Dim ProfileName As String
		Dim SettingsForm As ProfileDialog = ApplicationHost.Forms.ProfileDialog
		'Taskbar icon
		SettingsForm.Text = ProfileStore.Lang("Add Profile", ProfileStore.eLang.Profile_Manager, Nothing)
		MainForm.DrawText(ApplicationHost.Forms.ProfileDialog, ApplicationHost.Forms.ProfileDialog.Text, My.Resources.RdpImage, 30, 10)
		SettingsForm.ProfileNameTextBox.Focus()
		' ShowOnTop is updated from the checkbox after the dialog closes, even when it was
		' cancelled, so the last on-top choice carries over to the next add or edit.
		SettingsForm.ShowDialog()

		'Set globally to allow multiple additions
		If SettingsForm.SecureCheckBox.CheckState = CheckState.Checked Then
			ProfileStore.ShowOnTop = True
		Else
			ProfileStore.ShowOnTop = False
		End If

		ProfileName = SettingsForm.ProfileNameTextBox.Text

		If (SettingsForm.DialogResult = DialogResult.OK) Then
			'Add profile to registry
			ProfileStore.SaveProfile(SettingsForm.ProfileNameTextBox.Text, SettingsForm.UserTextBox.Text, SettingsForm.Password1TextBox.Text, ProfileStore.ShowOnTop, True)

			'Add profile to ComboBox on main form
			With ApplicationHost.Forms.MainForm.ProfileComboBox
				.Items.Add(ProfileName)
				.Text = ProfileName
				.Focus()
			End With

			'Set profile as default if it is the only profile
			If ProfileStore.ProfileCount = 1 Then
				ProfileStore.SetDefaultProfile(ProfileName)
			End If

			UpdateProfileGrid()
		End If

		' The dialog instance is disposed after each use, whatever the dialog result was.
		SettingsForm.Dispose()
		SettingsForm = Nothing
	End Sub

	Private Sub EditButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EditButton.Click, EditMenuItem.Click
		'Edit selected profile
		ShowProfileEditor(ProfileGrid.CurrentRow.Cells(0).FormattedValue.ToString, False)
	End Sub

	Private Sub ProfileGrid_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles ProfileGrid.CellContentClick
		Dim Profile As String = ProfileGrid.CurrentRow.Cells(0).FormattedValue.ToString

		' RowIndex -1 is the header row, so header clicks are ignored. The profile name comes from
		' CurrentRow, which the click has moved to the clicked row.
		If e.ColumnIndex = 4 AndAlso Not (e.RowIndex = -1) Then 'DefaultProfile
			'Make all boxes empty (= default profile not set) and check current box (= set)
			ProfileStore.SetDefaultProfile(Profile)
			For Each TempRow As DataGridViewRow In ProfileGrid.Rows
				TempRow.Cells(4).Value = False
			Next

			ProfileGrid.CurrentRow.Cells(4).Value = True
		ElseIf e.ColumnIndex = 3 AndAlso Not (e.RowIndex = -1) Then 'Secure
			'Invert "OnTop-status"
			If CType(ProfileGrid.CurrentRow.Cells(3).Value, Boolean) = False Then
				ProfileGrid.CurrentRow.Cells(3).Value = True
				ProfileStore.ShowOnTop = True
			Else
				ProfileGrid.CurrentRow.Cells(3).Value = False
				ProfileStore.ShowOnTop = False
			End If
			' Silent mode saves the profile at once with the toggled ShowOnTop value, without
			' showing the dialog.
			ShowProfileEditor(Profile, True)
		End If
	End Sub

	Private Sub ProfileGrid_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles ProfileGrid.CellDoubleClick
		If Not (e.RowIndex = -1) Then
			ShowProfileEditor(ProfileGrid.CurrentRow.Cells(0).FormattedValue.ToString, False)
		End If
	End Sub

	''' <summary>
	''' Loads the profile into the shared dialog, shows it unless SilentMode is set, and saves the
	''' result under the name left in the name box. In silent mode the save happens even though the
	''' dialog was never shown.
	''' </summary>
	Friend Sub ShowProfileEditor(ByVal Profile As String, ByVal SilentMode As Boolean)
		'SilentMode skips the dialog and is used to commit SecureColumn checks

		Dim DefProfile As String
		Dim SettingsForm As ProfileDialog = ApplicationHost.Forms.ProfileDialog
		'Taskbar icon
		SettingsForm.Text = ProfileStore.Lang("Edit Profile", ProfileStore.eLang.Profile_Manager, Nothing)

		'Load stored user name and password
		If Me.Visible Then
			' The user name and password are only loaded while this form is visible, so a call
			' made while it is hidden saves whatever the dialog boxes already hold.
			ProfileStore.LoadProfile(Profile, SettingsForm.UserTextBox.Text, SettingsForm.Password1TextBox.Text, True)
		End If

		SettingsForm.ProfileNameTextBox.Text = Profile
		'Don't show dialog if requested -> is silent mode
		If SilentMode = False Then
			MainForm.DrawText(ApplicationHost.Forms.ProfileDialog, ApplicationHost.Forms.ProfileDialog.Text, My.Resources.RdpImage, 30, 10)

			' When the main form is hidden, the dialog gets its own taskbar entry and icon, and
			' the product name as its title.
			If Not ApplicationHost.Forms.MainForm.Visible Then
				SettingsForm.ShowIcon = True
				SettingsForm.ShowInTaskbar = True
				SettingsForm.Text = Application.ProductName
			End If

			' Pre-filling the confirmation box with the stored password means an unchanged
			' password passes the dialog's match.
			SettingsForm.Password2TextBox.Text = SettingsForm.Password1TextBox.Text

			DefProfile = ProfileStore.GetDefaultProfile()
			' AndAlso binds tighter than OrElse, so the box is ticked when the stored default
			' equals this profile or when it is the only profile. For example, with three profiles
			' and the default "Home", editing "Work" leaves the box unticked.
			If Not (DefProfile = Nothing) AndAlso (DefProfile = Profile) OrElse ProfileStore.ProfileCount = 1 Then
				SettingsForm.DefaultProfileCheckBox.Checked = True
			End If

			SettingsForm.ShowDialog()

			'Set globally to allow multiple edits
			If SettingsForm.SecureCheckBox.CheckState = CheckState.Checked Then
				ProfileStore.ShowOnTop = True
			Else
				ProfileStore.ShowOnTop = False
			End If
		End If

		If (SettingsForm.DialogResult = DialogResult.OK) OrElse SilentMode Then
			Profile = ApplicationHost.Forms.ProfileDialog.ProfileNameTextBox.Text

			'Write new values to registry
			ProfileStore.SaveProfile(SettingsForm.ProfileNameTextBox.Text, SettingsForm.UserTextBox.Text, SettingsForm.Password1TextBox.Text, ProfileStore.ShowOnTop, True)

			' ProfileChanged is set in both silent and normal mode, but the main form and grid are
			' refreshed only in normal mode.
			ProfileStore.ProfileChanged = True
			If Not SilentMode Then
				'Refresh main form
				With ApplicationHost.Forms.MainForm
					.TitleLabel.Text = .ProfileComboBox.Text
					.ProfileOption.Checked = True
				End With

				'Update datagrid
				UpdateProfileGrid()
			End If
		End If

		' The dialog is disposed only while this form is visible.
		If Me.Visible Then
			SettingsForm.Dispose()
		End If
		SettingsForm = Nothing
	End Sub

	Private Sub DeleteButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeleteButton.Click, DeleteMenuItem.Click
		' CurrentCellAddress.Y is the row index of the current cell. DeleteProfile uses it
		' afterwards to restore the selection.
		DeleteProfile(ProfileGrid.CurrentCellAddress.Y)
	End Sub

	Private Sub DeleteProfile(ByVal SelectedIndex As Integer)
		Dim Profile As String = ProfileGrid.CurrentRow.Cells(0).FormattedValue.ToString
		Dim Result As MsgBoxResult = ProfileStore.ShowMessage("Delete profile ?", MsgBoxStyle.YesNo Or MsgBoxStyle.Exclamation Or MsgBoxStyle.DefaultButton2, ProfileStore.eLang.Profile_Manager, Application.ProductName)

		If Result = MsgBoxResult.Yes Then
			'Delete entries
			'Users
			Try
				' A profile lives under one key only, so deleting from the other key fails. Both
				' errors are swallowed, so either key may hold it.
				ProfileStore.UserProfilesKey.DeleteSubKeyTree(Profile)
			Catch
			End Try
			'All Users
			Try
				ProfileStore.MachineProfilesKey.DeleteSubKeyTree(Profile)
			Catch
			End Try
			'Default Profile
			Dim DefProfile As String = ProfileStore.GetDefaultProfile()
			If Not (DefProfile = Nothing) AndAlso (DefProfile = Profile) Then
				' The DefaultProfile value is removed only when it names the deleted profile, so
				' it never points at a missing key.
				ProfileStore.SettingsKey.DeleteValue("DefaultProfile")
			End If

			'If only one profile exists it is selected as default automatically...
			If ProfileStore.ProfileCount = 1 Then
				' When one profile remains, it becomes the default. Its name is taken from
				' whichever key still has a subkey.
				If ProfileStore.UserProfilesKey.SubKeyCount = 1 Then
					ProfileStore.SetDefaultProfile(ProfileStore.UserProfilesKey.GetSubKeyNames()(0))
				Else
					ProfileStore.SetDefaultProfile(ProfileStore.MachineProfilesKey.GetSubKeyNames()(0))
				End If
			End If

			'Kill entry from lists
			With ApplicationHost.Forms.MainForm
				.ProfileComboBox.Items.Remove(Profile)

				'Update List-entries
				.CreateList()
				.LoadListEntries()
			End With

			'Update datagrid
			UpdateProfileGrid()

			'Set focus to SelectedIndex
			Dim RowCount As Integer = ProfileGrid.Rows.Count
			' Keeps the selection at the same position after the grid is rebuilt. With three rows
			' and the last one (index 2) deleted, RowCount 2 equals SelectedIndex, so index 1 is
			' selected; deleting index 0 selects the new index 0, which is the row that moved up.
			If RowCount = 0 Then
				'Nothing to select
			ElseIf RowCount = 1 Then
				ProfileGrid(0, 0).Selected = True
			ElseIf RowCount = SelectedIndex Then
				ProfileGrid(0, SelectedIndex - 1).Selected = True
			Else
				ProfileGrid(0, SelectedIndex).Selected = True
			End If
		End If
	End Sub

	Private Sub ProfileGrid_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ProfileGrid.KeyDown
		' Enter picks the current profile for the main form and closes the manager.
		If e.KeyCode = Keys.Enter Then
			With ApplicationHost.Forms.MainForm.ProfileComboBox
				.Text = ProfileGrid.CurrentRow.Cells(0).FormattedValue.ToString
				.Focus()
			End With
			Me.Close()
		End If
	End Sub

	Private Sub ProfileGrid_CellMouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles ProfileGrid.CellMouseDown
		If e.Button = Windows.Forms.MouseButtons.Right AndAlso Not (e.RowIndex = -1) Then
			' Makes a right-clicked row current before the context menu opens, because Edit and
			' Delete act on CurrentRow and not on the clicked row.
			ProfileGrid.CurrentCell = ProfileGrid.Item(e.ColumnIndex, e.RowIndex)
		End If
	End Sub

	Private Sub ProfileGrid_RowPrePaint(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowPrePaintEventArgs) Handles ProfileGrid.RowPrePaint
		' Clearing the Focus flag stops the grid from drawing the dotted focus rectangle on rows.
		e.PaintParts = e.PaintParts And Not DataGridViewPaintParts.Focus
	End Sub

	Private Sub CloseButton_Click() Handles CloseButton.Click
		With Me
			.Close()
			.DialogResult = Windows.Forms.DialogResult.OK
		End With
	End Sub

	Private Sub ImportButton_Click() Handles ImportButton.Click
		With ImportDialog
			.Filter = ProfileStore.Lang("XML-Dateien|*.xml", ProfileStore.eLang.Common, Application.ProductName)

			If .ShowDialog() = Windows.Forms.DialogResult.OK Then
				Try
					Dim XtrDoc As New XmlDocument
					' With no resolver, the document cannot load external DTDs or entities.
					XtrDoc.XmlResolver = Nothing
					XtrDoc.Load(ImportDialog.FileName)
					' Profile elements are found at any depth, not only directly under the root.
					Dim PNodeList As XmlNodeList = XtrDoc.GetElementsByTagName("Profile") 'Profile-nodes

					Dim ProfilesImported As Integer = 0

					'Go through all profile nodes and find data
					For Each Node As Xml.XmlNode In PNodeList
						Dim Profile As String = Nothing
						Dim User As String = Nothing
						Dim Password As String = Nothing
						Dim Secure As String = Nothing

						For Each SubNode As Xml.XmlNode In Node.ChildNodes
							With SubNode
								Select Case .Name
									Case "Name"
										Profile = .InnerText

									Case "Username"
										User = .InnerText

									Case "Password"
										' The password is decrypted with the same Simple scope
										' that export encrypts with. An empty result leaves
										' Password empty, so the profile fails the completeness
										' check below.
										Password = ProfileCrypto.Decrypt(.InnerText, ProfileCrypto.ProtectionScope.Simple)
										If Password = Nothing Then Continue For

									Case "OnTop"
										Secure = .InnerText
								End Select
							End With
						Next

						' All four fields must be non-empty, otherwise the profile is skipped
						' silently and not counted.
						If Not (Profile = Nothing OrElse User = Nothing OrElse Password = Nothing OrElse Secure = Nothing) Then
							' CBool accepts the "True"/"False" text that export writes. Any other
							' text throws and jumps to the Catch, which stops the loop; profiles
							' saved before that point stay saved, and no count message is shown.
							' Only saves that return True are counted.
							If ProfileStore.SaveProfile(Profile, User, Password, CBool(Secure), False) Then ProfilesImported += 1
						End If
					Next

					' The count picks the message: zero, singular or plural. The number itself is
					' passed as the last argument.
					Select Case ProfilesImported
						Case 0
							ProfileStore.ShowMessage("No profiles imported. Check data and try again.", MsgBoxStyle.Exclamation, ProfileStore.eLang.Profile_Manager, CStr(ProfilesImported))

						Case 1
							ProfileStore.ShowMessage("%0 profile imported.", MsgBoxStyle.Information, ProfileStore.eLang.Profile_Manager, CStr(ProfilesImported))

						Case Else
							ProfileStore.ShowMessage("%0 profiles imported.", MsgBoxStyle.Information, ProfileStore.eLang.Profile_Manager, CStr(ProfilesImported))
					End Select
				Catch ex As Exception
					ProfileStore.ShowMessage("Could not import profiles.", MsgBoxStyle.Critical, ProfileStore.eLang.Profile_Manager, "Error: " & ex.Message)
				End Try

				' The grid is rebuilt even after a failed import, because earlier profiles may
				' already have been saved.
				UpdateProfileGrid()
			End If

			' The file name is cleared so the next import does not open with the last path.
			.FileName = Nothing
			.Dispose()
		End With
	End Sub

	Private Sub ExportButton_Click() Handles ExportButton.Click
		With ExportDialog
			.Filter = ProfileStore.Lang("XML-Dateien|*.xml", ProfileStore.eLang.Common, Application.ProductName)
			.FileName = ProfileStore.Lang("Profiles", ProfileStore.eLang.Profile_Manager, Application.ProductName)

			If .ShowDialog() = Windows.Forms.DialogResult.OK Then
				Try
					' The file is written as UTF-16 (Encoding.Unicode), and the Using block closes
					' it even when a write throws.
					Using XtrWriter As New XmlTextWriter(ExportDialog.FileName, System.Text.Encoding.Unicode)
						With XtrWriter
							.Formatting = Xml.Formatting.Indented
							.WriteStartDocument()
							.WriteComment("Profiles from " & Application.ProductName & "Profiles from ")
							.WriteStartElement("RDP")

							'Read out each profile and write to file
							For Each Row As DataGridViewRow In ProfileGrid.Rows
								Dim Profile As String = Row.Cells(0).FormattedValue.ToString
								Dim User As String = Nothing
								Dim Password As String = Nothing
								ProfileStore.LoadProfile(Profile, User, Password, False)

								.WriteStartElement("Profile")
								.WriteStartElement("Name")
								.WriteString(Profile)
								.WriteEndElement()
								.WriteStartElement("Username")
								.WriteString(User)
								.WriteEndElement()
								.WriteStartElement("Password")
								' The password is encrypted with the Simple scope, which is the
								' scope import decrypts with.
								.WriteString(ProfileCrypto.Encrypt(Password, ProfileCrypto.ProtectionScope.Simple))
								.WriteEndElement()
								.WriteStartElement("OnTop")
								' The checkbox cell's formatted value gives "True" or "False", the
								' form that import turns back into a Boolean with CBool.
								.WriteString(Row.Cells(3).FormattedValue.ToString)
								.WriteEndElement()
								.WriteEndElement()
							Next

							.WriteEndElement()
							.WriteEndDocument()
							.Close()
						End With
					End Using

					ProfileStore.ShowMessage("Profiles saved successfully", MsgBoxStyle.Information, ProfileStore.eLang.Profile_Manager, Nothing)
				Catch ex As Exception
					ProfileStore.ShowMessage("Error while exporting profiles", MsgBoxStyle.Critical, ProfileStore.eLang.Profile_Manager, "Error: " & ex.Message)
				End Try
			End If

			.Dispose()
		End With
	End Sub

#End Region

End Class
