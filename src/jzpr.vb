' Fetches Baidu result pages for a domain, pulls out the result count and writes it into a row of
' the form's ListView1. Each ymzonghe worker is given a "domain|index|row" value. It queries
' either site: (indexed pages) or the quoted domain (backlinks) through lobdotcnA and parses the
' page with baiducxa. It posts the count through the form's zhuxian, bumps a shared counter, and
' calls the form back with its index. The starter classes let a worker's method run on a thread
' with the form as its argument. youjian sends one GB2312 HTML mail and returns a status text.
Imports System.Net.Mail

Public Class ymzonghe

    Public baiduzhi As String 'X|相关序号|显示序号  这个列表是有多少个显示多少个,

    Public baidudomainzhi As String 'X|相关序号|显示序号  这个列表是有多少个显示多少个

    Public bdzsflzhi As String
    Dim lun As Integer = chaxunlun ' the query run this worker belongs to

    Public lishizhi As String



    ''' <summary>
    ''' Returns only the digits of the reported count, or "X" when the page says nothing was found
    ''' or has no known marker. For example, "找到相关结果约1,230个" gives "1230": the text is split after
    ''' the marker and cut at the unit, then spaces, 约, commas and 数 are removed. Any exception
    ''' raised while parsing also ends at the final Return "X".
    ''' </summary>
    Public Function baiducxa(ByVal htmltxt As String)

        Dim mydate() As String

        Dim mydzb() As String

        Dim yemianzhi As String = "X"

        If InStr(htmltxt, "抱歉，未找到") Then
            GoTo 1000 ' 查询被被禁用了
        End If


        Try

            If InStr(htmltxt, "抱歉，没有找到") Then
                GoTo 1000 '请确认您拼写正确或再试试其他的关键词
            End If

            ' Two page layouts are recognised, each with its own marker and unit character;
            ' mydate(1) is the text after the first occurrence of the marker.
            If InStr(htmltxt, "找到相关结果") Then
                mydate = Split(htmltxt, "找到相关结果")
                mydzb = Split(mydate(1), "个")
                yemianzhi = Replace(mydzb(0), " ", "")
                yemianzhi = Replace(yemianzhi, "约", "")
                yemianzhi = Replace(yemianzhi, ",", "")
                yemianzhi = Replace(yemianzhi, "数", "")
            ElseIf InStr(htmltxt, "找到相关网页") Then
                mydate = Split(htmltxt, "找到相关网页")
                mydzb = Split(mydate(1), "篇")
                yemianzhi = Replace(mydzb(0), " ", "")
                yemianzhi = Replace(yemianzhi, "约", "")
                yemianzhi = Replace(yemianzhi, ",", "")
                yemianzhi = Replace(yemianzhi, "数", "")

            Else
                yemianzhi = "X"


            End If

2000:           Return yemianzhi

        Catch

            baiducxa = "设置错误"
        End Try

