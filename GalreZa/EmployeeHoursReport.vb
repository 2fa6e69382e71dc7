' Totals the hours recorded on Outlook items in the active explorer's current folder, both per
' person and overall. GetHours reads each mail or post item's Status, AllocatedTo and ActualHours
' user properties and parses the hours as "h:m". It adds them to the caller's dictionary only for
' completed items, while the returned total counts every item that has an assignee and hours.
' ResolveName turns semicolon-separated names into Outlook display names, caching them in a shared
' table.
Imports Microsoft.Office.Interop

Public Class EmployeeHoursReport
	Inherits HoursReport
	''' <summary>
	''' Shared cache from raw name to resolved name; each new report instance replaces it with an
	''' empty table for all instances.
	''' </summary>
	Private Shared mFullNames As IDictionary

	Public Sub New()
		mFullNames = New Hashtable
	End Sub

	Protected Overrides Function GetHours(ByVal sum As System.Collections.IDictionary) As TimeSpan
		Dim objFolder As Outlook.MAPIFolder
		Dim objItemsColl As Outlook.Items
		Dim objSelection As Outlook.Selection
		Dim lgIndex As Integer
		Dim objItem As OutlookItem
		Dim strHoursSpent As String
		Dim strAssignedTo As String
		Dim objTmpFolder As OutlookFolder
		Dim strCurrentStatus As String
		Dim totalHours As TimeSpan
		Try
			totalHours = New TimeSpan(0)
			objFolder = gOutlookApp.ActiveExplorer().CurrentFolder
			' This throws an exception when run from monthly reports
			objSelection = gOutlookApp.ActiveExplorer().Selection
			objItemsColl = objFolder.Items
			For lgIndex = 1 To objItemsColl.Count
				' Create returns Nothing for anything that is neither a mail nor a post item, so
				' those items are skipped.
				objItem = OutlookItem.Create(objItemsColl.Item(lgIndex))

				If objItem Is Nothing = False Then
					strCurrentStatus = Nothing : strAssignedTo = Nothing : strHoursSpent = Nothing

					objTmpFolder = New OutlookFolder(objFolder)
					objTmpFolder.InitialiseCustomFields()

					If objItem.UserProperties.Item("Status") Is Nothing = False Then
						strCurrentStatus = CStr(objItem.UserProperties.Item("Status").Value)
					End If

					If objItem.UserProperties.Item("AllocatedTo") Is Nothing = False Then
						strAssignedTo = CStr(objItem.UserProperties.Item("AllocatedTo").Value)
					End If


					If objItem.UserProperties.Item("ActualHours") Is Nothing = False Then
						strHoursSpent = CStr(objItem.UserProperties.Item("ActualHours").Value)
					End If


					If IsNothing(strAssignedTo) = False And strAssignedTo <> "" And IsNothing(strHoursSpent) = False Then
						Dim strFullName As String = Me.ResolveName(strAssignedTo)
						Dim itemTime As TimeSpan
						Try
							Dim strHours() As String = strHoursSpent.Split(CType(":", Char))
							' For "3:30" this gives 3 hours 30 minutes; text without a colon or
							' with a non-numeric part throws and counts as zero.
							itemTime = New TimeSpan(Integer.Parse(strHours(0)), Integer.Parse(strHours(1)), 0)
						Catch ex As SystemException
							itemTime = New TimeSpan(0, 0, 0)
						End Try

						'Adds only if the Incident is completed
						If IsNothing(strCurrentStatus) = False AndAlso strCurrentStatus.ToLower = "completed" Then
							' The key is the whole joined result of ResolveName, so an item
							' allocated to two people is credited under one combined key.
							If sum.Contains(strFullName) Then
								sum(strFullName) = CType(sum(strFullName), TimeSpan).Add(itemTime)
							Else
								sum.Add(strFullName, itemTime)
							End If
						End If
						' This runs for items of any status, so the returned total can exceed the
						' sum of the dictionary's values.
						totalHours = totalHours.Add(itemTime)
					End If
				End If
			Next

			Return totalHours
		Finally
			If (Not (objItemsColl Is Nothing)) Then
				ReleaseComObject(objItemsColl)
			End If
			If (Not (objSelection Is Nothing)) Then
				ReleaseComObject(objSelection)
			End If
			If (Not (objFolder Is Nothing)) Then
				ReleaseComObject(objFolder)
			End If
		End Try
	End Function

	Private Function ResolveName(ByVal names As String) As String

		' Each part is used exactly as split, so spaces after a semicolon stay part of the name
		' and its cache key.
		Dim unresolvedNames() As String = names.Split(CType(";", Char))
		Dim unresolvedName As String
		Dim fullNames As ArrayList = New ArrayList

		For Each unresolvedName In unresolvedNames

			If Not mFullNames.Contains(unresolvedName) Then
				' An uncached name is resolved by adding it as a recipient of a new mail item and
				' reading back the recipient's Name.
				Dim mi As New MailItem(CType(gOutlookApp.CreateItem(Outlook.OlItemType.olMailItem), Outlook.MailItem))
				Dim r As Outlook.Recipient = mi.Recipients.Add(unresolvedName)
				r.Resolve()
				mFullNames(unresolvedName) = r.Name
			End If

			fullNames.Add(mFullNames(unresolvedName))
		Next

		' For example, "a;b" returns the two resolved names joined by "; ".
		Return String.Join("; ", CType(fullNames.ToArray(GetType(String)), String()))
	End Function

End Class
