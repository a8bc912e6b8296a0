''' <summary>
''' Tests the suggestion tool hosted in Form2 through the shared Ui host. Each test calls Open for a
''' Form2 with an empty list, sets controls and clicks buttons on the UI thread with Ui.Run, and
''' reads results back with Ui.Get or Col. A query starts when newline-joined names are placed in
''' TxtFile1 and Button2 is clicked; Button2's caption returns to "开始查询" when the run is idle. The
''' tests wait on that caption and on the message-box texts Ui collects, and columns 3 to 5 of
''' ListView1 hold the pinyin, phrase and product results. All tests share one program instance, so
''' Open starts each one with Ui.Fresh.
''' </summary>
Public Class PinyinToolTests
    ''' <summary>
    ''' The message shown when a query passes the non-member limit; one test waits for it to be
    ''' collected and another asserts that a stopped query never shows it.
    ''' </summary>
    Private Const Limit As String = "提示：功能有限制，您需要开通正式会员"

    ''' <summary>Opens the tool in Form1's second page with an empty list, so kshi lays it out anew.</summary>
    Private Shared Function Open() As Form2
        ' Fresh also clears the collected messages, so a message left by an earlier test cannot
        ' satisfy the waits here.
        Ui.Fresh()
        Dim t As Form2 = Ui.Get(Function() My.Forms.Form2)
        ' Waiting for the idle caption lets a query left by an earlier test end before its list is
        ' cleared.
        Ui.WaitFor(Function() t.Button2.Text = "开始查询")
        Ui.Run(Sub()
                   t.ListView1.Items.Clear()
                   Ui.Window.tb1.SelectedIndex = 1
                   Ui.Click(Ui.Window.tb1)
               End Sub)
        Return t
    End Function

    ''' <summary>
    ''' The read runs inside Ui.Run, which swallows exceptions, so an index past a row's subitems
    ''' makes Col return Nothing instead of throwing.
    ''' </summary>
    Private Shared Function Col(ByVal t As Form2, ByVal i As Integer) As String()
        Return Ui.Get(Function() t.ListView1.Items.Cast(Of ListViewItem)().Select(Function(r) r.SubItems(i).Text).ToArray())
    End Function

    Private Shared Sub Query(ByVal t As Form2, ByVal ParamArray names() As String)
        Ui.Run(Sub()
                   ' Names are separated by a bare LF here, while other tests use CRLF; both
                   ' produce one row per name.
                   t.TxtFile1.Text = String.Join(vbLf, names)
                   Ui.Click(t.Button2)
               End Sub)
    End Sub

    <Fact>
    Public Sub QueryFillsWordColumnsAndStopsAfterRowTen()
        Dim t = Open()
        ' Row 9 has no suggestions anywhere; row 10 is the first the second shopping service gets.
        Query(t, "shouji.com", "lvyou.net", "meishi.com", "jiaju.com", "fangchan.com", "qiche.com", "yingyu.com",
              "dianzi.com", "tuangou.com", "zzzqqq.com", "zhaopin.com", "xinwen.com", "kaixin.com")
        ' The message alone is not enough, because the caption may not yet be back to idle when it
        ' appears.
        Ui.WaitFor(Function() Ui.Messages.Contains(Limit) And t.Button2.Text = "开始查询")
        Dim pinyin = Col(t, 3), phrase = Col(t, 4), product = Col(t, 5)
        Assert.Equal("[手机壳][手机报价][手机游戏][手机铃声][手机网][手机网购]", pinyin(0))
        Assert.Equal("[手机]", phrase(0))
        Assert.Equal("[手机][手机壳][手机报价][手机游戏][手机铃声][手机网][手机网购]", product(0))
        ' Index 9 is zzzqqq.com, and "0" in all three columns means no suggestions came back.
        Assert.Equal({"0", "0", "0"}, {pinyin(9), phrase(9), product(9)})
        Assert.Equal("[招聘][招聘网][招聘信息][招聘会]", product(10))
        ' A non-member's query ends after row 10.
        Assert.Equal({".", ".", "."}, {pinyin(11), phrase(12), product(12)})
    End Sub

    <Fact>
    Public Sub StopButtonEndsTheQuery()
        Dim t = Open()
        Ui.Run(Sub()
                   ' This makes thirteen names, stop1.com to stop13.com, which is more than a
                   ' non-member's ten rows, so a run that went on would raise the limit message.
                   t.TxtFile1.Text = String.Join(vbCrLf, Enumerable.Range(1, 13).Select(Function(i) "stop" & i & ".com"))
                   Ui.Click(t.Button2)
                   ' The stop click comes in the same UI step as the start, so the caption checked
                   ' next is the one the stop leaves.
                   Ui.Click(t.Button2)
               End Sub)
        Assert.Equal("开始查询", Ui.Get(Function() t.Button2.Text))
        ' The pause gives any worker already running time to write, so a "." still in row 10 shows
        ' the run went no further.
        Threading.Thread.Sleep(2000)
        Assert.Equal({".", ".", "."}, {Col(t, 3)(10), Col(t, 4)(10), Col(t, 5)(10)})
        Assert.DoesNotContain(Limit, Ui.Messages)
        ' While a query runs, filtering (which rebuilds the list) is refused.
        Ui.Run(Sub()
                   ' Setting the running caption makes a query look active without starting one;
                   ' it is set back so later checks and Open see the idle caption.
                   t.Button2.Text = "停止查询"
                   Ui.Click(t.Button1)
                   t.Button2.Text = "开始查询"
               End Sub)
        Assert.Equal("请先停止查询！", Ui.LastMessage())
        ' All 13 rows remain, so the refused filter did not rebuild the list.
        Assert.Equal(13, Ui.Get(Function() t.ListView1.Items.Count))
    End Sub

    <Fact>
    Public Sub DroppedTxtFileFillsTheList()
        Dim t = Open()
        ' Only a path with a drive ":\" passes; MONO_IOMAP=all reads "C:\x.txt" as ./C:/x.txt.
        IO.Directory.CreateDirectory(IO.Path.Combine(Ui.WorkDir, "C:"))
        IO.File.WriteAllText(IO.Path.Combine(Ui.WorkDir, "C:", "drop.txt"), "www.dropone.com" & vbCrLf & "ab.com" & vbCrLf & "droptwo.net" & vbCrLf)
        ' OnDragDrop is protected, so it is called by reflection on TxtFile1 to raise its DragDrop
        ' handlers without a real drag.
        Dim drop = GetType(Control).GetMethod("OnDragDrop", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        Dim dropped = Sub(path As String) Ui.Run(Sub() drop.Invoke(t.TxtFile1, {New DragEventArgs(New DataObject(DataFormats.FileDrop, New String() {path}), 0, 0, 0, DragDropEffects.Move, DragDropEffects.Move)}))
        dropped("C:\drop.txt")
        Assert.Equal({"dropone.com", "droptwo.net"}, Col(t, 1))
        Assert.Equal({"1", "2"}, Col(t, 0))
        ' In this list, "." marks a cell that has not been queried.
        Assert.Equal({".", "."}, Col(t, 3))
        ' A path as a Linux desktop drops it is refused.
        dropped(IO.Path.Combine(Ui.WorkDir, "C:", "drop.txt"))
        Assert.Equal("只支持【.TXT】文件", Ui.LastMessage())
    End Sub

    <Fact>
    Public Sub FilterExportAndBackToMainList()
        Dim t = Open()
        ' With no category checked the names are only entered.
        Ui.Run(Sub()
                   t.CheckBox1.Checked = False : t.CheckBox2.Checked = False : t.CheckBox3.Checked = False
                   t.TxtFile1.Text = "pinyin.com" & vbCrLf & "duanyu.net" & vbCrLf & "shangpin.cn" & vbCrLf & "kongbai.com"
                   Ui.Click(t.Button2)
                   t.CheckBox1.Checked = True : t.CheckBox2.Checked = True : t.CheckBox3.Checked = True
                   ' Results as the query leaves them: words, "0" (none) or "X" (failed).
                   Dim cells = {"[拼音]", "0", "X", "0", "[短语]", "0", "X", "0", "[商品]", "0", "0", "0"}
                   ' Cell i goes to row i \ 3 and column 3 + i Mod 3; for example, i = 4 puts
                   ' "[短语]" in duanyu.net's phrase column.
                   For i = 0 To 11
                       t.ListView1.Items(i \ 3).SubItems(3 + i Mod 3).Text = cells(i)
                   Next
               End Sub)
        Dim rules = {"有拼音词的域名", "有短语的域名", "有商品词的域名", "全部有结果的域名"}
        ' Each rule filters the full list rather than the previous rule's result: after the first
        ' rule keeps only pinyin.com, the second still finds duanyu.net. The last rule drops
        ' kongbai.com, whose cells are all "0".
        Dim kept = rules.Select(Function(rule)
                                    Ui.Run(Sub()
                                               t.ComboBox1.Text = rule
                                               Ui.Click(t.Button1)
                                           End Sub)
                                    Return String.Join(" ", Col(t, 1))
                                End Function).ToArray()
        Assert.Equal({"pinyin.com", "duanyu.net", "shangpin.cn", "pinyin.com duanyu.net shangpin.cn"}, kept)

        ' Export the domain and product columns as TXT, then as a CSV report, and view it.
        Dim before = IO.Directory.GetFiles(Ui.WorkDir, "*.csv")
        Ui.Run(Sub()
                   t.dcxuan1.Checked = True : t.dcxuan5.Checked = True
                   t.ComboBox3.Text = "导出TXT"
                   Ui.Click(t.Button3)
               End Sub)
        ' The export covers only the rows the last filter left, as domain then product cell with a
        ' trailing comma; pinyin.com's product cell is "X".
        Dim lines = {"pinyin.com,X,", "duanyu.net,0,", "shangpin.cn,[商品],"}
        Assert.Equal(lines, IO.File.ReadAllLines(IO.Path.Combine(Ui.WorkDir, "lishiym.txt")))
        Ui.Run(Sub()
                   t.ComboBox3.Text = "导出报表"
                   Ui.Click(t.Button3)
               End Sub)
        Assert.Equal("导出成功，请点【查看】按钮！", Ui.LastMessage())
        ' The report's name is not fixed, so it is found as the one .csv file that was not there
        ' before.
        Dim csv = IO.Directory.GetFiles(Ui.WorkDir, "*.csv").Except(before).Single()
        Assert.Equal(lines, IO.File.ReadAllLines(csv))
        Assert.True(Ui.Get(Function() t.Label9.Visible))
        ' Viewing opens the file it wrote, which Mono cannot do.
        Assert.IsType(Of ComponentModel.Win32Exception)(Ui.Run(Sub() Ui.Click(t.Label9)).InnerException)

        Ui.Run(Sub()
                   t.ComboBox3.Text = "转到过期域名查询框"
                   Ui.Click(t.Button3)
               End Sub)
        Assert.Equal(0, Ui.Get(Function() Ui.Window.tb1.SelectedIndex))
        ' Going back copies the filtered names into Form1's list, numbers them again from 1, and
        ' marks their result cells "..".
        Assert.Equal({"pinyin.com", "duanyu.net", "shangpin.cn"}, Ui.Column(1))
        Assert.Equal({"1", "2", "3"}, Ui.Column(0))
        Assert.Equal({"..", "..", ".."}, Ui.Column(3))
    End Sub

    <Fact>
    Public Sub SideMenuSwitchesPages()
        Dim t = Open()
        Ui.Run(Sub() Ui.Click(t.Label48))
        Assert.Equal(1, Ui.Get(Function() t.TabControl1.SelectedIndex))
        Assert.True(Ui.Get(Function() t.TabPage2.Controls.Contains(My.Forms.Form3.Panel1)))
        ' Opening the first page places TextBox1 8 pixels below the top of GroupBox10.
        Assert.Equal(Ui.Get(Function() t.GroupBox10.Top + 8), Ui.Get(Function() t.TextBox1.Top))
        Ui.Run(Sub() Ui.Click(t.Label47))
        Assert.Equal(2, Ui.Get(Function() t.TabControl1.SelectedIndex))
        Ui.Run(Sub() Ui.Click(t.Label49))
        Assert.Equal(0, Ui.Get(Function() t.TabControl1.SelectedIndex))
    End Sub

    <Fact>
    Public Sub ParsesThe360AndSogouFormats()
        ' A non-member never reaches row 1000, where the pinyin query turns to these services.
        Dim t = Open()
        Dim got = Ui.Get(Function()
                             t.tingz.Checked = False ' as a query's start leaves it; a stopped run answers ""
                             ' Both zzzqqq queries come back as "0", so a service with no
                             ' suggestions maps to "0" in either format.
                             Return {t.guolv(t.lobdotcna(Module1.cwc360 & "/suggest?word=lvyou", False), "360"),
                                     t.guolv(t.lobdotcna(Module1.sougoucwc & "/sugg/ajaj_json.jsp?key=lvyou", True), "ss"),
                                     t.guolv(t.lobdotcna(Module1.cwc360 & "/suggest?word=zzzqqq", False), "360"),
                                     t.guolv(t.lobdotcna(Module1.sougoucwc & "/sugg/ajaj_json.jsp?key=zzzqqq", True), "ss"),
                                     t.guolv(t.lobdotcna(Module1.baiducwc & "/su?wd=lanqiu", True), "bd"),
                                     t.guolv(t.lobdotcna(Module1.sougoucwc & "/sugg/ajaj_json.jsp?key=lanqiu", True), "ss")}
                         End Function)
        ' A single suggestion (the last two) is kept in Baidu's and Sogou's formats too.
        Assert.Equal({"[旅游][旅游攻略][旅游景点][旅游网][旅游网站]", "[旅游攻略][旅游景点][旅游网][旅游网站]", "0", "0", "[篮球]", "[篮球]"}, got)
    End Sub
End Class
