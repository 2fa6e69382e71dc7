''' <summary>
''' Adds one ReportList row for each .xsl file in the given directory to the caller's dataset,
''' holding the file's full path and its name without extension.
''' </summary>
Public Class FileList

    Friend Shared Function GetDataSet(ByVal pDirectoryPath As String, ByRef dataSetToFill As ReportList)
        Dim d As New System.IO.DirectoryInfo(pDirectoryPath)
        Dim files() As System.IO.FileInfo = d.GetFiles("*.xsl")
        Dim file As System.IO.FileInfo
        Dim i As Integer
        For Each file In files
            dataSetToFill.ReportList.AddReportListRow(file.FullName, System.IO.Path.GetFileNameWithoutExtension(file.Name), i)
        Next
    End Function
End Class
