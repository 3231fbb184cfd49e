Imports Microsoft.Win32
Imports System.Security.Cryptography
Imports System.Net.NetworkInformation
Imports System.Text
Imports System.Resources

''' <summary>
''' Identifies this machine to the server. The identifier joins a fixed prefix, the computer name,
''' the OS platform and the concatenated MAC addresses, and requests 51 and 52 send its MD5.
''' </summary>
Public Class ClientHelper

    Dim LorlevoStrings As ResourceManager = New ResourceManager("Lorlevo.GlobalStrings", GetType(Main).Assembly)
    Dim MyUtils As New Utils

    Public Function GetUniqueIdentifier() As String
        Dim uniqueString As String = ""

        ' A change in computer name, OS platform or network adapters yields a different
        ' identifier.
        uniqueString = "lorlevowin" + My.Computer.Name + My.Computer.Info.OSPlatform + GetMacAdress()

        Return uniqueString
    End Function

    Public Function GetUniqueIdentifierMD5() As String
        Dim uniqueString As String = ""

        uniqueString = md5("lorlevowin" + My.Computer.Name + My.Computer.Info.OSPlatform + GetMacAdress())
        Return uniqueString
    End Function

    ''' <summary>
    ''' Concatenates the hardware addresses of each interface without separators, in
    ''' GetAllNetworkInterfaces order, skipping interfaces whose address is empty.
    ''' </summary>
    Public Function GetMacAdress() As String
        Dim res As String = ""

        Try
            'le résultat sera une chaine contenant toutes les adresses mac concaténées
            Dim NetWorkCard As NetworkInterface = Nothing
            For Each NetWorkCard In NetworkInterface.GetAllNetworkInterfaces
                'NetWorkCard contient l'interface en cours d'analyse, maintenant qu'on est ici, on peut tout choper dessus
                If Not NetWorkCard.GetPhysicalAddress.ToString = "" Then
                    res = res + NetWorkCard.GetPhysicalAddress.ToString
                End If
            Next

        Catch ex As Exception
            ' The error appears in a message box, and the addresses gathered before the failure
            ' are still returned.
            MsgBox(ex.ToString())
        End Try
        Return res
    End Function

    ''' <summary>
    ''' Uses the same hashing as AccountHelper.md5: 32 lowercase hex characters, or "Erreur" on
    ''' exception.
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
    ''' Request 51 gives True only when the first reply field is exactly "true"; everything else,
    ''' including a connection failure, gives False.
    ''' </summary>
    Public Function RegisterToServer() As Boolean
        Dim daemonHelper As New LorlevoDaemonHelper
        Dim res As Boolean = False
        If daemonHelper.connexion() Then


            Dim ret(-1) As String

            Try
                daemonHelper.requete(ret, 51, New String() {GetUniqueIdentifierMD5()})

                If ret(0) = "true" Then
                    res = True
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


    ''' <summary>
    ''' Returns the first reply field of request 52 unchanged, or "NODATA" when the connection or
    ''' the request fails.
    ''' </summary>
    Public Function GetClientStatus() As String

        Dim daemonHelper As New LorlevoDaemonHelper

        Dim res As String = "NODATA"

        Dim ret(-1) As String

        If daemonHelper.connexion() Then


            Try
                daemonHelper.requete(ret, 52, New String() {GetUniqueIdentifierMD5()})
                res = ret(0)

            Catch ex As Exception
                res = "NODATA"
            End Try


        Else
            res = "NODATA"
        End If

        daemonHelper.deconnexion()

        Return res
    End Function

    ''' <summary>
    ''' Returns True without any check.
    ''' </summary>
    Public Function AllowedToCreateAccount() As Boolean
        Return True
    End Function
End Class
