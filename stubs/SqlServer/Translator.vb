' Stand-in for Microsoft SQL Server: a TDS listener handing T-SQL on to PostgreSQL.
' This file reads T-SQL into tokens, splits a batch into statements (IF/ELSE, BEGIN...END, implicit
' statement ends) and translates one statement into PostgreSQL. Helper functions and operators that
' the translation relies on live in the PostgreSQL schema "tsql" (see tsql.sql).
Imports System.Text

Public Enum TokKind
    Word
    Str
    Num
    Var
    Op
End Enum

Public Class Token
    Public Kind As TokKind
    Public Text As String                 ' Word: its first part; Str: the value; others: as written
    Public Parts As New List(Of String)   ' Word: the dotted parts, "" for an empty one (db..table)
    Public Quoted As New List(Of Boolean) ' Word: the part was [bracketed] or "quoted"

    ''' <summary>True for an operator equal to one of kws, or an unquoted one-part word equal to one (any case).</summary>
    Public Function Eq(ParamArray kws As String()) As Boolean
        If Kind = TokKind.Op Then Return kws.Contains(Text)
        If Kind <> TokKind.Word OrElse Parts.Count <> 1 OrElse Quoted(0) Then Return False
        Return kws.Any(Function(k) String.Equals(k, Text, StringComparison.OrdinalIgnoreCase))
    End Function

    Public ReadOnly Property IsName As Boolean
        Get
            Return Kind = TokKind.Word AndAlso Not (Parts.Count = 1 AndAlso Not Quoted(0) AndAlso Keywords.Contains(Text))
        End Get
    End Property

    Public Shared ReadOnly Keywords As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase) From {
        "SELECT", "FROM", "WHERE", "AND", "OR", "NOT", "IN", "IS", "NULL", "LIKE", "BETWEEN", "EXISTS", "CASE", "WHEN",
        "THEN", "ELSE", "END", "AS", "ON", "JOIN", "INNER", "OUTER", "LEFT", "RIGHT", "FULL", "CROSS", "GROUP", "BY",
        "ORDER", "HAVING", "UNION", "ALL", "DISTINCT", "TOP", "INSERT", "INTO", "VALUES", "UPDATE", "SET", "DELETE",
        "CREATE", "ALTER", "DROP", "TABLE", "INDEX", "PRIMARY", "KEY", "FOREIGN", "REFERENCES", "DEFAULT", "CONSTRAINT",
        "UNIQUE", "CHECK", "WITH", "DECLARE", "IF", "BEGIN", "RETURN", "ASC", "DESC", "COLLATE", "ESCAPE", "PERCENT",
        "IDENTITY", "EXEC", "EXECUTE", "PRINT", "USE", "OUTPUT", "ADD", "COLUMN", "OVER", "PARTITION", "INTERSECT",
        "EXCEPT", "PROCEDURE", "VIEW", "DATABASE", "TRUNCATE", "SOME", "ANY", "RAISERROR", "GO", "WHILE"}
End Class

Public Module Lexer
    Private Function At(s As String, i As Integer) As Char
        Return If(i < s.Length, s(i), ChrW(0))
    End Function

    Private Function IsWordChar(c As Char) As Boolean
        Return Char.IsLetterOrDigit(c) OrElse c = "_"c OrElse c = "#"c OrElse c = "$"c
    End Function

    Public Function Tokenize(s As String) As List(Of Token)
        Dim r As New List(Of Token), i = 0, n = s.Length
        While i < n
            Dim c = s(i)
            If Char.IsWhiteSpace(c) Then
                i += 1
            ElseIf c = "-"c AndAlso At(s, i + 1) = "-"c Then
                While i < n AndAlso s(i) <> vbLf : i += 1 : End While
            ElseIf c = "/"c AndAlso At(s, i + 1) = "*"c Then
                Dim depth = 0
                Do
                    If i >= n Then Exit Do
                    If s(i) = "/"c AndAlso At(s, i + 1) = "*"c Then depth += 1 : i += 2 : Continue Do
                    If s(i) = "*"c AndAlso At(s, i + 1) = "/"c Then depth -= 1 : i += 2 : If depth = 0 Then Exit Do Else Continue Do
                    i += 1
                Loop
            ElseIf c = "'"c OrElse ((c = "N"c OrElse c = "n"c) AndAlso At(s, i + 1) = "'"c) Then
                i += If(c = "'"c, 1, 2)
                Dim sb As New StringBuilder
                Do
                    If i >= n Then Throw New SqlError(105, "Unclosed quotation mark after the character string '" & sb.ToString() & "'.")
                    If s(i) = "'"c Then
                        If At(s, i + 1) <> "'"c Then i += 1 : Exit Do
                        i += 1
                    End If
                    sb.Append(s(i)) : i += 1
                Loop
                r.Add(New Token With {.Kind = TokKind.Str, .Text = sb.ToString()})
            ElseIf Char.IsLetter(c) OrElse c = "_"c OrElse c = "#"c OrElse c = "["c OrElse c = """"c Then
                Dim t As New Token With {.Kind = TokKind.Word}
                Do
                    ReadPart(s, i, t)
                    If At(s, i) <> "."c Then Exit Do
                    i += 1
                    While At(s, i) = "."c : t.Parts.Add("") : t.Quoted.Add(False) : i += 1 : End While
                    If At(s, i) = "*"c Then t.Parts.Add("*") : t.Quoted.Add(False) : i += 1 : Exit Do
                    Dim d = At(s, i)
                    If Not (Char.IsLetter(d) OrElse d = "_"c OrElse d = "#"c OrElse d = "["c OrElse d = """"c) Then Exit Do
                Loop
                t.Text = t.Parts(0)
                r.Add(t)
            ElseIf c = "@"c Then
                Dim j = i + 1
                If At(s, j) = "@"c Then j += 1
                While IsWordChar(At(s, j)) : j += 1 : End While
                r.Add(New Token With {.Kind = TokKind.Var, .Text = s.Substring(i, j - i)})
                i = j
            ElseIf Char.IsDigit(c) OrElse (c = "."c AndAlso Char.IsDigit(At(s, i + 1))) Then
                Dim j = i
                If c = "0"c AndAlso (At(s, i + 1) = "x"c OrElse At(s, i + 1) = "X"c) Then
                    j += 2
                    While Uri.IsHexDigit(At(s, j)) : j += 1 : End While
                Else
                    While Char.IsDigit(At(s, j)) OrElse At(s, j) = "."c : j += 1 : End While
                    If (At(s, j) = "e"c OrElse At(s, j) = "E"c) AndAlso (Char.IsDigit(At(s, j + 1)) OrElse ("+-".Contains(At(s, j + 1)) AndAlso Char.IsDigit(At(s, j + 2)))) Then
                        j += 2
                        While Char.IsDigit(At(s, j)) : j += 1 : End While
                    End If
                End If
                r.Add(New Token With {.Kind = TokKind.Num, .Text = s.Substring(i, j - i)})
                i = j
            Else
                Dim two = If(i + 1 < n, s.Substring(i, 2), "")
                Dim op = If({"<=", ">=", "<>", "!=", "!<", "!>", "||", "::"}.Contains(two), two, c.ToString())
                r.Add(New Token With {.Kind = TokKind.Op, .Text = op})
                i += op.Length
            End If
        End While
        Return r
    End Function

    Private Sub ReadPart(s As String, ByRef i As Integer, t As Token)
        Dim c = s(i)
        If c = "["c OrElse c = """"c Then
            Dim close = If(c = "["c, "]"c, """"c), sb As New StringBuilder
            i += 1
            Do
                If i >= s.Length Then Throw New SqlError(105, "Unclosed quotation mark in an identifier.")
                If s(i) = close Then
                    If At(s, i + 1) <> close Then i += 1 : Exit Do
                    i += 1
                End If
                sb.Append(s(i)) : i += 1
            Loop
            t.Parts.Add(sb.ToString()) : t.Quoted.Add(True)
        Else
            Dim j = i
            While IsWordChar(At(s, j)) : j += 1 : End While
            t.Parts.Add(s.Substring(i, j - i)) : t.Quoted.Add(False)
            i = j
        End If
    End Sub

    ''' <summary>PostgreSQL folds unquoted names to lower case in ASCII only; so do we.</summary>
    Public Function AsciiLower(s As String) As String
        Return New String(s.Select(Function(ch) If(ch >= "A"c AndAlso ch <= "Z"c, ChrW(AscW(ch) + 32), ch)).ToArray())
    End Function

    ''' <summary>A quoted PostgreSQL identifier for a T-SQL name (database, bracketed name, alias).</summary>
    Public Function Q(name As String) As String
        Return """" & AsciiLower(name).Replace("""", """""") & """"
    End Function

    Public Function Lit(s As String) As String
        Return "'" & s.Replace(ChrW(0), "").Replace("'", "''") & "'"
    End Function

    ''' <summary>Index of the ")" that closes the "(" at index i.</summary>
    Public Function Close(toks As List(Of Token), i As Integer) As Integer
        Dim depth = 0
        For j = i To toks.Count - 1
            If toks(j).Eq("(") Then depth += 1
            If toks(j).Eq(")") Then depth -= 1 : If depth = 0 Then Return j
        Next
        Throw New SqlError(102, "Incorrect syntax: missing ')'.")
    End Function

    ''' <summary>Splits the range [a, b) at commas outside parentheses.</summary>
    Public Function SplitArgs(toks As List(Of Token), a As Integer, b As Integer) As List(Of (A As Integer, B As Integer))
        Dim r As New List(Of (Integer, Integer)), depth = 0, start = a
        For j = a To b - 1
            If toks(j).Eq("(") Then depth += 1
            If toks(j).Eq(")") Then depth -= 1
            If depth = 0 AndAlso toks(j).Eq(",") Then r.Add((start, j)) : start = j + 1
        Next
        If b > start Then r.Add((start, b))
        Return r
    End Function
End Module

''' <summary>A statement of a batch: a simple one (its tokens), IF (condition tokens, then, else) or a BEGIN...END block.</summary>
Public Class Stmt
    Public Kind As String ' SIMPLE, IF, BLOCK
    Public Toks As New List(Of Token)
    Public Children As New List(Of Stmt)
