''' <summary>
''' With no daemon listening, the helpers answer their failure values at once instead of hanging.
''' </summary>
<Collection("client")>
Public Class NoDaemonTests

    <Fact>
    Public Sub HelpersAnswerNoDataWhenTheDaemonIsNotRunning()
        ResetSettings("draklanguage en")
        ' No daemon fixture runs in this collection, so each helper below must fail fast; the
        ' stopwatch bounds the whole set to five seconds.
        Dim clock = Diagnostics.Stopwatch.StartNew()
        Assert.Equal("NODATA", New ClientHelper().GetClientStatus())
        Assert.False(New AccountHelper().LoginAccount("someone", "secret1"))
        Assert.Equal("NODATA", New RecoveryHelper().RecoveryUsername("1001"))
        Assert.Equal(0, New DrakkardManager().getNodeArray().Count)
        Assert.False(New DrakkardManager().getDrakkards("1001"))
        ' The old config file is deleted first, so its absence afterwards shows that the failed
        ' call wrote none.
        File.Delete(Path.Combine(BinDir, "drakconnec.ovpn"))
        Assert.Equal("NODATA", New NodeHelper().GetParamStringForNode(""))
        Assert.False(File.Exists(Path.Combine(BinDir, "drakconnec.ovpn")))
        Assert.InRange(clock.ElapsedMilliseconds, 0, 5000)
    End Sub
End Class
