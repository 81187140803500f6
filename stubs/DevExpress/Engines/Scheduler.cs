// Stand-in for DevExpress XtraScheduler (SchedulerControl, SchedulerStorage with appointment and resource mappings,
// labels, statuses, custom fields, DateNavigator, view options). The scheduler engine is not reproduced: the storage
// reads appointments and resources through the mappings from the bound data source (BindingSource, DataView,
// DataTable, list) and writes added, edited and deleted appointments back to it; the control is a plain list of one
// day's appointments with day and appointment navigation and a simple edit dialog; the date navigator is a
// month grid. Day/week/month/timeline views, recurrence and reminders are not reproduced (their options are kept).
using System;
using System.Collections;
using System.Collections.Generic;
using System.Collections.ObjectModel;
using System.ComponentModel;
using System.Data;
using System.Drawing;
using System.Globalization;
using System.Linq;
using System.Windows.Forms;

namespace DevExpress.XtraScheduler
{
    public enum AppointmentStatusType { Free, Tentative, Busy, OutOfOffice, WorkingElsewhere, Custom }
    public enum AppointmentTimeVisibility { Auto, Always, Never }
    public enum FieldValueType { Object, Integer, String, DateTime, Decimal, Boolean }
    public enum FirstDayOfWeek { System, Sunday, Monday, Tuesday, Wednesday, Thursday, Friday, Saturday }
    public enum SchedulerViewType { Day, WorkWeek, Week, Month, Timeline, FullWeek, Gantt, Agenda, Year }

    public class TimeOfDayInterval
    {
        public TimeOfDayInterval(TimeSpan start, TimeSpan end) { Start = start; End = end; }
        public TimeSpan Start { get; }
        public TimeSpan End { get; }
    }

    public class AppointmentMappingInfo
    {
        public string AllDay { get; set; }
        public string AppointmentId { get; set; }
        public string Description { get; set; }
        public string End { get; set; }
        public string Label { get; set; }
        public string Location { get; set; }
        public string RecurrenceInfo { get; set; }
        public string ReminderInfo { get; set; }
        public string ResourceId { get; set; }
        public string Start { get; set; }
        public string Status { get; set; }
        public string Subject { get; set; }
        public string Type { get; set; }
    }

    public class ResourceMappingInfo
    {
        public string Caption { get; set; }
        public string Id { get; set; }
        public string ParentId { get; set; }
    }

    public class AppointmentCustomFieldMapping
    {
        public AppointmentCustomFieldMapping(string name, string member, FieldValueType valueType) { Name = name; Member = member; ValueType = valueType; }
        public string Name { get; set; }
        public string Member { get; set; }
        public FieldValueType ValueType { get; set; }
    }

    public class AppointmentCustomFieldMappingCollection : Collection<AppointmentCustomFieldMapping> { }

    public class AppointmentLabel
    {
        public Color Color { get; set; }
        public string DisplayName { get; set; }
        public string MenuCaption { get; set; }
        public override string ToString() { return DisplayName; }
    }

    public class AppointmentLabelCollection : Collection<AppointmentLabel>
    {
        public AppointmentLabel Add(Color color, string displayName, string menuCaption)
        {
            var l = new AppointmentLabel { Color = color, DisplayName = displayName, MenuCaption = menuCaption };
            Add(l);
            return l;
        }
    }

    public class AppointmentStatus
    {
        public AppointmentStatusType Type { get; set; }
        public Color Color { get; set; }
        public string DisplayName { get; set; }
        public string MenuCaption { get; set; }
        public override string ToString() { return DisplayName; }
    }

    public class AppointmentStatusCollection : Collection<AppointmentStatus>
    {
        public AppointmentStatus Add(AppointmentStatusType type, string displayName, string menuCaption, Color color)
        {
            var s = new AppointmentStatus { Type = type, DisplayName = displayName, MenuCaption = menuCaption, Color = color };
            Add(s);
            return s;
        }
    }

