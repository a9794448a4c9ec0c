' A Windows Forms test page that runs VBto connection, command and recordset calls against a Jet
' OLE DB table named TableValues and writes the results to the List1 list box and to FrmMain's
' log. On load, the form builds a connection string and keeps it in strCon, and each button passes
' that string to one test routine after clearing the list and logging a header. Each test opens
' its own connection, gets a recordset in a different way, walks or edits it, and then closes the
' recordset before the connection. OutFields and OutRecord turn column names and row values into
' single log lines. Option Strict Off lets Object field values be joined to strings and narrowed
' to Integer without explicit casts.
Option Strict Off
Option Explicit On

Imports System.Data.OleDb
Imports VBto

Public Class FrmTest2
	Inherits System.Windows.Forms.Form
	
	'=========================================================
	'  Global variables       ================================
	'=========================================================
	Dim strCon As String 'Used to store Connection string
	
	'=========================================================
	'  Tests        ============================================
	'=========================================================
	
	Private Sub OutFields(ByVal rs As VBto.VBtoRecordSet)
	' Logs the column names twice, once by ordinal from 0 to ColumnCount - 1 and once by
	' enumerating Fields, so the two lines should match. For example, columns A, B and C give
	' "Fields[3]: A; B; C;" both times.
	Dim I As Integer
	Dim strFields As String
    Dim Field As VBtoField
	
		strFields = "" 'This string will be used to store all fields
		strFields = "Fields[" & rs.ColumnCount & "]:"
		For I = 0 To rs.ColumnCount - 1
			strFields = strFields & " " & rs.Fields(I).Name & ";"
		Next 
		Call Log(strFields)
	
		' This uses the Fields collection
		strFields = "Fields[" & rs.ColumnCount & "]:"
		For	Each Field In rs.Fields
			strFields = strFields & " " & Field.Name & ";"
		Next 
		Call Log(strFields)
		
	End Sub
	
	Private Sub OutRecord(rs As VBtoRecordSet)
	Dim typ As String
	Dim Msg As String

        ' Builds one line for the current row, so the recordset must be on a valid row (not EOF or
        ' BOF). It must also expose columns named TableId, Value1 and Value2, plus ordinals 3 to
        ' 6.
        Msg = ""
        With rs
            'First, output key field using the string name of the field
            typ = Convert.ToString(rs.Fields("TableId").Value)
            Msg = Msg & "  " & typ

            ' TableId is read a second time, so the key value appears twice at the start of the
            ' line.
            typ = Convert.ToString(rs.Fields("TableId").Value)
            Msg = Msg & "  " & typ

            'Output all other values
            typ = Convert.ToString(rs.Fields("Value1").Value)
            ' Values after the key are separated by two spaces and a tab (Chr(9)) so they line up
            ' in columns in the list box.
            Msg = Msg & "  " & Chr(9) & typ
            typ = Convert.ToString(rs.Fields("Value2").Value)
            Msg = Msg & "  " & Chr(9) & typ
            typ = Convert.ToString(rs.Fields(3).Value)
            Msg = Msg & "  " & Chr(9) & typ
            typ = Convert.ToString(rs.Fields(4).Value)
            Msg = Msg & "  " & Chr(9) & typ
            Dim f As VBtoField
            f = rs.Fields("Value2")
            ' f is first bound to Value2 and then rebound to ordinal 4, so the value logged next
            ' is column 4 again, repeating the previous entry.
            f = rs.Fields(4)
            typ = Convert.ToString(f.Value)
            Msg = Msg & "  " & Chr(9) & typ
            With rs
                typ = Convert.ToString(rs.Fields(5).Value)
                Msg = Msg & "  " & Chr(9) & typ
                typ = Convert.ToString(rs.Fields(6).Value)
                Msg = Msg & "  " & Chr(9) & typ
            End With
        End With
		
		Call Log(Msg)
	End Sub
	
	Private Sub ADOTest1(ByVal strCon As String)
	Dim cn As New VBto.VBtoConnection()
	
		With cn
			.ConnectionString = strCon
			.Open()
		End With
	
	Dim rs As New VBto.VBtoRecordSet()
	
		' Open is only reached with the recordset closed; the recordset state is compared against
		' the ConnectionState enumeration.
		If rs.State = ConnectionState.Open Then
			rs.Close()
		End If
		rs.Open("select * from TableValues", cn)
		
		Call OutFields(rs)
		
		rs.MoveFirst()
		
		While Not rs.EOF
			Call OutRecord(rs)
			rs.MoveNext()
		End While
		
		rs.Close()
		cn.Close()
		
		rs = Nothing
		cn = Nothing
	End Sub
	
	Private Sub ADOTest1_2(ByVal strCon As String)
	Dim cn As New VBto.VBtoConnection()
	
		With cn
			.ConnectionString = strCon
			.Open()
		End With
	
	Dim rs As New VBto.VBtoRecordSet()
	Dim cmd As New VBto.VBtoCommand()
		
		With cmd
			.Connection = cn
			.CommandText = "select * from TableValues"
		End With
		
		' Here the recordset takes both the SQL and the connection from the command object instead
		' of receiving them as separate arguments.
		rs.Open(cmd)
		
		Call OutFields(rs)
		
		rs.MoveFirst()
		
		While Not rs.EOF
			Call OutRecord(rs)
			rs.MoveNext()
		End While
		
		rs.Close()
		cn.Close()
		
		rs = Nothing
		cn = Nothing
	End Sub
	
	
	Private Sub ADOTest1_3(ByVal strCon As String)
	Dim cn As New VBto.VBtoConnection()
	Dim strCmd As String
	
		With cn
			.ConnectionString = strCon
			.Open()
		End With
	
	Dim rs As New VBto.VBtoRecordSet()
		
		strCmd = "select * from TableValues"
		
		rs.Open(strCmd, cn)
		
		Call OutFields(rs)
		
		rs.MoveFirst()
		
		While Not rs.EOF
			Call OutRecord(rs)
			rs.MoveNext()
		End While
		
		rs.Close()
		cn.Close()
		
		rs = Nothing
		cn = Nothing
	End Sub
	
	Private Sub ADOTest1_4(ByVal strCon As String)
	Dim cn As New VBto.VBtoConnection()
	Dim strCmd As String
	
		With cn
			.ConnectionString = strCon
			.Open()
		End With
	
	Dim rs As New VBto.VBtoRecordSet()
		
		strCmd = "select * from TableValues"
		
		rs.Open(strCmd, cn)
		
		Call OutFields(rs)
		
		' Get second recordset in this class
		rs = rs.NextRecordSet()
		
		Call OutFields(rs)
		
		rs.Close()
		cn.Close()
		
		rs = Nothing
		cn = Nothing
	End Sub
	
	Private Sub ADOTest1_5(ByVal strCon As String)
	Dim cn As New VBto.VBtoConnection()
	
		With cn
			.ConnectionString = strCon
			.Open()
		End With
	
	Dim rs As New VBto.VBtoRecordSet()
		
		If rs.State = ConnectionState.Open Then
			rs.Close()
		End If
		rs.Open("select * from TableValues", cn)
		
		' Sort is set after Open and before MoveFirst, so the loop below visits rows ordered by
		' Value2 rather than in table order.
		rs.Sort = "Value2"
		
		Call OutFields(rs)
		
		rs.MoveFirst()
		
		While Not rs.EOF
			Call OutRecord(rs)
			rs.MoveNext()
		End While
		
		rs.Close()
		cn.Close()
		
		rs = Nothing
		cn = Nothing
	End Sub
	
	
	Private Sub ADOTest2(ByVal strCon As String)
	Dim cn As New VBto.VBtoConnection()
	Dim rs As New VBto.VBtoRecordSet()
	Dim iSave As Integer
	
		With cn
			.ConnectionString = strCon
			.Open()
		End With
		
		With rs
			.ActiveConnection = cn
			.Open("select * from TableValues")
			
			' Edits the last row through the field values. Value1 gains the suffix "Edit", and
			' Value2 is doubled, so 7 becomes 14.
			.MoveLast()
			.Fields("Value1").Value = .Fields("Value1").Value & "Edit"
			' Assigning the Object value to an Integer depends on Option Strict Off for the
			' implicit narrowing conversion.
			iSave = .Fields("Value2").Value
			.Fields("Value2").Value = 2 * iSave
			Call OutFields(rs)
			
			' Walks backward from the last row until BOF, so rows are logged in reverse order and
			' the edited row comes first.
			.MoveLast()
			While Not .BOF
				Call OutRecord(rs)
				.MovePrevious()
			End While
			
			.Close()
		End With
		
		cn.Close()
		
		rs = Nothing
		cn = Nothing
	End Sub
	
	Private Sub ADOTest3(ByVal strCon As String)
	Dim cn As New VBto.VBtoConnection()
	Dim rs As New VBto.VBtoRecordSet()
	
		With cn
			.ConnectionString = strCon
			.Open()
		End With
	
	Dim cmd As New VBto.VBtoCommand()
		
		With cmd
			.Connection = cn
			.CommandText = "select * from TableValues"
			
			' Execute returns a new recordset that replaces the one created at the start of the
			' method.
			rs = .Execute()
			
			Call OutFields(rs)
			
			rs.MoveFirst()
			
			While Not rs.EOF
				Call OutRecord(rs)
				' Move(1) advances one row relative to the current position, the same step as
				' MoveNext.
				rs.Move(1)
			End While
			
			rs.Close()
		End With
		
		cn.Close()
		
		rs = Nothing
		cn = Nothing
	End Sub
	
	
	Private Sub ADOTest4(ByVal strCon As String)
	Dim cn As New VBto.VBtoConnection()
	Dim rs As New VBto.VBtoRecordSet()
	Dim cmd As New VBto.VBtoCommand()
	Dim prm As OleDbParameter
	
		With cn
			.ConnectionString = strCon
			.Open()
		End With
		
		With cmd
			.Connection = cn
			.CommandText = "select * from TableValues where Value2=@Value2"
			' The trailing arguments give size 0 and value 2, so only rows with Value2 = 2 are
			' returned. OLE DB binds parameters by position, so this parameter fills @Value2 even
			' though its name differs.
			prm = .CreateParameter("Value", DbType.Int32, ParameterDirection.Input, 0, 2)
			.Parameters.Add(prm)
			rs = .Execute()
			
			Call OutFields(rs)
			
			rs.MoveFirst()
			While Not rs.EOF
				Call OutRecord(rs)
				rs.MoveNext()
			End While
			
			rs.Close()
		End With
		
		cn.Close()
		
		rs = Nothing
		cn = Nothing
	End Sub
	
	Private Sub ADOTest4_1(ByVal strCon As String)
	Dim cn As New VBto.VBtoConnection()
	Dim rs As New VBto.VBtoRecordSet()
	Dim cmd As New VBto.VBtoCommand()
	Dim prm As OleDbParameter
	
		With cn
			.ConnectionString = strCon
			.Open()
		End With
		
		With cmd
			.Connection = cn
			.CommandText = "select * from TableValues where Value2=@Value2"
			' The parameter is created without a value. Its value must be set through
			' Parameters(0) after Add and before Execute, which selects rows with Value2 = 1.
			prm = .CreateParameter("Value", DbType.Int32, ParameterDirection.Input)
			.Parameters.Add(prm)
			.Parameters(0).Value = 1
			rs = .Execute()
			
			Call OutFields(rs)
			
			rs.MoveFirst()
			While Not rs.EOF
				Call OutRecord(rs)
				rs.MoveNext()
			End While
			
			rs.Close()
		End With
		
		cn.Close()
		
		rs = Nothing
		cn = Nothing
	End Sub
	
	Private Sub ADOTest5(ByVal strCon As String)
	Dim cn As New VBto.VBtoConnection()
	Dim rs As New VBto.VBtoRecordSet()
	
		With cn
			.ConnectionString = strCon
			.Open()
		End With
		
		With rs
			.ActiveConnection = cn
			.Open("select * from TableValues")
			
			.MoveFirst()
			While Not .EOF
				Call OutRecord(rs)
				.MoveNext()
			End While
			
			' A blank entry separates the before and after listings. It is added directly to
			' List1, so it is not forwarded to FrmMain.
			List1.Items.Add("")
			
			' Deletes the current last row, so the second listing has one row fewer than the
			' first.
			.MoveLast()
			.Delete()
			
			.MoveFirst()
			
			While Not .EOF
				Call OutRecord(rs)
				.MoveNext()
			End While
			
			' AddNew starts a new row, the fields are filled, and Update commits it. At 10:15:42,
			' Value1 becomes "S42", Value2 becomes 42, ordinal 3 gets the time and ordinal 5 gets
			' False. Second is read twice, so the two values can differ if a second boundary falls
			' between the calls.
			.AddNew()
			rs.Fields("ItemId").Value = "ItemN"
			rs.Fields("Value1").Value = "S" & Second(TimeOfDay)
			rs.Fields("Value2").Value = Second(TimeOfDay)
			rs.Fields(3).Value = TimeOfDay
			rs.Fields(5).Value = False
			With rs
				rs.Fields("Value5").Value = "New New New New"
			End With
			rs.Update()
			
			List1.Items.Add("")
			
			rs.MoveFirst()
			
			While Not rs.EOF
				Call OutRecord(rs)
				rs.MoveNext()
			End While
			
			.Close()
		End With
		
		cn.Close()
		
		rs = Nothing
		cn = Nothing
	End Sub
	
	Private Sub ADOTest6(ByVal strCon As String)
	Dim cn As New VBto.VBtoConnection()
	Dim rs As VBto.VBtoRecordSet = Nothing
	
		Try
			With cn
				.ConnectionString = strCon
				.Open()
			End With
			' The restriction array follows the OLE DB Tables schema order: catalog, schema, table
			' name and table type. Only the type is restricted, to "Table".
			rs = cn.OpenSchema(OleDbSchemaGuid.Tables, New Object(){Nothing, Nothing, Nothing, "Table"})
			While Not rs.EOF
				' In the Tables schema rowset, ordinal 3 is TABLE_TYPE and ordinal 2 is
				' TABLE_NAME.
				Call Log("Type: " & rs.Fields(3).Value & ", Name: " & rs.Fields(2).Value)
				rs.MoveNext()
			End While
			Call Log("Tables count: " & rs.RecordCount)
			Call Log("MaxRecords: " & rs.MaxRecords)
			rs.Close()
			cn.Close()
		Catch E As OleDbException
			Call Log(E.Message)
			' rs is still Nothing if the failure happened before or inside OpenSchema, so Close is
			' only called on a recordset that was obtained.
			If rs IsNot Nothing Then
				rs.Close()
			End If
			cn.Close()
			rs = Nothing
			cn = Nothing
		End Try
	End Sub
	
	Private Sub ADOTest6_1(ByVal strCon As String)
	Dim cn As New VBto.VBtoConnection()
	Dim rs As VBto.VBtoRecordSet = Nothing
	
        With cn
            .ConnectionString = strCon
            .Open()
        End With
        ' No restrictions are passed, so rows for every table type the provider reports are
        ' listed, not only ordinary tables.
        rs = cn.OpenSchema(OleDbSchemaGuid.Tables)
        While Not rs.EOF
            Call Log("Type: " & rs.Fields(3).Value & ", Name: " & rs.Fields(2).Value)
            rs.MoveNext()
        End While
        Call Log("Tables count: " & rs.RecordCount)
        Call Log("MaxRecords: " & rs.MaxRecords)
        rs.Close()
        cn.Close()
        rs = Nothing
        cn = Nothing
	End Sub
	
	Private Sub ADOTest7(ByVal strCon As String)
	Dim cn As New VBto.VBtoConnection()
	Dim rs As New VBto.VBtoRecordSet()
	
		With cn
			.ConnectionString = strCon
			.Open()
		End With
		
		' Connection.Execute runs the SQL and returns the recordset directly. The recordset
		' created at the declaration is replaced.
		rs = cn.Execute("select * from TableValues")
		
		Call OutFields(rs)
		
		rs.MoveFirst()
		
		While Not rs.EOF
			Call OutRecord(rs)
			rs.Move(1)
		End While
		
		rs.Close()
		cn.Close()
		
		rs = Nothing
		cn = Nothing
	End Sub
	
	Private Sub ADOTest8(ByVal strCon As String)
	Dim cn As New VBto.VBtoConnection()
	Dim rs As New VBto.VBtoRecordSet()
	
		With cn
			.ConnectionString = strCon
			.Open()
		End With
		
		rs.Open("select * from TableValues order by Value2", cn)
		
		' Find searches for the first row matching the criteria. The EOF check keeps OutRecord
		' from running when no row has Value2 = 5, and only that first match is logged.
		rs.Find("Value2 = 5")
		If Not rs.EOF Then
			OutRecord(rs)
		End If
		rs.Close()
		cn.Close()
		
		rs = Nothing
		cn = Nothing
	End Sub
	
	'=========================================================
	'  Tests End    ============================================
	'=========================================================
	
	Private Sub Log(ByVal Msg As String)
		' Each message goes to the local list and to FrmMain with a "TestForm2 - " prefix.
		' ClearLog empties only the local list.
		List1.Items.Add(Msg)
        FrmMain.Log("TestForm2 - " & Msg)
	End Sub
	
	Private Sub ClearLog()
		List1.Items.Clear()
	End Sub
	
	'=========================================================
	'  Buttons      ============================================
	'=========================================================
	
	Private Sub cmdTest1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdTest1.Click
		' Each button follows the same pattern: clear the list, log a header, then run one test
		' with the connection string built at load.
		Call ClearLog()
		Call Log("===== ADO Test 1 =====")
		Call ADOTest1(strCon)
	End Sub
	
	Private Sub cmdTest1_2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdTest1_2.Click
		Call ClearLog()
		Call Log("===== ADO Test 1.2 =====")
		Call ADOTest1_2(strCon)
	End Sub
	
	Private Sub cmdTest1_3_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdTest1_3.Click
		Call ClearLog()
		Call Log("===== ADO Test 1.3 =====")
		Call ADOTest1_3(strCon)
	End Sub
	Private Sub cmdTest1_4_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdTest1_4.Click
		Call ClearLog()
		Call Log("===== ADO Test 1.4 =====")
		Call ADOTest1_4(strCon)
	End Sub
	Private Sub cmdTest1_5_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdTest1_5.Click
		Call ClearLog()
		Call Log("===== ADO Test 1.5 =====")
		Call ADOTest1_5(strCon)
	End Sub
	
	Private Sub cmdTest2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdTest2.Click
		Call ClearLog()
		Call Log("===== ADO Test 2 =====")
		Call ADOTest2(strCon)
	End Sub
	Private Sub cmdTest3_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdTest3.Click
		Call ClearLog()
		Call Log("===== ADO Test 3 =====")
		Call ADOTest3(strCon)
	End Sub
	
	Private Sub cmdTest4_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdTest4.Click
		Call ClearLog()
		Call Log("===== ADO Test 4 =====")
		Call ADOTest4(strCon)
	End Sub
	
	Private Sub cmdTest4_1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdTest4_1.Click
		Call ClearLog()
		Call Log("===== ADO Test 4.1 =====")
		Call ADOTest4_1(strCon)
	End Sub
	
	Private Sub cmdTest5_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdTest5.Click
		Call ClearLog()
		' The header is added straight to List1, so unlike the other tests it is not forwarded to
		' FrmMain.
		List1.Items.Add("===== ADO Test 5 =====")
		Call ADOTest5(strCon)
	End Sub
	Private Sub cmdTest6_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdTest6.Click
		Call ClearLog()
		Call Log("===== ADO Test 6 =====")
		Call ADOTest6(strCon)
	End Sub
	
	Private Sub cmdTest6_1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdTest6_1.Click
		Call ClearLog()
		Call Log("===== ADO Test 6.1 =====")
		Call ADOTest6_1(strCon)
	End Sub
	
	Private Sub cmdTest7_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdTest7.Click
		Call ClearLog()
		Call Log("===== ADO Test 7 =====")
		Call ADOTest7(strCon)
	End Sub
	
	Private Sub cmdTest8_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdTest8.Click
		Call ClearLog()
		Call Log("===== ADO Test 8 =====")
		Call ADOTest8(strCon)
	End Sub
	
	'=========================================================
	'  Buttons End  ============================================
	'=========================================================
	
	'=========================================================
	'  Form code    ============================================
	'=========================================================
	
	Private Sub FrmTest2_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		Dim strDB As String
		' The database path comes from GetPathDB, and Convert.ToString turns its result into a
		' string. strCon is set only here, and every test reads it.
		strDB = Convert.ToString(GetPathDB())
		' Selects the Jet 4.0 OLE DB provider; the data source is appended next.
		strCon = "Provider=Microsoft.Jet.OLEDB.4.0;Persist Security Info=False"
		strCon = strCon & ";Data Source=" & strDB
	End Sub
	
	Private Sub Form_Unload(ByRef Cancel As Short)
		' Runs when the form closes, through the Closing handler below.
		Call FrmMain.LogAndWait("Close TestForm2")
	End Sub
	
	Private Sub FrmTest2_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
		' Adapts the ByRef Cancel flag of Form_Unload to the .NET Closing event. Cancel starts at
		' 0 and the shown Form_Unload leaves it unchanged, so the close goes ahead; a nonzero
		' value would cancel it.
		Dim Cancel As Short = 0
		Call Form_Unload(Cancel)
		If Cancel <> 0 Then e.Cancel = True
	End Sub

End Class
