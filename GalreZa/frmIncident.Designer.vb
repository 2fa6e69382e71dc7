Option Strict Off
Option Explicit On

Partial Class frmIncident
	Inherits CYVETO.Framework.WindowsUI.BaseForm
#Region "Windows Form Designer generated code "
	Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmIncident))
        Me.cmdOK = New System.Windows.Forms.Button
        Me.cmdRefreshData = New System.Windows.Forms.Button
        Me.btnResolveName = New System.Windows.Forms.Button
        Me.cmdCancel = New System.Windows.Forms.Button
        Me.txtRequestedBy = New System.Windows.Forms.TextBox
        Me.lblAllocatedTo = New System.Windows.Forms.Label
        Me.lblRequestedBy = New System.Windows.Forms.Label
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider
        Me.txtAllocatedTo = New System.Windows.Forms.TextBox
        Me.dtpDateCompleted = New System.Windows.Forms.DateTimePicker
        Me.dtpDateRequired = New System.Windows.Forms.DateTimePicker
        Me.updPriorityNo = New System.Windows.Forms.NumericUpDown
        Me.cmbPriority = New System.Windows.Forms.ComboBox
        Me.txtIncidentID = New System.Windows.Forms.TextBox
        Me.txtSubject = New System.Windows.Forms.TextBox
        Me.cmbStatus = New System.Windows.Forms.ComboBox
        Me.ItemURL = New System.Windows.Forms.LinkLabel
        Me.txtDestinationFolder = New System.Windows.Forms.TextBox
        Me.txtEmpUpdated = New System.Windows.Forms.TextBox
        Me.txtCurrentUser = New System.Windows.Forms.TextBox
        Me.txtDateUpdated = New System.Windows.Forms.TextBox
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.Label13 = New System.Windows.Forms.Label
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.TabControl = New System.Windows.Forms.TabControl
        Me.TabPageGeneral = New System.Windows.Forms.TabPage
        Me.Panel14 = New System.Windows.Forms.Panel
        Me.Label17 = New System.Windows.Forms.Label
        Me.Label19 = New System.Windows.Forms.Label
        Me.Panel15 = New System.Windows.Forms.Panel
        Me.chkSendReply = New System.Windows.Forms.CheckBox
        Me.cmbActualTime = New System.Windows.Forms.ComboBox
        Me.lblActualTime = New System.Windows.Forms.Label
        Me.lblDateCompleted = New System.Windows.Forms.Label
        Me.PictureBox7 = New System.Windows.Forms.PictureBox
        Me.Panel10 = New System.Windows.Forms.Panel
        Me.Label9 = New System.Windows.Forms.Label
        Me.PictureBox5 = New System.Windows.Forms.PictureBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.Panel11 = New System.Windows.Forms.Panel
        Me.chkAdditionalItem = New System.Windows.Forms.CheckBox
        Me.cmbEstimatedTime = New System.Windows.Forms.ComboBox
        Me.lblDateRequired = New System.Windows.Forms.Label
        Me.lblEstimatedHours = New System.Windows.Forms.Label
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.Label23 = New System.Windows.Forms.Label
        Me.PictureBox9 = New System.Windows.Forms.PictureBox
        Me.Label18 = New System.Windows.Forms.Label
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.lblPriorityNo = New System.Windows.Forms.Label
        Me.lblIncidentID = New System.Windows.Forms.Label
        Me.lblPriority = New System.Windows.Forms.Label
        Me.lblSubject = New System.Windows.Forms.Label
        Me.lblStatus = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.TabPageProject = New System.Windows.Forms.TabPage
        Me.Panel12 = New System.Windows.Forms.Panel
        Me.Label1 = New System.Windows.Forms.Label
        Me.PictureBox6 = New System.Windows.Forms.PictureBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Panel13 = New System.Windows.Forms.Panel
        Me.lblDateUpdated = New System.Windows.Forms.Label
        Me.lblEmpUpdate = New System.Windows.Forms.Label
        Me.lblCurrentUser = New System.Windows.Forms.Label
        Me.Panel4 = New System.Windows.Forms.Panel
        Me.Label3 = New System.Windows.Forms.Label
        Me.PictureBox2 = New System.Windows.Forms.PictureBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.Panel5 = New System.Windows.Forms.Panel
        Me.cmdAlterDestination = New System.Windows.Forms.Button
        Me.lblProject = New System.Windows.Forms.Label
        Me.Panel6 = New System.Windows.Forms.Panel
        Me.Label5 = New System.Windows.Forms.Label
        Me.PictureBox3 = New System.Windows.Forms.PictureBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.Panel7 = New System.Windows.Forms.Panel
        Me.imgMoveEmail = New System.Windows.Forms.PictureBox
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        CType(Me.updPriorityNo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.TabControl.SuspendLayout()
        Me.TabPageGeneral.SuspendLayout()
        Me.Panel14.SuspendLayout()
        Me.Panel15.SuspendLayout()
        Me.Panel10.SuspendLayout()
        Me.Panel11.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.TabPageProject.SuspendLayout()
        Me.Panel12.SuspendLayout()
        Me.Panel13.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.Panel6.SuspendLayout()
        Me.Panel7.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmdOK
        '
        Me.cmdOK.BackColor = System.Drawing.SystemColors.Control
        Me.cmdOK.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdOK.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmdOK.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdOK.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdOK.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdOK.ImageIndex = 0
        Me.cmdOK.Location = New System.Drawing.Point(352, 496)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdOK.Size = New System.Drawing.Size(75, 25)
        Me.cmdOK.TabIndex = 3
        Me.cmdOK.Text = "&Save"
        '
        'cmdRefreshData
        '
        Me.cmdRefreshData.BackColor = System.Drawing.SystemColors.Control
        Me.cmdRefreshData.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdRefreshData.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmdRefreshData.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdRefreshData.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdRefreshData.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdRefreshData.Location = New System.Drawing.Point(8, 496)
        Me.cmdRefreshData.Name = "cmdRefreshData"
        Me.cmdRefreshData.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdRefreshData.Size = New System.Drawing.Size(75, 25)
        Me.cmdRefreshData.TabIndex = 2
        Me.cmdRefreshData.Text = "&Refresh"
        '
        'btnResolveName
        '
        Me.btnResolveName.BackColor = System.Drawing.SystemColors.Control
        Me.btnResolveName.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnResolveName.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnResolveName.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnResolveName.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnResolveName.Location = New System.Drawing.Point(342, 46)
        Me.btnResolveName.Name = "btnResolveName"
        Me.btnResolveName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnResolveName.Size = New System.Drawing.Size(75, 25)
        Me.btnResolveName.TabIndex = 4
        Me.btnResolveName.Text = "&Check"
        '
        'cmdCancel
        '
        Me.cmdCancel.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCancel.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmdCancel.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCancel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCancel.Location = New System.Drawing.Point(446, 496)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdCancel.Size = New System.Drawing.Size(75, 25)
        Me.cmdCancel.TabIndex = 4
        Me.cmdCancel.Text = "&Cancel"
        '
        'txtRequestedBy
        '
        Me.txtRequestedBy.BackColor = System.Drawing.Color.White
        Me.txtRequestedBy.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ErrorProvider1.SetIconAlignment(Me.txtRequestedBy, System.Windows.Forms.ErrorIconAlignment.MiddleLeft)
        Me.txtRequestedBy.Location = New System.Drawing.Point(96, 17)
        Me.txtRequestedBy.Name = "txtRequestedBy"
        Me.txtRequestedBy.Size = New System.Drawing.Size(320, 21)
        Me.txtRequestedBy.TabIndex = 1
        Me.txtRequestedBy.Tag = "Mandatory"
        Me.txtRequestedBy.Text = ""
        '
        'lblAllocatedTo
        '
        Me.lblAllocatedTo.BackColor = System.Drawing.SystemColors.Control
        Me.lblAllocatedTo.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblAllocatedTo.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.lblAllocatedTo.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAllocatedTo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblAllocatedTo.Location = New System.Drawing.Point(8, 50)
        Me.lblAllocatedTo.Name = "lblAllocatedTo"
        Me.lblAllocatedTo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblAllocatedTo.Size = New System.Drawing.Size(75, 17)
        Me.lblAllocatedTo.TabIndex = 2
        Me.lblAllocatedTo.Text = "Allocated To"
        '
        'lblRequestedBy
        '
        Me.lblRequestedBy.BackColor = System.Drawing.SystemColors.Control
        Me.lblRequestedBy.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblRequestedBy.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.lblRequestedBy.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRequestedBy.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblRequestedBy.Location = New System.Drawing.Point(8, 17)
        Me.lblRequestedBy.Name = "lblRequestedBy"
        Me.lblRequestedBy.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblRequestedBy.Size = New System.Drawing.Size(75, 17)
        Me.lblRequestedBy.TabIndex = 0
        Me.lblRequestedBy.Text = "Requested By"
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.BlinkStyle = System.Windows.Forms.ErrorBlinkStyle.NeverBlink
        Me.ErrorProvider1.ContainerControl = Me
        Me.ErrorProvider1.DataMember = ""
        '
        'txtAllocatedTo
        '
        Me.txtAllocatedTo.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ErrorProvider1.SetIconAlignment(Me.txtAllocatedTo, System.Windows.Forms.ErrorIconAlignment.MiddleLeft)
        Me.txtAllocatedTo.Location = New System.Drawing.Point(96, 47)
        Me.txtAllocatedTo.Name = "txtAllocatedTo"
        Me.txtAllocatedTo.Size = New System.Drawing.Size(240, 21)
        Me.txtAllocatedTo.TabIndex = 3
        Me.txtAllocatedTo.Tag = "Mandatory"
        Me.txtAllocatedTo.Text = ""
        '
        'dtpDateCompleted
        '
        Me.dtpDateCompleted.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dtpDateCompleted.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.ErrorProvider1.SetIconAlignment(Me.dtpDateCompleted, System.Windows.Forms.ErrorIconAlignment.MiddleLeft)
        Me.dtpDateCompleted.Location = New System.Drawing.Point(96, 54)
        Me.dtpDateCompleted.Name = "dtpDateCompleted"
        Me.dtpDateCompleted.ShowCheckBox = True
        Me.dtpDateCompleted.Size = New System.Drawing.Size(103, 21)
        Me.dtpDateCompleted.TabIndex = 3
        '
        'dtpDateRequired
        '
        Me.dtpDateRequired.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtpDateRequired.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.ErrorProvider1.SetIconAlignment(Me.dtpDateRequired, System.Windows.Forms.ErrorIconAlignment.MiddleLeft)
        Me.dtpDateRequired.Location = New System.Drawing.Point(112, 16)
        Me.dtpDateRequired.Name = "dtpDateRequired"
        Me.dtpDateRequired.ShowCheckBox = True
        Me.dtpDateRequired.Size = New System.Drawing.Size(103, 21)
        Me.dtpDateRequired.TabIndex = 1
        '
        'updPriorityNo
        '
        Me.ErrorProvider1.SetIconAlignment(Me.updPriorityNo, System.Windows.Forms.ErrorIconAlignment.MiddleLeft)
        Me.updPriorityNo.Location = New System.Drawing.Point(304, 118)
        Me.updPriorityNo.Name = "updPriorityNo"
        Me.updPriorityNo.Size = New System.Drawing.Size(112, 21)
        Me.updPriorityNo.TabIndex = 9
        Me.updPriorityNo.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.updPriorityNo.Value = New Decimal(New Integer() {50, 0, 0, 0})
        '
        'cmbPriority
        '
        Me.cmbPriority.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPriority.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ErrorProvider1.SetIconAlignment(Me.cmbPriority, System.Windows.Forms.ErrorIconAlignment.MiddleLeft)
        Me.cmbPriority.Location = New System.Drawing.Point(304, 92)
        Me.cmbPriority.Name = "cmbPriority"
        Me.cmbPriority.Size = New System.Drawing.Size(112, 21)
        Me.cmbPriority.TabIndex = 5
        '
        'txtIncidentID
        '
        Me.txtIncidentID.AcceptsReturn = True
        Me.txtIncidentID.AutoSize = False
        Me.txtIncidentID.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtIncidentID.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtIncidentID.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ErrorProvider1.SetIconAlignment(Me.txtIncidentID, System.Windows.Forms.ErrorIconAlignment.MiddleLeft)
        Me.txtIncidentID.Location = New System.Drawing.Point(96, 92)
        Me.txtIncidentID.MaxLength = 0
        Me.txtIncidentID.Name = "txtIncidentID"
        Me.txtIncidentID.ReadOnly = True
        Me.txtIncidentID.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtIncidentID.Size = New System.Drawing.Size(112, 21)
        Me.txtIncidentID.TabIndex = 3
        Me.txtIncidentID.TabStop = False
        Me.txtIncidentID.Text = ""
        '
        'txtSubject
        '
        Me.txtSubject.AutoSize = False
        Me.txtSubject.BackColor = System.Drawing.SystemColors.Window
        Me.txtSubject.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtSubject.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSubject.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ErrorProvider1.SetIconAlignment(Me.txtSubject, System.Windows.Forms.ErrorIconAlignment.MiddleLeft)
        Me.txtSubject.Location = New System.Drawing.Point(96, 17)
        Me.txtSubject.MaxLength = 0
        Me.txtSubject.Multiline = True
        Me.txtSubject.Name = "txtSubject"
        Me.txtSubject.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtSubject.Size = New System.Drawing.Size(320, 69)
        Me.txtSubject.TabIndex = 1
        Me.txtSubject.Text = ""
        '
        'cmbStatus
        '
        Me.cmbStatus.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbStatus.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ErrorProvider1.SetIconAlignment(Me.cmbStatus, System.Windows.Forms.ErrorIconAlignment.MiddleLeft)
        Me.cmbStatus.Location = New System.Drawing.Point(96, 118)
        Me.cmbStatus.Name = "cmbStatus"
        Me.cmbStatus.Size = New System.Drawing.Size(112, 21)
        Me.cmbStatus.TabIndex = 7
        '
        'ItemURL
        '
        Me.ItemURL.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.ItemURL.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ErrorProvider1.SetIconAlignment(Me.ItemURL, System.Windows.Forms.ErrorIconAlignment.MiddleLeft)
        Me.ItemURL.Location = New System.Drawing.Point(96, 195)
        Me.ItemURL.Name = "ItemURL"
        Me.ItemURL.Size = New System.Drawing.Size(320, 18)
        Me.ItemURL.TabIndex = 14
        Me.ItemURL.TabStop = True
        Me.ItemURL.Text = "URL Not Available"
        Me.ItemURL.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtDestinationFolder
        '
        Me.txtDestinationFolder.AutoSize = False
        Me.txtDestinationFolder.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDestinationFolder.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDestinationFolder.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ErrorProvider1.SetIconAlignment(Me.txtDestinationFolder, System.Windows.Forms.ErrorIconAlignment.MiddleLeft)
        Me.txtDestinationFolder.Location = New System.Drawing.Point(96, 17)
        Me.txtDestinationFolder.MaxLength = 0
        Me.txtDestinationFolder.Multiline = True
        Me.txtDestinationFolder.Name = "txtDestinationFolder"
        Me.txtDestinationFolder.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDestinationFolder.Size = New System.Drawing.Size(240, 43)
        Me.txtDestinationFolder.TabIndex = 1
        Me.txtDestinationFolder.TabStop = False
        Me.txtDestinationFolder.Text = ""
        '
        'txtEmpUpdated
        '
        Me.txtEmpUpdated.AcceptsReturn = True
        Me.txtEmpUpdated.AutoSize = False
        Me.txtEmpUpdated.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtEmpUpdated.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEmpUpdated.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ErrorProvider1.SetIconAlignment(Me.txtEmpUpdated, System.Windows.Forms.ErrorIconAlignment.MiddleLeft)
        Me.txtEmpUpdated.Location = New System.Drawing.Point(312, 17)
        Me.txtEmpUpdated.MaxLength = 0
        Me.txtEmpUpdated.Name = "txtEmpUpdated"
        Me.txtEmpUpdated.ReadOnly = True
        Me.txtEmpUpdated.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtEmpUpdated.Size = New System.Drawing.Size(104, 23)
        Me.txtEmpUpdated.TabIndex = 5
        Me.txtEmpUpdated.TabStop = False
        Me.txtEmpUpdated.Text = ""
        '
        'txtCurrentUser
        '
        Me.txtCurrentUser.AcceptsReturn = True
        Me.txtCurrentUser.AutoSize = False
        Me.txtCurrentUser.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtCurrentUser.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCurrentUser.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ErrorProvider1.SetIconAlignment(Me.txtCurrentUser, System.Windows.Forms.ErrorIconAlignment.MiddleLeft)
        Me.txtCurrentUser.Location = New System.Drawing.Point(96, 43)
        Me.txtCurrentUser.MaxLength = 0
        Me.txtCurrentUser.Name = "txtCurrentUser"
        Me.txtCurrentUser.ReadOnly = True
        Me.txtCurrentUser.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtCurrentUser.Size = New System.Drawing.Size(104, 23)
        Me.txtCurrentUser.TabIndex = 3
        Me.txtCurrentUser.TabStop = False
        Me.txtCurrentUser.Text = ""
        '
        'txtDateUpdated
        '
        Me.txtDateUpdated.AcceptsReturn = True
        Me.txtDateUpdated.AutoSize = False
        Me.txtDateUpdated.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDateUpdated.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDateUpdated.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ErrorProvider1.SetIconAlignment(Me.txtDateUpdated, System.Windows.Forms.ErrorIconAlignment.MiddleLeft)
        Me.txtDateUpdated.Location = New System.Drawing.Point(96, 17)
        Me.txtDateUpdated.MaxLength = 0
        Me.txtDateUpdated.Name = "txtDateUpdated"
        Me.txtDateUpdated.ReadOnly = True
        Me.txtDateUpdated.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDateUpdated.Size = New System.Drawing.Size(104, 23)
        Me.txtDateUpdated.TabIndex = 2
        Me.txtDateUpdated.TabStop = False
        Me.txtDateUpdated.Text = ""
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.SystemColors.Window
        Me.Panel1.Controls.Add(Me.Label13)
        Me.Panel1.Controls.Add(Me.PictureBox1)
        Me.Panel1.Controls.Add(Me.Label14)
        Me.Panel1.Controls.Add(Me.Label15)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(530, 95)
        Me.Panel1.TabIndex = 0
        '
        'Label13
        '
        Me.Label13.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label13.Font = New System.Drawing.Font("Franklin Gothic Medium", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label13.Location = New System.Drawing.Point(16, 9)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(104, 25)
        Me.Label13.TabIndex = 0
        Me.Label13.Text = "Incident"
        '
        'PictureBox1
        '
        Me.PictureBox1.Dock = System.Windows.Forms.DockStyle.Right
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(314, 0)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(216, 93)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.PictureBox1.TabIndex = 0
        Me.PictureBox1.TabStop = False
        '
        'Label14
        '
        Me.Label14.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label14.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label14.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.Label14.Location = New System.Drawing.Point(40, 43)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(248, 35)
        Me.Label14.TabIndex = 1
        Me.Label14.Text = "Track details about your incident"
        '
        'Label15
        '
        Me.Label15.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label15.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Label15.Location = New System.Drawing.Point(0, 93)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(530, 2)
        Me.Label15.TabIndex = 2
        Me.Label15.Text = "Incident"
        '
        'TabControl
        '
        Me.TabControl.Controls.Add(Me.TabPageGeneral)
        Me.TabControl.Controls.Add(Me.TabPage1)
        Me.TabControl.Controls.Add(Me.TabPageProject)
        Me.TabControl.Location = New System.Drawing.Point(8, 103)
        Me.TabControl.Name = "TabControl"
        Me.TabControl.SelectedIndex = 0
        Me.TabControl.Size = New System.Drawing.Size(512, 371)
        Me.TabControl.TabIndex = 1
        '
        'TabPageGeneral
        '
        Me.TabPageGeneral.Controls.Add(Me.Panel14)
        Me.TabPageGeneral.Controls.Add(Me.Panel10)
        Me.TabPageGeneral.Location = New System.Drawing.Point(4, 22)
        Me.TabPageGeneral.Name = "TabPageGeneral"
        Me.TabPageGeneral.Size = New System.Drawing.Size(504, 345)
        Me.TabPageGeneral.TabIndex = 0
        Me.TabPageGeneral.Text = "General"
        '
        'Panel14
        '
        Me.Panel14.Controls.Add(Me.Label17)
        Me.Panel14.Controls.Add(Me.Label19)
        Me.Panel14.Controls.Add(Me.Panel15)
        Me.Panel14.Controls.Add(Me.PictureBox7)
        Me.Panel14.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel14.Location = New System.Drawing.Point(0, 169)
        Me.Panel14.Name = "Panel14"
        Me.Panel14.Size = New System.Drawing.Size(504, 176)
        Me.Panel14.TabIndex = 2
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label17.Location = New System.Drawing.Point(8, 8)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(34, 17)
        Me.Label17.TabIndex = 1
        Me.Label17.Text = "DONE"
        '
        'Label19
        '
        Me.Label19.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label19.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label19.Location = New System.Drawing.Point(12, 16)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(480, 2)
        Me.Label19.TabIndex = 43
        '
        'Panel15
        '
        Me.Panel15.Controls.Add(Me.chkSendReply)
        Me.Panel15.Controls.Add(Me.cmbActualTime)
        Me.Panel15.Controls.Add(Me.lblActualTime)
        Me.Panel15.Controls.Add(Me.lblDateCompleted)
        Me.Panel15.Controls.Add(Me.dtpDateCompleted)
        Me.Panel15.Location = New System.Drawing.Point(72, 24)
        Me.Panel15.Name = "Panel15"
        Me.Panel15.Size = New System.Drawing.Size(408, 104)
        Me.Panel15.TabIndex = 42
        '
        'chkSendReply
        '
        Me.chkSendReply.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkSendReply.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkSendReply.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkSendReply.Location = New System.Drawing.Point(224, 16)
        Me.chkSendReply.Name = "chkSendReply"
        Me.chkSendReply.Size = New System.Drawing.Size(157, 34)
        Me.chkSendReply.TabIndex = 18
        Me.chkSendReply.Text = "Send Reply on &Completion"
        Me.chkSendReply.TextAlign = System.Drawing.ContentAlignment.TopLeft
        '
        'cmbActualTime
        '
        Me.cmbActualTime.Items.AddRange(New Object() {"", "00:15", "00:30", "01:00", "01:30", "02:00", "03:00", "04:00", "06:00", "08:00", "12:00"})
        Me.cmbActualTime.Location = New System.Drawing.Point(96, 14)
        Me.cmbActualTime.MaxLength = 5
        Me.cmbActualTime.Name = "cmbActualTime"
        Me.cmbActualTime.Size = New System.Drawing.Size(104, 21)
        Me.cmbActualTime.TabIndex = 8
        '
        'lblActualTime
        '
        Me.lblActualTime.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblActualTime.BackColor = System.Drawing.SystemColors.Control
        Me.lblActualTime.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblActualTime.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.lblActualTime.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblActualTime.Location = New System.Drawing.Point(24, 16)
        Me.lblActualTime.Name = "lblActualTime"
        Me.lblActualTime.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblActualTime.Size = New System.Drawing.Size(75, 17)
        Me.lblActualTime.TabIndex = 6
        Me.lblActualTime.Text = "Actual Time:"
        '
        'lblDateCompleted
        '
        Me.lblDateCompleted.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblDateCompleted.BackColor = System.Drawing.SystemColors.Control
        Me.lblDateCompleted.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblDateCompleted.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.lblDateCompleted.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblDateCompleted.Location = New System.Drawing.Point(24, 56)
        Me.lblDateCompleted.Name = "lblDateCompleted"
        Me.lblDateCompleted.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblDateCompleted.Size = New System.Drawing.Size(64, 17)
        Me.lblDateCompleted.TabIndex = 2
        Me.lblDateCompleted.Text = "Completed:"
        '
        'PictureBox7
        '
        Me.PictureBox7.Image = CType(resources.GetObject("PictureBox7.Image"), System.Drawing.Image)
        Me.PictureBox7.Location = New System.Drawing.Point(16, 40)
        Me.PictureBox7.Name = "PictureBox7"
        Me.PictureBox7.Size = New System.Drawing.Size(32, 32)
        Me.PictureBox7.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox7.TabIndex = 41
        Me.PictureBox7.TabStop = False
        '
        'Panel10
        '
        Me.Panel10.Controls.Add(Me.Label9)
        Me.Panel10.Controls.Add(Me.PictureBox5)
        Me.Panel10.Controls.Add(Me.Label10)
        Me.Panel10.Controls.Add(Me.Panel11)
        Me.Panel10.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel10.Location = New System.Drawing.Point(0, 0)
        Me.Panel10.Name = "Panel10"
        Me.Panel10.Size = New System.Drawing.Size(504, 168)
        Me.Panel10.TabIndex = 1
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label9.Location = New System.Drawing.Point(16, 17)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(80, 17)
        Me.Label9.TabIndex = 0
        Me.Label9.Text = "Estimate Times"
        '
        'PictureBox5
        '
        Me.PictureBox5.Image = CType(resources.GetObject("PictureBox5.Image"), System.Drawing.Image)
        Me.PictureBox5.Location = New System.Drawing.Point(24, 43)
        Me.PictureBox5.Name = "PictureBox5"
        Me.PictureBox5.Size = New System.Drawing.Size(32, 32)
        Me.PictureBox5.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox5.TabIndex = 40
        Me.PictureBox5.TabStop = False
        '
        'Label10
        '
        Me.Label10.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label10.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label10.Location = New System.Drawing.Point(16, 26)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(480, 2)
        Me.Label10.TabIndex = 1
        '
        'Panel11
        '
        Me.Panel11.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel11.Controls.Add(Me.chkAdditionalItem)
        Me.Panel11.Controls.Add(Me.cmbEstimatedTime)
        Me.Panel11.Controls.Add(Me.dtpDateRequired)
        Me.Panel11.Controls.Add(Me.lblDateRequired)
        Me.Panel11.Controls.Add(Me.lblEstimatedHours)
        Me.Panel11.Location = New System.Drawing.Point(56, 26)
        Me.Panel11.Name = "Panel11"
        Me.Panel11.Size = New System.Drawing.Size(440, 126)
        Me.Panel11.TabIndex = 2
        '
        'chkAdditionalItem
        '
        Me.chkAdditionalItem.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkAdditionalItem.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkAdditionalItem.Location = New System.Drawing.Point(240, 16)
        Me.chkAdditionalItem.Name = "chkAdditionalItem"
        Me.chkAdditionalItem.Size = New System.Drawing.Size(100, 17)
        Me.chkAdditionalItem.TabIndex = 9
        Me.chkAdditionalItem.Text = "&Additional Item"
        '
        'cmbEstimatedTime
        '
        Me.cmbEstimatedTime.Items.AddRange(New Object() {"", "00:15", "00:30", "01:00", "01:30", "02:00", "03:00", "04:00", "06:00", "08:00", "12:00"})
        Me.cmbEstimatedTime.Location = New System.Drawing.Point(112, 64)
        Me.cmbEstimatedTime.MaxLength = 5
        Me.cmbEstimatedTime.Name = "cmbEstimatedTime"
        Me.cmbEstimatedTime.Size = New System.Drawing.Size(104, 21)
        Me.cmbEstimatedTime.TabIndex = 8
        '
        'lblDateRequired
        '
        Me.lblDateRequired.BackColor = System.Drawing.SystemColors.Control
        Me.lblDateRequired.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblDateRequired.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.lblDateRequired.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDateRequired.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblDateRequired.Location = New System.Drawing.Point(48, 16)
        Me.lblDateRequired.Name = "lblDateRequired"
        Me.lblDateRequired.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblDateRequired.Size = New System.Drawing.Size(48, 18)
        Me.lblDateRequired.TabIndex = 0
        Me.lblDateRequired.Text = "Required:"
        '
        'lblEstimatedHours
        '
        Me.lblEstimatedHours.BackColor = System.Drawing.SystemColors.Control
        Me.lblEstimatedHours.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblEstimatedHours.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.lblEstimatedHours.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEstimatedHours.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblEstimatedHours.Location = New System.Drawing.Point(16, 64)
        Me.lblEstimatedHours.Name = "lblEstimatedHours"
        Me.lblEstimatedHours.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblEstimatedHours.Size = New System.Drawing.Size(80, 18)
        Me.lblEstimatedHours.TabIndex = 4
        Me.lblEstimatedHours.Text = "Estimated Time:"
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.Panel2)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Size = New System.Drawing.Size(504, 345)
        Me.TabPage1.TabIndex = 3
        Me.TabPage1.Text = "Incident Details"
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.Label23)
        Me.Panel2.Controls.Add(Me.PictureBox9)
        Me.Panel2.Controls.Add(Me.Label18)
        Me.Panel2.Controls.Add(Me.Panel3)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel2.Location = New System.Drawing.Point(0, 0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(504, 336)
        Me.Panel2.TabIndex = 1
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label23.Location = New System.Drawing.Point(16, 8)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(82, 17)
        Me.Label23.TabIndex = 0
        Me.Label23.Text = "Incident Details"
        '
        'PictureBox9
        '
        Me.PictureBox9.Image = CType(resources.GetObject("PictureBox9.Image"), System.Drawing.Image)
        Me.PictureBox9.Location = New System.Drawing.Point(24, 32)
        Me.PictureBox9.Name = "PictureBox9"
        Me.PictureBox9.Size = New System.Drawing.Size(32, 32)
        Me.PictureBox9.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox9.TabIndex = 40
        Me.PictureBox9.TabStop = False
        '
        'Label18
        '
        Me.Label18.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label18.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label18.Location = New System.Drawing.Point(16, 26)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(480, 2)
        Me.Label18.TabIndex = 1
        '
        'Panel3
        '
        Me.Panel3.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel3.Controls.Add(Me.updPriorityNo)
        Me.Panel3.Controls.Add(Me.cmbPriority)
        Me.Panel3.Controls.Add(Me.lblPriorityNo)
        Me.Panel3.Controls.Add(Me.txtIncidentID)
        Me.Panel3.Controls.Add(Me.lblIncidentID)
        Me.Panel3.Controls.Add(Me.lblPriority)
        Me.Panel3.Controls.Add(Me.txtSubject)
        Me.Panel3.Controls.Add(Me.lblSubject)
        Me.Panel3.Controls.Add(Me.cmbStatus)
        Me.Panel3.Controls.Add(Me.lblStatus)
        Me.Panel3.Controls.Add(Me.Label11)
        Me.Panel3.Controls.Add(Me.ItemURL)
        Me.Panel3.Location = New System.Drawing.Point(72, 16)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(424, 320)
        Me.Panel3.TabIndex = 0
        '
        'lblPriorityNo
        '
        Me.lblPriorityNo.BackColor = System.Drawing.SystemColors.Control
        Me.lblPriorityNo.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblPriorityNo.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.lblPriorityNo.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPriorityNo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPriorityNo.Location = New System.Drawing.Point(224, 118)
        Me.lblPriorityNo.Name = "lblPriorityNo"
        Me.lblPriorityNo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblPriorityNo.Size = New System.Drawing.Size(75, 18)
        Me.lblPriorityNo.TabIndex = 8
        Me.lblPriorityNo.Text = "Priority #"
        Me.lblPriorityNo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblIncidentID
        '
        Me.lblIncidentID.BackColor = System.Drawing.SystemColors.Control
        Me.lblIncidentID.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblIncidentID.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.lblIncidentID.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblIncidentID.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblIncidentID.Location = New System.Drawing.Point(8, 92)
        Me.lblIncidentID.Name = "lblIncidentID"
        Me.lblIncidentID.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblIncidentID.Size = New System.Drawing.Size(75, 17)
        Me.lblIncidentID.TabIndex = 2
        Me.lblIncidentID.Text = "Incident ID"
        Me.lblIncidentID.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblPriority
        '
        Me.lblPriority.BackColor = System.Drawing.SystemColors.Control
        Me.lblPriority.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblPriority.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.lblPriority.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPriority.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPriority.Location = New System.Drawing.Point(224, 92)
        Me.lblPriority.Name = "lblPriority"
        Me.lblPriority.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblPriority.Size = New System.Drawing.Size(75, 17)
        Me.lblPriority.TabIndex = 4
        Me.lblPriority.Text = "Priority"
        Me.lblPriority.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblSubject
        '
        Me.lblSubject.BackColor = System.Drawing.SystemColors.Control
        Me.lblSubject.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblSubject.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.lblSubject.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSubject.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblSubject.Location = New System.Drawing.Point(8, 17)
        Me.lblSubject.Name = "lblSubject"
        Me.lblSubject.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblSubject.Size = New System.Drawing.Size(75, 17)
        Me.lblSubject.TabIndex = 0
        Me.lblSubject.Text = "Subject"
        Me.lblSubject.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblStatus
        '
        Me.lblStatus.BackColor = System.Drawing.SystemColors.Control
        Me.lblStatus.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblStatus.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.lblStatus.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStatus.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblStatus.Location = New System.Drawing.Point(8, 118)
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblStatus.Size = New System.Drawing.Size(75, 18)
        Me.lblStatus.TabIndex = 6
        Me.lblStatus.Text = "Status"
        Me.lblStatus.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.SystemColors.Control
        Me.Label11.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label11.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label11.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label11.Location = New System.Drawing.Point(8, 195)
        Me.Label11.Name = "Label11"
        Me.Label11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label11.Size = New System.Drawing.Size(75, 17)
        Me.Label11.TabIndex = 13
        Me.Label11.Text = "OWA URL"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TabPageProject
        '
        Me.TabPageProject.Controls.Add(Me.Panel12)
        Me.TabPageProject.Controls.Add(Me.Panel4)
        Me.TabPageProject.Controls.Add(Me.Panel6)
        Me.TabPageProject.Location = New System.Drawing.Point(4, 22)
        Me.TabPageProject.Name = "TabPageProject"
        Me.TabPageProject.Size = New System.Drawing.Size(504, 345)
        Me.TabPageProject.TabIndex = 1
        Me.TabPageProject.Text = "Project"
        '
        'Panel12
        '
        Me.Panel12.Controls.Add(Me.Label1)
        Me.Panel12.Controls.Add(Me.PictureBox6)
        Me.Panel12.Controls.Add(Me.Label2)
        Me.Panel12.Controls.Add(Me.Panel13)
        Me.Panel12.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel12.Location = New System.Drawing.Point(0, 232)
        Me.Panel12.Name = "Panel12"
        Me.Panel12.Size = New System.Drawing.Size(504, 103)
        Me.Panel12.TabIndex = 4
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label1.Location = New System.Drawing.Point(16, 17)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(39, 17)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "History"
        '
        'PictureBox6
        '
        Me.PictureBox6.Image = CType(resources.GetObject("PictureBox6.Image"), System.Drawing.Image)
        Me.PictureBox6.Location = New System.Drawing.Point(24, 43)
        Me.PictureBox6.Name = "PictureBox6"
        Me.PictureBox6.Size = New System.Drawing.Size(32, 32)
        Me.PictureBox6.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox6.TabIndex = 40
        Me.PictureBox6.TabStop = False
        '
        'Label2
        '
        Me.Label2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label2.Location = New System.Drawing.Point(16, 26)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(480, 2)
        Me.Label2.TabIndex = 1
        '
        'Panel13
        '
        Me.Panel13.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel13.Controls.Add(Me.lblDateUpdated)
        Me.Panel13.Controls.Add(Me.txtEmpUpdated)
        Me.Panel13.Controls.Add(Me.txtCurrentUser)
        Me.Panel13.Controls.Add(Me.lblEmpUpdate)
        Me.Panel13.Controls.Add(Me.lblCurrentUser)
        Me.Panel13.Controls.Add(Me.txtDateUpdated)
        Me.Panel13.Location = New System.Drawing.Point(72, 26)
        Me.Panel13.Name = "Panel13"
        Me.Panel13.Size = New System.Drawing.Size(424, 77)
        Me.Panel13.TabIndex = 2
        '
        'lblDateUpdated
        '
        Me.lblDateUpdated.BackColor = System.Drawing.SystemColors.Control
        Me.lblDateUpdated.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblDateUpdated.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.lblDateUpdated.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDateUpdated.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblDateUpdated.Location = New System.Drawing.Point(8, 17)
        Me.lblDateUpdated.Name = "lblDateUpdated"
        Me.lblDateUpdated.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblDateUpdated.Size = New System.Drawing.Size(75, 17)
        Me.lblDateUpdated.TabIndex = 0
        Me.lblDateUpdated.Text = "Date Updated"
        '
        'lblEmpUpdate
        '
        Me.lblEmpUpdate.BackColor = System.Drawing.SystemColors.Control
        Me.lblEmpUpdate.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblEmpUpdate.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.lblEmpUpdate.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEmpUpdate.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblEmpUpdate.Location = New System.Drawing.Point(224, 17)
        Me.lblEmpUpdate.Name = "lblEmpUpdate"
        Me.lblEmpUpdate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblEmpUpdate.Size = New System.Drawing.Size(75, 17)
        Me.lblEmpUpdate.TabIndex = 4
        Me.lblEmpUpdate.Text = "Emp Updated"
        '
        'lblCurrentUser
        '
        Me.lblCurrentUser.BackColor = System.Drawing.SystemColors.Control
        Me.lblCurrentUser.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblCurrentUser.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.lblCurrentUser.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCurrentUser.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblCurrentUser.Location = New System.Drawing.Point(8, 52)
        Me.lblCurrentUser.Name = "lblCurrentUser"
        Me.lblCurrentUser.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblCurrentUser.Size = New System.Drawing.Size(75, 17)
        Me.lblCurrentUser.TabIndex = 1
        Me.lblCurrentUser.Text = "Current User"
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.Label3)
        Me.Panel4.Controls.Add(Me.PictureBox2)
        Me.Panel4.Controls.Add(Me.Label4)
        Me.Panel4.Controls.Add(Me.Panel5)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel4.Location = New System.Drawing.Point(0, 120)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(504, 112)
        Me.Panel4.TabIndex = 3
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label3.Location = New System.Drawing.Point(16, 9)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(76, 17)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "Project Details"
        '
        'PictureBox2
        '
        Me.PictureBox2.Image = CType(resources.GetObject("PictureBox2.Image"), System.Drawing.Image)
        Me.PictureBox2.Location = New System.Drawing.Point(24, 34)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(32, 32)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox2.TabIndex = 40
        Me.PictureBox2.TabStop = False
        '
        'Label4
        '
        Me.Label4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label4.Location = New System.Drawing.Point(16, 17)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(480, 2)
        Me.Label4.TabIndex = 1
        '
        'Panel5
        '
        Me.Panel5.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel5.Controls.Add(Me.cmdAlterDestination)
        Me.Panel5.Controls.Add(Me.txtDestinationFolder)
        Me.Panel5.Controls.Add(Me.lblProject)
        Me.Panel5.Location = New System.Drawing.Point(72, 17)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(424, 95)
        Me.Panel5.TabIndex = 2
        '
        'cmdAlterDestination
        '
        Me.cmdAlterDestination.BackColor = System.Drawing.SystemColors.Control
        Me.cmdAlterDestination.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdAlterDestination.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmdAlterDestination.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdAlterDestination.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdAlterDestination.Location = New System.Drawing.Point(341, 17)
        Me.cmdAlterDestination.Name = "cmdAlterDestination"
        Me.cmdAlterDestination.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdAlterDestination.Size = New System.Drawing.Size(75, 25)
        Me.cmdAlterDestination.TabIndex = 2
        Me.cmdAlterDestination.Text = "&Browse..."
        '
        'lblProject
        '
        Me.lblProject.BackColor = System.Drawing.SystemColors.Control
        Me.lblProject.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblProject.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.lblProject.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProject.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblProject.Location = New System.Drawing.Point(8, 17)
        Me.lblProject.Name = "lblProject"
        Me.lblProject.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblProject.Size = New System.Drawing.Size(75, 17)
        Me.lblProject.TabIndex = 0
        Me.lblProject.Text = "Project Folder"
        '
        'Panel6
        '
        Me.Panel6.Controls.Add(Me.Label5)
        Me.Panel6.Controls.Add(Me.PictureBox3)
        Me.Panel6.Controls.Add(Me.Label6)
        Me.Panel6.Controls.Add(Me.Panel7)
        Me.Panel6.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel6.Location = New System.Drawing.Point(0, 0)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(504, 120)
        Me.Panel6.TabIndex = 0
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label5.Location = New System.Drawing.Point(16, 17)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(52, 17)
        Me.Label5.TabIndex = 0
        Me.Label5.Text = "Allocation"
        '
        'PictureBox3
        '
        Me.PictureBox3.Image = CType(resources.GetObject("PictureBox3.Image"), System.Drawing.Image)
        Me.PictureBox3.Location = New System.Drawing.Point(24, 43)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(32, 32)
        Me.PictureBox3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox3.TabIndex = 40
        Me.PictureBox3.TabStop = False
        '
        'Label6
        '
        Me.Label6.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label6.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label6.Location = New System.Drawing.Point(16, 26)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(480, 2)
        Me.Label6.TabIndex = 1
        '
        'Panel7
        '
        Me.Panel7.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel7.Controls.Add(Me.txtRequestedBy)
        Me.Panel7.Controls.Add(Me.lblRequestedBy)
        Me.Panel7.Controls.Add(Me.btnResolveName)
        Me.Panel7.Controls.Add(Me.lblAllocatedTo)
        Me.Panel7.Controls.Add(Me.txtAllocatedTo)
        Me.Panel7.Location = New System.Drawing.Point(72, 26)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(424, 94)
        Me.Panel7.TabIndex = 2
        '
        'imgMoveEmail
        '
        Me.imgMoveEmail.Image = CType(resources.GetObject("imgMoveEmail.Image"), System.Drawing.Image)
        Me.imgMoveEmail.Location = New System.Drawing.Point(328, 500)
        Me.imgMoveEmail.Name = "imgMoveEmail"
        Me.imgMoveEmail.Size = New System.Drawing.Size(16, 16)
        Me.imgMoveEmail.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.imgMoveEmail.TabIndex = 43
        Me.imgMoveEmail.TabStop = False
        Me.ToolTip1.SetToolTip(Me.imgMoveEmail, "Indicates that the email will be moved when the incident is saved. This may occur " & _
                "because you have chosen adifferent project folder, or because you have indicated " & _
                "that the incident is now complete.")
        Me.imgMoveEmail.Visible = False
        '
        'frmIncident
        '
        Me.AcceptButton = Me.cmdOK
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 14)
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(530, 538)
        Me.Controls.Add(Me.imgMoveEmail)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.cmdOK)
        Me.Controls.Add(Me.cmdRefreshData)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.TabControl)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(536, 528)
        Me.Name = "frmIncident"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.Text = "Fabrikam eXtreme Emails! - Incident"
        CType(Me.updPriorityNo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.TabControl.ResumeLayout(False)
        Me.TabPageGeneral.ResumeLayout(False)
        Me.Panel14.ResumeLayout(False)
        Me.Panel15.ResumeLayout(False)
        Me.Panel10.ResumeLayout(False)
        Me.Panel11.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.TabPageProject.ResumeLayout(False)
        Me.Panel12.ResumeLayout(False)
        Me.Panel13.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        Me.Panel5.ResumeLayout(False)
        Me.Panel6.ResumeLayout(False)
        Me.Panel7.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
#End Region
End Class
