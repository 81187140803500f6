// Stand-in for DevExpress.XtraEditors.Repository (editor settings objects, "Properties" of each editor) and
// DevExpress.XtraEditors.Mask (DevExpress WinForms is not served by any registry). An item tells the editor that owns
// it when a setting changes (ReadOnly, MaxLength, PasswordChar, CharacterCasing, Buttons, Appearance), and the editor
// applies it to its WinForms base.
using System;
using System.Collections.Generic;
using System.Collections.ObjectModel;
using System.ComponentModel;
using System.Windows.Forms;
using DevExpress.Utils;
using DevExpress.XtraEditors.Controls;

namespace DevExpress.XtraEditors.Mask
{
  public enum MaskType { None, DateTime, DateTimeAdvancingCaret, Numeric, RegEx, Regular, Simple, Custom, TimeSpan, DateOnly, TimeOnly }
  public class MaskProperties
  {
    public string EditMask { get; set; }
    public MaskType MaskType { get; set; }
  }
}

namespace DevExpress.XtraEditors.Repository
{
  public enum CalendarView { Default, Classic, ClassicNew, Vista, TouchUI, Fluent }

  /// <summary>Mask settings as name/value pairs (the stand-in keeps them; it does not enforce masks).</summary>
  public class MaskSettings
  {
    readonly Dictionary<string, object> values = new Dictionary<string, object>();
    public void Set(string name, object value) { values[name] = value; }
  }

  public class RepositoryItem : Component, ISupportInitialize
  {
    /// <summary>
    /// BeginInit and EndInit do nothing in this stub, so each setting made between them raises
    /// Changed at once; DevExpress holds such updates back until EndInit.
    /// </summary>
    void ISupportInitialize.BeginInit() { }
    void ISupportInitialize.EndInit() { }
    /// <summary>Raised when a setting changes; the owning editor applies it.</summary>
    public event EventHandler Changed;
    bool readOnly; BorderStyles border;
    public RepositoryItem()
    {
      Appearance.Changed += (s, e) => OnChanged();
      AppearanceFocused.Changed += (s, e) => OnChanged();
    }
    protected internal void OnChanged() { Changed?.Invoke(this, EventArgs.Empty); }
    public string Name { get; set; }
    public bool AutoHeight { get; set; } = true;
    public AppearanceObject Appearance { get; } = new AppearanceObject();
    public AppearanceObject AppearanceFocused { get; } = new AppearanceObject();
    public BorderStyles BorderStyle { get { return border; } set { border = value; OnChanged(); } }
    public bool ReadOnly { get { return readOnly; } set { readOnly = value; OnChanged(); } }
  }

  public class RepositoryItemTextEdit : RepositoryItem
  {
    int maxLength; char passwordChar; CharacterCasing casing;
    public CharacterCasing CharacterCasing { get { return casing; } set { casing = value; OnChanged(); } }
    public int MaxLength { get { return maxLength; } set { maxLength = value; OnChanged(); } }
    public char PasswordChar { get { return passwordChar; } set { passwordChar = value; OnChanged(); } }
    public DevExpress.XtraEditors.Mask.MaskProperties Mask { get; } = new DevExpress.XtraEditors.Mask.MaskProperties();
    public MaskSettings MaskSettings { get; } = new MaskSettings();
    public FormatInfo DisplayFormat { get; } = new FormatInfo();
    public FormatInfo EditFormat { get; } = new FormatInfo();
  }

  public class RepositoryItemMemoEdit : RepositoryItemTextEdit { }

  public class RepositoryItemButtonEdit : RepositoryItemTextEdit
  {
    public RepositoryItemButtonEdit() { Buttons = new EditorButtonCollection(this); }
    public EditorButtonCollection Buttons { get; }
  }

  public class RepositoryItemPopupBase : RepositoryItemButtonEdit { }
  public class RepositoryItemCalcEdit : RepositoryItemPopupBase { }
  public class RepositoryItemComboBox : RepositoryItemPopupBase { }
  public class RepositoryItemTimeEdit : RepositoryItemButtonEdit { }

  public class RepositoryItemDateEdit : RepositoryItemPopupBase
  {
    public bool BeepOnError { get; set; }
    public RepositoryItemTimeEdit CalendarTimeProperties { get; } = new RepositoryItemTimeEdit();
    public CalendarView CalendarView { get; set; }
    public DefaultBoolean VistaDisplayMode { get; set; }
  }

  /// <summary>A lookup (value/display list) used as a grid column editor.</summary>
  public class RepositoryItemLookUpEdit : RepositoryItemPopupBase
  {
    object dataSource; string displayMember, valueMember;
    public object DataSource { get { return dataSource; } set { dataSource = value; OnChanged(); } }
    public string DisplayMember { get { return displayMember; } set { displayMember = value; OnChanged(); } }
    public string ValueMember { get { return valueMember; } set { valueMember = value; OnChanged(); } }
    public int DropDownRows { get; set; } = 7;
    /// <summary>
    /// PopulateColumns does nothing here, unlike DevExpress, where it creates the dropdown's
    /// columns from the fields of DataSource.
    /// </summary>
    public void PopulateColumns() { }
  }

  public class RepositoryItemSpinEdit : RepositoryItemButtonEdit
  {
    public EditValueChangedFiringMode EditValueChangedFiringMode { get; set; }
    public bool IsFloatValue { get; set; } = true;
    /// <summary>
    /// MaxValue and MinValue are only stored and raise no Changed; DevExpress keeps the spin
    /// editor's value inside this range.
    /// </summary>
    public decimal MaxValue { get; set; }
    public decimal MinValue { get; set; }
    public bool ValidateOnEnterKey { get; set; }
  }

  public class RepositoryItemCheckEdit : RepositoryItem
  {
    string caption;
    public string Caption { get { return caption; } set { caption = value; OnChanged(); } }
    public CheckBoxOptions CheckBoxOptions { get; } = new CheckBoxOptions();
    public HorzAlignment GlyphAlignment { get; set; }
  }

  public class RepositoryItemPictureEdit : RepositoryItem
  {
    PictureSizeMode size;
    public CameraMenuItemVisibility ShowCameraMenuItem { get; set; }
    public PictureSizeMode SizeMode { get { return size; } set { size = value; OnChanged(); } }
  }

  public class RepositoryItemRadioGroup : RepositoryItem
  {
    public RepositoryItemRadioGroup() { Items = new RadioGroupItemCollection(this); }
    public RadioGroupItemCollection Items { get; }
  }

  public class RepositoryItemCollection : Collection<RepositoryItem>
  {
    public void AddRange(params RepositoryItem[] items) { foreach (var i in items) Add(i); }
  }
}
