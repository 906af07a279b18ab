' Stand-in for the program's hidden string table, which is not part of these sources and is not
' decoded here. It returns Nothing for every id; a font made with that name takes the default family.
Friend NotInheritable Class ResourceStrings

	Friend Shared Function GetString(ByVal Id As Integer) As String
		Return Nothing
	End Function

End Class
