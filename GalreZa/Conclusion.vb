''' <summary>
''' Last wizard page, where two buttons each open a tutorial window and a link label opens a web
''' page in the default browser.
''' </summary>
Public Class Conclusion
    Inherits WizardBase
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    Private Sub installPleaseShow_Click(ByVal sender As Object, ByVal e As EventArgs) Handles installPleaseShow.Click
        Dim newVersionReport As New TutorialShowNewVersionReport
        ' Show is modeless, so each click opens another separate window while this page stays
        ' usable.
        newVersionReport.Show()
    End Sub

    Private Sub completeReleaseShow_Click(ByVal sender As Object, ByVal e As EventArgs) Handles completeReleaseShow.Click

        Dim completeTheRelease As New TutorialShowCompleteTheRelease
        completeTheRelease.Show()

    End Sub

    Private Sub linkVisitCYVETO_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles linkVisitCYVETO.LinkClicked
        Process.Start("http://www.co.example/")
    End Sub
End Class
