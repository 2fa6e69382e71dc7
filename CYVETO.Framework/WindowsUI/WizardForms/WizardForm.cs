/*
 * Extends the library wizard form with a File and Help menu and a shaded strip docked along the
 * bottom behind the inherited Previous, Next and Cancel buttons. The File menu exits the
 * application, and Check for Update launches an updater found beside the executable.
 */
using System;
using System.Drawing;
using System.ComponentModel;
using System.Windows.Forms;			
using System.Resources;
using LanneTor.Components.Windows.Forms.Wizards;
using System.Diagnostics;
using System.IO;
using System.Xml.Serialization;

namespace CYVETO.Framework.WindowsUI.WizardForms
{
	/// <summary>
	/// Base wizard window with menu, button strip and dividers.
	/// </summary>
	public class WizardForm : LanneTor.Components.Windows.Forms.Wizards.WizardForm
	{
		private System.Windows.Forms.MainMenu MainMenu;
		private System.Windows.Forms.MenuItem fileMenuItem;
		private System.Windows.Forms.MenuItem exitMenuItem;
		public System.Windows.Forms.MenuItem helpMenuItem;
		public System.Windows.Forms.MenuItem kbMenuItem;
		public System.Windows.Forms.MenuItem aboutMenuItem;
		public System.Windows.Forms.MenuItem runUnitTestsMenuItem;
		private System.Windows.Forms.MenuItem checkForUpdateMenuItem;
		private System.Windows.Forms.MenuItem fileSeparatorMenuItem;
		private System.Windows.Forms.MenuItem helpSeparatorMenuItem;
		/// <summary>
		/// 48 pixels high, docked to the bottom at y 422, so the buttons at y 432 sit inside it.
		/// </summary>
		private System.Windows.Forms.Panel ButtonBackground;
		/// <summary>
		/// Placed ahead of ButtonBackground in control order, so ButtonBackground docks first and
		/// this 2-pixel line lands just above it, at y 420.
		/// </summary>
		private System.Windows.Forms.Panel BottomDivider;
		private System.Windows.Forms.PictureBox pictureBox1;
		/// <summary>
		/// Required designer variable.
		/// </summary>
		private System.ComponentModel.IContainer components = null;

		/// <summary>
		/// Default constructor
		/// </summary>
		public WizardForm()
		{

			// Minimum and maximum size are both set to 640 by 504, so the window cannot be
			// resized.
			InitializeComponent();

		}

		/// <summary>
		/// Constructor
		/// </summary>
		/// <param name="startPage"></param>
		/// <param name="title"></param>
		/// <param name="enableCrossFade"></param>
		/// <param name="supportResize"></param>
		public WizardForm(PageBase startPage, string title, bool enableCrossFade, bool supportResize) : base(startPage, title, enableCrossFade, supportResize)
		{
			InitializeComponent();
		}


		/// <summary>
		/// Clean up any resources being used.
		/// </summary>
		protected override void Dispose( bool disposing )
		{
			if( disposing )
			{
				if(components != null)
				{
					components.Dispose();
				}
			}
			base.Dispose( disposing );
		}

