Imports System.Resources


Public Class RecoveryHelper

    Private LorlevoStrings As New ResourceManager("Lorlevo.GlobalStrings", GetType(Main).Assembly)
    Dim MyUtils As New Utils()


    ''' <summary>
    ''' Returns True after writing the recovery file, or False only when the write-permission demand
    ''' for the path throws a SecurityException; other errors raised while building the file are not
    ''' caught here.
    ''' </summary>
    Public Function CreateDrakFile(ByVal path As String)
        Dim permission As New System.Security.Permissions.FileIOPermission(System.Security.Permissions.FileIOPermissionAccess.Write, path)

        Try
            permission.Demand()
            BuildDrakFile(path)
            Return True
        Catch ex As System.Security.SecurityException
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Hashes the string's bytes in the system default encoding and returns them as lowercase hex,
    ''' two characters per byte, so a 16-byte digest gives 32 characters; any failure yields
    ''' "Erreur" instead.
    ''' </summary>
    Public Function md5(ByVal Chaine As String) As String
        Dim OCrypto As System.Security.Cryptography.MD5

        OCrypto = System.Security.Cryptography.MD5.Create()
        Dim OBuilder As New System.Text.StringBuilder()
        Dim ByteBuffer() As Byte
        Dim I As Integer

        Try

            ByteBuffer = OCrypto.ComputeHash(System.Text.Encoding.Default.GetBytes(Chaine))

            For I = 0 To ByteBuffer.Length - 1
                OBuilder.Append(ByteBuffer(I).ToString("x2"))
            Next

            md5 = OBuilder.ToString()
        Catch ex As Exception
            md5 = "Erreur"
        End Try
    End Function

    ''' <summary>
    ''' Builds a salted hash in the form hash:salt, where the salt is 32 random letters or digits
    ''' (tmp runs 0 through 31) and the hash is md5 of the password followed by that salt, giving 32
    ''' + 1 + 32 = 65 characters.
    ''' </summary>
    Private Function JoomlaFormatedPWD(ByVal pass As String)

        Dim alphanum_char As String = "abcdefghijklmnopqrstuvwxyzABCDEFGHIJKLMNOPQRSTUVWXYZ0123456789"

        Dim joomla_salt As String = ""
        Dim tmp As Integer = 0
        Dim rng As System.Security.Cryptography.RandomNumberGenerator = System.Security.Cryptography.RandomNumberGenerator.Create()
        Dim randomBytes(3) As Byte

        Do While tmp <= 31
            rng.GetBytes(randomBytes)
            ' Four random bytes read as an unsigned 32-bit value and taken modulo 62 pick one
            ' character; for example a value of 130 gives 130 Mod 62 = 6, the letter g.
            joomla_salt &= alphanum_char(CInt(BitConverter.ToUInt32(randomBytes, 0) Mod CUInt(alphanum_char.Length)))
            tmp += 1
        Loop

        Return md5(pass & joomla_salt) & ":" & joomla_salt
    End Function

    Protected Sub BuildDrakFile(ByVal path As String)

        Dim writeFile As New ArrayList()

        Dim drakkid As String = ""

        'Suppression du fichier s'il existe.
        If System.IO.File.Exists(path) Then
            System.IO.File.Delete(path)
        End If

        Dim myStatusDatas As Utils.DataAccountStatus

        myStatusDatas = MyUtils.ReadAccountStatus()
        drakkid = myStatusDatas.drakkid
        ' The file holds a single line, the drakkey marker followed by the encoded identifier,
        ' which ReadDrakFile later finds by that prefix.
        writeFile.Add("drakkey" & Crypt(drakkid))
        Dim objWriter As New System.IO.StreamWriter(path)

        For Each line As String In writeFile
            objWriter.WriteLine(line)
        Next
        objWriter.Close()

    End Sub

    ''' <summary>
    ''' Replaces each character in place, shifting codes below 128 up by 100 and codes above 128
    ''' down by 100, so 'A' (65) becomes 165 and 165 becomes 65 again; ReadDrakFile calls this same
    ''' function to decode.
    ''' </summary>
    Public Function Crypt(ByVal TheText As String) As String

        Dim Letter As String = Nothing

        For C As Integer = 1 To TheText.Length

            If Convert.ToInt32(TheText(C - 1)) < 128 Then
                Letter = Convert.ToString(Convert.ToInt32(TheText(C - 1)) + 100)
            ElseIf Convert.ToInt32(TheText(C - 1)) > 128 Then
                Letter = Convert.ToString(Convert.ToInt32(TheText(C - 1)) - 100)
            End If

            'Suppression d'une lettre
            TheText = TheText.Remove(C - 1, 1).Insert(C - 1, ChrW(CInt(Letter)).ToString)

        Next C
        Return TheText

    End Function

    ''' <summary>
    ''' Decodes and concatenates the text after the marker on every line starting with drakkey,
    ''' returning an empty string when no line matches and "ERROR" when the file does not exist.
    ''' </summary>
    Public Function ReadDrakFile(ByVal path As String) As String
        Dim returnValue As String = ""
        Dim nbline As Integer = 0

        If System.IO.File.Exists(path) Then

            Dim objWriter As New System.IO.StreamReader(path)

            Do While objWriter.Peek() >= 0
                Dim str = objWriter.ReadLine()
                If str.StartsWith("drakkey") Then
                    str = str.Replace("drakkey", "")
                    returnValue &= Crypt(str.Trim)
                End If
            Loop

            objWriter.Close()

        Else
            returnValue = "ERROR"
        End If

        Return returnValue
    End Function

    ''' <summary>
    ''' Sends request 58 with the identifier and returns the first result entry, or "NODATA" when
    ''' connecting fails or the request or result access throws; deconnexion runs in every case.
    ''' </summary>
    Public Function RecoveryUsername(ByVal Drakkid As String)
        Dim TheConnexion As New LorlevoDaemonHelper()
        Dim cxresult As String = "NODATA"
        Dim result() As String = {}

        If TheConnexion.connexion() Then
            Try
                TheConnexion.requete(result, 58, {Drakkid})
                cxresult = result(0)
            Catch ex As Exception
                cxresult = "NODATA"
            End Try
        Else
            cxresult = "NODATA"
        End If
        TheConnexion.deconnexion()
        Return cxresult
    End Function

    Public Function UpdatePassword(ByVal TheUsername As String, ByVal ThePass As String)
        Dim TheConnexion As New LorlevoDaemonHelper()
        Dim cxresult As String = "NODATA"
        Dim result() As String = {}

        If TheConnexion.connexion() Then
            Try
                ' Request 59 sends the username, the unsalted md5 of the new password and the
                ' salted hash:salt form together.
                TheConnexion.requete(result, 59, {TheUsername, md5(ThePass), CStr(JoomlaFormatedPWD(ThePass))})
                cxresult = result(0)
            Catch ex As Exception
                cxresult = "NODATA"
            End Try
        Else
            cxresult = "NODATA"
        End If
        TheConnexion.deconnexion()
        Return cxresult
    End Function

End Class
