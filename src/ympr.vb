Imports System.Security.Cryptography
Imports System.Data.SqlClient
Public Class ympr
    Private whoisTable As New Hashtable
    Public domain As String
    Dim lun As Integer = chaxunlun ' the query run this worker belongs to


    Public Function HashPR(ByVal URL As Object)
        Dim CheckByte As Object = 0
        Dim str As Object = "Mining PageRank is AGAINST GOOGLE'S TERMS OF SERVICE. Yes, I'm talking to you, scammer."
        Dim ua
        ua = 16909125
        Dim urlLength As Object = Len(URL)
        Try
            While CheckByte < urlLength

                ua = (ua Xor Asc(Mid(str, CheckByte Mod (Len(str)) + 1, 1)) Xor Asc(Mid(URL, CheckByte + 1, 1)))
                ua = ((RShift(ua, 23)) And 511) Or (LShift(ua, 9))

                CheckByte = CheckByte + 1
            End While
            HashPR = "8" & LCase(Hex(ua And &HFFFFFFFFL))
        Catch
            HashPR = "8accs"
        End Try
    End Function

    Function WordToHex(ByVal lValue As Object)
        Dim lByte As Object
        Dim strTemp As String = ""

        Try
            For lCount As Object = 0 To 3
                lByte = RShift(lValue, lCount * 8) And kqiqi_m_lOnBits(7)
                strTemp = strTemp & Right("0" & Hex(lByte), 2)
            Next lCount
            WordToHex = strTemp
        Catch
            WordToHex = "235412"
        End Try
    End Function
    '(原来)无符号向左移位
    ' 无符号向右移位


    Public Function LShift(ByVal lValue As Object, ByVal iShiftBits As Object) As Object
        If iShiftBits = 0 Then
            LShift = lValue
            Exit Function
        ElseIf iShiftBits = 31 Then
            If lValue And 1 Then
                LShift = &H80000000
            Else
                LShift = 0
            End If
            Exit Function
        ElseIf iShiftBits < 0 Or iShiftBits > 31 Then
            Err.Raise(6)
        End If

        If (lValue And kqiqi_m_l2Power(31 - iShiftBits)) Then
            LShift = ((lValue And kqiqi_m_lOnBits(31 - (iShiftBits + 1))) * kqiqi_m_l2Power(iShiftBits)) Or &H80000000
        Else
            LShift = ((lValue And kqiqi_m_lOnBits(31 - iShiftBits)) * kqiqi_m_l2Power(iShiftBits))
        End If
    End Function

    Public Function RShift(ByVal lValue As Object, ByVal iShiftBits As Object) As Object
        If iShiftBits = 0 Then
            RShift = lValue
            Exit Function
        ElseIf iShiftBits = 31 Then
            If lValue And &H80000000 Then
                RShift = 1
            Else
                RShift = 0
            End If
            Exit Function
        ElseIf iShiftBits < 0 Or iShiftBits > 31 Then
            Err.Raise(6)
        End If

        RShift = (lValue And &H7FFFFFFE) \ kqiqi_m_l2Power(iShiftBits)

        If (lValue And &H80000000) Then
            RShift = (RShift Or (&H40000000 \ kqiqi_m_l2Power(iShiftBits - 1)))
        End If

    End Function
    Public kqiqi_m_l2Power(30) As Object
    Public kqiqi_m_lOnBits(30) As Object
    Public Function GetGooglePR(ByVal URL As Object)
        kqiqi_m_l2Power(0) = CLng(1)
        kqiqi_m_l2Power(1) = CLng(2)
        kqiqi_m_l2Power(2) = CLng(4)
        kqiqi_m_l2Power(3) = CLng(8)
        kqiqi_m_l2Power(4) = CLng(16)
        kqiqi_m_l2Power(5) = CLng(32)
        kqiqi_m_l2Power(6) = CLng(64)
        kqiqi_m_l2Power(7) = CLng(128)
        kqiqi_m_l2Power(8) = CLng(256)
        kqiqi_m_l2Power(9) = CLng(512)
        kqiqi_m_l2Power(10) = CLng(1024)
        kqiqi_m_l2Power(11) = CLng(2048)
        kqiqi_m_l2Power(12) = CLng(4096)
        kqiqi_m_l2Power(13) = CLng(8192)
        kqiqi_m_l2Power(14) = CLng(16384)
        kqiqi_m_l2Power(15) = CLng(32768)
        kqiqi_m_l2Power(16) = CLng(65536)
        kqiqi_m_l2Power(17) = CLng(131072)
        kqiqi_m_l2Power(18) = CLng(262144)
        kqiqi_m_l2Power(19) = CLng(524288)
        kqiqi_m_l2Power(20) = CLng(1048576)
        kqiqi_m_l2Power(21) = CLng(2097152)
        kqiqi_m_l2Power(22) = CLng(4194304)
        kqiqi_m_l2Power(23) = CLng(8388608)
        kqiqi_m_l2Power(24) = CLng(16777216)
        kqiqi_m_l2Power(25) = CLng(33554432)
        kqiqi_m_l2Power(26) = CLng(67108864)
        kqiqi_m_l2Power(27) = CLng(134217728)
        kqiqi_m_l2Power(28) = CLng(268435456)
        kqiqi_m_l2Power(29) = CLng(536870912)
        kqiqi_m_l2Power(30) = CLng(1073741824)

        kqiqi_m_lOnBits(0) = CLng(1)
        kqiqi_m_lOnBits(1) = CLng(3)
        kqiqi_m_lOnBits(2) = CLng(7)
        kqiqi_m_lOnBits(3) = CLng(15)
        kqiqi_m_lOnBits(4) = CLng(31)
        kqiqi_m_lOnBits(5) = CLng(63)
        kqiqi_m_lOnBits(6) = CLng(127)
        kqiqi_m_lOnBits(7) = CLng(255)
        kqiqi_m_lOnBits(8) = CLng(511)
        kqiqi_m_lOnBits(9) = CLng(1023)
        kqiqi_m_lOnBits(10) = CLng(2047)
        kqiqi_m_lOnBits(11) = CLng(4095)
        kqiqi_m_lOnBits(12) = CLng(8191)
        kqiqi_m_lOnBits(13) = CLng(16383)
        kqiqi_m_lOnBits(14) = CLng(32767)
        kqiqi_m_lOnBits(15) = CLng(65535)
        kqiqi_m_lOnBits(16) = CLng(131071)
        kqiqi_m_lOnBits(17) = CLng(262143)
        kqiqi_m_lOnBits(18) = CLng(524287)
        kqiqi_m_lOnBits(19) = CLng(1048575)
        kqiqi_m_lOnBits(20) = CLng(2097151)
        kqiqi_m_lOnBits(21) = CLng(4194303)
        kqiqi_m_lOnBits(22) = CLng(8388607)
        kqiqi_m_lOnBits(23) = CLng(16777215)
        kqiqi_m_lOnBits(24) = CLng(33554431)
        kqiqi_m_lOnBits(25) = CLng(67108863)
        kqiqi_m_lOnBits(26) = CLng(134217727)
        kqiqi_m_lOnBits(27) = CLng(268435455)
        kqiqi_m_lOnBits(28) = CLng(536870911)
        kqiqi_m_lOnBits(29) = CLng(1073741823)
        kqiqi_m_lOnBits(30) = CLng(2147483647)

        Try
            Dim Url1 As Object = "http://toolbarqueries.google.com.hk/tbr?client=navclient-auto&features=Rank:&q=info:" & URL & "&ch=" & HashPR(URL)
            Dim html As Object = Module1.lobdotcnB(Url1)
            Dim Rank As Object
            Select Case Len(html) - 11
                Case 0
                    Rank = Trim(Mid(html, 10, 1))
                Case 1
                    Rank = Trim(Mid(html, 10, 2))
                Case Else
                    Rank = 0
            End Select
            Return Rank
        Catch
            Return "错误"
        End Try
    End Function

    Function prjg(ByVal jg As Form1)
        Dim jg2 As String()
        Dim id As Integer
        Dim index As Integer
        Dim url As String = ""
        jg2 = Split(domain, "|")
        url = jg2(0)
        id = jg2(1)
        index = jg2(2)
        Try

            Dim prj As String
            prj = GetGooglePR(url)
            If jg.zanting.Checked = True Or lun <> chaxunlun Then Exit Try
            If prshu > 5 Then
                If jg.ListView1.Items(index - 4).SubItems(6).Text = ".." Then
                    jg.zhuxian(Sub() jg.ListView1.Items(index - 4).SubItems(6).Text = "查询失败")
                End If
            End If
            jg.zhuxian(Sub() jg.ListView1.Items(index).SubItems(6).Text = prj)
            prshu = prshu + 1
            jg.przhib(id)
        Catch
            Try
                jg.zhuxian(Sub() jg.ListView1.Items(index).SubItems(6).Text = "错误")
            Catch
            End Try
            prshu = prshu + 1
            jg.przhib(id)
        End Try
        prjg = ""
    End Function
End Class
