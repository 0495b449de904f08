' Stand-in for Microsoft SQL Server: a TDS listener handing T-SQL on to PostgreSQL.
' This file is the TDS 7.4 wire protocol: packets, the data types of RPC parameters and the response tokens.
Imports System.IO
Imports System.Numerics
Imports System.Text

''' <summary>One request of the client: the packet type, the status of its first packet, the payload.</summary>
Public Class TdsMessage
    Public Type As Byte, Status As Byte, Data As Byte()
End Class

''' <summary>How a result column is sent: the TDS type chosen from the PostgreSQL column type.</summary>
Public Enum ColKind
    Int
    Bit
    Dec
    Float
    NVarChar
    NVarCharMax
    DateTime2
    DateOnly
    Guid
    VarBinaryMax
End Enum

Public Class ColInfo
    Public Name As String, Kind As ColKind, Size As Integer, Precision As Byte, Scale As Byte
End Class

''' <summary>Reads packets from the client and writes response packets (type 4) to it.</summary>
Public Class TdsStream
    Private ReadOnly net As Stream
    Private ReadOnly buf As New MemoryStream
    Public PacketSize As Integer = 4096

    Public Sub New(s As Stream)
        net = s
    End Sub

    Private Function ReadExact(n As Integer) As Byte()
        Dim b(n - 1) As Byte, got = 0
        While got < n
            Dim r = net.Read(b, got, n - got)
            If r <= 0 Then Return Nothing
            got += r
        End While
        Return b
    End Function

    ''' <summary>Reads packets up to the one marked end-of-message; Nothing when the client has gone.</summary>
    Public Function ReadMessage() As TdsMessage
        Dim msg As TdsMessage = Nothing, body As New MemoryStream
        Do
            Dim h = ReadExact(8)
            If h Is Nothing Then Return Nothing
            Dim len = (CInt(h(2)) << 8) Or h(3)
            Dim data = ReadExact(len - 8)
            If data Is Nothing Then Return Nothing
            If msg Is Nothing Then msg = New TdsMessage With {.Type = h(0), .Status = h(1)}
            body.Write(data, 0, data.Length)
            If (h(1) And 1) <> 0 Then Exit Do
        Loop
        msg.Data = body.ToArray()
        Return msg
    End Function

    ' ---- writing: tokens go into buf; Flush cuts it into packets ----
    Public Sub B(v As Integer)
        buf.WriteByte(CByte(v And &HFF))
    End Sub
    Public Sub U16(v As Integer)
        B(v) : B(v >> 8)
    End Sub
    Public Sub I32(v As Integer)
        Raw(BitConverter.GetBytes(v))
    End Sub
    Public Sub I64(v As Long)
        Raw(BitConverter.GetBytes(v))
    End Sub
    Public Sub Raw(bytes As Byte())
        buf.Write(bytes, 0, bytes.Length)
    End Sub
    ''' <summary>B_VARCHAR: length in characters as one byte, then UTF-16.</summary>
    Public Sub BVarChar(s As String)
        B(s.Length) : Raw(Encoding.Unicode.GetBytes(s))
    End Sub
    Public Sub UsVarChar(s As String)
        U16(s.Length) : Raw(Encoding.Unicode.GetBytes(s))
    End Sub

    ''' <summary>Sends all whole packets; with final, also the rest as the end-of-message packet.</summary>
    Public Sub Flush(final As Boolean)
        Dim data = buf.ToArray(), pos = 0, max = PacketSize - 8
        While data.Length - pos > max OrElse (final AndAlso (pos < data.Length OrElse data.Length = 0))
            Dim n = Math.Min(max, data.Length - pos), last = final AndAlso pos + n = data.Length
            ' Every packet goes out with SPID 0 and packet ID 1, whereas SQL Server puts its
            ' session ID in the header and numbers the packets of a message one after another.
            Dim h As Byte() = {4, CByte(If(last, 1, 0)), CByte((n + 8) >> 8), CByte((n + 8) And &HFF), 0, 0, 1, 0}
            net.Write(h, 0, 8) : net.Write(data, pos, n)
            pos += n
            If last Then Exit While
        End While
        buf.SetLength(0)
        buf.Write(data, pos, data.Length - pos)
        If final Then net.Flush()
    End Sub

    Public Sub FlushIfLarge()
        If buf.Length > PacketSize * 8 Then Flush(False)
    End Sub

    ' ---- tokens ----
    Public Sub EnvChange(type As Integer, newVal As String, oldVal As String)
        B(&HE3) : U16(3 + 2 * (newVal.Length + oldVal.Length)) : B(type) : BVarChar(newVal) : BVarChar(oldVal)
    End Sub
    Public Sub EnvChangeBytes(type As Integer, newVal As Byte(), oldVal As Byte())
        B(&HE3) : U16(3 + newVal.Length + oldVal.Length) : B(type)
        B(newVal.Length) : Raw(newVal) : B(oldVal.Length) : Raw(oldVal)
    End Sub

    Public Sub LoginAck()
        Const prog = "Microsoft SQL Server"
        B(&HAD) : U16(1 + 4 + 1 + 2 * prog.Length + 4) : B(1)
        ' The acknowledged TDS version is always 7.4, whatever the client offered, whereas SQL
        ' Server answers with the version it negotiated with that client.
        Raw({&H74, 0, 0, 4}) : BVarChar(prog) : Raw({15, 0, 7, &HD0})
    End Sub

    Public Sub Done(token As Integer, status As Integer, curCmd As Integer, count As Long)
        B(token) : U16(status) : U16(curCmd) : I64(count)
    End Sub

    ''' <summary>ERROR (or INFO for class 0) token.</summary>
    Public Sub Message(number As Integer, text As String, cls As Integer)
        If text.Length > 4000 Then text = text.Substring(0, 4000)
        Const server = "SqlServerStandIn"
        B(If(cls > 10, &HAA, &HAB)) : U16(4 + 1 + 1 + 2 + 2 * text.Length + 1 + 2 * server.Length + 1 + 4)
        ' State is always 1, the procedure name is empty and the line number is 1, whereas SQL
        ' Server fills these from the statement that raised the message.
        I32(number) : B(1) : B(cls) : UsVarChar(text) : BVarChar(server) : B(0) : I32(1)
    End Sub

    Public Sub ColMetadata(cols As List(Of ColInfo))
        B(&H81) : U16(cols.Count)
        For Each c In cols
            ' Every column is flagged nullable, whereas SQL Server sets this flag from each
            ' column's actual nullability.
            I32(0) : U16(1) ' user type, flags = nullable
            Select Case c.Kind
                Case ColKind.Int : B(&H26) : B(c.Size)
                Case ColKind.Bit : B(&H68) : B(1)
                ' Decimal columns always declare 17 bytes, and Row always writes 17, whereas SQL
                ' Server picks 5, 9, 13 or 17 bytes from the column's precision.
                Case ColKind.Dec : B(&H6A) : B(17) : B(c.Precision) : B(c.Scale)
                Case ColKind.Float : B(&H6D) : B(c.Size)
                ' Every string column carries this one fixed collation, whereas SQL Server sends
                ' the collation that belongs to each column.
                Case ColKind.NVarChar : B(&HE7) : U16(c.Size * 2) : Raw(Collation)
                Case ColKind.NVarCharMax : B(&HE7) : U16(&HFFFF) : Raw(Collation)
                ' Times are always declared at scale 7, and Row always writes them with 5 time
                ' bytes, whereas SQL Server uses the scale the column was declared with.
                Case ColKind.DateTime2 : B(&H2A) : B(7)
                Case ColKind.DateOnly : B(&H28)
                Case ColKind.Guid : B(&H24) : B(16)
                Case ColKind.VarBinaryMax : B(&HA5) : U16(&HFFFF)
            End Select
            BVarChar(c.Name)
        Next
    End Sub

    ''' <summary>Turkish_CI_AS: LCID 0x041F, ignore case, kana and width; code page 1254.</summary>
    Public Shared ReadOnly Collation As Byte() = {&H1F, &H4, &HD0, 0, 0}

    Public Sub Row(cols As List(Of ColInfo), vals As Object())
        B(&HD1)
        For i = 0 To cols.Count - 1
            Dim c = cols(i), v = vals(i)
            Dim isNull = v Is Nothing OrElse TypeOf v Is DBNull
            Select Case c.Kind
                Case ColKind.Int
                    If isNull Then B(0) : Continue For
                    B(c.Size)
                    Select Case c.Size
                        Case 1 : B(CInt(v))
                        Case 2 : U16(CShort(v))
                        Case 4 : I32(CInt(v))
                        Case Else : I64(CLng(v))
                    End Select
                Case ColKind.Bit
                    If isNull Then B(0) Else B(1) : B(If(CBool(v), 1, 0))
                Case ColKind.Float
                    If isNull Then B(0) : Continue For
                    B(c.Size)
                    If c.Size = 4 Then Raw(BitConverter.GetBytes(CSng(v))) Else Raw(BitConverter.GetBytes(CDbl(v)))
                Case ColKind.Dec
                    If isNull Then B(0) : Continue For
                    Dim d = Math.Round(CDec(v), c.Scale, MidpointRounding.AwayFromZero)
                    Dim bits = Decimal.GetBits(d), raw = bits.Take(3).SelectMany(AddressOf BitConverter.GetBytes).Concat({CByte(0)}).ToArray()
                    Dim mant = New BigInteger(raw) * BigInteger.Pow(10, c.Scale - d.Scale)
                    Dim mb = mant.ToByteArray()
                    B(17) : B(If(d < 0, 0, 1))
                    For k = 0 To 15
                        B(If(k < mb.Length, mb(k), 0))
                    Next
                Case ColKind.NVarChar
                    If isNull Then U16(&HFFFF) : Continue For
                    Dim s = Encoding.Unicode.GetBytes(CStr(v))
                    U16(s.Length) : Raw(s)
                Case ColKind.NVarCharMax, ColKind.VarBinaryMax
                    If isNull Then I64(-1) : Continue For
                    Dim s = If(TypeOf v Is Byte(), DirectCast(v, Byte()), Encoding.Unicode.GetBytes(CStr(v)))
                    I64(s.Length)
                    If s.Length > 0 Then I32(s.Length) : Raw(s)
                    I32(0)
                Case ColKind.DateTime2
                    If isNull Then B(0) : Continue For
                    Dim dt = CDate(v)
                    B(8) : Raw(BitConverter.GetBytes(dt.TimeOfDay.Ticks).Take(5).ToArray()) : Day3(dt)
                Case ColKind.DateOnly
                    If isNull Then B(0) Else B(3) : Day3(CDate(v))
                Case ColKind.Guid
                    If isNull Then B(0) Else B(16) : Raw(DirectCast(v, Guid).ToByteArray())
            End Select
        Next
        FlushIfLarge()
    End Sub

    Private Sub Day3(d As Date)
        Dim days = CInt((d.Date - Date.MinValue).TotalDays)
        B(days) : B(days >> 8) : B(days >> 16)
    End Sub
