using System;
using System.Drawing;
using System.Runtime.ExceptionServices;
using System.Windows.Forms;

namespace CYVETO.Framework.WindowsUI
{
	public delegate void ProgressChangedEventHandler(object sender, ProgressChangedEventArgs e);

	public class ProgressChangedEventArgs : EventArgs
	{
		private string message;
		private int percent;

		public ProgressChangedEventArgs(string message, int percent)
		{
			this.message = message;
			this.percent = percent;
		}

		public string Message
		{
			get { return this.message; }
		}

		public int Percent
		{
			get { return this.percent; }
		}
	}

	/// <summary>
	/// A job that ProgressForm runs: Start does the whole job and raises ProgressChanged on the way.
	/// </summary>
	public interface IProgressWorker
	{
		void Start(params object[] args);
		void Stop();
		event ProgressChangedEventHandler ProgressChanged;
	}

	/// <summary>
	/// Modal dialog that runs a worker and shows its messages and progress. The worker runs on the
	/// dialog's own (UI) thread once the dialog is shown, because workers touch controls and COM
	/// objects; the dialog repaints on each ProgressChanged.
	/// </summary>
	public class ProgressForm : Form
	{
		private Label messageLabel;
		private ProgressBar progressBar;
		private Button cancelButton;
		private IProgressWorker worker;
		private object[] args;
		private Exception error;
		private bool running;

		/// <summary>Show a failure in the dialog and wait for the user to close it.</summary>
		public bool ShowExceptionsAndPause = true;
		/// <summary>Rethrow the worker's exception from ShowDialog once the dialog has closed.</summary>
		public bool ThrowExceptions;
		/// <summary>Close as soon as the worker returns.</summary>
		public bool AutoClose;

		public ProgressForm(string title)
		{
			this.messageLabel = new Label();
			this.progressBar = new ProgressBar();
			this.cancelButton = new Button();
			this.messageLabel.Location = new Point(12, 12);
			this.messageLabel.Size = new Size(376, 32);
			this.progressBar.Location = new Point(12, 48);
			this.progressBar.Size = new Size(376, 20);
			this.cancelButton.Location = new Point(313, 80);
			this.cancelButton.Text = "Cancel";
			this.cancelButton.Click += new EventHandler(this.cancelButton_Click);
			this.ClientSize = new Size(400, 114);
			this.Controls.AddRange(new Control[] {this.messageLabel, this.progressBar, this.cancelButton});
			this.FormBorderStyle = FormBorderStyle.FixedDialog;
			this.MaximizeBox = false;
			this.MinimizeBox = false;
			this.ShowInTaskbar = false;
			this.StartPosition = FormStartPosition.CenterScreen;
			this.Text = title;
		}

		public bool CancelEnabled
		{
			get { return this.cancelButton.Enabled; }
			set { this.cancelButton.Enabled = value; }
		}

		/// <summary>
		/// Shows the dialog, runs worker.Start(args) in it and returns when the dialog closes.
		/// </summary>
		public DialogResult ShowDialog(IProgressWorker worker, object[] args)
		{
			this.worker = worker;
			this.args = args;
			this.error = null;
			DialogResult result;
			worker.ProgressChanged += new ProgressChangedEventHandler(this.worker_ProgressChanged);
			try
			{
				result = this.ShowDialog();
			}
			finally
			{
				worker.ProgressChanged -= new ProgressChangedEventHandler(this.worker_ProgressChanged);
			}
			if (this.error != null && this.ThrowExceptions)
				ExceptionDispatchInfo.Capture(this.error).Throw();
			return result;
		}

		protected override void OnShown(EventArgs e)
		{
			base.OnShown(e);
			if (this.worker != null)
				this.BeginInvoke(new MethodInvoker(this.Run));
		}

		private void Run()
		{
			this.running = true;
			// Mono's modal loop disables the other forms through their Enabled state, which workers
			// read and which makes Close ignore them; Windows disables only their windows.
			var others = new System.Collections.Generic.List<Form>();
			foreach (Form f in Application.OpenForms)
				if (f != this && !f.Enabled) others.Add(f);
			foreach (Form f in others) f.Enabled = true;
			try
			{
				this.worker.Start(this.args);
			}
			catch (Exception ex)
			{
				this.error = ex;
			}
			foreach (Form f in others) if (!f.IsDisposed) f.Enabled = false;
			this.running = false;
			if (this.error == null ? this.AutoClose : !this.ShowExceptionsAndPause)
			{
				this.DialogResult = this.error == null ? DialogResult.OK : DialogResult.Abort;
				return;
			}
			if (this.error != null)
				this.messageLabel.Text = this.error.Message;
			this.cancelButton.Text = "Close";
			this.cancelButton.Enabled = true;
		}

		private void worker_ProgressChanged(object sender, ProgressChangedEventArgs e)
		{
			this.messageLabel.Text = e.Message;
			this.progressBar.Value = Math.Max(0, Math.Min(100, e.Percent));
			// The worker holds the UI thread, so paint now.
			Application.DoEvents();
		}

		private void cancelButton_Click(object sender, EventArgs e)
		{
			if (this.running)
				this.worker.Stop();
			else
				this.Close();
		}
	}
}
