''' <summary>
''' A wizard step, built on WizardBase, whose three button handlers each open a separate tutorial
''' window; the handlers share no state.
''' </summary>
Public Class CompletingReleases
    Inherits WizardBase

    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.

    End Sub

    Private Sub completeIncidentShow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles completeIncidentShow.Click
        ' A new window is created on every click, so repeated clicks open several copies.
        Dim completeIncident As New TutorialShowCompleteIncident
        ' Show is non-modal, so the wizard stays usable while the tutorial is open.
        completeIncident.Show()
    End Sub

    Private Sub testPleaseReportShow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles testPleaseReportShow.Click
        Dim testPleaseReport As New TutorialShowTestPleaseReport
        testPleaseReport.Show()
    End Sub

    Private Sub releaseDebriefShow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles releaseDebriefShow.Click
        Dim releaseDebriefReport As New TutorialShowReleaseDebriefReport
        releaseDebriefReport.Show()
    End Sub
End Class
