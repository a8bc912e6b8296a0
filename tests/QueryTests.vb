Public Class QueryTests
    Private Const Idle As String = "开 始 查 询"

    ''' <summary>Adds the names and ticks only the query boxes named by their digits.</summary>
    Private Shared Sub Prepare(ByVal boxes As String, ByVal names() As String)
        Ui.Fresh()
        Ui.AddDomains(names)
        Ui.Run(Sub()
                   Dim w = Ui.Window
                   For Each box In {w.ks1, w.ks2, w.ks3, w.ks4, w.ks5, w.ks7}
                       box.Checked = boxes.Contains(box.Name.Substring(2))
                   Next
               End Sub)
    End Sub

    Private Shared Sub Query(ByVal boxes As String, ByVal ParamArray names() As String)
        Prepare(boxes, names)
        ClickQuery()
    End Sub

    ''' <summary>Clicks kaishian and returns the caption it leaves, read before a worker can end.</summary>
    Private Shared Function ClickQuery() As String
        Return Ui.Get(Function()
                          Ui.Click(Ui.Window.kaishian)
                          Return Ui.Window.kaishian.Text
                      End Function)
    End Function

    ''' <summary>
    ''' Waits for the caption to come back and the column to hold no unqueried cell, then gives the
    ''' last workers of the chain (some rows are asked twice) time to end before reading it.
    ''' </summary>
    Private Shared Function Results(ByVal column As Integer, Optional ByVal settle As Integer = 1500) As String()
        Ui.WaitFor(Function() Ui.Window.kaishian.Text = Idle And
                       Not Ui.Window.ListView1.Items.Cast(Of ListViewItem)().Any(Function(i) i.SubItems(column).Text = ".." Or i.SubItems(column).Text = "准备查询"), 90)
        Threading.Thread.Sleep(settle)
        Return Ui.Column(column)
    End Function

    <Fact>
    Public Sub BaiduIndexedPages()
        Query("1", "dianzi88.com", "meishi.com", "qwzxk.com", "nothere77.com", "9527.cn")
        Assert.Equal({"12300", "980000", "X", "X", "1900"}, Results(3))
        ' The boxes left unticked are marked on the first row only.
        Assert.Equal({"未勾选", "未勾选", "未勾选", "未勾选", ".."}, Ui.Get(Function() Ui.Window.ListView1.Items(0).SubItems.Cast(Of ListViewItem.ListViewSubItem)().Skip(4).Take(5).Select(Function(s) s.Text).ToArray()))
        Assert.Equal({"..", ".."}, Ui.Column(4).Skip(1).Take(2).ToArray())
    End Sub

    <Fact>
    Public Sub BaiduBacklinks()
        Query("2", "dianzi88.com", "meishi.com", "qwzxk.com", "nothere77.net", "kaixin.org")
        Assert.Equal({"4560", "120000", "X", "X", "780"}, Results(4))
    End Sub

    <Fact>
    Public Sub Weight()
        Query("3", "dianzi88.com", "meishi.com", "88168.com", "ke-ji.com", "qwzxk.com", "nothere77.com", "shoujiwang.cn")
        Assert.Equal({"3", "5", "1", "0", "X", "X", "3"}, Results(5))
    End Sub

    <Fact>
    Public Sub PageRank()
        Query("4", "dianzi88.com", "meishi.com", "kaixin.org", "qwzxk.com", "nothere77.com")
        ' A name without a rank gets an empty answer, which the program shows as 0.
        Assert.Equal({"4", "6", "3", "0", "0"}, Results(6))
    End Sub

    <Fact>
    Public Sub IcpFiling()
        ' jiajuwang.com's number has a 4 followed by 3 and then a 4, the digits fanyi shortens most.
        Query("5", "dianzi88.com", "88168.com", "haoyun.com", "jiajuwang.com", "9527.cn", "qwzxk.com")
        Assert.Equal({"(企业）京icp备11020345号", "(个人）粤icp备44056789号", "(个人）苏icp备10023456号", "(企业）鲁icp备37043456号", "(个人）京icp备10098765号", "无"}, Results(7))
    End Sub

    <Fact>
    Public Sub RegistrationByWhois()
        ' .com/.net go through kz, .cn/.org through cnkz (4 s a row); every row is answered.
        Query("7", "meishi.com", "dianzi88.com", "qwzxk.com", "nothere77.net", "9527.cn", "kkmm.cn", "kaixin.org", "zhongguo88.cn", "zzqq.org")
        Assert.Equal({"已在（GoDaddy）注册", "已在（GoDaddy）注册", "可注册", "可注册", "已在（易名中国）注册", "可注册", "已在（中国万网）注册", "已在（中国万网）注册", "可注册"}, Results(8, 5000))
        Assert.Equal({"14年290天", "10年0天", "0天", "0天", "8年80天", "0天", "9年15天", "8年180天", "0天"}, Ui.Column(9))
        Dim left = Ui.Column(10)
        Assert.StartsWith("474天", left(0))
        ' Ten days or less to go leaves the countdown as it was.
        Assert.Equal({"..", "0天", "0天", "..", "0天", ".."}, left.Skip(1).Take(6).ToArray())
        ' A .cn name's time left is 29 days shorter.
        Assert.Matches("^195天\d+时", left(7))
        Dim red = Ui.Get(Function() Ui.Window.ListView1.Items.Cast(Of ListViewItem)().Select(Function(i) i.SubItems(8).ForeColor = Color.Red And i.SubItems(9).ForeColor = Color.Red).ToArray())
        Assert.Equal({False, False, True, True, False, True, False, False, True}, red)
    End Sub

    <Fact>
    Public Sub StopAndRestart()
        ' PageRank goes row by row (0.5 s a row), so the query is still running when the clicks are
        ' read.
        Prepare("47", {"dianzi88.com", "qwzxk.com", "webtop.net", "kkmm.cn"})
        ' A second click while the query runs stops it: once the waiting chains wake (cnkz waits
        ' 4 s), nothing moves any more, and the free .cn name is never found free.
        Assert.Equal({"停止查询", Idle}, Ui.Get(Function() {ClickQuery(), ClickQuery()}))
        Assert.True(Ui.Get(Function() Ui.Window.zanting.Checked))
        Threading.Thread.Sleep(5000)
        Dim stopped = Ui.Column(6).Concat(Ui.Column(8)).ToArray()
        Threading.Thread.Sleep(2000)
        Assert.Equal(stopped, Ui.Column(6).Concat(Ui.Column(8)).ToArray())
        Assert.NotEqual("可注册", stopped(7))
        ' Clicking again starts it over, and it completes.
        Assert.Equal("停止查询", ClickQuery())
        Assert.False(Ui.Get(Function() Ui.Window.zanting.Checked))
        Assert.Equal({"4", "0", "3", "0"}, Results(6))
        Assert.Equal({"已在（GoDaddy）注册", "可注册", "已在（namecheap.com）注册", "可注册"}, Results(8, 5000))
    End Sub

    <Fact>
    Public Sub NonMemberStopsAfterTenRows()
        Query("123457", "dianzi88.com", "88168.com", "lvyouwang.com", "haoyun.com", "kaifangwang.com", "ke-ji.com",
              "webtop.net", "5173k.net", "shangcheng.net", "520520.com", "zhaopin.com", "fangchan.net",
              "xinwen123.com", "hotelx.com", "meishi.com", "shouji.net")
        ' Timer5 (xxzzz) ends the query once every check is past row ten, and offers the upgrade.
        Ui.WaitFor(Function() Ui.Messages.Contains("临时会员限制，请升级会员！谢谢！"), 60)
        ' Yes, once the box has closed, opens the members page.
        Ui.WaitFor(Function() Ui.Window.tb1.SelectedIndex = 2, 10)
        Assert.Equal(Idle, Ui.Get(Function() Ui.Window.kaishian.Text))
        Threading.Thread.Sleep(2000)
        ' Every check got through the first ten rows; PageRank, the one that goes row by row,
        ' stopped soon after them.
        For Each col As Integer In {3, 4, 5, 6, 7, 8}
            Assert.DoesNotContain("..", Ui.Column(col).Take(10))
        Next
        Assert.All(Ui.Column(6).Skip(14), Sub(c) Assert.Equal("..", c))
    End Sub
End Class
