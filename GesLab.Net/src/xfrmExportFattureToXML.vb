' Exports chosen fiscal documents of the current structure as electronic-invoice XML files, one
' file for each document. CaricaGrigliaFatture fills the grid from DocumentiFiscali joined with
' Pazienti, and Elabora walks the selected rows, calling Produci_Invia_Fattura for each one. That
' chain runs in a fixed order. LeggiDatiFattura fills the shared Fattura structure; CreaFileXML
' loads Cedente, Trasmittente and Cessionario, builds the invoice object graph and serializes it;
' AggiornaDatabasePerInvioEffettuato then advances the stored send counter and flags the document
' as exported. Failures are not thrown upward but appended to sLog, whose text becomes the error
' message for that document.
Imports DevExpress.XtraSplashScreen
Imports System.IO
Imports System.Xml.Serialization
Imports Media.B2B.Framework
Imports Media.Base.Framework

Public Class xfrmExportFattureToXML

#Region "Dichiarazioni"

    Public Structure sAzienda
        Dim _decQuantita As Integer
        Dim _decPrezzi As Integer
        Dim _decSconti As Integer
        Dim _decImporti As Integer
        Dim _decPeso As Integer
    End Structure
    ''' <summary>
    ''' Supplier data, filled by LeggeDatiCedente from the Proprietari row of the current structure;
    ''' the representative, transmitter and stamp-related members are not assigned in this form.
    ''' </summary>
    Public Structure sCedente
        Dim _IdPaese As String
        Dim _IdPartitaIva As String
        Dim _IdCodiceFiscale As String
        Dim _Denominazione As String
        Dim _Sesso As Integer
        Dim _Cognome As String
        Dim _Nome As String
        Dim _Titolo As String
        Dim _RegimeFiscale As String
        Dim _SedeIndirizzo As String
        Dim _SedeCap As String
        Dim _SedeComune As String
        Dim _SedeProvincia As String
        Dim _SedeCodNazione As String
        Dim _Telefono As String
        Dim _Fax As String
        Dim _Email As String
        Dim _RappresentanteFiscale As Long
        Dim _IdTrasmittente As Long
        ''' <summary>
        ''' Holds the stored ProgressivoInvioFE value after LeggeDatiCedente, and that value plus
        ''' one after CreaFileXML has run, because CreaFileXML increments it in memory before naming
        ''' the file.
        ''' </summary>
        Dim _ProgressivoFE As Long
        Dim _IdSpeseBolli As Integer
        Dim _IdCodiceIvaBolli As Integer
    End Structure

    ''' <summary>
    ''' Customer data for the patient of the current document, filled by LeggiDatiCessionario using
    ''' Fattura.CFPaziente as the lookup key.
    ''' </summary>
    Public Structure sCessionario
        Dim _IdPaese As String
        Dim _IdPartitaIva As String
        Dim _IdCodiceFiscale As String
        Dim _EmailPec As String
        Dim _Denominazione As String
        Dim _Sesso As Integer
        Dim _Cognome As String
        Dim _Nome As String
        Dim _PersonaFisica As Boolean
        Dim _SedeIndirizzo As String
        Dim _SedeCap As String
        Dim _SedeComune As String
        Dim _SedeProvincia As String
        Dim _SedeCodNazione As String
        Dim _Telefono As String
        Dim _Email As String

    End Structure

    ''' <summary>
    ''' Transmitter data, read from the same Proprietari row as the supplier; its fiscal code is
    ''' taken from the Piva column.
    ''' </summary>
    Public Structure sTrasmittente
        Dim _IdPaese As String
        Dim _IdCodiceFiscale As String
        Dim _Telefono As String
        Dim _Email As String
        Dim _ProgressivoInvio As Long
    End Structure
    ''' <summary>
    ''' Header data of the document being exported, reloaded by LeggiDatiFattura for every document
    ''' and read by CreaFileXML and LeggiDatiCessionario.
    ''' </summary>
    Public Structure sFattura
        Public TipoDocumento As String
        Public DataDocumento As Date
        Public Protocollo As String
        Public Riferimento As String
        ''' <summary>
        ''' Sum of importoEsami and importoTicket only; the stamp amount is kept apart in
        ''' TotaleBolli and added back only for ImportoTotaleDocumento.
        ''' </summary>
        Public TotaleDocumento As Double
        Public TotaleBolli As Double
        Public CFPaziente As String
        Public RagSoc As String
        Public DescrizioneCorpo As String
        Public StatoInvio As Integer
        Public IdPagamento As Integer
        Public RiferimentoAmministrazione As String
    End Structure

    ''' <summary>
    ''' These structures are shared state for one document at a time: each export step overwrites
    ''' them, so the steps must run in the order used by Produci_Invia_Fattura.
    ''' </summary>
    Public Azienda As sAzienda
    Public Trasmittente As sTrasmittente
    Public Cedente As sCedente
    Public Cessionario As sCessionario
    Public Fattura As sFattura

    Public Const URL As String = "https://servizi-ms-frontend.bluenext.it/b2bwebapi/"
    Public Const URLAccesso As String = "https://servizi.bluenext.it"

    ''' <summary>
    ''' Full path of the last XML file written, set by CreaFileXML before the file is created.
    ''' </summary>
    Public _nomeFileXML As String

    Public _objList As RALNELIA.B2B.Library.InvoicingBaseTypes.ListFilesResponse_Type = Nothing
    Public _objListV3 As RALNELIA.B2B.Library.InvoicingBaseTypes.ListFilesResponse_TypeV3 = Nothing

    Public client As New GesLabToXml.B2BWebApiClient()


