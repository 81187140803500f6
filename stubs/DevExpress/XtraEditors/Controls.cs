// Stand-in for DevExpress.XtraEditors.Controls (editor buttons, radio items, enums and event arguments; DevExpress
// WinForms is not served by any registry). Only the members the project uses.
using System;
using System.Collections.ObjectModel;
using DevExpress.Utils;
using DevExpress.XtraEditors.Repository;

namespace DevExpress.XtraEditors.Controls
{
  public enum BorderStyles { Default, NoBorder, Simple, Flat, HotFlat, UltraFlat, Style3D, Office2003 }
  public enum ButtonPredefines { Glyph, Ellipsis, Combo, Calculator, Clear, Delete, OK, Close, Plus, Minus, Left, Right, Up, Down, Undo, Redo, Search, DropDown, SpinUp, SpinDown, SpinLeft, SpinRight, Separator }
  public enum CameraMenuItemVisibility { Auto, Always, Never }
  public enum CheckBoxStyle { Default, Custom, Radio, SvgCheckBox1, SvgRadio1, SvgRadio2, SvgToggle1, SvgStar1, SvgStar2, SvgHeart1, SvgSwitch1, SvgSwitch2, SvgFlag1, SvgFlag2, SvgLock1, SvgThumb1, SvgEye1 }
  public enum EditValueChangedFiringMode { Default, Buffered }
  public enum PictureSizeMode { Clip, Stretch, Zoom, StretchHorizontal, StretchVertical, Squeeze }

  public class CheckBoxOptions
  {
    public CheckBoxStyle Style { get; set; }
  }

  public class ImageUriOptions
  {
    public string Uri { get; set; }
  }

  public class EditorButton
  {
    bool enabled = true, visible = true;
    internal RepositoryItem Owner;
    public EditorButton() : this(ButtonPredefines.Ellipsis) { }
    public EditorButton(ButtonPredefines kind) { Kind = kind; }
    public EditorButton(ButtonPredefines kind, string caption, int width, bool enabled, bool visible, bool isLeft,
      EditorButtonImageOptions imageOptions, KeyShortcut shortcut, SerializableAppearanceObject appearance,
      SerializableAppearanceObject appearanceHovered, SerializableAppearanceObject appearancePressed,
      SerializableAppearanceObject appearanceDisabled, string toolTip, object tag, object superTip, ToolTipAnchor toolTipAnchor)
    {
      // The appearance, superTip and toolTipAnchor arguments are dropped here, unlike DevExpress,
      // which applies them to the button's look and tooltip.
      Kind = kind; Caption = caption; Width = width; this.enabled = enabled; this.visible = visible; IsLeft = isLeft;
      if (imageOptions != null) ImageOptions = imageOptions;
      Shortcut = shortcut; ToolTip = toolTip; Tag = tag;
    }
    public ButtonPredefines Kind { get; set; }
    public string Caption { get; set; }
    public int Width { get; set; } = -1;
    public bool IsLeft { get; set; }
    public KeyShortcut Shortcut { get; set; }
    public string ToolTip { get; set; }
    public object Tag { get; set; }
    public EditorButtonImageOptions ImageOptions { get; private set; } = new EditorButtonImageOptions();
    public bool Enabled { get { return enabled; } set { enabled = value; Owner?.OnChanged(); } }
    public bool Visible { get { return visible; } set { visible = value; Owner?.OnChanged(); } }
    /// <summary>Position of the button in its editor's Buttons.</summary>
    public int Index { get { var b = (Owner as RepositoryItemButtonEdit)?.Buttons; return b == null ? -1 : b.IndexOf(this); } }
  }

  public class EditorButtonImageOptions : SimpleButtonImageOptions { }

  public class EditorButtonCollection : Collection<EditorButton>
  {
    readonly RepositoryItem owner;
    public EditorButtonCollection(RepositoryItem owner) { this.owner = owner; }
    public void AddRange(params EditorButton[] buttons) { foreach (var b in buttons) Add(b); }
    protected override void InsertItem(int index, EditorButton item) { item.Owner = owner; base.InsertItem(index, item); owner?.OnChanged(); }
    protected override void SetItem(int index, EditorButton item) { item.Owner = owner; base.SetItem(index, item); owner?.OnChanged(); }
    protected override void RemoveItem(int index) { base.RemoveItem(index); owner?.OnChanged(); }
    protected override void ClearItems() { base.ClearItems(); owner?.OnChanged(); }
  }

  public delegate void ButtonPressedEventHandler(object sender, ButtonPressedEventArgs e);
  public class ButtonPressedEventArgs : EventArgs
  {
    public ButtonPressedEventArgs(EditorButton button) { Button = button; }
    public EditorButton Button { get; }
  }

  public class RadioGroupItem
  {
    public RadioGroupItem() { }
    public RadioGroupItem(object value, string description) { Value = value; Description = description; }
    public object Value { get; set; }
    public string Description { get; set; }
  }

  public class RadioGroupItemCollection : Collection<RadioGroupItem>
  {
    readonly RepositoryItem owner;
    public RadioGroupItemCollection(RepositoryItem owner) { this.owner = owner; }
    public void AddRange(params RadioGroupItem[] items) { foreach (var i in items) Add(i); }
    /// <summary>
    /// Only adding and clearing notify the owner here, so removing or replacing an item leaves a
    /// RadioGroup showing its old buttons, whereas DevExpress refreshes the group on any change to
    /// its items.
    /// </summary>
    protected override void InsertItem(int index, RadioGroupItem item) { base.InsertItem(index, item); owner?.OnChanged(); }
    protected override void ClearItems() { base.ClearItems(); owner?.OnChanged(); }
  }
}
