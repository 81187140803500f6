Imports RALNELIA.B2B.Library
Imports RALNELIA.B2B.Library.InvoicingBaseTypes
Imports RALNELIA.B2B.Library.InvoicingBaseTypes.FatturaPA
Imports Bridator.Framework.Base.Pres_Utility
Imports System.IO
Imports System.Net
Imports System.Reflection
Imports System.Text
Imports System.Xml.Serialization

''' <summary>
''' Client for the B2B hub. Construction logs in, or reuses a cached login and cached PDS states,
''' then builds every endpoint URL from the config file. A failed login does not throw, so check
''' Authorization and AuthorizationError afterwards; a missing config key does throw.
''' </summary>
Public Class ServiziB2B

#Region "Members"
  Private _objOAuth As Token_Type = Nothing
  Private _objOAuthErr As ResponseAPIErr_Type
  Private _strConfigFileName As String
  Private _boolKeepAliveConnection As Boolean = True
  ''' <summary>
  ''' Shared, so ErrorDescription, Errors and AttachmentRemoved describe the last static read or
  ''' display call from any instance or thread, not this object.
  ''' </summary>
  Private Shared _errorDescription As String
  Private Shared _attachmentRemoved As Boolean

  ''' <summary>
  ''' Holds the outcome of loading the PDS states in the same object as the states. When Success is
  ''' False, StatoPA and StatoB2B hold no loaded values, and Error and ErrorDescription explain why.
  ''' </summary>
  Private Class ExtStatiPDS_Response
    Inherits StatiPDS_Response
    Public Success As Boolean
    Public [Error] As String = ""
    Public ErrorDescription As String = ""
  End Class

  'Url per accedere ai metodi esposti dal servizio
  Private _strUrl_BookFileName As String = ""
  Private _strUrl_SendFile As String = ""
  Private _strUrl_ImportFile As String = ""
  Private _strUrl_MarkDocumentAsRegistered As String = ""
  Private _strUrl_MarkDocumentAsRegisteredV3 As String = ""
  Private _strUrl_MarkDocumentAsRegisteredV4 As String = ""
  Private _strUrl_ListDocument As String = ""
  Private _strUrl_ListDocumentV2_1 As String = ""
  Private _strUrl_ListDocumentV3 As String = ""
  Private _strUrl_GetDocument As String = ""
  Private _strUrl_GetDocumentV2 As String = ""
  Private _strUrl_GetDocumentV3 As String = ""
  Private _strUrl_GetXmlFileSendingState As String = ""
  Private _strUrl_GetXmlFileArchiveState As String = ""
  Private _strUrl_GetReceipt As String = ""
  Private _strUrl_GetReceipts As String = ""
  Private _objStatiPDS As ExtStatiPDS_Response
  Private _strUrl_ExportBook As String = ""
  Private _strUrl_ExportBookDownload As String = ""
  Private _strUrl_ListErrors As String = ""

  Private _objSerializeMethodObject As MethodInfo = Nothing
  Private _objDeserializeMethodObject As MethodInfo = Nothing

  ''' <summary>
  ''' Root element names and namespaces passed to XmlSerializer. A document whose root differs in
  ''' name or namespace fails the first attempt of the readers.
  ''' </summary>
  Public Const INVOICE_NORMAL_ATTRIBUTE As String = "FatturaElettronica"
  Public Const INVOICE_NORMAL_NAMESPACE As String = "http://ivaservizi.agenziaentrate.gov.it/docs/xsd/fatture/v1.2"
  Public Const INVOICE_SIMPLIFIED_ATTRIBUTE As String = "FatturaElettronicaSemplificata"
  Public Const INVOICE_SIMPLIFIED_NAMESPACE As String = "http://ivaservizi.agenziaentrate.gov.it/docs/xsd/fatture/v1.0"

  Public Enum InvoiceType As Integer
    Normal = 0
    Simplified = 1
  End Enum

  Public Enum XmlDataType As Integer
    FromFile = 0
    FromText = 1
  End Enum
#End Region

  ''' <summary>
  ''' Uses the _COLLAUDO config if it exists, otherwise the plain one. This overload neither
  ''' registers the assembly resolver nor stores _strConfigFileName.
  ''' </summary>
  Sub New(ByVal strUsername As String, ByVal strPassword As String)
    Dim strConfigFileName As String = String.Format("{0}\EVOL-STD\ComponentiCondivisi\B2B\RALNELIA.B2B.Library.Servizi.Pres_B2BInterop.exe_COLLAUDO.config", Serv_DefBase.DbConfig.ReadDbSetting.DrivePrg)
    If Not File.Exists(strConfigFileName) Then
      'Il file di config può avere qualunque nome purchè sia stato censito nel config del DefBase
      'per questa ragione se non esiste il file appena impostato, si riprova con la versione originale del nome
      strConfigFileName = String.Format("{0}\EVOL-STD\ComponentiCondivisi\B2B\RALNELIA.B2B.Library.Servizi.Pres_B2BInterop.exe.config", Serv_DefBase.DbConfig.ReadDbSetting.DrivePrg)
    End If
    _Initialize(strConfigFileName, strUsername, strPassword)
  End Sub

  Sub New(ByVal strConfigFileName As String, ByVal strUsername As String, ByVal strPassword As String)
    _strConfigFileName = strConfigFileName

    'Gestire l'evento runtime nel caso i programmatori si siano dimenticati di includere la libreria Newtonsoft
    AddHandler AppDomain.CurrentDomain.AssemblyResolve, AddressOf _AssemblyResolveEventHandler

    _Initialize(strConfigFileName, strUsername, strPassword)
  End Sub

  Private Sub _Initialize(strConfigFileName As String, strUsername As String, strPassword As String)
    Try
      'Indica al framework di usare il protocollo sicuro TLS 1.2 altrimenti le chiamate si bloccano in quanto
      'il servizio non accetta richieste su protocolli inferiori!
      ServicePointManager.SecurityProtocol = SecurityProtocolType.Tls12
      'Evitare che la risposta "100 Continue" venga passata al programma chiamante
      ServicePointManager.Expect100Continue = False

      Dim objConfigD As New Xml.XmlDocument()
      objConfigD.Load(strConfigFileName)

      Dim objNode As Xml.XmlNode = objConfigD.DocumentElement.SelectSingleNode("/configuration/appSettings/add[@key='KeepAliveConnection']")
      If objNode IsNot Nothing Then
        ' Only a value equal to "false", ignoring case, disables keep-alive; a missing key or any
        ' other value keeps it on. ExportBook and ExportDownload turn it off regardless.
        _boolKeepAliveConnection = IIf(objNode.Attributes.ItemOf("value").Value.ToLower() = "false", False, True)
      End If

      'Prepara l'assembly contenente lo strumento Newtonsoft.Json per convertire automaticamente le strutture dati
      '(in formato json) ricevute in input tramite la serializzazione / deserializzazione
      'L'assembly non viene automaticamente incluso al setup
      Dim objAssembly As Assembly = Assembly.LoadFile(String.Format("{0}\Newtonsoft.Json.dll", Path.GetDirectoryName(strConfigFileName)))
      Dim objJson As Type = objAssembly.GetType("Newtonsoft.Json.JsonConvert")
      ' _Json_Deserialize passes {json text, target Type} to this method, and _Json_Serialize
      ' passes {value}.
      _objDeserializeMethodObject = objJson.GetMethod("DeserializeObject", New Type() {GetType(String), GetType(Type)})
      _objSerializeMethodObject = objJson.GetMethod("SerializeObject", New Type() {GetType(Type)})

      'Autenticazione al servizio tramite l'utente B2B
      Dim strUrlBase As String = ""
      Dim strJsonLoginResponse As String = ""
      Dim strTokenStatiPDS As String = ""

      SHRData.Load()

      Try

        Dim objFound As dsInfoLogin.InfoLoginRow = SHRData.Find(strUsername, strPassword)
        If objFound Is Nothing Then
          Dim strLoginTicketUrl As String = objConfigD.DocumentElement.SelectSingleNode("/configuration/appSettings/add[@key='API_GetTicket']").Attributes.ItemOf("value").Value
          'Richiesta di autenticazione che restituisce un ticket
          Dim strPostLoginData As String = String.Format("grant_type=password&username={0}&password={1}&service={2}/", strUsername, Web.HttpUtility.UrlEncode(strPassword), objConfigD.DocumentElement.SelectSingleNode("/configuration/appSettings/add[@key='API_LoginService']").Attributes.ItemOf("value").Value)
          ' The ticket returned here becomes the whole body of the validation request.
          Dim strTicket As String = _GetRequest(Of String)(strPostLoginData, strLoginTicketUrl, True)

          'Validazione ticket
          Dim strLoginTicketValidationUrl As String = objConfigD.DocumentElement.SelectSingleNode("/configuration/appSettings/add[@key='API_TicketValidate']").Attributes.ItemOf("value").Value
          strPostLoginData = String.Format("ticket={0}", strTicket)
          strJsonLoginResponse = _GetRequest(Of String)(strPostLoginData, strLoginTicketValidationUrl, True)

          If Not String.IsNullOrEmpty(strJsonLoginResponse) Then
            Dim objCensimento As New CensimentoB2B(strConfigFileName)
            ' A failed token request only records bridator error in _objStatiPDS; the login continues
            ' with the validated ticket response.
            Dim objB2BToken As ResponseAPI_Type(Of String) = objCensimento.GetB2BToken(strUsername, strPassword)

            If objB2BToken.success Then
              strTokenStatiPDS = objB2BToken.Data
            Else
              _objStatiPDS = New ExtStatiPDS_Response
              _objStatiPDS.Success = False
              If objB2BToken.Error IsNot Nothing Then
                _objStatiPDS.Error = objB2BToken.Error.error
                _objStatiPDS.ErrorDescription = "GetB2BToken: " & objB2BToken.Error.error_description
              End If
            End If
          End If
        Else
          strJsonLoginResponse = objFound.LoginResponse
          strTokenStatiPDS = objFound.TokenStatiPDS
        End If


        If Not String.IsNullOrEmpty(strJsonLoginResponse) Then

          'Nodo contenente le informazioni circa il token utilizzato per effettuare altre richieste ed accedere ai servizi esposti
          _objOAuth = DirectCast(_Json_Deserialize(New Object() {strJsonLoginResponse, GetType(Token_Type)}), Token_Type)

          If _objOAuth IsNot Nothing AndAlso Not String.IsNullOrEmpty(_objOAuth.UrlWS) Then
            strUrlBase = _objOAuth.UrlWS
          End If
        End If

        ' Only a fresh login that produced both a login response and a PDS token is cached; a
        ' cache hit or a partial result writes nothing.
        If objFound Is Nothing AndAlso Not String.IsNullOrEmpty(strJsonLoginResponse) AndAlso Not String.IsNullOrEmpty(strTokenStatiPDS) Then
          'Rinfresco il TOKEN 
          SHRData.Add(strUsername, strPassword, strJsonLoginResponse, Date.Now, CInt(_objOAuth.expires_in), strTokenStatiPDS)
          SHRData.WriteToFile()
        End If

        If strUrlBase.Length > 0 Then
          'Effettua il controllo CNDCEC se da abilitare o meno
          If SHRCheckCNDCEC.Abilitazione(strConfigFileName, strUsername, strPassword) Then
            _objOAuth.access_token = ""
            Throw New SystemException(SHRCheckCNDCEC.ErrorDescription)
          End If
        End If

        'Recupero gli stati dei PDS
        Try
          ' PDS states are cached per user like the login and are fetched with strTokenStatiPDS
          ' only on a miss.
          SHRData.LoadStati()
          Dim objFound2 As dsStatiPDS.StatiPDSRow = SHRData.FindStati(strUsername, strPassword)
          If objFound2 Is Nothing Then
            Dim objCensimento As New CensimentoB2B(strConfigFileName)
            Dim retAPI_GET As ResponseAPI_Type(Of String) = objCensimento.GetStatiPDS(strTokenStatiPDS)

            If retAPI_GET.success Then
              SHRData.AddStati(strUsername, strPassword, Date.Now, retAPI_GET.Data)
              SHRData.WriteToFileStati()
              _objStatiPDS = DirectCast(_Json_Deserialize(New Object() {retAPI_GET.Data, GetType(ExtStatiPDS_Response)}), ExtStatiPDS_Response)
              _objStatiPDS.Success = True
            Else
              _objStatiPDS = New ExtStatiPDS_Response
              _objStatiPDS.Success = False
              If retAPI_GET.Error IsNot Nothing Then
                _objStatiPDS.Error = retAPI_GET.Error.error
                _objStatiPDS.ErrorDescription = "GetStatiPDS: " & retAPI_GET.Error.error_description
              End If
            End If
          Else
            ' The cached response is read through SHRCrypt.Decrypt, so it has to be in the form
            ' AddStati stores.
            _objStatiPDS = DirectCast(_Json_Deserialize(New Object() {SHRCrypt.Decrypt(objFound2.Response), GetType(ExtStatiPDS_Response)}), ExtStatiPDS_Response)
            _objStatiPDS.Success = True
          End If
        Catch ex As Exception
          ' Any failure here becomes Success False with the message, so SendFile, ImportFile and
          ' GetStatiPDS return it as an error response instead of throwing.
          _objStatiPDS = New ExtStatiPDS_Response
          _objStatiPDS.Success = False
          _objStatiPDS.Error = ""
          _objStatiPDS.ErrorDescription = "Lettura stati PDS: " & ex.Message
        End Try

      Catch ex As Exception
        Try
          ' For a login request, _EndByWebException replaces the message with the service's
          ' response body, which is parsed here as an error object. Any message that does not
          ' parse is kept verbatim as both the code and the description.
          _objOAuthErr = DirectCast(_Json_Deserialize(New Object() {ex.Message, GetType(ResponseAPIErr_Type)}), ResponseAPIErr_Type)
        Catch exErr2 As Exception
          _objOAuthErr = New ResponseAPIErr_Type
          _objOAuthErr.error = ex.Message
          _objOAuthErr.error_description = ex.Message
        End Try
        ' The PDS states were not loaded: SendFile, ImportFile and GetStatiPDS return this error.
        _objStatiPDS = New ExtStatiPDS_Response
        _objStatiPDS.Success = False
        _objStatiPDS.Error = _objOAuthErr.error
        _objStatiPDS.ErrorDescription = _objOAuthErr.error_description
      End Try

      Dim strKey As String = ""
      Try

        ' strKey is set before each lookup so that a missing key, which surfaces as
        ' NullReferenceException, is reported by name below. If login failed, strUrlBase is empty
        ' and each URL is just the configured value.
        strKey = "API_BookFileName"
        _strUrl_BookFileName = strUrlBase & objConfigD.DocumentElement.SelectSingleNode("/configuration/appSettings/add[@key='" & strKey & "']").Attributes.ItemOf("value").Value

        strKey = "API_SendFile"
        _strUrl_SendFile = strUrlBase & objConfigD.DocumentElement.SelectSingleNode("/configuration/appSettings/add[@key='" & strKey & "']").Attributes.ItemOf("value").Value

        strKey = "API_ImportFile"
        _strUrl_ImportFile = strUrlBase & objConfigD.DocumentElement.SelectSingleNode("/configuration/appSettings/add[@key='" & strKey & "']").Attributes.ItemOf("value").Value

        strKey = "API_MarkDocumentAsRegistered"
        _strUrl_MarkDocumentAsRegistered = strUrlBase & objConfigD.DocumentElement.SelectSingleNode("/configuration/appSettings/add[@key='" & strKey & "']").Attributes.ItemOf("value").Value

        strKey = "API_MarkDocumentAsRegisteredV3"
        _strUrl_MarkDocumentAsRegisteredV3 = strUrlBase & objConfigD.DocumentElement.SelectSingleNode("/configuration/appSettings/add[@key='" & strKey & "']").Attributes.ItemOf("value").Value

        strKey = "API_MarkDocumentAsRegisteredV4"
        _strUrl_MarkDocumentAsRegisteredV4 = strUrlBase & objConfigD.DocumentElement.SelectSingleNode("/configuration/appSettings/add[@key='" & strKey & "']").Attributes.ItemOf("value").Value

        strKey = "API_ListDocuments"
        _strUrl_ListDocument = strUrlBase & objConfigD.DocumentElement.SelectSingleNode("/configuration/appSettings/add[@key='" & strKey & "']").Attributes.ItemOf("value").Value

        strKey = "API_ListDocumentsV2_1"
        _strUrl_ListDocumentV2_1 = strUrlBase & objConfigD.DocumentElement.SelectSingleNode("/configuration/appSettings/add[@key='" & strKey & "']").Attributes.ItemOf("value").Value

        strKey = "API_ListDocumentsV3"
        _strUrl_ListDocumentV3 = strUrlBase & objConfigD.DocumentElement.SelectSingleNode("/configuration/appSettings/add[@key='" & strKey & "']").Attributes.ItemOf("value").Value

        strKey = "API_GetDocument"
        _strUrl_GetDocument = strUrlBase & objConfigD.DocumentElement.SelectSingleNode("/configuration/appSettings/add[@key='" & strKey & "']").Attributes.ItemOf("value").Value

        strKey = "API_GetDocumentV2"
        _strUrl_GetDocumentV2 = strUrlBase & objConfigD.DocumentElement.SelectSingleNode("/configuration/appSettings/add[@key='" & strKey & "']").Attributes.ItemOf("value").Value

        strKey = "API_GetDocumentV3"
        _strUrl_GetDocumentV3 = strUrlBase & objConfigD.DocumentElement.SelectSingleNode("/configuration/appSettings/add[@key='" & strKey & "']").Attributes.ItemOf("value").Value

        strKey = "API_GetXmlFileSendingState"
        _strUrl_GetXmlFileSendingState = strUrlBase & objConfigD.DocumentElement.SelectSingleNode("/configuration/appSettings/add[@key='" & strKey & "']").Attributes.ItemOf("value").Value

        strKey = "API_GetXmlFileArchiveState"
        _strUrl_GetXmlFileArchiveState = strUrlBase & objConfigD.DocumentElement.SelectSingleNode("/configuration/appSettings/add[@key='" & strKey & "']").Attributes.ItemOf("value").Value

        strKey = "API_GetReceipt"
        _strUrl_GetReceipt = strUrlBase & objConfigD.DocumentElement.SelectSingleNode("/configuration/appSettings/add[@key='" & strKey & "']").Attributes.ItemOf("value").Value

        strKey = "API_GetReceipts"
        _strUrl_GetReceipts = strUrlBase & objConfigD.DocumentElement.SelectSingleNode("/configuration/appSettings/add[@key='" & strKey & "']").Attributes.ItemOf("value").Value

        strKey = "API_ExportBook"
        _strUrl_ExportBook = strUrlBase & objConfigD.DocumentElement.SelectSingleNode("/configuration/appSettings/add[@key='" & strKey & "']").Attributes.ItemOf("value").Value

        strKey = "API_ExportBookDownload"
        _strUrl_ExportBookDownload = strUrlBase & objConfigD.DocumentElement.SelectSingleNode("/configuration/appSettings/add[@key='" & strKey & "']").Attributes.ItemOf("value").Value

        strKey = "API_ListErrors"
        _strUrl_ListErrors = strUrlBase & objConfigD.DocumentElement.SelectSingleNode("/configuration/appSettings/add[@key='" & strKey & "']").Attributes.ItemOf("value").Value

      Catch nullEx As NullReferenceException
        Throw New Exception("Chiave '" & strKey & "' non presente all'interno del file di configurazione")
      Catch ex As Exception
        Throw ex
      End Try
    Catch ex As Exception
      Throw ex
    End Try
  End Sub

  Public ReadOnly Property Authorization() As Boolean
    Get
      ' True only after a login that produced a non-empty access token and was not blocked by the
      ' CNDCEC check.
      Return (_objOAuth IsNot Nothing) AndAlso (Not String.IsNullOrEmpty(_objOAuth.access_token))
    End Get
  End Property

  Public ReadOnly Property AuthorizationError() As String
    Get
      Dim strRet As String = ""
      If _objOAuthErr IsNot Nothing AndAlso Not String.IsNullOrEmpty(_objOAuthErr.error_description) Then
        strRet = _objOAuthErr.error_description
      End If
      Return strRet
    End Get
  End Property

  Public Shared ReadOnly Property ErrorDescription() As String
    Get
      Return _errorDescription
    End Get
  End Property

  Public Shared ReadOnly Property Errors() As Boolean
    Get
      Return Not String.IsNullOrEmpty(_errorDescription)
    End Get
  End Property

  Public Shared ReadOnly Property AttachmentRemoved() As Boolean
    Get
      Return _attachmentRemoved
    End Get
  End Property

  ''' <summary>
  ''' Restituisce il percorso dove memorizzare il file di libro
  ''' </summary>
  ''' <param name="objSeller"></param>
  ''' <returns></returns>
  Public Function BookFileName(objSeller As Person_Type) As ResponseAPI_Type(Of String)
    Dim strJsonFields As String = _GetRequest(Of Person_Type)(objSeller, _strUrl_BookFileName)

    Dim objResponse As ResponseAPI_Type(Of String) = DirectCast(_Json_Deserialize(New Object() {strJsonFields, GetType(ResponseAPI_Type(Of String))}), ResponseAPI_Type(Of String))
    Return objResponse
  End Function

  ''' <summary>
  ''' Invia un file al servizio di recapito di SDI.
  ''' L'invio è consentito solo se il soggetto è abilitato al formato di trasmissione del file.
  ''' </summary>
  ''' <param name="objRequest"></param>
  ''' <returns></returns>
  Public Function SendFile(objRequest As SendInvoiceFileRequest_Type) As ResponseAPI_Type(Of SendInvoiceFileResponse_v1_Type)
    ' States that failed to load block the send, and their stored error is returned instead.
    If Not _objStatiPDS.Success Then
      Dim objResponse As New ResponseAPI_Type(Of SendInvoiceFileResponse_v1_Type)
      objResponse.success = False
      objResponse.Error = New ResponseAPIErr_Type
      objResponse.Error.error = _objStatiPDS.Error
      objResponse.Error.error_description = _objStatiPDS.ErrorDescription

      Return objResponse
    End If

    ' An empty format leaves sending allowed; it means the file could not be unpacked or read, or
    ' had no FormatoTrasmissione. Otherwise FPA12 files are checked against StatoPA and every
    ' other format against StatoB2B, and only the value 2 lets the request through.
    Dim bolCanSend As Boolean = True
    Dim strFileFormat As String = _GetFileFormat(objRequest)
    If strFileFormat.Length > 0 Then
      If strFileFormat = FormatoTrasmissioneType.FPA12.ToString Then
        bolCanSend = (_objStatiPDS.StatoPA = 2)
      Else
        bolCanSend = (_objStatiPDS.StatoB2B = 2)
      End If
    End If
    If bolCanSend Then
      'Aggiunge il tag per ricavare il qsta di provenienza
      If objRequest.AdditionalInfo Is Nothing Then
        objRequest.AdditionalInfo = New Dictionary(Of String, String)
      End If
      ' Dictionary.Add throws if "Origin" is already present, so a request that already carries
      ' that key, or is sent a second time, fails here.
      objRequest.AdditionalInfo.Add("Origin", "Interop")
      Dim strJsonFields As String = _GetRequest(Of SendInvoiceFileRequest_Type)(objRequest, _strUrl_SendFile)

      Return DirectCast(_Json_Deserialize(New Object() {strJsonFields, GetType(ResponseAPI_Type(Of SendInvoiceFileResponse_v1_Type))}), ResponseAPI_Type(Of SendInvoiceFileResponse_v1_Type))
    Else
      Dim objResponse As New ResponseAPI_Type(Of SendInvoiceFileResponse_v1_Type)
      objResponse.success = False
      objResponse.Error = New ResponseAPIErr_Type
      objResponse.Error.error = "Invio non consentito"
      objResponse.Error.error_description = "Il soggetto non è abilitato all'invio delle fatture " & strFileFormat
      Return objResponse
    End If
  End Function


  ''' <summary>
  ''' Invia un file al servizio di recapito di SDI già firmato elettronicamente
  ''' </summary>
  ''' <param name="objRequest"></param>
  ''' <returns></returns>
  Public Function ImportFile(objRequest As ImportInvoiceFileRequest_Type) As ResponseAPI_Type(Of ImportInvoiceFileResponse_Type)
    If Not _objStatiPDS.Success Then
      Dim objResponse As New ResponseAPI_Type(Of ImportInvoiceFileResponse_Type)
      objResponse.success = False
      objResponse.Error = New ResponseAPIErr_Type
      objResponse.Error.error = _objStatiPDS.Error
      objResponse.Error.error_description = _objStatiPDS.ErrorDescription

      Return objResponse
    End If

    Dim bolCanSend As Boolean = True
    Dim strFileFormat As String = _GetFileFormat(objRequest)
    If strFileFormat.Length > 0 Then
      If strFileFormat = FormatoTrasmissioneType.FPA12.ToString Then
        bolCanSend = (_objStatiPDS.StatoPA = 2)
      Else
        bolCanSend = (_objStatiPDS.StatoB2B = 2)
      End If
    End If
    If bolCanSend Then
      'Aggiunge il tag per ricavare il qsta di provenienza
      If objRequest.AdditionalInfo Is Nothing Then
        objRequest.AdditionalInfo = New Dictionary(Of String, String)
      End If
      ' Same rule as SendFile: a request that already has "Origin" throws here.
      objRequest.AdditionalInfo.Add("Origin", "Interop")
      Dim strJsonFields As String = _GetRequest(Of ImportInvoiceFileRequest_Type)(objRequest, _strUrl_ImportFile)

      Return DirectCast(_Json_Deserialize(New Object() {strJsonFields, GetType(ResponseAPI_Type(Of ImportInvoiceFileResponse_Type))}), ResponseAPI_Type(Of ImportInvoiceFileResponse_Type))
    Else
      Dim objResponse As New ResponseAPI_Type(Of ImportInvoiceFileResponse_Type)
      objResponse.success = False
      objResponse.Error = New ResponseAPIErr_Type
      objResponse.Error.error = "Invio non consentito"
      objResponse.Error.error_description = "Il soggetto non è abilitato all'invio delle fatture " & strFileFormat
      Return objResponse
    End If
  End Function


  ''' <summary>
  ''' Permette di indicare come letto un documento (inviato dopo la data in input) precedentemente letto.
  ''' Solo il primo di un gruppo approvato viene marcato come letto.
  ''' </summary>
  ''' <param name="aobjMarks"></param>
  ''' <returns></returns>
  Public Function MarkDocumentAsRegistered(aobjMarks() As MarkFileIdentifier_TypeV2) As ResponseAPI_Type(Of Boolean)
    Dim strJsonFields As String = _GetRequest(Of MarkFileIdentifier_TypeV2())(aobjMarks, _strUrl_MarkDocumentAsRegistered)

    Dim objResponse As ResponseAPI_Type(Of Boolean) = DirectCast(_Json_Deserialize(New Object() {strJsonFields, GetType(ResponseAPI_Type(Of Boolean))}), ResponseAPI_Type(Of Boolean))

    Return objResponse
  End Function

  ''' <summary>
  ''' Permette di indicare come letto un documento (inviato dopo la data in input) precedentemente letto.
  ''' Solo il primo di un gruppo approvato viene marcato come letto.
  ''' V3
  ''' </summary>
  ''' <param name="aobjMarks"></param>
  ''' <returns></returns>
  Public Function MarkDocumentAsRegisteredV3(aobjMarks() As MarkFileIdentifier_TypeV3) As ResponseAPI_Type(Of Boolean)
    Dim strJsonFields As String = _GetRequest(Of MarkFileIdentifier_TypeV3())(aobjMarks, _strUrl_MarkDocumentAsRegisteredV3)
    Dim objResponse As ResponseAPI_Type(Of Boolean) = DirectCast(_Json_Deserialize(New Object() {strJsonFields, GetType(ResponseAPI_Type(Of Boolean))}), ResponseAPI_Type(Of Boolean))
    Return objResponse
  End Function

  ''' <summary>
  ''' Permette di indicare come letto un documento (inviato dopo la data in input) precedentemente letto.
  ''' Solo il primo di un gruppo approvato viene marcato come letto.
  ''' v4
  ''' </summary>
  ''' <param name="aobjMarks"></param>
  ''' <returns></returns>
  Public Function MarkDocumentAsRegisteredV4(aobjMarks() As MarkFileIdentifier_TypeV4) As ResponseAPI_Type(Of Boolean)
    Dim strJsonFields As String = _GetRequest(Of MarkFileIdentifier_TypeV4())(aobjMarks, _strUrl_MarkDocumentAsRegisteredV4)
    Dim objResponse As ResponseAPI_Type(Of Boolean) = DirectCast(_Json_Deserialize(New Object() {strJsonFields, GetType(ResponseAPI_Type(Of Boolean))}), ResponseAPI_Type(Of Boolean))
    Return objResponse
  End Function

  ''' <summary>
  ''' Restituisce la lista dei files associati al profilo del cliente ad ogni richiamo restituisce un lotto di max “BatchSize” files
  ''' </summary>
  ''' <param name="objSeller"></param>
  ''' <returns></returns>
  Public Function ListDocuments(objSeller As ListFilesRequest_Type) As ResponseAPI_Type(Of ListFilesResponse_Type)
    Dim strJsonFields As String = _GetRequest(Of ListFilesRequest_Type)(objSeller, _strUrl_ListDocument)

    Dim objResponse As ResponseAPI_Type(Of ListFilesResponse_Type) = DirectCast(_Json_Deserialize(New Object() {strJsonFields, GetType(ResponseAPI_Type(Of ListFilesResponse_Type))}), ResponseAPI_Type(Of ListFilesResponse_Type))
    Return objResponse
  End Function


  ''' <summary>
  ''' Restituisce la lista dei files associati al profilo del cliente ad ogni richiamo restituisce un lotto di max “BatchSize” files
  ''' </summary>
  ''' <param name="objSeller"></param>
  ''' <returns></returns>
  Public Function ListDocumentsV2_1(objSeller As ListFilesRequest_Type) As ResponseAPI_Type(Of ListFilesResponse_TypeV3)
    Dim strJsonFields As String = _GetRequest(Of ListFilesRequest_Type)(objSeller, _strUrl_ListDocumentV2_1)

    Dim objResponse As ResponseAPI_Type(Of ListFilesResponse_TypeV3) = DirectCast(_Json_Deserialize(New Object() {strJsonFields, GetType(ResponseAPI_Type(Of ListFilesResponse_TypeV3))}), ResponseAPI_Type(Of ListFilesResponse_TypeV3))
    Return objResponse
  End Function

  ''' <summary>
  ''' Restituisce la lista dei files associati al profilo del cliente ad ogni richiamo restituisce un lotto di max “BatchSize” files
  ''' </summary>
  ''' <param name="objSeller"></param>
  ''' <returns></returns>
  Public Function ListDocumentsV3(objSeller As ListFilesRequest_TypeV3) As ResponseAPI_Type(Of ListFilesResponse_TypeV3)
    Dim strJsonFields As String = _GetRequest(Of ListFilesRequest_TypeV3)(objSeller, _strUrl_ListDocumentV3)

    Dim objResponse As ResponseAPI_Type(Of ListFilesResponse_TypeV3) = DirectCast(_Json_Deserialize(New Object() {strJsonFields, GetType(ResponseAPI_Type(Of ListFilesResponse_TypeV3))}), ResponseAPI_Type(Of ListFilesResponse_TypeV3))
    Return objResponse
  End Function


  ''' <summary>
  ''' Restituisce il contenuto del file indicato in ingresso
  ''' </summary>
  ''' <returns></returns>
  Public Function GetDocument(objIdentifier As FileIdentifier_Type) As ResponseAPI_Type(Of String)
    Dim strJsonFields As String = _GetRequest(Of FileIdentifier_Type)(objIdentifier, _strUrl_GetDocument)
    Dim objResponse As ResponseAPI_Type(Of String) = Nothing
    objResponse = DirectCast(_Json_Deserialize(New Object() {strJsonFields, GetType(ResponseAPI_Type(Of String))}), ResponseAPI_Type(Of String))
    ' Only successful responses are decoded; error responses keep Data as received.
    If objResponse.success Then
      'il contenuto è espresso in base64 e trattato dopo il conoscitore
      objResponse.Data = _ConvertFromBase64String(objResponse.Data)
    End If
    Return objResponse
  End Function

  ''' <summary>
  ''' Restituisce il contenuto del file indicato in ingresso
  ''' V2 con contenuto e attachment
  ''' </summary>
  ''' <returns></returns>
  Public Function GetDocumentV2(objIdentifier As FileIdentifier_TypeV2) As ResponseAPI_Type(Of String)
    Dim strJsonFields As String = _GetRequest(Of FileIdentifier_TypeV2)(objIdentifier, _strUrl_GetDocumentV2)
    Dim objResponse As ResponseAPI_Type(Of String) = Nothing
    objResponse = DirectCast(_Json_Deserialize(New Object() {strJsonFields, GetType(ResponseAPI_Type(Of String))}), ResponseAPI_Type(Of String))
    If objResponse.success Then
      'il contenuto è espresso in base64 e trattato dopo il conoscitore
      objResponse.Data = _ConvertFromBase64String(objResponse.Data)
    End If
    Return objResponse
  End Function

  ''' <summary>
  ''' Restituisce il contenuto del file indicato in ingresso
  ''' v3
  ''' </summary>
  ''' <returns></returns>
  Public Function GetDocumentV3(objIdentifier As FileIdentifier_TypeV3) As ResponseAPI_Type(Of FileIdentifierResponseEntry_TypeV3)
    Dim strJsonFields As String = _GetRequest(Of FileIdentifier_TypeV3)(objIdentifier, _strUrl_GetDocumentV3)
    Dim objResponse As ResponseAPI_Type(Of FileIdentifierResponseEntry_TypeV3) = Nothing
    objResponse = DirectCast(_Json_Deserialize(New Object() {strJsonFields, GetType(ResponseAPI_Type(Of FileIdentifierResponseEntry_TypeV3))}), ResponseAPI_Type(Of FileIdentifierResponseEntry_TypeV3))
    ' Only Content is decoded; the other members of the entry are returned as received.
    If objResponse.success Then
      'il contenuto è espresso in base64 e trattato dopo il conoscitore
      objResponse.Data.Content = _ConvertFromBase64String(objResponse.Data.Content)
    End If
    Return objResponse
  End Function

  ''' <summary>
  ''' Restituisce un dizionario dei messaggi inviati a SDI
  ''' Puo essere utilizzato su un xml marcato in sending, sent o fault o delivered
  ''' </summary>
  ''' <returns></returns>
  Public Function GetXmlFileSendingState(objIdentifier As FileIdentifier_Type) As ResponseAPI_Type(Of XmlFileStateResult_Type)
    Dim strJsonFields As String = _GetRequest(Of FileIdentifier_Type)(objIdentifier, _strUrl_GetXmlFileSendingState)
    Dim objResponse As ResponseAPI_Type(Of XmlFileStateResult_Type) = DirectCast(_Json_Deserialize(New Object() {strJsonFields, GetType(ResponseAPI_Type(Of XmlFileStateResult_Type))}), ResponseAPI_Type(Of XmlFileStateResult_Type))
    Return objResponse
  End Function

  ''' <summary>
  ''' Restituisce un dizionario dei messaggi inviati a SDI e la lista degli errori se presenti
  ''' Puo essere utilizzato su una fatture in invio alla conservazione (stati passibili: sent, delivered)
  ''' </summary>
  ''' <returns></returns>
  Public Function GetXmlFileArchiveState(objIdentifier As FileIdentifier_Type) As ResponseAPI_Type(Of FileArchiveStateResult_Type)
    Dim strJsonFields As String = _GetRequest(Of FileIdentifier_Type)(objIdentifier, _strUrl_GetXmlFileArchiveState)
    Dim objResponse As ResponseAPI_Type(Of FileArchiveStateResult_Type) = DirectCast(_Json_Deserialize(New Object() {strJsonFields, GetType(ResponseAPI_Type(Of FileArchiveStateResult_Type))}), ResponseAPI_Type(Of FileArchiveStateResult_Type))
    Return objResponse
  End Function


  ''' <summary>
  ''' Restituisce la ricevuta collegata al file elettronico identificato in ingresso
  ''' </summary>
  ''' <returns></returns>
  Public Function GetReceipt(objIdentifier As FileIdentifier_Type) As ResponseAPI_Type(Of String)
    Dim strJsonFields As String = _GetRequest(Of FileIdentifier_Type)(objIdentifier, _strUrl_GetReceipt)
    Dim objResponse As ResponseAPI_Type(Of String) = Nothing
    objResponse = DirectCast(_Json_Deserialize(New Object() {strJsonFields, GetType(ResponseAPI_Type(Of String))}), ResponseAPI_Type(Of String))
    If objResponse.success Then
      'il contenuto è espresso in base64 e trattato dopo il conoscitore
      objResponse.Data = _ConvertFromBase64String(objResponse.Data)
    End If
    Return objResponse
  End Function

  ''' <summary>
  ''' Restituisce le ricevute collegate al file elettronico identificato in ingresso
  ''' </summary>
  ''' <returns></returns>
  Public Function GetReceipts(objIdentifier As FileIdentifier_Type) As ResponseListAPI_Type(Of GetReceiptsResponseEntry_Type)
    Dim strJsonFields As String = _GetRequest(Of FileIdentifier_Type)(objIdentifier, _strUrl_GetReceipts)
    Dim objResponse As ResponseListAPI_Type(Of GetReceiptsResponseEntry_Type) = Nothing
    objResponse = DirectCast(_Json_Deserialize(New Object() {strJsonFields, GetType(ResponseListAPI_Type(Of GetReceiptsResponseEntry_Type))}), ResponseListAPI_Type(Of GetReceiptsResponseEntry_Type))
    If objResponse.success Then
      'il contenuto è espresso in base64 e trattato dopo il conoscitore
      For Each prgItem As GetReceiptsResponseEntry_Type In objResponse.Data
        prgItem.Content = _ConvertFromBase64String(prgItem.Content)
      Next
    End If
    Return objResponse
  End Function

  ''' <summary>
  ''' Restituisce la definizione degli stati delle PDS
  ''' </summary>
  ''' <returns></returns>
  Public Function GetStatiPDS() As ResponseAPI_Type(Of StatiPDS_Response)
    Dim retStati As New ResponseAPI_Type(Of StatiPDS_Response)
    If Not _objStatiPDS.Success Then
      retStati.success = False
      retStati.Error = New ResponseAPIErr_Type
      retStati.Error.error = _objStatiPDS.Error
      retStati.Error.error_description = _objStatiPDS.ErrorDescription
      Return retStati
    Else
      retStati.success = True
      ' The states object is handed out by reference, so changes made by the caller reach this
      ' instance.
      retStati.Data = DirectCast(_objStatiPDS, StatiPDS_Response)
      Return retStati
    End If
  End Function

  ''' <summary>
  ''' Richiesta export per preparare il libro
  ''' </summary>
  ''' <returns></returns>
  Public Function ExportBook(objRequestExportBook As ExportBookRequest_Type) As ResponseAPI_Type(Of String)
    Dim strJsonFields As String = Nothing

    ' Year and month go into the query string unchanged, and KeepAlive is always off here. A
    ' non-success status throws WebException straight to the caller, without the error body that
    ' _GetRequest adds.
    Dim objHttpReq As HttpWebRequest = CType(WebRequest.Create(_strUrl_ExportBook & "?year=" & objRequestExportBook.Year & "&month=" & objRequestExportBook.Month), Net.HttpWebRequest)
    objHttpReq.Method = "GET"
    objHttpReq.Headers.Add("Authorization", String.Format("Bearer {0}", _objOAuth.access_token))
    'Disabilita la connessione persistente che esaurisce in breve tempo le porte disponibili sul IIS per le exe lanciate come app console su server
    objHttpReq.KeepAlive = False

    Dim objRetAPI As ResponseAPI_Type(Of String) = Nothing
    Using objHttpResp As Net.HttpWebResponse = CType(objHttpReq.GetResponse(), Net.HttpWebResponse)
      Using objStreamReader As New StreamReader(objHttpResp.GetResponseStream())
        strJsonFields = objStreamReader.ReadToEnd()
        objRetAPI = CType(_Json_Deserialize(New Object() {strJsonFields, GetType(ResponseAPI_Type(Of String))}), ResponseAPI_Type(Of String))
      End Using
    End Using

    Return objRetAPI
  End Function

  ''' <summary>
  ''' Richiesta di download del libro 
  ''' </summary>
  ''' <returns></returns>
  Public Function ExportDownload(objRequestExportDownload As ExportDownloadRequest_Type) As ResponseAPI_Type(Of ExportDownloadResponse_Type)
    Dim strJsonFields As String = Nothing

    ' bookingid is appended directly, so the configured URL must end where the id belongs.
    Dim objHttpReq As HttpWebRequest = CType(WebRequest.Create(_strUrl_ExportBookDownload & objRequestExportDownload.bookingid), Net.HttpWebRequest)
    objHttpReq.Method = "GET"
    objHttpReq.Headers.Add("Authorization", String.Format("Bearer {0}", _objOAuth.access_token))
    'Disabilita la connessione persistente che esaurisce in breve tempo le porte disponibili sul IIS per le exe lanciate come app console su server
    objHttpReq.KeepAlive = False

    Dim objRetAPI As ResponseAPI_Type(Of ExportDownloadResponse_Type) = Nothing
    Using objHttpResp As Net.HttpWebResponse = CType(objHttpReq.GetResponse(), Net.HttpWebResponse)
      Using objStreamReader As New StreamReader(objHttpResp.GetResponseStream())
        strJsonFields = objStreamReader.ReadToEnd()
        objRetAPI = CType(_Json_Deserialize(New Object() {strJsonFields, GetType(ResponseAPI_Type(Of ExportDownloadResponse_Type))}), ResponseAPI_Type(Of ExportDownloadResponse_Type))
      End Using
    End Using

    Return objRetAPI
  End Function

  ''' <summary>
  ''' Ritorna i file in errore sul certo periodo (trmssn_errors)
  ''' </summary>
  ''' <param name="objRequest"></param>
  ''' <returns></returns>
  Public Function ListErrors(objRequest As ListErrorsRequest_Type) As ResponseAPI_Type(Of ListErrorsResponse_Type)
    Dim strJsonFields As String = _GetRequest(Of ListErrorsRequest_Type)(objRequest, _strUrl_ListErrors)

    Dim objResponse As ResponseAPI_Type(Of ListErrorsResponse_Type) = DirectCast(_Json_Deserialize(New Object() {strJsonFields, GetType(ResponseAPI_Type(Of ListErrorsResponse_Type))}), ResponseAPI_Type(Of ListErrorsResponse_Type))
    Return objResponse
  End Function

#Region " Metodi array privati "
  Private Function _Json_Deserialize(aobjArgs() As Object) As Object
    Return _objDeserializeMethodObject.Invoke(Nothing, aobjArgs)
  End Function


  Private Function _Json_Serialize(aobjArgs() As Object) As Object
    Return _objSerializeMethodObject.Invoke(Nothing, aobjArgs)
  End Function
#End Region

#Region "Funzioni HTTP"
  Private Function _GetRequest(Of T)(aParam As T, strHttpReq As String, Optional bolIsLOGIN As Boolean = False) As String
    Dim strRet As String = ""
    Dim objHttpResp As Net.HttpWebResponse = Nothing

    Try
      If aParam Is Nothing Then Throw New Exception("Il parametro passato risulta NULLO")

      Dim bytData As Byte() = Nothing
      Dim objHttpReq As HttpWebRequest = Nothing

      objHttpReq = CType(HttpWebRequest.Create(strHttpReq), HttpWebRequest)
      objHttpReq.CookieContainer = New CookieContainer()
      'Disabilita la connessione persistente che esaurisce in breve tempo le porte disponibili sul IIS per le exe lanciate come app console su server
      If Not _boolKeepAliveConnection Then
        objHttpReq.KeepAlive = False
      End If

      objHttpReq.Method = "POST"

      ' Login calls post their form text as-is with no bearer token. Every other call serializes
      ' aParam to JSON and needs the access token from login.
      If bolIsLOGIN Then
        objHttpReq.ContentType = "text/plain"
        bytData = Encoding.Default.GetBytes(aParam.ToString())
      Else
        objHttpReq.Headers.Add(HttpRequestHeader.Authorization, String.Format("Bearer {0}", _objOAuth.access_token))
        objHttpReq.Accept = "application/json"
        objHttpReq.ContentType = "application/json"
        bytData = Encoding.UTF8.GetBytes(_Json_Serialize(New Object() {aParam}).ToString())
      End If
      ' ContentLength must be set before GetRequestStream; it counts the encoded bytes that are
      ' then written.
      objHttpReq.ContentLength = bytData.Length
      Using objReq As System.IO.Stream = objHttpReq.GetRequestStream()
        objReq.Write(bytData, 0, bytData.Length)
      End Using

      ' Error statuses make GetResponse throw WebException, which is handled below. Any other
      ' non-200 success code returns an empty string.
      objHttpResp = CType(objHttpReq.GetResponse(), Net.HttpWebResponse)

      'Restituisce il contenuto della response soltanto quando il risultato è 200
      If objHttpResp.StatusCode = Net.HttpStatusCode.OK Then
        ' Gets the character encoding for this Response.
        Dim objEncoding As Encoding = Encoding.Default
        ' ContentEncoding is tried before CharacterSet. A value such as "gzip" is not a character
        ' set, so GetEncoding throws and the loop moves on; if neither value resolves,
        ' Encoding.Default stays.
        For Each strCharSetName As String In {objHttpResp.ContentEncoding, objHttpResp.CharacterSet}
          If String.IsNullOrEmpty(strCharSetName) Then Continue For
          Try
            objEncoding = Encoding.GetEncoding(strCharSetName)
            Exit For
          Catch ex As Exception
            objEncoding = Encoding.Default
          End Try
        Next
        Using receiveStream As Stream = objHttpResp.GetResponseStream()
          Using objReader As New StreamReader(receiveStream, objEncoding)
            strRet = objReader.ReadToEnd()
          End Using
        End Using
      End If
    Catch webEx As System.Net.WebException
      Throw _EndByWebException(webEx, bolIsLOGIN)
    Catch ex As Exception
      Throw ex
    Finally
      If objHttpResp IsNot Nothing Then
        objHttpResp.Close()
      End If
    End Try

    Return strRet
  End Function

  Private Function _EndByWebException(objEx As System.Net.WebException, bolIsLOGIN As Boolean) As Exception
    'Decodifico l'errore restituito dal web service tramite la variabile di output (in json)
    Dim isLogin As Boolean = True
    Dim strMsg As String = objEx.Message
    If objEx.Response IsNot Nothing Then
      Dim strError As String = ""
      Dim objStream As Stream = objEx.Response.GetResponseStream()
      Dim sr As New StreamReader(objStream, Encoding.UTF8)
      strError = sr.ReadToEnd()
      sr.Close()
      objEx.Response.Close()

      'NOTA: se è una LOGIN il contenuto della risposta sostituisce il messaggio,
      'altrimenti viene concatenato al messaggio per ulteriori informazioni
      Select Case isLogin
        ' isLogin is always True, so this branch runs exactly when bolIsLOGIN is True. Login
        ' errors take the response body as the whole message; other errors append it after the
        ' status message.
        Case bolIsLOGIN
          If Not String.IsNullOrEmpty(strError) Then
            strMsg = strError
          End If
        Case Else
          If Not String.IsNullOrEmpty(strError) Then
            strMsg &= vbCrLf & " " & strError
          End If
      End Select
    End If
    Return New Exception(strMsg)
  End Function
#End Region

#Region "Lettura Fattura PA (Fatture SDI)"
  ''' <summary>
  ''' Legge da un file XML o da un testo XML una struttura FatturaElettronica
  ''' </summary>
  ''' <param name="invoiceType"></param>
  ''' <param name="xmlType"></param>
  ''' <param name="xmlData"></param>
  ''' <param name="xmlSerialize">
  ''' Serve a velocizzare la creazione dell'oggetto. 
  ''' Se il chiamante deve chiamare in successione questo metodo per creare una lista di options, 
  ''' per una migliore performance deve creare e passare a questo metodo un XmlSerializer.
  ''' </param>
  ''' <returns></returns>
  Public Shared Function ReadFatturaXml(invoiceType As InvoiceType, xmlType As XmlDataType, xmlData As String, Optional ByRef xmlSerialize As XmlSerializer = Nothing) As Object
    Dim retVal As Object = Nothing
    Dim strAttribute As String = String.Empty
    Dim strNamespace As String = String.Empty
    Dim strXml As String = String.Empty
    Dim objInvoiceType As Type

    Select Case invoiceType
      Case InvoiceType.Normal
        strAttribute = INVOICE_NORMAL_ATTRIBUTE
        strNamespace = INVOICE_NORMAL_NAMESPACE
        objInvoiceType = GetType(RALNELIA.B2B.Library.InvoicingBaseTypes.FatturaPA.FatturaElettronicaType)
      Case InvoiceType.Simplified
        strAttribute = INVOICE_SIMPLIFIED_ATTRIBUTE
        strNamespace = INVOICE_SIMPLIFIED_NAMESPACE
        objInvoiceType = GetType(RALNELIA.B2B.Library.InvoicingBaseTypes.FatturaSemplificata.FatturaElettronicaType)
      Case Else
        ' An unknown invoice type clears the caller's serializer and returns Nothing.
        xmlSerialize = Nothing
        Return retVal
    End Select

    If xmlSerialize Is Nothing Then
      Dim objXmlAttr As New XmlRootAttribute(strAttribute)
      objXmlAttr.Namespace = strNamespace
      xmlSerialize = New XmlSerializer(objInvoiceType, objXmlAttr)
    End If

    ' Any other XmlDataType leaves strXml empty, so every step fails to parse.
    Select Case xmlType
      Case XmlDataType.FromFile
        strXml = File.ReadAllText(xmlData, Encoding.UTF8)
      Case XmlDataType.FromText
        strXml = xmlData
    End Select

    ' Reset before the attempts so both values describe only this call.
    _errorDescription = String.Empty
    _attachmentRemoved = False

    Dim objXmlReader As Xml.XmlReader = Nothing
    ' Up to three attempts are made. Step 1 uses the given or new serializer, step 2 a serializer
    ' that ignores Allegati, and step 3 that same serializer on text with the attachment block
    ' removed. Each step opens a new reader over the string. Errors from every failed step
    ' accumulate in _errorDescription, and if all three fail the result is Nothing.
    For intStep As Integer = 1 To 3
      'Prepara la classe XmlReader da passare al metodo Deserialize della classe XmlSerializer
      objXmlReader = Xml.XmlReader.Create(New StringReader(strXml))
      If objXmlReader IsNot Nothing Then
        Try
          'Il metodo Deserialize della classe XmlSerializer converte la classe byte() in file
          If intStep = 2 Then
            'Crea un nuovo serializzatore che ignora l'oggetto di tipo byte() in presenza di allegati
            'non conformi
            Dim objXmlAttrOver As New XmlAttributes()
            objXmlAttrOver.XmlIgnore = True
            Dim objXmlAttrOVerList As New XmlAttributeOverrides()
            objXmlAttrOVerList.Add(objInvoiceType, "Allegati", objXmlAttrOver)
            ' xmlSerialize is ByRef, so the caller gets back this Allegati-ignoring serializer and
            ' reuses it on later calls.
            xmlSerialize = New XmlSerializer(objInvoiceType, objXmlAttrOVerList)
          End If
          retVal = xmlSerialize.Deserialize(objXmlReader)
          'Dichiara eventuale allegato rimosso
          _attachmentRemoved = (intStep >= 2)
          Exit For
        Catch ex As Exception
          _errorDescription &= "Step " & intStep.ToString() & " - Error: " & ex.Message & vbNewLine
          If intStep = 2 Then
            Try
              ' Step 2 failed, so the attachment block is cut out of the text before step 3. InStr
              ' is 1-based: if "<Allegati>" starts at position 101, the head keeps the first 100
              ' characters. The foot starts at the 0-based index of "</FatturaElettronicaBody>",
              ' so that closing tag survives. Everything between the first "<Allegati>" and the
              ' first body close is removed, including any element after the attachments in that
              ' body. If there is no "<Allegati>", InStr returns 0, Substring throws, and step 3
              ' reparses the unchanged text.
              Dim intStart As Integer = InStr(strXml, "<Allegati>", CompareMethod.Text)
              Dim intEnd As Integer = InStr(strXml, "</FatturaElettronicaBody>", CompareMethod.Text)
              Dim strHead As String = strXml.Substring(0, intStart - 1)
              Dim strFoot As String = strXml.Substring(intEnd - 1, strXml.Length - intEnd + 1)
              strXml = strHead & strFoot

            Catch exAtt As Exception
              _errorDescription &= "Step " & intStep.ToString() & "A - Error: " & exAtt.Message & vbNewLine
            End Try
          End If
          retVal = Nothing
        Finally
          objXmlReader.Close()
        End Try
      End If
    Next
    Return retVal
  End Function


  ''' <summary>
  ''' Two attempts on the same text: first the given or new serializer, then a local one ignoring
  ''' Allegati on FatturaElettronicaBodyType. The caller's serializer is never replaced, failures
  ''' are not written to _errorDescription, and the result is Nothing if both fail.
  ''' </summary>
  Public Shared Function ReadXml(strFileNameXml As String, Optional ByRef objXmlSer As XmlSerializer = Nothing) As FatturaElettronicaType
    _errorDescription = String.Empty
    Dim objRet As RALNELIA.B2B.Library.InvoicingBaseTypes.FatturaPA.FatturaElettronicaType = Nothing

    If objXmlSer Is Nothing Then
      Dim objXmlAttr As New XmlRootAttribute(INVOICE_NORMAL_ATTRIBUTE)
      objXmlAttr.Namespace = INVOICE_NORMAL_NAMESPACE
      objXmlSer = New XmlSerializer(GetType(RALNELIA.B2B.Library.InvoicingBaseTypes.FatturaPA.FatturaElettronicaType), objXmlAttr)
    End If

    Dim strXml As String = ""
    'Legge tutto il contenuto del file in una variabile prima di commentare tale operazione si segnala che
    'per XML che supera i 100 MB la deserializzazione va in errore
    strXml = File.ReadAllText(strFileNameXml, Encoding.UTF8)

    Dim objXmlReader As Xml.XmlReader = Nothing
    'Prepara la classe XmlReader da passare al metodo Deserialize della classe XmlSerializer
    '(che segue l'istruzione il metodo Deserialize della classe XmlSerializer converte la classe
    'byte() in file)
    objXmlReader = Xml.XmlReader.Create(New StringReader(strXml))
    If objXmlReader IsNot Nothing Then
      For intStep As Integer = 1 To 2
        Try
          If intStep = 1 Then
            objRet = DirectCast(objXmlSer.Deserialize(objXmlReader), FatturaElettronicaType)
          Else
            objXmlReader.Close()
            ' The failed first attempt has consumed the reader, so a fresh one over the same
            ' string is needed.
            objXmlReader = Xml.XmlReader.Create(New StringReader(strXml))
            'Crea un nuovo serializzatore che ignora l'oggetto di tipo byte() in presenza di allegati
            'non conformi
            Dim objXmlAttrOver As New XmlAttributes()
            objXmlAttrOver.XmlIgnore = True
            Dim objXmlAttrOVerList As New XmlAttributeOverrides()
            objXmlAttrOVerList.Add(GetType(FatturaElettronicaBodyType), "Allegati", objXmlAttrOver)
            Dim objXmlSerAllegati As New XmlSerializer(GetType(RALNELIA.B2B.Library.InvoicingBaseTypes.FatturaPA.FatturaElettronicaType), objXmlAttrOVerList)
            objRet = DirectCast(objXmlSerAllegati.Deserialize(objXmlReader), FatturaElettronicaType)
          End If
          Exit For
        Catch ex As Exception
          'Se si fa ricorso all'ELSE allora non ha funzionato neanche con lo switch degi allegati
          objRet = Nothing
        End Try
      Next
      objXmlReader.Close()
    End If
    Return objRet
  End Function

  ''' <summary>
  ''' Same two-step read as ReadXml, for the simplified schema and bridator body type.
  ''' </summary>
  Public Shared Function ReadXmlSemplificata(strFileNameXml As String, Optional ByRef objXmlSer As XmlSerializer = Nothing) As RALNELIA.B2B.Library.InvoicingBaseTypes.FatturaSemplificata.FatturaElettronicaType
    _errorDescription = String.Empty
    Dim objRet As RALNELIA.B2B.Library.InvoicingBaseTypes.FatturaSemplificata.FatturaElettronicaType = Nothing

    If objXmlSer Is Nothing Then
      Dim objXmlAttr As New XmlRootAttribute(INVOICE_SIMPLIFIED_ATTRIBUTE)
      objXmlAttr.Namespace = INVOICE_SIMPLIFIED_NAMESPACE
      objXmlSer = New XmlSerializer(GetType(RALNELIA.B2B.Library.InvoicingBaseTypes.FatturaSemplificata.FatturaElettronicaType), objXmlAttr)
    End If

    Dim strXml As String = ""
    'Legge tutto il contenuto del file in una variabile prima di commentare tale operazione si segnala che
    'per XML che supera i 100 MB la deserializzazione va in errore
    strXml = File.ReadAllText(strFileNameXml, Encoding.UTF8)

    Dim objXmlReader As Xml.XmlReader = Nothing
    'Prepara la classe XmlReader da passare al metodo Deserialize della classe XmlSerializer
    '(che segue l'istruzione il metodo Deserialize della classe XmlSerializer converte la classe
    'byte() in file)
    objXmlReader = Xml.XmlReader.Create(New StringReader(strXml))
    If objXmlReader IsNot Nothing Then
      For intStep As Integer = 1 To 2
        Try
          If intStep = 1 Then
            objRet = DirectCast(objXmlSer.Deserialize(objXmlReader), RALNELIA.B2B.Library.InvoicingBaseTypes.FatturaSemplificata.FatturaElettronicaType)
          Else
            objXmlReader.Close()
            objXmlReader = Xml.XmlReader.Create(New StringReader(strXml))
            'Crea un nuovo serializzatore che ignora l'oggetto di tipo byte() in presenza di allegati
            'non conformi
            Dim objXmlAttrOver As New XmlAttributes()
            objXmlAttrOver.XmlIgnore = True
            Dim objXmlAttrOVerList As New XmlAttributeOverrides()
            objXmlAttrOVerList.Add(GetType(RALNELIA.B2B.Library.InvoicingBaseTypes.FatturaSemplificata.FatturaElettronicaBodyType), "Allegati", objXmlAttrOver)
            Dim objXmlSerAllegati As New XmlSerializer(GetType(RALNELIA.B2B.Library.InvoicingBaseTypes.FatturaSemplificata.FatturaElettronicaType), objXmlAttrOVerList)
            objRet = DirectCast(objXmlSerAllegati.Deserialize(objXmlReader), RALNELIA.B2B.Library.InvoicingBaseTypes.FatturaSemplificata.FatturaElettronicaType)
          End If
          Exit For
        Catch ex As Exception
          'Se si fa ricorso all'ELSE allora non ha funzionato neanche con lo switch degi allegati
          objRet = Nothing
        End Try
        objXmlReader.Close()
      Next
    End If
    Return objRet
  End Function
#End Region

#Region "Validazione File xml"
  ''' <summary>
  ''' Convalida il file in ingresso rispetto alla struttura dati prevista
  ''' </summary>
  ''' <param name="aobjFileContent"></param>
  ''' <returns></returns>
  Public Shared Function ValidateFile(aobjFileContent() As Byte, strFileName As String) As FileValidateResponse_Type
    ' Errors come only from the validator; _errorDescription is just cleared.
    _errorDescription = String.Empty
    Dim objResponse As New FileValidateResponse_Type

    Dim objFileValidator As New Transmitter.Validator.FileValidator

    objResponse.Result = objFileValidator.Validate(aobjFileContent, strFileName)
    objResponse.Errors = objFileValidator.Errors

    Return objResponse
  End Function
