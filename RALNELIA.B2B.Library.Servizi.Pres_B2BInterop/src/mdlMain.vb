' Runs one B2B operation per process start, chosen by the first command-line argument, with its
' request read as JSON from the file named in the second argument and its JSON response written to
' the file named in the third. _Main checks the arguments, picks the configuration file and
' dispatches. A few operations run without credentials or with their own token-based clients. The
' rest share one ServiziB2B built from the username and password in the fourth and fifth
' arguments, and stop early when its authorization fails. Most helpers deserialize a request type,
' call the service and return its response object, which _Main passes to _WriteResponse; any
' exception thrown on the way becomes a response with success False and a text built by
' _RetDescrError.
Imports System.Xml
Imports Bridator.Framework.Base.Serv_B2B
Imports Newtonsoft.Json

''' <summary>
''' Holds no fields of its own; state that outlives a single call is kept in the AppDomain, through
''' the AssemblyResolve handler added by _Main and the data set on the SD_GetCredential path.
''' </summary>
Friend Module mdlMain

#Region "Usage Structures"
    Private Structure B2BVersionInteropResponse_Type
        Public Version As String
    End Structure

    ''' <summary>
    ''' Request of UserEnabled and GetInfoUtente; only TaxId is read, and it is passed to
    ''' CensimentoB2B together with the token.
    ''' </summary>
    Private Structure B2BUserEnabled_Type
        Public TaxId As RALNELIA.B2B.Library.InvoicingBaseTypes.SenderIdentifier_Type
    End Structure

    'Struttura definita appositamente per il formato dell'output richiesto da SD per Bulksending
    Private Structure B2BInteropSendInvoiceFileResponse_Type
        ''' <summary>
        ''' The second booked name plus ".zip", under which the zip was sent.
        ''' </summary>
        Public FileNameZip As String
        ''' <summary>
        ''' The first booked name plus ".xml", given to the copy of the source XML before zipping.
        ''' </summary>
        Public FileNameXml As String
        Public Success As Boolean
        ''' <summary>
        ''' Data of the SendFile response, assigned only after sending succeeded.
        ''' </summary>
        Public Result As RALNELIA.B2B.Library.InvoicingBaseTypes.SendInvoiceFileResponse_v1_Type
    End Structure

    ''' <summary>
    ''' Request of SD_SendFile: CountryCode and TaxId identify the sender when names are booked,
    ''' Email and Autofattura become extra-info entries, and FullFileName is the XML on disk, which
    ''' must exist.
    ''' </summary>
    Private Structure B2BInteropSendInvoiceFileRequest_Type
        Public CountryCode As RALNELIA.B2B.Library.InvoicingBaseTypes.SenderIdentifier_Type
        Public TaxId As RALNELIA.B2B.Library.InvoicingBaseTypes.SenderIdentifier_Type
        Public AdditionalInfo As System.Collections.Generic.Dictionary(Of String, String)
        Public SendMode As RALNELIA.B2B.Library.InvoicingBaseTypes.SendMode_Type
        Public Email As String
        Public Autofattura As Boolean
        Public FullFileName As String
    End Structure

    ''' <summary>
    ''' Request of SD_GetDocument. ArchiveId and FileName identify the document, and FullFileNameOut
    ''' is where bridator XML is saved.
    ''' </summary>
    Private Structure B2BInteropFileIdentifier_Type
        Public ArchiveId As Guid
        Public [FileName] As [String]
        Public FullFileNameOut As String
    End Structure

    ''' <summary>
    ''' Request of ValidateFile: the path of the file to check; only the name part of it travels
    ''' with the file bytes.
    ''' </summary>
    Private Structure B2BInteropFileName_Type
        Public FullFileName As String
    End Structure

    ''' <summary>
    ''' Request of ViewFile; the four values are passed unchanged to ServiziB2B.ViewFile (Style by
    ''' name, Size and Location as text such as "800, 600").
    ''' </summary>
    Private Structure B2BInteropViewFile_Type
        Public Style As RALNELIA.B2B.Library.InvoicingBaseTypes.StyleSheet_Type.Sheet_Type
        Public FullFileName As String
        Public Size As System.Drawing.Size
        Public Location As System.Drawing.Point
    End Structure

#End Region

    ''' <summary>
    ''' Runs the main thread in a single-threaded COM apartment, so components created during the
    ''' dispatched call get that threading model.
    ''' </summary>
    <STAThread>
    Public Sub Main(ByVal astrCmdArguments As String())
        ' _Main writes bridator own response file in bridator Finally, so an exception reaching here, such
        ' as one thrown while writing that file, is caught, a non-zero exit code is set and the
        ' process ends with no further output.
        Try
            _Main(astrCmdArguments)
        Catch ex As Security.SecurityException
            ' _Main itself never sets ExitCode, so a response with success False still ends with
            ' the default code; only an exception escaping _Main sets 1.
            Environment.ExitCode = 1
        Catch ex As System.Exception
            Environment.ExitCode = 1
        End Try
    End Sub

    ''' <summary>
    ''' Arguments are positional and each one carries one leading prefix character, which
    ''' Substring(1) strips, so "/SendFile" gives "SendFile". The order is method, input file,
    ''' output file, then user and password. Every missing value throws, and the Catch turns that
    ''' into an error response.
    ''' </summary>
    Private Sub _Main(ByVal astrCmdArguments As String())
        ' Registered before any helper runs, so when a dispatched call first needs a library the
        ' handler below can supply it from the application folder.
        AddHandler AppDomain.CurrentDomain.AssemblyResolve, AddressOf _AssemblyResolveEventHandler

        Dim strFileIn As String = ""
        Dim strFileOut As String = ""
        Dim strMethodName As String = ""
        Dim strUsername As String = ""
        Dim strPassword As String = ""

        Dim objResponse As Object = Nothing

        Try
            If astrCmdArguments.Length >= 1 Then
                ' An argument holding only the prefix character gives an empty name and is
                ' rejected on the next line; a zero-length argument makes Substring(1) throw
                ' instead, which also ends in the Catch.
                strMethodName = astrCmdArguments(0).Substring(1)
            End If
            If String.IsNullOrEmpty(strMethodName) Then Throw New Exception("Parametro strMethodName non passato")

            If astrCmdArguments.Length >= 2 Then
                strFileIn = astrCmdArguments(1).Substring(1)
            End If
            If String.IsNullOrEmpty(strFileIn) Then Throw New Exception("Parametro strFileIn non passato")

            ' When the method name or input file is missing, the exception is thrown before this
            ' point, so the Finally gets an empty output path even if a third argument was given.
            If astrCmdArguments.Length >= 3 Then
                strFileOut = astrCmdArguments(2).Substring(1)
            End If
            If String.IsNullOrEmpty(strFileOut) Then Throw New Exception("Parametro strFileOut non passato")

            ' These four operations ignore the command-line credentials; every other name,
            ' including unknown ones and GoToUrl, needs a fourth and fifth argument. Both sides go
            ' through ToUpper, so "version" and "VERSION" match alike.
            If Not strMethodName.ToUpper() = "SD_GetCredential".ToUpper() AndAlso Not strMethodName.ToUpper() = "ValidateFile".ToUpper() AndAlso Not strMethodName.ToUpper() = "ViewFile".ToUpper() AndAlso Not strMethodName.ToUpper() = "Version".ToUpper() Then
                If astrCmdArguments.Length >= 4 Then
                    strUsername = astrCmdArguments(3).Substring(1)
                End If
                If String.IsNullOrEmpty(strUsername) Then Throw New Exception("Parametro strUsername non passato")

                If astrCmdArguments.Length >= 5 Then
                    strPassword = astrCmdArguments(4).Substring(1)
                End If
                If String.IsNullOrEmpty(strPassword) Then Throw New Exception("Parametro strPassword non passato")
            End If

            Dim strConfigFileName As String
            ' When the _COLLAUDO config file sits next to the executable, it is used in place of
            ' the standard .exe.config. This module only passes the path on or takes bridator drive
            ' root.
            strConfigFileName = System.IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "RALNELIA.B2B.Library.Servizi.Pres_B2BInterop.exe_COLLAUDO.config")
            If Not System.IO.File.Exists(strConfigFileName) Then
                strConfigFileName = System.IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "RALNELIA.B2B.Library.Servizi.Pres_B2BInterop.exe.config")
            End If

            ' This level handles operations that build their own client or need none; GoToUrl gets
            ' the credentials but passes no authorization check here.
            Select Case strMethodName.ToUpper()
                Case "ValidateFile".ToUpper() : objResponse = _B2B_ValidateFile(strFileIn)
                Case "ViewFile".ToUpper() : objResponse = _B2B_ViewFile(strFileIn)
                Case "Version".ToUpper() : objResponse = _B2B_VersionInterop()
                Case "GoToUrl".ToUpper() : objResponse = _B2B_URL_GoTo(strConfigFileName, strUsername, strPassword)
                Case "SD_GetCredential".ToUpper() : objResponse = _SD_GetCredential(strConfigFileName, strFileIn)
                Case "UserAccreditation".ToUpper() : objResponse = _B2B_UserAccreditation(strConfigFileName, strUsername, strPassword, strFileIn)
                Case "UserEnabled".ToUpper() : objResponse = _B2B_UserEnabled(strConfigFileName, strUsername, strPassword, strFileIn)
                Case "DelegaAdE".ToUpper() : objResponse = _B2B_DelegaAdE(strConfigFileName, strUsername, strPassword, strFileIn)
                Case "AbilitazioneCNDCEC".ToUpper() : objResponse = _B2B_CheckAbilitazioneCNDCEC(strConfigFileName, strUsername, strPassword)
                Case "GetInfoUtente".ToUpper() : objResponse = _B2B_GetInfoUtente(strConfigFileName, strUsername, strPassword, strFileIn)
                Case "BulkImport".ToUpper() : objResponse = _B2B_BulkImport(strConfigFileName, strUsername, strPassword, strFileIn)

                Case Else
                    ' Authorization is checked before the method name is looked at, so an unknown
                    ' name sent with wrong credentials reports the authorization error, not the
                    ' invalid-name one.
                    Dim objB2B As New ServiziB2B(strConfigFileName, strUsername, strPassword)
                    If Not objB2B.Authorization Then Throw New Exception(objB2B.AuthorizationError)

                    ' Every operation in this inner Select shares the one authorized objB2B.
                    Select Case strMethodName.ToUpper()
                        Case "BookFileName".ToUpper() : objResponse = _B2B_BookFileName(strFileIn, objB2B)
                        Case "SendFile".ToUpper() : objResponse = _B2B_SendFile(strFileIn, objB2B)
                        Case "ImportFile".ToUpper() : objResponse = _B2B_ImportFile(strFileIn, objB2B)
                        Case "MarkDocumentAsRegistered".ToUpper() : objResponse = _B2B_MarkDocumentAsRegistered(strFileIn, objB2B)
                        Case "MarkDocumentAsRegisteredV3".ToUpper() : objResponse = _B2B_MarkDocumentAsRegisteredV3(strFileIn, objB2B)
                        Case "MarkDocumentAsRegisteredV4".ToUpper() : objResponse = _B2B_MarkDocumentAsRegisteredV4(strFileIn, objB2B)

                        Case "ListDocuments".ToUpper() : objResponse = _B2B_ListDocuments(strFileIn, objB2B)
                        Case "ListDocumentsV2_1".ToUpper() : objResponse = _B2B_ListDocumentsV2_1(strFileIn, objB2B)
                        Case "ListDocumentsV3".ToUpper() : objResponse = _B2B_ListDocumentsV3(strFileIn, objB2B)
                        Case "GetDocument".ToUpper() : objResponse = _B2B_GetDocument(strFileIn, objB2B)
                        Case "GetDocumentV2".ToUpper() : objResponse = _B2B_GetDocumentV2(strFileIn, objB2B)
                        Case "GetDocumentV3".ToUpper() : objResponse = _B2B_GetDocumentV3(strFileIn, objB2B)
                        Case "GetXmlFileSendingState".ToUpper() : objResponse = _B2B_GetXmlFileSendingState(strFileIn, objB2B)
                        Case "GetXmlFileArchiveState".ToUpper() : objResponse = _B2B_GetXmlFileArchiveState(strFileIn, objB2B)
                        Case "GetReceipt".ToUpper() : objResponse = _B2B_GetReceipt(strFileIn, objB2B)

                        Case "GetReceipts".ToUpper() : objResponse = _B2B_GetReceipts(strFileIn, objB2B)

                        Case "SD_SendFile".ToUpper() : objResponse = _SD_SendFile(strFileIn, objB2B)
                        Case "SD_GetDocument".ToUpper() : objResponse = _SD_GetDocument(strFileIn, objB2B)

                        ' GetStatiPDS ignores strFileIn, although _Main still requires an input
                        ' argument.
                        Case "GetStatiPDS".ToUpper() : objResponse = _B2B_GetStatiPDS(objB2B)

                        Case "ExportBook".ToUpper() : objResponse = _B2B_ExportBook(strFileIn, objB2B)
                        Case "ExportDownload".ToUpper() : objResponse = _B2B_ExportDownload(strFileIn, objB2B)

                        Case "ListErrors".ToUpper() : objResponse = (_B2B_ListErrors(strFileIn, objB2B))

                        Case Else : Throw New Exception(String.Format("Nome del metodo {0} non valido", strMethodName))

                    End Select

            End Select

        Catch ex As Exception
            ' The error response is typed as ResponseAPI_Type(Of String) whatever the operation,
            ' and it replaces any response already built; error stays empty and only
            ' error_description carries text.
            Dim objResponse1 As New RALNELIA.B2B.Library.InvoicingBaseTypes.ResponseAPI_Type(Of String)

            objResponse1.success = False
            objResponse1.Error = New RALNELIA.B2B.Library.InvoicingBaseTypes.ResponseAPIErr_Type
            objResponse1.Error.error = ""
            objResponse1.Error.error_description = _RetDescrError(ex)

            objResponse = objResponse1
        Finally
            ' The response file is written here on success and on error alike, so the caller gets
            ' JSON back whenever strFileOut is usable. If strFileOut is empty, the StreamWriter
            ' throws from this Finally, Main catches that exception, sets a non-zero exit code and
            ' no file is written.
            _WriteResponse(strFileOut, objResponse)
        End Try

    End Sub

