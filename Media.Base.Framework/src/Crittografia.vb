Imports System.IO
Imports System.Security.Cryptography
Imports System.Text
Imports System.Xml

''' <summary>
'''   Classe per la gestione della Crittografia
''' </summary>
Public Class Crittografia

#Region "Dichiarazioni Private"
  ''' <summary>
  '''   Nome della classe
  ''' </summary>
  Private Shared ReadOnly mClassName As String = System.Reflection.MethodBase.GetCurrentMethod().ReflectedType.Name
#End Region

#Region "Variabili Pubbliche"
  ''' <summary>
  '''   Chiave per la serializzazione/deserializzazione
  ''' </summary>
  Public Shared mSecretKeyString As String = SKS()
  ''' <summary>
  '''   Nome del file di configurazione
  ''' </summary>
  Private Shared ReadOnly mAppFileName As String = GestoreFiles.CreaNomeFileConfig(My.Application.Info.ProductName)

  ''' <summary>
  ''' Shared TripleDES instance used by Encrypt64 and Decrypt64; each call sets Key and Mode on it
  ''' before creating a transform, so its settings are whatever the last call left.
  ''' </summary>
  Private Shared DES As New TripleDESCryptoServiceProvider()
  ''' <summary>
  ''' Shared hasher used by MD5Hash to turn a text key into the 16-byte key that Encrypt64 and
  ''' Decrypt64 give to TripleDES.
  ''' </summary>
  Private Shared MD5 As New MD5CryptoServiceProvider()

