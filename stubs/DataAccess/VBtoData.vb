' Part of the data-access stand-in (see DataAccess.vbproj): the Data control, which shows its caption and
' gives the recordset of RecordSource in the database DatabaseName, opened when first used.
Imports System.Drawing
Imports System.Windows.Forms

Namespace VBto

    Public Class VBtoData
        Inherits Control

        Private mConnectAsString As String
        Private mDatabaseName As String
        Private mRecordSource As String
        Private mDatabase As VBtoConnection
        Private mRecordset As VBtoRecordSet

        Public Event [Error](ByVal DataErr As Integer, ByVal Response As Integer)
        Public Event Reposition()
        Public Event Validate(ByVal Action As Integer, ByVal Save As Integer)

        Public Property Caption() As String
            Get
                Return Text
            End Get
            Set(ByVal value As String)
                Text = value
            End Set
        End Property

        ' The kind of database, as the designer names it ("Access"); the file is SQLite whatever it says.
        Public Property ConnectAsString() As String
            Get
                Return mConnectAsString
            End Get
            Set(ByVal value As String)
                mConnectAsString = value
            End Set
        End Property

        Public Property DatabaseName() As String
            Get
                Return mDatabaseName
            End Get
            Set(ByVal value As String)
                mDatabaseName = value
            End Set
        End Property

        Public Property RecordSource() As String
            Get
                Return mRecordSource
            End Get
            Set(ByVal value As String)
                mRecordSource = value
            End Set
        End Property

        Public ReadOnly Property Database() As VBtoConnection
            Get
                If mDatabase Is Nothing Then
                    mDatabase = New VBtoConnection
                    mDatabase.Properties("Data Source").Value = mDatabaseName
                    mDatabase.Open()
                End If
                Return mDatabase
            End Get
        End Property

        Public ReadOnly Property Recordset() As VBtoRecordSet
            Get
                If mRecordset Is Nothing Then
                    mRecordset = New VBtoRecordSet
                    mRecordset.KeepsEnds = True
                    DBRefresh()
                End If
                Return mRecordset
            End Get
        End Property

        ' Reads RecordSource again. When that fails, as when the database file is missing, the
        ' control raises Error and its recordset is empty.
        Public Sub DBRefresh()
            Try
                Recordset.Close()
                Recordset.ActiveConnection = Database
                Recordset.RecordSource = mRecordSource
                Recordset.Open()
            Catch ex As Exception When TypeOf ex Is IO.FileNotFoundException OrElse TypeOf ex Is Mono.Data.Sqlite.SqliteException
                mRecordset = New VBtoRecordSet(New DataTable)
                RaiseEvent Error(Err.Number, 0)
            End Try
        End Sub

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            MyBase.OnPaint(e)
            ControlPaint.DrawBorder3D(e.Graphics, ClientRectangle)
            TextRenderer.DrawText(e.Graphics, Text, Font, ClientRectangle, ForeColor, TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter)
        End Sub

    End Class

End Namespace
