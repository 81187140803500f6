Imports System.Data.SqlClient
Imports Media.Base.Framework

Partial Class XfrmGiornata
    Inherits DevExpress.XtraEditors.XtraForm

#Region "Metodi Privati"

    ''' <summary>Stanze attive, testi e tipo di numerazione (EC_Configurazione).</summary>
    Private Sub LeggiConfigurazione()
        ' The arrays are reallocated before the query, so every room starts with no phrases and
        ' zero counters. Valid indexes are 1 to 6 for rooms and 1 to 3 for phrases; index 0 is
        ' never used. If no configuration row is found, each room label falls back to "Stanza n".
        Dim cn As New SqlConnection(GetConnectionString)
        ReDim TestoStanze(6, 3)
        ReDim Numerazione(6, 2)
        ReDim NumerazionePersonalizzata(6)
        ' The numbering type resets to 0, so the single-numbering panel stays hidden unless the
        ' configuration row sets it to 1.
        TipoNumerazione = 0
        Try
            cn.Open()
            ' Only the first row is read, and the query has no Order By.
            Dim dr As SqlDataReader = New SqlCommand("Select Top 1 * From EC_Configurazione", cn).ExecuteReader
            ' Rooms default to inactive, so when no configuration row exists, all room controls
            ' are hidden below.
            Dim Attiva(6) As Boolean
            If dr.Read Then
                TipoNumerazione = ValoreCampo(Of Integer).Value(dr("TipoNumerazione"), 0)
                For i As Integer = 1 To 6
                    Attiva(i) = ValoreCampo(Of Boolean).Value(dr("Stanza" & i), False)
                    For f As Integer = 1 To 3
                        ' Column names are built from the room and phrase numbers; for example,
                        ' room 3 phrase 2 reads Stanza3Frase2. In this file only phrase 1 is
                        ' displayed.
                        TestoStanze(i, f) = ValoreCampo(Of String).Value(dr("Stanza" & i & "Frase" & f), "")
                    Next
                Next
            End If
            dr.Close()
            For i As Integer = 1 To 6
                ' Controls.Find searches nested containers, and (0) throws if a control is
                ' missing; the Catch below reports that error. An empty phrase 1 for room 2 shows
                ' "Stanza 2".
                grpAvanzamento.Controls.Find("lblStanza" & i, True)(0).Text = IIf(TestoStanze(i, 1) <> "", TestoStanze(i, 1), "Stanza " & i)
                ' Each room has four controls named by prefix plus room number, such as
                ' btnAvanza4, and all four follow that room's active flag.
                For Each Nome As String In New String() {"lblStanza", "lblNumProg", "lblUltimoNum", "btnAvanza"}
                    grpAvanzamento.Controls.Find(Nome & i, True)(0).Visible = Attiva(i)
                Next
            Next
            pnlSingola.Visible = (TipoNumerazione = 1)
        Catch ex As Exception
            Messaggi.Errore(ex.Message, "Attenzione!")
        Finally
            ' Runs whether or not Open succeeded, closing only a connection that actually opened.
            If cn.State = ConnectionState.Open Then cn.Close()
        End Try
    End Sub

    ''' <summary>Numeri prenotati e serviti della giornata per stanza (EC_Numerazione).</summary>
    Private Sub LeggiNumerazione()
        Dim cn As New SqlConnection(GetConnectionString)
        Dim cmd As New SqlCommand("Select * From EC_Numerazione Where Anno=@Anno And GiornoAnno=@GiornoAnno", cn)
        ' A day is identified by year plus day of year; for example, 1 February is day 32. The
        ' value is also kept in the GiornoAnno field.
        GiornoAnno = Date.Today.DayOfYear
        cmd.Parameters.AddWithValue("@Anno", Date.Today.Year)
        cmd.Parameters.AddWithValue("@GiornoAnno", GiornoAnno)
        ' Both ReDims belong to the single-line If, so the arrays are allocated here only when
        ' LeggiConfigurazione has not run yet.
        If Numerazione Is Nothing Then ReDim Numerazione(6, 2) : ReDim NumerazionePersonalizzata(6)
        Try
            cn.Open()
            Dim dr As SqlDataReader = cmd.ExecuteReader
            ' When today has no row, Letta is False and every counter shows 0. A new day therefore
            ' starts from zero without touching older rows.
            Dim Letta As Boolean = dr.Read
            For i As Integer = 1 To 6
                ' Column 1 holds the booked count and column 2 the served count for room i.
                Numerazione(i, 1) = If(Letta, ValoreCampo(Of Integer).Value(dr("Stanza" & i & "Prenotati"), 0), 0)
                Numerazione(i, 2) = If(Letta, ValoreCampo(Of Integer).Value(dr("Stanza" & i & "Serviti"), 0), 0)
                NumerazionePersonalizzata(i) = If(Letta, ValoreCampo(Of String).Value(dr("Stanza" & i & "Personalizzato"), ""), "")
                grpAvanzamento.Controls.Find("lblNumProg" & i, True)(0).Text = Numerazione(i, 1).ToString
                ' A non-empty custom text replaces the served number on the last-number label.
                grpAvanzamento.Controls.Find("lblUltimoNum" & i, True)(0).Text = IIf(NumerazionePersonalizzata(i) <> "", NumerazionePersonalizzata(i), Numerazione(i, 2).ToString)
            Next
            ' The If operator evaluates only the chosen branch, so dr is not read when no row was
            ' returned.
            lblNumProgUnica.Text = If(Letta, ValoreCampo(Of Integer).Value(dr("NumPrenotatiUnico"), 0), 0).ToString
            lblUltimoNumUnica.Text = If(Letta, ValoreCampo(Of Integer).Value(dr("NumServitiUnico"), 0), 0).ToString
            dr.Close()
        Catch ex As Exception
        Finally
            If cn.State = ConnectionState.Open Then cn.Close()
        End Try
    End Sub

    ''' <summary>Chiama il paziente successivo nella stanza (numero servito + 1).</summary>
    Private Sub AvanzaStanza(ByVal Stanza As Integer)
        Dim cn As New SqlConnection(GetConnectionString)
        ' The room number is an Integer, so the column name is one of Stanza1Serviti to
        ' Stanza6Serviti.
        Dim Campo As String = "Stanza" & Stanza & "Serviti"
        ' With single numbering, the shared counter NumServitiUnico is incremented in the same
        ' statement. The empty string marks the per-room-only case for the Insert columns below.
        Dim Unico As String = IIf(TipoNumerazione = 1, ",NumServitiUnico=isnull(NumServitiUnico,0)+1", "")
        ' The batch updates today's row. If @@ROWCOUNT is 0, no row exists for today, so it
        ' inserts one with the counters set to 1. A NULL counter becomes isnull(NULL,0)+1 = 1.
        Dim cmd As New SqlCommand("Update EC_Numerazione Set " & Campo & "=isnull(" & Campo & ",0)+1" & Unico & " Where Anno=@Anno And GiornoAnno=@GiornoAnno;" &
                                  "If @@ROWCOUNT=0 Insert Into EC_Numerazione(Anno,GiornoAnno," & Campo & IIf(Unico <> "", ",NumServitiUnico", "") & ") Values(@Anno,@GiornoAnno,1" & IIf(Unico <> "", ",1", "") & ");", cn)
        cmd.Parameters.AddWithValue("@Anno", Date.Today.Year)
        cmd.Parameters.AddWithValue("@GiornoAnno", Date.Today.DayOfYear)
        Try
            cn.Open()
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            Messaggi.Errore(ex.Message, "Attenzione!")
        Finally
            If cn.State = ConnectionState.Open Then cn.Close()
        End Try
        ' Called outside the Try, so the labels are re-read from the database even after a failed
        ' update.
        LeggiNumerazione()
    End Sub

    Private Sub CaricaAppuntamenti()
        Dim sql As String
        sql = "Select Appuntamenti.ID, Appuntamenti.StartTime As Ora, Appuntamenti.Soggetto As Paziente, MediciStruttura.Nominativo As Medico, Appuntamenti.Descrizione,"
        sql &= " Appuntamenti.EndTime, Appuntamenti.Location, Appuntamenti.ContactInfo, Appuntamenti.Label, Appuntamenti.Status, Appuntamenti.IdPaziente, Appuntamenti.CodiceAccesso"
        sql &= " From Appuntamenti Left Join MediciStruttura On Appuntamenti.UserId=MediciStruttura.idMedico"
        ' The range runs from midnight of the chosen date up to, but not including, the next
        ' midnight. For 10 March it covers 10 March 00:00 to 11 March 00:00.
        sql &= " Where Appuntamenti.StartTime>=@Dal And Appuntamenti.StartTime<@Al"
        ' Although the join is a Left Join, this filter excludes appointments with no matching
        ' MediciStruttura row whenever a facility is set.
        If Struttura.IdStruttura <> 0 Then sql &= " And MediciStruttura.IdStruttura=@IdStruttura"
        ' Restricts the list to the user's own appointments only when "all doctors" is unchecked
        ' and the user has a doctor id.
        If Not chkAllMedici.Checked And Utente.IdMedico > 0 Then sql &= " And Appuntamenti.UserId=@IdMedico"
        sql &= " Order By Appuntamenti.StartTime"
        Try
            Dim dt As New DataTable
            Using da As New SqlDataAdapter(sql, GetConnectionString)
                da.SelectCommand.Parameters.AddWithValue("@Dal", dtAppuntamento.DateTime.Date)
                da.SelectCommand.Parameters.AddWithValue("@Al", dtAppuntamento.DateTime.Date.AddDays(1))
                ' All four parameters are added every time, while the text references only those
                ' whose filters were appended above.
                da.SelectCommand.Parameters.AddWithValue("@IdStruttura", Struttura.IdStruttura)
                da.SelectCommand.Parameters.AddWithValue("@IdMedico", Utente.IdMedico)
                da.Fill(dt)
            End Using
            gridVista.DataSource = dt
        Catch ex As Exception
            Messaggi.Errore(ex.Message, "Attenzione!")
        End Try
        ' Runs even after a load error, so the detail area always matches the focused row or is
        ' cleared.
        MostraDettaglio()
    End Sub

    ''' <summary>Dettaglio dell'appuntamento selezionato: paziente, ricetta con i suoi esami, saldo della cartella.</summary>
    Private Sub MostraDettaglio()
        Dim r As DataRow = grdVista.GetFocusedDataRow
        ' Every field is cleared first, so data from a previous selection does not remain when a
        ' later query finds nothing.
        For Each c As Control In New Control() {txPaziente, txtCFPaziente, txDataNascita, txContatto, txtContattoTel, txOraInizio, txOraFine, txMedico,
                                                txTipoAppuntamento, txDescrizione, txtCodiceAccesso, txNumRicetta, txtSaldo}
            c.Text = ""
        Next
        chkReferto.Checked = False
        gridDettaglio.DataSource = Nothing
        If r Is Nothing Then Exit Sub
        txPaziente.Text = r("Paziente").ToString
        txMedico.Text = r("Medico").ToString
        txDescrizione.Text = r("Descrizione").ToString
        txContatto.Text = r("ContactInfo").ToString
        txOraInizio.Text = CDate(r("Ora")).ToString("HH:mm")
        If Not IsDBNull(r("EndTime")) Then txOraFine.Text = CDate(r("EndTime")).ToString("HH:mm")
        txTipoAppuntamento.Text = r("Label").ToString
        txtCodiceAccesso.Text = r("CodiceAccesso").ToString
        ' A Status of 0 or a missing value shows "NON Presente"; any other value shows "Presente".
        lblFlag.Text = IIf(ValoreCampo(Of Integer).Value(r("Status"), 0) = 0, "NON Presente", "Presente")
        Dim cn As New SqlConnection(GetConnectionString)
        Try
            cn.Open()
            ' Finds the patient by id. When the id is 0, it falls back to the fiscal code stored
            ' in the appointment's Location column.
            Dim cmd As New SqlCommand("Select CFPaziente, DataNascita, Telefono From Pazienti Where idPaziente=@IdPaziente Or (isnull(@IdPaziente,0)=0 And CFPaziente=@CF)", cn)
            cmd.Parameters.AddWithValue("@IdPaziente", ValoreCampo(Of Integer).Value(r("IdPaziente"), 0))
            cmd.Parameters.AddWithValue("@CF", r("Location").ToString)
            Dim dr As SqlDataReader = cmd.ExecuteReader
            If dr.Read Then
                txtCFPaziente.Text = ValoreCampo(Of String).Value(dr("CFPaziente"), "")
                If Not IsDBNull(dr("DataNascita")) Then txDataNascita.Text = CDate(dr("DataNascita")).ToShortDateString
                txtContattoTel.Text = ValoreCampo(Of String).Value(dr("Telefono"), "")
            End If
            dr.Close()
            ' la ricetta indicata nell'appuntamento, altrimenti l'ultima del paziente
            cmd = New SqlCommand("Select Top 1 Nre, isnull(EmessoReferto,0) From RicetteErogate Where Nre=@Nre Or CfAssistito=@CF Order By (case when Nre=@Nre then 0 else 1 end), dataSpedizione Desc", cn)
            ' The appointment's ContactInfo is treated as the prescription number. An exact match
            ' sorts first; otherwise the patient's most recent prescription by dataSpedizione is
            ' used.
            cmd.Parameters.AddWithValue("@Nre", r("ContactInfo").ToString)
            cmd.Parameters.AddWithValue("@CF", txtCFPaziente.Text)
            dr = cmd.ExecuteReader
            If dr.Read Then
                txNumRicetta.Text = dr(0).ToString
                ' A NULL EmessoReferto is turned into 0 by isnull, so the box stays unchecked.
                chkReferto.Checked = CBool(dr(1))
            End If
            dr.Close()
            Dim dt As New DataTable
            ' A statoPresc of 1 shows "da Erogare" and 2 shows "Erogata"; any other value,
            ' including NULL, shows "non Erogata".
            Dim da As New SqlDataAdapter("SELECT idDettaglio, codCatalogoErog as codiceesame, descrProdPrestErog as descesame, qtaErogata," &
                "(case when statoPresc=1 then 'Prescrizione da Erogare' else case when statoPresc=2 then 'Prescrizione Erogata' else 'Prescrizione non Erogata' end end) as statoDesc" &
                " FROM RicetteErogateDett Where nre=@Nre", cn)
            da.SelectCommand.Parameters.AddWithValue("@Nre", txNumRicetta.Text)
            da.Fill(dt)
            gridDettaglio.DataSource = dt
            ' saldo della cartella clinica: prestazioni erogate meno incassi
            cmd = New SqlCommand("Select isnull((Select sum(P.prezzoprestazione*P.qtaErogata) From CartellaClinica_Prestazioni P INNER JOIN CartellaClinica_Anagrafica A ON A.idProg=P.IdTesta Where A.CFPaziente=@CF And isnull(P.TipoPrestazione,0)=1),0)" &
                                 "-isnull((Select sum(I.importo) From CartellaClinica_Pagamenti I INNER JOIN CartellaClinica_Anagrafica A ON A.idProg=I.IdTesta Where A.CFPaziente=@CF),0)", cn)
            ' Only services with TipoPrestazione 1 count toward the balance. For example, 2
            ' services at 50 minus payments of 30 gives 70. Each sum defaults to 0, so a patient
            ' with no payments shows the full total.
            cmd.Parameters.AddWithValue("@CF", txtCFPaziente.Text)
            ' Uses two decimals, digit grouping, and a minus sign instead of parentheses when
            ' payments exceed services.
            txtSaldo.Text = FormatCurrency(ValoreCampo(Of Decimal).Value(cmd.ExecuteScalar, 0), 2, TriState.False, TriState.False, TriState.True)
        Catch ex As Exception
            Messaggi.Errore(ex.Message, "Attenzione!")
        Finally
            If cn.State = ConnectionState.Open Then cn.Close()
        End Try
    End Sub

    Private Sub ApriFiglio(ByVal Figlio As Form)
        ' The child counter is shared with FormClosing, where it is decremented and Struttura is
        ' reset once it reaches 0.
        m_ChildFormNumber += 1
        Figlio.MdiParent = Me.MdiParent
        Figlio.Show()
    End Sub

