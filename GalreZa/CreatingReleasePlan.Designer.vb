<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CreatingReleasePlan
    Inherits WizardBase

    'UserControl overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If components IsNot Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents textBox1 As System.Windows.Forms.TextBox
    Friend WithEvents label1 As System.Windows.Forms.Label
    Friend WithEvents estimatingShow As System.Windows.Forms.Button
    Friend WithEvents applyViewShow As System.Windows.Forms.Button
    Friend WithEvents firstReleasePlanShow As System.Windows.Forms.Button

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.applyViewShow = New System.Windows.Forms.Button
        Me.Label3 = New System.Windows.Forms.Label
        Me.firstReleasePlanShow = New System.Windows.Forms.Button
        Me.estimatingShow = New System.Windows.Forms.Button
        Me.TextBox2 = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.textBox1 = New System.Windows.Forms.TextBox
        Me.label1 = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'pageTitle
        '
        Me.pageTitle.Name = "pageTitle"
        '
        'Description
        '
        Me.Description.Name = "Description"
        Me.Description.Text = "Creating Release Plans"
        '
        'ApplicationLogo
        '
        Me.ApplicationLogo.Name = "ApplicationLogo"
        '
        'applyViewShow
        '
        Me.applyViewShow.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.applyViewShow.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.applyViewShow.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.applyViewShow.Location = New System.Drawing.Point(544, 248)
        Me.applyViewShow.Name = "applyViewShow"
        Me.applyViewShow.Size = New System.Drawing.Size(82, 24)
        Me.applyViewShow.TabIndex = 31
        Me.applyViewShow.Text = "S&how Me..."
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label3.Location = New System.Drawing.Point(9, 256)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(588, 23)
        Me.Label3.TabIndex = 30
        Me.Label3.Text = "6. Click ""Apply View"" to show Estimates && Custom Columns in  Outlook"
        '
        'firstReleasePlanShow
        '
        Me.firstReleasePlanShow.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.firstReleasePlanShow.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.firstReleasePlanShow.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.firstReleasePlanShow.Location = New System.Drawing.Point(544, 368)
        Me.firstReleasePlanShow.Name = "firstReleasePlanShow"
        Me.firstReleasePlanShow.Size = New System.Drawing.Size(82, 24)
        Me.firstReleasePlanShow.TabIndex = 29
        Me.firstReleasePlanShow.Text = "S&how Me..."
        '
        'estimatingShow
        '
        Me.estimatingShow.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.estimatingShow.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.estimatingShow.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.estimatingShow.Location = New System.Drawing.Point(544, 104)
        Me.estimatingShow.Name = "estimatingShow"
        Me.estimatingShow.Size = New System.Drawing.Size(82, 24)
        Me.estimatingShow.TabIndex = 26
        Me.estimatingShow.Text = "S&how Me..."
        '
        'TextBox2
        '
        Me.TextBox2.BackColor = System.Drawing.Color.White
        Me.TextBox2.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox2.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox2.Location = New System.Drawing.Point(72, 304)
        Me.TextBox2.Multiline = True
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.ReadOnly = True
        Me.TextBox2.Size = New System.Drawing.Size(494, 88)
        Me.TextBox2.TabIndex = 28
        Me.TextBox2.Text = "The development team can create a release plan using the ""Release Summary"" repor" & _
            "t from Contoso eXtreme Emails! This creates a report on all items in a folder, inclu" & _
            "ding their individual priorities and estimates. At this stage the client can det" & _
            "ermine whether they wish development for this Release to proceed. Remember anyon" & _
            "e from the development team can view the release plan by accessing the Exchange " & _
            "Public Folder from the Internet."
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label2.Location = New System.Drawing.Point(9, 280)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(576, 23)
        Me.Label2.TabIndex = 27
        Me.Label2.Text = "7. Create your first Release Plan"
        '
        'textBox1
        '
        Me.textBox1.BackColor = System.Drawing.Color.White
        Me.textBox1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.textBox1.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.textBox1.Location = New System.Drawing.Point(72, 128)
        Me.textBox1.Multiline = True
        Me.textBox1.Name = "textBox1"
        Me.textBox1.ReadOnly = True
        Me.textBox1.Size = New System.Drawing.Size(520, 116)
        Me.textBox1.TabIndex = 25
        Me.textBox1.Text = "The developers should break the stories into tasks for the first Release. Using " & _
            "Contoso eXtreme Emails!, assign estimates for the work involved and allocate the task" & _
            "s to particular developers. These estimates are just rough guesses but give an i" & _
            "ndication of the developers initial impressions for the work involved. " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & _
            "Once a period of between 1 - 3 weeks of work has been created, remaining items a" & _
            "re pushed into a later Release. Sometimes during investigation the items are com" & _
            "pleted if it is prudent to do so."
        '
        'label1
        '
        Me.label1.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold)
        Me.label1.Location = New System.Drawing.Point(9, 104)
        Me.label1.Name = "label1"
        Me.label1.Size = New System.Drawing.Size(576, 23)
        Me.label1.TabIndex = 24
        Me.label1.Text = "5. Estimate Incident Times and Allocate Incidents to Releases"
        '
        'CreatingReleasePlan
        '
        Me.Controls.Add(Me.applyViewShow)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.firstReleasePlanShow)
        Me.Controls.Add(Me.estimatingShow)
        Me.Controls.Add(Me.TextBox2)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.textBox1)
        Me.Controls.Add(Me.label1)
        Me.Name = "CreatingReleasePlan"
        Me.Controls.SetChildIndex(Me.label1, 0)
        Me.Controls.SetChildIndex(Me.textBox1, 0)
        Me.Controls.SetChildIndex(Me.Label2, 0)
        Me.Controls.SetChildIndex(Me.TextBox2, 0)
        Me.Controls.SetChildIndex(Me.estimatingShow, 0)
        Me.Controls.SetChildIndex(Me.firstReleasePlanShow, 0)
        Me.Controls.SetChildIndex(Me.Label3, 0)
        Me.Controls.SetChildIndex(Me.applyViewShow, 0)
        Me.ResumeLayout(False)

    End Sub
End Class
