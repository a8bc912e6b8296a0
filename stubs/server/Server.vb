' Stand-in for the outside servers: the listeners. An HTTP proxy on 127.0.0.1 (the program runs
' with http_proxy pointing here and asks for absolute URLs) and a whois server on all addresses.
' What they answer comes from Answers.vb and the data folder.
' Run: mono StandIn.exe [httpPort=8087] [whoisPort=43]; data from $STANDIN_DATA or ../../../data.
Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Text
Imports System.Threading

Module Server
    ''' <summary>
    ''' Data loads before either listener starts, so no request meets empty tables; both loops are
    ''' background threads, so the main thread sleeps for ever.
    ''' </summary>
    Sub Main(ByVal args As String())
        ' A port argument that is not a number makes CInt throw before anything listens.
        Dim httpPort As Integer = If(args.Length > 0, CInt(args(0)), 8087)
        Dim whoisPort As Integer = If(args.Length > 1, CInt(args(1)), 43)
        Dim data As String = Environment.GetEnvironmentVariable("STANDIN_DATA")
        If String.IsNullOrEmpty(data) Then
            data = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "..", "..", "..", "data")
        End If
        Answers.Load(Path.GetFullPath(data))

        Dim http As New TcpListener(IPAddress.Loopback, httpPort)
        http.Start()
        Dim whois As New TcpListener(IPAddress.Any, whoisPort)
        whois.Start()
        StartLoop(http, AddressOf HandleHttp)
        StartLoop(whois, AddressOf HandleWhois)
        ' Printed only once both listeners are started, and flushed so it appears at once even
        ' when output is piped.
        Console.WriteLine("standin ready")
        Console.Out.Flush()
        Thread.Sleep(Timeout.Infinite)
    End Sub

    ''' <summary>Accepts connections for ever, each handled on its own thread.</summary>
    Private Sub StartLoop(ByVal listener As TcpListener, ByVal handler As Action(Of TcpClient))
        Dim t As New Thread(
            Sub()
                Do
                    Dim client As TcpClient = listener.AcceptTcpClient()
                    Dim w As New Thread(
                        Sub()
                            ' A handler's exception is written to stderr and the client is still
                            ' closed, so the accept loop keeps going.
                            Try
                                handler(client)
                            Catch ex As Exception
                                Console.Error.WriteLine("standin: " & ex.Message)
                            Finally
                                client.Close()
                            End Try
                        End Sub)
                    w.IsBackground = True
                    w.Start()
                Loop
            End Sub)
        t.IsBackground = True
        t.Start()
    End Sub

    ''' <summary>Reads bytes up to and including the first occurrence of ending (at most limit).</summary>
    Private Function ReadUntil(ByVal s As Stream, ByVal ending As String, ByVal limit As Integer) As String
        ' Reads one byte at a time so nothing after the ending is taken from the stream: the
        ' request body stays there for HandleHttp; decoding waits so multi-byte characters stay
        ' whole.
        Dim buf As New List(Of Byte)
        Dim endBytes As Byte() = Encoding.ASCII.GetBytes(ending)
        Do While buf.Count < limit
            Dim b As Integer = s.ReadByte()
            If b < 0 Then Exit Do
            buf.Add(CByte(b))
            If buf.Count >= endBytes.Length AndAlso
               buf.GetRange(buf.Count - endBytes.Length, endBytes.Length).SequenceEqual(endBytes) Then Exit Do
        Loop
        Return Encoding.UTF8.GetString(buf.ToArray())
    End Function

    Private Sub HandleHttp(ByVal client As TcpClient)
        Dim s As NetworkStream = client.GetStream()
        ' A read that waits longer than 15 seconds throws, which StartLoop logs before closing the
        ' connection.
        s.ReadTimeout = 15000
        Dim head As String = ReadUntil(s, vbCrLf & vbCrLf, 65536)
        Dim lines As String() = head.Split(New String() {vbCrLf}, StringSplitOptions.None)
        Dim first As String() = lines(0).Split(" "c)
        ' An empty or one-word request line ends the handler with no reply.
        If first.Length < 2 Then Return
        Dim method As String = first(0).ToUpperInvariant()
        Dim target As String = first(1)
        Dim host As String = ""
        Dim length As Integer = 0
        Dim expectContinue As Boolean = False
        For Each line As String In lines
            Dim c As Integer = line.IndexOf(":"c)
            If c <= 0 Then Continue For
            Dim name As String = line.Substring(0, c).Trim().ToLowerInvariant()
            Dim value As String = line.Substring(c + 1).Trim()
            If name = "host" Then host = value
            ' A Content-Length that fails to parse leaves length 0, so no body is read.
            If name = "content-length" Then Integer.TryParse(value, length)
            If name = "expect" AndAlso value.ToLowerInvariant().Contains("100-continue") Then expectContinue = True
        Next
        ' Sent before the body is read, since a client asking for 100-continue may hold the body
        ' back until it arrives.
        If expectContinue Then
            Dim cont As Byte() = Encoding.ASCII.GetBytes("HTTP/1.1 100 Continue" & vbCrLf & vbCrLf)
            s.Write(cont, 0, cont.Length)
        End If
        ' The upper bound is length - 1, so length 0 gives an empty array.
        Dim body(Math.Max(length, 0) - 1) As Byte
        Dim got As Integer = 0
        Do While got < length
            ' Read may return fewer bytes than asked, so it loops; a client closing early ends the
            ' loop with the rest left zero.
            Dim n As Integer = s.Read(body, got, length - got)
            If n <= 0 Then Exit Do
            got += n
        Loop

        ' The absolute URL of a proxy request: http://host[:port]/path?query
        Dim rest As String = target
        If rest.StartsWith("http://", StringComparison.OrdinalIgnoreCase) Then
            rest = rest.Substring(7)
            Dim slash As Integer = rest.IndexOf("/"c)
            host = If(slash < 0, rest, rest.Substring(0, slash))
            rest = If(slash < 0, "/", rest.Substring(slash))
        End If
        ' Drops the port, whether it came from the URL or from Host.
        If host.Contains(":") Then host = host.Substring(0, host.IndexOf(":"c))
        Dim pathPart As String = rest
        Dim query As String = ""
        Dim q As Integer = rest.IndexOf("?"c)
        If q >= 0 Then
            pathPart = rest.Substring(0, q)
            query = rest.Substring(q + 1)
        End If

        Dim answer As Reply
        If method = "GET" OrElse method = "POST" OrElse method = "HEAD" Then
            answer = Answers.ForHttp(method, host.ToLowerInvariant(), pathPart, query)
        Else
            ' Any other method, CONNECT included, gets 405.
            answer = New Reply(405, "method not served by the stand-in")
        End If
        Console.WriteLine(method & " " & target & " -> " & answer.Status)

        ' Only 200 and 404 get their own reason text; every other status says "Error".
        Dim reason As String = If(answer.Status = 200, "OK", If(answer.Status = 404, "Not Found", "Error"))
        ' Content-Length is the body's size even for HEAD, which sends no body; Connection: close
        ' matches StartLoop closing the socket after one reply.
        Dim header As String = "HTTP/1.1 " & answer.Status & " " & reason & vbCrLf &
            "Content-Type: " & answer.ContentType & vbCrLf &
            "Content-Length: " & answer.Body.Length & vbCrLf &
            "Connection: close" & vbCrLf & "Proxy-Connection: close" & vbCrLf & vbCrLf
        Dim hb As Byte() = Encoding.ASCII.GetBytes(header)
        s.Write(hb, 0, hb.Length)
        If method <> "HEAD" Then s.Write(answer.Body, 0, answer.Body.Length)
        s.Flush()
    End Sub

    Private Sub HandleWhois(ByVal client As TcpClient)
        Dim s As NetworkStream = client.GetStream()
        s.ReadTimeout = 15000
        ' A whois query is one line up to LF, at most 512 bytes; Trim removes the CR.
        Dim asked As String = ReadUntil(s, vbLf, 512).Trim()
        ' ASCII turns any non-ASCII character, such as one in a registrar name, into "?".
        Dim reply As Byte() = Encoding.ASCII.GetBytes(Answers.Whois(asked))
        Console.WriteLine("WHOIS " & asked)
        s.Write(reply, 0, reply.Length)
        s.Flush()
    End Sub
End Module

''' <summary>One HTTP answer: status, content type and the body bytes (text is UTF-8).</summary>
Public Class Reply
    Public Status As Integer
    Public ContentType As String = "text/html; charset=utf-8"
    Public Body As Byte()

    Public Sub New(ByVal status As Integer, ByVal text As String)
        Me.Status = status
        Me.Body = Encoding.UTF8.GetBytes(text)
    End Sub

    Public Sub New(ByVal status As Integer, ByVal bytes As Byte(), ByVal type As String)
        Me.Status = status
        Me.Body = bytes
        Me.ContentType = type
    End Sub
End Class
