' Stand-in for Microsoft SQL Server: a TDS listener handing T-SQL on to PostgreSQL.
' This file is one client session: login, SQL batches, sp_executesql calls, transactions and
' T-SQL variables, run on the session's own PostgreSQL connection; results go back as TDS tokens.
Imports System.Globalization
Imports System.Net.Sockets
Imports System.Text.RegularExpressions
Imports Npgsql

''' <summary>An error for the client, with a SQL Server error number.</summary>
Public Class SqlError
    Inherits Exception
    Public ReadOnly Number As Integer
    Public Sub New(number As Integer, message As String)
        MyBase.New(message)
        Me.Number = number
    End Sub
End Class

Public Class Session
    Private Const DoneMore = &H1, DoneError = &H2, DoneCount = &H10, DoneAttn = &H20
    Private Shared ReadOnly Inv As CultureInfo = CultureInfo.InvariantCulture
    Private ReadOnly client As TcpClient, tds As TdsStream, pgConn As String, id As Integer
    Private pg As NpgsqlConnection
    Private db As String = "master", loginDb As String = "master", newPacketSize As Integer
    Private inTx As Boolean, txId As Long, rowCount As Long, inRpc As Boolean, returned As Boolean

    ''' <summary>A T-SQL variable (DECLARE) or sp_executesql parameter; Type is Nothing for parameters.</summary>
    Private Class SqlVar
        Public Type As String, Value As Object
    End Class
    Private ReadOnly vars As New Dictionary(Of String, SqlVar)(StringComparer.OrdinalIgnoreCase)

    Public Sub New(client As TcpClient, pgConn As String, id As Integer)
        Me.client = client : Me.pgConn = pgConn : Me.id = id
        tds = New TdsStream(client.GetStream())
    End Sub

    Public Sub Run()
        Try
            Do
                Dim msg = tds.ReadMessage()
                If msg Is Nothing Then Exit Do
                If (msg.Status And &H18) <> 0 Then ResetConnection((msg.Status And &H8) <> 0)
                Select Case msg.Type
                    Case 18 : Prelogin()
                    Case 16
                        Try
                            Login(msg.Data)
                        Catch ex As Exception When TypeOf ex IsNot IO.IOException
                            tds.Message(4060, "Cannot open database (PostgreSQL: " & ex.Message & ")", 14)
                            tds.Done(&HFD, DoneError, 0, 0)
                            tds.Flush(True)
                            Exit Do
                        End Try
                    Case 1
                        Dim r As New TdsReader(msg.Data)
                        r.Pos = r.I32() ' ALL_HEADERS
                        RunBatch(r.UStr((msg.Data.Length - r.Pos) \ 2), Nothing)
                        tds.Done(&HFD, 0, 0, 0)
                    Case 3 : Rpc(msg.Data)
                    Case 14 : TxManager(msg.Data)
                    Case 6 : tds.Done(&HFD, DoneAttn, 0, 0)
                    Case Else : Throw New InvalidOperationException("unexpected TDS packet type " & msg.Type)
                End Select
                tds.Flush(True)
                If newPacketSize > 0 Then tds.PacketSize = newPacketSize : newPacketSize = 0
            Loop
        Catch ex As Exception
            Console.Error.WriteLine($"[session {id}] closed: {ex.Message}")
        Finally
            pg?.Dispose()
            client.Dispose()
        End Try
    End Sub

    ' ---- login ----
    Private Sub Prelogin()
        ' VERSION, ENCRYPTION = not supported (no TLS at all), INSTOPT, THREADID, MARS = off
        Dim opts As Byte()() = {New Byte() {15, 0, 7, &HD0, 0, 0}, New Byte() {2}, New Byte() {0}, New Byte() {}, New Byte() {0}}
        Dim off = opts.Length * 5 + 1
        For k = 0 To opts.Length - 1
            tds.B(k) : tds.B(off >> 8) : tds.B(off) : tds.B(0) : tds.B(opts(k).Length)
            off += opts(k).Length
        Next
        tds.B(&HFF)
        For Each o In opts : tds.Raw(o) : Next
    End Sub

    Private Sub Login(data As Byte())
        Dim r As New TdsReader(data), size = BitConverter.ToInt32(data, 8)
        Dim name = r.StrAt(68)
        If name = "" Then name = "master"
        pg = New NpgsqlConnection(pgConn)
        pg.Open()
        Exec("SET DateStyle = 'ISO, DMY'") ' day first, as on a Turkish server
        Try
            ' Any database name in the login is accepted, and its schema is created when missing.
            ' SQL Server instead refuses a login to a database that does not exist, with error
            ' 4060.
            Exec("CREATE SCHEMA IF NOT EXISTS " & Q(name))
        Catch ex As PostgresException ' another session created it at the same moment
        End Try
        loginDb = name
        UseDb(name)
        Console.Error.WriteLine($"[session {id}] login {r.StrAt(40)} to {name}")
        tds.EnvChange(1, name, "master")
        tds.EnvChangeBytes(7, TdsStream.Collation, {})
        tds.LoginAck()
        tds.EnvChange(4, size.ToString(Inv), "4096")
        tds.Done(&HFD, 0, 0, 0)
        newPacketSize = size
    End Sub

    Private Sub UseDb(name As String)
        Exec("SET search_path TO " & Q(name) & ", tsql")
        db = name
    End Sub

    ''' <summary>A pooled connection is taken again: the login database, no transaction, no temp tables.</summary>
    Private Sub ResetConnection(rollback As Boolean)
        If rollback AndAlso inTx Then inTx = False : Exec("ROLLBACK")
        If Not inTx Then Exec("DISCARD TEMP")
        If db <> loginDb Then UseDb(loginDb)
        tds.EnvChangeBytes(18, {}, {})
    End Sub

    ' ---- requests ----
    Private ReadOnly Property DoneToken As Integer
        Get
            Return If(inRpc, &HFF, &HFD)
        End Get
    End Property

    Private Sub Rpc(data As Byte())
        Dim r As New TdsReader(data)
        r.Pos = r.I32()
        inRpc = True
        Try
            While Not r.AtEnd
                Dim nameLen = r.U16(), proc = If(nameLen = &HFFFF, "#" & r.U16(), r.UStr(nameLen))
                r.U16() ' option flags
                Try
                    Dim args As New List(Of KeyValuePair(Of String, Object))
                    While Not r.AtEnd AndAlso r.Peek < &H80
                        Dim pname = r.BVarChar()
                        r.U8() ' status flags
                        args.Add(New KeyValuePair(Of String, Object)(pname, r.TypedValue()))
                    End While
                    If proc <> "#10" AndAlso Not proc.Equals("sp_executesql", StringComparison.OrdinalIgnoreCase) Then
                        Throw New SqlError(2812, "Could not find stored procedure '" & proc & "' (the stand-in runs sp_executesql only).")
                    End If
                    RunBatch(CStr(args(0).Value), args.Skip(2))
                Catch ex As Exception
                    ReportError(ex)
                    r.Pos = data.Length
                End Try
                tds.B(&H79) : tds.I32(0) ' RETURNSTATUS
                If Not r.AtEnd Then r.U8() ' batch separator
                tds.Done(&HFE, If(r.AtEnd, 0, DoneMore), 0, 0)
            End While
        Finally
            inRpc = False
        End Try
    End Sub

    ''' <summary>Transaction manager request: begin, commit, rollback (optionally to a savepoint), save.</summary>
    Private Sub TxManager(data As Byte())
        Dim r As New TdsReader(data)
        r.Pos = r.I32()
        Try
            Dim kind = r.U16()
            Select Case kind
                Case 5 : BeginTx()
                Case 7, 8
                    Dim name = r.BVarChar(), flags = If(r.AtEnd, 0, r.U8())
                    If kind = 8 AndAlso name <> "" Then
                        Exec("ROLLBACK TO SAVEPOINT " & Q(name))
                    Else
                        EndTx(kind = 7)
                        If (flags And 1) <> 0 Then BeginTx()
                    End If
                Case 9 : Exec("SAVEPOINT " & Q(r.BVarChar()))
            End Select
            tds.Done(&HFD, 0, 0, 0)
        Catch ex As Exception
            ReportError(ex)
            tds.Done(&HFD, DoneError, 0, 0)
        End Try
    End Sub

    Private Sub BeginTx()
        If inTx Then Return ' nested BEGIN TRAN: PostgreSQL has one level, as the outermost SQL Server one
        Exec("BEGIN")
        inTx = True : txId += 1
        tds.EnvChangeBytes(8, BitConverter.GetBytes(txId), {})
    End Sub

    Private Sub EndTx(commit As Boolean)
        If Not inTx Then Throw New SqlError(If(commit, 3902, 3903), "The " & If(commit, "COMMIT", "ROLLBACK") & " TRANSACTION request has no corresponding BEGIN TRANSACTION.")
        inTx = False
        tds.EnvChangeBytes(If(commit, 9, 10), {}, BitConverter.GetBytes(txId))
        Exec(If(commit, "COMMIT", "ROLLBACK"))
    End Sub

    ' ---- batches and statements ----
    Private Sub RunBatch(text As String, params As IEnumerable(Of KeyValuePair(Of String, Object)))
        vars.Clear() : returned = False
        If params IsNot Nothing Then
            For Each p In params : vars(p.Key) = New SqlVar With {.Value = p.Value} : Next
        End If
        Try
            If text.TrimStart().StartsWith("--postgres", StringComparison.OrdinalIgnoreCase) Then
                Query(text, Sub(rd) Results(rd, New Dictionary(Of String, String), 0)) ' run as written
                Return
            End If
            For Each s In BatchParser.Parse(Lexer.Tokenize(text))
                ExecStmt(s)
                If returned Then Exit For
            Next
        Catch ex As Exception
            ReportError(ex)
        End Try
    End Sub

    Private Sub ReportError(ex As Exception)
        Dim number = 50000, text = ex.Message
        Dim pe = TryCast(ex, PostgresException)
        If TypeOf ex Is SqlError Then number = DirectCast(ex, SqlError).Number
        If pe IsNot Nothing Then
            text = pe.MessageText
            Select Case pe.SqlState
                Case "23505" : number = 2627 ' unique key
                Case "23502" : number = 515  ' NULL into NOT NULL
                Case "23503" : number = 547  ' foreign key
                Case "42P01" : number = 208  ' invalid object name
                Case "42703" : number = 207  ' invalid column name
                Case "42601" : number = 102  ' syntax
                Case "22001" : number = 8152 ' would be truncated
                Case "22012" : number = 8134 ' divide by zero
                Case "40P01" : number = 1205 ' deadlock
            End Select
        End If
        Console.Error.WriteLine($"[session {id}] error {number}: " & If(number = 50000 AndAlso pe Is Nothing, ex.ToString(), text))
        ' Every error goes out with severity 16. SQL Server gives each error its own severity;
        ' deadlock 1205, for example, has severity 13.
        tds.Message(number, text, 16)
        tds.Done(DoneToken, DoneError Or DoneMore, 0, 0)
    End Sub

    Private Sub ExecStmt(s As Stmt)
        Select Case s.Kind
            Case "BLOCK"
                For Each c In s.Children
                    ExecStmt(c)
                    If returned Then Return
                Next
            Case "IF"
                Dim cond = New Translator(s.Toks, db, AddressOf VarSql).Sql()
                If CInt(Scalar("SELECT CASE WHEN " & cond & " THEN 1 ELSE 0 END")) = 1 Then
                    ExecStmt(s.Children(0))
                ElseIf s.Children.Count > 1 Then
                    ExecStmt(s.Children(1))
                End If
            Case Else
                ExecSimple(s.Toks)
        End Select
    End Sub

    Private Sub ExecSimple(t As List(Of Token))
        Dim w = Function(k As Integer) If(k < t.Count AndAlso t(k).Kind = TokKind.Word, t(k).Text.ToUpperInvariant(), "")
        Dim tr As New Translator(t, db, AddressOf VarSql)
        Select Case w(0)
            Case "DECLARE" : DeclareVars(t, tr)
            Case "SET"
                If t.Count > 3 AndAlso t(1).Kind = TokKind.Var Then
                    Dim v = GetVar(t(1).Text), e = tr.Sql(3, t.Count)
                    v.Value = Scalar("SELECT " & If(v.Type Is Nothing, "(" & e & ")", "CAST((" & e & ") AS " & v.Type & ")"))
                ElseIf w(1) = "IDENTITY_INSERT" AndAlso w(t.Count - 1) = "OFF" Then
                    Scalar("SELECT tsql.identity_sync(" & Lit(tr.Sql(2, 3)) & "::regclass)")
                End If ' other SET options (NOCOUNT, ANSI_NULLS, DATEFORMAT ...) change nothing here
            Case "USE"
                Dim name = t(1).Parts.Last()
                If Scalar("SELECT 1 FROM pg_namespace WHERE nspname = " & Lit(AsciiLower(name))) Is Nothing Then
                    Throw New SqlError(911, "Database '" & name & "' does not exist. Make sure that the name is entered correctly.")
                End If
                Dim old = db
                UseDb(name)
                tds.EnvChange(1, name, old)
            Case "BEGIN" : BeginTx()
            Case "COMMIT" : EndTx(True)
            Case "ROLLBACK" : EndTx(False)
            Case "PRINT" : tds.Message(0, CStr(Scalar("SELECT CAST((" & tr.Sql(1, t.Count) & ") AS text)")), 0)
            Case "RAISERROR", "THROW"
                Dim args = If(w(0) = "THROW", SplitArgs(t, 1, t.Count), SplitArgs(t, 2, Close(t, 1)))
                Dim msgArg = args(If(w(0) = "THROW", 1, 0)), msg = CStr(Scalar("SELECT CAST((" & tr.Sql(msgArg.A, msgArg.B) & ") AS text)"))
                If w(0) = "THROW" Then Throw New SqlError(CInt(tr.Sql(args(0).A, args(0).B)), msg)
                ' A RAISERROR with severity above 10 is thrown, so RunBatch's catch ends the rest
                ' of the batch. On SQL Server, such a RAISERROR outside TRY...CATCH reports the
                ' error, and the batch goes on with the next statement.
                If CInt(Scalar("SELECT " & tr.Sql(args(1).A, args(1).B))) > 10 Then Throw New SqlError(50000, msg)
                ' A RAISERROR of severity 10 or less is sent with message number 0 and severity 0.
                ' SQL Server sends it with number 50000 and the severity given in the call.
                tds.Message(0, msg, 0)
            Case "RETURN" : returned = True
            Case "EXEC", "EXECUTE" : Throw New SqlError(2812, "Could not find stored procedure '" & w(1) & "' (not run by the stand-in).")
            Case "CREATE", "ALTER", "DROP"
                If w(1) = "FUNCTION" AndAlso w(0) <> "DROP" Then
                    CreateFunction(t, tr)
                ElseIf w(1) = "DATABASE" AndAlso w(0) <> "ALTER" Then
                    Dim name = t.Last().Parts.Last() ' DROP DATABASE [IF EXISTS] name
                    ' CREATE DATABASE of an existing name and DROP DATABASE of a missing one both
                    ' pass silently here (IF NOT EXISTS, IF EXISTS). SQL Server raises an error
                    ' for each, unless the DROP says IF EXISTS.
                    Query(If(w(0) = "CREATE", "CREATE SCHEMA IF NOT EXISTS " & Q(name), "DROP SCHEMA IF EXISTS " & Q(name) & " CASCADE"), Sub(rd) rd.Close())
                Else
                    RunStatement(tr, w(0))
                End If
            Case "SELECT"
                If t.Count > 2 AndAlso t(1).Kind = TokKind.Var AndAlso t(2).Eq("=") Then SelectInto(t) Else RunStatement(tr, w(0))
            Case Else
                RunStatement(tr, w(0))
        End Select
    End Sub

    Private Sub RunStatement(tr As Translator, head As String)
        Dim curCmd = If(head = "INSERT", &HC3, If(head = "DELETE", &HC4, If(head = "UPDATE", &HC5, 0)))
        Query(tr.Sql(), Sub(rd) Results(rd, tr.CaseMap, curCmd))
    End Sub

    ''' <summary>CREATE FUNCTION f(@a type, ...) RETURNS type AS BEGIN RETURN expr END, as an SQL function.</summary>
    Private Sub CreateFunction(t As List(Of Token), tr As Translator)
        Dim close = Lexer.Close(t, 3), ret = t.FindIndex(close, Function(x) x.Eq("RETURN"))
        Dim asAt = t.FindIndex(close, Function(x) x.Eq("AS")), last = If(t.Last().Eq("END"), t.Count - 1, t.Count)
        If ret < 0 OrElse asAt < 0 Then Throw New SqlError(102, "The stand-in translates only functions of the form AS BEGIN RETURN expr END.")
        Dim args = SplitArgs(t, 4, close)
        Dim names = args.Select(Function(a) "p_" & t(a.A).Text.Substring(1)).ToList()
        Dim types = args.Select(Function(a) tr.TypeSql(a.A + If(t(a.A + 1).Eq("AS"), 2, 1), a.B)).ToList()
        Dim body = New Translator(t, db, Function(v) "p_" & v.Substring(1)).Sql(ret + 1, last)
        Dim name = tr.Sql(2, 3), returns = tr.TypeSql(close + 2, asAt)
        Dim create = Sub(ts As List(Of String), sql As String)
                         Query("CREATE OR REPLACE FUNCTION " & name & "(" & String.Join(", ", names.Select(Function(n, k) n & " " & ts(k))) &
                               ") RETURNS " & returns & " LANGUAGE sql STABLE AS $f$ SELECT " & sql & " $f$", Sub(rd) rd.Close())
                     End Sub
        create(types, body)
        ' SQL Server converts a number handed to a string parameter (dbo.TRK(LISTE_FIATI)); PostgreSQL does not,
        ' so a function with string parameters also gets variants taking numbers, which call it with text.
        Dim isText = Function(ty As String) ty.StartsWith("varchar") OrElse ty.StartsWith("char") OrElse ty = "text"
        If types.Any(isText) Then
            For Each num In {"numeric", "double precision"}
                create(types.Select(Function(ty) If(isText(ty), num, ty)).ToList(),
                       name & "(" & String.Join(", ", names.Select(Function(n, k) If(isText(types(k)), "CAST(" & n & " AS text)", n))) & ")")
            Next
        End If
    End Sub

    ''' <summary>DECLARE @a type [= expr], @b type ...</summary>
    Private Sub DeclareVars(t As List(Of Token), tr As Translator)
        Dim i = 1
        While i < t.Count
            Dim name = t(i).Text
            i += 1
            If i < t.Count AndAlso t(i).Eq("AS") Then i += 1
            Dim a = i
            i = ExprEnd(t, i, "=")
            Dim v As New SqlVar With {.Type = tr.TypeSql(a, i)}
            vars(name) = v
            If i < t.Count AndAlso t(i).Eq("=") Then
                Dim e = ExprEnd(t, i + 1)
                v.Value = Scalar("SELECT CAST((" & tr.Sql(i + 1, e) & ") AS " & v.Type & ")")
                i = e
            End If
            i += 1 ' the comma
        End While
    End Sub

    ''' <summary>The first index from i on where a depth-0 comma (or one of stops) stands.</summary>
    Private Shared Function ExprEnd(t As List(Of Token), i As Integer, ParamArray stops As String()) As Integer
        Dim depth = 0
        While i < t.Count AndAlso Not (depth = 0 AndAlso (t(i).Eq(",") OrElse t(i).Eq(stops)))
            If t(i).Eq("(") Then depth += 1
            If t(i).Eq(")") Then depth -= 1
            i += 1
        End While
        Return i
    End Function

    ''' <summary>SELECT @a = expr, @b = expr FROM ...: the variables take the values of the last row.</summary>
    Private Sub SelectInto(t As List(Of Token))
        Dim names As New List(Of String), rest As New List(Of Token) From {t(0)}, i = 1
        Do
            names.Add(t(i).Text)
            Dim e = ExprEnd(t, i + 2, "FROM", "WHERE", "GROUP", "ORDER", "HAVING", "UNION")
            rest.AddRange(t.Skip(i + 2).Take(e - i - 2))
            i = e
            If i >= t.Count OrElse Not t(i).Eq(",") Then Exit Do
            rest.Add(t(i)) : i += 1
        Loop
        rest.AddRange(t.Skip(i))
        Query(New Translator(rest, db, AddressOf VarSql).Sql(),
              Sub(rd)
                  While rd.Read()
                      For k = 0 To names.Count - 1
                          GetVar(names(k)).Value = If(rd.IsDBNull(k), Nothing, rd.GetValue(k))
                      Next
                  End While
              End Sub)
    End Sub

    Private Function GetVar(name As String) As SqlVar
        Dim v As SqlVar = Nothing
        If Not vars.TryGetValue(name, v) Then Throw New SqlError(137, "Must declare the scalar variable """ & name & """.")
        Return v
    End Function

    ''' <summary>A variable or parameter as SQL text: its value as a literal. Strings stay untyped literals,
    ''' so PostgreSQL reads them as whatever the context needs, as SQL Server converts implicitly.</summary>
    Private Function VarSql(name As String) As String
        If name.Equals("@@ROWCOUNT", StringComparison.OrdinalIgnoreCase) Then Return rowCount.ToString(Inv)
        ' @@TRANCOUNT is only ever 0 or 1 here, whereas SQL Server counts each nested BEGIN
        ' TRANSACTION.
        If name.Equals("@@TRANCOUNT", StringComparison.OrdinalIgnoreCase) Then Return If(inTx, "1", "0")
        Dim v = GetVar(name), l = Literal(v.Value)
        Return If(v.Type Is Nothing, l, "CAST(" & l & " AS " & v.Type & ")")
    End Function

    Private Shared Function Literal(v As Object) As String
        Select Case True
            Case v Is Nothing OrElse TypeOf v Is DBNull : Return "NULL"
            Case TypeOf v Is String : Return Lit(CStr(v))
            Case TypeOf v Is Boolean : Return If(CBool(v), "'1'", "'0'")
            Case TypeOf v Is Date : Return "'" & CDate(v).ToString("yyyy-MM-dd HH:mm:ss.ffffff", Inv) & "'::timestamp"
            Case TypeOf v Is DateTimeOffset : Return "'" & DirectCast(v, DateTimeOffset).ToString("yyyy-MM-dd HH:mm:ss.ffffffzzz", Inv) & "'::timestamptz"
            Case TypeOf v Is TimeSpan : Return "'" & DirectCast(v, TimeSpan).ToString("c", Inv) & "'::time"
            Case TypeOf v Is Guid : Return "'" & v.ToString() & "'"
            Case TypeOf v Is Byte() : Return "'\x" & Convert.ToHexString(DirectCast(v, Byte())) & "'::bytea"
            Case TypeOf v Is Double OrElse TypeOf v Is Single : Return "(" & CDbl(v).ToString("R", Inv) & "::float8)"
            Case TypeOf v Is IFormattable : Return "(" & DirectCast(v, IFormattable).ToString(Nothing, Inv) & ")"
            Case Else : Return Lit(v.ToString())
        End Select
    End Function

    ' ---- running on PostgreSQL ----
    Private Sub Exec(sql As String)
        Using cmd As New NpgsqlCommand(sql, pg)
            cmd.ExecuteNonQuery()
        End Using
    End Sub

    Private Function Scalar(sql As String) As Object
        Dim r As Object = Nothing
        Query(sql, Sub(rd)
                       If rd.Read() AndAlso Not rd.IsDBNull(0) Then r = rd.GetValue(0)
                   End Sub)
        Return r
    End Function

    ''' <summary>Runs one PostgreSQL statement. In a transaction a savepoint undoes only this statement on an error,
    ''' as SQL Server does. An empty '' that PostgreSQL cannot read as a number, bit or date gets SQL Server's
    ''' meaning (0, 1900-01-01) and the statement runs again.</summary>
    Private Sub Query(sql As String, onReader As Action(Of NpgsqlDataReader))
        Do
            Try
                If inTx Then Exec("SAVEPOINT tsql_stmt")
                Using cmd As New NpgsqlCommand(sql, pg) With {.CommandTimeout = 0}
                    Using rd = cmd.ExecuteReader()
                        onReader(rd)
                    End Using
                End Using
                If inTx Then Exec("RELEASE SAVEPOINT tsql_stmt")
                Return
            Catch ex As Exception
                If inTx AndAlso pg.FullState = System.Data.ConnectionState.Open Then Exec("ROLLBACK TO SAVEPOINT tsql_stmt; RELEASE SAVEPOINT tsql_stmt")
                Dim pe = TryCast(ex, PostgresException)
                Dim m = If(pe Is Nothing, Nothing, Regex.Match(pe.MessageText, "^invalid input syntax for type (timestamp|date|integer|smallint|bigint|numeric|double precision|real|boolean).*: """"$"))
                Dim p = If(pe Is Nothing, 0, pe.Position - 1)
                If m Is Nothing OrElse Not m.Success OrElse p < 0 OrElse p + 2 > sql.Length OrElse sql.Substring(p, 2) <> "''" Then
                    Console.Error.WriteLine($"[session {id}] failed: {sql}")
                    Throw
                End If
                sql = sql.Substring(0, p) & If(m.Groups(1).Value.StartsWith("timestamp") OrElse m.Groups(1).Value = "date", "'19000101'", "'0'") & sql.Substring(p + 2)
            End Try
        Loop
    End Sub

    ''' <summary>Writes each result set (COLMETADATA, ROWs, DONE) or the row count of a statement.</summary>
    Private Sub Results(rd As NpgsqlDataReader, caseMap As Dictionary(Of String, String), curCmd As Integer)
        Do
            If rd.FieldCount = 0 Then
                rowCount = Math.Max(rd.RecordsAffected, 0)
                tds.Done(DoneToken, DoneMore Or If(rd.RecordsAffected >= 0, DoneCount, 0), curCmd, rowCount)
                Continue Do
            End If
            Dim cols = Columns(rd, caseMap), n = 0L
            ' a numeric without declared scale (SUM, AVG ...) gets the largest scale of its values
            Dim open = cols.Where(Function(c) c.Kind = ColKind.Dec AndAlso c.Precision = 0).ToList()
            Dim rows As New List(Of Object())
            If open.Count = 0 Then tds.ColMetadata(cols)
            While rd.Read()
                Dim vals = RowValues(rd, cols)
                If open.Count = 0 Then tds.Row(cols, vals) Else rows.Add(vals)
                n += 1
            End While
            For Each c In open
                Dim k = cols.IndexOf(c), ds = rows.Select(Function(r) r(k)).OfType(Of Decimal)().ToList()
                Dim intDigits = ds.Select(Function(d) Math.Truncate(Math.Abs(d)).ToString(Inv).Length).DefaultIfEmpty(1).Max()
                c.Precision = 38
                ' SQL Server fixes the precision and scale of a SUM or AVG result from the
                ' argument's type, not from the values. The scale here can therefore differ from
                ' SQL Server's, and from one result set to the next: values 1.5 and 2.25 give
                ' scale 2, values 1.5 and 2 give scale 1.
                c.Scale = CByte(Math.Max(0, Math.Min(ds.Select(Function(d) CInt(d.Scale)).DefaultIfEmpty(0).Max(), 28 - intDigits)))
            Next
            If open.Count > 0 Then
                tds.ColMetadata(cols)
                rows.ForEach(Sub(r) tds.Row(cols, r))
            End If
            rowCount = n
            tds.Done(DoneToken, DoneMore Or DoneCount, &HC1, n)
        Loop While rd.NextResult()
    End Sub

    ''' <summary>The TDS type of each column, from the PostgreSQL type; names in the case the query wrote them, else upper case.</summary>
    Private Shared Function Columns(rd As NpgsqlDataReader, caseMap As Dictionary(Of String, String)) As List(Of ColInfo)
        Dim cols As New List(Of ColInfo)
        For i = 0 To rd.FieldCount - 1
            Dim pgName = rd.GetName(i), name As String = Nothing
            If Not caseMap.TryGetValue(pgName, name) Then name = If(pgName = "?column?", "", pgName.ToUpperInvariant())
            Dim c As New ColInfo With {.Name = name, .Kind = ColKind.NVarCharMax}
            Dim tn = rd.GetDataTypeName(i), ft = rd.GetFieldType(i), m = Regex.Match(tn, "\((\d+)(?:,(\d+))?\)")
            If ft Is GetType(Short) Then c.Kind = ColKind.Int : c.Size = 2
            If ft Is GetType(Integer) Then c.Kind = ColKind.Int : c.Size = 4
            If ft Is GetType(Long) Then c.Kind = ColKind.Int : c.Size = 8
            If ft Is GetType(Boolean) Then c.Kind = ColKind.Bit
            If ft Is GetType(Double) Then c.Kind = ColKind.Float : c.Size = 8
            If ft Is GetType(Single) Then c.Kind = ColKind.Float : c.Size = 4
            If ft Is GetType(Guid) Then c.Kind = ColKind.Guid
            If ft Is GetType(Byte()) Then c.Kind = ColKind.VarBinaryMax
            If ft Is GetType(Date) OrElse ft Is GetType(DateTimeOffset) OrElse ft Is GetType(DateOnly) Then c.Kind = If(tn = "date", ColKind.DateOnly, ColKind.DateTime2)
            If ft Is GetType(String) AndAlso m.Success AndAlso CInt(m.Groups(1).Value) <= 4000 Then c.Kind = ColKind.NVarChar : c.Size = CInt(m.Groups(1).Value)
            If ft Is GetType(Decimal) Then
                c.Kind = ColKind.Dec
                If m.Success Then c.Precision = CByte(Math.Min(38, CInt(m.Groups(1).Value))) : c.Scale = CByte(If(m.Groups(2).Success, Math.Min(28, CInt(m.Groups(2).Value)), 0))
            End If
            cols.Add(c)
        Next
        Return cols
    End Function

    Private Shared Function RowValues(rd As NpgsqlDataReader, cols As List(Of ColInfo)) As Object()
        Dim vals(cols.Count - 1) As Object
        For i = 0 To cols.Count - 1
            If rd.IsDBNull(i) Then Continue For
            Dim v As Object
            Try
                v = rd.GetValue(i)
            Catch ex As Exception When cols(i).Kind = ColKind.Dec ' beyond System.Decimal
                v = NumericOku(rd, i)
            End Try
            If TypeOf v Is TimeOnly Then v = DirectCast(v, TimeOnly).ToString("HH:mm:ss.FFFFFFF", Inv)
            If TypeOf v Is DateOnly Then v = DirectCast(v, DateOnly).ToDateTime(TimeOnly.MinValue)
            If TypeOf v Is DateTimeOffset Then v = DirectCast(v, DateTimeOffset).LocalDateTime
            If TypeOf v Is Date AndAlso CDate(v).Kind = DateTimeKind.Utc Then v = CDate(v).ToLocalTime()
            If (cols(i).Kind = ColKind.NVarChar OrElse cols(i).Kind = ColKind.NVarCharMax) AndAlso TypeOf v IsNot String Then v = Convert.ToString(v, Inv)
            vals(i) = v
        Next
        Return vals
    End Function

    ''' <summary>
    ''' A numeric with more than 28 decimals (e.g. 3.333…335 from a quantity times a quotient), which
    ''' Npgsql cannot read as Decimal (nor as Double): its binary form (digit count, weight, sign,
    ''' scale, base-10000 digits) as text, parsed to the nearest Decimal.
    ''' </summary>
    Private Shared Function NumericOku(rd As NpgsqlDataReader, i As Integer) As Decimal
        Dim b As Byte()
        Using s = rd.GetStream(i), ms As New IO.MemoryStream
            s.CopyTo(ms)
            b = ms.ToArray()
        End Using
        Dim u = Function(k As Integer) b(k) * 256 + b(k + 1)
        Dim n = u(0), weight = CInt(CShort(u(2) - If(u(2) >= &H8000, &H10000, 0)))
        Dim digits = String.Concat(Enumerable.Range(0, n).Select(Function(k) u(8 + 2 * k).ToString("0000", Inv)))
        If weight < 0 Then digits = New String("0"c, -4 * weight) & digits : weight = 0 Else digits = digits.PadRight(4 * (weight + 1), "0"c)
        Dim text = digits.Insert(4 * (weight + 1), ".")
        Return If(u(4) = &H4000, -1, 1) * Decimal.Parse(text, NumberStyles.AllowDecimalPoint, Inv)
    End Function
End Class
