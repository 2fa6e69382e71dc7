Imports System.IO
Imports System.Threading
Imports Microsoft.Win32
Imports Outlook = Microsoft.Office.Interop.Outlook

<TestFixture(), Apartment(ApartmentState.STA)> _
Public Class OptionsTutorialTests

    Private ReadOnly BaseDir As String = AppDomain.CurrentDomain.BaseDirectory
    Private ReadOnly SettingsFile As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Settings.Config")
    ''' <summary>
    ''' Every timer WhenShown creates is kept here, so that TearDown can dispose the ones still
    ''' running.
    ''' </summary>
    Private ReadOnly mTimers As New List(Of System.Windows.Forms.Timer)

    <SetUp()> _
    Public Sub SetUp()
        TestHost.StartOutlook(registered:=True)
    End Sub

    <TearDown()> _
    Public Sub TearDown()
        TestHost.StopOutlook()
        ' CurrentTutorial is shared, and while it is set Options is refused, so it is cleared for
        ' the next test.
        Sample.CurrentTutorial = Nothing
        For Each tmr As System.Windows.Forms.Timer In mTimers
            tmr.Dispose()
        Next
        mTimers.Clear()
        ' The read-only flag is cleared first, because File.Delete fails on a read-only file.
        If File.Exists(SettingsFile) Then File.SetAttributes(SettingsFile, FileAttributes.Normal)
        File.Delete(SettingsFile)
    End Sub

    ''' <summary>
    ''' Works a modal window from a WinForms Timer: runs action once on the first visible form of
    ''' type T (with that title, when one is given). TearDown stops a timer whose form never came.
    ''' </summary>
    Private Sub WhenShown(Of T As Form)(ByVal action As Action(Of T), Optional ByVal title As String = Nothing)
        ' WinForms timer ticks run on the UI thread through whatever message loop is running,
        ' including a modal dialog's, so the action runs while ShowDialog blocks the test.
        Dim tmr As New System.Windows.Forms.Timer With {.Interval = 50}
        mTimers.Add(tmr)
        AddHandler tmr.Tick, Sub()
                                 ' Only a visible form is used, so one still being built is not
                                 ' acted on.
                                 Dim f As T = Application.OpenForms.OfType(Of T)().FirstOrDefault(Function(x) x.Visible AndAlso (title Is Nothing OrElse x.Text = title))
                                 If f Is Nothing Then Return
                                 ' The timer is disposed before the action, because the action may
                                 ' enter a modal loop in which the timer would tick again.
                                 tmr.Dispose()
                                 action(f)
                             End Sub
        tmr.Start()
    End Sub

    ''' <summary>
    ''' Shown modelessly, so the test can press its buttons directly.
    ''' </summary>
    Private Function ShowOptions() As FrmOptions
        Dim options As New FrmOptions
        options.Show()
        Return options
    End Function

    <Test()> _
    Public Sub OptionsSavesEveryOptionAndShowsItAgainWhileCancelDropsEdits()
        Dim logFile As String = Path.Combine(BaseDir, "OtherLog.xml")
        ' The first Options click saves every changed option through OK.
        WhenShown(Of FrmOptions)(Sub(f)
                                     f.chkEnableLogging.Checked = False
                                     f.txtFileName.Text = logFile
                                     f.chkSendReply.Checked = False
                                     f.chkUseExchange.Checked = False
                                     f.txtServerName.Text = "localhost"
                                     f.chkPlaySound.Checked = False
                                     f.chkInfoBlurb.Checked = False
                                     f.btnOK.PerformClick()
                                 End Sub)
        TestHost.Click("Options")

        Dim shown As String = Nothing
        WhenShown(Of FrmOptions)(Sub(f)
                                     ' String.Join renders the Booleans as "True" and "False",
                                     ' giving one comparable line for the whole form.
                                     shown = String.Join("|", f.chkEnableLogging.Checked, f.pnlEnableLogging.Enabled, f.txtFileName.Text, f.chkSendReply.Checked, _
                                         f.chkUseExchange.Checked, f.txtServerName.Text, f.chkPlaySound.Checked, f.txtSoundFile.Text, f.chkInfoBlurb.Checked)
                                     ' The server name is changed and then cancelled, so the saved
                                     ' value must stay "localhost".
                                     f.txtServerName.Text = "mail.other.example"
                                     f.btnCancel.PerformClick()
                                 End Sub)
        TestHost.Click("Options")

        ' The logging panel is disabled while logging is off, and the sound file box is empty.
        Assert.AreEqual("False|False|" & logFile & "|False|False|localhost|False||False", shown)
        Assert.AreEqual("localhost", Configuration.ServerName)
        Assert.AreEqual(0, Application.OpenForms.OfType(Of FrmOptions).Count())
    End Sub

    <Test()> _
    Public Sub OkWithReadOnlySettingsGivesItsMessageAndKeepsTheDialogOpen()
        Dim options As FrmOptions = ShowOptions()
        ' A minimal settings file is made read-only, so saving it fails.
        File.WriteAllText(SettingsFile, "<configuration><appSettings /></configuration>")
        File.SetAttributes(SettingsFile, FileAttributes.ReadOnly)
        Using answerer As New MessageBoxAnswerer()
            options.btnOK.PerformClick()
            StringAssert.StartsWith("IO Error: The Settings.Config File could not be accessed.", answerer.Texts.Single())
        End Using
        ' After the IO error, the dialog stays open.
        Assert.IsTrue(options.Visible)
    End Sub

    <Test()> _
    Public Sub ResetSettingsRestoresDefaultsAndDeletesTheLogAndMorningGoalsSelections()
        ' Non-default values are set so that the reset visibly changes them.
        Configuration.ServerName = "localhost"
        Configuration.SendReply = False
        Dim files() As String = {Configuration.LoggingFileName, BaseDir & "MorningGoalsLocalCheck.xml", BaseDir & "MorningGoalsPublicCheck.xml"}
        For Each strFile As String In files
            File.WriteAllText(strFile, "<x/>")
        Next
        Dim options As FrmOptions = ShowOptions()
        options.TabControl1.SelectedTab = options.TabPageOther
        ' Yes confirms the reset and OK dismisses the closing notice.
        Using answerer As New MessageBoxAnswerer(DialogResult.Yes, DialogResult.OK)
            options.btnSettings.PerformClick()
            StringAssert.EndsWith("Settings changed!", answerer.Texts.Last())
        End Using

        Assert.IsFalse(files.Any(Function(f) File.Exists(f)))
        ' The form shows the defaults again, including the sound file in the base directory.
        Assert.AreEqual("mail.example", options.txtServerName.Text)
        Assert.IsTrue(options.chkSendReply.Checked)
        Assert.AreEqual(BaseDir & "applause.wav", options.txtSoundFile.Text)
    End Sub

    ''' <summary>
    ''' Clear Files takes the Office version from the last two characters of the program's folder
    ''' (OFFICE11 under Outlook 2003), so the secure temp folder is registered here for the version
    ''' that the test runner's folder gives.
    ''' </summary>
    <Test()> _
    Public Sub ClearFilesEmptiesOutlooksSecureTempFolder()
        ' For example, a runner folder ending "Office14" gives "14", which leads to the key
        ' Office\14.0\Outlook\Security.
        Dim version As String = Application.StartupPath.Substring(Application.StartupPath.Length - 2)
        If Not IsNumeric(version) Then Assert.Ignore("The test runner's folder " & Application.StartupPath & " gives no Office version.")
        Dim keyPath As String = "Software\Microsoft\Office\" & CInt(version) & ".0\Outlook\Security"
        ' A fresh folder holding two files stands in for Outlook's secure temp folder.
        Dim tempFolder As String = Path.Combine(Path.GetTempPath(), "OLK" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(tempFolder)
        File.WriteAllText(Path.Combine(tempFolder, "a.txt"), "a")
        File.WriteAllText(Path.Combine(tempFolder, "b.txt"), "b")
        Dim options As FrmOptions = ShowOptions()
        options.TabControl1.SelectedTab = options.TabPageOther
        Try
            Registry.CurrentUser.CreateSubKey(keyPath).SetValue("OutlookSecureTempFolder", tempFolder)
            Using answerer As New MessageBoxAnswerer()
                ' The first click deletes the two files. The key is then removed, so the second
                ' click cannot find the folder and reports failure.
                options.btnClearFiles.PerformClick()
                Registry.CurrentUser.DeleteSubKey(keyPath)
                options.btnClearFiles.PerformClick()
                StringAssert.EndsWith("Cache Flushed: 2 files(s) deleted.", answerer.Texts(0))
                StringAssert.Contains("Operation Failed!", answerer.Texts(1))
            End Using
            Assert.IsEmpty(Directory.GetFiles(tempFolder))
        Finally
            Directory.Delete(tempFolder, True)
            ' With throwOnMissingSubKey False, no exception is thrown when the key is already
            ' gone.
            Registry.CurrentUser.DeleteSubKeyTree(keyPath, False)
        End Try
    End Sub

    <Test()> _
    Public Sub TutorialRunsOnceMovesThroughItsPagesBothWaysAndBlocksOptions()
        Dim options As FrmOptions = ShowOptions()
        options.btnStartTutorial.PerformClick()
        Dim tutorial As Tutorial = Sample.CurrentTutorial
        ' A second start reuses the running tutorial instead of creating another.
        options.btnStartTutorial.PerformClick()
        Assert.AreSame(tutorial, Sample.CurrentTutorial)
        options.Close()

        ' While the tutorial is open, the toolbar's Options only shows a notice and opens no
        ' dialog.
        Using answerer As New MessageBoxAnswerer()
            TestHost.Click("Options")
            StringAssert.Contains("The tutorial is open.", answerer.Texts.Single())
        End Using
        Assert.AreEqual(0, Application.OpenForms.OfType(Of FrmOptions).Count())

        Dim wizard As CYVETO.Framework.WindowsUI.WizardForms.WizardForm = tutorial.wizard
        ' The six pages in wizard order.
        Dim pages() As Object = {tutorial.Welcome, tutorial.StartingOut, tutorial.CreatingReleases, tutorial.CreatingReleasePlan, tutorial.CompletingReleases, tutorial.Conclusion}
        Assert.IsFalse(wizard.Previous.Enabled)
        For i As Integer = 1 To pages.Length - 1
            wizard.Next.PerformClick()
            Assert.AreSame(pages(i), wizard.Page)
        Next
        ' On the last page Next is disabled and Cancel reads "Finish".
        Assert.IsFalse(wizard.Next.Enabled)
        Assert.AreEqual("Finish", wizard.Cancel.Text)
        For i As Integer = pages.Length - 2 To 0 Step -1
            wizard.Previous.PerformClick()
            Assert.AreSame(pages(i), wizard.Page)
        Next

        ' The first exit prompt is answered No, which keeps the tutorial open; the second is
        ' answered Yes, which closes it.
        Using answerer As New MessageBoxAnswerer(DialogResult.No, DialogResult.Yes)
            wizard.Cancel.PerformClick()
            Assert.IsTrue(Sample.IsTutorialOpen)
            wizard.Cancel.PerformClick()
            Assert.AreEqual(2, answerer.Texts.Where(Function(t) t.EndsWith("Are you sure you want to exit?")).Count())
        End Using
        Assert.IsFalse(Sample.IsTutorialOpen)
    End Sub

    <Test()> _
    Public Sub CreateSampleBuildsTheProjectUnderThePickedFolder()
        ' The tutorial is started directly and jumps to the releases page without using Options.
        Sample.CurrentTutorial = New Tutorial
        Sample.CurrentTutorial.Start()
        Dim page As CreatingReleases = Sample.CurrentTutorial.CreatingReleases
        Sample.CurrentTutorial.wizard.Page = page
        ' Schedules the answer to the "Select Folder" dialog: it selects the root's child with the
        ' given name and confirms, or cancels when the name is Nothing.
        Dim pick As Action(Of String) = Sub(name) WhenShown(Of Form)(Sub(f)
                                                                         Dim tree As TreeView = f.Controls.OfType(Of TreeView).Single()
                                                                         tree.SelectedNode = tree.Nodes(0).Nodes.Cast(Of TreeNode).FirstOrDefault(Function(n) n.Text = name)
                                                                         f.DialogResult = If(name Is Nothing, DialogResult.Cancel, DialogResult.OK)
                                                                     End Sub, "Select Folder")
        Dim inbox As Outlook.MAPIFolder = TestHost.App.GetNamespace("MAPI").GetDefaultFolder(Outlook.OlDefaultFolders.olFolderInbox)
        Dim sampleFile As String = Path.Combine(BaseDir, "SampleProject.xml")
        Dim sampleXml As String = File.ReadAllText(sampleFile)

        Using answerer As New MessageBoxAnswerer()
            ' A cancelled pick creates nothing.
            pick(Nothing)
            page.locationAdd.PerformClick()
            Assert.IsFalse(OutlookFolder.FolderExists(inbox.Folders, "Northwind"))
            ' Picking Inbox builds the sample project from SampleProject.xml under it.
            pick("Inbox")
            page.locationAdd.PerformClick()
            ' Truncated XML is written to the sample file. Finally restores the file even if the
            ' click throws.
            File.WriteAllText(sampleFile, "<SampleProject Name=""Northwind"">")
            Try
                page.locationAdd.PerformClick()
            Finally
                File.WriteAllText(sampleFile, sampleXml)
            End Try
            ' The three clicks raise four boxes in all, and the last one reports the invalid XML.
            Assert.AreEqual(4, answerer.Texts.Count)
            StringAssert.Contains("Invalid XML file.", answerer.Texts(3))
        End Using

        ' The Northwind folder comes from the successful run; each of its subfolders holds post
        ' items.
        Dim northwind As Outlook.MAPIFolder = inbox.Folders("Northwind")
        Dim content As New List(Of String)
        For Each release As Outlook.MAPIFolder In northwind.Folders
            For Each story As Outlook.PostItem In release.Items
                ' " (no body)" marks a story with an empty body. The expected list has no such
                ' mark, so every story must have a body.
                content.Add(release.Name & ": " & story.Subject & If(story.Body = "", " (no body)", ""))
            Next
        Next
        ' AreEquivalent ignores order, so this checks which stories landed in Release01, Release02
        ' and UnAllocated.
        CollectionAssert.AreEquivalent(New String() {"Release01: Customer list sorted by company name", "Release01: Enter a new order", _
            "Release02: Print an invoice", "UnAllocated: Low stock warning", "UnAllocated: Sales by employee report"}, content)
    End Sub

End Class
