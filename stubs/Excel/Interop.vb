' Part of the Excel stand-in (see Application.vb). GetObject(, "Excel.Application") of the Visual
' Basic run-time fails under Mono; this one, in the namespace that the program imports, is found
' first and attaches to the running stand-in.
Namespace Microsoft.Office.Interop

    Public Module Interop

        Public Function GetObject(Optional ByVal PathName As String = Nothing, Optional ByVal [Class] As String = Nothing) As Object
            If String.Equals([Class], "Excel.Application", StringComparison.OrdinalIgnoreCase) AndAlso Excel.Application.Running IsNot Nothing Then
                Return Excel.Application.Running
            End If
            Throw New Exception("Cannot create ActiveX component.")
        End Function

    End Module

End Namespace
