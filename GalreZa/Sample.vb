Imports System.IO
Imports System.Xml
Imports Outlook = Microsoft.Office.Interop.Outlook

''' <summary>
''' The tutorial's shared state and its sample project. Only one tutorial runs at a time; it counts
''' as open until its wizard window is closed.
''' </summary>
Friend Module Sample

    Friend CurrentTutorial As Tutorial

    Friend ReadOnly Property IsTutorialOpen() As Boolean
        Get
            Return Not CurrentTutorial Is Nothing AndAlso Not CurrentTutorial.wizard Is Nothing _
                AndAlso Not CurrentTutorial.wizard.IsDisposed
        End Get
    End Property

    Friend Sub ShowTutorialOpenWarning()
        MessageBox.Show("The tutorial is open. Please finish or close the tutorial first.", strProductName, MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    ''' <summary>
    ''' Builds the project SampleProject.xml describes (root attribute Name, Release elements with a
    ''' Name, Story elements with a Subject and the body as text) under a folder the user picks.
    ''' A release folder that already exists keeps its items, so a second run adds no duplicates.
    ''' Throws XmlException for a malformed file and ArgumentException when no folder is picked.
    ''' </summary>
    Friend Sub CreateSample()
        Dim doc As New XmlDocument
        doc.Load(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "SampleProject.xml"))

        Dim parent As Outlook.MAPIFolder = gOutlookApp.GetNamespace("MAPI").PickFolder()
        If parent Is Nothing Then Throw New ArgumentException("No folder was selected for the sample.")

        Dim project As Outlook.MAPIFolder = AddFolder(parent, doc.DocumentElement.GetAttribute("Name"))
        For Each release As XmlElement In doc.DocumentElement.SelectNodes("Release")
            If Not OutlookFolder.FolderExists(project.Folders, release.GetAttribute("Name")) Then
                Dim releaseFolder As Outlook.MAPIFolder = AddFolder(project, release.GetAttribute("Name"))
                For Each story As XmlElement In release.SelectNodes("Story")
                    Dim item As OutlookItem = OutlookItem.Create(releaseFolder.Items.Add(Outlook.OlItemType.olPostItem))
                    item.Subject = story.GetAttribute("Subject")
                    item.Body = story.InnerText
                    item.Save()
                Next
            End If
        Next
    End Sub

    ''' <summary>
    ''' FindAndAddFolder has told the user already when it returns Nothing, so the sample then
    ''' ends as quietly as a cancel.
    ''' </summary>
    Private Function AddFolder(ByVal parent As Outlook.MAPIFolder, ByVal name As String) As Outlook.MAPIFolder
        AddFolder = New OutlookFolder(parent).FindAndAddFolder(name)
        If AddFolder Is Nothing Then Throw New ArgumentException("The folder " & name & " could not be created.")
    End Function

End Module
