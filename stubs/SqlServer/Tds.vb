' Stand-in for Microsoft SQL Server (part of stubs/SqlServer): the TDS 7.4 side of one client
' connection. PRELOGIN (no encryption), LOGIN7, SQL batches, RPC sp_executesql, the reset of pooled
' connections and attention; results as COLMETADATA/ROW/DONE, failures as ERROR tokens.
Imports System.IO
Imports System.Numerics
Imports System.Text
Imports Npgsql

Public Class TdsConnection
    Implements IDisposable

    Private Const PacketHeader = 8
    Private ReadOnly stream As Stream
    Private packetSize As Integer = 4096
    Private session As Session
    Private loginDatabase As String = "talvatix"

    Public Sub New(stream As Stream)
        Me.stream = stream
    End Sub

    ' ---------------------------------------------------------------- packets
    Private Function ReadExact(count As Integer) As Byte()
        Dim buf(count - 1) As Byte
        Dim got = 0
        While got < count
            Dim n = stream.Read(buf, got, count - got)
            If n = 0 Then Throw New EndOfStreamException()
            got += n
        End While
        Return buf
    End Function

    ''' <summary>Reads one message (all its packets): its type, first status and payload.</summary>
    Private Function ReadMessage(ByRef type As Byte, ByRef status As Byte) As Byte()
        Dim payload As New MemoryStream()
        Dim first = True
        Do
            Dim h = ReadExact(PacketHeader)
            Dim length = (CInt(h(2)) << 8) Or h(3)
            If first Then type = h(0) : status = h(1) : first = False
            payload.Write(ReadExact(length - PacketHeader), 0, length - PacketHeader)
            If (h(1) And 1) = 1 Then Exit Do
        Loop
        Return payload.ToArray()
    End Function

    Private Sub SendMessage(type As Byte, data As Byte())
        Dim max = packetSize - PacketHeader
        Dim offset = 0
        Dim id As Byte = 1
        Do
            Dim chunk = Math.Min(max, data.Length - offset)
            Dim last = offset + chunk >= data.Length
            Dim h As Byte() = {type, CByte(If(last, 1, 0)), CByte((chunk + PacketHeader) >> 8), CByte((chunk + PacketHeader) And &HFF), 0, 0, id, 0}
            stream.Write(h, 0, h.Length)
            stream.Write(data, offset, chunk)
            offset += chunk
            id = CByte((id + 1) And &HFF)
            If last Then Exit Do
        Loop
        stream.Flush()
    End Sub

    ' ---------------------------------------------------------------- the conversation
    Public Sub Run()
        Do
            Dim type As Byte, status As Byte
            Dim payload = ReadMessage(type, status)
            Dim w As New TokenWriter()
            ' Only the current database is restored on a reset; SQL Server's reset of a pooled
            ' connection also clears other session state, such as SET options and temporary
            ' tables.
            If (status And &H18) <> 0 AndAlso session IsNot Nothing Then
                session.UseDatabase(loginDatabase)          ' pooled connection reset
                w.EnvChange(18, Array.Empty(Of Byte)(), Array.Empty(Of Byte)())
            End If
            Select Case type
                Case &H12 : SendMessage(4, PreLoginReply())
                Case &H10
                    If Not Login(payload, w) Then
                        SendMessage(4, w.ToArray())
                        Return
                    End If
                Case &H1 : Batch(payload, w)
                Case &H3 : Rpc(payload, w)
                Case &H6 : w.Done(&HFD, &H20, 0, 0)
                Case Else
                    ' Any other request type, such as bulk load or a transaction manager request,
                    ' gets error 50000 here, while SQL Server serves those.
                    w.ErrorToken(50000, "Request type not supported by the stand-in", 16)
                    w.Done(&HFD, 2, 0, 0)
            End Select
            If type <> &H12 Then SendMessage(4, w.ToArray())
        Loop
    End Sub

    Private Shared Function PreLoginReply() As Byte()
        ' VERSION 15.0.2000, ENCRYPTION not supported, INSTOPT ok, THREADID empty, MARS off
        Dim m As New MemoryStream()
        Dim opts = {(0, 6), (1, 1), (2, 1), (3, 0), (4, 1)}
        Dim offset = opts.Length * 5 + 1
        For Each o In opts
            m.WriteByte(CByte(o.Item1))
            m.WriteByte(CByte(offset >> 8)) : m.WriteByte(CByte(offset And &HFF))
            m.WriteByte(0) : m.WriteByte(CByte(o.Item2))
            offset += o.Item2
        Next
        m.WriteByte(&HFF)
        m.Write({15, 0, &H7, &HD0, 0, 0}, 0, 6)
        m.WriteByte(2)
        m.WriteByte(0)
        m.WriteByte(0)
        Return m.ToArray()
    End Function

    Private Function Login(p As Byte(), w As TokenWriter) As Boolean
        Dim field = Function(at As Integer) As String
                        Dim ib = BitConverter.ToUInt16(p, at)
                        Dim cch = BitConverter.ToUInt16(p, at + 2)
                        Return Encoding.Unicode.GetString(p, ib, cch * 2)
                    End Function
        Dim requested = BitConverter.ToInt32(p, 8)
        Dim user = field(40)
        Dim pwIb = BitConverter.ToUInt16(p, 44)
        Dim pwLen = BitConverter.ToUInt16(p, 46) * 2
        Dim pw(pwLen - 1) As Byte
        For k = 0 To pwLen - 1
            Dim b = p(pwIb + k) Xor &HA5
            pw(k) = CByte(((b << 4) Or (b >> 4)) And &HFF)
        Next
        Dim password = Encoding.Unicode.GetString(pw)
        Dim db = field(68)
        If Not user.Equals(LoginUser, StringComparison.OrdinalIgnoreCase) OrElse password <> LoginPassword Then
            w.ErrorToken(18456, $"Login failed for user '{user}'.", 14)
            w.Done(&HFD, 2, 0, 0)
            Return False
        End If
        Try
            session = New Session()
            ' Any database name is accepted, since setting PostgreSQL's search_path to a schema
            ' that does not exist does not fail; error 4060 comes only when opening or setting up
            ' the PostgreSQL session throws, unlike SQL Server, which refuses a login to a missing
            ' database.
            If db <> "" Then loginDatabase = db.ToLowerInvariant()
            session.UseDatabase(loginDatabase)
        Catch ex As Exception
            w.ErrorToken(4060, "Cannot open database requested by the login. " & ex.Message, 11)
            w.Done(&HFD, 2, 0, 0)
            Return False
        End Try
        w.EnvChange(1, TokenWriter.BVarChar(If(db = "", "TALVATIX", db)), TokenWriter.BVarChar("master"))
        w.EnvChange(7, TokenWriter.BVarBytes(TokenWriter.Collation), Array.Empty(Of Byte)())
        ' LOGINACK: interface 1, TDS 7.4, server name and version
        Dim ack As New MemoryStream()
        ack.WriteByte(1)
        ack.Write({&H74, 0, 0, &H4}, 0, 4)
        Dim prog = TokenWriter.BVarChar("Microsoft SQL Server")
        ack.Write(prog, 0, prog.Length)
        ack.Write({15, 0, &H7, &HD0}, 0, 4)
        w.Token(&HAD, ack.ToArray())
        If requested >= 512 AndAlso requested <= 32767 Then packetSize = requested
        w.EnvChange(4, TokenWriter.BVarChar(packetSize.ToString()), TokenWriter.BVarChar("4096"))
        ' No feature extension is acknowledged, so the client treats each one it asked for as off.
        If (p(27) And &H10) <> 0 Then w.Raw(New Byte() {&HAE, &HFF})   ' FEATUREEXTACK: none
        w.Done(&HFD, 0, 0, 0)
        Return True
    End Function

    Private Shared Function SkipAllHeaders(p As Byte()) As Integer
        Return BitConverter.ToInt32(p, 0)
    End Function

    Private Sub Batch(p As Byte(), w As TokenWriter)
        Dim at = SkipAllHeaders(p)
        Dim sql = Encoding.Unicode.GetString(p, at, p.Length - at)
        Execute(sql, New List(Of KeyValuePair(Of String, Object)), w, False)
    End Sub

    Private Sub Rpc(p As Byte(), w As TokenWriter)
        Dim r As New BinaryReader(New MemoryStream(p))
        r.BaseStream.Position = SkipAllHeaders(p)
        Dim nameLen = r.ReadUInt16()
        Dim proc As String
        If nameLen = &HFFFF Then
            proc = If(r.ReadUInt16() = 10, "sp_executesql", "?")
        Else
            proc = Encoding.Unicode.GetString(r.ReadBytes(nameLen * 2))
        End If
        r.ReadUInt16()  ' option flags
        Dim values As New List(Of KeyValuePair(Of String, Object))
        While r.BaseStream.Position < r.BaseStream.Length
            Dim n = r.ReadByte()
            Dim name = Encoding.Unicode.GetString(r.ReadBytes(n * 2))
            r.ReadByte()  ' status
            values.Add(New KeyValuePair(Of String, Object)(name, ReadValue(r)))
        End While
        ' Only sp_executesql runs; any other procedure gets 2812, which SQL Server gives only for
        ' a procedure that does not exist.
        If Not proc.Equals("sp_executesql", StringComparison.OrdinalIgnoreCase) OrElse values.Count = 0 Then
            w.ErrorToken(2812, $"Could not find stored procedure '{proc}'.", 16)
            w.Done(&HFE, 2, 0, 0)
            Return
        End If
        Dim sql = CStr(values(0).Value)
        ' The second sp_executesql parameter, the declaration list, is skipped, so each
        ' parameter's type comes from the value sent and what PostgreSQL meets it with, not from
        ' its declared type as in SQL Server.
        Dim named = values.Skip(2).ToList()
        Execute(sql, named, w, True)
    End Sub

    Private Sub Execute(sql As String, parameters As List(Of KeyValuePair(Of String, Object)), w As TokenWriter, rpc As Boolean)
        Dim inner As Byte = If(rpc, CByte(&HFF), CByte(&HFD))
        Try
            Dim results = session.Execute(sql, parameters)
            For Each res In results
                If res.IsQuery Then
                    w.Result(res)
                    w.Done(inner, &H10 Or 1, &HC1, res.Rows.Count)
                Else
                    w.Done(inner, &H10 Or 1, &HC3, res.RecordsAffected)
                End If
            Next
            If rpc Then
                w.Raw(New Byte() {&H79, 0, 0, 0, 0})
                w.Done(&HFE, 0, 0, 0)
            Else
                w.Done(&HFD, 0, 0, 0)
            End If
        Catch ex As Exception
            ' Every failure becomes error 50000 with severity 16, save TdsError's own number and
            ' PostgreSQL unique violations (23505) as 2627, where SQL Server gives each error its
            ' own number and severity.
            Dim number = 50000
            If TypeOf ex Is TdsError Then number = CType(ex, TdsError).Number
            If TypeOf ex Is PostgresException AndAlso CType(ex, PostgresException).SqlState = "23505" Then number = 2627
            Console.Error.WriteLine("error: " & ex.Message & vbLf & "  in: " & sql)
            w.ErrorToken(number, ex.Message, 16)
            w.Done(If(rpc, CByte(&HFE), CByte(&HFD)), 2, 0, 0)
        End Try
    End Sub

    ''' <summary>One RPC parameter value: TYPE_INFO then the value.</summary>
    Private Shared Function ReadValue(r As BinaryReader) As Object
        ' Only these parameter types are read; any other, such as varchar, varbinary, datetime2 or
        ' uniqueidentifier, throws TdsError and fails the request, while SQL Server accepts them.
        Dim type = r.ReadByte()
        Select Case type
            Case &H26, &H68, &H6D, &H6F   ' INTN BITN FLTN DATETIMN
                r.ReadByte()
                Dim len = r.ReadByte()
                If len = 0 Then Return Nothing
                Dim b = r.ReadBytes(len)
                Select Case type
                    Case &H26
                        Select Case len
                            Case 1 : Return CInt(b(0))
                            Case 2 : Return CInt(BitConverter.ToInt16(b, 0))
                            Case 4 : Return BitConverter.ToInt32(b, 0)
                            Case Else : Return BitConverter.ToInt64(b, 0)
                        End Select
                    Case &H68 : Return b(0) <> 0
                    Case &H6D : Return If(len = 4, CDbl(BitConverter.ToSingle(b, 0)), BitConverter.ToDouble(b, 0))
                    Case Else
                        If len = 4 Then Return TokenWriter.Epoch.AddDays(BitConverter.ToUInt16(b, 0)).AddMinutes(BitConverter.ToUInt16(b, 2))
                        Return TokenWriter.Epoch.AddDays(BitConverter.ToInt32(b, 0)).AddMilliseconds(Math.Round(BitConverter.ToUInt32(b, 4) * 10 / 3.0))
                End Select
            Case &H6A, &H6C   ' DECIMALN NUMERICN
                r.ReadByte() : r.ReadByte()
                Dim scale = r.ReadByte()
                Dim len = r.ReadByte()
                If len = 0 Then Return Nothing
                Dim sign = r.ReadByte()
                Dim mag = r.ReadBytes(len - 1)
                Dim v = New BigInteger(mag.Concat(New Byte() {0}).ToArray())
                Dim d = CDec(v.ToString()) / CDec(Math.Pow(10, scale))
                Return If(sign = 0, -d, d)
            Case &HE7   ' NVARCHAR
                r.ReadBytes(7)  ' max length, collation
                Dim len = r.ReadUInt16()
                If len = &HFFFF Then Return Nothing
                Return Encoding.Unicode.GetString(r.ReadBytes(len))
        End Select
        Throw New TdsError(8009, $"Parameter type 0x{type:X2} is not supported by the stand-in.")
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        session?.Dispose()
    End Sub
