Imports System.Runtime.InteropServices

''' <summary>
''' Modulo di motodi pubblicu per la gestione Utenti And Procedure Sviluppatore
''' </summary>
Friend Class GestUteRidotta
#Region "API"
    ''' <summary>
    ''' API x la lettura dei dati di un File INI
    ''' </summary>
    <DllImport("kernel32", EntryPoint:="GetPrivateProfileStringA", ExactSpelling:=True, CharSet:=CharSet.Ansi, SetLastError:=True)> _
    Private Shared Function _ApiGetPrivateProfileString(<MarshalAs(UnmanagedType.VBByRefStr)> ByRef lpApplicationName As String, <MarshalAs(UnmanagedType.VBByRefStr)> ByRef lpKeyName As String, <MarshalAs(UnmanagedType.VBByRefStr)> ByRef lpDefault As String, <MarshalAs(UnmanagedType.VBByRefStr)> ByRef lpReturnedString As String, ByVal nSize As Integer, <MarshalAs(UnmanagedType.VBByRefStr)> ByRef lpFileName As String) As Integer
    End Function
#End Region
#Region "Costruttori"
    ''' <summary>
    ''' The constructor is private, so the class cannot be instantiated and is used only through bridator
    ''' shared members.
    ''' </summary>
    Private Sub New()
    End Sub
#End Region
#Region "Classe Programma"
    ''' <summary>
    ''' rappresentazione di un programma
    ''' </summary>
    Friend Class Program
#Region "Dichiarazioni generali"
        ''' <summary>
        ''' The fields start as Nothing or False and change only through the property setters.
        ''' </summary>
        Private _bolCreateAppDomain As Boolean
        Private _bolNetProcedure As Boolean
        Private _strArchiveDrive As String
        Private _strDbPrefix As String
        Private _strCompletePath As String
        Private _strDatiDrive As String
        Private _strDrive As String
        Private _strFileName As String
        Private _strKey As String
        Private _strLastError As String
        Private _strName As String
        Private _strPath As String
        Private _strSystemDb As String
        Private _strTitle As String
        Private _strXmlFile As String
        Private _strYear As String
#End Region
#Region "Costruttori"
    Public Sub New()
        End Sub
