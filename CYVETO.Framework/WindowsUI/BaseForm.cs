using System.Windows.Forms;

namespace CYVETO.Framework.WindowsUI
{
	/// <summary>
	/// Common base of the add-in's windows; keeps the forms' own Refresh apart from Control's.
	/// </summary>
	public class BaseForm : Form
	{
		/// <summary>
		/// Forms override this Refresh rather than Control's: Mono calls Control.Refresh whenever a dialog
		/// enables or disables the form, where Windows does not.
		/// </summary>
		public new virtual void Refresh()
		{
			base.Refresh();
		}
	}
}
