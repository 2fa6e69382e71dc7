Imports System.IO
Imports System.Reflection
Imports System.Threading
Imports Outlook = Microsoft.Office.Interop.Outlook

<TestFixture(), Apartment(ApartmentState.STA)> _
Public Class ReportTests

    Private mOut As TextWriter
    Private mExcel As StringWriter

    <SetUp()> _
    Public Sub SetUp()
        ' The Excel stand-in writes what it shows to standard output.
        mOut = Console.Out
        mExcel = New StringWriter()
        Console.SetOut(mExcel)
    End Sub

    <TearDown()> _
    Public Sub TearDown()
        Console.SetOut(mOut)
        File.Delete(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Report.xml"))
        TestHost.StopOutlook()
    End Sub

    ''' <summary>
    ''' Starts Outlook on the sample store, goes to the public folder at path, clicks the toolbar's
    ''' Reports button and chooses the report at index in the form's list.
    ''' </summary>
    Private Shared Function OpenReport(ByVal path As String, ByVal index As Integer) As frmReport
        TestHost.StartOutlook(registered:=True).ActiveExplorer().CurrentFolder = PublicFolder(path.Split("\"c))
        TestHost.Click("Reports")
        Dim form As frmReport = Application.OpenForms.OfType(Of frmReport)().Single()
        form.ReportList.SelectedIndex = index
        Return form
    End Function

    <Test()> _
    Public Sub ReleaseSummaryMailsTheFolderAndItsCompletedItemsSortedByPNo()
        OpenReport("Website\Release 1.0", 0).btnOK.PerformClick()

        Dim mail As Form = Inspector()
        Assert.IsEmpty(Application.OpenForms.OfType(Of frmReport)())
        Assert.AreEqual("Release Summary \\Public Folders\All Public Folders\Website\Release 1.0 - Message", mail.Text)
        Dim body As String = mail.Controls(0).Text
        Assert.Less(body.IndexOf("Set up web server"), body.IndexOf("Buy the domain name"))
        Assert.Less(body.IndexOf("Buy the domain name"), body.IndexOf("Home page layout"))
        Assert.That(body, Does.Contain("14:30").And.Contain("17:30"))
    End Sub

    ''' <summary>
    ''' Every stylesheet in Reports\ is an e-mail report: with a second one beside the shipped one,
    ''' the list holds a row for each and either of them mails its report.
    ''' </summary>
    <Test()> _
    Public Sub EachStylesheetInTheReportsFolderMailsItsReport()
        Dim reports As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Reports")
        Dim second As String = Path.Combine(reports, "Weekly Digest.xsl")
        File.Copy(Path.Combine(reports, "Release Summary.xsl"), second)
        Try
            For index As Integer = 0 To 1
                Dim form As frmReport = OpenReport("Website\Release 1.0", index)
                Assert.AreEqual(5, form.ReportList.Items.Count)
                form.btnOK.PerformClick()
                Assert.AreEqual("Release Summary \\Public Folders\All Public Folders\Website\Release 1.0 - Message", Inspector().Text)
                TestHost.StopOutlook()
            Next
        Finally
            File.Delete(second)
        End Try
    End Sub

    <Test()> _
    Public Sub ReleaseSummaryOfASelectionHoldsOnlyTheSelectedItem()
        Dim form As frmReport = OpenReport("Website\Release 1.1", 0)
        Dim explorer As Outlook.ExplorerClass = CType(TestHost.App.ActiveExplorer(), Outlook.ExplorerClass)
        explorer.Select(explorer.CurrentFolder.Items(1))
        form.btnUseSelection.Checked = True
        form.btnOK.PerformClick()

        Dim body As String = Inspector().Controls(0).Text
        Assert.That(body, Does.Contain("Customer can reset password").And.Not.Contain("Order history page"))
    End Sub

    ''' <summary>
    ''' In a folder named with "&amp;", its "Release Summary" post's text, with "&amp;" and "&lt;", becomes
    ''' the release notes, and an estimate of 24 hours or more, on base items with no AdditionalItem
    ''' field, adds to the accrued time.
    ''' </summary>
    <Test()> _
    Public Sub ReleaseSummaryTakesNotesAsTextAndAccruesLongEstimates()
        Dim form As frmReport = OpenReport("Website", 0)
        Dim folder As Outlook.MAPIFolder = PublicFolder("Website").Folders.Add("R&D")
        TestHost.App.ActiveExplorer().CurrentFolder = folder
        For Each values As String() In New String()() {New String() {"Release Summary", "Fixes & <notes>", ""}, _
                                                       New String() {"Big job", "", "24:00"}, New String() {"Small job", "", "1:30"}}
            Dim post As Outlook.PostItem = CType(folder.Items.Add(Outlook.OlItemType.olPostItem), Outlook.PostItem)
            post.Subject = values(0)
            post.Body = values(1)
            post.UserProperties.Add("EstimatedHours", Outlook.OlUserPropertyType.olText).Value = values(2)
            post.Save()
        Next
        form.btnOK.PerformClick()

        Dim xml As New Xml.XmlDocument
        xml.Load(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Report.xml"))
        Assert.AreEqual("zsSummary for R&D", xml.SelectSingleNode("//SummaryName").InnerText)
        Assert.AreEqual("Fixes & <notes>", xml.SelectSingleNode("//ReleaseNotes").InnerText)
        Assert.AreEqual(New String() {"1.00:00:00", "1.01:30:00"}, _
            (From n As Xml.XmlNode In xml.SelectNodes("//Incident/AccruedTime") Select n.InnerText).ToArray())
    End Sub

    ''' <summary>
    ''' A string filter keeps the typed value in its box when the empty report is cancelled, and
    ''' the totals count only the items that pass it.
    ''' </summary>
    <Test()> _
    Public Sub FilterKeepsTheTypedValueAndTotalsOnlyTheFilteredItems()
        Dim form As frmReport = OpenReport("Website\Release 1.1\zsCompleted", 0)
        form.btnFilterBy.Checked = True
        form.cboFilterBy.SelectedItem = form.cboFilterBy.Items.Cast(Of DataColumn)().Single(Function(c) c.ColumnName = "Status")
        form.txtFilterValue.Text = "Completed"
        Using answerer As New MessageBoxAnswerer(DialogResult.Cancel)
            form.btnOK.PerformClick()
            StringAssert.StartsWith("No Data", answerer.Texts.Single())
        End Using
        Assert.AreEqual("Completed", form.txtFilterValue.Text)

        TestHost.App.ActiveExplorer().CurrentFolder = PublicFolder("Website", "Release 1.0")
        form.btnOK.PerformClick()
        Dim body As String = Inspector().Controls(0).Text
        Assert.That(body, Does.Contain("Set up web server").And.Not.Contain("Home page layout"))
        Assert.That(body, Does.Contain("10:15").And.Not.Contain("17:30"))
    End Sub

    ''' <summary>
    ''' Cancel in the date dialog makes nothing; OK chains the releases from the chosen Monday
    ''' through the working hours: 17:30 h end Tuesday, 3:00 h more end Wednesday. No warning
    ''' (TestHost fails the test on any message box).
    ''' </summary>
    <Test()> _
    Public Sub TimelineChainsTheReleasesFromTheChosenDate()
        Dim form As frmReport = OpenReport("Website", 1)
        Dim answer As DialogResult = DialogResult.Cancel
        Using timer As New System.Windows.Forms.Timer With {.Interval = 50}
            AddHandler timer.Tick, Sub()
                                       For Each dialog As DateSelect In Application.OpenForms.OfType(Of DateSelect)().Where(Function(f) f.Visible).ToArray()
                                           dialog.dtpDate.Value = #6/3/2024#
                                           If answer = DialogResult.OK Then dialog.btnOK.PerformClick() Else dialog.btnCancel.PerformClick()
                                       Next
                                   End Sub
            timer.Start()
            form.btnOK.PerformClick()
            Assert.That(mExcel.ToString(), Does.Not.Contain("Excel"))

            answer = DialogResult.OK
            form.btnOK.PerformClick()
        End Using
        Assert.That(mExcel.ToString(), Does.Contain("I1=Release 1.0  J1=Release 1.1").And.Contain("G4=Jun-24") _
            .And.Contain("I4=-> " & #6/4/2024# & " [colour 6]  J4=-> " & #6/5/2024# & " [colour 6]"))
    End Sub

    ''' <summary>
    ''' A post without incident fields after the completed items takes nothing from the item
    ''' before it.
    ''' </summary>
    <Test()> _
    Public Sub EmployeeHoursChartsTheCompletedHoursPerPerson()
        Dim form As frmReport = OpenReport("Website\Release 1.0\zsCompleted", 2)
        TestHost.App.ActiveExplorer().CurrentFolder.Items.Add(Outlook.OlItemType.olPostItem).Save()
        form.btnOK.PerformClick()

        Assert.That(mExcel.ToString(), Does.Contain("A2=Alex Citizen  B2=9.5").And.Contain("A3=Jane Doe  B3=0.75") _
            .And.Contain("A4=Total  B4=10.25").And.Contain("Chart1: xlColumnClustered of Sheet1!A1:B4"))
    End Sub

    <Test()> _
    Public Sub ProjectHoursChartsTheHoursPerSubfolderWithItsCompletedItems()
        OpenReport("Website", 3).btnOK.PerformClick()

        Assert.That(mExcel.ToString(), Does.Contain("A2=Release 1.0  B2=17.5").And.Contain("A3=Release 1.1  B3=0") _
            .And.Contain("A4=Total  B4=17.5").And.Contain("Chart1: xlColumnClustered of Sheet1!A1:B4"))
    End Sub

    ''' <summary>
    ''' A value that does not fit the column's type is marked and makes no report; Boolean takes
    ''' only "True"/"False" and any other type is refused with a message.
    ''' </summary>
    <Test()> _
    Public Sub FilterValueMustFitTheColumnType()
        Dim form As frmReport = OpenReport("Website\Release 1.0", 0)
        form.btnFilterBy.Checked = True
        form.cboFilterBy.SelectedItem = form.cboFilterBy.Items.Cast(Of DataColumn)().Single(Function(c) c.ColumnName = "PNo")
        form.txtFilterValue.Text = "-5"
        form.btnOK.PerformClick()
        Assert.AreEqual("The filter value is invalid.", form.FormErrorProvider.GetError(form.txtFilterValue))
        Assert.IsNull(Inspector())

        Dim isValid As MethodInfo = GetType(frmReport).GetMethod("IsFilterValid", BindingFlags.NonPublic Or BindingFlags.Instance)
        Assert.IsTrue(CBool(isValid.Invoke(form, New Object() {"True", GetType(Boolean)})))
        Assert.IsFalse(CBool(isValid.Invoke(form, New Object() {"true", GetType(Boolean)})))
        Assert.IsTrue(CBool(isValid.Invoke(form, New Object() {"'a b'", GetType(String)})))
        Using answerer As New MessageBoxAnswerer()
            Assert.IsFalse(CBool(isValid.Invoke(form, New Object() {"1/01/2024", GetType(Date)})))
            Assert.AreEqual("Unhandled Data Type in Logic: Unhandled Data Type", answerer.Texts.Single())
        End Using
    End Sub

    <Test()> _
    Public Sub TimeSumOrDifference()
        Assert.AreEqual("4:15", frmReport.GetTimeSumOrDifference("1:30", "2:45", frmReport.SumOrDifference.Sum))
        Assert.AreEqual("1:15", frmReport.GetTimeSumOrDifference("2:00", "0:45", frmReport.SumOrDifference.Difference))
        Assert.AreEqual("-0:45", frmReport.GetTimeSumOrDifference("0:30", "1:15", frmReport.SumOrDifference.Difference))
        Assert.AreEqual("-2:30", frmReport.GetTimeSumOrDifference("1:00", "3:30", frmReport.SumOrDifference.Difference))
    End Sub

    ''' <summary>
    ''' As GetReleaseSummary calls it: base items (AdditionalItem False, empty or null), then
    ''' additional ones; the remainder is the estimate of the items with no actual hours.
    ''' </summary>
    <Test()> _
    Public Sub SummaryTotalSplitsBaseAndAdditionalItems()
        Dim table As DataTable = basCYVETOUtils.CreateIncidentSummaryTable()
        For Each values As String() In New String()() {New String() {"2:00", "1:00", "False"}, New String() {"3:00", "", ""}, _
                                                       New String() {"1:30", "0:45", "True"}, New String() {"1:00", "", "True"}}
            Dim row As DataRow = table.NewRow()
            row("EstimatedHours") = values(0)
            row("ActualHours") = values(1)
            row("AdditionalItem") = values(2)
            table.Rows.Add(row)
        Next
        table.Rows.Add(table.NewRow())
        Dim estimated As String = "0:00"
        Dim actual As String = "0:00"

        Using form As New frmReport
            Dim base As ReportTotal = form.GenerateSummaryTotal(New DataView(table), estimated, actual, "AdditionalItem='False' OR AdditionalItem='' OR AdditionalItem IS NULL")
            Dim additional As ReportTotal = form.GenerateSummaryTotal(New DataView(table), estimated, actual, "AdditionalItem='True'")

            Assert.AreEqual(New String() {"5:0", "1:0", "3:0"}, New String() {base.Estimated, base.Actual, base.Remainder})
            Assert.AreEqual(New String() {"2:30", "0:45", "1:0"}, New String() {additional.Estimated, additional.Actual, additional.Remainder})
            Assert.AreEqual(New String() {"07:30", "01:45"}, New String() {estimated, actual})
        End Using
    End Sub

    <Test()> _
    Public Sub EndDateCountsOnlyWeekdaysFromNineToSix()
        Assert.AreEqual(#6/10/2024 10:00:00 AM#, TimeLineReport.GetEndDateAdjusted(#6/7/2024 5:00:00 PM#, 120))
        Assert.AreEqual(#6/10/2024 6:00:00 PM#, TimeLineReport.GetEndDateAdjusted(#6/10/2024 9:00:00 AM#, 540))
    End Sub

    <Test()> _
    Public Sub ReportSubjectIsTheEmailSubjectOfTheFileAndTheFolder()
        Dim plain As String = Path.GetTempFileName()
        Using form As New frmReport
            Assert.AreEqual("Release Summary Proj", form.GetReportSubjectFromFile(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Reports", "Release Summary.xsl"), "Proj"))
            Assert.AreEqual(" Proj", form.GetReportSubjectFromFile(plain, "Proj"))
        End Using
        File.Delete(plain)
    End Sub

End Class
