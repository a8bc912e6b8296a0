' Stand-in for the outside servers: what they answer. Every answer is looked up in the data
' folder: the domain table (domains.txt, dates as day offsets from today), the province markers of
' the filing reply (provinces.txt), the suggestion word list (words.txt), the sign-in reply
' (signin.txt) and sample pages (pages/<host>/<path>). The sign-in cipher, the name codes of the
' weight and filing queries and the filing number code are the program's own (Encryption,
' ymquanz.zshu, ymbeian.zshu, ymbeian.fanyi), called from the referenced program.
Imports System.Globalization
Imports System.IO
Imports System.Text
Imports System.Text.RegularExpressions
Imports WindowsApplication69

''' <summary>One domain of the table. Nothing stands for "-" (no such fact).</summary>
Public Class Row
    Public Name As String
    Public Deleted As Integer?          ' day the name is deleted (expired list, .cn lists)
    Public Registrar As String          ' "" = free in whois
    Public Created As Integer?
    Public Expires As Integer?
    Public Indexed As Long?             ' Baidu indexed pages
    Public Backlinks As Long?           ' Baidu backlinks
    Public Weight As Integer?
    Public PR As Integer?
    Public Filing As String             ' "" or province:number:个人/企业
    Public Capture As Integer?          ' day of the capture lists it is in
    Public Kinds As String()            ' capture kinds
    Public WeightKey As String          ' the name as ymquanz.beianfy writes it into niu
    Public FilingKey As String          ' the name as ymbeian.beianfy writes it into niu
End Class

''' <summary>
''' Load must run first: rows, provinces, words and dataDir start empty, and only Load fills them,
''' appending without clearing.
''' </summary>
Public Module Answers
    Private dataDir As String
    Private rows As New List(Of Row)
    Private provinces As New Dictionary(Of String, String)
    Private words As New List(Of String())
    Private ReadOnly Inv As CultureInfo = CultureInfo.InvariantCulture

    ' beianfy's suffix codes, tested in its order (compound suffixes first, .com before .co).
    Private ReadOnly Suffixes As String(,) = {
        {".org.cn", "QGWGHMF6D3QFM"}, {".com.cn", "6D3QGQEMF6D3QFM"}, {".net.cn", "QFzYMF6D3QFM"},
        {".cn", "6D3QFM"}, {".org", "QGWGHM"}, {".net", "QFzYM"}, {".com", "6D3QGQEM"},
        {".co", "6D3QGM"}, {".biz", "wGJRBM"}, {".cc", "6D36D3M"}, {".info", "GJQFgQGM"}}

    ''' <summary>
    ''' Drops blank lines and lines beginning with #; the # test is on the untrimmed line, so an
    ''' indented # line is kept.
    ''' </summary>
    Private Function DataLines(ByVal file As String) As IEnumerable(Of String)
        Return System.IO.File.ReadAllLines(Path.Combine(dataDir, file), Encoding.UTF8).
            Where(Function(l) l.Trim() <> "" AndAlso Not l.StartsWith("#"))
    End Function

    ''' <summary>
    ''' "-" gives Nothing; any other text must be a whole number in invariant form, or Long.Parse
    ''' throws and Load stops.
    ''' </summary>
    Private Function Num(ByVal s As String) As Long?
        If s = "-" Then Return Nothing
        Return Long.Parse(s, Inv)
    End Function

    ''' <summary>
    ''' Each domains.txt line needs twelve |-separated fields in Row's order, from name to kinds; a
    ''' shorter line throws and ends loading.
    ''' </summary>
    Public Sub Load(ByVal dir As String)
        dataDir = dir
        For Each line In DataLines("domains.txt")
            Dim f = line.Split("|"c).Select(Function(x) x.Trim()).ToArray()
            Dim r As New Row With {
                .Name = f(0).ToLowerInvariant(), .Deleted = Num(f(1)),
                .Registrar = If(f(2) = "-", "", f(2)), .Created = Num(f(3)), .Expires = Num(f(4)),
                .Indexed = Num(f(5)), .Backlinks = Num(f(6)), .Weight = Num(f(7)), .PR = Num(f(8)),
                .Filing = If(f(9) = "-", "", f(9)), .Capture = Num(f(10)),
                .Kinds = If(f(11) = "-", New String() {}, f(11).Split(","c))}
            Dim label As String = r.Name.Split("."c)(0)
            Dim lead As String = If(Char.IsDigit(r.Name(0)), "d", "D")
            ' A key is the lead letter, the label's name code, "MF", then the suffix code; Banx
            ' finds a row by looking for this whole key inside niu.
            r.WeightKey = lead & CStr(New ymquanz().zshu(label)) & "MF" & SuffixCode(r.Name)
            r.FilingKey = lead & CStr(New ymbeian().zshu(label)) & "MF" & SuffixCode(r.Name)
            rows.Add(r)
        Next
        ' Maps the province written in a Filing field to its marker in the filing reply; a
        ' repeated province keeps the later marker.
        For Each line In DataLines("provinces.txt")
            Dim f = line.Split("|"c)
            provinces(f(0).Trim()) = f(1).Trim()
        Next
        For Each line In DataLines("words.txt")
            words.Add(line.Split("|"c).Select(Function(x) x.Trim()).ToArray())
        Next
    End Sub

    ''' <summary>
    ''' The first entry found anywhere in the name wins: "ab.com.cn" also contains ".com" but stops
    ''' at ".com.cn"; no match gives an empty code.
    ''' </summary>
    Private Function SuffixCode(ByVal name As String) As String
        For i = 0 To Suffixes.GetLength(0) - 1
            If name.Contains(Suffixes(i, 0)) Then Return Suffixes(i, 1)
        Next
        Return ""
    End Function

    Private Function Find(ByVal name As String) As Row
        name = name.Trim().ToLowerInvariant()
        If name.StartsWith("www.") Then name = name.Substring(4)
        Return rows.FirstOrDefault(Function(r) r.Name = name)
    End Function

    ''' <summary>
    ''' Uses the local date at call time, so the same table yields other dates on other days; offset
    ''' 1 is tomorrow.
    ''' </summary>
    Private Function Day(ByVal offset As Integer, ByVal format As String) As String
        Return DateTime.Today.AddDays(offset).ToString(format, Inv)
    End Function

    ''' <summary>
    ''' A key without "=" gives "" and a missing key Nothing, so callers can tell sent-but-empty
    ''' from absent; "+" becomes a space before unescaping.
    ''' </summary>
    Private Function Param(ByVal query As String, ByVal name As String) As String
        For Each pair In query.Split("&"c)
            Dim eq As Integer = pair.IndexOf("="c)
            Dim key As String = If(eq < 0, pair, pair.Substring(0, eq))
            If key = name Then Return If(eq < 0, "", Uri.UnescapeDataString(pair.Substring(eq + 1).Replace("+", " ")))
        Next
        Return Nothing
    End Function

    Private Function Ok(ByVal body As String) As Reply
        Return New Reply(200, body)
    End Function

    Private Function NotFound() As Reply
        Return New Reply(404, "404 Not Found (stand-in)")
    End Function

    ''' <summary>
    ''' The first match wins: the .asp tests ignore the host, the last three suggestion rules look
    ''' only at the path, and the rest goes to Page.
    ''' </summary>
    Public Function ForHttp(ByVal method As String, ByVal host As String, ByVal path As String, ByVal query As String) As Reply
        If path.EndsWith("/ceshi.asp") Then Return SignIn()
        If path.EndsWith("/lianjie.asp") Then Return Ok("cunzai")
        If host = "www.baidu.com" AndAlso path = "/s" Then Return Baidu(Param(query, "wd"))
        If host = "toolbarqueries.google.com.hk" AndAlso path = "/tbr" Then Return PageRank(Param(query, "q"))
        If path.EndsWith("/banx.asp") Then Return Banx(query)
        ' 10 is the length of "/Download/", leaving only the file name.
        If path.StartsWith("/Download/") Then Return Expired(path.Substring(10))
        If host = "www.cnnic.cn" AndAlso path.StartsWith("/download/registar_list/") Then Return CnList(path.Substring(24))
        If path.Contains("/caijiym/") Then Return Captures(path.Substring(path.LastIndexOf("/"c) + 1))
        If host = "cn.bing.com" AndAlso path = "/AS/Suggestions" Then Return Suggestions("by", Param(query, "qry"), Nothing)
        If host = "suggest.1688.com" AndAlso path = "/bin/suggest" Then Return Suggestions("ali", Param(query, "q"), Nothing)
        If host = "suggest.taobao.com" AndAlso path = "/sug" Then Return Suggestions("tb", Param(query, "q"), Param(query, "callback"))
        If path = "/su" Then Return Suggestions("bd", Param(query, "wd"), Param(query, "cb"))
        If path = "/suggest" Then Return Suggestions("360", Param(query, "word"), Param(query, "callback"))
        If path = "/sugg/ajaj_json.jsp" Then Return Suggestions("ss", Param(query, "key"), Nothing)
        Return Page(host, path)
    End Function

    ''' <summary>The sign-in always refuses: signin.txt (service addresses, then "mmcw"), ciphered.</summary>
    Private Function SignIn() As Reply
        ' Lines are trimmed and joined with nothing between them, so signin.txt's line breaks
        ' never reach the ciphered reply.
        Dim plain As String = String.Join("", DataLines("signin.txt").Select(Function(l) l.Trim()))
        Return Ok(CStr(New Encryption().EncryptStr(plain, "草")))
    End Function

    Private Function Baidu(ByVal wd As String) As Reply
        If wd Is Nothing Then Return NotFound()
        Dim site As Boolean = wd.StartsWith("site:")
        ' A "site:" query looks up the text after "site:", any other query the word with its
        ' double quotes stripped.
        Dim r As Row = Find(If(site, wd.Substring(5), wd.Trim(""""c)))
        ' site: answers with the indexed count, other queries with the backlink count; an unknown
        ' name or missing count gives the no-results page.
        Dim n As Long? = If(r Is Nothing, Nothing, If(site, r.Indexed, r.Backlinks))
        Dim html As String = "<!DOCTYPE html><html><head><meta charset=""utf-8""><title>" & wd &
            "_百度搜索 (stand-in)</title></head><body><div id=""content_left"">"
        If n.HasValue Then
            ' Invariant N0 groups thousands with commas, so 12345 shows as "12,345".
            html &= "<div class=""nums"">百度为您找到相关结果约" & n.Value.ToString("N0", Inv) & "个</div>"
        Else
            html &= "<div class=""nors""><p>抱歉，没有找到与" & ChrW(&H201C) & wd & ChrW(&H201D) & "相关的网页。</p></div>"
        End If
        Return Ok(html & "</div></body></html>")
    End Function

    Private Function PageRank(ByVal q As String) As Reply
        Dim r As Row = If(q Is Nothing, Nothing, Find(q.Replace("info:", "")))
        ' Unknown names and rows without PR get an empty 200 body; PR 4 gives "Rank_1:1:4"
        ' followed by a line feed.
        If r Is Nothing OrElse Not r.PR.HasValue Then Return New Reply(200, New Byte() {}, "text/plain")
        Return New Reply(200, Encoding.UTF8.GetBytes("Rank_1:1:" & r.PR.Value & vbLf), "text/plain")
    End Function

    ''' <summary>
    ''' Weight (jbr) and filing (jba) look-ups. The asked name is found by looking for each table
    ''' name's own code (as beianfy writes it) in niu; the longest code found wins.
    ''' </summary>
    Private Function Banx(ByVal query As String) As Reply
        ' Without niu no key is contained, so the reply is "no record".
        Dim niu As String = If(Param(query, "niu"), "")
        ' jba only has to be present, even with an empty value, to make this a filing look-up.
        Dim filing As Boolean = Param(query, "jba") IsNot Nothing
        ' The longest key wins because one key can begin another: "ab.com" and "ab.com.cn" share a
        ' label, so both keys are found in niu made for "ab.com.cn".
        Dim r As Row = rows.Where(Function(x) niu.Contains(If(filing, x.FilingKey, x.WeightKey))).
            OrderByDescending(Function(x) If(filing, x.FilingKey, x.WeightKey).Length).FirstOrDefault()
        Dim html As String = "<html><body>"
        If filing AndAlso r IsNot Nothing AndAlso r.Filing <> "" Then
            Dim f As String() = r.Filing.Split(":"c)
            ' The reply is the province marker, fixed text, the number run through ymbeian.fanyi,
            ' then fixed text; a province absent from provinces.txt throws KeyNotFoundException.
            html &= provinces(f(0)) & "HKCLC8D3" & CStr(New ymbeian().fanyi(f(1))) & "MLDF"
            ' Only 个人 filings add the extra text; any other type adds nothing.
            If f(2) = "个人" Then html &= "7E4CSGQD8E4CRdCDAD"
        ElseIf Not filing AndAlso r IsNot Nothing AndAlso r.Weight.HasValue Then
            Dim w As Integer = r.Weight.Value
            ' 0 to 9 become the letter that many places after A, e.g. 3 gives "D"; every weight
            ' from 10 up gives "BDA".
            html &= "CMFCRd" & If(w >= 10, "BDA", ChrW(AscW("A"c) + w).ToString()) & "7e4P"
        Else
            ' Reached for an unknown name, or a row with no filing or no weight for the asked
            ' kind.
            html &= "no record"
        End If
        Return Ok(html & "</body></html>")
    End Function

    ''' <summary>namej/Download/M-dd-yyyy.txt: the names (not .cn) deleted that day.</summary>
    Private Function Expired(ByVal file As String) As Reply
        ' A row is listed when its deletion day written as M-dd-yyyy, plus ".txt", equals the file
        ' name exactly; .cn names belong to CnList.
        Dim names = rows.Where(Function(r) r.Deleted.HasValue AndAlso Not r.Name.EndsWith(".cn") AndAlso
                                   Day(r.Deleted.Value, "M-dd-yyyy") & ".txt" = file).Select(Function(r) r.Name).ToList()
        ' A day with no names is a 404, not an empty list.
        If names.Count = 0 Then Return NotFound()
        Return New Reply(200, Encoding.UTF8.GetBytes(String.Join(vbCrLf, names) & vbCrLf), "text/plain")
    End Function

    ''' <summary>The .cn names deleted today, tomorrow or the day after, one "[name]" a line.</summary>
    Private Function CnList(ByVal file As String) As Reply
        Dim offsets As New Dictionary(Of String, Integer) From {
            {"1todayDel.txt", 0}, {"future1todayDel.txt", 1}, {"future2todayDel.txt", 2}}
        ' Only these three names are served; offsets count days from today, so a row with Deleted
        ' 2 appears only in future2todayDel.txt.
        If Not offsets.ContainsKey(file) Then Return NotFound()
        Dim d As Integer = offsets(file)
        Dim sb As New StringBuilder("[" & Day(d, "yyyy-MM-dd") & "]" & vbCrLf & "[CN domain names to delete]" & vbCrLf)
        For Each r In rows.Where(Function(x) x.Deleted.HasValue AndAlso x.Deleted.Value = d AndAlso x.Name.EndsWith(".cn"))
            sb.Append("[" & r.Name & "]" & vbCrLf)
        Next
        Return New Reply(200, Encoding.UTF8.GetBytes(sb.ToString()), "text/plain")
    End Function

    ''' <summary>caijiym/[yyyyMdd][yb]kind.txt: the day's capture list of that kind.</summary>
    Private Function Captures(ByVal file As String) As Reply
        ' Groups: optional leading digits for the date, an optional "yb" marking a sample, and the
        ' lower-case kind.
        Dim m As Match = Regex.Match(file, "^(\d*)(yb)?([a-z]+)\.txt$")
        If Not m.Success Then Return NotFound()
        Dim dateText As String = m.Groups(1).Value
        Dim sample As Boolean = m.Groups(2).Success
        Dim kind As String = m.Groups(3).Value
        ' beianqz lists ignore the date; other kinds need the capture day, written yyyyMdd with
        ' unpadded month, to equal the digits exactly.
        Dim picked = rows.Where(Function(r) r.Kinds.Contains(kind) AndAlso
                                    (kind = "beianqz" OrElse (r.Capture.HasValue AndAlso Day(r.Capture.Value, "yyyyMdd") = dateText))).ToList()
        If picked.Count = 0 Then Return NotFound()
        Dim lines As New List(Of String)
        ' gqymcj lists have a title line and then bare names; every other kind gets one line of
        ' facts per name.
        If kind = "gqymcj" Then lines.Add("stand-in capture " & dateText & " " & kind)
        For Each r In picked
            Dim shown As String = If(sample, Mask(r.Name), r.Name)
            If kind = "gqymcj" Then
                lines.Add(shown)
            Else
                Dim filed As String = "未备案"
                If r.Filing <> "" Then
                    Dim f As String() = r.Filing.Split(":"c)
                    ' A Filing of "京:123:企业" gives "已备案 京ICP备123号"; the type part is not shown.
                    filed = "已备案 " & f(0) & "ICP备" & f(1) & "号"
                End If
                ' Missing counts print as 0.
                lines.Add(shown & "|---|域名备案:" & filed & "|---|真实外链：" & If(r.Backlinks, 0) &
                          "|---|百度收录：" & If(r.Indexed, 0) & "|---|GooglePR：" & If(r.PR, 0) &
                          "|---|百度权重：" & If(r.Weight, 0))
            End If
        Next
        Return New Reply(200, Encoding.UTF8.GetBytes(String.Join(vbCrLf, lines) & vbCrLf), "text/plain")
    End Function

    ''' <summary>A non-member's sample: the front of the name hidden, e.g. "...88.com".</summary>
    Private Function Mask(ByVal name As String) As String
        ' Keeps the last two characters before the first dot and all after it: "abc88.com.cn"
        ' gives "...88.com.cn"; a label of two characters or fewer stays whole.
        Dim dot As Integer = name.IndexOf("."c)
        Dim label As String = name.Substring(0, dot)
        Return "..." & If(label.Length > 2, label.Substring(label.Length - 2), label) & name.Substring(dot)
    End Function

    ''' <summary>Word suggestions from words.txt (rows whose key starts with the word), in each service's format.</summary>
    Private Function Suggestions(ByVal service As String, ByVal word As String, ByVal callback As String) As Reply
        ' Words under two characters get no suggestions, yet still a reply in the service's
        ' format.
        word = If(word, "").Trim().ToLowerInvariant()
        Dim found As New List(Of String)
        If word.Length >= 2 Then
            ' StartsWith is case-sensitive and the word is lower-cased, so only keys written in
            ' lower case can match.
            For Each w In words.Where(Function(x) x(0).StartsWith(word))
                found.AddRange(w.Skip(1))
            Next
        End If
        ' Duplicates from several matching rows are removed, then at most ten are kept in file
        ' order.
        found = found.Distinct().Take(10).ToList()
        Dim quoted As String = String.Join(",", found.Select(Function(s) """" & s & """"))
        Dim body As String = ""
        Select Case service
            Case "bd"
                body = If(callback, "window.bdsug.sug") & "({q:""" & word & """,p:false,s:[" & quoted & "]});"
            Case "360"
                body = If(callback, "suggest_so") & "({""query"":""" & word & """,""result"":[" &
                    String.Join(",", found.Select(Function(s) "{""word"":""" & s & """}")) & "],""version"":""stand-in""});"
            Case "ss"
                If found.Count = 0 Then
                    body = "window.sogou.sug([""" & word & """,[],[],[]],-1);"
                Else
                    body = "window.sogou.sug([""" & word & """,[" & quoted & "],[" &
                        String.Join(",", found.Select(Function(s) """0;0;0;0""")) & "],[" &
                        String.Join(",", found.Select(Function(s) """""")) & "]],-1);"
                End If
            Case "by"
                body = "<ul class=""sa_drw"" id=""sa_ul"">" & If(found.Count = 0, "<li class=""sa_NoResults""></li>",
                    String.Join("", found.Select(Function(s) "<li class=""sa_sg"" query=""" & s & """><span>" & s & "</span></li>"))) & "</ul>"
            Case "ali", "tb"
                ' Each suggestion gets a made-up count 1000 \ (position + 1): 1000, 500, 333, 250
                ' in order.
                Dim pairs As String = String.Join(",", found.Select(Function(s, i) "[""" & s & """,""" & (1000 \ (i + 1)) & """]"))
                If service = "ali" Then
                    ' ali sends "{}" when nothing is found; tb always sends a result array.
                    body = If(found.Count = 0, "{}", "{""result"":[" & pairs & "]}")
                Else
                    body = If(callback, "jsonp") & "({""result"":[" & pairs & "]})"
                End If
        End Select
        Return Ok(body)
    End Function

    ''' <summary>Any other host: the file data/pages/host/path ("{today}" filled in text files), else 404.</summary>
    Private Function Page(ByVal host As String, ByVal path As String) As Reply
        ' The unescaped path is resolved under pages/host; a file that lands outside pages, e.g.
        ' through "..", or is missing gives 404.
        Dim root As String = System.IO.Path.GetFullPath(System.IO.Path.Combine(dataDir, "pages"))
        Dim rel As String = Uri.UnescapeDataString(path).TrimStart("/"c)
        If rel = "" OrElse rel.EndsWith("/") Then rel &= "index.html"
        Dim file As String = System.IO.Path.GetFullPath(System.IO.Path.Combine(root, host, rel))
        If Not file.StartsWith(root & System.IO.Path.DirectorySeparatorChar) OrElse Not System.IO.File.Exists(file) Then Return NotFound()
        Dim ext As String = System.IO.Path.GetExtension(file).ToLowerInvariant()
        ' Text types are read as UTF-8 with {today} replaced by today's date; any other extension
        ' is sent as raw bytes.
        If ext = ".html" OrElse ext = ".htm" OrElse ext = ".txt" Then
            Dim body As String = System.IO.File.ReadAllText(file, Encoding.UTF8).Replace("{today}", Day(0, "yyyy-MM-dd"))
            Return New Reply(200, Encoding.UTF8.GetBytes(body), If(ext = ".txt", "text/plain; charset=utf-8", "text/html; charset=utf-8"))
        End If
        Return New Reply(200, System.IO.File.ReadAllBytes(file), "application/octet-stream")
    End Function

    ''' <summary>Whois: registered names of the table with registrar and dates, others "No match".</summary>
    Public Function Whois(ByVal asked As String) As String
        ' A row with an empty registrar answers as free; a found row shows missing dates as 1000
        ' days back or a year ahead, at a fixed 08:30:00.
        Dim r As Row = Find(asked)
        If r Is Nothing OrElse r.Registrar = "" Then Return "No match for """ & asked.ToUpperInvariant() & """." & vbCrLf
        Return "Domain Name: " & r.Name.ToUpperInvariant() & vbCrLf &
            "Registrar: " & r.Registrar & vbCrLf &
            "Creation Date: " & Day(If(r.Created, -1000), "yyyy-MM-dd") & " 08:30:00" & vbCrLf &
            "Expiration Date: " & Day(If(r.Expires, 365), "yyyy-MM-dd") & " 08:30:00" & vbCrLf &
            ">>> stand-in whois server <<<" & vbCrLf
    End Function
End Module
