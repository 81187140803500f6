// Stand-in for the DevExpress.XtraEditors value editors (DevExpress WinForms is not served by any registry):
// TextEdit and its kin are TextBoxes (ButtonEdit shows its buttons inside the box and raises ButtonClick, DateEdit opens
// a calendar, CalcEdit/SpinEdit hold a Decimal), CheckEdit is a CheckBox, RadioGroup a panel of radio buttons,
// PictureEdit a PictureBox, CheckedListBoxControl a CheckedListBox. Each holds its EditValue and raises EditValueChanged.
using System;
using System.ComponentModel;
using System.Drawing;
using System.Globalization;
using System.IO;
using System.Windows.Forms;
using DevExpress.Utils;
using DevExpress.XtraEditors.Controls;
using DevExpress.XtraEditors.Repository;

namespace DevExpress.XtraEditors
{
  /// <summary>Base of the text editors: a TextBox holding an EditValue and its settings (Properties).</summary>
  public class BaseEdit : TextBox
  {
    static readonly ToolTip tips = new ToolTip();
    readonly RepositoryItem item;
    object editValue;
    bool settingText;
    string toolTip;
    Color normalBack = Color.Empty;

    public BaseEdit()
    {
      item = CreateRepositoryItem();
      item.Changed += (s, e) => ApplyProperties();
      ApplyProperties();
    }

    protected virtual RepositoryItem CreateRepositoryItem() { return new RepositoryItemTextEdit(); }
    protected RepositoryItem PropertiesItem { get { return item; } }

    public event EventHandler EditValueChanged;
    public bool EnterMoveNextControl { get; set; }
    /// <summary>
    /// Only stored here, so it never changes the editor's context menu, unlike DevExpress, where a
    /// menu manager supplies the skinned menus the editor shows.
    /// </summary>
    public object MenuManager { get; set; }

    public string ToolTip
    {
      get { return toolTip; }
      set { toolTip = value; tips.SetToolTip(this, value); }
    }

    /// <summary>The edited value; Text shows it formatted.</summary>
    public virtual object EditValue
    {
      get { return editValue; }
      set
      {
        if (value == DBNull.Value) value = null;
        bool changed = !Equals(editValue, value);
        editValue = value;
        settingText = true;
        try { base.Text = FormatValue(value); } finally { settingText = false; }
        if (changed) OnEditValueChanged(EventArgs.Empty);
      }
    }

    protected virtual string FormatValue(object value)
    {
      if (value == null) return "";
      var p = item as RepositoryItemTextEdit;
      return p != null && p.DisplayFormat.FormatType != FormatType.None ? p.DisplayFormat.Format(value) : Convert.ToString(value, CultureInfo.CurrentCulture);
    }

    /// <summary>Turns typed text into the value; false leaves the value as it was.</summary>
    protected virtual bool TryParseText(string text, out object value) { value = text; return true; }

    protected override void OnTextChanged(EventArgs e)
    {
      base.OnTextChanged(e);
      if (settingText) return;
      object v;
      if (!TryParseText(base.Text, out v)) return;
      if (!Equals(editValue, v)) { editValue = v; OnEditValueChanged(EventArgs.Empty); }
    }

    protected virtual void OnEditValueChanged(EventArgs e) { EditValueChanged?.Invoke(this, e); }

    /// <summary>Shows the value in its display form again once the user leaves the box.</summary>
    protected override void OnLeave(EventArgs e)
    {
      if (!normalBack.IsEmpty) { BackColor = normalBack; normalBack = Color.Empty; }
      base.OnLeave(e);
      if (!(editValue is string) && editValue != null) { settingText = true; try { base.Text = FormatValue(editValue); } finally { settingText = false; } }
    }

    protected override void OnEnter(EventArgs e)
    {
      var f = item.AppearanceFocused;
      if (!f.BackColor.IsEmpty && !ReadOnly) { normalBack = BackColor; BackColor = f.BackColor; }
      base.OnEnter(e);
    }