    /// <summary>Custom field values of an appointment, by mapping name.</summary>
    public class CustomFieldCollection
    {
        internal readonly Dictionary<string, object> Values = new Dictionary<string, object>();
        public object this[string name]
        {
            get { object v; return Values.TryGetValue(name, out v) ? v : null; }
            set { Values[name] = value; }
        }
    }

    /// <summary>One appointment, read from a row of the data source (Row) through the mappings.</summary>
    public class Appointment
    {
        internal object Row;
        public object Id { get; internal set; }
        public DateTime Start { get; set; }
        public DateTime End { get; set; }
        public string Subject { get; set; }
        public string Description { get; set; }
        public string Location { get; set; }
        public bool AllDay { get; set; }
        public object LabelKey { get; set; }
        public object StatusKey { get; set; }
        public object ResourceId { get; set; }
        /// <summary>
        /// Type is a plain int here. It is read from and written to the Type mapping as a number,
        /// whereas DevExpress's Appointment.Type is its AppointmentType enum.
        /// </summary>
        public int Type { get; set; }
        /// <summary>
        /// RecurrenceInfo is kept only as the mapped string and no occurrences are made from it. A
        /// recurring series is therefore listed once, at its own Start, whereas DevExpress shows
        /// each occurrence of the pattern.
        /// </summary>
        public string RecurrenceInfo { get; set; }
        public string ReminderInfo { get; set; }
        public CustomFieldCollection CustomFields { get; } = new CustomFieldCollection();
    }

    public class Resource
    {
        public object Id { get; internal set; }
        public string Caption { get; internal set; }
        public object ParentId { get; internal set; }
        public override string ToString() { return Caption; }
        // Items reads the resources anew on each call: two reads of the same row are the same resource
        public override bool Equals(object obj) { return obj is Resource r && Id != null && Convert.ToString(Id) == Convert.ToString(r.Id); }
        public override int GetHashCode() { return Convert.ToString(Id)?.GetHashCode() ?? 0; }
    }

    public class PersistentObjectsEventArgs : EventArgs
    {
        public PersistentObjectsEventArgs(IList objects) { Objects = objects; }
        public IList Objects { get; }
    }
    public delegate void PersistentObjectsEventHandler(object sender, PersistentObjectsEventArgs e);

    /// <summary>Reads and writes items of a bound list through property descriptors (DataRowView columns or
    /// object properties).</summary>
    internal static class BoundList
    {
        public static IList List(object dataSource)
        {
            if (dataSource == null) return null;
            if (dataSource is BindingSource bs) return bs.List;
            return ListBindingHelper.GetList(dataSource) as IList;
        }

        public static object Get(IList list, object item, string member)
        {
            if (string.IsNullOrEmpty(member)) return null;
            var pd = ListBindingHelper.GetListItemProperties(list).Find(member, true);
            var v = pd?.GetValue(item);
            return v is DBNull ? null : v;
        }

        public static void Set(IList list, object item, string member, object value)
        {
            if (string.IsNullOrEmpty(member)) return;
            var pd = ListBindingHelper.GetListItemProperties(list).Find(member, true);
            if (pd == null || pd.IsReadOnly) return;
            var type = Nullable.GetUnderlyingType(pd.PropertyType) ?? pd.PropertyType;
            if (value == null || value is string s && s.Length == 0 && type != typeof(string))
                value = item is DataRowView ? (object)DBNull.Value : null;
            else if (type != typeof(object) && !type.IsInstanceOfType(value))
                value = Convert.ChangeType(value, type, CultureInfo.CurrentCulture);
            pd.SetValue(item, value);
        }
    }

    public class AppointmentStorage
    {
        readonly SchedulerStorage owner;
        object dataSource;
        IBindingList watched;
        internal AppointmentStorage(SchedulerStorage owner) { this.owner = owner; }

        public bool CommitIdToDataSource { get; set; } = true;
        public AppointmentMappingInfo Mappings { get; } = new AppointmentMappingInfo();
        public AppointmentCustomFieldMappingCollection CustomFieldMappings { get; } = new AppointmentCustomFieldMappingCollection();
        /// <summary>
        /// Labels and Statuses start empty here, whereas a DevExpress storage comes filled with its
        /// default labels and statuses. A LabelKey or StatusKey read from a row finds nothing in
        /// GetLabel or GetStatus until the program adds entries.
        /// </summary>
        public AppointmentLabelCollection Labels { get; } = new AppointmentLabelCollection();
        public AppointmentStatusCollection Statuses { get; } = new AppointmentStatusCollection();

