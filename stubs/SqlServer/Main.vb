' Stand-in for Microsoft SQL Server: a TDS listener handing T-SQL on to PostgreSQL.
' Start: dotnet SqlServer.dll --port 14330 --pg "Host=/var/run/postgresql;Username=postgres;Database=ralrozo"
' It creates the PostgreSQL database when missing, (re)creates the helper schema "tsql" from tsql.sql and
' serves each client connection on its own thread with its own PostgreSQL connection.
Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Threading
Imports Npgsql

Module Program
    Function Main(args As String()) As Integer
        Dim port = 14330, pgConn = "Host=/var/run/postgresql;Username=postgres;Database=ralrozo"
        For i = 0 To args.Length - 2
            If args(i) = "--port" Then port = CInt(args(i + 1))
            If args(i) = "--pg" Then pgConn = args(i + 1)
        Next
        If args.Contains("--translate") Then ' show the PostgreSQL for the T-SQL on standard input
            For Each s In BatchParser.Parse(Lexer.Tokenize(Console.In.ReadToEnd()))
                Console.WriteLine(s.Kind & ": " & New Translator(s.Toks, "master", Function(v) v).Sql())
            Next
            Return 0
        End If
        Dim b As New NpgsqlConnectionStringBuilder(pgConn)
        If b.Timezone Is Nothing Then b.Timezone = TimeZoneInfo.Local.Id ' GETDATE() gives the local time, as on SQL Server
        pgConn = b.ConnectionString
        Try
            Prepare(pgConn)
        Catch ex As Exception
            Console.Error.WriteLine("SQL Server stand-in: PostgreSQL is not ready: " & ex.Message)
            Return 1
        End Try
        Dim listener As New TcpListener(IPAddress.Loopback, port)
        listener.Start()
        Console.WriteLine($"SQL Server stand-in listening on 127.0.0.1:{port} (PostgreSQL database {b.Database})")
        Dim n = 0
        Do
            Dim client = listener.AcceptTcpClient()
            client.NoDelay = True
            n += 1
            Dim th As New Thread(AddressOf New Session(client, pgConn, n).Run) With {.IsBackground = True}
            th.Start()
        Loop
    End Function

    ''' <summary>Creates the database (Turkish ICU collation when available) and the helper schema.</summary>
    Private Sub Prepare(pgConn As String)
        Dim b As New NpgsqlConnectionStringBuilder(pgConn), name = b.Database
        b.Database = "postgres"
        Using c As New NpgsqlConnection(b.ConnectionString)
            c.Open()
            Using q As New NpgsqlCommand("SELECT 1 FROM pg_database WHERE datname = @n", c)
                q.Parameters.AddWithValue("n", name)
                If q.ExecuteScalar() Is Nothing Then
                    Dim create = "CREATE DATABASE """ & name.Replace("""", """""") & """ TEMPLATE template0 ENCODING 'UTF8'"
                    Try
                        Run(c, create & " LOCALE_PROVIDER icu ICU_LOCALE 'tr-TR' LOCALE 'C.UTF-8'")
                    Catch ex As PostgresException When ex.SqlState <> "42P04"
                        Run(c, create)
                    End Try
                End If
            End Using
        End Using
        Using c As New NpgsqlConnection(pgConn), s = GetType(Program).Assembly.GetManifestResourceStream("tsql.sql"), r As New StreamReader(s)
            c.Open()
            Run(c, r.ReadToEnd())
        End Using
    End Sub

    Private Sub Run(c As NpgsqlConnection, sql As String)
        Using cmd As New NpgsqlCommand(sql, c)
            cmd.ExecuteNonQuery()
        End Using
    End Sub
End Module
