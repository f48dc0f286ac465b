' Typed DataSet DataSetImpresionRecibos: the tables, columns and rows its callers use (no .xsd ships with the code).
Option Strict Off
Option Explicit On

Partial Public Class DataSetImpresionRecibos
    Inherits Global.System.Data.DataSet

    Private tableLIQUIDACIONES_RECIBOS As LIQUIDACIONES_RECIBOSDataTable

    Public Sub New()
        MyBase.New
        Me.BeginInit
        Me.InitClass
        Me.EndInit
    End Sub

    Public ReadOnly Property LIQUIDACIONES_RECIBOS() As LIQUIDACIONES_RECIBOSDataTable
        Get
            Return Me.tableLIQUIDACIONES_RECIBOS
        End Get
    End Property

    Public Overrides Function Clone() As Global.System.Data.DataSet
        Dim cln As DataSetImpresionRecibos = CType(MyBase.Clone, DataSetImpresionRecibos)
        cln.InitVars
        Return cln
    End Function

    Friend Sub InitVars()
        Me.tableLIQUIDACIONES_RECIBOS = CType(MyBase.Tables("LIQUIDACIONES_RECIBOS"), LIQUIDACIONES_RECIBOSDataTable)
        If (Not (Me.tableLIQUIDACIONES_RECIBOS) Is Nothing) Then
            Me.tableLIQUIDACIONES_RECIBOS.InitVars
        End If
    End Sub

    Private Sub InitClass()
        Me.DataSetName = "DataSetImpresionRecibos"
        Me.tableLIQUIDACIONES_RECIBOS = New LIQUIDACIONES_RECIBOSDataTable()
        MyBase.Tables.Add(Me.tableLIQUIDACIONES_RECIBOS)
    End Sub

    Partial Public Class LIQUIDACIONES_RECIBOSDataTable
        Inherits Global.System.Data.TypedTableBase(Of LIQUIDACIONES_RECIBOSRow)

        Private columnANIO As Global.System.Data.DataColumn

        Private columnMES As Global.System.Data.DataColumn

        Private columnLIQUIDACION As Global.System.Data.DataColumn

        Private columnLEGAJO As Global.System.Data.DataColumn

        Private columnNOMBRE As Global.System.Data.DataColumn

        Private columnFECHA As Global.System.Data.DataColumn

        Private columnTIPO_DOCUMENTO As Global.System.Data.DataColumn

        Private columnNUMERO_DOCUMENTO As Global.System.Data.DataColumn

        Private columnCUIL As Global.System.Data.DataColumn

        Private columnSEXO As Global.System.Data.DataColumn

        Private columnESTADO_CIVIL As Global.System.Data.DataColumn

        Private columnTITULO As Global.System.Data.DataColumn

        Private columnINGRESO As Global.System.Data.DataColumn

        Private columnEGRESO As Global.System.Data.DataColumn

        Private columnANTIGUEDAD_ACUMULADA As Global.System.Data.DataColumn

        Private columnCONDICION As Global.System.Data.DataColumn

        Private columnCODIGO_SITUACION As Global.System.Data.DataColumn

        Private columnDESCRIPCION_SITUACION As Global.System.Data.DataColumn

        Private columnANTIGUEDAD As Global.System.Data.DataColumn

        Private columnADHERENTES_OS As Global.System.Data.DataColumn

        Private columnADHERENTES_SF As Global.System.Data.DataColumn

        Private columnDEJOS_REGJUB As Global.System.Data.DataColumn

        Private columnCODIGO_CATEGORIA As Global.System.Data.DataColumn

        Private columnDESCRIPCION_CATEGORIA As Global.System.Data.DataColumn

        Private columnFECHA_CATEGORIA As Global.System.Data.DataColumn

        Private columnCODIGO_CONVENIO As Global.System.Data.DataColumn

        Private columnDESCRIPCION_CONVENIO As Global.System.Data.DataColumn

        Private columnCODIGO_FUNCION As Global.System.Data.DataColumn

        Private columnDESCRIPCION_FUNCION As Global.System.Data.DataColumn

        Private columnCODIGO_AREA As Global.System.Data.DataColumn

        Private columnDESCRIPCION_AREA As Global.System.Data.DataColumn

        Private columnCODIGO_PARTICION As Global.System.Data.DataColumn

        Private columnDESCRIPCION_PARTICION As Global.System.Data.DataColumn

        Private columnCORTE_CONTROL As Global.System.Data.DataColumn

        Private columnNUMERO_PLANILLA As Global.System.Data.DataColumn

        Private columnNUMERO_RECIBO As Global.System.Data.DataColumn

        Private columnBASICO As Global.System.Data.DataColumn

        Private columnNETO As Global.System.Data.DataColumn

        Private columnCOMPROMISO As Global.System.Data.DataColumn

        Private columnTIPO_TABLA_DEDUCCION_GANANCIAS As Global.System.Data.DataColumn

        Private columnFECHA_PAGO As Global.System.Data.DataColumn

        Private columnSICOSS_FORMA_PAGO As Global.System.Data.DataColumn

        Private columnMAIL As Global.System.Data.DataColumn

        Private columnFECHA_MAIL As Global.System.Data.DataColumn

        Private columnUSUARIO As Global.System.Data.DataColumn

        Private columnF_ALTA As Global.System.Data.DataColumn

        Private columnF_MODI As Global.System.Data.DataColumn

        Public Sub New()
            MyBase.New
            Me.TableName = "LIQUIDACIONES_RECIBOS"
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

        Public ReadOnly Property NOMBREColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNOMBRE
            End Get
        End Property

        Public ReadOnly Property FECHAColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnFECHA
            End Get
        End Property

        Public ReadOnly Property TIPO_DOCUMENTOColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTIPO_DOCUMENTO
            End Get
        End Property

        Public ReadOnly Property NUMERO_DOCUMENTOColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNUMERO_DOCUMENTO
            End Get
        End Property

        Public ReadOnly Property CUILColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCUIL
            End Get
        End Property

        Public ReadOnly Property SEXOColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSEXO
            End Get
        End Property

        Public ReadOnly Property ESTADO_CIVILColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnESTADO_CIVIL
            End Get
        End Property

        Public ReadOnly Property TITULOColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTITULO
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

        Public ReadOnly Property ANTIGUEDAD_ACUMULADAColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnANTIGUEDAD_ACUMULADA
            End Get
        End Property

        Public ReadOnly Property CONDICIONColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCONDICION
            End Get
        End Property

        Public ReadOnly Property CODIGO_SITUACIONColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCODIGO_SITUACION
            End Get
        End Property

        Public ReadOnly Property DESCRIPCION_SITUACIONColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDESCRIPCION_SITUACION
            End Get
        End Property

        Public ReadOnly Property ANTIGUEDADColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnANTIGUEDAD
            End Get
        End Property

        Public ReadOnly Property ADHERENTES_OSColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnADHERENTES_OS
            End Get
        End Property

        Public ReadOnly Property ADHERENTES_SFColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnADHERENTES_SF
            End Get
        End Property

        Public ReadOnly Property DEJOS_REGJUBColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDEJOS_REGJUB
            End Get
        End Property

        Public ReadOnly Property CODIGO_CATEGORIAColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCODIGO_CATEGORIA
            End Get
        End Property

        Public ReadOnly Property DESCRIPCION_CATEGORIAColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDESCRIPCION_CATEGORIA
            End Get
        End Property

        Public ReadOnly Property FECHA_CATEGORIAColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnFECHA_CATEGORIA
            End Get
        End Property

        Public ReadOnly Property CODIGO_CONVENIOColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCODIGO_CONVENIO
            End Get
        End Property

        Public ReadOnly Property DESCRIPCION_CONVENIOColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDESCRIPCION_CONVENIO
            End Get
        End Property

        Public ReadOnly Property CODIGO_FUNCIONColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCODIGO_FUNCION
            End Get
        End Property

        Public ReadOnly Property DESCRIPCION_FUNCIONColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDESCRIPCION_FUNCION
            End Get
        End Property

        Public ReadOnly Property CODIGO_AREAColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCODIGO_AREA
            End Get
        End Property

        Public ReadOnly Property DESCRIPCION_AREAColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDESCRIPCION_AREA
            End Get
        End Property

        Public ReadOnly Property CODIGO_PARTICIONColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCODIGO_PARTICION
            End Get
        End Property

        Public ReadOnly Property DESCRIPCION_PARTICIONColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDESCRIPCION_PARTICION
            End Get
        End Property

        Public ReadOnly Property CORTE_CONTROLColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCORTE_CONTROL
            End Get
        End Property

        Public ReadOnly Property NUMERO_PLANILLAColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNUMERO_PLANILLA
            End Get
        End Property

        Public ReadOnly Property NUMERO_RECIBOColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNUMERO_RECIBO
            End Get
        End Property

        Public ReadOnly Property BASICOColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnBASICO
            End Get
        End Property

        Public ReadOnly Property NETOColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNETO
            End Get
        End Property

        Public ReadOnly Property COMPROMISOColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCOMPROMISO
            End Get
        End Property

        Public ReadOnly Property TIPO_TABLA_DEDUCCION_GANANCIASColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTIPO_TABLA_DEDUCCION_GANANCIAS
            End Get
        End Property

        Public ReadOnly Property FECHA_PAGOColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnFECHA_PAGO
            End Get
        End Property

        Public ReadOnly Property SICOSS_FORMA_PAGOColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSICOSS_FORMA_PAGO
            End Get
        End Property

        Public ReadOnly Property MAILColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMAIL
            End Get
        End Property

        Public ReadOnly Property FECHA_MAILColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnFECHA_MAIL
            End Get
        End Property

        Public ReadOnly Property USUARIOColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnUSUARIO
            End Get
        End Property

        Public ReadOnly Property F_ALTAColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnF_ALTA
            End Get
        End Property

        Public ReadOnly Property F_MODIColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnF_MODI
            End Get
        End Property

        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal index As Integer) As LIQUIDACIONES_RECIBOSRow
            Get
                Return CType(Me.Rows(index), LIQUIDACIONES_RECIBOSRow)
            End Get
        End Property

        Public Event LIQUIDACIONES_RECIBOSRowChanging As LIQUIDACIONES_RECIBOSRowChangeEventHandler

        Public Event LIQUIDACIONES_RECIBOSRowChanged As LIQUIDACIONES_RECIBOSRowChangeEventHandler

        Public Event LIQUIDACIONES_RECIBOSRowDeleting As LIQUIDACIONES_RECIBOSRowChangeEventHandler

        Public Event LIQUIDACIONES_RECIBOSRowDeleted As LIQUIDACIONES_RECIBOSRowChangeEventHandler

        Public Overloads Sub AddLIQUIDACIONES_RECIBOSRow(ByVal row As LIQUIDACIONES_RECIBOSRow)
            Me.Rows.Add(row)
        End Sub

        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As LIQUIDACIONES_RECIBOSDataTable = CType(MyBase.Clone, LIQUIDACIONES_RECIBOSDataTable)
            cln.InitVars
            Return cln
        End Function

        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New LIQUIDACIONES_RECIBOSDataTable()
        End Function

        Friend Sub InitVars()
            Me.columnANIO = MyBase.Columns("ANIO")
            Me.columnMES = MyBase.Columns("MES")
            Me.columnLIQUIDACION = MyBase.Columns("LIQUIDACION")
            Me.columnLEGAJO = MyBase.Columns("LEGAJO")
            Me.columnNOMBRE = MyBase.Columns("NOMBRE")
            Me.columnFECHA = MyBase.Columns("FECHA")
            Me.columnTIPO_DOCUMENTO = MyBase.Columns("TIPO_DOCUMENTO")
            Me.columnNUMERO_DOCUMENTO = MyBase.Columns("NUMERO_DOCUMENTO")
            Me.columnCUIL = MyBase.Columns("CUIL")
            Me.columnSEXO = MyBase.Columns("SEXO")
            Me.columnESTADO_CIVIL = MyBase.Columns("ESTADO_CIVIL")
            Me.columnTITULO = MyBase.Columns("TITULO")
            Me.columnINGRESO = MyBase.Columns("INGRESO")
            Me.columnEGRESO = MyBase.Columns("EGRESO")
            Me.columnANTIGUEDAD_ACUMULADA = MyBase.Columns("ANTIGUEDAD_ACUMULADA")
            Me.columnCONDICION = MyBase.Columns("CONDICION")
            Me.columnCODIGO_SITUACION = MyBase.Columns("CODIGO_SITUACION")
            Me.columnDESCRIPCION_SITUACION = MyBase.Columns("DESCRIPCION_SITUACION")
            Me.columnANTIGUEDAD = MyBase.Columns("ANTIGUEDAD")
            Me.columnADHERENTES_OS = MyBase.Columns("ADHERENTES_OS")
            Me.columnADHERENTES_SF = MyBase.Columns("ADHERENTES_SF")
            Me.columnDEJOS_REGJUB = MyBase.Columns("DEJOS_REGJUB")
            Me.columnCODIGO_CATEGORIA = MyBase.Columns("CODIGO_CATEGORIA")
            Me.columnDESCRIPCION_CATEGORIA = MyBase.Columns("DESCRIPCION_CATEGORIA")
            Me.columnFECHA_CATEGORIA = MyBase.Columns("FECHA_CATEGORIA")
            Me.columnCODIGO_CONVENIO = MyBase.Columns("CODIGO_CONVENIO")
            Me.columnDESCRIPCION_CONVENIO = MyBase.Columns("DESCRIPCION_CONVENIO")
            Me.columnCODIGO_FUNCION = MyBase.Columns("CODIGO_FUNCION")
            Me.columnDESCRIPCION_FUNCION = MyBase.Columns("DESCRIPCION_FUNCION")
            Me.columnCODIGO_AREA = MyBase.Columns("CODIGO_AREA")
            Me.columnDESCRIPCION_AREA = MyBase.Columns("DESCRIPCION_AREA")
            Me.columnCODIGO_PARTICION = MyBase.Columns("CODIGO_PARTICION")
            Me.columnDESCRIPCION_PARTICION = MyBase.Columns("DESCRIPCION_PARTICION")
            Me.columnCORTE_CONTROL = MyBase.Columns("CORTE_CONTROL")
            Me.columnNUMERO_PLANILLA = MyBase.Columns("NUMERO_PLANILLA")
            Me.columnNUMERO_RECIBO = MyBase.Columns("NUMERO_RECIBO")
            Me.columnBASICO = MyBase.Columns("BASICO")
            Me.columnNETO = MyBase.Columns("NETO")
            Me.columnCOMPROMISO = MyBase.Columns("COMPROMISO")
            Me.columnTIPO_TABLA_DEDUCCION_GANANCIAS = MyBase.Columns("TIPO_TABLA_DEDUCCION_GANANCIAS")
            Me.columnFECHA_PAGO = MyBase.Columns("FECHA_PAGO")
            Me.columnSICOSS_FORMA_PAGO = MyBase.Columns("SICOSS_FORMA_PAGO")
            Me.columnMAIL = MyBase.Columns("MAIL")
            Me.columnFECHA_MAIL = MyBase.Columns("FECHA_MAIL")
            Me.columnUSUARIO = MyBase.Columns("USUARIO")
            Me.columnF_ALTA = MyBase.Columns("F_ALTA")
            Me.columnF_MODI = MyBase.Columns("F_MODI")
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
            Me.columnNOMBRE = New Global.System.Data.DataColumn("NOMBRE", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNOMBRE)
            Me.columnFECHA = New Global.System.Data.DataColumn("FECHA", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFECHA)
            Me.columnTIPO_DOCUMENTO = New Global.System.Data.DataColumn("TIPO_DOCUMENTO", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTIPO_DOCUMENTO)
            Me.columnNUMERO_DOCUMENTO = New Global.System.Data.DataColumn("NUMERO_DOCUMENTO", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNUMERO_DOCUMENTO)
            Me.columnCUIL = New Global.System.Data.DataColumn("CUIL", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCUIL)
            Me.columnSEXO = New Global.System.Data.DataColumn("SEXO", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSEXO)
            Me.columnESTADO_CIVIL = New Global.System.Data.DataColumn("ESTADO_CIVIL", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnESTADO_CIVIL)
            Me.columnTITULO = New Global.System.Data.DataColumn("TITULO", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTITULO)
            Me.columnINGRESO = New Global.System.Data.DataColumn("INGRESO", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnINGRESO)
            Me.columnEGRESO = New Global.System.Data.DataColumn("EGRESO", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnEGRESO)
            Me.columnANTIGUEDAD_ACUMULADA = New Global.System.Data.DataColumn("ANTIGUEDAD_ACUMULADA", GetType(Single), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnANTIGUEDAD_ACUMULADA)
            Me.columnCONDICION = New Global.System.Data.DataColumn("CONDICION", GetType(Byte), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCONDICION)
            Me.columnCODIGO_SITUACION = New Global.System.Data.DataColumn("CODIGO_SITUACION", GetType(Short), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCODIGO_SITUACION)
            Me.columnDESCRIPCION_SITUACION = New Global.System.Data.DataColumn("DESCRIPCION_SITUACION", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDESCRIPCION_SITUACION)
            Me.columnANTIGUEDAD = New Global.System.Data.DataColumn("ANTIGUEDAD", GetType(Short), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnANTIGUEDAD)
            Me.columnADHERENTES_OS = New Global.System.Data.DataColumn("ADHERENTES_OS", GetType(Short), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnADHERENTES_OS)
            Me.columnADHERENTES_SF = New Global.System.Data.DataColumn("ADHERENTES_SF", GetType(Short), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnADHERENTES_SF)
            Me.columnDEJOS_REGJUB = New Global.System.Data.DataColumn("DEJOS_REGJUB", GetType(Short), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDEJOS_REGJUB)
            Me.columnCODIGO_CATEGORIA = New Global.System.Data.DataColumn("CODIGO_CATEGORIA", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCODIGO_CATEGORIA)
            Me.columnDESCRIPCION_CATEGORIA = New Global.System.Data.DataColumn("DESCRIPCION_CATEGORIA", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDESCRIPCION_CATEGORIA)
            Me.columnFECHA_CATEGORIA = New Global.System.Data.DataColumn("FECHA_CATEGORIA", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFECHA_CATEGORIA)
            Me.columnCODIGO_CONVENIO = New Global.System.Data.DataColumn("CODIGO_CONVENIO", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCODIGO_CONVENIO)
            Me.columnDESCRIPCION_CONVENIO = New Global.System.Data.DataColumn("DESCRIPCION_CONVENIO", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDESCRIPCION_CONVENIO)
            Me.columnCODIGO_FUNCION = New Global.System.Data.DataColumn("CODIGO_FUNCION", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCODIGO_FUNCION)
            Me.columnDESCRIPCION_FUNCION = New Global.System.Data.DataColumn("DESCRIPCION_FUNCION", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDESCRIPCION_FUNCION)
            Me.columnCODIGO_AREA = New Global.System.Data.DataColumn("CODIGO_AREA", GetType(Short), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCODIGO_AREA)
            Me.columnDESCRIPCION_AREA = New Global.System.Data.DataColumn("DESCRIPCION_AREA", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDESCRIPCION_AREA)
            Me.columnCODIGO_PARTICION = New Global.System.Data.DataColumn("CODIGO_PARTICION", GetType(Short), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCODIGO_PARTICION)
            Me.columnDESCRIPCION_PARTICION = New Global.System.Data.DataColumn("DESCRIPCION_PARTICION", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDESCRIPCION_PARTICION)
            Me.columnCORTE_CONTROL = New Global.System.Data.DataColumn("CORTE_CONTROL", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCORTE_CONTROL)
            Me.columnNUMERO_PLANILLA = New Global.System.Data.DataColumn("NUMERO_PLANILLA", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNUMERO_PLANILLA)
            Me.columnNUMERO_RECIBO = New Global.System.Data.DataColumn("NUMERO_RECIBO", GetType(Long), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNUMERO_RECIBO)
            Me.columnBASICO = New Global.System.Data.DataColumn("BASICO", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnBASICO)
            Me.columnNETO = New Global.System.Data.DataColumn("NETO", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNETO)
            Me.columnCOMPROMISO = New Global.System.Data.DataColumn("COMPROMISO", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCOMPROMISO)
            Me.columnTIPO_TABLA_DEDUCCION_GANANCIAS = New Global.System.Data.DataColumn("TIPO_TABLA_DEDUCCION_GANANCIAS", GetType(Short), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTIPO_TABLA_DEDUCCION_GANANCIAS)
            Me.columnFECHA_PAGO = New Global.System.Data.DataColumn("FECHA_PAGO", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFECHA_PAGO)
            Me.columnSICOSS_FORMA_PAGO = New Global.System.Data.DataColumn("SICOSS_FORMA_PAGO", GetType(Byte), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSICOSS_FORMA_PAGO)
            Me.columnMAIL = New Global.System.Data.DataColumn("MAIL", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMAIL)
            Me.columnFECHA_MAIL = New Global.System.Data.DataColumn("FECHA_MAIL", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFECHA_MAIL)
            Me.columnUSUARIO = New Global.System.Data.DataColumn("USUARIO", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnUSUARIO)
            Me.columnF_ALTA = New Global.System.Data.DataColumn("F_ALTA", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnF_ALTA)
            Me.columnF_MODI = New Global.System.Data.DataColumn("F_MODI", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnF_MODI)
            Me.columnANIO.AllowDBNull = False
            Me.columnMES.AllowDBNull = False
            Me.columnLIQUIDACION.AllowDBNull = False
            Me.columnLEGAJO.AllowDBNull = False
            Me.columnNOMBRE.AllowDBNull = False
            Me.columnFECHA.AllowDBNull = False
            Me.columnTIPO_DOCUMENTO.AllowDBNull = False
            Me.columnNUMERO_DOCUMENTO.AllowDBNull = False
            Me.columnCUIL.AllowDBNull = False
            Me.columnSEXO.AllowDBNull = False
            Me.columnESTADO_CIVIL.AllowDBNull = False
            Me.columnTITULO.AllowDBNull = False
            Me.columnINGRESO.AllowDBNull = False
            Me.columnEGRESO.AllowDBNull = False
            Me.columnANTIGUEDAD_ACUMULADA.AllowDBNull = False
            Me.columnCONDICION.AllowDBNull = False
            Me.columnCODIGO_SITUACION.AllowDBNull = False
            Me.columnDESCRIPCION_SITUACION.AllowDBNull = False
            Me.columnANTIGUEDAD.AllowDBNull = False
            Me.columnADHERENTES_OS.AllowDBNull = False
            Me.columnADHERENTES_SF.AllowDBNull = False
            Me.columnDEJOS_REGJUB.AllowDBNull = False
            Me.columnCODIGO_CATEGORIA.AllowDBNull = False
            Me.columnDESCRIPCION_CATEGORIA.AllowDBNull = False
            Me.columnFECHA_CATEGORIA.AllowDBNull = False
            Me.columnCODIGO_CONVENIO.AllowDBNull = False
            Me.columnDESCRIPCION_CONVENIO.AllowDBNull = False
            Me.columnCODIGO_FUNCION.AllowDBNull = False
            Me.columnDESCRIPCION_FUNCION.AllowDBNull = False
            Me.columnCODIGO_AREA.AllowDBNull = False
            Me.columnDESCRIPCION_AREA.AllowDBNull = False
            Me.columnCODIGO_PARTICION.AllowDBNull = False
            Me.columnDESCRIPCION_PARTICION.AllowDBNull = False
            Me.columnCORTE_CONTROL.AllowDBNull = False
            Me.columnNUMERO_PLANILLA.AllowDBNull = False
            Me.columnNUMERO_RECIBO.AllowDBNull = False
            Me.columnBASICO.AllowDBNull = False
            Me.columnNETO.AllowDBNull = False
            Me.columnCOMPROMISO.AllowDBNull = False
            Me.columnTIPO_TABLA_DEDUCCION_GANANCIAS.AllowDBNull = False
            Me.columnFECHA_PAGO.AllowDBNull = False
            Me.columnSICOSS_FORMA_PAGO.AllowDBNull = False
            Me.columnMAIL.AllowDBNull = False
            Me.columnFECHA_MAIL.AllowDBNull = False
            Me.columnUSUARIO.AllowDBNull = False
            Me.columnF_ALTA.AllowDBNull = False
            Me.columnF_MODI.AllowDBNull = False
        End Sub

        Public Function NewLIQUIDACIONES_RECIBOSRow() As LIQUIDACIONES_RECIBOSRow
            Return CType(Me.NewRow, LIQUIDACIONES_RECIBOSRow)
        End Function

        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New LIQUIDACIONES_RECIBOSRow(builder)
        End Function

        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(LIQUIDACIONES_RECIBOSRow)
        End Function

        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            RaiseEvent LIQUIDACIONES_RECIBOSRowChanged(Me, New LIQUIDACIONES_RECIBOSRowChangeEvent(CType(e.Row, LIQUIDACIONES_RECIBOSRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent LIQUIDACIONES_RECIBOSRowChanging(Me, New LIQUIDACIONES_RECIBOSRowChangeEvent(CType(e.Row, LIQUIDACIONES_RECIBOSRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent LIQUIDACIONES_RECIBOSRowDeleted(Me, New LIQUIDACIONES_RECIBOSRowChangeEvent(CType(e.Row, LIQUIDACIONES_RECIBOSRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent LIQUIDACIONES_RECIBOSRowDeleting(Me, New LIQUIDACIONES_RECIBOSRowChangeEvent(CType(e.Row, LIQUIDACIONES_RECIBOSRow), e.Action))
        End Sub

        Public Sub RemoveLIQUIDACIONES_RECIBOSRow(ByVal row As LIQUIDACIONES_RECIBOSRow)
            Me.Rows.Remove(row)
        End Sub

    End Class

    Partial Public Class LIQUIDACIONES_RECIBOSRow
        Inherits Global.System.Data.DataRow

        Private tableLIQUIDACIONES_RECIBOS As LIQUIDACIONES_RECIBOSDataTable

        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableLIQUIDACIONES_RECIBOS = CType(Me.Table, LIQUIDACIONES_RECIBOSDataTable)
        End Sub

        Public Property ANIO() As Short
            Get
                Return CType(Me(Me.tableLIQUIDACIONES_RECIBOS.ANIOColumn), Short)
            End Get
            Set
                Me(Me.tableLIQUIDACIONES_RECIBOS.ANIOColumn) = value
            End Set
        End Property

        Public Property MES() As Short
            Get
                Return CType(Me(Me.tableLIQUIDACIONES_RECIBOS.MESColumn), Short)
            End Get
            Set
                Me(Me.tableLIQUIDACIONES_RECIBOS.MESColumn) = value
            End Set
        End Property

        Public Property LIQUIDACION() As Short
            Get
                Return CType(Me(Me.tableLIQUIDACIONES_RECIBOS.LIQUIDACIONColumn), Short)
            End Get
            Set
                Me(Me.tableLIQUIDACIONES_RECIBOS.LIQUIDACIONColumn) = value
            End Set
        End Property

        Public Property LEGAJO() As Long
            Get
                Return CType(Me(Me.tableLIQUIDACIONES_RECIBOS.LEGAJOColumn), Long)
            End Get
            Set
                Me(Me.tableLIQUIDACIONES_RECIBOS.LEGAJOColumn) = value
            End Set
        End Property

        Public Property NOMBRE() As String
            Get
                Return CType(Me(Me.tableLIQUIDACIONES_RECIBOS.NOMBREColumn), String)
            End Get
            Set
                Me(Me.tableLIQUIDACIONES_RECIBOS.NOMBREColumn) = value
            End Set
        End Property

        Public Property FECHA() As Date
            Get
                Return CType(Me(Me.tableLIQUIDACIONES_RECIBOS.FECHAColumn), Date)
            End Get
            Set
                Me(Me.tableLIQUIDACIONES_RECIBOS.FECHAColumn) = value
            End Set
        End Property

        Public Property TIPO_DOCUMENTO() As String
            Get
                Return CType(Me(Me.tableLIQUIDACIONES_RECIBOS.TIPO_DOCUMENTOColumn), String)
            End Get
            Set
                Me(Me.tableLIQUIDACIONES_RECIBOS.TIPO_DOCUMENTOColumn) = value
            End Set
        End Property

        Public Property NUMERO_DOCUMENTO() As String
            Get
                Return CType(Me(Me.tableLIQUIDACIONES_RECIBOS.NUMERO_DOCUMENTOColumn), String)
            End Get
            Set
                Me(Me.tableLIQUIDACIONES_RECIBOS.NUMERO_DOCUMENTOColumn) = value
            End Set
        End Property

        Public Property CUIL() As String
            Get
                Return CType(Me(Me.tableLIQUIDACIONES_RECIBOS.CUILColumn), String)
            End Get
            Set
                Me(Me.tableLIQUIDACIONES_RECIBOS.CUILColumn) = value
            End Set
        End Property

        Public Property SEXO() As String
            Get
                Return CType(Me(Me.tableLIQUIDACIONES_RECIBOS.SEXOColumn), String)
            End Get
            Set
                Me(Me.tableLIQUIDACIONES_RECIBOS.SEXOColumn) = value
            End Set
        End Property

        Public Property ESTADO_CIVIL() As String
            Get
                Return CType(Me(Me.tableLIQUIDACIONES_RECIBOS.ESTADO_CIVILColumn), String)
            End Get
            Set
                Me(Me.tableLIQUIDACIONES_RECIBOS.ESTADO_CIVILColumn) = value
            End Set
        End Property

        Public Property TITULO() As String
            Get
                Return CType(Me(Me.tableLIQUIDACIONES_RECIBOS.TITULOColumn), String)
            End Get
            Set
                Me(Me.tableLIQUIDACIONES_RECIBOS.TITULOColumn) = value
            End Set
        End Property

        Public Property INGRESO() As Date
            Get
                Return CType(Me(Me.tableLIQUIDACIONES_RECIBOS.INGRESOColumn), Date)
            End Get
            Set
                Me(Me.tableLIQUIDACIONES_RECIBOS.INGRESOColumn) = value
            End Set
        End Property

        Public Property EGRESO() As Date
            Get
                Return CType(Me(Me.tableLIQUIDACIONES_RECIBOS.EGRESOColumn), Date)
            End Get
            Set
                Me(Me.tableLIQUIDACIONES_RECIBOS.EGRESOColumn) = value
            End Set
        End Property

        Public Property ANTIGUEDAD_ACUMULADA() As Single
            Get
                Return CType(Me(Me.tableLIQUIDACIONES_RECIBOS.ANTIGUEDAD_ACUMULADAColumn), Single)
            End Get
            Set
                Me(Me.tableLIQUIDACIONES_RECIBOS.ANTIGUEDAD_ACUMULADAColumn) = value
            End Set
        End Property

        Public Property CONDICION() As Byte
            Get
                Return CType(Me(Me.tableLIQUIDACIONES_RECIBOS.CONDICIONColumn), Byte)
            End Get
            Set
                Me(Me.tableLIQUIDACIONES_RECIBOS.CONDICIONColumn) = value
            End Set
        End Property

        Public Property CODIGO_SITUACION() As Short
            Get
                Return CType(Me(Me.tableLIQUIDACIONES_RECIBOS.CODIGO_SITUACIONColumn), Short)
            End Get
            Set
                Me(Me.tableLIQUIDACIONES_RECIBOS.CODIGO_SITUACIONColumn) = value
            End Set
        End Property

        Public Property DESCRIPCION_SITUACION() As String
            Get
                Return CType(Me(Me.tableLIQUIDACIONES_RECIBOS.DESCRIPCION_SITUACIONColumn), String)
            End Get
            Set
                Me(Me.tableLIQUIDACIONES_RECIBOS.DESCRIPCION_SITUACIONColumn) = value
            End Set
        End Property

        Public Property ANTIGUEDAD() As Short
            Get
                Return CType(Me(Me.tableLIQUIDACIONES_RECIBOS.ANTIGUEDADColumn), Short)
            End Get
            Set
                Me(Me.tableLIQUIDACIONES_RECIBOS.ANTIGUEDADColumn) = value
            End Set
        End Property

        Public Property ADHERENTES_OS() As Short
            Get
                Return CType(Me(Me.tableLIQUIDACIONES_RECIBOS.ADHERENTES_OSColumn), Short)
            End Get
            Set
                Me(Me.tableLIQUIDACIONES_RECIBOS.ADHERENTES_OSColumn) = value
            End Set
        End Property

        Public Property ADHERENTES_SF() As Short
            Get
                Return CType(Me(Me.tableLIQUIDACIONES_RECIBOS.ADHERENTES_SFColumn), Short)
            End Get
            Set
                Me(Me.tableLIQUIDACIONES_RECIBOS.ADHERENTES_SFColumn) = value
            End Set
        End Property

        Public Property DEJOS_REGJUB() As Short
            Get
                Return CType(Me(Me.tableLIQUIDACIONES_RECIBOS.DEJOS_REGJUBColumn), Short)
            End Get
            Set
                Me(Me.tableLIQUIDACIONES_RECIBOS.DEJOS_REGJUBColumn) = value
            End Set
        End Property

        Public Property CODIGO_CATEGORIA() As Integer
            Get
                Return CType(Me(Me.tableLIQUIDACIONES_RECIBOS.CODIGO_CATEGORIAColumn), Integer)
            End Get
            Set
                Me(Me.tableLIQUIDACIONES_RECIBOS.CODIGO_CATEGORIAColumn) = value
            End Set
        End Property

        Public Property DESCRIPCION_CATEGORIA() As String
            Get
                Return CType(Me(Me.tableLIQUIDACIONES_RECIBOS.DESCRIPCION_CATEGORIAColumn), String)
            End Get
            Set
                Me(Me.tableLIQUIDACIONES_RECIBOS.DESCRIPCION_CATEGORIAColumn) = value
            End Set
        End Property

        Public Property FECHA_CATEGORIA() As Date
            Get
                Return CType(Me(Me.tableLIQUIDACIONES_RECIBOS.FECHA_CATEGORIAColumn), Date)
            End Get
            Set
                Me(Me.tableLIQUIDACIONES_RECIBOS.FECHA_CATEGORIAColumn) = value
            End Set
        End Property

        Public Property CODIGO_CONVENIO() As Integer
            Get
                Return CType(Me(Me.tableLIQUIDACIONES_RECIBOS.CODIGO_CONVENIOColumn), Integer)
            End Get
            Set
                Me(Me.tableLIQUIDACIONES_RECIBOS.CODIGO_CONVENIOColumn) = value
            End Set
        End Property

        Public Property DESCRIPCION_CONVENIO() As String
            Get
                Return CType(Me(Me.tableLIQUIDACIONES_RECIBOS.DESCRIPCION_CONVENIOColumn), String)
            End Get
            Set
                Me(Me.tableLIQUIDACIONES_RECIBOS.DESCRIPCION_CONVENIOColumn) = value
            End Set
        End Property

        Public Property CODIGO_FUNCION() As Integer
            Get
                Return CType(Me(Me.tableLIQUIDACIONES_RECIBOS.CODIGO_FUNCIONColumn), Integer)
            End Get
            Set
                Me(Me.tableLIQUIDACIONES_RECIBOS.CODIGO_FUNCIONColumn) = value
            End Set
        End Property

        Public Property DESCRIPCION_FUNCION() As String
            Get
                Return CType(Me(Me.tableLIQUIDACIONES_RECIBOS.DESCRIPCION_FUNCIONColumn), String)
            End Get
            Set
                Me(Me.tableLIQUIDACIONES_RECIBOS.DESCRIPCION_FUNCIONColumn) = value
            End Set
        End Property

        Public Property CODIGO_AREA() As Short
            Get
                Return CType(Me(Me.tableLIQUIDACIONES_RECIBOS.CODIGO_AREAColumn), Short)
            End Get
            Set
                Me(Me.tableLIQUIDACIONES_RECIBOS.CODIGO_AREAColumn) = value
            End Set
        End Property

        Public Property DESCRIPCION_AREA() As String
            Get
                Return CType(Me(Me.tableLIQUIDACIONES_RECIBOS.DESCRIPCION_AREAColumn), String)
            End Get
            Set
                Me(Me.tableLIQUIDACIONES_RECIBOS.DESCRIPCION_AREAColumn) = value
            End Set
        End Property

        Public Property CODIGO_PARTICION() As Short
            Get
                Return CType(Me(Me.tableLIQUIDACIONES_RECIBOS.CODIGO_PARTICIONColumn), Short)
            End Get
            Set
                Me(Me.tableLIQUIDACIONES_RECIBOS.CODIGO_PARTICIONColumn) = value
            End Set
        End Property

        Public Property DESCRIPCION_PARTICION() As String
            Get
                Return CType(Me(Me.tableLIQUIDACIONES_RECIBOS.DESCRIPCION_PARTICIONColumn), String)
            End Get
            Set
                Me(Me.tableLIQUIDACIONES_RECIBOS.DESCRIPCION_PARTICIONColumn) = value
            End Set
        End Property

        Public Property CORTE_CONTROL() As String
            Get
                Return CType(Me(Me.tableLIQUIDACIONES_RECIBOS.CORTE_CONTROLColumn), String)
            End Get
            Set
                Me(Me.tableLIQUIDACIONES_RECIBOS.CORTE_CONTROLColumn) = value
            End Set
        End Property

        Public Property NUMERO_PLANILLA() As Integer
            Get
                Return CType(Me(Me.tableLIQUIDACIONES_RECIBOS.NUMERO_PLANILLAColumn), Integer)
            End Get
            Set
                Me(Me.tableLIQUIDACIONES_RECIBOS.NUMERO_PLANILLAColumn) = value
            End Set
        End Property

        Public Property NUMERO_RECIBO() As Long
            Get
                Return CType(Me(Me.tableLIQUIDACIONES_RECIBOS.NUMERO_RECIBOColumn), Long)
            End Get
            Set
                Me(Me.tableLIQUIDACIONES_RECIBOS.NUMERO_RECIBOColumn) = value
            End Set
        End Property

        Public Property BASICO() As Decimal
            Get
                Return CType(Me(Me.tableLIQUIDACIONES_RECIBOS.BASICOColumn), Decimal)
            End Get
            Set
                Me(Me.tableLIQUIDACIONES_RECIBOS.BASICOColumn) = value
            End Set
        End Property

        Public Property NETO() As Decimal
            Get
                Return CType(Me(Me.tableLIQUIDACIONES_RECIBOS.NETOColumn), Decimal)
            End Get
            Set
                Me(Me.tableLIQUIDACIONES_RECIBOS.NETOColumn) = value
            End Set
        End Property

        Public Property COMPROMISO() As Decimal
            Get
                Return CType(Me(Me.tableLIQUIDACIONES_RECIBOS.COMPROMISOColumn), Decimal)
            End Get
            Set
                Me(Me.tableLIQUIDACIONES_RECIBOS.COMPROMISOColumn) = value
            End Set
        End Property

        Public Property TIPO_TABLA_DEDUCCION_GANANCIAS() As Short
            Get
                Return CType(Me(Me.tableLIQUIDACIONES_RECIBOS.TIPO_TABLA_DEDUCCION_GANANCIASColumn), Short)
            End Get
            Set
                Me(Me.tableLIQUIDACIONES_RECIBOS.TIPO_TABLA_DEDUCCION_GANANCIASColumn) = value
            End Set
        End Property

        Public Property FECHA_PAGO() As Date
            Get
                Return CType(Me(Me.tableLIQUIDACIONES_RECIBOS.FECHA_PAGOColumn), Date)
            End Get
            Set
                Me(Me.tableLIQUIDACIONES_RECIBOS.FECHA_PAGOColumn) = value
            End Set
        End Property

        Public Property SICOSS_FORMA_PAGO() As Byte
            Get
                Return CType(Me(Me.tableLIQUIDACIONES_RECIBOS.SICOSS_FORMA_PAGOColumn), Byte)
            End Get
            Set
                Me(Me.tableLIQUIDACIONES_RECIBOS.SICOSS_FORMA_PAGOColumn) = value
            End Set
        End Property

        Public Property MAIL() As String
            Get
                Return CType(Me(Me.tableLIQUIDACIONES_RECIBOS.MAILColumn), String)
            End Get
            Set
                Me(Me.tableLIQUIDACIONES_RECIBOS.MAILColumn) = value
            End Set
        End Property

        Public Property FECHA_MAIL() As Date
            Get
                Return CType(Me(Me.tableLIQUIDACIONES_RECIBOS.FECHA_MAILColumn), Date)
            End Get
            Set
                Me(Me.tableLIQUIDACIONES_RECIBOS.FECHA_MAILColumn) = value
            End Set
        End Property

        Public Property USUARIO() As String
            Get
                Return CType(Me(Me.tableLIQUIDACIONES_RECIBOS.USUARIOColumn), String)
            End Get
            Set
                Me(Me.tableLIQUIDACIONES_RECIBOS.USUARIOColumn) = value
            End Set
        End Property

        Public Property F_ALTA() As Date
            Get
                Return CType(Me(Me.tableLIQUIDACIONES_RECIBOS.F_ALTAColumn), Date)
            End Get
            Set
                Me(Me.tableLIQUIDACIONES_RECIBOS.F_ALTAColumn) = value
            End Set
        End Property

        Public Property F_MODI() As Date
            Get
                Return CType(Me(Me.tableLIQUIDACIONES_RECIBOS.F_MODIColumn), Date)
            End Get
            Set
                Me(Me.tableLIQUIDACIONES_RECIBOS.F_MODIColumn) = value
            End Set
        End Property

    End Class

    Public Class LIQUIDACIONES_RECIBOSRowChangeEvent
        Inherits Global.System.EventArgs

        Private eventRow As LIQUIDACIONES_RECIBOSRow

        Private eventAction As Global.System.Data.DataRowAction

        Public Sub New(ByVal row As LIQUIDACIONES_RECIBOSRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        Public ReadOnly Property Row() As LIQUIDACIONES_RECIBOSRow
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

    Public Delegate Sub LIQUIDACIONES_RECIBOSRowChangeEventHandler(ByVal sender As Object, ByVal e As LIQUIDACIONES_RECIBOSRowChangeEvent)

End Class
