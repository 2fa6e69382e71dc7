Imports System.Threading
Imports Microsoft.Office.Core

<TestFixture(), Apartment(ApartmentState.STA)> _
Public Class StartupTests

    <TearDown()> _
    Public Sub TearDown()
        TestHost.StopOutlook()
    End Sub

    ''' <summary>
    ''' Outlook starts the add-in: its toolbar comes up with the eight buttons, disabled since the
    ''' licence check refuses, and enabled when the flag is set behind the check.
    ''' </summary>
    <Test()> _
    Public Sub StartBuildsTheToolbarEnabledOnlyWhenRegistered()
        Dim captions() As String = {"Incident", "Apply View", "Priority Up", "Priority Down", "Reports", "Morning Goals", "Options", "Export Selection"}

        For Each registered As Boolean In New Boolean() {False, True}
            Dim bar As CommandBar = TestHost.StartOutlook(registered:=registered).ActiveExplorer().CommandBars("CYVETO eXtreme Emails!")

            Assert.IsTrue(bar.Visible)
            Assert.AreEqual(captions.Length, bar.Controls.Count)
            For i As Integer = 1 To captions.Length
                Dim button As CommandBarButton = CType(bar.Controls(i), CommandBarButton)
                Assert.AreEqual(captions(i - 1), button.Caption)
                Assert.AreEqual("!<GalreZa>", button.OnAction)
                Assert.AreEqual(registered, button.Enabled, button.Caption)
            Next
            TestHost.StopOutlook()
        Next
    End Sub

End Class
