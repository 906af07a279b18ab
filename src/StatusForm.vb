' A status window that paints composited to cut flicker, restores and measures its saved position,
' and stays on top. Its Cancel button sets the shared gbBreak flag, closes the form and stops
' tmrTime.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Partial Friend NotInheritable Class StatusForm
	Inherits System.Windows.Forms.Form
	
	'////////////////////
	'//// Window Style
	'////////////////////
	
	Const WS_EX_COMPOSITED As Long = &H2000000
	Protected Overloads Overrides ReadOnly Property CreateParams() As System.Windows.Forms.CreateParams
		<System.Security.Permissions.SecurityPermission(System.Security.Permissions.SecurityAction.LinkDemand, Flags:=System.Security.Permissions.SecurityPermissionFlag.UnmanagedCode)> Get
			Dim cp As System.Windows.Forms.CreateParams = MyBase.CreateParams
			' Adding WS_EX_COMPOSITED to the extended style makes Windows double-buffer the form
			' and its children.
			cp.ExStyle = cp.ExStyle Or WS_EX_COMPOSITED
			Return cp
		End Get
	End Property
	
	Private Sub frmSplash_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		With Me
			iniAppFormPos(Me, True)  '位置復元－ フォームの位置を復元する
			.BringToFront()
			.Text = System.Windows.Forms.Application.ProductName
			.StartPosition = System.Windows.Forms.FormStartPosition.Manual
			.Location = New System.Drawing.Point(0, 0)
			.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Sizable
			' With the form at (0,0) and a sizable frame, the client origin's screen point gives X
			' as the left frame width and Y minus X as the remaining top offset.
			iniPosX = .PointToScreen(.Location).X
			iniPosY = .PointToScreen(.Location).Y - iniPosX
			.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
			iniAppFormPos(Me)
			iniZOrder(Me) ' 常に前面表示
		End With
		
	End Sub
	
	Private Sub frmSplash_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
		' Reactivates this process's window once the status form is gone.
		Call AppActivate(Process.GetCurrentProcess.Id)
	End Sub
	
	Private Sub CancelButton_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CancelButton.Click
		' Sets gbBreak before closing so code that reads the flag sees the cancel.
		gbBreak = True
		Me.Close()
		Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
		If tmrTime.Enabled Then
			tmrTime.Stop()
		End If
	End Sub
End Class
