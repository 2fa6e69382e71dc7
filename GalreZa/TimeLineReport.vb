' Builds a release timeline in Excel from the Outlook folder that is currently open.
' FillTimeLineDataSet treats each subfolder as a release. It chains each release's start to the
' previous release's end, and derives the end by turning item hours, read through
' GetReleaseEndDate and GetTimeSpan, into working minutes with GetEndDateAdjusted. Generate then
' opens a copy of the ReleaseTimeline.xls template in a visible Excel instance. It writes month
' headers over the span found by GetProjectLimit and draws one column per release, with a yellow
' bar over the weeks the release covers. gOutlookApp must have an active explorer before any of
' this runs.
Imports System.Runtime.InteropServices
Imports Microsoft.Office.Interop
Imports Microsoft.Office.Interop.Excel

Public Class TimeLineReport

    ''' <summary>
    ''' EndDate is an Object so it starts as Nothing; CDate turns that into the earliest Date, which
    ''' lets the first non-null end date of any row replace it.
    ''' </summary>
    Private Structure ProjectLimit
        Public StartDate As Date
        Public EndDate As Object
    End Structure

    ''' <summary>
    ''' dateStart becomes the start of the first release; the workbook is left open and visible for
    ''' the user, and is not saved or closed here.
    ''' </summary>
    Friend Shared Function Generate(ByVal dateStart As Date)
        Try
            Dim timeLineData As TimeLineDataSet = New TimeLineDataSet

            'recupera i dati dalle cartelle di zsSummary
            ' The first release starts from the chosen date, so every end date is projected
            ' forward from it.
            FillTimeLineDataSet(dateStart, timeLineData)

            'open excel
            Dim excelApp As New Excel.Application
            excelApp.Visible = True

            ' load the ROI file into Excel
            Dim curDir As String = AppDomain.CurrentDomain.BaseDirectory()
            Dim strPath As String = System.IO.Path.Combine(curDir, "Reports\ReleaseTimeline.xls")
            ' The template is copied to a fresh temp file and only the copy is opened, so edits
            ' never touch the file under Reports.
            Dim tempFilename As String = System.IO.Path.GetTempFileName
            System.IO.File.Copy(strPath, tempFilename, True)
            excelApp.Workbooks.Open(tempFilename)
            ' get a reference to the workbook and sheet
            Dim wb As Microsoft.Office.Interop.Excel.Workbook = excelApp.Workbooks(1)
            Dim ws As Microsoft.Office.Interop.Excel.Worksheet = CType(wb.Sheets(1), Excel.Worksheet)

            ' Fill the time Line
            Dim limit As ProjectLimit = GetProjectLimit(timeLineData)
            ' DateDiff counts calendar month boundaries: a span from 15 Jan to 2 Mar gives 2, so
            ' the headers are Jan and Feb; a span inside one month gives 0, which is replaced by 1
            ' below so at least one header is written.
            Dim numberOfMonth As Integer = DateDiff(DateInterval.Month, limit.StartDate, CDate(limit.EndDate))

            FillDateHeader(limit.StartDate, IIf(numberOfMonth = 0, 1, numberOfMonth), ws)

            Dim column As Long = 3
            Dim row As Long = 3
            ExcelWrapper.GetRange(column, row, ws).Value = "Timeline Report - " + _
                gOutlookApp.ActiveExplorer.CurrentFolder.Name

            Dim difference As Integer
            Dim startOffset As Long
            Dim endOffset As Long

            ' Releases go in columns from 9 rightward, each starting at row 1: the name goes in
            ' row 1, the description in row 2, and the bar from row 4 plus the week offset.
            column = 9
            row = 1

            Dim r As Microsoft.Office.Interop.Excel.Range

            'tabella sottostante rappresenta le release con le date inizio e fine
            For Each drowRelease As TimeLineDataSet.ReleaseTimeLineRow In timeLineData.ReleaseTimeLine.Rows
                ExcelWrapper.GetRange(column, row, ws).Value = drowRelease.ReleaseName
                row = row + 1

                If Not drowRelease.IsReleaseDescriptionNull Then _
                 ExcelWrapper.GetRange(column, row, ws).Value = drowRelease.ReleaseDescription

                row = row + 2

                ' get the offset of the start
                startOffset = DateDiff(DateInterval.WeekOfYear, limit.StartDate, drowRelease.StartDate)
                endOffset = DateDiff(DateInterval.WeekOfYear, limit.StartDate, drowRelease.EndDate)

                row = row + startOffset

                ' Example: a start offset of 2 and an end offset of 5 put the bar on rows 6, 7 and
                ' 8, with the end date written in row 8; a release that starts and ends in the
                ' same week still gets one cell.
                difference = endOffset - startOffset
                difference = IIf(difference = 0, 1, difference)
                While difference <> 0
                    r = ExcelWrapper.GetRange(column, row, ws)
                    ' ColorIndex 6 in Excel's default palette is yellow.
                    r.Interior.ColorIndex = 6
                    r.Interior.Pattern = Excel.Constants.xlSolid
                    If difference = 1 Then
                        r.Value = "-> " & drowRelease.EndDate.Date
                    End If
                    row = row + 1
                    difference = difference - 1
                End While
                column = column + 1
                row = 1
            Next

            ' The extra increment leaves one empty column between the last release and the Project
            ' Close label.
            column = column + 1
            row = 1
            ExcelWrapper.GetRange(column, row, ws).Value = "Project Close"

            excelApp.Visible = True
        Catch ex As COMException
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' Scans every release row for the latest non-null end date and the earliest start date; a
    ''' StartDate still equal to Nothing means no start has been taken yet, so the first row's start
    ''' seeds it.
    ''' </summary>
    Private Shared Function GetProjectLimit(ByVal dataSet As TimeLineDataSet) As ProjectLimit
        Dim limit As New ProjectLimit

        For Each dataRow As TimeLineDataSet.ReleaseTimeLineRow In dataSet.ReleaseTimeLine.Rows
            If Not dataRow.IsEndDateNull Then
                If CDate(dataRow.EndDate) > CDate(limit.EndDate) Then
                    limit.EndDate = dataRow.EndDate
                End If
            End If
            If limit.StartDate = Nothing OrElse _
                (Not dataRow.IsStartDateNull AndAlso dataRow.StartDate < limit.StartDate) Then
                limit.StartDate = dataRow.StartDate
            End If
        Next

        Return limit
    End Function

    ''' <summary>
    ''' Each subfolder of the current Outlook folder becomes one row, added in the order Outlook
    ''' enumerates the subfolders, so the chaining of start dates below follows that order.
    ''' </summary>
    Private Shared Sub FillTimeLineDataSet(ByVal projectStartDate As Date, ByRef dataSet As TimeLineDataSet)
        Dim releaseEndDate As Date
        ' release Folder
        Dim releaseFolder As Outlook.MAPIFolder = gOutlookApp.ActiveExplorer.CurrentFolder
        ' in release folder: Functional Specs, Change Requests, Version number
        Dim releaseSubFolders As Outlook.Folders = releaseFolder.Folders

        ' Which folder are we cycling through
        Dim releaseSubFolder As Outlook.MAPIFolder
        Dim lastReleaseEndDate As Date = New Date
        Dim isRelease0 As Boolean = True
        For Each releaseSubFolder In releaseSubFolders
            Dim releaseName As String
            Dim releaseDescription As String
            Dim releaseStartDate As Date
            ' hold on to the folder name
            releaseName = releaseSubFolder.Name
            releaseDescription = releaseSubFolder.Description
            ' the release starts on the same day of the end of the previous one
            ' unless is the first release, that starts from the beginning of the project (projectStartDate)

            If isRelease0 Then
                releaseStartDate = projectStartDate
            Else
                releaseStartDate = lastReleaseEndDate
            End If

            ' The end is first reached by adding the hours of the release folder's own items to
            ' its start.
            releaseEndDate = GetReleaseEndDate(releaseSubFolder, releaseStartDate)
            ' get the subfolders, then the zsCompleted folder of this release
            Dim subfolders As Outlook.Folders = releaseSubFolder.Folders
            ' does the zsCompleted folder exist
            If OutlookFolder.FolderExists(subfolders, "zsCompleted") Then
                Dim zsTempCompletedFolder As Outlook.MAPIFolder
                zsTempCompletedFolder = releaseSubFolder.Folders.Item("zsCompleted")
                ' The zsCompleted items are then added on top, starting from the end just
                ' computed, so their hours extend the same release rather than run in parallel.
                releaseEndDate = GetReleaseEndDate(zsTempCompletedFolder, releaseEndDate)
            End If

            dataSet.ReleaseTimeLine.AddReleaseTimeLineRow(releaseName, releaseDescription, releaseStartDate, releaseEndDate)
            lastReleaseEndDate = releaseEndDate
            isRelease0 = False
        Next
    End Sub

    ''' <summary>
    ''' Change request and closed items
    ''' </summary>
    ''' <param name="folder">ZsChangeRequest or zsCompleted folder</param>
    ''' <param name="releaseStartDate">Start of the release</param>
    ''' <returns>release start date plus the working time of the items in the folder</returns>
    Friend Shared Function GetReleaseEndDate(ByRef folder As Outlook.MAPIFolder, ByVal releaseStartDate As Date) As Date
        Dim totalTime As TimeSpan
        Dim outlookItemCount As Integer
        Try
            outlookItemCount = folder.Items.Count
        Catch ex As Exception
            ' When the item count itself cannot be read and COM reports this message, the folder
            ' contributes no time and the start date is returned unchanged.
            If ex.Message() = "The operation failed." Then
                Return releaseStartDate
            Else
                Throw ex
            End If
        End Try
        Dim amountOfTime As TimeSpan

        For i As Integer = 1 To outlookItemCount

            Dim currentOutlookItem As OutlookItem
            Try
                currentOutlookItem = OutlookItem.Create(folder.Items.Item(i))
            Catch ex As COMException
                ' Items that fail to wrap with either of these messages are skipped; any other COM
                ' error propagates.
                If ex.Message = "QueryInterface for interface Microsoft.Office.Interop.Outlook._MailItem failed." Or _
                    ex.Message = "The operation failed." Then
                    Continue For
                Else
                    Throw ex
                End If
            End Try
            ' A Nothing wrapper is skipped and adds no time.
            If currentOutlookItem Is Nothing Then
                Continue For
            End If

            Dim propertyKeyActualHours As String = "ActualHours"
            Dim propertyKeyEstimatedHours As String = "EstimatedHours"
            Try
                If (Not currentOutlookItem.UserProperties.Item(propertyKeyActualHours) Is Nothing) _
                    AndAlso (currentOutlookItem.UserProperties.Item(propertyKeyActualHours).Value <> String.Empty) Then

                    amountOfTime = GetTimeSpan(currentOutlookItem.UserProperties.Item(propertyKeyActualHours).Value)

                ElseIf (Not currentOutlookItem.UserProperties.Item(propertyKeyEstimatedHours) Is Nothing) _
                    AndAlso (currentOutlookItem.UserProperties.Item(propertyKeyEstimatedHours).Value <> String.Empty) Then
                    amountOfTime = GetTimeSpan(currentOutlookItem.UserProperties.Item(propertyKeyEstimatedHours).Value)
                Else
                    amountOfTime = New TimeSpan
                End If
            Catch ex As InvalidStringFormatForTimeSpanException
                ' The item is attached to the exception so the caller can tell which item had a
                ' badly formatted hours value.
                ex.OutlookItem = currentOutlookItem
                Throw ex
            End Try

            totalTime = totalTime.Add(amountOfTime)
        Next

        ' CLng turns TotalMinutes into a whole number before the working-time walk.
        Return (GetEndDateAdjusted(releaseStartDate, CLng(totalTime.TotalMinutes)))

    End Function

    ''' <summary>
    ''' Advances one minute at a time and counts only the minutes that fall on weekdays from 9:00 up
    ''' to 18:00. Example: starting Friday at 17:00 with 120 minutes, 60 are used by 18:00, the
    ''' night and weekend are skipped, and the remaining 60 end at Monday 10:00. Zero or negative
    ''' minutes return startDate unchanged.
    ''' </summary>
    Public Shared Function GetEndDateAdjusted(ByVal startDate As Date, ByVal totalMinutesToAdd As Long) As Date
        Dim currentDate As Date = startDate
        While totalMinutesToAdd > 0
            If (currentDate.DayOfWeek <> DayOfWeek.Saturday) And (currentDate.DayOfWeek <> DayOfWeek.Sunday) Then
                If (currentDate.Hour >= 9) And (currentDate.Hour < 18) Then
                    totalMinutesToAdd = totalMinutesToAdd - 1
                End If
            End If
            currentDate = currentDate.AddMinutes(1)
        End While

        Return currentDate
    End Function

    ''' <summary>
    ''' Expects "h:mm". A value with no colon, like "8", or a non-numeric hours or minutes part raises
    ''' InvalidStringFormatForTimeSpanException. Parts after the second are ignored, and
    ''' TimeSpan carries excess minutes, so "1:90" gives 2 h 30 min.
    ''' </summary>
    Private Shared Function GetTimeSpan(ByVal amountOfTime As String) As TimeSpan
        Dim amounts As String() = amountOfTime.Split(":"c)
        If UBound(amounts) = 0 OrElse Not IsNumeric(amounts(0)) OrElse Not IsNumeric(amounts(1)) Then
            Throw New InvalidStringFormatForTimeSpanException
        End If
        Dim hh As Integer = Integer.Parse(amounts(0))
        Dim mm As Integer = Integer.Parse(amounts(1))
        Return New TimeSpan(hh, mm, 0)
    End Function

    ''' <summary>
    ''' Month labels go in column 7 from row 4, one every four rows, roughly matching the
    ''' one-row-per-week release bars; each cell holds startDate plus n-1 months, shown as mmm-yy.
    ''' </summary>
    Private Shared Sub FillDateHeader(ByVal startDate As Date, ByVal numberOfMonths As Long, ByVal sheet As Excel.Worksheet)
        Dim lngRow As Long = 4
        Dim lngMonth As Long
        Dim lngColumn As Long = 7

        ' Prepare Header
        For lngMonth = 1 To numberOfMonths
            Dim r As Microsoft.Office.Interop.Excel.Range = ExcelWrapper.GetRange(lngColumn, lngRow, sheet)
            r.Value = startDate.AddMonths(CInt(lngMonth - 1))
            r.NumberFormat = "mmm-yy"
            lngRow = lngRow + 4
        Next

    End Sub

End Class
