Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Reflection
Imports System.Threading
Imports System.Xml
Imports Outlook = Microsoft.Office.Interop.Outlook

<TestFixture(), Apartment(ApartmentState.STA)> _
Public Class MorningGoalsTests

    ''' <summary>
    ''' The test assembly's folder, where the code under test writes the check files and
    ''' Settings.Config that these tests read and delete.
    ''' </summary>
    Private ReadOnly mBase As String = AppDomain.CurrentDomain.BaseDirectory

    ''' <summary>
    ''' Deletes both check files and clears the previous goals EntryID, so each test starts with no
    ''' saved ticks and no prior goals mail.
    ''' </summary>
    <SetUp()> _
    Public Sub SetUp()
        File.Delete(Path.Combine(mBase, "MorningGoalsLocalCheck.xml"))
        File.Delete(Path.Combine(mBase, "MorningGoalsPublicCheck.xml"))
        Configuration.PreviousMorningGoalsEntryID = ""
        Configuration.IncludePriorMorningGoals = True
    End Sub

    <TearDown()> _
    Public Sub TearDown()
        ' Outlook is stopped before the files it may have written are deleted.
        TestHost.StopOutlook()
        For Each name As String In New String() {"MorningGoalsLocalCheck.xml", "MorningGoalsPublicCheck.xml", "Settings.Config"}
            File.Delete(Path.Combine(mBase, name))
        Next
    End Sub

    ''' <summary>Clicks the toolbar's Morning Goals button; the default server name cannot be reached, so it warns first.</summary>
    Private Function OpenMorningGoals() As frmMorningGoals
        ' The Using block disposes the answerer as soon as the warning is checked, so it answers
        ' nothing raised later.
        Using answerer As New MessageBoxAnswerer()
            TestHost.Click("Morning Goals")
            StringAssert.Contains("A connection to the mail server could not be established", answerer.Texts.Single())
        End Using
        ' Single also fails if an earlier form is still open, so each OK must have closed its
        ' form.
        Return Application.OpenForms.OfType(Of frmMorningGoals)().Single()
    End Function

    ''' <summary>
    ''' Matches a node whose text equals the name or is the name followed by a bracketed suffix, so
    ''' decorated node texts are still found.
    ''' </summary>
    Private Shared Function Child(ByVal parent As TreeNode, ByVal name As String) As TreeNode
        Return parent.Nodes.Cast(Of TreeNode)().Single(Function(n) n.Text = name OrElse n.Text.StartsWith(name & " ("))
    End Function

    ''' <summary>
    ''' The job: two Inbox mails selected, Inbox/Projects and a public folder ticked. The mail forwards
    ''' the prior goals to their recipients with the new goals above them, and the ticks come back.
    ''' </summary>
    <Test()> _
    Public Sub CheckedFoldersAndSelectionGiveGoalsAbovePriorGoals()
        Dim app As Outlook.ApplicationClass = TestHost.StartOutlook(registered:=True)
        Dim inbox As Outlook.MAPIFolder = app.Session.GetDefaultFolder(Outlook.OlDefaultFolders.olFolderInbox)
        ' Selects the first two Inbox items in the active explorer. This selection is what the
        ' include-selection box reflects.
        CType(app.ActiveExplorer(), Outlook.ExplorerClass).Select(inbox.Items(1), inbox.Items(2))
        Dim form As frmMorningGoals = OpenMorningGoals()
        Assert.IsTrue(form.chkIncludeSelection.Checked)
        ' Nodes(0) is the mailbox tree, with the Inbox's folders beneath it; Nodes(1) is the
        ' public folders root.
        Child(form.tvFolders.Nodes(0), "Projects").Checked = True
        Dim website As TreeNode = Child(form.tvFolders.Nodes(1), "Website")
        website.Expand()
        Child(website, "Release 1.1").Checked = True
        form.btnOk.PerformClick()

        ' The goals mail is found again through the EntryID the generator stores in Configuration.
        Dim mail As Outlook.MailItem = CType(app.Session.GetItemFromID(Configuration.PreviousMorningGoalsEntryID), Outlook.MailItem)
        Assert.AreEqual("Morning Goals", mail.Subject)
        Assert.AreEqual("Jane Doe; Sam Lee", mail.To)
        Assert.AreEqual("Priya Natarajan", mail.CC)
        Dim html As String = mail.HTMLBody
        ' The prior goals are found by their bold heading, which must come after the start of the
        ' body.
        Dim prior As Integer = html.IndexOf("<b>Morning Goals</b>")
        Assert.Greater(prior, 0, html)
        ' The new goals are everything before the first <hr>.
        Dim goals As String = html.Substring(0, html.IndexOf("<hr>"))
        StringAssert.Contains("<b>Inbox</b> - 3 items, 1 important", goals)
        StringAssert.Contains("<b>Inbox/Projects</b> - 1 items, 0 important", goals)
        StringAssert.Contains("Website/Release 1.1</a></b> - 2 items, 1 important", goals)
        ' Each subject's position is looked up in the goals text. A missing one gives -1; because
        ' order(0) must be positive and the list ascending, a later -1 would break the order, so
        ' all five must be present and in this sequence.
        Dim order() As Integer = (From s In New String() {"Login page throws an error", "Please add export to CSV", _
            "Kick-off notes", "Customer can reset password", "Order history page"} Select goals.IndexOf(s)).ToArray()
        Assert.Greater(order(0), 0)
        Assert.That(order, Iz.Ordered)
        ' The third Inbox item was not selected, so it is left out.
        Assert.IsFalse(goals.Contains("Search results are slow"), "not selected")
        StringAssert.Contains("Release 1.1 planning", html.Substring(prior))

        ' Reopening shows the ticks restored from the check files written by the OK click.
        form = OpenMorningGoals()
        Assert.IsTrue(Child(form.tvFolders.Nodes(0), "Projects").Checked)
        Assert.IsTrue(Child(Child(form.tvFolders.Nodes(1), "Website"), "Release 1.1").Checked)
        Assert.AreEqual("2 Folders Currently Selected", form.lblNoFolders.Text)
    End Sub

    ''' <summary>Offline the tree holds the Inbox and Favorites; their ticks, a name with an apostrophe too, are saved locally and come back.</summary>
    <Test()> _
    Public Sub SavedCheckFilesTickFoldersAgainOffline()
        Dim doc As New XmlDocument
        ' SampleStore.xml describes the store that TestHost loads. This test changes a copy of it
        ' and loads that copy instead.
        doc.Load(Path.Combine(mBase, "SampleStore.xml"))
        doc.DocumentElement.SetAttribute("offline", "true")
        CType(doc.SelectSingleNode("//Folder[@name='Favorites']"), XmlElement).InnerXml &= "<Folder name=""Sales"" />"
        CType(doc.SelectSingleNode("//Folder[@name='Inbox']"), XmlElement).InnerXml &= "<Folder name=""Client's"" />"
        ' GetTempFileName creates the file. It is deleted right after the start, so the host must
        ' have read it by then.
        Dim store As String = Path.GetTempFileName()
        doc.Save(store)
        TestHost.StartOutlook(store, True)
        File.Delete(store)

        Dim form As frmMorningGoals = OpenMorningGoals()
        Child(form.tvFolders.Nodes(0), "Projects").Checked = True
        Child(form.tvFolders.Nodes(0), "Client's").Checked = True
        ' Offline, the Favorites folders appear directly under the second root node.
        Child(form.tvFolders.Nodes(1), "Sales").Checked = True
        form.btnOk.PerformClick()
        ' Offline, even the public selection is written to the local check file, under its full
        ' Public Folders path.
        StringAssert.Contains("Public Folders/Favorites/Sales", File.ReadAllText(Path.Combine(mBase, "MorningGoalsLocalCheck.xml")))

        form = OpenMorningGoals()
        Assert.IsTrue(Child(form.tvFolders.Nodes(0), "Projects").Checked)
        Assert.IsTrue(Child(form.tvFolders.Nodes(0), "Client's").Checked)
        Assert.IsTrue(Child(form.tvFolders.Nodes(1), "Sales").Checked)
        Assert.AreEqual("3 Folders Currently Selected", form.lblNoFolders.Text)
    End Sub

    ''' <summary>
    ''' A ticked folder two levels below the Inbox is saved in the local list and ticked again
    ''' there, not under a public folder of the same name; offline with no Favorites a red
    ''' placeholder stands in.
    ''' </summary>
    <Test()> _
    Public Sub NestedLocalFolderIsSavedLocallyAndTickedOnlyThere()
        Dim doc As New XmlDocument
        doc.Load(Path.Combine(mBase, "SampleStore.xml"))
        ' Adds a Website folder under Projects, so its name matches the public Website folder.
        CType(doc.SelectSingleNode("//Folder[@name='Projects']"), XmlElement).InnerXml &= "<Folder name=""Website"" />"
        Dim store As String = Path.GetTempFileName()
        doc.Save(store)
        ' The store file is kept for now, since it is edited and loaded again below.
        TestHost.StartOutlook(store, True)

        Dim form As frmMorningGoals = OpenMorningGoals()
        Dim projects As TreeNode = Child(form.tvFolders.Nodes(0), "Projects")
        projects.Expand()
        Child(projects, "Website").Checked = True
        form.btnOk.PerformClick()
        StringAssert.Contains("Inbox/Projects/Website", File.ReadAllText(Path.Combine(mBase, "MorningGoalsLocalCheck.xml")))

        form = OpenMorningGoals()
        ' The public Website node stays unticked, so the saved tick is matched by full path and
        ' not by name.
        Assert.IsFalse(Child(form.tvFolders.Nodes(1), "Website").Checked)
        projects = Child(form.tvFolders.Nodes(0), "Projects")
        projects.Expand()
        Assert.IsTrue(Child(projects, "Website").Checked)
        Assert.AreEqual("1 Folders Currently Selected", form.lblNoFolders.Text)
        ' Outlook is stopped before the same store file is changed and loaded again.
        TestHost.StopOutlook()

        doc.DocumentElement.SetAttribute("offline", "true")
        ' Removes the Favorites folder so that no public folders exist offline.
        doc.SelectSingleNode("//Folder[@name='Favorites']").ParentNode.RemoveChild(doc.SelectSingleNode("//Folder[@name='Favorites']"))
        doc.Save(store)
        TestHost.StartOutlook(store, True)
        File.Delete(store)
        Assert.AreEqual("Public Folders (Unavailable as Offline)", OpenMorningGoals().tvFolders.Nodes(1).Text)
    End Sub

    ''' <summary>The new goals go right after the BODY tag, above the old text; without a BODY tag there is no result.</summary>
    <Test()> _
    Public Sub InsertTextToOldEmailPutsGoalsRightAfterBodyTag()
        ' The method is private, so it is fetched by reflection with the NonPublic and Instance
        ' flags.
        Dim insert As MethodInfo = GetType(MorningGoalsGenerator).GetMethod("InsertTextToOldEmail", BindingFlags.NonPublic Or BindingFlags.Instance)
        Dim generator As New MorningGoalsGenerator()
        ' The new text goes right after the ">" of the BODY tag, attributes included. The line
        ' break that followed the tag now follows the new text instead.
        Assert.AreEqual("<html>" & vbCrLf & "<BODY lang=EN-AU><p>new</p>" & vbCrLf & "<div>old</div></BODY></html>", _
            insert.Invoke(generator, New Object() {"<p>new</p>", "<html>" & vbCrLf & "<BODY lang=EN-AU>" & vbCrLf & "<div>old</div></BODY></html>"}))
        ' A lower-case body tag is found too.
        Assert.AreEqual("<html><body><p>new</p><p>old</p></body></html>", _
            insert.Invoke(generator, New Object() {"<p>new</p>", "<html><body><p>old</p></body></html>"}))
        ' With no body tag, the method returns Nothing.
        Assert.IsNull(insert.Invoke(generator, New Object() {"<p>new</p>", "<p>old</p>"}))
    End Sub

    ''' <summary>Two hidden markers on one line give a row each.</summary>
    <Test()> _
    Public Sub HiddenFieldsAreReadOnePerMarker()
        ' Each marker is an HTML comment wrapping <MG>…</MG>, with name=value pairs separated by
        ' ";". The tag name is passed as the second argument.
        Dim rows As DataTable = HTMLUtility.ExtractHiddenFieldsFromHTML( _
            "<p><!--<MG>Subject=One;DateSent=1/06/2024</MG>--><!--<MG>Subject=Two;DateSent=2/06/2024</MG>--></p>", "MG")
        ' DateSent comes back as a Date value, not as text.
        Assert.AreEqual(New Object() {"One", #6/1/2024#, "Two", #6/2/2024#}, _
            New Object() {rows.Rows(0)("Subject"), rows.Rows(0)("DateSent"), rows.Rows(1)("Subject"), rows.Rows(1)("DateSent")})
    End Sub

    ''' <summary>Each folder's summary collects the tables of that folder only, not of one whose name merely ends alike.</summary>
    <Test()> _
    Public Sub CreateXmlFromDatasetGroupsTablesUnderTheirFolders()
        ' The DataSet's name becomes the root element of the generated XML.
        Dim ds As New DataSet("MorningGoals")
        Dim summary As New MorningGoalsSummary()
        summary.Tables(0).TableName = "MorningGoalsSummary"
        ds.Tables.Add(summary.Tables(0).Copy())
        ' Each entry lists a summary folder name, a table name and an item subject. The local
        ' folder's name ends in "Website" like the public one.
        For Each names() As String In New String()() {New String() {"Website", "Public Folders/All Public Folders/Website", "Home page"}, _
                                                       New String() {"Inbox/Old Website", "Inbox/Old Website", "Old menu"}}
            Dim table As DataTable = basCYVETOUtils.CreateIncidentSummaryTable()
            table.TableName = names(1)
            ' Adds one item row per folder table, with the subject in the second column.
            table.Rows.Add("", names(2), 1, "", "", "", "", "", "", "", "", "", "", "")
            ds.Tables.Add(table)
            ' Adds the summary row, whose counts are held as text.
            ds.Tables("MorningGoalsSummary").Rows.Add(names(0), "1", "0")
        Next

        Dim xml As XmlDocument = New MorningGoalsGenerator().createXmlFromDataset(ds)
        ' The Website folder holds only its own item and not "Old menu", although "Inbox/Old
        ' Website" ends with the same name.
        Assert.AreEqual("Home page", xml.SelectSingleNode("/MorningGoals/Folder[@name='Website']").SelectSingleNode("Item").Attributes("Subject").Value)
        Assert.AreEqual(1, xml.SelectNodes("/MorningGoals/Folder[@name='Website']/Item").Count)
        ' The public folder gets a url attribute built from the folder name.
        Assert.AreEqual("http://mail.vendor.example/public/Website", xml.SelectSingleNode("/MorningGoals/Folder[@name='Website']/@url").Value)
        Assert.AreEqual("Old menu", xml.SelectSingleNode("/MorningGoals/Folder[@name='Inbox/Old Website']/Item/@Subject").Value)
        ' TotalItemCount comes from the summary row's second column, "1".
        Assert.AreEqual("1", xml.SelectSingleNode("/MorningGoals/Folder[@name='Inbox/Old Website']/Summary/TotalItemCount").InnerText)
    End Sub

    ''' <summary>The SMTP port answers through a loopback listener; once it stops, the test fails.</summary>
    <Test()> _
    Public Sub TestConnectionNeedsAListeningSmtpPort()
        ' 25 is the standard SMTP port.
        Dim listener As New TcpListener(IPAddress.Loopback, 25)
        Try
            listener.Start()
        Catch ex As SocketException
            ' The test is skipped rather than failed when the port cannot be bound, for example
            ' because it is in use or not permitted.
            Assert.Ignore("Port 25 of the loopback cannot be bound here: " & ex.Message)
        End Try
        Try
            ' The listener accepts connections into its backlog without AcceptTcpClient, so the
            ' connection test succeeds while it runs.
            Assert.IsTrue(MailServer.TestConnection("localhost"))
        Finally
            ' Finally stops the listener even if the assertion fails.
            listener.Stop()
        End Try
        ' Once the listener stops, the connection is refused and the test reports False.
        Assert.IsFalse(MailServer.TestConnection("localhost"))
    End Sub

End Class
