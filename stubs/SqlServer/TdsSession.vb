' Part of the SQL Server stand-in (see Program.vb): one client connection speaking TDS 7.4 ([MS-TDS]).
' Packets in: PRELOGIN, LOGIN7, SQLBatch, RPC, TransactionManager, Attention. Packets out: tabular results.

Public Class TdsSession

    Private ReadOnly _client As TcpClient
    Private ReadOnly _stream As NetworkStream
    Private _engine As Engine
    Private _loginDatabase As String = "master"
    Private _txId As Long

    Public Sub New(client As TcpClient)
        _client = client
        _stream = client.GetStream()
    End Sub

    Public Sub Run()
        Try
            Do
                Dim type As Integer, status As Integer
                Dim payload = ReadMessage(type, status)
                If payload Is Nothing Then Exit Do
                Dim w As New TokenWriter()
                If _engine IsNot Nothing Then _engine._w = w
                If (status And &H18) <> 0 AndAlso _engine IsNot Nothing Then ResetConnection(w, (status And &H10) = 0)
                Select Case type
                    Case &H12 : SendPreLogin() : Continue Do
                    Case &H10 : If Not Login(payload, w) Then Send(w) : Exit Do
                    Case &H1 : Batch(payload, w)
                    Case &H3 : Rpc(payload, w)
                    Case &HE : TransactionRequest(payload, w)
                    Case &H6 : w.Done(&HFD, &H20, 0)
                    Case Else : Exit Do
                End Select
                Send(w)
            Loop
        Catch ex As IOException
        Catch ex As ObjectDisposedException
        Catch ex As Exception
            Console.Error.WriteLine("session ended: " & ex.ToString())
        Finally
            If _engine IsNot Nothing Then _engine.Close()
            _client.Close()
        End Try
    End Sub

    ' ---- packets ----

    Private Function ReadExact(n As Integer) As Byte()
        Dim buf(n - 1) As Byte
        Dim got = 0
        While got < n
            Dim r = _stream.Read(buf, got, n - got)
            If r <= 0 Then Return Nothing
            got += r
        End While
        Return buf
    End Function

    Private Function ReadMessage(ByRef type As Integer, ByRef status As Integer) As Byte()
        Dim ms As New MemoryStream()
        Dim first = True
        Do
            Dim h = ReadExact(8)
            If h Is Nothing Then Return Nothing
            If first Then type = h(0) : status = h(1) : first = False
            Dim len = (CInt(h(2)) << 8) Or h(3)
            Dim body = ReadExact(len - 8)
            If body Is Nothing Then Return Nothing
            ms.Write(body, 0, body.Length)
            If (h(1) And 1) = 1 Then Exit Do
        Loop
        Return ms.ToArray()
    End Function

    Private Sub SendPacketMessage(type As Byte, data As Byte())
        Const Size = 4096
        Dim pos = 0, id = 1
        Do
            Dim n = Math.Min(Size - 8, data.Length - pos)
            Dim last = pos + n >= data.Length
            Dim p(n + 7) As Byte
            p(0) = type : p(1) = CByte(If(last, 1, 0))
            p(2) = CByte((n + 8) >> 8) : p(3) = CByte((n + 8) And &HFF)
            p(6) = CByte(id And &HFF)
            Buffer.BlockCopy(data, pos, p, 8, n)
            _stream.Write(p, 0, p.Length)
            pos += n : id += 1
            If last Then Exit Do
        Loop
    End Sub

    Private Sub Send(w As TokenWriter)
        SendPacketMessage(4, w.ToArray())
    End Sub

    ' ---- pre-login and login ----

    Private Sub SendPreLogin()
        ' options: VERSION (6 bytes), ENCRYPTION (1: not supported), INSTOPT (1: 0), THREADID (4), MARS (1: off)
        Dim opts = {New Byte() {11, 0, 0, 0, 0, 0}, New Byte() {2}, New Byte() {0}, New Byte() {0, 0, 0, 0}, New Byte() {0}}
        Dim ms As New MemoryStream()
        Dim offset = opts.Length * 5 + 1
        For i = 0 To opts.Length - 1
            ms.WriteByte(CByte(i))
            ms.WriteByte(CByte(offset >> 8)) : ms.WriteByte(CByte(offset And &HFF))
            ms.WriteByte(0) : ms.WriteByte(CByte(opts(i).Length))
            offset += opts(i).Length
        Next
        ms.WriteByte(&HFF)
        For Each o In opts : ms.Write(o, 0, o.Length) : Next
        SendPacketMessage(4, ms.ToArray())
    End Sub

    Private Shared Function LoginString(p As Byte(), at As Integer) As String
        Dim off = BitConverter.ToUInt16(p, at), len = BitConverter.ToUInt16(p, at + 2)
        Return Encoding.Unicode.GetString(p, off, len * 2)
    End Function

    Private Function Login(p As Byte(), w As TokenWriter) As Boolean
        Dim db = LoginString(p, 68)
        If db = "" Then db = "master"
        _engine = New Engine(w)
        Dim err = _engine.UseDatabase(db)
        If err IsNot Nothing Then
            w.ErrorToken(4060, 11, "Cannot open database """ & db & """ requested by the login. The login failed.")
            w.Done(&HFD, 2, 0)
            Return False
        End If
        _loginDatabase = _engine.Database
        w.EnvChange(1, _engine.Database, "master")
        w.EnvChangeBytes(7, New Byte() {9, 4, &HD0, 0, &H34}, New Byte() {})
        w.EnvChange(4, "4096", "4096")
        ' LOGINACK: interface SQL, TDS 7.4, program name, version 11.0
        Dim name = "Microsoft SQL Server"
        w.B(&HAD) : w.U16(1 + 4 + 1 + name.Length * 2 + 4)
        w.B(1) : w.B(&H74) : w.B(0) : w.B(0) : w.B(4)
        w.BVarChar(name)
        w.B(11) : w.B(0) : w.B(0) : w.B(0)
        w.Done(&HFD, 0, 0)
        Return True
    End Function

    Private Sub ResetConnection(w As TokenWriter, rollback As Boolean)
        If rollback Then _engine.RollbackAll()
        _engine.ResetSession()
        If Not String.Equals(_engine.Database, _loginDatabase, StringComparison.OrdinalIgnoreCase) Then
            Dim old = _engine.Database
            _engine.UseDatabase(_loginDatabase)
            w.EnvChange(1, _engine.Database, old)
        End If
        w.EnvChangeBytes(18, New Byte() {}, New Byte() {})
    End Sub

    ' ---- requests ----

    Private Shared Function SkipAllHeaders(p As Byte()) As Integer
        If p.Length >= 4 Then
            Dim total = BitConverter.ToInt32(p, 0)
            If total >= 4 AndAlso total <= p.Length Then Return total
        End If
        Return 0
    End Function

    Private Sub Batch(p As Byte(), w As TokenWriter)
        Dim start = SkipAllHeaders(p)
        Dim sql = Encoding.Unicode.GetString(p, start, p.Length - start)
        _engine.ExecuteBatch(sql, New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase), False)
        w.Done(&HFD, If(_engine.HadError, 2, 0), 0)
    End Sub

    Private Sub Rpc(p As Byte(), w As TokenWriter)
        Dim r As New TdsReader(p, SkipAllHeaders(p))
        Dim nameLen = r.U16()
        Dim procName As String
        If nameLen = &HFFFF Then
            Dim id = r.U16()
            procName = If(id = 10, "sp_executesql", "#" & id)
        Else
            procName = r.Chars(nameLen)
        End If
        r.U16() ' option flags
        Dim pars As New List(Of RpcParam)
        While r.Pos < p.Length
            Dim b = p(r.Pos)
            If b = &H80 OrElse b = &HFF Then Exit While
            Dim prm As New RpcParam()
            prm.Name = r.Chars(r.B())
            prm.Status = r.B()
            prm.Type = r.TypeInfo()
            prm.Value = r.Value(prm.Type)
            pars.Add(prm)
        End While
        Dim outs As List(Of RpcParam) = pars.Where(Function(x) (x.Status And 1) = 1).ToList()
        Dim ret = _engine.ExecuteRpc(procName, pars)
        w.B(&H79) : w.I32(ret)
        Dim ordinal = 0
        For Each prm In pars
            If (prm.Status And 1) = 1 Then w.ReturnValue(ordinal, prm)
            ordinal += 1
        Next
        w.Done(&HFE, If(_engine.HadError, 2, 0), 0)
    End Sub

    Private Sub TransactionRequest(p As Byte(), w As TokenWriter)
        Dim r As New TdsReader(p, SkipAllHeaders(p))
        Dim kind = r.U16()
        Dim err As String = Nothing
        Select Case kind
            Case 5 ' begin
                err = BeginTx(w)
            Case 7, 8 ' commit, rollback
                Dim name = r.Chars(r.B())
                Dim flags = If(r.Pos < p.Length, r.B(), 0)
                If kind = 8 AndAlso name <> "" Then
                    err = _engine.Exec("ROLLBACK TO """ & name.Replace("""", "") & """")
                Else
                    err = _engine.Exec(If(kind = 7, "COMMIT", "ROLLBACK"))
                    w.EnvChangeBytes(If(kind = 7, 9, 10), New Byte() {}, BitConverter.GetBytes(_txId))
                    If err Is Nothing AndAlso (flags And 1) = 1 Then err = BeginTx(w)
                End If
            Case 9 ' save
                err = _engine.Exec("SAVEPOINT """ & r.Chars(r.B()).Replace("""", "") & """")
            Case Else
                err = "Transaction request " & kind & " is not supported."
        End Select
        If err IsNot Nothing Then w.ErrorToken(3902, 16, err)
        w.Done(&HFD, If(err Is Nothing, 0, 2), 0)
    End Sub

    Private Function BeginTx(w As TokenWriter) As String
        Dim err = _engine.Exec("BEGIN")
        If err Is Nothing Then
            _txId += 1
            w.EnvChangeBytes(8, BitConverter.GetBytes(_txId), New Byte() {})
        End If
        Return err
    End Function

End Class

' A parameter of an RPC request, and the type it was sent with.
Public Class RpcParam
    Public Name As String
    Public Status As Integer
    Public Type As TdsType
    Public Value As Object
End Class

' TYPE_INFO of a parameter or column.
Public Class TdsType
    Public Code As Integer
    Public Size As Integer
    Public Precision As Integer
    Public Scale As Integer
    Public Collation As Byte()
    Public ReadOnly Property IsPlp As Boolean
        Get
            Return Size = &HFFFF AndAlso (Code = &HE7 OrElse Code = &HA7 OrElse Code = &HA5 OrElse Code = &HEF OrElse Code = &HAF OrElse Code = &HAD)
        End Get
    End Property
End Class

' Reads values of a client message.
Public Class TdsReader
    Private ReadOnly _p As Byte()
    Public Pos As Integer
    Public Sub New(p As Byte(), pos As Integer)
        _p = p : Me.Pos = pos
    End Sub
    Public Function B() As Integer
        Pos += 1 : Return _p(Pos - 1)
    End Function
    Public Function U16() As Integer
        Pos += 2 : Return BitConverter.ToUInt16(_p, Pos - 2)
    End Function
    Public Function Bytes(n As Integer) As Byte()
        Dim r(n - 1) As Byte
        Buffer.BlockCopy(_p, Pos, r, 0, n)
        Pos += n
        Return r
    End Function
    Public Function Chars(n As Integer) As String
        Dim s = Encoding.Unicode.GetString(_p, Pos, n * 2)
        Pos += n * 2
        Return s
    End Function

    Public Function TypeInfo() As TdsType
        Dim t As New TdsType With {.Code = B()}
        Select Case t.Code
            Case &H30 : t.Size = 1
            Case &H32 : t.Size = 1
            Case &H34 : t.Size = 2
            Case &H38, &H3A, &H3B, &H7A : t.Size = 4
            Case &H3C, &H3D, &H3E, &H7F : t.Size = 8
            Case &H24, &H26, &H68, &H6D, &H6E, &H6F : t.Size = B()
            Case &H6A, &H6C : t.Size = B() : t.Precision = B() : t.Scale = B()
            Case &H28 : t.Size = 3
            Case &H29, &H2A, &H2B : t.Scale = B()
            Case &HA5, &HAD : t.Size = U16()
            Case &HA7, &HAF, &HE7, &HEF : t.Size = U16() : t.Collation = Bytes(5)
            Case &H22 : t.Size = BitConverter.ToInt32(Bytes(4), 0)
            Case &H23, &H63 : t.Size = BitConverter.ToInt32(Bytes(4), 0) : t.Collation = Bytes(5)
            Case Else : Throw New NotSupportedException("parameter type 0x" & Hex(t.Code))
        End Select
        Return t
    End Function

    Private Function PlpBytes() As Byte()
        Dim total = BitConverter.ToUInt64(_p, Pos) : Pos += 8
        If total = UInt64.MaxValue Then Return Nothing
        Dim ms As New MemoryStream()
        Do
            Dim n = BitConverter.ToInt32(_p, Pos) : Pos += 4
            If n = 0 Then Exit Do
            ms.Write(_p, Pos, n) : Pos += n
        Loop
        Return ms.ToArray()
    End Function

    Public Function Value(t As TdsType) As Object
        Dim raw As Byte()
        Select Case t.Code
            Case &H30, &H32, &H34, &H38, &H3A, &H3B, &H3C, &H3D, &H3E, &H7A, &H7F
                raw = Bytes(t.Size)
            Case &HA5, &HAD, &HA7, &HAF, &HE7, &HEF
                If t.IsPlp Then
                    raw = PlpBytes()
                Else
                    Dim n = U16()
                    raw = If(n = &HFFFF, Nothing, Bytes(n))
                End If
            Case &H22, &H23, &H63
                ' image, text, ntext (the client sends a statement longer than 4000 characters as ntext)
                Dim n = BitConverter.ToInt32(Bytes(4), 0)
                raw = If(n = -1, Nothing, Bytes(n))
            Case Else
                Dim n = B()
                raw = If(n = 0, Nothing, Bytes(n))
        End Select
        If raw Is Nothing Then Return DBNull.Value
        Select Case t.Code
            Case &H30, &H32, &H34, &H38, &H7F, &H26, &H68
                If t.Code = &H32 OrElse t.Code = &H68 Then Return raw(0) <> 0
                Select Case raw.Length
                    Case 1 : Return CInt(raw(0))
                    Case 2 : Return CInt(BitConverter.ToInt16(raw, 0))
                    Case 4 : Return BitConverter.ToInt32(raw, 0)
                    Case Else : Return BitConverter.ToInt64(raw, 0)
                End Select
            Case &H3B, &H3E, &H6D
                Return If(raw.Length = 4, CDbl(BitConverter.ToSingle(raw, 0)), BitConverter.ToDouble(raw, 0))
            Case &H3C, &H7A, &H6E
                If raw.Length = 4 Then Return BitConverter.ToInt32(raw, 0) / 10000D
                Return ((CLng(BitConverter.ToInt32(raw, 0)) << 32) Or BitConverter.ToUInt32(raw, 4)) / 10000D
            Case &H3A, &H3D, &H6F
                If raw.Length = 4 Then Return New DateTime(1900, 1, 1).AddDays(BitConverter.ToUInt16(raw, 0)).AddMinutes(BitConverter.ToUInt16(raw, 2))
                Return New DateTime(1900, 1, 1).AddDays(BitConverter.ToInt32(raw, 0)).AddMilliseconds(Math.Round(BitConverter.ToUInt32(raw, 4) / 0.3))
            Case &H6A, &H6C
                Dim mag As Decimal = 0
                For i = raw.Length - 1 To 1 Step -1 : mag = mag * 256D + raw(i) : Next
                mag = mag / CDec(Math.Pow(10, t.Scale))
                Return If(raw(0) = 1, mag, -mag)
            Case &H24 : Return New Guid(raw)
            Case &H28 : Return New DateTime(1, 1, 1).AddDays(raw(0) Or (CInt(raw(1)) << 8) Or (CInt(raw(2)) << 16))
            Case &H29, &H2A, &H2B
                Dim tlen = raw.Length - If(t.Code = &H29, 0, 3) - If(t.Code = &H2B, 2, 0)
                Dim units As Long = 0
                For i = tlen - 1 To 0 Step -1 : units = units * 256 + raw(i) : Next
                Dim ticks = units * CLng(Math.Pow(10, 7 - t.Scale))
                If t.Code = &H29 Then Return TimeSpan.FromTicks(ticks)
                Dim days = raw(tlen) Or (CInt(raw(tlen + 1)) << 8) Or (CInt(raw(tlen + 2)) << 16)
                Return New DateTime(1, 1, 1).AddDays(days).AddTicks(ticks)
            Case &HE7, &HEF, &H63 : Return Encoding.Unicode.GetString(raw)
            Case &HA7, &HAF, &H23 : Return Encoding.GetEncoding(28591).GetString(raw)
            Case Else : Return raw
        End Select
    End Function
End Class

' Builds the tokens of one server response ([MS-TDS] 2.2.7).
Public Class TokenWriter
    Private ReadOnly _ms As New MemoryStream()
    Private Shared ReadOnly DefaultCollation As Byte() = {9, 4, &HD0, 0, &H34}

    Public Function ToArray() As Byte()
        Return _ms.ToArray()
    End Function
    Public Sub B(v As Integer)
        _ms.WriteByte(CByte(v And &HFF))
    End Sub
    Public Sub Raw(b As Byte())
        _ms.Write(b, 0, b.Length)
    End Sub
    Public Sub U16(v As Integer)
        B(v) : B(v >> 8)
    End Sub
    Public Sub I32(v As Integer)
        Raw(BitConverter.GetBytes(v))
    End Sub
    Public Sub BVarChar(s As String)
        B(s.Length) : Raw(Encoding.Unicode.GetBytes(s))
    End Sub
    Public Sub UsVarChar(s As String)
        U16(s.Length) : Raw(Encoding.Unicode.GetBytes(s))
    End Sub

    Public Sub EnvChange(type As Integer, newValue As String, oldValue As String)
        B(&HE3) : U16(3 + 2 * (newValue.Length + oldValue.Length))
        B(type) : BVarChar(newValue) : BVarChar(oldValue)
    End Sub
    Public Sub EnvChangeBytes(type As Integer, newValue As Byte(), oldValue As Byte())
        B(&HE3) : U16(3 + newValue.Length + oldValue.Length)
        B(type) : B(newValue.Length) : Raw(newValue) : B(oldValue.Length) : Raw(oldValue)
    End Sub

    ' token: &HFD DONE, &HFE DONEPROC, &HFF DONEINPROC. status: 1 more, 2 error, &H10 count valid, &H20 attention.
    Public Sub Done(token As Integer, status As Integer, count As Long)
        B(token) : U16(status) : U16(0) : Raw(BitConverter.GetBytes(count))
    End Sub

    Public Sub ErrorToken(number As Integer, severity As Integer, message As String, Optional proc As String = "")
        If message.Length > 4000 Then message = message.Substring(0, 4000)
        Dim server = "127.0.0.1"
        B(&HAA) : U16(4 + 1 + 1 + 2 + 2 * message.Length + 1 + 2 * server.Length + 1 + 2 * proc.Length + 4)
        I32(number) : B(1) : B(severity) : UsVarChar(message) : BVarChar(server) : BVarChar(proc) : I32(1)
    End Sub

    Public Sub ReturnValue(ordinal As Integer, p As RpcParam)
        Dim t = Normalize(p.Type)
        B(&HAC) : U16(ordinal) : BVarChar(p.Name) : B(1) : I32(0) : U16(0)
        TypeInfo(t)
        Value(t, p.Value)
    End Sub

    ' The nullable wire form of a type sent by the client, used to send its value back.
    Private Shared Function Normalize(t As TdsType) As TdsType
        Select Case t.Code
            Case &H30, &H34, &H38, &H7F : Return New TdsType With {.Code = &H26, .Size = t.Size}
            Case &H32 : Return New TdsType With {.Code = &H68, .Size = 1}
            Case &H3B, &H3E : Return New TdsType With {.Code = &H6D, .Size = 8}
            Case &H3A, &H3D, &H28, &H2A, &H2B, &H29 : Return New TdsType With {.Code = &H6F, .Size = 8}
            Case &H3C, &H7A, &H6E : Return New TdsType With {.Code = &H6A, .Size = 17, .Precision = 19, .Scale = 4}
            Case &H6C : Return New TdsType With {.Code = &H6A, .Size = 17, .Precision = t.Precision, .Scale = t.Scale}
            Case &H6D : Return New TdsType With {.Code = &H6D, .Size = 8}
            Case &H6F : Return New TdsType With {.Code = &H6F, .Size = 8}
            Case &HAD : Return New TdsType With {.Code = &HA5, .Size = t.Size}
            Case &HAF : Return New TdsType With {.Code = &HA7, .Size = t.Size, .Collation = t.Collation}
            Case &HEF : Return New TdsType With {.Code = &HE7, .Size = t.Size, .Collation = t.Collation}
            Case Else : Return t
        End Select
    End Function

    Public Sub TypeInfo(t As TdsType)
        B(t.Code)
        Select Case t.Code
            Case &H6A, &H6C : B(17) : B(t.Precision) : B(t.Scale)
            Case &HA5, &HAD : U16(t.Size)
            Case &HA7, &HAF, &HE7, &HEF : U16(t.Size) : Raw(If(t.Collation, DefaultCollation))
            Case Else : B(t.Size)
        End Select
    End Sub

    Private Sub Plp(data As Byte())
        Raw(BitConverter.GetBytes(CLng(data.Length)))
        If data.Length > 0 Then I32(data.Length) : Raw(data)
        I32(0)
    End Sub

    Public Sub Value(t As TdsType, v As Object)
        If v Is Nothing OrElse TypeOf v Is DBNull Then
            Select Case t.Code
                Case &HA5, &HA7, &HE7
                    If t.IsPlp Then Raw(BitConverter.GetBytes(-1L)) Else U16(&HFFFF)
                Case Else : B(0)
            End Select
            Return
        End If
        Select Case t.Code
            Case &H26
                Dim l = Conv.ToLong(v)
                B(t.Size) : Raw(BitConverter.GetBytes(l).Take(t.Size).ToArray())
            Case &H68 : B(1) : B(If(Conv.ToBool(v), 1, 0))
            Case &H6D : B(8) : Raw(BitConverter.GetBytes(Conv.ToDouble(v)))
            Case &H6F
                Dim d = Conv.ToDate(v)
                Dim days = CInt((d.Date - New DateTime(1900, 1, 1)).TotalDays)
                Dim ticks = CLng(Math.Round(d.TimeOfDay.TotalMilliseconds * 0.3))
                If ticks >= 25920000 Then days += 1 : ticks = 0
                B(8) : I32(days) : Raw(BitConverter.GetBytes(CUInt(ticks)))
            Case &H6A
                Dim dv = Math.Round(Conv.ToDecimal(v), t.Scale)
                Dim scaled = Decimal.Truncate(dv * CDec(Math.Pow(10, t.Scale)))
                Dim bits = Decimal.GetBits(scaled)
                B(17) : B(If(scaled < 0, 0, 1)) : I32(bits(0)) : I32(bits(1)) : I32(bits(2)) : I32(0)
            Case &H24 : B(16) : Raw(Conv.ToGuid(v).ToByteArray())
            Case &HE7
                Dim data = Encoding.Unicode.GetBytes(Conv.ToStr(v))
                If t.IsPlp Then Plp(data) Else U16(data.Length) : Raw(data)
            Case &HA7
                Dim data = Encoding.GetEncoding(28591).GetBytes(Conv.ToStr(v))
                If t.IsPlp Then Plp(data) Else U16(data.Length) : Raw(data)
            Case &HA5
                Dim data = Conv.ToBytes(v)
                If t.IsPlp Then Plp(data) Else U16(data.Length) : Raw(data)
            Case Else
                Throw New NotSupportedException("value of type 0x" & Hex(t.Code))
        End Select
    End Sub

    Public Sub ColMetadata(names As List(Of String), types As List(Of TdsType), Optional flags As List(Of Integer) = Nothing)
        B(&H81) : U16(names.Count)
        For i = 0 To names.Count - 1
            I32(0) : U16(If(flags Is Nothing, &H9, flags(i)))
            TypeInfo(types(i))
            BVarChar(names(i))
        Next
    End Sub

    ' TABNAME and COLINFO (sent under SET NO_BROWSETABLE ON, for CommandBehavior.KeyInfo): each column's base
    ' table (1-based, 0 for none), status (4 expression, 8 key, &H20 other base name) and base column name.
    Public Sub BrowseInfo(tables As List(Of String), tableNums As List(Of Integer), status As List(Of Integer), baseNames As List(Of String))
        B(&HA4) : U16(tables.Sum(Function(t) 3 + 2 * t.Length))
        For Each t In tables : B(1) : UsVarChar(t) : Next
        Dim len = 0
        For i = 0 To status.Count - 1
            len += 3
            If (status(i) And &H20) <> 0 Then len += 1 + 2 * baseNames(i).Length
        Next
        B(&HA5) : U16(len)
        For i = 0 To status.Count - 1
            B(i + 1) : B(tableNums(i)) : B(status(i))
            If (status(i) And &H20) <> 0 Then BVarChar(baseNames(i))
        Next
    End Sub

    Public Sub Row(types As List(Of TdsType), values As Object())
        B(&HD1)
        For i = 0 To types.Count - 1 : Value(types(i), values(i)) : Next
    End Sub
End Class
