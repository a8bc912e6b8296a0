' Windows Forms handlers for a domain-list window: they export the rows of ListView1 to CSV or
' text files, open the last export, hand the list to Form2 for pinyin checking, and fetch one
' day's domain list on a background thread. Button7_Click chooses its work from the sender's
' control name, and a Static value inside it remembers what the last export produced so the view
' button knows which file to open. baymcji_Click prepares the UI and starts caijibeianym on
' runThread with 0 or 1, which picks the day selector to read. caijibeianym builds a file name
' from the chosen day and the ticked category, reuses a local copy under zongyuming when it looks
' complete, otherwise downloads and saves the list, then leaves the text in form fields.
Imports System.IO
Imports System.Threading
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' One handler serves three controls and picks its case by sender.name, so renaming any of
    ''' these controls silently disables its case.
    ''' </summary>
    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles fznrong11.Click, Button7.Click, ckdaochu.Click
        ' Persists across clicks and is shared by all three senders: "0" means nothing has been
        ' exported yet, "1" means the last export was lishiym.txt, and any other value is the
        ' yyyyMMddHHmmss stamp that names the last CSV.
        Static fznrong11dz As String = "0"
        Dim shuliang As Integer = 0
        ' shuliang is set only when tongk() returns 3; otherwise it stays 0, and the export branch
        ' exits at the shuliang check after mcgbx(1) has run.
        If tongk() <> 3 Then
            mcgbx(1)
        Else
            shuliang = ListView1.Items.Count
        End If
        Dim aa As String
        aa = CStr(sender.name)
        Dim tmp, tmp1 As String
        Select Case aa
            ' The select-all box pushes its state onto the ten column boxes, and unticking it
            ' clears them all.
            Case "fznrong11"
                If fznrong11.Checked = True Then
                    fznrong1.Checked = True
                    fznrong3.Checked = True
                    fznrong5.Checked = True
                    fznrong7.Checked = True
                    fznrong9.Checked = True
                    fznrong2.Checked = True
                    fznrong4.Checked = True
                    fznrong6.Checked = True
                    fznrong8.Checked = True
                    fznrong10.Checked = True
                ElseIf fznrong11.Checked = False Then
                    fznrong1.Checked = False
                    fznrong3.Checked = False
                    fznrong5.Checked = False
                    fznrong7.Checked = False
                    fznrong9.Checked = False
                    fznrong2.Checked = False
                    fznrong4.Checked = False
                    fznrong6.Checked = False
                    fznrong8.Checked = False
                    fznrong10.Checked = False
                End If
            Case "ckdaochu"
                ' Before any export in this run the stamp is still "0", so the user is asked to
                ' export first.
                If fznrong11dz = 0 Then
                    MsgBox("请先导出，再查看！")
                    Exit Sub
                End If
                If fznrong11dz = 1 Then
                    If Dir("lishiym.txt") <> "" Then
                        Process.Start("lishiym.txt")
                    End If
                Else
                    ' The stored stamp names the CSV; Process.Start opens it with its associated
                    ' program, and nothing happens if the file has been deleted since.
                    If Dir(fznrong11dz + ".csv") <> "" Then
                        Process.Start(fznrong11dz + ".csv")
                    End If
                End If
            Case "Button7"
                ' Exports run only when ComboBox2 is not in pinyin-check mode; that mode skips
                ' straight to the Form2 transfer below.
                If InStr(ComboBox2.Text, "转到拼音域名检测") = 0 Then
                    Dim llz As Integer
                    tmp = ""
                    llz = 0
                    ' Index 0 is left unused so that checkla(n) lines up with ListView1 column n.
                    ' checkla(11) is the select-all box, so llz counts it too: ticking everything
                    ' through select-all gives llz = 11.
                    Dim checkla(11) As CheckBox
                    ' Exporting is refused while the query button still reads as a stop button.
                    If kaishian.Text = "停止查询" Then
                        MsgBox("请先停止查询!再导出域名")
                        Exit Sub
                    End If
                    If shuliang < 1 Then Exit Sub
                    checkla(1) = fznrong1
                    checkla(2) = fznrong2
                    checkla(3) = fznrong3
                    checkla(4) = fznrong4
                    checkla(5) = fznrong5
                    checkla(6) = fznrong6
                    checkla(7) = fznrong7
                    checkla(8) = fznrong8
                    checkla(9) = fznrong9
                    checkla(10) = fznrong10
                    checkla(11) = fznrong11
                    For i As Integer = 1 To 11
                        If checkla(i).Checked = True Then
                            llz += 1
                        End If
                    Next
                    If llz = 0 Then
                        MsgBox("请先勾选要导出的条件！")
                        Exit Sub
                    End If
                    ' lishiym.txt is deleted before either export, so the Append-mode open in the
                    ' TXT branch starts from an empty file; a CSV export also discards it.
                    If Dir("lishiym.txt") <> "" Then Kill("lishiym.txt")
                    tmp1 = ""
                    If InStr(ComboBox2.Text, "导出报表") <> 0 Then
                        ' CSV names have one-second resolution, so a second click within the same
                        ' second as the previous CSV export would reuse the name and is ignored.
                        If Format(Now, "yyyyMMddHHmmss") = fznrong11dz Then Exit Sub
                        fznrong11dz = Format(Now, "yyyyMMddHHmmss")
                        ' Both exports use file number 1, and each branch closes it before
                        ' leaving.
                        FileOpen(1, fznrong11dz + ".csv", OpenMode.Append)
                        For i11 As Integer = 0 To shuliang - 1
                            If tmp <> "" Then tmp = tmp + ControlChars.CrLf
                            ' Columns start at 1 because column 0 holds the row number; a column
                            ' is written only when its matching checkbox is ticked, and each value
                            ' is followed by a comma.
                            For ii1 As Integer = 1 To ListView1.Columns.Count - 1
                                If checkla(ii1).Checked = True Then
                                    tmp1 = tmp1 & Trim(ListView1.Items(i11).SubItems(ii1).Text) & ","
                                End If
                            Next
                            ' A row is written only if its joined text contains a dot, so blank
                            ' rows are dropped; line breaks and ".." are then stripped. Example:
                            ' ticked columns 1 and 2 holding "a.com" and "x" write "a.com,x,".
                            If InStr(tmp1, ".") <> 0 Then
                                tmp1 = Replace(Trim(tmp1), Chr(13), "")
                                tmp1 = Replace(tmp1, Chr(10), "")
                                tmp1 = Replace(tmp1, vbCrLf, "")
                                tmp1 = Replace(tmp1, Chr(13), "")
                                tmp1 = Replace(tmp1, "..", "")
                                PrintLine(1, tmp1)
                            End If
                            tmp1 = ""
                        Next
                        FileClose(1)
                        MsgBox("导出成功，请点【查看】按钮！")
                        Exit Sub
                    End If
                    If InStr(ComboBox2.Text, "导出TXT") <> 0 Then
                        ' After this the view button opens lishiym.txt instead of a CSV.
                        fznrong11dz = "1"
                        FileOpen(1, "lishiym.txt", OpenMode.Append)
                        For i11 As Integer = 0 To shuliang - 1
                            If tmp <> "" Then tmp = tmp + ControlChars.CrLf
                            For ii1 As Integer = 1 To ListView1.Columns.Count - 1
                                If checkla(ii1).Checked = True Then
                                    tmp1 = tmp1 & Trim(ListView1.Items(i11).SubItems(ii1).Text) & ","
                                End If
                            Next
                            If InStr(tmp1, ".") <> 0 Then
                                ' With exactly one box ticked, all commas are removed so each line
                                ' holds just the value, e.g. "a.com," becomes "a.com"; this also
                                ' removes any comma inside the value.
                                If llz = 1 Then tmp1 = Replace(tmp1, ",", "")
                                tmp1 = Replace(tmp1, "..", "")
                                PrintLine(1, tmp1)
                            End If
                            tmp1 = ""
                        Next
                        FileClose(1)
                        MsgBox("导出成功，请点【查看】按钮！")
                        Exit Sub
                    End If
                    If InStr(ComboBox2.Text, "转到拼音域名检测") = 0 Then Exit Sub
                End If
                ' Reached only in pinyin-check mode: Form2.Panel1 is embedded into Panel11, tb1
                ' switches to its second tab, and columns 1 and 2 of every row are copied into
                ' Form2's list.
                If ListView1.Items.Count > 0 Then
                    Me.Panel11.Controls.Add(Form2.Panel1)
                    ' kshi runs only when Form2's list is empty, but the list is cleared right
                    ' after, so its rows are always rebuilt from ListView1.
                    If Form2.ListView1.Items.Count < 1 Then Form2.kshi()
                    Form2.GroupBox11.Width = 149
                    Form2.GroupBox10.Width = 145
                    Form2.GroupBox4.Width = 145
                    Form2.TextBox1.Top = Form2.GroupBox11.Top + 8
                    Form2.TabControl1.SelectedIndex = 0
                    tb1.SelectedIndex = 1
                    Form2.ListView1.Items.Clear()
                    For ii1 As Integer = 0 To ListView1.Items.Count - 1
                        Dim item As New ListViewItem
                        With item
                            ' The row number is the count before adding, so rows are numbered 1,
                            ' 2, 3 and so on; the three "." subitems fill Form2's remaining
                            ' columns.
                            .Text = Form2.ListView1.Items.Count + 1
                            .SubItems.Add(Trim(ListView1.Items(ii1).SubItems(1).Text))
                            .SubItems.Add(Trim(ListView1.Items(ii1).SubItems(2).Text))

                            .SubItems.Add(".")
                            .SubItems.Add(".")
                            .SubItems.Add(".")

                        End With
                        Form2.ListView1.Items.Add(item)
                    Next
                Else
                    MsgBox("没有可转出的域名！[查询框中为空]请先添加")
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Needs a logged-in member id in hymbl that contains "@". The id is URL-escaped into the query
    ''' string, and the page is opened in the default browser through rundll32's url.dll
    ''' FileProtocolHandler.
    ''' </summary>
    Private Sub Label47_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If hymbl = "" Then
            MsgBox("请先登陆后，再自助开通！")
            Exit Sub
        End If
        If InStr(hymbl, "@") <> 0 Then
            Shell("rundll32 url.dll FileProtocolHandler " & lianj(1) & "/cgrj/rjht/guoqiyuming/gqym.asp?hym=" & Uri.EscapeDataString(hymbl), AppWinStyle.MinimizedFocus)
        Else
            MsgBox("您的会员号错误，请检查后再自助开通！")
        End If
    End Sub

    ''' <summary>
    ''' baymcji passes 0 (read jtsc1) and weibaymcji passes 1 (read jtsc2) to caijibeianym on a new
    ''' runThread; both buttons are disabled before the thread starts.
    ''' </summary>
    Private Sub baymcji_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles baymcji.Click, weibaymcji.Click
        Label45.Text = " "
        Label46.Text = " "
        Dim front As Integer
        If tongk() <> 3 Then
            mcgbx(2)
        End If
        ' When the list has rows, qinkong() decides whether to go on; a return of 0 cancels before
        ' the timers or buttons are touched.
        If ListView1.Items.Count > 0 Then
            If qinkong() = 0 Then Exit Sub
        End If

        ListView1.Columns.Item(1).Text = "域名 "
        Timer3.Enabled = True
        baymcji.Enabled = False
        weibaymcji.Enabled = False
        front = 0
        If sender.name = "baymcji" Then
            front = 0
        ElseIf sender.name = "weibaymcji" Then
            front = 1
        End If
        Timer4.Enabled = True
        runThread = New Thread(AddressOf caijibeianym)
        ' Thread.Start passes front as an Object, and caijibeianym receives it as its Integer
        ' index.
        runThread.Start(front)
    End Sub

    Private Sub caijibeianym(ByVal index As Integer)
        ' Every control write in this method is passed to zhuxian as a lambda instead of being
        ' made directly.
        zhuxian(Sub() ListView1.Items.Clear())
        ' These defaults stand when the day text matches none of the words below: today's date,
        ' prefix "j-", and shijian1 left unchanged.
        Dim ke As String = Format(Now, "yyyyMdd")
        Dim ke1, ke2, wenjian As String
        Dim ke3 As String = "j-"
        ' ke is the target day as yyyyMdd (month without a leading zero), ke3 is a short day
        ' prefix, and shijian1 is the day after the target as yyyy-M-dd. For example, 明天
        ' (tomorrow) gives ke = tomorrow, ke3 = "m-" and shijian1 = two days ahead.
        If index = 0 Then
            zhuxian(Sub() qk2.Checked = True)
            If InStr(jtsc1.Text, "今天") <> 0 Then
                ke3 = "j-"
                ke = Format(Now, "yyyyMdd")
                shijian1 = Format(Date.Now.AddDays(1), "yyyy-M-dd")
            ElseIf InStr(jtsc1.Text, "明天") <> 0 Then
                ke3 = "m-"
                ke = Format(Date.Now.AddDays(1), "yyyyMdd")
                shijian1 = Format(Date.Now.AddDays(2), "yyyy-M-dd")
            ElseIf InStr(jtsc1.Text, "大后天") <> 0 Then
                ke3 = "dh-"
                ke = Format(Date.Now.AddDays(3), "yyyyMdd")
                shijian1 = Format(Date.Now.AddDays(4), "yyyy-M-dd")
            ElseIf InStr(jtsc1.Text, "后天") <> 0 Then
                ke3 = "h-"
                ke = Format(Date.Now.AddDays(2), "yyyyMdd")
                shijian1 = Format(Date.Now.AddDays(3), "yyyy-M-dd")
            ElseIf InStr(jtsc1.Text, "昨天") <> 0 Then
                ke3 = "z-"
                ke = Format(Date.Now.AddDays(-1), "yyyyMdd")
                shijian1 = Format(Now, "yyyy-M-dd")
            ElseIf InStr(jtsc1.Text, "大前天") <> 0 Then
                ke3 = "dq-"
                ke = Format(Date.Now.AddDays(-3), "yyyyMdd")
                shijian1 = Format(Date.Now.AddDays(-2), "yyyy-M-dd")
            ElseIf InStr(jtsc1.Text, "前天") <> 0 Then
                ke3 = "q-"
                ke = Format(Date.Now.AddDays(-2), "yyyyMdd")
                shijian1 = Format(Date.Now.AddDays(-1), "yyyy-M-dd")
            End If
        ElseIf index = 1 Then
            ' Same day mapping as above, but read from jtsc2.
            zhuxian(Sub() qk1.Checked = True)
            If InStr(jtsc2.Text, "今天") <> 0 Then
                ke3 = "j-"
                ke = Format(Now, "yyyyMdd")
                shijian1 = Format(Date.Now.AddDays(1), "yyyy-M-dd")
            ElseIf InStr(jtsc2.Text, "明天") <> 0 Then
                ke3 = "m-"
                ke = Format(Date.Now.AddDays(1), "yyyyMdd")
                shijian1 = Format(Date.Now.AddDays(2), "yyyy-M-dd")
            ElseIf InStr(jtsc2.Text, "大后天") <> 0 Then
                ke3 = "dh-"
                ke = Format(Date.Now.AddDays(3), "yyyyMdd")
                shijian1 = Format(Date.Now.AddDays(4), "yyyy-M-dd")
            ElseIf InStr(jtsc2.Text, "后天") <> 0 Then
                ke3 = "h-"
                ke = Format(Date.Now.AddDays(2), "yyyyMdd")
                shijian1 = Format(Date.Now.AddDays(3), "yyyy-M-dd")
            ElseIf InStr(jtsc2.Text, "昨天") <> 0 Then
                ke3 = "z-"
                ke = Format(Date.Now.AddDays(-1), "yyyyMdd")
                shijian1 = Format(Now, "yyyy-M-dd")
            ElseIf InStr(jtsc2.Text, "大前天") <> 0 Then
                ke3 = "dq-"
                ke = Format(Date.Now.AddDays(-3), "yyyyMdd")
                shijian1 = Format(Date.Now.AddDays(-2), "yyyy-M-dd")
            ElseIf InStr(jtsc2.Text, "前天") <> 0 Then
                ke3 = "q-"
                ke = Format(Date.Now.AddDays(-2), "yyyyMdd")
                shijian1 = Format(Date.Now.AddDays(-1), "yyyy-M-dd")
            End If
        End If
        ' Each ticked box overwrites ke1 in turn, so the last ticked one in this order wins, and
        ' "sl" stays when none is ticked; yi2 and wei2 also blank ke so the name carries no date.
        ke1 = "sl"
        If yi1.Checked Then ke1 = "pr"
        If yi2.Checked Then
            ke1 = "beianqz"
            ke = ""
        End If
        If yi3.Checked Then ke1 = "wl"
        If yi4.Checked Then ke1 = "sl"
        If yi5.Checked Then ke1 = "py"
        If yi6.Checked Then ke1 = "sz"
        If yi7.Checked Then ke1 = "gqymcj"
        If yi8.Checked Then ke1 = "wwbeian"
        If wei1.Checked Then ke1 = "weipr"
        If wei2.Checked Then
            ke1 = "beianqz"
            ke = ""
        End If
        If wei3.Checked Then ke1 = "weiwl"
        If wei4.Checked Then ke1 = "weisl"
        If wei5.Checked Then ke1 = "weipy"
        If wei6.Checked Then ke1 = "weisz"
        ' Example: ke3 "m-" with ke1 "pr" gives wenjian = ke & "m-ybpr" and ke2 = ke & "ybpr", and
        ' the "yb" part is dropped when tongk() is 3. wenjian names the local copy and ke2 the
        ' remote file, so the day prefix appears only locally.
        wenjian = ke + ke3 + "yb" + ke1
        ke2 = ke + "yb" + ke1
        If tongk() = 3 Then
            ke2 = ke + ke1
            wenjian = ke + ke3 + ke1
        End If
        Directory.CreateDirectory("zongyuming")
        Dim s As String
        s = ""
        ' A local copy is reused only if it contains "|---|" and has at least 50 characters;
        ' otherwise, or when no copy exists, control reaches label 13 and downloads.
        If Dir("zongyuming\" + wenjian + ".txt") <> "" Then
            Dim sr As StreamReader = New StreamReader _
            ("zongyuming\" + wenjian + ".txt", System.Text.Encoding.Default)
            With sr
                s = .ReadToEnd
                .Close()
            End With
            If InStr(s, "|---|", CompareMethod.Binary) = 0 Or Len(s) < 50 Then
                GoTo 13
            Else
                GoTo 14
            End If
        End If
13:     If InStr(denglvbufen.beiandizhi, "http://") = 0 Then
            s = lobdotcnB(lianj(1) & "/cgrj/rjht/guoqiyuming/caijiym/" & ke2 & ".txt")
        Else
            ' Trims one trailing slash from the shared address itself, which also changes it for
            ' later calls, before "/" & ke2 & ".txt" is appended.
            If Microsoft.VisualBasic.Right(denglvbufen.beiandizhi, 1) = "/" Then denglvbufen.beiandizhi = Mid(denglvbufen.beiandizhi, 1, Len(denglvbufen.beiandizhi) - 1)
            s = lobdotcnB(denglvbufen.beiandizhi + "/" + ke2 + ".txt")
        End If
        ' The downloaded text overwrites the local copy whatever it holds; a short result without
        ' the marker fails the reuse test next time and is fetched again.
        My.Computer.FileSystem.WriteAllText("zongyuming\" + wenjian + ".txt", s, False)

14:     caijiymsj = s
        ' Text under 6 characters leaves caijiymshu unchanged and lets the thread end normally.
        ' Otherwise caijiymshu becomes 1 for the gqymcj category or 2 for any other, and the
        ' thread aborts itself.
        If Len(s) > 5 Then
            If InStr(ke1, "gqymcj") <> 0 Then
                caijiymshu = 1
            Else
                caijiymshu = 2
            End If

            runThread.Abort()
        End If
    End Sub

End Class
