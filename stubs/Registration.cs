// Stand-in for the licence component CYVETO.Registration2003: the registration check and the about box.
// There is no licence here and no key: IsRegistered always answers false, so no start passes the check.
using System;
using System.Drawing;
using System.Windows.Forms;

namespace CYVETO.Registration2003
{
    public enum enumRegisterType { Uses }

    public class Registration
    {
        readonly AboutDialog about;

        // version comes as String from one caller and as Double from others.
        public Registration(enumRegisterType type, int trialUses, string product, object version, string description, string docoLink, string productsLink)
        {
            about = new AboutDialog(product, version, description, docoLink, productsLink);
        }

        // The check the add-in's start asks. It always refuses.
        public static bool IsRegistered { get { return false; } }

        public void ShowAbout() { about.ShowAbout(); }
    }

    public class AboutDialog
    {
        readonly string product, text;

        public AboutDialog(string product, object version, string description, string docoLink, string productsLink)
        {
            this.product = product;
            text = string.Join(Environment.NewLine, product, "Version " + Convert.ToString(version), description,
                "Documentation: " + docoLink, "Products: " + productsLink, "", "Unregistered");
        }

        // A plain modal about box.
        public void ShowAbout()
        {
            using (var f = new Form { Text = "About " + product, FormBorderStyle = FormBorderStyle.FixedDialog, MaximizeBox = false,
                MinimizeBox = false, StartPosition = FormStartPosition.CenterScreen, ClientSize = new Size(420, 200) })
            {
                var ok = new Button { Text = "OK", DialogResult = DialogResult.OK, Location = new Point(330, 160) };
                f.Controls.Add(new Label { Text = text, Location = new Point(12, 12), Size = new Size(396, 140) });
                f.Controls.Add(ok);
                f.AcceptButton = ok;
                f.ShowDialog();
            }
        }
    }
}
