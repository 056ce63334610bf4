' Stands in for SQL Server's T-SQL dialect: translates the statements the programs send into
' PostgreSQL (token based, only the constructs the code uses).
Namespace SqlServerStandIn

    Public Class Tok
        Public Kind As Char ' i ident, s string, n number, v variable, o operator, ( ) , ; r raw
        Public Text As String ' PostgreSQL text
        Public Orig As String ' last name part as written (identifiers), string content (strings)
        Public Quoted As Boolean
        Public NeedsAlias As String
        Public Function Up() As String
            Return If(Kind = "i"c AndAlso Not Quoted, Text.ToUpperInvariant(), "")
        End Function
        Public Overrides Function ToString() As String
            Return Text
        End Function
    End Class

    Public Module Tsql
        Private ReadOnly Keywords As New HashSet(Of String)(("SELECT FROM WHERE AND OR NOT IN EXISTS VALUES AS ON JOIN APPLY THEN ELSE WHEN CASE END " &
            "BETWEEN INTO TOP BY OVER LIKE IS NULL SET UPDATE INSERT DELETE GROUP ORDER HAVING UNION ALL DISTINCT LEFT RIGHT INNER OUTER CROSS FULL " &
            "ASC DESC OUTPUT IF BEGIN TABLE CREATE ALTER DROP ADD PRIMARY KEY DEFAULT IDENTITY CONSTRAINT UNIQUE CLUSTERED NONCLUSTERED WITH RETURNING LIMIT").Split(" "c))
        Private Const Date0 As String = "'1900-01-01'::timestamp"
        Public Const NoName As String = "__noname"

        Public Function IsKw(t As Tok, ParamArray kws() As String) As Boolean
            Dim u = t.Up()
            Return u <> "" AndAlso If(kws.Length = 0, Keywords.Contains(u), kws.Contains(u))
        End Function

        Private Function Raw(s As String) As Tok
            Return New Tok With {.Kind = "r"c, .Text = s}
        End Function

        Public Function Literal(v As Object) As String
            If v Is Nothing OrElse TypeOf v Is DBNull Then Return "NULL"
            If TypeOf v Is Boolean Then Return If(CBool(v), "1", "0")
            If TypeOf v Is String Then Return "'" & CStr(v).Replace("'", "''") & "'"
            If TypeOf v Is DateTime Then Return "'" & CDate(v).ToString("yyyy-MM-dd HH:mm:ss.fff") & "'"
            If TypeOf v Is TimeSpan Then Return "'" & CType(v, TimeSpan).ToString("c") & "'"
            If TypeOf v Is Byte() Then Return "'\x" & BitConverter.ToString(CType(v, Byte())).Replace("-", "") & "'::bytea"
            If TypeOf v Is Guid Then Return "'" & v.ToString() & "'"
            Dim s = If(TypeOf v Is Double OrElse TypeOf v Is Single, CDbl(v).ToString("R", Globalization.CultureInfo.InvariantCulture), Convert.ToString(v, Globalization.CultureInfo.InvariantCulture))
            Return If(s.StartsWith("-"), "(" & s & ")", s)
        End Function

        ' ---------- tokenizer ----------
        Public Function Tokenize(sql As String, pars As Dictionary(Of String, Object)) As List(Of Tok)
            Dim r As New List(Of Tok), i = 0, n = sql.Length
            Dim isWord = Function(c As Char) Char.IsLetterOrDigit(c) OrElse c = "_"c OrElse c = "#"c OrElse c = "$"c OrElse c = "@"c
            While i < n
                Dim c = sql(i)
                If Char.IsWhiteSpace(c) Then
                    i += 1
                ElseIf c = "-"c AndAlso i + 1 < n AndAlso sql(i + 1) = "-"c Then
                    While i < n AndAlso sql(i) <> vbLf : i += 1 : End While
                ElseIf c = "/"c AndAlso i + 1 < n AndAlso sql(i + 1) = "*"c Then
                    Dim e = sql.IndexOf("*/", i + 2)
                    i = If(e < 0, n, e + 2)
                ElseIf c = "'"c OrElse ((c = "N"c OrElse c = "n"c) AndAlso i + 1 < n AndAlso sql(i + 1) = "'"c) Then
                    If c <> "'"c Then i += 1
                    Dim sb As New StringBuilder
                    i += 1
                    While i < n
                        If sql(i) = "'"c Then
                            If i + 1 < n AndAlso sql(i + 1) = "'"c Then sb.Append("'"c) : i += 2 : Continue While
                            Exit While
                        End If
                        sb.Append(sql(i)) : i += 1
                    End While
                    i += 1
                    ' SQL Server reads 'hh:mm:ss:fff' (colon before the milliseconds)
                    Dim v = Regex.Replace(sb.ToString(), "(\d{1,2}:\d\d:\d\d):(\d{1,3})$", "$1.$2")
                    r.Add(New Tok With {.Kind = "s"c, .Text = "'" & v.Replace("'", "''") & "'", .Orig = sb.ToString()})
                ElseIf c = "@"c AndAlso i + 1 < n AndAlso isWord(sql(i + 1)) Then
                    Dim s = i : i += 1
                    While i < n AndAlso isWord(sql(i)) : i += 1 : End While
                    Dim name = sql.Substring(s, i - s)
                    If pars IsNot Nothing AndAlso pars.ContainsKey(name) Then
                        r.Add(Raw(Literal(pars(name))))
                    Else
                        r.Add(New Tok With {.Kind = "v"c, .Text = name, .Orig = name})
                    End If
                ElseIf Char.IsDigit(c) OrElse (c = "."c AndAlso i + 1 < n AndAlso Char.IsDigit(sql(i + 1))) Then
                    Dim m = Regex.Match(sql.Substring(i), "^(\d*\.?\d*([eE][+-]?\d+)?)")
                    r.Add(New Tok With {.Kind = "n"c, .Text = m.Value, .Orig = m.Value}) : i += m.Length
                ElseIf isWord(c) OrElse c = "["c OrElse c = """"c Then
                    ' (qualified) identifier: parts separated by dots
                    Dim parts As New List(Of Tuple(Of String, Boolean))
                    Do
                        If i < n AndAlso (sql(i) = "["c OrElse sql(i) = """"c) Then
                            Dim close = If(sql(i) = "["c, "]"c, """"c)
                            Dim e = sql.IndexOf(close, i + 1)
                            parts.Add(Tuple.Create(sql.Substring(i + 1, e - i - 1), True)) : i = e + 1
                        ElseIf i < n AndAlso sql(i) = "*"c Then
                            parts.Add(Tuple.Create("*", False)) : i += 1
                        Else
                            Dim s = i
                            While i < n AndAlso isWord(sql(i)) : i += 1 : End While
                            parts.Add(Tuple.Create(sql.Substring(s, i - s), False))
                        End If
                        If i + 1 < n AndAlso sql(i) = "."c AndAlso (isWord(sql(i + 1)) OrElse sql(i + 1) = "["c OrElse sql(i + 1) = "*"c OrElse sql(i + 1) = """"c) Then
                            i += 1
                        Else
                            Exit Do
                        End If
                    Loop
                    Dim dbo = parts.FindLastIndex(Function(p) p.Item1.ToLower() = "dbo")
                    If dbo >= 0 AndAlso dbo < parts.Count - 1 Then parts.RemoveRange(0, dbo + 1)
                    Dim txt = String.Join(".", parts.Select(Function(p) If(p.Item1 = "*" OrElse Regex.IsMatch(p.Item1, "^[A-Za-z_][A-Za-z0-9_]*$"), p.Item1.ToLowerInvariant(), """" & p.Item1 & """")))
                    r.Add(New Tok With {.Kind = "i"c, .Text = txt, .Orig = parts.Last().Item1, .Quoted = parts.Count > 1 OrElse parts(0).Item2})
                ElseIf "(),;".Contains(c) Then
                    r.Add(New Tok With {.Kind = c, .Text = c}) : i += 1
                Else
                    Dim two = If(i + 1 < n, sql.Substring(i, 2), "")
                    Dim op = If({"!=", "<>", "<=", ">=", "!<", "!>"}.Contains(two), two, c.ToString())
                    If op = "!<" Then op = ">="
                    If op = "!>" Then op = "<="
                    r.Add(New Tok With {.Kind = "o"c, .Text = op}) : i += If(two = op OrElse op.Length = 2, 2, 1)
                End If
            End While
            Return r
        End Function

        Public Function Join(t As IEnumerable(Of Tok)) As String
            Return String.Join(" ", t.Select(Function(x) x.Text))
        End Function

        Public Function Match(t As List(Of Tok), i As Integer) As Integer
            Dim d = 0
            For j = i To t.Count - 1
                If t(j).Kind = "("c Then d += 1
                If t(j).Kind = ")"c Then d -= 1 : If d = 0 Then Return j
            Next
            Throw New Exception("Incorrect syntax: missing ')'.")
        End Function

        Public Function SplitTop(t As List(Of Tok), sep As Char) As List(Of List(Of Tok))
            Dim r As New List(Of List(Of Tok)) From {New List(Of Tok)}
            Dim d = 0
            For Each k In t
                If k.Kind = "("c Then d += 1
                If k.Kind = ")"c Then d -= 1
                If d = 0 AndAlso k.Kind = sep Then r.Add(New List(Of Tok)) Else r.Last().Add(k)
            Next
            Return r
        End Function

        ' ---------- statements ----------
        ''' <summary>Translates one statement; further statements (column comments) may follow.</summary>
        Public Function Translate(t As List(Of Tok)) As List(Of String)
            If t.Count > 2 AndAlso IsKw(t(0), "CREATE") AndAlso IsKw(t(1), "TABLE") Then
                Dim g = t.FindIndex(Function(x) x.Kind = "("c)
                Dim tbl = t(2).Text
                Dim defs = SplitTop(t.GetRange(g + 1, Match(t, g) - g - 1), ","c)
                Dim r As New List(Of String) From {$"CREATE TABLE {tbl} ({String.Join(", ", defs.Select(Function(d) ColumnDef(d)))})"}
                r.AddRange(Comments(tbl, defs))
                ' the clustered key is kept as PostgreSQL's cluster mark of the constraint's index (read for the order of SELECTs)
                r.AddRange(defs.Where(Function(d) IsKw(d(0), "CONSTRAINT") AndAlso d.Any(Function(x) IsKw(x, "CLUSTERED"))).Select(Function(d) $"ALTER TABLE {tbl} CLUSTER ON {d(1).Text}"))
                Return r
            End If
            If t.Count > 3 AndAlso IsKw(t(0), "ALTER") AndAlso IsKw(t(1), "TABLE") AndAlso IsKw(t(3), "ADD") Then
                Dim tbl = t(2).Text
                Dim defs = SplitTop(t.Skip(4).ToList(), ","c)
                Dim r As New List(Of String) From {$"ALTER TABLE {tbl} " & String.Join(", ", defs.Select(Function(d) If(IsKw(d(0), "CONSTRAINT", "PRIMARY", "UNIQUE"), "ADD ", "ADD COLUMN ") & ColumnDef(d)))}
                r.AddRange(Comments(tbl, defs))
                Return r
            End If
            Return New List(Of String) From {Join(Xl(t, True))}
        End Function

        Private Function Comments(tbl As String, defs As List(Of List(Of Tok))) As IEnumerable(Of String)
            Return defs.Where(Function(d) Not IsKw(d(0), "CONSTRAINT", "PRIMARY", "UNIQUE", "FOREIGN", "CHECK")).
                Select(Function(d) $"COMMENT ON COLUMN {tbl}.{d(0).Text} IS '{d(0).Orig.Replace("'", "''")}'")
        End Function

        Private Function ColumnDef(d As List(Of Tok)) As String
            d = d.Where(Function(x) Not IsKw(x, "CLUSTERED", "NONCLUSTERED")).ToList()
            If IsKw(d(0), "CONSTRAINT", "PRIMARY", "UNIQUE") Then
                Dim k = d.FindIndex(Function(x) IsKw(x, "WITH") OrElse (IsKw(x, "ON") AndAlso Not IsKw(d(0), "FOREIGN")))
                If k > 0 Then d = d.Take(k).ToList()
                Return Join(Xl(d.Where(Function(x) Not IsKw(x, "ASC", "DESC")).ToList()))
            End If
            Dim typeEnd = If(d.Count > 2 AndAlso d(2).Kind = "("c, Match(d, 2), 1)
            Dim sb As New StringBuilder(d(0).Text & " " & MapType(String.Join("", d.Skip(1).Take(typeEnd).Select(Function(x) If(x.Kind = "i"c, x.Orig, x.Text))), True))
            Dim rest = d.Skip(typeEnd + 1).ToList()
            Dim idn = rest.FindIndex(Function(x) IsKw(x, "IDENTITY"))
            If idn >= 0 Then
                ' The seed and increment of IDENTITY(seed, increment) are dropped, so numbering
                ' starts at 1 and steps by 1. BY DEFAULT also accepts explicit values without
                ' IDENTITY_INSERT, which SQL Server refuses.
                rest.RemoveRange(idn, If(idn + 1 < rest.Count AndAlso rest(idn + 1).Kind = "("c, Match(rest, idn + 1) - idn + 1, 1))
                sb.Append(" GENERATED BY DEFAULT AS IDENTITY")
            End If
            If rest.Count > 0 Then sb.Append(" " & Join(Xl(rest)))
            Return sb.ToString()
        End Function

        Public Function MapType(typ As String, ddl As Boolean) As String
            Dim m = Regex.Match(typ.ToLowerInvariant(), "^\s*(\w+)\s*(\(\s*([^)]*)\))?")
            Select Case m.Groups(1).Value
                Case "int", "integer" : Return "integer"
                Case "bigint" : Return "bigint"
                ' tinyint becomes a signed smallint, so values below 0 or above 255 are stored,
                ' where SQL Server raises an overflow.
                Case "smallint", "tinyint" : Return "smallint"
                Case "bit" : Return "boolean"
                ' The n of float(n) is ignored, so float(24) gets double precision here; SQL
                ' Server stores it as a four-byte real.
                Case "float", "real" : Return "double precision"
                Case "decimal", "numeric" : Return "numeric" & m.Groups(2).Value
                Case "money", "smallmoney" : Return "numeric(19,4)"
                ' smalldatetime keeps hundredths of seconds here, while SQL Server rounds it to
                ' the minute. datetime also rounds to hundredths rather than to SQL Server's steps
                ' of about 3 ms.
                Case "datetime", "smalldatetime" : Return "timestamp(2)"
                Case "datetime2" : Return "timestamp"
                Case "datetimeoffset" : Return "timestamptz"
                Case "date" : Return "date"
                Case "time" : Return "time"
                Case "varbinary", "binary", "image" : Return "bytea"
                Case "uniqueidentifier" : Return "uuid"
                ' Lengths are discarded, so an overlong value is stored whole rather than failing
                ' with the truncation error SQL Server raises.
                Case "nvarchar", "varchar", "nchar", "char", "ntext", "text", "sysname", "xml" : Return If(ddl, "citext", "text")
                Case Else : Throw New Exception($"Column, parameter, or variable: Cannot find data type {typ}.")
            End Select
        End Function

        ' ---------- expressions ----------
        ''' <summary>Translates one query level; parenthesised groups become raw tokens.</summary>
        Private Function Xl(t As List(Of Tok), Optional top As Boolean = False) As List(Of Tok)
            Dim o As New List(Of Tok), i = 0
            While i < t.Count
                Dim k = t(i)
                If k.Kind = "("c Then
                    Dim j = Match(t, i)
                    Dim inner = t.GetRange(i + 1, j - i - 1)
                    Dim prev = o.LastOrDefault()
                    If prev IsNot Nothing AndAlso prev.Kind = "i"c AndAlso Not prev.Quoted AndAlso Not IsKw(prev) Then
                        o(o.Count - 1) = Raw(Func(prev.Text, inner))
                    Else
                        o.Add(Raw("(" & Join(Xl(inner)) & ")"))
                    End If
                    i = j + 1
                    Continue While
                End If
                Dim lower = If(k.Kind = "i"c, k.Text, "")
                If k.Up() = "CURRENT_TIMESTAMP" Then
                    k = Raw("localtimestamp(2)")
                ElseIf lower = "sys.databases" Then
                    k = New Tok With {.Kind = "r"c, .NeedsAlias = "databases", .Text = "(SELECT (CASE datname WHEN 'postgres' THEN 'master' WHEN 'template1' THEN 'model' WHEN 'template0' THEN 'tempdb' ELSE coalesce(shobj_description(oid, 'pg_database'), datname) END)::citext AS name, " &
                        "(CASE WHEN datname IN ('postgres', 'template0', 'template1') THEN 1 ELSE 4 + row_number() OVER (ORDER BY oid) END)::int AS database_id FROM pg_database)"}
                ElseIf lower = "information_schema.tables" Then
                    k = New Tok With {.Kind = "r"c, .NeedsAlias = "tables", .Text = "(SELECT current_database()::citext AS table_catalog, 'dbo'::citext AS table_schema, coalesce(obj_description(c.oid, 'pg_class'), c.relname)::citext AS table_name, 'BASE TABLE'::citext AS table_type " &
                        "FROM pg_class c JOIN pg_namespace s ON s.oid = c.relnamespace WHERE s.nspname = 'public' AND c.relkind = 'r')"}
                ElseIf lower = "information_schema.columns" Then
                    k = New Tok With {.Kind = "r"c, .NeedsAlias = "columns", .Text = "(SELECT current_database()::citext AS table_catalog, 'dbo'::citext AS table_schema, c.relname::citext AS table_name, coalesce(col_description(c.oid, a.attnum), a.attname)::citext AS column_name, " &
                        "a.attnum::int AS ordinal_position, format_type(a.atttypid, a.atttypmod)::citext AS data_type, (CASE WHEN a.attnotnull THEN 'NO' ELSE 'YES' END)::citext AS is_nullable " &
                        "FROM pg_class c JOIN pg_namespace s ON s.oid = c.relnamespace JOIN pg_attribute a ON a.attrelid = c.oid WHERE s.nspname = 'public' AND c.relkind = 'r' AND a.attnum > 0 AND NOT a.attisdropped)"}
                End If
                o.Add(k)
                i += 1
            End While
            Return Level(o, top)
        End Function

        Private Function Args(inner As List(Of Tok)) As List(Of String)
            Return SplitTop(inner, ","c).Select(Function(a) Join(Xl(a))).ToList()
        End Function

        Private Function Unit(a As List(Of Tok)) As String
            Dim u = If(a.Count = 1, If(a(0).Kind = "s"c, a(0).Orig, a(0).Text), "").ToLowerInvariant()
            ' dayofyear, dy and y fall into the day group here, so they yield the day of the
            ' month; in SQL Server they mean the day of the year.
            For Each p In {"year yy yyyy", "quarter qq q", "month mm m", "day dd d dayofyear dy y", "week wk ww", "weekday dw", "hour hh", "minute mi n", "second ss s", "millisecond ms"}
                If p.Split(" "c).Contains(u) Then Return "'" & p.Split(" "c)(0) & "'"
            Next
            Throw New Exception($"'{u}' is not a recognized datepart option.")
        End Function

        Private Function DateArg(a As List(Of Tok)) As String
            If a.Count = 1 AndAlso a(0).Kind = "n"c Then Return $"({Date0} + {a(0).Text} * interval '1 day')"
            Return Join(Xl(a))
        End Function

        Private Function Func(name As String, inner As List(Of Tok)) As String
            Dim a = SplitTop(inner, ","c)
            Select Case name
                Case "isnull" : Return "coalesce(" & String.Join(", ", Args(inner)) & ")"
                ' PostgreSQL's localtimestamp is the start time of the current transaction, so
                ' repeated calls in one transaction return the same value, unlike GETDATE in SQL
                ' Server. SYSDATETIME also loses its seven fractional digits.
                Case "getdate", "sysdatetime" : Return "localtimestamp(2)"
                ' lastval() returns the last value taken from any sequence in the session and
                ' raises an error if none has been taken yet. SCOPE_IDENTITY is limited to the
                ' current scope and gives NULL when nothing was inserted.
                Case "scope_identity" : Return "lastval()"
                Case "dateadd" : Return $"dateadd({Unit(a(0))}, {Join(Xl(a(1)))}, {DateArg(a(2))})"
                Case "datediff" : Return $"datediff({Unit(a(0))}, {DateArg(a(1))}, {DateArg(a(2))})"
                Case "datepart" : Return $"datepart({Unit(a(0))}, {DateArg(a(1))})"
                Case "year", "month", "day" : Return $"datepart('{name}', {DateArg(a(0))})"
                Case "len" : Return $"length(rtrim({Join(Xl(a(0)))}))"
                ' A third, start-position argument to CHARINDEX is ignored here.
                Case "charindex" : Return $"strpos({Join(Xl(a(1)))}, {Join(Xl(a(0)))})"
                Case "cast"
                    Dim asAt = inner.FindLastIndex(Function(x) IsKw(x, "AS"))
                    Return $"CAST({Join(Xl(inner.Take(asAt).ToList()))} AS {MapType(String.Join("", inner.Skip(asAt + 1).Select(Function(x) x.Text)), False)})"
                Case "convert"
                    Dim typ = String.Join("", a(0).Select(Function(x) x.Text)).ToLowerInvariant()
                    Dim e = Join(Xl(a(1)))
                    Dim len = Regex.Match(typ, "\((\d+)\)").Groups(1).Value
                    If Not Regex.IsMatch(typ, "^n?(var)?char") Then Return $"CAST({e} AS {MapType(typ, False)})"
                    Dim styles As New Dictionary(Of String, String) From {{"108", "HH24:MI:SS"}, {"112", "YYYYMMDD"}, {"114", "HH24:MI:SS:MS"}, {"104", "DD.MM.YYYY"},
                        {"103", "DD/MM/YYYY"}, {"120", "YYYY-MM-DD HH24:MI:SS"}, {"121", "YYYY-MM-DD HH24:MI:SS.MS"}, {"126", "YYYY-MM-DD""T""HH24:MI:SS.MS"}, {"23", "YYYY-MM-DD"}}
                    Dim s = If(a.Count > 2 AndAlso styles.ContainsKey(a(2)(0).Text), $"to_char({If(a(1).Count = 1 AndAlso a(1)(0).Kind = "s"c, e & "::timestamp", e)}, '{styles(a(2)(0).Text)}')", $"CAST({e} AS text)")
                    Return If(len = "", s, $"left({s}, {len})")
                Case Else : Return name & "(" & String.Join(", ", Args(inner)) & ")"
            End Select
        End Function

        ' Result names keep their spelling at the top level; inner aliases are matched case-insensitively.
        Private Function QuotedAlias(k As Tok, top As Boolean) As Tok
            Dim n = If(k.Kind = "s"c OrElse k.Kind = "i"c, k.Orig, k.Text)
            If Not top AndAlso Regex.IsMatch(n, "^[A-Za-z_][A-Za-z0-9_]*$") Then Return Raw(n.ToLowerInvariant())
            Return Raw("""" & n.Replace("""", """""") & """")
        End Function

        ''' <summary>Clause rewrites on one level (groups are raw tokens here).</summary>
        Private Function Level(o As List(Of Tok), top As Boolean) As List(Of Tok)
            ' derived tables need an alias in PostgreSQL
            For i = o.Count - 1 To 0 Step -1
                If o(i).NeedsAlias IsNot Nothing AndAlso Not (i + 1 < o.Count AndAlso o(i + 1).Kind = "i"c AndAlso (Not IsKw(o(i + 1)) OrElse IsKw(o(i + 1), "AS"))) Then o.Insert(i + 1, Raw(o(i).NeedsAlias))
            Next
            ' OUTER/CROSS APPLY -> LATERAL joins
            For i = o.Count - 2 To 0 Step -1
                If IsKw(o(i), "OUTER", "CROSS") AndAlso IsKw(o(i + 1), "APPLY") Then
                    Dim outer = IsKw(o(i), "OUTER")
                    o(i) = Raw(If(outer, "LEFT JOIN LATERAL", "CROSS JOIN LATERAL")) : o.RemoveAt(i + 1)
                    If outer Then
                        Dim p = i + 2
                        If p < o.Count AndAlso IsKw(o(p), "AS") Then p += 1
                        If p < o.Count AndAlso o(p).Kind = "i"c AndAlso Not IsKw(o(p)) Then p += 1
                        o.Insert(p, Raw("ON TRUE"))
                    End If
                End If
            Next
            ' select list aliases keep the spelling of the query
            Dim sel = o.FindIndex(Function(x) IsKw(x, "SELECT"))
            Dim limit As String = Nothing
            Dim aliases As New Dictionary(Of String, String)
            If sel >= 0 Then
                Dim p = sel + 1
                If p < o.Count AndAlso IsKw(o(p), "DISTINCT") Then p += 1
                If p < o.Count AndAlso IsKw(o(p), "TOP") Then
                    limit = o(p + 1).Text
                    o.RemoveRange(p, 2)
                End If
                Dim e = o.FindIndex(p, Function(x) IsKw(x, "FROM", "INTO", "WHERE", "GROUP", "ORDER", "UNION", "HAVING"))
                If e < 0 Then e = o.Count
                Dim items = SplitTop(o.GetRange(p, e - p), ","c)
                Dim nl As New List(Of Tok)
                For Each it In items
                    Dim n = it.Count
                    If n >= 2 AndAlso IsKw(it(n - 2), "AS") Then
                        it(n - 1) = QuotedAlias(it(n - 1), top)
                    ElseIf n > 2 AndAlso (it(0).Kind = "i"c OrElse it(0).Kind = "s"c) AndAlso it(1).Text = "=" AndAlso Not IsKw(it(0)) Then
                        it = it.Skip(2).Concat({Raw("AS"), QuotedAlias(it(0), top)}).ToList()
                    ElseIf n >= 2 AndAlso it(n - 1).Kind = "i"c AndAlso Not IsKw(it(n - 1)) AndAlso it(n - 2).Kind <> "o"c AndAlso (Not IsKw(it(n - 2)) OrElse IsKw(it(n - 2), "END")) Then
                        it(n - 1) = QuotedAlias(it(n - 1), top)
                    ElseIf top AndAlso n = 1 AndAlso it(0).Kind = "i"c AndAlso Not it(0).Text.EndsWith("*") AndAlso Not IsKw(it(0)) Then
                        it.Add(Raw("AS")) : it.Add(QuotedAlias(it(0), top))
                    ElseIf top AndAlso n > 0 AndAlso Not (n = 1 AndAlso it(0).Text.EndsWith("*")) Then
                        it.Add(Raw($"AS {NoName}{nl.Count}"))
                    End If
                    If nl.Count > 0 Then nl.Add(New Tok With {.Kind = ","c, .Text = ","})
                    nl.AddRange(it)
                Next
                o.RemoveRange(p, e - p) : o.InsertRange(p, nl)
                For Each k In nl.Where(Function(x) x.Kind = "r"c AndAlso x.Text.StartsWith(""""))
                    aliases(k.Text.Trim(""""c).ToLowerInvariant()) = k.Text
                Next
            End If
            ' ORDER BY: SQL Server sorts NULLs first
            Dim ob = o.FindIndex(Function(x) IsKw(x, "ORDER"))
            If ob >= 0 AndAlso ob + 1 < o.Count AndAlso IsKw(o(ob + 1), "BY") Then
                For i = o.Count - 1 To ob + 2 Step -1
                    If top AndAlso o(i).Kind = "i"c AndAlso aliases.ContainsKey(o(i).Text) Then o(i) = Raw(aliases(o(i).Text))
                    If i = o.Count - 1 OrElse o(i + 1).Kind = ","c Then
                        If IsKw(o(i), "DESC") Then
                            o.Insert(i + 1, Raw("NULLS LAST"))
                        Else
                            o.Insert(i + 1, Raw("NULLS FIRST"))
                        End If
                    End If
                Next
            End If
            If limit IsNot Nothing Then o.Add(Raw("LIMIT " & limit))
            ' UPDATE TOP (n) t SET ... WHERE c
            If o.Count > 3 AndAlso IsKw(o(0), "UPDATE") AndAlso IsKw(o(1), "TOP") Then
                Dim n = o(2).Text, tbl = o(3).Text
                o.RemoveRange(1, 2)
                Dim w = o.FindIndex(Function(x) IsKw(x, "WHERE"))
                Dim cond = If(w < 0, "", "WHERE " & Join(o.Skip(w + 1)))
                If w >= 0 Then o.RemoveRange(w, o.Count - w)
                o.Add(Raw($"WHERE ctid IN (SELECT ctid FROM {tbl} {cond} LIMIT {n})"))
            End If
            ' INSERT ... OUTPUT Inserted.x VALUES -> RETURNING
            Dim op = o.FindIndex(Function(x) IsKw(x, "OUTPUT"))
            ' Only INSERT gets its OUTPUT clause rewritten; OUTPUT on UPDATE or DELETE is left
            ' untranslated.
            If op > 0 AndAlso IsKw(o(0), "INSERT") Then
                Dim e = o.FindIndex(op, Function(x) IsKw(x, "VALUES", "SELECT", "DEFAULT"))
                Dim cols = SplitTop(o.GetRange(op + 1, e - op - 1), ","c).Select(Function(c) Regex.Replace(Join(c), "^inserted\.", "") & " AS """ & c.Last().Orig & """")
                o.RemoveRange(op, e - op)
                o.Add(Raw("RETURNING " & String.Join(", ", cols)))
            End If
            Return o
        End Function
    End Module
End Namespace
