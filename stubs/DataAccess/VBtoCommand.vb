' Part of the data-access stand-in (see DataAccess.vbproj): a query with parameters, bound by position as
' OLE DB binds them.
Imports System.Data.OleDb
Imports System.Text.RegularExpressions
Imports Mono.Data.Sqlite

Namespace VBto

    Public Class VBtoCommand

        Private mConnection As VBtoConnection
        Private mCommandText As String
        Private ReadOnly mParameters As New VBtoParameters

        Public Property Connection() As VBtoConnection
            Get
                Return mConnection
            End Get
            Set(ByVal value As VBtoConnection)
                mConnection = value
            End Set
        End Property

        Public Property CommandText() As String
            Get
                Return mCommandText
            End Get
            Set(ByVal value As String)
                mCommandText = value
            End Set
        End Property

        Public ReadOnly Property Parameters() As VBtoParameters
            Get
                Return mParameters
            End Get
        End Property

        ''' <summary>
        ''' Only the value is kept. The name, type, direction and size arguments are ignored, unlike
        ''' ADO's CreateParameter, which sets each of them on the new parameter.
        ''' </summary>
        Public Function CreateParameter(ByVal name As String, ByVal type As DbType, ByVal direction As ParameterDirection, Optional ByVal size As Integer = 0, Optional ByVal value As Object = Nothing) As OleDbParameter
            Return mParameters.Create(value)
        End Function

        Public Function Execute() As VBtoRecordSet
            Dim rs As New VBtoRecordSet
            rs.Open(Me)
            Return rs
        End Function

        ' The n-th parameter takes the name of the n-th placeholder in the text, whatever its own.
        Friend Function CreateCommand() As SqliteCommand
            Dim command As SqliteCommand = mConnection.CreateCommand(mCommandText)
            Dim placeholders As MatchCollection = Regex.Matches(mCommandText, "[@:$]\w+|\?")
            For i As Integer = 0 To mParameters.Count - 1
                Dim name As String = If(i < placeholders.Count AndAlso placeholders(i).Value <> "?", placeholders(i).Value, Nothing)
                command.Parameters.Add(New SqliteParameter(name, If(mParameters(i).Value, DBNull.Value)))
            Next
            Return command
        End Function

    End Class

End Namespace