#End Region

#Region "Form e pulsanti"

    Private Sub XfrmGiornata_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Top = 0
        Me.Left = 0
        ' If the connection test fails, the form closes before any data is loaded or the timer
        ' starts.
        If Not TestConnessione() Then Me.Close() : Exit Sub
        dtAppuntamento.DateTime = Date.Today
        chkAllMedici.Checked = (Utente.IdMedico = 0)
        ' Order matters. LeggiConfigurazione reallocates and zeroes the counter arrays,
        ' LeggiNumerazione then fills them, and the timer is enabled only after both have run.
        LeggiConfigurazione()
        LeggiNumerazione()
        CaricaAppuntamenti()
        Timer1.Enabled = True
    End Sub

    Private Sub XfrmGiornata_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' The timer stops first, so no tick calls LeggiNumerazione while the form is closing.
        Timer1.Enabled = False
        ' When the whole MDI parent is closing, the counter and Struttura are left unchanged.
        If e.CloseReason <> CloseReason.MdiFormClosing Then
            m_ChildFormNumber -= 1
            If m_ChildFormNumber = 0 Then Struttura = New strStruttura
        End If
    End Sub

    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        ' Each tick re-reads today's counters, picking up changes to EC_Numerazione made outside
        ' this form.
        LeggiNumerazione()
    End Sub

    Private Sub btnFiltra_Click(sender As Object, e As EventArgs) Handles btnFiltra.Click
        CaricaAppuntamenti()
    End Sub

    Private Sub chkAllMedici_CheckedChanged(sender As Object, e As EventArgs) Handles chkAllMedici.CheckedChanged
        ' The Visible check decides whether setting Checked from code, as in Load, also reloads
        ' the list.
        If Me.Visible Then CaricaAppuntamenti()
    End Sub

    Private Sub gridVista_Click(sender As Object, e As EventArgs) Handles gridVista.Click
        MostraDettaglio()
    End Sub

    Private Sub btnAvanza1_Click(sender As Object, e As EventArgs) Handles btnAvanza1.Click
        ' Each of the six buttons advances the room with the same number.
        AvanzaStanza(1)
    End Sub

    Private Sub btnAvanza2_Click(sender As Object, e As EventArgs) Handles btnAvanza2.Click
        AvanzaStanza(2)
    End Sub

    Private Sub btnAvanza3_Click(sender As Object, e As EventArgs) Handles btnAvanza3.Click
        AvanzaStanza(3)
    End Sub

    Private Sub btnAvanza4_Click(sender As Object, e As EventArgs) Handles btnAvanza4.Click
        AvanzaStanza(4)
    End Sub

    Private Sub btnAvanza5_Click(sender As Object, e As EventArgs) Handles btnAvanza5.Click
        AvanzaStanza(5)
    End Sub

    Private Sub btnAvanza6_Click(sender As Object, e As EventArgs) Handles btnAvanza6.Click
        AvanzaStanza(6)
    End Sub

    Private Sub btnCartella_Click(sender As Object, e As EventArgs) Handles btnCartella.Click
        ' Needs the fiscal code found by MostraDettaglio; with none, nothing opens.
        If txtCFPaziente.Text = "" Then Exit Sub
        If VerificaFormAperto("XfrmCartellaCli") Then
            Messaggi.Avviso("La cartella clinica è già aperta", "Avviso...")
            Exit Sub
        End If
        Dim frm As New XfrmCartellaCli
        frm.sCFPaziente = txtCFPaziente.Text
        ApriFiglio(frm)
    End Sub

    Private Sub btnCreaReferto_Click(sender As Object, e As EventArgs) Handles btnCreaReferto.Click
        If VerificaFormAperto("XfrmReferto") Then
            Messaggi.Avviso("La gestione referti è già aperta", "Avviso...")
            Exit Sub
        End If
        Dim frm As New XfrmReferto
        Dim r As DataRow = grdVista.GetFocusedDataRow
        ' The patient id is passed only when a row is focused, and the prescription number only
        ' when one was found.
        If r IsNot Nothing Then frm.impostaIdPaziente = ValoreCampo(Of Integer).Value(r("IdPaziente"), 0)
        If txNumRicetta.Text <> "" Then frm.impostaNre = txNumRicetta.Text
        ApriFiglio(frm)
    End Sub

    Private Sub btnEsci_Click(sender As Object, e As EventArgs) Handles btnEsci.Click
        Me.Close()
    End Sub

#End Region

End Class
