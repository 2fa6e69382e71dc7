Partial Class Conclusion
    Inherits GalreZa.WizardBase

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents linkVisitCYVETO As System.Windows.Forms.LinkLabel
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Friend WithEvents installPleaseShow As System.Windows.Forms.Button
    Friend WithEvents completeReleaseShow As System.Windows.Forms.Button
    Friend WithEvents TextBox4 As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.TextBox2 = New System.Windows.Forms.TextBox
        Me.linkVisitCYVETO = New System.Windows.Forms.LinkLabel
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.installPleaseShow = New System.Windows.Forms.Button
        Me.completeReleaseShow = New System.Windows.Forms.Button
        Me.TextBox4 = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'pageTitle
        '
        Me.pageTitle.Name = "pageTitle"
        '
        'Description
        '
        Me.Description.Name = "Description"
        Me.Description.Text = "Finish!"
        '
        'ApplicationLogo
        '
        Me.ApplicationLogo.Name = "ApplicationLogo"
        '
        'TextBox2
        '
        Me.TextBox2.BackColor = System.Drawing.Color.White
        Me.TextBox2.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox2.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox2.Location = New System.Drawing.Point(72, 192)
        Me.TextBox2.Multiline = True
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.ReadOnly = True
        Me.TextBox2.Size = New System.Drawing.Size(479, 56)
        Me.TextBox2.TabIndex = 30
        Me.TextBox2.Text = "The release is now ready for deployment. Hopefully there won't be any critical is" & _
            "sues, but the important thing is to be ready so that if something goes wrong you" & _
            " can fix it quickly and make a new release. You should send an email to the clie" & _
            "nt with the subject line 'Install Please'. "
        '
        'linkVisitCYVETO
        '
        Me.linkVisitCYVETO.BackColor = System.Drawing.Color.White
        Me.linkVisitCYVETO.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.linkVisitCYVETO.LinkArea = New System.Windows.Forms.LinkArea(45, 14)
        Me.linkVisitCYVETO.Location = New System.Drawing.Point(385, 328)
        Me.linkVisitCYVETO.Name = "linkVisitCYVETO"
        Me.linkVisitCYVETO.Size = New System.Drawing.Size(136, 60)
        Me.linkVisitCYVETO.TabIndex = 35
        Me.linkVisitCYVETO.TabStop = True
        Me.linkVisitCYVETO.Text = "02 5550 0100" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "02 5550 0199" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "mail@co.example" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "www.co.example"
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.White
        Me.Label3.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(49, 288)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(568, 32)
        Me.Label3.TabIndex = 34
        Me.Label3.Text = "Thank you for using CYVETO eXtreme Emails! on your computer! We hope that you find i" & _
            "t as useful as we do. " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "For further inform" & _
            "ation about this product and our other products please contact CYVETO."
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.White
        Me.Label4.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(49, 328)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(216, 60)
        Me.Label4.TabIndex = 32
        Me.Label4.Text = "Example Company Pty Ltd" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "1 / 2 Sample Street" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Sampletown 0000" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Australia"
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.White
        Me.Label5.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(281, 328)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(80, 60)
        Me.Label5.TabIndex = 33
        Me.Label5.Text = "Phone:" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Fax:" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Email:" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Website:"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.White
        Me.Label1.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label1.Location = New System.Drawing.Point(9, 264)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(576, 23)
        Me.Label1.TabIndex = 31
        Me.Label1.Text = "Tutorial Complete"
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label2.Location = New System.Drawing.Point(9, 176)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(576, 23)
        Me.Label2.TabIndex = 29
        Me.Label2.Text = "11. Send ""Install Please"" Email"
        '
        'installPleaseShow
        '
        Me.installPleaseShow.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.installPleaseShow.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.installPleaseShow.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.installPleaseShow.Location = New System.Drawing.Point(544, 176)
        Me.installPleaseShow.Name = "installPleaseShow"
        Me.installPleaseShow.Size = New System.Drawing.Size(80, 24)
        Me.installPleaseShow.TabIndex = 36
        Me.installPleaseShow.Text = "S&how Me..."
        '
        'completeReleaseShow
        '
        Me.completeReleaseShow.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.completeReleaseShow.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.completeReleaseShow.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.completeReleaseShow.Location = New System.Drawing.Point(544, 96)
        Me.completeReleaseShow.Name = "completeReleaseShow"
        Me.completeReleaseShow.Size = New System.Drawing.Size(81, 24)
        Me.completeReleaseShow.TabIndex = 46
        Me.completeReleaseShow.Text = "S&how Me..."
        '
        'TextBox4
        '
        Me.TextBox4.BackColor = System.Drawing.Color.White
        Me.TextBox4.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox4.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox4.Location = New System.Drawing.Point(72, 120)
        Me.TextBox4.Multiline = True
        Me.TextBox4.Name = "TextBox4"
        Me.TextBox4.ReadOnly = True
        Me.TextBox4.Size = New System.Drawing.Size(520, 48)
        Me.TextBox4.TabIndex = 45
        Me.TextBox4.Text = "Once the debrief with the manager and client is deemed completed, the release fol" & _
            "der is zs'ed. This is to ensure that new incidents are not posted in this folder" & _
            " but in the future releases."
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label6.Location = New System.Drawing.Point(9, 96)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(576, 23)
        Me.Label6.TabIndex = 44
        Me.Label6.Text = "10. Rename the Release Folder to ""zs"""
        '
        'Conclusion
        '
        Me.ButtonCancelText = "Finish"
        Me.ButtonNextEnabled = False
        Me.Controls.Add(Me.completeReleaseShow)
        Me.Controls.Add(Me.TextBox4)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.installPleaseShow)
        Me.Controls.Add(Me.TextBox2)
        Me.Controls.Add(Me.linkVisitCYVETO)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label2)
        Me.Name = "Conclusion"
        Me.Controls.SetChildIndex(Me.Label2, 0)
        Me.Controls.SetChildIndex(Me.Label1, 0)
        Me.Controls.SetChildIndex(Me.Label5, 0)
        Me.Controls.SetChildIndex(Me.Label4, 0)
        Me.Controls.SetChildIndex(Me.Label3, 0)
        Me.Controls.SetChildIndex(Me.linkVisitCYVETO, 0)
        Me.Controls.SetChildIndex(Me.TextBox2, 0)
        Me.Controls.SetChildIndex(Me.installPleaseShow, 0)
        Me.Controls.SetChildIndex(Me.Label6, 0)
        Me.Controls.SetChildIndex(Me.TextBox4, 0)
        Me.Controls.SetChildIndex(Me.completeReleaseShow, 0)
        Me.ResumeLayout(False)

    End Sub
End Class
