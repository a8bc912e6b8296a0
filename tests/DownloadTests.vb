Public Class DownloadTests
    Private Shared Function Download(ByVal day As Date) As String()
        IO.File.Delete(IO.Path.Combine(Ui.WorkDir, Format(day, "yyyy-M-dd") & ".txt"))
        Ui.Run(Sub()
                   Ui.Window.DateTimePicker1.Value = day
                   Ui.Window.labexiazai.Text = ""
                   Ui.Click(Ui.Window.commxiazai)
               End Sub)
        Ui.WaitFor(Function() Ui.Window.labexiazai.Text = "完成！请筛选域名")
        Dim w = Ui.Window
        Return Ui.Get(Function() {w.comrqs.Text, w.netrqs.Text, w.orgrqs.Text, w.cccorqs.Text, w.inforqs.Text, w.cnrqs.Text})
    End Function

    ''' <summary>Clicks a count; Process.Start cannot open the file on Mono, so the file is the result.</summary>
    Private Shared Function Opened(ByVal count As Label) As String()
        Dim lishi As String = IO.Path.Combine(Ui.WorkDir, "lishiym.txt")
        IO.File.Delete(lishi)
        Ui.Run(Sub() Ui.Click(count))
        ' Process.Start threw before the .com branch stopped its spinner.
        Ui.Run(Sub() Ui.Window.Timer3.Enabled = False)
        Return IO.File.ReadAllLines(lishi)
    End Function

    <Fact>
    Public Sub DownloadsTodaysListsBySuffixAndOpensACount()
        Ui.Fresh()
        Assert.Equal({"6", "4", "2", "4", "2", "3"}, Download(Date.Today))
        Assert.True(Ui.Get(Function() Ui.Window.Buttonsx.Enabled))
        Assert.Equal({"dianzi88.com", "88168.com", "lvyouwang.com", "haoyun.com", "kaifangwang.com", "ke-ji.com"}, Opened(Ui.Window.comrqs))
        ' .co and .cc share one count and one file.
        Assert.Equal({"qxzt.co", "8899.co", "3366.cc", "haoche.cc"}, Opened(Ui.Window.cccorqs))
        ' The .cn deletion list without its date and title lines, and without the .com.cn names.
        Assert.Equal({"abc-shop.cn", "9527.cn", "shoujiwang.cn"}, Opened(Ui.Window.cnrqs))
        Assert.Equal({"huayu.com.cn", "jiaju168.com.cn"}, Ui.Get(Function() Ui.Window.comcnrq.Items.Cast(Of String)().ToArray()))
    End Sub

    <Fact>
    Public Sub ADayWithoutACnListShowsNoData()
        Ui.Fresh()
        Try
            ' Only hotelx.com is deleted in three days; CNNIC lists today and the next two days.
            Assert.Equal({"1", "0", "0", "0", "0", "无数据"}, Download(Date.Today.AddDays(3)))
            ' The list is read for the picker's date: with no file for that day, the failure stays shown.
            Ui.Run(Sub()
                       Ui.Window.DateTimePicker1.Value = Date.Today.AddDays(4)
                       Module1.ymhouqu()
                   End Sub)
            Assert.Equal("操作失败！", Ui.Get(Function() Ui.Window.labexiazai.Text))
        Finally
            Ui.Run(Sub() Ui.Window.DateTimePicker1.Value = Date.Today)
        End Try
    End Sub
End Class
