''' <summary>
''' Looks up a filing status for one domain and writes it into a list row: beianjgv unpacks the
''' domain field, beianfy encodes the name's first label with zshu (which relies on pdshu's letter
''' and digit counts) plus a fixed code per suffix, passes the assembled query to lobdotcnA, and
''' zuihou reduces the reply to "0"–"10" or "X". The result goes into column 5 of the row, then the
''' quanzshu counter is raised and quanzb is called with the row's position. The lun field is
''' compared with chaxunlun so that results from an older run are dropped. fanyi and guofanyi encode
''' a digit string and read it back, hzfanyi maps marker substrings to a regional prefix such as
''' "京icp备", and jiam substitutes digits with padded letters; the lookup path calls none of these
''' four. WeightStarter holds one instance and calls beianjgv from Run.
''' </summary>
Public Class ymquanz
    ''' <summary>
    ''' Packed as "name|position|row index"; beianjgv splits it on "|" and needs all three parts,
    ''' with the last two as integer text.
    ''' </summary>
    Public domain As String
    ''' <summary>
    ''' The value is taken from chaxunlun when the object is created, so a later change to chaxunlun
    ''' tells beianjgv that this result is stale.
    ''' </summary>
    Dim lun As Integer = chaxunlun ' the query run this worker belongs to
    Dim whoisTable As Hashtable = New Hashtable
    ''' <summary>
    ''' Only slots 0 and 1 reach the result, as "letters||digits", after trimming: "ab-12" gives
    ''' "2||2". Slot 2 counts characters whose Asc value is negative, and slot 3 takes everything
    ''' else, such as "-" or ".".
    ''' </summary>
    Function pdshu(ByVal zhi)
        '统计字母数字个数
        Dim jgg(3) As Integer
        Dim zhi1 As String = Trim(zhi)
        For i = 1 To Len(zhi1)
            Dim s As Integer = Asc(Mid(zhi1, i, 1))
            If (s >= Asc("A") And s <= Asc("Z")) Or (s >= Asc("a") And s <= Asc("z")) Then
                jgg(0) = jgg(0) + 1
            ElseIf s >= Asc("0") And s <= Asc("9") Then
                jgg(1) = jgg(1) + 1
            Else
                If s < 0 Then
                    jgg(2) = jgg(2) + 1
                Else
                    jgg(3) = jgg(3) + 1
                End If
            End If
        Next
        Return jgg(0) & "||" & jgg(1)
    End Function
    ''' <summary>
    ''' Codes each character of zhii with a fixed table, except that once QCD letters have been
    ''' coded and QCD equals the letter count minus one, the next character goes through the ZMD
    ''' table instead; digits work the same way with SZD3 and the NDD table. If the input has no
    ''' digits, both special branches are skipped and every character takes the regular table.
    ''' </summary>
    Function zshu(ByVal zhii)
        ''''''字母数字转换为strdd32
        Dim M4D3() As String = Split(pdshu(zhii), "||")
        Dim M6D3 As String = ""
        Dim M7D3 As String = M4D3(1)
        Dim MND3, QBD, QCD, SZD3 As Integer
        Dim M5D3 As String = M4D3(0)
        SZD3 = 0 : QCD = 0 : QBD = 0 : MND3 = 0
        For U = 1 To Len(zhii)
            ' The code for "-" depends only on whether the whole input starts with a digit, not on
            ' the characters around the dash.
            If Mid(Trim(zhii), U, 1) = "-" Then
                If Not IsNumeric(Mid(Trim(zhii), 1, 1)) Then
                    M6D3 = M6D3 & "ME"
                Else
                    M6D3 = M6D3 & "M4D3"
                End If
            Else
                If M7D3 = 0 Then
                Else
                    ' QBD is a latch so ZMD runs at most once. For "ab12" (2 letters, 2 digits):
                    ' "a" gives "v" and QCD becomes 1; "b" meets QCD = 1 and goes to ZMD for
                    ' "GCD"; "1" gives "BD" and SZD3 becomes 1; "2" meets SZD3 = 1 and goes to NDD
                    ' for "C", so the result is "vGCDBDC".
                    If QBD = 0 Then
                        ' The test compares counts, not the current character; ZMD appends only if
                        ' the character at U is a lowercase letter, and it leaves QCD unchanged.
                        If QCD = M5D3 - 1 Then
                            QBD = 1
                            ' When the input starts with a digit and U is the final position, the
                            ' character is coded by the regular table instead of ZMD.
                            If IsNumeric(Mid(Trim(zhii), 1, 1)) Then
                                If U = (Len(zhii)) Then
                                    GoTo QDD
                                End If
                            End If
                            GoTo ZMD
                        End If
                    End If
                    ' MND3 latches NDD to one use. Since SZD3 starts at 0, with a single digit
                    ' this test already holds at the first character that reaches it, and NDD
                    ' appends only if that character is a digit.
                    If MND3 = 0 Then
                        If SZD3 = M7D3 - 1 Then
                            MND3 = 1
                            GoTo NDD
                        End If
                    End If
                End If