End Class

''' <summary>Builds a tabular result: tokens in TDS 7.4 form.</summary>
Public Class TokenWriter
    Private ReadOnly m As New MemoryStream()
    ''' <summary>Latin1_General_CI_AS, the server's collation; datetime counts days from 1900.</summary>
    Friend Shared ReadOnly Collation As Byte() = {&H9, &H4, &HD0, &H0, &H34}
    Friend Shared ReadOnly Epoch As New DateTime(1900, 1, 1)

    Public Function ToArray() As Byte()
        Return m.ToArray()
    End Function

    Public Sub Raw(b As Byte())
        m.Write(b, 0, b.Length)
    End Sub
    Private Sub U16(v As Integer)
        m.WriteByte(CByte(v And &HFF)) : m.WriteByte(CByte((v >> 8) And &HFF))
    End Sub
    Private Sub I32(v As Integer)
        Raw(BitConverter.GetBytes(v))
    End Sub

    Public Shared Function BVarChar(s As String) As Byte()
        Return New Byte() {CByte(s.Length)}.Concat(Encoding.Unicode.GetBytes(s)).ToArray()
    End Function
    Public Shared Function BVarBytes(b As Byte()) As Byte()
        Return New Byte() {CByte(b.Length)}.Concat(b).ToArray()
    End Function

    Public Sub Token(type As Byte, body As Byte())
        m.WriteByte(type) : U16(body.Length) : Raw(body)
    End Sub

    Public Sub EnvChange(kind As Byte, newValue As Byte(), oldValue As Byte())
        Dim body = New Byte() {kind}.Concat(If(newValue.Length = 0, New Byte() {0}, newValue)).Concat(If(oldValue.Length = 0, New Byte() {0}, oldValue)).ToArray()
        Token(&HE3, body)
    End Sub

    Public Sub Done(token As Byte, status As Integer, curCmd As Integer, count As Long)
        m.WriteByte(token) : U16(status) : U16(curCmd) : Raw(BitConverter.GetBytes(count))
    End Sub

    Public Sub ErrorToken(number As Integer, message As String, severity As Byte)
        Dim b As New MemoryStream()
        b.Write(BitConverter.GetBytes(number), 0, 4)
        b.WriteByte(1) : b.WriteByte(severity)
        Dim msg = If(message.Length > 4000, message.Substring(0, 4000), message)
        b.WriteByte(CByte(msg.Length And &HFF)) : b.WriteByte(CByte(msg.Length >> 8))
        Dim mb = Encoding.Unicode.GetBytes(msg)
        b.Write(mb, 0, mb.Length)
        Dim srv = BVarChar("TALVATIX")
        b.Write(srv, 0, srv.Length)
        b.WriteByte(0)
        b.Write(BitConverter.GetBytes(1), 0, 4)
        Token(&HAA, b.ToArray())
    End Sub

    Private Enum ColType
        Int
        Decimal_
        Float
        Text
        DateTime
        Bit
        Binary
    End Enum

    Public Sub Result(res As QueryResult)
        Dim n = res.Columns.Count
        Dim kinds(n - 1) As ColType
        Dim sizes(n - 1) As Integer
        Dim scales(n - 1) As Integer
        m.WriteByte(&H81) : U16(n)
        For c = 0 To n - 1
            ' Columns are described from PostgreSQL types, not SQL Server ones: numeric always has
            ' precision 38, date and timestamps go as 8-byte datetime, real as 8-byte float, and
            ' all else as nvarchar(4000) with values cut at 4000 characters, where SQL Server
            ' reports each column's declared type and sends longer values in full.
            Dim tn = res.TypeNames(c).ToLowerInvariant()
            I32(0) : U16(1)   ' user type, flags: nullable
            If tn = "integer" OrElse tn = "bigint" OrElse tn = "smallint" Then
                kinds(c) = ColType.Int : sizes(c) = If(tn = "integer", 4, If(tn = "bigint", 8, 2))
                m.WriteByte(&H26) : m.WriteByte(CByte(sizes(c)))
            ElseIf tn.StartsWith("numeric") Then
                kinds(c) = ColType.Decimal_
                Dim sc = res.Scales(c)
                If Not sc.HasValue Then
                    sc = 0
                    For Each row In res.Rows
                        If row(c) IsNot Nothing Then sc = Math.Max(sc.Value, (Decimal.GetBits(CDec(row(c)))(3) >> 16) And &HFF)
                    Next
                End If
                scales(c) = sc.Value
                m.WriteByte(&H6A) : m.WriteByte(17) : m.WriteByte(38) : m.WriteByte(CByte(scales(c)))
            ElseIf tn = "double precision" OrElse tn = "real" Then
                kinds(c) = ColType.Float
                m.WriteByte(&H6D) : m.WriteByte(8)
            ElseIf tn.StartsWith("timestamp") OrElse tn = "date" Then
                kinds(c) = ColType.DateTime
                m.WriteByte(&H6F) : m.WriteByte(8)
            ElseIf tn = "boolean" Then
                kinds(c) = ColType.Bit
                m.WriteByte(&H68) : m.WriteByte(1)
            ElseIf tn = "bytea" Then
                kinds(c) = ColType.Binary
                m.WriteByte(&HA5) : U16(8000)
            Else
                kinds(c) = ColType.Text
                m.WriteByte(&HE7) : U16(8000) : Raw(Collation)
            End If
            Raw(BVarChar(res.Columns(c)))
        Next
        For Each row In res.Rows
            m.WriteByte(&HD1)
            For c = 0 To n - 1
                Dim v = row(c)
                Select Case kinds(c)
                    Case ColType.Int
                        If v Is Nothing Then m.WriteByte(0) : Continue For
                        m.WriteByte(CByte(sizes(c)))
                        Dim l = Convert.ToInt64(v)
                        Raw(BitConverter.GetBytes(l).Take(sizes(c)).ToArray())
                    Case ColType.Decimal_
                        If v Is Nothing Then m.WriteByte(0) : Continue For
                        Dim d = Math.Round(CDec(v), scales(c))
                        Dim mag = BigInteger.Abs(BigInteger.Parse(Math.Abs(d).ToString("F" & scales(c), Globalization.CultureInfo.InvariantCulture).Replace(".", "")))
                        Dim bytes = mag.ToByteArray()
                        Dim fixed(15) As Byte
                        Array.Copy(bytes, fixed, Math.Min(16, bytes.Length))
                        m.WriteByte(17) : m.WriteByte(CByte(If(d < 0, 0, 1))) : Raw(fixed)
                    Case ColType.Float
                        If v Is Nothing Then m.WriteByte(0) : Continue For
                        m.WriteByte(8) : Raw(BitConverter.GetBytes(Convert.ToDouble(v)))
                    Case ColType.DateTime
                        If v Is Nothing Then m.WriteByte(0) : Continue For
                        Dim dt As DateTime
                        If TypeOf v Is DateOnly Then dt = CType(v, DateOnly).ToDateTime(TimeOnly.MinValue) Else dt = CDate(v)
                        If dt.Kind = DateTimeKind.Utc Then dt = dt.ToLocalTime()
                        Dim days = (dt.Date - Epoch).Days
                        Dim ticks = CUInt(Math.Round(dt.TimeOfDay.TotalMilliseconds * 3 / 10))
                        m.WriteByte(8) : I32(days) : Raw(BitConverter.GetBytes(ticks))
                    Case ColType.Bit
                        If v Is Nothing Then m.WriteByte(0) : Continue For
                        m.WriteByte(1) : m.WriteByte(CByte(If(CBool(v), 1, 0)))
                    Case ColType.Binary
                        If v Is Nothing Then U16(&HFFFF) : Continue For
                        Dim b = CType(v, Byte())
                        U16(b.Length) : Raw(b)
                    Case Else
                        If v Is Nothing Then U16(&HFFFF) : Continue For
                        Dim s = Convert.ToString(v, Globalization.CultureInfo.InvariantCulture)
                        If s.Length > 4000 Then s = s.Substring(0, 4000)
                        Dim b = Encoding.Unicode.GetBytes(s)
                        U16(b.Length) : Raw(b)
                End Select
            Next
        Next
    End Sub
End Class
