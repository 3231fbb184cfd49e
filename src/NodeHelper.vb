Imports System.IO
''' <summary>
''' Builds the temporary OpenVPN profile for a node and keeps the proxy line of the client settings
''' file current.
''' </summary>
Public Class NodeHelper

    Dim LorlevoStrings As System.Resources.ResourceManager = New System.Resources.ResourceManager("Lorlevo.GlobalStrings", GetType(Main).Assembly)
    Dim MyUtils As Utils = New Utils

    Sub AddLineToNodeConf(ByVal line As String)

        Dim nodefile As System.IO.StreamWriter
        Dim nodefilelec As System.IO.StreamReader
        Dim readLines As ArrayList = New ArrayList
        Dim keptLines As ArrayList = New ArrayList

        Dim ntlecline As String

        Dim confnodename As String = Application.StartupPath & "\DATA\App\bin\Lorlevo_client.conf"

        Dim clfns As String
        Dim tline As String

        ' This throws if the settings file is missing, which happens before anything is deleted.
        nodefilelec = New StreamReader(confnodename)

        While nodefilelec.Peek >= 0

            ntlecline = nodefilelec.ReadLine

            ' Blank lines are dropped, so the rewritten file never contains any.
            If ntlecline <> "" Then
                readLines.Add(ntlecline)
                keptLines.Add(ntlecline)
            End If

        End While

        nodefilelec.Close()

        If File.Exists(confnodename) Then
            File.Delete(confnodename)
        End If

        ' The loop walks readLines because removing from keptLines while enumerating it would
        ' throw. Each match removes one copy, so duplicate proxy lines all go.
        For Each clfns In readLines
            If clfns.Contains("http-proxy") Then
                keptLines.Remove(clfns)
            End If
        Next
        ' The new line is always written last, replacing every earlier http-proxy line.
        keptLines.Add(line)

        nodefile = New StreamWriter(confnodename)

        For Each tline In keptLines
            nodefile.WriteLine(tline)
        Next

        nodefile.Close()

    End Sub

    Public Function GetParamStringForNode(ByVal NodeName As String) As String

        Dim MyConfig As NodeConfig = GetNodeConfig(NodeName)

        Dim myu As Utils = New Utils

        Dim drakkprofile As Utils.ProxyConf

        ' Callers must check for "NODATA"; otherwise they get the node name, which names the
        ' certificate folder.
        If MyConfig.dev = "NODATA" Then
            Return "NODATA"
        End If

        Dim drconnecf As System.IO.StreamWriter
        Dim tmpfn As String = Application.StartupPath & "\DATA\App\bin\drakconnec.ovpn"

        ' A stale profile is removed so its lines never mix with the new ones.
        If File.Exists(tmpfn) Then
            IO.File.Delete(tmpfn)
        End If

        drconnecf = New StreamWriter(tmpfn)


        drconnecf.WriteLine("client")
        drconnecf.WriteLine("dev " & MyConfig.dev)
        drconnecf.WriteLine("proto " & MyConfig.proto)
        drconnecf.WriteLine("remote " & MyConfig.remote)
        drconnecf.WriteLine("resolv-retry " & MyConfig.resolvretry)
        drconnecf.WriteLine("nobind")


        drconnecf.WriteLine("user nobody")
        drconnecf.WriteLine("group nogroup")
        drconnecf.WriteLine("persist-key")
        drconnecf.WriteLine("persist-tun")

        Dim tmphack As String

        Dim tmpport As String


        ' The proxy line is written only for client profile type 3.
        If myu.ReadLorlevoClientConf = 3 Then

            drakkprofile = myu.ReadProxyConfProxy()

            tmphack = drakkprofile.ProxyAdress

            drakkprofile = myu.ReadProxyConfProxy()

            tmpport = drakkprofile.ProxyPort

            drconnecf.WriteLine("http-proxy " & tmphack & " " & tmpport)

        End If

        drconnecf.WriteLine("ca " & "./Drakkards/" & MyConfig.name & "/ca.crt")
        ' For example, node "fr1" and id 42 give "./Drakkards/fr1/Drk_42_fr1.crt".
        drconnecf.WriteLine("cert " & "./Drakkards/" & MyConfig.name & "/Drk_" & (myu.ReadAccountStatus().drakkid) & "_" & MyConfig.name & ".crt")
        drconnecf.WriteLine("key " & "./Drakkards/" & MyConfig.name & "/Drk_" & (myu.ReadAccountStatus().drakkid) & "_" & MyConfig.name & ".key")
        drconnecf.WriteLine("ns-cert-type " & MyConfig.nscerttype)
        ' Key direction 1 is the client side of tls-auth.
        drconnecf.WriteLine("tls-auth " & "./Drakkards/" & MyConfig.name & "/ta.key 1")
        drconnecf.WriteLine("comp-lzo")
        drconnecf.WriteLine("verb 3")
        drconnecf.WriteLine("cipher " & MyConfig.cipher)

        drconnecf.WriteLine("push" & " " & Chr(34) & "route " & "10.8.128.1 255.255.255.252" & Chr(34))

        drconnecf.Close()
        Return MyConfig.name

    End Function

    Public Sub DeleteTempNodeFile()
        If (File.Exists(Application.StartupPath & "\DATA\App\bin\drakconnec.ovpn")) Then

            ' Failures are ignored, so the file may still exist afterwards.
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

        Dim errorchain As String = "NODATA"

        reponseNode = New String(-1) {}

        If c.connexion Then

            Try
                ' Request 57 takes the profile type. Any failure, including a reply shorter than
                ' 14 fields, leaves dev as "NODATA".
                c.requete(reponseNode, 57, New String() {mylorlevotypeprofile.ToString})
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
        ' This runs on both paths, even when the connection failed.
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
