Imports System.IO
Imports VBtoConverterTestVBData

''' <summary>
''' Tests of the fVBData window against a fresh sample database placed at DatabasePath. Opened shows
''' the form and lets the message loop run, so the window's activation work has finished before any
''' check. On activation, rows with Value1 '1234' are deleted from the database while the current
''' record stays in place. The tests compare the bound boxes (Text1, Text2, Text3, LabelValue2,
''' CheckValue4) with the copies in Text11, Text13 and Text15. They also read the database back
''' through SQLite.
''' </summary>
Public Class TestVBDataTests

    ''' <summary>
    ''' FreshDatabase and the deletion test both combine this same string with
    ''' Application.StartupPath, so both reach the same file.
    ''' </summary>
    Private Const DatabasePath As String = "C:/Program Files/VBto Converter/Samples/db97.mdb"

    ' Shows the window and lets it activate, as the window manager makes it.
    Private Shared Function Opened() As fVBData
        Dim form As New fVBData
        form.Show()
        ' Without this pause for activation, the checks would run before the 1234 rows are deleted
        ' and before the copies are filled.
        Pump(700)
        Return form
    End Function

    Private Shared Function Copies(ByVal form As fVBData) As String()
        Return {form.Text11.Text, form.Text13.Text, form.Text15.Text}
    End Function

    <Fact>
    Public Sub StartShowsTheCurrentRecordInTheBoundBoxesAndTheCopies()
        FreshDatabase(DatabasePath)
        Using form As fVBData = Opened()
            Assert.Equal({"abc", "5", "First"}, {form.Text1.Text, form.LabelValue2.Text, form.Text2.Text})
            Assert.Equal(New Date(2004, 5, 17, 10, 15, 42), CDate(form.Text3.Text))
            Assert.True(form.CheckValue4.Checked)
            Assert.Equal({"Item 1", "Item 2", "Item 3", "Item 4"}, form.Combo1.Items.Cast(Of Object)().Select(AddressOf form.Combo1.GetItemText))
            Assert.Equal({"Item 1", "Item 2", "Item 3", "Item 4"}, form.List1.Items.Cast(Of Object)().Select(AddressOf form.List1.GetItemText))
            ' Text13 copies whatever Text3 shows, so it is compared with Text3's own text rather
            ' than with a fixed date.
            Assert.Equal({"abc", form.Text3.Text, "First"}, Copies(form))
        End Using
    End Sub

    <Fact>
    Public Sub WithoutTheDatabaseTheFormStillLoads()
        File.Delete(Path.Combine(Application.StartupPath, DatabasePath))
        Dim form As New fVBData
        Try
            Dim boxes As List(Of String) = Answering(AddressOf form.Show)
            ' Only the first message box is checked; the point is that the form is still visible
            ' afterwards.
            Assert.StartsWith("File must exist", boxes.First())
            Assert.True(form.Visible)
        Finally
            form.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub ActivationDeletesThe1234RowsAndKeepsTheCurrentRecord()
        Dim db As String = FreshDatabase(DatabasePath)
        Using form As fVBData = Opened()
            ' The sample's '1234' rows are all gone after activation.
            Assert.Equal({"0"}, Query(db, "select count(*) from TableValues where Value1 = '1234'"))
            ' The first record is untouched: Value1 is still "abc" and Value5 still "First".
            Assert.Equal({"abc", "First"}, Query(db, "select Value1 from TableValues where TableId = 1 union all select Value5 from TableValues where TableId = 1"))
        End Using
    End Sub

    <Fact>
    Public Sub AnEmptyTableOpensWithBlankCopies()
        Dim db As String = FreshDatabase(DatabasePath)
        ' Emptied before the window opens, so there is no current record to copy.
        Query(db, "delete from TableValues")
        Using form As fVBData = Opened()
            Assert.Equal({"", "", ""}, Copies(form))
        End Using
    End Sub

    <Fact>
    Public Sub MovesKeepTheEndRecordAtEitherEnd()
        FreshDatabase(DatabasePath)
        Using form As fVBData = Opened()
            ' From the first record abc, MoveNext gives def, and the copy follows the bound box.
            form.CmdMoveNext.PerformClick()
            Assert.Equal({"def", "def"}, {form.Text11.Text, form.Text1.Text})
            form.CmdMoveLast.PerformClick()
            ' Moving next from the last record stays on 1234 instead of leaving the record set.
            form.CmdMoveNext.PerformClick()
            Assert.Equal({"1234", "1234"}, {form.Text11.Text, form.Text1.Text})
            form.CmdMoveFirst.PerformClick()
            ' Likewise, moving previous from the first record stays on abc.
            form.CmdMovePrevious.PerformClick()
            Assert.Equal({"abc", "abc"}, {form.Text11.Text, form.Text1.Text})
        End Using
    End Sub

    <Fact>
    Public Sub AddNewSavesAndShowsTheNewRecord()
        Dim db As String = FreshDatabase(DatabasePath)
        Using form As fVBData = Opened()
            form.CmdAddNew.PerformClick()
            ' The new record gets 1004 as its Value1. Text15 and the stored Value5 both carry a
            ' leading space, as " 1004".
            Assert.Equal("1004", form.Text11.Text)
            Assert.Equal(" 1004", form.Text15.Text)
            Assert.Equal("1004", form.Text1.Text)
            Assert.Equal({" 1004"}, Query(db, "select Value5 from TableValues where Value1 = '1004'"))
        End Using
    End Sub

End Class
