' Part of the data-access stand-in (see DataAccess.vbproj): a connection to the sample database. The
' connection string keeps the Jet provider as the programs write it; only its Data Source is read,
' and it names a SQLite file.
Imports System.Data.Common
Imports System.Data.OleDb
Imports Mono.Data.Sqlite

Namespace VBto

    Public Class VBtoConnection

        Private ReadOnly mSettings As New DbConnectionStringBuilder
        Private mConnection As SqliteConnection
        Private mTransaction As SqliteTransaction
        Private mCommandTimeout As Integer = 30
        ''' <summary>
        ''' This value is only stored, and Open never reads it. In ADO it limits how long opening
        ''' the connection may wait.
        ''' </summary>
        Private mConnectionTimeout As Integer = 15

        Public Property ConnectionString() As String
            Get
                Return mSettings.ConnectionString
            End Get
            Set(ByVal value As String)
                mSettings.ConnectionString = value
            End Set
        End Property

        Public Property Provider() As String
            Get
                Return CStr(Properties("Provider").Value)
            End Get
            Set(ByVal value As String)
                Properties("Provider").Value = value
            End Set
        End Property

        Public ReadOnly Property Properties(ByVal name As String) As VBtoProperty
            Get
                Return New VBtoProperty(mSettings, name)
            End Get
        End Property

        Public Property CommandTimeout() As Integer
            Get
                Return mCommandTimeout
            End Get
            Set(ByVal value As Integer)
                mCommandTimeout = value
            End Set
        End Property

        Public Property ConnectionTimeout() As Integer
            Get
                Return mConnectionTimeout
            End Get
            Set(ByVal value As Integer)
                mConnectionTimeout = value
            End Set
        End Property

        Public ReadOnly Property State() As ConnectionState
            Get
                If mConnection Is Nothing Then Return ConnectionState.Closed
                Return mConnection.State
            End Get
        End Property

        ' The file of Data Source, with this machine's separators; a missing file is an error, as
        ' with Access, not a new empty database.
        Public Sub Open()
            Dim path As String = CStr(Properties("Data Source").Value).Replace("\"c, IO.Path.DirectorySeparatorChar)
            If Not IO.File.Exists(path) Then
                Throw New IO.FileNotFoundException("Could not find file '" & path & "'.", path)
            End If
            mConnection = New SqliteConnection("Data Source=" & path)
            mConnection.Open()
        End Sub

        Public Sub Close()
            If mConnection Is Nothing Then Exit Sub
            mConnection.Dispose()
            mConnection = Nothing
            mTransaction = Nothing
        End Sub

        ' A command on this connection, inside its open transaction if there is one.
        Friend Function CreateCommand(ByVal sql As String) As SqliteCommand
            If mConnection Is Nothing Then Throw New InvalidOperationException("The connection is not open.")
            Dim command As New SqliteCommand(sql, mConnection, mTransaction)
            command.CommandTimeout = mCommandTimeout
            Return command
        End Function

        Public Function Execute(ByVal sql As String) As VBtoRecordSet
            Dim rs As New VBtoRecordSet
            rs.Open(sql, Me)
            Return rs
        End Function

        Public Function ExecuteNonQuery(ByVal sql As String) As Integer
            Using command As SqliteCommand = CreateCommand(sql)
                Return command.ExecuteNonQuery()
            End Using
        End Function

        Public Sub BeginDbTransaction()
            mTransaction = mConnection.BeginTransaction()
        End Sub

        Public Sub Commit()
            mTransaction.Commit()
            mTransaction = Nothing
        End Sub

        Public Sub Rollback()
            If mTransaction Is Nothing Then Exit Sub
            mTransaction.Rollback()
            mTransaction = Nothing
        End Sub

        ' The tables of the database as OLE DB lists them: TABLE_NAME is field 2 and TABLE_TYPE
        ' field 3; a restriction that is set keeps only the rows whose field of that number fits.
        Public Function OpenSchema(ByVal schema As Guid, Optional ByVal restrictions() As Object = Nothing) As VBtoRecordSet
            If schema <> OleDbSchemaGuid.Tables Then Throw New NotSupportedException("Only the Tables schema is supported.")
            Dim table As New DataTable("Tables")
            ' Only the first four columns of the OLE DB TABLES rowset are made, and TABLE_CATALOG
            ' and TABLE_SCHEMA are always empty. The real rowset also has TABLE_GUID, DESCRIPTION,
            ' TABLE_PROPID, DATE_CREATED and DATE_MODIFIED.
            For Each column As String In {"TABLE_CATALOG", "TABLE_SCHEMA", "TABLE_NAME", "TABLE_TYPE"}
                table.Columns.Add(column)
            Next
            Using command As SqliteCommand = CreateCommand("select name, type from sqlite_master where type in ('table', 'view') order by name")
                Using reader As SqliteDataReader = command.ExecuteReader()
                    Do While reader.Read()
                        Dim name As String = reader.GetString(0)
                        Dim type As String = If(reader.GetString(1) = "view", "VIEW", If(name.StartsWith("sqlite_"), "SYSTEM TABLE", "TABLE"))
                        Dim row() As Object = {Nothing, Nothing, name, type}
                        If restrictions Is Nothing OrElse Enumerable.Range(0, restrictions.Length).All(Function(i) restrictions(i) Is Nothing OrElse String.Equals(CStr(row(i)), CStr(restrictions(i)), StringComparison.OrdinalIgnoreCase)) Then
                            table.Rows.Add(row)
                        End If
                    Loop
                End Using
            End Using
            Return New VBtoRecordSet(table)
        End Function

    End Class

End Namespace
