' Loads domain names from a per-date text file and from bracket-separated text, sorting each name
' into per-suffix list boxes on Form1 and merging them into syrq. A filter step writes matching
' names from a chosen list into ListView1, based on length, character class or a pinyin-like test,
' and a keyword. A second path builds random names from a template with '*' slots, with plshencks
' resetting the shared fields xinhao, xinhao1 and cf before it drives GetRAN. caijibaocun keeps
' scraping records in zongbaocun and fetches the text between two markers on a page. The rest are
' download, file-read, membership-limit and Win32 helpers. The suffix lists and their counters
' only grow until chushihua clears them.
Option Strict Off
Option Explicit On
Imports System.Threading
Imports System.IO

Module Module1
    ''' <summary>
    ''' Per-feature counters. xxzzz caps count, cxshu, prshu, beianshu, baidushu, bdzsflshu and
    ''' quanzshu at the ListView1 row count minus one once they pass 10, and sets tirm5 to 1 when
    ''' tongk returns 3. caijishu is the page number that caijibaocun puts in place of '*' in a
    ''' scraping URL.
    ''' </summary>
    Public count, cxshu, xccc, xzzz, prshu, beianshu, baidushu, bdzsflshu, bdzszhi, quanzshu, pifuii, caijishu, tirm5 As Integer
    ''' <summary>Query run number, raised on each start: a worker of an earlier run drops its result.</summary>
    Public chaxunlun As Integer
    ''' <summary>
    ''' ymshuaixuan writes this value, followed by "凌晨", into the time column of each row it adds.
    ''' </summary>
    Public shijian1 As Date

    ''' <summary>
    ''' hyid is a String initialised from the number 0, so under Option Strict Off it holds "0".
    ''' caijibaocun(1) puts the last record it builds into dantiaobaocun.
    ''' </summary>
    Public hyid As String = 0, pdcomip As Integer = 0, dantiaobaocun As String = ""

    Public xiaxianqk As String = ""
    ''' <summary>
    ''' lianj returns cgljie, banx, namej or zhidao for selector 1 to 4.
    ''' </summary>
    Public cgljie As String = "", banx As String = "", namej As String = "", zhidao As String = "", godalj As String = "", baiducwc As String = "", cwc360 As String = "", sougoucwc As String = ""
    Public commi As String = "", netmi As String = "", orgmi As String = "", comi As String = "", ccmi As String = "", infomi As String = "", bizmi As String = "", cnmi As String = "", cnqtmi As String = "", zongyymm As String = "", comip As String = "", netip As String = ""
    ''' <summary>
    ''' All six WHOIS hosts below read the same WHOIS_HOST environment variable. When it is set, it
    ''' overrides every host; the two-argument If() falls back to the fixed default only when the
    ''' variable comes back as Nothing.
    ''' </summary>
    Public ccip As String = If(Environment.GetEnvironmentVariable("WHOIS_HOST"), "199.7.52.61")
    Public bizip As String = If(Environment.GetEnvironmentVariable("WHOIS_HOST"), "209.173.53.169")
    Public coip As String = If(Environment.GetEnvironmentVariable("WHOIS_HOST"), "156.154.25.94")
    Public orgip As String = If(Environment.GetEnvironmentVariable("WHOIS_HOST"), "199.15.84.131")
    Public infoip As String = If(Environment.GetEnvironmentVariable("WHOIS_HOST"), "199.15.85.130")
    Public cnip As String = If(Environment.GetEnvironmentVariable("WHOIS_HOST"), "218.241.97.14")

    ''' <summary>
    ''' plshencks fills xinhao with fixed template positions 1 to 9 and xinhao1 with positions 10
    ''' and up, each as a ",n" list. GetRAN appends every accepted name to cf and uses it as the
    ''' duplicate history.
    ''' </summary>
    Public xinhao, cf, shuju, xinhao1 As String

    ''' <summary>
    ''' Downloads the URL and decodes it as UTF-8. Any exception, whether from the network or from
    ''' decoding, returns "错误" instead of page text, so callers that test for their own markers
    ''' reject it. caijibaocun picks this function when the encoding field reads "UTF-8".
    ''' </summary>
    Public Function lobdotcnA(ByVal url As String)
        Dim display As String
        Try
            Dim WC As System.Net.WebClient = New System.Net.WebClient()
            Dim MyData As IO.StreamReader = New System.IO.StreamReader(WC.OpenRead(url), System.Text.Encoding.UTF8)
            display = MyData.ReadToEnd
            lobdotcnA = display
            MyData.Close()
        Catch e As Exception
            lobdotcnA = "错误"
        End Try
    End Function

    ''' <summary>
    ''' Same as lobdotcnA but decodes with Encoding.Default, the system ANSI code page. caijibaocun
    ''' uses it when the encoding field reads "GBK2312".
    ''' </summary>
    Public Function lobdotcnB(ByVal url As String)
        Dim display As String
        Try
            Dim WC As System.Net.WebClient = New System.Net.WebClient()
            Dim MyData As IO.StreamReader = New System.IO.StreamReader(WC.OpenRead(url), System.Text.Encoding.Default)
            display = MyData.ReadToEnd
            lobdotcnB = display
            MyData.Close()
        Catch e As Exception
            lobdotcnB = "错误"
        End Try
    End Function

    ''' <summary>
    ''' Splits text on "]" after removing line feeds, and skips the first two pieces by starting at
    ''' index 2. ".com.cn" is tested before ".cn" because every ".com.cn" name also contains ".cn".
    ''' For example, "a.com.cn" goes to comcnrq and "b.cn" goes to cnrq. Any other piece with a dot
    ''' also goes to comcnrq, and only the cnrq branch increments a counter.
    ''' </summary>
    Public Function ymhouqucn(ByVal ym As String)

        ym = Replace(ym, Chr(10), "")
        Dim ym1() As String = Split(ym, "]")
        For i As Integer = 2 To UBound(ym1)

            If (InStr(ym1(i), ".com.cn")) Then
                Form1.comcnrq.Items.Add(Trim(ym1(i)))

            ElseIf (InStr(ym1(i), ".cn")) Then
                Form1.cnrqs.Text += 1
                Form1.cnrq.Items.Add(Trim(ym1(i)))

            ElseIf (InStr(ym1(i), ".")) Then
                Form1.comcnrq.Items.Add(Trim(ym1(i)))

            End If
        Next

        Return ""
    End Function

    ''' <summary>
    ''' The file name comes from the picked date in the format yyyy-M-dd, so the month has no
    ''' leading zero and the day has two digits, plus ".txt". It is resolved against the working
    ''' directory. Each line goes through fenjiantxt, and then all lists are merged into syrq.
    ''' </summary>
    Public Function ymhouqu()

        Dim riqi As Date
        ' Assigning the picker's Text to a Date depends on the late-bound conversion that Option
        ' Strict Off allows.
        riqi = Form1.DateTimePicker1.Text

        Dim txt1 As String = Format(riqi, "yyyy-M-dd") + ".txt"
        Dim ym1() As String

        If (System.IO.File.Exists(txt1)) Then
            Dim file As FileStream
            file = New FileStream(txt1,
                                  FileMode.Open)
            Dim sr As StreamReader
            sr = New StreamReader(file)
            Dim display As String = sr.ReadToEnd
            sr.Close()
            file.Close()
            ' Lines are split on CR+LF only, so a file with bare LF line endings reaches
            ' fenjiantxt as one long string.
            ym1 = Split(display, vbCrLf)

            For i As Integer = 0 To UBound(ym1)

                ' The UI is pumped when the index's decimal text contains "000". This matches
                ' 1000, 2000 and 10005, but not 1999, so it runs roughly every thousand lines and
                ' not at an exact interval.
                If (InStr(CStr(i), "000")) Then
                    Application.DoEvents()

                End If
                fenjiantxt(ym1(i))
            Next

        Else

            Form1.labexiazai.Text = "操作失败！"

        End If

        ' The merge runs even when the file is missing, so syrq still gets whatever the suffix
        ' lists already hold.
        comyuzonga()

        Form1.ProgressBar1.Maximum = 100

        Form1.ProgressBar1.Value = 0
        ' The bar is reset to 0 and then set to 100, so it jumps straight to full.
        Form1.ProgressBar1.Value = 100
        ' The success text is set only when the file existed, so the failure text stays otherwise.
        ' The filter button is enabled in both cases.
        If System.IO.File.Exists(txt1) Then Form1.labexiazai.Text = "完成！请筛选域名"
        Form1.Buttonsx.Enabled = True
        Form1.sdeng6.Visible = False
        Form1.Timer3.Enabled = False

        Return ""


    End Function


    ''' <summary>
    ''' Names with no dot or shorter than 5 characters are dropped. The first test that matches
    ''' wins, and the tests look for the suffix anywhere in the string, not only at the end. So
    ''' "x.com.cn" lands in cnrq, and "a.cnn.com" also lands in cnrq because it contains ".cn".
    ''' ".com" is tested before ".co" so that .com names stay out of corq.
    ''' </summary>
    Public Sub fenjiantxt(ByVal str As String)

        If (InStr(str, ".") = 0 Or Len(str) < 5) Then
            Exit Sub
        End If

        If (InStr(str, ".cn")) Then
            Form1.cnrqs.Text += 1
            Form1.cnrq.Items.Add(Trim(str))

        ElseIf (InStr(str, ".com")) Then
            Form1.comrqs.Text += 1
            Form1.comrq.Items.Add(Trim(str))
        ElseIf (InStr(str, ".net")) Then
            Form1.netrqs.Text += 1
            Form1.netrq.Items.Add(Trim(str))
        ElseIf (InStr(str, ".org")) Then
            Form1.orgrqs.Text += 1
            Form1.orgrq.Items.Add(Trim(str))
        ElseIf (InStr(str, ".co")) Then

            ' .co and .cc names share the cccorqs counter, and .biz names have no counter. Each
            ' `Text += 1` works because Option Strict Off turns the label text into a number, adds
            ' 1 and writes the result back as text.
            Form1.cccorqs.Text += 1
            Form1.corq.Items.Add(Trim(str))
        ElseIf (InStr(str, ".cc")) Then
            Form1.cccorqs.Text += 1
            Form1.ccrq.Items.Add(Trim(str))
        ElseIf (InStr(str, ".biz")) Then
            Form1.bizrq.Items.Add(Trim(str))
        ElseIf (InStr(str, ".info")) Then
            Form1.inforqs.Text += 1
            Form1.inforq.Items.Add(Trim(str))
        End If
    End Sub

    ''' <summary>
    ''' AddRange appends, so a second call without chushihua puts every name into syrq twice.
    ''' </summary>
    Public Function comyuzonga()
        ' A list is merged into syrq when it holds any item. The merge order is com,
        ' net, org, co, cc, info, biz, cn, com.cn.
        If (Form1.comrq.Items.Count > 0) Then
            Form1.syrq.Items.AddRange(Form1.comrq.Items)
        End If

        If (Form1.netrq.Items.Count > 0) Then
            Form1.syrq.Items.AddRange(Form1.netrq.Items)
        End If

        If (Form1.orgrq.Items.Count > 0) Then
            Form1.syrq.Items.AddRange(Form1.orgrq.Items)
        End If

        If (Form1.corq.Items.Count > 0) Then
            Form1.syrq.Items.AddRange(Form1.corq.Items)
        End If
        If (Form1.ccrq.Items.Count > 0) Then
            Form1.syrq.Items.AddRange(Form1.ccrq.Items)
        End If

        If (Form1.inforq.Items.Count > 0) Then
            Form1.syrq.Items.AddRange(Form1.inforq.Items)
        End If

        If (Form1.bizrq.Items.Count > 0) Then
            Form1.syrq.Items.AddRange(Form1.bizrq.Items)
        End If
        If (Form1.cnrq.Items.Count > 0) Then
            Form1.syrq.Items.AddRange(Form1.cnrq.Items)
        End If
        If (Form1.comcnrq.Items.Count > 0) Then
            Form1.syrq.Items.AddRange(Form1.comcnrq.Items)
        End If
        Return ""
    End Function


    ''' <summary>
    ''' Each option selected in ListBox1 is read separately. The option text gives a target class in
    ''' mima and a length rule in dd. The inner loop then walks the list that Combohz names and adds
    ''' each passing name to ListView1. dd is not reset between options, so an option with no length
    ''' marker reuses the previous option's rule. With dd still 0, no non-empty name can match.
    ''' </summary>
    Public Function ymshuaixuan()
        Dim yuming, mima, geshum, mingcheng As String
        Dim ss, dd As Int32

        ss = 0
        dd = "0"
        Dim myok As Boolean = True
        mingcheng = Nothing
        Dim yuming1() As String, gs As Integer


        Dim fu As ListViewItem


        For Each value In Form1.ListBox1.SelectedItems
            mima = ""
            ' Option texts shorter than 2 characters go straight past the inner loop to the next
            ' option.
            If (Len(value.ToString) < 2) Then
                GoTo ll
            End If
            ' A "所有" option skips the class and length parsing. Inside the loop it goes directly
            ' to the keyword filter.
            If (InStr(value.ToString, "所有")) Then
                GoTo hz
            End If
            If (InStr(value.ToString, "数字")) Then
                mima = "0||1||0"
            End If
            If (InStr(value.ToString, "字母")) Then
                mima = "1||0||0"
            End If
            If (InStr(value.ToString, "杂")) Then
                mima = "za"
            End If
            If (InStr(value.ToString, "横杠")) Then
                mima = "-"
            End If
            If (InStr(value.ToString, "拼音")) Then
                mima = "py"
            End If
            ' The class checks run in order and later matches overwrite mima, so an option
            ' containing both "数字" and "全部" ends up with "qb".
            If (InStr(value.ToString, "全部")) Then
                mima = "qb"
            End If


            ' Codes 600, 700, 800 and 1100 mean at least 6, at most 6, at least 8 and at least 11
            ' characters; a single digit means exactly that length. The "+" forms are tested
            ' before the bare digits because "6+" also contains "6". "10" is reached only because
            ' it contains none of the digits 3 to 9.
            If (InStr(value.ToString, "内")) Then
                dd = 700

            ElseIf (InStr(value.ToString, "6+")) Then
                dd = 600
            ElseIf (InStr(value.ToString, "8+")) Then
                dd = 800
            ElseIf (InStr(value.ToString, "11+")) Then
                dd = 1100
            ElseIf (InStr(value.ToString, "3")) Then
                dd = 3
            ElseIf (InStr(value.ToString, "4")) Then
                dd = 4
            ElseIf (InStr(value.ToString, "5")) Then
                dd = 5
            ElseIf (InStr(value.ToString, "6")) Then
                dd = 6
            ElseIf (InStr(value.ToString, "7")) Then
                dd = 7
            ElseIf (InStr(value.ToString, "8")) Then
                dd = 8
            ElseIf (InStr(value.ToString, "9")) Then
                dd = 9
            ElseIf (InStr(value.ToString, "10")) Then
                dd = 10
            Else

            End If
