' Stands in for the COM library ADODB (Microsoft ActiveX Data Objects 2.x) with the Jet 4.0 OLE DB
' provider and ODBC DSNs behind it. Only the members MideRia and EscrowCheck call.
' - "Provider=Microsoft.Jet.OLEDB.4.0;...;Data Source=<path>" (and DAO OpenDatabase(path)) opens the
'   SQLite file at <path> (backslashes become slashes; names match ignoring case, as with MONO_IOMAP).
' - "DSN=<name>;...", any other "key=value" string, or a bare name given to Open(name, user, pwd) is an
'   ODBC connection (System.Data.Odbc; the DSN comes from the odbc.ini that ODBCINI names).
' Declared column types in the SQLite file decide how values read and write (match is on the
' upper-cased declared type name, first rule that fits):
'   YESNO, BIT, BOOL*, LOGICAL  -> Boolean (stored -1 for True, 0 for False, like Jet)
'   DATETIME, DATE, TIME*       -> Date (stored as text 'yyyy-MM-dd HH:mm:ss')
'   TEXT, VARCHAR(n), CHAR, MEMO, CLOB -> String
'   INTEGER, LONG, INT, COUNTER, AUTOINCREMENT -> Integer (Int32 when it fits)
'   SMALLINT (dbInteger) -> Int16, CURRENCY -> Decimal, DOUBLE/REAL/FLOAT/SINGLE -> Double
'   NULL -> DBNull. Key columns: "ID INTEGER PRIMARY KEY" or a UNIQUE/PRIMARY KEY constraint; a key that
'   a QueryDef insert breaks drops that row (INSERT OR IGNORE), as Jet does without dbFailOnError.
' Jet SQL handled: PARAMETERS clauses with [name] values, "double-quoted" literals, True/False,
' DELETE T.* FROM T, DELETE * FROM T, INSERT INTO X SELECT Y.* FROM Y (columns matched by name).
Option Strict Off
Imports System.Collections.Generic
Imports System.Data
Imports System.Data.Common
Imports System.Globalization
Imports System.IO
Imports System.Linq
Imports System.Text
Imports System.Text.RegularExpressions

