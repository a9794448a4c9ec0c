' Drives Excel through COM automation from a small form, using a workbook named Test.xls in the
' program's startup folder. Loading the form checks that the file exists. The run handler starts
' Excel, opens the file, remembers its workbook name in sWB, calls two of its macros, and then
' builds and formats a new workbook. The print and close handlers get no reference passed to them;
' each fetches the running Excel with GetObject. Enabling and disabling the three frames keeps the
' order start, then print or close, then start again.
Imports Microsoft.Office.Interop

Public Class frmExcel

    Private sFileName As String
    ''' <summary>
    ''' Name of the workbook opened from sFileName; only the single-workbook close handler reads it.
    ''' </summary>
    Private sWB As String

    Private Sub CmdPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdPrint.Click
        Dim xlsApp As Excel.Application
        ' GetObject with no path returns an already running Excel, so this fails if none is
        ' running.
        xlsApp = GetObject(, "Excel.Application")
        ' Application.Worksheets means the active workbook's sheets; after a run, that is the
        ' added workbook, not Test.xls.
        xlsApp.Worksheets(1).PrintOut()
    End Sub

    Private Sub CmdPrintPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdPrintPreview.Click
        Dim xlsApp As Excel.Application
        xlsApp = GetObject(, "Excel.Application")
        xlsApp.Worksheets(1).PrintPreview()
    End Sub

    Private Sub CmdRunExcelApplication_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdRunExcelApplication.Click
        Dim xlsApp As Excel.Application

        ' Disabling the start frame first stops a second click from starting another Excel while
        ' this handler runs.
        FrameStart.Enabled = False
        Application.DoEvents()
        xlsApp = CreateObject("Excel.Application")
        xlsApp = GetObject(, "Excel.Application")
        Application.DoEvents()
        ' The file is opened, every workbook is closed, and then the file is opened again before
        ' its name is read.
        xlsApp.Workbooks.Open(sFileName)
        Application.DoEvents()
        xlsApp.Workbooks.Close()
        Application.DoEvents()
        xlsApp.Application.Workbooks.Open(sFileName)
        Application.DoEvents()
        sWB = xlsApp.ActiveWorkbook.Name

        xlsApp.WindowState = Excel.XlWindowState.xlNormal
        xlsApp.Visible = True
        Application.DoEvents()
        ' Calls macros in the opened workbook by name, so Test.xls must contain Test1 taking one
        ' argument and Test2 taking four.
        xlsApp.Run("Test1", "k")

        xlsApp.Run("Test2", "a", "b", "c", "d")
        ' The new workbook becomes active, so the following Worksheets(1) calls format it rather
        ' than Test.xls.
        xlsApp.Workbooks.Add()

        xlsApp.Worksheets(1).Select()

        xlsApp.Worksheets(1).Range("A1", "E10").Borders(Excel.XlBordersIndex.xlDiagonalDown).LineStyle = Excel.Constants.xlNone
        xlsApp.Worksheets(1).Range("A1", "E10").Borders(Excel.XlBordersIndex.xlDiagonalUp).LineStyle = Excel.Constants.xlNone
        xlsApp.Worksheets(1).Range("A1", "E10").HorizontalAlignment = Excel.XlHAlign.xlHAlignCenter

        xlsApp.Worksheets(1).Range("A2").Value = "xlsbook1.Worksheets(1).Range('A2').Value"
        ' Cells takes row then column, so (3, 2) is cell B3.
        xlsApp.Worksheets(1).Cells(3, 2).Value = "xlsbook1.Worksheets(1).Cells(3, 3).Value"

        With xlsApp.Worksheets(1).Range(xlsApp.Worksheets(1).Cells(4, 2), xlsApp.Worksheets(1).Cells(4, 2)).Borders(Excel.XlBordersIndex.xlEdgeBottom)
            .LineStyle = Excel.XlLineStyle.xlContinuous
            .ColorIndex = 0
            .Weight = 2
        End With

        ' Assigning one string to the range A5:E5 puts "Cells" in all five cells.
        xlsApp.Worksheets(1).Range(xlsApp.Worksheets(1).Cells(5, 1), xlsApp.Worksheets(1).Cells(5, 5)) = _
                 "Cells"

        xlsApp.Worksheets(1).Cells(10, 10).HorizontalAlignment = Excel.XlHAlign.xlHAlignLeft

        xlsApp.Worksheets(1).Cells(11, 11).VerticalAlignment = Excel.XlVAlign.xlVAlignBottom

        xlsApp.Range("A3").Select()

        ' After merging, A6:E12 acts as one cell, and the value appears once across the block.
        xlsApp.Worksheets(1).Range("A6", "E12").Merge()
        xlsApp.Worksheets(1).Range("A6", "E12").Value = ".Merge"

        xlsApp.Worksheets(1).Range("A6", "E12").HorizontalAlignment = Excel.XlHAlign.xlHAlignCenter
        xlsApp.Worksheets(1).Range("A6", "E12").VerticalAlignment = Excel.XlVAlign.xlVAlignCenter

        xlsApp.Worksheets(1).Range("A6", "E12").Interior.ColorIndex = 3

        FrameClose.Enabled = True
        FramePrint.Enabled = True
    End Sub

    Private Sub CmdQuit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdQuit.Click
        FrameClose.Enabled = False
        Application.DoEvents()
        Dim xlsApp As Excel.Application
        xlsApp = GetObject(, "Excel.Application")
        xlsApp.Quit()
        FrameStart.Enabled = True
        FramePrint.Enabled = False
    End Sub

    Private Sub CmdWorkbooksClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdWorkbooksClose.Click
        FrameClose.Enabled = False
        Application.DoEvents()
        Dim xlsApp As Excel.Application
        xlsApp = GetObject(, "Excel.Application")
        xlsApp.Workbooks.Close()
        FrameStart.Enabled = True
        FramePrint.Enabled = False
    End Sub

    Private Sub CmdWorkbookClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdWorkbookClose.Click
        FrameClose.Enabled = False
        Application.DoEvents()
        Dim xlsApp As Excel.Application
        xlsApp = GetObject(, "Excel.Application")
        ' Closes only the workbook opened from Test.xls and does not save it; the added workbook
        ' stays open.
        xlsApp.Workbooks(sWB).Close(False)
        FrameStart.Enabled = True
        FramePrint.Enabled = False
    End Sub

    Private Sub frmExcel_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        FrameStart.Enabled = True
        FrameClose.Enabled = False
        FramePrint.Enabled = False

        sFileName = Application.StartupPath & "\Test.xls"

        ' If no file is found, the start frame stays disabled, so no run can begin.
        If Dir(sFileName, vbNormal) = vbNullString Then
            MsgBox("File must exist" & vbCrLf & """" & sFileName & """", vbCritical + vbOKOnly)
            FrameStart.Enabled = False
            Exit Sub
        End If

    End Sub

End Class
