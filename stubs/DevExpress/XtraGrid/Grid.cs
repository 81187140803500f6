// Stand-in for DevExpress.XtraGrid (GridControl, GridView, GridColumn, summaries, format rules; DevExpress WinForms is
// not served by any registry). GridControl is a DataGridView that shows its DataSource through the columns of its
// GridView; row handles are the visible row positions, so GetDataRow/GetRowCellValue/FocusedRowHandle work on the real
// rows. Layouts are saved as this stand-in's own XML (columns: field, visible, position, width); files written by the
// original grid are not read.
using System;
using System.Collections.Generic;
using System.Collections.ObjectModel;
using System.ComponentModel;
using System.Data;
using System.Drawing;
using System.Globalization;
using System.Linq;
using System.Windows.Forms;
using System.Xml.Linq;
using DevExpress.Data;
using DevExpress.Utils;
using DevExpress.XtraEditors;
using DevExpress.XtraEditors.Repository;
using DevExpress.XtraGrid.Columns;
using DevExpress.XtraGrid.Views.Base;
using DevExpress.XtraGrid.Views.Grid;

namespace DevExpress.XtraGrid
{
  public enum ColumnSortMode { Default, Value, DisplayText, Custom }

  /// <summary>
  /// The navigator here only carries a context menu and is never shown; DevExpress shows its record
  /// buttons when the grid's UseEmbeddedNavigator is set.
  /// </summary>
  public class ControlNavigator
  {
    public ContextMenuStrip ContextMenuStrip { get; set; }
  }

  /// <summary>
  /// Views added here are only stored and only MainView is shown, while DevExpress can show such
  /// views as detail levels.
  /// </summary>
  public class ViewCollection : Collection<BaseView>
  {
    public void AddRange(params BaseView[] views) { foreach (var v in views) Add(v); }
  }

  public class GridSummaryItem
  {
    public SummaryItemType SummaryType { get; set; } = SummaryItemType.None;
    public string FieldName { get; set; }
    public string DisplayFormat { get; set; }
  }

  public class GridColumnSummaryItem : GridSummaryItem
  {
    public GridColumnSummaryItem() { }
    public GridColumnSummaryItem(SummaryItemType type, string fieldName, string displayFormat) { SummaryType = type; FieldName = fieldName; DisplayFormat = displayFormat; }
  }

  /// <summary>
  /// StyleFormatCondition holds no settings in this stub and GridView never reads FormatConditions,
  /// so these conditions change no cell; in DevExpress they set the appearance of the cells that
  /// match.
  /// </summary>
  public class StyleFormatCondition { }
  public class StyleFormatConditionCollection : Collection<StyleFormatCondition>
  {
    public void AddRange(params StyleFormatCondition[] items) { foreach (var i in items) Add(i); }
  }

  /// <summary>A conditional appearance: Rule (an expression over the row) applied to a column or the whole row.</summary>
  public class GridFormatRule
  {
    public string Name { get; set; }
    public bool ApplyToRow { get; set; }
    public GridColumn Column { get; set; }
    public GridColumn ColumnApplyTo { get; set; }
    public FormatConditionRuleBase Rule { get; set; }
  }

  public class GridFormatRuleCollection : Collection<GridFormatRule> { }

  /// <summary>The grid: a DataGridView showing DataSource through MainView's columns. Summaries show in a footer line
  /// under the grid; the auto-filter row is a text box under each column header (text = "begins with").</summary>
  public class GridControl : DataGridView
  {
    object dataSource;
    BaseView mainView;
    Label footer;
    bool filterRow;
    readonly Dictionary<string, string> filterTexts = new Dictionary<string, string>(StringComparer.OrdinalIgnoreCase);
    readonly Dictionary<DataGridViewColumn, TextBox> filterBoxes = new Dictionary<DataGridViewColumn, TextBox>();

    public GridControl()
    {
      AutoGenerateColumns = false;
      AllowUserToAddRows = false;
      AllowUserToDeleteRows = false;
      SelectionMode = DataGridViewSelectionMode.FullRowSelect;
      MultiSelect = false;
      RowHeadersWidth = 24;
      BackgroundColor = SystemColors.Window;
    }

    public ControlNavigator EmbeddedNavigator { get; } = new ControlNavigator();
    public RepositoryItemCollection RepositoryItems { get; } = new RepositoryItemCollection();
    public ViewCollection ViewCollection { get; } = new ViewCollection();

    public BaseView MainView
    {
      get { return mainView; }
      set { mainView = value; if (value != null && value.GridControl != this) value.GridControl = this; }
    }

    internal GridView View { get { return mainView as GridView; } }

    /// <summary>A DataTable, DataView or list; columns come from the view (all fields when it has none).</summary>
    public new object DataSource
    {
      get { return dataSource; }
      set
      {
        dataSource = value;
        View?.OnDataSourceChanged();
        base.DataSource = value;
        ApplyFilter();
        View?.OnDataBound();
      }
    }

    // ---- footer -------------------------------------------------------------------------------------------------------

    internal void SetFooter(string text)
    {
      if (string.IsNullOrEmpty(text)) { if (footer != null) footer.Visible = false; return; }
      if (footer == null) footer = new Label { Height = 20, TextAlign = ContentAlignment.MiddleRight, BorderStyle = BorderStyle.FixedSingle, BackColor = SystemColors.Control };
      footer.Text = text;
      footer.Visible = true;
      PlaceFooter();
    }

    void PlaceFooter()
    {
      if (footer == null || Parent == null || footer.Parent == Parent) return;
      footer.Parent?.Controls.Remove(footer);
      if (Dock == DockStyle.Fill) footer.Dock = DockStyle.Bottom;
      else
      {
        Height = Math.Max(40, Height - footer.Height);
        footer.Bounds = new Rectangle(Left, Bottom, Width, footer.Height);
        footer.Anchor = (Anchor & (AnchorStyles.Left | AnchorStyles.Right)) | ((Anchor & AnchorStyles.Bottom) != 0 ? AnchorStyles.Bottom : AnchorStyles.Top);
      }
      Parent.Controls.Add(footer);
    }

