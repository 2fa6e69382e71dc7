Imports System.IO
Imports System.Reflection
Imports System.Threading
Imports Outlook = Microsoft.Office.Interop.Outlook

''' <summary>
''' The toolbar's Priority Up/Down, Apply View and Export Selection buttons, clicked on the
''' sample store with the add-in registered.
''' </summary>
<TestFixture(), Apartment(ApartmentState.STA)> _
Public Class ToolbarTests

    Private mApp As Outlook.ApplicationClass
    Private mInbox As Outlook.MAPIFolder

    <SetUp()> _
    Public Sub SetUp()
        mApp = TestHost.StartOutlook(registered:=True)
        mInbox = mApp.Session.GetDefaultFolder(Outlook.OlDefaultFolders.olFolderInbox)
    End Sub

    <TearDown()> _
    Public Sub TearDown()
        TestHost.StopOutlook()
    End Sub

    Private Sub Click(ByVal caption As String)
        mApp.ActiveExplorer().CommandBars("CYVETO eXtreme Emails!").Controls(caption).Execute()
    End Sub

    Private Function Find(ByVal folder As Outlook.MAPIFolder, ByVal subject As String) As Object
        Return folder.Items.Cast(Of Object).First(Function(i) i.Subject = subject)
    End Function

    Private Sub SelectItems(ByVal ParamArray items() As Object)
        CType(mApp.ActiveExplorer(), Outlook.ExplorerClass).Select(items)
    End Sub

    <Test()> _
    Public Sub PriorityUpAndDownChangeThePNoOfEachSelectedItem()
        Dim slow As Object = Find(mInbox, "Search results are slow")     ' PNo 30
        Dim login As Object = Find(mInbox, "Login page throws an error") ' no PNo
        SelectItems(slow, login)

        Click("Priority Up")
        Assert.AreEqual(29, slow.UserProperties("PNo").Value)
        Assert.AreEqual(-1, login.UserProperties("PNo").Value)
        Assert.AreEqual(Outlook.OlUserPropertyType.olNumber, login.UserProperties("PNo").Type)

        Click("Priority Down")
        Click("Priority Down")
        Assert.AreEqual(31, slow.UserProperties("PNo").Value)
        Assert.AreEqual(1, login.UserProperties("PNo").Value)
    End Sub

    <Test()> _
    Public Sub PriorityUpStopsAtMinus100()
        Dim slow As Object = Find(mInbox, "Search results are slow")
        slow.UserProperties("PNo").Value = -100
        SelectItems(slow)

        Click("Priority Up")

        Assert.AreEqual(-100, slow.UserProperties("PNo").Value)
    End Sub

    <Test()> _
    Public Sub PriorityOnAFolderWithATextPNoFieldGivesItsMessage()
        Dim projects As Outlook.MAPIFolder = mInbox.Folders("Projects")
        projects.Items.Add(Outlook.OlItemType.olPostItem).UserProperties.Add("PNo", Outlook.OlUserPropertyType.olText)
        Dim kickOff As Object = Find(projects, "Kick-off notes")
        SelectItems(kickOff)

        Using answerer As New MessageBoxAnswerer(DialogResult.OK)
            Click("Priority Up")
            Assert.That(answerer.Texts.Single(), Does.StartWith("Error Adding Field: The Priority Number (PNo) Field is already defined"))
        End Using
        Assert.IsNull(kickOff.UserProperties.Find("PNo"))
    End Sub

    <Test()> _
    Public Sub ApplyViewCreatesTheGalreZaViewAndTheIncidentFields()
        Dim intItems As Integer = mInbox.Items.Count

        Click("Apply View")

        Dim view As Outlook.View = mInbox.Views("GalreZa")
        Assert.AreEqual(File.ReadAllText(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "GalreZaViewXML.xml")), view.XML)
        Assert.AreEqual("GalreZa", FolderMember(mInbox, "CurrentView"))
        Assert.IsTrue(CType(FolderMember(mInbox, "Fields"), IDictionary).Contains("Notes"))
        Assert.AreEqual(intItems, mInbox.Items.Count, "the throwaway post is deleted")
    End Sub

    <Test()> _
    Public Sub ApplyViewReplacesAnExistingViewOnlyAfterOK()
        Click("Apply View")
        mInbox.Views("GalreZa").XML = "<view>changed by the user</view>"

        Using answerer As New MessageBoxAnswerer(DialogResult.Cancel)
            Click("Apply View")
            Assert.That(answerer.Texts.Single(), Does.Contain("delete and recreate the view GalreZa"))
        End Using
        Assert.AreEqual("<view>changed by the user</view>", mInbox.Views("GalreZa").XML)

        Using answerer As New MessageBoxAnswerer(DialogResult.OK)
            Click("Apply View")
        End Using
        Assert.That(mInbox.Views("GalreZa").XML, Does.StartWith("<?xml"))
    End Sub

    <Test()> _
    Public Sub ExportSelectionPastesTheSelectedItemsIntoExcel()
        Using answerer As New MessageBoxAnswerer(DialogResult.OK)
            Click("Export Selection")
            Assert.AreEqual("Cannot export selection: Please select the items you wish to export to Excel", answerer.Texts.Single())
        End Using

        SelectItems(Find(mInbox, "Login page throws an error"), Find(mInbox, "Search results are slow"))
        Dim objOut As TextWriter = Console.Out
        Dim objExcel As New StringWriter()
        Console.SetOut(objExcel)
        Try
            Click("Export Selection")
        Finally
            Console.SetOut(objOut)
        End Try

        Dim excel As Form = Application.OpenForms.Cast(Of Form).Single(Function(f) f.Text.StartsWith("Excel"))
        Assert.IsTrue(excel.Visible)
        Assert.That(objExcel.ToString(), Does.Contain("A1=Subject  B1=From").And.Contain("A2=Login page throws an error  B2=Jane Doe").And.Contain("A3=Search results are slow  B3=Priya Natarajan"))
    End Sub

    Private Shared Function FolderMember(ByVal folder As Outlook.MAPIFolder, ByVal name As String) As Object
        Return GetType(Outlook.FolderClass).GetField(name, BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(folder)
    End Function

End Class
