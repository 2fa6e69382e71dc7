/*
 * Derives from Label and adds nothing, so it behaves as a plain Label.
 */
using System.Windows.Forms;

namespace LanneTor.Components.Windows.Forms
{
	public class PathLabel : System.Windows.Forms.Label
	{
		public PathLabel()
		{
		}
	}
}