    protected override void OnParentChanged(EventArgs e) { base.OnParentChanged(e); PlaceFooter(); }

    // ---- auto-filter row ------------------------------------------------------------------------------------------------

    internal void SetFilterRow(bool on)
    {
      if (filterRow == on) return;
      filterRow = on;
      ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.DisableResizing;
      ColumnHeadersHeight = on ? 52 : 23;
      ColumnHeadersDefaultCellStyle.Padding = on ? new Padding(0, 0, 0, 23) : Padding.Empty;
      ColumnHeadersDefaultCellStyle.Alignment = on ? DataGridViewContentAlignment.TopLeft : DataGridViewContentAlignment.MiddleLeft;
      LayoutFilters();
    }

    /// <summary>Sets the filter text of a field (shown in its filter box) and filters the rows.</summary>
    internal void SetFilterText(string field, string text)
    {
      if (field == null) return;
      filterTexts[field] = text ?? "";
      foreach (var kv in filterBoxes) if (string.Equals(kv.Key.DataPropertyName, field, StringComparison.OrdinalIgnoreCase)) kv.Value.Text = text ?? "";
      ApplyFilter();
    }

    internal void LayoutFilters()
    {
      foreach (var kv in filterBoxes.ToList())
        if (!filterRow || !Columns.Contains(kv.Key) || !kv.Key.Visible) { kv.Value.Dispose(); filterBoxes.Remove(kv.Key); }
      if (!filterRow) return;
      foreach (DataGridViewColumn c in Columns)
      {
        if (!c.Visible || string.IsNullOrEmpty(c.DataPropertyName)) continue;
        TextBox box;
        if (!filterBoxes.TryGetValue(c, out box))
        {
          string t;
          box = new TextBox { BorderStyle = BorderStyle.FixedSingle, Tag = c.DataPropertyName, Text = filterTexts.TryGetValue(c.DataPropertyName, out t) ? t : "" };
          box.TextChanged += (s, e) => { var b = (TextBox)s; filterTexts[(string)b.Tag] = b.Text; ApplyFilter(); };
          filterBoxes[c] = box;
          Controls.Add(box);
        }
        var r = GetColumnDisplayRectangle(c.Index, false);
        box.Visible = r.Width > 4;
        if (box.Visible) box.Bounds = new Rectangle(r.X + 1, ColumnHeadersHeight - 21, r.Width - 2, 19);
      }
    }

    void ApplyFilter()
    {
      var view = dataSource as DataView ?? (dataSource as DataTable)?.DefaultView;
      if (view == null) return;
      var parts = new List<string>();
      foreach (var kv in filterTexts)
      {
        if (string.IsNullOrEmpty(kv.Value) || !view.Table.Columns.Contains(kv.Key)) continue;
        var v = new System.Text.StringBuilder();
        foreach (var ch in kv.Value) v.Append(ch == '*' || ch == '%' || ch == '[' || ch == ']' ? "[" + ch + "]" : ch == '\'' ? "''" : ch.ToString());
        parts.Add("Convert([" + kv.Key.Replace("]", "\\]") + "], 'System.String') LIKE '" + v + "%'");
      }
      try { view.RowFilter = string.Join(" AND ", parts); } catch (EvaluateException) { }
      View?.OnDataBound();
    }

    protected override void OnColumnWidthChanged(DataGridViewColumnEventArgs e) { base.OnColumnWidthChanged(e); LayoutFilters(); }
    protected override void OnColumnDisplayIndexChanged(DataGridViewColumnEventArgs e) { base.OnColumnDisplayIndexChanged(e); if (IsHandleCreated) BeginInvoke((Action)LayoutFilters); }
    protected override void OnColumnStateChanged(DataGridViewColumnStateChangedEventArgs e) { base.OnColumnStateChanged(e); LayoutFilters(); }
    protected override void OnColumnRemoved(DataGridViewColumnEventArgs e) { base.OnColumnRemoved(e); LayoutFilters(); }
    protected override void OnColumnAdded(DataGridViewColumnEventArgs e) { base.OnColumnAdded(e); LayoutFilters(); }
    protected override void OnScroll(ScrollEventArgs e) { base.OnScroll(e); LayoutFilters(); }
    protected override void OnSizeChanged(EventArgs e) { base.OnSizeChanged(e); View?.FitColumns(); LayoutFilters(); }

    /// <summary>The width the columns can take without a horizontal scroll bar.</summary>
    internal int FitWidth { get { return ClientSize.Width - (RowHeadersVisible ? RowHeadersWidth : 0) - (VerticalScrollBar.Visible ? VerticalScrollBar.Width : 0) - 2; } }

    // ---- events to the view -------------------------------------------------------------------------------------------

    protected override void OnDataBindingComplete(DataGridViewBindingCompleteEventArgs e)
    {
      base.OnDataBindingComplete(e);
      View?.FitColumns();
      LayoutFilters();
      View?.OnDataBound();
    }

    protected override void OnSorted(EventArgs e) { base.OnSorted(e); View?.OnDataBound(); }

    protected override void OnCellFormatting(DataGridViewCellFormattingEventArgs e)
    {
      base.OnCellFormatting(e);
      View?.FormatCell(e);
    }

    protected override void OnCellValueChanged(DataGridViewCellEventArgs e)
    {
      base.OnCellValueChanged(e);
      if (e.RowIndex >= 0) View?.RaiseCellValueChanged(e.RowIndex, e.ColumnIndex);
    }

    protected override void OnRowValidated(DataGridViewCellEventArgs e)
    {
      base.OnRowValidated(e);
      View?.RaiseRowUpdated(e.RowIndex);
    }

