' Part of the data-access stand-in (see DataAccess.vbproj): the rows of a query with a current record, as
' an ADO recordset or a DAO Data control's recordset gives them. Edits are written to the database
' by Update, or when the record is left; Delete writes at once.
Imports System.Windows.Forms
Imports Mono.Data.Sqlite

Namespace VBto

    Public Class VBtoRecordSet

        Private mConnection As VBtoConnection
        Private mRecordSource As String
        Private mAdapter As SqliteDataAdapter
        Private mTable As DataTable
        Private mView As DataView
        Private mPosition As Integer
        Private mNewRow As DataRow
        Private mFollowing As New Queue(Of DataTable)
        Private mBinding As BindingSource
        Private mMaxRecords As Integer
        Private mKeepsEnds As Boolean

        Public Sub New()
        End Sub

        ' A recordset over rows made in memory, such as a schema or a further result.
        Friend Sub New(ByVal table As DataTable)
            Load(table)
        End Sub

        Public Property ActiveConnection() As VBtoConnection
            Get
                Return mConnection
            End Get
            Set(ByVal value As VBtoConnection)
                mConnection = value
            End Set
        End Property

        ' A table name or a query; Open without arguments reads it.
        Public Property RecordSource() As String
            Get
                Return mRecordSource
            End Get
            Set(ByVal value As String)
                mRecordSource = value
            End Set
        End Property

        Public Property MaxRecords() As Integer
            Get
                Return mMaxRecords
            End Get
            Set(ByVal value As Integer)
                mMaxRecords = value
            End Set
        End Property

        Public ReadOnly Property State() As ConnectionState
            Get
                Return If(mTable Is Nothing, ConnectionState.Closed, ConnectionState.Open)
            End Get
        End Property

        ' Set for a Data control's recordset: moving past the last or first record keeps that
        ' record current, as the control's end actions do.
        Friend Property KeepsEnds() As Boolean
            Get
                Return mKeepsEnds
            End Get
            Set(ByVal value As Boolean)
                mKeepsEnds = value
            End Set
        End Property

        Public Sub Open(ByVal sql As String, ByVal connection As VBtoConnection)
            mConnection = connection
            Open(sql)
        End Sub

        Public Sub Open(ByVal command As VBtoCommand)
            mConnection = command.Connection
            Fill(command.CreateCommand())
        End Sub

        Public Sub Open(Optional ByVal sql As String = Nothing)
            If sql Is Nothing Then sql = mRecordSource
            If Not sql.Trim().Contains(" ") Then sql = "select * from " & sql
            Fill(mConnection.CreateCommand(sql))
        End Sub

        ' Reads every result of the command: the first is this recordset, the others wait for
        ' NextRecordSet.
        Private Sub Fill(ByVal command As SqliteCommand)
            mAdapter = New SqliteDataAdapter(command)
            mAdapter.MissingSchemaAction = MissingSchemaAction.AddWithKey
            Dim results As New DataSet
            mAdapter.Fill(results)
            mFollowing = New Queue(Of DataTable)(results.Tables.Cast(Of DataTable)().Skip(1))
            Load(If(results.Tables.Count > 0, results.Tables(0), New DataTable))
            If mTable.Columns.Count > 0 Then TakeDefaults(command)
        End Sub

        ' New records start with the defaults of the table's columns, as the database gives them.
        Private Sub TakeDefaults(ByVal command As SqliteCommand)
            Dim source As String
            Using reader As SqliteDataReader = command.ExecuteReader(CommandBehavior.SchemaOnly Or CommandBehavior.KeyInfo)
                source = Convert.ToString(reader.GetSchemaTable().Rows(0)("BaseTableName"))
            End Using
            If source = "" Then Exit Sub
            Using columns As SqliteCommand = mConnection.CreateCommand("pragma table_info(""" & source & """)")
                Using reader As SqliteDataReader = columns.ExecuteReader()
                    Do While reader.Read()
                        Dim name As String = CStr(reader("name"))
                        If mTable.Columns.Contains(name) AndAlso Not IsDBNull(reader("dflt_value")) Then
                            Using value As SqliteCommand = mConnection.CreateCommand("select " & CStr(reader("dflt_value")))
                                mTable.Columns(name).DefaultValue = Convert.ChangeType(value.ExecuteScalar(), mTable.Columns(name).DataType)
                            End Using
                        End If
                    Loop
                End Using
            End Using
        End Sub

        Private Sub Load(ByVal table As DataTable)
            mTable = table
            mView = New DataView(table)
            mPosition = 0
            mNewRow = Nothing
            If mBinding IsNot Nothing Then mBinding.DataSource = mView
        End Sub

        Public Sub Close()
            mTable = Nothing
            mView = Nothing
            mAdapter = Nothing
        End Sub

        Public Function NextRecordSet() As VBtoRecordSet
            If mFollowing.Count = 0 Then Return New VBtoRecordSet(New DataTable)
            Return New VBtoRecordSet(mFollowing.Dequeue())
        End Function

        Public ReadOnly Property BOF() As Boolean
            Get
                Return mPosition < 0 OrElse mView.Count = 0
            End Get
        End Property

        Public ReadOnly Property EOF() As Boolean
            Get
                Return mPosition >= mView.Count
            End Get
        End Property

        Public ReadOnly Property ColumnCount() As Integer
            Get
                Return mTable.Columns.Count
            End Get
        End Property

        Public ReadOnly Property RecordCount() As Integer
            Get
                Return mView.Count
            End Get
        End Property

        Public ReadOnly Property Table() As DataTable
            Get
                Return mTable
            End Get
        End Property

        ' The data source for bound controls; its current record follows the recordset's.
        Public ReadOnly Property Binding() As BindingSource
            Get
                If mBinding Is Nothing Then
                    mBinding = New BindingSource(mView, Nothing)
                    Follow()
                End If
                Return mBinding
            End Get
        End Property

        Public ReadOnly Property Fields() As VBtoFields
            Get
                Return New VBtoFields(Me)
            End Get
        End Property

        ' The record that Fields reads and writes: the one being added, else the current one.
        Friend ReadOnly Property CurrentRow() As DataRow
            Get
                If mNewRow IsNot Nothing Then Return mNewRow
                If BOF OrElse EOF Then Throw New InvalidOperationException("Either BOF or EOF is True, or the current record has been deleted.")
                Return mView(mPosition).Row
            End Get
        End Property

        Public Property Sort() As String
            Get
                Return mView.Sort
            End Get
            Set(ByVal value As String)
                Leave()
                mView.Sort = value
                MoveTo(0)
            End Set
        End Property

        Public Sub MoveFirst()
            Leave()
            MoveTo(0)
        End Sub

        Public Sub MoveLast()
            Leave()
            MoveTo(mView.Count - 1)
        End Sub

        Public Sub MoveNext()
            Move(1)
        End Sub

        Public Sub MovePrevious()
            Move(-1)
        End Sub

        Public Sub Move(ByVal records As Integer)
            Leave()
            MoveTo(Math.Max(-1, Math.Min(mView.Count, mPosition + records)))
        End Sub

        ' Moves forward from the current record to the first that fits the criteria, or to EOF.
        Public Sub Find(ByVal criteria As String)
            Leave()
            Dim fits As New HashSet(Of DataRow)(mTable.Select(criteria))
            Dim position As Integer = Math.Max(mPosition, 0)
            Do While position < mView.Count AndAlso Not fits.Contains(mView(position).Row)
                position += 1
            Loop
            MoveTo(position)
        End Sub

        Public Sub Edit()
            Leave()
        End Sub

        Public Sub AddNew()
            Leave()
            mNewRow = mTable.NewRow()
        End Sub

        Public Sub Update()
            If mBinding IsNot Nothing Then mBinding.EndEdit()
            Dim added As DataRow = mNewRow
            If added IsNot Nothing Then
                mTable.Rows.Add(added)
                mNewRow = Nothing
            End If
            Save()
            If added Is Nothing Then Exit Sub
            ' The database numbers the new record; the recordset takes that number and moves to it.
            Dim key As DataColumn = mTable.PrimaryKey.FirstOrDefault()
            If key IsNot Nothing AndAlso key.AutoIncrement Then
                Using command As SqliteCommand = mConnection.CreateCommand("select last_insert_rowid()")
                    key.ReadOnly = False
                    added(key) = command.ExecuteScalar()
                    added.AcceptChanges()
                End Using
            End If
            MoveTo(Enumerable.Range(0, mView.Count).First(Function(i) mView(i).Row Is added))
        End Sub

        Public Sub Delete()
            CurrentRow.Delete()
            Save()
        End Sub

        ' Writes a pending edit of the record that is being left.
        Private Sub Leave()
            If mBinding IsNot Nothing Then mBinding.EndEdit()
            If mNewRow IsNot Nothing OrElse (Not BOF AndAlso Not EOF AndAlso mView(mPosition).Row.RowState = DataRowState.Modified) Then
                Update()
            End If
        End Sub

        Private Sub Save()
            Using builder As New SqliteCommandBuilder(mAdapter)
                mAdapter.Update(mTable)
            End Using
        End Sub

        Private Sub MoveTo(ByVal position As Integer)
            If mKeepsEnds Then position = Math.Max(0, Math.Min(mView.Count - 1, position))
            mPosition = position
            Follow()
        End Sub

        Private Sub Follow()
            If mBinding IsNot Nothing AndAlso Not BOF AndAlso Not EOF Then mBinding.Position = mPosition
        End Sub

    End Class

End Namespace
