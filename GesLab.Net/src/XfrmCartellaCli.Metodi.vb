Imports System.Data.SqlClient
Imports System.IO

Partial Public Class XfrmCartellaCli
    Inherits DevExpress.XtraEditors.XtraForm

#Region "Metodi Privati (paziente, griglie, documenti, barra strumenti)"

    ''' <summary>
    ''' Legge il paziente (per Id, o per codice fiscale quando Id è 0) in Paziente e nei campi anagrafici.
    ''' </summary>
    Private Sub Cerca_Paziente(ByVal Id As Long, ByVal CodFisc As String)
        ' A nonzero Id looks the patient up by idPaziente, and an Id of 0 looks them up by
        ' CFPaziente. Both use the single @Chiave parameter, boxed as a Long or a String to match
        ' the chosen column. For example, Cerca_Paziente(0, code) searches by code only.
        Dim sql As String = "Select * From Pazienti Where " & If(Id <> 0, "idPaziente=@Chiave", "CFPaziente=@Chiave")
        Try
            Using cn As New SqlConnection(GetConnectionString), cmd As New SqlCommand(sql, cn)
                cmd.Parameters.AddWithValue("@Chiave", If(Id <> 0, CObj(Id), CObj(CodFisc)))
                cn.Open()
                Using dr As SqlDataReader = cmd.ExecuteReader
                    ' When no row matches, the method returns with Paziente and every patient
                    ' field unchanged. txtCF then keeps its earlier text, which LeggiCartella's
                    ' image-path fallback reads next. Leaving through Exit Sub still disposes the
                    ' reader and the connection.
                    If Not dr.Read Then Exit Sub
                    With Paziente
                        .IdPaziente = dr("idPaziente")
                        .Nominativo = ValoreCampo(Of String).Value(dr("Nominativo"), "")
                        .Indirizzo = ValoreCampo(Of String).Value(dr("Indirizzo"), "")
                        .Cap = ValoreCampo(Of String).Value(dr("Cap"), "")
                        .Localita = ValoreCampo(Of String).Value(dr("Localita"), "")
                        .Pr = ValoreCampo(Of String).Value(dr("Provincia"), "")
                        .CodFisc = ValoreCampo(Of String).Value(dr("CFPaziente"), "")
                        .Telefono = ValoreCampo(Of String).Value(dr("Telefono"), "")
                        .DataNascita = ValoreCampo(Of Date).Value(dr("DataNascita"), Nothing)
                        lblIdPaziente.Text = .IdPaziente.ToString
                        txtPaziente.Text = .Nominativo
                        txtIndirizzo.Text = .Indirizzo
                        txtCap.Text = .Cap
                        txtLocalita.Text = .Localita
                        txtPr.Text = .Pr
                        txtCF.Text = .CodFisc
                        txtTelefono.Text = .Telefono
                        txtDataNascita.EditValue = If(.DataNascita = Nothing, Nothing, CObj(.DataNascita))
                    End With
                End Using
            End Using
        Catch ex As Exception
            ' The error is shown and then swallowed. Fields assigned before the failure keep their
            ' new values, and the caller carries on.
            Messaggi.Errore(ex.Message, "Attenzione!")
        End Try
    End Sub

    Private Function CaricaTabella(ByVal sql As String) As DataTable
        Dim dt As New DataTable
        Using da As New SqlDataAdapter(sql, GetConnectionString)
            da.SelectCommand.Parameters.AddWithValue("@IdTesta", Val(lblId.Text))
            da.Fill(dt)
        End Using
        Return dt
    End Function

    ''' <summary>
    ''' Prestazioni della cartella visualizzata (tabella di lavoro copiata da CartellaClinica_Prestazioni), con i medici.
    ''' </summary>
    Private Sub CaricaGrigliaPrestazioni()
        Try
            ' TotaleRigo is price times quantity, so 12.50 × 2 gives 25.00. The left joins keep
            ' rows that have no matching doctor and leave the doctor names null. With
            ' chkPrestazioni checked, only rows whose TipoPrestazione is 0 or null are listed.
            grdPrestazioni.DataSource = CaricaTabella("Select P.*, P.Nre As NumDocumento, P.prezzoprestazione*P.qtaErogata As TotaleRigo, R.Nominativo As MedicoRichiedente, E.Nominativo As MedicoEsecutore," &
                " (case P.TipoDocumento when 1 then 'Ricetta' when 2 then 'Preventivo' else '' end) As DescDocumento" &
                " From [" & _nomeTabellaPrestazioniTmp & "] P Left Join MediciStruttura R On R.idMedico=P.IdMedicoRichiedente Left Join MediciStruttura E On E.idMedico=P.IdMedicoEsecutore" &
                If(chkPrestazioni.Checked, " Where isnull(P.TipoPrestazione,0)=0", "") & " Order By P.idProg")
        Catch ex As Exception
            Messaggi.Errore(ex.Message, "Attenzione!")
        End Try
    End Sub

    ''' <summary>
    ''' Incassi della cartella visualizzata (tabella di lavoro copiata da CartellaClinica_Pagamenti).
    ''' </summary>
    Private Sub CaricaGrigliaIncassi()
        Try
            ' Payments are sorted by date. A payment with no matching doctor still appears, with a
            ' null Medico.
            grdPagamenti.DataSource = CaricaTabella("Select P.*, M.Nominativo As Medico From [" & _nomeTabellaIncassiTmp & "] P Left Join MediciStruttura M On M.idMedico=P.IdMedicoEsecutore" &
                " Order By P.dataPagamento")
        Catch ex As Exception
            Messaggi.Errore(ex.Message, "Attenzione!")
        End Try
    End Sub

    ''' <summary>
    ''' Elenca in ListView1 i documenti della cartella (cartella in txtPercorso).
    ''' </summary>
    Private Sub ImpostaExplorer()
        ListView1.Items.Clear()
        ' The list is cleared first, so a blank or missing folder leaves it empty instead of
        ' showing the previous record's files. Only files directly in the folder are listed, not
        ' those in subfolders. Each item shows the file name, and its Tag holds the full path.
        If txtPercorso.Text = "" OrElse Not Directory.Exists(txtPercorso.Text) Then Exit Sub
        For Each NomeFile As String In Directory.GetFiles(txtPercorso.Text)
            ListView1.Items.Add(Path.GetFileName(NomeFile)).Tag = NomeFile
        Next
    End Sub

    ''' <summary>
    ''' Ogni carattere abilita (1) o disabilita (0) un pulsante, nell'ordine della barra.
    ''' </summary>
    Private Sub SystemaToolBar(ByVal Posizione As String)
        ' The array order must match the characters of Posizione. For example, "001100000" enables
        ' only Salva and Annulla. Mid returns an empty string past the end of the string, so a
        ' shorter string disables the remaining buttons.
        Dim Pulsanti() As ToolStripButton = {btnNuovo, btnModifica, btnSalva, btnAnnulla, btnElimina, btnElenco, btnScorriIndietro, btnScorriAvanti, btnChiudi}
        For i As Integer = 0 To Pulsanti.Length - 1
            Pulsanti(i).Enabled = (Mid(Posizione, i + 1, 1) = "1")
        Next
        ' prestazioni da ricette/preventivi, incassi ed estratto: con una cartella visualizzata, nuova o in modifica
        Dim Scheda As Boolean = (Mid(Posizione, 2, 2) <> "00")
        mnuAggiungiIncasso.Enabled = Scheda : mnuEliminaIncasso.Enabled = Scheda : btnStampaEstratto.Enabled = Scheda
        btnLoadRicetta.Enabled = Scheda : btnLoadPreventivi.Enabled = Scheda
    End Sub

    ''' <summary>
    ''' Flag True blocca i campi (sola lettura), False li rende modificabili.
    ''' </summary>
    Private Sub AbilitaDisabilitaCampi(ByVal Flag As Boolean)
        ' The helper is created on first use and then reused for the life of the form.
        If mAbilitaDisabilita Is Nothing Then mAbilitaDisabilita = New AbilitaDisabilitaControlli
        mAbilitaDisabilita.AbilitaDisabilitaTextBoxDev(Me, Flag)
        mAbilitaDisabilita.AbilitaDisabilitaCheckDEV(Me, Not Flag)
    End Sub

    Private Sub AbblencaCampi()
        If mPulisciControlli Is Nothing Then mPulisciControlli = New SvuotaControlli
        mPulisciControlli.SvuotaControlliDev(Me)
        ' Both ids are reset to "0", so the grid reloads below pass 0 as @IdTesta. The reloads
        ' come after SvuotaTmp so the grids show the working tables as SvuotaTmp leaves them, not
        ' the previous record's rows.
        lblId.Text = "0"
        lblIdPaziente.Text = "0"
        SvuotaTmp()
        CaricaGrigliaPrestazioni()
        CaricaGrigliaIncassi()
        ListView1.Items.Clear()
    End Sub

#End Region

End Class
