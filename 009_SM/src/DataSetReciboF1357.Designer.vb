' Typed DataSet DataSetReciboF1357: the tables, columns and rows its callers use (no .xsd ships with the code).
Option Strict Off
Option Explicit On

Partial Public Class DataSetReciboF1357
    Inherits Global.System.Data.DataSet

    Private tableF1357 As F1357DataTable

    Private tableLEGAJOS As LEGAJOSDataTable

    Private tablePARAMETRO_LEGAJOS As PARAMETRO_LEGAJOSDataTable

    Public Sub New()
        MyBase.New
        Me.BeginInit
        Me.InitClass
        Me.EndInit
    End Sub

    Public ReadOnly Property F1357() As F1357DataTable
        Get
            Return Me.tableF1357
        End Get
    End Property

    Public ReadOnly Property LEGAJOS() As LEGAJOSDataTable
        Get
            Return Me.tableLEGAJOS
        End Get
    End Property

    Public ReadOnly Property PARAMETRO_LEGAJOS() As PARAMETRO_LEGAJOSDataTable
        Get
            Return Me.tablePARAMETRO_LEGAJOS
        End Get
    End Property

    Public Overrides Function Clone() As Global.System.Data.DataSet
        Dim cln As DataSetReciboF1357 = CType(MyBase.Clone, DataSetReciboF1357)
        cln.InitVars
        Return cln
    End Function

    Friend Sub InitVars()
        Me.tableF1357 = CType(MyBase.Tables("F1357"), F1357DataTable)
        If (Not (Me.tableF1357) Is Nothing) Then
            Me.tableF1357.InitVars
        End If
        Me.tableLEGAJOS = CType(MyBase.Tables("LEGAJOS"), LEGAJOSDataTable)
        If (Not (Me.tableLEGAJOS) Is Nothing) Then
            Me.tableLEGAJOS.InitVars
        End If
        Me.tablePARAMETRO_LEGAJOS = CType(MyBase.Tables("PARAMETRO_LEGAJOS"), PARAMETRO_LEGAJOSDataTable)
        If (Not (Me.tablePARAMETRO_LEGAJOS) Is Nothing) Then
            Me.tablePARAMETRO_LEGAJOS.InitVars
        End If
    End Sub

    Private Sub InitClass()
        Me.DataSetName = "DataSetReciboF1357"
        Me.tableF1357 = New F1357DataTable()
        MyBase.Tables.Add(Me.tableF1357)
        Me.tableLEGAJOS = New LEGAJOSDataTable()
        MyBase.Tables.Add(Me.tableLEGAJOS)
        Me.tablePARAMETRO_LEGAJOS = New PARAMETRO_LEGAJOSDataTable()
        MyBase.Tables.Add(Me.tablePARAMETRO_LEGAJOS)
    End Sub

    Partial Public Class F1357DataTable
        Inherits Global.System.Data.TypedTableBase(Of F1357Row)

        Private columnRENGLON As Global.System.Data.DataColumn

        Private columnANIO As Global.System.Data.DataColumn

        Private columnMES As Global.System.Data.DataColumn

        Private columnLIQUIDACION As Global.System.Data.DataColumn

        Private columnLEGAJO As Global.System.Data.DataColumn

        Private columnNUMERO_GRUPO As Global.System.Data.DataColumn

        Private columnGRUPO As Global.System.Data.DataColumn

        Private columnNUMERO_SUBGRUPO As Global.System.Data.DataColumn

        Private columnSUBGRUPO As Global.System.Data.DataColumn

        Private columnCONCEPTO As Global.System.Data.DataColumn

        Private columnSIMBOLO As Global.System.Data.DataColumn

        Private columnVALOR As Global.System.Data.DataColumn

        Public Sub New()
            MyBase.New
            Me.TableName = "F1357"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub

        Public ReadOnly Property RENGLONColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnRENGLON
            End Get
        End Property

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

        Public ReadOnly Property NUMERO_GRUPOColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNUMERO_GRUPO
            End Get
        End Property

        Public ReadOnly Property GRUPOColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnGRUPO
            End Get
        End Property

        Public ReadOnly Property NUMERO_SUBGRUPOColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNUMERO_SUBGRUPO
            End Get
        End Property

        Public ReadOnly Property SUBGRUPOColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSUBGRUPO
            End Get
        End Property

        Public ReadOnly Property CONCEPTOColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCONCEPTO
            End Get
        End Property

        Public ReadOnly Property SIMBOLOColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSIMBOLO
            End Get
        End Property

        Public ReadOnly Property VALORColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnVALOR
            End Get
        End Property

        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal index As Integer) As F1357Row
            Get
                Return CType(Me.Rows(index), F1357Row)
            End Get
        End Property

        Public Event F1357RowChanging As F1357RowChangeEventHandler

        Public Event F1357RowChanged As F1357RowChangeEventHandler

        Public Event F1357RowDeleting As F1357RowChangeEventHandler

        Public Event F1357RowDeleted As F1357RowChangeEventHandler

        Public Overloads Sub AddF1357Row(ByVal row As F1357Row)
            Me.Rows.Add(row)
        End Sub

        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As F1357DataTable = CType(MyBase.Clone, F1357DataTable)
            cln.InitVars
            Return cln
        End Function

        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New F1357DataTable()
        End Function

        Friend Sub InitVars()
            Me.columnRENGLON = MyBase.Columns("RENGLON")
            Me.columnANIO = MyBase.Columns("ANIO")
            Me.columnMES = MyBase.Columns("MES")
            Me.columnLIQUIDACION = MyBase.Columns("LIQUIDACION")
            Me.columnLEGAJO = MyBase.Columns("LEGAJO")
            Me.columnNUMERO_GRUPO = MyBase.Columns("NUMERO_GRUPO")
            Me.columnGRUPO = MyBase.Columns("GRUPO")
            Me.columnNUMERO_SUBGRUPO = MyBase.Columns("NUMERO_SUBGRUPO")
            Me.columnSUBGRUPO = MyBase.Columns("SUBGRUPO")
            Me.columnCONCEPTO = MyBase.Columns("CONCEPTO")
            Me.columnSIMBOLO = MyBase.Columns("SIMBOLO")
            Me.columnVALOR = MyBase.Columns("VALOR")
        End Sub

        Private Sub InitClass()
            Me.columnRENGLON = New Global.System.Data.DataColumn("RENGLON", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRENGLON)
            Me.columnANIO = New Global.System.Data.DataColumn("ANIO", GetType(Short), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnANIO)
            Me.columnMES = New Global.System.Data.DataColumn("MES", GetType(Short), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMES)
            Me.columnLIQUIDACION = New Global.System.Data.DataColumn("LIQUIDACION", GetType(Short), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLIQUIDACION)
            Me.columnLEGAJO = New Global.System.Data.DataColumn("LEGAJO", GetType(Long), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLEGAJO)
            Me.columnNUMERO_GRUPO = New Global.System.Data.DataColumn("NUMERO_GRUPO", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNUMERO_GRUPO)
            Me.columnGRUPO = New Global.System.Data.DataColumn("GRUPO", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnGRUPO)
            Me.columnNUMERO_SUBGRUPO = New Global.System.Data.DataColumn("NUMERO_SUBGRUPO", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNUMERO_SUBGRUPO)
            Me.columnSUBGRUPO = New Global.System.Data.DataColumn("SUBGRUPO", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSUBGRUPO)
            Me.columnCONCEPTO = New Global.System.Data.DataColumn("CONCEPTO", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCONCEPTO)
            Me.columnSIMBOLO = New Global.System.Data.DataColumn("SIMBOLO", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSIMBOLO)
            Me.columnVALOR = New Global.System.Data.DataColumn("VALOR", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnVALOR)
        End Sub

        Public Function NewF1357Row() As F1357Row
            Return CType(Me.NewRow, F1357Row)
        End Function

        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New F1357Row(builder)
        End Function

        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(F1357Row)
        End Function

        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            RaiseEvent F1357RowChanged(Me, New F1357RowChangeEvent(CType(e.Row, F1357Row), e.Action))
        End Sub

        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent F1357RowChanging(Me, New F1357RowChangeEvent(CType(e.Row, F1357Row), e.Action))
        End Sub

        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent F1357RowDeleted(Me, New F1357RowChangeEvent(CType(e.Row, F1357Row), e.Action))
        End Sub

        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent F1357RowDeleting(Me, New F1357RowChangeEvent(CType(e.Row, F1357Row), e.Action))
        End Sub

        Public Sub RemoveF1357Row(ByVal row As F1357Row)
            Me.Rows.Remove(row)
        End Sub

    End Class

    Partial Public Class F1357Row
        Inherits Global.System.Data.DataRow

        Private tableF1357 As F1357DataTable

        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableF1357 = CType(Me.Table, F1357DataTable)
        End Sub

        Public Property RENGLON() As Integer
            Get
                Return CType(Me(Me.tableF1357.RENGLONColumn), Integer)
            End Get
            Set
                Me(Me.tableF1357.RENGLONColumn) = value
            End Set
        End Property

        Public Property ANIO() As Short
            Get
                Return CType(Me(Me.tableF1357.ANIOColumn), Short)
            End Get
            Set
                Me(Me.tableF1357.ANIOColumn) = value
            End Set
        End Property

        Public Property MES() As Short
            Get
                Return CType(Me(Me.tableF1357.MESColumn), Short)
            End Get
            Set
                Me(Me.tableF1357.MESColumn) = value
            End Set
        End Property

        Public Property LIQUIDACION() As Short
            Get
                Return CType(Me(Me.tableF1357.LIQUIDACIONColumn), Short)
            End Get
            Set
                Me(Me.tableF1357.LIQUIDACIONColumn) = value
            End Set
        End Property

        Public Property LEGAJO() As Long
            Get
                Return CType(Me(Me.tableF1357.LEGAJOColumn), Long)
            End Get
            Set
                Me(Me.tableF1357.LEGAJOColumn) = value
            End Set
        End Property

        Public Property NUMERO_GRUPO() As String
            Get
                Return CType(Me(Me.tableF1357.NUMERO_GRUPOColumn), String)
            End Get
            Set
                Me(Me.tableF1357.NUMERO_GRUPOColumn) = value
            End Set
        End Property

        Public Property GRUPO() As String
            Get
                Return CType(Me(Me.tableF1357.GRUPOColumn), String)
            End Get
            Set
                Me(Me.tableF1357.GRUPOColumn) = value
            End Set
        End Property

        Public Property NUMERO_SUBGRUPO() As String
            Get
                Return CType(Me(Me.tableF1357.NUMERO_SUBGRUPOColumn), String)
            End Get
            Set
                Me(Me.tableF1357.NUMERO_SUBGRUPOColumn) = value
            End Set
        End Property

        Public Property SUBGRUPO() As String
            Get
                Return CType(Me(Me.tableF1357.SUBGRUPOColumn), String)
            End Get
            Set
                Me(Me.tableF1357.SUBGRUPOColumn) = value
            End Set
        End Property

        Public Property CONCEPTO() As String
            Get
                Return CType(Me(Me.tableF1357.CONCEPTOColumn), String)
            End Get
            Set
                Me(Me.tableF1357.CONCEPTOColumn) = value
            End Set
        End Property

        Public Property SIMBOLO() As String
            Get
                Return CType(Me(Me.tableF1357.SIMBOLOColumn), String)
            End Get
            Set
                Me(Me.tableF1357.SIMBOLOColumn) = value
            End Set
        End Property

        Public Property VALOR() As Decimal
            Get
                Return CType(Me(Me.tableF1357.VALORColumn), Decimal)
            End Get
            Set
                Me(Me.tableF1357.VALORColumn) = value
            End Set
        End Property

    End Class

    Public Class F1357RowChangeEvent
        Inherits Global.System.EventArgs

        Private eventRow As F1357Row

        Private eventAction As Global.System.Data.DataRowAction

        Public Sub New(ByVal row As F1357Row, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        Public ReadOnly Property Row() As F1357Row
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

    Public Delegate Sub F1357RowChangeEventHandler(ByVal sender As Object, ByVal e As F1357RowChangeEvent)

    Partial Public Class LEGAJOSDataTable
        Inherits Global.System.Data.TypedTableBase(Of LEGAJOSRow)

        Private columnLEGAJO As Global.System.Data.DataColumn

        Private columnANIO As Global.System.Data.DataColumn

        Private columnMES As Global.System.Data.DataColumn

        Private columnLIQUIDACION As Global.System.Data.DataColumn

        Private columnNOMBRE As Global.System.Data.DataColumn

        Private columnCUIL As Global.System.Data.DataColumn

        Public Sub New()
            MyBase.New
            Me.TableName = "LEGAJOS"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub

        Public ReadOnly Property LEGAJOColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnLEGAJO
            End Get
        End Property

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

        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal index As Integer) As LEGAJOSRow
            Get
                Return CType(Me.Rows(index), LEGAJOSRow)
            End Get
        End Property

        Public Event LEGAJOSRowChanging As LEGAJOSRowChangeEventHandler

        Public Event LEGAJOSRowChanged As LEGAJOSRowChangeEventHandler

        Public Event LEGAJOSRowDeleting As LEGAJOSRowChangeEventHandler

        Public Event LEGAJOSRowDeleted As LEGAJOSRowChangeEventHandler

        Public Overloads Sub AddLEGAJOSRow(ByVal row As LEGAJOSRow)
            Me.Rows.Add(row)
        End Sub

        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As LEGAJOSDataTable = CType(MyBase.Clone, LEGAJOSDataTable)
            cln.InitVars
            Return cln
        End Function

        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New LEGAJOSDataTable()
        End Function

        Friend Sub InitVars()
            Me.columnLEGAJO = MyBase.Columns("LEGAJO")
            Me.columnANIO = MyBase.Columns("ANIO")
            Me.columnMES = MyBase.Columns("MES")
            Me.columnLIQUIDACION = MyBase.Columns("LIQUIDACION")
            Me.columnNOMBRE = MyBase.Columns("NOMBRE")
            Me.columnCUIL = MyBase.Columns("CUIL")
        End Sub

        Private Sub InitClass()
            Me.columnLEGAJO = New Global.System.Data.DataColumn("LEGAJO", GetType(Long), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLEGAJO)
            Me.columnANIO = New Global.System.Data.DataColumn("ANIO", GetType(Short), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnANIO)
            Me.columnMES = New Global.System.Data.DataColumn("MES", GetType(Short), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMES)
            Me.columnLIQUIDACION = New Global.System.Data.DataColumn("LIQUIDACION", GetType(Short), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLIQUIDACION)
            Me.columnNOMBRE = New Global.System.Data.DataColumn("NOMBRE", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNOMBRE)
            Me.columnCUIL = New Global.System.Data.DataColumn("CUIL", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCUIL)
        End Sub

        Public Function NewLEGAJOSRow() As LEGAJOSRow
            Return CType(Me.NewRow, LEGAJOSRow)
        End Function

        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New LEGAJOSRow(builder)
        End Function

        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(LEGAJOSRow)
        End Function

        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            RaiseEvent LEGAJOSRowChanged(Me, New LEGAJOSRowChangeEvent(CType(e.Row, LEGAJOSRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent LEGAJOSRowChanging(Me, New LEGAJOSRowChangeEvent(CType(e.Row, LEGAJOSRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent LEGAJOSRowDeleted(Me, New LEGAJOSRowChangeEvent(CType(e.Row, LEGAJOSRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent LEGAJOSRowDeleting(Me, New LEGAJOSRowChangeEvent(CType(e.Row, LEGAJOSRow), e.Action))
        End Sub

        Public Sub RemoveLEGAJOSRow(ByVal row As LEGAJOSRow)
            Me.Rows.Remove(row)
        End Sub

    End Class

    Partial Public Class LEGAJOSRow
        Inherits Global.System.Data.DataRow

        Private tableLEGAJOS As LEGAJOSDataTable

        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableLEGAJOS = CType(Me.Table, LEGAJOSDataTable)
        End Sub

        Public Property LEGAJO() As Long
            Get
                Return CType(Me(Me.tableLEGAJOS.LEGAJOColumn), Long)
            End Get
            Set
                Me(Me.tableLEGAJOS.LEGAJOColumn) = value
            End Set
        End Property

        Public Property ANIO() As Short
            Get
                Return CType(Me(Me.tableLEGAJOS.ANIOColumn), Short)
            End Get
            Set
                Me(Me.tableLEGAJOS.ANIOColumn) = value
            End Set
        End Property

        Public Property MES() As Short
            Get
                Return CType(Me(Me.tableLEGAJOS.MESColumn), Short)
            End Get
            Set
                Me(Me.tableLEGAJOS.MESColumn) = value
            End Set
        End Property

        Public Property LIQUIDACION() As Short
            Get
                Return CType(Me(Me.tableLEGAJOS.LIQUIDACIONColumn), Short)
            End Get
            Set
                Me(Me.tableLEGAJOS.LIQUIDACIONColumn) = value
            End Set
        End Property

        Public Property NOMBRE() As String
            Get
                Return CType(Me(Me.tableLEGAJOS.NOMBREColumn), String)
            End Get
            Set
                Me(Me.tableLEGAJOS.NOMBREColumn) = value
            End Set
        End Property

        Public Property CUIL() As String
            Get
                Return CType(Me(Me.tableLEGAJOS.CUILColumn), String)
            End Get
            Set
                Me(Me.tableLEGAJOS.CUILColumn) = value
            End Set
        End Property

    End Class

    Public Class LEGAJOSRowChangeEvent
        Inherits Global.System.EventArgs

        Private eventRow As LEGAJOSRow

        Private eventAction As Global.System.Data.DataRowAction

        Public Sub New(ByVal row As LEGAJOSRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        Public ReadOnly Property Row() As LEGAJOSRow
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

    Public Delegate Sub LEGAJOSRowChangeEventHandler(ByVal sender As Object, ByVal e As LEGAJOSRowChangeEvent)

    Partial Public Class PARAMETRO_LEGAJOSDataTable
        Inherits Global.System.Data.TypedTableBase(Of PARAMETRO_LEGAJOSRow)

        Private columnANIO As Global.System.Data.DataColumn

        Private columnMES As Global.System.Data.DataColumn

        Private columnLIQUIDACION As Global.System.Data.DataColumn

        Private columnLEGAJO As Global.System.Data.DataColumn

        Public Sub New()
            MyBase.New
            Me.TableName = "PARAMETRO_LEGAJOS"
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

        Default Public ReadOnly Property Item(ByVal index As Integer) As PARAMETRO_LEGAJOSRow
            Get
                Return CType(Me.Rows(index), PARAMETRO_LEGAJOSRow)
            End Get
        End Property

        Public Event PARAMETRO_LEGAJOSRowChanging As PARAMETRO_LEGAJOSRowChangeEventHandler

        Public Event PARAMETRO_LEGAJOSRowChanged As PARAMETRO_LEGAJOSRowChangeEventHandler

        Public Event PARAMETRO_LEGAJOSRowDeleting As PARAMETRO_LEGAJOSRowChangeEventHandler

        Public Event PARAMETRO_LEGAJOSRowDeleted As PARAMETRO_LEGAJOSRowChangeEventHandler

        Public Overloads Sub AddPARAMETRO_LEGAJOSRow(ByVal row As PARAMETRO_LEGAJOSRow)
            Me.Rows.Add(row)
        End Sub

        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As PARAMETRO_LEGAJOSDataTable = CType(MyBase.Clone, PARAMETRO_LEGAJOSDataTable)
            cln.InitVars
            Return cln
        End Function

        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New PARAMETRO_LEGAJOSDataTable()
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

        Public Function NewPARAMETRO_LEGAJOSRow() As PARAMETRO_LEGAJOSRow
            Return CType(Me.NewRow, PARAMETRO_LEGAJOSRow)
        End Function

        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New PARAMETRO_LEGAJOSRow(builder)
        End Function

        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(PARAMETRO_LEGAJOSRow)
        End Function

        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            RaiseEvent PARAMETRO_LEGAJOSRowChanged(Me, New PARAMETRO_LEGAJOSRowChangeEvent(CType(e.Row, PARAMETRO_LEGAJOSRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent PARAMETRO_LEGAJOSRowChanging(Me, New PARAMETRO_LEGAJOSRowChangeEvent(CType(e.Row, PARAMETRO_LEGAJOSRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent PARAMETRO_LEGAJOSRowDeleted(Me, New PARAMETRO_LEGAJOSRowChangeEvent(CType(e.Row, PARAMETRO_LEGAJOSRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent PARAMETRO_LEGAJOSRowDeleting(Me, New PARAMETRO_LEGAJOSRowChangeEvent(CType(e.Row, PARAMETRO_LEGAJOSRow), e.Action))
        End Sub

        Public Sub RemovePARAMETRO_LEGAJOSRow(ByVal row As PARAMETRO_LEGAJOSRow)
            Me.Rows.Remove(row)
        End Sub

    End Class

    Partial Public Class PARAMETRO_LEGAJOSRow
        Inherits Global.System.Data.DataRow

        Private tablePARAMETRO_LEGAJOS As PARAMETRO_LEGAJOSDataTable

        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tablePARAMETRO_LEGAJOS = CType(Me.Table, PARAMETRO_LEGAJOSDataTable)
        End Sub

        Public Property ANIO() As Short
            Get
                Return CType(Me(Me.tablePARAMETRO_LEGAJOS.ANIOColumn), Short)
            End Get
            Set
                Me(Me.tablePARAMETRO_LEGAJOS.ANIOColumn) = value
            End Set
        End Property

        Public Property MES() As Short
            Get
                Return CType(Me(Me.tablePARAMETRO_LEGAJOS.MESColumn), Short)
            End Get
            Set
                Me(Me.tablePARAMETRO_LEGAJOS.MESColumn) = value
            End Set
        End Property

        Public Property LIQUIDACION() As Short
            Get
                Return CType(Me(Me.tablePARAMETRO_LEGAJOS.LIQUIDACIONColumn), Short)
            End Get
            Set
                Me(Me.tablePARAMETRO_LEGAJOS.LIQUIDACIONColumn) = value
            End Set
        End Property

        Public Property LEGAJO() As Long
            Get
                Return CType(Me(Me.tablePARAMETRO_LEGAJOS.LEGAJOColumn), Long)
            End Get
            Set
                Me(Me.tablePARAMETRO_LEGAJOS.LEGAJOColumn) = value
            End Set
        End Property

    End Class

    Public Class PARAMETRO_LEGAJOSRowChangeEvent
        Inherits Global.System.EventArgs

        Private eventRow As PARAMETRO_LEGAJOSRow

        Private eventAction As Global.System.Data.DataRowAction

        Public Sub New(ByVal row As PARAMETRO_LEGAJOSRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        Public ReadOnly Property Row() As PARAMETRO_LEGAJOSRow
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

    Public Delegate Sub PARAMETRO_LEGAJOSRowChangeEventHandler(ByVal sender As Object, ByVal e As PARAMETRO_LEGAJOSRowChangeEvent)

End Class
