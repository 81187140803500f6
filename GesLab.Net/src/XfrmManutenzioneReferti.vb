' Lets the user search and list the reports of the current structure, filtered by a date range,
' reporting doctor, patient, sending responsible and send outcome. Each of the three lookup edits
' opens the shared search grid dialog with its own query, then reads the chosen row's key from
' RigaGriglia and loads the record, putting a display name in Text and a key in Tag. CaricaGriglia
' turns those Tags and the two radio groups into one SQL query and binds the result to the grid.
' It runs when the filter button is pressed and again after a double-clicked report is shown in
' XfrmVisualizzaReferto. Load needs a working connection and a loaded Struttura, and closing the
' form maintains a shared child-form counter.
Imports DevExpress.Utils
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns
Imports Media.Base.Framework

''' <summary>
''' Each lookup edit keeps its display name in Text and its filter key in Tag; CaricaGriglia tests
''' Text to decide whether to filter but reads the value from Tag, so the two must be set and
''' cleared together.
''' </summary>
Public Class XfrmManutenzioneReferti

    ''' <summary>
    ''' Button 0 opens the doctor search and button 1 clears the filter; clearing Text is what
    ''' removes the doctor condition from CaricaGriglia.
    ''' </summary>
    Private Sub txtMedicoRefertante_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtMedicoRefertante.ButtonClick
        Dim sSQL As String = ""

        Select Case e.Button.Index
            Case 0

                sSQL = "SELECT [idMedico],[Nominativo] " & " FROM [MediciStruttura] "
                ' Limiting the list to the current structure's doctors keeps the choice consistent
                ' with the IdStruttura condition CaricaGriglia always applies.
                sSQL = sSQL & " Where IdStruttura=" & Struttura.IdStruttura
                ' apre la schermata di ricerca dei medici interni alla struttura.
                AddColumnsGridRicerca(0, "Nominativo", "Nominativo", 200, FormatType.None, "", ColumnSortMode.DisplayText, True, False, 0, False, "")
                ' The id column is added with width 0 so it is carried in the grid without taking
                ' space.
                AddColumnsGridRicerca(1, "idMedico", "idMedico", 0, FormatType.None, "", ColumnSortMode.DisplayText, False, False, 0, False, "")

                frmGriglia.nomefileVisualizzazione = "lstMedici"
                frmGriglia.cnnGriglia = GetConnectionString()
                frmGriglia.queryGriglia = sSQL
                ' ShowDialog blocks until the search grid closes, so RigaGriglia is read only
                ' after the user has chosen or cancelled.
                frmGriglia.ShowDialog()

                ' Se c'è la selezione allora il medico viene preso.
                If Not Val(RigaGriglia(0)) = 0 Then
                    Cerca_Record_Medico(CLng(RigaGriglia(0)))
                End If

            Case 1

                txtMedicoRefertante.Text = ""
                txtMedicoRefertante.Tag = ""

        End Select
    End Sub

    ''' <summary>
    ''' Carica su i controlli i dati del medico con il suo id.
    ''' </summary>
    ''' <param name="Id">Id del medico</param>
    ''' <remarks></remarks>
    Private Sub Cerca_Record_Medico(ByVal Id As Long)
        Dim modello As Object
        Dim osqlconnection As New SqlClient.SqlConnection(GetConnectionString)
        Dim cmdLocal As New SqlClient.SqlCommand
        Dim sSql As String

        Try
            osqlconnection.Open()
            Dim rd As SqlClient.SqlDataReader

            sSql = "Select * from MediciStruttura where IdMedico=" & Id.ToString

            cmdLocal.Connection = osqlconnection
            cmdLocal.CommandType = CommandType.Text
            cmdLocal.CommandText = sSql
            rd = cmdLocal.ExecuteReader

            ' The query is by primary key, so at most one row is expected; with no row the edit
            ' keeps its previous Text and Tag.
            Do While rd.Read

                ' This id is concatenated into the IdMedicoRefertante condition in CaricaGriglia.
                txtMedicoRefertante.Tag = rd.Item("IdMedico")  ' prende l'Id

                ' A null name leaves Text unchanged, and if Text stays empty CaricaGriglia ignores
                ' the doctor filter even though Tag is set.
                If Not IsDBNull(rd.Item("Nominativo")) Then
                    txtMedicoRefertante.Text = rd.Item("Nominativo")  ' prende il nominativo
                End If

                If Not IsDBNull(rd.Item("ModelloReferto")) Then
                    modello = rd.Item("ModelloReferto")  ' prende il modello di referto.
                Else
                    modello = ""
                End If

            Loop

            rd.Close()
            osqlconnection.Close()
            rd = Nothing
            osqlconnection = Nothing

        Catch ex As Exception
            ' On a read error, the message is shown and whatever was already written to the edit
            ' is kept.
            Messaggi.Errore("Errore in fase di lettura record:" & ex.Message, "Errore...")
        End Try
    End Sub

    Private Sub txtPaziente_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtPaziente.ButtonClick
        Dim sSQL As String = ""

        ' Button 0 opens the patient search and button 1 clears the patient filter.
        Select Case e.Button.Index
            Case 0

                ' Unlike the doctor and responsible lookups, this query is not restricted to the
                ' current structure.
                sSQL = "SELECT [idPaziente],[Nominativo],[Indirizzo],[Cap]," & "[Localita],[Provincia],[CFPaziente],[DataNascita]" & " FROM [Pazienti]"
                ' apre la schermata di ricerca dei pazienti.
                AddColumnsGridRicerca(0, "Nominativo", "Nominativo", 280, FormatType.None, "", ColumnSortMode.DisplayText, True, False, 0, False, "")
                AddColumnsGridRicerca(1, "Indirizzo", "Indirizzo", 200, FormatType.None, "", ColumnSortMode.DisplayText, True, False, 0, False, "")
                AddColumnsGridRicerca(2, "Cap", "Cap", 80, FormatType.None, "", ColumnSortMode.DisplayText, True, False, 0, False, "")
                AddColumnsGridRicerca(3, "Localita", "Localita", 150, FormatType.None, "", ColumnSortMode.DisplayText, True, False, 0, False, "")
                AddColumnsGridRicerca(4, "Pr", "Provincia", 80, FormatType.None, "", ColumnSortMode.DisplayText, True, False, 0, False, "")
                AddColumnsGridRicerca(5, "Cod.Fiscale", "CFPaziente", 200, FormatType.None, "", ColumnSortMode.DisplayText, True, False, 0, False, "")
                AddColumnsGridRicerca(6, "Data Nascita", "DataNascita", 140, FormatType.DateTime, "", ColumnSortMode.DisplayText, True, False, 0, False, "")
                AddColumnsGridRicerca(7, "Id", "idPaziente", 0, FormatType.None, "", ColumnSortMode.DisplayText, False, False, 0, False, "")

                frmGriglia.nomefileVisualizzazione = "lstPazienti"
                frmGriglia.cnnGriglia = GetConnectionString()
                frmGriglia.queryGriglia = sSQL
                frmGriglia.ShowDialog()

                ' Se c'è la selezione allora il paziente viene preso.
                If RigaGriglia(0) <> 0 Then Cerca_Record_Paziente(CLng(RigaGriglia(0)))

            Case 1
                txtPaziente.Text = ""
                txtPaziente.Tag = ""
        End Select
    End Sub

    ''' <summary>
    ''' Carica su i controlli i dati del Paziente con il suo id.
    ''' </summary>
    ''' <param name="Id">ID del paziente</param>
    ''' <remarks></remarks>
    Private Sub Cerca_Record_Paziente(ByVal Id As Long)
        Dim osqlconnection As New SqlClient.SqlConnection(GetConnectionString)
        Dim cmdLocal As New SqlClient.SqlCommand
        Dim sSql As String
        Dim rd As SqlClient.SqlDataReader = Nothing

        Try
            osqlconnection.Open()

            sSql = "Select * from Pazienti where IdPaziente=" & Id.ToString

            cmdLocal.Connection = osqlconnection
            cmdLocal.CommandType = CommandType.Text
            cmdLocal.CommandText = sSql
            rd = cmdLocal.ExecuteReader

            Do While rd.Read

                txtPaziente.Text = rd.Item("Nominativo")
                ' The Tag holds the fiscal code, not the id, because Referti is joined to Pazienti
                ' on CFPaziente and CaricaGriglia filters on that column through the @CFPaziente
                ' parameter.
                txtPaziente.Tag = rd.Item("CFPaziente")

            Loop

            rd.Close()
            osqlconnection.Close()
            rd = Nothing
            osqlconnection = Nothing

        Catch ex As Exception
            Messaggi.Errore("Errore in fase di lettura record:" & ex.Message, "Errore...")
        Finally
            ' After a normal run both variables are already Nothing, so this cleanup acts only
            ' when an exception left the reader or connection open.
            If rd IsNot Nothing AndAlso Not rd.IsClosed Then rd.Close()
            If osqlconnection IsNot Nothing Then osqlconnection.Close()
        End Try
    End Sub

    Private Sub txtResponsabileInvio_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtResponsabileInvio.ButtonClick
        Dim sSQL As String = ""

        Select Case e.Button.Index
            Case 0

                ' The inner join with FSE_Ruoli lists only responsibles whose idRuolo has a
                ' matching role, and the role text fills the Ruolo column.
                sSQL = "Select ResponsabiliInvioReferto.idResponsabile, ResponsabiliInvioReferto.Nominativo, FSE_Ruoli.Valore "
                sSQL = sSQL & " From ResponsabiliInvioReferto INNER Join FSE_Ruoli On ResponsabiliInvioReferto.idRuolo = FSE_Ruoli.IdRuolo"

                sSQL = sSQL & " Where IdStruttura=" & Struttura.IdStruttura

                ' apre la schermata di ricerca dei responsabili interni alla struttura.
                AddColumnsGridRicerca(0, "Nominativo", "Nominativo", 200, FormatType.None, "", ColumnSortMode.DisplayText, True, False, 0, False, "")
                AddColumnsGridRicerca(1, "Ruolo", "Valore", 80, FormatType.None, "", ColumnSortMode.DisplayText, True, False, 0, False, "")
                AddColumnsGridRicerca(2, "idResponsabile", "idResponsabile", 0, FormatType.None, "", ColumnSortMode.DisplayText, False, False, 0, False, "")

                frmGriglia.nomefileVisualizzazione = "lstMedici"
                frmGriglia.cnnGriglia = GetConnectionString()
                frmGriglia.queryGriglia = sSQL
                frmGriglia.ShowDialog()

                ' Se c'è la selezione allora il responsabile viene preso.
                If Not Val(RigaGriglia(0)) = 0 Then
                    ' The id from the selected row is resolved again through the same join, so a
                    ' responsible listed in the search is found here.
                    Cerca_Record_Responsabile(CLng(RigaGriglia(0)))
                End If

            Case 1

                txtResponsabileInvio.Text = ""
                txtResponsabileInvio.Tag = ""

        End Select
    End Sub

    ''' <summary>
    ''' Carica su i controlli i dati del Responsabile con il suo id.
    ''' </summary>
    ''' <param name="Id">ID del responsabile</param>
    ''' <remarks></remarks>
    Private Sub Cerca_Record_Responsabile(ByVal Id As Long)
        Dim osqlconnection As New SqlClient.SqlConnection(GetConnectionString)
        Dim cmdLocal As New SqlClient.SqlCommand
        Dim sSql As String

        Try
            osqlconnection.Open()
            Dim rd As SqlClient.SqlDataReader

            sSql = "Select ResponsabiliInvioReferto.*, FSE_Ruoli.Valore "
            sSql = sSql & " From ResponsabiliInvioReferto INNER Join FSE_Ruoli On ResponsabiliInvioReferto.idRuolo = FSE_Ruoli.IdRuolo"
            sSql = sSql & " where IdResponsabile=" & Id.ToString

            cmdLocal.Connection = osqlconnection
            cmdLocal.CommandType = CommandType.Text
            cmdLocal.CommandText = sSql
            rd = cmdLocal.ExecuteReader

            Do While rd.Read

                ' This id is used by CaricaGriglia to match Referti.IdSoggettoInviante.
                txtResponsabileInvio.Tag = rd.Item("IdResponsabile")  ' prende l'Id

                If Not IsDBNull(rd.Item("Nominativo")) Then
                    txtResponsabileInvio.Text = rd.Item("Nominativo")  ' prende il nominativo
                End If

            Loop

            rd.Close()
            osqlconnection.Close()
            rd = Nothing
            osqlconnection = Nothing

        Catch ex As Exception
            Messaggi.Errore("Errore in fase di lettura record:" & ex.Message, "Errore...")
        End Try
    End Sub

    ''' <summary>
    ''' Builds the report query from the current filter controls and binds the result to the grid;
    ''' every filter is ANDed onto the structure condition.
    ''' </summary>
    Private Sub CaricaGriglia()
        Dim osqlconnection As New SqlClient.SqlConnection(GetConnectionString)

        ' Dichiara la Stringa SQL.
        Dim sSql As String = ""
        Dim cnn As String = ""
        Dim sCFPaziente As String = ""

        ' Query SQL di import dei dati.
        sSql = "Select Referti.idReferto, Referti.DataReferto, MediciStruttura.Nominativo As MedicoRefertante, Pazienti.Nominativo As NomePaziente, ResponsabiliInvioReferto.Nominativo as NomeResponsabileInvio,Referti.Inviato,"
        ' EsitoInvio 1 shows as OK, 2 as KO, and any other value, NULL included, as In
        ' Elaborazione.
        sSql = sSql & "(Select case when Referti.EsitoInvio=1 then 'OK' else case when Referti.EsitoInvio=2 then 'KO' else 'In Elaborazione' end end) as EsitoInvio,Cancellato"
        sSql = sSql & " From Referti "
        sSql = sSql & " INNER Join MediciStruttura ON Referti.IdMedicoRefertante = MediciStruttura.idMedico "
        sSql = sSql & " INNER Join Pazienti ON Referti.CFPaziente = Pazienti.CFPaziente "
        sSql = sSql & " Left Join ResponsabiliInvioReferto ON Referti.IdSoggettoInviante = ResponsabiliInvioReferto.idResponsabile"
        sSql = sSql & " Where Referti.IdStruttura=" & Struttura.IdStruttura

        ' Index 0 filters on DataReferto, 1 on DataInvio and any other index on DataControllo.
        ' Style 112 renders the column as yyyymmdd and drops the time, and the pickers are
        ' formatted the same way, e.g. 5 March 2024 becomes 20240305. BETWEEN includes both ends,
        ' so a report at 23:59 on the end day is listed.
        If rdData.SelectedIndex = 0 Then
            ' Data Referto
            sSql = sSql & " And Convert(Char(8),Referti.DataReferto,112) between " & ScriviTesto(dtEmissioneDA.DateTime.ToString("yyyMMdd")) & " And " & ScriviTesto(dtEmissioneA.DateTime.ToString("yyyMMdd"))
        ElseIf rdData.SelectedIndex = 1 Then
            ' Data Invio
            sSql = sSql & " And Convert(Char(8),Referti.DataInvio,112) between " & ScriviTesto(dtEmissioneDA.DateTime.ToString("yyyMMdd")) & " And " & ScriviTesto(dtEmissioneA.DateTime.ToString("yyyMMdd"))
        Else
            ' Data Controllo
            sSql = sSql & " And Convert(Char(8),Referti.DataControllo,112) between " & ScriviTesto(dtEmissioneDA.DateTime.ToString("yyyMMdd")) & " And " & ScriviTesto(dtEmissioneA.DateTime.ToString("yyyMMdd"))
        End If


        ' Tag must be non-empty whenever Text is, or the condition ends in a bare equals sign; the
        ' lookups and the clear buttons keep the two in step.
        If Not txtResponsabileInvio.Text = "" Then
            sSql = sSql & " And Referti.IdSoggettoInviante=" & txtResponsabileInvio.Tag.ToString
        End If
        If Not txtMedicoRefertante.Text = "" Then
            sSql = sSql & " And Referti.IdMedicoRefertante=" & txtMedicoRefertante.Tag.ToString
        End If
        If Not txtPaziente.Text = "" Then
            sCFPaziente = txtPaziente.Tag.ToString
            ' The fiscal code goes in as a parameter, and the value is attached at 286 under the
            ' same Text test, so both checks must change together or the command lacks
            ' @CFPaziente.
            sSql = sSql & " And Referti.CFPaziente=@CFPaziente"
        End If

        ' Index 0 applies no outcome filter, 1 keeps only OK and 2 only KO; there is no option for
        ' in-processing reports.
        If rdEsito.SelectedIndex = 1 Then
            sSql = sSql & " And Referti.EsitoInvio=1"
        ElseIf rdEsito.SelectedIndex = 2 Then
            sSql = sSql & " And Referti.EsitoInvio=2"
        End If
        Try
            Dim oTable As New DataSet
            Dim oDataAdapter As New SqlClient.SqlDataAdapter(sSql, osqlconnection)
            If Not txtPaziente.Text = "" Then
                oDataAdapter.SelectCommand.Parameters.AddWithValue("@CFPaziente", sCFPaziente)
            End If
            ' The connection is still closed here, so Fill opens it for the read and closes it
            ' afterwards.
            oDataAdapter.Fill(oTable, "griglia")

            gridVista.DataSource = oTable.Tables("griglia")
            ' The DataSource is a DataTable, which is what lets the double-click handler read
            ' IdReferto with GetDataRow.
            grdVista.ExpandAllGroups()

        Catch ex As Exception
            Messaggi.Errore(ex.Message, "Attenzione!")
        End Try
    End Sub

    ''' <summary>
    ''' A close caused by the MDI parent closing skips the bookkeeping. Otherwise the shared
    ''' child-form count is decremented, and Struttura is cleared when the last child closes.
    ''' </summary>
    Private Sub XfrmManutenzioneReferti_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If e.CloseReason = CloseReason.MdiFormClosing Then Exit Sub
        m_ChildFormNumber = m_ChildFormNumber - 1
        If m_ChildFormNumber = 0 Then
            Struttura = Nothing
        End If
    End Sub

    ''' <summary>
    ''' The grid is filled only on demand, never at Load, so the user sets the filters first.
    ''' </summary>
    Private Sub btnFiltra_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFiltra.Click
        CaricaGriglia()
    End Sub

    Private Sub XfrmManutenzioneReferti_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Top = 0
        Me.Left = 0
        ' If the connection test fails, the form closes before Struttura is read or used.
        If Not TestConnessione() Then
            Me.Close()
            Exit Sub
        End If

        ' Struttura is read here only for users with a non-zero IdAzienda and TipoUtente 2; for
        ' any other user it must already be set, because the title line below dereferences it.
        If Utente.IdAzienda <> 0 And Utente.TipoUtente = 2 Then
            Leggi_Struttura(Utente.IdAzienda)
        End If

        Me.Text = "Manutenzione Referti - Azienda: " & Struttura.NomeStruttura
        ' Both pickers start at today, so the first filter lists only today's reports for the
        ' chosen date kind.
        dtEmissioneDA.DateTime = Date.Now.Date
        dtEmissioneA.DateTime = Date.Now.Date
    End Sub

    Private Sub btnEsci_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEsci.Click
        Me.Close()
    End Sub

    Private Sub gridVista_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles gridVista.DoubleClick
        ' Effettuo il caricamento nella MAschera di modifica solo se ho il record selezionato.
        If grdVista.FocusedRowHandle < 0 Then Exit Sub

        ' GetDataRow works here because the DataSource is a DataTable. IdReferto is loaded in the
        ' query even though bridator column is hidden.
        Dim Frm As New XfrmVisualizzaReferto(CInt(grdVista.GetDataRow(grdVista.FocusedRowHandle).Item("IdReferto")))
        Frm.ShowDialog()
        ' The grid is reloaded after the viewer closes so it shows the current database state with
        ' the same filters.
        CaricaGriglia()
    End Sub

    ''' <summary>
    ''' When the logged user is linked to a doctor, the doctor filter is fixed to that doctor with
    ''' id in Tag and name in Text. Disabling both buttons stops the user from changing or clearing
    ''' the filter.
    ''' </summary>
    Private Sub XfrmManutenzioneReferti_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        Dim osqlconnection As New SqlClient.SqlConnection(GetConnectionString)

        ' Se è un medico professionista, allora serve ad avere subito la ricerca sul Medico essendo unico
        If Utente.IdMedico > 0 Then
            ' If the name query throws, the exception is discarded and the buttons stay enabled,
            ' with Tag already set.
            Try

                ' Apre la connessione.
                osqlconnection.Open()

                txtMedicoRefertante.Tag = Utente.IdMedico
                txtMedicoRefertante.Text = EseguiScalarSqlGenerico(osqlconnection, "Select [Nominativo] From [MediciStruttura] Where IdMedico=" & Utente.IdMedico, Nothing)

                txtMedicoRefertante.Properties.Buttons(0).Enabled = False
                txtMedicoRefertante.Properties.Buttons(1).Enabled = False

            Catch ex As Exception
            Finally
                ' The connection is closed only if Open succeeded, since a failed Open leaves it
                ' closed.
                If osqlconnection.State = ConnectionState.Open Then osqlconnection.Close()
            End Try
        End If
    End Sub
End Class
