' Stand-in for Excel's Application object: Excel is a host program that can't be had here. It keeps
' its workbooks in memory and writes one line to standard output for each call that changes state.

Namespace Microsoft.Office.Interop.Excel

    <ProgId("Excel.Application")>
    Public Class Application

        ' The instance that GetObject(, "Excel.Application") attaches to: the last one created and not quit.
        Friend Shared Running As Application

        Private ReadOnly mWorkbooks As Workbooks
        Private mWindowState As XlWindowState = XlWindowState.xlNormal
        Private mVisible As Boolean

        Public Sub New()
            mWorkbooks = New Workbooks(Me)
            Running = Me
            Report("Application started")
        End Sub

        Friend Shared Sub Report(ByVal text As String)
            Console.WriteLine("Excel: " & text)
        End Sub

        Public ReadOnly Property Application() As Application
            Get
                Return Me
            End Get
        End Property

        Public ReadOnly Property Workbooks() As Workbooks
            Get
                Return mWorkbooks
            End Get
        End Property

        Public ReadOnly Property ActiveWorkbook() As Workbook
            Get
                Return mWorkbooks.Active
            End Get
        End Property

        ' Worksheets of the active workbook; an item is returned as Object, as the interop assembly does.
        Public ReadOnly Property Worksheets(ByVal index As Object) As Object
            Get
                Return ActiveWorkbook.Worksheets(index)
            End Get
        End Property

        ' A range of the active workbook's first sheet.
        Public ReadOnly Property Range(ByVal cell1 As Object, Optional ByVal cell2 As Object = Nothing) As Range
            Get
                Return ActiveWorkbook.Worksheets(1).Range(cell1, cell2)
            End Get
        End Property

        Public Property WindowState() As XlWindowState
            Get
                Return mWindowState
            End Get
            Set(ByVal value As XlWindowState)
                mWindowState = value
                Report("WindowState = " & value.ToString())
            End Set
        End Property

        Public Property Visible() As Boolean
            Get
                Return mVisible
            End Get
            Set(ByVal value As Boolean)
                mVisible = value
                Report("Visible = " & value)
            End Set
        End Property

        ' Macros can't run here: the call is reported with its arguments.
        Public Function Run(ByVal macro As Object, ByVal ParamArray args() As Object) As Object
            Report("Run " & macro & "(" & String.Join(", ", args) & ")")
            Return Nothing
        End Function

        Public Sub Quit()
            mWorkbooks.Close()
            If Running Is Me Then Running = Nothing
            Report("Quit")
        End Sub

    End Class

End Namespace
