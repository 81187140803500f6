Imports System.Windows.Forms
Imports Microsoft.Win32

''' <summary>
''' Chiavi che identificano il nome del parametro 
''' </summary>
Public Class PresConst

    ''' <summary>
    ''' Stato
    ''' </summary>
    Public Shared ReadOnly Property ParamKeyState() As String
        Get
            ' These strings are lookup keys for stored parameters. Changing one orphans values
            ' already saved under the old name.
            Return "State"
        End Get
    End Property

    ''' <summary>
    ''' Condizioni
    ''' </summary>
    Public Shared ReadOnly Property ParamKeyConditions() As String
        Get
            Return "Conditions"
        End Get
    End Property

    ''' <summary>
    ''' Nome Entita che deve ricevere il focus
    ''' </summary>
    Public Shared ReadOnly Property TableNameFocus() As String
        Get
            Return "TableNameFocus"
        End Get
    End Property

    ''' <summary>
    ''' Se  = "1" allora vuol dire che il form deve essere aperto con showdialog
    ''' </summary>
    Public Shared ReadOnly Property VB6LoadModalForm() As String
        Get
            Return "VB6LoadModalForm"
        End Get
    End Property

    ''' <summary>
    ''' Handle del form VB6
    ''' </summary>
    Public Shared ReadOnly Property Vb6FormHandle() As String
        Get
            Return "Vb6FormHandle"
        End Get
    End Property

    Public Shared ReadOnly Property UniqueId() As String
        Get
            Return "UniqueId"
        End Get
    End Property

    Public Shared ReadOnly Property FormLogo() As String
        Get
            Return "FormLogo"
        End Get
    End Property

    ''' <summary>
    ''' Brightness utente utilizzato per le icone di ouverview
    ''' </summary>
    Public Shared ReadOnly Property UserBrightness() As String
        Get
            Return "UserBrightness"
        End Get
    End Property

    Public Shared ReadOnly Property UserResizeWindow() As String
        Get
            Return "UserResizeWindow"
        End Get
    End Property
    Public Shared ReadOnly Property UserMaximizeWindow() As String
        Get
            Return "UserMaximizeWindow"
        End Get
    End Property
    Public Shared ReadOnly Property PortaleUserName() As String
        Get
            Return "PortaleUserName"
        End Get
    End Property
    Public Shared ReadOnly Property PortalePassword() As String
        Get
            Return "PortalePassword"
        End Get
    End Property

    Public Shared ReadOnly Property IntegrazioneNorravan() As String
        Get
            Return "IntegrazioneNorravan"
        End Get
    End Property

    Public Shared ReadOnly Property SetupNorravan() As String
        Get
            Return "SetupNorravan"
        End Get
    End Property

    Public Shared ReadOnly Property SetupJaltevia() As String
        Get
            Return "SetupJaltevia"
        End Get
    End Property
    Public Shared ReadOnly Property DriveUtentiJaltevia() As String
        Get
            Return "DriveUtentiJaltevia"
        End Get
    End Property

    ''' <summary>
    ''' Quando LibPortale è attiva, imposta le configurazioni generali a uso ESA
    ''' </summary>
    Public Shared ReadOnly Property SetupESA() As String
        Get
            Return "SetupESA"
        End Get
    End Property

    ''' <summary>
    ''' True = disattiva il bottone di maximize sulle Grid
    ''' </summary>
    Public Shared ReadOnly Property DisableMaximizeGrid() As String
        Get
            Return "DisableMaximizeGrid"
        End Get
    End Property

    ''' <summary>
    ''' Numero massimo di interrogazioni massimo disponibili per il Servizio 
    ''' Cerved
    ''' </summary>
    Public Shared ReadOnly Property InterrogazioniCervedMax() As String
        Get
            Return "InterrogazioniCervedMax"
        End Get
    End Property

    ''' <summary>
    ''' Data di scadenza della demo Cerved
    ''' </summary>
    Public Shared ReadOnly Property InterrogazioniCervedDataFineDemo() As String
        Get
            Return "InterrogazioniCervedDataFineDemo"
        End Get
    End Property

    ''' <summary>
    ''' Numero di interrogazioni permesse durante la demo del serivzio Cerved
    ''' </summary>
    Public Shared ReadOnly Property InterrogazioniCervedMaxDemo() As String
        Get
            Return "InterrogazioniCervedMaxDemo"
        End Get
    End Property

    ''' <summary>
    ''' Codice cliente gestionale utilizzato per collegarsi ai servizi Cerved o Cribis
    ''' </summary>
    Public Shared ReadOnly Property InfoCodiceCliente() As String
        Get
            Return "InfoCodiceCliente"
        End Get
    End Property

    ''' <summary>
    ''' True = dà la possibilità di abilitare la password associata al codice cliente gestionale
    ''' </summary>
    Public Shared ReadOnly Property TuttOKCloudAbilitato() As String
        Get
            Return "TuttOKCloudAbilitato"
        End Get
    End Property

    ''' <summary>
    ''' Prefisso associato allo studio da utilizzare. Nei nomi delle cartelle creati dai salvataggi 
    ''' verrà anteposto il prefisso, questo evita che utilizzando l'applicativo in studi che hanno macchine
    ''' condivise con altri studi ci sia possibilità di sovrascrirere eventuali file di studi diversi
    ''' </summary>
    Public Shared ReadOnly Property PrefissoStudio() As String
        Get
            Return "PrefissoStudio"
        End Get
    End Property

    Public Shared ReadOnly Property LiveUpdateCode() As String
        Get
            Return "LiveUpdateCode"
        End Get
    End Property

    Public Shared ReadOnly Property LiveUpdatePwd() As String

        Get
            Return "LiveUpdatePwd"
        End Get
    End Property

    Public Shared ReadOnly Property EnabledDebug() As String
        Get
            Return "EnabledDebug"
        End Get
    End Property

