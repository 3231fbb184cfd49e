''' <summary>
''' Server side of LorlevoDaemonHelper's protocol on one accepted socket: version word,
''' challenge, 16-round key exchange, then the running byte cipher for requests and replies.
''' </summary>
Public Class DaemonConnection
    Const KEY_LENGTH As Integer = 16
    Const VERSION As UInt32 = &H1010101UI

    Private sock As Socket
    Private key(KEY_LENGTH - 1) As Byte
    Private key_seed As Byte = 81
    Private key_counter As Integer = 0
    Private prev_res As Byte = &H1E
    Private rng As RandomNumberGenerator = RandomNumberGenerator.Create()

    Public Sub New(ByVal s As Socket)
        sock = s
    End Sub

    Public Function Handshake() As Boolean
        Dim v, challenge, answer As UInt32

        ' The client sends its version word first (plain).
        If Not read_4(v) Then Return False
        If v <> VERSION Then Return False

        ' Challenge (plain): the client proves it knows test_client's formula.
        challenge = (Rand16() << 16) Or Rand16()
        If Not write_plain(New Byte() {(challenge >> 24) And &HFF, (challenge >> 16) And &HFF, (challenge >> 8) And &HFF, challenge And &HFF}) Then Return False
        If Not read_4(answer) Then Return False
        If answer <> ExpectedAnswer(challenge) Then Return False

        Return Diffie()
    End Function

    ''' <summary>The answer that the client's test_client computes for a challenge.</summary>
    Public Shared Function ExpectedAnswer(ByVal result As UInt32) As UInt32
        Dim final_result, second_result As UInt32

        final_result = result Xor &H580162F4UI
        final_result = ((final_result And &HFFFF0000UI) >> 16) * (final_result And &HFFFFUI)
        final_result = ((final_result And &HFFFF0000UI) >> 16) * (final_result And &HFFFFUI)

        second_result = result Xor &H8C19C899UI
        second_result = ((second_result And &HFFFF0000UI) >> 16) * (second_result And &HFFFFUI)
        second_result = ((second_result And &HFFFF0000UI) >> 16) * (second_result And &HFFFFUI)

        Return final_result Xor second_result
    End Function

    Private Function Diffie() As Boolean
        Dim a(KEY_LENGTH - 1), N(KEY_LENGTH - 1) As UInt32
        Dim g, S, pub As UInt32
        Dim buf(6 * KEY_LENGTH - 1) As Byte
        Dim answer() As Byte = Nothing

        For i As Integer = 0 To KEY_LENGTH - 1
            ' N a prime below 65536, g a base, a our secret; S = g^a mod N.
            N(i) = RandomPrime()
            g = 2 + (Rand16() Mod (N(i) - 3))
            a(i) = 2 + (Rand16() Mod (N(i) - 3))
            S = ExpMod(g, a(i), N(i))
            Put2(buf, 6 * i, g Xor &H9AE9UI)
            Put2(buf, 6 * i + 2, N(i) Xor &HBF4UI)
            Put2(buf, 6 * i + 4, S Xor &H943BUI)
        Next

        If Not write_plain(buf) Then Return False
        If Not read_n(answer, 2 * KEY_LENGTH) Then Return False

        ' The client's public key is g^bob mod N; the shared key byte is public^a mod N.
        For i As Integer = 0 To KEY_LENGTH - 1
            pub = ((CUInt(answer(2 * i)) << 8) Or answer(2 * i + 1)) Xor &H2398UI
            key(i) = ExpMod(pub, a(i), N(i)) And &HFFUI
        Next

        Return True
    End Function

    Private Sub Put2(ByVal buf() As Byte, ByVal pos As Integer, ByVal v As UInt32)
        buf(pos) = (v >> 8) And &HFF
        buf(pos + 1) = v And &HFF
    End Sub

    Private Function Rand16() As UInt32
        Dim b(1) As Byte
        rng.GetBytes(b)
        Return (CUInt(b(0)) << 8) Or b(1)
    End Function

    Private Function RandomPrime() As UInt32
        Dim p As UInt32

        Do
            p = Rand16() Or &H8001UI
        Loop Until IsPrime(p)

        Return p
    End Function

    Private Function IsPrime(ByVal p As UInt32) As Boolean
        Dim d As UInt32 = 3

        While d * d <= p
            If p Mod d = 0 Then Return False
            d += 2
        End While

        Return True
    End Function

    Private Function ExpMod(ByVal a As UInt64, ByVal b As UInt64, ByVal n As UInt64) As UInt32
        Dim res As UInt64 = 1

        a = a Mod n
        While b > 0
            If (b And 1) > 0 Then res = (res * a) Mod n
            b >>= 1
            a = (a * a) Mod n
        End While

        Return res
    End Function

    ' The client runs the same next_char both ways, so its prev_res is the cipher byte for what it
    ' sends and the plain byte for what it receives. Here: the cipher byte for what we receive and
    ' the plain byte for what we send.
    Private Function Decrypt(ByVal c As Byte) As Byte
        Dim p As Byte = c Xor key(key_counter) Xor key_seed Xor prev_res
        Advance(c)
        Return p
    End Function

    Private Function Encrypt(ByVal p As Byte) As Byte
        Dim c As Byte = p Xor key(key_counter) Xor key_seed Xor prev_res
        Advance(p)
        Return c
    End Function

    Private Sub Advance(ByVal prev As Byte)
        key_seed = (key_seed + 1) Mod 256
        key_counter = (key_counter + 1) Mod KEY_LENGTH
        prev_res = prev
    End Sub

    ''' <summary>Reads one request: op code, count, then length-prefixed ASCII strings.</summary>
    Public Function ReadRequest(ByRef op As Byte, ByRef args() As String) As Boolean
        Dim buf() As Byte = Nothing
        Dim count, len As Integer

        If Not read_dec(buf, 2) Then Return False
        op = buf(0)
        count = buf(1)
        ReDim args(count - 1)

        For i As Integer = 0 To count - 1
            If Not read_dec(buf, 2) Then Return False
            len = (CInt(buf(0)) << 8) Or buf(1)
            If Not read_dec(buf, len) Then Return False
            args(i) = Encoding.ASCII.GetString(buf)
        Next

        Return True
    End Function

    ''' <summary>Sends a reply: count byte then length-prefixed ASCII strings, all encrypted.</summary>
    Public Function WriteReply(ByVal strings() As String) As Boolean
        Dim plain As New List(Of Byte)
        Dim bytes() As Byte

        plain.Add(strings.Length)
        For Each s As String In strings
            bytes = Encoding.ASCII.GetBytes(s)
            plain.Add((bytes.Length >> 8) And &HFF)
            plain.Add(bytes.Length And &HFF)
            plain.AddRange(bytes)
        Next

        bytes = plain.ToArray()
        For i As Integer = 0 To bytes.Length - 1
            bytes(i) = Encrypt(bytes(i))
        Next

        Return write_plain(bytes)
    End Function

    Private Function read_dec(ByRef buf() As Byte, ByVal n As Integer) As Boolean
        If Not read_n(buf, n) Then Return False

        For i As Integer = 0 To n - 1
            buf(i) = Decrypt(buf(i))
        Next

        Return True
    End Function

    Private Function read_4(ByRef n As UInt32) As Boolean
        Dim buf() As Byte = Nothing

        If Not read_n(buf, 4) Then Return False
        n = (CUInt(buf(0)) << 24) Or (CUInt(buf(1)) << 16) Or (CUInt(buf(2)) << 8) Or buf(3)

        Return True
    End Function

    Private Function read_n(ByRef buf() As Byte, ByVal n As Integer) As Boolean
        Dim tmp, received As Integer

        ReDim buf(n - 1)
        Try
            While received < n
                tmp = sock.Receive(buf, received, n - received, SocketFlags.None)
                If tmp <= 0 Then Return False
                received += tmp
            End While
        Catch ex As SocketException
            Return False
        End Try

        Return True
    End Function

    Private Function write_plain(ByVal buf() As Byte) As Boolean
        Try
            Return sock.Send(buf, buf.Length, SocketFlags.None) = buf.Length
        Catch ex As SocketException
            Return False
        End Try
    End Function
End Class