#End Region

#Region "Metodi statici"
  Public Shared Sub ViewFile(objStyle As StyleSheet_Type.Sheet_Type, strFileNameXml As String)
    _errorDescription = String.Empty
    ' Nothing passed for the Size and Point structures arrives as their default values, so size
    ' and location are zero.
    [ViewFile](objStyle, strFileNameXml, Nothing, Nothing)
  End Sub

  Public Shared Sub ViewFile(objStyle As StyleSheet_Type.Sheet_Type, strFileNameXml As String, objSize As Size, objLocation As Point)
    _errorDescription = String.Empty
    Dim objWebBrowser As New BNWebBrowser(strFileNameXml, objStyle)
    objWebBrowser.CustumStartPosition(objLocation, objSize)

    ' ShowDialog blocks the caller until the window is closed.
    objWebBrowser.ShowDialog()

  End Sub

  Public Shared Function GetBNWebBrowser(objStyle As StyleSheet_Type.Sheet_Type, strFileNameXml As String, intNumIdCurrBody As Integer) As BNWebBrowser
    _errorDescription = String.Empty
    Return GetBNWebBrowser(objStyle, strFileNameXml, intNumIdCurrBody, Nothing)
  End Function

  Public Shared Function GetBNWebBrowser(objStyle As StyleSheet_Type.Sheet_Type, strFileNameXml As String) As BNWebBrowser
    _errorDescription = String.Empty
    ' -1 is forwarded as the body index when none is given.
    Return GetBNWebBrowser(objStyle, strFileNameXml, -1, Nothing)
  End Function

  Public Shared Function GetBNWebBrowser(objStyle As StyleSheet_Type.Sheet_Type, strFileNameXml As String, intNumIdCurrBody As Integer, aobjWebBrowserStatus As Dictionary(Of String, String)) As BNWebBrowser
    _errorDescription = String.Empty
    Dim objWebBrowser As New BNWebBrowser(strFileNameXml, objStyle, intNumIdCurrBody)
    ' A saved status is applied instead of placing the window at 10,10 with bridator own size.
    If aobjWebBrowserStatus IsNot Nothing Then
      objWebBrowser.setBNWebBrowserStatus(aobjWebBrowserStatus)
    Else
      Dim objLocation As New Point(10, 10)
      Dim objSize As Size = objWebBrowser.Size
      objWebBrowser.CustumStartPosition(objLocation, objSize)
    End If

    Return objWebBrowser

  End Function

  Public Shared Sub GoToUrl(strUser As String, strPsw As String)
    _errorDescription = String.Empty
    Dim strConfigFileName As String = String.Format("{0}\EVOL-STD\ComponentiCondivisi\B2B\RALNELIA.B2B.Library.Servizi.Pres_B2BInterop.exe_COLLAUDO.config", Serv_DefBase.DbConfig.ReadDbSetting.DrivePrg)
    If Not File.Exists(strConfigFileName) Then
      'Il file di config può avere qualunque nome purchè sia stato censito nel config del DefBase
      'per questa ragione se non esiste il file appena impostato, si riprova con la versione originale del nome
      strConfigFileName = String.Format("{0}\EVOL-STD\ComponentiCondivisi\B2B\RALNELIA.B2B.Library.Servizi.Pres_B2BInterop.exe.config", Serv_DefBase.DbConfig.ReadDbSetting.DrivePrg)
    End If

    GoToUrl(strConfigFileName, strUser, strPsw)
  End Sub

  Public Shared Sub GoToUrl(strConfigFileName As String, strUser As String, strPsw As String)
    _errorDescription = String.Empty
    ' The user name and password are encrypted with the same Rijndael instance and base64-encoded
    ' before being placed in the URL fragment after "#/silent".
    Dim objCP As System.Security.Cryptography.RijndaelManaged = SHRCrypt.GetRijndaelManaged("<ENCRYPTION_KEY>")
    'Preparazione della password
    Dim bPsw() As Byte = SHRCrypt.Encrypt(Encoding.UTF8.GetBytes(strPsw), objCP)
    Dim strPsw1 As String = Convert.ToBase64String(bPsw)

    'Preparazione dell'username
    Dim bUser() As Byte = SHRCrypt.Encrypt(Encoding.UTF8.GetBytes(strUser), objCP)
    Dim strUser1 As String = Convert.ToBase64String(bUser)

    'Recupera l'url tramite file config
    Dim objConfigD As New Xml.XmlDocument()
    objConfigD.Load(strConfigFileName)
    Dim strWebUrl As String = objConfigD.DocumentElement.SelectSingleNode("/configuration/appSettings/add[@key='WEB_Url']").Attributes.ItemOf("value").Value
    Dim strURL As String = strWebUrl & "#/silent?user=" & strUser1 & "&password=" & strPsw1 & "&page=home"
    Dim objProc As New Pres_Utility.CreateProcess(strURL, Nothing, "", ProcessWindowStyle.Normal, False)
  End Sub
