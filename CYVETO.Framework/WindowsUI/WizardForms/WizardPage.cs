/*
 * Supplies a page header for wizard pages: a background-image panel holding the title, description
 * and logo labels, with a 2-pixel divider beneath it.
 */
using System;
using System.ComponentModel;
using System.Windows.Forms;
using System.Drawing;
using System.Resources;
using LanneTor.Components.Windows.Forms.Wizards;

namespace CYVETO.Framework.WindowsUI.WizardForms
{
	/// <summary>
	/// Base wizard page with a header showing title, description and logo.
	/// </summary>
	public class WizardPage : LanneTor.Components.Windows.Forms.Wizards.PageBase
	{
		/// <summary>
		/// Added after TopDivider, so it docks first and takes the top 80 pixels, leaving the
		/// divider at y 80 below it.
		/// </summary>
		private System.Windows.Forms.Panel GraphicsPanel;
		private System.Windows.Forms.Panel TopDivider;
		/// <summary>
		/// Protected so derived pages can replace the placeholder texts Title, Description and
		/// Application Logo; the logo is anchored top-right.
		/// </summary>
		protected System.Windows.Forms.Label pageTitle;
		protected System.Windows.Forms.Label Description;
		protected System.Windows.Forms.Label ApplicationLogo;

		/// <summary>
		/// Required designer variable.
		/// </summary>
		private System.ComponentModel.IContainer components = null;



		public WizardPage()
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
			System.Resources.ResourceManager resources = new System.Resources.ResourceManager(typeof(WizardPage));
			this.pageTitle = new System.Windows.Forms.Label();
			this.TopDivider = new System.Windows.Forms.Panel();
			this.Description = new System.Windows.Forms.Label();
			this.GraphicsPanel = new System.Windows.Forms.Panel();
			this.ApplicationLogo = new System.Windows.Forms.Label();
			this.GraphicsPanel.SuspendLayout();
			this.SuspendLayout();
			// 
			// pageTitle
			// 
			this.pageTitle.BackColor = System.Drawing.Color.Transparent;
			this.pageTitle.Font = new System.Drawing.Font("Verdana", 9F, System.Drawing.FontStyle.Bold);
			this.pageTitle.Location = new System.Drawing.Point(8, 8);
			this.pageTitle.Name = "pageTitle";
			this.pageTitle.Size = new System.Drawing.Size(232, 16);
			this.pageTitle.TabIndex = 0;
			this.pageTitle.Text = "Title";
			// 
			// TopDivider
			// 
			this.TopDivider.BackColor = System.Drawing.Color.FromArgb(((System.Byte)(243)), ((System.Byte)(17)), ((System.Byte)(11)));
			this.TopDivider.Dock = System.Windows.Forms.DockStyle.Top;
			this.TopDivider.Location = new System.Drawing.Point(0, 80);
			this.TopDivider.Name = "TopDivider";
			this.TopDivider.Size = new System.Drawing.Size(632, 2);
			this.TopDivider.TabIndex = 1;
			// 
			// Description
			// 
			this.Description.BackColor = System.Drawing.Color.Transparent;
			this.Description.Font = new System.Drawing.Font("Verdana", 9F);
			this.Description.Location = new System.Drawing.Point(24, 32);
			this.Description.Name = "Description";
			this.Description.Size = new System.Drawing.Size(336, 40);
			this.Description.TabIndex = 1;
			this.Description.Text = "Description";
			// 
			// GraphicsPanel
			// 
			this.GraphicsPanel.BackgroundImage = ((System.Drawing.Image)(resources.GetObject("GraphicsPanel.BackgroundImage")));
			this.GraphicsPanel.Controls.Add(this.ApplicationLogo);
			this.GraphicsPanel.Controls.Add(this.pageTitle);
			this.GraphicsPanel.Controls.Add(this.Description);
			this.GraphicsPanel.Dock = System.Windows.Forms.DockStyle.Top;
			this.GraphicsPanel.Location = new System.Drawing.Point(0, 0);
			this.GraphicsPanel.Name = "GraphicsPanel";
			this.GraphicsPanel.Size = new System.Drawing.Size(632, 80);
			this.GraphicsPanel.TabIndex = 0;
			// 
			// ApplicationLogo
			// 
			this.ApplicationLogo.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
			this.ApplicationLogo.BackColor = System.Drawing.Color.Transparent;
			this.ApplicationLogo.ImageAlign = System.Drawing.ContentAlignment.MiddleRight;
			this.ApplicationLogo.Location = new System.Drawing.Point(384, 8);
			this.ApplicationLogo.Name = "ApplicationLogo";
			this.ApplicationLogo.Size = new System.Drawing.Size(240, 56);
			this.ApplicationLogo.TabIndex = 2;
			this.ApplicationLogo.Text = "Application Logo";
			// 
			// WizardPage
			// 
			this.BackColor = System.Drawing.SystemColors.ControlLightLight;
			this.Controls.Add(this.TopDivider);
			this.Controls.Add(this.GraphicsPanel);
			this.Name = "WizardPage";
			this.Size = new System.Drawing.Size(632, 448);
			this.GraphicsPanel.ResumeLayout(false);
			this.ResumeLayout(false);

		}
		#endregion
	}
}