    protected override void OnKeyDown(KeyEventArgs e)
    {
      base.OnKeyDown(e);
      if (!e.Handled && EnterMoveNextControl && e.KeyCode == Keys.Enter && !Multiline)
      {
        e.Handled = true; e.SuppressKeyPress = true;
        var top = (Control)FindForm() ?? Parent;
        top?.SelectNextControl(this, true, true, true, true);
      }
    }

    /// <summary>Applies the Properties to the TextBox.</summary>
    protected virtual void ApplyProperties()
    {
      ReadOnly = item.ReadOnly;
      var p = item as RepositoryItemTextEdit;
      if (p != null)
      {
        // A MaxLength of 0 caps input at the TextBox limit of 32767 characters here, whereas in
        // DevExpress 0 means no limit at all.
        MaxLength = p.MaxLength > 0 ? p.MaxLength : 32767;
        PasswordChar = p.PasswordChar;
        CharacterCasing = p.CharacterCasing;
      }
      item.Appearance.ApplyTo(this);
      switch (item.Appearance.TextOptions.HAlignment)
      {
        case HorzAlignment.Center: TextAlign = HorizontalAlignment.Center; break;
        case HorzAlignment.Far: TextAlign = HorizontalAlignment.Right; break;
        case HorzAlignment.Near: TextAlign = HorizontalAlignment.Left; break;
      }
      switch (item.BorderStyle)
      {
        case BorderStyles.NoBorder: BorderStyle = System.Windows.Forms.BorderStyle.None; break;
        case BorderStyles.Simple: case BorderStyles.Flat: case BorderStyles.HotFlat: case BorderStyles.UltraFlat: BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle; break;
        default: BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D; break;
      }
    }
  }

  public class TextEdit : BaseEdit
  {
    protected override RepositoryItem CreateRepositoryItem() { return new RepositoryItemTextEdit(); }
    public RepositoryItemTextEdit Properties { get { return (RepositoryItemTextEdit)PropertiesItem; } }
  }

  public class MemoEdit : TextEdit
  {
    public MemoEdit() { Multiline = true; AcceptsReturn = true; ScrollBars = ScrollBars.Vertical; WordWrap = true; }
    protected override RepositoryItem CreateRepositoryItem() { return new RepositoryItemMemoEdit(); }
    public new RepositoryItemMemoEdit Properties { get { return (RepositoryItemMemoEdit)PropertiesItem; } }
  }

  /// <summary>A TextEdit with buttons drawn inside its right edge; a click raises ButtonClick with the button.</summary>
  public class ButtonEdit : TextEdit
  {
    readonly Panel strip = new Panel { Dock = DockStyle.Right, Width = 0 };

    public ButtonEdit()
    {
      strip.Cursor = Cursors.Default;
      Controls.Add(strip);
      BuildButtons();
    }

    protected override RepositoryItem CreateRepositoryItem() { return new RepositoryItemButtonEdit(); }
    public new RepositoryItemButtonEdit Properties { get { return (RepositoryItemButtonEdit)PropertiesItem; } }

    public event ButtonPressedEventHandler ButtonClick;

    protected override void ApplyProperties()
    {
      base.ApplyProperties();
      if (strip != null) BuildButtons();
    }

    void BuildButtons()
    {
      strip.SuspendLayout();
      foreach (Control c in strip.Controls) c.Dispose();
      strip.Controls.Clear();
      int w = 0;
      var buttons = Properties.Buttons;
      for (int i = buttons.Count - 1; i >= 0; i--)
      {
        var eb = buttons[i];
        if (!eb.Visible) continue;
        var b = new Button { Dock = DockStyle.Left, Width = eb.Width > 0 ? eb.Width : 18, Enabled = eb.Enabled, TabStop = false, Tag = eb,
          Margin = Padding.Empty, Padding = Padding.Empty, Font = new Font(FontFamily.GenericSansSerif, 7f) };
        var img = eb.ImageOptions.Image;
        if (img != null) b.Image = img; else b.Text = GlyphText(eb);
        if (!string.IsNullOrEmpty(eb.ToolTip)) new ToolTip().SetToolTip(b, eb.ToolTip);
        b.Click += (s, e) => PerformButtonClick((EditorButton)((Button)s).Tag);
        strip.Controls.Add(b);
        w += b.Width;
      }
      strip.Width = w;
      strip.ResumeLayout();
    }

