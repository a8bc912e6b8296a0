' Fills and edits the domain list in ListView1 and handles the favourites and registrar files.
' Timer4 polls the shared string caijiymsj, which holds captured domain text, and turns its lines
' into rows. caijiymshu picks how that text is read. Once data has been consumed, Timer4 resets
' the string to "空值", stops the Timer3 busy animation and re-enables the capture controls. One
' click handler serves many menu items and buttons, choosing its action by the sender's Name; the
' text files shoucang.txt and data.txt sit in the working directory and are read through duqutxt.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region "获得域名的后缀和长度"
    Private Sub Timer4_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer4.Tick
        ' Mode 1 is a plain list with one domain per line. While caijiymsj is still "空值" it has no
        ' line break, so nothing is added and the timer keeps polling.
        If caijiymshu = 1 Then
            If InStr(caijiymsj, vbCrLf) <> 0 Then
                Dim lines() As String = Split(caijiymsj, vbCrLf)
                ' The loop starts at 1, so the first line of the text is never added.
                For ii As Integer = 1 To UBound(lines)
                    If InStr(lines(ii), ".") = 0 Then
                    Else
                        ' Name length is the trimmed text before the first dot. Where the line
                        ' holds "...", those three dots are removed first and 3 is added back. For
                        ' example "ab...cd.com" becomes "abcd.com", giving 4 + 3 = 7.
                        Dim nameLength As Integer = 0
                        If InStr(lines(ii), ".") <> 0 Then
                            If InStr(lines(ii), "...") <> 0 Then
                                Dim parts() As String = Split(Replace(lines(ii), "...", ""), ".")
                                nameLength = Len(Trim(parts(0))) + 3
                            Else
                                Dim parts() As String = Split(lines(ii), ".")
                                nameLength = Len(Trim(parts(0)))
                            End If
                        Else
                            nameLength = Len(Trim(lines(ii)))
                        End If

                        ' Every row has 11 columns: number, domain, name length, four data
                        ' columns, filing status, two more columns and a capture time built from
                        ' shijian1. Mode 1 has only the domain, so the data columns stay empty.
                        Dim MLvii As New ListViewItem
                        With MLvii
                            .Text = ListView1.Items.Count + 1
                            .SubItems.Add(lines(ii))
                            .SubItems.Add(nameLength)
                            .SubItems.Add("")
                            .SubItems.Add("")
                            .SubItems.Add("")
                            .SubItems.Add("")
                            .SubItems.Add("已经备案")
                            .SubItems.Add("")
                            .SubItems.Add("")
                            .SubItems.Add(shijian1 & "凌晨")
                        End With
                        ' Turning off UseItemStyleForSubItems lets each column of the row be
                        ' coloured on its own. The header of column 1 shows the running row count.
                        ListView1.Items.Add(MLvii).UseItemStyleForSubItems = False
                        ListView1.Columns(1).Text = "域名  【" & ListView1.Items.Count & "】"
                    End If
                Next
            End If
        ElseIf caijiymshu = 2 Then
            Dim lines() As String = Split(caijiymsj, vbCrLf)
            Dim domai As String = ""
            For ii As Integer = 0 To UBound(lines)
                ' A line is skipped unless it has a dot and all five labels; a single missing
                ' label is enough to skip it.
                If InStr(lines(ii), ".") = 0 Or InStr(lines(ii), "百度权重") = 0 Or InStr(lines(ii), "域名备案") = 0 Or InStr(lines(ii), "百度收录") = 0 Or InStr(lines(ii), "真实外链") = 0 Or InStr(lines(ii), "GooglePR") = 0 Then
                Else
                    domai = Replace(lines(ii), "域名备案:", "")
                    domai = Replace(domai, "真实外链：", "")
                    domai = Replace(domai, "GooglePR：", "")
                    domai = Replace(domai, "百度权重：", "")
                    domai = Replace(domai, "百度收录：", "")
                    ' With the labels removed, the fields are split on "|---|". Only lines giving
                    ' 6 or 7 fields are used; fewer would make fields(5) fail, and more suggests a
                    ' different layout.
                    Dim fields() As String = Split(domai, "|---|")
                    If UBound(fields) >= 5 And UBound(fields) <= 6 Then
                        ' The bitwise Or of the two InStr positions is nonzero when either "|" or
                        ' "备案" occurs in field 1, the filing field.
                        If (InStr(fields(1), "|") Or InStr(fields(1), "备案")) <> 0 Then
                            Dim nameLength As Integer = 0
                            ' The length is worked out from the whole raw line, not from
                            ' fields(0), using the same "..." rule as mode 1.
                            If InStr(lines(ii), ".") <> 0 Then
                                If InStr(lines(ii), "...") <> 0 Then
                                    Dim parts() As String = Split(Replace(lines(ii), "...", ""), ".")
                                    nameLength = Len(Trim(parts(0))) + 3
                                Else
                                    Dim parts() As String = Split(lines(ii), ".")
                                    nameLength = Len(Trim(parts(0)))
                                End If
                            Else
                                nameLength = Len(Trim(lines(ii)))
                            End If
                            Dim MLvii As New ListViewItem
                            With MLvii
                                .Text = ListView1.Items.Count + 1
                                ' The fields are placed out of order so that each one lands in its
                                ' column. Field 1, the filing text, goes in the same column where
                                ' mode 1 writes its fixed filing status.
                                .SubItems.Add(fields(0))
                                .SubItems.Add(nameLength)
                                .SubItems.Add(fields(3))
                                .SubItems.Add(fields(2))
                                .SubItems.Add(fields(5))
                                .SubItems.Add(fields(4))
                                .SubItems.Add(fields(1))
                                .SubItems.Add("..")
                                .SubItems.Add("..")
                                .SubItems.Add(shijian1 & "凌晨")
                            End With
                            ListView1.Items.Add(MLvii).UseItemStyleForSubItems = False
                            ListView1.Columns(1).Text = "域名  【" & ListView1.Items.Count & "】"
                        End If
                    End If
                End If
            Next
        End If

        ' This block runs on the first tick where data was present. Resetting caijiymsj to "空值"
        ' stops the same text from being added again the next time Timer4 is enabled.
        If caijiymsj <> "空值" Then
            Timer4.Enabled = False
            caijiymsj = "空值"
            sdeng6.Visible = False
            Timer3.Enabled = False
            baymcji.Enabled = True '抓取状态
            weibaymcji.Enabled = True '抓取状态
        End If
    End Sub
