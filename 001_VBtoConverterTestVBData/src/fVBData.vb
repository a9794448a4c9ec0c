' Lets the user browse, add and rewrite rows of the recordset behind DataTableValues, while bound
' controls and three text boxes show the current row. Load binds the combo, list, check box and
' label-like controls to that recordset and warns if the database file is missing. Each activation
' shows the current row and writes its fields back unchanged, then points Data1 at a query, runs a
' delete and refreshes it. Every button moves the recordset first and then calls ClearTextBoxes or
' ShowRecordsetValues, which both read the current position, so the move must come first.
Option Strict Off
Option Explicit On

Public Class fVBData
    Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' These four empty handlers keep the data control's events wired, but none of them acts on its
    ''' arguments.
    ''' </summary>
    Private Sub DataTableValues_Error(ByVal DataErr As Integer, ByVal Response As Integer) Handles DataTableValues.Error

    End Sub

    Private Sub DataTableValues_Reposition() Handles DataTableValues.Reposition

    End Sub

    Private Sub DataTableValues_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataTableValues.Resize

    End Sub

    Private Sub DataTableValues_Validate(ByVal Action As Integer, ByVal Save As Integer) Handles DataTableValues.Validate

    End Sub


    Private Sub fVBData_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim DBName As String
        ' Combo1 and List1 bind through the helper on ItemId. The other controls bind by field
        ' name to Recordset.Binding, so they follow whichever row is current.
        VBto_Converter.VBtoDataBindings(Combo1, DataTableValues, "ItemId")
        VBto_Converter.VBtoDataBindings(List1, DataTableValues, "ItemId")
        CheckValue4.DataBindings.Add("Checked", DataTableValues.Recordset.Binding, "Value4")
        Text3.DataBindings.Add("Text", DataTableValues.Recordset.Binding, "Value3")
        Text2.DataBindings.Add("Text", DataTableValues.Recordset.Binding, "Value5")
        Text1.DataBindings.Add("Text", DataTableValues.Recordset.Binding, "Value1")
        LabelValue2.DataBindings.Add("Text", DataTableValues.Recordset.Binding, "Value2")

        DBName = "C:\Program Files\VBto Converter\Samples\db97.mdb"
        ' Dir returns an empty string when no file matches. The message therefore appears only for
        ' a missing file, and loading goes on either way.
        If Dir(DBName, FileAttribute.Normal) = "" Then
            MsgBox("File must exist" & vbCrLf & Chr(34) & DBName & Chr(34), MsgBoxStyle.Critical)
        End If

    End Sub

    Private Sub fVBData_Activated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        ' An empty table has no current record to show or edit.
        If DataTableValues.Recordset.EOF Then
            ClearTextBoxes()
        Else
            ShowRecordsetValues()
            ' Edit, then assigning each field its own value, then Update stores the current row
            ' again with the same content.
            DataTableValues.Recordset.Edit()
            DataTableValues.Recordset.Fields("Value1").Value = DataTableValues.Recordset.Fields("Value1").Value
            DataTableValues.Recordset.Fields("Value1").Value = DataTableValues.Recordset.Fields("Value1").Value
            DataTableValues.Recordset.Fields("Value3").Value = DataTableValues.Recordset.Fields("Value3").Value
            DataTableValues.Recordset.Fields("Value5").Value = DataTableValues.Recordset.Fields("Value5").Value
            DataTableValues.Recordset.Update()
        End If

        ' This runs on every activation, not just the first, so the delete and the refresh of
        ' Data1 repeat each time the form regains focus.
        Data1.RecordSource = "select * from TableItems"
        Data1.Database.Execute("delete from TableValues where Value1 = '1234'")
        Data1.DBRefresh()
    End Sub

    Private Sub CmdAddNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdAddNew.Click
        Dim Value2 As Integer
        ' The count is taken before AddNew, so the new row is not counted. With 5 rows, Value2 is
        ' 1005. Value1 gets 1005, and Value5 gets Str(1005), which is " 1005" with a leading
        ' space.
        Value2 = 1000 + DataTableValues.Recordset.RecordCount
        DataTableValues.Recordset.AddNew()

        DataTableValues.Recordset.Fields("Value1").Value = (Value2)
        DataTableValues.Recordset.Fields("Value3").Value = Now
        DataTableValues.Recordset.Fields("Value3").Value = Now
        DataTableValues.Recordset.Fields("Value5").Value = Str(Value2)
        DataTableValues.Recordset.Fields("Value5").Value = Str(Value2)
        DataTableValues.Recordset.Update()

        ' After Update the display reads whichever row MoveLast makes current.
        DataTableValues.Recordset.MoveLast()

        ShowRecordsetValues()
    End Sub

    Private Sub CmdMoveFirst_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdMoveFirst.Click
        DataTableValues.Recordset.MoveFirst()
        ' If the helper reports BOF after moving, there is no row to read, so the boxes are
        ' emptied instead.
        If VBto_Converter.VBData_Recordset_BOF(DataTableValues.Recordset) Then
            ClearTextBoxes()
        Else
            ShowRecordsetValues()
        End If
    End Sub

    Private Sub CmdMoveLast_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdMoveLast.Click
        DataTableValues.Recordset.MoveLast()
        If VBto_Converter.VBData_Recordset_EOF(DataTableValues.Recordset) Then
            ClearTextBoxes()
        Else
            ShowRecordsetValues()
        End If
    End Sub

    Private Sub CmdMovePrevious_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdMovePrevious.Click
        ' Returning here when already at BOF avoids moving further back. A move that reaches BOF
        ' clears the boxes below.
        If VBto_Converter.VBData_Recordset_BOF(DataTableValues.Recordset) Then Exit Sub
        DataTableValues.Recordset.MovePrevious()
        If VBto_Converter.VBData_Recordset_BOF(DataTableValues.Recordset) Then
            ClearTextBoxes()
        Else
            ShowRecordsetValues()
        End If
    End Sub

    Private Sub CmdMoveNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdMoveNext.Click
        ' This mirrors the previous-button guard: nothing moves past EOF, and a move onto EOF
        ' clears the boxes.
        If VBto_Converter.VBData_Recordset_EOF(DataTableValues.Recordset) Then Exit Sub
        DataTableValues.Recordset.MoveNext()
        If VBto_Converter.VBData_Recordset_EOF(DataTableValues.Recordset) Then
            ClearTextBoxes()
        Else
            ShowRecordsetValues()
        End If
    End Sub


    ''' <summary>
    ''' This is called wherever the recordset has no current row.
    ''' </summary>
    Private Sub ClearTextBoxes()
        Text11.Text = ""
        Text13.Text = ""
        Text15.Text = ""
    End Sub

    Private Sub ShowRecordsetValues()
        ' Convert.ToString gives an empty string for a null field value, so a missing value shows
        ' as a blank box rather than raising an error.
        Text11.Text = Convert.ToString(DataTableValues.Recordset.Fields("Value1").Value)
        Text13.Text = Convert.ToString(DataTableValues.Recordset.Fields("Value3").Value)
        Text13.Text = Convert.ToString(DataTableValues.Recordset.Fields("Value3").Value)
        Text15.Text = Convert.ToString(DataTableValues.Recordset.Fields("Value5").Value)
        Text15.Text = Convert.ToString(DataTableValues.Recordset.Fields("Value5").Value)
        Text15.Text = Convert.ToString(DataTableValues.Recordset.Fields("Value5").Value)

    End Sub
End Class
