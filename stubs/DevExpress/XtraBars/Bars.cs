// Stand-in for DevExpress.XtraBars (bar items, bar manager, popup menus, tab pane, alerts; DevExpress WinForms is not
// served by any registry). A BarItem is a component that shows as a ToolStrip item wherever it is linked (ribbon
// groups, popup menus) and raises ItemClick when clicked; Caption, Enabled, Visibility and images follow the item.
using System;
using System.Collections.Generic;
using System.Collections.ObjectModel;
using System.ComponentModel;
using System.Drawing;
using System.Linq;
using System.Windows.Forms;
using DevExpress.Utils;
using DevExpress.XtraEditors;
using DevExpress.XtraBars.Ribbon;

namespace DevExpress.XtraBars
{
  public enum BarItemPaintStyle { Standard, Caption, CaptionInMenu, CaptionGlyph }
  public enum BarItemVisibility { Always, Never, OnlyInCustomizing, OnlyInRuntime }
  public enum BarLinkUserDefines { None, Caption, Glyph, PaintStyle, Width, KeyTip, UserPaintStyle }

  public class BarItemImageOptions : BaseImageOptions
  {
    Image large;
    public bool AllowGlyphSkinning { get; set; }
    public int ImageIndex { get; set; } = -1;
    public Image LargeImage { get { return large; } set { large = value; OnChanged(); } }
    public int LargeImageIndex { get; set; } = -1;
    /// <summary>
    /// ImageIndex, LargeImageIndex and SvgImage are only stored: Apply shows just Image and
    /// LargeImage, so an item that has only an index or an SVG shows no picture in this stub, while
    /// DevExpress draws it.
    /// </summary>
    public DevExpress.Utils.Svg.SvgImage SvgImage { get; set; }
  }

  public delegate void ItemClickEventHandler(object sender, ItemClickEventArgs e);
  public class ItemClickEventArgs : EventArgs
  {
    public ItemClickEventArgs(BarItem item, BarItemLink link) { Item = item; Link = link; }
    public BarItem Item { get; }
    public BarItemLink Link { get; }
  }

  /// <summary>A command shown on ribbons and menus.</summary>
  public class BarItem : Component
  {
    string caption;
    bool enabled = true;
    BarItemVisibility visibility;
    readonly List<ToolStripItem> shown = new List<ToolStripItem>();

    public BarItem() { ImageOptions.Changed += (s, e) => Refresh(); }

    public int Id { get; set; }
    public string Name { get; set; }
    public string Caption { get { return caption; } set { caption = value; Refresh(); } }
    public bool Enabled { get { return enabled; } set { enabled = value; Refresh(); } }
    public BarItemVisibility Visibility { get { return visibility; } set { visibility = value; Refresh(); } }
    public string Description { get; set; }
    public string Hint { get; set; }
    public Guid CategoryGuid { get; set; }
    public SuperToolTip SuperTip { get; set; }
    public RibbonItemStyles RibbonStyle { get; set; }
    public BarItemPaintStyle PaintStyle { get; set; }
    public BarItemImageOptions ImageOptions { get; } = new BarItemImageOptions();

    public event ItemClickEventHandler ItemClick;

    protected virtual void OnItemClick(BarItemLink link) { ItemClick?.Invoke(this, new ItemClickEventArgs(this, link)); }

    /// <summary>Makes the ToolStrip item that shows this item in a ribbon group or menu.</summary>
    internal virtual ToolStripItem CreateToolStripItem(BarItemLink link, bool large)
    {
      var b = new ToolStripButton();
      b.Click += (s, e) => OnItemClick(link);
      return Track(b, large);
    }

    protected ToolStripItem Track(ToolStripItem t, bool large)
    {
      t.Tag = large;
      shown.Add(t);
      t.Disposed += (s, e) => shown.Remove(t);
      Apply(t);
      return t;
    }