#Region "ReadCall_Backoffice"
    ''' <summary>
    ''' Like the other backoffice and archive helpers, reads the whole input file as text,
    ''' deserializes it into the type given to GetType and returns the ServiziB2B response
    ''' unchanged. JSON members absent from the file keep their default values, and malformed JSON
    ''' throws into _Main's Catch.
    ''' </summary>
    Private Function _B2B_BookFileName(ByVal strFileIn As String, ByVal objB2B As ServiziB2B) As RALNELIA.B2B.Library.InvoicingBaseTypes.ResponseAPI_Type(Of String)

        Dim objData As New RALNELIA.B2B.Library.InvoicingBaseTypes.Person_Type
        ' The instance made by New above is replaced by the deserialized object.
        objData = CType(JsonConvert.DeserializeObject(System.IO.File.ReadAllText(strFileIn), GetType(RALNELIA.B2B.Library.InvoicingBaseTypes.Person_Type)), RALNELIA.B2B.Library.InvoicingBaseTypes.Person_Type)

        Return objB2B.BookFileName(objData)
    End Function
    ''' <summary>
    ''' Here the request JSON itself must carry the file content; SD_SendFile instead reads the XML
    ''' from disk, books names and zips it.
    ''' </summary>
    Private Function _B2B_SendFile(ByVal strFileIn As String, ByVal objB2B As ServiziB2B) As RALNELIA.B2B.Library.InvoicingBaseTypes.ResponseAPI_Type(Of RALNELIA.B2B.Library.InvoicingBaseTypes.SendInvoiceFileResponse_v1_Type)

        Dim objData As New RALNELIA.B2B.Library.InvoicingBaseTypes.SendInvoiceFileRequest_Type
        objData = CType(JsonConvert.DeserializeObject(System.IO.File.ReadAllText(strFileIn), GetType(RALNELIA.B2B.Library.InvoicingBaseTypes.SendInvoiceFileRequest_Type)), RALNELIA.B2B.Library.InvoicingBaseTypes.SendInvoiceFileRequest_Type)

        Return objB2B.SendFile(objData)
    End Function
    Private Function _B2B_ImportFile(ByVal strFileIn As String, ByVal objB2B As ServiziB2B) As RALNELIA.B2B.Library.InvoicingBaseTypes.ResponseAPI_Type(Of RALNELIA.B2B.Library.InvoicingBaseTypes.ImportInvoiceFileResponse_Type)
        'Non ancora implementata in B2B

        Dim objData As New RALNELIA.B2B.Library.InvoicingBaseTypes.ImportInvoiceFileRequest_Type
        objData = CType(JsonConvert.DeserializeObject(System.IO.File.ReadAllText(strFileIn), GetType(RALNELIA.B2B.Library.InvoicingBaseTypes.ImportInvoiceFileRequest_Type)), RALNELIA.B2B.Library.InvoicingBaseTypes.ImportInvoiceFileRequest_Type)

        Return objB2B.ImportFile(objData)
    End Function
    ''' <summary>
    ''' The MarkDocumentAsRegistered variants expect a JSON array: a top-level object makes
    ''' DeserializeObject throw, while the literal null gives Nothing, which is passed on to the
    ''' service.
    ''' </summary>
    Private Function _B2B_MarkDocumentAsRegistered(ByVal strFileIn As String, ByVal objB2B As ServiziB2B) As RALNELIA.B2B.Library.InvoicingBaseTypes.ResponseAPI_Type(Of Boolean)

        Dim objData() As RALNELIA.B2B.Library.InvoicingBaseTypes.MarkFileIdentifier_TypeV2
        objData = CType(JsonConvert.DeserializeObject(System.IO.File.ReadAllText(strFileIn), GetType(RALNELIA.B2B.Library.InvoicingBaseTypes.MarkFileIdentifier_TypeV2())), RALNELIA.B2B.Library.InvoicingBaseTypes.MarkFileIdentifier_TypeV2())

        Return objB2B.MarkDocumentAsRegistered(objData)
    End Function
    ''' <summary>
    ''' Differs from the previous helper only in the element type V3 and the service call.
    ''' </summary>
    Private Function _B2B_MarkDocumentAsRegisteredV3(ByVal strFileIn As String, ByVal objB2B As ServiziB2B) As RALNELIA.B2B.Library.InvoicingBaseTypes.ResponseAPI_Type(Of Boolean)

        Dim objData() As RALNELIA.B2B.Library.InvoicingBaseTypes.MarkFileIdentifier_TypeV3
        objData = CType(JsonConvert.DeserializeObject(System.IO.File.ReadAllText(strFileIn), GetType(RALNELIA.B2B.Library.InvoicingBaseTypes.MarkFileIdentifier_TypeV3())), RALNELIA.B2B.Library.InvoicingBaseTypes.MarkFileIdentifier_TypeV3())

        Return objB2B.MarkDocumentAsRegisteredV3(objData)
    End Function
    Private Function _B2B_MarkDocumentAsRegisteredV4(ByVal strFileIn As String, ByVal objB2B As ServiziB2B) As RALNELIA.B2B.Library.InvoicingBaseTypes.ResponseAPI_Type(Of Boolean)

        Dim objData() As RALNELIA.B2B.Library.InvoicingBaseTypes.MarkFileIdentifier_TypeV4
        objData = CType(JsonConvert.DeserializeObject(System.IO.File.ReadAllText(strFileIn), GetType(RALNELIA.B2B.Library.InvoicingBaseTypes.MarkFileIdentifier_TypeV4())), RALNELIA.B2B.Library.InvoicingBaseTypes.MarkFileIdentifier_TypeV4())

        Return objB2B.MarkDocumentAsRegisteredV4(objData)
    End Function
