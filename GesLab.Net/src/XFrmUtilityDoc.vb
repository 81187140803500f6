' Lists fiscal documents from DocumentiFiscali, joined to patient names, for the current
' Struttura, and lets the user delete a row not yet transferred to the ADE. On load, the emission
' range is set to the whole AnnoGestione year. A type-2 user with a company also has that
' company's structure read. The Filtra button and every deletion both rebuild the grid through
' CaricaDocumenti, which builds its query from the radio groups and date editors. Closing the form
' decrements a shared child-form counter and resets Struttura when the last child form goes.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.Utils
Imports DevExpress.XtraPrinting
Imports System.Security.Cryptography
Imports System.Data.SqlClient
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraEditors.Controls
Imports System.ServiceModel
Imports Media.Base.Framework

Public Class XfrmUtilityDoc

    Private Sub btnFiltra_Click(sender As Object, e As EventArgs) Handles btnFiltra.Click
        CaricaDocumenti()
    End Sub
    Private Sub XfrmUtilityDoc_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' When the MDI parent is closing, the counter is left alone; otherwise Struttura is
        ' cleared only once no child form remains open.
        If e.CloseReason <> CloseReason.MdiFormClosing Then
            m_ChildFormNumber -= 1
            If m_ChildFormNumber = 0 Then Struttura = New strStruttura
        End If

    End Sub

    Private Sub XfrmUtilityDoc_Load(sender As Object, e As EventArgs) Handles Me.Load
        Me.Top = 0
        Me.Left = 0

        ' Only a type-2 user bound to a nonzero company reloads the structure here; other users
        ' keep the Struttura already set, which CaricaDocumenti filters on.
        If Utente.IdAzienda <> 0 And Utente.TipoUtente = 2 Then
            Leggi_Struttura(Utente.IdAzienda)
        End If

        dtEmissioneDA.DateTime = CDate("01/01/" & AnnoGestione)
        dtEmissioneA.DateTime = CDate("31/12/" & AnnoGestione)
    End Sub

    Private Sub mnuEliminaRigo_Click(sender As Object, e As EventArgs) Handles mnuEliminaRigo.Click
        '///Cancellazione Riga Documento NON ANCORA TRASFERITO ALL'ADE
        Dim strSQL As String = ""
        ' With no focused row there is nothing to delete.
        If grdVista.GetDataRow(grdVista.FocusedRowHandle) Is Nothing Then Exit Sub
        Dim lngIdSpesa As Long = CType(grdVista.GetDataRow(grdVista.FocusedRowHandle)("idSpesa"), Long)
        Dim Trasferito As Boolean = CType(grdVista.GetDataRow(grdVista.FocusedRowHandle)("Trasferito"), Boolean)
        Dim SqlConnessione As SqlConnection = New SqlConnection(GetConnectionString)
        ' An idSpesa of zero is treated as no document.
        If lngIdSpesa = 0 Then Exit Sub
        ' Rows already sent to the ADE are refused before any confirmation is asked.
        If Trasferito = True Then
            Messaggi.Critico("Attenzione!Documento già trasferito all'ADE." & vbCrLf & "Impossibile eliminarlo!", "Messaggio...")
            Exit Sub
        End If
        If Messaggi.SiNo("Vuoi eliminare il documento selezionato?", "Messaggio...", MessageBoxIcon.Question) = DialogResult.No Then Exit Sub

        Try
            SqlConnessione.Open()
            ' The Finally closes the connection even if the delete fails, and the grid is reloaded
            ' afterwards either way.
            strSQL = "Delete DocumentiFiscali WHERE idSpesa = " & lngIdSpesa.ToString
            EseguiComandoSql(SqlConnessione, strSQL, Nothing)
        Catch ex As Exception
            Messaggi.Errore(ex.Message, "Attenzione!")
        Finally
            If SqlConnessione.State = ConnectionState.Open Then SqlConnessione.Close()
        End Try
        CaricaDocumenti()
    End Sub

    Private Sub CaricaDocumenti()
        Dim SqlConnessione As SqlConnection = New SqlConnection(GetConnectionString)
        Dim strSQL As String = ""

        strSQL = "SELECT DocumentiFiscali.idSpesa, DocumentiFiscali.TipoDocumento, DocumentiFiscali.dataEmissione, DocumentiFiscali.repartoDoc, DocumentiFiscali.numDocumento, DocumentiFiscali.cfPaziente, "
        strSQL &= " (isnull(DocumentiFiscali.importoEsami,0)+isnull(DocumentiFiscali.importoTicket,0)) As TotFattura, DocumentiFiscali.diniegoInvioFattura, DocumentiFiscali.Trasferito, DocumentiFiscali.DataInvio, DocumentiFiscali.ProtocolloInvio,"
        strSQL &= "Pazienti.Nominativo FROM DocumentiFiscali INNER JOIN Pazienti ON DocumentiFiscali.cfPaziente = Pazienti.CFPaziente"

        ' Each radio group adds an And clause only for index 1 or 2; index 0 adds none, so all
        ' rows of that kind pass.
        strSQL &= " Where IdStruttura=" & Struttura.IdStruttura
        If rdTipoRicetta.SelectedIndex = 1 Then
            strSQL &= " And DocumentiFiscali.Trasferito=1"
        ElseIf rdTipoRicetta.SelectedIndex = 2 Then
            strSQL &= " And DocumentiFiscali.Trasferito=0"
        End If
        If rdTipoDocumenti.SelectedIndex = 1 Then
            strSQL &= " And DocumentiFiscali.TipoDocumento='F'"
        ElseIf rdTipoDocumenti.SelectedIndex = 2 Then
            strSQL &= " And DocumentiFiscali.TipoDocumento='N'"
        End If
        ' Comparing yyyyMMdd text drops the time of day, so a document issued late on the end date
        ' still falls inside the range.
        strSQL &= " And CONVERT(char(8), DocumentiFiscali.dataEmissione, 112) Between '" & dtEmissioneDA.DateTime.ToString("yyyyMMdd") & "' AND '" & dtEmissioneA.DateTime.ToString("yyyyMMdd") & "'"

        strSQL &= " Order By DocumentiFiscali.dataEmissione, DocumentiFiscali.numDocumento,DocumentiFiscali.repartoDoc"
        Try
            Dim objDataSet As DataSet = New DataSet
            Dim objDataAdapter As SqlDataAdapter = New SqlDataAdapter(strSQL, SqlConnessione)
            ' Fill opens the closed connection itself and closes it again, so the later Close only
            ' matters if something left it open.
            objDataAdapter.Fill(objDataSet, "griglia")
            gridVista.DataSource = objDataSet.Tables("griglia")
        Catch ex As Exception
            Messaggi.Errore(ex.Message, "Attenzione!")
        End Try
        SqlConnessione.Close()
        SqlConnessione.Dispose()
    End Sub

    Private Sub btnEsci_Click(sender As Object, e As EventArgs) Handles btnEsci.Click
        ' Closing raises FormClosing, which updates the child-form counter.
        Me.Close()
    End Sub
End Class
