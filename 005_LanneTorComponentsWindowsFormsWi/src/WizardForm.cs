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
}
