' Builds a temporary client profile for a node from settings fetched through the daemon helper,
' and keeps the proxy line in the client configuration file up to date. GetNodeConfig sends
' request 57 and maps the reply fields into a NodeConfig. When the fetch fails, it marks the
' result by setting dev to "NODATA". GetParamStringForNode checks that marker before deleting and
' rewriting the profile file, so a failed fetch leaves any earlier profile in place.
' DeleteTempNodeFile later removes that same profile path under the bin folder.
Imports System.IO
Public Class NodeHelper

    Dim LorlevoStrings As System.Resources.ResourceManager = New System.Resources.ResourceManager("Lorlevo.GlobalStrings", GetType(Main).Assembly)
    Dim MyUtils As Utils = New Utils

    ''' <summary>
    ''' Rewrites the configuration file so it holds no line containing "http-proxy" and ends with
    ''' the given line, dropping blank lines along the way. The file must already exist, because it
    ''' is opened for reading before the existence check.
    ''' </summary>
    Sub AddLineToNodeConf(ByVal line As String)

        Dim confWriter As System.IO.StreamWriter
        Dim confReader As System.IO.StreamReader
        Dim readLines As ArrayList = New ArrayList
        Dim keptLines As ArrayList = New ArrayList

        Dim fileLine As String

        Dim confFile As String = Application.StartupPath & "\DATA\App\bin\Lorlevo_client.conf"

        Dim oldLine As String
        Dim keptLine As String

        confReader = New StreamReader(confFile)

        While confReader.Peek >= 0

            fileLine = confReader.ReadLine

            If fileLine <> "" Then
                readLines.Add(fileLine)
                keptLines.Add(fileLine)
            End If

        End While

        confReader.Close()

        If File.Exists(confFile) Then
            File.Delete(confFile)
        End If

        ' Matches are removed from the copy while the loop walks the original list, since removing
        ' from the list being enumerated would throw. Each duplicate is visited in turn, so every
        ' matching copy is removed.
        For Each oldLine In readLines
            If oldLine.Contains("http-proxy") Then
                keptLines.Remove(oldLine)
            End If
        Next
        keptLines.Add(line)

        confWriter = New StreamWriter(confFile)

        For Each keptLine In keptLines
            confWriter.WriteLine(keptLine)
        Next

        confWriter.Close()

    End Sub

    ''' <summary>
    ''' Returns the node name on success. Returns "NODATA" without touching the profile file when
    ''' the config fetch failed.
    ''' </summary>
    Public Function GetParamStringForNode(ByVal NodeName As String) As String

        Dim MyConfig As NodeConfig = GetNodeConfig(NodeName)

        Dim proxy As Utils.ProxyConf

        If MyConfig.dev = "NODATA" Then
            Return "NODATA"
        End If

        Dim profile As System.IO.StreamWriter
        Dim profileFile As String = Application.StartupPath & "\DATA\App\bin\drakconnec.ovpn"

        If File.Exists(profileFile) Then
            IO.File.Delete(profileFile)
        End If

        profile = New StreamWriter(profileFile)


        profile.WriteLine("client")
        profile.WriteLine("dev " & MyConfig.dev)
        profile.WriteLine("proto " & MyConfig.proto)
        profile.WriteLine("remote " & MyConfig.remote)
        profile.WriteLine("resolv-retry " & MyConfig.resolvretry)
        profile.WriteLine("nobind")


        profile.WriteLine("user nobody")
        profile.WriteLine("group nogroup")
        profile.WriteLine("persist-key")
        profile.WriteLine("persist-tun")

        ' The proxy directive is written only when the client configuration reads 3, using the
        ' address and port from ReadProxyConfProxy.
        If MyUtils.ReadLorlevoClientConf = 3 Then

            proxy = MyUtils.ReadProxyConfProxy()

            profile.WriteLine("http-proxy " & proxy.ProxyAdress & " " & proxy.ProxyPort)

        End If

        profile.WriteLine("ca " & "./Drakkards/" & MyConfig.name & "/ca.crt")
        ' Certificate and key paths combine the node folder with the account id; for example, node
        ' N and id 5 give ./Drakkards/N/Drk_5_N.crt.
        profile.WriteLine("cert " & "./Drakkards/" & MyConfig.name & "/Drk_" & (MyUtils.ReadAccountStatus().drakkid) & "_" & MyConfig.name & ".crt")
        profile.WriteLine("key " & "./Drakkards/" & MyConfig.name & "/Drk_" & (MyUtils.ReadAccountStatus().drakkid) & "_" & MyConfig.name & ".key")
        profile.WriteLine("ns-cert-type " & MyConfig.nscerttype)
        profile.WriteLine("tls-auth " & "./Drakkards/" & MyConfig.name & "/ta.key 1")
        profile.WriteLine("comp-lzo")
        profile.WriteLine("verb 3")
        profile.WriteLine("cipher " & MyConfig.cipher)

        profile.WriteLine("push" & " " & Chr(34) & "route " & "10.8.128.1 255.255.255.252" & Chr(34))

        profile.Close()
        Return MyConfig.name

    End Function

    ''' <summary>
    ''' Delete errors, such as the file still being in use, are ignored.
    ''' </summary>
    Public Sub DeleteTempNodeFile()
        If (File.Exists(Application.StartupPath & "\DATA\App\bin\drakconnec.ovpn")) Then

            Try
                File.Delete(Application.StartupPath & "\DATA\App\bin\drakconnec.ovpn")
            Catch ex As Exception

            End Try

        End If
    End Sub

    Public Function GetNodeConfig(ByVal NodeName As String) As NodeConfig

        Dim NC As NodeConfig = New NodeConfig
        Dim mylorlevotypeprofile As Integer
        mylorlevotypeprofile = MyUtils.ReadLorlevoClientConf()

        Dim c As LorlevoDaemonHelper = New LorlevoDaemonHelper
        'Envoie Requete 57 : Renvoie la config de cercaine node

        Dim reponseNode() As String

        reponseNode = New String(-1) {}

        If c.connexion Then

            Try
                ' The profile type, not the node name, is sent as the request argument.
                c.requete(reponseNode, 57, New String() {mylorlevotypeprofile.ToString})
                ' Reply fields are read by fixed position, so the reply needs at least 14 entries.
                ' A shorter reply throws here, and the catch marks the config as NODATA, leaving
                ' the remaining fields empty.
                NC.cipher = reponseNode(13)
                NC.complzo = reponseNode(12)
                NC.dev = reponseNode(2)
                NC.exectype = reponseNode(1)
                NC.group = reponseNode(8)
                NC.name = reponseNode(0)
                NC.nobindval = reponseNode(6)
                NC.nscerttype = reponseNode(11)
                NC.persistkey = reponseNode(9)
                NC.persisttun = reponseNode(10)
                NC.proto = reponseNode(3)
                NC.remote = reponseNode(4)
                NC.resolvretry = reponseNode(5)
                NC.user = reponseNode(7)
            Catch ex As Exception
                NC.dev = "NODATA"
            End Try

        Else
            NC.dev = "NODATA"
        End If
        ' Disconnects on every path, whether the connection or the request succeeded or not.
        c.deconnexion()

        Return NC

    End Function

    Public Structure NodeConfig
        Dim name As String
        Dim exectype As String
        Dim dev As String
        Dim proto As String
        Dim remote As String
        Dim resolvretry As String
        Dim nobindval As String
        Dim user As String
        Dim group As String
        Dim persistkey As String
        Dim persisttun As String
        Dim nscerttype As String
        Dim complzo As String
        Dim cipher As String
    End Structure
End Class
