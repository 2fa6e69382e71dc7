using System.Windows.Forms;

namespace CYVETO.Framework.WindowsUI
{
	/// <summary>
	/// Common base of the add-in's windows; adds nothing to Form yet.
	/// </summary>
	public class BaseForm : Form
	{
		public BaseForm()
		{
		}
	}
}
