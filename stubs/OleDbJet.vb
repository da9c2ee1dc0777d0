' Stand-in for the Jet 4.0 OLE DB provider, part 2: what the Jet engine does behind the classes in
' OleDb.vb. Access SQL that SQLite rejects is rewritten here, column types are read back as Jet
' gives them, Windows paths are looked up on disk, and Jet's text and dBase IV drivers are read-only
' loaders of a delimited text file or a .dbf file.
Imports System.Data
Imports System.Collections.Generic
Imports System.Globalization
Imports System.IO
Imports System.Linq
Imports System.Text
Imports System.Text.RegularExpressions
Imports Mono.Data.Sqlite

Namespace Global.System.Data.OleDb

    Friend NotInheritable Class Jet
        Private Shared ReadOnly Inv As CultureInfo = CultureInfo.InvariantCulture
        Private Const Opt As RegexOptions = RegexOptions.IgnoreCase Or RegexOptions.Singleline

        ' A path as Windows reads it: "\" separates, and each part matches a name on disk in any
        ' letter case. A part that is not there is kept as written.
        Shared Function ResolvePath(ByVal p As String) As String
            If String.IsNullOrEmpty(p) Then Return p
            p = p.Replace("\"c, "/"c)
            If File.Exists(p) OrElse Directory.Exists(p) Then Return p
            Dim cur As String = If(p.StartsWith("/"), "/", "")
            For Each part As String In p.Split("/"c).Where(Function(x) x <> "")
                Dim nx As String = Path.Combine(cur, part)
                Dim dir As String = If(cur = "", ".", cur)
                If Not File.Exists(nx) AndAlso Not Directory.Exists(nx) AndAlso Directory.Exists(dir) Then
                    Dim hit As String = Directory.GetFileSystemEntries(dir).Select(Function(e) Path.GetFileName(e)).
                        FirstOrDefault(Function(e) String.Equals(e, part, StringComparison.OrdinalIgnoreCase))
                    If hit IsNot Nothing Then nx = Path.Combine(cur, hit)
                End If
                cur = nx
            Next
            Return cur
        End Function

        ' Opens a closed connection around an action and closes it again.
        Shared Sub WithOpen(ByVal cn As OleDbConnection, ByVal action As Action)
            Dim wasClosed As Boolean = cn.State = ConnectionState.Closed
            If wasClosed Then cn.Open()
            Try
                action()
            Finally
                If wasClosed Then cn.Close()
            End Try
        End Sub

        ' The .NET type Jet gives a column of a declared Access type; Nothing for an undeclared one.
        Shared Function TypeOfDecl(ByVal decl As String) As Type
            Select Case Regex.Match(If(decl, ""), "^\s*(\w*)").Groups(1).Value.ToUpperInvariant()
                Case "LONG", "INTEGER", "AUTOINCREMENT" : Return GetType(Integer)
                Case "SINGLE" : Return GetType(Single)
                Case "DOUBLE", "FLOAT" : Return GetType(Double)
                Case "TEXT" : Return GetType(String)
                Case "DATETIME" : Return GetType(DateTime)
            End Select
            Return Nothing
        End Function

        Private Shared Function DeclOfType(ByVal t As Type) As String
            If t Is GetType(Integer) Then Return "Long"
            If t Is GetType(Single) Then Return "Single"
            If t Is GetType(Double) Then Return "Double"
            If t Is GetType(DateTime) Then Return "DateTime"
            Return "Text"
        End Function

        Private Shared Function Conv(ByVal v As Object, ByVal t As Type) As Object
            If v Is Nothing OrElse TypeOf v Is DBNull Then Return DBNull.Value
            If t Is GetType(String) Then Return Convert.ToString(v, Inv)
            If TypeOf v Is String AndAlso CStr(v).Trim() = "" Then Return DBNull.Value
            Return Convert.ChangeType(v, t, Inv)
        End Function

        ' ---- running SQL -------------------------------------------------------------------------

        ' Each ? and @name marker outside quotes and brackets becomes @p1, @p2, ... in order, so the
        ' parameters bind by position as in OLE DB.
        Private Shared Function NumberMarkers(ByVal sql As String, ByRef n As Integer) As String
            Dim sb As New StringBuilder(), q As Char = ChrW(0), i As Integer = 0
            While i < sql.Length
                Dim ch As Char = sql(i)
                If q <> ChrW(0) Then
                    If ch = q Then q = ChrW(0)
                    sb.Append(ch)
                ElseIf ch = "'"c OrElse ch = """"c Then
                    q = ch : sb.Append(ch)
                ElseIf ch = "["c Then
                    q = "]"c : sb.Append(ch)
                ElseIf ch = "?"c OrElse ch = "@"c Then
                    n += 1 : sb.Append("@p" & n)
                    If ch = "@"c Then
                        While i + 1 < sql.Length AndAlso (Char.IsLetterOrDigit(sql(i + 1)) OrElse sql(i + 1) = "_"c)
                            i += 1
                        End While
                    End If
                Else
                    sb.Append(ch)
                End If
                i += 1
            End While
            Return sb.ToString()
        End Function

        ' The text with quoted strings, bracketed names and everything inside parentheses blanked
        ' out ("_"), same length, so keywords and commas are found at the statement's top level only.
        Private Shared Function Mask(ByVal s As String) As String
            Dim c As Char() = s.ToCharArray(), q As Char = ChrW(0), depth As Integer = 0
            For i As Integer = 0 To c.Length - 1
                Dim ch As Char = c(i)
                If q <> ChrW(0) Then
                    If ch = q Then q = ChrW(0) Else c(i) = "_"c
                ElseIf ch = "'"c OrElse ch = """"c Then
                    q = ch
                ElseIf ch = "["c Then
                    q = "]"c
                ElseIf ch = "("c Then
                    depth += 1 : If depth > 1 Then c(i) = "_"c
                ElseIf ch = ")"c Then
                    depth -= 1 : If depth > 0 Then c(i) = "_"c
                ElseIf depth > 0 Then
                    c(i) = "_"c
                End If
            Next
            Return New String(c)
        End Function

        Private Shared Function Part(ByVal sql As String, ByVal m As Match, ByVal name As String) As String
            Dim g As Group = m.Groups(name)
            Return If(g.Success, sql.Substring(g.Index, g.Length), "")
        End Function

        Private Shared Function Unbracket(ByVal name As String) As String
            name = name.Trim()
            If name.StartsWith("[") AndAlso name.EndsWith("]") Then Return name.Substring(1, name.Length - 2).Replace("]]", "]")
            Return name
        End Function

        Private Shared Function Q(ByVal name As String) As String
            Return "[" & name.Replace("]", "]]") & "]"
        End Function

        Private Shared Function ParamValue(ByVal p As OleDbParameter) As Object
            Dim v As Object = p.Value
            If v Is Nothing OrElse TypeOf v Is DBNull Then Return DBNull.Value
            If p.Type.HasValue Then
                Select Case p.Type.Value
                    Case OleDbType.Integer : Return Convert.ToInt32(v, Inv)
                    Case OleDbType.Single : v = Convert.ToSingle(v, Inv)
                    Case OleDbType.VarChar : Return Convert.ToString(v, Inv)
                End Select
            End If
            ' A Single goes in as the Double of its shortest decimal form, so 0.1F stays 0.1.
            If TypeOf v Is Single Then Return Double.Parse(CSng(v).ToString("R", Inv), Inv)
            Return v
        End Function

        Private Shared Function Prepare(ByVal cmd As OleDbCommand, ByVal sql As String) As SqliteCommand
            Dim c As New SqliteCommand(sql, cmd.Connection.Db)
            For Each k As Integer In Regex.Matches(sql, "@p(\d+)\b").Cast(Of Match)().Select(Function(x) CInt(x.Groups(1).Value)).Distinct()
                c.Parameters.Add(New SqliteParameter("@p" & k, ParamValue(cmd.Parameters.List(k - 1))))
            Next
            Return c
        End Function

        Private Shared Function Run(ByVal cmd As OleDbCommand, ByVal sql As String) As Integer
            Using c As SqliteCommand = Prepare(cmd, sql)
                Return c.ExecuteNonQuery()
            End Using
        End Function

        Private Shared Function Numbered(ByVal cmd As OleDbCommand) As String
            Dim n As Integer = 0
            Dim sql As String = NumberMarkers(If(cmd.CommandText, ""), n).Trim().TrimEnd(";"c).TrimEnd()
            If n > cmd.Parameters.List.Count Then Throw New InvalidOperationException("No value given for one or more required parameters.")
            Return sql
        End Function

        ' A SELECT read into a DataTable whose column types are those Jet gives (the declared Access
        ' types; an undeclared column, e.g. Avg(x), from its values). Each column's declared type is
        ' kept in ExtendedProperties("decl").
        Shared Function Query(ByVal cmd As OleDbCommand) As DataTable
            If cmd.Connection.Folder IsNot Nothing Then Return FileTable(cmd.Connection, cmd.CommandText)
            Return Query(cmd, Numbered(cmd))
        End Function

        Private Shared Function Query(ByVal cmd As OleDbCommand, ByVal sql As String) As DataTable
            Dim t As New DataTable()
            Using c As SqliteCommand = Prepare(cmd, sql), r As SqliteDataReader = c.ExecuteReader()
                Dim n As Integer = r.FieldCount, decl(n - 1) As String, rows As New List(Of Object())
                For i As Integer = 0 To n - 1
                    decl(i) = r.GetDataTypeName(i)
                Next
                While r.Read()
                    Dim v(n - 1) As Object
                    For i As Integer = 0 To n - 1
                        v(i) = r.GetValue(i)
                    Next
                    rows.Add(v)
                End While
                For i As Integer = 0 To n - 1
                    Dim ty As Type = TypeOfDecl(decl(i)), col As Integer = i
                    If ty Is Nothing Then
                        Dim vals = rows.Select(Function(x) x(col)).Where(Function(x) x IsNot Nothing AndAlso Not TypeOf x Is DBNull).ToList()
                        If vals.Count > 0 AndAlso vals.All(Function(x) TypeOf x Is Long AndAlso CLng(x) >= Integer.MinValue AndAlso CLng(x) <= Integer.MaxValue) Then
                            ty = GetType(Integer)
                        ElseIf vals.Count > 0 AndAlso vals.All(Function(x) TypeOf x Is Long OrElse TypeOf x Is Double) Then
                            ty = GetType(Double)
                        ElseIf vals.Count > 0 AndAlso vals.All(Function(x) TypeOf x Is Byte()) Then
                            ty = GetType(Byte())
                        Else
                            ty = GetType(String)
                        End If
                    End If
                    Dim name As String = r.GetName(i), k As Integer = 0
                    While t.Columns.Contains(If(k = 0, name, name & k))
                        k += 1
                    End While
                    t.Columns.Add(If(k = 0, name, name & k), ty).ExtendedProperties("decl") = decl(i)
                Next
                t.BeginLoadData()
                For Each v As Object() In rows
                    For i As Integer = 0 To n - 1
                        v(i) = Conv(v(i), t.Columns(i).DataType)
                    Next
                    t.Rows.Add(v)
                Next
                t.EndLoadData()
            End Using
            t.AcceptChanges()
            Return t
        End Function

        ' ExecuteNonQuery: the Access statements SQLite rejects are rewritten, the rest run as sent.
        Shared Function Execute(ByVal cmd As OleDbCommand) As Integer
            ' Jet's text driver also accepts INSERT INTO and CREATE TABLE on a text folder, and
            ' its dBase driver accepts INSERT, UPDATE and DELETE, but here every ExecuteNonQuery
            ' on such a connection throws.
            If cmd.Connection.Folder IsNot Nothing Then Throw New NotSupportedException("A text or dBase source is read-only here.")
            Dim sql As String = Numbered(cmd), mk As String = Mask(sql), m As Match

            ' DELETE * FROM t / DELETE col FROM t WHERE ...  ->  DELETE FROM t ...
            m = Regex.Match(mk, "^DELETE\s+(?!FROM\b)\S.*?\s+FROM\s", Opt)
            If m.Success Then Return Run(cmd, "DELETE FROM " & sql.Substring(m.Length))

            ' SELECT cols INTO t [IN 'file'] FROM ...  ->  CREATE TABLE t (typed as the query's
            ' columns), then INSERT INTO t SELECT cols FROM ...; the IN file is attached.
            m = Regex.Match(mk, "^SELECT\s+(?<c>.+?)\s+INTO\s+(?<t>\S+)(?:\s+IN\s+(?<f>'[^']*'))?\s+(?<r>FROM\s.+)$", Opt)
            If m.Success Then
                Dim sel As String = "SELECT " & Part(sql, m, "c") & " " & Part(sql, m, "r"), target As String = Part(sql, m, "t")
                Return WithAttached(cmd, Part(sql, m, "f"),
                    Function(db As String)
                        Dim t As DataTable = Query(cmd, sel)
                        Dim defs = t.Columns.Cast(Of DataColumn)().Select(Function(c) Q(c.ColumnName) & " " &
                            If(TypeOfDecl(CStr(c.ExtendedProperties("decl"))) IsNot Nothing, CStr(c.ExtendedProperties("decl")), DeclOfType(c.DataType)))
                        Run(cmd, "CREATE TABLE " & db & target & " (" & String.Join(", ", defs) & ")")
                        Return Run(cmd, "INSERT INTO " & db & target & " " & sel)
                    End Function)
            End If

            ' INSERT INTO t IN 'file' SELECT ...  ->  INSERT INTO attached.t SELECT ...
            m = Regex.Match(mk, "^INSERT\s+INTO\s+(?<t>\S+)\s+IN\s+(?<f>'[^']*')\s*(?<r>.*)$", Opt)
            If m.Success Then
                Dim target As String = Part(sql, m, "t"), rest As String = Part(sql, m, "r")
                Return WithAttached(cmd, Part(sql, m, "f"), Function(db As String) Run(cmd, "INSERT INTO " & db & target & " " & rest))
            End If

            ' ALTER TABLE t ALTER COLUMN c type  ->  the table is rebuilt with c of the new type.
            m = Regex.Match(mk, "^ALTER\s+TABLE\s+(?<t>\S+)\s+ALTER\s+COLUMN\s+(?<c>\S+)\s+(?<d>.+)$", Opt)
            If m.Success Then
                Dim col As String = Unbracket(Part(sql, m, "c")), decl As String = Part(sql, m, "d")
                Return Rebuild(cmd, Unbracket(Part(sql, m, "t")),
                    Sub(cols, pk)
                        Dim c = cols.FirstOrDefault(Function(x) String.Equals(x(0), col, StringComparison.OrdinalIgnoreCase))
                        If c Is Nothing Then Throw New InvalidOperationException("Column '" & col & "' not found.")
                        c(1) = decl
                    End Sub)
            End If

            ' ALTER TABLE t ADD [COLUMN] c AUTOINCREMENT|COUNTER  ->  rebuilt with c as the
            ' autoincrement key (numbered 1, 2, ... in row order); an earlier key is dropped.
            m = Regex.Match(mk, "^ALTER\s+TABLE\s+(?<t>\S+)\s+ADD\s+(?:COLUMN\s+)?(?<c>\S+)\s+(?:AUTOINCREMENT|COUNTER)\b", Opt)
            If m.Success Then
                Dim col As String = Unbracket(Part(sql, m, "c"))
                Return Rebuild(cmd, Unbracket(Part(sql, m, "t")),
                    Sub(cols, pk)
                        DropKey(cols, pk)
                        cols.Add({col, "INTEGER PRIMARY KEY AUTOINCREMENT"})
                    End Sub)
            End If

            ' ALTER TABLE t ADD CONSTRAINT n PRIMARY KEY (c, ...)  ->  nothing when that is already
            ' the key (as after the AUTOINCREMENT column above), else rebuilt with that key.
            m = Regex.Match(mk, "^ALTER\s+TABLE\s+(?<t>\S+)\s+ADD\s+CONSTRAINT\s+\S+\s+PRIMARY\s+KEY\s*(?<k>\(.*\))$", Opt)
            If m.Success Then
                Dim keys = Part(sql, m, "k").Trim("("c, ")"c).Split(","c).Select(Function(x) Unbracket(x)).ToList()
                Dim table As String = Unbracket(Part(sql, m, "t"))
                Dim now As New List(Of String)
                Using c As SqliteCommand = Prepare(cmd, "SELECT name FROM pragma_table_info(@t) WHERE pk > 0 ORDER BY pk")
                    c.Parameters.Add(New SqliteParameter("@t", table))
                    Using r As SqliteDataReader = c.ExecuteReader()
                        While r.Read()
                            now.Add(r.GetString(0))
                        End While
                    End Using
                End Using
                If now.Count = keys.Count AndAlso now.Zip(keys, Function(a, b) String.Equals(a, b, StringComparison.OrdinalIgnoreCase)).All(Function(x) x) Then Return 0
                Return Rebuild(cmd, table,
                    Sub(cols, pk)
                        DropKey(cols, pk)
                        pk.AddRange(keys)
                    End Sub)
            End If

            ' CREATE TABLE ... c AUTOINCREMENT|COUNTER ...  ->  c INTEGER PRIMARY KEY AUTOINCREMENT
            If Regex.IsMatch(mk, "^CREATE\s+TABLE\s", Opt) Then
                sql = Regex.Replace(sql, "(?<!KEY\s+)\b(?:AUTOINCREMENT|COUNTER)\b(?:\s*\(\s*\d+\s*,\s*\d+\s*\))?", "INTEGER PRIMARY KEY AUTOINCREMENT", RegexOptions.IgnoreCase)
                Return Run(cmd, sql)
            End If

            ' UPDATE a [INNER] JOIN b ON cond SET a.x = ... [WHERE w]  ->
            '   UPDATE a SET x = ... FROM b WHERE (cond) [AND (w)]
            ' and a table name before a SET column (SET a.x = ...) is dropped.
            m = Regex.Match(mk, "^UPDATE\s+(?<a>\S+)\s+(?:(?:INNER\s+)?JOIN\s+(?<b>\S+)\s+ON\s+(?<on>.+?)\s+)?SET\s+(?<s>.+?)(?:\s+WHERE\s+(?<w>.+))?$", Opt)
            If m.Success Then
                Dim g As Group = m.Groups("s"), items As New List(Of String), start As Integer = g.Index, qualified As Boolean = False
                For i As Integer = g.Index To g.Index + g.Length
                    If i = g.Index + g.Length OrElse mk(i) = ","c Then
                        Dim item As String = sql.Substring(start, i - start), eq As Integer = mk.IndexOf("="c, start) - start
                        If eq > 0 AndAlso eq < item.Length Then
                            Dim lhs As String = item.Substring(0, eq).Trim()
                            Dim bare As String = Regex.Replace(lhs, "^(?:\[[^\]]*\]|[^.\[]+)\.", "")
                            If bare <> lhs Then qualified = True
                            item = bare & " " & item.Substring(eq)
                        End If
                        items.Add(item.Trim())
                        start = i + 1
                    End If
                Next
                If m.Groups("b").Success OrElse qualified Then
                    Dim w As String = Part(sql, m, "w"), s As String = "UPDATE " & Part(sql, m, "a") & " SET " & String.Join(", ", items)
                    If m.Groups("b").Success Then
                        s &= " FROM " & Part(sql, m, "b") & " WHERE (" & Part(sql, m, "on") & ")" & If(w <> "", " AND (" & w & ")", "")
                    ElseIf w <> "" Then
                        s &= " WHERE " & w
                    End If
                    sql = s
                End If
            End If
            Return Run(cmd, sql)
        End Function

        ' Runs fn with "jet_in." (the IN file attached) or "" (no IN file) as the target's prefix.
        Private Shared Function WithAttached(ByVal cmd As OleDbCommand, ByVal quoted As String, ByVal fn As Func(Of String, Integer)) As Integer
            If quoted = "" Then Return fn("")
            Dim file As String = quoted.Substring(1, quoted.Length - 2).Replace("''", "'")
            Dim p As String = ResolvePath(file)
            If Not IO.File.Exists(p) Then Throw New FileNotFoundException("Could not find file '" & file & "'.")
            Run(cmd, "ATTACH DATABASE '" & p.Replace("'", "''") & "' AS jet_in")
            Try
                Return fn("jet_in.")
            Finally
                Run(cmd, "DETACH DATABASE jet_in")
            End Try
        End Function

        Private Shared Sub DropKey(ByVal cols As List(Of String()), ByVal pk As List(Of String))
            pk.Clear()
            For Each c As String() In cols
                c(1) = Regex.Replace(c(1), "\s*PRIMARY\s+KEY(\s+AUTOINCREMENT)?", "", RegexOptions.IgnoreCase)
            Next
        End Sub

        ' SQLite cannot change a column or a key in place: the table is made again with the changed
        ' columns ({name, type and constraints}) and key, its rows copied in row order.
        Private Shared Function Rebuild(ByVal cmd As OleDbCommand, ByVal table As String, ByVal change As Action(Of List(Of String()), List(Of String))) As Integer
            Dim cols As New List(Of String()), pk As New List(Of String), real As String = Nothing, ddl As String = ""
            Using c As SqliteCommand = Prepare(cmd, "SELECT name, sql FROM sqlite_master WHERE type = 'table' AND name = @t COLLATE NOCASE")
                c.Parameters.Add(New SqliteParameter("@t", table))
                Using r As SqliteDataReader = c.ExecuteReader()
                    If r.Read() Then real = r.GetString(0) : ddl = r.GetString(1)
                End Using
            End Using
            If real Is Nothing Then Throw New InvalidOperationException("Cannot find table '" & table & "'.")
            Using c As SqliteCommand = Prepare(cmd, "SELECT name, type, ""notnull"", dflt_value, pk FROM pragma_table_info(@t) ORDER BY cid")
                c.Parameters.Add(New SqliteParameter("@t", real))
                Using r As SqliteDataReader = c.ExecuteReader()
                    Dim keys As New SortedList(Of Long, String)
                    While r.Read()
                        cols.Add({r.GetString(0), r.GetString(1) & If(r.GetInt64(2) <> 0, " NOT NULL", "") & If(r.IsDBNull(3), "", " DEFAULT " & r.GetString(3))})
                        If r.GetInt64(4) > 0 Then keys.Add(r.GetInt64(4), r.GetString(0))
                    End While
                    pk.AddRange(keys.Values)
                End Using
            End Using
            If pk.Count = 1 AndAlso Regex.IsMatch(ddl, "\bAUTOINCREMENT\b", RegexOptions.IgnoreCase) Then
                cols.First(Function(x) x(0) = pk(0))(1) = "INTEGER PRIMARY KEY AUTOINCREMENT"
                pk.Clear()
            End If
            Dim old As String = String.Join(", ", cols.Select(Function(x) Q(x(0))))
            change(cols, pk)
            Dim keep As String = String.Join(", ", cols.Select(Function(x) x(0)).Where(Function(x) old.Contains(Q(x))).Select(Function(x) Q(x)))
            Dim defs As String = String.Join(", ", cols.Select(Function(x) Q(x(0)) & " " & x(1))) &
                If(pk.Count > 0, ", PRIMARY KEY (" & String.Join(", ", pk.Select(Function(x) Q(x))) & ")", "")
            Dim tmp As String = Q(real & "__jet")
            Run(cmd, "BEGIN")
            Try
                Run(cmd, "CREATE TABLE " & tmp & " (" & defs & ")")
                Run(cmd, "INSERT INTO " & tmp & " (" & keep & ") SELECT " & keep & " FROM " & Q(real) & " ORDER BY rowid")
                Run(cmd, "DROP TABLE " & Q(real))
                Run(cmd, "ALTER TABLE " & tmp & " RENAME TO " & Q(real))
                Run(cmd, "COMMIT")
            Catch
                Run(cmd, "ROLLBACK")
                Throw
            End Try
            Return 0
        End Function

        ' ---- text and dBase sources ---------------------------------------------------------------

        ' SELECT * FROM [file] on a text or dBase folder: the file (in that folder) as a table.
        Private Shared Function FileTable(ByVal cn As OleDbConnection, ByVal sql As String) As DataTable
            Dim m As Match = Regex.Match(sql, "^\s*SELECT\s+\*\s+FROM\s+(?:\[(?<n>(?:[^\]]|\]\])*)\]|(?<n>[^\s;]+))\s*;?\s*$", Opt)
            ' Jet runs ordinary SQL against a text or dBase file, with column lists, WHERE, ORDER
            ' BY and joins, but this stub accepts only the bare SELECT * form and throws on
            ' anything else.
            If Not m.Success Then Throw New NotSupportedException("Only SELECT * FROM [file] is read from a text or dBase source.")
            Dim name As String = m.Groups("n").Value.Replace("]]", "]")
            Dim p As String = ResolvePath(Path.Combine(cn.Folder.Replace("\"c, "/"c), name.Replace("\"c, "/"c)))
            If Not File.Exists(p) Then Throw New FileNotFoundException("The Microsoft Jet database engine could not find the object '" & name & "'.")
            Return If(cn.IsDbf, ReadDbf(p), ReadText(p))
        End Function

        ' A comma-delimited file, names from the first line (HDR=Yes); a column whose
        ' values are all whole numbers is Integer, all numbers Double, all dates DateTime, else text.
        Private Shared Function ReadText(ByVal p As String) As DataTable
            ' Fields are split on commas only, and a schema.ini in the folder is not read, unlike
            ' Jet, which takes the delimiter, header setting and column types from that file when
            ' it is present.
            Dim rows As List(Of String()) = File.ReadAllLines(p).Where(Function(l) l.Trim() <> "").Select(AddressOf SplitCsv).ToList()
            Dim n As Integer = rows.Select(Function(r) r.Length).DefaultIfEmpty(0).Max()
            Dim head As String() = If(rows.Count > 0, rows(0), New String() {})
            ' The first line is always taken as the column names, whatever HDR says in the
            ' connection string, whereas Jet with HDR=No keeps that line as data and names the
            ' columns F1, F2 and so on.
            If rows.Count > 0 Then rows.RemoveAt(0)
            Dim t As New DataTable()
            For i As Integer = 0 To n - 1
                Dim col As Integer = i
                Dim vals = rows.Select(Function(r) If(col < r.Length, r(col).Trim(), "")).Where(Function(v) v <> "").ToList()
                Dim ty As Type = GetType(String), d As Double, dt As DateTime, k As Integer
                ' The type is chosen from the values of every row, whereas Jet's text driver
                ' guesses a column's type from only a limited number of leading rows, so a late
                ' non-numeric value can give a different type here than under Jet.
                If vals.Count > 0 AndAlso vals.All(Function(v) Integer.TryParse(v, NumberStyles.Integer, Inv, k)) Then
                    ty = GetType(Integer)
                ElseIf vals.Count > 0 AndAlso vals.All(Function(v) Double.TryParse(v, NumberStyles.Float, Inv, d)) Then
                    ty = GetType(Double)
                ElseIf vals.Count > 0 AndAlso vals.All(Function(v) DateTime.TryParse(v, Inv, DateTimeStyles.None, dt)) Then
                    ty = GetType(DateTime)
                End If
                t.Columns.Add(If(i < head.Length, head(i).Trim(), ""), ty)
            Next
            For Each r As String() In rows
                t.Rows.Add(Enumerable.Range(0, n).Select(Function(i) Conv(If(i < r.Length, r(i).Trim(), ""), t.Columns(i).DataType)).ToArray())
            Next
            t.AcceptChanges()
            Return t
        End Function

        Private Shared Function SplitCsv(ByVal line As String) As String()
            Dim f As New List(Of String), sb As New StringBuilder(), quoted As Boolean = False
            For i As Integer = 0 To line.Length - 1
                Dim ch As Char = line(i)
                If quoted Then
                    If ch <> """"c Then
                        sb.Append(ch)
                    ElseIf i + 1 < line.Length AndAlso line(i + 1) = """"c Then
                        sb.Append(ch) : i += 1
                    Else
                        quoted = False
                    End If
                ElseIf ch = """"c Then
                    quoted = True
                ElseIf ch = ","c Then
                    f.Add(sb.ToString()) : sb.Clear()
                Else
                    sb.Append(ch)
                End If
            Next
            f.Add(sb.ToString())
            Return f.ToArray()
        End Function

        ' A dBase III/IV .dbf file: C text, N/F Double, D DateTime, L Boolean, other types as text;
        ' rows marked deleted are left out.
        Private Shared Function ReadDbf(ByVal p As String) As DataTable
            Dim b As Byte() = File.ReadAllBytes(p), enc As Encoding = Encoding.GetEncoding("iso-8859-1")
            Dim nRec As Integer = BitConverter.ToInt32(b, 4), hLen As Integer = BitConverter.ToUInt16(b, 8), rLen As Integer = BitConverter.ToUInt16(b, 10)
            Dim t As New DataTable(), flds As New List(Of Integer()), off As Integer = 1, pos As Integer = 32
            While pos + 32 <= hLen AndAlso b(pos) <> &HD
                Dim ty As Char = ChrW(b(pos + 11))
                t.Columns.Add(enc.GetString(b, pos, 11).Split(ChrW(0))(0).Trim(),
                    If(ty = "N"c OrElse ty = "F"c, GetType(Double), If(ty = "D"c, GetType(DateTime), If(ty = "L"c, GetType(Boolean), GetType(String)))))
                flds.Add({AscW(ty), off, b(pos + 16)})
                off += b(pos + 16) : pos += 32
            End While
            For r As Integer = 0 To nRec - 1
                Dim s As Integer = hLen + r * rLen
                If s + rLen > b.Length Then Exit For
                If b(s) = AscW("*"c) Then Continue For
                Dim row As DataRow = t.NewRow()
                For i As Integer = 0 To flds.Count - 1
                    Dim raw As String = enc.GetString(b, s + flds(i)(1), flds(i)(2)), v As String = raw.Trim()
                    Select Case ChrW(flds(i)(0))
                        Case "N"c, "F"c : row(i) = If(v = "", DBNull.Value, CObj(Double.Parse(v, Inv)))
                        Case "D"c : row(i) = If(v = "", DBNull.Value, CObj(DateTime.ParseExact(v, "yyyyMMdd", Inv)))
                        Case "L"c : row(i) = If("TtYy".Contains(v) AndAlso v <> "", CObj(True), If("FfNn".Contains(v) AndAlso v <> "", CObj(False), DBNull.Value))
                        ' A dBase memo field (type M) falls here and yields the block number
                        ' stored in the record, not the memo text, which Jet's dBase driver reads
                        ' from the accompanying .dbt file.
                        Case Else : row(i) = raw.TrimEnd()
                    End Select
                Next
                t.Rows.Add(row)
            Next
            t.AcceptChanges()
            Return t
        End Function
    End Class

End Namespace
