' Stand-in for SQL Server: one client connection speaking TDS 7.4 (MS-TDS) in clear; not the real server.
Imports System.IO
Imports System.Net.Sockets
Imports System.Text

''' <summary>
''' One client: PRELOGIN (no encryption offered), LOGIN7 (SQL login, or SSPI with an NTLM challenge that
''' is not checked), then SQL batches run by <see cref="SqliteBatch"/>. Packet header fields are
''' big-endian; token fields little-endian.
''' </summary>
Friend Class TdsSession
    Private Const ReplyType As Byte = 4
    Private ReadOnly _client As TcpClient
    Private _stream As NetworkStream
    Private _packetSize As Integer = 4096
    Private _packetId As Byte
    Private _database As String
    Private _batch As SqliteBatch
    Private _awaitingSspi As Boolean
    Private _pendingPacketSize As Integer = 4096

    Public Sub New(client As TcpClient)
        _client = client
    End Sub

    Public Sub Run()
        Try
            _stream = _client.GetStream()
            Do
                Dim type As Byte
                Dim message As Byte() = ReadMessage(type)
                If message Is Nothing Then Exit Do
                Select Case type
                    Case &H12 : Send(PreLoginReply())
                    Case &H10 : If Not TryLogin(message) Then Exit Do
                    Case &H11
                        If Not _awaitingSspi Then Exit Do
                        _awaitingSspi = False
                        If Not FinishLogin() Then Exit Do
                    Case &H1
                        If _batch Is Nothing Then Exit Do
                        Dim headers As Integer = If(message.Length >= 4, BitConverter.ToInt32(message, 0), 0)
                        If headers < 4 OrElse headers > message.Length Then headers = 0
                        Send(_batch.Run(Encoding.Unicode.GetString(message, headers, message.Length - headers)))
                    Case &H6 ' attention: the batch is already answered; confirm the cancel.
                        Dim ack As New MemoryStream()
                        Tokens.Done(ack, &H20, 0, 0)
                        Send(ack.ToArray())
                    Case Else
                        Dim unsupported As New MemoryStream()
                        ' Requests such as RPC (type 0x03) get only this error here, while SQL
                        ' Server runs them.
                        Tokens.ErrorToken(unsupported, 50000, 16, String.Format("TDS request type 0x{0:X2} is not supported by the SQL Server stand-in.", type))
                        Tokens.Done(unsupported, 2, 0, 0)
                        Send(unsupported.ToArray())
                End Select
            Loop
        Catch ex As IOException
            ' The client went away.
        Catch ex As SocketException
        Catch ex As Exception
            Console.Error.WriteLine("SqlServerStandIn: session ended: " & ex.ToString())
        Finally
            If _batch IsNot Nothing Then _batch.Dispose()
            _client.Close()
        End Try
    End Sub

    ''' <summary>Reads packets up to the one whose status has bit 0x01 (end of message).</summary>
    Private Function ReadMessage(ByRef type As Byte) As Byte()
        Dim message As New MemoryStream()
        Dim header(7) As Byte
        Do
            If Not ReadExactly(header, 8) Then Return Nothing
            type = header(0)
            Dim length As Integer = (CInt(header(2)) << 8) Or header(3)
            If length < 8 Then Throw New IOException("bad TDS packet length")
            Dim body(length - 9) As Byte
            If Not ReadExactly(body, length - 8) Then Return Nothing
            message.Write(body, 0, body.Length)
            If (header(1) And 1) <> 0 Then Return message.ToArray()
        Loop
    End Function

    Private Function ReadExactly(buffer As Byte(), count As Integer) As Boolean
        Dim got As Integer = 0
        While got < count
            Dim n As Integer = _stream.Read(buffer, got, count - got)
            If n <= 0 Then Return False
            got += n
        End While
        Return True
    End Function

    ''' <summary>Sends one reply message (type 0x04), cut into packets of the agreed size.</summary>
    Private Sub Send(payload As Byte())
        Dim room As Integer = _packetSize - 8
        Dim offset As Integer = 0
        Do
            Dim count As Integer = Math.Min(room, payload.Length - offset)
            Dim last As Boolean = offset + count >= payload.Length
            Dim packet(count + 7) As Byte
            packet(0) = ReplyType
            packet(1) = If(last, CByte(1), CByte(0))
            packet(2) = CByte((count + 8) >> 8)
            packet(3) = CByte((count + 8) And &HFF)
            _packetId = CByte((_packetId + 1) And &HFF)
            packet(6) = _packetId
            Array.Copy(payload, offset, packet, 8, count)
            _stream.Write(packet, 0, packet.Length)
            offset += count
            If last Then Exit Do
        Loop
    End Sub

    ''' <summary>PRELOGIN answer: VERSION 15.0.2000 and ENCRYPTION = 2 (not supported), so no TLS follows.</summary>
    Private Shared Function PreLoginReply() As Byte()
        ' Two options of 5 bytes each + terminator = 11 bytes; VERSION data at 11 (6 bytes), ENCRYPTION at 17.
        Return New Byte() {&H0, 0, 11, 0, 6,
                           &H1, 0, 17, 0, 1,
                           &HFF,
                           15, 0, &H7, &HD0, 0, 0,
                           2}
    End Function

    Private Shared Function U16(data As Byte(), at As Integer) As Integer
        Return data(at) Or (CInt(data(at + 1)) << 8)
    End Function

    ''' <summary>A LOGIN7 variable field: offset and length (in UTF-16 units) at the given place.</summary>
    Private Shared Function Field(login As Byte(), at As Integer) As String
        Return Encoding.Unicode.GetString(login, U16(login, at), U16(login, at + 2) * 2)
    End Function

    Private Function TryLogin(login As Byte()) As Boolean
        Dim requested As Integer = BitConverter.ToInt32(login, 8)
        _database = Field(login, 68)
        If _database = "" Then _database = "master"
        If requested >= 512 AndAlso requested <= 32767 Then _pendingPacketSize = requested
        If (login(25) And &H80) <> 0 Then ' fIntSecurity: SSPI token in LOGIN7
            Dim sspiLength As Integer = U16(login, 80)
            If sspiLength = &HFFFF Then sspiLength = BitConverter.ToInt32(login, 90)
            Dim token(sspiLength - 1) As Byte
            Array.Copy(login, U16(login, 78), token, 0, sspiLength)
            Dim reply As New MemoryStream()
            Dim challenge As Byte() = Ntlm.Answer(token)
            reply.WriteByte(&HED)
            Tokens.U16(reply, challenge.Length)
            reply.Write(challenge, 0, challenge.Length)
            Send(reply.ToArray())
            _awaitingSspi = True
            Return True
        End If

        Dim user As String = Field(login, 40)
        Dim secret(U16(login, 46) * 2 - 1) As Byte
        Array.Copy(login, U16(login, 44), secret, 0, secret.Length)
        For i As Integer = 0 To secret.Length - 1
            Dim b As Integer = secret(i) Xor &HA5
            secret(i) = CByte(((b And &HF) << 4) Or (b >> 4))
        Next
        Dim password As String = Encoding.Unicode.GetString(secret)
        ' With LoginUser Nothing, every SQL login passes with any name and password, unlike SQL
        ' Server, which checks each login.
        If LoginUser IsNot Nothing AndAlso
           (Not String.Equals(user, LoginUser, StringComparison.OrdinalIgnoreCase) OrElse password <> LoginPassword) Then
            Dim refused As New MemoryStream()
            Tokens.ErrorToken(refused, 18456, 14, String.Format("Login failed for user '{0}'.", user))
            Tokens.Done(refused, 2, 0, 0)
            Send(refused.ToArray())
            Return False
        End If
        Return FinishLogin()
    End Function

    ''' <summary>Opens the database file; LOGINACK + ENVCHANGEs + DONE, or error 4060.</summary>
    Private Function FinishLogin() As Boolean
        Dim reply As New MemoryStream()
        _batch = SqliteBatch.Open(DataDir, _database)
        If _batch Is Nothing Then
            Tokens.ErrorToken(reply, 4060, 11, String.Format("Cannot open database ""{0}"" requested by the login. The login failed.", _database))
            Tokens.Done(reply, 2, 0, 0)
            Send(reply.ToArray())
            Return False
        End If
        Tokens.EnvChange(reply, 1, _database, "master")
        ' The LOGINACK always names TDS 7.4 and server version 15.0.2000, whatever version the
        ' client sent, while SQL Server answers with the TDS version it agrees on.
        Dim ack As New MemoryStream()
        ack.WriteByte(1) ' interface: T-SQL
        ack.Write(New Byte() {&H74, 0, 0, 4}, 0, 4) ' TDS 7.4
        Tokens.BVarchar(ack, "Microsoft SQL Server")
        ack.Write(New Byte() {15, 0, &H7, &HD0}, 0, 4)
        Tokens.WithLength(reply, &HAD, ack)
        Tokens.EnvChange(reply, 4, _pendingPacketSize.ToString(), "4096")
        Tokens.Done(reply, 0, 0, 0)
        Send(reply.ToArray())
        _packetSize = _pendingPacketSize
        Return True
    End Function
End Class

''' <summary>Little-endian token writers.</summary>
Friend Module Tokens
    Public Sub U16(s As Stream, v As Integer)
        s.WriteByte(CByte(v And &HFF))
        s.WriteByte(CByte((v >> 8) And &HFF))
    End Sub

    Public Sub Bytes(s As Stream, b As Byte())
        s.Write(b, 0, b.Length)
    End Sub

    Public Sub BVarchar(s As Stream, text As String)
        s.WriteByte(CByte(text.Length))
        Bytes(s, Encoding.Unicode.GetBytes(text))
    End Sub

    Public Sub UsVarchar(s As Stream, text As String)
        U16(s, text.Length)
        Bytes(s, Encoding.Unicode.GetBytes(text))
    End Sub

    ''' <summary>Token type, USHORT length, body.</summary>
    Public Sub WithLength(s As Stream, tokenType As Byte, body As MemoryStream)
        s.WriteByte(tokenType)
        U16(s, CInt(body.Length))
        body.WriteTo(s)
    End Sub

    ''' <summary>DONE: status (0x01 more, 0x02 error, 0x10 count valid, 0x20 attention), command, row count.</summary>
    Public Sub Done(s As Stream, status As Integer, command As Integer, rows As Long)
        s.WriteByte(&HFD)
        U16(s, status)
        U16(s, command)
        Bytes(s, BitConverter.GetBytes(rows))
    End Sub

    Public Sub ErrorToken(s As Stream, number As Integer, severity As Byte, message As String)
        Dim body As New MemoryStream()
        Bytes(body, BitConverter.GetBytes(number))
        body.WriteByte(1) ' state
        body.WriteByte(severity)
        UsVarchar(body, If(message.Length > 4000, message.Substring(0, 4000), message))
        BVarchar(body, "SqlServerStandIn")
        BVarchar(body, "")
        Bytes(body, BitConverter.GetBytes(1)) ' line number
        WithLength(s, &HAA, body)
    End Sub

    Public Sub EnvChange(s As Stream, kind As Byte, newValue As String, oldValue As String)
        Dim body As New MemoryStream()
        body.WriteByte(kind)
        BVarchar(body, newValue)
        BVarchar(body, oldValue)
        WithLength(s, &HE3, body)
    End Sub
End Module
