Option Strict Off
Option Explicit On

Namespace SWDataSetTableAdapters
    
    '''<summary>
    '''Represents the connection and commands used to retrieve and save data.
    '''</summary>
    <Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
     Global.System.ComponentModel.ToolboxItem(true),  _
     Global.System.ComponentModel.DataObjectAttribute(true),  _
     Global.System.ComponentModel.DesignerAttribute("Microsoft.VSDesigner.DataSource.Design.TableAdapterDesigner, Microsoft.VSDesigner"& _ 
        ", Version=10.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a"),  _
     Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter")>  _
    Public Class LIQUIDACIONES_RECIBOSTableAdapter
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
            Me._adapter = New Global.System.Data.SqlClient.SqlDataAdapter()
            Dim tableMapping As Global.System.Data.Common.DataTableMapping = New Global.System.Data.Common.DataTableMapping()
            tableMapping.SourceTable = "Table"
            tableMapping.DataSetTable = "LIQUIDACIONES_RECIBOS"
            tableMapping.ColumnMappings.Add("ANIO", "ANIO")
            tableMapping.ColumnMappings.Add("MES", "MES")
            tableMapping.ColumnMappings.Add("LIQUIDACION", "LIQUIDACION")
            tableMapping.ColumnMappings.Add("LEGAJO", "LEGAJO")
            tableMapping.ColumnMappings.Add("NOMBRE", "NOMBRE")
            tableMapping.ColumnMappings.Add("FECHA", "FECHA")
            tableMapping.ColumnMappings.Add("TIPO_DOCUMENTO", "TIPO_DOCUMENTO")
            tableMapping.ColumnMappings.Add("NUMERO_DOCUMENTO", "NUMERO_DOCUMENTO")
            tableMapping.ColumnMappings.Add("CUIL", "CUIL")
            tableMapping.ColumnMappings.Add("SEXO", "SEXO")
            tableMapping.ColumnMappings.Add("ESTADO_CIVIL", "ESTADO_CIVIL")
            tableMapping.ColumnMappings.Add("TITULO", "TITULO")
            tableMapping.ColumnMappings.Add("INGRESO", "INGRESO")
            tableMapping.ColumnMappings.Add("EGRESO", "EGRESO")
            tableMapping.ColumnMappings.Add("ANTIGUEDAD_ACUMULADA", "ANTIGUEDAD_ACUMULADA")
            tableMapping.ColumnMappings.Add("CONDICION", "CONDICION")
            tableMapping.ColumnMappings.Add("CODIGO_SITUACION", "CODIGO_SITUACION")
            tableMapping.ColumnMappings.Add("DESCRIPCION_SITUACION", "DESCRIPCION_SITUACION")
            tableMapping.ColumnMappings.Add("ANTIGUEDAD", "ANTIGUEDAD")
            tableMapping.ColumnMappings.Add("ADHERENTES_OS", "ADHERENTES_OS")
            tableMapping.ColumnMappings.Add("ADHERENTES_SF", "ADHERENTES_SF")
            tableMapping.ColumnMappings.Add("DEJOS_REGJUB", "DEJOS_REGJUB")
            tableMapping.ColumnMappings.Add("CODIGO_CATEGORIA", "CODIGO_CATEGORIA")
            tableMapping.ColumnMappings.Add("DESCRIPCION_CATEGORIA", "DESCRIPCION_CATEGORIA")
            tableMapping.ColumnMappings.Add("FECHA_CATEGORIA", "FECHA_CATEGORIA")
            tableMapping.ColumnMappings.Add("CODIGO_CONVENIO", "CODIGO_CONVENIO")
            tableMapping.ColumnMappings.Add("DESCRIPCION_CONVENIO", "DESCRIPCION_CONVENIO")
            tableMapping.ColumnMappings.Add("CODIGO_FUNCION", "CODIGO_FUNCION")
            tableMapping.ColumnMappings.Add("DESCRIPCION_FUNCION", "DESCRIPCION_FUNCION")
            tableMapping.ColumnMappings.Add("CODIGO_AREA", "CODIGO_AREA")
            tableMapping.ColumnMappings.Add("DESCRIPCION_AREA", "DESCRIPCION_AREA")
            tableMapping.ColumnMappings.Add("CODIGO_PARTICION", "CODIGO_PARTICION")
            tableMapping.ColumnMappings.Add("DESCRIPCION_PARTICION", "DESCRIPCION_PARTICION")
            tableMapping.ColumnMappings.Add("CORTE_CONTROL", "CORTE_CONTROL")
            tableMapping.ColumnMappings.Add("NUMERO_PLANILLA", "NUMERO_PLANILLA")
            tableMapping.ColumnMappings.Add("NUMERO_RECIBO", "NUMERO_RECIBO")
            tableMapping.ColumnMappings.Add("BASICO", "BASICO")
            tableMapping.ColumnMappings.Add("NETO", "NETO")
            tableMapping.ColumnMappings.Add("COMPROMISO", "COMPROMISO")
            tableMapping.ColumnMappings.Add("TIPO_TABLA_DEDUCCION_GANANCIAS", "TIPO_TABLA_DEDUCCION_GANANCIAS")
            Me._adapter.TableMappings.Add(tableMapping)
            Me._adapter.DeleteCommand = New Global.System.Data.SqlClient.SqlCommand()
            Me._adapter.DeleteCommand.Connection = Me.Connection
            Me._adapter.DeleteCommand.CommandText = "DELETE FROM [dbo].[LIQUIDACIONES_RECIBOS] WHERE (([ANIO] = @Original_ANIO) AND (["& _ 
                "MES] = @Original_MES) AND ([LIQUIDACION] = @Original_LIQUIDACION) AND ([LEGAJO] "& _ 
                "= @Original_LEGAJO) AND ([NOMBRE] = @Original_NOMBRE) AND ([FECHA] = @Original_F"& _ 
                "ECHA) AND ([TIPO_DOCUMENTO] = @Original_TIPO_DOCUMENTO) AND ([NUMERO_DOCUMENTO] "& _ 
                "= @Original_NUMERO_DOCUMENTO) AND ((@IsNull_CUIL = 1 AND [CUIL] IS NULL) OR ([CU"& _ 
                "IL] = @Original_CUIL)) AND ((@IsNull_SEXO = 1 AND [SEXO] IS NULL) OR ([SEXO] = @"& _ 
                "Original_SEXO)) AND ([ESTADO_CIVIL] = @Original_ESTADO_CIVIL) AND ((@IsNull_TITU"& _ 
                "LO = 1 AND [TITULO] IS NULL) OR ([TITULO] = @Original_TITULO)) AND ([INGRESO] = "& _ 
                "@Original_INGRESO) AND ((@IsNull_EGRESO = 1 AND [EGRESO] IS NULL) OR ([EGRESO] ="& _ 
                " @Original_EGRESO)) AND ([ANTIGUEDAD_ACUMULADA] = @Original_ANTIGUEDAD_ACUMULADA"& _ 
                ") AND ([CONDICION] = @Original_CONDICION) AND ([CODIGO_SITUACION] = @Original_CO"& _ 
                "DIGO_SITUACION) AND ([DESCRIPCION_SITUACION] = @Original_DESCRIPCION_SITUACION) "& _ 
                "AND ([ANTIGUEDAD] = @Original_ANTIGUEDAD) AND ([ADHERENTES_OS] = @Original_ADHER"& _ 
                "ENTES_OS) AND ([ADHERENTES_SF] = @Original_ADHERENTES_SF) AND ([DEJOS_REGJUB] = "& _ 
                "@Original_DEJOS_REGJUB) AND ([CODIGO_CATEGORIA] = @Original_CODIGO_CATEGORIA) AN"& _ 
                "D ([DESCRIPCION_CATEGORIA] = @Original_DESCRIPCION_CATEGORIA) AND ((@IsNull_FECH"& _ 
                "A_CATEGORIA = 1 AND [FECHA_CATEGORIA] IS NULL) OR ([FECHA_CATEGORIA] = @Original"& _ 
                "_FECHA_CATEGORIA)) AND ([CODIGO_CONVENIO] = @Original_CODIGO_CONVENIO) AND ([DES"& _ 
                "CRIPCION_CONVENIO] = @Original_DESCRIPCION_CONVENIO) AND ((@IsNull_CODIGO_FUNCIO"& _ 
                "N = 1 AND [CODIGO_FUNCION] IS NULL) OR ([CODIGO_FUNCION] = @Original_CODIGO_FUNC"& _ 
                "ION)) AND ((@IsNull_DESCRIPCION_FUNCION = 1 AND [DESCRIPCION_FUNCION] IS NULL) O"& _ 
                "R ([DESCRIPCION_FUNCION] = @Original_DESCRIPCION_FUNCION)) AND ([CODIGO_AREA] = "& _ 
                "@Original_CODIGO_AREA) AND ([DESCRIPCION_AREA] = @Original_DESCRIPCION_AREA) AND"& _ 
                " ([CODIGO_PARTICION] = @Original_CODIGO_PARTICION) AND ([DESCRIPCION_PARTICION] "& _ 
                "= @Original_DESCRIPCION_PARTICION) AND ([CORTE_CONTROL] = @Original_CORTE_CONTRO"& _ 
                "L) AND ([NUMERO_PLANILLA] = @Original_NUMERO_PLANILLA) AND ((@IsNull_NUMERO_RECI"& _ 
                "BO = 1 AND [NUMERO_RECIBO] IS NULL) OR ([NUMERO_RECIBO] = @Original_NUMERO_RECIB"& _ 
                "O)) AND ([BASICO] = @Original_BASICO) AND ([NETO] = @Original_NETO) AND ([COMPRO"& _ 
                "MISO] = @Original_COMPROMISO) AND ((@IsNull_TIPO_TABLA_DEDUCCION_GANANCIAS = 1 A"& _ 
                "ND [TIPO_TABLA_DEDUCCION_GANANCIAS] IS NULL) OR ([TIPO_TABLA_DEDUCCION_GANANCIAS"& _ 
                "] = @Original_TIPO_TABLA_DEDUCCION_GANANCIAS)))"
            Me._adapter.DeleteCommand.CommandType = Global.System.Data.CommandType.Text
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_ANIO", Global.System.Data.SqlDbType.SmallInt, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "ANIO", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_MES", Global.System.Data.SqlDbType.SmallInt, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "MES", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_LIQUIDACION", Global.System.Data.SqlDbType.SmallInt, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "LIQUIDACION", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_LEGAJO", Global.System.Data.SqlDbType.[BigInt], 0, Global.System.Data.ParameterDirection.Input, 0, 0, "LEGAJO", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_NOMBRE", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "NOMBRE", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_FECHA", Global.System.Data.SqlDbType.[Date], 0, Global.System.Data.ParameterDirection.Input, 0, 0, "FECHA", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_TIPO_DOCUMENTO", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "TIPO_DOCUMENTO", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_NUMERO_DOCUMENTO", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "NUMERO_DOCUMENTO", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@IsNull_CUIL", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "CUIL", Global.System.Data.DataRowVersion.Original, true, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_CUIL", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "CUIL", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@IsNull_SEXO", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "SEXO", Global.System.Data.DataRowVersion.Original, true, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_SEXO", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "SEXO", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_ESTADO_CIVIL", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "ESTADO_CIVIL", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@IsNull_TITULO", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "TITULO", Global.System.Data.DataRowVersion.Original, true, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_TITULO", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "TITULO", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_INGRESO", Global.System.Data.SqlDbType.[Date], 0, Global.System.Data.ParameterDirection.Input, 0, 0, "INGRESO", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@IsNull_EGRESO", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "EGRESO", Global.System.Data.DataRowVersion.Original, true, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_EGRESO", Global.System.Data.SqlDbType.[Date], 0, Global.System.Data.ParameterDirection.Input, 0, 0, "EGRESO", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_ANTIGUEDAD_ACUMULADA", Global.System.Data.SqlDbType.Real, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "ANTIGUEDAD_ACUMULADA", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_CONDICION", Global.System.Data.SqlDbType.TinyInt, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "CONDICION", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_CODIGO_SITUACION", Global.System.Data.SqlDbType.SmallInt, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "CODIGO_SITUACION", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_DESCRIPCION_SITUACION", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "DESCRIPCION_SITUACION", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_ANTIGUEDAD", Global.System.Data.SqlDbType.SmallInt, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "ANTIGUEDAD", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_ADHERENTES_OS", Global.System.Data.SqlDbType.SmallInt, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "ADHERENTES_OS", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_ADHERENTES_SF", Global.System.Data.SqlDbType.SmallInt, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "ADHERENTES_SF", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_DEJOS_REGJUB", Global.System.Data.SqlDbType.SmallInt, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "DEJOS_REGJUB", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_CODIGO_CATEGORIA", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "CODIGO_CATEGORIA", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_DESCRIPCION_CATEGORIA", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "DESCRIPCION_CATEGORIA", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@IsNull_FECHA_CATEGORIA", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "FECHA_CATEGORIA", Global.System.Data.DataRowVersion.Original, true, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_FECHA_CATEGORIA", Global.System.Data.SqlDbType.[Date], 0, Global.System.Data.ParameterDirection.Input, 0, 0, "FECHA_CATEGORIA", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_CODIGO_CONVENIO", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "CODIGO_CONVENIO", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_DESCRIPCION_CONVENIO", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "DESCRIPCION_CONVENIO", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@IsNull_CODIGO_FUNCION", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "CODIGO_FUNCION", Global.System.Data.DataRowVersion.Original, true, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_CODIGO_FUNCION", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "CODIGO_FUNCION", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@IsNull_DESCRIPCION_FUNCION", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "DESCRIPCION_FUNCION", Global.System.Data.DataRowVersion.Original, true, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_DESCRIPCION_FUNCION", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "DESCRIPCION_FUNCION", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_CODIGO_AREA", Global.System.Data.SqlDbType.SmallInt, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "CODIGO_AREA", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_DESCRIPCION_AREA", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "DESCRIPCION_AREA", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_CODIGO_PARTICION", Global.System.Data.SqlDbType.SmallInt, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "CODIGO_PARTICION", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_DESCRIPCION_PARTICION", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "DESCRIPCION_PARTICION", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_CORTE_CONTROL", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "CORTE_CONTROL", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_NUMERO_PLANILLA", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "NUMERO_PLANILLA", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@IsNull_NUMERO_RECIBO", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "NUMERO_RECIBO", Global.System.Data.DataRowVersion.Original, true, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_NUMERO_RECIBO", Global.System.Data.SqlDbType.[BigInt], 0, Global.System.Data.ParameterDirection.Input, 0, 0, "NUMERO_RECIBO", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_BASICO", Global.System.Data.SqlDbType.Money, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "BASICO", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_NETO", Global.System.Data.SqlDbType.Money, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "NETO", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_COMPROMISO", Global.System.Data.SqlDbType.Money, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "COMPROMISO", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@IsNull_TIPO_TABLA_DEDUCCION_GANANCIAS", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "TIPO_TABLA_DEDUCCION_GANANCIAS", Global.System.Data.DataRowVersion.Original, true, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_TIPO_TABLA_DEDUCCION_GANANCIAS", Global.System.Data.SqlDbType.SmallInt, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "TIPO_TABLA_DEDUCCION_GANANCIAS", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand = New Global.System.Data.SqlClient.SqlCommand()
            Me._adapter.InsertCommand.Connection = Me.Connection
            Me._adapter.InsertCommand.CommandText = "INSERT INTO [dbo].[LIQUIDACIONES_RECIBOS] ([ANIO], [MES], [LIQUIDACION], [LEGAJO]"& _ 
                ", [NOMBRE], [FECHA], [TIPO_DOCUMENTO], [NUMERO_DOCUMENTO], [CUIL], [SEXO], [ESTAD"& _ 
                "O_CIVIL], [TITULO], [INGRESO], [EGRESO], [ANTIGUEDAD_ACUMULADA], [CONDICION], [C"& _ 
                "ODIGO_SITUACION], [DESCRIPCION_SITUACION], [ANTIGUEDAD], [ADHERENTES_OS], [ADHER"& _ 
                "ENTES_SF], [DEJOS_REGJUB], [CODIGO_CATEGORIA], [DESCRIPCION_CATEGORIA], [FECHA_C"& _ 
                "ATEGORIA], [CODIGO_CONVENIO], [DESCRIPCION_CONVENIO], [CODIGO_FUNCION], [DESCRIP"& _ 
                "CION_FUNCION], [CODIGO_AREA], [DESCRIPCION_AREA], [CODIGO_PARTICION], [DESCRIPCI"& _ 
                "ON_PARTICION], [CORTE_CONTROL], [NUMERO_PLANILLA], [NUMERO_RECIBO], [BASICO], [NE"& _ 
                "TO], [COMPROMISO], [TIPO_TABLA_DEDUCCION_GANANCIAS]) VALUES (@ANIO, @MES, @LIQUID"& _ 
                "ACION, @LEGAJO, @NOMBRE, @FECHA, @TIPO_DOCUMENTO, @NUMERO_DOCUMENTO, @CUIL, @SEXO"& _ 
                ", @ESTADO_CIVIL, @TITULO, @INGRESO, @EGRESO, @ANTIGUEDAD_ACUMULADA, @CONDICION, "& _ 
                "@CODIGO_SITUACION, @DESCRIPCION_SITUACION, @ANTIGUEDAD, @ADHERENTES_OS, @ADHEREN"& _ 
                "TES_SF, @DEJOS_REGJUB, @CODIGO_CATEGORIA, @DESCRIPCION_CATEGORIA, @FECHA_CATEGOR"& _ 
                "IA, @CODIGO_CONVENIO, @DESCRIPCION_CONVENIO, @CODIGO_FUNCION, @DESCRIPCION_FUNCI"& _ 
                "ON, @CODIGO_AREA, @DESCRIPCION_AREA, @CODIGO_PARTICION, @DESCRIPCION_PARTICION, "& _ 
                "@CORTE_CONTROL, @NUMERO_PLANILLA, @NUMERO_RECIBO, @BASICO, @NETO, @COMPROMISO, @"& _ 
                "TIPO_TABLA_DEDUCCION_GANANCIAS);"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"SELECT ANIO, MES, LIQUIDACION, LEGAJO, NOMBRE"& _ 
                ", FECHA, TIPO_DOCUMENTO, NUMERO_DOCUMENTO, CUIL, SEXO, ESTADO_CIVIL, TITULO, INGR"& _ 
                "ESO, EGRESO, ANTIGUEDAD_ACUMULADA, CONDICION, CODIGO_SITUACION, DESCRIPCION_SITUA"& _ 
                "CION, ANTIGUEDAD, ADHERENTES_OS, ADHERENTES_SF, DEJOS_REGJUB, CODIGO_CATEGORIA, "& _ 
                "DESCRIPCION_CATEGORIA, FECHA_CATEGORIA, CODIGO_CONVENIO, DESCRIPCION_CONVENIO, CO"& _ 
                "DIGO_FUNCION, DESCRIPCION_FUNCION, CODIGO_AREA, DESCRIPCION_AREA, CODIGO_PARTICIO"& _ 
                "N, DESCRIPCION_PARTICION, CORTE_CONTROL, NUMERO_PLANILLA, NUMERO_RECIBO, BASICO, "& _ 
                "NETO, COMPROMISO, TIPO_TABLA_DEDUCCION_GANANCIAS FROM LIQUIDACIONES_RECIBOS WHERE"& _ 
                " (ANIO = @ANIO) AND (LEGAJO = @LEGAJO) AND (LIQUIDACION = @LIQUIDACION) AND (MES "& _ 
                "= @MES)"
            Me._adapter.InsertCommand.CommandType = Global.System.Data.CommandType.Text
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@ANIO", Global.System.Data.SqlDbType.SmallInt, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "ANIO", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@MES", Global.System.Data.SqlDbType.SmallInt, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "MES", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@LIQUIDACION", Global.System.Data.SqlDbType.SmallInt, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "LIQUIDACION", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@LEGAJO", Global.System.Data.SqlDbType.[BigInt], 0, Global.System.Data.ParameterDirection.Input, 0, 0, "LEGAJO", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@NOMBRE", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "NOMBRE", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@FECHA", Global.System.Data.SqlDbType.[Date], 0, Global.System.Data.ParameterDirection.Input, 0, 0, "FECHA", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@TIPO_DOCUMENTO", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "TIPO_DOCUMENTO", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@NUMERO_DOCUMENTO", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "NUMERO_DOCUMENTO", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@CUIL", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "CUIL", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@SEXO", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "SEXO", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@ESTADO_CIVIL", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "ESTADO_CIVIL", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@TITULO", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "TITULO", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@INGRESO", Global.System.Data.SqlDbType.[Date], 0, Global.System.Data.ParameterDirection.Input, 0, 0, "INGRESO", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@EGRESO", Global.System.Data.SqlDbType.[Date], 0, Global.System.Data.ParameterDirection.Input, 0, 0, "EGRESO", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@ANTIGUEDAD_ACUMULADA", Global.System.Data.SqlDbType.Real, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "ANTIGUEDAD_ACUMULADA", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@CONDICION", Global.System.Data.SqlDbType.TinyInt, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "CONDICION", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@CODIGO_SITUACION", Global.System.Data.SqlDbType.SmallInt, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "CODIGO_SITUACION", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@DESCRIPCION_SITUACION", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "DESCRIPCION_SITUACION", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@ANTIGUEDAD", Global.System.Data.SqlDbType.SmallInt, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "ANTIGUEDAD", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@ADHERENTES_OS", Global.System.Data.SqlDbType.SmallInt, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "ADHERENTES_OS", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@ADHERENTES_SF", Global.System.Data.SqlDbType.SmallInt, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "ADHERENTES_SF", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@DEJOS_REGJUB", Global.System.Data.SqlDbType.SmallInt, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "DEJOS_REGJUB", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@CODIGO_CATEGORIA", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "CODIGO_CATEGORIA", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@DESCRIPCION_CATEGORIA", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "DESCRIPCION_CATEGORIA", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@FECHA_CATEGORIA", Global.System.Data.SqlDbType.[Date], 0, Global.System.Data.ParameterDirection.Input, 0, 0, "FECHA_CATEGORIA", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@CODIGO_CONVENIO", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "CODIGO_CONVENIO", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@DESCRIPCION_CONVENIO", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "DESCRIPCION_CONVENIO", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@CODIGO_FUNCION", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "CODIGO_FUNCION", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@DESCRIPCION_FUNCION", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "DESCRIPCION_FUNCION", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@CODIGO_AREA", Global.System.Data.SqlDbType.SmallInt, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "CODIGO_AREA", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@DESCRIPCION_AREA", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "DESCRIPCION_AREA", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@CODIGO_PARTICION", Global.System.Data.SqlDbType.SmallInt, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "CODIGO_PARTICION", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@DESCRIPCION_PARTICION", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "DESCRIPCION_PARTICION", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@CORTE_CONTROL", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "CORTE_CONTROL", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@NUMERO_PLANILLA", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "NUMERO_PLANILLA", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@NUMERO_RECIBO", Global.System.Data.SqlDbType.[BigInt], 0, Global.System.Data.ParameterDirection.Input, 0, 0, "NUMERO_RECIBO", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@BASICO", Global.System.Data.SqlDbType.Money, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "BASICO", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@NETO", Global.System.Data.SqlDbType.Money, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "NETO", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@COMPROMISO", Global.System.Data.SqlDbType.Money, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "COMPROMISO", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@TIPO_TABLA_DEDUCCION_GANANCIAS", Global.System.Data.SqlDbType.SmallInt, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "TIPO_TABLA_DEDUCCION_GANANCIAS", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand = New Global.System.Data.SqlClient.SqlCommand()
            Me._adapter.UpdateCommand.Connection = Me.Connection
            Me._adapter.UpdateCommand.CommandText = "UPDATE [dbo].[LIQUIDACIONES_RECIBOS] SET [ANIO] = @ANIO, [MES] = @MES, [LIQUIDACI"& _ 
                "ON] = @LIQUIDACION, [LEGAJO] = @LEGAJO, [NOMBRE] = @NOMBRE, [FECHA] = @FECHA, [T"& _ 
                "IPO_DOCUMENTO] = @TIPO_DOCUMENTO, [NUMERO_DOCUMENTO] = @NUMERO_DOCUMENTO, [CUIL]"& _ 
                " = @CUIL, [SEXO] = @SEXO, [ESTADO_CIVIL] = @ESTADO_CIVIL, [TITULO] = @TITULO, [I"& _ 
                "NGRESO] = @INGRESO, [EGRESO] = @EGRESO, [ANTIGUEDAD_ACUMULADA] = @ANTIGUEDAD_ACU"& _ 
                "MULADA, [CONDICION] = @CONDICION, [CODIGO_SITUACION] = @CODIGO_SITUACION, [DESCR"& _ 
                "IPCION_SITUACION] = @DESCRIPCION_SITUACION, [ANTIGUEDAD] = @ANTIGUEDAD, [ADHEREN"& _ 
                "TES_OS] = @ADHERENTES_OS, [ADHERENTES_SF] = @ADHERENTES_SF, [DEJOS_REGJUB] = @DE"& _ 
                "JOS_REGJUB, [CODIGO_CATEGORIA] = @CODIGO_CATEGORIA, [DESCRIPCION_CATEGORIA] = @DE"& _ 
                "SCRIPCION_CATEGORIA, [FECHA_CATEGORIA] = @FECHA_CATEGORIA, [CODIGO_CONVENIO] = @C"& _ 
                "ODIGO_CONVENIO, [DESCRIPCION_CONVENIO] = @DESCRIPCION_CONVENIO, [CODIGO_FUNCION]"& _ 
                " = @CODIGO_FUNCION, [DESCRIPCION_FUNCION] = @DESCRIPCION_FUNCION, [CODIGO_AREA] "& _ 
                "= @CODIGO_AREA, [DESCRIPCION_AREA] = @DESCRIPCION_AREA, [CODIGO_PARTICION] = @COD"& _ 
                "IGO_PARTICION, [DESCRIPCION_PARTICION] = @DESCRIPCION_PARTICION, [CORTE_CONTROL]"& _ 
                " = @CORTE_CONTROL, [NUMERO_PLANILLA] = @NUMERO_PLANILLA, [NUMERO_RECIBO] = @NUME"& _ 
                "RO_RECIBO, [BASICO] = @BASICO, [NETO] = @NETO, [COMPROMISO] = @COMPROMISO, [TIPO"& _ 
                "_TABLA_DEDUCCION_GANANCIAS] = @TIPO_TABLA_DEDUCCION_GANANCIAS WHERE (([ANIO] = @O"& _ 
                "riginal_ANIO) AND ([MES] = @Original_MES) AND ([LIQUIDACION] = @Original_LIQUIDA"& _ 
                "CION) AND ([LEGAJO] = @Original_LEGAJO) AND ([NOMBRE] = @Original_NOMBRE) AND (["& _ 
                "FECHA] = @Original_FECHA) AND ([TIPO_DOCUMENTO] = @Original_TIPO_DOCUMENTO) AND "& _ 
                "([NUMERO_DOCUMENTO] = @Original_NUMERO_DOCUMENTO) AND ((@IsNull_CUIL = 1 AND [CU"& _ 
                "IL] IS NULL) OR ([CUIL] = @Original_CUIL)) AND ((@IsNull_SEXO = 1 AND [SEXO] IS "& _ 
                "NULL) OR ([SEXO] = @Original_SEXO)) AND ([ESTADO_CIVIL] = @Original_ESTADO_CIVIL"& _ 
                ") AND ((@IsNull_TITULO = 1 AND [TITULO] IS NULL) OR ([TITULO] = @Original_TITULO"& _ 
                ")) AND ([INGRESO] = @Original_INGRESO) AND ((@IsNull_EGRESO = 1 AND [EGRESO] IS "& _ 
                "NULL) OR ([EGRESO] = @Original_EGRESO)) AND ([ANTIGUEDAD_ACUMULADA] = @Original_"& _ 
                "ANTIGUEDAD_ACUMULADA) AND ([CONDICION] = @Original_CONDICION) AND ([CODIGO_SITUA"& _ 
                "CION] = @Original_CODIGO_SITUACION) AND ([DESCRIPCION_SITUACION] = @Original_DESC"& _ 
                "RIPCION_SITUACION) AND ([ANTIGUEDAD] = @Original_ANTIGUEDAD) AND ([ADHERENTES_OS"& _ 
                "] = @Original_ADHERENTES_OS) AND ([ADHERENTES_SF] = @Original_ADHERENTES_SF) AND"& _ 
                " ([DEJOS_REGJUB] = @Original_DEJOS_REGJUB) AND ([CODIGO_CATEGORIA] = @Original_C"& _ 
                "ODIGO_CATEGORIA) AND ([DESCRIPCION_CATEGORIA] = @Original_DESCRIPCION_CATEGORIA)"& _ 
                " AND ((@IsNull_FECHA_CATEGORIA = 1 AND [FECHA_CATEGORIA] IS NULL) OR ([FECHA_CAT"& _ 
                "EGORIA] = @Original_FECHA_CATEGORIA)) AND ([CODIGO_CONVENIO] = @Original_CODIGO_"& _ 
                "CONVENIO) AND ([DESCRIPCION_CONVENIO] = @Original_DESCRIPCION_CONVENIO) AND ((@I"& _ 
                "sNull_CODIGO_FUNCION = 1 AND [CODIGO_FUNCION] IS NULL) OR ([CODIGO_FUNCION] = @Or"& _ 
                "iginal_CODIGO_FUNCION)) AND ((@IsNull_DESCRIPCION_FUNCION = 1 AND [DESCRIPCION_FU"& _ 
                "NCION] IS NULL) OR ([DESCRIPCION_FUNCION] = @Original_DESCRIPCION_FUNCION)) AND "& _ 
                "([CODIGO_AREA] = @Original_CODIGO_AREA) AND ([DESCRIPCION_AREA] = @Original_DESCR"& _ 
                "IPCION_AREA) AND ([CODIGO_PARTICION] = @Original_CODIGO_PARTICION) AND ([DESCRIPC"& _ 
                "ION_PARTICION] = @Original_DESCRIPCION_PARTICION) AND ([CORTE_CONTROL] = @Origin"& _ 
                "al_CORTE_CONTROL) AND ([NUMERO_PLANILLA] = @Original_NUMERO_PLANILLA) AND ((@IsNu"& _ 
                "ll_NUMERO_RECIBO = 1 AND [NUMERO_RECIBO] IS NULL) OR ([NUMERO_RECIBO] = @Original"& _ 
                "_NUMERO_RECIBO)) AND ([BASICO] = @Original_BASICO) AND ([NETO] = @Original_NETO)"& _ 
                " AND ([COMPROMISO] = @Original_COMPROMISO) AND ((@IsNull_TIPO_TABLA_DEDUCCION_GA"& _ 
                "NANCIAS = 1 AND [TIPO_TABLA_DEDUCCION_GANANCIAS] IS NULL) OR ([TIPO_TABLA_DEDUCC"& _ 
                "ION_GANANCIAS] = @Original_TIPO_TABLA_DEDUCCION_GANANCIAS)));"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"SELECT ANIO, MES,"& _ 
                " LIQUIDACION, LEGAJO, NOMBRE, FECHA, TIPO_DOCUMENTO, NUMERO_DOCUMENTO, CUIL, SEXO"& _ 
                ", ESTADO_CIVIL, TITULO, INGRESO, EGRESO, ANTIGUEDAD_ACUMULADA, CONDICION, CODIGO_"& _ 
                "SITUACION, DESCRIPCION_SITUACION, ANTIGUEDAD, ADHERENTES_OS, ADHERENTES_SF, DEJOS"& _ 
                "_REGJUB, CODIGO_CATEGORIA, DESCRIPCION_CATEGORIA, FECHA_CATEGORIA, CODIGO_CONVENI"& _ 
                "O, DESCRIPCION_CONVENIO, CODIGO_FUNCION, DESCRIPCION_FUNCION, CODIGO_AREA, DESCRI"& _ 
                "PCION_AREA, CODIGO_PARTICION, DESCRIPCION_PARTICION, CORTE_CONTROL, NUMERO_PLANIL"& _ 
                "LA, NUMERO_RECIBO, BASICO, NETO, COMPROMISO, TIPO_TABLA_DEDUCCION_GANANCIAS FROM "& _ 
                "LIQUIDACIONES_RECIBOS WHERE (ANIO = @ANIO) AND (LEGAJO = @LEGAJO) AND (LIQUIDACIO"& _ 
                "N = @LIQUIDACION) AND (MES = @MES)"
            Me._adapter.UpdateCommand.CommandType = Global.System.Data.CommandType.Text
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@ANIO", Global.System.Data.SqlDbType.SmallInt, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "ANIO", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@MES", Global.System.Data.SqlDbType.SmallInt, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "MES", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@LIQUIDACION", Global.System.Data.SqlDbType.SmallInt, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "LIQUIDACION", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@LEGAJO", Global.System.Data.SqlDbType.[BigInt], 0, Global.System.Data.ParameterDirection.Input, 0, 0, "LEGAJO", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@NOMBRE", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "NOMBRE", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@FECHA", Global.System.Data.SqlDbType.[Date], 0, Global.System.Data.ParameterDirection.Input, 0, 0, "FECHA", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@TIPO_DOCUMENTO", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "TIPO_DOCUMENTO", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@NUMERO_DOCUMENTO", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "NUMERO_DOCUMENTO", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@CUIL", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "CUIL", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@SEXO", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "SEXO", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@ESTADO_CIVIL", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "ESTADO_CIVIL", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@TITULO", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "TITULO", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@INGRESO", Global.System.Data.SqlDbType.[Date], 0, Global.System.Data.ParameterDirection.Input, 0, 0, "INGRESO", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@EGRESO", Global.System.Data.SqlDbType.[Date], 0, Global.System.Data.ParameterDirection.Input, 0, 0, "EGRESO", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@ANTIGUEDAD_ACUMULADA", Global.System.Data.SqlDbType.Real, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "ANTIGUEDAD_ACUMULADA", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@CONDICION", Global.System.Data.SqlDbType.TinyInt, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "CONDICION", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@CODIGO_SITUACION", Global.System.Data.SqlDbType.SmallInt, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "CODIGO_SITUACION", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@DESCRIPCION_SITUACION", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "DESCRIPCION_SITUACION", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@ANTIGUEDAD", Global.System.Data.SqlDbType.SmallInt, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "ANTIGUEDAD", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@ADHERENTES_OS", Global.System.Data.SqlDbType.SmallInt, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "ADHERENTES_OS", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@ADHERENTES_SF", Global.System.Data.SqlDbType.SmallInt, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "ADHERENTES_SF", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@DEJOS_REGJUB", Global.System.Data.SqlDbType.SmallInt, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "DEJOS_REGJUB", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@CODIGO_CATEGORIA", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "CODIGO_CATEGORIA", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@DESCRIPCION_CATEGORIA", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "DESCRIPCION_CATEGORIA", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@FECHA_CATEGORIA", Global.System.Data.SqlDbType.[Date], 0, Global.System.Data.ParameterDirection.Input, 0, 0, "FECHA_CATEGORIA", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@CODIGO_CONVENIO", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "CODIGO_CONVENIO", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@DESCRIPCION_CONVENIO", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "DESCRIPCION_CONVENIO", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@CODIGO_FUNCION", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "CODIGO_FUNCION", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@DESCRIPCION_FUNCION", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "DESCRIPCION_FUNCION", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@CODIGO_AREA", Global.System.Data.SqlDbType.SmallInt, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "CODIGO_AREA", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@DESCRIPCION_AREA", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "DESCRIPCION_AREA", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@CODIGO_PARTICION", Global.System.Data.SqlDbType.SmallInt, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "CODIGO_PARTICION", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@DESCRIPCION_PARTICION", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "DESCRIPCION_PARTICION", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@CORTE_CONTROL", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "CORTE_CONTROL", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@NUMERO_PLANILLA", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "NUMERO_PLANILLA", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@NUMERO_RECIBO", Global.System.Data.SqlDbType.[BigInt], 0, Global.System.Data.ParameterDirection.Input, 0, 0, "NUMERO_RECIBO", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@BASICO", Global.System.Data.SqlDbType.Money, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "BASICO", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@NETO", Global.System.Data.SqlDbType.Money, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "NETO", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@COMPROMISO", Global.System.Data.SqlDbType.Money, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "COMPROMISO", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@TIPO_TABLA_DEDUCCION_GANANCIAS", Global.System.Data.SqlDbType.SmallInt, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "TIPO_TABLA_DEDUCCION_GANANCIAS", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_ANIO", Global.System.Data.SqlDbType.SmallInt, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "ANIO", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_MES", Global.System.Data.SqlDbType.SmallInt, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "MES", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_LIQUIDACION", Global.System.Data.SqlDbType.SmallInt, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "LIQUIDACION", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_LEGAJO", Global.System.Data.SqlDbType.[BigInt], 0, Global.System.Data.ParameterDirection.Input, 0, 0, "LEGAJO", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_NOMBRE", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "NOMBRE", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_FECHA", Global.System.Data.SqlDbType.[Date], 0, Global.System.Data.ParameterDirection.Input, 0, 0, "FECHA", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_TIPO_DOCUMENTO", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "TIPO_DOCUMENTO", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_NUMERO_DOCUMENTO", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "NUMERO_DOCUMENTO", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@IsNull_CUIL", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "CUIL", Global.System.Data.DataRowVersion.Original, true, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_CUIL", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "CUIL", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@IsNull_SEXO", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "SEXO", Global.System.Data.DataRowVersion.Original, true, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_SEXO", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "SEXO", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_ESTADO_CIVIL", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "ESTADO_CIVIL", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@IsNull_TITULO", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "TITULO", Global.System.Data.DataRowVersion.Original, true, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_TITULO", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "TITULO", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_INGRESO", Global.System.Data.SqlDbType.[Date], 0, Global.System.Data.ParameterDirection.Input, 0, 0, "INGRESO", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@IsNull_EGRESO", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "EGRESO", Global.System.Data.DataRowVersion.Original, true, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_EGRESO", Global.System.Data.SqlDbType.[Date], 0, Global.System.Data.ParameterDirection.Input, 0, 0, "EGRESO", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_ANTIGUEDAD_ACUMULADA", Global.System.Data.SqlDbType.Real, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "ANTIGUEDAD_ACUMULADA", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_CONDICION", Global.System.Data.SqlDbType.TinyInt, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "CONDICION", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_CODIGO_SITUACION", Global.System.Data.SqlDbType.SmallInt, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "CODIGO_SITUACION", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_DESCRIPCION_SITUACION", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "DESCRIPCION_SITUACION", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_ANTIGUEDAD", Global.System.Data.SqlDbType.SmallInt, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "ANTIGUEDAD", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_ADHERENTES_OS", Global.System.Data.SqlDbType.SmallInt, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "ADHERENTES_OS", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_ADHERENTES_SF", Global.System.Data.SqlDbType.SmallInt, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "ADHERENTES_SF", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_DEJOS_REGJUB", Global.System.Data.SqlDbType.SmallInt, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "DEJOS_REGJUB", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_CODIGO_CATEGORIA", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "CODIGO_CATEGORIA", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_DESCRIPCION_CATEGORIA", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "DESCRIPCION_CATEGORIA", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@IsNull_FECHA_CATEGORIA", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "FECHA_CATEGORIA", Global.System.Data.DataRowVersion.Original, true, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_FECHA_CATEGORIA", Global.System.Data.SqlDbType.[Date], 0, Global.System.Data.ParameterDirection.Input, 0, 0, "FECHA_CATEGORIA", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_CODIGO_CONVENIO", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "CODIGO_CONVENIO", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_DESCRIPCION_CONVENIO", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "DESCRIPCION_CONVENIO", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@IsNull_CODIGO_FUNCION", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "CODIGO_FUNCION", Global.System.Data.DataRowVersion.Original, true, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_CODIGO_FUNCION", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "CODIGO_FUNCION", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@IsNull_DESCRIPCION_FUNCION", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "DESCRIPCION_FUNCION", Global.System.Data.DataRowVersion.Original, true, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_DESCRIPCION_FUNCION", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "DESCRIPCION_FUNCION", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_CODIGO_AREA", Global.System.Data.SqlDbType.SmallInt, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "CODIGO_AREA", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_DESCRIPCION_AREA", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "DESCRIPCION_AREA", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_CODIGO_PARTICION", Global.System.Data.SqlDbType.SmallInt, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "CODIGO_PARTICION", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_DESCRIPCION_PARTICION", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "DESCRIPCION_PARTICION", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_CORTE_CONTROL", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "CORTE_CONTROL", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_NUMERO_PLANILLA", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "NUMERO_PLANILLA", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@IsNull_NUMERO_RECIBO", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "NUMERO_RECIBO", Global.System.Data.DataRowVersion.Original, true, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_NUMERO_RECIBO", Global.System.Data.SqlDbType.[BigInt], 0, Global.System.Data.ParameterDirection.Input, 0, 0, "NUMERO_RECIBO", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_BASICO", Global.System.Data.SqlDbType.Money, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "BASICO", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_NETO", Global.System.Data.SqlDbType.Money, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "NETO", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_COMPROMISO", Global.System.Data.SqlDbType.Money, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "COMPROMISO", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@IsNull_TIPO_TABLA_DEDUCCION_GANANCIAS", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "TIPO_TABLA_DEDUCCION_GANANCIAS", Global.System.Data.DataRowVersion.Original, true, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_TIPO_TABLA_DEDUCCION_GANANCIAS", Global.System.Data.SqlDbType.SmallInt, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "TIPO_TABLA_DEDUCCION_GANANCIAS", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Private Sub InitConnection()
            Me._connection = New Global.System.Data.SqlClient.SqlConnection()
            Me._connection.ConnectionString = My.MySettings.Default.SWConnectionString
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Private Sub InitCommandCollection()
            Me._commandCollection = New Global.System.Data.SqlClient.SqlCommand(0) {}
            Me._commandCollection(0) = New Global.System.Data.SqlClient.SqlCommand()
            Me._commandCollection(0).Connection = Me.Connection
            Me._commandCollection(0).CommandText = "SELECT ANIO, MES, LIQUIDACION, LEGAJO, NOMBRE, FECHA, TIPO_DOCUMENTO, NUMERO_DOCUM"& _ 
                "ENTO, CUIL, SEXO, ESTADO_CIVIL, TITULO, INGRESO, EGRESO, ANTIGUEDAD_ACUMULADA, C"& _ 
                "ONDICION, CODIGO_SITUACION, DESCRIPCION_SITUACION, ANTIGUEDAD, ADHERENTES_OS, AD"& _ 
                "HERENTES_SF, DEJOS_REGJUB, CODIGO_CATEGORIA, DESCRIPCION_CATEGORIA, FECHA_CATEGO"& _ 
                "RIA, CODIGO_CONVENIO, DESCRIPCION_CONVENIO, CODIGO_FUNCION, DESCRIPCION_FUNCION,"& _ 
                " CODIGO_AREA, DESCRIPCION_AREA, CODIGO_PARTICION, DESCRIPCION_PARTICION, CORTE_C"& _ 
                "ONTROL, NUMERO_PLANILLA, NUMERO_RECIBO, BASICO, NETO, COMPROMISO, TIPO_TABLA_DEDU"& _ 
                "CCION_GANANCIAS FROM dbo.LIQUIDACIONES_RECIBOS"
            Me._commandCollection(0).CommandType = Global.System.Data.CommandType.Text
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0"),  _
         Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter"),  _
         Global.System.ComponentModel.DataObjectMethodAttribute(Global.System.ComponentModel.DataObjectMethodType.Fill, true)>  _
        Public Overloads Overridable Function Fill(ByVal dataTable As SWDataSet.LIQUIDACIONES_RECIBOSDataTable) As Integer
            Me.Adapter.SelectCommand = Me.CommandCollection(0)
            If (Me.ClearBeforeFill = true) Then
                dataTable.Clear
            End If
            Dim returnValue As Integer = Me.Adapter.Fill(dataTable)
            Return returnValue
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0"),  _
         Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter"),  _
         Global.System.ComponentModel.DataObjectMethodAttribute(Global.System.ComponentModel.DataObjectMethodType.[Select], true)>  _
        Public Overloads Overridable Function GetData() As SWDataSet.LIQUIDACIONES_RECIBOSDataTable
            Me.Adapter.SelectCommand = Me.CommandCollection(0)
            Dim dataTable As SWDataSet.LIQUIDACIONES_RECIBOSDataTable = New SWDataSet.LIQUIDACIONES_RECIBOSDataTable()
            Me.Adapter.Fill(dataTable)
            Return dataTable
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0"),  _
         Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter")>  _
        Public Overloads Overridable Function Update(ByVal dataTable As SWDataSet.LIQUIDACIONES_RECIBOSDataTable) As Integer
            Return Me.Adapter.Update(dataTable)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0"),  _
         Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter")>  _
        Public Overloads Overridable Function Update(ByVal dataSet As SWDataSet) As Integer
            Return Me.Adapter.Update(dataSet, "LIQUIDACIONES_RECIBOS")
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0"),  _
         Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter")>  _
        Public Overloads Overridable Function Update(ByVal dataRow As Global.System.Data.DataRow) As Integer
            Return Me.Adapter.Update(New Global.System.Data.DataRow() {dataRow})
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0"),  _
         Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter")>  _
        Public Overloads Overridable Function Update(ByVal dataRows() As Global.System.Data.DataRow) As Integer
            Return Me.Adapter.Update(dataRows)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0"),  _
         Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter"),  _
         Global.System.ComponentModel.DataObjectMethodAttribute(Global.System.ComponentModel.DataObjectMethodType.Delete, true)>  _
        Public Overloads Overridable Function Delete(ByVal Original_ANIO As Short, ByVal Original_MES As Short, ByVal Original_LIQUIDACION As Short, ByVal Original_LEGAJO As Long, ByVal Original_NOMBRE As String, ByVal Original_FECHA As Date, ByVal Original_TIPO_DOCUMENTO As String, ByVal Original_NUMERO_DOCUMENTO As String, ByVal Original_CUIL As String, ByVal Original_SEXO As String, ByVal Original_ESTADO_CIVIL As String, ByVal Original_TITULO As String, ByVal Original_INGRESO As Date, ByVal Original_EGRESO As Global.System.Nullable(Of Date), ByVal Original_ANTIGUEDAD_ACUMULADA As Single, ByVal Original_CONDICION As Byte, ByVal Original_CODIGO_SITUACION As Short, ByVal Original_DESCRIPCION_SITUACION As String, ByVal Original_ANTIGUEDAD As Short, ByVal Original_ADHERENTES_OS As Short, ByVal Original_ADHERENTES_SF As Short, ByVal Original_DEJOS_REGJUB As Short, ByVal Original_CODIGO_CATEGORIA As Integer, ByVal Original_DESCRIPCION_CATEGORIA As String, ByVal Original_FECHA_CATEGORIA As Global.System.Nullable(Of Date), ByVal Original_CODIGO_CONVENIO As Integer, ByVal Original_DESCRIPCION_CONVENIO As String, ByVal Original_CODIGO_FUNCION As Global.System.Nullable(Of Integer), ByVal Original_DESCRIPCION_FUNCION As String, ByVal Original_CODIGO_AREA As Short, ByVal Original_DESCRIPCION_AREA As String, ByVal Original_CODIGO_PARTICION As Short, ByVal Original_DESCRIPCION_PARTICION As String, ByVal Original_CORTE_CONTROL As String, ByVal Original_NUMERO_PLANILLA As Integer, ByVal Original_NUMERO_RECIBO As Global.System.Nullable(Of Long), ByVal Original_BASICO As Decimal, ByVal Original_NETO As Decimal, ByVal Original_COMPROMISO As Decimal, ByVal Original_TIPO_TABLA_DEDUCCION_GANANCIAS As Global.System.Nullable(Of Short)) As Integer
            Me.Adapter.DeleteCommand.Parameters(0).Value = CType(Original_ANIO,Short)
            Me.Adapter.DeleteCommand.Parameters(1).Value = CType(Original_MES,Short)
            Me.Adapter.DeleteCommand.Parameters(2).Value = CType(Original_LIQUIDACION,Short)
            Me.Adapter.DeleteCommand.Parameters(3).Value = CType(Original_LEGAJO,Long)
            If (Original_NOMBRE Is Nothing) Then
                Throw New Global.System.ArgumentNullException("Original_NOMBRE")
            Else
                Me.Adapter.DeleteCommand.Parameters(4).Value = CType(Original_NOMBRE,String)
            End If
            Me.Adapter.DeleteCommand.Parameters(5).Value = CType(Original_FECHA,Date)
            If (Original_TIPO_DOCUMENTO Is Nothing) Then
                Throw New Global.System.ArgumentNullException("Original_TIPO_DOCUMENTO")
            Else
                Me.Adapter.DeleteCommand.Parameters(6).Value = CType(Original_TIPO_DOCUMENTO,String)
            End If
            If (Original_NUMERO_DOCUMENTO Is Nothing) Then
                Throw New Global.System.ArgumentNullException("Original_NUMERO_DOCUMENTO")
            Else
                Me.Adapter.DeleteCommand.Parameters(7).Value = CType(Original_NUMERO_DOCUMENTO,String)
            End If
            If (Original_CUIL Is Nothing) Then
                Me.Adapter.DeleteCommand.Parameters(8).Value = CType(1,Object)
                Me.Adapter.DeleteCommand.Parameters(9).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.DeleteCommand.Parameters(8).Value = CType(0,Object)
                Me.Adapter.DeleteCommand.Parameters(9).Value = CType(Original_CUIL,String)
            End If
            If (Original_SEXO Is Nothing) Then
                Me.Adapter.DeleteCommand.Parameters(10).Value = CType(1,Object)
                Me.Adapter.DeleteCommand.Parameters(11).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.DeleteCommand.Parameters(10).Value = CType(0,Object)
                Me.Adapter.DeleteCommand.Parameters(11).Value = CType(Original_SEXO,String)
            End If
            If (Original_ESTADO_CIVIL Is Nothing) Then
                Throw New Global.System.ArgumentNullException("Original_ESTADO_CIVIL")
            Else
                Me.Adapter.DeleteCommand.Parameters(12).Value = CType(Original_ESTADO_CIVIL,String)
            End If
            If (Original_TITULO Is Nothing) Then
                Me.Adapter.DeleteCommand.Parameters(13).Value = CType(1,Object)
                Me.Adapter.DeleteCommand.Parameters(14).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.DeleteCommand.Parameters(13).Value = CType(0,Object)
                Me.Adapter.DeleteCommand.Parameters(14).Value = CType(Original_TITULO,String)
            End If
            Me.Adapter.DeleteCommand.Parameters(15).Value = CType(Original_INGRESO,Date)
            If (Original_EGRESO.HasValue = true) Then
                Me.Adapter.DeleteCommand.Parameters(16).Value = CType(0,Object)
                Me.Adapter.DeleteCommand.Parameters(17).Value = CType(Original_EGRESO.Value,Date)
            Else
                Me.Adapter.DeleteCommand.Parameters(16).Value = CType(1,Object)
                Me.Adapter.DeleteCommand.Parameters(17).Value = Global.System.DBNull.Value
            End If
            Me.Adapter.DeleteCommand.Parameters(18).Value = CType(Original_ANTIGUEDAD_ACUMULADA,Single)
            Me.Adapter.DeleteCommand.Parameters(19).Value = CType(Original_CONDICION,Byte)
            Me.Adapter.DeleteCommand.Parameters(20).Value = CType(Original_CODIGO_SITUACION,Short)
            If (Original_DESCRIPCION_SITUACION Is Nothing) Then
                Throw New Global.System.ArgumentNullException("Original_DESCRIPCION_SITUACION")
            Else
                Me.Adapter.DeleteCommand.Parameters(21).Value = CType(Original_DESCRIPCION_SITUACION,String)
            End If
            Me.Adapter.DeleteCommand.Parameters(22).Value = CType(Original_ANTIGUEDAD,Short)
            Me.Adapter.DeleteCommand.Parameters(23).Value = CType(Original_ADHERENTES_OS,Short)
            Me.Adapter.DeleteCommand.Parameters(24).Value = CType(Original_ADHERENTES_SF,Short)
            Me.Adapter.DeleteCommand.Parameters(25).Value = CType(Original_DEJOS_REGJUB,Short)
            Me.Adapter.DeleteCommand.Parameters(26).Value = CType(Original_CODIGO_CATEGORIA,Integer)
            If (Original_DESCRIPCION_CATEGORIA Is Nothing) Then
                Throw New Global.System.ArgumentNullException("Original_DESCRIPCION_CATEGORIA")
            Else
                Me.Adapter.DeleteCommand.Parameters(27).Value = CType(Original_DESCRIPCION_CATEGORIA,String)
            End If
            If (Original_FECHA_CATEGORIA.HasValue = true) Then
                Me.Adapter.DeleteCommand.Parameters(28).Value = CType(0,Object)
                Me.Adapter.DeleteCommand.Parameters(29).Value = CType(Original_FECHA_CATEGORIA.Value,Date)
            Else
                Me.Adapter.DeleteCommand.Parameters(28).Value = CType(1,Object)
                Me.Adapter.DeleteCommand.Parameters(29).Value = Global.System.DBNull.Value
            End If
            Me.Adapter.DeleteCommand.Parameters(30).Value = CType(Original_CODIGO_CONVENIO,Integer)
            If (Original_DESCRIPCION_CONVENIO Is Nothing) Then
                Throw New Global.System.ArgumentNullException("Original_DESCRIPCION_CONVENIO")
            Else
                Me.Adapter.DeleteCommand.Parameters(31).Value = CType(Original_DESCRIPCION_CONVENIO,String)
            End If
            If (Original_CODIGO_FUNCION.HasValue = true) Then
                Me.Adapter.DeleteCommand.Parameters(32).Value = CType(0,Object)
                Me.Adapter.DeleteCommand.Parameters(33).Value = CType(Original_CODIGO_FUNCION.Value,Integer)
            Else
                Me.Adapter.DeleteCommand.Parameters(32).Value = CType(1,Object)
                Me.Adapter.DeleteCommand.Parameters(33).Value = Global.System.DBNull.Value
            End If
            If (Original_DESCRIPCION_FUNCION Is Nothing) Then
                Me.Adapter.DeleteCommand.Parameters(34).Value = CType(1,Object)
                Me.Adapter.DeleteCommand.Parameters(35).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.DeleteCommand.Parameters(34).Value = CType(0,Object)
                Me.Adapter.DeleteCommand.Parameters(35).Value = CType(Original_DESCRIPCION_FUNCION,String)
            End If
            Me.Adapter.DeleteCommand.Parameters(36).Value = CType(Original_CODIGO_AREA,Short)
            If (Original_DESCRIPCION_AREA Is Nothing) Then
                Throw New Global.System.ArgumentNullException("Original_DESCRIPCION_AREA")
            Else
                Me.Adapter.DeleteCommand.Parameters(37).Value = CType(Original_DESCRIPCION_AREA,String)
            End If
            Me.Adapter.DeleteCommand.Parameters(38).Value = CType(Original_CODIGO_PARTICION,Short)
            If (Original_DESCRIPCION_PARTICION Is Nothing) Then
                Throw New Global.System.ArgumentNullException("Original_DESCRIPCION_PARTICION")
            Else
                Me.Adapter.DeleteCommand.Parameters(39).Value = CType(Original_DESCRIPCION_PARTICION,String)
            End If
            If (Original_CORTE_CONTROL Is Nothing) Then
                Throw New Global.System.ArgumentNullException("Original_CORTE_CONTROL")
            Else
                Me.Adapter.DeleteCommand.Parameters(40).Value = CType(Original_CORTE_CONTROL,String)
            End If
            Me.Adapter.DeleteCommand.Parameters(41).Value = CType(Original_NUMERO_PLANILLA,Integer)
            If (Original_NUMERO_RECIBO.HasValue = true) Then
                Me.Adapter.DeleteCommand.Parameters(42).Value = CType(0,Object)
                Me.Adapter.DeleteCommand.Parameters(43).Value = CType(Original_NUMERO_RECIBO.Value,Long)
            Else
                Me.Adapter.DeleteCommand.Parameters(42).Value = CType(1,Object)
                Me.Adapter.DeleteCommand.Parameters(43).Value = Global.System.DBNull.Value
            End If
            Me.Adapter.DeleteCommand.Parameters(44).Value = CType(Original_BASICO,Decimal)
            Me.Adapter.DeleteCommand.Parameters(45).Value = CType(Original_NETO,Decimal)
            Me.Adapter.DeleteCommand.Parameters(46).Value = CType(Original_COMPROMISO,Decimal)
            If (Original_TIPO_TABLA_DEDUCCION_GANANCIAS.HasValue = true) Then
                Me.Adapter.DeleteCommand.Parameters(47).Value = CType(0,Object)
                Me.Adapter.DeleteCommand.Parameters(48).Value = CType(Original_TIPO_TABLA_DEDUCCION_GANANCIAS.Value,Short)
            Else
                Me.Adapter.DeleteCommand.Parameters(47).Value = CType(1,Object)
                Me.Adapter.DeleteCommand.Parameters(48).Value = Global.System.DBNull.Value
            End If
            Dim previousConnectionState As Global.System.Data.ConnectionState = Me.Adapter.DeleteCommand.Connection.State
            If ((Me.Adapter.DeleteCommand.Connection.State And Global.System.Data.ConnectionState.Open)  _
                        <> Global.System.Data.ConnectionState.Open) Then
                Me.Adapter.DeleteCommand.Connection.Open
            End If
            Try 
                Dim returnValue As Integer = Me.Adapter.DeleteCommand.ExecuteNonQuery
                Return returnValue
            Finally
                If (previousConnectionState = Global.System.Data.ConnectionState.Closed) Then
                    Me.Adapter.DeleteCommand.Connection.Close
                End If
            End Try
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0"),  _
         Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter"),  _
         Global.System.ComponentModel.DataObjectMethodAttribute(Global.System.ComponentModel.DataObjectMethodType.Insert, true)>  _
        Public Overloads Overridable Function Insert(ByVal ANIO As Short, ByVal MES As Short, ByVal LIQUIDACION As Short, ByVal LEGAJO As Long, ByVal NOMBRE As String, ByVal FECHA As Date, ByVal TIPO_DOCUMENTO As String, ByVal NUMERO_DOCUMENTO As String, ByVal CUIL As String, ByVal SEXO As String, ByVal ESTADO_CIVIL As String, ByVal TITULO As String, ByVal INGRESO As Date, ByVal EGRESO As Global.System.Nullable(Of Date), ByVal ANTIGUEDAD_ACUMULADA As Single, ByVal CONDICION As Byte, ByVal CODIGO_SITUACION As Short, ByVal DESCRIPCION_SITUACION As String, ByVal ANTIGUEDAD As Short, ByVal ADHERENTES_OS As Short, ByVal ADHERENTES_SF As Short, ByVal DEJOS_REGJUB As Short, ByVal CODIGO_CATEGORIA As Integer, ByVal DESCRIPCION_CATEGORIA As String, ByVal FECHA_CATEGORIA As Global.System.Nullable(Of Date), ByVal CODIGO_CONVENIO As Integer, ByVal DESCRIPCION_CONVENIO As String, ByVal CODIGO_FUNCION As Global.System.Nullable(Of Integer), ByVal DESCRIPCION_FUNCION As String, ByVal CODIGO_AREA As Short, ByVal DESCRIPCION_AREA As String, ByVal CODIGO_PARTICION As Short, ByVal DESCRIPCION_PARTICION As String, ByVal CORTE_CONTROL As String, ByVal NUMERO_PLANILLA As Integer, ByVal NUMERO_RECIBO As Global.System.Nullable(Of Long), ByVal BASICO As Decimal, ByVal NETO As Decimal, ByVal COMPROMISO As Decimal, ByVal TIPO_TABLA_DEDUCCION_GANANCIAS As Global.System.Nullable(Of Short)) As Integer
            Me.Adapter.InsertCommand.Parameters(0).Value = CType(ANIO,Short)
            Me.Adapter.InsertCommand.Parameters(1).Value = CType(MES,Short)
            Me.Adapter.InsertCommand.Parameters(2).Value = CType(LIQUIDACION,Short)
            Me.Adapter.InsertCommand.Parameters(3).Value = CType(LEGAJO,Long)
            If (NOMBRE Is Nothing) Then
                Throw New Global.System.ArgumentNullException("NOMBRE")
            Else
                Me.Adapter.InsertCommand.Parameters(4).Value = CType(NOMBRE,String)
            End If
            Me.Adapter.InsertCommand.Parameters(5).Value = CType(FECHA,Date)
            If (TIPO_DOCUMENTO Is Nothing) Then
                Throw New Global.System.ArgumentNullException("TIPO_DOCUMENTO")
            Else
                Me.Adapter.InsertCommand.Parameters(6).Value = CType(TIPO_DOCUMENTO,String)
            End If
            If (NUMERO_DOCUMENTO Is Nothing) Then
                Throw New Global.System.ArgumentNullException("NUMERO_DOCUMENTO")
            Else
                Me.Adapter.InsertCommand.Parameters(7).Value = CType(NUMERO_DOCUMENTO,String)
            End If
            If (CUIL Is Nothing) Then
                Me.Adapter.InsertCommand.Parameters(8).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.InsertCommand.Parameters(8).Value = CType(CUIL,String)
            End If
            If (SEXO Is Nothing) Then
                Me.Adapter.InsertCommand.Parameters(9).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.InsertCommand.Parameters(9).Value = CType(SEXO,String)
            End If
            If (ESTADO_CIVIL Is Nothing) Then
                Throw New Global.System.ArgumentNullException("ESTADO_CIVIL")
            Else
                Me.Adapter.InsertCommand.Parameters(10).Value = CType(ESTADO_CIVIL,String)
            End If
            If (TITULO Is Nothing) Then
                Me.Adapter.InsertCommand.Parameters(11).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.InsertCommand.Parameters(11).Value = CType(TITULO,String)
            End If
            Me.Adapter.InsertCommand.Parameters(12).Value = CType(INGRESO,Date)
            If (EGRESO.HasValue = true) Then
                Me.Adapter.InsertCommand.Parameters(13).Value = CType(EGRESO.Value,Date)
            Else
                Me.Adapter.InsertCommand.Parameters(13).Value = Global.System.DBNull.Value
            End If
            Me.Adapter.InsertCommand.Parameters(14).Value = CType(ANTIGUEDAD_ACUMULADA,Single)
            Me.Adapter.InsertCommand.Parameters(15).Value = CType(CONDICION,Byte)
            Me.Adapter.InsertCommand.Parameters(16).Value = CType(CODIGO_SITUACION,Short)
            If (DESCRIPCION_SITUACION Is Nothing) Then
                Throw New Global.System.ArgumentNullException("DESCRIPCION_SITUACION")
            Else
                Me.Adapter.InsertCommand.Parameters(17).Value = CType(DESCRIPCION_SITUACION,String)
            End If
            Me.Adapter.InsertCommand.Parameters(18).Value = CType(ANTIGUEDAD,Short)
            Me.Adapter.InsertCommand.Parameters(19).Value = CType(ADHERENTES_OS,Short)
            Me.Adapter.InsertCommand.Parameters(20).Value = CType(ADHERENTES_SF,Short)
            Me.Adapter.InsertCommand.Parameters(21).Value = CType(DEJOS_REGJUB,Short)
            Me.Adapter.InsertCommand.Parameters(22).Value = CType(CODIGO_CATEGORIA,Integer)
            If (DESCRIPCION_CATEGORIA Is Nothing) Then
                Throw New Global.System.ArgumentNullException("DESCRIPCION_CATEGORIA")
            Else
                Me.Adapter.InsertCommand.Parameters(23).Value = CType(DESCRIPCION_CATEGORIA,String)
            End If
            If (FECHA_CATEGORIA.HasValue = true) Then
                Me.Adapter.InsertCommand.Parameters(24).Value = CType(FECHA_CATEGORIA.Value,Date)
            Else
                Me.Adapter.InsertCommand.Parameters(24).Value = Global.System.DBNull.Value
            End If
            Me.Adapter.InsertCommand.Parameters(25).Value = CType(CODIGO_CONVENIO,Integer)
            If (DESCRIPCION_CONVENIO Is Nothing) Then
                Throw New Global.System.ArgumentNullException("DESCRIPCION_CONVENIO")
            Else
                Me.Adapter.InsertCommand.Parameters(26).Value = CType(DESCRIPCION_CONVENIO,String)
            End If
            If (CODIGO_FUNCION.HasValue = true) Then
                Me.Adapter.InsertCommand.Parameters(27).Value = CType(CODIGO_FUNCION.Value,Integer)
            Else
                Me.Adapter.InsertCommand.Parameters(27).Value = Global.System.DBNull.Value
            End If
            If (DESCRIPCION_FUNCION Is Nothing) Then
                Me.Adapter.InsertCommand.Parameters(28).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.InsertCommand.Parameters(28).Value = CType(DESCRIPCION_FUNCION,String)
            End If
            Me.Adapter.InsertCommand.Parameters(29).Value = CType(CODIGO_AREA,Short)
            If (DESCRIPCION_AREA Is Nothing) Then
                Throw New Global.System.ArgumentNullException("DESCRIPCION_AREA")
            Else
                Me.Adapter.InsertCommand.Parameters(30).Value = CType(DESCRIPCION_AREA,String)
            End If
            Me.Adapter.InsertCommand.Parameters(31).Value = CType(CODIGO_PARTICION,Short)
            If (DESCRIPCION_PARTICION Is Nothing) Then
                Throw New Global.System.ArgumentNullException("DESCRIPCION_PARTICION")
            Else
                Me.Adapter.InsertCommand.Parameters(32).Value = CType(DESCRIPCION_PARTICION,String)
            End If
            If (CORTE_CONTROL Is Nothing) Then
                Throw New Global.System.ArgumentNullException("CORTE_CONTROL")
            Else
                Me.Adapter.InsertCommand.Parameters(33).Value = CType(CORTE_CONTROL,String)
            End If
            Me.Adapter.InsertCommand.Parameters(34).Value = CType(NUMERO_PLANILLA,Integer)
            If (NUMERO_RECIBO.HasValue = true) Then
                Me.Adapter.InsertCommand.Parameters(35).Value = CType(NUMERO_RECIBO.Value,Long)
            Else
                Me.Adapter.InsertCommand.Parameters(35).Value = Global.System.DBNull.Value
            End If
            Me.Adapter.InsertCommand.Parameters(36).Value = CType(BASICO,Decimal)
            Me.Adapter.InsertCommand.Parameters(37).Value = CType(NETO,Decimal)
            Me.Adapter.InsertCommand.Parameters(38).Value = CType(COMPROMISO,Decimal)
            If (TIPO_TABLA_DEDUCCION_GANANCIAS.HasValue = true) Then
                Me.Adapter.InsertCommand.Parameters(39).Value = CType(TIPO_TABLA_DEDUCCION_GANANCIAS.Value,Short)
            Else
                Me.Adapter.InsertCommand.Parameters(39).Value = Global.System.DBNull.Value
            End If
            Dim previousConnectionState As Global.System.Data.ConnectionState = Me.Adapter.InsertCommand.Connection.State
            If ((Me.Adapter.InsertCommand.Connection.State And Global.System.Data.ConnectionState.Open)  _
                        <> Global.System.Data.ConnectionState.Open) Then
                Me.Adapter.InsertCommand.Connection.Open
            End If
            Try 
                Dim returnValue As Integer = Me.Adapter.InsertCommand.ExecuteNonQuery
                Return returnValue
            Finally
                If (previousConnectionState = Global.System.Data.ConnectionState.Closed) Then
                    Me.Adapter.InsertCommand.Connection.Close
                End If
            End Try
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0"),  _
         Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter"),  _
         Global.System.ComponentModel.DataObjectMethodAttribute(Global.System.ComponentModel.DataObjectMethodType.Update, true)>  _
        Public Overloads Overridable Function Update(ByVal ANIO As Short, ByVal MES As Short, ByVal LIQUIDACION As Short, ByVal LEGAJO As Long, ByVal NOMBRE As String, ByVal FECHA As Date, ByVal TIPO_DOCUMENTO As String, ByVal NUMERO_DOCUMENTO As String, ByVal CUIL As String, ByVal SEXO As String, ByVal ESTADO_CIVIL As String, ByVal TITULO As String, ByVal INGRESO As Date, ByVal EGRESO As Global.System.Nullable(Of Date), ByVal ANTIGUEDAD_ACUMULADA As Single, ByVal CONDICION As Byte, ByVal CODIGO_SITUACION As Short, ByVal DESCRIPCION_SITUACION As String, ByVal ANTIGUEDAD As Short, ByVal ADHERENTES_OS As Short, ByVal ADHERENTES_SF As Short, ByVal DEJOS_REGJUB As Short, ByVal CODIGO_CATEGORIA As Integer, ByVal DESCRIPCION_CATEGORIA As String, ByVal FECHA_CATEGORIA As Global.System.Nullable(Of Date), ByVal CODIGO_CONVENIO As Integer, ByVal DESCRIPCION_CONVENIO As String, ByVal CODIGO_FUNCION As Global.System.Nullable(Of Integer), ByVal DESCRIPCION_FUNCION As String, ByVal CODIGO_AREA As Short, ByVal DESCRIPCION_AREA As String, ByVal CODIGO_PARTICION As Short, ByVal DESCRIPCION_PARTICION As String, ByVal CORTE_CONTROL As String, ByVal NUMERO_PLANILLA As Integer, ByVal NUMERO_RECIBO As Global.System.Nullable(Of Long), ByVal BASICO As Decimal, ByVal NETO As Decimal, ByVal COMPROMISO As Decimal, ByVal TIPO_TABLA_DEDUCCION_GANANCIAS As Global.System.Nullable(Of Short), ByVal Original_ANIO As Short, ByVal Original_MES As Short, ByVal Original_LIQUIDACION As Short, ByVal Original_LEGAJO As Long, ByVal Original_NOMBRE As String, ByVal Original_FECHA As Date, ByVal Original_TIPO_DOCUMENTO As String, ByVal Original_NUMERO_DOCUMENTO As String, ByVal Original_CUIL As String, ByVal Original_SEXO As String, ByVal Original_ESTADO_CIVIL As String, ByVal Original_TITULO As String, ByVal Original_INGRESO As Date, ByVal Original_EGRESO As Global.System.Nullable(Of Date), ByVal Original_ANTIGUEDAD_ACUMULADA As Single, ByVal Original_CONDICION As Byte, ByVal Original_CODIGO_SITUACION As Short, ByVal Original_DESCRIPCION_SITUACION As String, ByVal Original_ANTIGUEDAD As Short, ByVal Original_ADHERENTES_OS As Short, ByVal Original_ADHERENTES_SF As Short, ByVal Original_DEJOS_REGJUB As Short, ByVal Original_CODIGO_CATEGORIA As Integer, ByVal Original_DESCRIPCION_CATEGORIA As String, ByVal Original_FECHA_CATEGORIA As Global.System.Nullable(Of Date), ByVal Original_CODIGO_CONVENIO As Integer, ByVal Original_DESCRIPCION_CONVENIO As String, ByVal Original_CODIGO_FUNCION As Global.System.Nullable(Of Integer), ByVal Original_DESCRIPCION_FUNCION As String, ByVal Original_CODIGO_AREA As Short, ByVal Original_DESCRIPCION_AREA As String, ByVal Original_CODIGO_PARTICION As Short, ByVal Original_DESCRIPCION_PARTICION As String, ByVal Original_CORTE_CONTROL As String, ByVal Original_NUMERO_PLANILLA As Integer, ByVal Original_NUMERO_RECIBO As Global.System.Nullable(Of Long), ByVal Original_BASICO As Decimal, ByVal Original_NETO As Decimal, ByVal Original_COMPROMISO As Decimal, ByVal Original_TIPO_TABLA_DEDUCCION_GANANCIAS As Global.System.Nullable(Of Short)) As Integer
            Me.Adapter.UpdateCommand.Parameters(0).Value = CType(ANIO,Short)
            Me.Adapter.UpdateCommand.Parameters(1).Value = CType(MES,Short)
            Me.Adapter.UpdateCommand.Parameters(2).Value = CType(LIQUIDACION,Short)
            Me.Adapter.UpdateCommand.Parameters(3).Value = CType(LEGAJO,Long)
            If (NOMBRE Is Nothing) Then
                Throw New Global.System.ArgumentNullException("NOMBRE")
            Else
                Me.Adapter.UpdateCommand.Parameters(4).Value = CType(NOMBRE,String)
            End If
            Me.Adapter.UpdateCommand.Parameters(5).Value = CType(FECHA,Date)
            If (TIPO_DOCUMENTO Is Nothing) Then
                Throw New Global.System.ArgumentNullException("TIPO_DOCUMENTO")
            Else
                Me.Adapter.UpdateCommand.Parameters(6).Value = CType(TIPO_DOCUMENTO,String)
            End If
            If (NUMERO_DOCUMENTO Is Nothing) Then
                Throw New Global.System.ArgumentNullException("NUMERO_DOCUMENTO")
            Else
                Me.Adapter.UpdateCommand.Parameters(7).Value = CType(NUMERO_DOCUMENTO,String)
            End If
            If (CUIL Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(8).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(8).Value = CType(CUIL,String)
            End If
            If (SEXO Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(9).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(9).Value = CType(SEXO,String)
            End If
            If (ESTADO_CIVIL Is Nothing) Then
                Throw New Global.System.ArgumentNullException("ESTADO_CIVIL")
            Else
                Me.Adapter.UpdateCommand.Parameters(10).Value = CType(ESTADO_CIVIL,String)
            End If
            If (TITULO Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(11).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(11).Value = CType(TITULO,String)
            End If
            Me.Adapter.UpdateCommand.Parameters(12).Value = CType(INGRESO,Date)
            If (EGRESO.HasValue = true) Then
                Me.Adapter.UpdateCommand.Parameters(13).Value = CType(EGRESO.Value,Date)
            Else
                Me.Adapter.UpdateCommand.Parameters(13).Value = Global.System.DBNull.Value
            End If
            Me.Adapter.UpdateCommand.Parameters(14).Value = CType(ANTIGUEDAD_ACUMULADA,Single)
            Me.Adapter.UpdateCommand.Parameters(15).Value = CType(CONDICION,Byte)
            Me.Adapter.UpdateCommand.Parameters(16).Value = CType(CODIGO_SITUACION,Short)
            If (DESCRIPCION_SITUACION Is Nothing) Then
                Throw New Global.System.ArgumentNullException("DESCRIPCION_SITUACION")
            Else
                Me.Adapter.UpdateCommand.Parameters(17).Value = CType(DESCRIPCION_SITUACION,String)
            End If
            Me.Adapter.UpdateCommand.Parameters(18).Value = CType(ANTIGUEDAD,Short)
            Me.Adapter.UpdateCommand.Parameters(19).Value = CType(ADHERENTES_OS,Short)
            Me.Adapter.UpdateCommand.Parameters(20).Value = CType(ADHERENTES_SF,Short)
            Me.Adapter.UpdateCommand.Parameters(21).Value = CType(DEJOS_REGJUB,Short)
            Me.Adapter.UpdateCommand.Parameters(22).Value = CType(CODIGO_CATEGORIA,Integer)
            If (DESCRIPCION_CATEGORIA Is Nothing) Then
                Throw New Global.System.ArgumentNullException("DESCRIPCION_CATEGORIA")
            Else
                Me.Adapter.UpdateCommand.Parameters(23).Value = CType(DESCRIPCION_CATEGORIA,String)
            End If
            If (FECHA_CATEGORIA.HasValue = true) Then
                Me.Adapter.UpdateCommand.Parameters(24).Value = CType(FECHA_CATEGORIA.Value,Date)
            Else
                Me.Adapter.UpdateCommand.Parameters(24).Value = Global.System.DBNull.Value
            End If
            Me.Adapter.UpdateCommand.Parameters(25).Value = CType(CODIGO_CONVENIO,Integer)
            If (DESCRIPCION_CONVENIO Is Nothing) Then
                Throw New Global.System.ArgumentNullException("DESCRIPCION_CONVENIO")
            Else
                Me.Adapter.UpdateCommand.Parameters(26).Value = CType(DESCRIPCION_CONVENIO,String)
            End If
            If (CODIGO_FUNCION.HasValue = true) Then
                Me.Adapter.UpdateCommand.Parameters(27).Value = CType(CODIGO_FUNCION.Value,Integer)
            Else
                Me.Adapter.UpdateCommand.Parameters(27).Value = Global.System.DBNull.Value
            End If
            If (DESCRIPCION_FUNCION Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(28).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(28).Value = CType(DESCRIPCION_FUNCION,String)
            End If
            Me.Adapter.UpdateCommand.Parameters(29).Value = CType(CODIGO_AREA,Short)
            If (DESCRIPCION_AREA Is Nothing) Then
                Throw New Global.System.ArgumentNullException("DESCRIPCION_AREA")
            Else
                Me.Adapter.UpdateCommand.Parameters(30).Value = CType(DESCRIPCION_AREA,String)
            End If
            Me.Adapter.UpdateCommand.Parameters(31).Value = CType(CODIGO_PARTICION,Short)
            If (DESCRIPCION_PARTICION Is Nothing) Then
                Throw New Global.System.ArgumentNullException("DESCRIPCION_PARTICION")
            Else
                Me.Adapter.UpdateCommand.Parameters(32).Value = CType(DESCRIPCION_PARTICION,String)
            End If
            If (CORTE_CONTROL Is Nothing) Then
                Throw New Global.System.ArgumentNullException("CORTE_CONTROL")
            Else
                Me.Adapter.UpdateCommand.Parameters(33).Value = CType(CORTE_CONTROL,String)
            End If
            Me.Adapter.UpdateCommand.Parameters(34).Value = CType(NUMERO_PLANILLA,Integer)
            If (NUMERO_RECIBO.HasValue = true) Then
                Me.Adapter.UpdateCommand.Parameters(35).Value = CType(NUMERO_RECIBO.Value,Long)
            Else
                Me.Adapter.UpdateCommand.Parameters(35).Value = Global.System.DBNull.Value
            End If
            Me.Adapter.UpdateCommand.Parameters(36).Value = CType(BASICO,Decimal)
            Me.Adapter.UpdateCommand.Parameters(37).Value = CType(NETO,Decimal)
            Me.Adapter.UpdateCommand.Parameters(38).Value = CType(COMPROMISO,Decimal)
            If (TIPO_TABLA_DEDUCCION_GANANCIAS.HasValue = true) Then
                Me.Adapter.UpdateCommand.Parameters(39).Value = CType(TIPO_TABLA_DEDUCCION_GANANCIAS.Value,Short)
            Else
                Me.Adapter.UpdateCommand.Parameters(39).Value = Global.System.DBNull.Value
            End If
            Me.Adapter.UpdateCommand.Parameters(40).Value = CType(Original_ANIO,Short)
            Me.Adapter.UpdateCommand.Parameters(41).Value = CType(Original_MES,Short)
            Me.Adapter.UpdateCommand.Parameters(42).Value = CType(Original_LIQUIDACION,Short)
            Me.Adapter.UpdateCommand.Parameters(43).Value = CType(Original_LEGAJO,Long)
            If (Original_NOMBRE Is Nothing) Then
                Throw New Global.System.ArgumentNullException("Original_NOMBRE")
            Else
                Me.Adapter.UpdateCommand.Parameters(44).Value = CType(Original_NOMBRE,String)
            End If
            Me.Adapter.UpdateCommand.Parameters(45).Value = CType(Original_FECHA,Date)
            If (Original_TIPO_DOCUMENTO Is Nothing) Then
                Throw New Global.System.ArgumentNullException("Original_TIPO_DOCUMENTO")
            Else
                Me.Adapter.UpdateCommand.Parameters(46).Value = CType(Original_TIPO_DOCUMENTO,String)
            End If
            If (Original_NUMERO_DOCUMENTO Is Nothing) Then
                Throw New Global.System.ArgumentNullException("Original_NUMERO_DOCUMENTO")
            Else
                Me.Adapter.UpdateCommand.Parameters(47).Value = CType(Original_NUMERO_DOCUMENTO,String)
            End If
            If (Original_CUIL Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(48).Value = CType(1,Object)
                Me.Adapter.UpdateCommand.Parameters(49).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(48).Value = CType(0,Object)
                Me.Adapter.UpdateCommand.Parameters(49).Value = CType(Original_CUIL,String)
            End If
            If (Original_SEXO Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(50).Value = CType(1,Object)
                Me.Adapter.UpdateCommand.Parameters(51).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(50).Value = CType(0,Object)
                Me.Adapter.UpdateCommand.Parameters(51).Value = CType(Original_SEXO,String)
            End If
            If (Original_ESTADO_CIVIL Is Nothing) Then
                Throw New Global.System.ArgumentNullException("Original_ESTADO_CIVIL")
            Else
                Me.Adapter.UpdateCommand.Parameters(52).Value = CType(Original_ESTADO_CIVIL,String)
            End If
            If (Original_TITULO Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(53).Value = CType(1,Object)
                Me.Adapter.UpdateCommand.Parameters(54).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(53).Value = CType(0,Object)
                Me.Adapter.UpdateCommand.Parameters(54).Value = CType(Original_TITULO,String)
            End If
            Me.Adapter.UpdateCommand.Parameters(55).Value = CType(Original_INGRESO,Date)
            If (Original_EGRESO.HasValue = true) Then
                Me.Adapter.UpdateCommand.Parameters(56).Value = CType(0,Object)
                Me.Adapter.UpdateCommand.Parameters(57).Value = CType(Original_EGRESO.Value,Date)
            Else
                Me.Adapter.UpdateCommand.Parameters(56).Value = CType(1,Object)
                Me.Adapter.UpdateCommand.Parameters(57).Value = Global.System.DBNull.Value
            End If
            Me.Adapter.UpdateCommand.Parameters(58).Value = CType(Original_ANTIGUEDAD_ACUMULADA,Single)
            Me.Adapter.UpdateCommand.Parameters(59).Value = CType(Original_CONDICION,Byte)
            Me.Adapter.UpdateCommand.Parameters(60).Value = CType(Original_CODIGO_SITUACION,Short)
            If (Original_DESCRIPCION_SITUACION Is Nothing) Then
                Throw New Global.System.ArgumentNullException("Original_DESCRIPCION_SITUACION")
            Else
                Me.Adapter.UpdateCommand.Parameters(61).Value = CType(Original_DESCRIPCION_SITUACION,String)
            End If
            Me.Adapter.UpdateCommand.Parameters(62).Value = CType(Original_ANTIGUEDAD,Short)
            Me.Adapter.UpdateCommand.Parameters(63).Value = CType(Original_ADHERENTES_OS,Short)
            Me.Adapter.UpdateCommand.Parameters(64).Value = CType(Original_ADHERENTES_SF,Short)
            Me.Adapter.UpdateCommand.Parameters(65).Value = CType(Original_DEJOS_REGJUB,Short)
            Me.Adapter.UpdateCommand.Parameters(66).Value = CType(Original_CODIGO_CATEGORIA,Integer)
            If (Original_DESCRIPCION_CATEGORIA Is Nothing) Then
                Throw New Global.System.ArgumentNullException("Original_DESCRIPCION_CATEGORIA")
            Else
                Me.Adapter.UpdateCommand.Parameters(67).Value = CType(Original_DESCRIPCION_CATEGORIA,String)
            End If
            If (Original_FECHA_CATEGORIA.HasValue = true) Then
                Me.Adapter.UpdateCommand.Parameters(68).Value = CType(0,Object)
                Me.Adapter.UpdateCommand.Parameters(69).Value = CType(Original_FECHA_CATEGORIA.Value,Date)
            Else
                Me.Adapter.UpdateCommand.Parameters(68).Value = CType(1,Object)
                Me.Adapter.UpdateCommand.Parameters(69).Value = Global.System.DBNull.Value
            End If
            Me.Adapter.UpdateCommand.Parameters(70).Value = CType(Original_CODIGO_CONVENIO,Integer)
            If (Original_DESCRIPCION_CONVENIO Is Nothing) Then
                Throw New Global.System.ArgumentNullException("Original_DESCRIPCION_CONVENIO")
            Else
                Me.Adapter.UpdateCommand.Parameters(71).Value = CType(Original_DESCRIPCION_CONVENIO,String)
            End If
            If (Original_CODIGO_FUNCION.HasValue = true) Then
                Me.Adapter.UpdateCommand.Parameters(72).Value = CType(0,Object)
                Me.Adapter.UpdateCommand.Parameters(73).Value = CType(Original_CODIGO_FUNCION.Value,Integer)
            Else
                Me.Adapter.UpdateCommand.Parameters(72).Value = CType(1,Object)
                Me.Adapter.UpdateCommand.Parameters(73).Value = Global.System.DBNull.Value
            End If
            If (Original_DESCRIPCION_FUNCION Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(74).Value = CType(1,Object)
                Me.Adapter.UpdateCommand.Parameters(75).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(74).Value = CType(0,Object)
                Me.Adapter.UpdateCommand.Parameters(75).Value = CType(Original_DESCRIPCION_FUNCION,String)
            End If
            Me.Adapter.UpdateCommand.Parameters(76).Value = CType(Original_CODIGO_AREA,Short)
            If (Original_DESCRIPCION_AREA Is Nothing) Then
                Throw New Global.System.ArgumentNullException("Original_DESCRIPCION_AREA")
            Else
                Me.Adapter.UpdateCommand.Parameters(77).Value = CType(Original_DESCRIPCION_AREA,String)
            End If
            Me.Adapter.UpdateCommand.Parameters(78).Value = CType(Original_CODIGO_PARTICION,Short)
            If (Original_DESCRIPCION_PARTICION Is Nothing) Then
                Throw New Global.System.ArgumentNullException("Original_DESCRIPCION_PARTICION")
            Else
                Me.Adapter.UpdateCommand.Parameters(79).Value = CType(Original_DESCRIPCION_PARTICION,String)
            End If
            If (Original_CORTE_CONTROL Is Nothing) Then
                Throw New Global.System.ArgumentNullException("Original_CORTE_CONTROL")
            Else
                Me.Adapter.UpdateCommand.Parameters(80).Value = CType(Original_CORTE_CONTROL,String)
            End If
            Me.Adapter.UpdateCommand.Parameters(81).Value = CType(Original_NUMERO_PLANILLA,Integer)
            If (Original_NUMERO_RECIBO.HasValue = true) Then
                Me.Adapter.UpdateCommand.Parameters(82).Value = CType(0,Object)
                Me.Adapter.UpdateCommand.Parameters(83).Value = CType(Original_NUMERO_RECIBO.Value,Long)
            Else
                Me.Adapter.UpdateCommand.Parameters(82).Value = CType(1,Object)
                Me.Adapter.UpdateCommand.Parameters(83).Value = Global.System.DBNull.Value
            End If
            Me.Adapter.UpdateCommand.Parameters(84).Value = CType(Original_BASICO,Decimal)
            Me.Adapter.UpdateCommand.Parameters(85).Value = CType(Original_NETO,Decimal)
            Me.Adapter.UpdateCommand.Parameters(86).Value = CType(Original_COMPROMISO,Decimal)
            If (Original_TIPO_TABLA_DEDUCCION_GANANCIAS.HasValue = true) Then
                Me.Adapter.UpdateCommand.Parameters(87).Value = CType(0,Object)
                Me.Adapter.UpdateCommand.Parameters(88).Value = CType(Original_TIPO_TABLA_DEDUCCION_GANANCIAS.Value,Short)
            Else
                Me.Adapter.UpdateCommand.Parameters(87).Value = CType(1,Object)
                Me.Adapter.UpdateCommand.Parameters(88).Value = Global.System.DBNull.Value
            End If
            Dim previousConnectionState As Global.System.Data.ConnectionState = Me.Adapter.UpdateCommand.Connection.State
            If ((Me.Adapter.UpdateCommand.Connection.State And Global.System.Data.ConnectionState.Open)  _
                        <> Global.System.Data.ConnectionState.Open) Then
                Me.Adapter.UpdateCommand.Connection.Open
            End If
            Try 
                Dim returnValue As Integer = Me.Adapter.UpdateCommand.ExecuteNonQuery
                Return returnValue
            Finally
                If (previousConnectionState = Global.System.Data.ConnectionState.Closed) Then
                    Me.Adapter.UpdateCommand.Connection.Close
                End If
            End Try
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0"),  _
         Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter"),  _
         Global.System.ComponentModel.DataObjectMethodAttribute(Global.System.ComponentModel.DataObjectMethodType.Update, true)>  _
        Public Overloads Overridable Function Update(ByVal NOMBRE As String, ByVal FECHA As Date, ByVal TIPO_DOCUMENTO As String, ByVal NUMERO_DOCUMENTO As String, ByVal CUIL As String, ByVal SEXO As String, ByVal ESTADO_CIVIL As String, ByVal TITULO As String, ByVal INGRESO As Date, ByVal EGRESO As Global.System.Nullable(Of Date), ByVal ANTIGUEDAD_ACUMULADA As Single, ByVal CONDICION As Byte, ByVal CODIGO_SITUACION As Short, ByVal DESCRIPCION_SITUACION As String, ByVal ANTIGUEDAD As Short, ByVal ADHERENTES_OS As Short, ByVal ADHERENTES_SF As Short, ByVal DEJOS_REGJUB As Short, ByVal CODIGO_CATEGORIA As Integer, ByVal DESCRIPCION_CATEGORIA As String, ByVal FECHA_CATEGORIA As Global.System.Nullable(Of Date), ByVal CODIGO_CONVENIO As Integer, ByVal DESCRIPCION_CONVENIO As String, ByVal CODIGO_FUNCION As Global.System.Nullable(Of Integer), ByVal DESCRIPCION_FUNCION As String, ByVal CODIGO_AREA As Short, ByVal DESCRIPCION_AREA As String, ByVal CODIGO_PARTICION As Short, ByVal DESCRIPCION_PARTICION As String, ByVal CORTE_CONTROL As String, ByVal NUMERO_PLANILLA As Integer, ByVal NUMERO_RECIBO As Global.System.Nullable(Of Long), ByVal BASICO As Decimal, ByVal NETO As Decimal, ByVal COMPROMISO As Decimal, ByVal TIPO_TABLA_DEDUCCION_GANANCIAS As Global.System.Nullable(Of Short), ByVal Original_ANIO As Short, ByVal Original_MES As Short, ByVal Original_LIQUIDACION As Short, ByVal Original_LEGAJO As Long, ByVal Original_NOMBRE As String, ByVal Original_FECHA As Date, ByVal Original_TIPO_DOCUMENTO As String, ByVal Original_NUMERO_DOCUMENTO As String, ByVal Original_CUIL As String, ByVal Original_SEXO As String, ByVal Original_ESTADO_CIVIL As String, ByVal Original_TITULO As String, ByVal Original_INGRESO As Date, ByVal Original_EGRESO As Global.System.Nullable(Of Date), ByVal Original_ANTIGUEDAD_ACUMULADA As Single, ByVal Original_CONDICION As Byte, ByVal Original_CODIGO_SITUACION As Short, ByVal Original_DESCRIPCION_SITUACION As String, ByVal Original_ANTIGUEDAD As Short, ByVal Original_ADHERENTES_OS As Short, ByVal Original_ADHERENTES_SF As Short, ByVal Original_DEJOS_REGJUB As Short, ByVal Original_CODIGO_CATEGORIA As Integer, ByVal Original_DESCRIPCION_CATEGORIA As String, ByVal Original_FECHA_CATEGORIA As Global.System.Nullable(Of Date), ByVal Original_CODIGO_CONVENIO As Integer, ByVal Original_DESCRIPCION_CONVENIO As String, ByVal Original_CODIGO_FUNCION As Global.System.Nullable(Of Integer), ByVal Original_DESCRIPCION_FUNCION As String, ByVal Original_CODIGO_AREA As Short, ByVal Original_DESCRIPCION_AREA As String, ByVal Original_CODIGO_PARTICION As Short, ByVal Original_DESCRIPCION_PARTICION As String, ByVal Original_CORTE_CONTROL As String, ByVal Original_NUMERO_PLANILLA As Integer, ByVal Original_NUMERO_RECIBO As Global.System.Nullable(Of Long), ByVal Original_BASICO As Decimal, ByVal Original_NETO As Decimal, ByVal Original_COMPROMISO As Decimal, ByVal Original_TIPO_TABLA_DEDUCCION_GANANCIAS As Global.System.Nullable(Of Short)) As Integer
            Return Me.Update(Original_ANIO, Original_MES, Original_LIQUIDACION, Original_LEGAJO, NOMBRE, FECHA, TIPO_DOCUMENTO, NUMERO_DOCUMENTO, CUIL, SEXO, ESTADO_CIVIL, TITULO, INGRESO, EGRESO, ANTIGUEDAD_ACUMULADA, CONDICION, CODIGO_SITUACION, DESCRIPCION_SITUACION, ANTIGUEDAD, ADHERENTES_OS, ADHERENTES_SF, DEJOS_REGJUB, CODIGO_CATEGORIA, DESCRIPCION_CATEGORIA, FECHA_CATEGORIA, CODIGO_CONVENIO, DESCRIPCION_CONVENIO, CODIGO_FUNCION, DESCRIPCION_FUNCION, CODIGO_AREA, DESCRIPCION_AREA, CODIGO_PARTICION, DESCRIPCION_PARTICION, CORTE_CONTROL, NUMERO_PLANILLA, NUMERO_RECIBO, BASICO, NETO, COMPROMISO, TIPO_TABLA_DEDUCCION_GANANCIAS, Original_ANIO, Original_MES, Original_LIQUIDACION, Original_LEGAJO, Original_NOMBRE, Original_FECHA, Original_TIPO_DOCUMENTO, Original_NUMERO_DOCUMENTO, Original_CUIL, Original_SEXO, Original_ESTADO_CIVIL, Original_TITULO, Original_INGRESO, Original_EGRESO, Original_ANTIGUEDAD_ACUMULADA, Original_CONDICION, Original_CODIGO_SITUACION, Original_DESCRIPCION_SITUACION, Original_ANTIGUEDAD, Original_ADHERENTES_OS, Original_ADHERENTES_SF, Original_DEJOS_REGJUB, Original_CODIGO_CATEGORIA, Original_DESCRIPCION_CATEGORIA, Original_FECHA_CATEGORIA, Original_CODIGO_CONVENIO, Original_DESCRIPCION_CONVENIO, Original_CODIGO_FUNCION, Original_DESCRIPCION_FUNCION, Original_CODIGO_AREA, Original_DESCRIPCION_AREA, Original_CODIGO_PARTICION, Original_DESCRIPCION_PARTICION, Original_CORTE_CONTROL, Original_NUMERO_PLANILLA, Original_NUMERO_RECIBO, Original_BASICO, Original_NETO, Original_COMPROMISO, Original_TIPO_TABLA_DEDUCCION_GANANCIAS)
        End Function
    End Class
    
End Namespace
