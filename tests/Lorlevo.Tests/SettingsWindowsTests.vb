''' <summary>
''' The settings as the Control Panel, the Settings window and the Proxy window save them and read
''' them back, and the update check after a log in.
''' </summary>
<Collection("daemon")>
Public Class SettingsWindowsTests

    ''' <summary>
    ''' The fixture is taken only so the collection's daemon is running; the settings file is
    ''' rewritten for each test.
    ''' </summary>
    Public Sub New(ByVal fixture As DaemonFixture)
        ResetSettings("draklanguage en")
    End Sub

    <Fact>
    Public Sub ControlPanelSavesSettingsAndShowsThemAgain()
        Dim panel = New ControlPanel()
        panel.Show()
        Field(panel, "CheckAutoConnect").Checked = True
        ' CheckBox1 is read back through ReadAutoCheckUpdate, and LangSelect index 1 through
        ' ReadLanguage as "fr".
        Field(panel, "CheckBox1").Checked = True
        Field(panel, "LangSelect").SelectedIndex = 1
        ' The custom proxy choice is stored as mode 3 with its address and port.
        Field(panel, "radioUseCustomProxy").Checked = True
        Field(panel, "txtProxyAdress").Text = "proxy.local"
        Field(panel, "txtProxyPort").Text = "3128"
        Handle(panel, "btnSaveSettings_Click")
        panel.Close()

        Dim u As New Utils
        Assert.True(u.ReadAutoConnect())
        Assert.True(u.ReadAutoCheckUpdate())
        Assert.Equal("fr", u.ReadLanguage())
        Assert.Equal(3, u.ReadLorlevoClientConf())
        ' A new panel loads the saved settings into its controls.
        panel = New ControlPanel()
        panel.Show()
        Assert.True(Field(panel, "radioUseCustomProxy").Checked)
        Assert.Equal("proxy.local", Field(panel, "txtProxyAdress").Text)
        Assert.Equal("3128", Field(panel, "txtProxyPort").Text)
        Assert.True(Field(panel, "CheckAutoConnect").Checked)

        ' Back to the default mode: the stored address goes.
        Field(panel, "radioUseDefault").Checked = True
        Handle(panel, "btnSaveSettings_Click")
        panel.Close()
        ' After the default choice is saved the mode reads 1 and the proxy address reads Nothing.
        Assert.Equal(1, u.ReadLorlevoClientConf())
        Assert.Null(u.ReadProxyConfProxy().ProxyAdress)
    End Sub

    <Fact>
    Public Sub SettingsWindowSavesAndReadsBack()
        Dim form = New Settings()
        form.Show()
        Field(form, "CheckAutoConnect").Checked = True
        Field(form, "CheckBox1").Checked = False
        Field(form, "LangSelect").SelectedIndex = 1
        Handle(form, "btnSaveSettings_Click")

        ' A new window must show the saved choices, index 1 included.
        form = New Settings()
        form.Show()
        Assert.True(Field(form, "CheckAutoConnect").Checked)
        Assert.False(Field(form, "CheckBox1").Checked)
        Assert.Equal(1, Field(form, "LangSelect").SelectedIndex)
        form.Close()
    End Sub

    <Fact>
    Public Sub ProxyWindowSavesModeThreeOnceAndReadsBack()
        ' Saved twice with different addresses; the Single check below shows the second save
        ' replaced the http-proxy line instead of adding one.
        For i As Integer = 1 To 2
            Dim form = New ProxyDialog()
            form.Show()
            Field(form, "radioUseCustomProxy").Checked = True
            Field(form, "txtProxyAdress").Text = "proxy" & i & ".local"
            Field(form, "txtProxyPort").Text = "8080"
            Handle(form, "BtnValidProxyForm_Click")
        Next
        Dim u As New Utils
        ' Lines are decoded with Crypt before matching, since the file holds them encoded.
        Assert.Single(File.ReadAllLines(ConfFile).Select(Function(l) u.Crypt(l)).Where(Function(l) l.StartsWith("http-proxy")))
        Dim again = New ProxyDialog()
        again.Show()
        Assert.True(Field(again, "radioUseCustomProxy").Checked)
        Assert.Equal("proxy2.local", Field(again, "txtProxyAdress").Text)
        Assert.Equal("8080", Field(again, "txtProxyPort").Text)
        again.Close()
    End Sub

    <Fact>
    Public Sub LogInWithUpdateCheckOnShowsTheUpdateItemAndAboutShowsBothVersions()
        ' Update checking is on before the log in, so StartAuthentication starts CheckThread.
        Call New Utils().SaveAutoCheckUpdates(True)
        Dim main = DirectCast(DefaultForm("Main", True), Main)
        main.StartAuthentication(NewAccount(), "secret1")
        Dim check = DirectCast(Field(main, "CheckThread"), Threading.Thread)
        ' Waits up to ten seconds for the check; its result is the server version and the update
        ' item.
        Assert.True(check.Join(10000))
        Assert.Equal(New Utils().GetVersionValue(), main.ServerVersion)
        Assert.True(Field(main, "MiseÀJourToolStripMenuItem").Available)

        ' The Control Panel's about tab shows the available version too, and its copy button
        ' copies the software reference; Cancel hides the panel.
        Handle(main, "MyNotifyIcon_DoubleClick")
        Dim panel = DefaultForm("ControlPanel")
        ' The label ends with " : " and the version the update check found.
        Assert.EndsWith(" : " & main.ServerVersion, Field(panel, "LblServerVersion").Text)
        Handle(panel, "btnCopy_Click")
        ' The copy button puts UniqueID's text on the clipboard.
        Assert.Equal(Field(panel, "UniqueID").Text, Windows.Forms.Clipboard.GetText())
        Handle(panel, "btnCancel_Click")

        ' About shows the current and the available version.
        Handle(main, "AboutLorlevoToolStripMenuItem_Click")
        Dim about = DefaultForm("AboutForm")
        Assert.True(about.Visible)
        Assert.EndsWith(" : " & main.ServerVersion, Field(about, "LblServerVersion").Text)
        Assert.EndsWith(" : " & Windows.Forms.Application.ProductVersion, Field(about, "lblCurrentVersion").Text)
        ' Once About is closed, a message box still opens while the hidden panel is disabled.
        Handle(about, "btnOk_Click")
        Handle(main, "ProxyToolStripMenuItem1_Click")
        Dim proxy = DefaultForm("ProxyDialog")
        ' The custom mode is chosen first; ticking authentication must then give exactly one
        ' strNotSupp box, answered by AnswerMessageBoxes.
        Field(proxy, "radioUseCustomProxy").Checked = True
        Assert.Equal({Text("strNotSupp")}, AnswerMessageBoxes(Sub() Field(proxy, "CheckProxyNeedAuth").Checked = True))
    End Sub
End Class
