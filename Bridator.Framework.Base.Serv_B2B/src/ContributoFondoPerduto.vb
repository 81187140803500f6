' Logs on to a grant web service and uploads intermediary data to it, returning ResponseAPI_Type
' results. Construction reads the endpoint and the optional timeout from the XML config file and
' binds Json.NET by reflection. UploadData takes a username and token, sends them and the
' WSIntermediario as two JSON strings, and decodes the reply into a list of
' WSB2BResposeSubject_Type. Each call builds and disposes its own proxy, and the reply's Success
' flag decides the outcome.
Imports System.Reflection
Imports System.Xml
Imports System.IO

Imports RALNELIA.B2B.Library.InvoicingBaseTypes
Imports RALNELIA.B2B.Library.InvoicingBaseTypes.Contributo
Imports Bridator.Framework.Base.Serv_DefBase

''' <summary>
''' Client for the non-repayable grant service. Bridator URL comes from WS_UrlC, and it shares
''' WSTimeout and the Json.NET location with CensimentoB2B.
''' </summary>
Public Class ContributoFondoPerduto

    ''' <summary>
    ''' Same reflection binding as in CensimentoB2B: the static JsonConvert.SerializeObject(Object)
    ''' and DeserializeObject(String, Type).
    ''' </summary>
    Private _objSerializeMethodObject As MethodInfo = Nothing
    Private _objDeserializeMethodObject As MethodInfo = Nothing

    ''' <summary>
    ''' Read from the WS_UrlC key; a missing key makes _Initialize throw, because the chained
    ''' Attributes access then runs on Nothing.
    ''' </summary>
    Private _strUrl_ContributoFondoPerduto As String = ""

    ''' <summary>
    ''' In milliseconds; only values above 0 override the proxy's default.
    ''' </summary>
    Private _intTimeoutService As Integer = 0

#Region " Constructor "

    Public Sub New()

        Me._Initialize(String.Format("{0}\EVOL-STD\ComponentiCondivisi\B2B\BN.B2B.Library.Servizi.Pres_B2BInterop.exe.config", Bridator.Framework.Base.Serv_DefBase.DbConfig.ReadDbSetting.DrivePrg))

    End Sub

    Public Sub New(strConfigFileName As String)

        Me._Initialize(strConfigFileName)

    End Sub

    'inizializzo le classi pubbliche
    Private Sub _Initialize(strConfigFileName As String)

        ' ServicePointManager settings are global, so this sets TLS 1.2 for the whole process.
        System.Net.ServicePointManager.SecurityProtocol = System.Net.SecurityProtocolType.Tls12

        Dim objDocumentConfig As New System.Xml.XmlDocument
        objDocumentConfig.Load(strConfigFileName)

        'INIT JSON
        Dim objAssemblyJson As Assembly = System.Reflection.Assembly.LoadFile(String.Format("{0}\Newtonsoft.Json.dll", Path.GetDirectoryName(strConfigFileName)))
        Dim type As Type = objAssemblyJson.GetType("Newtonsoft.Json.JsonConvert")
        Me._objDeserializeMethodObject = type.GetMethod("DeserializeObject", New Type() {GetType(String), GetType(Type)})
        Me._objSerializeMethodObject = type.GetMethod("SerializeObject", New Type() {GetType(Object)})

        'leggo nel file di configurazione gli indirizzi dei WS da richiamare
        Me._strUrl_ContributoFondoPerduto = objDocumentConfig.DocumentElement.SelectSingleNode("/configuration/appSettings/add[@key='WS_UrlC']").Attributes.GetNamedItem("value").Value

        'ricavo il timeout del WS
        Dim objNode As XmlNode = objDocumentConfig.DocumentElement.SelectSingleNode("/configuration/appSettings/add[@key='WSTimeout']")
        If (Not objNode Is Nothing) Then

            Dim strValue As String = objNode.Attributes.GetNamedItem("value").Value
            ' Converts seconds to milliseconds: "20" gives 20000, and a non-numeric value gives 0.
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

        ' Declared Nothing and created inside Try, so if construction fails the Finally check
        ' finds Nothing and skips Dispose.
        Dim objService As WSContributoFondoPerdutoV4.ContributoFondoPerdutoV4 = Nothing

        Dim objResult As New ResponseAPI_Type(Of String)

        Try

            Dim objResponse As WSContributoFondoPerdutoV4.B2BResponseOfstring = Nothing

            objService = New Bridator.Framework.Base.Serv_B2B.WSContributoFondoPerdutoV4.ContributoFondoPerdutoV4

            objService.Url = _strUrl_ContributoFondoPerduto
            If _intTimeoutService > 0 Then objService.Timeout = _intTimeoutService

            ' Logon returns a B2BResponseOfstring whose Success flag, not an error flag, selects
            ' the branch.
            objResponse = objService.Logon(strUsername, strPassword)

            If Not objResponse Is Nothing Then

                With objResponse

                    ' Here OK (True) means success, the opposite of the Errore mapping in
                    ' CensimentoB2B.
                    Select Case .Success

                        Case Is = OK

                            objResult.success = True
                            ' Data holds a JSON-encoded string. Deserializing it as String
                            ' removes the JSON quoting, so a Data value of "abc" with bridator
                            ' quotes becomes abc.
                            objResult.Data = Me._Json_Deserialize(New Object() {.Data, GetType(String)})

                        Case Else

                            objResult.success = False
                            objResult.Error = New ResponseAPIErr_Type
                            ' The service's Error text becomes the description, and Data is left
                            ' unset.
                            objResult.Error.error_description = .Error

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

    'UploadData
    Public Function UploadData(strUsername As String, _
                               strToken As String, _
                               objIntermediario As Contributo.WSIntermediario) As ResponseAPI_Type(Of List(Of WSB2BResposeSubject_Type))

        Const OK As Boolean = True
        Const KO As Boolean = False

        Dim objService As WSContributoFondoPerdutoV4.ContributoFondoPerdutoV4 = Nothing

        Dim objResult As New ResponseAPI_Type(Of List(Of WSB2BResposeSubject_Type))

        Try

            objService = New Bridator.Framework.Base.Serv_B2B.WSContributoFondoPerdutoV4.ContributoFondoPerdutoV4

            objService.Url = _strUrl_ContributoFondoPerduto
            If _intTimeoutService > 0 Then objService.Timeout = _intTimeoutService

            Dim strJson_Token As String = ""
            Dim strJson_Intermediario As String = ""
            Dim objResponse As WSContributoFondoPerdutoV4.B2BResponseOfstring = Nothing

            'creo oggetto Request
            Dim objToken As New WSAuthToken_Type
            ' WSAuthToken_Type carries the credentials to the service as a separate JSON argument
            ' rather than as SOAP parameters.
            objToken.Username = strUsername
            objToken.Token = strToken

            'creo i param
            strJson_Token = Me._Json_Serialize(New Object() {objToken}).ToString
            ' The service receives two JSON strings; a Nothing objIntermediario serializes as the
            ' JSON literal null.
            strJson_Intermediario = Me._Json_Serialize(New Object() {objIntermediario}).ToString

            objResponse = objService.UploadDataEx(strJson_Token,
                                                  strJson_Intermediario)

            If Not objResponse Is Nothing Then

                With objResponse

                    Select Case .Success

                        Case Is = OK

                            objResult.success = True
                            ' Data is JSON for a list of WSB2BResposeSubject_Type; the Object
                            ' returned by Json.NET is converted to the list type on assignment.
                            objResult.Data = Me._Json_Deserialize(New Object() {.Data, GetType(List(Of WSB2BResposeSubject_Type))})

                        Case Else

                            objResult.success = False
                            objResult.Error = New ResponseAPIErr_Type
                            objResult.Error.error_description = .Error

                    End Select

                End With

            End If

        Catch ex As Exception

            Throw ex

        Finally

            ' Disposes on every exit path, including exceptions from UploadDataEx or from JSON
            ' handling.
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
    ''' The arguments are {json String, target Type}; failures inside Json.NET arrive wrapped in a
    ''' TargetInvocationException.
    ''' </summary>
    Private Function _Json_Deserialize(aobjArgs As Object()) As Object

        Return _objDeserializeMethodObject.Invoke(Nothing, aobjArgs)

    End Function

    ''' <summary>
    ''' Takes a one-element array holding the object to serialize.
    ''' </summary>
    Private Function _Json_Serialize(aobjArgs As Object()) As Object

        Return _objSerializeMethodObject.Invoke(Nothing, aobjArgs)

    End Function

#End Region


End Class
