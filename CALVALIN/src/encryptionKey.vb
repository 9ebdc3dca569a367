Imports System.Security.Cryptography
Imports System.Text

''' <summary>
''' TripleDES keyed from the MD5 hash of the key string; the cipher text is Base64.
''' </summary>
Public Module encryptionKey
    ''' <summary>
    ''' The MD5 hash is 16 bytes, which TripleDES takes as a two-part key, so the same key string
    ''' always gives the same key.
    ''' </summary>
    Private Function CreateCipher(ByVal key As String) As TripleDESCryptoServiceProvider
        Dim des As New TripleDESCryptoServiceProvider
        des.Key = New MD5CryptoServiceProvider().ComputeHash(Encoding.UTF8.GetBytes(key))
        ' In ECB mode each 8-byte block is enciphered separately, so no IV has to be stored with
        ' the cipher text.
        des.Mode = CipherMode.ECB
        Return des
    End Function

    Public Function encrypt(ByVal text As String, ByVal key As String) As String
        Dim data As Byte() = Encoding.UTF8.GetBytes(text)
        Return Convert.ToBase64String(CreateCipher(key).CreateEncryptor().TransformFinalBlock(data, 0, data.Length))
    End Function

    ''' <summary>
    ''' The key string must match the one given to encrypt; Convert.FromBase64String throws on text
    ''' that is not Base64.
    ''' </summary>
    Public Function decrypt(ByVal text As String, ByVal key As String) As String
        Dim data As Byte() = Convert.FromBase64String(text)
        Return Encoding.UTF8.GetString(CreateCipher(key).CreateDecryptor().TransformFinalBlock(data, 0, data.Length))
    End Function
End Module