End Class

''' <summary>Reads little-endian values from a request payload, including typed RPC parameters.</summary>
Public Class TdsReader
    Private ReadOnly d As Byte()
    Public Pos As Integer

    Public Sub New(data As Byte(), Optional start As Integer = 0)
        d = data : Pos = start
    End Sub

    Public ReadOnly Property AtEnd As Boolean
        Get
            Return Pos >= d.Length
        End Get
    End Property
    Public ReadOnly Property Peek As Integer
        Get
            Return d(Pos)
        End Get
    End Property
    Public Function U8() As Integer
        Pos += 1 : Return d(Pos - 1)
    End Function
    Public Function U16() As Integer
        Pos += 2 : Return BitConverter.ToUInt16(d, Pos - 2)
    End Function
    Public Function I32() As Integer
        Pos += 4 : Return BitConverter.ToInt32(d, Pos - 4)
    End Function
    Public Function I64() As Long
        Pos += 8 : Return BitConverter.ToInt64(d, Pos - 8)
    End Function
    Public Function Bytes(n As Integer) As Byte()
        Dim r(n - 1) As Byte
        Array.Copy(d, Pos, r, 0, n) : Pos += n
        Return r
    End Function
    Public Function UStr(chars As Integer) As String
        Return Encoding.Unicode.GetString(Bytes(chars * 2))
    End Function
    Public Function BVarChar() As String
        Return UStr(U8())
    End Function
    ''' <summary>A string at offset/length (in characters) inside the LOGIN7 record.</summary>
    Public Function StrAt(offsetPos As Integer) As String
        Dim off = BitConverter.ToUInt16(d, offsetPos), len = BitConverter.ToUInt16(d, offsetPos + 2)
        Return Encoding.Unicode.GetString(d, off, len * 2)
    End Function

    Private Shared ReadOnly Ansi As Encoding = GetAnsi()
    Private Shared Function GetAnsi() As Encoding
        Encoding.RegisterProvider(CodePagesEncodingProvider.Instance)
        Return Encoding.GetEncoding(1254)
    End Function

    ''' <summary>Reads TYPE_INFO and then the value of one RPC parameter (Nothing for NULL).</summary>
    Public Function TypedValue() As Object
        Dim t = U8()
        Select Case t
            Case &H26, &H68, &H6D, &H6E, &H6F, &H24 ' INTN BITN FLTN MONEYN DATETIMN GUID
                U8()
                Dim n = U8()
                If n = 0 Then Return Nothing
                Return FixedValue(t, n)
            Case &H30, &H34, &H38, &H7F, &H32, &H3B, &H3E, &H3C, &H7A, &H3D, &H3A ' fixed-length types
                Dim n = Select1(t)
                Return FixedValue(t, n)
            Case &H6A, &H6C ' DECIMALN NUMERICN
                U8() : U8()
                Dim scale = U8(), n = U8()
                If n = 0 Then Return Nothing
                ' Only the first 12 of up to 16 mantissa bytes reach the Decimal, because a
                ' Decimal holds no more; SQL Server decimals of up to 38 digits can fill all 16.
                Dim neg = U8() = 0, mb = Bytes(n - 1).Concat(New Byte(16) {}).ToArray()
                Return New Decimal(BitConverter.ToInt32(mb, 0), BitConverter.ToInt32(mb, 4), BitConverter.ToInt32(mb, 8), neg, CByte(scale))
            Case &H28 ' DATEN
                Dim n = U8()
                If n = 0 Then Return Nothing
                Return Date.MinValue.AddDays(U24())
            Case &H29, &H2A, &H2B ' TIMEN DATETIME2N DATETIMEOFFSETN
                Dim scale = U8(), n = U8()
                If n = 0 Then Return Nothing
                Dim tl = If(scale <= 2, 3, If(scale <= 4, 4, 5))
                Dim tb = Bytes(tl).Concat(New Byte(7 - tl) {}).ToArray()
                Dim ticks = BitConverter.ToInt64(tb, 0) * CLng(Math.Pow(10, 7 - scale))
                If t = &H29 Then Return TimeSpan.FromTicks(ticks)
                Dim dt = Date.MinValue.AddDays(U24()).AddTicks(ticks)
                If t = &H2A Then Return dt
                Dim offs = U16()
                If offs > Short.MaxValue Then offs -= 65536
                Return New DateTimeOffset(dt.AddMinutes(offs).Ticks, TimeSpan.FromMinutes(offs))
            Case &HE7, &HEF, &HA7, &HAF, &HA5, &HAD ' NVARCHAR NCHAR VARCHAR CHAR VARBINARY BINARY
                Dim max = U16()
                If t <> &HA5 AndAlso t <> &HAD Then Bytes(5)
                Dim raw = If(max = &HFFFF, Plp(), UsBytes())
                If raw Is Nothing Then Return Nothing
                If t = &HA5 OrElse t = &HAD Then Return raw
                Return If(t = &HE7 OrElse t = &HEF, Encoding.Unicode.GetString(raw), Ansi.GetString(raw))
            Case &H63, &H23, &H22 ' NTEXT TEXT IMAGE
                I32()
                If t <> &H22 Then Bytes(5)
                Dim n = I32()
                If n = -1 Then Return Nothing
                Dim raw = Bytes(n)
                Return If(t = &H63, Encoding.Unicode.GetString(raw), If(t = &H23, CObj(Ansi.GetString(raw)), raw))
            Case Else
                ' Any type not listed above, such as xml, sql_variant or a table-valued parameter,
                ' is refused with this exception, whereas SQL Server accepts those types as RPC
                ' parameters.
                Throw New NotSupportedException("TDS parameter type 0x" & t.ToString("X2") & " is not supported by the stand-in")
        End Select
    End Function

    Private Shared Function Select1(t As Integer) As Integer
        Select Case t
            Case &H30, &H32 : Return 1
            Case &H34 : Return 2
            Case &H38, &H3B, &H7A, &H3A : Return 4
            Case Else : Return 8
        End Select
    End Function

    Private Function FixedValue(t As Integer, n As Integer) As Object
        Select Case t
            Case &H68, &H32 : Return U8() <> 0
            Case &H24 : Return New Guid(Bytes(16))
            Case &H6D, &H3B, &H3E : If n = 4 Then Return CDbl(BitConverter.ToSingle(Bytes(4), 0)) Else Return BitConverter.ToDouble(Bytes(8), 0)
            Case &H6E, &H3C, &H7A ' money: high int32 then low uint32, in 1/10000
                If n = 4 Then Return I32() / 10000D
                Dim hi = CLng(I32()), lo = I32() And &HFFFFFFFFL
                Return ((hi << 32) Or lo) / 10000D
            Case &H6F, &H3D, &H3A ' datetime: days since 1900 and 1/300 s; smalldatetime: days and minutes
                If n = 4 Then Return New Date(1900, 1, 1).AddDays(U16()).AddMinutes(U16())
                Dim days = I32(), ticks = I32() And &HFFFFFFFFL
                Return New Date(1900, 1, 1).AddDays(days).AddTicks(CLng(Math.Round(ticks * 10000000.0 / 300)))
            Case Else ' integers
                Select Case n
                    Case 1 : Return U8()
                    Case 2 : Return BitConverter.ToInt16(Bytes(2), 0)
                    Case 4 : Return I32()
                    Case Else : Return I64()
                End Select
        End Select
    End Function

    Private Function U24() As Integer
        Return U8() Or (U8() << 8) Or (U8() << 16)
    End Function

    Private Function UsBytes() As Byte()
        Dim n = U16()
        Return If(n = &HFFFF, Nothing, Bytes(n))
    End Function

    ''' <summary>Partially length-prefixed data: total length, then chunks up to a zero chunk.</summary>
    Private Function Plp() As Byte()
        If I64() = -1 Then Return Nothing
        Dim ms As New MemoryStream
        Do
            Dim n = I32()
            If n = 0 Then Exit Do
            ms.Write(Bytes(n), 0, n)
        Loop
        Return ms.ToArray()
    End Function
End Class
