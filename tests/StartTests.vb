Public Class StartTests
    <Fact>
    Public Sub StartWritesDataTxtSignsInAndEnablesQuery()
        Ui.Start()
        Assert.True(Ui.Get(Function() Ui.Window.kaishian.Enabled))
        Assert.Contains("[会员][][][][会员]", Ui.DataTxt())
        ' The start-up again, with an incomplete data.txt: it is written anew from the template.
        IO.File.WriteAllText(IO.Path.Combine(Ui.WorkDir, "data.txt"), "[会员][]a@b.example[]pw[][会员]")
        Ui.Run(Sub() Ui.Window.Label36.Text = "")
        Ui.StartAgain()
        Assert.Contains("[采集规则]", Ui.DataTxt())
        Assert.Contains("[会员][][][][会员]", Ui.DataTxt())
        ' The automatic sign-in with the test account is refused, with the program's own texts.
        Assert.Equal("登陆失败！账号或者密码错误", Ui.Get(Function() Ui.Window.Label36.Text))
        Assert.Equal("提示：请先免费注册/登陆会员", Ui.Get(Function() Ui.Window.Label44.Text))
        ' The reply's service addresses are taken, and the update check read its addresses.
        Assert.Equal("127.0.0.1", Module1.comip)
        Assert.StartsWith("http://", Module1.cgljie)
        Assert.StartsWith("http://", Module1.namej)
        Assert.EndsWith("update.exe", denglvbufen.gengxindizhi)
        Assert.StartsWith("http://", denglvbufen.beiandizhi)
    End Sub
End Class
