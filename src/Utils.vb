Imports System.Net
Imports System.Security.Principal
Imports System.IO

Public Class Utils

    Dim LorlevoStrings As New System.Resources.ResourceManager("Lorlevo.GlobalStrings", GetType(Main).Assembly)

    Structure ProxyConf

        Dim ProxyAdress As String
        Dim ProxyPortInt As Integer
        Dim ProxyPort As String
        Dim NeedAuth As Boolean

    End Structure

    Structure AccountInfos

        Dim username As String
        Dim password As String

    End Structure

    Structure DataAccountStatus

        Dim drakkid As String
        Dim status As String
        Dim activated As String
        Dim creaDate As String
        Dim expDate As String

    End Structure

    Structure dateGest

        Dim Day As Integer
        Dim month As Integer
        Dim Year As Integer

    End Structure


    ''' <summary>
    ''' Reversibly scrambles text one character at a time. It both encodes lines before they are
    ''' written to the configuration file and decodes them after they are read. Codes below 128 are
    ''' raised by 100 and codes above 128 are lowered by 100, so for codes 29 to 127 a second pass
    ''' restores the input. For example, "a" (97) becomes 197, and 197 becomes 97 again. Each line
    ''' is passed through on its own, so line breaks are never transformed.
    ''' </summary>
    Public Function Crypt(ByVal TheText As String) As String

        Dim iCount As Integer
        Dim sNewVal As String = Nothing
        iCount = 0
        ' The loop swaps characters in place. Each replacement is exactly one character, so the
        ' length never changes and later indexes stay aligned. An empty string skips the loop and
        ' comes back unchanged.
        For iCount = 1 To TheText.Length
            If Convert.ToInt32(TheText.Chars(iCount - 1)) < 128 Then
                ' The new character code is carried as text and turned back into a number by CInt
                ' when the character is rebuilt.
                sNewVal = Convert.ToString(Convert.ToInt32(TheText.Chars(iCount - 1)) + 100)
            ElseIf (Convert.ToInt32(TheText.Chars(iCount - 1))) > 128 Then
                sNewVal = Convert.ToString(Convert.ToInt32(TheText.Chars(iCount - 1)) - 100)
            End If
            TheText = TheText.Remove(iCount - 1, 1).Insert(iCount - 1, ChrW(CInt(sNewVal)).ToString)
        Next

        'returns a string
        Crypt = TheText

    End Function

    ''' <summary>
    ''' Reports whether an outside web site can be reached under the connection mode stored in the
    ''' configuration file. Mode 1 only pings a host. Mode 3 fetches a page through the proxy saved
    ''' by SaveProxy. Mode 2 fetches through the system proxy when one applies to a probe address,
    ''' and otherwise falls back to the mode 1 ping. Any other mode value leaves the result False.
    ''' Reading the mode can create or change the file, since ReadLorlevoClientConf stores mode 1
    ''' when none is set.
    ''' </summary>
    Public Function CheckConnect() As Boolean

        'check basic connection to internet

        Dim theProxyType As Integer
        Dim theReturn As Boolean

        Dim reponse As String = ""

        theProxyType = ReadLorlevoClientConf()

        theReturn = False

        If theProxyType = 1 Then
            Try
                ' When the network is reported unavailable, theReturn keeps its initial False and
                ' no ping is sent.
                If My.Computer.Network.IsAvailable Then
                    If My.Computer.Network.Ping("www.google.com") Then
                        theReturn = True
                    Else
                        theReturn = False
                    End If
                Else

                End If
            Catch ex As Exception
                ' A ping that throws, for example when the host name cannot be resolved, is
                ' treated as no connection.
                Return False
            End Try
        ElseIf theProxyType = 3 Then

            Try
                ' Builds "address:port" from the stored proxy line. Each ReadProxyConfProxy call
                ' reads the whole file again. A proxy line with no space after the address makes
                ' that read throw, and the Catch below turns this into False.
                Dim total As String = ReadProxyConfProxy.ProxyAdress + ":" + ReadProxyConfProxy.ProxyPort
                ' The True argument makes the proxy bypass local addresses.
                Dim myProxy As New WebProxy(total, True)

                'define credentials: the user's own
                Dim myNetworkCredentials As NetworkCredential = CredentialCache.DefaultNetworkCredentials

                'assign credentials to proxy 
                myProxy.Credentials = myNetworkCredentials

                Dim reqTest As WebRequest = WebRequest.Create("http://www.google.fr")

                'Web proxy
                reqTest.Proxy = myProxy

                ' Any failure of the request, such as a refused proxy or an authentication error,
                ' throws and is reported as False. Reaching the end of the body counts as
                ' connected.
                Dim resTest As HttpWebResponse = DirectCast(reqTest.GetResponse(), HttpWebResponse)
                Dim sReader As IO.Stream = resTest.GetResponseStream()
                Dim readStream As New StreamReader(sReader)
                ' The body is read only to complete the exchange; its content is never examined.
                reponse = readStream.ReadToEnd()
                ' Mono keeps the connection until the response is closed; two left open block the next check.
                resTest.Close()

                theReturn = True

            Catch ex As Exception
                theReturn = False
            End Try

        ElseIf theProxyType = 2 Then
            ' This address is only a probe, used to ask the system proxy settings which proxy
            ' would serve it.
            Dim myUri As New Uri("http://www.microsoft.com")
            ' GetProxy returns the requested address itself when no proxy applies. An unchanged
            ' host therefore means direct access, and the Else branch runs the same ping test as
            ' mode 1.
            If WebRequest.GetSystemWebProxy.GetProxy(myUri).Host <> "www.microsoft.com" Then
                Try
                    ' Rebuilds a proxy from the host and port the system setting chose for the
                    ' probe address. It then tests through it with the user's default credentials,
                    ' as in mode 3.
                    Dim myProxy As New WebProxy(WebRequest.GetSystemWebProxy.GetProxy(myUri).Host + ":" + WebRequest.GetSystemWebProxy.GetProxy(myUri).Port.ToString, True)

                    'define credentials: the user's own
                    Dim myNetworkCredentials As NetworkCredential = CredentialCache.DefaultNetworkCredentials

                    'assign credentials to proxy 
                    myProxy.Credentials = myNetworkCredentials

                    Dim reqTest As WebRequest = WebRequest.Create("http://www.google.fr")

                    'Web proxy
                    reqTest.Proxy = myProxy

                    Dim resTest As HttpWebResponse = DirectCast(reqTest.GetResponse(), HttpWebResponse)
                    Dim sReader As IO.Stream = resTest.GetResponseStream()
                    Dim readStream As New StreamReader(sReader)
                    reponse = readStream.ReadToEnd()
                    ' Closed as in mode 3, so that Mono frees the connection.
                    resTest.Close()
                    theReturn = True
                Catch ex As Exception
                    theReturn = False
                End Try
            Else
                Try
                    If My.Computer.Network.IsAvailable Then
                        If My.Computer.Network.Ping("www.google.com") Then
                            theReturn = True
                        Else
                            theReturn = False
                        End If
                    Else

                    End If
                Catch ex As Exception
                    Return False
                End Try
            End If
        End If

        Return theReturn

    End Function

    ''' <summary>
    ''' Returns the text stored after "theuseraccount " in the configuration file, which is
    ''' "username|password" as written by SaveAccountInfos. It returns an empty string when the file
    ''' or the line is absent, and the last matching line wins when there are several.
    ''' </summary>
    Public Function CheckAccount() As String

        Dim theAccount As String = ""

        Try

            Dim ConfigFile As String = Application.StartupPath & "\DATA\App\bin\Lorlevo_client.conf"

            If File.Exists(ConfigFile) = True Then

                Dim objReader As New System.IO.StreamReader(ConfigFile)

                While objReader.Peek() <> -1
                    Dim line As String
                    line = objReader.ReadLine()
                    ' Every stored line is encoded with Crypt, so it is decoded before its key is
                    ' tested.
                    line = Crypt(line)
                    If line.StartsWith("theuseraccount") Then
                        line = line.Replace("theuseraccount ", "")
                        theAccount = line
                    End If

                End While

                objReader.Close()

            End If

        Catch ex As Exception
            ' Application.Exit only asks the message loops to close, so the method still returns
            ' whatever was read before the error.
            MsgBox("Lorlevo Crashed and will be Stopped")
            Application.Exit()
        End Try


        Return theAccount

    End Function

    ''' <summary>
    ''' Returns True in every case; with no declared return type the caller receives it as an
    ''' Object.
    ''' </summary>
    Public Function CheckDrakkards()

        Return True

    End Function

    ''' <summary>
    ''' Queries WMI for every network adapter and returns True when any adapter's service name
    ''' contains "tap0901". The loop keeps going after a match, so the result does not depend on
    ''' adapter order. The WMI objects are late bound, which needs Option Strict Off.
    ''' </summary>
    Public Function wmiNetAdapterInfo() As Boolean

        Dim ret As Boolean = False
        Dim objWMIService = GetObject("winmgmts:")
        Dim obj
        Dim objItems = objWMIService.InstancesOf("Win32_NetworkAdapter")
        For Each obj In objItems
            ' Adapters without a service name report DBNull there. They are skipped because
            ' assigning DBNull to a String would throw.
            If TypeOf obj.ServiceName Is System.DBNull Then
            Else
                Dim ServiceName As String = obj.ServiceName
                If ServiceName.Contains("tap0901") Then
                    ret = True
                End If
            End If
        Next

        Return ret

    End Function

    ''' <summary>
    ''' Rewrites the configuration file with one "drakconnection" line holding ConnecType and keeps
    ''' all other non-blank lines. The steps run in this order: read and decode every line, delete
    ''' the file, drop old lines with the key, append the new one, then encode and write everything
    ''' back. The other Save methods below repeat this pattern for their own keys. A ConnecType of 0
    ''' removes the key without adding one, so the next ReadLorlevoClientConf finds no mode and
    ''' stores 1.
    ''' </summary>
    Public Sub SaveLorlevoClientProxyConf(ByVal ConnecType As Integer)

        'Save infos to File

        Dim objWriter As System.IO.StreamWriter
        Dim objReader As System.IO.StreamReader
        Dim myConfFile As String
        ' ArrayBef is enumerated while arrayAfter is edited, because removing from the list being
        ' enumerated would throw. Both start with the same lines.
        Dim ArrayBef As New ArrayList
        Dim arrayAfter As New ArrayList
        myConfFile = Application.StartupPath & "\DATA\App\bin\Lorlevo_client.conf"

        ' On a first start there is no file yet to keep lines from.
        If System.IO.File.Exists(myConfFile) = True Then
            objReader = New System.IO.StreamReader(myConfFile)

            While objReader.Peek() <> -1
                Dim line As String
                line = objReader.ReadLine()
                line = Crypt(line)
                ' Blank lines are dropped, so every rewrite also compacts the file.
                If line = "" Then
                Else
                    ArrayBef.Add(line)
                    arrayAfter.Add(line)
                End If
            End While
            objReader.Close()
        End If

        If System.IO.File.Exists(myConfFile) = True Then
            ' From here until the writer is closed, the settings exist only in memory; an
            ' exception in between leaves no file behind.
            System.IO.File.Delete(myConfFile)
        End If

        For Each theString As String In ArrayBef
            If theString.StartsWith("drakconnection") Then
                ' ArrayList.Remove takes out the first equal entry. Duplicate key lines are
                ' therefore removed one per matching copy in ArrayBef.
                arrayAfter.Remove(theString)
            End If
        Next

        If ConnecType = 0 Then
        Else
            arrayAfter.Add("drakconnection " + ConnecType.ToString())
        End If

        ' Kept lines are written first and the updated key last, so each save moves its key to the
        ' end of the file.
        objWriter = New System.IO.StreamWriter(myConfFile)

        For Each theStringAf As String In arrayAfter
            objWriter.WriteLine(Crypt(theStringAf))
        Next

        objWriter.Close()

    End Sub

    ''' <summary>
    ''' Returns the connection mode from the last "drakconnection" line. When the file is missing,
    ''' it creates the file with mode 1; when the line is absent or holds 0, it stores 1 and returns
    ''' it. The value text is converted implicitly, so a non-numeric value throws. With no declared
    ''' return type the Integer reaches callers as an Object.
    ''' </summary>
    Public Function ReadLorlevoClientConf()

        Dim objReader As System.IO.StreamReader
        Dim myConfFile As String
        Dim ConnecType As Integer = 0

        myConfFile = Application.StartupPath & "\DATA\App\bin\Lorlevo_client.conf"

        If System.IO.File.Exists(myConfFile) = True Then
            objReader = New System.IO.StreamReader(myConfFile)

            While objReader.Peek() <> -1
                Dim line As String
                line = Crypt(objReader.ReadLine())
                If line.StartsWith("drakconnection") Then
                    line = line.Replace("drakconnection ", "")
                    ConnecType = line
                End If
            End While

            objReader.Close()

        Else
            ' After this save the new file holds only the single mode line.
            SaveLorlevoClientProxyConf(1)
            ConnecType = 1
        End If

        ' 0 is both the starting value and what SaveLorlevoClientProxyConf(0) leaves behind. For
        ' example, a file with no drakconnection line returns 1 and gains "drakconnection 1".
        If ConnecType = 0 Then
            SaveLorlevoClientProxyConf(1)
            ConnecType = 1
        End If

        Return ConnecType

    End Function

    ''' <summary>
    ''' Replaces the "http-proxy" line with "http-proxy address port", adding " stdin basic" when
    ''' needAuthSupport is True; an empty address only removes the line. It follows the same read,
    ''' delete, filter and rewrite steps as SaveLorlevoClientProxyConf. Returns an empty string.
    ''' </summary>
    Public Function SaveProxy(ByVal strAdress As String, ByVal strPort As String, ByVal needAuthSupport As Boolean)

        'Save infos to File

        Dim objWriter As System.IO.StreamWriter
        Dim objReader As System.IO.StreamReader
        Dim myConfFile As String
        Dim result As String = ""
        Dim ArrayBef As New ArrayList
        Dim arrayAfter As New ArrayList
        myConfFile = Application.StartupPath & "\DATA\App\bin\Lorlevo_client.conf"

        ' The file is opened without an existence check, so StreamReader throws
        ' FileNotFoundException when it is missing.
        objReader = New System.IO.StreamReader(myConfFile)

        While objReader.Peek() <> -1
            Dim line As String
            line = Crypt(objReader.ReadLine())
            If line = "" Then
            Else
                ArrayBef.Add(line)
                arrayAfter.Add(line)
            End If
        End While
        objReader.Close()

        If System.IO.File.Exists(myConfFile) = True Then
            System.IO.File.Delete(myConfFile)
        End If

        For Each theString As String In ArrayBef
            If theString.StartsWith("http-proxy") Then
                arrayAfter.Remove(theString)
            End If
        Next

        If strAdress = "" Then
        Else
            If needAuthSupport = True Then
                arrayAfter.Add("http-proxy " + strAdress + " " + strPort + " stdin basic")
            Else
                arrayAfter.Add("http-proxy " + strAdress + " " + strPort)
            End If
        End If

        objWriter = New System.IO.StreamWriter(myConfFile)

        For Each theStringAf As String In arrayAfter
            objWriter.WriteLine(Crypt(theStringAf))
        Next

        objWriter.Close()

        Return result

    End Function

    Public Function ReadProxyConfProxy() As ProxyConf

        Dim ProxPart As ProxyConf = Nothing
        Dim objReader As IO.StreamReader
        Dim myConfFile As String
        myConfFile = Application.StartupPath & "\DATA\App\bin\Lorlevo_client.conf"
        objReader = New IO.StreamReader(myConfFile)

        While objReader.Peek() <> -1
            Dim line As String
            line = Crypt(objReader.ReadLine())

            If line.StartsWith("http-proxy") Then
                ' 11 is the length of "http-proxy " including its trailing space.
                line = line.Remove(0, 11)
                ' The address ends at the first space. A line with the address alone has no space,
                ' so IndexOf gives -1 and Substring throws.
                Dim adressZ As String = line.Substring(0, line.IndexOf(" "))
                Dim portZ As String = ""

                portZ = line.Replace(adressZ, "")
                portZ = portZ.Trim()
                portZ = portZ.Replace("stdin basic", "")

                ProxPart.ProxyAdress = adressZ
                ProxPart.ProxyPort = portZ
                ' Val reads the leading digits and ignores the trailing space, so "8080 " yields
                ' 8080; text with no leading digits gives 0.
                ProxPart.ProxyPortInt = CInt(Val(portZ))

                ' Tested on the line with only the prefix removed, which still contains the
                ' authentication words.
                If line.Contains("stdin basic") Then
                    ProxPart.NeedAuth = True
                Else
                    ProxPart.NeedAuth = False

                End If

            End If
        End While

        objReader.Close()

        Return ProxPart

    End Function

    ''' <summary>
    ''' Returns the last decoded "http-proxy" line exactly as stored, prefix included, or an empty
    ''' string when there is none. The file must exist.
    ''' </summary>
    Public Function ReadProxyConfLine() As String

        Dim result As String = ""
        Dim objReader As IO.StreamReader
        Dim myConfFile As String

        myConfFile = Application.StartupPath & "\DATA\App\bin\Lorlevo_client.conf"

        objReader = New IO.StreamReader(myConfFile)

        While objReader.Peek() <> -1
            Dim line As String
            line = Crypt(objReader.ReadLine())

            If line.StartsWith("http-proxy") Then
                result = line
            End If
        End While

        objReader.Close()

        Return result

    End Function

    Public Function GetVersionValue() As String

        Dim result As String = "V4BETA"

        Return result

    End Function

    ''' <summary>
    ''' Stores "theuseraccount username|password" in place of any earlier account line; an empty
    ''' username only removes the line. The file must already exist, and the result is always an
    ''' empty string.
    ''' </summary>
    Public Function SaveAccountInfos(ByVal username As String, ByVal pass As String)

        'Save infos to File

        Dim objWriter As System.IO.StreamWriter
        Dim objReader As System.IO.StreamReader
        Dim myConfFile As String
        Dim result As String = ""
        Dim ArrayBef As New ArrayList
        Dim arrayAfter As New ArrayList
        myConfFile = Application.StartupPath & "\DATA\App\bin\Lorlevo_client.conf"

        objReader = New System.IO.StreamReader(myConfFile)

        While objReader.Peek() <> -1
            Dim line As String
            line = Crypt(objReader.ReadLine())
            If line = "" Then
            Else
                ArrayBef.Add(line)
                arrayAfter.Add(line)
            End If
        End While
        objReader.Close()

        If System.IO.File.Exists(myConfFile) = True Then
            System.IO.File.Delete(myConfFile)
        End If

        For Each theString As String In ArrayBef
            If theString.StartsWith("theuseraccount") Then
                arrayAfter.Remove(theString)
            End If
        Next

        If username = "" Then
        Else
            ' The "|" is the separator that ReadAccountInfos splits on at its first occurrence.
            arrayAfter.Add("theuseraccount " + username + "|" + pass)
        End If

        objWriter = New System.IO.StreamWriter(myConfFile)

        For Each theStringAf As String In arrayAfter
            objWriter.WriteLine(Crypt(theStringAf))
        Next

        objWriter.Close()

        Return result

    End Function

    ''' <summary>
    ''' Splits the last "theuseraccount" line at its first "|". For example, "theuseraccount
    ''' user1|pa|ss" yields username "user1" and password "pa|ss". A line without "|" makes
    ''' Substring throw, and with no account line both fields stay Nothing. The file must exist.
    ''' </summary>
    Public Function ReadAccountInfos() As AccountInfos

        Dim Infos As AccountInfos = Nothing
        Dim objReader As IO.StreamReader
        Dim myConfFile As String
        myConfFile = Application.StartupPath & "\DATA\App\bin\Lorlevo_client.conf"
        objReader = New IO.StreamReader(myConfFile)

        While objReader.Peek() <> -1
            Dim line As String
            line = Crypt(objReader.ReadLine())

            If line.StartsWith("theuseraccount") Then
                Dim temp1 As String = line
                temp1 = temp1.Replace("theuseraccount ", "")
                Infos.username = temp1.Substring(0, temp1.IndexOf("|"))
                ' Trim strips leading and trailing spaces, so such spaces in a saved password are
                ' not returned.
                Infos.password = temp1.Substring(temp1.IndexOf("|") + 1).Trim

            End If
        End While

        objReader.Close()

        Return Infos

    End Function

    ''' <summary>
    ''' Removes every "theuseraccount" line and rewrites the remaining lines encoded as before. The
    ''' file must exist, and an empty string is returned.
    ''' </summary>
    Public Function DeleteAccountInfos()

        'Save infos to File

        Dim objWriter As System.IO.StreamWriter
        Dim objReader As System.IO.StreamReader
        Dim myConfFile As String
        Dim result As String = ""
        Dim ArrayBef As New ArrayList
        Dim arrayAfter As New ArrayList
        myConfFile = Application.StartupPath & "\DATA\App\bin\Lorlevo_client.conf"

        objReader = New System.IO.StreamReader(myConfFile)

        While objReader.Peek() <> -1
            Dim line As String
            line = Crypt(objReader.ReadLine())
            If line = "" Then
            Else
                ArrayBef.Add(line)
                arrayAfter.Add(line)
            End If
        End While
        objReader.Close()

        If System.IO.File.Exists(myConfFile) = True Then
            System.IO.File.Delete(myConfFile)
        End If

        For Each theString As String In ArrayBef
            If theString.StartsWith("theuseraccount") Then
                arrayAfter.Remove(theString)
            End If
        Next

        objWriter = New System.IO.StreamWriter(myConfFile)

        For Each theStringAf As String In arrayAfter
            objWriter.WriteLine(Crypt(theStringAf))
        Next

        objWriter.Close()

        Return result

    End Function

    ''' <summary>
    ''' Writes "drakautoconnect 1" or "drakautoconnect 0" in place of any earlier flag. Unlike
    ''' SaveAccountInfos, a line is added in every case. The file must already exist.
    ''' </summary>
    Public Function SaveAutoConnect(ByVal val As Boolean)

        'Save infos to File

        Dim objWriter As System.IO.StreamWriter
        Dim objReader As System.IO.StreamReader
        Dim myConfFile As String
        Dim result As String = ""
        Dim ArrayBef As New ArrayList
        Dim arrayAfter As New ArrayList
        myConfFile = Application.StartupPath & "\DATA\App\bin\Lorlevo_client.conf"

        objReader = New System.IO.StreamReader(myConfFile)

        While objReader.Peek() <> -1
            Dim line As String
            line = Crypt(objReader.ReadLine())
            If line = "" Then
            Else
                ArrayBef.Add(line)
                arrayAfter.Add(line)
            End If
        End While
        objReader.Close()

        If System.IO.File.Exists(myConfFile) = True Then
            System.IO.File.Delete(myConfFile)
        End If

        For Each theString As String In ArrayBef
            If theString.StartsWith("drakautoconnect") Then
                arrayAfter.Remove(theString)
            End If
        Next

        If val = True Then
            arrayAfter.Add("drakautoconnect 1")
        Else
            arrayAfter.Add("drakautoconnect 0")
        End If

        objWriter = New System.IO.StreamWriter(myConfFile)

        For Each theStringAf As String In arrayAfter
            objWriter.WriteLine(Crypt(theStringAf))
        Next

        objWriter.Close()

        Return result

    End Function


    ''' <summary>
    ''' Returns True when the value on the last "drakautoconnect" line contains "1". A file without
    ''' that line gives False, the Boolean default. The file must exist.
    ''' </summary>
    Public Function ReadAutoConnect() As Boolean

        Dim objReader As System.IO.StreamReader

        Dim autoconnect As Boolean
        Dim myConfFile As String

        myConfFile = Application.StartupPath & "\DATA\App\bin\Lorlevo_client.conf"

        objReader = New System.IO.StreamReader(myConfFile)

        While objReader.Peek() <> -1
            Dim line As String
            line = Crypt(objReader.ReadLine())

            If line.StartsWith("drakautoconnect") Then
                Dim ref As String = line
                ref = ref.Replace("drakautoconnect ", "")
                If ref.Contains("1") Then
                    autoconnect = True
                Else
                    autoconnect = False
                End If
            End If
        End While

        objReader.Close()

        Return autoconnect

    End Function

    ''' <summary>
    ''' Replaces the five account status lines with the given values, appended in a fixed order
    ''' after the other kept lines. Unlike the Save methods above, it also works when no file exists
    ''' yet; the new file then holds just these five lines.
    ''' </summary>
    Public Function SaveAccountStatus(ByVal drakkid As String, ByVal status As String, ByVal activated As String, ByVal creaDate As String, ByVal expDate As String)

        'Save infos to File

        Dim objWriter As System.IO.StreamWriter
        Dim result As String = ""
        Dim ArrayBef As New ArrayList
        Dim arrayAfter As New ArrayList
        Dim myConfFile As String = Application.StartupPath & "\DATA\App\bin\Lorlevo_client.conf"


        If System.IO.File.Exists(myConfFile) = True Then


            Dim objReader As System.IO.StreamReader

            objReader = New System.IO.StreamReader(myConfFile)

            While objReader.Peek() <> -1
                Dim line As String
                line = Crypt(objReader.ReadLine())
                If line = "" Then
                Else
                    ArrayBef.Add(line)
                    arrayAfter.Add(line)
                End If
            End While
            objReader.Close()

            If System.IO.File.Exists(myConfFile) = True Then
                System.IO.File.Delete(myConfFile)
            End If

            For Each theString As String In ArrayBef
                If theString.StartsWith("drakaccountdrakkid") Then
                    arrayAfter.Remove(theString)
                End If
                If theString.StartsWith("drakaccountstatus") Then
                    arrayAfter.Remove(theString)
                End If
                If theString.StartsWith("drakaccountactivated") Then
                    arrayAfter.Remove(theString)
                End If
                If theString.StartsWith("drakaccountcreadate") Then
                    arrayAfter.Remove(theString)
                End If
                If theString.StartsWith("drakaccountexpdate") Then
                    arrayAfter.Remove(theString)
                End If
            Next


        End If

        arrayAfter.Add("drakaccountdrakkid " + drakkid)
        arrayAfter.Add("drakaccountstatus " + status)
        arrayAfter.Add("drakaccountactivated " + activated)
        arrayAfter.Add("drakaccountcreadate " + creaDate)
        arrayAfter.Add("drakaccountexpdate " + expDate)

        ' The writer opens in append mode, but an existing file was deleted above, so the outcome
        ' equals a fresh write. When there was no file, one is created.
        objWriter = New System.IO.StreamWriter(myConfFile, True)

        For Each theStringAf As String In arrayAfter
            objWriter.WriteLine(Crypt(theStringAf))
        Next

        objWriter.Close()

        Return result

    End Function

    ''' <summary>
    ''' Collects the values of the five status keys, each taken from the last line carrying it. Keys
    ''' that are not present stay Nothing. The file must exist.
    ''' </summary>
    Public Function ReadAccountStatus() As DataAccountStatus

        Dim status As DataAccountStatus = Nothing
        Dim objReader As System.IO.StreamReader
        Dim myConfFile As String
        myConfFile = Application.StartupPath & "\DATA\App\bin\Lorlevo_client.conf"
        objReader = New System.IO.StreamReader(myConfFile)

        While objReader.Peek() <> -1
            Dim line As String
            line = Crypt(objReader.ReadLine())

            If line.StartsWith("drakaccountdrakkid") Then
                Dim temp1 As String = line
                ' Replace removes every occurrence of "key ", leaving the rest of the line as the
                ' value.
                temp1 = temp1.Replace("drakaccountdrakkid ", "")
                status.drakkid = temp1

            End If
            If line.StartsWith("drakaccountstatus") Then
                Dim temp1 As String = line
                temp1 = temp1.Replace("drakaccountstatus ", "")
                status.status = temp1

            End If
            If line.StartsWith("drakaccountactivated") Then
                Dim temp1 As String = line
                temp1 = temp1.Replace("drakaccountactivated ", "")
                status.activated = temp1

            End If

            If line.StartsWith("drakaccountcreadate") Then
                Dim temp1 As String = line
                temp1 = temp1.Replace("drakaccountcreadate ", "")
                status.creaDate = temp1

            End If

            If line.StartsWith("drakaccountexpdate") Then
                Dim temp1 As String = line
                temp1 = temp1.Replace("drakaccountexpdate ", "")
                status.expDate = temp1

            End If

        End While

        objReader.Close()

        Return status

    End Function

    ''' <summary>
    ''' Removes the id, status and activated lines while the creation and expiry date lines stay in
    ''' the file. The file must exist.
    ''' </summary>
    Public Function DeleteAccountStatus()

        'Save infos to File

        Dim objWriter As System.IO.StreamWriter
        Dim objReader As System.IO.StreamReader
        Dim myConfFile As String
        Dim result As String = ""
        Dim ArrayBef As New ArrayList
        Dim arrayAfter As New ArrayList
        myConfFile = Application.StartupPath & "\DATA\App\bin\Lorlevo_client.conf"

        objReader = New System.IO.StreamReader(myConfFile)

        While objReader.Peek() <> -1
            Dim line As String
            line = Crypt(objReader.ReadLine())
            If line = "" Then
            Else
                ArrayBef.Add(line)
                arrayAfter.Add(line)
            End If
        End While
        objReader.Close()

        If System.IO.File.Exists(myConfFile) = True Then
            System.IO.File.Delete(myConfFile)
        End If

        For Each theString As String In ArrayBef
            If theString.StartsWith("drakaccountdrakkid") Then
                arrayAfter.Remove(theString)
            End If
            If theString.StartsWith("drakaccountstatus") Then
                arrayAfter.Remove(theString)
            End If
            If theString.StartsWith("drakaccountactivated") Then
                arrayAfter.Remove(theString)
            End If
        Next

        objWriter = New System.IO.StreamWriter(myConfFile)

        For Each theStringAf As String In arrayAfter
            objWriter.WriteLine(Crypt(theStringAf))
        Next

        objWriter.Close()

        Return result

    End Function

    ''' <summary>
    ''' Stores the language on a "draklanguage" line in place of any earlier one. Like
    ''' SaveAccountStatus, it creates the file when it is missing.
    ''' </summary>
    Public Function SaveLanguage(ByVal lang As String)

        'Save infos to File

        Dim objWriter As System.IO.StreamWriter
        Dim result As String = ""
        Dim ArrayBef As New ArrayList
        Dim arrayAfter As New ArrayList
        Dim myConfFile As String = Application.StartupPath & "\DATA\App\bin\Lorlevo_client.conf"


        If System.IO.File.Exists(myConfFile) = True Then


            Dim objReader As System.IO.StreamReader

            objReader = New System.IO.StreamReader(myConfFile)

            While objReader.Peek() <> -1
                Dim line As String
                line = Crypt(objReader.ReadLine())
                If line = "" Then
                Else
                    ArrayBef.Add(line)
                    arrayAfter.Add(line)
                End If
            End While
            objReader.Close()

            If System.IO.File.Exists(myConfFile) = True Then
                System.IO.File.Delete(myConfFile)
            End If

            For Each theString As String In ArrayBef
                If theString.StartsWith("draklanguage") Then
                    arrayAfter.Remove(theString)
                End If

            Next


        End If

        arrayAfter.Add("draklanguage " + lang)

        objWriter = New System.IO.StreamWriter(myConfFile, True)

        For Each theStringAf As String In arrayAfter
            objWriter.WriteLine(Crypt(theStringAf))
        Next

        objWriter.Close()

        Return result

    End Function

    ''' <summary>
    ''' Returns the value of the last "draklanguage" line, or an empty string when the file or the
    ''' line is absent.
    ''' </summary>
    Public Function ReadLanguage() As String

        Dim temp1 As String = ""
        Dim objReader As System.IO.StreamReader
        Dim myConfFile As String
        myConfFile = Application.StartupPath & "\DATA\App\bin\Lorlevo_client.conf"
        ' On a first start there is no file yet: no language is chosen.
        If System.IO.File.Exists(myConfFile) = True Then
            objReader = New System.IO.StreamReader(myConfFile)

            While objReader.Peek() <> -1
                Dim line As String
                line = Crypt(objReader.ReadLine())

                If line.StartsWith("draklanguage") Then
                    temp1 = line
                    temp1 = temp1.Replace("draklanguage ", "")

                End If


            End While

            objReader.Close()
        End If

        Return temp1

    End Function

    ''' <summary>
    ''' Stores "drakautocheckup 1" or "drakautocheckup 0" in place of any earlier flag and creates
    ''' the file when it is missing. It returns True, received as an Object.
    ''' </summary>
    Public Function SaveAutoCheckUpdates(ByVal val As Boolean)

        'Save infos to File

        Dim objWriter As System.IO.StreamWriter
        Dim result As String = ""
        Dim ArrayBef As New ArrayList
        Dim arrayAfter As New ArrayList
        Dim myConfFile As String = Application.StartupPath & "\DATA\App\bin\Lorlevo_client.conf"


        If System.IO.File.Exists(myConfFile) = True Then

            Dim objReader As System.IO.StreamReader
            objReader = New System.IO.StreamReader(myConfFile)

            While objReader.Peek() <> -1
                Dim line As String
                line = Crypt(objReader.ReadLine())
                If line = "" Then
                Else
                    ArrayBef.Add(line)
                    arrayAfter.Add(line)
                End If
            End While
            objReader.Close()

            If System.IO.File.Exists(myConfFile) = True Then
                System.IO.File.Delete(myConfFile)
            End If

            For Each theString As String In ArrayBef
                If theString.StartsWith("drakautocheckup") Then
                    arrayAfter.Remove(theString)
                End If
            Next

        End If


        If val = True Then
            arrayAfter.Add("drakautocheckup 1")
        Else
            arrayAfter.Add("drakautocheckup 0")
        End If


        objWriter = New System.IO.StreamWriter(myConfFile, True)

        For Each theStringAf As String In arrayAfter
            objWriter.WriteLine(Crypt(theStringAf))
        Next

        objWriter.Close()

        Return True

    End Function


    ''' <summary>
    ''' Returns True only when the value on the last "drakautocheckup" line is exactly "1", a
    ''' stricter test than the Contains check in ReadAutoConnect. The file must exist.
    ''' </summary>
    Public Function ReadAutoCheckUpdate() As Boolean

        Dim temp1 As String = ""
        Dim val As Boolean = False
        Dim objReader As System.IO.StreamReader
        Dim myConfFile As String

        myConfFile = Application.StartupPath & "\DATA\App\bin\Lorlevo_client.conf"

        objReader = New System.IO.StreamReader(myConfFile)

        While objReader.Peek() <> -1
            Dim line As String
            line = Crypt(objReader.ReadLine())
            If line.StartsWith("drakautocheckup") Then
                temp1 = line
                temp1 = temp1.Replace("drakautocheckup ", "")
                If temp1 = "1" Then
                    val = True
                Else
                    val = False
                End If
            End If

        End While

        objReader.Close()

        Return val

    End Function

    ''' <summary>
    ''' Reports whether the current Windows identity is in the built-in Administrators role. Any
    ''' exception while getting the identity or checking the role is reported as False.
    ''' </summary>
    Public Function isAdministrator() As Boolean

        Try

            Dim identity As WindowsIdentity = WindowsIdentity.GetCurrent
            Dim principal As New WindowsPrincipal(identity)
            Return principal.IsInRole(WindowsBuiltInRole.Administrator)

        Catch uae As UnauthorizedAccessException
            Return False


        Catch ex As Exception
            Return False

        End Try

    End Function

    ''' <summary>
    ''' Stores "drakkardcomplete " followed by val in place of any earlier line, creating the file
    ''' when it is missing.
    ''' </summary>
    Public Function SaveDrakkardComplete(ByVal val As String)

        'Save infos to File

        Dim objWriter As System.IO.StreamWriter
        Dim ArrayBef As New ArrayList
        Dim arrayAfter As New ArrayList
        Dim myConfFile As String = Application.StartupPath & "\DATA\App\bin\Lorlevo_client.conf"

        If System.IO.File.Exists(myConfFile) = True Then

            Dim objReader As System.IO.StreamReader
            objReader = New System.IO.StreamReader(myConfFile)

            While objReader.Peek() <> -1
                Dim line As String
                line = Crypt(objReader.ReadLine())
                If line = "" Then
                Else
                    ArrayBef.Add(line)
                    arrayAfter.Add(line)
                End If
            End While
            objReader.Close()

            If System.IO.File.Exists(myConfFile) = True Then
                System.IO.File.Delete(myConfFile)
            End If

            For Each theString As String In ArrayBef
                If theString.StartsWith("drakkardcomplete") Then
                    arrayAfter.Remove(theString)
                End If
            Next

        End If


        arrayAfter.Add("drakkardcomplete " + val)

        objWriter = New System.IO.StreamWriter(myConfFile, True)

        For Each theStringAf As String In arrayAfter
            objWriter.WriteLine(Crypt(theStringAf))
        Next

        objWriter.Close()

        Return True

    End Function


    ''' <summary>
    ''' Returns True only when both checks pass. First, the last "drakkardcomplete" value must equal
    ''' the drakkid stored by SaveAccountStatus. Second, the Drakkards folder must hold at least
    ''' three subfolders, each with at least four files. For example, subfolders holding 4, 5 and 3
    ''' files give False. A missing folder throws inside the Try and also gives False. The file must
    ''' exist.
    ''' </summary>
    Public Function ReadDrakkardComplete() As Boolean

        Dim temp1 As String = ""
        Dim val As Boolean = False
        Dim objReader As System.IO.StreamReader
        Dim myConfFile As String

        myConfFile = Application.StartupPath & "\DATA\App\bin\Lorlevo_client.conf"

        objReader = New System.IO.StreamReader(myConfFile)

        While objReader.Peek() <> -1
            Dim line As String
            line = Crypt(objReader.ReadLine())
            If line.StartsWith("drakkardcomplete") Then
                temp1 = line
                temp1 = temp1.Replace("drakkardcomplete ", "")
                ' ReadAccountStatus opens and reads the whole file again for each matching line.
                If temp1 = ReadAccountStatus.drakkid Then
                    val = True
                Else
                    val = False
                End If
            End If

        End While

        Try

            Dim drakkardsDir As New DirectoryInfo(Application.StartupPath & "\DATA\App\bin\Drakkards")
            ' The folder checks run even after an id match and can only turn val to False.
            If drakkardsDir.GetDirectories().Length < 3 Then
                val = False
            End If
            For Each protocolDir As DirectoryInfo In drakkardsDir.GetDirectories
                ' Only files directly inside each subfolder are counted; deeper folders are not
                ' searched.
                If protocolDir.GetFiles.Length < 4 Then
                    val = False
                End If
            Next


        Catch ex As Exception
            val = False
        End Try


        objReader.Close()

        Return val

    End Function


    ''' <summary>
    ''' Returns the value after "drakpartvalue " in part.drak, or "NODATA" when the file or the line
    ''' is absent; the last matching line wins. Unlike the configuration file, these lines are read
    ''' as plain text without Crypt.
    ''' </summary>
    Public Function CheckPartenaire() As String

        Dim PartValue As String = "NODATA"

        If System.IO.File.Exists(Application.StartupPath & "\DATA\App\bin\part.drak") = True Then

            Dim ConfigFile As String = Application.StartupPath & "\DATA\App\bin\part.drak"
            Dim objReader As New System.IO.StreamReader(ConfigFile)

            While objReader.Peek() <> -1
                Dim line As String
                line = objReader.ReadLine()
                If line.StartsWith("drakpartvalue") Then
                    PartValue = line
                    PartValue = PartValue.Replace("drakpartvalue ", "")
                End If

            End While

            objReader.Close()

        End If

        Return PartValue

    End Function

End Class