    protected override void OnDataError(bool displayErrorDialogIfNoHandler, DataGridViewDataErrorEventArgs e)
    {
      e.ThrowException = false;
      base.OnDataError(false, e);
    }
  }
}

namespace DevExpress.XtraGrid.Columns
{
  public enum AutoFilterCondition { Default, Like, Equals, Contains, BeginsWith }

  public class OptionsColumn
  {
    internal event EventHandler Changed;
    bool readOnly;
    public bool ReadOnly { get { return readOnly; } set { readOnly = value; Changed?.Invoke(this, EventArgs.Empty); } }
  }

  public class OptionsColumnFilter
  {
    /// <summary>
    /// AutoFilterCondition is only stored: the filter box always matches values that begin with its
    /// text, while DevExpress honours the condition, such as Contains for a match anywhere in the
    /// value.
    /// </summary>
    public AutoFilterCondition AutoFilterCondition { get; set; }
  }

  public class GridColumnSortInfo
  {
    public GridColumnSortInfo(GridColumn column, ColumnSortOrder order) { Column = column; SortOrder = order; }
    public GridColumn Column { get; }
    public ColumnSortOrder SortOrder { get; }
  }

  public class GridColumnSortInfoCollection : Collection<GridColumnSortInfo>
  {
    public void AddRange(params GridColumnSortInfo[] items) { foreach (var i in items) Add(i); }
  }

  public class GridColumnSummaryCollection : Collection<GridSummaryItem>
  {
    public void AddRange(params GridSummaryItem[] items) { foreach (var i in items) Add(i); }
  }

  /// <summary>A grid column: FieldName of the data, Caption, Visible/VisibleIndex, Width, DisplayFormat.</summary>
  public class GridColumn
  {
    string caption, fieldName;
    bool visible;
    int visibleIndex = -1, width = 75;
    RepositoryItem columnEdit;
    internal GridView View;
    internal DataGridViewColumn Shown;

    public GridColumn()
    {
      AppearanceCell.Changed += (s, e) => Changed();
      OptionsColumn.Changed += (s, e) => Changed();
    }

    void Changed() { View?.OnColumnChanged(this); }

    public string Name { get; set; }
    public string Caption { get { return caption; } set { caption = value; Changed(); } }
    public string FieldName { get { return fieldName; } set { fieldName = value; Changed(); } }
    /// <summary>Showing the column gives it the last position; hiding it sets VisibleIndex to -1.</summary>
    public bool Visible
    {
      get { return visible; }
      set
      {
        if (visible == value) return;
        visible = value;
        if (!value) visibleIndex = -1;
        else if (visibleIndex < 0) visibleIndex = View == null ? 0 : View.Columns.Count(c => c != this && c.Visible);
        Changed();
      }
    }
    public int VisibleIndex
    {
      get { return visibleIndex; }
      set { visibleIndex = value; visible = value >= 0; Changed(); }
    }
    public int Width { get { return width; } set { width = value; Changed(); } }
    /// <summary>
    /// SortMode is only stored; BuildColumns gives every column automatic DataGridView sorting
    /// whatever it holds, where DevExpress can sort by display text or by a custom comparison.
    /// </summary>
    public ColumnSortMode SortMode { get; set; }
    public RepositoryItem ColumnEdit { get { return columnEdit; } set { columnEdit = value; View?.OnColumnEditChanged(this); } }
    public AppearanceObject AppearanceCell { get; } = new AppearanceObject();
    public FormatInfo DisplayFormat { get; } = new FormatInfo();
    public OptionsColumn OptionsColumn { get; } = new OptionsColumn();
    public OptionsColumnFilter OptionsFilter { get; } = new OptionsColumnFilter();
    public GridColumnSummaryCollection Summary { get; } = new GridColumnSummaryCollection();
    /// <summary>The column's footer summary (Sum ... shown under the grid when OptionsView.ShowFooter).</summary>
    public GridColumnSummaryItem SummaryItem
    {
      get
      {
        var s = Summary.OfType<GridColumnSummaryItem>().FirstOrDefault();
        if (s == null) { s = new GridColumnSummaryItem(); Summary.Add(s); }
        return s;
      }
    }
    public override string ToString() { return string.IsNullOrEmpty(caption) ? fieldName ?? "" : caption; }
  }

  public class GridColumnCollection : Collection<GridColumn>
  {
    readonly GridView view;
    public GridColumnCollection(GridView view) { this.view = view; }

    /// <summary>The column bound to the field (or with that name); Nothing when there is none.</summary>
    public GridColumn this[string fieldName]
    {
      get
      {
        return this.FirstOrDefault(c => string.Equals(c.FieldName, fieldName, StringComparison.OrdinalIgnoreCase))
          ?? this.FirstOrDefault(c => string.Equals(c.Name, fieldName, StringComparison.OrdinalIgnoreCase));
      }
    }

    public void AddRange(params GridColumn[] columns) { foreach (var c in columns) Add(c); }

    /// <summary>Adds a shown column for the field.</summary>
    public GridColumn AddVisible(string fieldName, string caption)
    {
      var c = new GridColumn { FieldName = fieldName, Caption = caption, Name = "col" + fieldName };
      Add(c);
      c.Visible = true;
      return c;
    }

    protected override void InsertItem(int index, GridColumn item) { item.View = view; base.InsertItem(index, item); view.OnColumnsChanged(); }
    protected override void RemoveItem(int index) { this[index].View = null; base.RemoveItem(index); view.OnColumnsChanged(); }
    protected override void ClearItems() { foreach (var c in this) c.View = null; base.ClearItems(); view.OnColumnsChanged(); }
  }
}

namespace DevExpress.XtraGrid.Views.Base
{
  public enum ShowFilterPanelMode { Default, ShowAlways, Never }

