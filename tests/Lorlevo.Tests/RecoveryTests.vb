''' <summary>
''' The recovery file and the recovery of an account with a new password, against the daemon
''' stand-in.
''' </summary>
<Collection("daemon")>
Public Class RecoveryTests
    Private ReadOnly Daemon As DaemonFixture

    Public Sub New(ByVal fixture As DaemonFixture)
        Daemon = fixture
        ResetSettings("draklanguage en")
    End Sub

    <Fact>
    Public Sub RecoveryFileNamesTheAccountAndGivesItANewPassword()
        Dim user = NewAccount()
        Dim accounts As New AccountHelper
        ' CreateDrakFile takes no account; it runs after GetAccountStatus for this user, and the
        ' file must read back that user's drakkid.
        Dim drakkid = accounts.GetAccountStatus(user).DrakkardId
        Dim file = Path.Combine(Path.GetTempPath(), "Lorlevo_Recovery_" & user & ".drak")
        Dim rec As New RecoveryHelper
        Assert.True(rec.CreateDrakFile(file))
        Assert.Equal(drakkid, rec.ReadDrakFile(file))

        Assert.Equal(user, rec.RecoveryUsername(rec.ReadDrakFile(file)))
        ' UpdatePassword answers "1" here and "0" for an unknown user; afterwards only the new
        ' password logs in.
        Assert.Equal("1", rec.UpdatePassword(user, "newpass1"))
        Assert.True(accounts.LoginAccount(user, "newpass1"))
        Assert.False(accounts.LoginAccount(user, "secret1"))
    End Sub

    <Fact>
    Public Sub MissingFileUnknownDrakkidAndUnknownUserAreRefused()
        Dim rec As New RecoveryHelper
        ' Each call has its own failure value: "ERROR" for a missing file, "NODATA" for an unknown
        ' drakkid, "0" for an unknown user.
        Assert.Equal("ERROR", rec.ReadDrakFile(Path.Combine(Path.GetTempPath(), "none.drak")))
        Assert.Equal("NODATA", rec.RecoveryUsername("999999"))
        Assert.Equal("0", rec.UpdatePassword(NewUser(), "newpass1"))
    End Sub

    <Fact>
    Public Sub RecoveryWindowLeadsToANewPasswordThatLogsIn()
        Dim user = NewAccount()
        Dim accounts As New AccountHelper
        accounts.GetAccountStatus(user)
        Dim file = Path.Combine(Path.GetTempPath(), user & ".drak")
        Call New RecoveryHelper().CreateDrakFile(file)
        ' Settings are reset after the file is written, so the window starts without the status
        ' that GetAccountStatus stored.
        ResetSettings("draklanguage en")

        Handle(DefaultForm("Main", True), "RecoveryToolStripMenuItem_Click")
        Dim recovery = DefaultForm("Recovery")
        Assert.True(recovery.Visible)
        Field(recovery, "OpenFileDialog1").FileName = file
        ' The window's messages are still handled while it waits for the daemon.
        Dim sending = True, handledWhileSending = False
        ' The queued delegate runs only if btnSend_Click pumps the window's messages while it
        ' waits, and then records that sending was still True.
        recovery.BeginInvoke(Sub() handledWhileSending = sending)
        Handle(recovery, "btnSend_Click")
        sending = False
        Assert.True(handledWhileSending)
        Dim newPass = DefaultForm("Recovery_NewPass")
        Assert.True(newPass.Visible)
        ' The new-password window gets the user name that the daemon found for the file's drakkid.
        Assert.Equal(user, newPass.username)

        Field(newPass, "txtPass").Text = "newpass1"
        Field(newPass, "txtPassVerif").Text = "newpass1"
        ' Exactly one message box, strPassOk, is expected, and the new password must then log in.
        Assert.Equal({Text("strPassOk")}, AnswerMessageBoxes(Sub() Handle(newPass, "btnValid_Click")))
        Assert.True(accounts.LoginAccount(user, "newpass1"))
    End Sub

    <Fact>
    Public Sub NewPasswordWindowRefusesShortDifferingAndUnknown()
        Dim newPass = New Recovery_NewPass()
        newPass.username = NewUser()
        newPass.Show()
        Dim answers = AnswerMessageBoxes(
            Sub()
                ' In order: a five-character password, a mismatch, then a valid pair for a user
                ' the daemon does not know; each gives one message box text.
                For Each pair In {({"secre", "secre"}), ({"secret1", "secret2"}), ({"secret1", "secret1"})}
                    Field(newPass, "txtPass").Text = pair(0)
                    Field(newPass, "txtPassVerif").Text = pair(1)
                    Handle(newPass, "btnValid_Click")
                Next
            End Sub)
        Assert.Equal({Text("strPassRequires"), Text("strWrongPassValid"), Text("strWrongPassError")}, answers)
        newPass.Close()
    End Sub

    <Fact>
    Public Sub ControlPanelAnswersEachRecoveryFileSent()
        Dim user = NewAccount()
        Call New AccountHelper().GetAccountStatus(user)
        Dim file = Path.Combine(Path.GetTempPath(), user & ".drak")
        Call New RecoveryHelper().CreateDrakFile(file)
        Dim foreign = Path.Combine(Path.GetTempPath(), "foreign.drak")
        IO.File.WriteAllText(foreign, "no recovery here")
        ResetSettings("draklanguage en")
        DefaultForm("Main", True)
        Dim panel = DefaultForm("ControlPanel")
        panel.Show()
        Field(panel, "OpenFileDialog1").FileName = file
        Handle(panel, "btnSend_Click")
        ' The first send opens the new-password window for the file's user.
        Assert.Equal(user, DefaultForm("Recovery_NewPass").username)

        ' The same panel, opened again, with a file that is no recovery file and a slow daemon.
        panel.Show()
        Field(panel, "OpenFileDialog1").FileName = foreign
        ' The daemon is stopped for two seconds, so the reused panel's second send, with a file
        ' that is no recovery file, waits on a slow daemon and must still give exactly one
        ' message.
        Daemon.Pause(2)
        Assert.Equal({Text("strUnableToRecovery")}, AnswerMessageBoxes(Sub() Handle(panel, "btnSend_Click")))
    End Sub

    <Fact>
    Public Sub RecoveryWindowRefusesAFileThatIsNoRecoveryFile()
        Dim file = Path.Combine(Path.GetTempPath(), "foreign.drak")
        IO.File.WriteAllText(file, "no recovery here")
        Dim recovery = New Recovery()
        recovery.Show()
        Field(recovery, "OpenFileDialog1").FileName = file
        Assert.Equal({Text("strUnableToRecovery")}, AnswerMessageBoxes(Sub() Handle(recovery, "btnSend_Click")))
    End Sub
End Class
