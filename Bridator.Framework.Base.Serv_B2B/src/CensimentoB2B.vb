' Wraps two SOAP services behind methods that return ResponseAPI_Type results: a security service
' that issues tokens and a licensing service that checks and enables B2B customers. Construction
' reads both service URLs and an optional timeout from an XML config file, and binds Json.NET's
' JsonConvert by reflection from the DLL in that file's folder. Every wrapper builds a fresh proxy
' with that URL and timeout, calls one operation, maps the reply's error flag and message into the
' result, and disposes the proxy. AbilitaSubClienteB2B chains several calls: an optional CNDCEC
' check, a lookup of existing credentials, then the enablement request with the customer data
' encoded as JSON.
Imports System.Web.Services
Imports System.Net
Imports System.Reflection
Imports System.Xml
Imports System.IO

Imports Bridator.Framework.Base.Serv_B2B.WSSicurezza
Imports Bridator.Framework.Base.Serv_DefBase

Imports RALNELIA.B2B.Library.InvoicingBaseTypes
Imports RALNELIA.B2B.Library.InvoicingBaseTypes.Contributo

Public Class CensimentoB2B

    ''' <summary>
    ''' Bound in _Initialize to the static JsonConvert.SerializeObject(Object) and
    ''' JsonConvert.DeserializeObject(String, Type), so both are invoked with a Nothing target; both
    ''' constructors run _Initialize, so the JSON helpers are ready before any wrapper runs.
    ''' </summary>
    Private _objSerializeMethodObject As MethodInfo = Nothing
    Private _objDeserializeMethodObject As MethodInfo = Nothing

    ''' <summary>
    ''' Security service endpoint, read from the WS_UrlS appSettings key; used by GetToken and
    ''' GetB2BToken.
    ''' </summary>
    Private _strUrl_Sicurezza As String = ""
    ''' <summary>
    ''' Licensing service endpoint, read from the WS_UrlA key; used by every other wrapper.
    ''' </summary>
    Private _strUrl_Abilitazione As String = ""

    ''' <summary>
    ''' Proxy timeout in milliseconds; 0 means no usable WSTimeout was found and each proxy keeps
    ''' its own default.
    ''' </summary>
    Private _intTimeoutService As Integer = 0

#Region " Constructor "

    Public Sub New()

        ' Builds the default config path under the folder given by
        ' DbConfig.ReadDbSetting.DrivePrg; the config file and Newtonsoft.Json.dll must both be
        ' found there or construction throws.
        Me._Initialize(String.Format("{0}\EVOL-STD\ComponentiCondivisi\B2B\BN.B2B.Library.Servizi.Pres_B2BInterop.exe.config", Bridator.Framework.Base.Serv_DefBase.DbConfig.ReadDbSetting.DrivePrg))

    End Sub

    Public Sub New(strConfigFileName As String)

        ' Any config path works if its folder also holds Newtonsoft.Json.dll; Assembly.LoadFile
        ' requires an absolute path, so a full path must be passed.
        Me._Initialize(strConfigFileName)

    End Sub

    'inizializzo le classi pubbliche
    Private Sub _Initialize(strConfigFileName As String)

        ' ServicePointManager is process-wide, so this forces TLS 1.2 for every outgoing
        ' connection in the application, not just these proxies; it is set before any proxy
        ' exists, so the first call already uses it.
        System.Net.ServicePointManager.SecurityProtocol = SecurityProtocolType.Tls12

        Dim objDocumentConfig As New System.Xml.XmlDocument
        ' Load throws if the file is missing or is not well-formed XML, so no instance is built
        ' without its settings.
        objDocumentConfig.Load(strConfigFileName)

        'INIT JSON
        Dim objAssemblyJson As Assembly = System.Reflection.Assembly.LoadFile(String.Format("{0}\Newtonsoft.Json.dll", Path.GetDirectoryName(strConfigFileName)))
        Dim type As Type = objAssemblyJson.GetType("Newtonsoft.Json.JsonConvert")
        ' The exact parameter lists pick one overload out of several; DeserializeObject(String,
        ' Type) returns Object, which callers convert to the target type on assignment.
        Me._objDeserializeMethodObject = type.GetMethod("DeserializeObject", New Type() {GetType(String), GetType(Type)})
        Me._objSerializeMethodObject = type.GetMethod("SerializeObject", New Type() {GetType(Object)})

        'leggo nel file di configurazione gli indirizzi dei WS da richiamare
        Me._strUrl_Sicurezza = objDocumentConfig.DocumentElement.SelectSingleNode("/configuration/appSettings/add[@key='WS_UrlS']").Attributes.GetNamedItem("value").Value
        ' The WS_UrlS and WS_UrlA entries are required: SelectSingleNode returns Nothing for a
        ' missing key, and the chained Attributes access then throws.
        Me._strUrl_Abilitazione = objDocumentConfig.DocumentElement.SelectSingleNode("/configuration/appSettings/add[@key='WS_UrlA']").Attributes.GetNamedItem("value").Value

        'ricavo il timeout del WS
        Dim objNode As XmlNode = objDocumentConfig.DocumentElement.SelectSingleNode("/configuration/appSettings/add[@key='WSTimeout']")
        ' WSTimeout is optional; without it the timeout stays 0.
        If (Not objNode Is Nothing) Then

            Dim strValue As String = objNode.Attributes.GetNamedItem("value").Value
            ' The value is in seconds: "30" gives 30000 ms. A non-numeric value such as "abc"
            ' gives 0, and "-5" gives -5000; the wrappers ignore both because they only apply
            ' values above 0.
            _intTimeoutService = 1000 * CInt(IIf(Not IsNumeric(strValue), 0, strValue))

        End If

    End Sub

