''' <summary>
''' The sign-in reply's cipher: each character is XORed with the key's characters in turn, so the
''' same call both ciphers and deciphers.
''' </summary>
Public Class Encryption
    Public Function EncryptStr(ByVal str As String, ByVal key As String) As String
        Dim jieguo As New System.Text.StringBuilder
        For i As Integer = 0 To Len(str) - 1
            jieguo.Append(ChrW(AscW(str.Chars(i)) Xor AscW(key.Chars(i Mod Len(key)))))
        Next
        Return jieguo.ToString
    End Function
End Class
