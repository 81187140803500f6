' Prints a list of prescriptions, filtered by a date range and, optionally, by an operator and a
' facility. The two lookup buttons configure columns and a query for the shared frmGriglia dialog,
' show it, then read the chosen row from RigaGriglia. Each chosen id is stored in the field's Tag
' and its text in Text. StampaDocumento reads those Tags, the selected mode in rdTipoStampa and
' the matching date pair to build the SQL. It fills a DataSet, binds it to a layout loaded from
' disk and previews it.
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraReports.UI
Imports Media.Base.Framework
Imports Media.Base.Framework.Utility
Imports Media.Base.Framework.Interfaces
Imports Media.Base.Framework.ViewModels
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Columns

Public Class XfrmElencoRicette

    ''' <summary>
    ''' Lists every row of Proprietari in the lookup dialog. The grid columns are added in the same
    ''' order the code later reads back by index.
    ''' </summary>
    Private Sub txtAzienda_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles txtAzienda.ButtonClick
        Dim Sqlq As String = ""
        Sqlq = "SELECT [idProprietario],[Codice],[RagioneSociale],[Indirizzo],[Cap],[Localita],[Pr],[PIva],[CFProprietario],[NomeTitolare],[CFTitolare],"
        Sqlq = Sqlq & "[CodiceRegione],[CodiceAsl],[CodiceSSA],[TipoProprietario]"
        Sqlq = Sqlq & " FROM [Proprietari]"


        AddColumnsGridRicerca(0, "Codice", "Codice", 80, DevExpress.Utils.FormatType.None, "", DevExpress.XtraGrid.ColumnSortMode.DisplayText, True, False, 0, False, "")
        AddColumnsGridRicerca(1, "RagioneSociale", "RagioneSociale", 200, DevExpress.Utils.FormatType.None, "", DevExpress.XtraGrid.ColumnSortMode.DisplayText, True, False, 0, False, "")
        AddColumnsGridRicerca(2, "Indirizzo", "Indirizzo", 300, DevExpress.Utils.FormatType.None, "", DevExpress.XtraGrid.ColumnSortMode.DisplayText, True, False, 0, False, "")
        AddColumnsGridRicerca(3, "Cap", "Cap", 50, DevExpress.Utils.FormatType.None, "", DevExpress.XtraGrid.ColumnSortMode.DisplayText, True, False, 0, False, "")
        AddColumnsGridRicerca(4, "Località", "Localita", 150, DevExpress.Utils.FormatType.None, "", DevExpress.XtraGrid.ColumnSortMode.DisplayText, True, False, 0, False, "")
        AddColumnsGridRicerca(5, "Pr", "Pr", 50, DevExpress.Utils.FormatType.None, "", DevExpress.XtraGrid.ColumnSortMode.DisplayText, True, False, 0, False, "")
        AddColumnsGridRicerca(6, "P. Iva", "PIva", 150, DevExpress.Utils.FormatType.None, "", DevExpress.XtraGrid.ColumnSortMode.DisplayText, True, False, 0, False, "")
        AddColumnsGridRicerca(7, "C.F.Struttura", "CFProprietario", 150, DevExpress.Utils.FormatType.None, "", DevExpress.XtraGrid.ColumnSortMode.DisplayText, False, False, 0, False, "")
        AddColumnsGridRicerca(8, "Nome Titolare", "NomeTitolare", 150, DevExpress.Utils.FormatType.None, "", DevExpress.XtraGrid.ColumnSortMode.DisplayText, False, False, 0, False, "")
        AddColumnsGridRicerca(9, "Cod.Fisc.Tit.", "CFTitolare", 150, DevExpress.Utils.FormatType.None, "", DevExpress.XtraGrid.ColumnSortMode.DisplayText, False, False, 0, False, "")
        AddColumnsGridRicerca(10, "C.Reg.", "CodiceRegione", 90, DevExpress.Utils.FormatType.None, "", DevExpress.XtraGrid.ColumnSortMode.DisplayText, False, False, 0, False, "")
        AddColumnsGridRicerca(11, "Cod.ASL", "CodiceAsl", 90, DevExpress.Utils.FormatType.None, "", DevExpress.XtraGrid.ColumnSortMode.DisplayText, False, False, 0, False, "")
        AddColumnsGridRicerca(12, "Cod.SSA", "CodiceSSA", 90, DevExpress.Utils.FormatType.None, "", DevExpress.XtraGrid.ColumnSortMode.DisplayText, False, False, 0, False, "")
        ' The id column is added with zero width and is the value the caller checks in element 0
        ' of the returned row.
        AddColumnsGridRicerca(13, "Id", "idProprietario", 0, DevExpress.Utils.FormatType.None, "", DevExpress.XtraGrid.ColumnSortMode.DisplayText, False, False, 0, False, "")

        frmGriglia.nomefileVisualizzazione = "lstStrutture"
        frmGriglia.cnnGriglia = GetConnectionString()
        frmGriglia.queryGriglia = Sqlq
        frmGriglia.ShowDialog()

        ' Only a nonzero id in element 0 updates the field. Otherwise the previous facility and
        ' its Tag stay as they were.
        If Val(RigaGriglia(0)) <> 0 Then
            txtAzienda.Text = RigaGriglia(2)
            txtAzienda.Tag = RigaGriglia(0)
        End If
    End Sub

    ''' <summary>
    ''' The shared child counter is left untouched when the MDI parent is closing the form. When the
    ''' last counted child closes, the shared Struttura is cleared.
    ''' </summary>
    Private Sub XfrmStampaSpese_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If (e.CloseReason <> CloseReason.MdiFormClosing) Then
            m_ChildFormNumber = (m_ChildFormNumber - 1)
            If (m_ChildFormNumber = 0) Then
                Struttura = Nothing
            End If
        End If
    End Sub

    Private Sub XfrmElencoRicette_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Me.Top = 0
        Me.Left = 0

        ' A user with a linked facility and TipoUtente 2 gets that facility fixed. Leggi_Struttura
        ' fills Struttura, whose name and id are copied into the field, and the lookup button is
        ' disabled so the filter cannot be changed.
        If Utente.IdAzienda <> 0 And Utente.TipoUtente = 2 Then
            Leggi_Struttura(Utente.IdAzienda)
            txtAzienda.Text = Struttura.NomeStruttura
            txtAzienda.Tag = Struttura.IdStruttura
            txtAzienda.Properties.Buttons.Item(0).Enabled = False
        End If

        ' All four dates start at the first and last day of the managed year. The string is built
        ' day-first, so CDate depends on a culture that reads it that way.
        dtPresaDA.DateTime = CDate("01/01/" + modPrivato.AnnoGestione)
        dtPresaA.DateTime = CDate("31/12/" + modPrivato.AnnoGestione)
        dtErogatoDa.DateTime = CDate("01/01/" + modPrivato.AnnoGestione)
        dtErogatoA.DateTime = CDate("31/12/" + modPrivato.AnnoGestione)

    End Sub

    Private Sub btnEsci_Click(sender As Object, e As EventArgs) Handles btnEsci.Click
        Me.Close()
    End Sub

    Private Sub btnStampa_Click(sender As Object, e As EventArgs) Handles btnStampa.Click
        StampaDocumento()
    End Sub

    Private Sub StampaDocumento()
        Dim Sqlq As String = ""
        Dim Titolo As String = ""
        Dim mreport As New XtraReport
        Dim nomereport As String = ""
        nomereport = "rptElencoRicette.repx"

        Sqlq = "SELECT DataPresaInCarico,dataSpedizione as DataErogazione,Nre, Proprietari.RagioneSociale, Pazienti.Nominativo,statoProcesso,IdOperatorePresaInCarico,UtentePresaInCarico.Utente as OperatoreCarico,IdOperatoreErogato,UtenteErogato.Utente as OperatoreErogato"
        Sqlq = Sqlq & " FROM RicetteErogate with (nolock) "
        Sqlq = Sqlq & " INNER JOIN Proprietari ON RicetteErogate.IdErogatore = Proprietari.idProprietario "
        Sqlq = Sqlq & " INNER JOIN Pazienti ON RicetteErogate.CfAssistito = Pazienti.CFPaziente "
        Sqlq = Sqlq & " LEFT JOIN Utenti as UtentePresaInCarico ON RicetteErogate.IdOperatorePresaInCarico = UtentePresaInCarico.IdUtente"
        Sqlq = Sqlq & " LEFT JOIN Utenti as UtenteErogato ON RicetteErogate.IdOperatoreErogato = UtenteErogato.IdUtente"
        ' The always-true condition lets every optional filter below be appended as " And ..."
        ' whatever combination applies.
        Sqlq = Sqlq & " Where 1=1"

        ' Index 0 filters on the date the prescription was taken in charge and by the operator who
        ' took it. Any other index filters on dispensing date and the dispensing operator. Only
        ' the date pair of the selected mode is read.
        If rdTipoStampa.SelectedIndex = 0 Then
            Titolo = "Elenco Ricette per il periodo di presa in carico " + dtPresaDA.DateTime.ToShortDateString + " - " + dtPresaA.DateTime.ToShortDateString
            ' Style 112 turns the stored value into a yyyymmdd string, and the bounds use the same
            ' format. The text comparison therefore matches calendar order and ignores time of
            ' day, so a row stamped late on the end day is still included.
            Sqlq = Sqlq & " And CONVERT(char(8), RicetteErogate.dataPresaincarico, 112) Between '" & dtPresaDA.DateTime.ToString("yyyyMMdd") & "' AND '" & dtPresaA.DateTime.ToString("yyyyMMdd") & "'"
            If Val(txtOperatore.Tag) <> 0 Then
                Sqlq = Sqlq & " And RicetteErogate.IdOperatorePresaInCarico=" + Val(txtOperatore.Tag).ToString
            End If

        Else
            Titolo = "Elenco Ricette per il periodo di erogazione " + dtErogatoDa.DateTime.ToShortDateString + " - " + dtErogatoA.DateTime.ToShortDateString
            Sqlq = Sqlq & " And CONVERT(char(8), RicetteErogate.dataSpedizione, 112) Between '" & dtErogatoDa.DateTime.ToString("yyyyMMdd") & "' AND '" & dtErogatoA.DateTime.ToString("yyyyMMdd") & "'"
            ' Dispensing mode also requires statoProcesso to equal 8. Take-in-charge mode applies
            ' no status filter.
            Sqlq = Sqlq & " And statoProcesso=8"
            If Val(txtOperatore.Tag) <> 0 Then
                Sqlq = Sqlq & " And RicetteErogate.IdOperatoreErogato=" + Val(txtOperatore.Tag).ToString
            End If
        End If

        ' A Tag that does not yield a nonzero number adds no facility filter, so all facilities
        ' are listed.
        If Val(txtAzienda.Tag) <> 0 Then
            Sqlq = Sqlq & " And RicetteErogate.IdErogatore=" + Val(txtAzienda.Tag).ToString
        End If

        mreport.LoadLayout(PercorsoReport & "\" & nomereport)
        Dim sqlDataSource As DevExpress.DataAccess.Sql.SqlDataSource
        sqlDataSource = CType(mreport.DataSource, DevExpress.DataAccess.Sql.SqlDataSource)
        ' The layout's own SqlDataSource is detached from its connection provider service. The
        ' rows come from dsStampa, filled below with the query built above.
        sqlDataSource.RemoveService(GetType(DevExpress.DataAccess.Wizard.Services.IConnectionProviderService))
        Dim dsStampa As New DataSet
        Dim dataAdapter As SqlClient.SqlDataAdapter
        Using cnn As New SqlClient.SqlConnection(GetConnectionString())

            cnn.Open()
            dsStampa.Clear()
            dataAdapter = New SqlClient.SqlDataAdapter(Sqlq, cnn)
            dataAdapter.Fill(dsStampa, "Stampa")
            ' These names are the data set and table names the loaded layout receives as bridator data
            ' source.
            dsStampa.DataSetName = "Stampa"
            dsStampa.Tables(0).TableName = "vistaStampa"
            cnn.Close()
            cnn.Dispose()
        End Using
        ' With zero rows the report is never shown, and the user gets an information message
        ' instead.
        If dsStampa.Tables(0).Rows.Count > 0 Then
            mreport.DataSource = dsStampa
            ' Sets the value only if the layout declares a parameter named Titolo. If it does not,
            ' the title is silently dropped.
            For v = 0 To mreport.Parameters.Count - 1
                If mreport.Parameters.Item(v).Name = "Titolo" Then mreport.Parameters.Item(v).Value = Titolo
            Next
            ' Paper size and orientation set here override whatever the loaded layout specifies.
            mreport.PaperKind = System.Drawing.Printing.PaperKind.A4
            mreport.Landscape = True
            mreport.ShowPreviewDialog()

        Else
            Messaggi.Info("Nessun dato da stampare per i filtri selezionati", "Messaggio...")
        End If
    End Sub

    ''' <summary>
    ''' Enables only the date pair of the chosen mode and resets it to today, replacing the year
    ''' range set at load. The other pair is disabled and set to Nothing, which is harmless because
    ''' StampaDocumento never reads it in that mode.
    ''' </summary>
    Private Sub rdTipoStampa_SelectedIndexChanged(sender As Object, e As EventArgs) Handles rdTipoStampa.SelectedIndexChanged
        If rdTipoStampa.SelectedIndex = 0 Then
            dtPresaDA.Enabled = True
            dtPresaA.Enabled = True
            dtPresaDA.DateTime = Date.Now
            dtPresaA.DateTime = Date.Now
            dtErogatoDa.Enabled = False
            dtErogatoA.Enabled = False
            dtErogatoDa.DateTime = Nothing
            dtErogatoA.DateTime = Nothing
        Else
            dtErogatoDa.Enabled = True
            dtErogatoA.Enabled = True
            dtErogatoDa.DateTime = Date.Now
            dtErogatoA.DateTime = Date.Now
            dtPresaDA.Enabled = False
            dtPresaA.Enabled = False
            dtPresaDA.DateTime = Nothing
            dtPresaA.DateTime = Nothing

        End If
    End Sub

    ''' <summary>
    ''' Lists users with their facility and linked doctor through left joins, so users without
    ''' either still appear.
    ''' </summary>
    Private Sub txtOperatore_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles txtOperatore.ButtonClick
        Dim Sqlq As String = ""
        Sqlq = "SELECT  Utenti.IdUtente, Utenti.Utente, Utenti.IdStruttura, Utenti.TipoUtente, Proprietari.RagioneSociale as Struttura, MediciStruttura.Nominativo as Medico"
        Sqlq = Sqlq & " From Utenti LEFT JOIN  Proprietari ON Utenti.IdStruttura = Proprietari.idProprietario "
        Sqlq = Sqlq & " LEFT JOIN MediciStruttura ON Utenti.IdMedico = MediciStruttura.idMedico"

        AddColumnsGridRicerca(0, "User", "Utente", 180, DevExpress.Utils.FormatType.None, "", DevExpress.XtraGrid.ColumnSortMode.DisplayText, True, False, 0, False, "")
        AddColumnsGridRicerca(1, "Struttura", "Struttura", 200, DevExpress.Utils.FormatType.None, "", DevExpress.XtraGrid.ColumnSortMode.DisplayText, True, False, 0, False, "")
        AddColumnsGridRicerca(2, "Medico associato", "Medico", 200, DevExpress.Utils.FormatType.None, "", DevExpress.XtraGrid.ColumnSortMode.DisplayText, True, False, 0, False, "")
        AddColumnsGridRicerca(3, "Id", "idUtente", 0, DevExpress.Utils.FormatType.None, "", DevExpress.XtraGrid.ColumnSortMode.DisplayText, False, False, 0, False, "")

        frmGriglia.nomefileVisualizzazione = "lstUtenti"
        frmGriglia.cnnGriglia = GetConnectionString()
        frmGriglia.queryGriglia = Sqlq
        frmGriglia.ShowDialog()

        ' Element 0 is taken as the user id and element 1 as the displayed name. A zero id leaves
        ' the previous operator filter unchanged.
        If RigaGriglia(0) <> 0 Then
            txtOperatore.Tag = RigaGriglia(0)
            txtOperatore.Text = RigaGriglia(1).ToString
        End If
    End Sub
End Class