#End Region
#Region "ReadCall_Archivio"
    Private Function _B2B_ListDocuments(ByVal strFileIn As String, ByVal objB2B As ServiziB2B) As RALNELIA.B2B.Library.InvoicingBaseTypes.ResponseAPI_Type(Of RALNELIA.B2B.Library.InvoicingBaseTypes.ListFilesResponse_Type)

        Dim objData As New RALNELIA.B2B.Library.InvoicingBaseTypes.ListFilesRequest_Type
        objData = CType(JsonConvert.DeserializeObject(System.IO.File.ReadAllText(strFileIn), GetType(RALNELIA.B2B.Library.InvoicingBaseTypes.ListFilesRequest_Type)), RALNELIA.B2B.Library.InvoicingBaseTypes.ListFilesRequest_Type)

        Return objB2B.ListDocuments(objData)
    End Function
    ''' <summary>
    ''' Takes the first request shape, ListFilesRequest_Type, but returns the V3 response shape, so
    ''' callers of this name send the older request JSON.
    ''' </summary>
    Private Function _B2B_ListDocumentsV2_1(ByVal strFileIn As String, ByVal objB2B As ServiziB2B) As RALNELIA.B2B.Library.InvoicingBaseTypes.ResponseAPI_Type(Of RALNELIA.B2B.Library.InvoicingBaseTypes.ListFilesResponse_TypeV3)

        Dim objData As New RALNELIA.B2B.Library.InvoicingBaseTypes.ListFilesRequest_Type
        objData = CType(JsonConvert.DeserializeObject(System.IO.File.ReadAllText(strFileIn), GetType(RALNELIA.B2B.Library.InvoicingBaseTypes.ListFilesRequest_Type)), RALNELIA.B2B.Library.InvoicingBaseTypes.ListFilesRequest_Type)

        Return objB2B.ListDocumentsV2_1(objData)
    End Function
    ''' <summary>
    ''' Both request and response use the V3 shapes.
    ''' </summary>
    Private Function _B2B_ListDocumentsV3(ByVal strFileIn As String, ByVal objB2B As ServiziB2B) As RALNELIA.B2B.Library.InvoicingBaseTypes.ResponseAPI_Type(Of RALNELIA.B2B.Library.InvoicingBaseTypes.ListFilesResponse_TypeV3)

        Dim objData As New RALNELIA.B2B.Library.InvoicingBaseTypes.ListFilesRequest_TypeV3
        objData = CType(JsonConvert.DeserializeObject(System.IO.File.ReadAllText(strFileIn), GetType(RALNELIA.B2B.Library.InvoicingBaseTypes.ListFilesRequest_TypeV3)), RALNELIA.B2B.Library.InvoicingBaseTypes.ListFilesRequest_TypeV3)

        Return objB2B.ListDocumentsV3(objData)
    End Function
    ''' <summary>
    ''' Returns the document as a string; SD_GetDocument uses this same service call and parses that
    ''' string as XML.
    ''' </summary>
    Private Function _B2B_GetDocument(ByVal strFileIn As String, ByVal objB2B As ServiziB2B) As RALNELIA.B2B.Library.InvoicingBaseTypes.ResponseAPI_Type(Of String)

        'ATTENZIONE NON funziona...
        'Nei dati di ritorno non fa riferimento al fatto che si tratti di un file p7m...
        'Quando invece deve...

        Dim objData As New RALNELIA.B2B.Library.InvoicingBaseTypes.FileIdentifier_Type
        objData = CType(JsonConvert.DeserializeObject(System.IO.File.ReadAllText(strFileIn), GetType(RALNELIA.B2B.Library.InvoicingBaseTypes.FileIdentifier_Type)), RALNELIA.B2B.Library.InvoicingBaseTypes.FileIdentifier_Type)

        Return objB2B.GetDocument(objData)
    End Function
    Private Function _B2B_GetDocumentV2(ByVal strFileIn As String, ByVal objB2B As ServiziB2B) As RALNELIA.B2B.Library.InvoicingBaseTypes.ResponseAPI_Type(Of String)

        'ATTENZIONE B2B GUI non gestisce ancora questa versione

        Dim objData As New RALNELIA.B2B.Library.InvoicingBaseTypes.FileIdentifier_TypeV2
        objData = CType(JsonConvert.DeserializeObject(System.IO.File.ReadAllText(strFileIn), GetType(RALNELIA.B2B.Library.InvoicingBaseTypes.FileIdentifier_TypeV2)), RALNELIA.B2B.Library.InvoicingBaseTypes.FileIdentifier_TypeV2)

        Return objB2B.GetDocumentV2(objData)
    End Function
    ''' <summary>
    ''' Unlike the first two versions, the result is a structured entry rather than a string.
    ''' </summary>
    Private Function _B2B_GetDocumentV3(ByVal strFileIn As String, ByVal objB2B As ServiziB2B) As RALNELIA.B2B.Library.InvoicingBaseTypes.ResponseAPI_Type(Of RALNELIA.B2B.Library.InvoicingBaseTypes.FileIdentifierResponseEntry_TypeV3)

        Dim objData As New RALNELIA.B2B.Library.InvoicingBaseTypes.FileIdentifier_TypeV3
        objData = CType(JsonConvert.DeserializeObject(System.IO.File.ReadAllText(strFileIn), GetType(RALNELIA.B2B.Library.InvoicingBaseTypes.FileIdentifier_TypeV3)), RALNELIA.B2B.Library.InvoicingBaseTypes.FileIdentifier_TypeV3)

        Return objB2B.GetDocumentV3(objData)
    End Function
    ''' <summary>
    ''' This and the next three helpers all take FileIdentifier_Type, so one JSON file can drive
    ''' sending state, archive state, a receipt or the receipt list.
    ''' </summary>
    Private Function _B2B_GetXmlFileSendingState(ByVal strFileIn As String, ByVal objB2B As ServiziB2B) As RALNELIA.B2B.Library.InvoicingBaseTypes.ResponseAPI_Type(Of RALNELIA.B2B.Library.InvoicingBaseTypes.XmlFileStateResult_Type)

        Dim objData As New RALNELIA.B2B.Library.InvoicingBaseTypes.FileIdentifier_Type
        objData = CType(JsonConvert.DeserializeObject(System.IO.File.ReadAllText(strFileIn), GetType(RALNELIA.B2B.Library.InvoicingBaseTypes.FileIdentifier_Type)), RALNELIA.B2B.Library.InvoicingBaseTypes.FileIdentifier_Type)

        Return objB2B.GetXmlFileSendingState(objData)
    End Function
    Private Function _B2B_GetXmlFileArchiveState(ByVal strFileIn As String, ByVal objB2B As ServiziB2B) As RALNELIA.B2B.Library.InvoicingBaseTypes.ResponseAPI_Type(Of RALNELIA.B2B.Library.InvoicingBaseTypes.FileArchiveStateResult_Type)

        Dim objData As New RALNELIA.B2B.Library.InvoicingBaseTypes.FileIdentifier_Type
        objData = CType(JsonConvert.DeserializeObject(System.IO.File.ReadAllText(strFileIn), GetType(RALNELIA.B2B.Library.InvoicingBaseTypes.FileIdentifier_Type)), RALNELIA.B2B.Library.InvoicingBaseTypes.FileIdentifier_Type)

        Return objB2B.GetXmlFileArchiveState(objData)
    End Function
    Private Function _B2B_GetReceipt(ByVal strFileIn As String, ByVal objB2B As ServiziB2B) As RALNELIA.B2B.Library.InvoicingBaseTypes.ResponseAPI_Type(Of String)

        Dim objData As New RALNELIA.B2B.Library.InvoicingBaseTypes.FileIdentifier_Type
        objData = CType(JsonConvert.DeserializeObject(System.IO.File.ReadAllText(strFileIn), GetType(RALNELIA.B2B.Library.InvoicingBaseTypes.FileIdentifier_Type)), RALNELIA.B2B.Library.InvoicingBaseTypes.FileIdentifier_Type)

        Return objB2B.GetReceipt(objData)
    End Function
    ''' <summary>
    ''' The result is a ResponseListAPI_Type rather than a ResponseAPI_Type, so the written JSON
    ''' follows that type.
    ''' </summary>
    Private Function _B2B_GetReceipts(ByVal strFileIn As String, ByVal objB2B As ServiziB2B) As RALNELIA.B2B.Library.InvoicingBaseTypes.ResponseListAPI_Type(Of RALNELIA.B2B.Library.InvoicingBaseTypes.GetReceiptsResponseEntry_Type)

        Dim objData As New RALNELIA.B2B.Library.InvoicingBaseTypes.FileIdentifier_Type
        objData = CType(JsonConvert.DeserializeObject(System.IO.File.ReadAllText(strFileIn), GetType(RALNELIA.B2B.Library.InvoicingBaseTypes.FileIdentifier_Type)), RALNELIA.B2B.Library.InvoicingBaseTypes.FileIdentifier_Type)

        Return objB2B.GetReceipts(objData)
    End Function
    Private Function _B2B_ExportBook(ByVal strFileIn As String, ByVal objB2B As ServiziB2B) As RALNELIA.B2B.Library.InvoicingBaseTypes.ResponseAPI_Type(Of String)
        'Non ancora gestita da B2BGUI

        Dim objData As New RALNELIA.B2B.Library.InvoicingBaseTypes.ExportBookRequest_Type
        objData = CType(JsonConvert.DeserializeObject(System.IO.File.ReadAllText(strFileIn), GetType(RALNELIA.B2B.Library.InvoicingBaseTypes.ExportBookRequest_Type)), RALNELIA.B2B.Library.InvoicingBaseTypes.ExportBookRequest_Type)

        Return objB2B.ExportBook(objData)
    End Function
    Private Function _B2B_ExportDownload(ByVal strFileIn As String, ByVal objB2B As ServiziB2B) As RALNELIA.B2B.Library.InvoicingBaseTypes.ResponseAPI_Type(Of RALNELIA.B2B.Library.InvoicingBaseTypes.ExportDownloadResponse_Type)

        'Non ancora gestita da B2BGUI
        Dim objData As New RALNELIA.B2B.Library.InvoicingBaseTypes.ExportDownloadRequest_Type
        objData = CType(JsonConvert.DeserializeObject(System.IO.File.ReadAllText(strFileIn), GetType(RALNELIA.B2B.Library.InvoicingBaseTypes.ExportDownloadRequest_Type)), RALNELIA.B2B.Library.InvoicingBaseTypes.ExportDownloadRequest_Type)

        Return objB2B.ExportDownload(objData)
    End Function
    Private Function _B2B_ListErrors(ByVal strFileIn As String, ByVal objB2B As ServiziB2B) As RALNELIA.B2B.Library.InvoicingBaseTypes.ResponseAPI_Type(Of RALNELIA.B2B.Library.InvoicingBaseTypes.ListErrorsResponse_Type)
        'Non ancora testata
        Dim objData As RALNELIA.B2B.Library.InvoicingBaseTypes.ListErrorsRequest_Type
        objData = CType(JsonConvert.DeserializeObject(System.IO.File.ReadAllText(strFileIn), GetType(RALNELIA.B2B.Library.InvoicingBaseTypes.ListErrorsRequest_Type)), RALNELIA.B2B.Library.InvoicingBaseTypes.ListErrorsRequest_Type)

        Return objB2B.ListErrors(objData)
    End Function
