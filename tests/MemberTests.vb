''' <summary>
''' Covers sign-in, registration, the upgrade links, the downline list and the update panel; none of
''' the member accounts is accepted. SignIn opens the form with Label38, fills in the user and the
''' password, and clicks zhuce. Each check then reads the message shown in zhucepd. The proxy step
''' points DefaultWebProxy at port 9 on the local host and restores the old proxy in Finally, so
''' later tests reach the network as before. The update test shrinks Panel10 and starts the window
''' again, so the panel can only grow back because of the new start-up.
''' </summary>
Public Class MemberTests
    Private Shared Sub SignIn(ByVal user As String, ByVal password As String)
        Ui.Run(Sub()
                   Ui.Click(Ui.Window.Label38)
                   Ui.Window.TxtUser.Text = user
                   Ui.Window.TxtPassword.Text = password
                   Ui.Click(Ui.Window.zhuce)
               End Sub)
    End Sub

    <Fact>
    Public Sub SignInIsCheckedThenRefused()
        Ui.Fresh()
        SignIn("nomail", "pw")
        ' The user name must be an e-mail address, and this is checked before the password.
        Assert.Equal("账户填写错误，只能为邮箱！", Ui.Get(Function() Ui.Window.zhucepd.Text))
        SignIn("me@mail.example", "")
        Assert.Equal("请输入密码！", Ui.Get(Function() Ui.Window.zhucepd.Text))
        SignIn("me@mail.example", "pw")
        Assert.Equal("登陆失败！账号或者密码错误", Ui.Get(Function() Ui.Window.zhucepd.Text))
        Assert.Equal("提示：请先免费注册/登陆会员", Ui.Get(Function() Ui.Window.Label44.Text))
        Assert.Equal(2, Module1.tongk())
        ' No server answering: the program's own failure text.
        Dim proxy = Net.WebRequest.DefaultWebProxy
        ' Requests that use the default proxy now go to port 9 on the local host, so the sign-in
        ' ends in its failure text.
        Net.WebRequest.DefaultWebProxy = New Net.WebProxy("http://127.0.0.1:9")
        Try
            SignIn("me@mail.example", "pw")
        Finally
            Net.WebRequest.DefaultWebProxy = proxy
        End Try
        Assert.Equal("软件故障，请重新打开软件", Ui.Get(Function() Ui.Window.zhucepd.Text))
        ' The clear button empties the fields.
        Ui.Run(Sub() Ui.Click(Ui.Window.Button5))
        ' Both fields are empty after the clear, so the joined text is an empty string.
        Assert.Equal("", Ui.Get(Function() Ui.Window.TxtUser.Text & Ui.Window.TxtPassword.Text))
    End Sub

    <Fact>
    Public Sub RegistrationIsCheckedThenRefused()
        Ui.Fresh()
        ' register fills in all four fields each time, so every call breaks one rule: first the
        ' passwords differ, then the number holds a letter, then the name is already taken.
        Dim register = Sub(password2 As String, qq As String)
                           Ui.Run(Sub()
                                      Ui.Click(Ui.Window.Label42)
                                      Ui.Window.TxtUser.Text = "new@mail.example"
                                      Ui.Window.TxtPassword.Text = "pw1"
                                      Ui.Window.TxtPassword1.Text = password2
                                      Ui.Window.txtqqhao.Text = qq
                                      Ui.Click(Ui.Window.zhuce)
                                  End Sub)
                       End Sub
        register("pw2", "123456")
        Assert.Equal("密码输入有误，请检查！", Ui.Get(Function() Ui.Window.zhucepd.Text))
        register("pw1", "12a45")
        Assert.Equal("QQ号填写错误！", Ui.Get(Function() Ui.Window.zhucepd.Text))
        register("pw1", "123456")
        Assert.Equal("失败！会员名存在", Ui.Get(Function() Ui.Window.zhucepd.Text))
        ' The button shows its idle caption again after the refusal.
        Assert.Equal("开始注册", Ui.Get(Function() Ui.Window.zhuce.Text))
    End Sub

    <Fact>
    Public Sub UpgradeLinksDownlineAndNotices()
        Ui.Fresh()
        Dim log As String = IO.Path.Combine(Ui.WorkDir, "rundll32.log")
        Ui.Run(Sub()
                   Ui.Window.tb1.SelectedIndex = 2
                   Ui.Window.TxtUser.Text = "me@mail.example"
                   Ui.Click(Ui.Window.Label43)
                   Ui.Click(Ui.Window.zhifudianji)
                   Ui.Click(Ui.Window.shoudongkaitong)
               End Sub)
        ' Both the uin link and the upgrade page must appear in the log, with the user name
        ' URL-encoded so that @ becomes %40.
        Ui.WaitFor(Function() IO.File.Exists(log) AndAlso {"uin=100000001", Module1.cgljie & "/cgrj/rjht/guoqiyuming/gqym.asp?hym=me%40mail.example"}.All(Function(a) IO.File.ReadAllText(log).Contains(a)), 20)
        ' The downline list shows on hover, from the sign-in reply's records.
        Module1.xiaxianqk = "a@mail.example|||2026-01-02|||True**b@mail.example|||2026-03-04|||False"
        Dim hover = GetType(Control).GetMethod("OnMouseMove", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        Ui.Run(Sub()
                   ' Clearing the list first means the hover fills it from xiaxianqk alone.
                   Ui.Window.ListView3.Items.Clear()
                   hover.Invoke(Ui.Window.Label47, {New MouseEventArgs(MouseButtons.None, 0, 1, 1, 0)})
               End Sub)
        Assert.True(Ui.Get(Function() Ui.Window.GroupBox4.Visible))
        Assert.Equal({"开通会员", "临时会员"}, Ui.Get(Function() Ui.Window.ListView3.Items.Cast(Of ListViewItem)().Select(Function(i) i.SubItems(3).Text).ToArray()))
        Assert.Equal(Module1.hyid, Ui.Get(Function() Ui.Window.Label59.Text))
        ' The member notice opens the sign-in page while it asks to sign in, else the upgrade page.
        For Each notice In {21, 14}
            Ui.Run(Sub()
                       Ui.Window.tb1.SelectedIndex = 0
                       Ui.Window.Label44.Text = denglvbufen.ci(notice, "", "")
                       Ui.Click(Ui.Window.Label44)
                   End Sub)
            ' With the text for 21, the click must show Panel5; with the text for 14 it must show
            ' Panel6. Both cases end on tab 2.
            Assert.Equal(New Object() {2, notice = 21, notice = 14}, Ui.Get(Function() New Object() {Ui.Window.tb1.SelectedIndex, Ui.Window.Panel5.Visible, Ui.Window.Panel6.Visible}))
        Next
    End Sub

    <Fact>
    Public Sub UpdatePanelOffersAndDownloadsTheUpdate()
        Ui.Fresh()
        Dim update As String = IO.Path.Combine(Ui.WorkDir, "update.exe")
        IO.File.Delete(update)
        ' The start-up again: its automatic sign-in runs the update check on its own thread.
        Ui.Run(Sub() Ui.Window.Panel10.Width = 5)
        Ui.StartAgain()
        Assert.Equal(225, Ui.Get(Function() Ui.Window.Panel10.Width))
        Ui.Answers.Enqueue(DialogResult.No)
        Ui.Run(Sub() Ui.Click(Ui.Window.labegengxin))
        ' Answering No declines the install, so the downloaded file is what remains to be checked.
        Ui.WaitFor(Function() Ui.Messages.Contains("下载完成，确定更新？"), 30)
        ' A file larger than 100 bytes shows that real content was downloaded.
        Assert.True(New IO.FileInfo(update).Length > 100)
    End Sub
End Class
