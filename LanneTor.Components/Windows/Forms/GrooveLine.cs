using System;
using System.Windows.Forms;
using System.Drawing;

namespace LanneTor.Components.Windows.Forms
{
	public class GrooveLine : Control
	{
		protected override Size DefaultSize
		{
			get { return new Size(100, 2); }
		}

		protected override void OnResize(EventArgs e)
		{
			// The drawing depends on Height, so the whole control is repainted on every resize.
			base.Refresh();
			base.OnResize(e);
		}

		/// <summary>
		/// Two rows give the etched groove: the dark row on top and the light row below.
		/// </summary>
		protected override void OnPaint(PaintEventArgs e)
		{
			if (this.Height == 2)
			{
				e.Graphics.DrawLine(
				SystemPens.ControlDark,
				0, 0,
				this.Width, 0);

				e.Graphics.DrawLine(
				SystemPens.ControlLightLight,
				0, 1,
				this.Width, 1);
			}
			else if (this.Height == 3)
			{
				e.Graphics.DrawLine(
				SystemPens.ControlDark,
				0, 0,
				this.Width, 0);

				e.Graphics.DrawLine(
				SystemPens.ControlLightLight,
				0, 1,
				this.Width, 1);

				e.Graphics.DrawLine(
				SystemPens.ControlLightLight,
				0, 2,
				this.Width, 2);
			}
			else
			{
				// Taller controls split into two bands, for example Height 6 gives dark rows 0 to
				// 2 and light rows 3 to 5; an odd height gives the light band the extra row.
				e.Graphics.FillRectangle(
					SystemBrushes.ControlDark,
					0,
					0,
					this.Width,
					this.Height / 2);

				e.Graphics.FillRectangle(
					SystemBrushes.ControlLightLight,
					0,
					this.Height / 2,
					this.Width,
					this.Height - this.Height / 2);
			}
		}
	}
}
