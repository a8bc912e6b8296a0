''' <summary>
''' Tests the filter box of the main list. Filter sets a rule name and a threshold, clicks qdsxuan
''' and waits until qdsxuan is enabled again; the list then holds only the matching rows. The tests
''' write query results directly into the subitem columns, so each rule reads its column without a
''' real query. Sorting is triggered by calling the protected OnColumnClick of ListView through
''' reflection.
''' </summary>
Public Class ListTests
    Private Shared Sub Filter(ByVal rule As String, ByVal threshold As String)
        Ui.Run(Sub()
                   Ui.Window.ComboBox1.Text = rule
                   Ui.Window.TextBox8.Text = threshold
                   Ui.Click(Ui.Window.qdsxuan)
               End Sub)
        ' Waiting for qdsxuan to be enabled means the column is read only after the filter has
        ' finished.
        Ui.WaitFor(Function() Ui.Window.qdsxuan.Enabled)
    End Sub

    <Fact>
    Public Sub FilterGoBackAndSortByColumn()
        Ui.Fresh()
        Ui.AddDomains("abcdef.net", "abc.com", "a.cn", "ab.org")
        ' 长度等于 3 keeps names with three characters before the suffix, which here is only abc.com.
        Filter("长度等于", "3")
        Assert.Equal({"abc.com"}, Ui.Column(1))
        Assert.True(Ui.Get(Function() Ui.Window.fanhuisx.Visible))
        Ui.Run(Sub() Ui.Click(Ui.Window.fanhuisx))
        ' Going back brings all four rows back before the sort.
        Ui.WaitFor(Function() Ui.Window.qdsxuan.Enabled And Ui.Window.ListView1.Items.Count = 4)
        Dim sort = GetType(ListView).GetMethod("OnColumnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        Ui.Run(Sub() sort.Invoke(Ui.Window.ListView1, {New ColumnClickEventArgs(2)}))
        Dim first = Ui.Column(2)
        Ui.Run(Sub() sort.Invoke(Ui.Window.ListView1, {New ColumnClickEventArgs(2)}))
        Dim second = Ui.Column(2)
        Assert.Equal({"6", "3", "2", "1"}, first)
        ' The first click on column 2 sorts descending and the second ascending.
        Assert.Equal({"1", "2", "3", "6"}, second)
    End Sub

    <Fact>
    Public Sub RulesReadTheirColumns()
        Ui.Fresh()
        Ui.AddDomains("one.com", "two.com", "three.com")
        ' Query results as the query columns hold them.
        Ui.Run(Sub()
                   Dim rows = Ui.Window.ListView1.Items
                   ' two.com's 9 and three.com's X both fail the 百度收录 rule that follows.
                   rows(0).SubItems(3).Text = "10" : rows(1).SubItems(3).Text = "9" : rows(2).SubItems(3).Text = "X"
                   rows(0).SubItems(7).Text = "京icp备123号" : rows(2).SubItems(7).Text = "已经备案"
                   rows(1).SubItems(8).Text = "可注册"
                   rows(0).SubItems(9).Text = "3年20天" : rows(1).SubItems(9).Text = "400天"
                   rows(0).SubItems(10).Text = "5天" : rows(1).SubItems(10).Text = "20天3时"
               End Sub)
        Filter("百度收录大于", "10")
        ' one.com's 10 passes a threshold of 10, so a value equal to the threshold is kept.
        Assert.Equal({"one.com"}, Ui.Column(1))
        Filter("有备案域名", "0")
        ' A registration number and 已经备案 both count as filed.
        Assert.Equal({"one.com", "three.com"}, Ui.Column(1))
        Filter("可注册域名", "0")
        Assert.Equal({"two.com"}, Ui.Column(1))
        Filter("域名年龄大于", "1100")
        ' 3年20天 passes 1100 and 400天 does not, so years are turned into days before the
        ' comparison.
        Assert.Equal({"one.com"}, Ui.Column(1))
        ' An age of days alone counts them: "400天" is 400 days.
        Filter("域名年龄大于", "300")
        Assert.Equal({"one.com", "two.com"}, Ui.Column(1))
        ' An unqueried ".." countdown is kept.
        Filter("删除时间小于", "10")
        ' two.com's 20天3时 is over 10 days and is dropped.
        Assert.Equal({"one.com", "three.com"}, Ui.Column(1))
        ' While a query runs, filtering is refused.
        Ui.Run(Sub()
                   Ui.Window.kaishian.Text = "停止查询"
                   Ui.Click(Ui.Window.qdsxuan)
                   ' The caption is set back right after the click, so the other tests do not see
                   ' a query as running.
                   Ui.Window.kaishian.Text = "开 始 查 询"
               End Sub)
        Assert.Equal("请先停止查询!再筛选域名", Ui.LastMessage())
    End Sub

    <Fact>
    Public Sub NonMemberExportGetsUpgradePromptAndMovesToPinyinTool()
        Ui.Fresh()
        Ui.AddDomains("abc.com", "def.net")
        Dim lishi As String = IO.Path.Combine(Ui.WorkDir, "lishiym.txt")
        IO.File.Delete(lishi)
        Ui.Run(Sub()
                   Ui.Window.tb1.SelectedIndex = 0
                   Ui.Window.ComboBox2.Text = "导出TXT"
                   Ui.Window.fznrong1.Checked = True
                   Ui.Click(Ui.Window.Button7)
               End Sub)
        Assert.Equal("临时会员限制，请升级会员！谢谢！", Ui.LastMessage())
        Assert.Equal(2, Ui.Get(Function() Ui.Window.tb1.SelectedIndex))
        Assert.True(Ui.Get(Function() Ui.Window.Panel6.Visible))
        ' The export is refused before any file is written, and the view moves to tab 2 with
        ' Panel6 showing.
        Assert.False(IO.File.Exists(lishi))
        Ui.Answers.Enqueue(DialogResult.No)
        Ui.Run(Sub()
                   Ui.Window.ComboBox2.Text = "转到拼音域名检测"
                   Ui.Click(Ui.Window.Button7)
               End Sub)
        Assert.Equal(1, Ui.Get(Function() Ui.Window.tb1.SelectedIndex))
        Assert.Equal({"abc.com", "def.net"}, Ui.Get(Function() My.Forms.Form2.ListView1.Items.Cast(Of ListViewItem)().Select(Function(i) i.SubItems(1).Text).ToArray()))
        ' Both names are copied into Form2's list, and Form2's Panel1 is placed inside Panel11.
        Assert.True(Ui.Get(Function() Ui.Window.Panel11.Controls.Contains(My.Forms.Form2.Panel1)))
    End Sub
End Class
