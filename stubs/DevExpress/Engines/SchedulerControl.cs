// Stand-in for the DevExpress scheduler controls (XtraScheduler.SchedulerControl, DateNavigator). The scheduler's
// views are not reproduced: SchedulerControl shows the appointments of the interval of its active view (the day,
// work week, week or month from Start) as a list with their time, subject, resource, label colour and status
// (within the work time when the day view shows work time only), moves by that interval, to today and to the
// previous/next appointment, saves and restores its active view as XML, and adds,
// edits (double click) and deletes (Delete key) appointments through its storage, which writes them to the data
// source. DateNavigator is a month grid of day buttons that sets the day shown by its SchedulerControl.
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.Globalization;
using System.Linq;
using System.Windows.Forms;
using DevExpress.XtraEditors.Repository;

namespace DevExpress.XtraScheduler
{
    public class SchedulerControl : UserControl, ISupportInitialize
    {
        SchedulerStorage storage;
        DateTime start = DateTime.Today;
        readonly DataGridView list = new DataGridView();
        readonly Label dayLabel = new Label();
        readonly Button prevAppointment = new Button(), nextAppointment = new Button();
        List<Appointment> shown = new List<Appointment>();
        bool initializing;

        public SchedulerControl()
        {
            var bar = new FlowLayoutPanel { Dock = DockStyle.Top, AutoSize = true, AutoSizeMode = AutoSizeMode.GrowAndShrink, WrapContents = true };
            Button B(string text, EventHandler click) { var b = new Button { Text = text, AutoSize = true }; b.Click += click; bar.Controls.Add(b); return b; }
            B("<", (s, e) => Start = Step(-1));
            B("Oggi", (s, e) => Start = DateTime.Today);
            B(">", (s, e) => Start = Step(1));
            dayLabel.AutoSize = true;
            dayLabel.Padding = new Padding(6, 6, 6, 0);
            dayLabel.Font = new Font(Font, FontStyle.Bold);
            bar.Controls.Add(dayLabel);
            prevAppointment.AutoSize = nextAppointment.AutoSize = true;
            prevAppointment.Click += (s, e) => GoToAppointment(-1);
            nextAppointment.Click += (s, e) => GoToAppointment(1);
            bar.Controls.Add(prevAppointment);
            bar.Controls.Add(nextAppointment);
            B("Nuovo", (s, e) => NewAppointment());
            B("Modifica", (s, e) => EditAppointment(Selected()));
            B("Elimina", (s, e) => DeleteAppointment(Selected()));

            list.Dock = DockStyle.Fill;
            list.ReadOnly = true;
            list.AllowUserToAddRows = list.AllowUserToDeleteRows = false;
            list.SelectionMode = DataGridViewSelectionMode.FullRowSelect;
            list.MultiSelect = false;
            list.RowHeadersVisible = false;
            list.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill;
            foreach (var c in new[] { "Inizio", "Fine", "Oggetto", "Risorsa", "Etichetta", "Stato", "Luogo", "Descrizione" }) list.Columns.Add(c, c);
            list.CellDoubleClick += (s, e) => { if (e.RowIndex >= 0) EditAppointment(Selected()); };
            list.KeyDown += (s, e) => { if (e.KeyCode == Keys.Delete) DeleteAppointment(Selected()); };
            Controls.Add(list);
            Controls.Add(bar);
            RefreshData();
        }

        public SchedulerStorage DataStorage
        {
            get { return storage; }
            set
            {
                if (storage != null) storage.Changed -= StorageChanged;
                storage = value;
                if (storage != null) storage.Changed += StorageChanged;
                RefreshData();
            }
        }

        void StorageChanged(object sender, EventArgs e) { RefreshData(); }

        /// <summary>The day shown.</summary>
        public DateTime Start
        {
            get { return start; }
            set { start = value.Date; RefreshData(); StartChanged?.Invoke(this, EventArgs.Empty); }
        }

        public event EventHandler StartChanged;

        SchedulerViewType viewType = SchedulerViewType.Day;
        public SchedulerViewType ActiveViewType { get { return viewType; } set { viewType = value; RefreshData(); } }

