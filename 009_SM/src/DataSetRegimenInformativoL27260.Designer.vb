' Typed DataSet DataSetRegimenInformativoL27260: the tables, columns and rows its callers use (no .xsd ships with the code).
Option Strict Off
Option Explicit On

Partial Public Class DataSetRegimenInformativoL27260
    Inherits Global.System.Data.DataSet

    Private tablePADRON As PADRONDataTable

    Private tableEXPORTADO As EXPORTADODataTable

    Private tableERRORES As ERRORESDataTable

    Public Sub New()
        MyBase.New
        Me.BeginInit
        Me.InitClass
        Me.EndInit
    End Sub

    Public ReadOnly Property PADRON() As PADRONDataTable
        Get
            Return Me.tablePADRON
        End Get
    End Property

    Public ReadOnly Property EXPORTADO() As EXPORTADODataTable
        Get
            Return Me.tableEXPORTADO
        End Get
    End Property

    Public ReadOnly Property ERRORES() As ERRORESDataTable
        Get
            Return Me.tableERRORES
        End Get
    End Property

    Public Overrides Function Clone() As Global.System.Data.DataSet
        Dim cln As DataSetRegimenInformativoL27260 = CType(MyBase.Clone, DataSetRegimenInformativoL27260)
        cln.InitVars
        Return cln
    End Function

    Friend Sub InitVars()
        Me.tablePADRON = CType(MyBase.Tables("PADRON"), PADRONDataTable)
        If (Not (Me.tablePADRON) Is Nothing) Then
            Me.tablePADRON.InitVars
        End If
        Me.tableEXPORTADO = CType(MyBase.Tables("EXPORTADO"), EXPORTADODataTable)
        If (Not (Me.tableEXPORTADO) Is Nothing) Then
            Me.tableEXPORTADO.InitVars
        End If
        Me.tableERRORES = CType(MyBase.Tables("ERRORES"), ERRORESDataTable)
        If (Not (Me.tableERRORES) Is Nothing) Then
            Me.tableERRORES.InitVars
        End If
    End Sub

    Private Sub InitClass()
        Me.DataSetName = "DataSetRegimenInformativoL27260"
        Me.tablePADRON = New PADRONDataTable()
        MyBase.Tables.Add(Me.tablePADRON)
        Me.tableEXPORTADO = New EXPORTADODataTable()
        MyBase.Tables.Add(Me.tableEXPORTADO)
        Me.tableERRORES = New ERRORESDataTable()
        MyBase.Tables.Add(Me.tableERRORES)
    End Sub

    Partial Public Class PADRONDataTable
        Inherits Global.System.Data.TypedTableBase(Of PADRONRow)

        Private columnVALIDO As Global.System.Data.DataColumn

        Private columnLEGAJO As Global.System.Data.DataColumn

        Private columnCUIL As Global.System.Data.DataColumn

        Private columnNOMBRE As Global.System.Data.DataColumn

        Private columnACTIVIDAD_EMPLEADO As Global.System.Data.DataColumn

        Private columnMASA_SALARIAL_TOTAL As Global.System.Data.DataColumn

        Private columnMASA_SALARIAL_REMUNERATIVA As Global.System.Data.DataColumn

        Private columnMASA_SALARIAL_NO_REMUNERATIVA As Global.System.Data.DataColumn

        Private columnALICUOTA_APORTES As Global.System.Data.DataColumn

        Private columnALICUOTA_CONTRIBUCIONES As Global.System.Data.DataColumn

        Private columnDESCRIPCION_ERROR As Global.System.Data.DataColumn

        Public Sub New()
            MyBase.New
            Me.TableName = "PADRON"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub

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

        Public ReadOnly Property ACTIVIDAD_EMPLEADOColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnACTIVIDAD_EMPLEADO
            End Get
        End Property

        Public ReadOnly Property MASA_SALARIAL_TOTALColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMASA_SALARIAL_TOTAL
            End Get
        End Property

        Public ReadOnly Property MASA_SALARIAL_REMUNERATIVAColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMASA_SALARIAL_REMUNERATIVA
            End Get
        End Property

        Public ReadOnly Property MASA_SALARIAL_NO_REMUNERATIVAColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMASA_SALARIAL_NO_REMUNERATIVA
            End Get
        End Property

        Public ReadOnly Property ALICUOTA_APORTESColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnALICUOTA_APORTES
            End Get
        End Property

        Public ReadOnly Property ALICUOTA_CONTRIBUCIONESColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnALICUOTA_CONTRIBUCIONES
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
            Me.columnVALIDO = MyBase.Columns("VALIDO")
            Me.columnLEGAJO = MyBase.Columns("LEGAJO")
            Me.columnCUIL = MyBase.Columns("CUIL")
            Me.columnNOMBRE = MyBase.Columns("NOMBRE")
            Me.columnACTIVIDAD_EMPLEADO = MyBase.Columns("ACTIVIDAD_EMPLEADO")
            Me.columnMASA_SALARIAL_TOTAL = MyBase.Columns("MASA_SALARIAL_TOTAL")
            Me.columnMASA_SALARIAL_REMUNERATIVA = MyBase.Columns("MASA_SALARIAL_REMUNERATIVA")
            Me.columnMASA_SALARIAL_NO_REMUNERATIVA = MyBase.Columns("MASA_SALARIAL_NO_REMUNERATIVA")
            Me.columnALICUOTA_APORTES = MyBase.Columns("ALICUOTA_APORTES")
            Me.columnALICUOTA_CONTRIBUCIONES = MyBase.Columns("ALICUOTA_CONTRIBUCIONES")
            Me.columnDESCRIPCION_ERROR = MyBase.Columns("DESCRIPCION_ERROR")
        End Sub

        Private Sub InitClass()
            Me.columnVALIDO = New Global.System.Data.DataColumn("VALIDO", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnVALIDO)
            Me.columnLEGAJO = New Global.System.Data.DataColumn("LEGAJO", GetType(Long), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLEGAJO)
            Me.columnCUIL = New Global.System.Data.DataColumn("CUIL", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCUIL)
            Me.columnNOMBRE = New Global.System.Data.DataColumn("NOMBRE", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNOMBRE)
            Me.columnACTIVIDAD_EMPLEADO = New Global.System.Data.DataColumn("ACTIVIDAD_EMPLEADO", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnACTIVIDAD_EMPLEADO)
            Me.columnMASA_SALARIAL_TOTAL = New Global.System.Data.DataColumn("MASA_SALARIAL_TOTAL", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMASA_SALARIAL_TOTAL)
            Me.columnMASA_SALARIAL_REMUNERATIVA = New Global.System.Data.DataColumn("MASA_SALARIAL_REMUNERATIVA", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMASA_SALARIAL_REMUNERATIVA)
            Me.columnMASA_SALARIAL_NO_REMUNERATIVA = New Global.System.Data.DataColumn("MASA_SALARIAL_NO_REMUNERATIVA", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMASA_SALARIAL_NO_REMUNERATIVA)
            Me.columnALICUOTA_APORTES = New Global.System.Data.DataColumn("ALICUOTA_APORTES", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnALICUOTA_APORTES)
            Me.columnALICUOTA_CONTRIBUCIONES = New Global.System.Data.DataColumn("ALICUOTA_CONTRIBUCIONES", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnALICUOTA_CONTRIBUCIONES)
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

        Public Property ACTIVIDAD_EMPLEADO() As String
            Get
                Return CType(Me(Me.tablePADRON.ACTIVIDAD_EMPLEADOColumn), String)
            End Get
            Set
                Me(Me.tablePADRON.ACTIVIDAD_EMPLEADOColumn) = value
            End Set
        End Property

        Public Property MASA_SALARIAL_TOTAL() As Decimal
            Get
                Return CType(Me(Me.tablePADRON.MASA_SALARIAL_TOTALColumn), Decimal)
            End Get
            Set
                Me(Me.tablePADRON.MASA_SALARIAL_TOTALColumn) = value
            End Set
        End Property

        Public Property MASA_SALARIAL_REMUNERATIVA() As Decimal
            Get
                Return CType(Me(Me.tablePADRON.MASA_SALARIAL_REMUNERATIVAColumn), Decimal)
            End Get
            Set
                Me(Me.tablePADRON.MASA_SALARIAL_REMUNERATIVAColumn) = value
            End Set
        End Property

        Public Property MASA_SALARIAL_NO_REMUNERATIVA() As Decimal
            Get
                Return CType(Me(Me.tablePADRON.MASA_SALARIAL_NO_REMUNERATIVAColumn), Decimal)
            End Get
            Set
                Me(Me.tablePADRON.MASA_SALARIAL_NO_REMUNERATIVAColumn) = value
            End Set
        End Property

        Public Property ALICUOTA_APORTES() As Decimal
            Get
                Return CType(Me(Me.tablePADRON.ALICUOTA_APORTESColumn), Decimal)
            End Get
            Set
                Me(Me.tablePADRON.ALICUOTA_APORTESColumn) = value
            End Set
        End Property

        Public Property ALICUOTA_CONTRIBUCIONES() As Decimal
            Get
                Return CType(Me(Me.tablePADRON.ALICUOTA_CONTRIBUCIONESColumn), Decimal)
            End Get
            Set
                Me(Me.tablePADRON.ALICUOTA_CONTRIBUCIONESColumn) = value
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

    Partial Public Class EXPORTADODataTable
        Inherits Global.System.Data.TypedTableBase(Of EXPORTADORow)

        Private columnVALIDO As Global.System.Data.DataColumn

        Private columnLEGAJO As Global.System.Data.DataColumn

        Private columnCUIL As Global.System.Data.DataColumn

        Private columnNOMBRE As Global.System.Data.DataColumn

        Private columnACTIVIDAD_EMPLEADO As Global.System.Data.DataColumn

        Private columnMASA_SALARIAL_TOTAL As Global.System.Data.DataColumn

        Private columnMASA_SALARIAL_REMUNERATIVA As Global.System.Data.DataColumn

        Private columnMASA_SALARIAL_NO_REMUNERATIVA As Global.System.Data.DataColumn

        Private columnALICUOTA_APORTES As Global.System.Data.DataColumn

        Private columnALICUOTA_CONTRIBUCIONES As Global.System.Data.DataColumn

        Private columnDESCRIPCION_ERROR As Global.System.Data.DataColumn

        Public Sub New()
            MyBase.New
            Me.TableName = "EXPORTADO"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub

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

        Public ReadOnly Property ACTIVIDAD_EMPLEADOColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnACTIVIDAD_EMPLEADO
            End Get
        End Property

        Public ReadOnly Property MASA_SALARIAL_TOTALColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMASA_SALARIAL_TOTAL
            End Get
        End Property

        Public ReadOnly Property MASA_SALARIAL_REMUNERATIVAColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMASA_SALARIAL_REMUNERATIVA
            End Get
        End Property

        Public ReadOnly Property MASA_SALARIAL_NO_REMUNERATIVAColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMASA_SALARIAL_NO_REMUNERATIVA
            End Get
        End Property

        Public ReadOnly Property ALICUOTA_APORTESColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnALICUOTA_APORTES
            End Get
        End Property

        Public ReadOnly Property ALICUOTA_CONTRIBUCIONESColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnALICUOTA_CONTRIBUCIONES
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

        Default Public ReadOnly Property Item(ByVal index As Integer) As EXPORTADORow
            Get
                Return CType(Me.Rows(index), EXPORTADORow)
            End Get
        End Property

        Public Event EXPORTADORowChanging As EXPORTADORowChangeEventHandler

        Public Event EXPORTADORowChanged As EXPORTADORowChangeEventHandler

        Public Event EXPORTADORowDeleting As EXPORTADORowChangeEventHandler

        Public Event EXPORTADORowDeleted As EXPORTADORowChangeEventHandler

        Public Overloads Sub AddEXPORTADORow(ByVal row As EXPORTADORow)
            Me.Rows.Add(row)
        End Sub

        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As EXPORTADODataTable = CType(MyBase.Clone, EXPORTADODataTable)
            cln.InitVars
            Return cln
        End Function

        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New EXPORTADODataTable()
        End Function

        Friend Sub InitVars()
            Me.columnVALIDO = MyBase.Columns("VALIDO")
            Me.columnLEGAJO = MyBase.Columns("LEGAJO")
            Me.columnCUIL = MyBase.Columns("CUIL")
            Me.columnNOMBRE = MyBase.Columns("NOMBRE")
            Me.columnACTIVIDAD_EMPLEADO = MyBase.Columns("ACTIVIDAD_EMPLEADO")
            Me.columnMASA_SALARIAL_TOTAL = MyBase.Columns("MASA_SALARIAL_TOTAL")
            Me.columnMASA_SALARIAL_REMUNERATIVA = MyBase.Columns("MASA_SALARIAL_REMUNERATIVA")
            Me.columnMASA_SALARIAL_NO_REMUNERATIVA = MyBase.Columns("MASA_SALARIAL_NO_REMUNERATIVA")
            Me.columnALICUOTA_APORTES = MyBase.Columns("ALICUOTA_APORTES")
            Me.columnALICUOTA_CONTRIBUCIONES = MyBase.Columns("ALICUOTA_CONTRIBUCIONES")
            Me.columnDESCRIPCION_ERROR = MyBase.Columns("DESCRIPCION_ERROR")
        End Sub

        Private Sub InitClass()
            Me.columnVALIDO = New Global.System.Data.DataColumn("VALIDO", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnVALIDO)
            Me.columnLEGAJO = New Global.System.Data.DataColumn("LEGAJO", GetType(Long), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLEGAJO)
            Me.columnCUIL = New Global.System.Data.DataColumn("CUIL", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCUIL)
            Me.columnNOMBRE = New Global.System.Data.DataColumn("NOMBRE", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNOMBRE)
            Me.columnACTIVIDAD_EMPLEADO = New Global.System.Data.DataColumn("ACTIVIDAD_EMPLEADO", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnACTIVIDAD_EMPLEADO)
            Me.columnMASA_SALARIAL_TOTAL = New Global.System.Data.DataColumn("MASA_SALARIAL_TOTAL", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMASA_SALARIAL_TOTAL)
            Me.columnMASA_SALARIAL_REMUNERATIVA = New Global.System.Data.DataColumn("MASA_SALARIAL_REMUNERATIVA", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMASA_SALARIAL_REMUNERATIVA)
            Me.columnMASA_SALARIAL_NO_REMUNERATIVA = New Global.System.Data.DataColumn("MASA_SALARIAL_NO_REMUNERATIVA", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMASA_SALARIAL_NO_REMUNERATIVA)
            Me.columnALICUOTA_APORTES = New Global.System.Data.DataColumn("ALICUOTA_APORTES", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnALICUOTA_APORTES)
            Me.columnALICUOTA_CONTRIBUCIONES = New Global.System.Data.DataColumn("ALICUOTA_CONTRIBUCIONES", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnALICUOTA_CONTRIBUCIONES)
            Me.columnDESCRIPCION_ERROR = New Global.System.Data.DataColumn("DESCRIPCION_ERROR", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDESCRIPCION_ERROR)
        End Sub

        Public Function NewEXPORTADORow() As EXPORTADORow
            Return CType(Me.NewRow, EXPORTADORow)
        End Function

        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New EXPORTADORow(builder)
        End Function

        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(EXPORTADORow)
        End Function

        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            RaiseEvent EXPORTADORowChanged(Me, New EXPORTADORowChangeEvent(CType(e.Row, EXPORTADORow), e.Action))
        End Sub

        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent EXPORTADORowChanging(Me, New EXPORTADORowChangeEvent(CType(e.Row, EXPORTADORow), e.Action))
        End Sub

        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent EXPORTADORowDeleted(Me, New EXPORTADORowChangeEvent(CType(e.Row, EXPORTADORow), e.Action))
        End Sub

        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent EXPORTADORowDeleting(Me, New EXPORTADORowChangeEvent(CType(e.Row, EXPORTADORow), e.Action))
        End Sub

        Public Sub RemoveEXPORTADORow(ByVal row As EXPORTADORow)
            Me.Rows.Remove(row)
        End Sub

    End Class

    Partial Public Class EXPORTADORow
        Inherits Global.System.Data.DataRow

        Private tableEXPORTADO As EXPORTADODataTable

        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableEXPORTADO = CType(Me.Table, EXPORTADODataTable)
        End Sub

        Public Property VALIDO() As Boolean
            Get
                Return CType(Me(Me.tableEXPORTADO.VALIDOColumn), Boolean)
            End Get
            Set
                Me(Me.tableEXPORTADO.VALIDOColumn) = value
            End Set
        End Property

        Public Property LEGAJO() As Long
            Get
                Return CType(Me(Me.tableEXPORTADO.LEGAJOColumn), Long)
            End Get
            Set
                Me(Me.tableEXPORTADO.LEGAJOColumn) = value
            End Set
        End Property

        Public Property CUIL() As String
            Get
                Return CType(Me(Me.tableEXPORTADO.CUILColumn), String)
            End Get
            Set
                Me(Me.tableEXPORTADO.CUILColumn) = value
            End Set
        End Property

        Public Property NOMBRE() As String
            Get
                Return CType(Me(Me.tableEXPORTADO.NOMBREColumn), String)
            End Get
            Set
                Me(Me.tableEXPORTADO.NOMBREColumn) = value
            End Set
        End Property

        Public Property ACTIVIDAD_EMPLEADO() As String
            Get
                Return CType(Me(Me.tableEXPORTADO.ACTIVIDAD_EMPLEADOColumn), String)
            End Get
            Set
                Me(Me.tableEXPORTADO.ACTIVIDAD_EMPLEADOColumn) = value
            End Set
        End Property

        Public Property MASA_SALARIAL_TOTAL() As Decimal
            Get
                Return CType(Me(Me.tableEXPORTADO.MASA_SALARIAL_TOTALColumn), Decimal)
            End Get
            Set
                Me(Me.tableEXPORTADO.MASA_SALARIAL_TOTALColumn) = value
            End Set
        End Property

        Public Property MASA_SALARIAL_REMUNERATIVA() As Decimal
            Get
                Return CType(Me(Me.tableEXPORTADO.MASA_SALARIAL_REMUNERATIVAColumn), Decimal)
            End Get
            Set
                Me(Me.tableEXPORTADO.MASA_SALARIAL_REMUNERATIVAColumn) = value
            End Set
        End Property

        Public Property MASA_SALARIAL_NO_REMUNERATIVA() As Decimal
            Get
                Return CType(Me(Me.tableEXPORTADO.MASA_SALARIAL_NO_REMUNERATIVAColumn), Decimal)
            End Get
            Set
                Me(Me.tableEXPORTADO.MASA_SALARIAL_NO_REMUNERATIVAColumn) = value
            End Set
        End Property

        Public Property ALICUOTA_APORTES() As Decimal
            Get
                Return CType(Me(Me.tableEXPORTADO.ALICUOTA_APORTESColumn), Decimal)
            End Get
            Set
                Me(Me.tableEXPORTADO.ALICUOTA_APORTESColumn) = value
            End Set
        End Property

        Public Property ALICUOTA_CONTRIBUCIONES() As Decimal
            Get
                Return CType(Me(Me.tableEXPORTADO.ALICUOTA_CONTRIBUCIONESColumn), Decimal)
            End Get
            Set
                Me(Me.tableEXPORTADO.ALICUOTA_CONTRIBUCIONESColumn) = value
            End Set
        End Property

        Public Property DESCRIPCION_ERROR() As String
            Get
                Return CType(Me(Me.tableEXPORTADO.DESCRIPCION_ERRORColumn), String)
            End Get
            Set
                Me(Me.tableEXPORTADO.DESCRIPCION_ERRORColumn) = value
            End Set
        End Property

    End Class

    Public Class EXPORTADORowChangeEvent
        Inherits Global.System.EventArgs

        Private eventRow As EXPORTADORow

        Private eventAction As Global.System.Data.DataRowAction

        Public Sub New(ByVal row As EXPORTADORow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        Public ReadOnly Property Row() As EXPORTADORow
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

    Public Delegate Sub EXPORTADORowChangeEventHandler(ByVal sender As Object, ByVal e As EXPORTADORowChangeEvent)

    Partial Public Class ERRORESDataTable
        Inherits Global.System.Data.TypedTableBase(Of ERRORESRow)

        Private columnVALIDO As Global.System.Data.DataColumn

        Private columnLEGAJO As Global.System.Data.DataColumn

        Private columnCUIL As Global.System.Data.DataColumn

        Private columnNOMBRE As Global.System.Data.DataColumn

        Private columnACTIVIDAD_EMPLEADO As Global.System.Data.DataColumn

        Private columnMASA_SALARIAL_TOTAL As Global.System.Data.DataColumn

        Private columnMASA_SALARIAL_REMUNERATIVA As Global.System.Data.DataColumn

        Private columnMASA_SALARIAL_NO_REMUNERATIVA As Global.System.Data.DataColumn

        Private columnALICUOTA_APORTES As Global.System.Data.DataColumn

        Private columnALICUOTA_CONTRIBUCIONES As Global.System.Data.DataColumn

        Private columnDESCRIPCION_ERROR As Global.System.Data.DataColumn

        Public Sub New()
            MyBase.New
            Me.TableName = "ERRORES"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub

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

        Public ReadOnly Property ACTIVIDAD_EMPLEADOColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnACTIVIDAD_EMPLEADO
            End Get
        End Property

        Public ReadOnly Property MASA_SALARIAL_TOTALColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMASA_SALARIAL_TOTAL
            End Get
        End Property

        Public ReadOnly Property MASA_SALARIAL_REMUNERATIVAColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMASA_SALARIAL_REMUNERATIVA
            End Get
        End Property

        Public ReadOnly Property MASA_SALARIAL_NO_REMUNERATIVAColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMASA_SALARIAL_NO_REMUNERATIVA
            End Get
        End Property

        Public ReadOnly Property ALICUOTA_APORTESColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnALICUOTA_APORTES
            End Get
        End Property

        Public ReadOnly Property ALICUOTA_CONTRIBUCIONESColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnALICUOTA_CONTRIBUCIONES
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
            Me.columnVALIDO = MyBase.Columns("VALIDO")
            Me.columnLEGAJO = MyBase.Columns("LEGAJO")
            Me.columnCUIL = MyBase.Columns("CUIL")
            Me.columnNOMBRE = MyBase.Columns("NOMBRE")
            Me.columnACTIVIDAD_EMPLEADO = MyBase.Columns("ACTIVIDAD_EMPLEADO")
            Me.columnMASA_SALARIAL_TOTAL = MyBase.Columns("MASA_SALARIAL_TOTAL")
            Me.columnMASA_SALARIAL_REMUNERATIVA = MyBase.Columns("MASA_SALARIAL_REMUNERATIVA")
            Me.columnMASA_SALARIAL_NO_REMUNERATIVA = MyBase.Columns("MASA_SALARIAL_NO_REMUNERATIVA")
            Me.columnALICUOTA_APORTES = MyBase.Columns("ALICUOTA_APORTES")
            Me.columnALICUOTA_CONTRIBUCIONES = MyBase.Columns("ALICUOTA_CONTRIBUCIONES")
            Me.columnDESCRIPCION_ERROR = MyBase.Columns("DESCRIPCION_ERROR")
        End Sub

        Private Sub InitClass()
            Me.columnVALIDO = New Global.System.Data.DataColumn("VALIDO", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnVALIDO)
            Me.columnLEGAJO = New Global.System.Data.DataColumn("LEGAJO", GetType(Long), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLEGAJO)
            Me.columnCUIL = New Global.System.Data.DataColumn("CUIL", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCUIL)
            Me.columnNOMBRE = New Global.System.Data.DataColumn("NOMBRE", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNOMBRE)
            Me.columnACTIVIDAD_EMPLEADO = New Global.System.Data.DataColumn("ACTIVIDAD_EMPLEADO", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnACTIVIDAD_EMPLEADO)
            Me.columnMASA_SALARIAL_TOTAL = New Global.System.Data.DataColumn("MASA_SALARIAL_TOTAL", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMASA_SALARIAL_TOTAL)
            Me.columnMASA_SALARIAL_REMUNERATIVA = New Global.System.Data.DataColumn("MASA_SALARIAL_REMUNERATIVA", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMASA_SALARIAL_REMUNERATIVA)
            Me.columnMASA_SALARIAL_NO_REMUNERATIVA = New Global.System.Data.DataColumn("MASA_SALARIAL_NO_REMUNERATIVA", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMASA_SALARIAL_NO_REMUNERATIVA)
            Me.columnALICUOTA_APORTES = New Global.System.Data.DataColumn("ALICUOTA_APORTES", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnALICUOTA_APORTES)
            Me.columnALICUOTA_CONTRIBUCIONES = New Global.System.Data.DataColumn("ALICUOTA_CONTRIBUCIONES", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnALICUOTA_CONTRIBUCIONES)
            Me.columnDESCRIPCION_ERROR = New Global.System.Data.DataColumn("DESCRIPCION_ERROR", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDESCRIPCION_ERROR)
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

        Public Property VALIDO() As Boolean
            Get
                Return CType(Me(Me.tableERRORES.VALIDOColumn), Boolean)
            End Get
            Set
                Me(Me.tableERRORES.VALIDOColumn) = value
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

        Public Property CUIL() As String
            Get
                Return CType(Me(Me.tableERRORES.CUILColumn), String)
            End Get
            Set
                Me(Me.tableERRORES.CUILColumn) = value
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

        Public Property ACTIVIDAD_EMPLEADO() As String
            Get
                Return CType(Me(Me.tableERRORES.ACTIVIDAD_EMPLEADOColumn), String)
            End Get
            Set
                Me(Me.tableERRORES.ACTIVIDAD_EMPLEADOColumn) = value
            End Set
        End Property

        Public Property MASA_SALARIAL_TOTAL() As Decimal
            Get
                Return CType(Me(Me.tableERRORES.MASA_SALARIAL_TOTALColumn), Decimal)
            End Get
            Set
                Me(Me.tableERRORES.MASA_SALARIAL_TOTALColumn) = value
            End Set
        End Property

        Public Property MASA_SALARIAL_REMUNERATIVA() As Decimal
            Get
                Return CType(Me(Me.tableERRORES.MASA_SALARIAL_REMUNERATIVAColumn), Decimal)
            End Get
            Set
                Me(Me.tableERRORES.MASA_SALARIAL_REMUNERATIVAColumn) = value
            End Set
        End Property

        Public Property MASA_SALARIAL_NO_REMUNERATIVA() As Decimal
            Get
                Return CType(Me(Me.tableERRORES.MASA_SALARIAL_NO_REMUNERATIVAColumn), Decimal)
            End Get
            Set
                Me(Me.tableERRORES.MASA_SALARIAL_NO_REMUNERATIVAColumn) = value
            End Set
        End Property

        Public Property ALICUOTA_APORTES() As Decimal
            Get
                Return CType(Me(Me.tableERRORES.ALICUOTA_APORTESColumn), Decimal)
            End Get
            Set
                Me(Me.tableERRORES.ALICUOTA_APORTESColumn) = value
            End Set
        End Property

        Public Property ALICUOTA_CONTRIBUCIONES() As Decimal
            Get
                Return CType(Me(Me.tableERRORES.ALICUOTA_CONTRIBUCIONESColumn), Decimal)
            End Get
            Set
                Me(Me.tableERRORES.ALICUOTA_CONTRIBUCIONESColumn) = value
            End Set
        End Property

        Public Property DESCRIPCION_ERROR() As String
            Get
                Return CType(Me(Me.tableERRORES.DESCRIPCION_ERRORColumn), String)
            End Get
            Set
                Me(Me.tableERRORES.DESCRIPCION_ERRORColumn) = value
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
