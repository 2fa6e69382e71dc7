''' <summary>
''' A tutorial wizard page whose only code is its designer-built layout.
''' </summary>
Public Class StartingOut
    Inherits WizardBase

#Region " Windows Form Designer generated code "
    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub
#End Region

End Class