#End Region

  ''' <summary>
  '''   Chiave per la serializzazione/deserializzazione
  ''' </summary>
  Private Shared Function SKS() As String
    ' The key text is built one character per code point in this array. Its eight entries give
    ' eight bytes under Encoding.ASCII, the size DES needs for both Key and IV in the methods
    ' below, so changing the count makes those setters throw.
    Dim s() = New Integer() {67, 72, 65, 78, 71, 69, 77, 69}
    Dim parola As String = String.Empty
    For i As Integer = 0 To s.Length - 1
      ' ConvertFromUtf32 returns a string, and (0) takes its first Char, which for these values is
      ' the whole character.
      parola = parola & Char.ConvertFromUtf32(CInt(s(i)))(0)
    Next
    Return parola
  End Function


#Region "xmlDocument reading/saving"
  ''' <summary>
  ''' Loads a plain XML file. FileMode.Open throws FileNotFoundException when the file is absent.
  ''' Setting XmlResolver to Nothing keeps Load from fetching external DTDs or entities named in the
  ''' document.
  ''' </summary>
  Public Shared Function Read_XmlDocument(ByVal fileName As String) As XmlDocument
    ' creazione di un FileStream per il caricamento dei dati:
    Using fsInput As New FileStream(fileName, FileMode.Open)
      Dim xmlDoc As New XmlDocument()
      xmlDoc.XmlResolver = Nothing
      xmlDoc.Load(fsInput)
      fsInput.Close()
      Return xmlDoc
    End Using
  End Function


  ''' <summary>
  ''' Saves the document unencrypted; FileMode.Create truncates an existing file.
  ''' </summary>
  Public Shared Sub Write_XmlDocument(ByVal fileName As String, ByVal xmlDoc As XmlDocument)
    Dim fsOutput As New FileStream(fileName, FileMode.Create)
    xmlDoc.Save(fsOutput)
    fsOutput.Close()
  End Sub

  ''' <summary>
  ''' Reads files written by Write_XmlDocument_Crypto, Create_XmlDocument_Crypto or
  ''' SerializeConnString. All of them derive the DES Key and IV from the ASCII bytes of
  ''' mSecretKeyString, so a file decrypts only while that field still holds the text it was written
  ''' with.
  ''' </summary>
  Public Shared Function Read_XmlDocument_Crypto(ByVal fileName As String) As XmlDocument
    Dim desProvider As DESCryptoServiceProvider
    desProvider = New DESCryptoServiceProvider()
    desProvider.Key = Encoding.ASCII.GetBytes(mSecretKeyString)
    desProvider.IV = Encoding.ASCII.GetBytes(mSecretKeyString)
    Using fsInput As New FileStream(fileName, FileMode.Open)
      ' The CryptoStream decrypts while the XmlTextReader pulls bytes. A wrong key or a corrupted
      ' file shows up here or in Load as a CryptographicException or an XmlException.
      Using csread As New CryptoStream(fsInput, desProvider.CreateDecryptor(), CryptoStreamMode.Read)
        Using xmlRead As New XmlTextReader(csread)
          ' Stops external resources named in the decrypted XML from being resolved.
          xmlRead.XmlResolver = Nothing
          Dim xmlDoc As New XmlDocument()
          xmlDoc.Load(xmlRead)
          csread.Close() : fsInput.Close() : xmlRead.Close()

          Return xmlDoc
        End Using
      End Using
    End Using
  End Function

  ''' <summary>
  ''' Encrypted counterpart of Write_XmlDocument: it overwrites fileName with the DES-encrypted
  ''' UTF-8 XML of xmlDoc.
  ''' </summary>
  Public Shared Sub Write_XmlDocument_Crypto(ByVal fileName As String, ByVal xmlDoc As XmlDocument)
    Dim desProvider As DESCryptoServiceProvider
    desProvider = New DESCryptoServiceProvider()
    desProvider.Key = Encoding.ASCII.GetBytes(mSecretKeyString)
    desProvider.IV = Encoding.ASCII.GetBytes(mSecretKeyString)
    Dim fsOutput As New FileStream(fileName, FileMode.Create)
    Dim csWrite = New CryptoStream(fsOutput, desProvider.CreateEncryptor(), CryptoStreamMode.Write)
    Dim xmlWrite = New XmlTextWriter(csWrite, Encoding.UTF8)
    xmlDoc.Save(xmlWrite)
    ' The close order matters. The writer first flushes its remaining XML into the CryptoStream,
    ' and closing the CryptoStream then writes the final padded block. Closing the file first
    ' would drop that block and leave a file that fails to decrypt.
    xmlWrite.Close()
    csWrite.Close()
    fsOutput.Close()
  End Sub

  ''' <summary>
  ''' Opens fileName for encrypted writing and returns the writer to the caller. The caller owns it
  ''' and must write the XML and Close it; until then the last cipher block is not written and the
  ''' file stays open.
  ''' </summary>
  Public Shared Function Create_XmlDocument_Crypto(ByVal fileName As String) As XmlTextWriter
    Dim desProvider As DESCryptoServiceProvider
    desProvider = New DESCryptoServiceProvider()
    desProvider.Key = Encoding.ASCII.GetBytes(mSecretKeyString)
    desProvider.IV = Encoding.ASCII.GetBytes(mSecretKeyString)
    Dim fsOutput As New FileStream(fileName, FileMode.Create)
    Dim csWrite = New CryptoStream(fsOutput, desProvider.CreateEncryptor(), CryptoStreamMode.Write)
    Return New XmlTextWriter(csWrite, Encoding.UTF8)
  End Function

  ''' <summary>
  ''' Returns the inner text of the first element that matches the XPath node, evaluated from the
  ''' root element. No match gives Nothing. A document without a root element raises the
  ''' NullReferenceException that is rethrown below with the parameter name. Any other failure, such
  ''' as an invalid XPath or a match that is an attribute and fails the cast, also gives Nothing.
  ''' </summary>
  Public Shared Function ReadElementXML(ByVal xmlDoc As XmlDocument, ByVal node As String) As String
    Dim xPathNodo As XmlNode = Nothing
    Dim xmlElem As XmlElement = Nothing
    Dim xmlNsmgr As New XmlNamespaceManager(xmlDoc.NameTable)
    Dim nsRowset As String = ""
    ' Registers the bk prefix so that paths in node can use it; without it, such paths throw and
    ' end in the generic catch.
    xmlNsmgr.AddNamespace("bk", "http://www.schema-ns.example")

    Try
      xPathNodo = xmlDoc.DocumentElement.SelectSingleNode(node, xmlNsmgr)
      xmlElem = CType(xPathNodo, XmlElement)

      If xmlElem Is Nothing Then Return Nothing
      Return xmlElem.InnerText()

    Catch ex As NullReferenceException
      Throw New NullReferenceException("Parametro " & node & " mancante nel file parametri di licenza" & Environment.NewLine & "Contattare l'assistenza")

    Catch ex As Exception
      Return Nothing
    End Try
  End Function

  ''' <summary>
  ''' Sets the inner text of the first matching element in memory only, so the caller must save the
  ''' document, for example with Write_XmlDocument_Crypto. Nothing here catches errors: a path with
  ''' no match leaves xmlElem Nothing, and the assignment throws NullReferenceException.
  ''' </summary>
  Public Shared Sub UpdateElementXML(ByVal xmlDoc As XmlDocument, ByVal node As String, ByVal Text As String)
    Dim xPathNodo As XmlNode = Nothing
    Dim xmlElem As XmlElement = Nothing
    Dim xmlNsmgr As New XmlNamespaceManager(xmlDoc.NameTable)
    xmlNsmgr.AddNamespace("bk", "http://www.schema-ns.example")

    xPathNodo = xmlDoc.DocumentElement.SelectSingleNode(node, xmlNsmgr)
    xmlElem = CType(xPathNodo, XmlElement)
    xmlElem.InnerText = Text

  End Sub

#End Region

#Region "Read-Write"

  ''' <summary>
  ''' Returns one connection parameter from the encrypted configuration file named by mAppFileName.
  ''' Names other than the six cases give an empty string, and a missing file gives the text "File
  ''' non creato" instead of throwing.
  ''' </summary>
  Public Shared Function DeserializeConnString(ByVal nodo As String) As String
    Try
      'Creazione e istanza Serializzatore XML
      Dim strstring As String = ""
      ' The file is decrypted and parsed on every call, so reading all six parameters reads the
      ' file six times.
      Dim xmlDoc As XmlDocument = Read_XmlDocument_Crypto(mAppFileName)

      Try
        Select Case nodo
          Case "Server"
            strstring = xmlDoc.SelectSingleNode("/ConnectionStringParameters/Server").InnerText
          Case "UserID"
            strstring = xmlDoc.SelectSingleNode("/ConnectionStringParameters/UserID").InnerText
          Case "Password"
            strstring = xmlDoc.SelectSingleNode("/ConnectionStringParameters/Password").InnerText
          Case "ServerII"
            strstring = xmlDoc.SelectSingleNode("/ConnectionStringParameters/ServerII").InnerText
          Case "UserIDII"
            strstring = xmlDoc.SelectSingleNode("/ConnectionStringParameters/UserIDII").InnerText
          Case "PasswordII"
            strstring = xmlDoc.SelectSingleNode("/ConnectionStringParameters/PasswordII").InnerText
          Case Else
            strstring = ""
        End Select

      Catch ex As NullReferenceException
        ' An absent element makes SelectSingleNode return Nothing, so InnerText throws. The new
        ' exception names the parameter, but the outer Catch then wraps it in an
        ' ApplicationException, so callers find it as InnerException.
        Throw New NullReferenceException("Parametro " & nodo & " mancante nel file parametri di connessione" & Environment.NewLine & "Contattare l'assistenza")
      End Try
      Return strstring

    Catch ex2 As FileNotFoundException
      Return "File non creato"
    Catch ex As Exception
      ' Any other failure, including key or parse errors, is wrapped with the class and method
      ' name as the message.
      Throw New ApplicationException(" " & mClassName & "." & System.Reflection.MethodBase.GetCurrentMethod.Name, ex)
    End Try

  End Function

  ''' <summary>
  ''' Writes the six values as child elements of ConnectionStringParameters and replaces
  ''' mAppFileName. The element names must stay identical to the XPaths in DeserializeConnString,
  ''' and the *Loc arguments are stored under the names ending in II.
  ''' </summary>
  Public Shared Sub SerializeConnString(ByVal server As String, ByVal userId As String, ByVal password As String, ByVal serverLoc As String, ByVal userIdLoc As String, ByVal passwordLoc As String)
    Try
      Dim desProvider As New DESCryptoServiceProvider()
      desProvider.Key = Encoding.ASCII.GetBytes(mSecretKeyString)
      desProvider.IV = Encoding.ASCII.GetBytes(mSecretKeyString)
      Dim fsOutput As New FileStream(mAppFileName, FileMode.Create)
      Dim csWrite = New CryptoStream(fsOutput, desProvider.CreateEncryptor(), CryptoStreamMode.Write)
      Dim xmlWrite = New XmlTextWriter(csWrite, Encoding.UTF8)
      xmlWrite.WriteStartDocument()
      xmlWrite.WriteStartElement("ConnectionStringParameters")

      xmlWrite.WriteElementString("Server", server)
      xmlWrite.WriteElementString("UserID", userId)
      xmlWrite.WriteElementString("Password", password)
      xmlWrite.WriteElementString("ServerII", serverLoc)
      xmlWrite.WriteElementString("UserIDII", userIdLoc)
      xmlWrite.WriteElementString("PasswordII", passwordLoc)

      xmlWrite.WriteEndElement()
      xmlWrite.WriteEndDocument()
      ' Uses the same close order as Write_XmlDocument_Crypto, which is needed so the final
      ' encrypted block reaches the file.
      xmlWrite.Close()
      csWrite.Close()
      fsOutput.Close()

    Catch ex As Exception
      Throw New ApplicationException(" " & mClassName & "." & System.Reflection.MethodBase.GetCurrentMethod.Name, ex)
    End Try
  End Sub

#End Region


#Region "Triple DES"

  ''' <summary>
  ''' Encrypts ASCII text with TripleDES in ECB mode, using the MD5 digest of Key as a 16-byte key,
  ''' and returns Base64. ECB uses no IV, so the same text and key always give the same output.
  ''' Characters outside ASCII become '?' before encryption. With the default PKCS7 padding, 5 bytes
  ''' pad to one 8-byte block and give 12 Base64 characters, while exactly 8 bytes gain a full
  ''' padding block and give 16 bytes, or 24 characters.
  ''' </summary>
  Public Shared Function Encrypt64(ByVal StringInput As String, ByVal Key As String) As String
    DES.Key = MD5Hash(Key)
    DES.Mode = CipherMode.ECB
    Dim Buffer As Byte() = ASCIIEncoding.ASCII.GetBytes(StringInput)
    Dim EncryptString As String = Convert.ToBase64String(DES.CreateEncryptor().TransformFinalBlock(Buffer, 0, Buffer.Length))
    Return EncryptString
  End Function

  ''' <summary>
  ''' Reverses Encrypt64 with the same key derivation and mode. Input that is not Base64 throws
  ''' FormatException. A different Key usually fails the padding check with CryptographicException,
  ''' and decoded bytes above 127 become '?' under ASCII.
  ''' </summary>
  Public Shared Function Decrypt64(ByVal EncryptedString As String, ByVal Key As String) As String
    DES.Key = MD5Hash(Key)
    DES.Mode = CipherMode.ECB
    Dim Buffer As Byte() = Convert.FromBase64String(EncryptedString)
    Dim DecryptString As String = Encoding.ASCII.GetString(DES.CreateDecryptor().TransformFinalBlock(Buffer, 0, Buffer.Length))
    Return DecryptString
  End Function

  ''' <summary>
  ''' Hashes the ASCII bytes of value into a 16-byte MD5 digest, the key length that Encrypt64 and
  ''' Decrypt64 rely on.
  ''' </summary>
  Public Shared Function MD5Hash(ByVal value As String) As Byte()
    Return MD5.ComputeHash(Encoding.ASCII.GetBytes(value))
  End Function

#End Region


End Class
