Imports System.IO
Imports System.Threading
Imports Outlook = Microsoft.Office.Interop.Outlook

<TestFixture(), Apartment(ApartmentState.STA)> _
Public Class IncidentTests

    ''' <summary>
    ''' Holds the per-test temporary folder. Its name is unique through a GUID, and TearDown deletes
    ''' it recursively, along with any Logs subfolder a test creates inside it.
    ''' </summary>
    Private mDir As String
    ''' <summary>
    ''' Holds the log path that is also written into Configuration.LoggingFileName. A test that
    ''' moves the log must set both, so that LogRows reads the same file the code under test writes.
    ''' </summary>
    Private mLog As String
    ''' <summary>Each test answers the MessageBoxes it expects and checks their texts; one left open fails, not hangs.</summary>
    Private mAnswerer As MessageBoxAnswerer

    ''' <summary>
    ''' Resets the shared Configuration before every test, so no test relies on logging, reply or
    ''' sound values another test left behind.
    ''' </summary>
    <SetUp()> _
    Public Sub SetUp()
        ' The "N" format gives 32 hex digits with no hyphens, which makes a folder name that
        ' cannot clash with an earlier run.
        mDir = Path.Combine(Path.GetTempPath(), "IncidentTests" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(mDir)
        mLog = Path.Combine(mDir, "GalreZaLog.xml")
        Configuration.LoggingFileName = mLog
        ' Logging and replies start switched on. A test that needs them off, such as the post
        ' test, overrides them after SetUp.
        Configuration.EnableLogging = True
        Configuration.SendReply = True
        Configuration.SoundFile = ""
    End Sub

    ''' <summary>
    ''' Runs in a fixed order: open forms closed, the answerer disposed, Outlook stopped, then the
    ''' saved settings file and the temporary folder deleted.
    ''' </summary>
    <TearDown()> _
    Public Sub TearDown()
        ' ToArray takes a snapshot first, because closing a form removes it from OpenForms while
        ' the loop would still be enumerating it.
        For Each form As frmIncident In Application.OpenForms.OfType(Of frmIncident)().ToArray()
            form.Close()
        Next
        If mAnswerer IsNot Nothing Then mAnswerer.Dispose()
        mAnswerer = Nothing
        TestHost.StopOutlook()
        ' Settings.Config in the base directory is removed so that options saved during this test
        ' do not carry into the next fixture run.
        File.Delete(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Settings.Config"))
        Directory.Delete(mDir, True)
    End Sub

    ''' <summary>
    ''' Reads a user property through the ItemMembers interface, so the same helper works for both
    ''' mail and post items.
    ''' </summary>
    Private Shared Function Prop(ByVal item As Object, ByVal name As String) As Object
        Return CType(item, Outlook.ItemMembers).UserProperties(name).Value
    End Function

    ''' <summary>Selects the items and clicks the toolbar's Incident button; returns the open incident forms.</summary>
    Private Shared Function ClickIncident(ByVal ParamArray items() As Object) As frmIncident()
        TestHost.Click("Incident", items)
        ' Returns every open incident form, not only those this click opened. A count therefore
        ' also shows whether earlier forms were reused.
        Return Application.OpenForms.OfType(Of frmIncident)().ToArray()
    End Function

    ''' <summary>
    ''' ReadXml infers the schema from the file, so every column comes back as text. Each saved
    ''' incident adds one row to the IncidentPROLog table.
    ''' </summary>
    Private Shared Function LogRows(ByVal log As String) As DataRowCollection
        Dim ds As New DataSet
        ds.ReadXml(log)
        Return ds.Tables("IncidentPROLog").Rows
    End Function

    ''' <summary>
    ''' The job: a selected mail is saved as an incident into Inbox/Projects (the log's folder made on
    ''' the way), then completed there: it lands in Projects/zsCompleted, both steps are logged and a
    ''' reply-all beginning "Done." is drafted.
    ''' </summary>
    <Test()> _
    Public Sub MailSavedThenCompletedWithReply()
        ' Points the log into a Logs subfolder that does not exist yet. The first save must then
        ' offer to create it, and that offer is the first message box text checked below.
        mLog = Path.Combine(mDir, "Logs", "GalreZaLog.xml")
        Configuration.LoggingFileName = mLog
        Dim app As Outlook.ApplicationClass = TestHost.StartOutlook(registered:=True)
        Dim inbox As Outlook.MAPIFolder = app.Session.GetDefaultFolder(Outlook.OlDefaultFolders.olFolderInbox)
        Dim projects As Outlook.MAPIFolder = inbox.Folders("Projects")
        Dim mail As Outlook.MailItem = CType(Item(inbox, "Login page"), Outlook.MailItem)
        ' The single Yes answer approves both prompts this test raises: creating the log directory
        ' and creating zsCompleted.
        mAnswerer = New MessageBoxAnswerer(DialogResult.Yes)

        ' Single fails if the click opened no form or more than one.
        Dim form As frmIncident = ClickIncident(mail).Single()
        ' The destination field starts at the folder the mail currently sits in.
        Assert.AreEqual("\\Mailbox - Alex Citizen\Inbox", form.txtDestinationFolder.Text)
        Assert.AreEqual("Jane Doe", form.txtRequestedBy.Text)
        Assert.AreEqual("Go to URL", form.ItemURL.Text)
        Dim id As String = form.txtIncidentID.Text
        form.TabControl.SelectedTab = form.TabPageProject
        form.txtAllocatedTo.Text = "sam"
        ' Resolving the partial name "sam" fills in the full display name. The recipient count
        ' check shows that resolving adds no recipient to the mail.
        form.btnResolveName.PerformClick()
        Assert.AreEqual("Sam Lee", form.txtAllocatedTo.Text)
        Assert.AreEqual(1, mail.Recipients.Count)
        form.cmbPriority.Text = "High"
        ' The estimate is typed without a leading zero, "2:30"; it is stored and logged as
        ' "02:30".
        form.cmbEstimatedTime.Text = "2:30"
        ' Setting a different destination makes OK move the mail into Projects.
        form.txtDestinationFolder.Text = projects.FolderPath
        form.cmdOK.PerformClick()

        Assert.AreSame(projects, mail.Parent)
        ' Save appends " [IncidentID:<id>]" to the original subject.
        Assert.AreEqual("Login page throws an error [IncidentID:" & id & "]", mail.Subject)
        Assert.AreEqual(Outlook.OlImportance.olImportanceHigh, mail.Importance)
        Assert.AreEqual(id, Prop(mail, "IncidentID"))
        Assert.AreEqual("Sam Lee", Prop(mail, "AllocatedTo"))
        Assert.AreEqual("02:30", Prop(mail, "EstimatedHours"))
        ' PNo is stored as a number, 30.0, although this test never sets it; the value comes from
        ' the form's priority number control.
        Assert.AreEqual(30.0, Prop(mail, "PNo"))
        Assert.AreEqual("To Do", Prop(mail, "Status"))
        ' Tagged is stored as the text "True", not as a Boolean.
        Assert.AreEqual("True", Prop(mail, "Tagged"))

        ' Reopening the saved mail shows the same ID, so the ID is read back from the stored
        ' property rather than generated again.
        form = ClickIncident(mail).Single()
        Assert.AreEqual(id, form.txtIncidentID.Text)
        ' Checking the completed date turns this save into a completion, with the move into
        ' zsCompleted, a second log row and a drafted reply.
        form.dtpDateCompleted.Checked = True
        form.cmbActualTime.Text = "3:15"
        form.cmdOK.PerformClick()
        ' Exactly two boxes appear in the whole test: the directory prompt on the first save and
        ' the zsCompleted prompt on completion.
        Assert.AreEqual(2, mAnswerer.Texts.Count)
        StringAssert.StartsWith("CYVETO eXtreme Emails! - Create Directory: You have selected to log your incidents to " & Path.GetDirectoryName(mLog), mAnswerer.Texts(0))
        StringAssert.StartsWith("Create Folder?: Folder : ""\\Mailbox - Alex Citizen\Inbox\Projects\zsCompleted""", mAnswerer.Texts(1))

        ' zsCompleted is made under the folder the mail is in at completion (Projects), not under
        ' the Inbox.
        Assert.AreEqual(projects.FolderPath & "\zsCompleted", CType(mail.Parent, Outlook.MAPIFolder).FolderPath)
        Assert.AreEqual("Completed", Prop(mail, "Status"))
        Assert.AreEqual("03:15", Prop(mail, "ActualHours"))
        ' Only the date part is compared, since the picker's time of day varies.
        Assert.AreEqual(Today, CDate(Prop(mail, "DateCompleted")).Date)

        Dim rows As DataRowCollection = LogRows(mLog)
        ' One row per OK click, in the order of saving: row 0 holds the save into Projects, row 1
        ' the completion.
        Assert.AreEqual(2, rows.Count)
        Assert.AreEqual("\\Mailbox - Alex Citizen\Inbox\Projects", rows(0)("MoveToFolder"))
        Assert.AreEqual("\\Mailbox - Alex Citizen\Inbox\Projects\zsCompleted", rows(1)("MoveToFolder"))
        ' The completion row carries the final subject with its ID tag, both times in hh:mm form,
        ' and "!" in Important for this High-importance incident.
        Assert.AreEqual(New Object() {mail.Subject, "Jane Doe", id, "02:30", "03:15", "!"}, _
            New Object() {rows(1)("Subject"), rows(1)("From"), rows(1)("IncidentID"), rows(1)("EstimatedHours"), rows(1)("ActualHours"), rows(1)("Important")})
        ' Read as raw text, because ReadXml does not surface the processing instruction that links
        ' the log to its XSLT.
        StringAssert.Contains("<?xml-stylesheet type=""text/xsl"" href=""GalreZaLog.xslt""?>", File.ReadAllText(mLog))

        ' Inspector returns the drafted reply's window. Its first control holds the message text:
        ' header lines, a blank line, then the body.
        Dim reply As Form = TestHost.Inspector()
        Dim text As String = reply.Controls(0).Text
        Assert.AreEqual("RE: " & mail.Subject & " - Message", reply.Text)
        StringAssert.Contains("To: Jane Doe" & vbCrLf, text)
        ' "Done." must stand on its own line, directly after the blank line that ends the headers.
        StringAssert.Contains(vbCrLf & vbCrLf & "Done." & vbCrLf, text)
        StringAssert.Contains("Project: \\Mailbox - Alex Citizen\Inbox\Projects" & vbCrLf, text)
        ' Pins the exact text of both time lines, including their spacing.
        StringAssert.Contains("Estimated Time (hh:mm): 02:30" & vbCrLf & "Actual Time (hh:mm):03:15", text)
        ' A successful completion closes its form.
        Assert.AreEqual(0, Application.OpenForms.OfType(Of frmIncident)().Count())
    End Sub

    ''' <summary>
    ''' Two selected incidents open one form each, showing their stored fields with PNo held within
    ''' the control's 0-100; a new incident gets an ID of the form XXX-XXX on its subject. A second
    ''' click opens no more forms, and Refresh keeps the stored status and priority.
    ''' </summary>
    <Test()> _
    Public Sub FormsShowStoredFieldsWithPNoInRange()
        Dim app As Outlook.ApplicationClass = TestHost.StartOutlook(registered:=True)
        Dim inbox As Outlook.MAPIFolder = app.Session.GetDefaultFolder(Outlook.OlDefaultFolders.olFolderInbox)
        Dim slow As Outlook.MailItem = CType(Item(inbox, "Search results"), Outlook.MailItem)
        Dim csv As Outlook.MailItem = CType(Item(inbox, "Please add export"), Outlook.MailItem)
        ' slow already has a PNo property, so the value is assigned directly; 150 is above the
        ' control's maximum of 100. csv gets its properties added with explicit types.
        slow.UserProperties("PNo").Value = 150
        csv.UserProperties.Add("Tagged", Outlook.OlUserPropertyType.olText).Value = "True"
        csv.UserProperties.Add("Priority", Outlook.OlUserPropertyType.olText).Value = "Low"
        ' -20 is below the control's minimum, so the form shows 0 (checked below).
        csv.UserProperties.Add("PNo", Outlook.OlUserPropertyType.olNumber).Value = -20

        ' Created with no answers. The final check that Texts is empty proves that opening,
        ' reopening and refreshing raise no box.
        mAnswerer = New MessageBoxAnswerer()
        Dim forms() As frmIncident = ClickIncident(slow, csv)
        Assert.AreEqual(2, forms.Length)
        ' The forms are matched by EntryID, because the order in which they opened is not fixed.
        Dim form As frmIncident = forms.Single(Function(f) f.MailItem.EntryID = slow.EntryID)
        Dim other As frmIncident = forms.Single(Function(f) f.MailItem.EntryID = csv.EntryID)
        Assert.AreEqual(0, other.updPriorityNo.Value)
        ' A generated ID is three characters, a hyphen, then three more, drawn from 1-9 and A-Z.
        ' Zero never appears.
        StringAssert.IsMatch("^[1-9A-Z]{3}-[1-9A-Z]{3}$", other.txtIncidentID.Text)
        ' The subject box already shows the new ID tag before anything is saved.
        Assert.AreEqual("Please add export to CSV [IncidentID:" & other.txtIncidentID.Text & "]", other.txtSubject.Text)

        Assert.AreEqual(2, ClickIncident(slow, csv).Length)
        ' The status is changed in the form only. Refresh reloads from the item, so the stored "In
        ' Progress" returns.
        form.cmbStatus.Text = "Testing"
        form.cmdRefreshData.PerformClick()
        ' Expected values: the stored ID "12" is kept although it is not in the generated format,
        ' PNo 150 is shown clamped to 100 (a Decimal, as NumericUpDown.Value is), the actual time
        ' is blank, and only the required-date picker is checked.
        Assert.AreEqual(New Object() {"12", "Search results are slow", 100D, "In Progress", "High", "04:00", "", True, False}, _
            New Object() {form.txtIncidentID.Text, form.txtSubject.Text, form.updPriorityNo.Value, form.cmbStatus.Text, form.cmbPriority.Text, _
                form.cmbEstimatedTime.Text, form.cmbActualTime.Text, form.dtpDateRequired.Checked, form.dtpDateCompleted.Checked})
        Assert.AreEqual(New Date(2024, 6, 7), form.dtpDateRequired.Value.Date)
        CollectionAssert.IsEmpty(mAnswerer.Texts)
    End Sub

    ''' <summary>
    ''' Every incident field is stored as a typed user property and read back: a blank date as
    ''' Outlook's "none" date 1/01/4501 and back as blank, Booleans as text. An incident read back,
    ''' its PNo now a number, saves again.
    ''' </summary>
    <Test()> _
    Public Sub IncidentFieldsRoundTripWithBlankDate()
        ' No form is involved here: the Incident class is driven directly against the item.
        TestHost.StartOutlook()
        Dim post As Object = Item(PublicFolder("Website", "Release 1.1"), "Order history page")
        Dim completed As New Date(2024, 6, 14, 16, 30, 0)

        ' OutlookItem.Create wraps the raw post. The new Incident reads the post's existing
        ' properties, which is where RequestedBy comes from.
        Dim incident As New Incident(OutlookItem.Create(post))
        Assert.AreEqual("Sam Lee", incident.RequestedBy)
        ' An empty string is the blank-date case: it is stored as Outlook's none date and read
        ' back as "".
        incident.DateRequired = ""
        incident.DateCompleted = completed.ToString()
        ' PNo is set as text but stored as an olNumber property (42.0).
        incident.PNo = "42"
        incident.SendReply = False
        incident.AdditionalItem = True
        incident.Tagged = True
        incident.Billable = "Yes"
        incident.EstimatedCost = "120"
        Assert.IsTrue(incident.SaveUserProperties())

        Dim types As New Dictionary(Of String, Outlook.OlUserPropertyType)
        For Each p As Outlook.UserProperty In CType(post, Outlook.ItemMembers).UserProperties
            types(p.Name) = p.Type
        Next
        ' Properties are keyed by name, so 22 means 22 distinct property names on the post after
        ' the save.
        Assert.AreEqual(22, types.Count)
        Assert.AreEqual(Outlook.OlUserPropertyType.olDateTime, types("DateRequired"))
        Assert.AreEqual(Outlook.OlUserPropertyType.olNumber, types("PNo"))
        Assert.AreEqual(Outlook.OlUserPropertyType.olText, types("SendReply"))
        Assert.AreEqual(New Date(4501, 1, 1), Prop(post, "DateRequired"))
        Assert.AreEqual(42.0, Prop(post, "PNo"))
        Assert.AreEqual("False", Prop(post, "SendReply"))

        ' A fresh Incident proves the values come back from the post, not from the earlier object.
        incident = New Incident(OutlookItem.Create(post))
        Assert.AreEqual("", incident.DateRequired)
        Assert.AreEqual(completed, CDate(incident.DateCompleted))
        Assert.AreEqual("42", incident.PNo)
        Assert.AreEqual("Sam Lee", incident.RequestedBy)
        Assert.IsFalse(incident.SendReply)
        Assert.IsTrue(incident.AdditionalItem)
        Assert.IsTrue(incident.Tagged)
        Assert.AreEqual(New String() {"Yes", "120"}, New String() {incident.Billable, incident.EstimatedCost})
        ' Saving over properties that already exist with their types must still succeed and keep
        ' PNo numeric.
        Assert.IsTrue(incident.SaveUserProperties())
        Assert.AreEqual(42.0, Prop(post, "PNo"))
    End Sub

    ''' <summary>
    ''' Save refuses a missing or malformed estimate and empty names, marking each with the
    ''' ErrorProvider; with a completed date the actual time is checked too, and an invalid folder
    ''' keeps the form open with the user's entries. Nothing is saved.
    ''' </summary>
    <Test()> _
    Public Sub SaveChecksTimesAndNames()
        Dim app As Outlook.ApplicationClass = TestHost.StartOutlook(registered:=True)
        Dim mail As Object = Item(app.Session.GetDefaultFolder(Outlook.OlDefaultFolders.olFolderInbox), "Login page")
        mAnswerer = New MessageBoxAnswerer()
        Dim form As frmIncident = ClickIncident(mail).Single()
        ' Both names are cleared, so every OK click below also flags them.
        form.txtAllocatedTo.Text = ""
        form.txtRequestedBy.Text = ""

        ' Each pair is an estimate input and its expected error: "" is empty, "2:75" has minutes
        ' of 60 or more, and "230" has no colon and fails the hh:mm format.
        For Each check As String() In New String()() {New String() {"", "Required Field"}, _
                New String() {"2:75", "Minutes Should be less than 60"}, New String() {"230", "Not a valid time format (hh:mm)"}}
            form.cmbEstimatedTime.Text = check(0)
            form.cmdOK.PerformClick()
            ' After each click the error is read from the ErrorProvider on the estimate box. The
            ' form stays open because the input is invalid.
            Assert.AreEqual(check(1), form.ErrorProvider1.GetError(form.cmbEstimatedTime))
        Next
        ' The allocated-to error is attached to the resolve button, not to the text box.
        Assert.AreEqual("Required Field", form.ErrorProvider1.GetError(form.btnResolveName))
        Assert.AreEqual("Required Field", form.ErrorProvider1.GetError(form.txtRequestedBy))

        form.txtAllocatedTo.Text = "Sam Lee"
        form.txtRequestedBy.Text = "Jane Doe"
        form.dtpDateCompleted.Checked = True
        ' "1:60" is rejected, so minutes must be strictly below 60. The actual time is only
        ' checked because the completed date is ticked.
        form.cmbActualTime.Text = "1:60"
        form.cmbEstimatedTime.Text = "1:00"
        form.cmdOK.PerformClick()
        Assert.AreEqual("Minutes Should be less than 60", form.ErrorProvider1.GetError(form.cmbActualTime))
        ' A summary error is also set on the OK button.
        StringAssert.StartsWith("There were errors", form.ErrorProvider1.GetError(form.cmdOK))
        Assert.IsFalse(form.IsDisposed)
        ' The absence of the Tagged property shows nothing was saved.
        Assert.IsNull(CType(mail, Outlook.ItemMembers).UserProperties("Tagged"))
        ' Field errors go through the ErrorProvider; none of them raised a message box.
        CollectionAssert.IsEmpty(mAnswerer.Texts)

        ' Unticking the completed date drops the actual-time check. Every field is now valid
        ' except the folder.
        form.dtpDateCompleted.Checked = False
        form.txtDestinationFolder.Text = "\\Nowhere\Inbox"
        form.cmdOK.PerformClick()
        Assert.IsFalse(form.IsDisposed)
        ' A bad folder is reported by a message box, not the ErrorProvider, and it is the only box
        ' in this test.
        StringAssert.StartsWith("Validation: The folder path is invalid.", mAnswerer.Texts.Single())
        ' The user's entries survive the failed save.
        Assert.AreEqual("1:00", form.cmbEstimatedTime.Text)
        Assert.IsNull(CType(mail, Outlook.ItemMembers).UserProperties("Tagged"))
    End Sub

    ''' <summary>
    ''' A post item is moved to its new destination on Save, and on Complete filed in that folder's
    ''' zsCompleted with a reply to the post; completing a mail into a folder the user declines to
    ''' create leaves it where it is.
    ''' </summary>
    <Test()> _
    Public Sub PostMovedAndRepliedToMailKeptWhenFolderDeclined()
        ' With logging off, no directory prompt appears. Every answer is No, so Release 1.0's
        ' zsCompleted must already exist for the post to be moved into it.
        Configuration.EnableLogging = False
        Dim app As Outlook.ApplicationClass = TestHost.StartOutlook(registered:=True)
        Dim release10 As Outlook.MAPIFolder = PublicFolder("Website", "Release 1.0")
        Dim post As Outlook.PostItem = CType(Item(PublicFolder("Website", "Release 1.1"), "Order history page"), Outlook.PostItem)

        mAnswerer = New MessageBoxAnswerer(DialogResult.No)
        Dim form As frmIncident = ClickIncident(post).Single()
        form.txtAllocatedTo.Text = "Sam Lee"
        form.cmbEstimatedTime.Text = "1:00"
        form.txtDestinationFolder.Text = release10.FolderPath
        form.cmdOK.PerformClick()
        ' Save moved the post out of Release 1.1 into the destination typed on the form.
        Assert.AreSame(release10, post.Parent)
        Assert.AreEqual("Sam Lee", Prop(post, "RequestedBy"))

        form = ClickIncident(post).Single()
        form.dtpDateCompleted.Checked = True
        form.cmbActualTime.Text = "0:45"
        form.cmdOK.PerformClick()
        ' Completion files the post under its current folder, Release 1.0, in that folder's
        ' zsCompleted.
        Assert.AreSame(release10.Folders("zsCompleted"), post.Parent)
        Dim reply As Form = TestHost.Inspector()
        Assert.AreEqual("RE: " & post.Subject & " - Message", reply.Text)
        ' The reply to the post is addressed to the stored requester.
        StringAssert.Contains("To: Sam Lee" & vbCrLf, reply.Controls(0).Text)
        StringAssert.Contains("Done.", reply.Controls(0).Text)

        Dim inbox As Outlook.MAPIFolder = app.Session.GetDefaultFolder(Outlook.OlDefaultFolders.olFolderInbox)
        Dim mail As Object = Item(inbox, "Login page")
        form = ClickIncident(mail).Single()
        form.cmbEstimatedTime.Text = "1:00"
        form.dtpDateCompleted.Checked = True
        form.cmbActualTime.Text = "1:00"
        ' Unticking send reply means no reply is drafted for this mail.
        form.chkSendReply.Checked = False
        ' Inbox\Later does not exist, and the No answer declines creating it.
        form.txtDestinationFolder.Text = inbox.FolderPath & "\Later"
        form.cmdOK.PerformClick()
        ' This creation prompt is the only box raised in the whole test.
        StringAssert.StartsWith("Create Folder?", mAnswerer.Texts.Single())
        ' The mail stays in the Inbox, yet its status is still saved as Completed: the properties
        ' are written even when the move is declined.
        Assert.AreSame(inbox, mail.Parent)
        Assert.AreEqual("Completed", Prop(mail, "Status"))
    End Sub

    ''' <summary>
    ''' A log that cannot be read is kept as .old (replacing an earlier .old) and a new log is
    ''' started with this incident's row.
    ''' </summary>
    <Test()> _
    Public Sub CorruptLogIsKeptAsOldAndRestarted()
        ' Unclosed elements make the log unreadable as XML.
        File.WriteAllText(mLog, "<eXtremeEmailLogFile><IncidentPROLog><Subject>cut off")
        ' A .old file already exists; the corrupt log replaces it, as checked below.
        File.WriteAllText(mLog & ".old", "an earlier log")
        Dim app As Outlook.ApplicationClass = TestHost.StartOutlook(registered:=True)
        Dim inbox As Outlook.MAPIFolder = app.Session.GetDefaultFolder(Outlook.OlDefaultFolders.olFolderInbox)
        mAnswerer = New MessageBoxAnswerer()
        Dim form As frmIncident = ClickIncident(Item(inbox, "Search results")).Single()
        form.txtDestinationFolder.Text = inbox.Folders("Projects").FolderPath
        form.cmdOK.PerformClick()
        ' SetUp created the log's folder, so the recreation notice is the only box raised.
        Assert.AreEqual("CYVETO eXtreme Emails!: Recreated your log file: " & mLog & ". Your current one had a problem and has been renamed to " & mLog & ".old", mAnswerer.Texts.Single())
        Assert.AreEqual("<eXtremeEmailLogFile><IncidentPROLog><Subject>cut off", File.ReadAllText(mLog & ".old"))
        Dim rows As DataRowCollection = LogRows(mLog)
        Assert.AreEqual(1, rows.Count)
        Assert.AreEqual("Search results are slow", rows(0)("Subject"))
        ' PNo is logged as text "30", because the inferred schema reads every column as a string.
        Assert.AreEqual("30", rows(0)("PNo"))
    End Sub

End Class
