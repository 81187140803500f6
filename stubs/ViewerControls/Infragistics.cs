// Stand-in for Infragistics.Win / Infragistics.Win.UltraWinToolbars (not served by any registry):
// only the members the invoice viewer (011 BNWebBrowser) calls. The toolbars manager keeps its tools
// by key and shows the docked toolbar as a WinForms ToolStrip in the top dock area: buttons raise
// ToolClick, the combo raises ToolValueChanged, popup menus list their tools.
using System;
using System.Collections;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.Linq;
using System.Windows.Forms;

namespace Infragistics.Win
{
    /// <summary>
    /// Keeps toolbar tools in keyed lists and shows them as WinForms ToolStrip items, with a tool
    /// on a toolbar reading its shared properties (caption, enabled, visible, width) from the
    /// manager's root tool with the same key. A dock area registers with the manager when its
    /// ToolbarsManager is set, so EndInit must run after that and after the toolbars are filled, or
    /// nothing is built. EndInit makes one ToolStrip per toolbar and gives each tool a strip item,
    /// which follows later changes to Enabled and Visible. Buttons and popup menu entries raise
    /// ToolClick, and picking a combo entry stores its DataValue and raises ToolValueChanged, both
    /// only while EventManager.AllEventsEnabled is true. Setting ComboBoxTool.Value from code moves
    /// the selection without raising ToolValueChanged. Appearance, image, shortcut, style and
    /// docking-layout settings are kept but not used to draw anything.
    /// </summary>
    public enum DefaultableBoolean { Default, True, False }
    public enum Alpha { Default, Opaque, Transparent, UseAlphaLevel }
    public enum UIElementBorderStyle { Default, None, Solid }
    public enum ValueListDisplayStyle { Default, DisplayText, Picture, DisplayTextAndPicture }
    public enum DropDownListAlignment { Default, Left, Center, Right }

    public class FontData { public string Name { get; set; } public float SizeInPoints { get; set; } }

    public class Appearance
    {
        public FontData FontData { get; } = new FontData();
        public object Image { get; set; }
        public Color BorderColor { get; set; }
        public Color BorderColor2 { get; set; }
        public Color BorderColor3DBase { get; set; }
        public Alpha BorderAlpha { get; set; }
        public Color BackColorDisabled { get; set; }
        public Color ForeColorDisabled { get; set; }
    }

    public class ValueListItem
    {
        public ValueListItem(object dataValue, string displayText) { DataValue = dataValue; DisplayText = displayText; }
        public object DataValue { get; }
        public string DisplayText { get; }
        public override string ToString() { return DisplayText; }
    }

    public class ValueListItemsCollection : List<ValueListItem>
    {
        internal event EventHandler Changed;
        public new ValueListItem Add(object dataValue, string displayText)
        {
            var item = new ValueListItem(dataValue, displayText);
            base.Add(item);
            Changed?.Invoke(this, EventArgs.Empty);
            return item;
        }
    }

    public class ValueList
    {
        public ValueList() { }
        public ValueList(int key) { }
        public ValueListItemsCollection ValueListItems { get; } = new ValueListItemsCollection();
        public ValueListDisplayStyle DisplayStyle { get; set; }
        public DropDownListAlignment DropDownListAlignment { get; set; }
    }
}

namespace Infragistics.Win.UltraWinToolbars
{
    using Infragistics.Win;

    public enum ToolDisplayStyle { Default, ImageOnlyOnToolbars, TextOnlyAlways, TextOnlyInMenus, ImageAndText }
    public enum DockedPosition { Left, Right, Top, Bottom, Floating }
    public enum RuntimeCustomizationOptions { None, AllowCustomizeDialog, Default }
    public enum ToolbarStyle { Default, Office2000, Office2003, Office2007 }
    public enum GrabHandleStyle { Default, None, Standard }

    public class AppearancesHolder { public Appearance Appearance { get; set; } }

    public class SharedProps
    {
        internal event EventHandler Changed;
        private bool _enabled = true, _visible = true;
        private int _width;
        private string _caption;
        public AppearancesHolder AppearancesSmall { get; } = new AppearancesHolder();
        public string Caption { get { return _caption; } set { _caption = value; Changed?.Invoke(this, EventArgs.Empty); } }
        public ToolDisplayStyle DisplayStyle { get; set; }
        public Shortcut Shortcut { get; set; }
        public string ToolTipText { get; set; }
        public string StatusText { get; set; }
        public bool Enabled { get { return _enabled; } set { _enabled = value; Changed?.Invoke(this, EventArgs.Empty); } }
        public bool Visible { get { return _visible; } set { _visible = value; Changed?.Invoke(this, EventArgs.Empty); } }
        public int Width { get { return _width; } set { _width = value; Changed?.Invoke(this, EventArgs.Empty); } }
    }

    public class InstanceProps { public AppearancesHolder AppearancesSmall { get; } = new AppearancesHolder(); }