#End Region
#Region "Proprietà pubbliche"
        ''' <summary>
        ''' Get\Set creazione di un appDomain
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Property CreateAppDomain() As Boolean
            Get
                Return _bolCreateAppDomain
            End Get
            Set(ByVal Value As Boolean)
                _bolCreateAppDomain = Value
            End Set
        End Property
        ''' <summary>
        ''' Get\Set netProcedure
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Property NetProcedure() As Boolean
            Get
                Return _bolNetProcedure
            End Get
            Set(ByVal Value As Boolean)
                _bolNetProcedure = Value
            End Set
        End Property
        ''' <summary>
        ''' Proprietà contente il percorso
        ''' senza uno \ iniziale
        ''' contente uno \ finale
        ''' </summary>
        Public Property CompletePath() As String
            Get
                Return _strCompletePath
            End Get
            Set(ByVal Value As String)
                ' The setter adds a trailing directory separator to any non-empty value, for example
                ' "4002\PRG" becomes "4002\PRG\". Empty and Nothing are stored unchanged, since
                ' Nothing compares equal to String.Empty in VB.
                If Value <> String.Empty AndAlso (Not Value.EndsWith(IO.Path.DirectorySeparatorChar)) Then
                    Value &= IO.Path.DirectorySeparatorChar
                End If
                _strCompletePath = Value
            End Set
        End Property

        ''' <summary>
        ''' Proprietà contente il percorso
        ''' senza uno \ iniziale
        ''' contente uno \ finale
        ''' compreso l'unita disco (esempio c:\ oppure \\pippo\presenze\)
        ''' esempio c:\4002\PRG
        ''' esempio \\pippo\public\PRG
        ''' </summary>
        Public ReadOnly Property PathWithDrive() As String
            Get
                ' The getter writes the trailing backslash back into the field as well, so reading
                ' this property can change what CompletePath returns afterwards.
                If _strCompletePath <> String.Empty AndAlso (Not _strCompletePath.EndsWith(IO.Path.DirectorySeparatorChar)) Then
                    _strCompletePath &= IO.Path.DirectorySeparatorChar
                End If
                ' No separator is inserted between the two parts. The drive must carry bridator own
                ' separator, as in "c:\" & "4002\PRG\" = "c:\4002\PRG\".
                Return _strDrive & _strCompletePath
            End Get
        End Property
        ''' <summary>
        ''' Get\Set nome del file EXE
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Property FileName() As String
            Get
                Return _strFileName
            End Get
            Set(ByVal Value As String)
                _strFileName = Value
            End Set
        End Property
        ''' <summary>
        ''' Get\Set prefisso del Database
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Property DbPrefix() As String
            Get
                Return _strDbPrefix
            End Get
            Set(ByVal Value As String)
                _strDbPrefix = Value
            End Set
        End Property
        ''' <summary>
        ''' Get\Set unita disco programmi
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Property Drive() As String
            Get
                Return _strDrive
            End Get
            Set(ByVal Value As String)
                _strDrive = Value
            End Set
        End Property
        ''' <summary>
        ''' Get\Set unita disco archivi
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Property ArchiveDrive() As String
            Get
                Return _strArchiveDrive
            End Get
            Set(ByVal Value As String)
                _strArchiveDrive = Value
            End Set
        End Property
        ''' <summary>
        ''' Get\Set unita disco dati
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Property DatiDrive() As String
            Get
                Return _strDatiDrive
            End Get
            Set(ByVal Value As String)
                _strDatiDrive = Value
            End Set
        End Property
        ''' <summary>
        ''' Proprietà chiave
        ''' </summary>
        Public Property Key() As String
            Get
                Return _strKey
            End Get
            Set(ByVal Value As String)
                _strKey = Value
            End Set
        End Property
        ''' <summary>
        ''' Get\Set ultimo errore
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Property LastError() As String
            Get
                Return _strLastError
            End Get
            Set(ByVal Value As String)
                _strLastError = Value
            End Set
        End Property
        ''' <summary>
        ''' Get\Set titolo del programma
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Property Name() As String
            Get
                Return _strName
            End Get
            Set(ByVal Value As String)
                _strName = Value
            End Set
        End Property
        ''' <summary>
        ''' Get\Set path del programma
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Property Path() As String
            Get
                Return _strPath
            End Get
            Set(ByVal Value As String)
                _strPath = Value
            End Set
        End Property
        ''' <summary>
        ''' Get\Set database di sistema
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Property SystemDb() As String
            Get
                Return _strSystemDb
            End Get
            Set(ByVal Value As String)
                _strSystemDb = Value
            End Set
        End Property
        ''' <summary>
        ''' Titolo esteso del team di programma
        ''' </summary>
        ''' <remarks></remarks>
        Public Property Title() As String
            Get
                Return _strTitle
            End Get
            Set(ByVal Value As String)
                _strTitle = Value
            End Set
        End Property
        ''' <summary>
        ''' Get\Set nome del file XML
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Property XmlFile() As String
            Get
                Return _strXmlFile
            End Get
            Set(ByVal Value As String)
                _strXmlFile = Value
            End Set
        End Property
        ''' <summary>
        ''' Get\Set anno di installazione
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Property Year() As String
            Get
                Return _strYear
            End Get
            Set(ByVal Value As String)
                _strYear = Value
            End Set
        End Property
#End Region
    End Class
