' Loads and manages the report form. On load it checks the connection, may load the facility,
' copies the detail rows of the current prescription (NRE) into the form's temporary table, and
' shows them in the grid along with the diagnosis. Doctor and patient are picked through search
' dialogs, and each pick comes back in RigaGriglia(0). The chosen values feed later queries: the
' doctor Tag filters the copied rows, and, together with the patient tax code and three
' classification Tags, selects an unsent report in Cerca_Referto. Load calls CreaTmpTab before
' CaricaDatiRicetta, which deletes from and fills NomeTabellaTmp. On close the table is dropped
' and a shared child-form counter is decremented.
Imports DevExpress.XtraRichEdit
Imports DevExpress.XtraRichEdit.API.Native
Imports Media.Base.Framework

Partial Public Class XfrmReferto
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Setting the patient id raises queryChanged. Code in this file that assigns _IdPaziente
    ''' directly, such as Cerca_Record and the patient clear button, does not raise it.
    ''' </summary>
    Public Property impostaIdPaziente As Integer
        Get
            Return _IdPaziente
        End Get
        Set(value As Integer)
            _IdPaziente = value
            RaiseEvent queryChanged(Me, New EventArgs())
        End Set
    End Property

    ''' <summary>
    ''' A value set here before the form loads makes Load switch FormAutomatico on; if it is left as
    ''' Nothing, Load turns it into an empty string.
    ''' </summary>
    Public Property impostaNre As String
        Get
            Return _NRE
        End Get
        Set(value As String)
            _NRE = value
            RaiseEvent queryChanged(Me, New EventArgs())
        End Set
    End Property

    Private Sub XfrmReferto_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Close only queues the form to close, so Load returns at once after a failed
        ' connection test.
        If TestConnessione() = False Then
            Close()
            Exit Sub
        End If

        ' VB And evaluates both sides. The facility is reloaded only for a user with a nonzero
        ' company id and TipoUtente 2; otherwise the current Struttura supplies the title.
        If Utente.IdAzienda <> 0 And Utente.TipoUtente = 2 Then
            Leggi_Struttura(Utente.IdAzienda)
        End If

        Text = "Gestione Referti - Azienda: " & Struttura.NomeStruttura

        CreaTmpTab()
        gridVista.ContextMenuStrip = mnuGriglia

        ' After this branch _NRE is never Nothing, so CaricaDatiRicetta always adds its insert
        ' step. With an empty NRE, the insert matches only rows whose nre is empty.
        If _NRE IsNot Nothing Then
            FormAutomatico = True
        Else
            _NRE = ""
        End If

        dtEmissioneDA.DateTime = DateTime.Now

        CaricaDatiRicetta()
    End Sub

    ''' <summary>
    ''' Runs two independent reads: the temporary-table rows go to the grid, then the diagnosis for
    ''' _NRE fills the diagnosis boxes. A failure in the first read is reported, and the second
    ''' still runs.
    ''' </summary>
    Private Sub CaricaGrigliaPrestazioni()
        Dim cnn As SqlClient.SqlConnection = New SqlClient.SqlConnection(GetConnectionString)
        Dim cmd As SqlClient.SqlCommand = New SqlClient.SqlCommand
        Dim rd As SqlClient.SqlDataReader
        Dim sql As String = ""

        ' The CASE turns statoPresc into a label: 1 gives 'Prescrizione da Erogare', 2 gives
        ' 'Prescrizione Erogata', and any other value, NULL included, gives 'Prescrizione non
        ' Erogata'.
        sql = "SELECT idDettaglio, codCatalogoErog as codiceesame, descrProdPrestErog as descesame,qtaErogata, prezzo, statoPresc,(case when statoPresc=1 then 'Prescrizione da Erogare' else case when statoPresc=2 then 'Prescrizione Erogata' else 'Prescrizione non Erogata' end end) as statoDesc,[dataIniErog],[dataFineErog] "
        sql = sql & " FROM [" & NomeTabellaTmp & "]"

        txtNRE.Text = _NRE

        Try
            Dim dst As New DataSet
            ' Fill opens and closes a closed connection by itself, so cnn is closed again by the
            ' time the diagnosis query opens it below.
            Dim dta As New SqlClient.SqlDataAdapter(sql, cnn)
            dta.Fill(dst, "griglia")
            gridVista.DataSource = dst.Tables("griglia")
        Catch ex As Exception
            Messaggi.Errore(ex.Message, "Attenzione!")
        End Try

        Try

            With cnn
                .Open()

                sql = "Select RicetteErogate.CodiceIDC9, codici_ICD9.Descrizione From RicetteErogate INNER Join codici_ICD9 On RicetteErogate.CodiceIDC9 = codici_ICD9.codice"

                sql = sql & " Where RicetteErogate.nre=@nre"

                cmd.Connection = cnn
                cmd.CommandType = CommandType.Text
                cmd.CommandText = sql
                ' If(_NRE, "") passes an empty string when the NRE is Nothing.
                cmd.Parameters.AddWithValue("@nre", If(_NRE, ""))

                ' The reader is not closed explicitly; closing cnn in Finally ends it.
                rd = cmd.ExecuteReader

                ' If the prescription has several diagnosis rows, the last one read stays on
                ' screen. Tag holds the ICD9 code, the two text fields bridator description.
                Do While rd.Read
                    txtDiagnosi.Tag = rd.Item("CodiceIDC9")
                    txtDiagnosi.Text = rd.Item("Descrizione").ToString()
                    txtDescDiagnosi.Text = rd.Item("Descrizione").ToString()
                Loop
            End With
        Catch ex As Exception
            Messaggi.Errore(ex.Message, "Attenzione!")
        Finally
            cnn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds the temporary table for the current NRE in one batch, delete then insert-select. It
    ''' then always reloads the grid, even if the batch failed, so the grid shows whatever the table
    ''' holds.
    ''' </summary>
    Private Sub CaricaDatiRicetta()

        Dim cnn As SqlClient.SqlConnection = New SqlClient.SqlConnection(GetConnectionString)
        Dim cmd As SqlClient.SqlCommand = New SqlClient.SqlCommand
        Dim sql As String = ""

        Try
            With cnn
                .Open()

                sql = "Delete From [" & NomeTabellaTmp & "];"

                If Not IsNothing(_NRE) Then
                    sql = sql & "Insert Into [" & NomeTabellaTmp & "] ("
                    sql = sql & " [idDettaglio],[Nre],[statoPresc],[codProdPrestErog],[descrProdPrestErog],[codbranca],[prezzo],[qtaErogata],[qtaDaErogare],[dataIniErog],"
                    sql = sql & " [dataFineErog],[prezzoRimborso],[codPresidio],[codReparto],[codCatalogoPrescr],[tipoAcceso],[codNomenclNaz],[codCatalogoErog],[IdMedicoEsecutore],"
                    sql = sql & " [garanziaTempiMax],[dataPrenotazione],[numeroNota],[flagErog],[codiceIDC9],[TipoVisita])"
                    ' Single quotes in the NRE are doubled because it is inlined as a SQL literal:
                    ' an NRE of AB'1 becomes 'AB''1'.
                    sql = sql & " Select [idDettaglio],'" & Replace(_NRE, "'", "''") & "',[statoPresc],[codProdPrestErog],[descrProdPrestErog],[codbranca],[prezzo],[qtaErogata],[qtaDaErogare],[dataIniErog],"
                    ' A null executing doctor is stored as 0 in the temporary table.
                    sql = sql & " [dataFineErog],[prezzoRimborso],[codPresidio],[codReparto],[codCatalogoPrescr],[tipoAcceso],[codNomenclNaz],[codCatalogoErog],isnull(IdMedicoEsecutore,0),"
                    sql = sql & " [garanziaTempiMax],[dataPrenotazione],[numeroNota],[flagErog],[codiceIDC9],[TipoVisita]"
                    sql = sql & " FROM [RicetteErogateDett]  where nre='" & Replace(_NRE, "'", "''") & "'"
                    ' Val turns the doctor Tag into a number. An empty Tag, as left by the clear
                    ' button, gives 0 and adds no filter; a Tag of "12" adds idmedicoesecutore=12.
                    If Val(txtMedico.Tag) > 0 Then
                        sql = sql & " And [RicetteErogateDett].idmedicoesecutore=" & Val(txtMedico.Tag).ToString
                    End If
                End If
                'scopo limitare il risultato dello storico al solo medico selezionato nel form
                EseguiComandoSql(cnn, sql, Nothing)
                ' Closing here and again in Finally is harmless, because Close on an already
                ' closed SqlConnection does nothing.
                .Close()
            End With
        Catch ex As Exception
            Messaggi.Errore(ex.Message, "Attenzione!")
        Finally
            cnn.Close()
        End Try

        CaricaGrigliaPrestazioni()

    End Sub

    ''' <summary>
    ''' Button 0 opens the doctor search; a nonzero RigaGriglia(0) afterwards is taken as the picked
    ''' id. Button 1 empties the Tag, so the next CaricaDatiRicetta no longer filters by doctor.
    ''' </summary>
    Private Sub txtMedico_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtMedico.ButtonClick
        Select Case e.Button.Index
            Case 0 'Ricerca
                GestioneRicetta.WinSearchMedici(Struttura.IdStruttura)
                If RigaGriglia(0) <> 0 Then
                    Cerca_Record_Medico(CLng(RigaGriglia(0)), True)
                End If
            Case 1 'Pulisce Dati
                txtMedico.Tag = ""
                txtMedico.Text = ""
        End Select
    End Sub

    ''' <summary>
    ''' Loads one patient into the shared Paziente record and the patient box. The id is an Integer,
    ''' so concatenating it into the SQL can only add digits.
    ''' </summary>
    Private Sub Cerca_Record(Id As Integer)
        Dim dbcnn As SqlClient.SqlConnection = New SqlClient.SqlConnection(GetConnectionString)
        Dim dbcmd As SqlClient.SqlCommand = New SqlClient.SqlCommand
        Dim Sql As String
        Dim dbrd As SqlClient.SqlDataReader

        Try
            'siccome ho selezionato, posso proseguire a dare i dati
            dbcnn.Open()
            Sql = "Select * from Pazienti where IdPaziente=" & Id.ToString

            dbcmd.Connection = dbcnn
            dbcmd.CommandType = CommandType.Text
            dbcmd.CommandText = Sql
            dbrd = dbcmd.ExecuteReader

            Do While dbrd.Read
                With Paziente
                    .IdPaziente = dbrd.Item("IdPaziente")
                    ' Assigned directly, so queryChanged is not raised.
                    _IdPaziente = .IdPaziente
                    ' A null name or tax code leaves the matching Paziente field as it was; a null
                    ' phone, mobile or email is blanked.
                    If Not IsDBNull(dbrd.Item("Nominativo")) Then .Nominativo = dbrd.Item("Nominativo").ToString
                    If Not IsDBNull(dbrd.Item("CFPaziente")) Then .CodFisc = dbrd.Item("CFPaziente").ToString
                    If Not IsDBNull(dbrd.Item("Telefono")) Then .Telefono = dbrd.Item("Telefono").ToString Else .Telefono = ""
                    If Not IsDBNull(dbrd.Item("Cellulare")) Then .Cellulare = dbrd.Item("Cellulare").ToString Else .Cellulare = ""
                    If Not IsDBNull(dbrd.Item("Email")) Then .Email = dbrd.Item("Email").ToString Else .Email = ""

                    txtPaziente.Text = .Nominativo
                End With
            Loop

            ' Setting both objects to Nothing after closing them means Finally skips them on the
            ' normal path. Finally closes them only when an exception came first.
            dbrd.Close()
            dbcnn.Close()
            dbrd = Nothing
            dbcnn = Nothing
        Catch ex As Exception
            Messaggi.Errore("Errore in fase di lettura record:" & ex.Message, "Errore...")
        Finally
            If dbrd IsNot Nothing Then dbrd.Close()
            If dbcnn IsNot Nothing Then dbcnn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Replaces every occurrence of oldTesto in the Modello document. SearchOptions.None sets
    ''' neither the case-sensitive nor the whole-word flag, so matches ignore case and may fall
    ''' inside longer words. All ranges are found before the first replacement is made.
    ''' </summary>
    Private Sub Replace_Testo(oldTesto As String, newTesto As String)
        Dim dr() As DocumentRange
        dr = Modello.Document.FindAll(oldTesto, SearchOptions.None)

        For i = 0 To dr.Length - 1
            Modello.Document.Replace(dr(i), newTesto)
        Next
    End Sub

    ''' <summary>
    ''' Button 0 builds the patient search grid with eight columns and shows it; button 1 clears the
    ''' patient.
    ''' </summary>
    Private Sub txtPaziente_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtPaziente.ButtonClick
        Dim Sql As String = ""

        Select Case e.Button.Index
            Case 0 'Ricerca
                Sql = "SELECT [idPaziente],[Nominativo],[Indirizzo],[Cap],[Localita],[Provincia],[CFPaziente],[DataNascita] FROM [Pazienti]"

                AddColumnsGridRicerca(0, "Nominativo", "Nominativo", 280, DevExpress.Utils.FormatType.None, "", DevExpress.XtraGrid.ColumnSortMode.DisplayText, True, False, 0, False, "")
                AddColumnsGridRicerca(1, "Indirizzo", "Indirizzo", 200, DevExpress.Utils.FormatType.None, "", DevExpress.XtraGrid.ColumnSortMode.DisplayText, True, False, 0, False, "")
                AddColumnsGridRicerca(2, "Cap", "Cap", 80, DevExpress.Utils.FormatType.None, "", DevExpress.XtraGrid.ColumnSortMode.DisplayText, True, False, 0, False, "")
                AddColumnsGridRicerca(3, "Localita", "Localita", 150, DevExpress.Utils.FormatType.None, "", DevExpress.XtraGrid.ColumnSortMode.DisplayText, True, False, 0, False, "")
                AddColumnsGridRicerca(4, "Pr", "Provincia", 80, DevExpress.Utils.FormatType.None, "", DevExpress.XtraGrid.ColumnSortMode.DisplayText, True, False, 0, False, "")
                AddColumnsGridRicerca(5, "Cod.Fiscale", "CFPaziente", 200, DevExpress.Utils.FormatType.None, "", DevExpress.XtraGrid.ColumnSortMode.DisplayText, True, False, 0, False, "")
                AddColumnsGridRicerca(6, "Data Nascita", "DataNascita", 140, DevExpress.Utils.FormatType.DateTime, "", DevExpress.XtraGrid.ColumnSortMode.DisplayText, True, False, 0, False, "")
                AddColumnsGridRicerca(7, "Id", "idPaziente", 0, DevExpress.Utils.FormatType.None, "", DevExpress.XtraGrid.ColumnSortMode.DisplayText, False, False, 0, False, "")

                frmGriglia.nomefileVisualizzazione = "lstPazienti"
                frmGriglia.cnnGriglia = GetConnectionString()
                frmGriglia.queryGriglia = Sql

                ' ShowDialog blocks until the search closes, so RigaGriglia(0) is read only
                ' afterwards. A value of 0 leaves the current patient unchanged.
                frmGriglia.ShowDialog()
                If RigaGriglia(0) <> 0 Then
                    Cerca_Record(RigaGriglia(0))
                End If

            ' Only the id, name and tax code are cleared. Phone, mobile and email in Paziente keep
            ' their earlier values until the next Cerca_Record.
            Case 1 'Pulisce Dati
                With Paziente
                    .IdPaziente = 0
                    _IdPaziente = 0
                    .Nominativo = ""
                    .CodFisc = ""
                    txtPaziente.Text = ""
                End With
        End Select
    End Sub

    ''' <summary>
    ''' Looks for an unsent report (Inviato=0) of this facility that matches the selected doctor,
    ''' the patient tax code and the three classification codes held in the Tags of their boxes. If
    ''' several rows match, the last one read sets _IdReferto.
    ''' </summary>
    Private Sub Cerca_Referto()
        Dim dbcnn As SqlClient.SqlConnection = New SqlClient.SqlConnection(GetConnectionString)
        Dim dbcmd As SqlClient.SqlCommand = New SqlClient.SqlCommand
        Dim Sql As String
        Dim dbrd As SqlClient.SqlDataReader

        Try
            'siccome ho selezionato, posso proseguire a dare i dati
            dbcnn.Open()
            Sql = "Select [idReferto],[DataReferto],[CFPaziente],[FileRefertoDoc],[FileRefertoPdf] From [Referti]"

            Sql = Sql & " Where IdStruttura=" & Struttura.IdStruttura
            Sql = Sql & " And IdMedicoRefertante=" & txtMedico.Tag.ToString
            Sql = Sql & " And CFPaziente=" & ScriviTesto(Paziente.CodFisc)
            Sql = Sql & " And Inviato=0"
            Sql = Sql & " And [TipologiaStrutturaProdDoc]=" & ScriviTesto(txtModalita.Tag.ToString)
            Sql = Sql & " And [ClassificazionePratica]=" & ScriviTesto(txtClassificazione.Tag.ToString)
            Sql = Sql & " And [TipologiaAttivitaStruttura]=" & ScriviTesto(txtTipologiaAttivita.Tag.ToString)


            dbcmd.Connection = dbcnn
            dbcmd.CommandType = CommandType.Text
            dbcmd.CommandText = Sql
            dbrd = dbcmd.ExecuteReader

            Do While dbrd.Read
                ' When nothing matches, _IdReferto stays at bridator earlier value.
                _IdReferto = dbrd.Item("IdReferto")
                ' A null file column leaves imageRefertoDoc or imageRefertoPdf with the value from
                ' an earlier row or an earlier call.
                If Not IsDBNull(dbrd.Item("FileRefertoDoc")) Then
                    imageRefertoDoc = dbrd.Item("FileRefertoDoc")
                End If
                If Not IsDBNull(dbrd.Item("FileRefertoPdf")) Then
                    imageRefertoPdf = dbrd.Item("FileRefertoPdf")
                End If
            Loop

            dbrd.Close()
            dbcnn.Close()
            dbrd = Nothing
            dbcnn = Nothing
        Catch ex As Exception
            Messaggi.Errore("Errore in fase di lettura record:" & ex.Message, "Errore...")
        End Try

    End Sub

    ''' <summary>
    ''' Each empty field overwrites Campi instead of adding to it, so only the last empty field in
    ''' this order is named. For example, with both the doctor and the report text empty, the
    ''' message names only "Descrizione Referto". Returns False when any checked box is empty.
    ''' </summary>
    Private Function CTRL_DatiObbligatori() As Boolean
        Dim Campi As String = ""

        If txtMedico.Text = "" Then
            Campi = "Medico refertante"
        End If

        If txtPaziente.Text = "" Then
            Campi = "Paziente"
        End If

        If txtModalita.Text = "" Then
            Campi = "Modalità Organizzativa"
        End If

        If txtClassificazione.Text = "" Then
            Campi = "Classificazione pratica clinica o specialistica"
        End If

        If txtTipologiaAttivita.Text = "" Then
            Campi = "Tipologia di attività clinica/organizzativa"
        End If

        If txtConfidenzialita.Text = "" Then
            Campi = "Livello Confidenzialità"
        End If

        If txtReferto.Text = "" Then
            Campi = "Descrizione Referto"
        End If

        If Campi <> "" Then
            Campi = "Attenzione!" & vbCrLf & "I seguenti campi sono obbligatori:" & vbCrLf & Campi
            Messaggi.Critico(Campi, "Attenzione!")
            CTRL_DatiObbligatori = False
        Else
            CTRL_DatiObbligatori = True
        End If
    End Function

    ''' <summary>
    ''' Resets every input box and both Tags of each lookup box, and sets the date back to now,
    ''' ready for a new report.
    ''' </summary>
    Private Sub Azzera_Campi()
        dtEmissioneDA.DateTime = DateTime.Now

        txtMedico.Text = ""
        txtMedico.Tag = ""

        txtPaziente.Text = ""
        txtPaziente.Tag = ""

        txtModalita.Text = ""
        txtModalita.Tag = ""

        txtClassificazione.Text = ""
        txtClassificazione.Tag = ""

        txtTipologiaAttivita.Text = ""
        txtTipologiaAttivita.Tag = ""

        cmbOscuramento.SelectedIndex = 0

        txtConfidenzialita.Text = ""
        txtConfidenzialita.Tag = ""

        txtReferto.Text = ""
        txtDiagnosi.Text = ""
        txtConclusioni.Text = ""
        txtDescDiagnosi.Text = ""
        txtControlli.Text = ""
        txtSuggerimenti.Text = ""
        txtNRE.Text = ""
        txtModulo.Text = ""

        ' Only the grid binding is cleared; the temporary table keeps bridator rows until the next
        ' load.
        gridVista.DataSource = Nothing

        ' For a user linked to a doctor, that doctor is reloaded and both buttons of the doctor
        ' box are disabled, so the doctor can be neither searched for nor cleared. Any error in
        ' this step is swallowed, and the reset continues.
        If Utente.IdMedico > 0 Then
            Try
                Cerca_Record_Medico(Utente.IdMedico, True)
                txtMedico.Properties.Buttons(0).Enabled = False
                txtMedico.Properties.Buttons(1).Enabled = False
            Catch ex As Exception

            End Try
        End If

        ' Returns the form to its first tab page.
        tab.SelectedPageIndex = 0
    End Sub

    Private Sub btnEsci_Click(sender As Object, e As EventArgs) Handles btnEsci.Click
        Close()
    End Sub

    ''' <summary>
    ''' Does nothing when the MDI parent is closing: the temporary table is not dropped and the
    ''' counter is not decremented. On any other close, including the one Load triggers after a
    ''' failed connection test, the table is dropped only if it exists as a user table.
    ''' </summary>
    Private Sub XfrmReferto_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Dim cnn As SqlClient.SqlConnection = New SqlClient.SqlConnection(GetConnectionString)

        If e.CloseReason <> CloseReason.MdiFormClosing Then
            Try
                cnn.Open()

                Dim Sql As String

                Sql = "If EXISTS(SELECT * FROM sys.objects WHERE object_id = OBJECT_ID(N'[dbo].[" & NomeTabellaTmp & "]') AND type in (N'U'))"
                Sql = Sql & " DROP TABLE [dbo].[" & NomeTabellaTmp & "];"

                EseguiComandoSql(cnn, Sql, Nothing)

            Catch ex As Exception
                If cnn.State = ConnectionState.Open Then cnn.Close()
            Finally
                cnn.Close()
            End Try

            ' When this decrement brings the shared m_ChildFormNumber to zero, the shared
            ' Struttura is set to Nothing.
            m_ChildFormNumber = m_ChildFormNumber - 1
            If m_ChildFormNumber = 0 Then
                Struttura = Nothing
            End If
        End If
    End Sub
End Class
