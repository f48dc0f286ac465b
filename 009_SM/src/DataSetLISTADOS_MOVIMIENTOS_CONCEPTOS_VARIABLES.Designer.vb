' Typed DataSet DataSetLISTADOS_MOVIMIENTOS_CONCEPTOS_VARIABLES: the tables, columns and rows its callers use (no .xsd ships with the code).
Option Strict Off
Option Explicit On

Partial Public Class DataSetLISTADOS_MOVIMIENTOS_CONCEPTOS_VARIABLES
    Inherits Global.System.Data.DataSet

    Private tableDATAGRID As DATAGRIDDataTable

    Private tableERRORES As ERRORESDataTable

    Public Sub New()
        MyBase.New
        Me.BeginInit
        Me.InitClass
        Me.EndInit
    End Sub

    Public ReadOnly Property DATAGRID() As DATAGRIDDataTable
        Get
            Return Me.tableDATAGRID
        End Get
    End Property

    Public ReadOnly Property ERRORES() As ERRORESDataTable
        Get
            Return Me.tableERRORES
        End Get
    End Property

    Public Overrides Function Clone() As Global.System.Data.DataSet
        Dim cln As DataSetLISTADOS_MOVIMIENTOS_CONCEPTOS_VARIABLES = CType(MyBase.Clone, DataSetLISTADOS_MOVIMIENTOS_CONCEPTOS_VARIABLES)
        cln.InitVars
        Return cln
    End Function

    Friend Sub InitVars()
        Me.tableDATAGRID = CType(MyBase.Tables("DATAGRID"), DATAGRIDDataTable)
        If (Not (Me.tableDATAGRID) Is Nothing) Then
            Me.tableDATAGRID.InitVars
        End If
        Me.tableERRORES = CType(MyBase.Tables("ERRORES"), ERRORESDataTable)
        If (Not (Me.tableERRORES) Is Nothing) Then
            Me.tableERRORES.InitVars
        End If
    End Sub

    Private Sub InitClass()
        Me.DataSetName = "DataSetLISTADOS_MOVIMIENTOS_CONCEPTOS_VARIABLES"
        Me.tableDATAGRID = New DATAGRIDDataTable()
        MyBase.Tables.Add(Me.tableDATAGRID)
        Me.tableERRORES = New ERRORESDataTable()
        MyBase.Tables.Add(Me.tableERRORES)
    End Sub

    Partial Public Class DATAGRIDDataTable
        Inherits Global.System.Data.TypedTableBase(Of DATAGRIDRow)

        Private columnREGISTRO As Global.System.Data.DataColumn

        Private columnLEGAJO As Global.System.Data.DataColumn

        Private columnNOMBRE As Global.System.Data.DataColumn

        Private columnHORAS As Global.System.Data.DataColumn

        Public Sub New()
            MyBase.New
            Me.TableName = "DATAGRID"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub

        Public ReadOnly Property REGISTROColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnREGISTRO
            End Get
        End Property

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

        Public ReadOnly Property HORASColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnHORAS
            End Get
        End Property

        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal index As Integer) As DATAGRIDRow
            Get
                Return CType(Me.Rows(index), DATAGRIDRow)
            End Get
        End Property

        Public Event DATAGRIDRowChanging As DATAGRIDRowChangeEventHandler

        Public Event DATAGRIDRowChanged As DATAGRIDRowChangeEventHandler

        Public Event DATAGRIDRowDeleting As DATAGRIDRowChangeEventHandler

        Public Event DATAGRIDRowDeleted As DATAGRIDRowChangeEventHandler

        Public Overloads Sub AddDATAGRIDRow(ByVal row As DATAGRIDRow)
            Me.Rows.Add(row)
        End Sub

        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As DATAGRIDDataTable = CType(MyBase.Clone, DATAGRIDDataTable)
            cln.InitVars
            Return cln
        End Function

        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New DATAGRIDDataTable()
        End Function

        Friend Sub InitVars()
            Me.columnREGISTRO = MyBase.Columns("REGISTRO")
            Me.columnLEGAJO = MyBase.Columns("LEGAJO")
            Me.columnNOMBRE = MyBase.Columns("NOMBRE")
            Me.columnHORAS = MyBase.Columns("HORAS")
        End Sub

        Private Sub InitClass()
            Me.columnREGISTRO = New Global.System.Data.DataColumn("REGISTRO", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnREGISTRO)
            Me.columnLEGAJO = New Global.System.Data.DataColumn("LEGAJO", GetType(Long), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLEGAJO)
            Me.columnNOMBRE = New Global.System.Data.DataColumn("NOMBRE", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNOMBRE)
            Me.columnHORAS = New Global.System.Data.DataColumn("HORAS", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnHORAS)
        End Sub

        Public Function NewDATAGRIDRow() As DATAGRIDRow
            Return CType(Me.NewRow, DATAGRIDRow)
        End Function

        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New DATAGRIDRow(builder)
        End Function

        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(DATAGRIDRow)
        End Function

        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            RaiseEvent DATAGRIDRowChanged(Me, New DATAGRIDRowChangeEvent(CType(e.Row, DATAGRIDRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent DATAGRIDRowChanging(Me, New DATAGRIDRowChangeEvent(CType(e.Row, DATAGRIDRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent DATAGRIDRowDeleted(Me, New DATAGRIDRowChangeEvent(CType(e.Row, DATAGRIDRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent DATAGRIDRowDeleting(Me, New DATAGRIDRowChangeEvent(CType(e.Row, DATAGRIDRow), e.Action))
        End Sub

        Public Sub RemoveDATAGRIDRow(ByVal row As DATAGRIDRow)
            Me.Rows.Remove(row)
        End Sub

    End Class

    Partial Public Class DATAGRIDRow
        Inherits Global.System.Data.DataRow

        Private tableDATAGRID As DATAGRIDDataTable

        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableDATAGRID = CType(Me.Table, DATAGRIDDataTable)
        End Sub

        Public Property REGISTRO() As Integer
            Get
                Return CType(Me(Me.tableDATAGRID.REGISTROColumn), Integer)
            End Get
            Set
                Me(Me.tableDATAGRID.REGISTROColumn) = value
            End Set
        End Property

        Public Property LEGAJO() As Long
            Get
                Return CType(Me(Me.tableDATAGRID.LEGAJOColumn), Long)
            End Get
            Set
                Me(Me.tableDATAGRID.LEGAJOColumn) = value
            End Set
        End Property

        Public Property NOMBRE() As String
            Get
                Return CType(Me(Me.tableDATAGRID.NOMBREColumn), String)
            End Get
            Set
                Me(Me.tableDATAGRID.NOMBREColumn) = value
            End Set
        End Property

        Public Property HORAS() As Decimal
            Get
                Return CType(Me(Me.tableDATAGRID.HORASColumn), Decimal)
            End Get
            Set
                Me(Me.tableDATAGRID.HORASColumn) = value
            End Set
        End Property

    End Class

    Public Class DATAGRIDRowChangeEvent
        Inherits Global.System.EventArgs

        Private eventRow As DATAGRIDRow

        Private eventAction As Global.System.Data.DataRowAction

        Public Sub New(ByVal row As DATAGRIDRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        Public ReadOnly Property Row() As DATAGRIDRow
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

    Public Delegate Sub DATAGRIDRowChangeEventHandler(ByVal sender As Object, ByVal e As DATAGRIDRowChangeEvent)

    Partial Public Class ERRORESDataTable
        Inherits Global.System.Data.TypedTableBase(Of ERRORESRow)

        Private columnREGISTRO As Global.System.Data.DataColumn

        Private columnLEGAJO As Global.System.Data.DataColumn

        Private columnNOMBRE As Global.System.Data.DataColumn

        Private columnDESCRIPCION As Global.System.Data.DataColumn

        Public Sub New()
            MyBase.New
            Me.TableName = "ERRORES"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub

        Public ReadOnly Property REGISTROColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnREGISTRO
            End Get
        End Property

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

        Public ReadOnly Property DESCRIPCIONColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDESCRIPCION
            End Get
        End Property

        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal index As Integer) As ERRORESRow
            Get
                Return CType(Me.Rows(index), ERRORESRow)
            End Get
        End Property

        Public Event ERRORESRowChanging As ERRORESRowChangeEventHandler

        Public Event ERRORESRowChanged As ERRORESRowChangeEventHandler

        Public Event ERRORESRowDeleting As ERRORESRowChangeEventHandler

        Public Event ERRORESRowDeleted As ERRORESRowChangeEventHandler

        Public Overloads Sub AddERRORESRow(ByVal row As ERRORESRow)
            Me.Rows.Add(row)
        End Sub

        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As ERRORESDataTable = CType(MyBase.Clone, ERRORESDataTable)
            cln.InitVars
            Return cln
        End Function

        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New ERRORESDataTable()
        End Function

        Friend Sub InitVars()
            Me.columnREGISTRO = MyBase.Columns("REGISTRO")
            Me.columnLEGAJO = MyBase.Columns("LEGAJO")
            Me.columnNOMBRE = MyBase.Columns("NOMBRE")
            Me.columnDESCRIPCION = MyBase.Columns("DESCRIPCION")
        End Sub

        Private Sub InitClass()
            Me.columnREGISTRO = New Global.System.Data.DataColumn("REGISTRO", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnREGISTRO)
            Me.columnLEGAJO = New Global.System.Data.DataColumn("LEGAJO", GetType(Long), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLEGAJO)
            Me.columnNOMBRE = New Global.System.Data.DataColumn("NOMBRE", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNOMBRE)
            Me.columnDESCRIPCION = New Global.System.Data.DataColumn("DESCRIPCION", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDESCRIPCION)
        End Sub

        Public Function NewERRORESRow() As ERRORESRow
            Return CType(Me.NewRow, ERRORESRow)
        End Function

        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New ERRORESRow(builder)
        End Function

        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(ERRORESRow)
        End Function

        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            RaiseEvent ERRORESRowChanged(Me, New ERRORESRowChangeEvent(CType(e.Row, ERRORESRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent ERRORESRowChanging(Me, New ERRORESRowChangeEvent(CType(e.Row, ERRORESRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent ERRORESRowDeleted(Me, New ERRORESRowChangeEvent(CType(e.Row, ERRORESRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent ERRORESRowDeleting(Me, New ERRORESRowChangeEvent(CType(e.Row, ERRORESRow), e.Action))
        End Sub

        Public Sub RemoveERRORESRow(ByVal row As ERRORESRow)
            Me.Rows.Remove(row)
        End Sub

    End Class

    Partial Public Class ERRORESRow
        Inherits Global.System.Data.DataRow

        Private tableERRORES As ERRORESDataTable

        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableERRORES = CType(Me.Table, ERRORESDataTable)
        End Sub

        Public Property REGISTRO() As Integer
            Get
                Return CType(Me(Me.tableERRORES.REGISTROColumn), Integer)
            End Get
            Set
                Me(Me.tableERRORES.REGISTROColumn) = value
            End Set
        End Property

        Public Property LEGAJO() As Long
            Get
                Return CType(Me(Me.tableERRORES.LEGAJOColumn), Long)
            End Get
            Set
                Me(Me.tableERRORES.LEGAJOColumn) = value
            End Set
        End Property

        Public Property NOMBRE() As String
            Get
                Return CType(Me(Me.tableERRORES.NOMBREColumn), String)
            End Get
            Set
                Me(Me.tableERRORES.NOMBREColumn) = value
            End Set
        End Property

        Public Property DESCRIPCION() As String
            Get
                Return CType(Me(Me.tableERRORES.DESCRIPCIONColumn), String)
            End Get
            Set
                Me(Me.tableERRORES.DESCRIPCIONColumn) = value
            End Set
        End Property

    End Class

    Public Class ERRORESRowChangeEvent
        Inherits Global.System.EventArgs

        Private eventRow As ERRORESRow

        Private eventAction As Global.System.Data.DataRowAction

        Public Sub New(ByVal row As ERRORESRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        Public ReadOnly Property Row() As ERRORESRow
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

    Public Delegate Sub ERRORESRowChangeEventHandler(ByVal sender As Object, ByVal e As ERRORESRowChangeEvent)

End Class
