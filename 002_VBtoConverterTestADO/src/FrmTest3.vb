' Runs the VBto recordset wrapper against the Jet database from GetPathDB as soon as the form
' loads. V1 reads every row of TableValues, then logs after MoveFirst, MoveLast, MovePrevious and
' Move, then reopens the recordset on TableItems. Each value goes through Log, and closing the
' form calls FrmMain.LogAndWait.
Option Explicit On
Imports VBto

Partial Public Class FrmTest3

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub

    Private Sub V1()
        Dim dbCn As New VBtoConnection

        ' The path comes from GetPathDB in mdlFuncs, so the Jet file must sit in the application's
        ' startup folder.
        dbCn.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Persist Security Info=False;Data Source=" & GetPathDB()

        dbCn.Open()
        Dim Rs As New VBtoRecordSet

        With Rs
            .Open("select * from TableValues", dbCn)

            Call .MoveFirst()
            ' Each row is logged three times: by field name, by numeric index, then by name again,
            ' so index access and name access can be compared line by line.
            Do While Not .EOF
                Log(.Fields("Value1").Value & " - " & .Fields("Value2").Value)
                Log(.Fields(1).Value & " - " & .Fields(2).Value)
                Log(.Fields("Value1").Value & " - " & .Fields("Value2").Value)
                Call .MoveNext()
            Loop
            ' Blank entries separate the navigation steps. They go straight to List1 and skip
            ' FrmMain's log.
            List1.Items.Add("")
            Log("MoveFirst")
            Call .MoveFirst()
            Log(.Fields("Value1").Value & " - " & .Fields("Value2").Value)
            Log(.Fields(1).Value & " - " & .Fields(2).Value)
            Log(.Fields("Value1").Value & " - " & .Fields("Value2").Value)
            List1.Items.Add("")
            Log("MoveLast")
            Call .MoveLast()
            Log(.Fields("Value1").Value & " - " & .Fields("Value2").Value)
            Log(.Fields(1).Value & " - " & .Fields(2).Value)
            Log(.Fields("Value1").Value & " - " & .Fields("Value2").Value)
            List1.Items.Add("")
            Log("MovePrevious")
            Call .MovePrevious()
            Log(.Fields("Value1").Value & " - " & .Fields("Value2").Value)
            Log(.Fields(1).Value & " - " & .Fields(2).Value)
            Log(.Fields("Value1").Value & " - " & .Fields("Value2").Value)
            List1.Items.Add("")
            Log("MoveFirst")
            Call .MoveFirst()
            Log(.Fields("Value1").Value & " - " & .Fields("Value2").Value)
            Log(.Fields(1).Value & " - " & .Fields(2).Value)
            Log(.Fields("Value1").Value & " - " & .Fields("Value2").Value)
            List1.Items.Add("")
            Log("Move 2")
            Call .Move(2)
            Log(.Fields("Value1").Value & " - " & .Fields("Value2").Value)
            Log(.Fields(1).Value & " - " & .Fields(2).Value)
            Log(.Fields("Value1").Value & " - " & .Fields("Value2").Value)
            List1.Items.Add("")

            Log("Open Table 'TableItems'")
            ' The recordset is closed before RecordSource is changed. It is then reopened with no
            ' arguments, after RecordSource names the table.
            .Close()
            .RecordSource = "TableItems"
            .Open()
            .MoveFirst()
            Do While Not .EOF
                Log(.Fields("ItemValue").Value)
                Log(.Fields(1).Value)
                Log(.Fields("ItemValue").Value)
                .MoveNext()
            Loop

        End With
        Call Rs.Close()
        Call dbCn.Close()
        Rs = Nothing
        dbCn = Nothing
    End Sub
    Private Sub Log(ByVal Msg As String)
        List1.Items.Add(Msg)
        ' Example: Msg "MoveFirst" appears as "MoveFirst" in List1 and reaches FrmMain.Log as
        ' "FrmTest3 - MoveFirst".
        FrmMain.Log("FrmTest3 - " & Msg)
    End Sub
    Private Sub FrmTest3_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' All database work runs synchronously in Load, before the form is first shown.
        V1()

    End Sub
    Private Sub Form_Unload(ByRef Cancel As Short)
        FrmMain.LogAndWait("Close FrmTest3")
    End Sub

    Private Sub FrmTest3_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        ' Form_Unload does not change Cancel, so e.Cancel stays False and the form closes after
        ' FrmMain.LogAndWait returns.
        Dim Cancel As Short = 0
        Form_Unload(Cancel)
        If Cancel Then
            e.Cancel = True
        End If
    End Sub
End Class
