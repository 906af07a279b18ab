''' <summary>
''' Checks the program's start windows: the main window's list merged from both hives with the
''' default selected, the splash window centred and on top, and the splash stop button setting the
''' break flag and cancelling.
''' </summary>
Public Class StartTests
	Inherits FormTest

	<Fact>
	Public Sub MainWindowListsBothHivesWithTheDefaultSelected()
		ProfileStore.SaveProfile("beta", "bob", "pw2", False, False)
		ProfileStore.SaveProfile("alpha", "alice", "pw1", True, False)
		' The default differs in case from the saved name; FindStringExact ignores case, so beta
		' is still selected.
		ProfileStore.SetDefaultProfile("Beta")

		Main.Show()

		Assert.Equal({"alpha", "beta"}, Main.ProfileComboBox.Items.Cast(Of String)())
		Assert.Equal("beta", Main.ProfileComboBox.SelectedItem)
	End Sub

	<Fact>
	Public Sub SplashIsCentredAndOnTop()
		Using Status As New StatusForm
			Status.Show()
			Dim Area As Rectangle = Screen.PrimaryScreen.WorkingArea

			Assert.True(Status.TopMost)
			Dim Centre As Point = Status.Location + New Size(Status.Width \ 2, Status.Height \ 2)
			' The centre must fall within 10 pixels of the working area's middle; on a working
			' area 1920 wide, X must lie from 950 to 970.
			Assert.InRange(Centre.X, Area.Width \ 2 - 10, Area.Width \ 2 + 10)
			Assert.InRange(Centre.Y, Area.Height \ 2 - 10, Area.Height \ 2 + 10)
			Assert.Equal("Loading section data...", Status.StatusLabel.Text)
		End Using
	End Sub

	<Fact>
	Public Sub SplashStopSetsTheBreakFlagAndCancels()
		Using Status As New StatusForm
			Dim Result As DialogResult
			Status.CancelButton.Visible = True
			Status.tmrTime.Start()

			' The stop button is pressed inside the modal loop, so ShowDialog returns with the
			' result it sets.
			Answer(Sub() Result = Status.ShowDialog(), Sub(Form) Status.CancelButton.PerformClick())

			Assert.Equal(DialogResult.Cancel, Result)
			Assert.True(FormPosition.gbBreak)
			Assert.False(Status.tmrTime.Enabled)
		End Using
	End Sub

End Class
