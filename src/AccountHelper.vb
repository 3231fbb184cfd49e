Imports System.IO
Imports System.Text
Imports System.Resources

''' <summary>
''' Sends account requests through LorlevoDaemonHelper. Each public method opens its own connection,
''' sends one numbered request, reads the reply array and disconnects, and maps any connection or
''' reply failure to a fixed default.
''' </summary>
Public Class AccountHelper
    Dim LorlevoStrings As ResourceManager = New ResourceManager("Lorlevo.GlobalStrings", GetType(Main).Assembly)
    Dim MyUtils As New Utils

    ''' <summary>
    ''' Each of the 16 hash bytes becomes two lowercase hex characters, giving a 32-character
    ''' string; an exception returns "Erreur" instead. The bytes come from Encoding.Default, so
    ''' non-ASCII input hashes according to the machine's ANSI code page.
    ''' </summary>
    Function md5(ByVal Chaine As String) As String

        Dim Tableau() As Byte
        Dim md5Hasher As System.Security.Cryptography.MD5 = System.Security.Cryptography.MD5.Create()
        Dim Sb As New System.Text.StringBuilder()
        Dim i As Integer

        Try
            Tableau = md5Hasher.ComputeHash(System.Text.Encoding.Default.GetBytes(Chaine))

            For i = 0 To Tableau.Length - 1
                Sb.Append(Tableau(i).ToString("x2"))
            Next

            md5 = Sb.ToString()

        Catch ex As Exception
            md5 = "Erreur"
        End Try

    End Function

    ''' <summary>
    ''' The result has the form hash:salt. The salt is 32 characters from a 62-character alphabet
    ''' and the hash is md5(pass &amp; salt), so the result is 65 characters long (32 hex, a colon,
    ''' 32 salt).
    ''' </summary>
    Private Function JoomlaFormatedPWD(ByVal pass As String)
        Dim chars As String = "abcdefghijklmnopqrstuvwxyzABCDEFGHIJKLMNOPQRSTUVWXYZ0123456789"
        Dim randomString As String
        Dim rng As System.Security.Cryptography.RandomNumberGenerator = System.Security.Cryptography.RandomNumberGenerator.Create()
        Dim oneByte(0) As Byte

        Dim charIndex As Integer

        randomString = ""
        For charIndex = 0 To 31
            rng.GetBytes(oneByte)
            ' Each random byte picks one alphabet character by remainder: byte 200 gives 200 Mod
            ' 62 = 14, which is "o".
            randomString = randomString & chars(oneByte(0) Mod chars.Length)
        Next
        Return md5(pass + randomString) + ":" + randomString
    End Function

    ''' <summary>
    ''' Returns "no" only when the server's first reply field is "1". A failed connection, an
    ''' exception or any other reply all give "yes".
    ''' </summary>
    Public Function CheckUsername(ByVal TheUsername As String)

        Dim daemonHelper As New LorlevoDaemonHelper
        Dim res As String = "no"

        ' The array starts empty for requete to fill. Reading ret(0) on an empty reply throws, and
        ' the Catch handles it.
        Dim ret(-1) As String

        If daemonHelper.connexion() Then
            Try
                daemonHelper.requete(ret, 55, New String() {TheUsername})
                If ret(0) = "1" Then
                    res = "no"
                Else
                    res = "yes"
                End If
            Catch ex As Exception
                res = "yes"

            End Try
        Else
            res = "yes"
        End If
        ' deconnexion is called whether or not connexion succeeded.
        daemonHelper.deconnexion()

        Return res
    End Function


    ''' <summary>
    ''' Request 56 carries the name, the hashed machine identifier, the plain MD5 of the password
    ''' and the salted form. The server's first reply field is returned as is, or "no" on connection
    ''' failure or exception.
    ''' </summary>
    Public Function CreateAccount(ByVal Username As String, ByVal pass As String)
        Dim daemonHelper As New LorlevoDaemonHelper
        Dim res As String = False

        Dim ret(-1) As String
        Dim cliKey As New ClientHelper

        If daemonHelper.connexion() Then
            Try
                daemonHelper.requete(ret, 56, New String() {Username, cliKey.GetUniqueIdentifierMD5(), md5(pass), JoomlaFormatedPWD(pass)})
                res = ret(0)
            Catch ex As Exception
                res = "no"
            End Try
        Else
            res = "no"
        End If

        daemonHelper.deconnexion()

        Return res
    End Function

    ''' <summary>
    ''' Returns True only when request 53 answers "1" in the first field; any failure gives False.
    ''' </summary>
    Public Function LoginAccount(ByVal Username As String, ByVal pass As String) As Boolean
        Dim daemonHelper As New LorlevoDaemonHelper
        Dim res As Boolean = False

        Dim ret(-1) As String

        If daemonHelper.connexion() Then
            Try
                daemonHelper.requete(ret, 53, New String() {Username, md5(pass)})
                If ret(0) = "1" Then
                    res = True
                Else
                    res = False
                End If
            Catch ex As Exception
                res = False
            End Try
        Else
            res = False
        End If
        daemonHelper.deconnexion()


        Return res
    End Function

    Public Structure AccountStatus
        Public userId As String
        Public DrakkardId As String
        Public status As String
        Public activated As String
        Public creaDate As String
        Public expDate As String
    End Structure

    ''' <summary>
    ''' Reply fields are mapped by position: 0 userId, 1 creaDate, 2 DrakkardId, 3 status, 4
    ''' activated, 5 expDate.
    ''' </summary>
    Public Function GetAccountStatus(ByVal username As String) As AccountStatus
        Dim AcctStatus As New AccountStatus
        ' Only status and userId are preset to "", so after a failure the other fields stay
        ' Nothing.
        AcctStatus.status = ""
        AcctStatus.userId = ""

        ' On supprime les données utilisateurs, comme ca on est sur que si c'est vide, c'est qu'on ne va pas chercher à afficher un ancien profil
        MyUtils.DeleteAccountStatus()

        Dim daemonHelper As New LorlevoDaemonHelper
        Dim ret(-1) As String
        If daemonHelper.connexion() Then
            Try
                daemonHelper.requete(ret, 54, New String() {username})
                ' Assignments run in this order, so a reply with only five fields sets activated,
                ' creaDate and DrakkardId, then throws at ret(5). The swallowed exception leaves
                ' expDate, status and userId at their defaults.
                AcctStatus.activated = ret(4)
                AcctStatus.creaDate = ret(1)
                AcctStatus.DrakkardId = ret(2)
                AcctStatus.expDate = ret(5)
                AcctStatus.status = ret(3)
                AcctStatus.userId = ret(0)

            Catch ex As Exception

            End Try
        End If
        daemonHelper.deconnexion()


        'On sauvegarde ces données
        MyUtils.SaveAccountStatus(AcctStatus.DrakkardId, AcctStatus.status, AcctStatus.activated, AcctStatus.creaDate, AcctStatus.expDate)

        Return AcctStatus
    End Function

End Class
