' Part of the SQL Server stand-in (stubs/SqlServer): builds a TDS reply (tokens) and sends it in packets.

Public Class TdsWriter
    ''' <summary>SQL collation Latin1 (LCID 0x0409, sort 0x34), sent in ENVCHANGE 7 and with every text column.</summary>
    Public Shared ReadOnly Collation As Byte() = {&H9, &H4, &HD0, &H0, &H34}
    Private ReadOnly buf As New MemoryStream()
    Private lastDone As Long = -1

    Public Property Position As Long
        Get
            Return buf.Length
        End Get
        Set(ByVal value As Long)
            buf.SetLength(value)
            If lastDone >= value Then lastDone = -1
        End Set
    End Property

    Public ReadOnly Property HasDone As Boolean
        Get
            Return lastDone >= 0
        End Get
    End Property

    Public Sub U8(ByVal v As Integer)
        buf.WriteByte(CByte(v And &HFF))
    End Sub

    Public Sub U16(ByVal v As Integer)
        U8(v) : U8(v >> 8)
    End Sub

    Public Sub I32(ByVal v As Integer)
        Bytes(BitConverter.GetBytes(v))
    End Sub

    Public Sub I64(ByVal v As Long)
        Bytes(BitConverter.GetBytes(v))
    End Sub

    Public Sub Bytes(ByVal b As Byte())
        buf.Write(b, 0, b.Length)
    End Sub

    ''' <summary>B_VARCHAR: character count in one byte, then UTF-16.</summary>
    Public Sub BVarchar(ByVal s As String)
        If s.Length > 255 Then s = s.Substring(0, 255)
        U8(s.Length) : Bytes(Encoding.Unicode.GetBytes(s))
    End Sub

    Public Sub Done(ByVal token As Integer, ByVal status As Integer, ByVal curcmd As Integer, ByVal count As Long)
        U8(token)
        lastDone = buf.Length
        U16(status) : U16(curcmd) : I64(count)
    End Sub

    ''' <summary>Clears DONE_MORE on the last DONE token, so it ends the reply.</summary>
    Public Sub Finish()
        If lastDone < 0 Then Done(&HFD, 0, 0, 0)
        Dim b As Byte() = buf.GetBuffer()
        b(CInt(lastDone)) = CByte(b(CInt(lastDone)) And &HFE)
    End Sub

    Public Sub ErrorToken(ByVal number As Integer, ByVal cls As Integer, ByVal message As String)
        If message.Length > 4000 Then message = message.Substring(0, 4000)
        U8(&HAA)
        U16(4 + 1 + 1 + 2 + message.Length * 2 + 1 + 2 * "SQLSTANDIN".Length + 1 + 4)
        ' The state byte is always 1 here, and below the line number is always 1, whereas SQL
        ' Server sends the state and line of the statement that failed.
        I32(number) : U8(1) : U8(cls)
        U16(message.Length) : Bytes(Encoding.Unicode.GetBytes(message))
        BVarchar("SQLSTANDIN") : BVarchar("") : I32(1)
    End Sub

    Public Sub EnvChange(ByVal type As Integer, ByVal newValue As Byte(), ByVal oldValue As Byte())
        U8(&HE3) : U16(3 + newValue.Length + oldValue.Length) : U8(type)
        U8(newValue.Length) : Bytes(newValue)
        U8(oldValue.Length) : Bytes(oldValue)
    End Sub

    Public Sub EnvChange(ByVal type As Integer, ByVal newValue As String, ByVal oldValue As String)
        U8(&HE3) : U16(3 + 2 * (newValue.Length + oldValue.Length)) : U8(type)
        BVarchar(newValue) : BVarchar(oldValue)
    End Sub

    Public Sub LoginAck()
        Dim name As String = "Microsoft SQL Server"
        U8(&HAD) : U16(1 + 4 + 1 + 2 * name.Length + 4) : U8(1)
        ' These version bytes are the same for every client in this stub, whereas SQL Server's
        ' LOGINACK carries the TDS version agreed from the client's login request.
        Bytes(New Byte() {&H74, 0, 0, 4})
        BVarchar(name)
        Bytes(New Byte() {&HB, 0, &H8, &H34})
    End Sub

    ''' <summary>DECIMALN value: length 17, sign, 16-byte magnitude of value * 10^scale.</summary>
    Public Sub DecimalValue(ByVal d As Decimal, ByVal scale As Integer)
        Dim bits As Integer() = Decimal.GetBits(d)
        Dim mant As BigInteger = (New BigInteger(CUInt(bits(2) And &HFFFFFFFFL)) << 64) Or
            (New BigInteger(CUInt(bits(1) And &HFFFFFFFFL)) << 32) Or New BigInteger(CUInt(bits(0) And &HFFFFFFFFL))
        Dim own As Integer = (bits(3) >> 16) And &HFF
        If own < scale Then
            mant *= BigInteger.Pow(10, scale - own)
        ElseIf own > scale Then
            Dim p As BigInteger = BigInteger.Pow(10, own - scale)
            mant = (mant + p / 2) / p
        End If
        Dim m As Byte() = mant.ToByteArray()
        Dim n As Integer = m.Length
        If n > 1 AndAlso m(n - 1) = 0 Then n -= 1
        If n > 16 Then Throw New OverflowException("decimal value too large for precision 38")
        U8(17) : U8(If(bits(3) < 0 AndAlso Not mant.IsZero, 0, 1))
        buf.Write(m, 0, n)
        For i As Integer = n To 15
            U8(0)
        Next
    End Sub

    ''' <summary>DATETIMN value: days since 1900-01-01 and 1/300 seconds of the day.</summary>
    Public Sub DateTimeValue(ByVal dt As DateTime)
        Dim days As Integer = (dt.Date - New DateTime(1900, 1, 1)).Days
        Dim ticks As Long = CLng(Math.Round(dt.TimeOfDay.Ticks * 300.0 / TimeSpan.TicksPerSecond))
        If ticks >= 300L * 86400 Then days += 1 : ticks = 0
        U8(8) : I32(days) : I32(CInt(ticks))
    End Sub

    ''' <summary>PLP value: total length, one chunk, terminator; Nothing sends PLP NULL.</summary>
    Public Sub PlpValue(ByVal data As Byte())
        If data Is Nothing Then I64(-1) : Return
        I64(data.Length)
        If data.Length > 0 Then I32(data.Length) : Bytes(data)
        I32(0)
    End Sub

    ''' <summary>Sends the reply as packets of type 4 no larger than packetSize; the last has EOM.</summary>
    Public Sub Send(ByVal stream As NetworkStream, ByVal packetSize As Integer, ByVal spid As Integer)
        Dim data As Byte() = buf.ToArray()
        Dim max As Integer = packetSize - 8
        Dim off As Integer = 0
        Dim id As Integer = 1
        Dim out As New MemoryStream()
        Do
            Dim n As Integer = Math.Min(max, data.Length - off)
            Dim last As Boolean = off + n >= data.Length
            out.Write(New Byte() {4, CByte(If(last, 1, 0)), CByte((n + 8) >> 8), CByte((n + 8) And &HFF),
                                  CByte(spid >> 8), CByte(spid And &HFF), CByte(id And &HFF), 0}, 0, 8)
            out.Write(data, off, n)
            off += n
            id += 1
            If last Then Exit Do
        Loop
        Dim packets As Byte() = out.ToArray()
        stream.Write(packets, 0, packets.Length)
        buf.SetLength(0)
        lastDone = -1
    End Sub
End Class
