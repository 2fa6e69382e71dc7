namespace LanneTor.Components.Windows.Forms.Wizards
{
  using System.Windows.Forms;

  /// <summary>
  /// Values are powers of two, so they can be combined as flags.
  /// </summary>
  public enum Buttons
  {
    Previous = 1,
    Next = 2,
    Cancel = 4
  }

  public delegate void ClickEventHandler(WizardForm sender, ClickEventArgs e);

  /// <summary>
  /// Says which button was clicked and which page was showing.
  /// </summary>
  public class ClickEventArgs : System.EventArgs
  {
    private Buttons buttonClicked;
    private PageBase currentPage;

    public ClickEventArgs(Buttons buttonClicked, PageBase currentPage)
    {
      this.buttonClicked = buttonClicked;
      this.currentPage = currentPage;
    }

    public Buttons ButtonClicked
    {
      get{return this.buttonClicked;}
    }

    public PageBase CurrentPage
    {
      get{return this.currentPage;}
    }
  }

  /// <summary>
  /// Wizard host: shows one PageBase at a time above a Previous / Next / Cancel strip and takes
  /// each page's button states. It only reports clicks; the ButtonClicked handler decides which
  /// page comes next.
  /// </summary>
  public class WizardForm : Form
  {
    public Button Previous;
    public Button Next;
    public Button Cancel;

    private PageBase page;
    private bool enableCrossFade;

    public event ClickEventHandler ButtonClicked;

    public WizardForm()
    {
      this.Previous = this.AddButton("< &Previous", Buttons.Previous);
      this.Next = this.AddButton("&Next >", Buttons.Next);
      this.Cancel = this.AddButton("Cancel", Buttons.Cancel);
    }

    public WizardForm(PageBase startPage, string title, bool enableCrossFade, bool supportResize) : this()
    {
      this.Text = title;
      this.enableCrossFade = enableCrossFade;
      if (!supportResize)
      {
        this.FormBorderStyle = FormBorderStyle.FixedDialog;
        this.MaximizeBox = false;
      }
      // Room for the page with the button strip below it; a derived form may lay out again.
      this.ClientSize = new System.Drawing.Size(startPage.Width, startPage.Height + 40);
      Button[] strip = {this.Previous, this.Next, this.Cancel};
      for (int i = 0; i < 3; i++)
        strip[i].Location = new System.Drawing.Point(startPage.Width - 276 + 92 * i, startPage.Height + 8);
      this.Page = startPage;
    }

    private Button AddButton(string text, Buttons button)
    {
      Button b = new Button();
      b.Text = text;
      b.Click += delegate { this.ButtonClick(button); };
      this.Controls.Add(b);
      return b;
    }

    /// <summary>
    /// The page shown. Setting it replaces the shown page (the old one is kept, not disposed) and
    /// applies the new page's button states.
    /// </summary>
    public PageBase Page
    {
      get{return this.page;}
      set
      {
        if (this.page != null)
          this.Controls.Remove(this.page);
        this.page = value;
        if (value == null)
          return;
        this.Next.Visible = value.ButtonNextVisible;
        this.Next.Enabled = value.ButtonNextEnabled;
        this.Previous.Visible = value.ButtonPreviousVisible;
        this.Previous.Enabled = value.ButtonPreviousEnabled;
        this.Cancel.Visible = value.ButtonCancelVisible;
        this.Cancel.Enabled = value.ButtonCancelEnabled;
        this.Cancel.Text = value.ButtonCancelText;
        value.Dock = DockStyle.Fill;
        bool fade = this.enableCrossFade && this.Visible;
        if (fade)
          value.Visible = false;
        this.Controls.Add(value);
        // At the back it fills the whole client area, behind the buttons and anything a derived
        // form docked or placed in front.
        value.SendToBack();
        if (fade)
        {
          try
          {
            LanneTor.Components.Win32.User32.AnimateWindow(value.Handle.ToInt32(), 200,
              (int)(LanneTor.Components.Win32.User32.AnimateStyles.Blend | LanneTor.Components.Win32.User32.AnimateStyles.Activate));
          }
          catch (System.DllNotFoundException) {}
          catch (System.EntryPointNotFoundException) {}
          // Without user32 (Mono on Linux) the page simply appears.
          value.Visible = true;
        }
      }
    }

    public void ButtonClick(Buttons button)
    {
      if (this.ButtonClicked != null)
        this.ButtonClicked(this, new ClickEventArgs(button, this.page));
    }
  }
}