1000:       Return "X"

    End Function


    ''' <summary>
    ''' The split of baiduzhi and the Integer conversions of its parts sit outside the Try. A value
    ''' with fewer than three parts, or a non-numeric index or row, therefore throws to the caller.
    ''' The count is written to column 3 of row xuhao.
    ''' </summary>
    Public Function baiducxb(ByVal jgcd As Form1)


        Dim a() As String

        Dim youshu, xuhao As Integer

        Dim domainhao As String = Nothing

        a = Split(baiduzhi, "|")

        domainhao = a(0)

        youshu = a(1)

        xuhao = a(2)

        Try


            Dim zhy1 As String = lobdotcnA("http://www.baidu.com/s?wd=site%3A" & domainhao)

            Dim ssa As String = baiducxa(zhy1)

            ' While paused, or once a new run has started, the result is dropped and neither the
            ' counter nor baidub moves on.
            If jgcd.zanting.Checked = False And lun = chaxunlun Then '停止命令
                jgcd.zhuxian(Sub() jgcd.ListView1.Items(xuhao).SubItems(3).Text = ssa)
                baidushu = baidushu + 1

                jgcd.baidub(youshu)
            End If

        Catch

            ' On failure the row shows an error text, and both the counter and baidub still
            ' advance. Unlike the success path, this happens even when paused or when a newer run
            ' has started.
            Try
                jgcd.zhuxian(Sub() jgcd.ListView1.Items(xuhao).SubItems(3).Text = "百度错误")
            Catch
            End Try
            baidushu = baidushu + 1

            jgcd.baidub(youshu)

        End Try

1000:       Return ""

    End Function

    Public Function bdzsfla(ByVal jgcd As Form1)


        Dim b() As String

        Dim youshu, xuhao As Integer

        Dim domainhao As String = Nothing

        Dim domainip() As String

        ReDim domainip(10)

        domainip(1) = "www.baidu.com"
        domainip(2) = "61.135.169.105"
        domainip(3) = "202.108.22.5"
        domainip(4) = "119.75.217.56"
        domainip(5) = "119.75.218.45"
        domainip(6) = "220.181.6.6"
        domainip(7) = "220.181.6.18"
        domainip(8) = "220.181.37.55"
        domainip(9) = "220.181.111.83"
        domainip(10) = "www1.baidu.com"


        b = Split(bdzsflzhi, "|")

        domainhao = b(0)

        youshu = b(1)

        xuhao = b(2)


        Try


            ' bdzszhi is raised before the request is made. bdzsflshu rises only once a result or
            ' an error text has been written.
            bdzszhi = bdzszhi + 1

            ' Searches for the domain in quotes with one result per page. The parsed count goes to
            ' column 4, and baiduzsflb is then called with the index and "0".
            Dim zhy1 As String = lobdotcnA("http://www.baidu.com/s?wd=%22" & domainhao & "%22&ie=utf-8&rn=1")

            Dim ssa As String = baiducxa(zhy1)


            If jgcd.zanting.Checked = False And lun = chaxunlun Then '停止命令
                jgcd.zhuxian(Sub() jgcd.ListView1.Items(xuhao).SubItems(4).Text = ssa)
                bdzsflshu = bdzsflshu + 1

                jgcd.baiduzsflb(youshu, "0")
            End If

        Catch

            Try
                jgcd.zhuxian(Sub() jgcd.ListView1.Items(xuhao).SubItems(4).Text = "反链错误")
            Catch
            End Try

            bdzsflshu = bdzsflshu + 1

            jgcd.baiduzsflb(youshu, "0")

        End Try

10000:      Return ""
    End Function

End Class

Module youjianf

    Public Function youjian(ByVal zhi As String, ByVal youxiang As String)

        Dim mailClientIP As New SmtpClient("smtp.163.com", 25)

        Dim mySet As Net.ICredentialsByHost

        mySet = New Net.NetworkCredential("YOUR_SMTP_USER", "YOUR_SMTP_PASSWORD")

        mailClientIP.Credentials = mySet

        Dim mail As MailMessage

        mail = New MailMessage

        mail.Subject = "过期域名工具注册成功！"

        mail.SubjectEncoding = System.Text.Encoding.GetEncoding("GB2312")

        mail.BodyEncoding = System.Text.Encoding.GetEncoding("GB2312")

        mail.From = New MailAddress("sender@mail.example")
        mail.Priority = System.Net.Mail.MailPriority.Normal
        mail.IsBodyHtml = True
        ' The body is sent as HTML, where CRLF would not show as a line break, so each CRLF pair
        ' becomes a run of spaces.
        mail.Body = Replace(zhi, vbCrLf, "     ")

        mail.To.Add(youxiang)
        Dim zhuang As String = ""


        ' A send failure comes back as a status string rather than an exception, and the
        ' message and the client are always disposed.
        Try

            mailClientIP.Send(mail)
            zhuang = "本次查询结果已经成功发送到手机！"

        Catch
            zhuang = "发送失败"
        Finally
            mail.Dispose()
            mailClientIP.Dispose()
        End Try

        Return zhuang

    End Function

End Module

''' <summary>
''' Thread starter for the Baidu indexed-pages query: baidua starts Run on a thread with the form.
''' </summary>
Public Class IndexedPagesStarter
    ''' <summary>
    ''' Must be assigned before Run is called. Run only forwards the form to the worker, which reads
    ''' its own preset baiduzhi.
    ''' </summary>
    Public query As ymzonghe
    Public Sub Run(ByVal jgcd As Form1)
        query.baiducxb(jgcd)
    End Sub
End Class

''' <summary>
''' Thread starter for the Baidu backlinks query: baiduzsfla and baiduzsflb start Run on a thread.
''' </summary>
Public Class BacklinksStarter
    ''' <summary>
    ''' Must be assigned before Run is called. The worker reads its preset bdzsflzhi, which must
    ''' have the same "domain|index|row" shape.
    ''' </summary>
    Public query As ymzonghe
    Public Sub Run(ByVal jgcd As Form1)
        query.bdzsfla(jgcd)
    End Sub
End Class