        /// <summary>First and last (exclusive) day of the interval the active view shows.</summary>
        void Interval(out DateTime from, out DateTime to)
        {
            // This is the number of days since Monday; for example, Sunday (0) gives 6, so the
            // week runs from the Monday before. The week and work week always start on Monday
            // here, and OptionsView.FirstDayOfWeek is stored only, whereas DevExpress begins its
            // week views on the day that option sets.
            int monday = ((int)start.DayOfWeek + 6) % 7;
            switch (viewType)
            {
                case SchedulerViewType.WorkWeek: from = start.AddDays(-monday); to = from.AddDays(5); break;
                case SchedulerViewType.Week:
                case SchedulerViewType.FullWeek: from = start.AddDays(-monday); to = from.AddDays(7); break;
                case SchedulerViewType.Month: from = new DateTime(start.Year, start.Month, 1); to = from.AddMonths(1); break;
                // Timeline, Gantt, Agenda and Year fall into this branch and show the one-day
                // list, whereas DevExpress draws those views. Step moves these views by seven
                // days.
                default: from = start; to = start.AddDays(1); break;
            }
        }

        DateTime Step(int direction)
        {
            switch (viewType)
            {
                case SchedulerViewType.Day: return start.AddDays(direction);
                case SchedulerViewType.Month: return start.AddMonths(direction);
                default: return start.AddDays(7 * direction);
            }
        }

        /// <summary>Writes the active view (our own XML; the product's layout files are not read).</summary>
        public void SaveLayoutToXml(string path)
        {
            var doc = new System.Xml.XmlDocument();
            doc.AppendChild(doc.CreateElement("SchedulerLayout")).Attributes.Append(doc.CreateAttribute("ActiveViewType")).Value = viewType.ToString();
            doc.Save(path);
        }

        public void RestoreLayoutFromXml(string path)
        {
            var doc = new System.Xml.XmlDocument();
            doc.Load(path);
            var v = doc.DocumentElement?.GetAttribute("ActiveViewType");
            if (Enum.TryParse(v, out SchedulerViewType t)) ActiveViewType = t;
        }
        internal event EventHandler Refreshed;

        /// <summary>
        /// MenuManager is stored only, and this stub shows no menus; DevExpress uses it to show the
        /// control's menus.
        /// </summary>
        public object MenuManager { get; set; }
        /// <summary>
        /// ShowTodayButton is stored only, so the toolbar's Oggi button is always shown. DevExpress
        /// hides the Today button of its date navigation bar when this option is false.
        /// </summary>
        public DateNavigationBarOptions DateNavigationBar { get; } = new DateNavigationBarOptions();
        public SchedulerOptionsView OptionsView { get; } = new SchedulerOptionsView();
        public SchedulerViewRepository Views { get; } = new SchedulerViewRepository();

        public void BeginInit() { initializing = true; }
        public void EndInit() { initializing = false; RefreshData(); }

        public void RefreshData()
        {
            if (initializing) return;
            Interval(out var from, out var to);
            dayLabel.Text = viewType == SchedulerViewType.Day ? start.ToString("dddd d MMMM yyyy", CultureInfo.CurrentCulture)
                : from.ToString("d MMMM", CultureInfo.CurrentCulture) + " - " + to.AddDays(-1).ToString("d MMMM yyyy", CultureInfo.CurrentCulture);
            prevAppointment.Text = "< " + OptionsView.NavigationButtons.PrevCaption;
            nextAppointment.Text = OptionsView.NavigationButtons.NextCaption + " >";
            list.Rows.Clear();
            shown = new List<Appointment>();
            if (storage == null) return;
            var apps = storage.Appointments;
            shown = apps.Items.Where(a => a.Start < to && (a.End > from || a.Start >= from)).OrderBy(a => a.Start).ToList();
            var day = viewType == SchedulerViewType.WorkWeek ? Views.WorkWeekView : Views.DayView;
            if ((viewType == SchedulerViewType.Day || viewType == SchedulerViewType.WorkWeek) && day.ShowWorkTimeOnly && day.WorkTime != null)
                shown = shown.Where(a => a.AllDay || a.End.TimeOfDay > day.WorkTime.Start && a.Start.TimeOfDay < day.WorkTime.End).ToList();
            foreach (var a in shown)
            {
                var label = apps.GetLabel(a.LabelKey);
                var status = apps.GetStatus(a.StatusKey);
                var res = storage.Resources.GetResourceById(a.ResourceId);
                string f = viewType == SchedulerViewType.Day ? "t" : "g";
                int i = list.Rows.Add(a.AllDay ? a.Start.ToString("d") : a.Start.ToString(f), a.AllDay ? "" : a.End.ToString(a.End.Date == a.Start.Date ? "t" : "g"),
                    a.Subject, res?.Caption ?? Convert.ToString(a.ResourceId), label?.DisplayName, status?.DisplayName, a.Location, a.Description);
                if (label != null && label.Color.ToArgb() != Color.Silver.ToArgb()) list.Rows[i].DefaultCellStyle.BackColor = label.Color;
                if (status != null) list.Rows[i].Cells[5].Style.BackColor = status.Color;
                if (status != null && status.Color.GetBrightness() < 0.3f) list.Rows[i].Cells[5].Style.ForeColor = Color.White;
            }
            Refreshed?.Invoke(this, EventArgs.Empty);
        }