    void Refresh() { foreach (var t in shown.ToArray()) Apply(t); }

    void Apply(ToolStripItem t)
    {
      bool large = t.Tag is bool l && l;
      t.Text = caption ?? "";
      t.Enabled = enabled;
      t.Visible = visibility != BarItemVisibility.Never && visibility != BarItemVisibility.OnlyInCustomizing;
      t.Image = large ? ImageOptions.LargeImage ?? ImageOptions.Image : ImageOptions.Image ?? ImageOptions.LargeImage;
      t.ToolTipText = SuperTip?.ToString() is string tip && tip.Length > 0 ? tip : Hint ?? caption;
      if (t.Image == null) t.DisplayStyle = ToolStripItemDisplayStyle.Text;
      else
      {
        t.DisplayStyle = PaintStyle == BarItemPaintStyle.Caption ? ToolStripItemDisplayStyle.Text : ToolStripItemDisplayStyle.ImageAndText;
        t.ImageScaling = ToolStripItemImageScaling.None;
        t.TextImageRelation = large ? TextImageRelation.ImageAboveText : TextImageRelation.ImageBeforeText;
      }
    }
  }

  public class BarButtonItem : BarItem { }

  /// <summary>A caption shown as a label.</summary>
  public class BarStaticItem : BarItem
  {
    internal override ToolStripItem CreateToolStripItem(BarItemLink link, bool large) { return Track(new ToolStripLabel(), large); }
  }

  /// <summary>
  /// Shown here as a plain button that raises ItemClick, with no links of its own and no drop-down,
  /// whereas a DevExpress BarSubItem opens a submenu of its links.
  /// </summary>
  public class BarSubItem : BarItem { }

  /// <summary>An editor (RepositoryItem) placed on a bar: a combo box for a lookup (DataSource, DisplayMember,
  /// ValueMember), else a text box. EditValue is the chosen value; EditValueChanged tells of a change.</summary>
  public class BarEditItem : BarItem
  {
    object editValue;
    readonly List<ToolStripItem> editors = new List<ToolStripItem>();
    bool syncing;

    public DevExpress.XtraEditors.Repository.RepositoryItem Edit { get; set; }
    public int EditWidth { get; set; }
    public event EventHandler EditValueChanged;

    public object EditValue
    {
      get { return editValue; }
      set
      {
        if (value == DBNull.Value) value = null;
        if (Equals(editValue, value)) return;
        editValue = value;
        Sync();
        EditValueChanged?.Invoke(this, EventArgs.Empty);
      }
    }

    void Sync()
    {
      syncing = true;
      try
      {
        foreach (var t in editors)
        {
          if (t is ToolStripComboBox cb)
          {
            if (editValue == null) cb.ComboBox.SelectedIndex = -1;
            else if (!string.IsNullOrEmpty(cb.ComboBox.ValueMember)) cb.ComboBox.SelectedValue = editValue;
            else cb.Text = Convert.ToString(editValue);
          }
          else t.Text = Convert.ToString(editValue);
        }
      }
      finally { syncing = false; }
    }

