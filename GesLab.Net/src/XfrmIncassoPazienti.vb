' Collects one patient payment against a quote or a prescription and returns it to the caller
' through DialogResult. Load fills in today's date and, when the logged-in user has a doctor id,
' that doctor's name. The doctor and document-number boxes open the shared search grid. Each
' picker registers columns with AddColumnsGridRicerca, sets the frmGriglia properties and then
' calls ShowDialog, in that order. It then reads the chosen row back from RigaGriglia. The doctor
' id is kept in txtMedico.Tag, which btnSalva_Click checks together with the amount and date
' before closing.
Imports Media.Base.Framework

''' <summary>
''' Dialog that collects one patient payment. It closes with DialogResult OK only after btnSalva
''' passes bridator checks; Chiudi is the cancel button.
''' </summary>
Public Class XfrmIncassoPazienti
    ''' <summary>
    ''' Holds the raw type passed to the constructor. The radio buttons, not this field, decide
    ''' which search txtNumDocumento_ButtonClick runs.
    ''' </summary>
    Private _TipoDocumento As Integer
    Private _NumDocumento As Integer
    Private _AnnoDocumento As Integer
    ''' <summary>
    ''' When not empty, this limits both document searches to this patient. Quotes are doubled
    ''' before the value goes into the SQL literal.
    ''' </summary>
    Private _CFPaziente As String
    ''' <summary>
    ''' A type of 2 selects Preventivo and 1 selects Ricetta. Any other value keeps the designer
    ''' default, Preventivo. A number or year of zero or less leaves bridator box empty.
    ''' </summary>
    Public Sub New(sTipoDocumento As Integer, sNumDocumento As Integer, sAnnoDocumento As Integer, sCFPaziente As String)
        InitializeComponent()
        _TipoDocumento = sTipoDocumento
        If sNumDocumento > 0 Then
            txtNumDocumento.Text = sNumDocumento.ToString
        End If
        If sAnnoDocumento > 0 Then
            txtAnnoDocumento.Text = sAnnoDocumento.ToString
        End If
        If sTipoDocumento = 2 Then
            rdTipoDocumentoPreventivo.Checked = True
        ElseIf sTipoDocumento = 1 Then
            rdTipoDocumentoRicetta.Checked = True
        End If
        _CFPaziente = sCFPaziente
    End Sub
    ''' <summary>
    ''' The doctor lookup runs only for a user id above zero. Otherwise the doctor stays empty until
    ''' picked by hand.
    ''' </summary>
    Private Sub XfrmIncassoPazienti_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim cnn As New SqlClient.SqlConnection(GetConnectionString())
        txtData.DateTime = Date.Now
        If Utente.IdMedico > 0 Then
            Try
                cnn.Open()
                ' Tag is set before the query runs, so the id is in place for the save check even
                ' if the name lookup throws and the exception is swallowed below.
                txtMedico.Tag = Utente.IdMedico
                txtMedico.Text = EseguiScalarSqlGenerico(cnn, "Select [Nominativo] From [MediciStruttura] Where IdMedico=" & Utente.IdMedico, Nothing)
            Catch ex As Exception
            Finally
                ' Runs after both success and failure, so the connection is closed on every path
                ' that opened it.
                If cnn.State = ConnectionState.Open Then cnn.Close()
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Lists only the doctors of the current structure. The id column is registered with width 0,
    ''' so the list shows names only.
    ''' </summary>
    Private Sub txtMedico_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtMedico.ButtonClick
        Dim strsql As String = "Select [idMedico],[Nominativo] " &
                " FROM [MediciStruttura] Where IdStruttura=" & Struttura.IdStruttura
        Call AddColumnsGridRicerca(0, "Nominativo", "Nominativo", 200, DevExpress.Utils.FormatType.None, "", DevExpress.XtraGrid.ColumnSortMode.DisplayText, True, False, 0, False, "")
        Call AddColumnsGridRicerca(1, "idMedico", "idMedico", 0, DevExpress.Utils.FormatType.None, "", DevExpress.XtraGrid.ColumnSortMode.DisplayText, False, False, 0, False, "")
        frmGriglia.nomefileVisualizzazione = "lstMedici"
        frmGriglia.cnnGriglia = GetConnectionString()
        frmGriglia.queryGriglia = strsql
        frmGriglia.ShowDialog()
        ' Element 0 is read as the doctor id and element 1 as the name, the same order as the
        ' SELECT list. A first value whose Val is 0 counts as no pick and leaves the box
        ' unchanged.
        If Val(RigaGriglia(0)) <> 0 Then
            txtMedico.Text = RigaGriglia(1)
            txtMedico.Tag = RigaGriglia(0)
        End If
    End Sub

    ''' <summary>
    ''' The checked radio button picks the quote or prescription query. Both queries are restricted
    ''' to the current structure, to the patient when one was given, and sorted newest first.
    ''' </summary>
    Private Sub txtNumDocumento_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtNumDocumento.ButtonClick
        Dim strsql As String
        If rdTipoDocumentoPreventivo.Checked Then
            ' Inner joins mean a quote appears only if its patient and executing doctor both exist
            ' in their tables.
            strsql = "Select Preventivi_Testa.idProg, Preventivi_Testa.DataDocumento, Preventivi_Testa.NrDocumento, MediciStruttura.Nominativo As Medico,Preventivi_Testa.CfAssistito, Pazienti.Nominativo, Preventivi_Testa.TotaleDocumento"
            strsql &= " From Preventivi_Testa INNER Join Pazienti On Preventivi_Testa.CfAssistito = Pazienti.CFPaziente INNER Join MediciStruttura On Preventivi_Testa.IdMedicoEsecutore = MediciStruttura.idMedico"
            strsql &= " Where Preventivi_Testa.IdErogatore=" & Struttura.IdStruttura
            If _CFPaziente <> "" Then strsql &= " And Preventivi_Testa.CfAssistito='" & _CFPaziente.Replace("'", "''") & "'"
            strsql &= " Order By DataDocumento desc, NrDocumento desc"
            Call AddColumnsGridRicerca(0, "Id", "idProg", 70, DevExpress.Utils.FormatType.None, "", DevExpress.XtraGrid.ColumnSortMode.DisplayText, False, False, 0, False, "")
            Call AddColumnsGridRicerca(1, "Data Preventivo", "DataDocumento", 120, DevExpress.Utils.FormatType.DateTime, "", DevExpress.XtraGrid.ColumnSortMode.DisplayText, True, False, 0, False, "")
            Call AddColumnsGridRicerca(2, "Num.Doc.", "NrDocumento", 100, DevExpress.Utils.FormatType.Numeric, "", DevExpress.XtraGrid.ColumnSortMode.Value, True, False, 0, False, "")
            Call AddColumnsGridRicerca(3, "Medico", "Medico", 200, DevExpress.Utils.FormatType.None, "", DevExpress.XtraGrid.ColumnSortMode.DisplayText, True, False, 0, False, "")
            Call AddColumnsGridRicerca(4, "Paziente", "Nominativo", 200, DevExpress.Utils.FormatType.None, "", DevExpress.XtraGrid.ColumnSortMode.DisplayText, True, False, 0, False, "")
            Call AddColumnsGridRicerca(5, "Cod.Fiscale", "CfAssistito", 130, DevExpress.Utils.FormatType.None, "", DevExpress.XtraGrid.ColumnSortMode.DisplayText, True, False, 0, False, "")
            Call AddColumnsGridRicerca(6, "Tot.Preventivo", "TotaleDocumento", 130, DevExpress.Utils.FormatType.Custom, "{0:c2}", DevExpress.XtraGrid.ColumnSortMode.Value, True, True, 2, False, "")
            frmGriglia.nomefileVisualizzazione = "lstPreventivi"
            frmGriglia.cnnGriglia = GetConnectionString()
            frmGriglia.queryGriglia = strsql
            frmGriglia.ShowDialog()
            ' Indices match the columns registered above: 1 is the quote date and 2 bridator number.
            ' The year comes from the date, e.g. 2023-05-10 gives "2023".
            If RigaGriglia(0) <> "0" Then
                txtNumDocumento.Text = RigaGriglia(2)
                txtAnnoDocumento.Text = Convert.ToDateTime(RigaGriglia(1)).ToString("yyyy")
            End If
        Else
            ' DISTINCT with the compilation year gives one row per prescription and year. A NULL
            ' EmessaFattura is shown as 0.
            strsql = "SELECT distinct year(RicetteErogate.dataCompilazione) as AnnoSpedizione,RicetteErogate.Nre, Pazienti.Nominativo, RicetteErogate.dataCompilazione, RicetteErogate.dataSpedizione, tabStatoProcesso.DescProcesso,RicetteErogate.TipoRicetta,isnull(EmessaFattura,0) as EmessaFattura"
            ' The LEFT JOIN keeps prescriptions with no matching patient when no patient filter is
            ' set. With the filter, the WHERE on Pazienti.CFPaziente drops them.
            strsql &= " FROM RicetteErogate  LEFT JOIN Pazienti ON RicetteErogate.CfAssistito = Pazienti.CFPaziente"
            strsql &= " left join tabStatoProcesso on RicetteErogate.statoProcesso=tabStatoProcesso.CodProcesso"
            strsql &= " Where IdErogatore=" & Struttura.IdStruttura
            If _CFPaziente <> "" Then strsql &= " And Pazienti.CFPaziente='" & _CFPaziente.Replace("'", "''") & "'"
            strsql &= " Order By RicetteErogate.dataCompilazione Desc"
            Call AddColumnsGridRicerca(0, "Anno", "AnnoSpedizione", 60, DevExpress.Utils.FormatType.Custom, "{0:0000}", DevExpress.XtraGrid.ColumnSortMode.DisplayText, True, False, 0, False, "")
            Call AddColumnsGridRicerca(1, "NRE", "Nre", 100, DevExpress.Utils.FormatType.None, "", DevExpress.XtraGrid.ColumnSortMode.DisplayText, True, False, 0, False, "")
            Call AddColumnsGridRicerca(2, "Paziente", "Nominativo", 200, DevExpress.Utils.FormatType.None, "", DevExpress.XtraGrid.ColumnSortMode.DisplayText, True, False, 0, False, "")
            Call AddColumnsGridRicerca(3, "Data Compilazione", "dataCompilazione", 100, DevExpress.Utils.FormatType.DateTime, "", DevExpress.XtraGrid.ColumnSortMode.Value, True, False, 0, False, "")
            Call AddColumnsGridRicerca(4, "Data Spedizione", "dataSpedizione", 100, DevExpress.Utils.FormatType.DateTime, "", DevExpress.XtraGrid.ColumnSortMode.Value, True, False, 0, False, "")
            Call AddColumnsGridRicerca(5, "Stato", "DescProcesso", 100, DevExpress.Utils.FormatType.None, "", DevExpress.XtraGrid.ColumnSortMode.DisplayText, True, False, 0, False, "")
            Call AddColumnsGridRicerca(6, "Tipo", "TipoRicetta", 40, DevExpress.Utils.FormatType.None, "", DevExpress.XtraGrid.ColumnSortMode.DisplayText, True, False, 0, False, "")
            Call AddColumnsGridRicerca(7, "Fatt", "EmessaFattura", 40, DevExpress.Utils.FormatType.None, "", DevExpress.XtraGrid.ColumnSortMode.Value, True, False, 0, False, "")
            frmGriglia.nomefileVisualizzazione = "lstRicette"
            frmGriglia.cnnGriglia = GetConnectionString()
            frmGriglia.queryGriglia = strsql
            frmGriglia.ShowDialog()
            ' Column 0 already holds the year, so it is copied as is. For example, a row with year
            ' 2023 puts "2023" in the year box and the Nre value in the number box. A first value
            ' of "0" counts as no pick.
            If RigaGriglia(0) <> "0" Then
                txtNumDocumento.Text = RigaGriglia(1)
                txtAnnoDocumento.Text = RigaGriglia(0)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Builds one message with a line for each failed check. The vbCrLf always appended afterwards
    ''' is removed by Trim, so a valid form gives an empty string and closes with OK. For example,
    ''' with Tag 0 and amount 0 the message holds two lines and the dialog stays open.
    ''' </summary>
    Private Sub btnSalva_Click(sender As Object, e As EventArgs) Handles btnSalva.Click
        Dim strMessaggio As String = ""
        ' Val turns an unset or non-numeric Tag into 0, so both cases count as a missing doctor.
        If Val(txtMedico.Tag) = 0 Then strMessaggio &= "Manca Medico" & vbCrLf
        If txtImporto.EditValue = 0 Then strMessaggio &= "Manca Importo" & vbCrLf
        ' Dates before 2020 are rejected. For example, 2019-12-31 fails and 2020-01-01 passes.
        If Not IsDate(txtData.DateTime) Or txtData.DateTime.Year < 2020 Then strMessaggio &= "Manca data o data incongruente" & vbCrLf
        strMessaggio &= vbCrLf
        If strMessaggio.Trim <> "" Then
            Messaggi.Critico("Attenzione!" & vbCrLf & strMessaggio & "Impossibile Continuare", "Messaggio...")
        Else
            ' Setting DialogResult before Close lets the caller that opened the form with
            ' ShowDialog see OK and read the entered fields.
            Me.DialogResult = DialogResult.OK
            Me.Close()
        End If

    End Sub

    Private Sub txtNumDocumento_EditValueChanged(sender As Object, e As EventArgs) Handles txtNumDocumento.EditValueChanged

    End Sub
End Class
