''' <summary>
''' Registration, log in, auto-login, account status and log out, through the program's own
''' classes against the daemon stand-in.
''' </summary>
<Collection("daemon")>
Public Class DaemonJobsTests
    Private ReadOnly Daemon As DaemonFixture

    Public Sub New(ByVal fixture As DaemonFixture)
        Daemon = fixture
        ResetSettings("draklanguage en")
    End Sub

    <Fact>
    Public Sub StartRegistersAnUnknownClient()
        ' An empty client list makes this client unknown to the daemon, so its status reads
        ' "noreg".
        File.WriteAllText(Path.Combine(Daemon.DataDir, "clients.txt"), "")
        Dim client As New ClientHelper
        Assert.Equal("noreg", client.GetClientStatus())
        ' A connection dropped before the daemon's answer registers nothing.
        Dim drop = Path.Combine(Daemon.DataDir, "drop.txt")
        ' With drop.txt in its data folder the daemon drops the connection before answering;
        ' deleting it in Finally lets every later request be answered.
        File.WriteAllText(drop, "51")
        Try
            Assert.False(client.RegisterToServer())
        Finally
            File.Delete(drop)
        End Try
        Assert.Equal("noreg", client.GetClientStatus())
        ' The check registers the still unknown client, after which the status reads "1" and Main
        ' marks the client authorized.
        DirectCast(DefaultForm("Main", True), Main).StartLorlevoCheckClientStatus()
        Assert.Equal("1", client.GetClientStatus())
        Assert.True(DirectCast(DefaultForm("Main"), Main).ClientAuthorized)
    End Sub

    <Fact>
    Public Sub ClientThatCreatedAnAccountMayOpenNoNewTrial()
        ' An account created from this client is enough for the same check to leave the client
        ' unauthorized and the trial closed.
        NewAccount()
        Dim main = DirectCast(DefaultForm("Main", True), Main)
        main.StartLorlevoCheckClientStatus()
        Assert.False(main.ClientAuthorized)
        Dim panel = DefaultForm("ControlPanel")
        panel.Show()
        Assert.False(Field(panel, "trialBtn").Enabled)
        Assert.True(Field(panel, "lblNoNewTrial").Visible)
        panel.Close()
    End Sub

    <Fact>
    Public Sub LogInThroughTheLoginWindowStoresStatusDrakkardsAndAccount()
        Dim user = NewAccount()
        DefaultForm("Main", True)
        Dim login = DefaultForm("Login")
        Field(login, "txtUsernameOk").Text = user
        Field(login, "txtPassOk").Text = "secret1"
        ' The click logs in on this thread; the checks below read what it stored.
        Handle(login, "nextBtn_Click_1")

        Dim u As New Utils
        Assert.Equal(user, u.ReadAccountInfos().username)
        Dim status = u.ReadAccountStatus()
        Assert.Equal("1", status.status)
        Assert.Equal("1", status.activated)
        ' Each node gets its own folder under Drakkards; here there are three, each with four
        ' files, one the key named from the drakkid and the node, e.g. Drk_<drakkid>_fr1.key.
        Dim nodes = Directory.GetDirectories(Path.Combine(BinDir, "Drakkards"))
        Assert.Equal(3, nodes.Length)
        For Each node In nodes
            Dim name = Path.GetFileName(node)
            Assert.True(File.Exists(Path.Combine(node, "Drk_" & status.drakkid & "_" & name & ".key")))
            Assert.Equal(4, Directory.GetFiles(node).Length)
        Next
        Dim main = DefaultForm("Main")
        ' The balloon text is the strBaloonAuthOK string followed directly by the user name.
        Assert.Equal(Text("strBaloonAuthOK") & user, Field(main, "MyNotifyIcon").BalloonTipText)
        ' The tray item shows the account's status.
        Handle(main, "MyNotifyIcon_MouseUp")
        ' Status "1" with activated "1" shows as "Trial - Active".
        Assert.Equal(user & " : Trial - Active", Field(main, "ValToolStripMenuItem").Text)
    End Sub

    <Fact>
    Public Sub TrayMenuFollowsLogInAndLogOutAfterTheIconWasDoubleClicked()
        Dim user = NewAccount()
        Dim main = DirectCast(DefaultForm("Main", True), Main)
        main.StartAuthentication(user, "secret1")
        ' The icon's own raising members, as Mono calls them on a double-click and on a release.
        Dim tray = Field(main, "MyNotifyIcon")
        ' Calls the icon's own non-public raising members, so the events pass through the icon's
        ' handlers instead of straight into the form's handler as Handle does.
        Dim raise = Sub(name As String, e As EventArgs) tray.GetType().GetMethod(name, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(tray, {e})
        Dim release As New Windows.Forms.MouseEventArgs(Windows.Forms.MouseButtons.Left, 1, 0, 0, 0)
        ' The double-click comes before the release, so the menu must still be updated on a
        ' release that follows one.
        raise("OnDoubleClick", EventArgs.Empty)
        raise("OnMouseUp", release)
        Assert.Equal(user & " : Trial - Active", Field(main, "ValToolStripMenuItem").Text)

        main.LogoutToolStripMenuItem_Click()
        ' After the log out the same release sets the item back to the login prompt.
        raise("OnMouseUp", release)
        Assert.Equal(Text("strLoginStrip"), Field(main, "ValToolStripMenuItem").Text)
    End Sub

    <Fact>
    Public Sub WrongPasswordIsRefusedAndNothingIsStored()
        Dim user = NewAccount()
        Dim main = DirectCast(DefaultForm("Main", True), Main)
        main.StartAuthentication(user, "wrong12")
        Assert.Equal(Text("strWrongUserOrPass"), Field(main, "MyNotifyIcon").BalloonTipText)
        ' An empty CheckAccount shows that no credentials were stored after the refusal.
        Assert.Equal("", New Utils().CheckAccount())
    End Sub

    <Fact>
    Public Sub StoredCredentialsLogInAtStart()
        Dim user = NewAccount()
        ' The stored account line holds the user and the password joined by "|"; Main_Load logs in
        ' from it without the login window.
        ResetSettings("draklanguage en", "theuseraccount " & user & "|secret1")
        Dim main = DirectCast(DefaultForm("Main", True), Main)
        main.Main_Load()
        Dim status = New Utils().ReadAccountStatus()
        Assert.Equal("1", status.activated)
        Assert.Equal(3, Directory.GetDirectories(Path.Combine(BinDir, "Drakkards")).Length)
    End Sub

    <Fact>
    Public Sub LogOutDeletesTheStoredAccountAndOpensTheLoginPage()
        ' The stored account exists on no daemon; log out needs only the stored line.
        ResetSettings("draklanguage en", "theuseraccount someone|secret1")
        DirectCast(DefaultForm("Main", True), Main).LogoutToolStripMenuItem_Click()
        Assert.Equal("", New Utils().CheckAccount())
        Dim panel = DefaultForm("ControlPanel")
        Assert.True(panel.Visible)
        Assert.True(Field(panel, "TabControl1").TabPages.Contains(Field(panel, "TabPage6")))
        Assert.False(Field(panel, "TabControl1").TabPages.Contains(Field(panel, "TabPage1")))
        panel.Close()
    End Sub

    <Fact>
    Public Sub ExpiredAccountReadsNotActivated()
        Dim user = NewAccount()
        ' Field 7 of the account's line gets a past date; both the daemon's answer and the stored
        ' status then read activated "0".
        Daemon.SetAccountField(user, 7, "2001-01-01")
        Assert.Equal("0", New AccountHelper().GetAccountStatus(user).activated)
        Assert.Equal("0", New Utils().ReadAccountStatus().activated)
    End Sub

    <Fact>
    Public Sub DrakkardNameThatWouldLeaveItsFolderIsNotWritten()
        Dim nodes = Path.Combine(Daemon.DataDir, "nodes.txt")
        ' The first node's name holds "../", so a folder made from it under Drakkards would land
        ' directly in BinDir; the second name is plain.
        File.WriteAllText(nodes, "../escape udp localhost 1194" & vbLf & "fr1 udp localhost 1195" & vbLf)
        Try
            ResetSettings("draklanguage en", "drakaccountstatus 1")
            Call New DrakkardManager().getDrakkards("1001")
        Finally
            File.Delete(nodes)
        End Try
        ' The missing BinDir\escape shows that the bad name was skipped, while fr1 was still
        ' written.
        Assert.False(Directory.Exists(Path.Combine(BinDir, "escape")))
        Assert.True(Directory.Exists(Path.Combine(BinDir, "Drakkards", "fr1")))
    End Sub
End Class