        public object DataSource
        {
            get { return dataSource; }
            set
            {
                if (watched != null) watched.ListChanged -= ListChanged;
                dataSource = value;
                watched = BoundList.List(value) as IBindingList;
                if (value is BindingSource bs) { bs.ListChanged += ListChanged; watched = null; }
                else if (watched != null) watched.ListChanged += ListChanged;
                owner.OnChanged();
            }
        }

        void ListChanged(object sender, ListChangedEventArgs e) { owner.OnChanged(); }

        IList List { get { return BoundList.List(dataSource); } }

        /// <summary>The appointments now in the data source.</summary>
        public IList<Appointment> Items
        {
            // Each read builds a new list of new Appointment objects from the rows, so two reads
            // give different objects for the same row. Setting a property on one of them changes
            // nothing in the data source until Update writes it back. In DevExpress, Items is the
            // storage's own collection, and its appointments stay the same objects between reads.
            get
            {
                var result = new List<Appointment>();
                var list = List;
                if (list == null) return result;
                foreach (var row in list.Cast<object>().ToList())
                {
                    if (row is DataRowView drv && (drv.IsNew || drv.Row.RowState == DataRowState.Deleted || drv.Row.RowState == DataRowState.Detached)) continue;
                    result.Add(Read(list, row));
                }
                return result;
            }
        }

        Appointment Read(IList list, object row)
        {
            var m = Mappings;
            var a = new Appointment { Row = row };
            a.Id = BoundList.Get(list, row, m.AppointmentId);
            a.Start = ToDate(BoundList.Get(list, row, m.Start));
            a.End = ToDate(BoundList.Get(list, row, m.End));
            if (a.End < a.Start) a.End = a.Start;
            a.Subject = Convert.ToString(BoundList.Get(list, row, m.Subject));
            a.Description = Convert.ToString(BoundList.Get(list, row, m.Description));
            a.Location = Convert.ToString(BoundList.Get(list, row, m.Location));
            a.AllDay = Convert.ToBoolean(BoundList.Get(list, row, m.AllDay) ?? false);
            a.LabelKey = BoundList.Get(list, row, m.Label);
            a.StatusKey = BoundList.Get(list, row, m.Status);
            a.ResourceId = BoundList.Get(list, row, m.ResourceId);
            a.Type = Convert.ToInt32(BoundList.Get(list, row, m.Type) ?? 0);
            a.RecurrenceInfo = Convert.ToString(BoundList.Get(list, row, m.RecurrenceInfo));
            a.ReminderInfo = Convert.ToString(BoundList.Get(list, row, m.ReminderInfo));
            foreach (var c in CustomFieldMappings) a.CustomFields[c.Name] = BoundList.Get(list, row, c.Member);
            return a;
        }

        static DateTime ToDate(object v) { return v == null ? DateTime.Today : Convert.ToDateTime(v, CultureInfo.CurrentCulture); }

        void Write(IList list, Appointment a)
        {
            var m = Mappings;
            var row = a.Row;
            BoundList.Set(list, row, m.Start, a.Start);
            BoundList.Set(list, row, m.End, a.End);
            BoundList.Set(list, row, m.Subject, a.Subject);
            BoundList.Set(list, row, m.Description, a.Description);
            BoundList.Set(list, row, m.Location, a.Location);
            BoundList.Set(list, row, m.AllDay, a.AllDay);
            BoundList.Set(list, row, m.Label, a.LabelKey ?? 0);
            BoundList.Set(list, row, m.Status, a.StatusKey ?? 0);
            BoundList.Set(list, row, m.ResourceId, a.ResourceId);
            BoundList.Set(list, row, m.Type, a.Type);
            BoundList.Set(list, row, m.RecurrenceInfo, a.RecurrenceInfo);
            BoundList.Set(list, row, m.ReminderInfo, a.ReminderInfo);
            foreach (var c in CustomFieldMappings) BoundList.Set(list, row, c.Member, a.CustomFields[c.Name]);
            (row as IEditableObject)?.EndEdit();
        }

