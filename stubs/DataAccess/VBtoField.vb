' Part of the data-access stand-in (see DataAccess.vbproj): one field of a recordset's current record.
Namespace VBto

    ''' <summary>
    ''' Only Name and Value are offered here, whereas ADO's Field also has Type, DefinedSize and
    ''' others.
    ''' </summary>
    Public Class VBtoField

        Private ReadOnly mRecordSet As VBtoRecordSet
        Private ReadOnly mColumn As DataColumn

        Friend Sub New(ByVal recordSet As VBtoRecordSet, ByVal column As DataColumn)
            mRecordSet = recordSet
            mColumn = column
        End Sub

        Public ReadOnly Property Name() As String
            Get
                Return mColumn.ColumnName
            End Get
        End Property

        Public Property Value() As Object
            Get
                Return mRecordSet.CurrentRow(mColumn)
            End Get
            Set(ByVal value As Object)
                mRecordSet.CurrentRow(mColumn) = If(value, DBNull.Value)
            End Set
        End Property

    End Class

End Namespace