    static string GlyphText(EditorButton eb)
    {
      if (!string.IsNullOrEmpty(eb.Caption)) return eb.Caption;
      switch (eb.Kind)
      {
        case ButtonPredefines.Combo: case ButtonPredefines.DropDown: case ButtonPredefines.Down: case ButtonPredefines.SpinDown: return "v";
        case ButtonPredefines.Up: case ButtonPredefines.SpinUp: return "^";
        case ButtonPredefines.Clear: case ButtonPredefines.Delete: case ButtonPredefines.Close: return "x";
        case ButtonPredefines.Calculator: return "=";
        case ButtonPredefines.Plus: return "+";
        case ButtonPredefines.Minus: return "-";
        case ButtonPredefines.OK: return "ok";
        case ButtonPredefines.Search: return "?";
        case ButtonPredefines.Left: case ButtonPredefines.SpinLeft: return "<";
        case ButtonPredefines.Right: case ButtonPredefines.SpinRight: return ">";
        default: return "...";
      }
    }

    /// <summary>What a click on an editor button does: popup editors open their popup first.</summary>
    public void PerformButtonClick(EditorButton button)
    {
      if (button == null || !button.Enabled) return;
      OnButtonClick(new ButtonPressedEventArgs(button));
    }

    protected virtual void OnButtonClick(ButtonPressedEventArgs e) { ButtonClick?.Invoke(this, e); }

    protected override void OnKeyDown(KeyEventArgs e)
    {
      foreach (var eb in Properties.Buttons)
        if (eb.Shortcut != null && eb.Shortcut.Key != Keys.None && eb.Shortcut.Key == e.KeyData) { e.Handled = true; PerformButtonClick(eb); return; }
      base.OnKeyDown(e);
    }
  }

  public class PopupBaseEdit : ButtonEdit { }

  /// <summary>Combo box editor; the project only sets its ReadOnly.</summary>
  public class ComboBoxEdit : PopupBaseEdit
  {
    /// <summary>
    /// No item list opens here, because a button click only raises ButtonClick through ButtonEdit,
    /// unlike DevExpress ComboBoxEdit, which shows Properties.Items in a drop-down.
    /// </summary>
    protected override RepositoryItem CreateRepositoryItem() { return new RepositoryItemComboBox(); }
    public new RepositoryItemComboBox Properties { get { return (RepositoryItemComboBox)PropertiesItem; } }
  }

  /// <summary>Date editor: EditValue is a DateTime or Nothing; the Combo button opens a calendar.</summary>
  public class DateEdit : PopupBaseEdit
  {
    protected override RepositoryItem CreateRepositoryItem() { return new RepositoryItemDateEdit(); }
    public new RepositoryItemDateEdit Properties { get { return (RepositoryItemDateEdit)PropertiesItem; } }

    /// <summary>The date; DateTime.MinValue when empty (setting MinValue or Nothing empties it).</summary>
    public DateTime DateTime
    {
      get { return EditValue is DateTime d ? d : DateTime.MinValue; }
      set { EditValue = value == DateTime.MinValue ? null : (object)value; }
    }

    public override object EditValue
    {
      get { return base.EditValue; }
      set
      {
        if (value is string s) { object v; value = TryParseText(s, out v) ? v : null; }
        base.EditValue = value;
      }
    }

    string Pattern
    {
      get
      {
        var f = Properties.DisplayFormat;
        if (f.FormatType != FormatType.None && !string.IsNullOrEmpty(f.FormatString)) return f.FormatString;
        if (!string.IsNullOrEmpty(Properties.Mask.EditMask) && Properties.Mask.EditMask.Length > 1) return Properties.Mask.EditMask;
        return "d";
      }
    }

    protected override string FormatValue(object value)
    {
      if (!(value is DateTime d)) return value == null ? "" : Convert.ToString(value, CultureInfo.CurrentCulture);
      var p = Pattern;
      return p.Contains("{") ? string.Format(CultureInfo.CurrentCulture, p, d) : d.ToString(p, CultureInfo.CurrentCulture);
    }

