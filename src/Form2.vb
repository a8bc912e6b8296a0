''' <summary>
''' Turns a list of domain names into query words and fills three result columns with suggestion
''' lists fetched from web services, one background thread per column. Rows come from typed text or
''' a dropped .txt file through xieru, and each row keeps the word before its first dot. Button2
''' starts the checked threads cx, cxx and cxxx. They share cxtz (threads given up or not started)
''' and cxlun (run number), stop when tingz is checked, and write cells and button text through
''' zhuxian. Afterwards sxuan filters rows against a ListView2 snapshot, and Button3 exports the
''' chosen columns or copies the rows to Form1.
''' </summary>
Public Class Form2
    ''' <summary>
    ''' Count of threads out of the run: unchecked ones at start plus running ones that give up.
    ''' Once it passes 2, all three are out, and the next thread to check it stops the run and shows
    ''' the message.
    ''' </summary>
    Dim cxtz%
    ''' <summary>
    ''' Run number, raised on each start. A thread ends once it is no longer its run's, so threads
    ''' of a stopped run that wake after a restart do not go on beside the new ones.
    ''' </summary>
    Dim cxlun%
    ''' <summary>
    ''' One handler for the three tab labels: the sender's name picks the tab, and TextBox1 is moved
    ''' to 8 pixels below the top of the matching group box.
    ''' </summary>
    Private Sub Label49_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Label49.Click, Label48.Click, Label47.Click

        Dim cld$ = sender.name
        Select Case cld
            Case "Label49"
                TextBox1.Top = GroupBox11.Top + 8
                TabControl1.SelectedIndex = 0

            Case "Label48"
                TextBox1.Top = GroupBox10.Top + 8
                TabControl1.SelectedIndex = 1
                Dim frm3 As New Form3
                frm3.TopLevel = False
                ' Adds the Panel1 of the shared Form3 instance to TabPage2. A control has one
                ' parent, so the panel moves out of that form.
                TabPage2.Controls.Add(Form3.Panel1)

            Case "Label47"
                TextBox1.Top = GroupBox4.Top + 8
                TabControl1.SelectedIndex = 2
        End Select
    End Sub
    Private Sub xieru(zhi)
        ListView1.Items.Clear()
        ' CRLF is folded to LF first so that both kinds of line end split the same way.
        Dim cx() = Split(Replace(zhi, vbCrLf, vbLf), vbLf)

        For i = 0 To UBound(cx)
            If InStr(cx(i), ".") Then
                Dim buyz$()
                buyz = Split(Replace(cx(i), "www.", ""), ".")
                If Len(buyz(0)) > 2 Then
                    Dim xieru_2 As New ListViewItem

                    With xieru_2
                        .Text = ListView1.Items.Count + 1
                        .SubItems.Add(Trim(buyz(0)) & "." & buyz(1))
                        .SubItems.Add(Len(Trim(buyz(0))))
                        ' The "." in each result column means not yet queried. The finish tests in
                        ' the query threads wait until none of these remain on the last row.
                        .SubItems.Add(".")
                        .SubItems.Add(".")
                        .SubItems.Add(".")
                    End With
                    ListView1.Items.Add(xieru_2)
                End If
            End If
        Next

        ' The input box is cleared only if at least one row was made, so text that yields no row
        ' stays for editing.
        If ListView1.Items.Count > 0 Then TxtFile1.Text = ""
    End Sub

    ''' <summary>
    ''' Runs a step of a query thread on the thread that made the list, where the controls live.
    ''' </summary>
    Private Sub zhuxian(ByVal bu As MethodInvoker)
        ' Invoke blocks the worker until the delegate has run on the list's thread, so writes keep
        ' the order in which the rows were queried.
        If ListView1.InvokeRequired Then ListView1.Invoke(bu) Else bu()
    End Sub

    ''' <summary>Writes a query thread's result into a cell of the list, on the list's thread.</summary>
    Private Sub xiejg(ByVal hang%, ByVal lie%, ByVal zhi$)
        zhuxian(Sub() ListView1.Items(hang).SubItems(lie).Text = zhi)
    End Sub

    ''' <summary>
    ''' Walks ListView1 top to bottom, writes suggestions into column 3, and rotates among three
    ''' services by a query count. It ends when the rows run out, tingz is checked, or a newer run
    ''' starts.
    ''' </summary>
    Sub cx()

        ' Query counter that picks the service. Counts 0 to 999 go to the first, 1000 to 1999 to
        ' the second, and 2000 upward to the third. After the query at 2998 the count reaches 2999
        ' and resets to 0, so the third gets 999 queries per cycle.
        Dim khsj = 0
        Dim ii = 0
        Dim cxjg$()
        ' Takes the run number once, at thread start. Button2 raises cxlun before starting
        ' threads, so only a later restart ends this loop this way.
        Dim lun% = cxlun
        While tingz.Checked = False And lun = cxlun
            ' Sets tingz so that the loop condition ends this thread and the others. The message
            ' box blocks only this worker.
            If cxtz > 2 Then
                tingz.Checked = True
                zhuxian(Sub() Button2.Text = "开始查询")
                MsgBox(ci(14, "", ""))
            End If

            ' ii past the last row means the list is done, and the finish branch runs.
            If ii <= ListView1.Items.Count - 1 Then
                ' cxjg(0) is the part before the first dot, which is the word sent to the service.
                cxjg = Split(ListView1.Items(ii).SubItems(1).Text, ".")
                If khsj < 1000 Then
                    ' True makes lobdotcna decode the reply with the system default encoding, and
                    ' "bd" picks the matching parser in guolv.
                    xiejg(ii, 3, guolv(lobdotcna(baiducwc & "/su?wd=" & cxjg(0) & "&p=3&cb=window.bdsug.sug&t=1326894280349", True), "bd"))
                    khsj += 1
                Else
                    If khsj > 999 And khsj < 2000 Then
                        xiejg(ii, 3, guolv(lobdotcna(cwc360 & "/suggest?callback=suggest_so&encodein=utf-8&encodeout=utf-8&format=json&fields=word,obdata&word=" & cxjg(0), False), "360"))
                        khsj += 1
                    Else
                        If khsj > 1999 And khsj < 3000 Then
                            xiejg(ii, 3, guolv(lobdotcna(sougoucwc & "/sugg/ajaj_json.jsp?key=" & cxjg(0) & "&type=web&pr=web&abtestid=0&ipn=false", True), "ss"))
                            khsj += 1
                            If khsj >= 2999 Then khsj = 0
                        End If
                    End If
                End If
            Else
                ' Resets the button only when the last row has no "." left in any result column.
                ' That happens when the last thread still working reaches the end, or when the
                ' other columns were blanked for unchecked services.
                If ListView1.Items(ListView1.Items.Count - 1).SubItems(3).Text <> "." And ListView1.Items(ListView1.Items.Count - 1).SubItems(4).Text <> "." And ListView1.Items(ListView1.Items.Count - 1).SubItems(5).Text <> "." Then zhuxian(Sub() Button2.Text = "开始查询")
                ii = 0
                Exit While
            End If

            ii += 1
            ' After more than 10 rows, a tongk() result other than 3 counts this thread out in
            ' cxtz. It also sets ii to the row count, so the next pass goes to the finish branch.
            If tongk() <> 3 And ii > 10 Then
                Threading.Interlocked.Increment(cxtz)
                ii = ListView1.Items.Count
            End If
        End While
    End Sub
    ''' <summary>
    ''' Same loop as cx, but uses a single service, decodes as UTF-8 and writes to column 4.
    ''' </summary>
    Sub cxx()
        Dim ii = 0
        Dim cxjg$()
        Dim lun% = cxlun
        While tingz.Checked = False And lun = cxlun
            If cxtz > 2 Then
                tingz.Checked = True
                zhuxian(Sub() Button2.Text = "开始查询")
                MsgBox(ci(14, "", ""))
            End If

            If ii <= ListView1.Items.Count - 1 Then
                cxjg = Split(ListView1.Items(ii).SubItems(1).Text, ".")
                xiejg(ii, 4, guolv(lobdotcna("http://cn.bing.com/AS/Suggestions?pt=Page.Home&qry=" & cxjg(0) & "&cp=5&cvid=299f009165244f9180da7751a0e9e9df", False), "by"))
            Else
                If ListView1.Items(ListView1.Items.Count - 1).SubItems(3).Text <> "." And ListView1.Items(ListView1.Items.Count - 1).SubItems(4).Text <> "." And ListView1.Items(ListView1.Items.Count - 1).SubItems(5).Text <> "." Then zhuxian(Sub() Button2.Text = "开始查询")
                ii = 0
                Exit While

            End If
            ii += 1
            If tongk() <> 3 And ii > 10 Then
                Threading.Interlocked.Increment(cxtz)
                ii = ListView1.Items.Count
            End If
        End While
    End Sub
    ''' <summary>
    ''' Same loop as cx, writing to column 5 and switching between two services. Counts 0 to 9 use
    ''' the first and 10 to 18 the second; the query at 18 raises the count to 19, which resets it,
    ''' so the split is 10 then 9 rows.
    ''' </summary>
    Sub cxxx()
        Dim khsj = 0
        Dim ii = 0
        Dim cxjg$()
        Dim lun% = cxlun
        While tingz.Checked = False And lun = cxlun
            If cxtz > 2 Then
                tingz.Checked = True
                zhuxian(Sub() Button2.Text = "开始查询")
                MsgBox(ci(14, "", ""))
            End If

            If ii <= ListView1.Items.Count - 1 Then
                cxjg = Split(ListView1.Items(ii).SubItems(1).Text, ".")

                If khsj < 10 Then
                    xiejg(ii, 5, guolv(lobdotcna("http://suggest.1688.com/bin/suggest?type=offer&industryFlag=&q=" & cxjg(0), True), "ali"))
                    khsj += 1
                Else
                    If khsj > 9 And khsj < 20 Then
                        xiejg(ii, 5, guolv(lobdotcna("http://suggest.taobao.com/sug?code=utf-8&q=" & cxjg(0) & "&_ksTS=1398510796978_6057&callback=jsonp6058&k=1&area=c2c&bucketid=19", False), "tb"))
                        khsj += 1
                        If khsj >= 19 Then khsj = 0
                    End If
                End If
            Else
                khsj = 0
                If ListView1.Items(ListView1.Items.Count - 1).SubItems(3).Text <> "." And ListView1.Items(ListView1.Items.Count - 1).SubItems(4).Text <> "." And ListView1.Items(ListView1.Items.Count - 1).SubItems(5).Text <> "." Then zhuxian(Sub() Button2.Text = "开始查询")
                Exit While

            End If

            ii += 1
            If tongk() <> 3 And ii > 10 Then
                Threading.Interlocked.Increment(cxtz)
                ii = ListView1.Items.Count
            End If
        End While

    End Sub


    ''' <summary>
    ''' Downloads a URL's body as a string, using the system default encoding when a is True and
    ''' UTF-8 otherwise. Any exception returns the marker "错误". Since that marker has no brackets or
    ''' quotes, guolv ends up returning "X" for it.
    ''' </summary>
    Function lobdotcna(ByVal url As String, ByVal a As Boolean)

        Try
            Dim MyWebClient As New System.Net.WebClient

            If a = True Then

                Dim MyComputerStream As New IO.StreamReader(MyWebClient.OpenRead(url), System.Text.Encoding.Default)
                Dim Mystatement As String = MyComputerStream.ReadToEnd()
                lobdotcna = Mystatement
                MyComputerStream.Close()
            Else
                Dim MyComputerStream As New IO.StreamReader(MyWebClient.OpenRead(url), System.Text.Encoding.UTF8)
                Dim Mystatement As String = MyComputerStream.ReadToEnd()
                lobdotcna = Mystatement
                MyComputerStream.Close()
            End If

        Catch
            lobdotcna = "错误"
        End Try
    End Function
    ''' <summary>
    ''' Pulls suggestion words out of one service's reply, picked by the tag pt, and wraps each word
    ''' in brackets. It returns "0" when the reply shows the service's empty-result marker, "X" when
    ''' parsing throws or finds nothing, and "" once tingz is checked. Every such marker is shorter
    ''' than 2 characters, which is what the filters in sxuan test.
    ''' </summary>
    Function guolv(ByVal zhi$, ByVal pt$)
        guolv = ""

        Try
            Select Case pt
                Case "bd"
                    ' Takes the text between the first "[" and the next "]". With commas present,
                    ' entries from the second on are kept, so a list a,b,c gives "[b][c]". Without
                    ' commas, the whole text is one entry.
                    If InStr(zhi, "[]") Then
                        guolv = "0"
                    Else
                        Dim cz1$(), cz2$(), cz3$()
                        cz1 = Split(zhi, "[")
                        cz2 = Split(cz1(1), "]")
                        If InStr(cz2(0), ",") Then
                            cz3 = Split(cz2(0), ",")
                            For i = 1 To UBound(cz3)
                                guolv = guolv & "[" & cz3(i) & "]"
                            Next i
                        Else
                            guolv = "[" & cz2(0) & "]"
                        End If
                    End If
                Case "360"

                    If InStr(zhi, "[]") Then
                        guolv = "0"
                    Else
                        Dim cz1$(), cz3$()
                        ' Chr(123) is "{" and Chr(34) is a double quote, so each piece after
                        ' {"word":" is read up to its closing quote, which yields one entry per
                        ' word.
                        cz1 = Split(zhi, Chr(123) & Chr(34) & "word" & Chr(34) & ":" & Chr(34))
                        For i = 1 To UBound(cz1)
                            cz3 = Split(cz1(i), Chr(34))
                            guolv = guolv & "[" & cz3(0) & "]"
                        Next i

                    End If
                Case "ss"
                    If InStr(zhi, "[]") Then
                        guolv = "0"
                    Else
                        Dim cz1$(), cz2$(), cz3$()
                        ' Same as the "bd" case, but the list is found after the first ",[" rather
                        ' than the first "[".
                        cz1 = Split(zhi, "," & "[")
                        cz2 = Split(cz1(1), "]")
                        If InStr(cz2(0), ",") Then
                            cz3 = Split(cz2(0), ",")
                            For i = 1 To UBound(cz3)
                                guolv = guolv & "[" & cz3(i) & "]"
                            Next i
                        Else
                            guolv = "[" & cz2(0) & "]"
                        End If
                    End If


                Case "by"
                    ' Keeps only the first value after query=", as a single bracketed entry.
                    If InStr(zhi, "NoResults") Then
                        guolv = "0"
                    Else
                        Dim cz1$(), cz2$()
                        cz1 = Split(zhi, "query=" & Chr(34))
                        cz2 = Split(cz1(1), Chr(34))
                        guolv = guolv & "[" & cz2(0) & "]"
                    End If

                Case "ali"
                    If InStr(zhi, "{}") Then
                        guolv = "0"
                    Else
                        Dim cz1$(), cz2$(), cz3$(), cz4$()
                        ' Reads the list from the first ":[" up to "]]". Each entry is the quoted
                        ' text after a [" and before ",. Bold tags and percent signs are then
                        ' removed from the accumulated string.
                        cz1 = Split(zhi, ":" & "[")
                        cz2 = Split(cz1(1), "]]")
                        If InStr(cz2(0), "[" & Chr(34)) Then
                            cz3 = Split(cz2(0), "[" & Chr(34))
                            For i = 1 To UBound(cz3)
                                cz4 = Split(cz3(i), Chr(34) & ",")
                                guolv = guolv & "[" & cz4(0) & "]"
                                guolv = Replace(guolv, "<b>", "")
                                guolv = Replace(guolv, "<" & "\/" & "b>", "")
                                guolv = Replace(guolv, "%", "")
                            Next i
                        End If
                    End If

                Case "tb"
                    If InStr(zhi, "[]") Then
                        guolv = "0"
                    Else
                        Dim cz1$(), cz2$(), cz3$(), cz4$()
                        cz1 = Split(zhi, ":" & "[")
                        cz2 = Split(cz1(1), "]]")
                        If InStr(cz2(0), "[" & Chr(34)) Then
                            cz3 = Split(cz2(0), "[" & Chr(34))
                            For i = 1 To UBound(cz3)
                                cz4 = Split(cz3(i), Chr(34) & ",")
                                guolv = guolv & "[" & cz4(0) & "]"
                                ' Same as the "ali" case, and also strips quotes inside the loop.
                                guolv = Replace(guolv, Chr(34), "")
                                guolv = Replace(guolv, "<b>", "")
                                guolv = Replace(guolv, "<" & "\/" & "b>", "")
                                guolv = Replace(guolv, "%", "")
                            Next i
                        End If
                    End If

            End Select
        Catch
            guolv = "X"
        End Try
        ' While stopping, the cell gets "" rather than a result. Since "" is not ".", the finish
        ' tests in the threads treat that column as done.
        If tingz.Checked = True Then guolv = "" : Exit Function
        ' Removes the callback closing "});" and any quotes left from the JSON text.
        guolv = Replace(guolv, "});", "")
        guolv = Replace(guolv, Chr(34), "")
        If guolv = "" Then guolv = "X"
    End Function
    ''' <summary>
    ''' Accepts a drop of a single file only; drops of several files are ignored. It refuses while a
    ''' query runs, because xieru clears the rows that the threads index.
    ''' </summary>
    Private Sub TxtFile1_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles TxtFile1.DragDrop, ListView1.DragDrop

        Dim files() As String = e.Data.GetData(DataFormats.FileDrop, False)
        If files.Length > 1 Then

        Else
            If Button2.Text = "停止查询" Then MsgBox("请先停止查询！") : Exit Sub
            ' The path must contain ".txt" and ":\" (a drive path) in any letter case.
            If InStr(LCase(files(0)), ".txt") > 0 And InStr(LCase(files(0)), ":\") > 0 Then
                Dim wenjianm$
                wenjianm = ""
                Dim FileReader As New IO.StreamReader(files(0), System.Text.Encoding.Default)
                ' Reads line by line in the system default encoding and rejoins with CRLF, so
                ' xieru gets the same line form as typed text.
                While FileReader.Peek >= 0
                    wenjianm = wenjianm & FileReader.ReadLine & vbCrLf

                End While
                FileReader.Close()
                TxtFile1.Text = ""
                xieru(wenjianm)

            Else
                MsgBox("只支持【.TXT】文件")
            End If
        End If

    End Sub
    ''' <summary>
    ''' Shows the move cursor for file drops on the box or the list, and refuses any other data.
    ''' </summary>
    Private Sub TxtFile1_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles TxtFile1.DragEnter, ListView1.DragEnter
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            e.Effect = DragDropEffects.Move
        Else
            e.Effect = DragDropEffects.None
        End If
    End Sub

    ''' <summary>
    ''' Gives ListView1 and ListView2 the same six columns: number, address, length, and the three
    ''' result columns 3, 4 and 5 that cx, cxx and cxxx fill. sxuan copies cells between the lists
    ''' by these indexes.
    ''' </summary>
    Sub kshi()

        With ListView1
            .Clear()
            .View = View.Details
            .FullRowSelect = True
            .Columns.Add("编号", 40)
            .Columns.Add("网址", 100)
            .Columns.Add("长度", 40)


            '结果列表表头

            .Columns.Add("拼音词", 200)
            .Columns.Add("短语", 200)
            .Columns.Add("商品词", 200)
        End With
        With ListView2
            .Clear()
            .View = View.Details
            .FullRowSelect = True
            .Columns.Add("编号", 40)
            .Columns.Add("网址", 100)
            .Columns.Add("长度", 40)


            '结果列表表头

            .Columns.Add("拼音词", 200)
            .Columns.Add("短语", 200)
            .Columns.Add("商品词", 200)
        End With
        ' Turns off the cross-thread check so the worker threads can read ListView1 cells
        ' directly; they write them and Button2.Text through zhuxian.
        Control.CheckForIllegalCrossThreadCalls = False
    End Sub

    ''' <summary>
    ''' One handler for three controls, chosen by sender name. Button2 starts or stops a run, Label1
    ''' empties the input, and a click in the input clears it if it still holds the text containing
    ''' "如果".
    ''' </summary>
    Private Sub Button2_Click_1(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button2.Click, Label1.Click, TxtFile1.Click

        Dim cld$ = sender.name
        Select Case cld
            Case "Button2"
                ' Loads the typed text into the list unless it still holds the "如果" text or has no
                ' dot at all.
                If InStr(TxtFile1.Text, "如果") = 0 And InStr(TxtFile1.Text, ".") Then xieru(TxtFile1.Text)
                If ListView1.Items.Count < 1 Then MsgBox("请先输入查询域名！再查询") : Exit Sub
                If CheckBox1.Checked = False And CheckBox2.Checked = False And CheckBox3.Checked = False Then Exit Sub
                If Button2.Text = "开始查询" Then
                    Button2.Text = "停止查询"
                    ' These resets must come before any thread starts. Each thread reads cxlun
                    ' once at start, and the loop condition needs tingz unchecked. Threads of an
                    ' earlier run see the new number and leave.
                    cxtz = 0
                    cxlun += 1
                    tingz.Checked = False
                    If CheckBox1.Checked = True Then
                        Dim my1 As New System.Threading.Thread(AddressOf cx)
                        my1.Start()
                    Else
                        ' An unchecked service counts as out at once. For example, with only
                        ' CheckBox2 checked, cxtz starts at 2, and cxx giving up makes it 3.
                        Threading.Interlocked.Increment(cxtz)
                        ' Blanks the last row's column for an unchecked service so that its "."
                        ' does not hold back the finish test in the running threads.
                        If ListView1.Items(ListView1.Items.Count - 1).SubItems(3).Text = "." Then ListView1.Items(ListView1.Items.Count - 1).SubItems(3).Text = ""
                    End If
                    If CheckBox2.Checked = True Then
                        Dim my1 As New System.Threading.Thread(AddressOf cxx)
                        my1.Start()
                    Else
                        Threading.Interlocked.Increment(cxtz)
                        If ListView1.Items(ListView1.Items.Count - 1).SubItems(4).Text = "." Then ListView1.Items(ListView1.Items.Count - 1).SubItems(4).Text = ""
                    End If

                    If CheckBox3.Checked = True Then
                        Dim my1 As New System.Threading.Thread(AddressOf cxxx)
                        my1.Start()
                    Else
                        Threading.Interlocked.Increment(cxtz)
                        If ListView1.Items(ListView1.Items.Count - 1).SubItems(5).Text = "." Then ListView1.Items(ListView1.Items.Count - 1).SubItems(5).Text = ""
                    End If

                Else
                    ' Stopping only sets tingz. Each thread leaves at its next loop test, and
                    ' guolv returns "" for any reply still in flight.
                    If Button2.Text = "停止查询" Then Button2.Text = "开始查询" : tingz.Checked = True
                End If

            Case "Label1"
                TxtFile1.Text = "" '输入查询域名
            Case "TxtFile1"
                If InStr(TxtFile1.Text, "如果") Then TxtFile1.Text = ""

        End Select
    End Sub
    ''' <summary>
    ''' Each click flips ListView1.Sorting between ascending and descending. bAscending gets the
    ''' direction before the flip, and the sorter is applied by assigning it and then removed.
    ''' </summary>
    Private Sub ListView1_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles ListView1.ColumnClick
        Dim ColumnClick As New ColumnSort(e.Column)

        '- 点反 -----
        ColumnClick.bAscending = ListView1.Sorting = SortOrder.Ascending
        If ColumnClick.bAscending Then
            ListView1.Sorting = SortOrder.Descending
        Else
            ListView1.Sorting = SortOrder.Ascending
        End If

        '- 排序 -----    
        ListView1.ListViewItemSorter = ColumnClick
        ListView1.ListViewItemSorter = Nothing
    End Sub

    ''' <summary>
    ''' MouseDown sets the pressed tab label white, and MouseMove sets a hovered one WhiteSmoke.
    ''' </summary>
    Private Sub Label47_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Label47.MouseDown, Label48.MouseDown, Label49.MouseDown
        Dim cld$ = sender.name
        Select Case cld
            Case "Label47"
                Label47.BackColor = Color.White
            Case "Label48"
                Label48.BackColor = Color.White
            Case "Label49"
                Label49.BackColor = Color.White
        End Select
    End Sub

    ''' <summary>
    ''' Moving over the panel or a tab page resets all three labels to white. On TabPage1, an empty
    ''' input box is refilled from TextBox2.
    ''' </summary>
    Private Sub Label47_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Label47.MouseMove, Label48.MouseMove, Label49.MouseMove, Panel1.MouseMove, TabPage1.MouseMove, TabPage2.MouseMove, TabPage3.MouseMove
        Dim a% = 0, pan$
        pan = sender.name
        Select Case pan
            Case "Label47"
                If a = 0 Then a = 1 : Label47.BackColor = Color.WhiteSmoke
            Case "Label48"
                If a = 0 Then a = 1 : Label48.BackColor = Color.WhiteSmoke
            Case "Label49"
                If a = 0 Then a = 1 : Label49.BackColor = Color.WhiteSmoke
            Case "Panel1"
                Label47.BackColor = Color.White
                Label48.BackColor = Color.White
                Label49.BackColor = Color.White
            Case "TabPage1"
                Label47.BackColor = Color.White
                Label48.BackColor = Color.White
                Label49.BackColor = Color.White
                If TxtFile1.Text = "" Then TxtFile1.Text = TextBox2.Text
            Case "TabPage2"
                Label47.BackColor = Color.White
                Label48.BackColor = Color.White
                Label49.BackColor = Color.White
            Case "TabPage3"
                Label47.BackColor = Color.White
                Label48.BackColor = Color.White
                Label49.BackColor = Color.White

        End Select
    End Sub
    ''' <summary>
    ''' Filters ListView1 by the choice in ComboBox1. On the first call, while ListView2 is empty,
    ''' it copies every row into ListView2. Each call then rebuilds ListView1 from that snapshot, so
    ''' changing the filter can bring rows back.
    ''' </summary>
    Sub sxuan()

        If ListView2.Items.Count < 1 Then
            For i = 0 To ListView1.Items.Count - 1
                Dim listview_hh As New ListViewItem
                With listview_hh
                    .Text = ListView2.Items.Count + 1
                    .SubItems.Add(ListView1.Items(i).SubItems(1).Text)
                    .SubItems.Add(ListView1.Items(i).SubItems(2).Text)
                    .SubItems.Add(ListView1.Items(i).SubItems(3).Text)
                    .SubItems.Add(ListView1.Items(i).SubItems(4).Text)
                    .SubItems.Add(ListView1.Items(i).SubItems(5).Text)

                End With
                ListView2.Items.Add(listview_hh)
            Next


        End If
        ListView1.Items.Clear()
        For i = 0 To ListView2.Items.Count - 1
            ' A result cell counts as empty when its trimmed text is under 2 characters. That
            ' covers ".", "0", "X" and "", while a real result such as "[ab]" has at least 3. More
            ' than one condition can apply, since each test is a substring check.
            If InStr(ComboBox1.Text, "有拼音词的域名") Then If Len(Trim(ListView2.Items(i).SubItems(3).Text)) < 2 Then GoTo 310
            If InStr(ComboBox1.Text, "有短语的域名") Then If Len(Trim(ListView2.Items(i).SubItems(4).Text)) < 2 Then GoTo 310
            If InStr(ComboBox1.Text, "有商品词的域名") Then If Len(Trim(ListView2.Items(i).SubItems(5).Text)) < 2 Then GoTo 310
            ' This filter drops a row only when all three result columns are empty.
            If InStr(ComboBox1.Text, "全部有结果的域名") Then If Len(Trim(ListView2.Items(i).SubItems(3).Text)) < 2 And Len(Trim(ListView2.Items(i).SubItems(4).Text)) < 2 And Len(Trim(ListView2.Items(i).SubItems(5).Text)) < 2 Then GoTo 310


            Dim listview_hh As New ListViewItem
            With listview_hh
                ' Rows are renumbered from 1 in their new order, not given their snapshot number.
                .Text = ListView1.Items.Count + 1
                .SubItems.Add(ListView2.Items(i).SubItems(1).Text)
                .SubItems.Add(ListView2.Items(i).SubItems(2).Text)
                .SubItems.Add(ListView2.Items(i).SubItems(3).Text)
                .SubItems.Add(ListView2.Items(i).SubItems(4).Text)
                .SubItems.Add(ListView2.Items(i).SubItems(5).Text)

            End With
            ListView1.Items.Add(listview_hh)
310:
        Next
        ' Label8 is enabled once a snapshot exists.
        If ListView2.Items.Count > 0 Then Label8.Enabled = True
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' sxuan clears ListView1, which the running threads index by row number.
        If Button2.Text = "停止查询" Then MsgBox("请先停止查询！") : Exit Sub
        sxuan()
    End Sub
    ''' <summary>
    ''' Exports or passes on ListView1 rows according to ComboBox3. The Label9 click opens the last
    ''' export. ytxt is kept between calls: "0" means nothing exported, "1" means the TXT file, and
    ''' any other value is the timestamp that names the CSV.
    ''' </summary>
    Private Sub Button3_Click(sender As System.Object, e As System.EventArgs) Handles Button3.Click, Label9.Click
        Static ytxt$ = "0"
        Dim dya% = ListView1.Items.Count
        Dim lson$ = ""
        Dim una% = 0
        Dim jkz(11) As CheckBox
        Dim cld$ = sender.name
        Select Case cld
            Case "Button3"
                If Button2.Text = "停止查询" Then MsgBox("请先停止查询!再导出域名") : Exit Sub
                ' Slots 1 to 5 of jkz line up with ListView1 columns 1 to 5 (address, length and
                ' the three results). The column loops below reach index 5 only because kshi
                ' builds six columns.
                jkz(1) = dcxuan1
                jkz(2) = dcxuan2
                jkz(3) = dcxuan3
                jkz(4) = dcxuan4
                jkz(5) = dcxuan5
                For i = 1 To 5
                    If jkz(i).Checked = True Then una += 1
                Next

                If una = 0 Then
                    MsgBox("请先勾选要导出的条件！")
                    Exit Sub
                End If
                ' Removes the old TXT export on every export, including CSV exports and transfers.
                If Dir("lishiym.txt") <> "" Then Kill("lishiym.txt")
                Dim mld$ = ""
                If InStr(ComboBox3.Text, "导出报表") Then
                    ' The CSV name has one-second precision. A second export within the same
                    ' second returns without writing, rather than appending to the same file.
                    If Format(Now, "yyyyMMddHHmmss") = ytxt Then Exit Sub
                    ytxt = Format(Now, "yyyyMMddHHmmss")
                    FileOpen(1, ytxt & ".csv", OpenMode.Append)
                    For i = 0 To dya - 1
                        If lson <> "" Then lson = lson & vbCrLf
                        ' Joins the checked columns with a trailing comma each; for example,
                        ' address and length give "abc.com,3,".
                        For z = 1 To ListView1.Columns.Count - 1
                            If jkz(z).Checked = True Then
                                mld = mld & Trim(ListView1.Items(i).SubItems(z).Text) & ","
                            End If
                        Next
                        ' Rows whose joined text has no dot are skipped. Line breaks are stripped
                        ' so each row stays one CSV line, and ".." is removed.
                        If InStr(mld, ".") Then
                            mld = Replace(Trim(mld), vbCr, "")
                            mld = Replace(mld, vbLf, "")
                            mld = Replace(mld, vbCrLf, "")
                            mld = Replace(mld, vbCr, "")
                            mld = Replace(mld, "..", "")
                            PrintLine(1, mld)
                        End If

                        mld = ""
                    Next
                    FileClose(1)
                    Label9.Visible = True
                    MsgBox("导出成功，请点【查看】按钮！")
                Else
                    If InStr(ComboBox3.Text, "导出TXT") Then
                        ytxt = "1"
                        FileOpen(1, "lishiym.txt", OpenMode.Append)
                        For i = 0 To dya - 1
                            If lson <> "" Then lson = lson & vbCrLf
                            For z = 1 To ListView1.Columns.Count - 1
                                If jkz(z).Checked = True Then
                                    mld = mld & Trim(ListView1.Items(i).SubItems(z).Text) & ","
                                End If
                            Next
                            If InStr(mld, ".") Then
                                ' With a single column checked, the commas are removed, so each
                                ' line is the bare value, such as "abc.com".
                                If una = 1 Then mld = Replace(mld, ",", "")
                                mld = Replace(mld, "..", "")
                                PrintLine(1, mld)
                            End If
                            mld = ""
                        Next
                        FileClose(1)
                        Label9.Visible = True
                        MsgBox("导出成功，请点【查看】按钮！")
                    Else
                        If InStr(ComboBox3.Text, "转到过期域名查询框") Then
                            If Form1.kaishian.Text = "停止查询" Then MsgBox("请先停止查询!再导出域名") : Exit Sub
                            ' When Form1's list is not empty and qinkong() returns 0, the copy is
                            ' skipped, but the steps after the label still run.
                            If Form1.ListView1.Items.Count > 0 Then If qinkong() = 0 Then GoTo mmmm
                            Form1.tb1.SelectedIndex = 0
                            Form1.ListView1.Items.Clear()
                            For i = 0 To ListView1.Items.Count - 1
                                Dim listview_hh As New ListViewItem
                                With listview_hh
                                    ' Each copied row carries the address and length, plus eight
                                    ' ".." cells for Form1's other columns.
                                    .Text = Form1.ListView1.Items.Count + 1
                                    .SubItems.Add(Trim(ListView1.Items(i).SubItems(1).Text))
                                    .SubItems.Add(Trim(ListView1.Items(i).SubItems(2).Text))
                                    .SubItems.Add("..")
                                    .SubItems.Add("..")
                                    .SubItems.Add("..")
                                    .SubItems.Add("..")
                                    .SubItems.Add("..")
                                    .SubItems.Add("..")
                                    .SubItems.Add("..")
                                    .SubItems.Add("..")

                                End With
                                Form1.ListView1.Items.Add(listview_hh)
                            Next
mmmm:
                            ' Hides sdeng6 and disables Timer3 on Form1 whether rows were copied
                            ' or not.
                            Form1.sdeng6.Visible = False
                            Form1.Timer3.Enabled = False

                        End If
                    End If
                End If

            Case "Label9"
                ' CDbl turns "0", "1" or the 14-digit timestamp into a number to pick which file
                ' to open. Process.Start opens it with the program associated with its extension.
                If CDbl(ytxt) = 0 Then
                    MsgBox("请先导出，再查看！")
                Else
                    If CDbl(ytxt) = 1 Then
                        If Dir("lishiym.txt") <> "" Then Process.Start("lishiym.txt")
                    Else
                        If Dir(ytxt & ".csv") <> "" Then Process.Start(ytxt & ".csv")
                    End If
                End If

        End Select


    End Sub

    Private Sub Panel1_Paint(sender As System.Object, e As System.Windows.Forms.PaintEventArgs) Handles Panel1.Paint

    End Sub
End Class
