Imports System.Text
Imports Microsoft.Win32
''' <summary>
''' Logs a user in against a remote service and checks that a paid account is being used on its
''' registered machine, by matching the reply against this computer's network adapter, C: volume
''' serial and processor identifiers. It also keeps the user name and password in data.txt for the
''' next start. dva reads the saved pair from data.txt, packs it into hyhao and starts dlv on a
''' worker thread. dlv calls denglv, passes the returned status to Form1 through zhuxian, then calls
''' rjgengxin, which builds its paths from the cgljie value that denglv may have just filled. ci is
''' the shared table of messages, file names and address pieces used throughout.
''' </summary>
Module denglvbufen
    '登陆：//
    Public zongbaocun As String = ""


    ''' <summary>
    ''' Reset to "0" on every denglv call and replaced by the text after "是否过期" only when the
    ''' hardware match succeeds.
    ''' </summary>
    Public denglvhy As String = ""
    ''' <summary>
    ''' denglv sets this to 499 when the remaining-day value is 1 or more, or when the hardware
    ''' match succeeds, and to 50 for an expired or free account.
    ''' </summary>
    Public csu As Integer = 50
    ''' <summary>
    ''' denglv declares its own local ztai, so its status result is returned rather than stored
    ''' here.
    ''' </summary>
    Public ztai As String = ""
    ''' <summary>
    ''' Holds "user|*|password|*|" as built by dva; dlv uses it only when it contains "@".
    ''' </summary>
    Public hyhao As String = ""
    Public gengxindizhi As String = ""
    Public beiandizhi As String = ""
    Public shipindizhi As String = ""
    ''' <summary>
    ''' Maps an index from 0 to 22 to a fixed text; any other index gives "". Only cases 2, 3 and 4
    ''' splice in hua or hua2, and cases 12 and 13 return the current cgljie and godalj.
    ''' </summary>
    Function ci(ByVal index As Integer, ByVal hua As String, hua2 As String)
        Dim output As Object
        output = ""
        Select Case index
            Case 0
                output = "终身会员，永久开通！"
            Case 1
                output = "您的会员已经到期！"
            Case 2

                ' Example: hua "a@b" with hua2 "30" gives "用户名：a@b  剩余时间:30 天", while an hua2
                ' already holding the lifetime or expired message is shown as is.
                If InStr(hua2, "到期") <> 0 Or InStr(hua2, "终身") <> 0 Then
                    output = "用户名：" + hua + "  " + hua2
                Else
                    output = "用户名：" + hua + "  剩余时间:" + hua2 + " 天"
                End If
            Case 3
                output = "您好！" + hua + " 正式会员，请到【注册的电脑】使用！ "
            Case 4
                ' "ceshi" marks the built-in test account that dlv falls back to.
                If InStr(hua, "ceshi") <> 0 Then
                    output = "您好！目前功能限制，请先免费注册再使用！"
                Else
                    output = "您好！" + hua + " 您是临时会员,限制部分功能！"
                End If
            Case 5
                output = "登陆失败！账号或者密码错误"
            Case 6
                output = "软件故障，请重新打开软件"
            Case 7
                output = "草根域名注册查询工具    "
            Case 8
                output = "登陆错误"
            Case 9
                output = "[会员]"
            Case 10
                output = "恭喜，操作成功!"
            Case 11
                output = "是否过期"
            Case 12
                output = cgljie
            Case 13
                output = godalj
            Case 14
                output = "提示：功能有限制，您需要开通正式会员"
            Case 15
                output = "gengxin.txt"
            Case 16
                output = "update.exe"
            Case 17
                output = "发现新版本，是否更新?"
            Case 18
                output = "/cgrj/rjht/guoqiyuming/"
            Case 19
                output = "[更新地址]"
            Case 20
                output = "[更新]"
            Case 21
                output = "提示：请先免费注册/登陆会员"
            Case 22
                output = "http://www.domaintool.example/cgrj/denglv"

        End Select
        ci = output
    End Function
    ''' <summary>
    ''' Sends a synchronous POST with no body and returns the reply as text; with IsGb2312 the raw
    ''' bytes are decoded with the system default code page. On Error Resume Next turns any failure
    ''' into skipped lines rather than an exception, so callers judge the result only by its length
    ''' and markers.
    ''' </summary>
    Function chaxunpost(ByVal url_Link As String, ByVal IsGb2312 As Boolean) As Object
        On Error Resume Next
        Dim MyHttp As Object, buf As Object, tmp As String
        MyHttp = CreateObject("Microsoft.XMLHttp")
        MyHttp.Open("POST", url_Link, False)
        MyHttp.Send()

        If IsGb2312 Then
            buf = MyHttp.ResponseBody
            tmp = System.Text.Encoding.Default.GetString(buf)
        Else
            buf = MyHttp.ResponseText
            tmp = buf.ToString
        End If
        MyHttp = Nothing
        chaxunpost = tmp
    End Function
    ''' <summary>
    ''' Returns the MACAddress of the last IP-enabled adapter WMI lists, or "maccw" when no adapter
    ''' is enabled.
    ''' </summary>
    Function mac()
        Dim job As Management.ManagementObject
        Dim dicksn As Management.ManagementObjectSearcher, processcearch As Object = "maccw"
        dicksn = New Management.ManagementObjectSearcher("SELECT * FROM Win32_NetworkAdapterConfiguration")
        For Each job In dicksn.Get()
            If job("IPEnabled") Then

                processcearch = job("MACAddress")
            End If
        Next
        mac = processcearch
    End Function
    ''' <summary>
    ''' Reads the volume serial number of drive C: through WMI.
    ''' </summary>
    Function ypanh()
        Dim disk As New Management.ManagementObject("Win32_LogicalDisk=""C:""")
        Dim panhao As Object = "ypanhcw"
        panhao = disk.Properties("VolumeSerialNumber").Value
        Return panhao
    End Function
    ''' <summary>
    ''' Returns the ProcessorId of the last processor enumerated, or "" when there is none.
    ''' </summary>
    Function cpuxlh()
        Dim sn As Management.ManagementObjectSearcher, sns As Management.ManagementObject, xlh As String, xlhy As Object = "cpuxlhcw"
        sn = New Management.ManagementObjectSearcher("SELECT * FROM Win32_Processor")
        xlh = ""
        For Each sns In sn.Get()
            xlh = sns("ProcessorId")
        Next

        xlhy = xlh
        Return xlhy
    End Function

    Sub baocuntxt(ByVal lujin As String, ByVal neirong As String, ByVal zuijia As Boolean)
        ' Longest runs are replaced first because each Replace is a single pass: "]]" plus four
        ' CRLFs goes to "]]" plus one here, whereas the two-break rule alone would leave three.
        ' The same holds for the runs before "[[" below.
        neirong = Replace(neirong, "]]" & vbCrLf & vbCrLf & vbCrLf & vbCrLf, "]]" & vbCrLf)
        neirong = Replace(neirong, "]]" & vbCrLf & vbCrLf & vbCrLf, "]]" & vbCrLf)
        neirong = Replace(neirong, "]]" & vbCrLf & vbCrLf, "]]" & vbCrLf)
        neirong = Replace(neirong, vbCrLf & vbCrLf & vbCrLf & vbCrLf & "[[", vbCrLf & "[[")
        neirong = Replace(neirong, vbCrLf & vbCrLf & vbCrLf & "[[", vbCrLf & "[[")
        neirong = Replace(neirong, vbCrLf & vbCrLf & "[[", vbCrLf & "[[")
        ' zuijia True appends, False overwrites.
        My.Computer.FileSystem.WriteAllText(lujin, neirong, zuijia, Encoding.Default)
    End Sub

    Function denglv(ByVal hym As String, ByVal mma As String, ByVal macd As String)
        denglvhy = "0"
        Dim ztai, ccstr As String, cc(), ccs(), cct(), ccv(), cc1(), cc2() As String, cc1i As Integer
        ztai = ci(8, "", "")
        ccstr = chaxunpost(ci(22, "", "") & "/ceshi.asp?user=" & hym & "&password=" & mma & "&tjian=1" & "&rjn=1" & macd, True)
        ' Only replies longer than 100 characters are passed through EncryptStr with key "草" and
        ' searched for [lianjie]; a shorter reply reaches the checks below exactly as received.
        If Len(ccstr) > 100 Then
            Dim jiami As New Encryption
            ccstr = jiami.EncryptStr(ccstr, "草")
            If InStr(ccstr, "[lianjie]") <> 0 Then
                cc = Split(ccstr, "[lianjie]")
                ' Each "|*|" item carries a tag such as "cao*gen"; the tag is removed and the rest
                ' stored, so "cao*genX" sets cgljie to "X". The first matching tag in the ElseIf
                ' chain wins.
                cc2 = Split(cc(1), "|*|")
                For cc1i = 0 To UBound(cc2)
                    If InStr(cc2(cc1i), "com*net") <> 0 Then
                        comip = Replace(cc2(cc1i), "com*net", "")
                        netip = Replace(cc2(cc1i), "com*net", "")
                    ElseIf InStr(cc2(cc1i), "cao*gen") <> 0 Then
                        cgljie = Replace(cc2(cc1i), "cao*gen", "")
                    ElseIf InStr(cc2(cc1i), "ba*nx") <> 0 Then
                        banx = Replace(cc2(cc1i), "ba*nx", "")
                    ElseIf InStr(cc2(cc1i), "shuju*xiazai") <> 0 Then
                        namej = Replace(cc2(cc1i), "shuju*xiazai", "")
                    ElseIf InStr(cc2(cc1i), "bai*du") <> 0 Then
                        zhidao = Replace(cc2(cc1i), "bai*du", "")
                    ElseIf InStr(cc2(cc1i), "500*ge") <> 0 Then
                        godalj = Replace(cc2(cc1i), "500*ge", "")
                    ElseIf InStr(cc2(cc1i), "cwc*360") <> 0 Then
                        cwc360 = Replace(cc2(cc1i), "cwc*360", "")
                    ElseIf InStr(cc2(cc1i), "baidu*cwc") <> 0 Then
                        baiducwc = Replace(cc2(cc1i), "baidu*cwc", "")
                    ElseIf InStr(cc2(cc1i), "sougou*cwc") <> 0 Then
                        sougoucwc = Replace(cc2(cc1i), "sougou*cwc", "")
                    End If
                Next
            Else
                MsgBox(ci(6, "", ""))
            End If

        End If
        ' Takes the text after the first [xiaxianqk], up to a second one if present.
        If InStr(ccstr, "[xiaxianqk]") <> 0 Then
            cc1 = Split(ccstr, "[xiaxianqk]")
            xiaxianqk = cc1(1)
        End If
        ' A reply with "|//|" is read as an account record: field 0 is the member id, field 1 the
        ' registered machine identifiers, and fields 2 and 3 are "**" lists. Fewer than four
        ' fields, or a missing second "**" entry, raises an index error.
        If InStr(ccstr, "|//|") <> 0 Then
            ccs = Split(ccstr, "|//|")
            If ccs(0) = "6344" Then
                hyid = "您的推广链接: 【您还没有注册会员，请先注册会员！再获取推广链接。】"
            Else
                hyid = "您的推广链接:http://www.domaintool.example/gqym?id=" + ccs(0) + "  复制链接"
            End If
            cct = Split(ccstr, "|//|")
            ccv = Split(Replace(cct(2), "true", "1"), "**")
            Dim tuip() As String = Split(cct(3), "**")
            Dim tuiplj As String = tuip(1)

            ' A second flag of "true" or "1" takes the paid path, "false" or "0" the free path; if
            ' neither matches, the status stays "登陆错误".
            If InStr(Replace(LCase(ccv(1)), "true", "1"), "1") <> 0 Then
                Dim ztai2(), guoqi As String
                ztai2 = Split(ccstr, ci(11, "", ""))
                guoqi = ""
                ' Val reads the leading number after "是否过期": above 400 means lifetime, below 1
                ' means expired with csu 50, and otherwise the text itself is shown. For example,
                ' "30" gives guoqi "30" and csu 499.
                If Val(ztai2(1)) > 400 Then
                    guoqi = ci(0, "", "")
                    csu = 499
                ElseIf Val(ztai2(1)) < 1 Then
                    csu = 50
                    guoqi = ci(1, "", "")
                Else
                    guoqi = ztai2(1)
                    csu = 499
                End If
                ' The account is accepted as being on its registered computer if field 1 contains
                ' any one of the three identifiers; otherwise csu keeps the value set above and a
                ' message box is shown.
                If InStr(ccs(1), mac()) Or InStr(ccs(1), ypanh()) Or InStr(ccs(1), cpuxlh()) Then
                    csu = 499
                    ztai = ci(2, hym, guoqi)
                    denglvhy = ztai2(1)

                Else
                    ztai = ci(3, hym, "")
                    MsgBox(ci(3, hym, ""))
                End If

            ElseIf InStr(Replace(LCase(ccv(1)), "false", "0"), "0") <> 0 Then
                csu = 50
                ztai = ci(4, hym, "")

            End If
            ' On first login, data.txt is created from Form1.chushi by filling the empty "[]"
            ' slots between the [会员] markers with the user and password.
            If Dir("data.txt") = "" Then
                My.Computer.FileSystem.WriteAllText("data.txt", Replace(Form1.chushi.Text, ci(9, "", "") & "[][][]" & ci(9, "", ""), ci(9, "", "") & "[]" & hym & "[]" & mma & "[]" & ci(9, "", "")), False, Encoding.Default)
            Else
                zongbaocun = duqutxt("data.txt")
                If InStr(zongbaocun, ci(9, "", "")) <> 0 Then

                    Dim yu() As String
                    yu = Split(zongbaocun, ci(9, "", ""))
                    ' Replace swaps every copy of the old segment, not only the one between the
                    ' first two markers.
                    zongbaocun = Replace(zongbaocun, yu(1), "[]" & hym & "[]" & mma & "[]")
                End If

                baocuntxt("data.txt", zongbaocun, False)
                zongbaocun = ""

            End If
        Else
            ' Without "|//|", a reply containing "mmcw" reports a wrong account or password; any
            ' other reply gives the generic fault text.
            If InStr(ccstr, "mmcw") <> 0 Then
                ztai = ci(5, "", "")
            Else
                ztai = ci(6, "", "")
            End If


        End If
        Return ztai

    End Function
    Sub dlv(ByVal jgcd As Form1)

        Dim hy() As String
        hy = Split(hyhao, "|*|")

        ' With the strings built here and in dva, hy(2) is the empty piece after the trailing
        ' "|*|", so denglv receives "" as macd.
        If InStr(hyhao, "@") <> 0 Then
            hy = Split(hyhao, "|*|")
        Else
            hy = Split("ceshi@mail.example|*|TEST_PASSWORD|*|", "|*|")
        End If
        ' dlv runs on its own thread; the window's controls are changed on theirs (zhuxian).
        jgcd.zhuxian(Sub() jgcd.zhucepd.Text = "稍等，操作中...")
        Application.DoEvents()
        jgcd.zhuxian(Sub()
                         jgcd.Label35.Text = "会 员 登 陆"
                         jgcd.zhuce.Text = "开始登陆"
                         jgcd.Panel7.Visible = False
                     End Sub)
        Dim zhuangtai As String = denglv(hy(0), hy(1), hy(2))
        jgcd.zhuxian(Sub()
                         jgcd.zhucepd.Text = zhuangtai
                         jgcd.Label36.Text = jgcd.zhucepd.Text
                     End Sub)
        ' The hint in Label44 is cleared when tongk() returns 3, becomes the register/login prompt
        ' when the status mentions 错误 or 免费注册, and otherwise becomes the paid-membership prompt.
        If tongk() <> 3 Then
            If InStr(jgcd.zhucepd.Text, "错误") Or InStr(jgcd.Label36.Text, "免费注册") Then
                jgcd.zhuxian(Sub() jgcd.Label44.Text = ci(21, "", ""))
            Else
                jgcd.zhuxian(Sub() jgcd.Label44.Text = ci(14, "", ""))

            End If
        Else
            jgcd.zhuxian(Sub() jgcd.Label44.Text = "")
        End If
        ' The update check runs only after login because its addresses start with cgljie; the
        ' start button is re-enabled only after it finishes.
        rjgengxin(jgcd)
        jgcd.zhuxian(Sub() jgcd.kaishian.Enabled = True)


    End Sub
    Sub dva()

        Form1.Panel4.Visible = False
        If Dir("data.txt") <> "" Then
            zongbaocun = duqutxt("data.txt")
            If InStr(zongbaocun, ci(9, "", "")) <> 0 Then
                Dim shu(), hhh() As String
                ' The saved pair sits between the first two [会员] markers as "[]user[]password[]",
                ' so hhh(1) is the user and hhh(2) the password.
                shu = Split(zongbaocun, ci(9, "", ""))

                If InStr(shu(1), "[]") <> 0 Then
                    hhh = Split(shu(1), "[]")
                    Form1.TxtUser.Text = hhh(1)
                    Form1.TxtPassword.Text = hhh(2)

                    hyhao = Form1.TxtUser.Text & "|*|" & Form1.TxtPassword.Text & "|*|"
                    Dim tthread As New System.Threading.Thread(AddressOf dlv)
                    ' Thread.Start hands Form1 to dlv as its argument; dva carries on without
                    ' waiting for the login.
                    tthread.Start(Form1)

                End If


            End If
            zongbaocun = ""
        End If
        ' A saved test account is cleared from the boxes, even while dlv may still be running.
        If InStr(Form1.TxtUser.Text, "ceshi") <> 0 Then
            Form1.TxtUser.Text = ""
            Form1.TxtPassword.Text = ""
        End If

        Form1.sdeng6.Visible = False
        Form1.Timer3.Enabled = False

    End Sub
    Function rjgengxin(ByVal jgcd As Form1)
        Try

            Dim geng, gengx(), gengdz(), caiji() As String
            ' The fetched text is searched for [更新地址], [备案地址] and [视频地址]; each address is the text
            ' after its marker, with a fixed path under cgljie used when the marker is absent.
            geng = lobdotcnB(cgljie & ci(18, "", "") & ci(15, "", ""))
            If InStr(geng, ci(19, "", "")) <> 0 Then
                gengx = Split(geng, ci(19, "", ""))
                gengxindizhi = gengx(1)
            Else
                gengxindizhi = cgljie & ci(18, "", "") & ci(16, "", "")
            End If
            If InStr(geng, "[备案地址]") <> 0 Then
                gengdz = Split(geng, "[备案地址]")
                beiandizhi = gengdz(1)

            Else
                beiandizhi = cgljie & ci(18, "", "") & "caijiym/"
            End If
            If InStr(geng, "[视频地址]") <> 0 Then
                caiji = Split(geng, "[视频地址]")
                shipindizhi = caiji(1)

            Else
                shipindizhi = cgljie & ci(18, "", "") & "gqymjc.html"
            End If
            If InStr(geng, ci(20, "", "")) <> 0 Then
                Dim bb() As String
                Dim rq1, rq2 As Date
                bb = Split(geng, ci(20, "", ""))
                ' The text after [更新] must be exactly yyyy-MM-dd after trimming; anything else
                ' throws, and the empty Catch silently ends the whole check.
                rq1 = DateTime.ParseExact(Trim(bb(1)), "yyyy-MM-dd", Nothing)
                rq2 = "2014-07-3"

                ' A newer date than the fixed reference date means a new version is available.
                If DateDiff("d", rq2, rq1) > 0 Then ' 大于0是有效期内 小于0是过期
                    Dim gengkb As String
                    gengkb = "0"
                    ' An update.exe in the current directory larger than 100 bytes is launched
                    ' minimized; otherwise Panel10 is widened by 220 on the form's thread.
                    If Dir(ci(16, "", "")) <> "" Then
                        Dim yfileInfo = FileIO.FileSystem.GetFileInfo(ci(16, "", ""))
                        If yfileInfo.Exists Then
                            gengkb = CInt(yfileInfo.Length)
                        End If
                        yfileInfo = Nothing
                        If Val(gengkb) > 100 Then
                            Shell(ci(16, "", ""), AppWinStyle.MinimizedFocus)


                        Else

                            jgcd.zhuxian(Sub() jgcd.Panel10.Width = jgcd.Panel10.Width + 220)

                        End If
                    Else
                        jgcd.zhuxian(Sub() jgcd.Panel10.Width = jgcd.Panel10.Width + 220)

                    End If
                End If
            End If


        Catch
        End Try
        Return ""

    End Function

End Module
