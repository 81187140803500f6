// Stand-in for DevExpress.Utils.Svg.SvgImage, DevExpress.Utils.ImageCollection and ImageCollectionStreamer (DevExpress
// WinForms is not served by any registry). SvgImage and ImageCollectionStreamer carry a string TypeConverter so that a
// form's .resx (see tools/make-resx.py) can hold them as plain text; the SVG is kept as text and not rendered.
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.Globalization;

namespace DevExpress.Utils.Svg
{
  [TypeConverter(typeof(SvgImageConverter))]
  public class SvgImage
  {
    public SvgImage(string xml) { Xml = xml ?? ""; }
    /// <summary>The SVG document text.</summary>
    public string Xml { get; }
  }

  public class SvgImageConverter : TypeConverter
  {
    public override bool CanConvertFrom(ITypeDescriptorContext c, Type t) { return t == typeof(string) || base.CanConvertFrom(c, t); }
    public override bool CanConvertTo(ITypeDescriptorContext c, Type t) { return t == typeof(string) || base.CanConvertTo(c, t); }
    public override object ConvertFrom(ITypeDescriptorContext c, CultureInfo ci, object v)
    { return v is string s ? new SvgImage(s) : base.ConvertFrom(c, ci, v); }
    public override object ConvertTo(ITypeDescriptorContext c, CultureInfo ci, object v, Type t)
    { return t == typeof(string) && v is SvgImage i ? i.Xml : base.ConvertTo(c, ci, v, t); }
  }
}

namespace DevExpress.Utils
{
  /// <summary>Serialized images of an ImageCollection; the stand-in reads a count of blank images ("" = none).</summary>
  [TypeConverter(typeof(ImageCollectionStreamerConverter))]
  public class ImageCollectionStreamer
  {
    public ImageCollectionStreamer(int count) { Count = count; }
    public int Count { get; }
  }

  public class ImageCollectionStreamerConverter : TypeConverter
  {
    public override bool CanConvertFrom(ITypeDescriptorContext c, Type t) { return t == typeof(string) || base.CanConvertFrom(c, t); }
    public override bool CanConvertTo(ITypeDescriptorContext c, Type t) { return t == typeof(string) || base.CanConvertTo(c, t); }
    public override object ConvertFrom(ITypeDescriptorContext c, CultureInfo ci, object v)
    {
      if (!(v is string s)) return base.ConvertFrom(c, ci, v);
      int n; int.TryParse(s.Trim(), out n);
      return new ImageCollectionStreamer(n);
    }
    public override object ConvertTo(ITypeDescriptorContext c, CultureInfo ci, object v, Type t)
    { return t == typeof(string) && v is ImageCollectionStreamer i ? i.Count.ToString(CultureInfo.InvariantCulture) : base.ConvertTo(c, ci, v, t); }
  }

  public class ImageCollectionImages : List<Image>
  {
    /// <summary>
    /// Empty in this stub, so the name is dropped; DevExpress keeps it as the image's key, by which
    /// the image can be found again.
    /// </summary>
    public void SetKeyName(int index, string name) { }
  }

  public class ImageCollection : Component, ISupportInitialize
  {
    void ISupportInitialize.BeginInit() { }
    void ISupportInitialize.EndInit() { }
    ImageCollectionStreamer stream;
    public ImageCollection() { }
    public ImageCollection(IContainer container) { container?.Add(this); }
    public ImageCollectionImages Images { get; } = new ImageCollectionImages();
    public Size ImageSize { get; set; } = new Size(16, 16);
    public ImageCollectionStreamer ImageStream
    {
      get { return stream; }
      set
      {
        stream = value;
        Images.Clear();
        for (int i = 0; value != null && i < value.Count; i++) Images.Add(new Bitmap(ImageSize.Width, ImageSize.Height));
      }
    }
  }
}
