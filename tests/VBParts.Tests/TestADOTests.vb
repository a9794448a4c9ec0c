Imports System.IO
Imports VBtoConverterTestADO

''' <summary>
''' Tests of the ADO sample's FrmMain and its FrmTest2 and FrmTest3 dialogs, run against a fresh
''' copy of the sample database. The tests read what the program logged to List1 and to
''' TestErr_ADO.log, and check the database afterwards with direct SQLite queries. Every test works
''' through the project's default FrmMain and closes it at the end. Closing disposes the form, so
''' the next MainWindow call builds a new one. Test parallelization is disabled for the assembly, so
''' these tests never share the database file or the window at the same time.
''' </summary>
Public Class TestADOTests

    ' The main window is FrmMain's default instance, as the program's start makes it.
    Private Shared Function MainWindow() As FrmMain
        Return VBtoConverterTestADO.My.MyProject.Forms.FrmMain
    End Function

    Private Shared Function Lines(ByVal list As ListBox) As List(Of String)
        Return list.Items.Cast(Of Object)().Select(Function(item) CStr(item)).ToList()
    End Function

    ' Value1 of each record line that OutRecord logged, in order.
    Private Shared Function Value1s(ByVal list As ListBox) As List(Of String)
        ' Only record lines contain tabs. Field 1 after the split, trimmed, is Value1: "  1  1  "
        ' & Tab & "abc  " & Tab & "5  " gives "abc".
        Return Lines(list).Where(Function(l) l.Contains(Chr(9))).Select(Function(l) l.Split(Chr(9))(1).Trim()).ToList()
    End Function

    Private Shared Function LogText() As String
        ' The log is read from the folder the tests run in.
        Return File.ReadAllText(Path.Combine(Application.StartupPath, "TestErr_ADO.log"))
    End Function

    <Fact>
    Public Sub StartLogsTheConnectionAndCloseLogsToo()
        FreshDatabase()
        Dim main As FrmMain = MainWindow()
        ' An empty list means no message box appeared during loading.
        Assert.Empty(Answering(AddressOf main.Show))
        Dim shown As List(Of String) = Lines(main.List1)
        ' The list is copied before closing, and the log is read after, because the close step
        ' writes "dbCn.Close..." to the log.
        main.Close()
        Assert.Equal({"dbCn.CommandTimeout = 30", "dbCn.ConnectionTimeout = 15"}, shown.Take(2))
        Assert.Equal("dbCn.ConnectionString= Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & Application.StartupPath & "\db97.mdb;Persist Security Info=False", shown(2))
        Assert.Equal("dbCn.Open", shown(3))
        Dim log As String = LogText()
        Assert.Contains("dbCn.ConnectionTimeout = 15", log)
        Assert.Contains("dbCn.Close...", log)
    End Sub

    <Fact>
    Public Sub WithoutTheDatabaseTheButtonsAreDisabled()
        ' With the database copy gone, loading fails; the next FreshDatabase call restores it.
        File.Delete(Path.Combine(Application.StartupPath, "db97.mdb"))
        Dim main As FrmMain = MainWindow()
        Dim boxes As List(Of String) = Answering(AddressOf main.Show)
        Try
            ' The same error text must appear once as a message box and once as the only list
            ' line.
            Assert.StartsWith("File must exist", boxes.Single())
            Assert.StartsWith("File must exist", Lines(main.List1).Single())
            Assert.False(main.cmdUpdate.Enabled OrElse main.cmdTest2.Enabled OrElse main.cmdTest3.Enabled)
        Finally
            main.Close()
        End Try
    End Sub

    <Fact>
    Public Sub UpdateCommitsTheNewItemAndRollsBackAFailure()
        Dim db As String = FreshDatabase()
        Dim main As FrmMain = MainWindow()
        main.Show()
        Try
            ' The update appends a TableItems row whose ItemValue starts with "Val ", so it is the
            ' last row by ItemId.
            main.cmdUpdate.PerformClick()
            Assert.StartsWith("Val ", Query(db, "select ItemValue from TableItems order by ItemId").Last())
            ' Skip(4) passes the four connection lines; only the first word of each later line is
            ' compared.
            Assert.Equal({"dbCn.BeginTrans", "dbCn.Execute", "dbCn.CommitTrans"}, Lines(main.List1).Skip(4).Select(Function(l) l.Split(" "c)(0)))

            ' Renaming the table behind the program's back makes its next update fail inside the
            ' transaction.
            Query(db, "alter table TableItems rename to Gone")
            ' Cleared so that the line indices below count from the failing click only.
            main.List1.Items.Clear()
            main.cmdUpdate.PerformClick()
            Assert.StartsWith("Error message: ", Lines(main.List1)(1))
            Assert.Equal("dbCn.RollbackTrans", Lines(main.List1).Last())
            ' The sample holds 3 items and the first update added one, so 4 rows mean the failed
            ' update left nothing behind. Sum turns the single count line into a number.
            Assert.Equal(4, Query(db, "select count(*) from Gone").Sum(Function(v) CInt(v)))
        Finally
            main.Close()
        End Try
    End Sub

    <Fact>
    Public Sub FrmTest2RunsEachTestOnTheDatabase()
        Dim db As String = FreshDatabase()
        Dim main As FrmMain = MainWindow()
        main.Show()
        Try
            InDialog(Of FrmTest2)(AddressOf main.cmdTest2.PerformClick,
                Sub(form)
                    Dim fields As String = "Fields[8]: TableId; Value1; Value2; Value3; Value5; Value4; ItemId; ItemValue;"
                    ' Each of these five tests lists the same four records in table order under
                    ' two identical field headers.
                    For Each button As Button In {form.cmdTest1, form.cmdTest1_2, form.cmdTest1_3, form.cmdTest3, form.cmdTest7}
                        button.PerformClick()
                        ' Skip(1) passes the test's title line.
                        Assert.Equal({fields, fields}, Lines(form.List1).Skip(1).Take(2))
                        Assert.Equal({"abc", "def", "ghi", "1234"}, Value1s(form.List1))
                    Next
                    Assert.StartsWith("  1  1  " & Chr(9) & "abc  " & Chr(9) & "5  " & Chr(9), Lines(form.List1)(3))

                    form.cmdTest1_4.PerformClick()
                    ' Test 1.4 prints the two headers and then two empty field lists, with no
                    ' records.
                    Assert.Equal({"===== ADO Test 1.4 =====", fields, fields, "Fields[0]:", "Fields[0]:"}, Lines(form.List1))
                    form.cmdTest1_5.PerformClick()
                    Assert.Equal({"def", "1234", "ghi", "abc"}, Value1s(form.List1))
                    form.cmdTest4.PerformClick()
                    Assert.Equal({"ghi"}, Value1s(form.List1))
                    form.cmdTest4_1.PerformClick()
                    Assert.Equal({"def", "1234"}, Value1s(form.List1))
                    form.cmdTest8.PerformClick()
                    Assert.Equal({"abc"}, Value1s(form.List1))

                    form.cmdTest6.PerformClick()
                    ' Only user tables are listed here; Skip(1) drops the title.
                    Assert.Equal({"Type: TABLE, Name: TableItems", "Type: TABLE, Name: TableValues", "Tables count: 2", "MaxRecords: 0"}, Lines(form.List1).Skip(1))
                    form.cmdTest6_1.PerformClick()
                    ' Including system tables adds SQLite's sqlite_sequence, raising the count
                    ' from 2 to 3.
                    Assert.Contains("Type: SYSTEM TABLE, Name: sqlite_sequence", Lines(form.List1))
                    Assert.Contains("Tables count: 3", Lines(form.List1))

                    form.cmdTest2.PerformClick()
                    Assert.Equal({"1234Edit", "ghi", "def", "abc"}, Value1s(form.List1))
                    ' Test 2 changed record 4's Value1 from "1234" to "1234Edit" and its Value2 to
                    ' 2; union all returns the two values in this order.
                    Assert.Equal({"1234Edit", "2"}, Query(db, "select Value1 from TableValues where TableId = 4 union all select Value2 from TableValues where TableId = 4"))

                    form.cmdTest5.PerformClick()
                    Dim listed As List(Of String) = Value1s(form.List1)
                    ' Only the first ten listed values have a fixed expectation; the last one is
                    ' only checked for its leading "S".
                    Assert.Equal({"abc", "def", "ghi", "1234Edit", "abc", "def", "ghi", "abc", "def", "ghi"}, listed.Take(10))
                    Assert.StartsWith("S", listed.Last())
                    Assert.Equal({"Item1", "Item2", "Item3", "ItemN"}, Query(db, "select ItemId from TableValues order by TableId"))
                End Sub)
            ' The main window logs the dialog's lines with its title in front, and logs the close
            ' once InDialog has shut the dialog.
            Assert.Contains("TestForm2 - ===== ADO Test 1.4 =====", Lines(main.List1))
            Assert.Equal("Close TestForm2", Lines(main.List1).Last())
        Finally
            main.Close()
        End Try
    End Sub

    <Fact>
    Public Sub FrmTest3WalksTheRecordsAndTheItems()
        FreshDatabase()
        Dim main As FrmMain = MainWindow()
        main.Show()
        Try
            Dim shown As List(Of String) = Nothing
            ' The lines are only captured inside the dialog. They are compared after it closes, so
            ' that "Close FrmTest3" is already in the main list.
            InDialog(Of FrmTest3)(AddressOf main.cmdTest3.PerformClick, Sub(form) shown = Lines(form.List1))
            Dim walk As New List(Of String)
            ' Each record is shown three times.
            For Each record As String In {"abc - 5", "def - 1", "ghi - 2", "1234 - 1"}
                walk.AddRange({record, record, record})
            Next
            ' Each move adds a blank line, the move's name and then the record it lands on three
            ' times. For example, MovePrevious from 1234 gives ghi.
            For Each move As String() In {({"MoveFirst", "abc - 5"}), ({"MoveLast", "1234 - 1"}), ({"MovePrevious", "ghi - 2"}), ({"MoveFirst", "abc - 5"}), ({"Move 2", "ghi - 2"})}
                walk.AddRange({"", move(0), move(1), move(1), move(1)})
            Next
            ' After the moves the dialog opens TableItems and shows each item three times.
            walk.AddRange({"", "Open Table 'TableItems'"})
            For Each item As String In {"Item 1", "Item 2", "Item 3"}
                walk.AddRange({item, item, item})
            Next
            Assert.Equal(walk, shown)
            Assert.Contains("FrmTest3 - Move 2", Lines(main.List1))
            Assert.Equal("Close FrmTest3", Lines(main.List1).Last())
        Finally
            main.Close()
        End Try
    End Sub

End Class