        Appointment Selected()
        {
            int i = list.CurrentRow?.Index ?? -1;
            return i >= 0 && i < shown.Count ? shown[i] : null;
        }

        void GoToAppointment(int direction)
        {
            if (storage == null) return;
            var days = storage.Appointments.Items.Select(a => a.Start.Date);
            Interval(out var from, out var to);
            var target = direction < 0 ? days.Where(d => d < from).DefaultIfEmpty(DateTime.MinValue).Max() : days.Where(d => d >= to).DefaultIfEmpty(DateTime.MaxValue).Min();
            if (target != DateTime.MinValue && target != DateTime.MaxValue) Start = target;
        }

        void NewAppointment()
        {
            if (storage == null) return;
            var a = storage.CreateAppointment();
            a.Start = start.AddHours(DateTime.Now.Hour + 1);
            a.End = a.Start.AddMinutes(30);
            if (AppointmentForm.Edit(this, storage, a)) storage.Appointments.Add(a);
        }

        void EditAppointment(Appointment a)
        {
            if (a != null && AppointmentForm.Edit(this, storage, a)) storage.Appointments.Update(a);
        }

        void DeleteAppointment(Appointment a)
        {
            if (a != null && MessageBox.Show(this, "Eliminare l'appuntamento \"" + a.Subject + "\"?", "Elimina", MessageBoxButtons.YesNo, MessageBoxIcon.Question) == DialogResult.Yes)
                storage.Appointments.Remove(a);
        }
    }

