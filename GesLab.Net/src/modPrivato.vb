Imports System
Imports System.Data
Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports System.Math
Imports System.Convert
Imports System.Windows.Forms
Imports System.ComponentModel
Imports System.IO
Imports System.Xml
Imports Microsoft.VisualBasic
Imports Microsoft.Win32
Imports Media.Base.Framework
Imports Media.Base.Framework.Messaggi
Imports Media.Base.Framework.FunzioniSQL

''' <summary>
''' Holds the application-wide state and helpers as public module members: service addresses,
''' database credentials, folder paths, global records for the current user, structure, patient and
''' prescription, and routines for SQL access, grid columns, settings files, keys and forms.
''' Settings come from GesLab.Ini through Leggi_File_Ini, which can replace the server, user and
''' several folders; these values feed GetConnectionString, which the helpers that open their own
''' connections build on. Leggi_Struttura then fills the global Struttura from the Proprietari
''' table. Text bound for SQL is quoted with ScriviTesto, CercaTesto or Apici and run through the
''' EseguiScalar and EseguiComandoSql helpers, which report errors through Errore instead of
''' throwing them. Serverdb has no default, so Leggi_File_Ini has to run before the first connection
''' is opened, and Leggi_File_Ini_Stanza needs NomeComputer set before it is called.
''' </summary>
Module modPrivato
    ''' <summary>
    ''' Service addresses for the prescription operations, one field per operation; they are public
    ''' fields rather than constants, so any code can replace them at run time and every later
    ''' reader sees the new value.
    ''' </summary>
    Public sEndPointInvioErogato As String = "https://demservice.sanita.finanze.it/DemRicettaErogatoServicesWeb/services/demInvioErogato "
    Public sEndPointVisualizzaErogato As String = "https://demservice.sanita.finanze.it/DemRicettaErogatoServicesWeb/services/demVisualizzaErogato "
    Public sEndPointSospendiErogato As String = "https://demservice.sanita.finanze.it/DemRicettaErogatoServicesWeb/services/demSospendiErogato"
    Public sEndPointAnnullaErogato As String = "https://demservice.sanita.finanze.it/DemRicettaErogatoServicesWeb/services/demAnnullaErogato"
    Public sEndPointRicercaErogatore As String = "https://demservice.sanita.finanze.it/DemRicettaRicercaErogatoreServicesWeb/services/ricercaErogatore"
    Public sEndPointReportErogatoMensile As String = "https://demservice.sanita.finanze.it/DemRicettaReportServicesWeb/services/demReportErogatoMensile"
    Public sEndPointRicettaDifferita As String = "https://demservice.sanita.finanze.it/DemRicettaDifferitaServicesWeb/services/ricettaDifferita"
    Public sEndPointAnnullaErogatoDiff As String = "https://demservice.sanita.finanze.it/DemRicettaDifferitaServicesWeb/services/annullaErogatoDiff "
    Public sEndPointRicevuteSac As String = "https://demservice.sanita.finanze.it/DemRicettaServiceRicevuteWeb/services/ricevuteSac"

    ''' <summary>
    ''' Second group of addresses, on a different host, for PDF receipts, error detail and
    ''' submission.
    ''' </summary>
    Public sEndpointPDF As String = "https://invioSS730p.sanita.finanze.it/Ricevute730ServiceWeb/ricevutePdf"
    Public sEndPointDettaglio As String = "https://invioSS730p.sanita.finanze.it/EsitoStatoInviiWEB/DettaglioErrori730Service"
    Public sEndPointInvio As String = "https://invioSS730p.sanita.finanze.it/InvioTelematicoSS730pMtomWeb/InvioTelematicoSS730pMtomPort"

    ''' <summary>
    ''' Third group, one address per consent or document operation; all of them share the same host
    ''' and base path and differ only in the last segment.
    ''' </summary>
    Public fseEndPointStatoConsensi As String = "https://fseservice.sanita.finanze.it/FseInsServicesWeb/services/fseStatoConsensi"
    Public fseEndPointRecuperoInformativa As String = "https://fseservice.sanita.finanze.it/FseInsServicesWeb/services/fseRecuperoInformativa"
    Public fseEndPointComunicazioneConsensi As String = "https://fseservice.sanita.finanze.it/FseInsServicesWeb/services/fseComunicazioneConsensi"
    Public fseEndPointRicercaDocumenti As String = "https://fseservice.sanita.finanze.it/FseInsServicesWeb/services/fseRicercaDocumenti"
    Public fseEndPointRecuperoDocumento As String = "https://fseservice.sanita.finanze.it/FseInsServicesWeb/services/fseRecuperoDocumento"
    Public fseEndPointComunicazioneMetadati As String = "https://fseservice.sanita.finanze.it/FseInsServicesWeb/services/fseComunicazioneMetadati"
    Public fseEndPointCancellazioneMetadati As String = "https://fseservice.sanita.finanze.it/FseInsServicesWeb/services/fseCancellazioneMetadati"
    Public fseEndPointEsitoCaricamentoDocumento As String = "https://fseservice.sanita.finanze.it/FseInsServicesWeb/services/fseEsitoCaricamentoDocumento"


    ''' <summary>
    ''' Base address plus relative paths: the three paths below start with a slash and the base has
    ''' none at its end, so joining base and path by plain concatenation yields exactly one
    ''' separator.
    ''' </summary>
    Public CUPEndPoint As String = "https://api-sanita.cdp-sanita.soresa.it/nghcupapi"
    Public CUPTokenEndPoint As String = "https://auth-sanita.cdp-sanita.soresa.it/auth/realms/prod/protocol/openid-connect/token"
    Public CUPendpointPagamento As String = "/api/v4/process-apis/payment-management/paymentdocuments"
    Public CUPendpointErogatoV4 As String = "/api/v4/process-apis/admission-management/admissions"
    Public CUPendpointErogatoV3 As String = "/api/v3/process-apis/booking-management/bookings"

    ''' <summary>
    ''' Credentials and database name that GetConnectionString and MasterConnectionString
    ''' concatenate into SQL authentication strings; a USER= line in GesLab.Ini replaces Userdb.
    ''' </summary>
    Public PasswordDB As String = "<db-password>"
    Public Nomedb As String = "dbGesLab "
    Public Userdb As String = "sa"
    ''' <summary>
    ''' No default value: until Leggi_File_Ini reads a SERVER= line this is Nothing, which
    ''' concatenates as empty text, so the connection strings carry an empty Data Source.
    ''' </summary>
    Public Serverdb As String
    Public NomeComputer As String
    Public IndirizzoIP As String
    Public CodiceKey As String = "23092022"
    Public ModuliAttivi As String = "0000000"
    Public DataScadenzaPrg As String = "20240123"
    Public bDemo As Byte
    Public m_ChildFormNumber As Integer
    ''' <summary>
    ''' Every folder is built from the executable's folder with a trailing backslash, so callers can
    ''' append a file name directly; Leggi_File_Ini may replace the Report, Backup, Export and
    ''' DocCartella paths with the text found in the ini file.
    ''' </summary>
    Public PercorsoReport As String = Application.StartupPath & "\Report\"
    Public PercorsoAccess As String
    Public Etichettatrice As String
    Public PercorsoImport As String = Application.StartupPath & "\Import\"
    Public PercorsoExport As String = Application.StartupPath & "\Export\"
    Public PercorsoLayout As String = Application.StartupPath & "\Layout\"
    Public PercorsoBackup As String = Application.StartupPath & "\Backup\"
    Public PercorsoPdf As String = Application.StartupPath & "\Pdf\"
    Public PercorsoTmp As String = Application.StartupPath & "\Temp\"
    Public PercorsoXML As String = Application.StartupPath & "\XML\"
    Public PercorsoZIP As String = Application.StartupPath & "\ZIP\"
    Public HttpDownload As String = "http://www.vendor-download.example/download/geslab.net/"
    Public PercorsoDocCartella As String = Application.StartupPath & "\DocCartella\"
    Public PercorsoModelliReferti As String = Application.StartupPath & "\ModelliReferto\"
    Public PercorsoModelliCartella As String = Application.StartupPath & "\ModelliCartellaClinica\"
    ''' <summary>
    ''' VB array bounds are upper bounds, so this holds eleven addresses, indexes 0 to 10.
    ''' </summary>
    Public IndirizziEmail(10) As String

    Public SkinDefault As String = "Office 2010 Silver"
    Public NumeroStanza As Integer
    Public AnnoGestione As String
    ''' <summary>
    ''' Shared untyped list; being a module field, its contents persist across forms until some
    ''' caller clears it.
    ''' </summary>
    Public RigaGriglia As New Collections.ArrayList

    ''' <summary>
    ''' Builds, but does not run, a T-SQL batch that drops dbo.NomeTabella only when sys.objects
    ''' holds a user table (type U) of that name, so the batch is harmless when the table is absent;
    ''' for NomeTabella "Temp1" the text checks OBJECT_ID(N'[dbo].[Temp1]') and then runs DROP TABLE
    ''' [dbo].[Temp1].
    ''' </summary>
    Function EliminaTabella(ByVal NomeTabella As String)
        Dim strQry As String = ""
        strQry = "IF  EXISTS (SELECT * FROM sys.objects WHERE object_id = OBJECT_ID(N'[dbo].[" & NomeTabella & "]') AND type in (N'U'))"
        strQry = strQry & " DROP TABLE [dbo].[" & NomeTabella & "]"
        Return strQry
    End Function
    ''' <summary>
    ''' Assembles an SQL Server authentication string from the module fields at call time, so a
    ''' change to Serverdb or Userdb takes effect on the next call without any other step.
    ''' </summary>
    Function GetConnectionString() As String
        Return "Data Source=" & Serverdb & ";Initial Catalog=" & Nomedb & ";User ID=" & Userdb & ";Password=" & PasswordDB
    End Function
    ''' <summary>
    ''' OLE DB string for an Access file through the Jet 4.0 provider, with an empty user and an
    ''' empty database password; GetConnectionStringAce below is identical apart from the ACE 12.0
    ''' provider, which can also open .accdb files.
    ''' </summary>
    Function GetConnectionStringJet(ByVal NomeArchivio As String) As String
        Return "Provider= Microsoft.Jet.Oledb.4.0;Data Source=" & NomeArchivio & ";User ID=; Jet OLEDB:Database Password ="
    End Function

    Function GetConnectionStringAce(ByVal NomeArchivio As String) As String
        Return "Provider= Microsoft.ACE.Oledb.12.0;Data Source=" & NomeArchivio & ";User ID=; Jet OLEDB:Database Password ="
    End Function

    ''' <summary>
    ''' Same credentials as GetConnectionString but pointed at the master database, so the server
    ''' can be reached even when the application database does not exist yet.
    ''' </summary>
    Function MasterConnectionString() As String
        Return "Data Source=" & Serverdb & ";Initial Catalog=Master;User ID=" & Userdb & ";Password=" & PasswordDB
    End Function

    ''' <summary>
    ''' Reports whether the application database can be opened with the current settings; it opens
    ''' and closes a throwaway connection and the Using block disposes it on every path.
    ''' </summary>
    Public Function TestConnessione() As Boolean
        Dim sConnessione As String = GetConnectionString()
        Using cnn As New SqlClient.SqlConnection()
            cnn.ConnectionString = sConnessione
            Try
                cnn.Open()
                cnn.Close()
                Return True
            Catch ex As SqlClient.SqlException
                Return False
            End Try
        End Using
    End Function

    ''' <summary>
    ''' Same open-and-close probe against master, but on SqlException it also shows the server error
    ''' text to the user before returning False.
    ''' </summary>
    Public Function MasterTestConnessione() As Boolean
        Dim sConnessione As String = MasterConnectionString()
        Using cnn As New SqlClient.SqlConnection()
            cnn.ConnectionString = sConnessione
            Try
                cnn.Open()
                cnn.Close()
                Return True
            Catch ex As SqlClient.SqlException
                Errore("Attenzione! Server Sql Inesistente" & vbCrLf & ex.Message, "Attenzione!")
                Return False
            End Try
        End Using
    End Function

    ''' <summary>
    ''' Global working records shared by the forms; as structures they are copied on assignment, so
    ''' code that edits a copy has to write it back to these fields.
    ''' </summary>
    Public TariffaEsame As strTariffa
    Public sRicetta As strRicetta
    Public Paziente As strPaziente
    Public Esenzione As strEsenzione
    Public Spesa As strSpesa
    Public Notifica As sNotifica
    Public NotificaDettaglio As sNotificaDettaglio

    ''' <summary>
    ''' Integer user levels, 0 for the highest; strUtente.TipoUtente is a Long, so comparisons
    ''' against these values go through numeric widening.
    ''' </summary>
    Enum LivelloUtente As Integer
        Amministratore = 0
        OperatoreGenerico = 1
        OperatoreCollegato = 2
    End Enum

    ''' <summary>
    ''' Current user and current structure; CreaCartellaClinica reads Utente.IdAzienda, and
    ''' Leggi_Struttura overwrites Struttura field by field.
    ''' </summary>
    Public Utente As strUtente
    Public Struttura As strStruttura

    ''' <summary>
    ''' Plain integer values; Leggi_Struttura copies TipoProprietario into Struttura.Tipo with no
    ''' mapping, so stored values are compared as they are.
    ''' </summary>
    Enum TipoStruttura As Integer
        Farmacia = 5
        Struttura = 6
    End Enum

    ''' <summary>
    ''' Identity of the logged-in user; the Long fields hold database keys.
    ''' </summary>
    Structure strUtente
        Dim idUtente As Long
        Dim IdAzienda As Long
        Dim IdMedico As Long
        Dim NomeAzienda As String
        Dim User As String
        Dim TipoUtente As Long
    End Structure

    ''' <summary>
    ''' One row of a booking notification: codes for the booking, the admission and the exam, plus
    ''' the appointment time as a DateTime.
    ''' </summary>
    Structure sNotificaDettaglio
        Dim _bookingCode As String
        Dim _admissionCode As String
        Dim _curCode As String
        Dim _descEsame As String
        Dim _prescriptionNumber As String
        Dim _dataAppuntamento As DateTime
    End Structure

    ''' <summary>
    ''' Header of a booking notification, including the previous booking code and the reason for the
    ''' move when a booking changes; the notification date is kept here as text.
    ''' </summary>
    Structure sNotifica
        Dim _TipoMovimento As String
        Dim _bookingCode As String
        Dim _oldBookingCode As String
        Dim _oldBookingMovingReason As String
        Dim _contactEmail As String
        Dim _contactphoneNumber As String
        Dim _externalDiaryId As String
        Dim _personIdentifier As String
        Dim _preBooking As String
        Dim _NomePaziente As String
        Dim _IdPaziente As Integer
        Dim _supplyModeId As String
        Dim _DataNotifica As String
    End Structure

    ''' <summary>
    ''' Tariff of one exam; unlike the other structures, its members are declared Public explicitly,
    ''' which has the same effect as Dim inside a structure.
    ''' </summary>
    Structure strTariffa
        Public codesame As String
        Public desesame As String
        Public valoreesame As Double
        Public noteesame As String
        Public flgvalore As Integer
        Public codbranca As Integer
        Public TipoEsame As String
        Public GruppoEsame As String
        Public codEsameNazionale As String
    End Structure

    ''' <summary>
    ''' Settings of the current structure as Leggi_Struttura loads them; text fields fall back to
    ''' empty strings, amounts to 0 and the two send counters to 1 when the database holds NULL.
    ''' </summary>
    Structure strStruttura
        Dim IdStruttura As Long
        Dim NomeStruttura As String
        Dim PIvaStruttura As String
        Dim CFProprietario As String
        Dim CFTitolare As String
        Dim Telefono As String
        Dim Cellulare As String
        Dim Email As String
        Dim CodRegione As String
        Dim CodASL As String
        Dim CodSSA As String
        Dim Distretto As String
        Dim ProgressivoInvio As Long
        Dim ProgressivoInvioCaComm As Long
        Dim Tipo As Integer
        Dim UserAccesso As String
        Dim PasswordAccesso As String
        Dim PincodeAccesso As String
        Dim ImportoFranchigia As Decimal
        Dim ImportoQuotaFissa As Decimal
        Dim ImportoQuotaCalcolo As Decimal
        Dim CodicePresidio As String
        Dim CodiceBrancaTetti As String
        Dim CodiceVisitaBranca As String
        Dim AddebitoBollo As Boolean
        Dim CodiceBranca As String
        Dim ClientIdCup As String
        Dim ClientSecretCUP As String
        Dim IdAgendaCUP1 As String
        Dim IdAgendaCUP2 As String
        Dim IdAgendaCUP3 As String
        Dim IdAgendaCUP4 As String
        Dim IdAgendaCUP5 As String
        Dim IdAgendaCUP6 As String
    End Structure

    ''' <summary>
    ''' Patient master data; DataNascita is a Date and defaults to Date.MinValue when never
    ''' assigned.
    ''' </summary>
    Structure strPaziente
        Dim IdPaziente As Long
        Dim Nominativo As String
        Dim Indirizzo As String
        Dim Cap As String
        Dim Localita As String
        Dim Pr As String
        Dim CodFisc As String
        Dim Documento As String
        Dim Telefono As String
        Dim Cellulare As String
        Dim Email As String
        Dim DataNascita As Date
        Dim Sesso As String
    End Structure

    ''' <summary>
    ''' Working copy of one prescription, carrying both service codes and local flags such as
    ''' invoice, file and report status.
    ''' </summary>
    Structure strRicetta
        Dim IdProgressivo As Long
        Dim Nre As String
        Dim CfAssistito As String
        Dim CognomeMedico As String
        Dim NomeMedico As String
        Dim CfMedico As String
        Dim CodiceMedicoASL As String
        Dim diagnosi As String
        Dim codASL As String
        Dim IdMedicoEsecutore As Long
        Dim statoProcesso As String
        Dim prescrizioneFruita As String
        Dim tipoErogazioneSpec As String
        Dim quotaFissa As String
        Dim Franchigia As String
        Dim dataSpedizione As Date
        Dim dataCompilazione As Date
        Dim codAutenticazioneMedico As String
        Dim codAutenticazioneErogatore As String
        Dim codEsitoVisualizzazione As String
        Dim codEseNaz As String
        Dim codEsenzione As String
        Dim flagErog As String
        Dim ACaricoSSN As Boolean
        Dim classePriorita As String
        Dim TipoRicetta As String
        Dim CodIstat As String
        Dim EmessaFattura As Boolean
        Dim InviatoFileC As Boolean
        Dim InviatoFileXML As Boolean
        Dim CodiceDiagnosiPrincipale As String
        Dim EmessoReferto As Boolean
        Dim IdOperatoreCarico As Integer
        Dim OperatoreCarico As String
        Dim DataCarico As String
        Dim IdOperatoreErogato As Integer
        Dim OperatoreErogato As String
        Dim DataErogazione As String
    End Structure

    ''' <summary>
    ''' One exemption code with its ticket flag, quota and obsolete flag.
    ''' </summary>
    Structure strEsenzione
        Dim IdEsenzione As Long
        Dim Codice As String
        Dim Ticket As Boolean
        Dim Quota As Decimal
        Dim Obsoleto As Boolean
    End Structure

    ''' <summary>
    ''' One expense document, with amounts split between exams and ticket and references to a
    ''' related document.
    ''' </summary>
    Structure strSpesa
        Dim TipoDocumento As String
        Dim dataPagamento As Date
        Dim DataEmissione As Date
        Dim Reparto As String
        Dim numDocumento As Long
        Dim RifReparto As String
        Dim RifnumDocumento As Long
        Dim FlagPagamentoAnticipato As Integer
        Dim FlagOperazione As String
        Dim cfCittadino As String
        Dim TipoSpesa As String
        Dim flagTipoSpesa As Integer
        Dim importoEsami As Decimal
        Dim importoTicket As Decimal
        Dim diniegoInvioFattura As Boolean
        Dim TipoPagamento As Integer
        Dim Bollo As Double
    End Structure

    ''' <summary>
    ''' Appends one column to the shared grid view on frmGriglia; callers build a grid by calling it
    ''' with index 0 first and then once for each further column in display order.
    ''' </summary>
    Public Sub AddColumnsGridRicerca(ByVal nIndiceColonna As Integer, ByVal strNomeColonna As String, strFieldColonna As String, ByVal nLarghezzaColonna As Integer, Optional ByVal nTipoFormattazione As DevExpress.Utils.FormatType = DevExpress.Utils.FormatType.None, Optional ByVal strFormattazione As String = "", Optional ByVal nTipoOrdinamento As DevExpress.XtraGrid.ColumnSortMode = DevExpress.XtraGrid.ColumnSortMode.Default, Optional ByVal bColonnaVisibile As Boolean = True, Optional bColonnaSomma As Boolean = False, Optional nDecimali As Integer = 0, Optional ByVal cFiltro As Boolean = False, Optional ByVal sValoreFiltro As Object = "")
        ' Index 0 is the only value that changes behaviour: it clears every existing column, so a
        ' second call with 0 discards the columns already added.
        If nIndiceColonna = 0 Then frmGriglia.grdVista.Columns.Clear()
        frmGriglia.grdVista.Columns.AddVisible(strFieldColonna, strNomeColonna)
        ' The caller's index is replaced by the real position of the column just appended, so all
        ' the settings below apply to the new column whatever index was passed.
        nIndiceColonna = frmGriglia.grdVista.Columns.Count - 1
        frmGriglia.grdVista.Columns(nIndiceColonna).Width = nLarghezzaColonna
        frmGriglia.grdVista.Columns(nIndiceColonna).Visible = bColonnaVisibile
        frmGriglia.grdVista.Columns(nIndiceColonna).SortMode = nTipoOrdinamento
        frmGriglia.grdVista.Columns(nIndiceColonna).DisplayFormat.FormatType = nTipoFormattazione
        ' When cFiltro is set, the new column becomes the focused one and the focused row's cell
        ' in it receives sValoreFiltro.
        If cFiltro Then
            frmGriglia.grdVista.FocusedColumn = frmGriglia.grdVista.Columns(nIndiceColonna)
            frmGriglia.grdVista.SetFocusedValue(sValoreFiltro)
        End If
        ' Custom uses the caller's format string, Numeric builds a .NET "n" format (nDecimali 2
        ' gives "n2", so 1234.5 shows as 1,234.50 under an English culture), and DateTime only
        ' centres the cell text while keeping the default display format.
        If nTipoFormattazione = DevExpress.Utils.FormatType.Custom Then
            frmGriglia.grdVista.Columns(nIndiceColonna).DisplayFormat.FormatString = strFormattazione
        ElseIf nTipoFormattazione = DevExpress.Utils.FormatType.Numeric Then
            frmGriglia.grdVista.Columns(nIndiceColonna).DisplayFormat.FormatString = "n" & nDecimali
        ElseIf nTipoFormattazione = DevExpress.Utils.FormatType.DateTime Then
            frmGriglia.grdVista.Columns(nIndiceColonna).AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        End If
        ' The footer sum always takes strFormattazione as its display format, even for a Numeric
        ' column formatted from nDecimali, so callers asking for a sum pass a format string
        ' suitable for the footer.
        If bColonnaSomma Then
            frmGriglia.grdVista.Columns(nIndiceColonna).SummaryItem.SummaryType = DevExpress.Data.SummaryItemType.Sum
            frmGriglia.grdVista.Columns(nIndiceColonna).SummaryItem.DisplayFormat = strFormattazione
        End If
    End Sub

    ''' <summary>
    ''' Same column-building rules as AddColumnsGridRicerca, applied to any GridView passed in, with
    ''' every argument required and no filter step.
    ''' </summary>
    Public Sub AddColumnsElenco(ByVal objgriglia As DevExpress.XtraGrid.Views.Grid.GridView, ByVal nIndiceColonna As Integer, ByVal strNomeColonna As String, strFieldColonna As String, ByVal nLarghezzaColonna As Integer, ByVal nTipoFormattazione As DevExpress.Utils.FormatType, ByVal strFormattazione As String, ByVal nTipoOrdinamento As DevExpress.XtraGrid.ColumnSortMode, ByVal bColonnaVisibile As Boolean, bColonnaSomma As Boolean, nDecimali As Integer)
        If nIndiceColonna = 0 Then objgriglia.Columns.Clear()
        objgriglia.Columns.AddVisible(strFieldColonna, strNomeColonna)
        nIndiceColonna = objgriglia.Columns.Count - 1
        objgriglia.Columns(nIndiceColonna).Width = nLarghezzaColonna
        objgriglia.Columns(nIndiceColonna).Visible = bColonnaVisibile
        objgriglia.Columns(nIndiceColonna).SortMode = nTipoOrdinamento
        objgriglia.Columns(nIndiceColonna).DisplayFormat.FormatType = nTipoFormattazione
        If nTipoFormattazione = DevExpress.Utils.FormatType.Custom Then
            objgriglia.Columns(nIndiceColonna).DisplayFormat.FormatString = strFormattazione
        ElseIf nTipoFormattazione = DevExpress.Utils.FormatType.Numeric Then
            objgriglia.Columns(nIndiceColonna).DisplayFormat.FormatString = "n" & nDecimali
        ElseIf nTipoFormattazione = DevExpress.Utils.FormatType.DateTime Then
            objgriglia.Columns(nIndiceColonna).AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        End If
        If bColonnaSomma Then
            objgriglia.Columns(nIndiceColonna).SummaryItem.SummaryType = DevExpress.Data.SummaryItemType.Sum
            objgriglia.Columns(nIndiceColonna).SummaryItem.DisplayFormat = strFormattazione
        End If
    End Sub

    ''' <summary>
    ''' Picks the OLE DB provider from the file name: a name without "xlsx", such as "dati.xls",
    ''' gets Jet with Excel 8.0, while "dati.xlsx" gets ACE with Excel 12.0 Xml; HDR=YES in both
    ''' makes the first sheet row the column names.
    ''' </summary>
    Public Function GetConnessioneExcel(ByVal sNomeFile As String) As String
        If sNomeFile.Contains("xlsx") = False Then
            Return "Provider= Microsoft.Jet.OLEDB.4.0;Data Source=" & sNomeFile & ";Extended Properties='Excel 8.0;HDR=YES;'"
        Else
            Return "Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" & sNomeFile & ";Extended Properties='Excel 12.0 Xml;HDR=YES'"
        End If
    End Function

    ''' <summary>
    ''' Builds a connection string for a database file in the Database folder under the executable's
    ''' folder, opened in shared read mode with 1024 set for both the maximum database size and the
    ''' maximum buffer size.
    ''' </summary>
    Function GetconnectionStringCE(ByVal NomeDatabase As String, ByVal Password As String) As String
        Dim constr As String = "Persist Security Info = False; "
        constr = constr & "Data Source = '" & Application.StartupPath & "\Database\" & NomeDatabase & "';"
        ' The Password clause is added only when a non-empty password is supplied, so an empty
        ' argument opens the file without one.
        constr = constr & IIf(Password <> "", "Password = '" & Password & "';", "")
        constr = constr & " File Mode = 'shared read';Max Database Size = 1024; Max Buffer Size = 1024"
        Return constr
    End Function

    ''' <summary>
    ''' Runs a query and returns its first column of the first row as a Long, with a 90 second
    ''' timeout; on any error it shows the message and returns 0, so a real 0 and a failure look the
    ''' same to the caller.
    ''' </summary>
    Public Function EseguiScalarSql(ByVal cnn As SqlClient.SqlConnection, ByVal strQry As String, Optional ByVal nTransaction As System.Data.SqlClient.SqlTransaction = Nothing) As Long
        Dim cmd As New SqlClient.SqlCommand
        Dim nRecord As Long
        Try
            nRecord = 0
            cmd.CommandType = System.Data.CommandType.Text
            cmd.CommandTimeout = 90
            cmd.Connection = cnn
            cmd.CommandText = strQry
            ' A command on a connection that has an open transaction must be enlisted in that
            ' transaction, so callers working inside a transaction pass it here.
            If Not IsNothing(nTransaction) Then cmd.Transaction = nTransaction
            ' A query that returns no rows yields Nothing, which VB converts to 0; a NULL value
            ' fails the conversion, lands in the Catch block and also ends as 0.
            nRecord = cmd.ExecuteScalar
        Catch ex As Exception
            Errore("Errore: " & ex.Message, "Messaggio...")
        End Try
        Return nRecord
    End Function

    ''' <summary>
    ''' Same as EseguiScalarSql but returns the scalar unconverted: Nothing when there are no rows,
    ''' DBNull for a NULL value, and an empty string after an error.
    ''' </summary>
    Public Function EseguiScalarSqlGenerico(ByVal cnn As SqlClient.SqlConnection, ByVal strQry As String, Optional ByVal nTransaction As System.Data.SqlClient.SqlTransaction = Nothing) As Object
        Dim cmd As New SqlClient.SqlCommand
        Dim nRecord As Object
        Try
            nRecord = ""
            cmd.CommandType = System.Data.CommandType.Text
            cmd.CommandTimeout = 90
            cmd.Connection = cnn
            cmd.CommandText = strQry
            If Not IsNothing(nTransaction) Then cmd.Transaction = nTransaction
            nRecord = cmd.ExecuteScalar
        Catch ex As Exception
            Errore("Errore: " & ex.Message, "Messaggio...")
        End Try
        Return nRecord
    End Function

    ''' <summary>
    ''' Same as EseguiScalarSql but converts to Double, so fractional values such as sums of amounts
    ''' keep their decimals; a failure returns 0.
    ''' </summary>
    Public Function EseguiScalarDoubleSql(ByVal cnn As SqlClient.SqlConnection, ByVal strQry As String, Optional ByVal nTransaction As System.Data.SqlClient.SqlTransaction = Nothing) As Double
        Dim cmd As New SqlClient.SqlCommand
        Dim nRecord As Double
        Try
            nRecord = 0
            cmd.CommandType = System.Data.CommandType.Text
            cmd.CommandTimeout = 90
            cmd.Connection = cnn
            cmd.CommandText = strQry
            If Not IsNothing(nTransaction) Then cmd.Transaction = nTransaction
            nRecord = cmd.ExecuteScalar
        Catch ex As Exception
            Errore("Errore: " & ex.Message, "Messaggio...")
        End Try
        Return nRecord
    End Function

    ''' <summary>
    ''' Runs a statement for its side effects with CommandTimeout 0, which in ADO.NET means no time
    ''' limit; errors are shown to the user and not raised, so the caller cannot tell whether the
    ''' statement ran.
    ''' </summary>
    Public Sub EseguiComandoSql(ByVal cnn As SqlClient.SqlConnection, ByVal strQry As String, Optional ByVal sTransazione As System.Data.SqlClient.SqlTransaction = Nothing)
        Dim cmd As New SqlClient.SqlCommand
        Try
            cmd.CommandType = System.Data.CommandType.Text
            cmd.CommandTimeout = 0
            cmd.Connection = cnn
            cmd.CommandText = strQry
            If Not IsNothing(sTransazione) Then cmd.Transaction = sTransazione
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            Errore("Errore: " & ex.Message, "Sincronizzazione...")
        End Try
    End Sub

    ''' <summary>
    ''' OLE DB variant of EseguiScalarSql, with no transaction argument and no time limit; it
    ''' returns 0 after an error.
    ''' </summary>
    Public Function EseguiScalarOleDb(ByVal cnn As OleDb.OleDbConnection, ByVal strQry As String) As Long
        Dim cmd As New OleDbCommand
        Dim nRecord As Long
        Try
            nRecord = 0
            cmd.CommandType = System.Data.CommandType.Text
            cmd.CommandTimeout = 0
            cmd.Connection = cnn
            cmd.CommandText = strQry
            nRecord = cmd.ExecuteScalar
        Catch ex As Exception
            Errore("Errore:" & ex.Message, "Attenzione!")
        End Try
        Return nRecord
    End Function

    ''' <summary>
    ''' Returns True whenever GesLab.Ini exists, even if reading it then fails, and False only when
    ''' the file is missing; each recognised line overwrites the matching module field, so when a
    ''' key appears twice the later line wins.
    ''' </summary>
    Function Leggi_File_Ini() As Boolean
        If Not File.Exists(Application.StartupPath & "\GesLab.Ini") Then
            Leggi_File_Ini = False
        Else
            Leggi_File_Ini = True
            Dim testo As String
            Try
                Using sr As New StreamReader(Application.StartupPath & "\GesLab.Ini")
                    Do
                        testo = sr.ReadLine
                        ' A key matches anywhere in the line, ignoring case, but the value is
                        ' always taken from a fixed position just past the key, so keys are
                        ' expected at the start of the line: "Server=PC01\ISTANZA" gives Serverdb
                        ' "PC01\ISTANZA".
                        If InStr(UCase(testo), "SERVER=") Then Serverdb = Mid(testo, 8)
                        If InStr(UCase(testo), "USER=") Then Userdb = Mid(testo, 6)
                        If InStr(UCase(testo), "REPORT=") Then PercorsoReport = Mid(testo, 8)
                        If InStr(UCase(testo), "BACKUP=") Then PercorsoBackup = Mid(testo, 8)
                        If InStr(UCase(testo), "EXPORT=") Then PercorsoExport = Mid(testo, 8)
                        If InStr(UCase(testo), "DOCCARTELLA=") Then PercorsoDocCartella = Mid(testo, 13)
                        ' Only SERVIZI= must sit at the very start of the line, and the text after
                        ' it goes to ImpostaServizi.
                        If InStr(UCase(testo), "SERVIZI=") = 1 Then ImpostaServizi(Mid(testo, 9))
                    Loop While Not testo Is Nothing
                    sr.Close()
                End Using
            Catch DsException As Exception
                Errore(DsException.Message, "Messaggio...")
            End Try
        End If
    End Function

    ''' <summary>
    ''' Reads the room number from a per-machine file named after NomeComputer, for example
    ''' "PC01_Stanza.Ini"; with NomeComputer still empty the name becomes "_Stanza.Ini".
    ''' </summary>
    Function Leggi_File_Ini_Stanza() As Boolean
        Dim NomeFile As String
        NomeFile = NomeComputer & "_Stanza.Ini"
        If Not File.Exists(Application.StartupPath & "\" & NomeFile) Then
            Leggi_File_Ini_Stanza = False
        Else
            Leggi_File_Ini_Stanza = True
            Dim testo As String
            Try
                Using sr As New StreamReader(Application.StartupPath & "\" & NomeFile)
                    Do
                        testo = sr.ReadLine
                        ' Val stops at the first character that is not part of a number, so
                        ' "Stanza=12A" gives 12 and a value with no number in it gives 0.
                        If InStr(UCase(testo), "STANZA=") Then NumeroStanza = Val(Mid(testo, 8))
                    Loop While Not testo Is Nothing
                    sr.Close()
                End Using
            Catch DsException As Exception
                Errore(DsException.Message, "Messaggio...")
            End Try
        End If
    End Function

    ''' <summary>
    ''' Returns the whole content of the version file with surrounding blanks and line breaks
    ''' trimmed, or an empty string when the file is missing or unreadable.
    ''' </summary>
    Function Leggi_File_Versione(ByVal FileVersione As String) As String
        Dim testo As String = ""
        Leggi_File_Versione = ""
        If Not File.Exists(FileVersione) Then
            Leggi_File_Versione = ""
        Else
            Try
                Using sr As New StreamReader(FileVersione)
                    Do
                        ' ReadToEnd consumes the whole stream, so EndOfStream is True afterwards
                        ' and the loop body runs only once.
                        testo = sr.ReadToEnd
                        Leggi_File_Versione = testo.Trim
                    Loop While Leggi_File_Versione = "" AndAlso Not sr.EndOfStream
                    sr.Close()
                End Using
            Catch DsException As Exception
                Errore(DsException.Message, "Messaggio...")
            End Try
        End If
    End Function

    ''' <summary>
    ''' Base64 of the string's ASCII bytes; characters outside ASCII become "?" before encoding, so
    ''' Decripta gives back the original only for pure ASCII text, such as "abc" becoming "YWJj".
    ''' </summary>
    Function Cripta(ByVal StringaOriginale As String) As Object
        Cripta = ToBase64String(System.Text.Encoding.ASCII.GetBytes(StringaOriginale))
    End Function

    ''' <summary>
    ''' Inverse of Cripta; input that is not valid Base64 raises FormatException from
    ''' FromBase64String, and nothing here catches it.
    ''' </summary>
    Function Decripta(ByVal StringaCriptata As String) As Object
        Decripta = System.Text.Encoding.ASCII.GetString(FromBase64String(StringaCriptata))
    End Function

    ''' <summary>Apre un file, una cartella o un indirizzo con il programma del desktop; sotto Mono con xdg-open, perché la sua shell execute non glieli passa.</summary>
    Public Sub ApriConIlSistema(ByVal Percorso As String)
        ' On Unix the path's backslashes become forward slashes and the path is wrapped in quotes,
        ' so a path with spaces reaches xdg-open as a single argument.
        If Environment.OSVersion.Platform = PlatformID.Unix Then Process.Start("xdg-open", """" & Percorso.Replace("\", "/") & """") Else Process.Start(New ProcessStartInfo(Percorso) With {.UseShellExecute = True})
    End Sub

    ''' <summary>
    ''' Starts an executable directly, without the shell, and lets it run on its own; when it is
    ''' still running, the method pauses one second and then returns without waiting for it to
    ''' finish.
    ''' </summary>
    Public Sub StartProcess(ByVal processName As String, Optional ByVal pArgomenti As String = "")
        Dim myProcess As New Process()
        ' An empty name returns before any ProcessStartInfo is built, since the constructor would
        ' be given nothing to start.
        If processName = String.Empty Then Exit Sub
        Dim myProcessStartInfo As New ProcessStartInfo(processName)
        ' Redirecting standard output and standard error requires UseShellExecute False, set just
        ' below; the process therefore has to be a file that can be executed directly, not a
        ' document.
        myProcessStartInfo.RedirectStandardError = True
        myProcessStartInfo.RedirectStandardOutput = True
        myProcessStartInfo.UseShellExecute = False
        myProcessStartInfo.Arguments = pArgomenti
        Try
            ' Disposing the Process object releases only the local handle; the started program
            ' keeps running. Only Win32Exception, such as a file that cannot be found, is caught
            ' and shown.
            Using oProcesso As Process = Process.Start(myProcessStartInfo)
                If Not oProcesso.HasExited Then
                    oProcesso.Refresh()
                    Threading.Thread.Sleep(1000)
                End If
            End Using
        Catch e As Win32Exception
            Errore(e.Message, "Attenzione")
        End Try
    End Sub

    ''' <summary>
    ''' Returns the first selected grid index, or 0 when the array is Nothing; for an empty array,
    ''' LINQ's First raises InvalidOperationException.
    ''' </summary>
    Function RilevaIndiceToGrid(ByVal arr() As Integer) As Long
        If arr Is Nothing Then
            RilevaIndiceToGrid = 0
        Else
            Dim IndiceGriglia As Integer
            IndiceGriglia = arr.First()
            RilevaIndiceToGrid = IndiceGriglia
        End If
    End Function

    ''' <summary>
    ''' Joins the values with ", " and ends with a period, so {3, 5} gives "3, 5." and an empty
    ''' array gives "."; Nothing gives "Vuoto...".
    ''' </summary>
    Function ArrayToString(ByVal arr() As Integer) As String
        Dim s As String = ""
        If arr Is Nothing Then
            s = "Vuoto..."
        Else
            For Each j As Integer In arr
                If s = "" Then
                    s &= j.ToString
                Else
                    s &= ", " & j.ToString
                End If
            Next
            s &= "."
        End If
        ArrayToString = s
    End Function

    ''' <summary>
    ''' Replaces a database view: it drops the view if present, creates it from the given SELECT,
    ''' and returns its row count through the ByRef TotRighi; on error a message is shown and
    ''' TotRighi keeps whatever value the caller passed in.
    ''' </summary>
    Sub CreateView(ByVal sSql As String, ByVal NomeView As String, ByRef TotRighi As Long)
        Dim cnn As New SqlClient.SqlConnection(GetConnectionString())
        Dim cmd As New SqlClient.SqlCommand
        Dim strQry As String
        Try
            cnn.Open()
            ' The drop is a separate statement because CREATE VIEW has to be the first statement
            ' in its batch.
            cmd.CommandText = "IF  EXISTS (SELECT * FROM sys.views WHERE object_id = OBJECT_ID(N'[dbo].[" & NomeView & "]')) DROP VIEW [dbo].[" & NomeView & "] "
            cmd.Connection = cnn
            cmd.ExecuteNonQuery()
            strQry = " CREATE VIEW [dbo].[" & NomeView & "] AS " & sSql
            cmd.CommandText = strQry
            cmd.CommandTimeout = 180
            cmd.Connection = cnn
            cmd.ExecuteNonQuery()
            cmd.CommandText = "Select Count(*) From [" & NomeView & "]"
            cmd.Connection = cnn
            cmd.CommandTimeout = 180
            ' Counting the rows also runs the view's query at once, so a SELECT that only fails at
            ' execution shows up here rather than later; this step and the create step each allow
            ' 180 seconds.
            TotRighi = cmd.ExecuteScalar
        Catch ex As Exception
            Errore("Si è verificato un errore in fase di creazione della vista: " & ex.Message, "Attenzione!")
        Finally
            cmd.Dispose()
            If cnn.State = ConnectionState.Open Then cnn.Close()
            cnn.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Fills a combo box from a query: the adapter opens and closes its own connection, and the
    ''' combo then binds to the resulting table, showing DisplayField and returning ValueField; a
    ''' query error is not caught here.
    ''' </summary>
    Public Sub LoadCombo(ByVal nomeCombo As ComboBox, ByVal NomeTabella As String, sQuery As String, ByVal DisplayField As String, ByVal ValueField As String)
        Dim dta As SqlDataAdapter = New SqlDataAdapter(sQuery, GetConnectionString())
        Dim ds As DataSet = New DataSet
        dta.Fill(ds, NomeTabella)
        With nomeCombo
            .DataSource = ds.Tables(NomeTabella)
            .DisplayMember = DisplayField
            .ValueMember = ValueField
        End With
    End Sub

    ''' <summary>
    ''' Doubles every single quote so the text can sit inside an SQL literal: "l'esame" becomes
    ''' "l''esame".
    ''' </summary>
    Function Apici(ByVal Testo As String)
        Return Replace(Testo, "'", "''")
    End Function

    ''' <summary>
    ''' Same binding as LoadCombo for a list box; the extra step sets SelectedValue 0, which selects
    ''' the row whose ValueField equals 0 if one exists.
    ''' </summary>
    Public Sub LoadList(ByVal nomeLista As ListBox, ByVal NomeTabella As String, sQuery As String, ByVal DisplayField As String, ByVal ValueField As String)
        Dim dta As SqlDataAdapter = New SqlDataAdapter(sQuery, GetConnectionString())
        Dim ds As DataSet = New DataSet
        ds.Clear()
        dta.Fill(ds, NomeTabella)
        With nomeLista
            .DataSource = ds.Tables(NomeTabella)
            .DisplayMember = DisplayField
            .ValueMember = ValueField
            .SelectedValue = 0
        End With
    End Sub

    ''' <summary>
    ''' Turns text into a quoted SQL literal with quotes doubled: Nothing or blank text gives '' (an
    ''' empty literal), and "l'esame" gives 'l''esame'.
    ''' </summary>
    Function ScriviTesto(ByVal strTesto As String) As String
        If strTesto Is System.DBNull.Value Then
            ScriviTesto = "''"
        ElseIf strTesto Is Nothing Then
            ScriviTesto = "''"
        ElseIf strTesto.ToString.Trim = "" Then
            ScriviTesto = "''"
        Else
            ScriviTesto = "'" & Apici(strTesto) & "'"
        End If
    End Function
    ''' <summary>
    ''' Blank text gives 0; any other text is converted implicitly to Long, so "42" gives 42 and
    ''' non-numeric text raises a conversion error in the caller.
    ''' </summary>
    Function ScriviNumero(ByVal strTesto As String) As Long
        If strTesto Is System.DBNull.Value Then
            ScriviNumero = 0
        ElseIf strTesto.ToString.Trim = "" Then
            ScriviNumero = 0
        Else
            ScriviNumero = strTesto
        End If
    End Function

    ''' <summary>
    ''' Returns 0 for blank text; otherwise it swaps commas for dots so that Italian decimal input
    ''' like "12,50" becomes "12.50", as an SQL numeric literal requires.
    ''' </summary>
    Function ScriviDecimale(ByVal strTesto As String)
        If strTesto Is System.DBNull.Value Then
            ScriviDecimale = 0
        ElseIf strTesto.ToString.Trim = "" Then
            ScriviDecimale = 0
        Else
            ScriviDecimale = Replace(strTesto, ",", ".")
        End If
    End Function

    ''' <summary>
    ''' Differs from ScriviTesto only for Nothing, which gives an empty string with no quotes at
    ''' all; blank text still gives ''.
    ''' </summary>
    Function CercaTesto(ByVal strTesto As String) As String
        If strTesto Is System.DBNull.Value Then
            CercaTesto = ""
        ElseIf strTesto Is Nothing Then
            CercaTesto = ""
        ElseIf strTesto.ToString.Trim = "" Then
            CercaTesto = "''"
        Else
            CercaTesto = "'" & Apici(strTesto) & "'"
        End If
    End Function

    ''' <summary>
    ''' Counts rows in the Access system catalogue whose Name matches and whose Type is 1, 4, 5 or
    ''' 6, passing the name as a positional parameter so it needs no quoting; any count above 0
    ''' means True.
    ''' </summary>
    Function tableExistsAccess(ByVal objConn As OleDb.OleDbConnection, ByVal strTableName As String) As Boolean
        Dim strSql As String
        Dim Esegui As Boolean
        Dim nRecord As Long
        Dim existTbl As OleDbCommand
        Try
            ' OLE DB binds parameters by position, so the "@Name" given to AddWithValue serves
            ' only as a label for the single ? placeholder.
            strSql = "SELECT Count(*) FROM MSysObjects WHERE Type IN (1, 4, 5, 6) AND Name=?"
            Esegui = False
            existTbl = New OleDbCommand(strSql, objConn)
            existTbl.Parameters.AddWithValue("@Name", If(strTableName, ""))
            ' The Using block disposes the command after use; an error inside it is shown and
            ' gives False, the same value as for a missing table.
            Using cmd As OleDbCommand = existTbl
                Try
                    nRecord = existTbl.ExecuteScalar   '' esegue sql command
                    If nRecord > 0 Then   ''return value greater 0 if table exists
                        Esegui = True
                    Else
                        Esegui = False
                    End If
                Catch ex As Exception
                    Esegui = False
                    Errore(ex.Message, "Attenzione!")
                End Try
            End Using
            tableExistsAccess = Esegui
        Catch ex As Exception
            Errore(ex.Message, "Attenzione!")
            tableExistsAccess = False
        End Try
    End Function

    ''' <summary>
    ''' Looks the name up in the provider's schema list instead of querying system tables, comparing
    ''' it with the whole TABLE_NAME value; errors are shown and give False.
    ''' </summary>
    Function tbExistsAccess(ByVal objConn As OleDb.OleDbConnection, ByVal strTableName As String) As Boolean
        Dim objDT As DataTable
        Dim nIndice As Integer
        Dim bEsiste As Boolean
        bEsiste = False
        Try
            ' The restriction array covers catalog, schema, table name and table type in that
            ' order; only the type is set, so every user table is returned and views are left out.
            objDT = objConn.GetOleDbSchemaTable(OleDbSchemaGuid.Tables, New Object() {Nothing, Nothing, Nothing, "TABLE"})
            For nIndice = 0 To objDT.Rows.Count - 1
                If objDT.Rows(nIndice)("TABLE_NAME").ToString = strTableName Then
                    bEsiste = True
                    Exit For
                End If
            Next
            objDT.Clear()
        Catch ex As Exception
            Errore(ex.Message, "Attenzione!")
        End Try
        Return bEsiste
    End Function

    ''' <summary>
    ''' Encodes a digit string two characters at a time; a trailing odd character is kept aside and
    ''' appended unchanged. For example, "12057" gives "CC5L7": "12" is 12, hex C, doubled to "CC";
    ''' "05" is 5, hex 5, followed by the letter 71 + 5 = "L"; the leftover "7" is added as it is.
    ''' </summary>
    Function KeySet(ByVal Valore As String) As String
        Dim Risultato As String = ""
        Dim Codice As String = ""
        Dim ascii As Integer
        Dim valoreAscii As String
        Dim SezioneFinale As String = ""
        'Tolgo spazi bianchi all'inizio alla fine
        Valore = Trim(Valore)
        'Controllo e nel caso estraggo Ultimo carateter se la stringa
        'è di lunghezza dispari
        If Len(Valore) Mod 2 <> 0 Then
            SezioneFinale = Right(Valore, 1)
            Valore = Left(Valore, Len(Valore) - 1)
        End If
        For ascii = 1 To Len(Valore) Step 2
            'Converto un carattere della stringa Codice in valore Ascii
            valoreAscii = Hex(Val(Mid(Valore, ascii, 2)))
            'Se due volte Ascii allora raddoppio carattere
            If InStr("ABCDEF", valoreAscii) Then
                valoreAscii = valoreAscii & valoreAscii
            ElseIf Len(valoreAscii) = 1 Then
                'Ascii monocifra allora ottengo lettera con un offset di 71
                valoreAscii = valoreAscii & Chr(Asc("G") + valoreAscii)
            End If
            'Memorizzo il codice criptato
            Codice = Codice & valoreAscii
        Next
        'Ritorno valore criptato con l'eventuale carattera finale
        Risultato = Codice & SezioneFinale
        Return Risultato
    End Function

    ''' <summary>
    ''' Reverses KeySet, reading two characters at a time after setting aside a trailing odd
    ''' character: "CC5L7" gives back "12057". It works only on KeySet output, because it relies on
    ''' every encoded pair being exactly two characters.
    ''' </summary>
    Function SetKey(ByVal Valore As String) As String
        Dim Risultato As String = ""
        Dim Codice As String = ""
        Dim valoreAscii As String
        Dim Ascii As Integer
        Dim SezioneFinale As String = ""
        'Tolgo spazi bianchi all'inizio alla fine
        Valore = Trim(Valore)
        'Controllo e nel caso estraggo Ultimo carateter se la stringa
        'è di lunghezza dispari
        If Len(Valore) Mod 2 <> 0 Then
            SezioneFinale = Right(Valore, 1)
            Valore = Left(Valore, Len(Valore) - 1)
        End If
        For Ascii = 1 To Len(Valore) Step 2
            'Converto un carattere della stringa Codice in valore Ascii
            valoreAscii = Mid(Valore, Ascii, 2)
            'Se doppio carattere allora monocifra altrimenti bicifra
            If InStr("AA BB CC DD EE FF", valoreAscii) Then
                Codice = Codice & Val("&h" & Left(valoreAscii, 1))
            ElseIf Asc(Right(valoreAscii, 1)) > 70 Then
                'Se carattere offset alfabetico ricavo il valore numerico
                Codice = Codice & Right("0" & Left(valoreAscii, 1), 2)
            Else
                'Converto il valore esadecimale in due cifre decimali
                Codice = Codice & Right("0" & Val("&h" & valoreAscii), 2)
            End If
        Next
        'Ritorno valore decriptato con l'eventuale carattera finale
        Risultato = Codice & SezioneFinale
        Return Risultato
    End Function

    ''' <summary>
    ''' Prepares the progress bar on frmInizio: for a positive maximum it starts at 1 with step 1;
    ''' for zero or a negative maximum it shows an empty bar with range 0 to 1.
    ''' </summary>
    Sub ImpostaprgBar(ByVal Massimo As Integer)
        If Massimo > 0 Then
            frmInizio.stsProgressBar.Minimum = 0 : frmInizio.stsProgressBar.Maximum = Massimo : frmInizio.stsProgressBar.Value = 1 : frmInizio.stsProgressBar.Step = 1
        Else
            frmInizio.stsProgressBar.Minimum = 0 : frmInizio.stsProgressBar.Maximum = 1 : frmInizio.stsProgressBar.Value = 0
        End If
    End Sub

    ''' <summary>
    ''' Computes the EAN-13 check digit from the first twelve digits after removing dashes, so a
    ''' thirteenth digit, if present, is ignored; any other length returns -1.
    ''' </summary>
    Public Function checksum_ean13(ByVal data As String) As Integer
        data = data.Replace("-", "")
        If data.Length <> 12 AndAlso data.Length <> 13 Then
            Return -1
        End If
        Dim d As Integer, checksum As Integer = 0, i As Integer = 0
        Do
            d = data.Substring(i, 1)
            ' Positions are counted from 1, so the 1st, 3rd, up to the 11th digit weigh 1 and the
            ' even positions weigh 3; each one-character substring is converted to its digit value
            ' implicitly.
            If (i + 1) Mod 2 = 1 Then
                checksum += d
            Else
                checksum += d * 3
            End If
            i += 1
        Loop While i <= 11
        ' The check digit tops the weighted sum up to the next multiple of 10: for "000000000001"
        ' the sum is 3 (digit 1 at position 12 times 3), so the result is 10 - 3 = 7, while a sum
        ' already ending in 0 gives 0.
        d = checksum Mod 10
        If d <> 0 Then
            d = 10 - d
        End If
        Return d
    End Function

    ''' <summary>
    ''' Loads one row of Proprietari into the global Struttura, replacing each NULL with a fixed
    ''' default; when no row matches, Struttura keeps its earlier values, and errors are shown to
    ''' the user and not raised.
    ''' </summary>
    Sub Leggi_Struttura(ByVal id As Long)
        Dim cnn As New SqlClient.SqlConnection(GetConnectionString())
        Dim cmd As New SqlClient.SqlCommand
        Dim dtr As SqlClient.SqlDataReader
        Dim NomeStruttura As String

        Try
            cnn.Open()
            ' The id is numeric and concatenated as text, so the query always compares
            ' IdProprietario with a whole number.
            cmd.CommandText = "Select * FROM [Proprietari] Where IdProprietario=" & id.ToString
            cmd.CommandType = CommandType.Text
            cmd.CommandTimeout = 0
            cmd.Connection = cnn
            dtr = cmd.ExecuteReader
            ' Each row read overwrites the same fields, so if several rows matched, the last one
            ' read would win.
            While dtr.Read
                With Struttura
                    If IsDBNull(dtr("RagioneSociale")) = False Then
                        .NomeStruttura = dtr("RagioneSociale")
                    Else
                        .NomeStruttura = ""
                    End If
                    If IsDBNull(dtr("PIva")) = False Then
                        .PIvaStruttura = dtr("PIva")
                    Else
                        .PIvaStruttura = ""
                    End If
                    If IsDBNull(dtr("CFProprietario")) = False Then
                        .CFProprietario = dtr("CFProprietario")
                    Else
                        .CFProprietario = ""
                    End If
                    If IsDBNull(dtr("CFTitolare")) = False Then
                        .CFTitolare = dtr("CFTitolare")
                    Else
                        .CFTitolare = ""
                    End If
                    If IsDBNull(dtr("CodiceRegione")) = False Then
                        .CodRegione = dtr("CodiceRegione")
                    Else
                        .CodRegione = ""
                    End If
                    If IsDBNull(dtr("CodiceASL")) = False Then
                        .CodASL = dtr("CodiceASL")
                    Else
                        .CodASL = ""
                    End If
                    If IsDBNull(dtr("CodiceSSA")) = False Then
                        .CodSSA = dtr("CodiceSSA")
                    Else
                        .CodSSA = ""
                    End If
                    If IsDBNull(dtr("UserAccesso")) = False Then
                        .UserAccesso = dtr("UserAccesso")
                    Else
                        .UserAccesso = ""
                    End If
                    If IsDBNull(dtr("PasswordAccesso")) = False Then
                        .PasswordAccesso = dtr("PasswordAccesso")
                    Else
                        .PasswordAccesso = ""
                    End If
                    If IsDBNull(dtr("PinCodeAccesso")) = False Then
                        .PincodeAccesso = dtr("PinCodeAccesso")
                    Else
                        .PincodeAccesso = ""
                    End If
                    If IsDBNull(dtr("TipoProprietario")) = False Then
                        .Tipo = dtr("TipoProprietario")
                    Else
                        .Tipo = 0
                    End If
                    If IsDBNull(dtr("ImportoTicket")) = False Then
                        .ImportoFranchigia = dtr("ImportoTicket")
                    Else
                        .ImportoFranchigia = 0
                    End If
                    If IsDBNull(dtr("ImportoQuotaFissa")) = False Then
                        .ImportoQuotaFissa = dtr("ImportoQuotaFissa")
                    Else
                        .ImportoQuotaFissa = 0
                    End If
                    If IsDBNull(dtr("QuotaTettoCalcoloQuotaFissa")) = False Then
                        .ImportoQuotaCalcolo = dtr("QuotaTettoCalcoloQuotaFissa")
                    Else
                        .ImportoQuotaCalcolo = 0
                    End If
                    ' A missing district becomes the five-character "00000" instead of an empty
                    ' string, so code that reads it gets a fixed-width code.
                    If IsDBNull(dtr("Distretto")) = False Then
                        .Distretto = dtr("Distretto")
                    Else
                        .Distretto = "00000"
                    End If
                    ' Both send counters default to 1 when NULL, so numbering starts from 1 on a
                    ' structure that has never sent anything.
                    If IsDBNull(dtr("ProgressivoFileC")) = False Then
                        .ProgressivoInvio = dtr("ProgressivoFileC")
                    Else
                        .ProgressivoInvio = 1
                    End If
                    If IsDBNull(dtr("ProgressivoFileCaComm")) = False Then
                        .ProgressivoInvioCaComm = dtr("ProgressivoFileCaComm")
                    Else
                        .ProgressivoInvioCaComm = 1
                    End If
                    If IsDBNull(dtr("CodicePresidio")) = False Then
                        .CodicePresidio = dtr("CodicePresidio")
                    Else
                        .CodicePresidio = ""
                    End If
                    If IsDBNull(dtr("CodiceBrancaTettiSpesa")) = False Then
                        .CodiceBrancaTetti = dtr("CodiceBrancaTettiSpesa")
                    Else
                        .CodiceBrancaTetti = ""
                    End If
                    If IsDBNull(dtr("CodiceVisitaBrancaCaComm")) = False Then
                        .CodiceVisitaBranca = dtr("CodiceVisitaBrancaCaComm")
                    Else
                        .CodiceVisitaBranca = ""
                    End If
                    If IsDBNull(dtr("AddebitoBollo")) = False Then
                        .AddebitoBollo = dtr("AddebitoBollo")
                    Else
                        .AddebitoBollo = False
                    End If
                    If IsDBNull(dtr("CodBranca")) = False Then
                        .CodiceBranca = Trim(dtr("CodBranca"))
                    Else
                        .CodiceBranca = ""
                    End If

                    If IsDBNull(dtr("Telefono")) = False Then
                        .Telefono = Trim(dtr("Telefono"))
                    Else
                        .Telefono = ""
                    End If

                    If IsDBNull(dtr("Cellulare")) = False Then
                        .Cellulare = Trim(dtr("Cellulare"))
                    Else
                        .Cellulare = ""
                    End If

                    If IsDBNull(dtr("Email")) = False Then
                        .Email = Trim(dtr("Email"))
                    Else
                        .Email = ""
                    End If

                    If IsDBNull(dtr("ClientIdCUP")) = False Then
                        .ClientIdCup = Trim(dtr("ClientIdCUP"))
                    Else
                        .ClientIdCup = ""
                    End If

                    If IsDBNull(dtr("ClientSecretCUP")) = False Then
                        .ClientSecretCUP = Trim(dtr("ClientSecretCUP"))
                    Else
                        .ClientSecretCUP = ""
                    End If

                    If IsDBNull(dtr("IdAgendaCUP1")) = False Then
                        .IdAgendaCUP1 = dtr("IdAgendaCUP1")
                    Else
                        .IdAgendaCUP1 = ""
                    End If

                    If IsDBNull(dtr("IdAgendaCUP2")) = False Then
                        .IdAgendaCUP2 = dtr("IdAgendaCUP2")
                    Else
                        .IdAgendaCUP2 = ""
                    End If

                    If IsDBNull(dtr("IdAgendaCUP3")) = False Then
                        .IdAgendaCUP3 = dtr("IdAgendaCUP3")
                    Else
                        .IdAgendaCUP3 = ""
                    End If

                    If IsDBNull(dtr("IdAgendaCUP4")) = False Then
                        .IdAgendaCUP4 = dtr("IdAgendaCUP4")
                    Else
                        .IdAgendaCUP4 = ""
                    End If

                    If IsDBNull(dtr("IdAgendaCUP5")) = False Then
                        .IdAgendaCUP5 = dtr("IdAgendaCUP5")
                    Else
                        .IdAgendaCUP5 = ""
                    End If

                    If IsDBNull(dtr("IdAgendaCUP6")) = False Then
                        .IdAgendaCUP6 = dtr("IdAgendaCUP6")
                    Else
                        .IdAgendaCUP6 = ""
                    End If

                    ' The key column is read last and with no NULL check; being the primary key
                    ' filter of the query, it has a value on every matching row.
                    .IdStruttura = dtr("idProprietario")
                End With
            End While
            dtr.Close() : dtr.Dispose()
        Catch ex As Exception
            Errore("Attenzione!" & vbCrLf & "Errore in fase di lettura tabella strutture." & vbCrLf & ex.Message, "Attenzione!")
        Finally
            ' The reader is closed inside the Try block, but the connection is closed here on both
            ' the success and the error path.
            If cnn.State = ConnectionState.Open Then cnn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Creates an empty clinical record for a patient of the current structure: the creation time
    ''' comes from the server clock, weight and height are 0, and every text and tooth field is set
    ''' to an empty string. It returns True only when the INSERT succeeds.
    ''' </summary>
    Public Function CreaCartellaClinica(ByVal CodFiscale As String) As Boolean
        Dim cnn As New SqlClient.SqlConnection(GetConnectionString())
        Dim strQry As String
        Try
            cnn.Open()
            strQry = "INSERT INTO [CartellaClinica_Anagrafica]([IdErogatore],[CfPaziente],[DataCreazione],[Peso],[Altezza],[GruppoSanguigno],[PressioneArteriosa],[FrequenzaCardiaca],[ASL],[Disfunzioni],"
            strQry = strQry & " [Protesi],[Handicap],[Interventi],[Vaccinazioni],[Infettive],[Patologie],[Terapia1],[Farmaci],[Allergie],[Raccomandazioni],"
            strQry = strQry & " [Terapia2],[Terapia3],[Terapia4],[Terapia5],[Terapia6],Diagnosi,AnamnesiFamiliare,"
            strQry = strQry & " [Dente11],[Dente12],[Dente13],[Dente14],[Dente15],[Dente16],[Dente17],[Dente18],"
            strQry = strQry & " [Dente21],[Dente22],[Dente23],[Dente24],[Dente25],[Dente26],[Dente27],[Dente28],"
            strQry = strQry & " [Dente31],[Dente32],[Dente33],[Dente34],[Dente35],[Dente36],[Dente37],[Dente38],"
            strQry = strQry & " [Dente41],[Dente42],[Dente43],[Dente44],[Dente45],[Dente46],[Dente47],[Dente48],"
            strQry = strQry & " [PercorsoImmagini]) Values("
            ' The structure key comes from the global Utente, so the logged-in user has to be set
            ' before this call.
            strQry = strQry & Utente.IdAzienda & ","
            strQry = strQry & ValQ(CodFiscale, FunzioniSQL.Tipo_Campo.Testo) & ","
            ' Literal values must match, one for one and in order, the column list above; adding a
            ' column to that list needs a matching value here.
            strQry = strQry & "current_timestamp,0,0,'','','','','','','','','','','','','','','','','','','','','','','',"
            strQry = strQry & "'','','','','','','','','','','','','','','','','','','','','','','','','','','','','','','',"
            ' With a document folder configured, the record stores that folder plus the fiscal
            ' code as its image path, and that subfolder is created first; without one the path is
            ' left empty.
            If PercorsoDocCartella <> "" Then
                strQry = strQry & ValQ(PercorsoDocCartella & "\" & CodFiscale, FunzioniSQL.Tipo_Campo.Testo)
                ' The folder is created before the INSERT runs, so if the INSERT fails the folder
                ' stays on disk; CreateDirectory does nothing when the folder already exists.
                Directory.CreateDirectory(PercorsoDocCartella & "\" & CodFiscale)
            Else
                strQry = strQry & "''"
            End If
            strQry = strQry & ");"
            Using cmdCartella As New SqlClient.SqlCommand(strQry, cnn)
                cmdCartella.CommandTimeout = 0
                cmdCartella.ExecuteNonQuery()
            End Using
            CreaCartellaClinica = True
        Catch ex As Exception
            Errore("Errore: " & ex.Message, "Attenzione!")
            CreaCartellaClinica = False
        Finally
            If cnn.State = ConnectionState.Open Then cnn.Close()
        End Try
    End Function

    ''' <summary>
    ''' Compares each open form's Name with the given name ignoring case, and returns on the first
    ''' match.
    ''' </summary>
    Public Function VerificaFormAperto(ByVal nomeForm As String) As Boolean
        Dim myForm As Form
        For Each myForm In Application.OpenForms
            If UCase(myForm.Name) = UCase(nomeForm) Then
                VerificaFormAperto = True
                Exit Function
            End If
        Next
        VerificaFormAperto = False
    End Function

    ''' <summary>
    ''' Closes every open form except frmInizio.
    ''' </summary>
    Sub ChiudiTuttiFormAperti()
        Dim nomeForm As Form
        Dim listaForm As New ArrayList
        Dim str As String
        Dim oForm As Form
        ' The names are collected first because closing a form while enumerating
        ' Application.OpenForms changes that collection and breaks the loop.
        For Each nomeForm In Application.OpenForms
            If nomeForm IsNot frmInizio Then listaForm.Add(nomeForm.Name)
        Next
        ' Each collected name closes the first still-open form with that name, so two forms with
        ' the same name appear twice in the list and both get closed.
        For Each str In listaForm
            For Each oForm In Application.OpenForms
                If UCase(oForm.Name) = UCase(str) Then
                    oForm.Close() : Exit For
                End If
            Next
        Next
    End Sub

    ''' <summary>
    ''' Shows the wait form at frmInizio's top-left corner, closing any wait form already shown
    ''' first so only one is ever open; any error is ignored.
    ''' </summary>
    Sub ImpostaFormAttesa()
        Try
            Dim ix As Integer = frmInizio.Left
            Dim iy As Integer = frmInizio.Top
            ChiudiFormAttesa()
            frmInizio.SplashScreenManager.SplashFormLocation = New Point(ix, iy)
            frmInizio.SplashScreenManager.ShowWaitForm()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Any exception from closing is ignored, so calling it when no wait form is shown has no
    ''' effect on the caller.
    ''' </summary>
    Sub ChiudiFormAttesa()
        Try
            frmInizio.SplashScreenManager.CloseWaitForm()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Returns the last user name stored under the application's key in HKEY_CURRENT_USER; the
    ''' value is "" when the key exists but has no User entry, and Nothing when the key itself is
    ''' missing.
    ''' </summary>
    Function Leggi_UltimoAccesso() As String
        Return Registry.GetValue("HKEY_CURRENT_USER\Software\Elnenix\GesLabNET", "User", "")
    End Function

    ''' <summary>
    ''' Writes the user name to the same value that Leggi_UltimoAccesso reads; Registry.SetValue
    ''' creates the key when it is missing, and any error is ignored.
    ''' </summary>
    Sub SalvaUltimoAccesso(ByVal nomeUtente As String)
        Try
            Registry.SetValue("HKEY_CURRENT_USER\Software\Elnenix\GesLabNET", "User", nomeUtente, RegistryValueKind.String)
        Catch ex As Exception
        End Try
    End Sub
End Module
