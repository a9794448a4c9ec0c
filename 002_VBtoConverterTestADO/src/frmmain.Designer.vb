Partial Class FrmMain
	Inherits System.Windows.Forms.Form

	'Form overrides dispose to clean up the component list.
	Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
		If disposing Then
			If Not (components Is Nothing) Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(disposing)
	End Sub

	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer

	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	Friend WithEvents cmdTest3 As System.Windows.Forms.Button
	Friend WithEvents cmdTest2 As System.Windows.Forms.Button
	Friend WithEvents cmdUpdate As System.Windows.Forms.Button
	Friend WithEvents List1 As System.Windows.Forms.ListBox
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(FrmMain))
		Me.cmdTest3 = New System.Windows.Forms.Button
		Me.cmdTest2 = New System.Windows.Forms.Button
		Me.cmdUpdate = New System.Windows.Forms.Button
		Me.List1 = New System.Windows.Forms.ListBox
		Me.SuspendLayout()
		'
		'cmdTest3
		'
		Me.cmdTest3.Name = "cmdTest3"
		Me.cmdTest3.TabIndex = 3
		Me.cmdTest3.Location = New System.Drawing.Point(558, 259)
		Me.cmdTest3.Size = New System.Drawing.Size(114, 25)
		Me.cmdTest3.Text = "Show FrmTest3"
		Me.cmdTest3.BackColor = System.Drawing.SystemColors.Control
		Me.cmdTest3.ForeColor = System.Drawing.SystemColors.ControlText
		'
		'cmdTest2
		'
		Me.cmdTest2.Name = "cmdTest2"
		Me.cmdTest2.TabIndex = 2
		Me.cmdTest2.Location = New System.Drawing.Point(437, 259)
		Me.cmdTest2.Size = New System.Drawing.Size(114, 25)
		Me.cmdTest2.Text = "Show FrmTest2"
		Me.cmdTest2.BackColor = System.Drawing.SystemColors.Control
		Me.cmdTest2.ForeColor = System.Drawing.SystemColors.ControlText
		'
		'cmdUpdate
		'
		Me.cmdUpdate.Name = "cmdUpdate"
		Me.cmdUpdate.TabIndex = 1
		Me.cmdUpdate.Location = New System.Drawing.Point(8, 259)
		Me.cmdUpdate.Size = New System.Drawing.Size(82, 25)
		Me.cmdUpdate.Text = "Update"
		Me.cmdUpdate.BackColor = System.Drawing.SystemColors.Control
		Me.cmdUpdate.ForeColor = System.Drawing.SystemColors.ControlText
		'
		'List1
		'
		Me.List1.Name = "List1"
		Me.List1.TabIndex = 0
		Me.List1.Location = New System.Drawing.Point(8, 8)
		Me.List1.Size = New System.Drawing.Size(664, 241)
		Me.List1.BackColor = System.Drawing.SystemColors.Window
		Me.List1.ForeColor = System.Drawing.SystemColors.WindowText
		'
		'FrmMain
		'
		Me.ClientSize = New System.Drawing.Size(679, 292)
		Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.cmdTest3, Me.cmdTest2, Me.cmdUpdate, Me.List1})
		Me.Name = "FrmMain"
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.ForeColor = System.Drawing.SystemColors.ControlText
		Me.MinimizeBox = True
		Me.MaximizeBox = False
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.Text = "VBto Converter Test ADO (FrmMain)"
		Me.ResumeLayout(False)

	End Sub

End Class