#End Region
#Region "GetProcedureNet e Restisce le procedure .net"
    ''' <summary>
    ''' Interroga GestioneUtenti per ottenere
    ''' la lista delle procedure NetProcedure
    ''' </summary>
    ''' <remarks></remarks>
    Friend Shared Function GetProcedureNet(ByVal strMainPath As String, ByVal bolDisplayMsg As Boolean, ByVal objInfoSaas As InfoSaas) As List(Of Program)
        ' This overload always passes False, so the list comes from GetYearPrograms and never from
        ' GetProgramITALMENU.
        Return _GetProcedureNet(strMainPath, bolDisplayMsg, objInfoSaas, False)
    End Function

    ''' <summary>
    ''' Interroga GestioneUtenti per ottenere la lista delle procedure NetProcedure
    ''' Gestione per user InteropDBSql
    ''' </summary>
    ''' <param name="strMainPath">
    ''' Path della cartella Programs 
    ''' </param>
    ''' <param name="bolDisplayMsg">
    ''' se true visualizza I messaggi di errore altrimenti No
    ''' </param>
    ''' <param name="objInfoSaas"></param>
    ''' <param name="bolInteropDBSql"></param>
    ''' <returns></returns>
    Friend Shared Function GetProcedureNet(ByVal strMainPath As String, ByVal bolDisplayMsg As Boolean, ByVal objInfoSaas As InfoSaas, ByVal bolInteropDBSql As Boolean) As List(Of Program)
        Return _GetProcedureNet(strMainPath, bolDisplayMsg, objInfoSaas, bolInteropDBSql)
    End Function

    ''' <summary>
    ''' Interroga GestioneUtenti per ottenere
    ''' la lista delle procedure NetProcedure
    ''' </summary>
    ''' <remarks></remarks>
    Private Shared Function _GetProcedureNet(ByVal strMainPath As String, ByVal bolDisplayMsg As Boolean, ByVal objInfoSaas As InfoSaas, Optional ByVal bolInteropDBSql As Boolean = False) As List(Of Program)
        ' Every exit returns a list and never Nothing. A failure and "no programs" both give an
        ' empty list, and once the object exists each return path releases it first.
        Dim objGestioneUtenti As Object = Nothing 'object GestioneUtenti.Interface
        Dim lstProgram As New List(Of Program)

        Try
            'crea un oggetto GestioneUtenti.Interface 
            objGestioneUtenti = CreateObject("GestioneUtenti.Interface")
        Catch ex As Exception
            If bolDisplayMsg Then
                MsgBox("Creazione oggetto GestioneUtenti.Interface" & vbCrLf & ex.Message, MsgBoxStyle.Exclamation)
            End If
            ' The object was never created, so there is nothing to release here.
            Return lstProgram
        End Try

        'Recupera dal file drvArc.ini l'unita di rete dove si trovano gli archivi ed i programmi
        Dim strDriveProgrammi As String = String.Empty
        Dim strFileIniDriveConfigurati As String = String.Empty

        ' Convert.ToBoolean(Nothing) is False, so the INI file is read unless "SetupJaltevia" is
        ' set in the AppDomain data. Convert.ToString(Nothing) gives String.Empty, so a missing
        ' "DriveUtentiJaltevia" leads to the early return below.
        If Convert.ToBoolean(AppDomain.CurrentDomain.GetData("SetupJaltevia")) Then
            ''Se il QSetup.exe è Jaltevia
            strDriveProgrammi = Convert.ToString(AppDomain.CurrentDomain.GetData("DriveUtentiJaltevia"))
        Else
            ' The INI file sits in the folder above the programs folder. For example,
            ' "c:\4002\PRG\" gives "c:\4002\drvArc.ini".
            strFileIniDriveConfigurati = _GetPathWithDrive(strMainPath) & "drvArc.ini"

            If System.IO.File.Exists(strFileIniDriveConfigurati) Then
                ' This reads key ArchiviUNC in section Drive. With a 100-character buffer, at most
                ' 99 characters come back.
                strDriveProgrammi = _GetFileINI(strFileIniDriveConfigurati, "Drive", "ArchiviUNC", 100)
            Else
                ' A missing file leaves the drive empty, so after the message the method returns
                ' an empty list.
                If bolDisplayMsg Then
                    MsgBox(String.Format("File {0} non trovato." & vbCrLf & "E' necessario disinstallare dal pannello di controllo il programma" & vbCrLf & "Gestione Utenti e reinstallare una qualsiasi procedura.", "drvArc.ini"), MsgBoxStyle.Critical)
                End If
            End If
        End If

        If strDriveProgrammi = String.Empty Then
            _ReleaseComObject(objGestioneUtenti)
            Return lstProgram
        End If

        If objInfoSaas IsNot Nothing AndAlso objInfoSaas.SetupSaas Then
            ' The Mid statement overwrites the first characters of the local path in place with
            ' the configured drive and never changes bridator length. For example, "c:\4002\" with
            ' drive "x:" becomes "x:\4002\". That folder and both INI files are then created there
            ' if absent.
            Dim strDriveProgrammi2 As String = _GetPathWithDrive(strMainPath)
            'Nel saas possono passare ad un configurazione mono-unita e quindi se il drive è diverso
            'compongo un drive appeso dall'unita disco locale da passare a GestUtente
            'e gestisco in modo fittizzio drvArc.ini e drvPrg.ini
            Mid(strDriveProgrammi2, 1, strDriveProgrammi.Length) = strDriveProgrammi
            If Not System.IO.Directory.Exists(strDriveProgrammi2) Then
                System.IO.Directory.CreateDirectory(strDriveProgrammi2)
            End If
            ' The copy runs only when the target is missing, so an existing drvArc.ini or
            ' drvPrg.ini is never replaced, even though overwrite is True.
            If strFileIniDriveConfigurati <> String.Empty AndAlso Not System.IO.File.Exists(strDriveProgrammi2 & "drvArc.ini") Then
                System.IO.File.Copy(strFileIniDriveConfigurati, strDriveProgrammi2 & "drvArc.ini", True)
            End If
            If strFileIniDriveConfigurati <> String.Empty AndAlso Not System.IO.File.Exists(strDriveProgrammi2 & "drvPrg.ini") Then
                ' drvPrg.ini is created as a copy of drvArc.ini and not from a separate source.
                System.IO.File.Copy(strFileIniDriveConfigurati, strDriveProgrammi2 & "drvPrg.ini", True)
            End If
        End If

        ' The configured drive replaces the local drive, keeping the first folder. For example,
        ' drive "x:" with "c:\4002\PRG\" gives "x:\4002\".
        Dim strPathProgrammi As String = strDriveProgrammi & _GetPathWithoutDrive(strMainPath)

        'inizializza GestioneUtenti
        If Not objGestioneUtenti.Initialize(strPathProgrammi, "INIT_CODE_PLACEHOLDER") Then
            If bolDisplayMsg Then
                MsgBox("GestioneUtenti.Initialize" & vbCrLf & objGestioneUtenti.LastError, MsgBoxStyle.Exclamation)
            End If
            _ReleaseComObject(objGestioneUtenti)
            Return lstProgram
        End If

        '28.03.2014 - GestioneUtenti allinea drvArc e drvPrg come drive di ingresso
        'E' possibile eguire l'installazione su una copia del database modificando la variabile
        'PathDatasito e sul nuovo database eseguire i comandi standard come l'aiornameno de data archive ecc.

        If objInfoSaas IsNot Nothing AndAlso objInfoSaas.SetupSaas Then
            'Mi tutelo che non sia già aperto dal programma AutoSetup ovvero durante la messa in produzione
            'di un aggiornamento
            Do Until Not objGestioneUtenti.LockOpExclusiveFileExists("SAAS_ALIGN_PROGRAMS")
                'Attende
                Threading.Thread.Sleep(1000)
            Loop
            ' The loop above polls once a second with no timeout until the lock file is gone. If
            ' another caller takes the lock between that check and this call, LockOpExclusive
            ' returns False and the alignment is skipped, but the listing still continues.
            If objGestioneUtenti.LockOpExclusive("SAAS_ALIGN_PROGRAMS") Then
                Try
                'Aggiorna lo stato unico dei programmi solo se i programmi non sono bloccati da un'altra postazione
                Dim strDataSetupMacchina As String = CStr(SHRUtility._RegistryRead(SHRUtility._enumRegistryKey.LocalMachine, "SOFTWARE\AutoSetupInfo_Unif", "LastSetupDT"))
                ' An empty setup timestamp in the registry skips the alignment entirely.
                If strDataSetupMacchina <> String.Empty Then
                    Dim strDataSincro As String = objGestioneUtenti.DataSincro
                    ' This is a string comparison, so the order is right only while both values
                    ' use a format that sorts as text. An empty DataSincro means no alignment was
                    ' recorded, so alignment runs.
                    If strDataSincro = String.Empty OrElse strDataSetupMacchina > strDataSincro Then
                        If objGestioneUtenti.AllineaProgrammi Then
                            ' DataSincro is advanced only after a successful alignment, so a
                            ' failed run is retried on the next call.
                            objGestioneUtenti.DataSincro = strDataSetupMacchina
                        Else
                            ' The lock is released before this early return so it does not stay
                            ' held.
                            objGestioneUtenti.UnLockOpExclusive("SAAS_ALIGN_PROGRAMS")
                            If bolDisplayMsg Then
                                MsgBox("GestioneUtenti.AllineaProgrammi" & vbCrLf & objGestioneUtenti.LastError, MsgBoxStyle.Exclamation)
                            End If
                            _ReleaseComObject(objGestioneUtenti)
                            Return lstProgram
                        End If
                    End If
                End If
                ' This point is reached both after a successful alignment and when none was
                ' needed, so the lock is always released on these paths.
                objGestioneUtenti.UnLockOpExclusive("SAAS_ALIGN_PROGRAMS")
                Catch ex As Exception
                    objGestioneUtenti.UnLockOpExclusive("SAAS_ALIGN_PROGRAMS")
                    If bolDisplayMsg Then
                        MsgBox("GestioneUtenti.AllineaProgrammi" & vbCrLf & ex.Message, MsgBoxStyle.Exclamation)
                    End If
                    _ReleaseComObject(objGestioneUtenti)
                    Return lstProgram
                End Try
            End If
        End If

        ' The SaaS data drive is set after the alignment and before the program list is read.
        If objInfoSaas IsNot Nothing AndAlso objInfoSaas.SetupSaas Then
            'Gestione Param SAAS (vedi Gest_Ute_Cache.xml
            'In caso di NON SAAS
            'Il comando GestioneUtenti.DatiDrive
            'restituisce la lettera corretta letta dal Rgistry
            objGestioneUtenti.DatiDrive = objInfoSaas.LogicalDriveDati
        End If

        'Estra la lista di tutti i programmi
        Dim objPrograms As Object
        Try
            If bolInteropDBSql Then
                objPrograms = objGestioneUtenti.GetProgramITALMENU
            Else
                objPrograms = objGestioneUtenti.GetYearPrograms("", True, False)
            End If
        Catch ex As Exception
            If bolDisplayMsg Then
                Dim strMsg As String

                ' A COMException shows a fixed "close and reopen" message instead of the exception
                ' text. Both messages name GetYearPrograms, even when GetProgramITALMENU was the
                ' call that failed.
                If TypeOf ex Is Runtime.InteropServices.COMException Then
                    strMsg = "Errore chiamata GetYearPrograms" & vbCrLf & "Chiudere e riaprire l'applicativo"
                Else
                    strMsg = "Errore chiamata GetYearPrograms" & vbCrLf & ex.Message
                End If

                MsgBox(strMsg, MsgBoxStyle.Exclamation)
            End If

            _ReleaseComObject(objGestioneUtenti)
            Return lstProgram
        End Try

        ' Count is late-bound on the returned collection. A Nothing or DBNull result is checked
        ' first so Count is never called on it.
        If objPrograms Is Nothing OrElse objPrograms Is Convert.DBNull OrElse _
            CType(objPrograms, Object).Count = 0 Then
            _ReleaseComObject(objGestioneUtenti)
            Return lstProgram
        End If

        ' Only entries whose NetProcedure is True are copied. Every field is read late-bound from
        ' the component's program object.
        For Each objProgram As Object In objPrograms
            'scarta le procedure che non sono NetProcedure
            If Not CType(objProgram, Object).NetProcedure Then Continue For

            'aggiunge il programma alla lista
            Dim obj As New Program
            ' Through the setter, CompletePath gets a trailing backslash when non-empty.
            obj.CompletePath = CType(objProgram, Object).CompletePath
            obj.CreateAppDomain = CType(objProgram, Object).CreateAppDomain
            obj.Drive = CType(objProgram, Object).Drive
            obj.ArchiveDrive = CType(objProgram, Object).ArchiveDrive
            obj.DatiDrive = CType(objProgram, Object).DatiDrive
            obj.DbPrefix = CType(objProgram, Object).DbPrefix
            obj.FileName = CType(objProgram, Object).FileName
            obj.Key = CType(objProgram, Object).Key
            obj.LastError = CType(objProgram, Object).LastError
            obj.Name = CType(objProgram, Object).Name
            ' This is always True here, since the other entries were skipped above.
            obj.NetProcedure = CType(objProgram, Object).NetProcedure
            obj.Path = CType(objProgram, Object).Path
            obj.SystemDb = CType(objProgram, Object).SystemDb
            obj.Title = CType(objProgram, Object).Title
            obj.XmlFile = CType(objProgram, Object).XmlFile
            obj.Year = CType(objProgram, Object).Year
            lstProgram.Add(obj)
        Next objProgram

        _ReleaseComObject(objGestioneUtenti)

        Return lstProgram
    End Function

    ''' <summary>
    ''' Unlike _GetProcedureNet, this passes the archive path to Initialize unchanged and applies no
    ''' SaaS alignment or DatiDrive override. The drive read from drvArc.ini only decides whether to
    ''' go on. strArchivePath must not be Nothing unless the Jaltevia setup is active.
    ''' </summary>
    Friend Shared Function GetProcedureNetExt(ByVal strProgramPath As String, ByVal strArchivePath As String, ByVal bolDisplayMsg As Boolean, ByVal objInfoSaas As InfoSaas, Optional ByVal bolInteropDBSql As Boolean = False) As List(Of Program)
        Dim objGestioneUtenti As Object = Nothing 'object GestioneUtenti.Interface
        Dim lstProgram As New List(Of Program)

        Try
            'crea un oggetto GestioneUtenti.Interface 
            objGestioneUtenti = CreateObject("GestioneUtenti.Interface")
        Catch ex As Exception
            If bolDisplayMsg Then
                MsgBox("Creazione oggetto GestioneUtenti.Interface" & vbCrLf & ex.Message, MsgBoxStyle.Exclamation)
            End If
            Return lstProgram
        End Try

        'Recupera dal file drvArc.ini l'unita di rete dove si trovano gli archivi ed i programmi
        Dim strDriveProgrammi As String = String.Empty
        Dim strFileIniDriveConfigurati As String = String.Empty

        If Convert.ToBoolean(AppDomain.CurrentDomain.GetData("SetupJaltevia")) Then
            ''Se il QSetup.exe è Jaltevia
            strDriveProgrammi = Convert.ToString(AppDomain.CurrentDomain.GetData("DriveUtentiJaltevia"))
        Else
            ' The separator is added only when missing, so "c:\4002" and "c:\4002\" both give
            ' "c:\4002\drvArc.ini".
            If strArchivePath.EndsWith("\") Then
                strFileIniDriveConfigurati = strArchivePath & "drvArc.ini"
            Else
                strFileIniDriveConfigurati = strArchivePath & "\drvArc.ini"
            End If

            If System.IO.File.Exists(strFileIniDriveConfigurati) Then
                strDriveProgrammi = _GetFileINI(strFileIniDriveConfigurati, "Drive", "ArchiviUNC", 100)
            Else
                If bolDisplayMsg Then
                    MsgBox(String.Format("File {0} non trovato." & vbCrLf & "E' necessario disinstallare dal pannello di controllo il programma" & vbCrLf & "Gestione Utenti e reinstallare una qualsiasi procedura.", "drvArc.ini"), MsgBoxStyle.Critical)
                End If
            End If
        End If

        If strDriveProgrammi = String.Empty Then
            _ReleaseComObject(objGestioneUtenti)
            Return lstProgram
        End If

        'inizializza GestioneUtenti
        If Not objGestioneUtenti.Initialize(strArchivePath, "INIT_CODE_PLACEHOLDER") Then
            If bolDisplayMsg Then
                MsgBox("GestioneUtenti.Initialize" & vbCrLf & objGestioneUtenti.LastError, MsgBoxStyle.Exclamation)
            End If
            _ReleaseComObject(objGestioneUtenti)
            Return lstProgram
        End If

        'Estra la lista di tutti i programmi
        Dim objPrograms As Object
        Try
            If bolInteropDBSql Then
                objPrograms = objGestioneUtenti.GetProgramITALMENU
            Else
                objPrograms = objGestioneUtenti.GetYearPrograms("", True, False)
            End If
        Catch ex As Exception
            If bolDisplayMsg Then
                Dim strMsg As String

                If TypeOf ex Is Runtime.InteropServices.COMException Then
                    strMsg = "Errore chiamata GetYearPrograms" & vbCrLf & "Chiudere e riaprire l'applicativo"
                Else
                    strMsg = "Errore chiamata GetYearPrograms" & vbCrLf & ex.Message
                End If

                MsgBox(strMsg, MsgBoxStyle.Exclamation)
            End If

            _ReleaseComObject(objGestioneUtenti)
            Return lstProgram
        End Try

        If objPrograms Is Nothing OrElse objPrograms Is Convert.DBNull OrElse _
            CType(objPrograms, Object).Count = 0 Then
            _ReleaseComObject(objGestioneUtenti)
            Return lstProgram
        End If

        For Each objProgram As Object In objPrograms
            'scarta le procedure che non sono NetProcedure
            If Not CType(objProgram, Object).NetProcedure Then Continue For

            'aggiunge il programma alla lista
            Dim obj As New Program
            obj.CompletePath = CType(objProgram, Object).CompletePath
            obj.CreateAppDomain = CType(objProgram, Object).CreateAppDomain
            obj.Drive = CType(objProgram, Object).Drive
            obj.ArchiveDrive = CType(objProgram, Object).ArchiveDrive
            obj.DatiDrive = CType(objProgram, Object).DatiDrive
            obj.DbPrefix = CType(objProgram, Object).DbPrefix
            obj.FileName = CType(objProgram, Object).FileName
            obj.Key = CType(objProgram, Object).Key
            obj.LastError = CType(objProgram, Object).LastError
            obj.Name = CType(objProgram, Object).Name
            obj.NetProcedure = CType(objProgram, Object).NetProcedure
            obj.Path = CType(objProgram, Object).Path
            obj.SystemDb = CType(objProgram, Object).SystemDb
            obj.Title = CType(objProgram, Object).Title
            obj.XmlFile = CType(objProgram, Object).XmlFile
            obj.Year = CType(objProgram, Object).Year
            lstProgram.Add(obj)
        Next objProgram

        _ReleaseComObject(objGestioneUtenti)

        Return lstProgram
    End Function

    ''' <summary>
    ''' Dato il path "grezzo" completo restituisce il path completo con l'eventuale drive
    ''' Esempio : "c:\4002\PRG\" then "c:\4002\"
    ''' Esempio : "c:\test\4002\" then "c:\test\"
    ''' </summary>
    ''' <param name="strMainPath"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Shared Function _GetPathWithDrive(ByVal strMainPath As String) As String
        Dim strCompletePath As String

        If strMainPath = String.Empty Then
            ' An empty argument falls back to the application base directory.
            strCompletePath = AppDomain.CurrentDomain.BaseDirectory
        Else
            strCompletePath = strMainPath
            ' A trailing separator is needed so the search below can find the end of the first
            ' folder. For example, "c:\4002" becomes "c:\4002\" and is then kept whole.
            If Not strCompletePath.EndsWith(System.IO.Path.DirectorySeparatorChar) Then
                strCompletePath &= System.IO.Path.DirectorySeparatorChar
            End If
        End If

        'Estrazione drive
        If strCompletePath.IndexOf(System.IO.Path.VolumeSeparatorChar) > -1 Then
            ' InStr is 1-based and starts at the 4th character, which skips the "\" of "c:\". The
            ' result keeps the path up to the end of the first folder: "c:\4002\PRG\" gives
            ' "c:\4002\". For "c:\" nothing is found and Left returns an empty string. Any ":"
            ' anywhere in the path selects this branch.
            strCompletePath = Left(strCompletePath, InStr(4, strCompletePath, CStr(System.IO.Path.DirectorySeparatorChar)))
        Else
            'Estrazione server
            Dim intPos As Integer = 3

            'cerca e salta  la prima occorrenza di "\"
            intPos = strCompletePath.IndexOf(System.IO.Path.DirectorySeparatorChar, intPos)

            ' Starting at index 3 skips the leading "\\". The three separators found end the
            ' server, the share and the first folder. For example, "\\srv\public\4002\PRG\" gives
            ' "\\srv\public\4002\".
            If intPos > -1 Then
                'cerca e salta  la seconda occorrenza di "\"
                intPos = strCompletePath.IndexOf(System.IO.Path.DirectorySeparatorChar, intPos + 1)
            End If

            If intPos > -1 Then
                'cerca e salta  la terza occorrenza di "\"
                intPos = strCompletePath.IndexOf(System.IO.Path.DirectorySeparatorChar, intPos + 1)
            End If

            If intPos > -1 Then
                ' With fewer than three separators after the server, the path is returned
                ' unchanged.
                strCompletePath = strCompletePath.Substring(0, intPos + 1)
            End If
        End If
       
        Return strCompletePath
    End Function

    ''' <summary>
    ''' Dato il path "grezzo" completo restituisce il path completo senza l'eventuale drive
    ''' Esempio : "c:\4002\PRG\" then "\4002\"
    ''' Esempio : "c:\test\4002\" then "\test\"
    ''' </summary>
    ''' <param name="strMainPath"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Shared Function _GetPathWithoutDrive(ByVal strMainPath As String) As String
        Dim strCompletePath As String

        If strMainPath = String.Empty Then
            strCompletePath = AppDomain.CurrentDomain.BaseDirectory
        Else
            strCompletePath = strMainPath
            If Not strCompletePath.EndsWith(System.IO.Path.DirectorySeparatorChar) Then
                strCompletePath &= System.IO.Path.DirectorySeparatorChar
            End If
        End If

        'Estrazione drive
        If strCompletePath.IndexOf(System.IO.Path.VolumeSeparatorChar) > -1 Then
            strCompletePath = Left(strCompletePath, InStr(4, strCompletePath, CStr(System.IO.Path.DirectorySeparatorChar)))
            ' "c:\4002\PRG\" is cut to "c:\4002\" and then to "\4002\". The path needs a folder
            ' after the drive, because with "c:\" Left yields "" and Substring(2) throws.
            strCompletePath = strCompletePath.Substring(2)
        Else
            'Estrazione server
            Dim intPos As Integer = 3
            ' intCodePos keeps the last separator found among the first two, which is the end of
            ' the share when both exist.
            Dim intCodePos As Integer = -1

            intPos = strCompletePath.IndexOf(System.IO.Path.DirectorySeparatorChar, intPos)

            If intPos > -1 Then
                intCodePos = intPos
                intPos = strCompletePath.IndexOf(System.IO.Path.DirectorySeparatorChar, intPos + 1)
            End If

            If intPos > -1 Then
                intCodePos = intPos
                intPos = strCompletePath.IndexOf(System.IO.Path.DirectorySeparatorChar, intPos + 1)
            End If

            If intPos > -1 Then
                strCompletePath = strCompletePath.Substring(0, intPos + 1)
            End If

            If intCodePos > -1 Then
                ' For example, "\\srv\public\4002\PRG\" is cut to "\\srv\public\4002\" and then to
                ' "\4002\". With only "\\srv\public\", the result is "\".
                strCompletePath = strCompletePath.Substring(intCodePos)
            End If
        End If

        Return strCompletePath
    End Function

    ''' <summary>
    ''' Rilascia l'oggetto GestioneUtenti.Interface quando e' un oggetto COM; la classe .NET con lo
    ''' stesso ProgId (senza COM) non ha nulla da rilasciare.
    ''' </summary>
    Private Shared Sub _ReleaseComObject(ByVal objGestioneUtenti As Object)
        If Marshal.IsComObject(objGestioneUtenti) Then Marshal.ReleaseComObject(objGestioneUtenti)
    End Sub

    Private Shared Function _GetFileINI(ByVal strFileIni As String, _
                                      ByVal strSezione As String, _
                                      ByVal strId As String, _
                                      ByVal intSize As Integer) As String
        ' The buffer is filled with intSize null characters. The API writes into it in place
        ' through VBByRefStr and truncates longer values to intSize - 1 characters.
        Dim strStr As New String(Chr(0), intSize)
        Dim intRet As Integer
        Dim strRis As String = ""

        ' The default is empty, so a missing file, section or key returns 0 and this function
        ' returns String.Empty.
        If Environment.OSVersion.Platform = PlatformID.Unix Then
            ' Sotto Mono GetPrivateProfileString di kernel32 manca: il file viene letto con IniManagerOnStr.
            DbConfig.IniManagerOnStr(IO.File.ReadAllText(strFileIni, System.Text.Encoding.Default).Replace(vbCrLf, vbLf).Replace(vbLf, vbCrLf), strSezione, strId, strRis)
            strStr = Left(strRis, intSize - 1)
            intRet = strStr.Length
        Else
            intRet = _ApiGetPrivateProfileString(strSezione, strId, strRis, strStr, intSize, strFileIni)
        End If

        If intRet > 0 Then       'Se ha letto qualcosa
            ' The return value is the number of characters copied, excluding the terminator. Left
            ' drops the unused null padding.
            Return Left(strStr, intRet)
        Else
            Return String.Empty
        End If
    End Function

#End Region
End Class
