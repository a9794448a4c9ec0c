' Part of the Excel stand-in (see Application.vb): a block of cells of one sheet. Setting a value or
' format sets it in every cell of the block; reading gives the first cell's.
Namespace Microsoft.Office.Interop.Excel

    ''' <summary>
    ''' Unlike Excel, Select here changes no selection and Merge joins no cells: Merge only stores
    ''' the block's address under "MergeArea" in every cell, and each cell keeps its own value.
    ''' Address has no "$" signs, while Excel's Address gives "$B$3" by default.
    ''' </summary>
    Public Class Range

        Private ReadOnly mSheet As Worksheet
        Private ReadOnly mTop, mLeft, mBottom, mRight As Integer

        Friend Sub New(ByVal sheet As Worksheet, ByVal top As Integer, ByVal left As Integer, ByVal bottom As Integer, ByVal right As Integer)
            mSheet = sheet
            mTop = Math.Min(top, bottom)
            mLeft = Math.Min(left, right)
            mBottom = Math.Max(top, bottom)
            mRight = Math.Max(left, right)
        End Sub

        Friend Sub New(ByVal sheet As Worksheet, ByVal first As Range, ByVal last As Range)
            Me.New(sheet, first.mTop, first.mLeft, last.mBottom, last.mRight)
        End Sub

        ' An A1-style address: one cell ("B3") or a block ("A1:E10").
        Friend Sub New(ByVal sheet As Worksheet, ByVal address As String)
            Me.New(sheet, RowOf(address.Split(":"c)(0)), ColumnOf(address.Split(":"c)(0)), RowOf(address.Split(":"c).Last()), ColumnOf(address.Split(":"c).Last()))
        End Sub

        Private Shared Function RowOf(ByVal cell As String) As Integer
            Return CInt(cell.TrimStart("$"c).TrimStart("ABCDEFGHIJKLMNOPQRSTUVWXYZabcdefghijklmnopqrstuvwxyz$".ToCharArray()))
        End Function

        Private Shared Function ColumnOf(ByVal cell As String) As Integer
            Dim column As Integer = 0
            For Each c As Char In cell.ToUpperInvariant()
                If c >= "A"c AndAlso c <= "Z"c Then column = column * 26 + AscW(c) - AscW("A"c) + 1
            Next
            Return column
        End Function

        Friend ReadOnly Property Address() As String
            Get
                Dim first As String = ColumnName(mLeft) & mTop
                If mTop = mBottom AndAlso mLeft = mRight Then Return first
                Return first & ":" & ColumnName(mRight) & mBottom
            End Get
        End Property

        Private Shared Function ColumnName(ByVal column As Integer) As String
            Dim name As String = ""
            Do While column > 0
                name = ChrW(AscW("A"c) + (column - 1) Mod 26) & name
                column = (column - 1) \ 26
            Loop
            Return name
        End Function

        Friend Function GetFormat(ByVal key As String) As Object
            Dim values As Dictionary(Of String, Object) = mSheet.Cell(mTop, mLeft)
            If values.ContainsKey(key) Then Return values(key)
            Return Nothing
        End Function

        Friend Sub SetFormat(ByVal key As String, ByVal value As Object)
            For row As Integer = mTop To mBottom
                For column As Integer = mLeft To mRight
                    mSheet.Cell(row, column)(key) = value
                Next
            Next
            Application.Report(mSheet.Name & "!" & Address & "." & key & " = " & CStr(value))
        End Sub

        Public Property Value() As Object
            Get
                Return GetFormat("Value")
            End Get
            Set(ByVal value As Object)
                SetFormat("Value", value)
            End Set
        End Property

        Public Property HorizontalAlignment() As Object
            Get
                Return GetFormat("HorizontalAlignment")
            End Get
            Set(ByVal value As Object)
                SetFormat("HorizontalAlignment", value)
            End Set
        End Property

        Public Property VerticalAlignment() As Object
            Get
                Return GetFormat("VerticalAlignment")
            End Get
            Set(ByVal value As Object)
                SetFormat("VerticalAlignment", value)
            End Set
        End Property

        Public ReadOnly Property Borders(ByVal index As XlBordersIndex) As Format
            Get
                Return New Format(Me, "Borders(" & CInt(index) & ").")
            End Get
        End Property

        Public ReadOnly Property Interior() As Format
            Get
                Return New Format(Me, "Interior.")
            End Get
        End Property

        Public Sub Merge()
            SetFormat("MergeArea", Address)
        End Sub

        Public Sub [Select]()
            Application.Report(mSheet.Name & "!" & Address & ".Select")
        End Sub

    End Class

End Namespace
