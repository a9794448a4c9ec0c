Imports System.IO
Imports TelraTo
Imports Excel = Microsoft.Office.Interop.Excel

Public Class TelraToTests

    Private Shared Function Sheet() As Object
        Return Microsoft.Office.Interop.GetObject(, "Excel.Application").ActiveWorkbook.Worksheets(1)
    End Function

    ' What the stand-in reported on standard output while action ran.
    Private Shared Function Reported(ByVal action As Action) As String
        Dim output As New StringWriter
        Dim standard As TextWriter = Console.Out
        Console.SetOut(output)
        Try
            action()
        Finally
            ' Restored in Finally, so a failing action doesn't leave Console.Out redirected for
            ' the tests that follow.
            Console.SetOut(standard)
        End Try
        Return output.ToString()
    End Function

    <Fact>
    Public Sub StartEnablesOnlyTheRunFrame()
        Using form As New frmExcel
            ' Answering gives the texts of the message boxes it closed; an empty list means
            ' loading raised none.
            Assert.Empty(Answering(AddressOf form.Show))
            Assert.True(form.FrameStart.Enabled)
            Assert.False(form.FrameClose.Enabled)
            Assert.False(form.FramePrint.Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub RunFillsAndFormatsTheAddedWorkbook()
        Using form As New frmExcel
            form.Show()
            ' The merge of A6:E12 is reported as "Excel: Sheet1!A6:E12.MergeArea = A6:E12", which
            ' is SetFormat's report text behind the "Excel: " prefix.
            Assert.Contains("Excel: Sheet1!A6:E12.MergeArea = A6:E12", Reported(AddressOf form.CmdRunExcelApplication.PerformClick))
            Assert.True(form.FrameClose.Enabled)
            Assert.True(form.FramePrint.Enabled)
            ' Workbooks.Add names its workbooks Book1, Book2 and so on, so the "Book" prefix shows
            ' that the run added a workbook and that this added workbook is the active one.
            Assert.Equal("Book", Microsoft.Office.Interop.GetObject(, "Excel.Application").ActiveWorkbook.Name.Substring(0, 4))
            Dim ws As Object = Sheet()
            Assert.Equal(Excel.Constants.xlNone, ws.Range("E10").Borders(Excel.XlBordersIndex.xlDiagonalUp).LineStyle)
            Assert.Equal(Excel.XlHAlign.xlHAlignCenter, ws.Range("C3").HorizontalAlignment)
            Assert.Equal("xlsbook1.Worksheets(1).Range('A2').Value", ws.Range("A2").Value)
            Assert.Equal("xlsbook1.Worksheets(1).Cells(3, 3).Value", ws.Cells(3, 2).Value)
            Assert.Equal(Excel.XlLineStyle.xlContinuous, ws.Range("B4").Borders(Excel.XlBordersIndex.xlEdgeBottom).LineStyle)
            ' Each of these single cells is read on its own, because reading a block would give
            ' only its first cell.
            For Each cell As String In {"A5", "C5", "E5"}
                Assert.Equal("Cells", ws.Range(cell).Value)
            Next
            Assert.Equal(Excel.XlHAlign.xlHAlignLeft, ws.Cells(10, 10).HorizontalAlignment)
            Assert.Equal(Excel.XlVAlign.xlVAlignBottom, ws.Cells(11, 11).VerticalAlignment)
            Assert.Equal(".Merge", ws.Range("A6").Value)
            Assert.Equal(3, ws.Range("D9").Interior.ColorIndex)
        End Using
    End Sub

    <Fact>
    Public Sub WithoutTestXlsTheRunFrameIsDisabled()
        Dim workbook As String = Path.Combine(Application.StartupPath, "Test.xls")
        ' Test.xls is moved aside rather than deleted, and the Finally block moves it back, so the
        ' other tests still find it.
        File.Move(workbook, workbook & ".away")
        Try
            Using form As New frmExcel
                ' Single requires exactly one message box while loading.
                Assert.StartsWith("File must exist", Answering(AddressOf form.Show).Single())
                Assert.False(form.FrameStart.Enabled)
            End Using
        Finally
            File.Move(workbook & ".away", workbook)
        End Try
    End Sub

    <Fact>
    Public Sub PrintActsOnTheActiveWorkbookAndEachCloseEnablesRunAgain()
        Using form As New frmExcel
            form.Show()
            form.CmdRunExcelApplication.PerformClick()
            Dim printed As String = Reported(
                Sub()
                    form.CmdPrintPreview.PerformClick()
                    form.CmdPrint.PerformClick()
                End Sub)
            ' Splitting on NewLine without empty entries leaves just the two report lines, in
            ' click order.
            Assert.Equal({"Excel: Sheet1.PrintPreview", "Excel: Sheet1.PrintOut"}, printed.Split({Environment.NewLine}, StringSplitOptions.RemoveEmptyEntries))

            ' The reference is taken now so that the application can still be queried after the
            ' workbook is closed.
            Dim app As Object = Microsoft.Office.Interop.GetObject(, "Excel.Application")
            form.CmdWorkbookClose.PerformClick()
            Assert.Throws(Of Runtime.InteropServices.COMException)(Function() app.Workbooks("Test.xls"))
            Assert.StartsWith("Book", app.ActiveWorkbook.Name)
            ' Each pass runs again and then closes with a different button; both must bring back
            ' the start state.
            For Each close As Button In {form.CmdWorkbooksClose, form.CmdQuit}
                form.CmdRunExcelApplication.PerformClick()
                close.PerformClick()
                Assert.True(form.FrameStart.Enabled)
                Assert.False(form.FrameClose.Enabled OrElse form.FramePrint.Enabled)
            Next
            Assert.Throws(Of Exception)(Function() Microsoft.Office.Interop.GetObject(, "Excel.Application"))
        End Using
    End Sub

End Class
