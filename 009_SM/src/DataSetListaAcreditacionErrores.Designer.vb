' Typed DataSet DataSetListaAcreditacionErrores: the tables, columns and rows its callers use (no .xsd ships with the code).
Option Strict Off
Option Explicit On

Partial Public Class DataSetListaAcreditacionErrores
    Inherits Global.System.Data.DataSet

    Private tableDataTableListaAcreditacionErrores As DataTableListaAcreditacionErroresDataTable

    Public Sub New()
        MyBase.New
        Me.BeginInit
        Me.InitClass
        Me.EndInit
    End Sub

    Public ReadOnly Property DataTableListaAcreditacionErrores() As DataTableListaAcreditacionErroresDataTable
        Get
            Return Me.tableDataTableListaAcreditacionErrores
        End Get
    End Property

    Public Overrides Function Clone() As Global.System.Data.DataSet
        Dim cln As DataSetListaAcreditacionErrores = CType(MyBase.Clone, DataSetListaAcreditacionErrores)
        cln.InitVars
        Return cln
    End Function

    Friend Sub InitVars()
        Me.tableDataTableListaAcreditacionErrores = CType(MyBase.Tables("DataTableListaAcreditacionErrores"), DataTableListaAcreditacionErroresDataTable)
        If (Not (Me.tableDataTableListaAcreditacionErrores) Is Nothing) Then
            Me.tableDataTableListaAcreditacionErrores.InitVars
        End If
    End Sub

    Private Sub InitClass()
        Me.DataSetName = "DataSetListaAcreditacionErrores"
        Me.tableDataTableListaAcreditacionErrores = New DataTableListaAcreditacionErroresDataTable()
        MyBase.Tables.Add(Me.tableDataTableListaAcreditacionErrores)
    End Sub

    Partial Public Class DataTableListaAcreditacionErroresDataTable
        Inherits Global.System.Data.TypedTableBase(Of DataTableListaAcreditacionErroresRow)

        Private columnLEGAJO As Global.System.Data.DataColumn

        Private columnNOMBRE As Global.System.Data.DataColumn

        Private columnNUMERO_DOCUMENTO As Global.System.Data.DataColumn

        Private columnERRORES As Global.System.Data.DataColumn

        Public Sub New()
            MyBase.New
            Me.TableName = "DataTableListaAcreditacionErrores"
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

        Public ReadOnly Property ERRORESColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnERRORES
            End Get
        End Property

        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal index As Integer) As DataTableListaAcreditacionErroresRow
            Get
                Return CType(Me.Rows(index), DataTableListaAcreditacionErroresRow)
            End Get
        End Property

        Public Event DataTableListaAcreditacionErroresRowChanging As DataTableListaAcreditacionErroresRowChangeEventHandler

        Public Event DataTableListaAcreditacionErroresRowChanged As DataTableListaAcreditacionErroresRowChangeEventHandler

        Public Event DataTableListaAcreditacionErroresRowDeleting As DataTableListaAcreditacionErroresRowChangeEventHandler

        Public Event DataTableListaAcreditacionErroresRowDeleted As DataTableListaAcreditacionErroresRowChangeEventHandler

        Public Overloads Sub AddDataTableListaAcreditacionErroresRow(ByVal row As DataTableListaAcreditacionErroresRow)
            Me.Rows.Add(row)
        End Sub

        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As DataTableListaAcreditacionErroresDataTable = CType(MyBase.Clone, DataTableListaAcreditacionErroresDataTable)
            cln.InitVars
            Return cln
        End Function

        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New DataTableListaAcreditacionErroresDataTable()
        End Function

        Friend Sub InitVars()
            Me.columnLEGAJO = MyBase.Columns("LEGAJO")
            Me.columnNOMBRE = MyBase.Columns("NOMBRE")
            Me.columnNUMERO_DOCUMENTO = MyBase.Columns("NUMERO_DOCUMENTO")
            Me.columnERRORES = MyBase.Columns("ERRORES")
        End Sub

        Private Sub InitClass()
            Me.columnLEGAJO = New Global.System.Data.DataColumn("LEGAJO", GetType(Long), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLEGAJO)
            Me.columnNOMBRE = New Global.System.Data.DataColumn("NOMBRE", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNOMBRE)
            Me.columnNUMERO_DOCUMENTO = New Global.System.Data.DataColumn("NUMERO_DOCUMENTO", GetType(Long), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNUMERO_DOCUMENTO)
            Me.columnERRORES = New Global.System.Data.DataColumn("ERRORES", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnERRORES)
        End Sub

        Public Function NewDataTableListaAcreditacionErroresRow() As DataTableListaAcreditacionErroresRow
            Return CType(Me.NewRow, DataTableListaAcreditacionErroresRow)
        End Function

        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New DataTableListaAcreditacionErroresRow(builder)
        End Function

        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(DataTableListaAcreditacionErroresRow)
        End Function

        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            RaiseEvent DataTableListaAcreditacionErroresRowChanged(Me, New DataTableListaAcreditacionErroresRowChangeEvent(CType(e.Row, DataTableListaAcreditacionErroresRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent DataTableListaAcreditacionErroresRowChanging(Me, New DataTableListaAcreditacionErroresRowChangeEvent(CType(e.Row, DataTableListaAcreditacionErroresRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent DataTableListaAcreditacionErroresRowDeleted(Me, New DataTableListaAcreditacionErroresRowChangeEvent(CType(e.Row, DataTableListaAcreditacionErroresRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent DataTableListaAcreditacionErroresRowDeleting(Me, New DataTableListaAcreditacionErroresRowChangeEvent(CType(e.Row, DataTableListaAcreditacionErroresRow), e.Action))
        End Sub

        Public Sub RemoveDataTableListaAcreditacionErroresRow(ByVal row As DataTableListaAcreditacionErroresRow)
            Me.Rows.Remove(row)
        End Sub

    End Class

    Partial Public Class DataTableListaAcreditacionErroresRow
        Inherits Global.System.Data.DataRow

        Private tableDataTableListaAcreditacionErrores As DataTableListaAcreditacionErroresDataTable

        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableDataTableListaAcreditacionErrores = CType(Me.Table, DataTableListaAcreditacionErroresDataTable)
        End Sub

        Public Property LEGAJO() As Long
            Get
                Return CType(Me(Me.tableDataTableListaAcreditacionErrores.LEGAJOColumn), Long)
            End Get
            Set
                Me(Me.tableDataTableListaAcreditacionErrores.LEGAJOColumn) = value
            End Set
        End Property

        Public Property NOMBRE() As String
            Get
                Return CType(Me(Me.tableDataTableListaAcreditacionErrores.NOMBREColumn), String)
            End Get
            Set
                Me(Me.tableDataTableListaAcreditacionErrores.NOMBREColumn) = value
            End Set
        End Property

        Public Property NUMERO_DOCUMENTO() As Long
            Get
                Return CType(Me(Me.tableDataTableListaAcreditacionErrores.NUMERO_DOCUMENTOColumn), Long)
            End Get
            Set
                Me(Me.tableDataTableListaAcreditacionErrores.NUMERO_DOCUMENTOColumn) = value
            End Set
        End Property

        Public Property ERRORES() As String
            Get
                Return CType(Me(Me.tableDataTableListaAcreditacionErrores.ERRORESColumn), String)
            End Get
            Set
                Me(Me.tableDataTableListaAcreditacionErrores.ERRORESColumn) = value
            End Set
        End Property

    End Class

    Public Class DataTableListaAcreditacionErroresRowChangeEvent
        Inherits Global.System.EventArgs

        Private eventRow As DataTableListaAcreditacionErroresRow

        Private eventAction As Global.System.Data.DataRowAction

        Public Sub New(ByVal row As DataTableListaAcreditacionErroresRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        Public ReadOnly Property Row() As DataTableListaAcreditacionErroresRow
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

    Public Delegate Sub DataTableListaAcreditacionErroresRowChangeEventHandler(ByVal sender As Object, ByVal e As DataTableListaAcreditacionErroresRowChangeEvent)

End Class