        /// <summary>Adds the appointment as a new item of the data source.</summary>
        public void Add(Appointment a)
        {
            var list = List ?? throw new InvalidOperationException("The appointment storage has no data source.");
            a.Row = dataSource is BindingSource bs ? bs.AddNew() : list is IBindingList bl ? bl.AddNew() : null;
            if (a.Row == null) throw new NotSupportedException("The data source does not accept new items.");
            Write(list, a);
            if (CommitIdToDataSource) a.Id = BoundList.Get(list, a.Row, Mappings.AppointmentId);
            owner.Raise(0, a);
        }

        /// <summary>Writes the appointment's values back to its item of the data source.</summary>
        public void Update(Appointment a)
        {
            var row = a.Row as IEditableObject;
            row?.BeginEdit();
            Write(List, a);
            owner.Raise(1, a);
        }

        /// <summary>Removes the appointment's item from the data source.</summary>
        public void Remove(Appointment a)
        {
            var list = List;
            if (a.Row is DataRowView drv) drv.Delete(); else list.Remove(a.Row);
            owner.Raise(2, a);
        }

        public AppointmentLabel GetLabel(object key)
        {
            if (key == null) return null;
            if (key is string s) return Labels.FirstOrDefault(l => l.DisplayName == s);
            try { int i = Convert.ToInt32(key); return i >= 0 && i < Labels.Count ? Labels[i] : null; } catch (Exception) { return null; }
        }

        public AppointmentStatus GetStatus(object key)
        {
            if (key == null) return null;
            if (key is string s) return Statuses.FirstOrDefault(l => l.DisplayName == s);
            try { int i = Convert.ToInt32(key); return i >= 0 && i < Statuses.Count ? Statuses[i] : null; } catch (Exception) { return null; }
        }
    }

    public class ResourceStorage
    {
        readonly SchedulerStorage owner;
        object dataSource;
        internal ResourceStorage(SchedulerStorage owner) { this.owner = owner; }
        public ResourceMappingInfo Mappings { get; } = new ResourceMappingInfo();
        public object DataSource
        {
            get { return dataSource; }
            set
            {
                dataSource = value;
                if (value is BindingSource bs) bs.ListChanged += (s, e) => owner.OnChanged();
                owner.OnChanged();
            }
        }

        /// <summary>The resources now in the data source.</summary>
        public IList<Resource> Items
        {
            // Like the appointment Items, each read makes new Resource objects. Equals and
            // GetHashCode on Resource compare by Id so that lookups and combo box selection still
            // match across reads.
            get
            {
                var list = BoundList.List(dataSource);
                var result = new List<Resource>();
                if (list == null) return result;
                foreach (var row in list)
                    result.Add(new Resource
                    {
                        Id = BoundList.Get(list, row, Mappings.Id),
                        Caption = Convert.ToString(BoundList.Get(list, row, Mappings.Caption)),
                        ParentId = BoundList.Get(list, row, Mappings.ParentId)
                    });
                return result;
            }
        }

        public Resource GetResourceById(object id)
        {
            return id == null ? null : Items.FirstOrDefault(r => r.Id != null && Convert.ToString(r.Id) == Convert.ToString(id));
        }
    }

    public class SchedulerStorage : Component, ISupportInitialize
    {
        public SchedulerStorage() { Appointments = new AppointmentStorage(this); Resources = new ResourceStorage(this); }
        public SchedulerStorage(IContainer container) : this() { container?.Add(this); }

        public AppointmentStorage Appointments { get; }
        public ResourceStorage Resources { get; }

        public event PersistentObjectsEventHandler AppointmentsInserted;
        public event PersistentObjectsEventHandler AppointmentsChanged;
        public event PersistentObjectsEventHandler AppointmentsDeleted;
        internal event EventHandler Changed;

