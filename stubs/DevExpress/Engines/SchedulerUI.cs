// Stand-in for DevExpress XtraScheduler.UI: the scheduler's ribbon pages, page groups and command bar items and the
// SchedulerBarController that binds them to a SchedulerControl. The command items are inert bar buttons (shown with
// their captions; they run no scheduler command); the pages and groups are plain ribbon pages and groups with a
// default caption (the designer sets its own where it has one).
using System.Collections.ObjectModel;
using System.ComponentModel;
using DevExpress.Utils;
using DevExpress.XtraBars;
using DevExpress.XtraBars.Ribbon;
using DevExpress.XtraEditors.Repository;

namespace DevExpress.XtraScheduler.UI
{
    /// <summary>
    /// Gives the designer's scheduler ribbon the class names it declares. Every command item
    /// derives, directly or through the sub-item class with its LinksPersistInfo list, from one
    /// empty class, so each acts as a plain BarButtonItem. Pages and page groups set only their
    /// Text in the constructor, and a later assignment by the designer replaces it. The bar
    /// controller keeps whatever items and control are assigned and does nothing on BeginInit or
    /// EndInit, so the order of those calls has no effect here.
    /// </summary>
    public class SchedulerCommandBarButtonItem : BarButtonItem { }

    /// <summary>A command item with a drop-down of further commands.</summary>
    public class SchedulerCommandBarSubItem : SchedulerCommandBarButtonItem
    {
        public LinksInfo LinksPersistInfo { get; } = new LinksInfo();
    }

    public class EditAppointmentQueryItem : SchedulerCommandBarSubItem { }
    public class EditOccurrenceUICommandItem : SchedulerCommandBarButtonItem { }
    public class EditSeriesUICommandItem : SchedulerCommandBarButtonItem { }
    public class DeleteAppointmentsItem : SchedulerCommandBarSubItem { }
    public class DeleteOccurrenceItem : SchedulerCommandBarButtonItem { }
    public class DeleteSeriesItem : SchedulerCommandBarButtonItem { }
    public class SplitAppointmentItem : SchedulerCommandBarButtonItem { }
    public class ChangeAppointmentLabelItem : SchedulerCommandBarButtonItem { }
    public class ToggleRecurrenceItem : SchedulerCommandBarButtonItem { }
    public class SwitchToDayViewItem : SchedulerCommandBarButtonItem { }
    public class SwitchToWorkWeekViewItem : SchedulerCommandBarButtonItem { }
    public class SwitchToWeekViewItem : SchedulerCommandBarButtonItem { }
    public class SwitchToMonthViewItem : SchedulerCommandBarButtonItem { }
    public class SwitchToTimelineViewItem : SchedulerCommandBarButtonItem { }
    public class SwitchToGanttViewItem : SchedulerCommandBarButtonItem { }
    public class SwitchTimeScalesItem : SchedulerCommandBarButtonItem { }
    public class SwitchCompressWeekendItem : SchedulerCommandBarButtonItem { }
    public class SwitchShowWorkTimeOnlyItem : SchedulerCommandBarButtonItem { }
    public class NewAppointmentItem : SchedulerCommandBarButtonItem { }
    public class NewRecurringAppointmentItem : SchedulerCommandBarButtonItem { }
    public class NavigateViewBackwardItem : SchedulerCommandBarButtonItem { }
    public class NavigateViewForwardItem : SchedulerCommandBarButtonItem { }
    public class GotoTodayItem : SchedulerCommandBarButtonItem { }
    public class ViewZoomInItem : SchedulerCommandBarButtonItem { }
    public class ViewZoomOutItem : SchedulerCommandBarButtonItem { }
    public class GroupByNoneItem : SchedulerCommandBarButtonItem { }
    public class GroupByDateItem : SchedulerCommandBarButtonItem { }
    public class GroupByResourceItem : SchedulerCommandBarButtonItem { }
    public class OpenScheduleItem : SchedulerCommandBarButtonItem { }
    public class SaveScheduleItem : SchedulerCommandBarButtonItem { }
    public class PrintPreviewItem : SchedulerCommandBarButtonItem { }
    public class PrintItem : SchedulerCommandBarButtonItem { }
    public class PrintPageSetupItem : SchedulerCommandBarButtonItem { }

    public class CalendarToolsRibbonPageCategory : RibbonPageCategory
    {
        public SchedulerControl Control { get; set; }
    }

    public class AppointmentRibbonPage : RibbonPage { public AppointmentRibbonPage() { Text = "Appuntamento"; } }
    public class FileRibbonPage : RibbonPage { public FileRibbonPage() { Text = "File"; } }
    public class HomeRibbonPage : RibbonPage { public HomeRibbonPage() { Text = "Home"; } }
    public class ViewRibbonPage : RibbonPage { public ViewRibbonPage() { Text = "Visualizza"; } }

    public class ActionsRibbonPageGroup : RibbonPageGroup { public ActionsRibbonPageGroup() { Text = "Azioni"; } }
    public class OptionsRibbonPageGroup : RibbonPageGroup { public OptionsRibbonPageGroup() { Text = "Opzioni"; } }
    public class CommonRibbonPageGroup : RibbonPageGroup { public CommonRibbonPageGroup() { Text = "Comune"; } }
    public class PrintRibbonPageGroup : RibbonPageGroup { public PrintRibbonPageGroup() { Text = "Stampa"; } }
    public class AppointmentRibbonPageGroup : RibbonPageGroup { public AppointmentRibbonPageGroup() { Text = "Appuntamento"; } }
    public class NavigatorRibbonPageGroup : RibbonPageGroup { public NavigatorRibbonPageGroup() { Text = "Navigazione"; } }
    public class ArrangeRibbonPageGroup : RibbonPageGroup { public ArrangeRibbonPageGroup() { Text = "Disposizione"; } }
    public class GroupByRibbonPageGroup : RibbonPageGroup { public GroupByRibbonPageGroup() { Text = "Raggruppa per"; } }
    public class ActiveViewRibbonPageGroup : RibbonPageGroup { public ActiveViewRibbonPageGroup() { Text = "Vista attiva"; } }
    public class TimeScaleRibbonPageGroup : RibbonPageGroup { public TimeScaleRibbonPageGroup() { Text = "Scala temporale"; } }
    public class LayoutRibbonPageGroup : RibbonPageGroup { public LayoutRibbonPageGroup() { Text = "Layout"; } }

    /// <summary>The duration editor of the ribbon (a combo box setting).</summary>
    public class RepositoryItemDuration : RepositoryItemComboBox
    {
        public DefaultBoolean AllowNullInput { get; set; }
        public bool ShowEmptyItem { get; set; }
        public bool ValidateOnEnterKey { get; set; }
        public string DisabledStateText { get; set; }
    }

    public class SchedulerBarController : Component, ISupportInitialize
    {
        public SchedulerBarController() { }
        public SchedulerBarController(IContainer container) { container?.Add(this); }
        public Collection<BarItem> BarItems { get; } = new Collection<BarItem>();
        public SchedulerControl Control { get; set; }
        public void BeginInit() { }
        public void EndInit() { }
    }
}
