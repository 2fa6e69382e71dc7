/*
 * Draws one line in ForeColor from the top-left corner to the right end of the bottom row, so it
 * is diagonal unless Height is 1.
 */
using System.Windows.Forms;
using System.Drawing;

namespace LanneTor.Components.Windows.Forms
{
	public class Line : Control
	{
		protected override Size DefaultSize
		{
			get { return new Size(100, 1); }
		}

		protected override void OnPaint(PaintEventArgs e)
		{
			using (Pen pen = new Pen(this.ForeColor))
				e.Graphics.DrawLine(pen, 0, 0, this.Width, this.Height - 1);
			base.OnPaint(e);
		}
	}
}
