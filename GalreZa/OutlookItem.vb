Imports Microsoft.Office.Interop
Imports CYVETO.Framework.Configuration


''' <summary>
''' Abstract Class for the OutlookItem
''' </summary>
''' <remarks>Its also used as a Wrapper to the PostItems and MailItems in Outlook. As else calling the item directy we called methods and properties from this class.</remarks>
Public MustInherit Class OutlookItem

	Private _Item As Object

	Public MustOverride Sub Display()
	Public MustOverride Function Move(ByVal folder As Outlook.MAPIFolder) As OutlookItem
	Public MustOverride ReadOnly Property SentOn() As Date
	Public MustOverride Sub Save()

	Public MustOverride Function Reply() As MailItem
	Public MustOverride Function Forward() As MailItem

	Public MustOverride ReadOnly Property EntryID() As String
	Public MustOverride Sub Delete()
	Public MustOverride Property Importance() As Outlook.OlImportance
	Public MustOverride ReadOnly Property UserProperties() As Outlook.UserProperties
	Public MustOverride ReadOnly Property SenderName() As String
	Public MustOverride ReadOnly Property Parent() As Outlook.MAPIFolder
	Public MustOverride Property Body() As String
	Public MustOverride Property HTMLBody() As String
	Public MustOverride Property BodyFormat() As Outlook.OlBodyFormat
	Public MustOverride Property Subject() As String


	''' <summary>
	''' Only MailItem and PostItem are wrapped; any other item type, such as a meeting or
	''' contact, yields Nothing, so callers must check the result.
	''' </summary>
	Public Shared Function Create(ByVal pItem As Object) As OutlookItem
		If TypeOf pItem Is Outlook.MailItem Then
			Return New MailItem(CType(pItem, Outlook.MailItem))
		ElseIf TypeOf pItem Is Outlook.PostItem Then
			Return New PostItem(CType(pItem, Outlook.PostItem))
		Else
			'Incorrect type - Although it could be handeled with coverts, this could stop the most important info in the email being copied to the dest item
			Return Nothing
		End If
	End Function

	Protected Sub New(ByRef pItem As Object)
		_Item = pItem
	End Sub

	' Makes the Item accessible
	ReadOnly Property Item() As Object
		Get
			Return _Item
		End Get
	End Property

	Public ReadOnly CdoPR_WEB_URL As Integer = &H6707001E

	''' <summary>
	''' Opens its own CDO session on every read and always logs off in Finally. Returns an empty
	''' string for other item types, for stores that are neither public nor a mailbox, and when
	''' the item has no web URL property.
	''' </summary>
	Public ReadOnly Property URL() As String
		Get
			Dim objItem As Object
			Dim WebPropField As Interop.MAPI.Field
			Dim objStore As Interop.MAPI.InfoStore
			Dim Path As String
			Dim InfoStoreName As String
			Dim Server As String

			If TypeOf _Item Is Outlook.MailItem Or TypeOf _Item Is Outlook.PostItem Then

				Dim objSession As New Interop.MAPI.Session
				Try
					'---------------------------------------------------
					' Retrieve the message object.
					'---------------------------------------------------

					'Currently the Log-on dialog that appears on the first instance of the latest code launch is hidden until Outlook is restarted

					objSession.Logon(System.Reflection.Missing.Value, System.Reflection.Missing.Value, False, False, System.Reflection.Missing.Value, System.Reflection.Missing.Value, System.Reflection.Missing.Value)
					Try
						' The item is reopened through CDO by EntryID and StoreID so that the
						' web URL property, which the Outlook object does not expose, can be
						' read.
						objItem = objSession.GetMessage(_Item.EntryID, _Item.parent.StoreID)
						If objItem.fields(CdoPR_WEB_URL) IsNot Nothing Then
							WebPropField = objItem.Fields(CdoPR_WEB_URL)
						End If

						If WebPropField.Value IsNot Nothing Then
							Path = CStr(WebPropField.Value)
						End If

						' Lookup the name of the InfoStore
						'  Setting InfoStoreName ="" results in faster operation, 
						'  but code later checks the name so must be init'd 
						InfoStoreName = String.Empty
						'Following code works on outlook 2000 but not XP

						For Each objStore In objSession.InfoStores
							' If several stores share the ID, the last match sets the name; if
							' none match, the name stays empty and the URL is empty.
							If objStore.ID = objItem.StoreID Then
								InfoStoreName = CStr(objStore.Name)
							End If
						Next

						Dim strServer As String = Configuration.ServerName
						If InfoStoreName = "Public Folders" Then
							' Path comes from the property as stored; the code adds no
							' separator, so it is expected to begin with "/".
							URL = "http://" & strServer & "/public" & Path
						ElseIf InfoStoreName.StartsWith("Mailbox") Then
							URL = "http://" & strServer & "/exchange/" & System.Environment.UserName & Path
						Else
							URL = String.Empty
						End If

					Catch ex As System.Runtime.InteropServices.COMException
						' Matched on the exact CDO message text; only the not-found error is
						' turned into an empty URL.
						If ex.Message = " [Collaboration Data Objects - [MAPI_E_NOT_FOUND(8004010F)]]" Then
							'Ignore when the query is performed to undefined PROP_TAG(PR_Web_Url)
							Return String.Empty
						Else
							Throw ex
						End If
					End Try
				Finally
					objSession.Logoff()
				End Try
			Else
				URL = String.Empty
			End If
		End Get
	End Property




End Class

Partial Public Class PostItem
	Inherits OutlookItem

	Private mPostItem As Outlook.PostItem
	Private mSafePostItem As Interop.Redemption.SafePostItem

	Public Overrides Property Body() As String

		Get
			Return mPostItem.Body
		End Get
		Set(ByVal Value As String)
			mPostItem.Body = Value
		End Set
	End Property

	Public Overrides Property BodyFormat() As Outlook.OlBodyFormat

		Get
			Return mPostItem.BodyFormat
		End Get
		Set(ByVal Value As Outlook.OlBodyFormat)
			mPostItem.BodyFormat = Value
		End Set
	End Property

	Public Overrides Sub Delete()
		mPostItem.Delete()
	End Sub

	Public Overrides Sub Display()
		mPostItem.Display()
	End Sub

	Public Overrides ReadOnly Property EntryID() As String

		Get
			Return mPostItem.EntryID
		End Get
	End Property

	Public Overrides Property HTMLBody() As String

		Get
			Return mPostItem.HTMLBody
		End Get
		Set(ByVal Value As String)
			mPostItem.HTMLBody = Value
		End Set
	End Property

	Public Overrides Property Importance() As Outlook.OlImportance

		Get
			Return mPostItem.Importance
		End Get
		Set(ByVal Value As Outlook.OlImportance)
			mPostItem.Importance = Value
		End Set
	End Property

	Public Overrides Function Move(ByVal folder As Outlook.MAPIFolder) As OutlookItem
		' Returns a new wrapper around the moved item; the current wrapper still holds the
		' original object.
		Return New PostItem(mPostItem.Move(folder))
	End Function

	Public Overrides ReadOnly Property Parent() As Outlook.MAPIFolder

		Get
			Return CType(mPostItem.Parent, Outlook.MAPIFolder)
		End Get
	End Property

	Public Overrides Function Reply() As MailItem
		Return CType(OutlookItem.Create(mPostItem.Reply), MailItem)
	End Function

	Public Overrides Sub Save()
		mPostItem.Save()
	End Sub

	Public Overrides ReadOnly Property SenderName() As String

		Get
			Return mSafePostItem.SenderName()
		End Get
	End Property

	Public Overrides ReadOnly Property SentOn() As Date

		Get
			Return mPostItem.SentOn
		End Get
	End Property

	Public Overrides Property Subject() As String

		Get
			Return mPostItem.Subject
		End Get
		Set(ByVal Value As String)
			mPostItem.Subject = Value
		End Set
	End Property

	Public Overrides ReadOnly Property UserProperties() As Outlook.UserProperties

		Get
			Return mPostItem.UserProperties
		End Get
	End Property

	Public Overrides Function Forward() As MailItem
		Return CType(OutlookItem.Create(mPostItem.Forward), MailItem)
	End Function
End Class
