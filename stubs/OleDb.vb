' Stand-in for the Jet 4.0 OLE DB provider (System.Data.OleDb), which Mono does not have. These
' classes are compiled into the program, so they are used in place of the framework's classes of
' the same names; they hand the program's Access SQL on to SQLite through Mono.Data.Sqlite (an
' .mdb path holds an SQLite database). Only the members the program calls are here. SQL rewriting,
' column types, path look-up and the text and dBase readers are in OleDbJet.vb.
Imports System.Data
Imports System.Collections.Generic
Imports System.Linq
Imports Mono.Data.Sqlite

Namespace Global.System.Data.OleDb

    Public Class OleDbConnection
        Implements IDisposable
        Private ReadOnly _ds As String = ""
        Private _open As Boolean
        Friend Db As SqliteConnection       ' the open SQLite file of an .mdb source
        Friend Folder As String             ' text or dBase source: the folder (Nothing for an .mdb)
        Friend IsDbf As Boolean
        Private Shared ReadOnly OpenDbs As New List(Of SqliteConnection)

        Public Sub New()
        End Sub

        Public Sub New(ByVal connectionString As String)
            Dim b As New Common.DbConnectionStringBuilder()
            b.ConnectionString = connectionString
            If b.ContainsKey("Data Source") Then _ds = CStr(b("Data Source"))
            Dim ext As String = If(b.ContainsKey("Extended Properties"), CStr(b("Extended Properties")), "").ToLowerInvariant()
            If ext.StartsWith("text") OrElse ext.Contains("dbase") Then
                Folder = _ds
                IsDbf = ext.Contains("dbase")
            End If
        End Sub

        ' The Data Source as written in the connection string, also after Close.
        Public ReadOnly Property DataSource() As String
            Get
                Return _ds
            End Get
        End Property

        Public ReadOnly Property State() As ConnectionState
            Get
                Return If(_open, ConnectionState.Open, ConnectionState.Closed)
            End Get
        End Property

        Public Sub Open()
            If _open Then Throw New InvalidOperationException("The connection was not closed. The connection's current state is open.")
            If Folder IsNot Nothing Then
                If Folder <> "" AndAlso Not IO.Directory.Exists(Jet.ResolvePath(Folder)) Then Throw New IO.DirectoryNotFoundException("'" & Folder & "' is not a valid path.")
            Else
                Dim p As String = Jet.ResolvePath(_ds)
                If p = "" OrElse Not IO.File.Exists(p) Then Throw New IO.FileNotFoundException("Could not find file '" & _ds & "'.")
                Dim sb As New SqliteConnectionStringBuilder()
                sb.DataSource = p
                Db = New SqliteConnection(sb.ConnectionString)
                Db.Open()
                ' Without a sync to disk after each statement, as Jet writes: row-by-row adapter
                ' updates would otherwise take a millisecond or more a row.
                Using c As New SqliteCommand("PRAGMA synchronous=OFF", Db)
                    c.ExecuteNonQuery()
                End Using
                ' The program leaves some connections open when it lets them go. Mono.Data.Sqlite
                ' closing such a connection from the finalizer thread corrupts the heap, so an
                ' open SQLite connection is held here until Close and never finalized.
                GC.SuppressFinalize(Db)
                SyncLock OpenDbs
                    OpenDbs.Add(Db)
                End SyncLock
            End If
            _open = True
        End Sub

        Public Sub Close()
            If Db IsNot Nothing Then
                SyncLock OpenDbs
                    OpenDbs.Remove(Db)
                End SyncLock
                Db.Dispose()
            End If
            Db = Nothing
            _open = False
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            Close()
        End Sub

        ' OleDbSchemaGuid.Tables: TABLE_CATALOG, TABLE_SCHEMA, TABLE_NAME, TABLE_TYPE ("TABLE" or
        ' "VIEW"), ordered by name. restrictions(2) and (3) filter on name and type.
        Public Function GetOleDbSchemaTable(ByVal schema As Guid, ByVal restrictions As Object()) As DataTable
            If Db Is Nothing Then Throw New InvalidOperationException("GetOleDbSchemaTable requires an open and available Connection.")
            Dim t As New DataTable("Tables")
            For Each n As String In New String() {"TABLE_CATALOG", "TABLE_SCHEMA", "TABLE_NAME", "TABLE_TYPE"}
                t.Columns.Add(n, GetType(String))
            Next
            Using c As New SqliteCommand("SELECT name, type FROM sqlite_master WHERE type IN ('table', 'view') AND name NOT LIKE 'sqlite\_%' ESCAPE '\' ORDER BY name;", Db)
                Using r As SqliteDataReader = c.ExecuteReader()
                    While r.Read()
                        Dim row As Object() = {DBNull.Value, DBNull.Value, r.GetString(0), If(r.GetString(1) = "view", "VIEW", "TABLE")}
                        Dim keep As Boolean = True
                        For k As Integer = 2 To 3
                            If restrictions IsNot Nothing AndAlso restrictions.Length > k AndAlso restrictions(k) IsNot Nothing AndAlso
                                Not String.Equals(CStr(restrictions(k)), CStr(row(k)), StringComparison.OrdinalIgnoreCase) Then keep = False
                        Next
                        If keep Then t.Rows.Add(row)
                    End While
                End Using
            End Using
            Return t
        End Function
    End Class

    Public NotInheritable Class OleDbSchemaGuid
        Public Shared ReadOnly Tables As Guid = New Guid("c8b52229-5cf3-11ce-ade5-00aa0044773d")
    End Class

    Public Enum OleDbType
        [Integer] = 3
        [Single] = 4
        VarChar = 200
    End Enum

    Public Class OleDbParameter
        Public Property SourceColumn As String = ""
        Public Property SourceVersion As DataRowVersion = DataRowVersion.Current
        Friend Type As OleDbType?
        Friend Value As Object
    End Class

    ' Parameters bind by position, in the order they were added; their names are not used.
    Public Class OleDbParameterCollection
        Friend ReadOnly List As New List(Of OleDbParameter)

        Public Function Add(ByVal name As String, ByVal type As OleDbType, ByVal size As Integer, ByVal sourceColumn As String) As OleDbParameter
            Dim p As New OleDbParameter With {.Type = type, .SourceColumn = sourceColumn}
            List.Add(p)
            Return p
        End Function

        Public Function AddWithValue(ByVal name As String, ByVal value As Object) As OleDbParameter
            Dim p As New OleDbParameter With {.Value = value}
            List.Add(p)
            Return p
        End Function

        Public Sub Clear()
            List.Clear()
        End Sub
    End Class

    Public Class OleDbCommand
        Public Property CommandText As String
        Public Property Connection As OleDbConnection
        Public Property CommandTimeout As Integer = 30
        Public ReadOnly Property Parameters As New OleDbParameterCollection

        Public Sub New(ByVal sql As String)
            CommandText = sql
        End Sub

        Public Sub New(ByVal sql As String, ByVal cn As OleDbConnection)
            CommandText = sql
            Connection = cn
        End Sub

        Public Function ExecuteNonQuery() As Integer
            CheckOpen("ExecuteNonQuery")
            Return Jet.Execute(Me)
        End Function

        Public Function ExecuteReader() As OleDbDataReader
            CheckOpen("ExecuteReader")
            Return New OleDbDataReader(Jet.Query(Me))
        End Function

        ' First column of the first row; Nothing when there is no row.
        Public Function ExecuteScalar() As Object
            CheckOpen("ExecuteScalar")
            Dim t As DataTable = Jet.Query(Me)
            If t.Rows.Count = 0 OrElse t.Columns.Count = 0 Then Return Nothing
            Return t.Rows(0)(0)
        End Function

        Private Sub CheckOpen(ByVal what As String)
            If Connection Is Nothing OrElse Connection.State <> ConnectionState.Open Then
                Throw New InvalidOperationException(what & " requires an open and available Connection. The connection's current state is closed.")
            End If
        End Sub
    End Class

    Public Class OleDbDataReader
        Private ReadOnly r As DataTableReader

        Friend Sub New(ByVal t As DataTable)
            r = t.CreateDataReader()
        End Sub

        Public Function Read() As Boolean
            Return r.Read()
        End Function

        Default Public ReadOnly Property Item(ByVal name As String) As Object
            Get
                Return r(name)
            End Get
        End Property

        Public Sub Close()
            r.Close()
        End Sub
    End Class

    ' Declared by the program; nothing on it is called.
    Public Class OleDbCommandBuilder
    End Class

    Public Class OleDbDataAdapter
        Public Property SelectCommand As OleDbCommand
        Public Property InsertCommand As OleDbCommand
        Public Property UpdateCommand As OleDbCommand
        Public Property DeleteCommand As OleDbCommand
        Public Property FillLoadOption As LoadOption = LoadOption.OverwriteChanges

        Public Sub New()
        End Sub

        Public Sub New(ByVal selectCommand As OleDbCommand)
            Me.SelectCommand = selectCommand
        End Sub

        Public Function Fill(ByVal dataSet As DataSet, ByVal srcTable As String) As Integer
            If Not dataSet.Tables.Contains(srcTable) Then dataSet.Tables.Add(srcTable)
            Return Fill(dataSet.Tables(srcTable))
        End Function

        ' Columns the table lacks are added; rows are loaded with FillLoadOption and left unchanged.
        ' A closed connection is opened for the fill and closed again, as the framework does.
        Public Function Fill(ByVal dataTable As DataTable) As Integer
            Dim src As DataTable = Nothing
            Jet.WithOpen(SelectCommand.Connection, Sub() src = Jet.Query(SelectCommand))
            For Each c As DataColumn In src.Columns
                If Not dataTable.Columns.Contains(c.ColumnName) Then dataTable.Columns.Add(c.ColumnName, c.DataType)
            Next
            dataTable.BeginLoadData()
            For Each r As DataRow In src.Rows
                Dim v(dataTable.Columns.Count - 1) As Object
                For Each c As DataColumn In src.Columns
                    v(dataTable.Columns(c.ColumnName).Ordinal) = r(c)
                Next
                dataTable.LoadDataRow(v, FillLoadOption)
            Next
            dataTable.EndLoadData()
            Return src.Rows.Count
        End Function

        Public Function Update(ByVal dataSet As DataSet, ByVal srcTable As String) As Integer
            Return Update(dataSet.Tables(srcTable))
        End Function

        ' Each added, modified or deleted row runs the program's own Insert/Update/DeleteCommand, its
        ' parameters taking the row's SourceColumn values (Current for an insert, Original for a
        ' delete, the parameter's SourceVersion for an update), then the row's changes are accepted.
        ' A command that touches no row raises DBConcurrencyException, as the framework does.
        Public Function Update(ByVal dataTable As DataTable) As Integer
            Dim n As Integer = 0
            For Each row As DataRow In dataTable.Rows.Cast(Of DataRow)().Where(Function(x) x.RowState <> DataRowState.Unchanged).ToArray()
                Dim cmd As OleDbCommand, verb As String
                Select Case row.RowState
                    Case DataRowState.Added : cmd = InsertCommand : verb = "Insert"
                    Case DataRowState.Modified : cmd = UpdateCommand : verb = "Update"
                    Case DataRowState.Deleted : cmd = DeleteCommand : verb = "Delete"
                    Case Else : Continue For
                End Select
                If cmd Is Nothing Then Throw New InvalidOperationException("Update requires a valid " & verb & "Command when passed DataRow collection with " & row.RowState.ToString().ToLower() & " rows.")
                For Each p As OleDbParameter In cmd.Parameters.List
                    If p.SourceColumn <> "" Then
                        Dim ver As DataRowVersion = If(verb = "Insert", DataRowVersion.Current, If(verb = "Delete", DataRowVersion.Original, p.SourceVersion))
                        p.Value = row(p.SourceColumn, ver)
                    End If
                Next
                Dim k As Integer
                Jet.WithOpen(cmd.Connection, Sub() k = cmd.ExecuteNonQuery())
                If k = 0 Then Throw New DBConcurrencyException("Concurrency violation: the " & verb & "Command affected 0 of the expected 1 records.", Nothing, New DataRow() {row})
                row.AcceptChanges()
                n += 1
            Next
            Return n
        End Function
    End Class

End Namespace
