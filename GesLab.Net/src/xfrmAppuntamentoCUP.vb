' Turns a stored CUP booking notification into rows of the Appuntamenti table. The notification is
' chosen through impostaIdNotifica before the form loads. On Load the header is read, its agenda
' is matched to a structure and possibly to one doctor, the doctor lookup is built, and the grid
' is filled with the unprocessed detail rows. Saving inserts one appointment per grid row and
' marks the header processed; for a type 1 booking this runs in one transaction that can also
' fetch the prescription from the prescription web service through PresaInCarico and store it with
' the patient. State is shared through _IdNotificaScelta, _IdMedico and the modPrivato records
' Notifica, NotificaDettaglio, sRicetta, Paziente and Struttura.
Imports System.Data.SqlClient
Imports GesLab.Net.ClasseBasicAut
Imports GesLab.Net.demVisualizzaErogato
Imports System.IO
Imports System.Net
Imports System.Net.Http
Imports Newtonsoft.Json
Imports System.ServiceModel
Imports Media.Base.Framework

Public Class XfrmAppuntamentoCUP
#Region "EnventReaseEvent"
    ''' <summary>
    ''' Raised by the impostaIdNotifica setter on every assignment, including one that repeats the
    ''' current value.
    ''' </summary>
    Public Event queryChanged As EventHandler
    Dim _IdNotificaScelta As Integer
    ''' <summary>
    ''' Id of the NotificheCUPTestata row to work on. Load reads it to load the header, and
    ''' CaricaGrigliaDettaglio filters the detail rows by it, so it must be set before the form is
    ''' shown. A later change only raises queryChanged and does not reload anything.
    ''' </summary>
    Public Property impostaIdNotifica() As Integer
        Get
            Return _IdNotificaScelta
        End Get
        Set(ByVal Value As Integer)
            _IdNotificaScelta = Value
            RaiseEvent queryChanged(Me, New EventArgs())
        End Set
    End Property
#End Region
#Region "Variabili"
    ''' <summary>
    ''' Doctor that owns the notification's agenda, set by TrovaStruttura. Above 0 it fixes the
    ''' doctor for the detail grid, the doctor lookup, the appointment list and every saved row. At
    ''' 0 the agenda belongs to a structure, and the doctor is picked per row in the grid.
    ''' </summary>
    Dim _IdMedico As Integer
    ''' <summary>
    ''' One instance for the life of the form, used for LeggiTestaNotifica, LeggiDettaglioNotifica,
    ''' CTRL_Esistenza_Ricetta and CifraPinCode.
    ''' </summary>
    Dim GestioneRicetta As New ClsRicette
#End Region
#Region " Windows Form Designer generated code "
    ''' <summary>
    ''' Message shape with a code and a free-form meta dictionary; RootObjectV3 maps its _messages
    ''' to the simpler Message class, not to this one.
    ''' </summary>
    Public Class MessageV3
        Public Property code As String
        Public Property level As String
        Public Property meta As New Dictionary(Of String, Object)
        Public Property text As String
    End Class
    ''' <summary>
    ''' Deserialized from the V3 reply in ErogatoCupV3, which reads content first and falls back to
    ''' the first message.
    ''' </summary>
    Public Class RootObjectV3
        ''' <summary>
        ''' The JSON key "_messages" is mapped to Messages. Newtonsoft leaves a list Nothing when
        ''' bridator key is missing, so the code below expects content and _messages in every reply.
        ''' </summary>
        <JsonProperty("_messages")>
        Public Property Messages As List(Of Message)

        ''' <summary>
        ''' Each entry is one booking record; ErogatoCupV3 shows only status.name of the first
        ''' entry.
        ''' </summary>
        Public Property content As List(Of Content)
    End Class
    ''' <summary>
    ''' A booked service nested in the reply. Newtonsoft matches JSON keys to these names regardless
    ''' of case. A missing DateTime key leaves DateTime.MinValue, while a JSON null for a DateTime
    ''' makes deserialization fail.
    ''' </summary>
    Public Class Service
        Public Property bestAvailabilityDate As DateTime
        Public Property bestAvailabilityDiary As Diary
        Public Property code As String
        Public Property directEntry As Boolean
        Public Property id As String
        Public Property name As String
        Public Property prescription As Prescription
        Public Property requestId As String
        Public Property rurDuplicated As String
        Public Property specialization As Specialization
    End Class
    ''' <summary>
    ''' One booking in the V3 reply. This form reads only status.name; the other members are filled
    ''' as the JSON provides them, and missing keys stay at Nothing, False or 0.
    ''' </summary>
    Public Class Content
        Public Property address As String
        Public Property bestAvailability As List(Of BestAvailability)
        Public Property bestAvailabilityDate As DateTime
        Public Property bestAvailabilityDiary As Diary
        Public Property birthDate As DateTime
        Public Property bookableMask As Integer
        Public Property bookingCycleProgr As Integer
        Public Property cancelId As String
        Public Property code As String
        Public Property delegationReport As Boolean
        Public Property diary As Diary
        Public Property directEntry As Boolean
        Public Property endTime As DateTime
        Public Property entryDateTime As DateTime
        Public Property entryOrder As Integer
        Public Property executionUnit As ExecutionUnit
        Public Property externalId As String
        Public Property firstBookingId As String
        Public Property hasSymptoms As String
        Public Property hasValidCalendar As Boolean
        Public Property hospitalId As HospitalId
        Public Property id As String
        Public Property ignoreCornerStones As Boolean
        Public Property ignoreDiagnosisId As Boolean
        Public Property ignorePriority As Boolean
        Public Property ignoreRequestWardId As Boolean
        Public Property ignoreSupplyMode As Boolean
        Public Property imported As Boolean
        Public Property isSarOk As Boolean
        Public Property lockId As String
        Public Property noContact As Boolean
        Public Property outOfAvailability As Boolean
        Public Property patientNotes As String
        Public Property payed As Boolean
        Public Property person As Person
        Public Property phoneNumber As String
        Public Property phoneNumberAuth As Boolean
        Public Property processId As String
        Public Property quantity As Integer
        ''' <summary>
        ''' Filled only from a JSON key spelled readOnlyV3, since no JsonProperty attribute renames
        ''' it.
        ''' </summary>
        Public Property readOnlyV3 As Boolean
        Public Property registrationUser As User
        Public Property requestId As String
        Public Property reservationId As String
        Public Property service As Service
        Public Property serviceGroup As ServiceGroup
        Public Property services As List(Of Service)
        Public Property siteId As SiteId
        Public Property specialization As Specialization
        Public Property startTime As DateTime
        Public Property status As Status
        Public Property supplyMode As SupplyMode
        Public Property supplyModeCategory As SupplyModeCategory
        Public Property timeband As Integer
        ''' <summary>
        ''' Type here resolves to the nested class declared below, not to System.Type.
        ''' </summary>
        Public Property type As Type
    End Class
    Public Class BestAvailability
        Public Property cartId As String
        Public Property denyReason As String
        Public Property orderId As String
        Public Property wsId As String
    End Class
    Public Class Diary
        Public Property id As String
        Public Property name As String
    End Class
    Public Class ExecutionUnit
        Public Property id As String
        Public Property name As String
    End Class
    Public Class HospitalId
        Public Property id As String
        Public Property name As String
    End Class
    Public Class Person
        Public Property id As String
        Public Property name As String
    End Class
    Public Class User
        Public Property id As String
        Public Property name As String
    End Class
    Public Class Prescription
        Public Property assistancePath As AssistancePath
        Public Property diagnosis As Diagnosis
        Public Property exemption As Exemption
        Public Property nre As String
        Public Property priority As Priority
        Public Property type As PrescriptionType
    End Class
    Public Class Priority
        Public Property id As String
    End Class
    Public Class AssistancePath
        Public Property id As String
        Public Property name As String
    End Class
    Public Class Diagnosis
        Public Property code As String
        Public Property id As String
        Public Property name As String
    End Class
    Public Class Exemption
        Public Property description As String
        Public Property id As String
        Public Property validityEnd As DateTime
        Public Property validityStart As DateTime
    End Class
    Public Class PrescriptionType
        Public Property id As String
        Public Property isPac As Boolean
        Public Property name As String
        Public Property paccType As PaccType
    End Class
    Public Class PaccType
        Public Property code As String
        Public Property id As String
        Public Property name As String
    End Class
    Public Class ServiceGroup
        Public Property id As String
        Public Property name As String
        Public Property type As Integer
    End Class
    Public Class SiteId
        Public Property id As String
        Public Property name As String
    End Class
    Public Class Specialization
        Public Property code As String
        Public Property id As String
        Public Property name As String
    End Class
    ''' <summary>
    ''' Booking state; ErogatoCupV3 shows the name of the first content entry.
    ''' </summary>
    Public Class Status
        Public Property id As Integer
        Public Property name As String
    End Class
    Public Class SupplyMode
        Public Property id As String
        Public Property name As String
    End Class
    Public Class SupplyModeCategory
        Public Property id As String
        Public Property name As String
    End Class
    ''' <summary>
    ''' This nested class hides System.Type inside the form class, so code here that needs the
    ''' system type must write System.Type.
    ''' </summary>
    Public Class Type
        Public Property id As Integer
        Public Property name As String
    End Class
    ''' <summary>
    ''' Only level and text are kept; Newtonsoft ignores other keys of a message object.
    ''' </summary>
    Public Class Message
        Public Property level As String
        Public Property text As String
    End Class
    ''' <summary>
    ''' Reply shape for ErogatoV4, which reads _messages(0), so the reply is expected to carry at
    ''' least one message.
    ''' </summary>
    Public Class RootObject
        Public Property _messages As List(Of Message)
    End Class
    ''' <summary>
    ''' Fields of the token endpoint's JSON reply. Only access_token is used; expires_in is not
    ''' checked because a new token is requested on every call.
    ''' </summary>
    Public Class OAuth2TokenResponse
        Public Property access_token As String
        Public Property token_type As String
        Public Property expires_in As Integer
    End Class
