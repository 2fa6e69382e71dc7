Imports Microsoft.Win32
Imports System.Runtime.InteropServices
Imports System.Web.HttpUtility
Imports System.IO
Imports Microsoft.Office.Interop.Outlook

Module basCYVETOUtils

    ''' <summary>
    ''' These values are used as array indexes in SplitTotalTime and must stay 0 and 1.
    ''' </summary>
    Public Enum HoursOrMinutes
        Hours = 0
        Minutes = 1
    End Enum

    Public Enum IncidentPROReportType
        MorningGoals = 0
        ReleaseSummary = 1
    End Enum


#Region "Constants"

    Public Const PR_EMS_AB_HOME_MTA As Integer = &H8007011E
    Public Const CdoPR_WEB_URL As Integer = &H6707001E
    ''' <summary>
    ''' This fills an empty hour or minute part when building an hh:mm value.
    ''' </summary>
    Private Const ZERO_HOURS_OR_MINUTES As String = "00" ' HH:mm

#End Region

    ''' <summary>
    ''' When pGetValue is True, the object must expose a Value member, which is read late-bound.
    ''' Nothing always gives an empty string.
    ''' </summary>
    Public Function NullToString(ByVal pObject As Object, ByVal pGetValue As Boolean) As String
        ' Replace any null values with string.empty (blank)
        If pObject Is Nothing Then
            Return String.Empty
        Else
            If pGetValue Then
                Return CType(pObject.Value, String)
            Else
                Return pObject.ToString
            End If
        End If
    End Function

    Public Function JoinTotalTime(ByVal pHours As String, ByVal pMinutes As String) As String
        ' Responsible for taking two time fragments and creating a hh:mm value
        ' If both hours and minutes are empty, then return Nothing

        If (pHours.ToString() <> String.Empty) Or (pMinutes.ToString() <> String.Empty) Then

            Dim strHours As String
            ' Hours become "00" only when minutes are given. For example, ("", "30") gives
            ' "00:30", ("3", "") gives "03:00" and ("7", "5") gives "07:05".
            If (pHours = String.Empty And pMinutes <> String.Empty) Then
                strHours = ZERO_HOURS_OR_MINUTES
            Else : strHours = pHours
            End If

            Dim strMinutes As String
            If (pMinutes = "") Then
                strMinutes = ZERO_HOURS_OR_MINUTES
            Else : strMinutes = pMinutes
            End If

            ' PadLeft only widens and never truncates, so hours of "125" stay as "125:00".
            Return strHours.PadLeft(2, "0"c) & ":" & strMinutes.PadLeft(2, "0"c)

        Else : Return Nothing
        End If
    End Function

    Public Function SplitTotalTime(ByVal TotalTime As String, ByVal HoursOrMinutes As HoursOrMinutes)
        ' Responsible for SPLITTING a hh:mm time string and returning the selected portion, either hours or minutes

        If TotalTime <> "" And TotalTime.IndexOf(":") > 0 Then
            ' The enum value is used directly as the array index, so Hours picks part 0 and
            ' Minutes part 1. For example, "07:30" with Minutes returns "30". A leading colon such
            ' as ":30" fails the IndexOf > 0 test and returns Nothing.
            Return Split(TotalTime, ":")(HoursOrMinutes)
            ' Returns the correctly selected substring
        Else : Return Nothing
        End If
    End Function

    ''' <summary>
    ''' Column names here must match the names filled in AddOutlookItemsToDataView. Only PNo is
    ''' numeric, for sorting.
    ''' </summary>
    Public Function CreateIncidentSummaryTable() As DataTable
        ' Use the ADO.NET DataTable to create the table structure

        Dim dtb As New DataTable("Incident")
        ' Create the table that holds the Incident info
        Dim dcn As DataColumn
        ' Create the column objects we need
        dcn = New DataColumn
        ' Setup the column definition
        With dcn
            .ColumnName = "IncidentID"
            .DataType = GetType(System.String)
        End With
        ' Add the column to the table
        dtb.Columns.Add(dcn)

        dcn = New DataColumn
        ' Setup the column definition
        With dcn
            .ColumnName = "Subject"
            .DataType = GetType(System.String)
        End With
        ' Add the column to the table
        dtb.Columns.Add(dcn)

        dcn = New DataColumn
        ' Setup the column definition
        With dcn
            .ColumnName = "PNo"
            .DataType = GetType(System.Int32)
        End With
        ' Add the column to the table
        dtb.Columns.Add(dcn)

        dcn = New DataColumn
        ' Setup the column definition
        With dcn
            .ColumnName = "Important"
            .DataType = GetType(System.String)
        End With
        ' Add the column to the table
        dtb.Columns.Add(dcn)

        dcn = New DataColumn
        ' Setup the column definition
        With dcn
            .ColumnName = "EstimatedHours"
            .DataType = GetType(System.String)
        End With
        ' Add the column to the table
        dtb.Columns.Add(dcn)

        dcn = New DataColumn
        ' Setup the column definition
        With dcn
            .ColumnName = "From"
            .DataType = GetType(System.String)
        End With
        ' Add the column to the table
        dtb.Columns.Add(dcn)

        dcn = New DataColumn
        ' Setup the column definition
        With dcn
            .ColumnName = "ActualHours"
            .DataType = GetType(System.String)
        End With
        ' Add the column to the table
        dtb.Columns.Add(dcn)

        dcn = New DataColumn
        ' Setup the column definition
        With dcn
            .ColumnName = "DateCompleted"
            .DataType = GetType(System.String)
        End With
        ' Add the column to the table
        dtb.Columns.Add(dcn)

        dcn = New DataColumn
        ' Setup the column definition
        With dcn
            .ColumnName = "AdditionalItem"
            .DataType = GetType(System.String)
        End With
        ' Add the column to the table
        dtb.Columns.Add(dcn)

        dcn = New DataColumn
        ' Setup the column definition
        With dcn
            .ColumnName = "URL"
            .DataType = GetType(System.String)
        End With
        ' Add the column to the table
        dtb.Columns.Add(dcn)

        dcn = New DataColumn
        ' Setup the column definition
        With dcn
            .ColumnName = "AllocatedTo"
            .DataType = GetType(System.String)
        End With
        ' Add the column to the table
        dtb.Columns.Add(dcn)

        dcn = New DataColumn
        ' Setup the column definition
        With dcn
            .ColumnName = "DateRequired"
            .DataType = GetType(System.String)
        End With
        ' Add the column to the table
        dtb.Columns.Add(dcn)

        dcn = New DataColumn
        ' Setup the column definition
        With dcn
            .ColumnName = "Status"
            .DataType = GetType(System.String)
        End With
        ' Add the column to the table
        dtb.Columns.Add(dcn)

        dcn = New DataColumn
        ' Setup the column definition
        With dcn
            .ColumnName = "DateSent"
            .DataType = GetType(System.String)
        End With
        ' Add the column to the table
        dtb.Columns.Add(dcn)

        Return dtb

    End Function

    ''' <summary>
    ''' Rows are appended to pDataTable, which is not cleared first, and the returned view is sorted
    ''' over that same table.
    ''' </summary>
    Public Function AddOutlookItemsToDataView(ByVal pDataTable As DataTable, ByVal pItems As Object) As DataView

        Dim newRow As DataRow
        Dim strAllocatedTo As String
        Dim intEvery As Integer
        Dim strFrom As String

        Dim currentItem As OutlookItem

        ' Outlook collections are 1-based. Items that are not MailItem or PostItem are skipped and
        ' get no row.
        For intEvery = 1 To pItems.Count
            ' Loop that runs throught the Outlook items in the folder
            If TypeOf pItems.item(intEvery) Is Microsoft.Office.Interop.Outlook.MailItem Or TypeOf pItems.item(intEvery) Is Microsoft.Office.Interop.Outlook.PostItem Then
                Dim strAssignedBy As String

                If pItems.item(intEvery).UserProperties("AllocatedTo") Is Nothing Then
                    strAllocatedTo = ""
                    strAssignedBy = ""
                Else
                    ' Spaces are stripped from this value only; the AllocatedTo column below takes
                    ' the property value as stored.
                    strAllocatedTo = Replace(pItems.item(intEvery).UserProperties("AllocatedTo").Value, " ", "")
                    strAssignedBy = Environment.UserName
                End If

                newRow = pDataTable.NewRow
                ' Fill each row with fields from the Outlook item (above)
                newRow("Subject") = pItems.Item(intEvery).Subject
                If pItems.Item(intEvery).UserProperties("PNo") Is Nothing Then
                    ' An item with no PNo property gets priority 1.
                    newRow("PNo") = 1
                Else
                    ' This is outside the Try below, so a value CInt cannot convert throws out of
                    ' this function.
                    newRow("PNo") = CInt(pItems.Item(intEvery).UserProperties("PNo").Value)
                End If


                ' High importance is marked with "!" and every other level is left blank.
                If pItems.Item(intEvery).Importance = Microsoft.Office.Interop.Outlook.OlImportance.olImportanceHigh Then
                    newRow("Important") = "!"
                Else
                    newRow("Important") = ""
                End If

                If Not (pItems.Item(intEvery).UserProperties("EstimatedHours") Is Nothing) Then
                    If pItems.Item(intEvery).UserProperties("EstimatedHours").Value.ToString <> "" Then
                        ' A stored time such as "7:5" is normalised to "07:05" before display.
                        newRow("EstimatedHours") = PadMinutesWithZero(pItems.Item(intEvery).UserProperties("EstimatedHours").Value)
                    Else
                        newRow("EstimatedHours") = String.Empty
                    End If
                Else
                    newRow("EstimatedHours") = String.Empty
                End If

                If Not (pItems.Item(intEvery).UserProperties("ActualHours") Is Nothing) Then
                    If pItems.Item(intEvery).UserProperties("ActualHours").Value.ToString <> "" Then
                        newRow("ActualHours") = PadMinutesWithZero(pItems.Item(intEvery).UserProperties("ActualHours").Value)
                    Else
                        newRow("ActualHours") = String.Empty
                    End If
                Else
                    newRow("ActualHours") = String.Empty
                End If

                If Not (pItems.Item(intEvery).UserProperties("DateCompleted") Is Nothing) Then
                    If Trim(pItems.Item(intEvery).UserProperties("DateCompleted").value) <> String.Empty Then
                        ' Outlook stores an unset date as 1/1/4501, so that value is shown as a
                        ' blank date rather than as a real date.
                        If pItems.Item(intEvery).UserProperties("DateCompleted").Value <> OutlookDateNone Then
                            newRow("DateCompleted") = pItems.Item(intEvery).UserProperties("DateCompleted").Value.ToString
                        Else
                            newRow("DateCompleted") = ""
                        End If
                    Else
                        newRow("DateCompleted") = ""
                    End If
                Else
                    newRow("DateCompleted") = ""
                End If

                If pItems.Item(intEvery).UserProperties("AdditionalItem") Is Nothing Then
                    newRow("AdditionalItem") = ""
                Else
                    newRow("AdditionalItem") = pItems.Item(intEvery).UserProperties("AdditionalItem").Value.ToString
                End If

                ' The item is wrapped once here and the remaining fields are read through the
                ' wrapper. The Is Nothing checks still go to the raw item.
                currentItem = OutlookItem.Create(pItems.item(intEvery))

                If currentItem.SenderName <> "" Then
                    strFrom = currentItem.SenderName
                Else
                    strFrom = ""
                End If

                If strFrom Is Nothing Then
                    newRow("From") = ""
                Else
                    newRow("From") = strFrom
                End If

                ' Everything from here to Rows.Add is inside the Try, so a COMException on any of
                ' these fields drops the whole row for this item. The message then shows and the
                ' loop goes on to the next item, so one message can appear per failing item.
                Try
                    newRow("URL") = currentItem.URL

                    If pItems.Item(intEvery).UserProperties("AllocatedTo") Is Nothing Then
                        newRow("AllocatedTo") = ""
                    Else
                        newRow("AllocatedTo") = currentItem.UserProperties("AllocatedTo").Value.ToString
                    End If

                    If pItems.Item(intEvery).UserProperties("DateRequired") Is Nothing Then
                        newRow("DateRequired") = ""
                    Else
                        newRow("DateRequired") = currentItem.UserProperties("DateRequired").Value.ToString
                    End If

                    If pItems.Item(intEvery).UserProperties("Status") Is Nothing Then
                        newRow("Status") = ""
                    Else
                        newRow("Status") = currentItem.UserProperties("Status").Value.ToString
                    End If

                    If pItems.Item(intEvery).SentOn Is Nothing Then
                        newRow("DateSent") = ""
                    Else
                        newRow("DateSent") = currentItem.SentOn
                    End If

                    If pItems.item(intEvery).UserProperties("IncidentID") Is Nothing Then
                        newRow("IncidentID") = ""
                    Else
                        newRow("IncidentID") = currentItem.UserProperties("IncidentID").Value.ToString
                    End If

                    ' The row is added only after every field is set, so a row is never left half
                    ' filled in the table.
                    pDataTable.Rows.Add(newRow)

                Catch err As COMException
                    MessageBox.Show("Failed to connect to Exchange Server", basGlobals.strProductName, MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try

            End If
        Next

        Dim dtv As New DataView()

        dtv.Table = pDataTable
        ' PNo is an Int32 column, so it sorts numerically and 10 comes before 9. All other columns
        ' are strings, so hours and dates would sort as text.
        dtv.Sort = "PNo DESC, Subject ASC"

        Return dtv
    End Function

    '   [PADMINUTESWTIHZERO] - When saving a morning goal, the XML file persists
    ' the time in MM:SS format - i.e. only no filler 0's. If the user attempts to load
    ' an XML file, the times won't be parsable and the program will break. This function
    ' adds filler zeros so that the program can parse the time settings and correctly display
    ' the grid
    Public Function PadMinutesWithZero(ByVal Input As String) As String
        Dim astrParts As String()

        If Input.Length > 0 Then
            astrParts = Split(Input, ":")
            Try
                ' Input without a colon has no astrParts(1) and lands in the Catch. Any parts after the
                ' second are ignored, so "1:2:3" gives "01:02". For example, "7:5" gives "07:05".
                Return (astrParts(0)).PadLeft(2, "0") & ":" & (astrParts(1)).PadLeft(2, "0")
            Catch e As IndexOutOfRangeException
                Dim strInfo As String
                strInfo = "One of the Incidents you selected has an invalid time of '" & Input & "'" & Environment.NewLine
                strInfo += "Please correct this time to format 'hh:mm', and try again."
                strInfo += Environment.NewLine & "The invalid item will be marked with an asterisk (*)"
                MessageBox.Show(strInfo, "Invalid time format", MessageBoxButtons.OK, MessageBoxIcon.Error)
                ' The asterisk keeps the bad value visible in the grid instead of replacing it.
                Return Input & "*" ' will force the faulty item to be resaved.
            End Try
        Else
            ' Empty input is returned unchanged, so a blank time stays blank.
            Return Input
        End If
    End Function

    '   [RESETSETTINGS] - This function sets the default values for all application settings
    ' and deletes the log and morning goals selection files, for a clean start
    Public Sub resetSettings()

        ' BaseDirectory ends with a path separator, so file names are appended directly.
        Dim appPath As String = AppDomain.CurrentDomain.BaseDirectory
        Configuration.EnableLogging = True 'default
        Configuration.IncludePriorMorningGoals = True 'default
        Configuration.IncludeSelectedMorningGoals = True 'default
        Configuration.LoggingFileName = appPath + "GalreZaLog.xml"
        Configuration.SoundFile = appPath + "applause.wav"
        Configuration.SendReply = True 'default
        Configuration.ServerName = "mail.example"
        Configuration.ShowInfoBlurb = True 'default
        Configuration.UseExchange = True 'default
        Configuration.ViewXML = "" 'default
        Configuration.MachineName = Environment.MachineName 'default

        'Delete log, morning goals selections files
        If File.Exists(Configuration.LoggingFileName) Then File.Delete(Configuration.LoggingFileName)
        ' These are the saved local and public morning goals selections and are removed so the next
        ' start has no prior selection.
        If File.Exists(appPath + "MorningGoalsLocalCheck.xml") Then File.Delete(appPath + "MorningGoalsLocalCheck.xml")
        If File.Exists(appPath + "MorningGoalsPublicCheck.xml") Then File.Delete(appPath + "MorningGoalsPublicCheck.xml")
    End Sub

End Module