End Class

Public Module BatchParser
    Public Function Parse(toks As List(Of Token)) As List(Of Stmt)
        Dim r As New List(Of Stmt), i = 0
        While i < toks.Count
            Dim s = ParseStmt(toks, i)
            ' A stray END is skipped silently here, while SQL Server rejects it as a syntax error.
            If s IsNot Nothing Then r.Add(s) Else If i < toks.Count Then i += 1 ' a stray END
        End While
        Return r
    End Function

    Private Function ParseStmt(toks As List(Of Token), ByRef i As Integer) As Stmt
        ' GO is skipped here like ";", even in the middle of a line. SQL Server itself does not
        ' accept GO, which only client tools treat as a batch separator, and reports an error for
        ' it.
        While i < toks.Count AndAlso toks(i).Eq(";", "GO") : i += 1 : End While
        If i >= toks.Count OrElse toks(i).Eq("END") Then Return Nothing
        Dim t = toks(i), nxt = If(i + 1 < toks.Count, toks(i + 1), Nothing)
        If t.Eq("IF") Then
            i += 1
            Dim s As New Stmt With {.Kind = "IF", .Toks = ReadSimple(toks, i, "IF")}
            s.Children.Add(If(ParseStmt(toks, i), New Stmt With {.Kind = "BLOCK"}))
            Dim j = i
            While j < toks.Count AndAlso toks(j).Eq(";") : j += 1 : End While
            If j < toks.Count AndAlso toks(j).Eq("ELSE") Then
                i = j + 1
                s.Children.Add(If(ParseStmt(toks, i), New Stmt With {.Kind = "BLOCK"}))
            End If
            Return s
        End If
        If t.Eq("BEGIN") AndAlso Not (nxt IsNot Nothing AndAlso nxt.Eq("TRAN", "TRANSACTION", "DISTRIBUTED")) Then
            Dim s As New Stmt With {.Kind = "BLOCK"}
            i += 1
            Do
                Dim c = ParseStmt(toks, i)
                If c Is Nothing Then Exit Do
                s.Children.Add(c)
            Loop
            i += 1 ' END
            Return s
        End If
        Return New Stmt With {.Kind = "SIMPLE", .Toks = ReadSimple(toks, i, t.Text.ToUpperInvariant())}
    End Function

    ''' <summary>Reads tokens up to where the next statement starts (T-SQL needs no ";").</summary>
    Private Function ReadSimple(toks As List(Of Token), ByRef i As Integer, head As String) As List(Of Token)
        Dim r As New List(Of Token), start = i, depth = 0, caseDepth = 0
        Dim sawSet = False, sawSelect = False, sawValues = False
        Dim swallow = (head = "CREATE" OrElse head = "ALTER") AndAlso i + 1 < toks.Count AndAlso toks(i + 1).Eq("VIEW", "FUNCTION", "PROCEDURE", "PROC", "TRIGGER")
        While i < toks.Count
            Dim t = toks(i)
            If t.Eq("(") Then
                depth += 1
            ElseIf t.Eq(")") Then
                depth -= 1
            ElseIf depth = 0 Then
                If t.Eq(";") AndAlso Not swallow Then i += 1 : Exit While
                If t.Eq("GO") Then Exit While
                If Not swallow Then
                    If t.Eq("CASE") Then
                        caseDepth += 1
                    ElseIf t.Eq("END") Then
                        If caseDepth = 0 Then Exit While
                        caseDepth -= 1
                    ElseIf caseDepth = 0 AndAlso (i > start OrElse head = "IF") AndAlso StartsStatement(toks, i, head, sawSet, sawSelect, sawValues) Then
                        Exit While
                    End If
                    If t.Eq("SET") Then sawSet = True
                    If t.Eq("SELECT") Then sawSelect = True
                    If t.Eq("VALUES") Then sawValues = True
                End If
            End If
            r.Add(t) : i += 1
        End While
        Return r
    End Function

    Private Function StartsStatement(toks As List(Of Token), i As Integer, head As String, sawSet As Boolean, sawSelect As Boolean, sawValues As Boolean) As Boolean
        Dim t = toks(i), prev = If(i > 0, toks(i - 1), Nothing), nxt = If(i + 1 < toks.Count, toks(i + 1), Nothing)
        If t.Kind <> TokKind.Word Then Return False
        If t.Eq("ELSE", "INSERT", "DECLARE", "BEGIN", "USE", "EXEC", "EXECUTE", "PRINT", "RETURN", "TRUNCATE", "RAISERROR", "COMMIT", "ROLLBACK", "WHILE", "MERGE", "THROW") Then Return True
        If t.Eq("IF") Then Return prev Is Nothing OrElse Not prev.Eq("TABLE", "VIEW", "INDEX", "DATABASE", "SCHEMA", "PROCEDURE", "FUNCTION", "COLUMN", "CONSTRAINT")
        If t.Eq("SELECT") Then
            If prev IsNot Nothing AndAlso prev.Eq("UNION", "ALL", "EXCEPT", "INTERSECT") Then Return False
            If (head = "INSERT" AndAlso Not sawValues) OrElse head = "WITH" Then Return sawSelect
            Return True
        End If
        If t.Eq("SET") Then Return Not ((head = "UPDATE" AndAlso Not sawSet) OrElse prev.Eq("DELETE", "UPDATE"))
        If t.Eq("UPDATE", "DELETE") Then Return Not prev.Eq("ON", "FOR", "OF")
        If t.Eq("WITH") Then Return nxt IsNot Nothing AndAlso nxt.Kind = TokKind.Word AndAlso Not nxt.Eq("TIES", "CHECK", "NOCHECK", "VALUES")
        If t.Eq("CREATE", "ALTER", "DROP") Then
            Return nxt IsNot Nothing AndAlso nxt.Eq("TABLE", "VIEW", "INDEX", "UNIQUE", "CLUSTERED", "NONCLUSTERED", "DATABASE", "SCHEMA", "FUNCTION", "PROCEDURE", "PROC", "TRIGGER", "SEQUENCE", "TYPE")
        End If
        Return False
    End Function
End Module

''' <summary>Translates one T-SQL statement (its tokens) into PostgreSQL.</summary>
Public Class Translator
    ''' <summary>Result column names as PostgreSQL gives them (lower case) mapped to the case the query wrote.</summary>
    Public ReadOnly CaseMap As New Dictionary(Of String, String)
    Private ReadOnly toks As List(Of Token), db As String, varSql As Func(Of String, String)
    Private ReadOnly head As String, ddl As Boolean, alterAdd As Boolean
    Private alterCol As String

    Private Class Frame
        Public Limit As String, After As String
    End Class

    Private Shared ReadOnly Hints As String() = {"NOLOCK", "UPDLOCK", "HOLDLOCK", "ROWLOCK", "PAGLOCK", "TABLOCK", "TABLOCKX", "XLOCK",
        "READPAST", "READUNCOMMITTED", "READCOMMITTED", "REPEATABLEREAD", "SERIALIZABLE", "NOWAIT", "INDEX", "FORCESEEK"}

    ''' <summary>T-SQL type names and their PostgreSQL types.</summary>
    Private Shared ReadOnly Types As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase) From {
        {"NVARCHAR", "varchar"}, {"VARCHAR", "varchar"}, {"NCHAR", "char"}, {"CHAR", "char"}, {"NTEXT", "text"}, {"TEXT", "text"},
        {"XML", "text"}, {"SYSNAME", "varchar(128)"}, {"DATETIME", "timestamp"}, {"SMALLDATETIME", "timestamp"},
        {"DATETIME2", "timestamp"}, {"DATETIMEOFFSET", "timestamptz"}, {"DATE", "date"}, {"TIME", "time"},
        {"TINYINT", "smallint"}, {"SMALLINT", "smallint"}, {"INT", "int"}, {"INTEGER", "int"}, {"BIGINT", "bigint"},
        {"BIT", "boolean"}, {"MONEY", "numeric(19,4)"}, {"SMALLMONEY", "numeric(10,4)"}, {"DECIMAL", "numeric"},
        {"NUMERIC", "numeric"}, {"FLOAT", "double precision"}, {"REAL", "real"}, {"UNIQUEIDENTIFIER", "uuid"},
        {"VARBINARY", "bytea"}, {"BINARY", "bytea"}, {"IMAGE", "bytea"}}

    Public Sub New(toks As List(Of Token), db As String, varSql As Func(Of String, String))
        Me.toks = toks : Me.db = db : Me.varSql = varSql
        head = If(toks.Count > 0 AndAlso toks(0).Kind = TokKind.Word, toks(0).Text.ToUpperInvariant(), "")
        ddl = (head = "CREATE" OrElse head = "ALTER") AndAlso toks.Count > 1 AndAlso toks(1).Eq("TABLE")
        alterAdd = head = "ALTER" AndAlso ddl AndAlso toks.Count > 3 AndAlso toks(3).Eq("ADD")
    End Sub

    Public Function Sql() As String
        Return If(JoinedWrite(), Sql(0, toks.Count))
    End Function

    ''' <summary>The index of the first depth-0 token in [a, b) equal to one of kws, or -1.</summary>
    Private Function TopLevel(a As Integer, b As Integer, ParamArray kws As String()) As Integer
        Dim depth = 0
        For j = a To b - 1
            If toks(j).Eq("(") Then depth += 1
            If toks(j).Eq(")") Then depth -= 1
            If depth = 0 AndAlso toks(j).Eq(kws) Then Return j
        Next
        Return -1
    End Function

    ''' <summary>
    ''' UPDATE t SET ... FROM t1 JOIN t2 ... WHERE ... and DELETE [FROM] t FROM t1 JOIN t2 ... WHERE ...: t is a table or
    ''' an alias of the FROM list. PostgreSQL names the target once and joins the rest, so the target table is taken
    ''' again under its own name and tied to its row in the FROM list by ctid. Nothing for other statements.
    ''' </summary>
    Private Function JoinedWrite() As String
        If head <> "UPDATE" AndAlso head <> "DELETE" Then Return Nothing
        Dim n = toks.Count, t = 1
        If head = "DELETE" AndAlso t < n AndAlso toks(t).Eq("FROM") Then t += 1
        If t >= n OrElse toks(t).Kind <> TokKind.Word Then Return Nothing
        Dim setAt = If(head = "UPDATE", TopLevel(t + 1, n, "SET"), t)
        Dim f = If(setAt < 0, -1, TopLevel(setAt + 1, n, "FROM"))
        If f < 0 Then Return Nothing
        Dim w = TopLevel(f + 1, n, "WHERE"), e = If(w < 0, n, w)
        Dim target = toks(t).Parts.Last(), table As Token = Nothing, ref As String = Nothing, depth = 0
        For j = f + 1 To e - 1
            If toks(j).Eq("(") Then depth += 1
            If toks(j).Eq(")") Then depth -= 1
            If depth <> 0 OrElse Not toks(j).IsName OrElse Not (j = f + 1 OrElse toks(j - 1).Eq(",", "JOIN")) Then Continue For
            Dim k = If(j + 1 < e AndAlso toks(j + 1).Eq("AS"), j + 2, j + 1)
            Dim aliasTok = If(k < e AndAlso toks(k).IsName, toks(k), Nothing)
            If (aliasTok IsNot Nothing AndAlso aliasTok.Parts.Count = 1 AndAlso aliasTok.Text.Equals(target, StringComparison.OrdinalIgnoreCase)) OrElse
               toks(j).Parts.Last().Equals(target, StringComparison.OrdinalIgnoreCase) Then
                table = toks(j) : ref = If(aliasTok IsNot Nothing, Q(aliasTok.Text), toks(j).Parts.Last())
                Exit For
            End If
        Next
        If table Is Nothing Then Return Nothing
        ' the rows and new values are worked out in a subquery over the FROM list as written, where no column is ambiguous
        Dim source = " FROM " & Sql(f + 1, e) & If(w < 0, "", " WHERE " & Sql(w + 1, n))
        If head = "DELETE" Then Return "DELETE FROM " & NameSql(table) & " WHERE ctid IN (SELECT " & ref & ".ctid" & source & ")"
        ' SET alias.col = expr: PostgreSQL names the column alone. A value without columns (a literal, a parameter) is set
        ' as it is, so that it stays untyped for the column; the others come from the subquery.
        Dim sets = SplitArgs(toks, setAt + 1, f)
        Dim plain = Function(a As Integer, b As Integer) Enumerable.Range(a, b - a).All(
            Function(j) toks(j).Kind <> TokKind.Word OrElse Not toks(j).IsName OrElse (j + 1 < b AndAlso toks(j + 1).Eq("(")) OrElse toks(j - 1).Eq("AS"))
        Return "UPDATE " & NameSql(table) & " AS tsql_hedef SET " &
            String.Join(", ", sets.Select(Function(s, k) toks(s.A).Parts.Last() & " = " & If(plain(s.A + 2, s.B), Sql(s.A + 2, s.B), "tsql_kaynak.c" & k))) &
            " FROM (SELECT " & ref & ".ctid AS tsql_ctid" &
            String.Concat(sets.Select(Function(s, k) If(plain(s.A + 2, s.B), "", ", " & Sql(s.A + 2, s.B) & " AS c" & k))) &
            source & ") tsql_kaynak WHERE tsql_hedef.ctid = tsql_kaynak.tsql_ctid"
    End Function

    ''' <summary>PostgreSQL type for the T-SQL type written at [a, b), e.g. NVARCHAR(MAX), DECIMAL(18,4), BIT.</summary>
    Public Function TypeSql(a As Integer, b As Integer) As String
        Dim name = toks(a).Text, pg As String = Nothing
        ' TINYINT maps to smallint here, so values below 0 or above 255, which SQL Server rejects,
        ' are stored. DATETIMEOFFSET maps to timestamptz, which keeps the instant but not the
        ' written offset.
        If Not Types.TryGetValue(name, pg) Then Return Sql(a, b)
        ' VARCHAR and DECIMAL without a length become unbounded varchar and numeric here. SQL
        ' Server treats them as VARCHAR(1) (30 in CAST/CONVERT) and DECIMAL(18,0), so it cuts,
        ' rejects or rounds values this keeps.
        If a + 1 >= b OrElse Not toks(a + 1).Eq("(") Then Return pg
        Dim inner = toks.Skip(a + 2).Take(Close(toks, a + 1) - a - 2).ToList()
        If inner.Count = 1 AndAlso inner(0).Eq("MAX") Then Return If(pg = "bytea", pg, "text")
        If pg = "varchar" OrElse pg = "char" OrElse pg = "numeric" Then Return pg & "(" & String.Join("", inner.Select(Function(x) x.Text)) & ")"
        Return pg
    End Function

    ''' <summary>The PostgreSQL text for the tokens [a, b).</summary>
    Public Function Sql(a As Integer, b As Integer) As String
        Dim out As New List(Of String), frames As New Stack(Of Frame), i = a
        Dim nextAfter As String = Nothing, quoteWord = False, returning As String = Nothing
        frames.Push(New Frame)
        While i < b
            Dim t = toks(i), prev = If(i > a, toks(i - 1), Nothing), nxt = If(i + 1 < b, toks(i + 1), Nothing)
            Dim callNext = nxt IsNot Nothing AndAlso nxt.Eq("(")
            Select Case t.Kind
                Case TokKind.Str
                    If IsAliasPosition(i, a) Then
                        out.Add(If(prev.Eq("AS"), "", "AS ") & AliasSql(t.Text))
                    Else
                        out.Add(Lit(t.Text))
                    End If
                Case TokKind.Num
                    out.Add(If(t.Text.StartsWith("0x", StringComparison.OrdinalIgnoreCase), "'\x" & t.Text.Substring(2) & "'::bytea", t.Text))
                Case TokKind.Var
                    out.Add(VarToSql(t.Text))
                Case TokKind.Op
                    If t.Eq("(") Then
                        If prev IsNot Nothing AndAlso prev.Kind = TokKind.Word AndAlso nxt IsNot Nothing AndAlso nxt.Eq(Hints) Then
                            ' Table hints such as NOLOCK are dropped, so locking and read
                            ' behaviour stay PostgreSQL's own, unlike SQL Server, which applies
                            ' the hint.
                            i = Close(toks, i) + 1 : Continue While ' table hint without WITH: t (NOLOCK)
                        End If
                        frames.Push(New Frame With {.After = nextAfter}) : nextAfter = Nothing
                        out.Add("(")
                    ElseIf t.Eq(")") AndAlso frames.Count > 1 Then
                        Dim f = frames.Pop()
                        If f.Limit IsNot Nothing Then out.Add("LIMIT " & f.Limit)
                        out.Add(")")
                        If f.After IsNot Nothing Then out.Add(f.After)
                    ElseIf t.Eq(",") AndAlso alterAdd AndAlso frames.Count = 1 Then
                        out.Add(", ADD")
                        If nxt IsNot Nothing AndAlso nxt.Eq("ADD") Then i += 1
                    ElseIf t.Eq("!<") Then
                        out.Add(">=")
                    ElseIf t.Eq("!>") Then
                        out.Add("<=")
                    Else
                        out.Add(t.Text)
                    End If
                Case TokKind.Word
                    If quoteWord Then
                        out.Add(Lit(t.Text)) : quoteWord = False
                    ElseIf t.Parts.Count = 1 Then
                        Dim u = t.Text.ToUpperInvariant(), skipTo = -1
                        Select Case If(t.Quoted(0), "", u)
                            Case "TOP"
                                Dim j = i + 1, lim As String
                                If toks(j).Eq("(") Then
                                    lim = Sql(j + 1, Close(toks, j)) : j = Close(toks, j) + 1
                                Else
                                    lim = Sql(j, j + 1) : j += 1
                                End If
                                ' TOP n PERCENT sets no limit at all, so every row is returned,
                                ' and WITH TIES is dropped, so tied rows past n are cut. SQL
                                ' Server returns that share of rows and keeps the ties.
                                If j < b AndAlso toks(j).Eq("PERCENT") Then j += 1 : lim = Nothing
                                If j + 1 < b AndAlso toks(j).Eq("WITH") AndAlso toks(j + 1).Eq("TIES") Then j += 2
                                If lim IsNot Nothing Then frames.Peek().Limit = lim
                                skipTo = j
                            Case "WITH"
                                If callNext AndAlso (toks(i + 2).Eq(Hints) OrElse toks.Skip(i + 2).Take(Close(toks, i + 1) - i - 2).Any(Function(x) x.Eq("="))) Then
                                    skipTo = Close(toks, i + 1) + 1 ' table hints and index options
                                End If
                            ' LIKE always becomes ILIKE, so matching ignores case whatever the
                            ' collation. A [a-z] class in the pattern is matched literally,
                            ' whereas SQL Server treats it as a character range.
                            Case "LIKE" : out.Add("ILIKE") : skipTo = i + 1
                            ' A COLLATE clause and its name are dropped, so comparisons use
                            ' PostgreSQL's collation, not the one SQL Server would apply.
                            Case "COLLATE" : skipTo = i + 2
                            Case "CLUSTERED", "NONCLUSTERED" : skipTo = i + 1
                            Case "ASC" : If ddl Then skipTo = i + 1
                            Case "ON", "TEXTIMAGE_ON"
                                If nxt IsNot Nothing AndAlso nxt.Kind = TokKind.Word AndAlso nxt.Text.Equals("PRIMARY", StringComparison.OrdinalIgnoreCase) AndAlso
                                   Not (i + 2 < b AndAlso toks(i + 2).Eq("KEY")) Then skipTo = i + 2
                            Case "IDENTITY"
                                out.Add("GENERATED BY DEFAULT AS IDENTITY") : skipTo = i + 1
                                If callNext Then
                                    Dim args = SplitArgs(toks, i + 2, Close(toks, i + 1))
                                    If args.Count = 2 Then out.Add("(START WITH " & Sql(args(0).A, args(0).B) & " INCREMENT BY " & Sql(args(1).A, args(1).B) & ")")
                                    skipTo = Close(toks, i + 1) + 1
                                End If
                            Case "CURRENT_TIMESTAMP" : out.Add("LOCALTIMESTAMP") : skipTo = i + 1
                            Case "ISNULL" : If callNext Then out.Add("tsql.isnull") : skipTo = i + 1
                            Case "COUNT", "COUNT_BIG"
                                If callNext AndAlso u = "COUNT" AndAlso Not (Close(toks, i + 1) + 1 < b AndAlso toks(Close(toks, i + 1) + 1).Eq("OVER")) Then out.Add("CAST(count") : nextAfter = "AS int)" : skipTo = i + 1
                            Case "DATEADD", "DATEDIFF", "DATEPART", "DATENAME"
                                If callNext Then out.Add(u.ToLowerInvariant()) : quoteWord = True : skipTo = i + 1
                            Case "CONVERT"
                                If callNext Then out.Add(Convert(i + 1)) : skipTo = Close(toks, i + 1) + 1
                            Case "OUTPUT"
                                If frames.Count = 1 AndAlso (head = "INSERT" OrElse head = "UPDATE" OrElse head = "DELETE") Then
                                    Dim j = i + 1, depth = 0
                                    While j < b AndAlso Not (depth = 0 AndAlso toks(j).Eq("VALUES", "SELECT", "FROM", "WHERE", "DEFAULT"))
                                        If toks(j).Eq("(") Then depth += 1
                                        If toks(j).Eq(")") Then depth -= 1
                                        j += 1
                                    End While
                                    returning = Sql(i + 1, j) : skipTo = j
                                End If
                            Case "CREATE"
                                ' A ##global temporary table also becomes a session-local TEMP
                                ' table here, while in SQL Server other sessions can see it.
                                If nxt IsNot Nothing AndAlso nxt.Eq("TABLE") AndAlso i + 2 < b AndAlso toks(i + 2).Text.StartsWith("#") Then out.Add("CREATE TEMP") : skipTo = i + 1
                            Case "INTO"
                                If head = "SELECT" AndAlso nxt IsNot Nothing AndAlso nxt.Text.StartsWith("#") Then out.Add("INTO TEMP") : skipTo = i + 1
                            Case "COLUMN"
                                If ddl AndAlso head = "ALTER" AndAlso prev IsNot Nothing AndAlso prev.Eq("ALTER") AndAlso nxt IsNot Nothing Then
                                    alterCol = NameSql(nxt)
                                    out.Add("COLUMN " & alterCol & " TYPE") : skipTo = i + 2
                                End If
                            Case "NOT", "NULL"
                                If alterCol IsNot Nothing AndAlso frames.Count = 1 Then
                                    Dim notNull = u = "NOT"
                                    ' Nullability changes only when NULL or NOT NULL is written.
                                    ' SQL Server's ALTER COLUMN without either makes the column
                                    ' nullable.
                                    out.Add(", ALTER COLUMN " & alterCol & If(notNull, " SET NOT NULL", " DROP NOT NULL"))
                                    skipTo = i + If(notNull, 2, 1)
                                End If
                        End Select
                        If skipTo < 0 AndAlso Types.ContainsKey(u) AndAlso prev IsNot Nothing AndAlso (prev.Eq("AS") OrElse prev.IsName OrElse prev.Kind = TokKind.Var) Then
                            skipTo = If(callNext, Close(toks, i + 1) + 1, i + 1)
                            out.Add(TypeSql(i, skipTo))
                        End If
                        If skipTo >= 0 Then i = skipTo : Continue While
                        out.Add(NameSql(t))
                    Else ' a dotted name
                        out.Add(NameSql(t))
                    End If
            End Select
            i += 1
        End While
        If frames.Peek().Limit IsNot Nothing Then out.Add("LIMIT " & frames.Peek().Limit)
        If returning IsNot Nothing Then out.Add("RETURNING " & returning)
        Return String.Join(" ", out)
    End Function

    ''' <summary>A string literal right after an expression is a column alias: SELECT a*b 'TOTAL'.</summary>
    Private Function IsAliasPosition(i As Integer, a As Integer) As Boolean
        If i = a Then Return False
        Dim p = toks(i - 1)
        If p.Kind = TokKind.Num Then Return Not (i - 2 >= a AndAlso toks(i - 2).Eq("TOP"))
        Return p.Eq(")", "END", "AS", "NULL") OrElse p.IsName OrElse p.Kind = TokKind.Var
    End Function

    Private Function AliasSql(name As String) As String
        CaseMap.TryAdd(AsciiLower(name), name)
        Return Q(name)
    End Function

    ''' <summary>CONVERT(type, expr[, style]) with the "(" at index p.</summary>
    Private Function Convert(p As Integer) As String
        Dim args = SplitArgs(toks, p + 1, Close(toks, p))
        Dim type = TypeSql(args(0).A, args(0).B), expr = Sql(args(1).A, args(1).B)
        If args.Count < 3 Then Return "CAST(" & expr & " AS " & type & ")"
        Dim style = Sql(args(2).A, args(2).B)
        If type.StartsWith("timestamp") OrElse type = "date" Then Return "CAST(tsql.convert_date(CAST(" & expr & " AS text), " & style & ") AS " & type & ")"
        If type.StartsWith("varchar") OrElse type.StartsWith("char") OrElse type = "text" Then Return "CAST(tsql.convert_text(" & expr & ", " & style & ") AS " & type & ")"
        ' The style argument is dropped for other target types, such as binary. SQL Server uses it
        ' for some of these conversions.
        Return "CAST(" & expr & " AS " & type & ")"
    End Function

    Private Function VarToSql(name As String) As String
        Select Case name.ToUpperInvariant()
            ' lastval() raises an error when no sequence value has been drawn yet in the session,
            ' where SQL Server's @@IDENTITY gives NULL.
            Case "@@IDENTITY" : Return "lastval()"
            Case "@@SPID" : Return "pg_backend_pid()"
            ' @@ERROR is fixed at 0 here, unlike SQL Server, which gives the error number of the
            ' previous statement.
            Case "@@ERROR" : Return "0"
            Case "@@VERSION" : Return "'Microsoft SQL Server stand-in on ' || version()"
            Case "@@SERVERNAME" : Return "'SqlServerStandIn'"
            Case Else : Return varSql(name)
        End Select
    End Function

    ''' <summary>db..table, db.dbo.table or db.dbo.f → schema db; dbo.x → x; db.INFORMATION_SCHEMA.COLUMNS, sys.databases, [x], alias.column.</summary>
    Private Function NameSql(t As Token) As String
        Dim p = t.Parts.ToList(), qd = t.Quoted.ToList()
        ' With four or more parts, everything before the last three is dropped, so a linked-server
        ' prefix is ignored rather than used as in SQL Server.
        If p.Count > 3 Then p.RemoveRange(0, p.Count - 3) : qd.RemoveRange(0, qd.Count - 3)
        Dim part = Function(k As Integer) As String
                       If p(k) = "*" Then Return "*"
                       CaseMap.TryAdd(AsciiLower(p(k)), p(k))
                       Return If(qd(k) OrElse p(k).StartsWith("#"), Q(p(k)), p(k))
                   End Function
        Dim first = If(p.Count > 1, p(p.Count - 2).ToUpperInvariant(), "")
        Dim dbName = If(p.Count = 3 AndAlso p(0) <> "", p(0), db)
        If first = "INFORMATION_SCHEMA" OrElse first = "SYS" Then
            Dim view = first & "." & p(p.Count - 1).ToUpperInvariant(), schema = Lit(AsciiLower(dbName))
            Select Case view
                Case "INFORMATION_SCHEMA.COLUMNS" : Return "tsql.columns(" & schema & ")"
                Case "INFORMATION_SCHEMA.TABLES" : Return "tsql.tables(" & schema & ")"
                Case "SYS.TABLES", "SYS.OBJECTS" : Return "tsql.sys_tables(" & schema & ")"
                Case "SYS.COLUMNS" : Return "tsql.sys_columns(" & schema & ")"
                Case "SYS.DATABASES" : Return "tsql.databases()"
                ' Only these five catalog views are mapped. Any other INFORMATION_SCHEMA or sys
                ' view fails with error 208, although SQL Server provides it.
                Case Else : Throw New SqlError(208, "Invalid object name '" & view & "' (not provided by the stand-in).")
            End Select
        End If
        ' The schema part of a three-part name is dropped, so db.other.t and db.dbo.t both name
        ' table t in schema db. SQL Server keeps them apart.
        If p.Count = 3 Then Return Q(p(0)) & "." & part(2)
        ' INSERTED./DELETED. prefixes are stripped for RETURNING, so DELETED.col in an UPDATE's
        ' OUTPUT gives the new value here, whereas SQL Server gives the old one.
        If p.Count = 2 AndAlso (first = "DBO" OrElse first = "INSERTED" OrElse first = "DELETED") Then Return part(1)
        Return String.Join(".", Enumerable.Range(0, p.Count).Select(part))
    End Function
End Class
