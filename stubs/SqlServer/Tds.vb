' Stand-in for Microsoft SQL Server for ReturnManagement: a small working replacement behind SQLite.
' Tds.vb speaks the Tabular Data Stream protocol ([MS-TDS]) as far as System.Data.SqlClient needs:
' PRELOGIN without encryption, LOGIN7, SQL batches, RPC, transaction manager requests, attention.
Imports System.IO
Imports System.Net.Sockets
Imports System.Text

' Builds the tokens of one answer.
Public Class TokenWriter
    Public ReadOnly Buf As New MemoryStream
    Public LastError As String
    Private Shared ReadOnly Collation As Byte() = {&H9, &H4, &HD0, &H0, &H34}   ' SQL_Latin1_General_CP1_CI_AS

    Public Sub B(v As Integer)
        Buf.WriteByte(CByte(v And &HFF))
    End Sub
    Public Sub U16(v As Integer)
        B(v) : B(v >> 8)
    End Sub
    Public Sub I32(v As Integer)
        Bytes(BitConverter.GetBytes(v))
    End Sub
    Public Sub I64(v As Long)
        Bytes(BitConverter.GetBytes(v))
    End Sub
    Public Sub Bytes(b As Byte())
        Buf.Write(b, 0, b.Length)
    End Sub
    Public Sub BVar(s As String)      ' B_VARCHAR: a byte of length in characters
        If s.Length > 255 Then s = s.Substring(0, 255)
        B(s.Length) : Bytes(Encoding.Unicode.GetBytes(s))
    End Sub
    Public Sub UsVar(s As String)     ' US_VARCHAR: two bytes of length in characters
        U16(s.Length) : Bytes(Encoding.Unicode.GetBytes(s))
    End Sub

    ' A token whose body starts with a two-byte length.
    Private Sub Sized(token As Integer, body As TokenWriter)
        B(token) : U16(CInt(body.Buf.Length)) : Bytes(body.Buf.ToArray())
    End Sub

    Public Sub Done(token As Integer, status As Integer, curCmd As Integer, count As Long)
        B(token) : U16(status) : U16(curCmd) : I64(count)
    End Sub

    Public Sub EnvString(type As Integer, newValue As String, oldValue As String)
        Dim w As New TokenWriter
        w.B(type) : w.BVar(newValue) : w.BVar(oldValue)
        Sized(&HE3, w)
    End Sub

    Public Sub EnvBytes(type As Integer, newValue As Byte(), oldValue As Byte())
        Dim w As New TokenWriter
        w.B(type) : w.B(newValue.Length) : w.Bytes(newValue) : w.B(oldValue.Length) : w.Bytes(oldValue)
        Sized(&HE3, w)
    End Sub

    ' 8 begin, 9 commit, 10 rollback, with the transaction's descriptor.
    Public Sub EnvTran(type As Integer, id As Long)
        Dim d = BitConverter.GetBytes(id)
        If type = 8 Then EnvBytes(type, d, {}) Else EnvBytes(type, {}, d)
    End Sub

    Public Sub Collate()
        EnvBytes(7, Collation, {})
    End Sub

    Public Sub LoginAck(tdsVersion As UInteger)
        Dim w As New TokenWriter
        w.B(1)   ' SQL_TSQL
        w.B(CInt(tdsVersion >> 24)) : w.B(CInt(tdsVersion >> 16)) : w.B(CInt(tdsVersion >> 8)) : w.B(CInt(tdsVersion))
        w.BVar("Microsoft SQL Server")
        ' The program version sent here is fixed and is the same for every client, where SQL
        ' Server reports its own build.
        w.Bytes({12, 0, 7, &HD0})
        Sized(&HAD, w)
    End Sub

    Public Sub [Error](msg As String, Optional number As Integer = 50000)
        Dim w As New TokenWriter
        w.I32(number) : w.B(1) : w.B(16) : w.UsVar(msg) : w.BVar(Environment.MachineName) : w.BVar("") : w.I32(1)
        Sized(&HAA, w)
        LastError = msg
    End Sub

    Public Sub ReturnStatus(v As Integer)
        B(&H79) : I32(v)
    End Sub

    Public Sub ReturnValue(ordinal As Integer, name As String, t As SqlType, v As Object)
        Dim c = t.Coerce(v)
        If t.Kind = "s"c Then t.Plp = TypeOf c Is String AndAlso CStr(c).Length > 4000
        B(&HAC) : U16(ordinal) : BVar(name) : B(1) : I32(0) : U16(1)
        TypeInfo(t) : Value(t, c)
    End Sub

    Public Sub Result(cols As List(Of Column), rows As List(Of Object()))
        B(&H81) : U16(cols.Count)
        For Each c In cols
            I32(0) : U16(1)   ' user type, flags: nullable
            TypeInfo(c.Type)
            BVar(c.Name)
        Next
        For Each r In rows
            B(&HD1)
            For i = 0 To cols.Count - 1
                Value(cols(i).Type, cols(i).Type.Coerce(r(i)))
            Next
        Next
    End Sub

    Private Shared Function DecLen(prec As Integer) As Integer
        Return If(prec <= 9, 5, If(prec <= 19, 9, If(prec <= 28, 13, 17)))
    End Function

    ' Every type goes out in its nullable form: INTN, BITN, DECIMALN, FLTN, DATETIMN, NVARCHAR, BIGVARBIN.
    Private Sub TypeInfo(t As SqlType)
        Select Case t.Kind
            Case "i"c : B(&H26) : B(t.Size)
            Case "b"c : B(&H68) : B(1)
            Case "d"c : B(&H6A) : B(DecLen(t.Prec)) : B(t.Prec) : B(t.Scale)
            Case "f"c : B(&H6D) : B(8)
            Case "t"c : B(&H6F) : B(8)
            Case "x"c : B(&HA5) : U16(&HFFFF)
            Case Else : B(&HE7) : U16(If(t.Plp, &HFFFF, 8000)) : Bytes(Collation)
        End Select
    End Sub

    Private Sub Value(t As SqlType, v As Object)
        Dim isNull = TypeOf v Is DBNull
        Select Case t.Kind
            Case "i"c
                If isNull Then B(0) Else B(t.Size) : Buf.Write(BitConverter.GetBytes(CLng(v)), 0, t.Size)
            Case "b"c
                If isNull Then B(0) Else B(1) : B(If(CBool(v), 1, 0))
            Case "d"c
                If isNull Then B(0) : Return
                Dim d = CDec(v), n = DecLen(t.Prec)
                Dim mag = Decimal.Truncate(Math.Abs(d) * CDec(Math.Pow(10, t.Scale)))
                Dim bits = Decimal.GetBits(mag)
                B(n) : B(If(d < 0, 0, 1))
                Dim raw(15) As Byte
                For k = 0 To 2
                    BitConverter.GetBytes(bits(k)).CopyTo(raw, k * 4)
                Next
                Buf.Write(raw, 0, n - 1)
            Case "f"c
                If isNull Then B(0) Else B(8) : Bytes(BitConverter.GetBytes(CDbl(v)))
            Case "t"c
                If isNull Then B(0) : Return
                Dim d = CDate(v), days = (d.Date - Dates.Base).Days
                Dim ticks = CLng(Math.Round(d.TimeOfDay.TotalMilliseconds * 0.3))
                If ticks >= 25920000 Then days += 1 : ticks = 0
                B(8) : I32(days) : I32(CInt(ticks))
            Case Else
                Dim data As Byte() = Nothing
                If Not isNull Then data = If(t.Kind = "x"c, CType(v, Byte()), Encoding.Unicode.GetBytes(CStr(v)))
                If t.Kind = "x"c OrElse t.Plp Then
                    If isNull Then I64(-1) : Return
                    I64(data.Length)
                    If data.Length > 0 Then I32(data.Length) : Bytes(data)
                    I32(0)
                ElseIf isNull Then
                    U16(&HFFFF)
                Else
                    U16(data.Length) : Bytes(data)
                End If
        End Select
    End Sub
