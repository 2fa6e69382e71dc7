/*
 * Drives the wizard form through its buttons and menu on an STA thread. In the first test the
 * click handler swaps between two pages, and the test checks that each page's Previous, Next and
 * Cancel settings pass to the form's buttons and that the old page leaves the form's controls. The
 * second test clicks the private exit menu item and checks that the wizard hides.
 */
using System.Reflection;
using System.Threading;
using System.Windows.Forms;
using NUnit.Framework;
using CYVETO.Framework.WindowsUI.WizardForms;
using LanneTor.Components.Windows.Forms.Wizards;
using WizardForm = CYVETO.Framework.WindowsUI.WizardForms.WizardForm;

[TestFixture, Apartment(ApartmentState.STA)]
public class WizardFormTests
{
	[Test]
	public void ButtonsSwitchPagesAndTakeEachPagesButtonStates()
	{
		WizardPage first = new WizardPage();
		first.ButtonPreviousEnabled = false;
		WizardPage last = new WizardPage();
		last.ButtonNextVisible = false;
		last.ButtonCancelText = "Finish";
		// Starts at the enum's zero value; each assertion after a click checks that the handler
		// overwrote it.
		Buttons clicked = 0;
		PageBase clickedOn = null;
		// Cross-fade on: user32 is missing under Mono, so this also shows the page comes up without it.
		using (WizardForm wizard = new WizardForm(first, "Test wizard", true, false))
		{
			// The sender is typed as the base wizard form, and setting its Page is what switches
			// pages here.
			wizard.ButtonClicked += delegate(LanneTor.Components.Windows.Forms.Wizards.WizardForm sender, ClickEventArgs e)
			{
				clicked = e.ButtonClicked;
				clickedOn = e.CurrentPage;
				// Next shows the last page and any other button shows the first, so Cancel on the
				// first page leaves it in place.
				sender.Page = e.ButtonClicked == Buttons.Next ? last : first;
			};
			wizard.Show();
			Assert.IsFalse(wizard.Previous.Enabled);

			wizard.Next.PerformClick();
			Assert.AreEqual(Buttons.Next, clicked);
			Assert.AreSame(first, clickedOn);
			Assert.AreSame(last, wizard.Page);
			Assert.IsTrue(last.Visible);
			Assert.IsFalse(wizard.Controls.Contains(first));
			Assert.IsFalse(wizard.Next.Visible);
			Assert.IsTrue(wizard.Previous.Enabled);
			Assert.AreEqual("Finish", wizard.Cancel.Text);

			wizard.Previous.PerformClick();
			Assert.AreEqual(Buttons.Previous, clicked);
			Assert.AreSame(last, clickedOn);
			Assert.AreSame(first, wizard.Page);
			Assert.IsTrue(wizard.Next.Visible);
			Assert.AreEqual("Cancel", wizard.Cancel.Text);

			wizard.Cancel.PerformClick();
			Assert.AreEqual(Buttons.Cancel, clicked);
		}
	}

	[Test]
	public void FileExitClosesTheWizard()
	{
		using (WizardForm wizard = new WizardForm(new WizardPage(), "Test wizard", false, false))
		{
			wizard.Show();
			// The menu item is a non-public field, so it is read by reflection; if the field were
			// renamed, GetField would return null and this line would throw.
			MenuItem exit = (MenuItem)typeof(WizardForm).GetField("exitMenuItem", BindingFlags.NonPublic | BindingFlags.Instance).GetValue(wizard);
			exit.PerformClick();
			Assert.IsFalse(wizard.Visible);
		}
	}
}
