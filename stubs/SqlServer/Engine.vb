' Stands in for SQL Server's query execution: runs the translated statements of one session on
' PostgreSQL (one PostgreSQL database per SQL Server database) and writes the TDS answer.
Namespace SqlServerStandIn

    Public Class Engine
        Public DbName As String
        Private pg As NpgsqlConnection
        Private fmtOnly, browse As Boolean
        Private inProc As Boolean
        Private outs As New Dictionary(Of String, Integer)
        Private ReadOnly assigned As New Dictionary(Of String, Object())(StringComparer.OrdinalIgnoreCase)
        Private ReadOnly cols As New Dictionary(Of String, Object())
        Private Shared ReadOnly Prepared As New HashSet(Of String)

        ' Functions, operators and casts that give PostgreSQL the T-SQL behaviour the code relies on.
        Private Const Setup As String = "
CREATE EXTENSION IF NOT EXISTS citext;
UPDATE pg_cast SET castcontext = 'i' WHERE castsource = 'int4'::regtype AND casttarget = 'bool'::regtype;
DO $$ BEGIN
  IF NOT EXISTS (SELECT 1 FROM pg_operator WHERE oprname = '+' AND oprleft = 'text'::regtype AND oprright = 'text'::regtype) THEN
    CREATE OPERATOR + (LEFTARG = text, RIGHTARG = text, FUNCTION = textcat);
  END IF;
  IF NOT EXISTS (SELECT 1 FROM pg_cast WHERE castsource = 'text'::regtype AND casttarget = 'timestamp'::regtype) THEN
    CREATE CAST (text AS timestamp) WITH INOUT AS IMPLICIT;
  END IF;
END $$;
CREATE OR REPLACE FUNCTION dateadd(u text, n double precision, d timestamp) RETURNS timestamp LANGUAGE sql IMMUTABLE AS
 $$ SELECT d + trunc(n) * CASE u WHEN 'quarter' THEN interval '3 month' WHEN 'weekday' THEN interval '1 day' ELSE ('1 ' || u)::interval END $$;
CREATE OR REPLACE FUNCTION datediff(u text, a timestamp, b timestamp) RETURNS int LANGUAGE sql IMMUTABLE AS $$ SELECT (CASE u
 WHEN 'year' THEN date_part('year', b) - date_part('year', a)
 WHEN 'quarter' THEN (date_part('year', b) - date_part('year', a)) * 4 + date_part('quarter', b) - date_part('quarter', a)
 WHEN 'month' THEN (date_part('year', b) - date_part('year', a)) * 12 + date_part('month', b) - date_part('month', a)
 WHEN 'week' THEN (date_trunc('week', b + interval '1 day')::date - date_trunc('week', a + interval '1 day')::date) / 7
 WHEN 'millisecond' THEN date_part('epoch', date_trunc('milliseconds', b) - date_trunc('milliseconds', a)) * 1000
 WHEN 'hour' THEN date_part('epoch', date_trunc('hour', b) - date_trunc('hour', a)) / 3600
 WHEN 'minute' THEN date_part('epoch', date_trunc('minute', b) - date_trunc('minute', a)) / 60
 WHEN 'second' THEN date_part('epoch', date_trunc('second', b) - date_trunc('second', a))
 ELSE b::date - a::date END)::int $$;
CREATE OR REPLACE FUNCTION datepart(u text, d timestamp) RETURNS int LANGUAGE sql IMMUTABLE AS
 $$ SELECT (CASE u WHEN 'weekday' THEN date_part('dow', d) + 1 ELSE date_part(u, d) END)::int $$;
CREATE OR REPLACE FUNCTION ident_current(t text) RETURNS numeric LANGUAGE plpgsql AS $$
DECLARE s text; v bigint; BEGIN
 SELECT pg_get_serial_sequence(c.oid::regclass::text, a.attname) INTO s FROM pg_class c JOIN pg_attribute a ON a.attrelid = c.oid
  WHERE c.relname = lower(regexp_replace(t, '^.*\.', '')) AND a.attidentity <> '' LIMIT 1;
 IF s IS NULL THEN RETURN NULL; END IF;
 v := pg_sequence_last_value(s::regclass);
 RETURN coalesce(v, 1);
