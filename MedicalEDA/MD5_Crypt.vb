Imports System.Security.Cryptography

''' <summary>
''' MD5 digest for the key code functions (KeyCode): each character counts as one byte, as Asc
''' gives it, and the digest comes back as 32 upper-case hex characters.
''' </summary>
Module MD5_Crypt

    Public Function DigestStrToHexStr(ByVal SourceStr As String) As String
        Dim bytes(Len(SourceStr) - 1) As Byte
        For i As Integer = 0 To Len(SourceStr) - 1
            bytes(i) = CByte(Asc(SourceStr.Chars(i)) And &HFF)
        Next
        Dim result As New System.Text.StringBuilder(32)
        Using md5Hash As MD5 = MD5.Create()
            For Each b As Byte In md5Hash.ComputeHash(bytes)
                result.Append(b.ToString("X2"))
            Next
        End Using
        Return result.ToString
    End Function

End Module
