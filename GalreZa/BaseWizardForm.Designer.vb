Partial Public Class BaseWizardForm
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private WithEvents pictureBox1 As System.Windows.Forms.PictureBox

    Friend WithEvents panel1 As System.Windows.Forms.Panel
    Friend WithEvents btnBack As System.Windows.Forms.Button
    Friend WithEvents btnNext As System.Windows.Forms.Button
    Friend WithEvents btnFinish As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Private components As System.ComponentModel.IContainer
    Protected WithEvents formTitle As System.Windows.Forms.Label

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(BaseWizardForm))
        pictureBox1 = New System.Windows.Forms.PictureBox
        panel1 = New System.Windows.Forms.Panel
        btnBack = New System.Windows.Forms.Button
        btnNext = New System.Windows.Forms.Button
        btnFinish = New System.Windows.Forms.Button
        btnCancel = New System.Windows.Forms.Button
        formTitle = New System.Windows.Forms.Label
        panel1.SuspendLayout()
        SuspendLayout()
        '
        'pictureBox1
        '
        pictureBox1.Image = CType(resources.GetObject("pictureBox1.Image"), System.Drawing.Image)
        pictureBox1.Location = New System.Drawing.Point(0, 0)
        pictureBox1.Name = "pictureBox1"
        pictureBox1.Size = New System.Drawing.Size(632, 79)
        pictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        pictureBox1.TabIndex = 2
        pictureBox1.TabStop = False
        '
        'panel1
        '
        panel1.Anchor = (System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right
        panel1.BackColor = System.Drawing.SystemColors.Control
        panel1.Controls.Add(btnBack)
        panel1.Controls.Add(btnNext)
        panel1.Controls.Add(btnFinish)
        panel1.Controls.Add(btnCancel)
        panel1.Location = New System.Drawing.Point(0, 384)
        panel1.Name = "panel1"
        panel1.Size = New System.Drawing.Size(632, 40)
        panel1.TabIndex = 11
        '
        'btnBack
        '
        btnBack.Anchor = (System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right)
        btnBack.FlatStyle = System.Windows.Forms.FlatStyle.System
        btnBack.Location = New System.Drawing.Point(312, 8)
        btnBack.Name = "btnBack"
        btnBack.Size = New System.Drawing.Size(72, 23)
        btnBack.TabIndex = 7
        btnBack.Text = "< &Back"
        '
        'btnNext
        '
        btnNext.Anchor = (System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right)
        btnNext.FlatStyle = System.Windows.Forms.FlatStyle.System
        btnNext.Location = New System.Drawing.Point(392, 8)
        btnNext.Name = "btnNext"
        btnNext.Size = New System.Drawing.Size(72, 23)
        btnNext.TabIndex = 6
        btnNext.Text = "&Next >"
        '
        'btnFinish
        '
        btnFinish.Anchor = (System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right)
        btnFinish.FlatStyle = System.Windows.Forms.FlatStyle.System
        btnFinish.Location = New System.Drawing.Point(472, 8)
        btnFinish.Name = "btnFinish"
        btnFinish.Size = New System.Drawing.Size(72, 23)
        btnFinish.TabIndex = 5
        btnFinish.Text = "&Finish"
        '
        'btnCancel
        '
        btnCancel.Anchor = (System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right)
        btnCancel.FlatStyle = System.Windows.Forms.FlatStyle.System
        btnCancel.Location = New System.Drawing.Point(552, 8)
        btnCancel.Name = "btnCancel"
        btnCancel.Size = New System.Drawing.Size(72, 23)
        btnCancel.TabIndex = 4
        btnCancel.Text = "Cancel"
        '
        'formTitle
        '
        formTitle.BackColor = System.Drawing.Color.FromArgb((CType(235, Byte)), (CType(235, Byte)), (CType(235, Byte)))
        formTitle.Font = New System.Drawing.Font("Tahoma", 21.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        formTitle.Location = New System.Drawing.Point(8, 16)
        formTitle.Name = "formTitle"
        formTitle.Size = New System.Drawing.Size(320, 35)
        formTitle.TabIndex = 12
        formTitle.Text = "Form Title"
        '
        'BaseWizardForm
        '
        AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        BackColor = System.Drawing.Color.White
        ClientSize = New System.Drawing.Size(632, 425)
        Controls.Add(formTitle)
        Controls.Add(pictureBox1)
        Controls.Add(panel1)
        FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Name = "BaseWizardForm"
        Text = "BaseWizardForm"
        panel1.ResumeLayout(False)
        ResumeLayout(False)

    End Sub

#End Region

End Class
