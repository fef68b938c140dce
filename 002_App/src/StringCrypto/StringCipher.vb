Imports System.IO
Imports System.Security.Cryptography
Imports System.Text
Imports System.Web.Security

Namespace StringCrypto
''' <summary>
''' Holds one TripleDES provider keyed from a string for the Base64 pair, while the hex pair builds
''' a fresh DES provider from a key passed on each call.
''' </summary>
Friend Class StringCipher
    Private tripleDesProvider As TripleDESCryptoServiceProvider

    ''' <summary>
    ''' Hashes the UTF-16 bytes of key with SHA-1, giving 20 bytes; ReDim Preserve cuts the hash to
    ''' length bytes, or pads it with zero bytes when length is larger.
    ''' </summary>
    Private Function TruncateHash(ByVal key As String, ByVal length As Integer) As Byte()
        Dim sha1 As New SHA1CryptoServiceProvider
        Dim keyBytes() As Byte = Encoding.Unicode.GetBytes(key)
        Dim hash() As Byte = sha1.ComputeHash(keyBytes)
        ReDim Preserve hash(length - 1)
        Return hash
    End Function

    Public Sub New(ByVal key As String)
        tripleDesProvider = New TripleDESCryptoServiceProvider
        ' KeySize defaults to 192 bits, so 24 bytes are asked for: the 20 hash bytes plus four
        ' zero bytes.
        tripleDesProvider.Key = TruncateHash(key, tripleDesProvider.KeySize \ 8)
        ' The IV does not depend on key, so any instance built with the same key can decrypt what
        ' another instance encrypted.
        tripleDesProvider.IV = TruncateHash("", tripleDesProvider.BlockSize \ 8)
    End Sub

    Public Function Encrypt(ByVal plainText As String) As String
        Dim plainBytes() As Byte = Encoding.Unicode.GetBytes(plainText)
        Dim ms As New MemoryStream
        Dim encStream As New CryptoStream(ms, tripleDesProvider.CreateEncryptor(), CryptoStreamMode.Write)
        encStream.Write(plainBytes, 0, plainBytes.Length)
        ' FlushFinalBlock pads and writes the last block into ms; ms.ToArray must come after it or
        ' the output is cut short.
        encStream.FlushFinalBlock()
        Return Convert.ToBase64String(ms.ToArray())
    End Function

    Public Function Decrypt(ByVal encryptedText As String) As String
        ' Text that is not valid Base64 makes FromBase64String throw a FormatException before any
        ' decryption starts.
        Dim encryptedBytes() As Byte = Convert.FromBase64String(encryptedText)
        Dim ms As New MemoryStream
        Dim decStream As New CryptoStream(ms, tripleDesProvider.CreateDecryptor(), CryptoStreamMode.Write)
        decStream.Write(encryptedBytes, 0, encryptedBytes.Length)
        decStream.FlushFinalBlock()
        Return Encoding.Unicode.GetString(ms.ToArray())
    End Function

    Public Function EncryptToHex(ByVal inputText As String, ByVal key As String) As String
        Dim des As New DESCryptoServiceProvider
        Dim inputBytes() As Byte = Encoding.Default.GetBytes(inputText)
        ' The first 8 characters of the hashed key, taken as ASCII, make the 8-byte DES key; the
        ' IV on the next line is built the same way, so it equals the key.
        des.Key = Encoding.ASCII.GetBytes(Left(FormsAuthentication.HashPasswordForStoringInConfigFile(key, CStr(Localization3.ResourceLookup.GetString(3560))), 8))
        des.IV = Encoding.ASCII.GetBytes(Left(FormsAuthentication.HashPasswordForStoringInConfigFile(key, CStr(Localization3.ResourceLookup.GetString(3560))), 8))
        Dim ms As New MemoryStream
        Dim cs As New CryptoStream(ms, des.CreateEncryptor(), CryptoStreamMode.Write)
        cs.Write(inputBytes, 0, inputBytes.Length)
        cs.FlushFinalBlock()
        Dim result As New StringBuilder
        For Each b As Byte In ms.ToArray()
            ' Each ciphertext byte is appended through a format string read from the resources.
            result.AppendFormat(CStr(Localization3.ResourceLookup.GetString(3570)), b)
        Next
        Return result.ToString()
    End Function

    Public Function DecryptFromHex(ByVal hexText As String, ByVal key As String) As String
        Dim des As New DESCryptoServiceProvider
        ' The text is read as pairs of base-16 digits: a 6-character input gives upperBound 2, so
        ' 3 bytes; an empty input gives -1, so an empty array.
        Dim upperBound As Integer = CInt(hexText.Length / 2 - 1)
        Dim inputBytes(upperBound) As Byte
        For index As Integer = 0 To upperBound
            Dim value As Integer = Convert.ToInt32(hexText.Substring(index * 2, 2), 16)
            inputBytes(index) = CByte(value)
        Next
        ' The key and IV must be derived exactly as in EncryptToHex, so the same key text is
        ' needed to get the plain text back.
        des.Key = Encoding.ASCII.GetBytes(Left(FormsAuthentication.HashPasswordForStoringInConfigFile(key, CStr(Localization3.ResourceLookup.GetString(3560))), 8))
        des.IV = Encoding.ASCII.GetBytes(Left(FormsAuthentication.HashPasswordForStoringInConfigFile(key, CStr(Localization3.ResourceLookup.GetString(3560))), 8))
        Dim ms As New MemoryStream
        Dim cs As New CryptoStream(ms, des.CreateDecryptor(), CryptoStreamMode.Write)
        cs.Write(inputBytes, 0, inputBytes.Length)
        cs.FlushFinalBlock()
        ' The bytes are decoded with Encoding.Default, the encoding EncryptToHex used to turn the
        ' input into bytes.
        Return Encoding.Default.GetString(ms.ToArray())
    End Function
End Class
End Namespace
