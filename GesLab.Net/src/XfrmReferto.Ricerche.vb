' Search, lookup, delete and file-drop handlers for the report form. Each search button builds a
' SQL query, registers grid columns with AddColumnsGridRicerca, hands the query and connection
' string to the shared frmGriglia dialog and shows it modally. Afterwards it reads the chosen row
' back from RigaGriglia, treating a zero first cell as no selection. The picked values go into
' form controls, with the stored code in Tag and the shown label in Text, or are used to load the
' doctor, patient, recipe or to delete a report. The columns and the frmGriglia properties must be
' set before ShowDialog, and RigaGriglia must be read only after it returns.
Imports System.Data.SqlClient
Imports DevExpress.Utils
Imports DevExpress.XtraGrid
Imports Media.Base.Framework
Imports Media.B2B.Framework

Partial Public Class XfrmReferto
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Lets the user pick an unsent report of the current structure and copies its fields back into
    ''' the form so it can be edited.
    ''' </summary>
    Private Sub btnCerca_Click(sender As Object, e As System.EventArgs) Handles btnCerca.Click
        Dim query As String = ""


        ' The order of this SELECT list matters: the RigaGriglia indices read after the dialog
        ' follow it (0 idReferto, 2 Oscuramento, 3–4 doctor id and name, 5–6 patient id and name,
        ' 7–10 the raw FSE codes, 11–14 their joined descriptions), not the grid column numbers
        ' below.
        query &= "Select Referti.idReferto, Referti.DataReferto, Referti.Oscuramento, MediciStruttura.idMedico, MediciStruttura.Nominativo, Pazienti.idPaziente, Pazienti.Nominativo As NomePaziente, "
        query &= "Referti.TipologiaStrutturaProdDoc, Referti.ClassificazionePratica, Referti.TipologiaAttivitaStruttura, Referti.LivelloConfidenzialita,"
        'Gestione Referto FSE
        query &= "FSE_TipologiaStruttura.Descrizione As TipoStruttura, "
        query &= "FSE_PraticaClinica.DisplayName as PraticaClinica,"
        query &= "FSE_TipoAttivitaClinica.DisplayName As TipoAttivitaClinica, "
        query &= "FSE_LivelloConfidenzialita.DisplayName AS LivelloConfidenzialita"
        query &= " From Referti "
        ' The INNER joins drop any report whose doctor or patient row cannot be matched, so such
        ' reports never appear in the list.
        query &= " INNER Join MediciStruttura ON Referti.IdMedicoRefertante = MediciStruttura.idMedico "
        query &= " INNER Join Pazienti ON Referti.CFPaziente = Pazienti.CFPaziente "
        ' LEFT joins keep reports whose FSE code has no match in the lookup table; the description
        ' columns then come back NULL.
        query &= " Left Join FSE_TipologiaStruttura ON Referti.TipologiaStrutturaProdDoc = FSE_TipologiaStruttura.Valore "
        query &= " Left Join FSE_PraticaClinica ON Referti.ClassificazionePratica = FSE_PraticaClinica.Valore "
        query &= " Left Join FSE_TipoAttivitaClinica ON Referti.TipologiaAttivitaStruttura = FSE_TipoAttivitaClinica.Valore "
        query &= " Left Join FSE_LivelloConfidenzialita ON Referti.LivelloConfidenzialita = FSE_LivelloConfidenzialita.Valore"

        ' Only reports not yet sent (Inviato=0) and belonging to the structure in
        ' Struttura.IdStruttura are listed, so already sent reports cannot be reopened from here.
        query &= " Where Inviato=0 And Referti.IdStruttura=" & Struttura.IdStruttura

        ' Id columns and the four joined descriptions are registered with width 0 and the
        ' visibility flag off, so they stay in the row for later reads without being shown.
        AddColumnsGridRicerca(0, "IdReferto", "IdReferto", 0, FormatType.None, "", ColumnSortMode.DisplayText, False, False, 0, False, "")
        AddColumnsGridRicerca(1, "Data Referto", "DataReferto", 120, FormatType.DateTime, "d", ColumnSortMode.DisplayText, True, False, 0, False, "")
        AddColumnsGridRicerca(2, "IdMedico", "IdMedico", 0, FormatType.None, "", ColumnSortMode.DisplayText, False, False, 0, False, "")
        AddColumnsGridRicerca(3, "Medico", "Nominativo", 180, FormatType.None, "", ColumnSortMode.DisplayText, True, False, 0, False, "")
        AddColumnsGridRicerca(4, "IdPaziente", "IdPaziente", 0, FormatType.None, "", ColumnSortMode.DisplayText, False, False, 0, False, "")
        AddColumnsGridRicerca(5, "Paziente", "NomePaziente", 180, FormatType.None, "", ColumnSortMode.DisplayText, True, False, 0, False, "")
        AddColumnsGridRicerca(6, "TipologiaStrutturaProdDoc", "TipologiaStrutturaProdDoc", 180, FormatType.None, "", ColumnSortMode.DisplayText, True, False, 0, False, "")
        AddColumnsGridRicerca(7, "ClassificazionePratica", "ClassificazionePratica", 180, FormatType.None, "", ColumnSortMode.DisplayText, True, False, 0, False, "")
        AddColumnsGridRicerca(8, "TTipologiaAttivitaStruttura", "TipologiaAttivitaStruttura", 180, FormatType.None, "", ColumnSortMode.DisplayText, True, False, 0, False, "")
        AddColumnsGridRicerca(9, "LivelloConfidenzialita", "LivelloConfidenzialita", 180, FormatType.None, "", ColumnSortMode.DisplayText, True, False, 0, False, "")

        AddColumnsGridRicerca(10, "Oscuramento", "Oscuramento", 60, FormatType.None, "", ColumnSortMode.DisplayText, True, False, 0, False, "")
        AddColumnsGridRicerca(11, "TipoStruttura", "TipoStruttura", 0, FormatType.None, "", ColumnSortMode.DisplayText, False, False, 0, False, "")
        AddColumnsGridRicerca(12, "PraticaClinica", "PraticaClinica", 0, FormatType.None, "", ColumnSortMode.DisplayText, False, False, 0, False, "")
        AddColumnsGridRicerca(13, "TipoAttivitaClinica", "TipoAttivitaClinica", 0, FormatType.None, "", ColumnSortMode.DisplayText, False, False, 0, False, "")
        AddColumnsGridRicerca(14, "LivelloConfidenzialita", "LivelloConfidenzialita", 0, FormatType.None, "", ColumnSortMode.DisplayText, False, False, 0, False, "")

        ' nomefileVisualizzazione is shared with btnEliminaReferto_Click, so both report lists use
        ' the same saved grid layout name.
        frmGriglia.nomefileVisualizzazione = "lstReferti"
        frmGriglia.cnnGriglia = GetConnectionString()
        frmGriglia.queryGriglia = query
        ' The dialog is modal, so the code below runs only after the user closes the grid.
        frmGriglia.ShowDialog()

        ' A first cell of 0 is taken as no choice; in that case the form is left unchanged.
        If RigaGriglia(0) <> 0 Then

            dtEmissioneDA.DateTime = RigaGriglia(1)
            cmbOscuramento.SelectedIndex = RigaGriglia(2)

            txtMedico.Tag = RigaGriglia(3)
            txtMedico.Text = RigaGriglia(4)

            txtPaziente.Tag = RigaGriglia(5)
            txtPaziente.Text = RigaGriglia(6)

            ' For the structure type, both Tag and Text receive the raw code at index 7, while the
            ' three fields below pair the code with the joined description from indices 12–14.
            txtModalita.Tag = RigaGriglia(7)
            txtModalita.Text = RigaGriglia(7)

            txtClassificazione.Tag = RigaGriglia(8)
            txtClassificazione.Text = RigaGriglia(12)

            txtTipologiaAttivita.Tag = RigaGriglia(9)
            txtTipologiaAttivita.Text = RigaGriglia(13)

            txtConfidenzialita.Tag = RigaGriglia(10)
            txtConfidenzialita.Text = RigaGriglia(14)

            ' The doctor and patient are reloaded by their ids so the rest of their data on the
            ' form matches the chosen report.
            Cerca_Record_Medico(RigaGriglia(3), False)
            Cerca_Record(RigaGriglia(5))
        End If
    End Sub

    ''' <summary>
    ''' Button 0 of the editor opens a lookup on FSE_TipologiaStruttura, and button 1 clears the
    ''' field.
    ''' </summary>
    Private Sub txtModalita_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtModalita.ButtonClick
        Dim query As String = ""

        Select Case e.Button.Index
            Case 0 '- Ricerca Tabella FSE_TipologiaStruttura
                query = "Select [Valore],[Descrizione]  From [FSE_TipologiaStruttura]"

                AddColumnsGridRicerca(0, "Codice", "Valore", 150, FormatType.None, "", ColumnSortMode.DisplayText, True, False, 0, False, "")
                AddColumnsGridRicerca(1, "Descrizione", "Descrizione", 250, FormatType.None, "", ColumnSortMode.DisplayText, True, False, 0, False, "")

                frmGriglia.nomefileVisualizzazione = "lstTipologiaStruttura"
                frmGriglia.cnnGriglia = GetConnectionString()
                frmGriglia.queryGriglia = query
                frmGriglia.ShowDialog()

                ' Here RigaGriglia(0) is compared with the string "0"; any other code is taken as
                ' a valid pick and shown as is.
                If RigaGriglia(0) <> "0" Then
                    txtModalita.Tag = RigaGriglia(0)
                    txtModalita.Text = RigaGriglia(0)
                End If
            ' Clearing sets both Tag and Text to empty, so the saved code and the label stay in
            ' step.
            Case 1 '- Pulsante annulla lista 
                txtModalita.Tag = ""
                txtModalita.Text = ""
        End Select
    End Sub
    ''' <summary>
    ''' Same lookup pattern as txtModalita, but on FSE_PraticaClinica: the code goes in Tag and the
    ''' DisplayName in Text.
    ''' </summary>
    Private Sub txtClassificazione_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtClassificazione.ButtonClick
        Dim query As String = ""

        Select Case e.Button.Index
            Case 0 '-Ricerca Tabella FSE_PraticaClinica

                query = "Select Valore,DisplayName From [FSE_PraticaClinica]"


                AddColumnsGridRicerca(0, "Valore", "Valore", 150, FormatType.None, "", ColumnSortMode.DisplayText, True, False, 0, False, "")
                AddColumnsGridRicerca(1, "Descrizione", "DisplayName", 250, FormatType.None, "", ColumnSortMode.DisplayText, True, False, 0, False, "")

                frmGriglia.nomefileVisualizzazione = "lstPraticaClinica"
                frmGriglia.cnnGriglia = GetConnectionString()
                frmGriglia.queryGriglia = query
                frmGriglia.ShowDialog()

                If RigaGriglia(0) <> "0" Then
                    txtClassificazione.Tag = RigaGriglia(0)
                    txtClassificazione.Text = RigaGriglia(1)
                End If
            Case 1 '- Pulsante annulla lista 
                txtClassificazione.Tag = ""
                txtClassificazione.Text = ""
        End Select
    End Sub
    ''' <summary>
    ''' Lookup on FSE_LivelloConfidenzialita; the query also returns Descrizione, which is shown as
    ''' a Note column but not copied to the form.
    ''' </summary>
    Private Sub txtConfidenzialita_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtConfidenzialita.ButtonClick
        Dim query As String = ""

        Select Case e.Button.Index
            Case 0 '-Ricerca Tabella FSE_LivelloConfidenzialita
                query = "Select [Valore] ,[DisplayName],[Descrizione]  From [FSE_LivelloConfidenzialita]"
                AddColumnsGridRicerca(0, "Valore", "Valore", 120, FormatType.None, "", ColumnSortMode.DisplayText, True, False, 0, False, "")
                AddColumnsGridRicerca(1, "Descrizione", "DisplayName", 200, FormatType.None, "", ColumnSortMode.DisplayText, True, False, 0, False, "")
                AddColumnsGridRicerca(1, "Note", "Descrizione", 300, FormatType.None, "", ColumnSortMode.DisplayText, True, False, 0, False, "")

                frmGriglia.nomefileVisualizzazione = "lstConfidenzialita"
                frmGriglia.cnnGriglia = GetConnectionString()
                frmGriglia.queryGriglia = query
                frmGriglia.ShowDialog()

                ' Only Valore (Tag) and DisplayName (Text) are kept.
                ' cmbOscuramento_SelectedIndexChanged writes this same field, so whichever runs
                ' last wins.
                If RigaGriglia(0) <> "0" Then
                    txtConfidenzialita.Tag = RigaGriglia(0)
                    txtConfidenzialita.Text = RigaGriglia(1)
                End If
            Case 1 '- Pulsante annulla lista 
                txtConfidenzialita.Tag = ""
                txtConfidenzialita.Text = ""
        End Select
    End Sub
    ''' <summary>
    ''' Lookup on FSE_TipoAttivitaClinica, built the same way as the confidentiality lookup. It
    ''' takes Valore as Tag and DisplayName as Text.
    ''' </summary>
    Private Sub txtTipologiaAttivita_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtTipologiaAttivita.ButtonClick
        Dim query As String = ""

        Select Case e.Button.Index
            Case 0 '-Ricerca Tabella FSE_TipoAttivitaClinica
                query = "Select [Valore] ,[DisplayName],[Descrizione]  From [FSE_TipoAttivitaClinica]"
                AddColumnsGridRicerca(0, "Valore", "Valore", 120, FormatType.None, "", ColumnSortMode.DisplayText, True, False, 0, False, "")
                AddColumnsGridRicerca(1, "Descrizione", "DisplayName", 200, FormatType.None, "", ColumnSortMode.DisplayText, True, False, 0, False, "")
                AddColumnsGridRicerca(1, "Note", "Descrizione", 300, FormatType.None, "", ColumnSortMode.DisplayText, True, False, 0, False, "")

                frmGriglia.nomefileVisualizzazione = "lstConfidenzialita"
                frmGriglia.cnnGriglia = GetConnectionString()
                frmGriglia.queryGriglia = query
                frmGriglia.ShowDialog()

                ' As in the other lookups, a first cell equal to "0" leaves the field as it was.
                If RigaGriglia(0) <> "0" Then
                    txtTipologiaAttivita.Tag = RigaGriglia(0)
                    txtTipologiaAttivita.Text = RigaGriglia(1)
                End If
            Case 1 '- Pulsante annulla lista 
                txtTipologiaAttivita.Tag = ""
                txtTipologiaAttivita.Text = ""

        End Select
    End Sub
    ''' <summary>
    ''' Keeps the confidentiality field in step with the masking combo: index 2 gives code V, and
    ''' every other index, including 0 and -1, gives N.
    ''' </summary>
    Private Sub cmbOscuramento_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbOscuramento.SelectedIndexChanged
        'Valori di livello di confidenzialità ConfidentialityLevel 
        'N = normal 
        'V = Very Restricted
        If cmbOscuramento.SelectedIndex = 1 Then
            txtConfidenzialita.Text = "Normal"
            txtConfidenzialita.Tag = "N"
        ElseIf cmbOscuramento.SelectedIndex = 2 Then
            txtConfidenzialita.Text = "Very Restricted"
            txtConfidenzialita.Tag = "V"
        Else
            ' The fallback makes N the value for any index other than 1 or 2, so the field is
            ' never left empty by this handler.
            txtConfidenzialita.Text = "Normal"
            txtConfidenzialita.Tag = "N"
        End If
    End Sub
    ''' <summary>
    ''' Shows the same unsent-report list as btnCerca_Click and deletes the chosen report after the
    ''' user confirms.
    ''' </summary>
    Private Sub btnEliminaReferto_Click(sender As Object, e As EventArgs) Handles btnEliminaReferto.Click
        Dim query As String = ""


        query &= "Select Referti.idReferto, Referti.DataReferto, Referti.Oscuramento, MediciStruttura.idMedico, MediciStruttura.Nominativo, Pazienti.idPaziente, Pazienti.Nominativo As NomePaziente, "
        query &= "Referti.TipologiaStrutturaProdDoc, Referti.ClassificazionePratica, Referti.TipologiaAttivitaStruttura, Referti.LivelloConfidenzialita,"
        'Gestione Referto FSE
        query &= "FSE_TipologiaStruttura.Descrizione As TipoStruttura, "
        query &= "FSE_PraticaClinica.DisplayName as PraticaClinica,"
        query &= "FSE_TipoAttivitaClinica.DisplayName As TipoAttivitaClinica, "
        query &= "FSE_LivelloConfidenzialita.DisplayName AS LivelloConfidenzialita"
        query &= " From Referti "
        query &= " INNER Join MediciStruttura ON Referti.IdMedicoRefertante = MediciStruttura.idMedico "
        query &= " INNER Join Pazienti ON Referti.CFPaziente = Pazienti.CFPaziente "
        query &= " Left Join FSE_TipologiaStruttura ON Referti.TipologiaStrutturaProdDoc = FSE_TipologiaStruttura.Valore "
        query &= " Left Join FSE_PraticaClinica ON Referti.ClassificazionePratica = FSE_PraticaClinica.Valore "
        query &= " Left Join FSE_TipoAttivitaClinica ON Referti.TipologiaAttivitaStruttura = FSE_TipoAttivitaClinica.Valore "
        query &= " Left Join FSE_LivelloConfidenzialita ON Referti.LivelloConfidenzialita = FSE_LivelloConfidenzialita.Valore"

        query &= " Where Inviato=0 And Referti.IdStruttura=" & Struttura.IdStruttura

        AddColumnsGridRicerca(0, "IdReferto", "IdReferto", 0, FormatType.None, "", ColumnSortMode.DisplayText, False, False, 0, False, "")
        AddColumnsGridRicerca(1, "Data Referto", "DataReferto", 120, FormatType.DateTime, "d", ColumnSortMode.DisplayText, True, False, 0, False, "")
        AddColumnsGridRicerca(2, "IdMedico", "IdMedico", 0, FormatType.None, "", ColumnSortMode.DisplayText, False, False, 0, False, "")
        AddColumnsGridRicerca(3, "Medico", "Nominativo", 180, FormatType.None, "", ColumnSortMode.DisplayText, True, False, 0, False, "")
        AddColumnsGridRicerca(4, "IdPaziente", "IdPaziente", 0, FormatType.None, "", ColumnSortMode.DisplayText, False, False, 0, False, "")
        AddColumnsGridRicerca(5, "Paziente", "NomePaziente", 180, FormatType.None, "", ColumnSortMode.DisplayText, True, False, 0, False, "")
        AddColumnsGridRicerca(6, "TipologiaStrutturaProdDoc", "TipologiaStrutturaProdDoc", 180, FormatType.None, "", ColumnSortMode.DisplayText, True, False, 0, False, "")
        AddColumnsGridRicerca(7, "ClassificazionePratica", "ClassificazionePratica", 180, FormatType.None, "", ColumnSortMode.DisplayText, True, False, 0, False, "")
        AddColumnsGridRicerca(8, "TTipologiaAttivitaStruttura", "TipologiaAttivitaStruttura", 180, FormatType.None, "", ColumnSortMode.DisplayText, True, False, 0, False, "")
        AddColumnsGridRicerca(9, "LivelloConfidenzialita", "LivelloConfidenzialita", 180, FormatType.None, "", ColumnSortMode.DisplayText, True, False, 0, False, "")

        AddColumnsGridRicerca(10, "Oscuramento", "Oscuramento", 60, FormatType.None, "", ColumnSortMode.DisplayText, True, False, 0, False, "")
        AddColumnsGridRicerca(11, "TipoStruttura", "TipoStruttura", 0, FormatType.None, "", ColumnSortMode.DisplayText, False, False, 0, False, "")
        AddColumnsGridRicerca(12, "PraticaClinica", "PraticaClinica", 0, FormatType.None, "", ColumnSortMode.DisplayText, False, False, 0, False, "")
        AddColumnsGridRicerca(13, "TipoAttivitaClinica", "TipoAttivitaClinica", 0, FormatType.None, "", ColumnSortMode.DisplayText, False, False, 0, False, "")
        AddColumnsGridRicerca(14, "LivelloConfidenzialita", "LivelloConfidenzialita", 0, FormatType.None, "", ColumnSortMode.DisplayText, False, False, 0, False, "")

        frmGriglia.nomefileVisualizzazione = "lstReferti"
        frmGriglia.cnnGriglia = GetConnectionString()
        frmGriglia.queryGriglia = query
        frmGriglia.ShowDialog()

        If RigaGriglia(0) <> 0 Then

            ' Answering No leaves the method before Azzera_Campi, so the form keeps its current
            ' contents.
            If Messaggi.SiNo("Confermi la cancellazione del referto selezionato?", "Attenzione...", MessageBoxIcon.Question) = DialogResult.No Then Exit Sub
            Dim query1 As String
            query1 = "Delete from Referti Where IdReferto=@IdReferto"
            ' The id goes in as a SqlParameter, and the report row is removed by its primary key
            ' through SqlHelper.ExecCommand.
            SqlHelper.ExecCommand(GetConnectionString(), query1, CommandType.Text, New SqlParameter() {New SqlParameter("@IdReferto", RigaGriglia(0))})
        End If
        ' Runs both after a delete and after a cancelled grid, so the form is blank afterwards.
        Azzera_Campi()
    End Sub
    ''' <summary>
    ''' On first display, a user linked to a doctor (IdMedico &gt; 0) gets that doctor loaded and
    ''' both txtMedico buttons disabled, so the doctor cannot be changed. A preset _IdPaziente also
    ''' loads that patient.
    ''' </summary>
    Private Sub XfrmReferto_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        If Utente.IdMedico > 0 Then
            ' Any error while loading the doctor or disabling the buttons is swallowed, so the
            ' form still opens and the patient load below still runs.
            Try
                Cerca_Record_Medico(Utente.IdMedico, True)
                txtMedico.Properties.Buttons(0).Enabled = False
                txtMedico.Properties.Buttons(1).Enabled = False
            Catch ex As Exception
            End Try
        End If
        ' Zero means no patient was handed in before the form was shown.
        If _IdPaziente <> 0 Then
            Cerca_Record(_IdPaziente)
        End If
    End Sub
    ''' <summary>
    ''' Clears all fields and then restores the locked doctor for doctor users, so clearing never
    ''' leaves a doctor user without their own doctor.
    ''' </summary>
    Private Sub btnPulisciCampi_Click(sender As Object, e As EventArgs) Handles btnPulisciCampi.Click
        Azzera_Campi()
        ' Unlike XfrmReferto_Shown, this repeat of the doctor setup has no Try, so an error here
        ' reaches the caller.
        If Utente.IdMedico > 0 Then
            Cerca_Record_Medico(Utente.IdMedico, True)
            txtMedico.Properties.Buttons(0).Enabled = False
            txtMedico.Properties.Buttons(1).Enabled = False
        End If
    End Sub
    ''' <summary>
    ''' Lets the user pick an issued recipe of the current structure and loads its data and patient
    ''' into the form.
    ''' </summary>
    Private Sub btnCercaRicetta_Click(sender As Object, e As EventArgs) Handles btnCercaRicetta.Click
        ' ISNULL turns missing billing and sending flags into 0, so those columns always hold a
        ' value.
        Dim query As String = "SELECT distinct year(RicetteErogate.dataCompilazione) as AnnoSpedizione,RicetteErogate.Nre, Pazienti.IdPaziente ,Pazienti.Nominativo, RicetteErogate.dataCompilazione, RicetteErogate.dataSpedizione, tabStatoProcesso.DescProcesso,RicetteErogate.TipoRicetta,isnull(EmessaFattura,0) as EmessaFattura,isnull(InviatoFileC,0) as InviatoSinfonia,isnull(InviatoFileXML,0) as InviatoXML"
        query &= " FROM RicetteErogate  LEFT JOIN Pazienti ON RicetteErogate.CfAssistito = Pazienti.CFPaziente"
        query &= " left join tabStatoProcesso on RicetteErogate.statoProcesso=tabStatoProcesso.CodProcesso"
        ' The recipe list is limited to this structure as issuer and to the process state coded 8
        ' in statoProcesso, newest compilation date first.
        query &= " Where IdErogatore=" & Struttura.IdStruttura & " And RicetteErogate.statoProcesso=8"
        query &= " Order By RicetteErogate.dataCompilazione Desc"

        ' The year column uses a four-digit custom format and sets the extra filter flag with a
        ' preset value, so the list opens already narrowed by year.
        AddColumnsGridRicerca(0, "Anno", "AnnoSpedizione", 60, FormatType.Custom, "{0:0000}", ColumnSortMode.DisplayText, True, False, 0, True, "2023")
        AddColumnsGridRicerca(1, "NRE", "Nre", 100, FormatType.None, "", ColumnSortMode.DisplayText, True, False, 0, False, "")
        AddColumnsGridRicerca(2, "Paziente", "Nominativo", 200, FormatType.None, "", ColumnSortMode.DisplayText, True, False, 0, False, "")
        AddColumnsGridRicerca(3, "Data Compilazione", "dataCompilazione", 100, FormatType.DateTime, "", ColumnSortMode.Value, True, False, 0, False, "")
        AddColumnsGridRicerca(4, "Data Spedizione", "dataSpedizione", 100, FormatType.DateTime, "", ColumnSortMode.Value, True, False, 0, False, "")
        AddColumnsGridRicerca(5, "Stato", "DescProcesso", 100, FormatType.None, "", ColumnSortMode.DisplayText, True, False, 0, False, "")
        AddColumnsGridRicerca(6, "Tipo", "TipoRicetta", 40, FormatType.None, "", ColumnSortMode.DisplayText, True, False, 0, False, "")
        AddColumnsGridRicerca(7, "IdPaziente", "IdPaziente", 0, FormatType.None, "", ColumnSortMode.Value, False, False, 0, False, "")


        frmGriglia.nomefileVisualizzazione = "lstRicette"
        frmGriglia.cnnGriglia = GetConnectionString()
        frmGriglia.queryGriglia = query
        frmGriglia.ShowDialog()

        ' RigaGriglia indices follow the SELECT order: 1 is Nre, 2 is IdPaziente, 3 is the patient
        ' name.
        If RigaGriglia(0) <> "0" Then
            ' _NRE and _IdPaziente are assigned before CaricaDatiRicetta and Cerca_Record run, so
            ' both calls see the newly chosen recipe and patient.
            _NRE = RigaGriglia(1)
            _IdPaziente = RigaGriglia(2)

            txtPaziente.Text = RigaGriglia(3)

            'Ricerca solo ricetta senza caricare il paziente
            CaricaDatiRicetta()

            ' The patient is loaded last, after the recipe data, using the id taken from the
            ' chosen row.
            Cerca_Record(_IdPaziente)
        End If
    End Sub
    ''' <summary>
    ''' A drag is accepted only when it carries files; for any other data the effect stays unset, so
    ''' a drop is refused.
    ''' </summary>
    Private Sub PdfViewer_DragEnter(sender As Object, e As DragEventArgs) Handles PdfViewer.DragEnter
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            e.Effect = DragDropEffects.All
        End If
    End Sub

    ''' <summary>
    ''' Loads dropped PDF files into the viewer and records the path in txtFileReferto.
    ''' </summary>
    Private Sub PdfViewer_DragDrop(sender As Object, e As DragEventArgs) Handles PdfViewer.DragDrop
        Dim AryFiles() As String
        AryFiles = e.Data.GetData(DataFormats.FileDrop)

        ' Each accepted file replaces the one loaded before, so with several PDFs the last one
        ' stays loaded and its path is kept.
        For Each FileLoc As String In AryFiles
            Try
                Dim ext As String = System.IO.Path.GetExtension(FileLoc)

                ' The first file whose extension is not ".pdf" ends the whole handler, so any
                ' later files in the same drop are ignored.
                If ext <> ".pdf" Then Exit Sub
                ' The viewer is loaded before the path is written, so if loading throws,
                ' txtFileReferto keeps its old value.
                PdfViewer.LoadDocument(FileLoc)
                txtFileReferto.Text = FileLoc
            Catch ex As ArgumentException
                ' Only ArgumentException is caught and shown; after the message the loop goes on
                ' to the next file.
                MessageBox.Show(ex.Message)
            End Try
        Next

    End Sub
End Class
