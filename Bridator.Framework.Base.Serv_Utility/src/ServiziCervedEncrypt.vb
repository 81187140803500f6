Imports System.Security.Cryptography
Imports System.IO
Imports System.Text

''' <summary>
''' <para>Classe di crittografia standard Cerved</para>
''' </summary>
Public Class ServiziCervedEncrypt
    Private Const _strCryptoKey As String = "<CRYPTO_KEY>"

    Private Sub New()
    End Sub

    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' Cripta una stringa
    ''' </summary>
    ''' <param name="strValue">Stringa da criptare</param>
    ''' -----------------------------------------------------------------------------
    Public Shared Function Encrypt(ByVal strValue As String) As String
        Dim strTmp As String = ""
        If strValue <> "" Then
            'converte il testo in array di byte
            Dim StrByte As New System.Text.UTF8Encoding
            Dim arrByteInput As Byte() = StrByte.GetBytes(strValue)

            'crea un istanza della classe Symmetric algorithm
            Using objEncrypt As RijndaelManaged = _InizializeRijndaelManaged()

                'converte il testo criptato in array di output
                Dim arrByteOutput As Byte() = _Transform(arrByteInput, objEncrypt.CreateEncryptor)

                'converte in base64 string
                strTmp = Convert.ToBase64String(arrByteOutput)
            End Using
        End If
        Return strTmp
    End Function

    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' Decripta una stringa
    ''' </summary>
    ''' <param name="strValue">Stringa da decriptare</param>
    ''' -----------------------------------------------------------------------------
    Public Shared Function Decrypt(ByVal strValue As String) As String
        Dim strRet As String = ""
        Dim strTmpRet As String = ""
        If strValue <> "" Then
            Try
                'Crea un istanza della classe Symmetric algorithm
                Using objDecrypt As RijndaelManaged = _InizializeRijndaelManaged()

                    'Converte in base64 string
                    Dim arrByteInput As Byte() = Convert.FromBase64String(strValue)

                    'Converte il testo da decriptare in array di byte
                    Dim arrByteOutput As Byte() = _Transform(arrByteInput, objDecrypt.CreateDecryptor)

                    'converte in string da ritornare
                    Dim objText As New UTF8Encoding
                    strTmpRet = objText.GetString(arrByteOutput)
                End Using
            Catch err As Exception
                Return ""
            End Try
        End If

        strRet = strTmpRet

        Return strRet
    End Function

    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' Inizializza la chiave
    ''' </summary>
    ''' -----------------------------------------------------------------------------
    Private Shared Function _InizializeRijndaelManaged() As RijndaelManaged
        Dim Rmg As New RijndaelManaged
        Rmg.Padding = PaddingMode.PKCS7
        Rmg.BlockSize = 128
        Rmg.Key = _CreateKey()
        Rmg.IV = _CreateIV()
        Return Rmg
    End Function

    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' trasformazione dell' input in output utilizzando la chiave
    ''' gia' impostata
    ''' </summary>
    ''' -----------------------------------------------------------------------------
    Private Shared Function _Transform(ByVal input() As Byte, _
                                ByVal CryptoTransform As ICryptoTransform) As Byte()
        'crea il memory stream per contenere il testo di output
        Dim memStream As MemoryStream = New MemoryStream
        Dim cryptStream As CryptoStream = Nothing
        Try
            'definisce il crypto stream (trasformazione)
            cryptStream = New CryptoStream(memStream, CryptoTransform, CryptoStreamMode.Write)
            'utilizza il crypto stream per scrivere il testo passato
            cryptStream.Write(input, 0, input.Length)
            cryptStream.FlushFinalBlock()
            'leggiamo il risultato dal memory stream
            memStream.Position = 0
            Dim result(CInt(memStream.Length - 1)) As Byte
            memStream.Read(result, 0, result.Length)
            Return result
        Finally
            'chiudiamo gli stream e lo strumento di trasformazione
            memStream.Close()
            Try
                If cryptStream IsNot Nothing Then cryptStream.Close()
            Finally
                CryptoTransform.Dispose()
            End Try
        End Try
    End Function

    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' Crea la chiave usando la costante strCryptoKey
    ''' </summary>
    ''' -----------------------------------------------------------------------------
    Private Shared Function _CreateKey() As Byte()
        'Convertiamo il Crypto key in un byte array
        Dim chrKey() As Char = _strCryptoKey.ToCharArray()
        Dim ubKey As Integer = chrKey.GetUpperBound(0)
        Dim bytTemp(ubKey) As Byte
        For i As Integer = 0 To chrKey.GetUpperBound(0)
            bytTemp(i) = CByte(Asc(chrKey(i)))
        Next

        'Calcola l'hash della stringa
        Dim sha512Ob As New System.Security.Cryptography.SHA512Managed()

        Dim bytHashValue As Byte() = sha512Ob.ComputeHash(bytTemp)

        'Crea una chiave di 256 bit (32 bytes)
        Dim bytKey(31) As Byte
        For i As Integer = 0 To 31
            bytKey(i) = bytHashValue(i)
        Next
        Return bytKey
    End Function

    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' Crea il V.I. usando la costante strCryptoKey
    ''' </summary>
    ''' -----------------------------------------------------------------------------
    Private Shared Function _CreateIV() As Byte()
        'Convertiamo il Crypto key in un byte array
        Dim chrKey() As Char = _strCryptoKey.ToCharArray()
        Dim ubKey As Integer = chrKey.GetUpperBound(0)
        Dim bytTemp(ubKey) As Byte
        For i As Integer = 0 To chrKey.GetUpperBound(0)
            bytTemp(i) = CByte(Asc(chrKey(i)))
        Next
        'Calcola l'hash della stringa
        Dim sha512Ob As New System.Security.Cryptography.SHA512Managed()

        Dim bytHashValue As Byte() = sha512Ob.ComputeHash(bytTemp)

        'Crea un VI di 128 bit (16 bytes)
        Dim bytVI(15) As Byte
        For i As Integer = 32 To 47
            bytVI(i - 32) = bytHashValue(i)
        Next
        Return bytVI
    End Function
End Class
