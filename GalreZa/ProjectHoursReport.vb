Imports Microsoft.Office.Interop

Public Class ProjectHoursReport
	Inherits HoursReport

	''' <summary>
	''' Adds the actual hours of the items of each subfolder of the current folder, and of its
	''' zsCompleted folder, to sum, keyed by the subfolder's name, and returns the hours of all.
	''' </summary>
	Protected Overrides Function GetHours(ByVal sum As System.Collections.IDictionary) As TimeSpan
		Dim objFolder As Outlook.MAPIFolder = gOutlookApp.ActiveExplorer().CurrentFolder
		Dim objProjectFolder As Outlook.MAPIFolder
		Dim totalHours As New TimeSpan(0)

		For Each objProjectFolder In objFolder.Folders
			Dim projectHours As TimeSpan = GetFolderHours(objProjectFolder)
			If OutlookFolder.FolderExists(objProjectFolder.Folders, "zsCompleted") Then
				projectHours = projectHours.Add(GetFolderHours(objProjectFolder.Folders.Item("zsCompleted")))
			End If
			sum(objProjectFolder.Name) = projectHours
			totalHours = totalHours.Add(projectHours)
		Next

		Return totalHours
	End Function

	Private Function GetFolderHours(ByVal folder As Outlook.MAPIFolder) As TimeSpan
		Dim hours As New TimeSpan(0)
		Dim lgIndex As Integer
		For lgIndex = 1 To folder.Items.Count
			Dim objItem As OutlookItem = OutlookItem.Create(folder.Items.Item(lgIndex))
			If Not objItem Is Nothing AndAlso Not objItem.UserProperties.Item("ActualHours") Is Nothing Then
				Try
					' Read as "H:M" the way EmployeeHoursReport reads it; a bad value counts as zero.
					Dim strHours() As String = CStr(objItem.UserProperties.Item("ActualHours").Value).Split(CType(":", Char))
					hours = hours.Add(New TimeSpan(Integer.Parse(strHours(0)), Integer.Parse(strHours(1)), 0))
				Catch ex As SystemException
				End Try
			End If
		Next
		Return hours
	End Function

End Class
