Imports System.IO
Imports System.Net
Imports System.Text.RegularExpressions
Partial Public Class Form1
    Inherits System.Windows.Forms.Form
    '------------------------------按钮左边的控件---------------------------------
    Private Sub zuoguanbi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles zuowenti.Click, zuoguanbi.Click, zuoyuying.Click, zuozuixiao.Click, zuodenglv.Click, tuichucx.Click, dkcxu.Click, dlvrj.Click, spingjc.Click, yibeianym.Click, wbanym.Click


        ' The shared click handler tells the buttons apart by the sender's Name, read late-bound.
        ' Each Case matches one control in the Handles list, so renaming a control without
        ' changing its Case string leaves that button doing nothing.
        Dim mingzi As String = sender.name
        Select Case mingzi
            Case "zuoyuying"
                tb1.SelectedIndex = 3


                If InStr(denglvbufen.shipindizhi, "http://") <> 0 Then
                    '如果有HTTP，说明是链接，就播放链接地址
                    WebBrowser1.Navigate(denglvbufen.shipindizhi)
                Else
                    '如果没有，说明是指定的本地播放
                    WebBrowser1.Navigate(lianj(1) & "/talteza/rjht/guoqiyuming/gqymjc.html")
                End If


            Case "zuodenglv"
                tb1.SelectedIndex = 2

            Case "zuowenti"
                Shell("rundll32 url.dll FileProtocolHandler tencent://message/?uin=123456&site=过期域名工具&menu=yes")
            Case "zuoguanbi"
                ' The form is disposed only when OK is chosen; Cancel leaves everything as it was.
                If MsgBoxResult.Ok = MsgBox("确定关闭软件？ ", MsgBoxStyle.OkCancel Or MsgBoxStyle.Question, "软件关闭") Then
                    Dispose()
                Else

                End If
            Case "zuozuixiao"
                Me.WindowState = FormWindowState.Minimized
            ' These menu entries first bring the window back with dakairj, then pick tab 0 and set
            ' the inner cccccds tab to 2 or 1.
            Case "wbanym"
                dakairj()
                tb1.SelectedIndex = 0
                cccccds.SelectedIndex = 2
            Case "yibeianym"
                dakairj()
                tb1.SelectedIndex = 0
                cccccds.SelectedIndex = 1
            Case "dlvrj"
                dakairj()
                tb1.SelectedIndex = 2

            ' Unlike zuoguanbi, this disposes the form with no confirmation.
            Case "tuichucx"
                Dispose()
            Case "dkcxu"
                dakairj()
            Case "spingjc"
                dakairj()
                tb1.SelectedIndex = 3

                If InStr(denglvbufen.shipindizhi, "http://") <> 0 Then
                    '如果有HTTP，说明是链接，就播放链接地址
                    WebBrowser1.Navigate(denglvbufen.shipindizhi)
                Else
                    '如果没有，说明是指定的本地播放
                    WebBrowser1.Navigate(lianj(1) & "/talteza/rjht/guoqiyuming/gqymjc.html")
                End If

        End Select
    End Sub
    ''' <summary>
    ''' TopMost is switched on only while the window state is restored, which lifts the form in
    ''' front of other windows; it is switched off again so the form does not stay above them. A
    ''' failure while restoring is caught and shown as a message instead of propagating.
    ''' </summary>
    Private Sub dakairj()
        Me.TopMost = True
        Try
            Me.WindowState = FormWindowState.Normal
        Catch ex As Exception
            MsgBox("查询时候，请不要最小化！")
        End Try
        Me.TopMost = False
    End Sub

    ''' <summary>
    ''' Double-clicking the tray icon uses the same restore path as the menu entries.
    ''' </summary>
    Private Sub NotifyIcon1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles NotifyIcon1.DoubleClick
        dakairj()
    End Sub

    Private Sub TxtFile1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtFile1.Click
        ' The box is cleared only while its text still contains "一行", so a list the user has typed
        ' or dropped in is not wiped by a click.
        If InStr(TxtFile1.Text, "一行") <> 0 Then
            TxtFile1.Text = ""
        End If
    End Sub

    Private Sub TxtFile1_DragDrop(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles TxtFile1.DragDrop, ListView1.DragDrop
        ' GetData returns the dropped paths. Dropping more than one file does nothing at all.
        Dim sfile() As String = e.Data.GetData(DataFormats.FileDrop, False) '得到拖入句柄
        If sfile.Length > 1 Then
        Else


            ' The list is cleared before the extension check, so dropping a non-.txt file still
            ' empties it.
            Me.ListView1.Items.Clear()


            ' The test looks for ".txt" anywhere in the lower-cased path, not only at the end; for
            ' example "a.txt.bak" is accepted.
            If InStr(LCase(sfile(0)), ".txt") <> 0 Then
                ' The whole file is read and both streams are closed before parsing begins.
                ' FileMode.Open throws if the file has vanished since the drop.
                Dim fs As New FileStream(sfile(0), FileMode.Open)
                Dim sr As New StreamReader(fs)
                Dim srztw As String = ""
                srztw = sr.ReadToEnd
                sr.Close()
                fs.Close()
                ' tj = 0 makes huoqutxt reset state through chushihua and skip the collection
                ' filters.
                huoqutxt(srztw, 0)
            Else
                MsgBox("只支持【.TXT】文件")
            End If
        End If
    End Sub

    ''' <summary>
    ''' huoqutxt turns free text into domain rows in ListView1. When tj is 1, each line is also
    ''' checked against zongyymm for duplicates and against the include and exclude keyword boxes.
    ''' With any other tj, chushihua runs first and every line that looks like a domain is added.
    ''' </summary>
    Public Sub huoqutxt(ByVal strcc As String, ByVal tj As Integer)
        If tj <> 1 Then chushihua()

        Dim fenj() As String


        ' The regex turns every character that is not a CJK character, letter, digit, dot, CR or
        ' LF into a line break, and '-' is one of those characters. Hyphens are therefore hidden
        ' as "8v8" while the regex runs. For example, "my-site.com, abc" becomes "my-site.com" and
        ' "abc" on separate lines, with an empty line between them. A literal "8v8" in the input
        ' also comes back as "-".
        strcc = Replace(strcc, "-", "8v8")
        strcc = Regex.Replace(strcc, "[^\u4e00-\u9fa5\da-zA-Z\r\n.]", vbCrLf)
        strcc = Replace(strcc, "8v8", "-")


        strcc = Replace(LCase(strcc), "www.", "")


        ' Only CRLF pairs split lines. Empty entries left by runs of separators stay in the array
        ' and are dropped by the domain test below.
        Dim dd() As String = Split(Trim(strcc), vbCrLf) '把文本txt文件用回车换行符分开成数组，所有数组的个数就是txt文件的总行数


        For i = 0 To UBound(dd)
            ' The pattern is not anchored, so a line passes if it contains some label, a dot, and
            ' one of the listed suffixes anywhere; for example "abc.company" passes through "com".
            Dim isDom As Boolean = Regex.Match(dd(i), "[^.]+\.(com.cn|com|net.cn|net|org.cn|org|gov.cn|gov|cn|mobi|me|info|name|biz|cc|tv|asia|hk|网络|公司|中国)").Success
            If isDom <> True Then

            Else
                ' The item count is compared as text, so this fires whenever the count contains
                ' "000" (1000, 2000, 10005 …). At 1000 rows, row 990 is scrolled into view and
                ' DoEvents lets the UI repaint during long imports.
                If InStr(ListView1.Items.Count, "000") <> 0 Then
                    If Me.ListView1.Items.Count > 20 Then
                        Me.ListView1.Items.Item(Me.ListView1.Items.Count - 10).EnsureVisible()
                    End If

                    System.Windows.Forms.Application.DoEvents()
                End If
                If tj = 1 Then


                    ' zongyymm holds the domains already collected, one per CRLF-terminated line.
                    ' Putting vbCrLf in front of both strings makes this a whole-line match that
                    ' also works for the first entry.
                    If InStr(vbCrLf & zongyymm, vbCrLf & dd(i) & vbCrLf) <> 0 Then
                        '如果总域名里面已经有了，说明已经采集过了，采集域名的末尾加入查询！
                        Continue For

                    End If

                    '删掉最后一个字符｜符号
                    If Strings.Right(caiji8.Text, 1) = "|" Then caiji8.Text = Mid(caiji8.Text, 1, Len(caiji8.Text) - 1)
                    ' One leading and one trailing "|" are trimmed from the keyword boxes
                    ' themselves, so the user sees the cleaned text.
                    If Strings.Right(caiji7.Text, 1) = "|" Then caiji7.Text = Mid(caiji7.Text, 1, Len(caiji7.Text) - 1)
                    '删掉第一个字符｜符号
                    If Strings.Left(caiji8.Text, 1) = "|" Then caiji8.Text = Mid(caiji8.Text, 2, Len(caiji8.Text))
                    If Strings.Left(caiji7.Text, 1) = "|" Then caiji7.Text = Mid(caiji7.Text, 2, Len(caiji7.Text))


                    ' Spaces are removed from the keyword boxes before they are split.
                    caiji7.Text = Replace(caiji7.Text, " ", "")
                    caiji8.Text = Replace(caiji8.Text, " ", "")
                    ' caiji8 holds excluded keywords: a domain containing any of them is skipped.
                    ' InStr with an empty search string returns 1, so an empty segment such as
                    ' "a||b" excludes every domain.
                    If caiji8.Text <> "" Then
                        If InStr(caiji8.Text, "|") <> 0 Then
                            Dim bb5() As String = Split(caiji8.Text, "|")
                            For ii3 = 0 To UBound(bb5)
                                If InStr(dd(i), bb5(ii3)) <> 0 Then GoTo xiayige
                            Next
                        Else
                            If InStr(dd(i), Trim(caiji8.Text)) <> 0 Then Continue For
                        End If
                    End If
                    ' caiji7 holds required keywords: when it is non-empty, a domain must contain
                    ' at least one of them to reach textyms; otherwise it is skipped.
                    If caiji7.Text <> "" Then
                        If InStr(caiji7.Text, "|") <> 0 Then
                            Dim bb5() As String = Split(caiji7.Text, "|")
                            For ii3 = 0 To UBound(bb5)
                                If InStr(dd(i), bb5(ii3)) <> 0 Then GoTo textyms
                            Next
                        Else
                            If InStr(dd(i), Trim(caiji7.Text)) <> 0 Then GoTo textyms
                        End If
                        '不包含指定关键词时跳过该域名
                        Continue For
                    End If
' An accepted domain is recorded in zongyymm, so later batches in the same collection run skip it.
textyms:

                    zongyymm = zongyymm + dd(i) + vbCrLf
                End If


                ' fenjiantxt is called for every line that passes the domain test, in both modes.
                fenjiantxt(dd(i)) '分类

                ' chsx is the length of the first label, for example "abc.com.cn" gives 3.
                Dim chsx As Integer = 0
                If InStr(dd(i), ".") <> 0 Then
                    fenj = Split(dd(i), ".")
                    chsx = Len(Trim(fenj(0)))
                Else
                    chsx = Len(Trim(dd(i)))
                End If
                ' Each row holds the running number, the domain, the label length, and eight ".."
                ' placeholders, giving eleven columns in total.
                Dim itm As New ListViewItem()
                With itm
                    .Text = ListView1.Items.Count + 1
                    .SubItems.Add(dd(i))
                    .SubItems.Add(chsx)
                    .SubItems.Add("..")
                    .SubItems.Add("..")
                    .SubItems.Add("..")
                    .SubItems.Add("..")
                    .SubItems.Add("..")
                    .SubItems.Add("..")
                    .SubItems.Add("..")
                    .SubItems.Add("..")
                End With
                ' Turning off UseItemStyleForSubItems lets individual cells be styled separately
                ' from the row.
                Me.ListView1.Items.Add(itm).UseItemStyleForSubItems = False
                ' The domain column header shows the running row count.
                ListView1.Columns(1).Text = "域名  【" & Me.ListView1.Items.Count & "】"
            End If
xiayige:
        Next


        ' Only in collection mode: if czkzz is checked the dedupe list is cleared; otherwise,
        ' while caijishu is below caiji4, progress is shown and caijibaocun(3) runs. For example,
        ' with caiji3 = 1, caiji4 = 5 and caijishu = 2, the label reads "2/5".
        If tj = 1 Then
            If caijixz2.Checked = True Then
                If czkzz.Checked = True Then
                    zongyymm = ""
                ElseIf Val(Trim(caiji4.Text)) > caijishu Then
                    caijijind.Visible = True

                    If Me.ListView1.Items.Count > 20 Then
                        Me.ListView1.Items.Item(Me.ListView1.Items.Count - 10).EnsureVisible()
                    End If

                    System.Windows.Forms.Application.DoEvents()

                    caijijind.Text = "采集进度：" & caijishu & "/" & (Val(caiji4.Text) - Val(caiji3.Text)) + 1
                    caijishu = caijishu + 1
                    caijibaocun(3)
                End If
            End If
        End If



        ' This cleanup runs for every call and clears zongyymm after any caijibaocun call above
        ' has returned. It also re-enables the filter button and scrolls back to the first row.
        zongyymm = ""
        caijiana.Text = "开始采集"

        sdeng6.Visible = False
        Timer3.Enabled = False
        Buttonsx.Enabled = True
        If Me.ListView1.Items.Count > 0 Then
            Me.ListView1.Items.Item(0).EnsureVisible()
        End If


        Exit Sub

    End Sub

    ''' <summary>
    ''' Without setting an effect here, Windows will not raise DragDrop; only file drops are
    ''' accepted.
    ''' </summary>
    Private Sub TxtFile1_DragEnter(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles TxtFile1.DragEnter, ListView1.DragEnter
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            e.Effect = DragDropEffects.Move
        Else
            e.Effect = DragDropEffects.None
        End If
    End Sub
#Region "下载更新"

    ''' <summary>
    ''' xiazaizhi tells the two downloads apart: 0 is the domain list (ProgressBar1) and 1 is the
    ''' update (ProgressBar2).
    ''' </summary>
    Private Sub myWebclient_DownloadProgressChanged(ByVal sender As System.Object, ByVal e As System.Net.DownloadProgressChangedEventArgs) Handles myWebclient.DownloadProgressChanged
        ' A reply without a length gives TotalBytesToReceive -1; the bytes so far stand in for it.
        If xiazaizhi = 0 Then
            Me.ProgressBar1.Maximum = Math.Max(e.TotalBytesToReceive, e.BytesReceived)
            Me.ProgressBar1.Value = e.BytesReceived
        ElseIf xiazaizhi = 1 Then
            Me.ProgressBar2.Maximum = Math.Max(e.TotalBytesToReceive, e.BytesReceived)
            Me.ProgressBar2.Value = e.BytesReceived
        End If
        ' These values are stored for Timer1, which formats them on its own schedule.
        ReceiveBytes = e.BytesReceived
        TotalBytes = e.TotalBytesToReceive
        Me.Progress = e.ProgressPercentage
        ' The status timer is turned on once more than 1% has arrived.
        If Progress > 1 Then Timer1.Enabled = True
    End Sub

    ''' <summary>
    ''' Speed is the bytes gained since the previous tick divided by 1024, so it reads as per second
    ''' only if the tick interval is one second. For example, 524288 new bytes shows 512.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        If xiazaizhi = 0 Then
            labexiazai.Text = "大小:" & Math.Round(TotalBytes / 1024 / 1024, 2) & "M " & "进度:" & Progress & "%" & _
            " 速度:" & Math.Round((ReceiveBytes - LastReceiveBytes) / 1024, 2) & "kb/s"
            LastReceiveBytes = ReceiveBytes
            If Progress = 100 Then Timer1.Enabled = False
        ElseIf xiazaizhi = 1 Then
            Label53.Text = "大小:" & Math.Round(TotalBytes / 1024 / 1024, 2) & "M " & "进度:" & Progress & "%" & _
         " 速度:" & Math.Round((ReceiveBytes - LastReceiveBytes) / 1024, 2) & "kb/s"
            LastReceiveBytes = ReceiveBytes
            If Progress = 100 Then Timer1.Enabled = False
        End If
        ' A total that rounds below 0.01 MB, including the -1 of an unknown length, stops the
        ' timer.
        If Math.Round(TotalBytes / 1024 / 1024, 2) < 0.01 Then Timer1.Enabled = False
    End Sub

    ''' <summary>
    ''' Both a finished and a cancelled list download go on to ymhouqu; only the status text
    ''' differs.
    ''' </summary>
    Private Sub myWebclient_DownloadFileCompleted(ByVal sender As System.Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs) Handles myWebclient.DownloadFileCompleted
        If xiazaizhi = 0 Then
            If e.Cancelled Then
                Timer1.Enabled = False
                commxiazai.Text = "开始下载"
                labexiazai.Text = "已被暂停下载，正在处理下载的数据...."
                ymhouqu()

            Else
                Timer1.Enabled = False
                labexiazai.Text = "域名下载完成，正在处理下载的数据...."
                commxiazai.Text = "开始下载"
                ymhouqu()
            End If
        ElseIf xiazaizhi = 1 Then
            ' For the update, Dir and GetFileInfo look for update.exe relative to the current
            ' directory. A file of 100 bytes or less is treated as a failed download.
            Try
                If e.Cancelled Then
                Else
                    Dim daxiao As String = "0"
                    If Dir("update.exe") <> "" Then
                        Dim updateFile As FileInfo = FileIO.FileSystem.GetFileInfo("update.exe") '用来获取文件的信息
                        If updateFile.Exists Then
                            daxiao = CInt(updateFile.Length)
                        End If
                        updateFile = Nothing
                        If Val(daxiao) > 100 Then
                            ' Shell starts the updater without waiting; this form keeps running.
                            If MessageBox.Show("下载完成，确定更新？", "", MessageBoxButtons.YesNo) = DialogResult.Yes Then
                                Shell("update.exe")
                            End If
                        Else
                            Me.Panel10.Width = 5
                            MsgBox("更新失败!远程服务器问题，修复中..")
                        End If
                    End If

                End If
            Catch ex As Exception
                Me.Panel10.Width = 5
                MsgBox("更新失败!远程服务器问题，修复中..")
            End Try
        End If

    End Sub

    ''' <summary>
    ''' The update only starts while the label shows the exact "有新版本..请点击更新" text. Changing that
    ''' text at once prevents a second click from starting a second download.
    ''' </summary>
    Private Sub labegengxin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles labegengxin.Click
        xiazaizhi = 1
        If InStr(denglvbufen.gengxindizhi, "http://") = 0 Then
            MsgBox("下载地址获取错误，最大可能是网络问题！")
            Exit Sub
        End If
        If labegengxin.Text = "有新版本..请点击更新" Then
            labegengxin.Text = "稍等！下载中.."


            TotalBytes = 0


            Dim Dates As Date = DateTimePicker1.Text
            Dim l_path As String = denglvbufen.gengxindizhi
            Dim l_filename As String = "update.exe"
            ' A new WebClient is created for every download. Assigning it to the WithEvents field
            ' attaches the Handles methods above to the new instance.
            myWebclient = New System.Net.WebClient '建立一个客户端
            myWebclient.DownloadFileAsync(New Uri(l_path), l_filename)
            Timer1.Enabled = True
        End If
    End Sub

#End Region


    ''' <summary>
    ''' comxiazai toggles on the button text. On start, it clears the per-suffix strings and
    ''' downloads namej/Download/&lt;M-dd-yyyy&gt;.txt to a local yyyy-M-dd.txt file.
    ''' </summary>
    Sub comxiazai()
        xiazaizhi = 0
        If commxiazai.Text = "开始下载" Then
            commi = ""
            netmi = ""
            orgmi = ""
            comi = ""
            ccmi = ""
            infomi = ""
            bizmi = ""
            cnmi = ""
            cnqtmi = ""
            commxiazai.Text = "停止下载"

            TotalBytes = 0


            Dim Dates As Date = DateTimePicker1.Text
            Dim l_path As String = namej & "/Download/" & Format(Dates, "M-dd-yyyy") & ".txt"
            Dim l_filename As String = Format(Dates, "yyyy-M-dd") & ".txt"
            myWebclient = New System.Net.WebClient '建立一个客户端
            myWebclient.DownloadFileAsync(New Uri(l_path), l_filename)
            Timer1.Enabled = True
        ElseIf commxiazai.Text = "停止下载" Then
            Timer1.Enabled = False
            commxiazai.Text = "开始下载"
            ' CancelAsync raises DownloadFileCompleted with Cancelled set, and that path still
            ' processes the partial file through ymhouqu.
            myWebclient.CancelAsync()
        End If
    End Sub

    ''' <summary>
    ''' cnxiazai picks a list name by whether the picked date is today, tomorrow or the day after;
    ''' any other date leaves amy empty, so the request is for ".txt".
    ''' </summary>
    Sub cnxiazai()
        xiazaizhi = 0
        Dim Dates As Date = DateTimePicker1.Text


        Dim amy As String = ""
        If Format(Dates, "yyyy-MM-dd") = Format(Date.Now.AddDays(0), "yyyy-MM-dd") Then amy = "1todayDel"
        If Format(Dates, "yyyy-MM-dd") = Format(Date.Now.AddDays(1), "yyyy-MM-dd") Then amy = "future1todayDel"
        If Format(Dates, "yyyy-MM-dd") = Format(Date.Now.AddDays(2), "yyyy-MM-dd") Then amy = "future2todayDel"


        Dim bv1 As String = lobdotcnA("http://www.cnnic.cn/download/registar_list/" & amy & ".txt")
        ' Brackets, spaces, CRLF pairs and lone CRs are removed before the text is handed on; lone
        ' LFs remain.
        bv1 = Replace(bv1, "[", "")
        bv1 = Replace(bv1, " ", "")
        bv1 = Replace(bv1, vbCrLf, "")
        bv1 = Replace(bv1, vbCr, "") '将回车换行空白字符依次干掉

        ' Only a reply that contains ".cn" is processed; anything else shows "无数据".
        If InStr(bv1, ".cn") <> 0 Then
            ymhouqucn(bv1)
        Else
            cnrqs.Text = "无数据"
        End If
    End Sub

    ''' <summary>
    ''' The order matters: state is reset, the .cn list is fetched and handled synchronously, and
    ''' only then does the async main download start. shijian1 becomes the picked date plus one day.
    ''' </summary>
    Private Sub commxiazai_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles commxiazai.Click
        Timer3.Enabled = True
        chushihua()
        cnxiazai()
        comxiazai()
        shijian1 = DateTimePicker1.Text
        shijian1 = DateAdd("d", 1, shijian1)


    End Sub

    Private Sub shengchengaj_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Buttonsx.Click, shengchengjj.Click, shengchengaj.Click
        Dim mingzi As String = sender.name
        Select Case mingzi
            ' If rows exist, qinkong() returning 0 cancels generation. Timer3 is enabled only when
            ' the list starts out empty.
            Case "shengchengaj"
                If ListView1.Items.Count > 0 Then

                    If qinkong() = 0 Then Exit Sub
                Else
                    Timer3.Enabled = True
                End If
                ymshengchenglabel.Visible = True

                chushihua()
                plshencks()

            ' This branch only enables the filter button and switches to the first tab; it needs
            ' rows to exist.
            Case "shengchengjj"
                If ListView1.Items.Count > 0 Then

                    System.Windows.Forms.Application.DoEvents()
                    Buttonsx.Enabled = True
                    TabControl1.SelectedIndex = 0

                Else
                    MsgBox("请先生成后，再筛选域名！")
                End If
            ' The same qinkong() check guards filtering. The list is always cleared before
            ' ymshuaixuan runs.
            Case "Buttonsx"
                If ListView1.Items.Count > 0 Then
                    If qinkong() = 0 Then Exit Sub
                End If

                Buttonsx.Text = "筛选中.."

                System.Windows.Forms.Application.DoEvents()

                ListView1.Items.Clear()
                ymshuaixuan()

        End Select
    End Sub
End Class