Namespace ADODB

    ''' <summary>
    ''' Mimics ADO connections and recordsets over SQLite or ODBC, but each recordset holds every
    ''' row of its statement in memory and never reads its cursor or lock type. Moving and updating
    ''' therefore behave the same whatever cursor or lock was asked for.
    ''' </summary>
    Public Enum CursorTypeEnum
        adOpenUnspecified = -1
        adOpenForwardOnly = 0
        adOpenKeyset = 1
        adOpenDynamic = 2
        adOpenStatic = 3
    End Enum

    Public Enum LockTypeEnum
        adLockUnspecified = -1
        adLockReadOnly = 1
        adLockPessimistic = 2
        adLockOptimistic = 3
    End Enum

    Public Enum ConnectModeEnum
        adModeUnknown = 0
        adModeRead = 1
        adModeWrite = 2
        adModeReadWrite = 3
    End Enum

    ' One result column: its name, declared type, base table (index into Result.Tables) and base column.
    Friend Class Col
        Public Name, Decl, BaseName, Table As String
        Public Ord As Integer, Rid As Integer = -1
    End Class

    ' All rows of one SELECT, read at once. Row arrays hold first the rowid of each table of the
    ' FROM clause (hidden), then the visible columns.
    Friend Class Result
        Public Tables As New List(Of String)
        Public Cols As New List(Of Col)
        Public Rows As New List(Of Object())
    End Class

    ' The connection to SQLite or ODBC and the translation of Jet SQL.
    Friend Class Engine
        Private Const NC As StringComparison = StringComparison.OrdinalIgnoreCase
        Friend Cn As DbConnection
        Friend IsSqlite As Boolean

        Friend Shared Function FromConnectionString(cs As String, user As String, pwd As String) As Engine
            Dim ds = Regex.Match(cs, "(?:^|;)\s*Data Source\s*=\s*([^;]*)", RegexOptions.IgnoreCase)
            If ds.Success AndAlso Not Regex.IsMatch(cs, "(?:^|;)\s*(DSN|Driver)\s*=", RegexOptions.IgnoreCase) Then Return OpenFile(ds.Groups(1).Value)
            If cs.Trim() = "" Then Throw New InvalidOperationException("Data source name not found and no default driver specified")
            If Not cs.Contains("=") Then cs = "DSN=" & cs
            If user <> "" Then cs &= ";UID=" & user
            If pwd <> "" Then cs &= ";PWD=" & pwd
            Dim e As New Engine With {.Cn = New System.Data.Odbc.OdbcConnection(cs)}
            e.Cn.Open()
            Return e
        End Function

        Friend Shared Function OpenFile(path As String) As Engine
            Dim p = MapPath(path)
            If Not File.Exists(p) Then Throw New FileNotFoundException("Could not find file '" & path & "'.", path)
            Dim e As New Engine With {.Cn = New Mono.Data.Sqlite.SqliteConnection("Data Source=" & p), .IsSqlite = True}
            e.Cn.Open()
            e.Exec("PRAGMA busy_timeout = 10000", Nothing)
            Return e
        End Function

        ' Windows path to this file system: "\" becomes "/", and each part takes the case it has on disk.
        Friend Shared Function MapPath(path As String) As String
            Dim cur = If(path.Trim().StartsWith("/") OrElse path.Trim().StartsWith("\"), "/", "")
            For Each part In path.Trim().Split("/"c, "\"c)
                If part = "" OrElse part = "." Then Continue For
                Dim dir = If(cur = "", ".", cur), hit As String = Nothing
                If part <> ".." AndAlso Directory.Exists(dir) Then
                    Dim names = Directory.GetFileSystemEntries(dir).Select(Function(n) System.IO.Path.GetFileName(n)).ToList()
                    hit = If(names.FirstOrDefault(Function(n) n = part), names.FirstOrDefault(Function(n) String.Equals(n, part, NC)))
                End If
                cur = System.IO.Path.Combine(cur, If(hit, part))
            Next
            Return cur
        End Function

        Friend Sub Close()
            If Cn IsNot Nothing Then Cn.Dispose()
            Cn = Nothing
        End Sub

        Private Function Cmd(sql As String, vals As List(Of Object)) As DbCommand
            If Cn Is Nothing Then Throw New InvalidOperationException("Operation is not allowed when the object is closed.")
            Dim c = Cn.CreateCommand()
            c.CommandText = sql
            If vals IsNot Nothing Then
                For Each v In vals
                    Dim p = c.CreateParameter()
                    p.Value = v
                    c.Parameters.Add(p)
                Next
            End If
            Return c
        End Function

        Friend Function Exec(sql As String, vals As List(Of Object)) As Integer
            Using c = Cmd(sql, vals)
                Return c.ExecuteNonQuery()
            End Using
        End Function

        Friend Function Scalar(sql As String, vals As List(Of Object)) As Object
            Using c = Cmd(sql, vals)
                Return c.ExecuteScalar()
            End Using
        End Function

        ' Columns of a table: name, declared type; none when the table is missing.
        Friend Function TableColumns(table As String) As List(Of String())
            Dim l As New List(Of String())
            Using c = Cmd("PRAGMA table_info([" & table & "])", Nothing), r = c.ExecuteReader()
                While r.Read()
                    l.Add({CStr(r("name")), Convert.ToString(r("type"))})
                End While
            End Using
            Return l
        End Function

        Friend Function TableName(name As String) As String
            Dim n = Scalar("SELECT name FROM sqlite_master WHERE type IN ('table','view') AND name = ? COLLATE NOCASE", New List(Of Object) From {name})
            If n Is Nothing OrElse IsDBNull(n) Then Throw New KeyNotFoundException("Item not found in this collection.")
            Return CStr(n)
        End Function

        ' Runs a SELECT and reads every row. On SQLite the rowid of each FROM/JOIN table is read too, so
        ' that rows can be written back; a statement where that does not fit runs as it is.
        Friend Function Query(sql As String, vals As List(Of Object)) As Result
            Dim tables As New List(Of String)
            Dim q = sql
            Dim head = Regex.Match(sql, "^\s*SELECT\s", RegexOptions.IgnoreCase)
            If IsSqlite AndAlso head.Success Then
                For Each m As Match In Regex.Matches(sql, "\b(?:FROM|JOIN)\s+\[?(\w+)\]?", RegexOptions.IgnoreCase)
                    If Not tables.Exists(Function(t) String.Equals(t, m.Groups(1).Value, NC)) Then tables.Add(m.Groups(1).Value)
                Next
                q = "SELECT " & String.Concat(tables.Select(Function(t, i) "[" & t & "].rowid AS __rid" & i & ", ")) & sql.Substring(head.Length)
            End If
            Try
                Return Fetch(q, vals, tables)
            Catch When tables.Count > 0
                Return Fetch(sql, vals, New List(Of String))
            End Try
        End Function

        Private Function Fetch(sql As String, vals As List(Of Object), tables As List(Of String)) As Result
            Dim res As New Result With {.Tables = tables}
            Using c = Cmd(sql, vals), r = c.ExecuteReader()
                Dim st As DataTable = Nothing
                Try
                    st = r.GetSchemaTable()
                Catch
                End Try
                For i = tables.Count To r.FieldCount - 1
                    Dim col As New Col With {.Name = r.GetName(i), .Ord = i, .Decl = "", .Table = ""}
                    Try
                        col.Decl = If(r.GetDataTypeName(i), "").ToUpperInvariant()
                    Catch
                    End Try
                    If st IsNot Nothing AndAlso st.Columns.Contains("BaseTableName") Then
                        col.Table = Convert.ToString(st.Rows(i)("BaseTableName"))
                        col.BaseName = Convert.ToString(st.Rows(i)("BaseColumnName"))
                    End If
                    col.Rid = tables.FindIndex(Function(t) String.Equals(t, col.Table, NC))
                    res.Cols.Add(col)
                Next
                ' Jet names a column that appears twice as "Table.Column".
                Dim dup = res.Cols.Where(Function(a) res.Cols.Where(Function(b) String.Equals(a.Name, b.Name, NC)).Count() > 1 AndAlso a.Table <> "").ToList()
                For Each col In dup
                    col.Name = col.Table & "." & col.Name
                Next
                While r.Read()
                    Dim row(r.FieldCount - 1) As Object
                    For i = 0 To r.FieldCount - 1
                        row(i) = ReadVal(r, i, If(i < tables.Count, "INTEGER", res.Cols(i - tables.Count).Decl))
                    Next
                    res.Rows.Add(row)
                End While
            End Using
            Return res
        End Function

        Private Shared Function Has(decl As String, ParamArray keys As String()) As Boolean
            Return keys.Any(Function(k) decl.Contains(k))
        End Function

        Friend Shared Function IsBool(decl As String) As Boolean
            Return Has(decl, "YESNO", "BIT", "BOOL", "LOGICAL")
        End Function

        Friend Shared Function IsDate(decl As String) As Boolean
            Return Has(decl, "DATE", "TIME")
        End Function

        Friend Shared Function IsText(decl As String) As Boolean
            Return Has(decl, "CHAR", "TEXT", "MEMO", "CLOB")
        End Function

        Friend Shared Function ReadVal(r As DbDataReader, i As Integer, decl As String) As Object
            Dim v As Object
            Try
                v = r.GetValue(i)
            Catch
                Return DBNull.Value ' a value the declared type cannot hold, e.g. '' in a date column
            End Try
            If v Is Nothing OrElse IsDBNull(v) Then Return DBNull.Value
            If IsBool(decl) AndAlso Not TypeOf v Is Boolean Then Return CBool(v)
            If IsDate(decl) AndAlso TypeOf v Is String Then Return Date.Parse(CStr(v), CultureInfo.InvariantCulture)
            If IsText(decl) AndAlso Not TypeOf v Is String Then Return Convert.ToString(v, CultureInfo.InvariantCulture)
            If TypeOf v Is Long AndAlso CLng(v) >= Integer.MinValue AndAlso CLng(v) <= Integer.MaxValue AndAlso Not decl.Contains("BIG") Then Return CInt(v)
            Return v
        End Function

        ' A .NET value as SQLite stores it in a column of the declared type.
        Friend Shared Function ToDb(v As Object, decl As String) As Object
            If v Is Nothing OrElse IsDBNull(v) Then Return DBNull.Value
            If IsBool(decl) OrElse TypeOf v Is Boolean Then Return If(CBool(v), -1, 0)
            If IsDate(decl) OrElse TypeOf v Is Date Then Return CDate(v).ToString("yyyy-MM-dd HH:mm:ss", CultureInfo.InvariantCulture)
            Return v
        End Function

        ' Jet SQL to SQLite SQL. Parameter values (by PARAMETERS name) are added to vals in order of use.
        Friend Function Translate(sql As String, params As Dictionary(Of String, Object), vals As List(Of Object), ignoreKeys As Boolean) As String
            Dim names As New List(Of String)
            Dim pm = Regex.Match(sql, "^\s*PARAMETERS\s+([^;]*);", RegexOptions.IgnoreCase)
            If pm.Success Then
                For Each d In pm.Groups(1).Value.Split(","c)
                    names.Add(Regex.Match(d.Trim(), "^\[?([^\]\s]+)").Groups(1).Value)
                Next
                sql = sql.Substring(pm.Length)
            End If
            Dim sb As New StringBuilder, i = 0
            While i < sql.Length
                Dim ch = sql(i)
                If ch = "'"c OrElse ch = """"c Then
                    Dim s As New StringBuilder
                    i += 1
                    While i < sql.Length
                        If sql(i) = ch Then
                            If i + 1 < sql.Length AndAlso sql(i + 1) = ch Then
                                i += 1
                            Else
                                Exit While
                            End If
                        End If
                        s.Append(sql(i))
                        i += 1
                    End While
                    i += 1
                    sb.Append("'").Append(s.ToString().Replace("'", "''")).Append("'")
                ElseIf ch = "["c Then
                    Dim j = sql.IndexOf("]"c, i)
                    If j < 0 Then j = sql.Length - 1
                    Dim name = sql.Substring(i + 1, j - i - 1)
                    If names.Exists(Function(n) String.Equals(n, name, NC)) Then
                        Dim v As Object = Nothing
                        If params Is Nothing OrElse Not params.TryGetValue(name, v) Then Throw New ArgumentException("Too few parameters. Expected " & names.Count & ".")
                        sb.Append("?")
                        vals.Add(ToDb(v, ""))
                    Else
                        sb.Append(sql, i, j - i + 1)
                    End If
                    i = j + 1
                ElseIf Char.IsLetter(ch) OrElse ch = "_"c Then
                    Dim j = i
                    While j < sql.Length AndAlso (Char.IsLetterOrDigit(sql(j)) OrElse sql(j) = "_"c)
                        j += 1
                    End While
                    Dim w = sql.Substring(i, j - i)
                    Dim qualified = i > 0 AndAlso sql(i - 1) = "."c
                    sb.Append(If(Not qualified AndAlso String.Equals(w, "True", NC), "-1", If(Not qualified AndAlso String.Equals(w, "False", NC), "0", w)))
                    i = j
                Else
                    sb.Append(ch)
                    i += 1
                End If
            End While
            Dim q = Regex.Replace(sb.ToString(), "^\s*DELETE\s+(?:[\w\[\]]+\.)?\*\s+FROM\b", "DELETE FROM", RegexOptions.IgnoreCase)
            Dim ins = Regex.Match(q, "^\s*INSERT\s+INTO\s+\[?(\w+)\]?\s+SELECT\s+\[?(\w+)\]?\.\*\s+FROM\b", RegexOptions.IgnoreCase)
            If ins.Success AndAlso IsSqlite Then
                Dim dst = TableColumns(ins.Groups(1).Value).Select(Function(c) c(0)).ToList()
                Dim common = TableColumns(ins.Groups(2).Value).Select(Function(c) c(0)).Where(Function(c) dst.Exists(Function(d) String.Equals(d, c, NC))).ToList()
                q = "INSERT INTO [" & ins.Groups(1).Value & "] (" & String.Join(", ", common.Select(Function(c) "[" & c & "]")) & ") SELECT " &
                    String.Join(", ", common.Select(Function(c) "[" & ins.Groups(2).Value & "].[" & c & "]")) & " FROM" & q.Substring(ins.Length)
            End If
            If ignoreKeys AndAlso IsSqlite Then q = Regex.Replace(q, "^\s*(INSERT|UPDATE)\b", "$1 OR IGNORE", RegexOptions.IgnoreCase)
            Return q
        End Function

        ' Runs a statement: a SELECT gives its rows, anything else Nothing.
        Friend Function Run(sql As String, params As Dictionary(Of String, Object), ignoreKeys As Boolean) As Result
            Dim vals As New List(Of Object)
            Dim q = Translate(sql, params, vals, ignoreKeys)
            If Regex.IsMatch(q, "^\s*\(?\s*SELECT\b", RegexOptions.IgnoreCase) Then Return Query(q, vals)
            Exec(q, vals)
            Return Nothing
        End Function
    End Class

    Public Class Connection
        Friend Eng As Engine
        Public Property ConnectionString As String = ""
        ''' <summary>
        ''' Mode is kept but never read, so a connection opened with adModeRead still takes writes
        ''' here, where ADO would give read-only access.
        ''' </summary>
        Public Property Mode As ConnectModeEnum = ConnectModeEnum.adModeUnknown

        Public Sub Open(Optional ConnectionString As String = "", Optional UserID As String = "", Optional Password As String = "", Optional Options As Integer = -1)
            If Eng IsNot Nothing Then Throw New InvalidOperationException("Operation is not allowed when the object is open.")
            If ConnectionString <> "" Then Me.ConnectionString = ConnectionString
            Eng = Engine.FromConnectionString(Me.ConnectionString, If(UserID, ""), If(Password, ""))
        End Sub

        ''' <summary>
        ''' RecordsAffected and Options are ignored, so RecordsAffected keeps whatever the caller
        ''' passed, unlike ADO, which sets it to the number of affected rows. A statement that
        ''' returns no rows gives an open recordset with no rows here, where ADO returns a closed
        ''' one.
        ''' </summary>
        Public Function Execute(CommandText As String, Optional ByRef RecordsAffected As Object = Nothing, Optional Options As Integer = -1) As Recordset
            Dim rs As New Recordset
            If Eng Is Nothing Then Throw New InvalidOperationException("Operation is not allowed when the object is closed.")
            rs.Load(Eng, Eng.Run(CommandText, Nothing, False))
            Return rs
        End Function

        Public Sub Close()
            If Eng IsNot Nothing Then Eng.Close()
            Eng = Nothing
        End Sub
    End Class

    Public Class Recordset
        Friend Eng As Engine
        Friend Res As Result
        Friend Pos As Integer
        Friend EditMode As Integer ' 0 none, 1 edit, 2 add
        Friend Buf As Object()
        Friend Dirty As Boolean()
        Friend SkipNext As Boolean
        Friend UpdateOnMove As Boolean = True ' ADO saves a pending edit on a move; DAO drops it
        Public Property CursorType As CursorTypeEnum = CursorTypeEnum.adOpenForwardOnly
        Public Property LockType As LockTypeEnum = LockTypeEnum.adLockReadOnly

        ''' <summary>
        ''' Options is ignored. An ActiveConnection given as a connection string raises an error
        ''' here, whereas ADO opens a connection from the string.
        ''' </summary>
        Public Sub Open(Source As Object, ActiveConnection As Object, Optional CursorType As CursorTypeEnum = CursorTypeEnum.adOpenUnspecified, Optional LockType As LockTypeEnum = LockTypeEnum.adLockUnspecified, Optional Options As Integer = -1)
            If Res IsNot Nothing Then Throw New InvalidOperationException("Operation is not allowed when the object is open.")
            If CursorType <> CursorTypeEnum.adOpenUnspecified Then Me.CursorType = CursorType
            If LockType <> LockTypeEnum.adLockUnspecified Then Me.LockType = LockType
            Dim cn = TryCast(ActiveConnection, Connection)
            If cn Is Nothing OrElse cn.Eng Is Nothing Then Throw New InvalidOperationException("The connection cannot be used to perform this operation. It is either closed or invalid in this context.")
            Load(cn.Eng, cn.Eng.Run(CStr(Source), Nothing, False))
        End Sub

        Friend Sub Load(e As Engine, r As Result)
            Eng = e
            Res = If(r, New Result)
            Pos = 0
            EditMode = 0
            SkipNext = False
        End Sub

        Private Function R() As Result
            If Res Is Nothing Then Throw New InvalidOperationException("Operation is not allowed when the object is closed.")
            Return Res
        End Function

        Public ReadOnly Property Fields As Fields
            Get
                R()
                Return New Fields(Me)
            End Get
        End Property

        Public ReadOnly Property EOF As Boolean
            Get
                Return Pos >= R().Rows.Count
            End Get
        End Property

        Public ReadOnly Property BOF As Boolean
            Get
                Return Pos < 0 OrElse R().Rows.Count = 0
            End Get
        End Property

        ''' <summary>
        ''' Always the full number of rows read, while ADO gives -1 for a forward-only cursor, which
        ''' is the default CursorType here.
        ''' </summary>
        Public ReadOnly Property RecordCount As Integer
            Get
                Return R().Rows.Count
            End Get
        End Property

        Private Sub LeaveRow()
            If EditMode <> 0 Then
                If UpdateOnMove Then Update() Else EditMode = 0
            End If
        End Sub

        Public Sub MoveNext()
            LeaveRow()
            If SkipNext Then
                SkipNext = False
                Return
            End If
            If EOF Then Throw New InvalidOperationException("Either BOF or EOF is True, or the current record has been deleted.")
            Pos += 1
        End Sub

        Public Sub MoveFirst()
            LeaveRow()
            SkipNext = False
            Pos = 0
        End Sub

        Public Sub MoveLast(Optional Options As Integer = 0)
            LeaveRow()
            SkipNext = False
            Pos = Math.Max(0, R().Rows.Count - 1)
        End Sub

        Friend Function GetVal(c As Col) As Object
            If EditMode <> 0 Then Return Buf(c.Ord)
            If EOF OrElse SkipNext Then Throw New InvalidOperationException("Either BOF or EOF is True, or the current record has been deleted.")
            Return Res.Rows(Pos)(c.Ord)
        End Function

        ''' <summary>
        ''' A read-only lock, which is the default, does not stop the change here as it would in
        ''' ADO. The forward-only, read-only recordset that Connection.Execute returns also takes
        ''' writes.
        ''' </summary>
        Friend Sub SetVal(c As Col, v As Object)
            If EditMode = 0 Then Edit()
            Buf(c.Ord) = If(v, DBNull.Value)
            Dirty(c.Ord) = True
        End Sub

        ' DAO needs Edit before a change; ADO starts it on the first change.
        Public Sub Edit()
            If EOF OrElse SkipNext Then Throw New InvalidOperationException("No current record.")
            LeaveRow()
            Buf = CType(Res.Rows(Pos).Clone(), Object())
            Dirty = New Boolean(Buf.Length - 1) {}
            EditMode = 1
        End Sub

        Public Sub AddNew()
            LeaveRow()
            Dim n = R().Tables.Count + Res.Cols.Count
            Buf = Enumerable.Repeat(Of Object)(DBNull.Value, n).ToArray()
            Dirty = New Boolean(n - 1) {}
            EditMode = 2
            SkipNext = False
        End Sub

        ' Writes the changed columns to their base tables: an INSERT per table on AddNew, an UPDATE
        ' by rowid otherwise; then reads the row back as the tables hold it.
        Public Sub Update()
            If EditMode = 0 Then Return
            Dim changed = Res.Cols.Where(Function(c) Dirty(c.Ord)).ToList()
            If changed.Any(Function(c) c.Rid < 0 OrElse String.IsNullOrEmpty(c.BaseName)) Then Throw New InvalidOperationException("Field cannot be updated.")
            For Each t In changed.Select(Function(c) c.Rid).Distinct()
                Dim tn = "[" & Res.Tables(t) & "]"
                Dim cols = changed.Where(Function(c) c.Rid = t).ToList()
                Dim vals = cols.Select(Function(c) Engine.ToDb(Buf(c.Ord), c.Decl)).ToList()
                If EditMode = 2 Then
                    Eng.Exec("INSERT INTO " & tn & " (" & String.Join(", ", cols.Select(Function(c) "[" & c.BaseName & "]")) & ") VALUES (" & String.Join(", ", cols.Select(Function(c) "?")) & ")", vals)
                    Buf(t) = Eng.Scalar("SELECT last_insert_rowid()", Nothing)
                Else
                    If IsDBNull(Buf(t)) Then Throw New InvalidOperationException("Cannot update: the row of " & tn & " is not known.")
                    vals.Add(Buf(t))
                    Eng.Exec("UPDATE " & tn & " SET " & String.Join(", ", cols.Select(Function(c) "[" & c.BaseName & "] = ?")) & " WHERE rowid = ?", vals)
                End If
            Next
            For t = 0 To Res.Tables.Count - 1
                Dim tt = t, cols = Res.Cols.Where(Function(c) c.Rid = tt AndAlso Not String.IsNullOrEmpty(c.BaseName)).ToList()
                If cols.Count = 0 OrElse IsDBNull(Buf(t)) Then Continue For
                Dim back = Eng.Query("SELECT " & String.Join(", ", cols.Select(Function(c) "[" & c.BaseName & "]")) & " FROM [" & Res.Tables(t) & "] WHERE rowid = " & CLng(Buf(t)), Nothing)
                If back.Rows.Count = 1 Then
                    For k = 0 To cols.Count - 1
                        Buf(cols(k).Ord) = back.Rows(0)(back.Cols(k).Ord)
                    Next
                End If
            Next
            If EditMode = 2 Then
                Res.Rows.Add(Buf)
                Pos = Res.Rows.Count - 1
            Else
                Res.Rows(Pos) = Buf
            End If
            EditMode = 0
        End Sub

        ' Deletes the current row from the table of its first column; MoveNext then goes to the row after it.
        Public Sub Delete()
            If EditMode = 2 Then
                EditMode = 0
                Return
            End If
            If EOF OrElse SkipNext Then Throw New InvalidOperationException("Either BOF or EOF is True, or the current record has been deleted.")
            EditMode = 0
            Dim c = Res.Cols.FirstOrDefault(Function(x) x.Rid >= 0)
            If c Is Nothing OrElse IsDBNull(Res.Rows(Pos)(c.Rid)) Then Throw New InvalidOperationException("Cannot delete from this recordset.")
            Eng.Exec("DELETE FROM [" & Res.Tables(c.Rid) & "] WHERE rowid = ?", New List(Of Object) From {Res.Rows(Pos)(c.Rid)})
            Res.Rows.RemoveAt(Pos)
            SkipNext = True
        End Sub

        ''' <summary>
        ''' A pending Edit or AddNew is dropped here without an error, while ADO raises one until
        ''' Update or CancelUpdate is called.
        ''' </summary>
        Public Sub Close()
            Res = Nothing
            EditMode = 0
        End Sub
    End Class

    Public Class Fields
        Private ReadOnly Rs As Recordset
        Friend Sub New(rs As Recordset)
            Me.Rs = rs
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                Return Rs.Res.Cols.Count
            End Get
        End Property

        ' By position or by name, ignoring case; "Table.Column" also finds a column of that table.
        Default Public ReadOnly Property Item(Index As Object) As Field
            Get
                Dim cols = Rs.Res.Cols
                If TypeOf Index Is String Then
                    Dim n = CStr(Index)
                    Dim c = If(cols.FirstOrDefault(Function(x) String.Equals(x.Name, n, StringComparison.OrdinalIgnoreCase)),
                               cols.FirstOrDefault(Function(x) String.Equals(x.Table & "." & x.BaseName, n, StringComparison.OrdinalIgnoreCase)))
                    If c Is Nothing Then Throw New IndexOutOfRangeException("Item cannot be found in the collection corresponding to the requested name or ordinal.")
                    Return New Field(Rs, c)
                End If
                Dim i = CInt(Index)
                If i < 0 OrElse i >= cols.Count Then Throw New IndexOutOfRangeException("Item cannot be found in the collection corresponding to the requested name or ordinal.")
                Return New Field(Rs, cols(i))
            End Get
        End Property
    End Class

    Public Class Field
        Private ReadOnly Rs As Recordset
        Private ReadOnly C As Col
        Friend Sub New(rs As Recordset, c As Col)
            Me.Rs = rs
            Me.C = c
        End Sub

        Public ReadOnly Property Name As String
            Get
                Return C.Name
            End Get
        End Property

        Public Property Value As Object
            Get
                Return Rs.GetVal(C)
            End Get
            Set(v As Object)
                Rs.SetVal(C, v)
            End Set
        End Property
    End Class

End Namespace
