' Checks whether domain names can be registered by sending WHOIS queries over TCP port 43 and
' writing each result into a row of Form1's ListView1. A caller sets the public domain field to
' "name|con|row". It then calls comkaishi for .com, .net, .cc, .co and .biz names, or cnkaishi for
' .cn, .org and .info names, and each of these skips names meant for the other. Both send the name
' through doWhoisQuery, rebuild the reply's line breaks, and pass it to GetInfoServer, which turns
' the dates into a "status||age||remaining" string that fills columns 8, 9 and 10. A finished name
' raises a shared counter (count or cxshu) and calls css.kz or css.cnkz with con, unless the pause
' or run-number checks send it out early.
Option Explicit On'强制声明
Imports System.Net
Imports System.Web
Imports System.Text.RegularExpressions
Imports System.IO
Imports System.Security.Cryptography
Imports System.Text
Imports System.Net.Sockets
Imports Microsoft.Win32

Public Class ymzhuce
    Dim whoisTable As Hashtable
    ''' <summary>
    ''' Holds "name|con|row": the name to query, the value handed to kz or cnkz when done, and the
    ''' ListView1 row index.
    ''' </summary>
    Public domain As String
    Dim lun As Integer = chaxunlun ' the query run this worker belongs to
    Public Sub New()
        whoisTable = New Hashtable
    End Sub
    ''' <summary>Shows row xh as free to register: 可注册, and 0天 in both day columns, in red.</summary>
    Private Sub kezhuce(ByVal css As Form1, ByVal xh As Integer)
        ' Every row update in this class goes through css.zhuxian rather than touching the
        ' ListView directly.
        css.zhuxian(Sub()
                        css.ListView1.Items(xh).SubItems(8).Text = "可注册"
                        css.ListView1.Items(xh).SubItems(9).Text = "0天"
                        css.ListView1.Items(xh).SubItems(10).Text = "0天"
                        css.ListView1.Items(xh).SubItems(8).ForeColor = Color.Red
                        css.ListView1.Items(xh).SubItems(9).ForeColor = Color.Red
                        css.ListView1.Items(xh).SubItems(10).ForeColor = Color.Red
                    End Sub)
    End Sub

    ''' <summary>
    ''' Returns the raw reply text, or "服务器出错" if connecting, writing or reading throws; comkaishi
    ''' and cnkaishi both look for that exact string.
    ''' </summary>
    Private Function doWhoisQuery(ByVal domain As String, ByVal ymip As String) As String
        Dim queryReturn As String = Nothing
        Dim whoisClient As TcpClient = New TcpClient
        Try
            ' ymip is the server chosen by the caller from comip, cnip and the like; an empty
            ' string makes Connect throw, which lands in the Catch.
            whoisClient.Connect(ymip, 43)
            Dim serveros As NetworkStream = whoisClient.GetStream
            If serveros.CanWrite And serveros.CanRead Then 'Why I use "And" but not "AndAlso"? Because I believe serveros is surely be on object now. 
                Dim Sendbytes As [Byte]() = Encoding.ASCII.GetBytes(domain & vbCrLf)
                serveros.Write(Sendbytes, 0, Sendbytes.Length)
                ' A VB array bound is the upper index, so the buffer holds ReceiveBufferSize + 1
                ' bytes; only ReceiveBufferSize of them are ever filled per Read.
                Dim ReceivingBytes(whoisClient.ReceiveBufferSize) As [Byte]
                Dim bytes As Integer = serveros.Read(ReceivingBytes, 0, CInt(whoisClient.ReceiveBufferSize))
                ' WHOIS servers close the connection after replying, so Read returning 0 marks the
                ' end. If the first Read returns 0, queryReturn stays Nothing and the caller gets
                ' an empty reply.
                Do While (Not (bytes = 0))
                    queryReturn = (queryReturn & Encoding.ASCII.GetString(ReceivingBytes, 0, bytes))
                    bytes = serveros.Read(ReceivingBytes, 0, CInt(whoisClient.ReceiveBufferSize))
                Loop
            Else
                If Not serveros.CanWrite Then 'Maybe this situation will never happen, but I think we should add some error control code. right?
                    queryReturn = "Cannot write data to this stream."
                ElseIf Not serveros.CanRead Then
                    queryReturn = "Cannot read data from this stream."
                End If
            End If
            whoisClient.Close()
            doWhoisQuery = queryReturn
        Catch
            doWhoisQuery = "服务器出错"
            whoisClient.Close()
        End Try
    End Function
    ''' <summary>
    ''' Runs one .com/.net/.cc/.co/.biz lookup for the name in the domain field, then updates its
    ''' row and the shared counter.
    ''' </summary>
    Public Function comkaishi(ByVal css As Form1)
        Dim strtxt As String = ""
        Dim hzd As String = ""
        Dim m As String() 'Define variables
        Dim con, xh As Integer
        Dim domain2 As String = ""
        Dim xxjg As String = ""

        ' A name without both "|" parts makes m(1) or m(2) out of range; this happens before the
        ' Try, so the exception leaves the method.
        m = Split(domain, "|")
        domain2 = m(0)
        con = CInt(m(1))
        xh = CInt(m(2))
        Dim sousuoinfo As String
        Dim houzhui As String() 'Define variables
        Try
            Dim fzq As String
            Dim ssfw As String
            Dim fzqs As String
            ' The check below looks for the second label followed by "|", so "abc.net" finds
            ' "net|" inside ".net|". "abc.xyz" finds no "xyz|" and is marked 后缀不支持. A name with no
            ' dot has no houzhui(1), and the Catch marks it 服务器错误.
            fzqs = ".com|.net|.org|.info|.cc|.cn|.com.cn|.net.cn|.org.cn|.gov.cn|biz|.co|"
            houzhui = Split(Trim(domain2), ".")
            If InStr(fzqs, houzhui(1) & "|") = 0 Then
                css.zhuxian(Sub() css.ListView1.Items(xh).SubItems(8).Text = "后缀不支持")
                GoTo 2000
            End If
            ' InStr returns a position, and the Or of those integers is non-zero when any part is
            ' found. Such names belong to cnkaishi, so here they are only counted.
            If InStr(domain2, ".cn") Or InStr(domain2, ".org") Or InStr(domain2, ".info") Then

                GoTo 2000
            End If

4000:       ssfw = ""
            sousuoinfo = ""
            ' Any other second label leaves ssfw empty, and the query then fails with "服务器出错".
            If houzhui(1) = "com" Then
                ssfw = comip
            ElseIf houzhui(1) = "net" Then
                ssfw = netip
            ElseIf houzhui(1) = "cc" Then
                ssfw = ccip
            ElseIf houzhui(1) = "co" Then
                ssfw = coip
            ElseIf houzhui(1) = "biz" Then
                ssfw = bizip
            End If

3000:       fzq = doWhoisQuery(domain2, ssfw)
            strtxt = strtxt & "[" & hzd & "]" & vbLf
            strtxt = strtxt & fzq & vbLf

            ' Splitting on LF and rejoining with CRLF in front of each piece leaves every reply
            ' line ending in CR. GetInfoServer relies on this when it cuts the expiration date at
            ' vbCr.
            Dim zfg() As String = strtxt.Split(vbLf)
            For i As Integer = 0 To UBound(zfg)
                xxjg = xxjg & vbCrLf & zfg(i)
            Next

            sousuoinfo = GetInfoServer(xxjg)
1000:       If InStr(xxjg, "服务器出错") <> 0 Then
                css.zhuxian(Sub() css.ListView1.Items(xh).SubItems(8).Text = "服务器出错")
                GoTo 2000
            End If

            ' A paused run, or one a new run has replaced, leaves through 5000 without raising
            ' count or calling kz. The row stays unfilled.
            If css.zanting.Checked = True Or lun <> chaxunlun Then
                GoTo 5000
            End If

            Dim tt() As String
            Dim ztt As String
            Dim stt As String
            Dim dtt As String


            ' A "not found" style reply means the name is free. Any reply containing "date:" is
            ' treated as registered.
            If InStr(LCase(xxjg), "no match for") Or InStr(LCase(xxjg), "not found") Or InStr(LCase(xxjg), "no matching record") Then
                kezhuce(css, xh)

                ' pdcomip is 0 only until the first free .com-type name. At that point, if
                ' data.txt has a "[zhip]" marker, the text after the first marker up to the next
                ' one is replaced everywhere with comip and the file is saved.
                If pdcomip = 0 Then
                    pdcomip = 1
                    Dim tesetsw As String
                    tesetsw = CStr(duqutxt("data.txt"))
                    If InStr(tesetsw, "[zhip]") Then
                        Dim swqw() As String
                        swqw = Split(tesetsw, "[zhip]")
                        Call baocuntxt("data.txt", Replace(tesetsw, swqw(1), comip), False)
                    End If
                End If
            ElseIf InStr(LCase(xxjg), "date:") Then
                ' GetInfoServer always returns three "||" parts unless it throws, so tt(2) exists.
                tt = Split(CStr(sousuoinfo), "||")
                ztt = tt(0)
                stt = tt(1)
                dtt = tt(2)

                ' Checked again because GetInfoServer may have taken time, and a pause or a new
                ' run started since must not write into the row.
                If css.zanting.Checked = True Or lun <> chaxunlun Then
                    GoTo 5000
                End If

                css.zhuxian(Sub()
                                css.ListView1.Items(xh).SubItems(8).Text = ztt
                                css.ListView1.Items(xh).SubItems(9).Text = stt
                            End Sub)
                ' When under ten days remain, column 10 is left as it was.
                If InStr(dtt, "十天内") = 0 Then
                    css.zhuxian(Sub() css.ListView1.Items(xh).SubItems(10).Text = dtt)
                End If
            Else
                css.zhuxian(Sub() css.ListView1.Items(xh).SubItems(8).Text = "服务器错误")
            End If


2000:       count = count + 1
            css.kz(con)
        Catch
            ' The inner Try keeps a failing row update from stopping the counter and kz call that
            ' follow.
            Try
                css.zhuxian(Sub() css.ListView1.Items(xh).SubItems(8).Text = "服务器错误")
            Catch
            End Try
            count = count + 1
            css.kz(con)
        End Try

5000:   Return ""

    End Function

    ''' <summary>
    ''' Runs one .cn/.org/.info lookup for the name in the domain field, using cxshu and css.cnkz in
    ''' place of count and kz.
    ''' </summary>
    Public Function cnkaishi(ByVal css As Form1)
        Dim strtxt As String = ""
        Dim hzd As String = ""
        Dim m As String() 'Define variables
        Dim con, xh As Integer
        Dim domain2 As String = ""
        Dim xxjg As String = ""

        m = Split(domain, "|")
        domain2 = m(0)
        con = CInt(m(1))
        xh = CInt(m(2))
        Dim sousuoinfo As String
        Dim houzhui As String() 'Define variables
        Try
            Dim fzq As String
            Dim ssfw As String
            houzhui = Split(Trim(domain2), ".")
            ' Names without any of these substrings belong to comkaishi and are only counted here.
            If InStr(domain2, ".cn") = 0 And InStr(domain2, ".org") = 0 And InStr(domain2, ".info") = 0 Then
                GoTo 2000
            End If

            ssfw = ""
            sousuoinfo = Nothing
            ' The last label decides .org and .cn, so "abc.org.cn" goes to the .cn server.
            If houzhui(UBound(houzhui)) = "org" Then
                ssfw = orgip
            ElseIf houzhui(1) = "info" Then
                ssfw = infoip
            ElseIf houzhui(UBound(houzhui)) = "cn" Then
                ssfw = cnip
            ElseIf houzhui(1) = "com" Then
                ssfw = cnip
            ElseIf houzhui(1) = "net" Then
                ssfw = cnip
            ElseIf houzhui(1) = "gov" Then
                ssfw = cnip
            End If


3000:       fzq = doWhoisQuery(domain2, ssfw)
            strtxt = strtxt & "[" & hzd & "]" & vbLf
            strtxt = strtxt & fzq & vbLf

            Dim zfg() As String = strtxt.Split(vbLf)
            For i As Integer = 0 To UBound(zfg)
                xxjg = xxjg & vbCrLf & zfg(i)
            Next

            sousuoinfo = GetInfoServer(xxjg)

1000:       If css.zanting.Checked = True Or lun <> chaxunlun Then
                GoTo 5000
            End If

            ' A connection failure and a reply containing "exceeded" both show as 服务器限制.
            If InStr(xxjg, "服务器出错") Or InStr(LCase(xxjg), "exceeded") Then
                css.zhuxian(Sub() css.ListView1.Items(xh).SubItems(8).Text = "服务器限制")
            ElseIf InStr(LCase(xxjg), "no match for") Or InStr(LCase(xxjg), "not found") Or InStr(LCase(xxjg), "no matching record") Then
                kezhuce(css, xh)

            ElseIf InStr(LCase(xxjg), "date:") Then
                Dim tt() As String
                Dim ztt As String
                Dim stt As String
                Dim dtt As String

                tt = Split(CStr(sousuoinfo), "||")
                ztt = tt(0)
                stt = tt(1)
                dtt = tt(2)

                If css.zanting.Checked = True Or lun <> chaxunlun Then
                    GoTo 5000
                End If

                css.zhuxian(Sub()
                                css.ListView1.Items(xh).SubItems(8).Text = ztt
                                css.ListView1.Items(xh).SubItems(9).Text = stt
                            End Sub)
                If InStr(dtt, "十天内") = 0 Then
                    css.zhuxian(Sub() css.ListView1.Items(xh).SubItems(10).Text = dtt)
                End If
            Else
                ' A reply with neither a "not found" phrase nor "date:" is shown as registered,
                ' where comkaishi shows 服务器错误.
                css.zhuxian(Sub() css.ListView1.Items(xh).SubItems(8).Text = "已被注册")
            End If

2000:       cxshu = cxshu + 1

            css.cnkz(con)
5000:
        Catch
            Try
                css.zhuxian(Sub() css.ListView1.Items(xh).SubItems(8).Text = "服务器错误")
            Catch
            End Try
            cxshu = cxshu + 1
            css.cnkz(con)
        End Try

        Return ""

    End Function

    ''' <summary>
    ''' Parses a WHOIS reply into "status||age||remaining"; the status names the registrar when the
    ''' reply names one of a fixed list and the name is over a year old.
    ''' </summary>
    Public Function GetInfoServer(ByVal queryTxt As String) As String
        Dim date1() As String
        Dim date2() As String
        Dim date3() As String
        Dim date4() As String
        Dim creationDate As Date
        Dim expirationDate As Date
        Dim regtime As Integer
        Dim result As String

        Dim nowDate As Date
        Dim days As TimeSpan
        Dim queryTxt2 As String
        Dim kuaizhao As String
        Dim nian1, nian2 As String

        ' Lower-casing and renaming "registration date" lets replies with either label take the
        ' same creation-date path.
        queryTxt2 = Replace(LCase(queryTxt), "registration date", "creation date")
        kuaizhao = "已被注册||N天||N时"

        regtime = 0

        result = "0"

        Try
            ' If either label is missing, the default "已被注册||N天||N时" is returned unchanged.
            If InStr(LCase(queryTxt2), "creation date: ") <> 0 And InStr(LCase(queryTxt2), "expiration date: ") <> 0 Then
                'Part one: Processing creation date.
                date1 = Split(LCase(queryTxt2), "creation date: ")
                ' The creation date is taken up to the first space, so a value like "2010-05-01
                ' 12:00:00" keeps only the day.
                date2 = Split(date1(1), " ")
                'Part two: Processing expiration date.
                date3 = Split(LCase(queryTxt2), "expiration date: ")
                ' The expiration value runs to the CR that comkaishi and cnkaishi leave at each
                ' line end, so it may keep a time part.
                date4 = Split(date3(1), vbCr)


                ' The strings are converted to Date implicitly; text that does not parse throws
                ' and falls to the Catch.
                creationDate = Trim(date2(0))
                expirationDate = Trim(date4(0))


                nowDate = DateTime.Today
                days = nowDate - creationDate
                regtime = days.Days
                days = expirationDate - nowDate
                ' result is a String, so the integer is stored as text; the "- 29" below converts
                ' it back. With 100 days left, result is "174", or "145" when ".cn" appears in the
                ' first 50 characters.
                result = days.Days + 74
                If InStr(Mid(queryTxt2, 1, 50), ".cn") Then
                    result = result - 29
                End If

                ' With 100 days left on a .cn name at 14:20:05, the text is "145天9时40分55秒". Below
                ' 10 it becomes "十天内", which the callers do not write to column 10.
                If Val(result) < 10 Then
                    result = "十天内"
                Else
                    result = result & "天" & 23 - Format(Now(), "HH") & "时" & 60 - Format(Now(), "mm") & "分" & 60 - Format(Now(), "ss") & "秒"
                End If

5000:
                ' Ages over a year are split into years and days, for example 800 days gives
                ' 2年70天. The registrar tests run in order and the first substring found wins.
                If regtime > 365 Then
                    nian1 = Fix(Val(regtime) / 365)
                    nian2 = Val(regtime) - Val(nian1) * 365
                    If InStr(LCase(queryTxt2), "dns.com.cn") Then
                        kuaizhao = "已在（北京新网互联）注册||" & nian1 & "年" & nian2 & "天||" & result
                    ElseIf InStr(LCase(queryTxt2), "godaddy") <> 0 Then
                        kuaizhao = "已在（GoDaddy）注册||" & nian1 & "年" & nian2 & "天||" & result
                    ElseIf InStr(LCase(queryTxt2), "fabulous") <> 0 Then
                        kuaizhao = "已在（fabulous.com公司）注册||" & nian1 & "年" & nian2 & "天||" & result
                    ElseIf InStr(LCase(queryTxt2), "35.com") <> 0 Then
                        kuaizhao = "已在（35.com公司）注册||" & nian1 & "年" & nian2 & "天||" & result
                    ElseIf InStr(LCase(queryTxt2), "melbourneit") <> 0 Then
                        kuaizhao = "已在（melbourneit.com公司）注册||" & nian1 & "年" & nian2 & "天||" & result
                    ElseIf InStr(LCase(queryTxt2), "enom.com") <> 0 Then
                        kuaizhao = "已在（enom.com公司）注册||" & nian1 & "年" & nian2 & "天||" & result

                    ElseIf InStr(LCase(queryTxt2), "net.cn") <> 0 Then
                        kuaizhao = "已在（中国万网）注册||" & nian1 & "年" & nian2 & "天||" & result
                    ElseIf InStr(LCase(queryTxt2), "ename") <> 0 Then
                        kuaizhao = "已在（易名中国）注册||" & nian1 & "年" & nian2 & "天||" & result
                    ElseIf InStr(LCase(queryTxt2), "xinnet") <> 0 Then
                        kuaizhao = "已在（新网xinnet.com）注册||" & nian1 & "年" & nian2 & "天||" & result
                    ElseIf InStr(LCase(queryTxt2), "55hl") <> 0 Then
                        kuaizhao = "已在（邦宁科技55hl.com）注册||" & nian1 & "年" & nian2 & "天||" & result


                    ElseIf InStr(LCase(queryTxt2), "sfn") <> 0 Then
                        kuaizhao = "已在（中科sfn.cn）注册||" & nian1 & "年" & nian2 & "天||" & result

                    ElseIf InStr(LCase(queryTxt2), "dns.com.cn") <> 0 Then
                        kuaizhao = "已在（新网互联）注册||" & nian1 & "年" & nian2 & "天||" & result
                    ElseIf InStr(LCase(queryTxt2), "bizcn") <> 0 Then
                        kuaizhao = "已在（商务中国）注册||" & nian1 & "年" & nian2 & "天||" & result
                    ElseIf InStr(LCase(queryTxt2), "oray") <> 0 Then
                        kuaizhao = "已在（花生壳oray）注册||" & nian1 & "年" & nian2 & "天||" & result

                    ElseIf InStr(LCase(queryTxt2), "35.com") <> 0 Then
                        kuaizhao = "已在（35互联）注册||" & nian1 & "年" & nian2 & "天||" & result
                    ElseIf InStr(LCase(queryTxt2), "now.cn") <> 0 Then
                        kuaizhao = "已在（时代互联）注册||" & nian1 & "年" & nian2 & "天||" & result
                    ElseIf InStr(LCase(queryTxt2), "edong") <> 0 Then
                        kuaizhao = "已在（中国E动）注册||" & nian1 & "年" & nian2 & "天||" & result

                    ElseIf InStr(LCase(queryTxt2), "zzy.cn") <> 0 Then
                        kuaizhao = "已在（中资源）注册||" & nian1 & "年" & nian2 & "天||" & result

                    ElseIf InStr(LCase(queryTxt2), "beijingidc") <> 0 Then
                        kuaizhao = "已在（北京IDC）注册||" & nian1 & "年" & nian2 & "天||" & result
                    ElseIf InStr(LCase(queryTxt2), "22.cn") <> 0 Then
                        kuaizhao = "已在（爱名22.cn）注册||" & nian1 & "年" & nian2 & "天||" & result

                    ElseIf InStr(LCase(queryTxt2), "name.com") <> 0 Then
                        kuaizhao = "已在（name.com）注册||" & nian1 & "年" & nian2 & "天||" & result
                    ElseIf InStr(LCase(queryTxt2), "ipower") <> 0 Then
                        kuaizhao = "已在（ipower.com）注册||" & nian1 & "年" & nian2 & "天||" & result
                    ElseIf InStr(LCase(queryTxt2), "domainsite") <> 0 Then
                        kuaizhao = "已在（domainsite.com）注册||" & nian1 & "年" & nian2 & "天||" & result

                    ElseIf InStr(LCase(queryTxt2), "yahoo") <> 0 Then
                        kuaizhao = "已在（yahoo.com）注册||" & nian1 & "年" & nian2 & "天||" & result
                    ElseIf InStr(LCase(queryTxt2), "ipowerweb") <> 0 Then
                        kuaizhao = "已在（ipowerweb.com）注册||" & nian1 & "年" & nian2 & "天||" & result
                    ElseIf InStr(LCase(queryTxt2), "namecheap") <> 0 Then
                        kuaizhao = "已在（namecheap.com）注册||" & nian1 & "年" & nian2 & "天||" & result
                    ElseIf InStr(LCase(queryTxt2), "netfirms") <> 0 Then
                        kuaizhao = "已在（netfirms.com）注册||" & nian1 & "年" & nian2 & "天||" & result

                    Else
                        kuaizhao = "已被注册||" & nian1 & "年" & nian2 & "天||" & result
                    End If

                Else
                    ' An age of a year or less is shown in plain days, such as
                    ' "已被注册||200天||145天…".
                    kuaizhao = "已被注册||" & regtime & "天||" & result
                End If
            End If
        Catch
            ' A failed parse on a reply with no "not found" phrase still counts as registered. For
            ' a free name the default text is kept, but the callers mark such names free before
            ' using it.
            If (InStr(LCase(queryTxt), "no match for") = 0 And InStr(LCase(queryTxt), "not found") = 0) And InStr(LCase(queryTxt), "no matching record") = 0 Then
                kuaizhao = "已被注册||n天||n天"
            End If
        End Try

1000:   Return kuaizhao
    End Function

End Class
