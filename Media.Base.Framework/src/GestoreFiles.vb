Imports System.IO

Public Class GestoreFiles

#Region "Dichiarazioni Private"
  ''' <summary>
  ''' Class name found by reflection, used in the message of exceptions wrapped here.
  ''' </summary>
  Private Shared ReadOnly mClassName As String = System.Reflection.MethodBase.GetCurrentMethod().ReflectedType.Name
#End Region

#Region "Costruttore"
#End Region

#Region "Metodi"

  ' --------------------------------------------------------------------------------------------------------
  '           NOME :      ControlloPercorsoVuoto
  '    DESCRIZIONE :      Controlla che il percorso specificato
  '                       sia diverso da null o vuota e lancia un'eccezione se la stringa specificata è nulla o
  '                       vuota o contiene solo spazi
  ' --------------------------------------------------------------------------------------------------------
  Public Shared Sub ControlloPercorsoVuoto(ByVal path As String)
    ' Throws EccezionePercorsoVuoto before any file call can fail with a generic error.
    If ControlloValorizzazioneStringa.IsNullOrTrimEmpty(path) Then _
    Throw New EccezionePercorsoVuoto("Non è stato specificato alcun valore per il parametro obbligatorio : " _
    & "Percorso del file")
  End Sub

  ' --------------------------------------------------------------------------------------------------------
  '           NOME :      ControlloEsistenzaFile
  '    DESCRIZIONE :      Controlla che il nome file specificato sia esistente
  ' --------------------------------------------------------------------------------------------------------
  Public Shared Sub ControlloEsistenzaFile(ByVal path As String)
    ' File.Exists also returns False for a directory, an invalid path or a path the process can't
    ' access, and each of these raises EccezioneFileNonTrovato.
    If Not File.Exists(path) Then _
    Throw New EccezioneFileNonTrovato(String.Format("Il file {0} non esiste.", path))
  End Sub

  ' --------------------------------------------------------------------------------------------------------
  '           NOME :      ControlloEsistenzaCartella
  '    DESCRIZIONE :      Crea,se non esiste, la cartella utilizzata per la memorizzazione dei parametri di licenza
  ' --------------------------------------------------------------------------------------------------------
  Public Shared Sub ControlloEsistenzaCartella(ByVal directoryPath As String)
    Try
      ' CreateDirectory also creates any missing parent folders. Any failure, such as access
      ' denied, is wrapped in an ApplicationException that names this method.
      If Not Directory.Exists(directoryPath) Then Directory.CreateDirectory(directoryPath)

    Catch ex As Exception
      Throw New ApplicationException(" " & mClassName & "." & System.Reflection.MethodBase.GetCurrentMethod.Name, ex)
    End Try
  End Sub

  ' --------------------------------------------------------------------------------------------------------
  '           NOME :      CartellaInstalApp
  '    DESCRIZIONE :      Fornisce il nome della cartella di installazione dell'applicazione
  ' --------------------------------------------------------------------------------------------------------
  Public Shared Function CartellaInstalApp() As String
    ' Folder of the running application's assembly.
    Return My.Application.Info.DirectoryPath()
  End Function

  ' --------------------------------------------------------------------------------------------------------
  '           NOME :      CartellaInstalApp
  '    DESCRIZIONE :      Fornisce il percorso cartella applicazione/nomefile
  ' --------------------------------------------------------------------------------------------------------
  Public Shared Function CartellaInstalApp(ByVal nomeFile As String) As String
    ' Nothing becomes an empty string, so Path.Combine returns the folder itself. A rooted
    ' nomeFile makes Path.Combine return nomeFile alone and ignore the folder.
    If nomeFile Is Nothing Then nomeFile = String.Empty
    Return Path.Combine(CartellaInstalApp(), nomeFile)
  End Function

  ' --------------------------------------------------------------------------------------------------------
  '           NOME :      CartellaWinDatiApp
  '    DESCRIZIONE :      Fornisce il percorso cartella dati applicazione/nomefile
  ' --------------------------------------------------------------------------------------------------------
  Public Shared Function CartellaWinDatiApp(ByVal nomeFile As String) As String
    If nomeFile Is Nothing Then nomeFile = String.Empty
    ' Handles Nothing and rooted names the same way, starting from the all-users application data
    ' folder.
    Return Path.Combine(My.Computer.FileSystem.SpecialDirectories.AllUsersApplicationData, nomeFile)
  End Function

  ' --------------------------------------------------------------------------------------------------------
  '           NOME :      CreaNomeFileConfig
  '    DESCRIZIONE :      Fornisce il percorso della cartella applicazione/nomeapplicazione
  ' --------------------------------------------------------------------------------------------------------
  Public Shared Function CreaNomeFileConfig(ByVal application As String) As String
    If (ControlloValorizzazioneStringa.IsNullOrTrimEmpty(application)) Then _
    Throw New EccezioneParametroNonValido("Il nome dell'applicazione è vuoto")
    ' The application "Demo" gives "<install folder>\Demo.picfg". Crittografia builds its
    ' encrypted configuration path this way from the product name, so an empty product name fails
    ' there as soon as that class is first used.
    Return CartellaInstalApp(String.Format("{0}.picfg", application))
  End Function

  ' --------------------------------------------------------------------------------------------------------
  '           NOME :      CreaNomeFileConfUtente
  '    DESCRIZIONE :      Crea file di configurazione utente.
  ' --------------------------------------------------------------------------------------------------------
  Public Shared Function CreaNomeFileConfUtente(ByVal application As String) As String
    If (ControlloValorizzazioneStringa.IsNullOrTrimEmpty(application)) Then _
    Throw New EccezioneParametroNonValido("Il nome dell'applicazione è vuoto")
    ' If APPDATA is unset, Path.Combine receives Nothing and throws.
    Dim dataPath As String = Path.Combine(Environment.GetEnvironmentVariable("APPDATA"), "APP")
    ' Both folder levels are made to exist so the returned file can be created directly. For
    ' "Demo" the result is %APPDATA%\APP\Demo\DemoUsr.appcfg.
    ControlloEsistenzaCartella(dataPath)
    dataPath = Path.Combine(dataPath, application)
    ControlloEsistenzaCartella(dataPath)
    Dim fileName As String = String.Format("{0}Usr.appcfg", application)
    Return Path.Combine(dataPath, fileName)
  End Function

  ''' <summary>
  ''' Keeps everything up to and including the last backslash: "C:\dati\a.txt" gives "C:\dati\".
  ''' Only "\" counts as a separator. Without one, the input comes back unchanged, and Nothing
  ''' throws.
  ''' </summary>
  Public Shared Function StripFileName(ByVal fileName As String) As String
    Dim I As Integer
    For I = fileName.Length - 1 To 0 Step -1
      If fileName.Chars(I) = "\" Then Return fileName.Substring(0, I + 1)
    Next
    Return fileName
  End Function

  ''' <summary>
  ''' Returns the text after the last backslash: "C:\dati\a.txt" gives "a.txt". A trailing backslash
  ''' gives an empty string, and a name without any backslash comes back whole.
  ''' </summary>
  Public Shared Function StripPathName(ByVal fileName As String) As String
    Dim I As Integer
    For I = fileName.Length - 1 To 0 Step -1
      If fileName.Chars(I) = "\" Then Return fileName.Substring(I + 1)
    Next
    Return fileName
  End Function

#End Region

End Class
