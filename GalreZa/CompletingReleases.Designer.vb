<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CompletingReleases
    Inherits WizardBase

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents TextBox3 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents textBox1 As System.Windows.Forms.TextBox
    Friend WithEvents label1 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents completeIncidentShow As System.Windows.Forms.Button
    Friend WithEvents testPleaseReportShow As System.Windows.Forms.Button
    Friend WithEvents releaseDebriefShow As System.Windows.Forms.Button

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.testPleaseReportShow = New System.Windows.Forms.Button
        Me.completeIncidentShow = New System.Windows.Forms.Button
        Me.releaseDebriefShow = New System.Windows.Forms.Button
        Me.TextBox3 = New System.Windows.Forms.TextBox
        Me.TextBox2 = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.textBox1 = New System.Windows.Forms.TextBox
        Me.label1 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'pageTitle
        '
        Me.pageTitle.Name = "pageTitle"
        '
        'Description
        '
        Me.Description.Name = "Description"
        Me.Description.Text = "Completing Releases"
        '
        'ApplicationLogo
        '
        Me.ApplicationLogo.Name = "ApplicationLogo"
        '
        'testPleaseReportShow
        '
        Me.testPleaseReportShow.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.testPleaseReportShow.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.testPleaseReportShow.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.testPleaseReportShow.Location = New System.Drawing.Point(543, 168)
        Me.testPleaseReportShow.Name = "testPleaseReportShow"
        Me.testPleaseReportShow.Size = New System.Drawing.Size(81, 24)
        Me.testPleaseReportShow.TabIndex = 37
        Me.testPleaseReportShow.Text = "S&how Me..."
        '
        'completeIncidentShow
        '
        Me.completeIncidentShow.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.completeIncidentShow.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.completeIncidentShow.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.completeIncidentShow.Location = New System.Drawing.Point(543, 96)
        Me.completeIncidentShow.Name = "completeIncidentShow"
        Me.completeIncidentShow.Size = New System.Drawing.Size(81, 24)
        Me.completeIncidentShow.TabIndex = 34
        Me.completeIncidentShow.Text = "S&how Me..."
        '
        'releaseDebriefShow
        '
        Me.releaseDebriefShow.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.releaseDebriefShow.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.releaseDebriefShow.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.releaseDebriefShow.Location = New System.Drawing.Point(543, 280)
        Me.releaseDebriefShow.Name = "releaseDebriefShow"
        Me.releaseDebriefShow.Size = New System.Drawing.Size(81, 24)
        Me.releaseDebriefShow.TabIndex = 40
        Me.releaseDebriefShow.Text = "S&how Me..."
        '
        'TextBox3
        '
        Me.TextBox3.BackColor = System.Drawing.Color.White
        Me.TextBox3.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox3.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox3.Location = New System.Drawing.Point(72, 304)
        Me.TextBox3.Multiline = True
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.ReadOnly = True
        Me.TextBox3.Size = New System.Drawing.Size(489, 96)
        Me.TextBox3.TabIndex = 39
        Me.TextBox3.Text = "You should sit down with the customer and discuss the release. It is a good idea " & _
            "to do this before deployment, so that any problems can be resolved. A progress r" & _
            "eport email entitled ""Release Debrief"" is issued, enabling the development team " & _
            "to see how actual times compare with initial estimates, and check how many tasks " & _
            "have been completed. You should also monitor the metrics of the project."
        '
        'TextBox2
        '
        Me.TextBox2.BackColor = System.Drawing.Color.White
        Me.TextBox2.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox2.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox2.Location = New System.Drawing.Point(72, 200)
        Me.TextBox2.Multiline = True
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.ReadOnly = True
        Me.TextBox2.Size = New System.Drawing.Size(502, 80)
        Me.TextBox2.TabIndex = 36
        Me.TextBox2.Text = "The release is then deployed to be tested. You should send an email to your teste" & _
            "rs with the subject line 'Test Please'. The testers will offer suggestions and f" & _
            "eedback, allowing the application to be improved at this stage. These return ema" & _
            "ils should be created as Incidents as additional items by checking on the ""Addit" & _
            "ional Items"" checkbox.  (See Step 7)"
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label2.Location = New System.Drawing.Point(9, 176)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(576, 23)
        Me.Label2.TabIndex = 35
        Me.Label2.Text = "8. Send the ""Test Please"" Email"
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
        Me.textBox1.Size = New System.Drawing.Size(455, 48)
        Me.textBox1.TabIndex = 33
        Me.textBox1.Text = "Complete development of each item in the release, and reply done. eXtreme Emails! " & _
            "will allow you to enter the actual time taken on the Incident."
        '
        'label1
        '
        Me.label1.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold)
        Me.label1.Location = New System.Drawing.Point(9, 96)
        Me.label1.Name = "label1"
        Me.label1.Size = New System.Drawing.Size(576, 23)
        Me.label1.TabIndex = 32
        Me.label1.Text = "7. Develop and Reply ""Done"""
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label3.Location = New System.Drawing.Point(9, 280)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(576, 23)
        Me.Label3.TabIndex = 38
        Me.Label3.Text = "9. Send the ""Release Debrief"" after Testing"
        '
        'CompletingReleases
        '
        Me.Controls.Add(Me.testPleaseReportShow)
        Me.Controls.Add(Me.completeIncidentShow)
        Me.Controls.Add(Me.releaseDebriefShow)
        Me.Controls.Add(Me.TextBox3)
        Me.Controls.Add(Me.TextBox2)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.textBox1)
        Me.Controls.Add(Me.label1)
        Me.Controls.Add(Me.Label3)
        Me.Name = "CompletingReleases"
        Me.Controls.SetChildIndex(Me.Label3, 0)
        Me.Controls.SetChildIndex(Me.label1, 0)
        Me.Controls.SetChildIndex(Me.textBox1, 0)
        Me.Controls.SetChildIndex(Me.Label2, 0)
        Me.Controls.SetChildIndex(Me.TextBox2, 0)
        Me.Controls.SetChildIndex(Me.TextBox3, 0)
        Me.Controls.SetChildIndex(Me.releaseDebriefShow, 0)
        Me.Controls.SetChildIndex(Me.completeIncidentShow, 0)
        Me.Controls.SetChildIndex(Me.testPleaseReportShow, 0)
        Me.ResumeLayout(False)

    End Sub

End Class
