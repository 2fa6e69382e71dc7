Imports CYVETO.Framework.WindowsUI.WizardForms

Partial Public Class WizardBase
    Inherits WizardPage

#Region " Windows Form Designer generated code "

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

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
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(WizardBase))
        '
        'pageTitle
        '
        Me.pageTitle.Name = "pageTitle"
        Me.pageTitle.Text = "Contoso eXtreme Emails! Tutorial"
        '
        'Description
        '
        Me.Description.Name = "Description"
        '
        'ApplicationLogo
        '
        Me.ApplicationLogo.Image = CType(resources.GetObject("ApplicationLogo.Image"), System.Drawing.Image)
        Me.ApplicationLogo.Location = New System.Drawing.Point(344, 16)
        Me.ApplicationLogo.Name = "ApplicationLogo"
        Me.ApplicationLogo.Size = New System.Drawing.Size(278, 56)
        Me.ApplicationLogo.Text = ""
        '
        'WizardBase
        '
        Me.BackColor = System.Drawing.Color.White
        Me.Name = "WizardBase"

    End Sub

#End Region

End Class
