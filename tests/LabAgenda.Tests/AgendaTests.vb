Imports System.IO
Imports DevExpress.XtraScheduler

''' <summary>
''' I lavori dell'agenda, dalla finestra principale come la apre il programma, sul database dello stand-in.
''' </summary>
<Collection("Agenda")>
Public Class AgendaTests

  ''' <summary>
  ''' Shared by every test of the Agenda collection: one server and one database for the whole run,
  ''' so each test must start from the data reset in the constructor.
  ''' </summary>
  Private ReadOnly db As Ambiente

  ''' <summary>
  ''' xUnit builds a new instance, and so runs this constructor, before each test. Reseeding the
  ''' tables and resetting the shared Privato fields keeps a test independent of the rows that
  ''' earlier tests added, edited or deleted. The structure id is looked up by name because DELETE
  ''' does not reset IDENTITY, so ids keep growing from test to test.
  ''' </summary>
  Public Sub New(ByVal ambiente As Ambiente)
    db = ambiente
    db.DatiDiProva()
    Privato.IdStruttura = db.IdStruttura("Laboratorio Uno")
    Privato.IdMedico = 0
    Privato.FiltroMediciSelezionati = ""
  End Sub

  ''' <summary>
  ''' Shows the form without blocking, then pumps messages for 200 ms so its load handlers fill the
  ''' scheduler storage before the test reads it.
  ''' </summary>
  Private Shared Function ApriAgenda() As frmAgenda
    Dim frm As New frmAgenda
    frm.Show()
    Attendi()
    Return frm
  End Function

  ''' <summary>
  ''' Sorts the subjects alphabetically so that assertions do not depend on the order in which
  ''' appointments are loaded.
  ''' </summary>
  Private Shared Function Soggetti(ByVal frm As frmAgenda) As String()
    Return frm.schedulerStorage.Appointments.Items.Select(Function(a) a.Subject).OrderBy(Function(s) s).ToArray
  End Function

  <Fact>
  Public Sub SelezionaStruttura_CaricaIMediciDellaStruttura()
    ' Structure id 0 is set before opening. The three resources expected below equal all the
    ' medici seeded across both structures.
    Privato.IdStruttura = 0
    Dim frm As frmAgenda = ApriAgenda()
    Try
      Assert.Equal(3, frm.schedulerStorage.Resources.Items.Count)
      ' The handler is registered before the ribbon click because the structure dialog opens
      ' modally and blocks. The nested grid handler is registered inside it, before the button
      ' that opens the grid. Row handle 1 is the second row, which the assertions expect to be
      ' Laboratorio Due.
      QuandoAperto(Of frmSelezionaStruttura)(
        Sub(s)
          QuandoAperto(Of frmGriglia)(
            Sub(g)
              g.grdVista.FocusedRowHandle = 1
              g.mnuSeleziona.PerformClick()
            End Sub)
          s.txtAzienda.PerformButtonClick(s.txtAzienda.Properties.Buttons(0))
          s.btnOk.PerformClick()
        End Sub)
      Premi(frm.ribbonControl, frm.btnSelezionaStruttura)
      Assert.Equal("Laboratorio Due", frm.titoloStruttura.Caption)
      Assert.Equal(db.IdStruttura("Laboratorio Due"), Privato.IdStruttura)
      ' Laboratorio Due has only VERDI LUCA and no seeded appointments, hence the single resource
      ' and the empty storage.
      Assert.Equal({"VERDI LUCA"}, frm.schedulerStorage.Resources.Items.Select(Function(r) r.Caption))
      Assert.Empty(frm.schedulerStorage.Appointments.Items)
    Finally
      frm.Close()
    End Try
  End Sub

  <Fact>
  Public Sub FiltraMedici_MostraSoloIMediciScelti()
    Dim frm As frmAgenda = ApriAgenda()
    Try
      Dim rossi As Integer = db.IdMedico("ROSSI MARIO")
      ' In the seed, BIANCHI ANNA owns only the ESPOSITO CIRO appointment.
      frm.cmbMedico.EditValue = db.IdMedico("BIANCHI ANNA")
      Assert.Equal({"ESPOSITO CIRO"}, Soggetti(frm))
      ' Clearing the combo must bring Privato.IdMedico back to 0 before the multi-select filter is
      ' tried.
      frm.cmbMedico.EditValue = Nothing
      Assert.Equal(0, Privato.IdMedico)
      QuandoAperto(Of XfrmselezionaMedici)(
        Sub(s)
          ' List values are medico ids, so only ROSSI MARIO's row ends up checked.
          For i As Integer = 0 To s.lstMedici.ItemCount - 1
            s.lstMedici.SetItemChecked(i, CInt(s.lstMedici.GetItemValue(i)) = rossi)
          Next
          s.btnOk.PerformClick()
        End Sub)
      Premi(frm.ribbonControl, frm.btnFiltraMedici)
      ' With one medico checked, the saved filter is exactly his id as text. His two seeded
      ' appointments, RUSSO ANNA today and ROMANO PIA tomorrow, remain.
      Assert.Equal(rossi.ToString, Privato.FiltroMediciSelezionati)
      Assert.Equal({"ROSSI MARIO"}, frm.schedulerStorage.Resources.Items.Select(Function(r) r.Caption))
      Assert.Equal({"ROMANO PIA", "RUSSO ANNA"}, Soggetti(frm))
    Finally
      frm.Close()
    End Try
  End Sub

  <Fact>
  Public Sub NuovoAppuntamento_SiRivedeDopoIlRiavvio()
    Dim frm As frmAgenda = ApriAgenda()
    ' Two days ahead at 15:00, a day with no seeded appointments.
    Dim inizio As Date = Today.AddDays(2).AddHours(15)
    Dim apt As Appointment = frm.schedulerStorage.CreateAppointment()
    apt.Start = inizio
    apt.End = inizio.AddMinutes(20)
    apt.Subject = "GALLO ENZO"
    apt.ResourceId = db.IdMedico("ROSSI MARIO")
    apt.LabelKey = 3
    apt.CustomFields("IdPaziente") = 7
    ' Adding to the storage is the step expected to write the row. The form is then closed and
    ' reopened so the assertions read it back from the database, not from memory.
    frm.schedulerStorage.Appointments.Add(apt)
    frm.Close()

    frm = ApriAgenda()
    Try
      Dim letto As Appointment = frm.schedulerStorage.Appointments.Items.Single(Function(a) a.Subject = "GALLO ENZO")
      Assert.Equal(inizio, letto.Start)
      Assert.Equal(inizio.AddMinutes(20), letto.End)
      Assert.Equal(db.IdMedico("ROSSI MARIO"), CInt(letto.ResourceId))
      Assert.Equal(3, CInt(letto.LabelKey))
      Assert.Equal(7, CInt(letto.CustomFields("IdPaziente")))
    Finally
      frm.Close()
    End Try
  End Sub

  <Fact>
  Public Sub ModificaEEliminaAppuntamento_ScrittiNelDatabase()
    Dim frm As frmAgenda = ApriAgenda()
    Try
      Dim apt As Appointment = frm.schedulerStorage.Appointments.Items.Single(Function(a) a.Subject = "RUSSO ANNA")
      apt.Subject = "RUSSO ANNA MARIA"
      ' The seeded end is today at 09:30; adding 15 minutes gives 09:45, which is
      ' Today.AddHours(9.75) below.
      apt.End = apt.End.AddMinutes(15)
      apt.StatusKey = 1
      frm.schedulerStorage.Appointments.Update(apt)
      ' Update is expected to write through at once, so the row is read straight from the table by
      ' the appointment id.
      Dim riga As DataRow = db.Leggi("SELECT Soggetto, EndTime, Status FROM Appuntamenti WHERE ID = @p0", apt.Id).Rows(0)
      Assert.Equal("RUSSO ANNA MARIA", riga("Soggetto"))
      Assert.Equal(Today.AddHours(9.75), CDate(riga("EndTime")))
      Assert.Equal(1, CInt(riga("Status")))

      frm.schedulerStorage.Appointments.Remove(apt)
      Assert.Equal(0, db.Leggi("SELECT ID FROM Appuntamenti WHERE ID = @p0", apt.Id).Rows.Count)
      ' Three seeded appointments minus the removed one.
      Assert.Equal(2, db.Leggi("SELECT ID FROM Appuntamenti").Rows.Count)
    Finally
      frm.Close()
    End Try
  End Sub

  ' la finestra di modifica dello scheduler: cambiato solo l'oggetto, l'appuntamento resta del suo medico
  <Fact>
  Public Sub ModificaDallaFinestra_TieneIlMedicoDopoIlRiavvio()
    ' Filled inside the dialog handler and checked only after the form has closed.
    Dim risorsa As String = Nothing
    Dim frm As frmAgenda = ApriAgenda()
    Try
      ' Single fails unless the scheduler hosts exactly one DataGridView. Column 2 holds the
      ' subject, and column 0 is used to set the current cell.
      Dim elenco As DataGridView = Controlli(frm.schedulerControl).OfType(Of DataGridView).Single
      elenco.CurrentCell = elenco.Rows.Cast(Of DataGridViewRow).Single(Function(r) CStr(r.Cells(2).Value) = "ESPOSITO CIRO").Cells(0)
      ' The edit dialog is matched by its title. Its first ComboBox shows the resource, its first
      ' TextBox holds the subject, and AcceptButton confirms.
      QuandoAperto(Function(f) f.Text = "Appuntamento",
                   Sub(f)
                     risorsa = Controlli(f).OfType(Of ComboBox).First.Text
                     Controlli(f).OfType(Of TextBox).First.Text = "ESPOSITO CIRO CONTROLLO"
                     CType(f.AcceptButton, Button).PerformClick()
                   End Sub)
      Controlli(frm.schedulerControl).OfType(Of Button).Single(Function(b) b.Text = "Modifica").PerformClick()
    Finally
      frm.Close()
    End Try
    ' The dialog must have shown BIANCHI ANNA, and after reopening the edited appointment must
    ' still belong to her.
    Assert.Equal("BIANCHI ANNA", risorsa)
    frm = ApriAgenda()
    Try
      Dim letto As Appointment = frm.schedulerStorage.Appointments.Items.Single(Function(a) a.Subject = "ESPOSITO CIRO CONTROLLO")
      Assert.Equal(db.IdMedico("BIANCHI ANNA"), CInt(letto.ResourceId))
    Finally
      frm.Close()
    End Try
  End Sub

  ''' <summary>
  ''' Depth-first over all nested controls, each parent before its children.
  ''' </summary>
  Private Shared Function Controlli(ByVal c As Control) As IEnumerable(Of Control)
    Return c.Controls.Cast(Of Control).SelectMany(Function(x) {x}.Concat(Controlli(x)))
  End Function

  <Fact>
  Public Sub AggiungiPaziente_ControllaCampiECodiceDoppio()
    Dim messaggi As New List(Of String)
    Dim esito As New List(Of String)
    ' The handler is registered before ShowDialog so that the whole scripted session runs inside
    ' the modal loop.
    Using frm As New XfrmAddPaziente
      QuandoAperto(Of XfrmAddPaziente)(
        Sub(p)
          ' Each message handler stops after its first match, so one must be registered before
          ' every click that shows a message box. This first click has the required fields empty.
          QuandoMessaggio(messaggi)
          p.btnEsegui.PerformClick()
          ' None means the form stayed open after the rejected save.
          esito.Add(p.DialogResult.ToString)
          ' This is the seeded patient's codice fiscale, so the second save must report a
          ' duplicate.
          p.txtCodFisc.Text = "SPSCRI80A01F839V"
          p.txtNominativo.Text = "ESPOSITO CIRO"
          QuandoMessaggio(messaggi)
          p.btnEsegui.PerformClick()
          esito.Add(p.DialogResult.ToString)
          ' The calculator fills the code. For Rossi, Maria, female, 15 March 1985, F839 it begins
          ' RSS from the surname consonants, then MRA (consonants M and R plus the vowel A), then
          ' 85, C for March, and 55 because 40 is added to the day for women.
          QuandoAperto(Of XfrmCalcoloCodFisc)(
            Sub(c)
              c.txtCognome.Text = "Rossi"
              c.txtNome.Text = "Maria"
              c.rdgSesso.EditValue = "F"
              c.txtDataNascita.DateTime = New Date(1985, 3, 15)
              c.txtComune.Text = "Napoli"
              c.txtPr.Text = "NA"
              c.txtCap.Text = "80100"
              c.txtCodComune.Text = "F839"
              c.btnOk.PerformClick()
            End Sub)
          p.btnCreaCodiceFiscale.PerformClick()
          QuandoMessaggio(messaggi)
          p.btnEsegui.PerformClick()
        End Sub)
      Assert.Equal(DialogResult.OK, frm.ShowDialog())
      Assert.Equal({"None", "None"}, esito)
      Assert.Equal(3, messaggi.Count)
      Assert.Contains("obbligatori", messaggi(0))
      Assert.Contains("già presente", messaggi(1))
      Assert.Contains("salvati", messaggi(2))
      ' The new id is shown in txtIdPaziente; name and town are stored uppercase.
      Dim riga As DataRow = db.Leggi("SELECT * FROM Pazienti WHERE idPaziente = @p0", CInt(frm.txtIdPaziente.Text)).Rows(0)
      Assert.Equal("RSSMRA85C55F839X", riga("CFPaziente"))
      Assert.Equal("ROSSI MARIA", riga("Nominativo"))
      Assert.Equal("NAPOLI", riga("Localita"))
      Assert.Equal(New Date(1985, 3, 15), CDate(riga("DataNascita")))
      ' The duplicate was not inserted, so only the seeded row has that code.
      Assert.Equal(1, db.Leggi("SELECT idPaziente FROM Pazienti WHERE CFPaziente = 'SPSCRI80A01F839V'").Rows.Count)
    End Using
  End Sub

  ' regole del codice: cognome corto completato con X, nome con più di tre consonanti (1a, 3a e 4a)
  <Fact>
  Public Sub CalcoloCodiceFiscale_CognomeCortoENomeConQuattroConsonanti()
    ' Fo has only the consonant F and the vowel O, padded with X to FOX. Gianfranco has the
    ' consonants G, N, F, R, N, C, more than three, so the 1st, 3rd and 4th give GFR. Then 1926
    ' gives 26, March gives C, the day is 24, and the uppercased F205 is followed by the check
    ' letter I.
    Using c As New XfrmCalcoloCodFisc
      c.Show()
      c.txtCognome.Text = "Fo"
      c.txtNome.Text = "Gianfranco"
      c.txtDataNascita.DateTime = New Date(1926, 3, 24)
      c.txtCodComune.Text = "f205"
      c.btnCalcola.PerformClick()
      Assert.Equal("FOXGFR26C24F205I", c.txtCodFiscale.Text)
    End Using
  End Sub

  <Fact>
  Public Sub CercaAppuntamenti_DelMedicoDallaData()
    Dim frm As frmAgenda = ApriAgenda()
    Try
      Dim righe As New List(Of String)
      ' ROSSI MARIO is selected before the search opens, so its first listing shows his two
      ' appointments.
      frm.cmbMedico.EditValue = db.IdMedico("ROSSI MARIO")
      QuandoAperto(Of XfrmCercaAppuntamento)(
        Sub(c)
          ' Records the grid as one comma-joined string per read; an empty result gives an empty
          ' string.
          Dim leggi = Sub() righe.Add(String.Join(",", CType(c.gridVista.DataSource, DataTable).Rows.Cast(Of DataRow).Select(Function(r) r("Soggetto") & " " & r("OraAppuntamento") & " " & r("Medico"))))
          leggi()
          c.txtFiltro.Text = "ROM"
          ' The filter "ROM" leaves only ROMANO PIA. The date two days ahead has no seeded
          ' appointments, so it leaves nothing.
          c.btnCerca.PerformClick()
          leggi()
          c.txtData.DateTime = Today.AddDays(2)
          c.btnCerca.PerformClick()
          leggi()
          c.btnChiudi.PerformClick()
        End Sub)
      Premi(frm.ribbonControl, frm.btnCercaAppuntamenti)
      Assert.Equal({"RUSSO ANNA 09:00 ROSSI MARIO,ROMANO PIA 10:00 ROSSI MARIO", "ROMANO PIA 10:00 ROSSI MARIO", ""}, righe)
    Finally
      frm.Close()
    End Try
  End Sub

  <Fact>
  Public Sub Parametri_SalvatiEApplicatiAllAgenda()
    Dim frm As frmAgenda = ApriAgenda()
    Try
      QuandoAperto(Of XfrmParametri)(
        Sub(p)
          p.OraInizio.Text = "7"
          p.OraFine.Text = "14"
          p.DurataAppuntamento.Text = "20"
          p.chkOreLavorative.Checked = True
          ' Index 3 is the month view, which reads "Mese" when the form is reopened.
          p.cmbVisualizzazione.SelectedIndex = 3
          p.btnSalva.PerformClick()
        End Sub)
      Premi(frm.ribbonControl, frm.btnParametri)
      Assert.Equal(SchedulerViewType.Month, frm.schedulerControl.ActiveViewType)
      Assert.Equal(TimeSpan.FromHours(7), frm.schedulerControl.Views.DayView.WorkTime.Start)
      Assert.Equal(TimeSpan.FromHours(14), frm.schedulerControl.Views.DayView.WorkTime.End)
      Assert.True(frm.schedulerControl.Views.DayView.ShowWorkTimeOnly)
      Assert.Equal(TimeSpan.FromMinutes(20), frm.schedulerControl.Views.DayView.TimeScale)
    Finally
      frm.Close()
    End Try
    ' riaperti, il programma e la finestra dei parametri ripartono dai valori salvati
    frm = ApriAgenda()
    Try
      Assert.Equal(SchedulerViewType.Month, frm.schedulerControl.ActiveViewType)
      Dim letti As New List(Of String)
      QuandoAperto(Of XfrmParametri)(
        Sub(p)
          letti.AddRange({p.OraInizio.Text, p.cmbVisualizzazione.Text, p.chkOreLavorative.Checked.ToString})
          p.btnEsci.PerformClick()
        End Sub)
      Premi(frm.ribbonControl, frm.btnParametri)
      Assert.Equal({"7", "Mese", "True"}, letti)
    Finally
      frm.Close()
      ' The parameters file and the Privato view settings are seen by later tests and by the
      ' fixture, so they are removed and reset here.
      File.Delete(Path.Combine(Application.StartupPath, Privato.NomeFileParametri))
      Privato.VisualAgenda = 0
      Privato.VisualDayWork = False
    End Try
  End Sub

  <Fact>
  Public Sub Layout_SalvatoERipristinato()
    Dim frm As frmAgenda = ApriAgenda()
    Try
      Dim messaggi As New List(Of String)
      ' Switching to the week view before saving, and to the day view before restoring, shows that
      ' the restore reads the saved file.
      frm.schedulerControl.ActiveViewType = SchedulerViewType.Week
      QuandoMessaggio(messaggi)
      Premi(frm.ribbonControl, frm.btnSalvaLayout)
      Assert.Contains("successo", messaggi.Single)
      frm.schedulerControl.ActiveViewType = SchedulerViewType.Day
      Premi(frm.ribbonControl, frm.btnRestoreLayout)
      Assert.Equal(SchedulerViewType.Week, frm.schedulerControl.ActiveViewType)
    Finally
      frm.Close()
      ' Removes the saved layout from the test data folder so that reruns start without it.
      File.Delete(Privato.PercorsoLayout & "0_Agenda.xml")
    End Try
  End Sub

  <Fact>
  Public Sub Griglia_MostraLaQueryESalvaLaVisualizzazione()
    Dim messaggi As New List(Of String)
    ' Each call builds a fresh grid on the Proprietari query and waits for it to load. The second
    ' opening must therefore read the saved view from disk.
    Dim apri = Function() As frmGriglia
                 Dim g As New frmGriglia
                 g.nomefileVisualizzazione = "lstProva"
                 g.cnnGriglia = Privato.GetConnectionString()
                 g.queryGriglia = "SELECT Codice, RagioneSociale FROM Proprietari ORDER BY Codice"
                 g.Show()
                 Attendi()
                 Return g
               End Function
    Dim frm As frmGriglia = apri()
    Try
      ' Two seeded structures ordered by Codice: L1 first, then L2 at row 1.
      Assert.Equal(2, frm.grdVista.RowCount)
      Assert.Equal("Laboratorio Due", frm.grdVista.GetRowCellValue(1, "RagioneSociale"))
      frm.grdVista.Columns("Codice").Visible = False
      QuandoMessaggio(messaggi)
      frm.mnuSalvaVisualizzazione.PerformClick()
      Assert.Contains("successo", messaggi.Single)
    Finally
      frm.Close()
    End Try
    frm = apri()
    Try
      ' The title reports the custom view loaded from 0_lstProva.
      Assert.Equal("Elenco (visualizzazione personalizzata: 0_lstProva)", frm.Text)
      Assert.False(frm.grdVista.Columns("Codice").Visible)
      frm.grdVista.FocusedRowHandle = 1
      frm.mnuSeleziona.PerformClick()
      ' Seleziona copies the focused row's cells into Privato.RigaGriglia.
      Assert.Equal({"L2", "Laboratorio Due"}, Privato.RigaGriglia.Cast(Of String))
    Finally
      frm.Close()
      File.Delete(Privato.PercorsoLayout & "0_lstProva.xml")
    End Try
  End Sub

End Class
