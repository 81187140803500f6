Imports DevExpress.XtraBars
Imports DevExpress.XtraScheduler
Imports Media.Base.Framework

''' <summary>
''' Finestra principale dell'agenda: gli appuntamenti dei medici della struttura selezionata, letti e
''' salvati nella tabella Appuntamenti ad ogni modifica della scheduler.
''' </summary>
Partial Class frmAgenda

  ''' <summary>
  ''' Container of the designer components, released in Dispose.
  ''' </summary>
  Private components As System.ComponentModel.IContainer
  Friend WithEvents RangeControl1 As DevExpress.XtraEditors.RangeControl
  Friend WithEvents schedulerControl As DevExpress.XtraScheduler.SchedulerControl
  Friend WithEvents schedulerStorage As DevExpress.XtraScheduler.SchedulerStorage
  Friend WithEvents AppuntamentiBindingSource As System.Windows.Forms.BindingSource
  ''' <summary>
  ''' Dataset holding the MediciStruttura and Appuntamenti tables; the two binding sources are
  ''' filtered views over them.
  ''' </summary>
  Friend WithEvents AppDBDataSet As LabAgenda.AppDBDataSet
  Friend WithEvents MediciBindingSource As System.Windows.Forms.BindingSource
  Friend WithEvents ribbonControl As DevExpress.XtraBars.Ribbon.RibbonControl
  Friend WithEvents appMenu As DevExpress.XtraBars.Ribbon.ApplicationMenu
  Friend WithEvents popupControlContainer2 As DevExpress.XtraBars.PopupControlContainer
  Friend WithEvents buttonEdit As DevExpress.XtraEditors.ButtonEdit
  Friend WithEvents popupControlContainer1 As DevExpress.XtraBars.PopupControlContainer
  Friend WithEvents someLabelControl2 As DevExpress.XtraEditors.LabelControl
  Friend WithEvents someLabelControl1 As DevExpress.XtraEditors.LabelControl
  Friend WithEvents titoloStruttura As DevExpress.XtraBars.BarStaticItem
  Friend WithEvents ribbonImageCollection As DevExpress.Utils.ImageCollection
  Friend WithEvents iExit As DevExpress.XtraBars.BarButtonItem
  Friend WithEvents EditAppointmentQueryItem1 As DevExpress.XtraScheduler.UI.EditAppointmentQueryItem
  Friend WithEvents EditOccurrenceUICommandItem1 As DevExpress.XtraScheduler.UI.EditOccurrenceUICommandItem
  Friend WithEvents EditSeriesUICommandItem1 As DevExpress.XtraScheduler.UI.EditSeriesUICommandItem
  Friend WithEvents DeleteAppointmentsItem1 As DevExpress.XtraScheduler.UI.DeleteAppointmentsItem
  Friend WithEvents DeleteOccurrenceItem1 As DevExpress.XtraScheduler.UI.DeleteOccurrenceItem
  Friend WithEvents DeleteSeriesItem1 As DevExpress.XtraScheduler.UI.DeleteSeriesItem
  Friend WithEvents SplitAppointmentItem1 As DevExpress.XtraScheduler.UI.SplitAppointmentItem
  Friend WithEvents ChangeAppointmentLabelItem1 As DevExpress.XtraScheduler.UI.ChangeAppointmentLabelItem
  Friend WithEvents ToggleRecurrenceItem1 As DevExpress.XtraScheduler.UI.ToggleRecurrenceItem
  Friend WithEvents SwitchToDayViewItem1 As DevExpress.XtraScheduler.UI.SwitchToDayViewItem
  Friend WithEvents SwitchToWorkWeekViewItem1 As DevExpress.XtraScheduler.UI.SwitchToWorkWeekViewItem
  Friend WithEvents SwitchToWeekViewItem1 As DevExpress.XtraScheduler.UI.SwitchToWeekViewItem
  Friend WithEvents SwitchToMonthViewItem1 As DevExpress.XtraScheduler.UI.SwitchToMonthViewItem
  Friend WithEvents SwitchToTimelineViewItem1 As DevExpress.XtraScheduler.UI.SwitchToTimelineViewItem
  Friend WithEvents SwitchToGanttViewItem1 As DevExpress.XtraScheduler.UI.SwitchToGanttViewItem
  Friend WithEvents SwitchTimeScalesItem1 As DevExpress.XtraScheduler.UI.SwitchTimeScalesItem
  Friend WithEvents SwitchCompressWeekendItem1 As DevExpress.XtraScheduler.UI.SwitchCompressWeekendItem
  Friend WithEvents SwitchShowWorkTimeOnlyItem1 As DevExpress.XtraScheduler.UI.SwitchShowWorkTimeOnlyItem
  Friend WithEvents NewAppointmentItem1 As DevExpress.XtraScheduler.UI.NewAppointmentItem
  Friend WithEvents NewRecurringAppointmentItem1 As DevExpress.XtraScheduler.UI.NewRecurringAppointmentItem
  Friend WithEvents NavigateViewBackwardItem1 As DevExpress.XtraScheduler.UI.NavigateViewBackwardItem
  Friend WithEvents NavigateViewForwardItem1 As DevExpress.XtraScheduler.UI.NavigateViewForwardItem
  Friend WithEvents GotoTodayItem1 As DevExpress.XtraScheduler.UI.GotoTodayItem
  Friend WithEvents ViewZoomInItem1 As DevExpress.XtraScheduler.UI.ViewZoomInItem
  Friend WithEvents ViewZoomOutItem1 As DevExpress.XtraScheduler.UI.ViewZoomOutItem
  Friend WithEvents GroupByNoneItem1 As DevExpress.XtraScheduler.UI.GroupByNoneItem
  Friend WithEvents GroupByDateItem1 As DevExpress.XtraScheduler.UI.GroupByDateItem
  Friend WithEvents GroupByResourceItem1 As DevExpress.XtraScheduler.UI.GroupByResourceItem
  Friend WithEvents OpenScheduleItem1 As DevExpress.XtraScheduler.UI.OpenScheduleItem
  Friend WithEvents SaveScheduleItem1 As DevExpress.XtraScheduler.UI.SaveScheduleItem
  Friend WithEvents PrintPreviewItem1 As DevExpress.XtraScheduler.UI.PrintPreviewItem
  Friend WithEvents PrintItem1 As DevExpress.XtraScheduler.UI.PrintItem
  Friend WithEvents PrintPageSetupItem1 As DevExpress.XtraScheduler.UI.PrintPageSetupItem
  Friend WithEvents btnSalvaLayout As DevExpress.XtraBars.BarButtonItem
  Friend WithEvents btnRestoreLayout As DevExpress.XtraBars.BarButtonItem
  Friend WithEvents btnParametri As DevExpress.XtraBars.BarButtonItem
  Friend WithEvents btnCercaAppuntamenti As DevExpress.XtraBars.BarButtonItem
  Friend WithEvents btnFiltraMedici As DevExpress.XtraBars.BarButtonItem
  Friend WithEvents cmbMedico As DevExpress.XtraBars.BarEditItem
  Friend WithEvents repFiltroMedici As DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit
  Friend WithEvents btnSelezionaStruttura As DevExpress.XtraBars.BarButtonItem
  Friend WithEvents ribbonImageCollectionLarge As DevExpress.Utils.ImageCollection
  Friend WithEvents CalendarToolsRibbonPageCategory1 As DevExpress.XtraScheduler.UI.CalendarToolsRibbonPageCategory
  Friend WithEvents AppointmentRibbonPage1 As DevExpress.XtraScheduler.UI.AppointmentRibbonPage
  Friend WithEvents ActionsRibbonPageGroup1 As DevExpress.XtraScheduler.UI.ActionsRibbonPageGroup
  Friend WithEvents OptionsRibbonPageGroup1 As DevExpress.XtraScheduler.UI.OptionsRibbonPageGroup
  Friend WithEvents FileRibbonPage1 As DevExpress.XtraScheduler.UI.FileRibbonPage
  Friend WithEvents CommonRibbonPageGroup1 As DevExpress.XtraScheduler.UI.CommonRibbonPageGroup
  Friend WithEvents PrintRibbonPageGroup1 As DevExpress.XtraScheduler.UI.PrintRibbonPageGroup
  Friend WithEvents RibbonPageGroup2 As DevExpress.XtraBars.Ribbon.RibbonPageGroup
  Friend WithEvents RibbonPageGroup1 As DevExpress.XtraBars.Ribbon.RibbonPageGroup
  Friend WithEvents RibbonPageGroup3 As DevExpress.XtraBars.Ribbon.RibbonPageGroup
  Friend WithEvents HomeRibbonPage1 As DevExpress.XtraScheduler.UI.HomeRibbonPage
  Friend WithEvents AppointmentRibbonPageGroup1 As DevExpress.XtraScheduler.UI.AppointmentRibbonPageGroup
  Friend WithEvents NavigatorRibbonPageGroup1 As DevExpress.XtraScheduler.UI.NavigatorRibbonPageGroup
  Friend WithEvents ArrangeRibbonPageGroup1 As DevExpress.XtraScheduler.UI.ArrangeRibbonPageGroup
  Friend WithEvents GroupByRibbonPageGroup1 As DevExpress.XtraScheduler.UI.GroupByRibbonPageGroup
  Friend WithEvents ViewRibbonPage1 As DevExpress.XtraScheduler.UI.ViewRibbonPage
  Friend WithEvents ActiveViewRibbonPageGroup1 As DevExpress.XtraScheduler.UI.ActiveViewRibbonPageGroup
  Friend WithEvents TimeScaleRibbonPageGroup1 As DevExpress.XtraScheduler.UI.TimeScaleRibbonPageGroup
  Friend WithEvents LayoutRibbonPageGroup1 As DevExpress.XtraScheduler.UI.LayoutRibbonPageGroup
  Friend WithEvents ribbonStatusBar As DevExpress.XtraBars.Ribbon.RibbonStatusBar
  Friend WithEvents RepositoryItemDuration1 As DevExpress.XtraScheduler.UI.RepositoryItemDuration
  Friend WithEvents repMedici As DevExpress.XtraEditors.Repository.RepositoryItemSpinEdit
  Friend WithEvents navbarImageListLarge As System.Windows.Forms.ImageList
  Friend WithEvents navbarImageList As System.Windows.Forms.ImageList
  Friend WithEvents SchedulerBarController1 As DevExpress.XtraScheduler.UI.SchedulerBarController
  Friend WithEvents schedulerSplitContainerControl As DevExpress.XtraEditors.SplitContainerControl
  Friend WithEvents splitContainerControl As DevExpress.XtraEditors.SplitContainerControl
  Friend WithEvents dateNavigator1 As DevExpress.XtraScheduler.DateNavigator
  Friend WithEvents AppuntamentiTableAdapter As LabAgenda.AppDBDataSetTableAdapters.AppuntamentiTableAdapter
  Friend WithEvents MediciStrutturaTableAdapter As LabAgenda.AppDBDataSetTableAdapters.MediciStrutturaTableAdapter
  Friend WithEvents NotifyIcon1 As System.Windows.Forms.NotifyIcon

  Public Sub New()
    InitializeComponent()
  End Sub

  ''' <summary>
  ''' Releases the designer components only on an explicit dispose, then lets the base form release
  ''' the rest.
  ''' </summary>
  Protected Overrides Sub Dispose(ByVal disposing As Boolean)
    If disposing AndAlso components IsNot Nothing Then
      components.Dispose()
    End If
    MyBase.Dispose(disposing)
  End Sub

  ''' <summary>
  ''' Order matters: GesLab.Ini and the parameter file are read before the data fills, ApplicaFiltri
  ''' runs after the doctors are loaded because it builds its id list from those rows, and
  ''' ApplicaParametri needs the values just read.
  ''' </summary>
  Private Sub frmAgenda_Load(sender As Object, e As EventArgs) Handles MyBase.Load
    Leggi_File_Ini()
    Leggi_File_Parametri()
    ' CreateDirectory does nothing if the folder already exists, so the save-layout button always
    ' has a target folder.
    IO.Directory.CreateDirectory(PercorsoLayout)
    ' The ribbon doctor lookup reads MediciBindingSource, so the doctor filter set by
    ' ApplicaFiltri also limits the choices offered there.
    repFiltroMedici.DataSource = MediciBindingSource
    repFiltroMedici.DisplayMember = "Nominativo"
    repFiltroMedici.ValueMember = "idMedico"
    Try
      ' Doctors are loaded only for the current IdStruttura, but all appointments are loaded;
      ' restricting them to the structure is left to the binding-source filter. On error a message
      ' is shown and the form opens with whatever was filled.
      MediciStrutturaTableAdapter.Fill(AppDBDataSet.MediciStruttura, IdStruttura)
      AppuntamentiTableAdapter.Fill(AppDBDataSet.Appuntamenti)
    Catch ex As Exception
      Messaggi.Errore("Errore in fase di lettura appuntamenti:" & vbCrLf & ex.Message, "Attenzione!")
    End Try
    ApplicaFiltri()
    ApplicaParametri()
    schedulerControl.Start = Date.Today
  End Sub

  ' ogni inserimento, modifica o cancellazione della scheduler è scritto subito nel database
  Private Sub schedulerStorage_AppointmentsChanged(sender As Object, e As PersistentObjectsEventArgs) Handles schedulerStorage.AppointmentsInserted, schedulerStorage.AppointmentsChanged, schedulerStorage.AppointmentsDeleted
    ' One handler serves insert, change and delete, so every edit in the scheduler is written at
    ' once.
    Try
      ' Update sends the added, modified and deleted rows of the whole table; rows not written
      ' keep their changed state and are sent again by the next Update.
      AppuntamentiTableAdapter.Update(AppDBDataSet.Appuntamenti)
    Catch ex As Exception
      Messaggi.Errore("Errore in fase di salvataggio appuntamenti:" & vbCrLf & ex.Message, "Attenzione!")
    End Try
  End Sub

  ''' <summary>
  ''' Both DayView and WorkWeekView get the same settings. With 8, 19 and 15, work time runs
  ''' 08:00–19:00 in 15-minute slots, and VisualMediciXPagina doctors are shown side by side.
  ''' </summary>
  Private Sub ApplicaParametri()
    Dim orario As New TimeOfDayInterval(TimeSpan.FromHours(OraInizioGiornata), TimeSpan.FromHours(OraFineGiornata))
    For Each vista As DayView In {schedulerControl.Views.DayView, schedulerControl.Views.WorkWeekView}
      vista.WorkTime = orario
      vista.ShowWorkTimeOnly = VisualDayWork
      vista.TimeScale = TimeSpan.FromMinutes(OraDurataAppuntamento)
      ' Only the first time ruler is touched, so the view needs at least one ruler.
      vista.TimeRulers(0).ShowMinutes = VisualizzaMinutiTempo
      vista.ResourcesPerPage = VisualMediciXPagina
      vista.AppointmentDisplayOptions.StartTimeVisibility = If(VisualStartTimeApp, AppointmentTimeVisibility.Always, AppointmentTimeVisibility.Never)
      vista.AppointmentDisplayOptions.EndTimeVisibility = If(VisualEndTimeApp, AppointmentTimeVisibility.Always, AppointmentTimeVisibility.Never)
    Next
    ' Values not listed, including the default 0, open the day view.
    Select Case VisualAgenda
      Case 1 : schedulerControl.ActiveViewType = SchedulerViewType.Week
      Case 2 : schedulerControl.ActiveViewType = SchedulerViewType.WorkWeek
      Case 3 : schedulerControl.ActiveViewType = SchedulerViewType.Month
      Case Else : schedulerControl.ActiveViewType = SchedulerViewType.Day
    End Select
  End Sub

  ' medico scelto nel filtro del ribbon (0 = tutti), medici selezionati ("id,id,...") o, senza scelta, i medici
  ' della struttura selezionata; 0 sono gli appuntamenti senza medico
  Private Sub ApplicaFiltri()
    ' An explicit selection wins. Otherwise, with a structure chosen, its doctors plus 0 are used:
    ' doctors 3 and 7 give "3,7,0", so the filter also shows appointments with a null UserId.
    Dim medici As String = FiltroMediciSelezionati
    If medici = "" And IdStruttura <> 0 Then
      medici = String.Join(",", AppDBDataSet.MediciStruttura.Select().Select(Function(r) r("idMedico").ToString).Concat({"0"}))
    End If
    ' A single doctor from the ribbon overrides any list. With no structure and no selection the
    ' filter is removed and all loaded appointments show.
    If IdMedico <> 0 Then
      AppuntamentiBindingSource.Filter = "UserId = " & IdMedico
    ElseIf medici <> "" Then
      AppuntamentiBindingSource.Filter = "ISNULL(UserId, 0) IN (" & medici & ")"
    Else
      AppuntamentiBindingSource.RemoveFilter()
    End If
    ' The doctor list is narrowed only by an explicit selection, since MediciStruttura already
    ' holds just the current structure's doctors.
    If FiltroMediciSelezionati <> "" Then
      MediciBindingSource.Filter = "idMedico IN (" & FiltroMediciSelezionati & ")"
    Else
      MediciBindingSource.RemoveFilter()
    End If
  End Sub

  Private Sub cmbMedico_EditValueChanged(sender As Object, e As EventArgs) Handles cmbMedico.EditValueChanged
    ' A cleared or non-numeric value gives 0, which means all doctors.
    IdMedico = If(IsNumeric(cmbMedico.EditValue), CInt(cmbMedico.EditValue), 0)
    ApplicaFiltri()
  End Sub

  Private Sub btnSelezionaStruttura_ItemClick(sender As Object, e As ItemClickEventArgs) Handles btnSelezionaStruttura.ItemClick
    Using frm As New frmSelezionaStruttura
      ' Cancel or a structure without a Tag leaves everything unchanged.
      If frm.ShowDialog(Me) <> DialogResult.OK OrElse frm.txtAzienda.Tag Is Nothing Then Exit Sub
      IdStruttura = CInt(frm.txtAzienda.Tag)
      titoloStruttura.Caption = frm.txtAzienda.Text
    End Using
    ' The old selection may hold ids from another structure, so it is dropped. Clearing the combo
    ' may itself run ApplicaFiltri on the old rows; the explicit call after the refill is the one
    ' that uses the new structure's doctors.
    FiltroMediciSelezionati = ""
    cmbMedico.EditValue = Nothing
    MediciStrutturaTableAdapter.Fill(AppDBDataSet.MediciStruttura, IdStruttura)
    ApplicaFiltri()
  End Sub

  Private Sub btnFiltraMedici_ItemClick(sender As Object, e As ItemClickEventArgs) Handles btnFiltraMedici.ItemClick
    Using frm As New XfrmselezionaMedici
      ' Filters are rebuilt only on OK; on cancel they stay as they were.
      If frm.ShowDialog(Me) = DialogResult.OK Then ApplicaFiltri()
    End Using
  End Sub

  Private Sub btnCercaAppuntamenti_ItemClick(sender As Object, e As ItemClickEventArgs) Handles btnCercaAppuntamenti.ItemClick
    Using frm As New XfrmCercaAppuntamento
      ' The dialog result is not used here; the form is disposed when it closes.
      frm.ShowDialog(Me)
    End Using
  End Sub

  Private Sub btnParametri_ItemClick(sender As Object, e As ItemClickEventArgs) Handles btnParametri.ItemClick
    Using frm As New XfrmParametri
      ' Values reach the agenda only through the parameter file: after OK the file is re-read and
      ' applied, after closing the dialog.
      If frm.ShowDialog(Me) <> DialogResult.OK Then Exit Sub
    End Using
    Leggi_File_Parametri()
    ApplicaParametri()
  End Sub

  ' layout personale dell'agenda in PercorsoLayout, come per le griglie (0_<nome>.xml)
  Private Sub btnSalvaLayout_ItemClick(sender As Object, e As ItemClickEventArgs) Handles btnSalvaLayout.ItemClick
    Try
      ' A single fixed file is overwritten on each save, and any write error is shown to the user.
      schedulerControl.SaveLayoutToXml(PercorsoLayout & "0_Agenda.xml")
      Messaggi.Info("Salvataggio visualizzazione eseguito con successo.", "Messaggio...")
    Catch ex As Exception
      Messaggi.Critico("Errore in fase di memorizzazione visualizzazione " & vbNewLine & ex.Message, "Attenzione...")
    End Try
  End Sub

  Private Sub btnRestoreLayout_ItemClick(sender As Object, e As ItemClickEventArgs) Handles btnRestoreLayout.ItemClick
    ' Restores nothing when the file is absent; a damaged file raises an exception that is not
    ' caught here.
    If IO.File.Exists(PercorsoLayout & "0_Agenda.xml") Then schedulerControl.RestoreLayoutFromXml(PercorsoLayout & "0_Agenda.xml")
  End Sub

  Private Sub iExit_ItemClick(sender As Object, e As ItemClickEventArgs) Handles iExit.ItemClick
    Me.Close()
  End Sub

End Class
