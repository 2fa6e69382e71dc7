Imports Microsoft.Office.Interop

''' <summary>
''' Wrapper of an Outlook mail item, the counterpart of PostItem. The sender's name is read
''' through Redemption so that Outlook's security prompt is not raised.
''' </summary>
Public Class MailItem
	Inherits OutlookItem

	''' <summary>
	''' Every member except SenderName reads and writes the Outlook item through this field
	''' directly.
	''' </summary>
	Private mMailItem As Outlook.MailItem
	''' <summary>
	''' A Redemption wrapper bound to the same item in New; only SenderName goes through it.
	''' </summary>
	Private mSafeMailItem As Interop.Redemption.SafeMailItem

	Public Sub New(ByVal pItem As Outlook.MailItem)
		MyBase.New(pItem)
		mMailItem = pItem
		' Item is set in the constructor, so SenderName can be read from any instance as soon as
		' it is built.
		mSafeMailItem = New Interop.Redemption.SafeMailItem
		mSafeMailItem.Item = pItem
	End Sub

	Public Overrides Property Body() As String
		Get
			Return mMailItem.Body
		End Get
		Set(ByVal Value As String)
			mMailItem.Body = Value
		End Set
	End Property

	Public Overrides Property BodyFormat() As Outlook.OlBodyFormat
		Get
			Return mMailItem.BodyFormat
		End Get
		Set(ByVal Value As Outlook.OlBodyFormat)
			mMailItem.BodyFormat = Value
		End Set
	End Property

	Public Overrides Sub Delete()
		mMailItem.Delete()
	End Sub

	Public Overrides Sub Display()
		mMailItem.Display()
	End Sub

	Public Overrides ReadOnly Property EntryID() As String
		Get
			Return mMailItem.EntryID
		End Get
	End Property

	Public Overrides Property HTMLBody() As String
		Get
			Return mMailItem.HTMLBody
		End Get
		Set(ByVal Value As String)
			mMailItem.HTMLBody = Value
		End Set
	End Property

	Public Overrides Property Importance() As Outlook.OlImportance
		Get
			Return mMailItem.Importance
		End Get
		Set(ByVal Value As Outlook.OlImportance)
			mMailItem.Importance = Value
		End Set
	End Property

	''' <summary>
	''' The moved item comes back from Outlook as a separate object, which is why a fresh wrapper,
	''' with its own SafeMailItem, is returned.
	''' </summary>
	Public Overrides Function Move(ByVal folder As Outlook.MAPIFolder) As OutlookItem
		' Like PostItem.Move, a new wrapper around the moved item.
		Return New MailItem(mMailItem.Move(folder))
	End Function

	Public Overrides ReadOnly Property Parent() As Outlook.MAPIFolder
		Get
			' The interop declares Parent as Object, hence the CType; for an item stored in a
			' folder, the result is that folder.
			Return CType(mMailItem.Parent, Outlook.MAPIFolder)
		End Get
	End Property

	''' <summary>
	''' Reply, ReplyAll and Forward each wrap the new unsent item Outlook creates. Every result gets
	''' its own SafeMailItem through New.
	''' </summary>
	Public Overrides Function Reply() As MailItem
		Return New MailItem(mMailItem.Reply)
	End Function

	Public Function ReplyAll() As MailItem
		Return New MailItem(mMailItem.ReplyAll)
	End Function

	Public Overrides Function Forward() As MailItem
		Return New MailItem(mMailItem.Forward)
	End Function

	Public Overrides Sub Save()
		mMailItem.Save()
	End Sub

	Public Overrides ReadOnly Property SenderName() As String
		Get
			Return mSafeMailItem.SenderName()
		End Get
	End Property

	Public Overrides ReadOnly Property SentOn() As Date
		Get
			Return mMailItem.SentOn
		End Get
	End Property

	Public Overrides Property Subject() As String
		Get
			Return mMailItem.Subject
		End Get
		Set(ByVal Value As String)
			mMailItem.Subject = Value
		End Set
	End Property

	Public Overrides ReadOnly Property UserProperties() As Outlook.UserProperties
		Get
			Return mMailItem.UserProperties
		End Get
	End Property

	''' <summary>
	''' Brackets are needed because To is a Visual Basic keyword.
	''' </summary>
	Public Property [To]() As String
		Get
			Return mMailItem.To
		End Get
		Set(ByVal Value As String)
			mMailItem.To = Value
		End Set
	End Property

	Public Property CC() As String
		Get
			Return mMailItem.CC
		End Get
		Set(ByVal Value As String)
			mMailItem.CC = Value
		End Set
	End Property

	Public Property BCC() As String
		Get
			Return mMailItem.BCC
		End Get
		Set(ByVal Value As String)
			mMailItem.BCC = Value
		End Set
	End Property

	''' <summary>
	''' Sent, Recipients, To, CC, BCC and ReplyAll are declared without Overrides, so they are new
	''' members of this class. Callers reach them only after casting to MailItem, as ReportGenerator
	''' does with OutlookItem.Create's result.
	''' </summary>
	Public ReadOnly Property Sent() As Boolean
		Get
			Return mMailItem.Sent
		End Get
	End Property

	Public ReadOnly Property Recipients() As Outlook.Recipients
		Get
			Return mMailItem.Recipients
		End Get
	End Property

End Class

Partial Public Class PostItem

	''' <summary>
	''' Binds a SafePostItem to the same post item, in the same order MailItem's constructor uses
	''' for SafeMailItem: the base first, then the field, then the Redemption wrapper.
	''' </summary>
	Public Sub New(ByVal pItem As Outlook.PostItem)
		MyBase.New(pItem)
		mPostItem = pItem
		mSafePostItem = New Interop.Redemption.SafePostItem
		mSafePostItem.Item = pItem
	End Sub

End Class
