Option Strict Off
Option Explicit On

Imports System
Imports System.Data

''' <summary>
''' Typed DataSet of the incident log (GalreZaLog.xml by default): one IncidentPROLog row per
''' incident saved or completed.
''' </summary>
<System.ComponentModel.DesignerCategoryAttribute("code")> _
Public Class eXtremeEmailLogFile
    Inherits DataSet

    ''' <summary>
    ''' This is the only table. It is created once by the constructor and exposed read-only, so the
    ''' table instance itself cannot be replaced.
    ''' </summary>
    Private tableIncidentPROLog As IncidentPROLogDataTable

    ''' <summary>
    ''' When the set is written as XML, DataSetName becomes the root element and each row becomes an
    ''' IncidentPROLog element.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        DataSetName = "eXtremeEmailLogFile"
        tableIncidentPROLog = New IncidentPROLogDataTable()
        Tables.Add(tableIncidentPROLog)
    End Sub

    Public ReadOnly Property IncidentPROLog() As IncidentPROLogDataTable
        Get
            Return tableIncidentPROLog
        End Get
    End Property

    ''' <summary>
    ''' Column names are also the keys the row setters use and the XML element names, so renaming a
    ''' column means changing the matching setter and any stored files.
    ''' </summary>
    Public Class IncidentPROLogDataTable
        Inherits DataTable

        ''' <summary>
        ''' Only this assembly can build the table, normally through the DataSet constructor. Unset
        ''' columns stay DBNull.
        ''' </summary>
        Friend Sub New()
            MyBase.New("IncidentPROLog")
            Columns.Add("Subject", GetType(System.String))
            Columns.Add("MoveToFolder", GetType(System.String))
            Columns.Add("DateTime", GetType(System.DateTime))
            Columns.Add("UserName", GetType(System.String))
            Columns.Add("MachineName", GetType(System.String))
            Columns.Add("DateSent", GetType(System.DateTime))
            Columns.Add("DateCompleted", GetType(System.DateTime))
            Columns.Add("PNo", GetType(System.Int32))
            ' EstimatedHours and ActualHours are stored as text, not numbers, so no numeric check
            ' happens here.
            Columns.Add("EstimatedHours", GetType(System.String))
            Columns.Add("Important", GetType(System.String))
            Columns.Add("From", GetType(System.String))
            Columns.Add("ActualHours", GetType(System.String))
            Columns.Add("IncidentID", GetType(System.String))
        End Sub

        ''' <summary>
        ''' NewRow goes through NewRowFromBuilder below, which is why this cast succeeds. The row is
        ''' detached until it is passed to AddIncidentPROLogRow.
        ''' </summary>
        Public Function NewIncidentPROLogRow() As IncidentPROLogRow
            Return CType(NewRow, IncidentPROLogRow)
        End Function

        Public Sub AddIncidentPROLogRow(ByVal row As IncidentPROLogRow)
            Rows.Add(row)
        End Sub

        ''' <summary>
        ''' This override makes every row of this table an IncidentPROLogRow. Removing it would make
        ''' the cast in NewIncidentPROLogRow fail.
        ''' </summary>
        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New IncidentPROLogRow(builder)
        End Function

        ''' <summary>
        ''' This must name the same class that NewRowFromBuilder creates.
        ''' </summary>
        Protected Overrides Function GetRowType() As System.Type
            Return GetType(IncidentPROLogRow)
        End Function
    End Class

    ''' <summary>
    ''' The properties are write-only, so values are read back through the DataRow indexer by column
    ''' name.
    ''' </summary>
    Public Class IncidentPROLogRow
        Inherits DataRow

        ''' <summary>
        ''' Rows are created through the table's NewIncidentPROLogRow, not directly.
        ''' </summary>
        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
        End Sub

        Public WriteOnly Property Subject() As String
            Set(ByVal Value As String)
                Me("Subject") = Value
            End Set
        End Property

        Public WriteOnly Property MoveToFolder() As String
            Set(ByVal Value As String)
                Me("MoveToFolder") = Value
            End Set
        End Property

        ''' <summary>
        ''' The value is stored in the DateTime-typed column. The property name matches the column,
        ''' not the type.
        ''' </summary>
        Public WriteOnly Property DateTime() As Date
            Set(ByVal Value As Date)
                Me("DateTime") = Value
            End Set
        End Property

        Public WriteOnly Property UserName() As String
            Set(ByVal Value As String)
                Me("UserName") = Value
            End Set
        End Property

        Public WriteOnly Property MachineName() As String
            Set(ByVal Value As String)
                Me("MachineName") = Value
            End Set
        End Property

        Public WriteOnly Property DateSent() As Date
            Set(ByVal Value As Date)
                Me("DateSent") = Value
            End Set
        End Property

        Public WriteOnly Property DateCompleted() As Date
            Set(ByVal Value As Date)
                Me("DateCompleted") = Value
            End Set
        End Property

        ''' <summary>
        ''' This fills the Int32 column. Larger integer types would need converting before they are
        ''' assigned.
        ''' </summary>
        Public WriteOnly Property PNo() As Integer
            Set(ByVal Value As Integer)
                Me("PNo") = Value
            End Set
        End Property

        Public WriteOnly Property EstimatedHours() As String
            Set(ByVal Value As String)
                Me("EstimatedHours") = Value
            End Set
        End Property

        Public WriteOnly Property Important() As String
            Set(ByVal Value As String)
                Me("Important") = Value
            End Set
        End Property

        ''' <summary>
        ''' The brackets are needed because From is a Visual Basic keyword. The column itself is
        ''' plain "From".
        ''' </summary>
        Public WriteOnly Property [From]() As String
            Set(ByVal Value As String)
                Me("From") = Value
            End Set
        End Property

        Public WriteOnly Property ActualHours() As String
            Set(ByVal Value As String)
                Me("ActualHours") = Value
            End Set
        End Property

        Public WriteOnly Property IncidentID() As String
            Set(ByVal Value As String)
                Me("IncidentID") = Value
            End Set
        End Property
    End Class
End Class
