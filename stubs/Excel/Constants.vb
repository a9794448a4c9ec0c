' Part of the Excel stand-in (see Application.vb): the enumerations and constants that the program
' names, with the values of Excel's type library.
Namespace Microsoft.Office.Interop.Excel

    Public Enum XlWindowState
        xlMaximized = -4137
        xlMinimized = -4140
        xlNormal = -4143
    End Enum

    Public Enum Constants
        xlNone = -4142
    End Enum

    Public Enum XlBordersIndex
        xlDiagonalDown = 5
        xlDiagonalUp = 6
        xlEdgeBottom = 9
    End Enum

    Public Enum XlHAlign
        xlHAlignCenter = -4108
        xlHAlignLeft = -4131
    End Enum

    Public Enum XlVAlign
        xlVAlignBottom = -4107
        xlVAlignCenter = -4108
    End Enum

    Public Enum XlLineStyle
        xlContinuous = 1
    End Enum

End Namespace
