' Typed DataSet DataSetImprimir_recibos: the tables, columns and rows its callers use (no .xsd ships with the code).
Option Strict Off
Option Explicit On

Partial Public Class DataSetImprimir_recibos
    Inherits Global.System.Data.DataSet

    Private tableREGISTROS As REGISTROSDataTable

    Private tableRECIBOS As RECIBOSDataTable

    Public Sub New()
        MyBase.New
        Me.BeginInit
        Me.InitClass
        Me.EndInit
    End Sub

    Public ReadOnly Property REGISTROS() As REGISTROSDataTable
        Get
            Return Me.tableREGISTROS
        End Get
    End Property

    Public ReadOnly Property RECIBOS() As RECIBOSDataTable
        Get
            Return Me.tableRECIBOS
        End Get
    End Property

    Public Overrides Function Clone() As Global.System.Data.DataSet
        Dim cln As DataSetImprimir_recibos = CType(MyBase.Clone, DataSetImprimir_recibos)
        cln.InitVars
        Return cln
    End Function

    Friend Sub InitVars()
        Me.tableREGISTROS = CType(MyBase.Tables("REGISTROS"), REGISTROSDataTable)
        If (Not (Me.tableREGISTROS) Is Nothing) Then
            Me.tableREGISTROS.InitVars
        End If
        Me.tableRECIBOS = CType(MyBase.Tables("RECIBOS"), RECIBOSDataTable)
        If (Not (Me.tableRECIBOS) Is Nothing) Then
            Me.tableRECIBOS.InitVars
        End If
    End Sub

    Private Sub InitClass()
        Me.DataSetName = "DataSetImprimir_recibos"
        Me.tableREGISTROS = New REGISTROSDataTable()
        MyBase.Tables.Add(Me.tableREGISTROS)
        Me.tableRECIBOS = New RECIBOSDataTable()
        MyBase.Tables.Add(Me.tableRECIBOS)
    End Sub

    Partial Public Class REGISTROSDataTable
        Inherits Global.System.Data.TypedTableBase(Of REGISTROSRow)

        Private columnANIO As Global.System.Data.DataColumn

        Private columnMES As Global.System.Data.DataColumn

        Private columnLIQUIDACION As Global.System.Data.DataColumn

        Private columnLEGAJO As Global.System.Data.DataColumn

        Public Sub New()
            MyBase.New
            Me.TableName = "REGISTROS"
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

        Public ReadOnly Property LEGAJOColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnLEGAJO
            End Get
        End Property

        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal index As Integer) As REGISTROSRow
            Get
                Return CType(Me.Rows(index), REGISTROSRow)
            End Get
        End Property

        Public Event REGISTROSRowChanging As REGISTROSRowChangeEventHandler

        Public Event REGISTROSRowChanged As REGISTROSRowChangeEventHandler

        Public Event REGISTROSRowDeleting As REGISTROSRowChangeEventHandler

        Public Event REGISTROSRowDeleted As REGISTROSRowChangeEventHandler

        Public Overloads Sub AddREGISTROSRow(ByVal row As REGISTROSRow)
            Me.Rows.Add(row)
        End Sub

        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As REGISTROSDataTable = CType(MyBase.Clone, REGISTROSDataTable)
            cln.InitVars
            Return cln
        End Function

        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New REGISTROSDataTable()
        End Function

        Friend Sub InitVars()
            Me.columnANIO = MyBase.Columns("ANIO")
            Me.columnMES = MyBase.Columns("MES")
            Me.columnLIQUIDACION = MyBase.Columns("LIQUIDACION")
            Me.columnLEGAJO = MyBase.Columns("LEGAJO")
        End Sub

        Private Sub InitClass()
            Me.columnANIO = New Global.System.Data.DataColumn("ANIO", GetType(Short), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnANIO)
            Me.columnMES = New Global.System.Data.DataColumn("MES", GetType(Short), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMES)
            Me.columnLIQUIDACION = New Global.System.Data.DataColumn("LIQUIDACION", GetType(Short), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLIQUIDACION)
            Me.columnLEGAJO = New Global.System.Data.DataColumn("LEGAJO", GetType(Long), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLEGAJO)
        End Sub

        Public Function NewREGISTROSRow() As REGISTROSRow
            Return CType(Me.NewRow, REGISTROSRow)
        End Function

        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New REGISTROSRow(builder)
        End Function

        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(REGISTROSRow)
        End Function

        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            RaiseEvent REGISTROSRowChanged(Me, New REGISTROSRowChangeEvent(CType(e.Row, REGISTROSRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent REGISTROSRowChanging(Me, New REGISTROSRowChangeEvent(CType(e.Row, REGISTROSRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent REGISTROSRowDeleted(Me, New REGISTROSRowChangeEvent(CType(e.Row, REGISTROSRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent REGISTROSRowDeleting(Me, New REGISTROSRowChangeEvent(CType(e.Row, REGISTROSRow), e.Action))
        End Sub

        Public Sub RemoveREGISTROSRow(ByVal row As REGISTROSRow)
            Me.Rows.Remove(row)
        End Sub

    End Class

    Partial Public Class REGISTROSRow
        Inherits Global.System.Data.DataRow

        Private tableREGISTROS As REGISTROSDataTable

        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableREGISTROS = CType(Me.Table, REGISTROSDataTable)
        End Sub

        Public Property ANIO() As Short
            Get
                Return CType(Me(Me.tableREGISTROS.ANIOColumn), Short)
            End Get
            Set
                Me(Me.tableREGISTROS.ANIOColumn) = value
            End Set
        End Property

        Public Property MES() As Short
            Get
                Return CType(Me(Me.tableREGISTROS.MESColumn), Short)
            End Get
            Set
                Me(Me.tableREGISTROS.MESColumn) = value
            End Set
        End Property

        Public Property LIQUIDACION() As Short
            Get
                Return CType(Me(Me.tableREGISTROS.LIQUIDACIONColumn), Short)
            End Get
            Set
                Me(Me.tableREGISTROS.LIQUIDACIONColumn) = value
            End Set
        End Property

        Public Property LEGAJO() As Long
            Get
                Return CType(Me(Me.tableREGISTROS.LEGAJOColumn), Long)
            End Get
            Set
                Me(Me.tableREGISTROS.LEGAJOColumn) = value
            End Set
        End Property

    End Class

    Public Class REGISTROSRowChangeEvent
        Inherits Global.System.EventArgs

        Private eventRow As REGISTROSRow

        Private eventAction As Global.System.Data.DataRowAction

        Public Sub New(ByVal row As REGISTROSRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        Public ReadOnly Property Row() As REGISTROSRow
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

    Public Delegate Sub REGISTROSRowChangeEventHandler(ByVal sender As Object, ByVal e As REGISTROSRowChangeEvent)

    Partial Public Class RECIBOSDataTable
        Inherits Global.System.Data.TypedTableBase(Of RECIBOSRow)

        Private columnANIO As Global.System.Data.DataColumn

        Private columnMES As Global.System.Data.DataColumn

        Private columnLIQUIDACION As Global.System.Data.DataColumn

        Private columnLEGAJO As Global.System.Data.DataColumn

        Public Sub New()
            MyBase.New
            Me.TableName = "RECIBOS"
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

        Public ReadOnly Property LEGAJOColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnLEGAJO
            End Get
        End Property

        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal index As Integer) As RECIBOSRow
            Get
                Return CType(Me.Rows(index), RECIBOSRow)
            End Get
        End Property

        Public Event RECIBOSRowChanging As RECIBOSRowChangeEventHandler

        Public Event RECIBOSRowChanged As RECIBOSRowChangeEventHandler

        Public Event RECIBOSRowDeleting As RECIBOSRowChangeEventHandler

        Public Event RECIBOSRowDeleted As RECIBOSRowChangeEventHandler

        Public Overloads Sub AddRECIBOSRow(ByVal row As RECIBOSRow)
            Me.Rows.Add(row)
        End Sub

        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As RECIBOSDataTable = CType(MyBase.Clone, RECIBOSDataTable)
            cln.InitVars
            Return cln
        End Function

        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New RECIBOSDataTable()
        End Function

        Friend Sub InitVars()
            Me.columnANIO = MyBase.Columns("ANIO")
            Me.columnMES = MyBase.Columns("MES")
            Me.columnLIQUIDACION = MyBase.Columns("LIQUIDACION")
            Me.columnLEGAJO = MyBase.Columns("LEGAJO")
        End Sub

        Private Sub InitClass()
            Me.columnANIO = New Global.System.Data.DataColumn("ANIO", GetType(Short), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnANIO)
            Me.columnMES = New Global.System.Data.DataColumn("MES", GetType(Short), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMES)
            Me.columnLIQUIDACION = New Global.System.Data.DataColumn("LIQUIDACION", GetType(Short), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLIQUIDACION)
            Me.columnLEGAJO = New Global.System.Data.DataColumn("LEGAJO", GetType(Long), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLEGAJO)
        End Sub

        Public Function NewRECIBOSRow() As RECIBOSRow
            Return CType(Me.NewRow, RECIBOSRow)
        End Function

        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New RECIBOSRow(builder)
        End Function

        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(RECIBOSRow)
        End Function

        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            RaiseEvent RECIBOSRowChanged(Me, New RECIBOSRowChangeEvent(CType(e.Row, RECIBOSRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent RECIBOSRowChanging(Me, New RECIBOSRowChangeEvent(CType(e.Row, RECIBOSRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent RECIBOSRowDeleted(Me, New RECIBOSRowChangeEvent(CType(e.Row, RECIBOSRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent RECIBOSRowDeleting(Me, New RECIBOSRowChangeEvent(CType(e.Row, RECIBOSRow), e.Action))
        End Sub

        Public Sub RemoveRECIBOSRow(ByVal row As RECIBOSRow)
            Me.Rows.Remove(row)
        End Sub

    End Class

    Partial Public Class RECIBOSRow
        Inherits Global.System.Data.DataRow

        Private tableRECIBOS As RECIBOSDataTable

        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableRECIBOS = CType(Me.Table, RECIBOSDataTable)
        End Sub

        Public Property ANIO() As Short
            Get
                Return CType(Me(Me.tableRECIBOS.ANIOColumn), Short)
            End Get
            Set
                Me(Me.tableRECIBOS.ANIOColumn) = value
            End Set
        End Property

        Public Property MES() As Short
            Get
                Return CType(Me(Me.tableRECIBOS.MESColumn), Short)
            End Get
            Set
                Me(Me.tableRECIBOS.MESColumn) = value
            End Set
        End Property

        Public Property LIQUIDACION() As Short
            Get
                Return CType(Me(Me.tableRECIBOS.LIQUIDACIONColumn), Short)
            End Get
            Set
                Me(Me.tableRECIBOS.LIQUIDACIONColumn) = value
            End Set
        End Property

        Public Property LEGAJO() As Long
            Get
                Return CType(Me(Me.tableRECIBOS.LEGAJOColumn), Long)
            End Get
            Set
                Me(Me.tableRECIBOS.LEGAJOColumn) = value
            End Set
        End Property

    End Class

    Public Class RECIBOSRowChangeEvent
        Inherits Global.System.EventArgs

        Private eventRow As RECIBOSRow

        Private eventAction As Global.System.Data.DataRowAction

        Public Sub New(ByVal row As RECIBOSRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        Public ReadOnly Property Row() As RECIBOSRow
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

    Public Delegate Sub RECIBOSRowChangeEventHandler(ByVal sender As Object, ByVal e As RECIBOSRowChangeEvent)

End Class