		#region Windows Form Designer generated code
		/// <summary>
		/// Required method for Designer support - do not modify
		/// the contents of this method with the code editor.
		/// </summary>
		private void InitializeComponent() 
		{
			System.Resources.ResourceManager resources = new System.Resources.ResourceManager(typeof(WizardForm));
			this.MainMenu = new System.Windows.Forms.MainMenu();
			this.fileMenuItem = new System.Windows.Forms.MenuItem();
			this.fileSeparatorMenuItem = new System.Windows.Forms.MenuItem();
			this.exitMenuItem = new System.Windows.Forms.MenuItem();
			this.helpMenuItem = new System.Windows.Forms.MenuItem();
			this.checkForUpdateMenuItem = new System.Windows.Forms.MenuItem();
			this.kbMenuItem = new System.Windows.Forms.MenuItem();
			this.runUnitTestsMenuItem = new System.Windows.Forms.MenuItem();
			this.helpSeparatorMenuItem = new System.Windows.Forms.MenuItem();
			this.aboutMenuItem = new System.Windows.Forms.MenuItem();
			this.ButtonBackground = new System.Windows.Forms.Panel();
			this.pictureBox1 = new System.Windows.Forms.PictureBox();
			this.BottomDivider = new System.Windows.Forms.Panel();
			this.ButtonBackground.SuspendLayout();
			this.SuspendLayout();
			// 
			// Cancel
			// 
			this.Cancel.Font = new System.Drawing.Font("Verdana", 9F);
			this.Cancel.Location = new System.Drawing.Point(545, 432);
			this.Cancel.Name = "Cancel";
			// 
			// Next
			// 
			this.Next.Font = new System.Drawing.Font("Verdana", 9F);
			this.Next.Location = new System.Drawing.Point(453, 432);
			this.Next.Name = "Next";
			// 
			// Previous
			// 
			this.Previous.Font = new System.Drawing.Font("Verdana", 9F);
			this.Previous.Location = new System.Drawing.Point(361, 432);
			this.Previous.Name = "Previous";
			this.Previous.Click += new System.EventHandler(this.Previous_Click);
			// 
			// MainMenu
			// 
			this.MainMenu.MenuItems.AddRange(new System.Windows.Forms.MenuItem[] {
																					 this.fileMenuItem,
																					 this.helpMenuItem});
			// 
			// fileMenuItem
			// 
			this.fileMenuItem.Index = 0;
			this.fileMenuItem.MenuItems.AddRange(new System.Windows.Forms.MenuItem[] {
																						 this.fileSeparatorMenuItem,
																						 this.exitMenuItem});
			this.fileMenuItem.Text = "&File";
			// 
			// fileSeparatorMenuItem
			// 
			this.fileSeparatorMenuItem.Index = 0;
			this.fileSeparatorMenuItem.Text = "-";
			// 
			// exitMenuItem
			// 
			this.exitMenuItem.Index = 1;
			this.exitMenuItem.Text = "E&xit";
			this.exitMenuItem.Click += new System.EventHandler(this.exitMenuItem_Click);
			// 
			// helpMenuItem
			// 
			this.helpMenuItem.Index = 1;
			this.helpMenuItem.MenuItems.AddRange(new System.Windows.Forms.MenuItem[] {
																						  this.checkForUpdateMenuItem,
																						  this.kbMenuItem,
																						  this.runUnitTestsMenuItem,
																						  this.helpSeparatorMenuItem,
																						  this.aboutMenuItem});
			this.helpMenuItem.Text = "&Help";
			// 
			// checkForUpdateMenuItem
			// 
			this.checkForUpdateMenuItem.Index = 0;
			this.checkForUpdateMenuItem.Text = "&Check for Update";
			this.checkForUpdateMenuItem.Click += new System.EventHandler(this.checkForUpdateMenuItem_Click);
			// 
			// kbMenuItem
			// 
			this.kbMenuItem.Index = 1;
			this.kbMenuItem.Text = "&Knowledge Base";
			// 
			// runUnitTestsMenuItem
			// 
			this.runUnitTestsMenuItem.Index = 2;
			this.runUnitTestsMenuItem.Text = "&Run Unit Tests";
			// 
			// helpSeparatorMenuItem
			// 
			this.helpSeparatorMenuItem.Index = 3;
			this.helpSeparatorMenuItem.Text = "-";
			// 
			// aboutMenuItem
			// 
			this.aboutMenuItem.Index = 4;
			this.aboutMenuItem.Text = "&About this Product";
			// 
			// ButtonBackground
			// 
			this.ButtonBackground.BackColor = System.Drawing.Color.FromArgb(((System.Byte)(239)), ((System.Byte)(242)), ((System.Byte)(242)));
			this.ButtonBackground.Controls.Add(this.pictureBox1);
			this.ButtonBackground.Dock = System.Windows.Forms.DockStyle.Bottom;
			this.ButtonBackground.Location = new System.Drawing.Point(0, 422);
			this.ButtonBackground.Name = "ButtonBackground";
			this.ButtonBackground.Size = new System.Drawing.Size(632, 48);
			this.ButtonBackground.TabIndex = 5;
			// 
			// pictureBox1
			// 
			this.pictureBox1.Image = ((System.Drawing.Image)(resources.GetObject("pictureBox1.Image")));
			this.pictureBox1.Location = new System.Drawing.Point(16, 8);
			this.pictureBox1.Name = "pictureBox1";
			this.pictureBox1.Size = new System.Drawing.Size(48, 40);
			this.pictureBox1.TabIndex = 0;
			this.pictureBox1.TabStop = false;
			// 
			// BottomDivider
			// 
			this.BottomDivider.BackColor = System.Drawing.Color.FromArgb(((System.Byte)(243)), ((System.Byte)(17)), ((System.Byte)(11)));
			this.BottomDivider.Dock = System.Windows.Forms.DockStyle.Bottom;
			this.BottomDivider.Location = new System.Drawing.Point(0, 420);
			this.BottomDivider.Name = "BottomDivider";
			this.BottomDivider.Size = new System.Drawing.Size(632, 2);
			this.BottomDivider.TabIndex = 6;
			// 
			// WizardForm
			// 
			this.AutoScaleBaseSize = new System.Drawing.Size(5, 13);
			this.ClientSize = new System.Drawing.Size(632, 470);
			this.Controls.Add(this.BottomDivider);
			this.Controls.Add(this.ButtonBackground);
			this.Icon = ((System.Drawing.Icon)(resources.GetObject("$this.Icon")));
			this.MaximumSize = new System.Drawing.Size(640, 504);
			this.Menu = this.MainMenu;
			this.MinimumSize = new System.Drawing.Size(640, 504);
			this.Name = "WizardForm";
			this.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen;
			this.Controls.SetChildIndex(this.ButtonBackground, 0);
			this.Controls.SetChildIndex(this.BottomDivider, 0);
			this.Controls.SetChildIndex(this.Previous, 0);
			this.Controls.SetChildIndex(this.Next, 0);
			this.Controls.SetChildIndex(this.Cancel, 0);
			this.ButtonBackground.ResumeLayout(false);
			this.ResumeLayout(false);

		}
		#endregion