END $$;
CREATE OR REPLACE FUNCTION object_id(n text, t text DEFAULT NULL) RETURNS int LANGUAGE sql AS
 $$ SELECT to_regclass(lower(regexp_replace(replace(replace(n, '[', ''), ']', ''), '^.*\.', '')))::oid::int $$;
CREATE OR REPLACE FUNCTION mssql_standin_2() RETURNS int LANGUAGE sql AS 'SELECT 1';
"

        Public Sub New(db As String)
            Open(db)
        End Sub

        Private Shared Function PgName(db As String) As String
            Return If(db.ToLowerInvariant() = "master", "postgres", db.ToLowerInvariant())
        End Function

        Private Shared Function Connect(db As String) As NpgsqlConnection
            Dim c As New NpgsqlConnection(PgBase & ";Pooling=false;Database=" & PgName(db))
            c.Open()
            Dim tz = Environment.GetEnvironmentVariable("TZ")
            If String.IsNullOrEmpty(tz) AndAlso File.Exists("/etc/timezone") Then tz = File.ReadAllText("/etc/timezone").Trim()
            Using cmd As New NpgsqlCommand("SET DateStyle = 'ISO, DMY'" & If(String.IsNullOrEmpty(tz), "", $"; SET TimeZone = '{tz}'"), c)
                cmd.ExecuteNonQuery()
            End Using
            SyncLock Prepared
                If Not Prepared.Contains(PgName(db)) Then
                    Using cmd As New NpgsqlCommand("SELECT to_regproc('mssql_standin_2') IS NULL", c)
                        If CBool(cmd.ExecuteScalar()) Then
                            Using s As New NpgsqlCommand(Setup, c) : s.ExecuteNonQuery() : End Using
                            c.ReloadTypes()
                        End If
                    End Using
                    Prepared.Add(PgName(db))
                End If
            End SyncLock
            Return c
        End Function

        Private Sub Open(db As String)
            Dim c = Connect(db)
            If pg IsNot Nothing Then pg.Close()
            pg = c
            cols.Clear()
            Using cmd As New NpgsqlCommand("SELECT shobj_description(oid, 'pg_database') FROM pg_database WHERE datname = current_database()", pg)
                Dim n = cmd.ExecuteScalar()
                DbName = If(TypeOf n Is String, CStr(n), db)
            End Using
        End Sub

        Public Sub Close()
            pg.Close()
        End Sub

        Public Function TransactionRequest(type As Integer) As Byte()
            Dim w As New Tokens
            ' Any request type other than 5 (begin) or 7 (commit) runs ROLLBACK here. That
            ' includes a savepoint request (9), which SQL Server handles without ending the
            ' transaction. The isolation level and transaction name in the request are ignored.
            Dim sqlText = If(type = 5, "BEGIN", If(type = 7, "COMMIT", "ROLLBACK"))
            Using cmd As New NpgsqlCommand(sqlText, pg) : cmd.ExecuteNonQuery() : End Using
            ' Each begin, commit or rollback reports transaction descriptor 1, so successive
            ' transactions share one id. SQL Server hands out a distinct descriptor for each
            ' transaction.
            w.EnvChangeTransaction(CByte(If(type = 5, 8, If(type = 7, 9, 10))), 1)
            w.Done(0, 0, 0)
            Return w.ToArray()
        End Function

        ''' <summary>Runs a batch (or the statement of sp_executesql with its parameters; output parameters by name and ordinal).</summary>
        Public Function Batch(text As String, Optional pars As Dictionary(Of String, Object) = Nothing, Optional outPars As Dictionary(Of String, Integer) = Nothing) As Byte()
            Dim w As New Tokens
            inProc = pars IsNot Nothing
            outs = If(outPars, New Dictionary(Of String, Integer)) : assigned.Clear()
            Try
                Run(Tokenize(text, pars), w)
                If inProc Then w.ReturnStatus(0)
                For Each a In assigned
                    w.ReturnValue(outs(a.Key), a.Key) : TypeInfo(w, CStr(a.Value(1)), 0) : WriteValue(w, CStr(a.Value(1)), 0, a.Value(0))
                Next
                If inProc Then w.Done(0, 0, 0, &HFE) Else w.Done(0, 0, 0)
            Catch ex As Exception
                Dim pe = TryCast(ex, PostgresException)
                Dim codes As New Dictionary(Of String, Integer) From {{"42P01", 208}, {"42703", 207}, {"23505", 2627}, {"42P04", 1801}, {"23502", 515},
                    {"22007", 241}, {"22008", 242}, {"22P02", 245}, {"42601", 102}, {"3D000", 911}, {"42P07", 2714}, {"42701", 2705}}
                If Environment.GetEnvironmentVariable("SQLSTUB_DEBUG") IsNot Nothing Then Console.WriteLine("ERROR " & ex.Message & vbLf & "  T-SQL: " & text & vbLf & "  PG: " & lastPg)
                ' Any failure ends the rest of the batch and is reported at severity 16, with
                ' error 50000 for states outside the table. SQL Server reports its own number and
                ' severity, and after statement-level errors such as a duplicate key it goes on
                ' with the next statement.
                Dim num = If(pe IsNot Nothing AndAlso codes.ContainsKey(pe.SqlState), codes(pe.SqlState), 50000)
                w.ErrorToken(num, 16, If(pe IsNot Nothing, pe.MessageText, ex.Message))
                If inProc Then w.ReturnStatus(0)
                w.Done(2, 0, 0, CByte(If(inProc, &HFE, &HFD)))
            End Try
            Return w.ToArray()
        End Function

        ' Statement boundaries: ';', or a new statement keyword at depth 0.
        Private Shared Function StatementEnd(t As List(Of Tok), s As Integer) As Integer
            Dim d = 0, cases = 0, first = t(s).Up()
            For i = s To t.Count - 1
                Dim k = t(i)
                If k.Kind = "("c Then d += 1
                If k.Kind = ")"c Then d -= 1
                If IsKw(k, "CASE") Then cases += 1
                If IsKw(k, "END") AndAlso cases > 0 Then cases -= 1 : Continue For
                If d <> 0 OrElse cases > 0 OrElse i = s Then Continue For
                If k.Kind = ";"c OrElse IsKw(k, "INSERT", "DELETE", "CREATE", "ALTER", "DROP", "IF", "USE", "DECLARE", "END", "ELSE", "BEGIN") Then Return i
                If IsKw(k, "UPDATE") AndAlso Not IsKw(t(i - 1), "FOR") Then Return i
                If IsKw(k, "SET") AndAlso first <> "UPDATE" Then Return i
                If IsKw(k, "SELECT") AndAlso first <> "INSERT" AndAlso Not IsKw(t(i - 1), "UNION", "ALL", "EXCEPT", "INTERSECT") Then Return i
            Next
            Return t.Count
        End Function

        ' Runs a list of statements, with IF [NOT] EXISTS (...) BEGIN ... END handled here.
        Private Sub Run(t As List(Of Tok), w As Tokens)
            Dim i = 0
            While i < t.Count
                If t(i).Kind = ";"c Then i += 1 : Continue While
                If IsKw(t(i), "IF") Then
                    Dim c = i + 1
                    While c < t.Count AndAlso Not IsKw(t(c), "BEGIN") AndAlso (t(c).Kind <> "i"c OrElse IsKw(t(c), "NOT", "EXISTS", "AND", "OR", "IS", "NULL") OrElse Not IsKw(t(c)))
                        If t(c).Kind = "("c Then c = Match(t, c)
                        c += 1
                    End While
                    Dim cond = Translate(New List(Of Tok) From {New Tok With {.Kind = "i"c, .Text = "select"}}.Concat(t.GetRange(i + 1, c - i - 1)).ToList())(0)
                    Dim body As List(Of Tok) = Nothing
                    i = Block(t, c, body)
                    Dim elseBody As List(Of Tok) = Nothing
                    If i < t.Count AndAlso IsKw(t(i), "ELSE") Then i = Block(t, i + 1, elseBody)
                    Dim ok As Boolean
                    lastPg = cond
                    Using cmd As New NpgsqlCommand(cond, pg) : ok = CBool(cmd.ExecuteScalar()) : End Using
                    If ok Then Run(body, w) Else If elseBody IsNot Nothing Then Run(elseBody, w)
                    Continue While
                End If
                Dim e = StatementEnd(t, i)
                Exec(t.GetRange(i, e - i), w)
                i = e
            End While
        End Sub

        Private Shared Function Block(t As List(Of Tok), s As Integer, ByRef body As List(Of Tok)) As Integer
            If s < t.Count AndAlso IsKw(t(s), "BEGIN") Then
                Dim d = 0
                For j = s To t.Count - 1
                    If IsKw(t(j), "BEGIN", "CASE") Then d += 1
                    If IsKw(t(j), "END") Then d -= 1
                    If d = 0 Then body = t.GetRange(s + 1, j - s - 1) : Return j + 1
                Next
                Throw New Exception("Incorrect syntax: missing END.")
            End If
            Dim e = StatementEnd(t, s)
            body = t.GetRange(s, e - s)
            Return e
        End Function

        Private Sub Exec(st As List(Of Tok), w As Tokens)
            Dim kw = st(0).Up()
            Dim more = CUShort(1)
            Dim doneTok = CByte(If(inProc, &HFF, &HFD))
            ' Only FMTONLY and NO_BROWSETABLE change anything here; every other SET option is
            ' acknowledged and ignored, where SQL Server would apply it to the session.
            If kw = "SET" Then
                Dim opt = If(st.Count > 2, st(1).Up(), "")
                Dim onOff = st.Last().Up() = "ON"
                If opt = "FMTONLY" Then fmtOnly = onOff
                If opt = "NO_BROWSETABLE" Then browse = onOff
                w.Done(more, 0, 0, doneTok)
            ElseIf kw = "USE" Then
                Dim old = DbName
                Open(st(1).Orig)
                w.EnvChange(1, DbName, old)
                w.Done(more, 0, 0, doneTok)
            ElseIf (kw = "CREATE" OrElse kw = "DROP") AndAlso st.Count > 2 AndAlso IsKw(st(1), "DATABASE") Then
                Dim name = st(2).Orig
                Dim q = """" & PgName(name).Replace("""", """""") & """"
                If kw = "CREATE" Then
                    RunQuiet($"CREATE DATABASE {q}") : RunQuiet($"COMMENT ON DATABASE {q} IS '{name.Replace("'", "''")}'")
                    Connect(name).Close()
                Else
                    ' WITH (FORCE) ends other connections to the database, whereas SQL Server
                    ' refuses to drop a database that is in use.
                    RunQuiet($"DROP DATABASE {q} WITH (FORCE)")
                    SyncLock Prepared : Prepared.Remove(PgName(name)) : End SyncLock
                End If
                w.Done(more, 0, 0, doneTok)
            ElseIf kw = "BEGIN" OrElse kw = "COMMIT" OrElse kw = "ROLLBACK" OrElse kw = "GO" OrElse kw = "PRINT" Then
                w.Done(more, 0, 0, doneTok)
            ElseIf kw = "SELECT" AndAlso st.Count > 2 AndAlso st(1).Kind = "v"c AndAlso st(2).Text = "=" AndAlso outs.ContainsKey(st(1).Text) Then
                ' SELECT @p = expr into an output parameter: no result set, the value goes back after the batch
                lastPg = Translate(st.Take(1).Concat(st.Skip(3)).ToList())(0)
                Using cmd As New NpgsqlCommand(lastPg, pg), r = cmd.ExecuteReader()
                    ' Only the first row's value is kept, whereas SQL Server assigns from every
                    ' row and leaves the last one in the variable.
                    If r.Read() Then assigned(st(1).Text) = {r.GetValue(0), TdsKind(r.GetDataTypeName(0), {r.GetValue(0)})}
                End Using
                w.Done(more, 0, 0, doneTok)
            Else
                If kw = "SELECT" Then st = InKeyOrder(st)
                Dim pgSql = Translate(st)
                Dim curCmd = If(kw = "SELECT", &HC1, If(kw = "INSERT", &HC3, If(kw = "DELETE", &HC4, If(kw = "UPDATE", &HC5, 0))))
                restoreNames = Regex.IsMatch(pgSql(0), "(^select|,)\s+(distinct\s+)?(\w+\.)?\*", RegexOptions.IgnoreCase)
                RunPg(pgSql(0), curCmd, w, doneTok)
                For Each extra In pgSql.Skip(1) : RunQuiet(extra) : Next
                If kw = "CREATE" OrElse kw = "ALTER" OrElse kw = "DROP" Then cols.Clear()
            End If
        End Sub

        ' SQL Server scans a single table in the order of its clustered key: a SELECT of one table without ORDER BY
        ' (and without aggregates, DISTINCT, UNION, INTO) gets ORDER BY the columns of the index marked as clustered.
        Private Function InKeyOrder(st As List(Of Tok)) As List(Of Tok)
            Dim d = 0, from = -1
            For i = 0 To st.Count - 1
                If st(i).Kind = "("c Then d += 1
                If st(i).Kind = ")"c Then d -= 1
                If from < 0 AndAlso IsKw(st(i), "COUNT", "SUM", "MIN", "MAX", "AVG") AndAlso i + 1 < st.Count AndAlso st(i + 1).Kind = "("c Then Return st
                If d > 0 Then Continue For
                If IsKw(st(i), "ORDER", "GROUP", "HAVING", "UNION", "JOIN", "APPLY", "INTO", "DISTINCT") OrElse (from >= 0 AndAlso st(i).Kind = ","c) Then Return st
                If from < 0 AndAlso IsKw(st(i), "FROM") Then from = i
            Next
            If from < 0 OrElse from + 1 >= st.Count OrElse st(from + 1).Kind <> "i"c Then Return st
            Dim a = from + 2
            If a < st.Count AndAlso IsKw(st(a), "AS") Then a += 1
            Dim prefix = If(a < st.Count AndAlso st(a).Kind = "i"c AndAlso Not IsKw(st(a)), st(a), st(from + 1)).Text
            Dim key = "order:" & st(from + 1).Text
            If Not cols.ContainsKey(key) Then
                Dim names As New List(Of Object)
                Using cmd As New NpgsqlCommand("SELECT a.attname FROM pg_index i JOIN pg_attribute a ON a.attrelid = i.indrelid AND a.attnum = ANY (i.indkey) " &
                        "WHERE i.indrelid = to_regclass(@t) AND i.indisclustered ORDER BY array_position(i.indkey::int2[], a.attnum)", pg)
                    cmd.Parameters.AddWithValue("t", st(from + 1).Text)
                    Using r = cmd.ExecuteReader()
                        While r.Read() : names.Add(r.GetString(0)) : End While
                    End Using
                End Using
                cols(key) = names.ToArray()
            End If
            If cols(key).Length = 0 Then Return st
            Dim o = st.Concat({New Tok With {.Kind = "i"c, .Text = "order"}, New Tok With {.Kind = "i"c, .Text = "by"}}).ToList()
            For Each c In cols(key)
                If o.Count > st.Count + 2 Then o.Add(New Tok With {.Kind = ","c, .Text = ","})
                o.Add(New Tok With {.Kind = "r"c, .Text = $"{prefix}.""{c}"""})
            Next
            Return o
        End Function

        Private Sub RunQuiet(sqlText As String)
            Using cmd As New NpgsqlCommand(sqlText, pg) : cmd.ExecuteNonQuery() : End Using
        End Sub

        Private Class ResultSet
            Public Names As New List(Of String)
            Public Types As New List(Of String)
            Public Origins As New List(Of String)
            Public Rows As New List(Of Object())
        End Class

        Private lastPg As String
        Private restoreNames As Boolean

        Private Sub RunPg(sqlText As String, curCmd As Integer, w As Tokens, doneTok As Byte)
            lastPg = sqlText
            Dim sets As New List(Of ResultSet)
            Dim affected As Integer
            Using cmd As New NpgsqlCommand(sqlText, pg)
                Using r = cmd.ExecuteReader(If(fmtOnly, CommandBehavior.SchemaOnly, CommandBehavior.Default))
                    Do
                        If r.FieldCount > 0 Then
                            Dim rs As New ResultSet
                            Dim schema = r.GetColumnSchema()
                            For i = 0 To r.FieldCount - 1
                                rs.Names.Add(r.GetName(i))
                                rs.Types.Add(r.GetDataTypeName(i))
                                rs.Origins.Add(If(schema(i).TableOID <> 0 AndAlso schema(i).ColumnAttributeNumber.HasValue, schema(i).TableOID & ":" & schema(i).ColumnAttributeNumber.Value, Nothing))
                            Next
                            While r.Read()
                                Dim v(r.FieldCount - 1) As Object
                                For i = 0 To r.FieldCount - 1
                                    Try
                                        v(i) = r.GetValue(i)
                                    Catch ex As InvalidCastException
                                        v(i) = DBNull.Value
                                    End Try
                                Next
                                rs.Rows.Add(v)
                            End While
                            sets.Add(rs)
                        End If
                    Loop While r.NextResult()
                    affected = r.RecordsAffected
                End Using
            End Using
            For Each rs In sets
                WriteResult(rs, w)
            Next
            Dim count = If(sets.Count > 0 AndAlso curCmd = &HC1, sets.Last().Rows.Count, affected)
            w.Done(If(curCmd <> 0, &H11, 1), curCmd, Math.Max(count, 0), doneTok)
        End Sub

        ' Column origin: table, declared column name, identity, primary key, not null.
        Private Function Origin(key As String) As Object()
            If key Is Nothing Then Return Nothing
            If Not cols.ContainsKey(key) Then
                Dim p = key.Split(":"c)
                Using cmd As New NpgsqlCommand("SELECT coalesce(obj_description(c.oid, 'pg_class'), c.relname), coalesce(col_description(c.oid, a.attnum), a.attname), a.attidentity <> '', " &
                        "EXISTS (SELECT 1 FROM pg_index i WHERE i.indrelid = c.oid AND i.indisprimary AND a.attnum = ANY (i.indkey)), a.attnotnull, a.attname " &
                        $"FROM pg_class c JOIN pg_attribute a ON a.attrelid = c.oid WHERE c.oid = {p(0)} AND a.attnum = {p(1)}", pg)
                    Using r = cmd.ExecuteReader()
                        cols(key) = If(r.Read(), {r.GetString(0), r.GetString(1), r.GetBoolean(2), r.GetBoolean(3), r.GetBoolean(4), r.GetString(5)}, Nothing)
                    End Using
                End Using
            End If
            Return cols(key)
        End Function

        Private Shared Function TdsKind(pgType As String, values As IEnumerable(Of Object)) As String
            Select Case pgType
                Case "integer", "oid" : Return "int"
                Case "smallint" : Return "smallint"
                ' A bigint column whose values all fit in 32 bits is described as int, and an
                ' interval as datetime; SQL Server always reports the declared column type.
                Case "bigint" : Return If(values.All(Function(v) TypeOf v Is DBNull OrElse (CLng(v) >= Integer.MinValue AndAlso CLng(v) <= Integer.MaxValue)), "int", "bigint")
                Case "boolean" : Return "bit"
                Case "double precision", "real" : Return "float"
                Case "numeric" : Return "decimal"
                Case "bytea" : Return "varbinary"
                Case "date" : Return "date"
                Case "time without time zone" : Return "time"
                Case "interval" : Return "datetime"
            End Select
            If pgType.StartsWith("timestamp") Then Return "datetime"
            Return "nvarchar"
        End Function

        Private Sub WriteResult(rs As ResultSet, w As Tokens)
            Dim n = rs.Names.Count
            Dim kinds(n - 1) As String, scales(n - 1) As Integer, origins As Object()() = New Object(n - 1)() {}
            Dim tables As New List(Of String)
            For i = 0 To n - 1
                Dim c = i
                kinds(i) = TdsKind(rs.Types(i), rs.Rows.Select(Function(r) r(c)))
                If kinds(i) = "decimal" Then scales(i) = rs.Rows.Select(Function(r) If(TypeOf r(c) Is Decimal, (Decimal.GetBits(CDec(r(c)))(3) >> 16) And 255, 0)).DefaultIfEmpty(0).Max()
                origins(i) = Origin(rs.Origins(i))
                If origins(i) IsNot Nothing Then
                    If restoreNames AndAlso rs.Names(i) = CStr(origins(i)(5)) Then rs.Names(i) = CStr(origins(i)(1))
                    If Not tables.Contains(CStr(origins(i)(0))) Then tables.Add(CStr(origins(i)(0)))
                End If
            Next
            ' COLMETADATA
            w.W.Write(CByte(&H81)) : w.W.Write(CUShort(n))
            For i = 0 To n - 1
                Dim o = origins(i)
                ' Every column is marked nullable, including NOT NULL ones, which SQL Server
                ' reports as not nullable.
                Dim flags = If(o Is Nothing, 1, If(CBool(o(2)), &H11, 9))
                w.W.Write(0) : w.W.Write(CUShort(flags))
                TypeInfo(w, kinds(i), scales(i))
                w.BStr(If(rs.Names(i).StartsWith(NoName), "", rs.Names(i)))
            Next
            If browse Then
                Dim t As New Tokens
                For Each tb In tables : t.W.Write(CByte(1)) : t.UsStr(tb) : Next
                Dim b = t.ToArray()
                w.W.Write(CByte(&HA4)) : w.W.Write(CUShort(b.Length)) : w.W.Write(b)
                t = New Tokens
                For i = 0 To n - 1
                    Dim o = origins(i)
                    t.W.Write(CByte(i + 1))
                    If o Is Nothing Then
                        t.W.Write(CByte(0)) : t.W.Write(CByte(4))
                    Else
                        Dim different = rs.Names(i) <> CStr(o(1))
                        t.W.Write(CByte(tables.IndexOf(CStr(o(0))) + 1))
                        t.W.Write(CByte(If(CBool(o(3)), 8, 0) Or If(different, &H20, 0)))
                        If different Then t.BStr(CStr(o(1)))
                    End If
                Next
                b = t.ToArray()
                w.W.Write(CByte(&HA5)) : w.W.Write(CUShort(b.Length)) : w.W.Write(b)
            End If
            For Each row In rs.Rows
                w.W.Write(CByte(&HD1))
                For i = 0 To n - 1
                    WriteValue(w, kinds(i), scales(i), row(i))
                Next
            Next
        End Sub

        Private Shared Sub TypeInfo(w As Tokens, kind As String, scale As Integer)
            Select Case kind
                Case "int", "smallint", "bigint" : w.W.Write(New Byte() {&H26, CByte(If(kind = "int", 4, If(kind = "smallint", 2, 8)))})
                Case "bit" : w.W.Write(New Byte() {&H68, 1})
                Case "float" : w.W.Write(New Byte() {&H6D, 8})
                ' Precision is always 38 and the length 17 bytes, whatever the column declares;
                ' SQL Server reports the declared precision.
                Case "decimal" : w.W.Write(New Byte() {&H6C, 17, 38, CByte(scale)})
                Case "datetime" : w.W.Write(New Byte() {&H6F, 8})
                Case "date" : w.W.Write(CByte(&H28))
                Case "time" : w.W.Write(New Byte() {&H29, 7})
                ' Binary and string columns are always described with the MAX length 0xFFFF,
                ' strings with one fixed collation, so every value goes as PLP chunks. SQL Server
                ' gives the declared length and the column's own collation.
                Case "varbinary" : w.W.Write(CByte(&HA5)) : w.W.Write(UShort.MaxValue)
                Case Else : w.W.Write(CByte(&HE7)) : w.W.Write(UShort.MaxValue) : w.W.Write(Tokens.Collation)
            End Select
        End Sub

        Private Shared Sub WriteValue(w As Tokens, kind As String, scale As Integer, v As Object)
            Dim bw = w.W
            Dim isNull = v Is Nothing OrElse TypeOf v Is DBNull
            Select Case kind
                Case "int", "smallint", "bigint"
                    If isNull Then bw.Write(CByte(0)) : Return
                    If kind = "int" Then bw.Write(CByte(4)) : bw.Write(CInt(v))
                    If kind = "smallint" Then bw.Write(CByte(2)) : bw.Write(CShort(v))
                    If kind = "bigint" Then bw.Write(CByte(8)) : bw.Write(CLng(v))
                Case "bit"
                    If isNull Then bw.Write(CByte(0)) Else bw.Write(CByte(1)) : bw.Write(CByte(If(CBool(v), 1, 0)))
                Case "float"
                    If isNull Then bw.Write(CByte(0)) Else bw.Write(CByte(8)) : bw.Write(CDbl(v))
                Case "decimal"
                    If isNull Then bw.Write(CByte(0)) : Return
                    Dim d = CDec(v)
                    Dim bits = Decimal.GetBits(Decimal.Truncate(Math.Abs(d) * CDec(Math.Pow(10, scale))))
                    bw.Write(CByte(17)) : bw.Write(CByte(If(d < 0, 0, 1)))
                    bw.Write(bits(0)) : bw.Write(bits(1)) : bw.Write(bits(2)) : bw.Write(0)
                Case "datetime"
                    If isNull Then bw.Write(CByte(0)) : Return
                    Dim dt = If(TypeOf v Is TimeSpan, New DateTime(1900, 1, 1) + CType(v, TimeSpan), CDate(v))
                    Dim days = CInt((dt.Date - New DateTime(1900, 1, 1)).TotalDays)
                    Dim ticks = CLng(Math.Round(dt.TimeOfDay.Ticks * 3 / 100000.0))
                    If ticks >= 25920000 Then days += 1 : ticks = 0
                    bw.Write(CByte(8)) : bw.Write(days) : bw.Write(CUInt(ticks))
                Case "date"
                    If isNull Then bw.Write(CByte(0)) : Return
                    Dim days = CInt((CDate(v).Date - DateTime.MinValue).TotalDays)
                    bw.Write(New Byte() {3, CByte(days And 255), CByte((days >> 8) And 255), CByte(days >> 16)})
                Case "time"
                    If isNull Then bw.Write(CByte(0)) : Return
                    Dim ticks = CType(v, TimeSpan).Ticks
                    bw.Write(CByte(5))
                    For i = 0 To 4 : bw.Write(CByte((ticks >> (8 * i)) And 255)) : Next
                Case "varbinary"
                    w.Plp(If(isNull, Nothing, CType(v, Byte())))
                Case Else
                    w.Plp(If(isNull, Nothing, Encoding.Unicode.GetBytes(If(TypeOf v Is DateTime, CDate(v).ToString("yyyy-MM-dd HH:mm:ss"), Convert.ToString(v, Globalization.CultureInfo.InvariantCulture)))))
            End Select
        End Sub
    End Class
End Namespace
