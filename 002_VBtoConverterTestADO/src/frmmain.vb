' Main form of a test program for ADO-style database calls. On load it opens a log file and checks
' that the database file from GetPathDB exists. If the file is missing, it disables the test
' buttons; otherwise it runs Sub1, SubM and InitDB to open the shared dbCn connection. The Update
' button inserts a timestamped row inside a transaction, and the other buttons show FrmTest2 and
' FrmTest3 modally. Every step is logged to List1 and to file number 1, so InitLog must run before
' any Log call, and CloseLog runs only at closing, after the last Log.
Imports VBto

Public Class FrmMain

	Public Sub New()
		MyBase.New()

		'This call is required by the Windows Form Designer.
		InitializeComponent()

		'Add any initialization after the InitializeComponent() call
	End Sub

	Dim dbCnFN As New VBtoConnection
	Dim dbCnF As VBtoConnection
	Private Sub FrmMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
		Dim PathFN As String

		InitLog()
		PathFN = Convert.ToString(GetPathDB())
		' Dir finds no matching file, so the user is warned and the database buttons stay
		' disabled.
		If Dir(PathFN$) = "" Then

			MsgBox("File must exist" & ControlChars.CrLf & Chr(34) & PathFN & Chr(34), MsgBoxStyle.OKOnly Or MsgBoxStyle.Critical)
			Log("File must exist " & Chr(34) & PathFN & Chr(34))
			cmdUpdate.Enabled = False
			cmdTest2.Enabled = False
			cmdTest3.Enabled = False
		Else
			Sub1()
			SubM()
			InitDB()

		End If

	End Sub
	Private Sub Form_Unload(ByRef Cancel As Short)

		LogAndWait("dbCn.Close...")
		dbCn.Close()
		CloseLog()

	End Sub
	Private Sub FrmMain_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
		Dim Cancel As Short = 0
		' Form_Unload leaves Cancel at zero, so closing always goes ahead after dbCn and the log
		' are closed.
		Form_Unload(Cancel)
		If Cancel <> 0 Then e.Cancel = True
	End Sub
	Private Sub Sub1()
		dbCnFN = New VBtoConnection
		dbCnF = New VBtoConnection

		dbCnFN = Nothing
		dbCnF = Nothing

		Dim dbCnFX As New VBtoConnection
		Dim dbCnFX2 As VBtoConnection
		dbCnFX = New VBtoConnection
		dbCnFX2 = New VBtoConnection

		dbCnFX = Nothing
		dbCnFX2 = Nothing

	End Sub
	Private Sub cmdUpdate_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdUpdate.Click
		updateDB()
	End Sub
	Private Sub cmdTest2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdTest2.Click
		Log("Show FrmTest2...")

		FrmTest2.ShowDialog()
	End Sub
	Private Sub cmdTest3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdTest3.Click

		Log("Show FrmTest3...")
		FrmTest3.ShowDialog()

	End Sub

#Region " Database Section "

	Private Sub InitDB()

		' An open connection is closed first so its provider and properties can be changed before
		' reopening.
		If dbCn.State = ConnectionState.Open Then dbCn.Close()
		dbCn.Provider = "Microsoft.Jet.OLEDB.4.0"
		dbCn.Properties("Data Source").Value = GetPathDB()
		dbCn.Properties("Persist Security Info").Value = False


		Dim lTimeout As Integer
		lTimeout = dbCn.CommandTimeout
		dbCn.CommandTimeout = lTimeout
		Log("dbCn.CommandTimeout = " & dbCn.CommandTimeout)
		lTimeout = dbCn.ConnectionTimeout
		Log("dbCn.ConnectionTimeout = " & dbCn.ConnectionTimeout)
		Log("dbCn.ConnectionString= " & dbCn.ConnectionString)
		dbCn.Open()
		Log("dbCn.Open")
	End Sub

	Private Sub UpdateDB()
		Dim sSQL As String = ""

		Dim sVal As String = ""


		Try
			sVal = "Val " & Now()

			' Doubling single quotes keeps the value a valid SQL literal, so O'Neil becomes
			' O''Neil.
			sSQL = "insert into TableItems(ItemValue) values('" & sVal.Replace("'", "''") & "');"
			Log("dbCn.BeginTrans")
			dbCn.BeginDbTransaction()
			dbCn.ExecuteNonQuery(sSQL)
			Log("dbCn.Execute " & sSQL & " , 0")
			dbCn.Commit()
			Log("dbCn.CommitTrans")

		Catch ex As Exception
			Log("Error message: " & Err.Description)
			Log("dbCn.RollbackTrans")
			dbCn.Rollback()
		End Try

	End Sub

#End Region

#Region " Log Section "
	Private Sub InitLog()
		Dim FileName As String = ""

		FileName = Application.StartupPath & "\TestErr_ADO.log"
		' File number 1 is opened for append, so earlier runs stay in the log; Log and CloseLog
		' rely on the same number.
		FileOpen(1, FileName, OpenMode.Append, OpenAccess.Default, OpenShare.Default, -1)
		WriteLine(1, "-------------------< " & Now() & " >----------------------")

	End Sub
	Private Sub CloseLog()
		FileClose(1)
	End Sub

	''' <summary>
	''' Each message goes to the on-screen list and to the log file with a time stamp.
	''' </summary>
	Public Sub Log(ByVal Msg As String)
		List1.Items.Add(Msg)
		WriteLine(1, Now() & " - " & Msg)

	End Sub
	Public Sub LogAndWait(ByVal Msg As String)
		Log(Msg)
		Wait()

	End Sub

#End Region

End Class
