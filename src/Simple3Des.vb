Imports System.Security.Cryptography

''' <summary>
''' TripleDES text encryption: the key and IV are the SHA1 hash of the key string, sized to the
''' algorithm's lengths; the text is Unicode and the encrypted form Base64.
''' </summary>
Public NotInheritable Class Simple3Des
    ''' <summary>
    ''' One TripleDES instance keeps the key and IV set in the constructor. Each call builds a fresh
    ''' encryptor or decryptor from it.
    ''' </summary>
    Private TripleDes As New TripleDESCryptoServiceProvider

    Public Sub New(ByVal key As String)
        ' SHA1 gives 20 bytes. TruncateHash resizes them to KeySize\8, for example 192\8 = 24. The
        ' IV takes BlockSize\8 = 8 bytes from the hash of empty text, so it does not depend on the
        ' key.
        TripleDes.Key = TruncateHash(key, TripleDes.KeySize \ 8)
        TripleDes.IV = TruncateHash("", TripleDes.BlockSize \ 8)
    End Sub

    Private Function TruncateHash(ByVal key As String, ByVal length As Integer) As Byte()
        Dim hash() As Byte = New SHA1CryptoServiceProvider().ComputeHash(System.Text.Encoding.Unicode.GetBytes(key))
        ' ReDim Preserve keeps the leading bytes and either cuts the array or grows it with zero
        ' bytes.
        ReDim Preserve hash(length - 1)
        Return hash
    End Function

    Public Function EncryptData(ByVal plaintext As String) As String
        Dim plaintextBytes() As Byte = System.Text.Encoding.Unicode.GetBytes(plaintext)
        Dim ms As New System.IO.MemoryStream
        Dim encStream As New CryptoStream(ms, TripleDes.CreateEncryptor(), CryptoStreamMode.Write)
        encStream.Write(plaintextBytes, 0, plaintextBytes.Length)
        ' FlushFinalBlock writes the padded last block. Without it, ms would miss the final bytes.
        encStream.FlushFinalBlock()
        Return Convert.ToBase64String(ms.ToArray)
    End Function

    Public Function DecryptData(ByVal encryptedtext As String) As String
        ' Text that is not Base64 throws FormatException here. A wrong key or damaged data can
        ' throw at FlushFinalBlock, and callers treat either case as invalid input.
        Dim encryptedBytes() As Byte = Convert.FromBase64String(encryptedtext)
        Dim ms As New System.IO.MemoryStream
        Dim decStream As New CryptoStream(ms, TripleDes.CreateDecryptor(), CryptoStreamMode.Write)
        decStream.Write(encryptedBytes, 0, encryptedBytes.Length)
        decStream.FlushFinalBlock()
        Return System.Text.Encoding.Unicode.GetString(ms.ToArray)
    End Function
End Class
