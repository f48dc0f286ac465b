Option Strict Off
Option Explicit On

Partial Class DataSetListadosMovimientosImprimirRecibos
    Inherits Global.System.Data.DataSet
    
    Partial Public Class CONCEPTOSDataTable
        Inherits Global.System.Data.TypedTableBase(Of CONCEPTOSRow)
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Event CONCEPTOSRowDeleting As CONCEPTOSRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Event CONCEPTOSRowDeleted As CONCEPTOSRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Overloads Sub AddCONCEPTOSRow(ByVal row As CONCEPTOSRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Overloads Function AddCONCEPTOSRow( _
                    ByVal parentLIQUIDACIONES_RECIBOS_CONCEPTOSRowByLIQUIDACIONES_RECIBOS_CONCEPTOS_CONCEPTOS As LIQUIDACIONES_RECIBOS_CONCEPTOSRow,  _
                    ByVal DESCRIPCION As String,  _
                    ByVal FORMULA_MONTO As String,  _
                    ByVal FORMULA_VALIDO As String,  _
                    ByVal MENSAJE_VALIDO As String,  _
                    ByVal FORMULA_IMPORTE As String,  _
                    ByVal FORMULA_PORCENTAJE As String,  _
                    ByVal FORMULA_PRECIO As String,  _
                    ByVal FORMULA_CANTIDAD As String,  _
                    ByVal FORMULA_INCLUIR As String,  _
                    ByVal TIPO As Byte,  _
                    ByVal SAC As Boolean,  _
                    ByVal REDONDEAR_MONTO As Boolean,  _
                    ByVal DESDE As String,  _
                    ByVal HASTA As String,  _
                    ByVal PRINT_CANTIDAD As Boolean,  _
                    ByVal PRINT_PORCENTAJE As Boolean,  _
                    ByVal PRINT_PRECIO As Boolean,  _
                    ByVal RESOLUCION As String,  _
                    ByVal COMENTARIOS As String,  _
                    ByVal TIPO_DEJOS As Byte,  _
                    ByVal TIPO_SICOSS As Short,  _
                    ByVal SICOSS_TIPOREMT As Boolean,  _
                    ByVal SICOSS_TIPOREM1 As Boolean,  _
                    ByVal SICOSS_TIPOREM2 As Boolean,  _
                    ByVal SICOSS_TIPOREM3 As Boolean,  _
                    ByVal SICOSS_TIPOREM4 As Boolean,  _
                    ByVal SICOSS_TIPOREM5 As Boolean,  _
                    ByVal SICOSS_TIPOREM6 As Boolean,  _
                    ByVal SICOSS_TIPOREM7 As Boolean,  _
                    ByVal SICOSS_TIPOREM8 As Boolean,  _
                    ByVal SICOSS_TIPOREM9 As Boolean,  _
                    ByVal TIPO_GANANCIAS As Byte,  _
                    ByVal PRORRATEAR_GANANCIAS As Boolean,  _
                    ByVal F_ALTA As Date,  _
                    ByVal F_MODI As Date,  _
                    ByVal USUARIO As String,  _
                    ByVal CODIGO_CUENTA As Integer,  _
                    ByVal SICOSS_TIPOREM11 As Boolean,  _
                    ByVal NOMBRE_JUDICIAL As String,  _
                    ByVal CUENTA_JUDICIAL As String,  _
                    ByVal CBU_JUDICIAL As String,  _
                    ByVal TIPO_CONCEPTO_TC As Byte) As CONCEPTOSRow
            Dim rowCONCEPTOSRow As CONCEPTOSRow = CType(Me.NewRow,CONCEPTOSRow)
            Dim columnValuesArray() As Object = New Object() {Nothing, DESCRIPCION, FORMULA_MONTO, FORMULA_VALIDO, MENSAJE_VALIDO, FORMULA_IMPORTE, FORMULA_PORCENTAJE, FORMULA_PRECIO, FORMULA_CANTIDAD, FORMULA_INCLUIR, TIPO, SAC, REDONDEAR_MONTO, DESDE, HASTA, PRINT_CANTIDAD, PRINT_PORCENTAJE, PRINT_PRECIO, RESOLUCION, COMENTARIOS, TIPO_DEJOS, TIPO_SICOSS, SICOSS_TIPOREMT, SICOSS_TIPOREM1, SICOSS_TIPOREM2, SICOSS_TIPOREM3, SICOSS_TIPOREM4, SICOSS_TIPOREM5, SICOSS_TIPOREM6, SICOSS_TIPOREM7, SICOSS_TIPOREM8, SICOSS_TIPOREM9, TIPO_GANANCIAS, PRORRATEAR_GANANCIAS, F_ALTA, F_MODI, USUARIO, CODIGO_CUENTA, SICOSS_TIPOREM11, NOMBRE_JUDICIAL, CUENTA_JUDICIAL, CBU_JUDICIAL, TIPO_CONCEPTO_TC}
            If (Not (parentLIQUIDACIONES_RECIBOS_CONCEPTOSRowByLIQUIDACIONES_RECIBOS_CONCEPTOS_CONCEPTOS) Is Nothing) Then
                columnValuesArray(0) = parentLIQUIDACIONES_RECIBOS_CONCEPTOSRowByLIQUIDACIONES_RECIBOS_CONCEPTOS_CONCEPTOS(4)
            End If
            rowCONCEPTOSRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowCONCEPTOSRow)
            Return rowCONCEPTOSRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Function FindByCODIGO(ByVal CODIGO As Integer) As CONCEPTOSRow
            Return CType(Me.Rows.Find(New Object() {CODIGO}),CONCEPTOSRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As CONCEPTOSDataTable = CType(MyBase.Clone,CONCEPTOSDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New CONCEPTOSDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Friend Sub InitVars()
            Me.columnCODIGO = MyBase.Columns("CODIGO")
            Me.columnDESCRIPCION = MyBase.Columns("DESCRIPCION")
            Me.columnFORMULA_MONTO = MyBase.Columns("FORMULA_MONTO")
            Me.columnFORMULA_VALIDO = MyBase.Columns("FORMULA_VALIDO")
            Me.columnMENSAJE_VALIDO = MyBase.Columns("MENSAJE_VALIDO")
            Me.columnFORMULA_IMPORTE = MyBase.Columns("FORMULA_IMPORTE")
            Me.columnFORMULA_PORCENTAJE = MyBase.Columns("FORMULA_PORCENTAJE")
            Me.columnFORMULA_PRECIO = MyBase.Columns("FORMULA_PRECIO")
            Me.columnFORMULA_CANTIDAD = MyBase.Columns("FORMULA_CANTIDAD")
            Me.columnFORMULA_INCLUIR = MyBase.Columns("FORMULA_INCLUIR")
            Me.columnTIPO = MyBase.Columns("TIPO")
            Me.columnSAC = MyBase.Columns("SAC")
            Me.columnREDONDEAR_MONTO = MyBase.Columns("REDONDEAR_MONTO")
            Me.columnDESDE = MyBase.Columns("DESDE")
            Me.columnHASTA = MyBase.Columns("HASTA")
            Me.columnPRINT_CANTIDAD = MyBase.Columns("PRINT_CANTIDAD")
            Me.columnPRINT_PORCENTAJE = MyBase.Columns("PRINT_PORCENTAJE")
            Me.columnPRINT_PRECIO = MyBase.Columns("PRINT_PRECIO")
            Me.columnRESOLUCION = MyBase.Columns("RESOLUCION")
            Me.columnCOMENTARIOS = MyBase.Columns("COMENTARIOS")
            Me.columnTIPO_DEJOS = MyBase.Columns("TIPO_DEJOS")
            Me.columnTIPO_SICOSS = MyBase.Columns("TIPO_SICOSS")
            Me.columnSICOSS_TIPOREMT = MyBase.Columns("SICOSS_TIPOREMT")
            Me.columnSICOSS_TIPOREM1 = MyBase.Columns("SICOSS_TIPOREM1")
            Me.columnSICOSS_TIPOREM2 = MyBase.Columns("SICOSS_TIPOREM2")
            Me.columnSICOSS_TIPOREM3 = MyBase.Columns("SICOSS_TIPOREM3")
            Me.columnSICOSS_TIPOREM4 = MyBase.Columns("SICOSS_TIPOREM4")
            Me.columnSICOSS_TIPOREM5 = MyBase.Columns("SICOSS_TIPOREM5")
            Me.columnSICOSS_TIPOREM6 = MyBase.Columns("SICOSS_TIPOREM6")
            Me.columnSICOSS_TIPOREM7 = MyBase.Columns("SICOSS_TIPOREM7")
            Me.columnSICOSS_TIPOREM8 = MyBase.Columns("SICOSS_TIPOREM8")
            Me.columnSICOSS_TIPOREM9 = MyBase.Columns("SICOSS_TIPOREM9")
            Me.columnTIPO_GANANCIAS = MyBase.Columns("TIPO_GANANCIAS")
            Me.columnPRORRATEAR_GANANCIAS = MyBase.Columns("PRORRATEAR_GANANCIAS")
            Me.columnF_ALTA = MyBase.Columns("F_ALTA")
            Me.columnF_MODI = MyBase.Columns("F_MODI")
            Me.columnUSUARIO = MyBase.Columns("USUARIO")
            Me.columnCODIGO_CUENTA = MyBase.Columns("CODIGO_CUENTA")
            Me.columnSICOSS_TIPOREM11 = MyBase.Columns("SICOSS_TIPOREM11")
            Me.columnNOMBRE_JUDICIAL = MyBase.Columns("NOMBRE_JUDICIAL")
            Me.columnCUENTA_JUDICIAL = MyBase.Columns("CUENTA_JUDICIAL")
            Me.columnCBU_JUDICIAL = MyBase.Columns("CBU_JUDICIAL")
            Me.columnTIPO_CONCEPTO_TC = MyBase.Columns("TIPO_CONCEPTO_TC")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Private Sub InitClass()
            Me.columnCODIGO = New Global.System.Data.DataColumn("CODIGO", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCODIGO)
            Me.columnDESCRIPCION = New Global.System.Data.DataColumn("DESCRIPCION", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDESCRIPCION)
            Me.columnFORMULA_MONTO = New Global.System.Data.DataColumn("FORMULA_MONTO", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFORMULA_MONTO)
            Me.columnFORMULA_VALIDO = New Global.System.Data.DataColumn("FORMULA_VALIDO", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFORMULA_VALIDO)
            Me.columnMENSAJE_VALIDO = New Global.System.Data.DataColumn("MENSAJE_VALIDO", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMENSAJE_VALIDO)
            Me.columnFORMULA_IMPORTE = New Global.System.Data.DataColumn("FORMULA_IMPORTE", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFORMULA_IMPORTE)
            Me.columnFORMULA_PORCENTAJE = New Global.System.Data.DataColumn("FORMULA_PORCENTAJE", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFORMULA_PORCENTAJE)
            Me.columnFORMULA_PRECIO = New Global.System.Data.DataColumn("FORMULA_PRECIO", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFORMULA_PRECIO)
            Me.columnFORMULA_CANTIDAD = New Global.System.Data.DataColumn("FORMULA_CANTIDAD", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFORMULA_CANTIDAD)
            Me.columnFORMULA_INCLUIR = New Global.System.Data.DataColumn("FORMULA_INCLUIR", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFORMULA_INCLUIR)
            Me.columnTIPO = New Global.System.Data.DataColumn("TIPO", GetType(Byte), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTIPO)
            Me.columnSAC = New Global.System.Data.DataColumn("SAC", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSAC)
            Me.columnREDONDEAR_MONTO = New Global.System.Data.DataColumn("REDONDEAR_MONTO", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnREDONDEAR_MONTO)
            Me.columnDESDE = New Global.System.Data.DataColumn("DESDE", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDESDE)
            Me.columnHASTA = New Global.System.Data.DataColumn("HASTA", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnHASTA)
            Me.columnPRINT_CANTIDAD = New Global.System.Data.DataColumn("PRINT_CANTIDAD", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPRINT_CANTIDAD)
            Me.columnPRINT_PORCENTAJE = New Global.System.Data.DataColumn("PRINT_PORCENTAJE", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPRINT_PORCENTAJE)
            Me.columnPRINT_PRECIO = New Global.System.Data.DataColumn("PRINT_PRECIO", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPRINT_PRECIO)
            Me.columnRESOLUCION = New Global.System.Data.DataColumn("RESOLUCION", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRESOLUCION)
            Me.columnCOMENTARIOS = New Global.System.Data.DataColumn("COMENTARIOS", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCOMENTARIOS)
            Me.columnTIPO_DEJOS = New Global.System.Data.DataColumn("TIPO_DEJOS", GetType(Byte), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTIPO_DEJOS)
            Me.columnTIPO_SICOSS = New Global.System.Data.DataColumn("TIPO_SICOSS", GetType(Short), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTIPO_SICOSS)
            Me.columnSICOSS_TIPOREMT = New Global.System.Data.DataColumn("SICOSS_TIPOREMT", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSICOSS_TIPOREMT)
            Me.columnSICOSS_TIPOREM1 = New Global.System.Data.DataColumn("SICOSS_TIPOREM1", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSICOSS_TIPOREM1)
            Me.columnSICOSS_TIPOREM2 = New Global.System.Data.DataColumn("SICOSS_TIPOREM2", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSICOSS_TIPOREM2)
            Me.columnSICOSS_TIPOREM3 = New Global.System.Data.DataColumn("SICOSS_TIPOREM3", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSICOSS_TIPOREM3)
            Me.columnSICOSS_TIPOREM4 = New Global.System.Data.DataColumn("SICOSS_TIPOREM4", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSICOSS_TIPOREM4)
            Me.columnSICOSS_TIPOREM5 = New Global.System.Data.DataColumn("SICOSS_TIPOREM5", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSICOSS_TIPOREM5)
            Me.columnSICOSS_TIPOREM6 = New Global.System.Data.DataColumn("SICOSS_TIPOREM6", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSICOSS_TIPOREM6)
            Me.columnSICOSS_TIPOREM7 = New Global.System.Data.DataColumn("SICOSS_TIPOREM7", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSICOSS_TIPOREM7)
            Me.columnSICOSS_TIPOREM8 = New Global.System.Data.DataColumn("SICOSS_TIPOREM8", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSICOSS_TIPOREM8)
            Me.columnSICOSS_TIPOREM9 = New Global.System.Data.DataColumn("SICOSS_TIPOREM9", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSICOSS_TIPOREM9)
            Me.columnTIPO_GANANCIAS = New Global.System.Data.DataColumn("TIPO_GANANCIAS", GetType(Byte), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTIPO_GANANCIAS)
            Me.columnPRORRATEAR_GANANCIAS = New Global.System.Data.DataColumn("PRORRATEAR_GANANCIAS", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPRORRATEAR_GANANCIAS)
            Me.columnF_ALTA = New Global.System.Data.DataColumn("F_ALTA", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnF_ALTA)
            Me.columnF_MODI = New Global.System.Data.DataColumn("F_MODI", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnF_MODI)
            Me.columnUSUARIO = New Global.System.Data.DataColumn("USUARIO", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnUSUARIO)
            Me.columnCODIGO_CUENTA = New Global.System.Data.DataColumn("CODIGO_CUENTA", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCODIGO_CUENTA)
            Me.columnSICOSS_TIPOREM11 = New Global.System.Data.DataColumn("SICOSS_TIPOREM11", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSICOSS_TIPOREM11)
            Me.columnNOMBRE_JUDICIAL = New Global.System.Data.DataColumn("NOMBRE_JUDICIAL", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNOMBRE_JUDICIAL)
            Me.columnCUENTA_JUDICIAL = New Global.System.Data.DataColumn("CUENTA_JUDICIAL", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCUENTA_JUDICIAL)
            Me.columnCBU_JUDICIAL = New Global.System.Data.DataColumn("CBU_JUDICIAL", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCBU_JUDICIAL)
            Me.columnTIPO_CONCEPTO_TC = New Global.System.Data.DataColumn("TIPO_CONCEPTO_TC", GetType(Byte), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTIPO_CONCEPTO_TC)
            Me.Constraints.Add(New Global.System.Data.UniqueConstraint("Constraint1", New Global.System.Data.DataColumn() {Me.columnCODIGO}, true))
            Me.columnCODIGO.AllowDBNull = false
            Me.columnCODIGO.Unique = true
            Me.columnDESCRIPCION.AllowDBNull = false
            Me.columnDESCRIPCION.MaxLength = 40
            Me.columnFORMULA_MONTO.AllowDBNull = false
            Me.columnFORMULA_MONTO.MaxLength = 2147483647
            Me.columnFORMULA_VALIDO.AllowDBNull = false
            Me.columnFORMULA_VALIDO.MaxLength = 2147483647
            Me.columnMENSAJE_VALIDO.AllowDBNull = false
            Me.columnMENSAJE_VALIDO.MaxLength = 1024
            Me.columnFORMULA_IMPORTE.AllowDBNull = false
            Me.columnFORMULA_IMPORTE.MaxLength = 2147483647
            Me.columnFORMULA_PORCENTAJE.AllowDBNull = false
            Me.columnFORMULA_PORCENTAJE.MaxLength = 2147483647
            Me.columnFORMULA_PRECIO.AllowDBNull = false
            Me.columnFORMULA_PRECIO.MaxLength = 2147483647
            Me.columnFORMULA_CANTIDAD.AllowDBNull = false
            Me.columnFORMULA_CANTIDAD.MaxLength = 2147483647
            Me.columnFORMULA_INCLUIR.AllowDBNull = false
            Me.columnFORMULA_INCLUIR.MaxLength = 2147483647
            Me.columnTIPO.AllowDBNull = false
            Me.columnSAC.AllowDBNull = false
            Me.columnREDONDEAR_MONTO.AllowDBNull = false
            Me.columnDESDE.AllowDBNull = false
            Me.columnDESDE.MaxLength = 7
            Me.columnHASTA.AllowDBNull = false
            Me.columnHASTA.MaxLength = 7
            Me.columnPRINT_CANTIDAD.AllowDBNull = false
            Me.columnPRINT_PORCENTAJE.AllowDBNull = false
            Me.columnPRINT_PRECIO.AllowDBNull = false
            Me.columnRESOLUCION.AllowDBNull = false
            Me.columnRESOLUCION.MaxLength = 80
            Me.columnCOMENTARIOS.AllowDBNull = false
            Me.columnCOMENTARIOS.MaxLength = 2147483647
            Me.columnTIPO_DEJOS.AllowDBNull = false
            Me.columnTIPO_SICOSS.AllowDBNull = false
            Me.columnSICOSS_TIPOREMT.AllowDBNull = false
            Me.columnSICOSS_TIPOREM1.AllowDBNull = false
            Me.columnSICOSS_TIPOREM2.AllowDBNull = false
            Me.columnSICOSS_TIPOREM3.AllowDBNull = false
            Me.columnSICOSS_TIPOREM4.AllowDBNull = false
            Me.columnSICOSS_TIPOREM5.AllowDBNull = false
            Me.columnSICOSS_TIPOREM6.AllowDBNull = false
            Me.columnSICOSS_TIPOREM7.AllowDBNull = false
            Me.columnSICOSS_TIPOREM8.AllowDBNull = false
            Me.columnSICOSS_TIPOREM9.AllowDBNull = false
            Me.columnTIPO_GANANCIAS.AllowDBNull = false
            Me.columnPRORRATEAR_GANANCIAS.AllowDBNull = false
            Me.columnF_ALTA.AllowDBNull = false
            Me.columnUSUARIO.AllowDBNull = false
            Me.columnUSUARIO.MaxLength = 40
            Me.columnNOMBRE_JUDICIAL.MaxLength = 64
            Me.columnCUENTA_JUDICIAL.MaxLength = 15
            Me.columnCBU_JUDICIAL.MaxLength = 22
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Function NewCONCEPTOSRow() As CONCEPTOSRow
            Return CType(Me.NewRow,CONCEPTOSRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New CONCEPTOSRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(CONCEPTOSRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            RaiseEvent CONCEPTOSRowChanged(Me, New CONCEPTOSRowChangeEvent(CType(e.Row,CONCEPTOSRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent CONCEPTOSRowChanging(Me, New CONCEPTOSRowChangeEvent(CType(e.Row,CONCEPTOSRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent CONCEPTOSRowDeleted(Me, New CONCEPTOSRowChangeEvent(CType(e.Row,CONCEPTOSRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent CONCEPTOSRowDeleting(Me, New CONCEPTOSRowChangeEvent(CType(e.Row,CONCEPTOSRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Sub RemoveCONCEPTOSRow(ByVal row As CONCEPTOSRow)
            Me.Rows.Remove(row)
        End Sub
        
    End Class
    
End Class
