using System.Windows.Forms;

namespace LanneTor.Components.Windows.Forms
{
	public class PasswordTextBox : System.Windows.Forms.TextBox
	{
		private const int extendedStylePassword = 0x0020;

		public PasswordTextBox()
		{
		}


		protected override CreateParams CreateParams
		{
			get
			{
				// CreateParams is read when the window handle is created, so the masking style bit
				// is present from the start.
				CreateParams args = base.CreateParams;
				//Add the extended style	
				args.Style |= extendedStylePassword;
				return args;
			} 
		}
	}
}
