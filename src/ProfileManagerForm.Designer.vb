<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Friend NotInheritable Class ProfileManagerForm
    Inherits System.Windows.Forms.Form

    'Diese Methode überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing Then
                If Not (components Is Nothing) Then
                    components.Dispose()
                End If
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    Private components As System.ComponentModel.IContainer

    'Diese Methode ist für den Designer erforderlich.
    'Mit dem Code-Editor können Sie sie nicht ändern.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.ProfileGrid = New System.Windows.Forms.DataGridView()
        Me.AddButton = New System.Windows.Forms.Button()
        Me.EditButton = New System.Windows.Forms.Button()
        Me.DeleteButton = New System.Windows.Forms.Button()
        Me.CloseButton = New System.Windows.Forms.Button()
        Me.ContextMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.EditMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DeleteMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ImportButton = New System.Windows.Forms.Button()
        Me.ExportButton = New System.Windows.Forms.Button()
        Me.ExportDialog = New System.Windows.Forms.SaveFileDialog()
        Me.ImportDialog = New System.Windows.Forms.OpenFileDialog()
        Me.ProfileColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.UserNameColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PasswordColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SecureColumn = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.DefaultProfileColumn = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        CType(Me.ProfileGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenu.SuspendLayout()
        Me.SuspendLayout()
        '
        'ProfileGrid
        '
        Me.ProfileGrid.AllowUserToAddRows = False
        Me.ProfileGrid.AllowUserToDeleteRows = False
        Me.ProfileGrid.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ProfileGrid.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.ProfileGrid.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ProfileGrid.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCellsExceptHeaders
        Me.ProfileGrid.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.None
        Me.ProfileGrid.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.Disable
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Font = New System.Drawing.Font(ResourceStrings.GetString(1785632041), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.ProfileGrid.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.ProfileGrid.ColumnHeadersHeight = 26
        Me.ProfileGrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ProfileColumn, Me.UserNameColumn, Me.PasswordColumn, Me.SecureColumn, Me.DefaultProfileColumn})
        Me.ProfileGrid.Location = New System.Drawing.Point(12, 61)
        Me.ProfileGrid.Margin = New System.Windows.Forms.Padding(4, 8, 4, 4)
        Me.ProfileGrid.MultiSelect = False
        Me.ProfileGrid.Name = "ProfileGrid"
        Me.ProfileGrid.ReadOnly = True
        Me.ProfileGrid.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.Font = New System.Drawing.Font(ResourceStrings.GetString(1785632041), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        Me.ProfileGrid.RowHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.ProfileGrid.RowHeadersVisible = False
        Me.ProfileGrid.RowTemplate.DefaultCellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        Me.ProfileGrid.RowTemplate.DefaultCellStyle.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ProfileGrid.RowTemplate.Height = 24
        Me.ProfileGrid.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.ProfileGrid.ShowCellToolTips = False
        Me.ProfileGrid.ShowEditingIcon = False
        Me.ProfileGrid.Size = New System.Drawing.Size(672, 316)
        Me.ProfileGrid.StandardTab = True
        Me.ProfileGrid.TabIndex = 0
        '
        'AddButton
        '
        Me.AddButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.AddButton.Location = New System.Drawing.Point(12, 393)
        Me.AddButton.Margin = New System.Windows.Forms.Padding(4)
        Me.AddButton.Name = "AddButton"
        Me.AddButton.Size = New System.Drawing.Size(95, 28)
        Me.AddButton.TabIndex = 1
        Me.AddButton.Text = "Add"
        Me.AddButton.UseVisualStyleBackColor = True
        '
        'EditButton
        '
        Me.EditButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.EditButton.Location = New System.Drawing.Point(115, 393)
        Me.EditButton.Margin = New System.Windows.Forms.Padding(4)
        Me.EditButton.Name = "EditButton"
        Me.EditButton.Size = New System.Drawing.Size(95, 28)
        Me.EditButton.TabIndex = 2
        Me.EditButton.Text = "Edit"
        Me.EditButton.UseVisualStyleBackColor = True
        '
        'DeleteButton
        '
        Me.DeleteButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.DeleteButton.Location = New System.Drawing.Point(218, 393)
        Me.DeleteButton.Margin = New System.Windows.Forms.Padding(4)
        Me.DeleteButton.Name = "DeleteButton"
        Me.DeleteButton.Size = New System.Drawing.Size(95, 28)
        Me.DeleteButton.TabIndex = 3
        Me.DeleteButton.Text = "Delete"
        Me.DeleteButton.UseVisualStyleBackColor = True
        '
        'CloseButton
        '
        Me.CloseButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CloseButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.CloseButton.Location = New System.Drawing.Point(589, 393)
        Me.CloseButton.Margin = New System.Windows.Forms.Padding(4)
        Me.CloseButton.Name = "CloseButton"
        Me.CloseButton.Size = New System.Drawing.Size(95, 28)
        Me.CloseButton.TabIndex = 6
        Me.CloseButton.Text = "Close"
        Me.CloseButton.UseVisualStyleBackColor = True
        '
        'ContextMenu
        '
        Me.ContextMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.EditMenuItem, Me.DeleteMenuItem})
        Me.ContextMenu.Name = "ContextMenu"
        Me.ContextMenu.ShowCheckMargin = True
        Me.ContextMenu.ShowImageMargin = False
        Me.ContextMenu.Size = New System.Drawing.Size(171, 52)
        '
        'EditMenuItem
        '
        Me.EditMenuItem.Name = "EditMenuItem"
        Me.EditMenuItem.Size = New System.Drawing.Size(170, 24)
        Me.EditMenuItem.Text = "Edit Profile"
        '
        'DeleteMenuItem
        '
        Me.DeleteMenuItem.Name = "DeleteMenuItem"
        Me.DeleteMenuItem.Size = New System.Drawing.Size(170, 24)
        Me.DeleteMenuItem.Text = "Delete"
        '
        'ImportButton
        '
        Me.ImportButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ImportButton.Location = New System.Drawing.Point(454, 393)
        Me.ImportButton.Name = "ImportButton"
        Me.ImportButton.Size = New System.Drawing.Size(95, 28)
        Me.ImportButton.TabIndex = 5
        Me.ImportButton.Tag = "Missing resource information"
        Me.ImportButton.Text = "Import"
        Me.ImportButton.UseVisualStyleBackColor = True
        '
        'ExportButton
        '
        Me.ExportButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ExportButton.Location = New System.Drawing.Point(353, 393)
        Me.ExportButton.Name = "ExportButton"
        Me.ExportButton.Size = New System.Drawing.Size(95, 28)
        Me.ExportButton.TabIndex = 4
        Me.ExportButton.Tag = "Missing resource information"
        Me.ExportButton.Text = "Export"
        Me.ExportButton.UseVisualStyleBackColor = True
        '
        'ExportDialog
        '
        Me.ExportDialog.DefaultExt = "xml"
        Me.ExportDialog.FileName = "Profiles.xml"
        Me.ExportDialog.Filter = "XML-Dateien (*.xml)|*.xml"
        '
        'ImportDialog
        '
        Me.ImportDialog.DefaultExt = "xml"
        Me.ImportDialog.Filter = "XML-Dateien (*.xml)|*.xml"
        '
        'ProfileColumn
        '
        Me.ProfileColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.ProfileColumn.FillWeight = 40.0!
        Me.ProfileColumn.HeaderText = "Profile"
        Me.ProfileColumn.Name = "ProfileColumn"
        Me.ProfileColumn.ReadOnly = True
        '
        'UserNameColumn
        '
        Me.UserNameColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.UserNameColumn.FillWeight = 40.0!
        Me.UserNameColumn.HeaderText = "User Name"
        Me.UserNameColumn.Name = "UserNameColumn"
        Me.UserNameColumn.ReadOnly = True
        '
        'PasswordColumn
        '
        Me.PasswordColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.PasswordColumn.FillWeight = 20.0!
        Me.PasswordColumn.HeaderText = "Password"
        Me.PasswordColumn.Name = "PasswordColumn"
        Me.PasswordColumn.ReadOnly = True
        Me.PasswordColumn.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.PasswordColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'SecureColumn
        '
        Me.SecureColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.ColumnHeader
        Me.SecureColumn.FalseValue = ""
        Me.SecureColumn.HeaderText = "On Top"
        Me.SecureColumn.Name = "SecureColumn"
        Me.SecureColumn.ReadOnly = True
        Me.SecureColumn.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.SecureColumn.TrueValue = "X"
        Me.SecureColumn.Width = 59
        '
        'DefaultProfileColumn
        '
        Me.DefaultProfileColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.ColumnHeader
        Me.DefaultProfileColumn.FalseValue = ""
        Me.DefaultProfileColumn.HeaderText = "Default"
        Me.DefaultProfileColumn.Name = "DefaultProfileColumn"
        Me.DefaultProfileColumn.ReadOnly = True
        Me.DefaultProfileColumn.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DefaultProfileColumn.TrueValue = "X"
        Me.DefaultProfileColumn.Width = 59
        '
        'ProfileManagerForm
        '
        Me.AcceptButton = Me.CloseButton
        Me.AutoScaleDimensions = New System.Drawing.SizeF(120.0!, 120.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.CancelButton = Me.CloseButton
        Me.ClientSize = New System.Drawing.Size(698, 433)
        Me.Controls.Add(Me.ImportButton)
        Me.Controls.Add(Me.ExportButton)
        Me.Controls.Add(Me.CloseButton)
        Me.Controls.Add(Me.AddButton)
        Me.Controls.Add(Me.ProfileGrid)
        Me.Controls.Add(Me.DeleteButton)
        Me.Controls.Add(Me.EditButton)
        Me.DoubleBuffered = True
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "ProfileManagerForm"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Profile Manager"
        CType(Me.ProfileGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenu.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ProfileGrid As System.Windows.Forms.DataGridView
    Friend WithEvents AddButton As System.Windows.Forms.Button
    Friend WithEvents EditButton As System.Windows.Forms.Button
    Friend WithEvents DeleteButton As System.Windows.Forms.Button
    Friend WithEvents CloseButton As System.Windows.Forms.Button
    Friend Shadows WithEvents ContextMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents EditMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DeleteMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ImportButton As System.Windows.Forms.Button
    Friend WithEvents ExportButton As System.Windows.Forms.Button
    Friend WithEvents ExportDialog As System.Windows.Forms.SaveFileDialog
    Friend WithEvents ImportDialog As System.Windows.Forms.OpenFileDialog
    Friend WithEvents ProfileColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents UserNameColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PasswordColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents SecureColumn As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents DefaultProfileColumn As System.Windows.Forms.DataGridViewCheckBoxColumn
End Class