    public abstract class ToolBase
    {
        protected ToolBase(string key) { Key = key; }
        public string Key { get; }
        public UltraToolbarsManager ToolbarsManager { get; internal set; }
        public SharedProps SharedPropsInternal { get; } = new SharedProps();
        public InstanceProps InstanceProps { get; } = new InstanceProps();
        /// <summary>The manager's root tool with the same key holds the shared properties.</summary>
        public SharedProps SharedProps
        {
            get
            {
                var root = ToolbarsManager?.Tools.Find(Key);
                return root != null && root != this ? root.SharedPropsInternal : SharedPropsInternal;
            }
        }
        internal ToolStripItem Item { get; set; }
        public int WidthResolved { get { return Item != null ? Item.Width : (SharedProps.Width > 0 ? SharedProps.Width : 24); } }
    }

    public class ButtonTool : ToolBase { public ButtonTool(string key) : base(key) { } }
    public class LabelTool : ToolBase { public LabelTool(string key) : base(key) { } }

    public class PopupMenuTool : ToolBase
    {
        public PopupMenuTool(string key) : base(key) { Tools = new ToolsCollection(null); }
        public ToolsCollection Tools { get; }
    }

    public class ComboBoxTool : ToolBase
    {
        private object _value;
        public ComboBoxTool(string key) : base(key) { }
        public Appearance EditAppearance { get; set; }
        public ValueList ValueList { get; set; } = new ValueList();
        internal event EventHandler ValueSet;
        public object Value
        {
            get { return _value; }
            set { _value = value; ValueSet?.Invoke(this, EventArgs.Empty); }
        }
    }

    public class ToolsCollection : IEnumerable<ToolBase>
    {
        private readonly List<ToolBase> _list = new List<ToolBase>();
        private readonly UltraToolbarsManager _manager;
        internal ToolsCollection(UltraToolbarsManager manager) { _manager = manager; }
        internal ToolBase Find(string key) { return _list.FirstOrDefault(t => t.Key == key); }
        public ToolBase this[string key]
        {
            get { var t = Find(key); if (t == null) throw new KeyNotFoundException(key); return t; }
        }
        public ToolBase this[int index] { get { return _list[index]; } }
        public int Count { get { return _list.Count; } }
        public bool Exists(string key) { return Find(key) != null; }
        public ToolBase Add(ToolBase tool)
        {
            if (_manager != null && tool.ToolbarsManager == null) tool.ToolbarsManager = _manager;
            _list.Add(tool);
            return tool;
        }
        public void AddRange(ToolBase[] tools) { foreach (var t in tools) Add(t); }
        internal void SetManager(UltraToolbarsManager manager) { foreach (var t in _list) t.ToolbarsManager = manager; }
        public IEnumerator<ToolBase> GetEnumerator() { return _list.GetEnumerator(); }
        IEnumerator IEnumerable.GetEnumerator() { return _list.GetEnumerator(); }
    }

    public class UltraToolbar
    {
        public UltraToolbar(string key) { Key = key; NonInheritedTools = new ToolsCollection(null); }
        public string Key { get; }
        public string Text { get; set; }
        public int DockedColumn { get; set; }
        public int DockedRow { get; set; }
        public Point FloatingLocation { get; set; }
        public Size FloatingSize { get; set; }
        public ToolsCollection NonInheritedTools { get; }
        public ToolsCollection Tools { get { return NonInheritedTools; } }
    }

    public class ToolbarsCollection : List<UltraToolbar>
    {
        public UltraToolbar this[string key] { get { return this.First(t => t.Key == key); } }
    }

    public class ToolbarSettings
    {
        public DefaultableBoolean AllowCustomize { get; set; }
        public UIElementBorderStyle BorderStyleDocked { get; set; }
        public GrabHandleStyle GrabHandleStyle { get; set; }
    }

    public class EventManager { public bool AllEventsEnabled { get; set; } = true; }

    public class ToolEventArgs : EventArgs
    {
        public ToolEventArgs(ToolBase tool) { Tool = tool; }
        public ToolBase Tool { get; }
    }

    public class ToolClickEventArgs : ToolEventArgs { public ToolClickEventArgs(ToolBase tool) : base(tool) { } }

    public delegate void ToolClickEventHandler(object sender, ToolClickEventArgs e);
    public delegate void ToolEventHandler(object sender, ToolEventArgs e);

    public class UltraToolbarsManager : Component, ISupportInitialize
    {
        private readonly List<UltraToolbarsDockArea> _areas = new List<UltraToolbarsDockArea>();

        public UltraToolbarsManager() { Tools = new ToolsCollection(this); }
        public UltraToolbarsManager(IContainer container) : this() { container?.Add(this); }

        public event ToolClickEventHandler ToolClick;
        public event ToolEventHandler ToolValueChanged;

