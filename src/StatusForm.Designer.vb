Option Strict Off
Option Explicit On

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Friend NotInheritable Class StatusForm
#Region "Windows Form Designer generated code "
	Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub
	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		Try
			If Disposing Then
				If Not components Is Nothing Then
					components.Dispose()
				End If
			End If
		Finally
			MyBase.Dispose(Disposing)
		End Try
	End Sub
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	Friend WithEvents tmrTime As System.Windows.Forms.Timer
	Friend WithEvents StatusLabel As System.Windows.Forms.Label
	Friend Shadows WithEvents CancelButton As System.Windows.Forms.Button
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container
		Me.tmrTime = New System.Windows.Forms.Timer(Me.components)
		Me.StatusLabel = New System.Windows.Forms.Label
		Me.CancelButton = New System.Windows.Forms.Button
		Me.SuspendLayout()
		Me.StatusLabel.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right
		Me.StatusLabel.Location = New System.Drawing.Point(0, 0)
		Me.StatusLabel.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
		Me.StatusLabel.Name = "c_StatusLabel"
		Me.StatusLabel.Size = New System.Drawing.Size(301, 25)
		Me.StatusLabel.TabIndex = 0
		Me.StatusLabel.Text = "Loading section data..."
		Me.StatusLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		Me.CancelButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
		Me.CancelButton.Location = New System.Drawing.Point(109, 32)
		Me.CancelButton.Margin = New System.Windows.Forms.Padding(4, 4, 4, 8)
		Me.CancelButton.Name = "Cancel_Button"
		Me.CancelButton.Size = New System.Drawing.Size(84, 29)
		Me.CancelButton.TabIndex = 1
		Me.CancelButton.Text = "&Stop"
		Me.CancelButton.UseVisualStyleBackColor = True
		Me.CancelButton.Visible = False
		Me.AcceptButton = Me.CancelButton
		Me.AutoScaleDimensions = New System.Drawing.SizeF(120.0!, 120.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
		Me.AutoSize = True
		Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
		Me.BackColor = System.Drawing.SystemColors.Control
		MyBase.CancelButton = Me.CancelButton
		Me.ClientSize = New System.Drawing.Size(301, 70)
		Me.ControlBox = False
		Me.Controls.Add(Me.CancelButton)
		Me.Controls.Add(Me.StatusLabel)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.DoubleBuffered = True
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
		Me.Margin = New System.Windows.Forms.Padding(4)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "frmSplash"
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.ResumeLayout(False)

	End Sub
#End Region 
End Class
