' Stand-in for SQL Server (stubs/SqlServer), not the real product: a small TDS 7.4 server on 127.0.0.1 that Mono's
' System.Data.SqlClient talks to unchanged. Each client connection gets its own MariaDB connection (MySqlConnector);
' every statement goes through TSql.Translate and runs there. At start it creates missing databases from their scripts.
' Usage: SqlServer --port N --mysql "<MySqlConnector connection string>" [--schema db=path.sql]...

Module Program
    Public MySqlBase As String = "Server=127.0.0.1;Port=3307;User ID=root"
    ''' <summary>Script of each database named by --schema, so a login can still create it if it was missing at start.</summary>
    Public Schemas As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)

    Function Main(ByVal args As String()) As Integer
        Dim port As Integer = 14330
        For i As Integer = 0 To args.Length - 2 Step 2
            Select Case args(i)
                Case "--port" : port = CInt(args(i + 1))
                Case "--mysql" : MySqlBase = args(i + 1)
                Case "--schema"
                    Dim s As String() = args(i + 1).Split("="c, 2)
                    Schemas(s(0)) = s(1)
                Case Else
                    Console.Error.WriteLine("unknown option " & args(i))
                    Return 2
            End Select
        Next
        For Each s As KeyValuePair(Of String, String) In Schemas
            CreateDatabase(s.Key, s.Value)
        Next
        Dim listener As New TcpListener(IPAddress.Loopback, port)
        listener.Start()
        Console.WriteLine("SQL Server stand-in listening on 127.0.0.1:" & port)
        Dim spid As Integer = 50
        Do
            Dim client As TcpClient = listener.AcceptTcpClient()
            spid += 1
            Dim session As New TdsSession(client, spid)
            Dim t As New Thread(AddressOf session.Run)
            t.IsBackground = True
            t.Start()
        Loop
    End Function

    ''' <summary>Opens a MariaDB connection set up to compare and convert as SQL Server does.</summary>
    Public Function OpenMariaDb(ByVal database As String) As MySqlConnection
        Dim b As New MySqlConnectionStringBuilder(MySqlBase)
        b.Database = database
        b.Pooling = False
        b.AllowUserVariables = True
        b.TreatTinyAsBoolean = False
        b.GuidFormat = MySqlGuidFormat.None
        b.ConvertZeroDateTime = True
        b.UseAffectedRows = False
        b.NoBackslashEscapes = True
        b.CharacterSet = "utf8mb4"
        b.DefaultCommandTimeout = 0
        Dim con As New MySqlConnection(b.ConnectionString)
        con.Open()
        Exec(con, "SET NAMES utf8mb4 COLLATE utf8mb4_general_ci; " &
             "SET sql_mode='NO_BACKSLASH_ESCAPES,IGNORE_SPACE,NO_ENGINE_SUBSTITUTION'; " &
             "SET SESSION TRANSACTION ISOLATION LEVEL READ COMMITTED")
        Return con
    End Function

    Public Sub Exec(ByVal con As MySqlConnection, ByVal sql As String)
        Using cmd As New MySqlCommand(sql, con)
            cmd.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>Creates database db from a script of T-SQL batches separated by GO lines, unless it exists.</summary>
    Sub CreateDatabase(ByVal db As String, ByVal path As String)
        SyncLock Schemas
            CreateDatabaseNow(db, path)
        End SyncLock
    End Sub

    Private Sub CreateDatabaseNow(ByVal db As String, ByVal path As String)
        Using con As MySqlConnection = OpenMariaDb("")
            Dim cmd As New MySqlCommand("SELECT COUNT(*) FROM information_schema.schemata WHERE schema_name=@d", con)
            cmd.Parameters.AddWithValue("@d", db)
            If CLng(cmd.ExecuteScalar()) > 0 Then Return
            If Not File.Exists(path) Then
                Console.Error.WriteLine("schema " & path & " not found: database " & db & " not created")
                Return
            End If
            Exec(con, "CREATE DATABASE `" & db & "` CHARACTER SET utf8mb4 COLLATE utf8mb4_general_ci")
            Exec(con, "USE `" & db & "`")
            For Each batch As String In Regex.Split(File.ReadAllText(path), "^[ \t]*GO[ \t]*\r?$", RegexOptions.Multiline Or RegexOptions.IgnoreCase)
                If batch.Trim() = "" Then Continue For
                Try
                    Exec(con, TSql.Translate(batch))
                Catch ex As Exception
                    Console.Error.WriteLine("schema " & path & ": " & ex.Message & vbLf & batch)
                    Console.Error.WriteLine("database " & db & " dropped again")
                    Exec(con, "DROP DATABASE `" & db & "`")
                    Return
                End Try
            Next
            Console.WriteLine("database " & db & " created from " & path)
        End Using
    End Sub
End Module
