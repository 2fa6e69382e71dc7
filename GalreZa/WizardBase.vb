Imports CYVETO.Framework.WindowsUI.WizardForms

''' <summary>
''' Pages that derive from this inherit its tutorial title, logo and white background.
''' </summary>
Public Class WizardBase

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

End Class
