Imports System.Data.SqlClient
Imports System.ServiceModel
Imports Media.Base.Framework

Partial Public Class XfrmGestioneRicetta

#Region "Erogato al DEM"

  ''' <summary>
  ''' Invio dell'erogato al DEM (invioErogato) con le righe erogate della tabella di lavoro (statoPresc 2). L'invio totale
  ''' chiude la ricetta (stato 8, prescrizione fruita), il parziale la lascia erogata in parte (stato 7); il codice di
  ''' autenticazione ricevuto va in codAutenticazioneErogatore, che l'annullamento restituisce al DEM; data e operatore
  ''' dell'invio vanno in DataErogazione e IdOperatoreErogato (l'annullamento li toglie). Le righe e la data di spedizione
  ''' inviate vanno in archivio come le scrive Salva.
  ''' </summary>
  Private Sub InviaErogato(ByVal Totale As Boolean)
    If sRicetta.Nre Is Nothing OrElse sRicetta.Nre = "" Then Exit Sub
    Dim righe As New DataTable
    ' Only rows marked erogated with a positive quantity are sent. Other rows stay out of the
    ' request and keep their state.
    Using da As New SqlDataAdapter("Select * From [" & NomeTabellaTmp & "] Where statoPresc=2 And isnull(qtaErogata,0)>0", GetConnectionString)
      da.Fill(righe)
    End Using
    If righe.Rows.Count = 0 Then
      Messaggi.Avviso("Nessuna prestazione erogata da inviare.", "Messaggio...")
      Exit Sub
    End If
    ' The confirmation comes after the row check, so an empty send gives a warning rather than a
    ' question.
    If Messaggi.SiNo("Confermi l'invio " & IIf(Totale, "totale", "parziale").ToString & " dell'erogato?", "Messaggio...", MessageBoxIcon.Question) = DialogResult.No Then Exit Sub
    Dim richiesta As New demInvioErogato.InvioErogatoRichiesta
    With richiesta
      ' The PIN and the patient's tax code both pass through CifraPinCode before sending, while
      ' the region, ASL and SSA codes are sent as stored.
      .pinCode = CifraPinCode(Struttura.PincodeAccesso)
      .codiceRegioneErogatore = Struttura.CodRegione
      .codiceAslErogatore = Struttura.CodASL
      .codiceSsaErogatore = Struttura.CodSSA
      .nre = sRicetta.Nre
      .cfAssistito = CifraPinCode(sRicetta.CfAssistito)
      .tipoOperazione = "1"
      ' "1" marks the prescription as fully used for a total send, and "0" for a partial one.
      .prescrizioneFruita = IIf(Totale, "1", "0").ToString
      .dataSpedizione = txtDataSpedizione.DateTime.ToString("yyyy-MM-dd HH:mm:ss")
      ' Each working row becomes one detail. The catalogue code goes in as codProdPrest, the price
      ' goes through ScriviDecimale, and null dates are sent as "".
      .ElencoDettagliPrescrInviiErogato = righe.Rows.Cast(Of DataRow).Select(Function(r) New demInvioErogato.dettaglioPrescrizioneInviiErogatoType With {
        .codProdPrest = r("codCatalogoPrescr").ToString, .codProdPrestErog = r("codProdPrestErog").ToString, .descrProdPrestErog = r("descrProdPrestErog").ToString,
        .prezzo = ScriviDecimale(r("prezzo").ToString), .quantitaErogata = r("qtaErogata").ToString,
        .dataIniErog = If(IsDBNull(r("dataIniErog")), "", CDate(r("dataIniErog")).ToString("yyyy-MM-dd")),
        .dataFineErog = If(IsDBNull(r("dataFineErog")), "", CDate(r("dataFineErog")).ToString("yyyy-MM-dd"))}).ToArray()
    End With
    Dim ricevuta As demInvioErogato.InvioErogatoRicevuta
    Try
      ' A new client is built for each send, with the binding for this endpoint and basic
      ' authentication from the facility's credentials.
      Dim servizio As New demInvioErogato.invioErogatoPTClient(BindingDem(sEndPointInvioErogato), New EndpointAddress(sEndPointInvioErogato))
      servizio.Endpoint.Behaviors.Add(New ClasseBasicAut.BasicAuthenticationBehavior(Struttura.UserAccesso, Struttura.PasswordAccesso))
      ricevuta = servizio.invioErogato(richiesta)
    Catch ex As Exception
      Messaggi.Errore("Errore in fase di invio erogato." & vbCrLf & ex.Message, "Connessione al Server")
      Exit Sub
    End Try
    ' Only "0000" counts as accepted. Otherwise the first error's text is shown and the archive
    ' and state stay untouched.
    If ricevuta.codEsitoInserimento <> "0000" Then
      Messaggi.Critico(ricevuta.ElencoErroriRicette(0).esito, "Messaggio...")
      Exit Sub
    End If
    ' The shipping date and the working rows are written to the archive before
    ' AggiornaStatoRicetta. Its reload refills the working table from the archive, so this order
    ' keeps the rows just sent.
    SqlHelper.ExecCommand(GetConnectionString, "Update RicetteErogate Set dataSpedizione=@dataSpedizione Where nre=@nre And IdErogatore=@IdErogatore;" & SqlDettaglioDaLavoro(), CommandType.Text,
      {New SqlParameter("@dataSpedizione", IIf(txtDataSpedizione.DateTime = Date.MinValue, DBNull.Value, txtDataSpedizione.DateTime)), New SqlParameter("@nre", sRicetta.Nre), New SqlParameter("@IdErogatore", Struttura.IdStruttura)})
    ' Total gives state 8 and partial gives state 7; the returned authentication code is stored
    ' for a later cancellation.
    AggiornaStatoRicetta(IIf(Totale, 8, 7), ricevuta.codAutenticazione)
    Messaggi.Info("Erogato inviato. Codice autenticazione: " & ricevuta.codAutenticazione, "Messaggio...")
  End Sub

  ''' <summary>Annulla l'erogato inviato (annullaErogato): la ricetta torna in corso di erogazione (stato 5).</summary>
  Private Function AnnullaErogato() As Boolean
    If sRicetta.Nre Is Nothing OrElse sRicetta.Nre = "" Then Return False
    Dim richiesta As New demAnnullaErogato.AnnullaErogatoRichiesta
    With richiesta
      .pinCode = CifraPinCode(Struttura.PincodeAccesso)
      .codiceRegioneErogatore = Struttura.CodRegione
      .codiceAslErogatore = Struttura.CodASL
      .codiceSsaErogatore = Struttura.CodSSA
      .nre = sRicetta.Nre
      .cfAssistito = CifraPinCode(sRicetta.CfAssistito)
      ' The code stored by the last successful send is what identifies the send to cancel.
      .codAnnullamento = sRicetta.codAutenticazioneErogatore
    End With
    Dim ricevuta As demAnnullaErogato.AnnullaErogatoRicevuta
    Try
      Dim servizio As New demAnnullaErogato.annullaErogatoPTClient(BindingDem(sEndPointAnnullaErogato), New EndpointAddress(sEndPointAnnullaErogato))
      servizio.Endpoint.Behaviors.Add(New ClasseBasicAut.BasicAuthenticationBehavior(Struttura.UserAccesso, Struttura.PasswordAccesso))
      ricevuta = servizio.annullaErogato(richiesta)
    Catch ex As Exception
      Messaggi.Errore("Errore in fase di annullamento erogato." & vbCrLf & ex.Message, "Connessione al Server")
      Return False
    End Try
    If ricevuta.codEsitoAnnullamento <> "0000" Then
      Messaggi.Critico(ricevuta.ElencoErroriRicette(0).esito, "Messaggio...")
      Return False
    End If
    ' State 5 clears the erogation date and operator but keeps the authentication code as it was.
    AggiornaStatoRicetta(5, sRicetta.codAutenticazioneErogatore)
    ' True only after an accepted cancellation; btnAnnullaRilascia releases the prescription only
    ' then.
    Return True
  End Function

  Private Shared Function BindingDem(ByVal Indirizzo As String) As BasicHttpBinding
    ' Streamed MTOM messages with a send timeout of 1 minute 30 seconds; ModoSicurezza chooses the
    ' security mode from the endpoint address.
    BindingDem = New BasicHttpBinding With {.TransferMode = TransferMode.Streamed, .MessageEncoding = WSMessageEncoding.Mtom, .SendTimeout = New TimeSpan(0, 1, 30)}
    BindingDem.Security.Mode = ModoSicurezza(Indirizzo)
  End Function

  Private Sub AggiornaStatoRicetta(ByVal Stato As Integer, ByVal CodAutenticazione As String)
    ' prescrizioneFruita is "1" only for state 8. State 5 stores a NULL date and operator 0, and
    ' any other state stores the current time and the logged-in user. A null code is stored as "".
    Dim parametri As SqlParameter() = {New SqlParameter("@Stato", Stato), New SqlParameter("@Cod", If(CodAutenticazione, "")),
      New SqlParameter("@Fruita", IIf(Stato = 8, "1", "0")), New SqlParameter("@nre", sRicetta.Nre), New SqlParameter("@IdErogatore", Struttura.IdStruttura),
      New SqlParameter("@DataErog", IIf(Stato = 5, DBNull.Value, Date.Now)), New SqlParameter("@Operatore", IIf(Stato = 5, 0, Utente.idUtente))}
    SqlHelper.ExecCommand(GetConnectionString, "Update RicetteErogate Set statoProcesso=@Stato,codAutenticazioneErogatore=@Cod,prescrizioneFruita=@Fruita,DataErogazione=@DataErog,IdOperatoreErogato=@Operatore Where nre=@nre And IdErogatore=@IdErogatore",
                          CommandType.Text, parametri)
    ' The reload refreshes the fields, the working table and the enabled buttons for the new
    ' state.
    CaricaRicetta()
  End Sub

  Private Sub btnInviaTotaleErogato_Click(sender As Object, e As EventArgs) Handles btnInviaTotaleErogato.Click
    InviaErogato(True)
  End Sub

  Private Sub btnInviaParzialeErogato_Click(sender As Object, e As EventArgs) Handles btnInviaParzialeErogato.Click
    InviaErogato(False)
  End Sub

  Private Sub btnAnnullaErogato_Click(sender As Object, e As EventArgs) Handles btnAnnullaErogato.Click
    If Messaggi.SiNo("Confermi l'annullamento dell'erogato inviato?", "Messaggio...", MessageBoxIcon.Question) = DialogResult.No Then Exit Sub
    If AnnullaErogato() Then Messaggi.Info("Erogato annullato.", "Messaggio...")
  End Sub

  Private Sub btnAnnullaRilascia_Click(sender As Object, e As EventArgs) Handles btnAnnullaRilascia.Click
    If Messaggi.SiNo("Confermi l'annullamento dell'erogato e il rilascio della ricetta?", "Messaggio...", MessageBoxIcon.Question) = DialogResult.No Then Exit Sub
    ' The release runs only if the cancellation was accepted, so a failed cancellation leaves the
    ' prescription in charge.
    If AnnullaErogato() Then RilascioRicettaInCarico()
  End Sub

#End Region

End Class
