<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmTest2
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub
	'Form overrides dispose to clean up the component list.
	Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(Disposing)
	End Sub
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	Friend WithEvents cmdTest1_5 As System.Windows.Forms.Button
	Friend WithEvents cmdTest8 As System.Windows.Forms.Button
	Friend WithEvents cmdTest7 As System.Windows.Forms.Button
	Friend WithEvents cmdTest6_1 As System.Windows.Forms.Button
	Friend WithEvents cmdTest6 As System.Windows.Forms.Button
	Friend WithEvents cmdTest5 As System.Windows.Forms.Button
	Friend WithEvents cmdTest4_1 As System.Windows.Forms.Button
	Friend WithEvents cmdTest4 As System.Windows.Forms.Button
	Friend WithEvents cmdTest3 As System.Windows.Forms.Button
	Friend WithEvents cmdTest2 As System.Windows.Forms.Button
	Friend WithEvents cmdTest1_4 As System.Windows.Forms.Button
	Friend WithEvents cmdTest1_3 As System.Windows.Forms.Button
	Friend WithEvents cmdTest1_2 As System.Windows.Forms.Button
	Friend WithEvents cmdTest1 As System.Windows.Forms.Button
	Friend WithEvents List1 As System.Windows.Forms.ListBox
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(FrmTest2))
		Me.cmdTest1_5 = New System.Windows.Forms.Button
		Me.cmdTest8 = New System.Windows.Forms.Button
		Me.cmdTest7 = New System.Windows.Forms.Button
		Me.cmdTest6_1 = New System.Windows.Forms.Button
		Me.cmdTest6 = New System.Windows.Forms.Button
		Me.cmdTest5 = New System.Windows.Forms.Button
		Me.cmdTest4_1 = New System.Windows.Forms.Button
		Me.cmdTest4 = New System.Windows.Forms.Button
		Me.cmdTest3 = New System.Windows.Forms.Button
		Me.cmdTest2 = New System.Windows.Forms.Button
		Me.cmdTest1_4 = New System.Windows.Forms.Button
		Me.cmdTest1_3 = New System.Windows.Forms.Button
		Me.cmdTest1_2 = New System.Windows.Forms.Button
		Me.cmdTest1 = New System.Windows.Forms.Button
		Me.List1 = New System.Windows.Forms.ListBox
		Me.SuspendLayout()
		'
		'cmdTest1_5
		'
		Me.cmdTest1_5.Name = "cmdTest1_5"
		Me.cmdTest1_5.TabIndex = 5
		Me.cmdTest1_5.Location = New System.Drawing.Point(477, 138)
		Me.cmdTest1_5.Size = New System.Drawing.Size(82, 25)
		Me.cmdTest1_5.Text = "Test 1.5"
		Me.cmdTest1_5.BackColor = System.Drawing.SystemColors.Control
		Me.cmdTest1_5.ForeColor = System.Drawing.SystemColors.ControlText
		'
		'cmdTest8
		'
		Me.cmdTest8.Name = "cmdTest8"
		Me.cmdTest8.TabIndex = 14
		Me.cmdTest8.Location = New System.Drawing.Point(477, 429)
		Me.cmdTest8.Size = New System.Drawing.Size(82, 25)
		Me.cmdTest8.Text = "Test 8"
		Me.cmdTest8.BackColor = System.Drawing.SystemColors.Control
		Me.cmdTest8.ForeColor = System.Drawing.SystemColors.ControlText
		'
		'cmdTest7
		'
		Me.cmdTest7.Name = "cmdTest7"
		Me.cmdTest7.TabIndex = 13
		Me.cmdTest7.Location = New System.Drawing.Point(477, 396)
		Me.cmdTest7.Size = New System.Drawing.Size(82, 25)
		Me.cmdTest7.Text = "Test 7"
		Me.cmdTest7.BackColor = System.Drawing.SystemColors.Control
		Me.cmdTest7.ForeColor = System.Drawing.SystemColors.ControlText
		'
		'cmdTest6_1
		'
		Me.cmdTest6_1.Name = "cmdTest6_1"
		Me.cmdTest6_1.TabIndex = 12
		Me.cmdTest6_1.Location = New System.Drawing.Point(477, 364)
		Me.cmdTest6_1.Size = New System.Drawing.Size(82, 25)
		Me.cmdTest6_1.Text = "Test 6.1"
		Me.cmdTest6_1.BackColor = System.Drawing.SystemColors.Control
		Me.cmdTest6_1.ForeColor = System.Drawing.SystemColors.ControlText
		'
		'cmdTest6
		'
		Me.cmdTest6.Name = "cmdTest6"
		Me.cmdTest6.TabIndex = 11
		Me.cmdTest6.Location = New System.Drawing.Point(477, 332)
		Me.cmdTest6.Size = New System.Drawing.Size(82, 25)
		Me.cmdTest6.Text = "Test 6"
		Me.cmdTest6.BackColor = System.Drawing.SystemColors.Control
		Me.cmdTest6.ForeColor = System.Drawing.SystemColors.ControlText
		'
		'cmdTest5
		'
		Me.cmdTest5.Name = "cmdTest5"
		Me.cmdTest5.TabIndex = 10
		Me.cmdTest5.Location = New System.Drawing.Point(477, 299)
		Me.cmdTest5.Size = New System.Drawing.Size(82, 25)
		Me.cmdTest5.Text = "Test 5"
		Me.cmdTest5.BackColor = System.Drawing.SystemColors.Control
		Me.cmdTest5.ForeColor = System.Drawing.SystemColors.ControlText
		'
		'cmdTest4_1
		'
		Me.cmdTest4_1.Name = "cmdTest4_1"
		Me.cmdTest4_1.TabIndex = 9
		Me.cmdTest4_1.Location = New System.Drawing.Point(477, 267)
		Me.cmdTest4_1.Size = New System.Drawing.Size(82, 25)
		Me.cmdTest4_1.Text = "Test 4.1"
		Me.cmdTest4_1.BackColor = System.Drawing.SystemColors.Control
		Me.cmdTest4_1.ForeColor = System.Drawing.SystemColors.ControlText
		'
		'cmdTest4
		'
		Me.cmdTest4.Name = "cmdTest4"
		Me.cmdTest4.TabIndex = 8
		Me.cmdTest4.Location = New System.Drawing.Point(477, 235)
		Me.cmdTest4.Size = New System.Drawing.Size(82, 25)
		Me.cmdTest4.Text = "Test 4"
		Me.cmdTest4.BackColor = System.Drawing.SystemColors.Control
		Me.cmdTest4.ForeColor = System.Drawing.SystemColors.ControlText
		'
		'cmdTest3
		'
		Me.cmdTest3.Name = "cmdTest3"
		Me.cmdTest3.TabIndex = 7
		Me.cmdTest3.Location = New System.Drawing.Point(477, 202)
		Me.cmdTest3.Size = New System.Drawing.Size(82, 25)
		Me.cmdTest3.Text = "Test 3"
		Me.cmdTest3.BackColor = System.Drawing.SystemColors.Control
		Me.cmdTest3.ForeColor = System.Drawing.SystemColors.ControlText
		'
		'cmdTest2
		'
		Me.cmdTest2.Name = "cmdTest2"
		Me.cmdTest2.TabIndex = 6
		Me.cmdTest2.Location = New System.Drawing.Point(477, 170)
		Me.cmdTest2.Size = New System.Drawing.Size(82, 25)
		Me.cmdTest2.Text = "Test 2"
		Me.cmdTest2.BackColor = System.Drawing.SystemColors.Control
		Me.cmdTest2.ForeColor = System.Drawing.SystemColors.ControlText
		'
		'cmdTest1_4
		'
		Me.cmdTest1_4.Name = "cmdTest1_4"
		Me.cmdTest1_4.TabIndex = 4
		Me.cmdTest1_4.Location = New System.Drawing.Point(477, 105)
		Me.cmdTest1_4.Size = New System.Drawing.Size(82, 25)
		Me.cmdTest1_4.Text = "Test 1.4"
		Me.cmdTest1_4.BackColor = System.Drawing.SystemColors.Control
		Me.cmdTest1_4.ForeColor = System.Drawing.SystemColors.ControlText
		'
		'cmdTest1_3
		'
		Me.cmdTest1_3.Name = "cmdTest1_3"
		Me.cmdTest1_3.TabIndex = 3
		Me.cmdTest1_3.Location = New System.Drawing.Point(477, 73)
		Me.cmdTest1_3.Size = New System.Drawing.Size(82, 25)
		Me.cmdTest1_3.Text = "Test 1.3"
		Me.cmdTest1_3.BackColor = System.Drawing.SystemColors.Control
		Me.cmdTest1_3.ForeColor = System.Drawing.SystemColors.ControlText
		'
		'cmdTest1_2
		'
		Me.cmdTest1_2.Name = "cmdTest1_2"
		Me.cmdTest1_2.TabIndex = 2
		Me.cmdTest1_2.Location = New System.Drawing.Point(477, 40)
		Me.cmdTest1_2.Size = New System.Drawing.Size(82, 25)
		Me.cmdTest1_2.Text = "Test 1.2"
		Me.cmdTest1_2.BackColor = System.Drawing.SystemColors.Control
		Me.cmdTest1_2.ForeColor = System.Drawing.SystemColors.ControlText
		'
		'cmdTest1
		'
		Me.cmdTest1.Name = "cmdTest1"
		Me.cmdTest1.TabIndex = 1
		Me.cmdTest1.Location = New System.Drawing.Point(477, 8)
		Me.cmdTest1.Size = New System.Drawing.Size(82, 25)
		Me.cmdTest1.Text = "Test 1"
		Me.cmdTest1.BackColor = System.Drawing.SystemColors.Control
		Me.cmdTest1.ForeColor = System.Drawing.SystemColors.ControlText
		'
		'List1
		'
		Me.List1.Name = "List1"
		Me.List1.TabStop = False
		Me.List1.TabIndex = 0
		Me.List1.Location = New System.Drawing.Point(8, 8)
		Me.List1.Size = New System.Drawing.Size(462, 451)
		Me.List1.BackColor = System.Drawing.SystemColors.Window
		Me.List1.ForeColor = System.Drawing.SystemColors.WindowText
		'
		'FrmTest2
		'
		Me.ClientSize = New System.Drawing.Size(565, 467)
		Me.Controls.AddRange(New System.Windows.Forms.Control(){Me.cmdTest1_5, Me.cmdTest8, Me.cmdTest7, Me.cmdTest6_1, Me.cmdTest6, Me.cmdTest5, Me.cmdTest4_1, Me.cmdTest4, Me.cmdTest3, Me.cmdTest2, Me.cmdTest1_4, Me.cmdTest1_3, Me.cmdTest1_2, Me.cmdTest1, Me.List1})
		Me.Name = "FrmTest2"
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.ForeColor = System.Drawing.SystemColors.ControlText
		Me.ShowInTaskbar = False
		Me.MinimizeBox = False
		Me.MaximizeBox = False
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.Text = "VBto Converter Test ADO (FrmTest2)"
		Me.ResumeLayout(False)

	End Sub
#End Region 
End Class
