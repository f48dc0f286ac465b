' Typed DataSet DataSetListados_movimientos_saldos_liquidacion: the tables, columns and rows its callers use (no .xsd ships with the code).
Option Strict Off
Option Explicit On

Partial Public Class DataSetListados_movimientos_saldos_liquidacion
    Inherits Global.System.Data.DataSet

    Private tableSALDOS_HABERES As SALDOS_HABERESDataTable

    Public Sub New()
        MyBase.New
        Me.BeginInit
        Me.InitClass
        Me.EndInit
    End Sub

    Public ReadOnly Property SALDOS_HABERES() As SALDOS_HABERESDataTable
        Get
            Return Me.tableSALDOS_HABERES
        End Get
    End Property

    Public Overrides Function Clone() As Global.System.Data.DataSet
        Dim cln As DataSetListados_movimientos_saldos_liquidacion = CType(MyBase.Clone, DataSetListados_movimientos_saldos_liquidacion)
        cln.InitVars
        Return cln
    End Function

    Friend Sub InitVars()
        Me.tableSALDOS_HABERES = CType(MyBase.Tables("SALDOS_HABERES"), SALDOS_HABERESDataTable)
        If (Not (Me.tableSALDOS_HABERES) Is Nothing) Then
            Me.tableSALDOS_HABERES.InitVars
        End If
    End Sub

    Private Sub InitClass()
        Me.DataSetName = "DataSetListados_movimientos_saldos_liquidacion"
        Me.tableSALDOS_HABERES = New SALDOS_HABERESDataTable()
        MyBase.Tables.Add(Me.tableSALDOS_HABERES)
    End Sub

    Partial Public Class SALDOS_HABERESDataTable
        Inherits Global.System.Data.TypedTableBase(Of SALDOS_HABERESRow)

        Private columnLEGAJO As Global.System.Data.DataColumn

        Private columnNOMBRE As Global.System.Data.DataColumn

        Private columnNUMERO_DOCUMENTO As Global.System.Data.DataColumn

        Private columnCUIL As Global.System.Data.DataColumn

        Private columnNUMERO_CUENTA As Global.System.Data.DataColumn

        Private columnIMPORTE_NETO As Global.System.Data.DataColumn

        Private columnIMPORTE_PAGADO As Global.System.Data.DataColumn

        Private columnIMPORTE_SALDO As Global.System.Data.DataColumn

        Public Sub New()
            MyBase.New
            Me.TableName = "SALDOS_HABERES"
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

        Public ReadOnly Property NUMERO_DOCUMENTOColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNUMERO_DOCUMENTO
            End Get
        End Property

        Public ReadOnly Property CUILColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCUIL
            End Get
        End Property

        Public ReadOnly Property NUMERO_CUENTAColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNUMERO_CUENTA
            End Get
        End Property

        Public ReadOnly Property IMPORTE_NETOColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIMPORTE_NETO
            End Get
        End Property

        Public ReadOnly Property IMPORTE_PAGADOColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIMPORTE_PAGADO
            End Get
        End Property

        Public ReadOnly Property IMPORTE_SALDOColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIMPORTE_SALDO
            End Get
        End Property

        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal index As Integer) As SALDOS_HABERESRow
            Get
                Return CType(Me.Rows(index), SALDOS_HABERESRow)
            End Get
        End Property

        Public Event SALDOS_HABERESRowChanging As SALDOS_HABERESRowChangeEventHandler

        Public Event SALDOS_HABERESRowChanged As SALDOS_HABERESRowChangeEventHandler

        Public Event SALDOS_HABERESRowDeleting As SALDOS_HABERESRowChangeEventHandler

        Public Event SALDOS_HABERESRowDeleted As SALDOS_HABERESRowChangeEventHandler

        Public Overloads Sub AddSALDOS_HABERESRow(ByVal row As SALDOS_HABERESRow)
            Me.Rows.Add(row)
        End Sub

        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As SALDOS_HABERESDataTable = CType(MyBase.Clone, SALDOS_HABERESDataTable)
            cln.InitVars
            Return cln
        End Function

        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New SALDOS_HABERESDataTable()
        End Function

        Friend Sub InitVars()
            Me.columnLEGAJO = MyBase.Columns("LEGAJO")
            Me.columnNOMBRE = MyBase.Columns("NOMBRE")
            Me.columnNUMERO_DOCUMENTO = MyBase.Columns("NUMERO_DOCUMENTO")
            Me.columnCUIL = MyBase.Columns("CUIL")
            Me.columnNUMERO_CUENTA = MyBase.Columns("NUMERO_CUENTA")
            Me.columnIMPORTE_NETO = MyBase.Columns("IMPORTE_NETO")
            Me.columnIMPORTE_PAGADO = MyBase.Columns("IMPORTE_PAGADO")
            Me.columnIMPORTE_SALDO = MyBase.Columns("IMPORTE_SALDO")
        End Sub

        Private Sub InitClass()
            Me.columnLEGAJO = New Global.System.Data.DataColumn("LEGAJO", GetType(Long), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLEGAJO)
            Me.columnNOMBRE = New Global.System.Data.DataColumn("NOMBRE", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNOMBRE)
            Me.columnNUMERO_DOCUMENTO = New Global.System.Data.DataColumn("NUMERO_DOCUMENTO", GetType(Long), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNUMERO_DOCUMENTO)
            Me.columnCUIL = New Global.System.Data.DataColumn("CUIL", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCUIL)
            Me.columnNUMERO_CUENTA = New Global.System.Data.DataColumn("NUMERO_CUENTA", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNUMERO_CUENTA)
            Me.columnIMPORTE_NETO = New Global.System.Data.DataColumn("IMPORTE_NETO", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIMPORTE_NETO)
            Me.columnIMPORTE_PAGADO = New Global.System.Data.DataColumn("IMPORTE_PAGADO", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIMPORTE_PAGADO)
            Me.columnIMPORTE_SALDO = New Global.System.Data.DataColumn("IMPORTE_SALDO", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIMPORTE_SALDO)
        End Sub

        Public Function NewSALDOS_HABERESRow() As SALDOS_HABERESRow
            Return CType(Me.NewRow, SALDOS_HABERESRow)
        End Function

        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New SALDOS_HABERESRow(builder)
        End Function

        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(SALDOS_HABERESRow)
        End Function

        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            RaiseEvent SALDOS_HABERESRowChanged(Me, New SALDOS_HABERESRowChangeEvent(CType(e.Row, SALDOS_HABERESRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent SALDOS_HABERESRowChanging(Me, New SALDOS_HABERESRowChangeEvent(CType(e.Row, SALDOS_HABERESRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent SALDOS_HABERESRowDeleted(Me, New SALDOS_HABERESRowChangeEvent(CType(e.Row, SALDOS_HABERESRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent SALDOS_HABERESRowDeleting(Me, New SALDOS_HABERESRowChangeEvent(CType(e.Row, SALDOS_HABERESRow), e.Action))
        End Sub

        Public Sub RemoveSALDOS_HABERESRow(ByVal row As SALDOS_HABERESRow)
            Me.Rows.Remove(row)
        End Sub

    End Class

    Partial Public Class SALDOS_HABERESRow
        Inherits Global.System.Data.DataRow

        Private tableSALDOS_HABERES As SALDOS_HABERESDataTable

        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableSALDOS_HABERES = CType(Me.Table, SALDOS_HABERESDataTable)
        End Sub

        Public Property LEGAJO() As Long
            Get
                Return CType(Me(Me.tableSALDOS_HABERES.LEGAJOColumn), Long)
            End Get
            Set
                Me(Me.tableSALDOS_HABERES.LEGAJOColumn) = value
            End Set
        End Property

        Public Property NOMBRE() As String
            Get
                Return CType(Me(Me.tableSALDOS_HABERES.NOMBREColumn), String)
            End Get
            Set
                Me(Me.tableSALDOS_HABERES.NOMBREColumn) = value
            End Set
        End Property

        Public Property NUMERO_DOCUMENTO() As Long
            Get
                Return CType(Me(Me.tableSALDOS_HABERES.NUMERO_DOCUMENTOColumn), Long)
            End Get
            Set
                Me(Me.tableSALDOS_HABERES.NUMERO_DOCUMENTOColumn) = value
            End Set
        End Property

        Public Property CUIL() As String
            Get
                Return CType(Me(Me.tableSALDOS_HABERES.CUILColumn), String)
            End Get
            Set
                Me(Me.tableSALDOS_HABERES.CUILColumn) = value
            End Set
        End Property

        Public Property NUMERO_CUENTA() As String
            Get
                Return CType(Me(Me.tableSALDOS_HABERES.NUMERO_CUENTAColumn), String)
            End Get
            Set
                Me(Me.tableSALDOS_HABERES.NUMERO_CUENTAColumn) = value
            End Set
        End Property

        Public Property IMPORTE_NETO() As Decimal
            Get
                Return CType(Me(Me.tableSALDOS_HABERES.IMPORTE_NETOColumn), Decimal)
            End Get
            Set
                Me(Me.tableSALDOS_HABERES.IMPORTE_NETOColumn) = value
            End Set
        End Property

        Public Property IMPORTE_PAGADO() As Decimal
            Get
                Return CType(Me(Me.tableSALDOS_HABERES.IMPORTE_PAGADOColumn), Decimal)
            End Get
            Set
                Me(Me.tableSALDOS_HABERES.IMPORTE_PAGADOColumn) = value
            End Set
        End Property

        Public Property IMPORTE_SALDO() As Decimal
            Get
                Return CType(Me(Me.tableSALDOS_HABERES.IMPORTE_SALDOColumn), Decimal)
            End Get
            Set
                Me(Me.tableSALDOS_HABERES.IMPORTE_SALDOColumn) = value
            End Set
        End Property

    End Class

    Public Class SALDOS_HABERESRowChangeEvent
        Inherits Global.System.EventArgs

        Private eventRow As SALDOS_HABERESRow

        Private eventAction As Global.System.Data.DataRowAction

        Public Sub New(ByVal row As SALDOS_HABERESRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        Public ReadOnly Property Row() As SALDOS_HABERESRow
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

    Public Delegate Sub SALDOS_HABERESRowChangeEventHandler(ByVal sender As Object, ByVal e As SALDOS_HABERESRowChangeEvent)

End Class
