' Part of the data-access stand-in (see DataAccess.vbproj): the parameters of a command, in order. Mono's
' OleDbParameter keeps no values (its getters throw), so the value of each parameter that
' CreateParameter made is kept here beside it.
Imports System.Data.OleDb

Namespace VBto

    Public Class VBtoParameters

        Private ReadOnly mCreated As New List(Of VBtoParameter)
        Private ReadOnly mItems As New List(Of VBtoParameter)

        Friend Function Create(ByVal value As Object) As OleDbParameter
            Dim parameter As New VBtoParameter(New OleDbParameter())
            parameter.Value = value
            mCreated.Add(parameter)
            Return parameter.Parameter
        End Function

        Public Sub Add(ByVal parameter As OleDbParameter)
            mItems.Add(mCreated.First(Function(p) p.Parameter Is parameter))
        End Sub

        Friend ReadOnly Property Count() As Integer
            Get
                Return mItems.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal index As Integer) As VBtoParameter
            Get
                Return mItems(index)
            End Get
        End Property

    End Class

End Namespace
