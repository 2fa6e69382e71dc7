''' <summary>
''' A tutorial wizard page whose location button shows a notice, then creates the sample folder
''' through Sample.CreateSample under a wait cursor. Its documentation link opens the product's
''' online help page with the system's default handler.
''' </summary>
Public Class CreatingReleases
    Inherits WizardBase

#Region " Windows Form Designer generated code "
    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub
#End Region

    Private Sub locationAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles locationAdd.Click
        Try
            MessageBox.Show("You will now be prompted to create the samples folder so that you can continue with the tutorial. " + Environment.NewLine & _
                "It will be created in the 'Northwind' folder under the path you specify.", "Select a sample folder", MessageBoxButtons.OK, MessageBoxIcon.Information)

            Cursor = Cursors.WaitCursor
            Sample.CreateSample()
        Catch ex As ArgumentException
            ' An ArgumentException ends the handler with no message, and the Finally block still
            ' restores the normal cursor.
            Exit Sub
        Catch ex As Xml.XmlException
            ' A malformed SampleProject.xml in the application's base directory is reported along
            ' with its full path.
            MessageBox.Show("Invalid XML file. Please check your file and try again." & vbCrLf & "Please correct the file found at " & AppDomain.CurrentDomain.BaseDirectory & "SampleProject.xml", strProductName, MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub documentation_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles documentation.LinkClicked
        System.Diagnostics.Process.Start("http://www.productsite.example/eXtremeEmails/ManageProjects.aspx")
    End Sub
End Class
