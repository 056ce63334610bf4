' Stands in for Microsoft SQL Server: a TDS 7.4 listener on 127.0.0.1:1433 (plus the SQL Server
' Browser on UDP 1434) that hands the translated T-SQL on to a local PostgreSQL.
Namespace SqlServerStandIn

    Public Module Program
        Public PgBase As String = If(Environment.GetEnvironmentVariable("SQLSTUB_PG"), "Host=127.0.0.1;Port=5432;Username=mssql;Password=mssql")
        Public Port As Integer = CInt(If(Environment.GetEnvironmentVariable("SQLSTUB_PORT"), "1433"))

        Sub Main()
            Dim listeners As New List(Of TcpListener) From {New TcpListener(IPAddress.Loopback, Port)}
            If Socket.OSSupportsIPv6 Then listeners.Add(New TcpListener(IPAddress.IPv6Loopback, Port))
            For Each l In listeners
                Try
                    l.Start()
                    Dim t As New Thread(Sub() AcceptLoop(l)) With {.IsBackground = True} : t.Start()
                Catch ex As SocketException
                    If l.LocalEndpoint.AddressFamily = AddressFamily.InterNetwork Then Throw
                End Try
            Next
            Dim b As New Thread(AddressOf Browser) With {.IsBackground = True} : b.Start()
            Console.WriteLine("SQL Server stand-in listening on 127.0.0.1:" & Port)
            Thread.Sleep(Timeout.Infinite)
        End Sub

        Private Sub AcceptLoop(l As TcpListener)
            Do
                Dim c = l.AcceptTcpClient()
                Dim t As New Thread(Sub() Call New TdsSession(c).Run()) With {.IsBackground = True} : t.Start()
            Loop
        End Sub

        ' SQL Server Browser (SSRP): every instance name resolves to the TCP port.
        Private Sub Browser()
            Try
                Dim u As New UdpClient(New IPEndPoint(IPAddress.Loopback, 1434))
                Do
                    Dim from As New IPEndPoint(IPAddress.Any, 0)
                    Dim req = u.Receive(from)
                    ' Only requests 2 to 4 (broadcast, unicast and single-instance queries) are
                    ' answered, always with one instance and a fixed version. DAC requests get no
                    ' reply here, although the SQL Server Browser answers them.
                    If req.Length = 0 OrElse req(0) < 2 OrElse req(0) > 4 Then Continue Do
                    Dim inst = If(req(0) = 4, Encoding.ASCII.GetString(req, 1, req.Length - 1).TrimEnd(ControlChars.NullChar), "MSSQLSERVER")
                    Dim s = Encoding.ASCII.GetBytes($"ServerName;{Environment.MachineName};InstanceName;{inst.ToUpper()};IsClustered;No;Version;11.0.2100.60;tcp;{Port};;")
                    Dim resp = New Byte() {5, CByte(s.Length And 255), CByte(s.Length >> 8)}.Concat(s).ToArray()
                    u.Send(resp, resp.Length, from)
                Loop
            Catch ex As Exception
                Console.WriteLine("SQL Server Browser: " & ex.Message)
            End Try
        End Sub
    End Module

    ''' <summary>One client connection: TDS packets in, tokens out.</summary>
    Public Class TdsSession
        Private ReadOnly client As TcpClient
        Private ReadOnly ns As NetworkStream
        Private Const PacketSize As Integer = 4096
        Private eng As Engine

        Public Sub New(c As TcpClient)
            client = c : ns = c.GetStream()
        End Sub

        Public Sub Run()
            Try
                Do
                    Dim type As Byte
                    Dim msg = ReadMessage(type)
                    If msg Is Nothing Then Exit Do
                    Select Case type
                        Case &H12 : Send(4, PreLoginAnswer())
                        Case &H10 : If Not Login(msg) Then Exit Do
                        Case 1 : Send(4, eng.Batch(Encoding.Unicode.GetString(msg, HeadersLength(msg), msg.Length - HeadersLength(msg))))
                        Case 3 : Send(4, Rpc(msg))
                        Case &HE : Send(4, eng.TransactionRequest(BitConverter.ToUInt16(msg, HeadersLength(msg))))
                        ' An attention only gets a DONE with the attention bit. Each request has
                        ' already been answered in full before the next message is read, so
                        ' nothing is cancelled, unlike SQL Server, which stops the running batch.
                        Case 6 : Dim w As New Tokens : w.Done(&H20, 0, 0, &HFD) : Send(4, w.ToArray())
                    End Select
                Loop
            Catch ex As IOException
            Catch ex As Exception
                Console.WriteLine(ex.ToString())
            Finally
                If eng IsNot Nothing Then eng.Close()
                client.Close()
            End Try
        End Sub

        Private Function ReadExact(n As Integer) As Byte()
            Dim b(n - 1) As Byte, off = 0
            While off < n
                Dim r = ns.Read(b, off, n - off)
                If r <= 0 Then Return Nothing
                off += r
            End While
            Return b
        End Function

        Private Function ReadMessage(ByRef type As Byte) As Byte()
            Dim ms As New MemoryStream
            Do
                Dim h = ReadExact(8)
                If h Is Nothing Then Return Nothing
                type = h(0)
                Dim body = ReadExact(h(2) * 256 + h(3) - 8)
                If body Is Nothing Then Return Nothing
                ms.Write(body, 0, body.Length)
                If (h(1) And 1) = 1 Then Return ms.ToArray()
            Loop
        End Function

        Private Sub Send(type As Byte, data() As Byte)
            Dim off = 0, id = 1
            Do
                Dim n = Math.Min(PacketSize - 8, data.Length - off)
                Dim last = off + n >= data.Length
                Dim h() As Byte = {type, CByte(If(last, 1, 0)), CByte((n + 8) >> 8), CByte((n + 8) And 255), 0, 0, CByte(id And 255), 0}
                ns.Write(h, 0, 8) : ns.Write(data, off, n)
                off += n : id += 1
                If last Then Exit Do
            Loop
        End Sub

        Private Shared Function HeadersLength(msg() As Byte) As Integer
            Return If(msg.Length >= 4, BitConverter.ToInt32(msg, 0), 0)
        End Function

        ' PRELOGIN answer: version, encryption not supported, instance ok, thread id, no MARS.
        Private Shared Function PreLoginAnswer() As Byte()
            Dim opts = {({0, 6}), ({1, 1}), ({2, 1}), ({3, 4}), ({4, 1})}
            Dim data = New Byte() {11, 0, 8, &H34, 0, 0, 2, 0, 0, 0, 0, 0, 0}
            Dim ms As New MemoryStream, off = opts.Length * 5 + 1
            For Each o In opts
                ms.Write(New Byte() {CByte(o(0)), CByte(off >> 8), CByte(off And 255), 0, CByte(o(1))}, 0, 5)
                off += o(1)
            Next
            ms.WriteByte(&HFF) : ms.Write(data, 0, data.Length)
            Return ms.ToArray()
        End Function

        ''' <summary>
        ''' No user name or password is checked: any login whose database opens is accepted, and an
        ''' empty database name falls back to master. SQL Server authenticates the login first.
        ''' </summary>
        Private Function Login(m() As Byte) As Boolean
            Dim str = Function(o As Integer) Encoding.Unicode.GetString(m, BitConverter.ToUInt16(m, o), BitConverter.ToUInt16(m, o + 2) * 2)
            Dim db = str(68)
            If db = "" Then db = "master"
            Dim w As New Tokens
            Try
                eng = New Engine(db)
            Catch ex As Exception
                w.ErrorToken(4060, 11, $"Cannot open database ""{db}"" requested by the login. The login failed. ({ex.Message})")
                w.Done(2, 0, 0, &HFD)
                Send(4, w.ToArray())
                Return False
            End Try
            w.EnvChange(1, eng.DbName, "master")
            w.EnvChangeCollation()
            ' TDS 7.4 is acknowledged whatever version the client asked for; SQL Server answers
            ' with a version both sides support.
            w.LoginAck()
            ' The packet size stays 4096 whatever the login requested, and Send always splits at
            ' that size. SQL Server grants the size the client asks for, within its limits.
            w.EnvChange(4, PacketSize.ToString(), PacketSize.ToString())
            w.Done(0, 0, 0, &HFD)
            Send(4, w.ToArray())
            Return True
        End Function

        ' RPC: sp_executesql (the only procedure Mono's SqlClient sends for parameterised text).
        Private Function Rpc(m() As Byte) As Byte()
            Dim r As New TdsReader(m, HeadersLength(m))
            Dim nameLen = r.U16()
            Dim proc = If(nameLen = &HFFFF, "#" & r.U16(), r.Str(nameLen))
            r.U16()
            Dim pars As New List(Of KeyValuePair(Of String, Object)), outs As New Dictionary(Of String, Integer)(StringComparer.OrdinalIgnoreCase)
            While r.Pos < m.Length
                Dim name = r.Str(r.U8())
                If (r.U8() And 1) = 1 Then outs(name) = pars.Count ' output parameter (by reference): name -> ordinal
                pars.Add(New KeyValuePair(Of String, Object)(name, r.Value()))
            End While
            If proc <> "#10" AndAlso proc.ToLower() <> "sp_executesql" Then
                Dim w As New Tokens
                w.ErrorToken(2812, 16, $"Could not find stored procedure '{proc}'.") : w.Done(2, 0, 0, &HFE)
                Return w.ToArray()
            End If
            Dim values As New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase)
            For Each p In pars.Skip(2)
                ' Values of output parameters are left out of the batch, so an input value sent
                ' with an OUTPUT parameter is lost, whereas SQL Server passes it in.
                If Not outs.ContainsKey(p.Key) Then values(p.Key) = p.Value
            Next
            Return eng.Batch(CStr(pars(0).Value), values, outs)
        End Function
    End Class

    ''' <summary>Reads TDS values (RPC parameters).</summary>
    Public Class TdsReader
        Private ReadOnly b() As Byte
        Public Pos As Integer
        Public Sub New(data() As Byte, start As Integer)
            b = data : Pos = start
        End Sub
        Public Function U8() As Integer
            Pos += 1 : Return b(Pos - 1)
        End Function
        Public Function U16() As Integer
            Pos += 2 : Return BitConverter.ToUInt16(b, Pos - 2)
        End Function
        Public Function Bytes(n As Integer) As Byte()
            Dim r(n - 1) As Byte
            Array.Copy(b, Pos, r, 0, n) : Pos += n
            Return r
        End Function
        Public Function Str(chars As Integer) As String
            Pos += chars * 2 : Return Encoding.Unicode.GetString(b, Pos - chars * 2, chars * 2)
        End Function

        Private Function Plp() As Byte()
            Dim total = BitConverter.ToUInt64(b, Pos) : Pos += 8
            If total = UInt64.MaxValue Then Return Nothing
            Dim ms As New MemoryStream
            Do
                Dim n = BitConverter.ToInt32(b, Pos) : Pos += 4
                If n = 0 Then Return ms.ToArray()
                ms.Write(b, Pos, n) : Pos += n
            Loop
        End Function

        ''' <summary>TYPE_INFO followed by the value.</summary>
        Public Function Value() As Object
            Dim t = U8()
            Select Case t
                Case &H26, &H68, &H6D, &H6E, &H6F, &H24 ' INTN BITN FLTN MONEYN DATETIMN GUID
                    U8()
                    Dim n = U8()
                    If n = 0 Then Return DBNull.Value
                    Dim v = Bytes(n)
                    Select Case t
                        Case &H26 : Return If(n = 1, CLng(v(0)), If(n = 2, BitConverter.ToInt16(v, 0), If(n = 4, BitConverter.ToInt32(v, 0), BitConverter.ToInt64(v, 0))))
                        Case &H68 : Return v(0) <> 0
                        Case &H6D : Return If(n = 4, CDbl(BitConverter.ToSingle(v, 0)), BitConverter.ToDouble(v, 0))
                        Case &H6E : Return If(n = 4, BitConverter.ToInt32(v, 0), (CLng(BitConverter.ToInt32(v, 0)) << 32) Or BitConverter.ToUInt32(v, 4)) / 10000D
                        Case &H6F
                            If n = 4 Then Return New DateTime(1900, 1, 1).AddDays(BitConverter.ToUInt16(v, 0)).AddMinutes(BitConverter.ToUInt16(v, 2))
                            Return New DateTime(1900, 1, 1).AddDays(BitConverter.ToInt32(v, 0)).AddTicks(CLng(Math.Round(BitConverter.ToUInt32(v, 4) * 100000.0 / 3)))
                        Case Else : Return New Guid(v)
                    End Select
                Case &H6A, &H6C ' DECIMALN NUMERICN
                    U8() : U8()
                    Dim scale = U8(), n = U8()
                    If n = 0 Then Return DBNull.Value
                    Dim sign = U8(), v = Bytes(n - 1)
                    Dim d As Decimal = 0
                    For i = v.Length - 1 To 0 Step -1
                        d = d * 256 + v(i)
                    Next
                    d /= CDec(Math.Pow(10, scale))
                    Return If(sign = 1, d, -d)
                Case &H28 ' DATEN
                    Dim n = U8()
                    If n = 0 Then Return DBNull.Value
                    Pos += 3
                    Return DateTime.MinValue.AddDays(b(Pos - 3) Or (CInt(b(Pos - 2)) << 8) Or (CInt(b(Pos - 1)) << 16))
                Case &H29, &H2A, &H2B ' TIMEN DATETIME2N DATETIMEOFFSETN
                    Dim scale = U8(), n = U8()
                    If n = 0 Then Return DBNull.Value
                    Dim tl = If(scale <= 2, 3, If(scale <= 4, 4, 5))
                    Dim ticks As Long = 0
                    For i = tl - 1 To 0 Step -1
                        ticks = ticks * 256 + b(Pos + i)
                    Next
                    ticks *= CLng(Math.Pow(10, 7 - scale))
                    Pos += tl
                    If t = &H29 Then Return New TimeSpan(ticks)
                    Dim days = b(Pos) Or (CInt(b(Pos + 1)) << 8) Or (CInt(b(Pos + 2)) << 16)
                    Pos += 3 + If(t = &H2B, 2, 0)
                    Return DateTime.MinValue.AddDays(days).AddTicks(ticks)
                Case &HA5, &HA7, &HAD, &HAF, &HE7, &HEF ' var/char/binary with USHORT length
                    Dim max = U16()
                    If t = &HA7 OrElse t = &HAF OrElse t = &HE7 OrElse t = &HEF Then Bytes(5)
                    Dim v As Byte()
                    If max = &HFFFF Then
                        v = Plp()
                    Else
                        Dim n = U16()
                        v = If(n = &HFFFF, Nothing, Bytes(n))
                    End If
                    If v Is Nothing Then Return DBNull.Value
                    If t = &HE7 OrElse t = &HEF Then Return Encoding.Unicode.GetString(v)
                    If t = &HA7 OrElse t = &HAF Then Return Encoding.GetEncoding(1252).GetString(v)
                    Return v
                Case &H22, &H23, &H63 ' IMAGE TEXT NTEXT
                    Bytes(4)
                    If t <> &H22 Then Bytes(5)
                    Dim tp = U8()
                    If tp = 0 Then Return DBNull.Value
                    Bytes(tp + 8)
                    Dim v = Bytes(BitConverter.ToInt32(Bytes(4), 0))
                    Return If(t = &H22, CObj(v), If(t = &H63, Encoding.Unicode.GetString(v), Encoding.GetEncoding(1252).GetString(v)))
                Case &H30 : Return CLng(U8())
                Case &H32 : Return U8() <> 0
                Case &H34 : Return BitConverter.ToInt16(Bytes(2), 0)
                Case &H38 : Return BitConverter.ToInt32(Bytes(4), 0)
                Case &H7F : Return BitConverter.ToInt64(Bytes(8), 0)
                Case &H3E : Return BitConverter.ToDouble(Bytes(8), 0)
                Case &H1F : Return DBNull.Value
                ' Parameter types not read here, such as sql_variant, xml or UDT, throw, and Run
                ' then closes the connection; SQL Server accepts these parameter types.
                Case Else : Throw New NotSupportedException("TDS type 0x" & t.ToString("X2"))
            End Select
        End Function
    End Class

    ''' <summary>Writes the TDS tokens of an answer.</summary>
    Public Class Tokens
        Private ReadOnly ms As New MemoryStream
        Public ReadOnly W As New BinaryWriter(ms, Encoding.Unicode)
        Public Shared ReadOnly Collation As Byte() = {9, 4, &HD0, 0, &H34}

        Public Function ToArray() As Byte()
            W.Flush() : Return ms.ToArray()
        End Function
        Public Sub BStr(s As String)
            W.Write(CByte(s.Length)) : W.Write(Encoding.Unicode.GetBytes(s))
        End Sub
        Public Sub UsStr(s As String)
            W.Write(CUShort(s.Length)) : W.Write(Encoding.Unicode.GetBytes(s))
        End Sub

        ' A token with a USHORT length prefix, body written by the action.
        Private Sub Sized(token As Byte, body As Action(Of Tokens))
            Dim t As New Tokens
            body(t)
            Dim b = t.ToArray()
            W.Write(token) : W.Write(CUShort(b.Length)) : W.Write(b)
        End Sub

        Public Sub EnvChange(type As Byte, newValue As String, oldValue As String)
            Sized(&HE3, Sub(t)
                            t.W.Write(type) : t.BStr(newValue) : t.BStr(oldValue)
                        End Sub)
        End Sub
        Public Sub EnvChangeCollation()
            Sized(&HE3, Sub(t)
                            t.W.Write(CByte(7)) : t.W.Write(CByte(5)) : t.W.Write(Collation) : t.W.Write(CByte(0))
                        End Sub)
        End Sub
        Public Sub EnvChangeTransaction(type As Byte, id As Long)
            Sized(&HE3, Sub(t)
                            t.W.Write(type)
                            If type = 8 Then
                                t.W.Write(CByte(8)) : t.W.Write(id) : t.W.Write(CByte(0))
                            Else
                                t.W.Write(CByte(0)) : t.W.Write(CByte(8)) : t.W.Write(id)
                            End If
                        End Sub)
        End Sub
        Public Sub LoginAck()
            Sized(&HAD, Sub(t)
                            t.W.Write(CByte(1)) : t.W.Write(New Byte() {&H74, 0, 0, 4})
                            t.BStr("Microsoft SQL Server") : t.W.Write(New Byte() {11, 0, 8, &H34})
                        End Sub)
        End Sub
        Public Sub ErrorToken(number As Integer, severity As Byte, msg As String)
            Sized(&HAA, Sub(t)
                            t.W.Write(number) : t.W.Write(CByte(1)) : t.W.Write(severity)
                            t.UsStr(msg) : t.BStr("localhost") : t.BStr("") : t.W.Write(1)
                        End Sub)
        End Sub
        Public Sub Done(status As Integer, curCmd As Integer, count As Long, Optional token As Byte = &HFD)
            W.Write(token) : W.Write(CUShort(status)) : W.Write(CUShort(curCmd)) : W.Write(count)
        End Sub
        Public Sub ReturnStatus(v As Integer)
            W.Write(CByte(&H79)) : W.Write(v)
        End Sub
        ' RETURNVALUE of an output parameter up to its TYPE_INFO (status 1, user type 0, flags 0).
        Public Sub ReturnValue(ordinal As Integer, name As String)
            W.Write(CByte(&HAC)) : W.Write(CUShort(ordinal)) : BStr(name) : W.Write(CByte(1)) : W.Write(0) : W.Write(CUShort(0))
        End Sub
        Public Sub Plp(b() As Byte)
            If b Is Nothing Then W.Write(ULong.MaxValue) : Return
            W.Write(CULng(b.Length))
            If b.Length > 0 Then W.Write(b.Length) : W.Write(b)
            W.Write(0)
        End Sub
    End Class
End Namespace
