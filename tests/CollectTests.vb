''' <summary>
''' Drives the collector tab from start to finish. NewRule fills in a rule through the editor, saves
''' it and selects it. Collect starts a run and waits for the start button to show its idle caption
''' again. Capture clicks a capture button and waits for it to be enabled again. The assertions
''' check data.txt, the messages and the listed columns. The pages test deletes its rule at the end
''' because data.txt is shared with the rule editor's tests. The last test clears the zongyuming
''' cache folder and then writes into it, which decides whether a capture fetches its names or reads
''' them from the file.
''' </summary>
Public Class CollectTests
    ''' <summary>Makes a collector rule as the user does (page 2, new, fill, save) and selects it.</summary>
    Private Shared Sub NewRule(ByVal name As String, ByVal url As String, ByVal pages As String(), Optional ByVal mustHave As String = "", Optional ByVal mustNot As String = "")
        Ui.Run(Sub()
                   Dim w = Ui.Window
                   ' Moving to tab 0 first makes the move to tab 2 a real change of SelectedIndex.
                   ' The change event is then raised even when tab 2 was already showing.
                   w.TabControl1.SelectedIndex = 0
                   w.TabControl1.SelectedIndex = 2
                   Ui.Click(w.caijianb)
                   w.caiji1.Text = name
                   w.caiji2.Text = url
                   If pages IsNot Nothing Then
                       w.caiji3.Text = pages(0)
                       w.caiji4.Text = pages(1)
                       ' pages(0) is the first page and pages(1) the last, so an array with fewer
                       ' than two items throws here.
                       w.caijixz2.Checked = True
                   End If
                   w.caiji5.Text = "<ul class=""ym"">"
                   w.caiji6.Text = "</ul>"
                   w.caiji7.Text = mustHave
                   w.caiji8.Text = mustNot
                   w.caijixz1.Text = "UTF-8"
                   Ui.Click(w.caijiane)
                   w.caijilist.SelectedIndex = w.caijilist.Items.IndexOf(name)
                   Ui.Click(w.caijilist)
               End Sub)
    End Sub

    Private Shared Function Collect() As String()
        Ui.Run(Sub() Ui.Click(Ui.Window.caijiana))
        ' The run is over when the button shows 开始采集 again, so Ui.Column(1) is read only after all
        ' pages are done.
        Ui.WaitFor(Function() Ui.Window.caijiana.Text = "开始采集")
        Return Ui.Column(1)
    End Function

    <Fact>
    Public Sub CollectsOnePageAndGoesOnToFiltering()
        Ui.Fresh()
        NewRule("standin-one", "http://list.standin.test/list_1.html", Nothing)
        ' The record starts with [[ and uses |*| between the name, the address and the fields that
        ' follow.
        Assert.Contains("[[|*|standin-one|*|http://list.standin.test/list_1.html|*|", IO.File.ReadAllText(IO.Path.Combine(Ui.WorkDir, "data.txt")))
        Assert.Equal({"dianzi88.com", "88168.com", "lvyouwang.com", "ke-ji.com", "webtop.net", "kaixin.org", "haoche.cc", "haoyun.com"}, Collect())
        Ui.Run(Sub() Ui.Click(Ui.Window.caijianh))
        Assert.Equal(0, Ui.Get(Function() Ui.Window.TabControl1.SelectedIndex))
        Assert.True(Ui.Get(Function() Ui.Window.Buttonsx.Enabled))
    End Sub

    <Fact>
    Public Sub TestFetchAndPagesFromToWithTheNameFilters()
        Ui.Fresh()
        ' The * is filled with pages 1 to 3. A name is kept when it holds com or net and does not
        ' hold 88, so dianzi88.com and 88168.com drop out.
        NewRule("standin-pages", "http://list.standin.test/list_*.html", {"1", "3"}, "com|net", "88")
        Ui.Run(Sub() Ui.Click(Ui.Window.caijiang))
        Assert.Contains("今日删除域名 第1页", Ui.LastMessage())
        ' Names with "com" or "net" and without "88", from pages 1, 2 and 3.
        Assert.Equal({"lvyouwang.com", "ke-ji.com", "webtop.net", "haoyun.com", "5173k.net", "huayu.com.cn",
                      "520520.com", "fangchan.net", "xinwen123.com", "hotelx.com"}, Collect())
        ' The rule is deleted again, so the rule editor's tests find data.txt as they left it.
        Ui.Run(Sub() Ui.Click(Ui.Window.caijiand))
    End Sub

    ''' <summary>
    ''' The capture buttons are waited on until they are enabled again, so the columns are read only
    ''' once the capture has ended.
    ''' </summary>
    Private Shared Sub Capture(ByVal button As Button)
        Ui.Run(Sub() Ui.Click(button))
        Ui.WaitFor(Function() button.Enabled)
    End Sub

    <Fact>
    Public Sub CapturesAMaskedSampleOfTheDaysExpiredNames()
        Ui.Fresh()
        Ui.Run(Sub()
                   Ui.Window.yi7.Checked = True
                   Ui.Window.jtsc1.Text = "今天"
               End Sub)
        Capture(Ui.Window.baymcji)
        Assert.Equal("临时会员，限制显示完整域名【..123.com】！", Ui.Messages(0))
        Assert.Equal({"...88.com", "...68.com", "...ji.com", "...zt.co", "...op.cn"}, Ui.Column(1))
        Assert.Equal({"5", "5", "5", "5", "5"}, Ui.Column(2))
        ' The expected text is one day after the chosen 今天, followed by 凌晨; choosing 明天 later
        ' moves it to two days ahead.
        Assert.All(Ui.Column(10), Sub(c) Assert.Equal(Date.Today.AddDays(1) & "凌晨", c))
    End Sub

    <Fact>
    Public Sub RecordKindsByDayFiledAndUnfiledAndTheCache()
        Ui.Fresh()
        Dim cache As String = IO.Path.Combine(Ui.WorkDir, "zongyuming")
        ' Removing the folder means the first capture cannot find a file left by an earlier run.
        If IO.Directory.Exists(cache) Then IO.Directory.Delete(cache, True)
        Ui.Run(Sub()
                   Ui.Window.wei3.Checked = True
                   Ui.Window.jtsc2.Text = "今天"
               End Sub)
        Capture(Ui.Window.weibaymcji)
        Assert.Equal({"...me.org", "...ng.net", "...go.info"}, Ui.Column(1))
        Assert.Equal({"未备案", "未备案", "未备案"}, Ui.Column(7))
        ' Filed PR names of tomorrow: indexed, backlinks, weight, PR, filing in columns 3 to 7.
        Ui.Run(Sub()
                   Ui.Window.yi1.Checked = True
                   Ui.Window.jtsc1.Text = "明天"
               End Sub)
        Capture(Ui.Window.baymcji)
        Assert.Equal({"...20.com", "...in.com"}, Ui.Column(1))
        Assert.Equal({"2400", "610", "2", "3", "已备案 京ICP备12034567号"}, Enumerable.Range(3, 5).Select(Function(i) Ui.Column(i)(0)).ToArray())
        Assert.All(Ui.Column(10), Sub(c) Assert.Equal(Date.Today.AddDays(2) & "凌晨", c))
        ' A second capture of that day and kind reads the cached file.
        Dim file As String = IO.Path.Combine(cache, Format(Date.Today.AddDays(1), "yyyyMdd") & "m-ybpr.txt")
        IO.File.WriteAllText(file, "...ed.com|---|域名备案:已备案 沪ICP备1号|---|真实外链：1|---|百度收录：2|---|GooglePR：3|---|百度权重：4" & vbCrLf &
                             "...sh.com|---|域名备案:未备案 真实外链：1 百度收录：2 GooglePR：3 百度权重：4" & vbCrLf)
        ' A line with every label but too few fields is passed over.
        Capture(Ui.Window.baymcji)
        ' Only the six-field line is listed, and neither name from the first capture appears, so
        ' this result came from the file.
        Assert.Equal({"...ed.com"}, Ui.Column(1))
    End Sub
End Class
