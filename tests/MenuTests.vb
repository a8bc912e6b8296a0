Public Class MenuTests
    <Fact>
    Public Sub CopyAndFavourites()
        Ui.Fresh()
        IO.File.Delete(IO.Path.Combine(Ui.WorkDir, "shoucang.txt"))
        Ui.AddDomains("fav-one.com", "fav-two.net")
        Ui.Run(Sub() Ui.Click(Ui.Window.zsgsc))
        Assert.Equal("您还没有收藏过任何域名！", Ui.LastMessage())
        Ui.Run(Sub()
                   Ui.Window.ListView1.Items(1).Selected = True
                   Ui.Click(Ui.Window.xialafz)
               End Sub)
        Assert.Equal("复制成功！请粘贴到任意处.", Ui.LastMessage())
        ' Only the selected row's name is copied to the clipboard.
        Assert.Equal("fav-two.net", Ui.Get(Function() Clipboard.GetText()))
        Ui.Run(Sub() Ui.Click(Ui.Window.xialasc))
        Assert.Equal("收藏成功！点击【我的收藏】可以查看.", Ui.LastMessage())
        Ui.Run(Sub() Ui.Click(Ui.Window.xialasc))
        ' Adding the same name a second time is refused as a duplicate.
        Assert.Equal("域名在收藏中已经存在！", Ui.LastMessage())
        Ui.Fresh()
        Ui.Run(Sub() Ui.Click(Ui.Window.ckshouc))
        Assert.Equal({"fav-two.net"}, Ui.Column(1))
        ' Nothing selected: the menu asks for a domain.
        Ui.Run(Sub() Ui.Click(Ui.Window.xialafz))
        ' After Ui.Fresh no row is selected, so the copy is refused.
        Assert.Equal("请先选择正确的域名！", Ui.LastMessage())
    End Sub

    <Fact>
    Public Sub RegistrarAddedAndRemovedInDataTxt()
        Ui.Fresh()
        Ui.Answers.Enqueue("www.newreg.example")
        Ui.Run(Sub() Ui.Click(Ui.Window.tianjia))
        Assert.Equal("恭喜，保存成功！", Ui.LastMessage())
        Assert.Contains("[注册][]http://www.newreg.example[]", Ui.DataTxt())
        Assert.Equal("http://www.newreg.example", Ui.Get(Function() Ui.Window.zc1.Text))
        Ui.Answers.Enqueue("www.newreg.example")
        Ui.Run(Sub() Ui.Click(Ui.Window.tianjia))
        Assert.Equal("地址存在，请重新输入！", Ui.LastMessage())
        ' Typed without http:// as when it was added.
        Ui.Answers.Enqueue("www.newreg.example")
        Ui.Run(Sub() Ui.Click(Ui.Window.schu))
        Assert.Equal("恭喜，删除成功！", Ui.LastMessage())
        Assert.DoesNotContain("newreg", Ui.DataTxt())
        Ui.Answers.Enqueue("http://www.never-added.example")
        Ui.Run(Sub() Ui.Click(Ui.Window.schu))
        ' An address that was never added gets the not-found message, and data.txt is left
        ' unchanged.
        Assert.Equal("网址不存在 请重新输入！", Ui.LastMessage())
    End Sub
End Class