    internal override ToolStripItem CreateToolStripItem(BarItemLink link, bool large)
    {
      int w = EditWidth > 0 ? EditWidth : 100;
      ToolStripItem t;
      var lookup = Edit as DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit;
      if (lookup != null)
      {
        var cb = new ToolStripComboBox { DropDownStyle = ComboBoxStyle.DropDownList, AutoSize = false, Width = w };
        cb.ComboBox.BindingContext = new BindingContext();
        EventHandler bind = (s, e) =>
        {
          syncing = true;
          try
          {
            cb.ComboBox.DataSource = null;
            cb.ComboBox.DisplayMember = lookup.DisplayMember ?? "";
            cb.ComboBox.ValueMember = lookup.ValueMember ?? "";
            cb.ComboBox.DataSource = lookup.DataSource;
            cb.ComboBox.SelectedIndex = -1;
          }
          finally { syncing = false; }
          Sync();
        };
        bind(null, EventArgs.Empty);
        lookup.Changed += bind;
        cb.Disposed += (s, e) => lookup.Changed -= bind;
        cb.ComboBox.SelectedIndexChanged += (s, e) =>
        {
          if (syncing) return;
          var c = cb.ComboBox;
          // only the user's choice sets the value; a move of the bound list's position shows the value again
          if (!c.Focused && !c.DroppedDown) { Sync(); return; }
          EditValue = c.SelectedIndex < 0 ? null : string.IsNullOrEmpty(c.ValueMember) ? c.SelectedItem : c.SelectedValue;
        };
        t = cb;
      }
      else
      {
        var tb = new ToolStripTextBox { Width = w };
        tb.TextChanged += (s, e) => { if (!syncing) EditValue = tb.Text; };
        t = tb;
      }
      t.ToolTipText = Caption;
      editors.Add(t);
      t.Disposed += (s, e) => editors.Remove(t);
      Sync();
      return t;
    }
  }

  /// <summary>The skin gallery: the stand-in has one look, so it shows as a plain item.</summary>
  public class SkinRibbonGalleryBarItem : BarItem
  {
    public RibbonGallery Gallery { get; } = new RibbonGallery();
  }

  public class RibbonGallery
  {
    public bool AllowHoverImages { get; set; }
    public int ColumnCount { get; set; }
    public bool FixedHoverImageSize { get; set; }
    public Size ImageSize { get; set; }
    public DevExpress.XtraBars.Ribbon.Gallery.ItemCheckMode ItemCheckMode { get; set; }
    public DevExpress.Utils.Drawing.ImageLayoutMode ItemImageLayout { get; set; }
    public Locations ItemImageLocation { get; set; }
    public DevExpress.Skins.SkinPaddingEdges ItemImagePadding { get; set; }
  }

  /// <summary>An item placed in a group, menu or toolbar.</summary>
  public class BarItemLink
  {
    public BarItemLink(BarItem item) { Item = item; }
    public BarItem Item { get; }
  }

  public class BarItemLinkCollection : Collection<BarItemLink>
  {
    internal event EventHandler Changed;
    public BarItemLink Add(BarItem item) { var l = new BarItemLink(item); Add(l); return l; }
    protected override void InsertItem(int index, BarItemLink item) { base.InsertItem(index, item); Changed?.Invoke(this, EventArgs.Empty); }
    protected override void RemoveItem(int index) { base.RemoveItem(index); Changed?.Invoke(this, EventArgs.Empty); }
    protected override void ClearItems() { base.ClearItems(); Changed?.Invoke(this, EventArgs.Empty); }
  }

  public class BarItems : Collection<BarItem>
  {
    public void AddRange(params BarItem[] items) { foreach (var i in items) Add(i); }
  }

  public class BarDockControl : Control
  {
    public BarManager Manager { get; set; }
  }

  public class BarDockControls : Collection<BarDockControl> { }

  /// <summary>Holds bar items for a form; the project's forms use it only to own their popup menus' items.</summary>
  public class BarManager : Component, ISupportInitialize
  {
    public BarManager() { }
    public BarManager(IContainer container) { container?.Add(this); }
    void ISupportInitialize.BeginInit() { }
    void ISupportInitialize.EndInit() { }
    public BarDockControls DockControls { get; } = new BarDockControls();
    public Control Form { get; set; }
    public BarItems Items { get; } = new BarItems();
    public int MaxItemId { get; set; }
  }

  public class LinkPersistInfo
  {
    public LinkPersistInfo(BarItem item) { Item = item; }
    /// <summary>
    /// userDefines is ignored in this stub, and PaintStyle is kept but not read when a popup menu
    /// is built; DevExpress keeps the user defines on the link and applies that paint style when
    /// they include it.
    /// </summary>
    public LinkPersistInfo(BarLinkUserDefines userDefines, BarItem item, BarItemPaintStyle paintStyle) { Item = item; PaintStyle = paintStyle; }
    public BarItem Item { get; }
    public BarItemPaintStyle PaintStyle { get; }
  }

