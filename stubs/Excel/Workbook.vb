' Part of the Excel stand-in (see Application.vb): a workbook kept in memory.
Namespace Microsoft.Office.Interop.Excel

    Public Class Workbook

        Private ReadOnly mOwner As Workbooks
        Private ReadOnly mName As String
        Private ReadOnly mSheets As New List(Of Worksheet)

        Friend Sub New(ByVal owner As Workbooks, ByVal name As String)
            mOwner = owner
            mName = name
            For i As Integer = 1 To 3
                mSheets.Add(New Worksheet("Sheet" & i))
            Next
        End Sub

        Public ReadOnly Property Name() As String
            Get
                Return mName
            End Get
        End Property

        Public ReadOnly Property Worksheets(ByVal index As Object) As Worksheet
            Get
                Return mSheets(CInt(index) - 1)
            End Get
        End Property

        ''' <summary>
        ''' SaveChanges is only reported; nothing is saved and nothing is asked, unlike Excel.
        ''' </summary>
        Public Sub Close(Optional ByVal SaveChanges As Object = Nothing)
            mOwner.Remove(Me)
            Application.Report("Workbook " & mName & ".Close SaveChanges:=" & CStr(SaveChanges))
        End Sub

    End Class

End Namespace
