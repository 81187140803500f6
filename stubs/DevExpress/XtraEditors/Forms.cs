// Stand-in for the DevExpress.XtraEditors forms, containers, labels and buttons (DevExpress WinForms is not served by
// any registry): XtraForm is a Form, LabelControl a Label, SimpleButton a Button, GroupControl a GroupBox, PanelControl
// a Panel, SplitContainerControl a SplitContainer. Appearance and ImageOptions set in the designer are applied.
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;
using DevExpress.Utils;
using DevExpress.XtraEditors.Controls;

namespace DevExpress.XtraEditors
{
  public enum FormBorderEffect { Default, None, Shadow, Glow }
  public enum ImageAlignToText { None, LeftTop, LeftCenter, LeftBottom, RightTop, RightCenter, RightBottom, TopLeft, TopCenter, TopRight, BottomLeft, BottomCenter, BottomRight }
  public enum ImageLocation { Default, TopLeft, TopCenter, TopRight, MiddleLeft, MiddleCenter, MiddleRight, BottomLeft, BottomCenter, BottomRight }
  public enum LabelAutoSizeMode { Default, None, Horizontal, Vertical }

  /// <summary>Image settings; Changed tells the owning control to show the new image.</summary>
  public class BaseImageOptions
  {
    public event EventHandler Changed;
    Image image;
    protected void OnChanged() { Changed?.Invoke(this, EventArgs.Empty); }
    public Image Image { get { return image; } set { image = value; OnChanged(); } }
  }

  public class SimpleButtonImageOptions : BaseImageOptions
  {
    ImageLocation location;
    public int ImageIndex { get; set; } = -1;
    public HorzAlignment ImageToTextAlignment { get; set; }
    public ImageUriOptions ImageUri { get; } = new ImageUriOptions();
    public ImageLocation Location { get { return location; } set { location = value; OnChanged(); } }
  }

  public class LabelControlImageOptions : BaseImageOptions
  {
    ContentAlignment alignment = ContentAlignment.MiddleLeft;
    public ContentAlignment Alignment { get { return alignment; } set { alignment = value; OnChanged(); } }
  }

  public class GroupCaptionImageOptions : BaseImageOptions { }

  public class FormIconOptions
  {
    public event EventHandler Changed;
    Icon icon; Image image;
    public Icon Icon { get { return icon; } set { icon = value; Changed?.Invoke(this, EventArgs.Empty); } }
    public Image Image { get { return image; } set { image = value; Changed?.Invoke(this, EventArgs.Empty); } }
  }

  public class XtraForm : Form
  {
    public XtraForm()
    {
      Appearance.Changed += (s, e) => Appearance.ApplyTo(this);
      // Only IconOptions.Icon reaches the form here, so setting IconOptions.Image changes nothing,
      // unlike DevExpress, which uses that image as the form icon.
      IconOptions.Changed += (s, e) => { if (IconOptions.Icon != null) Icon = IconOptions.Icon; };
    }
    public AppearanceObject Appearance { get; } = new AppearanceObject();
    /// <summary>
    /// Only stored here, so no shadow or glow is drawn, unlike DevExpress, where Shadow and Glow
    /// draw that effect around the form.
    /// </summary>
    public FormBorderEffect FormBorderEffect { get; set; }
    public FormIconOptions IconOptions { get; } = new FormIconOptions();
  }

  public class XtraUserControl : UserControl { }

  public class LabelControl : Label
  {
    LabelAutoSizeMode mode;
    BorderStyles border;
    public LabelControl()
    {
      AutoSize = true;
      Appearance.Changed += (s, e) => { Appearance.ApplyTo(this); TextAlign = Appearance.ToContentAlignment(TextAlign); };
      ImageOptions.Changed += (s, e) => { Image = ImageOptions.Image; ImageAlign = ImageOptions.Alignment; };
    }
    public AppearanceObject Appearance { get; } = new AppearanceObject();
    public LabelControlImageOptions ImageOptions { get; } = new LabelControlImageOptions();
    /// <summary>
    /// Only stored here, so it does not place the image beside the text as DevExpress LabelControl
    /// does.
    /// </summary>
    public ImageAlignToText ImageAlignToText { get; set; }
    public LabelAutoSizeMode AutoSizeMode
    {
      get { return mode; }
      // Vertical turns AutoSize off here, so the label neither wraps its text nor grows in height,
      // unlike the DevExpress Vertical mode, which does both.
      set { mode = value; AutoSize = value == LabelAutoSizeMode.Default || value == LabelAutoSizeMode.Horizontal; }
    }
    public new BorderStyles BorderStyle
    {
      get { return border; }
      set { border = value; base.BorderStyle = value == BorderStyles.NoBorder || value == BorderStyles.Default ? System.Windows.Forms.BorderStyle.None : System.Windows.Forms.BorderStyle.FixedSingle; }
    }
  }

