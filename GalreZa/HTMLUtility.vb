Public Class HTMLUtility

    ''' <summary>
    ''' Returns Subject and DateSent columns; when nothing matches, the table comes back empty,
    ''' never Nothing.
    ''' </summary>
    Public Shared Function ExtractHiddenFieldsFromHTML(ByVal pHTML As String, _
                                                       ByVal pHiddenTagMatch As String) As System.Data.DataTable
        Dim dcSubject As New DataColumn("Subject", GetType(System.String))
        Dim dcDateSent As DataColumn
        Dim drowAdd As DataRow
        Dim dtabSearchResults As DataTable
        Dim i As Integer

        dcDateSent = New DataColumn("DateSent", GetType(System.DateTime))

        'Now, create the results to return
        dtabSearchResults = New DataTable()
        dtabSearchResults.Columns.Add(dcSubject)
        dtabSearchResults.Columns.Add(dcDateSent)

        ' This expression supplies a pattern to search the passed-in HTML
        ' for the maching pHiddenTagMatch.Subject and .DateSent values.
        Const iCapturedSubject As Integer = 2
        ' Group numbers count the pattern's parentheses: 1 is "Subject=", 2 the subject, 3
        ' ";DateSent=", 4 the date.
        Const iCapturedDateSent As Integer = 4

        Dim regHTML As System.Text.RegularExpressions.Regex
        Dim aryMatches As System.Text.RegularExpressions.MatchCollection
        ' Chr(60) is "<". Without Singleline, "." stops at a line break, so a marker must sit on
        ' one line. The groups are lazy, so each marker on a line is a match of its own.
        regHTML = New System.Text.RegularExpressions.Regex(
                "(" & Chr(60) & "!--" & Chr(60) & pHiddenTagMatch & ">Subject=)(.*?(?=" & _
                ";DateSent=))(" & _
                ";DateSent=)(.*?(?=" & Chr(60) & "/" & pHiddenTagMatch & _
                ">-->))", _
                System.Text.RegularExpressions.RegexOptions.IgnorePatternWhitespace _
           )
        ' Search the passed-in HTML for the matching results.
        aryMatches = regHTML.Matches(pHTML)


        For i = 0 To aryMatches.Count - 1
            ' Add a row to the table for the values.
            drowAdd = dtabSearchResults.NewRow()
            drowAdd(dcSubject) = aryMatches.Item(i).Groups.Item(iCapturedSubject).ToString()
            ' The column is typed DateTime, so the text is converted on assignment, and text that
            ' won't convert throws.
            drowAdd(dcDateSent) = aryMatches.Item(i).Groups.Item(iCapturedDateSent).ToString()
            dtabSearchResults.Rows.Add(drowAdd)
        Next

        Return dtabSearchResults

    End Function


End Class