#End Region

    ''' <summary>
    ''' Error text collected during one document; cleared at the start of Produci_Invia_Fattura,
    ''' appended to by every reading, writing and updating step, and returned as that document's
    ''' message.
    ''' </summary>
    Private sLog As String

    ''' <summary>
    ''' Exports the checked grid rows one by one. Each document succeeds or fails on bridator own, and
    ''' only successes are counted in the final message.
    ''' </summary>
    Private Sub Elabora()
        Dim iRighe As Integer
        Dim drDataRow As DataRow
        Dim wsRisposta As String
        Dim lDoc As Integer
        Dim iDoc As Integer
        Dim sMsgErrore As String
        Dim arr() As Integer

        sMsgErrore = ""
        lDoc = 0
        iDoc = 0
        ' Row handles of the selected grid rows; an empty selection stops here before any
        ' confirmation or splash screen is shown.
        arr = grdFatture.GetSelectedRows
        iRighe = arr.Length
        If iRighe = 0 Then
            MessageBox.Show(Me, "Impossibile elaborare.Nessun documento selezionato", "Avviso", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        If MessageBox.Show(Me, "Confermi l'esportazione delle fatture selezionate? ", "Avviso", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.No Then
            Exit Sub
        End If
        SplashScreenManager.ShowForm(Me, GetType(xfrmWait), True, True, False)
        Me.Cursor = Cursors.WaitCursor
        For r = 0 To iRighe - 1
            ' Negative handles are skipped, so only handles at or above zero are turned into data
            ' rows.
            If arr(r) >= 0 Then
                grdFatture.FocusedRowHandle = arr(r)
                drDataRow = grdFatture.GetDataRow(arr(r))
                ' Rows whose IdSpesa is zero are skipped and count neither as success nor as
                ' error.
                If drDataRow.Item("IdSpesa") <> 0 Then
                    wsRisposta = Produci_Invia_Fattura(drDataRow.Item("IdSpesa"))
                    ' A non-empty reply means failure: the splash form is closed so the error box
                    ' is visible, then shown again before the next row.
                    If wsRisposta.Length > 0 Then
                        Me.Cursor = Cursors.Default
                        SplashScreenManager.CloseForm(False)
                        Messaggi.Critico(wsRisposta, "Errore...")
                        Me.Cursor = Cursors.WaitCursor
                        SplashScreenManager.ShowForm(My.Forms.frmInizio, GetType(xfrmWait), True, True, False)
                    Else
                        ' Only documents returned with an empty message are counted; the final
                        ' message reports this count, not the number of selected rows.
                        lDoc += 1
                    End If
                End If
            End If
        Next
        Me.Cursor = Cursors.Default
        SplashScreenManager.CloseForm(False)
        If lDoc > 0 Then
            Messaggi.Info("n° " & (lDoc).ToString & " fatture esportate con successo, nella cartella " & PercorsoXML, "Messaggio...")
        Else
            Messaggi.Avviso("Nessun fattura esportata.", "Messaggio...")
        End If
        ' Reloading the grid reflects the new EsportatoB2B flags; with chkExport checked the
        ' exported documents drop out of the list.
        CaricaGrigliaFatture()
    End Sub
    ''' <summary>
    ''' Runs the export steps for one document and returns an empty string on success, or the
    ''' collected sLog text prefixed by a header otherwise. Reading must come first because
    ''' CreaFileXML and LeggiDatiCessionario use the Fattura values it sets.
    ''' </summary>
    Private Function Produci_Invia_Fattura(IdSpesa As Integer) As String
        Dim sMsgErrore As String
        Dim nErrore As Integer

        nErrore = 0
        sMsgErrore = ""
        ' Clearing sLog here keeps messages from a previous document out of this document's
        ' result.
        sLog = ""
        ' On a reading failure the header uses Fattura.Protocollo, which LeggiDatiFattura has
        ' reset to an empty string, so the number is blank in that message.
        If Not LeggiDatiFattura(IdSpesa) Then
            nErrore += 1
        End If
        If nErrore > 0 Then
            sLog = "ERRORI: Documento numero " & Fattura.Protocollo & vbCrLf & sLog
            Return sLog
        End If
        ' The database is updated only after the XML file step reports success, so a document
        ' whose file step fails stays not exported and keeps the counter unchanged.
        If Not CreaFileXML(IdSpesa) Then
            sLog = "ERRORI: Documento  numero " & Fattura.Protocollo & vbCrLf & sLog
            Return sLog
        End If
        ' By this point the XML file has been written; a failure here only changes the message
        ' header and still makes Elabora treat the document as not exported.
        If Not AggiornaDatabasePerInvioEffettuato(IdSpesa) Then
            sLog = "ERRORI: " & vbCrLf & sLog
        End If
        Return sLog
    End Function

    ''' <summary>
    ''' Marks a document as sent: it first adds one to ProgressivoInvioFE of the current structure,
    ''' then sets EsportatoB2B for the document. CreaFileXML derives the file number as the stored
    ''' value plus one without saving it, so this increment keeps the stored counter in step and the
    ''' next file gets the next number.
    ''' </summary>
    Public Function AggiornaDatabasePerInvioEffettuato(IdSpesa As Long) As Boolean
        Dim dbConnection As SqlClient.SqlConnection
        Dim dbCommand As SqlClient.SqlCommand
        Dim fgOK As Boolean

        dbConnection = New SqlClient.SqlConnection(GetConnectionString)
        dbCommand = New SqlClient.SqlCommand
        fgOK = True
        Try
            dbConnection.Open()
            ' The counter is raised in the database rather than written from
            ' Cedente._ProgressivoFE, so the new value is the stored value plus one.
            dbCommand.CommandText = ("Update Proprietari SET ProgressivoInvioFE=ProgressivoInvioFE+1 Where IdProprietario=@IdProprietario")
            dbCommand.Parameters.AddWithValue("@IdProprietario", Struttura.IdStruttura)
            dbCommand.CommandType = CommandType.Text
            dbCommand.Connection = dbConnection
            dbCommand.ExecuteNonQuery()

            ' The same command object is reused for the second statement; the two updates run
            ' without a transaction, so an error in this one leaves the counter update applied.
            dbCommand.CommandText = ("Update DocumentiFiscali SET EsportatoB2B=1 Where IdSpesa=" & (IdSpesa).ToString)
            dbCommand.CommandType = CommandType.Text
            dbCommand.Connection = dbConnection
            dbCommand.ExecuteNonQuery()
        Catch ex As Exception
            fgOK = False
            sLog += "- Errore in fase di aggiornamento stato documento: " & ex.Message & vbCrLf
        Finally
            If (dbConnection.State = ConnectionState.Open) Then dbConnection.Close()
        End Try
        Return fgOK
    End Function
    ''' <summary>
    ''' Loads one document and its patient into Fattura, returning True only when a row is found and
    ''' read without error. Because of the inner join, a document whose cfPaziente has no row in
    ''' Pazienti gives no row and the result is False.
    ''' </summary>
    Public Function LeggiDatiFattura(IdFattura As Long) As Boolean
        Dim dbConnection As SqlClient.SqlConnection
        Dim dbRead As SqlClient.SqlDataReader
        Dim dbCommand As SqlClient.SqlCommand
        Dim StrSql As String
        Dim fgOK As Boolean
        Dim s As String

        dbConnection = New SqlClient.SqlConnection(GetConnectionString)
        dbCommand = New SqlClient.SqlCommand
        StrSql = ""
        fgOK = False
        s = ""
        ' Fields are reset first so that a failed read does not leave the previous document's
        ' values behind; CFPaziente and DescrizioneCorpo are not in this reset.
        With Fattura
            .TipoDocumento = "0"
            .DataDocumento = Nothing
            .Protocollo = ""
            .RagSoc = ""
            .IdPagamento = 0
            .TotaleDocumento = 0
            .TotaleBolli = 0
            .Riferimento = ""
            .StatoInvio = 0
        End With
        Try
            dbConnection.Open()
            s = "Select DocumentiFiscali.TipoDocumento, DocumentiFiscali.dataEmissione, DocumentiFiscali.repartoDoc, DocumentiFiscali.numDocumento, "
            s = s & "DocumentiFiscali.dataPagamento, DocumentiFiscali.repDocRiferimento, DocumentiFiscali.numDocRiferimento, DocumentiFiscali.dataDocFattRiferimento, DocumentiFiscali.flagPagamentoAnticipato,"
            s = s & "DocumentiFiscali.flagOperazione, DocumentiFiscali.CodiceEsame1, DocumentiFiscali.CodiceEsame2, DocumentiFiscali.CodiceEsame3, DocumentiFiscali.CodiceEsame4,"
            s = s & "DocumentiFiscali.CodiceEsame5, DocumentiFiscali.CodiceEsame6, DocumentiFiscali.CodiceEsame7, DocumentiFiscali.CodiceEsame8, DocumentiFiscali.CodiceEsame9, "
            s = s & "DocumentiFiscali.importoEsami,DocumentiFiscali.importoTicket, "
            s = s & "DocumentiFiscali.DescEsame1,DocumentiFiscali.DescEsame2, DocumentiFiscali.DescEsame3, DocumentiFiscali.DescEsame4, DocumentiFiscali.DescEsame5, DocumentiFiscali.DescEsame6, DocumentiFiscali.DescEsame7, DocumentiFiscali.DescEsame8,"
            s = s & "DocumentiFiscali.DescEsame9, DocumentiFiscali.Bollo, DocumentiFiscali.TipoPagamento, Pazienti.Nominativo, Pazienti.CFPaziente "
            s = s & " From DocumentiFiscali INNER Join Pazienti On DocumentiFiscali.cfPaziente = Pazienti.CFPaziente"
            s = s & " Where IdSpesa=" & IdFattura
            StrSql = s
            dbCommand.CommandText = (StrSql)
            dbCommand.CommandType = CommandType.Text
            dbCommand.Connection = dbConnection
            dbRead = dbCommand.ExecuteReader()
            ' Only the first matching row is read.
            If dbRead.Read Then
                With Fattura
                    .TipoDocumento = ValoreCampo(Of String).Value(dbRead("TipoDocumento"), "")
                    .DataDocumento = ValoreCampo(Of Date).Value(dbRead("dataEmissione"), Date.MinValue)
                    If ValoreCampo(Of String).Value(dbRead("repartoDoc"), "") <> "" Then
                        ' Example: numDocumento 15 with repartoDoc A gives the protocol 15/A; an
                        ' empty repartoDoc gives just 15.
                        .Protocollo = ValoreCampo(Of Integer).Value(dbRead("numDocumento"), 0).ToString & "/" & ValoreCampo(Of String).Value(dbRead("repartoDoc"), "")
                    Else
                        .Protocollo = ValoreCampo(Of Integer).Value(dbRead("numDocumento"), 0).ToString
                    End If
                    .CFPaziente = ValoreCampo(Of String).Value(dbRead("CFPaziente"), "")
                    .RagSoc = ValoreCampo(Of String).Value(dbRead("Nominativo"), "")
                    ' The stamp column is read into TotaleBolli below and is not part of this
                    ' total, unlike the TotaleDocumento column shown in the grid.
                    .TotaleDocumento = ValoreCampo(Of Decimal).Value(dbRead("importoesami"), Decimal.Zero) + ValoreCampo(Of Decimal).Value(dbRead("importoticket"), Decimal.Zero)
                    .TotaleBolli = ValoreCampo(Of Decimal).Value(dbRead("Bollo"), Decimal.Zero)
                    .IdPagamento = ValoreCampo(Of Integer).Value(dbRead("TipoPagamento"), 0)

                    ' A reference to another document is built only when the type is not F, using
                    ' the same number/department pattern as the protocol; for type F, Riferimento
                    ' stays empty.
                    If ValoreCampo(Of String).Value(dbRead("TipoDocumento"), "") <> "F" Then
                        If ValoreCampo(Of String).Value(dbRead("repDocRiferimento"), "") <> "" Then
                            .Riferimento = ValoreCampo(Of Integer).Value(dbRead("numDocRiferimento"), 0).ToString & "/" & ValoreCampo(Of String).Value(dbRead("repDocRiferimento"), "")
                        Else
                            .Riferimento = ValoreCampo(Of Integer).Value(dbRead("numDocRiferimento"), 0).ToString
                        End If
                    End If
                    ' The nine exam descriptions are joined with line breaks, skipping empty ones.
                    ' Example: DescEsame1 X, DescEsame2 empty and DescEsame3 Z give X, a line
                    ' break, then Z.
                    .DescrizioneCorpo = ValoreCampo(Of String).Value(dbRead("DescEsame1"), "")
                    .DescrizioneCorpo += IIf(ValoreCampo(Of String).Value(dbRead("DescEsame2"), "") <> "", vbCrLf & ValoreCampo(Of String).Value(dbRead("DescEsame2"), ""), "")
                    .DescrizioneCorpo += IIf(ValoreCampo(Of String).Value(dbRead("DescEsame3"), "") <> "", vbCrLf & ValoreCampo(Of String).Value(dbRead("DescEsame3"), ""), "")
                    .DescrizioneCorpo += IIf(ValoreCampo(Of String).Value(dbRead("DescEsame4"), "") <> "", vbCrLf & ValoreCampo(Of String).Value(dbRead("DescEsame4"), ""), "")
                    .DescrizioneCorpo += IIf(ValoreCampo(Of String).Value(dbRead("DescEsame5"), "") <> "", vbCrLf & ValoreCampo(Of String).Value(dbRead("DescEsame5"), ""), "")
                    .DescrizioneCorpo += IIf(ValoreCampo(Of String).Value(dbRead("DescEsame6"), "") <> "", vbCrLf & ValoreCampo(Of String).Value(dbRead("DescEsame6"), ""), "")
                    .DescrizioneCorpo += IIf(ValoreCampo(Of String).Value(dbRead("DescEsame7"), "") <> "", vbCrLf & ValoreCampo(Of String).Value(dbRead("DescEsame7"), ""), "")
                    .DescrizioneCorpo += IIf(ValoreCampo(Of String).Value(dbRead("DescEsame8"), "") <> "", vbCrLf & ValoreCampo(Of String).Value(dbRead("DescEsame8"), ""), "")
                    .DescrizioneCorpo += IIf(ValoreCampo(Of String).Value(dbRead("DescEsame9"), "") <> "", vbCrLf & ValoreCampo(Of String).Value(dbRead("DescEsame9"), ""), "")

                End With
                fgOK = True
            End If
            dbRead.Close()
            dbRead.Dispose()
        Catch ex As Exception
            sLog += "- Errore in fase di lettura dati fattura: " & ex.Message & vbCrLf
            fgOK = False
        Finally
            If (dbConnection.State = ConnectionState.Open) Then dbConnection.Close()
            dbConnection.Dispose()
        End Try
        Return fgOK
    End Function

    ''' <summary>
    ''' Builds the invoice object graph for the current Fattura and serializes it to a new XML file,
    ''' returning True only if every step succeeded. It needs LeggiDatiFattura to have run, because
    ''' the customer lookup and all amounts come from Fattura.
    ''' </summary>
    Public Function CreaFileXML(IdFattura As Long) As Boolean
        Dim dbConnection As SqlClient.SqlConnection
        Dim dbCommand As SqlClient.SqlCommand
        Dim StrSql As String
        Dim xx As String
        Dim fgOK As Boolean
        Dim iError As Integer

        dbConnection = New SqlClient.SqlConnection(GetConnectionString)
        dbCommand = New SqlClient.SqlCommand()
        StrSql = ""
        xx = ""
        fgOK = False
        iError = 0
        ' The three reads are chained: each runs only if the earlier ones succeeded, so sLog holds
        ' at most one of their failures.
        If iError = 0 Then
            If Not LeggeDatiCedente() Then
                iError = iError + 1
            End If
        End If
        If iError = 0 Then
            If Not LeggeDatiTrasmittente() Then
                iError = iError + 1
            End If
        End If
        If iError = 0 Then
            If Not LeggiDatiCessionario() Then
                iError = iError + 1
            End If
        End If

        ' When a read fails, no number is consumed and no file is written.
        If iError > 0 Then
            Return fgOK
        End If

        ' The number is increased only in memory; AggiornaDatabasePerInvioEffettuato later raises
        ' the stored value to match.
        Cedente._ProgressivoFE += 1
        ' Gives a five-digit suffix. Example: a stored counter of 41 becomes 42, 42 plus 100000 is
        ' 100042, and the last five characters give 00042; at 123456 the result would be 23456.
        xx = Microsoft.VisualBasic.Strings.Right((Cedente._ProgressivoFE + 100000).ToString, 5)
        _nomeFileXML = PercorsoXML & "IT" & Cedente._IdPartitaIva & "_" & xx & ".xml"

        Dim oFat As New FatturaElettronica()

        ' Creo l'Oggetto Header
        Dim oFatHead As New FatturaElettronicaHeader()

        Dim oDatiTrasm As New DatiTrasmissione()

        Dim idTrasm As New IdTrasmittente()

        With oDatiTrasm
            idTrasm.IdCodice = Trasmittente._IdCodiceFiscale
            idTrasm.IdPaese = Trasmittente._IdPaese
            .IdTrasmittente = idTrasm
            ' ProgressivoInvio carries the same number as the file suffix, but without the leading
            ' zeros.
            .ProgressivoInvio = CStr(Cedente._ProgressivoFE)
            .FormatoTrasmissione = "FPR12"
            .CodiceDestinatario = "0000000"

            Dim oTelMail As New ContattiTrasmittente()

            oTelMail.Telefono = Trasmittente._Telefono
            oTelMail.Email = Trasmittente._Email
            .ContattiTrasmittente = oTelMail
        End With

        oFatHead.DatiTrasmissione = oDatiTrasm

        ' Cedente Prestatore
        Dim oCedPres As New CedentePrestatore()

        ' Dati Anagrafici del Cedente
        Dim oDatiAnag As New DatiAnagrafici()
        Dim oIdVat As New IdFiscaleIVA()
        Dim oAnag As New Anagrafica()

        Dim oDatiAnagRap As New DatiAnagrafici()
        Dim oIdVatRap As New IdFiscaleIVA()
        Dim oAnagRap As New Anagrafica()

        Dim oCessCom As New CessionarioCommittente()

        ' Dati Anagrafici del Cliente
        Dim oDatiAnagCli As New DatiAnagrafici()
        Dim oIdVatCli As New IdFiscaleIVA()
        Dim oAnagCli As New Anagrafica()

        Dim oDatiAnagTer As New DatiAnagrafici()
        Dim oIdVatTer As New IdFiscaleIVA()
        Dim oAnagTer As New Anagrafica()

        Dim idx As Integer
        idx = 1

        With Cedente
            oIdVat.IdPaese = ._IdPaese
            oIdVat.IdCodice = ._IdPartitaIva

            oAnag.Denominazione = ._Denominazione
            oAnag.Nome = ._Nome
            oAnag.Cognome = ._Cognome

            oDatiAnag.IdFiscaleIVA = oIdVat
            ' The supplier's fiscal code is written only when it differs from the VAT number;
            ' otherwise only IdFiscaleIVA identifies the supplier.
            If ._IdCodiceFiscale <> ._IdPartitaIva Then
                oDatiAnag.CodiceFiscale = ._IdCodiceFiscale
            End If
            oDatiAnag.RegimeFiscale = ._RegimeFiscale
            oDatiAnag.Anagrafica = oAnag
        End With

        ' Dati Anagrafici del Cedente
        oCedPres.DatiAnagrafici = oDatiAnag

        Dim oSede As New Sede()

        With Cedente
            oSede.Indirizzo = ._SedeIndirizzo
            oSede.CAP = ._SedeCap
            oSede.Comune = ._SedeComune
            oSede.Provincia = ._SedeProvincia
            oSede.Nazione = ._SedeCodNazione
        End With
        oCedPres.Sede = oSede

        Dim oContatti As New Contatti()

        With Cedente
            oContatti.Telefono = ._Telefono
            oContatti.Fax = ._Fax
            oContatti.Email = ._Email
        End With
        oCedPres.Contatti = oContatti

        oFatHead.CedentePrestatore = oCedPres

        With Cessionario
            oAnagCli.Denominazione = ._Denominazione
            oAnagCli.Nome = ._Nome
            oAnagCli.Cognome = ._Cognome

            oDatiAnagCli.Anagrafica = oAnagCli
            ' The customer is identified only by fiscal code; no IdFiscaleIVA is attached to the
            ' customer data.
            oDatiAnagCli.CodiceFiscale = ._IdCodiceFiscale
            oCessCom.DatiAnagrafici = oDatiAnagCli
        End With

        Dim oSedeCli As New Sede()

        With Cessionario
            oSedeCli.Indirizzo = ._SedeIndirizzo
            oSedeCli.CAP = ._SedeCap
            oSedeCli.Comune = ._SedeComune
            oSedeCli.Provincia = ._SedeProvincia
            oSedeCli.Nazione = ._SedeCodNazione
        End With
        oCessCom.Sede = oSedeCli

        oFatHead.CessionarioCommittente = oCessCom
        oFat.FatturaElettronicaHeader = oFatHead

        ' Creo l'Oggetto FatturaElettronicaBody
        Dim oFatBody As New FatturaElettronicaBody()

        Dim oDatiGen As New DatiGenerali()

        Dim oDGD As New DatiGeneraliDocumento()
        Dim oDatiBollo As New DatiBollo()
        Dim oDatiRit As New DatiRitenuta()

        With Fattura
            ' Type F maps to TD01 and every other document type maps to TD04.
            oDGD.TipoDocumento = IIf(.TipoDocumento = "F", "TD01", "TD04")
            oDGD.Divisa = "EUR"
            oDGD.Data = .DataDocumento.ToString("yyyy-MM-dd")
            oDGD.Numero = .Protocollo
            ' Stamp data is attached only for a positive stamp amount; each amount in this method
            ' goes through the same three Formattazione helpers with two decimals.
            If Fattura.TotaleBolli > 0 Then
                oDatiBollo.BolloVirtuale = "SI"
                oDatiBollo.ImportoBollo = Formattazione.ReplaceVirgolaDecimali(Formattazione.EliminaPuntiMigliaia(Formattazione.Formatta(Fattura.TotaleBolli, Formattazione.TipoFor.Generico_2D, "", 2)))
                oDGD.DatiBollo = oDatiBollo
            End If
            oDGD.ImportoTotaleDocumento = Formattazione.ReplaceVirgolaDecimali(Formattazione.EliminaPuntiMigliaia(Formattazione.Formatta(Fattura.TotaleDocumento + Fattura.TotaleBolli, Formattazione.TipoFor.Generico_2D, "", 2)))
            oDatiGen.DatiGeneraliDocumento = oDGD

            If Fattura.TipoDocumento <> "F" Then
                Dim oDFC As New DatiFattureCollegate()
                'Attributi RiferimentoNumeroLinea (Numero di riga che si vuole riferire (1)                                xs:string),IdDocumento (ID Documento)
                oDFC.RiferimentoNumeroLinea = "1"
                oDFC.IdDocumento = Fattura.Riferimento

                Dim BllDFC As New List(Of DatiFattureCollegate)

                BllDFC.Add(oDFC)
                oDatiGen.DatiFattureCollegate = BllDFC
            End If
        End With

        Dim oDatBeniServ As New DatiBeniServizi()
        Dim oDatPag As New DatiPagamento()
        Dim BllDatPag As List(Of DettaglioLinee) = New List(Of DettaglioLinee)()
        Dim BllDatiRiep As List(Of DatiRiepilogo) = New List(Of DatiRiepilogo)()
        Try
            ' DettaglioLinee 
            Dim odettLinee As New DettaglioLinee()

            Dim oCodArt As New CodiceArticolo()

            ' All exams become one line whose unit and total price both equal TotaleDocumento,
            ' with zero VAT and Natura N4.
            odettLinee.NumeroLinea = "1"
            odettLinee.Descrizione = Fattura.DescrizioneCorpo
            odettLinee.PrezzoUnitario = Formattazione.ReplaceVirgolaDecimali(Formattazione.EliminaPuntiMigliaia(Formattazione.Formatta(Fattura.TotaleDocumento, Formattazione.TipoFor.Generico_2D, "", 2)))
            odettLinee.PrezzoTotale = Formattazione.ReplaceVirgolaDecimali(Formattazione.EliminaPuntiMigliaia(Formattazione.Formatta(Fattura.TotaleDocumento, Formattazione.TipoFor.Generico_2D, "", 2)))
            odettLinee.AliquotaIVA = "0.00"
            odettLinee.Natura = "N4"
            BllDatPag.Add(odettLinee)
            ' Spese Bollo
            If Fattura.TotaleBolli > 0 Then
                odettLinee = New DettaglioLinee
                odettLinee.NumeroLinea = "2"
                odettLinee.TipoCessionePrestazione = "AC"
                odettLinee.Descrizione = "Spese Bollo"
                ' The price is written as the literal 2.00 rather than derived from TotaleBolli.
                odettLinee.PrezzoUnitario = "2.00"
                odettLinee.PrezzoTotale = "2.00"
                odettLinee.AliquotaIVA = "0.00" ' Aliquota
                odettLinee.Natura = "N1"
                BllDatPag.Add(odettLinee)
            End If

            ' DatiRiepilogo
            Dim indice As Integer
            indice = 0

            ' There is one DatiRiepilogo per Natura used in the lines. With AliquotaIVA 0.00 each
            ' row needs a Natura, and bridator ImponibileImporto must match the lines with that Natura.
            Dim oDatRiep As New DatiRiepilogo
            With oDatRiep
                .AliquotaIVA = "0.00"
                .Natura = "N4" ' Esente
                .ImponibileImporto = Formattazione.ReplaceVirgolaDecimali(Formattazione.EliminaPuntiMigliaia(Formattazione.Formatta(Fattura.TotaleDocumento, Formattazione.TipoFor.Generico_2D, "", 2)))
                .Imposta = "0.00"
            End With
            BllDatiRiep.Add(oDatRiep)

            If Fattura.TotaleBolli > 0 Then
                oDatRiep = New DatiRiepilogo
                With oDatRiep
                    .AliquotaIVA = "0.00"
                    .Natura = "N1" ' Esente
                    .ImponibileImporto = "2.00"
                    .Imposta = "0.00"
                End With
                BllDatiRiep.Add(oDatRiep)
            End If
            oDatBeniServ.DettaglioLinee = BllDatPag
            oDatBeniServ.DatiRiepilogo = BllDatiRiep

            ' I Dati Pagamento sono obbligatori
            ' CondizioniPagamento 
            ' TP02 = Pagamento Completo									 
            Dim BllDettPag As New List(Of DettaglioPagamento)()

            oDatPag.CondizioniPagamento = "TP02"

            Dim oDettPag As New DettaglioPagamento()

            With oDettPag
                ' IdPagamento values from 0 to 3 select a mode; any other value leaves
                ' ModalitaPagamento unset.
                Select Case Fattura.IdPagamento
                    Case 0
                        ' MP01 = Contante
                        .ModalitaPagamento = "MP01"
                    Case 1
                        ' MP08 = Carta di pagamento (Bancomat)
                        .ModalitaPagamento = "MP08"
                    Case 2
                        ' MP05 = Bonifico
                        .ModalitaPagamento = "MP05"
                    Case 3
                        ' MP02 = Assegno
                        .ModalitaPagamento = "MP02"
                End Select
                ' The payment amount is TotaleDocumento without the stamp.
                .ImportoPagamento = Formattazione.ReplaceVirgolaDecimali(Formattazione.EliminaPuntiMigliaia(Formattazione.Formatta(Fattura.TotaleDocumento, Formattazione.TipoFor.Generico_2D, "", 2)))
            End With
            BllDettPag.Add(oDettPag)
            oDatPag.DettaglioPagamento = BllDettPag
            oDatPag.DettaglioPagamento = BllDettPag
            oFatBody.DatiPagamento = oDatPag
        Catch ex As Exception
            sLog += "- " & ex.Message & vbCrLf
            iError = iError + 1
        Finally
            If (dbConnection.State = ConnectionState.Open) Then dbConnection.Close()
        End Try
        oFatBody.DatiGenerali = oDatiGen

        oFatBody.DatiBeniServizi = oDatBeniServ

        oFat.FatturaElettronicaBody = oFatBody

        ' The root element is placed in the invoice namespace, while the overrides below give
        ' header and body an empty namespace so they are written without a namespace, as children
        ' of the prefixed root.
        Dim root = New XmlRootAttribute()
        root.Namespace = "http://ivaservizi.agenziaentrate.gov.it/docs/xsd/fatture/v1.2"
        Dim xmlAudienceAttributes = New XmlAttributes()
        xmlAudienceAttributes.XmlRoot = root
        Dim [overrides] As New XmlAttributeOverrides
        [overrides].Add(GetType(FatturaElettronica), xmlAudienceAttributes)

        Dim ElementsXml As New XmlAttributes()
        Dim elementAttribute0 = New XmlElementAttribute()
        elementAttribute0.Namespace = ""
        ElementsXml.XmlElements.Add(elementAttribute0)
        [overrides].Add(GetType(FatturaElettronica), "FatturaElettronicaHeader", ElementsXml)
        [overrides].Add(GetType(FatturaElettronica), "FatturaElettronicaBody", ElementsXml)

        'versione della fattura
        oFat.versione = "FPR12"

        Dim xs As XmlSerializer = New XmlSerializer(oFat.[GetType](), [overrides])

        ' we add the namespaces to be used in our xml file
        Dim myNameSpace As New XmlSerializerNamespaces
        ' Because the p prefix is mapped to the root namespace, the root element is written with
        ' that prefix; ds and xsi are declared alongside it.
        myNameSpace.Add("ds", "http://www.w3.org/2000/09/xmldsig#")
        ' esempio di utilizzo Namespace con prefisso
        myNameSpace.Add("p", "http://ivaservizi.agenziaentrate.gov.it/docs/xsd/fatture/v1.2")
        myNameSpace.Add("xsi", "http://www.w3.org/2001/XMLSchema-instance")

        ' File.Create replaces any existing file with the same name, so reusing a number
        ' overwrites that earlier file.
        Dim fs As System.IO.FileStream = System.IO.File.Create(_nomeFileXML)
        ' A UTF8Encoding built with no arguments writes no byte-order mark at the start of the
        ' file.
        xs.Serialize(New StreamWriter(fs, New System.Text.UTF8Encoding()), oFat, myNameSpace)
        fs.Close()


        ' The file has been written even when iError is positive; the return value is the only
        ' sign of the earlier body error.
        fgOK = True
        If iError > 0 Then
            fgOK = False
        End If
        Return fgOK
    End Function
    ''' <summary>
    ''' Fills the grid from DocumentiFiscali and Pazienti using the filter controls; the total shown
    ''' adds exams, ticket and stamp, treating nulls as zero.
    ''' </summary>
    Private Sub CaricaGrigliaFatture()
        Dim sSql As String
        Dim dbConnection As SqlClient.SqlConnection
        Dim fgNumeroDa As Boolean
        Dim fgNumeroA As Boolean

        sSql = ""
        fgNumeroDa = False
        fgNumeroA = False
        dbConnection = New SqlClient.SqlConnection(GetConnectionString)
        Try
            sSql = "Select DocumentiFiscali.IdSpesa,DocumentiFiscali.TipoDocumento, DocumentiFiscali.dataEmissione, DocumentiFiscali.repartoDoc, DocumentiFiscali.numDocumento, "
            sSql = sSql & "(isnull(DocumentiFiscali.importoEsami,0)+isnull(DocumentiFiscali.importoTicket,0)+isnull(DocumentiFiscali.Bollo,0)) as TotaleDocumento, Pazienti.Nominativo, Pazienti.CFPaziente "
            sSql = sSql & " From DocumentiFiscali INNER Join Pazienti On DocumentiFiscali.cfPaziente = Pazienti.CFPaziente"
            sSql = sSql & " Where 1=1"
            ' When both dates are valid, the emission date range is used; otherwise the filter
            ' falls back to the whole AnnoGestione year.
            If IsDate(dtEmissioneDA.DateTime) And IsDate(dtEmissioneA.DateTime) Then
                sSql = sSql & " And " & FunzioniSQL.SqlDataFindBetween("DocumentiFiscali.Dataemissione", dtEmissioneDA.DateTime, dtEmissioneA.DateTime)
            Else
                sSql = sSql & " And Year(DocumentiFiscali.dataEmissione)=" & AnnoGestione
            End If

            If txtReparto.Text.Trim <> "" Then
                sSql = sSql & " And documentifiscali.Repartodoc =@Reparto"
            End If

            ' Number filters: both bounds above zero give a range, one bound alone gives a
            ' one-sided limit, and zero in both gives no number filter. The flags tell the code
            ' below which parameters to add, so each parameter exists only when its placeholder is
            ' in the query.
            If (txNumeroDa.EditValue > 0) And (txNumeroA.EditValue > 0) Then
                sSql = sSql & " And (DocumentiFiscali.numDocumento >=@NumeroDa And DocumentiFiscali.numDocumento <=@NumeroA)"
                fgNumeroDa = True
                fgNumeroA = True
            Else
                If (txNumeroDa.EditValue = 0) And (txNumeroA.EditValue > 0) Then
                    sSql = sSql & " And DocumentiFiscali.numDocumento <=@NumeroA"
                    fgNumeroA = True
                Else
                    If (txNumeroDa.EditValue > 0) And (txNumeroA.EditValue = 0) Then
                        sSql = sSql & " And DocumentiFiscali.numDocumento >=@NumeroDa"
                        fgNumeroDa = True
                    End If
                End If
            End If

            ' When checked, only documents not yet flagged by AggiornaDatabasePerInvioEffettuato
            ' are listed.
            If chkExport.Checked Then
                sSql = sSql & " And EsportatoB2B=0"
            End If

            ' Newest numbers come first, with department and date as tie-breakers.
            sSql = sSql & " Order By NumDocumento Desc , Repartodoc Desc , Dataemissione Desc"

            Dim ds As New DataSet
            Dim da As New SqlClient.SqlDataAdapter(sSql, dbConnection)

            If txtReparto.Text.Trim <> "" Then
                da.SelectCommand.Parameters.AddWithValue("@Reparto", txtReparto.Text)
            End If
            If fgNumeroDa Then
                da.SelectCommand.Parameters.AddWithValue("@NumeroDa", txNumeroDa.EditValue)
            End If
            If fgNumeroA Then
                da.SelectCommand.Parameters.AddWithValue("@NumeroA", txNumeroA.EditValue)
            End If

            da.Fill(ds, "griglia")
            ' Errors are shown to the user right away, since this runs from buttons and after
            ' exports rather than inside the sLog chain.
            gridFatture.DataSource = ds.Tables("griglia")
        Catch ex As Exception
            Call MessageBox.Show(ex.Message, "Errore", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Loads the supplier from the Proprietari row of the current structure and checks required
    ''' fields, returning False on a database error or when any required field is Nothing.
    ''' </summary>
    Public Function LeggeDatiCedente() As Boolean

        Dim dbConnection As SqlClient.SqlConnection
        Dim dbRead As SqlClient.SqlDataReader
        Dim dbCommand As SqlClient.SqlCommand
        Dim StrSql As String
        Dim s As String
        Dim fgOK As Boolean

        dbConnection = New SqlClient.SqlConnection(modPrivato.GetConnectionString)
        dbCommand = New SqlClient.SqlCommand
        StrSql = ""
        fgOK = False
        s = ""
        ' The structure id is part of the query text itself; the same row is read again by
        ' LeggeDatiTrasmittente.
        s = "SELECT * From Proprietari Where IdProprietario=" & Struttura.IdStruttura
        StrSql = s
        Try
            dbConnection.Open()
            dbCommand.CommandText = (StrSql)
            dbCommand.CommandType = CommandType.Text
            dbCommand.Connection = dbConnection
            dbRead = dbCommand.ExecuteReader()
            ' If several rows match, the last one wins; if none match, Cedente keeps whatever it
            ' already held.
            Do While dbRead.Read
                With Cedente
                    ' Names are cleared on each read; only Denominazione is filled again here, so
                    ' Nome and Cognome stay Nothing.
                    ._Denominazione = Nothing
                    ._Cognome = Nothing
                    ._Nome = Nothing
                    ' The counter read here is the base that CreaFileXML increments for the file
                    ' number.
                    ._ProgressivoFE = ValoreCampo(Of Integer).Value(dbRead("ProgressivoInvioFE"), 0)
                    ._IdPaese = "IT"
                    ._IdPartitaIva = (Campo(dbRead("Piva")))
                    ._IdCodiceFiscale = (Campo(dbRead("CFProprietario")))
                    ._Denominazione = (Campo(dbRead("RagioneSociale")))
                    ._RegimeFiscale = (Campo(dbRead("RegimeFiscaleFE")))
                    ._SedeIndirizzo = (Campo(dbRead("Indirizzo")))
                    ._SedeCap = (Campo(dbRead("Cap")))
                    ._SedeComune = (Campo(dbRead("Localita")))
                    ._SedeProvincia = UCase(Campo(dbRead("Pr")))
                    ._SedeCodNazione = "IT"
                    ._Telefono = (Campo(dbRead("Telefono")))
                    ._Email = (Campo(dbRead("Email")))
                End With
            Loop
            dbRead.Close()
            dbRead.Dispose()
            fgOK = True
        Catch ex As Exception
            sLog += "- Errore in fase di lettura dati cedente: " & ex.Message & vbCrLf
            fgOK = False
        Finally
            If (dbConnection.State = ConnectionState.Open) Then dbConnection.Close()
            dbConnection.Dispose()
        End Try

        ' Campo returns Nothing for blank columns, so these IsNothing checks catch empty or
        ' whitespace-only values; IdPaese and SedeCodNazione are set to IT whenever a row was
        ' read.
        If fgOK Then
            With Cedente
                Dim sMsgErrore As String
                sMsgErrore = ""
                ' The missing names are joined with trailing dashes into a single log line.
                If IsNothing(._IdPaese) Then sMsgErrore = sMsgErrore & "Codice Nazione-"
                If IsNothing(._IdPartitaIva) Then sMsgErrore = sMsgErrore & "Partita iva-"
                If IsNothing(._RegimeFiscale) Then sMsgErrore = sMsgErrore & "Regime fiscale-"
                If IsNothing(._SedeIndirizzo) Then sMsgErrore = sMsgErrore & "Indirizzo sede-"
                If IsNothing(._SedeCap) Then sMsgErrore = sMsgErrore & "C.A.P. sede-"
                If IsNothing(._SedeComune) Then sMsgErrore = sMsgErrore & "Comune sede-"
                If IsNothing(._SedeCodNazione) Then sMsgErrore = sMsgErrore & "Codice nazione sede-"
                If sMsgErrore.Length > 0 Then
                    sLog += "- Mancano i seguenti dati cedente obbligatori: " & sMsgErrore & vbCrLf
                    fgOK = False
                End If
            End With
        End If
        Return fgOK
    End Function
    ''' <summary>
    ''' Loads the patient named by Fattura.CFPaziente into Cessionario and splits the stored full
    ''' name into surname and first name. It returns False on a database error or when no fiscal
    ''' code is available.
    ''' </summary>
    Public Function LeggiDatiCessionario() As Boolean
        Dim dbConnection As SqlClient.SqlConnection
        Dim dbRead As SqlClient.SqlDataReader
        Dim dbCommand As SqlClient.SqlCommand
        Dim StrSql As String
        Dim s As String
        Dim fgOK As Boolean
        Dim sMsgErrore As String

        dbConnection = New SqlClient.SqlConnection(modPrivato.GetConnectionString)
        dbCommand = New SqlClient.SqlCommand
        StrSql = ""
        s = ""
        fgOK = False
        sMsgErrore = ""
        s = "SELECT * From Pazienti WHERE CFPaziente=@CFPaziente"
        StrSql = s
        Try
            dbConnection.Open()
            dbCommand.CommandText = (StrSql)
            dbCommand.CommandType = CommandType.Text
            dbCommand.Connection = dbConnection
            ' A Nothing CFPaziente is passed as an empty string, which matches no patient with a
            ' real code.
            dbCommand.Parameters.AddWithValue("@CFPaziente", If(Fattura.CFPaziente, ""))
            dbRead = dbCommand.ExecuteReader()
            Do While dbRead.Read
                With Cessionario
                    ' Names are cleared first, so any word count the split below does not handle
                    ' leaves both Cognome and Nome as Nothing.
                    ._Denominazione = Nothing
                    ._Cognome = Nothing
                    ._Nome = Nothing

                    ._IdPaese = "IT"
                    ._IdCodiceFiscale = Fattura.CFPaziente
                    ._Email = (Campo(dbRead("Email")))

                    Dim sNomeC() As String
                    ' Name split by word count: two words give surname then name. With three
                    ' words, a first word longer than three characters is the surname (ABCD EF GH
                    ' gives ABCD and EF GH); otherwise the first two words form the surname (DE
                    ' XYZ KLM gives DE XYZ and KLM).
                    sNomeC = Split(ValoreCampo(Of String).Value(dbRead("Nominativo"), "").Trim, " ")
                    If sNomeC.Length = 2 Then ' Solo 2 parole-> COGNOME - NOME
                        ._Cognome = sNomeC(0)
                        ._Nome = sNomeC(1)
                    Else
                        If sNomeC.Length = 3 Then '3 parole -> cognome di 2 parole oppure nome di 2
                            If sNomeC(0).Length > 3 Then ' COGNOME NOME NOME
                                ._Cognome = sNomeC(0)
                                ._Nome = sNomeC(1) & " " & sNomeC(2)
                            Else
                                ._Cognome = sNomeC(0) & " " & sNomeC(1)
                                ._Nome = sNomeC(2)
                            End If
                        Else
                            ' With four words the split happens only when the first word has at
                            ' most three characters, giving two words each; a longer first word,
                            ' or five or more words, leaves both names as Nothing.
                            If sNomeC.Length = 4 Then ' Ultimo caso possibile -> 4 parole: 2 del cognome e 2 del nome
                                If sNomeC(0).Length <= 3 Then
                                    ._Cognome = sNomeC(0) & " " & sNomeC(1)
                                    ._Nome = sNomeC(2) & " " & sNomeC(3)
                                End If
                            End If
                        End If
                    End If
                    ._PersonaFisica = True

                    ._SedeIndirizzo = (Campo(dbRead("Indirizzo")))
                    ._SedeCap = (Campo(dbRead("Cap")))
                    ._SedeComune = (Campo(dbRead("Localita")))
                    ._SedeProvincia = UCase(Campo(dbRead("Provincia")))
                    ._SedeCodNazione = "IT"

                End With
            Loop
            dbRead.Close()
            dbRead.Dispose()
            fgOK = True
        Catch ex As Exception
            sLog += "- Errore in fase di lettura dati cessionario: " & ex.Message & vbCrLf
            fgOK = False
        Finally
            If (dbConnection.State = ConnectionState.Open) Then dbConnection.Close()
            dbConnection.Dispose()
        End Try
        ' Nothing values are turned into empty strings so the check can compare them, then turned
        ' back into Nothing below, leaving the fields as Nothing rather than empty strings.
        If fgOK Then
            With Cessionario
                Dim idx As Integer
                idx = 1
                If IsNothing(._IdPartitaIva) Then ._IdPartitaIva = ""
                If IsNothing(._IdCodiceFiscale) Then ._IdCodiceFiscale = ""

                If ._IdCodiceFiscale = "" Then
                    sMsgErrore = sMsgErrore & "Codice Fiscale-"
                End If
                If (sMsgErrore.Length > 0) Then
                    sLog += " Mancano i seguenti dati cessionario obbligatori: " & sMsgErrore & vbCrLf
                    fgOK = False
                End If
                ' The fiscal code comes from Fattura rather than the row, so this check also fails
                ' when the patient lookup found no row and the code was empty.
                If (._IdPartitaIva = "") Then ._IdPartitaIva = Nothing
                If (._IdCodiceFiscale = "") Then ._IdCodiceFiscale = Nothing
            End With
        End If
        Return fgOK
    End Function
    Private Sub btnExport_Click(sender As Object, e As EventArgs) Handles btnExport.Click
        Elabora()
    End Sub

    Private Sub btnFiltra_Click(sender As Object, e As EventArgs) Handles btnFiltra.Click
        CaricaGrigliaFatture()
    End Sub
    ''' <summary>
    ''' Loads the transmitter from the same Proprietari row as the supplier, using the VAT number as
    ''' its identifying code, and checks that country and code are present.
    ''' </summary>
    Public Function LeggeDatiTrasmittente() As Boolean
        Dim dbConnection As SqlClient.SqlConnection
        Dim dbRead As SqlClient.SqlDataReader
        Dim dbCommand As SqlClient.SqlCommand
        Dim StrSql As String
        Dim s As String
        Dim fgOK As Boolean
        Dim sMsgErrore As String

        dbConnection = New SqlClient.SqlConnection(modPrivato.GetConnectionString)
        dbCommand = New SqlClient.SqlCommand
        StrSql = ""
        s = ""
        fgOK = False
        sMsgErrore = ""
        s = "SELECT * From Proprietari Where IdProprietario=" & Struttura.IdStruttura
        StrSql = s
        Try
            dbConnection.Open()
            dbCommand.CommandText = (StrSql)
            dbCommand.CommandType = CommandType.Text
            dbCommand.Connection = dbConnection
            dbRead = dbCommand.ExecuteReader()
            Do While dbRead.Read
                With Trasmittente
                    ._IdPaese = "IT"
                    ' The Piva column, not CFProprietario, becomes the transmitter's fiscal code.
                    ._IdCodiceFiscale = ValoreCampo(Of String).Value(dbRead("Piva"), "")
                    ._Telefono = (Campo(dbRead("Telefono")))
                    ._Email = (Campo(dbRead("Email")))
                End With
            Loop
            dbRead.Close()
            dbRead.Dispose()
            fgOK = True
        Catch ex As Exception
            sLog += "- Errore in fase di lettura dati trasmittente: " & ex.Message & vbCrLf
            fgOK = False
        Finally
            If (dbConnection.State = ConnectionState.Open) Then dbConnection.Close()
            dbConnection.Dispose()
        End Try

        ' IdPaese is always IT after a row is read, so its check can fire only if no row has ever
        ' filled Trasmittente.
        If fgOK Then
            With Trasmittente
                If IsNothing(._IdPaese) Then sMsgErrore = sMsgErrore & "Codice Nazione del trasmittente-"
                If IsNothing(._IdCodiceFiscale) Then sMsgErrore = sMsgErrore & "Codice Identificativo Fiscale del trasmittente-"
                If sMsgErrore.Length > 0 Then
                    sLog += "- Mancano i seguenti dati obbligatori: " & sMsgErrore & vbCrLf
                    fgOK = False
                End If
            End With
        End If
        Return fgOK
    End Function

    ''' <summary>
    ''' Decrements the shared child-form counter unless the MDI parent itself is closing; when the
    ''' count reaches zero, Struttura is cleared.
    ''' </summary>
    Private Sub xfrmExportFattureToXML_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        If e.CloseReason <> CloseReason.MdiFormClosing Then
            m_ChildFormNumber = m_ChildFormNumber - 1
            If m_ChildFormNumber = 0 Then
                Struttura = Nothing
            End If
        End If
    End Sub

    Private Sub btnChiudi_Click(sender As Object, e As EventArgs) Handles btnChiudi.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Places the form at the top-left corner, checks the database connection, sets the default
    ''' emission range to the current calendar year and shows the structure name in the title.
    ''' </summary>
    Private Sub xfrmExportFattureToXML_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Top = 0
        Me.Left = 0
        ' Close here does not stop the rest of this handler, so the lines below still run.
        If Not TestConnessione() Then
            Me.Close()
        End If
        ' The dates are built as day-first strings, so they are read as 1 January and 31 December
        ' only under a culture that parses dd/MM.
        dtEmissioneDA.DateTime = ("01/01/" & Date.Now.Year)
        dtEmissioneA.DateTime = ("31/12/" & Date.Now.Year)

        Me.Text = "Crea file fatture XML B2B per la struttura: " & Struttura.NomeStruttura

    End Sub
    ''' <summary>
    ''' Normalizes a database value for the XML fields: DBNull, Nothing, empty or whitespace-only
    ''' input returns Nothing, and any other value is trimmed after replacing ampersands and
    ''' slashes.
    ''' </summary>
    Private Function Campo(s As Object)
        ' Or does not short-circuit, so all three tests are evaluated, including the ToString
        ' call.
        If IsDBNull(s) Or IsNothing(s) Or s.ToString = "" Then
            Campo = (Nothing)
            Exit Function
        End If
        If s.ToString.Trim = "" Then
            Campo = (Nothing)
            Exit Function
        End If
        ' Example: A&B/C with a trailing space becomes AeB C.
        Campo = (s.Replace("&", "e").Replace("/", " ").trim)
    End Function

End Class
