Imports Microsoft.Win32

'The tests share one display, one registry and the program's default forms: one at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Gives each test an empty store in both hives and a new main window, and answers the modal
''' windows (dialogs, message boxes, file dialogs) that the program opens.
''' </summary>
Public MustInherit Class FormTest
	Implements IDisposable

	Friend ReadOnly Messages As New List(Of String)
	Friend ReadOnly Main As MainForm
	Friend ReadOnly Mask As String = StrDup(8, Chr(164))

	Protected Sub New()
		For Each Hive As RegistryKey In {ProfileStore.UserProfilesKey, ProfileStore.MachineProfilesKey}
			For Each Profile As String In Hive.GetSubKeyNames()
				Hive.DeleteSubKeyTree(Profile)
			Next
		Next
		ProfileStore.SettingsKey.DeleteValue("DefaultProfile", False)
		ApplicationHost.Forms.MainForm = Nothing
		ApplicationHost.Forms.ProfileDialog = Nothing
		FormPosition.gbBreak = False
		Main = ApplicationHost.Forms.MainForm
	End Sub

	Public Sub Dispose() Implements IDisposable.Dispose
		For Each Open As Form In Application.OpenForms.Cast(Of Form).ToArray()
			Open.Dispose()
		Next
	End Sub

	''' <summary>
	''' Runs Action; each modal window that comes to the top gets the next step, posted so that
	''' the step may open further windows. A window beyond the steps, or one left open for 15
	''' seconds, is closed and fails the test.
	''' </summary>
	Friend Sub Answer(ByVal Action As Action, ByVal ParamArray Steps As Action(Of Form)())
		Dim Taken As Integer = 0
		Dim Last As Form = Nothing
		Dim Since As Integer = Environment.TickCount

		Using Ticker As New Timer With {.Interval = 50}
			AddHandler Ticker.Tick,
				Sub()
					Dim Top As Form = Application.OpenForms.Cast(Of Form).LastOrDefault(Function(Open) Open.Modal AndAlso Open.Visible)
					If Top Is Nothing Then Return
					If Top Is Last Then
						If Environment.TickCount - Since > 15000 Then Taken = -1000 : Top.Close()
						Return
					End If
					Last = Top
					Since = Environment.TickCount
					Taken += 1
					If Taken > Steps.Length Then
						Top.Close()
					Else
						Dim [Step] As Action(Of Form) = Steps(Taken - 1)
						Top.BeginInvoke(Sub() [Step](Top))
					End If
				End Sub
			Ticker.Start()
			Action()
		End Using
		Assert.Equal(Steps.Length, Taken)
	End Sub

	''' <summary>Notes the message box's text and closes it with Result.</summary>
	Friend Function Reply(ByVal Result As DialogResult) As Action(Of Form)
		Return Sub(Box)
				   Messages.Add(CStr(Box.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(Box)))
				   Box.DialogResult = Result
			   End Sub
	End Function

	''' <summary>Types Path into a file dialog and confirms it.</summary>
	Friend Function PickFile(ByVal Path As String) As Action(Of Form)
		Return Sub(Dialog)
				   Dialog.Controls.OfType(Of ComboBox)().First(Function(Box) Box.DropDownStyle = ComboBoxStyle.DropDown).Text = Path
				   Dialog.Controls.OfType(Of Button)().First(Function(Button) Button.Text = "Save" OrElse Button.Text = "Open").PerformClick()
			   End Sub
	End Function

	''' <summary>Fills the profile dialog and presses Save.</summary>
	Friend Function Fill(ByVal Name As String, ByVal User As String, ByVal Password1 As String, ByVal Password2 As String, Optional ByVal Secure As Boolean = True, Optional ByVal IsDefault As Boolean = False) As Action(Of Form)
		Return Sub(Form)
				   With DirectCast(Form, ProfileDialog)
					   .ProfileNameTextBox.Text = Name
					   .UserTextBox.Text = User
					   .Password1TextBox.Text = Password1
					   .Password2TextBox.Text = Password2
					   .SecureCheckBox.Checked = Secure
					   .DefaultProfileCheckBox.Checked = IsDefault
					   .OkButton.PerformClick()
				   End With
			   End Sub
	End Function

	Friend Function OpenManager() As ProfileManagerForm
		Dim Manager As New ProfileManagerForm
		Manager.Show()
		Return Manager
	End Function

	''' <summary>Makes Row current, as a click on it does.</summary>
	Friend Sub SelectRow(ByVal Manager As ProfileManagerForm, ByVal Row As Integer)
		Manager.ProfileGrid.CurrentCell = Manager.ProfileGrid(0, Row)
	End Sub

	''' <summary>Raises a grid event as the mouse or keyboard does, through its protected On method.</summary>
	Friend Sub Raise(ByVal Target As Control, ByVal Method As String, ByVal Args As EventArgs)
		Target.GetType().GetMethod(Method, BindingFlags.NonPublic Or BindingFlags.Instance, Nothing, {Args.GetType()}, Nothing).Invoke(Target, {Args})
	End Sub

	''' <summary>The grid's rows as shown: name|user|password|on top|default.</summary>
	Friend Function Grid(ByVal Manager As ProfileManagerForm) As String()
		Return Manager.ProfileGrid.Rows.Cast(Of DataGridViewRow).Select(Function(Row) String.Join("|", Row.Cells.Cast(Of DataGridViewCell).Select(Function(Cell) Cell.FormattedValue.ToString()))).ToArray()
	End Function

	''' <summary>Which hives hold Profile: "user", "machine" or both.</summary>
	Friend Function Hives(ByVal Profile As String) As String
		Return Trim(If(ProfileStore.UserProfilesKey.OpenSubKey(Profile) IsNot Nothing, "user ", "") & If(ProfileStore.MachineProfilesKey.OpenSubKey(Profile) IsNot Nothing, "machine", ""))
	End Function

End Class
