' Part of the Excel stand-in (see Application.vb): a border or the interior of a range, whose
' settings are kept in the range's cells under the prefix given.
Namespace Microsoft.Office.Interop.Excel

    Public Class Format

        Private ReadOnly mRange As Range
        Private ReadOnly mPrefix As String

        Friend Sub New(ByVal range As Range, ByVal prefix As String)
            mRange = range
            mPrefix = prefix
        End Sub

        Public Property LineStyle() As Object
            Get
                Return mRange.GetFormat(mPrefix & "LineStyle")
            End Get
            Set(ByVal value As Object)
                mRange.SetFormat(mPrefix & "LineStyle", value)
            End Set
        End Property

        Public Property ColorIndex() As Object
            Get
                Return mRange.GetFormat(mPrefix & "ColorIndex")
            End Get
            Set(ByVal value As Object)
                mRange.SetFormat(mPrefix & "ColorIndex", value)
            End Set
        End Property

        Public Property Weight() As Object
            Get
                Return mRange.GetFormat(mPrefix & "Weight")
            End Get
            Set(ByVal value As Object)
                mRange.SetFormat(mPrefix & "Weight", value)
            End Set
        End Property

    End Class

End Namespace
