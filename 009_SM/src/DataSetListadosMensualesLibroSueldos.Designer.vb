' Typed DataSet DataSetListadosMensualesLibroSueldos: the tables, columns and rows its callers use (no .xsd ships with the code).
Option Strict Off
Option Explicit On

Partial Public Class DataSetListadosMensualesLibroSueldos
    Inherits Global.System.Data.DataSet

    Private tableTABLA_LIQUIDACIONES As TABLA_LIQUIDACIONESDataTable

    Public Sub New()
        MyBase.New
        Me.BeginInit
        Me.InitClass
        Me.EndInit
    End Sub

    Public ReadOnly Property TABLA_LIQUIDACIONES() As TABLA_LIQUIDACIONESDataTable
        Get
            Return Me.tableTABLA_LIQUIDACIONES
        End Get
    End Property

    Public Overrides Function Clone() As Global.System.Data.DataSet
        Dim cln As DataSetListadosMensualesLibroSueldos = CType(MyBase.Clone, DataSetListadosMensualesLibroSueldos)
        cln.InitVars
        Return cln
    End Function

    Friend Sub InitVars()
        Me.tableTABLA_LIQUIDACIONES = CType(MyBase.Tables("TABLA_LIQUIDACIONES"), TABLA_LIQUIDACIONESDataTable)
        If (Not (Me.tableTABLA_LIQUIDACIONES) Is Nothing) Then
            Me.tableTABLA_LIQUIDACIONES.InitVars
        End If
    End Sub

    Private Sub InitClass()
        Me.DataSetName = "DataSetListadosMensualesLibroSueldos"
        Me.tableTABLA_LIQUIDACIONES = New TABLA_LIQUIDACIONESDataTable()
        MyBase.Tables.Add(Me.tableTABLA_LIQUIDACIONES)
    End Sub

    Partial Public Class TABLA_LIQUIDACIONESDataTable
        Inherits Global.System.Data.TypedTableBase(Of TABLA_LIQUIDACIONESRow)

        Private columnANIO As Global.System.Data.DataColumn

        Private columnMES As Global.System.Data.DataColumn

        Private columnLIQUIDACION As Global.System.Data.DataColumn

        Public Sub New()
            MyBase.New
            Me.TableName = "TABLA_LIQUIDACIONES"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub

        Public ReadOnly Property ANIOColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnANIO
            End Get
        End Property

        Public ReadOnly Property MESColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMES
            End Get
        End Property

        Public ReadOnly Property LIQUIDACIONColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnLIQUIDACION
            End Get
        End Property

        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal index As Integer) As TABLA_LIQUIDACIONESRow
            Get
                Return CType(Me.Rows(index), TABLA_LIQUIDACIONESRow)
            End Get
        End Property

        Public Event TABLA_LIQUIDACIONESRowChanging As TABLA_LIQUIDACIONESRowChangeEventHandler

        Public Event TABLA_LIQUIDACIONESRowChanged As TABLA_LIQUIDACIONESRowChangeEventHandler

        Public Event TABLA_LIQUIDACIONESRowDeleting As TABLA_LIQUIDACIONESRowChangeEventHandler

        Public Event TABLA_LIQUIDACIONESRowDeleted As TABLA_LIQUIDACIONESRowChangeEventHandler

        Public Overloads Sub AddTABLA_LIQUIDACIONESRow(ByVal row As TABLA_LIQUIDACIONESRow)
            Me.Rows.Add(row)
        End Sub

        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As TABLA_LIQUIDACIONESDataTable = CType(MyBase.Clone, TABLA_LIQUIDACIONESDataTable)
            cln.InitVars
            Return cln
        End Function

        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New TABLA_LIQUIDACIONESDataTable()
        End Function

        Friend Sub InitVars()
            Me.columnANIO = MyBase.Columns("ANIO")
            Me.columnMES = MyBase.Columns("MES")
            Me.columnLIQUIDACION = MyBase.Columns("LIQUIDACION")
        End Sub

        Private Sub InitClass()
            Me.columnANIO = New Global.System.Data.DataColumn("ANIO", GetType(Short), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnANIO)
            Me.columnMES = New Global.System.Data.DataColumn("MES", GetType(Short), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMES)
            Me.columnLIQUIDACION = New Global.System.Data.DataColumn("LIQUIDACION", GetType(Short), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLIQUIDACION)
        End Sub

        Public Function NewTABLA_LIQUIDACIONESRow() As TABLA_LIQUIDACIONESRow
            Return CType(Me.NewRow, TABLA_LIQUIDACIONESRow)
        End Function

        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New TABLA_LIQUIDACIONESRow(builder)
        End Function

        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(TABLA_LIQUIDACIONESRow)
        End Function

        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            RaiseEvent TABLA_LIQUIDACIONESRowChanged(Me, New TABLA_LIQUIDACIONESRowChangeEvent(CType(e.Row, TABLA_LIQUIDACIONESRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent TABLA_LIQUIDACIONESRowChanging(Me, New TABLA_LIQUIDACIONESRowChangeEvent(CType(e.Row, TABLA_LIQUIDACIONESRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent TABLA_LIQUIDACIONESRowDeleted(Me, New TABLA_LIQUIDACIONESRowChangeEvent(CType(e.Row, TABLA_LIQUIDACIONESRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent TABLA_LIQUIDACIONESRowDeleting(Me, New TABLA_LIQUIDACIONESRowChangeEvent(CType(e.Row, TABLA_LIQUIDACIONESRow), e.Action))
        End Sub

        Public Sub RemoveTABLA_LIQUIDACIONESRow(ByVal row As TABLA_LIQUIDACIONESRow)
            Me.Rows.Remove(row)
        End Sub

    End Class

    Partial Public Class TABLA_LIQUIDACIONESRow
        Inherits Global.System.Data.DataRow

        Private tableTABLA_LIQUIDACIONES As TABLA_LIQUIDACIONESDataTable

        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableTABLA_LIQUIDACIONES = CType(Me.Table, TABLA_LIQUIDACIONESDataTable)
        End Sub

        Public Property ANIO() As Short
            Get
                Return CType(Me(Me.tableTABLA_LIQUIDACIONES.ANIOColumn), Short)
            End Get
            Set
                Me(Me.tableTABLA_LIQUIDACIONES.ANIOColumn) = value
            End Set
        End Property

        Public Property MES() As Short
            Get
                Return CType(Me(Me.tableTABLA_LIQUIDACIONES.MESColumn), Short)
            End Get
            Set
                Me(Me.tableTABLA_LIQUIDACIONES.MESColumn) = value
            End Set
        End Property

        Public Property LIQUIDACION() As Short
            Get
                Return CType(Me(Me.tableTABLA_LIQUIDACIONES.LIQUIDACIONColumn), Short)
            End Get
            Set
                Me(Me.tableTABLA_LIQUIDACIONES.LIQUIDACIONColumn) = value
            End Set
        End Property

    End Class

    Public Class TABLA_LIQUIDACIONESRowChangeEvent
        Inherits Global.System.EventArgs

        Private eventRow As TABLA_LIQUIDACIONESRow

        Private eventAction As Global.System.Data.DataRowAction

        Public Sub New(ByVal row As TABLA_LIQUIDACIONESRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        Public ReadOnly Property Row() As TABLA_LIQUIDACIONESRow
            Get
                Return Me.eventRow
            End Get
        End Property

        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class

    Public Delegate Sub TABLA_LIQUIDACIONESRowChangeEventHandler(ByVal sender As Object, ByVal e As TABLA_LIQUIDACIONESRowChangeEvent)

End Class
