''' <summary>
''' Wizard step whose three buttons each open a tutorial preview; every click creates a new preview
''' object and calls Show on it, so repeated clicks open further copies rather than reusing one.
''' </summary>
Public Class CreatingReleasePlan
    Inherits WizardBase

    Private Sub estimatingShow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles estimatingShow.Click
        Dim previewForm As New TutorialShowEstimateIncident
        previewForm.Show()
    End Sub

    ''' <summary>
    ''' Empty handler, so loading the page sets up no state.
    ''' </summary>
    Private Sub CreatingReleasePlan_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    Private Sub applyViewShow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles applyViewShow.Click
        Dim previewForm As New TutorialShowApplyView
        previewForm.Show()
    End Sub

    Private Sub firstReleasePlanShow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles firstReleasePlanShow.Click
        Dim previewForm As New TutorialShowPreReleaseReport
        previewForm.Show()
    End Sub
End Class