#End Region

#Region " Metodi Wrapper "

    'GetToken
    Public Function GetToken(ByVal strUsername As String, _
                             ByVal strPassword As String) As ResponseAPI_Type(Of String)

        Const OK As Boolean = True
        Const KO As Boolean = False

        ' A new proxy is built per call and disposed in Finally, so calls share no connection
        ' state.
        Dim objService As New WSSicurezza.ServiceSicurezza

        objService.Url = _strUrl_Sicurezza
        ' Only a positive timeout replaces the proxy's default.
        If _intTimeoutService > 0 Then objService.Timeout = _intTimeoutService

        Dim objResult As New ResponseAPI_Type(Of String)

        Try

            Dim objResponse As WSSicurezza.RispostaWCFOfstring = Nothing

            ' Transport and SOAP faults propagate to the caller through the Catch; only errors
            ' reported inside the reply become a failed result.
            objResponse = objService.GetToken(strUsername, strPassword)

            ' When the service returns Nothing, objResult comes back without success, Error or
            ' Data being set here.
            If Not objResponse Is Nothing Then

                With objResponse

                    ' Errore True means the service reported a failure, so the OK constant selects
                    ' the error branch; Errore False copies the token string into Data.
                    Select Case .Errore

                        Case Is = OK

                            objResult.success = False
                            objResult.Error = New ResponseAPIErr_Type
                            objResult.Error.error_description = .ErroreMessaggio

                        Case Else

                            objResult.success = True
                            objResult.Data = .Risposta

                    End Select

                End With

            End If

        Catch ex As Exception

            Throw ex

        Finally

            If Not objService Is Nothing Then
                objService.Dispose()
                objService = Nothing
            End If

        End Try

        Return objResult

    End Function

    'sostituisce AbilitaClienteBO
    Public Function AbilitaSubClienteB2B(strToken As String,
                                         objUser As UserAccreditation_Type) As ResponseAPI_Type(Of Credential_Type)

        Const OK As Boolean = True
        Const KO As Boolean = False

        Dim objResult As New ResponseAPI_Type(Of Credential_Type)

        ' Set when the CNDCEC check says to stop; this skips both the lookup and the enablement,
        ' and the result then carries the SHRCheckCNDCEC error.
        Dim bolESCI As Boolean = False

        Dim objService As WSAbilitazione.ServiceLicensing = New WSAbilitazione.ServiceLicensing
        objService.Url = _strUrl_Abilitazione
        If _intTimeoutService > 0 Then objService.Timeout = _intTimeoutService

        Try

            ' The CNDCEC check runs only when SHRCheckCNDCEC.IsItalMenuProcess is true; a Nothing
            ' reply or one with Errore True leaves bolESCI False, and the flow continues.
            If SHRCheckCNDCEC.IsItalMenuProcess Then

                Dim objResponsex As WSAbilitazione.RispostaWCFOfboolean = Nothing
                objResponsex = objService.CheckAbilitazioneCNDCEC(strToken)
                If (Not objResponsex Is Nothing) Then
                    With objResponsex
                        If Not .Errore Then
                            bolESCI = .Risposta
                            ' A True Risposta blocks the enablement: the result is marked failed
                            ' with the code and description taken from SHRCheckCNDCEC.
                            If bolESCI Then

                                objResult.success = KO
                                objResult.Error = New ResponseAPIErr_Type
                                objResult.Error.error = SHRCheckCNDCEC.ErrorCode
                                objResult.Error.error_description = SHRCheckCNDCEC.ErrorDescription


                            End If

                        End If
                    End With
                End If

            End If

            If Not bolESCI Then

                Dim strJson As String = ""
                Dim objParam As Dictionary(Of String, String) = Nothing

                'Controllo se il cliente esiste già 
                'Se esiste recupero le credenziali
                'Senza aspettare la scadenza del vecchio caricamento del CF

                Dim objResponse As WSAbilitazione.RispostaWCFOfstring = Nothing

                ' These are the lookup parameters; _Dictionary_Add drops empty values, so a
                ' customer without PartitaIvaProfessionista is looked up by CodiceFiscale and
                ' PartitaIVA only.
                objParam = New Dictionary(Of String, String)
                objParam = Me._Dictionary_Add("CodiceFiscale", objUser.CodiceFiscale, objParam)
                objParam = Me._Dictionary_Add("PartitaIVA", objUser.PartitaIva, objParam)
                'MODIFICA AGGIUNTA PROFESSIONISTA
                objParam = Me._Dictionary_Add("PartitaIVAProfessionista", objUser.PartitaIvaProfessionista, objParam)

                ' Json.NET writes the dictionary as a JSON object, e.g.
                ' {"CodiceFiscale":"X","PartitaIVA":"Y"}; SerializeObject already returns a
                ' String, and ToString only types it.
                strJson = Me._Json_Serialize(New Object() {objParam}).ToString
                objResponse = objService.GetCredenzialiUtenteB2B(strToken, strJson)

                ' Existing credentials end the flow early. An error reply is either tolerated or
                ' rethrown, and a reply with no error but an empty Risposta also falls through to
                ' enablement.
                If Not objResponse Is Nothing Then

                    'se nessun errore e ho la risposta esco con risposta positiva
                    If Not objResponse.Errore AndAlso Not String.IsNullOrEmpty(objResponse.Risposta) Then

                        objResult.success = True
                        ' Risposta is JSON for a Credential_Type; the Object returned by
                        ' DeserializeObject is converted to Credential_Type when stored in Data.
                        objResult.Data = Me._Json_Deserialize(New Object() {objResponse.Risposta, GetType(Credential_Type)})

                        ' The Finally block still runs after this Return, so the proxy is
                        ' disposed.
                        Return objResult

                    End If

                    'se l'utente non è trovato continuo il processo, altrimenti errore
                    If objResponse.Errore Then

                        ' The message is compared in upper case, so "utente b2b non trovato" in
                        ' any casing counts as not-found and lets enablement proceed; any other
                        ' message is raised as an exception instead of being returned in the
                        ' result.
                        Select Case objResponse.ErroreMessaggio.ToUpper
                            Case Is = "Utente B2B non trovato".ToUpper


                            Case Else
                                Throw New Exception(objResponse.ErroreMessaggio)

                        End Select

                    End If

                End If

                'eseguo l'abilitazione se l'utente non è ancora stato attivato
                If String.IsNullOrEmpty(objUser.Cognome) AndAlso String.IsNullOrEmpty(objUser.Nome) Then

                    ' Both names are empty, so they are derived from Denominazione; the properties
                    ' are passed ByRef, so the split values are written back into objUser.
                    Me._Anagrafica_GetNomeCognome(objUser.Nome, objUser.Cognome, objUser.Denominazione)

                ElseIf String.IsNullOrEmpty(objUser.Cognome) Then
                    ' With only one name present, that name fills both fields: Nome "MARIO" with
                    ' an empty Cognome yields Cognome "MARIO".
                    objUser.Cognome = objUser.Nome

                ElseIf String.IsNullOrEmpty(objUser.Nome) Then
                    objUser.Nome = objUser.Cognome

                End If

                ' A new dictionary is needed because _Dictionary_Add keeps the first value for
                ' a key. Reusing the lookup dictionary would keep bridator old entries.
                objParam = New Dictionary(Of String, String)
                objParam = Me._Dictionary_Add("CodiceFiscale", objUser.CodiceFiscale, objParam)
                objParam = Me._Dictionary_Add("PartitaIVA", objUser.PartitaIva, objParam)
                ' Empty or Nothing fields are left out of the JSON entirely rather than sent as
                ' empty strings, so the service sees only the keys that have values.
                objParam = Me._Dictionary_Add("Nome", objUser.Nome, objParam)
                objParam = Me._Dictionary_Add("Cognome", objUser.Cognome, objParam)
                objParam = Me._Dictionary_Add("Denominazione", objUser.Denominazione, objParam)
                objParam = Me._Dictionary_Add("Indirizzo", objUser.Indirizzo, objParam)
                objParam = Me._Dictionary_Add("Civico", objUser.Civico, objParam)
                objParam = Me._Dictionary_Add("CAP", objUser.Cap, objParam)
                objParam = Me._Dictionary_Add("Comune", objUser.Comune, objParam)
                objParam = Me._Dictionary_Add("Provincia", objUser.Provincia, objParam)
                objParam = Me._Dictionary_Add("Nazione", objUser.Nazione, objParam)
                objParam = Me._Dictionary_Add("Email", objUser.Email, objParam)
                objParam = Me._Dictionary_Add("Telefono", objUser.Telefono, objParam)
                objParam = Me._Dictionary_Add("Fax", objUser.Fax, objParam)
                objParam = Me._Dictionary_Add("TipoClienteB2B", objUser.TipoClienteB2B, objParam)
                'MODIFICA AGGIUNTA PROFESSIONISTA
                objParam = Me._Dictionary_Add("PartitaIVAProfessionista", objUser.PartitaIvaProfessionista, objParam)

                strJson = Me._Json_Serialize(New Object() {objParam}).ToString
                objResponse = objService.AbilitaSubClienteB2B_V2(strToken, strJson)

                If Not objResponse Is Nothing Then

                    With objResponse

                        ' Same Errore convention as GetToken: True fills the error description,
                        ' False deserializes Risposta into a Credential_Type.
                        Select Case .Errore

                            Case Is = OK

                                objResult.success = False
                                objResult.Error = New ResponseAPIErr_Type
                                objResult.Error.error_description = .ErroreMessaggio

                            Case Else

                                objResult.success = True
                                objResult.Data = Me._Json_Deserialize(New Object() {.Risposta, GetType(Credential_Type)})

                        End Select

                    End With

                End If

            End If

        Catch ex As Exception

            Throw ex

        Finally

            ' Runs on every exit path, including the early Return and exceptions.
            If Not objService Is Nothing Then
                objService.Dispose()
                objService = Nothing
            End If

        End Try

        Return objResult

    End Function

    'CheckClienteAbilitatoB2B
    Public Function CheckUtenteAbilitatoB2B(strToken As String,
                                            strPartitaIVA As String) As ResponseAPI_Type(Of Boolean)

        Const OK As Boolean = True
        Const KO As Boolean = False

        Dim objResult As New ResponseAPI_Type(Of Boolean)

        Dim objService As WSAbilitazione.ServiceLicensing = New WSAbilitazione.ServiceLicensing
        objService.Url = _strUrl_Abilitazione
        If _intTimeoutService > 0 Then objService.Timeout = _intTimeoutService

        Try

            Dim objResponse As WSAbilitazione.RispostaWCFOfboolean = Nothing

            ' Asks whether the customer with this VAT number is enabled; Data holds the service's
            ' Boolean only when Errore is False.
            objResponse = objService.CheckClienteAbilitatoB2B(strToken, strPartitaIVA)

            If Not objResponse Is Nothing Then

                With objResponse

                    If .Errore Then

                        objResult.success = False
                        objResult.Error = New ResponseAPIErr_Type
                        objResult.Error.error_description = .ErroreMessaggio

                    Else

                        objResult.success = True
                        objResult.Data = .Risposta

                    End If

                End With

            End If

        Catch ex As Exception

            Throw ex

        Finally

            If Not objService Is Nothing Then
                objService.Dispose()
                objService = Nothing
            End If

        End Try

        Return objResult

    End Function

    'CheckAbilitazioneCNDCEC
    Public Function CheckAbilitazioneCNDCEC(strToken As String) As ResponseAPI_Type(Of Boolean)

        Const OK As Boolean = True
        Const KO As Boolean = False

        Dim objResult As New ResponseAPI_Type(Of Boolean)

        Dim objService As WSAbilitazione.ServiceLicensing = New WSAbilitazione.ServiceLicensing
        objService.Url = _strUrl_Abilitazione
        If _intTimeoutService > 0 Then objService.Timeout = _intTimeoutService

        Try

            Dim objResponse As WSAbilitazione.RispostaWCFOfboolean = Nothing

            ' AbilitaSubClienteB2B makes this same call internally, but here Risposta is handed to
            ' the caller instead of stopping a flow.
            objResponse = objService.CheckAbilitazioneCNDCEC(strToken)

            If Not objResponse Is Nothing Then

                With objResponse

                    If .Errore Then

                        objResult.success = False
                        objResult.Error = New ResponseAPIErr_Type
                        objResult.Error.error_description = .ErroreMessaggio

                    Else

                        objResult.success = True
                        objResult.Data = .Risposta

                    End If

                End With

            End If

        Catch ex As Exception

            Throw ex

        Finally

            If Not objService Is Nothing Then
                objService.Dispose()
                objService = Nothing
            End If

        End Try

        Return objResult

    End Function

    'GetInfoUtente
    Public Function GetInfoUtente(strToken As String,
                                  strPartitaIVA As String) As ResponseAPI_Type(Of String)

        Const OK As Boolean = True
        Const KO As Boolean = False

        Dim objResult As New ResponseAPI_Type(Of String)

        Dim objService As WSAbilitazione.ServiceLicensing = New WSAbilitazione.ServiceLicensing
        objService.Url = _strUrl_Abilitazione
        If _intTimeoutService > 0 Then objService.Timeout = _intTimeoutService

        Try

            Dim objResponse As WSAbilitazione.RispostaWCFOfstring = Nothing

            ' Risposta is passed through as a raw string, without JSON decoding.
            objResponse = objService.GetInfoUtente(strToken, strPartitaIVA)

            If Not objResponse Is Nothing Then

                With objResponse

                    If .Errore Then

                        objResult.success = False
                        objResult.Error = New ResponseAPIErr_Type
                        objResult.Error.error_description = .ErroreMessaggio

                    Else

                        objResult.success = True
                        objResult.Data = .Risposta

                    End If

                End With

            End If

        Catch ex As Exception

            Throw ex

        Finally

            If Not objService Is Nothing Then
                objService.Dispose()
                objService = Nothing
            End If

        End Try

        Return objResult

    End Function

    Public Function GetB2BToken(ByVal strUsername As String, _
                                ByVal strPassword As String) As ResponseAPI_Type(Of String)

        Const OK As Boolean = True
        Const KO As Boolean = False

        Dim objService As New WSSicurezza.ServiceSicurezza

        objService.Url = _strUrl_Sicurezza
        If _intTimeoutService > 0 Then objService.Timeout = _intTimeoutService

        Dim objResult As New ResponseAPI_Type(Of String)

        Try

            Dim objResponse As WSSicurezza.RispostaWCFOfstring = Nothing

            ' Differs from GetToken only in the security operation called; the result mapping is
            ' identical.
            objResponse = objService.GetB2BToken(strUsername, strPassword)

            If Not objResponse Is Nothing Then

                With objResponse

                    Select Case .Errore

                        Case Is = OK

                            objResult.success = False
                            objResult.Error = New ResponseAPIErr_Type
                            objResult.Error.error_description = .ErroreMessaggio

                        Case Else

                            objResult.success = True
                            objResult.Data = .Risposta

                    End Select

                End With

            End If

        Catch ex As Exception

            Throw ex

        Finally

            If Not objService Is Nothing Then
                objService.Dispose()
                objService = Nothing
            End If

        End Try

        Return objResult

    End Function

    'GetStatiPDS
    Public Function GetStatiPDS(strToken As String) As ResponseAPI_Type(Of String)

        Const OK As Boolean = True
        Const KO As Boolean = False

        Dim objResult As New ResponseAPI_Type(Of String)

        Dim objService As WSAbilitazione.ServiceLicensing = New WSAbilitazione.ServiceLicensing
        objService.Url = _strUrl_Abilitazione
        If _intTimeoutService > 0 Then objService.Timeout = _intTimeoutService

        Try

            Dim objResponse As WSAbilitazione.RispostaWCFOfstring = Nothing

            ' The second argument is always sent as an empty string.
            objResponse = objService.GetStatiPDS(strToken, "")

            If Not objResponse Is Nothing Then

                With objResponse

                    If .Errore Then

                        objResult.success = False
                        objResult.Error = New ResponseAPIErr_Type
                        objResult.Error.error_description = .ErroreMessaggio

                    Else

                        objResult.success = True
                        objResult.Data = .Risposta

                    End If

                End With

            End If

        Catch ex As Exception

            Throw ex

        Finally

            If Not objService Is Nothing Then
                objService.Dispose()
                objService = Nothing
            End If

        End Try

        Return objResult

    End Function
