Partial Class fVBData
#Region "Windows Form Designer generated code "
	Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing AndAlso components IsNot Nothing Then
			components.Dispose()
		End If
		MyBase.Dispose(Disposing)
	End Sub

	Private components As System.ComponentModel.IContainer

	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(fVBData))
		Me.components = New System.ComponentModel.Container
		Me.CmdAddNew = New System.Windows.Forms.Button
		Me.CmdMoveLast = New System.Windows.Forms.Button
		Me.CmdMoveFirst = New System.Windows.Forms.Button
		Me.Data1 = New VBto.VBtoData
		Me.CmdMoveNext = New System.Windows.Forms.Button
		Me.CmdMovePrevious = New System.Windows.Forms.Button
		Me.Text15 = New System.Windows.Forms.TextBox
		Me.Text13 = New System.Windows.Forms.TextBox
		Me.Text11 = New System.Windows.Forms.TextBox
		Me.Frame1 = New System.Windows.Forms.GroupBox
		Me.Combo1 = New System.Windows.Forms.ComboBox
		Me.List1 = New System.Windows.Forms.ListBox
		Me.CheckValue4 = New System.Windows.Forms.CheckBox
		Me.Text3 = New System.Windows.Forms.TextBox
		Me.Text2 = New System.Windows.Forms.TextBox
		Me.Text1 = New System.Windows.Forms.TextBox
		Me.DataTableItems = New VBto.VBtoData
		Me.DataTableValues = New VBto.VBtoData
		Me.Label11 = New System.Windows.Forms.Label
		Me.Label13 = New System.Windows.Forms.Label
		Me.Label15 = New System.Windows.Forms.Label
		Me.Label5 = New System.Windows.Forms.Label
		Me.Label3 = New System.Windows.Forms.Label
		Me.LabelValue2 = New System.Windows.Forms.Label
		Me.Label2 = New System.Windows.Forms.Label
		Me.Label1 = New System.Windows.Forms.Label
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
		Me.SuspendLayout()
		Me.CmdAddNew.Name = "CmdAddNew"
		Me.CmdAddNew.TabIndex = 22
		Me.CmdAddNew.Location = New System.Drawing.Point(372, 275)
		Me.CmdAddNew.Size = New System.Drawing.Size(82, 25)
		Me.CmdAddNew.Text = "Add New"
		Me.CmdAddNew.BackColor = System.Drawing.SystemColors.Control
		Me.CmdAddNew.ForeColor = System.Drawing.SystemColors.ControlText
		'
		'CmdMoveLast
		'
		Me.CmdMoveLast.Name = "CmdMoveLast"
		Me.CmdMoveLast.TabIndex = 21
		Me.ToolTip1.SetToolTip(Me.CmdMoveLast, "MoveLast")
		Me.CmdMoveLast.Location = New System.Drawing.Point(518, 243)
		Me.CmdMoveLast.Size = New System.Drawing.Size(36, 25)
		Me.CmdMoveLast.Text = ">|"
		Me.CmdMoveLast.BackColor = System.Drawing.SystemColors.Control
		Me.CmdMoveLast.ForeColor = System.Drawing.SystemColors.ControlText
		'
		'CmdMoveFirst
		'
		Me.CmdMoveFirst.Name = "CmdMoveFirst"
		Me.CmdMoveFirst.TabIndex = 20
		Me.ToolTip1.SetToolTip(Me.CmdMoveFirst, "MoveFirst")
		Me.CmdMoveFirst.Location = New System.Drawing.Point(372, 243)
		Me.CmdMoveFirst.Size = New System.Drawing.Size(36, 25)
		Me.CmdMoveFirst.Text = "|<"
		Me.CmdMoveFirst.BackColor = System.Drawing.SystemColors.Control
		Me.CmdMoveFirst.ForeColor = System.Drawing.SystemColors.ControlText
		'
		'Data1
		'
		Me.Data1.Name = "Data1"
		Me.Data1.Visible = False
		Me.Data1.BackColor = System.Drawing.SystemColors.Control
		Me.Data1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Data1.ConnectAsString = "Access"
		Me.Data1.DatabaseName = "C:\Program Files\VBto Converter\Samples\db97.mdb"
		Me.Data1.RecordSource = ""
		Me.Data1.Dock = System.Windows.Forms.DockStyle.None
		Me.Data1.Location = New System.Drawing.Point(8, 267)
		Me.Data1.Size = New System.Drawing.Size(163, 23)
		Me.Data1.Caption = "Data1"
		'
		'CmdMoveNext
		'
		Me.CmdMoveNext.Name = "CmdMoveNext"
		Me.CmdMoveNext.TabIndex = 19
		Me.ToolTip1.SetToolTip(Me.CmdMoveNext, "MoveNext")
		Me.CmdMoveNext.Location = New System.Drawing.Point(469, 243)
		Me.CmdMoveNext.Size = New System.Drawing.Size(36, 25)
		Me.CmdMoveNext.Text = ">"
		Me.CmdMoveNext.BackColor = System.Drawing.SystemColors.Control
		Me.CmdMoveNext.ForeColor = System.Drawing.SystemColors.ControlText
		'
		'CmdMovePrevious
		'
		Me.CmdMovePrevious.Name = "CmdMovePrevious"
		Me.CmdMovePrevious.TabIndex = 18
		Me.ToolTip1.SetToolTip(Me.CmdMovePrevious, "MovePrevious")
		Me.CmdMovePrevious.Location = New System.Drawing.Point(421, 243)
		Me.CmdMovePrevious.Size = New System.Drawing.Size(36, 25)
		Me.CmdMovePrevious.Text = "<"
		Me.CmdMovePrevious.BackColor = System.Drawing.SystemColors.Control
		Me.CmdMovePrevious.ForeColor = System.Drawing.SystemColors.ControlText
		'
		'Text15
		'
		Me.Text15.Name = "Text15"
		Me.Text15.TabIndex = 14
		Me.Text15.Location = New System.Drawing.Point(372, 97)
		Me.Text15.Size = New System.Drawing.Size(179, 130)
		Me.Text15.Text = ""
		Me.Text15.BackColor = System.Drawing.SystemColors.Window
		Me.Text15.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Text15.Multiline = True
		Me.Text15.ReadOnly = True
		'
		'Text13
		'
		Me.Text13.Name = "Text13"
		Me.Text13.TabIndex = 13
		Me.Text13.Location = New System.Drawing.Point(421, 49)
		Me.Text13.Size = New System.Drawing.Size(130, 19)
		Me.Text13.Text = "Text13"
		Me.Text13.BackColor = System.Drawing.SystemColors.Window
		Me.Text13.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Text13.ReadOnly = True
		'
		'Text11
		'
		Me.Text11.Name = "Text11"
		Me.Text11.TabIndex = 12
		Me.Text11.Location = New System.Drawing.Point(421, 16)
		Me.Text11.Size = New System.Drawing.Size(130, 19)
		Me.Text11.Text = "Text11"
		Me.Text11.BackColor = System.Drawing.SystemColors.Window
		Me.Text11.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Text11.ReadOnly = True
		'
		'Frame1
		'
		Me.Frame1.Controls.AddRange(New System.Windows.Forms.Control() {Me.Combo1, Me.List1})
		Me.Frame1.Name = "Frame1"
		Me.Frame1.Enabled = False
		Me.Frame1.TabIndex = 9
		Me.Frame1.Location = New System.Drawing.Point(202, 89)
		Me.Frame1.Size = New System.Drawing.Size(155, 139)
		Me.Frame1.Text = "ComboBox, ListBox"
		Me.Frame1.BackColor = System.Drawing.SystemColors.Control
		Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
		'
		'Combo1
		'
		Me.Combo1.Name = "Combo1"
		Me.Combo1.TabIndex = 11
		Me.Combo1.Location = New System.Drawing.Point(16, 24)
		Me.Combo1.Size = New System.Drawing.Size(122, 21)
		Me.Combo1.Text = "Combo1"
		Me.Combo1.BackColor = System.Drawing.SystemColors.Window
		Me.Combo1.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Combo1.Enabled = False
		'
		'List1
		'
		Me.List1.Name = "List1"
		Me.List1.TabIndex = 10
		Me.List1.Location = New System.Drawing.Point(16, 57)
		Me.List1.Size = New System.Drawing.Size(122, 70)
		Me.List1.BackColor = System.Drawing.SystemColors.Window
		Me.List1.ForeColor = System.Drawing.SystemColors.WindowText
		'
		'CheckValue4
		'
		Me.CheckValue4.Name = "CheckValue4"
		Me.CheckValue4.Enabled = False
		Me.CheckValue4.TabStop = False
		Me.CheckValue4.TabIndex = 8
		Me.CheckValue4.Location = New System.Drawing.Point(218, 49)
		Me.CheckValue4.Size = New System.Drawing.Size(82, 25)
		Me.CheckValue4.Text = "Value4"
		Me.CheckValue4.BackColor = System.Drawing.SystemColors.Control
		Me.CheckValue4.ForeColor = System.Drawing.SystemColors.ControlText
		'
		'Text3
		'
		Me.Text3.Name = "Text3"
		Me.Text3.TabStop = False
		Me.Text3.TabIndex = 5
		Me.Text3.Location = New System.Drawing.Point(57, 49)
		Me.Text3.Size = New System.Drawing.Size(130, 19)
		Me.Text3.Text = "Text3"
		Me.Text3.BackColor = System.Drawing.SystemColors.Window
		Me.Text3.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Text3.ReadOnly = True
		'
		'Text2
		'
		Me.Text2.Name = "Text2"
		Me.Text2.TabStop = False
		Me.Text2.TabIndex = 1
		Me.Text2.Location = New System.Drawing.Point(8, 97)
		Me.Text2.Size = New System.Drawing.Size(179, 130)
		Me.Text2.Text = ""
		Me.Text2.BackColor = System.Drawing.SystemColors.Window
		Me.Text2.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Text2.Multiline = True
		Me.Text2.ReadOnly = True
		'
		'Text1
		'
		Me.Text1.Name = "Text1"
		Me.Text1.TabStop = False
		Me.Text1.TabIndex = 0
		Me.Text1.Location = New System.Drawing.Point(57, 16)
		Me.Text1.Size = New System.Drawing.Size(130, 19)
		Me.Text1.Text = "Text1"
		Me.Text1.BackColor = System.Drawing.SystemColors.Window
		Me.Text1.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Text1.ReadOnly = True
		'
		'DataTableItems
		'
		Me.DataTableItems.Name = "DataTableItems"
		Me.DataTableItems.Visible = False
		Me.DataTableItems.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(255, Byte), Integer))
		Me.DataTableItems.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
		Me.DataTableItems.ConnectAsString = "Access"
		Me.DataTableItems.DatabaseName = "C:\Program Files\VBto Converter\Samples\db97.mdb"
		Me.DataTableItems.RecordSource = "TableItems"
		Me.DataTableItems.Dock = System.Windows.Forms.DockStyle.None
		Me.DataTableItems.Location = New System.Drawing.Point(178, 267)
		Me.DataTableItems.Size = New System.Drawing.Size(174, 23)
		Me.DataTableItems.Caption = "DataTableItems"
		'
		'DataTableValues
		'
		Me.DataTableValues.Name = "DataTableValues"
		Me.DataTableValues.BackColor = System.Drawing.SystemColors.Control
		Me.DataTableValues.ForeColor = System.Drawing.SystemColors.ControlText
		Me.DataTableValues.ConnectAsString = "Access"
		Me.DataTableValues.DatabaseName = "C:\Program Files\VBto Converter\Samples\db97.mdb"
		Me.DataTableValues.RecordSource = "TableValues"
		Me.DataTableValues.Dock = System.Windows.Forms.DockStyle.None
		Me.DataTableValues.Location = New System.Drawing.Point(8, 243)
		Me.DataTableValues.Size = New System.Drawing.Size(344, 23)
		Me.DataTableValues.Caption = "DataTableValues"
		'
		'Label11
		'
		Me.Label11.Name = "Label11"
		Me.Label11.TabIndex = 17
		Me.Label11.AutoSize = True
		Me.Label11.Location = New System.Drawing.Point(372, 16)
		Me.Label11.Size = New System.Drawing.Size(44, 19)
		Me.Label11.Text = "Value1:"
		Me.Label11.BackColor = System.Drawing.SystemColors.Control
		Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
		'
		'Label13
		'
		Me.Label13.Name = "Label13"
		Me.Label13.TabIndex = 16
		Me.Label13.AutoSize = True
		Me.Label13.Location = New System.Drawing.Point(372, 52)
		Me.Label13.Size = New System.Drawing.Size(44, 13)
		Me.Label13.Text = "Value3:"
		Me.Label13.BackColor = System.Drawing.SystemColors.Control
		Me.Label13.ForeColor = System.Drawing.SystemColors.ControlText
		'
		'Label15
		'
		Me.Label15.Name = "Label15"
		Me.Label15.TabIndex = 15
		Me.Label15.AutoSize = True
		Me.Label15.Location = New System.Drawing.Point(372, 81)
		Me.Label15.Size = New System.Drawing.Size(92, 13)
		Me.Label15.Text = "Value5 (Comments)"
		Me.Label15.BackColor = System.Drawing.SystemColors.Control
		Me.Label15.ForeColor = System.Drawing.SystemColors.ControlText
		'
		'Label5
		'
		Me.Label5.Name = "Label5"
		Me.Label5.TabIndex = 7
		Me.Label5.AutoSize = True
		Me.Label5.Location = New System.Drawing.Point(8, 81)
		Me.Label5.Size = New System.Drawing.Size(92, 13)
		Me.Label5.Text = "Value5 (Comments)"
		Me.Label5.BackColor = System.Drawing.SystemColors.Control
		Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
		'
		'Label3
		'
		Me.Label3.Name = "Label3"
		Me.Label3.TabIndex = 6
		Me.Label3.AutoSize = True
		Me.Label3.Location = New System.Drawing.Point(8, 51)
		Me.Label3.Size = New System.Drawing.Size(36, 13)
		Me.Label3.Text = "Value3:"
		Me.Label3.BackColor = System.Drawing.SystemColors.Control
		Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
		'
		'LabelValue2
		'
		Me.LabelValue2.Name = "LabelValue2"
		Me.LabelValue2.TabIndex = 4
		Me.LabelValue2.AutoSize = True
		Me.LabelValue2.Location = New System.Drawing.Point(275, 16)
		Me.LabelValue2.Size = New System.Drawing.Size(76, 13)
		Me.LabelValue2.Text = "LabelValue2"
		Me.LabelValue2.BackColor = System.Drawing.SystemColors.Control
		Me.LabelValue2.ForeColor = System.Drawing.SystemColors.ControlText
		'
		'Label2
		'
		Me.Label2.Name = "Label2"
		Me.Label2.TabIndex = 3
		Me.Label2.AutoSize = True
		Me.Label2.Location = New System.Drawing.Point(218, 16)
		Me.Label2.Size = New System.Drawing.Size(44, 13)
		Me.Label2.Text = "Value2:"
		Me.Label2.BackColor = System.Drawing.SystemColors.Control
		Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
		'
		'Label1
		'
		Me.Label1.Name = "Label1"
		Me.Label1.TabIndex = 2
		Me.Label1.AutoSize = True
		Me.Label1.Location = New System.Drawing.Point(8, 16)
		Me.Label1.Size = New System.Drawing.Size(36, 13)
		Me.Label1.Text = "Value1:"
		Me.Label1.BackColor = System.Drawing.SystemColors.Control
		Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
		'
		'fVBData
		'
		Me.ClientSize = New System.Drawing.Size(560, 307)
		Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.CmdAddNew, Me.CmdMoveLast, Me.CmdMoveFirst, Me.Data1, Me.CmdMoveNext, Me.CmdMovePrevious, Me.Text15, Me.Text13, Me.Text11, Me.Frame1, Me.CheckValue4, Me.Text3, Me.Text2, Me.Text1, Me.DataTableItems, Me.DataTableValues, Me.Label11, Me.Label13, Me.Label15, Me.Label5, Me.Label3, Me.LabelValue2, Me.Label2, Me.Label1})
		Me.Name = "fVBData"
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.ForeColor = System.Drawing.SystemColors.ControlText
		Me.MinimizeBox = True
		Me.MaximizeBox = False
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.Text = "VBto Converter Test VB.Data"
		Me.Frame1.ResumeLayout(False)
		Me.ResumeLayout(False)
    End Sub

	Friend WithEvents CmdAddNew As System.Windows.Forms.Button
	Friend WithEvents CmdMoveLast As System.Windows.Forms.Button
	Friend WithEvents CmdMoveFirst As System.Windows.Forms.Button
	Friend WithEvents Data1 As VBto.VBtoData
	Friend WithEvents CmdMoveNext As System.Windows.Forms.Button
	Friend WithEvents CmdMovePrevious As System.Windows.Forms.Button
	Friend WithEvents Text15 As System.Windows.Forms.TextBox
	Friend WithEvents Text13 As System.Windows.Forms.TextBox
	Friend WithEvents Text11 As System.Windows.Forms.TextBox
	Friend WithEvents Frame1 As System.Windows.Forms.GroupBox
	Friend WithEvents Combo1 As System.Windows.Forms.ComboBox
	Friend WithEvents List1 As System.Windows.Forms.ListBox
	Friend WithEvents CheckValue4 As System.Windows.Forms.CheckBox
	Friend WithEvents Text3 As System.Windows.Forms.TextBox
	Friend WithEvents Text2 As System.Windows.Forms.TextBox
	Friend WithEvents Text1 As System.Windows.Forms.TextBox
	Friend WithEvents DataTableItems As VBto.VBtoData
	Friend WithEvents DataTableValues As VBto.VBtoData
	Friend WithEvents Label11 As System.Windows.Forms.Label
	Friend WithEvents Label13 As System.Windows.Forms.Label
	Friend WithEvents Label15 As System.Windows.Forms.Label
	Friend WithEvents Label5 As System.Windows.Forms.Label
	Friend WithEvents Label3 As System.Windows.Forms.Label
	Friend WithEvents LabelValue2 As System.Windows.Forms.Label
	Friend WithEvents Label2 As System.Windows.Forms.Label
	Friend WithEvents Label1 As System.Windows.Forms.Label
	Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
#End Region 
End Class
