/*
 * Checks that ProgressForm runs an IProgressWorker in a modal dialog, using a stub worker that
 * keeps its start arguments, reports one step at 50 and may then throw. Each test gets a new form
 * that closes itself and rethrows instead of showing errors. It also gets a ten-second timer that
 * closes a dialog still open and records the timeout.
 */
using System;
using System.Threading;
using System.Windows.Forms;
using NUnit.Framework;
using CYVETO.Framework.WindowsUI;

[TestFixture, Apartment(ApartmentState.STA)]
public class ProgressFormTests
{
	class Worker : IProgressWorker
	{
		/// <summary>
		/// When set, Start throws this after reporting progress, so the test can see the same
		/// instance reach ShowDialog's caller.
		/// </summary>
		public Exception Failure;
		public object[] Args;
		public event ProgressChangedEventHandler ProgressChanged;

		public void Start(params object[] args)
		{
			Args = args;
			ProgressChanged(this, new ProgressChangedEventArgs("Half way", 50));
			if (Failure != null)
				throw Failure;
		}

		public void Stop()
		{
		}
	}

	ProgressForm form;
	System.Windows.Forms.Timer watchdog;
	bool timedOut;

	[SetUp]
	public void SetUp()
	{
		form = new ProgressForm("Test progress");
		form.ShowExceptionsAndPause = false;
		form.ThrowExceptions = true;
		form.AutoClose = true;
		// Closes the dialog should it not close by itself, so a failure cannot hang the run.
		timedOut = false;
		watchdog = new System.Windows.Forms.Timer();
		// 10000 ms; a Windows Forms timer ticks on the modal dialog's message loop, so its handler
		// can close the form.
		watchdog.Interval = 10000;
		watchdog.Tick += delegate { watchdog.Stop(); timedOut = true; form.Close(); };
		watchdog.Start();
	}

	[TearDown]
	public void TearDown()
	{
		watchdog.Dispose();
		form.Dispose();
	}

	[Test]
	public void ClosesByItselfWhenTheWorkerReturns()
	{
		Worker worker = new Worker();
		object[] args = { "a", 1 };
		DialogResult result = form.ShowDialog(worker, args);
		Assert.IsFalse(timedOut);
		Assert.AreEqual(DialogResult.OK, result);
		Assert.AreSame(args, worker.Args);
		Assert.IsFalse(form.Visible);
	}

	[Test]
	public void HandsTheWorkersExceptionToTheCaller()
	{
		Worker worker = new Worker();
		worker.Failure = new ApplicationException("no data");
		ApplicationException ex = Assert.Throws<ApplicationException>(delegate { form.ShowDialog(worker, new object[0]); });
		Assert.AreSame(worker.Failure, ex);
		Assert.IsFalse(timedOut);
	}
}
