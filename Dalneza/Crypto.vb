Imports System.IO
Imports System.Security.Cryptography
Imports System.Text
Friend Class Crypto
    ''' <summary>
    ''' Decrypt a crypted string
    ''' </summary>
    ''' <param name="prm_text_to_decrypt">The sring to decrypt</param>
    Public Shared Function Decrypt(ByVal prm_text_to_decrypt As String)
        Dim sEncryptedString As String = prm_text_to_decrypt
        Dim myRijndael As RijndaelManaged = New RijndaelManaged()

        myRijndael.Padding = PaddingMode.Zeros
        myRijndael.Mode = CipherMode.CBC
        myRijndael.KeySize = 256
        myRijndael.BlockSize = 256
        Dim key As Byte() = System.Text.Encoding.ASCII.GetBytes("KEY_PLACEHOLDER_0000000000000000")
        Dim IV As Byte() = System.Text.Encoding.ASCII.GetBytes("IV_PLACEHOLDER_00000000000000000")
        Dim decryptor As ICryptoTransform = myRijndael.CreateDecryptor(key, IV)

        Dim sEncrypted As Byte() = Convert.FromBase64String(sEncryptedString)

        Dim fromEncrypt As Byte() = New Byte(sEncrypted.Length) {}

        'Read the data out of the crypto stream.
        Dim msDecrypt As MemoryStream = New MemoryStream(sEncrypted)
        Dim csDecrypt As CryptoStream = New CryptoStream(msDecrypt, decryptor, CryptoStreamMode.Read)
        csDecrypt.Read(fromEncrypt, 0, fromEncrypt.Length)

        'Convert the byte array back into a string.
        Return System.Text.Encoding.ASCII.GetString(fromEncrypt).Replace(vbNullChar, Nothing)
    End Function
End Class