#End Region
#Region "ReadCall_Creazione"
    ''' <summary>
    ''' Sends an XML file from disk: books a name, copies the XML into a fresh temp folder under
    ''' that name, books a second name for the zip, zips the copy and sends the zip bytes with
    ''' INNERSENDING. A failed booking or send returns at once with the service's success flag and
    ''' error and no Data, while an exception from copying, zipping or reading propagates to _Main.
    ''' On success Data holds both names beside the send result, so the caller can match them.
    ''' </summary>
    Private Function _SD_SendFile(ByVal strFileIn As String, ByVal objB2B As ServiziB2B) As RALNELIA.B2B.Library.InvoicingBaseTypes.ResponseAPI_Type(Of B2BInteropSendInvoiceFileResponse_Type)
        Dim objRequest As New B2BInteropSendInvoiceFileRequest_Type
        ' B2BInteropSendInvoiceFileRequest_Type is a structure, so a request file holding only
        ' "null" gives a default value, and bridator empty FullFileName is rejected below. Newtonsoft
        ' matches JSON keys to field names regardless of case.
        objRequest = CType(JsonConvert.DeserializeObject(System.IO.File.ReadAllText(strFileIn), GetType(B2BInteropSendInvoiceFileRequest_Type)), B2BInteropSendInvoiceFileRequest_Type)
        ' Both checks run before the temp folder exists, so a bad request leaves nothing behind to
        ' remove.
        If String.IsNullOrEmpty(objRequest.FullFileName) Then Throw New Exception("Nome del file non indicato")
        If Not System.IO.File.Exists(objRequest.FullFileName) Then Throw New Exception("Il file non esiste")

        Dim objResponse As New RALNELIA.B2B.Library.InvoicingBaseTypes.ResponseAPI_Type(Of B2BInteropSendInvoiceFileResponse_Type)

        Dim strTempDirectory_Path As String
        strTempDirectory_Path = System.IO.Path.GetTempPath
        ' Ensures exactly one separator before the folder name: "C:\Temp" becomes "C:\Temp\" and
        ' then "C:\Temp\B2B_" followed by the tick count.
        If Not strTempDirectory_Path.EndsWith("\") Then strTempDirectory_Path = strTempDirectory_Path + "\"
        ' The folder is named B2B_ plus the current tick count. The Finally below removes it with
        ' bridator contents, also after the early returns.
        strTempDirectory_Path = strTempDirectory_Path & "B2B_" & Now.Ticks
        Dim objTempDirectoryInfo As System.IO.DirectoryInfo
        ' The returned DirectoryInfo gives the paths below and is also what the Finally deletes.
        objTempDirectoryInfo = System.IO.Directory.CreateDirectory(strTempDirectory_Path)
        Try
            'Costruiamo nome xml e nome zip e lo copiamo nella directory creata
            Dim objIdentifier As New RALNELIA.B2B.Library.InvoicingBaseTypes.Person_Type
            ' Sender identity for both bookings comes from the request's CountryCode and TaxId.
            objIdentifier.CountryCode = objRequest.CountryCode
            objIdentifier.TaxId = objRequest.TaxId
            Dim objResponseTmp As RALNELIA.B2B.Library.InvoicingBaseTypes.ResponseAPI_Type(Of String)
            objResponseTmp = objB2B.BookFileName(objIdentifier)
            If Not objResponseTmp.success Then
                objResponse.success = objResponseTmp.success
                objResponse.Error = objResponseTmp.Error
                Return objResponse
            End If

            ' For a booked name "ABC" the copy is placed at "<temp folder>\ABC.xml".
            Dim strFileNameXml As String = String.Format("{0}.xml", objResponseTmp.Data)
            Dim strPathXml As String = String.Format("{0}\{1}", objTempDirectoryInfo.FullName, strFileNameXml)

            ' Copy does not overwrite, but the folder was just created, so the target cannot exist
            ' yet; the source file stays untouched.
            System.IO.File.Copy(objRequest.FullFileName, strPathXml)

            ' A second booking supplies the zip name, so the XML and zip names come from separate
            ' service calls.
            objResponseTmp = objB2B.BookFileName(objIdentifier)
            If Not objResponseTmp.success Then
                objResponse.success = objResponseTmp.success
                objResponse.Error = objResponseTmp.Error
                Return objResponse
            End If

            Dim strFileNameZip As String = String.Format("{0}.zip", objResponseTmp.Data)
            Dim strPathZip As String = String.Format("{0}\{1}", objTempDirectoryInfo.FullName, strFileNameZip)

            Dim objFilesCollection As New Collections.Specialized.StringCollection
            objFilesCollection.Add(strPathXml)
            Dim bOk As Boolean
            ' The collection holds the one XML path and is turned into a String array for
            ' CreaFileZip; a False result becomes an exception that reaches _Main.
            bOk = New Bridator.Framework.Base.Serv_Utility.GestZip().CreaFileZip(CType(objFilesCollection.Cast(Of String).ToArray, String()), False, False, strPathZip, True, True)
            If Not bOk Then
                Throw New Exception("Creazione file zip non riuscita")
            End If

            'Inviamo il file zip creato a B2B nella versione normare
            Dim objRequestrequest As New RALNELIA.B2B.Library.InvoicingBaseTypes.SendInvoiceFileRequest_Type
            ' The whole zip is read into memory and sent under its booked name.
            objRequestrequest.file = System.IO.File.ReadAllBytes(strPathZip)
            objRequestrequest.filename = strFileNameZip
            objRequestrequest.SendMode = RALNELIA.B2B.Library.InvoicingBaseTypes.SendMode_Type.INNERSENDING
            objRequestrequest.AdditionalInfo = New Generic.Dictionary(Of String, String)
            ' EMAIL is always added, even when Email is Nothing; AUTOFATTURA is added with the
            ' text "True" only when the flag is set.
            objRequestrequest.AdditionalInfo.Add("EMAIL", objRequest.Email)
            If objRequest.Autofattura Then objRequestrequest.AdditionalInfo.Add("AUTOFATTURA", "True")

            Dim objResponseServ As RALNELIA.B2B.Library.InvoicingBaseTypes.ResponseAPI_Type(Of RALNELIA.B2B.Library.InvoicingBaseTypes.SendInvoiceFileResponse_v1_Type)
            objResponseServ = objB2B.SendFile(objRequestrequest)
            If Not objResponseServ.success Then
                objResponse.success = objResponseServ.success
                objResponse.Error = objResponseServ.Error
                Return objResponse
            End If

            ' Reached only after all three service calls succeeded.
            objResponse.success = True
            objResponse.Data = New B2BInteropSendInvoiceFileResponse_Type()
            objResponse.Data.Result = objResponseServ.Data
            objResponse.Data.FileNameXml = strFileNameXml
            objResponse.Data.FileNameZip = strFileNameZip

        Catch ex As System.Exception
            Throw ex
        Finally
            Try
                ' Deletion failures are swallowed so that a locked or vanished folder cannot
                ' replace the response or exception already on its way out.
                objTempDirectoryInfo.Delete(True)
                objTempDirectoryInfo = Nothing
            Catch ex As System.Exception

            End Try
        End Try

        Return objResponse
    End Function
    ''' <summary>
    ''' Fetches the document as XML text and saves it re-indented in UTF-8 to FullFileNameOut,
    ''' replacing any existing file. When the service reports failure nothing is written, bridator error
    ''' is passed back, and Data stays False.
    ''' </summary>
    Private Function _SD_GetDocument(ByVal strFileIn As String, ByVal objB2B As ServiziB2B) As RALNELIA.B2B.Library.InvoicingBaseTypes.ResponseAPI_Type(Of Boolean)

        Dim objRequest As New B2BInteropFileIdentifier_Type
        objRequest = CType(JsonConvert.DeserializeObject(System.IO.File.ReadAllText(strFileIn), GetType(B2BInteropFileIdentifier_Type)), B2BInteropFileIdentifier_Type)

        ' Only ArchiveId and FileName go to the service; FullFileNameOut stays local and names the
        ' file to write.
        Dim objload As New RALNELIA.B2B.Library.InvoicingBaseTypes.FileIdentifier_Type
        objload.ArchiveId = objRequest.ArchiveId
        objload.FileName = objRequest.FileName

        Dim objResponseTmp As RALNELIA.B2B.Library.InvoicingBaseTypes.ResponseAPI_Type(Of String)
        objResponseTmp = objB2B.GetDocument(objload)
        If objResponseTmp.success Then
            Dim objDocumento As New XmlDocument()
            ' With no resolver, LoadXml does not fetch external DTDs or entities named in the
            ' text; text that is not well-formed XML makes LoadXml throw, and _Main reports it.
            objDocumento.XmlResolver = Nothing
            objDocumento.LoadXml(objResponseTmp.Data.ToString())

            Dim settings As New XmlWriterSettings()
            settings.Indent = True
            ' Encoding.UTF8 makes the writer put a byte order mark at the start of the file.
            settings.Encoding = System.Text.Encoding.UTF8
            Using writer As XmlWriter = XmlWriter.Create(objRequest.FullFileNameOut, settings)
                objDocumento.Save(writer)
            End Using

        End If

        Dim objResponse As New RALNELIA.B2B.Library.InvoicingBaseTypes.ResponseAPI_Type(Of Boolean)
        objResponse.success = objResponseTmp.success
        objResponse.Error = objResponseTmp.Error
        If objResponse.success Then
            objResponse.Data = True
        End If

        Return objResponse
    End Function