End Class

' One client connection.
Public Class TdsConn
    Private ReadOnly client As TcpClient, ns As NetworkStream, dbFile As String
    Private session As Session, packetSize As Integer = 4096, tdsVersion As UInteger = &H74000004UI

    Public Sub New(c As TcpClient, file As String)
        client = c : ns = c.GetStream() : dbFile = file
    End Sub

    Public Sub Run()
        Try
            Do
                Dim type = 0, status = 0
                Dim data = ReadMessage(type, status)
                If data Is Nothing Then Exit Do
                Handle(type, status, data)
            Loop
        Catch ex As IOException
        Catch ex As Exception
            Console.Error.WriteLine(ex.ToString())
        Finally
            If session IsNot Nothing Then session.Close()
            client.Close()
        End Try
    End Sub

    Private Function ReadExact(n As Integer) As Byte()
        Dim b(n - 1) As Byte, got = 0
        While got < n
            Dim k = ns.Read(b, got, n - got)
            If k <= 0 Then Return Nothing
            got += k
        End While
        Return b
    End Function

    ' A whole message: its packets up to the one marked end of message.
    Private Function ReadMessage(ByRef type As Integer, ByRef status As Integer) As Byte()
        Dim ms As New MemoryStream, first = True
        Do
            Dim h = ReadExact(8)
            If h Is Nothing Then Return Nothing
            If first Then type = h(0) : status = h(1) : first = False
            Dim body = ReadExact((h(2) * 256 + h(3)) - 8)
            If body Is Nothing Then Return Nothing
            ms.Write(body, 0, body.Length)
            If (h(1) And 1) <> 0 Then Return ms.ToArray()
        Loop
    End Function

    Private Sub Send(w As TokenWriter, Optional type As Integer = 4)
        Dim data = w.Buf.ToArray(), pos = 0, id = 1, room = packetSize - 8
        Do
            Dim n = Math.Min(room, data.Length - pos), last = pos + n >= data.Length
            Dim p(n + 7) As Byte
            p(0) = CByte(type) : p(1) = CByte(If(last, 1, 0)) : p(2) = CByte((n + 8) >> 8) : p(3) = CByte((n + 8) And &HFF)
            ' Every packet of every connection carries the same SPID in its header, where SQL
            ' Server gives each session its own.
            p(4) = 0 : p(5) = 52 : p(6) = CByte(id And &HFF) : p(7) = 0
            Array.Copy(data, pos, p, 8, n)
            ns.Write(p, 0, p.Length)
            pos += n : id += 1
            If last Then Exit Do
        Loop
        ns.Flush()
    End Sub

    Private Shared Function U16(d As Byte(), p As Integer) As Integer
        Return d(p) Or (CInt(d(p + 1)) << 8)
    End Function

    ' ALL_HEADERS (transaction descriptor etc.) come first in batches, RPCs and TM requests.
    Private Shared Function SkipHeaders(d As Byte()) As Integer
        If d.Length < 4 Then Return 0
        Dim total = BitConverter.ToInt32(d, 0)
        Return If(total >= 4 AndAlso total <= d.Length, total, 0)
    End Function

    Private Sub Handle(type As Integer, status As Integer, data As Byte())
        Dim w As New TokenWriter
        If type <> 18 AndAlso type <> 16 AndAlso session Is Nothing Then
            w.Error("Login required.") : w.Done(&HFD, 2, 0, 0) : Send(w) : Return
        End If
        If session IsNot Nothing Then
            session.Out = w
            If (status And &H18) <> 0 Then session.Reset((status And &H8) <> 0)   ' RESETCONNECTION
        End If
        Select Case type
            ' The client's PRELOGIN options are never read, so every client gets the same answer;
            ' a client that requires encryption cannot connect, where SQL Server can set up TLS.
            Case 18 : Prelogin(w)
            Case 16 : Login(data, w)
            Case 1 : session.RunBatch(Encoding.Unicode.GetString(data, SkipHeaders(data), data.Length - SkipHeaders(data)))
            Case 3 : Rpc(data, w)
            Case 14 : TransactionRequest(data, w)
            Case 6 : w.Done(&HFD, &H20, 0, 0)   ' attention: each request is answered whole, so only acknowledge
            Case Else : w.Error("The stand-in does not handle TDS packet type " & type & ".") : w.Done(&HFD, 2, 0, 0)
        End Select
        Send(w)
    End Sub

    ' Options: version, encryption (2: not supported, so nothing is encrypted), instance, MARS off.
    Private Sub Prelogin(w As TokenWriter)
        Dim opts = {New Byte() {12, 0, 7, &HD0, 0, 0}, New Byte() {2}, New Byte() {0}, Nothing, New Byte() {0}}
        Dim offset = 4 * 5 + 1
        For k = 0 To opts.Length - 1
            If opts(k) Is Nothing Then Continue For
            w.B(k) : w.B(offset >> 8) : w.B(offset) : w.B(0) : w.B(opts(k).Length)
            offset += opts(k).Length
        Next
        w.B(&HFF)
        For Each o In opts
            If o IsNot Nothing Then w.Bytes(o)
        Next
    End Sub

    ' Any login is accepted; the answer names the database asked for.
    Private Sub Login(d As Byte(), w As TokenWriter)
        tdsVersion = BitConverter.ToUInt32(d, 4)
        If tdsVersion > &H74000004UI Then tdsVersion = &H74000004UI
        Dim size = BitConverter.ToInt32(d, 8)
        packetSize = If(size >= 512 AndAlso size <= 32767, size, 4096)
        ' Any database name is accepted and sent back, yet every one opens the same dbFile; SQL
        ' Server would refuse the login if that database did not exist.
        Dim database = Encoding.Unicode.GetString(d, U16(d, 68), U16(d, 70) * 2)
        If database = "" Then database = "master"
        Try
            session = New Session(dbFile)
        Catch ex As Exception
            w.Error("Cannot open the database file: " & ex.Message, 4060) : w.Done(&HFD, 2, 0, 0) : Return
        End Try
        w.EnvString(1, database, "master")
        w.Collate()
        w.EnvString(2, "us_english", "")
        w.LoginAck(tdsVersion)
        w.EnvString(4, packetSize.ToString(), "4096")
        w.Done(&HFD, 0, 0, 0)
    End Sub

    Private Sub TransactionRequest(d As Byte(), w As TokenWriter)
        Dim p = SkipHeaders(d), kind = U16(d, p)
        p += 2
        Try
            Select Case kind
                Case 5 : session.BeginTran()
                Case 7, 8
                    If kind = 7 Then session.CommitTran() Else session.RollbackTran()
                    ' The name is skipped, so a rollback naming a save point rolls back the whole
                    ' transaction, and a save point request keeps nothing; SQL Server would roll
                    ' back only to that save point.
                    p += 1 + d(p) * 2                           ' transaction name
                    If p < d.Length AndAlso (d(p) And 1) <> 0 Then session.BeginTran()   ' and begin a new one
                Case 9                                          ' save point: nothing to keep
                Case Else : Throw New SqlError("The stand-in does not support distributed transactions.")
            End Select
            w.Done(&HFD, 0, 0, 0)
        Catch ex As Exception
            w.Error(ex.Message) : w.Done(&HFD, 2, 0, 0)
        End Try
    End Sub

    Private Sub Rpc(d As Byte(), w As TokenWriter)
        Dim p = SkipHeaders(d)
        While p < d.Length
            Dim name As String, n = U16(d, p)
            p += 2
            If n = &HFFFF Then
                Dim id = U16(d, p)
                name = If(id = 10, "sp_executesql", "sp_procid_" & id) : p += 2
            Else
                name = Encoding.Unicode.GetString(d, p, n * 2) : p += n * 2
            End If
            p += 2   ' option flags
            Dim args As New List(Of RpcArg)
            Try
                While p < d.Length AndAlso d(p) <> &HFF AndAlso d(p) <> &H80
                    args.Add(ReadParam(d, p))
                End While
            Catch ex As Exception
                w.Error(ex.Message) : w.Done(&HFE, 2, 0, 0) : Return
            End Try
            If p < d.Length Then p += 1   ' batch separator
            session.RunRpc(name, args, p >= d.Length)
        End While
    End Sub

    ' One RPC parameter: name, status, TYPE_INFO and value.
    Private Function ReadParam(d As Byte(), ByRef p As Integer) As RpcArg
        Dim a As New RpcArg, n = d(p)
        a.Name = Encoding.Unicode.GetString(d, p + 1, n * 2) : p += 1 + n * 2
        a.Output = (d(p) And 1) <> 0 : a.IsDefault = (d(p) And 2) <> 0 : p += 1
        Dim type = d(p), len = 0, raw As Byte() = Nothing, decl As String, prec = 0, scale = 0, isNull = False
        p += 1
        Select Case type
            Case &H30, &H32, &H34, &H38, &H7F, &H3B, &H3E, &H3A, &H3D, &H7A, &H3C, &H1F   ' fixed length
                len = If(type = &H1F, 0, If(type = &H30 OrElse type = &H32, 1, If(type = &H34, 2, If(type = &H38 OrElse type = &H3B OrElse type = &H3A OrElse type = &H7A, 4, 8))))
                type = CByte(If(type = &H32, &H68, If(type = &H3B OrElse type = &H3E, &H6D, If(type = &H3A OrElse type = &H3D, &H6F, If(type = &H7A OrElse type = &H3C, &H6E, &H26)))))
                isNull = len = 0
                raw = Take(d, p, len)
            Case &H26, &H68, &H6D, &H6E, &H6F, &H24
                p += 1 : len = d(p) : p += 1 : raw = Take(d, p, len)
            Case &H6A, &H6C
                prec = d(p + 1) : scale = d(p + 2) : p += 3 : len = d(p) : p += 1 : raw = Take(d, p, len)
            Case &H28
                len = d(p) : p += 1 : raw = Take(d, p, len)
            Case &H29, &H2A, &H2B
                scale = d(p) : p += 1 : len = d(p) : p += 1 : raw = Take(d, p, len)
            Case &HA7, &HAF, &HE7, &HEF, &HA5, &HAD
                Dim max = U16(d, p)
                p += 2
                ' The collation sent with a character parameter is skipped, and varchar bytes are
                ' read as code page 1252, or ISO-8859-1 where that is not available; SQL Server
                ' would use the code page of the collation that was sent.
                If type <> &HA5 AndAlso type <> &HAD Then p += 5   ' collation
                If max = &HFFFF Then
                    raw = Plp(d, p)
                Else
                    len = U16(d, p) : p += 2
                    If len = &HFFFF Then len = 0 : isNull = True
                    raw = Take(d, p, len)
                End If
                len = If(max = &HFFFF, -1, If(type = &HE7 OrElse type = &HEF, max \ 2, max))
                isNull = isNull OrElse raw Is Nothing
            Case &H23, &H63, &H22
                p += 4
                If type <> &H22 Then p += 5
                len = BitConverter.ToInt32(d, p) : p += 4
                isNull = len = -1
                raw = Take(d, p, Math.Max(len, 0))
                type = CByte(If(type = &H23, &HA7, If(type = &H63, &HE7, &HA5))) : len = -1
            Case Else
                Throw New SqlError("The stand-in does not read parameter type 0x" & type.ToString("X2") & " (" & a.Name & ").")
        End Select
        isNull = isNull OrElse raw Is Nothing OrElse (raw.Length = 0 AndAlso type < &HA0)
        Dim v As Object = DBNull.Value
        Select Case type
            Case &H26
                decl = If(len = 1, "tinyint", If(len = 2, "smallint", If(len = 8, "bigint", "int")))
                If Not isNull Then v = If(raw.Length = 1, CLng(raw(0)), If(raw.Length = 2, CLng(BitConverter.ToInt16(raw, 0)), If(raw.Length = 4, CLng(BitConverter.ToInt32(raw, 0)), BitConverter.ToInt64(raw, 0))))
            Case &H68
                decl = "bit"
                If Not isNull Then v = raw(0) <> 0
            Case &H6D
                decl = If(len = 4, "real", "float")
                If Not isNull Then v = If(raw.Length = 4, CDbl(BitConverter.ToSingle(raw, 0)), BitConverter.ToDouble(raw, 0))
            Case &H6E
                decl = "money"
                If Not isNull Then v = If(raw.Length = 4, BitConverter.ToInt32(raw, 0), (CLng(BitConverter.ToInt32(raw, 0)) << 32) Or BitConverter.ToUInt32(raw, 4)) / 10000D
            Case &H6F
                decl = "datetime"
                If Not isNull Then v = If(raw.Length = 4, Dates.Base.AddDays(BitConverter.ToUInt16(raw, 0)).AddMinutes(BitConverter.ToUInt16(raw, 2)),
                                          Dates.Base.AddDays(BitConverter.ToInt32(raw, 0)).AddTicks(CLng(Math.Round(BitConverter.ToUInt32(raw, 4) * 100000.0 / 3))))
            Case &H24
                decl = "uniqueidentifier"
                If Not isNull Then v = New Guid(raw).ToString()
            Case &H6A, &H6C
                decl = "decimal(" & prec & "," & scale & ")"
                If Not isNull Then
                    Dim m(15) As Byte
                    Array.Copy(raw, 1, m, 0, raw.Length - 1)
                    ' SQL Server's decimal holds up to 38 digits, but a magnitude that needs the
                    ' fourth 32-bit word does not fit a .NET Decimal, so it is refused here.
                    If BitConverter.ToInt32(m, 12) <> 0 Then Throw New SqlError("Decimal parameter " & a.Name & " is too large.")
                    v = New Decimal(BitConverter.ToInt32(m, 0), BitConverter.ToInt32(m, 4), BitConverter.ToInt32(m, 8), raw(0) = 0, CByte(scale))
                End If
            Case &H28, &H29, &H2A, &H2B
                ' SQL Server keeps time, datetime2 and datetimeoffset parameters as their own
                ' types; here all three are declared datetime2, and a time value becomes that time
                ' of day on the Dates.Base day.
                decl = If(type = &H28, "date", "datetime2")
                If Not isNull Then
                    Dim tl = If(type = &H28, 0, If(type = &H29, raw.Length, raw.Length - 3 - If(type = &H2B, 2, 0)))
                    Dim time As Long = 0
                    For k = tl - 1 To 0 Step -1
                        time = time * 256 + raw(k)
                    Next
                    Dim days = If(type = &H29, 0, raw(tl) Or (CInt(raw(tl + 1)) << 8) Or (CInt(raw(tl + 2)) << 16))
                    Dim dt = If(type = &H29, Dates.Base, New DateTime(1, 1, 1).AddDays(days)).AddTicks(time * CLng(Math.Pow(10, 7 - scale)))
                    ' The protocol carries a datetimeoffset as UTC plus an offset in minutes;
                    ' adding the offset gives the local clock time, and the offset itself is then
                    ' dropped, where SQL Server would keep it.
                    If type = &H2B Then dt = dt.AddMinutes(BitConverter.ToInt16(raw, tl + 3))
                    v = dt
                End If
            Case &HA7, &HAF
                decl = "varchar(" & If(len < 0, "max", len.ToString()) & ")"
                If Not isNull Then v = Ansi.GetString(raw)
            Case &HE7, &HEF
                decl = "nvarchar(" & If(len < 0, "max", len.ToString()) & ")"
                If Not isNull Then v = Encoding.Unicode.GetString(raw)
            Case Else
                decl = "varbinary(max)"
                If Not isNull Then v = raw
        End Select
        a.Type = SqlType.Parse(decl) : a.Value = v
        Return a
    End Function

    Private Shared ReadOnly Ansi As Encoding = GetAnsi()
    Private Shared Function GetAnsi() As Encoding
        Try
            Return Encoding.GetEncoding(1252)
        Catch
            Return Encoding.GetEncoding(28591)
        End Try
    End Function

    Private Shared Function Take(d As Byte(), ByRef p As Integer, n As Integer) As Byte()
        Dim r(n - 1) As Byte
        Array.Copy(d, p, r, 0, n)
        p += n
        Return r
    End Function

    ' A value sent in parts: total length, then chunks up to a zero-length one.
    Private Shared Function Plp(d As Byte(), ByRef p As Integer) As Byte()
        Dim total = BitConverter.ToInt64(d, p)
        p += 8
        If total = -1 Then Return Nothing
        Dim ms As New MemoryStream
        Do
            Dim n = BitConverter.ToInt32(d, p)
            p += 4
            If n = 0 Then Exit Do
            ms.Write(d, p, n) : p += n
        Loop
        Return ms.ToArray()
    End Function
End Class
