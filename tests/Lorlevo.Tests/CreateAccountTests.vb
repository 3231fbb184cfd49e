''' <summary>
''' Creating a trial or a paid account through CreateTrial and CreatePaid, and AccountCheckout,
''' against the daemon stand-in.
''' </summary>
<Collection("daemon")>
Public Class CreateAccountTests
    ''' <summary>
    ''' The collection's shared daemon fixture; the refusal test reads its DataDir to see whether
    ''' the daemon's accounts file changed.
    ''' </summary>
    Private ReadOnly Daemon As DaemonFixture

    Public Sub New(ByVal fixture As DaemonFixture)
        Daemon = fixture
        ' xUnit builds a new instance for each test, so every test starts from a settings file
        ' holding only the language line, with no account or proxy left by an earlier test.
        ResetSettings("draklanguage en")
    End Sub

    ''' <summary>Fills a create form and clicks its create button.</summary>
    Private Shared Sub Create(ByVal form As Object, ByVal user As String, ByVal pass As String, ByVal passVerif As String)
        ' Main's default instance is replaced before every attempt, so nothing an earlier attempt
        ' or test left on it affects this one.
        DefaultForm("Main", True)
        form.Show()
        Field(form, "txtUsername").Text = user
        Field(form, "txtPass").Text = pass
        Field(form, "txtPassVerif").Text = passVerif
        ' The handler runs on this thread with no sender, so the assertions after Create see its
        ' effects at once.
        Handle(form, "btnCreateacc_Click")
    End Sub

    <Fact>
    Public Sub TrialAccountIsCreatedLoggedInAndItsRecoveryFileSaved()
        Dim user = NewUser()
        Dim panel = DefaultForm("ControlPanel", True)
        panel.Show()
        Handle(panel, "trialBtn_Click")
        Create(DefaultForm("CreateTrial"), user, "secret1", "secret1")

        Assert.True(New AccountHelper().LoginAccount(user, "secret1"))
        Assert.Equal(user, New Utils().ReadAccountInfos().username)
        Dim checkout = DefaultForm("AccountCheckout")
        Assert.True(checkout.Visible)
        Assert.Equal(user, Field(checkout, "lblUsername").Text)

        Dim file = Path.Combine(Path.GetTempPath(), user & ".drak")
        Field(checkout, "SaveFileDialog1").FileName = file
        ' The FileOk handler may show message boxes; answering them lets it return instead of
        ' blocking the test.
        AnswerMessageBoxes(Sub() Handle(checkout, "SaveFileDialog1_FileOk", New ComponentModel.CancelEventArgs()))
        ' The saved recovery file must read back the drakkid that the login stored in the account
        ' status.
        Assert.Equal(New Utils().ReadAccountStatus().drakkid, New RecoveryHelper().ReadDrakFile(file))
        checkout.Close()

        ' The Control Panel that the tray item opens now shows the account's pages.
        Handle(DefaultForm("Main"), "ControlPanelToolStripMenuItem_Click")
        panel = DefaultForm("ControlPanel")
        Assert.True(panel.Visible)
        ' Logged in, the panel holds the account page TabPage1 and not TabPage6, the reverse of
        ' the panel after a log out.
        Assert.True(Field(panel, "TabControl1").TabPages.Contains(Field(panel, "TabPage1")))
        Assert.False(Field(panel, "TabControl1").TabPages.Contains(Field(panel, "TabPage6")))
    End Sub

    <Fact>
    Public Sub PaidAccountStaysATrialUntilBoughtAndOffersThePurchase()
        Dim user = NewUser()
        Create(New CreatePaid(), user, "secret1", "secret1")

        Assert.True(New AccountHelper().LoginAccount(user, "secret1"))
        ' Right after creation the paid account reads status "1", the same status a trial log in
        ' stores, so nothing has been bought yet.
        Assert.Equal("1", New Utils().ReadAccountStatus().status)
        DefaultForm("AccountCheckout").Close()
        Dim panel = New ControlPanel()
        panel.Show()
        Assert.True(Field(panel, "BtnBuyHome").Visible)
        panel.Close()
    End Sub

    <Fact>
    Public Sub BadNamesShortPasswordsDifferingConfirmationAndTakenNamesAreRefused()
        Dim taken = NewAccount()
        ' Snapshot taken after the taken account exists, so each later comparison shows that a
        ' refused attempt wrote nothing.
        Dim accounts = File.ReadAllText(Path.Combine(Daemon.DataDir, "accounts.txt"))
        ' The same form instance takes every attempt, so each check reads the result of the latest
        ' click.
        For Each form As Object In {New CreateTrial(), New CreatePaid()}
            Create(form, "abc", "secret1", "secret1")
            Assert.Equal(Text("strUsernameRequires"), Field(form, "ErrorProvider1").GetError(Field(form, "txtUsername")))
            Create(form, "ab_c", "secret1", "secret1")
            Assert.Equal(Text("strUsernameRequires"), Field(form, "ErrorProvider1").GetError(Field(form, "txtUsername")))
            ' "abc" fails for its length and "ab_c" for its underscore; "abcd" passes the name
            ' rule, so only the five-character password is refused here.
            Create(form, "abcd", "secre", "secre")
            Assert.Equal(Text("strPassRequires"), Field(form, "ErrorProvider1").GetError(Field(form, "txtPass")))
            Assert.Equal(accounts, File.ReadAllText(Path.Combine(Daemon.DataDir, "accounts.txt")))

            ' A fresh name keeps the mismatch as the only fault; mismatch and taken name are
            ' reported in lblFeedback, not the ErrorProvider.
            Create(form, NewUser(), "secret1", "secret2")
            Assert.Equal(Text("strWrongPassValid"), Field(form, "lblFeedback").Text)
            Create(form, taken, "secret1", "secret1")
            Assert.Equal(Text("strUsernameNotAvailable"), Field(form, "lblFeedback").Text)
            Assert.True(Field(form, "PictureBox3").Visible)
            Assert.Equal(accounts, File.ReadAllText(Path.Combine(Daemon.DataDir, "accounts.txt")))
            form.Close()
        Next
    End Sub
End Class
