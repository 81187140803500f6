// Stand-in for DevExpress.LookAndFeel.UserLookAndFeel: the stand-in controls have one look, so the
// application-wide skin is kept by name only (the ribbon's skin items save and restore it).
namespace DevExpress.LookAndFeel
{
  public class UserLookAndFeel
  {
    public static UserLookAndFeel Default { get; } = new UserLookAndFeel();
    public string SkinName { get; private set; } = "DevExpress Style";
    public void SetSkinStyle(string skinName) { SkinName = skinName; }
  }
}
