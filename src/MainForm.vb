Option Compare Text

Partial Friend NotInheritable Class MainForm

	Private Sub MainForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
		ProfileStore.ApplyTheme(Me, True)
		Text = Application.ProductName

		CreateList()
		LoadListEntries()

		ProfileStore.AcceptTheme(Me)
	End Sub

	''' <summary>
	''' Fills the profile list with the profiles of both hives (current user and local machine), sorted.
	''' </summary>
	Friend Sub CreateList()
		Dim List As New List(Of String)(ProfileStore.UserProfilesKey.GetSubKeyNames())

		For Each Item As String In ProfileStore.MachineProfilesKey.GetSubKeyNames()
			If Not List.Contains(Item) Then List.Add(Item)
		Next
		List.Sort()

		ProfileComboBox.Items.Clear()
		ProfileComboBox.Items.AddRange(List.ToArray())
	End Sub

	''' <summary>
	''' Selects the default profile in the list.
	''' </summary>
	Friend Sub LoadListEntries()
		ProfileComboBox.SelectedIndex = ProfileComboBox.FindStringExact(ProfileStore.GetDefaultProfile())
	End Sub

	Private Sub ProfileManagerButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ProfileManagerButton.Click
		Using Manager As New ProfileManagerForm
			Manager.ShowDialog(Me)
		End Using

		If ProfileStore.ProfileChanged Then
			ProfileStore.ProfileChanged = False
			CreateList()
			LoadListEntries()
		End If
	End Sub

	''' <summary>
	''' Paints Image and Text into the band that Form leaves free above its first control: the image
	''' at the left, the text from TextLeft on, both from Top down.
	''' </summary>
	Friend Shared Sub DrawText(ByVal Form As Form, ByVal Text As String, ByVal Image As Image, ByVal TextLeft As Integer, ByVal Top As Integer)
		Dim Band As Integer = Form.ClientSize.Height

		For Each Control As Control In Form.Controls
			Band = Math.Min(Band, Control.Top)
		Next

		Dim Header As New Bitmap(Form.ClientSize.Width, Math.Max(Band, 1))
		Using Graphics As Graphics = Graphics.FromImage(Header)
			Graphics.DrawImage(Image, 4, Top, TextLeft - 8, TextLeft - 8)
			TextRenderer.DrawText(Graphics, Text, New Font(Form.Font, FontStyle.Bold), New Point(TextLeft, Top), Form.ForeColor)
		End Using

		Form.BackgroundImageLayout = ImageLayout.None
		Form.BackgroundImage = Header
	End Sub

End Class
