' Typed DataSet DataSetListadosLiquidacionHaberes: the tables, columns and rows its callers use (no .xsd ships with the code).
Option Strict Off
Option Explicit On

Partial Public Class DataSetListadosLiquidacionHaberes
    Inherits Global.System.Data.DataSet

    Private tableTABLA_AREAS_PARTICIONES As TABLA_AREAS_PARTICIONESDataTable

    Public Sub New()
        MyBase.New
        Me.BeginInit
        Me.InitClass
        Me.EndInit
    End Sub

    Public ReadOnly Property TABLA_AREAS_PARTICIONES() As TABLA_AREAS_PARTICIONESDataTable
        Get
            Return Me.tableTABLA_AREAS_PARTICIONES
        End Get
    End Property

    Public Overrides Function Clone() As Global.System.Data.DataSet
        Dim cln As DataSetListadosLiquidacionHaberes = CType(MyBase.Clone, DataSetListadosLiquidacionHaberes)
        cln.InitVars
        Return cln
    End Function

    Friend Sub InitVars()
        Me.tableTABLA_AREAS_PARTICIONES = CType(MyBase.Tables("TABLA_AREAS_PARTICIONES"), TABLA_AREAS_PARTICIONESDataTable)
        If (Not (Me.tableTABLA_AREAS_PARTICIONES) Is Nothing) Then
            Me.tableTABLA_AREAS_PARTICIONES.InitVars
        End If
    End Sub

    Private Sub InitClass()
        Me.DataSetName = "DataSetListadosLiquidacionHaberes"
        Me.tableTABLA_AREAS_PARTICIONES = New TABLA_AREAS_PARTICIONESDataTable()
        MyBase.Tables.Add(Me.tableTABLA_AREAS_PARTICIONES)
    End Sub

    Partial Public Class TABLA_AREAS_PARTICIONESDataTable
        Inherits Global.System.Data.TypedTableBase(Of TABLA_AREAS_PARTICIONESRow)

        Private columnCODIGO_AREA As Global.System.Data.DataColumn

        Private columnCODIGO_PARTICION As Global.System.Data.DataColumn

        Public Sub New()
            MyBase.New
            Me.TableName = "TABLA_AREAS_PARTICIONES"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub

        Public ReadOnly Property CODIGO_AREAColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCODIGO_AREA
            End Get
        End Property

        Public ReadOnly Property CODIGO_PARTICIONColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCODIGO_PARTICION
            End Get
        End Property

        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal index As Integer) As TABLA_AREAS_PARTICIONESRow
            Get
                Return CType(Me.Rows(index), TABLA_AREAS_PARTICIONESRow)
            End Get
        End Property

        Public Event TABLA_AREAS_PARTICIONESRowChanging As TABLA_AREAS_PARTICIONESRowChangeEventHandler

        Public Event TABLA_AREAS_PARTICIONESRowChanged As TABLA_AREAS_PARTICIONESRowChangeEventHandler

        Public Event TABLA_AREAS_PARTICIONESRowDeleting As TABLA_AREAS_PARTICIONESRowChangeEventHandler

        Public Event TABLA_AREAS_PARTICIONESRowDeleted As TABLA_AREAS_PARTICIONESRowChangeEventHandler

        Public Overloads Sub AddTABLA_AREAS_PARTICIONESRow(ByVal row As TABLA_AREAS_PARTICIONESRow)
            Me.Rows.Add(row)
        End Sub

        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As TABLA_AREAS_PARTICIONESDataTable = CType(MyBase.Clone, TABLA_AREAS_PARTICIONESDataTable)
            cln.InitVars
            Return cln
        End Function

        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New TABLA_AREAS_PARTICIONESDataTable()
        End Function

        Friend Sub InitVars()
            Me.columnCODIGO_AREA = MyBase.Columns("CODIGO_AREA")
            Me.columnCODIGO_PARTICION = MyBase.Columns("CODIGO_PARTICION")
        End Sub

        Private Sub InitClass()
            Me.columnCODIGO_AREA = New Global.System.Data.DataColumn("CODIGO_AREA", GetType(Short), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCODIGO_AREA)
            Me.columnCODIGO_PARTICION = New Global.System.Data.DataColumn("CODIGO_PARTICION", GetType(Short), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCODIGO_PARTICION)
        End Sub

        Public Function NewTABLA_AREAS_PARTICIONESRow() As TABLA_AREAS_PARTICIONESRow
            Return CType(Me.NewRow, TABLA_AREAS_PARTICIONESRow)
        End Function

        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New TABLA_AREAS_PARTICIONESRow(builder)
        End Function

        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(TABLA_AREAS_PARTICIONESRow)
        End Function

        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            RaiseEvent TABLA_AREAS_PARTICIONESRowChanged(Me, New TABLA_AREAS_PARTICIONESRowChangeEvent(CType(e.Row, TABLA_AREAS_PARTICIONESRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent TABLA_AREAS_PARTICIONESRowChanging(Me, New TABLA_AREAS_PARTICIONESRowChangeEvent(CType(e.Row, TABLA_AREAS_PARTICIONESRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent TABLA_AREAS_PARTICIONESRowDeleted(Me, New TABLA_AREAS_PARTICIONESRowChangeEvent(CType(e.Row, TABLA_AREAS_PARTICIONESRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent TABLA_AREAS_PARTICIONESRowDeleting(Me, New TABLA_AREAS_PARTICIONESRowChangeEvent(CType(e.Row, TABLA_AREAS_PARTICIONESRow), e.Action))
        End Sub

        Public Sub RemoveTABLA_AREAS_PARTICIONESRow(ByVal row As TABLA_AREAS_PARTICIONESRow)
            Me.Rows.Remove(row)
        End Sub

    End Class

    Partial Public Class TABLA_AREAS_PARTICIONESRow
        Inherits Global.System.Data.DataRow

        Private tableTABLA_AREAS_PARTICIONES As TABLA_AREAS_PARTICIONESDataTable

        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableTABLA_AREAS_PARTICIONES = CType(Me.Table, TABLA_AREAS_PARTICIONESDataTable)
        End Sub

        Public Property CODIGO_AREA() As Short
            Get
                Return CType(Me(Me.tableTABLA_AREAS_PARTICIONES.CODIGO_AREAColumn), Short)
            End Get
            Set
                Me(Me.tableTABLA_AREAS_PARTICIONES.CODIGO_AREAColumn) = value
            End Set
        End Property

        Public Property CODIGO_PARTICION() As Short
            Get
                Return CType(Me(Me.tableTABLA_AREAS_PARTICIONES.CODIGO_PARTICIONColumn), Short)
            End Get
            Set
                Me(Me.tableTABLA_AREAS_PARTICIONES.CODIGO_PARTICIONColumn) = value
            End Set
        End Property

    End Class

    Public Class TABLA_AREAS_PARTICIONESRowChangeEvent
        Inherits Global.System.EventArgs

        Private eventRow As TABLA_AREAS_PARTICIONESRow

        Private eventAction As Global.System.Data.DataRowAction

        Public Sub New(ByVal row As TABLA_AREAS_PARTICIONESRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        Public ReadOnly Property Row() As TABLA_AREAS_PARTICIONESRow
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

    Public Delegate Sub TABLA_AREAS_PARTICIONESRowChangeEventHandler(ByVal sender As Object, ByVal e As TABLA_AREAS_PARTICIONESRowChangeEvent)

End Class
