' Part of the data-access stand-in (see DataAccess.vbproj): the fields of a recordset's current record,
' by name or by position.
Namespace VBto

    ''' <summary>
    ''' Unlike ADO's Fields collection, this one has no Count; each lookup or enumeration makes a
    ''' new VBtoField.
    ''' </summary>
    Public Class VBtoFields
        Implements IEnumerable

        Private ReadOnly mRecordSet As VBtoRecordSet

        Friend Sub New(ByVal recordSet As VBtoRecordSet)
            mRecordSet = recordSet
        End Sub

        Default Public ReadOnly Property Item(ByVal index As Object) As VBtoField
            Get
                If TypeOf index Is String Then
                    Dim column As DataColumn = mRecordSet.Table.Columns(CStr(index))
                    If column Is Nothing Then Throw New IndexOutOfRangeException("Item cannot be found in the collection: " & CStr(index))
                    Return New VBtoField(mRecordSet, column)
                End If
                Return New VBtoField(mRecordSet, mRecordSet.Table.Columns(CInt(index)))
            End Get
        End Property

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return mRecordSet.Table.Columns.Cast(Of DataColumn)().Select(Function(c) New VBtoField(mRecordSet, c)).GetEnumerator()
        End Function

    End Class

End Namespace