' Regular table: every lowercase letter adds to QCD and every digit to SZD3, and these counts
' drive the two latches above. "c" and "6" share the code "6D3", as do "s" and "7" with "7D3";
' uppercase letters and other characters append nothing.
QDD:
                If Mid(Trim(zhii), U, 1) = "a" Then
                    M6D3 = M6D3 & "v"
                    QCD = QCD + 1
                End If
                If Mid(Trim(zhii), U, 1) = "b" Then
                    M6D3 = M6D3 & "w"
                    QCD = QCD + 1
                End If
                If Mid(Trim(zhii), U, 1) = "c" Then
                    M6D3 = M6D3 & "6D3"
                    QCD = QCD + 1
                End If
                If Mid(Trim(zhii), U, 1) = "d" Then
                    M6D3 = M6D3 & "y"
                    QCD = QCD + 1
                End If
                If Mid(Trim(zhii), U, 1) = "e" Then
                    M6D3 = M6D3 & "z"
                    QCD = QCD + 1
                End If
                If Mid(Trim(zhii), U, 1) = "f" Then
                    M6D3 = M6D3 & "g"
                    QCD = QCD + 1
                End If
                If Mid(Trim(zhii), U, 1) = "g" Then
                    M6D3 = M6D3 & "GH"
                    QCD = QCD + 1
                End If
                If Mid(Trim(zhii), U, 1) = "h" Then
                    M6D3 = M6D3 & "GI"
                    QCD = QCD + 1
                End If
                If Mid(Trim(zhii), U, 1) = "i" Then
                    M6D3 = M6D3 & "GJ"
                    QCD = QCD + 1
                End If
                If Mid(Trim(zhii), U, 1) = "j" Then
                    M6D3 = M6D3 & "QB"
                    QCD = QCD + 1
                End If
                If Mid(Trim(zhii), U, 1) = "k" Then
                    M6D3 = M6D3 & "QC"
                    QCD = QCD + 1
                End If
                If Mid(Trim(zhii), U, 1) = "l" Then
                    M6D3 = M6D3 & "QD"
                    QCD = QCD + 1
                End If
                If Mid(Trim(zhii), U, 1) = "m" Then
                    M6D3 = M6D3 & "QE"
                    QCD = QCD + 1
                End If
                If Mid(Trim(zhii), U, 1) = "n" Then
                    M6D3 = M6D3 & "QF"
                    QCD = QCD + 1
                End If
                If Mid(Trim(zhii), U, 1) = "o" Then
                    M6D3 = M6D3 & "QG"
                    QCD = QCD + 1
                End If
                If Mid(Trim(zhii), U, 1) = "p" Then
                    M6D3 = M6D3 & "U"
                    QCD = QCD + 1
                End If
                If Mid(Trim(zhii), U, 1) = "q" Then
                    M6D3 = M6D3 & "V"
                    QCD = QCD + 1
                End If
                If Mid(Trim(zhii), U, 1) = "r" Then
                    M6D3 = M6D3 & "W"
                    QCD = QCD + 1
                End If
                If Mid(Trim(zhii), U, 1) = "s" Then
                    M6D3 = M6D3 & "7D3"
                    QCD = QCD + 1
                End If
                If Mid(Trim(zhii), U, 1) = "t" Then
                    M6D3 = M6D3 & "Y"
                    QCD = QCD + 1
                End If
                If Mid(Trim(zhii), U, 1) = "u" Then
                    M6D3 = M6D3 & "Z"
                    QCD = QCD + 1
                End If
                If Mid(Trim(zhii), U, 1) = "v" Then
                    M6D3 = M6D3 & "HG"
                    QCD = QCD + 1
                End If
                If Mid(Trim(zhii), U, 1) = "w" Then
                    M6D3 = M6D3 & "h"
                    QCD = QCD + 1
                End If
                If Mid(Trim(zhii), U, 1) = "x" Then
                    M6D3 = M6D3 & "HI"
                    QCD = QCD + 1
                End If
                If Mid(Trim(zhii), U, 1) = "y" Then
                    M6D3 = M6D3 & "HJ"
                    QCD = QCD + 1
                End If
                If Mid(Trim(zhii), U, 1) = "z" Then
                    M6D3 = M6D3 & "RB"
                    QCD = QCD + 1
                End If
                If Mid(Trim(zhii), U, 1) = "0" Then
                    M6D3 = M6D3 & "AD"
                    SZD3 = SZD3 + 1
                End If
                If Mid(Trim(zhii), U, 1) = "1" Then
                    M6D3 = M6D3 & "BD"
                    SZD3 = SZD3 + 1
                End If
                If Mid(Trim(zhii), U, 1) = "2" Then
                    M6D3 = M6D3 & "CD"
                    SZD3 = SZD3 + 1
                End If
                If Mid(Trim(zhii), U, 1) = "3" Then
                    M6D3 = M6D3 & "DD"
                    SZD3 = SZD3 + 1
                End If
                If Mid(Trim(zhii), U, 1) = "4" Then
                    M6D3 = M6D3 & "4D3"
                    SZD3 = SZD3 + 1
                End If
                If Mid(Trim(zhii), U, 1) = "5" Then
                    M6D3 = M6D3 & "5D3"
                    SZD3 = SZD3 + 1
                End If
                If Mid(Trim(zhii), U, 1) = "6" Then
                    M6D3 = M6D3 & "6D3"
                    SZD3 = SZD3 + 1
                End If
                If Mid(Trim(zhii), U, 1) = "7" Then
                    M6D3 = M6D3 & "7D3"
                    SZD3 = SZD3 + 1
                End If
                If Mid(Trim(zhii), U, 1) = "8" Then
                    M6D3 = M6D3 & "8D3"
                    SZD3 = SZD3 + 1
                End If
                If Mid(Trim(zhii), U, 1) = "9" Then
                    M6D3 = M6D3 & "9D3"
                    SZD3 = SZD3 + 1
                End If
            End If
            ' Jumping past NDD and ZMD ensures each character is coded by exactly one table.
            GoTo NMND