#End Region

#Region " Custom Function - JSON.NET "

    ''' <summary>
    ''' Adds strKey only when strVal is non-empty and the key is not present yet, so a later Add for
    ''' an existing key is ignored and the first value wins; it returns the same dictionary
    ''' instance, so calls chain as assignments.
    ''' </summary>
    Private Function _Dictionary_Add(strKey As String,
                                     strVal As String,
                                     aobjParam As Dictionary(Of String, String)) As Dictionary(Of String, String)

        If Not String.IsNullOrEmpty(strVal) Then
            If Not aobjParam.ContainsKey(strKey) Then

                aobjParam.Add(strKey, strVal)

            End If
        End If

        Return aobjParam

    End Function

    ''' <summary>
    ''' aobjArgs must be {json String, target Type} to match the bound DeserializeObject overload;
    ''' Invoke wraps exceptions thrown inside Json.NET in a TargetInvocationException.
    ''' </summary>
    Private Function _Json_Deserialize(aobjArgs As Object()) As Object

        Return _objDeserializeMethodObject.Invoke(Nothing, aobjArgs)

    End Function

    ''' <summary>
    ''' aobjArgs must hold the one object to serialize; the result is the JSON String typed as
    ''' Object.
    ''' </summary>
    Private Function _Json_Serialize(aobjArgs As Object()) As Object

        Return _objSerializeMethodObject.Invoke(Nothing, aobjArgs)

    End Function

#End Region

#Region " Custom Function - Scissione dlla ragione Sociale in Nome e Cognome "

    ''' <summary>
    ''' Splits a company name on single spaces into surname and name. "ROSSI MARIO SRL" gives
    ''' Cognome "ROSSI" and Nome "MARIO", and the rest is dropped; a one-word name such as "ACME"
    ''' fills both fields. Nothing happens if either name is already set or Denominazione is empty.
    ''' </summary>
    Private Sub _Anagrafica_GetNomeCognome(ByRef strNome As String,
                                           ByRef strCognome As String,
                                           strDenominazione As String)

        'controllo input parametri
        If Not String.IsNullOrEmpty(strCognome) OrElse _
           Not String.IsNullOrEmpty(strNome) Then Exit Sub
        If String.IsNullOrEmpty(strDenominazione) Then Exit Sub

        Dim strSplit() As String = strDenominazione.Split(" "c)
        If strSplit Is Nothing Then Exit Sub

        ' Leading or repeated spaces produce empty elements: " ROSSI" splits into "" and "ROSSI",
        ' giving an empty Cognome and Nome "ROSSI".
        Select Case strSplit.Length
            Case Is <= 1

                strCognome = strDenominazione
                strNome = strDenominazione

            Case Else

                strCognome = strSplit(0)
                strNome = strSplit(1)

        End Select

        'tolgo gli spazi iniziali e finali
        If Not String.IsNullOrEmpty(strNome) Then strNome = Me._Anagrafica_IsCaratteriSpeciali(strNome.Trim)
        ' Empty parts are skipped here, so a name left empty by the split stays empty.
        If Not String.IsNullOrEmpty(strCognome) Then strCognome = Me._Anagrafica_IsCaratteriSpeciali(strCognome.Trim)

    End Sub

    ''' <summary>
    ''' Removes every occurrence of the nine characters \ / : * ? &lt; &gt; | and the double quote,
    ''' so "A/B*C" becomes "ABC"; all other characters, inner spaces included, are kept.
    ''' </summary>
    Private Function _Anagrafica_IsCaratteriSpeciali(strStinga As String) As String

        Dim listCarattere As New List(Of String)
        Dim listCarattere_Ko As New List(Of String)

        listCarattere_Ko.Add("\")
        listCarattere_Ko.Add("/")
        listCarattere_Ko.Add(":")
        listCarattere_Ko.Add("*")
        listCarattere_Ko.Add("?")
        listCarattere_Ko.Add("<")
        listCarattere_Ko.Add(">")
        listCarattere_Ko.Add("|")
        listCarattere_Ko.Add("""")

        For Each strCar As String In listCarattere_Ko

            ' Checking IndexOf first only skips the Replace when the character is absent; the
            ' result is the same either way.
            If strStinga.IndexOf(strCar) > -1 Then
                listCarattere.Add(strCar)

                strStinga = strStinga.Replace(strCar, "")

            End If

        Next

        Return strStinga

    End Function

#End Region

End Class
