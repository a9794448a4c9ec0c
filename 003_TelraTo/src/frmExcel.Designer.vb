<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmExcel
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents FramePrint As System.Windows.Forms.GroupBox
    Friend WithEvents CmdPrint As System.Windows.Forms.Button
    Friend WithEvents CmdPrintPreview As System.Windows.Forms.Button
    Friend WithEvents FrameStart As System.Windows.Forms.GroupBox
    Friend WithEvents CmdRunExcelApplication As System.Windows.Forms.Button
    Friend WithEvents FrameClose As System.Windows.Forms.GroupBox
    Friend WithEvents CmdWorkbooksClose As System.Windows.Forms.Button
    Friend WithEvents CmdQuit As System.Windows.Forms.Button
    Friend WithEvents CmdWorkbookClose As System.Windows.Forms.Button

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmExcel))
        Me.FramePrint = New System.Windows.Forms.GroupBox()
        Me.CmdPrint = New System.Windows.Forms.Button()
        Me.CmdPrintPreview = New System.Windows.Forms.Button()
        Me.FrameStart = New System.Windows.Forms.GroupBox()
        Me.CmdRunExcelApplication = New System.Windows.Forms.Button()
        Me.FrameClose = New System.Windows.Forms.GroupBox()
        Me.CmdWorkbooksClose = New System.Windows.Forms.Button()
        Me.CmdQuit = New System.Windows.Forms.Button()
        Me.CmdWorkbookClose = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'FramePrint
        '
        Me.FramePrint.Controls.AddRange(New System.Windows.Forms.Control() {Me.CmdPrint, Me.CmdPrintPreview})
        Me.FramePrint.Enabled = False
        Me.FramePrint.Location = New System.Drawing.Point(16, 267)
        Me.FramePrint.Name = "FramePrint"
        Me.FramePrint.Size = New System.Drawing.Size(308, 106)
        Me.FramePrint.TabIndex = 6
        Me.FramePrint.Text = ""
        Me.FramePrint.BackColor = System.Drawing.SystemColors.Control
        Me.FramePrint.ForeColor = System.Drawing.SystemColors.ControlText
        '
        'CmdPrint
        '
        Me.CmdPrint.Location = New System.Drawing.Point(32, 57)
        Me.CmdPrint.Name = "CmdPrint"
        Me.CmdPrint.Size = New System.Drawing.Size(244, 33)
        Me.CmdPrint.TabIndex = 8
        Me.CmdPrint.Text = "Print"
        Me.CmdPrint.BackColor = System.Drawing.SystemColors.Control
        Me.CmdPrint.ForeColor = System.Drawing.SystemColors.ControlText
        '
        'CmdPrintPreview
        '
        Me.CmdPrintPreview.Location = New System.Drawing.Point(32, 16)
        Me.CmdPrintPreview.Name = "CmdPrintPreview"
        Me.CmdPrintPreview.Size = New System.Drawing.Size(244, 33)
        Me.CmdPrintPreview.TabIndex = 7
        Me.CmdPrintPreview.Text = "Print Preview"
        Me.CmdPrintPreview.BackColor = System.Drawing.SystemColors.Control
        Me.CmdPrintPreview.ForeColor = System.Drawing.SystemColors.ControlText
        '
        'FrameStart
        '
        Me.FrameStart.Controls.AddRange(New System.Windows.Forms.Control() {Me.CmdRunExcelApplication})
        Me.FrameStart.Location = New System.Drawing.Point(16, 16)
        Me.FrameStart.Name = "FrameStart"
        Me.FrameStart.Size = New System.Drawing.Size(308, 82)
        Me.FrameStart.TabIndex = 5
        Me.FrameStart.Text = ""
        Me.FrameStart.BackColor = System.Drawing.SystemColors.Control
        Me.FrameStart.ForeColor = System.Drawing.SystemColors.ControlText
        '
        'CmdRunExcelApplication
        '
        Me.CmdRunExcelApplication.Location = New System.Drawing.Point(32, 24)
        Me.CmdRunExcelApplication.Name = "CmdRunExcelApplication"
        Me.CmdRunExcelApplication.Size = New System.Drawing.Size(244, 33)
        Me.CmdRunExcelApplication.TabIndex = 0
        Me.CmdRunExcelApplication.Text = "Run Excel.Application"
        Me.CmdRunExcelApplication.BackColor = System.Drawing.SystemColors.Control
        Me.CmdRunExcelApplication.ForeColor = System.Drawing.SystemColors.ControlText
        '
        'FrameClose
        '
        Me.FrameClose.Controls.AddRange(New System.Windows.Forms.Control() {Me.CmdWorkbooksClose, Me.CmdQuit, Me.CmdWorkbookClose})
        Me.FrameClose.Enabled = False
        Me.FrameClose.Location = New System.Drawing.Point(16, 105)
        Me.FrameClose.Name = "FrameClose"
        Me.FrameClose.Size = New System.Drawing.Size(308, 155)
        Me.FrameClose.TabIndex = 4
        Me.FrameClose.Text = ""
        Me.FrameClose.BackColor = System.Drawing.SystemColors.Control
        Me.FrameClose.ForeColor = System.Drawing.SystemColors.ControlText
        '
        'CmdWorkbooksClose
        '
        Me.CmdWorkbooksClose.Location = New System.Drawing.Point(32, 65)
        Me.CmdWorkbooksClose.Name = "CmdWorkbooksClose"
        Me.CmdWorkbooksClose.Size = New System.Drawing.Size(244, 33)
        Me.CmdWorkbooksClose.TabIndex = 2
        Me.CmdWorkbooksClose.Text = ".Workbooks.Close"
        Me.CmdWorkbooksClose.BackColor = System.Drawing.SystemColors.Control
        Me.CmdWorkbooksClose.ForeColor = System.Drawing.SystemColors.ControlText
        '
        'CmdQuit
        '
        Me.CmdQuit.Location = New System.Drawing.Point(32, 24)
        Me.CmdQuit.Name = "CmdQuit"
        Me.CmdQuit.Size = New System.Drawing.Size(244, 33)
        Me.CmdQuit.TabIndex = 1
        Me.CmdQuit.Text = ".Quit"
        Me.CmdQuit.BackColor = System.Drawing.SystemColors.Control
        Me.CmdQuit.ForeColor = System.Drawing.SystemColors.ControlText
        '
        'CmdWorkbookClose
        '
        Me.CmdWorkbookClose.Location = New System.Drawing.Point(32, 105)
        Me.CmdWorkbookClose.Name = "CmdWorkbookClose"
        Me.CmdWorkbookClose.Size = New System.Drawing.Size(244, 33)
        Me.CmdWorkbookClose.TabIndex = 3
        Me.CmdWorkbookClose.Text = ".Workbook.Close saveChanges:=False"
        Me.CmdWorkbookClose.BackColor = System.Drawing.SystemColors.Control
        Me.CmdWorkbookClose.ForeColor = System.Drawing.SystemColors.ControlText
        '
        'frmExcel
        '
        Me.ClientSize = New System.Drawing.Size(344, 395)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.FramePrint, Me.FrameStart, Me.FrameClose})
        Me.Name = "frmExcel"
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ForeColor = System.Drawing.SystemColors.ControlText
        Me.MinimizeBox = True
        Me.MaximizeBox = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "BrideLor Converter Test Excel.Application"
        Me.FramePrint.ResumeLayout(False)
        Me.FrameStart.ResumeLayout(False)
        Me.FrameClose.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
