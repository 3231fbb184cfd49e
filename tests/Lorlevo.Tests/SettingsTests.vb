''' <summary>
''' Covers the client's settings file and the start-up behaviour built from it, with no daemon:
''' first start with no file, the language's texts, the tabs a stored account gives, the encoded
''' lines and the proxy modes. Each test rewrites or deletes the file first, so none depends on
''' another's settings. A local listener acts as an HTTP proxy on pool threads while CheckConnect
''' runs in tasks with a time limit. The last test runs the program's entry point on its own thread
''' and drives its forms through Invoke.
''' </summary>
<Collection("client")>
Public Class SettingsTests

    <Fact>
    Public Sub FirstStartShowsTheTrayIconAndTheLanguageWindow()
        ' With no settings file Main_Load acts as on a first start: proxy mode reads 1, the tray
        ' icon shows with its menu and the language chooser opens.
        File.Delete(ConfFile)
        Dim main = DirectCast(DefaultForm("Main", True), Main)
        main.Main_Load()
        Assert.Equal(1, New Utils().ReadLorlevoClientConf())
        Dim tray = Field(main, "MyNotifyIcon")
        Assert.True(tray.Visible)
        Assert.Same(Field(main, "ContextMenuStrip1"), tray.ContextMenuStrip)
        Dim chooser = DefaultForm("SelectDefaultLang")
        Assert.True(chooser.Visible)
        chooser.Close()
    End Sub

    <Fact>
    Public Sub ChosenLanguageGivesTheControlPanelAndTrayMenuItsTexts()
        ResetSettings("draklanguage fr")
        Dim main = DirectCast(DefaultForm("Main", True), Main)
        main.Main_Load()
        Assert.Equal("Panneau de contrôle", Field(main, "ControlPanelToolStripMenuItem").Text)
        Dim panel = DefaultForm("ControlPanel")
        Assert.True(panel.Visible)
        Assert.Equal("Lorlevo - Panneau de contrôle", panel.Text)
        panel.Close()
    End Sub

    <Fact>
    Public Sub StoredAccountGivesTheControlPanelItsAccountTabsShowingOnlyTheSelectedOne()
        ' Status 1 and activated 1 give five account pages in this order; lblUsername shows the
        ' name with a capital first letter, "someone" as "Someone".
        ResetSettings("draklanguage en", "theuseraccount someone|secret1", "drakaccountstatus 1", "drakaccountactivated 1")
        Dim panel = New ControlPanel()
        panel.Show()
        Dim tabs = DirectCast(Field(panel, "TabControl1"), Windows.Forms.TabControl)
        Assert.Equal({"TabPage1", "TabPage2", "TabPage3", "TabPage7", "TabPage5"}, tabs.TabPages.Cast(Of Windows.Forms.TabPage)().Select(Function(p) p.Name).ToArray())
        Assert.Equal("Someone", Field(panel, "lblUsername").Text)
        For Each page As Windows.Forms.Control In tabs.TabPages
            ' Only the selected page is Visible; every other page is hidden.
            Assert.Equal(page Is tabs.SelectedTab, page.Visible)
        Next
        panel.Close()
    End Sub

    <Fact>
    Public Sub LanguageIsStoredEncodedAndReadBack()
        ResetSettings()
        Dim u As New Utils
        u.SaveLanguage("fr")
        Assert.Equal("fr", u.ReadLanguage())
        Dim stored = File.ReadAllLines(ConfFile)
        ' The raw file must not hold the key in plain text, and Crypt applied to each stored line
        ' gives the plain line back.
        Assert.DoesNotContain("draklanguage", String.Join("", stored))
        Assert.Equal({"draklanguage fr"}, stored.Select(Function(l) u.Crypt(l)).ToArray())
    End Sub

    <Fact>
    Public Sub ProxyModesAndAddressRoundTrip()
        ResetSettings("draklanguage en")
        Dim u As New Utils
        ' An empty setting reads as mode 1 and is then stored.
        Assert.Equal(1, u.ReadLorlevoClientConf())
        u.SaveLorlevoClientProxyConf(2)
        Assert.Equal(2, u.ReadLorlevoClientConf())
        ' Address and port are saved before mode 3 is chosen, so the mode change must keep them;
        ' ProxyPortInt is the port as a number, "8080" as 8080.
        u.SaveProxy("proxy.local", "8080", False)
        u.SaveLorlevoClientProxyConf(3)
        Assert.Equal(3, u.ReadLorlevoClientConf())
        Dim p = u.ReadProxyConfProxy()
        Assert.Equal("proxy.local", p.ProxyAdress)
        Assert.Equal("8080", p.ProxyPort)
        Assert.Equal(8080, p.ProxyPortInt)
        Assert.False(p.NeedAuth)
        ' The other settings stay.
        Assert.Equal("en", u.ReadLanguage())
    End Sub

    ''' <summary>A proxy's answer, "ok", to each request on a connection, which stays open.</summary>
    Private Shared Sub AnswerAsAProxy(ByVal listener As Net.Sockets.TcpListener)
        Dim client = listener.AcceptTcpClient()
        ' The next accept is queued before this connection is served, so several connections are
        ' answered at once.
        Threading.ThreadPool.QueueUserWorkItem(Sub() AnswerAsAProxy(listener))
        Dim stream = client.GetStream()
        Dim reader As New StreamReader(stream)
        Try
            While reader.ReadLine() IsNot Nothing
                ' Skips the request's header lines up to the blank one, then sends a fixed 200
                ' whose Content-Length of 2 marks the end of the body "ok" on the open connection.
                While reader.ReadLine() <> ""
                End While
                Dim answer = System.Text.Encoding.ASCII.GetBytes("HTTP/1.1 200 OK" & vbCrLf & "Content-Length: 2" & vbCrLf & vbCrLf & "ok")
                stream.Write(answer, 0, answer.Length)
            End While
        Catch ex As IOException
            ' The client dropped the connection.
        End Try
    End Sub

    <Fact>
    Public Sub InternetCheckThroughTheProxyPassesEachTime()
        ResetSettings("draklanguage en")
        ' Port 0 lets the system pick a free port, read back from LocalEndpoint when the proxy is
        ' saved.
        Dim proxy As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        proxy.Start()
        Threading.ThreadPool.QueueUserWorkItem(Sub() AnswerAsAProxy(proxy))
        Dim u As New Utils
        u.SaveProxy("127.0.0.1", CType(proxy.LocalEndpoint, Net.IPEndPoint).Port.ToString(), False)
        u.SaveLorlevoClientProxyConf(3)
        For i As Integer = 1 To 3
            ' In a task, a hung check fails the assertion after ten seconds instead of blocking;
            ' three rounds show that connections the proxy keeps open do not stop later checks.
            Dim check = Threading.Tasks.Task.Run(Function() u.CheckConnect())
            Assert.True(check.Wait(10000), "check " & i & " still waits")
            Assert.True(check.Result)
        Next
    End Sub

    <Fact>
    Public Sub QuitWhileAMessageBoxIsOpenEndsTheProgram()
        ResetSettings("draklanguage en")
        ' The program's own start, as mono Lorlevo.exe runs it, on a thread of its own.
        Dim program As New Threading.Thread(Sub() GetType(Utils).Assembly.EntryPoint.Invoke(Nothing, {New String() {}})) With {.IsBackground = True}
        program.Start()
        ' A form that the program's thread shows.
        Dim shown = Function(name As String) Windows.Forms.Application.OpenForms.Cast(Of Windows.Forms.Form)().FirstOrDefault(Function(f) f.GetType().Name = name AndAlso f.Visible AndAlso f.InvokeRequired)
        Dim main As Main = Nothing
        WaitFor(Function()
                    main = Windows.Forms.Application.OpenForms.OfType(Of Main)().FirstOrDefault()
                    Return main IsNot Nothing AndAlso main.InvokeRequired
                End Function, 20)
        ' The tray's Proxy window shows its message box when its authentication box is ticked.
        main.Invoke(Sub() Handle(main, "ProxyToolStripMenuItem1_Click"))
        Dim proxy = shown("ProxyDialog")
        ' Ticking the box on the window's own thread opens the strNotSupp message box, which is
        ' left open.
        proxy.BeginInvoke(Sub() Field(proxy, "CheckProxyNeedAuth").Checked = True)
        WaitFor(Function() shown("MessageBoxForm") IsNot Nothing, 20)
        Assert.Equal(Text("strNotSupp"), Field(shown("MessageBoxForm"), "msgbox_text"))

        ' Quit from the tray while the message box is open ends the program.
        main.BeginInvoke(New Windows.Forms.MethodInvoker(AddressOf main.QuitterToolStripMenuItem_Click))
        Assert.True(program.Join(20000))
    End Sub

End Class
