<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CreatingReleases
    Inherits GalreZa.WizardBase

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents documentation As System.Windows.Forms.LinkLabel
    Friend WithEvents documentationIcon As System.Windows.Forms.PictureBox
    Friend WithEvents locationAdd As System.Windows.Forms.Button
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents PictureBox6 As System.Windows.Forms.PictureBox
    Friend WithEvents textBox1 As System.Windows.Forms.TextBox
    Friend WithEvents label1 As System.Windows.Forms.Label
    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(CreatingReleases))
        Me.documentation = New System.Windows.Forms.LinkLabel
        Me.documentationIcon = New System.Windows.Forms.PictureBox
        Me.locationAdd = New System.Windows.Forms.Button
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.PictureBox6 = New System.Windows.Forms.PictureBox
        Me.textBox1 = New System.Windows.Forms.TextBox
        Me.label1 = New System.Windows.Forms.Label
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel
        Me.SuspendLayout()
        '
        'pageTitle
        '
        Me.pageTitle.Name = "pageTitle"
        '
        'Description
        '
        Me.Description.Name = "Description"
        Me.Description.Text = "Creating Releases"
        '
        'ApplicationLogo
        '
        Me.ApplicationLogo.Name = "ApplicationLogo"
        '
        'documentation
        '
        Me.documentation.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.documentation.Location = New System.Drawing.Point(224, 365)
        Me.documentation.Name = "documentation"
        Me.documentation.Size = New System.Drawing.Size(232, 16)
        Me.documentation.TabIndex = 33
        Me.documentation.TabStop = True
        Me.documentation.Text = "More on Managing Projects"
        '
        'documentationIcon
        '
        Me.documentationIcon.Image = CType(resources.GetObject("documentationIcon.Image"), System.Drawing.Image)
        Me.documentationIcon.Location = New System.Drawing.Point(200, 365)
        Me.documentationIcon.Name = "documentationIcon"
        Me.documentationIcon.Size = New System.Drawing.Size(16, 16)
        Me.documentationIcon.TabIndex = 32
        Me.documentationIcon.TabStop = False
        '
        'locationAdd
        '
        Me.locationAdd.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.locationAdd.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.locationAdd.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.locationAdd.Location = New System.Drawing.Point(464, 280)
        Me.locationAdd.Name = "locationAdd"
        Me.locationAdd.Size = New System.Drawing.Size(152, 24)
        Me.locationAdd.TabIndex = 28
        Me.locationAdd.Text = "&Create Sample..."
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("Verdana", 9.0!)
        Me.Label6.Location = New System.Drawing.Point(72, 336)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(416, 48)
        Me.Label6.TabIndex = 31
        Me.Label6.Text = "Place all the Client Stories you just created into the Unallocated folder you are" & _
            " now ready to  place estimates on them and sort into your Releases"
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label4.Location = New System.Drawing.Point(9, 312)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(448, 23)
        Me.Label4.TabIndex = 30
        Me.Label4.Text = "4. Place the Emails in the UnAllocated Folder"
        '
        'PictureBox6
        '
        Me.PictureBox6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox6.Image = CType(resources.GetObject("PictureBox6.Image"), System.Drawing.Image)
        Me.PictureBox6.Location = New System.Drawing.Point(464, 112)
        Me.PictureBox6.Name = "PictureBox6"
        Me.PictureBox6.Size = New System.Drawing.Size(153, 116)
        Me.PictureBox6.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox6.TabIndex = 29
        Me.PictureBox6.TabStop = False
        '
        'textBox1
        '
        Me.textBox1.BackColor = System.Drawing.Color.White
        Me.textBox1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.textBox1.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.textBox1.Location = New System.Drawing.Point(72, 120)
        Me.textBox1.Multiline = True
        Me.textBox1.Name = "textBox1"
        Me.textBox1.ReadOnly = True
        Me.textBox1.Size = New System.Drawing.Size(392, 184)
        Me.textBox1.TabIndex = 27
        Me.textBox1.Text = "This image is an example of what your incidents folder should look like." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "The best practice to create and manage your incidents is to create" & _
            " a folder in your Public Folders and give it the product's name. Under this fold" & _
            "er, organise your current and future releases into subfolders (Release01, Release" & _
            "02,...). Then place the related incidents (i.e. emails corresponding to  separate" & _
            " tasks in the project) in the subfolders." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "When yo" & _
            "u receive an email describing a bug or feature request, click the Incident butto" & _
            "n to make it an incident and move it to the corresponding project's release fold" & _
            "er. " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Click the button below to create a sample structure"
        '
        'label1
        '
        Me.label1.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold)
        Me.label1.Location = New System.Drawing.Point(9, 96)
        Me.label1.Name = "label1"
        Me.label1.Size = New System.Drawing.Size(440, 23)
        Me.label1.TabIndex = 26
        Me.label1.Text = "3. Creating Release Folders"
        '
        'LinkLabel1
        '
        Me.LinkLabel1.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkLabel1.Location = New System.Drawing.Point(696, 968)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(232, 16)
        Me.LinkLabel1.TabIndex = 33
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "More on Managing Projects"
        '
        'CreatingReleases
        '
        Me.Controls.Add(Me.documentation)
        Me.Controls.Add(Me.documentationIcon)
        Me.Controls.Add(Me.locationAdd)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.PictureBox6)
        Me.Controls.Add(Me.textBox1)
        Me.Controls.Add(Me.label1)
        Me.Controls.Add(Me.LinkLabel1)
        Me.Name = "CreatingReleases"
        Me.Controls.SetChildIndex(Me.LinkLabel1, 0)
        Me.Controls.SetChildIndex(Me.label1, 0)
        Me.Controls.SetChildIndex(Me.textBox1, 0)
        Me.Controls.SetChildIndex(Me.PictureBox6, 0)
        Me.Controls.SetChildIndex(Me.Label4, 0)
        Me.Controls.SetChildIndex(Me.Label6, 0)
        Me.Controls.SetChildIndex(Me.locationAdd, 0)
        Me.Controls.SetChildIndex(Me.documentationIcon, 0)
        Me.Controls.SetChildIndex(Me.documentation, 0)
        Me.ResumeLayout(False)

    End Sub

End Class