  public class LinksInfo : Collection<LinkPersistInfo>
  {
    public void AddRange(params LinkPersistInfo[] items) { foreach (var i in items) Add(i); }
  }

  /// <summary>A context menu of bar items (LinksPersistInfo), shown as a ContextMenuStrip.</summary>
  public class PopupMenu : Component, ISupportInitialize, IDXDropDownControl
  {
    public PopupMenu() { }
    public PopupMenu(IContainer container) { container?.Add(this); }
    void ISupportInitialize.BeginInit() { }
    void ISupportInitialize.EndInit() { }
    public LinksInfo LinksPersistInfo { get; } = new LinksInfo();
    public BarManager Manager { get; set; }
    public string Name { get; set; }

    public void ShowPopup(Control owner, Point location)
    {
      var m = new ContextMenuStrip();
      foreach (var l in LinksPersistInfo) if (l.Item != null) m.Items.Add(l.Item.CreateToolStripItem(new BarItemLink(l.Item), false));
      m.Closed += (s, e) => owner.BeginInvoke((Action)m.Dispose);
      m.Show(owner, location);
    }
  }

  /// <summary>A panel a menu may show; kept hidden.</summary>
  public class PopupControlContainer : Panel, ISupportInitialize
  {
    public PopupControlContainer() { Visible = false; }
    public PopupControlContainer(IContainer container) : this() { }
    void ISupportInitialize.BeginInit() { }
    void ISupportInitialize.EndInit() { }
    public AppearanceObject Appearance { get; } = new AppearanceObject();
    public new DevExpress.XtraEditors.Controls.BorderStyles BorderStyle { get; set; }
    public RibbonControl Ribbon { get; set; }
  }
}

namespace DevExpress.XtraBars.Alerter
{
  public enum AlertFormControlBoxPosition { Top, Right }
  public enum AlertFormShowingEffect { FadeIn, SlideHorizontal, SlideVertical, MoveHorizontal, MoveVertical }

  public class AlertButton
  {
    public string Hint { get; set; }
    public BaseImageOptions ImageOptions { get; } = new BaseImageOptions();
    public string Name { get; set; }
  }

  public class AlertButtonCollection : Collection<AlertButton> { }

  public class AlertButtonClickEventArgs : EventArgs
  {
    public AlertButtonClickEventArgs(AlertButton button) { Button = button; }
    public AlertButton Button { get; }
    public string ButtonName { get { return Button?.Name; } }
  }

  public delegate void AlertButtonClickEventHandler(object sender, AlertButtonClickEventArgs e);