  public class BaseView : Component
  {
    GridControl grid;
    public string Name { get; set; }
    public GridControl GridControl
    {
      get { return grid; }
      set { grid = value; if (value != null && value.MainView == null) value.MainView = this; OnGridControlChanged(); }
    }
    protected virtual void OnGridControlChanged() { }
  }

  public class ColumnView : BaseView { }

  public delegate void CellValueChangedEventHandler(object sender, CellValueChangedEventArgs e);
  public class CellValueChangedEventArgs : EventArgs
  {
    public CellValueChangedEventArgs(int rowHandle, GridColumn column, object value) { RowHandle = rowHandle; Column = column; Value = value; }
    public int RowHandle { get; }
    public GridColumn Column { get; }
    public object Value { get; }
  }

  public delegate void RowObjectEventHandler(object sender, RowObjectEventArgs e);
  public class RowObjectEventArgs : EventArgs
  {
    public RowObjectEventArgs(int rowHandle, object row) { RowHandle = rowHandle; Row = row; }
    public int RowHandle { get; }
    public object Row { get; }
  }
}

namespace DevExpress.XtraGrid.Views.Grid
{
  public enum GridMultiSelectMode { RowSelect, CellSelect, CheckBoxRowSelect }

  public class GridOptionsBehavior
  {
    internal event EventHandler Changed;
    bool editable = true, readOnly;
    public bool Editable { get { return editable; } set { editable = value; Changed?.Invoke(this, EventArgs.Empty); } }
    public bool ReadOnly { get { return readOnly; } set { readOnly = value; Changed?.Invoke(this, EventArgs.Empty); } }
  }

  public class GridOptionsMenu
  {
    /// <summary>
    /// These flags are only stored, as this stub shows no column, footer or group panel menu at
    /// all, which DevExpress shows when they are true.
    /// </summary>
    public bool EnableColumnMenu { get; set; } = true;
    public bool EnableFooterMenu { get; set; } = true;
    public bool EnableGroupPanelMenu { get; set; } = true;
  }

  public class GridOptionsSelection
  {
    internal event EventHandler Changed;
    bool multi; GridMultiSelectMode mode;
    public bool MultiSelect { get { return multi; } set { multi = value; Changed?.Invoke(this, EventArgs.Empty); } }
    /// <summary>
    /// MultiSelectMode is stored but ignored: the grid keeps full-row selection, so
    /// CheckBoxRowSelect shows no check box column as it does in DevExpress.
    /// </summary>
    public GridMultiSelectMode MultiSelectMode { get { return mode; } set { mode = value; Changed?.Invoke(this, EventArgs.Empty); } }
  }

  public class GridOptionsView
  {
    internal event EventHandler Changed;
    bool footer, columnAutoWidth = true;
    public bool ColumnAutoWidth { get { return columnAutoWidth; } set { columnAutoWidth = value; Changed?.Invoke(this, EventArgs.Empty); } }
    /// <summary>
    /// EnableAppearanceEvenRow, EnableAppearanceOddRow, ShowFilterPanelMode and ShowGroupPanel are
    /// only stored: this stub draws no alternate row colors, filter panel or group panel, which
    /// DevExpress shows.
    /// </summary>
    public bool EnableAppearanceEvenRow { get; set; }
    public bool EnableAppearanceOddRow { get; set; }
    bool filterRow;
    public bool ShowAutoFilterRow { get { return filterRow; } set { filterRow = value; Changed?.Invoke(this, EventArgs.Empty); } }
    public ShowFilterPanelMode ShowFilterPanelMode { get; set; }
    public bool ShowFooter { get { return footer; } set { footer = value; Changed?.Invoke(this, EventArgs.Empty); } }
    public bool ShowGroupPanel { get; set; } = true;
  }

  /// <summary>A lookup column's cell: it shows the name of its key, and the item chosen is stored as its key (Mono's
  /// combo cell shows the key and parses the shown name as the key).</summary>
  class LookUpCell : DataGridViewComboBoxCell
  {
    protected override object GetFormattedValue(object value, int rowIndex, ref DataGridViewCellStyle cellStyle, TypeConverter valueTypeConverter, TypeConverter formattedValueTypeConverter, DataGridViewDataErrorContexts context)
    {
      foreach (var item in ListBindingHelper.GetList(DataSource) as System.Collections.IEnumerable ?? new object[0])
        if (Convert.ToString(TypeDescriptor.GetProperties(item)[ValueMember]?.GetValue(item)) == Convert.ToString(value)) return TypeDescriptor.GetProperties(item)[DisplayMember]?.GetValue(item);
      return base.GetFormattedValue(value, rowIndex, ref cellStyle, valueTypeConverter, formattedValueTypeConverter, context);
    }

    public override object ParseFormattedValue(object formattedValue, DataGridViewCellStyle cellStyle, TypeConverter formattedValueTypeConverter, TypeConverter valueTypeConverter)
    {
      return (DataGridView?.EditingControl as ComboBox)?.SelectedValue ?? base.ParseFormattedValue(formattedValue, cellStyle, formattedValueTypeConverter, valueTypeConverter);
    }
  }

  public class GridViewAppearances
  {
    public AppearanceObject FocusedRow { get; } = new AppearanceObject();
    public AppearanceObject Row { get; } = new AppearanceObject();
  }

  /// <summary>The columns and row access of a GridControl. Row handles are the shown row positions (0 = first).</summary>
  public class GridView : ColumnView, ISupportInitialize
  {
    /// <summary>
    /// BeginInit holds nothing back here: each column added before EndInit already rebuilds the
    /// grid's columns, where DevExpress defers such changes until EndInit.
    /// </summary>
    void ISupportInitialize.BeginInit() { }
    void ISupportInitialize.EndInit() { BuildColumns(); }
    /// <summary>The handle of no row.</summary>
    const int InvalidRowHandle = int.MinValue;
    bool building;
    readonly Dictionary<GridFormatRule, HashSet<DataRow>> ruleRows = new Dictionary<GridFormatRule, HashSet<DataRow>>();

