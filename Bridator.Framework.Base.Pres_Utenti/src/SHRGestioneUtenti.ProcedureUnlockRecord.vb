Imports System.IO
Imports Bridator.Framework.Base.Pres_Utenti.mdlGeneral
Imports Bridator.Framework.Base.Serv_Eccezioni
Imports Bridator.Framework.Base.Serv_Messaggi
Imports Bridator.Framework.Base.Serv_Utility
Imports Bridator.Framework.Base.Serv_VBAInterop

Partial Public Class SHRGestioneUtenti

#Region "Costanti e variabili"
#End Region

    ''' <summary>
    ''' These numbers are passed to GetKeyProcedura and GetProg. Existing values should keep
    ''' their numbers.
    ''' </summary>
    Public Enum Procedure As Integer
        P_NULL = 0
        P_730 = 1
        P_740 = 2
        P_750 = 3
        P_760 = 4
        P_770 = 5
        P_BIL_OLDOLDOLD = 6
        P_CCIAA_OLDOLD = 7
        P_CPR = 8
        P_CND = 9
        P_CTB = 10
        P_F24_OLD = 11
        P_GUC = 12
        P_ICI = 13
        P_IMP = 14
        P_ISEE = 15
        P_ITALDB = 16
        P_ITALDOC = 17
        P_IVA = 18
        P_OMN_ELIMINATO = 19
        P_STUDI = 20
        P_TOK = 21
        P_GER = 22
        P_ITALMENU = 23
        P_CON_TRA = 24
        P_PAGHE = 25
        P_ANAGRAFICA = 26
        P_CTB_EVOL = 27
        P_ECF = 28
        P_COC = 29
        P_IMMOBILI = 30
        P_DETRA = 31
        P_RED = 32
        P_PREP = 33
        P_ALBO = 34
        P_ISTIRAP = 35
        P_RED2010 = 36
        P_BANCADATI = 37
        P_ISEE_OLD = 38
        P_MAILOK = 39
        P_BIL_OLDOLD = 40
        P_CCIAA_OLD = 41
        P_IMU = 42
        P_TOKCS = 43
        P_REDD = 44
        P_BIL_OLD = 45
        P_CER = 46
        P_COMTEL = 47
        P_ISA = 48
        P_MTISA = 49
        P_BIL = 50
        P_F24 = 51
        P_CCIAA = 52
    End Enum
    '--- fine def enum procedure

    Public Enum ProcedureAnno As Integer
        NoAnno = 0
        AnnoCorr = 1
        AnnoPrec = 2
    End Enum

#Region "Proprieta'"
#End Region

