''' <summary>
''' Hashes the UTF-8 bytes of a string with MD5 and returns the 16-byte digest as 32 lowercase hex
''' characters.
''' </summary>
Module MD5


    Public Function MD5Encrypt(ByVal str As String) As String
        Dim MD5Value As String = ""
        Dim provider As New System.Security.Cryptography.MD5CryptoServiceProvider

        Dim vData As Byte() = System.Text.Encoding.UTF8.GetBytes(str)
        Dim bResult() As Byte = provider.ComputeHash(vData)
        provider.Clear()
        Dim i As Integer
        For i = 0 To bResult.Length - 1
            ' PadLeft keeps each byte two digits wide: 10 formats as "a", then becomes "0a".
            MD5Value = MD5Value & bResult(i).ToString("x").PadLeft(2, "0"c)
        Next

        Return MD5Value


    End Function
End Module
