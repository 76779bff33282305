Public Class SimpleHash

    ''' <summary>
    ''' Returns the hash of the text's UTF-8 bytes by the named algorithm ("SHA1", "MD5", ...) as
    ''' lower-case hex, two characters a byte.
    ''' </summary>
    Public Shared Function ComputeHash(ByVal plainText As String, ByVal algorithmName As String) As String
        Dim algorithm As Security.Cryptography.HashAlgorithm = Security.Cryptography.HashAlgorithm.Create(algorithmName)
        Dim hash() As Byte = algorithm.ComputeHash(Text.Encoding.UTF8.GetBytes(plainText))
        Return BitConverter.ToString(hash).Replace("-", "").ToLower()
    End Function

End Class
