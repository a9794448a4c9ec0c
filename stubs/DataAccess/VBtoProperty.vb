' Part of the data-access stand-in (see DataAccess.vbproj): one setting of a connection string, as
' Connection.Properties("Data Source") gives it.
Imports System.Data.Common

Namespace VBto

    Public Class VBtoProperty

        Private ReadOnly mSettings As DbConnectionStringBuilder
        Private ReadOnly mName As String

        Friend Sub New(ByVal settings As DbConnectionStringBuilder, ByVal name As String)
            mSettings = settings
            mName = name
        End Sub

        Public Property Value() As Object
            Get
                Dim result As Object = Nothing
                mSettings.TryGetValue(mName, result)
                Return result
            End Get
            Set(ByVal value As Object)
                mSettings(mName) = value
            End Set
        End Property

    End Class

End Namespace
