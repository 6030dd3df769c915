' Part of the SQL Server stand-in (stubs/SqlServer): one client connection. Reads TDS messages (PRELOGIN, LOGIN7,
' SQL batch, RPC sp_executesql, transaction manager, attention) and answers them from its own MariaDB connection.

Public Class TdsSession
    Private Enum Kind
        Int4
        Int8
        Dec
        Flt
        DateTm
        Dt
        NVar
        NVarMax
        Bin
        BinMax
    End Enum

    Private Shared lastTransaction As Long = 0
    Private ReadOnly client As TcpClient
    Private ReadOnly stream As NetworkStream
    Private ReadOnly spid As Integer
    Private ReadOnly w As New TdsWriter()
    Private con As MySqlConnection
    Private packetSize As Integer = 4096
    Private loginDb As String = ""
    Private transaction As Long = 0

    Public Sub New(ByVal client As TcpClient, ByVal spid As Integer)
        Me.client = client
        Me.spid = spid
        stream = client.GetStream()
    End Sub

    Public Sub Run()
        Try
            Do
                Dim type As Integer, reset As Boolean
                Dim msg As Byte() = ReadMessage(type, reset)
                If msg Is Nothing Then Exit Do
                If reset Then ResetConnection()
                Select Case type
                    Case &H12
                        ' Every PRELOGIN gets the same fixed reply bytes, whatever options the
                        ' client sent. SQL Server builds its answer from its own settings and from
                        ' what the client asks for, such as encryption.
                        w.Bytes(New Byte() {0, 0, &HB, 0, 6, 1, 0, &H11, 0, 1, &HFF, &HB, 0, 8, &H34, 0, 0, 2})
                    Case &H10
                        If Not Login(msg) Then w.Send(stream, packetSize, spid) : Exit Do
                    Case &H1
                        Dim h As Integer = HeadersLength(msg)
                        Execute(Encoding.Unicode.GetString(msg, h, msg.Length - h), Nothing, &HFD)
                        w.Finish()
                    Case &H3
                        Rpc(msg)
                    Case &HE
                        TransactionManager(msg)
                        w.Finish()
                    Case &H6
                        w.Done(&HFD, &H20, 0, 0)
                    Case Else
                        Exit Do
                End Select
                w.Send(stream, packetSize, spid)
            Loop
        Catch ex As Exception When TypeOf ex Is IOException OrElse TypeOf ex Is SocketException OrElse TypeOf ex Is ObjectDisposedException
        Catch ex As Exception
            Console.WriteLine("session " & spid & " ended: " & ex.ToString())
        Finally
            If con IsNot Nothing Then con.Dispose()
            client.Close()
        End Try
    End Sub

    ''' <summary>Reads packets up to the one with the EOM bit; reset tells whether the first asked RESETCONNECTION.</summary>
    Private Function ReadMessage(ByRef type As Integer, ByRef reset As Boolean) As Byte()
        Dim msg As New MemoryStream()
        Dim header(7) As Byte
        Dim first As Boolean = True
        Do
            If Not ReadExact(header, 8) Then Return Nothing
            If first Then
                type = header(0)
                reset = (header(1) And &H8) <> 0
                first = False
            End If
            Dim len As Integer = (CInt(header(2)) << 8) Or header(3)
            Dim body(len - 9) As Byte
            If Not ReadExact(body, len - 8) Then Return Nothing
            msg.Write(body, 0, len - 8)
            If (header(1) And 1) <> 0 Then Return msg.ToArray()
        Loop
    End Function

    Private Function ReadExact(ByVal b As Byte(), ByVal count As Integer) As Boolean
        Dim off As Integer = 0
        While off < count
            Dim n As Integer = stream.Read(b, off, count - off)
            If n <= 0 Then Return False
            off += n
        End While
        Return True
    End Function

    Private Shared Function HeadersLength(ByVal msg As Byte()) As Integer
        If msg.Length < 4 Then Return 0
        Dim n As Integer = BitConverter.ToInt32(msg, 0)
        Return If(n >= 4 AndAlso n <= msg.Length, n, 0)
    End Function

    ''' <summary>
    ''' The user name and password in LOGIN7 are never read, so any credentials are accepted. SQL
    ''' Server checks them and refuses the login when they are wrong.
    ''' </summary>
    Private Function Login(ByVal msg As Byte()) As Boolean
        packetSize = Math.Max(512, Math.Min(32767, BitConverter.ToInt32(msg, 8)))
        loginDb = Encoding.Unicode.GetString(msg, BitConverter.ToUInt16(msg, 68), 2 * BitConverter.ToUInt16(msg, 70))
        Try
            If Schemas.ContainsKey(loginDb) Then CreateDatabase(loginDb, Schemas(loginDb))
            con = OpenMariaDb(loginDb)
        Catch ex As Exception
            Console.WriteLine("login to database '" & loginDb & "' failed: " & ex.Message)
            w.ErrorToken(4060, 11, "Cannot open database """ & loginDb & """ requested by the login. The login failed. " & ex.Message)
            w.Done(&HFD, 2, 0, 0)
            Return False
        End Try
        If loginDb <> "" Then w.EnvChange(1, loginDb, "master")
        w.EnvChange(7, TdsWriter.Collation, New Byte() {})
        w.LoginAck()
        w.Done(&HFD, 0, 0, 0)
        Return True
    End Function

    ''' <summary>A pooled connection is reused: roll back what is open and return to the login database.</summary>
    Private Sub ResetConnection()
        ' A RESETCONNECTION here only rolls back an open transaction and switches back to the
        ' login database. SQL Server's reset also clears other session state, such as SET options
        ' and temporary tables.
        If con Is Nothing Then Return
        Try
            If transaction <> 0 Then Exec(con, "ROLLBACK")
            transaction = 0
            If loginDb <> "" Then Exec(con, "USE `" & loginDb & "`")
        Catch ex As Exception
            Console.WriteLine("reset failed: " & ex.Message)
        End Try
    End Sub

    ''' <summary>Runs T-SQL text on MariaDB and writes its results, counts or error; every DONE has DONE_MORE.</summary>
    Private Sub Execute(ByVal sql As String, ByVal params As List(Of KeyValuePair(Of String, Object)), ByVal doneToken As Integer)
        Dim translated As String = Nothing
        Dim mark As Long = w.Position
        Try
            translated = TSql.Translate(sql)
            If translated.Trim() = "" Then Return
            Using cmd As New MySqlCommand(translated, con)
                If params IsNot Nothing Then
                    For Each p As KeyValuePair(Of String, Object) In params
                        cmd.Parameters.AddWithValue(p.Key, p.Value)
                    Next
                End If
                Using rd As MySqlDataReader = cmd.ExecuteReader()
                    Do
                        If rd.FieldCount > 0 Then WriteResult(rd, doneToken, mark)
                        mark = w.Position
                    Loop While rd.NextResult()
                    If rd.RecordsAffected >= 0 Then w.Done(doneToken, &H11, StatementCode(sql, False), rd.RecordsAffected)
                End Using
            End Using
        Catch ex As Exception
            w.Position = mark
            Dim number As Integer = 50000
            ' The error carries MariaDB's error number, or 50000, always with class 16. SQL Server
            ' would report its own number and severity for the same failure.
            If TypeOf ex Is MySqlException Then number = CType(ex, MySqlException).Number
            Console.WriteLine("error " & number & ": " & ex.Message & vbLf & "  T-SQL: " & sql &
                              If(translated Is Nothing OrElse translated = sql, "", vbLf & "  sent:  " & translated))
            w.ErrorToken(number, 16, ex.Message)
            w.Done(doneToken, 3, StatementCode(sql, True), 0)
        End Try
    End Sub

    ''' <summary>DONE curcmd from the first word: SELECT C1, INSERT C3, DELETE C4, UPDATE C5 (a count never says SELECT).</summary>
    Private Shared Function StatementCode(ByVal sql As String, ByVal allowSelect As Boolean) As Integer
        Dim s As String = sql.TrimStart().ToLowerInvariant()
        If s.StartsWith("insert") Then Return &HC3
        If s.StartsWith("delete") Then Return &HC4
        If s.StartsWith("update") Then Return &HC5
        If allowSelect AndAlso s.StartsWith("select") Then Return &HC1
        Return 0
    End Function

    Private Sub WriteResult(ByVal rd As MySqlDataReader, ByVal doneToken As Integer, ByRef mark As Long)
        Dim n As Integer = rd.FieldCount
        Dim kinds(n - 1) As Kind
        Dim scales(n - 1) As Integer
        Dim schema = rd.GetColumnSchema()
        w.U8(&H81) : w.U16(n)
        For i As Integer = 0 To n - 1
            Dim c As MySqlDbColumn = CType(schema(i), MySqlDbColumn)
            Dim size As Long = If(c.ColumnSize, 0)
            ' Every column is described with user type 0 and flags 1 (nullable), whatever the real
            ' column allows. SQL Server reports each column's own nullability and other flags.
            w.I32(0) : w.U16(1)
            Select Case c.ProviderType
                Case MySqlDbType.Byte, MySqlDbType.UByte, MySqlDbType.Int16, MySqlDbType.UInt16, MySqlDbType.Int24,
                     MySqlDbType.UInt24, MySqlDbType.Int32, MySqlDbType.Bool, MySqlDbType.Bit, MySqlDbType.Year, MySqlDbType.Null
                    kinds(i) = Kind.Int4 : w.U8(&H26) : w.U8(4)
                Case MySqlDbType.UInt32, MySqlDbType.Int64, MySqlDbType.UInt64
                    kinds(i) = Kind.Int8 : w.U8(&H26) : w.U8(8)
                Case MySqlDbType.Decimal, MySqlDbType.NewDecimal
                    ' SQL Server's rule past precision 38: the scale gives way, but not below 6; System.Decimal takes scale 28 at most
                    Dim prec As Integer = Math.Max(1, If(c.NumericPrecision, 38))
                    Dim scale As Integer = Math.Min(28, If(c.NumericScale, 0))
                    If prec > 38 Then scale = Math.Max(Math.Min(scale, 6), scale - (prec - 38)) : prec = 38
                    scales(i) = Math.Min(prec, scale)
                    kinds(i) = Kind.Dec : w.U8(&H6A) : w.U8(17) : w.U8(prec) : w.U8(scales(i))
                Case MySqlDbType.Float, MySqlDbType.Double
                    kinds(i) = Kind.Flt : w.U8(&H6D) : w.U8(8)
                Case MySqlDbType.Date, MySqlDbType.Newdate ' DATEN, as SQL Server sends a date column: it holds 0001-01-01 too
                    kinds(i) = Kind.Dt : w.U8(&H28)
                Case MySqlDbType.DateTime, MySqlDbType.Timestamp
                    kinds(i) = Kind.DateTm : w.U8(&H6F) : w.U8(8)
                Case MySqlDbType.Binary, MySqlDbType.VarBinary, MySqlDbType.TinyBlob, MySqlDbType.Blob,
                     MySqlDbType.MediumBlob, MySqlDbType.LongBlob
                    kinds(i) = If(size > 8000, Kind.BinMax, Kind.Bin)
                    w.U8(&HA5) : w.U16(If(size > 8000, &HFFFF, 8000))
                Case Else
                    kinds(i) = If(size > 4000, Kind.NVarMax, Kind.NVar)
                    w.U8(&HE7) : w.U16(If(size > 4000, &HFFFF, 8000)) : w.Bytes(TdsWriter.Collation)
            End Select
            w.BVarchar(rd.GetName(i))
        Next
        mark = w.Position
        Dim rows As Long = 0
        While rd.Read()
            w.U8(&HD1)
            For i As Integer = 0 To n - 1
                Dim v As Object = rd.GetValue(i)
                Dim isNull As Boolean = v Is Nothing OrElse TypeOf v Is DBNull
                Select Case kinds(i)
                    Case Kind.Int4
                        If isNull Then w.U8(0) Else w.U8(4) : w.I32(Convert.ToInt32(v))
                    Case Kind.Int8
                        If isNull Then w.U8(0) Else w.U8(8) : w.I64(Convert.ToInt64(v))
                    Case Kind.Dec
                        If isNull Then w.U8(0) Else w.DecimalValue(Convert.ToDecimal(v), scales(i))
                    Case Kind.Flt
                        If isNull Then w.U8(0) Else w.U8(8) : w.Bytes(BitConverter.GetBytes(Convert.ToDouble(v)))
                    Case Kind.DateTm
                        If isNull Then w.U8(0) Else w.DateTimeValue(Convert.ToDateTime(v))
                    Case Kind.Dt
                        If isNull Then w.U8(0) Else w.U8(3) : w.Bytes(BitConverter.GetBytes(CInt((Convert.ToDateTime(v).Date - DateTime.MinValue).TotalDays)).Take(3).ToArray())
                    Case Kind.Bin, Kind.BinMax
                        Dim b As Byte() = If(isNull, Nothing, CType(v, Byte()))
                        If kinds(i) = Kind.BinMax Then
                            w.PlpValue(b)
                        ElseIf b Is Nothing Then
                            w.U16(&HFFFF)
                        Else
                            w.U16(b.Length) : w.Bytes(b)
                        End If
                    Case Else
                        Dim b As Byte() = If(isNull, Nothing, Encoding.Unicode.GetBytes(If(TypeOf v Is Byte(),
                            Encoding.UTF8.GetString(CType(v, Byte())), Convert.ToString(v, Globalization.CultureInfo.InvariantCulture))))
                        If kinds(i) = Kind.NVarMax Then
                            w.PlpValue(b)
                        ElseIf b Is Nothing Then
                            w.U16(&HFFFF)
                        ElseIf b.Length > 65534 Then
                            Throw New InvalidOperationException("text value longer than 32767 characters")
                        Else
                            w.U16(b.Length) : w.Bytes(b)
                        End If
                End Select
            Next
            rows += 1
            mark = w.Position
        End While
        w.Done(doneToken, &H11, &HC1, rows)
    End Sub

    ''' <summary>RPC: sp_executesql with its statement, declarations and named parameters.</summary>
    Private Sub Rpc(ByVal msg As Byte())
        Dim p As Integer = HeadersLength(msg)
        Dim nameLen As Integer = BitConverter.ToUInt16(msg, p) : p += 2
        Dim proc As String
        If nameLen = &HFFFF Then
            proc = If(BitConverter.ToUInt16(msg, p) = 10, "sp_executesql", "procedure #" & BitConverter.ToUInt16(msg, p)) : p += 2
        Else
            proc = Encoding.Unicode.GetString(msg, p, 2 * nameLen) : p += 2 * nameLen
        End If
        p += 2
        Dim values As New List(Of KeyValuePair(Of String, Object))
        Try
            While p < msg.Length
                Dim n As Integer = msg(p)
                Dim name As String = Encoding.Unicode.GetString(msg, p + 1, 2 * n)
                p += 2 + 2 * n
                values.Add(New KeyValuePair(Of String, Object)(name, ParamValue(msg, p)))
            End While
            ' Only sp_executesql is run. Any other procedure name, even one that exists in the
            ' database, gets error 2812, whereas SQL Server runs stored procedures by name.
            If Not proc.Equals("sp_executesql", StringComparison.OrdinalIgnoreCase) OrElse values.Count = 0 Then
                Throw New NotSupportedException("Could not find stored procedure '" & proc & "'.")
            End If
        Catch ex As Exception
            w.ErrorToken(2812, 16, ex.Message)
            w.Done(&HFE, 2, 0, 0)
            Return
        End Try
        Execute(CStr(values(0).Value), values.GetRange(Math.Min(2, values.Count), Math.Max(0, values.Count - 2)), &HFF)
        ' The return status is always 0 and no output parameter values are sent back. SQL Server
        ' returns the procedure's real status and any OUTPUT parameters.
        w.U8(&H79) : w.I32(0)
        w.Done(&HFE, 0, &HE0, 0)
    End Sub

    ''' <summary>Reads one RPC parameter (TYPE_INFO and value) as a .NET value; DBNull for NULL.</summary>
    Private Shared Function ParamValue(ByVal m As Byte(), ByRef p As Integer) As Object
        Dim t As Integer = m(p) : p += 1
        Select Case t
            Case &H26, &H68, &H6D, &H6E, &H6F, &H24 ' INTN BITN FLTN MONEYN DATETIMN GUIDN
                p += 1
                Dim len As Integer = m(p) : p += 1
                If len = 0 Then Return DBNull.Value
                Dim v As Object = FixedValue(t, len, m, p)
                p += len
                Return v
            Case &H6A, &H6C ' DECIMALN NUMERICN
                Dim scale As Integer = m(p + 2) : p += 3
                Dim len As Integer = m(p) : p += 1
                If len = 0 Then Return DBNull.Value
                Dim mag(len - 1) As Byte
                Array.Copy(m, p + 1, mag, 0, len - 1)
                Dim d As Decimal = CDec(New BigInteger(mag)) / CDec(BigInteger.Pow(10, scale))
                If m(p) = 0 Then d = -d
                p += len
                Return d
            Case &H28, &H29, &H2A, &H2B ' DATEN TIMEN DATETIME2N DATETIMEOFFSETN
                Dim scale As Integer = 0
                If t <> &H28 Then scale = m(p) : p += 1
                Dim len As Integer = m(p) : p += 1
                If len = 0 Then Return DBNull.Value
                Dim timeLen As Integer = If(t = &H28, 0, If(scale <= 2, 3, If(scale <= 4, 4, 5)))
                Dim units As Long = 0
                For i As Integer = timeLen - 1 To 0 Step -1
                    units = (units << 8) Or m(p + i)
                Next
                Dim time As New TimeSpan(units * CLng(Math.Pow(10, 7 - scale)))
                Dim days As Integer = m(p + timeLen) Or (CInt(m(p + timeLen + 1)) << 8) Or (CInt(m(p + timeLen + 2)) << 16)
                p += len
                If t = &H29 Then Return time
                Return New DateTime(1, 1, 1).AddDays(days) + time
            Case &HE7, &HEF, &HA7, &HAF, &HA5, &HAD ' NVARCHAR NCHAR VARCHAR CHAR VARBINARY BINARY
                Dim maxLen As Integer = BitConverter.ToUInt16(m, p) : p += 2
                If t <> &HA5 AndAlso t <> &HAD Then p += 5
                Dim data As Byte()
                If maxLen = &HFFFF Then
                    Dim total As Long = BitConverter.ToInt64(m, p) : p += 8
                    If total = -1 Then Return DBNull.Value
                    Dim ms As New MemoryStream()
                    Do
                        Dim chunk As Integer = BitConverter.ToInt32(m, p) : p += 4
                        If chunk = 0 Then Exit Do
                        ms.Write(m, p, chunk) : p += chunk
                    Loop
                    data = ms.ToArray()
                Else
                    Dim len As Integer = BitConverter.ToUInt16(m, p) : p += 2
                    If len = &HFFFF Then Return DBNull.Value
                    data = New Byte(len - 1) {}
                    Array.Copy(m, p, data, 0, len) : p += len
                End If
                If t = &HE7 OrElse t = &HEF Then Return Encoding.Unicode.GetString(data)
                If t = &HA7 OrElse t = &HAF Then Return Encoding.Latin1.GetString(data)
                Return data
            Case &H63, &H23, &H22 ' NTEXT TEXT IMAGE
                p += 4
                If t <> &H22 Then p += 5
                Dim len As Integer = BitConverter.ToInt32(m, p) : p += 4
                If len = -1 Then Return DBNull.Value
                Dim data(len - 1) As Byte
                Array.Copy(m, p, data, 0, len) : p += len
                If t = &H63 Then Return Encoding.Unicode.GetString(data)
                If t = &H23 Then Return Encoding.Latin1.GetString(data)
                Return data
            Case Else ' fixed-length types
                Dim len As Integer
                Select Case t
                    Case &H30, &H32 : len = 1
                    Case &H34 : len = 2
                    Case &H38, &H3B, &H3A, &H7A : len = 4
                    Case &H7F, &H3E, &H3D, &H3C : len = 8
                    Case Else : Throw New NotSupportedException("parameter type 0x" & t.ToString("X2") & " is not supported")
                End Select
                Dim v As Object = FixedValue(t, len, m, p)
                p += len
                Return v
        End Select
    End Function

    Private Shared Function FixedValue(ByVal t As Integer, ByVal len As Integer, ByVal m As Byte(), ByVal p As Integer) As Object
        Select Case t
            Case &H68, &H32
                Return CInt(m(p) <> 0) * -1
            Case &H6D, &H3E, &H3B
                If len = 4 Then Return CDbl(BitConverter.ToSingle(m, p))
                Return BitConverter.ToDouble(m, p)
            Case &H6E, &H3C, &H7A
                If len = 4 Then Return CDec(BitConverter.ToInt32(m, p)) / 10000D
                Return CDec((CLng(BitConverter.ToInt32(m, p)) << 32) Or BitConverter.ToUInt32(m, p + 4)) / 10000D
            Case &H6F, &H3D, &H3A
                If len = 4 Then Return New DateTime(1900, 1, 1).AddDays(BitConverter.ToUInt16(m, p)).AddMinutes(BitConverter.ToUInt16(m, p + 2))
                Return New DateTime(1900, 1, 1).AddDays(BitConverter.ToInt32(m, p)).AddTicks(CLng(Math.Round(BitConverter.ToUInt32(m, p + 4) * (TimeSpan.TicksPerSecond / 300.0))))
            Case &H24
                Dim g(15) As Byte
                Array.Copy(m, p, g, 0, 16)
                Return New Guid(g).ToString()
            Case Else
                Select Case len
                    Case 1 : Return CInt(m(p))
                    Case 2 : Return CInt(BitConverter.ToInt16(m, p))
                    Case 4 : Return BitConverter.ToInt32(m, p)
                    Case Else : Return BitConverter.ToInt64(m, p)
                End Select
        End Select
    End Function

    ''' <summary>Transaction manager request: begin, commit, rollback (to a savepoint) and save.</summary>
    Private Sub TransactionManager(ByVal msg As Byte())
        Dim p As Integer = HeadersLength(msg)
        Dim request As Integer = BitConverter.ToUInt16(msg, p) : p += 2
        Try
            Select Case request
                Case 5
                    ' TDS isolation level 5 (snapshot) is run as REPEATABLE READ, because the list
                    ' has no snapshot entry. SQL Server gives true snapshot isolation when the
                    ' database allows it.
                    Dim levels As String() = {"READ COMMITTED", "READ UNCOMMITTED", "READ COMMITTED", "REPEATABLE READ", "SERIALIZABLE", "REPEATABLE READ"}
                    Dim iso As Integer = If(p < msg.Length AndAlso msg(p) < levels.Length, msg(p), 0)
                    Exec(con, "SET TRANSACTION ISOLATION LEVEL " & levels(iso) & "; START TRANSACTION")
                    transaction = Interlocked.Increment(lastTransaction)
                    w.EnvChange(8, BitConverter.GetBytes(transaction), New Byte() {})
                Case 7, 8, 9
                    Dim nameLen As Integer = If(p < msg.Length, msg(p), 0)
                    Dim name As String = If(nameLen > 0, "`" & Encoding.Unicode.GetString(msg, p + 1, nameLen).Replace("`", "``") & "`", "")
                    If request = 9 Then
                        Exec(con, "SAVEPOINT " & name)
                    ElseIf request = 8 AndAlso name <> "" Then
                        Exec(con, "ROLLBACK TO SAVEPOINT " & name)
                    Else
                        Dim old As Long = transaction
                        Exec(con, If(request = 7, "COMMIT", "ROLLBACK"))
                        transaction = 0
                        w.EnvChange(If(request = 7, 9, 10), New Byte() {}, BitConverter.GetBytes(old))
                    End If
                ' Any other request kind, such as promoting to a distributed transaction, is
                ' answered with an error here. SQL Server handles those requests.
                Case Else
                    Throw New NotSupportedException("transaction manager request " & request & " is not supported")
            End Select
            w.Done(&HFD, 1, 0, 0)
        Catch ex As Exception
            Console.WriteLine("transaction request " & request & " failed: " & ex.Message)
            w.ErrorToken(If(TypeOf ex Is MySqlException, CType(ex, MySqlException).Number, 50000), 16, ex.Message)
            w.Done(&HFD, 3, 0, 0)
        End Try
    End Sub
End Class
