' Typed DataSet DataSetListadosImputacionContable: the tables, columns and rows its callers use (no .xsd ships with the code).
Option Strict Off
Option Explicit On

Partial Public Class DataSetListadosImputacionContable
    Inherits Global.System.Data.DataSet

    Private tableTABLA_AREAS As TABLA_AREASDataTable

    Public Sub New()
        MyBase.New
        Me.BeginInit
        Me.InitClass
        Me.EndInit
    End Sub

    Public ReadOnly Property TABLA_AREAS() As TABLA_AREASDataTable
        Get
            Return Me.tableTABLA_AREAS
        End Get
    End Property

    Public Overrides Function Clone() As Global.System.Data.DataSet
        Dim cln As DataSetListadosImputacionContable = CType(MyBase.Clone, DataSetListadosImputacionContable)
        cln.InitVars
        Return cln
    End Function

    Friend Sub InitVars()
        Me.tableTABLA_AREAS = CType(MyBase.Tables("TABLA_AREAS"), TABLA_AREASDataTable)
        If (Not (Me.tableTABLA_AREAS) Is Nothing) Then
            Me.tableTABLA_AREAS.InitVars
        End If
    End Sub

    Private Sub InitClass()
        Me.DataSetName = "DataSetListadosImputacionContable"
        Me.tableTABLA_AREAS = New TABLA_AREASDataTable()
        MyBase.Tables.Add(Me.tableTABLA_AREAS)
    End Sub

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

End Class