#End Region

#Region "全选"
    Private Sub ks9_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ks9.Click, ks8.Click
        Dim cName As String = sender.Name   '获取控件的name    
        Select Case cName
            Case "ks9"
                If ks9.Checked = True Then
                    ks1.Checked = True
                    ks2.Checked = True
                    ks3.Checked = True
                    ks4.Checked = True
                    ks5.Checked = True
                    ks7.Checked = True
                Else
                    ks1.Checked = False
                    ks2.Checked = False
                    ks3.Checked = False
                    ks4.Checked = False
                    ks5.Checked = False
                    ks7.Checked = False
                End If
            Case "ks8"
                If ks8.Checked = True Then
                    If ListView1.Items.Count > 0 Then
                        For ii As Integer = 0 To ListView1.Items.Count - 1
                            If InStr(ListView1.Items(ii).SubItems(1).Text, "www.") = 0 Then
                                ListView1.Items(ii).SubItems(1).Text = "www." & ListView1.Items(ii).SubItems(1).Text
                            End If
                        Next
                    End If
                Else
                    If ListView1.Items.Count > 0 Then
                        For ii As Integer = 0 To ListView1.Items.Count - 1
                            ListView1.Items(ii).SubItems(1).Text = Replace(ListView1.Items(ii).SubItems(1).Text, "www.", "")
                        Next
                    End If
                End If
            Case "Label45"
        End Select
    End Sub
