Imports System.IO
Imports System.Media

''' <summary>
''' Plays .wav files. A relative name is looked up under the add-in base directory.
''' </summary>
Public Class SimpleSound

    Public Shared Sub Play(ByVal fileName As String, ByVal playAsync As Boolean)
        Dim player As New SoundPlayer(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, fileName))
        If playAsync Then
            player.Play()
        Else
            player.PlaySync()
        End If
    End Sub

End Class
