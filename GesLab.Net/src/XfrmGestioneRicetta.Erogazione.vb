Imports System.Data.SqlClient
Imports DevExpress.XtraEditors.Controls
Imports Media.Base.Framework

Partial Public Class XfrmGestioneRicetta
    Inherits DevExpress.XtraEditors.XtraForm

#Region "Azioni"

    ''' <summary>
    ''' Resets the form to an empty state: new sRicetta and Paziente values, blank fields and
    ''' unticked boxes. It also empties the working table and reloads the grid, so the grid shows no
    ''' detail rows afterwards.
    ''' </summary>
    Private Sub AzzeraCampi()
        Dim cn As New SqlConnection(GetConnectionString)
        sRicetta = New strRicetta
        Paziente = New strPaziente
        For Each c As Control In New Control() {txtNumRicetta, txtCodFiscMedico, txtNominativoMedico, txtDatacompilazione, txtCodEsenzioneNaz, txtPrescrizioneFruita,
                txtQuotaFissa, txtFranchigia, txtASL, txtCodEsenzione, txtCodMedASL, txtNominativoPaziente, txtIndirizzo, txtCap, txtLocalita, txtPr,
                txtCodFiscPaziente, txtCodIstat, txtDocumento, txtCodDiagnosiPrincipale, txtDiagnosi, txtClassePriorita, txtTotTicket, txtTotErogato}
            c.Text = ""
        Next
        chkNonACarico.Checked = False
        chkEmessaFattura.Checked = False
        chkFileC.Checked = False
        chkFileXML.Checked = False
        chkEmessoReferto.Checked = False
        ' twice: under Mono the first -1 moves a bound list back to its first item
        cmbprocesso.SelectedIndex = -1 : cmbprocesso.SelectedIndex = -1
        cmbMedici.SelectedIndex = -1 : cmbMedici.SelectedIndex = -1
        cmbTipoErogazione.SelectedIndex = -1
        lblPresaInCarico.Text = ""
        lblErogazione.Text = ""
        ' Any error while deleting the working table's rows is caught without a message, and the
        ' grid is reloaded all the same.
        Try
            cn.Open()
            EseguiComandoSql(cn, "Delete From [" & NomeTabellaTmp & "]", Nothing)
            cn.Close()
        Catch ex As Exception
        End Try
        CaricaGrigliaPrestazioni()
        txtNumRicetta.Focus()
    End Sub

    ''' <summary>Imposta statoPresc (e, per l'erogazione, le date e la quantità) sulle righe del dettaglio di lavoro.</summary>
    Private Sub ImpostaErogazione(ByVal Where As String, ByVal Stato As Integer, ByVal DataErog As Date, Optional ByVal Qta As Integer = 0)
        ' Only an erogation (Stato 2) needs a date. An unset DateEdit gives Date.MinValue, so an
        ' empty shipping date stops here with a warning. For Stato 3 callers pass Nothing, which
        ' is also Date.MinValue, and the check is skipped.
        If Stato = 2 AndAlso DataErog = Date.MinValue Then
            Messaggi.Avviso("Inserire la Data Fine Erogazione.", "Messaggio...")
            Exit Sub
        End If
        Dim cn As New SqlConnection(GetConnectionString)
        Dim cmd As New SqlCommand
        Dim sql As String = "Update [" & NomeTabellaTmp & "] Set statoPresc=@statoPresc"
        ' For Stato 3 only statoPresc changes. For Stato 2 the start and end dates both take the
        ' same date, and the executing doctor comes from cmbMedici.
        If Stato = 2 Then
            sql &= ",dataIniErog=@DataErog,dataFineErog=@DataErog,IdMedicoEsecutore=@IdMedico"
            ' With Qta 0 the row keeps a non-zero qtaErogata, or else takes qtaDaErogare, or else
            ' 1. For example, qtaErogata null and qtaDaErogare 3 gives 3, and both null gives 1.
            ' With Qta 2, qtaErogata becomes 2.
            sql &= IIf(Qta > 0, ",qtaErogata=@Qta", ",qtaErogata=(case when isnull(qtaErogata,0)=0 then isnull(qtaDaErogare,1) else qtaErogata end)")
            cmd.Parameters.AddWithValue("@DataErog", DataErog)
            cmd.Parameters.AddWithValue("@IdMedico", Val(cmbMedici.SelectedValue))
            cmd.Parameters.AddWithValue("@Qta", Qta)
        End If
        cmd.Parameters.AddWithValue("@statoPresc", Stato)
        ' Where is appended as raw SQL text, so callers build it from numbers or fixed conditions
        ' only.
        cmd.CommandText = sql & Where
        Try
            cn.Open()
            cmd.Connection = cn
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            Messaggi.Errore(ex.Message, "Attenzione!")
        Finally
            If cn.State = ConnectionState.Open Then cn.Close()
        End Try
        ' Reloaded in every case, so the grid shows the working table as it now is, changed or
        ' not.
        CaricaGrigliaPrestazioni()
    End Sub

    ''' <summary>Il dettaglio (@nre) prende stato, quantità, date e medico dalla tabella di lavoro: lo scrivono Salva e l'invio dell'erogato.</summary>
    Private Function SqlDettaglioDaLavoro() As String
        ' Copies the working table's state, quantity, dates and doctor into the archived detail
        ' rows with the same idDettaglio. It is limited to one nre, and every caller must add an
        ' @nre parameter. Working rows with no matching detail row change nothing.
        Return "Update RicetteErogateDett Set statoPresc=t.statoPresc,qtaErogata=t.qtaErogata,dataIniErog=t.dataIniErog,dataFineErog=t.dataFineErog,IdMedicoEsecutore=t.IdMedicoEsecutore" &
            " From RicetteErogateDett INNER JOIN [" & NomeTabellaTmp & "] as t ON RicetteErogateDett.idDettaglio=t.idDettaglio Where RicetteErogateDett.nre=@nre"
    End Function

    Private Function RigaSelezionata() As Long
        ' Returns 0 when no grid row has focus, and every caller treats 0 as no selection.
        If grdVista.GetFocusedDataRow Is Nothing Then Return 0
        Return CLng(grdVista.GetFocusedDataRow.Item("idDettaglio"))
    End Function

#End Region

#Region "Pulsanti"

    Private Sub btnAzzera_Click(sender As Object, e As EventArgs) Handles btnAzzera.Click
        AzzeraCampi()
    End Sub

    Private Sub btnSalvaRicetta_Click(sender As Object, e As EventArgs) Handles btnSalvaRicetta.Click
        ' With no prescription loaded there is nothing to save, so the click does nothing.
        If sRicetta.Nre Is Nothing OrElse sRicetta.Nre = "" Then Exit Sub
        Dim cn As New SqlConnection(GetConnectionString)
        Dim cmd As New SqlCommand
        Dim tr As SqlTransaction = Nothing
        Dim sql As String
        sql = "Update RicetteErogate Set IdMedicoEsecutore=@IdMedico,CodiceIDC9=@CodiceIDC9,codMedicoASL=@codMedicoASL,CodIstat=@CodIstat,NonACaricoSSN=@NonACaricoSSN,"
        sql &= "tipoErogazioneSpec=@tipoErogazioneSpec,classePriorita=@classePriorita,dataSpedizione=@dataSpedizione,statoProcesso=@statoProcesso"
        sql &= " Where nre=@nre And IdErogatore=@IdErogatore;"
        ' The header update and the detail copy run as one batch in a single transaction, so they
        ' are committed or rolled back together.
        sql &= SqlDettaglioDaLavoro()
        With cmd.Parameters
            ' An unselected combo falls back to the value loaded with the prescription, so saving
            ' without touching it keeps the stored doctor.
            .AddWithValue("@IdMedico", IIf(cmbMedici.SelectedIndex >= 0, Val(cmbMedici.SelectedValue), sRicetta.IdMedicoEsecutore))
            .AddWithValue("@CodiceIDC9", txtCodDiagnosiPrincipale.Text)
            .AddWithValue("@codMedicoASL", txtCodMedASL.Text)
            .AddWithValue("@CodIstat", txtCodIstat.Text)
            .AddWithValue("@NonACaricoSSN", chkNonACarico.Checked)
            ' Index 0 is stored as "", and any other item stores the first character of its text.
            ' This mirrors VisualizzaCampi, which maps "", "A", "P" and "D" to indexes 0 to 3.
            .AddWithValue("@tipoErogazioneSpec", IIf(cmbTipoErogazione.SelectedIndex > 0, Mid(cmbTipoErogazione.Text, 1, 1), ""))
            .AddWithValue("@classePriorita", txtClassePriorita.Text)
            ' An unset DateEdit (Date.MinValue) is saved as NULL rather than as that date.
            .AddWithValue("@dataSpedizione", IIf(txtDataSpedizione.DateTime = Date.MinValue, DBNull.Value, txtDataSpedizione.DateTime))
            .AddWithValue("@statoProcesso", IIf(cmbprocesso.SelectedIndex >= 0, Val(cmbprocesso.SelectedValue), Val(sRicetta.statoProcesso)))
            .AddWithValue("@nre", sRicetta.Nre)
            .AddWithValue("@IdErogatore", Struttura.IdStruttura)
        End With
        Try
            cn.Open()
            tr = cn.BeginTransaction
            cmd.Connection = cn
            cmd.Transaction = tr
            cmd.CommandText = sql
            cmd.ExecuteNonQuery()
            tr.Commit()
            Messaggi.Info("Ricetta salvata con successo", "Messaggio...")
        Catch ex As Exception
            ' tr is still Nothing if opening the connection failed, so there is no transaction to
            ' roll back.
            If tr IsNot Nothing Then tr.Rollback()
            Messaggi.Errore("Errore in fase di salvataggio ricetta." & vbCrLf & ex.Message, "Attenzione!")
        Finally
            If cn.State = ConnectionState.Open Then cn.Close()
        End Try
    End Sub

    Private Sub btnEliminaRicetta_Click(sender As Object, e As EventArgs) Handles btnEliminaRicetta.Click
        If sRicetta.Nre Is Nothing OrElse sRicetta.Nre = "" Then Exit Sub
        If Messaggi.SiNo("Attenzione! Sei sicuro di voler eliminare la ricetta " & sRicetta.Nre & "?", "Messaggio...", MessageBoxIcon.Question) = DialogResult.No Then Exit Sub
        Dim cn As New SqlConnection(GetConnectionString)
        ' The header delete is limited to this facility, but the detail delete matches nre alone.
        Dim cmd As New SqlCommand("DELETE FROM [RicetteErogate] WHERE Nre=@nre And IdErogatore=@IdErogatore;DELETE FROM [RicetteErogateDett] WHERE Nre=@nre;", cn)
        cmd.Parameters.AddWithValue("@nre", sRicetta.Nre)
        cmd.Parameters.AddWithValue("@IdErogatore", Struttura.IdStruttura)
        Try
            cn.Open()
            cmd.ExecuteNonQuery()
            cn.Close()
            ' After deletion the form is reset, which also empties the working table and the grid.
            AzzeraCampi()
        Catch ex As Exception
            Messaggi.Errore("Errore in fase di eliminazione ricetta." & vbCrLf & ex.Message, "Attenzione!")
        Finally
            If cn.State = ConnectionState.Open Then cn.Close()
        End Try
    End Sub

    Private Sub btnCercaRicette_Click(sender As Object, e As EventArgs) Handles btnCercaRicette.Click
        Dim querystr As String
        querystr = "SELECT RicetteErogate.Nre, RicetteErogate.CfAssistito, Pazienti.Nominativo, RicetteErogate.dataSpedizione, tabStatoProcesso.DescProcesso"
        querystr &= " FROM RicetteErogate LEFT JOIN Pazienti ON RicetteErogate.CfAssistito=Pazienti.CFPaziente"
        querystr &= " LEFT JOIN tabStatoProcesso ON RicetteErogate.statoProcesso=tabStatoProcesso.CodProcesso"
        ' The facility id goes into the text as a number through Val; only this facility's
        ' prescriptions are listed, newest shipping date first.
        querystr &= " WHERE RicetteErogate.IdErogatore=" & Val(Struttura.IdStruttura) & " ORDER BY RicetteErogate.dataSpedizione Desc"
        AddColumnsGridRicerca(0, "Nre", "Nre", 150)
        AddColumnsGridRicerca(1, "Cod.Fiscale", "CfAssistito", 150)
        AddColumnsGridRicerca(2, "Paziente", "Nominativo", 220)
        AddColumnsGridRicerca(3, "Data Spedizione", "dataSpedizione", 110, DevExpress.Utils.FormatType.DateTime)
        AddColumnsGridRicerca(4, "Stato", "DescProcesso", 200)
        frmGriglia.nomefileVisualizzazione = "lstRicette"
        frmGriglia.cnnGriglia = GetConnectionString()
        frmGriglia.queryGriglia = querystr
        frmGriglia.ShowDialog()
        ' A first cell of "0" is treated as no choice made in the search grid.
        If RigaGriglia(0).ToString <> "0" Then
            ' The Nre is split into a 5-character prefix and the rest. CaricaRicetta joins them
            ' back, so a 15-character Nre gives a 5-character prefix and a 10-character number.
            txtPrecodiceRicetta.Text = Mid(RigaGriglia(0).ToString, 1, 5)
            txtNumRicetta.Text = Mid(RigaGriglia(0).ToString, 6)
            CaricaRicetta()
        End If
    End Sub

    Private Sub btnCercaMedicoASL_Click(sender As Object, e As EventArgs) Handles btnCercaMedicoASL.Click
        Dim querystr As String
        ' Builds a 7-character code: CodMed padded to 6 digits plus ChkMed as one digit. For
        ' example, CodMed 42 and ChkMed 7 give "0000427". Doctors flagged Obsoleto are left out.
        querystr = "SELECT format(cast([CodMed] as integer),'000000')+format([ChkMed],'0') as CodiceMedico, Nominativo, CodFisc FROM MediciASL Where isnull(Obsoleto,0)=0"
        AddColumnsGridRicerca(0, "Codice", "CodiceMedico", 100)
        AddColumnsGridRicerca(1, "Nominativo", "Nominativo", 250)
        AddColumnsGridRicerca(2, "Cod.Fiscale", "CodFisc", 150)
        frmGriglia.nomefileVisualizzazione = "lstMediciASL"
        frmGriglia.cnnGriglia = GetConnectionString()
        frmGriglia.queryGriglia = querystr
        frmGriglia.ShowDialog()
        If RigaGriglia(0).ToString <> "0" Then txtCodMedASL.Text = RigaGriglia(0).ToString
    End Sub

    Private Sub btnBudget_Click(sender As Object, e As EventArgs) Handles btnBudget.Click
        Dim frm As New XfrmVisualizzaBudget
        frm.ShowDialog()
        ' The budget window is modal, so it is disposed as soon as it closes.
        frm.Dispose()
    End Sub

    Private Sub btnRicevuta_Click(sender As Object, e As EventArgs) Handles btnRicevuta.Click
        If sRicetta.Nre Is Nothing OrElse sRicetta.Nre = "" Then Exit Sub
        ' Only one fiscal-documents window may be open; if one already is, nothing new opens.
        If VerificaFormAperto("xfrmDocumentiFiscali") Then Exit Sub
        Dim frm As New xfrmDocumentiFiscali
        ' The window receives the current Nre and opens as a child of this form's MDI parent.
        frm.NreDaImportare = sRicetta.Nre
        m_ChildFormNumber += 1
        frm.MdiParent = Me.MdiParent
        frm.Show()
    End Sub

    Private Sub btnStampaPromemoria_Click(sender As Object, e As EventArgs) Handles btnStampaPromemoria.Click
        If sRicetta.Nre Is Nothing OrElse sRicetta.Nre = "" Then Exit Sub
        ' promemoria per il paziente: ricetta, esami e date di erogazione, stampato dalla griglia
        Dim link As New DevExpress.XtraPrinting.PrintableComponentLink(New DevExpress.XtraPrinting.PrintingSystem())
        link.Component = gridVista
        ' The three header strings fill the page header's left, centre and right slots: facility,
        ' title with Nre, and patient name.
        Dim pnfHF As DevExpress.XtraPrinting.PageHeaderFooter = TryCast(link.PageHeaderFooter, DevExpress.XtraPrinting.PageHeaderFooter)
        pnfHF.Header.Content.AddRange(New String() {Struttura.NomeStruttura, "Promemoria ricetta " & sRicetta.Nre, txtNominativoPaziente.Text})
        link.CreateDocument()
        link.ShowPreviewDialog()
    End Sub

    Private Sub chkNonACarico_Click(sender As Object, e As EventArgs) Handles chkNonACarico.Click
        ' Keeps sRicetta.ACaricoSSN in step with the box. Saving reads the box itself.
        sRicetta.ACaricoSSN = chkNonACarico.Checked
    End Sub

#End Region

#Region "Menu griglia"

    Private Sub mnuErogaDettaglio_Click(sender As Object, e As EventArgs) Handles mnuErogaDettaglio.Click
        Dim id As Long = RigaSelezionata()
        If id = 0 Then Exit Sub
        Dim frm As New frmSelezionaData
        If frm.ShowDialog() = DialogResult.OK Then
            ' The quantity prompt defaults to the row's current qtaErogata. Cancel or non-numeric
            ' input gives 0, which makes ImpostaErogazione use its fallback quantity.
            Dim qta As Integer = CInt(Val(InputBox("Quantità erogata", "Eroga con Dettaglio Dati", grdVista.GetFocusedDataRow.Item("qtaErogata").ToString)))
            ImpostaErogazione(" Where idDettaglio=" & id, 2, frm.txtData.DateTime, qta)
        End If
        frm.Dispose()
    End Sub

    Private Sub mnuErogaOggi_Click(sender As Object, e As EventArgs) Handles mnuErogaOggi.Click
        Dim id As Long = RigaSelezionata()
        If id = 0 Then Exit Sub
        ' Uses the shipping date on screen, not the system date, with quantity 0, so the fallback
        ' rule sets qtaErogata.
        ImpostaErogazione(" Where idDettaglio=" & id, 2, txtDataSpedizione.DateTime)
    End Sub

    Private Sub mnuErogaTuttoOggi_Click(sender As Object, e As EventArgs) Handles mnuErogaTuttoOggi.Click
        ' Every row still to erogate (statoPresc null or 1) is marked erogated with the shipping
        ' date.
        ImpostaErogazione(" Where isnull(statoPresc,1)=1", 2, txtDataSpedizione.DateTime)
    End Sub

    Private Sub mnuNonErogareZero_Click(sender As Object, e As EventArgs) Handles mnuNonErogareZero.Click
        ' Rows with a null or zero price get state 3; only statoPresc changes for them.
        ImpostaErogazione(" Where isnull(prezzo,0)=0", 3, Nothing)
    End Sub

    Private Sub mnuChiudiNonErogato_Click(sender As Object, e As EventArgs) Handles mnuChiudiNonErogato.Click
        If Messaggi.SiNo("Chiudere la ricetta come non erogata?", "Messaggio...", MessageBoxIcon.Question) = DialogResult.No Then Exit Sub
        ' Every row not already erogated, null state included, gets state 3.
        ImpostaErogazione(" Where isnull(statoPresc,1)<>2", 3, Nothing)
    End Sub

#End Region

#Region "Ricerche"

    Private Sub txtCodDiagnosiPrincipale_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles txtCodDiagnosiPrincipale.ButtonClick
        AddColumnsGridRicerca(0, "Codice", "codice", 100)
        AddColumnsGridRicerca(1, "Descrizione", "descrizione", 400)
        frmGriglia.nomefileVisualizzazione = "lstICD9"
        frmGriglia.cnnGriglia = GetConnectionString()
        frmGriglia.queryGriglia = "SELECT codice, descrizione FROM codici_ICD9"
        frmGriglia.ShowDialog()
        ' Both the code and its description come from the chosen grid row.
        If RigaGriglia(0).ToString <> "0" Then
            txtCodDiagnosiPrincipale.Text = RigaGriglia(0).ToString
            txtDiagnosi.Text = RigaGriglia(1).ToString
        End If
    End Sub

    Private Sub txtCodDiagnosiPrincipale_LostFocus(sender As Object, e As EventArgs) Handles txtCodDiagnosiPrincipale.LostFocus
        If txtCodDiagnosiPrincipale.Text.Trim <> "" Then
            ' The description is re-read from the code each time focus leaves, and a blank code
            ' clears it.
            txtDiagnosi.Text = LeggiDiagnosi(txtCodDiagnosiPrincipale.Text.Trim)
        Else
            txtDiagnosi.Text = ""
        End If
    End Sub

    Private Sub txtCodIstat_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles txtCodIstat.ButtonClick
        AddColumnsGridRicerca(0, "Cod.Istat", "CodIstat", 90)
        AddColumnsGridRicerca(1, "Comune", "Comune", 250)
        AddColumnsGridRicerca(2, "ASL", "codASL", 60)
        AddColumnsGridRicerca(3, "Denominazione ASL", "DenominazioneASL", 250)
        frmGriglia.nomefileVisualizzazione = "lstComuni"
        frmGriglia.cnnGriglia = GetConnectionString()
        frmGriglia.queryGriglia = "SELECT CodIstat, Comune, codASL, DenominazioneASL FROM Comuni"
        frmGriglia.ShowDialog()
        ' Only the ISTAT code is copied; the comune and ASL columns are for display only.
        If RigaGriglia(0).ToString <> "0" Then txtCodIstat.Text = RigaGriglia(0).ToString
    End Sub

#End Region

End Class
