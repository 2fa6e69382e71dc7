Option Strict Off


''' <summary>
''' First tutorial page. Its designer turns the Previous button off, and the lower text tells the
''' user to click Next.
''' </summary>
Public Class Welcome

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    Private Sub documentation_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
        System.Diagnostics.Process.Start("http://www.contoso.example/eXtremeEmails/")
    End Sub

    ''' <summary>
    ''' Process.Start hands the address to the shell, which opens it in the default browser.
    ''' </summary>
    Private Sub moreOnXPDM_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles moreOnXPDM.LinkClicked
        System.Diagnostics.Process.Start("http://www.contoso.example/methodology/XPDM.aspx")
    End Sub


End Class
