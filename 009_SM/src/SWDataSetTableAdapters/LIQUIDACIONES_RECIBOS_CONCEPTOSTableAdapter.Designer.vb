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
    Public Class LIQUIDACIONES_RECIBOS_CONCEPTOSTableAdapter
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
            tableMapping.DataSetTable = "LIQUIDACIONES_RECIBOS_CONCEPTOS"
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
            tableMapping.ColumnMappings.Add("PRINT_PORCENTAJE", "PRINT_PORCENTAJE")
            tableMapping.ColumnMappings.Add("PRINT_PRECIO", "PRINT_PRECIO")
            tableMapping.ColumnMappings.Add("PRINT_CANTIDAD", "PRINT_CANTIDAD")
            tableMapping.ColumnMappings.Add("TIPO_GANANCIAS", "TIPO_GANANCIAS")
            tableMapping.ColumnMappings.Add("PRORRATEAR_GANANCIAS", "PRORRATEAR_GANANCIAS")
            tableMapping.ColumnMappings.Add("CALCULO_ACTIVO", "CALCULO_ACTIVO")
            tableMapping.ColumnMappings.Add("CALCULO_MONTO", "CALCULO_MONTO")
            tableMapping.ColumnMappings.Add("CALCULO_IMPORTE", "CALCULO_IMPORTE")
            tableMapping.ColumnMappings.Add("CALCULO_PORCENTAJE", "CALCULO_PORCENTAJE")
            tableMapping.ColumnMappings.Add("CALCULO_PRECIO", "CALCULO_PRECIO")
            tableMapping.ColumnMappings.Add("CALCULO_CANTIDAD", "CALCULO_CANTIDAD")
            tableMapping.ColumnMappings.Add("CALCULO_VALIDO", "CALCULO_VALIDO")
            Me._adapter.TableMappings.Add(tableMapping)
            Me._adapter.DeleteCommand = New Global.System.Data.SqlClient.SqlCommand()
            Me._adapter.DeleteCommand.Connection = Me.Connection
            Me._adapter.DeleteCommand.CommandText = "DELETE FROM [dbo].[LIQUIDACIONES_RECIBOS_CONCEPTOS] WHERE (([ANIO] = @Original_AN"& _ 
                "IO) AND ([MES] = @Original_MES) AND ([LIQUIDACION] = @Original_LIQUIDACION) AND "& _ 
                "([LEGAJO] = @Original_LEGAJO) AND ([CODIGO] = @Original_CODIGO) AND ([DESCRIPCION"& _ 
                "] = @Original_DESCRIPCION) AND ([TIPO] = @Original_TIPO) AND ([IMPORTE] = @Origin"& _ 
                "al_IMPORTE) AND ([PORCENTAJE] = @Original_PORCENTAJE) AND ([PRECIO] = @Original_P"& _ 
                "RECIO) AND ([CANTIDAD] = @Original_CANTIDAD) AND ([MONTO] = @Original_MONTO) AND "& _ 
                "([PRINT_PORCENTAJE] = @Original_PRINT_PORCENTAJE) AND ([PRINT_PRECIO] = @Origina"& _ 
                "l_PRINT_PRECIO) AND ([PRINT_CANTIDAD] = @Original_PRINT_CANTIDAD) AND ([TIPO_GANA"& _ 
                "NCIAS] = @Original_TIPO_GANANCIAS) AND ([PRORRATEAR_GANANCIAS] = @Original_PRORRA"& _ 
                "TEAR_GANANCIAS) AND ([CALCULO_ACTIVO] = @Original_CALCULO_ACTIVO) AND ([CALCULO_"& _ 
                "MONTO] = @Original_CALCULO_MONTO) AND ([CALCULO_IMPORTE] = @Original_CALCULO_IMPO"& _ 
                "RTE) AND ([CALCULO_PORCENTAJE] = @Original_CALCULO_PORCENTAJE) AND ([CALCULO_PREC"& _ 
                "IO] = @Original_CALCULO_PRECIO) AND ([CALCULO_CANTIDAD] = @Original_CALCULO_CANTI"& _ 
                "DAD) AND ([CALCULO_VALIDO] = @Original_CALCULO_VALIDO))"
            Me._adapter.DeleteCommand.CommandType = Global.System.Data.CommandType.Text
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_ANIO", Global.System.Data.SqlDbType.SmallInt, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "ANIO", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_MES", Global.System.Data.SqlDbType.SmallInt, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "MES", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_LIQUIDACION", Global.System.Data.SqlDbType.SmallInt, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "LIQUIDACION", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_LEGAJO", Global.System.Data.SqlDbType.BigInt, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "LEGAJO", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_CODIGO", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "CODIGO", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_DESCRIPCION", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "DESCRIPCION", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_TIPO", Global.System.Data.SqlDbType.TinyInt, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "TIPO", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_IMPORTE", Global.System.Data.SqlDbType.Float, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "IMPORTE", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_PORCENTAJE", Global.System.Data.SqlDbType.Float, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "PORCENTAJE", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_PRECIO", Global.System.Data.SqlDbType.Float, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "PRECIO", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_CANTIDAD", Global.System.Data.SqlDbType.Float, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "CANTIDAD", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_MONTO", Global.System.Data.SqlDbType.Float, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "MONTO", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_PRINT_PORCENTAJE", Global.System.Data.SqlDbType.Bit, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "PRINT_PORCENTAJE", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_PRINT_PRECIO", Global.System.Data.SqlDbType.Bit, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "PRINT_PRECIO", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_PRINT_CANTIDAD", Global.System.Data.SqlDbType.Bit, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "PRINT_CANTIDAD", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_TIPO_GANANCIAS", Global.System.Data.SqlDbType.TinyInt, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "TIPO_GANANCIAS", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_PRORRATEAR_GANANCIAS", Global.System.Data.SqlDbType.Bit, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "PRORRATEAR_GANANCIAS", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_CALCULO_ACTIVO", Global.System.Data.SqlDbType.TinyInt, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "CALCULO_ACTIVO", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_CALCULO_MONTO", Global.System.Data.SqlDbType.TinyInt, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "CALCULO_MONTO", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_CALCULO_IMPORTE", Global.System.Data.SqlDbType.TinyInt, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "CALCULO_IMPORTE", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_CALCULO_PORCENTAJE", Global.System.Data.SqlDbType.TinyInt, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "CALCULO_PORCENTAJE", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_CALCULO_PRECIO", Global.System.Data.SqlDbType.TinyInt, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "CALCULO_PRECIO", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_CALCULO_CANTIDAD", Global.System.Data.SqlDbType.TinyInt, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "CALCULO_CANTIDAD", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_CALCULO_VALIDO", Global.System.Data.SqlDbType.TinyInt, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "CALCULO_VALIDO", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand = New Global.System.Data.SqlClient.SqlCommand()
            Me._adapter.InsertCommand.Connection = Me.Connection
            Me._adapter.InsertCommand.CommandText = "INSERT INTO [dbo].[LIQUIDACIONES_RECIBOS_CONCEPTOS] ([ANIO], [MES], [LIQUIDACION]"& _ 
                ", [LEGAJO], [CODIGO], [DESCRIPCION], [TIPO], [IMPORTE], [PORCENTAJE], [PRECIO], ["& _ 
                "CANTIDAD], [MONTO], [PRINT_PORCENTAJE], [PRINT_PRECIO], [PRINT_CANTIDAD], [TIPO_G"& _ 
                "ANANCIAS], [PRORRATEAR_GANANCIAS], [CALCULO_ACTIVO], [CALCULO_MONTO], [CALCULO_IM"& _ 
                "PORTE], [CALCULO_PORCENTAJE], [CALCULO_PRECIO], [CALCULO_CANTIDAD], [CALCULO_VALIDO"& _ 
                "]) VALUES (@ANIO, @MES, @LIQUIDACION, @LEGAJO, @CODIGO, @DESCRIPCION, @TIPO, @IMP"& _ 
                "ORTE, @PORCENTAJE, @PRECIO, @CANTIDAD, @MONTO, @PRINT_PORCENTAJE, @PRINT_PRECIO, "& _ 
                "@PRINT_CANTIDAD, @TIPO_GANANCIAS, @PRORRATEAR_GANANCIAS, @CALCULO_ACTIVO, @CALCUL"& _ 
                "O_MONTO, @CALCULO_IMPORTE, @CALCULO_PORCENTAJE, @CALCULO_PRECIO, @CALCULO_CANTIDA"& _ 
                "D, @CALCULO_VALIDO);"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"SELECT ANIO, MES, LIQUIDACION, LEGAJO, CODIGO, DESCRIPCI"& _ 
                "ON, TIPO, IMPORTE, PORCENTAJE, PRECIO, CANTIDAD, MONTO, PRINT_PORCENTAJE, PRINT_P"& _ 
                "RECIO, PRINT_CANTIDAD, TIPO_GANANCIAS, PRORRATEAR_GANANCIAS, CALCULO_ACTIVO, CALC"& _ 
                "ULO_MONTO, CALCULO_IMPORTE, CALCULO_PORCENTAJE, CALCULO_PRECIO, CALCULO_CANTIDAD,"& _ 
                " CALCULO_VALIDO FROM LIQUIDACIONES_RECIBOS_CONCEPTOS WHERE (ANIO = @ANIO) AND (CO"& _ 
                "DIGO = @CODIGO) AND (LEGAJO = @LEGAJO) AND (LIQUIDACION = @LIQUIDACION) AND (MES "& _ 
                "= @MES)"
            Me._adapter.InsertCommand.CommandType = Global.System.Data.CommandType.Text
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@ANIO", Global.System.Data.SqlDbType.SmallInt, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "ANIO", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@MES", Global.System.Data.SqlDbType.SmallInt, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "MES", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@LIQUIDACION", Global.System.Data.SqlDbType.SmallInt, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "LIQUIDACION", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@LEGAJO", Global.System.Data.SqlDbType.BigInt, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "LEGAJO", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@CODIGO", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "CODIGO", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@DESCRIPCION", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "DESCRIPCION", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@TIPO", Global.System.Data.SqlDbType.TinyInt, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "TIPO", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@IMPORTE", Global.System.Data.SqlDbType.Float, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "IMPORTE", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@PORCENTAJE", Global.System.Data.SqlDbType.Float, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "PORCENTAJE", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@PRECIO", Global.System.Data.SqlDbType.Float, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "PRECIO", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@CANTIDAD", Global.System.Data.SqlDbType.Float, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "CANTIDAD", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@MONTO", Global.System.Data.SqlDbType.Float, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "MONTO", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@PRINT_PORCENTAJE", Global.System.Data.SqlDbType.Bit, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "PRINT_PORCENTAJE", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@PRINT_PRECIO", Global.System.Data.SqlDbType.Bit, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "PRINT_PRECIO", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@PRINT_CANTIDAD", Global.System.Data.SqlDbType.Bit, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "PRINT_CANTIDAD", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@TIPO_GANANCIAS", Global.System.Data.SqlDbType.TinyInt, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "TIPO_GANANCIAS", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@PRORRATEAR_GANANCIAS", Global.System.Data.SqlDbType.Bit, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "PRORRATEAR_GANANCIAS", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@CALCULO_ACTIVO", Global.System.Data.SqlDbType.TinyInt, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "CALCULO_ACTIVO", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@CALCULO_MONTO", Global.System.Data.SqlDbType.TinyInt, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "CALCULO_MONTO", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@CALCULO_IMPORTE", Global.System.Data.SqlDbType.TinyInt, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "CALCULO_IMPORTE", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@CALCULO_PORCENTAJE", Global.System.Data.SqlDbType.TinyInt, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "CALCULO_PORCENTAJE", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@CALCULO_PRECIO", Global.System.Data.SqlDbType.TinyInt, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "CALCULO_PRECIO", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@CALCULO_CANTIDAD", Global.System.Data.SqlDbType.TinyInt, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "CALCULO_CANTIDAD", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@CALCULO_VALIDO", Global.System.Data.SqlDbType.TinyInt, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "CALCULO_VALIDO", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand = New Global.System.Data.SqlClient.SqlCommand()
            Me._adapter.UpdateCommand.Connection = Me.Connection
            Me._adapter.UpdateCommand.CommandText = "UPDATE [dbo].[LIQUIDACIONES_RECIBOS_CONCEPTOS] SET [ANIO] = @ANIO, [MES] = @MES, "& _ 
                "[LIQUIDACION] = @LIQUIDACION, [LEGAJO] = @LEGAJO, [CODIGO] = @CODIGO, [DESCRIPCIO"& _ 
                "N] = @DESCRIPCION, [TIPO] = @TIPO, [IMPORTE] = @IMPORTE, [PORCENTAJE] = @PORCENTA"& _ 
                "JE, [PRECIO] = @PRECIO, [CANTIDAD] = @CANTIDAD, [MONTO] = @MONTO, [PRINT_PORCENTA"& _ 
                "JE] = @PRINT_PORCENTAJE, [PRINT_PRECIO] = @PRINT_PRECIO, [PRINT_CANTIDAD] = @PRIN"& _ 
                "T_CANTIDAD, [TIPO_GANANCIAS] = @TIPO_GANANCIAS, [PRORRATEAR_GANANCIAS] = @PRORRAT"& _ 
                "EAR_GANANCIAS, [CALCULO_ACTIVO] = @CALCULO_ACTIVO, [CALCULO_MONTO] = @CALCULO_MON"& _ 
                "TO, [CALCULO_IMPORTE] = @CALCULO_IMPORTE, [CALCULO_PORCENTAJE] = @CALCULO_PORCENT"& _ 
                "AJE, [CALCULO_PRECIO] = @CALCULO_PRECIO, [CALCULO_CANTIDAD] = @CALCULO_CANTIDAD, "& _ 
                "[CALCULO_VALIDO] = @CALCULO_VALIDO WHERE (([ANIO] = @Original_ANIO) AND ([MES] = "& _ 
                "@Original_MES) AND ([LIQUIDACION] = @Original_LIQUIDACION) AND ([LEGAJO] = @Orig"& _ 
                "inal_LEGAJO) AND ([CODIGO] = @Original_CODIGO) AND ([DESCRIPCION] = @Original_DES"& _ 
                "CRIPCION) AND ([TIPO] = @Original_TIPO) AND ([IMPORTE] = @Original_IMPORTE) AND ("& _ 
                "[PORCENTAJE] = @Original_PORCENTAJE) AND ([PRECIO] = @Original_PRECIO) AND ([CANT"& _ 
                "IDAD] = @Original_CANTIDAD) AND ([MONTO] = @Original_MONTO) AND ([PRINT_PORCENTAJ"& _ 
                "E] = @Original_PRINT_PORCENTAJE) AND ([PRINT_PRECIO] = @Original_PRINT_PRECIO) AN"& _ 
                "D ([PRINT_CANTIDAD] = @Original_PRINT_CANTIDAD) AND ([TIPO_GANANCIAS] = @Original"& _ 
                "_TIPO_GANANCIAS) AND ([PRORRATEAR_GANANCIAS] = @Original_PRORRATEAR_GANANCIAS) AN"& _ 
                "D ([CALCULO_ACTIVO] = @Original_CALCULO_ACTIVO) AND ([CALCULO_MONTO] = @Original_"& _ 
                "CALCULO_MONTO) AND ([CALCULO_IMPORTE] = @Original_CALCULO_IMPORTE) AND ([CALCULO_"& _ 
                "PORCENTAJE] = @Original_CALCULO_PORCENTAJE) AND ([CALCULO_PRECIO] = @Original_CAL"& _ 
                "CULO_PRECIO) AND ([CALCULO_CANTIDAD] = @Original_CALCULO_CANTIDAD) AND ([CALCULO_"& _ 
                "VALIDO] = @Original_CALCULO_VALIDO));"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"SELECT ANIO, MES, LIQUIDACION, LEGAJO, CODIGO,"& _ 
                " DESCRIPCION, TIPO, IMPORTE, PORCENTAJE, PRECIO, CANTIDAD, MONTO, PRINT_PORCENTAJ"& _ 
                "E, PRINT_PRECIO, PRINT_CANTIDAD, TIPO_GANANCIAS, PRORRATEAR_GANANCIAS, CALCULO_AC"& _ 
                "TIVO, CALCULO_MONTO, CALCULO_IMPORTE, CALCULO_PORCENTAJE, CALCULO_PRECIO, CALCULO"& _ 
                "_CANTIDAD, CALCULO_VALIDO FROM LIQUIDACIONES_RECIBOS_CONCEPTOS WHERE (ANIO = @ANI"& _ 
                "O) AND (CODIGO = @CODIGO) AND (LEGAJO = @LEGAJO) AND (LIQUIDACION = @LIQUIDACION)"& _ 
                " AND (MES = @MES)"
            Me._adapter.UpdateCommand.CommandType = Global.System.Data.CommandType.Text
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@ANIO", Global.System.Data.SqlDbType.SmallInt, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "ANIO", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@MES", Global.System.Data.SqlDbType.SmallInt, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "MES", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@LIQUIDACION", Global.System.Data.SqlDbType.SmallInt, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "LIQUIDACION", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@LEGAJO", Global.System.Data.SqlDbType.BigInt, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "LEGAJO", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@CODIGO", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "CODIGO", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@DESCRIPCION", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "DESCRIPCION", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@TIPO", Global.System.Data.SqlDbType.TinyInt, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "TIPO", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@IMPORTE", Global.System.Data.SqlDbType.Float, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "IMPORTE", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@PORCENTAJE", Global.System.Data.SqlDbType.Float, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "PORCENTAJE", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@PRECIO", Global.System.Data.SqlDbType.Float, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "PRECIO", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@CANTIDAD", Global.System.Data.SqlDbType.Float, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "CANTIDAD", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@MONTO", Global.System.Data.SqlDbType.Float, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "MONTO", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@PRINT_PORCENTAJE", Global.System.Data.SqlDbType.Bit, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "PRINT_PORCENTAJE", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@PRINT_PRECIO", Global.System.Data.SqlDbType.Bit, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "PRINT_PRECIO", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@PRINT_CANTIDAD", Global.System.Data.SqlDbType.Bit, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "PRINT_CANTIDAD", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@TIPO_GANANCIAS", Global.System.Data.SqlDbType.TinyInt, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "TIPO_GANANCIAS", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@PRORRATEAR_GANANCIAS", Global.System.Data.SqlDbType.Bit, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "PRORRATEAR_GANANCIAS", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@CALCULO_ACTIVO", Global.System.Data.SqlDbType.TinyInt, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "CALCULO_ACTIVO", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@CALCULO_MONTO", Global.System.Data.SqlDbType.TinyInt, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "CALCULO_MONTO", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@CALCULO_IMPORTE", Global.System.Data.SqlDbType.TinyInt, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "CALCULO_IMPORTE", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@CALCULO_PORCENTAJE", Global.System.Data.SqlDbType.TinyInt, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "CALCULO_PORCENTAJE", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@CALCULO_PRECIO", Global.System.Data.SqlDbType.TinyInt, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "CALCULO_PRECIO", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@CALCULO_CANTIDAD", Global.System.Data.SqlDbType.TinyInt, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "CALCULO_CANTIDAD", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@CALCULO_VALIDO", Global.System.Data.SqlDbType.TinyInt, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "CALCULO_VALIDO", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_ANIO", Global.System.Data.SqlDbType.SmallInt, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "ANIO", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_MES", Global.System.Data.SqlDbType.SmallInt, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "MES", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_LIQUIDACION", Global.System.Data.SqlDbType.SmallInt, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "LIQUIDACION", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_LEGAJO", Global.System.Data.SqlDbType.BigInt, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "LEGAJO", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_CODIGO", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "CODIGO", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_DESCRIPCION", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "DESCRIPCION", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_TIPO", Global.System.Data.SqlDbType.TinyInt, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "TIPO", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_IMPORTE", Global.System.Data.SqlDbType.Float, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "IMPORTE", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_PORCENTAJE", Global.System.Data.SqlDbType.Float, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "PORCENTAJE", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_PRECIO", Global.System.Data.SqlDbType.Float, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "PRECIO", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_CANTIDAD", Global.System.Data.SqlDbType.Float, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "CANTIDAD", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_MONTO", Global.System.Data.SqlDbType.Float, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "MONTO", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_PRINT_PORCENTAJE", Global.System.Data.SqlDbType.Bit, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "PRINT_PORCENTAJE", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_PRINT_PRECIO", Global.System.Data.SqlDbType.Bit, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "PRINT_PRECIO", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_PRINT_CANTIDAD", Global.System.Data.SqlDbType.Bit, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "PRINT_CANTIDAD", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_TIPO_GANANCIAS", Global.System.Data.SqlDbType.TinyInt, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "TIPO_GANANCIAS", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_PRORRATEAR_GANANCIAS", Global.System.Data.SqlDbType.Bit, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "PRORRATEAR_GANANCIAS", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_CALCULO_ACTIVO", Global.System.Data.SqlDbType.TinyInt, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "CALCULO_ACTIVO", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_CALCULO_MONTO", Global.System.Data.SqlDbType.TinyInt, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "CALCULO_MONTO", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_CALCULO_IMPORTE", Global.System.Data.SqlDbType.TinyInt, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "CALCULO_IMPORTE", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_CALCULO_PORCENTAJE", Global.System.Data.SqlDbType.TinyInt, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "CALCULO_PORCENTAJE", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_CALCULO_PRECIO", Global.System.Data.SqlDbType.TinyInt, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "CALCULO_PRECIO", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_CALCULO_CANTIDAD", Global.System.Data.SqlDbType.TinyInt, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "CALCULO_CANTIDAD", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_CALCULO_VALIDO", Global.System.Data.SqlDbType.TinyInt, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "CALCULO_VALIDO", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Private Sub InitConnection()
            Me._connection = New Global.System.Data.SqlClient.SqlConnection()
            Me._connection.ConnectionString = Global.SM.My.MySettings.Default.SWConnectionString
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0")>  _
        Private Sub InitCommandCollection()
            Me._commandCollection = New Global.System.Data.SqlClient.SqlCommand(0) {}
            Me._commandCollection(0) = New Global.System.Data.SqlClient.SqlCommand()
            Me._commandCollection(0).Connection = Me.Connection
            Me._commandCollection(0).CommandText = "SELECT ANIO, MES, LIQUIDACION, LEGAJO, CODIGO, DESCRIPCION, TIPO, IMPORTE, PORCEN"& _ 
                "TAJE, PRECIO, CANTIDAD, MONTO, PRINT_PORCENTAJE, PRINT_PRECIO, PRINT_CANTIDAD, T"& _ 
                "IPO_GANANCIAS, PRORRATEAR_GANANCIAS, CALCULO_ACTIVO, CALCULO_MONTO, CALCULO_IMPOR"& _ 
                "TE, CALCULO_PORCENTAJE, CALCULO_PRECIO, CALCULO_CANTIDAD, CALCULO_VALIDO FROM dbo"& _ 
                ".LIQUIDACIONES_RECIBOS_CONCEPTOS"
            Me._commandCollection(0).CommandType = Global.System.Data.CommandType.Text
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0"),  _
         Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter"),  _
         Global.System.ComponentModel.DataObjectMethodAttribute(Global.System.ComponentModel.DataObjectMethodType.Fill, true)>  _
        Public Overloads Overridable Function Fill(ByVal dataTable As SWDataSet.LIQUIDACIONES_RECIBOS_CONCEPTOSDataTable) As Integer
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
        Public Overloads Overridable Function GetData() As SWDataSet.LIQUIDACIONES_RECIBOS_CONCEPTOSDataTable
            Me.Adapter.SelectCommand = Me.CommandCollection(0)
            Dim dataTable As SWDataSet.LIQUIDACIONES_RECIBOS_CONCEPTOSDataTable = New SWDataSet.LIQUIDACIONES_RECIBOS_CONCEPTOSDataTable()
            Me.Adapter.Fill(dataTable)
            Return dataTable
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0"),  _
         Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter")>  _
        Public Overloads Overridable Function Update(ByVal dataTable As SWDataSet.LIQUIDACIONES_RECIBOS_CONCEPTOSDataTable) As Integer
            Return Me.Adapter.Update(dataTable)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "15.0.0.0"),  _
         Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter")>  _
        Public Overloads Overridable Function Update(ByVal dataSet As SWDataSet) As Integer
            Return Me.Adapter.Update(dataSet, "LIQUIDACIONES_RECIBOS_CONCEPTOS")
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
        Public Overloads Overridable Function Delete(ByVal Original_ANIO As Short, ByVal Original_MES As Short, ByVal Original_LIQUIDACION As Short, ByVal Original_LEGAJO As Long, ByVal Original_CODIGO As Integer, ByVal Original_DESCRIPCION As String, ByVal Original_TIPO As Byte, ByVal Original_IMPORTE As Double, ByVal Original_PORCENTAJE As Double, ByVal Original_PRECIO As Double, ByVal Original_CANTIDAD As Double, ByVal Original_MONTO As Double, ByVal Original_PRINT_PORCENTAJE As Boolean, ByVal Original_PRINT_PRECIO As Boolean, ByVal Original_PRINT_CANTIDAD As Boolean, ByVal Original_TIPO_GANANCIAS As Byte, ByVal Original_PRORRATEAR_GANANCIAS As Boolean, ByVal Original_CALCULO_ACTIVO As Byte, ByVal Original_CALCULO_MONTO As Byte, ByVal Original_CALCULO_IMPORTE As Byte, ByVal Original_CALCULO_PORCENTAJE As Byte, ByVal Original_CALCULO_PRECIO As Byte, ByVal Original_CALCULO_CANTIDAD As Byte, ByVal Original_CALCULO_VALIDO As Byte) As Integer
            Me.Adapter.DeleteCommand.Parameters(0).Value = CType(Original_ANIO,Short)
            Me.Adapter.DeleteCommand.Parameters(1).Value = CType(Original_MES,Short)
            Me.Adapter.DeleteCommand.Parameters(2).Value = CType(Original_LIQUIDACION,Short)
            Me.Adapter.DeleteCommand.Parameters(3).Value = CType(Original_LEGAJO,Long)
            Me.Adapter.DeleteCommand.Parameters(4).Value = CType(Original_CODIGO,Integer)
            If (Original_DESCRIPCION Is Nothing) Then
                Throw New Global.System.ArgumentNullException("Original_DESCRIPCION")
            Else
                Me.Adapter.DeleteCommand.Parameters(5).Value = CType(Original_DESCRIPCION,String)
            End If
            Me.Adapter.DeleteCommand.Parameters(6).Value = CType(Original_TIPO,Byte)
            Me.Adapter.DeleteCommand.Parameters(7).Value = CType(Original_IMPORTE,Double)
            Me.Adapter.DeleteCommand.Parameters(8).Value = CType(Original_PORCENTAJE,Double)
            Me.Adapter.DeleteCommand.Parameters(9).Value = CType(Original_PRECIO,Double)
            Me.Adapter.DeleteCommand.Parameters(10).Value = CType(Original_CANTIDAD,Double)
            Me.Adapter.DeleteCommand.Parameters(11).Value = CType(Original_MONTO,Double)
            Me.Adapter.DeleteCommand.Parameters(12).Value = CType(Original_PRINT_PORCENTAJE,Boolean)
            Me.Adapter.DeleteCommand.Parameters(13).Value = CType(Original_PRINT_PRECIO,Boolean)
            Me.Adapter.DeleteCommand.Parameters(14).Value = CType(Original_PRINT_CANTIDAD,Boolean)
            Me.Adapter.DeleteCommand.Parameters(15).Value = CType(Original_TIPO_GANANCIAS,Byte)
            Me.Adapter.DeleteCommand.Parameters(16).Value = CType(Original_PRORRATEAR_GANANCIAS,Boolean)
            Me.Adapter.DeleteCommand.Parameters(17).Value = CType(Original_CALCULO_ACTIVO,Byte)
            Me.Adapter.DeleteCommand.Parameters(18).Value = CType(Original_CALCULO_MONTO,Byte)
            Me.Adapter.DeleteCommand.Parameters(19).Value = CType(Original_CALCULO_IMPORTE,Byte)
            Me.Adapter.DeleteCommand.Parameters(20).Value = CType(Original_CALCULO_PORCENTAJE,Byte)
            Me.Adapter.DeleteCommand.Parameters(21).Value = CType(Original_CALCULO_PRECIO,Byte)
            Me.Adapter.DeleteCommand.Parameters(22).Value = CType(Original_CALCULO_CANTIDAD,Byte)
            Me.Adapter.DeleteCommand.Parameters(23).Value = CType(Original_CALCULO_VALIDO,Byte)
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
        Public Overloads Overridable Function Insert(ByVal ANIO As Short, ByVal MES As Short, ByVal LIQUIDACION As Short, ByVal LEGAJO As Long, ByVal CODIGO As Integer, ByVal DESCRIPCION As String, ByVal TIPO As Byte, ByVal IMPORTE As Double, ByVal PORCENTAJE As Double, ByVal PRECIO As Double, ByVal CANTIDAD As Double, ByVal MONTO As Double, ByVal PRINT_PORCENTAJE As Boolean, ByVal PRINT_PRECIO As Boolean, ByVal PRINT_CANTIDAD As Boolean, ByVal TIPO_GANANCIAS As Byte, ByVal PRORRATEAR_GANANCIAS As Boolean, ByVal CALCULO_ACTIVO As Byte, ByVal CALCULO_MONTO As Byte, ByVal CALCULO_IMPORTE As Byte, ByVal CALCULO_PORCENTAJE As Byte, ByVal CALCULO_PRECIO As Byte, ByVal CALCULO_CANTIDAD As Byte, ByVal CALCULO_VALIDO As Byte) As Integer
            Me.Adapter.InsertCommand.Parameters(0).Value = CType(ANIO,Short)
            Me.Adapter.InsertCommand.Parameters(1).Value = CType(MES,Short)
            Me.Adapter.InsertCommand.Parameters(2).Value = CType(LIQUIDACION,Short)
            Me.Adapter.InsertCommand.Parameters(3).Value = CType(LEGAJO,Long)
            Me.Adapter.InsertCommand.Parameters(4).Value = CType(CODIGO,Integer)
            If (DESCRIPCION Is Nothing) Then
                Throw New Global.System.ArgumentNullException("DESCRIPCION")
            Else
                Me.Adapter.InsertCommand.Parameters(5).Value = CType(DESCRIPCION,String)
            End If
            Me.Adapter.InsertCommand.Parameters(6).Value = CType(TIPO,Byte)
            Me.Adapter.InsertCommand.Parameters(7).Value = CType(IMPORTE,Double)
            Me.Adapter.InsertCommand.Parameters(8).Value = CType(PORCENTAJE,Double)
            Me.Adapter.InsertCommand.Parameters(9).Value = CType(PRECIO,Double)
            Me.Adapter.InsertCommand.Parameters(10).Value = CType(CANTIDAD,Double)
            Me.Adapter.InsertCommand.Parameters(11).Value = CType(MONTO,Double)
            Me.Adapter.InsertCommand.Parameters(12).Value = CType(PRINT_PORCENTAJE,Boolean)
            Me.Adapter.InsertCommand.Parameters(13).Value = CType(PRINT_PRECIO,Boolean)
            Me.Adapter.InsertCommand.Parameters(14).Value = CType(PRINT_CANTIDAD,Boolean)
            Me.Adapter.InsertCommand.Parameters(15).Value = CType(TIPO_GANANCIAS,Byte)
            Me.Adapter.InsertCommand.Parameters(16).Value = CType(PRORRATEAR_GANANCIAS,Boolean)
            Me.Adapter.InsertCommand.Parameters(17).Value = CType(CALCULO_ACTIVO,Byte)
            Me.Adapter.InsertCommand.Parameters(18).Value = CType(CALCULO_MONTO,Byte)
            Me.Adapter.InsertCommand.Parameters(19).Value = CType(CALCULO_IMPORTE,Byte)
            Me.Adapter.InsertCommand.Parameters(20).Value = CType(CALCULO_PORCENTAJE,Byte)
            Me.Adapter.InsertCommand.Parameters(21).Value = CType(CALCULO_PRECIO,Byte)
            Me.Adapter.InsertCommand.Parameters(22).Value = CType(CALCULO_CANTIDAD,Byte)
            Me.Adapter.InsertCommand.Parameters(23).Value = CType(CALCULO_VALIDO,Byte)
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
        Public Overloads Overridable Function Update(ByVal ANIO As Short, ByVal MES As Short, ByVal LIQUIDACION As Short, ByVal LEGAJO As Long, ByVal CODIGO As Integer, ByVal DESCRIPCION As String, ByVal TIPO As Byte, ByVal IMPORTE As Double, ByVal PORCENTAJE As Double, ByVal PRECIO As Double, ByVal CANTIDAD As Double, ByVal MONTO As Double, ByVal PRINT_PORCENTAJE As Boolean, ByVal PRINT_PRECIO As Boolean, ByVal PRINT_CANTIDAD As Boolean, ByVal TIPO_GANANCIAS As Byte, ByVal PRORRATEAR_GANANCIAS As Boolean, ByVal CALCULO_ACTIVO As Byte, ByVal CALCULO_MONTO As Byte, ByVal CALCULO_IMPORTE As Byte, ByVal CALCULO_PORCENTAJE As Byte, ByVal CALCULO_PRECIO As Byte, ByVal CALCULO_CANTIDAD As Byte, ByVal CALCULO_VALIDO As Byte, ByVal Original_ANIO As Short, ByVal Original_MES As Short, ByVal Original_LIQUIDACION As Short, ByVal Original_LEGAJO As Long, ByVal Original_CODIGO As Integer, ByVal Original_DESCRIPCION As String, ByVal Original_TIPO As Byte, ByVal Original_IMPORTE As Double, ByVal Original_PORCENTAJE As Double, ByVal Original_PRECIO As Double, ByVal Original_CANTIDAD As Double, ByVal Original_MONTO As Double, ByVal Original_PRINT_PORCENTAJE As Boolean, ByVal Original_PRINT_PRECIO As Boolean, ByVal Original_PRINT_CANTIDAD As Boolean, ByVal Original_TIPO_GANANCIAS As Byte, ByVal Original_PRORRATEAR_GANANCIAS As Boolean, ByVal Original_CALCULO_ACTIVO As Byte, ByVal Original_CALCULO_MONTO As Byte, ByVal Original_CALCULO_IMPORTE As Byte, ByVal Original_CALCULO_PORCENTAJE As Byte, ByVal Original_CALCULO_PRECIO As Byte, ByVal Original_CALCULO_CANTIDAD As Byte, ByVal Original_CALCULO_VALIDO As Byte) As Integer
            Me.Adapter.UpdateCommand.Parameters(0).Value = CType(ANIO,Short)
            Me.Adapter.UpdateCommand.Parameters(1).Value = CType(MES,Short)
            Me.Adapter.UpdateCommand.Parameters(2).Value = CType(LIQUIDACION,Short)
            Me.Adapter.UpdateCommand.Parameters(3).Value = CType(LEGAJO,Long)
            Me.Adapter.UpdateCommand.Parameters(4).Value = CType(CODIGO,Integer)
            If (DESCRIPCION Is Nothing) Then
                Throw New Global.System.ArgumentNullException("DESCRIPCION")
            Else
                Me.Adapter.UpdateCommand.Parameters(5).Value = CType(DESCRIPCION,String)
            End If
            Me.Adapter.UpdateCommand.Parameters(6).Value = CType(TIPO,Byte)
            Me.Adapter.UpdateCommand.Parameters(7).Value = CType(IMPORTE,Double)
            Me.Adapter.UpdateCommand.Parameters(8).Value = CType(PORCENTAJE,Double)
            Me.Adapter.UpdateCommand.Parameters(9).Value = CType(PRECIO,Double)
            Me.Adapter.UpdateCommand.Parameters(10).Value = CType(CANTIDAD,Double)
            Me.Adapter.UpdateCommand.Parameters(11).Value = CType(MONTO,Double)
            Me.Adapter.UpdateCommand.Parameters(12).Value = CType(PRINT_PORCENTAJE,Boolean)
            Me.Adapter.UpdateCommand.Parameters(13).Value = CType(PRINT_PRECIO,Boolean)
            Me.Adapter.UpdateCommand.Parameters(14).Value = CType(PRINT_CANTIDAD,Boolean)
            Me.Adapter.UpdateCommand.Parameters(15).Value = CType(TIPO_GANANCIAS,Byte)
            Me.Adapter.UpdateCommand.Parameters(16).Value = CType(PRORRATEAR_GANANCIAS,Boolean)
            Me.Adapter.UpdateCommand.Parameters(17).Value = CType(CALCULO_ACTIVO,Byte)
            Me.Adapter.UpdateCommand.Parameters(18).Value = CType(CALCULO_MONTO,Byte)
            Me.Adapter.UpdateCommand.Parameters(19).Value = CType(CALCULO_IMPORTE,Byte)
            Me.Adapter.UpdateCommand.Parameters(20).Value = CType(CALCULO_PORCENTAJE,Byte)
            Me.Adapter.UpdateCommand.Parameters(21).Value = CType(CALCULO_PRECIO,Byte)
            Me.Adapter.UpdateCommand.Parameters(22).Value = CType(CALCULO_CANTIDAD,Byte)
            Me.Adapter.UpdateCommand.Parameters(23).Value = CType(CALCULO_VALIDO,Byte)
            Me.Adapter.UpdateCommand.Parameters(24).Value = CType(Original_ANIO,Short)
            Me.Adapter.UpdateCommand.Parameters(25).Value = CType(Original_MES,Short)
            Me.Adapter.UpdateCommand.Parameters(26).Value = CType(Original_LIQUIDACION,Short)
            Me.Adapter.UpdateCommand.Parameters(27).Value = CType(Original_LEGAJO,Long)
            Me.Adapter.UpdateCommand.Parameters(28).Value = CType(Original_CODIGO,Integer)
            If (Original_DESCRIPCION Is Nothing) Then
                Throw New Global.System.ArgumentNullException("Original_DESCRIPCION")
            Else
                Me.Adapter.UpdateCommand.Parameters(29).Value = CType(Original_DESCRIPCION,String)
            End If
            Me.Adapter.UpdateCommand.Parameters(30).Value = CType(Original_TIPO,Byte)
            Me.Adapter.UpdateCommand.Parameters(31).Value = CType(Original_IMPORTE,Double)
            Me.Adapter.UpdateCommand.Parameters(32).Value = CType(Original_PORCENTAJE,Double)
            Me.Adapter.UpdateCommand.Parameters(33).Value = CType(Original_PRECIO,Double)
            Me.Adapter.UpdateCommand.Parameters(34).Value = CType(Original_CANTIDAD,Double)
            Me.Adapter.UpdateCommand.Parameters(35).Value = CType(Original_MONTO,Double)
            Me.Adapter.UpdateCommand.Parameters(36).Value = CType(Original_PRINT_PORCENTAJE,Boolean)
            Me.Adapter.UpdateCommand.Parameters(37).Value = CType(Original_PRINT_PRECIO,Boolean)
            Me.Adapter.UpdateCommand.Parameters(38).Value = CType(Original_PRINT_CANTIDAD,Boolean)
            Me.Adapter.UpdateCommand.Parameters(39).Value = CType(Original_TIPO_GANANCIAS,Byte)
            Me.Adapter.UpdateCommand.Parameters(40).Value = CType(Original_PRORRATEAR_GANANCIAS,Boolean)
            Me.Adapter.UpdateCommand.Parameters(41).Value = CType(Original_CALCULO_ACTIVO,Byte)
            Me.Adapter.UpdateCommand.Parameters(42).Value = CType(Original_CALCULO_MONTO,Byte)
            Me.Adapter.UpdateCommand.Parameters(43).Value = CType(Original_CALCULO_IMPORTE,Byte)
            Me.Adapter.UpdateCommand.Parameters(44).Value = CType(Original_CALCULO_PORCENTAJE,Byte)
            Me.Adapter.UpdateCommand.Parameters(45).Value = CType(Original_CALCULO_PRECIO,Byte)
            Me.Adapter.UpdateCommand.Parameters(46).Value = CType(Original_CALCULO_CANTIDAD,Byte)
            Me.Adapter.UpdateCommand.Parameters(47).Value = CType(Original_CALCULO_VALIDO,Byte)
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
        Public Overloads Overridable Function Update(ByVal DESCRIPCION As String, ByVal TIPO As Byte, ByVal IMPORTE As Double, ByVal PORCENTAJE As Double, ByVal PRECIO As Double, ByVal CANTIDAD As Double, ByVal MONTO As Double, ByVal PRINT_PORCENTAJE As Boolean, ByVal PRINT_PRECIO As Boolean, ByVal PRINT_CANTIDAD As Boolean, ByVal TIPO_GANANCIAS As Byte, ByVal PRORRATEAR_GANANCIAS As Boolean, ByVal CALCULO_ACTIVO As Byte, ByVal CALCULO_MONTO As Byte, ByVal CALCULO_IMPORTE As Byte, ByVal CALCULO_PORCENTAJE As Byte, ByVal CALCULO_PRECIO As Byte, ByVal CALCULO_CANTIDAD As Byte, ByVal CALCULO_VALIDO As Byte, ByVal Original_ANIO As Short, ByVal Original_MES As Short, ByVal Original_LIQUIDACION As Short, ByVal Original_LEGAJO As Long, ByVal Original_CODIGO As Integer, ByVal Original_DESCRIPCION As String, ByVal Original_TIPO As Byte, ByVal Original_IMPORTE As Double, ByVal Original_PORCENTAJE As Double, ByVal Original_PRECIO As Double, ByVal Original_CANTIDAD As Double, ByVal Original_MONTO As Double, ByVal Original_PRINT_PORCENTAJE As Boolean, ByVal Original_PRINT_PRECIO As Boolean, ByVal Original_PRINT_CANTIDAD As Boolean, ByVal Original_TIPO_GANANCIAS As Byte, ByVal Original_PRORRATEAR_GANANCIAS As Boolean, ByVal Original_CALCULO_ACTIVO As Byte, ByVal Original_CALCULO_MONTO As Byte, ByVal Original_CALCULO_IMPORTE As Byte, ByVal Original_CALCULO_PORCENTAJE As Byte, ByVal Original_CALCULO_PRECIO As Byte, ByVal Original_CALCULO_CANTIDAD As Byte, ByVal Original_CALCULO_VALIDO As Byte) As Integer
            Return Me.Update(Original_ANIO, Original_MES, Original_LIQUIDACION, Original_LEGAJO, Original_CODIGO, DESCRIPCION, TIPO, IMPORTE, PORCENTAJE, PRECIO, CANTIDAD, MONTO, PRINT_PORCENTAJE, PRINT_PRECIO, PRINT_CANTIDAD, TIPO_GANANCIAS, PRORRATEAR_GANANCIAS, CALCULO_ACTIVO, CALCULO_MONTO, CALCULO_IMPORTE, CALCULO_PORCENTAJE, CALCULO_PRECIO, CALCULO_CANTIDAD, CALCULO_VALIDO, Original_ANIO, Original_MES, Original_LIQUIDACION, Original_LEGAJO, Original_CODIGO, Original_DESCRIPCION, Original_TIPO, Original_IMPORTE, Original_PORCENTAJE, Original_PRECIO, Original_CANTIDAD, Original_MONTO, Original_PRINT_PORCENTAJE, Original_PRINT_PRECIO, Original_PRINT_CANTIDAD, Original_TIPO_GANANCIAS, Original_PRORRATEAR_GANANCIAS, Original_CALCULO_ACTIVO, Original_CALCULO_MONTO, Original_CALCULO_IMPORTE, Original_CALCULO_PORCENTAJE, Original_CALCULO_PRECIO, Original_CALCULO_CANTIDAD, Original_CALCULO_VALIDO)
        End Function
    End Class
    
End Namespace
