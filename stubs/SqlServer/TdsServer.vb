' Stand-in for Microsoft SQL Server: the TCP listener on 127.0.0.1 and one TDS connection per
' client, with pre-login (no encryption), login, MARS (SMP framing), SQL batches, RPC
' sp_executesql, transaction manager requests and attention.
Imports System.Net
Imports System.Net.Sockets

Public Class TdsServer
    Private ReadOnly port As Integer
    Private ReadOnly host As DatabaseHost
    Private ReadOnly user As String
    Private ReadOnly password As String

    Public Sub New(port As Integer, host As DatabaseHost, user As String, password As String)
        Me.port = port
        Me.host = host
        Me.user = user
        Me.password = password
    End Sub

    Public Sub Run()
        Dim listener As New TcpListener(IPAddress.Loopback, port)
        listener.Start()
        Console.WriteLine("SQL Server stand-in listening on 127.0.0.1:" & port)
        Dim spid = 50
        Do
            Dim client = listener.AcceptTcpClient()
            spid += 1
            Dim c As New TdsConnection(client, host, user, password, spid)
            Dim t As New Thread(AddressOf c.Run)
            t.IsBackground = True
            t.Start()
        Loop
    End Sub
End Class

''' <summary>One MARS session (SMP stream) of a connection; without MARS the connection has one.</summary>
Public Class Channel
    Public Id As Integer
    Public Smp As Boolean
    Public SendSeq As UInteger
    Public ReceivedSeq As UInteger
    Public PacketId As Byte = 1
    Public ReadOnly Pending As New MemoryStream()
    Public Message As New MemoryStream()
    Public MessageType As Byte
    Public MessageStatus As Byte
    Public InMessage As Boolean
End Class

Public Class TdsConnection
    Public Shared ReadOnly Trace As Boolean = Environment.GetEnvironmentVariable("SQLSTANDIN_TRACE") = "1"
    Private Const ServerName As String = "SMSTANDIN"
    Private ReadOnly client As TcpClient
    Private ReadOnly stream As NetworkStream
    Private ReadOnly host As DatabaseHost
    Private ReadOnly user As String
    Private ReadOnly password As String
    Private ReadOnly spid As Integer
    Private ReadOnly writeLock As New Object()
    Private mars As Boolean
    Private packetSize As Integer = 4096
    Private session As Session
    Private ReadOnly channels As New Dictionary(Of Integer, Channel)
    Private peeked As Integer = -1

    Public Sub New(client As TcpClient, host As DatabaseHost, user As String, password As String, spid As Integer)
        Me.client = client
        Me.stream = client.GetStream()
        Me.host = host
        Me.user = user
        Me.password = password
        Me.spid = spid
        client.NoDelay = True
    End Sub

    Public Sub Run()
        Try
            ' pre-login is always plain TDS
            Dim plain As New Channel()
            Dim first = ReadPlainMessage(plain)
            If first Is Nothing OrElse plain.MessageType <> &H12 Then Return
            Dim clientMars = ParsePreLoginMars(first)
            mars = clientMars
            SendMessage(plain, PreLoginResponse(clientMars))
            ' login (and without MARS everything) comes as plain TDS; with MARS the client then switches to SMP
            Do
                Dim b = ReadExact(1)
                If b Is Nothing Then Exit Do
                peeked = b(0)
                If b(0) = &H53 AndAlso mars AndAlso session IsNot Nothing Then
                    If Not ReadSmp() Then Exit Do
                Else
                    Dim msg = ReadPlainMessage(plain)
                    If msg Is Nothing Then Exit Do
                    If Not Handle(plain, plain.MessageType, plain.MessageStatus, msg) Then Exit Do
                End If
            Loop
        Catch ex As Exception When TypeOf ex Is IOException OrElse TypeOf ex Is SocketException OrElse TypeOf ex Is ObjectDisposedException
            If Trace Then Console.Error.WriteLine("connection " & spid & " closed: " & ex.Message)
        Catch ex As Exception
            Console.Error.WriteLine("connection " & spid & ": " & ex.ToString())
        Finally
            If session IsNot Nothing Then session.Close()
            Try
                client.Close()
            Catch
            End Try
        End Try
    End Sub

    Private Function ReadExact(n As Integer) As Byte()
        Dim buf(n - 1) As Byte
        Dim got = 0
        If peeked >= 0 AndAlso n > 0 Then
            buf(0) = CByte(peeked)
            peeked = -1
            got = 1
        End If
        While got < n
            Dim k = stream.Read(buf, got, n - got)
            If k <= 0 Then Return Nothing
            got += k
        End While
        Return buf
    End Function

    ''' <summary>Reads one whole TDS message (all packets up to EOM) without MARS framing.</summary>
    Private Function ReadPlainMessage(ch As Channel) As Byte()
        Dim msg As New MemoryStream()
        Dim firstPacket = True
        Do
            Dim header = ReadExact(8)
            If header Is Nothing Then Return Nothing
            Dim len = (CInt(header(2)) << 8) Or header(3)
            Dim body = ReadExact(len - 8)
            If body Is Nothing Then Return Nothing
            If firstPacket Then
                ch.MessageType = header(0)
                ch.MessageStatus = header(1)
                firstPacket = False
            End If
            msg.Write(body, 0, body.Length)
            If (header(1) And 1) <> 0 Then Return msg.ToArray()
        Loop
    End Function

    Private Function ReadSmp() As Boolean
        Do
            Dim h = ReadExact(16)
            If h Is Nothing Then Return False
            Dim flags = h(1)
            Dim sid = CInt(BitConverter.ToUInt16(h, 2))
            Dim length = CInt(BitConverter.ToUInt32(h, 4))
            Dim seq = BitConverter.ToUInt32(h, 8)
            Dim payload = If(length > 16, ReadExact(length - 16), Array.Empty(Of Byte)())
            If payload Is Nothing Then Return False
            Select Case flags
                Case &H1 ' SYN
                    channels(sid) = New Channel() With {.Id = sid, .Smp = True}
                Case &H4 ' FIN
                    channels.Remove(sid)
                Case &H2 ' ACK: the client's window is not needed, results are small enough to buffer
                Case &H8 ' DATA
                    Dim ch As Channel = Nothing
                    If Not channels.TryGetValue(sid, ch) Then
                        ch = New Channel() With {.Id = sid, .Smp = True}
                        channels(sid) = ch
                    End If
                    ch.ReceivedSeq = seq
                    SendSmp(ch, &H2, Nothing)
                    ch.Pending.Write(payload, 0, payload.Length)
                    Return DrainPackets(ch)
            End Select
            Return True
        Loop
    End Function

    ''' <summary>Takes whole TDS packets out of a MARS channel's bytes and handles complete messages.</summary>
    Private Function DrainPackets(ch As Channel) As Boolean
        Do
            Dim buf = ch.Pending.ToArray()
            If buf.Length < 8 Then Return True
            Dim len = (CInt(buf(2)) << 8) Or buf(3)
            If buf.Length < len Then Return True
            If Not ch.InMessage Then
                ch.MessageType = buf(0)
                ch.MessageStatus = buf(1)
                ch.Message = New MemoryStream()
                ch.InMessage = True
            End If
            ch.Message.Write(buf, 8, len - 8)
            ch.Pending.SetLength(0)
            ch.Pending.Write(buf, len, buf.Length - len)
            If (buf(1) And 1) <> 0 Then
                ch.InMessage = False
                If Not Handle(ch, ch.MessageType, ch.MessageStatus, ch.Message.ToArray()) Then Return False
            End If
        Loop
    End Function

    Private Sub SendSmp(ch As Channel, flags As Byte, data As Byte())
        Dim len = 16 + If(data Is Nothing, 0, data.Length)
        Dim h(15) As Byte
        h(0) = &H53
        h(1) = flags
        BitConverter.GetBytes(CUShort(ch.Id)).CopyTo(h, 2)
        BitConverter.GetBytes(CUInt(len)).CopyTo(h, 4)
        Dim seq = If(flags = &H8, ch.SendSeq + 1UI, ch.SendSeq)
        If flags = &H8 Then ch.SendSeq += 1UI
        BitConverter.GetBytes(seq).CopyTo(h, 8)
        BitConverter.GetBytes(ch.ReceivedSeq + 16UI).CopyTo(h, 12)
        SyncLock writeLock
            stream.Write(h, 0, 16)
            If data IsNot Nothing Then stream.Write(data, 0, data.Length)
        End SyncLock
    End Sub

    ''' <summary>Sends a response message (type 4) split into packets of the negotiated size.</summary>
    Private Sub SendMessage(ch As Channel, payload As Byte())
        Dim maxData = packetSize - 8
        Dim offset = 0
        Do
            Dim n = Math.Min(maxData, payload.Length - offset)
            Dim last = offset + n >= payload.Length
            Dim pkt(n + 7) As Byte
            pkt(0) = 4
            pkt(1) = CByte(If(last, 1, 0))
            pkt(2) = CByte((n + 8) >> 8)
            pkt(3) = CByte((n + 8) And &HFF)
            pkt(4) = CByte(spid >> 8)
            pkt(5) = CByte(spid And &HFF)
            pkt(6) = ch.PacketId
            ch.PacketId = CByte((ch.PacketId + 1) Mod 256)
            Array.Copy(payload, offset, pkt, 8, n)
            If ch.Smp Then
                SendSmp(ch, &H8, pkt)
            Else
                SyncLock writeLock
                    stream.Write(pkt, 0, pkt.Length)
                End SyncLock
            End If
            offset += n
            If last Then Exit Do
        Loop
    End Sub

    Private Shared Function ParsePreLoginMars(data As Byte()) As Boolean
        Dim i = 0
        While i < data.Length AndAlso data(i) <> &HFF
            Dim opt = data(i)
            Dim off = (CInt(data(i + 1)) << 8) Or data(i + 2)
            Dim len = (CInt(data(i + 3)) << 8) Or data(i + 4)
            If opt = 4 AndAlso len >= 1 Then Return data(off) <> 0
            i += 5
        End While
        Return False
    End Function

    Private Shared Function PreLoginResponse(clientMars As Boolean) As Byte()
        ' VERSION, ENCRYPTION (not supported), INSTOPT, MARS
        Dim options = {(0, New Byte() {15, 0, 16, 0, 0, 0}), (1, New Byte() {2}), (2, New Byte() {0}), (4, New Byte() {CByte(If(clientMars, 1, 0))})}
        Dim ms As New MemoryStream()
        Dim offset = options.Length * 5 + 1
        For Each o In options
            ms.WriteByte(CByte(o.Item1))
            ms.WriteByte(CByte(offset >> 8)) : ms.WriteByte(CByte(offset And &HFF))
            ms.WriteByte(CByte(o.Item2.Length >> 8)) : ms.WriteByte(CByte(o.Item2.Length And &HFF))
            offset += o.Item2.Length
        Next
        ms.WriteByte(&HFF)
        For Each o In options
            ms.Write(o.Item2, 0, o.Item2.Length)
        Next
        Return ms.ToArray()
    End Function

    ''' <summary>Handles one request message; False ends the connection.</summary>
    Private Function Handle(ch As Channel, type As Byte, status As Byte, data As Byte()) As Boolean
        If Trace Then Console.Error.WriteLine("spid " & spid & " channel " & ch.Id & " message " & type & " (" & data.Length & " bytes)")
        Dim w As New TokenWriter()
        If session Is Nothing Then
            If type <> &H10 Then Return False
            Return Login(ch, data)
        End If
        If (status And &H8) <> 0 OrElse (status And &H10) <> 0 Then
            session.Reset((status And &H8) <> 0)
            w.EnvChange(18, "", "")
        End If
        Select Case type
            Case &H1
                session.RunBatch(ReadBatchText(data), Nothing, w, False)
            Case &H3
                RunRpc(data, w)
            Case &HE
                RunTransactionRequest(data, w)
            Case &H6
                ' Every message of a connection, MARS channels included, is handled one after
                ' another on this connection's thread, so an attention only arrives after the
                ' previous request has finished and just gets the DONE acknowledgment, whereas SQL
                ' Server first cancels a request that is still running.
                w.Done(&HFD, TokenWriter.DoneAttn, 0, 0)
            Case Else
                ' Message types other than batch, RPC, transaction manager and attention, bulk
                ' load among them, get error 4002 in this stub, while SQL Server accepts bulk
                ' load.
                w.Error(New TsqlException(4002, 16, "The incoming tabular data stream (TDS) protocol stream is incorrect."), ServerName)
                w.Done(&HFD, TokenWriter.DoneError, 0, 0)
        End Select
        SendMessage(ch, w.ToArray())
        Return True
    End Function

    Private Function Login(ch As Channel, data As Byte()) As Boolean
        Dim w As New TokenWriter()
        Dim l = ReadLogin7(data)
        If l.PacketSize >= 512 AndAlso l.PacketSize <= 32767 Then packetSize = l.PacketSize
        If Not String.Equals(l.UserName, user, StringComparison.OrdinalIgnoreCase) OrElse l.Password <> password Then
            w.Error(New TsqlException(18456, 14, "Login failed for user '" & l.UserName & "'."), ServerName)
            w.Done(&HFD, TokenWriter.DoneError, 0, 0)
            SendMessage(ch, w.ToArray())
            Return False
        End If
        Dim dbName = If(String.IsNullOrEmpty(l.Database), "master", l.Database)
        Dim db As Database
        Try
            db = host.Open(dbName)
        Catch ex As TsqlException
            w.Error(ex, ServerName)
            w.Error(New TsqlException(18456, 14, "Login failed for user '" & l.UserName & "'."), ServerName)
            w.Done(&HFD, TokenWriter.DoneError, 0, 0)
            SendMessage(ch, w.ToArray())
            Return False
        End Try
        session = New Session(host, db, ServerName)
        w.EnvChange(1, dbName, "master")
        w.Info(5701, "Changed database context to '" & dbName & "'.", ServerName)
        w.EnvChangeBinary(7, TokenWriter.Collation, Nothing)
        w.EnvChange(2, "us_english", "")
        w.LoginAck(If(l.TdsVersion >= &H74000004UI OrElse l.TdsVersion < &H70000000UI, &H74000004UI, SwapVersion(l.TdsVersion)))
        w.EnvChange(4, packetSize.ToString(Inv), "4096")
        w.Done(&HFD, 0, 0, 0)
        SendMessage(ch, w.ToArray())
        Return True
    End Function

    ''' <summary>LOGIN7 carries the TDS version little-endian; LOGINACK sends it high byte first.</summary>
    Private Shared Function SwapVersion(v As UInteger) As UInteger
        Dim b = BitConverter.GetBytes(v)
        Array.Reverse(b)
        Return BitConverter.ToUInt32(b, 0)
    End Function

    Private Sub RunRpc(data As Byte(), w As TokenWriter)
        Dim req As RpcRequest
        Try
            req = ReadRpc(data)
        Catch ex As Exception
            Dim err = If(TryCast(ex, TsqlException), New TsqlException(8009, 16, "The incoming RPC request could not be read by the stand-in: " & ex.Message))
            w.Error(err, ServerName)
            w.Done(&HFE, TokenWriter.DoneError, 0, 0)
            Return
        End Try
        ' Only sp_executesql is run, matched by name or by procedure id 10, while SQL Server also
        ' runs other system procedures such as sp_prepare and sp_execute and any stored procedure
        ' by name.
        Dim isExecuteSql = req.ProcId = 10 OrElse String.Equals(req.ProcName, "sp_executesql", StringComparison.OrdinalIgnoreCase)
        If Not isExecuteSql Then
            w.Error(New TsqlException(2812, 16, "Could not find stored procedure '" & If(req.ProcName, "#" & req.ProcId) & "'."), ServerName)
            w.Done(&HFE, TokenWriter.DoneError, 0, 0)
            Return
        End If
        Dim sql = If(req.Params.Count > 0, TryCast(req.Params(0).Value, String), Nothing)
        Dim params As New List(Of RpcParam)
        ' The second parameter, the declaration string, is skipped, so values are not converted to
        ' or checked against declared types, which SQL Server does from that string.
        For i = 2 To req.Params.Count - 1
            params.Add(req.Params(i))
            If Trace Then Console.Error.WriteLine("  param " & req.Params(i).Name & " status " & req.Params(i).Status & " type " & req.Params(i).Type.ToString())
        Next
        session.RunBatch(If(sql, ""), params, w, True)
    End Sub

    Private Sub RunTransactionRequest(data As Byte(), w As TokenWriter)
        Dim r As New ByteReader(data)
        r.SkipAllHeaders()
        Dim kind = r.U16()
        Try
            Select Case kind
                Case 5 ' begin
                    ' The isolation level and transaction name that follow the request type are
                    ' not read, while SQL Server applies them to the new transaction.
                    Dim descriptor = session.BeginTransaction()
                    w.EnvChangeBinary(8, BitConverter.GetBytes(descriptor), Nothing)
                Case 7 ' commit
                    Dim descriptor = session.CommitTransaction()
                    w.EnvChangeBinary(9, Nothing, BitConverter.GetBytes(descriptor))
                Case 8 ' rollback
                    Dim descriptor = session.RollbackTransaction()
                    w.EnvChangeBinary(10, Nothing, BitConverter.GetBytes(descriptor))
                ' A save point request only gets a plain DONE and nothing is created, while SQL
                ' Server sets a savepoint the client can later roll back to.
                Case 9 ' save point: nested savepoints are not used by the program
                Case Else
                    ' Other requests, such as propagating or promoting a distributed transaction,
                    ' get error 8525 in this stub instead of being carried out as in SQL Server.
                    Throw New TsqlException(8525, 16, "Distributed transactions are not supported by the stand-in.")
            End Select
            w.Done(&HFD, 0, 0, 0)
        Catch ex As Exception
            Console.Error.WriteLine("transaction request: " & ex.Message)
            w.Error(If(TryCast(ex, TsqlException), New TsqlException(50000, 16, "Internal error of the SQL Server stand-in: " & ex.Message)), ServerName)
            w.Done(&HFD, TokenWriter.DoneError, 0, 0)
        End Try
    End Sub
End Class
