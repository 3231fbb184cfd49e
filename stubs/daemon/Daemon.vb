' Lorlevo account daemon: STAND-IN. This replaces the service's account daemon, which cannot be
' had, so that the client can be run and tested on this machine. It speaks the server side of
' LorlevoDaemonHelper's protocol and keeps its accounts in plain text files.
'
' Usage: mono LorlevoDaemon.exe DATA_FOLDER
' It listens on SRVDrkDaemonIP:SRVDrkDaemonPort of the client's GlobalStrings.resx (embedded).
' DATA_FOLDER holds (created when missing, re-read on every request, so tests may edit them):
'   clients.txt   client id|status      status 1 registered, 0 an account was created from it
'   accounts.txt  userId|user|md5 of password|salted password|drakkid|status|creaDate|expDate
'                 status 1 trial, 2 (any other value) paid; dates yyyy-MM-dd; the account is
'                 activated until expDate has passed.
'   nodes.txt     optional; otherwise the nodes.txt beside the exe: name proto host port [cipher]
'   drop.txt      optional: op codes, one a line, on which the connection is closed unanswered
Module Daemon
    Const TRIAL_DAYS As Integer = 7
    Const CLIENTS_HEADER As String = "# client id|status (1 registered, 0 an account was created from it)"
    Const ACCOUNTS_HEADER As String = "# userId|user|md5 of password|salted password|drakkid|status (1 trial, 2 paid)|creaDate|expDate (yyyy-MM-dd)"

    Private dataDir As String
    Private dataLock As New Object

    Sub Main(ByVal args() As String)
        Dim settings As New Resources.ResourceManager("LorlevoDaemon.GlobalStrings", Reflection.Assembly.GetExecutingAssembly())
        Dim host As String = settings.GetString("SRVDrkDaemonIP")
        Dim port As Integer = CInt(settings.GetString("SRVDrkDaemonPort"))
        Dim address As IPAddress = Nothing

        dataDir = Path.GetFullPath(If(args.Length > 0, args(0), "data"))
        Directory.CreateDirectory(dataDir)
        If Not File.Exists(ClientsFile()) Then File.WriteAllText(ClientsFile(), CLIENTS_HEADER & vbLf)
        If Not File.Exists(AccountsFile()) Then File.WriteAllText(AccountsFile(), ACCOUNTS_HEADER & vbLf)

        If Not IPAddress.TryParse(host, address) Then address = Dns.GetHostAddresses(host)(0)
        Dim listener As New TcpListener(address, port)
        listener.Start()
        Log("stand-in account daemon listening on " & address.ToString() & ":" & port & ", data in " & dataDir)

        While True
            Dim s As Socket = listener.AcceptSocket()
            Dim t As New Thread(AddressOf Serve)
            t.IsBackground = True
            t.Start(s)
        End While
    End Sub

    Sub Log(ByVal line As String)
        SyncLock dataLock
            Console.WriteLine(DateTime.Now.ToString("HH:mm:ss") & " " & line)
            Console.Out.Flush()
        End SyncLock
    End Sub

    Sub Serve(ByVal o As Object)
        Dim s As Socket = o
        Dim conn As New DaemonConnection(s)
        Dim op As Byte
        Dim args() As String = Nothing
        Dim reply() As String

        Try
            If Not conn.Handshake() Then
                Log("handshake refused, connection closed")
                Return
            End If
            While conn.ReadRequest(op, args)
                If File.Exists(Path.Combine(dataDir, "drop.txt")) AndAlso File.ReadAllLines(Path.Combine(dataDir, "drop.txt")).Contains(op.ToString()) Then
                    Log("op " & op & " dropped: connection closed unanswered")
                    Exit While
                End If
                SyncLock dataLock
                    reply = HandleRequest(op, args)
                End SyncLock
                If Not conn.WriteReply(reply) Then Exit While
            End While
        Catch ex As Exception
            Log("connection error: " & ex.Message)
        Finally
            s.Close()
        End Try
    End Sub

    Function Arg(ByVal args() As String, ByVal i As Integer) As String
        If i < args.Length Then Return args(i)
        Return ""
    End Function

    Function HandleRequest(ByVal op As Byte, ByVal args() As String) As String()
        Dim reply() As String
        Dim what As String
        Dim acc() As String
        Dim accounts As List(Of String()) = ReadRecords(AccountsFile())
        Dim clients As List(Of String()) = ReadRecords(ClientsFile())

        Select Case op
            Case 51 ' register(client id)
                what = "register " & Arg(args, 0)
                If Arg(args, 0) <> "" AndAlso Find(clients, 0, Arg(args, 0)) Is Nothing Then
                    clients.Add(New String() {Arg(args, 0), "1"})
                    WriteRecords(ClientsFile(), CLIENTS_HEADER, clients)
                End If
                reply = {"true"}

            Case 52 ' client status(client id)
                what = "client status " & Arg(args, 0)
                Dim c() As String = Find(clients, 0, Arg(args, 0))
                reply = {If(c Is Nothing, "noreg", c(1))}

            Case 53 ' login(user, md5 of password)
                what = "login " & Arg(args, 0)
                acc = Find(accounts, 1, Arg(args, 0))
                reply = {If(acc IsNot Nothing AndAlso String.Equals(acc(2), Arg(args, 1), StringComparison.OrdinalIgnoreCase), "1", "0")}

            Case 54 ' account status(user)
                what = "account status " & Arg(args, 0)
                acc = Find(accounts, 1, Arg(args, 0))
                If acc Is Nothing Then
                    reply = {"NODATA", "NODATA", "NODATA", "NODATA", "NODATA", "NODATA"}
                Else
                    reply = {acc(0), acc(6), acc(4), acc(5), Activated(acc(7)), acc(7)}
                End If

            Case 55 ' check user name
                what = "check user name " & Arg(args, 0)
                reply = {If(Find(accounts, 1, Arg(args, 0)) Is Nothing, "0", "1")}

            Case 56 ' create(user, client id, md5 of password, salted password)
                what = "create " & Arg(args, 0)
                reply = {CreateAccount(accounts, clients, args)}

            Case 57 ' node config(profile type)
                what = "node config for profile type " & Arg(args, 0)
                reply = NodeConfig(Arg(args, 0))

            Case 58 ' recovery(drakkid)
                what = "recovery " & Arg(args, 0)
                acc = Find(accounts, 4, Arg(args, 0))
                reply = {If(acc Is Nothing, "NODATA", acc(1))}

            Case 59 ' update password(user, md5 of password, salted password)
                what = "update password " & Arg(args, 0)
                acc = Find(accounts, 1, Arg(args, 0))
                If acc Is Nothing OrElse Arg(args, 1) = "" OrElse (Arg(args, 1) & Arg(args, 2)).Contains("|") Then
                    reply = {"0"}
                Else
                    acc(2) = Arg(args, 1)
                    acc(3) = Arg(args, 2)
                    WriteRecords(AccountsFile(), ACCOUNTS_HEADER, accounts)
                    reply = {"1"}
                End If

            Case 60 ' node names
                what = "node names"
                Dim names As New List(Of String)
                For Each n() As String In ReadNodes()
                    names.Add(n(0))
                Next
                reply = names.ToArray()

            Case 61 ' drakkards(drakkid, status)
                what = "drakkards " & Arg(args, 0) & " status " & Arg(args, 1)
                reply = Drakkards(accounts, Arg(args, 0))

            Case Else
                what = "unknown op"
                reply = {}
        End Select

        Log("op " & op & " " & what & " -> " & If(op = 61 OrElse reply.Length = 0, reply.Length & " strings", String.Join(" ", reply)))
        Return reply
    End Function

    Function CreateAccount(ByVal accounts As List(Of String()), ByVal clients As List(Of String()), ByVal args() As String) As String
        Dim user As String = Arg(args, 0)
        Dim clientId As String = Arg(args, 1)
        Dim userId As Integer = 0
        Dim drakkid As Integer = 1000
        Dim c() As String

        If user = "" OrElse Arg(args, 2) = "" OrElse String.Join("", args).Contains("|") Then Return "no"
        If Find(accounts, 1, user) IsNot Nothing Then Return "no"

        For Each a() As String In accounts
            userId = Math.Max(userId, CInt(Val(a(0))))
            drakkid = Math.Max(drakkid, CInt(Val(a(4))))
        Next

        accounts.Add(New String() {(userId + 1).ToString(), user, Arg(args, 2), Arg(args, 3), (drakkid + 1).ToString(), "1", _
                                   DateTime.Today.ToString("yyyy-MM-dd"), DateTime.Today.AddDays(TRIAL_DAYS).ToString("yyyy-MM-dd")})
        WriteRecords(AccountsFile(), ACCOUNTS_HEADER, accounts)

        ' One trial per client: op 52 now answers "0" for it.
        If clientId <> "" Then
            c = Find(clients, 0, clientId)
            If c Is Nothing Then
                clients.Add(New String() {clientId, "0"})
            Else
                c(1) = "0"
            End If
            WriteRecords(ClientsFile(), CLIENTS_HEADER, clients)
        End If

        Return "yes"
    End Function

    Function Activated(ByVal expDate As String) As String
        Dim d As DateTime

        If DateTime.TryParseExact(expDate, "yyyy-MM-dd", Globalization.CultureInfo.InvariantCulture, Globalization.DateTimeStyles.None, d) AndAlso DateTime.Today <= d Then
            Return "1"
        End If

        Return "0"
    End Function

    Function NodeConfig(ByVal profileType As String) As String()
        Dim nodes As List(Of String()) = ReadNodes()
        Dim wanted As String = If(profileType = "3", "tcp", "udp")
        Dim node() As String = Nothing

        ' Through an HTTP proxy only TCP works.
        For Each n() As String In nodes
            If node Is Nothing AndAlso n(1).ToLower() = wanted Then node = n
        Next
        If node Is Nothing AndAlso nodes.Count > 0 Then node = nodes(0)
        If node Is Nothing Then Return {}

        ' name, exectype, dev, proto, remote, resolv-retry, nobind, user, group, persist-key,
        ' persist-tun, ns-cert-type, comp-lzo, cipher
        Return {node(0), "client", "tap", node(1).ToLower(), node(2) & " " & node(3), "infinite", "nobind", "nobody", "nogroup", _
                "persist-key", "persist-tun", "server", "comp-lzo", If(node.Length > 4, node(4), "DES-EDE3-CBC")}
    End Function

    Function Drakkards(ByVal accounts As List(Of String()), ByVal drakkid As String) As String()
        Dim reply As New List(Of String)
        Dim nodes As List(Of String()) = ReadNodes()

        If drakkid = "" OrElse Find(accounts, 4, drakkid) Is Nothing Then Return {"0"}

        reply.Add(nodes.Count.ToString())
        For Each n() As String In nodes
            Dim seed As String = drakkid & "|" & n(0)
            reply.AddRange(New String() {n(0), "4", _
                "ca.crt", Pem("CERTIFICATE", "ca|" & seed), _
                "Drk_" & drakkid & "_" & n(0) & ".crt", Pem("CERTIFICATE", "crt|" & seed), _
                "Drk_" & drakkid & "_" & n(0) & ".key", Pem("PRIVATE KEY", "key|" & seed), _
                "ta.key", StaticKey("ta|" & seed)})
        Next

        Return reply.ToArray()
    End Function

    ''' <summary>A PEM-looking block whose bytes derive from the seed (not a real certificate).</summary>
    Function Pem(ByVal label As String, ByVal seed As String) As String
        Dim b64 As String = Convert.ToBase64String(Derive(seed, 9))
        Dim sb As New StringBuilder("-----BEGIN " & label & "-----" & vbLf)

        For i As Integer = 0 To b64.Length - 1 Step 64
            sb.Append(b64.Substring(i, Math.Min(64, b64.Length - i)) & vbLf)
        Next

        Return sb.ToString() & "-----END " & label & "-----"
    End Function

    ''' <summary>An OpenVPN static key block (256 bytes as 16 lines of hex) derived from the seed.</summary>
    Function StaticKey(ByVal seed As String) As String
        Dim hex As String = BitConverter.ToString(Derive(seed, 8)).Replace("-", "").ToLower()
        Dim sb As New StringBuilder("-----BEGIN OpenVPN Static key V1-----" & vbLf)

        For i As Integer = 0 To hex.Length - 1 Step 32
            sb.Append(hex.Substring(i, 32) & vbLf)
        Next

        Return sb.ToString() & "-----END OpenVPN Static key V1-----"
    End Function

    Function Derive(ByVal seed As String, ByVal blocks As Integer) As Byte()
        Dim result As New List(Of Byte)

        Using sha As SHA256 = SHA256.Create()
            For i As Integer = 0 To blocks - 1
                result.AddRange(sha.ComputeHash(Encoding.ASCII.GetBytes(seed & "|" & i)))
            Next
        End Using

        Return result.ToArray()
    End Function

    Function ClientsFile() As String
        Return Path.Combine(dataDir, "clients.txt")
    End Function

    Function AccountsFile() As String
        Return Path.Combine(dataDir, "accounts.txt")
    End Function

    Function ReadNodes() As List(Of String())
        Dim f As String = Path.Combine(dataDir, "nodes.txt")
        Dim nodes As New List(Of String())

        If Not File.Exists(f) Then f = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "nodes.txt")
        If Not File.Exists(f) Then Return nodes

        For Each line As String In File.ReadAllLines(f)
            Dim fields() As String = line.Split(New Char() {" "c, vbTab}, StringSplitOptions.RemoveEmptyEntries)
            If fields.Length >= 4 AndAlso Not fields(0).StartsWith("#") Then nodes.Add(fields)
        Next

        Return nodes
    End Function

    ''' <summary>The '|'-separated records of a data file; blank and '#' lines are skipped.</summary>
    Function ReadRecords(ByVal f As String) As List(Of String())
        Dim records As New List(Of String())

        If Not File.Exists(f) Then Return records
        For Each line As String In File.ReadAllLines(f)
            If line.Trim() <> "" AndAlso Not line.StartsWith("#") Then
                Dim fields() As String = line.Trim().Split("|"c)
                ' Short lines are padded so that a hand-edited file cannot crash a request.
                If fields.Length < 8 Then ReDim Preserve fields(7)
                For i As Integer = 0 To fields.Length - 1
                    fields(i) = If(fields(i), "").Trim()
                Next
                records.Add(fields)
            End If
        Next

        Return records
    End Function

    Sub WriteRecords(ByVal f As String, ByVal header As String, ByVal records As List(Of String()))
        Dim lines As New List(Of String)
        Dim width As Integer = If(f = ClientsFile(), 2, 8)

        lines.Add(header)
        For Each r() As String In records
            Dim fields(width - 1) As String
            Array.Copy(r, fields, width)
            lines.Add(String.Join("|", fields))
        Next

        File.WriteAllLines(f, lines)
    End Sub

    ''' <summary>The first record whose field matches the value (user names ignore case).</summary>
    Function Find(ByVal records As List(Of String()), ByVal field As Integer, ByVal value As String) As String()
        For Each r() As String In records
            If value <> "" AndAlso String.Equals(r(field), value, StringComparison.OrdinalIgnoreCase) Then Return r
        Next

        Return Nothing
    End Function
End Module
