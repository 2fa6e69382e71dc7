Option Strict Off
Option Explicit On

Imports System
Imports System.Data

''' <summary>
''' Typed DataSet of the timeline report: one row per release with its start and end dates.
''' </summary>
<System.ComponentModel.DesignerCategoryAttribute("code")> _
Public Class TimeLineDataSet
    Inherits DataSet

    ''' <summary>
    ''' Kept as a field so that ReleaseTimeLine returns the same table that New adds to Tables.
    ''' </summary>
    Private tableReleaseTimeLine As ReleaseTimeLineDataTable

    Public Sub New()
        MyBase.New()
        DataSetName = "TimeLineDataSet"
        tableReleaseTimeLine = New ReleaseTimeLineDataTable()
        Tables.Add(tableReleaseTimeLine)
    End Sub

    Public ReadOnly Property ReleaseTimeLine() As ReleaseTimeLineDataTable
        Get
            Return tableReleaseTimeLine
        End Get
    End Property

    Public Class ReleaseTimeLineDataTable
        Inherits DataTable

        Friend Sub New()
            MyBase.New("ReleaseTimeLine")
            ' AddReleaseTimeLineRow fills these four columns by position, in this order: name,
            ' description, start, end.
            Columns.Add("ReleaseName", GetType(System.String))
            Columns.Add("ReleaseDescription", GetType(System.String))
            Columns.Add("StartDate", GetType(System.DateTime))
            Columns.Add("EndDate", GetType(System.DateTime))
        End Sub

        ''' <summary>
        ''' Example: ("R1", Nothing, 1 March, 15 March) stores a row with a DBNull description and
        ''' both dates set. The row is returned already added to the table.
        ''' </summary>
        Public Function AddReleaseTimeLineRow(ByVal ReleaseName As String, ByVal ReleaseDescription As String, ByVal StartDate As Date, ByVal EndDate As Date) As ReleaseTimeLineRow
            ' NewRow creates rows through NewRowFromBuilder, so this cast to ReleaseTimeLineRow
            ' succeeds.
            Dim rowReleaseTimeLineRow As ReleaseTimeLineRow = CType(NewRow, ReleaseTimeLineRow)

            ' A description of Nothing leaves the column DBNull.
            rowReleaseTimeLineRow.ItemArray = New Object() {ReleaseName, ReleaseDescription, StartDate, EndDate}
            Rows.Add(rowReleaseTimeLineRow)
            Return rowReleaseTimeLineRow
        End Function

        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New ReleaseTimeLineRow(builder)
        End Function

        Protected Overrides Function GetRowType() As System.Type
            Return GetType(ReleaseTimeLineRow)
        End Function
    End Class

    Public Class ReleaseTimeLineRow
        Inherits DataRow

        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
        End Sub

        Public ReadOnly Property ReleaseName() As String
            Get
                Return CType(Me("ReleaseName"), String)
            End Get
        End Property

        ''' <summary>
        ''' Throws InvalidCastException when the column holds DBNull, so IsReleaseDescriptionNull
        ''' must be checked first for rows added with a Nothing description.
        ''' </summary>
        Public ReadOnly Property ReleaseDescription() As String
            Get
                Return CType(Me("ReleaseDescription"), String)
            End Get
        End Property

        ''' <summary>
        ''' Dates passed to AddReleaseTimeLineRow are value types, so they are stored even when they
        ''' equal Date's default. The StartDate and EndDate null checks can only be True for rows
        ''' filled in some other way.
        ''' </summary>
        Public ReadOnly Property StartDate() As Date
            Get
                Return CType(Me("StartDate"), Date)
            End Get
        End Property

        Public ReadOnly Property EndDate() As Date
            Get
                Return CType(Me("EndDate"), Date)
            End Get
        End Property

        ''' <summary>
        ''' True when the column holds DBNull; this is the guard to use before calling the matching
        ''' getter.
        ''' </summary>
        Public Function IsReleaseDescriptionNull() As Boolean
            Return IsNull("ReleaseDescription")
        End Function

        Public Function IsStartDateNull() As Boolean
            Return IsNull("StartDate")
        End Function

        Public Function IsEndDateNull() As Boolean
            Return IsNull("EndDate")
        End Function
    End Class
End Class