#End Region

#Region "返回筛选"
    Private Sub fanhuisx_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles fanhuisx.Click
        ' This runs only when ListView2 holds filtered results. It selects the all-filtered
        ' option, runs the filter through the qdsxuan button, then hides this button.
        If ListView2.Items.Count > 0 Then
            ComboBox1.Text = "全部筛选域名"
            qdsxuan.PerformClick()
            fanhuisx.Visible = False
        End If
    End Sub
#End Region

#Region "抓取时等待状态"
    ''' <summary>
    ''' Timer3 shows the busy animation while capture runs, and every tick sets the pause check box
    ''' again. The shared counter bian moves one frame per tick and is reset to 0 after frame 13, so
    ''' the next tick starts again at frame 1.
    ''' </summary>
    Private Sub Timer3_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer3.Tick
        zanting.Checked = True '设置暂停抓取         
        sdeng6.Visible = True
        bian += 1
        If bian = 1 Then
            sdeng6.Image = sdeng1.Image
        ElseIf bian = 2 Then
            sdeng6.Image = sdeng2.Image
        ElseIf bian = 3 Then
            sdeng6.Image = sdeng3.Image
        ElseIf bian = 4 Then
            sdeng6.Image = sdeng4.Image
        ElseIf bian = 5 Then
            sdeng6.Image = sdeng5.Image
        ElseIf bian = 7 Then
            sdeng6.Image = sdeng7.Image
        ElseIf bian = 8 Then
            sdeng6.Image = sdeng8.Image
        ElseIf bian = 9 Then
            sdeng6.Image = sdeng9.Image
        ElseIf bian = 10 Then
            sdeng6.Image = sdeng10.Image
        ElseIf bian = 11 Then
            sdeng6.Image = sdeng11.Image
        ElseIf bian = 12 Then
            sdeng6.Image = sdeng12.Image
        ElseIf bian = 13 Then
            sdeng6.Image = sdeng13.Image
            bian = 0
        End If

    End Sub
#End Region

#Region "复制选择xuanzhuang"
    ''' <summary>
    ''' The action is chosen by the Name of the clicked control. Any exception, such as no focused
    ''' or selected row in ListView1, falls to the Catch, which asks the user to select a domain.
    ''' </summary>
    Private Sub 复制所选域名ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles daochusx.Click, xialafz.Click, xialasc.Click, xialazc.Click, shouc.Click, zc1.Click, zc2.Click, zc3.Click, zc4.Click, zc5.Click, tianjia.Click, schu.Click, ckshouc.Click, zsgsc.Click, sccitiao.Click, xialbdfl.Click, xialbdsl.Click
        Try
            Dim sende As String = sender.name
            Select Case sende
                Case "xialbdsl"
                    ' Passing a URL to rundll32 url.dll FileProtocolHandler opens it in the
                    ' default browser. The domain is appended to the Baidu site: query as it
                    ' stands, without URL encoding.
                    Shell("rundll32 url.dll FileProtocolHandler http://www.baidu.com/s?wd=site%3A" & ListView1.Items.Item(ListView1.FocusedItem.Index).SubItems.Item(1).Text) '调用默认浏览器
                Case "xialbdfl"
                    Shell("rundll32 url.dll FileProtocolHandler http://www.baidu.com/s?wd=%22" & ListView1.Items.Item(ListView1.FocusedItem.Index).SubItems.Item(1).Text & "%22&ie=utf-8&rn=10") '调用默认浏览器
                ' These two items only forward to other handlers through PerformClick, so their
                ' logic stays in one place.
                Case "sccitiao"
                    xialasc.PerformClick()
                Case "ckshouc"
                    shouc.PerformClick()
                Case "zsgsc"
                    ' Dir returns an empty string when the file is absent. Otherwise the file
                    ' opens in its associated program, and the favourites are then loaded into the
                    ' list.
                    If Dir("shoucang.txt", vbNormal) <> "" Then
                        System.Diagnostics.Process.Start("shoucang.txt")
                        shouc.PerformClick()
                    Else
                        MsgBox("您还没有收藏过任何域名！")
                    End If

                Case "daochusx"
                    TabControl1.SelectedIndex = 3
                Case "xialafz"
                    ' InStr returns a position, and any nonzero value counts as True. So only text
                    ' containing a dot is copied.
                    If InStr(Trim(ListView1.Items.Item(ListView1.SelectedIndices(0)).SubItems.Item(1).Text), ".") Then

                        Dim dr As String
                        dr = Trim(ListView1.Items.Item(ListView1.SelectedIndices(0)).SubItems.Item(1).Text)

                        Clipboard.SetText(dr)
                        MsgBox("复制成功！请粘贴到任意处.")

                    End If
                Case "xialasc"
                    Dim duqudata As String
                    duqudata = Nothing
                    If Dir("shoucang.txt", vbNormal) <> "" Then
                        duqudata = duqutxt("shoucang.txt")
                        ' Every entry ends with a line end, so a whole line is matched: "xabc.com"
                        ' in the file does not count as "abc.com".
                        If InStr(vbNewLine & duqudata, vbNewLine & Trim(ListView1.Items.Item(ListView1.SelectedIndices(0)).SubItems.Item(1).Text) & vbNewLine) Then
                            MsgBox("域名在收藏中已经存在！")
                            Exit Sub
                        End If
                    End If
                    If InStr(Trim(ListView1.Items.Item(ListView1.SelectedIndices(0)).SubItems.Item(1).Text), ".") Then


                        ' The domain is appended with a line end (append = True). That trailing
                        ' line end is what the duplicate check above relies on.
                        My.Computer.FileSystem.WriteAllText("shoucang.txt", Trim(ListView1.Items.Item(ListView1.SelectedIndices(0)).SubItems.Item(1).Text) & vbNewLine, True)
                        MsgBox("收藏成功！点击【我的收藏】可以查看.")

                    End If
                Case "tianjia"
                    Dim srinput As String

                    srinput = InputBox("请输入注册商的网址如：http://www.万网.com", "请输入注册商", "http://")
                    If InStr(srinput, "http://") = 0 Then
                        srinput = "http://" & srinput
                    End If
                    ' In data.txt each registrar URL is followed by "[]" and listed after the
                    ' "[注册][]" marker. If the file is missing, nothing is saved and no message is
                    ' shown.
                    If Dir("data.txt", vbNormal) <> "" Then
                        Dim duqudata As String = duqutxt("data.txt")

                        If InStr(duqudata, srinput & "[]") Then
                            MsgBox("地址存在，请重新输入！")
                            Exit Sub
                        End If


                        ' Removing a line break straight after the marker makes the new URL go
                        ' directly behind it, ahead of the existing entries. Replace acts on every
                        ' copy of the marker.
                        duqudata = Replace(duqudata, "[注册][]" & vbNewLine, "[注册][]")
                        If InStr(duqudata, "[注册][]") Then
                            duqudata = Replace(duqudata, "[注册][]", "[注册][]" & srinput & "[]")
                        End If
                        ' The dot check comes after the file is read but before anything is
                        ' written, so an invalid address leaves data.txt unchanged.
                        If InStr(srinput, ".") = 0 Then
                            MsgBox("错误！请输入正确的地址！")
                            Exit Sub
                        End If
                        My.Computer.FileSystem.WriteAllText("data.txt", duqudata, False)
                        duqudata = Nothing
                        Toolshuxin()
                        MsgBox("恭喜，保存成功！")

                    End If
                Case "schu"
                    Dim srinput As String

                    srinput = InputBox("请输入要删除的网址如：http://www.万网.com", "删除网址", "http://")
                    If InStr(srinput, "http://") = 0 Then
                        srinput = "http://" & srinput
                    End If


                    If Dir("data.txt", vbNormal) <> "" Then
                        Dim duqudata As String = duqutxt("data.txt")
                        ' An empty Then branch means the URL exists. Exit Select on a missing URL
                        ' still reaches the animation reset after End Select, unlike the Exit Sub
                        ' paths.
                        If InStr(duqudata, srinput & "[]") Then

                        Else
                            MsgBox("网址不存在 请重新输入！")
                            Exit Select
                        End If
                        ' Every occurrence of the URL with its "[]" is removed before the file is
                        ' rewritten and Toolshuxin is called.
                        duqudata = Replace(duqudata, srinput & "[]", "")

                        My.Computer.FileSystem.WriteAllText("data.txt", duqudata, False)
                        duqudata = Nothing
                        Toolshuxin()
                        MsgBox("恭喜，删除成功！")

                    End If
                Case "zc1"
                    ' Each registrar menu item opens its own Text as a URL in the default browser.
                    Shell("rundll32 url.dll FileProtocolHandler " & zc1.Text) '调用默认浏览器
                Case "zc2"
                    Shell("rundll32 url.dll FileProtocolHandler " & zc2.Text) '调用默认浏览器
                Case "zc3"
                    Shell("rundll32 url.dll FileProtocolHandler " & zc3.Text) '调用默认浏览器
                Case "zc4"
                    Shell("rundll32 url.dll FileProtocolHandler " & zc4.Text) '调用默认浏览器
                Case "zc5"
                    Shell("rundll32 url.dll FileProtocolHandler " & zc5.Text) '调用默认浏览器
                Case "shouc"
                    ' If the list already has rows, qinkong() is asked first; a result of 0 stops
                    ' the loading.
                    If ListView1.Items.Count > 0 Then
                        If qinkong() = 0 Then
                            Exit Select '清空收藏
                        End If
                    End If
                    Dim duqudata As String
                    duqudata = Nothing
                    If Dir("shoucang.txt", vbNormal) <> "" Then
                        duqudata = duqutxt("shoucang.txt")
                        ' The file must contain at least one line end. Each split line then
                        ' becomes a row.
                        If InStr(duqudata, vbNewLine) Then

                            Dim xzm() As String = Split(duqudata, vbNewLine)
                            Dim chld As Integer
                            For ii As Integer = 0 To UBound(xzm)

                                ' Lines with no dot that are shorter than 25 characters are
                                ' skipped, which drops the empty last line. Longer lines without a
                                ' dot are still added.
                                If InStr(xzm(ii), ".") = 0 And Len(xzm(ii)) < 25 Then
                                    Continue For
                                End If

                                chld = 0
                                If InStr(xzm(ii), ".") Then
                                    Dim aa() As String = Split(xzm(ii), ".")
                                    chld = Len(Trim(aa(0)))
                                Else
                                    chld = Len(Trim(xzm(ii)))
                                End If
                                Dim MLvii1 As New ListViewItem

                                ' Favourites carry no statistics, so columns after the name length
                                ' are filled with "..".
                                With MLvii1
                                    .Text = ListView1.Items.Count + 1
                                    .SubItems.Add(Trim(xzm(ii)))
                                    .SubItems.Add(chld)
                                    .SubItems.Add("..")
                                    .SubItems.Add("..")
                                    .SubItems.Add("..")
                                    .SubItems.Add("..")
                                    .SubItems.Add("..")
                                    .SubItems.Add("..")
                                    .SubItems.Add("..")
                                    .SubItems.Add("..")
                                End With
                                ListView1.Items.Add(MLvii1).UseItemStyleForSubItems = False
                                ListView1.Columns(1).Text = "域名  【" & ListView1.Items.Count & "】"
                            Next
                        End If
                    End If

                Case Else

            End Select

        Catch

            MsgBox("请先选择正确的域名！")
        End Try
        ' Except for the paths that use Exit Sub, every click ends by hiding the animation image
        ' and stopping Timer3.
        sdeng6.Visible = False
        Timer3.Enabled = False
    End Sub
#End Region

End Class
