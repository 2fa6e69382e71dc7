''' <summary>
''' Base of the tutorial's "Show me" windows: each shows its title over one example picture. The
''' pictures are blank placeholders.
''' </summary>
Public MustInherit Class TutorialShowBase
    Inherits Form

    ''' <summary>
    ''' Builds the whole window from one picture. The form's client area is set from the picture's
    ''' size, so the dialog always takes the bitmap's dimensions, and the fixed border without a
    ''' maximize box keeps it from being resized.
    ''' </summary>
    Protected Sub New(ByVal title As String)
        Dim picture As New PictureBox
        picture.BackColor = Color.White
        picture.BorderStyle = BorderStyle.FixedSingle
        ' AutoSize sizes the PictureBox from its image, so the image must be set before the size
        ' is read below.
        picture.SizeMode = PictureBoxSizeMode.AutoSize
        ' A new bitmap has nothing drawn on it, so the white background shows.
        picture.Image = New Bitmap(640, 400)
        Controls.Add(picture)
        Text = title
        ' This reads the size that AutoSize derived from the image. Moving this line above the
        ' image assignment would size the form to the default PictureBox instead.
        ClientSize = picture.Size
        FormBorderStyle = FormBorderStyle.FixedDialog
        MaximizeBox = False
        StartPosition = FormStartPosition.CenterScreen
    End Sub

End Class

''' <summary>
''' Each subclass only passes the caption; the layout and picture are the same for all, so the
''' caption text is the only difference the user sees.
''' </summary>
Public Class TutorialShowEstimateIncident
    Inherits TutorialShowBase
    Public Sub New()
        MyBase.New("Estimating an Incident")
    End Sub
End Class

Public Class TutorialShowApplyView
    Inherits TutorialShowBase
    Public Sub New()
        MyBase.New("Apply View")
    End Sub
End Class

Public Class TutorialShowPreReleaseReport
    Inherits TutorialShowBase
    Public Sub New()
        MyBase.New("Release Summary Report")
    End Sub
End Class

Public Class TutorialShowCompleteIncident
    Inherits TutorialShowBase
    Public Sub New()
        MyBase.New("Completing an Incident")
    End Sub
End Class

Public Class TutorialShowTestPleaseReport
    Inherits TutorialShowBase
    Public Sub New()
        MyBase.New("Test Please Email")
    End Sub
End Class

Public Class TutorialShowReleaseDebriefReport
    Inherits TutorialShowBase
    Public Sub New()
        MyBase.New("Release Debrief Report")
    End Sub
End Class

Public Class TutorialShowNewVersionReport
    Inherits TutorialShowBase
    Public Sub New()
        MyBase.New("Install Please Email")
    End Sub
End Class

Public Class TutorialShowCompleteTheRelease
    Inherits TutorialShowBase
    Public Sub New()
        MyBase.New("Completing the Release")
    End Sub
End Class
