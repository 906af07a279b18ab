''' <summary>
''' The program's forms (My.Forms): one default instance of each.
''' </summary>
Friend Module ApplicationHost

	Friend ReadOnly Property Forms As My.MyProject.MyForms
		Get
			Return My.Forms
		End Get
	End Property

End Module
