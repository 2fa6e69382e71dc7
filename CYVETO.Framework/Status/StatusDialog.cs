using System;
using System.Drawing;
using System.Windows.Forms;

namespace CYVETO.Status
{
	/// <summary>
	/// Small modeless status window: a message, a progress bar and a Cancel button. The caller
	/// keeps working on the UI thread, so each change repaints at once.
	/// </summary>
	public class StatusDialog : Form
	{
		private Label messageLabel;
		private ProgressBar progressBar;
		private Button cancelButton;

		public event EventHandler CancelClicked;

		public StatusDialog()
		{
			this.messageLabel = new Label();
			this.progressBar = new ProgressBar();
			this.cancelButton = new Button();
			this.messageLabel.Location = new Point(12, 12);
			this.messageLabel.Size = new Size(296, 20);
			this.progressBar.Location = new Point(12, 36);
			this.progressBar.Size = new Size(296, 18);
			this.cancelButton.Location = new Point(233, 64);
			this.cancelButton.Text = "Cancel";
			this.cancelButton.Click += new EventHandler(this.cancelButton_Click);
			this.ClientSize = new Size(320, 98);
			this.Controls.AddRange(new Control[] {this.messageLabel, this.progressBar, this.cancelButton});
			this.FormBorderStyle = FormBorderStyle.FixedToolWindow;
			this.ShowInTaskbar = false;
			this.StartPosition = FormStartPosition.CenterScreen;
		}

		public void Begin(int min, int max)
		{
			this.progressBar.Minimum = min;
			this.progressBar.Maximum = max;
			this.progressBar.Value = min;
			this.Refresh();
		}

		public void SetText(string text)
		{
			this.messageLabel.Text = text;
			this.Refresh();
		}

		public void StepTo(int value)
		{
			this.progressBar.Value = Math.Max(this.progressBar.Minimum, Math.Min(this.progressBar.Maximum, value));
			this.Refresh();
		}

		/// <summary>Closes the window; callers may call it more than once.</summary>
		public void End()
		{
			if (!this.IsDisposed)
				this.Close();
		}

		private void cancelButton_Click(object sender, EventArgs e)
		{
			if (this.CancelClicked != null)
				this.CancelClicked(this, e);
		}
	}
}