End Class ' Costanti

' *****************************
' Funzioni e costanti per gestire DC
' *****************************
''' <summary>
''' La classe contiene funzioni e costanti per poter gestire i nuovi moduli DC
''' </summary>
Public Class SHRDC

    ' *****************************
    ' Funzioni
    ' *****************************
    ''' <summary>
    ''' La funzione crea l'oggetto necessario per utilizzare le funzioni di gestione disco chiave;
    ''' inoltre viene letto il percorso radice dell'applicazione
    ''' </summary>
    ''' <param name="bytPark1">Valore di ritorno di controllo noid</param>
    ''' <param name="bytPark2">Valore di ritorno di controllo noid</param>
    Public Shared Function CreateObjVerDc(ByRef bytPark1 As Byte, ByRef bytPark2 As Byte) As Object


        Dim objInterfacciaDiscoChiave As Object

        ' Creo l'oggetto
        objInterfacciaDiscoChiave = CreateObject("InterfacciaDiscoChiave.ClsKeydisk")

        ' imposto un nuovo seme in modo che il generatore di numeri casuali produca
        ' numeri sempre diversi
        Randomize()

        ' Imposto le due variabili di appoggio locale della memoria disponibile nella smartcard.
        ' Il loro valore ha sempre un valore compreso fra 0 e 255
        objInterfacciaDiscoChiave.B1 = Int(Rnd() * 256)
        ' Int(Rnd() * 256) is always 0..255 because Rnd is below 1, so each value fits in a
        ' byte. Randomize must run first, otherwise every start would produce the same pair.
        objInterfacciaDiscoChiave.B2 = Int(Rnd() * 256)


        ' calcolo i due parametri di ritorno che verranno utilizzati per il controllo 
        ' dell'id della periferica
        bytPark1 = (objInterfacciaDiscoChiave.B1 And 15) + (objInterfacciaDiscoChiave.B2 And 240) And 247
        ' Both results are computed the same way with the roles of B1 and B2 swapped. Because
        ' And binds looser than +, the mask 247 applies to the sum. The low nibble plus the
        ' high nibble never carries, so the sum stays in 0..255. Example: B1 = 165, B2 = 60
        ' gives bytPark1 = (5 + 48) And 247 = 53, and bytPark2 = (12 + 160) And 247 = 164.
        bytPark2 = (objInterfacciaDiscoChiave.B2 And 15) + (objInterfacciaDiscoChiave.B1 And 240) And 247

        ' leggo il percorso radice dell'applicazione
        objInterfacciaDiscoChiave.sRootPath = EliminaSlashFinale(Bridator.Framework.Base.Serv_Utility.MainPath.GetPathWithDrive())

        ' The caller owns the returned object and releases it with ReleaseComObj.
        Return objInterfacciaDiscoChiave

    End Function

    ''' <summary>
    ''' La funzione effettua il controllo dell'identificatore noid ovvero la chimata ai due parametri di ritorno di CreateObjVerDc
    ''' in modo da assicurarsi della presenza non solo del disco chiave ma anche dell'applicazione che si sta utilizzando
    ''' </summary>
    ''' <param name="objInterfacciaDiscoChiave">Oggetto per la gestione dell'interfaccia al disco chiave</param>
    ''' <param name="bytPark1">Valore di ritorno di controllo noid</param>
    ''' <param name="bytPark2">Valore di ritorno di controllo noid</param>
    Public Shared Function IsOkContrCodice(ByVal objInterfacciaDiscoChiave As Object, ByVal bytPark1 As Byte, ByVal bytPark2 As Byte) As Boolean

        ' Passes only when the object's current B1 and B2, masked with 247, equal the two
        ' values computed in CreateObjVerDc. With the example values, B1 And 247 must be 53
        ' and B2 And 247 must be 164. Both comparisons are always evaluated, since And does
        ' not short-circuit.
        IsOkContrCodice = ((bytPark1 = (objInterfacciaDiscoChiave.B1 And 247)) And (bytPark2 = (objInterfacciaDiscoChiave.B2 And 247)))
    End Function

    ''' <summary>
    ''' La sub deferenzia l'oggetto per la gestione disco chiave 
    ''' </summary>
    ''' <param name="objInterfacciaDiscoChiave">Oggetto per la gestione dell'interfaccia al disco chiave</param>
    Public Shared Sub ReleaseComObj(ByVal objInterfacciaDiscoChiave As Object)


        ' usciamo dal programma deferenziando eventualmente
        ' l'oggetto COM
        If Not objInterfacciaDiscoChiave Is Nothing Then

            ' deferenzia l'oggetto COM
            Runtime.InteropServices.Marshal.ReleaseComObject(objInterfacciaDiscoChiave)
            ' Clearing the parameter affects only this ByVal copy. The caller's variable still
            ' refers to the released object, so the caller must not use it afterwards.
            objInterfacciaDiscoChiave = Nothing

        End If

    End Sub

    ''' <summary>
    ''' Dato il path elimina l'eventuale slash finale
    ''' </summary>
    ''' <param name="strPath">Valore stringa in cui possono essere presenti slashfinale</param>
    Public Shared Function EliminaSlashFinale(ByVal strPath As String) As String

        Dim strReturn As String
        strReturn = String.Empty

        ' Only one trailing backslash is removed, and a forward slash is left as is: "C:\"
        ' becomes "C:". A Nothing path throws here.
        If strPath.EndsWith("\") = True Then
            strReturn = strPath.Substring(0, strPath.Length - 1)
        Else
            strReturn = strPath
        End If

        Return strReturn

    End Function

End Class ' SHRDC

''' <summary>
''' Questa classe definisce le informazioni associate a ciascun modulo/chiave gestita.
''' </summary>
<Serializable()> _
Public Class InformazioniModulo
    ''' <summary>
    ''' The class is Serializable, so renaming or retyping these fields changes the serialized
    ''' form.
    ''' </summary>
    Private _strNome As String

    Public Property Nome As String
        Get
            Return _strNome
        End Get
        Set(ByVal value As String)
            _strNome = value
        End Set
    End Property

    Private _strSprotezione As String

    Public Property Sprotezione As String
        Get
            Return _strSprotezione
        End Get
        Set(ByVal value As String)
            _strSprotezione = value
        End Set
    End Property

    Private _bolAbilitato As Boolean

    Public Property Abilitato As Boolean
        Get
            Return _bolAbilitato
        End Get
        Set(ByVal value As Boolean)
            _bolAbilitato = value
        End Set
    End Property

    ''' <summary>
    ''' With a protection string the module starts disabled.
    ''' </summary>
    Public Sub New(ByVal strNome As String, ByVal strProtezione As String)
        Nome = strNome
        Sprotezione = strProtezione
        Abilitato = False
    End Sub

    ''' <summary>
    ''' Without a protection string, Sprotezione is set to "" rather than Nothing.
    ''' </summary>
    Public Sub New(ByVal strNome As String, ByVal bolAbilitato As Boolean)
        Nome = strNome
        Sprotezione = ""
        Abilitato = bolAbilitato
    End Sub

    Public Sub New(ByVal strNome As String, ByVal strProtezione As String, ByVal bolAbilitato As Boolean)
        Nome = strNome
        Sprotezione = strProtezione
        Abilitato = bolAbilitato
    End Sub
End Class

''' <summary>
''' Questa classe gestisce le impostazioni di default dell'applicativi, controlla che l'utente non
''' abbia cambiato setting al sistema che possano creare problemi.
''' Questa classe è deprecata perchè essendo legata all'interfaccia dell'utente non deve essere all'interno 
''' del presentation
''' </summary>
Public Class ValidateConf

    ''' <summary>
    ''' Private constructor: the class exposes only Shared members and cannot be instantiated.
    ''' </summary>
    Private Sub New()
    End Sub

    ''' <summary>
    ''' Controlla se nel Windows è impostata la grandezzadei caratteri (font e punti) standard, se sono presenti
    ''' eventuali problemi determina un messaggio e una mancata apertura della finestra dopo lo splach screen.
    ''' Rimane il problema sui font nei pannelli di folderBrowser e OpenFile visualizzali nei pannelli
    ''' che gestiscono il dialog con il path. Una possibile soluzione è tornare ogni nostra interfaccia di scelta
    ''' della directory e path, ma questo sembra un lavoro inutile
    ''' NOTA: Tale subrutine è stata messa qui perchè in questo momento da risposta mantre nelle librerie
    ''' è un problema di agnello e lupo
    ''' </summary>
    Public Shared Function ErrorStandardSetting(ByVal strCaptionMsg As String, Optional ByVal bolNotShowMsg As Boolean = False) As Boolean

        ' Se anche ha riscontrato un problema non ritorna il valore e continua l'applicazione con le
        ' impostazioni standard di sistema
        If ValidScreen(strCaptionMsg, bolNotShowMsg) = False Then Return True

        ' Se ha riscontrato dei problemi non ritorna l'errore e continua a girare l'applicazione
        ' in questo caso l'applicazione si aspetta che ci siano delle strutture che gestiscono il ciclo di
        ' vita dell'applicazione
        If ValidIntSetting(strCaptionMsg, bolNotShowMsg) = False Then Return True
        ' The result does not affect the return value; StampanteDefault returns True in every
        ' case and only warns about the default printer.
        If StampanteDefault(strCaptionMsg, bolNotShowMsg) = False Then
        End If

        ' Valori non standard, che evitano degli errori nella visualizzazione delle icone etc..
        ' Noi non ritorniamo il valore perchè vogliamo solo forzare i valori standard nel registry
        SetPaddedBorderWidth()
        ' The registry resets run only when the display and regional checks both passed, and
        ' only on NT 6.0 or later.
        SetForegroundLockTimeout()

        ' False means no blocking problem. True means the display or regional format check
        ' failed and a message was shown unless bolNotShowMsg was set.
        Return False

    End Function


    ''' <summary>
    ''' Questa funzione controlla le impostazioni dello schermo
    ''' </summary>
    Public Shared Function ValidScreen(ByVal strCaptionMsg As String, Optional ByVal bolNotShowMsg As Boolean = False) As Boolean

        ' Controlla che il font e il punto usato dal serve in maniera standard sia
        ' quello che già da tanti anni gira nelle nostre maschere. I problemi segnalati
        ' con altri settaggi erano:
        ' - Finestre di grandezza diversa per visualizzare tutto il contenuto
        ' - Necessità di attivare la scroolBar quando in realtà non serve
        ' - La disposizione degli elementi grafici sul form e il loro allineamento non è corretto

        Dim bolOK As Boolean = True

        ' IsWin7OS is also True for any later version. On those systems the font check goes
        ' through CheckDPI, which always returns True, so only older systems get the font size
        ' test.
        If IsWin7OS() Then

            bolOK = CheckDPI()

        Else
            bolOK = SmallFonts()
        End If

        If bolOK = False Then
            _ShowMessage(Bridator.Framework.Base.Serv_Messaggi.ServMessaggi.DesktopSmallFonts, strCaptionMsg, bolNotShowMsg)
            Return False
        End If

        ' Controlla se la risoluzione dello schermo rientri nei paramentri standard
        ' - risoluzione < 1024x768 creano il problema di avere finestre troppo grandi
        ' - 800x600 necessario avere lo scrollBar
        ' I test sono stati fatti su 600*800 - 768*1024
        ' Il modello ideale ha come standard 768x1024
        ' Abbiamo impostato >= quiondi dal 768x1024 in su, per il momento alzare lo standard
        ' potrebbe crearci dei problemi
        If GestioneUtility.DesktopSize() = False Then

            _ShowMessage(Bridator.Framework.Base.Serv_Messaggi.ServMessaggi.DesktopSize, strCaptionMsg, bolNotShowMsg)
            Return False

        End If

        'In userCNV.GestioneCodiceFiscale vengono trattate delle matrici di dimensione a byte, definendole come interi (Int32 vale 65536), 
        'inoltre alcune costanti sono superiori alla capacità di rappresentazione dell'integer (32000). Per questi motivi e per altri non meglio identificati,
        'è indispendabile che i Colori dello schermo siano sufficienti a rappresentare dei numeri possibilmente interi di 16 Bit (256 > 32000)
        If GestioneUtility.DesktopColors() < 256 Then
            _ShowMessage(Bridator.Framework.Base.Serv_Messaggi.ServMessaggi.DesktopColors, strCaptionMsg, bolNotShowMsg)
            Return False
        End If


        ' True only when font, resolution and colour depth all pass. The checks stop at the
        ' first failure, so at most one message is shown.
        Return True
    End Function

    ''' <summary>
    ''' La funzione controlla le impostazioni dei valutari delle date e dei numeri.
    ''' Questo controllo è degli stessi settaggi che mette a disposizione l'utente, 
    ''' l'obbiettivo è renderlo cosciente dei limiti della nostra app.
    ''' 
    ''' CONTROLLO IMPOSTAZIONI VALUTARIE PC PER DATE E NUMERI
    ''' L'applicazione non gestisce impostazioni valutarie diverse da quelle italiane.
    ''' In caso le impostazioni siano diverse da quelle previste, il programma visualizza
    ''' un messaggio di attenzione e chiede all'utente se vuole
    ''' correggere le impostazioni non in linea con quelle richieste (che sono in linea
    ''' con i valori previsti dalla versione italiana di windows).
    ''' </summary>
    Public Shared Function ValidIntSetting(ByVal strCaptionMsg As String, Optional ByVal bolNotShowMsg As Boolean = False) As Boolean

        Dim strIntern As String
        Dim bolOK As Boolean = True
        Dim bolRc As Boolean = True

        'il separatore decimale monetario è la virgola
        strIntern = Space(255)
        WinApi.GetLocaleInfo(WinApi.GetUserDefaultLCID(), 22, strIntern, strIntern.Length)

        ' Leggo se è settato
        If _DeleteLastNull(strIntern) = "," Or _DeleteLastNull(strIntern) = "" Then
            ' Controllo anche il separatore decimale dei numeri
            WinApi.GetLocaleInfo(WinApi.GetUserDefaultLCID(), 14, strIntern, Len(strIntern))
            If _DeleteLastNull(strIntern) <> "," And _DeleteLastNull(strIntern) <> "" Then
                bolRc = False
            End If
        Else
            bolRc = False
        End If

        If Not bolRc Then
            _ShowMessage(Bridator.Framework.Base.Serv_Messaggi.ServMessaggi.ImpostazSepDecim, strCaptionMsg, bolNotShowMsg)
            bolOK = False
        End If

        'il separatore delle migliaia è il punto
        bolRc = True
        strIntern = Space(255)
        ' 23 is LOCALE_SMONTHOUSANDSEP and 15 is LOCALE_STHOUSAND. Both must be exactly ".",
        ' and the second is read only when the first matches.
        WinApi.GetLocaleInfo(WinApi.GetUserDefaultLCID(), 23, strIntern, strIntern.Length)
        If _DeleteLastNull(strIntern) = "." Then
            WinApi.GetLocaleInfo(WinApi.GetUserDefaultLCID(), 15, strIntern, Len(strIntern))
            If _DeleteLastNull(strIntern) <> "." Then bolRc = False
        Else
            bolRc = False
        End If
        If bolRc = False Then
            _ShowMessage(Bridator.Framework.Base.Serv_Messaggi.ServMessaggi.ImpostazSepCifre, strCaptionMsg, bolNotShowMsg)
            bolOK = False
        End If

        'il separatore delle date è /
        If GetSeparatoreData() <> "/" Then
            _ShowMessage(Bridator.Framework.Base.Serv_Messaggi.ServMessaggi.ImpostazSepData, strCaptionMsg, bolNotShowMsg)
            bolOK = False
        End If

        'il formato della data deve essere dd/MM/yyyy
        strIntern = Space(255)
        ' 31 is LOCALE_SSHORTDATE. The match is exact, so "d/M/yyyy" or "dd/MM/yy" fails even
        ' with "/" as separator.
        WinApi.GetLocaleInfo(WinApi.GetUserDefaultLCID(), 31, strIntern, strIntern.Length)
        If _DeleteLastNull(strIntern) <> "dd/MM/yyyy" Then
            _ShowMessage(Bridator.Framework.Base.Serv_Messaggi.ServMessaggi.ImpostazFormData, strCaptionMsg, bolNotShowMsg)
            bolOK = False
        End If

        ' All four checks run even after an earlier failure. The user may see up to four
        ' messages, and the result is False if any check failed.
        Return bolOK

    End Function

    ''' <summary>
    ''' La funzione ritorna il separatore per separare ore minuti e secondi dell'ora
    ''' </summary>
    Public Shared Function GetSeparatoreOra() As String

        Dim strResult As String

        strResult = Space(255)
        ' 30 is LOCALE_STIME.
        WinApi.GetLocaleInfo(WinApi.GetUserDefaultLCID(), 30, strResult, strResult.Length)

        Return _DeleteLastNull(strResult)

    End Function


    ''' <summary>
    ''' La funzione ritorna il separatore a livello di sistema che si sta utilizzando
    ''' per formattare la data dell'applicazione.
    ''' </summary>
    ''' <returns>Stringa che viene utilizzata per separare le parti della data</returns>
    Public Shared Function GetSeparatoreData() As String

        Dim strResult As String

        strResult = Space(255)
        ' 29 is LOCALE_SDATE. ValidIntSetting requires this to be "/".
        WinApi.GetLocaleInfo(WinApi.GetUserDefaultLCID(), 29, strResult, strResult.Length)

        Return _DeleteLastNull(strResult)

    End Function

    ''' <summary>
    ''' Gestione della stampante di default
    ''' </summary>
    Public Shared Function StampanteDefault(ByVal strCaptionMsg As String, Optional ByVal bolNotShowMsg As Boolean = False) As Boolean

        ' Only warns. There is no failure path, so a missing default printer never blocks
        ' start-up.
        If Serv_Report.ServiziStampe.InstalledPrintersDefault() = False Then

            If bolNotShowMsg = False Then
                Dim objGestione As New Serv_Risorse.GestioneRisorse

                MessageBox.Show(Serv_DefBase.DbConfig.ReadDbSetting _
                                       .TextMessaggioById(Serv_Messaggi.ServMessaggi.BridatorPrint_StpDefault), _
                                       strCaptionMsg, _
                                       MessageBoxButtons.OK, _
                                       MessageBoxIcon.Warning, _
                                       MessageBoxDefaultButton.Button1)
            End If

        End If

        Return True

    End Function

    ''' <summary>
    ''' Controlla se è attivo il check del programma da parte di Vista, se ci sono delle limitazioni
    ''' l'applicativo non ha la possibilià di gestire alcuni interrupt e quindi si possono verificare
    ''' dei blocchi inspiegabili delle finestre.
    ''' </summary>
    Public Shared Function IsUacActive(ByVal strCaptionMsg As String, Optional ByVal bolNotShowMsg As Boolean = False) As Boolean

        Dim strResult As String = ""
        Dim bolResult As Boolean = False

        ' Questo per ora funziona solo in ambiente VISTA
        ' se fosse danno il controllo sia sul direttorio che CreateObj fallisce controllo
        ' se windows server abilitare l'opzione
        If IsVistaOS() Then
            ' The value is read from HKLM, so a per-user setting cannot change the result.
            strResult = Serv_Utility.GestRegistry.Read(Serv_Utility.GestRegistry.enumRegistryKey.LocalMachine, "Software\Microsoft\Windows\CurrentVersion\Policies\System", "EnableLUA").ToString()
            ' An empty value gives no message and False. "0" means UAC is off. Any other value
            ' shows the message and returns True.
            If strResult <> String.Empty Then
                If strResult <> "0" Then
                    _ShowMessage(Bridator.Framework.Base.Serv_Messaggi.ServMessaggi.UacAttivo, strCaptionMsg, bolNotShowMsg)
                    bolResult = True
                End If
            End If
        End If

        Return bolResult

    End Function

    ''' <summary>
    ''' Controlla se l'ambiente operativo è Windows Vista
    ''' Windows NT 6.0    = Vista/2008
    ''' </summary>
    Public Shared Function IsVistaOS() As Boolean

        Dim blnResult As Boolean
        Dim lngdwVerComp As Integer
        Dim osInfoV As WinApi.OSVERSIONINFO

        osInfoV = New WinApi.OSVERSIONINFO
        blnResult = False

        Try

            ' alloca la dimensione della struttura
            osInfoV.dwOSVersionInfoSize = Len(osInfoV)

            ' Estrai la versione del sistema operativo
            If WinApi.GetVersionEx(osInfoV) <> 0 Then

                ' Adatta struttura come x00 (Stringa)
                lngdwVerComp = (osInfoV.dwMajorVersion * 100) + osInfoV.dwMinorVersion

                ' Both branches set True, so this returns True for every version from NT 6.0
                ' up, not only Vista.
                If lngdwVerComp = 600 Then

                    ' Sistema operativo = WINDOWS NT 6.0 => VISTA/Server2008 
                    blnResult = True

                ElseIf lngdwVerComp > 600 Then

                    ' tutti gli altri sistemi VISTA/Server2008 o superiori
                    blnResult = True

                Else

                    ' Windows older than NT6.0
                    blnResult = False

                End If
            End If

        Catch ex As Exception
        End Try

        ' False when GetVersionEx fails or throws, because the exception is swallowed.
        Return blnResult

    End Function

    ''' <summary>
    ''' Controlla se l'ambiente operativo è Windows7
    ''' Windows NT 6.1
    ''' </summary>
    Public Shared Function IsWin7OS() As Boolean

        Dim blnResult As Boolean
        Dim lngdwVerComp As Integer
        Dim osInfoV As WinApi.OSVERSIONINFO

        osInfoV = New WinApi.OSVERSIONINFO
        blnResult = False

        Try

            ' alloca la dimensione della struttura
            osInfoV.dwOSVersionInfoSize = Len(osInfoV)

            ' Estrai la versione del sistema operativo
            If WinApi.GetVersionEx(osInfoV) <> 0 Then

                ' Adatta struttura come x00 (Stringa)
                lngdwVerComp = (osInfoV.dwMajorVersion * 100) + osInfoV.dwMinorVersion

                ' True for 6.1 and every later version reported by GetVersionEx.
                If lngdwVerComp = 601 Then

                    ' Sistema operativo = WINDOWS NT 6.1 => Win7/Server2008 r2
                    blnResult = True

                ElseIf lngdwVerComp > 601 Then

                    ' tutti gli altri sistemi operativi win8,server2012
                    blnResult = True

                Else

                    ' Windows older than NT 6.1
                    blnResult = False

                End If
            End If

        Catch ex As Exception
        End Try

        ' False when GetVersionEx fails or throws, because the exception is swallowed.
        Return blnResult

    End Function

    ''' <summary>
    ''' Controlla il registry e setta come default la chiave
    ''' Con Windows Vista esiste il problema che questa chiave sia stata settata a modalità non gestita
    ''' Noi forziamo i valori standard nella chiave registry, se la chiave non è presente non modifichiamo il registry
    ''' 
    ''' Ovvero sono state trovate alcune gestioni dove settando a zero il valore i numeri di telefono aventi
    ''' il prefisso chiuso tra parentesi => (051)?? vengono visualizzate e memorizzate 051?? senza parentesi
    ''' </summary>
    Public Shared Sub SetPaddedBorderWidth()

        Dim strRegSubKey As String
        Dim strValue As String

        Dim strRegDefault = "0"

        'verifica che il registro contenga già l'informazione 
        ' inserito per determinare tramite la presenza di windows vista 
        ' per evitare ci siano problemi nel ridimensionamento dell'aspetto 
        ' sfondo su sistemi operativi che non siano vista 
        If IsVistaOS() = False Then Return

        strRegSubKey = "Control Panel\Desktop\WindowMetrics"

        ' leggo il valore dalla chiave del registry
        strValue = Bridator.Framework.Base.Serv_Utility.GestRegistry.Read(Bridator.Framework.Base.Serv_Utility.GestRegistry.enumRegistryKey.CurrentUser, strRegSubKey, "PaddedBorderWidth").ToString()

        ' Writes only when the value already exists. It always writes "0" as REG_SZ, even when
        ' the stored value is already "0".
        If strValue <> String.Empty Then

            Bridator.Framework.Base.Serv_Utility.GestRegistry.Write(Bridator.Framework.Base.Serv_Utility.GestRegistry.enumRegistryKey.CurrentUser, strRegSubKey, "PaddedBorderWidth", strRegDefault, RegistryValueKind.String)

        End If

    End Sub

    ''' <summary>
    ''' Controlla il registry e setta come default il tempo di attesa per il focus su schermo
    ''' Con Windows Vista esiste il problema che questa chiave sia stata settata a modalità non gestita
    ''' Noi forziamo i valori standard nella chiave registry
    ''' </summary>
    Public Shared Sub SetForegroundLockTimeout()

        Dim strRegSubKey As String
        Dim lngRegDefault As Long
        Dim lngValue As Long

        lngRegDefault = 0

        ' Nothing is read or written before NT 6.0.
        If IsVistaOS() = False Then Return

        strRegSubKey = "Control Panel\Desktop"

        ' leggo il valore dalla chiave del registro
        lngValue = CType(Bridator.Framework.Base.Serv_Utility.GestRegistry.Read(Bridator.Framework.Base.Serv_Utility.GestRegistry.enumRegistryKey.CurrentUser, strRegSubKey, "ForegroundLockTimeout"), Long)

        ' Any non-zero timeout is overwritten with a DWORD 0 in HKCU, which affects every
        ' program of the current user.
        If lngValue <> lngRegDefault Then
            Bridator.Framework.Base.Serv_Utility.GestRegistry.Write(Bridator.Framework.Base.Serv_Utility.GestRegistry.enumRegistryKey.CurrentUser, strRegSubKey, "ForegroundLockTimeout", 0, RegistryValueKind.DWord)
        End If

    End Sub


    ''' <summary>
    ''' Cotrollo dei font standard utilizzati dal windows
    ''' viene ritornato False solo se la grandezza del font è maggiore della dimensione di standard
    ''' sviluppo delle nostre interfacce
    ''' </summary>
    Public Shared Function SmallFonts() As Boolean
        Dim bolResult As Boolean = True

        Dim retDeviceContext As IntPtr
        Dim retDesktopWindow As IntPtr
        Dim retMapMode As Integer
        Dim retTextMetric As WinApi.TEXTMETRIC
        retDesktopWindow = WinApi.GetDesktopWindow
        retDeviceContext = WinApi.GetWindowDC(retDesktopWindow)
        ' Mode 1 is MM_TEXT, so the text metrics are in pixels. The previous mapping mode is
        ' restored and the DC is released before the result is used.
        retMapMode = WinApi.SetMapMode(retDeviceContext, 1)
        WinApi.GetTextMetrics(retDeviceContext, retTextMetric)
        retMapMode = WinApi.SetMapMode(retDeviceContext, retMapMode)
        WinApi.ReleaseDC(retDesktopWindow, retDeviceContext)

        ' Richieste le dimensioni elevate per il font
        If retTextMetric.tmHeight > 16 Then bolResult = False

        Return bolResult

    End Function


    ''' <summary>
    ''' controlla la configurazione DPI per Win7
    ''' </summary>
    Public Shared Function CheckDPI() As Boolean
        ' Always passes, so on NT 6.1 and later the font size never blocks start-up.
        Return True
    End Function


#Region "Metodi privati"

    ''' <summary>
    ''' La funzione pulisce i dalli null le stringhe ottenute dalla chiama API
    ''' </summary>
    ''' <param name="strBuffer"></param>
    Private Shared Function _DeleteLastNull(ByVal strBuffer As String) As String

        Dim intPos As Integer

        ' Returns the text before the first NUL. A buffer with no NUL, or one whose first
        ' character is NUL, gives an empty string. So a buffer the API did not fill comes back
        ' empty rather than as 255 spaces.
        intPos = strBuffer.IndexOf(ControlChars.NullChar)

        If intPos > 0 Then
            Return Left(strBuffer, intPos)
        Else
            Return String.Empty
        End If

    End Function

    ''' <summary>
    ''' procedura centrale per l'invio dei messaggi a video
    ''' </summary>
    ''' <param name="strIdMsg">Identificativo del messaggio all'interno della base dati</param>
    Private Shared Sub _ShowMessage(ByVal strIdMsg As String, ByVal strCaptionMsg As String, ByVal bolNotShowMsg As Boolean)
        ' Verifichiamo che non sia settato il blocco alle visualizzazioni delle pop-up
        If bolNotShowMsg = False Then

            Dim objGestione As New Serv_Risorse.GestioneRisorse

            ' The text is looked up by id in the database settings, so the database
            ' configuration must already be readable when these checks run.
            MessageBox.Show(Serv_DefBase.DbConfig.ReadDbSetting _
                                    .TextMessaggioById(strIdMsg), _
                                    strCaptionMsg, _
                                    MessageBoxButtons.OK, _
                                    MessageBoxIcon.Error, _
                                    MessageBoxDefaultButton.Button1)
        End If
    End Sub

#End Region

End Class 'ValidateConf