#End Region
#Region "ReadCall_Tool"
    ''' <summary>
    ''' Runs statically without credentials. success is True whenever ValidateFile returns, so the
    ''' validation outcome is only in Data, while a read or validation exception becomes the error
    ''' response in _Main.
    ''' </summary>
    Private Function _B2B_ValidateFile(ByVal strFileIn As String) As RALNELIA.B2B.Library.InvoicingBaseTypes.ResponseAPI_Type(Of RALNELIA.B2B.Library.InvoicingBaseTypes.FileValidateResponse_Type)

        'ATTENIONE la procedura in caso di fattura gove.it non ritorna segnalazione...

        Dim objRequest As New B2BInteropFileName_Type
        objRequest = CType(JsonConvert.DeserializeObject(System.IO.File.ReadAllText(strFileIn), GetType(B2BInteropFileName_Type)), B2BInteropFileName_Type)

        Dim objDataContent As Byte() = Nothing
        ' The whole file is loaded into memory.
        objDataContent = System.IO.File.ReadAllBytes(objRequest.FullFileName)

        Dim objData As RALNELIA.B2B.Library.InvoicingBaseTypes.FileValidateResponse_Type = Nothing
        ' Only the name part is passed with the bytes: "C:\in\fattura.xml" gives "fattura.xml".
        objData = ServiziB2B.ValidateFile(objDataContent, (New System.IO.FileInfo(objRequest.FullFileName)).Name)

        Dim objResponse As New RALNELIA.B2B.Library.InvoicingBaseTypes.ResponseAPI_Type(Of RALNELIA.B2B.Library.InvoicingBaseTypes.FileValidateResponse_Type)
        objResponse.success = True
        objResponse.Data = objData

        Return objResponse
    End Function
    ''' <summary>
    ''' Returns success True once ServiziB2B.ViewFile returns; any exception it throws becomes the
    ''' error response in _Main.
    ''' </summary>
    Private Function _B2B_ViewFile(ByVal strFileIn As String) As RALNELIA.B2B.Library.InvoicingBaseTypes.ResponseAPI_Type(Of Boolean)

        Dim objRequest As New B2BInteropViewFile_Type
        objRequest = CType(JsonConvert.DeserializeObject(System.IO.File.ReadAllText(strFileIn), GetType(B2BInteropViewFile_Type)), B2BInteropViewFile_Type)

        ServiziB2B.ViewFile(objRequest.Style, objRequest.FullFileName, objRequest.Size, objRequest.Location)

        Dim objResponse As New RALNELIA.B2B.Library.InvoicingBaseTypes.ResponseAPI_Type(Of Boolean)
        objResponse.success = True
        objResponse.Data = True

        Return objResponse
    End Function
    ''' <summary>
    ''' Unlike most helpers, catches its own exceptions and reports ex.Message, leaving the error
    ''' code field unassigned.
    ''' </summary>
    Private Function _B2B_VersionInterop() As RALNELIA.B2B.Library.InvoicingBaseTypes.ResponseAPI_Type(Of B2BVersionInteropResponse_Type)

        'Recupera la versione presente nella cartella 
        Dim objResponse As New RALNELIA.B2B.Library.InvoicingBaseTypes.ResponseAPI_Type(Of B2BVersionInteropResponse_Type)
        Try
            Dim assembly As System.Reflection.Assembly = System.Reflection.Assembly.GetExecutingAssembly
            Dim strFullName As String
            strFullName = assembly.Location
            Dim objFileVersionInfo As FileVersionInfo
            ' FileVersion comes from the file's version resource, so it can differ from the
            ' assembly version, and it is Nothing when the file carries no such resource.
            objFileVersionInfo = FileVersionInfo.GetVersionInfo(strFullName)

            Dim strVersion As String = objFileVersionInfo.FileVersion

            objResponse.success = True
            objResponse.Data = New B2BVersionInteropResponse_Type
            objResponse.Data.Version = strVersion

        Catch ex As Exception
            objResponse.success = False
            objResponse.Error = New RALNELIA.B2B.Library.InvoicingBaseTypes.ResponseAPIErr_Type
            objResponse.Error.error_description = ex.Message
        End Try

        Return objResponse
    End Function
#End Region
#Region "ReadCall_Accessi"
    ''' <summary>
    ''' The command-line credentials go straight to the static GoToUrl with no authorization step;
    ''' success True means only that the call returned without throwing.
    ''' </summary>
    Private Function _B2B_URL_GoTo(ByVal strConfigFileName As String, ByVal strUser As String, ByVal strPsw As String) As RALNELIA.B2B.Library.InvoicingBaseTypes.ResponseAPI_Type(Of Boolean)

        ServiziB2B.GoToUrl(strConfigFileName, strUser, strPsw)

        'Non ho acora errori da raccontare

        Dim objResponse As New RALNELIA.B2B.Library.InvoicingBaseTypes.ResponseAPI_Type(Of Boolean)
        objResponse.success = True
        objResponse.Data = True

        Return objResponse
    End Function
    ''' <summary>
    ''' Reads a Person_Type, prepares the database configuration from a folder on the configuration
    ''' file's drive root, lists the installed programs, loads the ItalMenu configuration into this
    ''' domain and then runs GetB2BGedentials in a separate application domain based on the
    ''' IdAnagrafica program folder. A failed program list returns early with its error, and a
    ''' failed cross-domain call is caught here, while other exceptions reach _Main.
    ''' </summary>
    Private Function _SD_GetCredential(ByVal strConfigFileName As String, ByVal strFileIn As String) As RALNELIA.B2B.Library.InvoicingBaseTypes.ResponseAPI_Type(Of RALNELIA.B2B.Library.InvoicingBaseTypes.Credential_Type)

        Dim objData As New RALNELIA.B2B.Library.InvoicingBaseTypes.Person_Type
        objData = CType(JsonConvert.DeserializeObject(System.IO.File.ReadAllText(strFileIn), GetType(RALNELIA.B2B.Library.InvoicingBaseTypes.Person_Type)), RALNELIA.B2B.Library.InvoicingBaseTypes.Person_Type)

        'Recupero i percorsi di ITALMENU per ESERCIZIO & GUD
        Dim objResponse As New RALNELIA.B2B.Library.InvoicingBaseTypes.ResponseAPI_Type(Of RALNELIA.B2B.Library.InvoicingBaseTypes.Credential_Type)

        ' For a config path "D:\App\x.config" the root is "D:\"; the same root is later passed to
        ' UtentiGetAllPrograms.
        Dim strDriveEsercizio As String = System.IO.Directory.GetDirectoryRoot(strConfigFileName)
        Dim strPath As String = ""
        ' The root without its closing separator is the drive: "D:\" gives "D:\EVOL-STD", a share
        ' "\\srv\share" gives "\\srv\share\EVOL-STD", the root "/" gives "\EVOL-STD".
        strPath = String.Format("{0}\EVOL-STD", strDriveEsercizio.TrimEnd("\"c, "/"c))

        'Creo una classe dati
        Dim objDS As New Bridator.Framework.Base.Serv_Persistenza.dsS520Messaggi
        'Carica il file di configurazione di ItalDB nella directory delle configurazioni
        Dim objDbConfig As Bridator.Framework.Base.Serv_DefBase.DbConfig
        ' The IdItalMenu configuration is built from strPath with the new dataset and loaded
        ' before ReadDbSetting reads the setting back.
        objDbConfig = Bridator.Framework.Base.Serv_DefBase.DbConfig.CreateDbConfig(Bridator.Framework.Base.Serv_Utility.ProcedureNET.IdItalMenu, strPath, objDS, True)
        Bridator.Framework.Base.Serv_DefBase.DbConfig.LoadDbSetting(objDbConfig)

        Dim objDbSetting As New Bridator.Framework.Base.Serv_DefBase.DbConfig
        objDbSetting = Bridator.Framework.Base.Serv_DefBase.DbConfig.ReadDbSetting()

        Dim objResponseGetDrives As RALNELIA.B2B.Library.InvoicingBaseTypes.ResponseAPI_Type(Of List(Of Bridator.Framework.Base.Pres_Utenti.Program))
        ' A failed listing stops the operation here and its Error is passed back unchanged.
        objResponseGetDrives = SHRUtenti.UtentiGetAllPrograms(strDriveEsercizio)

        If Not objResponseGetDrives.success Then
            objResponse.success = False
            objResponse.Error = objResponseGetDrives.Error
            Return objResponse
        End If

        Dim strItalMenuPath As String = ""
        Dim strSDPath As String = ""

        ' If a key appears more than once, the last program wins. If no ItalMenu entry is found
        ' bridator path stays empty, and the configuration step below throws on the empty path.
        For Each objProgram As Bridator.Framework.Base.Pres_Utenti.Program In objResponseGetDrives.Data
            ' Each path is drive plus complete path with a trailing separator, built by
            ' _SD_GetCredential_CompletePathWithDrive.
            If objProgram.Key = Bridator.Framework.Base.Serv_Utility.ProcedureNET.IdAnagrafica Then strSDPath = _SD_GetCredential_CompletePathWithDrive(objProgram.Drive, objProgram.CompletePath)
            If objProgram.Key = Bridator.Framework.Base.Serv_Utility.ProcedureNET.IdItalMenu Then strItalMenuPath = _SD_GetCredential_CompletePathWithDrive(objProgram.Drive, objProgram.CompletePath)
        Next
        ' Done before the cross-domain call below, so the ItalMenu configuration data is already
        ' in this domain when that call runs; exceptions from this step are not caught here.
        _SD_GetCredential_AppDomain_SetData_FileConfig_Italmenu(strItalMenuPath)

        'Non ho acora errori da raccontare
        Dim objp As Object()
        ' ReDim with upper bound 1 gives two elements, filled in the order the invoked method
        ' receives them.
        ReDim objp(1)
        objp(0) = "BNInterop"
        objp(1) = objData

        Try
            ' success is set before the call, so the Catch is the only place that turns it False.
            objResponse.success = True
            ' Add registers a domain for IdAnagrafica with base folder strSDPath and
            ' "Application.config" under it; InvokeMethodIntoAppDomain then gets that result, the
            ' folder, the DLL and type names, the method name and objp. A return value of another
            ' type makes CType throw, which the Catch reports.
            objResponse.Data = CType(New Bridator.Framework.Base.Pres_Utility.GestioneAppDomain().InvokeMethodIntoAppDomain(New Bridator.Framework.Base.Pres_Utility.GestioneAppDomain().Add(Bridator.Framework.Base.Serv_Utility.ProcedureNET.IdAnagrafica, strSDPath, Nothing, String.Concat(strSDPath, System.IO.Path.DirectorySeparatorChar, "Application.config"), "", Bridator.Framework.Base.Serv_Utility.ProcedureNET.NomeApplicativo(Bridator.Framework.Base.Serv_Utility.ProcedureNET.IdAnagrafica, "")), strSDPath, "Bridator.Anagrafica.Base.Doap_Anagrafica.dll", "Bridator.Anagrafica.Base.Doap_Anagrafica.DoapAnagrafica", "GetB2BGedentials", objp), RALNELIA.B2B.Library.InvoicingBaseTypes.Credential_Type)

        Catch ex As System.Exception
            objResponse.success = False
            objResponse.Error = New RALNELIA.B2B.Library.InvoicingBaseTypes.ResponseAPIErr_Type
            ' The method runs through reflection in another domain: its own exception is the innermost one.
            objResponse.Error.error_description = ex.GetBaseException().Message
        End Try

        Return objResponse
    End Function
    ''' <summary>
    ''' Drive and path are joined with no separator between them, so Drive must carry its own: "D:"
    ''' and "\Prog\Anag" give "D:\Prog\Anag\". One trailing separator is ensured, so two empty
    ''' inputs give just the separator.
    ''' </summary>
    Private Function _SD_GetCredential_CompletePathWithDrive(ByVal strDrive As String, ByVal strCompletePath As String) As String
        Dim strReturnPath As String
        strReturnPath = String.Format("{0}{1}", strDrive, strCompletePath)
        If Not strReturnPath.EndsWith(System.IO.Path.DirectorySeparatorChar) Then strReturnPath += System.IO.Path.DirectorySeparatorChar
        Return strReturnPath
    End Function
    ''' <summary>
    ''' Points this domain's APP_CONFIG_FILE at the ItalMenu configuration file in the program
    ''' folder and stores that file's XML text as domain data under "FILE_" plus the domain name
    ''' returned by GetDominioConfig.
    ''' </summary>
    Private Sub _SD_GetCredential_AppDomain_SetData_FileConfig_Italmenu(ByVal strPath As String)
        Dim strFileConfig As String = ""
        'Costruisco il percorso al FileConfig, ma chi lo crea?
        strFileConfig = String.Format("{0}\Bridator.ItalMenu.Base.Pres_ItalMenu.exe.config", System.IO.Path.GetDirectoryName(strPath))
        AppDomain.CurrentDomain.SetData("APP_CONFIG_FILE", strFileConfig)

        '70310 - Leggi file config
        Dim FileConfigOut As New Xml.XmlDocument()
        ' Without preserved whitespace the formatting is dropped, so the OuterXml stored below is
        ' compact text.
        FileConfigOut.PreserveWhitespace = False
        ' Load throws when the file is missing or not XML, and the exception leaves
        ' _SD_GetCredential and becomes the error response in _Main.
        FileConfigOut.Load(strFileConfig)
        '70310 FINE Leggi file config

        Dim strDominio As String = Bridator.Framework.Base.Serv_Xml.BridatorXmlAppConfig.GetDominioConfig(AppDomain.CurrentDomain)
        AppDomain.CurrentDomain.SetData("FILE_" & strDominio, FileConfigOut.OuterXml)
    End Sub
#End Region
#Region "WriteCall_Accounting"
    ''' <summary>
    ''' Gets a token with the command-line credentials first. If the token request fails, bridator error
    ''' is returned and the accreditation call is skipped.
    ''' </summary>
    Private Function _B2B_UserAccreditation(ByVal strConfigFileName As String, ByVal strUser As String, ByVal strPsw As String, ByVal strFileIn As String) As RALNELIA.B2B.Library.InvoicingBaseTypes.ResponseAPI_Type(Of RALNELIA.B2B.Library.InvoicingBaseTypes.Credential_Type)

        Dim objResponse As New RALNELIA.B2B.Library.InvoicingBaseTypes.ResponseAPI_Type(Of RALNELIA.B2B.Library.InvoicingBaseTypes.Credential_Type)

        ' CensimentoB2B gets only the configuration path; the credentials reach the service
        ' through GetToken.
        Dim objB2B As New CensimentoB2B(strConfigFileName)

        Dim objData As New RALNELIA.B2B.Library.InvoicingBaseTypes.UserAccreditation_Type
        objData = CType(JsonConvert.DeserializeObject(System.IO.File.ReadAllText(strFileIn), GetType(RALNELIA.B2B.Library.InvoicingBaseTypes.UserAccreditation_Type)), RALNELIA.B2B.Library.InvoicingBaseTypes.UserAccreditation_Type)

        Dim objTokenResponse As RALNELIA.B2B.Library.InvoicingBaseTypes.ResponseAPI_Type(Of String) = Nothing
        objTokenResponse = objB2B.GetToken(strUser, strPsw)
        If Not objTokenResponse.success Then
            objResponse.success = False
            objResponse.Error = objTokenResponse.Error
            Return objResponse
        End If

        ' The token text is the first argument, and the service's response is returned as it is.
        objResponse = objB2B.AbilitaSubClienteB2B(objTokenResponse.Data, objData)

        Return objResponse
    End Function
    ''' <summary>
    ''' Same order as UserAccreditation: the request file is read before the token is asked for, so
    ''' a bad file fails without any token request, and only TaxId is checked.
    ''' </summary>
    Private Function _B2B_UserEnabled(ByVal strConfigFileName As String, ByVal strUser As String, ByVal strPsw As String, ByVal strFileIn As String) As RALNELIA.B2B.Library.InvoicingBaseTypes.ResponseAPI_Type(Of Boolean)

        Dim objResponse As New RALNELIA.B2B.Library.InvoicingBaseTypes.ResponseAPI_Type(Of Boolean)

        Dim objB2B As New CensimentoB2B(strConfigFileName)

        Dim objData As New B2BUserEnabled_Type
        objData = CType(JsonConvert.DeserializeObject(System.IO.File.ReadAllText(strFileIn), GetType(B2BUserEnabled_Type)), B2BUserEnabled_Type)

        Dim objTokenResponse As RALNELIA.B2B.Library.InvoicingBaseTypes.ResponseAPI_Type(Of String) = Nothing
        objTokenResponse = objB2B.GetToken(strUser, strPsw)
        If Not objTokenResponse.success Then
            objResponse.success = False
            objResponse.Error = objTokenResponse.Error
            Return objResponse
        End If

        objResponse = objB2B.CheckUtenteAbilitatoB2B(objTokenResponse.Data, objData.TaxId)

        Return objResponse
    End Function
    ''' <summary>
    ''' Same request shape and token step as UserEnabled, but the service answer is a string.
    ''' </summary>
    Private Function _B2B_GetInfoUtente(ByVal strConfigFileName As String, ByVal strUser As String, ByVal strPsw As String, ByVal strFileIn As String) As RALNELIA.B2B.Library.InvoicingBaseTypes.ResponseAPI_Type(Of String)

        Dim objResponse As New RALNELIA.B2B.Library.InvoicingBaseTypes.ResponseAPI_Type(Of String)

        Dim objB2B As New CensimentoB2B(strConfigFileName)

        Dim objData As New B2BUserEnabled_Type
        objData = CType(JsonConvert.DeserializeObject(System.IO.File.ReadAllText(strFileIn), GetType(B2BUserEnabled_Type)), B2BUserEnabled_Type)

        Dim objTokenResponse As RALNELIA.B2B.Library.InvoicingBaseTypes.ResponseAPI_Type(Of String) = Nothing
        objTokenResponse = objB2B.GetToken(strUser, strPsw)
        If Not objTokenResponse.success Then
            objResponse.success = False
            objResponse.Error = objTokenResponse.Error
            Return objResponse
        End If

        objResponse = objB2B.GetInfoUtente(objTokenResponse.Data, objData.TaxId)

        Return objResponse
    End Function
    ''' <summary>
    ''' Reads no request file; only the token is sent.
    ''' </summary>
    Private Function _B2B_CheckAbilitazioneCNDCEC(ByVal strConfigFileName As String, ByVal strUser As String, ByVal strPsw As String) As RALNELIA.B2B.Library.InvoicingBaseTypes.ResponseAPI_Type(Of Boolean)

        Dim objResponse As New RALNELIA.B2B.Library.InvoicingBaseTypes.ResponseAPI_Type(Of Boolean)

        Dim objB2B As New CensimentoB2B(strConfigFileName)

        Dim objTokenResponse As RALNELIA.B2B.Library.InvoicingBaseTypes.ResponseAPI_Type(Of String) = Nothing
        objTokenResponse = objB2B.GetToken(strUser, strPsw)
        If Not objTokenResponse.success Then
            objResponse.success = False
            objResponse.Error = objTokenResponse.Error
            Return objResponse
        End If

        objResponse = objB2B.CheckAbilitazioneCNDCEC(objTokenResponse.Data)

        Return objResponse
    End Function
    ''' <summary>
    ''' Uses the DelegaAdE client, and the username is passed again beside the token to UploadData.
    ''' </summary>
    Private Function _B2B_DelegaAdE(ByVal strConfigFileName As String, ByVal strUser As String, ByVal strPsw As String, ByVal strFileIn As String) As RALNELIA.B2B.Library.InvoicingBaseTypes.ResponseAPI_Type(Of List(Of RALNELIA.B2B.Library.InvoicingBaseTypes.WSB2BResposeSubject_Type))

        Dim objResponse As New RALNELIA.B2B.Library.InvoicingBaseTypes.ResponseAPI_Type(Of List(Of RALNELIA.B2B.Library.InvoicingBaseTypes.WSB2BResposeSubject_Type))

        Dim objB2BDelega As New DelegaAdE(strConfigFileName)

        Dim objData As New RALNELIA.B2B.Library.InvoicingBaseTypes.WSIntermediario_Type
        objData = CType(JsonConvert.DeserializeObject(System.IO.File.ReadAllText(strFileIn), GetType(RALNELIA.B2B.Library.InvoicingBaseTypes.WSIntermediario_Type)), RALNELIA.B2B.Library.InvoicingBaseTypes.WSIntermediario_Type)

        Dim objTokenResponse As RALNELIA.B2B.Library.InvoicingBaseTypes.ResponseAPI_Type(Of String) = Nothing
        objTokenResponse = objB2BDelega.GetToken(strUser, strPsw)
        If Not objTokenResponse.success Then
            objResponse.success = False
            objResponse.Error = objTokenResponse.Error
            Return objResponse
        End If

        objResponse = objB2BDelega.UploadData(strUser, objTokenResponse.Data, objData)

        Return objResponse
    End Function
    ''' <summary>
    ''' Has no token step here: username and password go straight to BulkImport.Import, and the
    ''' result is a BulkImportResponse_Type rather than a ResponseAPI_Type.
    ''' </summary>
    Private Function _B2B_BulkImport(ByVal strConfigFileName As String, ByVal strUser As String, ByVal strPsw As String, ByVal strFileIn As String) As RALNELIA.B2B.Library.InvoicingBaseTypes.BulkImportResponse_Type

        Dim objResponse As New RALNELIA.B2B.Library.InvoicingBaseTypes.BulkImportResponse_Type

        Dim objData As New RALNELIA.B2B.Library.InvoicingBaseTypes.BulkImport_Type
        objData = CType(JsonConvert.DeserializeObject(System.IO.File.ReadAllText(strFileIn), GetType(RALNELIA.B2B.Library.InvoicingBaseTypes.BulkImport_Type)), RALNELIA.B2B.Library.InvoicingBaseTypes.BulkImport_Type)


        Dim importer As BulkImport
        importer = New BulkImport(strConfigFileName)
        objResponse = importer.Import(strUser, strPsw, objData)

        Return objResponse
    End Function
#End Region
    ''' <summary>
    ''' Sends no request data; the New on the next line is replaced by the service result.
    ''' </summary>
    Private Function _B2B_GetStatiPDS(ByVal objB2B As ServiziB2B) As RALNELIA.B2B.Library.InvoicingBaseTypes.ResponseAPI_Type(Of RALNELIA.B2B.Library.InvoicingBaseTypes.StatiPDS_Response)

        Dim objResponse As New RALNELIA.B2B.Library.InvoicingBaseTypes.ResponseAPI_Type(Of RALNELIA.B2B.Library.InvoicingBaseTypes.StatiPDS_Response)

        objResponse = objB2B.GetStatiPDS()

        Return objResponse
    End Function
    ''' <summary>
    ''' First reuses an already loaded assembly whose full name contains the requested name, then
    ''' tries "&lt;simple name&gt;.dll" in the base directory; returning Nothing lets the load fail
    ''' in the usual way.
    ''' </summary>
    Private Function _AssemblyResolveEventHandler(ByVal sender As Object, ByVal args As ResolveEventArgs) As System.Reflection.Assembly
        Dim assembly As System.Reflection.Assembly

        'Ricerca se l'AppDomain è già stato caricato quell'assembly
        For Each assembly In AppDomain.CurrentDomain.GetAssemblies()
            If assembly.FullName.IndexOf(args.Name) = -1 Then Continue For
            Return assembly
        Next

        'Se si arriva qui significa che NON è stato caricato.
        'Carica l'assembly dalla cartella dell'applicazione
        Dim strFileName As String
        ' The text before the first comma is the simple name: "Foo.Bar, Version=..." gives
        ' "Foo.Bar.dll", so version and key parts play no role in this fallback.
        strFileName = args.Name.Split(","c)(0) & ".dll"

        Dim strFullFile As String
        strFullFile = System.IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, strFileName)
        ' LoadFile loads from exactly this path.
        If System.IO.File.Exists(strFullFile) Then Return System.Reflection.Assembly.LoadFile(strFullFile)

        Return Nothing
    End Function
    ''' <summary>
    ''' Serializes any response object as indented JSON and writes it with Encoding.Default, which
    ''' on .NET Framework is the system ANSI code page.
    ''' </summary>
    Private Sub _WriteResponse(ByVal strFileOut As String, ByVal objResponse As Object)
        ' The old file is removed first; the writer opened with append False would also truncate
        ' it.
        If System.IO.File.Exists(strFileOut) Then System.IO.File.Delete(strFileOut)
        Dim sw As New System.IO.StreamWriter(strFileOut, False, System.Text.Encoding.Default)
        sw.Write(JsonConvert.SerializeObject(objResponse, Newtonsoft.Json.Formatting.Indented))
        sw.Flush()
        sw.Close()
    End Sub

    ''' <summary>
    ''' Reports only the innermost exception: for A wrapping B wrapping C the text describes C, and
    ''' the messages of A and B are left out. The result is a timestamp line followed by six
    ''' labelled lines (Tipo, Messaggio, Componente, Classe, Metodo, Trace), each ending with a
    ''' newline.
    ''' </summary>
    Private Function _RetDescrError(ByVal objException As System.Exception) As String
        Dim strNodo As String = "---"

        Dim objException_Base As System.Exception = objException

        Dim objException_Gen As System.Exception = objException_Base
        Do While objException_Gen.InnerException IsNot Nothing
            objException_Gen = objException_Gen.InnerException
        Loop

        Dim strExceptionType As String = ""
        Dim strExceptionMessage As String = ""
        Dim strExceptionSource As String = ""
        Dim strTargetSiteDeclaringType As String = ""
        Dim strTargetSiteName As String = ""
        Dim strStackTrace As String = ""

        ' Each detail is read in bridator own Try so that one unavailable piece becomes "---" instead
        ' of losing the whole text. TargetSite, for example, can be Nothing, and then reading bridator
        ' members throws.
        Try
            strExceptionType = objException_Gen.[GetType]().ToString()
        Catch
            strExceptionType = strNodo
        End Try

        Try
            strExceptionMessage = objException_Gen.Message
        Catch
            strExceptionMessage = strNodo
        End Try

        Try
            strExceptionSource = objException_Gen.Source
        Catch
            strExceptionSource = strNodo
        End Try

        Try
            strTargetSiteDeclaringType = ""
            strTargetSiteDeclaringType = objException_Gen.TargetSite.DeclaringType.FullName
        Catch
            strTargetSiteDeclaringType = strNodo
        End Try

        Try
            strTargetSiteName = ""
            strTargetSiteName = objException_Gen.TargetSite.Name
        Catch
            strTargetSiteName = strNodo
        End Try

        Try
            strStackTrace = objException_Gen.StackTrace
        Catch
            strStackTrace = strNodo
        End Try

        Dim strDescrError As New Text.StringBuilder()

        With strDescrError
            ' Now.ToString uses the current culture's date and time format.
            .Append(Now.ToString())
            .Append(ControlChars.NewLine)
            .AppendFormat("Tipo: {0}", strExceptionType)
            .Append(ControlChars.NewLine)
            .AppendFormat("Messaggio: {0}", strExceptionMessage)
            .Append(ControlChars.NewLine)
            .AppendFormat("Componente: {0}", strExceptionSource)
            .Append(ControlChars.NewLine)
            .AppendFormat("Classe: {0}", strTargetSiteDeclaringType)
            .Append(ControlChars.NewLine)
            .AppendFormat("Metodo: {0}", strTargetSiteName)
            .Append(ControlChars.NewLine)
            .AppendFormat("Trace: {0}", strStackTrace)
            .Append(ControlChars.NewLine)
        End With

        Return strDescrError.ToString()
    End Function
End Module