    public GridView()
    {
      Columns = new GridColumnCollection(this);
      OptionsBehavior.Changed += (s, e) => ApplyOptions();
      OptionsSelection.Changed += (s, e) => ApplyOptions();
      OptionsView.Changed += (s, e) => { ApplyOptions(); UpdateFooter(); };
      Appearance.FocusedRow.Changed += (s, e) => ApplyOptions();
      Appearance.Row.Changed += (s, e) => ApplyOptions();
    }

    public GridColumnCollection Columns { get; }
    public GridViewAppearances Appearance { get; } = new GridViewAppearances();
    public StyleFormatConditionCollection FormatConditions { get; } = new StyleFormatConditionCollection();
    public GridFormatRuleCollection FormatRules { get; } = new GridFormatRuleCollection();
    public string GroupPanelText { get; set; }
    public GridOptionsBehavior OptionsBehavior { get; } = new GridOptionsBehavior();
    public GridOptionsMenu OptionsMenu { get; } = new GridOptionsMenu();
    public GridOptionsSelection OptionsSelection { get; } = new GridOptionsSelection();
    public GridOptionsView OptionsView { get; } = new GridOptionsView();
    public GridColumnSortInfoCollection SortInfo { get; } = new GridColumnSortInfoCollection();

    public event CellValueChangedEventHandler CellValueChanged;
    public event RowObjectEventHandler RowUpdated;

    DataGridView Grid { get { return GridControl; } }

    protected override void OnGridControlChanged() { BuildColumns(); ApplyOptions(); }

    // ---- columns ----------------------------------------------------------------------------------------------------

    internal void OnColumnsChanged() { BuildColumns(); }

    internal void OnColumnChanged(GridColumn c)
    {
      if (building || Grid == null) return;
      if (c.Shown == null || c.Shown.DataPropertyName != (c.FieldName ?? "")) { BuildColumns(); return; }
      ApplyColumn(c);
      UpdateFooter();
    }

    internal void OnColumnEditChanged(GridColumn c) { BuildColumns(); }

    /// <summary>With no columns, a newly bound source shows all of its fields; else the columns are made again
    /// for the field types (check boxes for Boolean fields).</summary>
    internal void OnDataSourceChanged()
    {
      if (Columns.Count > 0) { BuildColumns(); return; }
      var props = FieldsOf(GridControl?.DataSource);
      if (props == null) return;
      building = true;
      try { int i = 0; foreach (var f in props) { var c = new GridColumn { FieldName = f, Caption = f, Name = "col" + f }; Columns.Add(c); c.VisibleIndex = i++; } }
      finally { building = false; }
      BuildColumns();
    }

    static IEnumerable<string> FieldsOf(object source)
    {
      var t = source as DataTable ?? (source as DataView)?.Table;
      if (t != null) return t.Columns.Cast<DataColumn>().Select(c => c.ColumnName).ToList();
      if (source is DataSet ds && ds.Tables.Count > 0) return FieldsOf(ds.Tables[0]);
      var list = source as System.Collections.IList;
      if (list != null && list.Count > 0) return TypeDescriptor.GetProperties(list[0]).Cast<PropertyDescriptor>().Select(p => p.Name).ToList();
      return null;
    }

    void BuildColumns()
    {
      var g = Grid;
      if (g == null || building) return;
      building = true;
      try
      {
        g.Columns.Clear();
        foreach (var c in Columns)
        {
          DataGridViewColumn col;
          // Only a lookup or check item changes the cell type; any other ColumnEdit, such as a
          // spin, date or memo item, edits as plain text, while DevExpress edits with the
          // repository item's own editor.
          var lookup = c.ColumnEdit as RepositoryItemLookUpEdit;
          if (lookup != null)
            col = new DataGridViewComboBoxColumn { CellTemplate = new LookUpCell(), DataSource = lookup.DataSource, DisplayMember = lookup.DisplayMember, ValueMember = lookup.ValueMember, DisplayStyle = DataGridViewComboBoxDisplayStyle.Nothing };
          else if (c.ColumnEdit is RepositoryItemCheckEdit || FieldType(c) == typeof(bool))
            col = new DataGridViewCheckBoxColumn();
          else
            col = new DataGridViewTextBoxColumn();
          col.DataPropertyName = c.FieldName ?? "";
          col.Name = string.IsNullOrEmpty(c.Name) ? c.FieldName : c.Name;
          col.SortMode = DataGridViewColumnSortMode.Automatic;
          col.Tag = c;
          c.Shown = col;
          g.Columns.Add(col);
        }
        foreach (var c in Columns) ApplyColumn(c);
        ApplyOrder();
      }
      finally { building = false; }
      ApplyOptions();
      UpdateFooter();
    }

    Type FieldType(GridColumn c)
    {
      var t = GridControl?.DataSource as DataTable ?? (GridControl?.DataSource as DataView)?.Table;
      return t != null && c.FieldName != null && t.Columns.Contains(c.FieldName) ? t.Columns[c.FieldName].DataType : null;
    }

    void ApplyColumn(GridColumn c)
    {
      var col = c.Shown;
      if (col == null) return;
      col.HeaderText = c.ToString();
      col.Visible = c.Visible;
      if (c.Width > 0) col.Width = c.Width;
      col.ReadOnly = c.OptionsColumn.ReadOnly;
      var st = col.DefaultCellStyle;
      if (c.DisplayFormat.FormatType != FormatType.None && !string.IsNullOrEmpty(c.DisplayFormat.FormatString) && !c.DisplayFormat.FormatString.Contains("{"))
        st.Format = c.DisplayFormat.FormatString;
      else st.Format = "";
      var a = c.AppearanceCell;
      if (a.Font != null) st.Font = a.Font;
      if (!a.BackColor.IsEmpty) st.BackColor = a.BackColor;
      if (!a.ForeColor.IsEmpty) st.ForeColor = a.ForeColor;
      switch (a.TextOptions.HAlignment)
      {
        case HorzAlignment.Center: st.Alignment = DataGridViewContentAlignment.MiddleCenter; break;
        case HorzAlignment.Far: st.Alignment = DataGridViewContentAlignment.MiddleRight; break;
        case HorzAlignment.Near: st.Alignment = DataGridViewContentAlignment.MiddleLeft; break;
      }
      if (!building) ApplyOrder();
    }

