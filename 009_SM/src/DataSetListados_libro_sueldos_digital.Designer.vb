' Typed DataSet DataSetListados_libro_sueldos_digital: the tables, columns and rows its callers use (no .xsd ships with the code).
Option Strict Off
Option Explicit On

Partial Public Class DataSetListados_libro_sueldos_digital
    Inherits Global.System.Data.DataSet

    Private tableLEGAJOS As LEGAJOSDataTable

    Private tableLOG As LOGDataTable

    Private tableOBSERVACIONES As OBSERVACIONESDataTable

    Private tablePADRON As PADRONDataTable

    Private tableRESUMEN As RESUMENDataTable

    Public Sub New()
        MyBase.New
        Me.BeginInit
        Me.InitClass
        Me.EndInit
    End Sub

    Public ReadOnly Property LEGAJOS() As LEGAJOSDataTable
        Get
            Return Me.tableLEGAJOS
        End Get
    End Property

    Public ReadOnly Property LOG() As LOGDataTable
        Get
            Return Me.tableLOG
        End Get
    End Property

    Public ReadOnly Property OBSERVACIONES() As OBSERVACIONESDataTable
        Get
            Return Me.tableOBSERVACIONES
        End Get
    End Property

    Public ReadOnly Property PADRON() As PADRONDataTable
        Get
            Return Me.tablePADRON
        End Get
    End Property

    Public ReadOnly Property RESUMEN() As RESUMENDataTable
        Get
            Return Me.tableRESUMEN
        End Get
    End Property

    Public Overrides Function Clone() As Global.System.Data.DataSet
        Dim cln As DataSetListados_libro_sueldos_digital = CType(MyBase.Clone, DataSetListados_libro_sueldos_digital)
        cln.InitVars
        Return cln
    End Function

    Friend Sub InitVars()
        Me.tableLEGAJOS = CType(MyBase.Tables("LEGAJOS"), LEGAJOSDataTable)
        If (Not (Me.tableLEGAJOS) Is Nothing) Then
            Me.tableLEGAJOS.InitVars
        End If
        Me.tableLOG = CType(MyBase.Tables("LOG"), LOGDataTable)
        If (Not (Me.tableLOG) Is Nothing) Then
            Me.tableLOG.InitVars
        End If
        Me.tableOBSERVACIONES = CType(MyBase.Tables("OBSERVACIONES"), OBSERVACIONESDataTable)
        If (Not (Me.tableOBSERVACIONES) Is Nothing) Then
            Me.tableOBSERVACIONES.InitVars
        End If
        Me.tablePADRON = CType(MyBase.Tables("PADRON"), PADRONDataTable)
        If (Not (Me.tablePADRON) Is Nothing) Then
            Me.tablePADRON.InitVars
        End If
        Me.tableRESUMEN = CType(MyBase.Tables("RESUMEN"), RESUMENDataTable)
        If (Not (Me.tableRESUMEN) Is Nothing) Then
            Me.tableRESUMEN.InitVars
        End If
    End Sub

    Private Sub InitClass()
        Me.DataSetName = "DataSetListados_libro_sueldos_digital"
        Me.tableLEGAJOS = New LEGAJOSDataTable()
        MyBase.Tables.Add(Me.tableLEGAJOS)
        Me.tableLOG = New LOGDataTable()
        MyBase.Tables.Add(Me.tableLOG)
        Me.tableOBSERVACIONES = New OBSERVACIONESDataTable()
        MyBase.Tables.Add(Me.tableOBSERVACIONES)
        Me.tablePADRON = New PADRONDataTable()
        MyBase.Tables.Add(Me.tablePADRON)
        Me.tableRESUMEN = New RESUMENDataTable()
        MyBase.Tables.Add(Me.tableRESUMEN)
    End Sub

    Partial Public Class LEGAJOSDataTable
        Inherits Global.System.Data.TypedTableBase(Of LEGAJOSRow)

        Private columnLEGAJO As Global.System.Data.DataColumn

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
        End Sub

        Private Sub InitClass()
            Me.columnLEGAJO = New Global.System.Data.DataColumn("LEGAJO", GetType(Long), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLEGAJO)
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

    Partial Public Class LOGDataTable
        Inherits Global.System.Data.TypedTableBase(Of LOGRow)

        Private columnLEGAJO As Global.System.Data.DataColumn

        Private columnNOMBRE As Global.System.Data.DataColumn

        Public Sub New()
            MyBase.New
            Me.TableName = "LOG"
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

        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal index As Integer) As LOGRow
            Get
                Return CType(Me.Rows(index), LOGRow)
            End Get
        End Property

        Public Event LOGRowChanging As LOGRowChangeEventHandler

        Public Event LOGRowChanged As LOGRowChangeEventHandler

        Public Event LOGRowDeleting As LOGRowChangeEventHandler

        Public Event LOGRowDeleted As LOGRowChangeEventHandler

        Public Overloads Sub AddLOGRow(ByVal row As LOGRow)
            Me.Rows.Add(row)
        End Sub

        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As LOGDataTable = CType(MyBase.Clone, LOGDataTable)
            cln.InitVars
            Return cln
        End Function

        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New LOGDataTable()
        End Function

        Friend Sub InitVars()
            Me.columnLEGAJO = MyBase.Columns("LEGAJO")
            Me.columnNOMBRE = MyBase.Columns("NOMBRE")
        End Sub

        Private Sub InitClass()
            Me.columnLEGAJO = New Global.System.Data.DataColumn("LEGAJO", GetType(Long), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLEGAJO)
            Me.columnNOMBRE = New Global.System.Data.DataColumn("NOMBRE", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNOMBRE)
        End Sub

        Public Function NewLOGRow() As LOGRow
            Return CType(Me.NewRow, LOGRow)
        End Function

        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New LOGRow(builder)
        End Function

        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(LOGRow)
        End Function

        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            RaiseEvent LOGRowChanged(Me, New LOGRowChangeEvent(CType(e.Row, LOGRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent LOGRowChanging(Me, New LOGRowChangeEvent(CType(e.Row, LOGRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent LOGRowDeleted(Me, New LOGRowChangeEvent(CType(e.Row, LOGRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent LOGRowDeleting(Me, New LOGRowChangeEvent(CType(e.Row, LOGRow), e.Action))
        End Sub

        Public Sub RemoveLOGRow(ByVal row As LOGRow)
            Me.Rows.Remove(row)
        End Sub

    End Class

    Partial Public Class LOGRow
        Inherits Global.System.Data.DataRow

        Private tableLOG As LOGDataTable

        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableLOG = CType(Me.Table, LOGDataTable)
        End Sub

        Public Property LEGAJO() As Long
            Get
                Return CType(Me(Me.tableLOG.LEGAJOColumn), Long)
            End Get
            Set
                Me(Me.tableLOG.LEGAJOColumn) = value
            End Set
        End Property

        Public Property NOMBRE() As String
            Get
                Return CType(Me(Me.tableLOG.NOMBREColumn), String)
            End Get
            Set
                Me(Me.tableLOG.NOMBREColumn) = value
            End Set
        End Property

    End Class

    Public Class LOGRowChangeEvent
        Inherits Global.System.EventArgs

        Private eventRow As LOGRow

        Private eventAction As Global.System.Data.DataRowAction

        Public Sub New(ByVal row As LOGRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        Public ReadOnly Property Row() As LOGRow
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

    Public Delegate Sub LOGRowChangeEventHandler(ByVal sender As Object, ByVal e As LOGRowChangeEvent)

    Partial Public Class OBSERVACIONESDataTable
        Inherits Global.System.Data.TypedTableBase(Of OBSERVACIONESRow)

        Private columnRENGLON As Global.System.Data.DataColumn

        Private columnOBSERVACIONES As Global.System.Data.DataColumn

        Public Sub New()
            MyBase.New
            Me.TableName = "OBSERVACIONES"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub

        Public ReadOnly Property RENGLONColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnRENGLON
            End Get
        End Property

        Public ReadOnly Property OBSERVACIONESColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnOBSERVACIONES
            End Get
        End Property

        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal index As Integer) As OBSERVACIONESRow
            Get
                Return CType(Me.Rows(index), OBSERVACIONESRow)
            End Get
        End Property

        Public Event OBSERVACIONESRowChanging As OBSERVACIONESRowChangeEventHandler

        Public Event OBSERVACIONESRowChanged As OBSERVACIONESRowChangeEventHandler

        Public Event OBSERVACIONESRowDeleting As OBSERVACIONESRowChangeEventHandler

        Public Event OBSERVACIONESRowDeleted As OBSERVACIONESRowChangeEventHandler

        Public Overloads Sub AddOBSERVACIONESRow(ByVal row As OBSERVACIONESRow)
            Me.Rows.Add(row)
        End Sub

        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As OBSERVACIONESDataTable = CType(MyBase.Clone, OBSERVACIONESDataTable)
            cln.InitVars
            Return cln
        End Function

        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New OBSERVACIONESDataTable()
        End Function

        Friend Sub InitVars()
            Me.columnRENGLON = MyBase.Columns("RENGLON")
            Me.columnOBSERVACIONES = MyBase.Columns("OBSERVACIONES")
        End Sub

        Private Sub InitClass()
            Me.columnRENGLON = New Global.System.Data.DataColumn("RENGLON", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRENGLON)
            Me.columnOBSERVACIONES = New Global.System.Data.DataColumn("OBSERVACIONES", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnOBSERVACIONES)
        End Sub

        Public Function NewOBSERVACIONESRow() As OBSERVACIONESRow
            Return CType(Me.NewRow, OBSERVACIONESRow)
        End Function

        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New OBSERVACIONESRow(builder)
        End Function

        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(OBSERVACIONESRow)
        End Function

        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            RaiseEvent OBSERVACIONESRowChanged(Me, New OBSERVACIONESRowChangeEvent(CType(e.Row, OBSERVACIONESRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent OBSERVACIONESRowChanging(Me, New OBSERVACIONESRowChangeEvent(CType(e.Row, OBSERVACIONESRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent OBSERVACIONESRowDeleted(Me, New OBSERVACIONESRowChangeEvent(CType(e.Row, OBSERVACIONESRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent OBSERVACIONESRowDeleting(Me, New OBSERVACIONESRowChangeEvent(CType(e.Row, OBSERVACIONESRow), e.Action))
        End Sub

        Public Sub RemoveOBSERVACIONESRow(ByVal row As OBSERVACIONESRow)
            Me.Rows.Remove(row)
        End Sub

    End Class

    Partial Public Class OBSERVACIONESRow
        Inherits Global.System.Data.DataRow

        Private tableOBSERVACIONES As OBSERVACIONESDataTable

        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableOBSERVACIONES = CType(Me.Table, OBSERVACIONESDataTable)
        End Sub

        Public Property RENGLON() As Integer
            Get
                Return CType(Me(Me.tableOBSERVACIONES.RENGLONColumn), Integer)
            End Get
            Set
                Me(Me.tableOBSERVACIONES.RENGLONColumn) = value
            End Set
        End Property

        Public Property OBSERVACIONES() As String
            Get
                Return CType(Me(Me.tableOBSERVACIONES.OBSERVACIONESColumn), String)
            End Get
            Set
                Me(Me.tableOBSERVACIONES.OBSERVACIONESColumn) = value
            End Set
        End Property

    End Class

    Public Class OBSERVACIONESRowChangeEvent
        Inherits Global.System.EventArgs

        Private eventRow As OBSERVACIONESRow

        Private eventAction As Global.System.Data.DataRowAction

        Public Sub New(ByVal row As OBSERVACIONESRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        Public ReadOnly Property Row() As OBSERVACIONESRow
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

    Public Delegate Sub OBSERVACIONESRowChangeEventHandler(ByVal sender As Object, ByVal e As OBSERVACIONESRowChangeEvent)

    Partial Public Class PADRONDataTable
        Inherits Global.System.Data.TypedTableBase(Of PADRONRow)

        Private columnRENGLON As Global.System.Data.DataColumn

        Private columnOMITIR931 As Global.System.Data.DataColumn

        Private columnVALIDO As Global.System.Data.DataColumn

        Private columnLEGAJO As Global.System.Data.DataColumn

        Private columnCUIL As Global.System.Data.DataColumn

        Private columnNOMBRE As Global.System.Data.DataColumn

        Private columnLOCALIDAD As Global.System.Data.DataColumn

        Private columnCONYUGE As Global.System.Data.DataColumn

        Private columnCANTIDAD_HIJOS As Global.System.Data.DataColumn

        Private columnCODIGO_SITUACION As Global.System.Data.DataColumn

        Private columnCODIGO_CONDICION As Global.System.Data.DataColumn

        Private columnCODIGO_ACTIVIDAD As Global.System.Data.DataColumn

        Private columnCODIGO_ZONA As Global.System.Data.DataColumn

        Private columnPORCENTAJE_APORTE_ADICIONAL_SS As Global.System.Data.DataColumn

        Private columnCODIGO_CONTRATACION As Global.System.Data.DataColumn

        Private columnCODIGO_OBRA_SOCIAL As Global.System.Data.DataColumn

        Private columnADHERENTES_OS As Global.System.Data.DataColumn

        Private columnCODIGO_SINIESTRADO As Global.System.Data.DataColumn

        Private columnCORRESPONDE_REDUCCION As Global.System.Data.DataColumn

        Private columnTIPO_EMPLEADOR As Global.System.Data.DataColumn

        Private columnTRABAJADOR_CONVENCIONADO As Global.System.Data.DataColumn

        Private columnCODIGO_SITUACION_REVISTA1 As Global.System.Data.DataColumn

        Private columnDIA_SITUACION_REVISTA1 As Global.System.Data.DataColumn

        Private columnCODIGO_SITUACION_REVISTA2 As Global.System.Data.DataColumn

        Private columnDIA_SITUACION_REVISTA2 As Global.System.Data.DataColumn

        Private columnCODIGO_SITUACION_REVISTA3 As Global.System.Data.DataColumn

        Private columnDIA_SITUACION_REVISTA3 As Global.System.Data.DataColumn

        Private columnHORAS_TRABAJADAS_MES As Global.System.Data.DataColumn

        Private columnCANTIDAD_HORAS_EXTRAS As Global.System.Data.DataColumn

        Private columnPORCENTAJE_TAREA_DIFERENCIAL As Global.System.Data.DataColumn

        Private columnSCVO As Global.System.Data.DataColumn

        Private columnREMUNERACION_TOTAL As Global.System.Data.DataColumn

        Private columnREMUNERACION1 As Global.System.Data.DataColumn

        Private columnREMUNERACION2 As Global.System.Data.DataColumn

        Private columnREMUNERACION3 As Global.System.Data.DataColumn

        Private columnREMUNERACION4 As Global.System.Data.DataColumn

        Private columnREMUNERACION5 As Global.System.Data.DataColumn

        Private columnREMUNERACION6 As Global.System.Data.DataColumn

        Private columnREMUNERACION7 As Global.System.Data.DataColumn

        Private columnREMUNERACION8 As Global.System.Data.DataColumn

        Private columnREMUNERACION9 As Global.System.Data.DataColumn

        Private columnREMUNERACION10 As Global.System.Data.DataColumn

        Private columnREMUNERACION11 As Global.System.Data.DataColumn

        Private columnREMUNERACION_TIPO1 As Global.System.Data.DataColumn

        Private columnREMUNERACION_TIPO2 As Global.System.Data.DataColumn

        Private columnREMUNERACION_TIPO3 As Global.System.Data.DataColumn

        Private columnREMUNERACION_TIPO4 As Global.System.Data.DataColumn

        Private columnREMUNERACION_TIPO5 As Global.System.Data.DataColumn

        Private columnREMUNERACION_TIPO6 As Global.System.Data.DataColumn

        Private columnREMUNERACION_TIPO7 As Global.System.Data.DataColumn

        Private columnREMUNERACION_TIPO8 As Global.System.Data.DataColumn

        Private columnREMUNERACION_TIPO9 As Global.System.Data.DataColumn

        Private columnREMUNERACION_TIPO10 As Global.System.Data.DataColumn

        Private columnREMUNERACION_TIPO11 As Global.System.Data.DataColumn

        Private columnREMUNERACION_TIPO12 As Global.System.Data.DataColumn

        Private columnREMUNERACION_TIPO13 As Global.System.Data.DataColumn

        Private columnREMUNERACION_TIPO14 As Global.System.Data.DataColumn

        Private columnREMUNERACION_TIPO15 As Global.System.Data.DataColumn

        Private columnREMUNERACION_TIPO16 As Global.System.Data.DataColumn

        Private columnREMUNERACION_TIPO17 As Global.System.Data.DataColumn

        Private columnREMUNERACION_TIPO18 As Global.System.Data.DataColumn

        Private columnREMUNERACION_TIPO19 As Global.System.Data.DataColumn

        Private columnREMUNERACION_TIPO20 As Global.System.Data.DataColumn

        Private columnREMUNERACION_TIPO21 As Global.System.Data.DataColumn

        Private columnREMUNERACION_TIPO22 As Global.System.Data.DataColumn

        Private columnREMUNERACION_TIPO23 As Global.System.Data.DataColumn

        Private columnREMUNERACION_TIPO24 As Global.System.Data.DataColumn

        Private columnREMUNERACION_TIPO25 As Global.System.Data.DataColumn

        Private columnREMUNERACION_TIPO26 As Global.System.Data.DataColumn

        Private columnREMUNERACION_TIPO27 As Global.System.Data.DataColumn

        Private columnREMUNERACION_TIPO28 As Global.System.Data.DataColumn

        Private columnREMUNERACION_TIPO29 As Global.System.Data.DataColumn

        Private columnREMUNERACION_TIPO30 As Global.System.Data.DataColumn

        Private columnREMUNERACION_TIPO31 As Global.System.Data.DataColumn

        Private columnLRT_FIJO_PAGADO As Global.System.Data.DataColumn

        Private columnLRT_VARIABLE_PAGADO As Global.System.Data.DataColumn

        Private columnSCVO_PAGADO As Global.System.Data.DataColumn

        Private columnREMUNERATIVOS As Global.System.Data.DataColumn

        Private columnDESCUENTO As Global.System.Data.DataColumn

        Private columnSAC As Global.System.Data.DataColumn

        Private columnNO_REMUNERATIVOS As Global.System.Data.DataColumn

        Private columnREDONDEO As Global.System.Data.DataColumn

        Private columnNO_IMPONIBLE_INDEMNIZACIONES As Global.System.Data.DataColumn

        Private columnTIPO_SICOSS_OTROS_NO_IMPONIBLES As Global.System.Data.DataColumn

        Private columnREMUNERACION_ESPERADA_9 As Global.System.Data.DataColumn

        Private columnDIAS_TRABAJADOS As Global.System.Data.DataColumn

        Private columnLRT_TOTAL_PAGADO As Global.System.Data.DataColumn

        Private columnDEPENDENCIA As Global.System.Data.DataColumn

        Private columnFECHA_INGRESO As Global.System.Data.DataColumn

        Private columnFECHA_EGRESO As Global.System.Data.DataColumn

        Private columnCANTIDAD_DIAS_TOPES As Global.System.Data.DataColumn

        Private columnEXISTE_RECIBO As Global.System.Data.DataColumn

        Private columnFECHA_PAGO As Global.System.Data.DataColumn

        Private columnFORMA_PAGO As Global.System.Data.DataColumn

        Private columnCBU As Global.System.Data.DataColumn

        Private columnDESCRIPCION_ERROR As Global.System.Data.DataColumn

        Public Sub New()
            MyBase.New
            Me.TableName = "PADRON"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub

        Public ReadOnly Property RENGLONColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnRENGLON
            End Get
        End Property

        Public ReadOnly Property OMITIR931Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnOMITIR931
            End Get
        End Property

        Public ReadOnly Property VALIDOColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnVALIDO
            End Get
        End Property

        Public ReadOnly Property LEGAJOColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnLEGAJO
            End Get
        End Property

        Public ReadOnly Property CUILColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCUIL
            End Get
        End Property

        Public ReadOnly Property NOMBREColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNOMBRE
            End Get
        End Property

        Public ReadOnly Property LOCALIDADColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnLOCALIDAD
            End Get
        End Property

        Public ReadOnly Property CONYUGEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCONYUGE
            End Get
        End Property

        Public ReadOnly Property CANTIDAD_HIJOSColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCANTIDAD_HIJOS
            End Get
        End Property

        Public ReadOnly Property CODIGO_SITUACIONColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCODIGO_SITUACION
            End Get
        End Property

        Public ReadOnly Property CODIGO_CONDICIONColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCODIGO_CONDICION
            End Get
        End Property

        Public ReadOnly Property CODIGO_ACTIVIDADColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCODIGO_ACTIVIDAD
            End Get
        End Property

        Public ReadOnly Property CODIGO_ZONAColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCODIGO_ZONA
            End Get
        End Property

        Public ReadOnly Property PORCENTAJE_APORTE_ADICIONAL_SSColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPORCENTAJE_APORTE_ADICIONAL_SS
            End Get
        End Property

        Public ReadOnly Property CODIGO_CONTRATACIONColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCODIGO_CONTRATACION
            End Get
        End Property

        Public ReadOnly Property CODIGO_OBRA_SOCIALColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCODIGO_OBRA_SOCIAL
            End Get
        End Property

        Public ReadOnly Property ADHERENTES_OSColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnADHERENTES_OS
            End Get
        End Property

        Public ReadOnly Property CODIGO_SINIESTRADOColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCODIGO_SINIESTRADO
            End Get
        End Property

        Public ReadOnly Property CORRESPONDE_REDUCCIONColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCORRESPONDE_REDUCCION
            End Get
        End Property

        Public ReadOnly Property TIPO_EMPLEADORColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTIPO_EMPLEADOR
            End Get
        End Property

        Public ReadOnly Property TRABAJADOR_CONVENCIONADOColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTRABAJADOR_CONVENCIONADO
            End Get
        End Property

        Public ReadOnly Property CODIGO_SITUACION_REVISTA1Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCODIGO_SITUACION_REVISTA1
            End Get
        End Property

        Public ReadOnly Property DIA_SITUACION_REVISTA1Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnDIA_SITUACION_REVISTA1
            End Get
        End Property

        Public ReadOnly Property CODIGO_SITUACION_REVISTA2Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCODIGO_SITUACION_REVISTA2
            End Get
        End Property

        Public ReadOnly Property DIA_SITUACION_REVISTA2Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnDIA_SITUACION_REVISTA2
            End Get
        End Property

        Public ReadOnly Property CODIGO_SITUACION_REVISTA3Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCODIGO_SITUACION_REVISTA3
            End Get
        End Property

        Public ReadOnly Property DIA_SITUACION_REVISTA3Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnDIA_SITUACION_REVISTA3
            End Get
        End Property

        Public ReadOnly Property HORAS_TRABAJADAS_MESColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnHORAS_TRABAJADAS_MES
            End Get
        End Property

        Public ReadOnly Property CANTIDAD_HORAS_EXTRASColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCANTIDAD_HORAS_EXTRAS
            End Get
        End Property

        Public ReadOnly Property PORCENTAJE_TAREA_DIFERENCIALColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPORCENTAJE_TAREA_DIFERENCIAL
            End Get
        End Property

        Public ReadOnly Property SCVOColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSCVO
            End Get
        End Property

        Public ReadOnly Property REMUNERACION_TOTALColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnREMUNERACION_TOTAL
            End Get
        End Property

        Public ReadOnly Property REMUNERACION1Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnREMUNERACION1
            End Get
        End Property

        Public ReadOnly Property REMUNERACION2Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnREMUNERACION2
            End Get
        End Property

        Public ReadOnly Property REMUNERACION3Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnREMUNERACION3
            End Get
        End Property

        Public ReadOnly Property REMUNERACION4Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnREMUNERACION4
            End Get
        End Property

        Public ReadOnly Property REMUNERACION5Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnREMUNERACION5
            End Get
        End Property

        Public ReadOnly Property REMUNERACION6Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnREMUNERACION6
            End Get
        End Property

        Public ReadOnly Property REMUNERACION7Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnREMUNERACION7
            End Get
        End Property

        Public ReadOnly Property REMUNERACION8Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnREMUNERACION8
            End Get
        End Property

        Public ReadOnly Property REMUNERACION9Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnREMUNERACION9
            End Get
        End Property

        Public ReadOnly Property REMUNERACION_TIPO8Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnREMUNERACION_TIPO8
            End Get
        End Property

        Public ReadOnly Property REMUNERACION_TIPO9Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnREMUNERACION_TIPO9
            End Get
        End Property

        Public ReadOnly Property REMUNERACION_TIPO20Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnREMUNERACION_TIPO20
            End Get
        End Property

        Public ReadOnly Property REMUNERACION_TIPO24Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnREMUNERACION_TIPO24
            End Get
        End Property

        Public ReadOnly Property REMUNERACION_TIPO25Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnREMUNERACION_TIPO25
            End Get
        End Property

        Public ReadOnly Property REMUNERACION_TIPO26Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnREMUNERACION_TIPO26
            End Get
        End Property

        Public ReadOnly Property REMUNERACION_TIPO27Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnREMUNERACION_TIPO27
            End Get
        End Property

        Public ReadOnly Property REMUNERACION_TIPO28Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnREMUNERACION_TIPO28
            End Get
        End Property

        Public ReadOnly Property REMUNERACION_TIPO29Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnREMUNERACION_TIPO29
            End Get
        End Property

        Public ReadOnly Property LRT_FIJO_PAGADOColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnLRT_FIJO_PAGADO
            End Get
        End Property

        Public ReadOnly Property LRT_VARIABLE_PAGADOColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnLRT_VARIABLE_PAGADO
            End Get
        End Property

        Public ReadOnly Property SCVO_PAGADOColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSCVO_PAGADO
            End Get
        End Property

        Public ReadOnly Property REMUNERATIVOSColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnREMUNERATIVOS
            End Get
        End Property

        Public ReadOnly Property DESCUENTOColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDESCUENTO
            End Get
        End Property

        Public ReadOnly Property SACColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSAC
            End Get
        End Property

        Public ReadOnly Property NO_REMUNERATIVOSColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNO_REMUNERATIVOS
            End Get
        End Property

        Public ReadOnly Property REDONDEOColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnREDONDEO
            End Get
        End Property

        Public ReadOnly Property NO_IMPONIBLE_INDEMNIZACIONESColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNO_IMPONIBLE_INDEMNIZACIONES
            End Get
        End Property

        Public ReadOnly Property TIPO_SICOSS_OTROS_NO_IMPONIBLESColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTIPO_SICOSS_OTROS_NO_IMPONIBLES
            End Get
        End Property

        Public ReadOnly Property REMUNERACION_ESPERADA_9Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnREMUNERACION_ESPERADA_9
            End Get
        End Property

        Public ReadOnly Property DIAS_TRABAJADOSColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDIAS_TRABAJADOS
            End Get
        End Property

        Public ReadOnly Property LRT_TOTAL_PAGADOColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnLRT_TOTAL_PAGADO
            End Get
        End Property

        Public ReadOnly Property DEPENDENCIAColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDEPENDENCIA
            End Get
        End Property

        Public ReadOnly Property FECHA_INGRESOColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnFECHA_INGRESO
            End Get
        End Property

        Public ReadOnly Property FECHA_EGRESOColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnFECHA_EGRESO
            End Get
        End Property

        Public ReadOnly Property CANTIDAD_DIAS_TOPESColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCANTIDAD_DIAS_TOPES
            End Get
        End Property

        Public ReadOnly Property EXISTE_RECIBOColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnEXISTE_RECIBO
            End Get
        End Property

        Public ReadOnly Property FECHA_PAGOColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnFECHA_PAGO
            End Get
        End Property

        Public ReadOnly Property FORMA_PAGOColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnFORMA_PAGO
            End Get
        End Property

        Public ReadOnly Property CBUColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCBU
            End Get
        End Property

        Public ReadOnly Property DESCRIPCION_ERRORColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDESCRIPCION_ERROR
            End Get
        End Property

        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal index As Integer) As PADRONRow
            Get
                Return CType(Me.Rows(index), PADRONRow)
            End Get
        End Property

        Public Event PADRONRowChanging As PADRONRowChangeEventHandler

        Public Event PADRONRowChanged As PADRONRowChangeEventHandler

        Public Event PADRONRowDeleting As PADRONRowChangeEventHandler

        Public Event PADRONRowDeleted As PADRONRowChangeEventHandler

        Public Overloads Sub AddPADRONRow(ByVal row As PADRONRow)
            Me.Rows.Add(row)
        End Sub

        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As PADRONDataTable = CType(MyBase.Clone, PADRONDataTable)
            cln.InitVars
            Return cln
        End Function

        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New PADRONDataTable()
        End Function

        Friend Sub InitVars()
            Me.columnRENGLON = MyBase.Columns("RENGLON")
            Me.columnOMITIR931 = MyBase.Columns("OMITIR931")
            Me.columnVALIDO = MyBase.Columns("VALIDO")
            Me.columnLEGAJO = MyBase.Columns("LEGAJO")
            Me.columnCUIL = MyBase.Columns("CUIL")
            Me.columnNOMBRE = MyBase.Columns("NOMBRE")
            Me.columnLOCALIDAD = MyBase.Columns("LOCALIDAD")
            Me.columnCONYUGE = MyBase.Columns("CONYUGE")
            Me.columnCANTIDAD_HIJOS = MyBase.Columns("CANTIDAD_HIJOS")
            Me.columnCODIGO_SITUACION = MyBase.Columns("CODIGO_SITUACION")
            Me.columnCODIGO_CONDICION = MyBase.Columns("CODIGO_CONDICION")
            Me.columnCODIGO_ACTIVIDAD = MyBase.Columns("CODIGO_ACTIVIDAD")
            Me.columnCODIGO_ZONA = MyBase.Columns("CODIGO_ZONA")
            Me.columnPORCENTAJE_APORTE_ADICIONAL_SS = MyBase.Columns("PORCENTAJE_APORTE_ADICIONAL_SS")
            Me.columnCODIGO_CONTRATACION = MyBase.Columns("CODIGO_CONTRATACION")
            Me.columnCODIGO_OBRA_SOCIAL = MyBase.Columns("CODIGO_OBRA_SOCIAL")
            Me.columnADHERENTES_OS = MyBase.Columns("ADHERENTES_OS")
            Me.columnCODIGO_SINIESTRADO = MyBase.Columns("CODIGO_SINIESTRADO")
            Me.columnCORRESPONDE_REDUCCION = MyBase.Columns("CORRESPONDE_REDUCCION")
            Me.columnTIPO_EMPLEADOR = MyBase.Columns("TIPO_EMPLEADOR")
            Me.columnTRABAJADOR_CONVENCIONADO = MyBase.Columns("TRABAJADOR_CONVENCIONADO")
            Me.columnCODIGO_SITUACION_REVISTA1 = MyBase.Columns("CODIGO_SITUACION_REVISTA1")
            Me.columnDIA_SITUACION_REVISTA1 = MyBase.Columns("DIA_SITUACION_REVISTA1")
            Me.columnCODIGO_SITUACION_REVISTA2 = MyBase.Columns("CODIGO_SITUACION_REVISTA2")
            Me.columnDIA_SITUACION_REVISTA2 = MyBase.Columns("DIA_SITUACION_REVISTA2")
            Me.columnCODIGO_SITUACION_REVISTA3 = MyBase.Columns("CODIGO_SITUACION_REVISTA3")
            Me.columnDIA_SITUACION_REVISTA3 = MyBase.Columns("DIA_SITUACION_REVISTA3")
            Me.columnHORAS_TRABAJADAS_MES = MyBase.Columns("HORAS_TRABAJADAS_MES")
            Me.columnCANTIDAD_HORAS_EXTRAS = MyBase.Columns("CANTIDAD_HORAS_EXTRAS")
            Me.columnPORCENTAJE_TAREA_DIFERENCIAL = MyBase.Columns("PORCENTAJE_TAREA_DIFERENCIAL")
            Me.columnSCVO = MyBase.Columns("SCVO")
            Me.columnREMUNERACION_TOTAL = MyBase.Columns("REMUNERACION_TOTAL")
            Me.columnREMUNERACION1 = MyBase.Columns("REMUNERACION1")
            Me.columnREMUNERACION2 = MyBase.Columns("REMUNERACION2")
            Me.columnREMUNERACION3 = MyBase.Columns("REMUNERACION3")
            Me.columnREMUNERACION4 = MyBase.Columns("REMUNERACION4")
            Me.columnREMUNERACION5 = MyBase.Columns("REMUNERACION5")
            Me.columnREMUNERACION6 = MyBase.Columns("REMUNERACION6")
            Me.columnREMUNERACION7 = MyBase.Columns("REMUNERACION7")
            Me.columnREMUNERACION8 = MyBase.Columns("REMUNERACION8")
            Me.columnREMUNERACION9 = MyBase.Columns("REMUNERACION9")
            Me.columnREMUNERACION10 = MyBase.Columns("REMUNERACION10")
            Me.columnREMUNERACION11 = MyBase.Columns("REMUNERACION11")
            Me.columnREMUNERACION_TIPO1 = MyBase.Columns("REMUNERACION_TIPO1")
            Me.columnREMUNERACION_TIPO2 = MyBase.Columns("REMUNERACION_TIPO2")
            Me.columnREMUNERACION_TIPO3 = MyBase.Columns("REMUNERACION_TIPO3")
            Me.columnREMUNERACION_TIPO4 = MyBase.Columns("REMUNERACION_TIPO4")
            Me.columnREMUNERACION_TIPO5 = MyBase.Columns("REMUNERACION_TIPO5")
            Me.columnREMUNERACION_TIPO6 = MyBase.Columns("REMUNERACION_TIPO6")
            Me.columnREMUNERACION_TIPO7 = MyBase.Columns("REMUNERACION_TIPO7")
            Me.columnREMUNERACION_TIPO8 = MyBase.Columns("REMUNERACION_TIPO8")
            Me.columnREMUNERACION_TIPO9 = MyBase.Columns("REMUNERACION_TIPO9")
            Me.columnREMUNERACION_TIPO10 = MyBase.Columns("REMUNERACION_TIPO10")
            Me.columnREMUNERACION_TIPO11 = MyBase.Columns("REMUNERACION_TIPO11")
            Me.columnREMUNERACION_TIPO12 = MyBase.Columns("REMUNERACION_TIPO12")
            Me.columnREMUNERACION_TIPO13 = MyBase.Columns("REMUNERACION_TIPO13")
            Me.columnREMUNERACION_TIPO14 = MyBase.Columns("REMUNERACION_TIPO14")
            Me.columnREMUNERACION_TIPO15 = MyBase.Columns("REMUNERACION_TIPO15")
            Me.columnREMUNERACION_TIPO16 = MyBase.Columns("REMUNERACION_TIPO16")
            Me.columnREMUNERACION_TIPO17 = MyBase.Columns("REMUNERACION_TIPO17")
            Me.columnREMUNERACION_TIPO18 = MyBase.Columns("REMUNERACION_TIPO18")
            Me.columnREMUNERACION_TIPO19 = MyBase.Columns("REMUNERACION_TIPO19")
            Me.columnREMUNERACION_TIPO20 = MyBase.Columns("REMUNERACION_TIPO20")
            Me.columnREMUNERACION_TIPO21 = MyBase.Columns("REMUNERACION_TIPO21")
            Me.columnREMUNERACION_TIPO22 = MyBase.Columns("REMUNERACION_TIPO22")
            Me.columnREMUNERACION_TIPO23 = MyBase.Columns("REMUNERACION_TIPO23")
            Me.columnREMUNERACION_TIPO24 = MyBase.Columns("REMUNERACION_TIPO24")
            Me.columnREMUNERACION_TIPO25 = MyBase.Columns("REMUNERACION_TIPO25")
            Me.columnREMUNERACION_TIPO26 = MyBase.Columns("REMUNERACION_TIPO26")
            Me.columnREMUNERACION_TIPO27 = MyBase.Columns("REMUNERACION_TIPO27")
            Me.columnREMUNERACION_TIPO28 = MyBase.Columns("REMUNERACION_TIPO28")
            Me.columnREMUNERACION_TIPO29 = MyBase.Columns("REMUNERACION_TIPO29")
            Me.columnREMUNERACION_TIPO30 = MyBase.Columns("REMUNERACION_TIPO30")
            Me.columnREMUNERACION_TIPO31 = MyBase.Columns("REMUNERACION_TIPO31")
            Me.columnLRT_FIJO_PAGADO = MyBase.Columns("LRT_FIJO_PAGADO")
            Me.columnLRT_VARIABLE_PAGADO = MyBase.Columns("LRT_VARIABLE_PAGADO")
            Me.columnSCVO_PAGADO = MyBase.Columns("SCVO_PAGADO")
            Me.columnREMUNERATIVOS = MyBase.Columns("REMUNERATIVOS")
            Me.columnDESCUENTO = MyBase.Columns("DESCUENTO")
            Me.columnSAC = MyBase.Columns("SAC")
            Me.columnNO_REMUNERATIVOS = MyBase.Columns("NO_REMUNERATIVOS")
            Me.columnREDONDEO = MyBase.Columns("REDONDEO")
            Me.columnNO_IMPONIBLE_INDEMNIZACIONES = MyBase.Columns("NO_IMPONIBLE_INDEMNIZACIONES")
            Me.columnTIPO_SICOSS_OTROS_NO_IMPONIBLES = MyBase.Columns("TIPO_SICOSS_OTROS_NO_IMPONIBLES")
            Me.columnREMUNERACION_ESPERADA_9 = MyBase.Columns("REMUNERACION_ESPERADA_9")
            Me.columnDIAS_TRABAJADOS = MyBase.Columns("DIAS_TRABAJADOS")
            Me.columnLRT_TOTAL_PAGADO = MyBase.Columns("LRT_TOTAL_PAGADO")
            Me.columnDEPENDENCIA = MyBase.Columns("DEPENDENCIA")
            Me.columnFECHA_INGRESO = MyBase.Columns("FECHA_INGRESO")
            Me.columnFECHA_EGRESO = MyBase.Columns("FECHA_EGRESO")
            Me.columnCANTIDAD_DIAS_TOPES = MyBase.Columns("CANTIDAD_DIAS_TOPES")
            Me.columnEXISTE_RECIBO = MyBase.Columns("EXISTE_RECIBO")
            Me.columnFECHA_PAGO = MyBase.Columns("FECHA_PAGO")
            Me.columnFORMA_PAGO = MyBase.Columns("FORMA_PAGO")
            Me.columnCBU = MyBase.Columns("CBU")
            Me.columnDESCRIPCION_ERROR = MyBase.Columns("DESCRIPCION_ERROR")
        End Sub

        Private Sub InitClass()
            Me.columnRENGLON = New Global.System.Data.DataColumn("RENGLON", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRENGLON)
            Me.columnOMITIR931 = New Global.System.Data.DataColumn("OMITIR931", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnOMITIR931)
            Me.columnVALIDO = New Global.System.Data.DataColumn("VALIDO", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnVALIDO)
            Me.columnLEGAJO = New Global.System.Data.DataColumn("LEGAJO", GetType(Long), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLEGAJO)
            Me.columnCUIL = New Global.System.Data.DataColumn("CUIL", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCUIL)
            Me.columnNOMBRE = New Global.System.Data.DataColumn("NOMBRE", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNOMBRE)
            Me.columnLOCALIDAD = New Global.System.Data.DataColumn("LOCALIDAD", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLOCALIDAD)
            Me.columnCONYUGE = New Global.System.Data.DataColumn("CONYUGE", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCONYUGE)
            Me.columnCANTIDAD_HIJOS = New Global.System.Data.DataColumn("CANTIDAD_HIJOS", GetType(Short), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCANTIDAD_HIJOS)
            Me.columnCODIGO_SITUACION = New Global.System.Data.DataColumn("CODIGO_SITUACION", GetType(Short), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCODIGO_SITUACION)
            Me.columnCODIGO_CONDICION = New Global.System.Data.DataColumn("CODIGO_CONDICION", GetType(Short), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCODIGO_CONDICION)
            Me.columnCODIGO_ACTIVIDAD = New Global.System.Data.DataColumn("CODIGO_ACTIVIDAD", GetType(Short), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCODIGO_ACTIVIDAD)
            Me.columnCODIGO_ZONA = New Global.System.Data.DataColumn("CODIGO_ZONA", GetType(Short), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCODIGO_ZONA)
            Me.columnPORCENTAJE_APORTE_ADICIONAL_SS = New Global.System.Data.DataColumn("PORCENTAJE_APORTE_ADICIONAL_SS", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPORCENTAJE_APORTE_ADICIONAL_SS)
            Me.columnCODIGO_CONTRATACION = New Global.System.Data.DataColumn("CODIGO_CONTRATACION", GetType(Short), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCODIGO_CONTRATACION)
            Me.columnCODIGO_OBRA_SOCIAL = New Global.System.Data.DataColumn("CODIGO_OBRA_SOCIAL", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCODIGO_OBRA_SOCIAL)
            Me.columnADHERENTES_OS = New Global.System.Data.DataColumn("ADHERENTES_OS", GetType(Short), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnADHERENTES_OS)
            Me.columnCODIGO_SINIESTRADO = New Global.System.Data.DataColumn("CODIGO_SINIESTRADO", GetType(Short), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCODIGO_SINIESTRADO)
            Me.columnCORRESPONDE_REDUCCION = New Global.System.Data.DataColumn("CORRESPONDE_REDUCCION", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCORRESPONDE_REDUCCION)
            Me.columnTIPO_EMPLEADOR = New Global.System.Data.DataColumn("TIPO_EMPLEADOR", GetType(Byte), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTIPO_EMPLEADOR)
            Me.columnTRABAJADOR_CONVENCIONADO = New Global.System.Data.DataColumn("TRABAJADOR_CONVENCIONADO", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTRABAJADOR_CONVENCIONADO)
            Me.columnCODIGO_SITUACION_REVISTA1 = New Global.System.Data.DataColumn("CODIGO_SITUACION_REVISTA1", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCODIGO_SITUACION_REVISTA1)
            Me.columnDIA_SITUACION_REVISTA1 = New Global.System.Data.DataColumn("DIA_SITUACION_REVISTA1", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDIA_SITUACION_REVISTA1)
            Me.columnCODIGO_SITUACION_REVISTA2 = New Global.System.Data.DataColumn("CODIGO_SITUACION_REVISTA2", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCODIGO_SITUACION_REVISTA2)
            Me.columnDIA_SITUACION_REVISTA2 = New Global.System.Data.DataColumn("DIA_SITUACION_REVISTA2", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDIA_SITUACION_REVISTA2)
            Me.columnCODIGO_SITUACION_REVISTA3 = New Global.System.Data.DataColumn("CODIGO_SITUACION_REVISTA3", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCODIGO_SITUACION_REVISTA3)
            Me.columnDIA_SITUACION_REVISTA3 = New Global.System.Data.DataColumn("DIA_SITUACION_REVISTA3", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDIA_SITUACION_REVISTA3)
            Me.columnHORAS_TRABAJADAS_MES = New Global.System.Data.DataColumn("HORAS_TRABAJADAS_MES", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnHORAS_TRABAJADAS_MES)
            Me.columnCANTIDAD_HORAS_EXTRAS = New Global.System.Data.DataColumn("CANTIDAD_HORAS_EXTRAS", GetType(Short), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCANTIDAD_HORAS_EXTRAS)
            Me.columnPORCENTAJE_TAREA_DIFERENCIAL = New Global.System.Data.DataColumn("PORCENTAJE_TAREA_DIFERENCIAL", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPORCENTAJE_TAREA_DIFERENCIAL)
            Me.columnSCVO = New Global.System.Data.DataColumn("SCVO", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSCVO)
            Me.columnREMUNERACION_TOTAL = New Global.System.Data.DataColumn("REMUNERACION_TOTAL", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnREMUNERACION_TOTAL)
            Me.columnREMUNERACION1 = New Global.System.Data.DataColumn("REMUNERACION1", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnREMUNERACION1)
            Me.columnREMUNERACION2 = New Global.System.Data.DataColumn("REMUNERACION2", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnREMUNERACION2)
            Me.columnREMUNERACION3 = New Global.System.Data.DataColumn("REMUNERACION3", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnREMUNERACION3)
            Me.columnREMUNERACION4 = New Global.System.Data.DataColumn("REMUNERACION4", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnREMUNERACION4)
            Me.columnREMUNERACION5 = New Global.System.Data.DataColumn("REMUNERACION5", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnREMUNERACION5)
            Me.columnREMUNERACION6 = New Global.System.Data.DataColumn("REMUNERACION6", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnREMUNERACION6)
            Me.columnREMUNERACION7 = New Global.System.Data.DataColumn("REMUNERACION7", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnREMUNERACION7)
            Me.columnREMUNERACION8 = New Global.System.Data.DataColumn("REMUNERACION8", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnREMUNERACION8)
            Me.columnREMUNERACION9 = New Global.System.Data.DataColumn("REMUNERACION9", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnREMUNERACION9)
            Me.columnREMUNERACION10 = New Global.System.Data.DataColumn("REMUNERACION10", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnREMUNERACION10)
            Me.columnREMUNERACION11 = New Global.System.Data.DataColumn("REMUNERACION11", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnREMUNERACION11)
            Me.columnREMUNERACION_TIPO1 = New Global.System.Data.DataColumn("REMUNERACION_TIPO1", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnREMUNERACION_TIPO1)
            Me.columnREMUNERACION_TIPO2 = New Global.System.Data.DataColumn("REMUNERACION_TIPO2", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnREMUNERACION_TIPO2)
            Me.columnREMUNERACION_TIPO3 = New Global.System.Data.DataColumn("REMUNERACION_TIPO3", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnREMUNERACION_TIPO3)
            Me.columnREMUNERACION_TIPO4 = New Global.System.Data.DataColumn("REMUNERACION_TIPO4", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnREMUNERACION_TIPO4)
            Me.columnREMUNERACION_TIPO5 = New Global.System.Data.DataColumn("REMUNERACION_TIPO5", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnREMUNERACION_TIPO5)
            Me.columnREMUNERACION_TIPO6 = New Global.System.Data.DataColumn("REMUNERACION_TIPO6", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnREMUNERACION_TIPO6)
            Me.columnREMUNERACION_TIPO7 = New Global.System.Data.DataColumn("REMUNERACION_TIPO7", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnREMUNERACION_TIPO7)
            Me.columnREMUNERACION_TIPO8 = New Global.System.Data.DataColumn("REMUNERACION_TIPO8", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnREMUNERACION_TIPO8)
            Me.columnREMUNERACION_TIPO9 = New Global.System.Data.DataColumn("REMUNERACION_TIPO9", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnREMUNERACION_TIPO9)
            Me.columnREMUNERACION_TIPO10 = New Global.System.Data.DataColumn("REMUNERACION_TIPO10", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnREMUNERACION_TIPO10)
            Me.columnREMUNERACION_TIPO11 = New Global.System.Data.DataColumn("REMUNERACION_TIPO11", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnREMUNERACION_TIPO11)
            Me.columnREMUNERACION_TIPO12 = New Global.System.Data.DataColumn("REMUNERACION_TIPO12", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnREMUNERACION_TIPO12)
            Me.columnREMUNERACION_TIPO13 = New Global.System.Data.DataColumn("REMUNERACION_TIPO13", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnREMUNERACION_TIPO13)
            Me.columnREMUNERACION_TIPO14 = New Global.System.Data.DataColumn("REMUNERACION_TIPO14", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnREMUNERACION_TIPO14)
            Me.columnREMUNERACION_TIPO15 = New Global.System.Data.DataColumn("REMUNERACION_TIPO15", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnREMUNERACION_TIPO15)
            Me.columnREMUNERACION_TIPO16 = New Global.System.Data.DataColumn("REMUNERACION_TIPO16", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnREMUNERACION_TIPO16)
            Me.columnREMUNERACION_TIPO17 = New Global.System.Data.DataColumn("REMUNERACION_TIPO17", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnREMUNERACION_TIPO17)
            Me.columnREMUNERACION_TIPO18 = New Global.System.Data.DataColumn("REMUNERACION_TIPO18", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnREMUNERACION_TIPO18)
            Me.columnREMUNERACION_TIPO19 = New Global.System.Data.DataColumn("REMUNERACION_TIPO19", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnREMUNERACION_TIPO19)
            Me.columnREMUNERACION_TIPO20 = New Global.System.Data.DataColumn("REMUNERACION_TIPO20", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnREMUNERACION_TIPO20)
            Me.columnREMUNERACION_TIPO21 = New Global.System.Data.DataColumn("REMUNERACION_TIPO21", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnREMUNERACION_TIPO21)
            Me.columnREMUNERACION_TIPO22 = New Global.System.Data.DataColumn("REMUNERACION_TIPO22", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnREMUNERACION_TIPO22)
            Me.columnREMUNERACION_TIPO23 = New Global.System.Data.DataColumn("REMUNERACION_TIPO23", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnREMUNERACION_TIPO23)
            Me.columnREMUNERACION_TIPO24 = New Global.System.Data.DataColumn("REMUNERACION_TIPO24", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnREMUNERACION_TIPO24)
            Me.columnREMUNERACION_TIPO25 = New Global.System.Data.DataColumn("REMUNERACION_TIPO25", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnREMUNERACION_TIPO25)
            Me.columnREMUNERACION_TIPO26 = New Global.System.Data.DataColumn("REMUNERACION_TIPO26", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnREMUNERACION_TIPO26)
            Me.columnREMUNERACION_TIPO27 = New Global.System.Data.DataColumn("REMUNERACION_TIPO27", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnREMUNERACION_TIPO27)
            Me.columnREMUNERACION_TIPO28 = New Global.System.Data.DataColumn("REMUNERACION_TIPO28", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnREMUNERACION_TIPO28)
            Me.columnREMUNERACION_TIPO29 = New Global.System.Data.DataColumn("REMUNERACION_TIPO29", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnREMUNERACION_TIPO29)
            Me.columnREMUNERACION_TIPO30 = New Global.System.Data.DataColumn("REMUNERACION_TIPO30", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnREMUNERACION_TIPO30)
            Me.columnREMUNERACION_TIPO31 = New Global.System.Data.DataColumn("REMUNERACION_TIPO31", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnREMUNERACION_TIPO31)
            Me.columnLRT_FIJO_PAGADO = New Global.System.Data.DataColumn("LRT_FIJO_PAGADO", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLRT_FIJO_PAGADO)
            Me.columnLRT_VARIABLE_PAGADO = New Global.System.Data.DataColumn("LRT_VARIABLE_PAGADO", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLRT_VARIABLE_PAGADO)
            Me.columnSCVO_PAGADO = New Global.System.Data.DataColumn("SCVO_PAGADO", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSCVO_PAGADO)
            Me.columnREMUNERATIVOS = New Global.System.Data.DataColumn("REMUNERATIVOS", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnREMUNERATIVOS)
            Me.columnDESCUENTO = New Global.System.Data.DataColumn("DESCUENTO", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDESCUENTO)
            Me.columnSAC = New Global.System.Data.DataColumn("SAC", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSAC)
            Me.columnNO_REMUNERATIVOS = New Global.System.Data.DataColumn("NO_REMUNERATIVOS", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNO_REMUNERATIVOS)
            Me.columnREDONDEO = New Global.System.Data.DataColumn("REDONDEO", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnREDONDEO)
            Me.columnNO_IMPONIBLE_INDEMNIZACIONES = New Global.System.Data.DataColumn("NO_IMPONIBLE_INDEMNIZACIONES", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNO_IMPONIBLE_INDEMNIZACIONES)
            Me.columnTIPO_SICOSS_OTROS_NO_IMPONIBLES = New Global.System.Data.DataColumn("TIPO_SICOSS_OTROS_NO_IMPONIBLES", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTIPO_SICOSS_OTROS_NO_IMPONIBLES)
            Me.columnREMUNERACION_ESPERADA_9 = New Global.System.Data.DataColumn("REMUNERACION_ESPERADA_9", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnREMUNERACION_ESPERADA_9)
            Me.columnDIAS_TRABAJADOS = New Global.System.Data.DataColumn("DIAS_TRABAJADOS", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDIAS_TRABAJADOS)
            Me.columnLRT_TOTAL_PAGADO = New Global.System.Data.DataColumn("LRT_TOTAL_PAGADO", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLRT_TOTAL_PAGADO)
            Me.columnDEPENDENCIA = New Global.System.Data.DataColumn("DEPENDENCIA", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDEPENDENCIA)
            Me.columnFECHA_INGRESO = New Global.System.Data.DataColumn("FECHA_INGRESO", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFECHA_INGRESO)
            Me.columnFECHA_EGRESO = New Global.System.Data.DataColumn("FECHA_EGRESO", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFECHA_EGRESO)
            Me.columnCANTIDAD_DIAS_TOPES = New Global.System.Data.DataColumn("CANTIDAD_DIAS_TOPES", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCANTIDAD_DIAS_TOPES)
            Me.columnEXISTE_RECIBO = New Global.System.Data.DataColumn("EXISTE_RECIBO", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnEXISTE_RECIBO)
            Me.columnFECHA_PAGO = New Global.System.Data.DataColumn("FECHA_PAGO", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFECHA_PAGO)
            Me.columnFORMA_PAGO = New Global.System.Data.DataColumn("FORMA_PAGO", GetType(Byte), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFORMA_PAGO)
            Me.columnCBU = New Global.System.Data.DataColumn("CBU", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCBU)
            Me.columnDESCRIPCION_ERROR = New Global.System.Data.DataColumn("DESCRIPCION_ERROR", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDESCRIPCION_ERROR)
        End Sub

        Public Function NewPADRONRow() As PADRONRow
            Return CType(Me.NewRow, PADRONRow)
        End Function

        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New PADRONRow(builder)
        End Function

        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(PADRONRow)
        End Function

        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            RaiseEvent PADRONRowChanged(Me, New PADRONRowChangeEvent(CType(e.Row, PADRONRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent PADRONRowChanging(Me, New PADRONRowChangeEvent(CType(e.Row, PADRONRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent PADRONRowDeleted(Me, New PADRONRowChangeEvent(CType(e.Row, PADRONRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent PADRONRowDeleting(Me, New PADRONRowChangeEvent(CType(e.Row, PADRONRow), e.Action))
        End Sub

        Public Sub RemovePADRONRow(ByVal row As PADRONRow)
            Me.Rows.Remove(row)
        End Sub

    End Class

    Partial Public Class PADRONRow
        Inherits Global.System.Data.DataRow

        Private tablePADRON As PADRONDataTable

        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tablePADRON = CType(Me.Table, PADRONDataTable)
        End Sub

        Public Property RENGLON() As Integer
            Get
                Return CType(Me(Me.tablePADRON.RENGLONColumn), Integer)
            End Get
            Set
                Me(Me.tablePADRON.RENGLONColumn) = value
            End Set
        End Property

        Public Property OMITIR931() As Boolean
            Get
                Return CType(Me(Me.tablePADRON.OMITIR931Column), Boolean)
            End Get
            Set
                Me(Me.tablePADRON.OMITIR931Column) = value
            End Set
        End Property

        Public Property VALIDO() As Boolean
            Get
                Return CType(Me(Me.tablePADRON.VALIDOColumn), Boolean)
            End Get
            Set
                Me(Me.tablePADRON.VALIDOColumn) = value
            End Set
        End Property

        Public Property LEGAJO() As Long
            Get
                Return CType(Me(Me.tablePADRON.LEGAJOColumn), Long)
            End Get
            Set
                Me(Me.tablePADRON.LEGAJOColumn) = value
            End Set
        End Property

        Public Property CUIL() As String
            Get
                Return CType(Me(Me.tablePADRON.CUILColumn), String)
            End Get
            Set
                Me(Me.tablePADRON.CUILColumn) = value
            End Set
        End Property

        Public Property NOMBRE() As String
            Get
                Return CType(Me(Me.tablePADRON.NOMBREColumn), String)
            End Get
            Set
                Me(Me.tablePADRON.NOMBREColumn) = value
            End Set
        End Property

        Public Property LOCALIDAD() As String
            Get
                Return CType(Me(Me.tablePADRON.LOCALIDADColumn), String)
            End Get
            Set
                Me(Me.tablePADRON.LOCALIDADColumn) = value
            End Set
        End Property

        Public Property CONYUGE() As Boolean
            Get
                Return CType(Me(Me.tablePADRON.CONYUGEColumn), Boolean)
            End Get
            Set
                Me(Me.tablePADRON.CONYUGEColumn) = value
            End Set
        End Property

        Public Property CANTIDAD_HIJOS() As Short
            Get
                Return CType(Me(Me.tablePADRON.CANTIDAD_HIJOSColumn), Short)
            End Get
            Set
                Me(Me.tablePADRON.CANTIDAD_HIJOSColumn) = value
            End Set
        End Property

        Public Property CODIGO_SITUACION() As Short
            Get
                Return CType(Me(Me.tablePADRON.CODIGO_SITUACIONColumn), Short)
            End Get
            Set
                Me(Me.tablePADRON.CODIGO_SITUACIONColumn) = value
            End Set
        End Property

        Public Property CODIGO_CONDICION() As Short
            Get
                Return CType(Me(Me.tablePADRON.CODIGO_CONDICIONColumn), Short)
            End Get
            Set
                Me(Me.tablePADRON.CODIGO_CONDICIONColumn) = value
            End Set
        End Property

        Public Property CODIGO_ACTIVIDAD() As Short
            Get
                Return CType(Me(Me.tablePADRON.CODIGO_ACTIVIDADColumn), Short)
            End Get
            Set
                Me(Me.tablePADRON.CODIGO_ACTIVIDADColumn) = value
            End Set
        End Property

        Public Property CODIGO_ZONA() As Short
            Get
                Return CType(Me(Me.tablePADRON.CODIGO_ZONAColumn), Short)
            End Get
            Set
                Me(Me.tablePADRON.CODIGO_ZONAColumn) = value
            End Set
        End Property

        Public Property PORCENTAJE_APORTE_ADICIONAL_SS() As Decimal
            Get
                Return CType(Me(Me.tablePADRON.PORCENTAJE_APORTE_ADICIONAL_SSColumn), Decimal)
            End Get
            Set
                Me(Me.tablePADRON.PORCENTAJE_APORTE_ADICIONAL_SSColumn) = value
            End Set
        End Property

        Public Property CODIGO_CONTRATACION() As Short
            Get
                Return CType(Me(Me.tablePADRON.CODIGO_CONTRATACIONColumn), Short)
            End Get
            Set
                Me(Me.tablePADRON.CODIGO_CONTRATACIONColumn) = value
            End Set
        End Property

        Public Property CODIGO_OBRA_SOCIAL() As String
            Get
                Return CType(Me(Me.tablePADRON.CODIGO_OBRA_SOCIALColumn), String)
            End Get
            Set
                Me(Me.tablePADRON.CODIGO_OBRA_SOCIALColumn) = value
            End Set
        End Property

        Public Property ADHERENTES_OS() As Short
            Get
                Return CType(Me(Me.tablePADRON.ADHERENTES_OSColumn), Short)
            End Get
            Set
                Me(Me.tablePADRON.ADHERENTES_OSColumn) = value
            End Set
        End Property

        Public Property CODIGO_SINIESTRADO() As Short
            Get
                Return CType(Me(Me.tablePADRON.CODIGO_SINIESTRADOColumn), Short)
            End Get
            Set
                Me(Me.tablePADRON.CODIGO_SINIESTRADOColumn) = value
            End Set
        End Property

        Public Property CORRESPONDE_REDUCCION() As Boolean
            Get
                Return CType(Me(Me.tablePADRON.CORRESPONDE_REDUCCIONColumn), Boolean)
            End Get
            Set
                Me(Me.tablePADRON.CORRESPONDE_REDUCCIONColumn) = value
            End Set
        End Property

        Public Property TIPO_EMPLEADOR() As Byte
            Get
                Return CType(Me(Me.tablePADRON.TIPO_EMPLEADORColumn), Byte)
            End Get
            Set
                Me(Me.tablePADRON.TIPO_EMPLEADORColumn) = value
            End Set
        End Property

        Public Property TRABAJADOR_CONVENCIONADO() As Integer
            Get
                Return CType(Me(Me.tablePADRON.TRABAJADOR_CONVENCIONADOColumn), Integer)
            End Get
            Set
                Me(Me.tablePADRON.TRABAJADOR_CONVENCIONADOColumn) = value
            End Set
        End Property

        Public Property CODIGO_SITUACION_REVISTA1() As String
            Get
                Return CType(Me(Me.tablePADRON.CODIGO_SITUACION_REVISTA1Column), String)
            End Get
            Set
                Me(Me.tablePADRON.CODIGO_SITUACION_REVISTA1Column) = value
            End Set
        End Property

        Public Property DIA_SITUACION_REVISTA1() As String
            Get
                Return CType(Me(Me.tablePADRON.DIA_SITUACION_REVISTA1Column), String)
            End Get
            Set
                Me(Me.tablePADRON.DIA_SITUACION_REVISTA1Column) = value
            End Set
        End Property

        Public Property CODIGO_SITUACION_REVISTA2() As String
            Get
                Return CType(Me(Me.tablePADRON.CODIGO_SITUACION_REVISTA2Column), String)
            End Get
            Set
                Me(Me.tablePADRON.CODIGO_SITUACION_REVISTA2Column) = value
            End Set
        End Property

        Public Property DIA_SITUACION_REVISTA2() As String
            Get
                Return CType(Me(Me.tablePADRON.DIA_SITUACION_REVISTA2Column), String)
            End Get
            Set
                Me(Me.tablePADRON.DIA_SITUACION_REVISTA2Column) = value
            End Set
        End Property

        Public Property CODIGO_SITUACION_REVISTA3() As String
            Get
                Return CType(Me(Me.tablePADRON.CODIGO_SITUACION_REVISTA3Column), String)
            End Get
            Set
                Me(Me.tablePADRON.CODIGO_SITUACION_REVISTA3Column) = value
            End Set
        End Property

        Public Property DIA_SITUACION_REVISTA3() As String
            Get
                Return CType(Me(Me.tablePADRON.DIA_SITUACION_REVISTA3Column), String)
            End Get
            Set
                Me(Me.tablePADRON.DIA_SITUACION_REVISTA3Column) = value
            End Set
        End Property

        Public Property HORAS_TRABAJADAS_MES() As Decimal
            Get
                Return CType(Me(Me.tablePADRON.HORAS_TRABAJADAS_MESColumn), Decimal)
            End Get
            Set
                Me(Me.tablePADRON.HORAS_TRABAJADAS_MESColumn) = value
            End Set
        End Property

        Public Property CANTIDAD_HORAS_EXTRAS() As Short
            Get
                Return CType(Me(Me.tablePADRON.CANTIDAD_HORAS_EXTRASColumn), Short)
            End Get
            Set
                Me(Me.tablePADRON.CANTIDAD_HORAS_EXTRASColumn) = value
            End Set
        End Property

        Public Property PORCENTAJE_TAREA_DIFERENCIAL() As Decimal
            Get
                Return CType(Me(Me.tablePADRON.PORCENTAJE_TAREA_DIFERENCIALColumn), Decimal)
            End Get
            Set
                Me(Me.tablePADRON.PORCENTAJE_TAREA_DIFERENCIALColumn) = value
            End Set
        End Property

        Public Property SCVO() As Boolean
            Get
                Return CType(Me(Me.tablePADRON.SCVOColumn), Boolean)
            End Get
            Set
                Me(Me.tablePADRON.SCVOColumn) = value
            End Set
        End Property

        Public Property REMUNERACION_TOTAL() As Decimal
            Get
                Return CType(Me(Me.tablePADRON.REMUNERACION_TOTALColumn), Decimal)
            End Get
            Set
                Me(Me.tablePADRON.REMUNERACION_TOTALColumn) = value
            End Set
        End Property

        Public Property REMUNERACION1() As Decimal
            Get
                Return CType(Me(Me.tablePADRON.REMUNERACION1Column), Decimal)
            End Get
            Set
                Me(Me.tablePADRON.REMUNERACION1Column) = value
            End Set
        End Property

        Public Property REMUNERACION2() As Decimal
            Get
                Return CType(Me(Me.tablePADRON.REMUNERACION2Column), Decimal)
            End Get
            Set
                Me(Me.tablePADRON.REMUNERACION2Column) = value
            End Set
        End Property

        Public Property REMUNERACION3() As Decimal
            Get
                Return CType(Me(Me.tablePADRON.REMUNERACION3Column), Decimal)
            End Get
            Set
                Me(Me.tablePADRON.REMUNERACION3Column) = value
            End Set
        End Property

        Public Property REMUNERACION4() As Decimal
            Get
                Return CType(Me(Me.tablePADRON.REMUNERACION4Column), Decimal)
            End Get
            Set
                Me(Me.tablePADRON.REMUNERACION4Column) = value
            End Set
        End Property

        Public Property REMUNERACION5() As Decimal
            Get
                Return CType(Me(Me.tablePADRON.REMUNERACION5Column), Decimal)
            End Get
            Set
                Me(Me.tablePADRON.REMUNERACION5Column) = value
            End Set
        End Property

        Public Property REMUNERACION6() As Decimal
            Get
                Return CType(Me(Me.tablePADRON.REMUNERACION6Column), Decimal)
            End Get
            Set
                Me(Me.tablePADRON.REMUNERACION6Column) = value
            End Set
        End Property

        Public Property REMUNERACION7() As Decimal
            Get
                Return CType(Me(Me.tablePADRON.REMUNERACION7Column), Decimal)
            End Get
            Set
                Me(Me.tablePADRON.REMUNERACION7Column) = value
            End Set
        End Property

        Public Property REMUNERACION8() As Decimal
            Get
                Return CType(Me(Me.tablePADRON.REMUNERACION8Column), Decimal)
            End Get
            Set
                Me(Me.tablePADRON.REMUNERACION8Column) = value
            End Set
        End Property

        Public Property REMUNERACION9() As Decimal
            Get
                Return CType(Me(Me.tablePADRON.REMUNERACION9Column), Decimal)
            End Get
            Set
                Me(Me.tablePADRON.REMUNERACION9Column) = value
            End Set
        End Property

        Public Property REMUNERACION_TIPO8() As Decimal
            Get
                Return CType(Me(Me.tablePADRON.REMUNERACION_TIPO8Column), Decimal)
            End Get
            Set
                Me(Me.tablePADRON.REMUNERACION_TIPO8Column) = value
            End Set
        End Property

        Public Property REMUNERACION_TIPO9() As Decimal
            Get
                Return CType(Me(Me.tablePADRON.REMUNERACION_TIPO9Column), Decimal)
            End Get
            Set
                Me(Me.tablePADRON.REMUNERACION_TIPO9Column) = value
            End Set
        End Property

        Public Property REMUNERACION_TIPO20() As Decimal
            Get
                Return CType(Me(Me.tablePADRON.REMUNERACION_TIPO20Column), Decimal)
            End Get
            Set
                Me(Me.tablePADRON.REMUNERACION_TIPO20Column) = value
            End Set
        End Property

        Public Property REMUNERACION_TIPO24() As Decimal
            Get
                Return CType(Me(Me.tablePADRON.REMUNERACION_TIPO24Column), Decimal)
            End Get
            Set
                Me(Me.tablePADRON.REMUNERACION_TIPO24Column) = value
            End Set
        End Property

        Public Property REMUNERACION_TIPO25() As Decimal
            Get
                Return CType(Me(Me.tablePADRON.REMUNERACION_TIPO25Column), Decimal)
            End Get
            Set
                Me(Me.tablePADRON.REMUNERACION_TIPO25Column) = value
            End Set
        End Property

        Public Property REMUNERACION_TIPO26() As Decimal
            Get
                Return CType(Me(Me.tablePADRON.REMUNERACION_TIPO26Column), Decimal)
            End Get
            Set
                Me(Me.tablePADRON.REMUNERACION_TIPO26Column) = value
            End Set
        End Property

        Public Property REMUNERACION_TIPO27() As Decimal
            Get
                Return CType(Me(Me.tablePADRON.REMUNERACION_TIPO27Column), Decimal)
            End Get
            Set
                Me(Me.tablePADRON.REMUNERACION_TIPO27Column) = value
            End Set
        End Property

        Public Property REMUNERACION_TIPO28() As Decimal
            Get
                Return CType(Me(Me.tablePADRON.REMUNERACION_TIPO28Column), Decimal)
            End Get
            Set
                Me(Me.tablePADRON.REMUNERACION_TIPO28Column) = value
            End Set
        End Property

        Public Property REMUNERACION_TIPO29() As Decimal
            Get
                Return CType(Me(Me.tablePADRON.REMUNERACION_TIPO29Column), Decimal)
            End Get
            Set
                Me(Me.tablePADRON.REMUNERACION_TIPO29Column) = value
            End Set
        End Property

        Public Property LRT_FIJO_PAGADO() As Decimal
            Get
                Return CType(Me(Me.tablePADRON.LRT_FIJO_PAGADOColumn), Decimal)
            End Get
            Set
                Me(Me.tablePADRON.LRT_FIJO_PAGADOColumn) = value
            End Set
        End Property

        Public Property LRT_VARIABLE_PAGADO() As Decimal
            Get
                Return CType(Me(Me.tablePADRON.LRT_VARIABLE_PAGADOColumn), Decimal)
            End Get
            Set
                Me(Me.tablePADRON.LRT_VARIABLE_PAGADOColumn) = value
            End Set
        End Property

        Public Property SCVO_PAGADO() As Decimal
            Get
                Return CType(Me(Me.tablePADRON.SCVO_PAGADOColumn), Decimal)
            End Get
            Set
                Me(Me.tablePADRON.SCVO_PAGADOColumn) = value
            End Set
        End Property

        Public Property REMUNERATIVOS() As Decimal
            Get
                Return CType(Me(Me.tablePADRON.REMUNERATIVOSColumn), Decimal)
            End Get
            Set
                Me(Me.tablePADRON.REMUNERATIVOSColumn) = value
            End Set
        End Property

        Public Property DESCUENTO() As Decimal
            Get
                Return CType(Me(Me.tablePADRON.DESCUENTOColumn), Decimal)
            End Get
            Set
                Me(Me.tablePADRON.DESCUENTOColumn) = value
            End Set
        End Property

        Public Property SAC() As Boolean
            Get
                Return CType(Me(Me.tablePADRON.SACColumn), Boolean)
            End Get
            Set
                Me(Me.tablePADRON.SACColumn) = value
            End Set
        End Property

        Public Property NO_REMUNERATIVOS() As Decimal
            Get
                Return CType(Me(Me.tablePADRON.NO_REMUNERATIVOSColumn), Decimal)
            End Get
            Set
                Me(Me.tablePADRON.NO_REMUNERATIVOSColumn) = value
            End Set
        End Property

        Public Property REDONDEO() As Decimal
            Get
                Return CType(Me(Me.tablePADRON.REDONDEOColumn), Decimal)
            End Get
            Set
                Me(Me.tablePADRON.REDONDEOColumn) = value
            End Set
        End Property

        Public Property NO_IMPONIBLE_INDEMNIZACIONES() As Decimal
            Get
                Return CType(Me(Me.tablePADRON.NO_IMPONIBLE_INDEMNIZACIONESColumn), Decimal)
            End Get
            Set
                Me(Me.tablePADRON.NO_IMPONIBLE_INDEMNIZACIONESColumn) = value
            End Set
        End Property

        Public Property TIPO_SICOSS_OTROS_NO_IMPONIBLES() As Decimal
            Get
                Return CType(Me(Me.tablePADRON.TIPO_SICOSS_OTROS_NO_IMPONIBLESColumn), Decimal)
            End Get
            Set
                Me(Me.tablePADRON.TIPO_SICOSS_OTROS_NO_IMPONIBLESColumn) = value
            End Set
        End Property

        Public Property REMUNERACION_ESPERADA_9() As Decimal
            Get
                Return CType(Me(Me.tablePADRON.REMUNERACION_ESPERADA_9Column), Decimal)
            End Get
            Set
                Me(Me.tablePADRON.REMUNERACION_ESPERADA_9Column) = value
            End Set
        End Property

        Public Property DIAS_TRABAJADOS() As Decimal
            Get
                Return CType(Me(Me.tablePADRON.DIAS_TRABAJADOSColumn), Decimal)
            End Get
            Set
                Me(Me.tablePADRON.DIAS_TRABAJADOSColumn) = value
            End Set
        End Property

        Public Property LRT_TOTAL_PAGADO() As Decimal
            Get
                Return CType(Me(Me.tablePADRON.LRT_TOTAL_PAGADOColumn), Decimal)
            End Get
            Set
                Me(Me.tablePADRON.LRT_TOTAL_PAGADOColumn) = value
            End Set
        End Property

        Public Property DEPENDENCIA() As String
            Get
                Return CType(Me(Me.tablePADRON.DEPENDENCIAColumn), String)
            End Get
            Set
                Me(Me.tablePADRON.DEPENDENCIAColumn) = value
            End Set
        End Property

        Public Property FECHA_INGRESO() As Date
            Get
                Return CType(Me(Me.tablePADRON.FECHA_INGRESOColumn), Date)
            End Get
            Set
                Me(Me.tablePADRON.FECHA_INGRESOColumn) = value
            End Set
        End Property

        Public Property FECHA_EGRESO() As Date
            Get
                Return CType(Me(Me.tablePADRON.FECHA_EGRESOColumn), Date)
            End Get
            Set
                Me(Me.tablePADRON.FECHA_EGRESOColumn) = value
            End Set
        End Property

        Public Property CANTIDAD_DIAS_TOPES() As Integer
            Get
                Return CType(Me(Me.tablePADRON.CANTIDAD_DIAS_TOPESColumn), Integer)
            End Get
            Set
                Me(Me.tablePADRON.CANTIDAD_DIAS_TOPESColumn) = value
            End Set
        End Property

        Public Property EXISTE_RECIBO() As Boolean
            Get
                Return CType(Me(Me.tablePADRON.EXISTE_RECIBOColumn), Boolean)
            End Get
            Set
                Me(Me.tablePADRON.EXISTE_RECIBOColumn) = value
            End Set
        End Property

        Public Property FECHA_PAGO() As Date
            Get
                Return CType(Me(Me.tablePADRON.FECHA_PAGOColumn), Date)
            End Get
            Set
                Me(Me.tablePADRON.FECHA_PAGOColumn) = value
            End Set
        End Property

        Public Property FORMA_PAGO() As Byte
            Get
                Return CType(Me(Me.tablePADRON.FORMA_PAGOColumn), Byte)
            End Get
            Set
                Me(Me.tablePADRON.FORMA_PAGOColumn) = value
            End Set
        End Property

        Public Property CBU() As String
            Get
                Return CType(Me(Me.tablePADRON.CBUColumn), String)
            End Get
            Set
                Me(Me.tablePADRON.CBUColumn) = value
            End Set
        End Property

        Public Property DESCRIPCION_ERROR() As String
            Get
                Return CType(Me(Me.tablePADRON.DESCRIPCION_ERRORColumn), String)
            End Get
            Set
                Me(Me.tablePADRON.DESCRIPCION_ERRORColumn) = value
            End Set
        End Property

    End Class

    Public Class PADRONRowChangeEvent
        Inherits Global.System.EventArgs

        Private eventRow As PADRONRow

        Private eventAction As Global.System.Data.DataRowAction

        Public Sub New(ByVal row As PADRONRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        Public ReadOnly Property Row() As PADRONRow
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

    Public Delegate Sub PADRONRowChangeEventHandler(ByVal sender As Object, ByVal e As PADRONRowChangeEvent)

    Partial Public Class RESUMENDataTable
        Inherits Global.System.Data.TypedTableBase(Of RESUMENRow)

        Private columnCONCEPTO As Global.System.Data.DataColumn

        Private columnTOTAL As Global.System.Data.DataColumn

        Public Sub New()
            MyBase.New
            Me.TableName = "RESUMEN"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub

        Public ReadOnly Property CONCEPTOColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCONCEPTO
            End Get
        End Property

        Public ReadOnly Property TOTALColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTOTAL
            End Get
        End Property

        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal index As Integer) As RESUMENRow
            Get
                Return CType(Me.Rows(index), RESUMENRow)
            End Get
        End Property

        Public Event RESUMENRowChanging As RESUMENRowChangeEventHandler

        Public Event RESUMENRowChanged As RESUMENRowChangeEventHandler

        Public Event RESUMENRowDeleting As RESUMENRowChangeEventHandler

        Public Event RESUMENRowDeleted As RESUMENRowChangeEventHandler

        Public Overloads Sub AddRESUMENRow(ByVal row As RESUMENRow)
            Me.Rows.Add(row)
        End Sub

        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As RESUMENDataTable = CType(MyBase.Clone, RESUMENDataTable)
            cln.InitVars
            Return cln
        End Function

        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New RESUMENDataTable()
        End Function

        Friend Sub InitVars()
            Me.columnCONCEPTO = MyBase.Columns("CONCEPTO")
            Me.columnTOTAL = MyBase.Columns("TOTAL")
        End Sub

        Private Sub InitClass()
            Me.columnCONCEPTO = New Global.System.Data.DataColumn("CONCEPTO", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCONCEPTO)
            Me.columnTOTAL = New Global.System.Data.DataColumn("TOTAL", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTOTAL)
        End Sub

        Public Function NewRESUMENRow() As RESUMENRow
            Return CType(Me.NewRow, RESUMENRow)
        End Function

        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New RESUMENRow(builder)
        End Function

        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(RESUMENRow)
        End Function

        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            RaiseEvent RESUMENRowChanged(Me, New RESUMENRowChangeEvent(CType(e.Row, RESUMENRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent RESUMENRowChanging(Me, New RESUMENRowChangeEvent(CType(e.Row, RESUMENRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent RESUMENRowDeleted(Me, New RESUMENRowChangeEvent(CType(e.Row, RESUMENRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent RESUMENRowDeleting(Me, New RESUMENRowChangeEvent(CType(e.Row, RESUMENRow), e.Action))
        End Sub

        Public Sub RemoveRESUMENRow(ByVal row As RESUMENRow)
            Me.Rows.Remove(row)
        End Sub

    End Class

    Partial Public Class RESUMENRow
        Inherits Global.System.Data.DataRow

        Private tableRESUMEN As RESUMENDataTable

        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableRESUMEN = CType(Me.Table, RESUMENDataTable)
        End Sub

        Public Property CONCEPTO() As String
            Get
                Return CType(Me(Me.tableRESUMEN.CONCEPTOColumn), String)
            End Get
            Set
                Me(Me.tableRESUMEN.CONCEPTOColumn) = value
            End Set
        End Property

        Public Property TOTAL() As Decimal
            Get
                Return CType(Me(Me.tableRESUMEN.TOTALColumn), Decimal)
            End Get
            Set
                Me(Me.tableRESUMEN.TOTALColumn) = value
            End Set
        End Property

    End Class

    Public Class RESUMENRowChangeEvent
        Inherits Global.System.EventArgs

        Private eventRow As RESUMENRow

        Private eventAction As Global.System.Data.DataRowAction

        Public Sub New(ByVal row As RESUMENRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        Public ReadOnly Property Row() As RESUMENRow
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

    Public Delegate Sub RESUMENRowChangeEventHandler(ByVal sender As Object, ByVal e As RESUMENRowChangeEvent)

End Class
