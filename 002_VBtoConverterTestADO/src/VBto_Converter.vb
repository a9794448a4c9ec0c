''' <summary>
''' Declares two public constants under ADO enum names for converted code.
''' </summary>
Public Module VBto_Converter
    Public Const adXactCursorStability = 4096
    Public Const adUseNone = 1
End Module
