' Typed DataSet DataSetListadosMovimientosImprimirRecibos: the tables, columns and rows its callers use (no .xsd ships with the code).
Option Strict Off
Option Explicit On

Partial Class DataSetListadosMovimientosImprimirRecibos
    Private tableREGISTROS As REGISTROSDataTable

    Private tableRECIBOS As RECIBOSDataTable

    Private tableAREAS As AREASDataTable

    Private tableCONCEPTOS As CONCEPTOSDataTable

    Private tableLIQUIDACIONES As LIQUIDACIONESDataTable

    Private tableLIQUIDACIONES_RECIBOS As LIQUIDACIONES_RECIBOSDataTable

    Private tableLIQUIDACIONES_RECIBOS_CONCEPTOS As LIQUIDACIONES_RECIBOS_CONCEPTOSDataTable

    Private tableERRORES As ERRORESDataTable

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

    Public ReadOnly Property AREAS() As AREASDataTable
        Get
            Return Me.tableAREAS
        End Get
    End Property

    Public ReadOnly Property CONCEPTOS() As CONCEPTOSDataTable
        Get
            Return Me.tableCONCEPTOS
        End Get
    End Property

    Public ReadOnly Property LIQUIDACIONES() As LIQUIDACIONESDataTable
        Get
            Return Me.tableLIQUIDACIONES
        End Get
    End Property

    Public ReadOnly Property LIQUIDACIONES_RECIBOS() As LIQUIDACIONES_RECIBOSDataTable
        Get
            Return Me.tableLIQUIDACIONES_RECIBOS
        End Get
    End Property

    Public ReadOnly Property LIQUIDACIONES_RECIBOS_CONCEPTOS() As LIQUIDACIONES_RECIBOS_CONCEPTOSDataTable
        Get
            Return Me.tableLIQUIDACIONES_RECIBOS_CONCEPTOS
        End Get
    End Property

    Public ReadOnly Property ERRORES() As ERRORESDataTable
        Get
            Return Me.tableERRORES
        End Get
    End Property

    Public Overrides Function Clone() As Global.System.Data.DataSet
        Dim cln As DataSetListadosMovimientosImprimirRecibos = CType(MyBase.Clone, DataSetListadosMovimientosImprimirRecibos)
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
        Me.tableAREAS = CType(MyBase.Tables("AREAS"), AREASDataTable)
        If (Not (Me.tableAREAS) Is Nothing) Then
            Me.tableAREAS.InitVars
        End If
        Me.tableCONCEPTOS = CType(MyBase.Tables("CONCEPTOS"), CONCEPTOSDataTable)
        If (Not (Me.tableCONCEPTOS) Is Nothing) Then
            Me.tableCONCEPTOS.InitVars
        End If
        Me.tableLIQUIDACIONES = CType(MyBase.Tables("LIQUIDACIONES"), LIQUIDACIONESDataTable)
        If (Not (Me.tableLIQUIDACIONES) Is Nothing) Then
            Me.tableLIQUIDACIONES.InitVars
        End If
        Me.tableLIQUIDACIONES_RECIBOS = CType(MyBase.Tables("LIQUIDACIONES_RECIBOS"), LIQUIDACIONES_RECIBOSDataTable)
        If (Not (Me.tableLIQUIDACIONES_RECIBOS) Is Nothing) Then
            Me.tableLIQUIDACIONES_RECIBOS.InitVars
        End If
        Me.tableLIQUIDACIONES_RECIBOS_CONCEPTOS = CType(MyBase.Tables("LIQUIDACIONES_RECIBOS_CONCEPTOS"), LIQUIDACIONES_RECIBOS_CONCEPTOSDataTable)
        If (Not (Me.tableLIQUIDACIONES_RECIBOS_CONCEPTOS) Is Nothing) Then
            Me.tableLIQUIDACIONES_RECIBOS_CONCEPTOS.InitVars
        End If
        Me.tableERRORES = CType(MyBase.Tables("ERRORES"), ERRORESDataTable)
        If (Not (Me.tableERRORES) Is Nothing) Then
            Me.tableERRORES.InitVars
        End If
    End Sub

    Private Sub InitClass()
        Me.DataSetName = "DataSetListadosMovimientosImprimirRecibos"
        Me.tableREGISTROS = New REGISTROSDataTable()
        MyBase.Tables.Add(Me.tableREGISTROS)
        Me.tableRECIBOS = New RECIBOSDataTable()
        MyBase.Tables.Add(Me.tableRECIBOS)
        Me.tableAREAS = New AREASDataTable()
        MyBase.Tables.Add(Me.tableAREAS)
        Me.tableCONCEPTOS = New CONCEPTOSDataTable()
        MyBase.Tables.Add(Me.tableCONCEPTOS)
        Me.tableLIQUIDACIONES = New LIQUIDACIONESDataTable()
        MyBase.Tables.Add(Me.tableLIQUIDACIONES)
        Me.tableLIQUIDACIONES_RECIBOS = New LIQUIDACIONES_RECIBOSDataTable()
        MyBase.Tables.Add(Me.tableLIQUIDACIONES_RECIBOS)
        Me.tableLIQUIDACIONES_RECIBOS_CONCEPTOS = New LIQUIDACIONES_RECIBOS_CONCEPTOSDataTable()
        MyBase.Tables.Add(Me.tableLIQUIDACIONES_RECIBOS_CONCEPTOS)
        Me.tableERRORES = New ERRORESDataTable()
        MyBase.Tables.Add(Me.tableERRORES)
    End Sub

    Partial Public Class REGISTROSDataTable
        Inherits Global.System.Data.TypedTableBase(Of REGISTROSRow)

        Private columnANIO As Global.System.Data.DataColumn

        Private columnMES As Global.System.Data.DataColumn

        Private columnLIQUIDACION As Global.System.Data.DataColumn

        Private columnLEGAJO As Global.System.Data.DataColumn

        Private columnCOPIA As Global.System.Data.DataColumn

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

        Public ReadOnly Property COPIAColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCOPIA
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
            Me.columnCOPIA = MyBase.Columns("COPIA")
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
            Me.columnCOPIA = New Global.System.Data.DataColumn("COPIA", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCOPIA)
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

        Public Property COPIA() As Integer
            Get
                Return CType(Me(Me.tableREGISTROS.COPIAColumn), Integer)
            End Get
            Set
                Me(Me.tableREGISTROS.COPIAColumn) = value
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

        Private columnNOMBRE As Global.System.Data.DataColumn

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

        Public ReadOnly Property NOMBREColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNOMBRE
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
            Me.columnNOMBRE = MyBase.Columns("NOMBRE")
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
            Me.columnNOMBRE = New Global.System.Data.DataColumn("NOMBRE", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNOMBRE)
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

        Public Property NOMBRE() As String
            Get
                Return CType(Me(Me.tableRECIBOS.NOMBREColumn), String)
            End Get
            Set
                Me(Me.tableRECIBOS.NOMBREColumn) = value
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

    Partial Public Class AREASDataTable
        Inherits Global.System.Data.TypedTableBase(Of AREASRow)

        Private columnCODIGO As Global.System.Data.DataColumn

        Private columnDESCRIPCION As Global.System.Data.DataColumn

        Private columnFIRMA_RECIBOS As Global.System.Data.DataColumn

        Public Sub New()
            MyBase.New
            Me.TableName = "AREAS"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub

        Public ReadOnly Property CODIGOColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCODIGO
            End Get
        End Property

        Public ReadOnly Property DESCRIPCIONColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDESCRIPCION
            End Get
        End Property

        Public ReadOnly Property FIRMA_RECIBOSColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnFIRMA_RECIBOS
            End Get
        End Property

        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal index As Integer) As AREASRow
            Get
                Return CType(Me.Rows(index), AREASRow)
            End Get
        End Property

        Public Event AREASRowChanging As AREASRowChangeEventHandler

        Public Event AREASRowChanged As AREASRowChangeEventHandler

        Public Event AREASRowDeleting As AREASRowChangeEventHandler

        Public Event AREASRowDeleted As AREASRowChangeEventHandler

        Public Overloads Sub AddAREASRow(ByVal row As AREASRow)
            Me.Rows.Add(row)
        End Sub

        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As AREASDataTable = CType(MyBase.Clone, AREASDataTable)
            cln.InitVars
            Return cln
        End Function

        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New AREASDataTable()
        End Function

        Friend Sub InitVars()
            Me.columnCODIGO = MyBase.Columns("CODIGO")
            Me.columnDESCRIPCION = MyBase.Columns("DESCRIPCION")
            Me.columnFIRMA_RECIBOS = MyBase.Columns("FIRMA_RECIBOS")
        End Sub

        Private Sub InitClass()
            Me.columnCODIGO = New Global.System.Data.DataColumn("CODIGO", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCODIGO)
            Me.columnDESCRIPCION = New Global.System.Data.DataColumn("DESCRIPCION", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDESCRIPCION)
            Me.columnFIRMA_RECIBOS = New Global.System.Data.DataColumn("FIRMA_RECIBOS", GetType(Byte()), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFIRMA_RECIBOS)
        End Sub

        Public Function NewAREASRow() As AREASRow
            Return CType(Me.NewRow, AREASRow)
        End Function

        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New AREASRow(builder)
        End Function

        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(AREASRow)
        End Function

        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            RaiseEvent AREASRowChanged(Me, New AREASRowChangeEvent(CType(e.Row, AREASRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent AREASRowChanging(Me, New AREASRowChangeEvent(CType(e.Row, AREASRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent AREASRowDeleted(Me, New AREASRowChangeEvent(CType(e.Row, AREASRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent AREASRowDeleting(Me, New AREASRowChangeEvent(CType(e.Row, AREASRow), e.Action))
        End Sub

        Public Sub RemoveAREASRow(ByVal row As AREASRow)
            Me.Rows.Remove(row)
        End Sub

    End Class

    Partial Public Class AREASRow
        Inherits Global.System.Data.DataRow

        Private tableAREAS As AREASDataTable

        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableAREAS = CType(Me.Table, AREASDataTable)
        End Sub

        Public Property CODIGO() As Integer
            Get
                Return CType(Me(Me.tableAREAS.CODIGOColumn), Integer)
            End Get
            Set
                Me(Me.tableAREAS.CODIGOColumn) = value
            End Set
        End Property

        Public Property DESCRIPCION() As String
            Get
                Return CType(Me(Me.tableAREAS.DESCRIPCIONColumn), String)
            End Get
            Set
                Me(Me.tableAREAS.DESCRIPCIONColumn) = value
            End Set
        End Property

        Public Property FIRMA_RECIBOS() As Byte()
            Get
                Return CType(Me(Me.tableAREAS.FIRMA_RECIBOSColumn), Byte())
            End Get
            Set
                Me(Me.tableAREAS.FIRMA_RECIBOSColumn) = value
            End Set
        End Property

    End Class

    Public Class AREASRowChangeEvent
        Inherits Global.System.EventArgs

        Private eventRow As AREASRow

        Private eventAction As Global.System.Data.DataRowAction

        Public Sub New(ByVal row As AREASRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        Public ReadOnly Property Row() As AREASRow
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

    Public Delegate Sub AREASRowChangeEventHandler(ByVal sender As Object, ByVal e As AREASRowChangeEvent)

    Partial Public Class CONCEPTOSDataTable

        Private columnCODIGO As Global.System.Data.DataColumn

        Private columnDESCRIPCION As Global.System.Data.DataColumn

        Private columnFORMULA_MONTO As Global.System.Data.DataColumn

        Private columnFORMULA_VALIDO As Global.System.Data.DataColumn

        Private columnMENSAJE_VALIDO As Global.System.Data.DataColumn

        Private columnFORMULA_IMPORTE As Global.System.Data.DataColumn

        Private columnFORMULA_PORCENTAJE As Global.System.Data.DataColumn

        Private columnFORMULA_PRECIO As Global.System.Data.DataColumn

        Private columnFORMULA_CANTIDAD As Global.System.Data.DataColumn

        Private columnFORMULA_INCLUIR As Global.System.Data.DataColumn

        Private columnTIPO As Global.System.Data.DataColumn

        Private columnSAC As Global.System.Data.DataColumn

        Private columnREDONDEAR_MONTO As Global.System.Data.DataColumn

        Private columnDESDE As Global.System.Data.DataColumn

        Private columnHASTA As Global.System.Data.DataColumn

        Private columnPRINT_CANTIDAD As Global.System.Data.DataColumn

        Private columnPRINT_PORCENTAJE As Global.System.Data.DataColumn

        Private columnPRINT_PRECIO As Global.System.Data.DataColumn

        Private columnRESOLUCION As Global.System.Data.DataColumn

        Private columnCOMENTARIOS As Global.System.Data.DataColumn

        Private columnTIPO_DEJOS As Global.System.Data.DataColumn

        Private columnTIPO_SICOSS As Global.System.Data.DataColumn

        Private columnSICOSS_TIPOREMT As Global.System.Data.DataColumn

        Private columnSICOSS_TIPOREM1 As Global.System.Data.DataColumn

        Private columnSICOSS_TIPOREM2 As Global.System.Data.DataColumn

        Private columnSICOSS_TIPOREM3 As Global.System.Data.DataColumn

        Private columnSICOSS_TIPOREM4 As Global.System.Data.DataColumn

        Private columnSICOSS_TIPOREM5 As Global.System.Data.DataColumn

        Private columnSICOSS_TIPOREM6 As Global.System.Data.DataColumn

        Private columnSICOSS_TIPOREM7 As Global.System.Data.DataColumn

        Private columnSICOSS_TIPOREM8 As Global.System.Data.DataColumn

        Private columnSICOSS_TIPOREM9 As Global.System.Data.DataColumn

        Private columnTIPO_GANANCIAS As Global.System.Data.DataColumn

        Private columnPRORRATEAR_GANANCIAS As Global.System.Data.DataColumn

        Private columnF_ALTA As Global.System.Data.DataColumn

        Private columnF_MODI As Global.System.Data.DataColumn

        Private columnUSUARIO As Global.System.Data.DataColumn

        Private columnCODIGO_CUENTA As Global.System.Data.DataColumn

        Private columnSICOSS_TIPOREM11 As Global.System.Data.DataColumn

        Private columnNOMBRE_JUDICIAL As Global.System.Data.DataColumn

        Private columnCUENTA_JUDICIAL As Global.System.Data.DataColumn

        Private columnCBU_JUDICIAL As Global.System.Data.DataColumn

        Private columnTIPO_CONCEPTO_TC As Global.System.Data.DataColumn

        Public Sub New()
            MyBase.New
            Me.TableName = "CONCEPTOS"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub

        Public ReadOnly Property CODIGOColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCODIGO
            End Get
        End Property

        Public ReadOnly Property DESCRIPCIONColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDESCRIPCION
            End Get
        End Property

        Public ReadOnly Property FORMULA_MONTOColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnFORMULA_MONTO
            End Get
        End Property

        Public ReadOnly Property FORMULA_VALIDOColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnFORMULA_VALIDO
            End Get
        End Property

        Public ReadOnly Property MENSAJE_VALIDOColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMENSAJE_VALIDO
            End Get
        End Property

        Public ReadOnly Property FORMULA_IMPORTEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnFORMULA_IMPORTE
            End Get
        End Property

        Public ReadOnly Property FORMULA_PORCENTAJEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnFORMULA_PORCENTAJE
            End Get
        End Property

        Public ReadOnly Property FORMULA_PRECIOColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnFORMULA_PRECIO
            End Get
        End Property

        Public ReadOnly Property FORMULA_CANTIDADColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnFORMULA_CANTIDAD
            End Get
        End Property

        Public ReadOnly Property FORMULA_INCLUIRColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnFORMULA_INCLUIR
            End Get
        End Property

        Public ReadOnly Property TIPOColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTIPO
            End Get
        End Property

        Public ReadOnly Property SACColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSAC
            End Get
        End Property

        Public ReadOnly Property REDONDEAR_MONTOColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnREDONDEAR_MONTO
            End Get
        End Property

        Public ReadOnly Property DESDEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDESDE
            End Get
        End Property

        Public ReadOnly Property HASTAColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnHASTA
            End Get
        End Property

        Public ReadOnly Property PRINT_CANTIDADColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPRINT_CANTIDAD
            End Get
        End Property

        Public ReadOnly Property PRINT_PORCENTAJEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPRINT_PORCENTAJE
            End Get
        End Property

        Public ReadOnly Property PRINT_PRECIOColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPRINT_PRECIO
            End Get
        End Property

        Public ReadOnly Property RESOLUCIONColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnRESOLUCION
            End Get
        End Property

        Public ReadOnly Property COMENTARIOSColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCOMENTARIOS
            End Get
        End Property

        Public ReadOnly Property TIPO_DEJOSColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTIPO_DEJOS
            End Get
        End Property

        Public ReadOnly Property TIPO_SICOSSColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTIPO_SICOSS
            End Get
        End Property

        Public ReadOnly Property SICOSS_TIPOREMTColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSICOSS_TIPOREMT
            End Get
        End Property

        Public ReadOnly Property SICOSS_TIPOREM1Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnSICOSS_TIPOREM1
            End Get
        End Property

        Public ReadOnly Property SICOSS_TIPOREM2Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnSICOSS_TIPOREM2
            End Get
        End Property

        Public ReadOnly Property SICOSS_TIPOREM3Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnSICOSS_TIPOREM3
            End Get
        End Property

        Public ReadOnly Property SICOSS_TIPOREM4Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnSICOSS_TIPOREM4
            End Get
        End Property

        Public ReadOnly Property SICOSS_TIPOREM5Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnSICOSS_TIPOREM5
            End Get
        End Property

        Public ReadOnly Property SICOSS_TIPOREM6Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnSICOSS_TIPOREM6
            End Get
        End Property

        Public ReadOnly Property SICOSS_TIPOREM7Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnSICOSS_TIPOREM7
            End Get
        End Property

        Public ReadOnly Property SICOSS_TIPOREM8Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnSICOSS_TIPOREM8
            End Get
        End Property

        Public ReadOnly Property SICOSS_TIPOREM9Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnSICOSS_TIPOREM9
            End Get
        End Property

        Public ReadOnly Property TIPO_GANANCIASColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTIPO_GANANCIAS
            End Get
        End Property

        Public ReadOnly Property PRORRATEAR_GANANCIASColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPRORRATEAR_GANANCIAS
            End Get
        End Property

        Public ReadOnly Property F_ALTAColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnF_ALTA
            End Get
        End Property

        Public ReadOnly Property F_MODIColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnF_MODI
            End Get
        End Property

        Public ReadOnly Property USUARIOColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnUSUARIO
            End Get
        End Property

        Public ReadOnly Property CODIGO_CUENTAColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCODIGO_CUENTA
            End Get
        End Property

        Public ReadOnly Property SICOSS_TIPOREM11Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnSICOSS_TIPOREM11
            End Get
        End Property

        Public ReadOnly Property NOMBRE_JUDICIALColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNOMBRE_JUDICIAL
            End Get
        End Property

        Public ReadOnly Property CUENTA_JUDICIALColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCUENTA_JUDICIAL
            End Get
        End Property

        Public ReadOnly Property CBU_JUDICIALColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCBU_JUDICIAL
            End Get
        End Property

        Public ReadOnly Property TIPO_CONCEPTO_TCColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTIPO_CONCEPTO_TC
            End Get
        End Property

        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal index As Integer) As CONCEPTOSRow
            Get
                Return CType(Me.Rows(index), CONCEPTOSRow)
            End Get
        End Property

        Public Event CONCEPTOSRowChanging As CONCEPTOSRowChangeEventHandler

        Public Event CONCEPTOSRowChanged As CONCEPTOSRowChangeEventHandler

    End Class

    Partial Public Class CONCEPTOSRow
        Inherits Global.System.Data.DataRow

        Private tableCONCEPTOS As CONCEPTOSDataTable

        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableCONCEPTOS = CType(Me.Table, CONCEPTOSDataTable)
        End Sub

        Public Property CODIGO() As Integer
            Get
                Return CType(Me(Me.tableCONCEPTOS.CODIGOColumn), Integer)
            End Get
            Set
                Me(Me.tableCONCEPTOS.CODIGOColumn) = value
            End Set
        End Property

        Public Property DESCRIPCION() As String
            Get
                Return CType(Me(Me.tableCONCEPTOS.DESCRIPCIONColumn), String)
            End Get
            Set
                Me(Me.tableCONCEPTOS.DESCRIPCIONColumn) = value
            End Set
        End Property

        Public Property FORMULA_MONTO() As String
            Get
                Return CType(Me(Me.tableCONCEPTOS.FORMULA_MONTOColumn), String)
            End Get
            Set
                Me(Me.tableCONCEPTOS.FORMULA_MONTOColumn) = value
            End Set
        End Property

        Public Property FORMULA_VALIDO() As String
            Get
                Return CType(Me(Me.tableCONCEPTOS.FORMULA_VALIDOColumn), String)
            End Get
            Set
                Me(Me.tableCONCEPTOS.FORMULA_VALIDOColumn) = value
            End Set
        End Property

        Public Property MENSAJE_VALIDO() As String
            Get
                Return CType(Me(Me.tableCONCEPTOS.MENSAJE_VALIDOColumn), String)
            End Get
            Set
                Me(Me.tableCONCEPTOS.MENSAJE_VALIDOColumn) = value
            End Set
        End Property

        Public Property FORMULA_IMPORTE() As String
            Get
                Return CType(Me(Me.tableCONCEPTOS.FORMULA_IMPORTEColumn), String)
            End Get
            Set
                Me(Me.tableCONCEPTOS.FORMULA_IMPORTEColumn) = value
            End Set
        End Property

        Public Property FORMULA_PORCENTAJE() As String
            Get
                Return CType(Me(Me.tableCONCEPTOS.FORMULA_PORCENTAJEColumn), String)
            End Get
            Set
                Me(Me.tableCONCEPTOS.FORMULA_PORCENTAJEColumn) = value
            End Set
        End Property

        Public Property FORMULA_PRECIO() As String
            Get
                Return CType(Me(Me.tableCONCEPTOS.FORMULA_PRECIOColumn), String)
            End Get
            Set
                Me(Me.tableCONCEPTOS.FORMULA_PRECIOColumn) = value
            End Set
        End Property

        Public Property FORMULA_CANTIDAD() As String
            Get
                Return CType(Me(Me.tableCONCEPTOS.FORMULA_CANTIDADColumn), String)
            End Get
            Set
                Me(Me.tableCONCEPTOS.FORMULA_CANTIDADColumn) = value
            End Set
        End Property

        Public Property FORMULA_INCLUIR() As String
            Get
                Return CType(Me(Me.tableCONCEPTOS.FORMULA_INCLUIRColumn), String)
            End Get
            Set
                Me(Me.tableCONCEPTOS.FORMULA_INCLUIRColumn) = value
            End Set
        End Property

        Public Property TIPO() As Byte
            Get
                Return CType(Me(Me.tableCONCEPTOS.TIPOColumn), Byte)
            End Get
            Set
                Me(Me.tableCONCEPTOS.TIPOColumn) = value
            End Set
        End Property

        Public Property SAC() As Boolean
            Get
                Return CType(Me(Me.tableCONCEPTOS.SACColumn), Boolean)
            End Get
            Set
                Me(Me.tableCONCEPTOS.SACColumn) = value
            End Set
        End Property

        Public Property REDONDEAR_MONTO() As Boolean
            Get
                Return CType(Me(Me.tableCONCEPTOS.REDONDEAR_MONTOColumn), Boolean)
            End Get
            Set
                Me(Me.tableCONCEPTOS.REDONDEAR_MONTOColumn) = value
            End Set
        End Property

        Public Property DESDE() As String
            Get
                Return CType(Me(Me.tableCONCEPTOS.DESDEColumn), String)
            End Get
            Set
                Me(Me.tableCONCEPTOS.DESDEColumn) = value
            End Set
        End Property

        Public Property HASTA() As String
            Get
                Return CType(Me(Me.tableCONCEPTOS.HASTAColumn), String)
            End Get
            Set
                Me(Me.tableCONCEPTOS.HASTAColumn) = value
            End Set
        End Property

        Public Property PRINT_CANTIDAD() As Boolean
            Get
                Return CType(Me(Me.tableCONCEPTOS.PRINT_CANTIDADColumn), Boolean)
            End Get
            Set
                Me(Me.tableCONCEPTOS.PRINT_CANTIDADColumn) = value
            End Set
        End Property

        Public Property PRINT_PORCENTAJE() As Boolean
            Get
                Return CType(Me(Me.tableCONCEPTOS.PRINT_PORCENTAJEColumn), Boolean)
            End Get
            Set
                Me(Me.tableCONCEPTOS.PRINT_PORCENTAJEColumn) = value
            End Set
        End Property

        Public Property PRINT_PRECIO() As Boolean
            Get
                Return CType(Me(Me.tableCONCEPTOS.PRINT_PRECIOColumn), Boolean)
            End Get
            Set
                Me(Me.tableCONCEPTOS.PRINT_PRECIOColumn) = value
            End Set
        End Property

        Public Property RESOLUCION() As String
            Get
                Return CType(Me(Me.tableCONCEPTOS.RESOLUCIONColumn), String)
            End Get
            Set
                Me(Me.tableCONCEPTOS.RESOLUCIONColumn) = value
            End Set
        End Property

        Public Property COMENTARIOS() As String
            Get
                Return CType(Me(Me.tableCONCEPTOS.COMENTARIOSColumn), String)
            End Get
            Set
                Me(Me.tableCONCEPTOS.COMENTARIOSColumn) = value
            End Set
        End Property

        Public Property TIPO_DEJOS() As Byte
            Get
                Return CType(Me(Me.tableCONCEPTOS.TIPO_DEJOSColumn), Byte)
            End Get
            Set
                Me(Me.tableCONCEPTOS.TIPO_DEJOSColumn) = value
            End Set
        End Property

        Public Property TIPO_SICOSS() As Short
            Get
                Return CType(Me(Me.tableCONCEPTOS.TIPO_SICOSSColumn), Short)
            End Get
            Set
                Me(Me.tableCONCEPTOS.TIPO_SICOSSColumn) = value
            End Set
        End Property

        Public Property SICOSS_TIPOREMT() As Boolean
            Get
                Return CType(Me(Me.tableCONCEPTOS.SICOSS_TIPOREMTColumn), Boolean)
            End Get
            Set
                Me(Me.tableCONCEPTOS.SICOSS_TIPOREMTColumn) = value
            End Set
        End Property

        Public Property SICOSS_TIPOREM1() As Boolean
            Get
                Return CType(Me(Me.tableCONCEPTOS.SICOSS_TIPOREM1Column), Boolean)
            End Get
            Set
                Me(Me.tableCONCEPTOS.SICOSS_TIPOREM1Column) = value
            End Set
        End Property

        Public Property SICOSS_TIPOREM2() As Boolean
            Get
                Return CType(Me(Me.tableCONCEPTOS.SICOSS_TIPOREM2Column), Boolean)
            End Get
            Set
                Me(Me.tableCONCEPTOS.SICOSS_TIPOREM2Column) = value
            End Set
        End Property

        Public Property SICOSS_TIPOREM3() As Boolean
            Get
                Return CType(Me(Me.tableCONCEPTOS.SICOSS_TIPOREM3Column), Boolean)
            End Get
            Set
                Me(Me.tableCONCEPTOS.SICOSS_TIPOREM3Column) = value
            End Set
        End Property

        Public Property SICOSS_TIPOREM4() As Boolean
            Get
                Return CType(Me(Me.tableCONCEPTOS.SICOSS_TIPOREM4Column), Boolean)
            End Get
            Set
                Me(Me.tableCONCEPTOS.SICOSS_TIPOREM4Column) = value
            End Set
        End Property

        Public Property SICOSS_TIPOREM5() As Boolean
            Get
                Return CType(Me(Me.tableCONCEPTOS.SICOSS_TIPOREM5Column), Boolean)
            End Get
            Set
                Me(Me.tableCONCEPTOS.SICOSS_TIPOREM5Column) = value
            End Set
        End Property

        Public Property SICOSS_TIPOREM6() As Boolean
            Get
                Return CType(Me(Me.tableCONCEPTOS.SICOSS_TIPOREM6Column), Boolean)
            End Get
            Set
                Me(Me.tableCONCEPTOS.SICOSS_TIPOREM6Column) = value
            End Set
        End Property

        Public Property SICOSS_TIPOREM7() As Boolean
            Get
                Return CType(Me(Me.tableCONCEPTOS.SICOSS_TIPOREM7Column), Boolean)
            End Get
            Set
                Me(Me.tableCONCEPTOS.SICOSS_TIPOREM7Column) = value
            End Set
        End Property

        Public Property SICOSS_TIPOREM8() As Boolean
            Get
                Return CType(Me(Me.tableCONCEPTOS.SICOSS_TIPOREM8Column), Boolean)
            End Get
            Set
                Me(Me.tableCONCEPTOS.SICOSS_TIPOREM8Column) = value
            End Set
        End Property

        Public Property SICOSS_TIPOREM9() As Boolean
            Get
                Return CType(Me(Me.tableCONCEPTOS.SICOSS_TIPOREM9Column), Boolean)
            End Get
            Set
                Me(Me.tableCONCEPTOS.SICOSS_TIPOREM9Column) = value
            End Set
        End Property

        Public Property TIPO_GANANCIAS() As Byte
            Get
                Return CType(Me(Me.tableCONCEPTOS.TIPO_GANANCIASColumn), Byte)
            End Get
            Set
                Me(Me.tableCONCEPTOS.TIPO_GANANCIASColumn) = value
            End Set
        End Property

        Public Property PRORRATEAR_GANANCIAS() As Boolean
            Get
                Return CType(Me(Me.tableCONCEPTOS.PRORRATEAR_GANANCIASColumn), Boolean)
            End Get
            Set
                Me(Me.tableCONCEPTOS.PRORRATEAR_GANANCIASColumn) = value
            End Set
        End Property

        Public Property F_ALTA() As Date
            Get
                Return CType(Me(Me.tableCONCEPTOS.F_ALTAColumn), Date)
            End Get
            Set
                Me(Me.tableCONCEPTOS.F_ALTAColumn) = value
            End Set
        End Property

        Public Property F_MODI() As Date
            Get
                Return CType(Me(Me.tableCONCEPTOS.F_MODIColumn), Date)
            End Get
            Set
                Me(Me.tableCONCEPTOS.F_MODIColumn) = value
            End Set
        End Property

        Public Property USUARIO() As String
            Get
                Return CType(Me(Me.tableCONCEPTOS.USUARIOColumn), String)
            End Get
            Set
                Me(Me.tableCONCEPTOS.USUARIOColumn) = value
            End Set
        End Property

        Public Property CODIGO_CUENTA() As Integer
            Get
                Return CType(Me(Me.tableCONCEPTOS.CODIGO_CUENTAColumn), Integer)
            End Get
            Set
                Me(Me.tableCONCEPTOS.CODIGO_CUENTAColumn) = value
            End Set
        End Property

        Public Property SICOSS_TIPOREM11() As Boolean
            Get
                Return CType(Me(Me.tableCONCEPTOS.SICOSS_TIPOREM11Column), Boolean)
            End Get
            Set
                Me(Me.tableCONCEPTOS.SICOSS_TIPOREM11Column) = value
            End Set
        End Property

        Public Property NOMBRE_JUDICIAL() As String
            Get
                Return CType(Me(Me.tableCONCEPTOS.NOMBRE_JUDICIALColumn), String)
            End Get
            Set
                Me(Me.tableCONCEPTOS.NOMBRE_JUDICIALColumn) = value
            End Set
        End Property

        Public Property CUENTA_JUDICIAL() As String
            Get
                Return CType(Me(Me.tableCONCEPTOS.CUENTA_JUDICIALColumn), String)
            End Get
            Set
                Me(Me.tableCONCEPTOS.CUENTA_JUDICIALColumn) = value
            End Set
        End Property

        Public Property CBU_JUDICIAL() As String
            Get
                Return CType(Me(Me.tableCONCEPTOS.CBU_JUDICIALColumn), String)
            End Get
            Set
                Me(Me.tableCONCEPTOS.CBU_JUDICIALColumn) = value
            End Set
        End Property

        Public Property TIPO_CONCEPTO_TC() As Byte
            Get
                Return CType(Me(Me.tableCONCEPTOS.TIPO_CONCEPTO_TCColumn), Byte)
            End Get
            Set
                Me(Me.tableCONCEPTOS.TIPO_CONCEPTO_TCColumn) = value
            End Set
        End Property

    End Class

    Public Class CONCEPTOSRowChangeEvent
        Inherits Global.System.EventArgs

        Private eventRow As CONCEPTOSRow

        Private eventAction As Global.System.Data.DataRowAction

        Public Sub New(ByVal row As CONCEPTOSRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        Public ReadOnly Property Row() As CONCEPTOSRow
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

    Public Delegate Sub CONCEPTOSRowChangeEventHandler(ByVal sender As Object, ByVal e As CONCEPTOSRowChangeEvent)

    Partial Public Class LIQUIDACIONESDataTable
        Inherits Global.System.Data.TypedTableBase(Of LIQUIDACIONESRow)

        Private columnANIO As Global.System.Data.DataColumn

        Private columnMES As Global.System.Data.DataColumn

        Private columnLIQUIDACION As Global.System.Data.DataColumn

        Private columnTIPO As Global.System.Data.DataColumn

        Private columnDESCRIPCION As Global.System.Data.DataColumn

        Private columnGRUPO As Global.System.Data.DataColumn

        Private columnCOMENTARIOS As Global.System.Data.DataColumn

        Private columnCERRADO As Global.System.Data.DataColumn

        Private columnFECHA_RETENCION As Global.System.Data.DataColumn

        Private columnLUGAR_RETENCION As Global.System.Data.DataColumn

        Private columnCLASE As Global.System.Data.DataColumn

        Private columnDESDE As Global.System.Data.DataColumn

        Private columnHASTA As Global.System.Data.DataColumn

        Private columnFECHA_LIQUIDACION As Global.System.Data.DataColumn

        Public Sub New()
            MyBase.New
            Me.TableName = "LIQUIDACIONES"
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

        Public ReadOnly Property TIPOColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTIPO
            End Get
        End Property

        Public ReadOnly Property DESCRIPCIONColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDESCRIPCION
            End Get
        End Property

        Public ReadOnly Property GRUPOColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnGRUPO
            End Get
        End Property

        Public ReadOnly Property COMENTARIOSColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCOMENTARIOS
            End Get
        End Property

        Public ReadOnly Property CERRADOColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCERRADO
            End Get
        End Property

        Public ReadOnly Property FECHA_RETENCIONColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnFECHA_RETENCION
            End Get
        End Property

        Public ReadOnly Property LUGAR_RETENCIONColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnLUGAR_RETENCION
            End Get
        End Property

        Public ReadOnly Property CLASEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCLASE
            End Get
        End Property

        Public ReadOnly Property DESDEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDESDE
            End Get
        End Property

        Public ReadOnly Property HASTAColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnHASTA
            End Get
        End Property

        Public ReadOnly Property FECHA_LIQUIDACIONColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnFECHA_LIQUIDACION
            End Get
        End Property

        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal index As Integer) As LIQUIDACIONESRow
            Get
                Return CType(Me.Rows(index), LIQUIDACIONESRow)
            End Get
        End Property

        Public Event LIQUIDACIONESRowChanging As LIQUIDACIONESRowChangeEventHandler

        Public Event LIQUIDACIONESRowChanged As LIQUIDACIONESRowChangeEventHandler

        Public Event LIQUIDACIONESRowDeleting As LIQUIDACIONESRowChangeEventHandler

        Public Event LIQUIDACIONESRowDeleted As LIQUIDACIONESRowChangeEventHandler

        Public Overloads Sub AddLIQUIDACIONESRow(ByVal row As LIQUIDACIONESRow)
            Me.Rows.Add(row)
        End Sub

        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As LIQUIDACIONESDataTable = CType(MyBase.Clone, LIQUIDACIONESDataTable)
            cln.InitVars
            Return cln
        End Function

        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New LIQUIDACIONESDataTable()
        End Function

        Friend Sub InitVars()
            Me.columnANIO = MyBase.Columns("ANIO")
            Me.columnMES = MyBase.Columns("MES")
            Me.columnLIQUIDACION = MyBase.Columns("LIQUIDACION")
            Me.columnTIPO = MyBase.Columns("TIPO")
            Me.columnDESCRIPCION = MyBase.Columns("DESCRIPCION")
            Me.columnGRUPO = MyBase.Columns("GRUPO")
            Me.columnCOMENTARIOS = MyBase.Columns("COMENTARIOS")
            Me.columnCERRADO = MyBase.Columns("CERRADO")
            Me.columnFECHA_RETENCION = MyBase.Columns("FECHA_RETENCION")
            Me.columnLUGAR_RETENCION = MyBase.Columns("LUGAR_RETENCION")
            Me.columnCLASE = MyBase.Columns("CLASE")
            Me.columnDESDE = MyBase.Columns("DESDE")
            Me.columnHASTA = MyBase.Columns("HASTA")
            Me.columnFECHA_LIQUIDACION = MyBase.Columns("FECHA_LIQUIDACION")
        End Sub

        Private Sub InitClass()
            Me.columnANIO = New Global.System.Data.DataColumn("ANIO", GetType(Short), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnANIO)
            Me.columnMES = New Global.System.Data.DataColumn("MES", GetType(Short), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMES)
            Me.columnLIQUIDACION = New Global.System.Data.DataColumn("LIQUIDACION", GetType(Short), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLIQUIDACION)
            Me.columnTIPO = New Global.System.Data.DataColumn("TIPO", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTIPO)
            Me.columnDESCRIPCION = New Global.System.Data.DataColumn("DESCRIPCION", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDESCRIPCION)
            Me.columnGRUPO = New Global.System.Data.DataColumn("GRUPO", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnGRUPO)
            Me.columnCOMENTARIOS = New Global.System.Data.DataColumn("COMENTARIOS", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCOMENTARIOS)
            Me.columnCERRADO = New Global.System.Data.DataColumn("CERRADO", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCERRADO)
            Me.columnFECHA_RETENCION = New Global.System.Data.DataColumn("FECHA_RETENCION", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFECHA_RETENCION)
            Me.columnLUGAR_RETENCION = New Global.System.Data.DataColumn("LUGAR_RETENCION", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLUGAR_RETENCION)
            Me.columnCLASE = New Global.System.Data.DataColumn("CLASE", GetType(Short), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCLASE)
            Me.columnDESDE = New Global.System.Data.DataColumn("DESDE", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDESDE)
            Me.columnHASTA = New Global.System.Data.DataColumn("HASTA", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnHASTA)
            Me.columnFECHA_LIQUIDACION = New Global.System.Data.DataColumn("FECHA_LIQUIDACION", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFECHA_LIQUIDACION)
        End Sub

        Public Function NewLIQUIDACIONESRow() As LIQUIDACIONESRow
            Return CType(Me.NewRow, LIQUIDACIONESRow)
        End Function

        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New LIQUIDACIONESRow(builder)
        End Function

        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(LIQUIDACIONESRow)
        End Function

        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            RaiseEvent LIQUIDACIONESRowChanged(Me, New LIQUIDACIONESRowChangeEvent(CType(e.Row, LIQUIDACIONESRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent LIQUIDACIONESRowChanging(Me, New LIQUIDACIONESRowChangeEvent(CType(e.Row, LIQUIDACIONESRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent LIQUIDACIONESRowDeleted(Me, New LIQUIDACIONESRowChangeEvent(CType(e.Row, LIQUIDACIONESRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent LIQUIDACIONESRowDeleting(Me, New LIQUIDACIONESRowChangeEvent(CType(e.Row, LIQUIDACIONESRow), e.Action))
        End Sub

        Public Sub RemoveLIQUIDACIONESRow(ByVal row As LIQUIDACIONESRow)
            Me.Rows.Remove(row)
        End Sub

    End Class

    Partial Public Class LIQUIDACIONESRow
        Inherits Global.System.Data.DataRow

        Private tableLIQUIDACIONES As LIQUIDACIONESDataTable

        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableLIQUIDACIONES = CType(Me.Table, LIQUIDACIONESDataTable)
        End Sub

        Public Property ANIO() As Short
            Get
                Return CType(Me(Me.tableLIQUIDACIONES.ANIOColumn), Short)
            End Get
            Set
                Me(Me.tableLIQUIDACIONES.ANIOColumn) = value
            End Set
        End Property

        Public Property MES() As Short
            Get
                Return CType(Me(Me.tableLIQUIDACIONES.MESColumn), Short)
            End Get
            Set
                Me(Me.tableLIQUIDACIONES.MESColumn) = value
            End Set
        End Property

        Public Property LIQUIDACION() As Short
            Get
                Return CType(Me(Me.tableLIQUIDACIONES.LIQUIDACIONColumn), Short)
            End Get
            Set
                Me(Me.tableLIQUIDACIONES.LIQUIDACIONColumn) = value
            End Set
        End Property

        Public Property TIPO() As String
            Get
                Return CType(Me(Me.tableLIQUIDACIONES.TIPOColumn), String)
            End Get
            Set
                Me(Me.tableLIQUIDACIONES.TIPOColumn) = value
            End Set
        End Property

        Public Property DESCRIPCION() As String
            Get
                Return CType(Me(Me.tableLIQUIDACIONES.DESCRIPCIONColumn), String)
            End Get
            Set
                Me(Me.tableLIQUIDACIONES.DESCRIPCIONColumn) = value
            End Set
        End Property

        Public Property GRUPO() As String
            Get
                Return CType(Me(Me.tableLIQUIDACIONES.GRUPOColumn), String)
            End Get
            Set
                Me(Me.tableLIQUIDACIONES.GRUPOColumn) = value
            End Set
        End Property

        Public Property COMENTARIOS() As String
            Get
                Return CType(Me(Me.tableLIQUIDACIONES.COMENTARIOSColumn), String)
            End Get
            Set
                Me(Me.tableLIQUIDACIONES.COMENTARIOSColumn) = value
            End Set
        End Property

        Public Property CERRADO() As Boolean
            Get
                Return CType(Me(Me.tableLIQUIDACIONES.CERRADOColumn), Boolean)
            End Get
            Set
                Me(Me.tableLIQUIDACIONES.CERRADOColumn) = value
            End Set
        End Property

        Public Property FECHA_RETENCION() As Date
            Get
                Return CType(Me(Me.tableLIQUIDACIONES.FECHA_RETENCIONColumn), Date)
            End Get
            Set
                Me(Me.tableLIQUIDACIONES.FECHA_RETENCIONColumn) = value
            End Set
        End Property

        Public Property LUGAR_RETENCION() As String
            Get
                Return CType(Me(Me.tableLIQUIDACIONES.LUGAR_RETENCIONColumn), String)
            End Get
            Set
                Me(Me.tableLIQUIDACIONES.LUGAR_RETENCIONColumn) = value
            End Set
        End Property

        Public Property CLASE() As Short
            Get
                Return CType(Me(Me.tableLIQUIDACIONES.CLASEColumn), Short)
            End Get
            Set
                Me(Me.tableLIQUIDACIONES.CLASEColumn) = value
            End Set
        End Property

        Public Property DESDE() As Date
            Get
                Return CType(Me(Me.tableLIQUIDACIONES.DESDEColumn), Date)
            End Get
            Set
                Me(Me.tableLIQUIDACIONES.DESDEColumn) = value
            End Set
        End Property

        Public Property HASTA() As Date
            Get
                Return CType(Me(Me.tableLIQUIDACIONES.HASTAColumn), Date)
            End Get
            Set
                Me(Me.tableLIQUIDACIONES.HASTAColumn) = value
            End Set
        End Property

        Public Property FECHA_LIQUIDACION() As Date
            Get
                Return CType(Me(Me.tableLIQUIDACIONES.FECHA_LIQUIDACIONColumn), Date)
            End Get
            Set
                Me(Me.tableLIQUIDACIONES.FECHA_LIQUIDACIONColumn) = value
            End Set
        End Property

    End Class

    Public Class LIQUIDACIONESRowChangeEvent
        Inherits Global.System.EventArgs

        Private eventRow As LIQUIDACIONESRow

        Private eventAction As Global.System.Data.DataRowAction

        Public Sub New(ByVal row As LIQUIDACIONESRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        Public ReadOnly Property Row() As LIQUIDACIONESRow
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

    Public Delegate Sub LIQUIDACIONESRowChangeEventHandler(ByVal sender As Object, ByVal e As LIQUIDACIONESRowChangeEvent)

    Partial Public Class LIQUIDACIONES_RECIBOSDataTable

        Private columnANIO As Global.System.Data.DataColumn

        Private columnMES As Global.System.Data.DataColumn

        Private columnLIQUIDACION As Global.System.Data.DataColumn

        Private columnLEGAJO As Global.System.Data.DataColumn

        Private columnNOMBRE As Global.System.Data.DataColumn

        Private columnFECHA As Global.System.Data.DataColumn

        Private columnTIPO_DOCUMENTO As Global.System.Data.DataColumn

        Private columnNUMERO_DOCUMENTO As Global.System.Data.DataColumn

        Private columnCUIL As Global.System.Data.DataColumn

        Private columnSEXO As Global.System.Data.DataColumn

        Private columnESTADO_CIVIL As Global.System.Data.DataColumn

        Private columnTITULO As Global.System.Data.DataColumn

        Private columnINGRESO As Global.System.Data.DataColumn

        Private columnEGRESO As Global.System.Data.DataColumn

        Private columnANTIGUEDAD_ACUMULADA As Global.System.Data.DataColumn

        Private columnCONDICION As Global.System.Data.DataColumn

        Private columnCODIGO_SITUACION As Global.System.Data.DataColumn

        Private columnDESCRIPCION_SITUACION As Global.System.Data.DataColumn

        Private columnANTIGUEDAD As Global.System.Data.DataColumn

        Private columnADHERENTES_OS As Global.System.Data.DataColumn

        Private columnADHERENTES_SF As Global.System.Data.DataColumn

        Private columnDEJOS_REGJUB As Global.System.Data.DataColumn

        Private columnCODIGO_CATEGORIA As Global.System.Data.DataColumn

        Private columnDESCRIPCION_CATEGORIA As Global.System.Data.DataColumn

        Private columnFECHA_CATEGORIA As Global.System.Data.DataColumn

        Private columnCODIGO_CONVENIO As Global.System.Data.DataColumn

        Private columnDESCRIPCION_CONVENIO As Global.System.Data.DataColumn

        Private columnCODIGO_AREA As Global.System.Data.DataColumn

        Private columnDESCRIPCION_AREA As Global.System.Data.DataColumn

        Private columnCODIGO_PARTICION As Global.System.Data.DataColumn

        Private columnDESCRIPCION_PARTICION As Global.System.Data.DataColumn

        Private columnCORTE_CONTROL As Global.System.Data.DataColumn

        Private columnNUMERO_PLANILLA As Global.System.Data.DataColumn

        Private columnNUMERO_RECIBO As Global.System.Data.DataColumn

        Private columnBASICO As Global.System.Data.DataColumn

        Private columnNETO As Global.System.Data.DataColumn

        Private columnCOMPROMISO As Global.System.Data.DataColumn

        Private columnTIPO_TABLA_DEDUCCION_GANANCIAS As Global.System.Data.DataColumn

        Private columnFECHA_PAGO As Global.System.Data.DataColumn

        Private columnSICOSS_FORMA_PAGO As Global.System.Data.DataColumn

        Private columnMAIL As Global.System.Data.DataColumn

        Private columnFECHA_MAIL As Global.System.Data.DataColumn

        Private columnUSUARIO As Global.System.Data.DataColumn

        Private columnF_ALTA As Global.System.Data.DataColumn

        Private columnF_MODI As Global.System.Data.DataColumn

        Private columnFUNCION As Global.System.Data.DataColumn

        Private columnDIAS_TRABAJADOS As Global.System.Data.DataColumn

        Public Sub New()
            MyBase.New
            Me.TableName = "LIQUIDACIONES_RECIBOS"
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

        Public ReadOnly Property NOMBREColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNOMBRE
            End Get
        End Property

        Public ReadOnly Property FECHAColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnFECHA
            End Get
        End Property

        Public ReadOnly Property TIPO_DOCUMENTOColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTIPO_DOCUMENTO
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

        Public ReadOnly Property SEXOColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSEXO
            End Get
        End Property

        Public ReadOnly Property ESTADO_CIVILColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnESTADO_CIVIL
            End Get
        End Property

        Public ReadOnly Property TITULOColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTITULO
            End Get
        End Property

        Public ReadOnly Property INGRESOColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnINGRESO
            End Get
        End Property

        Public ReadOnly Property EGRESOColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnEGRESO
            End Get
        End Property

        Public ReadOnly Property ANTIGUEDAD_ACUMULADAColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnANTIGUEDAD_ACUMULADA
            End Get
        End Property

        Public ReadOnly Property CONDICIONColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCONDICION
            End Get
        End Property

        Public ReadOnly Property CODIGO_SITUACIONColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCODIGO_SITUACION
            End Get
        End Property

        Public ReadOnly Property DESCRIPCION_SITUACIONColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDESCRIPCION_SITUACION
            End Get
        End Property

        Public ReadOnly Property ANTIGUEDADColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnANTIGUEDAD
            End Get
        End Property

        Public ReadOnly Property ADHERENTES_OSColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnADHERENTES_OS
            End Get
        End Property

        Public ReadOnly Property ADHERENTES_SFColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnADHERENTES_SF
            End Get
        End Property

        Public ReadOnly Property DEJOS_REGJUBColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDEJOS_REGJUB
            End Get
        End Property

        Public ReadOnly Property CODIGO_CATEGORIAColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCODIGO_CATEGORIA
            End Get
        End Property

        Public ReadOnly Property DESCRIPCION_CATEGORIAColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDESCRIPCION_CATEGORIA
            End Get
        End Property

        Public ReadOnly Property FECHA_CATEGORIAColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnFECHA_CATEGORIA
            End Get
        End Property

        Public ReadOnly Property CODIGO_CONVENIOColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCODIGO_CONVENIO
            End Get
        End Property

        Public ReadOnly Property DESCRIPCION_CONVENIOColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDESCRIPCION_CONVENIO
            End Get
        End Property

        Public ReadOnly Property CODIGO_AREAColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCODIGO_AREA
            End Get
        End Property

        Public ReadOnly Property DESCRIPCION_AREAColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDESCRIPCION_AREA
            End Get
        End Property

        Public ReadOnly Property CODIGO_PARTICIONColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCODIGO_PARTICION
            End Get
        End Property

        Public ReadOnly Property DESCRIPCION_PARTICIONColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDESCRIPCION_PARTICION
            End Get
        End Property

        Public ReadOnly Property CORTE_CONTROLColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCORTE_CONTROL
            End Get
        End Property

        Public ReadOnly Property NUMERO_PLANILLAColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNUMERO_PLANILLA
            End Get
        End Property

        Public ReadOnly Property NUMERO_RECIBOColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNUMERO_RECIBO
            End Get
        End Property

        Public ReadOnly Property BASICOColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnBASICO
            End Get
        End Property

        Public ReadOnly Property NETOColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNETO
            End Get
        End Property

        Public ReadOnly Property COMPROMISOColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCOMPROMISO
            End Get
        End Property

        Public ReadOnly Property TIPO_TABLA_DEDUCCION_GANANCIASColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTIPO_TABLA_DEDUCCION_GANANCIAS
            End Get
        End Property

        Public ReadOnly Property FECHA_PAGOColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnFECHA_PAGO
            End Get
        End Property

        Public ReadOnly Property SICOSS_FORMA_PAGOColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSICOSS_FORMA_PAGO
            End Get
        End Property

        Public ReadOnly Property MAILColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMAIL
            End Get
        End Property

        Public ReadOnly Property FECHA_MAILColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnFECHA_MAIL
            End Get
        End Property

        Public ReadOnly Property USUARIOColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnUSUARIO
            End Get
        End Property

        Public ReadOnly Property F_ALTAColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnF_ALTA
            End Get
        End Property

        Public ReadOnly Property F_MODIColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnF_MODI
            End Get
        End Property

        Public ReadOnly Property FUNCIONColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnFUNCION
            End Get
        End Property

        Public ReadOnly Property DIAS_TRABAJADOSColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDIAS_TRABAJADOS
            End Get
        End Property

        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal index As Integer) As LIQUIDACIONES_RECIBOSRow
            Get
                Return CType(Me.Rows(index), LIQUIDACIONES_RECIBOSRow)
            End Get
        End Property

        Public Event LIQUIDACIONES_RECIBOSRowChanging As LIQUIDACIONES_RECIBOSRowChangeEventHandler

        Public Event LIQUIDACIONES_RECIBOSRowChanged As LIQUIDACIONES_RECIBOSRowChangeEventHandler

        Public Event LIQUIDACIONES_RECIBOSRowDeleting As LIQUIDACIONES_RECIBOSRowChangeEventHandler

        Public Event LIQUIDACIONES_RECIBOSRowDeleted As LIQUIDACIONES_RECIBOSRowChangeEventHandler

        Public Overloads Sub AddLIQUIDACIONES_RECIBOSRow(ByVal row As LIQUIDACIONES_RECIBOSRow)
            Me.Rows.Add(row)
        End Sub

        Public Function FindByANIOMESLIQUIDACIONLEGAJO(ByVal ANIO As Short, ByVal MES As Short, ByVal LIQUIDACION As Short, ByVal LEGAJO As Long) As LIQUIDACIONES_RECIBOSRow
            Return CType(Me.Rows.Find(New Object() {ANIO, MES, LIQUIDACION, LEGAJO}), LIQUIDACIONES_RECIBOSRow)
        End Function

        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As LIQUIDACIONES_RECIBOSDataTable = CType(MyBase.Clone, LIQUIDACIONES_RECIBOSDataTable)
            cln.InitVars
            Return cln
        End Function

        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New LIQUIDACIONES_RECIBOSDataTable()
        End Function

        Friend Sub InitVars()
            Me.columnANIO = MyBase.Columns("ANIO")
            Me.columnMES = MyBase.Columns("MES")
            Me.columnLIQUIDACION = MyBase.Columns("LIQUIDACION")
            Me.columnLEGAJO = MyBase.Columns("LEGAJO")
            Me.columnNOMBRE = MyBase.Columns("NOMBRE")
            Me.columnFECHA = MyBase.Columns("FECHA")
            Me.columnTIPO_DOCUMENTO = MyBase.Columns("TIPO_DOCUMENTO")
            Me.columnNUMERO_DOCUMENTO = MyBase.Columns("NUMERO_DOCUMENTO")
            Me.columnCUIL = MyBase.Columns("CUIL")
            Me.columnSEXO = MyBase.Columns("SEXO")
            Me.columnESTADO_CIVIL = MyBase.Columns("ESTADO_CIVIL")
            Me.columnTITULO = MyBase.Columns("TITULO")
            Me.columnINGRESO = MyBase.Columns("INGRESO")
            Me.columnEGRESO = MyBase.Columns("EGRESO")
            Me.columnANTIGUEDAD_ACUMULADA = MyBase.Columns("ANTIGUEDAD_ACUMULADA")
            Me.columnCONDICION = MyBase.Columns("CONDICION")
            Me.columnCODIGO_SITUACION = MyBase.Columns("CODIGO_SITUACION")
            Me.columnDESCRIPCION_SITUACION = MyBase.Columns("DESCRIPCION_SITUACION")
            Me.columnANTIGUEDAD = MyBase.Columns("ANTIGUEDAD")
            Me.columnADHERENTES_OS = MyBase.Columns("ADHERENTES_OS")
            Me.columnADHERENTES_SF = MyBase.Columns("ADHERENTES_SF")
            Me.columnDEJOS_REGJUB = MyBase.Columns("DEJOS_REGJUB")
            Me.columnCODIGO_CATEGORIA = MyBase.Columns("CODIGO_CATEGORIA")
            Me.columnDESCRIPCION_CATEGORIA = MyBase.Columns("DESCRIPCION_CATEGORIA")
            Me.columnFECHA_CATEGORIA = MyBase.Columns("FECHA_CATEGORIA")
            Me.columnCODIGO_CONVENIO = MyBase.Columns("CODIGO_CONVENIO")
            Me.columnDESCRIPCION_CONVENIO = MyBase.Columns("DESCRIPCION_CONVENIO")
            Me.columnCODIGO_AREA = MyBase.Columns("CODIGO_AREA")
            Me.columnDESCRIPCION_AREA = MyBase.Columns("DESCRIPCION_AREA")
            Me.columnCODIGO_PARTICION = MyBase.Columns("CODIGO_PARTICION")
            Me.columnDESCRIPCION_PARTICION = MyBase.Columns("DESCRIPCION_PARTICION")
            Me.columnCORTE_CONTROL = MyBase.Columns("CORTE_CONTROL")
            Me.columnNUMERO_PLANILLA = MyBase.Columns("NUMERO_PLANILLA")
            Me.columnNUMERO_RECIBO = MyBase.Columns("NUMERO_RECIBO")
            Me.columnBASICO = MyBase.Columns("BASICO")
            Me.columnNETO = MyBase.Columns("NETO")
            Me.columnCOMPROMISO = MyBase.Columns("COMPROMISO")
            Me.columnTIPO_TABLA_DEDUCCION_GANANCIAS = MyBase.Columns("TIPO_TABLA_DEDUCCION_GANANCIAS")
            Me.columnFECHA_PAGO = MyBase.Columns("FECHA_PAGO")
            Me.columnSICOSS_FORMA_PAGO = MyBase.Columns("SICOSS_FORMA_PAGO")
            Me.columnMAIL = MyBase.Columns("MAIL")
            Me.columnFECHA_MAIL = MyBase.Columns("FECHA_MAIL")
            Me.columnUSUARIO = MyBase.Columns("USUARIO")
            Me.columnF_ALTA = MyBase.Columns("F_ALTA")
            Me.columnF_MODI = MyBase.Columns("F_MODI")
            Me.columnFUNCION = MyBase.Columns("FUNCION")
            Me.columnDIAS_TRABAJADOS = MyBase.Columns("DIAS_TRABAJADOS")
        End Sub

    End Class

    Partial Public Class LIQUIDACIONES_RECIBOSRow
        Inherits Global.System.Data.DataRow

        Private tableLIQUIDACIONES_RECIBOS As LIQUIDACIONES_RECIBOSDataTable

        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableLIQUIDACIONES_RECIBOS = CType(Me.Table, LIQUIDACIONES_RECIBOSDataTable)
        End Sub

        Public Property ANIO() As Short
            Get
                Return CType(Me(Me.tableLIQUIDACIONES_RECIBOS.ANIOColumn), Short)
            End Get
            Set
                Me(Me.tableLIQUIDACIONES_RECIBOS.ANIOColumn) = value
            End Set
        End Property

        Public Property MES() As Short
            Get
                Return CType(Me(Me.tableLIQUIDACIONES_RECIBOS.MESColumn), Short)
            End Get
            Set
                Me(Me.tableLIQUIDACIONES_RECIBOS.MESColumn) = value
            End Set
        End Property

        Public Property LIQUIDACION() As Short
            Get
                Return CType(Me(Me.tableLIQUIDACIONES_RECIBOS.LIQUIDACIONColumn), Short)
            End Get
            Set
                Me(Me.tableLIQUIDACIONES_RECIBOS.LIQUIDACIONColumn) = value
            End Set
        End Property

        Public Property LEGAJO() As Long
            Get
                Return CType(Me(Me.tableLIQUIDACIONES_RECIBOS.LEGAJOColumn), Long)
            End Get
            Set
                Me(Me.tableLIQUIDACIONES_RECIBOS.LEGAJOColumn) = value
            End Set
        End Property

        Public Property NOMBRE() As String
            Get
                Return CType(Me(Me.tableLIQUIDACIONES_RECIBOS.NOMBREColumn), String)
            End Get
            Set
                Me(Me.tableLIQUIDACIONES_RECIBOS.NOMBREColumn) = value
            End Set
        End Property

        Public Property FECHA() As Date
            Get
                Return CType(Me(Me.tableLIQUIDACIONES_RECIBOS.FECHAColumn), Date)
            End Get
            Set
                Me(Me.tableLIQUIDACIONES_RECIBOS.FECHAColumn) = value
            End Set
        End Property

        Public Property TIPO_DOCUMENTO() As String
            Get
                Return CType(Me(Me.tableLIQUIDACIONES_RECIBOS.TIPO_DOCUMENTOColumn), String)
            End Get
            Set
                Me(Me.tableLIQUIDACIONES_RECIBOS.TIPO_DOCUMENTOColumn) = value
            End Set
        End Property

        Public Property NUMERO_DOCUMENTO() As String
            Get
                Return CType(Me(Me.tableLIQUIDACIONES_RECIBOS.NUMERO_DOCUMENTOColumn), String)
            End Get
            Set
                Me(Me.tableLIQUIDACIONES_RECIBOS.NUMERO_DOCUMENTOColumn) = value
            End Set
        End Property

        Public Property CUIL() As String
            Get
                Return CType(Me(Me.tableLIQUIDACIONES_RECIBOS.CUILColumn), String)
            End Get
            Set
                Me(Me.tableLIQUIDACIONES_RECIBOS.CUILColumn) = value
            End Set
        End Property

        Public Property SEXO() As String
            Get
                Return CType(Me(Me.tableLIQUIDACIONES_RECIBOS.SEXOColumn), String)
            End Get
            Set
                Me(Me.tableLIQUIDACIONES_RECIBOS.SEXOColumn) = value
            End Set
        End Property

        Public Property ESTADO_CIVIL() As String
            Get
                Return CType(Me(Me.tableLIQUIDACIONES_RECIBOS.ESTADO_CIVILColumn), String)
            End Get
            Set
                Me(Me.tableLIQUIDACIONES_RECIBOS.ESTADO_CIVILColumn) = value
            End Set
        End Property

        Public Property TITULO() As String
            Get
                Return CType(Me(Me.tableLIQUIDACIONES_RECIBOS.TITULOColumn), String)
            End Get
            Set
                Me(Me.tableLIQUIDACIONES_RECIBOS.TITULOColumn) = value
            End Set
        End Property

        Public Property INGRESO() As Date
            Get
                Return CType(Me(Me.tableLIQUIDACIONES_RECIBOS.INGRESOColumn), Date)
            End Get
            Set
                Me(Me.tableLIQUIDACIONES_RECIBOS.INGRESOColumn) = value
            End Set
        End Property

        Public Property EGRESO() As Date
            Get
                Return CType(Me(Me.tableLIQUIDACIONES_RECIBOS.EGRESOColumn), Date)
            End Get
            Set
                Me(Me.tableLIQUIDACIONES_RECIBOS.EGRESOColumn) = value
            End Set
        End Property

        Public Property ANTIGUEDAD_ACUMULADA() As Single
            Get
                Return CType(Me(Me.tableLIQUIDACIONES_RECIBOS.ANTIGUEDAD_ACUMULADAColumn), Single)
            End Get
            Set
                Me(Me.tableLIQUIDACIONES_RECIBOS.ANTIGUEDAD_ACUMULADAColumn) = value
            End Set
        End Property

        Public Property CONDICION() As Byte
            Get
                Return CType(Me(Me.tableLIQUIDACIONES_RECIBOS.CONDICIONColumn), Byte)
            End Get
            Set
                Me(Me.tableLIQUIDACIONES_RECIBOS.CONDICIONColumn) = value
            End Set
        End Property

        Public Property CODIGO_SITUACION() As Short
            Get
                Return CType(Me(Me.tableLIQUIDACIONES_RECIBOS.CODIGO_SITUACIONColumn), Short)
            End Get
            Set
                Me(Me.tableLIQUIDACIONES_RECIBOS.CODIGO_SITUACIONColumn) = value
            End Set
        End Property

        Public Property DESCRIPCION_SITUACION() As String
            Get
                Return CType(Me(Me.tableLIQUIDACIONES_RECIBOS.DESCRIPCION_SITUACIONColumn), String)
            End Get
            Set
                Me(Me.tableLIQUIDACIONES_RECIBOS.DESCRIPCION_SITUACIONColumn) = value
            End Set
        End Property

        Public Property ANTIGUEDAD() As Short
            Get
                Return CType(Me(Me.tableLIQUIDACIONES_RECIBOS.ANTIGUEDADColumn), Short)
            End Get
            Set
                Me(Me.tableLIQUIDACIONES_RECIBOS.ANTIGUEDADColumn) = value
            End Set
        End Property

        Public Property ADHERENTES_OS() As Short
            Get
                Return CType(Me(Me.tableLIQUIDACIONES_RECIBOS.ADHERENTES_OSColumn), Short)
            End Get
            Set
                Me(Me.tableLIQUIDACIONES_RECIBOS.ADHERENTES_OSColumn) = value
            End Set
        End Property

        Public Property ADHERENTES_SF() As Short
            Get
                Return CType(Me(Me.tableLIQUIDACIONES_RECIBOS.ADHERENTES_SFColumn), Short)
            End Get
            Set
                Me(Me.tableLIQUIDACIONES_RECIBOS.ADHERENTES_SFColumn) = value
            End Set
        End Property

        Public Property DEJOS_REGJUB() As Short
            Get
                Return CType(Me(Me.tableLIQUIDACIONES_RECIBOS.DEJOS_REGJUBColumn), Short)
            End Get
            Set
                Me(Me.tableLIQUIDACIONES_RECIBOS.DEJOS_REGJUBColumn) = value
            End Set
        End Property

        Public Property CODIGO_CATEGORIA() As Integer
            Get
                Return CType(Me(Me.tableLIQUIDACIONES_RECIBOS.CODIGO_CATEGORIAColumn), Integer)
            End Get
            Set
                Me(Me.tableLIQUIDACIONES_RECIBOS.CODIGO_CATEGORIAColumn) = value
            End Set
        End Property

        Public Property DESCRIPCION_CATEGORIA() As String
            Get
                Return CType(Me(Me.tableLIQUIDACIONES_RECIBOS.DESCRIPCION_CATEGORIAColumn), String)
            End Get
            Set
                Me(Me.tableLIQUIDACIONES_RECIBOS.DESCRIPCION_CATEGORIAColumn) = value
            End Set
        End Property

        Public Property FECHA_CATEGORIA() As Date
            Get
                Return CType(Me(Me.tableLIQUIDACIONES_RECIBOS.FECHA_CATEGORIAColumn), Date)
            End Get
            Set
                Me(Me.tableLIQUIDACIONES_RECIBOS.FECHA_CATEGORIAColumn) = value
            End Set
        End Property

        Public Property CODIGO_CONVENIO() As Integer
            Get
                Return CType(Me(Me.tableLIQUIDACIONES_RECIBOS.CODIGO_CONVENIOColumn), Integer)
            End Get
            Set
                Me(Me.tableLIQUIDACIONES_RECIBOS.CODIGO_CONVENIOColumn) = value
            End Set
        End Property

        Public Property DESCRIPCION_CONVENIO() As String
            Get
                Return CType(Me(Me.tableLIQUIDACIONES_RECIBOS.DESCRIPCION_CONVENIOColumn), String)
            End Get
            Set
                Me(Me.tableLIQUIDACIONES_RECIBOS.DESCRIPCION_CONVENIOColumn) = value
            End Set
        End Property

        Public Property CODIGO_AREA() As Short
            Get
                Return CType(Me(Me.tableLIQUIDACIONES_RECIBOS.CODIGO_AREAColumn), Short)
            End Get
            Set
                Me(Me.tableLIQUIDACIONES_RECIBOS.CODIGO_AREAColumn) = value
            End Set
        End Property

        Public Property DESCRIPCION_AREA() As String
            Get
                Return CType(Me(Me.tableLIQUIDACIONES_RECIBOS.DESCRIPCION_AREAColumn), String)
            End Get
            Set
                Me(Me.tableLIQUIDACIONES_RECIBOS.DESCRIPCION_AREAColumn) = value
            End Set
        End Property

        Public Property CODIGO_PARTICION() As Short
            Get
                Return CType(Me(Me.tableLIQUIDACIONES_RECIBOS.CODIGO_PARTICIONColumn), Short)
            End Get
            Set
                Me(Me.tableLIQUIDACIONES_RECIBOS.CODIGO_PARTICIONColumn) = value
            End Set
        End Property

        Public Property DESCRIPCION_PARTICION() As String
            Get
                Return CType(Me(Me.tableLIQUIDACIONES_RECIBOS.DESCRIPCION_PARTICIONColumn), String)
            End Get
            Set
                Me(Me.tableLIQUIDACIONES_RECIBOS.DESCRIPCION_PARTICIONColumn) = value
            End Set
        End Property

        Public Property CORTE_CONTROL() As String
            Get
                Return CType(Me(Me.tableLIQUIDACIONES_RECIBOS.CORTE_CONTROLColumn), String)
            End Get
            Set
                Me(Me.tableLIQUIDACIONES_RECIBOS.CORTE_CONTROLColumn) = value
            End Set
        End Property

        Public Property NUMERO_PLANILLA() As Integer
            Get
                Return CType(Me(Me.tableLIQUIDACIONES_RECIBOS.NUMERO_PLANILLAColumn), Integer)
            End Get
            Set
                Me(Me.tableLIQUIDACIONES_RECIBOS.NUMERO_PLANILLAColumn) = value
            End Set
        End Property

        Public Property NUMERO_RECIBO() As Long
            Get
                Return CType(Me(Me.tableLIQUIDACIONES_RECIBOS.NUMERO_RECIBOColumn), Long)
            End Get
            Set
                Me(Me.tableLIQUIDACIONES_RECIBOS.NUMERO_RECIBOColumn) = value
            End Set
        End Property

        Public Property BASICO() As Decimal
            Get
                Return CType(Me(Me.tableLIQUIDACIONES_RECIBOS.BASICOColumn), Decimal)
            End Get
            Set
                Me(Me.tableLIQUIDACIONES_RECIBOS.BASICOColumn) = value
            End Set
        End Property

        Public Property NETO() As Decimal
            Get
                Return CType(Me(Me.tableLIQUIDACIONES_RECIBOS.NETOColumn), Decimal)
            End Get
            Set
                Me(Me.tableLIQUIDACIONES_RECIBOS.NETOColumn) = value
            End Set
        End Property

        Public Property COMPROMISO() As Decimal
            Get
                Return CType(Me(Me.tableLIQUIDACIONES_RECIBOS.COMPROMISOColumn), Decimal)
            End Get
            Set
                Me(Me.tableLIQUIDACIONES_RECIBOS.COMPROMISOColumn) = value
            End Set
        End Property

        Public Property TIPO_TABLA_DEDUCCION_GANANCIAS() As Short
            Get
                Return CType(Me(Me.tableLIQUIDACIONES_RECIBOS.TIPO_TABLA_DEDUCCION_GANANCIASColumn), Short)
            End Get
            Set
                Me(Me.tableLIQUIDACIONES_RECIBOS.TIPO_TABLA_DEDUCCION_GANANCIASColumn) = value
            End Set
        End Property

        Public Property FECHA_PAGO() As Date
            Get
                Return CType(Me(Me.tableLIQUIDACIONES_RECIBOS.FECHA_PAGOColumn), Date)
            End Get
            Set
                Me(Me.tableLIQUIDACIONES_RECIBOS.FECHA_PAGOColumn) = value
            End Set
        End Property

        Public Property SICOSS_FORMA_PAGO() As Byte
            Get
                Return CType(Me(Me.tableLIQUIDACIONES_RECIBOS.SICOSS_FORMA_PAGOColumn), Byte)
            End Get
            Set
                Me(Me.tableLIQUIDACIONES_RECIBOS.SICOSS_FORMA_PAGOColumn) = value
            End Set
        End Property

        Public Property MAIL() As String
            Get
                Return CType(Me(Me.tableLIQUIDACIONES_RECIBOS.MAILColumn), String)
            End Get
            Set
                Me(Me.tableLIQUIDACIONES_RECIBOS.MAILColumn) = value
            End Set
        End Property

        Public Property FECHA_MAIL() As Date
            Get
                Return CType(Me(Me.tableLIQUIDACIONES_RECIBOS.FECHA_MAILColumn), Date)
            End Get
            Set
                Me(Me.tableLIQUIDACIONES_RECIBOS.FECHA_MAILColumn) = value
            End Set
        End Property

        Public Property USUARIO() As String
            Get
                Return CType(Me(Me.tableLIQUIDACIONES_RECIBOS.USUARIOColumn), String)
            End Get
            Set
                Me(Me.tableLIQUIDACIONES_RECIBOS.USUARIOColumn) = value
            End Set
        End Property

        Public Property F_ALTA() As Date
            Get
                Return CType(Me(Me.tableLIQUIDACIONES_RECIBOS.F_ALTAColumn), Date)
            End Get
            Set
                Me(Me.tableLIQUIDACIONES_RECIBOS.F_ALTAColumn) = value
            End Set
        End Property

        Public Property F_MODI() As Date
            Get
                Return CType(Me(Me.tableLIQUIDACIONES_RECIBOS.F_MODIColumn), Date)
            End Get
            Set
                Me(Me.tableLIQUIDACIONES_RECIBOS.F_MODIColumn) = value
            End Set
        End Property

        Public Property FUNCION() As String
            Get
                Return CType(Me(Me.tableLIQUIDACIONES_RECIBOS.FUNCIONColumn), String)
            End Get
            Set
                Me(Me.tableLIQUIDACIONES_RECIBOS.FUNCIONColumn) = value
            End Set
        End Property

        Public Property DIAS_TRABAJADOS() As Single
            Get
                Return CType(Me(Me.tableLIQUIDACIONES_RECIBOS.DIAS_TRABAJADOSColumn), Single)
            End Get
            Set
                Me(Me.tableLIQUIDACIONES_RECIBOS.DIAS_TRABAJADOSColumn) = value
            End Set
        End Property

    End Class

    Public Class LIQUIDACIONES_RECIBOSRowChangeEvent
        Inherits Global.System.EventArgs

        Private eventRow As LIQUIDACIONES_RECIBOSRow

        Private eventAction As Global.System.Data.DataRowAction

        Public Sub New(ByVal row As LIQUIDACIONES_RECIBOSRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        Public ReadOnly Property Row() As LIQUIDACIONES_RECIBOSRow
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

    Public Delegate Sub LIQUIDACIONES_RECIBOSRowChangeEventHandler(ByVal sender As Object, ByVal e As LIQUIDACIONES_RECIBOSRowChangeEvent)

    Partial Public Class LIQUIDACIONES_RECIBOS_CONCEPTOSDataTable

        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent LIQUIDACIONES_RECIBOS_CONCEPTOSRowDeleted(Me, New LIQUIDACIONES_RECIBOS_CONCEPTOSRowChangeEvent(CType(e.Row, LIQUIDACIONES_RECIBOS_CONCEPTOSRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent LIQUIDACIONES_RECIBOS_CONCEPTOSRowDeleting(Me, New LIQUIDACIONES_RECIBOS_CONCEPTOSRowChangeEvent(CType(e.Row, LIQUIDACIONES_RECIBOS_CONCEPTOSRow), e.Action))
        End Sub

        Public Sub RemoveLIQUIDACIONES_RECIBOS_CONCEPTOSRow(ByVal row As LIQUIDACIONES_RECIBOS_CONCEPTOSRow)
            Me.Rows.Remove(row)
        End Sub

    End Class

    Partial Public Class LIQUIDACIONES_RECIBOS_CONCEPTOSRow
        Inherits Global.System.Data.DataRow

        Private tableLIQUIDACIONES_RECIBOS_CONCEPTOS As LIQUIDACIONES_RECIBOS_CONCEPTOSDataTable

        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableLIQUIDACIONES_RECIBOS_CONCEPTOS = CType(Me.Table, LIQUIDACIONES_RECIBOS_CONCEPTOSDataTable)
        End Sub

        Public Property ANIO() As Short
            Get
                Return CType(Me(Me.tableLIQUIDACIONES_RECIBOS_CONCEPTOS.ANIOColumn), Short)
            End Get
            Set
                Me(Me.tableLIQUIDACIONES_RECIBOS_CONCEPTOS.ANIOColumn) = value
            End Set
        End Property

        Public Property MES() As Short
            Get
                Return CType(Me(Me.tableLIQUIDACIONES_RECIBOS_CONCEPTOS.MESColumn), Short)
            End Get
            Set
                Me(Me.tableLIQUIDACIONES_RECIBOS_CONCEPTOS.MESColumn) = value
            End Set
        End Property

        Public Property LIQUIDACION() As Short
            Get
                Return CType(Me(Me.tableLIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACIONColumn), Short)
            End Get
            Set
                Me(Me.tableLIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACIONColumn) = value
            End Set
        End Property

        Public Property LEGAJO() As Long
            Get
                Return CType(Me(Me.tableLIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJOColumn), Long)
            End Get
            Set
                Me(Me.tableLIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJOColumn) = value
            End Set
        End Property

        Public Property CODIGO() As Integer
            Get
                Return CType(Me(Me.tableLIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGOColumn), Integer)
            End Get
            Set
                Me(Me.tableLIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGOColumn) = value
            End Set
        End Property

        Public Property DESCRIPCION() As String
            Get
                Return CType(Me(Me.tableLIQUIDACIONES_RECIBOS_CONCEPTOS.DESCRIPCIONColumn), String)
            End Get
            Set
                Me(Me.tableLIQUIDACIONES_RECIBOS_CONCEPTOS.DESCRIPCIONColumn) = value
            End Set
        End Property

        Public Property TIPO() As Byte
            Get
                Return CType(Me(Me.tableLIQUIDACIONES_RECIBOS_CONCEPTOS.TIPOColumn), Byte)
            End Get
            Set
                Me(Me.tableLIQUIDACIONES_RECIBOS_CONCEPTOS.TIPOColumn) = value
            End Set
        End Property

        Public Property IMPORTE() As Double
            Get
                Return CType(Me(Me.tableLIQUIDACIONES_RECIBOS_CONCEPTOS.IMPORTEColumn), Double)
            End Get
            Set
                Me(Me.tableLIQUIDACIONES_RECIBOS_CONCEPTOS.IMPORTEColumn) = value
            End Set
        End Property

        Public Property PORCENTAJE() As Double
            Get
                Return CType(Me(Me.tableLIQUIDACIONES_RECIBOS_CONCEPTOS.PORCENTAJEColumn), Double)
            End Get
            Set
                Me(Me.tableLIQUIDACIONES_RECIBOS_CONCEPTOS.PORCENTAJEColumn) = value
            End Set
        End Property

        Public Property PRECIO() As Double
            Get
                Return CType(Me(Me.tableLIQUIDACIONES_RECIBOS_CONCEPTOS.PRECIOColumn), Double)
            End Get
            Set
                Me(Me.tableLIQUIDACIONES_RECIBOS_CONCEPTOS.PRECIOColumn) = value
            End Set
        End Property

        Public Property CANTIDAD() As Double
            Get
                Return CType(Me(Me.tableLIQUIDACIONES_RECIBOS_CONCEPTOS.CANTIDADColumn), Double)
            End Get
            Set
                Me(Me.tableLIQUIDACIONES_RECIBOS_CONCEPTOS.CANTIDADColumn) = value
            End Set
        End Property

        Public Property MONTO() As Double
            Get
                Return CType(Me(Me.tableLIQUIDACIONES_RECIBOS_CONCEPTOS.MONTOColumn), Double)
            End Get
            Set
                Me(Me.tableLIQUIDACIONES_RECIBOS_CONCEPTOS.MONTOColumn) = value
            End Set
        End Property

        Public Property PRINT_PORCENTAJE() As Boolean
            Get
                Return CType(Me(Me.tableLIQUIDACIONES_RECIBOS_CONCEPTOS.PRINT_PORCENTAJEColumn), Boolean)
            End Get
            Set
                Me(Me.tableLIQUIDACIONES_RECIBOS_CONCEPTOS.PRINT_PORCENTAJEColumn) = value
            End Set
        End Property

        Public Property PRINT_PRECIO() As Boolean
            Get
                Return CType(Me(Me.tableLIQUIDACIONES_RECIBOS_CONCEPTOS.PRINT_PRECIOColumn), Boolean)
            End Get
            Set
                Me(Me.tableLIQUIDACIONES_RECIBOS_CONCEPTOS.PRINT_PRECIOColumn) = value
            End Set
        End Property

        Public Property PRINT_CANTIDAD() As Boolean
            Get
                Return CType(Me(Me.tableLIQUIDACIONES_RECIBOS_CONCEPTOS.PRINT_CANTIDADColumn), Boolean)
            End Get
            Set
                Me(Me.tableLIQUIDACIONES_RECIBOS_CONCEPTOS.PRINT_CANTIDADColumn) = value
            End Set
        End Property

        Public Property TIPO_GANANCIAS() As Byte
            Get
                Return CType(Me(Me.tableLIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO_GANANCIASColumn), Byte)
            End Get
            Set
                Me(Me.tableLIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO_GANANCIASColumn) = value
            End Set
        End Property

        Public Property PRORRATEAR_GANANCIAS() As Boolean
            Get
                Return CType(Me(Me.tableLIQUIDACIONES_RECIBOS_CONCEPTOS.PRORRATEAR_GANANCIASColumn), Boolean)
            End Get
            Set
                Me(Me.tableLIQUIDACIONES_RECIBOS_CONCEPTOS.PRORRATEAR_GANANCIASColumn) = value
            End Set
        End Property

        Public Property CALCULO_ACTIVO() As Byte
            Get
                Return CType(Me(Me.tableLIQUIDACIONES_RECIBOS_CONCEPTOS.CALCULO_ACTIVOColumn), Byte)
            End Get
            Set
                Me(Me.tableLIQUIDACIONES_RECIBOS_CONCEPTOS.CALCULO_ACTIVOColumn) = value
            End Set
        End Property

        Public Property CALCULO_MONTO() As Byte
            Get
                Return CType(Me(Me.tableLIQUIDACIONES_RECIBOS_CONCEPTOS.CALCULO_MONTOColumn), Byte)
            End Get
            Set
                Me(Me.tableLIQUIDACIONES_RECIBOS_CONCEPTOS.CALCULO_MONTOColumn) = value
            End Set
        End Property

        Public Property CALCULO_IMPORTE() As Byte
            Get
                Return CType(Me(Me.tableLIQUIDACIONES_RECIBOS_CONCEPTOS.CALCULO_IMPORTEColumn), Byte)
            End Get
            Set
                Me(Me.tableLIQUIDACIONES_RECIBOS_CONCEPTOS.CALCULO_IMPORTEColumn) = value
            End Set
        End Property

        Public Property CALCULO_PORCENTAJE() As Byte
            Get
                Return CType(Me(Me.tableLIQUIDACIONES_RECIBOS_CONCEPTOS.CALCULO_PORCENTAJEColumn), Byte)
            End Get
            Set
                Me(Me.tableLIQUIDACIONES_RECIBOS_CONCEPTOS.CALCULO_PORCENTAJEColumn) = value
            End Set
        End Property

        Public Property CALCULO_PRECIO() As Byte
            Get
                Return CType(Me(Me.tableLIQUIDACIONES_RECIBOS_CONCEPTOS.CALCULO_PRECIOColumn), Byte)
            End Get
            Set
                Me(Me.tableLIQUIDACIONES_RECIBOS_CONCEPTOS.CALCULO_PRECIOColumn) = value
            End Set
        End Property

        Public Property CALCULO_CANTIDAD() As Byte
            Get
                Return CType(Me(Me.tableLIQUIDACIONES_RECIBOS_CONCEPTOS.CALCULO_CANTIDADColumn), Byte)
            End Get
            Set
                Me(Me.tableLIQUIDACIONES_RECIBOS_CONCEPTOS.CALCULO_CANTIDADColumn) = value
            End Set
        End Property

        Public Property CALCULO_VALIDO() As Byte
            Get
                Return CType(Me(Me.tableLIQUIDACIONES_RECIBOS_CONCEPTOS.CALCULO_VALIDOColumn), Byte)
            End Get
            Set
                Me(Me.tableLIQUIDACIONES_RECIBOS_CONCEPTOS.CALCULO_VALIDOColumn) = value
            End Set
        End Property

    End Class

    Public Class LIQUIDACIONES_RECIBOS_CONCEPTOSRowChangeEvent
        Inherits Global.System.EventArgs

        Private eventRow As LIQUIDACIONES_RECIBOS_CONCEPTOSRow

        Private eventAction As Global.System.Data.DataRowAction

        Public Sub New(ByVal row As LIQUIDACIONES_RECIBOS_CONCEPTOSRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        Public ReadOnly Property Row() As LIQUIDACIONES_RECIBOS_CONCEPTOSRow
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

    Public Delegate Sub LIQUIDACIONES_RECIBOS_CONCEPTOSRowChangeEventHandler(ByVal sender As Object, ByVal e As LIQUIDACIONES_RECIBOS_CONCEPTOSRowChangeEvent)

    Partial Public Class ERRORESDataTable
        Inherits Global.System.Data.TypedTableBase(Of ERRORESRow)

        Private columnANIO As Global.System.Data.DataColumn

        Private columnMES As Global.System.Data.DataColumn

        Private columnLIQUIDACION As Global.System.Data.DataColumn

        Private columnLEGAJO As Global.System.Data.DataColumn

        Private columnNOMBRE As Global.System.Data.DataColumn

        Private columnPERIODO As Global.System.Data.DataColumn

        Private columnDESCRIPCION As Global.System.Data.DataColumn

        Public Sub New()
            MyBase.New
            Me.TableName = "ERRORES"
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

        Public ReadOnly Property NOMBREColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNOMBRE
            End Get
        End Property

        Public ReadOnly Property PERIODOColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPERIODO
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
            Me.columnANIO = MyBase.Columns("ANIO")
            Me.columnMES = MyBase.Columns("MES")
            Me.columnLIQUIDACION = MyBase.Columns("LIQUIDACION")
            Me.columnLEGAJO = MyBase.Columns("LEGAJO")
            Me.columnNOMBRE = MyBase.Columns("NOMBRE")
            Me.columnPERIODO = MyBase.Columns("PERIODO")
            Me.columnDESCRIPCION = MyBase.Columns("DESCRIPCION")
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
            Me.columnNOMBRE = New Global.System.Data.DataColumn("NOMBRE", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNOMBRE)
            Me.columnPERIODO = New Global.System.Data.DataColumn("PERIODO", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPERIODO)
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

        Public Property ANIO() As Short
            Get
                Return CType(Me(Me.tableERRORES.ANIOColumn), Short)
            End Get
            Set
                Me(Me.tableERRORES.ANIOColumn) = value
            End Set
        End Property

        Public Property MES() As Short
            Get
                Return CType(Me(Me.tableERRORES.MESColumn), Short)
            End Get
            Set
                Me(Me.tableERRORES.MESColumn) = value
            End Set
        End Property

        Public Property LIQUIDACION() As Short
            Get
                Return CType(Me(Me.tableERRORES.LIQUIDACIONColumn), Short)
            End Get
            Set
                Me(Me.tableERRORES.LIQUIDACIONColumn) = value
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

        Public Property PERIODO() As String
            Get
                Return CType(Me(Me.tableERRORES.PERIODOColumn), String)
            End Get
            Set
                Me(Me.tableERRORES.PERIODOColumn) = value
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