' The final digit gets a single capital A–J instead of its two- or three-character regular code;
' SZD3 is not raised here.
NDD:
            If SZD3 = M7D3 - 1 Then
                If Mid(Trim(zhii), U, 1) = "0" Then
                    M6D3 = M6D3 & "A"
                End If
            End If
            If SZD3 = M7D3 - 1 Then
                If Mid(Trim(zhii), U, 1) = "1" Then
                    M6D3 = M6D3 & "B"
                End If
            End If
            If SZD3 = M7D3 - 1 Then
                If Mid(Trim(zhii), U, 1) = "2" Then
                    M6D3 = M6D3 & "C"
                End If
            End If
            If SZD3 = M7D3 - 1 Then
                If Mid(Trim(zhii), U, 1) = "3" Then
                    M6D3 = M6D3 & "D"
                End If
            End If
            If SZD3 = M7D3 - 1 Then
                If Mid(Trim(zhii), U, 1) = "4" Then
                    M6D3 = M6D3 & "E"
                End If
            End If
            If SZD3 = M7D3 - 1 Then
                If Mid(Trim(zhii), U, 1) = "5" Then
                    M6D3 = M6D3 & "F"
                End If
            End If
            If SZD3 = M7D3 - 1 Then
                If Mid(Trim(zhii), U, 1) = "6" Then
                    M6D3 = M6D3 & "G"
                End If
            End If
            If SZD3 = M7D3 - 1 Then
                If Mid(Trim(zhii), U, 1) = "7" Then
                    M6D3 = M6D3 & "H"
                End If
            End If
            If SZD3 = M7D3 - 1 Then
                If Mid(Trim(zhii), U, 1) = "8" Then
                    M6D3 = M6D3 & "I"
                End If
            End If
            If SZD3 = M7D3 - 1 Then
                If Mid(Trim(zhii), U, 1) = "9" Then
                    M6D3 = M6D3 & "J"
                End If
            End If
            GoTo NMND