		private void exitMenuItem_Click(object sender, System.EventArgs e)
		{
			// Ends the whole application, not just this form.
			Application.Exit();
		}


		private void checkForUpdateMenuItem_Click(object sender, System.EventArgs e)
		{
			string updater = Application.ExecutablePath;
			int position = updater.LastIndexOf(Path.DirectorySeparatorChar);
			// For C:\App\Setup.exe, cutting at the last separator gives C:\App, so the updater
			// path becomes C:\App\WiseUpdt.exe.
			updater = updater.Substring(0, position) + "\\WiseUpdt.exe";

			if (!File.Exists(updater))
				MessageBox.Show("The Wise updater was not found at:\r\n" + updater, Application.ProductName, MessageBoxButtons.OK , MessageBoxIcon.Information);
			else
			{
				// Launch failures are shown in a message box rather than thrown, just as a missing
				// updater is.
				try
				{
					Process.Start(updater);
				}
				catch (Exception ex)
				{
					MessageBox.Show("There was an error running the Wise updater at:\r\n" + updater + "\r\n" + ex.Message, Application.ProductName, MessageBoxButtons.OK , MessageBoxIcon.Information);
				}
			}
		}

		private void Previous_Click(object sender, System.EventArgs e)
		{
		
			
		}
	}
}