    /// <summary>The plain edit dialog of an appointment (subject, times, resource, label, status, location,
    /// description and the custom fields).</summary>
    internal static class AppointmentForm
    {
        public static bool Edit(IWin32Window owner, SchedulerStorage storage, Appointment a)
        {
            var apps = storage.Appointments;
            using (var f = new Form { Text = "Appuntamento", Width = 460, Height = 460, FormBorderStyle = FormBorderStyle.FixedDialog, StartPosition = FormStartPosition.CenterParent, MinimizeBox = false, MaximizeBox = false })
            {
                var grid = new TableLayoutPanel { Dock = DockStyle.Fill, ColumnCount = 2, Padding = new Padding(8), AutoScroll = true };
                grid.ColumnStyles.Add(new ColumnStyle(SizeType.Absolute, 110));
                grid.ColumnStyles.Add(new ColumnStyle(SizeType.Percent, 100));
                T Row<T>(string caption, T c) where T : Control { c.Dock = DockStyle.Fill; grid.Controls.Add(new Label { Text = caption, AutoSize = true, Padding = new Padding(0, 5, 0, 0) }); grid.Controls.Add(c); return c; }
                var subject = Row("Oggetto", new TextBox { Text = a.Subject });
                var from = Row("Inizio", new DateTimePicker { Format = DateTimePickerFormat.Custom, CustomFormat = "dd/MM/yyyy HH:mm", Value = a.Start });
                var to = Row("Fine", new DateTimePicker { Format = DateTimePickerFormat.Custom, CustomFormat = "dd/MM/yyyy HH:mm", Value = a.End });
                var allDay = Row("Giornata intera", new CheckBox { Checked = a.AllDay });
                var resources = storage.Resources.Items;
                var res = Row("Risorsa", new ComboBox { DropDownStyle = ComboBoxStyle.DropDownList });
                res.Items.Add("");
                foreach (var r in resources) res.Items.Add(r);
                res.SelectedItem = storage.Resources.GetResourceById(a.ResourceId) ?? (object)"";
                var label = Row("Etichetta", new ComboBox { DropDownStyle = ComboBoxStyle.DropDownList });
                foreach (var l in apps.Labels) label.Items.Add(l);
                label.SelectedItem = apps.GetLabel(a.LabelKey);
                var status = Row("Stato", new ComboBox { DropDownStyle = ComboBoxStyle.DropDownList });
                foreach (var s in apps.Statuses) status.Items.Add(s);
                status.SelectedItem = apps.GetStatus(a.StatusKey);
                var location = Row("Luogo", new TextBox { Text = a.Location });
                var description = Row("Descrizione", new TextBox { Text = a.Description, Multiline = true, Height = 60 });
                var custom = apps.CustomFieldMappings.ToDictionary(c => c, c => Row(c.Name, new TextBox { Text = Convert.ToString(a.CustomFields[c.Name], CultureInfo.CurrentCulture) }));
                var buttons = new FlowLayoutPanel { Dock = DockStyle.Bottom, Height = 36, FlowDirection = FlowDirection.RightToLeft };
                var cancel = new Button { Text = "Annulla", DialogResult = DialogResult.Cancel };
                var ok = new Button { Text = "OK", DialogResult = DialogResult.OK };
                buttons.Controls.AddRange(new Control[] { cancel, ok });
                f.AcceptButton = ok; f.CancelButton = cancel;
                f.Controls.Add(grid);
                f.Controls.Add(buttons);
                while (f.ShowDialog(owner) == DialogResult.OK)
                {
                    if (to.Value < from.Value) { MessageBox.Show(f, "La fine precede l'inizio.", "Appuntamento"); continue; }
                    var values = new Dictionary<string, object>();
                    try
                    {
                        foreach (var kv in custom)
                        {
                            string t = kv.Value.Text.Trim();
                            values[kv.Key.Name] = t.Length == 0 ? null
                                : kv.Key.ValueType == FieldValueType.Integer ? int.Parse(t, CultureInfo.CurrentCulture)
                                : kv.Key.ValueType == FieldValueType.Decimal ? decimal.Parse(t, CultureInfo.CurrentCulture)
                                : kv.Key.ValueType == FieldValueType.DateTime ? DateTime.Parse(t, CultureInfo.CurrentCulture)
                                : kv.Key.ValueType == FieldValueType.Boolean ? (object)bool.Parse(t) : t;
                        }
                    }
                    catch (FormatException ex) { MessageBox.Show(f, ex.Message, "Appuntamento"); continue; }
                    a.Subject = subject.Text;
                    a.Start = from.Value;
                    a.End = to.Value;
                    a.AllDay = allDay.Checked;
                    a.ResourceId = (res.SelectedItem as Resource)?.Id;
                    a.LabelKey = label.SelectedIndex < 0 ? a.LabelKey : label.SelectedIndex;
                    a.StatusKey = status.SelectedIndex < 0 ? a.StatusKey : status.SelectedIndex;
                    a.Location = location.Text;
                    a.Description = description.Text;
                    foreach (var kv in values) a.CustomFields[kv.Key] = kv.Value;
                    return true;
                }
                return false;
            }
        }
    }

    /// <summary>A month grid (days as buttons, days with appointments in bold) that sets the day shown by its
    /// SchedulerControl.</summary>
    public class DateNavigator : UserControl, ISupportInitialize
    {
        readonly Label title = new Label { Dock = DockStyle.Fill, TextAlign = ContentAlignment.MiddleCenter };
        /// <summary>
        /// The navigator shows one month only, in a fixed six-week grid of 42 day buttons below a
        /// row of day names. DevExpress's DateNavigator can show several months side by side as its
        /// size allows.
        /// </summary>
        readonly TableLayoutPanel days = new TableLayoutPanel { Dock = DockStyle.Top, ColumnCount = 7, RowCount = 7, Height = 175 };
        readonly Button[] cells = new Button[42];
        DateTime selected = DateTime.Today, month = new DateTime(DateTime.Today.Year, DateTime.Today.Month, 1);
        DayOfWeek firstDay = CultureInfo.CurrentCulture.DateTimeFormat.FirstDayOfWeek;
        HashSet<DateTime> bold = new HashSet<DateTime>();
        SchedulerControl scheduler;

