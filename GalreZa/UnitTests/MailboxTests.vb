' NUnit tests check that parentFolders turns a backslash folder path into a slash-separated path.
' For a mailbox path it drops the mailbox root segment. For a public folder path it drops both
' leading root segments.
Option Strict On
Imports NUnit.Framework

Namespace UnitTests


<TestFixture()> _
Public Class MailboxTests

    Public Sub New()
        MyBase.New()
    End Sub

    <Test()> _
    Public Sub TestMailboxAddressLocalFolder()
        Dim mailboxAddress As String = "\\Mailbox - FirstName LastName www.contoso.example\Inbox\SubFolder"
        Dim expectedResult As String = "Inbox/SubFolder"
        Dim tested As MorningGoalsGenerator = New MorningGoalsGenerator()
        ' Inbox stays in the result, and only the mailbox root is removed.
        Assert.AreEqual(expectedResult, tested.parentFolders(mailboxAddress))
    End Sub

    <Test()> _
    Public Sub TestMailboxAddressPublicFolder()
        Dim mailboxAddress As String = "\Public Folders\All Public Folders\This Folder\ParentFolder\SubFolder"
        Dim expectedResult As String = "This Folder/ParentFolder/SubFolder"
        Dim tested As MorningGoalsGenerator = New MorningGoalsGenerator()
        Assert.AreEqual(expectedResult, tested.parentFolders(mailboxAddress))
    End Sub
End Class
End Namespace
