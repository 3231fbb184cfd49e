Imports System.IO
Imports System.Text
Imports System.Net
Imports System.Net.Sockets
Imports System.Convert
Imports System.Security.Cryptography
Imports Microsoft.VisualBasic


Public Class LorlevoDaemonHelper
#Region "DECL_CONST"
    ''' <summary>
    ''' Client private key size
    ''' </summary>
    ''' <remarks>Client private key size</remarks>
    Const KEY_LENGTH As Integer = 16

    Private LorlevoStrings As New System.Resources.ResourceManager("Lorlevo.GlobalStrings", GetType(Main).Assembly)
    Private HOST As String = LorlevoStrings.GetString("SRVDrkDaemonIP")
    Private PORT As Integer = LorlevoStrings.GetString("SRVDrkDaemonPort")

    ''' <summary>
    ''' Client version
    ''' </summary>
    ''' <remarks>Client version</remarks>
    Private Const VERSION As UInt32 = &H1010101UI

    ''' <summary>
    ''' Authentification user
    ''' </summary>
    ''' <remarks>Authentifie un utilisateur</remarks>
    Public Const CODE_AUTHENTIFICATION As Byte = &H30

    ''' <summary>
    ''' Authentification admin
    ''' </summary>
    ''' <remarks>Authentifie un administrateur</remarks>
    Public Const CODE_AUTHENTIFICATION_ADMIN As Byte = &H31

    ''' <summary>
    ''' Ajouter un utilisateur dans la base
    ''' </summary>
    ''' <remarks>Ajoute un utilisateur dans la base</remarks>
    Public Const CODE_AJOUTER_USER As Byte = &H32
#End Region

#Region "DECL_VAR"
    ''' <summary>
    ''' Cle privée du client
    ''' </summary>
    ''' <remarks>Cle privée du client</remarks>
    Private key() As Byte

    ''' <summary>
    ''' Graine de la cle du client
    ''' </summary>
    ''' <remarks>Graine de la cle du client</remarks>
    Private key_seed As Byte

    ''' <summary>
    ''' Compteur de cle du client
    ''' </summary>
    ''' <remarks>Compteur de cle du client</remarks>
    Private key_counter As Integer

    ''' <summary>
    ''' Résultat précédent pour la cryptographie
    ''' </summary>
    ''' <remarks>Résultat précédent pour la cryptographie</remarks>
    Private prev_res As Byte
#End Region

#Region "DECL_VAR_TRAD"
    ''' <summary>
    ''' Etat de la connexion
    ''' </summary>
    ''' <remarks>Etat de la connexion</remarks>
    Private connecte As Boolean

    ''' <summary>
    ''' Socket TCP
    ''' </summary>
    ''' <remarks>Socket TCP</remarks>
    Private sock As Socket
