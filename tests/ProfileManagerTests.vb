''' <summary>
''' Exercises the profile manager window through its buttons, grid cells and keys, with Answer
''' filling the dialogs, message boxes and file dialogs it opens. Store seeds beta in the local
''' machine hive and alpha in the current user's hive, with beta as the default. Load reads a
''' profile back as user/password. After each action the tests check the hives, the default profile,
''' the grid rows and the main window's list.
''' </summary>
Public Class ProfileManagerTests
	Inherits FormTest

	Private Sub Store()
		ProfileStore.SaveProfile("beta", "bob", "pw2", False, False)
		ProfileStore.SaveProfile("alpha", "alice", "pw1", True, False)
		ProfileStore.SetDefaultProfile("beta")
		' The main window is shown last so that its Load runs CreateList over both stored profiles
		' and LoadListEntries selects beta.
		Main.Show()
	End Sub

	Private Function Load(ByVal Profile As String) As String
		Dim User As String = Nothing, Password As String = Nothing
		ProfileStore.LoadProfile(Profile, User, Password, False)
		Return User & "/" & Password
	End Function

	<Fact>
	Public Sub MainWindowButtonOpensTheManagerWithBothHivesSorted()
		Store()
		Dim Rows As String() = Nothing, Preselected As Boolean, Header As Image = Nothing

		Answer(AddressOf Main.ProfileManagerButton.PerformClick,
			   Sub(Manager)
				   Rows = Grid(Manager)
				   Preselected = DirectCast(Manager, ProfileManagerForm).ProfileGrid(0, 1).Selected
				   Header = Manager.BackgroundImage
				   Manager.Close()
			   End Sub)

		' CreateList merges and sorts both hives, so alpha comes before beta even though beta was
		' saved first. The fourth column shows the hive (True for the current user's) and the
		' fifth shows the default.
		Assert.Equal({"alpha|alice|" & Mask & "|True|False", "beta|bob|" & Mask & "|False|True"}, Rows)
		Assert.True(Preselected)
		Assert.NotNull(Header)
	End Sub

	<Fact>
	Public Sub AddChecksInOrderAndStoresInTheChosenHive()
		Main.Show()
		Dim Manager As ProfileManagerForm = OpenManager()
		Dim Focused As New List(Of String)
		' Wraps a step so that it first records which control has focus each time the dialog
		' returns after a fault message.
		Dim Noted As Func(Of Action(Of Form), Action(Of Form)) =
			Function([Step]) Sub(Form)
								 Focused.Add(Form.ActiveControl.Name)
								 [Step](Form)
							 End Sub

		' After each faulty Fill its message box comes to the top. When the box closes, the dialog
		' is the top window again; because it differs from the last window seen, Answer counts it
		' as new and gives it the next step.
		Answer(AddressOf Manager.AddButton.PerformClick,
			   Fill("", "", "", ""), Reply(DialogResult.OK),
			   Noted(Fill("alpha", "", "", "")), Reply(DialogResult.OK),
			   Noted(Fill("alpha", "alice", "", "")), Reply(DialogResult.OK),
			   Noted(Fill("alpha", "alice", "pw1", "PW1")), Reply(DialogResult.OK),
			   Noted(Fill("alpha", "alice", "pw1", "pw1", Secure:=False)))

		Assert.Equal({"Profile name cannot be blank.", "User name cannot be blank.", "Passwords cannot be blank.", "Passwords do not match."}, Messages)
		' Focus is expected on the first faulty field, and on the first password box for a
		' mismatch as well.
		Assert.Equal({"c_ProfileName", "c_User", "c_Password1", "c_Password1"}, Focused)
		' Secure:=False puts alpha in the machine hive, and as the only profile it becomes the
		' default even with IsDefault left False.
		Assert.Equal({"machine", "alice/pw1", "alpha"}, {Hives("alpha"), Load("alpha"), ProfileStore.GetDefaultProfile()})

		' Secure defaults to True here, so beta goes to the user hive and, being asked for, takes
		' over as the default.
		Answer(AddressOf Manager.AddButton.PerformClick, Fill("beta", "bob", "pw2", "pw2", IsDefault:=True))

		Assert.Equal({"user", "beta"}, {Hives("beta"), ProfileStore.GetDefaultProfile()})
		Assert.Equal({"alpha|alice|" & Mask & "|False|False", "beta|bob|" & Mask & "|True|True"}, Grid(Manager))
		Assert.Equal({"alpha", "beta"}, Main.ProfileComboBox.Items.Cast(Of String)())
	End Sub

	<Fact>
	Public Sub AddingASecondProfileKeepsTheFirstAsDefault()
		Main.Show()
		Dim Manager As ProfileManagerForm = OpenManager()

		Answer(AddressOf Manager.AddButton.PerformClick, Fill("home", "bob", "pw1", "pw1", Secure:=False))
		Answer(AddressOf Manager.AddButton.PerformClick, Fill("lab", "carol", "pw2", "pw2"))

		' The first profile becomes the default without being asked; an unchecked second profile
		' leaves it in place.
		Assert.Equal("home", ProfileStore.GetDefaultProfile())
	End Sub

	<Fact>
	Public Sub EditShowsTheStoredProfileAndRenames()
		Store()
		' Cleared so that the later assert shows the edit turned the option back on.
		Main.ProfileOption.Checked = False
		Dim Shown As String = Nothing, Rows As String() = Nothing, Titled As Boolean

		' Three top windows in turn: the manager opened by the main button, the edit dialog opened
		' from it, then the manager again once the dialog closes.
		Answer(AddressOf Main.ProfileManagerButton.PerformClick,
			   Sub(Manager)
				   SelectRow(DirectCast(Manager, ProfileManagerForm), 1)
				   DirectCast(Manager, ProfileManagerForm).EditButton.PerformClick()
			   End Sub,
			   Sub(Form)
				   With DirectCast(Form, ProfileDialog)
					   ' The dialog should show the decrypted stored password, and beta's default
					   ' state in the default box.
					   Shown = .ProfileNameTextBox.Text & "/" & .UserTextBox.Text & "/" & .Password1TextBox.Text & "/" & .DefaultProfileCheckBox.Checked
				   End With
				   Fill("gamma", "carol", "pw3", "pw3", IsDefault:=True)(Form)
			   End Sub,
			   Sub(Manager)
				   Rows = Grid(DirectCast(Manager, ProfileManagerForm))
				   ' Records whether the main window's title label matches the combo box text
				   ' after the edit.
				   Titled = Main.ProfileComboBox.Text = Main.TitleLabel.Text
				   Manager.Close()
			   End Sub)

		Assert.Equal("beta/bob/pw2/True", Shown)
		' Renaming beta to gamma with secure on moves it from the machine hive to the user hive
		' under the new name and makes it the default.
		Assert.Equal({"", "user", "carol/pw3", "gamma"}, {Hives("beta"), Hives("gamma"), Load("gamma"), ProfileStore.GetDefaultProfile()})
		Assert.True(Titled)
		Assert.True(Main.ProfileOption.Checked)
		Assert.Equal({"alpha|alice|" & Mask & "|True|False", "gamma|carol|" & Mask & "|True|True"}, Rows)
		Assert.Equal({"alpha", "gamma"}, Main.ProfileComboBox.Items.Cast(Of String)())
		Assert.Equal("gamma", Main.ProfileComboBox.Text)
	End Sub

	<Fact>
	Public Sub DeleteAsksThenRemovesAndPicksTheLastProfileAsDefault()
		Store()
		ProfileStore.SaveProfile("gamma", "carol", "pw3", True, False)
		' Adds a second, empty copy of beta in the user hive so that one delete has to clear both
		' hives. CreateList skips the duplicate, so beta is listed once.
		ProfileStore.UserProfilesKey.CreateSubKey("beta")
		Main.CreateList()
		Dim Manager As ProfileManagerForm = OpenManager()
		' Rows sort as alpha, beta, gamma, so row 1 is beta.
		SelectRow(Manager, 1)

		' Answering No must leave both copies in place.
		Answer(AddressOf Manager.DeleteButton.PerformClick, Reply(DialogResult.No))
		Assert.Equal("user machine", Hives("beta"))

		Answer(AddressOf Manager.DeleteButton.PerformClick, Reply(DialogResult.Yes))
		Assert.Equal({"Delete profile ?", "Delete profile ?"}, Messages)
		Assert.Equal("", Hives("beta"))
		' Beta was the default, so deleting it clears the value. The selection stays on row 1,
		' which is now gamma.
		Assert.Null(ProfileStore.GetDefaultProfile())
		Assert.Equal({"alpha", "gamma"}, Main.ProfileComboBox.Items.Cast(Of String)())
		Assert.True(Manager.ProfileGrid(0, 1).Selected)

		SelectRow(Manager, 1)
		Answer(AddressOf Manager.DeleteButton.PerformClick, Reply(DialogResult.Yes))
		' With only alpha left, it becomes the default.
		Assert.Equal("alpha", ProfileStore.GetDefaultProfile())
		Assert.Equal({"alpha|alice|" & Mask & "|True|True"}, Grid(Manager))
	End Sub

	<Fact>
	Public Sub DefaultCellSetsTheDefault()
		Store()
		Dim Manager As ProfileManagerForm = OpenManager()
		SelectRow(Manager, 0)

		' Column 4 of row 0 is alpha's default cell; clicking it moves the default from beta, and
		' the fifth grid column follows.
		Raise(Manager.ProfileGrid, "OnCellContentClick", New DataGridViewCellEventArgs(4, 0))

		Assert.Equal("alpha", ProfileStore.GetDefaultProfile())
		Assert.Equal({"alpha|alice|" & Mask & "|True|True", "beta|bob|" & Mask & "|False|False"}, Grid(Manager))
	End Sub

	<Fact>
	Public Sub OnTopCellMovesTheProfileToTheOtherHive()
		Store()
		Dim Manager As ProfileManagerForm = OpenManager()
		SelectRow(Manager, 1)

		' A click on the column's header text: .NET raises it with row -1, Mono's grid not at all.
		Manager.GetType().GetMethod("ProfileGrid_CellContentClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Manager, {Manager.ProfileGrid, New DataGridViewCellEventArgs(3, -1)})
		' The header click must change nothing: beta stays in the machine hive.
		Assert.Equal("machine", Hives("beta"))
		' Column 3 on row 1 switches beta's hive, and its password must read back unchanged
		' afterwards.
		Raise(Manager.ProfileGrid, "OnCellContentClick", New DataGridViewCellEventArgs(3, 1))

		Assert.Equal({"user", "bob/pw2"}, {Hives("beta"), Load("beta")})
		' A new manager rereads the store: beta now shows True in the hive column and is still the
		' default.
		Assert.Equal({"alpha|alice|" & Mask & "|True|False", "beta|bob|" & Mask & "|True|True"}, Grid(OpenManager()))
	End Sub

	<Fact>
	Public Sub ExportWritesEveryProfileAndImportRestoresThem()
		Store()
		Dim File As String = IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid().ToString() & ".xml")

		' The file dialog comes first, then the success message box.
		Answer(AddressOf OpenManager().ExportButton.PerformClick, PickFile(File), Reply(DialogResult.OK))

		' FF FE is the UTF-16 little-endian byte order mark.
		Assert.Equal({&HFF, &HFE}, IO.File.ReadAllBytes(File).Take(2).Select(Function(Data) CInt(Data)))
		Dim Document As XDocument = XDocument.Load(File)
		Assert.Equal({"alpha", "alice", "True", "beta", "bob", "False"}, Document...<Profile>.SelectMany(Function(Profile) {Profile.<Name>.Value, Profile.<Username>.Value, Profile.<OnTop>.Value}))
		' Passwords are written still encrypted; decrypting them with the Simple scope gives back
		' the originals.
		Assert.Equal({"pw1", "pw2"}, Document...<Password>.Select(Function(Password) ProfileCrypto.Decrypt(Password.Value, ProfileCrypto.ProtectionScope.Simple)))

		' Removing both profiles before the import shows that the import recreates each one in the
		' hive named by its OnTop value.
		ProfileStore.UserProfilesKey.DeleteSubKeyTree("alpha")
		ProfileStore.MachineProfilesKey.DeleteSubKeyTree("beta")
		Dim Manager As ProfileManagerForm = OpenManager()
		Answer(AddressOf Manager.ImportButton.PerformClick, PickFile(File), Reply(DialogResult.OK))

		Assert.Equal({"Profiles saved successfully", "2 profiles imported."}, Messages)
		Assert.Equal({"user", "alice/pw1", "machine", "bob/pw2"}, {Hives("alpha"), Load("alpha"), Hives("beta"), Load("beta")})
		Assert.Equal(2, Manager.ProfileGrid.Rows.Count)
	End Sub

	<Fact>
	Public Sub ImportSkipsIncompleteProfilesAndReportsUnreadableFiles()
		Dim Good As String = ProfileCrypto.Encrypt("pw", ProfileCrypto.ProtectionScope.Simple)
		Dim Incomplete As String = IO.Path.GetTempFileName(), Broken As String = IO.Path.GetTempFileName(), One As String = IO.Path.GetTempFileName()
		' Profile a has no Password element, and b's password is not valid Base64, so Decrypt
		' returns Nothing for it; neither should be imported.
		IO.File.WriteAllText(Incomplete, "<RDP><Profile><Name>a</Name><Username>u</Username><OnTop>True</OnTop></Profile>" &
							 "<Profile><Name>b</Name><Username>u</Username><Password>bad</Password><OnTop>True</OnTop></Profile></RDP>")
		' Not well-formed XML, which is expected to give the failure message rather than the
		' none-imported one.
		IO.File.WriteAllText(Broken, "<RDP><Profile>")
		IO.File.WriteAllText(One, "<RDP><Profile><Name>c</Name><Username>u</Username><Password>" & Good & "</Password><OnTop>False</OnTop></Profile></RDP>")

		For Each File As String In {Incomplete, Broken, One}
			Answer(AddressOf OpenManager().ImportButton.PerformClick, PickFile(File), Reply(DialogResult.OK))
		Next

		' One message per file, in the order the files were imported; "1 profile" uses the
		' singular.
		Assert.Equal({"No profiles imported. Check data and try again.", "Could not import profiles.", "1 profile imported."}, Messages)
		Assert.Equal({"", "", "machine"}, {Hives("a"), Hives("b"), Hives("c")})
	End Sub

	<Fact>
	Public Sub EnterPicksTheProfileForTheMainWindowAndCloseCloses()
		Store()
		Dim Manager As ProfileManagerForm = OpenManager()
		SelectRow(Manager, 0)

		' Enter on the current row hands alpha to the main window and hides the manager.
		Raise(Manager.ProfileGrid, "OnKeyDown", New KeyEventArgs(Keys.Enter))

		Assert.Equal("alpha", Main.ProfileComboBox.Text)
		Assert.False(Manager.Visible)

		Manager = OpenManager()
		Manager.CloseButton.PerformClick()
		Assert.False(Manager.Visible)
	End Sub

	<Fact>
	Public Sub DialogCancelClearsTheRequestsAndSavesNothing()
		Main.Show()
		' All three flags are set beforehand so that the assert shows Cancel clears them.
		ProfileStore.NewProfileRequested = True
		ProfileStore.EditProfileRequested = True
		ProfileStore.ConnectRequested = True

		Answer(AddressOf OpenManager().AddButton.PerformClick,
			   Sub(Form)
				   DirectCast(Form, ProfileDialog).ProfileNameTextBox.Text = "alpha"
				   DirectCast(Form, ProfileDialog).CancelButton.PerformClick()
			   End Sub)

		Assert.Equal({False, False, False}, {ProfileStore.NewProfileRequested, ProfileStore.EditProfileRequested, ProfileStore.ConnectRequested})
		' ProfileCount sums both hives, so 0 means nothing was written to either one.
		Assert.Equal(0, ProfileStore.ProfileCount)
	End Sub

End Class
