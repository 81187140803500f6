Imports Bridator.Framework.Base.Serv_Utility

''' <summary>
''' Informazioni sul sistema per l'assistenza: testo del riepilogo, copia in un file di testo
''' aperto nell'editor, archivio zip da inviare.
''' </summary>
Public Class SHRInformazioni

    Private Sub New()
    End Sub

    Public Shared Function InformazioniSistema() As String
        Dim sb As New Text.StringBuilder
        sb.AppendLine("Computer: " & Environment.MachineName)
        sb.AppendLine("Utente: " & Environment.UserDomainName & "\" & Environment.UserName)
        sb.AppendLine("Sistema operativo: " & Environment.OSVersion.ToString & If(Environment.Is64BitOperatingSystem, " (64 bit)", " (32 bit)"))
        sb.AppendLine("Versione .NET: " & Environment.Version.ToString)
        sb.AppendLine("Processori: " & Environment.ProcessorCount.ToString)
        sb.AppendLine("Impostazioni internazionali: " & Globalization.CultureInfo.CurrentCulture.Name)
        sb.AppendLine("Schermo: " & Screen.PrimaryScreen.Bounds.Width & " x " & Screen.PrimaryScreen.Bounds.Height)
        sb.AppendLine("Cartella applicazione: " & AppDomain.CurrentDomain.BaseDirectory)
        sb.AppendLine("Cartella temporanea: " & IO.Path.GetTempPath)
        For Each objDrive As IO.DriveInfo In IO.DriveInfo.GetDrives
            If objDrive.IsReady AndAlso objDrive.TotalSize > 0 Then
                sb.AppendLine(String.Format("Unita' {0}: {1:N0} MB liberi su {2:N0} MB", objDrive.Name, objDrive.AvailableFreeSpace \ 1048576, objDrive.TotalSize \ 1048576))
            End If
        Next
        sb.AppendLine("Assembly caricati:")
        For Each objAssembly As Reflection.Assembly In AppDomain.CurrentDomain.GetAssemblies
            sb.AppendLine("  " & objAssembly.GetName.Name & " " & objAssembly.GetName.Version.ToString)
        Next
        Return sb.ToString
    End Function

    ''' <summary>
    ''' Scrive il testo nel file strFile della cartella temporanea e lo apre nell'editor di testo
    ''' (Blocco note in Windows, il programma associato altrove). Restituisce il percorso del file.
    ''' </summary>
    Public Shared Function CopiaNelNotepad(ByVal sbTesto As Text.StringBuilder, ByVal strFile As String) As String
        Dim strPath As String = IO.Path.Combine(IO.Path.GetTempPath, strFile)
        IO.File.WriteAllText(strPath, sbTesto.ToString, Text.Encoding.Default)
        Try
            If Environment.OSVersion.Platform = PlatformID.Win32NT Then
                Dim objProc As New CreateProcess("notepad.exe", Nothing, False, False, """" & strPath & """", ProcessWindowStyle.Normal, False)
            Else
                Dim objProc As New CreateProcess(strPath, Nothing, True, False, "", ProcessWindowStyle.Normal, False)
            End If
        Catch ex As Exception
            Trace.WriteLine("Editor non disponibile: " & ex.Message)
        End Try
        Return strPath
    End Function

    ''' <summary>
    ''' Crea nella cartella temporanea l'archivio strZip con il testo nel file Info.log.
    ''' Restituisce il percorso dell'archivio.
    ''' </summary>
    Public Shared Function CreateZip(ByVal frmOwner As Form, ByVal strZip As String, ByVal strTesto As String) As String
        Dim strDir As String = IO.Path.Combine(IO.Path.GetTempPath, "Info" & Guid.NewGuid.ToString("N"))
        Dim strZipPath As String = IO.Path.Combine(IO.Path.GetTempPath, strZip)
        If frmOwner IsNot Nothing Then frmOwner.Cursor = Cursors.WaitCursor
        Try
            IO.Directory.CreateDirectory(strDir)
            IO.File.WriteAllText(IO.Path.Combine(strDir, "Info.log"), strTesto, Text.Encoding.Default)
            Dim objZip As New GestZip
            objZip.CreaFileZip(5, IO.Path.Combine(strDir, "*.*"), False, False, strZipPath, True, True)
        Finally
            If IO.Directory.Exists(strDir) Then IO.Directory.Delete(strDir, True)
            If frmOwner IsNot Nothing Then frmOwner.Cursor = Cursors.Default
        End Try
        Return strZipPath
    End Function

End Class

''' <summary>
''' Invio all'assistenza (HotWeb) dell'archivio con le informazioni di sistema.
''' </summary>
Public Class SHRHotWeb

    Private Shared _strURL As String = String.Empty

    Private Sub New()
    End Sub

    ''' <summary>Indirizzo del servizio di ricezione; vuoto se l'invio non e' disponibile.</summary>
    Public Shared Property URL() As String
        Get
            Return _strURL
        End Get
        Set(ByVal value As String)
            _strURL = value
        End Set
    End Property

    Public Shared Function CreateZipFile(ByVal frmOwner As Form, ByVal strTesto As String) As String
        Return SHRInformazioni.CreateZip(frmOwner, Environment.MachineName & "_" & Now.ToString("yyyyMMddHHmmss") & ".zip", strTesto)
    End Function

    ''' <summary>Invia il file all'indirizzo URL (HTTP POST multipart).</summary>
    Public Shared Sub SendFile(ByVal strFile As String)
        Using objClient As New Net.WebClient
            objClient.UploadFile(_strURL, "POST", strFile)
        End Using
    End Sub

End Class
