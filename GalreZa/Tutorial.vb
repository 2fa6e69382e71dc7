' Runs the tutorial as a wizard that opens on the Welcome page and moves through a fixed order of
' six pages. Start builds and shows the wizard and wires two handlers: one asks before closing,
' and the other maps the Next and Previous buttons to neighbouring pages. The pages are fields
' created once with the Tutorial, so each page keeps its state as the user moves back and forth.
Imports LanneTor.Components.Windows.Forms.Wizards
Imports CYVETO.Framework.WindowsUI.WizardForms
Imports Buttons = LanneTor.Components.Windows.Forms.Wizards.Buttons

Friend Class Tutorial

    Friend wizard As CYVETO.Framework.WindowsUI.WizardForms.WizardForm

    ''' <summary>
    ''' Each page is a single instance of its own class, and the TypeOf checks in
    ''' wizard_ButtonClicked depend on that.
    ''' </summary>
    Public Welcome As New Welcome
    Public StartingOut As New StartingOut
    Public CreatingReleases As New CreatingReleases
    Public CreatingReleasePlan As New CreatingReleasePlan
    Public CompletingReleases As New CompletingReleases
    Public Conclusion As New Conclusion

    Public Sub Start()
        Dim title As String = strProductName & " - " & "www.productsite.example"
        wizard = New CYVETO.Framework.WindowsUI.WizardForms.WizardForm(Welcome, title, True, False)
        AddHandler wizard.Closing, AddressOf wizard_Closing
        ' Gives the Next button focus when the wizard first opens.
        wizard.ActiveControl = wizard.Next
        wizard.Menu = Nothing
        AddHandler wizard.ButtonClicked, AddressOf wizard_ButtonClicked
        wizard.Show()
    End Sub

    Private Sub wizard_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)
        ' Answering No cancels the close and keeps the wizard open.
        If MessageBox.Show("Are you sure you want to exit?", Application.ProductName, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then
            e.Cancel = True
        End If
    End Sub


    Private Sub wizard_ButtonClicked(ByVal sender As Global.LanneTor.Components.Windows.Forms.Wizards.WizardForm, ByVal e As Global.LanneTor.Components.Windows.Forms.Wizards.ClickEventArgs)

        ' Next moves forward through Welcome, StartingOut, CreatingReleases, CreatingReleasePlan,
        ' CompletingReleases and Conclusion, and Previous moves back through the same order. A
        ' page that matches none of the checks leaves the wizard where it is.
        Select Case e.ButtonClicked
            Case Buttons.Next
                If TypeOf e.CurrentPage Is Welcome Then
                    sender.Page = StartingOut
                ElseIf TypeOf e.CurrentPage Is StartingOut Then
                    sender.Page = CreatingReleases
                ElseIf TypeOf e.CurrentPage Is CreatingReleases Then
                    sender.Page = CreatingReleasePlan
                ElseIf TypeOf e.CurrentPage Is CreatingReleasePlan Then
                    sender.Page = CompletingReleases
                ElseIf TypeOf e.CurrentPage Is CompletingReleases Then
                    sender.Page = Conclusion
                ElseIf TypeOf e.CurrentPage Is Conclusion Then
                    ' Next on the last page ends the tutorial by closing the wizard.
                    wizard.Close()
                End If
            Case Buttons.Cancel
                wizard.Close()
                'check the current page, if last finish if not show the next one.
            Case Buttons.Previous
                ' Previous on the first page closes the wizard because there is no earlier page.
                If TypeOf e.CurrentPage Is Welcome Then
                    wizard.Close()
                ElseIf TypeOf e.CurrentPage Is StartingOut Then
                    sender.Page = Welcome
                ElseIf TypeOf e.CurrentPage Is CreatingReleases Then
                    sender.Page = StartingOut
                ElseIf TypeOf e.CurrentPage Is CreatingReleasePlan Then
                    sender.Page = CreatingReleases
                ElseIf TypeOf e.CurrentPage Is CompletingReleases Then
                    sender.Page = CreatingReleasePlan
                ElseIf TypeOf e.CurrentPage Is Conclusion Then
                    sender.Page = CompletingReleases
                End If

                'check the current page, if first close.. if not show the previous one
        End Select
    End Sub

End Class
