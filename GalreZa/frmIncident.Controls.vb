Partial Class frmIncident
	Inherits CYVETO.Framework.WindowsUI.BaseForm

    ''' <summary>
    ''' Declared WithEvents so any method of this partial class can handle the control's events with
    ''' a Handles clause. Assigning a new control to the field moves those handlers from the old
    ''' control to the new one.
    ''' </summary>
    Friend WithEvents cmbActualTime As System.Windows.Forms.ComboBox
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents PictureBox9 As System.Windows.Forms.PictureBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    ''' <summary>
    ''' A NumericUpDown holds a Decimal Value, kept between its Minimum and Maximum, so code that
    ''' wants an Integer must convert it rather than assume one.
    ''' </summary>
    Friend WithEvents updPriorityNo As System.Windows.Forms.NumericUpDown
    Friend WithEvents cmbPriority As System.Windows.Forms.ComboBox
    ''' <summary>
    ''' This field and the others declared Public can be reached from outside the assembly, unlike
    ''' the Friend ones. Narrowing their access can break such callers.
    ''' </summary>
    Public WithEvents lblPriorityNo As System.Windows.Forms.Label
    Public WithEvents txtIncidentID As System.Windows.Forms.TextBox
    Public WithEvents lblIncidentID As System.Windows.Forms.Label
    Public WithEvents lblPriority As System.Windows.Forms.Label
    Public WithEvents txtSubject As System.Windows.Forms.TextBox
    Public WithEvents lblSubject As System.Windows.Forms.Label
    Friend WithEvents cmbStatus As System.Windows.Forms.ComboBox
    Public WithEvents lblStatus As System.Windows.Forms.Label
    Public WithEvents Label11 As System.Windows.Forms.Label
    ''' <summary>
    ''' A LinkLabel reports clicks through its LinkClicked event, which this WithEvents field lets a
    ''' Handles clause receive.
    ''' </summary>
    Friend WithEvents ItemURL As System.Windows.Forms.LinkLabel
    Friend WithEvents Panel14 As System.Windows.Forms.Panel
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Public WithEvents cmdAlterDestination As System.Windows.Forms.Button
    Public WithEvents txtDestinationFolder As System.Windows.Forms.TextBox
    Public WithEvents lblProject As System.Windows.Forms.Label
    Friend WithEvents PictureBox7 As System.Windows.Forms.PictureBox
    Friend WithEvents Panel15 As System.Windows.Forms.Panel
    ''' <summary>
    ''' A CheckBox's state is read through Checked, or through CheckState when the box allows three
    ''' states.
    ''' </summary>
    Public WithEvents chkSendReply As System.Windows.Forms.CheckBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Public WithEvents chkAdditionalItem As System.Windows.Forms.CheckBox
    Friend WithEvents Panel12 As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents PictureBox6 As System.Windows.Forms.PictureBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Panel13 As System.Windows.Forms.Panel
    ''' <summary>
    ''' The update date is shown in a TextBox, so its contents are plain text, not a DateTime, and
    ''' any date use needs parsing.
    ''' </summary>
    Public WithEvents lblDateUpdated As System.Windows.Forms.Label
    Public WithEvents txtEmpUpdated As System.Windows.Forms.TextBox
    Public WithEvents txtCurrentUser As System.Windows.Forms.TextBox
    Public WithEvents lblEmpUpdate As System.Windows.Forms.Label
    Public WithEvents lblCurrentUser As System.Windows.Forms.Label
    Public WithEvents txtDateUpdated As System.Windows.Forms.TextBox

End Class
