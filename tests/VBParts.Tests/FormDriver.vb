Imports System.IO
Imports System.Reflection

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Drives the programs' windows as a user would: shows them, lets their timers run, answers the
''' message boxes they open and acts in their modal dialogs.
''' </summary>
Public Module FormDriver

    ''' <summary>
    ''' Runs action, closing each message box as soon as it shows; returns the texts they showed.
    ''' </summary>
    Public Function Answering(ByVal action As Action) As List(Of String)
        Dim texts As New List(Of String)
        Using timer As New Timer With {.Interval = 50}
            AddHandler timer.Tick,
                Sub()
                    For Each box As Form In Application.OpenForms.Cast(Of Form)().Where(Function(f) f.GetType().Name = "MessageBoxForm").ToList()
                        texts.Add(CStr(box.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(box)))
                        box.Close()
                    Next
                End Sub
            timer.Start()
            action()
        End Using
        Return texts
    End Function

    ''' <summary>
    ''' Runs open, which shows a dialog of type T and waits for it; once the dialog is on screen,
    ''' runs inside on it and closes it.
    ''' </summary>
    Public Sub InDialog(Of T As Form)(ByVal open As Action, ByVal inside As Action(Of T))
        Dim failure As Exception = Nothing
        Using timer As New Timer With {.Interval = 50}
            AddHandler timer.Tick,
                Sub()
                    Dim dialog As T = Application.OpenForms.OfType(Of T)().FirstOrDefault(Function(f) f.Visible)
                    If dialog Is Nothing Then Exit Sub
                    timer.Stop()
                    Try
                        inside(dialog)
                    Catch ex As Exception
                        failure = ex
                    End Try
                    dialog.Close()
                End Sub
            timer.Start()
            open()
        End Using
        If failure IsNot Nothing Then Throw New Exception("In the dialog: " & failure.Message, failure)
    End Sub

    ''' <summary>
    ''' Lets the message loop run for the given time, so that timers tick and windows paint.
    ''' </summary>
    Public Sub Pump(ByVal milliseconds As Integer)
        Dim until As Date = Now.AddMilliseconds(milliseconds)
        Do While Now < until
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        Loop
    End Sub

    ''' <summary>
    ''' Puts the sample database, as the build made it, at path (beside the tests by default).
    ''' </summary>
    Public Function FreshDatabase(Optional ByVal path As String = "db97.mdb") As String
        Dim full As String = IO.Path.Combine(Application.StartupPath, path)
        Directory.CreateDirectory(IO.Path.GetDirectoryName(full))
        File.Copy(IO.Path.Combine(Application.StartupPath, "db97.pristine"), full, True)
        Return full
    End Function

    ''' <summary>
    ''' Runs a query on the SQLite file at path and returns the first column of each row.
    ''' </summary>
    Public Function Query(ByVal path As String, ByVal sql As String) As List(Of String)
        Dim values As New List(Of String)
        Using connection As New Mono.Data.Sqlite.SqliteConnection("Data Source=" & path)
            connection.Open()
            Using command As New Mono.Data.Sqlite.SqliteCommand(sql, connection)
                Using reader As Mono.Data.Sqlite.SqliteDataReader = command.ExecuteReader()
                    Do While reader.Read()
                        values.Add(Convert.ToString(reader.GetValue(0)))
                    Loop
                End Using
            End Using
        End Using
        Return values
    End Function

End Module
