''' <summary>
''' Names of the Excel reports, a string triple of estimated, actual and remainder totals, and
''' report output kinds.
''' </summary>
Public Enum ExcelReportName
    Excel_Timeline_Report
    Excel_GraphEmployeeHours_Report
    Excel_GraphProjectHours_Report
End Enum
Public Structure ReportTotal
    Public Estimated As String
    Public Actual As String
    Public Remainder As String
End Structure
Public Enum ReportType
    XSL_EMAIL
    EXCEL
End Enum
