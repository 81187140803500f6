// Stand-in for DevExpress.XtraBars.Ribbon (RibbonForm, RibbonControl, pages, groups, status bar; DevExpress WinForms
// is not served by any registry). The ribbon is a TabControl docked at the top of its form: one tab per visible page,
// each holding a ToolStrip with the page's visible groups (separated) and their items; the page-header and quick
// toolbar and caption-bar links sit in a strip above the tabs. Items raise ItemClick.
using System;
using System.Collections.Generic;
using System.Collections.ObjectModel;
using System.ComponentModel;
using System.Drawing;
using System.Linq;
using System.Windows.Forms;
using DevExpress.Utils;
using DevExpress.XtraEditors;

namespace DevExpress.XtraBars.Ribbon
{
  public enum RibbonControlStyle { Default, Office2007, Office2010, Office2013, MacOffice, TabletOffice, Office2019, OfficeUniversal }
  public enum RibbonItemStyles { Default = 0, Large = 1, SmallWithText = 2, SmallWithoutText = 4, All = 7 }

  public class RibbonForm : XtraForm
  {
    public Color ActiveGlowColor { get; set; }
    public DefaultBoolean AllowFormGlass { get; set; }
    public ImageLayout BackgroundImageLayoutStore { get { return BackgroundImageLayout; } set { BackgroundImageLayout = value; } }
    public Image BackgroundImageStore { get { return BackgroundImage; } set { BackgroundImage = value; } }
    /// <summary>
    /// Only stored in this stub: the ribbon is a control docked at the top of the form, not drawn
    /// into the title bar as DevExpress does with a RibbonForm's ribbon.
    /// </summary>
    public RibbonControl Ribbon { get; set; }
    public RibbonStatusBar StatusBar { get; set; }
  }

  public class RibbonPageGroup : Component
  {
    string text; bool visible = true;
    internal event EventHandler Changed;
    public RibbonPageGroup() { ItemLinks.Changed += (s, e) => Changed?.Invoke(this, e); }
    public string Name { get; set; }
    /// <summary>
    /// The group caption is not drawn in this stub, where groups show only as runs of items between
    /// separators; a DevExpress ribbon shows it under the group.
    /// </summary>
    public string Text { get { return text; } set { text = value; Changed?.Invoke(this, EventArgs.Empty); } }
    public bool Visible { get { return visible; } set { visible = value; Changed?.Invoke(this, EventArgs.Empty); } }
    public bool AllowTextClipping { get; set; }
    public DefaultBoolean CaptionButtonVisible { get; set; }
    public BarItemImageOptions ImageOptions { get; } = new BarItemImageOptions();
    public BarItemLinkCollection ItemLinks { get; } = new BarItemLinkCollection();
  }

  public class RibbonPageGroupCollection : Collection<RibbonPageGroup>
  {
    internal event EventHandler Changed;
    public void AddRange(params RibbonPageGroup[] groups) { foreach (var g in groups) Add(g); }
    /// <summary>
    /// Only insertion raises Changed here: removing or clearing groups does not rebuild the ribbon,
    /// while DevExpress updates it.
    /// </summary>
    protected override void InsertItem(int index, RibbonPageGroup item) { item.Changed += (s, e) => Changed?.Invoke(this, e); base.InsertItem(index, item); Changed?.Invoke(this, EventArgs.Empty); }
  }

  public class RibbonPage : Component
  {
    string text; bool visible = true;
    internal event EventHandler Changed;
    public RibbonPage() { Groups.Changed += (s, e) => Changed?.Invoke(this, e); }
    public string Name { get; set; }
    public string Text { get { return text; } set { text = value; Changed?.Invoke(this, EventArgs.Empty); } }
    public bool Visible { get { return visible; } set { visible = value; Changed?.Invoke(this, EventArgs.Empty); } }
    public RibbonPageGroupCollection Groups { get; } = new RibbonPageGroupCollection();
  }

