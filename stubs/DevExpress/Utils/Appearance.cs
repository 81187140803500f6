// Stand-in for DevExpress.Utils appearance, format, tooltip and image types (DevExpress WinForms is not served by any
// registry): only the members the project's designers and code use. An AppearanceObject tells its owner when it changes,
// so the owning control shows the font and colours the designer sets.
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.Globalization;

namespace DevExpress.Utils
{
  public enum DefaultBoolean { True, False, Default }
  public enum FormatType { None, Numeric, DateTime, Custom }
  public enum GroupStyle { Default, Light, Standard, Title, Card }
  public enum HorzAlignment { Default, Near, Center, Far }
  public enum VertAlignment { Default, Top, Center, Bottom }
  public enum WordWrap { Default, Wrap, NoWrap }
  public enum Locations { Default, Left, Top, Right, Bottom }
  public enum ToolTipAnchor { Default, Object, Cursor, BottomRight }

  public class AppearanceOptions
  {
    public bool UseBackColor { get; set; }
    public bool UseBorderColor { get; set; }
    public bool UseFont { get; set; }
    public bool UseForeColor { get; set; }
    public bool UseTextOptions { get; set; }
  }

  public class TextOptions
  {
    internal event EventHandler Changed;
    HorzAlignment h; VertAlignment v; WordWrap w;
    public HorzAlignment HAlignment { get { return h; } set { h = value; Changed?.Invoke(this, EventArgs.Empty); } }
    public VertAlignment VAlignment { get { return v; } set { v = value; Changed?.Invoke(this, EventArgs.Empty); } }
    public WordWrap WordWrap { get { return w; } set { w = value; Changed?.Invoke(this, EventArgs.Empty); } }
  }

  public class AppearanceObject
  {
    /// <summary>Raised when a value changes; the owning control applies it.</summary>
    public event EventHandler Changed;
    Color back, back2, border, fore; Font font;
    public AppearanceObject() { TextOptions.Changed += (s, e) => OnChanged(); }
    protected void OnChanged() { Changed?.Invoke(this, EventArgs.Empty); }
    /// <summary>
    /// Setting a colour or font here leaves Options unchanged in this stub, while DevExpress
    /// switches on the matching Use option (UseBackColor, UseForeColor, UseFont, UseBorderColor)
    /// when the value is set. ApplyTo below copies whatever is set without reading those options.
    /// </summary>
    public Color BackColor { get { return back; } set { back = value; OnChanged(); } }
    public Color BackColor2 { get { return back2; } set { back2 = value; OnChanged(); } }
    public Color BorderColor { get { return border; } set { border = value; OnChanged(); } }
    public Color ForeColor { get { return fore; } set { fore = value; OnChanged(); } }
    public Font Font { get { return font; } set { font = value; OnChanged(); } }
    public System.Drawing.Drawing2D.LinearGradientMode GradientMode { get; set; }
    public AppearanceOptions Options { get; } = new AppearanceOptions();
    public TextOptions TextOptions { get; } = new TextOptions();

    /// <summary>Applies the set values to a WinForms control.</summary>
    public void ApplyTo(System.Windows.Forms.Control c)
    {
      if (c == null) return;
      if (font != null) c.Font = font;
      if (!back.IsEmpty) try { c.BackColor = back; } catch (ArgumentException) { } // a transparent colour where the control takes none
      if (!fore.IsEmpty) c.ForeColor = fore;
    }

    public ContentAlignment ToContentAlignment(ContentAlignment def)
    {
      var hz = TextOptions.HAlignment; var vt = TextOptions.VAlignment;
      if (hz == HorzAlignment.Default && vt == VertAlignment.Default) return def;
      int col = hz == HorzAlignment.Center ? 1 : hz == HorzAlignment.Far ? 2 : hz == HorzAlignment.Near ? 0 : (def.ToString().Contains("Center") ? 1 : def.ToString().Contains("Right") ? 2 : 0);
      int row = vt == VertAlignment.Top ? 0 : vt == VertAlignment.Bottom ? 2 : 1;
      return (ContentAlignment)(1 << (row * 4 + col));
    }
  }

  public class SerializableAppearanceObject : AppearanceObject { }

  public class FormatInfo
  {
    public string FormatString { get; set; }
    public FormatType FormatType { get; set; }

    /// <summary>Formats a value the way a column or editor shows it.</summary>
    public string Format(object value)
    {
      if (value == null || value == DBNull.Value) return "";
      var f = FormatString;
      if (FormatType == FormatType.None || string.IsNullOrEmpty(f)) return Convert.ToString(value, CultureInfo.CurrentCulture);
      if (f.Contains("{")) return string.Format(CultureInfo.CurrentCulture, f, value);
      var fm = value as IFormattable;
      return fm != null ? fm.ToString(f, CultureInfo.CurrentCulture) : value.ToString();
    }
  }

  public class KeyShortcut
  {
    public KeyShortcut(System.Windows.Forms.Keys key) { Key = key; }
    public System.Windows.Forms.Keys Key { get; }
  }

  public class BaseToolTipItem { }
  public class ToolTipItem : BaseToolTipItem
  {
    public int LeftIndent { get; set; }
    public string Text { get; set; }
  }
  public class ToolTipTitleItem : ToolTipItem { }
  public class ToolTipItemCollection : List<BaseToolTipItem> { }

  public class SuperToolTip
  {
    public ToolTipItemCollection Items { get; } = new ToolTipItemCollection();
    /// <summary>The text a plain ToolTip shows: the items' texts one a line.</summary>
    public override string ToString()
    {
      var parts = new List<string>();
      foreach (var i in Items) { var t = (i as ToolTipItem)?.Text; if (!string.IsNullOrEmpty(t)) parts.Add(t); }
      return string.Join(Environment.NewLine, parts);
    }
  }
}

namespace DevExpress.Utils.Animation
{
  public enum Transitions { Fade, SlideFade, Push, Shape, Cover, Dissolve, Clock, Comb, Cross, ZoomIn, ZoomOut }
}

namespace DevExpress.Utils.Drawing
{
  public enum ImageLayoutMode { Default, TopLeft, TopCenter, TopRight, MiddleLeft, MiddleCenter, MiddleRight, BottomLeft, BottomCenter, BottomRight, Stretch, ZoomInside, ZoomOutside, StretchHorizontal, StretchVertical, Squeeze }
}

namespace DevExpress.Skins
{
  public class SkinPaddingEdges
  {
    public int Left { get; set; }
    public int Right { get; set; }
  }
}

namespace DevExpress.Data
{
  public enum ColumnSortOrder { None, Ascending, Descending }
  public enum SummaryItemType { Sum, Min, Max, Count, Average, Custom, None }
}

namespace DevExpress.Data.Mask
{
  public class NumericMaskManager { }
  public class RegExpMaskManager { }
}
