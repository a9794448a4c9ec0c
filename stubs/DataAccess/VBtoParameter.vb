' Part of the data-access stand-in (see DataAccess.vbproj): a command parameter and its value.
Imports System.Data.OleDb

Namespace VBto

    ''' <summary>
    ''' Only Value is offered, whereas ADO's Parameter also has Name, Type and Direction.
    ''' </summary>
    Public Class VBtoParameter

        Private ReadOnly mParameter As OleDbParameter
        Private mValue As Object

        Friend Sub New(ByVal parameter As OleDbParameter)
            mParameter = parameter
        End Sub

        Friend ReadOnly Property Parameter() As OleDbParameter
            Get
                Return mParameter
            End Get
        End Property

        Public Property Value() As Object
            Get
                Return mValue
            End Get
            Set(ByVal value As Object)
                mValue = value
            End Set
        End Property

    End Class

End Namespace