#End Region

    Public Sub New()
        ReDim key(KEY_LENGTH - 1)

        connecte = False
    End Sub

    Public Function connexion() As Boolean
        If (connecte) Then Return True

        key_seed = 81
        key_counter = 0
        prev_res = &H1E

        Try

            sock = New Socket(AddressFamily.InterNetwork, _
                                  SocketType.Stream, _
                                  ProtocolType.Tcp)

            sock.Connect(New IPEndPoint(Dns.GetHostAddresses(HOST)(0), PORT))

            If (Not (send_version())) Then Return False

            If (Not (test_client())) Then Return False

            If (Not (diffie())) Then Return False

            connecte = True

            Return True
        Catch ex As SocketException

        End Try

        Return False
    End Function

    Public Sub deconnexion()
        connecte = False

        sock.Close()

        For i As Integer = 0 To KEY_LENGTH - 1
            key(i) = 0
        Next
    End Sub

    Private Function send_version() As Boolean
        If (Not (write_4(VERSION, False))) Then Return False

        Return True
    End Function

    Private Function test_client() As Boolean
        Dim result, final_result, second_result As UInt32

        If (Not (read_4(result, False))) Then Return False

        '' multiplication melangant des xor
        final_result = result Xor &H580162F4UI
        final_result = ((final_result And &HFFFF0000UI) >> 16) * (final_result And &HFFFFUI)
        final_result = ((final_result And &HFFFF0000UI) >> 16) * (final_result And &HFFFFUI)

        second_result = result Xor &H8C19C899UI
        second_result = ((second_result And &HFFFF0000UI) >> 16) * (second_result And &HFFFFUI)
        second_result = ((second_result And &HFFFF0000UI) >> 16) * (second_result And &HFFFFUI)

        '' validité du serveur
        result = final_result Xor second_result

        If (Not (write_4(result, False))) Then Return False

        '' serveur authentifie
        Return True
    End Function

    Private Function my_rand() As UInt32
        Dim result As UInt32
        Dim bytes(1) As Byte

        Using rng As RandomNumberGenerator = RandomNumberGenerator.Create()
            Do
                '' generatrice aleatoire cryptographique
                rng.GetBytes(bytes)
                result = (CUInt(bytes(0)) << 8) Or bytes(1)
            Loop While ((result And &HFF00) = 0)
        End Using

        Return result
    End Function

    Private Function diffie() As Boolean
        Dim bob(KEY_LENGTH - 1) As UInt16
        Dim g(KEY_LENGTH - 1), N(KEY_LENGTH - 1), S(KEY_LENGTH - 1) As UInt16
        Dim public_key(KEY_LENGTH - 1) As UInt16
        Dim buf(31) As Byte
        Dim i As Integer

        For i = 0 To KEY_LENGTH - 1
            '' on tire des clés privées et on recoit les clés publiques
            bob(i) = my_rand()

            If (Not (read_2(g(i), False) And _
                read_2(N(i), False) And _
                read_2(S(i), False))) Then Return False

            '' obfuscation mathematique
            g(i) = g(i) Xor &H9AE9US
            N(i) = N(i) Xor &HBF4US
            S(i) = S(i) Xor &H943BUS

            public_key(i) = exptmod(g(i), bob(i), N(i))

            buf(2 * i) = ((public_key(i) Xor &H2398US) And &HFF00US) >> 8
            buf(2 * i + 1) = (public_key(i) Xor &H2398US) And &HFFUS

            key(i) = exptmod(S(i), bob(i), N(i)) And &HFFUS
            '' on pourrait eviter cette variable
            '' en recopie S direct dans key
        Next

        If (Not (write(buf, False))) Then Return False

        Return True
    End Function

    Private Function exptmod(ByVal a As UInt32, ByVal b As UInt32, ByVal n As UInt32) As UInt32
        Dim res As UInt32

        res = 1

        While (b > 0)
            If ((b And 1) > 0) Then
                res = (res * a) Mod n
            End If

            b >>= 1
            a = (a * a) Mod n
        End While

        Return res
    End Function

    Private Function next_char(ByVal c As Byte)
        Dim res As Byte

        res = (((c Xor key(key_counter)) Xor key_seed) Xor prev_res)
        key_seed = (key_seed + 1) Mod 256
        key_counter = (key_counter + 1) Mod KEY_LENGTH
        prev_res = res

        Return res
    End Function

    Private Function chiffrer(ByVal buf() As Byte) As Byte()
        Dim result(buf.Length - 1) As Byte

        For i As Integer = 0 To buf.Length - 1
            result(i) = next_char(buf(i))
        Next

        Return result
    End Function

    Private Function dechiffrer(ByVal bytes() As Byte) As Byte()
        Return chiffrer(bytes)
    End Function

    ''' <summary>
    ''' Lecture de n bytes nécessaires sur la socket
    ''' </summary>
    ''' <param name="buf">Buffer a remplir</param>
    ''' <param name="n">Nb bytes a lire</param>
    ''' <param name="decrypt">Déchiffrement ?</param>
    ''' <returns>Resultat de l'appel</returns>
    ''' <remarks>S'assure que tous les bytes demandés sont disponibles (mode bloquant)</remarks>
    Private Function read_n(ByRef buf() As Byte, ByVal n As Integer, ByVal decrypt As Boolean) As Boolean
        Dim tmp, received As Integer

        received = 0

        ReDim buf(n - 1)

        Try
            While (Not (received = n))
                tmp = sock.Receive(buf, received, n - received, SocketFlags.None)

                If (tmp <= 0) Then Return False

                received += tmp
            End While
        Catch ex As SocketException
            Return False
        End Try

        If (decrypt) Then
            buf = dechiffrer(buf)
        End If

        Return True
    End Function

    ''' <summary>
    ''' Lecture d'un byte non signe
    ''' </summary>
    ''' <param name="n">Nb non signe a lire</param>
    ''' <param name="decrypt">Déchiffrement ?</param>
    ''' <returns>Resultat de l'appel</returns>
    ''' <remarks>Lit un byte sur la socket (mode bloquant)</remarks>
    Private Function read_1(ByRef n As Byte, ByVal decrypt As Boolean) As Boolean
        Dim buf(0) As Byte

        If (Not (read_n(buf, 1, decrypt))) Then Return False

        n = buf(0)

        Return True
    End Function

    ''' <summary>
    ''' Lecture d'un short non signe
    ''' </summary>
    ''' <param name="n">Nb non signe a lire</param>
    ''' <param name="decrypt">Déchiffrement ?</param>
    ''' <returns>Resultat de l'appel</returns>
    ''' <remarks>Lit un short (2 bytes) sur la socket (mode bloquant)</remarks>
    Private Function read_2(ByRef n As UInt16, ByVal decrypt As Boolean) As Boolean
        Dim buf(1) As Byte

        If (Not (read_n(buf, 2, decrypt))) Then Return False

        n = buf(0)
        n = (n << 8) + buf(1)

        Return True
    End Function

    ''' <summary>
    ''' Lecture d'un int non signe
    ''' </summary>
    ''' <param name="n">Nb non signe a lire</param>
    ''' <param name="decrypt">Déchiffrement ?</param>
    ''' <returns>Resultat de l'appel</returns>
    ''' <remarks>Lit un int (4 bytes) sur la socket (mode bloquant)</remarks>
    Private Function read_4(ByRef n As UInt32, ByVal decrypt As Boolean) As Boolean
        Dim buf(3) As Byte

        If (Not (read_n(buf, 4, decrypt))) Then Return False

        n = buf(0)
        n = (n << 8) + buf(1)
        n = (n << 8) + buf(2)
        n = (n << 8) + buf(3)

        Return True
    End Function

    Private Function read_str(ByRef str As String) As Boolean
        Dim buf(-1) As Byte
        Dim len As Integer

        If (Not (read_2(len, True))) Then Return False '' utiliser UInt16(string.length) serait plus elegant

        If (Not (read_n(buf, len, True))) Then Return False

        str = Encoding.ASCII.GetString(buf)

        Return True
    End Function

    Private Function lire_reponse(ByRef args() As String) As Boolean
        Dim nb_params As Byte
        Dim i As Integer

        If (Not (read_1(nb_params, True))) Then Return False

        ReDim args(nb_params - 1)

        For i = 0 To nb_params - 1
            If (Not (read_str(args(i)))) Then Return False
        Next

        Return True
    End Function

    ''' <summary>
    ''' Envoi de n bytes nécessaires sur la socket
    ''' </summary>
    ''' <param name="buf">Buffer a envoyer</param>
    ''' <param name="encrypt">Chiffrement ?</param>
    ''' <returns>Resultat de l'appel</returns>
    ''' <remarks>S'assure que tous les bytes demandés ont été envoyés (mode bloquant)</remarks>
    Private Function write(ByVal buf() As Byte, ByVal encrypt As Boolean) As Boolean
        Dim p() As Byte

        If (encrypt) Then
            p = chiffrer(buf)
        Else
            p = buf
        End If

        Try
            If ((sock.Send(p, p.Length, SocketFlags.None)) <> p.Length) Then Return False
        Catch ex As SocketException
            Return False
        End Try

        Return True
    End Function

    ''' <summary>
    ''' Ecriture d'un unsigned 32-bit
    ''' </summary>
    ''' <param name="n">Nb à écrire</param>
    ''' <param name="encrypt">Chiffrement ?</param>
    ''' <returns>Resultat de l'appel</returns>
    ''' <remarks>Ecrit un int (4 bytes) sur la socket (mode bloquant)</remarks>
    Private Function write_4(ByVal n As UInt32, ByVal encrypt As Boolean) As Boolean
        Dim p() As Byte

        ReDim p(3)

        p(0) = ((n And &HFF000000UI) >> 24)
        p(1) = ((n And &HFF0000UI) >> 16)
        p(2) = ((n And &HFF00UI) >> 8)
        p(3) = (n And &HFFUI)

        If (encrypt) Then
            p = chiffrer(p)
        End If

        If (Not (write(p, encrypt))) Then Return False

        Return True
    End Function

    Private Function composer_requete(ByVal code_op As Byte, ByVal strings() As String) As Byte()
        Dim res(), param() As Byte
        Dim np As Integer = strings.Length
        Dim i, pos As Integer

        ReDim param(1)

        param(0) = code_op
        param(1) = np

        res = param
        pos = 2

        For Each param_str As String In strings
            np = param_str.Length

            ReDim Preserve res(res.Length + np + 1)

            param = System.Text.Encoding.ASCII.GetBytes(param_str)

            res(pos) = (np And &HFF00) >> 8
            res(pos + 1) = np And &HFF

            For i = 0 To (np - 1)
                res(pos + 2 + i) = param(i)
            Next

            pos += (np + 2)
        Next

        Return res
    End Function

    Public Function requete(ByRef reponses() As String, ByVal code_op As Byte, ByVal ParamArray params() As String) As Boolean
        Dim req() As Byte

        req = composer_requete(code_op, params)

        If (Not (write(req, True))) Then Return False

        If (Not (lire_reponse(reponses))) Then Return False

        Return True
    End Function
End Class
