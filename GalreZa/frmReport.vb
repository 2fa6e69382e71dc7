' Lets the user pick a report from a list built from the Reports folder plus three fixed Excel
' entries, then runs it. Excel entries go to separate report classes. XSL entries are handed, with
' sort, filter and folder settings, to a ReportGenerator run inside a progress dialog, and its
' finished mail item is displayed. GetReleaseSummary gathers Outlook items into an incident table,
' sorts and filters them, sums estimated, actual and remaining hours for base and additional
' items, and transforms the resulting XML with the chosen XSL file into HTML. Time values travel
' as "h:m" strings, and GetTimeSumOrDifference does the arithmetic on them, while Refresh, run on
' load, fills the list and combos that the OK handler reads.
Imports System.Xml
Imports System.Xml.Xsl
Imports Microsoft.Office.Interop

Public Class frmReport

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        _ReportDirectory = System.IO.Path.Combine(System.AppDomain.CurrentDomain.BaseDirectory, "Reports")
    End Sub

    Public Sub FillList()
        ' Rows from the report folder come first. The three Excel rows store an ExcelReportName
        ' value in FileName, which btnOK_Click casts back to choose the report.
        GalreZa.FileList.GetDataSet(_ReportDirectory, ReportList1)
        ReportList1.ReportList.AddReportListRow(ExcelReportName.Excel_Timeline_Report, "Microsoft Excel Timeline Report", ReportType.EXCEL)
        ReportList1.ReportList.AddReportListRow(ExcelReportName.Excel_GraphEmployeeHours_Report, "Microsoft Excel Graph Employee Hours", ReportType.EXCEL)
        ReportList1.ReportList.AddReportListRow(ExcelReportName.Excel_GraphProjectHours_Report, "Microsoft Excel Graph Project Hours", ReportType.EXCEL)

        ReportList1.AcceptChanges()
        ' Mono's bound combo box selects nothing by itself; OK needs a selected report.
        If ReportList.SelectedIndex < 0 Then ReportList.SelectedIndex = 0

    End Sub

    Dim IsCancelled As Boolean = False

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click

        IsCancelled = False

        Dim selectedRow As ReportList.ReportListRow
        ' The combo is data-bound, so its item is a DataRowView whose Row is the typed
        ' ReportListRow. This needs a selection, which FillList ensures by forcing index 0.
        selectedRow = CType(CType(Me.ReportList.SelectedItem, System.Data.DataRowView).Row, ReportList.ReportListRow)

        ' Only the XSL e-mail and Excel types are acted on; a row of any other ReportType does
        ' nothing.
        If selectedRow.ReportType = ReportType.XSL_EMAIL Then

            GenerateReportEmail()

        ElseIf selectedRow.ReportType = ReportType.EXCEL Then

            GenerateExcelReport(CType(selectedRow.FileName, ExcelReportName))

        End If

    End Sub

    Private Sub GenerateExcelReport(ByVal reportName As ExcelReportName)

        Select Case reportName
            Case ExcelReportName.Excel_GraphEmployeeHours_Report

                Dim report As New EmployeeHoursReport
                report.GraphSummary()

            Case ExcelReportName.Excel_Timeline_Report
                Try
                    ' DateSelect is shown modally, and generation runs only when the dialog left a
                    ' date set.
                    Dim dlgDateSelect As New DateSelect
                    dlgDateSelect.ShowDialog()

                    ' For a Date, Nothing is the default value, so this skips generation when no
                    ' date was chosen.
                    If dlgDateSelect.SelectedDate <> Nothing Then

                        TimeLineReport.Generate(dlgDateSelect.SelectedDate)
                    End If
                Catch ieo As InvalidStringFormatForTimeSpanException

                    ' The exception carries the offending Outlook item, so its folder path and
                    ' subject tell the user which item to correct.
                    MessageBox.Show("Invalid time format found on Outlook item " & _
                    ieo.OutlookItem.Parent.FolderPath & "\" & ieo.OutlookItem.Subject & "." & _
                    System.Environment.NewLine & _
                    "The report cannot be generated.", _
                    strProductName & "-Invalid Time Format Found", _
                    MessageBoxButtons.OK, MessageBoxIcon.Warning)

                End Try


            Case ExcelReportName.Excel_GraphProjectHours_Report

                Dim report As New ProjectHoursReport
                report.GraphSummary()

        End Select
    End Sub

    Private Sub GenerateReportEmail()
        ' Generating needs a current folder in the active Outlook explorer; its path goes into the
        ' report subject and is passed to the generator.
        If (gOutlookApp.ActiveExplorer().CurrentFolder Is Nothing) Then
            MessageBox.Show("The current folder is invalid. It may have been moved or deleted.", _
                            "Invalid folder", _
                            MessageBoxButtons.OK, _
                            MessageBoxIcon.Warning)
            Exit Sub
        End If

        Me.Cursor = Cursors.WaitCursor
        Try
            Dim xslPath As String

            ' The first column of the selected row is taken as the XSL file path; an empty value
            ' stops here with a warning.
            xslPath = ReportList.SelectedItem.Row.Item(0).ToString

            'check to see if file selected
            If xslPath = String.Empty Then
                MessageBox.Show("Cannot locate the file you specified", _
                                strProductName & _
                                "-File Not Found", _
                                MessageBoxButtons.OK, _
                                MessageBoxIcon.Warning)
                Exit Sub
            End If

            If gOutlookApp.ActiveExplorer.CurrentFolder Is Nothing Then
                Exit Sub
            End If

            Dim folderPath As String = gOutlookApp.ActiveExplorer.CurrentFolder.FolderPath

            '---------filter
            Dim strFilter As String = String.Empty
            Dim strCustomFilter As String = String.Empty
            If btnFilterBy.Checked Then
                ' Single quotes are doubled so the value stays one literal inside the DataView
                ' filter expression. The text box keeps what the user typed.
                Dim strFilterValue As String = txtFilterValue.Text.Replace("'", "''")
                ' cboFilterBy holds DataColumn objects (see FillComboListWithReportColumnNames),
                ' so DataType and ToString give the column's type and name. Only string columns
                ' get the value quoted.
                If cboFilterBy.SelectedItem.DataType Is GetType(System.String) Then
                    strFilterValue = "'" & strFilterValue & "'"
                End If

                ' On failure the error icon stays on the text box and no report runs; a valid
                ' value clears it.
                If IsFilterValid(strFilterValue, cboFilterBy.SelectedItem.DataType) = False Then
                    FormErrorProvider.SetError(txtFilterValue, "The filter value is invalid.")
                    Exit Sub
                Else
                    FormErrorProvider.SetError(txtFilterValue, "")
                End If

                ' Column, operator and value are joined without spaces. For example, column PNo,
                ' operator = and value 12 give PNo=12, and a string value O'Neil becomes
                ' 'O''Neil'.
                strCustomFilter = _
                cboFilterBy.SelectedItem.ToString & cboComparisonOperator.SelectedItem.ToString & strFilterValue


            End If
            '---------filter

            '-------------------------------------------------------------------------------------------
            Dim strSortBy As String = "PNo ASC"
            '------------------------sort
            If btnSortBy.Checked = True Then
                ' When Sort By is not checked, items are ordered by PNo ascending; otherwise the
                ' sort is the column name and the chosen direction separated by a space.
                strSortBy = cboSortBy.SelectedItem.ToString & " " & cboSortDirection.SelectedItem.ToString
            End If

            Dim RG As ReportGenerator
            RG = New ReportGenerator()
            ' The handler closes this form and shows the mail item once the generator reports it
            ' is finished.
            AddHandler RG.MailCreationCompleted, AddressOf mailCompleted


            Dim progressForm As New CYVETO.Framework.WindowsUI.ProgressForm("Report Generation Status")
            ' The generator receives six values in this order: the use-selection radio button, an
            ' empty filter string, the XSL path, the sort, the custom filter and the folder path.
            Dim progressFormArgs() As Object = New Object(5) {btnUseSelection, strFilter, xslPath, strSortBy, strCustomFilter, folderPath}

            progressForm.ShowExceptionsAndPause = False
            ' ThrowExceptions is set so that an ApplicationException from the run can reach the
            ' Catch below, where it is treated as an empty report.
            progressForm.ThrowExceptions = True
            progressForm.AutoClose = True
            progressForm.CancelEnabled = False

            Try
                progressForm.ShowDialog(RG, progressFormArgs)
            Catch ex As System.ApplicationException
                ' An ApplicationException is taken to mean no data. The user may still open an
                ' empty mail with the report subject, or cancel and leave the form open.
                Dim msgResult As DialogResult = MessageBox.Show("The Report does not contain any data. Display the empty report?", "No Data", MessageBoxButtons.OKCancel, MessageBoxIcon.Information)
                If msgResult = Windows.Forms.DialogResult.Cancel Then
                    Return
                End If

                Dim mi As MailItem = OutlookItem.Create(gOutlookApp.CreateItem(Outlook.OlItemType.olMailItem))
                mi.HTMLBody = strFilter
                mi.BodyFormat = Outlook.OlBodyFormat.olFormatHTML

                ' The subject is the EmailSubject comment from the XSL file followed by the folder
                ' path.
                mi.Subject = GetReportSubjectFromFile(xslPath, folderPath)
                ' The form closes before the mail is shown, the same order mailCompleted uses.
                Me.Close()
                mi.Display()

            End Try

        Catch ex As System.Runtime.InteropServices.COMException
            ' COM errors from Outlook anywhere above are reported here instead of ending the form.
            MessageBox.Show(ex.Message, _
                            strProductName & _
                            " Error", MessageBoxButtons.OK, _
                            MessageBoxIcon.Error)
        Finally
            ' This runs on every exit from the Try, including the early Exit Sub returns, so the
            ' wait cursor is always reset.
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Handler for ReportGenerator.MailCreationCompleted, added in GenerateReportEmail. It closes
    ''' this form, then opens the finished mail.
    ''' </summary>
    Friend Sub mailCompleted(ByVal MailItem As MailItem)
        Me.Close()
        MailItem.Display()
    End Sub

    'grab the subject from the xsl file
    Friend Function GetReportSubjectFromFile(ByVal fullFilePath As String, ByVal ParentName As String)

        ' The whole XSL file is read as plain text; the subject is found by a regex over the raw
        ' text, not by XML parsing.
        Dim objStreamReader As New System.IO.StreamReader(fullFilePath)
        Dim tempString As String = objStreamReader.ReadToEnd
        objStreamReader.Close()

        Dim counter As Integer
        Dim reportSubject As String

        Dim myMatches As System.Text.RegularExpressions.MatchCollection
        Dim myRegExpression As System.Text.RegularExpressions.Regex

        ' Matches a comment of the form <!--<EmailSubject>text</EmailSubject>--> on one line.
        ' Group 1 is the text, captured up to the closing tag by the lookahead.
        myRegExpression = New System.Text.RegularExpressions.Regex("(?:<!--<EmailSubject>)(.*(?=</EmailSubject>-->))", System.Text.RegularExpressions.RegexOptions.IgnorePatternWhitespace)

        myMatches = myRegExpression.Matches(tempString)

        ' When several subject comments exist, the last one wins. With none, reportSubject stays
        ' Nothing and the result is a space followed by ParentName. For example, subject Weekly
        ' Status and folder Projects give "Weekly Status Projects".
        For counter = 0 To myMatches.Count - 1
            reportSubject = myMatches.Item(counter).Groups.Item(1).ToString
        Next

        Return reportSubject & " " & ParentName

    End Function

    'Validate the filter textbox
    Private Function IsFilterValid(ByVal pFilter As String, ByVal pDataType As Type) As Boolean

        ' True/False Handling
        If pDataType Is GetType(Boolean) Then

            ' Boolean filters must be exactly True or False as written, so true in lower case is
            ' rejected.
            If pFilter <> "False" AndAlso pFilter <> "True" Then
                Return False
            Else
                Return True
            End If

            'Integer Handling
        ElseIf pDataType Is GetType(Integer) Then

            ' Only unsigned digit strings pass, so 42 is valid while -5, 4.2 and an empty value
            ' are not.
            If Not System.Text.RegularExpressions.Regex.IsMatch(pFilter, "^[0-9]+$") OrElse System.Text.RegularExpressions.Regex.IsMatch(pFilter, "^[^0-9]$", System.Text.RegularExpressions.RegexOptions.IgnorePatternWhitespace) Then
                Return False
            Else
                Return True
            End If

            'String Handling
        ElseIf pDataType Is GetType(String) Then
            ' Strings were already quoted and escaped by the caller, so any text is accepted.
            Return True

        Else
            ' Any other column type shows this message, and the function returns its default,
            ' False, so the caller treats the filter as invalid.
            MessageBox.Show("Unhandled Data Type", "Unhandled Data Type in Logic", MessageBoxButtons.OK)
        End If
    End Function

    Public Overloads Function GetReleaseSummary(ByVal pFolder As Outlook.MAPIFolder, ByVal pXSLTPath As String, ByVal pSortBy As String, ByVal pFilterBy As String) As String
        ' Passing no selection makes the main overload read the folder's own items and its
        ' zsCompleted subfolder.
        Return GetReleaseSummary(pFolder, Nothing, pXSLTPath, pSortBy, pFilterBy)
    End Function

    ''' <summary>
    ''' Builds an HTML report in these steps: gather incident rows, sort and filter them, total base
    ''' and additional hours, wrap everything in versioned XML with per-incident running totals, and
    ''' transform it with the XSL file. It returns String.Empty when no items were gathered and
    ''' Nothing when the XSL file fails to load.
    ''' </summary>
    Public Overloads Function GetReleaseSummary(ByVal pFolder As Outlook.MAPIFolder, ByVal pSelection As Outlook.Selection, _
                                                ByVal pXSLTPath As String, ByVal pSortBy As String, _
                                                ByVal pFilterBy As String) As String

        Dim grandTotal As ReportTotal

        Dim pApp As Outlook.Application = gOutlookApp

        Dim m As MailItem = OutlookItem.Create(pApp.CreateItem(Outlook.OlItemType.olMailItem))

        Dim Cnt As Long
        Dim strTotalEstimatedTime As String = "0:00"
        Dim strTotalActualTime As String = "0:00"

        Dim dtIncidents As DataTable = basCYVETOUtils.CreateIncidentSummaryTable()

        Dim completedFolder As Outlook.MAPIFolder
        Try
            ' A folder without a zsCompleted subfolder raises a COMException, which leaves
            ' completedFolder Nothing, so only the main folder's items are read.
            completedFolder = pFolder.Folders.Item("zsCompleted")
        Catch ex As System.Runtime.InteropServices.COMException
            'do nothing
        End Try


        Dim realIncidents As DataView


        ' A selection replaces folder reading entirely; the zsCompleted subfolder is added only
        ' when whole folders are read.
        If pSelection Is Nothing Then
            realIncidents = basCYVETOUtils.AddOutlookItemsToDataView(dtIncidents, pFolder.Items)
            If Not completedFolder Is Nothing Then
                realIncidents = basCYVETOUtils.AddOutlookItemsToDataView(dtIncidents, completedFolder.Items)
            End If
        Else
            realIncidents = basCYVETOUtils.AddOutlookItemsToDataView(dtIncidents, pSelection)
        End If

        '-----------------------------------------------------------------------------------------
        ' Data Extract
        '-----------------------------------------------------------------------------------------
        If realIncidents.Count = 0 Then
            ' This check runs on the gathered rows before filtering, so a filter that matches
            ' nothing still produces a report with zero totals.
            Return String.Empty
        End If

        Dim realIncidentsTables As DataTable = basCYVETOUtils.CreateIncidentSummaryTable()

        ' Both values come from the form, for example sort PNo ASC and filter PNo=12. An empty
        ' filter string keeps all rows.
        realIncidents.Sort = pSortBy

        realIncidents.RowFilter = pFilterBy

        ' The filtered, sorted rows are copied out before the totals run. GenerateSummaryTotal
        ' replaces the view's RowFilter, so the totals run on a view of the copy, and they and the
        ' incident table in the XML keep the user's filter and sort order.
        For Cnt = 0 To realIncidents.Count - 1
            realIncidentsTables.ImportRow(realIncidents.Item(Cnt).Row)
        Next

        ' From here on, dtIncidents is the filtered, sorted copy, and that copy is the table put
        ' into the XML.
        dtIncidents = realIncidentsTables

        '------------------------------------------------------------------------------------------------
        'Get Data 
        '------------------------------------------------------------------------------------------------
        Dim ofFolder As New OutlookFolder(pFolder)
        Dim strFolderURL As String
        strFolderURL = ofFolder.GetFolderURL()
        ofFolder = Nothing

        Dim BaseTotal As ReportTotal
        Dim AdditionalTotal As ReportTotal
        ' Base rows are those whose AdditionalItem is False, empty or null, so untagged items
        ' count as base. Both calls add into the same two ByRef strings, so after the second call
        ' they hold the grand estimated and actual totals; for example, base 4:00 and additional
        ' 1:30 give 5:30.
        BaseTotal = GenerateSummaryTotal(New DataView(dtIncidents), strTotalEstimatedTime, strTotalActualTime, _
                                         "AdditionalItem='False' OR AdditionalItem='' OR AdditionalItem IS NULL")
        AdditionalTotal = GenerateSummaryTotal(New DataView(dtIncidents), strTotalEstimatedTime, strTotalActualTime, _
                                               "AdditionalItem='True'")

        grandTotal.Estimated = basCYVETOUtils.PadMinutesWithZero(strTotalEstimatedTime)
        grandTotal.Actual = basCYVETOUtils.PadMinutesWithZero(strTotalActualTime)
        ' The grand remainder is built here from the two remainders, because GenerateSummaryTotal
        ' accumulates only estimated and actual time into its ByRef totals.
        grandTotal.Remainder = basCYVETOUtils.PadMinutesWithZero(GetTimeSumOrDifference(BaseTotal.Remainder, AdditionalTotal.Remainder, SumOrDifference.Sum))


        '------------------------------------------------------------------------------------------------
        'Create DataTable of Global Variables
        '------------------------------------------------------------------------------------------------
        Dim xmlDataSet As New DataSet("IncidentSummary")

        Dim BaseTotals As DataTable
        Dim AdditionalTotals As DataTable
        Dim Totals As DataTable

        ' Each total becomes a one-row table named BasicTotal, AdditionalTotal or GrandTotal, and
        ' those names become its element names in the data set's XML beside the Incident rows.
        BaseTotals = GenerateTotalTable("BasicTotal", BaseTotal.Estimated, BaseTotal.Actual, BaseTotal.Remainder)
        AdditionalTotals = GenerateTotalTable("AdditionalTotal", AdditionalTotal.Estimated, AdditionalTotal.Actual, AdditionalTotal.Remainder)
        Totals = GenerateTotalTable("GrandTotal", grandTotal.Estimated, grandTotal.Actual, grandTotal.Remainder)

        xmlDataSet.Tables.Add(BaseTotals)
        xmlDataSet.Tables.Add(AdditionalTotals)
        xmlDataSet.Tables.Add(Totals)
        xmlDataSet.Tables.Add(dtIncidents)


        '------------------------------------------------------------------------------------------------
        'Add version to XML doc
        '------------------------------------------------------------------------------------------------
        Dim xmlDoc As System.Xml.XmlDataDocument = XMLUtility.AddVersionInfoToXMLDocument(xmlDataSet, pFolder.Name, strFolderURL)
        '------------------------------------------------------------------------------------------------

        Dim xIncidents As XmlNodeList = xmlDoc.DocumentElement.SelectNodes("Incident")
        Dim incidentElement As XmlElement

        Dim tsTotal As New TimeSpan()

        Dim tsAdditional As New TimeSpan()

        ' Each incident with an estimate gets an AccruedTime child holding the running total of
        ' estimates in document order, kept separately for base and additional items.
        ' TimeSpan.ToString gives hh:mm:ss: base estimates 2:00 and 1:30 give 02:00:00 then
        ' 03:30:00, and totals past a day read like 1.02:00:00.
        For Each incidentElement In xIncidents
            If (Not incidentElement.SelectSingleNode("EstimatedHours") Is Nothing _
                AndAlso incidentElement.SelectSingleNode("EstimatedHours").InnerText.Length <> 0) Then
                Dim tsValue As New TimeSpan()
                Try
                    ' Hours and minutes are read as GetTimeSumOrDifference reads them, so estimates
                    ' of 24 hours or more count. A non-numeric part lands in the empty Catch, and that
                    ' incident gets no AccruedTime element.
                    tsValue = New TimeSpan(CInt(basCYVETOUtils.SplitTotalTime(incidentElement.SelectSingleNode("EstimatedHours").InnerText, basCYVETOUtils.HoursOrMinutes.Hours)), _
                                           CInt(basCYVETOUtils.SplitTotalTime(incidentElement.SelectSingleNode("EstimatedHours").InnerText, basCYVETOUtils.HoursOrMinutes.Minutes)), 0)

                    ' An incident with no AdditionalItem element throws here and lands in the
                    ' Catch, so it gets no AccruedTime.
                    If (incidentElement.SelectSingleNode("AdditionalItem").InnerText = "True") Then
                        tsAdditional = tsAdditional.Add(tsValue)
                        incidentElement.AppendChild(xmlDoc.CreateElement("AccruedTime")).InnerText = tsAdditional.ToString()
                    Else
                        tsTotal = tsTotal.Add(tsValue)
                        incidentElement.AppendChild(xmlDoc.CreateElement("AccruedTime")).InnerText = tsTotal.ToString()
                    End If

                Catch
                    ' Do nothing...
                End Try
            End If
        Next

        '------------------------------------------------------------------------------------------------
        'Transform
        '------------------------------------------------------------------------------------------------
        'Xml Transform
        Dim transform As New XslTransform()

        Try
            ' A malformed XSL file is reported, and the function exits returning Nothing instead
            ' of a report.
            transform.Load(pXSLTPath)
        Catch ex As XmlException
            MessageBox.Show("The XSL file is invalid. The following error ocurred when compiling your XSLT file: " & System.Environment.NewLine & ex.Message, "Invalid XSL file", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Function
        End Try


        ' Before the transform writes HTML into this StringWriter, the XML is also saved to
        ' Report.xml beside the assembly, replacing that file on every run.
        Dim sw As New System.IO.StringWriter()

        'Save to a file for use in the Reports Master
        xmlDoc.Save(System.IO.Path.Combine(System.AppDomain.CurrentDomain.BaseDirectory, "Report.xml"))

        'Apply the xsl
        transform.Transform(xmlDoc.CreateNavigator(), _
                                           New XsltArgumentList(), _
                                           sw, _
                                           Nothing)
        Return sw.ToString


    End Function

    ''' <summary>
    ''' Builds a one-row table with three string columns named by pTableName, and each value passes
    ''' through PadMinutesWithZero before it is stored.
    ''' </summary>
    Public Function GenerateTotalTable(ByVal pTableName As String, _
                                                ByVal pEstimated As String, _
                                                ByVal pActual As String, _
                                                ByVal pRemainder As String) As DataTable
        Dim dtGrandTotal As New DataTable(pTableName)
        Dim dcEstimated As New DataColumn("Estimated", GetType(System.String))
        dtGrandTotal.Columns.Add(dcEstimated)

        Dim dcActual As New DataColumn("Actual", GetType(System.String))
        dtGrandTotal.Columns.Add(dcActual)

        Dim dcRemainder As New DataColumn("Remainder", GetType(System.String))
        dtGrandTotal.Columns.Add(dcRemainder)

        Dim drTotal As DataRow
        drTotal = dtGrandTotal.NewRow()
        drTotal(dcEstimated) = basCYVETOUtils.PadMinutesWithZero(pEstimated)
        drTotal(dcActual) = basCYVETOUtils.PadMinutesWithZero(pActual)
        drTotal(dcRemainder) = basCYVETOUtils.PadMinutesWithZero(pRemainder)
        dtGrandTotal.Rows.Add(drTotal)

        Return dtGrandTotal

    End Function

    ''' <summary>
    ''' Sums the rows of pDataView that pass pFilter and returns their estimated, actual and
    ''' remaining totals, while also adding the estimated and actual sums into the caller's ByRef
    ''' totals. Setting RowFilter replaces any filter the view already had, which is why callers
    ''' pass a fresh view.
    ''' </summary>
    Public Function GenerateSummaryTotal(ByVal pDataView As DataView, ByRef pTotalEstimatedTime As String, _
                                         ByRef pTotalActualTime As String, ByVal pFilter As String) As ReportTotal
        'pTotalEstimatedTime = Total Time Global Variable for the Report
        'pTotalActualTime = Total Time Spent Working for the Report
        Dim strEstimatedTime As String
        Dim strActualTimeSpent As String
        Dim strRemainingTime As String

        Dim intCnt As Integer
        Dim strRowTotalEstimatedTime As String = "0:00"
        Dim strRowTotalActualTime As String = "0:00"
        Dim strRowTotalRemainder As String = "0:00"

        pDataView.RowFilter = pFilter

        For intCnt = 0 To pDataView.Count - 1
            strEstimatedTime = pDataView.Item(intCnt).Item("EstimatedHours").ToString
            strActualTimeSpent = pDataView.Item(intCnt).Item("ActualHours").ToString

            ' Only rows with no actual hours add their estimate to the remainder. For example,
            ' rows (2:00 est, 1:00 act) then (3:00 est, no act) give a remainder of 3:0.
            If strActualTimeSpent = String.Empty Then
                strRowTotalRemainder = GetTimeSumOrDifference(strRowTotalRemainder, strEstimatedTime, SumOrDifference.Sum)
            End If

            ' Every filtered row adds to both sums. For example, rows with estimates 2:00 and 3:00
            ' give an estimated total of 5:0.
            strRowTotalEstimatedTime = GetTimeSumOrDifference(strRowTotalEstimatedTime, strEstimatedTime, SumOrDifference.Sum)
            strRowTotalActualTime = GetTimeSumOrDifference(strRowTotalActualTime, strActualTimeSpent, SumOrDifference.Sum)

        Next

        ' The ByRef running totals are padded here, but the returned ReportTotal keeps the
        ' unpadded row sums.
        pTotalEstimatedTime = basCYVETOUtils.PadMinutesWithZero(GetTimeSumOrDifference(pTotalEstimatedTime, strRowTotalEstimatedTime, SumOrDifference.Sum))
        pTotalActualTime = basCYVETOUtils.PadMinutesWithZero(GetTimeSumOrDifference(pTotalActualTime, strRowTotalActualTime, SumOrDifference.Sum))

        Dim ReportTotal As ReportTotal
        ReportTotal.Estimated = strRowTotalEstimatedTime
        ReportTotal.Actual = strRowTotalActualTime
        ReportTotal.Remainder = strRowTotalRemainder

        Return ReportTotal

    End Function

    ''' <summary>
    ''' Wraps the value in HTML strike tags when a completion date is present; an empty date returns
    ''' the value unchanged.
    ''' </summary>
    Public Function StrikeThroughIfCompleted(ByVal pValue As String, ByVal pDateCompleted As String) As String

        If pDateCompleted = "" Then
            Return pValue
        Else
            Return "<strike>" & pValue & "</strike>"
        End If

    End Function

    Public Enum SumOrDifference
        Sum = 0
        Difference = 1
    End Enum

    ''' <summary>
    ''' Adds or subtracts two h:m strings through TimeSpan and returns h:m with unpadded minutes.
    ''' For example, 2:30 plus 1:45 gives 4:15, and 1:00 plus 0:05 gives 1:5. Hours are not wrapped
    ''' into days, so 20:00 plus 6:00 gives 26:0.
    ''' </summary>
    Public Shared Function GetTimeSumOrDifference(ByVal pTimeTotal As String, ByVal pTimeItem As String, ByVal pSumOrDifference As SumOrDifference) As String
        'Declare variables
        Dim sngMinutesTotal As Double
        Dim sngMinutesItem As Double
        Dim sngHoursTotal As Double
        Dim sngHoursItem As Double
        ' Difference subtracts two Dates built from today's midnight plus each span, which gives
        ' the same span as subtracting the spans directly.
        Dim dtmDate As Date = Date.Today
        Dim dtmHoursTotal As Date
        Dim dtmHoursItem As Date
        Dim spnHoursTotal As TimeSpan
        Dim spnHoursItem As TimeSpan
        Dim spnTotal As TimeSpan
        Dim strHours As String

        'Get minutes
        sngMinutesTotal = CInt(basCYVETOUtils.SplitTotalTime(pTimeTotal, basCYVETOUtils.HoursOrMinutes.Minutes))
        sngMinutesItem = CInt(basCYVETOUtils.SplitTotalTime(pTimeItem, basCYVETOUtils.HoursOrMinutes.Minutes))

        'Get hours
        sngHoursTotal = CInt(basCYVETOUtils.SplitTotalTime(pTimeTotal, basCYVETOUtils.HoursOrMinutes.Hours))
        sngHoursItem = CInt(basCYVETOUtils.SplitTotalTime(pTimeItem, basCYVETOUtils.HoursOrMinutes.Hours))

        'Generate maths
        spnHoursTotal = New TimeSpan(CInt(sngHoursTotal), CInt(sngMinutesTotal), 0)
        spnHoursItem = New TimeSpan(CInt(sngHoursItem), CInt(sngMinutesItem), 0)
        dtmHoursTotal = dtmDate.Add(spnHoursTotal)
        dtmHoursItem = dtmDate.Add(spnHoursItem)

        ' Any value other than Sum or Difference shows an error and continues with a zero span.
        If pSumOrDifference = SumOrDifference.Sum Then
            spnTotal = spnHoursTotal.Add(spnHoursItem)
        ElseIf pSumOrDifference = SumOrDifference.Difference Then
            spnTotal = dtmHoursTotal.Subtract(dtmHoursItem)
        Else
            MessageBox.Show("Logic Error")
        End If

        'Get hours and minutes from spnTotal
        If spnTotal.TotalHours < 0 Then
            sngHoursTotal = Math.Ceiling(spnTotal.TotalHours)

            If sngHoursTotal = 0 Then
                strHours = "-"
            End If
        Else
            sngHoursTotal = Math.Floor(spnTotal.TotalHours)

        End If
        ' Minutes are the part within the hour, at most 59 in size, and Math.Abs drops their sign
        ' because the hours or the prefix already carry it.
        sngMinutesTotal = spnTotal.Minutes

        GetTimeSumOrDifference = strHours & sngHoursTotal & ":" & Math.Abs(sngMinutesTotal)

    End Function

    Private Sub frmReport_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Loading runs the overridden Refresh, which fills the report list and both column combos.
        Refresh()
    End Sub

    Private Sub FillColumnCombos()


        ' Both combos list the incident table's DataColumn objects, so GenerateReportEmail can
        ' read a column's name and type from the selected item.
        FillComboListWithReportColumnNames(cboSortBy)
        FillComboListWithReportColumnNames(cboFilterBy)


        ' The first direction and operator are preselected so the sort and filter strings are
        ' never built from an empty selection.
        cboSortDirection.SelectedIndex = 0
        cboComparisonOperator.SelectedIndex = 0

    End Sub


    ''' <summary>
    ''' Fills the combo with the columns of a fresh incident summary table, and selects the first
    ''' one when any exist.
    ''' </summary>
    Public Function FillComboListWithReportColumnNames(ByVal pControl As ComboBox) As DataSet
        Dim dsReportColumnNames As DataSet

        Dim dtIncidents As DataTable = basCYVETOUtils.CreateIncidentSummaryTable()

        Dim dcTemp As DataColumn
        With pControl.Items
            .Clear()
            For Each dcTemp In dtIncidents.Columns
                .Add(dcTemp)
            Next
        End With
        ' set the selected index
        If pControl.Items.Count > 0 Then
            pControl.SelectedIndex = 0
        End If

        Return dsReportColumnNames
    End Function

    Private _ReportDirectory As String

    Private Sub btnCustomise_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCustomise.Click
        ' Opens the reports folder in the shell; after files are added there, Refresh lists them.
        System.Diagnostics.Process.Start(_ReportDirectory)
    End Sub

    Private Sub mnuRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            Cursor.Current = Cursors.WaitCursor

            Refresh()

        Finally
            Cursor.Current = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Besides repainting, this reloads the report list and column combos, then sets which filter
    ''' and sort controls are enabled from the current radio buttons.
    ''' </summary>
    Public Overrides Sub Refresh()
        MyBase.Refresh()

        FillList()

        FillColumnCombos()

        EnableFilterByControls()

        EnableSortByControls()

    End Sub

    Private Sub mnuClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub

    Private Sub mnuOptions_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        ' Theming is enabled only while the options dialog is open, and the scope is disposed once
        ' the dialog closes.
        Dim enableTheming As New EnableThemingInScope(True)
        Dim objOptions As New FrmOptions
        objOptions.CreateControl()
        objOptions.ShowDialog()
        enableTheming.Dispose()
    End Sub

    Private Sub mnuKB_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        System.Diagnostics.Process.Start("http://www.vendor.example/kb/")
    End Sub

    Private Sub mnuAbout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Builds the about box from the product's global settings; strVersion must convert to
        ' Double.
        Dim objReg As _
            New CYVETO.Registration2003.Registration(enmTypeOfUses, _
                                                  intNoOfTrialUses, _
                                                  strProductName, _
                                                  CDbl(strVersion), _
                                                  strDescription, _
                                                  strDocoLink, _
                                                  strCYVETOProductsLink)
        objReg.ShowAbout()
    End Sub

    'Filter Code
    Private Sub EnableFilterByControls()
        ' The filter controls are usable only while Filter By is checked, so the no-filter and
        ' use-selection choices both disable them.
        If btnFilterBy.Checked = True Then
            txtFilterValue.Enabled = True
            cboFilterBy.Enabled = True
            cboComparisonOperator.Enabled = True
        Else
            txtFilterValue.Enabled = False
            cboFilterBy.Enabled = False
            cboComparisonOperator.Enabled = False
        End If
    End Sub

    Private Sub EnableSortByControls()
        ' The sort column and direction are usable only while Sort By is checked.
        If btnSortBy.Checked = True Then
            cboSortBy.Enabled = True
            cboSortDirection.Enabled = True
        Else
            cboSortBy.Enabled = False
            cboSortDirection.Enabled = False
        End If
    End Sub

    Private Sub btnUseSelection_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUseSelection.CheckedChanged
        ' All three filter radio buttons route to the same method, so switching between them keeps
        ' the enabled state in step.
        EnableFilterByControls()
    End Sub

    Private Sub btnNoFilter_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNoFilter.CheckedChanged
        EnableFilterByControls()
    End Sub

    Private Sub btnFilterBy_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFilterBy.CheckedChanged
        EnableFilterByControls()
    End Sub

    'Sort Code
    Private Sub btnSortBy_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSortBy.CheckedChanged
        EnableSortByControls()
    End Sub

    Private Sub btnNoSorting_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNoSorting.CheckedChanged
        EnableSortByControls()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim report As New ProjectHoursReport
        report.GraphSummary()
    End Sub

    Private Sub ReportList_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs)
        ' The reminder tooltip text is set again each time the mouse enters the list.
        ToolTip1.SetToolTip(Me.ReportList, "Remember:" & ControlChars.CrLf & "1. If you are working on a new release, do not send a pre-release before sending a debrief" & ControlChars.CrLf & "2. Do not send a Debrief unless you have sent a pre-release first")
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub
End Class
