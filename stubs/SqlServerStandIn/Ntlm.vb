' Stand-in for SQL Server: the Integrated Security answer (NTLM challenge, in SPNEGO when the client
' wraps its token); not the real server and no Windows sign-in: the client's answer is not checked.
Imports System.IO
Imports System.Security.Cryptography
Imports System.Text

Friend Module Ntlm
    Private ReadOnly Signature As Byte() = Encoding.ASCII.GetBytes("NTLMSSP" & ChrW(0))
    ' OID 1.3.6.1.4.1.311.2.2.10 (NTLMSSP), DER encoded.
    Private ReadOnly NtlmOid As Byte() = {&H6, &HA, &H2B, &H6, &H1, &H4, &H1, &H82, &H37, &H2, &H2, &HA}

    ''' <summary>The SSPI token (0xED) to send back for the client's first token from LOGIN7.</summary>
    Public Function Answer(clientToken As Byte()) As Byte()
        Dim at As Integer = Find(clientToken, Signature)
        Dim clientFlags As UInteger = &H1UI
        If at >= 0 AndAlso at + 16 <= clientToken.Length Then clientFlags = BitConverter.ToUInt32(clientToken, at + 12)
        Dim message As Byte() = Challenge(clientFlags)
        If at = 0 Then Return message ' raw NTLM
        ' SPNEGO NegTokenResp: negState accept-incomplete, supportedMech NTLMSSP, responseToken challenge.
        Return Der(&HA1, Der(&H30, Join(Der(&HA0, New Byte() {&HA, 1, 1}), Der(&HA1, NtlmOid), Der(&HA2, Der(&H4, message)))))
    End Function

    ''' <summary>NTLM CHALLENGE_MESSAGE (MS-NLMP 2.2.1.2) with target info and a timestamp.</summary>
    Private Function Challenge(clientFlags As UInteger) As Byte()
        Dim host As String = Environment.MachineName
        Dim domain As Byte() = Encoding.Unicode.GetBytes("STANDIN")
        Dim info As New MemoryStream()
        AvPair(info, 2, domain)
        AvPair(info, 1, Encoding.Unicode.GetBytes(host.ToUpperInvariant()))
        AvPair(info, 4, Encoding.Unicode.GetBytes("standin.local"))
        AvPair(info, 3, Encoding.Unicode.GetBytes(host.ToLowerInvariant() & ".standin.local"))
        AvPair(info, 7, BitConverter.GetBytes(DateTime.UtcNow.ToFileTimeUtc()))
        AvPair(info, 0, New Byte() {})
        ' UNICODE, REQUEST_TARGET, NTLM, ALWAYS_SIGN, TARGET_TYPE_DOMAIN, TARGET_INFO, VERSION; the
        ' client's SIGN, SEAL, EXTENDED_SESSIONSECURITY, 128, KEY_EXCH, 56 are granted as asked.
        Const Granted As UInteger = &H1UI Or &H4UI Or &H200UI Or &H8000UI Or &H10000UI Or &H800000UI Or &H2000000UI
        Dim echoed As UInteger = clientFlags And (&H10UI Or &H20UI Or &H80000UI Or &H20000000UI Or &H40000000UI Or &H80000000UI)
        Dim nonce(7) As Byte
        Using rng As New RNGCryptoServiceProvider()
            rng.GetBytes(nonce)
        End Using
        Dim m As New MemoryStream()
        Tokens.Bytes(m, Signature)
        Tokens.Bytes(m, BitConverter.GetBytes(2))
        Tokens.U16(m, domain.Length) : Tokens.U16(m, domain.Length) : Tokens.Bytes(m, BitConverter.GetBytes(56))
        Tokens.Bytes(m, BitConverter.GetBytes(Granted Or echoed))
        Tokens.Bytes(m, nonce)
        Tokens.Bytes(m, New Byte(7) {})
        Tokens.U16(m, CInt(info.Length)) : Tokens.U16(m, CInt(info.Length)) : Tokens.Bytes(m, BitConverter.GetBytes(56 + domain.Length))
        Tokens.Bytes(m, New Byte() {10, 0, &H61, &H4A, 0, 0, 0, 15}) ' version 10.0.19041, NTLM revision 15
        Tokens.Bytes(m, domain)
        info.WriteTo(m)
        Return m.ToArray()
    End Function

    Private Sub AvPair(s As Stream, id As Integer, value As Byte())
        Tokens.U16(s, id)
        Tokens.U16(s, value.Length)
        Tokens.Bytes(s, value)
    End Sub

    Private Function Der(tag As Byte, content As Byte()) As Byte()
        Dim m As New MemoryStream()
        m.WriteByte(tag)
        If content.Length < 128 Then
            m.WriteByte(CByte(content.Length))
        ElseIf content.Length < 256 Then
            m.WriteByte(&H81) : m.WriteByte(CByte(content.Length))
        Else
            m.WriteByte(&H82) : m.WriteByte(CByte(content.Length >> 8)) : m.WriteByte(CByte(content.Length And &HFF))
        End If
        Tokens.Bytes(m, content)
        Return m.ToArray()
    End Function

    Private Function Join(ParamArray parts As Byte()()) As Byte()
        Dim m As New MemoryStream()
        For Each part As Byte() In parts
            Tokens.Bytes(m, part)
        Next
        Return m.ToArray()
    End Function

    Private Function Find(data As Byte(), pattern As Byte()) As Integer
        For i As Integer = 0 To data.Length - pattern.Length
            Dim j As Integer = 0
            While j < pattern.Length AndAlso data(i + j) = pattern(j)
                j += 1
            End While
            If j = pattern.Length Then Return i
        Next
        Return -1
    End Function
End Module
