''' <summary>
''' The recovery file and the recovery of an account with a new password, against the daemon
''' stand-in.
''' </summary>
<Collection("daemon")>
Public Class RecoveryTests

    Public Sub New(ByVal fixture As DaemonFixture)
        ResetSettings("draklanguage en")
    End Sub

    <Fact>
    Public Sub RecoveryFileNamesTheAccountAndGivesItANewPassword()
        Dim user = NewUser()
        Dim accounts As New AccountHelper
        Assert.Equal("yes", accounts.CreateAccount(user, "secret1"))
        Dim drakkid = accounts.GetAccountStatus(user).DrakkardId
        Dim file = Path.Combine(Path.GetTempPath(), "Lorlevo_Recovery_" & user & ".drak")
        Dim rec As New RecoveryHelper
        Assert.True(rec.CreateDrakFile(file))
        Assert.Equal(drakkid, rec.ReadDrakFile(file))

        Assert.Equal(user, rec.RecoveryUsername(rec.ReadDrakFile(file)))
        Assert.Equal("1", rec.UpdatePassword(user, "newpass1"))
        Assert.True(accounts.LoginAccount(user, "newpass1"))
        Assert.False(accounts.LoginAccount(user, "secret1"))
    End Sub

    <Fact>
    Public Sub MissingFileUnknownDrakkidAndUnknownUserAreRefused()
        Dim rec As New RecoveryHelper
        Assert.Equal("ERROR", rec.ReadDrakFile(Path.Combine(Path.GetTempPath(), "none.drak")))
        Assert.Equal("NODATA", rec.RecoveryUsername("999999"))
        Assert.Equal("0", rec.UpdatePassword(NewUser(), "newpass1"))
    End Sub
End Class
