Imports System.IO
Imports System.Net.Sockets
Imports System.Security.Cryptography
Imports System.Text

''' <summary>
''' Runs a short SMTP session against Server and Port, logs in with one method and records what was
''' sent and received as readable text. An unexpected reply throws: IOException when the server
''' does not offer the method (502, 504), Exception with the reply otherwise.
''' </summary>
Public Class smtpTest
    Private _server As String
    Private _port As Integer
    Private _user As String
    Private _pass As String

    ''' <summary>
    ''' A new connection, stream and reader are made by each Connect. strAusgabe is the single
    ''' record shared by all tests on this instance, and Connect clears it. A StringBuilder returned
    ''' earlier is therefore overwritten by the next test.
    ''' </summary>
    Private Tcp As TcpClient
    Private nst As NetworkStream
    Private reader As StreamReader
    Private strAusgabe As New StringBuilder

    Public Property Server() As String
        Get
            Return _server
        End Get
        Set(ByVal value As String)
            _server = value
        End Set
    End Property
    Public Property Port() As Integer
        Get
            Return _port
        End Get
        Set(ByVal value As Integer)
            _port = value
        End Set
    End Property
    Public Property User() As String
        Get
            Return _user
        End Get
        Set(ByVal value As String)
            _user = value
        End Set
    End Property
    Public Property Pass() As String
        Get
            Return _pass
        End Get
        Set(ByVal value As String)
            _pass = value
        End Set
    End Property

    ''' <summary>Greeting and EHLO only.</summary>
    Public Function NoLoginTest() As StringBuilder
        Connect()
        Quit()
        Return strAusgabe
    End Function

    Public Function TestWithoutAuthentication() As StringBuilder
        Return NoLoginTest()
    End Function

    Public Function PlainLoginTest() As StringBuilder
        Connect()
        ' The initial response is NUL, user, NUL, password, sent as Base64 with an empty
        ' authorisation identity. The record shows only the masked text.
        Command("AUTH PLAIN " & Base64(Chr(0) & User & Chr(0) & Pass), "235", "AUTH PLAIN ********")
        Quit()
        Return strAusgabe
    End Function

    Public Function AuthLoginTest() As StringBuilder
        Connect()
        ' The server prompts with 334 for the user name and again for the password. Each answer is
        ' sent as Base64, and 235 means the login was accepted.
        Command("AUTH LOGIN", "334")
        Command(Base64(User), "334")
        Command(Base64(Pass), "235", "********")
        Quit()
        Return strAusgabe
    End Function

    ''' <summary>CRAM-MD5: the answer is the user and the hex HMAC-MD5 of the challenge keyed with the password.</summary>
    Public Function CramTest() As StringBuilder
        Connect()
        ' The reply has the form "334 <base64>". Substring(4) drops the code and the space before
        ' the challenge is decoded.
        Dim challenge As Byte() = Convert.FromBase64String(Command("AUTH CRAM-MD5", "334").Substring(4))
        Dim digest As Byte() = New HMACMD5(Encoding.UTF8.GetBytes(Pass)).ComputeHash(challenge)
        ' BitConverter.ToString gives "AB-CD-…"; removing the dashes and lowering the case gives
        ' "abcd…". No shown text is passed, so the record holds this line exactly as sent.
        Command(Base64(User & " " & BitConverter.ToString(digest).Replace("-", "").ToLower), "235")
        Quit()
        Return strAusgabe
    End Function

    ''' <summary>NTLM with an NTLMv2 response: negotiate, read the server's challenge, authenticate.</summary>
    Public Function NTLMTest() As StringBuilder
        Connect()
        ' The 16 zero bytes are the type-1 domain and workstation buffers, both empty.
        Dim negotiate As Byte() = NtlmMessage(1, New Byte(15) {})
        Dim challenge As Byte() = Convert.FromBase64String(Command("AUTH NTLM " & Convert.ToBase64String(negotiate), "334").Substring(4))
        Dim serverChallenge(7) As Byte
        ' In the challenge message, the 8-byte server challenge starts at offset 24. The
        ' target-info buffer's 16-bit length is at 40 and its 32-bit offset is at 44.
        Array.Copy(challenge, 24, serverChallenge, 0, 8)
        ' If the length is 0, the upper bound is -1, which gives an empty array.
        Dim targetInfo(BitConverter.ToUInt16(challenge, 40) - 1) As Byte
        Array.Copy(challenge, BitConverter.ToInt32(challenge, 44), targetInfo, 0, targetInfo.Length)

        ' The NT hash is MD4 of the password in UTF-16LE.
        Dim ntHash As Byte() = MD4(Encoding.Unicode.GetBytes(Pass))
        ' The NTLMv2 key is HMAC-MD5, keyed with the NT hash, over the upper-cased user name with
        ' no domain appended.
        Dim responseKey As Byte() = New HMACMD5(ntHash).ComputeHash(Encoding.Unicode.GetBytes(User.ToUpper))
        Dim clientChallenge(7) As Byte
        RandomNumberGenerator.Create().GetBytes(clientChallenge)
        ' The blob is laid out as follows: the version bytes 1 and 1, six reserved zero bytes, the
        ' 8-byte FILETIME timestamp, the 8-byte random client challenge, four zero bytes, the
        ' server's target info, and four closing zero bytes.
        Dim blob As New List(Of Byte)(New Byte() {1, 1, 0, 0, 0, 0, 0, 0})
        blob.AddRange(BitConverter.GetBytes(DateTime.UtcNow.ToFileTimeUtc))
        blob.AddRange(clientChallenge)
        blob.AddRange(New Byte(3) {})
        blob.AddRange(targetInfo)
        blob.AddRange(New Byte(3) {})
        ' The proof is HMAC-MD5 over the server challenge followed by the blob. The NT response is
        ' that 16-byte proof followed by the same blob.
        Dim proofInput As New List(Of Byte)(serverChallenge)
        proofInput.AddRange(blob)
        Dim ntResponse As New List(Of Byte)(New HMACMD5(responseKey).ComputeHash(proofInput.ToArray))
        ntResponse.AddRange(blob)

        ' Fields of the authenticate message: LM response, NT response, domain, user, workstation, session key.
        Dim fields As Byte()() = {New Byte() {}, ntResponse.ToArray, New Byte() {}, Encoding.Unicode.GetBytes(User), New Byte() {}, New Byte() {}}
        ' Each field gets an 8-byte descriptor: length and maximum length (both 16-bit), then a
        ' 32-bit offset. The offset 64 is the fixed header size (8 signature + 4 type + 48
        ' descriptors + 4 flags). If the NT response is N bytes, the empty LM field and the NT
        ' field both point to 64, and the user name points to 64+N. A field longer than 32767
        ' bytes makes CShort throw OverflowException.
        Dim header As New List(Of Byte)
        Dim payload As New List(Of Byte)
        For Each field As Byte() In fields
            header.AddRange(BitConverter.GetBytes(CShort(field.Length)))
            header.AddRange(BitConverter.GetBytes(CShort(field.Length)))
            header.AddRange(BitConverter.GetBytes(64 + payload.Count))
            payload.AddRange(field)
        Next
        header.AddRange(payload)
        Command(Convert.ToBase64String(NtlmMessage(3, header.ToArray)), "235")
        Quit()
        Return strAusgabe
    End Function

    ''' <summary>Signature, type and the body; the flags (Unicode, OEM, request target, NTLM,
    ''' always sign, extended session security) follow the body's first six fields in type 3,
    ''' the first two in type 1.</summary>
    Private Function NtlmMessage(ByVal type As Integer, ByVal body As Byte()) As Byte()
        ' The message starts with the 8-byte "NTLMSSP" signature plus NUL, followed by the type as
        ' a 4-byte little-endian integer.
        Dim message As New List(Of Byte)(Encoding.ASCII.GetBytes("NTLMSSP" & Chr(0)))
        message.AddRange(BitConverter.GetBytes(type))
        Dim flags As Byte() = BitConverter.GetBytes(&H88207)
        If type = 1 Then
            message.AddRange(flags)
            message.AddRange(body)
        Else
            ' In type 3, the flags go after the six 8-byte descriptors, at offset 60, which
            ' matches the 64-byte base used for the payload offsets. The body must be at least 48
            ' bytes long, or indexing fails.
            Dim fieldsEnd As Integer = 6 * 8
            For i As Integer = 0 To fieldsEnd - 1
                message.Add(body(i))
            Next
            message.AddRange(flags)
            For i As Integer = fieldsEnd To body.Length - 1
                message.Add(body(i))
            Next
        End If
        Return message.ToArray
    End Function

    ''' <summary>
    ''' The padding adds 0x80, then zero bytes until the length is 56 mod 64, then the 64-bit bit
    ''' length. A 10-byte input therefore becomes one 64-byte block: 10, plus 1, padded to 56, plus
    ''' 8.
    ''' </summary>
    Private Shared Function MD4(ByVal input As Byte()) As Byte()
        Dim data As New List(Of Byte)(input)
        data.Add(&H80)
        While data.Count Mod 64 <> 56
            data.Add(0)
        End While
        data.AddRange(BitConverter.GetBytes(CLng(input.Length) * 8))
        Dim bytes As Byte() = data.ToArray
        ' These are the MD4 initial state words, followed by the word order of rounds 2 and 3 and
        ' the left-rotation amounts for each round, indexed by step mod 4.
        Dim h As UInteger() = {&H67452301UI, &HEFCDAB89UI, &H98BADCFEUI, &H10325476UI}
        Dim order2 As Integer() = {0, 4, 8, 12, 1, 5, 9, 13, 2, 6, 10, 14, 3, 7, 11, 15}
        Dim order3 As Integer() = {0, 8, 4, 12, 2, 10, 6, 14, 1, 9, 5, 13, 3, 11, 7, 15}
        Dim shifts As Integer()() = {New Integer() {3, 7, 11, 19}, New Integer() {3, 5, 9, 13}, New Integer() {3, 9, 11, 15}}
        For block As Integer = 0 To bytes.Length - 1 Step 64
            Dim r As UInteger() = CType(h.Clone, UInteger())
            For i As Integer = 0 To 47
                ' The four registers swap roles from step to step instead of being moved. At step
                ' 0, a, b, c and d are r0, r1, r2 and r3. At step 1 they are r3, r0, r1 and r2.
                Dim b As UInteger = r((5 - i Mod 4) Mod 4), c As UInteger = r((6 - i Mod 4) Mod 4), d As UInteger = r((7 - i Mod 4) Mod 4)
                ' f is ULong so that adding a round constant cannot overflow UInteger. The sum
                ' below is masked back to 32 bits.
                Dim f As ULong, k As Integer
                Select Case i \ 16
                    Case 0
                        f = (b And c) Or ((Not b) And d)
                        k = i
                    Case 1
                        f = ((b And c) Or (b And d) Or (c And d)) + &H5A827999UL
                        k = order2(i Mod 16)
                    Case Else
                        f = (b Xor c Xor d) + &H6ED9EBA1UL
                        k = order3(i Mod 16)
                End Select
                Dim sum As UInteger = CUInt((r((4 - i Mod 4) Mod 4) + f + BitConverter.ToUInt32(bytes, block + k * 4)) And &HFFFFFFFFUL)
                Dim s As Integer = shifts(i \ 16)(i Mod 4)
                ' This rotates left by s. Since s is between 3 and 19, both shift counts stay
                ' within 1 to 31.
                r((4 - i Mod 4) Mod 4) = (sum << s) Or (sum >> (32 - s))
            Next
            For j As Integer = 0 To 3
                ' The block result is added to the running state modulo 2^32.
                h(j) = CUInt((CULng(h(j)) + r(j)) And &HFFFFFFFFUL)
            Next
        Next
        Dim result As New List(Of Byte)
        For Each word As UInteger In h
            result.AddRange(BitConverter.GetBytes(word))
        Next
        Return result.ToArray
    End Function

    Private Function Base64(ByVal text As String) As String
        Return Convert.ToBase64String(Encoding.UTF8.GetBytes(text))
    End Function

    ''' <summary>Connects, reads the greeting and says EHLO.</summary>
    Private Sub Connect()
        ' The record is emptied so that each test returns only its own session.
        strAusgabe.Remove(0, strAusgabe.Length)
        ' The TcpClient constructor connects right away. An unreachable host throws here, before
        ' any record is written.
        Tcp = New TcpClient(Server, Port)
        nst = Tcp.GetStream
        reader = New StreamReader(nst)
        strAusgabe.Append("Verbinde zu " & Server & ":" & Port & vbCrLf)
        ' Nothing means only the greeting is read; no line is sent.
        Command(Nothing, "220")
        Command("EHLO " & Net.Dns.GetHostName, "250")
    End Sub

    ''' <summary>
    ''' Sends a line (none for the greeting), reads the reply with all its continuation lines and
    ''' returns the last one. shown stands for the line in the record, so no password is written.
    ''' </summary>
    Private Function Command(ByVal line As String, ByVal expected As String, Optional ByVal shown As String = Nothing) As String
        ' The caller's line goes on the wire, while shown goes only into the record.
        If line IsNot Nothing Then
            If shown Is Nothing Then shown = line
            strAusgabe.Append(shown & vbCrLf)
            Dim daten As Byte() = Encoding.UTF8.GetBytes(line & vbCrLf)
            nst.Write(daten, 0, daten.Length)
        End If
        Dim reply As String
        ' A hyphen after the 3-digit code marks a continuation line. For "250-PIPELINING" followed
        ' by "250 AUTH LOGIN", both lines are recorded and "250 AUTH LOGIN" is returned. A reply
        ' of three characters or fewer ends the loop.
        Do
            reply = reader.ReadLine()
            ' ReadLine returns Nothing once the server has closed the stream.
            If reply Is Nothing Then
                Tcp.Close()
                Throw New Exception("Die Verbindung wurde vom Server getrennt.")
            End If
            strAusgabe.Append(reply & vbCrLf)
        Loop While reply.Length > 3 AndAlso reply(3) = "-"c
        ' The reply is compared only by prefix. The connection is closed before throwing, so no
        ' session is left open. A 502 or 504 reply raises IOException, which lets callers tell a
        ' method that is not offered apart from other refusals.
        If Not reply.StartsWith(expected) Then
            Tcp.Close()
            If reply.StartsWith("502") Or reply.StartsWith("504") Then
                Throw New IOException(reply)
            End If
            Throw New Exception(reply)
        End If
        Return reply
    End Function

    ''' <summary>Says QUIT. The server may already have ended the session after the login (for
    ''' example 421 when its own relay is unreachable); the login result stands either way.</summary>
    Private Sub Quit()
        ' Only an IOException from writing QUIT or reading its reply is ignored. The TcpClient is
        ' closed in every case that reaches the end.
        Try
            Dim daten As Byte() = Encoding.ASCII.GetBytes("QUIT" & vbCrLf)
            strAusgabe.Append("QUIT" & vbCrLf)
            nst.Write(daten, 0, daten.Length)
            strAusgabe.Append(reader.ReadLine() & vbCrLf)
        Catch ex As IOException
        End Try
        Tcp.Close()
    End Sub
End Class
