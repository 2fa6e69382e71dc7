Option Strict Off
Option Explicit On

Imports System
Imports System.Data

''' <summary>
''' Typed DataSet of the Morning Goals summary: per folder, its item count and its count of
''' important items. FolderName must stay the first column, which getFirstSummary reads by index.
''' </summary>
<System.ComponentModel.DesignerCategoryAttribute("code")> _
Public Class MorningGoalsSummary
    Inherits DataSet

    Public Sub New()
        MyBase.New()
        DataSetName = "MorningGoalsSummary"
        Tables.Add(New MorningGoalsSummaryDataTable())
    End Sub

    ''' <summary>
    ''' Copy and Clone build the copy through CreateInstance, so a copied table stays typed and
    ''' its NewRow gives MorningGoalsSummaryRow.
    ''' </summary>
    Public Class MorningGoalsSummaryDataTable
        Inherits DataTable

        Friend Sub New()
            MyBase.New("MorningGoalsSummary")
            Columns.Add("FolderName", GetType(System.String))
            Columns.Add("TotalItemCount", GetType(System.String))
            Columns.Add("ImportantItemCount", GetType(System.String))
        End Sub

        Protected Overrides Function CreateInstance() As DataTable
            Return New MorningGoalsSummaryDataTable()
        End Function

        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New MorningGoalsSummaryRow(builder)
        End Function

        Protected Overrides Function GetRowType() As System.Type
            Return GetType(MorningGoalsSummaryRow)
        End Function
    End Class

    Public Class MorningGoalsSummaryRow
        Inherits DataRow

        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
        End Sub

        Public WriteOnly Property FolderName() As String
            Set(ByVal Value As String)
                Me("FolderName") = Value
            End Set
        End Property

        Public WriteOnly Property TotalItemCount() As String
            Set(ByVal Value As String)
                Me("TotalItemCount") = Value
            End Set
        End Property

        Public WriteOnly Property ImportantItemCount() As String
            Set(ByVal Value As String)
                Me("ImportantItemCount") = Value
            End Set
        End Property
    End Class
End Class
