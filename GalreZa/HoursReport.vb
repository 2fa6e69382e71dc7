Imports Microsoft.Office.Interop

''' <summary>
''' Base of the hours graphs. GetHours fills the hours per name; GraphSummary writes them, with
''' the total, into a new Excel workbook and charts them.
''' </summary>
Public MustInherit Class HoursReport

	''' <summary>
	''' Fills sum with a TimeSpan per name and returns the total hours.
	''' </summary>
	Protected MustOverride Function GetHours(ByVal sum As IDictionary) As TimeSpan

	Public Sub GraphSummary()
		Dim sum As IDictionary = New SortedList
		Dim total As TimeSpan = GetHours(sum)

		Dim excelApp As New Excel.Application
		Dim wb As Excel.Workbook = excelApp.Workbooks.Add()
		Dim ws As Excel.Worksheet = CType(wb.Sheets(1), Excel.Worksheet)

		ExcelWrapper.GetRange(1, 1, ws).Value = "Name"
		ExcelWrapper.GetRange(2, 1, ws).Value = "Hours"
		Dim row As Long = 1
		For Each entry As DictionaryEntry In sum
			row = row + 1
			ExcelWrapper.GetRange(1, row, ws).Value = entry.Key
			ExcelWrapper.GetRange(2, row, ws).Value = CType(entry.Value, TimeSpan).TotalHours
		Next
		row = row + 1
		ExcelWrapper.GetRange(1, row, ws).Value = "Total"
		ExcelWrapper.GetRange(2, row, ws).Value = total.TotalHours

		Dim chart As Excel.Chart = wb.Charts.Add()
		chart.ChartType = Excel.XlChartType.xlColumnClustered
		chart.SetSourceData(ws.Range(ExcelWrapper.GetRange(1, 1, ws), ExcelWrapper.GetRange(2, row, ws)))
		excelApp.Visible = True
	End Sub

End Class
