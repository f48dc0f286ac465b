' Typed DataSet DataSetListadosMovimientosLiquidacionPadron: the tables, columns and rows its callers use (no .xsd ships with the code).
Option Strict Off
Option Explicit On

Partial Public Class DataSetListadosMovimientosLiquidacionPadron
    Inherits Global.System.Data.DataSet

    Private tableTABLA_CATEGORIAS As TABLA_CATEGORIASDataTable

    Private tableTABLA_AREAS As TABLA_AREASDataTable

    Private tableTABLA_SITUACIONES_REVISTA As TABLA_SITUACIONES_REVISTADataTable

    Public Sub New()
        MyBase.New
        Me.BeginInit
        Me.InitClass
        Me.EndInit
    End Sub

    Public ReadOnly Property TABLA_CATEGORIAS() As TABLA_CATEGORIASDataTable
        Get
            Return Me.tableTABLA_CATEGORIAS
        End Get
    End Property

    Public ReadOnly Property TABLA_AREAS() As TABLA_AREASDataTable
        Get
            Return Me.tableTABLA_AREAS
        End Get
    End Property

    Public ReadOnly Property TABLA_SITUACIONES_REVISTA() As TABLA_SITUACIONES_REVISTADataTable
        Get
            Return Me.tableTABLA_SITUACIONES_REVISTA
        End Get
    End Property

    Public Overrides Function Clone() As Global.System.Data.DataSet
        Dim cln As DataSetListadosMovimientosLiquidacionPadron = CType(MyBase.Clone, DataSetListadosMovimientosLiquidacionPadron)
        cln.InitVars
        Return cln
    End Function

    Friend Sub InitVars()
        Me.tableTABLA_CATEGORIAS = CType(MyBase.Tables("TABLA_CATEGORIAS"), TABLA_CATEGORIASDataTable)
        If (Not (Me.tableTABLA_CATEGORIAS) Is Nothing) Then
            Me.tableTABLA_CATEGORIAS.InitVars
        End If
        Me.tableTABLA_AREAS = CType(MyBase.Tables("TABLA_AREAS"), TABLA_AREASDataTable)
        If (Not (Me.tableTABLA_AREAS) Is Nothing) Then
            Me.tableTABLA_AREAS.InitVars
        End If
        Me.tableTABLA_SITUACIONES_REVISTA = CType(MyBase.Tables("TABLA_SITUACIONES_REVISTA"), TABLA_SITUACIONES_REVISTADataTable)
        If (Not (Me.tableTABLA_SITUACIONES_REVISTA) Is Nothing) Then
            Me.tableTABLA_SITUACIONES_REVISTA.InitVars
        End If
    End Sub

    Private Sub InitClass()
        Me.DataSetName = "DataSetListadosMovimientosLiquidacionPadron"
        Me.tableTABLA_CATEGORIAS = New TABLA_CATEGORIASDataTable()
        MyBase.Tables.Add(Me.tableTABLA_CATEGORIAS)
        Me.tableTABLA_AREAS = New TABLA_AREASDataTable()
        MyBase.Tables.Add(Me.tableTABLA_AREAS)
        Me.tableTABLA_SITUACIONES_REVISTA = New TABLA_SITUACIONES_REVISTADataTable()
        MyBase.Tables.Add(Me.tableTABLA_SITUACIONES_REVISTA)
    End Sub

    Partial Public Class TABLA_CATEGORIASDataTable
        Inherits Global.System.Data.TypedTableBase(Of TABLA_CATEGORIASRow)

        Private columnCODIGO_CATEGORIA As Global.System.Data.DataColumn

        Public Sub New()
            MyBase.New
            Me.TableName = "TABLA_CATEGORIAS"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub

        Public ReadOnly Property CODIGO_CATEGORIAColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCODIGO_CATEGORIA
            End Get
        End Property

        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal index As Integer) As TABLA_CATEGORIASRow
            Get
                Return CType(Me.Rows(index), TABLA_CATEGORIASRow)
            End Get
        End Property

        Public Event TABLA_CATEGORIASRowChanging As TABLA_CATEGORIASRowChangeEventHandler

        Public Event TABLA_CATEGORIASRowChanged As TABLA_CATEGORIASRowChangeEventHandler

        Public Event TABLA_CATEGORIASRowDeleting As TABLA_CATEGORIASRowChangeEventHandler

        Public Event TABLA_CATEGORIASRowDeleted As TABLA_CATEGORIASRowChangeEventHandler

        Public Overloads Sub AddTABLA_CATEGORIASRow(ByVal row As TABLA_CATEGORIASRow)
            Me.Rows.Add(row)
        End Sub

        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As TABLA_CATEGORIASDataTable = CType(MyBase.Clone, TABLA_CATEGORIASDataTable)
            cln.InitVars
            Return cln
        End Function

        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New TABLA_CATEGORIASDataTable()
        End Function

        Friend Sub InitVars()
            Me.columnCODIGO_CATEGORIA = MyBase.Columns("CODIGO_CATEGORIA")
        End Sub

        Private Sub InitClass()
            Me.columnCODIGO_CATEGORIA = New Global.System.Data.DataColumn("CODIGO_CATEGORIA", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCODIGO_CATEGORIA)
        End Sub

        Public Function NewTABLA_CATEGORIASRow() As TABLA_CATEGORIASRow
            Return CType(Me.NewRow, TABLA_CATEGORIASRow)
        End Function

        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New TABLA_CATEGORIASRow(builder)
        End Function

        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(TABLA_CATEGORIASRow)
        End Function

        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            RaiseEvent TABLA_CATEGORIASRowChanged(Me, New TABLA_CATEGORIASRowChangeEvent(CType(e.Row, TABLA_CATEGORIASRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent TABLA_CATEGORIASRowChanging(Me, New TABLA_CATEGORIASRowChangeEvent(CType(e.Row, TABLA_CATEGORIASRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent TABLA_CATEGORIASRowDeleted(Me, New TABLA_CATEGORIASRowChangeEvent(CType(e.Row, TABLA_CATEGORIASRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent TABLA_CATEGORIASRowDeleting(Me, New TABLA_CATEGORIASRowChangeEvent(CType(e.Row, TABLA_CATEGORIASRow), e.Action))
        End Sub

        Public Sub RemoveTABLA_CATEGORIASRow(ByVal row As TABLA_CATEGORIASRow)
            Me.Rows.Remove(row)
        End Sub

    End Class

    Partial Public Class TABLA_CATEGORIASRow
        Inherits Global.System.Data.DataRow

        Private tableTABLA_CATEGORIAS As TABLA_CATEGORIASDataTable

        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableTABLA_CATEGORIAS = CType(Me.Table, TABLA_CATEGORIASDataTable)
        End Sub

        Public Property CODIGO_CATEGORIA() As Integer
            Get
                Return CType(Me(Me.tableTABLA_CATEGORIAS.CODIGO_CATEGORIAColumn), Integer)
            End Get
            Set
                Me(Me.tableTABLA_CATEGORIAS.CODIGO_CATEGORIAColumn) = value
            End Set
        End Property

    End Class

    Public Class TABLA_CATEGORIASRowChangeEvent
        Inherits Global.System.EventArgs

        Private eventRow As TABLA_CATEGORIASRow

        Private eventAction As Global.System.Data.DataRowAction

        Public Sub New(ByVal row As TABLA_CATEGORIASRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        Public ReadOnly Property Row() As TABLA_CATEGORIASRow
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

    Public Delegate Sub TABLA_CATEGORIASRowChangeEventHandler(ByVal sender As Object, ByVal e As TABLA_CATEGORIASRowChangeEvent)

    Partial Public Class TABLA_AREASDataTable
        Inherits Global.System.Data.TypedTableBase(Of TABLA_AREASRow)

        Private columnCODIGO_AREA As Global.System.Data.DataColumn

        Public Sub New()
            MyBase.New
            Me.TableName = "TABLA_AREAS"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub

        Public ReadOnly Property CODIGO_AREAColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCODIGO_AREA
            End Get
        End Property

        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal index As Integer) As TABLA_AREASRow
            Get
                Return CType(Me.Rows(index), TABLA_AREASRow)
            End Get
        End Property

        Public Event TABLA_AREASRowChanging As TABLA_AREASRowChangeEventHandler

        Public Event TABLA_AREASRowChanged As TABLA_AREASRowChangeEventHandler

        Public Event TABLA_AREASRowDeleting As TABLA_AREASRowChangeEventHandler

        Public Event TABLA_AREASRowDeleted As TABLA_AREASRowChangeEventHandler

        Public Overloads Sub AddTABLA_AREASRow(ByVal row As TABLA_AREASRow)
            Me.Rows.Add(row)
        End Sub

        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As TABLA_AREASDataTable = CType(MyBase.Clone, TABLA_AREASDataTable)
            cln.InitVars
            Return cln
        End Function

        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New TABLA_AREASDataTable()
        End Function

        Friend Sub InitVars()
            Me.columnCODIGO_AREA = MyBase.Columns("CODIGO_AREA")
        End Sub

        Private Sub InitClass()
            Me.columnCODIGO_AREA = New Global.System.Data.DataColumn("CODIGO_AREA", GetType(Short), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCODIGO_AREA)
        End Sub

        Public Function NewTABLA_AREASRow() As TABLA_AREASRow
            Return CType(Me.NewRow, TABLA_AREASRow)
        End Function

        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New TABLA_AREASRow(builder)
        End Function

        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(TABLA_AREASRow)
        End Function

        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            RaiseEvent TABLA_AREASRowChanged(Me, New TABLA_AREASRowChangeEvent(CType(e.Row, TABLA_AREASRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent TABLA_AREASRowChanging(Me, New TABLA_AREASRowChangeEvent(CType(e.Row, TABLA_AREASRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent TABLA_AREASRowDeleted(Me, New TABLA_AREASRowChangeEvent(CType(e.Row, TABLA_AREASRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent TABLA_AREASRowDeleting(Me, New TABLA_AREASRowChangeEvent(CType(e.Row, TABLA_AREASRow), e.Action))
        End Sub

        Public Sub RemoveTABLA_AREASRow(ByVal row As TABLA_AREASRow)
            Me.Rows.Remove(row)
        End Sub

    End Class

    Partial Public Class TABLA_AREASRow
        Inherits Global.System.Data.DataRow

        Private tableTABLA_AREAS As TABLA_AREASDataTable

        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableTABLA_AREAS = CType(Me.Table, TABLA_AREASDataTable)
        End Sub

        Public Property CODIGO_AREA() As Short
            Get
                Return CType(Me(Me.tableTABLA_AREAS.CODIGO_AREAColumn), Short)
            End Get
            Set
                Me(Me.tableTABLA_AREAS.CODIGO_AREAColumn) = value
            End Set
        End Property

    End Class

    Public Class TABLA_AREASRowChangeEvent
        Inherits Global.System.EventArgs

        Private eventRow As TABLA_AREASRow

        Private eventAction As Global.System.Data.DataRowAction

        Public Sub New(ByVal row As TABLA_AREASRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        Public ReadOnly Property Row() As TABLA_AREASRow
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

    Public Delegate Sub TABLA_AREASRowChangeEventHandler(ByVal sender As Object, ByVal e As TABLA_AREASRowChangeEvent)

    Partial Public Class TABLA_SITUACIONES_REVISTADataTable
        Inherits Global.System.Data.TypedTableBase(Of TABLA_SITUACIONES_REVISTARow)

        Private columnCODIGO_SITUACION As Global.System.Data.DataColumn

        Public Sub New()
            MyBase.New
            Me.TableName = "TABLA_SITUACIONES_REVISTA"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub

        Public ReadOnly Property CODIGO_SITUACIONColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCODIGO_SITUACION
            End Get
        End Property

        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal index As Integer) As TABLA_SITUACIONES_REVISTARow
            Get
                Return CType(Me.Rows(index), TABLA_SITUACIONES_REVISTARow)
            End Get
        End Property

        Public Event TABLA_SITUACIONES_REVISTARowChanging As TABLA_SITUACIONES_REVISTARowChangeEventHandler

        Public Event TABLA_SITUACIONES_REVISTARowChanged As TABLA_SITUACIONES_REVISTARowChangeEventHandler

        Public Event TABLA_SITUACIONES_REVISTARowDeleting As TABLA_SITUACIONES_REVISTARowChangeEventHandler

        Public Event TABLA_SITUACIONES_REVISTARowDeleted As TABLA_SITUACIONES_REVISTARowChangeEventHandler

        Public Overloads Sub AddTABLA_SITUACIONES_REVISTARow(ByVal row As TABLA_SITUACIONES_REVISTARow)
            Me.Rows.Add(row)
        End Sub

        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As TABLA_SITUACIONES_REVISTADataTable = CType(MyBase.Clone, TABLA_SITUACIONES_REVISTADataTable)
            cln.InitVars
            Return cln
        End Function

        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New TABLA_SITUACIONES_REVISTADataTable()
        End Function

        Friend Sub InitVars()
            Me.columnCODIGO_SITUACION = MyBase.Columns("CODIGO_SITUACION")
        End Sub

        Private Sub InitClass()
            Me.columnCODIGO_SITUACION = New Global.System.Data.DataColumn("CODIGO_SITUACION", GetType(Byte), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCODIGO_SITUACION)
        End Sub

        Public Function NewTABLA_SITUACIONES_REVISTARow() As TABLA_SITUACIONES_REVISTARow
            Return CType(Me.NewRow, TABLA_SITUACIONES_REVISTARow)
        End Function

        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New TABLA_SITUACIONES_REVISTARow(builder)
        End Function

        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(TABLA_SITUACIONES_REVISTARow)
        End Function

        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            RaiseEvent TABLA_SITUACIONES_REVISTARowChanged(Me, New TABLA_SITUACIONES_REVISTARowChangeEvent(CType(e.Row, TABLA_SITUACIONES_REVISTARow), e.Action))
        End Sub

        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent TABLA_SITUACIONES_REVISTARowChanging(Me, New TABLA_SITUACIONES_REVISTARowChangeEvent(CType(e.Row, TABLA_SITUACIONES_REVISTARow), e.Action))
        End Sub

        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent TABLA_SITUACIONES_REVISTARowDeleted(Me, New TABLA_SITUACIONES_REVISTARowChangeEvent(CType(e.Row, TABLA_SITUACIONES_REVISTARow), e.Action))
        End Sub

        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent TABLA_SITUACIONES_REVISTARowDeleting(Me, New TABLA_SITUACIONES_REVISTARowChangeEvent(CType(e.Row, TABLA_SITUACIONES_REVISTARow), e.Action))
        End Sub

        Public Sub RemoveTABLA_SITUACIONES_REVISTARow(ByVal row As TABLA_SITUACIONES_REVISTARow)
            Me.Rows.Remove(row)
        End Sub

    End Class

    Partial Public Class TABLA_SITUACIONES_REVISTARow
        Inherits Global.System.Data.DataRow

        Private tableTABLA_SITUACIONES_REVISTA As TABLA_SITUACIONES_REVISTADataTable

        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableTABLA_SITUACIONES_REVISTA = CType(Me.Table, TABLA_SITUACIONES_REVISTADataTable)
        End Sub

        Public Property CODIGO_SITUACION() As Byte
            Get
                Return CType(Me(Me.tableTABLA_SITUACIONES_REVISTA.CODIGO_SITUACIONColumn), Byte)
            End Get
            Set
                Me(Me.tableTABLA_SITUACIONES_REVISTA.CODIGO_SITUACIONColumn) = value
            End Set
        End Property

    End Class

    Public Class TABLA_SITUACIONES_REVISTARowChangeEvent
        Inherits Global.System.EventArgs

        Private eventRow As TABLA_SITUACIONES_REVISTARow

        Private eventAction As Global.System.Data.DataRowAction

        Public Sub New(ByVal row As TABLA_SITUACIONES_REVISTARow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        Public ReadOnly Property Row() As TABLA_SITUACIONES_REVISTARow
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

    Public Delegate Sub TABLA_SITUACIONES_REVISTARowChangeEventHandler(ByVal sender As Object, ByVal e As TABLA_SITUACIONES_REVISTARowChangeEvent)

End Class