    protected override bool TryParseText(string text, out object value)
    {
      value = null;
      if (string.IsNullOrWhiteSpace(text)) return true;
      DateTime d;
      if (DateTime.TryParse(text, CultureInfo.CurrentCulture, DateTimeStyles.None, out d)) { value = d; return true; }
      return false;
    }

    protected override void OnButtonClick(ButtonPressedEventArgs e)
    {
      // the first button (or a drop-down one) opens the calendar
      if (e.Button.Index == 0 || e.Button.Kind == ButtonPredefines.Combo || e.Button.Kind == ButtonPredefines.DropDown) { if (!ReadOnly) ShowCalendar(); return; }
      base.OnButtonClick(e);
    }

    void ShowCalendar()
    {
      var cal = new MonthCalendar { MaxSelectionCount = 1 };
      if (EditValue is DateTime d) cal.SetDate(d);
      var host = new ToolStripControlHost(cal) { Margin = Padding.Empty, Padding = Padding.Empty };
      var drop = new ToolStripDropDown { Padding = Padding.Empty };
      drop.Items.Add(host);
      cal.DateSelected += (s, e) => { var old = DateTime; var t = e.Start.Date + (old == DateTime.MinValue ? TimeSpan.Zero : old.TimeOfDay); drop.Close(); EditValue = t; };
      drop.Show(this, new Point(0, Height));
    }
  }

  /// <summary>Decimal editor (calculator button raises ButtonClick); Value and EditValue hold a Decimal.</summary>
  public class CalcEdit : PopupBaseEdit
  {
    /// <summary>
    /// Clicking a button opens no calculator here and only raises ButtonClick, unlike DevExpress
    /// CalcEdit, whose drop-down button opens a popup calculator.
    /// </summary>
    public CalcEdit() { base.EditValue = 0m; }
    protected override RepositoryItem CreateRepositoryItem() { return new RepositoryItemCalcEdit(); }
    public new RepositoryItemCalcEdit Properties { get { return (RepositoryItemCalcEdit)PropertiesItem; } }

    public decimal Value
    {
      get { return NumericEdit.ToDecimal(EditValue); }
      set { EditValue = value; }
    }

    public override object EditValue
    {
      get { return base.EditValue; }
      set { base.EditValue = value == null || value == DBNull.Value ? (object)null : NumericEdit.ToDecimal(value); }
    }

    protected override bool TryParseText(string text, out object value) { return NumericEdit.TryParse(text, out value); }
  }

  /// <summary>Numeric editor with spin buttons (Up/Down keys change the value by one).</summary>
  public class SpinEdit : ButtonEdit
  {
    public SpinEdit() { base.EditValue = 0m; }
    protected override RepositoryItem CreateRepositoryItem() { return new RepositoryItemSpinEdit(); }
    public new RepositoryItemSpinEdit Properties { get { return (RepositoryItemSpinEdit)PropertiesItem; } }

    public decimal Value
    {
      get { return NumericEdit.ToDecimal(EditValue); }
      set { EditValue = value; }
    }

    public override object EditValue
    {
      get { return base.EditValue; }
      set { base.EditValue = value == null || value == DBNull.Value ? (object)null : Clamp(NumericEdit.ToDecimal(value)); }
    }

    decimal Clamp(decimal v)
    {
      var p = Properties;
      if (p.MaxValue > p.MinValue) v = Math.Max(p.MinValue, Math.Min(p.MaxValue, v));
      return p.IsFloatValue ? v : Math.Round(v);
    }

    protected override bool TryParseText(string text, out object value) { return NumericEdit.TryParse(text, out value); }

    protected override void OnKeyDown(KeyEventArgs e)
    {
      // The Up and Down keys and the spin buttons always step by 1 here, whereas DevExpress
      // SpinEdit steps by Properties.Increment.
      if (!ReadOnly && (e.KeyCode == Keys.Up || e.KeyCode == Keys.Down)) { Value = Value + (e.KeyCode == Keys.Up ? 1 : -1); e.Handled = true; return; }
      base.OnKeyDown(e);
    }