hz:
            ' gs is set to the last index of the list picked by the suffix combo. "全部后缀" selects
            ' the merged syrq list.
            If (Form1.Combohz.Text = ".com") Then
                gs = Form1.comrq.Items.Count - 1
            End If
            If (Form1.Combohz.Text = ".net") Then
                gs = Form1.netrq.Items.Count - 1
            End If
            If (Form1.Combohz.Text = ".org") Then
                gs = Form1.orgrq.Items.Count - 1
            End If
            If (Form1.Combohz.Text = ".co") Then
                gs = Form1.corq.Items.Count - 1
            End If
            If (Form1.Combohz.Text = ".cc") Then
                gs = Form1.ccrq.Items.Count - 1
            End If
            If (Form1.Combohz.Text = ".biz") Then
                gs = Form1.bizrq.Items.Count - 1
            End If
            If (Form1.Combohz.Text = ".info") Then
                gs = Form1.inforq.Items.Count - 1
            End If
            If (Form1.Combohz.Text = ".cn") Then
                gs = Form1.cnrq.Items.Count - 1
            End If
            If (Form1.Combohz.Text = ".com.cn") Then
                gs = Form1.comcnrq.Items.Count - 1
            End If
            If (Form1.Combohz.Text = "全部后缀") Then
                gs = Form1.syrq.Items.Count - 1
            End If
            For ss = 0 To gs
                ' This is the same "contains 000" throttle as in ymhouqu. It scrolls near the end,
                ' refreshes the count in the header and pumps messages.
                If (InStr(ss, "000")) Then
                    If (Form1.ListView1.Items.Count > 15) Then
                        Form1.ListView1.Items(Form1.ListView1.Items.Count - 10).EnsureVisible()
                    End If
                    Form1.ListView1.Columns(1).Text = "域名  【" & Form1.ListView1.Items.Count & "】"
                    Application.DoEvents()
                End If


                yuming = ""
                If (Form1.Combohz.Text = ".com") Then
                    yuming = Form1.comrq.Items(ss)
                End If
                If (Form1.Combohz.Text = ".net") Then
                    yuming = Form1.netrq.Items(ss)
                End If
                If (Form1.Combohz.Text = ".org") Then
                    yuming = Form1.orgrq.Items(ss)
                End If
                If (Form1.Combohz.Text = ".co") Then
                    yuming = Form1.corq.Items(ss)
                End If
                If (Form1.Combohz.Text = ".cc") Then
                    yuming = Form1.ccrq.Items(ss)
                End If
                If (Form1.Combohz.Text = ".info") Then
                    yuming = Form1.inforq.Items(ss)
                End If
                If (Form1.Combohz.Text = ".biz") Then
                    yuming = Form1.bizrq.Items(ss)
                End If
                If (Form1.Combohz.Text = ".cn") Then
                    yuming = Form1.cnrq.Items(ss)
                End If
                If (Form1.Combohz.Text = ".com.cn") Then
                    yuming = Form1.comcnrq.Items(ss)
                End If
                If (Form1.Combohz.Text = "全部后缀") Then
                    yuming = Form1.syrq.Items(ss)
                End If
                If (InStr(value.ToString, "所有")) Then
                    ' Only the label before the first dot is kept for the keyword filter.
                    mingcheng = Split(yuming, ".")(0)
                    GoTo gaoji
                End If


                ' pingy returns the whole domain or "". With "内", a result is turned into "py"
                ' only when its label is shorter than 7 characters. Without "内", any non-empty
                ' result (longer than 3 characters) becomes "py". Anything else stays unequal to
                ' "py" and is rejected.
                If (InStr(value.ToString, "拼音")) Then
                    geshum = ""
                    geshum = pingy(yuming)
                    If (InStr(value.ToString, "内")) Then
                        If (InStr(geshum, ".")) Then
                            Dim gs1() As String = Split(geshum, ".")
                            If (Len(gs1(0)) < 7) Then
                                geshum = "py"
                            End If

                        End If

                    Else
                        If (Len(geshum) > 3) Then
                            geshum = "py"
                        End If
                    End If

                ElseIf (InStr(yuming, "-")) Then
                    geshum = "-"

                ElseIf (InStr(value.ToString, "全部")) Then
                    geshum = "qb"
                Else
                    ' Otherwise geshu's class string is compared with mima. For example, "abc.com"
                    ' gives "1||0||0", which matches a "字母" option.
                    geshum = geshu(yuming)
                End If

                myok = True
                yuming1 = Split(yuming, ".")
                mingcheng = yuming1(0)

                '''''''''''''''''处理网址长度begin

                If (dd < 11) Then
                    ' dd values below 11 need an exact label length. With dd 5, "abcde.com" passes
                    ' and "abcd.com" fails.
                    If (Len(mingcheng) <> dd) Then
                        myok = False
                    End If
                Else
                    ' The jumps in this block land on the label straight after it, so they behave
                    ' the same as falling through.
                    If (dd = 600) Then
                        If (Len(mingcheng) < 6) Then

                            myok = False
                            GoTo next1
                        End If
                    End If

                    If (dd = 700) Then
                        If (Len(mingcheng) > 6) Then
                            myok = False
                            GoTo next1
                        End If
                    End If

                    If (dd = 800) Then
                        If (Len(mingcheng) < 8) Then
                            myok = False
                            GoTo next1
                        End If
                    End If

                    If (dd = 1100) Then
                        If (Len(mingcheng) < 11) Then
                            myok = False

                        End If
                    End If

                End If
next1:
                '''''''''''''''''''''''''''''''''''''处理网址长度结束

                If ((myok = False) Or (geshum <> mima)) Then
                    ' A name is rejected when its length rule failed or its class differs from the
                    ' option's target.
                    GoTo mmm
                End If

gaoji:
                ''''''''''''''''''''''''''''''''''''高级筛选开始
                If (Form1.xuangjz.Text <> "") Then

                    If (Form1.xuankaitou.Checked = True) Then
                        ' When the keyword box is not empty, each checked box (starts with, ends
                        ' with, contains) must pass. Checking more than one therefore narrows the
                        ' results.
                        If (Mid(mingcheng, 1, Len(Trim(Form1.xuangjz.Text))) <> Form1.xuangjz.Text) Then
                            GoTo mmm
                        End If
                    End If

                    If (Form1.xuanjiewei.Checked = True) Then
                        If (Right(mingcheng, Len(Trim(Form1.xuangjz.Text))) <> Form1.xuangjz.Text) Then
                            GoTo mmm
                        End If
                    End If

                    If (Form1.xuanbaohan.Checked = True) Then
                        If (InStr(mingcheng, Trim(Form1.xuangjz.Text)) = 0) Then
                            GoTo mmm
                        End If
                    End If
                End If
                ''''''''''''''''''''''''''''''''''''高级筛选结束

                Dim cdd As Integer
                ' The length column counts the trimmed text before the first dot; for example,
                ' "abc.com" gives 3.
                cdd = 0
                If (InStr(yuming, ".")) Then
                    Dim lc() As String = Split(yuming, ".")
                    cdd = Len(Trim(lc(0)))
                Else
                    cdd = Len(Trim(yuming))
                End If

                fu = New ListViewItem()

                With fu
                    ' The row number is the current row count plus one. Column 1 holds the domain
                    ' and column 2 its length, columns 3 to 9 hold ".." placeholders, column 10
                    ' holds the time, and column 11 holds one more placeholder.
                    .Text = Form1.ListView1.Items.Count + 1
                    .SubItems.Add(yuming)
                    .SubItems.Add(cdd)
                    .SubItems.Add("..")
                    .SubItems.Add("..")
                    .SubItems.Add("..")
                    .SubItems.Add("..")
                    .SubItems.Add("..")
                    .SubItems.Add("..")
                    .SubItems.Add("..")
                    .SubItems.Add(shijian1 & "凌晨")
                    .SubItems.Add("..")

                End With

                ' Turning off the item style lets later code colour single subitems on their own.
                Form1.ListView1.Items.Add(fu).UseItemStyleForSubItems = False

mmm:


            Next
' Reached only from the short-option jump, and it moves on to the next selected option.
ll:
        Next
        If (Form1.ListView1.Items.Count > 0) Then
            Form1.ListView1.Items(0).EnsureVisible()
        End If

        ' Resets the button, busy indicator and timer, and writes the final row count into the
        ' domain column header.
        Form1.Buttonsx.Text = "开始筛选"
        Form1.sdeng6.Visible = False
        Form1.Timer3.Enabled = False
        Form1.ListView1.Columns(1).Text = "域名  【" & Form1.ListView1.Items.Count & "】"

        Return ""
    End Function


    ''' <summary>
    ''' Classifies the characters of the label before the first dot as ASCII letters, digits, or
    ''' anything else. Each count is collapsed to 0 or 1 and joined as "L||D||O". When more than one
    ''' class is present the result is "za". So "abc" gives "1||0||0", "123" gives "0||1||0", "a1"
    ''' gives "za", and an empty label gives "0||0||0".
    ''' </summary>
    Public Function geshu(ByVal yuming As String) As String
        Dim javs(3) As Integer, sstr As String

        Dim ym() As String = Split(Trim(yuming), ".")

        Dim bb As String = ym(0)
        Dim l As Integer = Len(bb)
        Dim i As Integer
        Dim zf As Integer
        For i = 1 To l
            zf = Asc(Mid(bb, i, 1))
            If ((zf >= 65 AndAlso zf <= 90) OrElse (zf >= 97 AndAlso zf <= 122)) Then
                javs(0) += 1
            ElseIf (zf >= 48 AndAlso zf <= 57) Then
                javs(1) += 1
            Else
                javs(2) += 1

            End If
        Next
        If (javs(0) > 0) Then
            javs(0) = 1
        End If
        If (javs(1) > 0) Then
            javs(1) = 1
        End If
        If (javs(2) > 0) Then
            javs(2) = 1
        End If

        sstr = javs(0) & "||" & javs(1) & "||" & javs(2)
        If (javs(0) + javs(1) + javs(2) > 1) Then
            sstr = "za"
        End If

        Return sstr


    End Function

    ''' <summary>
    ''' Returns the full input when it passes a pinyin-like test, and "" otherwise. Only dotted
    ''' inputs longer than 6 characters with a letters-only label are checked. The label must not
    ''' end in a listed consonant, its first two letters must contain a listed opening pair, it must
    ''' contain none of the listed disallowed pairs, and its first four letters must contain a
    ''' listed syllable. Example: "haohao.com" ends in 'o', starts with "ha", contains no disallowed
    ''' pair, and "haoh" contains "ha", so it is returned. "haohaob.com" ends in 'b' and returns "".
    ''' </summary>
    Public Function pingy(ByVal ymm As String) As String

        Dim ss As String = ""
        If (Len(ymm) > 6 And InStr(ymm, ".")) Then

            Dim ym() As String = Split(ymm, ".")
            Dim yuming As String = ym(0)

            If (geshu(ymm) = "1||0||0") Then

                Dim yuyinb() As String = Split("b,c,d,f,h,j,k,l,m,p,q,r,s,t,w,x,y,z", ",")
                Dim a, b, c, d As Integer
                For a = 0 To UBound(yuyinb)
                    ' The jump to the inner tests happens only on the last pass, after no
                    ' consonant matched the last letter.
                    If (InStr(Right(yuming, 1), yuyinb(a))) Then
                        GoTo pipei
                    End If
                    If (a >= UBound(yuyinb)) Then


                        Dim yuyin() As String = Split("ai,ao,an,ba,be,bi,bo,bu,ca,ce,ch,ci,co,cu,da,de,di,do,du,er,fa,fe,fo,fu,ga,ge,gi,go,gu,ha,he,ho,hu,ji,ju,ka,ke,ko,ku,la,li,lo,lu,ma,me,mi,mo,mu,na,ne,ni,no,nu,ou,pa,pe,pi,po,pu,qi,qo,qu,re,ri,ro,ru,sa,se,sh,si,so,su,ta,te,th,ti,to,tu,wa,we,wi,wo,wu,xi,xu,ya,ye,yi,yo,yu,za,ze,zh,zi,zo,zu", ",")
                        For b = 0 To UBound(yuyin)
                            If (InStr(Left(yuming, 2), yuyin(b))) Then

                                Dim yuyinaaa As String = "oe,oi,hi,ia,ei,qa,ja,xa,nu,au,eu,fi,au,eu,ss,ses,ua,ea,ae,ue,ar,er,xo,eo,jo,qo,uo,io,aa,bb,cc,dd,ee,ff,gg,v,hh,jj,kk,ll,qq,ww,ee,rr,tt,yy,uu,ii,oo,pp,zz,xx,cc,vv,bb,nn,mm,ml,mk,kj,mf,mb,mc,md,mh,mg,mn,mp,mq,mr,ms,mt,mw,mx,my,mz,pm,pl,pk,pj,pf,pb,pc,pd,ph,pg,pn,pq,pr,ps,pt,pw,px,py,pz,qp,qm,ql,qk,qj,qf,qb,qc,qd,qh,qg,qn,qr,qs,qt,qw,qx,qy,qz,rq,rp,rl,rm,rk,rj,rf,rb,rc,rd,rh,rg,rn,rs,rt,rw,rx,ry,rz,tr,tq,tp,tl,tv,tm,tk,tj,tf,tb,tc,td,th,tg,tn,ts,tw,tx,ty,tz,wt,wr,wq,wp,wl,wm,wk,wj,wf,wb,wc,wd,wh,wg,wn,ws,wx,wi,wy,wz,com,bc,bd,bf,bg,bh,bj,bk,bl,bm,bn,bp,bq,br,bt,bs,bw,bx,by,bz,fw,ft,fr,fq,fp,fl,fm,fk,fj,fb,fc,fd,fh,fg,fn,fs,fx,fy,fz,hf,hb,hc,hd,hg,hj,hk,hl,hm,hn,hp,hq,hr,hs,ht,hw,hx,hy,hz,jf,jb,jc,jd,jh,jg,jk,jl,jm,jn,jp,jq,jr,js,jt,jw,jx,jy,jz,kj,kf,kb,kc,kd,kh,kg,kl,km,kn,kp,kq,kr,ks,kt,kw,kx,ky,kz,lk,lj,lf,lb,lc,ld,lh,lg,lm,ln,lp,lq,lr,ls,lt,lw,lx,ly,lz,xw,xt,xr,xq,xp,xl,xm,xk,xj,xf,xb,xc,dl,dk,dj,df,db,dc,dm,dh,dg,dn,dp,dq,dr,ds,dt,dw,dx,dy,dz,xd,xh,xg,xn,xs,xy,xz,yw,yt,yr,yq,yp,yl,ym,yk,yj,yf,yb,yc,yd,yh,yg,yn,ys,yx,yz,zw,zt,zr,zq,zp,zl,zm,zk,zj,zf,zb,zc,zd,zg,zn,zs,zx,zy,cw,ct,ci,cr,cq,cp,cl,cm,ck,cj,cf,cb,cc,cd,cg,cn,cs,cx,cy,sr,sq,sp,sl,sm,sk,sj,sf,sb,sc,sd,sg,sn,st,sw,sx,sy,sz"
                                Dim yuyin1() As String = Split(yuyinaaa, ",")

                                For c = 0 To UBound(yuyin1)
                                    If (InStr(yuming, yuyin1(c))) Then
                                        GoTo pipei
                                    End If
                                    If (c >= UBound(yuyin1)) Then

                                        Dim pinyin As String = "ka,kai,kan,kang,kao,ke,ken,keng,kong,kou,ku,kua,kuai,kuan,kuang,kui,kun,kuo,la,lai,lan,lang,lao,le,lei,leng,li,lia,lian,liang,liao,lie,lin,ling,liu,long,lou,lu,luan,lun,luo,ma,mai,man,mang,mao,me,mei,men,meng,mi,mian,miao,mie,min,ming,miu,mo,mou,mu,na,nai,nan,nang,nao,ne,nei,nen,neng,ni,nian,niang,niao,nie,nin,ning,niu,nong,nu,nuu,nuan,nuue,nuo,pa,pai,pan,pang,pao,pei,pen,peng,pi,pian,piao,pie,pin,ping,po,pou,pu,qi,qia,qian,qiang,qiao,qie,qin,qing,qiong,qiu,qu,quan,que,qun,fa,fan,fang,fei,fen,feng,fou,fu,ga,gai,gan,gang,gao,ge,gei,gen,geng,gong,gou,gu,gua,guai,guan,guang,gui,gun,guo,ha,hai,han,hang,hao,he,hei,hen,heng,hong,hou,hu,hua,huai,huan,huang,hui,hun,huo,ji,jia,jian,jiang,jiao,jie,jin,jing,jiong,jiu,ju,juan,jue,jun,ran,rang,rao,re,ren,reng,ri,rong,rou,ru,ruan,rui,run,ruo,sa,sai,san,sang,sao,se,sen,seng,sha,shai,shan,shang,shao,she,shei,shen,sheng,shi,shou,shu,shua,shuai,shuan,shuang,shui,shun,shuo,si,song,sou,su,suan,sui,sun,suo,ta,tai,tan,tang,tao,te,teng,ti,tian,tiao,tie,ting,tong,tou,tu,tuan,tui,tun,tuo,wa,wai,wan,wang,wei,wen,weng,wo,wu,xi,xia,ai,an,ang,ao,ba,bai,ban,bang,bao,bei,ben,beng,bi,bian,biao,bie,bin,bing,bo,bu,ca,cai,can,cang,cao,ce,cen,ceng,cha,chai,chan,chang,chao,che,chen,cheng,chi,chong,chou,chu,chuai,chuan,chuang,chui,chun,chuo,ci,cong,cou,cu,cuan,cui,cun,cuo,da,dai,dan,dang,dao,de,dei,deng,di,dian,diao,die,ding,diu,dong,dou,du,duan,dui,dun,duo,en,er,xian,xiang,xiao,xie,xin,xing,xiong,xiu,xu,xuan,xue,xun,ya,yai,yan,yang,yao,ye,yi,yin,ying,yong,you,yu,yuan,yue,yun,za,zai,zan,zang,zao,ze,zei,zen,zeng,zha,zhai,zhan,zhang,zhao,zhe,zhei,zhen,zheng,zhi,zhong,zhou,zhu,zhua,zhuai,zhuan,zhuang,zhui,zhun,zhuo,zi,zong,zou,zu,zuan,zui,zun,zuo"
                                        Dim yuyin2() As String = Split(pinyin, ",")

                                        For d = 0 To UBound(yuyin2)
                                            If (InStr(Left(yuming, 4), yuyin2(d))) Then
                                                GoTo c1
                                            End If
                                        Next

                                        GoTo pipei
                                    End If
                                Next

                                GoTo c1
                            End If
                        Next

                        GoTo pipei

                    End If

                Next
c1:
                ss = ymm
            End If
pipei:
        End If

        Return ss
    End Function


    ''' <summary>
    ''' Builds one name of length c. Positions listed in xinhao or xinhao1 copy the template
    ''' character, and other positions take a random character from the pool a. Positions 10 and up
    ''' are looked up in the separate xinhao1 list so that a single-digit position such as 1 is not
    ''' found inside "10". The Single index is rounded to an Integer. For a three-character pool,
    ''' values fall in [1,3) and round to 1, 2 or 3, so the middle character comes up about twice as
    ''' often as either end.
    ''' </summary>
    Public Sub GetRAN(ByVal a, ByVal c)
        Dim ss As String = ""

        Randomize()
        Dim aa As String = a & ""
        For i = 1 To c
            If (i > 9) Then
                If (InStr(xinhao1, i)) Then
                    ss = ss & Mid(Form1.shengchenggs.Text, i, 1)
                Else
                    ss = ss & Mid(aa, Rnd() * (Len(aa) - 1) + 1.0F, 1)
                End If
            Else
                If (InStr(xinhao, i)) Then
                    ss = ss & Mid(Form1.shengchenggs.Text, i, 1)
                Else
                    ss = ss & Mid(aa, Rnd() * (Len(aa) - 1) + 1.0F, 1)
                End If
            End If

        Next
        ' cf is every earlier name joined with no separator. A new name is dropped when it appears
        ' anywhere in that text, including inside a longer name or across the join of two names.
        If (InStr(cf, ss)) Then
            Exit Sub
        Else
            ' The name is also sorted into the suffix lists, under fenjiantxt's rules, before it
            ' is lowercased.
            fenjiantxt(ss)
            ss = LCase(ss)
        End If
        Dim geshu As Integer = 0
        ' The length column shows the length of the template's label, not of the generated name.
        If (InStr(Form1.shengchenggs.Text, ".")) Then
            Dim gs1() As String = Split(Form1.shengchenggs.Text, ".")
            geshu = Len(Trim(gs1(0)))
        Else
            geshu = Len(Trim(Form1.shengchenggs.Text))
        End If


        Dim fu As ListViewItem = New ListViewItem()
        ' The progress label refreshes when the row count's text contains "500", for example 500,
        ' 1500 or 5000.
        If (InStr(Form1.ListView1.Items.Count, "500")) Then
            Form1.ymshengchenglabel.Text = "生成中！..." & Form1.ListView1.Items.Count + 1
            My.Application.DoEvents()
        End If
        With fu
            .Text = Form1.ListView1.Items.Count + 1
            .SubItems.Add(ss)
            .SubItems.Add(geshu)
            .SubItems.Add("..")
            .SubItems.Add("..")
            .SubItems.Add("..")
            .SubItems.Add("..")
            .SubItems.Add("..")
            .SubItems.Add("..")
            .SubItems.Add("..")
            .SubItems.Add("..")
            .SubItems.Add("..")

        End With

        Form1.ListView1.Items.Add(fu).UseItemStyleForSubItems = False
        cf = cf & ss
    End Sub


    ''' <summary>
    ''' Clears the results and the shared state, then records every non-'*' template position as
    ''' fixed. For "ab**.com", positions 1, 2 and 5 to 8 are fixed and 3 and 4 are random. It then
    ''' calls GetRAN up to 100001 times, stopping once the row count reaches the requested number.
    ''' Dropped duplicates use up attempts, so fewer rows can result, and a non-numeric count gives
    ''' Val 0, which stops the loop at once.
    ''' </summary>
    Public Function plshencks()
        Form1.ListView1.Items.Clear()
        cf = ""
        xinhao = ""
        xinhao1 = ""
        shuju = ""
        For i = 1 To Len(Form1.shengchenggs.Text)
            If (Mid(Form1.shengchenggs.Text, i, 1) <> "*") Then

                If (i > 9) Then
                    xinhao1 = xinhao1 & "," & i
                Else
                    xinhao = xinhao & "," & i

                End If

            End If


        Next
        For ii = 0 To 100000

            If (Form1.ListView1.Items.Count >= Val(Form1.shengchengs.Text)) Then
                Exit For
            End If
            GetRAN(Form1.shengchengzf.Text, Len(Form1.shengchenggs.Text))

        Next
        Form1.ymshengchenglabel.Visible = False
        Form1.ListView1.Columns(1).Text = "域名  【" & Form1.ListView1.Items.Count & "】"
        Form1.sdeng6.Visible = False
        Form1.Timer3.Enabled = False
        Return ""
    End Function

    ''' <summary>
    ''' Records in zongbaocun have the form
    ''' "[[|*|name|*|url|*|caiji3|*|caiji4|*|start|*|end|*|caiji7|*|caiji8|*|encoding|*|True/False|*|]]".
    ''' shu picks the action: 0 rebuild the name list, 1 save or update, 2 delete, 3 fetch and cut
    ''' one page, 4 load the selected record, 5 validate the fields. Case 5 returns a message on the
    ''' first failed check and "" otherwise.
    ''' </summary>
    Public Function caijibaocun(ByVal shu As Int32)
        Dim zhi As String
        Dim cc As String
        Dim i As Integer

        caijibaocun = ""
        Select Case shu


            Case 0
                Form1.caijilist.Items.Clear()
                ' Piece 0 is the text before the first record. Pieces shorter than 20 characters
                ' are skipped, and the name is the text before the first field separator.
                If (InStr(zongbaocun, "[[|*|")) Then
                    Dim str() As String = Split(zongbaocun, "[[|*|")
                    For i = 1 To UBound(str)
                        If (Len(str(i)) < 20) Then
                            GoTo next1
                        End If
                        Dim str1() As String = Split(str(i), "|*|")
                        If (Len(Trim(str1(0))) > 0) Then


                            Form1.caijilist.Items.Add(str1(0))
                        End If
next1:
                    Next
                End If

                Exit Function
            Case 1
                dantiaobaocun = "[[|*|" & Form1.caiji1.Text & "|*|" & Form1.caiji2.Text & "|*|" & Form1.caiji3.Text & "|*|" & Form1.caiji4.Text & "|*|" & Form1.caiji5.Text & "|*|" & Form1.caiji6.Text & "|*|" & Form1.caiji7.Text & "|*|" & Form1.caiji8.Text & "|*|" & Form1.caijixz1.Text & "|*|" & Form1.caijixz2.Checked & "|*|]]"

                If (InStr(zongbaocun, "[[|*|" & Form1.caiji1.Text & "|*|")) Then
                    ' MsgBox returns OK as 1, and only OK continues.
                    zhi = MsgBox("已经存在！是否更新本条数据？", MsgBoxStyle.OkCancel, "本条数据存在！")
                    If (zhi = 1) Then
                        ' The old record is rebuilt from the whole name up to the first "|*|]]"
                        ' after it, so Replace swaps exactly that record.
                        Dim str() As String = Split(zongbaocun, "[[|*|" & Form1.caiji1.Text & "|*|")
                        Dim ss() As String = Split(str(1), "|*|]]")
                        cc = "[[|*|" & Form1.caiji1.Text & "|*|" & ss(0) & "|*|]]"

                        zongbaocun = Replace(zongbaocun, cc, dantiaobaocun)
                    Else
                        Exit Function
                    End If
                Else
                    ' A new record is appended with a trailing CR+LF, and the list is rebuilt from
                    ' the saved text.
                    zongbaocun = zongbaocun + dantiaobaocun + vbCrLf
                End If

                baocuntxt("data.txt", zongbaocun, False)
                caijibaocun(0)
            Case 2
                ' Delete finds the record the same way as update. Replace removes every identical
                ' copy and leaves the record's trailing CR+LF in place.
                If (InStr(zongbaocun, "[[|*|" & Form1.caiji1.Text & "|*|")) Then
                    zhi = MsgBox("是否确定本条数据？", MsgBoxStyle.OkCancel, "删除本条！")
                    If (zhi = 1) Then
                        Dim str() As String = Split(zongbaocun, "[[|*|" & Form1.caiji1.Text & "|*|")
                        Dim ss() As String = Split(str(1), "|*|]]")
                        cc = "[[|*|" & Form1.caiji1.Text & "|*|" & ss(0) & "|*|]]"
                        zongbaocun = Replace(zongbaocun, cc, "")

                    Else

                        Exit Function
                    End If


                    baocuntxt("data.txt", zongbaocun, False)
                    caijibaocun(0)
                End If
            Case 3
                Dim url As String
                cc = ""
                url = Form1.caiji2.Text
                ' A '*' in the URL marks a multi-page fetch. The multi-page box and both page
                ' fields must be filled in, and '*' is then replaced by the current value of
                ' caijishu.
                If (InStr(Form1.caiji2.Text, "*")) Then
                    If (Form1.caijixz2.Checked = False) Then

                        Form1.Panel4.Visible = True
                        Form1.caijiana.Text = "开始采集"
                        MsgBox("采集网址中带*号，表示需要多页采集,请【勾选多页采集】", MsgBoxStyle.OkOnly)
                        Exit Function
                    Else
                        If (Form1.caiji3.Text = "") Then

                            Form1.Panel4.Visible = True
                            Form1.caijiana.Text = "开始采集"
                            MsgBox("采集网址中带*号，表示需要多页采集，请【输入第几页-到-第几页】", MsgBoxStyle.OkOnly)
                            Exit Function

                        ElseIf (Form1.caiji4.Text = "") Then

                            Form1.Panel4.Visible = True
                            Form1.caijiana.Text = "开始采集"
                            MsgBox("采集网址中带*号，表示需要多页采集，请 【输入第几页-到-第几页】", MsgBoxStyle.OkOnly)
                            Exit Function

                        End If

                    End If
                    url = Replace(Form1.caiji2.Text, "*", caijishu)
                End If


                ' An encoding text other than these two leaves cc empty, so the marker test below
                ' fails.
                If (Form1.caijixz1.Text = "GBK2312") Then

                    cc = lobdotcnB(url)
                End If
                If (Form1.caijixz1.Text = "UTF-8") Then

                    cc = lobdotcnA(url)
                End If


                ' Both markers must occur in the page; if either is missing, the error label is
                ' shown and nothing is extracted.
                If (InStr(cc, Form1.caiji5.Text) = 0 Or InStr(cc, Form1.caiji6.Text) = 0) Then

                    Form1.caijijcuowu.Visible = True
                    Form1.caijiana.Text = "开始采集"
                    Exit Function

                End If
                ' Takes the text after the first start marker up to the first end marker after it.
                ' For a page "x<ul>A</ul>y" with markers "<ul>" and "</ul>", huoqutxt receives
                ' "A".
                Dim hh() As String = Split(cc, Form1.caiji5.Text)
                Dim ss() As String = Split(hh(1), Form1.caiji6.Text)

                Form1.huoqutxt(ss(0), 1)

                Exit Function
            Case 4


                If (InStr(zongbaocun, "[[|*|" & Form1.caijilist.Items.Item(Form1.caijilist.SelectedIndex) & "|*|")) Then
                    Dim sst() As String = Split(zongbaocun, "[[|*|" & Form1.caijilist.Items.Item(Form1.caijilist.SelectedIndex) & "|*|")
                    ' A record with no field separator after the name is left unloaded.
                    If (InStr(sst(1), "|*|") = 0) Then
                        Exit Function
                    End If
                    ' The split takes the whole name with its "|*|", so dfd(0) is empty and the
                    ' fields start at index 1. dfd(9) is "True" or "False" and converts to Boolean.
                    Dim dfd() As String = Split("|*|" & sst(1), "|*|")

                    Form1.caiji1.Text = Form1.caijilist.Items.Item(Form1.caijilist.SelectedIndex)
                    Form1.caiji2.Text = dfd(1)
                    Form1.caiji3.Text = dfd(2)
                    Form1.caiji4.Text = dfd(3)
                    Form1.caiji5.Text = dfd(4)
                    Form1.caiji6.Text = dfd(5)
                    Form1.caiji7.Text = dfd(6)
                    Form1.caiji8.Text = dfd(7)
                    Form1.caijixz1.Text = dfd(8)

                    Form1.caijixz2.Checked = dfd(9)
                End If
                Exit Function


            Case 5

                ' Checks run in order and stop at the first failure. Along the way, fields are
                ' normalised in place: a scheme is added to the URL, a trailing "|" is added to
                ' caiji7 and caiji8, and reversed page numbers are swapped.
                If (Trim(Form1.caiji1.Text) = "") Then
                    caijibaocun = "请输入采集名称"
                    Exit Function
                End If
                If (Trim(Form1.caijixz1.Text) = "") Then
                    caijibaocun = "请选择编码"
                    Exit Function
                End If
                If (Trim(Form1.caiji2.Text) = "") Then
                    caijibaocun = "请输入采集网址"
                    Exit Function
                ElseIf (InStr(Form1.caiji2.Text, ".") And InStr(Form1.caiji2.Text, "http://") = 0 And InStr(Form1.caiji2.Text, "https://") = 0) Then
                    Form1.caiji2.Text = "http://" & Form1.caiji2.Text
                ElseIf (InStr(Form1.caiji2.Text, ".") = 0) Then
                    caijibaocun = "采集网址输入错误，请更改"
                    Exit Function
                End If
                If (InStr(Form1.caiji2.Text, "*")) Then
                    If (Form1.caiji3.Text = "" Or Form1.caiji4.Text = "" Or Form1.caijixz2.Checked <> True) Then

                        caijibaocun = "采集地址中带（通配符*号），请勾选多页采集，并输入第几页-到-第几页！"
                        Exit Function

                    ElseIf (IsNumeric(Form1.caiji3.Text) <> True) Then
                        Form1.caiji3.Text = ""
                        caijibaocun = "从第几页，只能为数字！"
                        Exit Function

                    ElseIf (IsNumeric(Form1.caiji4.Text) <> True) Then
                        Form1.caiji4.Text = ""

                        caijibaocun = "到-第几页，只能为数字！"
                        Exit Function
                    End If

                Else
                    ' In this branch the URL contains no '*', so a checked multi-page box always
                    ' returns the first message.
                    If (Form1.caijixz2.Checked = True) Then
                        If (InStr(Form1.caiji2.Text, "*") = 0) Then

                            caijibaocun = "您勾选了多页采集，请在【采集地址中】输入换页（通配符*）"
                            Exit Function

                        ElseIf (Form1.caiji3.Text = "" Or Form1.caiji4.Text = "") Then
                            caijibaocun = "您勾选了多页采集，请添加从第几页-到-第几页，只能为数字"
                            Exit Function

                        End If
                    End If

                End If
                If (Trim(Form1.caiji5.Text) = "") Then
                    caijibaocun = "请输入采集开始部分（源码）"
                    Exit Function
                End If

                If (Trim(Form1.caiji6.Text) = "") Then
                    caijibaocun = "请输入采集结束部分（源码）"
                    Exit Function
                End If

                If (Trim(Form1.caiji7.Text) <> "") Then

                    If (InStr(Form1.caiji7.Text, "|") = 0) Then
                        Form1.caiji7.Text = Trim(Form1.caiji7.Text) & "|"
                    End If
                End If
                If (Trim(Form1.caiji8.Text) <> "") Then

                    If (InStr(Form1.caiji8.Text, "|") = 0) Then
                        Form1.caiji8.Text = Trim(Form1.caiji8.Text) & "|"
                    End If
                End If
                ' Val of an empty field is 0. From 5 to 2 becomes 2 to 5.
                If (Val(Form1.caiji3.Text) > Val(Form1.caiji4.Text)) Then
                    Dim zhong As Int32

                    zhong = Val(Form1.caiji3.Text)
                    Form1.caiji3.Text = Form1.caiji4.Text
                    Form1.caiji4.Text = zhong
                End If

        End Select


    End Function

    ''' <summary>
    ''' Reads the whole file as system ANSI text. A missing file gives "".
    ''' </summary>
    Public Function duqutxt(ByVal weizhi As String)
        Dim display As String = ""
        If (System.IO.File.Exists(weizhi)) Then
            Dim file As FileStream
            file = New FileStream(weizhi, FileMode.Open)
            Dim sr As StreamReader
            sr = New StreamReader(file, System.Text.Encoding.Default)
            display = sr.ReadToEnd
            sr.Close()
            file.Close()
        End If

        duqutxt = display


    End Function

    ''' <summary>
    ''' Mode 1 asks to upgrade and, on Yes, switches panels and selects tab 2. Mode 2 shows the
    ''' limit message in a box and in two labels. Mode 3 starts Timer7. Other values do nothing.
    ''' </summary>
    Public Sub mcgbx(ByVal zhi As Integer)

        If (zhi = 1) Then
            If (MessageBox.Show("临时会员限制，请升级会员！谢谢！", "", MessageBoxButtons.YesNo) = System.Windows.Forms.DialogResult.No) Then

            Else

                Form1.Panel5.Visible = False
                Form1.Panel6.Visible = True
                Form1.tb1.SelectedIndex = 2
            End If
        ElseIf (zhi = 2) Then
            MsgBox("临时会员，限制显示完整域名【..123.com】！")
            Form1.Label45.Text = "临时会员，限制显示完整域名,点击升级！"
            Form1.Label46.Text = "临时会员，限制显示完整域名,点击升级！"
        ElseIf (zhi = 3) Then

            Form1.Timer7.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Resets the counters and every suffix list plus syrq, and disables the filter button until
    ''' ymhouqu enables it again.
    ''' </summary>
    Public Sub chushihua()
        Form1.cnrqs.Text = "0"
        Form1.comrqs.Text = "0"
        Form1.netrqs.Text = "0"
        Form1.orgrqs.Text = "0"
        Form1.inforqs.Text = "0"
        Form1.cccorqs.Text = "0"


        Form1.cnrq.Items.Clear()
        Form1.comcnrq.Items.Clear()
        Form1.comrq.Items.Clear()
        Form1.netrq.Items.Clear()
        Form1.orgrq.Items.Clear()
        Form1.corq.Items.Clear()
        Form1.ccrq.Items.Clear()
        Form1.bizrq.Items.Clear()
        Form1.inforq.Items.Clear()


        Form1.syrq.Items.Clear()

        Form1.Buttonsx.Enabled = False
    End Sub


    ''' <summary>
    ''' Blanks every column from index 2 onward in every row, keeping the row number and the domain.
    ''' Returns "1".
    ''' </summary>
    Public Function listview1qk()
        For i = 2 To Form1.ListView1.Columns.Count - 1

            For j = 0 To Form1.ListView1.Items.Count - 1

                Form1.ListView1.Items(j).SubItems(i).Text = ""

            Next
        Next
        Return "1"
    End Function

    ''' <summary>
    ''' On Yes, starts Timer3 and pumps messages ten times at 150 ms, about 1.5 seconds, before
    ''' clearing. Returns 1 when the rows are cleared and 0 when the user cancels.
    ''' </summary>
    Public Function qinkong()
        Dim yz As Int32 = 0
        If (MessageBox.Show("确定执行？会清空现有的【" & Form1.ListView1.Items.Count & "条】域名结果！", "", MessageBoxButtons.YesNo) = System.Windows.Forms.DialogResult.No) Then
            yz = 0
        Else
            Form1.Timer3.Enabled = True


            For i = 1 To 10
                Thread.Sleep(150)
                Application.DoEvents()

            Next
            Form1.ListView1.Items.Clear()
            Form1.kaishian.Text = "开 始 查 询"
            yz = 1
        End If
        Return yz
    End Function


    ''' <summary>
    ''' Returns 0 for an empty denglvhy, 3 when Val is above 0, and 2 otherwise, including
    ''' non-numeric text, which Val reads as 0. Both "5" and "0.5" give 3, because the
    ''' greater-than-0 test comes first.
    ''' </summary>
    Public Function tongk()
        Dim qq As Int32 = 0

        If (denglvhy = "") Then
            qq = 0

        ElseIf (Val(denglvhy) > 0) Then
            qq = 3
        ElseIf (Val(denglvhy) < 1) Then

            qq = 2
        End If
        Return qq
    End Function
    ''' <summary>
    ''' Returns at once for tongk 3. Otherwise each of the seven counters above 10 is set to the row
    ''' count minus one and tallied. Only when all seven were over (a tally above 6) does it stop
    ''' Timer5, reset the button and show the upgrade prompt.
    ''' </summary>
    Public Function xxzzz()
        Dim zhids As Integer = 0
        If (tongk() = 3) Then
            tirm5 = 1
            Return ""
        End If
        If (count > 10) Then
            count = Form1.ListView1.Items.Count - 1
            zhids += 1
        End If

        If (cxshu > 10) Then
            cxshu = Form1.ListView1.Items.Count - 1
            zhids += 1
        End If

        If (prshu > 10) Then
            prshu = Form1.ListView1.Items.Count - 1
            zhids += 1
        End If

        If (beianshu > 10) Then
            beianshu = Form1.ListView1.Items.Count - 1
            zhids += 1
        End If

        If (baidushu > 10) Then
            baidushu = Form1.ListView1.Items.Count - 1
            zhids += 1
        End If

        If (bdzsflshu > 10) Then
            bdzsflshu = Form1.ListView1.Items.Count - 1
            zhids += 1
        End If

        If (quanzshu > 10) Then

            quanzshu = Form1.ListView1.Items.Count - 1
            zhids += 1
        End If
        If (zhids > 6) Then

            Form1.kaishian.Text = "开 始 查 询"
            Form1.Timer5.Enabled = False
            Call mcgbx(1)
        End If

        Return ""
    End Function

    ''' <summary>
    ''' Concatenates fixed fragments into one of four addresses for zhi 1 to 4, all starting with
    ''' the same scheme prefix. Any other value returns "11".
    ''' </summary>
    Public Function lianja(ByVal zhi As Integer)
        Dim lj As String = "11", f1, f2, f3, f4, f5, f6, f7, f8, f9, f10, f11, f12, f13, f14, f15, f16, f17, url As String
        f1 = "ht"
        f2 = "tp:"
        f3 = "//"
        f4 = "www."
        f5 = "sam"
        f6 = "ple"
        f7 = "site.example"
        f8 = ".com"
        f9 = "203.0"
        f10 = ".113."
        f11 = "101/be"
        f12 = "ianX/6"
        f13 = "0.asp"
        f14 = "zhi"
        f15 = "dao."
        f16 = "jet"
        f17 = "name"

        url = f1 & f2 & f3
        If (zhi = 1) Then
            lj = url & f4 & f5 & f6 & f7
        End If
        If (zhi = 2) Then
            lj = url & f9 & f10 & f11 & f12 & f13
        End If
        If (zhi = 3) Then
            lj = url & f4 & f17 & f16 & f8
        End If
        If (zhi = 4) Then
            lj = url & f14 & f15
        End If
        Return lj
    End Function

    ''' <summary>
    ''' Returns the stored link for zhi 1 to 4, and "11" otherwise.
    ''' </summary>
    Public Function lianj(ByVal zhi As Integer)
        Dim lj As String = "11"

        If (zhi = 1) Then lj = cgljie
        If (zhi = 2) Then lj = banx
        If (zhi = 3) Then lj = namej
        If (zhi = 4) Then lj = zhidao
        Return lj
    End Function
    ''' <summary>
    ''' Expects "a|*|b" with at least two parts. It passes a message built from both parts, and the
    ''' trimmed first part as the second argument. With fewer parts, indexing ym1(1) throws.
    ''' </summary>
    Public Sub youjiann(ByVal zhi As String)
        Dim ym1() As String = Split(zhi, "|*|")
        youjianf.youjian("您的草根工具账号：" & ym1(0) & " 密码: " & ym1(1) & "请牢记！", Trim(ym1(0)))
    End Sub

    ''' <summary>
    ''' Resolves the host through DNS. The loop overwrites Ip, so the last address in AddressList is
    ''' returned. Any failure returns "".
    ''' </summary>
    Public Function zhuanIP(ByVal url)

        Dim Ip As String = ""
        Try

            Dim Ip_info As System.Net.IPHostEntry = System.Net.Dns.GetHostEntry(Trim(url))
            For i As Integer = 0 To Ip_info.AddressList.Length - 1
                Ip = Ip_info.AddressList(i).ToString
            Next
        Catch ex As Exception
        End Try
        Return Ip

    End Function


#Region "定义 API 函数"

    'API函数声明 
    Public Declare Function SendMessage Lib "user32" Alias "SendMessageA" (ByVal hwnd As Integer, ByVal wMsg As Integer, ByVal wParam As Integer, ByVal lParam As Integer) As Integer
    Public Declare Sub ReleaseCapture Lib "User32" Alias "ReleaseCapture" ()

    ''' <summary>
    ''' The region handle returned here is what SetWindowRgn takes as hRgn.
    ''' </summary>
    Public Declare Function CreateRoundRectRgn Lib "gdi32" Alias "CreateRoundRectRgn" (ByVal X1 As Integer, ByVal Y1 As Integer, ByVal X2 As Integer, ByVal Y2 As Integer, ByVal X3 As Integer, ByVal Y3 As Integer) As Integer

    Public Declare Function SetWindowRgn Lib "user32" Alias "SetWindowRgn" (ByVal hwnd As IntPtr, ByVal hRgn As Integer, ByVal bRedraw As Boolean) As Integer

#End Region

End Module