' The final letter gets a longer code of its own; only lowercase letters match, so any other
' character reaching this point adds nothing.
ZMD:
            If QCD = M5D3 - 1 Then
                If Mid(Trim(zhii), U, 1) = "a" Then
                    M6D3 = M6D3 & "GBD"
                End If
            End If
            If QCD = M5D3 - 1 Then
                If Mid(Trim(zhii), U, 1) = "b" Then
                    M6D3 = M6D3 & "GCD"
                End If
            End If
            If QCD = M5D3 - 1 Then
                If Mid(Trim(zhii), U, 1) = "c" Then
                    M6D3 = M6D3 & "6d3"
                End If
            End If
            If QCD = M5D3 - 1 Then
                If Mid(Trim(zhii), U, 1) = "d" Then
                    M6D3 = M6D3 & "G4D3"
                End If
            End If
            If QCD = M5D3 - 1 Then
                If Mid(Trim(zhii), U, 1) = "e" Then
                    M6D3 = M6D3 & "G5D3"
                End If
            End If
            If QCD = M5D3 - 1 Then
                If Mid(Trim(zhii), U, 1) = "f" Then
                    M6D3 = M6D3 & "G6D3"
                End If
            End If
            If QCD = M5D3 - 1 Then
                If Mid(Trim(zhii), U, 1) = "g" Then
                    M6D3 = M6D3 & "G7D3"
                End If
            End If
            If QCD = M5D3 - 1 Then
                If Mid(Trim(zhii), U, 1) = "h" Then
                    M6D3 = M6D3 & "G8D3"
                End If
            End If
            If QCD = M5D3 - 1 Then
                If Mid(Trim(zhii), U, 1) = "i" Then
                    M6D3 = M6D3 & "G9D3"
                End If
            End If
            If QCD = M5D3 - 1 Then
                If Mid(Trim(zhii), U, 1) = "j" Then
                    M6D3 = M6D3 & "QBD"
                End If
            End If
            If QCD = M5D3 - 1 Then
                If Mid(Trim(zhii), U, 1) = "k" Then
                    M6D3 = M6D3 & "QCD"
                End If
            End If
            If QCD = M5D3 - 1 Then
                If Mid(Trim(zhii), U, 1) = "l" Then
                    M6D3 = M6D3 & "Qd"
                End If
            End If
            If QCD = M5D3 - 1 Then
                If Mid(Trim(zhii), U, 1) = "m" Then
                    M6D3 = M6D3 & "6OD3"
                End If
            End If
            If QCD = M5D3 - 1 Then
                If Mid(Trim(zhii), U, 1) = "n" Then
                    M6D3 = M6D3 & "Q5D3"
                End If
            End If
            If QCD = M5D3 - 1 Then
                If Mid(Trim(zhii), U, 1) = "o" Then
                    M6D3 = M6D3 & "Q6D3"
                End If
            End If
            If QCD = M5D3 - 1 Then
                If Mid(Trim(zhii), U, 1) = "p" Then
                    M6D3 = M6D3 & "UD"
                End If
            End If
            If QCD = M5D3 - 1 Then
                If Mid(Trim(zhii), U, 1) = "q" Then
                    M6D3 = M6D3 & "VD"
                End If
            End If
            If QCD = M5D3 - 1 Then
                If Mid(Trim(zhii), U, 1) = "r" Then
                    M6D3 = M6D3 & "WD"
                End If
            End If
            If QCD = M5D3 - 1 Then
                If Mid(Trim(zhii), U, 1) = "s" Then
                    M6D3 = M6D3 & "4d3"
                End If
            End If
            If QCD = M5D3 - 1 Then
                If Mid(Trim(zhii), U, 1) = "t" Then
                    M6D3 = M6D3 & "H4D3"
                End If
            End If
            If QCD = M5D3 - 1 Then
                If Mid(Trim(zhii), U, 1) = "u" Then
                    M6D3 = M6D3 & "H5D3"
                End If
            End If
            If QCD = M5D3 - 1 Then
                If Mid(Trim(zhii), U, 1) = "v" Then
                    M6D3 = M6D3 & "H6D3"
                End If
            End If
            If QCD = M5D3 - 1 Then
                If Mid(Trim(zhii), U, 1) = "w" Then
                    M6D3 = M6D3 & "H7D3"
                End If
            End If
            If QCD = M5D3 - 1 Then
                If Mid(Trim(zhii), U, 1) = "x" Then
                    M6D3 = M6D3 & "H8D3"
                End If
            End If
            If QCD = M5D3 - 1 Then
                If Mid(Trim(zhii), U, 1) = "y" Then
                    M6D3 = M6D3 & "H9D3"
                End If
            End If
            If QCD = M5D3 - 1 Then
                If Mid(Trim(zhii), U, 1) = "z" Then
                    M6D3 = M6D3 & "RBD"
                End If
            End If