    protected override void OnButtonClick(ButtonPressedEventArgs e)
    {
      var k = e.Button.Kind;
      if (!ReadOnly && (k == ButtonPredefines.SpinUp || k == ButtonPredefines.Plus || k == ButtonPredefines.Up)) { Value = Value + 1; return; }
      if (!ReadOnly && (k == ButtonPredefines.SpinDown || k == ButtonPredefines.Minus || k == ButtonPredefines.Down)) { Value = Value - 1; return; }
      base.OnButtonClick(e);
    }
  }

  static class NumericEdit
  {
    internal static decimal ToDecimal(object v)
    {
      if (v == null || v == DBNull.Value) return 0m;
      if (v is string s) { object d; return TryParse(s, out d) && d != null ? (decimal)d : 0m; }
      return Convert.ToDecimal(v, CultureInfo.CurrentCulture);
    }

    internal static bool TryParse(string text, out object value)
    {
      value = null;
      if (string.IsNullOrWhiteSpace(text)) { value = 0m; return true; }
      var c = CultureInfo.CurrentCulture;
      decimal d;
      var t = text.Replace(c.NumberFormat.CurrencySymbol, "").Replace("%", "").Trim();
      if (decimal.TryParse(t, NumberStyles.Any, c, out d)) { value = d; return true; }
      return false;
    }
  }

  /// <summary>Check box editor: EditValue is the Boolean Checked; Properties.Caption is its text.</summary>
  public class CheckEdit : CheckBox
  {
    public CheckEdit()
    {
      Properties = new RepositoryItemCheckEdit();
      Properties.Changed += (s, e) => { Text = Properties.Caption; AutoCheck = !Properties.ReadOnly; Properties.Appearance.ApplyTo(this); };
      Text = "";
      AutoSize = false;
    }
    public RepositoryItemCheckEdit Properties { get; }
    public event EventHandler EditValueChanged;
    public object EditValue
    {
      get { return Checked; }
      // Reading EditValue back always gives the Boolean Checked here, unlike DevExpress CheckEdit,
      // where EditValue holds the ValueChecked or ValueUnchecked object.
      set { Checked = value != null && value != DBNull.Value && Convert.ToBoolean(value, CultureInfo.InvariantCulture); }
    }
    protected override void OnCheckedChanged(EventArgs e) { base.OnCheckedChanged(e); EditValueChanged?.Invoke(this, e); }
  }

  /// <summary>A group of radio buttons built from Properties.Items; EditValue is the selected item's Value.</summary>
  public class RadioGroup : Panel
  {
    int selected = -1;
    bool building;
    object wanted;   // an EditValue set before the items that hold it
    public RadioGroup()
    {
      Properties = new RepositoryItemRadioGroup();
      Properties.Changed += (s, e) =>
      {
        Properties.Appearance.ApplyTo(this);
        BorderStyle = Properties.BorderStyle == BorderStyles.NoBorder ? System.Windows.Forms.BorderStyle.None : System.Windows.Forms.BorderStyle.FixedSingle;
        Build();
      };
      BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
    }
    public RepositoryItemRadioGroup Properties { get; }
    public bool EnterMoveNextControl { get; set; }
    /// <summary>The chosen item's caption ("" with none chosen).</summary>
    public override string Text { get { return selected >= 0 && selected < Properties.Items.Count ? Properties.Items[selected].Description : ""; } }
    public event EventHandler SelectedIndexChanged;
    public event EventHandler EditValueChanged;

    public int SelectedIndex
    {
      get { return selected; }
      set
      {
        if (value < -1 || value >= Properties.Items.Count) value = -1;
        if (selected == value) return;
        selected = value;
        building = true;
        for (int i = 0; i < Controls.Count; i++) ((RadioButton)Controls[i]).Checked = i == selected;
        building = false;
        SelectedIndexChanged?.Invoke(this, EventArgs.Empty);
        EditValueChanged?.Invoke(this, EventArgs.Empty);
      }
    }

