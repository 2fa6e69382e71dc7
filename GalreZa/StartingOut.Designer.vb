<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class StartingOut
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
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents label1 As System.Windows.Forms.Label
    Friend WithEvents PictureBox3 As System.Windows.Forms.PictureBox
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(StartingOut))
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.label1 = New System.Windows.Forms.Label
        Me.PictureBox3 = New System.Windows.Forms.PictureBox
        Me.SuspendLayout()
        '
        'pageTitle
        '
        Me.pageTitle.Name = "pageTitle"
        '
        'Description
        '
        Me.Description.Name = "Description"
        Me.Description.Text = "Prioritise && Create Client Stories"
        '
        'ApplicationLogo
        '
        Me.ApplicationLogo.Name = "ApplicationLogo"
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Verdana", 9.0!)
        Me.Label5.Location = New System.Drawing.Point(72, 216)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(328, 160)
        Me.Label5.TabIndex = 12
        Me.Label5.Text = "The development team then write customer stories in priority order. We don't use " & _
            "cards as prescribed by some XPDM supporters. Instead, these are written as emails" & _
            " and all relevant parties (including people not on the development team) are cop" & _
            "ied on the email. This allows any person to comment on the story and request cha" & _
            "nges if the development team has missed something out or made an error. "
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label3.Location = New System.Drawing.Point(8, 192)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(576, 23)
        Me.Label3.TabIndex = 11
        Me.Label3.Text = "2. Write the Emails (Client Stories) "
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Verdana", 9.0!)
        Me.Label2.Location = New System.Drawing.Point(72, 120)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(552, 64)
        Me.Label2.TabIndex = 10
        Me.Label2.Text = "The development team (consisting of clients, software developers, architects and " & _
            "business analysts) should sit down together with a computer and a projector. The" & _
            "y should examine the current system in detail, and come up with a Word document" & _
            " containing all the ways to improve the application. "
        '
        'label1
        '
        Me.label1.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold)
        Me.label1.Location = New System.Drawing.Point(8, 96)
        Me.label1.Name = "label1"
        Me.label1.Size = New System.Drawing.Size(576, 23)
        Me.label1.TabIndex = 9
        Me.label1.Text = "1. Determine the Priorities"
        '
        'PictureBox3
        '
        Me.PictureBox3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox3.Image = CType(resources.GetObject("PictureBox3.Image"), System.Drawing.Image)
        Me.PictureBox3.Location = New System.Drawing.Point(416, 216)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(184, 152)
        Me.PictureBox3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox3.TabIndex = 43
        Me.PictureBox3.TabStop = False
        '
        'StartingOut
        '
        Me.Controls.Add(Me.PictureBox3)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.label1)
        Me.Name = "StartingOut"
        Me.Controls.SetChildIndex(Me.label1, 0)
        Me.Controls.SetChildIndex(Me.Label2, 0)
        Me.Controls.SetChildIndex(Me.Label3, 0)
        Me.Controls.SetChildIndex(Me.Label5, 0)
        Me.Controls.SetChildIndex(Me.PictureBox3, 0)
        Me.ResumeLayout(False)

    End Sub

End Class