        public ToolsCollection Tools { get; }
        public ToolbarsCollection Toolbars { get; } = new ToolbarsCollection();
        public ToolbarSettings ToolbarSettings { get; } = new ToolbarSettings();
        public EventManager EventManager { get; } = new EventManager();
        public Appearance Appearance { get; set; }
        public Appearance DockAreaAppearance { get; set; }
        public int DesignerFlags { get; set; }
        public Control DockWithinContainer { get; set; }
        public Type DockWithinContainerBaseType { get; set; }
        public ImageList ImageListSmall { get; set; }
        public Size ImageSizeSmall { get; set; }
        public Color ImageTransparentColor { get; set; }
        public bool LockToolbars { get; set; }
        public RuntimeCustomizationOptions RuntimeCustomizationOptions { get; set; }
        public int ShowFullMenusDelay { get; set; }
        public bool ShowQuickCustomizeButton { get; set; }
        public ToolbarStyle Style { get; set; }
        public DefaultableBoolean UseFlatMode { get; set; }
        public DefaultableBoolean UseOsThemes { get; set; }

        internal void Register(UltraToolbarsDockArea area) { if (!_areas.Contains(area)) _areas.Add(area); }

        public void BeginInit() { }

        /// <summary>Builds the docked toolbars into the top dock area once the designer has filled them.</summary>
        public void EndInit()
        {
            // Every toolbar goes into the first registered top dock area, and nothing is built if
            // no top area has registered, whereas the real manager lays out toolbars across its
            // dock areas itself.
            var area = _areas.FirstOrDefault(a => a.DockedPosition == DockedPosition.Top);
            if (area == null) return;
            foreach (var toolbar in Toolbars)
            {
                toolbar.Tools.SetManager(this);
                var strip = new ToolStrip { Dock = DockStyle.Fill, GripStyle = ToolStripGripStyle.Hidden, Text = toolbar.Text, LayoutStyle = ToolStripLayoutStyle.Flow };
                foreach (var tool in toolbar.Tools) strip.Items.Add(CreateItem(tool));
                area.Controls.Add(strip);
            }
        }

        private ToolStripItem CreateItem(ToolBase tool)
        {
            var props = tool.SharedProps;
            ToolStripItem item;
            if (tool is ComboBoxTool)
            {
                var root = (ComboBoxTool)(Tools.Find(tool.Key) ?? tool);
                var combo = new ToolStripComboBox { DropDownStyle = ComboBoxStyle.DropDownList };
                Action fill = () => { combo.Items.Clear(); foreach (var i in root.ValueList.ValueListItems) combo.Items.Add(i); };
                fill();
                root.ValueList.ValueListItems.Changed += (s, e) => fill();
                bool setting = false;
                root.ValueSet += (s, e) =>
                {
                    setting = true;
                    combo.SelectedItem = root.ValueList.ValueListItems.FirstOrDefault(i => Equals(i.DataValue, root.Value));
                    setting = false;
                };
                combo.SelectedIndexChanged += (s, e) =>
                {
                    if (setting || combo.SelectedItem == null) return;
                    root.Value = ((ValueListItem)combo.SelectedItem).DataValue;
                    if (EventManager.AllEventsEnabled) ToolValueChanged?.Invoke(this, new ToolEventArgs(root));
                };
                item = combo;
            }
            else if (tool is LabelTool)
            {
                item = new ToolStripLabel(props.Caption ?? "");
            }
            else if (tool is PopupMenuTool)
            {
                var menu = new ToolStripDropDownButton(props.Caption ?? tool.Key);
                var popup = (PopupMenuTool)tool;
                menu.DropDownOpening += (s, e) =>
                {
                    menu.DropDownItems.Clear();
                    foreach (var sub in popup.Tools)
                    {
                        var mi = new ToolStripMenuItem(sub.SharedProps.Caption ?? sub.Key) { Enabled = sub.SharedProps.Enabled };
                        var t = sub;
                        mi.Click += (s2, e2) => Click(t);
                        menu.DropDownItems.Add(mi);
                    }
                };
                item = menu;
            }
            else
            {
                item = new ToolStripButton(props.Caption ?? tool.Key);
                item.Click += (s, e) => Click(tool);
            }
            item.ToolTipText = props.ToolTipText;
            item.Enabled = props.Enabled;
            item.Visible = props.Visible;
            props.Changed += (s, e) => { item.Enabled = props.Enabled; item.Visible = props.Visible; };
            tool.Item = item;
            var rootTool = Tools.Find(tool.Key);
            if (rootTool != null && rootTool.Item == null) rootTool.Item = item;
            return item;
        }

        private void Click(ToolBase tool)
        {
            if (EventManager.AllEventsEnabled) ToolClick?.Invoke(this, new ToolClickEventArgs(tool));
        }
    }

    public class UltraToolbarsDockArea : Panel
    {
        private UltraToolbarsManager _manager;
        public DockedPosition DockedPosition { get; set; }
        public UltraToolbarsManager ToolbarsManager
        {
            get { return _manager; }
            set
            {
                _manager = value;
                _manager?.Register(this);
                Dock = DockedPosition == DockedPosition.Left ? DockStyle.Left : DockedPosition == DockedPosition.Right ? DockStyle.Right
                     : DockedPosition == DockedPosition.Bottom ? DockStyle.Bottom : DockStyle.Top;
            }
        }
    }
}
