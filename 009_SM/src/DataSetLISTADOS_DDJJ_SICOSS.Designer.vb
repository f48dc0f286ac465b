' Typed DataSet DataSetLISTADOS_DDJJ_SICOSS: the tables, columns and rows its callers use (no .xsd ships with the code).
Option Strict Off
Option Explicit On

Partial Public Class DataSetLISTADOS_DDJJ_SICOSS
    Inherits Global.System.Data.DataSet

    Private tableREGISTROS931 As REGISTROS931DataTable

    Public Sub New()
        MyBase.New
        Me.BeginInit
        Me.InitClass
        Me.EndInit
    End Sub

    Public ReadOnly Property REGISTROS931() As REGISTROS931DataTable
        Get
            Return Me.tableREGISTROS931
        End Get
    End Property

    Public Overrides Function Clone() As Global.System.Data.DataSet
        Dim cln As DataSetLISTADOS_DDJJ_SICOSS = CType(MyBase.Clone, DataSetLISTADOS_DDJJ_SICOSS)
        cln.InitVars
        Return cln
    End Function

    Friend Sub InitVars()
        Me.tableREGISTROS931 = CType(MyBase.Tables("REGISTROS931"), REGISTROS931DataTable)
        If (Not (Me.tableREGISTROS931) Is Nothing) Then
            Me.tableREGISTROS931.InitVars
        End If
    End Sub

    Private Sub InitClass()
        Me.DataSetName = "DataSetLISTADOS_DDJJ_SICOSS"
        Me.tableREGISTROS931 = New REGISTROS931DataTable()
        MyBase.Tables.Add(Me.tableREGISTROS931)
    End Sub

    Partial Public Class REGISTROS931DataTable
        Inherits Global.System.Data.TypedTableBase(Of REGISTROS931Row)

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

        Private columnREMUNERACION11 As Global.System.Data.DataColumn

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

        Private columnREMUNERACION_TIPO17 As Global.System.Data.DataColumn

        Private columnREMUNERACION_TIPO18 As Global.System.Data.DataColumn

        Private columnREMUNERACION_TIPO20 As Global.System.Data.DataColumn

        Private columnREMUNERACION_TIPO24 As Global.System.Data.DataColumn

        Private columnREMUNERACION_TIPO31 As Global.System.Data.DataColumn

        Private columnDIAS_TRABAJADOS_MES As Global.System.Data.DataColumn

        Private columnDESCRIPCION_ERROR As Global.System.Data.DataColumn

        Public Sub New()
            MyBase.New
            Me.TableName = "REGISTROS931"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub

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

        Public ReadOnly Property REMUNERACION11Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnREMUNERACION11
            End Get
        End Property

        Public ReadOnly Property REMUNERACION_TIPO3Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnREMUNERACION_TIPO3
            End Get
        End Property

        Public ReadOnly Property REMUNERACION_TIPO4Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnREMUNERACION_TIPO4
            End Get
        End Property

        Public ReadOnly Property REMUNERACION_TIPO5Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnREMUNERACION_TIPO5
            End Get
        End Property

        Public ReadOnly Property REMUNERACION_TIPO6Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnREMUNERACION_TIPO6
            End Get
        End Property

        Public ReadOnly Property REMUNERACION_TIPO7Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnREMUNERACION_TIPO7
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

        Public ReadOnly Property REMUNERACION_TIPO10Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnREMUNERACION_TIPO10
            End Get
        End Property

        Public ReadOnly Property REMUNERACION_TIPO11Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnREMUNERACION_TIPO11
            End Get
        End Property

        Public ReadOnly Property REMUNERACION_TIPO12Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnREMUNERACION_TIPO12
            End Get
        End Property

        Public ReadOnly Property REMUNERACION_TIPO13Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnREMUNERACION_TIPO13
            End Get
        End Property

        Public ReadOnly Property REMUNERACION_TIPO14Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnREMUNERACION_TIPO14
            End Get
        End Property

        Public ReadOnly Property REMUNERACION_TIPO17Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnREMUNERACION_TIPO17
            End Get
        End Property

        Public ReadOnly Property REMUNERACION_TIPO18Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnREMUNERACION_TIPO18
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

        Public ReadOnly Property REMUNERACION_TIPO31Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnREMUNERACION_TIPO31
            End Get
        End Property

        Public ReadOnly Property DIAS_TRABAJADOS_MESColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDIAS_TRABAJADOS_MES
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

        Default Public ReadOnly Property Item(ByVal index As Integer) As REGISTROS931Row
            Get
                Return CType(Me.Rows(index), REGISTROS931Row)
            End Get
        End Property

        Public Event REGISTROS931RowChanging As REGISTROS931RowChangeEventHandler

        Public Event REGISTROS931RowChanged As REGISTROS931RowChangeEventHandler

        Public Event REGISTROS931RowDeleting As REGISTROS931RowChangeEventHandler

        Public Event REGISTROS931RowDeleted As REGISTROS931RowChangeEventHandler

        Public Overloads Sub AddREGISTROS931Row(ByVal row As REGISTROS931Row)
            Me.Rows.Add(row)
        End Sub

        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As REGISTROS931DataTable = CType(MyBase.Clone, REGISTROS931DataTable)
            cln.InitVars
            Return cln
        End Function

        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New REGISTROS931DataTable()
        End Function

        Friend Sub InitVars()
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
            Me.columnREMUNERACION11 = MyBase.Columns("REMUNERACION11")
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
            Me.columnREMUNERACION_TIPO17 = MyBase.Columns("REMUNERACION_TIPO17")
            Me.columnREMUNERACION_TIPO18 = MyBase.Columns("REMUNERACION_TIPO18")
            Me.columnREMUNERACION_TIPO20 = MyBase.Columns("REMUNERACION_TIPO20")
            Me.columnREMUNERACION_TIPO24 = MyBase.Columns("REMUNERACION_TIPO24")
            Me.columnREMUNERACION_TIPO31 = MyBase.Columns("REMUNERACION_TIPO31")
            Me.columnDIAS_TRABAJADOS_MES = MyBase.Columns("DIAS_TRABAJADOS_MES")
            Me.columnDESCRIPCION_ERROR = MyBase.Columns("DESCRIPCION_ERROR")
        End Sub

        Private Sub InitClass()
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
            Me.columnSAC = New Global.System.Data.DataColumn("SAC", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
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
            Me.columnREMUNERACION11 = New Global.System.Data.DataColumn("REMUNERACION11", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnREMUNERACION11)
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
            Me.columnREMUNERACION_TIPO17 = New Global.System.Data.DataColumn("REMUNERACION_TIPO17", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnREMUNERACION_TIPO17)
            Me.columnREMUNERACION_TIPO18 = New Global.System.Data.DataColumn("REMUNERACION_TIPO18", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnREMUNERACION_TIPO18)
            Me.columnREMUNERACION_TIPO20 = New Global.System.Data.DataColumn("REMUNERACION_TIPO20", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnREMUNERACION_TIPO20)
            Me.columnREMUNERACION_TIPO24 = New Global.System.Data.DataColumn("REMUNERACION_TIPO24", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnREMUNERACION_TIPO24)
            Me.columnREMUNERACION_TIPO31 = New Global.System.Data.DataColumn("REMUNERACION_TIPO31", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnREMUNERACION_TIPO31)
            Me.columnDIAS_TRABAJADOS_MES = New Global.System.Data.DataColumn("DIAS_TRABAJADOS_MES", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDIAS_TRABAJADOS_MES)
            Me.columnDESCRIPCION_ERROR = New Global.System.Data.DataColumn("DESCRIPCION_ERROR", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDESCRIPCION_ERROR)
        End Sub

        Public Function NewREGISTROS931Row() As REGISTROS931Row
            Return CType(Me.NewRow, REGISTROS931Row)
        End Function

        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New REGISTROS931Row(builder)
        End Function

        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(REGISTROS931Row)
        End Function

        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            RaiseEvent REGISTROS931RowChanged(Me, New REGISTROS931RowChangeEvent(CType(e.Row, REGISTROS931Row), e.Action))
        End Sub

        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent REGISTROS931RowChanging(Me, New REGISTROS931RowChangeEvent(CType(e.Row, REGISTROS931Row), e.Action))
        End Sub

        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent REGISTROS931RowDeleted(Me, New REGISTROS931RowChangeEvent(CType(e.Row, REGISTROS931Row), e.Action))
        End Sub

        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent REGISTROS931RowDeleting(Me, New REGISTROS931RowChangeEvent(CType(e.Row, REGISTROS931Row), e.Action))
        End Sub

        Public Sub RemoveREGISTROS931Row(ByVal row As REGISTROS931Row)
            Me.Rows.Remove(row)
        End Sub

    End Class

    Partial Public Class REGISTROS931Row
        Inherits Global.System.Data.DataRow

        Private tableREGISTROS931 As REGISTROS931DataTable

        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableREGISTROS931 = CType(Me.Table, REGISTROS931DataTable)
        End Sub

        Public Property OMITIR931() As Boolean
            Get
                Return CType(Me(Me.tableREGISTROS931.OMITIR931Column), Boolean)
            End Get
            Set
                Me(Me.tableREGISTROS931.OMITIR931Column) = value
            End Set
        End Property

        Public Property VALIDO() As Boolean
            Get
                Return CType(Me(Me.tableREGISTROS931.VALIDOColumn), Boolean)
            End Get
            Set
                Me(Me.tableREGISTROS931.VALIDOColumn) = value
            End Set
        End Property

        Public Property LEGAJO() As Long
            Get
                Return CType(Me(Me.tableREGISTROS931.LEGAJOColumn), Long)
            End Get
            Set
                Me(Me.tableREGISTROS931.LEGAJOColumn) = value
            End Set
        End Property

        Public Property CUIL() As String
            Get
                Return CType(Me(Me.tableREGISTROS931.CUILColumn), String)
            End Get
            Set
                Me(Me.tableREGISTROS931.CUILColumn) = value
            End Set
        End Property

        Public Property NOMBRE() As String
            Get
                Return CType(Me(Me.tableREGISTROS931.NOMBREColumn), String)
            End Get
            Set
                Me(Me.tableREGISTROS931.NOMBREColumn) = value
            End Set
        End Property

        Public Property LOCALIDAD() As String
            Get
                Return CType(Me(Me.tableREGISTROS931.LOCALIDADColumn), String)
            End Get
            Set
                Me(Me.tableREGISTROS931.LOCALIDADColumn) = value
            End Set
        End Property

        Public Property CONYUGE() As Boolean
            Get
                Return CType(Me(Me.tableREGISTROS931.CONYUGEColumn), Boolean)
            End Get
            Set
                Me(Me.tableREGISTROS931.CONYUGEColumn) = value
            End Set
        End Property

        Public Property CANTIDAD_HIJOS() As Short
            Get
                Return CType(Me(Me.tableREGISTROS931.CANTIDAD_HIJOSColumn), Short)
            End Get
            Set
                Me(Me.tableREGISTROS931.CANTIDAD_HIJOSColumn) = value
            End Set
        End Property

        Public Property CODIGO_SITUACION() As Short
            Get
                Return CType(Me(Me.tableREGISTROS931.CODIGO_SITUACIONColumn), Short)
            End Get
            Set
                Me(Me.tableREGISTROS931.CODIGO_SITUACIONColumn) = value
            End Set
        End Property

        Public Property CODIGO_CONDICION() As Short
            Get
                Return CType(Me(Me.tableREGISTROS931.CODIGO_CONDICIONColumn), Short)
            End Get
            Set
                Me(Me.tableREGISTROS931.CODIGO_CONDICIONColumn) = value
            End Set
        End Property

        Public Property CODIGO_ACTIVIDAD() As Short
            Get
                Return CType(Me(Me.tableREGISTROS931.CODIGO_ACTIVIDADColumn), Short)
            End Get
            Set
                Me(Me.tableREGISTROS931.CODIGO_ACTIVIDADColumn) = value
            End Set
        End Property

        Public Property CODIGO_ZONA() As Short
            Get
                Return CType(Me(Me.tableREGISTROS931.CODIGO_ZONAColumn), Short)
            End Get
            Set
                Me(Me.tableREGISTROS931.CODIGO_ZONAColumn) = value
            End Set
        End Property

        Public Property PORCENTAJE_APORTE_ADICIONAL_SS() As Decimal
            Get
                Return CType(Me(Me.tableREGISTROS931.PORCENTAJE_APORTE_ADICIONAL_SSColumn), Decimal)
            End Get
            Set
                Me(Me.tableREGISTROS931.PORCENTAJE_APORTE_ADICIONAL_SSColumn) = value
            End Set
        End Property

        Public Property CODIGO_CONTRATACION() As Short
            Get
                Return CType(Me(Me.tableREGISTROS931.CODIGO_CONTRATACIONColumn), Short)
            End Get
            Set
                Me(Me.tableREGISTROS931.CODIGO_CONTRATACIONColumn) = value
            End Set
        End Property

        Public Property CODIGO_OBRA_SOCIAL() As String
            Get
                Return CType(Me(Me.tableREGISTROS931.CODIGO_OBRA_SOCIALColumn), String)
            End Get
            Set
                Me(Me.tableREGISTROS931.CODIGO_OBRA_SOCIALColumn) = value
            End Set
        End Property

        Public Property ADHERENTES_OS() As Short
            Get
                Return CType(Me(Me.tableREGISTROS931.ADHERENTES_OSColumn), Short)
            End Get
            Set
                Me(Me.tableREGISTROS931.ADHERENTES_OSColumn) = value
            End Set
        End Property

        Public Property CODIGO_SINIESTRADO() As Short
            Get
                Return CType(Me(Me.tableREGISTROS931.CODIGO_SINIESTRADOColumn), Short)
            End Get
            Set
                Me(Me.tableREGISTROS931.CODIGO_SINIESTRADOColumn) = value
            End Set
        End Property

        Public Property CORRESPONDE_REDUCCION() As Boolean
            Get
                Return CType(Me(Me.tableREGISTROS931.CORRESPONDE_REDUCCIONColumn), Boolean)
            End Get
            Set
                Me(Me.tableREGISTROS931.CORRESPONDE_REDUCCIONColumn) = value
            End Set
        End Property

        Public Property TIPO_EMPLEADOR() As Byte
            Get
                Return CType(Me(Me.tableREGISTROS931.TIPO_EMPLEADORColumn), Byte)
            End Get
            Set
                Me(Me.tableREGISTROS931.TIPO_EMPLEADORColumn) = value
            End Set
        End Property

        Public Property TRABAJADOR_CONVENCIONADO() As Integer
            Get
                Return CType(Me(Me.tableREGISTROS931.TRABAJADOR_CONVENCIONADOColumn), Integer)
            End Get
            Set
                Me(Me.tableREGISTROS931.TRABAJADOR_CONVENCIONADOColumn) = value
            End Set
        End Property

        Public Property CODIGO_SITUACION_REVISTA1() As String
            Get
                Return CType(Me(Me.tableREGISTROS931.CODIGO_SITUACION_REVISTA1Column), String)
            End Get
            Set
                Me(Me.tableREGISTROS931.CODIGO_SITUACION_REVISTA1Column) = value
            End Set
        End Property

        Public Property DIA_SITUACION_REVISTA1() As String
            Get
                Return CType(Me(Me.tableREGISTROS931.DIA_SITUACION_REVISTA1Column), String)
            End Get
            Set
                Me(Me.tableREGISTROS931.DIA_SITUACION_REVISTA1Column) = value
            End Set
        End Property

        Public Property CODIGO_SITUACION_REVISTA2() As String
            Get
                Return CType(Me(Me.tableREGISTROS931.CODIGO_SITUACION_REVISTA2Column), String)
            End Get
            Set
                Me(Me.tableREGISTROS931.CODIGO_SITUACION_REVISTA2Column) = value
            End Set
        End Property

        Public Property DIA_SITUACION_REVISTA2() As String
            Get
                Return CType(Me(Me.tableREGISTROS931.DIA_SITUACION_REVISTA2Column), String)
            End Get
            Set
                Me(Me.tableREGISTROS931.DIA_SITUACION_REVISTA2Column) = value
            End Set
        End Property

        Public Property CODIGO_SITUACION_REVISTA3() As String
            Get
                Return CType(Me(Me.tableREGISTROS931.CODIGO_SITUACION_REVISTA3Column), String)
            End Get
            Set
                Me(Me.tableREGISTROS931.CODIGO_SITUACION_REVISTA3Column) = value
            End Set
        End Property

        Public Property DIA_SITUACION_REVISTA3() As String
            Get
                Return CType(Me(Me.tableREGISTROS931.DIA_SITUACION_REVISTA3Column), String)
            End Get
            Set
                Me(Me.tableREGISTROS931.DIA_SITUACION_REVISTA3Column) = value
            End Set
        End Property

        Public Property HORAS_TRABAJADAS_MES() As Decimal
            Get
                Return CType(Me(Me.tableREGISTROS931.HORAS_TRABAJADAS_MESColumn), Decimal)
            End Get
            Set
                Me(Me.tableREGISTROS931.HORAS_TRABAJADAS_MESColumn) = value
            End Set
        End Property

        Public Property CANTIDAD_HORAS_EXTRAS() As Short
            Get
                Return CType(Me(Me.tableREGISTROS931.CANTIDAD_HORAS_EXTRASColumn), Short)
            End Get
            Set
                Me(Me.tableREGISTROS931.CANTIDAD_HORAS_EXTRASColumn) = value
            End Set
        End Property

        Public Property PORCENTAJE_TAREA_DIFERENCIAL() As Decimal
            Get
                Return CType(Me(Me.tableREGISTROS931.PORCENTAJE_TAREA_DIFERENCIALColumn), Decimal)
            End Get
            Set
                Me(Me.tableREGISTROS931.PORCENTAJE_TAREA_DIFERENCIALColumn) = value
            End Set
        End Property

        Public Property SCVO() As Boolean
            Get
                Return CType(Me(Me.tableREGISTROS931.SCVOColumn), Boolean)
            End Get
            Set
                Me(Me.tableREGISTROS931.SCVOColumn) = value
            End Set
        End Property

        Public Property REMUNERACION_TOTAL() As Decimal
            Get
                Return CType(Me(Me.tableREGISTROS931.REMUNERACION_TOTALColumn), Decimal)
            End Get
            Set
                Me(Me.tableREGISTROS931.REMUNERACION_TOTALColumn) = value
            End Set
        End Property

        Public Property REMUNERACION1() As Decimal
            Get
                Return CType(Me(Me.tableREGISTROS931.REMUNERACION1Column), Decimal)
            End Get
            Set
                Me(Me.tableREGISTROS931.REMUNERACION1Column) = value
            End Set
        End Property

        Public Property REMUNERACION2() As Decimal
            Get
                Return CType(Me(Me.tableREGISTROS931.REMUNERACION2Column), Decimal)
            End Get
            Set
                Me(Me.tableREGISTROS931.REMUNERACION2Column) = value
            End Set
        End Property

        Public Property REMUNERACION3() As Decimal
            Get
                Return CType(Me(Me.tableREGISTROS931.REMUNERACION3Column), Decimal)
            End Get
            Set
                Me(Me.tableREGISTROS931.REMUNERACION3Column) = value
            End Set
        End Property

        Public Property REMUNERACION4() As Decimal
            Get
                Return CType(Me(Me.tableREGISTROS931.REMUNERACION4Column), Decimal)
            End Get
            Set
                Me(Me.tableREGISTROS931.REMUNERACION4Column) = value
            End Set
        End Property

        Public Property REMUNERACION5() As Decimal
            Get
                Return CType(Me(Me.tableREGISTROS931.REMUNERACION5Column), Decimal)
            End Get
            Set
                Me(Me.tableREGISTROS931.REMUNERACION5Column) = value
            End Set
        End Property

        Public Property REMUNERACION6() As Decimal
            Get
                Return CType(Me(Me.tableREGISTROS931.REMUNERACION6Column), Decimal)
            End Get
            Set
                Me(Me.tableREGISTROS931.REMUNERACION6Column) = value
            End Set
        End Property

        Public Property REMUNERACION7() As Decimal
            Get
                Return CType(Me(Me.tableREGISTROS931.REMUNERACION7Column), Decimal)
            End Get
            Set
                Me(Me.tableREGISTROS931.REMUNERACION7Column) = value
            End Set
        End Property

        Public Property REMUNERACION8() As Decimal
            Get
                Return CType(Me(Me.tableREGISTROS931.REMUNERACION8Column), Decimal)
            End Get
            Set
                Me(Me.tableREGISTROS931.REMUNERACION8Column) = value
            End Set
        End Property

        Public Property REMUNERACION9() As Decimal
            Get
                Return CType(Me(Me.tableREGISTROS931.REMUNERACION9Column), Decimal)
            End Get
            Set
                Me(Me.tableREGISTROS931.REMUNERACION9Column) = value
            End Set
        End Property

        Public Property LRT_FIJO_PAGADO() As Decimal
            Get
                Return CType(Me(Me.tableREGISTROS931.LRT_FIJO_PAGADOColumn), Decimal)
            End Get
            Set
                Me(Me.tableREGISTROS931.LRT_FIJO_PAGADOColumn) = value
            End Set
        End Property

        Public Property LRT_VARIABLE_PAGADO() As Decimal
            Get
                Return CType(Me(Me.tableREGISTROS931.LRT_VARIABLE_PAGADOColumn), Decimal)
            End Get
            Set
                Me(Me.tableREGISTROS931.LRT_VARIABLE_PAGADOColumn) = value
            End Set
        End Property

        Public Property SCVO_PAGADO() As Decimal
            Get
                Return CType(Me(Me.tableREGISTROS931.SCVO_PAGADOColumn), Decimal)
            End Get
            Set
                Me(Me.tableREGISTROS931.SCVO_PAGADOColumn) = value
            End Set
        End Property

        Public Property REMUNERATIVOS() As Decimal
            Get
                Return CType(Me(Me.tableREGISTROS931.REMUNERATIVOSColumn), Decimal)
            End Get
            Set
                Me(Me.tableREGISTROS931.REMUNERATIVOSColumn) = value
            End Set
        End Property

        Public Property DESCUENTO() As Decimal
            Get
                Return CType(Me(Me.tableREGISTROS931.DESCUENTOColumn), Decimal)
            End Get
            Set
                Me(Me.tableREGISTROS931.DESCUENTOColumn) = value
            End Set
        End Property

        Public Property SAC() As Decimal
            Get
                Return CType(Me(Me.tableREGISTROS931.SACColumn), Decimal)
            End Get
            Set
                Me(Me.tableREGISTROS931.SACColumn) = value
            End Set
        End Property

        Public Property NO_REMUNERATIVOS() As Decimal
            Get
                Return CType(Me(Me.tableREGISTROS931.NO_REMUNERATIVOSColumn), Decimal)
            End Get
            Set
                Me(Me.tableREGISTROS931.NO_REMUNERATIVOSColumn) = value
            End Set
        End Property

        Public Property REDONDEO() As Decimal
            Get
                Return CType(Me(Me.tableREGISTROS931.REDONDEOColumn), Decimal)
            End Get
            Set
                Me(Me.tableREGISTROS931.REDONDEOColumn) = value
            End Set
        End Property

        Public Property NO_IMPONIBLE_INDEMNIZACIONES() As Decimal
            Get
                Return CType(Me(Me.tableREGISTROS931.NO_IMPONIBLE_INDEMNIZACIONESColumn), Decimal)
            End Get
            Set
                Me(Me.tableREGISTROS931.NO_IMPONIBLE_INDEMNIZACIONESColumn) = value
            End Set
        End Property

        Public Property TIPO_SICOSS_OTROS_NO_IMPONIBLES() As Decimal
            Get
                Return CType(Me(Me.tableREGISTROS931.TIPO_SICOSS_OTROS_NO_IMPONIBLESColumn), Decimal)
            End Get
            Set
                Me(Me.tableREGISTROS931.TIPO_SICOSS_OTROS_NO_IMPONIBLESColumn) = value
            End Set
        End Property

        Public Property REMUNERACION_ESPERADA_9() As Decimal
            Get
                Return CType(Me(Me.tableREGISTROS931.REMUNERACION_ESPERADA_9Column), Decimal)
            End Get
            Set
                Me(Me.tableREGISTROS931.REMUNERACION_ESPERADA_9Column) = value
            End Set
        End Property

        Public Property REMUNERACION11() As Decimal
            Get
                Return CType(Me(Me.tableREGISTROS931.REMUNERACION11Column), Decimal)
            End Get
            Set
                Me(Me.tableREGISTROS931.REMUNERACION11Column) = value
            End Set
        End Property

        Public Property REMUNERACION_TIPO3() As Decimal
            Get
                Return CType(Me(Me.tableREGISTROS931.REMUNERACION_TIPO3Column), Decimal)
            End Get
            Set
                Me(Me.tableREGISTROS931.REMUNERACION_TIPO3Column) = value
            End Set
        End Property

        Public Property REMUNERACION_TIPO4() As Decimal
            Get
                Return CType(Me(Me.tableREGISTROS931.REMUNERACION_TIPO4Column), Decimal)
            End Get
            Set
                Me(Me.tableREGISTROS931.REMUNERACION_TIPO4Column) = value
            End Set
        End Property

        Public Property REMUNERACION_TIPO5() As Decimal
            Get
                Return CType(Me(Me.tableREGISTROS931.REMUNERACION_TIPO5Column), Decimal)
            End Get
            Set
                Me(Me.tableREGISTROS931.REMUNERACION_TIPO5Column) = value
            End Set
        End Property

        Public Property REMUNERACION_TIPO6() As Decimal
            Get
                Return CType(Me(Me.tableREGISTROS931.REMUNERACION_TIPO6Column), Decimal)
            End Get
            Set
                Me(Me.tableREGISTROS931.REMUNERACION_TIPO6Column) = value
            End Set
        End Property

        Public Property REMUNERACION_TIPO7() As Decimal
            Get
                Return CType(Me(Me.tableREGISTROS931.REMUNERACION_TIPO7Column), Decimal)
            End Get
            Set
                Me(Me.tableREGISTROS931.REMUNERACION_TIPO7Column) = value
            End Set
        End Property

        Public Property REMUNERACION_TIPO8() As Decimal
            Get
                Return CType(Me(Me.tableREGISTROS931.REMUNERACION_TIPO8Column), Decimal)
            End Get
            Set
                Me(Me.tableREGISTROS931.REMUNERACION_TIPO8Column) = value
            End Set
        End Property

        Public Property REMUNERACION_TIPO9() As Decimal
            Get
                Return CType(Me(Me.tableREGISTROS931.REMUNERACION_TIPO9Column), Decimal)
            End Get
            Set
                Me(Me.tableREGISTROS931.REMUNERACION_TIPO9Column) = value
            End Set
        End Property

        Public Property REMUNERACION_TIPO10() As Decimal
            Get
                Return CType(Me(Me.tableREGISTROS931.REMUNERACION_TIPO10Column), Decimal)
            End Get
            Set
                Me(Me.tableREGISTROS931.REMUNERACION_TIPO10Column) = value
            End Set
        End Property

        Public Property REMUNERACION_TIPO11() As Decimal
            Get
                Return CType(Me(Me.tableREGISTROS931.REMUNERACION_TIPO11Column), Decimal)
            End Get
            Set
                Me(Me.tableREGISTROS931.REMUNERACION_TIPO11Column) = value
            End Set
        End Property

        Public Property REMUNERACION_TIPO12() As Decimal
            Get
                Return CType(Me(Me.tableREGISTROS931.REMUNERACION_TIPO12Column), Decimal)
            End Get
            Set
                Me(Me.tableREGISTROS931.REMUNERACION_TIPO12Column) = value
            End Set
        End Property

        Public Property REMUNERACION_TIPO13() As Decimal
            Get
                Return CType(Me(Me.tableREGISTROS931.REMUNERACION_TIPO13Column), Decimal)
            End Get
            Set
                Me(Me.tableREGISTROS931.REMUNERACION_TIPO13Column) = value
            End Set
        End Property

        Public Property REMUNERACION_TIPO14() As Decimal
            Get
                Return CType(Me(Me.tableREGISTROS931.REMUNERACION_TIPO14Column), Decimal)
            End Get
            Set
                Me(Me.tableREGISTROS931.REMUNERACION_TIPO14Column) = value
            End Set
        End Property

        Public Property REMUNERACION_TIPO17() As Decimal
            Get
                Return CType(Me(Me.tableREGISTROS931.REMUNERACION_TIPO17Column), Decimal)
            End Get
            Set
                Me(Me.tableREGISTROS931.REMUNERACION_TIPO17Column) = value
            End Set
        End Property

        Public Property REMUNERACION_TIPO18() As Decimal
            Get
                Return CType(Me(Me.tableREGISTROS931.REMUNERACION_TIPO18Column), Decimal)
            End Get
            Set
                Me(Me.tableREGISTROS931.REMUNERACION_TIPO18Column) = value
            End Set
        End Property

        Public Property REMUNERACION_TIPO20() As Decimal
            Get
                Return CType(Me(Me.tableREGISTROS931.REMUNERACION_TIPO20Column), Decimal)
            End Get
            Set
                Me(Me.tableREGISTROS931.REMUNERACION_TIPO20Column) = value
            End Set
        End Property

        Public Property REMUNERACION_TIPO24() As Decimal
            Get
                Return CType(Me(Me.tableREGISTROS931.REMUNERACION_TIPO24Column), Decimal)
            End Get
            Set
                Me(Me.tableREGISTROS931.REMUNERACION_TIPO24Column) = value
            End Set
        End Property

        Public Property REMUNERACION_TIPO31() As Decimal
            Get
                Return CType(Me(Me.tableREGISTROS931.REMUNERACION_TIPO31Column), Decimal)
            End Get
            Set
                Me(Me.tableREGISTROS931.REMUNERACION_TIPO31Column) = value
            End Set
        End Property

        Public Property DIAS_TRABAJADOS_MES() As Decimal
            Get
                Return CType(Me(Me.tableREGISTROS931.DIAS_TRABAJADOS_MESColumn), Decimal)
            End Get
            Set
                Me(Me.tableREGISTROS931.DIAS_TRABAJADOS_MESColumn) = value
            End Set
        End Property

        Public Property DESCRIPCION_ERROR() As String
            Get
                Return CType(Me(Me.tableREGISTROS931.DESCRIPCION_ERRORColumn), String)
            End Get
            Set
                Me(Me.tableREGISTROS931.DESCRIPCION_ERRORColumn) = value
            End Set
        End Property

    End Class

    Public Class REGISTROS931RowChangeEvent
        Inherits Global.System.EventArgs

        Private eventRow As REGISTROS931Row

        Private eventAction As Global.System.Data.DataRowAction

        Public Sub New(ByVal row As REGISTROS931Row, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        Public ReadOnly Property Row() As REGISTROS931Row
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

    Public Delegate Sub REGISTROS931RowChangeEventHandler(ByVal sender As Object, ByVal e As REGISTROS931RowChangeEvent)

End Class