NMND:
        Next
        ' The order matters: "D3DD" must be folded before "DD". A non-final "4" followed by a
        ' non-final "3" gives "4D3DD", which becomes "4dD3"; running the "DD" step first would
        ' instead give "4D3d".
        M6D3 = Replace(M6D3, "D3DD", "dD3", 1, -1, vbBinaryCompare)
        M6D3 = Replace(M6D3, "D34D3", "DND3", 1, -1, vbBinaryCompare)
        M6D3 = Replace(M6D3, "DD", "d", 1, -1, vbBinaryCompare)
        Return M6D3
    End Function
    ''' <summary>
    ''' Codes the text before the first "." with zshu, adding "d" if zhii starts with a digit and
    ''' "D" otherwise, and picks a fixed code for the suffix. It returns "暂不支持" for names with none
    ''' of the listed suffixes, and "错误" for any exception, including one from the request.
    ''' </summary>
    Function beianfy(ByVal zhii)
        ''''''X2||网站备案
        Dim g As String = ""
        Try


            ' With a limit of -1 every part is kept; only element 0 is used, so "shop.example.com"
            ' codes "shop".
            Dim m4d3() As String = Split(zhii, ".", -1, vbBinaryCompare)
            Dim m5d3 As String = m4d3(0)
            If IsNumeric(Mid(Trim(zhii), 1, 1)) Then
                g = "d" & zshu(m5d3)
            Else
                g = "D" & zshu(m5d3)
            End If
            Dim M6D3, M7D3 As String
            M6D3 = ""
            M7D3 = ""
            ' InStr matches a suffix anywhere in the name, so the order of branches decides:
            ' compound suffixes are tested before ".cn", and ".com" before ".co", which it
            ' contains. "x.com.cn" therefore takes the ".com.cn" code, not the ".cn" or ".com"
            ' one.
            If InStr(zhii, ".cn", vbBinaryCompare) = 0 And InStr(zhii, ".org", vbBinaryCompare) = 0 And InStr(zhii, ".net", vbBinaryCompare) = 0 And InStr(zhii, ".com", vbBinaryCompare) = 0 And InStr(zhii, ".biz", vbBinaryCompare) = 0 And InStr(zhii, ".cc", vbBinaryCompare) = 0 And InStr(zhii, ".co", vbBinaryCompare) = 0 And InStr(zhii, ".info", vbBinaryCompare) = 0 Then
                Return "暂不支持"
            ElseIf InStr(zhii, ".org.cn", vbBinaryCompare) Then
                M6D3 = "QGWGHMF6D3QFM"
            ElseIf InStr(zhii, ".com.cn", vbBinaryCompare) Then
                M6D3 = "6D3QGQEMF6D3QFM"
            ElseIf InStr(zhii, ".net.cn", vbBinaryCompare) Then
                M6D3 = "QFzYMF6D3QFM"
            ElseIf InStr(zhii, ".cn", vbBinaryCompare) Then
                M6D3 = "6D3QFM"
            ElseIf InStr(zhii, ".org", vbBinaryCompare) Then
                M6D3 = "QGWGHM"
            ElseIf InStr(zhii, ".net", vbBinaryCompare) Then
                M6D3 = "QFzYM"
            ElseIf InStr(zhii, ".com", vbBinaryCompare) Then
                M6D3 = "6D3QGQEM"
            ElseIf InStr(zhii, ".co", vbBinaryCompare) Then
                M6D3 = "6D3QGM"
            ElseIf InStr(zhii, ".biz", vbBinaryCompare) Then
                M6D3 = "wGJRBM"
            ElseIf InStr(zhii, ".cc", vbBinaryCompare) Then
                M6D3 = "6D36D3M"
            ElseIf InStr(zhii, ".info", vbBinaryCompare) Then
                M6D3 = "GJQFgQGM"
            Else
            End If
8000:       M7D3 = lobdotcnA(lianj(2) & "?niu=D36dD35D35D3BdD8D37D3yAVVMF6D3QGQEMDwDCD4DND3Hy6dd3IvDCD6D3BdyzwD7D39D3BDJwz6D3wG4D3HyG6D37DND3HM" & g & "MF" & M6D3 & "d4d3G4D3IzG5DND35D3CDJG6D38D35D3AD8D36D3F6D3G4D39D38D35D3IG6D3JvDCD9D38D3IwG2&jbr=y&br=0")
            ' M7D3 holds what lobdotcnA returned for the query built from lianj(2), g and the
            ' suffix code; zuihou turns it into the result string.
            Return zuihou(M7D3)
        Catch
            Return "错误"
        End Try
    End Function
    ''' <summary>
    ''' Every check runs in order and each hit overwrites jgg, so the last matching marker decides;
    ''' a reply with no marker, or an empty one, yields "X".
    ''' </summary>
    Function zuihou(ByVal zhii)
        '''备案网站返回
        Dim jgg As String = "X"
        If InStr(zhii, "CMFCRdA7e4P") Then
            jgg = "0"
        End If
        If InStr(zhii, "CMFCRdB7e4P") Then
            jgg = "1"
        End If
        If InStr(zhii, "CMFCRdC7e4P") Then
            jgg = "2"
        End If
        If InStr(zhii, "CMFCRdD7e4P") Then
            jgg = "3"
        End If
        If InStr(zhii, "CMFCRdE7e4P") Then
            jgg = "4"
        End If
        If InStr(zhii, "CMFCRdF7e4P") Then
            jgg = "5"
        End If
        If InStr(zhii, "CMFCRdG7e4P") Then
            jgg = "6"
        End If
        If InStr(zhii, "CMFCRdH7e4P") Then
            jgg = "7"
        End If
        If InStr(zhii, "CMFCRdI7e4P") Then
            jgg = "8"
        End If
        If InStr(zhii, "CMFCRdJ7e4P") Then
            jgg = "9"
        End If
        If InStr(zhii, "CMFCRdBDA7e4P") Then
            jgg = "10"
        End If
        Return jgg
    End Function
    ''' <summary>
    ''' Runs one lookup for the row described by domain and records the outcome. On success the cell
    ''' gets beianfy's text; on any exception it gets "错误". Either way, unless the drop condition
    ''' below holds, the counter is raised and quanzb is told the position. The return value is
    ''' always an empty string.
    ''' </summary>
    Function beianjgv(ByVal jgcd As Form1)
        '''''''域名|位置|值||执行结果存储到列表
        Dim M4D3() As String
        Dim zhiguan As String = ""
        ' Element 0 is the domain, 1 the position passed to quanzb, and 2 the list row index.
        M4D3 = Split(domain, "|", -1, vbBinaryCompare)
        zhiguan = M4D3(0)
        ' These conversions run before the Try, so a missing or non-numeric part raises out of
        ' this method without touching the cell or the counter.
        Dim seza As Integer = M4D3(1)
        Dim suoyin As Integer = M4D3(2)
        Dim yangshishi As String
        Try
            ' beianfy catches its own exceptions and returns "错误", so the Catch below mainly
            ' covers failures while updating the list or in quanzb.
            yangshishi = beianfy(zhiguan)
            ' While zanting is checked, or once a new run has started, the result is dropped and
            ' the cell, quanzshu and quanzb are all left unchanged.
            If jgcd.zanting.Checked = True Or lun <> chaxunlun Then
            Else
                ' The lambda captures yangshishi and suoyin; zhuxian receives it and the write
                ' targets sub-item 5 of that row.
                jgcd.zhuxian(Sub() jgcd.ListView1.Items(suoyin).SubItems(5).Text = yangshishi)
                ' The counter is raised on both the success and the failure path, so each finished
                ' row is counted once there.
                quanzshu += 1
                jgcd.quanzb(seza)
            End If