  public class RibbonPageCollection : Collection<RibbonPage>
  {
    internal event EventHandler Changed;
    public void AddRange(params RibbonPage[] pages) { foreach (var p in pages) Add(p); }
    /// <summary>
    /// As with groups, removing or clearing pages raises no Changed here, so the tabs stay as they
    /// were until the next rebuild.
    /// </summary>
    protected override void InsertItem(int index, RibbonPage item) { item.Changed += (s, e) => Changed?.Invoke(this, e); base.InsertItem(index, item); Changed?.Invoke(this, EventArgs.Empty); }
  }

  public class RibbonPageCategoryAppearance : AppearanceObject { }

  /// <summary>A group of contextual pages; its pages show after the ribbon's own.</summary>
  public class RibbonPageCategory : Component
  {
    public string Name { get; set; }
    public string Text { get; set; }
    /// <summary>
    /// Setting Visible raises no change here, and the ribbon does not listen to categories, so the
    /// tabs follow it only at the next rebuild; DevExpress shows or hides the contextual pages at
    /// once.
    /// </summary>
    public bool Visible { get; set; } = true;
    public RibbonPageCategoryAppearance Appearance { get; } = new RibbonPageCategoryAppearance();
    public RibbonPageCollection Pages { get; } = new RibbonPageCollection();
  }

  public class RibbonPageCategoryCollection : Collection<RibbonPageCategory>
  {
    public void AddRange(params RibbonPageCategory[] items) { foreach (var i in items) Add(i); }
  }

  public class RibbonQuickAccessToolbar
  {
    public bool ShowCustomizeItem { get; set; }
  }

  public class RibbonControl : Control, ISupportInitialize
  {
    readonly TabControl tabs = new TabControl { Dock = DockStyle.Fill };
    readonly ToolStrip header = new ToolStrip { Dock = DockStyle.Top, GripStyle = ToolStripGripStyle.Hidden };
    bool initializing, dirty;

    public RibbonControl()
    {
      Dock = DockStyle.Top;
      Height = 150;
      Controls.Add(tabs);
      Controls.Add(header);
      Pages.Changed += (s, e) => Rebuild();
      PageHeaderItemLinks.Changed += (s, e) => Rebuild();
      CaptionBarItemLinks.Changed += (s, e) => Rebuild();
      QuickToolbarItemLinks.Changed += (s, e) => Rebuild();
    }

    void ISupportInitialize.BeginInit() { initializing = true; }
    void ISupportInitialize.EndInit() { initializing = false; if (dirty) Rebuild(); }

    public DefaultBoolean AllowGlyphSkinning { get; set; }
    public bool AllowKeyTips { get; set; }
    public DefaultBoolean AllowMdiChildButtons { get; set; }
    public bool AllowMinimizeRibbon { get; set; }
    /// <summary>
    /// No application button is drawn in this stub, so this menu and ApplicationButtonText are only
    /// stored; DevExpress opens the menu from the ribbon's application button.
    /// </summary>
    public object ApplicationButtonDropDownControl { get; set; }
    public string ApplicationButtonText { get; set; }
    public BarItemLinkCollection CaptionBarItemLinks { get; } = new BarItemLinkCollection();
    public BarItem ExpandCollapseItem { get; } = new BarButtonItem();
    public BarItem SearchEditItem { get; } = new BarButtonItem();
    public object Images { get; set; }
    public object LargeImages { get; set; }
    public BarItems Items { get; } = new BarItems();
    public int MaxItemId { get; set; }
    public RibbonPageCategoryCollection PageCategories { get; } = new RibbonPageCategoryCollection();
    public BarItemLinkCollection PageHeaderItemLinks { get; } = new BarItemLinkCollection();
    public RibbonPageCollection Pages { get; } = new RibbonPageCollection();
    public BarItemLinkCollection QuickToolbarItemLinks { get; } = new BarItemLinkCollection();
    public DevExpress.XtraEditors.Repository.RepositoryItemCollection RepositoryItems { get; } = new DevExpress.XtraEditors.Repository.RepositoryItemCollection();
    public RibbonControlStyle RibbonStyle { get; set; }
    public DefaultBoolean ShowToolbarCustomizeItem { get; set; }
    public RibbonStatusBar StatusBar { get; set; }
    public RibbonQuickAccessToolbar Toolbar { get; } = new RibbonQuickAccessToolbar();

