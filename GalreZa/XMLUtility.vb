Imports System.Xml
Imports System.IO
Imports Microsoft.Office.Interop

Public Class XMLUtility

    ''' <summary>
    ''' Wraps the summary DataSet in an XML document and appends the summary name,
    ''' the folder path, the application version and the release notes.
    ''' </summary>
    ''' <param name="pDataSet">The DataSet that contains summary data</param>
    ''' <param name="pSummaryName">The name of the summary</param>
    ''' <param name="pFolderURL">The path of the summary folder</param>
    Public Shared Function AddVersionInfoToXMLDocument(ByVal pDataSet As DataSet, _
    ByVal pSummaryName As String, ByVal pFolderURL As String) As XmlDocument

        ' XmlDataDocument rejects edits made through its XML nodes while constraints are
        ' enforced. This setting stays on the caller's DataSet after return.
        pDataSet.EnforceConstraints = False

        ' Create managed XmlDataDocument and XmlElements.
        Dim document As XmlDataDocument = New XmlDataDocument(pDataSet)
        ' XmlElement dataSet
        Dim DATASETroot As XmlNode = document.DocumentElement()
        ' The name, path and release notes are plain text, so they are assigned through
        ' InnerText and & or < are escaped.
        Dim sumName As XmlElement = document.CreateElement("SummaryName")
        Dim sumPath As XmlElement = document.CreateElement("SummaryPath")
        ' <SummaryName> ===========================================
        sumName.InnerText = "zsSummary for " & pSummaryName

        ' </SummaryName> ==========================================
        DATASETroot.AppendChild(sumName)
        ' <SummaryPath> ===========================================
        sumPath.InnerText = pFolderURL
        ' </SummaryPath> ==========================================
        DATASETroot.AppendChild(sumPath)
        ' <VersionInfo> ===========================================
        Dim VersionInfoElement As XmlElement = document.CreateElement("ApplicationVersion")
        Dim ReleaseNotes As XmlElement = document.CreateElement("ReleaseNotes")

        VersionInfoElement.InnerXml = strVersion()
        DATASETroot.AppendChild(VersionInfoElement)
        ' </VersionInfo> ==========================================

        ' <ReleaseNotes> ==========================================
        ReleaseNotes.InnerText = GetReleaseNotes()
        DATASETroot.AppendChild(ReleaseNotes)
        ' </ReleaseNotes> =========================================
        Return document

    End Function

    ''' <summary>
    ''' Returns the body of the last post in the current folder whose subject is exactly
    ''' "Release Summary", or an empty string when there is none.
    ''' </summary>
    Public Shared Function GetReleaseNotes() As String

        Dim folder As Outlook.MAPIFolder = gOutlookApp.ActiveExplorer.CurrentFolder()
        Dim strReleaseNotes As String = String.Empty
        Dim outlookItemCount As Integer = folder.Items.Count

        For i As Integer = 1 To outlookItemCount
            Dim currentOutlookItem As OutlookItem = _
                OutlookItem.Create(folder.Items.Item(i))
            ' we make sure that the item is a "Release Summary"
            If TypeOf currentOutlookItem Is PostItem And currentOutlookItem.Subject = "Release Summary" Then
                strReleaseNotes = currentOutlookItem.Body
            End If
        Next
        Return strReleaseNotes

    End Function

End Class