        /// <summary>Raises AppointmentsInserted (0), AppointmentsChanged (1) or AppointmentsDeleted (2).</summary>
        internal void Raise(int which, Appointment a)
        {
            var h = which == 0 ? AppointmentsInserted : which == 1 ? AppointmentsChanged : AppointmentsDeleted;
            h?.Invoke(this, new PersistentObjectsEventArgs(new List<Appointment> { a }));
            OnChanged();
        }

        internal void OnChanged() { if (!initializing) Changed?.Invoke(this, EventArgs.Empty); }

        bool initializing;
        public void BeginInit() { initializing = true; }
        public void EndInit() { initializing = false; OnChanged(); }

        /// <summary>
        /// This takes no argument, whereas DevExpress's CreateAppointment takes the AppointmentType
        /// to create. Here the appointment starts now and lasts 30 minutes, and it has no Row until
        /// AppointmentStorage.Add gives it one.
        /// </summary>
        public Appointment CreateAppointment() { return new Appointment { Start = DateTime.Now, End = DateTime.Now.AddMinutes(30) }; }
    }

    // ----- options (kept, the plain view does not use most of them) -----

    public class DateNavigationBarOptions { public bool ShowTodayButton { get; set; } = true; }
    public class NavigationButtonOptions
    {
        public string NextCaption { get; set; } = "Next Appointment";
        public string PrevCaption { get; set; } = "Previous Appointment";
    }
    public class SchedulerOptionsView
    {
        public FirstDayOfWeek FirstDayOfWeek { get; set; }
        public NavigationButtonOptions NavigationButtons { get; } = new NavigationButtonOptions();
    }
    public class AppointmentDisplayOptions
    {
        public AppointmentTimeVisibility StartTimeVisibility { get; set; }
        public AppointmentTimeVisibility EndTimeVisibility { get; set; }
        public bool ShowRecurrence { get; set; } = true;
        public bool ShowReminder { get; set; } = true;
        public bool ShowShadows { get; set; } = true;
    }
    public class TimeRuler
    {
        public string TimeZoneId { get; set; }
        public bool UseClientTimeZone { get; set; } = true;
        public bool ShowMinutes { get; set; }
    }
    public class TimeRulerCollection : Collection<TimeRuler> { }
    public class SchedulerViewBase
    {
        public AppointmentDisplayOptions AppointmentDisplayOptions { get; } = new AppointmentDisplayOptions();
        public int ResourcesPerPage { get; set; }
        public TimeRulerCollection TimeRulers { get; } = new TimeRulerCollection();
        public bool UseOptimizedScrolling { get; set; }
    }
    /// <summary>Options of the day views; the list view shows only the work time when ShowWorkTimeOnly is set.</summary>
    public class DayView : SchedulerViewBase
    {
        public TimeOfDayInterval WorkTime { get; set; } = new TimeOfDayInterval(TimeSpan.FromHours(8), TimeSpan.FromHours(17));
        public bool ShowWorkTimeOnly { get; set; }
        /// <summary>
        /// TimeScale is stored only and has no effect in this stub, because the list shows no time
        /// slots; in DevExpress it sets the length of each slot in the day views.
        /// </summary>
        public TimeSpan TimeScale { get; set; } = TimeSpan.FromMinutes(30);
    }
    public class WorkWeekView : DayView { }
    public class FullWeekView : DayView { }
    /// <summary>
    /// There is no TimelineView, GanttView or AgendaView here, although SchedulerViewType names
    /// them and DevExpress's repository has a TimelineView among others.
    /// </summary>
    public class SchedulerViewRepository
    {
        public DayView DayView { get; } = new DayView();
        public WorkWeekView WorkWeekView { get; } = new WorkWeekView();
        public SchedulerViewBase WeekView { get; } = new SchedulerViewBase();
        public FullWeekView FullWeekView { get; } = new FullWeekView();
        public SchedulerViewBase MonthView { get; } = new SchedulerViewBase();
        public SchedulerViewBase YearView { get; } = new SchedulerViewBase();
    }
}