    public object EditValue
    {
      get { return selected >= 0 && selected < Properties.Items.Count ? Properties.Items[selected].Value : null; }
      set
      {
        wanted = value;
        int idx = -1;
        for (int i = 0; i < Properties.Items.Count; i++)
          if (Equals(Properties.Items[i].Value, value) || (value != null && Properties.Items[i].Value != null && Convert.ToString(Properties.Items[i].Value) == Convert.ToString(value))) { idx = i; break; }
        SelectedIndex = idx;
      }
    }

    void Build()
    {
      building = true;
      Controls.Clear();
      var items = Properties.Items;
      for (int i = 0; i < items.Count; i++)
      {
        var rb = new RadioButton { Text = items[i].Description, Tag = i, AutoSize = false, Checked = i == selected };
        rb.CheckedChanged += (s, e) => { var r = (RadioButton)s; if (!building && r.Checked) SelectedIndex = (int)r.Tag; };
        Controls.Add(rb);
      }
      building = false;
      LayoutItems();
      if (selected < 0 && wanted != null) EditValue = wanted;
    }

    protected override void OnResize(EventArgs e) { base.OnResize(e); LayoutItems(); }

    void LayoutItems()
    {
      int n = Controls.Count;
      if (n == 0) return;
      var r = ClientRectangle;
      bool horizontal = r.Width >= r.Height * 2;
      for (int i = 0; i < n; i++)
      {
        var c = Controls[i];
        if (horizontal) c.Bounds = new Rectangle(r.X + i * r.Width / n + 2, r.Y, r.Width / n - 2, r.Height);
        else c.Bounds = new Rectangle(r.X + 2, r.Y + i * r.Height / n, r.Width - 4, r.Height / n);
      }
    }
  }

  /// <summary>Picture editor: EditValue takes an Image or the bytes of one.</summary>
  public class PictureEdit : PictureBox
  {
    object value;
    public PictureEdit()
    {
      Properties = new RepositoryItemPictureEdit();
      Properties.Changed += (s, e) => ApplySizeMode();
      ApplySizeMode();
    }
    public RepositoryItemPictureEdit Properties { get; }
    public event EventHandler EditValueChanged;
    public object EditValue
    {
      get { return value; }
      set
      {
        this.value = value;
        if (value is Image img) Image = img;
        else if (value is byte[] b && b.Length > 0) { try { Image = Image.FromStream(new MemoryStream(b)); } catch (ArgumentException) { Image = null; } }
        else Image = null;
        EditValueChanged?.Invoke(this, EventArgs.Empty);
      }
    }
    void ApplySizeMode()
    {
      switch (Properties.SizeMode)
      {
        // StretchHorizontal and StretchVertical stretch the image both ways here, whereas
        // DevExpress stretches it along that one axis only.
        case PictureSizeMode.Stretch: case PictureSizeMode.StretchHorizontal: case PictureSizeMode.StretchVertical: SizeMode = PictureBoxSizeMode.StretchImage; break;
        // Squeeze maps to Zoom here, so small images are enlarged too, whereas DevExpress Squeeze
        // shows an image that fits at its own size and shrinks only larger ones.
        case PictureSizeMode.Zoom: case PictureSizeMode.Squeeze: SizeMode = PictureBoxSizeMode.Zoom; break;
        default: SizeMode = PictureBoxSizeMode.Normal; break;
      }
    }
  }

  /// <summary>Checked list bound through DataSource/DisplayMember/ValueMember.</summary>
  public class CheckedListBoxControl : CheckedListBox, ISupportInitialize
  {
    void ISupportInitialize.BeginInit() { }
    void ISupportInitialize.EndInit() { }
    public CheckedListBoxControl() { CheckOnClick = true; }
    public int ItemCount { get { return Items.Count; } }
    /// <summary>The ValueMember value of the item at index.</summary>
    public object GetItemValue(int index)
    {
      var item = Items[index];
      return string.IsNullOrEmpty(ValueMember) ? item : FilterItemOnProperty(item, ValueMember);
    }
  }
}