  /// <summary>Alert window: Show opens a small window with the caption, the text and the alert buttons
  /// (by hint), closed after AutoFormDelay; a button raises ButtonClick.</summary>
  public class AlertControl : Component
  {
    public AlertControl() { }
    public AlertControl(IContainer container) { container?.Add(this); }
    public event AlertButtonClickEventHandler ButtonClick;
    public void RaiseButtonClick(AlertButton button) { ButtonClick?.Invoke(this, new AlertButtonClickEventArgs(button)); }
    public Form Show(Form owner, string caption, string text)
    {
      // The window has the default look: AppearanceCaption, AppearanceText, FormShowingEffect,
      // ControlBoxPosition and ShowPinButton are not read here, while DevExpress styles its alert
      // window with them and shows it with the chosen effect.
      var f = new Form { Text = caption, Width = 360, Height = 150, FormBorderStyle = FormBorderStyle.FixedToolWindow, StartPosition = FormStartPosition.Manual, TopMost = true, ShowInTaskbar = false };
      var screen = Screen.PrimaryScreen.WorkingArea;
      f.Location = new Point(screen.Right - f.Width - 10, screen.Bottom - f.Height - 10);
      f.Controls.Add(new Label { Text = text, Dock = DockStyle.Fill, Padding = new Padding(8) });
      var bar = new FlowLayoutPanel { Dock = DockStyle.Bottom, Height = 32 };
      foreach (var b in Buttons)
      {
        var btn = new Button { Text = b.Hint ?? b.Name, AutoSize = true, Tag = b };
        btn.Click += (s, e) => { RaiseButtonClick((AlertButton)((Button)s).Tag); f.Close(); };
        bar.Controls.Add(btn);
      }
      f.Controls.Add(bar);
      var timer = new Timer { Interval = AutoFormDelay };
      timer.Tick += (s, e) => { timer.Dispose(); f.Close(); };
      f.FormClosed += (s, e) => timer.Dispose();
      timer.Start();
      f.Show(owner);
      return f;
    }
    public bool AllowHotTrack { get; set; }
    public AppearanceObject AppearanceCaption { get; } = new AppearanceObject();
    public AppearanceObject AppearanceText { get; } = new AppearanceObject();
    public int AutoFormDelay { get; set; } = 7000;
    public AlertButtonCollection Buttons { get; } = new AlertButtonCollection();
    public AlertFormControlBoxPosition ControlBoxPosition { get; set; }
    public AlertFormShowingEffect FormShowingEffect { get; set; }
    public bool ShowPinButton { get; set; }
    public bool ShowToolTips { get; set; }
  }
}

namespace DevExpress.XtraBars.Navigation
{
  public enum ItemShowMode { Default, Image, Text, ImageAndText, ImageOrText }

  public class NavigationPageProperties
  {
    public ItemShowMode ShowMode { get; set; }
  }

  public class NavigationPageBase : TabPage
  {
    public NavigationPageProperties Properties { get; } = new NavigationPageProperties();
  }

  /// <summary>A tab page whose Caption is the tab text.</summary>
  public class TabNavigationPage : NavigationPageBase
  {
    public string Caption { get { return Text; } set { Text = value; } }
    public BaseImageOptions ImageOptions { get; } = new BaseImageOptions();
    public ItemShowMode ItemShowMode { get; set; }
  }

  public class NavigationPageCollection
  {
    readonly TabPane pane;
    public NavigationPageCollection(TabPane pane) { this.pane = pane; }
    /// <summary>Puts the pages (already among the pane's controls or not) in this order.</summary>
    public void AddRange(params NavigationPageBase[] pages)
    {
      foreach (var p in pages) if (pane.TabPages.Contains(p)) pane.TabPages.Remove(p);
      pane.TabPages.AddRange(pages);
    }
    public int Count { get { return pane.TabPages.Count; } }
    public NavigationPageBase this[int index] { get { return (NavigationPageBase)pane.TabPages[index]; } }
  }

  /// <summary>
  /// Built on a WinForms TabControl in this stub; TransitionType, RegularSize and the ShowMode
  /// settings are only stored, so page changes are not animated and tabs are not laid out as in
  /// DevExpress.
  /// </summary>
  public class TabPane : TabControl, ISupportInitialize
  {
    public TabPane() { Pages = new NavigationPageCollection(this); }
    void ISupportInitialize.BeginInit() { }
    void ISupportInitialize.EndInit() { }
    public NavigationPageProperties PageProperties { get; } = new NavigationPageProperties();
    public NavigationPageCollection Pages { get; }
    public Size RegularSize { get; set; }
    public NavigationPageBase SelectedPage { get { return (NavigationPageBase)SelectedTab; } set { SelectedTab = value; } }
    public int SelectedPageIndex { get { return SelectedIndex; } set { SelectedIndex = value; } }
    public DevExpress.Utils.Animation.Transitions TransitionType { get; set; }
  }
}
