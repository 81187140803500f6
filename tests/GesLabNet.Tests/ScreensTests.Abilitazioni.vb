Imports GesLab.Net

''' <summary>
''' Pulsanti che lo stato della schermata abilita: incassi, preventivi ed estratto della cartella clinica,
''' ricerca e riferimento della nota di credito.
''' </summary>
Partial Public Class ScreensTests

  <Fact>
  Public Sub CartellaClinica_PrestazioniDaPreventivoIncassoEliminatoEdEstratto()
    ' All the tables for the chart and the quote are emptied, so the only quote is the one seeded
    ' below.
    srv.Esegui("Delete From CartellaClinica_Anagrafica;Delete From CartellaClinica_Prestazioni;Delete From CartellaClinica_Pagamenti;Delete From Preventivi_Testa;Delete From Preventivi_Corpo")
    srv.Esegui("Insert Into Preventivi_Testa(IdErogatore,DataDocumento,NrDocumento,CfAssistito,IdMedicoEsecutore,TotaleDocumento) Values(1,@p0,'12','BNCNNA80A41F839X',1,60)", Date.Today)
    ' The body row is tied to the header through max(idProg): two units at 30 each, 60 in total,
    ' as in the header.
    srv.Esegui("Insert Into Preventivi_Corpo(idTesta,codPrestazione,descrPrestazione,qtaDaErogare,prezzo) Select max(idProg),'23.20','Otturazione',2,30 From Preventivi_Testa")
    Esegui(
      Sub(inizio)
        Dim frm = Apri(Of XfrmCartellaCli)(inizio, "Cartella Clinica")
        frm.btnNuovo.PerformClick()
        ' The lookup button opens the patient grid, which RispondiDialoghi answers with its first
        ' row.
        frm.txtPaziente.PerformButtonClick(frm.txtPaziente.Properties.Buttons(0))
        ' The tab is selected before btnLoadPreventivi is checked for Enabled.
        frm.tabPanel.SelectedPage = frm.TabPage4
        Assert.True(frm.btnLoadPreventivi.Enabled)
        frm.btnLoadPreventivi.PerformClick()
        Assert.Equal(1, frm.gridPrestazioni.RowCount)
        frm.tabPanel.SelectedPage = frm.TabPage5
        ' Incassa answers the payment dialog that the menu opens, with an amount of 40.
        Incassa(AddressOf frm.mnuAggiungiIncasso.PerformClick, 40D)
        Assert.Equal(1, frm.gridPagamenti.RowCount)
        frm.btnStampaEstratto.PerformClick()
        Assert.Contains("Anteprima di stampa", anteprime)
        ' The first payment row is focused so that the delete menu acts on it.
        frm.gridPagamenti.FocusedRowHandle = 0
        frm.mnuEliminaIncasso.PerformClick()
        Assert.Equal(0, frm.gridPagamenti.RowCount)
        frm.btnSalva.PerformClick()
        frm.Close()
      End Sub)
    Dim prestazione As DataRow = srv.Leggi("Select * From CartellaClinica_Prestazioni").Rows(0)
    Assert.Equal("12", prestazione("Nre"))
    ' The service row is linked to the quote: Nre takes its NrDocumento '12', and its code matches
    ' the quote body.
    Assert.Equal(2, CInt(prestazione("TipoDocumento")))
    Assert.Equal("23.20", prestazione("codPrestazione"))
    Assert.Equal(0, srv.Leggi("Select * From CartellaClinica_Pagamenti").Rows.Count)
  End Sub

  ''' <summary>Il dialogo dell'incasso che il menu apre: medico dalla griglia, importo, bonifico, Salva.</summary>
  Private Shared Sub Incassa(menu As Action, importo As Decimal)
    ' The Windows Forms timer ticks on the UI thread even while the modal dialog runs its own
    ' loop. That is why it is started before menu() blocks.
    Using risposta As New Timer With {.Interval = 100}
      AddHandler risposta.Tick,
        Sub()
          Dim incasso = Application.OpenForms.OfType(Of XfrmIncassoPazienti)().FirstOrDefault()
          ' Ticks before the dialog is shown do nothing and simply wait for it.
          If incasso Is Nothing OrElse Not incasso.Visible Then Return
          ' The timer is stopped first, so the next tick cannot fill in the dialog again while
          ' Salva runs.
          risposta.Stop()
          incasso.txtMedico.PerformButtonClick(incasso.txtMedico.Properties.Buttons(0))
          incasso.txtImporto.EditValue = importo
          incasso.rdBonifico.Checked = True
          incasso.btnSalva.PerformClick()
        End Sub
      risposta.Start()
      ' menu() returns once the dialog has closed. Using then disposes the timer.
      menu()
    End Using
  End Sub

  <Fact>
  Public Sub DocumentiFiscali_CercaFattureENotaCreditoSulRiferimento_SalvaLaNota()
    srv.Esegui("Delete From DocumentiFiscali")
    ' The invoice has type F, department A, number 7, dated three days ago, with 25.5 for the
    ' tests. A second document of type N, department B, is added so the search has to pick the
    ' invoice.
    srv.Esegui("Insert Into DocumentiFiscali(TipoDocumento,IdStruttura,dataEmissione,repartoDoc,numDocumento,dataPagamento,cfPaziente,importoEsami,importoTicket,flagOperazione) Values('F',1,@p0,'A',7,@p0,'BNCNNA80A41F839X',25.5,0,'I')", Date.Today.AddDays(-3))
    srv.Esegui("Insert Into DocumentiFiscali(TipoDocumento,IdStruttura,dataEmissione,repartoDoc,numDocumento,dataPagamento,cfPaziente,importoEsami,importoTicket,flagOperazione) Values('N',1,@p0,'B',2,@p0,'BNCNNA80A41F839X',5,0,'R')", Date.Today.AddDays(-1))
    Esegui(
      Sub(inizio)
        Dim frm = Apri(Of xfrmDocumentiFiscali)(inizio, "Documenti Fiscali")
        ' Attendi waits for the form to finish loading, which shows up as today's date in txtData.
        Attendi(Function() frm.txtData.DateTime = Date.Today)
        ' Choosing type index 1 is what enables the invoice search checked just below.
        frm.rdTipoDocumento.SelectedIndex = 1
        Assert.True(frm.btnCercaFatture.Enabled)
        frm.btnCercaFatture.PerformClick()
        ' Department, number and date of the chosen invoice are copied into the reference fields.
        ' The date is compared in short format "d".
        Assert.Equal({"A", "7", Date.Today.AddDays(-3).ToString("d")}, {frm.txtRifReparto.Text, CStr(frm.txtRifProg.EditValue), frm.txtRifData.DateTime.ToString("d")})
        Assert.Equal(1, frm.rdTipoDocumento.SelectedIndex)
        frm.txtNominativo.PerformButtonClick(frm.txtNominativo.Properties.Buttons(0))
        frm.txtCodiceEsame.Text = "89.7"
        frm.btnAddEsame.PerformClick()
        frm.btnSalvaDocumento.PerformClick()
        frm.Close()
      End Sub)
    ' la fattura resta com'era, la nota è una riga nuova che vi si riferisce
    Dim fattura As DataRow = srv.Leggi("Select * From DocumentiFiscali Where TipoDocumento='F'").Rows.Cast(Of DataRow).Single()
    Assert.Equal(7, CInt(fattura("numDocumento")))
    Assert.Equal("I", fattura("flagOperazione"))
    ' The new note is the only type N row with an empty department. The seeded note has department
    ' B.
    Dim nota As DataRow = srv.Leggi("Select * From DocumentiFiscali Where TipoDocumento='N' And repartoDoc=''").Rows.Cast(Of DataRow).Single()
    Assert.Equal("A", nota("repDocRiferimento"))
    Assert.Equal(7, CInt(nota("numDocRiferimento")))
    Assert.Equal(Date.Today.AddDays(-3), CDate(nota("dataDocFattRiferimento")).Date)
    Assert.Equal("BNCNNA80A41F839X", nota("cfPaziente"))
    ' importoEsami is 25.5, the rate of code 89.7 seeded in the constructor.
    Assert.Equal(25.5D, CDec(nota("importoEsami")))
  End Sub

End Class