#End Region
#Region "Procedure di gestione"
    ''' <summary>
    ''' Copies the header fields from the modPrivato Notifica record into the text boxes and then
    ''' loads the detail grid. Load runs it last, because the title uses Struttura.NomeStruttura and
    ''' the grid uses _IdMedico, both set by TrovaStruttura.
    ''' </summary>
    Private Sub VisualizzaDatiNotifica()
        With Notifica
            ' Any other type leaves the title at bridator designer text.
            Select Case ._TipoMovimento
                Case "1"
                    ' The codes "1" and "2" match the two branches of btnSalva_Click:
                    ' SalvaAppuntamento and SalvaPreAppuntamento.
                    lblTitolo.Text = "Appuntamento per: " + Struttura.NomeStruttura
                Case "2"
                    lblTitolo.Text = "Pre-Appuntamento per: " + Struttura.NomeStruttura
            End Select
            txtDataNotifica.Text = ._DataNotifica
            txtbookingCode.Text = ._bookingCode
            txtpersonIdentifier.Text = ._personIdentifier
            txtNomePaziente.Text = ._NomePaziente
            txtemail.Text = ._contactEmail
            txtphoneNumber.Text = ._contactphoneNumber
            txtsupplyModeId.Text = ._supplyModeId
            txtIdAgenda.Text = ._externalDiaryId
            CaricaGrigliaDettaglio()
        End With
    End Sub
    ''' <summary>
    ''' Fills gridVista with the detail rows of the chosen notification that are not yet processed
    ''' (Lavorato null or 0), earliest scheduled first. The save methods read column 0 (idProg) and
    ''' CaricaAppuntamenti reads column 6 (scheduledDateTime). IdMedico is a constant column holding
    ''' _IdMedico. Example: with _IdMedico = 12 every row starts assigned to doctor 12; with 0 every
    ''' row starts at 0 and must be set through the lookup before saving.
    ''' </summary>
    Private Sub CaricaGrigliaDettaglio()
        Dim cn As New System.Data.SqlClient.SqlConnection(modPrivato.GetConnectionString)
        Dim sSql As String = ""
        Dim ds As DataSet
        sSql = "Select distinct NotificheCUPCorpo.idProg, " & _IdMedico.ToString & " As IdMedico,NotificheCUPCorpo.admissionCode, NotificheCUPCorpo.curCode, Tariffe.desesa, NotificheCUPCorpo.prescriptionNumber, NotificheCUPCorpo.scheduledDateTime"
        sSql &= " From NotificheCUPCorpo LEFT Join NotificheCUPTestata On NotificheCUPCorpo.idTestata = NotificheCUPTestata.idProg LEFT Join"
        sSql &= " Tariffe On NotificheCUPCorpo.curCode = Tariffe.codesa"
        sSql &= " Where NotificheCUPTestata.idprog=" & _IdNotificaScelta.ToString
        sSql &= " And isnull(Lavorato,0)=0"
        sSql &= " Order by NotificheCUPCorpo.scheduledDateTime Asc"
        Try
            ds = New DataSet
            ' Fill opens and closes the connection itself, so cn is never opened here; the Close
            ' and Dispose below only release it.
            Dim da As New SqlClient.SqlDataAdapter(sSql, cn)
            da.Fill(ds, "griglia")
            gridVista.DataSource = ds.Tables("griglia")
        Catch ex As Exception
            Messaggi.Errore(ex.Message, "Attenzione!")
        End Try
        cn.Close()
        cn.Dispose()
    End Sub
    ''' <summary>
    ''' Resolves the structure for the notification's agenda id. It first looks in the six agenda
    ''' columns of Proprietari and takes idProprietario as the structure id. If that fails, it looks
    ''' in the six agenda columns of MediciStruttura, which yields the doctor and then that doctor's
    ''' IdStruttura. A match loads Struttura through Leggi_Struttura; no match cancels and closes
    ''' the form.
    ''' </summary>
    Private Sub TrovaStruttura()
        Dim sSql As String
        Dim cn As New System.Data.SqlClient.SqlConnection(modPrivato.GetConnectionString)
        Dim cm As New System.Data.SqlClient.SqlCommand
        Dim iStruttura As Integer
        ' An empty agenda id returns without loading Struttura or closing the form, so Load goes
        ' on with whatever Struttura already holds.
        If modPrivato.Notifica._externalDiaryId.Length = 0 Then
            Messaggi.Avviso("Attenzione!Manca codice agenda nella notifica del CUP", "Avviso...")
            Exit Sub
        End If
        sSql = "Select isnull([idProprietario],0) From [Proprietari]"
        sSql &= " Where [IdAgendaCUP1]=@IdAgenda Or [IdAgendaCUP2]=@IdAgenda Or [IdAgendaCUP3]=@IdAgenda"
        sSql &= " Or [IdAgendaCUP4]=@IdAgenda Or [IdAgendaCUP5]=@IdAgenda Or [IdAgendaCUP6]=@IdAgenda"
        Try
            cn.Open()
            cm.CommandText = sSql
            cm.CommandType = CommandType.Text
            cm.CommandTimeout = 0
            cm.Connection = cn
            ' The single @IdAgenda parameter stays on cm and serves all three queries, which is
            ' why the later commands only change CommandText.
            cm.Parameters.AddWithValue("@IdAgenda", modPrivato.Notifica._externalDiaryId)
            ' With no matching row ExecuteScalar returns Nothing, which converts to 0 here, just
            ' as isnull turns a NULL idProprietario into 0.
            iStruttura = cm.ExecuteScalar()
            If iStruttura = 0 Then
                sSql = "Select isnull(idMedico,0) From MediciStruttura  Where [IdAgendaCUP]=@IdAgenda Or [IdAgendaCUP2]=@IdAgenda Or [IdAgendaCUP3]=@IdAgenda"
                sSql &= " Or [IdAgendaCUP4]=@IdAgenda Or [IdAgendaCUP5]=@IdAgenda Or [IdAgendaCUP6]=@IdAgenda"
                cm.CommandText = sSql
                cm.CommandType = CommandType.Text
                cm.CommandTimeout = 0
                cm.Connection = cn
                ' When several doctors share the agenda, ExecuteScalar takes the first column of
                ' the first row returned, so the chosen doctor depends on the server's row order.
                _IdMedico = cm.ExecuteScalar()
                If _IdMedico > 0 Then
                    ' Runs only when a doctor was found, and reads IdStruttura with the same
                    ' agenda filter.
                    sSql = "Select isnull(IdStruttura,0) From MediciStruttura  Where [IdAgendaCUP]=@IdAgenda Or [IdAgendaCUP2]=@IdAgenda Or [IdAgendaCUP3]=@IdAgenda"
                    sSql &= " Or [IdAgendaCUP4]=@IdAgenda Or [IdAgendaCUP5]=@IdAgenda Or [IdAgendaCUP6]=@IdAgenda"
                    cm.CommandText = sSql
                    cm.CommandType = CommandType.Text
                    cm.CommandTimeout = 0
                    cm.Connection = cn
                    iStruttura = cm.ExecuteScalar()
                End If
            End If
            ' Example: an agenda found only in MediciStruttura with idMedico 7 and IdStruttura 3
            ' gives _IdMedico = 7 and loads structure 3. An agenda found in Proprietari leaves
            ' _IdMedico at 0 on a new form.
            If iStruttura > 0 Then
                modPrivato.Leggi_Struttura(iStruttura)
            Else
                Messaggi.Errore("Attenzione!Agenda " & modPrivato.Notifica._externalDiaryId & " non collegata.Impossibile continuare", "Errore...")
                ' DialogResult Cancel tells a ShowDialog caller that the notification was not
                ' handled.
                Me.DialogResult = Windows.Forms.DialogResult.Cancel
                ' The close waits until Show has ended (a close inside Load ends the program under Mono);
                ' the rest of Load still runs after this returns.
                BeginInvoke(New MethodInvoker(AddressOf Close))
            End If
        Catch ex As Exception
            ' A database error is shown but does not close the form, so Load continues.
            Messaggi.Errore("Errore in fase di lettura notifica: " & ex.Message, "Errore...")
        End Try
    End Sub
    ''' <summary>
    ''' Order matters. The header must be read before TrovaStruttura uses its agenda id.
    ''' TrovaStruttura must set _IdMedico and Struttura before CaricaListaMedici and the detail grid
    ''' filter by them.
    ''' </summary>
    Private Sub XfrmAppuntamentoCUP_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        GestioneRicetta.LeggiTestaNotifica(_IdNotificaScelta)
        TrovaStruttura()
        CaricaListaMedici()
        VisualizzaDatiNotifica()
    End Sub
    ''' <summary>
    ''' Builds the doctor lookup for the grid's IdMedico column from the structure's doctors,
    ''' narrowed to the one doctor when _IdMedico is set. The save methods read the ValueMember
    ''' IdMedico from each row; the user sees Nominativo.
    ''' </summary>
    Private Sub CaricaListaMedici()
        Dim sSQL As String
        Dim ds As DataSet
        sSQL = " Select IdMedico,Nominativo From MediciStruttura "
        ' 1=1 lets each optional filter below start with And.
        sSQL &= " Where 1=1"
        If _IdMedico > 0 Then
            sSQL &= " And IdMedico=" & _IdMedico.ToString
        End If
        sSQL &= " And IdStruttura=" & modPrivato.Struttura.IdStruttura
        sSQL &= " order by Nominativo "
        ' The adapter gets a connection string, so it creates, opens and closes its own
        ' connection. There is no Try here, so a query error propagates out of Load.
        Dim da As New SqlClient.SqlDataAdapter(sSQL, modPrivato.GetConnectionString)
        ds = New DataSet
        ds.Clear()
        da.Fill(ds, "Medici")
        lookup.DataSource = ds.Tables("Medici")
        lookup.DisplayMember = "Nominativo"
        lookup.ValueMember = "IdMedico"
        lookup.PopulateColumns()
        gridVista.RepositoryItems.Add(lookup)
        ' Binds the lookup as the editor of the IdMedico cell, so a pick writes the doctor id into
        ' that row.
        grdVista.Columns("IdMedico").ColumnEdit = lookup
    End Sub
    ''' <summary>
    ''' Every click on the detail grid reloads the appointment list.
    ''' </summary>
    Private Sub gridVista_Click(sender As Object, e As EventArgs) Handles gridVista.Click
        CaricaAppuntamenti()
    End Sub
    ''' <summary>
    ''' Lists the existing appointments of the structure's doctors, or only those of _IdMedico when
    ''' it is set. Nothing happens when no grid row is focused.
    ''' </summary>
    Private Sub CaricaAppuntamenti()
        Dim cn As New System.Data.SqlClient.SqlConnection(modPrivato.GetConnectionString)
        Dim sSql As String = ""
        Dim data As DateTime
        Dim ds As DataSet
        If grdVista.GetDataRow(grdVista.FocusedRowHandle) Is Nothing Then
            cn.Dispose()
            Exit Sub
        End If
        ' Index 6 is scheduledDateTime in the detail query's column order; a value that cannot
        ' convert throws here, outside the Try.
        data = Convert.ToDateTime(grdVista.GetDataRow(grdVista.FocusedRowHandle)(6))
        sSql = "Select MediciStruttura.Nominativo AS MedicoNominativo, Appuntamenti.Soggetto, Appuntamenti.Descrizione, Appuntamenti.StartTime, Appuntamenti.Location, Appuntamenti.ContactInfo,"
        sSql &= " Appuntamenti.IdPaziente"
        sSql &= " From Appuntamenti left Join MediciStruttura On Appuntamenti.UserId = MediciStruttura.idMedico "
        sSql &= " Where MediciStruttura.IdStruttura=" & modPrivato.Struttura.IdStruttura
        If _IdMedico > 0 Then sSql &= " And Appuntamenti.UserId=" & _IdMedico.ToString
        Try
            ds = New DataSet
            Dim da As New SqlClient.SqlDataAdapter(sSql, cn)
            da.Fill(ds, "griglia")
            gridAppuntamenti.DataSource = ds.Tables("griglia")
        Catch ex As Exception
            Messaggi.Errore(ex.Message, "Attenzione!")
        End Try
        cn.Close()
        cn.Dispose()
    End Sub
    ''' <summary>
    ''' Any movement type other than "1" or "2" does nothing.
    ''' </summary>
    Private Sub btnSalva_Click(sender As Object, e As EventArgs) Handles btnSalva.Click

        Select Case (modPrivato.Notifica._TipoMovimento)
            Case "1"
                SalvaAppuntamento()
            Case "2"
                SalvaPreAppuntamento()
        End Select

    End Sub
    ''' <summary>
    ''' Saves a confirmed booking. After checking that every row has a doctor, it removes the
    ''' matching provisional booking. Then, for each grid row, it reads the detail, fetches and
    ''' stores the prescription when the check returns 0, inserts the appointment and marks the
    ''' header processed. All writes share one transaction, committed only after the last row, and
    ''' the form then closes.
    ''' </summary>
    Private Sub SalvaAppuntamento()
        Dim sSql As String
        Dim cn As New System.Data.SqlClient.SqlConnection(modPrivato.GetConnectionString)
        Dim cm As New System.Data.SqlClient.SqlCommand
        Dim tr As SqlTransaction
        Dim sErrore As String = ""

        ' Every row must carry a doctor id above 0. Example: with rows 0 and 2 unassigned the
        ' message lists rigo:1 and rigo:3, and nothing is written.
        For i As Integer = 0 To grdVista.RowCount - 1
            grdVista.FocusedRowHandle = i
            If grdVista.GetRowCellValue(i, "IdMedico") <= 0 Then sErrore &= "Manca assegnazione medico per rigo:" & i + 1 & vbCrLf
        Next
        If sErrore.Trim.Length > 0 Then
            Messaggi.Critico("Attenzione!" & vbCrLf & sErrore & vbCrLf & "Provvedere prima di salvare", "Errore...")
            Exit Sub
        End If
        Try
            cn.Open()
            tr = cn.BeginTransaction
            cm.CommandType = CommandType.Text
            cm.CommandTimeout = 0
            cm.Connection = cn
            ' Every statement below runs on this transaction, so any exception rolls all of them
            ' back in the Catch.
            cm.Transaction = tr

            'Prima di iniziare la scrittura dell'appuntamento, si va a eliminare eventuali prenotazioni provvisorie presenti
            If Not modPrivato.Notifica._preBooking = "" Then
                ' Header and body rows with the pre-booking code are removed in one batch,
                ' separated by ';'.
                sSql = "Delete NotificheCUPTestata Where bookingCode='" & Replace(modPrivato.Notifica._preBooking, "'", "''") & "';"
                sSql &= "Delete NotificheCUPCorpo Where bookingCode='" & Replace(modPrivato.Notifica._preBooking, "'", "''") & "';"
                cm.CommandText = sSql
                cm.ExecuteNonQuery()
            End If

            For i As Integer = 0 To grdVista.RowCount - 1
                'processo per ogni righa della notifica
                grdVista.FocusedRowHandle = i
                ' Column 0 is idProg. If reading the detail fails, everything written for earlier
                ' rows is rolled back and the form stays open; Finally still closes the
                ' connection.
                If Not GestioneRicetta.LeggiDettaglioNotifica(grdVista.GetDataRow(grdVista.FocusedRowHandle)(0)) Then
                    tr.Rollback()
                    Exit Sub
                End If
                ' PresaInCarico runs on the same connection and transaction as the appointment
                ' insert, so bridator writes are rolled back or committed together with the
                ' appointment. The insert goes ahead whatever PresaInCarico returns.
                If GestioneRicetta.CTRL_Esistenza_Ricetta(NotificaDettaglio._prescriptionNumber.ToString, cn, tr) = 0 Then
                    PresaInCarico(1, cn, tr)
                End If
                sSql = "INSERT INTO [dbo].[Appuntamenti]([UserId],[Status],[Soggetto],[Descrizione],[Label],[StartTime],[EndTime],[Location],[AllDay],[EventType],[RecurrenceInfo]"
                sSql &= ",[ReminderInfo],[Price],[ContactInfo],[PercentComplete],[AppIDs],[IdPaziente],[CodiceAccesso],[CodicePrenotazione],[CodiceAccettazione],[CurCode]) Values("
                ' A doctor-owned agenda uses _IdMedico directly. Otherwise the doctor comes from
                ' the row's lookup cell.
                If _IdMedico > 0 Then
                    sSql &= _IdMedico.ToString & ","
                Else
                    'Se il medico arriva da Oscar prende l'associazione da griglia
                    sSql &= grdVista.GetRowCellValue(i, "IdMedico").ToString & ","
                End If

                sSql &= "0,"
                ' The name may have been set during this same loop by SalvaPaziente inside
                ' PresaInCarico; a blank name gives an empty Soggetto.
                sSql &= " '" & IIf(Notifica._NomePaziente.Trim = "", "", Notifica._NomePaziente.Trim.Replace("'", "''")).ToString & "',"
                ' Descrizione holds three lines: the exam description, then the header's Email and
                ' Telefono.
                sSql &= "'" & NotificaDettaglio._descEsame.Replace("'", "''") & vbCrLf & "Email: " & Replace(Notifica._contactEmail, "'", "''") & vbCrLf & "Telefono: " & Replace(Notifica._contactphoneNumber, "'", "''") & "',"
                ' Label 3 here and 1 in SalvaPreAppuntamento, so the two kinds of appointment
                ' differ by label.
                sSql &= "3,"
                ' Times are written as yyyy-MM-dd HH:mm:ss text, and the end is 10 minutes after
                ' the start. Example: a 09:00:00 start gives a 09:10:00 end.
                sSql &= "'" & NotificaDettaglio._dataAppuntamento.ToString("yyyy-MM-dd HH:mm:ss") & "',"
                sSql &= "'" & DateAdd(DateInterval.Minute, 10, NotificaDettaglio._dataAppuntamento).ToString("yyyy-MM-dd HH:mm:ss") & "',"
                ' Location holds the patient identifier from the header.
                sSql &= "'" & Replace(modPrivato.Notifica._personIdentifier, "'", "''") & "',"
                sSql &= "0,0,Null,'',0,"
                ' By column position this value fills ContactInfo with the prescription number.
                sSql &= "'" & Replace(NotificaDettaglio._prescriptionNumber, "'", "''") & "',"
                sSql &= "0,0,"
                ' Read after PresaInCarico, so a patient inserted by SalvaPaziente for this row is
                ' already linked.
                sSql &= Notifica._IdPaziente.ToString & ","
                sSql &= "'',"
                ' CodicePrenotazione and CodiceAccettazione come from the detail row, not from the
                ' header.
                sSql &= "'" & Replace(NotificaDettaglio._bookingCode, "'", "''") & "',"
                sSql &= "'" & Replace(NotificaDettaglio._admissionCode, "'", "''") & "',"
                sSql &= "'" & Replace(NotificaDettaglio._curCode, "'", "''") & "')"
                cm.CommandText = sSql
                cm.ExecuteNonQuery()
                ' Marks the type 1 header with this booking code as processed, with the current
                ' user and time. It runs once per row and repeats the same update.
                sSql = "Update NotificheCUPTestata Set DataLavorazione=Current_timestamp,OperatoreLavorazione=" & Utente.idUtente & ",NotificaLavorata=1 Where TipoMovimento=1 And bookingCode='" & Replace(NotificaDettaglio._bookingCode, "'", "''") & "'"
                cm.CommandText = sSql
                cm.ExecuteNonQuery()
            Next
            tr.Commit()
            ' Reached only after Commit succeeded.
            Me.Close()
        Catch ex As Exception
            ' tr is Nothing only when opening the connection or beginning the transaction failed.
            If tr IsNot Nothing Then tr.Rollback()
            Messaggi.Errore("Errore in fase di scrittura appuntamento" & vbCrLf & ex.Message, "Errore...")
        Finally
            ' The connection is closed, and closing it ends any transaction still open.
            If cn.State = ConnectionState.Open Then cn.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Unlike SalvaAppuntamento, no transaction is used. Each statement commits on bridator own, so rows
    ''' written before a failure stay saved. No prescription is fetched here.
    ''' </summary>
    Private Sub SalvaPreAppuntamento()
        Dim sSql As String
        Dim cn As New System.Data.SqlClient.SqlConnection(modPrivato.GetConnectionString)
        Dim cm As New System.Data.SqlClient.SqlCommand
        Dim sErrore As String = ""

        For i As Integer = 0 To grdVista.RowCount - 1
            grdVista.FocusedRowHandle = i
            ' Same doctor check as in SalvaAppuntamento.
            If grdVista.GetRowCellValue(i, "IdMedico") <= 0 Then sErrore &= "Manca assegnazione medico per rigo:" & i + 1 & vbCrLf
        Next
        If sErrore.Trim.Length > 0 Then
            Messaggi.Critico("Attenzione!" & vbCrLf & sErrore & vbCrLf & "Provvedere prima di salvare", "Errore...")
            Exit Sub
        End If
        Try
            cn.Open()
            cm.CommandTimeout = 0
            cm.Connection = cn
            cm.CommandType = CommandType.Text

            For i As Integer = 0 To grdVista.RowCount - 1
                'processo per ogni riga della notifica
                grdVista.FocusedRowHandle = i
                ' On False, Finally closes the connection and the form stays open.
                If Not GestioneRicetta.LeggiDettaglioNotifica(grdVista.GetDataRow(grdVista.FocusedRowHandle)(0)) Then
                    Exit Sub
                End If
                sSql = "INSERT INTO [dbo].[Appuntamenti]([UserId],[Status],[Soggetto],[Descrizione],[Label],[StartTime],[EndTime],[Location],[AllDay],[EventType],[RecurrenceInfo]"
                sSql &= ",[ReminderInfo],[Price],[ContactInfo],[PercentComplete],[AppIDs],[IdPaziente],[CodiceAccesso],[CodicePrenotazione],[CodiceAccettazione],[CurCode]) Values("
                If _IdMedico > 0 Then
                    sSql &= _IdMedico.ToString & ","
                Else
                    'Prende l'associazione Medico da griglia
                    sSql &= grdVista.GetRowCellValue(i, "IdMedico").ToString & ","
                End If

                sSql &= "0,"
                ' With no patient name, the fiscal identifier becomes Soggetto.
                sSql &= "'" & IIf(Notifica._NomePaziente.Trim = "", Replace(Notifica._personIdentifier, "'", "''"), Notifica._NomePaziente.Trim.Replace("'", "''")).ToString & "',"
                sSql &= "'" & NotificaDettaglio._descEsame.Replace("'", "''") & "',"
                ' Label 1 marks a pre-appointment.
                sSql &= "1,"
                sSql &= "'" & NotificaDettaglio._dataAppuntamento.ToString("yyyy-MM-dd HH:mm:ss") & "',"
                sSql &= "'" & DateAdd(DateInterval.Minute, 10, NotificaDettaglio._dataAppuntamento).ToString("yyyy-MM-dd HH:mm:ss") & "',"
                sSql &= "'" & Replace(modPrivato.Notifica._personIdentifier, "'", "''") & "',"
                ' By column position these fill AllDay, EventType, RecurrenceInfo, ReminderInfo,
                ' Price, ContactInfo and PercentComplete, so ContactInfo is blank here.
                sSql &= "0,0,Null,'',0,'',0,"
                ' Phone and email joined by ';' land in AppIDs by position.
                sSql &= "'" & Replace(modPrivato.Notifica._contactphoneNumber, "'", "''") & ";" & Replace(modPrivato.Notifica._contactEmail, "'", "''") & "',"
                ' The patient id is written only when the header has a patient name; otherwise 0.
                sSql &= IIf(Notifica._NomePaziente.Trim <> "", modPrivato.Notifica._IdPaziente, "0").ToString & ","
                sSql &= "'',"
                ' The booking code comes from the header here, while the closing update filters on
                ' the detail's booking code.
                sSql &= "'" & Replace(modPrivato.Notifica._bookingCode, "'", "''") & "',"
                sSql &= "'',"
                sSql &= "'" & Replace(modPrivato.NotificaDettaglio._curCode, "'", "''") & "')"

                cm.CommandText = sSql
                cm.ExecuteNonQuery()
                ' Only type 2 headers are marked.
                sSql = "Update NotificheCUPTestata Set DataLavorazione=Current_timestamp,OperatoreLavorazione=" & Utente.idUtente & ",NotificaLavorata=1 Where TipoMovimento=2 And bookingCode='" & Replace(NotificaDettaglio._bookingCode, "'", "''") & "'"
                cm.CommandText = sSql
                cm.ExecuteNonQuery()
            Next
            Me.Close()
        Catch ex As Exception
            Messaggi.Errore("Errore in fase di scrittura appuntamento" & vbCrLf & ex.Message, "Errore...")
        Finally
            If cn.State = ConnectionState.Open Then cn.Close()
        End Try
    End Sub
