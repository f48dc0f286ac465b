Option Strict Off
Option Explicit On

Namespace DataSetListados_movimientos_libro_sueldos_liquidacionTableAdapters
    
    '''<summary>
    '''Represents the connection and commands used to retrieve data.
    '''</summary>
    <Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
     Global.System.ComponentModel.ToolboxItem(true),  _
     Global.System.ComponentModel.DataObjectAttribute(true),  _
     Global.System.ComponentModel.DesignerAttribute("Microsoft.VSDesigner.DataSource.Design.TableAdapterDesigner, Microsoft.VSDesigner"& _ 
        ", Version=10.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a"),  _
     Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter")>  _
    Public Class LIBRO_SUELDOSTableAdapter
        Inherits Global.System.ComponentModel.Component
        
        Private WithEvents _adapter As Global.System.Data.SqlClient.SqlDataAdapter
        
        Private _connection As Global.System.Data.SqlClient.SqlConnection
        
        Private _transaction As Global.System.Data.SqlClient.SqlTransaction
        
        Private _commandCollection() As Global.System.Data.SqlClient.SqlCommand
        
        Private _clearBeforeFill As Boolean
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Sub New()
            MyBase.New
            Me.ClearBeforeFill = true
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Protected Friend ReadOnly Property Adapter() As Global.System.Data.SqlClient.SqlDataAdapter
            Get
                If (Me._adapter Is Nothing) Then
                    Me.InitAdapter
                End If
                Return Me._adapter
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Friend Property Connection() As Global.System.Data.SqlClient.SqlConnection
            Get
                If (Me._connection Is Nothing) Then
                    Me.InitConnection
                End If
                Return Me._connection
            End Get
            Set
                Me._connection = value
                If (Not (Me.Adapter.InsertCommand) Is Nothing) Then
                    Me.Adapter.InsertCommand.Connection = value
                End If
                If (Not (Me.Adapter.DeleteCommand) Is Nothing) Then
                    Me.Adapter.DeleteCommand.Connection = value
                End If
                If (Not (Me.Adapter.UpdateCommand) Is Nothing) Then
                    Me.Adapter.UpdateCommand.Connection = value
                End If
                Dim i As Integer = 0
                Do While (i < Me.CommandCollection.Length)
                    If (Not (Me.CommandCollection(i)) Is Nothing) Then
                        CType(Me.CommandCollection(i),Global.System.Data.SqlClient.SqlCommand).Connection = value
                    End If
                    i = (i + 1)
                Loop
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Friend Property Transaction() As Global.System.Data.SqlClient.SqlTransaction
            Get
                Return Me._transaction
            End Get
            Set
                Me._transaction = value
                Dim i As Integer = 0
                Do While (i < Me.CommandCollection.Length)
                    Me.CommandCollection(i).Transaction = Me._transaction
                    i = (i + 1)
                Loop
                If ((Not (Me.Adapter) Is Nothing)  _
                            AndAlso (Not (Me.Adapter.DeleteCommand) Is Nothing)) Then
                    Me.Adapter.DeleteCommand.Transaction = Me._transaction
                End If
                If ((Not (Me.Adapter) Is Nothing)  _
                            AndAlso (Not (Me.Adapter.InsertCommand) Is Nothing)) Then
                    Me.Adapter.InsertCommand.Transaction = Me._transaction
                End If
                If ((Not (Me.Adapter) Is Nothing)  _
                            AndAlso (Not (Me.Adapter.UpdateCommand) Is Nothing)) Then
                    Me.Adapter.UpdateCommand.Transaction = Me._transaction
                End If
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Protected ReadOnly Property CommandCollection() As Global.System.Data.SqlClient.SqlCommand()
            Get
                If (Me._commandCollection Is Nothing) Then
                    Me.InitCommandCollection
                End If
                Return Me._commandCollection
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Public Property ClearBeforeFill() As Boolean
            Get
                Return Me._clearBeforeFill
            End Get
            Set
                Me._clearBeforeFill = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Private Sub InitAdapter()
            Me._adapter = New Global.System.Data.SqlClient.SqlDataAdapter
            Dim tableMapping As Global.System.Data.Common.DataTableMapping = New Global.System.Data.Common.DataTableMapping
            tableMapping.SourceTable = "Table"
            tableMapping.DataSetTable = "LIBRO_SUELDOS"
            tableMapping.ColumnMappings.Add("ANIO", "ANIO")
            tableMapping.ColumnMappings.Add("MES", "MES")
            tableMapping.ColumnMappings.Add("LIQUIDACION", "LIQUIDACION")
            tableMapping.ColumnMappings.Add("LEGAJO", "LEGAJO")
            tableMapping.ColumnMappings.Add("CODIGO", "CODIGO")
            tableMapping.ColumnMappings.Add("DESCRIPCION", "DESCRIPCION")
            tableMapping.ColumnMappings.Add("TIPO", "TIPO")
            tableMapping.ColumnMappings.Add("IMPORTE", "IMPORTE")
            tableMapping.ColumnMappings.Add("PORCENTAJE", "PORCENTAJE")
            tableMapping.ColumnMappings.Add("PRECIO", "PRECIO")
            tableMapping.ColumnMappings.Add("CANTIDAD", "CANTIDAD")
            tableMapping.ColumnMappings.Add("MONTO", "MONTO")
            tableMapping.ColumnMappings.Add("DESCRIPCION_LIQUIDACION", "DESCRIPCION_LIQUIDACION")
            tableMapping.ColumnMappings.Add("FECHA_LIQUIDACION", "FECHA_LIQUIDACION")
            tableMapping.ColumnMappings.Add("NOMBRE", "NOMBRE")
            tableMapping.ColumnMappings.Add("NUMERO_DOCUMENTO", "NUMERO_DOCUMENTO")
            tableMapping.ColumnMappings.Add("CUIL", "CUIL")
            tableMapping.ColumnMappings.Add("SEXO", "SEXO")
            tableMapping.ColumnMappings.Add("ESTADO_CIVIL", "ESTADO_CIVIL")
            tableMapping.ColumnMappings.Add("TITULO", "TITULO")
            tableMapping.ColumnMappings.Add("INGRESO", "INGRESO")
            tableMapping.ColumnMappings.Add("EGRESO", "EGRESO")
            tableMapping.ColumnMappings.Add("ANTIGUEDAD_RECONOCIDA", "ANTIGUEDAD_RECONOCIDA")
            tableMapping.ColumnMappings.Add("REMUNERATIVOS", "REMUNERATIVOS")
            tableMapping.ColumnMappings.Add("NO REMUNERATIVOS", "NO REMUNERATIVOS")
            tableMapping.ColumnMappings.Add("ASIGNACIONES FAMILIARES", "ASIGNACIONES FAMILIARES")
            tableMapping.ColumnMappings.Add("RETENCIONES", "RETENCIONES")
            tableMapping.ColumnMappings.Add("IMPORTE NETO", "IMPORTE NETO")
            tableMapping.ColumnMappings.Add("NACIMIENTO", "NACIMIENTO")
            Me._adapter.TableMappings.Add(tableMapping)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Private Sub InitConnection()
            Me._connection = New Global.System.Data.SqlClient.SqlConnection
            Me._connection.ConnectionString = "Data Source=SERVIDOR\SQLEXPRESS;Initial Catalog=SUELDOS_CLIENTE;Persist Securi"& _ 
                "ty Info=True;User ID=sa;Password=<PASSWORD>"
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Private Sub InitCommandCollection()
            Me._commandCollection = New Global.System.Data.SqlClient.SqlCommand(0) {}
            Me._commandCollection(0) = New Global.System.Data.SqlClient.SqlCommand
            Me._commandCollection(0).Connection = Me.Connection
            Me._commandCollection(0).CommandText = "SELECT        LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO, LIQUIDACIONES_RECIBOS_CONCE"& _ 
                "PTOS.MES, LIQUIDACIONES_RECIBOS_CONCEPTOS.LIQUIDACION, LIQUIDACIONES_RECIBOS_CONC"& _ 
                "EPTOS.LEGAJO, "&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"                         LIQUIDACIONES_RECIBOS_CONCEPTOS.CODIGO, LIQ"& _ 
                "UIDACIONES_RECIBOS_CONCEPTOS.DESCRIPCION, LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO, L"& _ 
                "IQUIDACIONES_RECIBOS_CONCEPTOS.IMPORTE, "&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"                         LIQUIDACIONES_RECIB"& _ 
                "OS_CONCEPTOS.PORCENTAJE, LIQUIDACIONES_RECIBOS_CONCEPTOS.PRECIO, LIQUIDACIONES_RE"& _ 
                "CIBOS_CONCEPTOS.CANTIDAD, LIQUIDACIONES_RECIBOS_CONCEPTOS.MONTO, "&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"              "& _ 
                "           LIQUIDACIONES.DESCRIPCION AS DESCRIPCION_LIQUIDACION, LIQUIDACIONES.FECHA_L"& _ 
                "IQUIDACION, LIQUIDACIONES_RECIBOS.NOMBRE, LIQUIDACIONES_RECIBOS.NUMERO_DOCUMENTO,"& _ 
                " "&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"                         LIQUIDACIONES_RECIBOS.CUIL, LIQUIDACIONES_RECIBOS.S"& _ 
                "EXO, LIQUIDACIONES_RECIBOS.ESTADO_CIVIL, LIQUIDACIONES_RECIBOS.TITULO, LIQUIDACION"& _ 
                "ES_RECIBOS.INGRESO, LIQUIDACIONES_RECIBOS.EGRESO, "&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"                         LIQUI"& _ 
                "DACIONES_RECIBOS.ANTIGUEDAD_ACUMULADA AS ANTIGUEDAD_RECONOCIDA, LEGAJOS.NACIMIENT"& _ 
                "O, CASE WHEN LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO = 1 OR"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"                         LIQ"& _ 
                "UIDACIONES_RECIBOS_CONCEPTOS.TIPO = 3 THEN LIQUIDACIONES_RECIBOS_CONCEPTOS.MONTO "& _ 
                "WHEN LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO = 2 THEN - LIQUIDACIONES_RECIBOS_CONCEP"& _ 
                "TOS.MONTO ELSE"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"                          0 END AS REMUNERATIVOS, CASE WHEN LIQUIDACIONES_RE"& _ 
                "CIBOS_CONCEPTOS.TIPO = 4 OR"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"                         LIQUIDACIONES_RECIBOS_CONCEPTOS"& _ 
                ".TIPO = 5 THEN LIQUIDACIONES_RECIBOS_CONCEPTOS.MONTO ELSE 0 END AS [NO REMUNERATI"& _ 
                "VOS], "&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"                         CASE WHEN LIQUIDACIONES_RECIBOS_CONCEPTOS.TIP"& _ 
                "O = 6 THEN LIQUIDACIONES_RECIBOS_CONCEPTOS.MONTO ELSE 0 END AS [ASIGNACIONES FAMI"& _ 
                "LIARES], "&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"                         CASE WHEN LIQUIDACIONES_RECIBOS_CONCEPTOS.TIP"& _ 
                "O = 7 THEN LIQUIDACIONES_RECIBOS_CONCEPTOS.MONTO ELSE 0 END AS RETENCIONES, "&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"                         "& _ 
                "CASE WHEN LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO = 10 THEN LIQUIDACIONES_RECIBOS_CO"& _ 
                "NCEPTOS.MONTO ELSE 0 END AS [IMPORTE NETO]"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"FROM            LIQUIDACIONES_RECIBOS_CON"& _ 
                "CEPTOS INNER JOIN"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"                         LIQUIDACIONES_RECIBOS ON LIQUIDACIONES_RE"& _ 
                "CIBOS_CONCEPTOS.ANIO = LIQUIDACIONES_RECIBOS.ANIO AND LIQUIDACIONES_RECIBOS_CONCE"& _ 
                "PTOS.MES = LIQUIDACIONES_RECIBOS.MES AND "&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"                         LIQUIDACIONES_RECIBOS_CONCEPTOS.L"& _ 
                "IQUIDACION = LIQUIDACIONES_RECIBOS.LIQUIDACION AND LIQUIDACIONES_RECIBOS_CONCEPTO"& _ 
                "S.LEGAJO = LIQUIDACIONES_RECIBOS.LEGAJO INNER JOIN"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"                         LIQUIDA"& _ 
                "CIONES ON LIQUIDACIONES_RECIBOS_CONCEPTOS.ANIO = LIQUIDACIONES.ANIO AND LIQUIDACIO"& _ 
                "NES_RECIBOS_CONCEPTOS.MES = LIQUIDACIONES.MES AND "&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"                         LIQUIDACIONES_RECI"& _ 
                "BOS_CONCEPTOS.LIQUIDACION = LIQUIDACIONES.LIQUIDACION INNER JOIN"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"                         LEGAJ"& _ 
                "OS ON LIQUIDACIONES_RECIBOS_CONCEPTOS.LEGAJO = LEGAJOS.LEGAJO"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"WHERE        "&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"(LIQUIDACION"& _ 
                "ES.ANIO = @ANIO) AND "&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"(LIQUIDACIONES.MES = @MES) AND "&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"(LIQUIDACIONES.LIQUIDACION = @LIQUIDACION)"& _ 
                " AND"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"("&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO >= 1 AND "&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"LIQUI"& _ 
                "DACIONES_RECIBOS_CONCEPTOS.TIPO <= 7 OR"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"LIQUIDACIONES_RECIBOS_CONCEPTOS.T"& _ 
                "IPO = 10"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&") AND"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"EXISTS ("&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"SELECT"& _ 
                " TOP 1 * FROM LIQUIDACIONES_RECIBOS_CONCEPTOS AS CONCEPTOS"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"             WHER"& _ 
                "E "&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"             CONCEPTOS.ANIO = LIQUIDACIONES.ANIO AND"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"             CONCE"& _ 
                "PTOS.MES = LIQUIDACIONES.MES AND"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"             CONCEPTOS.LIQUIDACION = LIQUIDACIONES.LIQUIDACION AND"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"             CONCEPTOS.T"& _ 
                "IPO >= 1 AND "&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"             CONCEPTOS.TIPO <= 7"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&") "&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"ORDER BY"& _ 
                " "&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"LIQUIDACIONES_RECIBOS.NOMBRE,"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"LIQUIDACIONES_RECIBOS_CONCEPTOS.TIPO * 10000 + LIQUIDACIO"& _ 
                "NES_RECIBOS_CONCEPTOS.CODIGO"
            Me._commandCollection(0).CommandType = Global.System.Data.CommandType.Text
            Me._commandCollection(0).Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@ANIO", Global.System.Data.SqlDbType.SmallInt, 2, Global.System.Data.ParameterDirection.Input, 0, 0, "ANIO", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._commandCollection(0).Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@MES", Global.System.Data.SqlDbType.SmallInt, 2, Global.System.Data.ParameterDirection.Input, 0, 0, "MES", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._commandCollection(0).Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@LIQUIDACION", Global.System.Data.SqlDbType.SmallInt, 2, Global.System.Data.ParameterDirection.Input, 0, 0, "LIQUIDACION", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0"),  _
         Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter"),  _
         Global.System.ComponentModel.DataObjectMethodAttribute(Global.System.ComponentModel.DataObjectMethodType.Fill, true)>  _
        Public Overloads Overridable Function Fill(ByVal dataTable As DataSetListados_movimientos_libro_sueldos_liquidacion.LIBRO_SUELDOSDataTable, ByVal ANIO As Short, ByVal MES As Short, ByVal LIQUIDACION As Short) As Integer
            Me.Adapter.SelectCommand = Me.CommandCollection(0)
            Me.Adapter.SelectCommand.Parameters(0).Value = CType(ANIO,Short)
            Me.Adapter.SelectCommand.Parameters(1).Value = CType(MES,Short)
            Me.Adapter.SelectCommand.Parameters(2).Value = CType(LIQUIDACION,Short)
            If (Me.ClearBeforeFill = true) Then
                dataTable.Clear
            End If
            Dim returnValue As Integer = Me.Adapter.Fill(dataTable)
            Return returnValue
        End Function
        
    End Class
    
End Namespace
