''' <summary>
''' Looks up a domain's ICP filing status. The domain's first label and suffix are turned into
''' encoded token strings, spliced into a request, and the encoded reply is turned back into a
''' readable filing number or status. beianjg handles one ListView row: it parses domain, calls
''' beianfy, and writes the outcome into column 7 through jgcd.zhuxian, then bumps the shared
''' beianshu counter and calls jgcd.beianb. beianfy encodes the label with zshu (which takes letter
''' and digit counts from pdshu), picks a fixed suffix token and hands the reply to zuihou, which
''' uses hzfanyi for the region label and guofanyi to decode the number. fanyi is the digit-only
''' encoder that guofanyi reverses, and lun is compared with chaxunlun so that results from an
''' earlier run are dropped.
''' </summary>
Public Class ymbeian
    ''' <summary>
    ''' Holds "name|row index|ListView key" joined by "|"; beianjg splits it and needs all three
    ''' parts, the last two numeric.
    ''' </summary>
    Public domain As String
    Dim lun As Integer = chaxunlun ' the query run this worker belongs to
    Dim whoisTable As New Hashtable
    ''' <summary>
    ''' Counts ASCII letters of either case and digits in the trimmed input. It returns
    ''' "letters||digits", so "a-1b" gives "2||1".
    ''' </summary>
    Function pdshu(ByVal zhi) '判断字符串中数字和字母的个数 返回以字母个数符号为分隔符的字符串
        Dim arr(3) As Integer
        Dim zhil As String
        zhil = Trim(zhi)
        Dim i As Integer
        For i = 1 To Len(zhil)
            Select Case Asc(Mid(zhil, i, 1))
            Case 65 To 90, 97 To 122
                arr(0) = arr(0) + 1 '系统默认字母
            Case 48 To 57
                arr(1) = arr(1) + 1 '数字   
            Case Is < 0
                arr(2) = arr(2) + 1 '特殊字符
            Case Else
                arr(3) = arr(3) + 1 '其它字符
            End Select
        Next i
        ' arr(2) and arr(3) are counted but never returned; only the letter and digit counts reach
        ' callers.
        pdshu = arr(0) & "||" & arr(1)
    End Function

    ''' <summary>
    ''' Encodes a domain label one character at a time. The first letter-count minus one letters and
    ''' digit-count minus one digits use the main tables. The character where each of those counts
    ''' is reached goes to a separate end table instead (qc for letters, xwd for digits). For
    ''' example, "a1" has 1 letter and 1 digit: 'a' meets the letter condition at once and gets
    ''' "GBD" from qc, then '1' meets the digit condition and gets "B" from xwd, giving "GBDB".
    ''' </summary>
    Function zshu(ByVal zhii) '解析字符串 数字以数字个数符号为分隔，小写以小写个数为分隔，首末位置用2个符号分隔
        Dim brr() As String = Split(pdshu(zhii), "||")  '分割s化的到的字符串，1小写的个数  2数字的个数
        Dim shuzishu As String
        Dim zshuzishu As String
        Dim strings As String = ""
        ' brr(0) is the letter count and brr(1) the digit count, so zshuzishu holds digits and
        ' shuzishu holds letters. Both are strings and are converted whenever they are compared
        ' with numbers.
        zshuzishu = brr(1)
        shuzishu = brr(0)
        Dim i As Integer
        Dim zshuziw As Integer = 0
        Dim dpan As Integer = 0
        Dim draw As Integer = 0
        Dim ispan As Integer = 0
        ' The bound is the untrimmed length, while every character is read from the trimmed text.
        For i = 1 To Len(zhii)
            ' A dash is encoded by itself and moves neither counter. Its token depends on whether
            ' the label starts with a digit.
            If Mid(Trim(zhii), i, 1) = "-" Then
                If Not IsNumeric(Mid(Trim(zhii), 1, 1)) Then
                    strings = strings & "ME"
                Else
                    strings = strings & "M4D3"
                End If
            Else
                ' With no digits at all, neither end branch is tried, so every letter, the last
                ' one included, goes through the main tables.
                If zshuzishu = 0 Then

                ElseIf ispan = 0 AndAlso zshuziw = shuzishu - 1 Then '有连线腰部
                    ispan = 1
                    ' For a label that starts with a digit, when this is the final character,
                    ' control jumps to zqdl. That lands after the GoTo qc, so the character falls
                    ' through to the main tables instead.
                    If IsNumeric(Mid(Trim(zhii), 1, 1)) Then
                        If i = Len(zhii) Then
                            GoTo zqdl
                        End If
                    End If
                    GoTo qc
zqdl:
                ElseIf draw = 0 AndAlso dpan = zshuzishu - 1 Then '小写后面有连线
                    draw = 1
                    GoTo xwd
                End If

                ' Every letter matched in the main table raises zshuziw, which drives the
                ' end-letter test above. Digits never raise it.
                If Mid(Trim(zhii), i, 1) = "a" Then
                    strings = strings & "v"
                    zshuziw = zshuziw + 1
                End If
                If Mid(Trim(zhii), i, 1) = "b" Then
                    strings = strings & "w"
                    zshuziw = zshuziw + 1
                End If
                If Mid(Trim(zhii), i, 1) = "c" Then
                    strings = strings & "6D3"
                    zshuziw = zshuziw + 1
                End If
                If Mid(Trim(zhii), i, 1) = "d" Then
                    strings = strings & "y"
                    zshuziw = zshuziw + 1
                End If
                If Mid(Trim(zhii), i, 1) = "e" Then
                    strings = strings & "z"
                    zshuziw = zshuziw + 1
                End If

                If Mid(Trim(zhii), i, 1) = "f" Then
                    strings = strings & "g"
                    zshuziw = zshuziw + 1
                End If
                If Mid(Trim(zhii), i, 1) = "g" Then
                    strings = strings & "GH"
                    zshuziw = zshuziw + 1
                End If
                If Mid(Trim(zhii), i, 1) = "h" Then
                    strings = strings & "GI"
                    zshuziw = zshuziw + 1
                End If
                If Mid(Trim(zhii), i, 1) = "i" Then
                    strings = strings & "GJ"
                    zshuziw = zshuziw + 1
                End If
                If Mid(Trim(zhii), i, 1) = "j" Then
                    strings = strings & "QB"
                    zshuziw = zshuziw + 1
                End If
                If Mid(Trim(zhii), i, 1) = "k" Then
                    strings = strings & "QC"
                    zshuziw = zshuziw + 1
                End If
                If Mid(Trim(zhii), i, 1) = "l" Then
                    strings = strings & "QD"
                    zshuziw = zshuziw + 1
                End If
                If Mid(Trim(zhii), i, 1) = "m" Then
                    strings = strings & "QE"
                    zshuziw = zshuziw + 1
                End If
                If Mid(Trim(zhii), i, 1) = "n" Then
                    strings = strings & "QF"
                    zshuziw = zshuziw + 1
                End If
                If Mid(Trim(zhii), i, 1) = "o" Then
                    strings = strings & "QG"
                    zshuziw = zshuziw + 1
                End If

                If Mid(Trim(zhii), i, 1) = "p" Then
                    strings = strings & "U"
                    zshuziw = zshuziw + 1
                End If
                If Mid(Trim(zhii), i, 1) = "q" Then
                    strings = strings & "V"
                    zshuziw = zshuziw + 1
                End If
                If Mid(Trim(zhii), i, 1) = "r" Then
                    strings = strings & "W"
                    zshuziw = zshuziw + 1
                End If
                If Mid(Trim(zhii), i, 1) = "s" Then
                    strings = strings & "7D3"
                    zshuziw = zshuziw + 1
                End If

                If Mid(Trim(zhii), i, 1) = "t" Then
                    strings = strings & "Y"
                    zshuziw = zshuziw + 1
                End If
                If Mid(Trim(zhii), i, 1) = "u" Then
                    strings = strings & "Z"
                    zshuziw = zshuziw + 1
                End If
                If Mid(Trim(zhii), i, 1) = "v" Then
                    strings = strings & "HG"
                    zshuziw = zshuziw + 1
                End If
                If Mid(Trim(zhii), i, 1) = "w" Then
                    strings = strings & "h"
                    zshuziw = zshuziw + 1
                End If
                If Mid(Trim(zhii), i, 1) = "x" Then
                    strings = strings & "HI"
                    zshuziw = zshuziw + 1
                End If

                If Mid(Trim(zhii), i, 1) = "y" Then
                    strings = strings & "HJ"
                    zshuziw = zshuziw + 1
                End If
                If Mid(Trim(zhii), i, 1) = "z" Then
                    strings = strings & "RB"
                    zshuziw = zshuziw + 1
                End If


                ' Digits raise dpan instead, which drives the end-digit test.
                If Mid(Trim(zhii), i, 1) = "0" Then
                    strings = strings & "AD"
                    dpan = dpan + 1 '数字后面有
                End If
                If Mid(Trim(zhii), i, 1) = "1" Then
                    strings = strings & "BD"
                    dpan = dpan + 1 '数字后面有
                End If
                If Mid(Trim(zhii), i, 1) = "2" Then
                    strings = strings & "CD"
                    dpan = dpan + 1 '数字后面有
                End If
                If Mid(Trim(zhii), i, 1) = "3" Then
                    strings = strings & "DD"
                    dpan = dpan + 1 '数字后面有
                End If
                If Mid(Trim(zhii), i, 1) = "4" Then
                    strings = strings & "4D3"
                    dpan = dpan + 1 '数字后面有
                End If
                If Mid(Trim(zhii), i, 1) = "5" Then
                    strings = strings & "5D3"
                    dpan = dpan + 1 '数字后面有
                End If
                If Mid(Trim(zhii), i, 1) = "6" Then
                    strings = strings & "6D3"
                    dpan = dpan + 1 '数字后面有
                End If
                If Mid(Trim(zhii), i, 1) = "7" Then
                    strings = strings & "7D3"
                    dpan = dpan + 1 '数字后面有
                End If
                If Mid(Trim(zhii), i, 1) = "8" Then
                    strings = strings & "8D3"
                    dpan = dpan + 1 '数字后面有
                End If
                If Mid(Trim(zhii), i, 1) = "9" Then
                    strings = strings & "9D3"
                    dpan = dpan + 1 '数字后面有
                End If
                ' Skips the two end tables so that a character is encoded only once.
                GoTo xx
' End-digit table: a single capital letter per digit, unlike the two- or three-character tokens in
' the main table.
xwd:
                If dpan = zshuzishu - 1 Then  '小写后面有0
                    If Mid(Trim(zhii), i, 1) = "0" Then
                        strings = strings & "A"
                    End If
                End If
                If dpan = zshuzishu - 1 Then
                    If Mid(Trim(zhii), i, 1) = "1" Then
                        strings = strings & "B"
                    End If
                End If
                If dpan = zshuzishu - 1 Then
                    If Mid(Trim(zhii), i, 1) = "2" Then
                        strings = strings & "C"
                    End If
                End If
                If dpan = zshuzishu - 1 Then
                    If Mid(Trim(zhii), i, 1) = "3" Then
                        strings = strings & "D"
                    End If
                End If
                If dpan = zshuzishu - 1 Then
                    If Mid(Trim(zhii), i, 1) = "4" Then
                        strings = strings & "E"
                    End If
                End If
                If dpan = zshuzishu - 1 Then
                    If Mid(Trim(zhii), i, 1) = "5" Then
                        strings = strings & "F"
                    End If
                End If
                If dpan = zshuzishu - 1 Then
                    If Mid(Trim(zhii), i, 1) = "6" Then
                        strings = strings & "G"
                    End If
                End If
                If dpan = zshuzishu - 1 Then
                    If Mid(Trim(zhii), i, 1) = "7" Then
                        strings = strings & "H"
                    End If
                End If
                If dpan = zshuzishu - 1 Then
                    If Mid(Trim(zhii), i, 1) = "8" Then
                        strings = strings & "I"
                    End If
                End If
                If dpan = zshuzishu - 1 Then
                    If Mid(Trim(zhii), i, 1) = "9" Then
                        strings = strings & "J"
                    End If
                End If
                GoTo xx
' End-letter table: longer tokens than the main letter table. Any character that is not a letter
' adds nothing here.
qc:
                If zshuziw = shuzishu - 1 Then  '小写后面有数字
                    If Mid(Trim(zhii), i, 1) = "a" Then
                        strings = strings & "GBD"
                    End If
                End If
                If zshuziw = shuzishu - 1 Then
                    If Mid(Trim(zhii), i, 1) = "b" Then
                        strings = strings & "GCD"
                    End If
                End If
                If zshuziw = shuzishu - 1 Then
                    If Mid(Trim(zhii), i, 1) = "c" Then
                        strings = strings & "6d3"
                    End If
                End If
                If zshuziw = shuzishu - 1 Then
                    If Mid(Trim(zhii), i, 1) = "d" Then
                        strings = strings & "G4D3"
                    End If
                End If
                If zshuziw = shuzishu - 1 Then
                    If Mid(Trim(zhii), i, 1) = "e" Then
                        strings = strings & "G5D3"
                    End If
                End If
                If zshuziw = shuzishu - 1 Then
                    If Mid(Trim(zhii), i, 1) = "f" Then
                        strings = strings & "G6D3"
                    End If
                End If
                If zshuziw = shuzishu - 1 Then
                    If Mid(Trim(zhii), i, 1) = "g" Then
                        strings = strings & "G7D3"
                    End If
                End If
                If zshuziw = shuzishu - 1 Then
                    If Mid(Trim(zhii), i, 1) = "h" Then
                        strings = strings & "G8D3"
                    End If
                End If
                If zshuziw = shuzishu - 1 Then
                    If Mid(Trim(zhii), i, 1) = "i" Then
                        strings = strings & "G9D3"
                    End If
                End If
                If zshuziw = shuzishu - 1 Then
                    If Mid(Trim(zhii), i, 1) = "j" Then
                        strings = strings & "QBD"
                    End If
                End If
                If zshuziw = shuzishu - 1 Then
                    If Mid(Trim(zhii), i, 1) = "k" Then
                        strings = strings & "QCD"
                    End If
                End If
                If zshuziw = shuzishu - 1 Then
                    If Mid(Trim(zhii), i, 1) = "l" Then
                        strings = strings & "Qd"
                    End If
                End If
                If zshuziw = shuzishu - 1 Then
                    If Mid(Trim(zhii), i, 1) = "m" Then
                        strings = strings & "6OD3"
                    End If
                End If
                If zshuziw = shuzishu - 1 Then
                    If Mid(Trim(zhii), i, 1) = "n" Then
                        strings = strings & "Q5D3"
                    End If
                End If
                If zshuziw = shuzishu - 1 Then
                    If Mid(Trim(zhii), i, 1) = "o" Then
                        strings = strings & "Q6D3"
                    End If
                End If
                If zshuziw = shuzishu - 1 Then
                    If Mid(Trim(zhii), i, 1) = "p" Then
                        strings = strings & "UD"
                    End If
                End If
                If zshuziw = shuzishu - 1 Then
                    If Mid(Trim(zhii), i, 1) = "q" Then
                        strings = strings & "VD"
                    End If
                End If
                If zshuziw = shuzishu - 1 Then
                    If Mid(Trim(zhii), i, 1) = "r" Then
                        strings = strings & "WD"
                    End If
                End If
                If zshuziw = shuzishu - 1 Then
                    If Mid(Trim(zhii), i, 1) = "s" Then
                        strings = strings & "4d3"
                    End If
                End If
                If zshuziw = shuzishu - 1 Then
                    If Mid(Trim(zhii), i, 1) = "t" Then
                        strings = strings & "H4D3"
                    End If
                End If
                If zshuziw = shuzishu - 1 Then
                    If Mid(Trim(zhii), i, 1) = "u" Then
                        strings = strings & "H5D3"
                    End If
                End If
                If zshuziw = shuzishu - 1 Then
                    If Mid(Trim(zhii), i, 1) = "v" Then
                        strings = strings & "H6D3"
                    End If
                End If
                If zshuziw = shuzishu - 1 Then
                    If Mid(Trim(zhii), i, 1) = "w" Then
                        strings = strings & "H7D3"
                    End If
                End If
                If zshuziw = shuzishu - 1 Then
                    If Mid(Trim(zhii), i, 1) = "x" Then
                        strings = strings & "H8D3"
                    End If
                End If
                If zshuziw = shuzishu - 1 Then
                    If Mid(Trim(zhii), i, 1) = "y" Then
                        strings = strings & "H9D3"
                    End If
                End If
                If zshuziw = shuzishu - 1 Then
                    If Mid(Trim(zhii), i, 1) = "z" Then
                        strings = strings & "RBD"
                    End If
                End If
            End If
' Dashes and characters from every branch all meet here before the next position.
xx:
        Next
        ' These three replacements must run in this order. "D3DD" also contains "DD", so running
        ' the third replacement first would consume it.
        strings = Replace(strings, "D3DD", "dD3")
        strings = Replace(strings, "D34D3", "DND3")
        strings = Replace(strings, "DD", "d")
        Return strings
    End Function

    ''' <summary>
    ''' Returns a status string for one domain. It returns "暂不支持" for a suffix it does not know,
    ''' "备案错误" on any exception, and otherwise whatever zuihou makes of the reply.
    ''' </summary>
    Function beianfy(ByVal zhii)  '备案
        Try
            Dim tu As String = ""  '图片的字符串
            ' Only the text before the first dot is encoded. The suffix is handled separately as a
            ' fixed token.
            Dim qian_arr() As String = Split(zhii, ".")   'xxx|yy可以得出第一个数组内容 xxx
            Dim qian As String = qian_arr(0)     'qian第一个数组的数值
            ' The leading "d" or "D" marks whether the domain starts with a digit, matching the
            ' same test inside zshu.
            If IsNumeric(Mid(Trim(zhii), 1, 1)) Then
                tu = "d" & zshu(qian)
            Else
                tu = "D" & zshu(qian)
            End If

            Dim tu9 As String = ""  '后缀图片字符串
            ' InStr searches the whole domain, so a listed suffix anywhere in it passes this gate.
            If InStr(zhii, ".cn") = 0 And InStr(zhii, ".org") = 0 And InStr(zhii, ".net") = 0 And InStr(zhii, ".com") = 0 And InStr(zhii, ".biz") = 0 And InStr(zhii, ".cc") = 0 And InStr(zhii, ".co") = 0 And InStr(zhii, ".info") = 0 Then
                Return "暂不支持"
            Else
                ' Order matters because the first match wins. The two-level suffixes are tested
                ' before ".cn", and ".com" before ".co", since ".co" is a substring of ".com".
                If InStr(zhii, ".org.cn") <> 0 Then
                    tu9 = "QGWGHMF6D3QFM"
                ElseIf InStr(zhii, ".com.cn") <> 0 Then
                    tu9 = "6D3QGQEMF6D3QFM"
                ElseIf InStr(zhii, ".net.cn") <> 0 Then
                    tu9 = "QFzYMF6D3QFM"
                ElseIf InStr(zhii, ".cn") <> 0 Then
                    tu9 = "6D3QFM"
                ElseIf InStr(zhii, ".org") <> 0 Then
                    tu9 = "QGWGHM"
                ElseIf InStr(zhii, ".net") <> 0 Then
                    tu9 = "QFzYM"
                ElseIf InStr(zhii, ".com") <> 0 Then
                    tu9 = "6D3QGQEM"
                ElseIf InStr(zhii, ".co") <> 0 Then
                    tu9 = "6D3QGM"
                ElseIf InStr(zhii, ".biz") <> 0 Then
                    tu9 = "wGJRBM"
                ElseIf InStr(zhii, ".cc") <> 0 Then
                    tu9 = "6D36D3M"
                ElseIf InStr(zhii, ".info") <> 0 Then
                    tu9 = "GJQFgQGM"
                End If
                Dim timeout As Integer = 8000
                ' The encoded label and suffix tokens are spliced between fixed query segments,
                ' with "MF" between them. The reply from lobdotcnA is decoded by zuihou.
                Dim hy As String = lobdotcnA(lianj(2) & "?niu=D36dD35D35D3BdD8D37D3yAVVMF6D3QGQEMDwDCD4DND3Hy6dd3IvDCD6D3BdyzwD7D39D3BDJwz6D3wG4D3HyG6D37DND3HM" & tu & "MF" & tu9 & "d4d3G4D3IzG5DND35D3CDJG6D38D35D3AD8D36D3F6D3G4D39D38D35D3IG6D3JvDCD9D38D3IwG2&jba=y&babh=&baxzbh=&basj=2015-12-31&chafs=2&jbasc=0")
                beianfy = zuihou(hy)

                ' Replies that lack "icp" but contain "号" and are longer than four characters get
                ' "icp备" in front. A reply of four characters or fewer is left as it is.
                If InStr(beianfy, "icp") = 0 Then
                    If (InStr(beianfy, "号") And Len(beianfy) > 4) Then
                        beianfy = "icp备" & beianfy
                    End If
                End If
            End If

        Catch
            beianfy = "备案错误"
        End Try
    End Function

    ''' <summary>
    ''' Processes one row. On every path except a pause or a stale run, it increments beianshu and
    ''' calls jgcd.beianb(xuhao) exactly once.
    ''' </summary>
    Function beianjg(ByVal jgcd As Form1)
        ' This parsing sits outside the Try. If domain has fewer than three parts or a non-numeric
        ' index, the exception reaches the caller.
        Dim ystring() As String = Split(domain, "|")
        Dim ddlx As String = ""
        ddlx = ystring(0)
        Dim xuhao As Integer = ystring(1) '序号
        Dim dangqiankey As Integer = ystring(2) '当前的key
        Try
            ' A cell that already holds "-" or "号" counts as done: the counter and callback still
            ' run, but no request is made.
            If InStr(jgcd.ListView1.Items(dangqiankey).SubItems(7).Text, "-") Or InStr(jgcd.ListView1.Items(dangqiankey).SubItems(7).Text, "号") Then   '有些域名已经查好的 跳过查询
                beianshu = beianshu + 1
                jgcd.beianb(xuhao)
            Else
                Dim jieguo As String = beianfy(ddlx)   '第一个是域名
                ' While zanting is checked, or once a new run has started, the result is discarded.
                ' beianshu is not incremented and beianb is not called for this row.
                If jgcd.zanting.Checked Or lun <> chaxunlun Then

                Else
                    ' Results longer than ten characters, or ones containing "已经备案", are written
                    ' as they are. Shorter ones such as "暂不支持" become "无", unless the cell already
                    ' says "已经备案", in which case it is kept.
                    If Len(jieguo) > 10 Or InStr(jieguo, "已经备案") Then
                        jgcd.zhuxian(Sub() jgcd.ListView1.Items(dangqiankey).SubItems(7).Text = jieguo)
                    ElseIf InStr(jgcd.ListView1.Items(dangqiankey).SubItems(7).Text, "已经备案") = 0 Then
                        jgcd.zhuxian(Sub() jgcd.ListView1.Items(dangqiankey).SubItems(7).Text = "无") '写入对应的值
                    End If
                    beianshu = beianshu + 1
                    jgcd.beianb(xuhao)
                End If
            End If
        Catch
            ' The inner Try keeps a failed UI write from escaping, so the counter and callback
            ' below still run after an error.
            Try
                jgcd.zhuxian(Sub() jgcd.ListView1.Items(dangqiankey).SubItems(7).Text = "备案错误")
            Catch
            End Try
            beianshu = beianshu + 1
            jgcd.beianb(xuhao)
        End Try

        Dim time As Integer = 1000  '线程挂起 时间 毫秒 一秒
        Return ""
    End Function


    ''' <summary>
    ''' Encodes a digit string. Every digit but the last gets a two- or three-character token; the
    ''' last gets one letter from K to T. For example, "12" gives "BD" then "M", so "BDM", and "33"
    ''' gives "DDN", which the final replacements shorten to "dN".
    ''' </summary>
    Function fanyi(ByVal zhii)
        Dim strings As String = Nothing
        Dim dpan As Integer = 0
        Dim zshuziw As Integer = 0
        Dim i As Integer
        For i = 1 To Len(zhii)
            ' zshuziw counts only the digits encoded so far, so this becomes true at the last
            ' digit. A character that is not a digit is never counted.
            If zshuziw = Len(zhii) - 1 Then
                GoTo pd
            End If
            If Mid(Trim(zhii), i, 1) = "0" Then
                strings = strings & "AD"
                zshuziw = zshuziw + 1
            End If
            If Mid(Trim(zhii), i, 1) = "1" Then
                strings = strings & "BD"
                zshuziw = zshuziw + 1
            End If
            If Mid(Trim(zhii), i, 1) = "2" Then
                strings = strings & "CD"
                zshuziw = zshuziw + 1
            End If
            If Mid(Trim(zhii), i, 1) = "3" Then
                strings = strings & "DD"
                zshuziw = zshuziw + 1
            End If
            If Mid(Trim(zhii), i, 1) = "4" Then
                strings = strings & "4D3"
                zshuziw = zshuziw + 1
            End If
            If Mid(Trim(zhii), i, 1) = "5" Then
                strings = strings & "5D3"
                zshuziw = zshuziw + 1
            End If
            If Mid(Trim(zhii), i, 1) = "6" Then
                strings = strings & "6D3"
                zshuziw = zshuziw + 1
            End If
            If Mid(Trim(zhii), i, 1) = "7" Then
                strings = strings & "7D3"
                zshuziw = zshuziw + 1
            End If
            If Mid(Trim(zhii), i, 1) = "8" Then
                strings = strings & "8D3"
                zshuziw = zshuziw + 1
            End If
            If Mid(Trim(zhii), i, 1) = "9" Then
                strings = strings & "9D3"
                zshuziw = zshuziw + 1
            End If
            GoTo huan
' End table: the last digit becomes a single letter from K to T, which guofanyi reads back with
' Right(zhii, 1).
pd:
            If zshuziw = Len(zhii) - 1 Then
                If Mid(Trim(zhii), i, 1) = "0" Then
                    strings = strings & "K"
                End If
            End If
            If zshuziw = Len(zhii) - 1 Then
                If Mid(Trim(zhii), i, 1) = "1" Then
                    strings = strings & "L"
                End If
            End If
            If zshuziw = Len(zhii) - 1 Then
                If Mid(Trim(zhii), i, 1) = "2" Then
                    strings = strings & "M"
                End If
            End If
            If zshuziw = Len(zhii) - 1 Then
                If Mid(Trim(zhii), i, 1) = "3" Then
                    strings = strings & "N"
                End If
            End If
            If zshuziw = Len(zhii) - 1 Then
                If Mid(Trim(zhii), i, 1) = "4" Then
                    strings = strings & "O"
                End If
            End If
            If zshuziw = Len(zhii) - 1 Then
                If Mid(Trim(zhii), i, 1) = "5" Then
                    strings = strings & "P"
                End If
            End If
            If zshuziw = Len(zhii) - 1 Then
                If Mid(Trim(zhii), i, 1) = "6" Then
                    strings = strings & "Q"
                End If
            End If
            If zshuziw = Len(zhii) - 1 Then
                If Mid(Trim(zhii), i, 1) = "7" Then
                    strings = strings & "R"
                End If
            End If
            If zshuziw = Len(zhii) - 1 Then
                If Mid(Trim(zhii), i, 1) = "8" Then
                    strings = strings & "S"
                End If
            End If
            If zshuziw = Len(zhii) - 1 Then
                If Mid(Trim(zhii), i, 1) = "9" Then
                    strings = strings & "T"
                End If
            End If
huan:
        Next
        ' These are the same three replacements as at the end of zshu, in the same order. guofanyi
        ' relies on exactly these.
        strings = Replace(strings, "D3DD", "dD3")
        strings = Replace(strings, "D34D3", "DND3")
        strings = Replace(strings, "DD", "d")
        Return strings
    End Function

    ''' <summary>
    ''' Inverse of fanyi. It restores the replaced patterns, turns every token but the last
    ''' character back into digits, and then maps the final letter. For example, "BDM" becomes "1"
    ''' from "BD" plus "2" from "M", giving "12".
    ''' </summary>
    Function guofanyi(ByVal zhii)
        Dim backstring As String = ""
        ' These undo the three replacements at the end of fanyi. "d" is expanded last: done
        ' first, it would turn the "dD3" that a 4 to 9 followed by a 3 leaves into "DDD3".
        zhii = Replace(zhii, "DND3", "D34D3")
        zhii = Replace(zhii, "dD3", "D3DD")
        zhii = Replace(zhii, "d", "DD")


        ' Only this first Left call shortens the text, dropping the final letter. The later calls
        ' use Len(zhii), which is at least the current length, so they keep the whole string.
        backstring = Replace(Left(zhii, Len(zhii) - 1), "9D3", "9")
        ' The three-character tokens are replaced before the two-character ones, and "DD" goes
        ' last. For "03" followed by more digits, the body "ADDD" must become "0DD" and then "03";
        ' replacing "DD" first would give "A3D" and lose the 0.
        backstring = Replace(Left(backstring, Len(zhii) - 1), "8D3", "8")
        backstring = Replace(Left(backstring, Len(zhii) - 1), "7D3", "7")
        backstring = Replace(Left(backstring, Len(zhii) - 1), "6D3", "6")
        backstring = Replace(Left(backstring, Len(zhii) - 1), "5D3", "5")
        backstring = Replace(Left(backstring, Len(zhii) - 1), "4D3", "4")
        backstring = Replace(Left(backstring, Len(zhii) - 1), "CD", "2")
        backstring = Replace(Left(backstring, Len(zhii) - 1), "BD", "1")
        backstring = Replace(Left(backstring, Len(zhii) - 1), "AD", "0")
        backstring = Replace(Left(backstring, Len(zhii) - 1), "DD", "3")
        ' A final character outside K to T adds nothing, so the result then holds only the body
        ' digits.
        If Right(zhii, 1) = "K" Then
            backstring = backstring & "0"
        End If
        If Right(zhii, 1) = "L" Then
            backstring = backstring & "1"
        End If
        If Right(zhii, 1) = "M" Then
            backstring = backstring & "2"
        End If
        If Right(zhii, 1) = "N" Then
            backstring = backstring & "3"
        End If
        If Right(zhii, 1) = "O" Then
            backstring = backstring & "4"
        End If
        If Right(zhii, 1) = "P" Then
            backstring = backstring & "5"
        End If
        If Right(zhii, 1) = "Q" Then
            backstring = backstring & "6"
        End If
        If Right(zhii, 1) = "R" Then
            backstring = backstring & "7"
        End If
        If Right(zhii, 1) = "S" Then
            backstring = backstring & "8"
        End If
        If Right(zhii, 1) = "T" Then
            backstring = backstring & "9"
        End If
        Return backstring
    End Function

    ''' <summary>
    ''' Returns the first region label whose marker occurs in the reply, testing the markers in the
    ''' order written. It returns an empty string when none matches.
    ''' </summary>
    Function hzfanyi(ByVal zhii As String)
        Dim strings = ""
        If InStr(zhii, "E4MPBJ") Then
            strings = "京icp备"
        ElseIf InStr(zhii, "e4MEF") Then
            strings = "苏icp备"
        ElseIf InStr(zhii, "e4MEF") Then
            strings = "津icp备"
        ElseIf InStr(zhii, "eO4PF") Then
            strings = "皖icp备"
        ElseIf InStr(zhii, "E4mB") Then
            strings = "沪icp备"
        ElseIf InStr(zhii, "E4DNg") Then
            strings = "闽icp备"
        ElseIf InStr(zhii, "EOD4f") Then
            strings = "渝icp备"
        ElseIf InStr(zhii, "E4C8OD3") Then
            strings = "赣icp备"
        ElseIf InStr(zhii, "E4DMCD") Then
            strings = "鲁icp备"
        ElseIf InStr(zhii, "E4EOBF") Then
            strings = "豫icp备"
        ElseIf InStr(zhii, "E4DNDJ") Then
            strings = "蒙icp备"
        ElseIf InStr(zhii, "E4CQz") Then
            strings = "鄂icp备"
        ElseIf InStr(zhii, "E4EKDC") Then
            strings = "新icp备"
        ElseIf InStr(zhii, "e4QF") Then
            strings = "湘icp备"
        ElseIf InStr(zhii, "E4EODB") Then
            strings = "粤icp备"
        ElseIf InStr(zhii, "E4CTu") Then
            strings = "桂icp备"
        ElseIf InStr(zhii, "e4Lv") Then
            strings = "蜀icp备"
        ElseIf InStr(zhii, "E42E4ME") Then
            strings = "冀icp备"
        ElseIf InStr(zhii, "E4DRLE") Then
            strings = "黔icp备"
        ElseIf InStr(zhii, "E4MOQB") Then
            strings = "晋icp备"
        ElseIf InStr(zhii, "E4CPFB") Then
            strings = "滇icp备"
        ElseIf InStr(zhii, "E4DLDJ") Then
            strings = "辽icp备"
        ElseIf InStr(zhii, "E4DTDC") Then
            strings = "陕icp备"
        ElseIf InStr(zhii, "E42E4LB") Then
            strings = "吉icp备"
        ElseIf InStr(zhii, "E4MLOB") Then
            strings = "黑icp备"
        ElseIf InStr(zhii, "E4DRFA") Then
            strings = "青icp备"
        ElseIf InStr(zhii, "e4MEF") Then
            strings = "苏icp备"
        ElseIf InStr(zhii, "4DRPE") Then
            strings = "琼icp备"
        End If
        ' Every label is five characters long, which zuihou relies on with its Len(hzcn) > 2 test.
        hzfanyi = strings
        Return hzfanyi
    End Function

    ''' <summary>
    ''' Builds the final status from an encoded reply. It yields a region label plus the decoded
    ''' number and "号", or "已经备案", then prefixes "(个人）" or "(企业）". Any exception gives "查询错误！" with
    ''' no prefix.
    ''' </summary>
    Function zuihou(ByVal zhii) '最后 要拆开字母 和数字 调用hzfanyi和 gufanyi
        Dim zhii2 As String = ""
        Dim hzcn As Object '汉字字符串
        Try
            ' The substitution applies only to the copy sent to hzfanyi. The number is still
            ' parsed from the unchanged reply.
            zhii2 = Replace(zhii, "mLDFM", "MLDFM")
            hzcn = hzfanyi(zhii2)
            Dim arr() As String
            ' The number lies between the first "HKCLC8D3" and the next "MLDF". If the reply
            ' contains "8D3" but not the full separator, arr(1) does not exist, and the catch
            ' returns "查询错误！".
            If InStr(zhii, "8D3") Then
                Dim brr() As String
                arr = Split(zhii, "HKCLC8D3") '分析后缀的分割符是 HKCLC8D3
                brr = Split(arr(1), "MLDF")
                Dim zzhi As String = guofanyi(brr(0))
                hzcn = hzcn & zzhi & "号"
                Dim paihao As String() = Split(pdshu(zzhi), "||")
                ' If the decoded number still contains letters, it is not shown, and the generic
                ' "已经备案" is used instead.
                If paihao(0) > 0 Then
                    hzcn = "已经备案"
                End If
            Else
                ' Without a number, any matched region label (five characters) becomes "已经备案". If
                ' nothing matched, hzcn stays empty and only the prefix is added.
                If Len(hzcn) > 2 Then '默认已经备案
                    hzcn = "已经备案"
                End If
            End If
            ' The "(个人）" prefix depends only on this marker being present. Every other reply,
            ' including an empty result, gets "(企业）".
            If InStr(zhii, "7E4CSGQD8E4CRdCDAD") Then
                hzcn = "(个人）" & hzcn
            Else
                hzcn = "(企业）" & hzcn
            End If
        Catch
            hzcn = "查询错误！"
        End Try
        Return hzcn
    End Function

    ''' <summary>
    ''' Replaces each digit except "1" with a letter wrapped around "!!!!", then replaces "AD". None
    ''' of the inserted text contains a digit, an A or a D. So no replacement feeds a later one, and
    ''' "10AD" becomes "1y!!!!yq!!!!q".
    ''' </summary>
    Function jiam(ByVal zhii)
        Dim jm As String = ""

        jm = Replace(zhii, "0", "y!!!!y")
        jm = Replace(jm, "2", "m!!!!m")
        jm = Replace(jm, "3", "n!!!!n")
        jm = Replace(jm, "4", "b!!!!b")
        jm = Replace(jm, "5", "p!!!!p")
        jm = Replace(jm, "6", "l!!!!l")
        jm = Replace(jm, "7", "k!!!!k")
        jm = Replace(jm, "8", "i!!!!i")
        jm = Replace(jm, "9", "u!!!!u")
        ' This runs last, so it matches only A and D pairs that were in the input.
        jm = Replace(jm, "AD", "q!!!!q")
        Return jm
    End Function
End Class
