' Part of the Excel stand-in (see Application.vb): the open workbooks of an Application.
Namespace Microsoft.Office.Interop.Excel

    Public Class Workbooks

        Private ReadOnly mApplication As Application
        Private ReadOnly mItems As New List(Of Workbook)
        Private mAdded As Integer

        Friend Sub New(ByVal application As Application)
            mApplication = application
        End Sub

        ' The workbook opened or added last is the active one.
        Friend ReadOnly Property Active() As Workbook
            Get
                If mItems.Count = 0 Then Throw New COMException("No workbook is open.")
                Return mItems(mItems.Count - 1)
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal index As Object) As Workbook
            Get
                If TypeOf index Is String Then
                    For Each book As Workbook In mItems
                        If String.Equals(book.Name, CStr(index), StringComparison.OrdinalIgnoreCase) Then Return book
                    Next
                    Throw New COMException("Subscript out of range: " & CStr(index))
                End If
                Return mItems(CInt(index) - 1)
            End Get
        End Property

        ''' <summary>
        ''' Only checks that the file exists and names the workbook after it; the sheets start
        ''' empty, whereas Excel loads the file's contents.
        ''' </summary>
        Public Function Open(ByVal fileName As String) As Workbook
            If Not IO.File.Exists(fileName) Then
                Throw New COMException("'" & fileName & "' could not be found.")
            End If
            Application.Report("Workbooks.Open " & fileName)
            Return Take(New Workbook(Me, IO.Path.GetFileName(fileName)))
        End Function

        Public Function Add() As Workbook
            mAdded += 1
            Application.Report("Workbooks.Add Book" & mAdded)
            Return Take(New Workbook(Me, "Book" & mAdded))
        End Function

        ''' <summary>
        ''' Drops every workbook without asking about unsaved changes, unlike Excel.
        ''' </summary>
        Public Sub Close()
            mItems.Clear()
            Application.Report("Workbooks.Close")
        End Sub

        Friend Sub Remove(ByVal book As Workbook)
            mItems.Remove(book)
        End Sub

        Private Function Take(ByVal book As Workbook) As Workbook
            mItems.Add(book)
            Return book
        End Function

    End Class

End Namespace