  public class SimpleButton : Button
  {
    static readonly ToolTip tips = new ToolTip();
    string toolTip;
    public SimpleButton()
    {
      UseVisualStyleBackColor = true;
      Appearance.Changed += (s, e) => Appearance.ApplyTo(this);
      ImageOptions.Changed += (s, e) => ApplyImage();
    }
    public AppearanceObject Appearance { get; } = new AppearanceObject();
    public BorderStyles ButtonStyle { get; set; }
    public SimpleButtonImageOptions ImageOptions { get; } = new SimpleButtonImageOptions();
    public string ToolTip { get { return toolTip; } set { toolTip = value; tips.SetToolTip(this, value); } }

    void ApplyImage()
    {
      Image = ImageOptions.Image;
      switch (ImageOptions.Location)
      {
        case ImageLocation.TopCenter: TextImageRelation = TextImageRelation.ImageAboveText; ImageAlign = ContentAlignment.TopCenter; break;
        case ImageLocation.BottomCenter: TextImageRelation = TextImageRelation.TextAboveImage; ImageAlign = ContentAlignment.BottomCenter; break;
        case ImageLocation.MiddleRight: TextImageRelation = TextImageRelation.TextBeforeImage; ImageAlign = ContentAlignment.MiddleRight; break;
        case ImageLocation.MiddleCenter: TextImageRelation = TextImageRelation.Overlay; ImageAlign = ContentAlignment.MiddleCenter; break;
        default: TextImageRelation = TextImageRelation.ImageBeforeText; ImageAlign = ContentAlignment.MiddleLeft; break;
      }
    }
  }

  /// <summary>What a DropDownButton opens (a PopupMenu).</summary>
  public interface IDXDropDownControl
  {
    void ShowPopup(Control owner, Point location);
  }

  /// <summary>A button with an arrow part at its right: a mouse click on the arrow opens the DropDownControl below the
  /// button, any other click (mouse elsewhere, keyboard, PerformClick) raises Click.</summary>
  public class DropDownButton : SimpleButton
  {
    const int ArrowWidth = 16;
    bool onArrow;
    public IDXDropDownControl DropDownControl { get; set; }
    protected override void OnMouseUp(MouseEventArgs e)
    {
      onArrow = e.X >= Width - ArrowWidth;
      base.OnMouseUp(e);
      onArrow = false;
    }
    protected override void OnClick(EventArgs e)
    {
      if (onArrow) DropDownControl?.ShowPopup(this, new Point(0, Height));
      else base.OnClick(e);
    }
    protected override void OnPaint(PaintEventArgs e)
    {
      base.OnPaint(e);
      int x = Width - ArrowWidth, y = Height / 2;
      e.Graphics.DrawLine(SystemPens.ControlDark, x, 4, x, Height - 5);
      e.Graphics.FillPolygon(Enabled ? SystemBrushes.ControlText : SystemBrushes.GrayText, new[] { new Point(x + 4, y - 2), new Point(x + 12, y - 2), new Point(x + 8, y + 2) });
    }
  }

  public class GroupControl : GroupBox, ISupportInitialize
  {
    void ISupportInitialize.BeginInit() { }
    void ISupportInitialize.EndInit() { }
    public GroupControl()
    {
      Appearance.Changed += (s, e) => Appearance.ApplyTo(this);
      AppearanceCaption.Changed += (s, e) => { if (AppearanceCaption.Font != null) Font = AppearanceCaption.Font; if (!AppearanceCaption.ForeColor.IsEmpty) ForeColor = AppearanceCaption.ForeColor; };
    }
    public AppearanceObject Appearance { get; } = new AppearanceObject();
    public AppearanceObject AppearanceCaption { get; } = new AppearanceObject();
    public BorderStyles BorderStyle { get; set; }
    /// <summary>
    /// Kept but never drawn here, unlike DevExpress GroupControl, which shows this image in the
    /// caption.
    /// </summary>
    public GroupCaptionImageOptions CaptionImageOptions { get; } = new GroupCaptionImageOptions();
    public GroupStyle GroupStyle { get; set; }
  }