        public DateNavigator()
        {
            var head = new TableLayoutPanel { Dock = DockStyle.Top, Height = 26, ColumnCount = 3 };
            head.ColumnStyles.Add(new ColumnStyle(SizeType.Absolute, 28));
            head.ColumnStyles.Add(new ColumnStyle(SizeType.Percent, 100));
            head.ColumnStyles.Add(new ColumnStyle(SizeType.Absolute, 28));
            var prev = new Button { Text = "<", Dock = DockStyle.Fill };
            var next = new Button { Text = ">", Dock = DockStyle.Fill };
            prev.Click += (s, e) => { month = month.AddMonths(-1); Draw(); };
            next.Click += (s, e) => { month = month.AddMonths(1); Draw(); };
            head.Controls.Add(prev, 0, 0); head.Controls.Add(title, 1, 0); head.Controls.Add(next, 2, 0);
            for (int c = 0; c < 7; c++) days.ColumnStyles.Add(new ColumnStyle(SizeType.Percent, 100f / 7));
            for (int r = 0; r < 7; r++) days.RowStyles.Add(new RowStyle(SizeType.Percent, 100f / 7));
            for (int c = 0; c < 7; c++) days.Controls.Add(new Label { Dock = DockStyle.Fill, TextAlign = ContentAlignment.MiddleCenter }, c, 0);
            for (int i = 0; i < 42; i++)
            {
                var b = cells[i] = new Button { Dock = DockStyle.Fill, FlatStyle = FlatStyle.Flat, Margin = new Padding(0) };
                b.FlatAppearance.BorderSize = 0;
                b.Click += (s, e) => { var d = (DateTime)((Button)s).Tag; DateTime = d; if (scheduler != null) scheduler.Start = d; };
                days.Controls.Add(b, i % 7, 1 + i / 7);
            }
            Controls.Add(days);
            Controls.Add(head);
            Draw();
        }

        void Draw()
        {
            title.Text = month.ToString("MMMM yyyy", CultureInfo.CurrentCulture);
            var names = CultureInfo.CurrentCulture.DateTimeFormat.AbbreviatedDayNames;
            for (int c = 0; c < 7; c++) days.GetControlFromPosition(c, 0).Text = names[((int)firstDay + c) % 7];
            var d = month.AddDays(-(((int)month.DayOfWeek - (int)firstDay + 7) % 7));
            foreach (var b in cells)
            {
                b.Tag = d;
                b.Text = d.Day.ToString();
                b.ForeColor = d.Month == month.Month ? SystemColors.ControlText : SystemColors.GrayText;
                b.BackColor = d == selected ? SystemColors.Highlight : d == DateTime.Today ? Color.LightSteelBlue : SystemColors.Window;
                if (d == selected) b.ForeColor = SystemColors.HighlightText;
                b.Font = new Font(Font, bold.Contains(d) ? FontStyle.Bold : FontStyle.Regular);
                d = d.AddDays(1);
            }
        }

        public SchedulerControl SchedulerControl
        {
            get { return scheduler; }
            set
            {
                if (scheduler != null) { scheduler.StartChanged -= SchedulerStartChanged; scheduler.Refreshed -= SchedulerRefreshed; }
                scheduler = value;
                if (scheduler != null) { scheduler.StartChanged += SchedulerStartChanged; scheduler.Refreshed += SchedulerRefreshed; }
            }
        }

        void SchedulerStartChanged(object sender, EventArgs e) { DateTime = scheduler.Start; }

        void SchedulerRefreshed(object sender, EventArgs e)
        {
            if (scheduler.DataStorage == null) return;
            bold = new HashSet<DateTime>(scheduler.DataStorage.Appointments.Items.Select(a => a.Start.Date));
            Draw();
        }

        public DateTime DateTime
        {
            get { return selected; }
            set { selected = value.Date; month = new DateTime(selected.Year, selected.Month, 1); Draw(); }
        }

        public object EditValue
        {
            get { return selected; }
            set { if (value is DateTime d) DateTime = d; }
        }

        public DayOfWeek FirstDayOfWeek
        {
            get { return firstDay; }
            set { firstDay = value; Draw(); }
        }

        /// <summary>
        /// CellPadding is stored only and Draw never reads it, whereas DevExpress applies it to the
        /// calendar's day cells.
        /// </summary>
        public Padding CellPadding { get; set; }
        public RepositoryItemTimeEdit CalendarTimeProperties { get; } = new RepositoryItemTimeEdit();

        public void BeginInit() { }
        public void EndInit() { }
    }
}
