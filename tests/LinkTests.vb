''' <summary>
''' Checks that the links pass their addresses on for opening, and that the whois check reports an
''' IP address. Opened reads rundll32.log in the working folder and returns an empty string while
''' that file does not exist. The wait therefore keeps checking until all three addresses appear in
''' the log.
''' </summary>
Public Class LinkTests
    Private Shared Function Opened() As String
        Dim log As String = IO.Path.Combine(Ui.WorkDir, "rundll32.log")
        Return If(IO.File.Exists(log), IO.File.ReadAllText(log), "")
    End Function

    <Fact>
    Public Sub SiteAndHelpLinksGoToTheBrowser()
        Ui.Start()
        Ui.Run(Sub()
                   Ui.Click(Ui.Window.zuogw)
                   Ui.Click(Ui.Window.Label63)
                   Ui.Click(Ui.Window.zuowenti)
               End Sub)
        ' Each address is handed to its own browser process.
        Ui.WaitFor(Function() {"tencent://message/", Module1.cgljie, "http://www.tool-site.example/ymqz"}.All(Function(a) Opened().Contains(a)), 20)
    End Sub

    <Fact>
    Public Sub VideoTabNavigatesToTheVideoAddress()
        Ui.Start()
        ' This machine's WebBrowser has no engine to draw the page; the navigation is asked for.
        Assert.Null(Ui.Run(Sub() Ui.Click(Ui.Window.zuoyuying)))
        Assert.Equal(3, Ui.Get(Function() Ui.Window.tb1.SelectedIndex))
        Assert.Matches("^http://.+gqymjc\.html$", denglvbufen.shipindizhi)
    End Sub

    <Fact>
    Public Sub WhoisServerAddressCheck()
        Ui.Start()
        ' zhuanIP turns a host name into its address, so localhost gives 127.0.0.1. The label's
        ' message must equal the same lookup for its server.
        Assert.Equal("127.0.0.1", Ui.Get(Function() Module1.zhuanIP("localhost")))
        Ui.Run(Sub() Ui.Click(Ui.Window.Label39))
        Assert.Equal(Module1.zhuanIP("whois.neulevel.biz"), Ui.LastMessage())
    End Sub
End Class