  public class PanelControl : Panel, ISupportInitialize
  {
    void ISupportInitialize.BeginInit() { }
    void ISupportInitialize.EndInit() { }
    BorderStyles border;
    public PanelControl()
    {
      base.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
      Appearance.Changed += (s, e) => Appearance.ApplyTo(this);
    }
    public AppearanceObject Appearance { get; } = new AppearanceObject();
    public new BorderStyles BorderStyle
    {
      get { return border; }
      set { border = value; base.BorderStyle = value == BorderStyles.NoBorder ? System.Windows.Forms.BorderStyle.None : System.Windows.Forms.BorderStyle.FixedSingle; }
    }
  }

  /// <summary>A horizontal line between groups of controls.</summary>
  public class SeparatorControl : Control, ISupportInitialize
  {
    void ISupportInitialize.BeginInit() { }
    void ISupportInitialize.EndInit() { }
    public SeparatorControl() { SetStyle(ControlStyles.SupportsTransparentBackColor | ControlStyles.ResizeRedraw, true); }
    public Color LineColor { get; set; } = SystemColors.ControlDark;
    public int LineThickness { get; set; } = 1;
    protected override void OnPaint(PaintEventArgs e)
    {
      base.OnPaint(e);
      using (var p = new Pen(LineColor, Math.Max(1, LineThickness)))
        e.Graphics.DrawLine(p, Padding.Left, Height / 2, Width - Padding.Right, Height / 2);
    }
  }

  public class SplitGroupPanel : Panel, ISupportInitialize
  {
    void ISupportInitialize.BeginInit() { }
    void ISupportInitialize.EndInit() { }
    /// <summary>
    /// Only stored here, so the splitter can shrink the panel below it, unlike DevExpress, which
    /// keeps the panel at least this size.
    /// </summary>
    public int MinSize { get; set; }
  }

  /// <summary>Two panels with a splitter; Horizontal (default) puts them side by side.</summary>
  public class SplitContainerControl : SplitContainer, ISupportInitialize
  {
    void ISupportInitialize.BeginInit() { }
    void ISupportInitialize.EndInit() { }
    bool horizontal = true;
    public SplitContainerControl()
    {
      Panel1 = new SplitGroupPanel { Dock = DockStyle.Fill };
      Panel2 = new SplitGroupPanel { Dock = DockStyle.Fill };
      base.Panel1.Controls.Add(Panel1);
      base.Panel2.Controls.Add(Panel2);
    }
    public new SplitGroupPanel Panel1 { get; }
    public new SplitGroupPanel Panel2 { get; }
    public bool Horizontal { get { return horizontal; } set { horizontal = value; Orientation = value ? Orientation.Vertical : Orientation.Horizontal; } }
    public int SplitterPosition { get { return SplitterDistance; } set { if (value > 0) try { SplitterDistance = value; } catch (InvalidOperationException) { } catch (ArgumentException) { } } }
  }

  public class RangeControlRange
  {
    public object Maximum { get; set; }
    public object Minimum { get; set; }
    public object Owner { get; set; }
  }

  /// <summary>Range selector; shown as an empty area (its client, the scheduler, is a plain view here).</summary>
  public class RangeControl : Control, ISupportInitialize
  {
    void ISupportInitialize.BeginInit() { }
    void ISupportInitialize.EndInit() { }
    /// <summary>
    /// Nothing is drawn here and Client and SelectedRange are not used, unlike DevExpress
    /// RangeControl, which shows its client's data with a range the user can select.
    /// </summary>
    public RangeControl() { SetStyle(ControlStyles.SupportsTransparentBackColor, true); }
    public object Client { get; set; }
    public RangeControlRange SelectedRange { get; set; }
    public double VisibleRangeMaximumScaleFactor { get; set; }
    public double VisibleRangeScaleFactor { get; set; }
  }

  public enum FormatCondition { None, Equal, NotEqual, Between, NotBetween, Less, Greater, GreaterOrEqual, LessOrEqual, Expression }

  public class FormatConditionRuleBase { }
  public class FormatConditionRuleAppearanceBase : FormatConditionRuleBase
  {
    public AppearanceObject Appearance { get; } = new AppearanceObject();
    public string PredefinedName { get; set; }
  }
  /// <summary>Rows or cells for which Expression holds take the Appearance (see GridView).</summary>
  public class FormatConditionRuleExpression : FormatConditionRuleAppearanceBase
  {
    public string Expression { get; set; }
  }
  /// <summary>Cells whose value meets Condition (Expression = the criteria text) take the Appearance.</summary>
  public class FormatConditionRuleValue : FormatConditionRuleAppearanceBase
  {
    public FormatCondition Condition { get; set; }
    public string Expression { get; set; }
    public object Value1 { get; set; }
  }
  public class FormatConditionRule2ColorScale : FormatConditionRuleBase { }
}
