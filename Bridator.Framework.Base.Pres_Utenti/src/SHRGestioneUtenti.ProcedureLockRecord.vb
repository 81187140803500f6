' Grants or refuses access for the current user and manages record locks shared between processes
' through files on the archive drive. Program keys come from GetKeyProcedura, which joins a
' procedure id with ANNO_CORR or ANNO_PREC. GetProg resolves such a key against a program
' collection that is loaded once and then cached. The authorisation and catalogue checks read
' attributes from that object or from CurrentProgram. LockRecord turns a key, archive and record
' value into a .ope file name, and _LockOperationInternal with _FileIsLocked decides who owns it
' by trying to delete that file and otherwise comparing the user and process id stored inside it.
' CurrentProgram must be set before any check or lock that defaults to it.
Imports Bridator.Framework.Base.Serv_Utility
Imports Bridator.Framework.Base.Serv_VBAInterop
Imports Bridator.Framework.Base.Serv_Eccezioni
Imports System.Windows.Forms
Imports Bridator.Framework.Base.Serv_DefBase
Imports Bridator.Framework.Base.Pres_Utility
Imports Bridator.Framework.Base.Serv_Messaggi
Imports System.IO
Imports System.Collections.Specialized

Partial Public Class SHRGestioneUtenti

    ''' <summary>
    ''' Counts users for whom UserActive returns exactly 1, returning 0 when UserList is Nothing.
    ''' With bolExcludeAdmin the name ADMIN is skipped in any letter case, because the user name is
    ''' upper-cased before the comparison.
    ''' </summary>
    Private Shared Function _CountUsersActive(Optional ByVal bolExcludeAdmin As Boolean = False) As Integer
        Dim colUsers As Collection = _objInterface.UserList
        Dim strUser, strStatus As String
        Dim intCount As Integer

        If Not colUsers Is Nothing Then
            For Each strUser In colUsers
                ' strStatus is passed on to UserActive, so it is cleared on each pass to keep one
                ' user's status from reaching the next call.
                strStatus = ""
                If bolExcludeAdmin AndAlso strUser.ToUpper = "ADMIN" Then
                Else
                    If _objInterface.UserActive(strUser, strStatus) = 1 Then intCount += 1
                End If
            Next
        End If
        Return intCount
    End Function

    Public Shared Function GetSettingsKeys(ByRef strKey As String) As String
        Return _objInterface.GetSettingsKeys(strKey)
    End Function

    Public Shared Function GetConfigInterfacciaWS(ByVal pNode As String) As String
        Return _objInterface.GetConfigInterfacciaWS(pNode)
    End Function

#Region "Proprieta pubbliche"
    Public Shared Property ANNO_CORR() As String
        Get
            Return _strANNO_CORR
        End Get
        Set(ByVal Value As String)
            _strANNO_CORR = Value
        End Set
    End Property

    Public Shared Property ANNO_PREC() As String
        Get
            Return _strANNO_PREC
        End Get
        Set(ByVal Value As String)
            _strANNO_PREC = Value
        End Set
    End Property

    Public Shared Property CurrentProgram() As Object
        Get
            Return _objCurrentProgram
        End Get
        Set(ByVal Value As Object)
            _objCurrentProgram = Value
            ' The cached key joins the program's Key and Year. ArchivioAbilitato and LockRecord
            ' use it whenever no other procedure is given, so it stays correct only if programs
            ' are switched through this setter.
            _strKeyCurrentProgram = _objCurrentProgram.Key + _objCurrentProgram.Year
        End Set
    End Property

#End Region

    Public Shared Function Autorizzazione(ByVal enumTipoAutorizzazione As TipoAutorizzazione, Optional ByRef strMessErrore As String = "") As Boolean
        Dim bolRet As Boolean
        Dim objChiavi As New ChiaviDescrAutorizzazioni

        bolRet = True
        ' NoAutorizzazione always grants access. strMessErrore is written only when authorisation is
        ' denied.
        If enumTipoAutorizzazione = TipoAutorizzazione.NoAutorizzazione Then
            Return bolRet
        Else
            ' GetAttributeEx receives the attribute key that ChiaviDescrAutorizzazioni maps from
            ' the enum value, and its result is taken as the grant, so CurrentProgram must already
            ' be set.
            bolRet = _objCurrentProgram.GetAttributeEx(objChiavi.GetChiaveAutorizzazione(enumTipoAutorizzazione))
            If Not bolRet Then strMessErrore = "L'utente " & objUser.name & " non ha l'autorizzazione a " & objChiavi.GetDescrAutorizzazione(enumTipoAutorizzazione) & " nella Gestione Utenti"
            Return bolRet
        End If
    End Function

    ''' <summary>
    ''' Runs the same lookup as Autorizzazione for TipoAutorizzazione.Elaborare, but builds no
    ''' message text.
    ''' </summary>
    Public Shared Function AutorizzazioneElaborare() As Boolean
        Dim objChiavi As New ChiaviDescrAutorizzazioni
        Return _objCurrentProgram.GetAttributeEx(objChiavi.GetChiaveAutorizzazione(TipoAutorizzazione.Elaborare))
    End Function

    Public Shared Function GetProg(ByVal Procedura As Procedure, ByVal ProcAnno As ProcedureAnno, Optional ByVal strAnnoCustom As String = "") As Object
        Dim strKey As String = GetKeyProcedura(Procedura, ProcAnno)

        ' The comparison with Nothing treats an empty string as Nothing, so a custom year is
        ' applied only when it is non-empty and the key carries a year. The last four characters
        ' are treated as that year: a 9-character key keeps its first 5 characters, followed by
        ' strAnnoCustom.
        If strAnnoCustom <> Nothing And ProcAnno <> ProcedureAnno.NoAnno Then strKey = Mid(strKey, 1, Len(strKey) - 4) & strAnnoCustom

        ' The collection is loaded on the first call and reused afterwards. A user number of 0
        ' means the logged-in user's own programs, and any other value asks the interface for that
        ' user's programs.
        If _colPrograms Is Nothing Then
            If _intNumUtente = 0 Then
                _colPrograms = objUser.Programs
            Else
                _colPrograms = _objInterface.GetUserPrograms(CLng(_intNumUtente))
            End If
        End If

        ' A key missing from the collection still yields a program object, the one
        ' GetUnknownProgram builds, rather than Nothing.
        If Not _IsKeyInCollection(_colPrograms, strKey) Then
            Return _objInterface.GetUnknownProgram(strKey)
        Else
            Return _colPrograms.Item(strKey)
        End If
    End Function

    ''' <summary>
    ''' Membership is tested by reading the item, which throws for a missing key. Any exception,
    ''' including one from a Nothing collection, is reported as False.
    ''' </summary>
    Private Shared Function _IsKeyInCollection(ByVal objCol As Collection, ByVal strKey As String) As Boolean
        Dim bolRet As Boolean
        Try
            objCol.Item(strKey)
            bolRet = True
        Catch ex As Exception
            bolRet = False
        End Try
        Return bolRet
    End Function

    Public Shared Function ProgUtenteAbilitato(ByVal Procedura As Procedure, ByVal ProcAnno As ProcedureAnno, Optional ByVal bolDisplayMsg As Boolean = False) As Boolean
        ' User names that contain Temp# pass without any program lookup, and external programs
        ' pass before their Enabled flag is read.
        If InStr(objUser.Name, "Temp#") > 0 Then
            Return True
        Else
            If GetProg(Procedura, ProcAnno).External Then
                Return True
            Else
                Dim bolRet As Boolean = GetProg(Procedura, ProcAnno).Enabled
                If bolDisplayMsg Then
                    If Not bolRet Then
                        ' The refusal message is built and shown only when bolDisplayMsg is set
                        ' and the program is disabled.
                        Dim strMsg As String = "L'utente " & objUser.Name & " non è abilitato ad utilizzare il programma " & GetProg(Procedura, ProcAnno).name & ".(Gestione Utenti - Sezione Programmi)"
                        MsgBox(strMsg, MsgBoxStyle.Exclamation, _strDescrApp)
                    End If
                End If
                Return bolRet
            End If
        End If
    End Function

    Public Shared Function ArchivioAbilitato(ByVal strValue As String, Optional ByVal Procedura As Procedure = Procedure.P_NULL, Optional ByVal ProcAnno As ProcedureAnno = ProcedureAnno.NoAnno, Optional ByVal bolDisplayMsg As Boolean = False) As Boolean
        Dim strKey As String
        Dim bolRet, bolCatalogo As Boolean

        ' Without a procedure, the key of the current program is used, and it includes the year.
        ' With a procedure, the key is built with NoAnno, while the catalogue-length check still
        ' reads the program for the given ProcAnno.
        If Procedura = Procedure.P_NULL Then
            strKey = _strKeyCurrentProgram
            If _objCurrentProgram.CatLenght > 0 Then
                bolCatalogo = True
            Else
                bolCatalogo = False
            End If
        Else
            strKey = GetKeyProcedura(Procedura, ProcedureAnno.NoAnno)
            If GetProg(Procedura, ProcAnno).CatLenght > 0 Then
                bolCatalogo = True
            Else
                bolCatalogo = False
            End If
        End If

        ' A program with a catalogue length of zero accepts any strValue. Otherwise the user must
        ' be enabled for that value under the chosen key.
        If Not bolCatalogo Then
            Return True
        Else
            bolRet = objUser.IsEnabledCatalogue(strKey, strValue)
            If Not bolRet And bolDisplayMsg Then MsgBox("L'utente " & objUser.name & " non ha l'accesso all'archivio di lavoro nella Gestione Utenti.")
            Return bolRet
        End If
    End Function

    Public Shared Function GetFieldConfigUte(ByVal Procedura As Procedure, ByVal ProcAnno As ProcedureAnno, ByVal strNameField As String) As Object
        ' strNameField is declared as String, so a value that is not Nothing reaches getAttribute.
        ' Nothing gives the type name Nothing and the function returns Nothing.
        If TypeName(strNameField) = "Integer" Then
            Return GetProg(Procedura, ProcAnno).getAttribute(strNameField)
        ElseIf TypeName(strNameField) = "String" Then
            Return GetProg(Procedura, ProcAnno).getAttribute(strNameField)
        Else
            Return Nothing
        End If
    End Function

    Public Shared Function GetKeyProcedura(ByVal Procedura As Procedure, ByVal ProcAnno As ProcedureAnno) As String
        Dim strKey As String = ""

        ' Each case sets one id, and VB cases do not fall through, so P_GER and any value without
        ' a case leave the key empty. P_BANCADATI shares the id of P_ITALDB.
        Select Case Procedura
            Case Procedure.P_730
                strKey = ProcedureVB6.Id730
            Case Procedure.P_740
                strKey = ProcedureVB6.IdUnicoPF
            Case Procedure.P_750
                strKey = ProcedureVB6.IdUnicoSP
            Case Procedure.P_760
                strKey = ProcedureVB6.IdUnicoSC
            Case Procedure.P_770
                strKey = ProcedureVB6.Id770
            Case Procedure.P_BIL
                strKey = ProcedureVB6.IdBilancioCEE
            Case Procedure.P_CCIAA
                strKey = ProcedureVB6.IdCCIAA
            Case Procedure.P_CTB
                strKey = ProcedureVB6.IdContabilita
            Case Procedure.P_F24
                strKey = ProcedureVB6.IdF24
            Case Procedure.P_ICI
                strKey = ProcedureVB6.IdICI
            Case Procedure.P_IMP
                strKey = ProcedureVB6.IdCalcoloImposte
            Case Procedure.P_ISEE
                strKey = ProcedureVB6.IdISEE
            Case Procedure.P_ITALDB
                strKey = ProcedureVB6.IdItalDB
            Case Procedure.P_ITALDOC
                strKey = ProcedureVB6.IdItalDoc
            Case Procedure.P_IVA
                strKey = ProcedureVB6.IdIVA
            Case Procedure.P_STUDI
                strKey = ProcedureVB6.IdStudiDiSettore
            Case Procedure.P_TOK
                strKey = ProcedureVB6.IdTOKEV
            Case Procedure.P_TOKCS
                strKey = ProcedureVB6.IdTuttoOK
            Case Procedure.P_GER
            Case Procedure.P_ITALMENU
                strKey = ProcedureNET.IdItalMenu
            Case Procedure.P_PAGHE
                strKey = ProcedureVB6.IdPaghe
            Case Procedure.P_ANAGRAFICA
                strKey = ProcedureNET.IdAnagrafica
            Case Procedure.P_CTB_EVOL
                strKey = ProcedureNET.IdContabilita
            Case Procedure.P_IMMOBILI
                strKey = ProcedureNET.IdImmobili
            Case Procedure.P_BANCADATI
                strKey = ProcedureVB6.IdItalDB
            Case Procedure.P_MAILOK
                strKey = ProcedureVB6.IdMailOK
            Case Procedure.P_IMU
                strKey = ProcedureVB6.IdIMU
            Case Procedure.P_CER
                strKey = ProcedureVB6.IdCER
            Case Procedure.P_COMTEL
                strKey = ProcedureNET.IdComTelematiche
            Case Procedure.P_ISA
                strKey = ProcedureVB6.IdISA
        End Select

        ' NoAnno returns the bare id. AnnoCorr appends ANNO_CORR, and any other value appends
        ' ANNO_PREC.
        If ProcAnno <> ProcedureAnno.NoAnno Then strKey = strKey & IIf(ProcAnno = ProcedureAnno.AnnoCorr, ANNO_CORR, ANNO_PREC)
        Return strKey
    End Function

    Public Shared Function LockRecord(ByVal strKeyValue As String, Optional ByVal intNumTabella As Short = 1, Optional ByVal bolLockDichiarazione As Boolean = True, Optional ByVal strRifPathFile As String = "ARC", Optional ByVal bolDisplayMsgBox As Boolean = False, Optional ByVal strArc_NoCorrente As String = "", Optional ByVal Procedura_NoCorrente As Procedure = Procedure.P_NULL, Optional ByVal ProcAnno_NoCorrente As ProcedureAnno = ProcedureAnno.NoAnno) As Boolean
        Dim strKey, strArc, strDescr As String

        If bolLockDichiarazione Then
            strDescr = "La dichiarazione "
        Else
            strDescr = "Il record "
        End If

        Dim strDrive As String
        ' The key and the archive drive come from the same program, either the current one or the
        ' explicitly given procedure and year, so the lock file lands on that program's drive.
        If Procedura_NoCorrente = Procedure.P_NULL Then
            strKey = _strKeyCurrentProgram
            strDrive = CurrentProgram.ArchiveDrive
        Else
            strKey = GetKeyProcedura(Procedura_NoCorrente, ProcAnno_NoCorrente)
            strDrive = GetProg(Procedura_NoCorrente, ProcAnno_NoCorrente).ArchiveDrive
        End If

        If strArc_NoCorrente = "" Then
            ' Unless an archive name is passed in, it is read from the FileLav configuration field
            ' for the key.
            strArc = GetFieldConfigUte(strKey, "FileLav")
        Else
            strArc = strArc_NoCorrente
        End If

        ' File names by case: a declaration lock on the archive gives key-arc-value.ope, and a
        ' record lock on the archive gives key-T007-arc-value.ope for table 7. Any other reference
        ' gives key-T007-ref-value.ope, with the reference text taking the place of the archive.
        If strRifPathFile = "ARC" Then
            If bolLockDichiarazione Then
                strKey = strKey & "-" & strArc & "-" & strKeyValue & ".ope"
            Else
                strKey = strKey & "-T" & Format(intNumTabella, "000") & "-" & strArc & "-" & strKeyValue & ".ope"
            End If
        Else
            strKey = strKey & "-T" & Format(intNumTabella, "000") & "-" & strRifPathFile & "-" & strKeyValue & ".ope"
        End If

        ' The lock is owned by the current process id, so another instance run by the same user is
        ' still refused.
        If Not _LockOperationInternal(strKey, CStr(Process.GetCurrentProcess().Id), strDrive) Then
            If bolDisplayMsgBox Then
                MsgBox(strDescr & strKeyValue + " è in uso dall'utente " + _objInterface.GetLockUserName(strKey))
            End If
            Return False
        Else
            Return True
        End If
    End Function

    Private Shared Function _LockOperationInternal(ByVal strFileName As String, ByVal strProcessId As String, ByVal strDriveArc As String) As Boolean
        Dim strPath, strFile As String
        Dim intLocked As Short
        Dim objWriter As StreamWriter = Nothing

        ' Lock files live under the setup root of the drive, in the Utenti\Lock folder.
        strPath = strDriveArc & "\" & GetPathRootSetup(strDriveArc) & "\Utenti\Lock"
        strFile = Path.Combine(strPath, strFileName)
        intLocked = _FileIsLocked(strFile, strProcessId)

        ' The value -1 means this user and process already hold the file, so success is returned
        ' without writing it again. The value 1 means another owner holds it.
        If intLocked <> 0 Then
            If intLocked = -1 Then
                Return True
            Else
                Return False
            End If
        Else
            If Not Directory.Exists(strPath) Then Directory.CreateDirectory(strPath)
            ' The writer returned by _CreateLockFile is kept in _colLocks under the full path,
            ' replacing any earlier entry for that file.
            If Not _CreateLockFile(strFile, _objInterface.CurrentUser.Id, _objInterface.CurrentUser.name, objWriter, strProcessId) Then
                Return False
            Else
                If _colLocks.ContainsKey(strFile) Then _colLocks.Remove(strFile)
                _colLocks.Add(strFile, objWriter)

                ' Each .ope file that can be deleted is treated as stale and removed, together
                ' with its _colLocks entry. The sweep relies on files still held by their writers
                ' failing to delete.
                For Each strFile In _GetFiles(strPath, "*.ope")
                    If _DeleteFileOpe(strFile) Then
                        Try
                            _colLocks.Remove(strFile)
                        Catch ex As Exception
                        End Try
                    End If
                Next
                Return True
            End If
        End If
    End Function

    Private Shared Function _GetFiles(ByVal strPath As String, Optional ByVal strFilter As String = "") As StringCollection
        Dim colFiles As New StringCollection
        ' Directory.GetFiles returns full paths, and Path.Combine returns bridator second argument when
        ' that argument is rooted, so each entry stays the full path.
        Dim arrFiles As String() = Directory.GetFiles(strPath)
        Dim strFile As String

        For Each strFile In arrFiles
            If strFilter = "" Then
                colFiles.Add(Path.Combine(strPath, strFile))
            ElseIf UCase(strFile) Like UCase(strFilter) Then
                colFiles.Add(Path.Combine(strPath, strFile))
            End If
        Next
        Return colFiles
    End Function

    ''' <summary>
    ''' A file that does not exist counts as deleted. Any exception from File.Delete, such as the
    ''' file being held open, returns False instead of propagating.
    ''' </summary>
    Private Shared Function _DeleteFileOpe(ByVal strFile As String) As Boolean
        Dim bolRet As Boolean

        If Not File.Exists(strFile) Then
            bolRet = True
        Else
            Try
                File.Delete(strFile)
                bolRet = True
            Catch ex As Exception
                bolRet = False
            End Try
        End If
        Return bolRet
    End Function

    ''' <summary>
    ''' Returns 0 when there is no lock file or it can be deleted, so a deletable file counts as
    ''' stale. Returns 1 when the file cannot be deleted and bridator UserID or ProcessId differs from
    ''' this caller, and -1 when both match.
    ''' </summary>
    Private Shared Function _FileIsLocked(ByVal strFile As String, ByVal strProcessId As String) As Short
        If File.Exists(strFile) Then
            ' Deleting the file is part of the check, so a lock whose holder has released it
            ' disappears here and the caller sees 0.
            If Not _DeleteFileOpe(strFile) Then
                ' The owner is read from the Lock section of the file itself. Or evaluates both
                ' sides, so both values are always read, and a mismatch in either one means
                ' another owner.
                If Val(GestFileIni.GetFileINI("Lock", "UserID", strFile, 100)) <> _objInterface.CurrentUser.Id Or GestFileIni.GetFileINI("Lock", "ProcessId", strFile, 100) <> strProcessId Then Return 1
                Return -1
            End If
        End If
        Return 0
    End Function

End Class
