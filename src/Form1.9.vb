Imports System.Runtime.InteropServices
Imports Microsoft.Win32 'API函数
Imports System.IO.StreamReader
Imports System.Text
Imports System.Threading.Thread
Imports System.ComponentModel.ByteConverter
Imports System.Net.Sockets 'TCP编程
Imports System.Runtime.InteropServices.Marshal

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Private Sub Toolshuxin()
        Dim dut1 As String  '变量

        ' data.txt is read only when it exists. The five menu items zc1 to zc5 are hidden first,
        ' so only entries found in this pass become visible again.
        If Dir("data.txt") <> "" Then
            ' The array has six slots so that indexes 1 to 5 line up with the entry indexes
            ' produced by Split. Slot 0 stays empty.
            Dim TSMItem() As ToolStripMenuItem = New ToolStripMenuItem(5) {}
            TSMItem(1) = zc1
            TSMItem(2) = zc2
            TSMItem(3) = zc3
            TSMItem(4) = zc4
            TSMItem(5) = zc5
            Dim comidex As Integer
            For comidex = 1 To 5
                TSMItem(comidex).Visible = False
            Next comidex
            dut1 = Nothing
            dut1 = duqutxt("data.txt")
            If InStr(dut1, "[注册]") <> 0 Then
                ' Element 1 holds everything after the first "[注册]" marker, up to the next "[注册]"
                ' or the end of the file.
                Dim zhuceshu() As String = Split(duqutxt("data.txt"), "[注册]")
                If InStr(zhuceshu(1), "[]") <> 0 Then
                    Dim zhuceshuz() As String = Split(zhuceshu(1), "[]")
                    Dim seidi1 As Integer
                    For seidi1 = 1 To UBound(zhuceshuz)
                        ' Reaching a sixth entry shows the limit notice and stops the loop, so no
                        ' index beyond the menu array is touched.
                        If seidi1 > 5 Then
                            zczhuyi.Text = "【最多只能显示5条】"
                            Exit For  '遍历5条替换名
                        End If
                        If InStr(zhuceshuz(seidi1), "http://") <> 0 Then
                            TSMItem(seidi1).Visible = True
                            TSMItem(seidi1).Text = zhuceshuz(seidi1)
                        End If
                    Next seidi1
                    dut1 = ""
                End If
            End If
        End If
    End Sub

    Private Sub ContextMenuStrip1_Move(ByVal sender As Object, ByVal e As System.EventArgs) Handles ContextMenuStrip1.Move
        ' The static value survives between Move events. At 0 the menu has not been loaded, at 1
        ' it is loaded but the list-dependent items are still hidden, and at 2 there is nothing
        ' left to do.
        Static caidanzt As Integer = 0
        If caidanzt = 0 Then
            caidanzt = 1
            Toolshuxin()
        End If
        ' This check runs in the same call that set 1 above, so the first Move can go from 0 to 2
        ' if the list already has rows.
        If caidanzt = 1 Then
            If ListView1.Items.Count > 0 Then
                xialazc.Visible = True
                xialafz.Visible = True
                xialasc.Visible = True
                caidanzt = 2
            End If
        End If
    End Sub

    Private Sub ListView1_ColumnClick(ByVal sender As Object, ByVal e As ColumnClickEventArgs) Handles ListView1.ColumnClick
        If kaishian.Text = "停止查询" Then
            MsgBox("请先停止查询!再排序")
            Exit Sub
        End If
        ' The current Sorting value is compared here, not assigned. The ColumnSort receives
        ' whether the view was ascending, and then the view's direction is flipped for the next
        ' click.
        Dim paixu As ColumnSort = New ColumnSort(e.Column)
        paixu.bAscending = Me.ListView1.Sorting = SortOrder.Ascending

        If paixu.bAscending Then
            Me.ListView1.Sorting = SortOrder.Descending
        Else
            Me.ListView1.Sorting = SortOrder.Ascending
        End If
        ' Assigning a sorter makes the ListView sort right away. Clearing it afterwards keeps rows
        ' added later by a running query from being re-sorted as they arrive.
        Me.ListView1.ListViewItemSorter = paixu
        Me.ListView1.ListViewItemSorter = Nothing

    End Sub

    ''' <summary>
    ''' One handler serves six buttons and picks the source list by the sender's control name. Each
    ''' case overwrites lishiym.txt with that list's items, one per line, and opens the file with
    ''' its associated program.
    ''' </summary>
    Private Sub comrqs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles comrqs.Click, inforqs.Click, orgrqs.Click, cnrqs.Click, netrqs.Click, cccorqs.Click
        Dim senderName As String = sender.name
        Dim Lishimingl As String = "0"
        Select Case senderName
            Case "comrqs"
                Timer3.Enabled = True
                If comrq.Items.Count > 0 Then
                    ' File number 1 is shared by every case, so each FileClose must run before the
                    ' next FileOpen on that number.
                    FileOpen(1, "lishiym.txt", OpenMode.Output)
                    For i As Integer = 0 To comrq.Items.Count - 1
                        PrintLine(1, comrq.Items(i))
                    Next
                    FileClose(1)
                    If Dir("lishiym.txt") <> "" Then
                        Process.Start("lishiym.txt")
                    End If
                End If
                ' Timer3 runs only while the comrq list is being written, and the sdeng6 indicator
                ' is hidden when the export ends.
                sdeng6.Visible = False
                Timer3.Enabled = False
            Case "netrqs"

                If netrq.Items.Count > 0 Then
                    FileOpen(1, "lishiym.txt", OpenMode.Output)
                    For i As Integer = 0 To netrq.Items.Count - 1
                        PrintLine(1, netrq.Items(i))
                    Next
                    FileClose(1)
                    If Dir("lishiym.txt") <> "" Then
                        Process.Start("lishiym.txt")
                    End If
                End If


            Case "orgrqs"

                If orgrq.Items.Count > 0 Then
                    FileOpen(1, "lishiym.txt", OpenMode.Output)

                    For i As Integer = 0 To orgrq.Items.Count - 1
                        PrintLine(1, orgrq.Items(i))

                    Next
                    FileClose(1)
                    If Dir("lishiym.txt") <> "" Then
                        Process.Start("lishiym.txt")
                    End If
                End If

            Case "cnrqs"

                If cnrq.Items.Count > 0 Then
                    FileOpen(1, "lishiym.txt", OpenMode.Output)

                    For i As Integer = 0 To cnrq.Items.Count - 1
                        PrintLine(1, cnrq.Items(i))

                    Next
                    FileClose(1)
                    If Dir("lishiym.txt") <> "" Then
                        Process.Start("lishiym.txt")
                    End If
                End If
            Case "inforqs"
                If inforq.Items.Count > 0 Then
                    FileOpen(1, "lishiym.txt", OpenMode.Output)

                    For i As Integer = 0 To inforq.Items.Count - 1
                        PrintLine(1, inforq.Items(i))

                    Next
                    FileClose(1)
                    If Dir("lishiym.txt") <> "" Then
                        Process.Start("lishiym.txt")
                    End If
                End If
            Case "cccorqs"
                ' Either list being non-empty is enough. corq is written first, with Output
                ' truncating the file, and ccrq is then added with Append after it.
                If corq.Items.Count > 0 Or ccrq.Items.Count > 0 Then
                    FileOpen(1, "lishiym.txt", OpenMode.Output)
                    For i As Integer = 0 To corq.Items.Count - 1
                        PrintLine(1, corq.Items(i))
                    Next
                    FileClose(1)
                    FileOpen(1, "lishiym.txt", OpenMode.Append)
                    For i As Integer = 0 To ccrq.Items.Count - 1
                        PrintLine(1, ccrq.Items(i))
                    Next
                    FileClose(1)
                    If Dir("lishiym.txt") <> "" Then
                        Process.Start("lishiym.txt")
                    End If
                End If

        End Select


    End Sub

    Private Sub Timer5_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer5.Tick
        ' When tirm5 is 1 the timer is turned off, but xxzzz still runs once more on this tick.
        If tirm5 = 1 Then
            Timer5.Enabled = False

        End If
        xxzzz()

    End Sub

    Private Sub Timer6_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer6.Tick
        ' The timer is disabled at once, so this setup runs only once per enable.
        Timer6.Enabled = False
        If Dir("data.txt") = "" Then
            My.Computer.FileSystem.WriteAllText("data.txt", chushi.Text, False, System.Text.Encoding.Default) '创建文本并写入内容
        Else
            If Dir("data.txt") <> "" Then
                zongbaocun = duqutxt("data.txt")
                ' A file missing either the "[会员]" or the "[采集规则]" section is replaced entirely
                ' with the default text from chushi. Any saved content in it is lost.
                If InStr(zongbaocun, "[会员]") = 0 Or InStr(zongbaocun, "[采集规则]") = 0 Then '判断有没有会员号 不存在写入配置参数
                    My.Computer.FileSystem.WriteAllText("data.txt", chushi.Text, False, System.Text.Encoding.Default) '创建文本并写入内容
                End If
            End If
        End If
        dva()
    End Sub

    Private Sub tb1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tb1.Click
        ' Tab 3 loads a web page, and tabs other than 1 and 3 just blank the browser.
        If tb1.SelectedIndex = 3 Then
            WebBrowser1.Navigate("http://%77%77%77%2e%63%61%6f%67%65%6e%6c%2e%63%6f%6d/%63%67%72%6a/%72%6a%68%74/%67%75%6f%71%69%79%75%6d%69%6e%67/%67%71%79%6d%6a%63%2e%68%74%6d%6c")
        ElseIf tb1.SelectedIndex = 1 Then
            ' Adding Form2's panel here moves it out of Form2, since a control has only one
            ' parent. Form2.kshi is called only while its list is still empty.
            Panel11.Controls.Add(Form2.Panel1)
            If Form2.ListView1.Items.Count < 1 Then
                Form2.kshi()
            End If

            WebBrowser1.Navigate("about:blank")
        Else
            WebBrowser1.Navigate("about:blank")
        End If
    End Sub


    ''' <summary>
    ''' One handler serves ten controls. Button5 only clears the input boxes. Every other sender
    ''' hides Panel5 and disables both buttons until the jieshu label re-enables them.
    ''' </summary>
    Private Sub Label38_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles zhuce.Click, Button5.Click, Label43.Click, Label38.Click, Label42.Click, shoudongkaitong.Click, zhifudianji.Click, Label44.Click, Label45.Click, Label46.Click
        Dim Senderjiancc As String = sender.name
        If Senderjiancc = "Button5" Then
            TxtUser.Text = ""
            TxtPassword.Text = ""
            TxtPassword1.Text = ""
            txtqqhao.Text = ""

        Else
            Panel5.Visible = False
            zhuce.Enabled = False
            Button5.Enabled = False
            Select Case Senderjiancc
                Case "Label38"
                    zhuce.Text = "开始登陆"
                    Label35.Text = "会 员 登 陆"
                    Panel5.Visible = True
                    Panel7.Visible = False

                    If Dir("data.txt") <> "" Then
                        zongbaocun = duqutxt("data.txt")
                        If InStr(zongbaocun, "[会员]") <> 0 Then '定位会员表  
                            Dim kchbd() As String = Split(zongbaocun, "[会员]") '取【会员】判断123
                            If InStr(kchbd(1), "[]") <> 0 Then '定位[]
                                Dim kchb() As String = Split(kchbd(1), "[]") '取[]
                                ' A saved user containing "ceshi" is not copied into the login
                                ' boxes.
                                If InStr(kchb(1), "ceshi") = 0 Then '不等于测试
                                    TxtUser.Text = kchb(1) '写入文本框
                                    TxtPassword.Text = kchb(2) '写入文本框
                                End If
                            End If
                        End If
                        zongbaocun = ""
                    End If
                Case "Label42"
                    zhuce.Text = "开始注册"
                    Label35.Text = "会 员 注 册"
                    Panel5.Visible = True
                    Panel7.Visible = True

                Case "Label43"
                    Panel6.Visible = True
                Case "zhuce"
                    Panel5.Visible = True
                    ' Each failed check writes its message and jumps to jieshu. That skips the
                    ' "..." reset below, so the message stays visible.
                    If InStr(TxtUser.Text, "@") = 0 Then zhucepd.Text = "账户填写错误，只能为邮箱！" : GoTo jieshu
                    If Len(TxtPassword.Text) < 1 Then zhucepd.Text = "请输入密码！" : GoTo jieshu
                    If zhuce.Text = "开始注册" Then
                        zhucepd.Text = "稍等，操作中..."
                        Application.DoEvents()
                        Panel7.Visible = True
                        If Len(TxtPassword1.Text) < 1 Or TxtPassword1.Text <> TxtPassword.Text Then zhucepd.Text = "密码输入有误，请检查！" : GoTo jieshu
                        If IsNumeric(txtqqhao.Text) = False Or Len(txtqqhao.Text) < 5 Then zhucepd.Text = "QQ号填写错误！" : GoTo jieshu
                        ' The request carries the user, the password, the QQ number and one
                        ' machine string joined from what ypanh, mac and cpuxlh return.
                        Dim shangc As String = chaxunpost(cgljie & "/cgrj/denglv/lianjie.asp?user=" & TxtUser.Text & "&password=" & _
                                                          TxtPassword.Text & "&mac=" & ypanh() & mac() & cpuxlh() & "&qqhao=" & txtqqhao.Text & "&rjn=1" & "&sjID=5605" & "&tjian=0", True)
                        ' "cunzai" is tested before "chenggong". Any reply with neither marker is
                        ' reported as a software fault.
                        If InStr(shangc, "cunzai") <> 0 Then
                            zhucepd.Text = "失败！会员名存在"
                            GoTo jieshu
                        End If
                        If InStr(shangc, "chenggong") <> 0 Then
                            zhucepd.Text = "恭喜！注册成功"
                            If Dir("data.txt") <> "" Then
                                zongbaocun = duqutxt("data.txt")
                                If InStr(zongbaocun, "[会员]") <> 0 Then '定位会员表 
                                    Dim duxu As String = zongbaocun '写入变量
                                    Dim zcy() As String = Split(zongbaocun, "[会员]") '取【会员】判断123
                                    ' zcy(1) is the text from the "[会员]" marker to the next marker
                                    ' or the end of the file. Every occurrence of that text is
                                    ' replaced by the new user and password between "[]"
                                    ' separators.
                                    zongbaocun = Replace(duxu, zcy(1), "[]" & TxtUser.Text & "[]" & TxtPassword.Text & "[]")
                                End If
                                baocuntxt("data.txt", zongbaocun, False) '保存到data
                                zongbaocun = "" '强法变量
                            End If
                            ' youjiann runs on a separate thread with the "user|*|password"
                            ' string, so the form keeps handling events meanwhile.
                            Dim dlxc As System.Threading.Thread = New System.Threading.Thread(New System.Threading.ParameterizedThreadStart(AddressOf youjiann))
                            dlxc.Start(TxtUser.Text & "|*|" & TxtPassword.Text)
                        Else
                            zhucepd.Text = "软件故障，请重新打开软件"
                        End If
                        GoTo jieshu
                    Else
                        If zhuce.Text = "开始登陆" Then
                            If (InStr(TxtUser.Text, "@") And TxtPassword.Text <> "") <> 0 Then
                                ' hyhao joins the user, the password and the machine string with
                                ' "|*|" separators before dlv is called with this form.
                                hyhao = TxtUser.Text & "|*|" & TxtPassword.Text & "|*|" & "&mac=" & ypanh() & mac() & cpuxlh()
                                dlv(Me)
                            End If
                            GoTo jieshu
                        End If
                    End If

                Case "zhifudianji"
                    If TxtUser.Text = "" Then
                        MsgBox("请先登陆后，再自助开通！")
                    Else
                        If InStr(TxtUser.Text, "@") <> 0 Then
                            ' The user name is percent-escaped before it is put into the query
                            ' string. rundll32 with url.dll FileProtocolHandler opens the address
                            ' in the default handler.
                            Shell("rundll32 url.dll FileProtocolHandler " & cgljie & "/cgrj/rjht/guoqiyuming/gqym.asp?hym=" & Uri.EscapeDataString(TxtUser.Text), AppWinStyle.MinimizedFocus)
                        Else
                            MsgBox("您的会员号错误，请检查后再自助开通！")
                        End If
                    End If


                    ' After the check, whatever its result, the panel switches back to login mode.
                    zhuce.Text = "开始登陆"
                    Label35.Text = "会 员 登 陆"
                    Panel5.Visible = True
                    Panel7.Visible = False
                Case "shoudongkaitong"
                    Panel6.Visible = True


                    ' The same shell handler opens a messenger protocol link instead of a web
                    ' page.
                    Shell("rundll32 url.dll FileProtocolHandler " & "tencent://message/?uin=100000001&site=草根过期域名工具&menu=yes", AppWinStyle.MinimizedFocus)
                Case "Label44" '官网捐款
                    ' The label text decides which panel shows on tab 2. Text containing "登陆"
                    ' brings up the login panel, and any other text brings up Panel6.
                    If InStr(Label44.Text, "登陆") <> 0 Then '定位会员表 
                        tb1.SelectedIndex = 2
                        Panel5.Visible = True
                        Panel6.Visible = False
                    Else
                        tb1.SelectedIndex = 2
                        Panel5.Visible = False
                        Panel6.Visible = True
                    End If
                Case "Label45" '官网捐款
                    tb1.SelectedIndex = 2
                    Panel5.Visible = False
                    Panel6.Visible = True
                Case "Label46" '官网捐款
                    tb1.SelectedIndex = 2
                    Panel5.Visible = False
                    Panel6.Visible = True

            End Select
            zhucepd.Text = "..."
        End If
jieshu:
        zhuce.Enabled = True
        Button5.Enabled = True
    End Sub


    ''' <summary>
    ''' This is a one-shot timer. It turns itself off and then shows Panel6 on tab 2 with the login
    ''' panel hidden.
    ''' </summary>
    Private Sub Timer7_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer7.Tick
        Timer7.Enabled = False
        Panel5.Visible = False
        Panel6.Visible = True
        tb1.SelectedIndex = 2
    End Sub


End Class
