' Stand-in for SQL Server: one client connection speaking TDS 7.4 (pre-login without encryption,
' login with SQL user and password, SQL batches, RPC calls, transaction manager requests).
Imports System.IO
Imports System.Net.Sockets
Imports System.Text

''' <summary>
''' Serves one client connection. TdsSession.Run reads whole messages, rebuilt from packets, and
''' hands each message type to the login, batch, RPC or transaction handler. Each handler builds its
''' reply tokens in a TdsWriter, and Send cuts that buffer into packets of the negotiated size.
''' TdsReader decodes RPC parameters for DbSession, which holds all query state after a successful
''' login.
''' </summary>
Public Class TdsWriter
    Public ReadOnly Buf As New MemoryStream

    Public Sub B(v As Integer)
        Buf.WriteByte(CByte(v And &HFF))
    End Sub
    Public Sub U16(v As Integer)
        B(v) : B(v >> 8)
    End Sub
    Public Sub I32(v As Integer)
        Buf.Write(BitConverter.GetBytes(v), 0, 4)
    End Sub
    Public Sub I64(v As Long)
        Buf.Write(BitConverter.GetBytes(v), 0, 8)
    End Sub
    Public Sub Bytes(b As Byte())
        Buf.Write(b, 0, b.Length)
    End Sub
    Public Sub BVarChar(s As String)
        B(s.Length) : Bytes(Encoding.Unicode.GetBytes(s))
    End Sub
    Public Sub UsVarChar(s As String)
        U16(s.Length) : Bytes(Encoding.Unicode.GetBytes(s))
    End Sub
End Class

Public Class TdsSession
    Private Shared ReadOnly Collation As Byte() = {&H9, &H4, &HD0, &H0, &H34}   ' SQL_Latin1_General_CP1_CI_AS
    Private Const ServerName As String = "localhost"

    Private ReadOnly _client As TcpClient
    Private ReadOnly _stream As NetworkStream
    Private _packetSize As Integer = 4096
    Private _packetId As Integer = 1
    Private _db As DbSession
    Private _txId As Long

    Public Sub New(client As TcpClient)
        _client = client
        _stream = client.GetStream()
    End Sub

    Public Sub Run()
        Try
            Do
                Dim type As Byte, status As Byte
                Dim msg = ReadMessage(type, status)
                If msg Is Nothing Then Exit Do
                If (status And &H18) <> 0 AndAlso _db IsNot Nothing Then _db.Reset()
                Select Case type
                    Case &H12 : SendPrelogin()
                    Case &H10 : If Not Login(msg) Then Exit Do
                    Case &H1 : Batch(msg)
                    Case &H3 : Rpc(msg)
                    Case &HE : TransactionRequest(msg)
                    Case &H6
                        Dim w As New TdsWriter : Done(w, &HFD, &H20, 0, 0) : Send(w)
                    Case Else
                        Exit Do
                End Select
            Loop
        Catch ex As IOException
        Catch ex As SocketException
        Catch ex As ObjectDisposedException
        Catch ex As Exception
            Console.Error.WriteLine("session error: " & ex.ToString())
        Finally
            If _db IsNot Nothing Then _db.Dispose()
            _client.Close()
        End Try
    End Sub

    ' ---- packets ----

    Private Function ReadFully(n As Integer) As Byte()
        Dim b(n - 1) As Byte
        Dim got = 0
        While got < n
            Dim r = _stream.Read(b, got, n - got)
            If r <= 0 Then Return Nothing
            got += r
        End While
        Return b
    End Function

    Private Function ReadMessage(ByRef type As Byte, ByRef status As Byte) As Byte()
        Dim ms As New MemoryStream
        Dim firstStatus As Byte = 0, first = True
        Do
            Dim h = ReadFully(8)
            If h Is Nothing Then Return Nothing
            Dim len = (CInt(h(2)) << 8) Or h(3)
            Dim body = ReadFully(len - 8)
            If body Is Nothing Then Return Nothing
            If first Then type = h(0) : firstStatus = h(1) : first = False
            ms.Write(body, 0, body.Length)
            If (h(1) And 1) <> 0 Then Exit Do
        Loop
        status = firstStatus
        Return ms.ToArray()
    End Function

    Private Sub Send(w As TdsWriter, Optional type As Byte = 4)
        Dim data = w.Buf.ToArray()
        Dim max = _packetSize - 8
        Dim off = 0
        Do
            Dim n = Math.Min(max, data.Length - off)
            Dim last = off + n >= data.Length
            Dim p(n + 7) As Byte
            p(0) = type : p(1) = CByte(If(last, 1, 0))
            p(2) = CByte((n + 8) >> 8) : p(3) = CByte((n + 8) And &HFF)
            p(6) = CByte(_packetId And &HFF) : _packetId += 1
            Array.Copy(data, off, p, 8, n)
            _stream.Write(p, 0, p.Length)
            off += n
            If last Then Exit Do
        Loop
    End Sub

    ' ---- pre-login and login ----

    Private Sub SendPrelogin()
        Dim opts As New List(Of (Byte, Byte()))
        opts.Add((0, New Byte() {13, 0, &HF, &HA1, 0, 0}))   ' version 13.0.4001
        opts.Add((1, New Byte() {2}))                          ' encryption not supported
        opts.Add((2, New Byte() {0}))                          ' instance ok
        opts.Add((3, New Byte() {}))                           ' thread id
        ' In this stub MARS is always refused, while SQL Server can offer it to clients that ask.
        opts.Add((4, New Byte() {0}))                          ' no MARS
        Dim w As New TdsWriter
        Dim off = opts.Count * 5 + 1
        For Each o In opts
            w.B(o.Item1) : w.B(off >> 8) : w.B(off And &HFF) : w.B(o.Item2.Length >> 8) : w.B(o.Item2.Length And &HFF)
            off += o.Item2.Length
        Next
        w.B(&HFF)
        For Each o In opts : w.Bytes(o.Item2) : Next
        Send(w)
    End Sub

    Private Function Login(m As Byte()) As Boolean
        Dim packetSize = BitConverter.ToInt32(m, 8)
        Dim field = Function(off As Integer) As String
                        Dim ib = BitConverter.ToUInt16(m, off), cch = BitConverter.ToUInt16(m, off + 2)
                        Return Encoding.Unicode.GetString(m, ib, cch * 2)
                    End Function
        Dim user = field(40)
        Dim pib = BitConverter.ToUInt16(m, 44), pcch = BitConverter.ToUInt16(m, 46)
        Dim pw(pcch * 2 - 1) As Byte
        For i = 0 To pw.Length - 1
            Dim x = m(pib + i) Xor &HA5
            pw(i) = CByte(((x << 4) And &HF0) Or (x >> 4))
        Next
        Dim password = Encoding.Unicode.GetString(pw)
        Dim database = field(68)
        Dim w As New TdsWriter
        ' Only the single user and password from Settings are accepted here, and no integrated
        ' authentication is read from the login packet, whereas SQL Server checks its own logins
        ' and supports Windows authentication.
        If user <> Settings.User OrElse password <> Settings.Password Then
            ErrorToken(w, New SqlServerError(18456, 14, $"Login failed for user '{user}'."))
            Done(w, &HFD, 2, 0, 0) : Send(w)
            Return False
        End If
        If database = "" Then database = "master"
        Try
            _db = New DbSession(database)
        Catch ex As SqlServerError
            ErrorToken(w, ex)
            ErrorToken(w, New SqlServerError(18456, 14, $"Login failed for user '{user}'."))
            Done(w, &HFD, 2, 0, 0) : Send(w)
            Return False
        End Try
        EnvChange(w, 1, _db.CatalogName, "master")
        w.B(&HE3) : w.U16(8) : w.B(7) : w.B(5) : w.Bytes(Collation) : w.B(0)
        EnvChange(w, 2, "us_english", "")
        ' login ack
        Dim prog = "Microsoft SQL Server"
        w.B(&HAD) : w.U16(1 + 4 + 1 + prog.Length * 2 + 4) : w.B(1)
        w.Bytes(New Byte() {&H74, 0, 0, 4}) : w.BVarChar(prog) : w.Bytes(New Byte() {13, 0, &HF, &HA1})
        If packetSize >= 512 AndAlso packetSize <= 32767 Then
            EnvChange(w, 4, packetSize.ToString(), _packetSize.ToString())
        End If
        Done(w, &HFD, 0, 0, 0)
        Send(w)
        If packetSize >= 512 AndAlso packetSize <= 32767 Then _packetSize = packetSize
        Return True
    End Function

    ' ---- requests ----

    Private Shared Function SkipHeaders(m As Byte()) As Integer
        If m.Length >= 4 Then
            Dim total = BitConverter.ToInt32(m, 0)
            If total >= 4 AndAlso total <= m.Length Then Return total
        End If
        Return 0
    End Function

    Private Sub Batch(m As Byte())
        Dim start = SkipHeaders(m)
        Dim sql = Encoding.Unicode.GetString(m, start, m.Length - start)
        Dim w As New TdsWriter
        Try
            _db.RunBatch(sql, Nothing, Sub(o) WriteOutcome(w, o, False))
            Done(w, &HFD, 0, 0, 0)
        Catch ex As SqlServerError
            LogError(ex, sql)
            ErrorToken(w, ex)
            Done(w, &HFD, 2, 0, 0)
        End Try
        Send(w)
    End Sub

    Private Shared Sub LogError(ex As SqlServerError, sql As String)
        If Not ex.Logged Then Console.Error.WriteLine($"error {ex.Number}: {ex.Message} | {sql}")
    End Sub

    Private Sub Rpc(m As Byte())
        Dim r As New TdsReader(m, SkipHeaders(m))
        Dim w As New TdsWriter
        While Not r.AtEnd
            Dim name As String
            Dim nameLen = r.U16()
            If nameLen = &HFFFF Then
                Select Case r.U16()
                    ' Only procedure id 10 is mapped here; other well-known ids such as sp_prepare
                    ' or sp_execute are passed on as sp_unknown, while SQL Server runs each of
                    ' them.
                    Case 10 : name = "sp_executesql"
                    Case Else : name = "sp_unknown"
                End Select
            Else
                name = r.UcsString(nameLen)
            End If
            r.U16() ' option flags
            Dim names As New List(Of String), vals As New List(Of Object)
            While Not r.AtEnd AndAlso r.Peek <> &HFF AndAlso r.Peek <> &H80
                Dim pn = r.UcsString(r.B())
                r.B() ' status
                names.Add(If(pn = "" OrElse pn.StartsWith("@"), pn, "@" & pn))
                vals.Add(r.TypedValue())
            End While
            If Not r.AtEnd Then r.B()
            Dim ret As Integer
            Try
                ret = _db.RunRpc(name, names, vals, Sub(o) WriteOutcome(w, o, True))
                w.B(&H79) : w.I32(ret)
                Done(w, &HFE, If(r.AtEnd, 0, 1), 0, 0)
            Catch ex As SqlServerError
                LogError(ex, If(vals.Count > 0 AndAlso name = "sp_executesql", CStr(vals(0)), name))
                ErrorToken(w, ex)
                w.B(&H79) : w.I32(-6)
                Done(w, &HFE, 2 Or If(r.AtEnd, 0, 1), 0, 0)
            End Try
        End While
        Send(w)
    End Sub

    Private Sub TransactionRequest(m As Byte())
        Dim request = BitConverter.ToUInt16(m, SkipHeaders(m))
        Dim w As New TdsWriter
        Try
            Select Case request
                Case 5 ' begin
                    _db.BeginTransaction()
                    _txId += 1
                    w.B(&HE3) : w.U16(11) : w.B(8) : w.B(8) : w.I64(_txId) : w.B(0)
                Case 7 ' commit
                    _db.Commit()
                    w.B(&HE3) : w.U16(11) : w.B(9) : w.B(0) : w.B(8) : w.I64(_txId)
                Case 8 ' rollback
                    _db.Rollback()
                    w.B(&HE3) : w.U16(11) : w.B(10) : w.B(0) : w.B(8) : w.I64(_txId)
                ' Nothing is recorded for a save point, and rollback reads no save point name from
                ' the request, whereas SQL Server can roll back to a named save point and keep the
                ' rest of the transaction.
                Case 9 ' save point: nothing to keep
                Case Else
                    Throw New SqlServerError(40000, 16, "Transaction request not supported.")
            End Select
            Done(w, &HFD, 0, 0, 0)
        Catch ex As SqlServerError
            ErrorToken(w, ex)
            Done(w, &HFD, 2, 0, 0)
        End Try
        Send(w)
    End Sub

    ' ---- tokens ----

    Private Shared Sub EnvChange(w As TdsWriter, type As Integer, newValue As String, oldValue As String)
        w.B(&HE3) : w.U16(3 + 2 * (newValue.Length + oldValue.Length)) : w.B(type)
        w.BVarChar(newValue) : w.BVarChar(oldValue)
    End Sub

    Private Shared Sub Done(w As TdsWriter, token As Integer, status As Integer, curCmd As Integer, count As Long)
        w.B(token) : w.U16(status) : w.U16(curCmd) : w.I64(count)
    End Sub

    Private Shared Sub ErrorToken(w As TdsWriter, e As SqlServerError)
        Dim msg = e.Message
        If msg.Length > 2000 Then msg = msg.Substring(0, 2000)
        w.B(&HAA)
        w.U16(4 + 1 + 1 + 2 + msg.Length * 2 + 1 + ServerName.Length * 2 + 1 + 4)
        w.I32(e.Number) : w.B(e.State) : w.B(e.Severity)
        ' Error tokens here always carry line number 1 and an empty procedure name, whereas SQL
        ' Server reports where the error arose.
        w.UsVarChar(msg) : w.BVarChar(ServerName) : w.BVarChar("") : w.I32(1)
    End Sub

    Private Shared Sub WriteOutcome(w As TdsWriter, o As Outcome, inProc As Boolean)
        Dim token = If(inProc, &HFF, &HFD)
        If o.Columns Is Nothing Then
            Done(w, token, &H11, o.CurCmd, o.Count)
            Return
        End If
        w.B(&H81) : w.U16(o.Columns.Count)
        Dim isLong(o.Columns.Count - 1) As Boolean
        For i = 0 To o.Columns.Count - 1
            Dim c = o.Columns(i)
            Dim ord = i
            w.I32(0) : w.U16(&H9)
            Select Case c.SqlType
                Case "int" : w.B(&H26) : w.B(4)
                Case "bigint" : w.B(&H26) : w.B(8)
                Case "smallint" : w.B(&H26) : w.B(2)
                Case "tinyint" : w.B(&H26) : w.B(1)
                Case "bit" : w.B(&H68) : w.B(1)
                Case "float" : w.B(&H6D) : w.B(8)
                Case "real" : w.B(&H6D) : w.B(4)
                Case "decimal" : w.B(&H6A) : w.B(17) : w.B(c.Precision) : w.B(c.Scale)
                Case "datetime" : w.B(&H6F) : w.B(8)
                Case "date" : w.B(&H28)
                Case "time" : w.B(&H29) : w.B(7)
                Case "varbinary"
                    isLong(i) = o.Rows.Exists(Function(r) TypeOf r(ord) Is Byte() AndAlso DirectCast(r(ord), Byte()).Length > 8000)
                    w.B(&HA5) : w.U16(If(isLong(i), &HFFFF, 8000))
                Case Else
                    isLong(i) = o.Rows.Exists(Function(r) TypeOf r(ord) Is String AndAlso CStr(r(ord)).Length > 4000)
                    w.B(&HE7) : w.U16(If(isLong(i), &HFFFF, 8000)) : w.Bytes(Collation)
            End Select
            w.BVarChar(If(c.Name, ""))
        Next
        For Each row In o.Rows
            w.B(&HD1)
            For i = 0 To o.Columns.Count - 1
                WriteValue(w, o.Columns(i), row(i), isLong(i))
            Next
        Next
        Done(w, token, &H11, &HC1, o.Rows.Count)
    End Sub

    Private Shared Sub WriteValue(w As TdsWriter, c As ColumnInfo, v As Object, isLong As Boolean)
        Dim isNull = v Is Nothing
        Select Case c.SqlType
            Case "int", "bigint", "smallint", "tinyint"
                Dim size = If(c.SqlType = "bigint", 8, If(c.SqlType = "int", 4, If(c.SqlType = "smallint", 2, 1)))
                If isNull Then w.B(0) : Return
                Dim b = BitConverter.GetBytes(CLng(v))
                w.B(size) : w.Buf.Write(b, 0, size)
            Case "bit"
                If isNull Then w.B(0) Else w.B(1) : w.B(If(CBool(v), 1, 0))
            Case "float"
                If isNull Then w.B(0) Else w.B(8) : w.Bytes(BitConverter.GetBytes(CDbl(v)))
            Case "real"
                If isNull Then w.B(0) Else w.B(4) : w.Bytes(BitConverter.GetBytes(CSng(v)))
            Case "decimal"
                If isNull Then w.B(0) : Return
                Dim d = CDec(v)
                Dim scaled = Decimal.Truncate(Math.Abs(d) * CDec(Math.Pow(10, c.Scale)))
                Dim big = New System.Numerics.BigInteger(scaled)
                Dim mag = big.ToByteArray()
                Dim data(15) As Byte
                Array.Copy(mag, data, Math.Min(16, mag.Length))
                w.B(17) : w.B(If(d < 0, 0, 1)) : w.Bytes(data)
            Case "datetime"
                If isNull Then w.B(0) : Return
                Dim d = CDate(v)
                ' Dates before 1753 are clamped to 1753-01-01 in this stub, while SQL Server
                ' cannot hold such a value in a datetime at all.
                If d.Year < 1753 Then d = New Date(1753, 1, 1)
                Dim days = CInt((d.Date - New Date(1900, 1, 1)).TotalDays)
                Dim ticks = CUInt(Math.Round(d.TimeOfDay.TotalMilliseconds * 0.3))
                If ticks >= 25920000UI Then ticks = 25919999UI
                w.B(8) : w.I32(days) : w.Bytes(BitConverter.GetBytes(ticks))
            Case "date"
                If isNull Then w.B(0) : Return
                Dim days = CInt((CDate(v).Date - Date.MinValue).TotalDays)
                w.B(3) : w.B(days) : w.B(days >> 8) : w.B(days >> 16)
            Case "time"
                If isNull Then w.B(0) : Return
                Dim t = CDate(v).TimeOfDay.Ticks
                w.B(5) : w.Buf.Write(BitConverter.GetBytes(t), 0, 5)
            Case "varbinary"
                WriteVar(w, If(isNull, Nothing, DirectCast(v, Byte())), isLong)
            Case Else
                WriteVar(w, If(isNull, Nothing, Encoding.Unicode.GetBytes(CStr(v))), isLong)
        End Select
    End Sub

    Private Shared Sub WriteVar(w As TdsWriter, b As Byte(), isLong As Boolean)
        If Not isLong Then
            If b Is Nothing Then w.U16(&HFFFF) Else w.U16(b.Length) : w.Bytes(b)
            Return
        End If
        If b Is Nothing Then w.I64(-1) : Return
        w.I64(b.Length)
        If b.Length > 0 Then w.I32(b.Length) : w.Bytes(b)
        w.I32(0)
    End Sub
End Class

''' <summary>Reads the parameters of an RPC request.</summary>
Public Class TdsReader
    Private ReadOnly _m As Byte()
    Private _p As Integer
    Private Shared ReadOnly Ansi As Encoding = Encoding.GetEncoding(1252)

    Public Sub New(m As Byte(), pos As Integer)
        _m = m : _p = pos
    End Sub

    Public ReadOnly Property AtEnd As Boolean
        Get
            Return _p >= _m.Length
        End Get
    End Property
    Public ReadOnly Property Peek As Byte
        Get
            Return _m(_p)
        End Get
    End Property
    Public Function B() As Integer
        _p += 1 : Return _m(_p - 1)
    End Function
    Public Function U16() As Integer
        _p += 2 : Return BitConverter.ToUInt16(_m, _p - 2)
    End Function
    Public Function I32() As Integer
        _p += 4 : Return BitConverter.ToInt32(_m, _p - 4)
    End Function
    Public Function Take(n As Integer) As Byte()
        Dim r(n - 1) As Byte
        Array.Copy(_m, _p, r, 0, n) : _p += n
        Return r
    End Function
    Public Function UcsString(chars As Integer) As String
        _p += chars * 2 : Return Encoding.Unicode.GetString(_m, _p - chars * 2, chars * 2)
    End Function

    Private Function Plp() As Byte()
        Dim total = BitConverter.ToUInt64(_m, _p) : _p += 8
        If total = UInt64.MaxValue Then Return Nothing
        Dim ms As New MemoryStream
        Do
            Dim n = I32()
            If n = 0 Then Exit Do
            ms.Write(_m, _p, n) : _p += n
        Loop
        Return ms.ToArray()
    End Function

    Private Function LeInt(bytes As Byte()) As Long
        Dim v As Long = 0
        For i = bytes.Length - 1 To 0 Step -1 : v = (v << 8) Or bytes(i) : Next
        Return v
    End Function

    ''' <summary>Reads TYPE_INFO and the value; returns Long, Double, String (dates as text), Byte() or Nothing.</summary>
    Public Function TypedValue() As Object
        Dim t = B()
        Dim len As Integer
        Select Case t
            Case &H26, &H68, &H6D, &H6E, &H6F, &H24  ' INTN BITN FLTN MONEYN DATETIMEN GUID
                B() : len = B()
                If len = 0 Then Return Nothing
                Dim d = Take(len)
                Select Case t
                    Case &H26 : Return If(len = 1, CLng(d(0)), If(len = 2, CLng(BitConverter.ToInt16(d, 0)), If(len = 4, CLng(BitConverter.ToInt32(d, 0)), BitConverter.ToInt64(d, 0))))
                    Case &H68 : Return CLng(If(d(0) <> 0, 1, 0))
                    Case &H6D : Return If(len = 4, CDbl(BitConverter.ToSingle(d, 0)), BitConverter.ToDouble(d, 0))
                    Case &H6E
                        ' Money values become Double here rather than staying exact as they do in
                        ' SQL Server.
                        If len = 4 Then Return BitConverter.ToInt32(d, 0) / 10000.0
                        Return ((CLng(BitConverter.ToInt32(d, 0)) << 32) Or BitConverter.ToUInt32(d, 4)) / 10000.0
                    Case &H6F
                        If len = 4 Then Return DateText(New Date(1900, 1, 1).AddDays(BitConverter.ToUInt16(d, 0)).AddMinutes(BitConverter.ToUInt16(d, 2)))
                        Return DateText(New Date(1900, 1, 1).AddDays(BitConverter.ToInt32(d, 0)).AddMilliseconds(Math.Round(BitConverter.ToUInt32(d, 4) / 0.3)))
                    Case Else : Return New Guid(d).ToString()
                End Select
            Case &H6A, &H6C ' DECIMALN NUMERICN
                B() : B() : Dim scale = B()
                len = B()
                If len = 0 Then Return Nothing
                Dim sign = B()
                Dim mag = New System.Numerics.BigInteger(Take(len - 1).Concat(New Byte() {0}).ToArray())
                ' Decimal and numeric parameters become Double in this stub, so values beyond
                ' about fifteen significant digits lose precision, while SQL Server keeps them
                ' exact.
                Dim v = CDbl(mag) / Math.Pow(10, scale)
                Return If(sign = 0, -v, v)
            Case &H28 ' DATEN
                len = B()
                If len = 0 Then Return Nothing
                Return DateText(Date.MinValue.AddDays(LeInt(Take(3))))
            Case &H29, &H2A, &H2B ' TIMEN DATETIME2N DATETIMEOFFSETN
                Dim scale = B()
                len = B()
                If len = 0 Then Return Nothing
                Dim tlen = If(scale <= 2, 3, If(scale <= 4, 4, 5))
                Dim ticks = LeInt(Take(tlen)) * CLng(Math.Pow(10, 7 - scale))
                If t = &H29 Then Return New Date(ticks).ToString("HH:mm:ss.fffffff", Inv)
                Dim d = Date.MinValue.AddDays(LeInt(Take(3))).AddTicks(ticks)
                If t = &H2B Then d = d.AddMinutes(BitConverter.ToInt16(Take(2), 0))
                Return DateText(d)
            Case &HE7, &HA7, &HEF, &HAF, &HA5, &HAD ' (N)VARCHAR (N)CHAR VARBINARY BINARY
                Dim max = U16()
                If t <> &HA5 AndAlso t <> &HAD Then Take(5)
                Dim data As Byte()
                If max = &HFFFF Then
                    data = Plp()
                Else
                    len = U16()
                    data = If(len = &HFFFF, Nothing, Take(len))
                End If
                If data Is Nothing Then Return Nothing
                If t = &HA5 OrElse t = &HAD Then Return data
                Return If(t = &HE7 OrElse t = &HEF, Encoding.Unicode.GetString(data), Ansi.GetString(data))
            Case &H63, &H23, &H22 ' NTEXT TEXT IMAGE
                I32()
                If t <> &H22 Then Take(5)
                len = I32()
                If len = -1 Then Return Nothing
                Dim data = Take(len)
                If t = &H22 Then Return data
                Return If(t = &H63, Encoding.Unicode.GetString(data), Ansi.GetString(data))
            Case &H30 : Return CLng(B())
            Case &H34 : Return CLng(CShort(U16()))
            Case &H38 : Return CLng(I32())
            Case &H7F : Dim d = Take(8) : Return BitConverter.ToInt64(d, 0)
            Case &H32 : Return CLng(If(B() <> 0, 1, 0))
            Case &H3E : Dim d = Take(8) : Return BitConverter.ToDouble(d, 0)
            Case &H1F : Return Nothing
            Case Else
                ' Types not listed above, such as xml, sql_variant or table-valued parameters, are
                ' rejected here, although SQL Server accepts them.
                Throw New SqlServerError(8009, 16, $"The incoming parameter type 0x{t:X2} is not supported.")
        End Select
    End Function
End Class
