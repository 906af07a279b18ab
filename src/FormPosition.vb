''' <summary>
''' Places a form where its position is kept in the settings key, else centred on the screen.
''' </summary>
Friend Module FormPosition

	'Frame offsets measured by the form: border width and caption height
	Friend iniPosX As Integer
	Friend iniPosY As Integer
	'Set when the user stops the running work
	Friend gbBreak As Boolean

	Private KeptLeft As Object
	Private KeptTop As Object

	''' <summary>
	''' With Read, reads the kept position of the form; without it, moves the form there.
	''' </summary>
	Friend Sub iniAppFormPos(ByVal Form As Form, Optional ByVal Read As Boolean = False)
		If Read Then
			KeptLeft = ProfileStore.SettingsKey.GetValue(Form.Name & "Left", Nothing)
			KeptTop = ProfileStore.SettingsKey.GetValue(Form.Name & "Top", Nothing)
		ElseIf KeptLeft Is Nothing OrElse KeptTop Is Nothing Then
			Dim Area As Rectangle = Screen.PrimaryScreen.WorkingArea
			Form.Location = New Point(Area.Left + (Area.Width - Form.Width) \ 2, Area.Top + (Area.Height - Form.Height) \ 2)
		Else
			Form.Location = New Point(CInt(KeptLeft) - iniPosX, CInt(KeptTop) - iniPosY)
		End If
	End Sub

	Friend Sub iniZOrder(ByVal Form As Form)
		Form.TopMost = True
	End Sub

End Module