    void ApplyOrder()
    {
      var shown = Columns.Where(c => c.Shown != null).OrderBy(c => c.Visible ? 0 : 1).ThenBy(c => c.VisibleIndex < 0 ? int.MaxValue : c.VisibleIndex).ToList();
      for (int i = 0; i < shown.Count; i++) shown[i].Shown.DisplayIndex = i;
    }

    void ApplyOptions()
    {
      var g = Grid;
      if (g == null) return;
      g.ReadOnly = !OptionsBehavior.Editable || OptionsBehavior.ReadOnly;
      g.EditMode = g.ReadOnly ? DataGridViewEditMode.EditProgrammatically : DataGridViewEditMode.EditOnKeystrokeOrF2;
      g.MultiSelect = OptionsSelection.MultiSelect;
      // Of the Row appearance only Font is used, and FocusedRow's Font is not applied, only a
      // fixed selection text color; DevExpress applies the colors and fonts of both.
      if (!Appearance.FocusedRow.BackColor.IsEmpty) { g.DefaultCellStyle.SelectionBackColor = Appearance.FocusedRow.BackColor; g.DefaultCellStyle.SelectionForeColor = g.DefaultCellStyle.ForeColor.IsEmpty ? SystemColors.ControlText : g.DefaultCellStyle.ForeColor; }
      if (Appearance.FocusedRow.Font != null) g.RowsDefaultCellStyle.SelectionForeColor = SystemColors.ControlText;
      if (Appearance.Row.Font != null) g.DefaultCellStyle.Font = Appearance.Row.Font;
      GridControl.SetFilterRow(OptionsView.ShowAutoFilterRow);
      FitColumns();
    }

    /// <summary>With ColumnAutoWidth the shown columns share the grid's width in the proportion of their Width.</summary>
    internal void FitColumns()
    {
      var g = GridControl;
      if (g == null || building || !OptionsView.ColumnAutoWidth) return;
      var shown = Columns.Where(c => c.Shown != null && c.Shown.Visible).ToList();
      int total = shown.Sum(c => Math.Max(c.Width, 10));
      if (shown.Count == 0 || g.FitWidth < shown.Count * 10) return;
      building = true;
      try { foreach (var c in shown) c.Shown.Width = Math.Max(10, Math.Max(c.Width, 10) * g.FitWidth / total); }
      finally { building = false; }
    }

    // ---- rows -------------------------------------------------------------------------------------------------------

    public int RowCount { get { return Grid == null ? 0 : Grid.Rows.Count; } }

    /// <summary>The handle of the focused row; InvalidRowHandle when there is none.</summary>
    public int FocusedRowHandle
    {
      get
      {
        var g = Grid;
        if (g == null || g.Rows.Count == 0) return InvalidRowHandle;
        if (g.CurrentCell != null) return g.CurrentCell.RowIndex;
        return g.SelectedRows.Count > 0 ? g.SelectedRows[0].Index : InvalidRowHandle;
      }
      set
      {
        var g = Grid;
        if (g == null || value < 0 || value >= g.Rows.Count) return;
        var col = g.Columns.Cast<DataGridViewColumn>().Where(c => c.Visible).OrderBy(c => c.DisplayIndex).FirstOrDefault();
        if (col != null) g.CurrentCell = g.Rows[value].Cells[col.Index];
        g.ClearSelection();
        g.Rows[value].Selected = true;
      }
    }

    GridColumn focusedColumn;
    public GridColumn FocusedColumn
    {
      get { return Grid?.CurrentCell?.OwningColumn?.Tag as GridColumn ?? focusedColumn; }
      set
      {
        focusedColumn = value;
        var g = Grid;
        if (g == null || value?.Shown == null || !value.Shown.Visible) return;
        int r = FocusedRowHandle;
        if (r >= 0) g.CurrentCell = g.Rows[r].Cells[value.Shown.Index];
      }
    }

    /// <summary>The data row shown at the handle; Nothing for an invalid handle.</summary>
    public DataRow GetDataRow(int rowHandle)
    {
      var g = Grid;
      if (g == null || rowHandle < 0 || rowHandle >= g.Rows.Count) return null;
      var item = g.Rows[rowHandle].DataBoundItem;
      return (item as DataRowView)?.Row ?? item as DataRow;
    }

    public DataRow GetFocusedDataRow() { return GetDataRow(FocusedRowHandle); }

    /// <summary>The value of the field in the row at the handle (also fields the grid does not show).</summary>
    public object GetRowCellValue(int rowHandle, string fieldName)
    {
      var g = Grid;
      if (g == null || rowHandle < 0 || rowHandle >= g.Rows.Count || fieldName == null) return null;
      var item = g.Rows[rowHandle].DataBoundItem;
      var drv = item as DataRowView;
      if (drv != null) return drv.Row.Table.Columns.Contains(fieldName) ? drv.Row[fieldName] : null;
      if (item != null) return TypeDescriptor.GetProperties(item).Find(fieldName, true)?.GetValue(item);
      var col = Columns[fieldName]?.Shown;
      return col == null ? null : g.Rows[rowHandle].Cells[col.Index].Value;
    }