1000:
        Catch yh As Exception
            ' The inner Try swallows a failure of the error write itself, so counting and quanzb
            ' still happen after it.
            Try
                jgcd.zhuxian(Sub() jgcd.ListView1.Items(suoyin).SubItems(5).Text = "错误")
            Catch cuowu As Exception
            End Try
            quanzshu += 1
            jgcd.quanzb(seza)
        End Try
        Return ""
    End Function
    ''' <summary>
    ''' Codes a digit string: every digit but the final one uses the same codes as zshu's regular
    ''' table, and the final digit becomes one letter K–T. For "33": the first "3" gives "DD", QCD
    ''' becomes 1 = Len - 1, the second gives "N", and the replacements turn "DDN" into "dN". A
    ''' single digit goes straight to the K–T table; non-digits add nothing and do not raise QCD.
    ''' </summary>
    Function fanyi(ByVal zhii)
        '''''数字字符串转换为dynamicdns
        Dim jgg As String = ""
        Dim SD3 As Integer = 0
        Dim QCD As Integer = 0
        For i = 1 To Len(zhii)
            If QCD = (Len(zhii) - 1) Then
            Else
                If Mid(Trim(zhii), i, 1) = "0" Then
                    jgg = jgg & "AD"
                    QCD = QCD + 1
                End If
                If Mid(Trim(zhii), i, 1) = "1" Then
                    jgg = jgg & "BD"
                    QCD = QCD + 1
                End If
                If Mid(Trim(zhii), i, 1) = "2" Then
                    jgg = jgg & "CD"
                    QCD = QCD + 1
                End If
                If Mid(Trim(zhii), i, 1) = "3" Then
                    jgg = jgg & "DD"
                    QCD = QCD + 1
                End If
                If Mid(Trim(zhii), i, 1) = "4" Then
                    jgg = jgg & "4D3"
                    QCD = QCD + 1
                End If
                If Mid(Trim(zhii), i, 1) = "5" Then
                    jgg = jgg & "5D3"
                    QCD = QCD + 1
                End If
                If Mid(Trim(zhii), i, 1) = "6" Then
                    jgg = jgg & "6D3"
                    QCD = QCD + 1
                End If
                If Mid(Trim(zhii), i, 1) = "7" Then
                    jgg = jgg & "7D3"
                    QCD = QCD + 1
                End If
                If Mid(Trim(zhii), i, 1) = "8" Then
                    jgg = jgg & "8D3"
                    QCD = QCD + 1
                End If
                If Mid(Trim(zhii), i, 1) = "9" Then
                    jgg = jgg & "9D3"
                    QCD = QCD + 1
                End If
                ' Skipping the final-letter checks keeps a digit from being coded twice in one
                ' pass.
                GoTo NBSD
            End If
            If QCD = (Len(zhii) - 1) Then
                If Mid(Trim(zhii), i, 1) = "0" Then
                    jgg = jgg & "K"
                End If
            End If
            If QCD = (Len(zhii) - 1) Then
                If Mid(Trim(zhii), i, 1) = "1" Then
                    jgg = jgg & "L"
                End If
            End If
            If QCD = (Len(zhii) - 1) Then
                If Mid(Trim(zhii), i, 1) = "2" Then
                    jgg = jgg & "M"
                End If
            End If
            If QCD = (Len(zhii) - 1) Then
                If Mid(Trim(zhii), i, 1) = "3" Then
                    jgg = jgg & "N"
                End If
            End If
            If QCD = (Len(zhii) - 1) Then
                If Mid(Trim(zhii), i, 1) = "4" Then
                    jgg = jgg & "O"
                End If
            End If
            If QCD = (Len(zhii) - 1) Then
                If Mid(Trim(zhii), i, 1) = "5" Then
                    jgg = jgg & "P"
                End If
            End If
            If QCD = (Len(zhii) - 1) Then
                If Mid(Trim(zhii), i, 1) = "6" Then
                    jgg = jgg & "Q"
                End If
            End If
            If QCD = (Len(zhii) - 1) Then
                If Mid(Trim(zhii), i, 1) = "7" Then
                    jgg = jgg & "R"
                End If
            End If
            If QCD = (Len(zhii) - 1) Then
                If Mid(Trim(zhii), i, 1) = "8" Then
                    jgg = jgg & "S"
                End If
            End If
            If QCD = (Len(zhii) - 1) Then
                If Mid(Trim(zhii), i, 1) = "9" Then
                    jgg = jgg & "T"
                End If
            End If
NBSD:
        Next
        ' The same three replacements, in the same order, as zshu, so the multi-character digit
        ' codes fold identically.
        jgg = Replace(jgg, "D3DD", "dD3", 1, -1, vbBinaryCompare)
        jgg = Replace(jgg, "D34D3", "DND3", 1, -1, vbBinaryCompare)
        jgg = Replace(jgg, "DD", "d", 1, -1, vbBinaryCompare)
        Return jgg
    End Function
    ''' <summary>
    ''' Reverses fanyi: "dN" becomes "DDN", the final "N" is cut off, "DD" becomes "3", and the
    ''' final "N" appends "3", giving "33". zhii must not be empty, because Left would then receive
    ''' -1 and raise.
    ''' </summary>
    Function guofanyi(ByVal zhii)
        ''''dynamicdns转回数字1
        zhii = Replace(zhii, "DND3", "D34D3", 1, -1, vbBinaryCompare)
        zhii = Replace(zhii, "dD3", "D3DD", 1, -1, vbBinaryCompare)
        zhii = Replace(zhii, "d", "DD", 1, -1, vbBinaryCompare)
        ' The first Left drops the final K–T letter. The later ones also use the length of zhii,
        ' which is never shorter than jgg because each replacement shrinks it, so they cut nothing
        ' more.
        Dim jgg As String = Replace(Left(zhii, Len(zhii) - 1), "9D3", "9", 1, -1, vbBinaryCompare)
        jgg = Replace(Left(jgg, Len(zhii) - 1), "8D3", "8", 1, -1, vbBinaryCompare)
        jgg = Replace(Left(jgg, Len(zhii) - 1), "7D3", "7", 1, -1, vbBinaryCompare)
        jgg = Replace(Left(jgg, Len(zhii) - 1), "6D3", "6", 1, -1, vbBinaryCompare)
        jgg = Replace(Left(jgg, Len(zhii) - 1), "5D3", "5", 1, -1, vbBinaryCompare)
        jgg = Replace(Left(jgg, Len(zhii) - 1), "4D3", "4", 1, -1, vbBinaryCompare)
        ' "CD", "BD" and "AD" are replaced before "DD" because "2" followed by "3" reads "CDDD":
        ' doing "DD" first would pair the wrong letters and give "C3D", while this order gives
        ' "2DD" and then "23".
        jgg = Replace(Left(jgg, Len(zhii) - 1), "CD", "2", 1, -1, vbBinaryCompare)
        jgg = Replace(Left(jgg, Len(zhii) - 1), "BD", "1", 1, -1, vbBinaryCompare)
        jgg = Replace(Left(jgg, Len(zhii) - 1), "AD", "0", 1, -1, vbBinaryCompare)
        jgg = Replace(Left(jgg, Len(zhii) - 1), "DD", "3", 1, -1, vbBinaryCompare)
        ' Only K–T append a final digit; any other final character adds nothing.
        If Right(zhii, 1) = "K" Then jgg = jgg & "0"
        If Right(zhii, 1) = "L" Then jgg = jgg & "1"
        If Right(zhii, 1) = "M" Then jgg = jgg & "2"
        If Right(zhii, 1) = "N" Then jgg = jgg & "3"
        If Right(zhii, 1) = "O" Then jgg = jgg & "4"
        If Right(zhii, 1) = "P" Then jgg = jgg & "5"
        If Right(zhii, 1) = "Q" Then jgg = jgg & "6"
        If Right(zhii, 1) = "R" Then jgg = jgg & "7"
        If Right(zhii, 1) = "S" Then jgg = jgg & "8"
        If Right(zhii, 1) = "T" Then jgg = jgg & "9"
        Return jgg
    End Function
    ''' <summary>
    ''' Checks run in order and later hits overwrite earlier ones, so the last matching marker sets
    ''' the result; with no match it stays "". The result is returned by assigning to the function
    ''' name.
    ''' </summary>
    Function hzfanyi(ByVal zhii)
        hzfanyi = ""
        If InStr(zhii, "E4MPBJ") Then hzfanyi = "京icp备"
        If InStr(zhii, "e4MEF") Then hzfanyi = "苏icp备"
        If InStr(zhii, "e4MEF") Then hzfanyi = "津icp备"
        If InStr(zhii, "eO4PF") Then hzfanyi = "皖icp备"
        If InStr(zhii, "E4mB") Then hzfanyi = "沪icp备"
        If InStr(zhii, "E4DNg") Then hzfanyi = "闽icp备"
        If InStr(zhii, "EOD4f") Then hzfanyi = "渝icp备"
        If InStr(zhii, "E4C8OD3") Then hzfanyi = "赣icp备"
        If InStr(zhii, "E4DMCD") Then hzfanyi = "鲁icp备"
        If InStr(zhii, "E4EOBF") Then hzfanyi = "豫icp备"
        If InStr(zhii, "E4DNDJ") Then hzfanyi = "蒙icp备"
        If InStr(zhii, "E4CQz") Then hzfanyi = "鄂icp备"
        If InStr(zhii, "E4EKDC") Then hzfanyi = "新icp备"
        If InStr(zhii, "e4QF") Then hzfanyi = "湘icp备"
        If InStr(zhii, "E4EODB") Then hzfanyi = "粤icp备"
        If InStr(zhii, "E4CTu") Then hzfanyi = "桂icp备"
        If InStr(zhii, "e4Lv") Then hzfanyi = "蜀icp备"
        If InStr(zhii, "E42E4ME") Then hzfanyi = "冀icp备"
        If InStr(zhii, "E4DRLE") Then hzfanyi = "黔icp备"
        If InStr(zhii, "E4MOQB") Then hzfanyi = "晋icp备"
        If InStr(zhii, "E4CPFB") Then hzfanyi = "滇icp备"
        If InStr(zhii, "E4DLDJ") Then hzfanyi = "辽icp备"
        If InStr(zhii, "E4DTDC") Then hzfanyi = "陕icp备"
        If InStr(zhii, "E42E4LB") Then hzfanyi = "吉icp备"
        If InStr(zhii, "E4MLOB") Then hzfanyi = "黑icp备"
        If InStr(zhii, "E4DRFA") Then hzfanyi = "青icp备"
        If InStr(zhii, "e4MEF") Then hzfanyi = "苏icp备"
        If InStr(zhii, "4DRPE") Then hzfanyi = "琼icp备"
    End Function

    ''' <summary>
    ''' Each digit except "1" becomes its letter, four "!" and the letter again, and "AD" is handled
    ''' last; "1" passes through unchanged. None of the replacement texts contains a digit or "AD",
    ''' so later steps never rewrite the output of earlier ones.
    ''' </summary>
    Function jiam(ByVal zhii)
        ''''dynamicdns转的加密域名
        Dim jgg As String = ""
        jgg = Replace(zhii, "0", "y!!!!y", 1, -1, vbBinaryCompare)
        jgg = Replace(jgg, "2", "m!!!!m", 1, -1, vbBinaryCompare)
        jgg = Replace(jgg, "3", "n!!!!n", 1, -1, vbBinaryCompare)
        jgg = Replace(jgg, "4", "b!!!!b", 1, -1, vbBinaryCompare)
        jgg = Replace(jgg, "5", "p!!!!p", 1, -1, vbBinaryCompare)
        jgg = Replace(jgg, "6", "l!!!!l", 1, -1, vbBinaryCompare)
        jgg = Replace(jgg, "7", "k!!!!k", 1, -1, vbBinaryCompare)
        jgg = Replace(jgg, "8", "i!!!!i", 1, -1, vbBinaryCompare)
        jgg = Replace(jgg, "9", "u!!!!u", 1, -1, vbBinaryCompare)
        jgg = Replace(jgg, "AD", "q!!!!q", 1, -1, vbBinaryCompare)
        Return jgg
    End Function
End Class

''' <summary>
''' Thread starter for the weight query: quanza and quanzb start Run on a thread with the form.
''' </summary>
Public Class WeightStarter
    ''' <summary>
    ''' Must be assigned before Run is called; if it is Nothing, Run raises when it calls beianjgv.
    ''' </summary>
    Public query As ymquanz
    Public Sub Run(ByVal jgcd As Form1)
        ' All lookup work and error handling live in beianjgv; Run passes the form through and
        ' ignores the empty string it returns.
        query.beianjgv(jgcd)
    End Sub
End Class
