Partial Class frmAgenda
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    '''<summary>
    '''Required method for Designer support - do not modify
    '''the contents of this method with the code editor.
    '''</summary>
    <System.Diagnostics.DebuggerStepThrough()> _
    <Obsolete()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim RangeControlRange1 As DevExpress.XtraEditors.RangeControlRange = New DevExpress.XtraEditors.RangeControlRange()
        Dim timeRuler1 As DevExpress.XtraScheduler.TimeRuler = New DevExpress.XtraScheduler.TimeRuler()
        Dim timeRuler2 As DevExpress.XtraScheduler.TimeRuler = New DevExpress.XtraScheduler.TimeRuler()
        Dim timeRuler3 As DevExpress.XtraScheduler.TimeRuler = New DevExpress.XtraScheduler.TimeRuler()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAgenda))
        Dim SuperToolTip1 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem1 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem1 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim SuperToolTip2 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem2 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem2 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim SuperToolTip3 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem3 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem3 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim SuperToolTip4 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem4 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem4 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim SuperToolTip5 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem5 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem5 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim SuperToolTip6 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem6 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem6 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim SuperToolTip7 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem7 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem7 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim SuperToolTip8 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem8 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem8 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim SuperToolTip9 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem9 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem9 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim SuperToolTip10 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem10 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem10 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim SuperToolTip11 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem11 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem11 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim SuperToolTip12 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem12 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem12 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim SuperToolTip13 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem13 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem13 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim SuperToolTip14 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem14 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem14 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim SuperToolTip15 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem15 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem15 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim SuperToolTip16 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem16 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem16 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim SuperToolTip17 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem17 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem17 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim SuperToolTip18 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem18 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem18 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim SuperToolTip19 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem19 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem19 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim SuperToolTip20 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem20 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem20 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim SuperToolTip21 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem21 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem21 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim SuperToolTip22 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem22 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem22 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim SuperToolTip23 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem23 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem23 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim SuperToolTip24 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem24 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem24 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim SuperToolTip25 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem25 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem25 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim SuperToolTip26 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem26 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem26 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim SuperToolTip27 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem27 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem27 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim SuperToolTip28 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem28 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem28 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim SuperToolTip29 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem29 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem29 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim SuperToolTip30 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem30 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem30 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim SuperToolTip31 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem31 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem31 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim SuperToolTip32 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem32 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem32 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim SuperToolTip33 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem33 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem33 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim SuperToolTip34 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem34 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem34 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Me.RangeControl1 = New DevExpress.XtraEditors.RangeControl()
        Me.schedulerControl = New DevExpress.XtraScheduler.SchedulerControl()
        Me.schedulerStorage = New DevExpress.XtraScheduler.SchedulerStorage(Me.components)
        Me.AppuntamentiBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.AppDBDataSet = New LabAgenda.AppDBDataSet()
        Me.MediciBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.ribbonControl = New DevExpress.XtraBars.Ribbon.RibbonControl()
        Me.appMenu = New DevExpress.XtraBars.Ribbon.ApplicationMenu(Me.components)
        Me.popupControlContainer2 = New DevExpress.XtraBars.PopupControlContainer(Me.components)
        Me.buttonEdit = New DevExpress.XtraEditors.ButtonEdit()
        Me.popupControlContainer1 = New DevExpress.XtraBars.PopupControlContainer(Me.components)
        Me.someLabelControl2 = New DevExpress.XtraEditors.LabelControl()
        Me.someLabelControl1 = New DevExpress.XtraEditors.LabelControl()
        Me.titoloStruttura = New DevExpress.XtraBars.BarStaticItem()
        Me.ribbonImageCollection = New DevExpress.Utils.ImageCollection(Me.components)
        Me.iExit = New DevExpress.XtraBars.BarButtonItem()
        Me.EditAppointmentQueryItem1 = New DevExpress.XtraScheduler.UI.EditAppointmentQueryItem()
        Me.EditOccurrenceUICommandItem1 = New DevExpress.XtraScheduler.UI.EditOccurrenceUICommandItem()
        Me.EditSeriesUICommandItem1 = New DevExpress.XtraScheduler.UI.EditSeriesUICommandItem()
        Me.DeleteAppointmentsItem1 = New DevExpress.XtraScheduler.UI.DeleteAppointmentsItem()
        Me.DeleteOccurrenceItem1 = New DevExpress.XtraScheduler.UI.DeleteOccurrenceItem()
        Me.DeleteSeriesItem1 = New DevExpress.XtraScheduler.UI.DeleteSeriesItem()
        Me.SplitAppointmentItem1 = New DevExpress.XtraScheduler.UI.SplitAppointmentItem()
        Me.ChangeAppointmentLabelItem1 = New DevExpress.XtraScheduler.UI.ChangeAppointmentLabelItem()
        Me.ToggleRecurrenceItem1 = New DevExpress.XtraScheduler.UI.ToggleRecurrenceItem()
        Me.SwitchToDayViewItem1 = New DevExpress.XtraScheduler.UI.SwitchToDayViewItem()
        Me.SwitchToWorkWeekViewItem1 = New DevExpress.XtraScheduler.UI.SwitchToWorkWeekViewItem()
        Me.SwitchToWeekViewItem1 = New DevExpress.XtraScheduler.UI.SwitchToWeekViewItem()
        Me.SwitchToMonthViewItem1 = New DevExpress.XtraScheduler.UI.SwitchToMonthViewItem()
        Me.SwitchToTimelineViewItem1 = New DevExpress.XtraScheduler.UI.SwitchToTimelineViewItem()
        Me.SwitchToGanttViewItem1 = New DevExpress.XtraScheduler.UI.SwitchToGanttViewItem()
        Me.SwitchTimeScalesItem1 = New DevExpress.XtraScheduler.UI.SwitchTimeScalesItem()
        Me.SwitchCompressWeekendItem1 = New DevExpress.XtraScheduler.UI.SwitchCompressWeekendItem()
        Me.SwitchShowWorkTimeOnlyItem1 = New DevExpress.XtraScheduler.UI.SwitchShowWorkTimeOnlyItem()
        Me.NewAppointmentItem1 = New DevExpress.XtraScheduler.UI.NewAppointmentItem()
        Me.NewRecurringAppointmentItem1 = New DevExpress.XtraScheduler.UI.NewRecurringAppointmentItem()
        Me.NavigateViewBackwardItem1 = New DevExpress.XtraScheduler.UI.NavigateViewBackwardItem()
        Me.NavigateViewForwardItem1 = New DevExpress.XtraScheduler.UI.NavigateViewForwardItem()
        Me.GotoTodayItem1 = New DevExpress.XtraScheduler.UI.GotoTodayItem()
        Me.ViewZoomInItem1 = New DevExpress.XtraScheduler.UI.ViewZoomInItem()
        Me.ViewZoomOutItem1 = New DevExpress.XtraScheduler.UI.ViewZoomOutItem()
        Me.GroupByNoneItem1 = New DevExpress.XtraScheduler.UI.GroupByNoneItem()
        Me.GroupByDateItem1 = New DevExpress.XtraScheduler.UI.GroupByDateItem()
        Me.GroupByResourceItem1 = New DevExpress.XtraScheduler.UI.GroupByResourceItem()
        Me.OpenScheduleItem1 = New DevExpress.XtraScheduler.UI.OpenScheduleItem()
        Me.SaveScheduleItem1 = New DevExpress.XtraScheduler.UI.SaveScheduleItem()
        Me.PrintPreviewItem1 = New DevExpress.XtraScheduler.UI.PrintPreviewItem()
        Me.PrintItem1 = New DevExpress.XtraScheduler.UI.PrintItem()
        Me.PrintPageSetupItem1 = New DevExpress.XtraScheduler.UI.PrintPageSetupItem()
        Me.btnSalvaLayout = New DevExpress.XtraBars.BarButtonItem()
        Me.btnRestoreLayout = New DevExpress.XtraBars.BarButtonItem()
        Me.btnParametri = New DevExpress.XtraBars.BarButtonItem()
        Me.btnCercaAppuntamenti = New DevExpress.XtraBars.BarButtonItem()
        Me.btnFiltraMedici = New DevExpress.XtraBars.BarButtonItem()
        Me.cmbMedico = New DevExpress.XtraBars.BarEditItem()
        Me.repFiltroMedici = New DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit()
        Me.btnSelezionaStruttura = New DevExpress.XtraBars.BarButtonItem()
        Me.ribbonImageCollectionLarge = New DevExpress.Utils.ImageCollection(Me.components)
        Me.CalendarToolsRibbonPageCategory1 = New DevExpress.XtraScheduler.UI.CalendarToolsRibbonPageCategory()
        Me.AppointmentRibbonPage1 = New DevExpress.XtraScheduler.UI.AppointmentRibbonPage()
        Me.ActionsRibbonPageGroup1 = New DevExpress.XtraScheduler.UI.ActionsRibbonPageGroup()
        Me.OptionsRibbonPageGroup1 = New DevExpress.XtraScheduler.UI.OptionsRibbonPageGroup()
        Me.FileRibbonPage1 = New DevExpress.XtraScheduler.UI.FileRibbonPage()
        Me.CommonRibbonPageGroup1 = New DevExpress.XtraScheduler.UI.CommonRibbonPageGroup()
        Me.PrintRibbonPageGroup1 = New DevExpress.XtraScheduler.UI.PrintRibbonPageGroup()
        Me.RibbonPageGroup2 = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.RibbonPageGroup1 = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.RibbonPageGroup3 = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.HomeRibbonPage1 = New DevExpress.XtraScheduler.UI.HomeRibbonPage()
        Me.AppointmentRibbonPageGroup1 = New DevExpress.XtraScheduler.UI.AppointmentRibbonPageGroup()
        Me.NavigatorRibbonPageGroup1 = New DevExpress.XtraScheduler.UI.NavigatorRibbonPageGroup()
        Me.ArrangeRibbonPageGroup1 = New DevExpress.XtraScheduler.UI.ArrangeRibbonPageGroup()
        Me.GroupByRibbonPageGroup1 = New DevExpress.XtraScheduler.UI.GroupByRibbonPageGroup()
        Me.ViewRibbonPage1 = New DevExpress.XtraScheduler.UI.ViewRibbonPage()
        Me.ActiveViewRibbonPageGroup1 = New DevExpress.XtraScheduler.UI.ActiveViewRibbonPageGroup()
        Me.TimeScaleRibbonPageGroup1 = New DevExpress.XtraScheduler.UI.TimeScaleRibbonPageGroup()
        Me.LayoutRibbonPageGroup1 = New DevExpress.XtraScheduler.UI.LayoutRibbonPageGroup()
        Me.ribbonStatusBar = New DevExpress.XtraBars.Ribbon.RibbonStatusBar()
        Me.RepositoryItemDuration1 = New DevExpress.XtraScheduler.UI.RepositoryItemDuration()
        Me.repMedici = New DevExpress.XtraEditors.Repository.RepositoryItemSpinEdit()
        Me.navbarImageListLarge = New System.Windows.Forms.ImageList(Me.components)
        Me.navbarImageList = New System.Windows.Forms.ImageList(Me.components)
        Me.SchedulerBarController1 = New DevExpress.XtraScheduler.UI.SchedulerBarController(Me.components)
        Me.schedulerSplitContainerControl = New DevExpress.XtraEditors.SplitContainerControl()
        Me.splitContainerControl = New DevExpress.XtraEditors.SplitContainerControl()
        Me.dateNavigator1 = New DevExpress.XtraScheduler.DateNavigator()
        Me.AppuntamentiTableAdapter = New LabAgenda.AppDBDataSetTableAdapters.AppuntamentiTableAdapter()
        Me.MediciStrutturaTableAdapter = New LabAgenda.AppDBDataSetTableAdapters.MediciStrutturaTableAdapter()
        Me.NotifyIcon1 = New System.Windows.Forms.NotifyIcon(Me.components)
        CType(Me.RangeControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.schedulerControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.schedulerStorage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AppuntamentiBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AppDBDataSet, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MediciBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ribbonControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.appMenu, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.popupControlContainer2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.popupControlContainer2.SuspendLayout()
        CType(Me.buttonEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.popupControlContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.popupControlContainer1.SuspendLayout()
        CType(Me.ribbonImageCollection, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.repFiltroMedici, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ribbonImageCollectionLarge, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemDuration1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.repMedici, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SchedulerBarController1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.schedulerSplitContainerControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.schedulerSplitContainerControl.Panel1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.schedulerSplitContainerControl.Panel1.SuspendLayout()
        CType(Me.schedulerSplitContainerControl.Panel2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.schedulerSplitContainerControl.Panel2.SuspendLayout()
        Me.schedulerSplitContainerControl.SuspendLayout()
        CType(Me.splitContainerControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.splitContainerControl.Panel1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.splitContainerControl.Panel1.SuspendLayout()
        CType(Me.splitContainerControl.Panel2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.splitContainerControl.Panel2.SuspendLayout()
        Me.splitContainerControl.SuspendLayout()
        CType(Me.dateNavigator1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dateNavigator1.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'RangeControl1
        '
        Me.RangeControl1.Client = Me.schedulerControl
        Me.RangeControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RangeControl1.Location = New System.Drawing.Point(0, 0)
        Me.RangeControl1.Name = "RangeControl1"
        RangeControlRange1.Maximum = New Date(2023, 6, 2, 0, 0, 0, 0)
        RangeControlRange1.Minimum = New Date(2023, 6, 1, 0, 0, 0, 0)
        RangeControlRange1.Owner = Me.RangeControl1
        Me.RangeControl1.SelectedRange = RangeControlRange1
        Me.RangeControl1.Size = New System.Drawing.Size(1117, 140)
        Me.RangeControl1.TabIndex = 0
        Me.RangeControl1.Text = "RangeControl1"
        Me.RangeControl1.VisibleRangeMaximumScaleFactor = Double.PositiveInfinity
        Me.RangeControl1.VisibleRangeScaleFactor = 5.136986301369864R
        '
        'schedulerControl
        '
        Me.schedulerControl.DataStorage = Me.schedulerStorage
        Me.schedulerControl.DateNavigationBar.ShowTodayButton = True
        Me.schedulerControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.schedulerControl.Location = New System.Drawing.Point(0, 0)
        Me.schedulerControl.MenuManager = Me.ribbonControl
        Me.schedulerControl.Name = "schedulerControl"
        Me.schedulerControl.OptionsView.FirstDayOfWeek = DevExpress.XtraScheduler.FirstDayOfWeek.Monday
        Me.schedulerControl.OptionsView.NavigationButtons.NextCaption = "Prossimo Appuntamento"
        Me.schedulerControl.OptionsView.NavigationButtons.PrevCaption = "Precedente Appuntamento"
        Me.schedulerControl.Size = New System.Drawing.Size(1117, 369)
        Me.schedulerControl.Start = New Date(2023, 2, 1, 0, 0, 0, 0)
        Me.schedulerControl.TabIndex = 1
        Me.schedulerControl.Text = "schedulerControl1"
        Me.schedulerControl.Views.DayView.AppointmentDisplayOptions.ShowRecurrence = False
        Me.schedulerControl.Views.DayView.AppointmentDisplayOptions.ShowReminder = False
        Me.schedulerControl.Views.DayView.AppointmentDisplayOptions.ShowShadows = False
        timeRuler1.TimeZoneId = "W. Europe Standard Time"
        timeRuler1.UseClientTimeZone = False
        Me.schedulerControl.Views.DayView.TimeRulers.Add(timeRuler1)
        Me.schedulerControl.Views.FullWeekView.TimeRulers.Add(timeRuler2)
        Me.schedulerControl.Views.MonthView.AppointmentDisplayOptions.EndTimeVisibility = DevExpress.XtraScheduler.AppointmentTimeVisibility.Never
        Me.schedulerControl.Views.WeekView.ResourcesPerPage = 2
        timeRuler3.TimeZoneId = "W. Europe Standard Time"
        timeRuler3.UseClientTimeZone = False
        Me.schedulerControl.Views.WorkWeekView.TimeRulers.Add(timeRuler3)
        Me.schedulerControl.Views.YearView.UseOptimizedScrolling = False
        '
        'schedulerStorage
        '
        Me.schedulerStorage.Appointments.CommitIdToDataSource = True
        Me.schedulerStorage.Appointments.CustomFieldMappings.Add(New DevExpress.XtraScheduler.AppointmentCustomFieldMapping("IdPaziente", "IdPaziente", DevExpress.XtraScheduler.FieldValueType.[Integer]))
        Me.schedulerStorage.Appointments.CustomFieldMappings.Add(New DevExpress.XtraScheduler.AppointmentCustomFieldMapping("ContactInfo", "ContactInfo", DevExpress.XtraScheduler.FieldValueType.[String]))
        Me.schedulerStorage.Appointments.DataSource = Me.AppuntamentiBindingSource
        Me.schedulerStorage.Appointments.Labels.Add(System.Drawing.Color.Silver, "None", "&None")
        Me.schedulerStorage.Appointments.Labels.Add(System.Drawing.Color.LawnGreen, "Urgente ASL", "Urgente ASL")
        Me.schedulerStorage.Appointments.Labels.Add(System.Drawing.Color.PaleVioletRed, "Urgente Privati", "Urgente Privati")
        Me.schedulerStorage.Appointments.Labels.Add(System.Drawing.Color.ForestGreen, "ASL", "ASL")
        Me.schedulerStorage.Appointments.Labels.Add(System.Drawing.Color.DeepPink, "Privati", "Privati")
        Me.schedulerStorage.Appointments.Mappings.AllDay = "AllDay"
        Me.schedulerStorage.Appointments.Mappings.AppointmentId = "ID"
        Me.schedulerStorage.Appointments.Mappings.Description = "Descrizione"
        Me.schedulerStorage.Appointments.Mappings.End = "EndTime"
        Me.schedulerStorage.Appointments.Mappings.Label = "Label"
        Me.schedulerStorage.Appointments.Mappings.Location = "Location"
        Me.schedulerStorage.Appointments.Mappings.RecurrenceInfo = "RecurrenceInfo"
        Me.schedulerStorage.Appointments.Mappings.ReminderInfo = "ReminderInfo"
        Me.schedulerStorage.Appointments.Mappings.ResourceId = "UserId"
        Me.schedulerStorage.Appointments.Mappings.Start = "StartTime"
        Me.schedulerStorage.Appointments.Mappings.Status = "Status"
        Me.schedulerStorage.Appointments.Mappings.Subject = "Soggetto"
        Me.schedulerStorage.Appointments.Mappings.Type = "EventType"
        Me.schedulerStorage.Appointments.Statuses.Add(DevExpress.XtraScheduler.AppointmentStatusType.Free, "None", "None", System.Drawing.Color.AliceBlue)
        Me.schedulerStorage.Appointments.Statuses.Add(DevExpress.XtraScheduler.AppointmentStatusType.Busy, "Presente", "Presente", System.Drawing.Color.Yellow)
        Me.schedulerStorage.Appointments.Statuses.Add(DevExpress.XtraScheduler.AppointmentStatusType.OutOfOffice, "Annullato", "Annullato", System.Drawing.Color.Black)
        Me.schedulerStorage.Appointments.Statuses.Add(DevExpress.XtraScheduler.AppointmentStatusType.Custom, "Eseguito", "Eseguito", System.Drawing.Color.Red)
        Me.schedulerStorage.Resources.DataSource = Me.MediciBindingSource
        Me.schedulerStorage.Resources.Mappings.Caption = "Nominativo"
        Me.schedulerStorage.Resources.Mappings.Id = "idMedico"
        Me.schedulerStorage.Resources.Mappings.ParentId = "idStruttura"
        '
        'AppuntamentiBindingSource
        '
        Me.AppuntamentiBindingSource.DataMember = "Appuntamenti"
        Me.AppuntamentiBindingSource.DataSource = Me.AppDBDataSet
        '
        'AppDBDataSet
        '
        Me.AppDBDataSet.DataSetName = "AppDBDataSet"
        Me.AppDBDataSet.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'MediciBindingSource
        '
        Me.MediciBindingSource.DataMember = "MediciStruttura"
        Me.MediciBindingSource.DataSource = Me.AppDBDataSet
        '
        'ribbonControl
        '
        Me.ribbonControl.ApplicationButtonDropDownControl = Me.appMenu
        Me.ribbonControl.ApplicationButtonText = Nothing
        Me.ribbonControl.CaptionBarItemLinks.Add(Me.titoloStruttura)
        Me.ribbonControl.ExpandCollapseItem.Id = 0
        Me.ribbonControl.Images = Me.ribbonImageCollection
        Me.ribbonControl.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.ribbonControl.SearchEditItem, Me.ribbonControl.ExpandCollapseItem, Me.titoloStruttura, Me.iExit, Me.EditAppointmentQueryItem1, Me.EditOccurrenceUICommandItem1, Me.EditSeriesUICommandItem1, Me.DeleteAppointmentsItem1, Me.DeleteOccurrenceItem1, Me.DeleteSeriesItem1, Me.SplitAppointmentItem1, Me.ChangeAppointmentLabelItem1, Me.ToggleRecurrenceItem1, Me.SwitchToDayViewItem1, Me.SwitchToWorkWeekViewItem1, Me.SwitchToWeekViewItem1, Me.SwitchToMonthViewItem1, Me.SwitchToTimelineViewItem1, Me.SwitchToGanttViewItem1, Me.SwitchTimeScalesItem1, Me.SwitchCompressWeekendItem1, Me.SwitchShowWorkTimeOnlyItem1, Me.NewAppointmentItem1, Me.NewRecurringAppointmentItem1, Me.NavigateViewBackwardItem1, Me.NavigateViewForwardItem1, Me.GotoTodayItem1, Me.ViewZoomInItem1, Me.ViewZoomOutItem1, Me.GroupByNoneItem1, Me.GroupByDateItem1, Me.GroupByResourceItem1, Me.OpenScheduleItem1, Me.SaveScheduleItem1, Me.PrintPreviewItem1, Me.PrintItem1, Me.PrintPageSetupItem1, Me.btnSalvaLayout, Me.btnRestoreLayout, Me.btnParametri, Me.btnCercaAppuntamenti, Me.btnFiltraMedici, Me.cmbMedico, Me.btnSelezionaStruttura})
        Me.ribbonControl.LargeImages = Me.ribbonImageCollectionLarge
        Me.ribbonControl.Location = New System.Drawing.Point(0, 0)
        Me.ribbonControl.MaxItemId = 15
        Me.ribbonControl.Name = "ribbonControl"
        Me.ribbonControl.PageCategories.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageCategory() {Me.CalendarToolsRibbonPageCategory1})
        Me.ribbonControl.Pages.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPage() {Me.FileRibbonPage1, Me.HomeRibbonPage1, Me.ViewRibbonPage1})
        Me.ribbonControl.QuickToolbarItemLinks.Add(Me.btnFiltraMedici)
        Me.ribbonControl.QuickToolbarItemLinks.Add(Me.btnCercaAppuntamenti)
        Me.ribbonControl.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.repFiltroMedici})
        Me.ribbonControl.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonControlStyle.Office2010
        Me.ribbonControl.Size = New System.Drawing.Size(1341, 143)
        Me.ribbonControl.StatusBar = Me.ribbonStatusBar
        '
        'appMenu
        '
        Me.appMenu.BottomPaneControlContainer = Me.popupControlContainer2
        Me.appMenu.Name = "appMenu"
        Me.appMenu.Ribbon = Me.ribbonControl
        Me.appMenu.RightPaneControlContainer = Me.popupControlContainer1
        Me.appMenu.ShowRightPane = True
        '
        'popupControlContainer2
        '
        Me.popupControlContainer2.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.popupControlContainer2.Appearance.Options.UseBackColor = True
        Me.popupControlContainer2.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.popupControlContainer2.Controls.Add(Me.buttonEdit)
        Me.popupControlContainer2.Location = New System.Drawing.Point(238, 289)
        Me.popupControlContainer2.Name = "popupControlContainer2"
        Me.popupControlContainer2.Ribbon = Me.ribbonControl
        Me.popupControlContainer2.Size = New System.Drawing.Size(118, 28)
        Me.popupControlContainer2.TabIndex = 7
        Me.popupControlContainer2.Visible = False
        '
        'buttonEdit
        '
        Me.buttonEdit.EditValue = "Some Text"
        Me.buttonEdit.Location = New System.Drawing.Point(3, 5)
        Me.buttonEdit.MenuManager = Me.ribbonControl
        Me.buttonEdit.Name = "buttonEdit"
        Me.buttonEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.buttonEdit.Size = New System.Drawing.Size(100, 20)
        Me.buttonEdit.TabIndex = 0
        '
        'popupControlContainer1
        '
        Me.popupControlContainer1.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.popupControlContainer1.Appearance.Options.UseBackColor = True
        Me.popupControlContainer1.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.popupControlContainer1.Controls.Add(Me.someLabelControl2)
        Me.popupControlContainer1.Controls.Add(Me.someLabelControl1)
        Me.popupControlContainer1.Location = New System.Drawing.Point(111, 197)
        Me.popupControlContainer1.Name = "popupControlContainer1"
        Me.popupControlContainer1.Ribbon = Me.ribbonControl
        Me.popupControlContainer1.Size = New System.Drawing.Size(76, 70)
        Me.popupControlContainer1.TabIndex = 6
        Me.popupControlContainer1.Visible = False
        '
        'someLabelControl2
        '
        Me.someLabelControl2.Location = New System.Drawing.Point(3, 57)
        Me.someLabelControl2.Name = "someLabelControl2"
        Me.someLabelControl2.Size = New System.Drawing.Size(49, 13)
        Me.someLabelControl2.TabIndex = 0
        Me.someLabelControl2.Text = "Some Info"
        '
        'someLabelControl1
        '
        Me.someLabelControl1.Location = New System.Drawing.Point(3, 3)
        Me.someLabelControl1.Name = "someLabelControl1"
        Me.someLabelControl1.Size = New System.Drawing.Size(49, 13)
        Me.someLabelControl1.TabIndex = 0
        Me.someLabelControl1.Text = "Some Info"
        '
        'titoloStruttura
        '
        Me.titoloStruttura.Caption = "Struttura Selezionata"
        Me.titoloStruttura.Id = 14
        Me.titoloStruttura.ImageOptions.Image = CType(resources.GetObject("titoloStruttura.ImageOptions.Image"), System.Drawing.Image)
        Me.titoloStruttura.Name = "titoloStruttura"
        Me.titoloStruttura.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph
        '
        'ribbonImageCollection
        '
        Me.ribbonImageCollection.ImageStream = CType(resources.GetObject("ribbonImageCollection.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.ribbonImageCollection.Images.SetKeyName(0, "Ribbon_New_16x16.png")
        Me.ribbonImageCollection.Images.SetKeyName(1, "Ribbon_Open_16x16.png")
        Me.ribbonImageCollection.Images.SetKeyName(2, "Ribbon_Close_16x16.png")
        Me.ribbonImageCollection.Images.SetKeyName(3, "Ribbon_Find_16x16.png")
        Me.ribbonImageCollection.Images.SetKeyName(4, "Ribbon_Save_16x16.png")
        Me.ribbonImageCollection.Images.SetKeyName(5, "Ribbon_SaveAs_16x16.png")
        Me.ribbonImageCollection.Images.SetKeyName(6, "Ribbon_Exit_16x16.png")
        Me.ribbonImageCollection.Images.SetKeyName(7, "Ribbon_Content_16x16.png")
        Me.ribbonImageCollection.Images.SetKeyName(8, "Ribbon_Info_16x16.png")
        Me.ribbonImageCollection.Images.SetKeyName(9, "Ribbon_Bold_16x16.png")
        Me.ribbonImageCollection.Images.SetKeyName(10, "Ribbon_Italic_16x16.png")
        Me.ribbonImageCollection.Images.SetKeyName(11, "Ribbon_Underline_16x16.png")
        Me.ribbonImageCollection.Images.SetKeyName(12, "Ribbon_AlignLeft_16x16.png")
        Me.ribbonImageCollection.Images.SetKeyName(13, "Ribbon_AlignCenter_16x16.png")
        Me.ribbonImageCollection.Images.SetKeyName(14, "Ribbon_AlignRight_16x16.png")
        '
        'iExit
        '
        Me.iExit.Caption = "Exit"
        Me.iExit.Description = "Chiude questo programma dopo aver richiesto di salvare i dati non salvati."
        Me.iExit.Hint = "Chiude questo programma dopo aver richiesto di salvare i dati non salvati."
        Me.iExit.Id = 20
        Me.iExit.ImageOptions.ImageIndex = 6
        Me.iExit.ImageOptions.LargeImageIndex = 6
        Me.iExit.ImageOptions.SvgImage = CType(resources.GetObject("iExit.ImageOptions.SvgImage"), DevExpress.Utils.Svg.SvgImage)
        Me.iExit.Name = "iExit"
        '
        'EditAppointmentQueryItem1
        '
        Me.EditAppointmentQueryItem1.Caption = "&Apri"
        Me.EditAppointmentQueryItem1.Id = 62
        Me.EditAppointmentQueryItem1.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.EditOccurrenceUICommandItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.EditSeriesUICommandItem1)})
        Me.EditAppointmentQueryItem1.Name = "EditAppointmentQueryItem1"
        Me.EditAppointmentQueryItem1.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph
        ToolTipTitleItem1.Text = "&Apri"
        ToolTipItem1.LeftIndent = 6
        ToolTipItem1.Text = "Apri l'appuntamento selezionato."
        SuperToolTip1.Items.Add(ToolTipTitleItem1)
        SuperToolTip1.Items.Add(ToolTipItem1)
        Me.EditAppointmentQueryItem1.SuperTip = SuperToolTip1
        '
        'EditOccurrenceUICommandItem1
        '
        Me.EditOccurrenceUICommandItem1.Caption = "Apri Occorrenza"
        Me.EditOccurrenceUICommandItem1.Id = 63
        Me.EditOccurrenceUICommandItem1.Name = "EditOccurrenceUICommandItem1"
        ToolTipTitleItem2.Text = "Apri Occorrenza"
        ToolTipItem2.LeftIndent = 6
        ToolTipItem2.Text = "Apri questa riunione."
        SuperToolTip2.Items.Add(ToolTipTitleItem2)
        SuperToolTip2.Items.Add(ToolTipItem2)
        Me.EditOccurrenceUICommandItem1.SuperTip = SuperToolTip2
        '
        'EditSeriesUICommandItem1
        '
        Me.EditSeriesUICommandItem1.Caption = "Apri serie"
        Me.EditSeriesUICommandItem1.Id = 64
        Me.EditSeriesUICommandItem1.Name = "EditSeriesUICommandItem1"
        ToolTipTitleItem3.Text = "Apri serie"
        ToolTipItem3.LeftIndent = 6
        ToolTipItem3.Text = "Apri questa serie di incontri."
        SuperToolTip3.Items.Add(ToolTipTitleItem3)
        SuperToolTip3.Items.Add(ToolTipItem3)
        Me.EditSeriesUICommandItem1.SuperTip = SuperToolTip3
        '
        'DeleteAppointmentsItem1
        '
        Me.DeleteAppointmentsItem1.Caption = "&Elimina"
        Me.DeleteAppointmentsItem1.Id = 65
        Me.DeleteAppointmentsItem1.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.DeleteOccurrenceItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.DeleteSeriesItem1)})
        Me.DeleteAppointmentsItem1.Name = "DeleteAppointmentsItem1"
        Me.DeleteAppointmentsItem1.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph
        ToolTipTitleItem4.Text = "&Elimina"
        ToolTipItem4.LeftIndent = 6
        ToolTipItem4.Text = "Elimina gli appuntamenti selezionati."
        SuperToolTip4.Items.Add(ToolTipTitleItem4)
        SuperToolTip4.Items.Add(ToolTipItem4)
        Me.DeleteAppointmentsItem1.SuperTip = SuperToolTip4
        '
        'DeleteOccurrenceItem1
        '
        Me.DeleteOccurrenceItem1.Caption = "Elimina occorrenza"
        Me.DeleteOccurrenceItem1.Id = 66
        Me.DeleteOccurrenceItem1.Name = "DeleteOccurrenceItem1"
        ToolTipTitleItem5.Text = "Elimina occorrenza"
        ToolTipItem5.LeftIndent = 6
        ToolTipItem5.Text = "Elimina occorrenza"
        SuperToolTip5.Items.Add(ToolTipTitleItem5)
        SuperToolTip5.Items.Add(ToolTipItem5)
        Me.DeleteOccurrenceItem1.SuperTip = SuperToolTip5
        '
        'DeleteSeriesItem1
        '
        Me.DeleteSeriesItem1.Caption = "Elimina Serie"
        Me.DeleteSeriesItem1.Id = 67
        Me.DeleteSeriesItem1.Name = "DeleteSeriesItem1"
        ToolTipTitleItem6.Text = "Elimina Serie"
        ToolTipItem6.LeftIndent = 6
        ToolTipItem6.Text = "Eklimina Serie."
        SuperToolTip6.Items.Add(ToolTipTitleItem6)
        SuperToolTip6.Items.Add(ToolTipItem6)
        Me.DeleteSeriesItem1.SuperTip = SuperToolTip6
        '
        'SplitAppointmentItem1
        '
        Me.SplitAppointmentItem1.Caption = "Dividi"
        Me.SplitAppointmentItem1.Id = 68
        Me.SplitAppointmentItem1.Name = "SplitAppointmentItem1"
        ToolTipTitleItem7.Text = "Dividi"
        ToolTipItem7.LeftIndent = 6
        ToolTipItem7.Text = "Dividi l'appuntamento selezionato in due trascinando una linea di divisione."
        SuperToolTip7.Items.Add(ToolTipTitleItem7)
        SuperToolTip7.Items.Add(ToolTipItem7)
        Me.SplitAppointmentItem1.SuperTip = SuperToolTip7
        '
        'ChangeAppointmentLabelItem1
        '
        Me.ChangeAppointmentLabelItem1.Caption = "Etichetta come..."
        Me.ChangeAppointmentLabelItem1.Id = 70
        Me.ChangeAppointmentLabelItem1.Name = "ChangeAppointmentLabelItem1"
        ToolTipTitleItem8.Text = "Etichetta come..."
        ToolTipItem8.LeftIndent = 6
        ToolTipItem8.Text = "Cambia l'etichetta dell'appuntamento selezionato."
        SuperToolTip8.Items.Add(ToolTipTitleItem8)
        SuperToolTip8.Items.Add(ToolTipItem8)
        Me.ChangeAppointmentLabelItem1.SuperTip = SuperToolTip8
        '
        'ToggleRecurrenceItem1
        '
        Me.ToggleRecurrenceItem1.Caption = "Ricorrenza"
        Me.ToggleRecurrenceItem1.Id = 71
        Me.ToggleRecurrenceItem1.Name = "ToggleRecurrenceItem1"
        ToolTipTitleItem9.Text = "Ricorrenza"
        ToolTipItem9.LeftIndent = 6
        ToolTipItem9.Text = "Rendere ricorrente l'appuntamento selezionato o modificare il modello di ricorren" &
    "za."
        SuperToolTip9.Items.Add(ToolTipTitleItem9)
        SuperToolTip9.Items.Add(ToolTipItem9)
        Me.ToggleRecurrenceItem1.SuperTip = SuperToolTip9
        '
        'SwitchToDayViewItem1
        '
        Me.SwitchToDayViewItem1.Caption = "&Giornaliera"
        Me.SwitchToDayViewItem1.Id = 73
        Me.SwitchToDayViewItem1.Name = "SwitchToDayViewItem1"
        ToolTipTitleItem10.Text = "&Giornaliera"
        ToolTipItem10.LeftIndent = 6
        ToolTipItem10.Text = "Passa alla vista Giorno. La vista più dettagliata degli appuntamenti per uno o pi" &
    "ù giorni specifici."
        SuperToolTip10.Items.Add(ToolTipTitleItem10)
        SuperToolTip10.Items.Add(ToolTipItem10)
        Me.SwitchToDayViewItem1.SuperTip = SuperToolTip10
        '
        'SwitchToWorkWeekViewItem1
        '
        Me.SwitchToWorkWeekViewItem1.Caption = "Settimana Lavorativa"
        Me.SwitchToWorkWeekViewItem1.Id = 74
        Me.SwitchToWorkWeekViewItem1.Name = "SwitchToWorkWeekViewItem1"
        ToolTipTitleItem11.Text = "Settimana Lavorativa"
        ToolTipItem11.LeftIndent = 6
        ToolTipItem11.Text = "Passa alla vista Settimana lavorativa. Vista dettagliata per i giorni lavorativi " &
    "in una determinata settimana."
        SuperToolTip11.Items.Add(ToolTipTitleItem11)
        SuperToolTip11.Items.Add(ToolTipItem11)
        Me.SwitchToWorkWeekViewItem1.SuperTip = SuperToolTip11
        '
        'SwitchToWeekViewItem1
        '
        Me.SwitchToWeekViewItem1.Caption = "Settimanale"
        Me.SwitchToWeekViewItem1.Id = 75
        Me.SwitchToWeekViewItem1.Name = "SwitchToWeekViewItem1"
        ToolTipTitleItem12.Text = "Settimanale"
        ToolTipItem12.LeftIndent = 6
        ToolTipItem12.Text = "Passa alla vista Settimana. Organizza gli appuntamenti per una settimana particol" &
    "are in forma compatta."
        SuperToolTip12.Items.Add(ToolTipTitleItem12)
        SuperToolTip12.Items.Add(ToolTipItem12)
        Me.SwitchToWeekViewItem1.SuperTip = SuperToolTip12
        '
        'SwitchToMonthViewItem1
        '
        Me.SwitchToMonthViewItem1.Caption = "&Mensile"
        Me.SwitchToMonthViewItem1.Id = 76
        Me.SwitchToMonthViewItem1.Name = "SwitchToMonthViewItem1"
        ToolTipTitleItem13.Text = "&Mensile"
        ToolTipItem13.LeftIndent = 6
        ToolTipItem13.Text = "Passa alla vista Mese (Più settimane). Visualizzazione del calendario utile per p" &
    "iani a lungo termine."
        SuperToolTip13.Items.Add(ToolTipTitleItem13)
        SuperToolTip13.Items.Add(ToolTipItem13)
        Me.SwitchToMonthViewItem1.SuperTip = SuperToolTip13
        '
        'SwitchToTimelineViewItem1
        '
        Me.SwitchToTimelineViewItem1.Caption = "&Timeline "
        Me.SwitchToTimelineViewItem1.Id = 77
        Me.SwitchToTimelineViewItem1.Name = "SwitchToTimelineViewItem1"
        ToolTipTitleItem14.Text = "&Timeline "
        ToolTipItem14.LeftIndent = 6
        ToolTipItem14.Text = "Passa alla vista Cronologia. Traccia gli appuntamenti in relazione al tempo."
        SuperToolTip14.Items.Add(ToolTipTitleItem14)
        SuperToolTip14.Items.Add(ToolTipItem14)
        Me.SwitchToTimelineViewItem1.SuperTip = SuperToolTip14
        '
        'SwitchToGanttViewItem1
        '
        Me.SwitchToGanttViewItem1.Caption = "Visualizzazione di Gantt"
        Me.SwitchToGanttViewItem1.Id = 78
        Me.SwitchToGanttViewItem1.Name = "SwitchToGanttViewItem1"
        ToolTipTitleItem15.Text = "Visualizzazione di Gantt"
        ToolTipItem15.LeftIndent = 6
        ToolTipItem15.Text = "Passa alla visualizzazione Gantt. Vista della gestione del progetto che mostra gl" &
    "i appuntamenti e le loro dipendenze in relazione al tempo."
        SuperToolTip15.Items.Add(ToolTipTitleItem15)
        SuperToolTip15.Items.Add(ToolTipItem15)
        Me.SwitchToGanttViewItem1.SuperTip = SuperToolTip15
        '
        'SwitchTimeScalesItem1
        '
        Me.SwitchTimeScalesItem1.Caption = "Scala del tempo"
        Me.SwitchTimeScalesItem1.Id = 79
        Me.SwitchTimeScalesItem1.Name = "SwitchTimeScalesItem1"
        ToolTipTitleItem16.Text = "Scala del tempo"
        ToolTipItem16.LeftIndent = 6
        ToolTipItem16.Text = "Cambia la scala temporale."
        SuperToolTip16.Items.Add(ToolTipTitleItem16)
        SuperToolTip16.Items.Add(ToolTipItem16)
        Me.SwitchTimeScalesItem1.SuperTip = SuperToolTip16
        '
        'SwitchCompressWeekendItem1
        '
        Me.SwitchCompressWeekendItem1.Caption = "Settimana Lavorativa"
        Me.SwitchCompressWeekendItem1.Id = 82
        Me.SwitchCompressWeekendItem1.Name = "SwitchCompressWeekendItem1"
        ToolTipTitleItem17.Text = "Settimana Lavorativa"
        ToolTipItem17.LeftIndent = 6
        ToolTipItem17.Text = "Mostra sabato e domenica compressi in un'unica colonna."
        SuperToolTip17.Items.Add(ToolTipTitleItem17)
        SuperToolTip17.Items.Add(ToolTipItem17)
        Me.SwitchCompressWeekendItem1.SuperTip = SuperToolTip17
        '
        'SwitchShowWorkTimeOnlyItem1
        '
        Me.SwitchShowWorkTimeOnlyItem1.Caption = "Orario di Lavoro"
        Me.SwitchShowWorkTimeOnlyItem1.Id = 83
        Me.SwitchShowWorkTimeOnlyItem1.Name = "SwitchShowWorkTimeOnlyItem1"
        ToolTipTitleItem18.Text = "Orario di Lavoro"
        ToolTipItem18.LeftIndent = 6
        ToolTipItem18.Text = "Mostra solo le ore lavorative nel calendario."
        SuperToolTip18.Items.Add(ToolTipTitleItem18)
        SuperToolTip18.Items.Add(ToolTipItem18)
        Me.SwitchShowWorkTimeOnlyItem1.SuperTip = SuperToolTip18
        '
        'NewAppointmentItem1
        '
        Me.NewAppointmentItem1.Caption = "Nuovo Appuntamento"
        Me.NewAppointmentItem1.Id = 86
        Me.NewAppointmentItem1.Name = "NewAppointmentItem1"
        ToolTipTitleItem19.Text = "Nuovo Appuntamento"
        ToolTipItem19.LeftIndent = 6
        ToolTipItem19.Text = "Crea un nuovo appuntamento."
        SuperToolTip19.Items.Add(ToolTipTitleItem19)
        SuperToolTip19.Items.Add(ToolTipItem19)
        Me.NewAppointmentItem1.SuperTip = SuperToolTip19
        '
        'NewRecurringAppointmentItem1
        '
        Me.NewRecurringAppointmentItem1.Caption = "Nuovo Appuntamento Ricorrente"
        Me.NewRecurringAppointmentItem1.Id = 87
        Me.NewRecurringAppointmentItem1.Name = "NewRecurringAppointmentItem1"
        ToolTipTitleItem20.Text = "Nuovo Appuntamento Ricorrente"
        ToolTipItem20.LeftIndent = 6
        ToolTipItem20.Text = "Crea nuovo appuntamento ricorrente."
        SuperToolTip20.Items.Add(ToolTipTitleItem20)
        SuperToolTip20.Items.Add(ToolTipItem20)
        Me.NewRecurringAppointmentItem1.SuperTip = SuperToolTip20
        '
        'NavigateViewBackwardItem1
        '
        Me.NavigateViewBackwardItem1.Caption = "Indietro"
        Me.NavigateViewBackwardItem1.Id = 88
        Me.NavigateViewBackwardItem1.Name = "NavigateViewBackwardItem1"
        ToolTipTitleItem21.Text = "Indietro"
        ToolTipItem21.LeftIndent = 6
        ToolTipItem21.Text = "Torna indietro nel tempo come suggerito dalla vista corrente."
        SuperToolTip21.Items.Add(ToolTipTitleItem21)
        SuperToolTip21.Items.Add(ToolTipItem21)
        Me.NavigateViewBackwardItem1.SuperTip = SuperToolTip21
        '
        'NavigateViewForwardItem1
        '
        Me.NavigateViewForwardItem1.Caption = "Avanti"
        Me.NavigateViewForwardItem1.Id = 89
        Me.NavigateViewForwardItem1.Name = "NavigateViewForwardItem1"
        ToolTipTitleItem22.Text = "Avanti"
        ToolTipItem22.LeftIndent = 6
        ToolTipItem22.Text = "Avanzare nel tempo come suggerito dalla vista corrente."
        SuperToolTip22.Items.Add(ToolTipTitleItem22)
        SuperToolTip22.Items.Add(ToolTipItem22)
        Me.NavigateViewForwardItem1.SuperTip = SuperToolTip22
        '
        'GotoTodayItem1
        '
        Me.GotoTodayItem1.Caption = "Vai ad Oggi"
        Me.GotoTodayItem1.Id = 90
        Me.GotoTodayItem1.Name = "GotoTodayItem1"
        ToolTipTitleItem23.Text = "Vai ad Oggi"
        ToolTipItem23.LeftIndent = 6
        ToolTipItem23.Text = "Cambia la data visualizzata nella vista corrente alla data corrente."
        SuperToolTip23.Items.Add(ToolTipTitleItem23)
        SuperToolTip23.Items.Add(ToolTipItem23)
        Me.GotoTodayItem1.SuperTip = SuperToolTip23
        '
        'ViewZoomInItem1
        '
        Me.ViewZoomInItem1.Id = 91
        Me.ViewZoomInItem1.Name = "ViewZoomInItem1"
        ToolTipTitleItem24.Text = "Zoom In"
        ToolTipItem24.LeftIndent = 6
        ToolTipItem24.Text = "Esegui il ridimensionamento per visualizzare il contenuto in modo più dettagliato" &
    "."
        SuperToolTip24.Items.Add(ToolTipTitleItem24)
        SuperToolTip24.Items.Add(ToolTipItem24)
        Me.ViewZoomInItem1.SuperTip = SuperToolTip24
        '
        'ViewZoomOutItem1
        '
        Me.ViewZoomOutItem1.Id = 92
        Me.ViewZoomOutItem1.Name = "ViewZoomOutItem1"
        ToolTipTitleItem25.Text = "Zoom Out"
        ToolTipItem25.LeftIndent = 6
        ToolTipItem25.Text = "Eseguire il ridimensionamento per visualizzare un aspetto più ampio della vista."
        SuperToolTip25.Items.Add(ToolTipTitleItem25)
        SuperToolTip25.Items.Add(ToolTipItem25)
        Me.ViewZoomOutItem1.SuperTip = SuperToolTip25
        '
        'GroupByNoneItem1
        '
        Me.GroupByNoneItem1.Caption = "Nessun Raggruppamento"
        Me.GroupByNoneItem1.Id = 93
        Me.GroupByNoneItem1.Name = "GroupByNoneItem1"
        ToolTipTitleItem26.Text = "Nessun Raggruppamento"
        ToolTipItem26.LeftIndent = 6
        ToolTipItem26.Text = "Separa gli appuntamenti."
        SuperToolTip26.Items.Add(ToolTipTitleItem26)
        SuperToolTip26.Items.Add(ToolTipItem26)
        Me.GroupByNoneItem1.SuperTip = SuperToolTip26
        '
        'GroupByDateItem1
        '
        Me.GroupByDateItem1.Caption = "Raggruppamento per Data"
        Me.GroupByDateItem1.Id = 94
        Me.GroupByDateItem1.Name = "GroupByDateItem1"
        ToolTipTitleItem27.Text = "Raggruppamento per Data"
        ToolTipItem27.LeftIndent = 6
        ToolTipItem27.Text = "Appuntamenti raggruppati  per data."
        SuperToolTip27.Items.Add(ToolTipTitleItem27)
        SuperToolTip27.Items.Add(ToolTipItem27)
        Me.GroupByDateItem1.SuperTip = SuperToolTip27
        '
        'GroupByResourceItem1
        '
        Me.GroupByResourceItem1.Caption = "Raggruppamento per Medico" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.GroupByResourceItem1.Id = 95
        Me.GroupByResourceItem1.Name = "GroupByResourceItem1"
        ToolTipTitleItem28.Text = "Raggruppamento per risorsa"
        ToolTipItem28.LeftIndent = 6
        ToolTipItem28.Text = "Appuntamenti di gruppo per risorsa."
        SuperToolTip28.Items.Add(ToolTipTitleItem28)
        SuperToolTip28.Items.Add(ToolTipItem28)
        Me.GroupByResourceItem1.SuperTip = SuperToolTip28
        '
        'OpenScheduleItem1
        '
        Me.OpenScheduleItem1.Caption = "Apri" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.OpenScheduleItem1.Id = 96
        Me.OpenScheduleItem1.Name = "OpenScheduleItem1"
        ToolTipTitleItem29.Text = "Apri" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        ToolTipItem29.LeftIndent = 6
        ToolTipItem29.Text = "Importa una pianificazione da un file (.ics)."
        SuperToolTip29.Items.Add(ToolTipTitleItem29)
        SuperToolTip29.Items.Add(ToolTipItem29)
        Me.OpenScheduleItem1.SuperTip = SuperToolTip29
        '
        'SaveScheduleItem1
        '
        Me.SaveScheduleItem1.Caption = "Salva"
        Me.SaveScheduleItem1.Id = 97
        Me.SaveScheduleItem1.Name = "SaveScheduleItem1"
        ToolTipTitleItem30.Text = "Salva"
        ToolTipItem30.LeftIndent = 6
        ToolTipItem30.Text = "Salva una pianificazione in un file (.ics)."
        SuperToolTip30.Items.Add(ToolTipTitleItem30)
        SuperToolTip30.Items.Add(ToolTipItem30)
        Me.SaveScheduleItem1.SuperTip = SuperToolTip30
        '
        'PrintPreviewItem1
        '
        Me.PrintPreviewItem1.Caption = "Stampa &Preview"
        Me.PrintPreviewItem1.Id = 98
        Me.PrintPreviewItem1.Name = "PrintPreviewItem1"
        ToolTipTitleItem31.Text = "Stampa &Preview"
        ToolTipItem31.LeftIndent = 6
        ToolTipItem31.Text = "Anteprima e modifica delle pagine prima della stampa."
        SuperToolTip31.Items.Add(ToolTipTitleItem31)
        SuperToolTip31.Items.Add(ToolTipItem31)
        Me.PrintPreviewItem1.SuperTip = SuperToolTip31
        '
        'PrintItem1
        '
        Me.PrintItem1.Caption = "Stampa"
        Me.PrintItem1.Id = 99
        Me.PrintItem1.Name = "PrintItem1"
        ToolTipTitleItem32.Text = "Stampa"
        ToolTipItem32.LeftIndent = 6
        ToolTipItem32.Text = "Invia la pianificazione direttamente alla stampante predefinita senza apportare m" &
    "odifiche."
        SuperToolTip32.Items.Add(ToolTipTitleItem32)
        SuperToolTip32.Items.Add(ToolTipItem32)
        Me.PrintItem1.SuperTip = SuperToolTip32
        '
        'PrintPageSetupItem1
        '
        Me.PrintPageSetupItem1.Caption = "Configura Pagina"
        Me.PrintPageSetupItem1.Id = 100
        Me.PrintPageSetupItem1.Name = "PrintPageSetupItem1"
        ToolTipTitleItem33.Text = "Configura Pagina"
        ToolTipItem33.LeftIndent = 6
        ToolTipItem33.Text = "Personalizza l'aspetto della pagina e configura varie opzioni di stampa."
        SuperToolTip33.Items.Add(ToolTipTitleItem33)
        SuperToolTip33.Items.Add(ToolTipItem33)
        Me.PrintPageSetupItem1.SuperTip = SuperToolTip33
        '
        'btnSalvaLayout
        '
        Me.btnSalvaLayout.Caption = "Salva Layout Griglia"
        Me.btnSalvaLayout.Id = 7
        Me.btnSalvaLayout.ImageOptions.SvgImage = CType(resources.GetObject("btnSalvaLayout.ImageOptions.SvgImage"), DevExpress.Utils.Svg.SvgImage)
        Me.btnSalvaLayout.Name = "btnSalvaLayout"
        Me.btnSalvaLayout.RibbonStyle = CType((DevExpress.XtraBars.Ribbon.RibbonItemStyles.[Default] Or DevExpress.XtraBars.Ribbon.RibbonItemStyles.Large), DevExpress.XtraBars.Ribbon.RibbonItemStyles)
        '
        'btnRestoreLayout
        '
        Me.btnRestoreLayout.Caption = "Ripristino Layout Griglia"
        Me.btnRestoreLayout.Id = 8
        Me.btnRestoreLayout.ImageOptions.SvgImage = CType(resources.GetObject("btnRestoreLayout.ImageOptions.SvgImage"), DevExpress.Utils.Svg.SvgImage)
        Me.btnRestoreLayout.Name = "btnRestoreLayout"
        Me.btnRestoreLayout.RibbonStyle = CType((DevExpress.XtraBars.Ribbon.RibbonItemStyles.[Default] Or DevExpress.XtraBars.Ribbon.RibbonItemStyles.Large), DevExpress.XtraBars.Ribbon.RibbonItemStyles)
        '
        'btnParametri
        '
        Me.btnParametri.Caption = "Impostazione Parametri"
        Me.btnParametri.Id = 2
        Me.btnParametri.ImageOptions.SvgImage = CType(resources.GetObject("btnParametri.ImageOptions.SvgImage"), DevExpress.Utils.Svg.SvgImage)
        Me.btnParametri.Name = "btnParametri"
        Me.btnParametri.RibbonStyle = CType((DevExpress.XtraBars.Ribbon.RibbonItemStyles.[Default] Or DevExpress.XtraBars.Ribbon.RibbonItemStyles.Large), DevExpress.XtraBars.Ribbon.RibbonItemStyles)
        '
        'btnCercaAppuntamenti
        '
        Me.btnCercaAppuntamenti.Caption = "Cerca Appuntamenti"
        Me.btnCercaAppuntamenti.CategoryGuid = New System.Guid("6ffddb2b-9015-4d97-a4c1-91613e0ef537")
        Me.btnCercaAppuntamenti.Id = 4
        Me.btnCercaAppuntamenti.ImageOptions.SvgImage = CType(resources.GetObject("btnCercaAppuntamenti.ImageOptions.SvgImage"), DevExpress.Utils.Svg.SvgImage)
        Me.btnCercaAppuntamenti.Name = "btnCercaAppuntamenti"
        '
        'btnFiltraMedici
        '
        Me.btnFiltraMedici.Caption = "Seleziona Medici"
        Me.btnFiltraMedici.Id = 5
        Me.btnFiltraMedici.ImageOptions.SvgImage = CType(resources.GetObject("btnFiltraMedici.ImageOptions.SvgImage"), DevExpress.Utils.Svg.SvgImage)
        Me.btnFiltraMedici.Name = "btnFiltraMedici"
        Me.btnFiltraMedici.RibbonStyle = CType((DevExpress.XtraBars.Ribbon.RibbonItemStyles.[Default] Or DevExpress.XtraBars.Ribbon.RibbonItemStyles.Large), DevExpress.XtraBars.Ribbon.RibbonItemStyles)
        '
        'cmbMedico
        '
        Me.cmbMedico.Caption = "Filtra appuntamenti per il medico"
        Me.cmbMedico.Edit = Me.repFiltroMedici
        Me.cmbMedico.EditWidth = 250
        Me.cmbMedico.Id = 12
        Me.cmbMedico.ImageOptions.Image = CType(resources.GetObject("cmbMedico.ImageOptions.Image"), System.Drawing.Image)
        Me.cmbMedico.ImageOptions.LargeImage = CType(resources.GetObject("cmbMedico.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.cmbMedico.Name = "cmbMedico"
        Me.cmbMedico.RibbonStyle = CType((DevExpress.XtraBars.Ribbon.RibbonItemStyles.[Default] Or DevExpress.XtraBars.Ribbon.RibbonItemStyles.Large), DevExpress.XtraBars.Ribbon.RibbonItemStyles)
        '
        'repFiltroMedici
        '
        Me.repFiltroMedici.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.repFiltroMedici.DropDownRows = 8
        Me.repFiltroMedici.Name = "repFiltroMedici"
        '
        'btnSelezionaStruttura
        '
        Me.btnSelezionaStruttura.Caption = "Seleziona Struttura"
        Me.btnSelezionaStruttura.Id = 13
        Me.btnSelezionaStruttura.ImageOptions.Image = CType(resources.GetObject("btnSelezionaStruttura.ImageOptions.Image"), System.Drawing.Image)
        Me.btnSelezionaStruttura.Name = "btnSelezionaStruttura"
        Me.btnSelezionaStruttura.RibbonStyle = CType((DevExpress.XtraBars.Ribbon.RibbonItemStyles.[Default] Or DevExpress.XtraBars.Ribbon.RibbonItemStyles.Large), DevExpress.XtraBars.Ribbon.RibbonItemStyles)
        '
        'ribbonImageCollectionLarge
        '
        Me.ribbonImageCollectionLarge.ImageSize = New System.Drawing.Size(32, 32)
        Me.ribbonImageCollectionLarge.ImageStream = CType(resources.GetObject("ribbonImageCollectionLarge.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.ribbonImageCollectionLarge.Images.SetKeyName(0, "Ribbon_New_32x32.png")
        Me.ribbonImageCollectionLarge.Images.SetKeyName(1, "Ribbon_Open_32x32.png")
        Me.ribbonImageCollectionLarge.Images.SetKeyName(2, "Ribbon_Close_32x32.png")
        Me.ribbonImageCollectionLarge.Images.SetKeyName(3, "Ribbon_Find_32x32.png")
        Me.ribbonImageCollectionLarge.Images.SetKeyName(4, "Ribbon_Save_32x32.png")
        Me.ribbonImageCollectionLarge.Images.SetKeyName(5, "Ribbon_SaveAs_32x32.png")
        Me.ribbonImageCollectionLarge.Images.SetKeyName(6, "Ribbon_Exit_32x32.png")
        Me.ribbonImageCollectionLarge.Images.SetKeyName(7, "Ribbon_Content_32x32.png")
        Me.ribbonImageCollectionLarge.Images.SetKeyName(8, "Ribbon_Info_32x32.png")
        '
        'CalendarToolsRibbonPageCategory1
        '
        Me.CalendarToolsRibbonPageCategory1.Appearance.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.CalendarToolsRibbonPageCategory1.Appearance.Options.UseBackColor = True
        Me.CalendarToolsRibbonPageCategory1.Control = Me.schedulerControl
        Me.CalendarToolsRibbonPageCategory1.Name = "CalendarToolsRibbonPageCategory1"
        Me.CalendarToolsRibbonPageCategory1.Pages.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPage() {Me.AppointmentRibbonPage1})
        Me.CalendarToolsRibbonPageCategory1.Text = "Tools Calendario"
        Me.CalendarToolsRibbonPageCategory1.Visible = False
        '
        'AppointmentRibbonPage1
        '
        Me.AppointmentRibbonPage1.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.ActionsRibbonPageGroup1, Me.OptionsRibbonPageGroup1})
        Me.AppointmentRibbonPage1.Name = "AppointmentRibbonPage1"
        Me.AppointmentRibbonPage1.Text = "Appuntamento"
        Me.AppointmentRibbonPage1.Visible = False
        '
        'ActionsRibbonPageGroup1
        '
        Me.ActionsRibbonPageGroup1.CaptionButtonVisible = DevExpress.Utils.DefaultBoolean.[False]
        Me.ActionsRibbonPageGroup1.ItemLinks.Add(Me.EditAppointmentQueryItem1)
        Me.ActionsRibbonPageGroup1.ItemLinks.Add(Me.DeleteAppointmentsItem1)
        Me.ActionsRibbonPageGroup1.ItemLinks.Add(Me.SplitAppointmentItem1)
        Me.ActionsRibbonPageGroup1.Name = "ActionsRibbonPageGroup1"
        Me.ActionsRibbonPageGroup1.Text = "Azioni"
        '
        'OptionsRibbonPageGroup1
        '
        Me.OptionsRibbonPageGroup1.CaptionButtonVisible = DevExpress.Utils.DefaultBoolean.[False]
        Me.OptionsRibbonPageGroup1.ItemLinks.Add(Me.ChangeAppointmentLabelItem1)
        Me.OptionsRibbonPageGroup1.ItemLinks.Add(Me.ToggleRecurrenceItem1)
        Me.OptionsRibbonPageGroup1.Name = "OptionsRibbonPageGroup1"
        Me.OptionsRibbonPageGroup1.Text = "Opzioni"
        '
        'FileRibbonPage1
        '
        Me.FileRibbonPage1.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.CommonRibbonPageGroup1, Me.PrintRibbonPageGroup1, Me.RibbonPageGroup2, Me.RibbonPageGroup1, Me.RibbonPageGroup3})
        Me.FileRibbonPage1.Name = "FileRibbonPage1"
        '
        'CommonRibbonPageGroup1
        '
        Me.CommonRibbonPageGroup1.CaptionButtonVisible = DevExpress.Utils.DefaultBoolean.[False]
        Me.CommonRibbonPageGroup1.ItemLinks.Add(Me.OpenScheduleItem1)
        Me.CommonRibbonPageGroup1.ItemLinks.Add(Me.SaveScheduleItem1)
        Me.CommonRibbonPageGroup1.Name = "CommonRibbonPageGroup1"
        Me.CommonRibbonPageGroup1.Text = "Comuni"
        '
        'PrintRibbonPageGroup1
        '
        Me.PrintRibbonPageGroup1.CaptionButtonVisible = DevExpress.Utils.DefaultBoolean.[False]
        Me.PrintRibbonPageGroup1.ItemLinks.Add(Me.PrintPreviewItem1)
        Me.PrintRibbonPageGroup1.ItemLinks.Add(Me.PrintItem1)
        Me.PrintRibbonPageGroup1.ItemLinks.Add(Me.PrintPageSetupItem1)
        Me.PrintRibbonPageGroup1.Name = "PrintRibbonPageGroup1"
        Me.PrintRibbonPageGroup1.Text = "Stampa"
        '
        'RibbonPageGroup2
        '
        Me.RibbonPageGroup2.CaptionButtonVisible = DevExpress.Utils.DefaultBoolean.[False]
        Me.RibbonPageGroup2.ItemLinks.Add(Me.btnParametri)
        Me.RibbonPageGroup2.ItemLinks.Add(Me.btnSalvaLayout)
        Me.RibbonPageGroup2.ItemLinks.Add(Me.btnRestoreLayout)
        Me.RibbonPageGroup2.Name = "RibbonPageGroup2"
        Me.RibbonPageGroup2.Text = "Utility"
        '
        'RibbonPageGroup1
        '
        Me.RibbonPageGroup1.ItemLinks.Add(Me.btnSelezionaStruttura)
        Me.RibbonPageGroup1.ItemLinks.Add(Me.btnFiltraMedici)
        Me.RibbonPageGroup1.ItemLinks.Add(Me.btnCercaAppuntamenti)
        Me.RibbonPageGroup1.ItemLinks.Add(Me.cmbMedico)
        Me.RibbonPageGroup1.Name = "RibbonPageGroup1"
        Me.RibbonPageGroup1.Text = "Filtri"
        '
        'RibbonPageGroup3
        '
        Me.RibbonPageGroup3.CaptionButtonVisible = DevExpress.Utils.DefaultBoolean.[False]
        Me.RibbonPageGroup3.ItemLinks.Add(Me.iExit)
        Me.RibbonPageGroup3.Name = "RibbonPageGroup3"
        Me.RibbonPageGroup3.Text = "Exit"
        '
        'HomeRibbonPage1
        '
        Me.HomeRibbonPage1.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.AppointmentRibbonPageGroup1, Me.NavigatorRibbonPageGroup1, Me.ArrangeRibbonPageGroup1, Me.GroupByRibbonPageGroup1})
        Me.HomeRibbonPage1.Name = "HomeRibbonPage1"
        '
        'AppointmentRibbonPageGroup1
        '
        Me.AppointmentRibbonPageGroup1.CaptionButtonVisible = DevExpress.Utils.DefaultBoolean.[False]
        Me.AppointmentRibbonPageGroup1.ItemLinks.Add(Me.NewAppointmentItem1)
        Me.AppointmentRibbonPageGroup1.ItemLinks.Add(Me.NewRecurringAppointmentItem1)
        Me.AppointmentRibbonPageGroup1.Name = "AppointmentRibbonPageGroup1"
        Me.AppointmentRibbonPageGroup1.Text = "Appuntamenti"
        '
        'NavigatorRibbonPageGroup1
        '
        Me.NavigatorRibbonPageGroup1.CaptionButtonVisible = DevExpress.Utils.DefaultBoolean.[False]
        Me.NavigatorRibbonPageGroup1.ItemLinks.Add(Me.NavigateViewBackwardItem1)
        Me.NavigatorRibbonPageGroup1.ItemLinks.Add(Me.NavigateViewForwardItem1)
        Me.NavigatorRibbonPageGroup1.ItemLinks.Add(Me.GotoTodayItem1)
        Me.NavigatorRibbonPageGroup1.ItemLinks.Add(Me.ViewZoomInItem1)
        Me.NavigatorRibbonPageGroup1.ItemLinks.Add(Me.ViewZoomOutItem1)
        Me.NavigatorRibbonPageGroup1.Name = "NavigatorRibbonPageGroup1"
        Me.NavigatorRibbonPageGroup1.Text = "Navigazione"
        '
        'ArrangeRibbonPageGroup1
        '
        Me.ArrangeRibbonPageGroup1.CaptionButtonVisible = DevExpress.Utils.DefaultBoolean.[False]
        Me.ArrangeRibbonPageGroup1.ItemLinks.Add(Me.SwitchToDayViewItem1)
        Me.ArrangeRibbonPageGroup1.ItemLinks.Add(Me.SwitchToWorkWeekViewItem1)
        Me.ArrangeRibbonPageGroup1.ItemLinks.Add(Me.SwitchToWeekViewItem1)
        Me.ArrangeRibbonPageGroup1.ItemLinks.Add(Me.SwitchToMonthViewItem1)
        Me.ArrangeRibbonPageGroup1.ItemLinks.Add(Me.SwitchToTimelineViewItem1)
        Me.ArrangeRibbonPageGroup1.ItemLinks.Add(Me.SwitchToGanttViewItem1)
        Me.ArrangeRibbonPageGroup1.Name = "ArrangeRibbonPageGroup1"
        Me.ArrangeRibbonPageGroup1.Text = "Visualizzazione"
        '
        'GroupByRibbonPageGroup1
        '
        Me.GroupByRibbonPageGroup1.CaptionButtonVisible = DevExpress.Utils.DefaultBoolean.[False]
        Me.GroupByRibbonPageGroup1.ItemLinks.Add(Me.GroupByNoneItem1)
        Me.GroupByRibbonPageGroup1.ItemLinks.Add(Me.GroupByDateItem1)
        Me.GroupByRibbonPageGroup1.ItemLinks.Add(Me.GroupByResourceItem1)
        Me.GroupByRibbonPageGroup1.Name = "GroupByRibbonPageGroup1"
        Me.GroupByRibbonPageGroup1.Text = "Raggruppamenti"
        '
        'ViewRibbonPage1
        '
        Me.ViewRibbonPage1.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.ActiveViewRibbonPageGroup1, Me.TimeScaleRibbonPageGroup1, Me.LayoutRibbonPageGroup1})
        Me.ViewRibbonPage1.Name = "ViewRibbonPage1"
        Me.ViewRibbonPage1.Text = "Visualizzazione"
        '
        'ActiveViewRibbonPageGroup1
        '
        Me.ActiveViewRibbonPageGroup1.CaptionButtonVisible = DevExpress.Utils.DefaultBoolean.[False]
        Me.ActiveViewRibbonPageGroup1.ItemLinks.Add(Me.SwitchToDayViewItem1)
        Me.ActiveViewRibbonPageGroup1.ItemLinks.Add(Me.SwitchToWorkWeekViewItem1)
        Me.ActiveViewRibbonPageGroup1.ItemLinks.Add(Me.SwitchToWeekViewItem1)
        Me.ActiveViewRibbonPageGroup1.ItemLinks.Add(Me.SwitchToMonthViewItem1)
        Me.ActiveViewRibbonPageGroup1.ItemLinks.Add(Me.SwitchToTimelineViewItem1)
        Me.ActiveViewRibbonPageGroup1.ItemLinks.Add(Me.SwitchToGanttViewItem1)
        Me.ActiveViewRibbonPageGroup1.Name = "ActiveViewRibbonPageGroup1"
        Me.ActiveViewRibbonPageGroup1.Text = "Visualizzazione"
        '
        'TimeScaleRibbonPageGroup1
        '
        Me.TimeScaleRibbonPageGroup1.CaptionButtonVisible = DevExpress.Utils.DefaultBoolean.[False]
        Me.TimeScaleRibbonPageGroup1.ItemLinks.Add(Me.SwitchTimeScalesItem1)
        Me.TimeScaleRibbonPageGroup1.Name = "TimeScaleRibbonPageGroup1"
        Me.TimeScaleRibbonPageGroup1.Text = "Tempo"
        '
        'LayoutRibbonPageGroup1
        '
        Me.LayoutRibbonPageGroup1.CaptionButtonVisible = DevExpress.Utils.DefaultBoolean.[False]
        Me.LayoutRibbonPageGroup1.ItemLinks.Add(Me.SwitchCompressWeekendItem1)
        Me.LayoutRibbonPageGroup1.ItemLinks.Add(Me.SwitchShowWorkTimeOnlyItem1)
        Me.LayoutRibbonPageGroup1.Name = "LayoutRibbonPageGroup1"
        Me.LayoutRibbonPageGroup1.Text = "Disposizione"
        '
        'ribbonStatusBar
        '
        Me.ribbonStatusBar.Location = New System.Drawing.Point(0, 669)
        Me.ribbonStatusBar.Name = "ribbonStatusBar"
        Me.ribbonStatusBar.Ribbon = Me.ribbonControl
        Me.ribbonStatusBar.Size = New System.Drawing.Size(1341, 31)
        '
        'RepositoryItemDuration1
        '
        Me.RepositoryItemDuration1.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.RepositoryItemDuration1.AutoHeight = False
        Me.RepositoryItemDuration1.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RepositoryItemDuration1.DisabledStateText = Nothing
        Me.RepositoryItemDuration1.Name = "RepositoryItemDuration1"
        Me.RepositoryItemDuration1.ShowEmptyItem = True
        Me.RepositoryItemDuration1.ValidateOnEnterKey = True
        '
        'repMedici
        '
        Me.repMedici.AutoHeight = False
        Me.repMedici.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.repMedici.EditValueChangedFiringMode = DevExpress.XtraEditors.Controls.EditValueChangedFiringMode.Default
        Me.repMedici.MaxValue = New Decimal(New Integer() {200, 0, 0, 0})
        Me.repMedici.MinValue = New Decimal(New Integer() {10, 0, 0, 0})
        Me.repMedici.Name = "repMedici"
        '
        'navbarImageListLarge
        '
        Me.navbarImageListLarge.ImageStream = CType(resources.GetObject("navbarImageListLarge.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.navbarImageListLarge.TransparentColor = System.Drawing.Color.Transparent
        Me.navbarImageListLarge.Images.SetKeyName(0, "Mail_16x16.png")
        Me.navbarImageListLarge.Images.SetKeyName(1, "Organizer_16x16.png")
        '
        'navbarImageList
        '
        Me.navbarImageList.ImageStream = CType(resources.GetObject("navbarImageList.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.navbarImageList.TransparentColor = System.Drawing.Color.Transparent
        Me.navbarImageList.Images.SetKeyName(0, "Inbox_16x16.png")
        Me.navbarImageList.Images.SetKeyName(1, "Outbox_16x16.png")
        Me.navbarImageList.Images.SetKeyName(2, "Drafts_16x16.png")
        Me.navbarImageList.Images.SetKeyName(3, "Trash_16x16.png")
        Me.navbarImageList.Images.SetKeyName(4, "Calendar_16x16.png")
        Me.navbarImageList.Images.SetKeyName(5, "Tasks_16x16.png")
        '
        'SchedulerBarController1
        '
        Me.SchedulerBarController1.BarItems.Add(Me.EditAppointmentQueryItem1)
        Me.SchedulerBarController1.BarItems.Add(Me.EditOccurrenceUICommandItem1)
        Me.SchedulerBarController1.BarItems.Add(Me.EditSeriesUICommandItem1)
        Me.SchedulerBarController1.BarItems.Add(Me.DeleteAppointmentsItem1)
        Me.SchedulerBarController1.BarItems.Add(Me.DeleteOccurrenceItem1)
        Me.SchedulerBarController1.BarItems.Add(Me.DeleteSeriesItem1)
        Me.SchedulerBarController1.BarItems.Add(Me.SplitAppointmentItem1)
        Me.SchedulerBarController1.BarItems.Add(Me.ChangeAppointmentLabelItem1)
        Me.SchedulerBarController1.BarItems.Add(Me.ToggleRecurrenceItem1)
        Me.SchedulerBarController1.BarItems.Add(Me.SwitchToDayViewItem1)
        Me.SchedulerBarController1.BarItems.Add(Me.SwitchToWorkWeekViewItem1)
        Me.SchedulerBarController1.BarItems.Add(Me.SwitchToWeekViewItem1)
        Me.SchedulerBarController1.BarItems.Add(Me.SwitchToMonthViewItem1)
        Me.SchedulerBarController1.BarItems.Add(Me.SwitchToTimelineViewItem1)
        Me.SchedulerBarController1.BarItems.Add(Me.SwitchToGanttViewItem1)
        Me.SchedulerBarController1.BarItems.Add(Me.SwitchTimeScalesItem1)
        Me.SchedulerBarController1.BarItems.Add(Me.SwitchCompressWeekendItem1)
        Me.SchedulerBarController1.BarItems.Add(Me.SwitchShowWorkTimeOnlyItem1)
        Me.SchedulerBarController1.BarItems.Add(Me.NewAppointmentItem1)
        Me.SchedulerBarController1.BarItems.Add(Me.NewRecurringAppointmentItem1)
        Me.SchedulerBarController1.BarItems.Add(Me.NavigateViewBackwardItem1)
        Me.SchedulerBarController1.BarItems.Add(Me.NavigateViewForwardItem1)
        Me.SchedulerBarController1.BarItems.Add(Me.GotoTodayItem1)
        Me.SchedulerBarController1.BarItems.Add(Me.ViewZoomInItem1)
        Me.SchedulerBarController1.BarItems.Add(Me.ViewZoomOutItem1)
        Me.SchedulerBarController1.BarItems.Add(Me.GroupByNoneItem1)
        Me.SchedulerBarController1.BarItems.Add(Me.GroupByDateItem1)
        Me.SchedulerBarController1.BarItems.Add(Me.GroupByResourceItem1)
        Me.SchedulerBarController1.BarItems.Add(Me.OpenScheduleItem1)
        Me.SchedulerBarController1.BarItems.Add(Me.SaveScheduleItem1)
        Me.SchedulerBarController1.BarItems.Add(Me.PrintPreviewItem1)
        Me.SchedulerBarController1.BarItems.Add(Me.PrintItem1)
        Me.SchedulerBarController1.BarItems.Add(Me.PrintPageSetupItem1)
        Me.SchedulerBarController1.Control = Me.schedulerControl
        '
        'schedulerSplitContainerControl
        '
        Me.schedulerSplitContainerControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.schedulerSplitContainerControl.Horizontal = False
        Me.schedulerSplitContainerControl.Location = New System.Drawing.Point(0, 0)
        Me.schedulerSplitContainerControl.Name = "schedulerSplitContainerControl"
        '
        'schedulerSplitContainerControl.Panel1
        '
        Me.schedulerSplitContainerControl.Panel1.Controls.Add(Me.RangeControl1)
        Me.schedulerSplitContainerControl.Panel1.MinSize = 100
        Me.schedulerSplitContainerControl.Panel1.Text = "Panel1"
        '
        'schedulerSplitContainerControl.Panel2
        '
        Me.schedulerSplitContainerControl.Panel2.Controls.Add(Me.schedulerControl)
        Me.schedulerSplitContainerControl.Panel2.Text = "Panel2"
        Me.schedulerSplitContainerControl.Size = New System.Drawing.Size(1117, 514)
        Me.schedulerSplitContainerControl.SplitterPosition = 140
        Me.schedulerSplitContainerControl.TabIndex = 3
        Me.schedulerSplitContainerControl.Text = "splitContainerControl1"
        '
        'splitContainerControl
        '
        Me.splitContainerControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.splitContainerControl.Location = New System.Drawing.Point(0, 143)
        Me.splitContainerControl.Name = "splitContainerControl"
        Me.splitContainerControl.Padding = New System.Windows.Forms.Padding(6)
        '
        'splitContainerControl.Panel1
        '
        Me.splitContainerControl.Panel1.Controls.Add(Me.dateNavigator1)
        Me.splitContainerControl.Panel1.Text = "Panel1"
        '
        'splitContainerControl.Panel2
        '
        Me.splitContainerControl.Panel2.Controls.Add(Me.schedulerSplitContainerControl)
        Me.splitContainerControl.Panel2.Text = "Panel2"
        Me.splitContainerControl.Size = New System.Drawing.Size(1341, 526)
        Me.splitContainerControl.SplitterPosition = 207
        Me.splitContainerControl.TabIndex = 1
        Me.splitContainerControl.Text = "splitContainerControl1"
        '
        'dateNavigator1
        '
        Me.dateNavigator1.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.dateNavigator1.CellPadding = New System.Windows.Forms.Padding(2)
        Me.dateNavigator1.DateTime = New Date(2023, 2, 1, 0, 0, 0, 0)
        Me.dateNavigator1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dateNavigator1.EditValue = New Date(2023, 2, 1, 0, 0, 0, 0)
        Me.dateNavigator1.FirstDayOfWeek = System.DayOfWeek.Monday
        Me.dateNavigator1.Location = New System.Drawing.Point(0, 0)
        Me.dateNavigator1.Name = "dateNavigator1"
        Me.dateNavigator1.SchedulerControl = Me.schedulerControl
        Me.dateNavigator1.Size = New System.Drawing.Size(207, 514)
        Me.dateNavigator1.TabIndex = 5
        '
        'AppuntamentiTableAdapter
        '
        Me.AppuntamentiTableAdapter.ClearBeforeFill = True
        '
        'MediciStrutturaTableAdapter
        '
        Me.MediciStrutturaTableAdapter.ClearBeforeFill = True
        '
        'NotifyIcon1
        '
        Me.NotifyIcon1.Icon = CType(resources.GetObject("NotifyIcon1.Icon"), System.Drawing.Icon)
        Me.NotifyIcon1.Text = "NotifyIcon1"
        Me.NotifyIcon1.Visible = True
        '
        'frmAgenda
        '
        Me.AllowFormGlass = DevExpress.Utils.DefaultBoolean.[False]
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1341, 700)
        Me.Controls.Add(Me.splitContainerControl)
        Me.Controls.Add(Me.popupControlContainer1)
        Me.Controls.Add(Me.popupControlContainer2)
        Me.Controls.Add(Me.ribbonStatusBar)
        Me.Controls.Add(Me.ribbonControl)
        Me.IconOptions.Icon = CType(resources.GetObject("frmAgenda.IconOptions.Icon"), System.Drawing.Icon)
        Me.Name = "frmAgenda"
        Me.Ribbon = Me.ribbonControl
        Me.StatusBar = Me.ribbonStatusBar
        Me.Text = "Gestione Appuntamenti"
        CType(Me.RangeControl1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.schedulerControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.schedulerStorage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AppuntamentiBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AppDBDataSet, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MediciBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ribbonControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.appMenu, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.popupControlContainer2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.popupControlContainer2.ResumeLayout(False)
        CType(Me.buttonEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.popupControlContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.popupControlContainer1.ResumeLayout(False)
        Me.popupControlContainer1.PerformLayout()
        CType(Me.ribbonImageCollection, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.repFiltroMedici, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ribbonImageCollectionLarge, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemDuration1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.repMedici, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SchedulerBarController1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.schedulerSplitContainerControl.Panel1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.schedulerSplitContainerControl.Panel1.ResumeLayout(False)
        CType(Me.schedulerSplitContainerControl.Panel2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.schedulerSplitContainerControl.Panel2.ResumeLayout(False)
        CType(Me.schedulerSplitContainerControl, System.ComponentModel.ISupportInitialize).EndInit()
        Me.schedulerSplitContainerControl.ResumeLayout(False)
        CType(Me.splitContainerControl.Panel1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.splitContainerControl.Panel1.ResumeLayout(False)
        CType(Me.splitContainerControl.Panel2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.splitContainerControl.Panel2.ResumeLayout(False)
        CType(Me.splitContainerControl, System.ComponentModel.ISupportInitialize).EndInit()
        Me.splitContainerControl.ResumeLayout(False)
        CType(Me.dateNavigator1.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dateNavigator1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
