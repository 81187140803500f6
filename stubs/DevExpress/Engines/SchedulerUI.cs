// Stand-in for DevExpress XtraScheduler.UI: the scheduler's ribbon pages, page groups and command bar items and the
// SchedulerBarController that binds them to a SchedulerControl. The command items are inert bar buttons (shown with
// their captions; they run no scheduler command); the pages and groups are plain ribbon pages and groups.
using System.Collections.ObjectModel;
using System.ComponentModel;
using DevExpress.Utils;
using DevExpress.XtraBars;
using DevExpress.XtraBars.Ribbon;
using DevExpress.XtraEditors.Repository;

namespace DevExpress.XtraScheduler.UI
{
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

    public class AppointmentRibbonPage : RibbonPage { }
    public class FileRibbonPage : RibbonPage { }
    public class HomeRibbonPage : RibbonPage { }
    public class ViewRibbonPage : RibbonPage { }

    public class ActionsRibbonPageGroup : RibbonPageGroup { }
    public class OptionsRibbonPageGroup : RibbonPageGroup { }
    public class CommonRibbonPageGroup : RibbonPageGroup { }
    public class PrintRibbonPageGroup : RibbonPageGroup { }
    public class AppointmentRibbonPageGroup : RibbonPageGroup { }
    public class NavigatorRibbonPageGroup : RibbonPageGroup { }
    public class ArrangeRibbonPageGroup : RibbonPageGroup { }
    public class GroupByRibbonPageGroup : RibbonPageGroup { }
    public class ActiveViewRibbonPageGroup : RibbonPageGroup { }
    public class TimeScaleRibbonPageGroup : RibbonPageGroup { }
    public class LayoutRibbonPageGroup : RibbonPageGroup { }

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
