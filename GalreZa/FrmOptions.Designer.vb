<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class FrmOptions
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
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents lblCheckUpdate As System.Windows.Forms.LinkLabel
    Public WithEvents lblVersion As System.Windows.Forms.Label
    Friend WithEvents ErrorProvider1 As System.Windows.Forms.ErrorProvider
    Friend WithEvents chkSendReply As System.Windows.Forms.CheckBox
    Friend WithEvents chkPlaySound As System.Windows.Forms.CheckBox
    Friend WithEvents OpenFileDialog As System.Windows.Forms.OpenFileDialog
    Friend WithEvents chkUseExchange As System.Windows.Forms.CheckBox
    Friend WithEvents chkInfoBlurb As System.Windows.Forms.CheckBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents txtServerName As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents TabPageGeneral As System.Windows.Forms.TabPage
    Friend WithEvents TabPageExchange As System.Windows.Forms.TabPage
    Friend WithEvents TabPageAbout As System.Windows.Forms.TabPage
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents btnTest As System.Windows.Forms.Button
    Friend WithEvents lnkBugReport As System.Windows.Forms.LinkLabel
    Friend WithEvents lblBugReport As System.Windows.Forms.Label
    Friend WithEvents btnResetToolbar As System.Windows.Forms.Button
    Friend WithEvents btnClearFiles As System.Windows.Forms.Button
    Friend WithEvents btnSettings As System.Windows.Forms.Button
    Friend WithEvents TabPageOther As System.Windows.Forms.TabPage
    Friend WithEvents CYVETOKnowledgeBase As System.Windows.Forms.LinkLabel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents PictureBox7 As System.Windows.Forms.PictureBox
    Friend WithEvents chkEnableLogging As System.Windows.Forms.CheckBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents PictureBox8 As System.Windows.Forms.PictureBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents txtFileName As System.Windows.Forms.TextBox
    Friend WithEvents btnFileNameFind As System.Windows.Forms.Button
    Friend WithEvents btnView As System.Windows.Forms.Button
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents PictureBox10 As System.Windows.Forms.PictureBox
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Panel6 As System.Windows.Forms.Panel
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents PictureBox11 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox12 As System.Windows.Forms.PictureBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Panel7 As System.Windows.Forms.Panel
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents PictureBox3 As System.Windows.Forms.PictureBox
    Friend WithEvents Panel8 As System.Windows.Forms.Panel
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents Panel9 As System.Windows.Forms.Panel
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents PictureBox4 As System.Windows.Forms.PictureBox
    Friend WithEvents Panel10 As System.Windows.Forms.Panel
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents PictureBox5 As System.Windows.Forms.PictureBox
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents Panel11 As System.Windows.Forms.Panel
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents pnlUseExchange As System.Windows.Forms.Panel
    Friend WithEvents pnlEnableLogging As System.Windows.Forms.Panel
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents txtSoundFile As System.Windows.Forms.TextBox
    Friend WithEvents btnSoundTest As System.Windows.Forms.Button
    Friend WithEvents btnSoundBrowse As System.Windows.Forms.Button
    Friend WithEvents PictureBox13 As System.Windows.Forms.PictureBox
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents Panel12 As System.Windows.Forms.Panel
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents Label41 As System.Windows.Forms.Label
    Friend WithEvents Label42 As System.Windows.Forms.Label
    Friend WithEvents btnStartTutorial As System.Windows.Forms.Button

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(FrmOptions))
        Me.btnCancel = New System.Windows.Forms.Button
        Me.btnOK = New System.Windows.Forms.Button
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabPageGeneral = New System.Windows.Forms.TabPage
        Me.Label41 = New System.Windows.Forms.Label
        Me.Label42 = New System.Windows.Forms.Label
        Me.Panel5 = New System.Windows.Forms.Panel
        Me.btnStartTutorial = New System.Windows.Forms.Button
        Me.Panel12 = New System.Windows.Forms.Panel
        Me.Label39 = New System.Windows.Forms.Label
        Me.Label40 = New System.Windows.Forms.Label
        Me.PictureBox13 = New System.Windows.Forms.PictureBox
        Me.chkSendReply = New System.Windows.Forms.CheckBox
        Me.Label24 = New System.Windows.Forms.Label
        Me.PictureBox10 = New System.Windows.Forms.PictureBox
        Me.Panel4 = New System.Windows.Forms.Panel
        Me.Label26 = New System.Windows.Forms.Label
        Me.chkInfoBlurb = New System.Windows.Forms.CheckBox
        Me.chkPlaySound = New System.Windows.Forms.CheckBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.Panel6 = New System.Windows.Forms.Panel
        Me.btnSoundTest = New System.Windows.Forms.Button
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label25 = New System.Windows.Forms.Label
        Me.txtSoundFile = New System.Windows.Forms.TextBox
        Me.btnSoundBrowse = New System.Windows.Forms.Button
        Me.PictureBox11 = New System.Windows.Forms.PictureBox
        Me.PictureBox12 = New System.Windows.Forms.PictureBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.Panel7 = New System.Windows.Forms.Panel
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.Label38 = New System.Windows.Forms.Label
        Me.Label27 = New System.Windows.Forms.Label
        Me.TabPageExchange = New System.Windows.Forms.TabPage
        Me.chkEnableLogging = New System.Windows.Forms.CheckBox
        Me.Label17 = New System.Windows.Forms.Label
        Me.PictureBox8 = New System.Windows.Forms.PictureBox
        Me.pnlEnableLogging = New System.Windows.Forms.Panel
        Me.Label19 = New System.Windows.Forms.Label
        Me.Label20 = New System.Windows.Forms.Label
        Me.txtFileName = New System.Windows.Forms.TextBox
        Me.btnFileNameFind = New System.Windows.Forms.Button
        Me.btnView = New System.Windows.Forms.Button
        Me.chkUseExchange = New System.Windows.Forms.CheckBox
        Me.Label16 = New System.Windows.Forms.Label
        Me.PictureBox7 = New System.Windows.Forms.PictureBox
        Me.pnlUseExchange = New System.Windows.Forms.Panel
        Me.Label6 = New System.Windows.Forms.Label
        Me.txtServerName = New System.Windows.Forms.TextBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.btnTest = New System.Windows.Forms.Button
        Me.Label1 = New System.Windows.Forms.Label
        Me.TabPageOther = New System.Windows.Forms.TabPage
        Me.Label33 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label28 = New System.Windows.Forms.Label
        Me.PictureBox3 = New System.Windows.Forms.PictureBox
        Me.Panel8 = New System.Windows.Forms.Panel
        Me.Label30 = New System.Windows.Forms.Label
        Me.btnResetToolbar = New System.Windows.Forms.Button
        Me.Label29 = New System.Windows.Forms.Label
        Me.Label31 = New System.Windows.Forms.Label
        Me.Panel9 = New System.Windows.Forms.Panel
        Me.Label32 = New System.Windows.Forms.Label
        Me.btnClearFiles = New System.Windows.Forms.Button
        Me.PictureBox4 = New System.Windows.Forms.PictureBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.PictureBox5 = New System.Windows.Forms.PictureBox
        Me.Panel10 = New System.Windows.Forms.Panel
        Me.Label4 = New System.Windows.Forms.Label
        Me.btnSettings = New System.Windows.Forms.Button
        Me.TabPageAbout = New System.Windows.Forms.TabPage
        Me.Label34 = New System.Windows.Forms.Label
        Me.Label35 = New System.Windows.Forms.Label
        Me.PictureBox2 = New System.Windows.Forms.PictureBox
        Me.Panel11 = New System.Windows.Forms.Panel
        Me.Button2 = New System.Windows.Forms.Button
        Me.Label36 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.lblBugReport = New System.Windows.Forms.Label
        Me.lnkBugReport = New System.Windows.Forms.LinkLabel
        Me.Label2 = New System.Windows.Forms.Label
        Me.CYVETOKnowledgeBase = New System.Windows.Forms.LinkLabel
        Me.Label37 = New System.Windows.Forms.Label
        Me.lblCheckUpdate = New System.Windows.Forms.LinkLabel
        Me.lblVersion = New System.Windows.Forms.Label
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider
        Me.OpenFileDialog = New System.Windows.Forms.OpenFileDialog
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.Label13 = New System.Windows.Forms.Label
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.TabControl1.SuspendLayout()
        Me.TabPageGeneral.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.Panel12.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.Panel6.SuspendLayout()
        Me.Panel7.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.TabPageExchange.SuspendLayout()
        Me.pnlEnableLogging.SuspendLayout()
        Me.pnlUseExchange.SuspendLayout()
        Me.TabPageOther.SuspendLayout()
        Me.Panel8.SuspendLayout()
        Me.Panel9.SuspendLayout()
        Me.Panel10.SuspendLayout()
        Me.TabPageAbout.SuspendLayout()
        Me.Panel11.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnCancel.Location = New System.Drawing.Point(440, 500)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 25)
        Me.btnCancel.TabIndex = 3
        Me.btnCancel.Text = "Cancel"
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOK.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnOK.Location = New System.Drawing.Point(354, 500)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 25)
        Me.btnOK.TabIndex = 2
        Me.btnOK.Text = "OK"
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPageGeneral)
        Me.TabControl1.Controls.Add(Me.TabPageExchange)
        Me.TabControl1.Controls.Add(Me.TabPageOther)
        Me.TabControl1.Controls.Add(Me.TabPageAbout)
        Me.TabControl1.Location = New System.Drawing.Point(8, 103)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(512, 371)
        Me.TabControl1.TabIndex = 1
        '
        'TabPageGeneral
        '
        Me.TabPageGeneral.Controls.Add(Me.Label41)
        Me.TabPageGeneral.Controls.Add(Me.Label42)
        Me.TabPageGeneral.Controls.Add(Me.Panel5)
        Me.TabPageGeneral.Controls.Add(Me.PictureBox13)
        Me.TabPageGeneral.Controls.Add(Me.chkSendReply)
        Me.TabPageGeneral.Controls.Add(Me.Label24)
        Me.TabPageGeneral.Controls.Add(Me.PictureBox10)
        Me.TabPageGeneral.Controls.Add(Me.Panel4)
        Me.TabPageGeneral.Controls.Add(Me.chkInfoBlurb)
        Me.TabPageGeneral.Controls.Add(Me.chkPlaySound)
        Me.TabPageGeneral.Controls.Add(Me.Label8)
        Me.TabPageGeneral.Controls.Add(Me.Panel6)
        Me.TabPageGeneral.Controls.Add(Me.PictureBox11)
        Me.TabPageGeneral.Controls.Add(Me.PictureBox12)
        Me.TabPageGeneral.Controls.Add(Me.Label9)
        Me.TabPageGeneral.Controls.Add(Me.Panel7)
        Me.TabPageGeneral.Location = New System.Drawing.Point(4, 22)
        Me.TabPageGeneral.Name = "TabPageGeneral"
        Me.TabPageGeneral.Size = New System.Drawing.Size(504, 345)
        Me.TabPageGeneral.TabIndex = 0
        Me.TabPageGeneral.Text = "General"
        '
        'Label41
        '
        Me.Label41.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label41.Location = New System.Drawing.Point(16, 16)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(72, 17)
        Me.Label41.TabIndex = 10
        Me.Label41.Text = "Tutorial Wizard"
        '
        'Label42
        '
        Me.Label42.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label42.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label42.Location = New System.Drawing.Point(16, 24)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(476, 2)
        Me.Label42.TabIndex = 34
        '
        'Panel5
        '
        Me.Panel5.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel5.Controls.Add(Me.btnStartTutorial)
        Me.Panel5.Controls.Add(Me.Panel12)
        Me.Panel5.Controls.Add(Me.Label40)
        Me.Panel5.Location = New System.Drawing.Point(72, 24)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(424, 40)
        Me.Panel5.TabIndex = 33
        '
        'btnStartTutorial
        '
        Me.btnStartTutorial.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnStartTutorial.Location = New System.Drawing.Point(336, 8)
        Me.btnStartTutorial.Name = "btnStartTutorial"
        Me.btnStartTutorial.Size = New System.Drawing.Size(75, 25)
        Me.btnStartTutorial.TabIndex = 10
        Me.btnStartTutorial.Text = "&Start"
        '
        'Panel12
        '
        Me.Panel12.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel12.Controls.Add(Me.Label39)
        Me.Panel12.Location = New System.Drawing.Point(8, 72)
        Me.Panel12.Name = "Panel12"
        Me.Panel12.Size = New System.Drawing.Size(424, 69)
        Me.Panel12.TabIndex = 9
        '
        'Label39
        '
        Me.Label39.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label39.Location = New System.Drawing.Point(8, 17)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(408, 17)
        Me.Label39.TabIndex = 0
        Me.Label39.Text = "Show reminder information on what to do before sending your morning goals."
        '
        'Label40
        '
        Me.Label40.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label40.Location = New System.Drawing.Point(8, 16)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(312, 17)
        Me.Label40.TabIndex = 0
        Me.Label40.Text = "Using eXtreme Emails! to Manage Projects"
        '
        'PictureBox13
        '
        Me.PictureBox13.Image = CType(resources.GetObject("PictureBox13.Image"), System.Drawing.Image)
        Me.PictureBox13.Location = New System.Drawing.Point(24, 32)
        Me.PictureBox13.Name = "PictureBox13"
        Me.PictureBox13.Size = New System.Drawing.Size(32, 32)
        Me.PictureBox13.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox13.TabIndex = 32
        Me.PictureBox13.TabStop = False
        '
        'chkSendReply
        '
        Me.chkSendReply.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkSendReply.Location = New System.Drawing.Point(16, 88)
        Me.chkSendReply.Name = "chkSendReply"
        Me.chkSendReply.Size = New System.Drawing.Size(336, 17)
        Me.chkSendReply.TabIndex = 0
        Me.chkSendReply.Text = "&Open a reply addressed to the sender upon completion by default"
        '
        'Label24
        '
        Me.Label24.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label24.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label24.Location = New System.Drawing.Point(16, 96)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(476, 2)
        Me.Label24.TabIndex = 1
        '
        'PictureBox10
        '
        Me.PictureBox10.Image = CType(resources.GetObject("PictureBox10.Image"), System.Drawing.Image)
        Me.PictureBox10.Location = New System.Drawing.Point(24, 112)
        Me.PictureBox10.Name = "PictureBox10"
        Me.PictureBox10.Size = New System.Drawing.Size(32, 32)
        Me.PictureBox10.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox10.TabIndex = 27
        Me.PictureBox10.TabStop = False
        '
        'Panel4
        '
        Me.Panel4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel4.Controls.Add(Me.Label26)
        Me.Panel4.Location = New System.Drawing.Point(72, 96)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(424, 60)
        Me.Panel4.TabIndex = 2
        '
        'Label26
        '
        Me.Label26.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label26.Location = New System.Drawing.Point(8, 17)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(408, 30)
        Me.Label26.TabIndex = 0
        Me.Label26.Text = "Once an Incident has been completed an email will be created with the original email and the text in the resolution notes to the original sender."
        '
        'chkInfoBlurb
        '
        Me.chkInfoBlurb.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkInfoBlurb.Location = New System.Drawing.Point(16, 280)
        Me.chkInfoBlurb.Name = "chkInfoBlurb"
        Me.chkInfoBlurb.Size = New System.Drawing.Size(208, 17)
        Me.chkInfoBlurb.TabIndex = 6
        Me.chkInfoBlurb.Text = "&Show information about Morning Goals"
        '
        'chkPlaySound
        '
        Me.chkPlaySound.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkPlaySound.Location = New System.Drawing.Point(16, 168)
        Me.chkPlaySound.Name = "chkPlaySound"
        Me.chkPlaySound.Size = New System.Drawing.Size(184, 18)
        Me.chkPlaySound.TabIndex = 3
        Me.chkPlaySound.Text = "&Play sound on Incident completion"
        '
        'Label8
        '
        Me.Label8.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label8.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label8.Location = New System.Drawing.Point(16, 176)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(476, 2)
        Me.Label8.TabIndex = 4
        '
        'Panel6
        '
        Me.Panel6.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel6.Controls.Add(Me.btnSoundTest)
        Me.Panel6.Controls.Add(Me.Label7)
        Me.Panel6.Controls.Add(Me.Label25)
        Me.Panel6.Controls.Add(Me.txtSoundFile)
        Me.Panel6.Controls.Add(Me.btnSoundBrowse)
        Me.Panel6.Location = New System.Drawing.Point(72, 176)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(424, 96)
        Me.Panel6.TabIndex = 5
        '
        'btnSoundTest
        '
        Me.btnSoundTest.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnSoundTest.Location = New System.Drawing.Point(337, 64)
        Me.btnSoundTest.Name = "btnSoundTest"
        Me.btnSoundTest.Size = New System.Drawing.Size(75, 25)
        Me.btnSoundTest.TabIndex = 4
        Me.btnSoundTest.Text = "&Test"
        '
        'Label7
        '
        Me.Label7.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label7.Location = New System.Drawing.Point(8, 43)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(168, 17)
        Me.Label7.TabIndex = 1
        Me.Label7.Text = "Sound File:"
        '
        'Label25
        '
        Me.Label25.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label25.Location = New System.Drawing.Point(8, 17)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(408, 17)
        Me.Label25.TabIndex = 0
        Me.Label25.Text = "Receive your much needed round-of-applause on cue."
        '
        'txtSoundFile
        '
        Me.txtSoundFile.Location = New System.Drawing.Point(32, 64)
        Me.txtSoundFile.Name = "txtSoundFile"
        Me.txtSoundFile.Size = New System.Drawing.Size(216, 21)
        Me.txtSoundFile.TabIndex = 2
        Me.txtSoundFile.Text = "applause.wav"
        '
        'btnSoundBrowse
        '
        Me.btnSoundBrowse.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnSoundBrowse.Location = New System.Drawing.Point(256, 64)
        Me.btnSoundBrowse.Name = "btnSoundBrowse"
        Me.btnSoundBrowse.Size = New System.Drawing.Size(75, 25)
        Me.btnSoundBrowse.TabIndex = 3
        Me.btnSoundBrowse.Text = "&Browse..."
        '
        'PictureBox11
        '
        Me.PictureBox11.Image = CType(resources.GetObject("PictureBox11.Image"), System.Drawing.Image)
        Me.PictureBox11.Location = New System.Drawing.Point(24, 192)
        Me.PictureBox11.Name = "PictureBox11"
        Me.PictureBox11.Size = New System.Drawing.Size(32, 32)
        Me.PictureBox11.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox11.TabIndex = 27
        Me.PictureBox11.TabStop = False
        '
        'PictureBox12
        '
        Me.PictureBox12.Image = CType(resources.GetObject("PictureBox12.Image"), System.Drawing.Image)
        Me.PictureBox12.Location = New System.Drawing.Point(24, 304)
        Me.PictureBox12.Name = "PictureBox12"
        Me.PictureBox12.Size = New System.Drawing.Size(32, 32)
        Me.PictureBox12.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox12.TabIndex = 27
        Me.PictureBox12.TabStop = False
        '
        'Label9
        '
        Me.Label9.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label9.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label9.Location = New System.Drawing.Point(16, 288)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(476, 2)
        Me.Label9.TabIndex = 7
        '
        'Panel7
        '
        Me.Panel7.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel7.Controls.Add(Me.Panel2)
        Me.Panel7.Controls.Add(Me.Label27)
        Me.Panel7.Location = New System.Drawing.Point(72, 288)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(424, 48)
        Me.Panel7.TabIndex = 8
        '
        'Panel2
        '
        Me.Panel2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel2.Controls.Add(Me.Label38)
        Me.Panel2.Location = New System.Drawing.Point(8, 72)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(424, 69)
        Me.Panel2.TabIndex = 9
        '
        'Label38
        '
        Me.Label38.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label38.Location = New System.Drawing.Point(8, 17)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(408, 17)
        Me.Label38.TabIndex = 0
        Me.Label38.Text = "Show reminder information on what to do before sending your morning goals."
        '
        'Label27
        '
        Me.Label27.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label27.Location = New System.Drawing.Point(8, 17)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(408, 17)
        Me.Label27.TabIndex = 0
        Me.Label27.Text = "Show reminder information on what to do before sending your morning goals."
        '
        'TabPageExchange
        '
        Me.TabPageExchange.Controls.Add(Me.chkEnableLogging)
        Me.TabPageExchange.Controls.Add(Me.Label17)
        Me.TabPageExchange.Controls.Add(Me.PictureBox8)
        Me.TabPageExchange.Controls.Add(Me.pnlEnableLogging)
        Me.TabPageExchange.Controls.Add(Me.chkUseExchange)
        Me.TabPageExchange.Controls.Add(Me.Label16)
        Me.TabPageExchange.Controls.Add(Me.PictureBox7)
        Me.TabPageExchange.Controls.Add(Me.pnlUseExchange)
        Me.TabPageExchange.Location = New System.Drawing.Point(4, 22)
        Me.TabPageExchange.Name = "TabPageExchange"
        Me.TabPageExchange.Size = New System.Drawing.Size(504, 345)
        Me.TabPageExchange.TabIndex = 0
        Me.TabPageExchange.Text = "Advanced"
        '
        'chkEnableLogging
        '
        Me.chkEnableLogging.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkEnableLogging.Location = New System.Drawing.Point(16, 172)
        Me.chkEnableLogging.Name = "chkEnableLogging"
        Me.chkEnableLogging.Size = New System.Drawing.Size(156, 18)
        Me.chkEnableLogging.TabIndex = 4
        Me.chkEnableLogging.Text = "&Enable Logging of Incidents"
        '
        'Label17
        '
        Me.Label17.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label17.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label17.Location = New System.Drawing.Point(16, 181)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(476, 2)
        Me.Label17.TabIndex = 5
        '
        'PictureBox8
        '
        Me.PictureBox8.Image = CType(resources.GetObject("PictureBox8.Image"), System.Drawing.Image)
        Me.PictureBox8.Location = New System.Drawing.Point(24, 198)
        Me.PictureBox8.Name = "PictureBox8"
        Me.PictureBox8.Size = New System.Drawing.Size(32, 32)
        Me.PictureBox8.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox8.TabIndex = 31
        Me.PictureBox8.TabStop = False
        '
        'pnlEnableLogging
        '
        Me.pnlEnableLogging.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlEnableLogging.Controls.Add(Me.Label19)
        Me.pnlEnableLogging.Controls.Add(Me.Label20)
        Me.pnlEnableLogging.Controls.Add(Me.txtFileName)
        Me.pnlEnableLogging.Controls.Add(Me.btnFileNameFind)
        Me.pnlEnableLogging.Controls.Add(Me.btnView)
        Me.pnlEnableLogging.Location = New System.Drawing.Point(72, 181)
        Me.pnlEnableLogging.Name = "pnlEnableLogging"
        Me.pnlEnableLogging.Size = New System.Drawing.Size(424, 121)
        Me.pnlEnableLogging.TabIndex = 0
        '
        'Label19
        '
        Me.Label19.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label19.Location = New System.Drawing.Point(8, 60)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(168, 18)
        Me.Label19.TabIndex = 1
        Me.Label19.Text = "File Name"
        '
        'Label20
        '
        Me.Label20.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label20.Location = New System.Drawing.Point(8, 17)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(408, 35)
        Me.Label20.TabIndex = 0
        Me.Label20.Text = "Enables users to keeps track of where each Incident moves to just in case the Incident was moved to an unexpected place or can not be found."
        '
        'txtFileName
        '
        Me.txtFileName.Location = New System.Drawing.Point(32, 86)
        Me.txtFileName.Name = "txtFileName"
        Me.txtFileName.Size = New System.Drawing.Size(216, 21)
        Me.txtFileName.TabIndex = 2
        Me.txtFileName.Text = "C:\IncidentPRO\Log.xml"
        '
        'btnFileNameFind
        '
        Me.btnFileNameFind.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnFileNameFind.Location = New System.Drawing.Point(256, 86)
        Me.btnFileNameFind.Name = "btnFileNameFind"
        Me.btnFileNameFind.Size = New System.Drawing.Size(75, 25)
        Me.btnFileNameFind.TabIndex = 3
        Me.btnFileNameFind.Text = "&Browse..."
        '
        'btnView
        '
        Me.btnView.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnView.Location = New System.Drawing.Point(339, 86)
        Me.btnView.Name = "btnView"
        Me.btnView.Size = New System.Drawing.Size(75, 25)
        Me.btnView.TabIndex = 4
        Me.btnView.Text = "&View"
        '
        'chkUseExchange
        '
        Me.chkUseExchange.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkUseExchange.Location = New System.Drawing.Point(16, 17)
        Me.chkUseExchange.Name = "chkUseExchange"
        Me.chkUseExchange.Size = New System.Drawing.Size(176, 17)
        Me.chkUseExchange.TabIndex = 1
        Me.chkUseExchange.Text = "&Use Microsoft Exchange Server"
        '
        'Label16
        '
        Me.Label16.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label16.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label16.Location = New System.Drawing.Point(16, 26)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(476, 2)
        Me.Label16.TabIndex = 2
        '
        'PictureBox7
        '
        Me.PictureBox7.Image = CType(resources.GetObject("PictureBox7.Image"), System.Drawing.Image)
        Me.PictureBox7.Location = New System.Drawing.Point(24, 43)
        Me.PictureBox7.Name = "PictureBox7"
        Me.PictureBox7.Size = New System.Drawing.Size(32, 32)
        Me.PictureBox7.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox7.TabIndex = 23
        Me.PictureBox7.TabStop = False
        '
        'pnlUseExchange
        '
        Me.pnlUseExchange.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlUseExchange.Controls.Add(Me.Label6)
        Me.pnlUseExchange.Controls.Add(Me.txtServerName)
        Me.pnlUseExchange.Controls.Add(Me.Label12)
        Me.pnlUseExchange.Controls.Add(Me.btnTest)
        Me.pnlUseExchange.Controls.Add(Me.Label1)
        Me.pnlUseExchange.Location = New System.Drawing.Point(72, 26)
        Me.pnlUseExchange.Name = "pnlUseExchange"
        Me.pnlUseExchange.Size = New System.Drawing.Size(424, 138)
        Me.pnlUseExchange.TabIndex = 3
        '
        'Label6
        '
        Me.Label6.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label6.Location = New System.Drawing.Point(8, 60)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(168, 18)
        Me.Label6.TabIndex = 1
        Me.Label6.Text = "Exchange Server Name"
        '
        'txtServerName
        '
        Me.txtServerName.Location = New System.Drawing.Point(32, 86)
        Me.txtServerName.Name = "txtServerName"
        Me.txtServerName.Size = New System.Drawing.Size(216, 21)
        Me.txtServerName.TabIndex = 2
        Me.txtServerName.Text = ""
        '
        'Label12
        '
        Me.Label12.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label12.Location = New System.Drawing.Point(8, 17)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(408, 35)
        Me.Label12.TabIndex = 0
        Me.Label12.Text = "If you have Exchange Folders you will use Outlook Web Access and Public Folders. With this option checked, the public folders will be hyperlinked in the reports."
        '
        'btnTest
        '
        Me.btnTest.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnTest.Location = New System.Drawing.Point(256, 86)
        Me.btnTest.Name = "btnTest"
        Me.btnTest.Size = New System.Drawing.Size(75, 25)
        Me.btnTest.TabIndex = 3
        Me.btnTest.Text = "&Test"
        '
        'Label1
        '
        Me.Label1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label1.Location = New System.Drawing.Point(32, 112)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(208, 17)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "e.g. mail.vendor.example"
        '
        'TabPageOther
        '
        Me.TabPageOther.Controls.Add(Me.Label33)
        Me.TabPageOther.Controls.Add(Me.Label11)
        Me.TabPageOther.Controls.Add(Me.Label28)
        Me.TabPageOther.Controls.Add(Me.PictureBox3)
        Me.TabPageOther.Controls.Add(Me.Panel8)
        Me.TabPageOther.Controls.Add(Me.Label29)
        Me.TabPageOther.Controls.Add(Me.Label31)
        Me.TabPageOther.Controls.Add(Me.Panel9)
        Me.TabPageOther.Controls.Add(Me.PictureBox4)
        Me.TabPageOther.Controls.Add(Me.Label5)
        Me.TabPageOther.Controls.Add(Me.PictureBox5)
        Me.TabPageOther.Controls.Add(Me.Panel10)
        Me.TabPageOther.Location = New System.Drawing.Point(4, 22)
        Me.TabPageOther.Name = "TabPageOther"
        Me.TabPageOther.Size = New System.Drawing.Size(504, 345)
        Me.TabPageOther.TabIndex = 4
        Me.TabPageOther.Text = "Other"
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label33.Location = New System.Drawing.Point(16, 241)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(84, 17)
        Me.Label33.TabIndex = 6
        Me.Label33.Text = "Default Settings"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label11.Location = New System.Drawing.Point(16, 17)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(73, 17)
        Me.Label11.TabIndex = 0
        Me.Label11.Text = "Reset Toolbar"
        '
        'Label28
        '
        Me.Label28.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label28.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label28.Location = New System.Drawing.Point(16, 26)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(476, 2)
        Me.Label28.TabIndex = 1
        '
        'PictureBox3
        '
        Me.PictureBox3.Image = CType(resources.GetObject("PictureBox3.Image"), System.Drawing.Image)
        Me.PictureBox3.Location = New System.Drawing.Point(24, 43)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(32, 32)
        Me.PictureBox3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox3.TabIndex = 35
        Me.PictureBox3.TabStop = False
        '
        'Panel8
        '
        Me.Panel8.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel8.Controls.Add(Me.Label30)
        Me.Panel8.Controls.Add(Me.btnResetToolbar)
        Me.Panel8.Location = New System.Drawing.Point(72, 26)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(424, 86)
        Me.Panel8.TabIndex = 2
        '
        'Label30
        '
        Me.Label30.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label30.Location = New System.Drawing.Point(8, 17)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(408, 35)
        Me.Label30.TabIndex = 0
        Me.Label30.Text = "Reset the buttons to their original icon and name settings. Click here if you want eXtreme Emails! to re-create the toolbar buttons in Outlook."
        '
        'btnResetToolbar
        '
        Me.btnResetToolbar.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnResetToolbar.Location = New System.Drawing.Point(8, 52)
        Me.btnResetToolbar.Name = "btnResetToolbar"
        Me.btnResetToolbar.Size = New System.Drawing.Size(75, 24)
        Me.btnResetToolbar.TabIndex = 1
        Me.btnResetToolbar.Text = "&Reset"
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label29.Location = New System.Drawing.Point(16, 129)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(77, 17)
        Me.Label29.TabIndex = 3
        Me.Label29.Text = "Outlook Cache"
        '
        'Label31
        '
        Me.Label31.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label31.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label31.Location = New System.Drawing.Point(16, 138)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(476, 2)
        Me.Label31.TabIndex = 4
        '
        'Panel9
        '
        Me.Panel9.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel9.Controls.Add(Me.Label32)
        Me.Panel9.Controls.Add(Me.btnClearFiles)
        Me.Panel9.Location = New System.Drawing.Point(72, 138)
        Me.Panel9.Name = "Panel9"
        Me.Panel9.Size = New System.Drawing.Size(424, 86)
        Me.Panel9.TabIndex = 5
        '
        'Label32
        '
        Me.Label32.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label32.Location = New System.Drawing.Point(8, 17)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(408, 35)
        Me.Label32.TabIndex = 0
        Me.Label32.Text = "Sometimes images stops appearing in your emails, you can clear the Outlook temporary files to fix this."
        '
        'btnClearFiles
        '
        Me.btnClearFiles.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnClearFiles.Location = New System.Drawing.Point(8, 52)
        Me.btnClearFiles.Name = "btnClearFiles"
        Me.btnClearFiles.Size = New System.Drawing.Size(75, 24)
        Me.btnClearFiles.TabIndex = 1
        Me.btnClearFiles.Text = "&Clear"
        '
        'PictureBox4
        '
        Me.PictureBox4.Image = CType(resources.GetObject("PictureBox4.Image"), System.Drawing.Image)
        Me.PictureBox4.Location = New System.Drawing.Point(24, 155)
        Me.PictureBox4.Name = "PictureBox4"
        Me.PictureBox4.Size = New System.Drawing.Size(32, 32)
        Me.PictureBox4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox4.TabIndex = 35
        Me.PictureBox4.TabStop = False
        '
        'Label5
        '
        Me.Label5.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label5.Location = New System.Drawing.Point(16, 250)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(476, 2)
        Me.Label5.TabIndex = 7
        '
        'PictureBox5
        '
        Me.PictureBox5.Image = CType(resources.GetObject("PictureBox5.Image"), System.Drawing.Image)
        Me.PictureBox5.Location = New System.Drawing.Point(24, 267)
        Me.PictureBox5.Name = "PictureBox5"
        Me.PictureBox5.Size = New System.Drawing.Size(32, 32)
        Me.PictureBox5.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox5.TabIndex = 35
        Me.PictureBox5.TabStop = False
        '
        'Panel10
        '
        Me.Panel10.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel10.Controls.Add(Me.Label4)
        Me.Panel10.Controls.Add(Me.btnSettings)
        Me.Panel10.Location = New System.Drawing.Point(72, 250)
        Me.Panel10.Name = "Panel10"
        Me.Panel10.Size = New System.Drawing.Size(424, 86)
        Me.Panel10.TabIndex = 8
        '
        'Label4
        '
        Me.Label4.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label4.Location = New System.Drawing.Point(8, 17)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(408, 35)
        Me.Label4.TabIndex = 0
        Me.Label4.Text = "Reset the eXtreme Emails! settings to their default original values. Click here if you want to reset eXtreme Emails! to use the initial installation settings."
        '
        'btnSettings
        '
        Me.btnSettings.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnSettings.Location = New System.Drawing.Point(8, 52)
        Me.btnSettings.Name = "btnSettings"
        Me.btnSettings.Size = New System.Drawing.Size(75, 24)
        Me.btnSettings.TabIndex = 1
        Me.btnSettings.Text = "R&eset"
        '
        'TabPageAbout
        '
        Me.TabPageAbout.Controls.Add(Me.Label34)
        Me.TabPageAbout.Controls.Add(Me.Label35)
        Me.TabPageAbout.Controls.Add(Me.PictureBox2)
        Me.TabPageAbout.Controls.Add(Me.Panel11)
        Me.TabPageAbout.Location = New System.Drawing.Point(4, 22)
        Me.TabPageAbout.Name = "TabPageAbout"
        Me.TabPageAbout.Size = New System.Drawing.Size(504, 345)
        Me.TabPageAbout.TabIndex = 3
        Me.TabPageAbout.Text = "About"
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label34.Location = New System.Drawing.Point(16, 17)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(145, 17)
        Me.Label34.TabIndex = 0
        Me.Label34.Text = "About CYVETO eXtreme Emails!"
        '
        'Label35
        '
        Me.Label35.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label35.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label35.Location = New System.Drawing.Point(16, 26)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(476, 2)
        Me.Label35.TabIndex = 1
        '
        'PictureBox2
        '
        Me.PictureBox2.Image = CType(resources.GetObject("PictureBox2.Image"), System.Drawing.Image)
        Me.PictureBox2.Location = New System.Drawing.Point(24, 43)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(32, 25)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox2.TabIndex = 39
        Me.PictureBox2.TabStop = False
        '
        'Panel11
        '
        Me.Panel11.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel11.Controls.Add(Me.Button2)
        Me.Panel11.Controls.Add(Me.Label36)
        Me.Panel11.Controls.Add(Me.Label3)
        Me.Panel11.Controls.Add(Me.lblBugReport)
        Me.Panel11.Controls.Add(Me.lnkBugReport)
        Me.Panel11.Controls.Add(Me.Label2)
        Me.Panel11.Controls.Add(Me.CYVETOKnowledgeBase)
        Me.Panel11.Controls.Add(Me.Label37)
        Me.Panel11.Location = New System.Drawing.Point(72, 26)
        Me.Panel11.Name = "Panel11"
        Me.Panel11.Size = New System.Drawing.Size(424, 284)
        Me.Panel11.TabIndex = 2
        '
        'Button2
        '
        Me.Button2.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button2.Location = New System.Drawing.Point(32, 244)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(75, 25)
        Me.Button2.TabIndex = 7
        Me.Button2.Text = "&License Info"
        '
        'Label36
        '
        Me.Label36.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label36.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label36.Location = New System.Drawing.Point(8, 17)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(408, 17)
        Me.Label36.TabIndex = 0
        Me.Label36.Text = "Turn your Inbox into a task-tracking system with CYVETO eXtreme Emails! "
        '
        'Label3
        '
        Me.Label3.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label3.Location = New System.Drawing.Point(8, 43)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(408, 78)
        Me.Label3.TabIndex = 1
        Me.Label3.Text = "Don’t let your Inbox get out of control. Manage your email effectively with CYVETO eXtreme Emails! Allocate tasks, set priorities, assign due dates and get Progress Reports without re-entering any data and working in the familiar Microsoft Outlook environment. Written in .NET, this Outlook COM Add-In lets you take control of your email. "
        '
        'lblBugReport
        '
        Me.lblBugReport.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.lblBugReport.Location = New System.Drawing.Point(8, 138)
        Me.lblBugReport.Name = "lblBugReport"
        Me.lblBugReport.Size = New System.Drawing.Size(312, 17)
        Me.lblBugReport.TabIndex = 2
        Me.lblBugReport.Text = "Bug reports / Enhancements:"
        '
        'lnkBugReport
        '
        Me.lnkBugReport.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.lnkBugReport.Location = New System.Drawing.Point(32, 155)
        Me.lnkBugReport.Name = "lnkBugReport"
        Me.lnkBugReport.Size = New System.Drawing.Size(296, 17)
        Me.lnkBugReport.TabIndex = 3
        Me.lnkBugReport.TabStop = True
        Me.lnkBugReport.Text = "Report a Bug"
        '
        'Label2
        '
        Me.Label2.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label2.Location = New System.Drawing.Point(8, 181)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(312, 17)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "CYVETO Knowledge Base:"
        '
        'CYVETOKnowledgeBase
        '
        Me.CYVETOKnowledgeBase.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.CYVETOKnowledgeBase.Location = New System.Drawing.Point(32, 198)
        Me.CYVETOKnowledgeBase.Name = "CYVETOKnowledgeBase"
        Me.CYVETOKnowledgeBase.Size = New System.Drawing.Size(120, 17)
        Me.CYVETOKnowledgeBase.TabIndex = 6
        Me.CYVETOKnowledgeBase.TabStop = True
        Me.CYVETOKnowledgeBase.Text = "CYVETO Knowledge Base"
        '
        'Label37
        '
        Me.Label37.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label37.Location = New System.Drawing.Point(8, 224)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(312, 17)
        Me.Label37.TabIndex = 2
        Me.Label37.Text = "Registration License"
        '
        'lblCheckUpdate
        '
        Me.lblCheckUpdate.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblCheckUpdate.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.lblCheckUpdate.Location = New System.Drawing.Point(16, 508)
        Me.lblCheckUpdate.Name = "lblCheckUpdate"
        Me.lblCheckUpdate.Size = New System.Drawing.Size(100, 17)
        Me.lblCheckUpdate.TabIndex = 5
        Me.lblCheckUpdate.TabStop = True
        Me.lblCheckUpdate.Text = "Check for Update"
        '
        'lblVersion
        '
        Me.lblVersion.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblVersion.BackColor = System.Drawing.SystemColors.Control
        Me.lblVersion.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblVersion.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.lblVersion.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblVersion.Location = New System.Drawing.Point(18, 491)
        Me.lblVersion.Name = "lblVersion"
        Me.lblVersion.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblVersion.Size = New System.Drawing.Size(240, 17)
        Me.lblVersion.TabIndex = 4
        Me.lblVersion.Tag = "Version {0}"
        Me.lblVersion.Text = "Version {0}"
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'OpenFileDialog
        '
        Me.OpenFileDialog.CheckFileExists = False
        Me.OpenFileDialog.DefaultExt = "xml"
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
        Me.Panel1.Size = New System.Drawing.Size(524, 95)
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
        Me.Label13.Text = "Options"
        '
        'PictureBox1
        '
        Me.PictureBox1.Dock = System.Windows.Forms.DockStyle.Right
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(308, 0)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(216, 93)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.PictureBox1.TabIndex = 0
        Me.PictureBox1.TabStop = False
        '
        'Label14
        '
        Me.Label14.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label14.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label14.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.Label14.Location = New System.Drawing.Point(40, 43)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(242, 35)
        Me.Label14.TabIndex = 1
        Me.Label14.Text = "Customise and empower your project management"
        '
        'Label15
        '
        Me.Label15.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label15.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Label15.Location = New System.Drawing.Point(0, 93)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(524, 2)
        Me.Label15.TabIndex = 2
        '
        'FrmOptions
        '
        Me.AcceptButton = Me.btnOK
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 14)
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(524, 538)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.lblCheckUpdate)
        Me.Controls.Add(Me.lblVersion)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.btnCancel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(536, 528)
        Me.Name = "FrmOptions"
        Me.Text = "Options"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPageGeneral.ResumeLayout(False)
        Me.Panel5.ResumeLayout(False)
        Me.Panel12.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        Me.Panel6.ResumeLayout(False)
        Me.Panel7.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.TabPageExchange.ResumeLayout(False)
        Me.pnlEnableLogging.ResumeLayout(False)
        Me.pnlUseExchange.ResumeLayout(False)
        Me.TabPageOther.ResumeLayout(False)
        Me.Panel8.ResumeLayout(False)
        Me.Panel9.ResumeLayout(False)
        Me.Panel10.ResumeLayout(False)
        Me.TabPageAbout.ResumeLayout(False)
        Me.Panel11.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