    RibbonPage SelectedPage
    {
      get { return tabs.SelectedTab?.Tag as RibbonPage; }
      set { foreach (TabPage t in tabs.TabPages) if (t.Tag == value) tabs.SelectedTab = t; }
    }

    void Rebuild()
    {
      if (initializing) { dirty = true; return; }
      dirty = false;
      var selected = SelectedPage;
      SuspendLayout();
      foreach (ToolStripItem i in header.Items.Cast<ToolStripItem>().ToList()) i.Dispose();
      header.Items.Clear();
      foreach (var l in QuickToolbarItemLinks) header.Items.Add(l.Item.CreateToolStripItem(l, false));
      foreach (var l in CaptionBarItemLinks.Concat(PageHeaderItemLinks))
      {
        var t = l.Item.CreateToolStripItem(l, false);
        t.Alignment = ToolStripItemAlignment.Right;
        header.Items.Add(t);
      }
      header.Visible = header.Items.Count > 0;
      foreach (TabPage t in tabs.TabPages.Cast<TabPage>().ToList()) t.Dispose();
      tabs.TabPages.Clear();
      foreach (var page in Pages.Concat(PageCategories.Where(c => c.Visible).SelectMany(c => c.Pages)))
      {
        if (!page.Visible) continue;
        var tab = new TabPage(page.Text ?? page.Name ?? "") { Tag = page };
        var strip = new ToolStrip { Dock = DockStyle.Fill, GripStyle = ToolStripGripStyle.Hidden, ImageScalingSize = new Size(32, 32), AutoSize = false };
        bool first = true;
        foreach (var g in page.Groups)
        {
          if (!g.Visible) continue;
          if (!first) strip.Items.Add(new ToolStripSeparator());
          first = false;
          foreach (var l in g.ItemLinks)
          {
            bool large = (l.Item.RibbonStyle & RibbonItemStyles.Large) != 0 || l.Item.RibbonStyle == RibbonItemStyles.Default;
            strip.Items.Add(l.Item.CreateToolStripItem(l, large));
          }
        }
        tab.Controls.Add(strip);
        tabs.TabPages.Add(tab);
      }
      if (selected != null) SelectedPage = selected;
      ResumeLayout();
    }

    protected override void OnCreateControl() { base.OnCreateControl(); if (dirty || tabs.TabPages.Count == 0) Rebuild(); }
  }

  /// <summary>The ribbon form's status bar: a strip docked at the bottom.</summary>
  public class RibbonStatusBar : StatusStrip
  {
    public RibbonStatusBar() { Dock = DockStyle.Bottom; SizingGrip = false; }
    public RibbonControl Ribbon { get; set; }
  }

  /// <summary>The application button's menu.</summary>
  public class ApplicationMenu : PopupMenu
  {
    public ApplicationMenu() { }
    public ApplicationMenu(IContainer container) : base(container) { }
    public PopupControlContainer BottomPaneControlContainer { get; set; }
    public RibbonControl Ribbon { get; set; }
    public PopupControlContainer RightPaneControlContainer { get; set; }
    public bool ShowRightPane { get; set; }
  }
}

namespace DevExpress.XtraBars.Ribbon.Gallery
{
  public enum ItemCheckMode { None, Single, SingleCheck, SingleRadio, Multiple, SingleInGroup, SingleRadioInGroup }
}