    public object GetRowCellValue(int rowHandle, GridColumn column) { return column == null ? null : GetRowCellValue(rowHandle, column.FieldName); }

    /// <summary>Writes the value into the focused cell's field; with no focused row and the auto-filter row shown,
    /// the value becomes the focused column's filter.</summary>
    public void SetFocusedValue(object value)
    {
      var c = FocusedColumn;
      if (c == null) return;
      var r = GetFocusedDataRow();
      if (r == null)
      {
        if (OptionsView.ShowAutoFilterRow) GridControl?.SetFilterText(c.FieldName, Convert.ToString(value, CultureInfo.CurrentCulture));
        return;
      }
      if (r.Table.Columns.Contains(c.FieldName)) r[c.FieldName] = value ?? DBNull.Value;
    }

    /// <summary>Handles of the selected rows in shown order; the focused row when none is marked.</summary>
    public int[] GetSelectedRows()
    {
      var g = Grid;
      if (g == null || g.Rows.Count == 0) return new int[0];
      var rows = g.SelectedRows.Cast<DataGridViewRow>().Select(r => r.Index).OrderBy(i => i).ToArray();
      if (rows.Length == 0 && g.CurrentCell != null) rows = new[] { g.CurrentCell.RowIndex };
      return rows;
    }

    /// <summary>The stand-in does not group rows, so all rows are already shown.</summary>
    public void ExpandAllGroups() { }

    public void Focus() { GridControl?.Focus(); }

    internal void RaiseCellValueChanged(int row, int col)
    {
      var gc = Grid.Columns[col].Tag as GridColumn;
      CellValueChanged?.Invoke(this, new CellValueChangedEventArgs(row, gc, Grid.Rows[row].Cells[col].Value));
      dirtyRow = row;
      ruleRows.Clear();
      UpdateFooter();
    }

    int dirtyRow = -1;
    internal void RaiseRowUpdated(int row)
    {
      if (row != dirtyRow) return;
      dirtyRow = -1;
      RowUpdated?.Invoke(this, new RowObjectEventArgs(row, Grid.Rows[row].DataBoundItem));
    }

    internal void OnDataBound()
    {
      ruleRows.Clear();
      UpdateFooter();
      ApplySortInfo();
    }

    bool sorting;
    void ApplySortInfo()
    {
      if (sorting || SortInfo.Count == 0 || Grid == null) return;
      // Only the first SortInfo entry is applied, and only while no column is sorted yet;
      // DevExpress sorts by every entry in turn.
      var si = SortInfo[0];
      if (si.Column?.Shown == null || Grid.DataSource == null || Grid.SortedColumn != null) return;
      sorting = true;
      try { Grid.Sort(si.Column.Shown, si.SortOrder == ColumnSortOrder.Descending ? ListSortDirection.Descending : ListSortDirection.Ascending); }
      catch (InvalidOperationException) { }
      finally { sorting = false; }
    }

    // ---- footer summaries ---------------------------------------------------------------------------------------------

    void UpdateFooter()
    {
      var gc = GridControl;
      if (gc == null) return;
      if (!OptionsView.ShowFooter) { gc.SetFooter(null); return; }
      var parts = new List<string>();
      foreach (var c in Columns.Where(c => c.Visible).OrderBy(c => c.VisibleIndex))
        foreach (var s in c.Summary)
        {
          if (s.SummaryType == SummaryItemType.None) continue;
          var v = Summarize(s.SummaryType, string.IsNullOrEmpty(s.FieldName) ? c.FieldName : s.FieldName);
          string text;
          var f = s.DisplayFormat;
          if (string.IsNullOrEmpty(f)) text = Convert.ToString(v, CultureInfo.CurrentCulture);
          else if (f.Contains("{")) text = string.Format(CultureInfo.CurrentCulture, f, v);
          else text = v is IFormattable fm ? fm.ToString(f, CultureInfo.CurrentCulture) : Convert.ToString(v, CultureInfo.CurrentCulture);
          parts.Add(c + ": " + text);
        }
      gc.SetFooter(parts.Count == 0 ? " " : string.Join("    ", parts));
    }

    object Summarize(SummaryItemType type, string field)
    {
      var values = new List<object>();
      for (int i = 0; i < RowCount; i++) { var v = GetRowCellValue(i, field); if (v != null && v != DBNull.Value) values.Add(v); }
      if (type == SummaryItemType.Count) return values.Count;
      // Values that do not parse as decimal count as 0, so Min and Max compare numbers only, and
      // with no values Min, Max and Average give 0; DevExpress also takes Min and Max of dates and
      // other comparable values.
      var nums = values.Select(v => { decimal d; return decimal.TryParse(Convert.ToString(v, CultureInfo.CurrentCulture), NumberStyles.Any, CultureInfo.CurrentCulture, out d) ? d : 0m; }).ToList();
      switch (type)
      {
        case SummaryItemType.Sum: return nums.Sum();
        case SummaryItemType.Min: return nums.Count == 0 ? 0m : nums.Min();
        case SummaryItemType.Max: return nums.Count == 0 ? 0m : nums.Max();
        case SummaryItemType.Average: return nums.Count == 0 ? 0m : nums.Average();
        default: return null;
      }
    }

    // ---- cell display: custom formats, lookups, format rules ----------------------------------------------------------

