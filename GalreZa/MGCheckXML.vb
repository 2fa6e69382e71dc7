' Holds an in-memory list of folder names as a DataSet with one table, MGCheck, whose single
' string column FolderName must not be null. The outer class builds or rebuilds that table and
' caches a reference to it. The nested table class caches its column, creates typed rows, and
' re-raises each row notification as a typed event carrying the row and action. Whenever tables
' are replaced, by deserialization, XML reading, cloning or removal from the Tables collection,
' InitVars must run so the cached table and column references point at the live objects.
Option Strict Off
Option Explicit On

Imports System
Imports System.Data
Imports System.Runtime.Serialization
Imports System.Xml

<Serializable(), _
 System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Diagnostics.DebuggerStepThrough(), _
 System.ComponentModel.ToolboxItem(True)> _
Public Class MGCheckXML
    Inherits DataSet

    ''' <summary>
    ''' Cached reference to the table named MGCheck; it is Nothing after a load whose input held no
    ''' such table, so callers of MGCheck must allow for that.
    ''' </summary>
    Private tableMGCheck As MGCheckDataTable

    Public Sub New()
        MyBase.New()
        InitClass()
        ' One handler serves both Tables and Relations, so a removal from either collection
        ' refreshes the cached table reference.
        Dim schemaChangedHandler As System.ComponentModel.CollectionChangeEventHandler = AddressOf SchemaChanged

        AddHandler Tables.CollectionChanged, schemaChangedHandler
        AddHandler Relations.CollectionChanged, schemaChangedHandler
    End Sub

    ''' <summary>
    ''' Rebuilds the schema from the string stored under "XmlSchema" when present, or builds the
    ''' default schema otherwise; row data is filled in afterwards by GetSerializationData.
    ''' </summary>
    Protected Sub New(ByVal info As SerializationInfo, ByVal context As StreamingContext)
        MyBase.New()
        Dim schema As String = CType(info.GetValue("XmlSchema", GetType(System.String)), String)

        If Not (schema Is Nothing) Then
            Dim ds As New DataSet

            ds.ReadXmlSchema(New XmlTextReader(New System.IO.StringReader(schema)))
            ' The typed table is added empty before Merge, so Merge finds an existing MGCheck
            ' table and adds the FolderName column to it instead of adding a plain DataTable under
            ' that name.
            If Not (ds.Tables("MGCheck") Is Nothing) Then Tables.Add(New MGCheckDataTable(ds.Tables("MGCheck")))

            DataSetName = ds.DataSetName
            Prefix = ds.Prefix
            Me.Namespace = ds.Namespace
            Locale = ds.Locale
            CaseSensitive = ds.CaseSensitive
            EnforceConstraints = ds.EnforceConstraints

            Merge(ds, False, MissingSchemaAction.Add)
            ' InitClass did not run on this path, so the cached table and column stay Nothing
            ' until this call.
            InitVars()
        Else
            InitClass()
        End If
        GetSerializationData(info, context)

        Dim schemaChangedHandler As System.ComponentModel.CollectionChangeEventHandler = AddressOf SchemaChanged
        AddHandler Tables.CollectionChanged, schemaChangedHandler
        AddHandler Relations.CollectionChanged, schemaChangedHandler
    End Sub

    <System.ComponentModel.Browsable(False), _
     System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Content)> _
    Public ReadOnly Property MGCheck() As MGCheckDataTable
        Get
            Return tableMGCheck
        End Get
    End Property

    ''' <summary>
    ''' The copy needs InitVars so its cached reference points at its own table, not at none.
    ''' </summary>
    Public Overrides Function Clone() As DataSet
        Dim cln As MGCheckXML = CType(MyBase.Clone, MGCheckXML)

        cln.InitVars()
        Return cln
    End Function

    ''' <summary>
    ''' Returning False tells serializers and designers that consult this method to skip the Tables
    ''' collection.
    ''' </summary>
    Protected Overrides Function ShouldSerializeTables() As Boolean
        Return False
    End Function

    Protected Overrides Function ShouldSerializeRelations() As Boolean
        Return False
    End Function

    Protected Overrides Sub ReadXmlSerializable(ByVal reader As XmlReader)
        ' Reset empties the Tables collection, and each removal fires SchemaChanged, which clears
        ' the cached table before the new one is added.
        Reset()
        Dim ds As DataSet = New DataSet

        ds.ReadXml(reader)
        ' If the XML has no MGCheck table, none is added and MGCheck returns Nothing afterwards;
        ' any other tables still arrive through Merge as plain DataTables.
        If Not (ds.Tables("MGCheck") Is Nothing) Then Tables.Add(New MGCheckDataTable(ds.Tables("MGCheck")))

        DataSetName = ds.DataSetName
        Prefix = ds.Prefix
        Me.Namespace = ds.Namespace
        Locale = ds.Locale
        CaseSensitive = ds.CaseSensitive
        EnforceConstraints = ds.EnforceConstraints
        Merge(ds, False, MissingSchemaAction.Add)
        InitVars()
    End Sub

    Protected Overrides Function GetSchemaSerializable() As Xml.Schema.XmlSchema
        Dim stream As System.IO.MemoryStream = New System.IO.MemoryStream

        WriteXmlSchema(New XmlTextWriter(stream, Nothing))
        ' Without rewinding, the reader would start at the end of the stream and read no schema.
        stream.Position = 0
        Return Xml.Schema.XmlSchema.Read(New XmlTextReader(stream), Nothing)
    End Function

    ''' <summary>
    ''' Looks the table up by name; the cast requires a table named MGCheck to be an
    ''' MGCheckDataTable, and when none exists the column cache is left alone.
    ''' </summary>
    Friend Sub InitVars()
        tableMGCheck = CType(Tables("MGCheck"), MGCheckDataTable)

        If Not (tableMGCheck Is Nothing) Then tableMGCheck.InitVars()
    End Sub

    Private Sub InitClass()
        DataSetName = "MGCheckXML"
        Prefix = ""
        Me.Namespace = "http://tempuri.org/Schema.xsd"
        Locale = New System.Globalization.CultureInfo("en-AU")
        ' Filters and Select on folder names ignore case, and compare text under the fixed en-AU
        ' locale set above.
        CaseSensitive = False
        ' With constraints on, the non-null rule on FolderName is checked as rows are added.
        EnforceConstraints = True

        tableMGCheck = New MGCheckDataTable()
        Tables.Add(tableMGCheck)
    End Sub

    ''' <summary>
    ''' Returning False keeps the MGCheck property out of designer serialization.
    ''' </summary>
    Private Function ShouldSerializeMGCheck() As Boolean
        Return False
    End Function

    Private Sub SchemaChanged(ByVal sender As Object, ByVal e As System.ComponentModel.CollectionChangeEventArgs)
        ' Only removals refresh the cache, so the load paths that add a table call InitVars
        ' themselves.
        If (e.Action = System.ComponentModel.CollectionChangeAction.Remove) Then InitVars()
    End Sub

    Public Delegate Sub MGCheckRowChangeEventHandler(ByVal sender As Object, ByVal e As MGCheckRowChangeEvent)

    <System.Diagnostics.DebuggerStepThrough()> Public Class MGCheckDataTable
        Inherits DataTable
        Implements System.Collections.IEnumerable

        Public Event MGCheckRowChanged As MGCheckRowChangeEventHandler
        Public Event MGCheckRowChanging As MGCheckRowChangeEventHandler
        Public Event MGCheckRowDeleted As MGCheckRowChangeEventHandler
        Public Event MGCheckRowDeleting As MGCheckRowChangeEventHandler

        Private columnFolderName As DataColumn

        Friend Sub New()
            MyBase.New("MGCheck")
            InitClass()
        End Sub

        ''' <summary>
        ''' Copies table settings only where they differ from the owning DataSet, so inherited
        ''' values stay inherited; it creates no columns, which Merge supplies later. The source
        ''' table must belong to a DataSet.
        ''' </summary>
        Friend Sub New(ByVal table As DataTable)
            MyBase.New(table.TableName)

            If (table.CaseSensitive <> table.DataSet.CaseSensitive) Then CaseSensitive = table.CaseSensitive

            If (table.Locale.ToString <> table.DataSet.Locale.ToString) Then Locale = table.Locale

            If (table.Namespace <> table.DataSet.Namespace) Then Me.Namespace = table.Namespace

            Prefix = table.Prefix
            MinimumCapacity = table.MinimumCapacity
            DisplayExpression = table.DisplayExpression
        End Sub

        ''' <summary>
        ''' Rows.Count also includes rows marked Deleted but not yet accepted.
        ''' </summary>
        <System.ComponentModel.Browsable(False)> Public ReadOnly Property Count() As Integer
            Get
                Return Rows.Count
            End Get
        End Property

        Friend ReadOnly Property FolderNameColumn() As DataColumn
            Get
                Return columnFolderName
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal index As Integer) As MGCheckRow
            Get
                Return CType(Rows(index), MGCheckRow)
            End Get
        End Property

        Public Overloads Sub AddMGCheckRow(ByVal row As MGCheckRow)
            Rows.Add(row)
        End Sub

        Public Overloads Function AddMGCheckRow(ByVal FolderName As String) As MGCheckRow
            Dim rowMGCheckRow As MGCheckRow = CType(NewRow, MGCheckRow)

            ' The one-element array fills the only column by position; a Nothing folder name is
            ' rejected because the column disallows nulls.
            rowMGCheckRow.ItemArray = New Object() {FolderName}
            Rows.Add(rowMGCheckRow)
            Return rowMGCheckRow
        End Function

        Public Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
            ' Yields the rows as untyped objects, so callers cast each one to MGCheckRow.
            Return Rows.GetEnumerator
        End Function

        Public Overrides Function Clone() As DataTable
            Dim cln As MGCheckDataTable = CType(MyBase.Clone, MGCheckDataTable)

            cln.InitVars()
            Return cln
        End Function

        ''' <summary>
        ''' Lets base-class copy operations create the typed table, so copies still produce
        ''' MGCheckRow rows.
        ''' </summary>
        Protected Overrides Function CreateInstance() As DataTable
            Return New MGCheckDataTable()
        End Function

        Friend Sub InitVars()
            ' Re-reads the column by name after the table was built by Merge rather than
            ' InitClass; the row accessors depend on this cache.
            columnFolderName = Columns("FolderName")
        End Sub

        Private Sub InitClass()
            columnFolderName = New DataColumn("FolderName", GetType(System.String), Nothing, System.Data.MappingType.Element)
            Columns.Add(columnFolderName)
            columnFolderName.AllowDBNull = False
        End Sub

        Public Function NewMGCheckRow() As MGCheckRow
            Return CType(NewRow, MGCheckRow)
        End Function

        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            ' Every row made by NewRow is an MGCheckRow, which the casts in Item, AddMGCheckRow
            ' and NewMGCheckRow rely on.
            Return New MGCheckRow(builder)
        End Function

        Protected Overrides Function GetRowType() As System.Type
            Return GetType(MGCheckRow)
        End Function

        Protected Overrides Sub OnRowChanged(ByVal e As DataRowChangeEventArgs)
            ' The base call raises the untyped RowChanged first, so untyped listeners run before
            ' typed ones.
            MyBase.OnRowChanged(e)
            RaiseEvent MGCheckRowChanged(Me, New MGCheckRowChangeEvent(CType(e.Row, MGCheckRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowChanging(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent MGCheckRowChanging(Me, New MGCheckRowChangeEvent(CType(e.Row, MGCheckRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowDeleted(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent MGCheckRowDeleted(Me, New MGCheckRowChangeEvent(CType(e.Row, MGCheckRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowDeleting(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent MGCheckRowDeleting(Me, New MGCheckRowChangeEvent(CType(e.Row, MGCheckRow), e.Action))
        End Sub

        Public Sub RemoveMGCheckRow(ByVal row As MGCheckRow)
            ' Unlike Delete, Rows.Remove drops the row entirely, so it does not appear among the
            ' table's deleted changes.
            Rows.Remove(row)
        End Sub
    End Class

    <System.Diagnostics.DebuggerStepThrough()> Public Class MGCheckRow
        Inherits DataRow

        Private tableMGCheck As MGCheckDataTable

        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
            ' The builder has already attached the row to its table, so the cast yields the owning
            ' MGCheckDataTable.
            tableMGCheck = CType(Table, MGCheckDataTable)
        End Sub

        Public Property FolderName() As String
            Get
                ' A row fresh from NewMGCheckRow holds DBNull here, so reading FolderName before
                ' setting it throws an InvalidCastException.
                Return CType(Me(tableMGCheck.FolderNameColumn), String)
            End Get
            Set(ByVal Value As String)
                Me(tableMGCheck.FolderNameColumn) = Value
            End Set
        End Property

    End Class

    ''' <summary>
    ''' Carries the affected row and the action taken, fixed at construction, for the four typed row
    ''' events.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThrough()> Public Class MGCheckRowChangeEvent
        Inherits EventArgs

        Private eventRow As MGCheckRow
        Private eventAction As DataRowAction

        Public Sub New(ByVal row As MGCheckRow, ByVal action As DataRowAction)
            MyBase.New()
            eventRow = row
            eventAction = action
        End Sub

        Public ReadOnly Property Row() As MGCheckRow
            Get
                Return eventRow
            End Get
        End Property

        Public ReadOnly Property Action() As DataRowAction
            Get
                Return eventAction
            End Get
        End Property
    End Class
End Class