#End Region
#Region "Erogato"
    ''' <summary>
    ''' Reports a booking as delivered to the V3 endpoint. It gets an access token through a
    ''' client-credentials form post using the structure's client id and secret. It then sends the
    ''' JSON body by PATCH with that bearer token and shows the reply. Each call blocks the UI
    ''' thread until it finishes.
    ''' </summary>
    Private Sub ErogatoCupV3()
        Dim username As String = ""
        ' The body is a one-element JSON array written as literal text, with quotes doubled for
        ' VB.
        Dim postData As String = "[" &
        "{""bookingStatus"": ""EROGATA"", ""identifiedBy"": ""NUMERO_PRENOTAZIONE"", ""identifier"": ""30515123"", ""reasonId"": 0}" &
        "]"
        Dim httpClient As New HttpClient()
        Dim tokenRequestBody As String = String.Format("grant_type=client_credentials&client_id={0}&client_secret={1}", Struttura.ClientIdCup, Struttura.ClientSecretCUP)
        Dim tokenContent As New StringContent(tokenRequestBody, System.Text.Encoding.UTF8, "application/x-www-form-urlencoded")
        Dim tokenRequestUri As String = modPrivato.CUPTokenEndPoint
        ' .Result waits synchronously; a network failure here surfaces as an AggregateException
        ' outside any Try.
        Dim tokenResponse As HttpResponseMessage = httpClient.PostAsync(tokenRequestUri, tokenContent).Result
        If tokenResponse.IsSuccessStatusCode Then
            Dim tokenResponseBody As String = tokenResponse.Content.ReadAsStringAsync().Result
            Dim tokenResponseObject As OAuth2TokenResponse = JsonConvert.DeserializeObject(Of OAuth2TokenResponse)(tokenResponseBody)
            Dim accessToken As String = tokenResponseObject.access_token
            Dim request As HttpWebRequest
            ' The URL is CUPEndPoint followed directly by the V3 path, with no separator added.
            request = CType(HttpWebRequest.Create(modPrivato.CUPEndPoint & modPrivato.CUPendpointErogatoV3), HttpWebRequest)
            request.Method = "PATCH"
            request.ContentType = "application/json"
            request.Headers.Add("Authorization", "Bearer " & accessToken)
            Dim BodyMessage = postData
            Dim bytes As Byte() = System.Text.Encoding.UTF8.GetBytes(BodyMessage)
            ' ContentLength counts UTF-8 bytes, not characters, and must be set before the request
            ' stream is opened.
            request.ContentLength = bytes.Length
            Using requestStream As Stream = request.GetRequestStream()
                requestStream.Write(bytes, 0, bytes.Length)
            End Using
            Try
                ' A non-success status makes GetResponse throw a WebException whose Response
                ' carries the error body, read in the Catch.
                Dim response As HttpWebResponse = CType(request.GetResponse(), HttpWebResponse)

                Using reader As New StreamReader(response.GetResponseStream())
                    Dim result As String = reader.ReadToEnd()
                    Dim objNotifica As RootObjectV3 = JsonConvert.DeserializeObject(Of RootObjectV3)(result)
                    Dim jsonOutputNotifica As String = JsonConvert.SerializeObject(objNotifica)
                    ' content is checked first. Messages are shown only when content is empty; if
                    ' both are empty nothing is shown.
                    If objNotifica.content.Count > 0 Then
                        Messaggi.Avviso("La notifica è stata completata con successo.Con la seguente risposta: " & vbCrLf & objNotifica.content(0).status.name, "Avviso...")
                    Else
                        If objNotifica.Messages.Count > 0 Then
                            Messaggi.Avviso("La notifica di EROGATO è stata completata con successo.Con la seguente risposta: " & vbCrLf & objNotifica.Messages(0).level & vbCrLf & objNotifica.Messages(0).text, "Avviso...")
                        End If
                    End If
                End Using
                response.Close()
            Catch ex As System.Net.WebException
                ' Response is Nothing when no reply arrived at all, for example on a connection
                ' failure.
                If ex.Response IsNot Nothing Then
                    Using reader As New StreamReader(ex.Response.GetResponseStream())
                        Dim errorResponse As String = reader.ReadToEnd()
                        Messaggi.Avviso("La notifica di EROGATO non è stata completata ed ha restituito il seguente errore: " & errorResponse, "Avviso...")
                    End Using
                Else
                    Messaggi.Avviso("Errore: " & ex.Message, "Avviso...")
                End If
            End Try
        Else
            Messaggi.Avviso("Impossibile ottenere il token di accesso OAuth 2.0: " & tokenResponse.StatusCode.ToString(), "Avviso...")
        End If
    End Sub
    ''' <summary>
    ''' Same token and PATCH sequence as ErogatoCupV3, against the V4 path. The body is built from
    ''' an anonymous object that identifies the admission by prescription number, and the reply is
    ''' read as RootObject.
    ''' </summary>
    Private Sub ErogatoV4()
        Dim username As String = ""
        ' Newtonsoft writes anonymous-type properties under their declared names:
        ' admissionIdentification with identifiedBy and identifier nested, then admissionStatus
        ' and reasonId.
        Dim segnalazione = New With {.admissionIdentification = New With {.identifiedBy = "NUMERO_RICETTA", .identifier = "1500A4005270987"}, .admissionStatus = "EROGATA", .reasonId = 0}
        ' Dato che vogliamo restituire un array dobbiamo serializzare manualmente l'oggetto per avere poi la stringa da mettere nel body
        Dim serializedSegnalazione As String = JsonConvert.SerializeObject(segnalazione)
        Dim postData As String = "[" & serializedSegnalazione & "]"
        Dim httpClient As New HttpClient()
        Dim tokenRequestBody As String = String.Format("grant_type=client_credentials&client_id={0}&client_secret={1}", Struttura.ClientIdCup, Struttura.ClientSecretCUP)
        Dim tokenContent As New StringContent(tokenRequestBody, System.Text.Encoding.UTF8, "application/x-www-form-urlencoded")
        Dim tokenRequestUri As String = modPrivato.CUPTokenEndPoint
        Dim tokenResponse As HttpResponseMessage = httpClient.PostAsync(tokenRequestUri, tokenContent).Result
        If tokenResponse.IsSuccessStatusCode Then
            Dim tokenResponseBody As String = tokenResponse.Content.ReadAsStringAsync().Result
            Dim tokenResponseObject As OAuth2TokenResponse = JsonConvert.DeserializeObject(Of OAuth2TokenResponse)(tokenResponseBody)
            Dim accessToken As String = tokenResponseObject.access_token
            Dim request As HttpWebRequest
            request = CType(HttpWebRequest.Create(modPrivato.CUPEndPoint & modPrivato.CUPendpointErogatoV4), HttpWebRequest)
            request.Method = "PATCH"
            request.ContentType = "application/json"
            request.Headers.Add("Authorization", "Bearer " & accessToken)
            Dim BodyMessage = postData
            Dim bytes As Byte() = System.Text.Encoding.UTF8.GetBytes(BodyMessage)
            request.ContentLength = bytes.Length
            Using requestStream As Stream = request.GetRequestStream()
                requestStream.Write(bytes, 0, bytes.Length)
            End Using
            Try
                Dim response As HttpWebResponse = CType(request.GetResponse(), HttpWebResponse)

                Using reader As New StreamReader(response.GetResponseStream())
                    Dim result As String = reader.ReadToEnd()
                    Dim objNotifica As RootObject = JsonConvert.DeserializeObject(Of RootObject)(result)
                    ' Only the first message is shown.
                    Messaggi.Avviso("La notifica di EROGATO è stata completata con successo.Con la seguente risposta: " & vbCrLf & objNotifica._messages(0).level & vbCrLf & objNotifica._messages(0).text, "Avviso...")
                End Using
                response.Close()
            Catch ex As System.Net.WebException
                If ex.Response IsNot Nothing Then
                    Using reader As New StreamReader(ex.Response.GetResponseStream())
                        Dim errorResponse As String = reader.ReadToEnd()
                        Messaggi.Avviso("La notifica di EROGATO non è stata completata ed ha restituito il seguente errore: " & errorResponse, "Avviso...")
                    End Using
                Else
                    Messaggi.Avviso("Errore: " & ex.Message, "Avviso...")
                End If
            End Try
        Else
            Messaggi.Avviso("Impossibile ottenere il token di accesso OAuth 2.0: " & tokenResponse.StatusCode.ToString(), "Avviso...")
        End If
    End Sub
    ''' <summary>
    ''' Fetches the prescription from the e-prescription service and writes RicetteErogate, bridator
    ''' detail rows and, if needed, the patient, all in the caller's transaction. Returns -1 when
    ''' the endpoint is invalid or the call fails. Any later error is thrown to the caller.
    ''' </summary>
    Private Function PresaInCarico(ModalitaIn As Integer, ByVal cn As SqlConnection, ByVal transazione As SqlTransaction) As Integer
        Dim sSql As String = ""
        Dim cm As New SqlCommand
        Dim IdPaz As Integer = 0
        Dim sIndirizzo As String() = New String(2) {}
        Dim NomeCognome As String() = New String(4) {}
        ' Both settings are process-wide. Every later HTTPS call in the program uses TLS 1.2 and
        ' this certificate check, which accepts a server certificate only when there are no policy
        ' errors.
        ServicePointManager.SecurityProtocol = SecurityProtocolType.Tls12
        ServicePointManager.ServerCertificateValidationCallback = Function(se As Object, cert As System.Security.Cryptography.X509Certificates.X509Certificate, chain As System.Security.Cryptography.X509Certificates.X509Chain, sslerror As System.Net.Security.SslPolicyErrors) sslerror = System.Net.Security.SslPolicyErrors.None
        'Aggancio servizi SOGEI
        Dim richiesta As New VisualizzaErogatoRichiesta()
        Dim risposta As VisualizzaErogatoRicevuta
        richiesta.codiceRegioneErogatore = modPrivato.Struttura.CodRegione
        richiesta.codiceAslErogatore = modPrivato.Struttura.CodASL
        richiesta.codiceSsaErogatore = modPrivato.Struttura.CodSSA
        ' The PIN and the patient fiscal code pass through CifraPinCode before they go into the
        ' request.
        richiesta.pinCode = GestioneRicetta.CifraPinCode(modPrivato.Struttura.PincodeAccesso)
        richiesta.cfAssistito = GestioneRicetta.CifraPinCode(modPrivato.Notifica._personIdentifier)
        richiesta.nre = modPrivato.NotificaDettaglio._prescriptionNumber
        ' This form always calls with 1.
        richiesta.tipoOperazione = ModalitaIn.ToString
        ' An https endpoint address gets Transport security. SendTimeout is 1 minute 30 seconds,
        ' which is 90 seconds.
        Dim strBinding As New System.ServiceModel.BasicHttpBinding
        With strBinding
            .TransferMode = System.ServiceModel.TransferMode.Streamed
            .MessageEncoding = System.ServiceModel.WSMessageEncoding.Mtom
            .Security.Mode = ModoSicurezza(modPrivato.sEndPointVisualizzaErogato)
            .SendTimeout = New TimeSpan(0, 1, 30)
        End With
        Dim endPoint As System.ServiceModel.EndpointAddress
        Try
            ' An address that is not a valid absolute URI throws here, and the method returns -1
            ' before any call.
            endPoint = New System.ServiceModel.EndpointAddress(modPrivato.sEndPointVisualizzaErogato)
        Catch ex As Exception
            Messaggi.Errore(ex.Message, "Connessione al Server")
            Return -1
        End Try
        Dim client As New visualizzaErogatoPTClient(strBinding, endPoint)
        ' The structure's basic credentials are attached to every call made through this client.
        client.Endpoint.Behaviors.Add(New BasicAuthenticationBehavior(modPrivato.Struttura.UserAccesso, modPrivato.Struttura.PasswordAccesso))
        Try
            risposta = client.visualizzaErogato(richiesta)
        Catch ex As Exception
            Messaggi.Errore("Errore in fase di collegamento al server Sogei" & vbCrLf & ex.Message, "Attenzione!")
            Return -1
        Finally
            ' A faulted channel is aborted because Close on it would throw; a healthy one is
            ' closed normally.
            If client.State = System.ServiceModel.CommunicationState.Faulted Then client.Abort() Else client.Close()
        End Try
        Try
            ' A Nothing reply writes nothing and returns 0.
            If Not risposta Is Nothing Then
                Select Case risposta.codEsitoVisualizzazione
                    ' Code 9999 shows only the first error's text and writes nothing. Codes 0000
                    ' and 0001 go on to write. Any other code is ignored. All three paths return
                    ' 0.
                    Case "9999"
                        Messaggi.Critico(risposta.ElencoErroriRicette(0).esito, "Messaggio...")
                    Case "0000", "0001"
                        'OK scrive testata e se c'è il paziente
                        Dim strType() As String = risposta.testata1.ToString.Split(";"c)
                        With sRicetta
                            .Nre = richiesta.nre
                            .CfAssistito = modPrivato.Notifica._personIdentifier
                            .CfMedico = IIf(IsNothing(risposta.cfMedico1), "", risposta.cfMedico1)
                            .CognomeMedico = IIf(Not IsNothing(strType(0).ToString.Remove(0, 15)), strType(0).ToString.Remove(0, 15), Nothing)
                            .NomeMedico = IIf(Not IsNothing(strType(1).Remove(0, 12)), strType(1).Remove(0, 12), Nothing)
                            .dataCompilazione = IIf(Not IsNothing(risposta.dataCompilazione), risposta.dataCompilazione, Nothing)
                            .dataSpedizione = Nothing
                            .codAutenticazioneErogatore = IIf(Not IsNothing(risposta.codAutenticazioneErogatore), risposta.codAutenticazioneErogatore, Nothing)
                            .codAutenticazioneMedico = IIf(Not IsNothing(risposta.codAutenticazioneMedico), risposta.codAutenticazioneMedico, Nothing)
                            .codEseNaz = IIf(Not IsNothing(risposta.codEseNaz), risposta.codEseNaz, "")
                            .codEsenzione = IIf(Not IsNothing(risposta.codEsenzione), risposta.codEsenzione, "")
                            .diagnosi = IIf(Not IsNothing(risposta.descrizioneDiagnosi), risposta.descrizioneDiagnosi, "")
                            .statoProcesso = IIf(Not IsNothing(risposta.statoProcesso), risposta.statoProcesso, 0)
                            .quotaFissa = IIf(Not IsNothing(risposta.quotaFissa), risposta.quotaFissa, 0)
                            .Franchigia = IIf(Not IsNothing(risposta.franchigia), risposta.franchigia, 0)
                            .prescrizioneFruita = IIf(Not IsNothing(risposta.prescrizioneFruita), risposta.prescrizioneFruita, Nothing)
                            .tipoErogazioneSpec = IIf(Not IsNothing(risposta.tipoErogazioneSpec), risposta.tipoErogazioneSpec, Nothing)
                            .codEsitoVisualizzazione = IIf(Not IsNothing(risposta.codEsitoVisualizzazione), risposta.codEsitoVisualizzazione, Nothing)
                            .codASL = IIf(Not IsNothing(risposta.codASLAo), risposta.codASLAo, "")
                            ' A missing priority defaults to P.
                            .classePriorita = IIf(Not IsNothing(risposta.classePriorita), risposta.classePriorita, "P")
                            .CodiceDiagnosiPrincipale = IIf(Not IsNothing(risposta.codDiagnosi), risposta.codDiagnosi, "")
                            .TipoRicetta = "E"
                            .CodiceMedicoASL = ""
                            .CodIstat = ""
                            ' With no ASL code, the picker reopens until a CodIstat is chosen or it
                            ' is closed without a choice. The caller's transaction stays open while
                            ' the dialog is shown.
                            If sRicetta.codASL.Trim = "" Then
                                Do
                                    RilevaCodiceISTAT(1)
                                Loop While sRicetta.CodIstat = "" AndAlso RigaGriglia(0) <> "0"
                            Else
                                RilevaCodiceISTAT(2)
                            End If
                            ' Sets CodiceMedicoASL from MediciASL by the doctor's fiscal code,
                            ' with 999999 when none is found.
                            CTRL_CodiceASLMedico()
                        End With
                        sSql = "INSERT INTO [RicetteErogate]([IdErogatore],[Nre],[CfAssistito],[CognomeMedico],[NomeMedico],[CfMedico],[codASL],[diagnosi],[statoProcesso],[prescrizioneFruita],"
                        sSql &= " [tipoErogazioneSpec],[quotaFissa],[Franchigia],[dataCompilazione],[dataSpedizione],[codAutenticazioneMedico],[codAutenticazioneErogatore],[codEsitoVisualizzazione],"
                        sSql &= " [codEseNaz],[NonACaricoSSN],[codEsenzione],[classePriorita],[InviatoFileC],[CodMedicoASL],[TipoRicetta],[codISTAT],[CodiceIDC9]) Values("
                        ' The structure id is written into the SQL as a number; the text values
                        ' travel as parameters.
                        sSql &= modPrivato.Struttura.IdStruttura & ","
                        sSql &= "@Nre,"
                        sSql &= "@CfAssistito,"
                        sSql &= "@CognomeMedico,"
                        sSql &= "@NomeMedico,"
                        sSql &= "@CfMedico,"
                        sSql &= "@codASL,"
                        sSql &= "@diagnosi,"
                        sSql &= "@statoProcesso,"
                        sSql &= "@prescrizioneFruita,"
                        sSql &= "@tipoErogazioneSpec,"
                        With Esenzione
                            ' Esenzione is reset so that values from an earlier prescription do
                            ' not carry over when CTRL_Esenzione finds no match.
                            .IdEsenzione = 0
                            .Ticket = False
                            .Codice = ""
                            .Quota = 0
                        End With
                        ' Defaults come from the structure; CTRL_Esenzione replaces them when the
                        ' prescription has an exemption code.
                        modPrivato.sRicetta.quotaFissa = CStr(Struttura.ImportoQuotaFissa)
                        modPrivato.sRicetta.Franchigia = CStr(Struttura.ImportoFranchigia)
                        If sRicetta.codEsenzione.Trim <> "" Then CTRL_Esenzione()
                        sSql += modPrivato.ScriviDecimale(sRicetta.quotaFissa) & "," & modPrivato.ScriviDecimale(modPrivato.sRicetta.Franchigia) & ","
                        If IsNothing(sRicetta.dataCompilazione) Then
                            sSql &= "Null,"
                        Else
                            With sRicetta.dataCompilazione
                                ' Dates up to the year 2001 are stored as NULL.
                                If .Year > 2001 Then
                                    sSql &= "'" & .ToString("yyyyMMdd") & "',"
                                Else
                                    sSql &= "Null,"
                                End If
                            End With
                        End If
                        'data spedizione
                        sSql &= "Null,"
                        sSql &= "@codAutenticazioneMedico,"
                        sSql &= "@codAutenticazioneErogatore,"
                        sSql &= "@codEsitoVisualizzazione,"
                        sSql &= "@codEseNaz,"
                        ' NonACaricoSSN is 0 for mode 1 and 1 for mode 6; this form passes 1.
                        If ModalitaIn.ToString = "1" Then
                            sSql &= "0,"
                        ElseIf ModalitaIn.ToString = "6" Then
                            sSql &= "1,"
                        End If
                        sSql &= "@codEsenzione,"
                        ' A one-letter U, B, P or D is kept. The match ignores case, but the
                        ' letter is written as received, so u stays u. Any other value, or any
                        ' length other than one, becomes P.
                        If modPrivato.sRicetta.classePriorita.Length = 1 Then
                            Select Case UCase(modPrivato.sRicetta.classePriorita)
                                Case "U"
                                    sSql &= "'" & modPrivato.sRicetta.classePriorita & "'"
                                Case "B"
                                    sSql &= "'" & modPrivato.sRicetta.classePriorita & "'"
                                Case "P"
                                    sSql &= "'" & modPrivato.sRicetta.classePriorita & "'"
                                Case "D"
                                    sSql &= "'" & modPrivato.sRicetta.classePriorita & "'"
                                Case Else
                                    sSql &= "'P'"
                            End Select
                        Else
                            sSql &= "'P'"
                        End If
                        ' This 0 fills InviatoFileC.
                        sSql &= ",0,"
                        sSql &= "@CodiceMedicoASL,"
                        sSql &= "@TipoRicetta,"
                        sSql &= "@CodIstat,"
                        sSql &= "@CodiceDiagnosiPrincipale)"
                        ' cm is reused for three kinds of statement. Each one sets Connection and
                        ' Transaction and clears Parameters, so values from the previous statement
                        ' are not sent with the next.
                        cm.Connection = cn
                        cm.CommandText = sSql
                        cm.Transaction = transazione
                        cm.CommandType = CommandType.Text
                        cm.Parameters.Clear()
                        AggiungiParametroTesto(cm, "@Nre", modPrivato.sRicetta.Nre)
                        AggiungiParametroTesto(cm, "@CfAssistito", modPrivato.sRicetta.CfAssistito)
                        AggiungiParametroTesto(cm, "@CognomeMedico", modPrivato.sRicetta.CognomeMedico)
                        AggiungiParametroTesto(cm, "@NomeMedico", modPrivato.sRicetta.NomeMedico)
                        AggiungiParametroTesto(cm, "@CfMedico", modPrivato.sRicetta.CfMedico)
                        AggiungiParametroTesto(cm, "@codASL", modPrivato.sRicetta.codASL)
                        AggiungiParametroTesto(cm, "@diagnosi", modPrivato.sRicetta.diagnosi)
                        AggiungiParametroTesto(cm, "@statoProcesso", modPrivato.sRicetta.statoProcesso)
                        AggiungiParametroTesto(cm, "@prescrizioneFruita", modPrivato.sRicetta.prescrizioneFruita)
                        AggiungiParametroTesto(cm, "@tipoErogazioneSpec", modPrivato.sRicetta.tipoErogazioneSpec)
                        AggiungiParametroTesto(cm, "@codAutenticazioneMedico", modPrivato.sRicetta.codAutenticazioneMedico)
                        AggiungiParametroTesto(cm, "@codAutenticazioneErogatore", modPrivato.sRicetta.codAutenticazioneErogatore)
                        AggiungiParametroTesto(cm, "@codEsitoVisualizzazione", modPrivato.sRicetta.codEsitoVisualizzazione)
                        AggiungiParametroTesto(cm, "@codEseNaz", modPrivato.sRicetta.codEseNaz)
                        AggiungiParametroTesto(cm, "@codEsenzione", modPrivato.sRicetta.codEsenzione)
                        AggiungiParametroTesto(cm, "@CodiceMedicoASL", modPrivato.sRicetta.CodiceMedicoASL)
                        AggiungiParametroTesto(cm, "@TipoRicetta", modPrivato.sRicetta.TipoRicetta)
                        AggiungiParametroTesto(cm, "@CodIstat", modPrivato.sRicetta.CodIstat)
                        AggiungiParametroTesto(cm, "@CodiceDiagnosiPrincipale", modPrivato.sRicetta.CodiceDiagnosiPrincipale)
                        cm.ExecuteNonQuery()
                        '################# Paziente
                        modPrivato.Paziente.CodFisc = modPrivato.Notifica._personIdentifier
                        If Not IsNothing(risposta.oscuramDati) Then
                            ' With data obscured, the last 11 characters of the trimmed name are
                            ' dropped and '*' becomes a space. A 30-character value keeps bridator
                            ' first 19 characters. The address fields of Paziente are not set in
                            ' this branch and keep their previous values.
                            modPrivato.Paziente.Nominativo = IIf(Not IsNothing(risposta.cognNome), Replace(Mid(risposta.cognNome.Trim, 1, risposta.cognNome.Trim.Length - 11), "*", " "), Nothing)
                            'Dati anagrafici
                        ElseIf IsNothing(risposta.oscuramDati) Then
                            modPrivato.Paziente.Nominativo = IIf(Not IsNothing(risposta.cognNome), risposta.cognNome, Nothing)
                            ' The address is split on '|' into street, CAP, place and province, so
                            ' at least four parts are needed. Blank parts default to 80100, NAPOLI
                            ' and NA.
                            sIndirizzo = risposta.indirizzo.Split("|")
                            With modPrivato.Paziente
                                .Indirizzo = sIndirizzo(0)
                                .Cap = IIf(sIndirizzo(1).Trim = "" Or IsNothing(sIndirizzo(1)), "80100", sIndirizzo(1).Trim)
                                .Localita = IIf(sIndirizzo(2).Trim = "" Or IsNothing(sIndirizzo(2)), "NAPOLI", sIndirizzo(2).Trim)
                                .Pr = IIf(sIndirizzo(3).Trim = "" Or IsNothing(sIndirizzo(3)), "NA", sIndirizzo(3).Trim)
                                ' A numeric place is taken as an ISTAT code and replaced by the
                                ' comune name.
                                If IsNumeric(.Localita) Then
                                    RilevaCodiceISTAT(3)
                                End If
                            End With
                        End If
                        ' Only a notification without a patient id reaches SalvaPaziente, which
                        ' also skips the insert when the fiscal code already exists.
                        If modPrivato.Notifica._IdPaziente = 0 Then
                            SalvaPaziente(cn, transazione)
                        End If
                        ' ############## Cancella eventuale righe di dettaglio presenti nella tabella
                        cm.Connection = cn
                        ' Clearing the detail rows first means a repeated fetch of the same
                        ' prescription replaces its lines instead of adding to them.
                        cm.CommandText = "Delete from [RicetteErogateDett] Where nre=@Nre"
                        cm.Transaction = transazione
                        cm.CommandType = CommandType.Text
                        cm.Parameters.Clear()
                        AggiungiParametroTesto(cm, "@Nre", modPrivato.sRicetta.Nre)
                        cm.ExecuteNonQuery()
                        ' ################# Scrittura Dettaglio
                        For x As Long = 0 To risposta.ElencoDettagliPrescrVisualErogato.Count - 1
                            sSql = "INSERT INTO [RicetteErogateDett] ([Nre],[statoPresc],[codProdPrest],[codProdPrestErog],[descrProdPrestErog],[codbranca],[prezzo],[qtaErogata],[qtaDaErogare],[dataIniErog],[dataFineErog],"
                            sSql &= " [prezzoRimborso],[codPresidio],[codReparto],[codCatalogoPrescr],[tipoAcceso],[codNomenclNaz],[codCatalogoErog],[garanziaTempiMax],[dataPrenotazione],[numeroNota],[flagErog] ,[codGruppoEquival],[descrTestLiberoNote],[InviatoFileC],[CodiceIDC9],[TipoVisita])"
                            sSql &= " Values("
                            ' Parameters are cleared for each item, and optional ones are added
                            ' only when their placeholder is written.
                            cm.Parameters.Clear()
                            sSql &= "@Nre,"
                            AggiungiParametroTesto(cm, "@Nre", modPrivato.sRicetta.Nre)
                            sSql &= "@statoPresc,"
                            AggiungiParametroTesto(cm, "@statoPresc", risposta.ElencoDettagliPrescrVisualErogato(x).statoPresc)
                            sSql &= "@codProdPrest,"
                            sSql &= "@codProdPrest,"
                            AggiungiParametroTesto(cm, "@codProdPrest", risposta.ElencoDettagliPrescrVisualErogato(x).codProdPrest)
                            sSql &= "@descrProdPrest,"
                            AggiungiParametroTesto(cm, "@descrProdPrest", risposta.ElencoDettagliPrescrVisualErogato(x).descrProdPrest)
                            sSql &= "@codBranca,"
                            AggiungiParametroTesto(cm, "@codBranca", risposta.ElencoDettagliPrescrVisualErogato(x).codBranca)
                            ' A missing price, like a missing refund price below, is written as 0.
                            If IsNothing(risposta.ElencoDettagliPrescrVisualErogato(x).prezzo) Then
                                sSql &= "0,"
                            Else
                                sSql += "@prezzo,"
                                AggiungiParametroTesto(cm, "@prezzo", modPrivato.ScriviDecimale(risposta.ElencoDettagliPrescrVisualErogato(x).prezzo))
                            End If
                            sSql &= "@quantita,"
                            sSql &= "@quantita,"
                            AggiungiParametroTesto(cm, "@quantita", risposta.ElencoDettagliPrescrVisualErogato(x).quantita)
                            ' Start and booking dates are written as yyyyMMdd HH:mm:ss text, with
                            ' years up to 2001 stored as NULL; dataFineErog is always NULL.
                            If IsNothing(risposta.ElencoDettagliPrescrVisualErogato(x).dataIniErog) Then
                                sSql &= "Null,"
                            Else
                                With CDate(risposta.ElencoDettagliPrescrVisualErogato(x).dataIniErog)
                                    If .Year > 2001 Then
                                        sSql &= "'" & .ToString("yyyyMMdd HH:mm:ss") & "',"
                                    Else
                                        sSql &= "Null,"
                                    End If
                                End With
                            End If
                            'Data fine erogazione
                            sSql &= "Null,"
                            If IsNothing(risposta.ElencoDettagliPrescrVisualErogato(x).prezzoRimborso) Then
                                sSql &= "0,"
                            Else
                                sSql += "@prezzoRimborso,"
                                AggiungiParametroTesto(cm, "@prezzoRimborso", modPrivato.ScriviDecimale(risposta.ElencoDettagliPrescrVisualErogato(x).prezzoRimborso))
                            End If
                            sSql &= "@codPresidio,"
                            AggiungiParametroTesto(cm, "@codPresidio", risposta.ElencoDettagliPrescrVisualErogato(x).codPresidio)
                            sSql &= "@codReparto,"
                            AggiungiParametroTesto(cm, "@codReparto", risposta.ElencoDettagliPrescrVisualErogato(x).codReparto)
                            sSql &= "@codCatalogoPrescr,"
                            AggiungiParametroTesto(cm, "@codCatalogoPrescr", risposta.ElencoDettagliPrescrVisualErogato(x).codCatalogoPrescr)
                            sSql &= "@tipoAccesso,"
                            AggiungiParametroTesto(cm, "@tipoAccesso", risposta.ElencoDettagliPrescrVisualErogato(x).tipoAccesso)
                            sSql &= "@codNomenclNaz,"
                            AggiungiParametroTesto(cm, "@codNomenclNaz", risposta.ElencoDettagliPrescrVisualErogato(x).codNomenclNaz)
                            sSql &= "@codCatalogoPrescr,"
                            ' garanziaTempiMax goes through Val, which keeps the leading number:
                            ' "3" gives '3', text with no leading digits gives '0', and a missing
                            ' value gives '1'.
                            If IsNothing(risposta.ElencoDettagliPrescrVisualErogato(x).garanziaTempiMax) Then
                                sSql &= "'1',"
                            Else
                                sSql &= "'" & Val(risposta.ElencoDettagliPrescrVisualErogato(x).garanziaTempiMax).ToString & "',"
                            End If
                            If IsNothing(risposta.ElencoDettagliPrescrVisualErogato(x).dataPrenotazione) Then
                                sSql &= "Null,"
                            Else
                                With CDate(risposta.ElencoDettagliPrescrVisualErogato(x).dataPrenotazione)
                                    If .Year > 2001 Then
                                        sSql &= "'" & .ToString("yyyyMMdd HH:mm:ss") & "',"
                                    Else
                                        sSql &= "Null,"
                                    End If
                                End With
                            End If
                            ' A missing note number is written as an empty string.
                            If Not IsNothing(risposta.ElencoDettagliPrescrVisualErogato(x).numeroNota) Then
                                sSql &= "@numeroNota,"
                                AggiungiParametroTesto(cm, "@numeroNota", risposta.ElencoDettagliPrescrVisualErogato(x).numeroNota)
                            Else
                                sSql &= "'',"
                            End If
                            sSql &= "@flagErog,"
                            AggiungiParametroTesto(cm, "@flagErog", risposta.ElencoDettagliPrescrVisualErogato(x).flagErog)
                            sSql &= "@codGruppoEquival,"
                            AggiungiParametroTesto(cm, "@codGruppoEquival", risposta.ElencoDettagliPrescrVisualErogato(x).codGruppoEquival)
                            ' A missing note gives an empty descrTestLiberoNote. In both branches
                            ' InviatoFileC is 0 and CodiceIDC9 is the main diagnosis code.
                            If IsNothing(risposta.ElencoDettagliPrescrVisualErogato(x).descrTestoLiberoNote) Then
                                sSql &= "'',0,"
                                sSql &= "@CodiceDiagnosiPrincipale,"
                            Else
                                sSql &= "@descrTestoLiberoNote,0,"
                                AggiungiParametroTesto(cm, "@descrTestoLiberoNote", risposta.ElencoDettagliPrescrVisualErogato(x).descrTestoLiberoNote)
                                sSql &= "@CodiceDiagnosiPrincipale,"
                            End If
                            AggiungiParametroTesto(cm, "@CodiceDiagnosiPrincipale", modPrivato.sRicetta.CodiceDiagnosiPrincipale)
                            ' TipoVisita is T only when the reply's tipoVisita is T; anything else
                            ' gives A.
                            sSql &= "'" & IIf(risposta.tipoVisita <> "T", "A", "T").ToString & "')"
                            cm.Connection = cn
                            cm.CommandText = sSql
                            cm.Transaction = transazione
                            cm.CommandType = CommandType.Text
                            cm.ExecuteNonQuery()
                        Next
                        'verifichiamo il pacchetto
                        If Mid(modPrivato.sRicetta.Nre, 1, 4) = "1500" Then
                            sSql = "UPDATE [RicetteErogateDett] SET [RicetteErogateDett].CodBranca=(case when (Tariffe.codesanazionale<>'89.01' And Tariffe.codesanazionale<>'89.7') then '" & modPrivato.Struttura.CodiceBranca & "' else '26' end) ,[RicetteErogateDett].Prezzo=Tariffe.valtar,[RicetteErogateDett].GrpEsa=Tariffe.grpesa"
                            sSql &= " FROM [RicetteErogateDett] INNER JOIN Tariffe ON [RicetteErogateDett].CodCatalogoPrescr=Tariffe.codesa"
                            sSql &= " Where RicetteErogateDett.Nre=@Nre"
                        Else
                            sSql = "UPDATE [RicetteErogateDett] SET [RicetteErogateDett].CodBranca=(case when (Tariffe.codesanazionale<>'89.01' And Tariffe.codesanazionale<>'89.7') then '" & modPrivato.Struttura.CodiceBranca & "' else '26' end),[RicetteErogateDett].Prezzo=Tariffe.valtar,[RicetteErogateDett].GrpEsa=Tariffe.grpesa,"
                            sSql &= "[RicetteErogateDett].codCatalogoErog=Tariffe.codesa,[RicetteErogateDett].codProdPrestErog=Tariffe.codesanazionale"
                            sSql &= " FROM [RicetteErogateDett] INNER JOIN Tariffe ON [RicetteErogateDett].[codNomenclNaz]=Tariffe.codesanazionale"
                            sSql &= " Where RicetteErogateDett.Nre=@Nre"
                        End If
                        cm.Connection = cn
                        cm.CommandText = sSql
                        cm.Transaction = transazione
                        cm.CommandType = CommandType.Text
                        cm.Parameters.Clear()
                        AggiungiParametroTesto(cm, "@Nre", modPrivato.sRicetta.Nre)
                        cm.ExecuteNonQuery()
                End Select
            End If
            Return 0
        Catch ex As Exception
            ' Any error after the call is passed on, so the caller undoes its transaction.
            Throw
        End Try
    End Function
    ''' <summary>
    ''' Sends every value as text, with Nothing turned into an empty string, so numbers and dates
    ''' reach the server as strings and rely on its conversion.
    ''' </summary>
    Private Sub AggiungiParametroTesto(ByVal cm As SqlCommand, ByVal nome As String, ByVal valore As Object)
        cm.Parameters.AddWithValue(nome, If(valore Is Nothing, "", CStr(valore)))
    End Sub
    ''' <summary>
    ''' Flag 1 opens a picker of comuni by region, and by ASL when known. Flag 2 takes the first ISTAT code for the
    ''' ASL and region. Flag 3 turns the ISTAT code held in Paziente.Localita into a comune name.
    ''' The region is the first three characters of the NRE. Each lookup uses bridator own connection,
    ''' outside the caller's transaction.
    ''' </summary>
    Private Sub RilevaCodiceISTAT(Flag As Integer)
        Dim cn As New System.Data.SqlClient.SqlConnection(modPrivato.GetConnectionString())
        Dim cm As New System.Data.SqlClient.SqlCommand
        Dim sSql As String = ""
        Dim sCodIstat As String = ""
        If Flag = 1 Then
            sSql = "SELECT [idComune],[CodReg],[Regione],codASL,DenominazioneASL,CodISTAT,Comune FROM [Comuni]"
            sSql &= " Where codReg='" & Replace(Mid(modPrivato.sRicetta.Nre, 1, 3), "'", "''") & "'"
            If modPrivato.sRicetta.codASL.Trim <> "" Then sSql &= " And codASL='" & Replace(modPrivato.sRicetta.codASL, "'", "''") & "'"
            modPrivato.AddColumnsGridRicerca(0, "Cod.Reg.", "CodReg", 70, DevExpress.Utils.FormatType.None, "", DevExpress.XtraGrid.ColumnSortMode.DisplayText, True, False, 0, False, "")
            modPrivato.AddColumnsGridRicerca(1, "Regione", "Regione", 130, DevExpress.Utils.FormatType.None, "", DevExpress.XtraGrid.ColumnSortMode.DisplayText, True, False, 0, False, "")
            modPrivato.AddColumnsGridRicerca(2, "Cod. ASL", "codASL", 70, DevExpress.Utils.FormatType.None, "", DevExpress.XtraGrid.ColumnSortMode.DisplayText, True, False, 0, False, "")
            modPrivato.AddColumnsGridRicerca(3, "Denominazione ALS", "DenominazioneASL", 200, DevExpress.Utils.FormatType.None, "", DevExpress.XtraGrid.ColumnSortMode.DisplayText, True, False, 0, False, "")
            modPrivato.AddColumnsGridRicerca(4, "Cod.ISTAT", "CodISTAT", 80, DevExpress.Utils.FormatType.None, "", DevExpress.XtraGrid.ColumnSortMode.DisplayText, True, False, 0, False, "")
            modPrivato.AddColumnsGridRicerca(5, "Comune", "Comune", 150, DevExpress.Utils.FormatType.None, "", DevExpress.XtraGrid.ColumnSortMode.DisplayText, True, False, 0, False, "")
            modPrivato.AddColumnsGridRicerca(6, "Id", "idComune", 0, DevExpress.Utils.FormatType.None, "", DevExpress.XtraGrid.ColumnSortMode.DisplayText, False, False, 0, False, "")
            frmGriglia.nomefileVisualizzazione = "lstComuni"
            frmGriglia.cnnGriglia = modPrivato.GetConnectionString
            frmGriglia.queryGriglia = sSql
            frmGriglia.ShowDialog()
            ' RigaGriglia indices 3 and 5 match codASL and CodISTAT by position in the SELECT
            ' list; the picked ASL replaces the one on the prescription.
            If modPrivato.RigaGriglia(0) <> "0" Then
                sRicetta.CodIstat = modPrivato.RigaGriglia(5).ToString.Trim
                sRicetta.codASL = modPrivato.RigaGriglia(3).ToString.Trim
            End If
            frmGriglia.Dispose()
        Else
            If Flag = 2 Then
                sSql = "Select Top 1 CodIstat FROM Comuni WHERE CodASL='" & Replace(sRicetta.codASL, "'", "''") & "' And CodReg='" & Replace(Mid(sRicetta.Nre, 1, 3), "'", "''") & "'"
                Try
                    cn.Open()
                    cm.CommandText = sSql
                    cm.CommandType = CommandType.Text
                    cm.Connection = cn
                    ' With no matching comune, ExecuteScalar returns Nothing and CodIstat becomes
                    ' Nothing, which AggiungiParametroTesto later writes as an empty string.
                    sRicetta.CodIstat = cm.ExecuteScalar()
                Catch ex As Exception
                    Messaggi.Errore("Errore in fase di lettura codice ISTAT" & vbCrLf & ex.Message, "Attenzione!")
                Finally
                    If cn.State = ConnectionState.Open Then cn.Close()
                    cm.Dispose()
                    cn.Dispose()
                End Try
            Else
                sSql = "SELECT Comune FROM [Comuni] Where CodISTAT='" & Replace(modPrivato.Paziente.Localita, "'", "''") & "'"
                Try
                    cn.Open()
                    cm.CommandText = sSql
                    cm.CommandType = CommandType.Text
                    cm.Connection = cn
                    ' With no match, Localita becomes Nothing.
                    modPrivato.Paziente.Localita = cm.ExecuteScalar()
                Catch ex As Exception
                    Messaggi.Errore("Errore in fase di lettura comune da CodiceISTAT" & vbCrLf & ex.Message, "Attenzione!")
                Finally
                    If cn.State = ConnectionState.Open Then cn.Close()
                    cm.Dispose()
                    cn.Dispose()
                End Try
            End If
        End If
    End Sub
    ''' <summary>
    ''' Loads the non-obsolete exemption with the prescription's code into Esenzione. The fixed
    ''' quota becomes its national plus regional share, and the deductible is the structure's amount
    ''' only when Ticket is set. When several rows match, the last one read wins. With no match, the
    ''' zeros set in PresaInCarico remain, giving quotaFissa 0 and Franchigia 0. Example: QNazionale
    ''' 10 and QRegionale 5 give quotaFissa 15.
    ''' </summary>
    Private Sub CTRL_Esenzione()
        Dim cn As New System.Data.SqlClient.SqlConnection(modPrivato.GetConnectionString())
        Dim cm As New System.Data.SqlClient.SqlCommand
        Dim sSql As String = ""
        Try
            cn.Open()
            sSql = "Select * From Esenzioni Where Obsoleto=0 And Codice='" & Replace(modPrivato.sRicetta.codEsenzione, "'", "''") & "'"
            cm.Connection = cn
            cm.CommandText = sSql
            cm.CommandType = CommandType.Text
            Dim dr As System.Data.SqlClient.SqlDataReader = cm.ExecuteReader
            While dr.Read
                With modPrivato.Esenzione
                    .IdEsenzione = dr.Item("IdEsenzione")
                    .Ticket = dr.Item("Ticket")
                    .Codice = dr.Item("Codice")
                    .Quota = dr.Item("QNazionale") + dr.Item("QRegionale")
                End With
            End While
            modPrivato.sRicetta.quotaFissa = CStr(modPrivato.Esenzione.Quota)
            If modPrivato.Esenzione.Ticket = True Then
                modPrivato.sRicetta.Franchigia = CStr(modPrivato.Struttura.ImportoFranchigia)
            Else
                modPrivato.sRicetta.Franchigia = 0
            End If
        Catch ex As Exception
            ' An error before the assignments leaves the structure defaults set by PresaInCarico.
            Messaggi.Errore("Errore in fase di lettura esenzioni" & vbCrLf & ex.Message, "Attenzione!")
        Finally
            If cn.State = ConnectionState.Open Then cn.Close()
            cn.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' Builds the ASL doctor code from MediciASL: CodMed padded to six digits followed by ChkMed
    ''' unpadded. Example: CodMed 1234 and ChkMed 5 give 0012345. The last matching row wins. No
    ''' match, or any error, which is swallowed, leaves 999999.
    ''' </summary>
    Private Sub CTRL_CodiceASLMedico()
        Dim cn As New System.Data.SqlClient.SqlConnection(modPrivato.GetConnectionString())
        Dim cm As New System.Data.SqlClient.SqlCommand
        ' A blank doctor fiscal code still runs the query, which then matches doctors whose
        ' CodFisc is empty or NULL.
        If modPrivato.sRicetta.CfMedico.Trim = "" Then modPrivato.sRicetta.CodiceMedicoASL = ""
        Try
            cn.Open()
            cm.Connection = cn
            cm.CommandText = "Select * From MediciASL Where Obsoleto=0 And isnull(CodFisc,'')='" & Replace(modPrivato.sRicetta.CfMedico, "'", "''") & "'"
            cm.CommandType = CommandType.Text
            Dim dr As System.Data.SqlClient.SqlDataReader = cm.ExecuteReader
            While dr.Read
                modPrivato.sRicetta.CodiceMedicoASL = String.Format("{0:000000}", dr.Item("CodMed")) + String.Format("{0:0}", dr.Item("ChkMed"))
            End While
        Catch ex As Exception
        Finally
            If cn.State = ConnectionState.Open Then cn.Close()
            cn.Dispose()
        End Try
        If modPrivato.sRicetta.CodiceMedicoASL = "" Then modPrivato.sRicetta.CodiceMedicoASL = "999999"
    End Sub
    ''' <summary>
    ''' Inserts the patient and an empty clinical record only when no patient has this fiscal code.
    ''' It then sets Notifica._IdPaziente and _NomePaziente. Errors are shown and rethrown, so the
    ''' caller undoes its transaction.
    ''' </summary>
    Private Sub SalvaPaziente(ByVal cn As SqlConnection, ByVal tr As SqlTransaction)
        Dim sSql As String = ""
        Try
            'Ctrl.evita che sia già presente
            If EseguiScalarSql(cn, "SELECT isnull(COUNT(*),0) From Pazienti Where CFPaziente='" & Paziente.CodFisc.ToString.Replace("'", "''") & "'", tr) = 0 Then
                sSql = "INSERT INTO [Pazienti]([Nominativo],[Indirizzo],[Cap],[Localita],[Provincia],[CFPaziente],[Obsoleto])"
                sSql &= " Values("
                sSql &= "'" & Paziente.Nominativo.ToString.Replace("'", "''") & "',"
                sSql &= "'" & Paziente.Indirizzo.ToString.Replace("'", "''") & "',"
                sSql &= "'" & Replace(modPrivato.Paziente.Cap, "'", "''") & "',"
                sSql &= "'" & modPrivato.Paziente.Localita.ToString.Replace("'", "''") & "',"
                sSql &= "'" & Replace(modPrivato.Paziente.Pr, "'", "''") & "',"
                sSql &= "'" & Replace(modPrivato.Paziente.CodFisc, "'", "''") & "',0);"
                ' @@IDENTITY returns the last identity value created on this connection, here the
                ' new Pazienti row.
                sSql &= "SELECT @@IDENTITY;"
                'Restituisce l'id del record appena inserito
                modPrivato.Notifica._IdPaziente = CInt(modPrivato.EseguiScalarSql(cn, sSql, tr))
                modPrivato.Notifica._NomePaziente = Paziente.Nominativo.ToString
                sSql = "INSERT INTO [CartellaClinica_Anagrafica]([IdErogatore],[CfPaziente],[DataCreazione],[Peso],[Altezza],[GruppoSanguigno],[PressioneArteriosa],[FrequenzaCardiaca],[ASL],[Disfunzioni],"
                sSql &= " [Protesi],[Handicap],[Interventi],[Vaccinazioni],[Infettive],[Patologie],[Terapia1],[Farmaci],[Allergie],[Raccomandazioni],"
                sSql &= " [Terapia2],[Terapia3],[Terapia4],[Terapia5],[Terapia6],Diagnosi,AnamnesiFamiliare,"
                sSql &= " [Dente11],[Dente12],[Dente13],[Dente14],[Dente15],[Dente16],[Dente17],[Dente18],"
                sSql &= " [Dente21],[Dente22],[Dente23],[Dente24],[Dente25],[Dente26],[Dente27],[Dente28],"
                sSql &= " [Dente31],[Dente32],[Dente33],[Dente34],[Dente35],[Dente36],[Dente37],[Dente38],"
                sSql &= " [Dente41],[Dente42],[Dente43],[Dente44],[Dente45],[Dente46],[Dente47],[Dente48],"
                sSql &= " [PercorsoImmagini]) Values("
                ' Only IdErogatore, CfPaziente, DataCreazione and PercorsoImmagini get real
                ' values; Peso and Altezza are 0, and the other columns get empty strings.
                sSql &= modPrivato.Struttura.IdStruttura & ","
                sSql &= FunzioniSQL.ValQ(modPrivato.Paziente.CodFisc, FunzioniSQL.Tipo_Campo.Testo) & ","
                sSql &= "current_timestamp,0,0,'','','','','','','','','','','','','','','','','','','','','','','',"
                sSql &= "'','','','','','','','','','','','','','','','','','','','','','','','','','','','','','','',"
                ' With a documents folder configured, PercorsoImmagini is that folder plus the
                ' fiscal code, and the directory is created on disk (no change if it already
                ' exists). The directory is not part of the transaction, so it stays if the save
                ' is later rolled back.
                If PercorsoDocCartella <> "" Then
                    sSql &= FunzioniSQL.ValQ(PercorsoDocCartella & "\" & modPrivato.Paziente.CodFisc, FunzioniSQL.Tipo_Campo.Testo)
                    'Tenta di creare la cartella
                    IO.Directory.CreateDirectory(PercorsoDocCartella & "\" & modPrivato.Paziente.CodFisc)
                Else
                    sSql &= "''"
                End If
                sSql &= ");"
                modPrivato.EseguiComandoSql(cn, sSql, tr)
            End If
        Catch ex As Exception
            Messaggi.Errore("Errore in fase di salvataggio paziente" & vbCrLf & ex.Message, "Attenzione!")
            Throw
        End Try
    End Sub
#End Region
    ''' <summary>
    ''' Runs the V3 delivery report on demand.
    ''' </summary>
    Private Sub SimpleButton1_Click(sender As Object, e As EventArgs) Handles SimpleButton1.Click
        ErogatoCupV3()
    End Sub
    Private Sub btnChiudi_Click(sender As Object, e As EventArgs) Handles btnChiudi.Click
        Me.Close()
    End Sub
End Class
