Imports System.Security.Cryptography

Friend Class SHRCrypt

    Const strKEY = "YOUR_SHARED_CRYPT_KEY"

    Private Sub New()
    End Sub

    ''' <summary>
    ''' The secret's UTF-8 bytes are truncated or zero-padded to 16; for example, a 5-byte secret
    ''' fills bytes 0 to 4 and leaves 5 to 15 as zero. Key and IV both come from these bytes, so
    ''' decryption needs an object built from the same secret.
    ''' </summary>
    Friend Shared Function GetRijndaelManaged(secretKey As [String]) As RijndaelManaged
        Dim keyBytes As Byte() = New Byte(15) {}
        Dim secretKeyBytes As Byte() = System.Text.Encoding.UTF8.GetBytes(secretKey)
        Array.Copy(secretKeyBytes, keyBytes, Math.Min(keyBytes.Length, secretKeyBytes.Length))
        Dim result As New RijndaelManaged()
        With result
            .Mode = CipherMode.CBC
            .Padding = PaddingMode.PKCS7
            .KeySize = 128
            .BlockSize = 128
            .Key = keyBytes
            .IV = keyBytes
        End With
        Return result

    End Function

    ''' <summary>
    ''' PKCS7 always adds padding, so the output is the next multiple of 16 bytes: 5 bytes become 16
    ''' and 16 bytes become 32. The encryptor is disposed after use.
    ''' </summary>
    Friend Shared Function Encrypt(plainBytes As Byte(), rijndaelManaged As RijndaelManaged) As Byte()
        Using encryptor As ICryptoTransform = rijndaelManaged.CreateEncryptor
            Return encryptor.TransformFinalBlock(plainBytes, 0, plainBytes.Length)
        End Using
    End Function

    Friend Shared Function Decrypt(encryptedData As Byte(), rijndaelManaged As RijndaelManaged) As Byte()
        Return rijndaelManaged.CreateDecryptor().TransformFinalBlock(encryptedData, 0, encryptedData.Length)
    End Function

    ''' <summary>
    ''' Reverses EncryptValue: Base64-decodes the text, decrypts it with the class key, then
    ''' UTF-8-decodes the result.
    ''' </summary>
    Friend Shared Function Decrypt(strData As String) As String
        Dim objCrypt As RijndaelManaged = SHRCrypt.GetRijndaelManaged(SHRCrypt.strKEY)
        Dim bytesDecrypted As Byte() = SHRCrypt.Decrypt(Convert.FromBase64String(strData), objCrypt)
        Return System.Text.Encoding.UTF8.GetString(bytesDecrypted)
    End Function

    ''' <summary>
    ''' User and password are joined with "&gt;&gt;&gt;" before encryption, so that separator marks
    ''' where the password starts.
    ''' </summary>
    Friend Shared Function EncryptUserAndPassword(strUser As String, strPassword As String) As String
        Dim UserAndPassFormat As String = strUser & ">>>" & strPassword
        Using objCrypt As RijndaelManaged = SHRCrypt.GetRijndaelManaged(SHRCrypt.strKEY)
            Dim bytesEncrypt As Byte() = SHRCrypt.Encrypt(System.Text.Encoding.UTF8.GetBytes(UserAndPassFormat), objCrypt)
            Return Convert.ToBase64String(bytesEncrypt)
        End Using
    End Function

    ''' <summary>
    ''' Same steps as EncryptUserAndPassword, applied to a single value; the result can be read back
    ''' with Decrypt(String).
    ''' </summary>
    Friend Shared Function EncryptValue(strValue As String) As String
        Using objCrypt As RijndaelManaged = SHRCrypt.GetRijndaelManaged(SHRCrypt.strKEY)
            Dim bytesEncrypt As Byte() = SHRCrypt.Encrypt(System.Text.Encoding.UTF8.GetBytes(strValue), objCrypt)
            Return Convert.ToBase64String(bytesEncrypt)
        End Using
    End Function

End Class
