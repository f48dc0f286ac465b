' Typed DataSet DataSetListados_movimientos_mensual_pagos: the tables, columns and rows its callers use (no .xsd ships with the code).
Option Strict Off
Option Explicit On

Partial Public Class DataSetListados_movimientos_mensual_pagos
    Inherits Global.System.Data.DataSet

    Private tablePAGOS_VENTANILLA As PAGOS_VENTANILLADataTable

    Public Sub New()
        MyBase.New
        Me.BeginInit
        Me.InitClass
        Me.EndInit
    End Sub

    Public ReadOnly Property PAGOS_VENTANILLA() As PAGOS_VENTANILLADataTable
        Get
            Return Me.tablePAGOS_VENTANILLA
        End Get
    End Property

    Public Overrides Function Clone() As Global.System.Data.DataSet
        Dim cln As DataSetListados_movimientos_mensual_pagos = CType(MyBase.Clone, DataSetListados_movimientos_mensual_pagos)
        cln.InitVars
        Return cln
    End Function

    Friend Sub InitVars()
        Me.tablePAGOS_VENTANILLA = CType(MyBase.Tables("PAGOS_VENTANILLA"), PAGOS_VENTANILLADataTable)
        If (Not (Me.tablePAGOS_VENTANILLA) Is Nothing) Then
            Me.tablePAGOS_VENTANILLA.InitVars
        End If
    End Sub

    Private Sub InitClass()
        Me.DataSetName = "DataSetListados_movimientos_mensual_pagos"
        Me.tablePAGOS_VENTANILLA = New PAGOS_VENTANILLADataTable()
        MyBase.Tables.Add(Me.tablePAGOS_VENTANILLA)
    End Sub

    Partial Public Class PAGOS_VENTANILLADataTable
        Inherits Global.System.Data.TypedTableBase(Of PAGOS_VENTANILLARow)

        Private columnLEGAJO As Global.System.Data.DataColumn

        Private columnNOMBRE As Global.System.Data.DataColumn

        Private columnCUIL As Global.System.Data.DataColumn

        Private columnNUMERO As Global.System.Data.DataColumn

        Private columnDETALLE As Global.System.Data.DataColumn

        Private columnDESCRIPCION_TIPO_PAGO As Global.System.Data.DataColumn

        Private columnIMPORTE As Global.System.Data.DataColumn

        Public Sub New()
            MyBase.New
            Me.TableName = "PAGOS_VENTANILLA"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub

        Public ReadOnly Property LEGAJOColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnLEGAJO
            End Get
        End Property

        Public ReadOnly Property NOMBREColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNOMBRE
            End Get
        End Property

        Public ReadOnly Property CUILColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCUIL
            End Get
        End Property

        Public ReadOnly Property NUMEROColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNUMERO
            End Get
        End Property

        Public ReadOnly Property DETALLEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDETALLE
            End Get
        End Property

        Public ReadOnly Property DESCRIPCION_TIPO_PAGOColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDESCRIPCION_TIPO_PAGO
            End Get
        End Property

        Public ReadOnly Property IMPORTEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIMPORTE
            End Get
        End Property

        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal index As Integer) As PAGOS_VENTANILLARow
            Get
                Return CType(Me.Rows(index), PAGOS_VENTANILLARow)
            End Get
        End Property

        Public Event PAGOS_VENTANILLARowChanging As PAGOS_VENTANILLARowChangeEventHandler

        Public Event PAGOS_VENTANILLARowChanged As PAGOS_VENTANILLARowChangeEventHandler

        Public Event PAGOS_VENTANILLARowDeleting As PAGOS_VENTANILLARowChangeEventHandler

        Public Event PAGOS_VENTANILLARowDeleted As PAGOS_VENTANILLARowChangeEventHandler

        Public Overloads Sub AddPAGOS_VENTANILLARow(ByVal row As PAGOS_VENTANILLARow)
            Me.Rows.Add(row)
        End Sub

        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As PAGOS_VENTANILLADataTable = CType(MyBase.Clone, PAGOS_VENTANILLADataTable)
            cln.InitVars
            Return cln
        End Function

        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New PAGOS_VENTANILLADataTable()
        End Function

        Friend Sub InitVars()
            Me.columnLEGAJO = MyBase.Columns("LEGAJO")
            Me.columnNOMBRE = MyBase.Columns("NOMBRE")
            Me.columnCUIL = MyBase.Columns("CUIL")
            Me.columnNUMERO = MyBase.Columns("NUMERO")
            Me.columnDETALLE = MyBase.Columns("DETALLE")
            Me.columnDESCRIPCION_TIPO_PAGO = MyBase.Columns("DESCRIPCION_TIPO_PAGO")
            Me.columnIMPORTE = MyBase.Columns("IMPORTE")
        End Sub

        Private Sub InitClass()
            Me.columnLEGAJO = New Global.System.Data.DataColumn("LEGAJO", GetType(Long), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLEGAJO)
            Me.columnNOMBRE = New Global.System.Data.DataColumn("NOMBRE", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNOMBRE)
            Me.columnCUIL = New Global.System.Data.DataColumn("CUIL", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCUIL)
            Me.columnNUMERO = New Global.System.Data.DataColumn("NUMERO", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNUMERO)
            Me.columnDETALLE = New Global.System.Data.DataColumn("DETALLE", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDETALLE)
            Me.columnDESCRIPCION_TIPO_PAGO = New Global.System.Data.DataColumn("DESCRIPCION_TIPO_PAGO", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDESCRIPCION_TIPO_PAGO)
            Me.columnIMPORTE = New Global.System.Data.DataColumn("IMPORTE", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIMPORTE)
        End Sub

        Public Function NewPAGOS_VENTANILLARow() As PAGOS_VENTANILLARow
            Return CType(Me.NewRow, PAGOS_VENTANILLARow)
        End Function

        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New PAGOS_VENTANILLARow(builder)
        End Function

        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(PAGOS_VENTANILLARow)
        End Function

        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            RaiseEvent PAGOS_VENTANILLARowChanged(Me, New PAGOS_VENTANILLARowChangeEvent(CType(e.Row, PAGOS_VENTANILLARow), e.Action))
        End Sub

        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent PAGOS_VENTANILLARowChanging(Me, New PAGOS_VENTANILLARowChangeEvent(CType(e.Row, PAGOS_VENTANILLARow), e.Action))
        End Sub

        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent PAGOS_VENTANILLARowDeleted(Me, New PAGOS_VENTANILLARowChangeEvent(CType(e.Row, PAGOS_VENTANILLARow), e.Action))
        End Sub

        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent PAGOS_VENTANILLARowDeleting(Me, New PAGOS_VENTANILLARowChangeEvent(CType(e.Row, PAGOS_VENTANILLARow), e.Action))
        End Sub

        Public Sub RemovePAGOS_VENTANILLARow(ByVal row As PAGOS_VENTANILLARow)
            Me.Rows.Remove(row)
        End Sub

    End Class

    Partial Public Class PAGOS_VENTANILLARow
        Inherits Global.System.Data.DataRow

        Private tablePAGOS_VENTANILLA As PAGOS_VENTANILLADataTable

        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tablePAGOS_VENTANILLA = CType(Me.Table, PAGOS_VENTANILLADataTable)
        End Sub

        Public Property LEGAJO() As Long
            Get
                Return CType(Me(Me.tablePAGOS_VENTANILLA.LEGAJOColumn), Long)
            End Get
            Set
                Me(Me.tablePAGOS_VENTANILLA.LEGAJOColumn) = value
            End Set
        End Property

        Public Property NOMBRE() As String
            Get
                Return CType(Me(Me.tablePAGOS_VENTANILLA.NOMBREColumn), String)
            End Get
            Set
                Me(Me.tablePAGOS_VENTANILLA.NOMBREColumn) = value
            End Set
        End Property

        Public Property CUIL() As String
            Get
                Return CType(Me(Me.tablePAGOS_VENTANILLA.CUILColumn), String)
            End Get
            Set
                Me(Me.tablePAGOS_VENTANILLA.CUILColumn) = value
            End Set
        End Property

        Public Property NUMERO() As Integer
            Get
                Return CType(Me(Me.tablePAGOS_VENTANILLA.NUMEROColumn), Integer)
            End Get
            Set
                Me(Me.tablePAGOS_VENTANILLA.NUMEROColumn) = value
            End Set
        End Property

        Public Property DETALLE() As String
            Get
                Return CType(Me(Me.tablePAGOS_VENTANILLA.DETALLEColumn), String)
            End Get
            Set
                Me(Me.tablePAGOS_VENTANILLA.DETALLEColumn) = value
            End Set
        End Property

        Public Property DESCRIPCION_TIPO_PAGO() As String
            Get
                Return CType(Me(Me.tablePAGOS_VENTANILLA.DESCRIPCION_TIPO_PAGOColumn), String)
            End Get
            Set
                Me(Me.tablePAGOS_VENTANILLA.DESCRIPCION_TIPO_PAGOColumn) = value
            End Set
        End Property

        Public Property IMPORTE() As Decimal
            Get
                Return CType(Me(Me.tablePAGOS_VENTANILLA.IMPORTEColumn), Decimal)
            End Get
            Set
                Me(Me.tablePAGOS_VENTANILLA.IMPORTEColumn) = value
            End Set
        End Property

    End Class

    Public Class PAGOS_VENTANILLARowChangeEvent
        Inherits Global.System.EventArgs

        Private eventRow As PAGOS_VENTANILLARow

        Private eventAction As Global.System.Data.DataRowAction

        Public Sub New(ByVal row As PAGOS_VENTANILLARow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        Public ReadOnly Property Row() As PAGOS_VENTANILLARow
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

    Public Delegate Sub PAGOS_VENTANILLARowChangeEventHandler(ByVal sender As Object, ByVal e As PAGOS_VENTANILLARowChangeEvent)

End Class
