/*
 * A wizard page is a user control that holds its own settings for the wizard's Previous, Next and
 * Cancel buttons, including the Cancel caption. When a page is assigned to WizardForm.Page, the
 * form copies these settings onto its real buttons. Calls to ButtonClick go on to the hosting
 * WizardForm, which raises its ButtonClicked event with the page that is showing.
 */
namespace LanneTor.Components.Windows.Forms.Wizards
{
  using System.Drawing;
  using System.ComponentModel;
  using System.Windows.Forms;

  internal delegate void ButtonsUpdateDelegate();

	public class PageBase : UserControl
	{
		/// <summary>
		/// Every flag starts true, so a page shows and enables all three buttons unless it changes
		/// them. WizardForm reads the flags only when the page is assigned, so later changes take
		/// effect only when the page is set again.
		/// </summary>
		private bool buttonNextVisible = true;
		private bool buttonNextEnabled = true;
		private bool buttonPreviousVisible = true;
		private bool buttonPreviousEnabled = true;
		private bool buttonCancelVisible = true;
		private bool buttonCancelEnabled = true;
		private string buttonCancelText = "Cancel";

		public PageBase()
		{
			// This call is required by the Windows.Forms Designer.
			InitializeComponent();
		}

		private void InitializeComponent()
		{
			this.Font = new System.Drawing.Font("Verdana", 9F);
			// 
			// PageBase
			// 
			this.Name = "PageBase";
			this.Size = new System.Drawing.Size(554, 386);
		}

		#region Content Visibility / UI "Categories"
                      
		[Description("Determines whether the 'Next' button should be visible to the user")]
		public bool ButtonNextVisible
		{
			get{return this.buttonNextVisible;}
			set{this.buttonNextVisible = value;}
		}

    [Description("Determines whether the 'Next' button should be enabled for the user")]
    public bool ButtonNextEnabled
    {
      get{return this.buttonNextEnabled;}
      set{this.buttonNextEnabled = value;}
    }

    [Description("Determines whether the 'Previous' button should be visible to the user")]
    public bool ButtonPreviousVisible
    {
      get{return this.buttonPreviousVisible;}
      set{this.buttonPreviousVisible = value;}
    }

    [Description("Determines whether the 'Previous' button should be enabled for the user")]
    public bool ButtonPreviousEnabled
    {
      get{return this.buttonPreviousEnabled;}
      set{this.buttonPreviousEnabled = value;}
    }

    [Description("Determines whether the 'Cancel' button should be visible to the user")]
    public bool ButtonCancelVisible
    {
      get{return this.buttonCancelVisible;}
      set{this.buttonCancelVisible = value;}
    }

    [Description("Determines whether the 'Cancel' button should be enabled for the user")]
    public bool ButtonCancelEnabled
    {
      get{return this.buttonCancelEnabled;}
      set{this.buttonCancelEnabled = value;}
    }

    [Description("Determines the text that should be displayed for the 'Cancel' button. This may be change to values such as 'Finish' for certain pages.")]
    public string ButtonCancelText
    {
      get{return this.buttonCancelText;}
      set{this.buttonCancelText = value;}
    }

    #endregion

    #region Event Handlers

    /// <summary>
    /// ParentForm must be a WizardForm. Without a parent form, or with another form type, this line
    /// throws.
    /// </summary>
    public virtual void ButtonClick(Buttons button)
    {
      ((WizardForm)this.ParentForm).ButtonClick(button);
    }

    #endregion
  }
}
