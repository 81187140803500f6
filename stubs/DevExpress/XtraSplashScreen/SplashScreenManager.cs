// Stand-in for DevExpress.XtraSplashScreen.SplashScreenManager and DevExpress.XtraWaitForm.WaitForm (DevExpress WinForms
// is not served by any registry). The wait form is shown modeless and TopMost on the calling (UI) thread and painted at
// once, because the project does its long work on that thread right after ShowForm; CloseForm closes it.
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;
using DevExpress.XtraEditors;
using DevExpress.XtraWaitForm;

namespace DevExpress.XtraSplashScreen
{
  public enum SplashFormStartPosition { Default, Manual }

  public class SplashScreenManager : Component
  {
    static SplashScreenManager current;
    readonly Form owner;
    readonly Type formType;
    readonly SplashFormStartPosition startPosition;
    Form form;

    public SplashScreenManager(Form parentForm, Type formType, bool useFadeIn, bool useFadeOut, SplashFormStartPosition startPos, Point location)
    {
      owner = parentForm; this.formType = formType; startPosition = startPos;   // no fading here
      SplashFormLocation = location;
    }

    /// <summary>The manager whose form is shown (Nothing when none is).</summary>
    public static SplashScreenManager Default { get { return current; } }

    /// <summary>
    /// ClosingDelay is only stored in this stub and nothing here reads it, so closing is never
    /// delayed, unlike DevExpress, where it sets how long the wait form stays up after it is asked
    /// to close.
    /// </summary>
    public int ClosingDelay { get; set; }
    public Point SplashFormLocation { get; set; }
    internal bool IsSplashFormVisible { get { return form != null && !form.IsDisposed; } }

    public static void ShowForm(Form parentForm, Type splashFormType, bool useFadeIn, bool useFadeOut, bool throwExceptionIfAlreadyOpened)
    {
      if (current != null && current.IsSplashFormVisible)
      {
        if (throwExceptionIfAlreadyOpened) throw new InvalidOperationException("The splash form has already been shown.");
        return;
      }
      var m = new SplashScreenManager(parentForm, splashFormType, useFadeIn, useFadeOut, SplashFormStartPosition.Default, Point.Empty);
      m.ShowWaitForm();
    }

    public static void CloseForm(bool throwExceptionIfAlreadyClosed)
    {
      if (current == null || !current.IsSplashFormVisible)
      {
        if (throwExceptionIfAlreadyClosed) throw new InvalidOperationException("The splash form has already been closed.");
        return;
      }
      current.CloseWaitForm();
    }

    public void ShowWaitForm()
    {
      if (IsSplashFormVisible) return;
      form = formType != null ? (Form)Activator.CreateInstance(formType) : new WaitForm();
      form.TopMost = true;
      form.ShowInTaskbar = false;
      if (startPosition == SplashFormStartPosition.Manual) { form.StartPosition = FormStartPosition.Manual; form.Location = SplashFormLocation; }
      else if (owner != null && owner.Visible) { form.StartPosition = FormStartPosition.Manual; form.Location = new Point(owner.Left + (owner.Width - form.Width) / 2, owner.Top + (owner.Height - form.Height) / 2); }
      else form.StartPosition = FormStartPosition.CenterScreen;
      current = this;
      form.Show();
      form.Refresh();
      Application.DoEvents();
    }

    public void CloseWaitForm()
    {
      if (form != null && !form.IsDisposed) { form.Close(); form.Dispose(); }
      form = null;
      if (current == this) current = null;
    }

    /// <summary>Shows the text on the wait form.</summary>
    public void SetWaitFormDescription(string description)
    {
      (form as WaitForm)?.SetDescription(description);
      form?.Refresh();
      Application.DoEvents();
    }
  }
}

namespace DevExpress.XtraWaitForm
{
  /// <summary>Base of a "please wait" form: its Text as caption over a description line.</summary>
  public class WaitForm : XtraForm
  {
    readonly Label caption = new Label { Dock = DockStyle.Top, Height = 30, TextAlign = ContentAlignment.MiddleCenter, Font = new Font(FontFamily.GenericSansSerif, 10f, FontStyle.Bold) };
    readonly Label description = new Label { Dock = DockStyle.Fill, TextAlign = ContentAlignment.MiddleCenter, Text = "" };

    public WaitForm()
    {
      FormBorderStyle = FormBorderStyle.FixedSingle;
      ControlBox = false;
      StartPosition = FormStartPosition.CenterScreen;
      ShowInTaskbar = false;
      TopMost = true;
      ClientSize = new Size(280, 70);
      var frame = new Panel { Dock = DockStyle.Fill, BorderStyle = BorderStyle.FixedSingle };
      frame.Controls.Add(description);
      frame.Controls.Add(caption);
      Controls.Add(frame);
    }

    protected override void OnTextChanged(EventArgs e) { base.OnTextChanged(e); caption.Text = Text; }

    public virtual void SetDescription(string text) { description.Text = text; }
  }
}
