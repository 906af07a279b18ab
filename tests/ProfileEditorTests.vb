''' <summary>
''' Drives the profile editor window directly by filling its text boxes and pressing OK, then reads
''' back the registry store, the main window and a new manager grid. The first test expects one
''' valid save to land in the current user's hive, become the default and fill the main window's
''' user and password boxes. The second expects each check to stop at its first fault and a rename
''' to keep only the new name.
''' </summary>
Public Class ProfileEditorTests
	Inherits FormTest

	''' <summary>
	''' All four boxes are set on every call, so each save replaces the whole input rather than
	''' building on the previous one.
	''' </summary>
	Private Sub Save(ByVal Editor As frmProfileEditor, ByVal Name As String, ByVal User As String, ByVal Password1 As String, ByVal Password2 As String)
		Editor.txtProfileName.Text = Name
		Editor.txtProfileUser.Text = User
		Editor.txtProfilePassword1.Text = Password1
		Editor.txtProfilePassword2.Text = Password2
		Editor.OK_Button.PerformClick()
	End Sub

	<Fact>
	Public Sub SaveStoresTheProfileAndFillsTheMainWindow()
		Main.Show()
		Dim Editor As New frmProfileEditor
		Editor.Show()

		Save(Editor, "office", "carol", "pw3", "pw3")

		Dim User As String = Nothing, Password As String = Nothing
		ProfileStore.LoadProfile("office", User, Password, False)
		Assert.Equal({"carol", "pw3"}, {User, Password})
		Assert.Equal({"carol", "carol", "pw3"}, {Main.txtUserName.Text, Main.txtLastUserName.Text, Main.txtPassword.Text})
		Assert.Equal("office", ProfileStore.GetDefaultProfile())
		Assert.Equal({"office|carol|" & Mask & "|True|True"}, Grid(OpenManager()))
	End Sub

	<Fact>
	Public Sub ChecksStopAtTheFirstFaultAndRenameRemovesTheOldName()
		Main.Show()
		ProfileStore.SaveProfile("old", "dave", "pw", True, False)
		Dim Editor As New frmProfileEditor
		Editor.txtProfileName.Text = "old"
		Editor.Show()

		' Each save gets one more field right than the last, so each should raise exactly one
		' message box. Answer fails the test if a fifth box opens or one of the four never
		' appears.
		Answer(Sub()
				   Save(Editor, "", "", "", "")
				   Save(Editor, "new", "", "", "")
				   Save(Editor, "new", "dave", "", "")
				   Save(Editor, "new", "dave", "pw", "PW")
			   End Sub, Reply(DialogResult.OK), Reply(DialogResult.OK), Reply(DialogResult.OK), Reply(DialogResult.OK))
		Assert.Equal({My.Resources.TXT_PROFILE_NAME, My.Resources.TXT_USERNAME, My.Resources.TXT_PROFILE_PASSWORD, My.Resources.TXT_PASSWORD_MISMATCH}, Messages)
		Assert.Equal("", Editor.txtProfilePassword2.Text)
		Assert.Equal({"user", ""}, {Hives("old"), Hives("new")})
		Assert.True(Editor.Visible)

		' Only this full, matching save may remove "old" from the user hive.
		Save(Editor, "new", "dave", "pw", "pw")

		Assert.Equal({"", "user"}, {Hives("old"), Hives("new")})
	End Sub

End Class