    internal void FormatCell(DataGridViewCellFormattingEventArgs e)
    {
      if (e.RowIndex < 0 || e.ColumnIndex < 0) return;
      var col = Grid.Columns[e.ColumnIndex].Tag as GridColumn;
      if (col != null && e.Value != null && e.Value != DBNull.Value && col.DisplayFormat.FormatType != FormatType.None && (col.DisplayFormat.FormatString ?? "").Contains("{"))
      {
        e.Value = col.DisplayFormat.Format(e.Value);
        e.FormattingApplied = true;
      }
      if (FormatRules.Count == 0) return;
      var row = GetDataRow(e.RowIndex);
      if (row == null) return;
      foreach (var rule in FormatRules)
      {
        var ap = (rule.Rule as FormatConditionRuleAppearanceBase)?.Appearance;
        if (ap == null) continue;
        var target = rule.ColumnApplyTo ?? rule.Column;
        if (!rule.ApplyToRow && target != null && target != col) continue;
        if (!RuleRows(rule, row.Table).Contains(row)) continue;
        if (ap.Font != null) e.CellStyle.Font = ap.Font;
        if (!ap.BackColor.IsEmpty) e.CellStyle.BackColor = ap.BackColor;
        if (!ap.ForeColor.IsEmpty) e.CellStyle.ForeColor = ap.ForeColor;
        var named = ((FormatConditionRuleAppearanceBase)rule.Rule).PredefinedName;
        if (!string.IsNullOrEmpty(named)) ApplyPredefined(named, e.CellStyle, Grid.Font);
      }
    }

    /// <summary>A predefined look named by colour and style words ("Green Bold Text", "Red Fill", "Italic Text").</summary>
    static void ApplyPredefined(string name, DataGridViewCellStyle st, Font font)
    {
      // Only the words Green, Red, Yellow, Fill, Bold, Italic and Strikeout in the name are read;
      // DevExpress maps each predefined name to its own fixed colors and font, which need not
      // match these.
      var color = name.Contains("Green") ? Color.Green : name.Contains("Red") ? Color.Red : name.Contains("Yellow") ? Color.Goldenrod : Color.Empty;
      if (!color.IsEmpty) { if (name.Contains("Fill")) st.BackColor = ControlPaint.LightLight(color); else st.ForeColor = color; }
      var fs = (name.Contains("Bold") ? FontStyle.Bold : 0) | (name.Contains("Italic") ? FontStyle.Italic : 0) | (name.Contains("Strikeout") ? FontStyle.Strikeout : 0);
      if (fs == 0) return;
      var baseFont = st.Font ?? font;
      var key = Tuple.Create(baseFont, baseFont.Style | fs);
      Font f;
      if (!styledFonts.TryGetValue(key, out f)) styledFonts[key] = f = new Font(baseFont, key.Item2);
      st.Font = f;
    }

    static readonly Dictionary<Tuple<Font, FontStyle>, Font> styledFonts = new Dictionary<Tuple<Font, FontStyle>, Font>();

    /// <summary>The rows that meet a rule: its criteria text is run as a DataView row filter
    /// (the two syntaxes agree on [Field] = 'text', &lt;&gt;, comparisons, AND/OR).</summary>
    HashSet<DataRow> RuleRows(GridFormatRule rule, DataTable table)
    {
      HashSet<DataRow> set;
      if (ruleRows.TryGetValue(rule, out set)) return set;
      set = new HashSet<DataRow>();
      string expr = null;
      if (rule.Rule is FormatConditionRuleExpression ex) expr = ex.Expression;
      else if (rule.Rule is FormatConditionRuleValue rv)
      {
        var field = (rule.Column ?? rule.ColumnApplyTo)?.FieldName;
        if (rv.Condition == FormatCondition.Expression) expr = rv.Expression;
        else if (field != null && rv.Value1 != null)
        {
          // Conditions other than the six comparisons and Expression match no row here, whereas
          // DevExpress also evaluates range conditions such as Between.
          var op = rv.Condition == FormatCondition.Equal ? "=" : rv.Condition == FormatCondition.NotEqual ? "<>" : rv.Condition == FormatCondition.Less ? "<" :
                   rv.Condition == FormatCondition.Greater ? ">" : rv.Condition == FormatCondition.GreaterOrEqual ? ">=" : rv.Condition == FormatCondition.LessOrEqual ? "<=" : null;
          if (op != null) expr = "[" + field + "] " + op + " " + (rv.Value1 is string s ? "'" + s.Replace("'", "''") + "'" : Convert.ToString(rv.Value1, CultureInfo.InvariantCulture));
        }
      }
      if (!string.IsNullOrEmpty(expr))
      {
        try { foreach (DataRowView v in new DataView(table, expr, "", DataViewRowState.CurrentRows)) set.Add(v.Row); }
        catch (Exception e) when (e is EvaluateException || e is SyntaxErrorException || e is ArgumentException) { }
      }
      ruleRows[rule] = set;
      return set;
    }

    // ---- layout -------------------------------------------------------------------------------------------------------

    /// <summary>Saves the columns' field, caption, visibility, position and width.</summary>
    public void SaveLayoutToXml(string xmlFile)
    {
      var doc = new XElement("GridLayout",
        Columns.Select(c => new XElement("Column",
          new XAttribute("FieldName", c.FieldName ?? ""), new XAttribute("Name", c.Name ?? ""), new XAttribute("Caption", c.Caption ?? ""),
          new XAttribute("Visible", c.Visible), new XAttribute("VisibleIndex", c.VisibleIndex),
          new XAttribute("Width", c.Shown != null && c.Shown.Visible ? c.Shown.Width : c.Width))));
      doc.Save(xmlFile);
    }

    /// <summary>Reads a layout written by SaveLayoutToXml back onto the columns with the same field.</summary>
    public void RestoreLayoutFromXml(string xmlFile)
    {
      var doc = XElement.Load(xmlFile);
      if (doc.Name != "GridLayout") return;
      building = true;
      try
      {
        foreach (var e in doc.Elements("Column"))
        {
          var c = Columns[(string)e.Attribute("FieldName")];
          if (c == null) continue;
          c.Caption = (string)e.Attribute("Caption");
          c.Width = (int)e.Attribute("Width");
          c.VisibleIndex = (int)e.Attribute("VisibleIndex");
          c.Visible = (bool)e.Attribute("Visible");
        }
      }
      finally { building = false; }
      BuildColumns();
    }
  }
}
