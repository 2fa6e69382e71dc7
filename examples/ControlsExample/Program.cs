// Shows the LanneTor controls (GrooveLine, Line, PasswordTextBox, PathLabel) on CYVETO wizard
// pages inside the CYVETO WizardForm, menu included.
using System;
using System.Drawing;
using System.Windows.Forms;
using LanneTor.Components.Windows.Forms;
using LanneTor.Components.Windows.Forms.Wizards;
using WizardForm = CYVETO.Framework.WindowsUI.WizardForms.WizardForm;
using CYVETO.Framework.WindowsUI.WizardForms;

/// <summary>
/// The base constructor runs first, so the title and description controls already exist when their
/// text is set here.
/// </summary>
class ExamplePage : WizardPage
{
	public ExamplePage(string title, string description)
	{
		pageTitle.Text = title;
		Description.Text = description;
	}

	/// <summary>
	/// Puts a caption label at x 24 and the control at x 180 on the same row; for example y 110
	/// with width 420 spans the control from x 180 to x 600.
	/// </summary>
	public void Add(Control control, string text, int y, int width, int height)
	{
		Controls.Add(new Label { Text = text, Location = new Point(24, y), Size = new Size(150, 20) });
		control.Location = new Point(180, y);
		control.Size = new Size(width, height);
		Controls.Add(control);
	}
}

static class Program
{
	[STAThread]
	static void Main()
	{
		ExamplePage lines = new ExamplePage("Lines and paths", "GrooveLine, Line and PathLabel.");
		lines.ButtonPreviousEnabled = false;
		lines.Add(new PathLabel { Text = Application.ExecutablePath }, "PathLabel:", 110, 420, 20);
		lines.Add(new GrooveLine(), "GrooveLine (2 px):", 150, 420, 2);
		lines.Add(new GrooveLine(), "GrooveLine (8 px):", 180, 420, 8);
		lines.Add(new Line { ForeColor = Color.Red }, "Line:", 220, 420, 1);
		lines.Add(new Line { ForeColor = Color.Blue }, "Line (slanted):", 250, 420, 30);

		ExamplePage password = new ExamplePage("Password", "PasswordTextBox; Finish closes the wizard.");
		password.ButtonNextEnabled = false;
		// Cancel, relabelled Finish, is the only way on from this page, since the ButtonClicked
		// handler below closes the wizard for any button other than Next and Previous.
		password.ButtonCancelText = "Finish";
		password.Add(new PasswordTextBox { Text = "secret" }, "PasswordTextBox:", 110, 200, 22);

		// The base constructor sizes the form from this page, then the CYVETO form restyles and
		// moves the buttons; cross-fade is on and resizing is off.
		WizardForm wizard = new WizardForm(lines, "LanneTor controls example", true, false);
		wizard.aboutMenuItem.Click += delegate { MessageBox.Show(wizard, "LanneTor controls on a CYVETO wizard.", "About"); };
		// The parameter names the LanneTor type because the WizardForm alias means the CYVETO
		// form; both pages are reused, so values typed into them survive moving back and forth.
		wizard.ButtonClicked += delegate(LanneTor.Components.Windows.Forms.Wizards.WizardForm sender, ClickEventArgs e)
		{
			if (e.ButtonClicked == Buttons.Next)
				sender.Page = password;
			else if (e.ButtonClicked == Buttons.Previous)
				sender.Page = lines;
			else
				sender.Close();
		};
		Application.Run(wizard);
	}
}