#End Region

#Region "Formato di trasmissione"
  Private Function _GetFileFormat(objRequest As SendInvoiceFileRequest_Type) As String
    Dim strFormat As String = String.Empty
    Dim strTempPath As String = IO.Path.GetTempPath()
    Dim strRequestFile As String = _TempFilePath(strTempPath, objRequest.filename)
    Dim strTempFile As String = strRequestFile
    Dim ex As Exception = Nothing
    Dim arrList As ArrayList = Nothing

    Try
      ' The request bytes are written under their own file name in the temp folder and unpacked
      ' there, and only the first extracted file is inspected. Any failure, including a missing
      ' FormatoTrasmissione node, is swallowed and leaves the format empty.
      File.WriteAllBytes(strTempFile, objRequest.file)
      If New Serv_Utility.GestZip().DecomprimiZip(strTempFile, True, True, strTempPath, Directory.GetDirectoryRoot(strTempPath), arrList, ex) = Serv_Utility.GestZip.enExtractResult.Extracted Then
        If Not arrList Is Nothing AndAlso arrList.Count > 0 Then
          strTempFile = arrList.Item(0).ToString
          Dim objXmlDoc As New Xml.XmlDocument
          objXmlDoc.XmlResolver = Nothing
          objXmlDoc.Load(strTempFile)
          strFormat = objXmlDoc.SelectSingleNode("//FatturaElettronicaHeader/DatiTrasmissione/FormatoTrasmissione").InnerText
        End If
      End If
    Catch oex As Exception
    Finally
      ' Extracted files and the written request file are deleted on every path, whether detection
      ' succeeded or failed.
      If Not arrList Is Nothing Then
        For Each strTempFile In arrList
          File.Delete(strTempFile)
        Next
      End If
      If File.Exists(strRequestFile) Then
        File.Delete(strRequestFile)
      End If

    End Try

    Return strFormat
  End Function

  Private Function _GetFileFormat(objRequest As ImportInvoiceFileRequest_Type) As String
    Dim strFormat As String = String.Empty
    Dim strTempPath As String = IO.Path.GetTempPath()
    Dim strRequestFile As String = _TempFilePath(strTempPath, objRequest.Filename)
    Dim strTempFile As String = strRequestFile
    Dim ex As Exception = Nothing
    Dim arrList As ArrayList = Nothing

    Try
      ' Same detection as the SendFile overload, reading the Filename and File members of the
      ' import request.
      File.WriteAllBytes(strTempFile, objRequest.File)
      If New Serv_Utility.GestZip().DecomprimiZip(strTempFile, True, True, strTempPath, Directory.GetDirectoryRoot(strTempPath), arrList, ex) = Serv_Utility.GestZip.enExtractResult.Extracted Then
        If Not arrList Is Nothing AndAlso arrList.Count > 0 Then
          strTempFile = arrList.Item(0).ToString
          Dim objXmlDoc As New Xml.XmlDocument
          objXmlDoc.XmlResolver = Nothing
          objXmlDoc.Load(strTempFile)
          strFormat = objXmlDoc.SelectSingleNode("//FatturaElettronicaHeader/DatiTrasmissione/FormatoTrasmissione").InnerText
        End If
      End If
    Catch oex As Exception
    Finally
      If Not arrList Is Nothing Then
        For Each strTempFile In arrList
          File.Delete(strTempFile)
        Next
      End If

      If File.Exists(strRequestFile) Then
        File.Delete(strRequestFile)
      End If

    End Try

    Return strFormat
  End Function

  ''' <summary>
  ''' For example, "C:\in\..\x\inv.zip" gives "inv.zip" in the temp folder.
  ''' </summary>
  Private Shared Function _TempFilePath(strTempPath As String, strFileName As String) As String
    'Usa solo il nome del file in modo che resti all'interno della cartella temporanea
    Return Path.Combine(strTempPath, Path.GetFileName(strFileName))
  End Function
#End Region

#Region "Gestione Interna"
  Private Function _ConvertFromBase64String(strInput As String) As String
    Dim objXmlDoc As New Xml.XmlDocument
    ' With no resolver, loading fetches no external DTD or entity.
    objXmlDoc.XmlResolver = Nothing
    ' Invalid base64 raises FormatException here, outside the Try. Decoded bytes that do not load
    ' as XML make the method return the original base64 text, not the decoded bytes.
    Using objMemStream As New IO.MemoryStream(Convert.FromBase64String(strInput))
      Try
        objXmlDoc.Load(objMemStream)
      Catch ex As Exception
        Return strInput
      End Try
    End Using

    'Utilizza SEMPRE il conoscitore del formato
    Dim objConoscitore As Encoding = Encoding.UTF8
    ' The declaration is forced to UTF-8 whatever the source declared. OuterXml is a .NET string,
    ' so the declared encoding only matters when the text is later written out as bytes.
    If objXmlDoc.FirstChild.NodeType = Xml.XmlNodeType.XmlDeclaration Then
      DirectCast(objXmlDoc.FirstChild, Xml.XmlDeclaration).Encoding = objConoscitore.HeaderName
    Else
      Dim objXmlFirstNode As Xml.XmlDeclaration = DirectCast(objXmlDoc.CreateNode(Xml.XmlNodeType.XmlDeclaration, "xml", ""), Xml.XmlDeclaration)
      objXmlFirstNode.Encoding = objConoscitore.HeaderName
      objXmlDoc.InsertBefore(objXmlFirstNode, objXmlDoc.FirstChild)
    End If
    Return objXmlDoc.OuterXml
  End Function


  Private Function _AssemblyResolveEventHandler(ByVal sender As Object, ByVal args As System.ResolveEventArgs) As System.Reflection.Assembly
    'Gestisce il caricamento a runtime della libreria newtonsoft.json nel caso dei programmatori se lo siano dimenticati
    'Inizia efettuando la ricerca nell'appdomain in quanto se fosse già stata caricata non dovrebbe avere...problemi

    For Each objAssemblies As Reflection.Assembly In AppDomain.CurrentDomain.GetAssemblies()
      ' An already loaded assembly whose full name contains the requested name is returned first,
      ' so no second copy is loaded.
      If objAssemblies.FullName.IndexOf(args.Name) = -1 Then
        Continue For
      End If

      'Se individua l'assembly allora lo restituisce e l'applicazione potrà proseguire
      Return objAssemblies
    Next

    'Se la libreria non è ancora caricata all'interno del dominio allora la carico a runtime
    'e restituisco la sua istanza
    Dim strAssemblyFilePath As String = args.Name.Split(New Char() {CChar(","c)})(0) & ".dll"

    ' args.Name is a display name: "Newtonsoft.Json, Culture=neutral, ..." becomes
    ' "Newtonsoft.Json.dll", looked up beside the config file.
    strAssemblyFilePath = System.IO.Path.Combine(System.IO.Path.GetDirectoryName(_strConfigFileName), strAssemblyFilePath)

    'Se il file non esiste non procedo al caricamento dell'assembly
    If Not System.IO.File.Exists(strAssemblyFilePath) Then
      ' Returning Nothing lets the runtime raise bridator normal load failure.
      Return Nothing
    End If

    'Se invece il file esiste allora lo carico e lo restituisco al programma chiamante
    Return System.Reflection.Assembly.LoadFile(strAssemblyFilePath)
  End Function
#End Region

End Class
