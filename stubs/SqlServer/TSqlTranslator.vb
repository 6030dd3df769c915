' Part of the SQL Server stand-in (stubs/SqlServer): turns the T-SQL the program and the schema
' scripts send into MariaDB SQL that means the same. The session it runs in uses
' sql_mode NO_BACKSLASH_ESCAPES,IGNORE_SPACE (no STRICT) and a utf8mb4 case-insensitive collation.
' The batch is tokenized (strings, [names], comments, parentheses); text inside literals is only
' re-quoted, except for date literals met in a date context, which are written as ISO dates.
' "+" and "/" need the types of their operands: the column types come from MariaDB's information_schema
' (read once, at the first statement) and from every CREATE TABLE that passes through Translate.
Public Module TSql

    Private Class Tok
        Public Kind As Char    ' w word, q quoted name, s string, n number, o operator, _ space, v variable, g group, r raw
        Public Text As String
        Public Items As List(Of Tok)
        Public Ty As String    ' type of a rewritten function call: t text, i integer, n decimal, d date
        Sub New(k As Char, t As String, Optional ty As String = Nothing)
            Kind = k : Text = t : Me.Ty = ty
        End Sub
        Function W(s As String) As Boolean
            Return Kind = "w"c AndAlso String.Equals(Text, s, StringComparison.OrdinalIgnoreCase)
        End Function
        Function O(s As String) As Boolean
            Return Kind = "o"c AndAlso Text = s
        End Function
    End Class

    ' one operand or operator of an expression
    Private Class El
        Public Ws As New List(Of Tok)
        Public Toks As New List(Of Tok)
        Public Op As String
        Public Ty As String = "?"
        Public Lit As Tok
    End Class

    Private ReadOnly Kinds As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
    Private ReadOnly TableCols As New Dictionary(Of String, List(Of String))(StringComparer.OrdinalIgnoreCase)
    <ThreadStatic> Private Aliases As Dictionary(Of String, String)   ' alias or name -> table, for the statement at hand

    Private ReadOnly SepWords As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase) From {
        "select", "from", "where", "and", "or", "not", "on", "as", "then", "else", "when", "case", "end", "between",
        "in", "is", "like", "order", "group", "by", "having", "union", "all", "distinct", "top", "values", "set",
        "join", "inner", "left", "right", "full", "outer", "cross", "into", "insert", "update", "delete", "exists",
        "asc", "desc", "with", "limit", "percent", "escape", "collate", "except", "intersect", "any", "some", "default"}
    Private ReadOnly CmpOps As String() = {"=", "<", ">", "<=", ">=", "<>", "!=", "!<", "!>"}
    Private ReadOnly ArOps As String() = {"+", "-", "*", "/", "%", "&", "|", "^", " DIV "}
    Private ReadOnly TextFns As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase) From {
        "concat", "substring", "left", "right", "upper", "lower", "ltrim", "rtrim", "trim", "replace", "reverse",
        "space", "repeat", "replicate", "date_format", "format", "lpad", "rpad", "char", "str", "stuff", "nchar"}
    Private ReadOnly IntFns As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase) From {
        "count", "count_big", "len", "char_length", "length", "datalength", "locate", "charindex", "datediff",
        "year", "month", "day", "datepart", "timestampdiff", "sign", "dayofweek", "ascii", "unicode"}
    Private ReadOnly DateFns As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase) From {
        "getdate", "now", "date_add", "dateadd", "str_to_date", "curdate", "eomonth", "last_day", "sysdatetime"}
    Private ReadOnly ArgFns As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase) From {
        "sum", "max", "min", "avg", "abs", "round", "floor", "ceiling", "coalesce", "isnull", "ifnull", "nullif"}

    ''' <summary>Records the type of a column (the server calls it for each row of information_schema.columns).</summary>
    Public Sub AddColumn(ByVal table As String, ByVal column As String, ByVal sqlType As String)
        Dim t = sqlType.ToLowerInvariant()
        Dim k = If(t.Contains("char") OrElse t.Contains("text"), "t", If(t.Contains("date") OrElse t.Contains("time"), "d",
                If(t.Contains("int") OrElse t = "bit", "i", If(t.Contains("dec") OrElse t.Contains("num") OrElse t.Contains("money") OrElse
                t.Contains("float") OrElse t.Contains("real") OrElse t.Contains("double"), "n", "?"))))
        SyncLock Kinds
            Dim old As String = Nothing
            If Kinds.TryGetValue(column, old) AndAlso old <> k Then Kinds(column) = "?" Else Kinds(column) = k
            Kinds(table & "." & column) = k
            Dim l As List(Of String) = Nothing
            If Not TableCols.TryGetValue(table, l) Then l = New List(Of String) : TableCols(table) = l
            If Not l.Contains(column, StringComparer.OrdinalIgnoreCase) Then l.Add(column)
        End SyncLock
    End Sub

    ' the type of a column reference: alias.col through the statement's tables, a bare name by its one kind
    Private Function ColKind(qual As String, col As String) As String
        Dim k = KindOf(col)
        Dim tb As String = Nothing
        If qual IsNot Nothing Then
            If Aliases IsNot Nothing AndAlso Aliases.TryGetValue(qual, tb) Then qual = tb
            Dim q = KindOf(qual & "." & col)
            Return If(q = "?", k, q)
        End If
        If k <> "?" OrElse Aliases Is Nothing Then Return k
        Dim found = Aliases.Values.Distinct(StringComparer.OrdinalIgnoreCase).Select(Function(x) KindOf(x & "." & col)).Where(Function(x) x <> "?").Distinct().ToList()
        Return If(found.Count = 1, found(0), "?")
    End Function

    Private Sub Tables(l As List(Of Tok))
        For i = 0 To l.Count - 1
            If l(i).Kind = "g"c Then Tables(l(i).Items)
            If Not (l(i).W("from") OrElse l(i).W("join") OrElse l(i).W("update") OrElse l(i).W("into")) Then Continue For
            Dim n = Sig(l, i + 1)
            Dim name As String = Nothing
            While n < l.Count AndAlso (l(n).Kind = "w"c OrElse l(n).Kind = "q"c) AndAlso Not SepWords.Contains(l(n).Text)
                name = l(n).Text
                n = Sig(l, n + 1)
                If n < l.Count AndAlso l(n).O(".") Then n = Sig(l, n + 1) Else Exit While
            End While
            If name Is Nothing Then Continue For
            Aliases(name) = name
            If n < l.Count AndAlso l(n).W("as") Then n = Sig(l, n + 1)
            If n < l.Count AndAlso (l(n).Kind = "q"c OrElse (l(n).Kind = "w"c AndAlso Not SepWords.Contains(l(n).Text) AndAlso Not l(n).W("on"))) Then Aliases(l(n).Text) = name
        Next
    End Sub

    Private Function KindOf(ByVal name As String) As String
        SyncLock Kinds
            Dim k As String = Nothing
            Return If(Kinds.TryGetValue(name, k), k, "?")
        End SyncLock
    End Function

    Private loaded As Boolean

    Private Sub LoadColumns()
        SyncLock Kinds
            If loaded Then Return
            loaded = True
        End SyncLock
        Try
            Using con = Program.OpenMariaDb(""), cmd As New MySqlConnector.MySqlCommand("SELECT table_name, column_name, data_type FROM information_schema.columns " &
                    "WHERE table_schema NOT IN ('mysql','information_schema','performance_schema','sys')", con), rd = cmd.ExecuteReader()
                While rd.Read()
                    AddColumn(rd.GetString(0), rd.GetString(1), rd.GetString(2))
                End While
            End Using
        Catch ex As Exception
            Console.WriteLine("column types not read: " & ex.Message)
        End Try
    End Sub

    Public Function Translate(ByVal sql As String) As String
        If sql Is Nothing Then Return sql
        If Not loaded Then LoadColumns()
        Dim toks = Lex(sql)
        Dim i = 0
        Dim tree = Nest(toks, i, True)
        Dim parts As New List(Of String)
        For Each st In Split(tree)
            Dim s = DoStatement(st)
            If s.Trim().Length > 0 Then parts.Add(s.Trim())
        Next
        Return String.Join(";" & vbLf, parts)
    End Function

    ' ---------- tokens ----------

    Private Function IsWordChar(c As Char) As Boolean
        Return Char.IsLetterOrDigit(c) OrElse c = "_"c OrElse c = "#"c OrElse c = "$"c OrElse (AscW(c) > 127 AndAlso Not Char.IsWhiteSpace(c))
    End Function

    Private Function Lex(s As String) As List(Of Tok)
        Dim r As New List(Of Tok)
        Dim i = 0, n = s.Length
        While i < n
            Dim c = s(i)
            Dim j = i + 1
            If Char.IsWhiteSpace(c) Then
                While j < n AndAlso Char.IsWhiteSpace(s(j))
                    j += 1
                End While
                r.Add(New Tok("_"c, s.Substring(i, j - i)))
            ElseIf c = "-"c AndAlso j < n AndAlso s(j) = "-"c Then
                While j < n AndAlso s(j) <> ControlChars.Lf
                    j += 1
                End While
                r.Add(New Tok("_"c, " "))
            ElseIf c = "/"c AndAlso j < n AndAlso s(j) = "*"c Then
                Dim depth = 1
                j += 1
                While j < n AndAlso depth > 0
                    If s(j) = "/"c AndAlso j + 1 < n AndAlso s(j + 1) = "*"c Then
                        depth += 1 : j += 1
                    ElseIf s(j) = "*"c AndAlso j + 1 < n AndAlso s(j + 1) = "/"c Then
                        depth -= 1 : j += 1
                    End If
                    j += 1
                End While
                r.Add(New Tok("_"c, " "))
            ElseIf c = "'"c OrElse ((c = "N"c OrElse c = "n"c) AndAlso j < n AndAlso s(j) = "'"c) Then
                If c <> "'"c Then j += 1
                Dim sb As New StringBuilder
                While j < n
                    If s(j) = "'"c Then
                        If j + 1 < n AndAlso s(j + 1) = "'"c Then
                            sb.Append("'"c) : j += 2 : Continue While
                        End If
                        j += 1 : Exit While
                    End If
                    sb.Append(s(j)) : j += 1
                End While
                r.Add(New Tok("s"c, sb.ToString()))
            ElseIf c = "["c OrElse c = """"c OrElse c = "`"c Then
                Dim close = If(c = "["c, "]"c, c)
                Dim sb As New StringBuilder
                While j < n
                    If s(j) = close Then
                        If j + 1 < n AndAlso s(j + 1) = close Then
                            sb.Append(close) : j += 2 : Continue While
                        End If
                        j += 1 : Exit While
                    End If
                    sb.Append(s(j)) : j += 1
                End While
                r.Add(New Tok("q"c, sb.ToString()))
            ElseIf Char.IsDigit(c) OrElse (c = "."c AndAlso j < n AndAlso Char.IsDigit(s(j))) Then
                If c = "0"c AndAlso j < n AndAlso (s(j) = "x"c OrElse s(j) = "X"c) Then
                    j += 1
                    While j < n AndAlso Uri.IsHexDigit(s(j))
                        j += 1
                    End While
                Else
                    While j < n AndAlso (Char.IsDigit(s(j)) OrElse s(j) = "."c)
                        j += 1
                    End While
                    If j + 1 < n AndAlso (s(j) = "e"c OrElse s(j) = "E"c) AndAlso (Char.IsDigit(s(j + 1)) OrElse
                        ((s(j + 1) = "+"c OrElse s(j + 1) = "-"c) AndAlso j + 2 < n AndAlso Char.IsDigit(s(j + 2)))) Then
                        j += 2
                        While j < n AndAlso Char.IsDigit(s(j))
                            j += 1
                        End While
                    End If
                End If
                r.Add(New Tok("n"c, s.Substring(i, j - i)))
            ElseIf c = "@"c Then
                While j < n AndAlso (s(j) = "@"c OrElse IsWordChar(s(j)))
                    j += 1
                End While
                r.Add(New Tok("v"c, s.Substring(i, j - i)))
            ElseIf IsWordChar(c) Then
                While j < n AndAlso IsWordChar(s(j))
                    j += 1
                End While
                r.Add(New Tok("w"c, s.Substring(i, j - i)))
            Else
                If j < n AndAlso Array.IndexOf({"<>", "!=", "<=", ">=", "!<", "!>", "||", "::"}, s.Substring(i, 2)) >= 0 Then j += 1
                r.Add(New Tok("o"c, s.Substring(i, j - i)))
            End If
            i = j
        End While
        Return r
    End Function

    Private Function Nest(toks As List(Of Tok), ByRef i As Integer, top As Boolean) As List(Of Tok)
        Dim r As New List(Of Tok)
        While i < toks.Count
            Dim t = toks(i)
            i += 1
            If t.O("(") Then
                Dim g As New Tok("g"c, "")
                g.Items = Nest(toks, i, False)
                r.Add(g)
            ElseIf t.O(")") AndAlso Not top Then
                Return r
            Else
                r.Add(t)
            End If
        End While
        Return r
    End Function

    Private Function Render(l As List(Of Tok)) As String
        Dim sb As New StringBuilder
        For Each t In l
            Select Case t.Kind
                Case "g"c : sb.Append("(").Append(Render(t.Items)).Append(")")
                Case "q"c : sb.Append("`").Append(t.Text.Replace("`", "``")).Append("`")
                Case "s"c : sb.Append("'").Append(t.Text.Replace("'", "''")).Append("'")
                Case Else : sb.Append(t.Text)
            End Select
        Next
        Return sb.ToString()
    End Function

    Private Function Sig(l As List(Of Tok), i As Integer) As Integer
        While i < l.Count AndAlso l(i).Kind = "_"c
            i += 1
        End While
        Return i
    End Function

    Private Function SigBack(l As List(Of Tok), i As Integer) As Integer
        While i >= 0 AndAlso l(i).Kind = "_"c
            i -= 1
        End While
        Return i
    End Function

    Private Function Args(l As List(Of Tok)) As List(Of List(Of Tok))
        Dim r As New List(Of List(Of Tok)) From {New List(Of Tok)}
        For Each t In l
            If t.O(",") Then r.Add(New List(Of Tok)) Else r(r.Count - 1).Add(t)
        Next
        Return r
    End Function

    Private Function Trimmed(l As List(Of Tok)) As List(Of Tok)
        Dim a = Sig(l, 0), b = SigBack(l, l.Count - 1)
        Return If(b < a, New List(Of Tok), l.GetRange(a, b - a + 1))
    End Function

    Private Function Lone(l As List(Of Tok)) As Tok
        Dim t = Trimmed(l)
        Return If(t.Count = 1, t(0), Nothing)
    End Function

    ' ---------- statements ----------

    Private Function Split(tree As List(Of Tok)) As List(Of List(Of Tok))
        Dim r As New List(Of List(Of Tok))
        Dim cur As New List(Of Tok)
        Dim kind As String = Nothing, valuesSeen = False
        Dim prev As Tok = Nothing
        For i = 0 To tree.Count - 1
            Dim t = tree(i)
            Dim brk = False, keep = True
            If t.O(";") Then
                brk = True : keep = False
            ElseIf t.W("go") AndAlso (i = 0 OrElse (tree(i - 1).Kind = "_"c AndAlso tree(i - 1).Text.Contains(vbLf))) AndAlso
                    (i = tree.Count - 1 OrElse (tree(i + 1).Kind = "_"c AndAlso tree(i + 1).Text.Contains(vbLf))) Then
                brk = True : keep = False
            ElseIf t.Kind = "w"c AndAlso kind IsNot Nothing AndAlso Not (prev IsNot Nothing AndAlso (prev.W("on") OrElse prev.W("or"))) Then
                Dim w = t.Text.ToLowerInvariant()
                If Array.IndexOf({"insert", "update", "delete", "create", "drop", "alter", "truncate"}, w) >= 0 Then
                    brk = True
                ElseIf w = "select" AndAlso (Array.IndexOf({"update", "delete", "drop", "alter", "truncate"}, kind) >= 0 OrElse
                        (kind = "insert" AndAlso valuesSeen) OrElse (kind = "create" AndAlso prev IsNot Nothing AndAlso prev.Kind = "g"c AndAlso Not cur.Any(Function(x) x.W("as")))) Then
                    brk = True
                End If
            End If
            If brk Then
                r.Add(cur) : cur = New List(Of Tok) : kind = Nothing : valuesSeen = False : prev = Nothing
            End If
            If keep Then
                cur.Add(t)
                If t.Kind <> "_"c Then
                    If kind Is Nothing AndAlso t.Kind = "w"c Then kind = t.Text.ToLowerInvariant()
                    If t.W("values") Then valuesSeen = True
                    prev = t
                End If
            End If
        Next
        r.Add(cur)
        Return r
    End Function

    Private Function DoStatement(st As List(Of Tok)) As String
        Dim f = Sig(st, 0)
        If f >= st.Count Then Return ""
        Dim kind = If(st(f).Kind = "w"c, st(f).Text.ToLowerInvariant(), "")
        If kind = "create" Then LearnTable(st)
        Fix(st, kind = "create" OrElse kind = "alter" OrElse kind = "declare")
        Aliases = New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
        Tables(st)
        Level(st, True, kind)
        Return Render(st)
    End Function

    Private Sub LearnTable(st As List(Of Tok))
        Dim i = Sig(st, Sig(st, 0) + 1)
        If i >= st.Count OrElse Not st(i).W("table") Then Return
        Dim name As String = Nothing
        i = Sig(st, i + 1)
        While i < st.Count AndAlso st(i).Kind <> "g"c
            If st(i).Kind = "w"c OrElse st(i).Kind = "q"c Then name = st(i).Text
            i += 1
        End While
        If name Is Nothing OrElse i >= st.Count Then Return
        For Each d In Args(st(i).Items)
            Dim s = Trimmed(d).Where(Function(x) x.Kind <> "_"c).ToList()
            If s.Count >= 2 AndAlso (s(0).Kind = "w"c OrElse s(0).Kind = "q"c) AndAlso s(1).Kind = "w"c AndAlso
                Array.IndexOf({"constraint", "primary", "unique", "foreign", "check", "index", "key"}, s(0).Text.ToLowerInvariant()) < 0 Then
                AddColumn(name, s(0).Text, s(1).Text)
            End If
        Next
    End Sub

    ' token-level fixes, at every depth: dbo., !< !>, table hints, and the DDL vocabulary
    Private Sub Fix(l As List(Of Tok), ddl As Boolean)
        Dim i = 0
        While i < l.Count
            Dim t = l(i)
            If t.Kind = "g"c Then Fix(t.Items, ddl)
            If (t.W("dbo") OrElse (t.Kind = "q"c AndAlso t.Text.Equals("dbo", StringComparison.OrdinalIgnoreCase))) AndAlso
                    i + 1 < l.Count AndAlso l(i + 1).O(".") Then
                l.RemoveRange(i, 2) : Continue While
            End If
            If t.O("!<") Then t.Text = ">="
            If t.O("!>") Then t.Text = "<="
            ' MariaDB's LAST_INSERT_ID() differs from SQL Server's @@IDENTITY in two ways. After a
            ' multi-row INSERT it gives the first generated id, where SQL Server gives the last.
            ' In a session that has inserted nothing it gives 0, where SQL Server gives NULL.
            If t.Kind = "v"c AndAlso t.Text.Equals("@@identity", StringComparison.OrdinalIgnoreCase) Then l(i) = New Tok("r"c, "LAST_INSERT_ID()", "i")
            Dim nx = Sig(l, i + 1)
            ' NOLOCK and READUNCOMMITTED hints are removed. The session here runs at READ
            ' COMMITTED, so these reads see only committed rows, unlike SQL Server, where the hint
            ' reads uncommitted data.
            If t.W("with") AndAlso nx < l.Count AndAlso l(nx).Kind = "g"c AndAlso l(nx).Items.Any(Function(x) x.W("nolock") OrElse x.W("readuncommitted")) Then
                l.RemoveRange(i, nx - i + 1) : Continue While
            End If
            If ddl Then
                Dim w = If(t.Kind = "w"c, t.Text.ToLowerInvariant(), "")
                Dim g = If(nx < l.Count AndAlso l(nx).Kind = "g"c, l(nx), Nothing)
                If (w = "varchar" OrElse w = "nvarchar" OrElse w = "varbinary") AndAlso g IsNot Nothing AndAlso g.Items.Any(Function(x) x.W("max")) Then
                    t.Text = If(w = "varbinary", "longblob", "longtext") : l.RemoveRange(i + 1, nx - i) : Continue While
                End If
                Select Case w
                    Case "nvarchar" : t.Text = "varchar"
                    Case "nchar" : t.Text = "char"
                    Case "ntext" : t.Text = "longtext"
                    Case "image" : t.Text = "longblob"
                    ' DATETIME without a precision keeps whole seconds in MariaDB. A datetime2
                    ' value therefore loses the fraction SQL Server keeps (up to 7 digits). A
                    ' smalldatetime is not rounded to the minute as SQL Server does.
                    Case "datetime2", "smalldatetime" : t.Text = "datetime"
                    Case "money" : t.Text = "decimal(19,4)"
                    Case "smallmoney" : t.Text = "decimal(10,4)"
                    Case "uniqueidentifier" : t.Text = "char(36)"
                    ' A tinyint holds 0 to 255, so storing 5 keeps 5 here. SQL Server's bit stores
                    ' any nonzero value as 1.
                    Case "bit" : t.Text = "tinyint"
                    Case "clustered", "nonclustered" : l.RemoveAt(i) : Continue While
                    Case "identity"
                        ' The seed and increment of IDENTITY(seed, increment) are dropped.
                        ' Numbering therefore starts at 1 and steps by 1, whereas SQL Server would
                        ' start IDENTITY(100,5) at 100 and step by 5.
                        t.Text = "AUTO_INCREMENT"
                        If g IsNot Nothing Then l.RemoveRange(i + 1, nx - i)
                    Case "textimage_on", "on"
                        Dim n2 = Sig(l, nx + 1)
                        If nx < l.Count AndAlso (l(nx).W("primary") OrElse (l(nx).Kind = "q"c AndAlso l(nx).Text.Equals("primary", StringComparison.OrdinalIgnoreCase))) AndAlso
                                Not (n2 < l.Count AndAlso l(n2).W("key")) Then
                            l.RemoveRange(i, nx - i + 1) : Continue While
                        End If
                    Case "collate"
                        ' Column and expression collations are discarded, so everything compares
                        ' under the session's case-insensitive utf8mb4 collation. A case-sensitive
                        ' SQL Server collation is not honoured.
                        If nx < l.Count Then l.RemoveRange(i, nx - i + 1) : Continue While
                    Case "constraint"
                        Dim n2 = Sig(l, nx + 1)
                        If n2 < l.Count AndAlso l(n2).W("default") Then l.RemoveRange(i, n2 - i) : Continue While
                    Case "alter"
                        Dim p = SigBack(l, i - 1)
                        If p >= 0 AndAlso l(p).W("or") Then t.Text = "REPLACE"
                End Select
            End If
            i += 1
        End While
    End Sub

    ' ---------- one level of parentheses ----------

    Private Sub Level(l As List(Of Tok), top As Boolean, kind As String)
        For Each t In l
            If t.Kind = "g"c Then Level(t.Items, False, kind)
        Next
        Funcs(l)
        Dim x = XRange(l, 0, l.Count)
        l.Clear() : l.AddRange(x)
        Tops(l)
        For k = 0 To l.Count - 1
            If l(k).W("select") Then StarFix(l, k)
        Next
        If top AndAlso kind = "select" Then SelectList(l)
        If top AndAlso kind = "insert" Then InsertDates(l)
        If top AndAlso kind = "delete" Then
            Dim n = Sig(l, Sig(l, 0) + 1)
            If n < l.Count AndAlso Not l(n).W("from") AndAlso Not l(n).W("top") Then l.Insert(n, New Tok("r"c, "FROM "))
        End If
    End Sub

    Private Function Fn(name As String, ty As String, ParamArray parts() As Object) As List(Of Tok)
        Dim g As New Tok("g"c, "") With {.Items = New List(Of Tok)}
        For Each p In parts
            If TypeOf p Is String Then
                g.Items.Add(New Tok("r"c, CStr(p)))
            Else
                g.Items.AddRange(Trimmed(DirectCast(p, List(Of Tok))))
            End If
        Next
        Return New List(Of Tok) From {New Tok("w"c, name, ty), g}
    End Function

    Private Function Unit(a As List(Of Tok)) As String
        Dim t = Lone(a)
        Dim p = If(t Is Nothing, "", t.Text.ToLowerInvariant())
        Select Case p
            Case "year", "yy", "yyyy" : Return "YEAR"
            Case "quarter", "qq", "q" : Return "QUARTER"
            Case "month", "mm", "m" : Return "MONTH"
            Case "week", "wk", "ww" : Return "WEEK"
            Case "hour", "hh" : Return "HOUR"
            Case "minute", "mi", "n" : Return "MINUTE"
            Case "second", "ss", "s" : Return "SECOND"
            ' Milliseconds map to MICROSECOND. DATEPART(ms, x) thus yields 0 to 999999 here rather
            ' than SQL Server's 0 to 999. DATEADD stays consistent only because the amount is
            ' multiplied by 1000 at the call site.
            Case "millisecond", "ms", "microsecond", "mcs" : Return "MICROSECOND"
            ' Any unlisted part falls to DAY, including weekday, dw, dayofyear, dy and nanosecond.
            ' DATEPART(weekday, d) therefore returns the day of the month instead of SQL Server's
            ' weekday number.
            Case Else : Return "DAY"
        End Select
    End Function

    ' a date argument: a literal is made an ISO datetime
    Private Function DateArg(a As List(Of Tok)) As List(Of Tok)
        Dim t = Lone(a)
        If t Is Nothing OrElse t.Kind <> "s"c Then Return a
        DateFix(t)
        Return Fn("CAST", "d", a, " AS DATETIME")
    End Function

    Private Function CastType(tt As List(Of Tok), ByRef ty As String) As String
        Dim s = Trimmed(tt)
        If s.Count = 0 Then ty = "?" : Return "CHAR"
        Dim w = s(0).Text.ToLowerInvariant()
        Dim g = s.FirstOrDefault(Function(x) x.Kind = "g"c)
        Dim len = If(g Is Nothing, "", Render(g.Items).Trim())
        Select Case w
            Case "varchar", "nvarchar", "char", "nchar", "text", "ntext"
                ty = "t"
                If len = "" Then Return If(w.EndsWith("text"), "CHAR", "CHAR(30)")
                Return If(len.Equals("max", StringComparison.OrdinalIgnoreCase), "CHAR", "CHAR(" & len & ")")
            ' SIGNED is a 64-bit integer, so a value beyond the int range does not raise the
            ' overflow error SQL Server gives. MariaDB also rounds a decimal (2.7 becomes 3),
            ' where SQL Server truncates it to 2.
            Case "int", "bigint", "smallint", "tinyint", "bit" : ty = "i" : Return "SIGNED"
            Case "decimal", "numeric" : ty = "n" : Return If(len = "", "DECIMAL(18,0)", "DECIMAL(" & len & ")")
            Case "money", "smallmoney" : ty = "n" : Return "DECIMAL(19,4)"
            Case "float", "real" : ty = "n" : Return "DOUBLE"
            Case "date" : ty = "d" : Return "DATE"
            Case "time" : ty = "d" : Return "TIME"
            ' Every unlisted target type becomes DATETIME, for example uniqueidentifier, varbinary
            ' or datetimeoffset. SQL Server converts to the named type instead.
            Case Else : ty = "d" : Return "DATETIME"
        End Select
    End Function

    Private Function StyleFormat(style As String) As String
        Select Case style
            Case "1" : Return "%m/%d/%y"
            Case "101" : Return "%m/%d/%Y"
            Case "3" : Return "%d/%m/%y"
            Case "103" : Return "%d/%m/%Y"
            Case "4" : Return "%d.%m.%y"
            Case "104" : Return "%d.%m.%Y"
            Case "5" : Return "%d-%m-%y"
            Case "105" : Return "%d-%m-%Y"
            Case "8", "108" : Return "%H:%i:%s"
            Case "10" : Return "%m-%d-%y"
            Case "110" : Return "%m-%d-%Y"
            Case "11" : Return "%y/%m/%d"
            Case "111" : Return "%Y/%m/%d"
            Case "12" : Return "%y%m%d"
            Case "112" : Return "%Y%m%d"
            Case "23" : Return "%Y-%m-%d"
            Case "20", "120" : Return "%Y-%m-%d %H:%i:%s"
            ' MariaDB's %f prints six digits (microseconds). SQL Server's styles 21, 121 and 126
            ' show milliseconds, with three digits.
            Case "21", "121", "25" : Return "%Y-%m-%d %H:%i:%s.%f"
            Case "126" : Return "%Y-%m-%dT%H:%i:%s.%f"
            ' Unlisted styles such as 106 or 113 return Nothing. CONVERT then falls back to a
            ' plain CAST, so the style is ignored rather than applied as SQL Server does.
            Case Else : Return Nothing
        End Select
    End Function

    ' .NET custom date pattern -> DATE_FORMAT pattern
    Private Function NetFormat(p As String) As String
        Dim sb As New StringBuilder
        Dim i = 0
        While i < p.Length
            Dim c = p(i)
            Dim j = i
            While j < p.Length AndAlso p(j) = c
                j += 1
            End While
            Dim n = j - i
            Select Case c
                Case "d"c : sb.Append(If(n = 1, "%e", If(n = 2, "%d", If(n = 3, "%a", "%W"))))
                Case "M"c : sb.Append(If(n = 1, "%c", If(n = 2, "%m", If(n = 3, "%b", "%M"))))
                Case "y"c : sb.Append(If(n <= 2, "%y", "%Y"))
                Case "H"c : sb.Append(If(n = 1, "%k", "%H"))
                Case "h"c : sb.Append(If(n = 1, "%l", "%h"))
                Case "m"c : sb.Append("%i")
                Case "s"c : sb.Append("%s")
                Case "f"c, "F"c : sb.Append("%f")
                Case "t"c : sb.Append("%p")
                Case "%"c : sb.Append("%%")
                Case "\"c
                    If i + 1 < p.Length Then sb.Append(p(i + 1))
                    j = i + 2
                Case "'"c, """"c
                    Dim e = p.IndexOf(c, i + 1)
                    If e < 0 Then e = p.Length
                    sb.Append(p.Substring(i + 1, e - i - 1).Replace("%", "%%"))
                    j = e + 1
                Case Else : sb.Append(c, n)
            End Select
            i = j
        End While
        Return sb.ToString()
    End Function

    Private Sub Funcs(l As List(Of Tok))
        Dim i = 0
        While i < l.Count
            Dim t = l(i)
            Dim gi = Sig(l, i + 1)
            If t.Kind <> "w"c OrElse t.Ty IsNot Nothing OrElse gi >= l.Count OrElse l(gi).Kind <> "g"c Then i += 1 : Continue While
            Dim p = SigBack(l, i - 1)
            If p >= 0 AndAlso l(p).O(".") Then i += 1 : Continue While
            Dim a = Args(l(gi).Items)
            Dim r As List(Of Tok) = Nothing
            Dim ty As String = Nothing
            Select Case t.Text.ToLowerInvariant()
                Case "cast"
                    Dim ai = l(gi).Items.FindLastIndex(Function(x) x.W("as"))
                    If ai > 0 Then
                        Dim tt = CastType(l(gi).Items.GetRange(ai + 1, l(gi).Items.Count - ai - 1), ty)
                        Dim x = l(gi).Items.GetRange(0, ai)
                        If ty = "d" AndAlso Lone(x) IsNot Nothing AndAlso Lone(x).Kind = "s"c Then DateFix(Lone(x))
                        r = Fn("CAST", ty, x, " AS " & tt)
                    End If
                Case "convert"
                    If a.Count >= 2 Then
                        Dim tt = CastType(a(0), ty)
                        Dim st = If(a.Count > 2 AndAlso Lone(a(2)) IsNot Nothing, Lone(a(2)).Text, "")
                        Dim fmt = StyleFormat(st)
                        If ty = "t" AndAlso fmt IsNot Nothing Then
                            r = Fn("DATE_FORMAT", "t", a(1), ", '" & fmt & "'")
                            If tt <> "CHAR" AndAlso tt <> "CHAR(30)" Then r = Fn("LEFT", "t", r, ", " & tt.Substring(5).TrimEnd(")"c))
                        ElseIf ty = "d" AndAlso fmt IsNot Nothing Then
                            r = Fn("STR_TO_DATE", "d", a(1), ", '" & fmt & "'")
                        Else
                            If ty = "d" AndAlso Lone(a(1)) IsNot Nothing AndAlso Lone(a(1)).Kind = "s"c Then DateFix(Lone(a(1)))
                            r = Fn("CAST", ty, a(1), " AS " & tt)
                        End If
                    End If
                Case "dateadd"
                    If a.Count = 3 Then
                        Dim pt = If(Lone(a(0)) Is Nothing, "", Lone(a(0)).Text.ToLowerInvariant())
                        r = Fn("DATE_ADD", "d", DateArg(a(2)), ", INTERVAL (", a(1), If(pt = "ms" OrElse pt = "millisecond", ")*1000 ", ") ") & Unit(a(0)))
                    End If
                Case "datediff"
                    If a.Count = 3 Then
                        Dim u = Unit(a(0))
                        Dim x = DateArg(a(1)), y = DateArg(a(2))
                        If u = "DAY" Then
                            r = Fn("DATEDIFF", "i", y, ", ", x)
                        ElseIf u = "YEAR" Then
                            r = Fn("", "i", Fn("YEAR", "i", y), " - ", Fn("YEAR", "i", x))
                        ElseIf u = "MONTH" Then
                            r = Fn("PERIOD_DIFF", "i", Fn("EXTRACT", "i", "YEAR_MONTH FROM ", y), ", ", Fn("EXTRACT", "i", "YEAR_MONTH FROM ", x))
                        Else
                            ' TIMESTAMPDIFF counts whole units elapsed, while SQL Server's
                            ' DATEDIFF counts unit boundaries crossed. For example, hours from
                            ' 10:59 to 11:01 give 0 here but 1 on SQL Server. The same gap affects
                            ' QUARTER, WEEK and the time units.
                            r = Fn("TIMESTAMPDIFF", "i", u & ", ", x, ", ", y)
                        End If
                    End If
                Case "datepart"
                    If a.Count = 2 Then r = Fn("EXTRACT", "i", Unit(a(0)) & " FROM ", DateArg(a(1)))
                ' NOW() without a precision returns whole seconds. SQL Server's GETDATE keeps
                ' milliseconds and SYSDATETIME keeps 7 fractional digits.
                Case "getdate", "sysdatetime", "current_timestamp" : r = Fn("NOW", "d")
                Case "getutcdate" : r = Fn("UTC_TIMESTAMP", "d")
                ' IFNULL takes the wider type of its two arguments. SQL Server's ISNULL returns
                ' the type of the first argument, so ISNULL on a varchar(2) column with 'abcdef'
                ' gives 'ab' there but 'abcdef' here.
                Case "isnull" : t.Text = "IFNULL"
                Case "len" : r = Fn("CHAR_LENGTH", "i", Fn("RTRIM", "t", l(gi).Items))
                ' MariaDB's LENGTH counts UTF-8 bytes. SQL Server's DATALENGTH counts 2 bytes per
                ' character for nvarchar, so N'abc' gives 6 there and 3 here.
                Case "datalength" : t.Text = "LENGTH" : t.Ty = "i"
                Case "charindex" : t.Text = "LOCATE" : t.Ty = "i"
                Case "replicate" : t.Text = "REPEAT" : t.Ty = "t"
                Case "iif" : t.Text = "IF"
                Case "newid" : t.Text = "UUID" : t.Ty = "t"
                ' The table argument of IDENT_CURRENT is ignored. The result is this session's
                ' last insert id, whereas SQL Server gives the last identity of the named table
                ' from any session.
                Case "scope_identity", "ident_current" : r = Fn("LAST_INSERT_ID", "i")
                ' MariaDB's LAST_DAY takes one argument, so the optional month offset SQL Server's
                ' EOMONTH accepts is carried over and fails.
                Case "eomonth" : t.Text = "LAST_DAY" : t.Ty = "d"
                Case "format"
                    Dim pt = If(a.Count >= 2, Lone(a(1)), Nothing)
                    If pt IsNot Nothing AndAlso pt.Kind = "s"c Then
                        Dim m = Regex.Match(pt.Text, "^[NnFf](\d*)$")
                        If m.Success Then
                            r = Fn("FORMAT", "t", a(0), ", " & If(m.Groups(1).Value = "", "2", m.Groups(1).Value))
                            If Char.ToUpper(pt.Text(0)) = "F"c Then r = Fn("REPLACE", "t", r, ", ',', ''")
                        Else
                            ' A culture argument to FORMAT is dropped. The "fff" pattern becomes
                            ' %f, which gives six digits where .NET gives three.
                            r = Fn("DATE_FORMAT", "t", a(0), ", '" & NetFormat(pt.Text).Replace("'", "''") & "'")
                        End If
                    End If
            End Select
            If r IsNot Nothing Then
                l.RemoveRange(i, gi - i + 1)
                l.InsertRange(i, r)
                i += r.Count
            Else
                i = gi + 1
            End If
        End While
    End Sub

    ' ---------- expressions: "+" as concatenation, integer division, date literals ----------

    Private Function IsCmp(t As Tok) As Boolean
        Return t.Kind = "o"c AndAlso Array.IndexOf(CmpOps, t.Text) >= 0
    End Function

    Private Function IsSep(l As List(Of Tok), i As Integer) As Boolean
        Dim t = l(i)
        If t.Kind = "o"c Then Return t.Text = "," OrElse t.Text = ";" OrElse IsCmp(t)
        If t.Kind <> "w"c OrElse t.Ty IsNot Nothing OrElse Not SepWords.Contains(t.Text) OrElse t.W("case") Then Return False
        If t.W("left") OrElse t.W("right") Then
            Dim n = Sig(l, i + 1)
            Return Not (n < l.Count AndAlso l(n).Kind = "g"c)
        End If
        Return True
    End Function

    Private Function MatchEnd(l As List(Of Tok), i As Integer, b As Integer) As Integer
        Dim depth = 0
        For j = i To b - 1
            If l(j).W("case") Then depth += 1
            If l(j).W("end") Then
                depth -= 1
                If depth = 0 Then Return j
            End If
        Next
        Return b - 1
    End Function

    Private Function XRange(src As List(Of Tok), a As Integer, b As Integer) As List(Of Tok)
        Dim out As New List(Of Tok)
        Dim i = a
        Dim lastTy = "?", lastLit As Tok = Nothing
        Dim cmpTy As String = Nothing, cmpLit As Tok = Nothing
        Dim betweenLeft = 0, betweenTy = "?", inTy As String = Nothing
        While i < b
            Dim t = src(i)
            If t.Kind = "_"c Then out.Add(t) : i += 1 : Continue While
            If IsSep(src, i) Then
                out.Add(t)
                i += 1
                cmpTy = Nothing : inTy = Nothing
                If IsCmp(t) Then
                    cmpTy = lastTy : cmpLit = lastLit
                ElseIf t.W("between") Then
                    betweenLeft = 2 : betweenTy = lastTy
                ElseIf t.W("in") Then
                    inTy = lastTy
                ElseIf Not (t.W("and") AndAlso betweenLeft > 0) AndAlso Not t.W("not") Then
                    betweenLeft = 0
                End If
                lastTy = "?" : lastLit = Nothing
                Continue While
            End If
            Dim e = i
            While e < b AndAlso (src(e).Kind = "_"c OrElse Not IsSep(src, e))
                If src(e).W("case") Then e = MatchEnd(src, e, b)
                e += 1
            End While
            Dim seg = Segment(src, i, e)
            If seg.Lit IsNot Nothing Then
                If (cmpTy = "d") OrElse (betweenLeft > 0 AndAlso betweenTy = "d") Then DateFix(seg.Lit)
            ElseIf seg.Ty = "d" AndAlso cmpTy IsNot Nothing AndAlso cmpLit IsNot Nothing Then
                DateFix(cmpLit)
            End If
            If inTy = "d" Then
                Dim g = Lone(seg.Toks)
                If g IsNot Nothing AndAlso g.Kind = "g"c Then
                    For Each x In g.Items
                        If x.Kind = "s"c Then DateFix(x)
                    Next
                End If
            End If
            If betweenLeft > 0 Then betweenLeft -= 1
            cmpTy = Nothing : inTy = Nothing
            lastTy = seg.Ty : lastLit = seg.Lit
            out.AddRange(seg.Toks)
            i = e
        End While
        Return out
    End Function

    ' parses src(a..b) as operands joined by arithmetic operators, followed by a tail (an alias)
    Private Function Segment(src As List(Of Tok), a As Integer, b As Integer) As El
        Dim els As New List(Of El)
        Dim i = a
        Dim expect = True
        Dim ws As New List(Of Tok)
        While i < b
            Dim t = src(i)
            If t.Kind = "_"c Then ws.Add(t) : i += 1 : Continue While
            If expect Then
                Dim el As New El With {.Ws = ws}
                Dim sign As Tok = Nothing, i0 = i
                While i < b AndAlso (src(i).O("+") OrElse src(i).O("-") OrElse src(i).O("~") OrElse src(i).Kind = "_"c)
                    If sign Is Nothing AndAlso src(i).Kind <> "_"c Then sign = src(i)
                    el.Toks.Add(src(i)) : i += 1
                End While
                If i >= b Then i = i0 : Exit While
                t = src(i)
                If t.W("case") Then
                    Dim e = MatchEnd(src, i, b)
                    Dim inner = XRange(src, i + 1, e)
                    el.Toks.Add(t) : el.Toks.AddRange(inner) : el.Toks.Add(src(e))
                    Dim th = inner.FindIndex(Function(x) x.W("then"))
                    If th >= 0 Then
                        Dim k = th + 1
                        While k < inner.Count AndAlso Not (inner(k).W("when") OrElse inner(k).W("else") OrElse inner(k).W("end"))
                            If inner(k).W("case") Then k = MatchEnd(inner, k, inner.Count)
                            k += 1
                        End While
                        el.Ty = Segment(inner, th + 1, k).Ty
                    End If
                    i = e + 1
                ElseIf t.Kind = "w"c OrElse t.Kind = "q"c Then
                    el.Toks.Add(t) : i += 1
                    Dim n = Sig(src, i)
                    If n < b AndAlso src(n).Kind = "g"c AndAlso t.Kind = "w"c Then
                        el.Toks.AddRange(src.GetRange(i, n - i + 1)) : i = n + 1
                        el.Ty = FnType(t, src(n))
                    Else
                        Dim last = t, qual As String = Nothing
                        While n + 1 < b AndAlso src(n).O(".")
                            Dim m = Sig(src, n + 1)
                            If m >= b OrElse Not (src(m).Kind = "w"c OrElse src(m).Kind = "q"c OrElse src(m).O("*")) Then Exit While
                            el.Toks.AddRange(src.GetRange(i, m - i + 1)) : i = m + 1 : qual = last.Text : last = src(m)
                            n = Sig(src, i)
                        End While
                        el.Ty = If(last.Kind = "o"c OrElse t.W("null"), "?", If(last.Ty, ColKind(qual, last.Text)))
                    End If
                ElseIf t.Kind = "s"c Then
                    el.Toks.Add(t) : i += 1 : el.Ty = "t"
                    If sign Is Nothing Then el.Lit = t
                ElseIf t.Kind = "n"c Then
                    el.Toks.Add(t) : i += 1
                    el.Ty = If(t.Text.IndexOfAny({"."c, "e"c, "E"c}) >= 0, "n", If(t.Text.StartsWith("0x"), "?", "i"))
                ElseIf t.Kind = "g"c Then
                    el.Toks.Add(t) : i += 1 : el.Ty = GroupType(t)
                ElseIf t.Kind = "v"c OrElse t.Kind = "r"c OrElse t.O("*") Then
                    el.Toks.Add(t) : i += 1 : el.Ty = If(t.Ty, "?")
                Else
                    i = i0 : Exit While
                End If
                If sign IsNot Nothing AndAlso sign.O("+") AndAlso el.Ty = "t" Then el.Toks.Remove(sign)
                els.Add(el) : ws = New List(Of Tok) : expect = False
            Else
                If t.Kind = "o"c AndAlso Array.IndexOf(ArOps, t.Text) >= 0 Then
                    els.Add(New El With {.Ws = ws, .Op = t.Text, .Toks = New List(Of Tok) From {t}})
                    ws = New List(Of Tok) : expect = True : i += 1
                Else
                    Exit While
                End If
            End If
        End While
        ' an operator left without its operand goes back to the tail
        If els.Count > 0 AndAlso els(els.Count - 1).Op IsNot Nothing Then
            Dim last = els(els.Count - 1)
            els.RemoveAt(els.Count - 1)
            ws = last.Ws
            i = src.IndexOf(last.Toks(0), a)
        End If
        Dim res As New El
        ' multiplicative chains, then the additive chain
        Dim terms As New List(Of List(Of El)) From {New List(Of El)}
        Dim addOps As New List(Of El)
        For Each el In els
            If el.Op = "+" OrElse el.Op = "-" Then
                addOps.Add(el) : terms.Add(New List(Of El))
            Else
                terms(terms.Count - 1).Add(el)
            End If
        Next
        Dim tys As New List(Of String)
        For Each tm In terms
            If tm.Count = 0 Then tys.Add("?") : Continue For
            Dim run = tm(0).Ty
            For k = 1 To tm.Count - 2 Step 2
                Dim op = tm(k), y = tm(k + 1).Ty
                If op.Op = "/" AndAlso run = "i" AndAlso y = "i" Then
                    ' Integer division is produced only when both operands are known to be
                    ' integers. Where a type is unknown, as for variables, "/" stays and MariaDB
                    ' returns a decimal, so 7/2 gives 3.5000 here but 3 on SQL Server for two
                    ' ints.
                    op.Toks = New List(Of Tok) From {New Tok("o"c, " DIV ")} : op.Ws = New List(Of Tok)
                ElseIf op.Op = "&" OrElse op.Op = "|" OrElse op.Op = "^" Then
                    run = "?"
                Else
                    run = If(run = "i" AndAlso y = "i", "i", If((run = "i" OrElse run = "n") AndAlso (y = "i" OrElse y = "n"), "n", "?"))
                End If
            Next
            tys.Add(run)
        Next
        ' text + text concatenates; once a number takes part SQL Server adds, as MariaDB's "+" does
        If addOps.Count > 0 AndAlso tys.Contains("t") AndAlso tys.All(Function(x) x = "t" OrElse x = "?") AndAlso addOps.All(Function(x) x.Op = "+") Then
            Dim g As New Tok("g"c, "") With {.Items = New List(Of Tok)}
            For k = 0 To terms.Count - 1
                If k > 0 Then g.Items.Add(New Tok("o"c, ", "))
                Dim flat As New List(Of Tok)
                For Each el In terms(k)
                    flat.AddRange(el.Ws) : flat.AddRange(el.Toks)
                Next
                g.Items.AddRange(Trimmed(flat))
            Next
            res.Toks.AddRange(els(0).Ws)
            res.Toks.Add(New Tok("w"c, "CONCAT", "t")) : res.Toks.Add(g)
            res.Ty = "t"
        Else
            For Each el In els
                res.Toks.AddRange(el.Ws) : res.Toks.AddRange(el.Toks)
            Next
            res.Ty = If(els.Count = 0, "?", tys(0))
            For k = 1 To tys.Count - 1
                Dim x = res.Ty, y = tys(k)
                ' Date plus integer is typed "d", but the "+" is left as it is. MariaDB turns the
                ' date into a number and adds to it, whereas SQL Server adds that many days to a
                ' datetime.
                res.Ty = If(x = "i" AndAlso y = "i", "i", If((x = "i" OrElse x = "n") AndAlso (y = "i" OrElse y = "n"), "n", If(x = "d" AndAlso y = "i", "d", "?")))
            Next
            If els.Count = 1 Then res.Lit = els(0).Lit
        End If
        res.Toks.AddRange(ws)
        If i < b Then
            If res.Lit IsNot Nothing AndAlso src.Skip(i).Take(b - i).Any(Function(x) x.Kind <> "_"c) Then res.Lit = Nothing
            res.Toks.AddRange(src.GetRange(i, b - i))
        End If
        Return res
    End Function

    Private Function GroupType(g As Tok) As String
        Dim s = Sig(g.Items, 0)
        If s < g.Items.Count AndAlso g.Items(s).W("select") Then
            s = Sig(g.Items, s + 1)
            If s < g.Items.Count AndAlso (g.Items(s).W("distinct") OrElse g.Items(s).W("all")) Then s += 1
            Dim e = s
            While e < g.Items.Count AndAlso Not g.Items(e).O(",") AndAlso Not g.Items(e).W("from") AndAlso Not g.Items(e).W("as")
                e += 1
            End While
            Return Segment(g.Items, s, e).Ty
        End If
        Dim e2 = 0
        While e2 < g.Items.Count AndAlso (g.Items(e2).Kind = "_"c OrElse Not IsSep(g.Items, e2))
            e2 += 1
        End While
        Return Segment(g.Items, 0, e2).Ty
    End Function

    Private Function FnType(name As Tok, g As Tok) As String
        If name.Ty IsNot Nothing Then Return name.Ty
        If TextFns.Contains(name.Text) Then Return "t"
        If IntFns.Contains(name.Text) Then Return "i"
        If DateFns.Contains(name.Text) Then Return "d"
        If ArgFns.Contains(name.Text) Then
            For Each a In Args(g.Items)
                Dim x As New Tok("g"c, "") With {.Items = a}
                Dim ty = GroupType(x)
                If ty <> "?" Then Return ty
                If Not name.W("coalesce") Then Exit For
            Next
        End If
        Return "?"
    End Function

    ' ---------- dates ----------

    Private ReadOnly IsoRe As New Regex("^(\d{4})[-/.](\d{1,2})[-/.](\d{1,2})(?:[ T]+(\d{1,2}):(\d{2})(?::(\d{2})(\.\d+)?)?\s*([AaPp][Mm])?)?$")
    Private ReadOnly DmyRe As New Regex("^(\d{1,2})[-/.](\d{1,2})[-/.](\d{4})(?:[ T]+(\d{1,2}):(\d{2})(?::(\d{2})(\.\d+)?)?\s*([AaPp][Mm])?)?$")

    Private Sub DateFix(t As Tok)
        Dim s = t.Text.Trim()
        Dim m = IsoRe.Match(s)
        Dim y, mo, d As Integer
        If m.Success Then
            y = CInt(m.Groups(1).Value) : mo = CInt(m.Groups(2).Value) : d = CInt(m.Groups(3).Value)
        Else
            m = DmyRe.Match(s)
            ' A literal that matches neither pattern is left as it is. In this session's
            ' non-strict mode MariaDB stores an unparseable or invalid date (for example, month
            ' 13) as a zero date with a warning, where SQL Server raises a conversion error.
            If Not m.Success Then Return
            ' A literal such as 01/02/2024 is read as 1 February here. SQL Server under the
            ' default us_english language (DATEFORMAT mdy) reads it as 2 January.
            d = CInt(m.Groups(1).Value) : mo = CInt(m.Groups(2).Value) : y = CInt(m.Groups(3).Value)
        End If
        Dim r = y.ToString("0000") & "-" & mo.ToString("00") & "-" & d.ToString("00")
        If m.Groups(4).Success Then
            Dim h = CInt(m.Groups(4).Value)
            Dim ap = m.Groups(8).Value.ToUpperInvariant()
            If ap = "PM" AndAlso h < 12 Then h += 12
            If ap = "AM" AndAlso h = 12 Then h = 0
            r &= " " & h.ToString("00") & ":" & m.Groups(5).Value & ":" & If(m.Groups(6).Success, m.Groups(6).Value, "00") & m.Groups(7).Value
        End If
        t.Text = r
    End Sub

    ' ---------- clauses ----------

    ' TOP n -> LIMIT n; TOP (100) PERCENT is dropped
    Private Sub Tops(l As List(Of Tok))
        Dim i = -1
        While i + 1 < l.Count
            i += 1
            If Not l(i).W("select") Then Continue While
            Dim j = Sig(l, i + 1)
            If j < l.Count AndAlso (l(j).W("distinct") OrElse l(j).W("all")) Then j = Sig(l, j + 1)
            If j >= l.Count OrElse Not l(j).W("top") Then Continue While
            Dim k = Sig(l, j + 1)
            If k >= l.Count Then Continue While
            Dim n = If(l(k).Kind = "g"c, Render(l(k).Items).Trim(), l(k).Text)
            Dim last = k
            Dim pc = Sig(l, k + 1)
            Dim percent = pc < l.Count AndAlso l(pc).W("percent")
            If percent Then last = pc
            Dim wt = Sig(l, last + 1)
            ' WITH TIES is removed, so exactly n rows come back. SQL Server also returns the rows
            ' that tie with the last one on the ORDER BY.
            If wt < l.Count AndAlso l(wt).W("with") AndAlso Sig(l, wt + 1) < l.Count AndAlso l(Sig(l, wt + 1)).W("ties") Then last = Sig(l, wt + 1)
            l.RemoveRange(j, last - j + 1)
            ' Any PERCENT form is dropped with no LIMIT, so TOP 10 PERCENT returns every row
            ' instead of SQL Server's tenth.
            If percent Then Continue While
            Dim e = i + 1
            While e < l.Count AndAlso Not (l(e).W("union") OrElse l(e).W("except") OrElse l(e).W("intersect") OrElse l(e).O(";"))
                e += 1
            End While
            If e < l.Count Then
                l.Insert(e, New Tok("r"c, " LIMIT " & n & ") "))
                l.Insert(i, New Tok("r"c, "("))
            Else
                Dim b = SigBack(l, l.Count - 1)
                l.Insert(b + 1, New Tok("r"c, " LIMIT " & n))
            End If
            ' Only the first SELECT with TOP at this level is rewritten. A second TOP in the same
            ' parenthesis level, such as in another UNION branch, is passed through unchanged, and
            ' MariaDB has no TOP.
            Return
        End While
    End Sub

    ' MariaDB takes a bare * only first in the select list: elsewhere it becomes t1.*, t2.* in FROM order
    Private Sub StarFix(l As List(Of Tok), sel As Integer)
        Dim e = sel + 1, first = True, star = -1
        While e < l.Count AndAlso Not (l(e).W("from") OrElse l(e).W("union") OrElse l(e).O(";"))
            If l(e).O("*") AndAlso Not first AndAlso Not l(SigBack(l, e - 1)).O(".") AndAlso (l(SigBack(l, e - 1)).O(",")) Then star = e
            If l(e).O(",") Then first = False
            e += 1
        End While
        If star < 0 OrElse e >= l.Count OrElse Not l(e).W("from") Then Return
        Dim names As New List(Of String)
        FromNames(l, e + 1, names)
        If names.Count > 0 Then l(star) = New Tok("r"c, String.Join(", ", names.Select(Function(n) "`" & n.Replace("`", "``") & "`.*")))
    End Sub

    Private Sub FromNames(l As List(Of Tok), i As Integer, names As List(Of String))
        Dim expect = True
        While i < l.Count
            Dim t = l(i)
            If t.Kind = "_"c Then i += 1 : Continue While
            If t.O(";") OrElse t.W("where") OrElse t.W("group") OrElse t.W("order") OrElse t.W("having") OrElse t.W("union") OrElse t.W("limit") Then Exit While
            If t.O(",") OrElse t.W("join") Then
                expect = True
            ElseIf t.W("on") Then
                i += 1
                While i < l.Count AndAlso Not (l(i).W("join") OrElse l(i).O(",") OrElse l(i).W("where") OrElse l(i).W("group") OrElse
                                               l(i).W("order") OrElse l(i).W("union") OrElse l(i).O(";") OrElse l(i).W("inner") OrElse
                                               l(i).W("left") OrElse l(i).W("right") OrElse l(i).W("cross") OrElse l(i).W("full"))
                    i += 1
                End While
                Continue While
            ElseIf expect Then
                expect = False
                Dim name As String = Nothing
                If t.Kind = "g"c Then
                    Dim f = Sig(t.Items, 0)
                    If f < t.Items.Count AndAlso t.Items(f).W("select") Then
                        name = ""
                    Else
                        FromNames(t.Items, 0, names)
                    End If
                ElseIf t.Kind = "w"c OrElse t.Kind = "q"c Then
                    name = t.Text
                    Dim n = Sig(l, i + 1)
                    While n + 1 < l.Count AndAlso l(n).O(".")
                        i = Sig(l, n + 1) : name = l(i).Text : n = Sig(l, i + 1)
                    End While
                End If
                If name IsNot Nothing Then
                    Dim n = Sig(l, i + 1)
                    If n < l.Count AndAlso l(n).W("as") Then i = n : n = Sig(l, n + 1)
                    If n < l.Count AndAlso (l(n).Kind = "q"c OrElse (l(n).Kind = "w"c AndAlso Not SepWords.Contains(l(n).Text) AndAlso Not l(n).W("on"))) Then
                        name = l(n).Text : i = n
                    End If
                    If name <> "" Then names.Add(name)
                End If
            End If
            i += 1
        End While
    End Sub

    ' the select list of a top-level SELECT: unaliased expressions get an empty name as on SQL Server,
    ' "name = expr" becomes "expr AS name", and SELECT … INTO t becomes CREATE TABLE t AS SELECT …
    Private Sub SelectList(l As List(Of Tok))
        Dim s = Sig(l, 0)
        Dim i = Sig(l, s + 1)
        If i < l.Count AndAlso (l(i).W("distinct") OrElse l(i).W("all")) Then i += 1
        Dim e = i
        While e < l.Count AndAlso Not (l(e).W("from") OrElse l(e).W("into") OrElse l(e).W("union") OrElse l(e).W("order") OrElse
                                       l(e).W("where") OrElse l(e).W("group") OrElse l(e).O(";") OrElse l(e).W("except") OrElse l(e).W("intersect"))
            e += 1
        End While
        If e < l.Count AndAlso l(e).W("into") Then
            Dim k = Sig(l, e + 1)
            Dim nm = k
            While nm < l.Count AndAlso (l(nm).Kind = "w"c OrElse l(nm).Kind = "q"c OrElse l(nm).O(".")) AndAlso Not l(nm).W("from")
                nm += 1
            End While
            Dim name = Render(l.GetRange(k, nm - k))
            l.RemoveRange(e, nm - e)
            l.Insert(s, New Tok("r"c, "CREATE TABLE " & name & " AS "))
            Return
        End If
        Dim items As New List(Of List(Of Tok)) From {New List(Of Tok)}
        For k = i To e - 1
            If l(k).O(",") Then items.Add(New List(Of Tok)) Else items(items.Count - 1).Add(l(k))
        Next
        Dim ins As New List(Of Tuple(Of Tok, String))
        For Each it In items
            Dim sg = it.Where(Function(x) x.Kind <> "_"c).ToList()
            If sg.Count = 0 Then Continue For
            Dim lt = sg(sg.Count - 1)
            If sg.Count >= 3 AndAlso (sg(0).Kind = "w"c OrElse sg(0).Kind = "q"c OrElse sg(0).Kind = "s"c) AndAlso sg(1).O("=") Then
                Dim al = If(sg(0).Kind = "s"c, "'" & sg(0).Text.Replace("'", "''") & "'", Render({sg(0)}.ToList()))
                l.Remove(sg(0)) : l.Remove(sg(1))
                ins.Add(Tuple.Create(lt, " AS " & al))
                Continue For
            End If
            If lt.O("*") OrElse (lt.Kind = "r"c AndAlso lt.Text.EndsWith(".*")) Then Continue For
            If sg.All(Function(x) x.Kind = "w"c OrElse x.Kind = "q"c OrElse x.O(".")) AndAlso Not sg(0).W("null") Then Continue For
            If sg.Count = 1 AndAlso lt.Kind = "g"c AndAlso lt.Items.All(Function(x) x.Kind = "w"c OrElse x.Kind = "q"c OrElse x.O(".") OrElse x.Kind = "_"c) Then Continue For
            If sg.Count >= 2 AndAlso (lt.Kind = "q"c OrElse lt.Kind = "s"c OrElse (lt.Kind = "w"c AndAlso Not SepWords.Contains(lt.Text) AndAlso Not lt.W("null"))) AndAlso
                    sg(sg.Count - 2).Kind <> "o"c Then Continue For
            ins.Add(Tuple.Create(lt, " AS ''"))
        Next
        For Each x In ins
            l.Insert(l.IndexOf(x.Item1) + 1, New Tok("r"c, x.Item2))
        Next
    End Sub

    ' date literals stored into date columns by INSERT … VALUES
    Private Sub InsertDates(l As List(Of Tok))
        Dim i = Sig(l, Sig(l, 0) + 1)
        If i < l.Count AndAlso l(i).W("into") Then i = Sig(l, i + 1)
        Dim table As String = Nothing
        While i < l.Count AndAlso (l(i).Kind = "w"c OrElse l(i).Kind = "q"c OrElse l(i).O(".")) AndAlso Not l(i).W("values") AndAlso Not l(i).W("select")
            If l(i).Kind <> "o"c Then table = l(i).Text
            i = Sig(l, i + 1)
        End While
        If table Is Nothing OrElse i >= l.Count Then Return
        Dim cols As List(Of String) = Nothing
        If l(i).Kind = "g"c Then
            cols = Args(l(i).Items).Select(Function(a) If(Trimmed(a).LastOrDefault()?.Text, "")).ToList()
            i = Sig(l, i + 1)
        Else
            SyncLock Kinds
                If TableCols.TryGetValue(table, cols) Then cols = cols.ToList()
            End SyncLock
        End If
        If cols Is Nothing OrElse i >= l.Count OrElse Not l(i).W("values") Then Return
        For k = i + 1 To l.Count - 1
            If l(k).Kind <> "g"c Then Continue For
            Dim a = Args(l(k).Items)
            For p = 0 To Math.Min(a.Count, cols.Count) - 1
                Dim v = Lone(a(p))
                If v IsNot Nothing AndAlso v.Kind = "s"c AndAlso KindOf(table & "." & cols(p)) = "d" Then DateFix(v)
            Next
        Next
    End Sub

End Module
