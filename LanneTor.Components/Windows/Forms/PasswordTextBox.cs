/*
 * Adds a password style bit to the base text box's native window styles while keeping the base
 * styles it already sets.
 */
using System.Windows.Forms;

namespace LanneTor.Components.Windows.Forms
{
	public class PasswordTextBox : System.Windows.Forms.TextBox
	{
		private const int passwordStyle = 0x0020;

		public PasswordTextBox()
		{
		}


		/// <summary>
		/// The style is read only when the window handle is created.
		/// </summary>
		protected override CreateParams CreateParams
		{
			get
			{
				CreateParams args = base.CreateParams;
				//Add the password style	
				args.Style |= passwordStyle;
				return args;
			} 
		}
	}
}
