' Module-level helpers: public VBto connection and recordset objects, a Wait that pumps messages
' then sleeps, and GetPathDB for the database file.
Option Strict Off
Option Explicit On

Imports System.Windows.Forms
Imports VBto

Public Module mdlFuncs

    Public dbCn As New VBtoConnection 'ADODB.Connection
    Public MyRs As New VBtoRecordSet
    Public dbCn0 As VBtoConnection

    Public Declare Sub Sleep Lib "kernel32" (ByVal dwMilliseconds As Integer)

    Public Sub Wait()
        ' DoEvents lets pending UI updates be painted before the 700 ms Sleep blocks the thread.
        Call System.Windows.Forms.Application.DoEvents()
        Call Sleep(700)
    End Sub
    Public Sub SubM()
        Dim L_dbCn0 As New VBtoConnection
        L_dbCn0 = New VBtoConnection
        Dim dbCn1 As New VBtoConnection
        L_dbCn0 = Nothing
        dbCn1 = Nothing
    End Sub

    Public Function GetPathDB()
        ' With no As clause the function returns Object. The .mdb must sit beside the executable.
        GetPathDB = Application.StartupPath & "\db97.mdb"
    End Function
End Module
