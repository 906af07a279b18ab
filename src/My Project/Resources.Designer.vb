Option Strict On
Option Explicit On

Namespace My.Resources

	''' <summary>
	''' The program's resources from Resources.resx: blank placeholder art and the profile editor's texts.
	''' </summary>
	<Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
	Friend Module Resources

		Private resourceMan As Global.System.Resources.ResourceManager

		Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
			Get
				If resourceMan Is Nothing Then
					resourceMan = New Global.System.Resources.ResourceManager("RemoteDesktopPlus.Resources", GetType(Resources).Assembly)
				End If
				Return resourceMan
			End Get
		End Property

		Friend ReadOnly Property AppIcon() As Global.System.Drawing.Icon
			Get
				Return CType(ResourceManager.GetObject("AppIcon"), Global.System.Drawing.Icon)
			End Get
		End Property

		Friend ReadOnly Property RdpImage() As Global.System.Drawing.Bitmap
			Get
				Return CType(ResourceManager.GetObject("RdpImage"), Global.System.Drawing.Bitmap)
			End Get
		End Property

		Friend ReadOnly Property TXT_PROFILE_NAME() As String
			Get
				Return ResourceManager.GetString("TXT_PROFILE_NAME")
			End Get
		End Property

		Friend ReadOnly Property TXT_USERNAME() As String
			Get
				Return ResourceManager.GetString("TXT_USERNAME")
			End Get
		End Property

		Friend ReadOnly Property TXT_PROFILE_PASSWORD() As String
			Get
				Return ResourceManager.GetString("TXT_PROFILE_PASSWORD")
			End Get
		End Property

		Friend ReadOnly Property TXT_PASSWORD_MISMATCH() As String
			Get
				Return ResourceManager.GetString("TXT_PASSWORD_MISMATCH")
			End Get
		End Property

	End Module

End Namespace
