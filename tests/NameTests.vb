''' <summary>
''' Filters a day's downloaded names by class and length, by suffix and by keyword, and builds names
''' from a pattern. The first test writes the list file for the picker's date and then runs
''' chushihua and ymhouqu, so the counts and Buttonsx come from that file without a download. Choose
''' clears the selection in ListBox1, selects one entry, sets the suffix and the keyword, checks
''' xuankaitou and clicks Buttonsx.
''' </summary>
Public Class NameTests
    Private Shared Sub Choose(ByVal entry As String, ByVal suffix As String, ByVal keyword As String)
        Ui.Run(Sub()
                   Dim w = Ui.Window
                   w.ListBox1.ClearSelected()
                   w.ListBox1.SetSelected(w.ListBox1.Items.IndexOf(entry), True)
                   w.Combohz.Text = suffix
                   w.xuangjz.Text = keyword
                   w.xuankaitou.Checked = True
                   Ui.Click(w.Buttonsx)
               End Sub)
    End Sub

    <Fact>
    Public Sub FilterDownloadedNamesByClassLengthSuffixAndKeyword()
        Ui.Fresh()
        ' The list file a download of the picker's date leaves in the working folder.
        Dim day As Date = Ui.Get(Function() Ui.Window.DateTimePicker1.Value)
        IO.File.WriteAllText(IO.Path.Combine(Ui.WorkDir, Format(day, "yyyy-M-dd") & ".txt"),
            String.Join(vbCrLf, {"123.com", "4567.com", "abc.com", "abcd.com", "ab-c.com", "a1b.com", "xyz.net", "hao123.cn", ""}))
        Ui.Run(Sub()
                   Module1.chushihua()
                   Module1.ymhouqu()
               End Sub)
        Assert.Equal({"6", "1", "1"}, Ui.Get(Function() {Ui.Window.comrqs.Text, Ui.Window.netrqs.Text, Ui.Window.cnrqs.Text}))
        Assert.True(Ui.Get(Function() Ui.Window.Buttonsx.Enabled))
        Choose("数字 3位", ".com", "")
        Assert.Equal({"123.com"}, Ui.Column(1))
        Choose("字母 4位", ".com", "")
        Assert.Equal({"abcd.com"}, Ui.Column(1))
        Choose("所有域名", ".com", "ab")
        ' The keyword ab must come at the start of the name, so a1b.com is left out.
        Assert.Equal({"abc.com", "abcd.com", "ab-c.com"}, Ui.Column(1))
        Choose("横杠 4位", "全部后缀", "")
        Assert.Equal({"ab-c.com"}, Ui.Column(1))
        ' A suffix with a single name in the day's list is among all suffixes too.
        Choose("字母 3位", "全部后缀", "")
        ' xyz.net is the only .net name, yet it still appears with abc.com under all suffixes.
        Assert.Equal({"abc.com", "xyz.net"}, Ui.Column(1))
    End Sub

    <Fact>
    Public Sub GeneratesNamesFromPattern()
        Ui.Fresh()
        Ui.Run(Sub()
                   Ui.Window.shengchenggs.Text = "ab**.com"
                   Ui.Window.shengchengzf.Text = "xyz"
                   ' Two positions drawn from x, y and z give 9 possible names, enough for five
                   ' distinct ones, each four characters before .com.
                   Ui.Window.shengchengs.Text = "5"
                   Ui.Click(Ui.Window.shengchengaj)
               End Sub)
        Dim names = Ui.Column(1)
        Assert.Equal(5, names.Distinct().Count())
        Assert.All(names, Sub(n) Assert.Matches("^ab[xyz]{2}\.com$", n))
        Assert.All(Ui.Column(2), Sub(n) Assert.Equal("4", n))
        Ui.Run(Sub() Ui.Window.shengchengs.Text = "x")
        Assert.Equal("只能数字", Ui.LastMessage())
        ' A count that is not a number is refused, and the box falls back to 200.
        Assert.Equal("200", Ui.Get(Function() Ui.Window.shengchengs.Text))
    End Sub
End Class
