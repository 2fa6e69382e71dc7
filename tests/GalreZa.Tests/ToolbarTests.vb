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

    ''' <summary>
    ''' The inbox of the sample store, fetched again in every SetUp, because TearDown stops Outlook
    ''' and each test starts a new ApplicationClass.
    ''' </summary>
    Private mInbox As Outlook.MAPIFolder

    <SetUp()> _
    Public Sub SetUp()
        ' Starting with registered:=True sets the flag before the toolbar is built, so the buttons
        ' these tests click are enabled.
        mInbox = TestHost.StartOutlook(registered:=True).Session.GetDefaultFolder(Outlook.OlDefaultFolders.olFolderInbox)
    End Sub

    <TearDown()> _
    Public Sub TearDown()
        ' StopOutlook fails the test if a message box came up that no answerer of the test
        ' handled.
        TestHost.StopOutlook()
    End Sub

    <Test()> _
    Public Sub PriorityUpAndDownChangeThePNoOfEachSelectedItem()
        Dim slow As Object = Item(mInbox, "Search results are slow")     ' PNo 30
        Dim login As Object = Item(mInbox, "Login page throws an error") ' no PNo
        ' Priority Up lowers PNo by one, so 30 becomes 29. An item with no PNo gets a new
        ' number-typed PNo of -1, as if it had been 0.
        TestHost.Click("Priority Up", slow, login)
        Assert.AreEqual(29, slow.UserProperties("PNo").Value)
        Assert.AreEqual(-1, login.UserProperties("PNo").Value)
        Assert.AreEqual(Outlook.OlUserPropertyType.olNumber, login.UserProperties("PNo").Type)

        ' With no items passed, Click leaves the current selection as it is, so both items move
        ' down twice: 29 becomes 31 and -1 becomes 1.
        TestHost.Click("Priority Down")
        TestHost.Click("Priority Down")
        Assert.AreEqual(31, slow.UserProperties("PNo").Value)
        Assert.AreEqual(1, login.UserProperties("PNo").Value)
    End Sub

    <Test()> _
    Public Sub PriorityUpStopsAtMinus100()
        Dim slow As Object = Item(mInbox, "Search results are slow")
        slow.UserProperties("PNo").Value = -100
        ' -100 is the lower bound, so the value stays where it is.
        TestHost.Click("Priority Up", slow)

        Assert.AreEqual(-100, slow.UserProperties("PNo").Value)
    End Sub

    <Test()> _
    Public Sub PriorityOnAFolderWithATextPNoFieldGivesItsMessage()
        Dim projects As Outlook.MAPIFolder = mInbox.Folders("Projects")
        ' A post with a text-typed PNo field in the folder makes the add-in's numeric PNo field
        ' clash with it.
        projects.Items.Add(Outlook.OlItemType.olPostItem).UserProperties.Add("PNo", Outlook.OlUserPropertyType.olText)
        Dim kickOff As Object = Item(projects, "Kick-off notes")

        ' This answerer takes over from the guard, so the error box counts here and not as
        ' unexpected at StopOutlook.
        Using answerer As New MessageBoxAnswerer(DialogResult.OK)
            TestHost.Click("Priority Up", kickOff)
            Assert.That(answerer.Texts.Single(), Does.StartWith("Error Adding Field: The Priority Number (PNo) Field is already defined"))
        End Using
        ' After the error the item still has no PNo field at all.
        Assert.IsNull(kickOff.UserProperties.Find("PNo"))
    End Sub

    <Test()> _
    Public Sub ApplyViewCreatesTheGalreZaViewAndTheIncidentFields()
        ' The count is taken first so the last assertion can show the extra post used to create
        ' the fields is gone.
        Dim intItems As Integer = mInbox.Items.Count

        TestHost.Click("Apply View")

        Dim view As Outlook.View = mInbox.Views("GalreZa")
        Assert.AreEqual(File.ReadAllText(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "GalreZaViewXML.xml")), view.XML)
        Assert.AreEqual("GalreZa", FolderMember(mInbox, "CurrentView"))
        Assert.IsTrue(CType(FolderMember(mInbox, "Fields"), IDictionary).Contains("Notes"))
        Assert.AreEqual(intItems, mInbox.Items.Count, "the throwaway post is deleted")
    End Sub

    <Test()> _
    Public Sub ApplyViewReplacesAnExistingViewOnlyAfterOK()
        TestHost.Click("Apply View")
        ' Changing the XML makes any replacement of the view visible.
        mInbox.Views("GalreZa").XML = "<view>changed by the user</view>"

        Using answerer As New MessageBoxAnswerer(DialogResult.Cancel)
            TestHost.Click("Apply View")
            Assert.That(answerer.Texts.Single(), Does.Contain("delete and recreate the view GalreZa"))
        End Using
        Assert.AreEqual("<view>changed by the user</view>", mInbox.Views("GalreZa").XML)

        Using answerer As New MessageBoxAnswerer(DialogResult.OK)
            TestHost.Click("Apply View")
        End Using
        Assert.That(mInbox.Views("GalreZa").XML, Does.StartWith("<?xml"))
    End Sub

    <Test()> _
    Public Sub ExportSelectionPastesTheSelectedItemsIntoExcel()
        ' With nothing selected, Export Selection only shows a message.
        Using answerer As New MessageBoxAnswerer(DialogResult.OK)
            TestHost.Click("Export Selection")
            Assert.AreEqual("Cannot export selection: Please select the items you wish to export to Excel", answerer.Texts.Single())
        End Using

        Dim objOut As TextWriter = Console.Out
        Dim objExcel As New StringWriter()
        Console.SetOut(objExcel)
        Try
            TestHost.Click("Export Selection", Item(mInbox, "Login page throws an error"), Item(mInbox, "Search results are slow"))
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
