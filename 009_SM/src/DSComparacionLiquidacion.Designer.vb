' Typed DataSet DSComparacionLiquidacion: the tables, columns and rows its callers use (no .xsd ships with the code).
Option Strict Off
Option Explicit On

Partial Public Class DSComparacionLiquidacion
    Inherits Global.System.Data.DataSet

    Private tableBAJAS_CONCEPTOS1 As BAJAS_CONCEPTOS1DataTable

    Private tableBAJAS_CONCEPTOS2 As BAJAS_CONCEPTOS2DataTable

    Private tableALTAS_CONCEPTOS1 As ALTAS_CONCEPTOS1DataTable

    Private tableALTAS_CONCEPTOS2 As ALTAS_CONCEPTOS2DataTable

    Private tableMODIFICACIONES_CONCEPTOS1 As MODIFICACIONES_CONCEPTOS1DataTable

    Private tableMODIFICACIONES_CONCEPTOS2 As MODIFICACIONES_CONCEPTOS2DataTable

    Private tableMODIFICACIONES_CONCEPTOS3 As MODIFICACIONES_CONCEPTOS3DataTable

    Private tableBAJAS_PADRON As BAJAS_PADRONDataTable

    Private tableALTAS_PADRON As ALTAS_PADRONDataTable

    Private tableMODIFICACIONES_PADRON1 As MODIFICACIONES_PADRON1DataTable

    Private tableMODIFICACIONES_PADRON2 As MODIFICACIONES_PADRON2DataTable

    Public Sub New()
        MyBase.New
        Me.BeginInit
        Me.InitClass
        Me.EndInit
    End Sub

    Public ReadOnly Property BAJAS_CONCEPTOS1() As BAJAS_CONCEPTOS1DataTable
        Get
            Return Me.tableBAJAS_CONCEPTOS1
        End Get
    End Property

    Public ReadOnly Property BAJAS_CONCEPTOS2() As BAJAS_CONCEPTOS2DataTable
        Get
            Return Me.tableBAJAS_CONCEPTOS2
        End Get
    End Property

    Public ReadOnly Property ALTAS_CONCEPTOS1() As ALTAS_CONCEPTOS1DataTable
        Get
            Return Me.tableALTAS_CONCEPTOS1
        End Get
    End Property

    Public ReadOnly Property ALTAS_CONCEPTOS2() As ALTAS_CONCEPTOS2DataTable
        Get
            Return Me.tableALTAS_CONCEPTOS2
        End Get
    End Property

    Public ReadOnly Property MODIFICACIONES_CONCEPTOS1() As MODIFICACIONES_CONCEPTOS1DataTable
        Get
            Return Me.tableMODIFICACIONES_CONCEPTOS1
        End Get
    End Property

    Public ReadOnly Property MODIFICACIONES_CONCEPTOS2() As MODIFICACIONES_CONCEPTOS2DataTable
        Get
            Return Me.tableMODIFICACIONES_CONCEPTOS2
        End Get
    End Property

    Public ReadOnly Property MODIFICACIONES_CONCEPTOS3() As MODIFICACIONES_CONCEPTOS3DataTable
        Get
            Return Me.tableMODIFICACIONES_CONCEPTOS3
        End Get
    End Property

    Public ReadOnly Property BAJAS_PADRON() As BAJAS_PADRONDataTable
        Get
            Return Me.tableBAJAS_PADRON
        End Get
    End Property

    Public ReadOnly Property ALTAS_PADRON() As ALTAS_PADRONDataTable
        Get
            Return Me.tableALTAS_PADRON
        End Get
    End Property

    Public ReadOnly Property MODIFICACIONES_PADRON1() As MODIFICACIONES_PADRON1DataTable
        Get
            Return Me.tableMODIFICACIONES_PADRON1
        End Get
    End Property

    Public ReadOnly Property MODIFICACIONES_PADRON2() As MODIFICACIONES_PADRON2DataTable
        Get
            Return Me.tableMODIFICACIONES_PADRON2
        End Get
    End Property

    Public Overrides Function Clone() As Global.System.Data.DataSet
        Dim cln As DSComparacionLiquidacion = CType(MyBase.Clone, DSComparacionLiquidacion)
        cln.InitVars
        Return cln
    End Function

    Friend Sub InitVars()
        Me.tableBAJAS_CONCEPTOS1 = CType(MyBase.Tables("BAJAS_CONCEPTOS1"), BAJAS_CONCEPTOS1DataTable)
        If (Not (Me.tableBAJAS_CONCEPTOS1) Is Nothing) Then
            Me.tableBAJAS_CONCEPTOS1.InitVars
        End If
        Me.tableBAJAS_CONCEPTOS2 = CType(MyBase.Tables("BAJAS_CONCEPTOS2"), BAJAS_CONCEPTOS2DataTable)
        If (Not (Me.tableBAJAS_CONCEPTOS2) Is Nothing) Then
            Me.tableBAJAS_CONCEPTOS2.InitVars
        End If
        Me.tableALTAS_CONCEPTOS1 = CType(MyBase.Tables("ALTAS_CONCEPTOS1"), ALTAS_CONCEPTOS1DataTable)
        If (Not (Me.tableALTAS_CONCEPTOS1) Is Nothing) Then
            Me.tableALTAS_CONCEPTOS1.InitVars
        End If
        Me.tableALTAS_CONCEPTOS2 = CType(MyBase.Tables("ALTAS_CONCEPTOS2"), ALTAS_CONCEPTOS2DataTable)
        If (Not (Me.tableALTAS_CONCEPTOS2) Is Nothing) Then
            Me.tableALTAS_CONCEPTOS2.InitVars
        End If
        Me.tableMODIFICACIONES_CONCEPTOS1 = CType(MyBase.Tables("MODIFICACIONES_CONCEPTOS1"), MODIFICACIONES_CONCEPTOS1DataTable)
        If (Not (Me.tableMODIFICACIONES_CONCEPTOS1) Is Nothing) Then
            Me.tableMODIFICACIONES_CONCEPTOS1.InitVars
        End If
        Me.tableMODIFICACIONES_CONCEPTOS2 = CType(MyBase.Tables("MODIFICACIONES_CONCEPTOS2"), MODIFICACIONES_CONCEPTOS2DataTable)
        If (Not (Me.tableMODIFICACIONES_CONCEPTOS2) Is Nothing) Then
            Me.tableMODIFICACIONES_CONCEPTOS2.InitVars
        End If
        Me.tableMODIFICACIONES_CONCEPTOS3 = CType(MyBase.Tables("MODIFICACIONES_CONCEPTOS3"), MODIFICACIONES_CONCEPTOS3DataTable)
        If (Not (Me.tableMODIFICACIONES_CONCEPTOS3) Is Nothing) Then
            Me.tableMODIFICACIONES_CONCEPTOS3.InitVars
        End If
        Me.tableBAJAS_PADRON = CType(MyBase.Tables("BAJAS_PADRON"), BAJAS_PADRONDataTable)
        If (Not (Me.tableBAJAS_PADRON) Is Nothing) Then
            Me.tableBAJAS_PADRON.InitVars
        End If
        Me.tableALTAS_PADRON = CType(MyBase.Tables("ALTAS_PADRON"), ALTAS_PADRONDataTable)
        If (Not (Me.tableALTAS_PADRON) Is Nothing) Then
            Me.tableALTAS_PADRON.InitVars
        End If
        Me.tableMODIFICACIONES_PADRON1 = CType(MyBase.Tables("MODIFICACIONES_PADRON1"), MODIFICACIONES_PADRON1DataTable)
        If (Not (Me.tableMODIFICACIONES_PADRON1) Is Nothing) Then
            Me.tableMODIFICACIONES_PADRON1.InitVars
        End If
        Me.tableMODIFICACIONES_PADRON2 = CType(MyBase.Tables("MODIFICACIONES_PADRON2"), MODIFICACIONES_PADRON2DataTable)
        If (Not (Me.tableMODIFICACIONES_PADRON2) Is Nothing) Then
            Me.tableMODIFICACIONES_PADRON2.InitVars
        End If
    End Sub

    Private Sub InitClass()
        Me.DataSetName = "DSComparacionLiquidacion"
        Me.tableBAJAS_CONCEPTOS1 = New BAJAS_CONCEPTOS1DataTable()
        MyBase.Tables.Add(Me.tableBAJAS_CONCEPTOS1)
        Me.tableBAJAS_CONCEPTOS2 = New BAJAS_CONCEPTOS2DataTable()
        MyBase.Tables.Add(Me.tableBAJAS_CONCEPTOS2)
        Me.tableALTAS_CONCEPTOS1 = New ALTAS_CONCEPTOS1DataTable()
        MyBase.Tables.Add(Me.tableALTAS_CONCEPTOS1)
        Me.tableALTAS_CONCEPTOS2 = New ALTAS_CONCEPTOS2DataTable()
        MyBase.Tables.Add(Me.tableALTAS_CONCEPTOS2)
        Me.tableMODIFICACIONES_CONCEPTOS1 = New MODIFICACIONES_CONCEPTOS1DataTable()
        MyBase.Tables.Add(Me.tableMODIFICACIONES_CONCEPTOS1)
        Me.tableMODIFICACIONES_CONCEPTOS2 = New MODIFICACIONES_CONCEPTOS2DataTable()
        MyBase.Tables.Add(Me.tableMODIFICACIONES_CONCEPTOS2)
        Me.tableMODIFICACIONES_CONCEPTOS3 = New MODIFICACIONES_CONCEPTOS3DataTable()
        MyBase.Tables.Add(Me.tableMODIFICACIONES_CONCEPTOS3)
        Me.tableBAJAS_PADRON = New BAJAS_PADRONDataTable()
        MyBase.Tables.Add(Me.tableBAJAS_PADRON)
        Me.tableALTAS_PADRON = New ALTAS_PADRONDataTable()
        MyBase.Tables.Add(Me.tableALTAS_PADRON)
        Me.tableMODIFICACIONES_PADRON1 = New MODIFICACIONES_PADRON1DataTable()
        MyBase.Tables.Add(Me.tableMODIFICACIONES_PADRON1)
        Me.tableMODIFICACIONES_PADRON2 = New MODIFICACIONES_PADRON2DataTable()
        MyBase.Tables.Add(Me.tableMODIFICACIONES_PADRON2)
        MyBase.Relations.Add(New Global.System.Data.DataRelation("ALTAS_CONCEPTOS1_ALTAS_CONCEPTOS2", New Global.System.Data.DataColumn() {Me.tableALTAS_CONCEPTOS1.CODIGOColumn}, New Global.System.Data.DataColumn() {Me.tableALTAS_CONCEPTOS2.CODIGOColumn}, False))
        MyBase.Relations.Add(New Global.System.Data.DataRelation("BAJAS_CONCEPTOS1_BAJAS_CONCEPTOS2", New Global.System.Data.DataColumn() {Me.tableBAJAS_CONCEPTOS1.CODIGOColumn}, New Global.System.Data.DataColumn() {Me.tableBAJAS_CONCEPTOS2.CODIGOColumn}, False))
        MyBase.Relations.Add(New Global.System.Data.DataRelation("MODIFICACIONES_CONCEPTOS1_MODIFICACIONES_CONCEPTOS2", New Global.System.Data.DataColumn() {Me.tableMODIFICACIONES_CONCEPTOS1.CODIGOColumn}, New Global.System.Data.DataColumn() {Me.tableMODIFICACIONES_CONCEPTOS2.CODIGOColumn}, False))
        MyBase.Relations.Add(New Global.System.Data.DataRelation("MODIFICACIONES_PADRON1_MODIFICACIONES_PADRON2", New Global.System.Data.DataColumn() {Me.tableMODIFICACIONES_PADRON1.LEGAJOColumn}, New Global.System.Data.DataColumn() {Me.tableMODIFICACIONES_PADRON2.LEGAJOColumn}, False))
    End Sub

    Partial Public Class BAJAS_CONCEPTOS1DataTable
        Inherits Global.System.Data.TypedTableBase(Of BAJAS_CONCEPTOS1Row)

        Private columnCODIGO As Global.System.Data.DataColumn

        Private columnDESCRIPCION As Global.System.Data.DataColumn

        Private columnTIPO As Global.System.Data.DataColumn

        Public Sub New()
            MyBase.New
            Me.TableName = "BAJAS_CONCEPTOS1"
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

        Public ReadOnly Property TIPOColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTIPO
            End Get
        End Property

        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal index As Integer) As BAJAS_CONCEPTOS1Row
            Get
                Return CType(Me.Rows(index), BAJAS_CONCEPTOS1Row)
            End Get
        End Property

        Public Event BAJAS_CONCEPTOS1RowChanging As BAJAS_CONCEPTOS1RowChangeEventHandler

        Public Event BAJAS_CONCEPTOS1RowChanged As BAJAS_CONCEPTOS1RowChangeEventHandler

        Public Event BAJAS_CONCEPTOS1RowDeleting As BAJAS_CONCEPTOS1RowChangeEventHandler

        Public Event BAJAS_CONCEPTOS1RowDeleted As BAJAS_CONCEPTOS1RowChangeEventHandler

        Public Overloads Sub AddBAJAS_CONCEPTOS1Row(ByVal row As BAJAS_CONCEPTOS1Row)
            Me.Rows.Add(row)
        End Sub

        Public Function FindByCODIGO(ByVal CODIGO As Integer) As BAJAS_CONCEPTOS1Row
            Return CType(Me.Rows.Find(New Object() {CODIGO}), BAJAS_CONCEPTOS1Row)
        End Function

        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As BAJAS_CONCEPTOS1DataTable = CType(MyBase.Clone, BAJAS_CONCEPTOS1DataTable)
            cln.InitVars
            Return cln
        End Function

        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New BAJAS_CONCEPTOS1DataTable()
        End Function

        Friend Sub InitVars()
            Me.columnCODIGO = MyBase.Columns("CODIGO")
            Me.columnDESCRIPCION = MyBase.Columns("DESCRIPCION")
            Me.columnTIPO = MyBase.Columns("TIPO")
        End Sub

        Private Sub InitClass()
            Me.columnCODIGO = New Global.System.Data.DataColumn("CODIGO", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCODIGO)
            Me.columnDESCRIPCION = New Global.System.Data.DataColumn("DESCRIPCION", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDESCRIPCION)
            Me.columnTIPO = New Global.System.Data.DataColumn("TIPO", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTIPO)
            Me.Constraints.Add(New Global.System.Data.UniqueConstraint("Constraint1", New Global.System.Data.DataColumn() {Me.columnCODIGO}, True))
            Me.columnCODIGO.AllowDBNull = False
        End Sub

        Public Function NewBAJAS_CONCEPTOS1Row() As BAJAS_CONCEPTOS1Row
            Return CType(Me.NewRow, BAJAS_CONCEPTOS1Row)
        End Function

        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New BAJAS_CONCEPTOS1Row(builder)
        End Function

        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(BAJAS_CONCEPTOS1Row)
        End Function

        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            RaiseEvent BAJAS_CONCEPTOS1RowChanged(Me, New BAJAS_CONCEPTOS1RowChangeEvent(CType(e.Row, BAJAS_CONCEPTOS1Row), e.Action))
        End Sub

        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent BAJAS_CONCEPTOS1RowChanging(Me, New BAJAS_CONCEPTOS1RowChangeEvent(CType(e.Row, BAJAS_CONCEPTOS1Row), e.Action))
        End Sub

        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent BAJAS_CONCEPTOS1RowDeleted(Me, New BAJAS_CONCEPTOS1RowChangeEvent(CType(e.Row, BAJAS_CONCEPTOS1Row), e.Action))
        End Sub

        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent BAJAS_CONCEPTOS1RowDeleting(Me, New BAJAS_CONCEPTOS1RowChangeEvent(CType(e.Row, BAJAS_CONCEPTOS1Row), e.Action))
        End Sub

        Public Sub RemoveBAJAS_CONCEPTOS1Row(ByVal row As BAJAS_CONCEPTOS1Row)
            Me.Rows.Remove(row)
        End Sub

    End Class

    Partial Public Class BAJAS_CONCEPTOS1Row
        Inherits Global.System.Data.DataRow

        Private tableBAJAS_CONCEPTOS1 As BAJAS_CONCEPTOS1DataTable

        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableBAJAS_CONCEPTOS1 = CType(Me.Table, BAJAS_CONCEPTOS1DataTable)
        End Sub

        Public Property CODIGO() As Integer
            Get
                Return CType(Me(Me.tableBAJAS_CONCEPTOS1.CODIGOColumn), Integer)
            End Get
            Set
                Me(Me.tableBAJAS_CONCEPTOS1.CODIGOColumn) = value
            End Set
        End Property

        Public Property DESCRIPCION() As String
            Get
                Return CType(Me(Me.tableBAJAS_CONCEPTOS1.DESCRIPCIONColumn), String)
            End Get
            Set
                Me(Me.tableBAJAS_CONCEPTOS1.DESCRIPCIONColumn) = value
            End Set
        End Property

        Public Property TIPO() As String
            Get
                Return CType(Me(Me.tableBAJAS_CONCEPTOS1.TIPOColumn), String)
            End Get
            Set
                Me(Me.tableBAJAS_CONCEPTOS1.TIPOColumn) = value
            End Set
        End Property

    End Class

    Public Class BAJAS_CONCEPTOS1RowChangeEvent
        Inherits Global.System.EventArgs

        Private eventRow As BAJAS_CONCEPTOS1Row

        Private eventAction As Global.System.Data.DataRowAction

        Public Sub New(ByVal row As BAJAS_CONCEPTOS1Row, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        Public ReadOnly Property Row() As BAJAS_CONCEPTOS1Row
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

    Public Delegate Sub BAJAS_CONCEPTOS1RowChangeEventHandler(ByVal sender As Object, ByVal e As BAJAS_CONCEPTOS1RowChangeEvent)

    Partial Public Class BAJAS_CONCEPTOS2DataTable
        Inherits Global.System.Data.TypedTableBase(Of BAJAS_CONCEPTOS2Row)

        Private columnLEGAJO As Global.System.Data.DataColumn

        Private columnNOMBRE As Global.System.Data.DataColumn

        Private columnDESCRIPCION_CATEGORIA As Global.System.Data.DataColumn

        Private columnCODIGO As Global.System.Data.DataColumn

        Private columnIMPORTE As Global.System.Data.DataColumn

        Private columnPORCENTAJE As Global.System.Data.DataColumn

        Private columnPRECIO As Global.System.Data.DataColumn

        Private columnCANTIDAD As Global.System.Data.DataColumn

        Private columnMONTO As Global.System.Data.DataColumn

        Public Sub New()
            MyBase.New
            Me.TableName = "BAJAS_CONCEPTOS2"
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

        Public ReadOnly Property DESCRIPCION_CATEGORIAColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDESCRIPCION_CATEGORIA
            End Get
        End Property

        Public ReadOnly Property CODIGOColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCODIGO
            End Get
        End Property

        Public ReadOnly Property IMPORTEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIMPORTE
            End Get
        End Property

        Public ReadOnly Property PORCENTAJEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPORCENTAJE
            End Get
        End Property

        Public ReadOnly Property PRECIOColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPRECIO
            End Get
        End Property

        Public ReadOnly Property CANTIDADColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCANTIDAD
            End Get
        End Property

        Public ReadOnly Property MONTOColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMONTO
            End Get
        End Property

        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal index As Integer) As BAJAS_CONCEPTOS2Row
            Get
                Return CType(Me.Rows(index), BAJAS_CONCEPTOS2Row)
            End Get
        End Property

        Public Event BAJAS_CONCEPTOS2RowChanging As BAJAS_CONCEPTOS2RowChangeEventHandler

        Public Event BAJAS_CONCEPTOS2RowChanged As BAJAS_CONCEPTOS2RowChangeEventHandler

        Public Event BAJAS_CONCEPTOS2RowDeleting As BAJAS_CONCEPTOS2RowChangeEventHandler

        Public Event BAJAS_CONCEPTOS2RowDeleted As BAJAS_CONCEPTOS2RowChangeEventHandler

        Public Overloads Sub AddBAJAS_CONCEPTOS2Row(ByVal row As BAJAS_CONCEPTOS2Row)
            Me.Rows.Add(row)
        End Sub

        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As BAJAS_CONCEPTOS2DataTable = CType(MyBase.Clone, BAJAS_CONCEPTOS2DataTable)
            cln.InitVars
            Return cln
        End Function

        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New BAJAS_CONCEPTOS2DataTable()
        End Function

        Friend Sub InitVars()
            Me.columnLEGAJO = MyBase.Columns("LEGAJO")
            Me.columnNOMBRE = MyBase.Columns("NOMBRE")
            Me.columnDESCRIPCION_CATEGORIA = MyBase.Columns("DESCRIPCION_CATEGORIA")
            Me.columnCODIGO = MyBase.Columns("CODIGO")
            Me.columnIMPORTE = MyBase.Columns("IMPORTE")
            Me.columnPORCENTAJE = MyBase.Columns("PORCENTAJE")
            Me.columnPRECIO = MyBase.Columns("PRECIO")
            Me.columnCANTIDAD = MyBase.Columns("CANTIDAD")
            Me.columnMONTO = MyBase.Columns("MONTO")
        End Sub

        Private Sub InitClass()
            Me.columnLEGAJO = New Global.System.Data.DataColumn("LEGAJO", GetType(Long), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLEGAJO)
            Me.columnNOMBRE = New Global.System.Data.DataColumn("NOMBRE", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNOMBRE)
            Me.columnDESCRIPCION_CATEGORIA = New Global.System.Data.DataColumn("DESCRIPCION_CATEGORIA", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDESCRIPCION_CATEGORIA)
            Me.columnCODIGO = New Global.System.Data.DataColumn("CODIGO", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCODIGO)
            Me.columnIMPORTE = New Global.System.Data.DataColumn("IMPORTE", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIMPORTE)
            Me.columnPORCENTAJE = New Global.System.Data.DataColumn("PORCENTAJE", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPORCENTAJE)
            Me.columnPRECIO = New Global.System.Data.DataColumn("PRECIO", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPRECIO)
            Me.columnCANTIDAD = New Global.System.Data.DataColumn("CANTIDAD", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCANTIDAD)
            Me.columnMONTO = New Global.System.Data.DataColumn("MONTO", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMONTO)
        End Sub

        Public Function NewBAJAS_CONCEPTOS2Row() As BAJAS_CONCEPTOS2Row
            Return CType(Me.NewRow, BAJAS_CONCEPTOS2Row)
        End Function

        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New BAJAS_CONCEPTOS2Row(builder)
        End Function

        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(BAJAS_CONCEPTOS2Row)
        End Function

        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            RaiseEvent BAJAS_CONCEPTOS2RowChanged(Me, New BAJAS_CONCEPTOS2RowChangeEvent(CType(e.Row, BAJAS_CONCEPTOS2Row), e.Action))
        End Sub

        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent BAJAS_CONCEPTOS2RowChanging(Me, New BAJAS_CONCEPTOS2RowChangeEvent(CType(e.Row, BAJAS_CONCEPTOS2Row), e.Action))
        End Sub

        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent BAJAS_CONCEPTOS2RowDeleted(Me, New BAJAS_CONCEPTOS2RowChangeEvent(CType(e.Row, BAJAS_CONCEPTOS2Row), e.Action))
        End Sub

        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent BAJAS_CONCEPTOS2RowDeleting(Me, New BAJAS_CONCEPTOS2RowChangeEvent(CType(e.Row, BAJAS_CONCEPTOS2Row), e.Action))
        End Sub

        Public Sub RemoveBAJAS_CONCEPTOS2Row(ByVal row As BAJAS_CONCEPTOS2Row)
            Me.Rows.Remove(row)
        End Sub

    End Class

    Partial Public Class BAJAS_CONCEPTOS2Row
        Inherits Global.System.Data.DataRow

        Private tableBAJAS_CONCEPTOS2 As BAJAS_CONCEPTOS2DataTable

        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableBAJAS_CONCEPTOS2 = CType(Me.Table, BAJAS_CONCEPTOS2DataTable)
        End Sub

        Public Property LEGAJO() As Long
            Get
                Return CType(Me(Me.tableBAJAS_CONCEPTOS2.LEGAJOColumn), Long)
            End Get
            Set
                Me(Me.tableBAJAS_CONCEPTOS2.LEGAJOColumn) = value
            End Set
        End Property

        Public Property NOMBRE() As String
            Get
                Return CType(Me(Me.tableBAJAS_CONCEPTOS2.NOMBREColumn), String)
            End Get
            Set
                Me(Me.tableBAJAS_CONCEPTOS2.NOMBREColumn) = value
            End Set
        End Property

        Public Property DESCRIPCION_CATEGORIA() As String
            Get
                Return CType(Me(Me.tableBAJAS_CONCEPTOS2.DESCRIPCION_CATEGORIAColumn), String)
            End Get
            Set
                Me(Me.tableBAJAS_CONCEPTOS2.DESCRIPCION_CATEGORIAColumn) = value
            End Set
        End Property

        Public Property CODIGO() As Integer
            Get
                Return CType(Me(Me.tableBAJAS_CONCEPTOS2.CODIGOColumn), Integer)
            End Get
            Set
                Me(Me.tableBAJAS_CONCEPTOS2.CODIGOColumn) = value
            End Set
        End Property

        Public Property IMPORTE() As Double
            Get
                Return CType(Me(Me.tableBAJAS_CONCEPTOS2.IMPORTEColumn), Double)
            End Get
            Set
                Me(Me.tableBAJAS_CONCEPTOS2.IMPORTEColumn) = value
            End Set
        End Property

        Public Property PORCENTAJE() As Double
            Get
                Return CType(Me(Me.tableBAJAS_CONCEPTOS2.PORCENTAJEColumn), Double)
            End Get
            Set
                Me(Me.tableBAJAS_CONCEPTOS2.PORCENTAJEColumn) = value
            End Set
        End Property

        Public Property PRECIO() As Double
            Get
                Return CType(Me(Me.tableBAJAS_CONCEPTOS2.PRECIOColumn), Double)
            End Get
            Set
                Me(Me.tableBAJAS_CONCEPTOS2.PRECIOColumn) = value
            End Set
        End Property

        Public Property CANTIDAD() As Double
            Get
                Return CType(Me(Me.tableBAJAS_CONCEPTOS2.CANTIDADColumn), Double)
            End Get
            Set
                Me(Me.tableBAJAS_CONCEPTOS2.CANTIDADColumn) = value
            End Set
        End Property

        Public Property MONTO() As Double
            Get
                Return CType(Me(Me.tableBAJAS_CONCEPTOS2.MONTOColumn), Double)
            End Get
            Set
                Me(Me.tableBAJAS_CONCEPTOS2.MONTOColumn) = value
            End Set
        End Property

    End Class

    Public Class BAJAS_CONCEPTOS2RowChangeEvent
        Inherits Global.System.EventArgs

        Private eventRow As BAJAS_CONCEPTOS2Row

        Private eventAction As Global.System.Data.DataRowAction

        Public Sub New(ByVal row As BAJAS_CONCEPTOS2Row, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        Public ReadOnly Property Row() As BAJAS_CONCEPTOS2Row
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

    Public Delegate Sub BAJAS_CONCEPTOS2RowChangeEventHandler(ByVal sender As Object, ByVal e As BAJAS_CONCEPTOS2RowChangeEvent)

    Partial Public Class ALTAS_CONCEPTOS1DataTable
        Inherits Global.System.Data.TypedTableBase(Of ALTAS_CONCEPTOS1Row)

        Private columnCODIGO As Global.System.Data.DataColumn

        Private columnDESCRIPCION As Global.System.Data.DataColumn

        Private columnTIPO As Global.System.Data.DataColumn

        Public Sub New()
            MyBase.New
            Me.TableName = "ALTAS_CONCEPTOS1"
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

        Public ReadOnly Property TIPOColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTIPO
            End Get
        End Property

        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal index As Integer) As ALTAS_CONCEPTOS1Row
            Get
                Return CType(Me.Rows(index), ALTAS_CONCEPTOS1Row)
            End Get
        End Property

        Public Event ALTAS_CONCEPTOS1RowChanging As ALTAS_CONCEPTOS1RowChangeEventHandler

        Public Event ALTAS_CONCEPTOS1RowChanged As ALTAS_CONCEPTOS1RowChangeEventHandler

        Public Event ALTAS_CONCEPTOS1RowDeleting As ALTAS_CONCEPTOS1RowChangeEventHandler

        Public Event ALTAS_CONCEPTOS1RowDeleted As ALTAS_CONCEPTOS1RowChangeEventHandler

        Public Overloads Sub AddALTAS_CONCEPTOS1Row(ByVal row As ALTAS_CONCEPTOS1Row)
            Me.Rows.Add(row)
        End Sub

        Public Function FindByCODIGO(ByVal CODIGO As Integer) As ALTAS_CONCEPTOS1Row
            Return CType(Me.Rows.Find(New Object() {CODIGO}), ALTAS_CONCEPTOS1Row)
        End Function

        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As ALTAS_CONCEPTOS1DataTable = CType(MyBase.Clone, ALTAS_CONCEPTOS1DataTable)
            cln.InitVars
            Return cln
        End Function

        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New ALTAS_CONCEPTOS1DataTable()
        End Function

        Friend Sub InitVars()
            Me.columnCODIGO = MyBase.Columns("CODIGO")
            Me.columnDESCRIPCION = MyBase.Columns("DESCRIPCION")
            Me.columnTIPO = MyBase.Columns("TIPO")
        End Sub

        Private Sub InitClass()
            Me.columnCODIGO = New Global.System.Data.DataColumn("CODIGO", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCODIGO)
            Me.columnDESCRIPCION = New Global.System.Data.DataColumn("DESCRIPCION", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDESCRIPCION)
            Me.columnTIPO = New Global.System.Data.DataColumn("TIPO", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTIPO)
            Me.Constraints.Add(New Global.System.Data.UniqueConstraint("Constraint1", New Global.System.Data.DataColumn() {Me.columnCODIGO}, True))
            Me.columnCODIGO.AllowDBNull = False
        End Sub

        Public Function NewALTAS_CONCEPTOS1Row() As ALTAS_CONCEPTOS1Row
            Return CType(Me.NewRow, ALTAS_CONCEPTOS1Row)
        End Function

        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New ALTAS_CONCEPTOS1Row(builder)
        End Function

        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(ALTAS_CONCEPTOS1Row)
        End Function

        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            RaiseEvent ALTAS_CONCEPTOS1RowChanged(Me, New ALTAS_CONCEPTOS1RowChangeEvent(CType(e.Row, ALTAS_CONCEPTOS1Row), e.Action))
        End Sub

        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent ALTAS_CONCEPTOS1RowChanging(Me, New ALTAS_CONCEPTOS1RowChangeEvent(CType(e.Row, ALTAS_CONCEPTOS1Row), e.Action))
        End Sub

        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent ALTAS_CONCEPTOS1RowDeleted(Me, New ALTAS_CONCEPTOS1RowChangeEvent(CType(e.Row, ALTAS_CONCEPTOS1Row), e.Action))
        End Sub

        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent ALTAS_CONCEPTOS1RowDeleting(Me, New ALTAS_CONCEPTOS1RowChangeEvent(CType(e.Row, ALTAS_CONCEPTOS1Row), e.Action))
        End Sub

        Public Sub RemoveALTAS_CONCEPTOS1Row(ByVal row As ALTAS_CONCEPTOS1Row)
            Me.Rows.Remove(row)
        End Sub

    End Class

    Partial Public Class ALTAS_CONCEPTOS1Row
        Inherits Global.System.Data.DataRow

        Private tableALTAS_CONCEPTOS1 As ALTAS_CONCEPTOS1DataTable

        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableALTAS_CONCEPTOS1 = CType(Me.Table, ALTAS_CONCEPTOS1DataTable)
        End Sub

        Public Property CODIGO() As Integer
            Get
                Return CType(Me(Me.tableALTAS_CONCEPTOS1.CODIGOColumn), Integer)
            End Get
            Set
                Me(Me.tableALTAS_CONCEPTOS1.CODIGOColumn) = value
            End Set
        End Property

        Public Property DESCRIPCION() As String
            Get
                Return CType(Me(Me.tableALTAS_CONCEPTOS1.DESCRIPCIONColumn), String)
            End Get
            Set
                Me(Me.tableALTAS_CONCEPTOS1.DESCRIPCIONColumn) = value
            End Set
        End Property

        Public Property TIPO() As String
            Get
                Return CType(Me(Me.tableALTAS_CONCEPTOS1.TIPOColumn), String)
            End Get
            Set
                Me(Me.tableALTAS_CONCEPTOS1.TIPOColumn) = value
            End Set
        End Property

    End Class

    Public Class ALTAS_CONCEPTOS1RowChangeEvent
        Inherits Global.System.EventArgs

        Private eventRow As ALTAS_CONCEPTOS1Row

        Private eventAction As Global.System.Data.DataRowAction

        Public Sub New(ByVal row As ALTAS_CONCEPTOS1Row, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        Public ReadOnly Property Row() As ALTAS_CONCEPTOS1Row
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

    Public Delegate Sub ALTAS_CONCEPTOS1RowChangeEventHandler(ByVal sender As Object, ByVal e As ALTAS_CONCEPTOS1RowChangeEvent)

    Partial Public Class ALTAS_CONCEPTOS2DataTable
        Inherits Global.System.Data.TypedTableBase(Of ALTAS_CONCEPTOS2Row)

        Private columnLEGAJO As Global.System.Data.DataColumn

        Private columnNOMBRE As Global.System.Data.DataColumn

        Private columnDESCRIPCION_CATEGORIA As Global.System.Data.DataColumn

        Private columnCODIGO As Global.System.Data.DataColumn

        Private columnIMPORTE As Global.System.Data.DataColumn

        Private columnPORCENTAJE As Global.System.Data.DataColumn

        Private columnPRECIO As Global.System.Data.DataColumn

        Private columnCANTIDAD As Global.System.Data.DataColumn

        Private columnMONTO As Global.System.Data.DataColumn

        Public Sub New()
            MyBase.New
            Me.TableName = "ALTAS_CONCEPTOS2"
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

        Public ReadOnly Property DESCRIPCION_CATEGORIAColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDESCRIPCION_CATEGORIA
            End Get
        End Property

        Public ReadOnly Property CODIGOColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCODIGO
            End Get
        End Property

        Public ReadOnly Property IMPORTEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIMPORTE
            End Get
        End Property

        Public ReadOnly Property PORCENTAJEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPORCENTAJE
            End Get
        End Property

        Public ReadOnly Property PRECIOColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPRECIO
            End Get
        End Property

        Public ReadOnly Property CANTIDADColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCANTIDAD
            End Get
        End Property

        Public ReadOnly Property MONTOColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMONTO
            End Get
        End Property

        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal index As Integer) As ALTAS_CONCEPTOS2Row
            Get
                Return CType(Me.Rows(index), ALTAS_CONCEPTOS2Row)
            End Get
        End Property

        Public Event ALTAS_CONCEPTOS2RowChanging As ALTAS_CONCEPTOS2RowChangeEventHandler

        Public Event ALTAS_CONCEPTOS2RowChanged As ALTAS_CONCEPTOS2RowChangeEventHandler

        Public Event ALTAS_CONCEPTOS2RowDeleting As ALTAS_CONCEPTOS2RowChangeEventHandler

        Public Event ALTAS_CONCEPTOS2RowDeleted As ALTAS_CONCEPTOS2RowChangeEventHandler

        Public Overloads Sub AddALTAS_CONCEPTOS2Row(ByVal row As ALTAS_CONCEPTOS2Row)
            Me.Rows.Add(row)
        End Sub

        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As ALTAS_CONCEPTOS2DataTable = CType(MyBase.Clone, ALTAS_CONCEPTOS2DataTable)
            cln.InitVars
            Return cln
        End Function

        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New ALTAS_CONCEPTOS2DataTable()
        End Function

        Friend Sub InitVars()
            Me.columnLEGAJO = MyBase.Columns("LEGAJO")
            Me.columnNOMBRE = MyBase.Columns("NOMBRE")
            Me.columnDESCRIPCION_CATEGORIA = MyBase.Columns("DESCRIPCION_CATEGORIA")
            Me.columnCODIGO = MyBase.Columns("CODIGO")
            Me.columnIMPORTE = MyBase.Columns("IMPORTE")
            Me.columnPORCENTAJE = MyBase.Columns("PORCENTAJE")
            Me.columnPRECIO = MyBase.Columns("PRECIO")
            Me.columnCANTIDAD = MyBase.Columns("CANTIDAD")
            Me.columnMONTO = MyBase.Columns("MONTO")
        End Sub

        Private Sub InitClass()
            Me.columnLEGAJO = New Global.System.Data.DataColumn("LEGAJO", GetType(Long), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLEGAJO)
            Me.columnNOMBRE = New Global.System.Data.DataColumn("NOMBRE", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNOMBRE)
            Me.columnDESCRIPCION_CATEGORIA = New Global.System.Data.DataColumn("DESCRIPCION_CATEGORIA", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDESCRIPCION_CATEGORIA)
            Me.columnCODIGO = New Global.System.Data.DataColumn("CODIGO", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCODIGO)
            Me.columnIMPORTE = New Global.System.Data.DataColumn("IMPORTE", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIMPORTE)
            Me.columnPORCENTAJE = New Global.System.Data.DataColumn("PORCENTAJE", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPORCENTAJE)
            Me.columnPRECIO = New Global.System.Data.DataColumn("PRECIO", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPRECIO)
            Me.columnCANTIDAD = New Global.System.Data.DataColumn("CANTIDAD", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCANTIDAD)
            Me.columnMONTO = New Global.System.Data.DataColumn("MONTO", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMONTO)
        End Sub

        Public Function NewALTAS_CONCEPTOS2Row() As ALTAS_CONCEPTOS2Row
            Return CType(Me.NewRow, ALTAS_CONCEPTOS2Row)
        End Function

        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New ALTAS_CONCEPTOS2Row(builder)
        End Function

        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(ALTAS_CONCEPTOS2Row)
        End Function

        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            RaiseEvent ALTAS_CONCEPTOS2RowChanged(Me, New ALTAS_CONCEPTOS2RowChangeEvent(CType(e.Row, ALTAS_CONCEPTOS2Row), e.Action))
        End Sub

        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent ALTAS_CONCEPTOS2RowChanging(Me, New ALTAS_CONCEPTOS2RowChangeEvent(CType(e.Row, ALTAS_CONCEPTOS2Row), e.Action))
        End Sub

        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent ALTAS_CONCEPTOS2RowDeleted(Me, New ALTAS_CONCEPTOS2RowChangeEvent(CType(e.Row, ALTAS_CONCEPTOS2Row), e.Action))
        End Sub

        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent ALTAS_CONCEPTOS2RowDeleting(Me, New ALTAS_CONCEPTOS2RowChangeEvent(CType(e.Row, ALTAS_CONCEPTOS2Row), e.Action))
        End Sub

        Public Sub RemoveALTAS_CONCEPTOS2Row(ByVal row As ALTAS_CONCEPTOS2Row)
            Me.Rows.Remove(row)
        End Sub

    End Class

    Partial Public Class ALTAS_CONCEPTOS2Row
        Inherits Global.System.Data.DataRow

        Private tableALTAS_CONCEPTOS2 As ALTAS_CONCEPTOS2DataTable

        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableALTAS_CONCEPTOS2 = CType(Me.Table, ALTAS_CONCEPTOS2DataTable)
        End Sub

        Public Property LEGAJO() As Long
            Get
                Return CType(Me(Me.tableALTAS_CONCEPTOS2.LEGAJOColumn), Long)
            End Get
            Set
                Me(Me.tableALTAS_CONCEPTOS2.LEGAJOColumn) = value
            End Set
        End Property

        Public Property NOMBRE() As String
            Get
                Return CType(Me(Me.tableALTAS_CONCEPTOS2.NOMBREColumn), String)
            End Get
            Set
                Me(Me.tableALTAS_CONCEPTOS2.NOMBREColumn) = value
            End Set
        End Property

        Public Property DESCRIPCION_CATEGORIA() As String
            Get
                Return CType(Me(Me.tableALTAS_CONCEPTOS2.DESCRIPCION_CATEGORIAColumn), String)
            End Get
            Set
                Me(Me.tableALTAS_CONCEPTOS2.DESCRIPCION_CATEGORIAColumn) = value
            End Set
        End Property

        Public Property CODIGO() As Integer
            Get
                Return CType(Me(Me.tableALTAS_CONCEPTOS2.CODIGOColumn), Integer)
            End Get
            Set
                Me(Me.tableALTAS_CONCEPTOS2.CODIGOColumn) = value
            End Set
        End Property

        Public Property IMPORTE() As Double
            Get
                Return CType(Me(Me.tableALTAS_CONCEPTOS2.IMPORTEColumn), Double)
            End Get
            Set
                Me(Me.tableALTAS_CONCEPTOS2.IMPORTEColumn) = value
            End Set
        End Property

        Public Property PORCENTAJE() As Double
            Get
                Return CType(Me(Me.tableALTAS_CONCEPTOS2.PORCENTAJEColumn), Double)
            End Get
            Set
                Me(Me.tableALTAS_CONCEPTOS2.PORCENTAJEColumn) = value
            End Set
        End Property

        Public Property PRECIO() As Double
            Get
                Return CType(Me(Me.tableALTAS_CONCEPTOS2.PRECIOColumn), Double)
            End Get
            Set
                Me(Me.tableALTAS_CONCEPTOS2.PRECIOColumn) = value
            End Set
        End Property

        Public Property CANTIDAD() As Double
            Get
                Return CType(Me(Me.tableALTAS_CONCEPTOS2.CANTIDADColumn), Double)
            End Get
            Set
                Me(Me.tableALTAS_CONCEPTOS2.CANTIDADColumn) = value
            End Set
        End Property

        Public Property MONTO() As Double
            Get
                Return CType(Me(Me.tableALTAS_CONCEPTOS2.MONTOColumn), Double)
            End Get
            Set
                Me(Me.tableALTAS_CONCEPTOS2.MONTOColumn) = value
            End Set
        End Property

    End Class

    Public Class ALTAS_CONCEPTOS2RowChangeEvent
        Inherits Global.System.EventArgs

        Private eventRow As ALTAS_CONCEPTOS2Row

        Private eventAction As Global.System.Data.DataRowAction

        Public Sub New(ByVal row As ALTAS_CONCEPTOS2Row, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        Public ReadOnly Property Row() As ALTAS_CONCEPTOS2Row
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

    Public Delegate Sub ALTAS_CONCEPTOS2RowChangeEventHandler(ByVal sender As Object, ByVal e As ALTAS_CONCEPTOS2RowChangeEvent)

    Partial Public Class MODIFICACIONES_CONCEPTOS1DataTable
        Inherits Global.System.Data.TypedTableBase(Of MODIFICACIONES_CONCEPTOS1Row)

        Private columnCODIGO As Global.System.Data.DataColumn

        Private columnDESCRIPCION As Global.System.Data.DataColumn

        Private columnTIPO As Global.System.Data.DataColumn

        Public Sub New()
            MyBase.New
            Me.TableName = "MODIFICACIONES_CONCEPTOS1"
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

        Public ReadOnly Property TIPOColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTIPO
            End Get
        End Property

        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal index As Integer) As MODIFICACIONES_CONCEPTOS1Row
            Get
                Return CType(Me.Rows(index), MODIFICACIONES_CONCEPTOS1Row)
            End Get
        End Property

        Public Event MODIFICACIONES_CONCEPTOS1RowChanging As MODIFICACIONES_CONCEPTOS1RowChangeEventHandler

        Public Event MODIFICACIONES_CONCEPTOS1RowChanged As MODIFICACIONES_CONCEPTOS1RowChangeEventHandler

        Public Event MODIFICACIONES_CONCEPTOS1RowDeleting As MODIFICACIONES_CONCEPTOS1RowChangeEventHandler

        Public Event MODIFICACIONES_CONCEPTOS1RowDeleted As MODIFICACIONES_CONCEPTOS1RowChangeEventHandler

        Public Overloads Sub AddMODIFICACIONES_CONCEPTOS1Row(ByVal row As MODIFICACIONES_CONCEPTOS1Row)
            Me.Rows.Add(row)
        End Sub

        Public Function FindByCODIGO(ByVal CODIGO As Integer) As MODIFICACIONES_CONCEPTOS1Row
            Return CType(Me.Rows.Find(New Object() {CODIGO}), MODIFICACIONES_CONCEPTOS1Row)
        End Function

        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As MODIFICACIONES_CONCEPTOS1DataTable = CType(MyBase.Clone, MODIFICACIONES_CONCEPTOS1DataTable)
            cln.InitVars
            Return cln
        End Function

        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New MODIFICACIONES_CONCEPTOS1DataTable()
        End Function

        Friend Sub InitVars()
            Me.columnCODIGO = MyBase.Columns("CODIGO")
            Me.columnDESCRIPCION = MyBase.Columns("DESCRIPCION")
            Me.columnTIPO = MyBase.Columns("TIPO")
        End Sub

        Private Sub InitClass()
            Me.columnCODIGO = New Global.System.Data.DataColumn("CODIGO", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCODIGO)
            Me.columnDESCRIPCION = New Global.System.Data.DataColumn("DESCRIPCION", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDESCRIPCION)
            Me.columnTIPO = New Global.System.Data.DataColumn("TIPO", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTIPO)
            Me.Constraints.Add(New Global.System.Data.UniqueConstraint("Constraint1", New Global.System.Data.DataColumn() {Me.columnCODIGO}, True))
            Me.columnCODIGO.AllowDBNull = False
        End Sub

        Public Function NewMODIFICACIONES_CONCEPTOS1Row() As MODIFICACIONES_CONCEPTOS1Row
            Return CType(Me.NewRow, MODIFICACIONES_CONCEPTOS1Row)
        End Function

        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New MODIFICACIONES_CONCEPTOS1Row(builder)
        End Function

        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(MODIFICACIONES_CONCEPTOS1Row)
        End Function

        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            RaiseEvent MODIFICACIONES_CONCEPTOS1RowChanged(Me, New MODIFICACIONES_CONCEPTOS1RowChangeEvent(CType(e.Row, MODIFICACIONES_CONCEPTOS1Row), e.Action))
        End Sub

        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent MODIFICACIONES_CONCEPTOS1RowChanging(Me, New MODIFICACIONES_CONCEPTOS1RowChangeEvent(CType(e.Row, MODIFICACIONES_CONCEPTOS1Row), e.Action))
        End Sub

        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent MODIFICACIONES_CONCEPTOS1RowDeleted(Me, New MODIFICACIONES_CONCEPTOS1RowChangeEvent(CType(e.Row, MODIFICACIONES_CONCEPTOS1Row), e.Action))
        End Sub

        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent MODIFICACIONES_CONCEPTOS1RowDeleting(Me, New MODIFICACIONES_CONCEPTOS1RowChangeEvent(CType(e.Row, MODIFICACIONES_CONCEPTOS1Row), e.Action))
        End Sub

        Public Sub RemoveMODIFICACIONES_CONCEPTOS1Row(ByVal row As MODIFICACIONES_CONCEPTOS1Row)
            Me.Rows.Remove(row)
        End Sub

    End Class

    Partial Public Class MODIFICACIONES_CONCEPTOS1Row
        Inherits Global.System.Data.DataRow

        Private tableMODIFICACIONES_CONCEPTOS1 As MODIFICACIONES_CONCEPTOS1DataTable

        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableMODIFICACIONES_CONCEPTOS1 = CType(Me.Table, MODIFICACIONES_CONCEPTOS1DataTable)
        End Sub

        Public Property CODIGO() As Integer
            Get
                Return CType(Me(Me.tableMODIFICACIONES_CONCEPTOS1.CODIGOColumn), Integer)
            End Get
            Set
                Me(Me.tableMODIFICACIONES_CONCEPTOS1.CODIGOColumn) = value
            End Set
        End Property

        Public Property DESCRIPCION() As String
            Get
                Return CType(Me(Me.tableMODIFICACIONES_CONCEPTOS1.DESCRIPCIONColumn), String)
            End Get
            Set
                Me(Me.tableMODIFICACIONES_CONCEPTOS1.DESCRIPCIONColumn) = value
            End Set
        End Property

        Public Property TIPO() As String
            Get
                Return CType(Me(Me.tableMODIFICACIONES_CONCEPTOS1.TIPOColumn), String)
            End Get
            Set
                Me(Me.tableMODIFICACIONES_CONCEPTOS1.TIPOColumn) = value
            End Set
        End Property

    End Class

    Public Class MODIFICACIONES_CONCEPTOS1RowChangeEvent
        Inherits Global.System.EventArgs

        Private eventRow As MODIFICACIONES_CONCEPTOS1Row

        Private eventAction As Global.System.Data.DataRowAction

        Public Sub New(ByVal row As MODIFICACIONES_CONCEPTOS1Row, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        Public ReadOnly Property Row() As MODIFICACIONES_CONCEPTOS1Row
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

    Public Delegate Sub MODIFICACIONES_CONCEPTOS1RowChangeEventHandler(ByVal sender As Object, ByVal e As MODIFICACIONES_CONCEPTOS1RowChangeEvent)

    Partial Public Class MODIFICACIONES_CONCEPTOS2DataTable
        Inherits Global.System.Data.TypedTableBase(Of MODIFICACIONES_CONCEPTOS2Row)

        Private columnLEGAJO As Global.System.Data.DataColumn

        Private columnNOMBRE As Global.System.Data.DataColumn

        Private columnDESCRIPCION_CATEGORIA As Global.System.Data.DataColumn

        Private columnCODIGO As Global.System.Data.DataColumn

        Private columnIMPORTE As Global.System.Data.DataColumn

        Private columnPORCENTAJE As Global.System.Data.DataColumn

        Private columnPRECIO As Global.System.Data.DataColumn

        Private columnCANTIDAD As Global.System.Data.DataColumn

        Private columnMONTO As Global.System.Data.DataColumn

        Public Sub New()
            MyBase.New
            Me.TableName = "MODIFICACIONES_CONCEPTOS2"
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

        Public ReadOnly Property DESCRIPCION_CATEGORIAColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDESCRIPCION_CATEGORIA
            End Get
        End Property

        Public ReadOnly Property CODIGOColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCODIGO
            End Get
        End Property

        Public ReadOnly Property IMPORTEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIMPORTE
            End Get
        End Property

        Public ReadOnly Property PORCENTAJEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPORCENTAJE
            End Get
        End Property

        Public ReadOnly Property PRECIOColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPRECIO
            End Get
        End Property

        Public ReadOnly Property CANTIDADColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCANTIDAD
            End Get
        End Property

        Public ReadOnly Property MONTOColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMONTO
            End Get
        End Property

        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal index As Integer) As MODIFICACIONES_CONCEPTOS2Row
            Get
                Return CType(Me.Rows(index), MODIFICACIONES_CONCEPTOS2Row)
            End Get
        End Property

        Public Event MODIFICACIONES_CONCEPTOS2RowChanging As MODIFICACIONES_CONCEPTOS2RowChangeEventHandler

        Public Event MODIFICACIONES_CONCEPTOS2RowChanged As MODIFICACIONES_CONCEPTOS2RowChangeEventHandler

        Public Event MODIFICACIONES_CONCEPTOS2RowDeleting As MODIFICACIONES_CONCEPTOS2RowChangeEventHandler

        Public Event MODIFICACIONES_CONCEPTOS2RowDeleted As MODIFICACIONES_CONCEPTOS2RowChangeEventHandler

        Public Overloads Sub AddMODIFICACIONES_CONCEPTOS2Row(ByVal row As MODIFICACIONES_CONCEPTOS2Row)
            Me.Rows.Add(row)
        End Sub

        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As MODIFICACIONES_CONCEPTOS2DataTable = CType(MyBase.Clone, MODIFICACIONES_CONCEPTOS2DataTable)
            cln.InitVars
            Return cln
        End Function

        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New MODIFICACIONES_CONCEPTOS2DataTable()
        End Function

        Friend Sub InitVars()
            Me.columnLEGAJO = MyBase.Columns("LEGAJO")
            Me.columnNOMBRE = MyBase.Columns("NOMBRE")
            Me.columnDESCRIPCION_CATEGORIA = MyBase.Columns("DESCRIPCION_CATEGORIA")
            Me.columnCODIGO = MyBase.Columns("CODIGO")
            Me.columnIMPORTE = MyBase.Columns("IMPORTE")
            Me.columnPORCENTAJE = MyBase.Columns("PORCENTAJE")
            Me.columnPRECIO = MyBase.Columns("PRECIO")
            Me.columnCANTIDAD = MyBase.Columns("CANTIDAD")
            Me.columnMONTO = MyBase.Columns("MONTO")
        End Sub

        Private Sub InitClass()
            Me.columnLEGAJO = New Global.System.Data.DataColumn("LEGAJO", GetType(Long), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLEGAJO)
            Me.columnNOMBRE = New Global.System.Data.DataColumn("NOMBRE", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNOMBRE)
            Me.columnDESCRIPCION_CATEGORIA = New Global.System.Data.DataColumn("DESCRIPCION_CATEGORIA", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDESCRIPCION_CATEGORIA)
            Me.columnCODIGO = New Global.System.Data.DataColumn("CODIGO", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCODIGO)
            Me.columnIMPORTE = New Global.System.Data.DataColumn("IMPORTE", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIMPORTE)
            Me.columnPORCENTAJE = New Global.System.Data.DataColumn("PORCENTAJE", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPORCENTAJE)
            Me.columnPRECIO = New Global.System.Data.DataColumn("PRECIO", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPRECIO)
            Me.columnCANTIDAD = New Global.System.Data.DataColumn("CANTIDAD", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCANTIDAD)
            Me.columnMONTO = New Global.System.Data.DataColumn("MONTO", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMONTO)
        End Sub

        Public Function NewMODIFICACIONES_CONCEPTOS2Row() As MODIFICACIONES_CONCEPTOS2Row
            Return CType(Me.NewRow, MODIFICACIONES_CONCEPTOS2Row)
        End Function

        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New MODIFICACIONES_CONCEPTOS2Row(builder)
        End Function

        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(MODIFICACIONES_CONCEPTOS2Row)
        End Function

        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            RaiseEvent MODIFICACIONES_CONCEPTOS2RowChanged(Me, New MODIFICACIONES_CONCEPTOS2RowChangeEvent(CType(e.Row, MODIFICACIONES_CONCEPTOS2Row), e.Action))
        End Sub

        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent MODIFICACIONES_CONCEPTOS2RowChanging(Me, New MODIFICACIONES_CONCEPTOS2RowChangeEvent(CType(e.Row, MODIFICACIONES_CONCEPTOS2Row), e.Action))
        End Sub

        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent MODIFICACIONES_CONCEPTOS2RowDeleted(Me, New MODIFICACIONES_CONCEPTOS2RowChangeEvent(CType(e.Row, MODIFICACIONES_CONCEPTOS2Row), e.Action))
        End Sub

        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent MODIFICACIONES_CONCEPTOS2RowDeleting(Me, New MODIFICACIONES_CONCEPTOS2RowChangeEvent(CType(e.Row, MODIFICACIONES_CONCEPTOS2Row), e.Action))
        End Sub

        Public Sub RemoveMODIFICACIONES_CONCEPTOS2Row(ByVal row As MODIFICACIONES_CONCEPTOS2Row)
            Me.Rows.Remove(row)
        End Sub

    End Class

    Partial Public Class MODIFICACIONES_CONCEPTOS2Row
        Inherits Global.System.Data.DataRow

        Private tableMODIFICACIONES_CONCEPTOS2 As MODIFICACIONES_CONCEPTOS2DataTable

        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableMODIFICACIONES_CONCEPTOS2 = CType(Me.Table, MODIFICACIONES_CONCEPTOS2DataTable)
        End Sub

        Public Property LEGAJO() As Long
            Get
                Return CType(Me(Me.tableMODIFICACIONES_CONCEPTOS2.LEGAJOColumn), Long)
            End Get
            Set
                Me(Me.tableMODIFICACIONES_CONCEPTOS2.LEGAJOColumn) = value
            End Set
        End Property

        Public Property NOMBRE() As String
            Get
                Return CType(Me(Me.tableMODIFICACIONES_CONCEPTOS2.NOMBREColumn), String)
            End Get
            Set
                Me(Me.tableMODIFICACIONES_CONCEPTOS2.NOMBREColumn) = value
            End Set
        End Property

        Public Property DESCRIPCION_CATEGORIA() As String
            Get
                Return CType(Me(Me.tableMODIFICACIONES_CONCEPTOS2.DESCRIPCION_CATEGORIAColumn), String)
            End Get
            Set
                Me(Me.tableMODIFICACIONES_CONCEPTOS2.DESCRIPCION_CATEGORIAColumn) = value
            End Set
        End Property

        Public Property CODIGO() As Integer
            Get
                Return CType(Me(Me.tableMODIFICACIONES_CONCEPTOS2.CODIGOColumn), Integer)
            End Get
            Set
                Me(Me.tableMODIFICACIONES_CONCEPTOS2.CODIGOColumn) = value
            End Set
        End Property

        Public Property IMPORTE() As Double
            Get
                Return CType(Me(Me.tableMODIFICACIONES_CONCEPTOS2.IMPORTEColumn), Double)
            End Get
            Set
                Me(Me.tableMODIFICACIONES_CONCEPTOS2.IMPORTEColumn) = value
            End Set
        End Property

        Public Property PORCENTAJE() As Double
            Get
                Return CType(Me(Me.tableMODIFICACIONES_CONCEPTOS2.PORCENTAJEColumn), Double)
            End Get
            Set
                Me(Me.tableMODIFICACIONES_CONCEPTOS2.PORCENTAJEColumn) = value
            End Set
        End Property

        Public Property PRECIO() As Double
            Get
                Return CType(Me(Me.tableMODIFICACIONES_CONCEPTOS2.PRECIOColumn), Double)
            End Get
            Set
                Me(Me.tableMODIFICACIONES_CONCEPTOS2.PRECIOColumn) = value
            End Set
        End Property

        Public Property CANTIDAD() As Double
            Get
                Return CType(Me(Me.tableMODIFICACIONES_CONCEPTOS2.CANTIDADColumn), Double)
            End Get
            Set
                Me(Me.tableMODIFICACIONES_CONCEPTOS2.CANTIDADColumn) = value
            End Set
        End Property

        Public Property MONTO() As Double
            Get
                Return CType(Me(Me.tableMODIFICACIONES_CONCEPTOS2.MONTOColumn), Double)
            End Get
            Set
                Me(Me.tableMODIFICACIONES_CONCEPTOS2.MONTOColumn) = value
            End Set
        End Property

    End Class

    Public Class MODIFICACIONES_CONCEPTOS2RowChangeEvent
        Inherits Global.System.EventArgs

        Private eventRow As MODIFICACIONES_CONCEPTOS2Row

        Private eventAction As Global.System.Data.DataRowAction

        Public Sub New(ByVal row As MODIFICACIONES_CONCEPTOS2Row, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        Public ReadOnly Property Row() As MODIFICACIONES_CONCEPTOS2Row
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

    Public Delegate Sub MODIFICACIONES_CONCEPTOS2RowChangeEventHandler(ByVal sender As Object, ByVal e As MODIFICACIONES_CONCEPTOS2RowChangeEvent)

    Partial Public Class MODIFICACIONES_CONCEPTOS3DataTable
        Inherits Global.System.Data.TypedTableBase(Of MODIFICACIONES_CONCEPTOS3Row)

        Private columnCODIGO As Global.System.Data.DataColumn

        Private columnLEGAJO As Global.System.Data.DataColumn

        Private columnCAMPO As Global.System.Data.DataColumn

        Private columnVALOR_ACTUAL As Global.System.Data.DataColumn

        Private columnVALOR_ANTERIOR As Global.System.Data.DataColumn

        Public Sub New()
            MyBase.New
            Me.TableName = "MODIFICACIONES_CONCEPTOS3"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub

        Public ReadOnly Property CODIGOColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCODIGO
            End Get
        End Property

        Public ReadOnly Property LEGAJOColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnLEGAJO
            End Get
        End Property

        Public ReadOnly Property CAMPOColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCAMPO
            End Get
        End Property

        Public ReadOnly Property VALOR_ACTUALColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnVALOR_ACTUAL
            End Get
        End Property

        Public ReadOnly Property VALOR_ANTERIORColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnVALOR_ANTERIOR
            End Get
        End Property

        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal index As Integer) As MODIFICACIONES_CONCEPTOS3Row
            Get
                Return CType(Me.Rows(index), MODIFICACIONES_CONCEPTOS3Row)
            End Get
        End Property

        Public Event MODIFICACIONES_CONCEPTOS3RowChanging As MODIFICACIONES_CONCEPTOS3RowChangeEventHandler

        Public Event MODIFICACIONES_CONCEPTOS3RowChanged As MODIFICACIONES_CONCEPTOS3RowChangeEventHandler

        Public Event MODIFICACIONES_CONCEPTOS3RowDeleting As MODIFICACIONES_CONCEPTOS3RowChangeEventHandler

        Public Event MODIFICACIONES_CONCEPTOS3RowDeleted As MODIFICACIONES_CONCEPTOS3RowChangeEventHandler

        Public Overloads Sub AddMODIFICACIONES_CONCEPTOS3Row(ByVal row As MODIFICACIONES_CONCEPTOS3Row)
            Me.Rows.Add(row)
        End Sub

        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As MODIFICACIONES_CONCEPTOS3DataTable = CType(MyBase.Clone, MODIFICACIONES_CONCEPTOS3DataTable)
            cln.InitVars
            Return cln
        End Function

        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New MODIFICACIONES_CONCEPTOS3DataTable()
        End Function

        Friend Sub InitVars()
            Me.columnCODIGO = MyBase.Columns("CODIGO")
            Me.columnLEGAJO = MyBase.Columns("LEGAJO")
            Me.columnCAMPO = MyBase.Columns("CAMPO")
            Me.columnVALOR_ACTUAL = MyBase.Columns("VALOR_ACTUAL")
            Me.columnVALOR_ANTERIOR = MyBase.Columns("VALOR_ANTERIOR")
        End Sub

        Private Sub InitClass()
            Me.columnCODIGO = New Global.System.Data.DataColumn("CODIGO", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCODIGO)
            Me.columnLEGAJO = New Global.System.Data.DataColumn("LEGAJO", GetType(Long), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLEGAJO)
            Me.columnCAMPO = New Global.System.Data.DataColumn("CAMPO", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCAMPO)
            Me.columnVALOR_ACTUAL = New Global.System.Data.DataColumn("VALOR_ACTUAL", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnVALOR_ACTUAL)
            Me.columnVALOR_ANTERIOR = New Global.System.Data.DataColumn("VALOR_ANTERIOR", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnVALOR_ANTERIOR)
        End Sub

        Public Function NewMODIFICACIONES_CONCEPTOS3Row() As MODIFICACIONES_CONCEPTOS3Row
            Return CType(Me.NewRow, MODIFICACIONES_CONCEPTOS3Row)
        End Function

        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New MODIFICACIONES_CONCEPTOS3Row(builder)
        End Function

        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(MODIFICACIONES_CONCEPTOS3Row)
        End Function

        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            RaiseEvent MODIFICACIONES_CONCEPTOS3RowChanged(Me, New MODIFICACIONES_CONCEPTOS3RowChangeEvent(CType(e.Row, MODIFICACIONES_CONCEPTOS3Row), e.Action))
        End Sub

        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent MODIFICACIONES_CONCEPTOS3RowChanging(Me, New MODIFICACIONES_CONCEPTOS3RowChangeEvent(CType(e.Row, MODIFICACIONES_CONCEPTOS3Row), e.Action))
        End Sub

        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent MODIFICACIONES_CONCEPTOS3RowDeleted(Me, New MODIFICACIONES_CONCEPTOS3RowChangeEvent(CType(e.Row, MODIFICACIONES_CONCEPTOS3Row), e.Action))
        End Sub

        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent MODIFICACIONES_CONCEPTOS3RowDeleting(Me, New MODIFICACIONES_CONCEPTOS3RowChangeEvent(CType(e.Row, MODIFICACIONES_CONCEPTOS3Row), e.Action))
        End Sub

        Public Sub RemoveMODIFICACIONES_CONCEPTOS3Row(ByVal row As MODIFICACIONES_CONCEPTOS3Row)
            Me.Rows.Remove(row)
        End Sub

    End Class

    Partial Public Class MODIFICACIONES_CONCEPTOS3Row
        Inherits Global.System.Data.DataRow

        Private tableMODIFICACIONES_CONCEPTOS3 As MODIFICACIONES_CONCEPTOS3DataTable

        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableMODIFICACIONES_CONCEPTOS3 = CType(Me.Table, MODIFICACIONES_CONCEPTOS3DataTable)
        End Sub

        Public Property CODIGO() As Integer
            Get
                Return CType(Me(Me.tableMODIFICACIONES_CONCEPTOS3.CODIGOColumn), Integer)
            End Get
            Set
                Me(Me.tableMODIFICACIONES_CONCEPTOS3.CODIGOColumn) = value
            End Set
        End Property

        Public Property LEGAJO() As Long
            Get
                Return CType(Me(Me.tableMODIFICACIONES_CONCEPTOS3.LEGAJOColumn), Long)
            End Get
            Set
                Me(Me.tableMODIFICACIONES_CONCEPTOS3.LEGAJOColumn) = value
            End Set
        End Property

        Public Property CAMPO() As String
            Get
                Return CType(Me(Me.tableMODIFICACIONES_CONCEPTOS3.CAMPOColumn), String)
            End Get
            Set
                Me(Me.tableMODIFICACIONES_CONCEPTOS3.CAMPOColumn) = value
            End Set
        End Property

        Public Property VALOR_ACTUAL() As String
            Get
                Return CType(Me(Me.tableMODIFICACIONES_CONCEPTOS3.VALOR_ACTUALColumn), String)
            End Get
            Set
                Me(Me.tableMODIFICACIONES_CONCEPTOS3.VALOR_ACTUALColumn) = value
            End Set
        End Property

        Public Property VALOR_ANTERIOR() As String
            Get
                Return CType(Me(Me.tableMODIFICACIONES_CONCEPTOS3.VALOR_ANTERIORColumn), String)
            End Get
            Set
                Me(Me.tableMODIFICACIONES_CONCEPTOS3.VALOR_ANTERIORColumn) = value
            End Set
        End Property

    End Class

    Public Class MODIFICACIONES_CONCEPTOS3RowChangeEvent
        Inherits Global.System.EventArgs

        Private eventRow As MODIFICACIONES_CONCEPTOS3Row

        Private eventAction As Global.System.Data.DataRowAction

        Public Sub New(ByVal row As MODIFICACIONES_CONCEPTOS3Row, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        Public ReadOnly Property Row() As MODIFICACIONES_CONCEPTOS3Row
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

    Public Delegate Sub MODIFICACIONES_CONCEPTOS3RowChangeEventHandler(ByVal sender As Object, ByVal e As MODIFICACIONES_CONCEPTOS3RowChangeEvent)

    Partial Public Class BAJAS_PADRONDataTable
        Inherits Global.System.Data.TypedTableBase(Of BAJAS_PADRONRow)

        Private columnLEGAJO As Global.System.Data.DataColumn

        Private columnNOMBRE As Global.System.Data.DataColumn

        Private columnDESCRIPCION_CATEGORIA As Global.System.Data.DataColumn

        Private columnDESCRIPCION_SITUACION As Global.System.Data.DataColumn

        Private columnINGRESO As Global.System.Data.DataColumn

        Private columnEGRESO As Global.System.Data.DataColumn

        Public Sub New()
            MyBase.New
            Me.TableName = "BAJAS_PADRON"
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

        Public ReadOnly Property DESCRIPCION_CATEGORIAColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDESCRIPCION_CATEGORIA
            End Get
        End Property

        Public ReadOnly Property DESCRIPCION_SITUACIONColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDESCRIPCION_SITUACION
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

        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal index As Integer) As BAJAS_PADRONRow
            Get
                Return CType(Me.Rows(index), BAJAS_PADRONRow)
            End Get
        End Property

        Public Event BAJAS_PADRONRowChanging As BAJAS_PADRONRowChangeEventHandler

        Public Event BAJAS_PADRONRowChanged As BAJAS_PADRONRowChangeEventHandler

        Public Event BAJAS_PADRONRowDeleting As BAJAS_PADRONRowChangeEventHandler

        Public Event BAJAS_PADRONRowDeleted As BAJAS_PADRONRowChangeEventHandler

        Public Overloads Sub AddBAJAS_PADRONRow(ByVal row As BAJAS_PADRONRow)
            Me.Rows.Add(row)
        End Sub

        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As BAJAS_PADRONDataTable = CType(MyBase.Clone, BAJAS_PADRONDataTable)
            cln.InitVars
            Return cln
        End Function

        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New BAJAS_PADRONDataTable()
        End Function

        Friend Sub InitVars()
            Me.columnLEGAJO = MyBase.Columns("LEGAJO")
            Me.columnNOMBRE = MyBase.Columns("NOMBRE")
            Me.columnDESCRIPCION_CATEGORIA = MyBase.Columns("DESCRIPCION_CATEGORIA")
            Me.columnDESCRIPCION_SITUACION = MyBase.Columns("DESCRIPCION_SITUACION")
            Me.columnINGRESO = MyBase.Columns("INGRESO")
            Me.columnEGRESO = MyBase.Columns("EGRESO")
        End Sub

        Private Sub InitClass()
            Me.columnLEGAJO = New Global.System.Data.DataColumn("LEGAJO", GetType(Long), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLEGAJO)
            Me.columnNOMBRE = New Global.System.Data.DataColumn("NOMBRE", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNOMBRE)
            Me.columnDESCRIPCION_CATEGORIA = New Global.System.Data.DataColumn("DESCRIPCION_CATEGORIA", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDESCRIPCION_CATEGORIA)
            Me.columnDESCRIPCION_SITUACION = New Global.System.Data.DataColumn("DESCRIPCION_SITUACION", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDESCRIPCION_SITUACION)
            Me.columnINGRESO = New Global.System.Data.DataColumn("INGRESO", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnINGRESO)
            Me.columnEGRESO = New Global.System.Data.DataColumn("EGRESO", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnEGRESO)
            Me.columnDESCRIPCION_CATEGORIA.Caption = "DESCRIPCION CATEGORIA"
            Me.columnDESCRIPCION_SITUACION.Caption = "DESCRIPCION SITUACION"
        End Sub

        Public Function NewBAJAS_PADRONRow() As BAJAS_PADRONRow
            Return CType(Me.NewRow, BAJAS_PADRONRow)
        End Function

        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New BAJAS_PADRONRow(builder)
        End Function

        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(BAJAS_PADRONRow)
        End Function

        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            RaiseEvent BAJAS_PADRONRowChanged(Me, New BAJAS_PADRONRowChangeEvent(CType(e.Row, BAJAS_PADRONRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent BAJAS_PADRONRowChanging(Me, New BAJAS_PADRONRowChangeEvent(CType(e.Row, BAJAS_PADRONRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent BAJAS_PADRONRowDeleted(Me, New BAJAS_PADRONRowChangeEvent(CType(e.Row, BAJAS_PADRONRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent BAJAS_PADRONRowDeleting(Me, New BAJAS_PADRONRowChangeEvent(CType(e.Row, BAJAS_PADRONRow), e.Action))
        End Sub

        Public Sub RemoveBAJAS_PADRONRow(ByVal row As BAJAS_PADRONRow)
            Me.Rows.Remove(row)
        End Sub

    End Class

    Partial Public Class BAJAS_PADRONRow
        Inherits Global.System.Data.DataRow

        Private tableBAJAS_PADRON As BAJAS_PADRONDataTable

        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableBAJAS_PADRON = CType(Me.Table, BAJAS_PADRONDataTable)
        End Sub

        Public Property LEGAJO() As Long
            Get
                Return CType(Me(Me.tableBAJAS_PADRON.LEGAJOColumn), Long)
            End Get
            Set
                Me(Me.tableBAJAS_PADRON.LEGAJOColumn) = value
            End Set
        End Property

        Public Property NOMBRE() As String
            Get
                Return CType(Me(Me.tableBAJAS_PADRON.NOMBREColumn), String)
            End Get
            Set
                Me(Me.tableBAJAS_PADRON.NOMBREColumn) = value
            End Set
        End Property

        Public Property DESCRIPCION_CATEGORIA() As String
            Get
                Return CType(Me(Me.tableBAJAS_PADRON.DESCRIPCION_CATEGORIAColumn), String)
            End Get
            Set
                Me(Me.tableBAJAS_PADRON.DESCRIPCION_CATEGORIAColumn) = value
            End Set
        End Property

        Public Property DESCRIPCION_SITUACION() As String
            Get
                Return CType(Me(Me.tableBAJAS_PADRON.DESCRIPCION_SITUACIONColumn), String)
            End Get
            Set
                Me(Me.tableBAJAS_PADRON.DESCRIPCION_SITUACIONColumn) = value
            End Set
        End Property

        Public Property INGRESO() As Date
            Get
                Return CType(Me(Me.tableBAJAS_PADRON.INGRESOColumn), Date)
            End Get
            Set
                Me(Me.tableBAJAS_PADRON.INGRESOColumn) = value
            End Set
        End Property

        Public Property EGRESO() As Date
            Get
                Return CType(Me(Me.tableBAJAS_PADRON.EGRESOColumn), Date)
            End Get
            Set
                Me(Me.tableBAJAS_PADRON.EGRESOColumn) = value
            End Set
        End Property

    End Class

    Public Class BAJAS_PADRONRowChangeEvent
        Inherits Global.System.EventArgs

        Private eventRow As BAJAS_PADRONRow

        Private eventAction As Global.System.Data.DataRowAction

        Public Sub New(ByVal row As BAJAS_PADRONRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        Public ReadOnly Property Row() As BAJAS_PADRONRow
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

    Public Delegate Sub BAJAS_PADRONRowChangeEventHandler(ByVal sender As Object, ByVal e As BAJAS_PADRONRowChangeEvent)

    Partial Public Class ALTAS_PADRONDataTable
        Inherits Global.System.Data.TypedTableBase(Of ALTAS_PADRONRow)

        Private columnLEGAJO As Global.System.Data.DataColumn

        Private columnNOMBRE As Global.System.Data.DataColumn

        Private columnDESCRIPCION_CATEGORIA As Global.System.Data.DataColumn

        Private columnDESCRIPCION_SITUACION As Global.System.Data.DataColumn

        Private columnINGRESO As Global.System.Data.DataColumn

        Private columnEGRESO As Global.System.Data.DataColumn

        Public Sub New()
            MyBase.New
            Me.TableName = "ALTAS_PADRON"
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

        Public ReadOnly Property DESCRIPCION_CATEGORIAColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDESCRIPCION_CATEGORIA
            End Get
        End Property

        Public ReadOnly Property DESCRIPCION_SITUACIONColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDESCRIPCION_SITUACION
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

        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal index As Integer) As ALTAS_PADRONRow
            Get
                Return CType(Me.Rows(index), ALTAS_PADRONRow)
            End Get
        End Property

        Public Event ALTAS_PADRONRowChanging As ALTAS_PADRONRowChangeEventHandler

        Public Event ALTAS_PADRONRowChanged As ALTAS_PADRONRowChangeEventHandler

        Public Event ALTAS_PADRONRowDeleting As ALTAS_PADRONRowChangeEventHandler

        Public Event ALTAS_PADRONRowDeleted As ALTAS_PADRONRowChangeEventHandler

        Public Overloads Sub AddALTAS_PADRONRow(ByVal row As ALTAS_PADRONRow)
            Me.Rows.Add(row)
        End Sub

        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As ALTAS_PADRONDataTable = CType(MyBase.Clone, ALTAS_PADRONDataTable)
            cln.InitVars
            Return cln
        End Function

        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New ALTAS_PADRONDataTable()
        End Function

        Friend Sub InitVars()
            Me.columnLEGAJO = MyBase.Columns("LEGAJO")
            Me.columnNOMBRE = MyBase.Columns("NOMBRE")
            Me.columnDESCRIPCION_CATEGORIA = MyBase.Columns("DESCRIPCION_CATEGORIA")
            Me.columnDESCRIPCION_SITUACION = MyBase.Columns("DESCRIPCION_SITUACION")
            Me.columnINGRESO = MyBase.Columns("INGRESO")
            Me.columnEGRESO = MyBase.Columns("EGRESO")
        End Sub

        Private Sub InitClass()
            Me.columnLEGAJO = New Global.System.Data.DataColumn("LEGAJO", GetType(Long), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLEGAJO)
            Me.columnNOMBRE = New Global.System.Data.DataColumn("NOMBRE", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNOMBRE)
            Me.columnDESCRIPCION_CATEGORIA = New Global.System.Data.DataColumn("DESCRIPCION_CATEGORIA", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDESCRIPCION_CATEGORIA)
            Me.columnDESCRIPCION_SITUACION = New Global.System.Data.DataColumn("DESCRIPCION_SITUACION", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDESCRIPCION_SITUACION)
            Me.columnINGRESO = New Global.System.Data.DataColumn("INGRESO", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnINGRESO)
            Me.columnEGRESO = New Global.System.Data.DataColumn("EGRESO", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnEGRESO)
            Me.columnDESCRIPCION_CATEGORIA.Caption = "DESCRIPCION CATEGORIA"
            Me.columnDESCRIPCION_SITUACION.Caption = "DESCRIPCION SITUACION"
        End Sub

        Public Function NewALTAS_PADRONRow() As ALTAS_PADRONRow
            Return CType(Me.NewRow, ALTAS_PADRONRow)
        End Function

        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New ALTAS_PADRONRow(builder)
        End Function

        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(ALTAS_PADRONRow)
        End Function

        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            RaiseEvent ALTAS_PADRONRowChanged(Me, New ALTAS_PADRONRowChangeEvent(CType(e.Row, ALTAS_PADRONRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent ALTAS_PADRONRowChanging(Me, New ALTAS_PADRONRowChangeEvent(CType(e.Row, ALTAS_PADRONRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent ALTAS_PADRONRowDeleted(Me, New ALTAS_PADRONRowChangeEvent(CType(e.Row, ALTAS_PADRONRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent ALTAS_PADRONRowDeleting(Me, New ALTAS_PADRONRowChangeEvent(CType(e.Row, ALTAS_PADRONRow), e.Action))
        End Sub

        Public Sub RemoveALTAS_PADRONRow(ByVal row As ALTAS_PADRONRow)
            Me.Rows.Remove(row)
        End Sub

    End Class

    Partial Public Class ALTAS_PADRONRow
        Inherits Global.System.Data.DataRow

        Private tableALTAS_PADRON As ALTAS_PADRONDataTable

        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableALTAS_PADRON = CType(Me.Table, ALTAS_PADRONDataTable)
        End Sub

        Public Property LEGAJO() As Long
            Get
                Return CType(Me(Me.tableALTAS_PADRON.LEGAJOColumn), Long)
            End Get
            Set
                Me(Me.tableALTAS_PADRON.LEGAJOColumn) = value
            End Set
        End Property

        Public Property NOMBRE() As String
            Get
                Return CType(Me(Me.tableALTAS_PADRON.NOMBREColumn), String)
            End Get
            Set
                Me(Me.tableALTAS_PADRON.NOMBREColumn) = value
            End Set
        End Property

        Public Property DESCRIPCION_CATEGORIA() As String
            Get
                Return CType(Me(Me.tableALTAS_PADRON.DESCRIPCION_CATEGORIAColumn), String)
            End Get
            Set
                Me(Me.tableALTAS_PADRON.DESCRIPCION_CATEGORIAColumn) = value
            End Set
        End Property

        Public Property DESCRIPCION_SITUACION() As String
            Get
                Return CType(Me(Me.tableALTAS_PADRON.DESCRIPCION_SITUACIONColumn), String)
            End Get
            Set
                Me(Me.tableALTAS_PADRON.DESCRIPCION_SITUACIONColumn) = value
            End Set
        End Property

        Public Property INGRESO() As Date
            Get
                Return CType(Me(Me.tableALTAS_PADRON.INGRESOColumn), Date)
            End Get
            Set
                Me(Me.tableALTAS_PADRON.INGRESOColumn) = value
            End Set
        End Property

        Public Property EGRESO() As Date
            Get
                Return CType(Me(Me.tableALTAS_PADRON.EGRESOColumn), Date)
            End Get
            Set
                Me(Me.tableALTAS_PADRON.EGRESOColumn) = value
            End Set
        End Property

    End Class

    Public Class ALTAS_PADRONRowChangeEvent
        Inherits Global.System.EventArgs

        Private eventRow As ALTAS_PADRONRow

        Private eventAction As Global.System.Data.DataRowAction

        Public Sub New(ByVal row As ALTAS_PADRONRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        Public ReadOnly Property Row() As ALTAS_PADRONRow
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

    Public Delegate Sub ALTAS_PADRONRowChangeEventHandler(ByVal sender As Object, ByVal e As ALTAS_PADRONRowChangeEvent)

    Partial Public Class MODIFICACIONES_PADRON1DataTable
        Inherits Global.System.Data.TypedTableBase(Of MODIFICACIONES_PADRON1Row)

        Private columnLEGAJO As Global.System.Data.DataColumn

        Private columnNOMBRE As Global.System.Data.DataColumn

        Private columnDESCRIPCION_CATEGORIA As Global.System.Data.DataColumn

        Private columnDESCRIPCION_SITUACION As Global.System.Data.DataColumn

        Private columnINGRESO As Global.System.Data.DataColumn

        Private columnEGRESO As Global.System.Data.DataColumn

        Public Sub New()
            MyBase.New
            Me.TableName = "MODIFICACIONES_PADRON1"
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

        Public ReadOnly Property DESCRIPCION_CATEGORIAColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDESCRIPCION_CATEGORIA
            End Get
        End Property

        Public ReadOnly Property DESCRIPCION_SITUACIONColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDESCRIPCION_SITUACION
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

        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal index As Integer) As MODIFICACIONES_PADRON1Row
            Get
                Return CType(Me.Rows(index), MODIFICACIONES_PADRON1Row)
            End Get
        End Property

        Public Event MODIFICACIONES_PADRON1RowChanging As MODIFICACIONES_PADRON1RowChangeEventHandler

        Public Event MODIFICACIONES_PADRON1RowChanged As MODIFICACIONES_PADRON1RowChangeEventHandler

        Public Event MODIFICACIONES_PADRON1RowDeleting As MODIFICACIONES_PADRON1RowChangeEventHandler

        Public Event MODIFICACIONES_PADRON1RowDeleted As MODIFICACIONES_PADRON1RowChangeEventHandler

        Public Overloads Sub AddMODIFICACIONES_PADRON1Row(ByVal row As MODIFICACIONES_PADRON1Row)
            Me.Rows.Add(row)
        End Sub

        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As MODIFICACIONES_PADRON1DataTable = CType(MyBase.Clone, MODIFICACIONES_PADRON1DataTable)
            cln.InitVars
            Return cln
        End Function

        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New MODIFICACIONES_PADRON1DataTable()
        End Function

        Friend Sub InitVars()
            Me.columnLEGAJO = MyBase.Columns("LEGAJO")
            Me.columnNOMBRE = MyBase.Columns("NOMBRE")
            Me.columnDESCRIPCION_CATEGORIA = MyBase.Columns("DESCRIPCION_CATEGORIA")
            Me.columnDESCRIPCION_SITUACION = MyBase.Columns("DESCRIPCION_SITUACION")
            Me.columnINGRESO = MyBase.Columns("INGRESO")
            Me.columnEGRESO = MyBase.Columns("EGRESO")
        End Sub

        Private Sub InitClass()
            Me.columnLEGAJO = New Global.System.Data.DataColumn("LEGAJO", GetType(Long), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLEGAJO)
            Me.columnNOMBRE = New Global.System.Data.DataColumn("NOMBRE", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNOMBRE)
            Me.columnDESCRIPCION_CATEGORIA = New Global.System.Data.DataColumn("DESCRIPCION_CATEGORIA", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDESCRIPCION_CATEGORIA)
            Me.columnDESCRIPCION_SITUACION = New Global.System.Data.DataColumn("DESCRIPCION_SITUACION", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDESCRIPCION_SITUACION)
            Me.columnINGRESO = New Global.System.Data.DataColumn("INGRESO", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnINGRESO)
            Me.columnEGRESO = New Global.System.Data.DataColumn("EGRESO", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnEGRESO)
            Me.columnDESCRIPCION_CATEGORIA.Caption = "DESCRIPCION CATEGORIA"
            Me.columnDESCRIPCION_SITUACION.Caption = "DESCRIPCION SITUACION"
        End Sub

        Public Function NewMODIFICACIONES_PADRON1Row() As MODIFICACIONES_PADRON1Row
            Return CType(Me.NewRow, MODIFICACIONES_PADRON1Row)
        End Function

        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New MODIFICACIONES_PADRON1Row(builder)
        End Function

        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(MODIFICACIONES_PADRON1Row)
        End Function

        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            RaiseEvent MODIFICACIONES_PADRON1RowChanged(Me, New MODIFICACIONES_PADRON1RowChangeEvent(CType(e.Row, MODIFICACIONES_PADRON1Row), e.Action))
        End Sub

        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent MODIFICACIONES_PADRON1RowChanging(Me, New MODIFICACIONES_PADRON1RowChangeEvent(CType(e.Row, MODIFICACIONES_PADRON1Row), e.Action))
        End Sub

        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent MODIFICACIONES_PADRON1RowDeleted(Me, New MODIFICACIONES_PADRON1RowChangeEvent(CType(e.Row, MODIFICACIONES_PADRON1Row), e.Action))
        End Sub

        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent MODIFICACIONES_PADRON1RowDeleting(Me, New MODIFICACIONES_PADRON1RowChangeEvent(CType(e.Row, MODIFICACIONES_PADRON1Row), e.Action))
        End Sub

        Public Sub RemoveMODIFICACIONES_PADRON1Row(ByVal row As MODIFICACIONES_PADRON1Row)
            Me.Rows.Remove(row)
        End Sub

    End Class

    Partial Public Class MODIFICACIONES_PADRON1Row
        Inherits Global.System.Data.DataRow

        Private tableMODIFICACIONES_PADRON1 As MODIFICACIONES_PADRON1DataTable

        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableMODIFICACIONES_PADRON1 = CType(Me.Table, MODIFICACIONES_PADRON1DataTable)
        End Sub

        Public Property LEGAJO() As Long
            Get
                Return CType(Me(Me.tableMODIFICACIONES_PADRON1.LEGAJOColumn), Long)
            End Get
            Set
                Me(Me.tableMODIFICACIONES_PADRON1.LEGAJOColumn) = value
            End Set
        End Property

        Public Property NOMBRE() As String
            Get
                Return CType(Me(Me.tableMODIFICACIONES_PADRON1.NOMBREColumn), String)
            End Get
            Set
                Me(Me.tableMODIFICACIONES_PADRON1.NOMBREColumn) = value
            End Set
        End Property

        Public Property DESCRIPCION_CATEGORIA() As String
            Get
                Return CType(Me(Me.tableMODIFICACIONES_PADRON1.DESCRIPCION_CATEGORIAColumn), String)
            End Get
            Set
                Me(Me.tableMODIFICACIONES_PADRON1.DESCRIPCION_CATEGORIAColumn) = value
            End Set
        End Property

        Public Property DESCRIPCION_SITUACION() As String
            Get
                Return CType(Me(Me.tableMODIFICACIONES_PADRON1.DESCRIPCION_SITUACIONColumn), String)
            End Get
            Set
                Me(Me.tableMODIFICACIONES_PADRON1.DESCRIPCION_SITUACIONColumn) = value
            End Set
        End Property

        Public Property INGRESO() As Date
            Get
                Return CType(Me(Me.tableMODIFICACIONES_PADRON1.INGRESOColumn), Date)
            End Get
            Set
                Me(Me.tableMODIFICACIONES_PADRON1.INGRESOColumn) = value
            End Set
        End Property

        Public Property EGRESO() As Date
            Get
                Return CType(Me(Me.tableMODIFICACIONES_PADRON1.EGRESOColumn), Date)
            End Get
            Set
                Me(Me.tableMODIFICACIONES_PADRON1.EGRESOColumn) = value
            End Set
        End Property

    End Class

    Public Class MODIFICACIONES_PADRON1RowChangeEvent
        Inherits Global.System.EventArgs

        Private eventRow As MODIFICACIONES_PADRON1Row

        Private eventAction As Global.System.Data.DataRowAction

        Public Sub New(ByVal row As MODIFICACIONES_PADRON1Row, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        Public ReadOnly Property Row() As MODIFICACIONES_PADRON1Row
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

    Public Delegate Sub MODIFICACIONES_PADRON1RowChangeEventHandler(ByVal sender As Object, ByVal e As MODIFICACIONES_PADRON1RowChangeEvent)

    Partial Public Class MODIFICACIONES_PADRON2DataTable
        Inherits Global.System.Data.TypedTableBase(Of MODIFICACIONES_PADRON2Row)

        Private columnLEGAJO As Global.System.Data.DataColumn

        Private columnCAMPO As Global.System.Data.DataColumn

        Private columnVALOR_ACTUAL As Global.System.Data.DataColumn

        Private columnVALOR_ANTERIOR As Global.System.Data.DataColumn

        Public Sub New()
            MyBase.New
            Me.TableName = "MODIFICACIONES_PADRON2"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub

        Public ReadOnly Property LEGAJOColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnLEGAJO
            End Get
        End Property

        Public ReadOnly Property CAMPOColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCAMPO
            End Get
        End Property

        Public ReadOnly Property VALOR_ACTUALColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnVALOR_ACTUAL
            End Get
        End Property

        Public ReadOnly Property VALOR_ANTERIORColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnVALOR_ANTERIOR
            End Get
        End Property

        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal index As Integer) As MODIFICACIONES_PADRON2Row
            Get
                Return CType(Me.Rows(index), MODIFICACIONES_PADRON2Row)
            End Get
        End Property

        Public Event MODIFICACIONES_PADRON2RowChanging As MODIFICACIONES_PADRON2RowChangeEventHandler

        Public Event MODIFICACIONES_PADRON2RowChanged As MODIFICACIONES_PADRON2RowChangeEventHandler

        Public Event MODIFICACIONES_PADRON2RowDeleting As MODIFICACIONES_PADRON2RowChangeEventHandler

        Public Event MODIFICACIONES_PADRON2RowDeleted As MODIFICACIONES_PADRON2RowChangeEventHandler

        Public Overloads Sub AddMODIFICACIONES_PADRON2Row(ByVal row As MODIFICACIONES_PADRON2Row)
            Me.Rows.Add(row)
        End Sub

        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As MODIFICACIONES_PADRON2DataTable = CType(MyBase.Clone, MODIFICACIONES_PADRON2DataTable)
            cln.InitVars
            Return cln
        End Function

        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New MODIFICACIONES_PADRON2DataTable()
        End Function

        Friend Sub InitVars()
            Me.columnLEGAJO = MyBase.Columns("LEGAJO")
            Me.columnCAMPO = MyBase.Columns("CAMPO")
            Me.columnVALOR_ACTUAL = MyBase.Columns("VALOR_ACTUAL")
            Me.columnVALOR_ANTERIOR = MyBase.Columns("VALOR_ANTERIOR")
        End Sub

        Private Sub InitClass()
            Me.columnLEGAJO = New Global.System.Data.DataColumn("LEGAJO", GetType(Long), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLEGAJO)
            Me.columnCAMPO = New Global.System.Data.DataColumn("CAMPO", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCAMPO)
            Me.columnVALOR_ACTUAL = New Global.System.Data.DataColumn("VALOR_ACTUAL", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnVALOR_ACTUAL)
            Me.columnVALOR_ANTERIOR = New Global.System.Data.DataColumn("VALOR_ANTERIOR", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnVALOR_ANTERIOR)
        End Sub

        Public Function NewMODIFICACIONES_PADRON2Row() As MODIFICACIONES_PADRON2Row
            Return CType(Me.NewRow, MODIFICACIONES_PADRON2Row)
        End Function

        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New MODIFICACIONES_PADRON2Row(builder)
        End Function

        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(MODIFICACIONES_PADRON2Row)
        End Function

        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            RaiseEvent MODIFICACIONES_PADRON2RowChanged(Me, New MODIFICACIONES_PADRON2RowChangeEvent(CType(e.Row, MODIFICACIONES_PADRON2Row), e.Action))
        End Sub

        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent MODIFICACIONES_PADRON2RowChanging(Me, New MODIFICACIONES_PADRON2RowChangeEvent(CType(e.Row, MODIFICACIONES_PADRON2Row), e.Action))
        End Sub

        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent MODIFICACIONES_PADRON2RowDeleted(Me, New MODIFICACIONES_PADRON2RowChangeEvent(CType(e.Row, MODIFICACIONES_PADRON2Row), e.Action))
        End Sub

        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent MODIFICACIONES_PADRON2RowDeleting(Me, New MODIFICACIONES_PADRON2RowChangeEvent(CType(e.Row, MODIFICACIONES_PADRON2Row), e.Action))
        End Sub

        Public Sub RemoveMODIFICACIONES_PADRON2Row(ByVal row As MODIFICACIONES_PADRON2Row)
            Me.Rows.Remove(row)
        End Sub

    End Class

    Partial Public Class MODIFICACIONES_PADRON2Row
        Inherits Global.System.Data.DataRow

        Private tableMODIFICACIONES_PADRON2 As MODIFICACIONES_PADRON2DataTable

        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableMODIFICACIONES_PADRON2 = CType(Me.Table, MODIFICACIONES_PADRON2DataTable)
        End Sub

        Public Property LEGAJO() As Long
            Get
                Return CType(Me(Me.tableMODIFICACIONES_PADRON2.LEGAJOColumn), Long)
            End Get
            Set
                Me(Me.tableMODIFICACIONES_PADRON2.LEGAJOColumn) = value
            End Set
        End Property

        Public Property CAMPO() As String
            Get
                Return CType(Me(Me.tableMODIFICACIONES_PADRON2.CAMPOColumn), String)
            End Get
            Set
                Me(Me.tableMODIFICACIONES_PADRON2.CAMPOColumn) = value
            End Set
        End Property

        Public Property VALOR_ACTUAL() As String
            Get
                Return CType(Me(Me.tableMODIFICACIONES_PADRON2.VALOR_ACTUALColumn), String)
            End Get
            Set
                Me(Me.tableMODIFICACIONES_PADRON2.VALOR_ACTUALColumn) = value
            End Set
        End Property

        Public Property VALOR_ANTERIOR() As String
            Get
                Return CType(Me(Me.tableMODIFICACIONES_PADRON2.VALOR_ANTERIORColumn), String)
            End Get
            Set
                Me(Me.tableMODIFICACIONES_PADRON2.VALOR_ANTERIORColumn) = value
            End Set
        End Property

    End Class

    Public Class MODIFICACIONES_PADRON2RowChangeEvent
        Inherits Global.System.EventArgs

        Private eventRow As MODIFICACIONES_PADRON2Row

        Private eventAction As Global.System.Data.DataRowAction

        Public Sub New(ByVal row As MODIFICACIONES_PADRON2Row, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        Public ReadOnly Property Row() As MODIFICACIONES_PADRON2Row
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

    Public Delegate Sub MODIFICACIONES_PADRON2RowChangeEventHandler(ByVal sender As Object, ByVal e As MODIFICACIONES_PADRON2RowChangeEvent)

End Class
