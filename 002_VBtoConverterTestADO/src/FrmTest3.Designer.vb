Partial Public Class FrmTest3
    Inherits System.Windows.Forms.Form

#Region "Windows Form Designer generated code "
    'Form reemplaza a Dispose para limpiar la lista de componentes.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    Friend WithEvents List1 As System.Windows.Forms.ListBox
    'NOTA: el Diseñador de Windows Forms requiere el siguiente procedimiento
    'Puede modificarse usando el Diseñador de Windows Forms. 
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(FrmTest3))
        Me.List1 = New System.Windows.Forms.ListBox()
        Me.SuspendLayout()
        '
        'List1
        '
        Me.List1.Name = "List1"
        Me.List1.TabIndex = 0
        Me.List1.Location = New System.Drawing.Point(8, 16)
        Me.List1.Size = New System.Drawing.Size(414, 333)
        Me.List1.BackColor = System.Drawing.SystemColors.Window
        Me.List1.ForeColor = System.Drawing.SystemColors.WindowText
        '
        'FrmTest3
        '
        Me.ClientSize = New System.Drawing.Size(433, 358)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.List1})
        Me.Name = "FrmTest3"
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ShowInTaskbar = False
        Me.MinimizeBox = False
        Me.MaximizeBox = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "VBto Converter Test ADO (FrmTest3)"
        Me.ResumeLayout(False)

    End Sub
#End Region
End Class
