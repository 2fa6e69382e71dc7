Partial Class frmReport
    Inherits CYVETO.Framework.WindowsUI.BaseForm

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnOK As System.Windows.Forms.Button

    Friend WithEvents MainMenu1 As System.Windows.Forms.MainMenu
    Friend WithEvents lblFill As System.Windows.Forms.Label
    Friend WithEvents OpenFileDialog As System.Windows.Forms.OpenFileDialog
    Friend WithEvents btnCustomise As System.Windows.Forms.Button
    Friend WithEvents cboSortBy As System.Windows.Forms.ComboBox
    Friend WithEvents cboSortDirection As System.Windows.Forms.ComboBox
    Friend WithEvents btnNoSorting As System.Windows.Forms.RadioButton
    Friend WithEvents btnSortBy As System.Windows.Forms.RadioButton
    Friend WithEvents FormErrorProvider As System.Windows.Forms.ErrorProvider
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents btnFilterBy As System.Windows.Forms.RadioButton
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents btnNoFilter As System.Windows.Forms.RadioButton
    Friend WithEvents cboComparisonOperator As System.Windows.Forms.ComboBox
    Friend WithEvents btnUseSelection As System.Windows.Forms.RadioButton
    Friend WithEvents cboFilterBy As System.Windows.Forms.ComboBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtFilterValue As System.Windows.Forms.TextBox
    Friend WithEvents ReportList As System.Windows.Forms.ComboBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox3 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox4 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox5 As System.Windows.Forms.PictureBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents sortPanel As System.Windows.Forms.Panel
    Friend WithEvents filterPanel As System.Windows.Forms.Panel
    Friend WithEvents ReportList1 As GalreZa.ReportList

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmReport))
        Me.btnCancel = New System.Windows.Forms.Button
        Me.btnOK = New System.Windows.Forms.Button
        Me.FormErrorProvider = New System.Windows.Forms.ErrorProvider
        Me.txtFilterValue = New System.Windows.Forms.TextBox
        Me.MainMenu1 = New System.Windows.Forms.MainMenu
        Me.lblFill = New System.Windows.Forms.Label
        Me.OpenFileDialog = New System.Windows.Forms.OpenFileDialog
        Me.btnCustomise = New System.Windows.Forms.Button
        Me.cboSortBy = New System.Windows.Forms.ComboBox
        Me.btnNoSorting = New System.Windows.Forms.RadioButton
        Me.btnSortBy = New System.Windows.Forms.RadioButton
        Me.cboSortDirection = New System.Windows.Forms.ComboBox
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.Label1 = New System.Windows.Forms.Label
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.sortPanel = New System.Windows.Forms.Panel
        Me.filterPanel = New System.Windows.Forms.Panel
        Me.btnFilterBy = New System.Windows.Forms.RadioButton
        Me.Label2 = New System.Windows.Forms.Label
        Me.btnNoFilter = New System.Windows.Forms.RadioButton
        Me.cboComparisonOperator = New System.Windows.Forms.ComboBox
        Me.btnUseSelection = New System.Windows.Forms.RadioButton
        Me.cboFilterBy = New System.Windows.Forms.ComboBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.ReportList = New System.Windows.Forms.ComboBox
        Me.ReportList1 = New GalreZa.ReportList
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.PictureBox2 = New System.Windows.Forms.PictureBox
        Me.PictureBox3 = New System.Windows.Forms.PictureBox
        Me.PictureBox4 = New System.Windows.Forms.PictureBox
        Me.PictureBox5 = New System.Windows.Forms.PictureBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Panel1.SuspendLayout()
        Me.sortPanel.SuspendLayout()
        Me.filterPanel.SuspendLayout()
        CType(Me.ReportList1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = (System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right)
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnCancel.Location = New System.Drawing.Point(446, 491)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 25)
        Me.btnCancel.TabIndex = 3
        Me.btnCancel.Text = "Cancel"
        '
        'btnOK
        '
        Me.btnOK.Anchor = (System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right)
        Me.btnOK.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnOK.Location = New System.Drawing.Point(360, 491)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 25)
        Me.btnOK.TabIndex = 2
        Me.btnOK.Text = "OK"
        '
        'FormErrorProvider
        '
        Me.FormErrorProvider.ContainerControl = Me
        Me.FormErrorProvider.DataMember = ""
        '
        'txtFilterValue
        '
        Me.txtFilterValue.Anchor = (((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right))
        Me.txtFilterValue.Enabled = False
        Me.FormErrorProvider.SetIconPadding(Me.txtFilterValue, 3)
        Me.txtFilterValue.Location = New System.Drawing.Point(168, 86)
        Me.txtFilterValue.Name = "txtFilterValue"
        Me.txtFilterValue.Size = New System.Drawing.Size(264, 21)
        Me.txtFilterValue.TabIndex = 6
        Me.txtFilterValue.Text = ""
        '
        'lblFill
        '
        Me.lblFill.Location = New System.Drawing.Point(0, 52)
        Me.lblFill.Name = "lblFill"
        Me.lblFill.Size = New System.Drawing.Size(16, 8)
        Me.lblFill.TabIndex = 0
        '
        'OpenFileDialog
        '
        Me.OpenFileDialog.CheckFileExists = False
        Me.OpenFileDialog.DefaultExt = "xml"
        '
        'btnCustomise
        '
        Me.btnCustomise.Anchor = (System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left)
        Me.btnCustomise.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnCustomise.Location = New System.Drawing.Point(88, 432)
        Me.btnCustomise.Name = "btnCustomise"
        Me.btnCustomise.Size = New System.Drawing.Size(144, 22)
        Me.btnCustomise.TabIndex = 1
        Me.btnCustomise.Text = "&Customise Reports"
        '
        'cboSortBy
        '
        Me.cboSortBy.Anchor = (((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right))
        Me.cboSortBy.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboSortBy.Enabled = False
        Me.cboSortBy.Location = New System.Drawing.Point(24, 57)
        Me.cboSortBy.Name = "cboSortBy"
        Me.cboSortBy.Size = New System.Drawing.Size(344, 21)
        Me.cboSortBy.TabIndex = 3
        '
        'btnNoSorting
        '
        Me.btnNoSorting.Anchor = (((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right))
        Me.btnNoSorting.Checked = True
        Me.btnNoSorting.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnNoSorting.Location = New System.Drawing.Point(8, 9)
        Me.btnNoSorting.Name = "btnNoSorting"
        Me.btnNoSorting.Size = New System.Drawing.Size(424, 17)
        Me.btnNoSorting.TabIndex = 0
        Me.btnNoSorting.TabStop = True
        Me.btnNoSorting.Text = "No &Sorting"
        '
        'btnSortBy
        '
        Me.btnSortBy.Anchor = (((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right))
        Me.btnSortBy.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnSortBy.Location = New System.Drawing.Point(8, 34)
        Me.btnSortBy.Name = "btnSortBy"
        Me.btnSortBy.Size = New System.Drawing.Size(424, 18)
        Me.btnSortBy.TabIndex = 1
        Me.btnSortBy.Text = "&Sort By"
        '
        'cboSortDirection
        '
        Me.cboSortDirection.Anchor = (System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right)
        Me.cboSortDirection.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboSortDirection.Enabled = False
        Me.cboSortDirection.Items.AddRange(New Object() {"ASC", "DESC"})
        Me.cboSortDirection.Location = New System.Drawing.Point(376, 57)
        Me.cboSortDirection.Name = "cboSortDirection"
        Me.cboSortDirection.Size = New System.Drawing.Size(56, 21)
        Me.cboSortDirection.Sorted = True
        Me.cboSortDirection.TabIndex = 0
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.SystemColors.Window
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.PictureBox1)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.Label12)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(530, 95)
        Me.Panel1.TabIndex = 14
        '
        'Label1
        '
        Me.Label1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label1.Font = New System.Drawing.Font("Franklin Gothic Medium", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(16, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(104, 25)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Reports"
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
        'Label3
        '
        Me.Label3.Anchor = (((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right)
        Me.Label3.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.Label3.Location = New System.Drawing.Point(40, 43)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(248, 35)
        Me.Label3.TabIndex = 1
        Me.Label3.Text = "Generate dynamic reports to aid project management"
        '
        'Label12
        '
        Me.Label12.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label12.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Label12.Location = New System.Drawing.Point(0, 93)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(530, 2)
        Me.Label12.TabIndex = 15
        '
        'Label5
        '
        Me.Label5.Anchor = (((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right))
        Me.Label5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label5.Location = New System.Drawing.Point(24, 112)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(488, 2)
        Me.Label5.TabIndex = 15
        '
        'Label4
        '
        Me.Label4.Anchor = (((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right)
        Me.Label4.AutoSize = True
        Me.Label4.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(16, 104)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(68, 17)
        Me.Label4.TabIndex = 1
        Me.Label4.Text = "Select report"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'sortPanel
        '
        Me.sortPanel.Anchor = (((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right))
        Me.sortPanel.Controls.Add(Me.cboSortBy)
        Me.sortPanel.Controls.Add(Me.cboSortDirection)
        Me.sortPanel.Controls.Add(Me.btnSortBy)
        Me.sortPanel.Controls.Add(Me.btnNoSorting)
        Me.sortPanel.Location = New System.Drawing.Point(80, 312)
        Me.sortPanel.Name = "sortPanel"
        Me.sortPanel.Size = New System.Drawing.Size(440, 88)
        Me.sortPanel.TabIndex = 17
        '
        'filterPanel
        '
        Me.filterPanel.Anchor = (((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right))
        Me.filterPanel.Controls.Add(Me.btnFilterBy)
        Me.filterPanel.Controls.Add(Me.Label2)
        Me.filterPanel.Controls.Add(Me.btnNoFilter)
        Me.filterPanel.Controls.Add(Me.cboComparisonOperator)
        Me.filterPanel.Controls.Add(Me.btnUseSelection)
        Me.filterPanel.Controls.Add(Me.cboFilterBy)
        Me.filterPanel.Controls.Add(Me.txtFilterValue)
        Me.filterPanel.Location = New System.Drawing.Point(80, 184)
        Me.filterPanel.Name = "filterPanel"
        Me.filterPanel.Size = New System.Drawing.Size(440, 116)
        Me.filterPanel.TabIndex = 19
        '
        'btnFilterBy
        '
        Me.btnFilterBy.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnFilterBy.Location = New System.Drawing.Point(8, 60)
        Me.btnFilterBy.Name = "btnFilterBy"
        Me.btnFilterBy.Size = New System.Drawing.Size(96, 18)
        Me.btnFilterBy.TabIndex = 2
        Me.btnFilterBy.Text = "Filter Folder &By"
        '
        'Label2
        '
        Me.Label2.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label2.Location = New System.Drawing.Point(24, 86)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(56, 23)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "Value"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnNoFilter
        '
        Me.btnNoFilter.Anchor = (((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right))
        Me.btnNoFilter.Checked = True
        Me.btnNoFilter.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnNoFilter.Location = New System.Drawing.Point(8, 9)
        Me.btnNoFilter.Name = "btnNoFilter"
        Me.btnNoFilter.Size = New System.Drawing.Size(424, 17)
        Me.btnNoFilter.TabIndex = 0
        Me.btnNoFilter.TabStop = True
        Me.btnNoFilter.Text = "No &Filter"
        '
        'cboComparisonOperator
        '
        Me.cboComparisonOperator.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboComparisonOperator.Enabled = False
        Me.cboComparisonOperator.Items.AddRange(New Object() {"=", "> ", "<", "<>"})
        Me.cboComparisonOperator.Location = New System.Drawing.Point(104, 86)
        Me.cboComparisonOperator.Name = "cboComparisonOperator"
        Me.cboComparisonOperator.Size = New System.Drawing.Size(56, 21)
        Me.cboComparisonOperator.TabIndex = 5
        '
        'btnUseSelection
        '
        Me.btnUseSelection.Anchor = (((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right))
        Me.btnUseSelection.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnUseSelection.Location = New System.Drawing.Point(8, 34)
        Me.btnUseSelection.Name = "btnUseSelection"
        Me.btnUseSelection.Size = New System.Drawing.Size(424, 18)
        Me.btnUseSelection.TabIndex = 1
        Me.btnUseSelection.Text = "Use &Current Selection for Report"
        '
        'cboFilterBy
        '
        Me.cboFilterBy.Anchor = (((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right))
        Me.cboFilterBy.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboFilterBy.Enabled = False
        Me.cboFilterBy.Location = New System.Drawing.Point(104, 57)
        Me.cboFilterBy.Name = "cboFilterBy"
        Me.cboFilterBy.Size = New System.Drawing.Size(328, 21)
        Me.cboFilterBy.TabIndex = 3
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(16, 176)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(44, 17)
        Me.Label7.TabIndex = 17
        Me.Label7.Text = "Filtering"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label6
        '
        Me.Label6.Anchor = (((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right))
        Me.Label6.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label6.Location = New System.Drawing.Point(16, 184)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(496, 2)
        Me.Label6.TabIndex = 18
        '
        'ReportList
        '
        Me.ReportList.Anchor = (((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right))
        Me.ReportList.DataSource = Me.ReportList1.ReportList
        Me.ReportList.DisplayMember = "DisplayName"
        Me.ReportList.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ReportList.Location = New System.Drawing.Point(88, 136)
        Me.ReportList.Name = "ReportList"
        Me.ReportList.Size = New System.Drawing.Size(424, 21)
        Me.ReportList.TabIndex = 20
        Me.ReportList.ValueMember = "FileName"
        '
        'ReportList1
        '
        Me.ReportList1.DataSetName = "ReportList"
        Me.ReportList1.Locale = New System.Globalization.CultureInfo("en-US")
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label10.Location = New System.Drawing.Point(16, 304)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(40, 17)
        Me.Label10.TabIndex = 17
        Me.Label10.Text = "Sorting"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label11
        '
        Me.Label11.Anchor = (((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right))
        Me.Label11.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label11.Location = New System.Drawing.Point(16, 312)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(496, 2)
        Me.Label11.TabIndex = 18
        '
        'PictureBox2
        '
        Me.PictureBox2.Image = CType(resources.GetObject("PictureBox2.Image"), System.Drawing.Image)
        Me.PictureBox2.Location = New System.Drawing.Point(24, 128)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(32, 32)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox2.TabIndex = 21
        Me.PictureBox2.TabStop = False
        '
        'PictureBox3
        '
        Me.PictureBox3.Image = CType(resources.GetObject("PictureBox3.Image"), System.Drawing.Image)
        Me.PictureBox3.Location = New System.Drawing.Point(24, 200)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(32, 32)
        Me.PictureBox3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox3.TabIndex = 21
        Me.PictureBox3.TabStop = False
        '
        'PictureBox4
        '
        Me.PictureBox4.Image = CType(resources.GetObject("PictureBox4.Image"), System.Drawing.Image)
        Me.PictureBox4.Location = New System.Drawing.Point(24, 328)
        Me.PictureBox4.Name = "PictureBox4"
        Me.PictureBox4.Size = New System.Drawing.Size(32, 32)
        Me.PictureBox4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox4.TabIndex = 21
        Me.PictureBox4.TabStop = False
        '
        'PictureBox5
        '
        Me.PictureBox5.Image = CType(resources.GetObject("PictureBox5.Image"), System.Drawing.Image)
        Me.PictureBox5.Location = New System.Drawing.Point(24, 432)
        Me.PictureBox5.Name = "PictureBox5"
        Me.PictureBox5.Size = New System.Drawing.Size(32, 32)
        Me.PictureBox5.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox5.TabIndex = 21
        Me.PictureBox5.TabStop = False
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(16, 404)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(55, 17)
        Me.Label8.TabIndex = 17
        Me.Label8.Text = "Customize"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label9
        '
        Me.Label9.Anchor = (((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right))
        Me.Label9.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label9.Location = New System.Drawing.Point(16, 412)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(496, 2)
        Me.Label9.TabIndex = 18
        '
        'frmReport
        '
        Me.AcceptButton = Me.btnOK
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 14)
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(530, 541)
        Me.Controls.Add(Me.ReportList)
        Me.Controls.Add(Me.PictureBox2)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.btnCustomise)
        Me.Controls.Add(Me.lblFill)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.filterPanel)
        Me.Controls.Add(Me.sortPanel)
        Me.Controls.Add(Me.PictureBox3)
        Me.Controls.Add(Me.PictureBox4)
        Me.Controls.Add(Me.PictureBox5)
        Me.Controls.Add(Me.Label9)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(536, 528)
        Me.Name = "frmReport"
        Me.Text = "Reports"
        Me.Panel1.ResumeLayout(False)
        Me.sortPanel.ResumeLayout(False)
        Me.filterPanel.ResumeLayout(False)
        CType(Me.ReportList1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
