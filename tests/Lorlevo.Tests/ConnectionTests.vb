''' <summary>
''' The OpenVPN profile, the TAP adapter check, and connect, disconnect and the connection monitor
''' through Main, with the stand-ins of stubs/ for WMI, the TAP installer, OpenVPN and the browser.
''' </summary>
<Collection("daemon")>
Public Class ConnectionTests
    ''' <summary>
    ''' The tests read this profile after each GetParamStringForNode call and expect it to be
    ''' deleted once a launch has ended.
    ''' </summary>
    Private ReadOnly Profile As String = Path.Combine(BinDir, "drakconnec.ovpn")

    Private ReadOnly Daemon As DaemonFixture

    Public Sub New(ByVal fixture As DaemonFixture)
        Daemon = fixture
        ' Each test starts from settings with the language set to en, so the expected texts and
        ' message boxes are the English ones.
        ResetSettings("draklanguage en")
    End Sub

    ''' <summary>
    ''' Matches by substring, so any local address whose text contains 10.8 counts as the tunnel's,
    ''' for example 10.8.0.6.
    ''' </summary>
    Private Shared Function Has108Address() As Boolean
        Return Net.Dns.GetHostAddresses(Net.Dns.GetHostName()).Any(Function(a) a.ToString().Contains("10.8"))
    End Function

    ''' <summary>
    ''' A missing log reads as empty, so the length comparisons in the tests start from 0.
    ''' </summary>
    Private Shared Function Log(ByVal name As String) As String
        Dim file = Path.Combine(Windows.Forms.Application.StartupPath, "DATA", name)
        Return If(IO.File.Exists(file), IO.File.ReadAllText(file), "")
    End Function

    ''' <summary>A new account, logged in through Main with automatic connection on.</summary>
    Private Function ConnectedMain() As Main
        ' Auto-connect is saved before the login, so the login below is expected to start the
        ' connection by itself. The assert after the wait fails the test if the monitor thread
        ' never started.
        Call New Utils().SaveAutoConnect(True)
        Dim main = DirectCast(DefaultForm("Main", True), Main)
        main.StartAuthentication(NewAccount(), "secret1")
        WaitFor(Function() main.MonitorThread.IsAlive, 60)
        Assert.True(main.MonitorThread.IsAlive)
        Return main
    End Function

    <Fact>
    Public Sub ProfileNamesTheNodeTheAccountsCertificatesAndTheProxyOnlyInModeThree()
        ' The drakkid the daemon assigned must appear in the certificate and key file names
        ' written into the profile.
        Dim drakkid = New AccountHelper().GetAccountStatus(NewAccount()).DrakkardId
        Dim nodes As New NodeHelper

        ' With no proxy set, the default node must be reached over UDP and the profile must have
        ' no http-proxy line.
        Dim node = nodes.GetParamStringForNode("")
        Dim lines = File.ReadAllLines(Profile)
        Assert.Contains("proto udp", lines)
        Assert.Contains("cert ./Drakkards/" & node & "/Drk_" & drakkid & "_" & node & ".crt", lines)
        Assert.Contains("key ./Drakkards/" & node & "/Drk_" & drakkid & "_" & node & ".key", lines)
        Assert.DoesNotContain(lines, Function(l) l.StartsWith("http-proxy"))

        Dim u As New Utils
        u.SaveProxy("proxy.local", "3128", False)
        ' Proxy mode 3 makes the daemon pick a TCP node and adds http-proxy to the profile. A node
        ' line with only four fields gets the default cipher.
        u.SaveLorlevoClientProxyConf(3)
        node = nodes.GetParamStringForNode("")
        lines = File.ReadAllLines(Profile)
        Assert.Contains("proto tcp", lines)
        Assert.Contains("http-proxy proxy.local 3128", lines)
        Assert.Contains("ca ./Drakkards/" & node & "/ca.crt", lines)
        Assert.Contains("cipher DES-EDE3-CBC", lines)

        ' The node's own cipher.
        Dim nodeList = Path.Combine(Daemon.DataDir, "nodes.txt")
        ' A nodes.txt in the daemon's data folder overrides the one beside its exe, and a fifth
        ' field sets the cipher. The file is deleted in Finally so later tests see the default
        ' nodes again.
        File.WriteAllText(nodeList, "us1 tcp localhost 1443 AES-256-CBC" & vbLf)
        Try
            nodes.GetParamStringForNode("")
        Finally
            File.Delete(nodeList)
        End Try
        Assert.Contains("cipher AES-256-CBC", File.ReadAllLines(Profile))
    End Sub

    <Fact>
    Public Sub TapAdapterIsSeenOnlyOnceInstalled()
        ' Removes any tap0901 left by earlier tests, so the first check must report no adapter.
        ' After that, installing must make the adapter visible.
        Process.Start("ip", "link delete tap0901").WaitForExit()
        Dim u As New Utils
        Assert.False(u.wmiNetAdapterInfo())
        Process.Start(New ProcessStartInfo("tapinstall.exe", "install ""OemWin2k.inf"" tap0901")).WaitForExit()
        Assert.True(u.wmiNetAdapterInfo())
    End Sub

    <Fact>
    Public Sub StartConnectsAndStopDisconnects()
        Dim main = ConnectedMain()
        Assert.True(Has108Address())
        Assert.Equal(Text("strNewConnectedToDrakNet") & "fr1", Field(main, "MyNotifyIcon").BalloonTipText)
        Assert.NotEmpty(Process.GetProcessesByName("openvpn"))
        Assert.NotEmpty(Process.GetProcessesByName("iceweasel"))
        main.LaunchThread.Join()
        Assert.False(File.Exists(Profile))
        ' As a user would, some time after the connection: the browser launcher has ended.
        Threading.Thread.Sleep(1000)

        ' Stopping must end OpenVPN at once. The 10.8 address may take up to the WaitFor limit to
        ' disappear.
        main.demarrerSUB()
        Assert.Empty(Process.GetProcessesByName("openvpn"))
        WaitFor(Function() Not Has108Address(), 5)
        Assert.False(Has108Address())
        ' The disconnect is expected to open the lost-connection page in the browser.
        Assert.Contains("lorlevolost.html", Log("browser.log"))
    End Sub

    <Fact>
    Public Sub MonitorReportsATunnelThatDroppedByItself()
        Dim main = ConnectedMain()
        ' Killing OpenVPN from outside simulates a dropped tunnel. The monitor must notice this,
        ' end within 40 seconds and show the connection-lost balloon.
        For Each openvpn In Process.GetProcessesByName("openvpn")
            openvpn.Kill()
        Next
        Assert.True(main.MonitorThread.Join(40000))
        Assert.Equal(Text("strConnectionLost"), Field(main, "MyNotifyIcon").BalloonTipText)
    End Sub

    <Fact>
    Public Sub MonitorKeepsATunnelWhoseAddressIsListedBeforeFiveOthers()
        Dim main = ConnectedMain()
        Dim add = Sub(args As String) Process.Start("ip", args).WaitForExit()
        ' Adds five addresses on a new device so that they are listed before the tunnel's address.
        ' The monitor must still find the tunnel and keep running for 11 seconds. Finally removes
        ' the device and disconnects even if the assert fails.
        add("tuntap add dev lan0 mode tap")
        Try
            add("link set lan0 up")
            For i As Integer = 1 To 5
                add("addr add 192.0.2." & i & "/32 dev lan0")
            Next
            Assert.False(main.MonitorThread.Join(11000))
        Finally
            add("link delete lan0")
            main.demarrerSUB()
        End Try
    End Sub

    <Fact>
    Public Sub FailedDriverInstallEndsTheWaitAndAStopWhileConnectingCleansUp()
        Process.Start("ip", "link delete tap0901").WaitForExit()
        ' A tapinstall.exe that exits with 1 is placed first on PATH so the driver install fails.
        ' Finally restores PATH and aborts the launch thread whatever the outcome.
        Dim failing = Path.Combine(Path.GetTempPath(), "failing-installer")
        Directory.CreateDirectory(failing)
        File.WriteAllText(Path.Combine(failing, "tapinstall.exe"), "#!/bin/sh" & vbLf & "exit 1" & vbLf)
        Process.Start("chmod", "+x " & Path.Combine(failing, "tapinstall.exe")).WaitForExit()
        Dim searchPath = Environment.GetEnvironmentVariable("PATH")
        Environment.SetEnvironmentVariable("PATH", failing & ":" & searchPath)
        Dim main = DirectCast(DefaultForm("Main", True), Main)
        Try
            main.StartLorlevoLaunchThread()
            Dim tray = Field(main, "MyNotifyIcon")
            WaitFor(Function() tray.Text.Contains(Text("strConnecting")), 20)
            Assert.Contains(Text("strConnecting"), tray.Text)

            ' OpenVPN finds no adapter, so the launch waits for the tunnel: the user stops it.
            Assert.Empty(AnswerMessageBoxes(Sub()
                                                main.demarrerSUB()
                                                main.LaunchThread.Join(10000)
                                            End Sub))
            Assert.False(main.isLoading)
            Assert.False(File.Exists(Profile))
        Finally
            Environment.SetEnvironmentVariable("PATH", searchPath)
            main.LaunchThread.Abort()
        End Try
    End Sub

    <Fact>
    Public Sub BrowserChatAndSiteLinksRecordTheirPages()
        Dim main = DirectCast(DefaultForm("Main", True), Main)
        ' Each log is measured before the click, and only the text appended after it is checked,
        ' because the logs persist across tests.
        Dim before = Log("browser.log").Length
        main.BrowserToolStripMenuItem_Click()
        WaitFor(Function() Log("browser.log").Length > before, 5)
        Assert.Contains("(home page)", Log("browser.log").Substring(before))

        before = Log("miranda.log").Length
        main.OuvrirChatToolStripMenuItem_Click()
        WaitFor(Function() Log("miranda.log").Length > before, 5)
        Assert.StartsWith("started", Log("miranda.log").Substring(before))

        before = Log("firefox.log").Length
        Dim about = New AboutForm()
        Handle(about, "LinkLabel1_LinkClicked", New Windows.Forms.LinkLabelLinkClickedEventArgs(Nothing))
        WaitFor(Function() Log("firefox.log").Length > before, 5)
        Assert.Contains("http://www.productsite.example/", Log("firefox.log").Substring(before))
    End Sub

    <Fact>
    Public Sub AccountThatIsNotActiveGetsNoConnection()
        Dim user = NewAccount()
        ' Field 7 is expDate. A past date makes the daemon report the account as not activated.
        Daemon.SetAccountField(user, 7, "2001-01-01")
        Dim main = DirectCast(DefaultForm("Main", True), Main)
        main.StartAuthentication(user, "secret1")
        ' Connecting must then show only the outdated-trial message and must never start the
        ' launch thread.
        Assert.Equal({"Your Trial Version of Lorlevo is outdated"}, AnswerMessageBoxes(AddressOf main.demarrerSUB))
        Assert.False(main.LaunchThread.IsAlive)
    End Sub
End Class