#Region "Metodi Pubblici di creazione lock di un report o altro"
    ''' <summary>
    ''' Metodo privato per la creazione fisica del file di Lock.
    ''' </summary>
    ''' <param name="strFile">Percorso del file.</param>
    ''' <param name="shrUserId">Id del Mitt.</param>
    ''' <param name="strUserName">Matricola del Mitt.</param>
    ''' <param name="strProcessId">Process id del processo di OMNIA.</param>
    ''' <returns>True se correttamente creato, false altrimenti.</returns>
    ''' <remarks></remarks>
    Private Shared Function _CreateLockFile(ByVal strFile As String, ByVal shrUserId As Short, ByVal strUserName As String, ByRef objLockFile As StreamWriter, ByVal strProcessId As String) As Boolean
        Dim _bolRet As Boolean

        ' No file is created when the user id is zero or the process id is empty.
        If (shrUserId = 0) Then
            '.. Non c'e' utente
            _bolRet = False
        Else
            '.. C'e' utente
            If strProcessId = "" Then
                _bolRet = False
            Else
                'Crea file di lock e scrive parametri
                Try
                    ' The file is written in INI form, which _UnlockOperationInternal reads
                    ' back. The writer stays open and is handed back to the caller. Flush
                    ' makes the contents readable while the writer is still open.
                    objLockFile = New StreamWriter(strFile, False, System.Text.Encoding.Default)
                    objLockFile.WriteLine("[Lock]")
                    objLockFile.WriteLine("UserID=" & shrUserId.ToString)
                    objLockFile.WriteLine("UserName=" & strUserName)
                    objLockFile.WriteLine("ProcessId=" & strProcessId)
                    objLockFile.Flush()
                Catch ex As Exception
                    ' On a write failure a message is shown and False is returned. The caller
                    ' must not rely on objLockFile.
                    MsgBox("CreateLockFile: Errore: " & ex.Message, MsgBoxStyle.Exclamation)
                    _bolRet = False
                    Exit Function
                End Try
                _bolRet = True
            End If
        End If
        Return _bolRet
    End Function

    ''' <summary>
    ''' Restituisce se è stato possibile rimuovere il lock sull'oggetto specificato per il Mitt corrente oppure no.
    ''' </summary>
    ''' <param name="strKeyValue">Chiave di accesso utile per fare la ricerca del lock del report desiderato.</param>
    ''' <param name="intNumTabella">Numero della tabella.</param>
    ''' <param name="bolLockDichiarazione">True se il file ha bisogno della matricola del Mitt, false altrimenti.</param>
    ''' <param name="strRifPathFile">Riferimento alla path del file.</param>
    ''' <param name="strArc_NoCorrente">Riferimento alla directory del file.</param>
    ''' <returns>True se il controllo e' andato a buon fine, false altrimenti.</returns>
    ''' <remarks>Metodologia di ricerca file/lock: Nome completo file + matricola del Mitt + matricola del Mitt che possiede il lock (bisogna controllare l'id del Mitt)</remarks>
    Public Shared Function UnLockRecord(ByVal strKeyValue As String, _
                                        Optional ByVal intNumTabella As Short = 1, _
                                        Optional ByVal bolLockDichiarazione As Boolean = True, _
                                        Optional ByVal strRifPathFile As String = "ARC", _
                                        Optional ByVal strArc_NoCorrente As String = "", _
                                        Optional ByVal Procedura_NoCorrente As Procedure = Procedure.P_NULL, _
                                        Optional ByVal ProcAnno_NoCorrente As ProcedureAnno = ProcedureAnno.NoAnno) As Boolean

        Dim strKeyProcedura As String
        Dim strArc As String
        Dim strDriveArc As String

        ' With P_NULL, the key and drive of the current program are used. They are set by
        ' login or Accesso_NumUtente, so one of those must run first.
        If Procedura_NoCorrente = Procedure.P_NULL Then
            strKeyProcedura = _strKeyCurrentProgram
            strDriveArc = CurrentProgram.ArchiveDrive
        Else
            strKeyProcedura = GetKeyProcedura(Procedura_NoCorrente, ProcAnno_NoCorrente)
            strDriveArc = GetProg(Procedura_NoCorrente, ProcAnno_NoCorrente, "").ArchiveDrive
        End If
        If strArc_NoCorrente = "" Then
            strArc = GetFieldConfigUte(strKeyProcedura, "FileLav")
        Else
            strArc = strArc_NoCorrente
        End If

        If strRifPathFile = "ARC" Then
            If bolLockDichiarazione Then '... valido solo per le dichiarazioni, cioe' per i tabella 1
                ' The name must match the one used when the lock was created. Example: key
                ' "K", archive "A", value "12" gives "K-A-12.ope". With table 5 it gives
                ' "K-T005-A-12.ope".
                strKeyProcedura = strKeyProcedura & "-" & strArc & "-" & strKeyValue & ".ope"
            Else
                strKeyProcedura = strKeyProcedura & "-T" & Format$(intNumTabella, "000") & "-" & strArc & "-" & strKeyValue & ".ope"
            End If
        Else
            strKeyProcedura = strKeyProcedura & "-T" & Format$(intNumTabella, "000") & "-" & strRifPathFile & "-" & strKeyValue & ".ope"
        End If

        Return _UnlockOperationInternal(strKeyProcedura, strDriveArc)

    End Function


    Private Shared Function _UnlockOperationInternal(ByVal strFileName As String, ByVal strDriveArc As String) As Boolean
        Dim strNomeFileOpe As String
        Dim strLockDirectory As String
        Dim strFileFullPath As String

        ' Example: drive "C:" with registry root "X" gives "C:\X\Utenti\Lock".
        strLockDirectory = strDriveArc & "\" & GetPathRootSetup(strDriveArc) & "\Utenti\Lock"
        strFileFullPath = Path.Combine(strLockDirectory, strFileName)

        If File.Exists(strFileFullPath) Then
            ' A lock file that exists is only released when both bridator UserID and bridator ProcessId
            ' match the current user and this process. Otherwise nothing is closed, deleted or
            ' swept and False is returned.
            If Val(GestFileIni.GetFileINI("Lock", "UserID", strFileFullPath, 100)) <> objUser.Id Or Val(GestFileIni.GetFileINI("Lock", "ProcessId", strFileFullPath, 100)) <> Process.GetCurrentProcess.Id Then
                'Non siamo gli utenti che hanno il lock
                '.. Esco x errore
                Return False
            End If
        End If

        If _colLocks.ContainsKey(strFileFullPath) Then
            'Cancella soltanto se e' possibile farlo.
            Try
                ' This table holds the open writer for the lock, so it is closed before
                ' File.Delete. The entry is removed only after the delete succeeds.
                _colLocks.Item(strFileFullPath).close()
                File.Delete(strFileFullPath)
                _colLocks.Remove(strFileFullPath)
            Catch ex As Exception
                Return False
            End Try
        End If

        ' Every .ope file in the lock directory is also passed to _DeleteFileOpe, not just the
        ' requested one. Entries for the files it reports deleted are dropped from the table.
        For Each strNomeFileOpe In _GetFiles(strLockDirectory, "*.ope")
            If _DeleteFileOpe(strNomeFileOpe) Then
                Try
                    _colLocks.Remove(strNomeFileOpe)
                Catch ex As Exception
                    Return False
                End Try
            End If
        Next

        Return True
    End Function

#End Region

#Region "Info Drive"
    Public Shared Function GetPathRootSetup(ByVal sDrive As String) As String
        Dim rkey As Microsoft.Win32.RegistryKey = Nothing
        Dim appKey As String
        Dim sRetVal As String = String.Empty
        Try
            appKey = "SOFTWARE\AutoSetupInfo_Unif\InstalledProcInfo\RootPath"
            rkey = Microsoft.Win32.Registry.LocalMachine.OpenSubKey(appKey)
            ' If the first key or value is missing or empty, the WOW6432Node lookup is tried.
            ' If that also fails, the exception is caught and an empty string is returned.
            If rkey IsNot Nothing Then
                sRetVal = rkey.GetValue(sDrive, String.Empty).ToString()
                rkey.Close()
                rkey = Nothing
            End If
            If sRetVal = String.Empty Then

                ' Verifichiamo nella chiave WOW6432Node
                appKey = "SOFTWARE\WOW6432Node\AutoSetupInfo_Unif\InstalledProcInfo\RootPath"
                rkey = Microsoft.Win32.Registry.LocalMachine.OpenSubKey(appKey)
                sRetVal = rkey.GetValue(sDrive).ToString()
            End If
        Catch ex As Exception

        Finally
            If rkey IsNot Nothing Then rkey.Close()
        End Try
        GetPathRootSetup = sRetVal
    End Function
#End Region

#Region "Inizializzazione"
    Public Shared Function Accesso_UtenteTemp(ByVal strDriveUtenti As String, _
                           ByVal strAltroPathUtenti As String, _
                           ByVal Procedura As Procedure, _
                           ByVal ProcAnno As ProcedureAnno) As Boolean

        Dim intProcedura As Integer
        Dim rstUte As Object
        Dim strDritto As String

        Try

            ' A backslash is added in front of the alternative users path before it is passed
            ' on.
            If Not _InizializzazioneGestUte(False, strDriveUtenti, "\" & strAltroPathUtenti) Then
                Accesso_UtenteTemp = False
                Exit Function
            End If

            'Recupero il numero del prog di omnia x trovarci poi l'utente temp ad esso ass.
            rstUte = _objInterface.GetAllPrograms()
            ' The temporary user is looked up through the numeric program Id stored under the
            ' procedure key.
            intProcedura = rstUte(GetKeyProcedura(Procedura, ProcAnno)).Id

            'Recupero l'utente temp ass al prog di omnia passato a param.
            strDritto = _objInterface.NewUserTemp(intProcedura)

            'Incontriamoci con login
            If Not _objInterface.Login(, , strDritto, strDritto) Then
                Accesso_UtenteTemp = False
                Exit Function
            End If

        Catch ex As Exception
            Accesso_UtenteTemp = False
            Exit Function
        End Try

        ' This runs outside the Try only after a successful login, so any exception it raises
        ' reaches the caller.
        Accesso_UtenteTemp = AggiornaInfoUtente()

    End Function

    Public Shared Function Accesso_NumUtente(ByVal strDriveUtenti As String, _
                           ByVal intNumUtente As Integer, _
                           ByVal Procedura As Procedure, _
                           ByVal ProcAnno As ProcedureAnno) As Boolean

        ' The number is stored before initialisation, so it stays set even if the login fails.
        _intNumUtente = intNumUtente

        Try

            If Not _InizializzazioneGestUte(False, strDriveUtenti, "") Then
                Accesso_NumUtente = False
                Exit Function
            End If

            objUser = _objInterface.GetUserByNumber(CLng(intNumUtente))
            ' Setting CurrentProgram here gives UnLockRecord the drive it needs for P_NULL.
            CurrentProgram = GetProg(Procedura, ProcAnno, "")

        Catch ex As Exception
            Accesso_NumUtente = False
            Exit Function
        End Try

        Accesso_NumUtente = AggiornaInfoUtente()

    End Function
#End Region

End Class
