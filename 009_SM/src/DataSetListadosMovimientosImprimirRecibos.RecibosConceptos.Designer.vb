Partial Friend Class DataSetListadosMovimientosImprimirRecibos
    Inherits Global.System.Data.DataSet
    
    Partial Public Class LIQUIDACIONES_RECIBOS_CONCEPTOSDataTable
        Inherits Global.System.Data.TypedTableBase(Of LIQUIDACIONES_RECIBOS_CONCEPTOSRow)
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public ReadOnly Property PRORRATEAR_GANANCIASColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPRORRATEAR_GANANCIAS
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public ReadOnly Property CALCULO_ACTIVOColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCALCULO_ACTIVO
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public ReadOnly Property CALCULO_MONTOColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCALCULO_MONTO
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public ReadOnly Property CALCULO_IMPORTEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCALCULO_IMPORTE
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public ReadOnly Property CALCULO_PORCENTAJEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCALCULO_PORCENTAJE
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public ReadOnly Property CALCULO_PRECIOColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCALCULO_PRECIO
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public ReadOnly Property CALCULO_CANTIDADColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCALCULO_CANTIDAD
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public ReadOnly Property CALCULO_VALIDOColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCALCULO_VALIDO
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0"),  _
         Global.System.ComponentModel.Browsable(false)>  _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Default ReadOnly Property Item(ByVal index As Integer) As LIQUIDACIONES_RECIBOS_CONCEPTOSRow
            Get
                Return CType(Me.Rows(index),LIQUIDACIONES_RECIBOS_CONCEPTOSRow)
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Overloads Sub AddLIQUIDACIONES_RECIBOS_CONCEPTOSRow(ByVal row As LIQUIDACIONES_RECIBOS_CONCEPTOSRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Overloads Function AddLIQUIDACIONES_RECIBOS_CONCEPTOSRow(ByVal ANIO As Short, ByVal MES As Short, ByVal LIQUIDACION As Short, ByVal LEGAJO As Long, ByVal CODIGO As Integer, ByVal DESCRIPCION As String, ByVal TIPO As Byte, ByVal IMPORTE As Double, ByVal PORCENTAJE As Double, ByVal PRECIO As Double, ByVal CANTIDAD As Double, ByVal MONTO As Double, ByVal PRINT_PORCENTAJE As Boolean, ByVal PRINT_PRECIO As Boolean, ByVal PRINT_CANTIDAD As Boolean, ByVal TIPO_GANANCIAS As Byte, ByVal PRORRATEAR_GANANCIAS As Boolean, ByVal CALCULO_ACTIVO As Byte, ByVal CALCULO_MONTO As Byte, ByVal CALCULO_IMPORTE As Byte, ByVal CALCULO_PORCENTAJE As Byte, ByVal CALCULO_PRECIO As Byte, ByVal CALCULO_CANTIDAD As Byte, ByVal CALCULO_VALIDO As Byte) As LIQUIDACIONES_RECIBOS_CONCEPTOSRow
            Dim rowLIQUIDACIONES_RECIBOS_CONCEPTOSRow As LIQUIDACIONES_RECIBOS_CONCEPTOSRow = CType(Me.NewRow,LIQUIDACIONES_RECIBOS_CONCEPTOSRow)
            Dim columnValuesArray() As Object = New Object() {ANIO, MES, LIQUIDACION, LEGAJO, CODIGO, DESCRIPCION, TIPO, IMPORTE, PORCENTAJE, PRECIO, CANTIDAD, MONTO, PRINT_PORCENTAJE, PRINT_PRECIO, PRINT_CANTIDAD, TIPO_GANANCIAS, PRORRATEAR_GANANCIAS, CALCULO_ACTIVO, CALCULO_MONTO, CALCULO_IMPORTE, CALCULO_PORCENTAJE, CALCULO_PRECIO, CALCULO_CANTIDAD, CALCULO_VALIDO}
            rowLIQUIDACIONES_RECIBOS_CONCEPTOSRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowLIQUIDACIONES_RECIBOS_CONCEPTOSRow)
            Return rowLIQUIDACIONES_RECIBOS_CONCEPTOSRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Function FindByANIOMESLIQUIDACIONLEGAJOCODIGO(ByVal ANIO As Short, ByVal MES As Short, ByVal LIQUIDACION As Short, ByVal LEGAJO As Long, ByVal CODIGO As Integer) As LIQUIDACIONES_RECIBOS_CONCEPTOSRow
            Return CType(Me.Rows.Find(New Object() {ANIO, MES, LIQUIDACION, LEGAJO, CODIGO}),LIQUIDACIONES_RECIBOS_CONCEPTOSRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As LIQUIDACIONES_RECIBOS_CONCEPTOSDataTable = CType(MyBase.Clone,LIQUIDACIONES_RECIBOS_CONCEPTOSDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New LIQUIDACIONES_RECIBOS_CONCEPTOSDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Friend Sub InitVars()
            Me.columnANIO = MyBase.Columns("ANIO")
            Me.columnMES = MyBase.Columns("MES")
            Me.columnLIQUIDACION = MyBase.Columns("LIQUIDACION")
            Me.columnLEGAJO = MyBase.Columns("LEGAJO")
            Me.columnCODIGO = MyBase.Columns("CODIGO")
            Me.columnDESCRIPCION = MyBase.Columns("DESCRIPCION")
            Me.columnTIPO = MyBase.Columns("TIPO")
            Me.columnIMPORTE = MyBase.Columns("IMPORTE")
            Me.columnPORCENTAJE = MyBase.Columns("PORCENTAJE")
            Me.columnPRECIO = MyBase.Columns("PRECIO")
            Me.columnCANTIDAD = MyBase.Columns("CANTIDAD")
            Me.columnMONTO = MyBase.Columns("MONTO")
            Me.columnPRINT_PORCENTAJE = MyBase.Columns("PRINT_PORCENTAJE")
            Me.columnPRINT_PRECIO = MyBase.Columns("PRINT_PRECIO")
            Me.columnPRINT_CANTIDAD = MyBase.Columns("PRINT_CANTIDAD")
            Me.columnTIPO_GANANCIAS = MyBase.Columns("TIPO_GANANCIAS")
            Me.columnPRORRATEAR_GANANCIAS = MyBase.Columns("PRORRATEAR_GANANCIAS")
            Me.columnCALCULO_ACTIVO = MyBase.Columns("CALCULO_ACTIVO")
            Me.columnCALCULO_MONTO = MyBase.Columns("CALCULO_MONTO")
            Me.columnCALCULO_IMPORTE = MyBase.Columns("CALCULO_IMPORTE")
            Me.columnCALCULO_PORCENTAJE = MyBase.Columns("CALCULO_PORCENTAJE")
            Me.columnCALCULO_PRECIO = MyBase.Columns("CALCULO_PRECIO")
            Me.columnCALCULO_CANTIDAD = MyBase.Columns("CALCULO_CANTIDAD")
            Me.columnCALCULO_VALIDO = MyBase.Columns("CALCULO_VALIDO")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Private Sub InitClass()
            Me.columnANIO = New Global.System.Data.DataColumn("ANIO", GetType(Short), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnANIO)
            Me.columnMES = New Global.System.Data.DataColumn("MES", GetType(Short), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMES)
            Me.columnLIQUIDACION = New Global.System.Data.DataColumn("LIQUIDACION", GetType(Short), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLIQUIDACION)
            Me.columnLEGAJO = New Global.System.Data.DataColumn("LEGAJO", GetType(Long), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLEGAJO)
            Me.columnCODIGO = New Global.System.Data.DataColumn("CODIGO", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCODIGO)
            Me.columnDESCRIPCION = New Global.System.Data.DataColumn("DESCRIPCION", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDESCRIPCION)
            Me.columnTIPO = New Global.System.Data.DataColumn("TIPO", GetType(Byte), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTIPO)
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
            Me.columnPRINT_PORCENTAJE = New Global.System.Data.DataColumn("PRINT_PORCENTAJE", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPRINT_PORCENTAJE)
            Me.columnPRINT_PRECIO = New Global.System.Data.DataColumn("PRINT_PRECIO", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPRINT_PRECIO)
            Me.columnPRINT_CANTIDAD = New Global.System.Data.DataColumn("PRINT_CANTIDAD", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPRINT_CANTIDAD)
            Me.columnTIPO_GANANCIAS = New Global.System.Data.DataColumn("TIPO_GANANCIAS", GetType(Byte), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTIPO_GANANCIAS)
            Me.columnPRORRATEAR_GANANCIAS = New Global.System.Data.DataColumn("PRORRATEAR_GANANCIAS", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPRORRATEAR_GANANCIAS)
            Me.columnCALCULO_ACTIVO = New Global.System.Data.DataColumn("CALCULO_ACTIVO", GetType(Byte), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCALCULO_ACTIVO)
            Me.columnCALCULO_MONTO = New Global.System.Data.DataColumn("CALCULO_MONTO", GetType(Byte), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCALCULO_MONTO)
            Me.columnCALCULO_IMPORTE = New Global.System.Data.DataColumn("CALCULO_IMPORTE", GetType(Byte), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCALCULO_IMPORTE)
            Me.columnCALCULO_PORCENTAJE = New Global.System.Data.DataColumn("CALCULO_PORCENTAJE", GetType(Byte), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCALCULO_PORCENTAJE)
            Me.columnCALCULO_PRECIO = New Global.System.Data.DataColumn("CALCULO_PRECIO", GetType(Byte), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCALCULO_PRECIO)
            Me.columnCALCULO_CANTIDAD = New Global.System.Data.DataColumn("CALCULO_CANTIDAD", GetType(Byte), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCALCULO_CANTIDAD)
            Me.columnCALCULO_VALIDO = New Global.System.Data.DataColumn("CALCULO_VALIDO", GetType(Byte), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCALCULO_VALIDO)
            Me.Constraints.Add(New Global.System.Data.UniqueConstraint("Constraint1", New Global.System.Data.DataColumn() {Me.columnANIO, Me.columnMES, Me.columnLIQUIDACION, Me.columnLEGAJO, Me.columnCODIGO}, true))
            Me.columnANIO.AllowDBNull = false
            Me.columnMES.AllowDBNull = false
            Me.columnLIQUIDACION.AllowDBNull = false
            Me.columnLEGAJO.AllowDBNull = false
            Me.columnCODIGO.AllowDBNull = false
            Me.columnDESCRIPCION.AllowDBNull = false
            Me.columnDESCRIPCION.MaxLength = 40
            Me.columnTIPO.AllowDBNull = false
            Me.columnIMPORTE.AllowDBNull = false
            Me.columnPORCENTAJE.AllowDBNull = false
            Me.columnPRECIO.AllowDBNull = false
            Me.columnCANTIDAD.AllowDBNull = false
            Me.columnMONTO.AllowDBNull = false
            Me.columnPRINT_PORCENTAJE.AllowDBNull = false
            Me.columnPRINT_PRECIO.AllowDBNull = false
            Me.columnPRINT_CANTIDAD.AllowDBNull = false
            Me.columnTIPO_GANANCIAS.AllowDBNull = false
            Me.columnPRORRATEAR_GANANCIAS.AllowDBNull = false
            Me.columnCALCULO_ACTIVO.AllowDBNull = false
            Me.columnCALCULO_MONTO.AllowDBNull = false
            Me.columnCALCULO_IMPORTE.AllowDBNull = false
            Me.columnCALCULO_PORCENTAJE.AllowDBNull = false
            Me.columnCALCULO_PRECIO.AllowDBNull = false
            Me.columnCALCULO_CANTIDAD.AllowDBNull = false
            Me.columnCALCULO_VALIDO.AllowDBNull = false
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Function NewLIQUIDACIONES_RECIBOS_CONCEPTOSRow() As LIQUIDACIONES_RECIBOS_CONCEPTOSRow
            Return CType(Me.NewRow,LIQUIDACIONES_RECIBOS_CONCEPTOSRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New LIQUIDACIONES_RECIBOS_CONCEPTOSRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(LIQUIDACIONES_RECIBOS_CONCEPTOSRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.LIQUIDACIONES_RECIBOS_CONCEPTOSRowChangedEvent) Is Nothing) Then
                RaiseEvent LIQUIDACIONES_RECIBOS_CONCEPTOSRowChanged(Me, New LIQUIDACIONES_RECIBOS_CONCEPTOSRowChangeEvent(CType(e.Row,LIQUIDACIONES_RECIBOS_CONCEPTOSRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.LIQUIDACIONES_RECIBOS_CONCEPTOSRowChangingEvent) Is Nothing) Then
                RaiseEvent LIQUIDACIONES_RECIBOS_CONCEPTOSRowChanging(Me, New LIQUIDACIONES_RECIBOS_CONCEPTOSRowChangeEvent(CType(e.Row,LIQUIDACIONES_RECIBOS_CONCEPTOSRow), e.Action))
            End If
        End Sub
        
    End Class
    
End Class
