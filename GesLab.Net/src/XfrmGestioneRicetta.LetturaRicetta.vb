' Loads a prescription held by the current provider into the form and shows it. CaricaRicetta
' checks that the prescription exists and reads its header row into sRicetta. On the same open
' connection it reads the patient into Paziente, then copies the prescription's detail rows into
' the working table named by NomeTabellaTmp. VisualizzaCampi then fills the controls and sets
' which buttons are usable from the process state. CreaTmpTab builds that working table with the
' columns the copy inserts, so the two column lists must change together. Loading runs when the
' number field is validated, or after a new prescription is taken in through XfrmPresaInCarico.
Imports System.Data.SqlClient
Imports System.IO
Imports DevExpress.XtraEditors
Imports DevExpress.XtraPrinting
Imports Media.B2B.Framework
Imports Media.Base.Framework
Imports Newtonsoft.Json

Partial Public Class XfrmGestioneRicetta
    Inherits DevExpress.XtraEditors.XtraForm

#Region "Metodi Privati"

    ''' <summary>
    ''' Fills sRicetta and Paziente, refreshes the working table and the controls, and warns when
    ''' the annual budget is reached. Any error in the sequence is shown as a message and stops the
    ''' remaining steps.
    ''' </summary>
    Private Sub CaricaRicetta()
        ' A blank or whitespace-only number loads nothing and leaves the current screen as it is.
        If txtNumRicetta.Text.Trim.Length = 0 Then Exit Sub
        ' When CTRL_EsistenzaRicetta reports no match, the number is cleared and focus goes back
        ' to it so the user can type another.
        If Not CTRL_EsistenzaRicetta() Then
            Messaggi.Critico("Ricetta non presente in archivio", "Attenzione!")
            txtNumRicetta.Text = ""
            txtNumRicetta.Focus()
            Exit Sub
        End If
        Dim cn As New SqlConnection(GetConnectionString)
        Dim myCmd As New SqlCommand
        Dim mySql As String = ""
        Dim myReader As SqlDataReader
        Try
            cn.Open()
            '*************************************************************
            'se la ricetta è stata aggiunta da CUP è possibile che non sia *ancora inviata allo SAC e quindi non presente nemmeno in RicetteErogateTmp
            mySql = "Select count(*) From RicetteErogate Where nre=@nre And RicetteErogate.IdErogatore=@IdErogatore"
            ' The full code is the prefix followed by the number, so "010A" and "1234567890" are
            ' searched as "010A1234567890". Both parameters stay on myCmd and are reused by the
            ' header query below.
            myCmd.Parameters.AddWithValue("@nre", txtPrecodiceRicetta.Text & txtNumRicetta.Text)
            myCmd.Parameters.AddWithValue("@IdErogatore", Struttura.IdStruttura)
            myCmd.CommandText = mySql
            myCmd.CommandType = CommandType.Text
            myCmd.Connection = cn
            ' A count of zero means this provider has no such row, so the method stops before
            ' touching sRicetta or the working table.
            If myCmd.ExecuteScalar = 0 Then
                Messaggi.Avviso("Attenzione!Ricetta inesistente", "Avviso...")
                cn.Close()
                Exit Sub
            End If
            '*************************************************************
            mySql = "Select RicetteErogate.* ,UtentiCarico.Utente as UtenteCarico,UtentiErogato.Utente as UtenteErogato From RicetteErogate"
            mySql &= " Left Join Utenti as UtentiCarico on UtentiCarico.IdUtente=RicetteErogate.IdOperatorePresaInCarico"
            mySql &= " Left Join Utenti as UtentiErogato on UtentiErogato.IdUtente=RicetteErogate.IdOperatoreErogato"
            mySql &= " Where nre=@nre"
            mySql &= " And RicetteErogate.IdErogatore=@IdErogatore"
            myCmd.CommandText = mySql
            myCmd.CommandType = CommandType.Text
            myCmd.Connection = cn
            ' If several rows matched, each one overwrites sRicetta, so the last row read wins.
            myReader = myCmd.ExecuteReader()
            While myReader.Read
                With sRicetta
                    .IdProgressivo = myReader("IdProg")
                    .Nre = myReader("nre")
                    .CfAssistito = myReader("CfAssistito")
                    .CognomeMedico = myReader("CognomeMedico")
                    .NomeMedico = myReader("NomeMedico")
                    .CfMedico = myReader("CfMedico")
                    .statoProcesso = myReader("statoProcesso")
                    .prescrizioneFruita = myReader("prescrizioneFruita")
                    .tipoErogazioneSpec = myReader("tipoErogazioneSpec")
                    .classePriorita = myReader("classePriorita")
                    .quotaFissa = myReader("quotaFissa")
                    .Franchigia = myReader("Franchigia")
                    ' Nullable columns are mapped to fixed defaults: Nothing for dates, 0 for ids,
                    ' "" for text and False for flags. The later code can then read every field
                    ' without checking for DBNull.
                    If Not IsDBNull(myReader("dataCompilazione")) Then
                        .dataCompilazione = myReader("dataCompilazione")
                    Else
                        .dataCompilazione = Nothing
                    End If
                    If Not IsDBNull(myReader("dataSpedizione")) Then
                        .dataSpedizione = myReader("dataSpedizione")
                    Else
                        .dataSpedizione = Nothing
                    End If
                    If Not IsDBNull(myReader("IdMedicoEsecutore")) Then
                        .IdMedicoEsecutore = myReader("IdMedicoEsecutore")
                    Else
                        .IdMedicoEsecutore = 0
                    End If
                    If Not IsDBNull(myReader("CodiceIDC9")) Then
                        .CodiceDiagnosiPrincipale = myReader("CodiceIDC9")
                    Else
                        .CodiceDiagnosiPrincipale = ""
                    End If
                    ' The description lookup runs only for a non-blank code; a code of spaces
                    ' clears the diagnosis box instead.
                    If .CodiceDiagnosiPrincipale.Trim <> "" Then
                        txtDiagnosi.Text = LeggiDiagnosi(.CodiceDiagnosiPrincipale)
                    Else
                        txtDiagnosi.Text = ""
                    End If
                    .codAutenticazioneMedico = myReader("codAutenticazioneMedico")
                    .codAutenticazioneErogatore = myReader("codAutenticazioneErogatore")
                    .codEsitoVisualizzazione = myReader("codEsitoVisualizzazione")
                    .codEseNaz = myReader("codEseNaz")
                    .codEsenzione = myReader("codEsenzione")
                    .codASL = myReader("codASL")
                    ' The field takes the NonACaricoSSN column unchanged, and VisualizzaCampi
                    ' ticks chkNonACarico from it.
                    .ACaricoSSN = myReader("NonACaricoSSN")
                    .CodiceMedicoASL = myReader("codMedicoASL")
                    ' An empty doctor code is replaced by "999999", so the displayed code is never
                    ' blank.
                    If .CodiceMedicoASL = "" Then .CodiceMedicoASL = "999999"
                    .TipoRicetta = myReader("TipoRicetta")
                    .CodIstat = myReader("CodIstat")
                    If Not IsDBNull(myReader("InviatoFileC")) Then
                        .InviatoFileC = myReader("InviatoFileC")
                    Else
                        .InviatoFileC = False
                    End If
                    If Not IsDBNull(myReader("InviatoFileXml")) Then
                        .InviatoFileXML = myReader("InviatoFileXml")
                    Else
                        .InviatoFileXML = False
                    End If
                    If Not IsDBNull(myReader("EmessaFattura")) Then
                        .EmessaFattura = myReader("EmessaFattura")
                    Else
                        .EmessaFattura = False
                    End If
                    If Not IsDBNull(myReader("EmessoReferto")) Then
                        .EmessoReferto = myReader("EmessoReferto")
                    Else
                        .EmessoReferto = False
                    End If
                    If Not IsDBNull(myReader("IdOperatorePresaInCarico")) Then
                        .IdOperatoreCarico = CInt(myReader("IdOperatorePresaInCarico"))
                    Else
                        .IdOperatoreCarico = 0
                    End If
                    If Not IsDBNull(myReader("IdOperatoreErogato")) Then
                        .IdOperatoreErogato = CInt(myReader("IdOperatoreErogato"))
                    Else
                        .IdOperatoreErogato = 0
                    End If
                    If Not IsDBNull(myReader("UtenteCarico")) Then
                        .OperatoreCarico = myReader("UtenteCarico")
                    Else
                        .OperatoreCarico = ""
                    End If
                    If Not IsDBNull(myReader("UtenteErogato")) Then
                        .OperatoreErogato = myReader("UtenteErogato")
                    Else
                        .OperatoreErogato = ""
                    End If
                    If Not IsDBNull(myReader("DataPresaInCarico")) Then
                        ' The "g" format gives short date plus short time in the current culture.
                        ' The value is kept as text so it can be joined with the operator name on
                        ' the label.
                        .DataCarico = CDate(myReader("DataPresaInCarico")).ToString("g")
                    Else
                        .DataCarico = ""
                    End If
                    If Not IsDBNull(myReader("DataErogazione")) Then
                        .DataErogazione = CDate(myReader("DataErogazione")).ToString("g")
                    Else
                        .DataErogazione = ""
                    End If
                End With
            End While
            ' The reader must be closed first, because the connection is passed on to
            ' LeggiPaziente and the insert. SqlClient allows only one open reader per connection
            ' unless multiple active result sets are enabled.
            myReader.Close()
            LeggiPaziente(cn)
            ' The delete and the insert run as one batch, so the working table ends up holding
            ' only this prescription's detail rows. The working table must already exist with
            ' these columns, as CreaTmpTab builds it.
            mySql = "Delete From [" & NomeTabellaTmp & "];"
            mySql &= "Insert Into [" & NomeTabellaTmp & "] ("
            mySql &= " [idDettaglio],[Nre],[statoPresc],[codProdPrestErog],[descrProdPrestErog],[codbranca],[prezzo],[qtaErogata],[qtaDaErogare],[dataIniErog],"
            mySql &= " [dataFineErog],[prezzoRimborso],[codPresidio],[codReparto],[codCatalogoPrescr],[tipoAcceso],[codNomenclNaz],[codCatalogoErog],[IdMedicoEsecutore],"
            mySql &= " [garanziaTempiMax],[dataPrenotazione],[numeroNota],[flagErog],[codiceIDC9],[TipoVisita])"
            ' The code is written into the SQL as a literal with single quotes doubled, so a quote
            ' inside it stays part of the string. Null IdMedicoEsecutore values are stored as 0.
            mySql &= " Select [idDettaglio],'" & sRicetta.Nre.ToString.Replace("'", "''") & "',[statoPresc],[codProdPrestErog],[descrProdPrestErog],[codbranca],[prezzo],[qtaErogata],[qtaDaErogare],[dataIniErog],"
            mySql &= " [dataFineErog],[prezzoRimborso],[codPresidio],[codReparto],[codCatalogoPrescr],[tipoAcceso],[codNomenclNaz],[codCatalogoErog],isnull(IdMedicoEsecutore,0),"
            mySql &= " [garanziaTempiMax],[dataPrenotazione],[numeroNota],[flagErog],[codiceIDC9],[TipoVisita]"
            ' The detail rows are selected by code alone, without the provider filter used for the
            ' header.
            mySql &= " FROM [RicetteErogateDett]  where nre='" & sRicetta.Nre.ToString.Replace("'", "''") & "'"
            EseguiComandoSql(cn, mySql, Nothing)
            ' The controls are filled only after the header, the patient and the detail rows have
            ' all been read.
            VisualizzaCampi()

            CaricaGrigliaPrestazioni()
            '****************test budget previsionale
            Dim importoRicetta As Object
            If BudgetAnnuale <> 0 Then
                ' The first argument is 1 when the code's first three characters are "150" and 0
                ' otherwise; 2 is passed as the second argument.
                importoRicetta = CalcoloBudget(CInt(IIf(Mid(sRicetta.Nre, 1, 3) = "150", 1, 0)), 2)
                ' The warning fires when the result reaches or passes the budget. With a budget of
                ' 1000 and a result of 1200, the difference is -200. That is shown with two
                ' decimals, a minus sign rather than parentheses, and grouped digits.
                If BudgetAnnuale - importoRicetta <= 0 Then
                    Messaggi.Avviso("Attenzione!Budget previsionale raggiunto con la presa in carico della ricetta. Importo oltre il budget: " & FormatCurrency(BudgetAnnuale - importoRicetta, 2, TriState.False, TriState.False, TriState.True).ToString, "Avviso...")
                End If
            End If
            '********************************
        Catch ex As Exception
            ' Only the exception message is shown; the caller gets no signal that loading failed.
            Messaggi.Errore(ex.Message, "Attenzione!")
        Finally
            ' The early exit after the count has already closed the connection, so the state check
            ' avoids a second close.
            If cn.State = ConnectionState.Open Then cn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Reads the patient whose fiscal code matches sRicetta.CfAssistito, using the caller's open
    ''' connection and leaving it open.
    ''' </summary>
    Private Sub LeggiPaziente(cn As SqlConnection)
        Dim cmd As New SqlCommand
        Dim mySql As String = ""
        Dim myReader As SqlDataReader
        Try
            mySql = "SELECT * From Pazienti Where CFPaziente=@CFPaziente"
            cmd.Parameters.AddWithValue("@CFPaziente", sRicetta.CfAssistito)
            cmd.CommandText = mySql
            cmd.CommandType = CommandType.Text
            cmd.Connection = cn
            myReader = cmd.ExecuteReader()
            ' The text fields are blanked before reading, so a fiscal code with no patient row
            ' shows an empty patient instead of the previous one.
            With Paziente
                .Nominativo = ""
                .Indirizzo = ""
                .Cap = ""
                .Localita = ""
                .Pr = ""
                .CodFisc = ""
                .Documento = ""
            End With
            ' When more than one row shares the fiscal code, the last row read fills Paziente.
            While myReader.Read
                With Paziente
                    .IdPaziente = myReader("IdPaziente")
                    If Not IsDBNull(myReader("Nominativo")) Then
                        .Nominativo = myReader("Nominativo")
                    Else
                        .Nominativo = ""
                    End If
                    If Not IsDBNull(myReader("Indirizzo")) Then
                        .Indirizzo = myReader("Indirizzo")
                    Else
                        .Indirizzo = ""
                    End If
                    If Not IsDBNull(myReader("Cap")) Then
                        .Cap = myReader("Cap")
                    Else
                        .Cap = ""
                    End If
                    If Not IsDBNull(myReader("Localita")) Then
                        .Localita = myReader("Localita")
                    Else
                        .Localita = ""
                    End If
                    If Not IsDBNull(myReader("Provincia")) Then
                        .Pr = myReader("Provincia")
                    Else
                        .Pr = ""
                    End If
                    If Not IsDBNull(myReader("CFPaziente")) Then
                        .CodFisc = myReader("CFPaziente")
                    Else
                        .CodFisc = ""
                    End If
                    If Not IsDBNull(myReader("DocumentoIdentita")) Then
                        .Documento = myReader("DocumentoIdentita")
                    Else
                        .Documento = ""
                    End If
                End With
            End While
        Catch ex As Exception
            ' The exception text is not shown, and the patient fields keep whatever was set before
            ' the failure.
            Messaggi.Errore("Errore in fase di lettura paziente", "Attenzione!")
        Finally
            ' The reader is Nothing when ExecuteReader itself failed, so it is closed only when
            ' one was opened.
            If myReader IsNot Nothing Then
                myReader.Close()
                myReader.Dispose()
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Copies sRicetta and Paziente into the controls and enables buttons according to
    ''' statoProcesso, TipoRicetta and the invoice flag.
    ''' </summary>
    Private Sub VisualizzaCampi()
        With sRicetta
            txtCodFiscMedico.Text = .CfMedico
            txtNominativoMedico.Text = .CognomeMedico & " " & .NomeMedico
            txtDatacompilazione.Text = .dataCompilazione
            txtDataSpedizione.DateTime = .dataSpedizione

            txtCodEsenzioneNaz.Text = .codEseNaz
            txtPrescrizioneFruita.Text = .prescrizioneFruita
            txtQuotaFissa.Text = .quotaFissa
            txtFranchigia.Text = .Franchigia
            txtASL.Text = .codASL
            txtCodEsenzione.Text = .codEsenzione
            txtCodMedASL.Text = .CodiceMedicoASL
            ' Blank, A, P and D pick items 0 to 3; any other value leaves the combo's previous
            ' selection in place.
            Select Case .tipoErogazioneSpec
                Case ""
                    cmbTipoErogazione.SelectedIndex = 0
                Case "A"
                    cmbTipoErogazione.SelectedIndex = 1
                Case "P"
                    cmbTipoErogazione.SelectedIndex = 2
                Case "D"
                    cmbTipoErogazione.SelectedIndex = 3
            End Select
            'derivati
            txtNominativoPaziente.Text = Paziente.Nominativo
            txtIndirizzo.Text = Paziente.Indirizzo
            txtCap.Text = Paziente.Cap
            txtLocalita.Text = Paziente.Localita
            txtPr.Text = Paziente.Pr
            txtCodFiscPaziente.Text = Paziente.CodFisc
            txtCodIstat.Text = .CodIstat
            txtDocumento.Text = Paziente.Documento
            txtCodDiagnosiPrincipale.Text = .CodiceDiagnosiPrincipale
            txtClassePriorita.Text = .classePriorita
            chkNonACarico.Checked = .ACaricoSSN
            lblTipoRicetta.Text = .TipoRicetta
            ' CInt gives the Integer of the combos' keys (CodProcesso, IdMedico); a Double does not
            ' match them under Mono. A key that no item holds leaves no selection (Mono selects the first item).
            cmbprocesso.SelectedValue = CInt(.statoProcesso)
            ' The check reads back the combo's value after it is set, so a process code with no
            ' matching item leaves the combo empty rather than on an item.
            If cmbprocesso.SelectedValue <> CInt(.statoProcesso) Then cmbprocesso.SelectedIndex = -1
            cmbMedici.SelectedValue = CInt(.IdMedicoEsecutore)
            If cmbMedici.SelectedValue <> CInt(.IdMedicoEsecutore) Then cmbMedici.SelectedIndex = -1
            chkEmessaFattura.Checked = .EmessaFattura
            chkFileC.Checked = .InviatoFileC
            chkFileXML.Checked = .InviatoFileXML
            chkEmessoReferto.Checked = .EmessoReferto
            ' Each label joins the formatted date and the operator name, so when both are empty it
            ' holds a single space.
            lblPresaInCarico.Text = .DataCarico & " " & .OperatoreCarico
            lblErogazione.Text = .DataErogazione & " " & .OperatoreErogato
            ' Every button is reset to bridator default before the state rules below. Without this
            ' reset, buttons disabled for a previous prescription would stay disabled.
            btnAnnullaErogato.Enabled = True
            btnAnnullaRilascia.Enabled = True
            btnRilascioRicetta.Enabled = True
            btnInviaTotaleErogato.Enabled = True
            btnInviaParzialeErogato.Enabled = True
            btnErogaCUP.Enabled = True
            ' Delete is the one action off by default; only states 5 and 8 can turn it on.
            btnEliminaRicetta.Enabled = False
            btnRicevuta.Enabled = True
            ' States 3 to 6 block both cancel actions, and states 7 and 8 block release and both
            ' sends. Any other state keeps the defaults set above.
            Select Case Val(.statoProcesso)
                Case 3
                    btnAnnullaErogato.Enabled = False
                    btnAnnullaRilascia.Enabled = False
                Case 4
                    btnAnnullaErogato.Enabled = False
                    btnAnnullaRilascia.Enabled = False
                Case 5
                    btnAnnullaErogato.Enabled = False
                    btnAnnullaRilascia.Enabled = False
                    btnEliminaRicetta.Enabled = True
                Case 6
                    btnAnnullaErogato.Enabled = False
                    btnAnnullaRilascia.Enabled = False
                Case 7
                    btnRilascioRicetta.Enabled = False
                    btnInviaTotaleErogato.Enabled = False
                    btnInviaParzialeErogato.Enabled = False
                Case 8
                    btnRilascioRicetta.Enabled = False
                    btnInviaTotaleErogato.Enabled = False
                    btnInviaParzialeErogato.Enabled = False
                    ' In state 8 delete is allowed only for TipoRicetta "M"; other types keep it
                    ' disabled.
                    If .TipoRicetta = "M" Then
                        btnEliminaRicetta.Enabled = True
                    End If
            End Select
            'se è ricetta cartacea disabilito il file XML
            If .TipoRicetta = "M" Then
                grpPulsantiWeb.Enabled = False
            Else
                grpPulsantiWeb.Enabled = True
            End If
            'per sodisfare le richieste della Regione Lombardia se è stata emessa la fattura si può stampare solo la ricetta, non la ricevuta
            If chkEmessaFattura.Checked Then
                btnRicevuta.Enabled = False
            End If
        End With
    End Sub

#End Region

    ''' <summary>
    ''' Loading runs each time the field is validated. e.Cancel is never set, so focus leaves the
    ''' field even when the number is not found.
    ''' </summary>
    Private Sub txtNumRicetta_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles txtNumRicetta.Validating
        CaricaRicetta()
    End Sub

    ''' <summary>
    ''' The table is dropped and recreated each time. Bridator columns must match the column list
    ''' inserted in CaricaRicetta.
    ''' </summary>
    Private Sub CreaTmpTab()
        Dim mySql As String = ""
        Dim cn As New SqlConnection(GetConnectionString)
        Try
            cn.Open()
            ' The table is dropped only when a user table of that name exists. A first run
            ' therefore goes straight to CREATE.
            mySql = "IF  EXISTS (SELECT * FROM sys.objects WHERE object_id = OBJECT_ID(N'[dbo].[" & NomeTabellaTmp & "]') AND type in (N'U'))"
            mySql &= " DROP TABLE [dbo].[" & NomeTabellaTmp & "];"
            ' The column types limit what the copy in CaricaRicetta can hold, such as 20
            ' characters for Nre and 6 for codiceIDC9.
            mySql &= "CREATE TABLE [" & NomeTabellaTmp & "]("
            mySql &= " [idDettaglio] [int] NOT NULL,"
            mySql &= " [Nre] [varchar](20) not NULL,"
            mySql &= " [statoPresc] [int] NULL,"
            mySql &= " [codProdPrestErog] [varchar](15) NULL,"
            mySql &= " [descrProdPrestErog] [varchar](255) NULL,"
            mySql &= " [codbranca] [varchar](3) NULL,"
            mySql &= " [prezzo] [decimal](12, 2) NULL,"
            mySql &= " [qtaErogata] [int] NULL,"
            mySql &= " [qtaDaErogare] [int] NULL,"
            mySql &= " [dataIniErog] [datetime] NULL,"
            mySql &= " [dataFineErog] [datetime] NULL,"
            mySql &= " [prezzoRimborso] [decimal](12, 2) NULL,"
            mySql &= " [codPresidio] [varchar](8) NULL,"
            mySql &= " [codReparto] [varchar](3) NULL,"
            mySql &= " [codCatalogoPrescr] [varchar](15) NULL,"
            mySql &= " [tipoAcceso] [int] NULL,"
            mySql &= " [codNomenclNaz] [varchar](15) NULL,"
            mySql &= " [codCatalogoErog] [varchar](15) NULL,"
            mySql &= " [IdMedicoEsecutore] [int] NULL,"
            mySql &= " [garanziaTempiMax] [int] NULL,"
            mySql &= " [dataPrenotazione] [datetime] NULL,"
            mySql &= " [numeroNota] [varchar](40) NULL,"
            mySql &= " [flagErog] [varchar](1) NULL,"
            mySql &= " [codiceIDC9] [varchar](6) NULL,"
            mySql &= " [TipoVisita] [varchar](1) NULL"
            mySql &= " ) ON [PRIMARY]"
            ' Any error while creating the table is caught and shown as a message.
            EseguiComandoSql(cn, mySql, Nothing)
        Catch ex As Exception
            Messaggi.Errore(ex.Message, "Attenzione!")
        Finally
            If cn.State = ConnectionState.Open Then cn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Closes the form and nothing else.
    ''' </summary>
    Private Sub btnChiudi_Click(sender As Object, e As EventArgs) Handles btnChiudi.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Opens the intake dialog with the shown shipping date, then takes back the prefix and number
    ''' that the dialog holds when it closes.
    ''' </summary>
    Private Sub btnNuovaRicetta_Click(sender As Object, e As EventArgs) Handles btnNuovaRicetta.Click
        XfrmPresaInCarico.impostaDataSpedizione = txtDataSpedizione.DateTime
        XfrmPresaInCarico.ShowDialog()
        ' The dialog's text boxes are read before Dispose, because their values cannot be read
        ' back once the form is disposed.
        txtPrecodiceRicetta.Text = XfrmPresaInCarico.txtPrecodiceRicetta.Text
        txtNumRicetta.Text = XfrmPresaInCarico.txtNumRicetta.Text
        XfrmPresaInCarico.Dispose()
        ' Cancelling the dialog with an empty number leaves the current prescription on screen.
        If txtNumRicetta.Text.Trim <> "" Then CaricaRicetta()
    End Sub

    Private Sub btnRilascioRicetta_Click(sender As Object, e As EventArgs) Handles btnRilascioRicetta.Click
        ' Only a Yes answer releases the prescription; any other answer does nothing.
        Select Case Messaggi.SiNo("Attenzione! Sei sicuro di voler rilasciare la ricetta.", "Messaggio...", MessageBoxIcon.Question)
            Case DialogResult.Yes
                RilascioRicettaInCarico()
        End Select
    End Sub

End Class
