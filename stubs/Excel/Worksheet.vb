' Part of the Excel stand-in (see Application.vb): a sheet whose cells hold their value and
' formats by name ("Value", "HorizontalAlignment", "Borders(9).LineStyle", ...).
Namespace Microsoft.Office.Interop.Excel

    Public Class Worksheet

        Private ReadOnly mName As String
        Private ReadOnly mCells As New Dictionary(Of String, Dictionary(Of String, Object))

        Friend Sub New(ByVal name As String)
            mName = name
        End Sub

        Friend ReadOnly Property Name() As String
            Get
                Return mName
            End Get
        End Property

        ' The formats of one cell, made when first asked for.
        Friend Function Cell(ByVal row As Integer, ByVal column As Integer) As Dictionary(Of String, Object)
            Dim key As String = row & "," & column
            If Not mCells.ContainsKey(key) Then mCells(key) = New Dictionary(Of String, Object)
            Return mCells(key)
        End Function

        ' Assigning to Range(...) sets the value of its cells, as Range's default member does.
        Public Property Range(ByVal cell1 As Object, Optional ByVal cell2 As Object = Nothing) As Object
            Get
                Dim first As Range = ToRange(cell1)
                If cell2 Is Nothing Then Return first
                Return New Range(Me, first, ToRange(cell2))
            End Get
            Set(ByVal value As Object)
                Range(cell1, cell2).Value = value
            End Set
        End Property

        Public ReadOnly Property Cells(ByVal row As Integer, ByVal column As Integer) As Range
            Get
                Return New Range(Me, row, column, row, column)
            End Get
        End Property

        Public Sub [Select]()
            Application.Report(mName & ".Select")
        End Sub

        ' Printing can't be done here: the call is reported.
        Public Sub PrintOut()
            Application.Report(mName & ".PrintOut")
        End Sub

        Public Sub PrintPreview()
            Application.Report(mName & ".PrintPreview")
        End Sub

        Private Function ToRange(ByVal cell As Object) As Range
            If TypeOf cell Is Range Then Return DirectCast(cell, Range)
            Return New Range(Me, CStr(cell))
        End Function

    End Class

End Namespace
