Option Strict Off
Option Explicit On

Imports System
Imports System.Data

''' <summary>
''' Typed DataSet of the reports that frmReport offers: one row per Reports\*.xsl (ReportType 0)
''' and per Excel report (ReportType 1, FileName holding the ExcelReportName value).
''' </summary>
<System.ComponentModel.DesignerCategoryAttribute("code")> _
Public Class ReportList
    Inherits DataSet

    ''' <summary>
    ''' Kept as a field so that the ReportList property returns the very table added to Tables in
    ''' New.
    ''' </summary>
    Private tableReportList As ReportListDataTable

    Public Sub New()
        MyBase.New()
        DataSetName = "ReportList"
        tableReportList = New ReportListDataTable()
        Tables.Add(tableReportList)
    End Sub

    Public ReadOnly Property ReportList() As ReportListDataTable
        Get
            Return tableReportList
        End Get
    End Property

    Public Class ReportListDataTable
        Inherits DataTable

        Friend Sub New()
            MyBase.New("ReportList")
            ' AddReportListRow fills columns by position, so the order of these three Add calls
            ' must match its ItemArray order.
            Columns.Add("FileName", GetType(System.String))
            Columns.Add("DisplayName", GetType(System.String))
            Columns.Add("ReportType", GetType(System.Int32))
        End Sub

        ''' <summary>
        ''' Example: AddReportListRow("Status.xsl", "Status", 0) gives a row with FileName
        ''' "Status.xsl", DisplayName "Status" and ReportType 0. The row is returned after it has
        ''' already been added to Rows.
        ''' </summary>
        Public Function AddReportListRow(ByVal FileName As String, ByVal DisplayName As String, ByVal ReportType As Integer) As ReportListRow
            ' NewRow builds rows through NewRowFromBuilder below, so this cast to ReportListRow
            ' succeeds.
            Dim rowReportListRow As ReportListRow = CType(NewRow, ReportListRow)

            rowReportListRow.ItemArray = New Object() {FileName, DisplayName, ReportType}
            Rows.Add(rowReportListRow)
            Return rowReportListRow
        End Function

        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New ReportListRow(builder)
        End Function

        Protected Overrides Function GetRowType() As System.Type
            Return GetType(ReportListRow)
        End Function
    End Class

    Public Class ReportListRow
        Inherits DataRow

        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
        End Sub

        ''' <summary>
        ''' Only FileName and ReportType have typed getters; DisplayName is read through the row's
        ''' indexer. A DBNull in either column makes CType throw InvalidCastException.
        ''' </summary>
        Public ReadOnly Property FileName() As String
            Get
                Return CType(Me("FileName"), String)
            End Get
        End Property

        Public ReadOnly Property ReportType() As Integer
            Get
                Return CType(Me("ReportType"), Integer)
            End Get
        End Property
    End Class
End Class
