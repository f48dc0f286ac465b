' Typed DataSet DataSetListados_movimientos_libro_sueldos_liquidacion: the tables, columns and rows its callers use (no .xsd ships with the code).
Option Strict Off
Option Explicit On

Partial Public Class DataSetListados_movimientos_libro_sueldos_liquidacion
    Inherits Global.System.Data.DataSet

    Private tableLIBRO_SUELDOS As LIBRO_SUELDOSDataTable

    Public Sub New()
        MyBase.New
        Me.BeginInit
        Me.InitClass
        Me.EndInit
    End Sub

    Public ReadOnly Property LIBRO_SUELDOS() As LIBRO_SUELDOSDataTable
        Get
            Return Me.tableLIBRO_SUELDOS
        End Get
    End Property

    Public Overrides Function Clone() As Global.System.Data.DataSet
        Dim cln As DataSetListados_movimientos_libro_sueldos_liquidacion = CType(MyBase.Clone, DataSetListados_movimientos_libro_sueldos_liquidacion)
        cln.InitVars
        Return cln
    End Function

    Friend Sub InitVars()
        Me.tableLIBRO_SUELDOS = CType(MyBase.Tables("LIBRO_SUELDOS"), LIBRO_SUELDOSDataTable)
        If (Not (Me.tableLIBRO_SUELDOS) Is Nothing) Then
            Me.tableLIBRO_SUELDOS.InitVars
        End If
    End Sub

    Private Sub InitClass()
        Me.DataSetName = "DataSetListados_movimientos_libro_sueldos_liquidacion"
        Me.tableLIBRO_SUELDOS = New LIBRO_SUELDOSDataTable()
        MyBase.Tables.Add(Me.tableLIBRO_SUELDOS)
    End Sub

    Partial Public Class LIBRO_SUELDOSDataTable
        Inherits Global.System.Data.TypedTableBase(Of LIBRO_SUELDOSRow)

        Private columnANIO As Global.System.Data.DataColumn

        Private columnMES As Global.System.Data.DataColumn

        Private columnLIQUIDACION As Global.System.Data.DataColumn

        Private columnLEGAJO As Global.System.Data.DataColumn

        Private columnCODIGO As Global.System.Data.DataColumn

        Private columnDESCRIPCION As Global.System.Data.DataColumn

        Private columnTIPO As Global.System.Data.DataColumn

        Private columnIMPORTE As Global.System.Data.DataColumn

        Private columnPORCENTAJE As Global.System.Data.DataColumn

        Private columnPRECIO As Global.System.Data.DataColumn

        Private columnCANTIDAD As Global.System.Data.DataColumn

        Private columnMONTO As Global.System.Data.DataColumn

        Private columnDESCRIPCION_LIQUIDACION As Global.System.Data.DataColumn

        Private columnFECHA_LIQUIDACION As Global.System.Data.DataColumn

        Private columnNOMBRE As Global.System.Data.DataColumn

        Private columnNUMERO_DOCUMENTO As Global.System.Data.DataColumn

        Private columnCUIL As Global.System.Data.DataColumn

        Private columnSEXO As Global.System.Data.DataColumn

        Private columnESTADO_CIVIL As Global.System.Data.DataColumn

        Private columnTITULO As Global.System.Data.DataColumn

        Private columnINGRESO As Global.System.Data.DataColumn

        Private columnEGRESO As Global.System.Data.DataColumn

        Private columnANTIGUEDAD_RECONOCIDA As Global.System.Data.DataColumn

        Private columnREMUNERATIVOS As Global.System.Data.DataColumn

        Private columnNO_REMUNERATIVOS As Global.System.Data.DataColumn

        Private columnASIGNACIONES_FAMILIARES As Global.System.Data.DataColumn

        Private columnRETENCIONES As Global.System.Data.DataColumn

        Private columnIMPORTE_NETO As Global.System.Data.DataColumn

        Private columnNACIMIENTO As Global.System.Data.DataColumn

        Public Sub New()
            MyBase.New
            Me.TableName = "LIBRO_SUELDOS"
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

        Public ReadOnly Property CODIGOColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCODIGO
            End Get
        End Property

        Public ReadOnly Property DESCRIPCIONColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDESCRIPCION
            End Get
        End Property

        Public ReadOnly Property TIPOColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTIPO
            End Get
        End Property

        Public ReadOnly Property IMPORTEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIMPORTE
            End Get
        End Property

        Public ReadOnly Property PORCENTAJEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPORCENTAJE
            End Get
        End Property

        Public ReadOnly Property PRECIOColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPRECIO
            End Get
        End Property

        Public ReadOnly Property CANTIDADColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCANTIDAD
            End Get
        End Property

        Public ReadOnly Property MONTOColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMONTO
            End Get
        End Property

        Public ReadOnly Property DESCRIPCION_LIQUIDACIONColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDESCRIPCION_LIQUIDACION
            End Get
        End Property

        Public ReadOnly Property FECHA_LIQUIDACIONColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnFECHA_LIQUIDACION
            End Get
        End Property

        Public ReadOnly Property NOMBREColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNOMBRE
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

        Public ReadOnly Property ANTIGUEDAD_RECONOCIDAColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnANTIGUEDAD_RECONOCIDA
            End Get
        End Property

        Public ReadOnly Property REMUNERATIVOSColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnREMUNERATIVOS
            End Get
        End Property

        Public ReadOnly Property NO_REMUNERATIVOSColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNO_REMUNERATIVOS
            End Get
        End Property

        Public ReadOnly Property ASIGNACIONES_FAMILIARESColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnASIGNACIONES_FAMILIARES
            End Get
        End Property

        Public ReadOnly Property RETENCIONESColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnRETENCIONES
            End Get
        End Property

        Public ReadOnly Property IMPORTE_NETOColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIMPORTE_NETO
            End Get
        End Property

        Public ReadOnly Property NACIMIENTOColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNACIMIENTO
            End Get
        End Property

        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal index As Integer) As LIBRO_SUELDOSRow
            Get
                Return CType(Me.Rows(index), LIBRO_SUELDOSRow)
            End Get
        End Property

        Public Event LIBRO_SUELDOSRowChanging As LIBRO_SUELDOSRowChangeEventHandler

        Public Event LIBRO_SUELDOSRowChanged As LIBRO_SUELDOSRowChangeEventHandler

        Public Event LIBRO_SUELDOSRowDeleting As LIBRO_SUELDOSRowChangeEventHandler

        Public Event LIBRO_SUELDOSRowDeleted As LIBRO_SUELDOSRowChangeEventHandler

        Public Overloads Sub AddLIBRO_SUELDOSRow(ByVal row As LIBRO_SUELDOSRow)
            Me.Rows.Add(row)
        End Sub

        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As LIBRO_SUELDOSDataTable = CType(MyBase.Clone, LIBRO_SUELDOSDataTable)
            cln.InitVars
            Return cln
        End Function

        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New LIBRO_SUELDOSDataTable()
        End Function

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
            Me.columnDESCRIPCION_LIQUIDACION = MyBase.Columns("DESCRIPCION_LIQUIDACION")
            Me.columnFECHA_LIQUIDACION = MyBase.Columns("FECHA_LIQUIDACION")
            Me.columnNOMBRE = MyBase.Columns("NOMBRE")
            Me.columnNUMERO_DOCUMENTO = MyBase.Columns("NUMERO_DOCUMENTO")
            Me.columnCUIL = MyBase.Columns("CUIL")
            Me.columnSEXO = MyBase.Columns("SEXO")
            Me.columnESTADO_CIVIL = MyBase.Columns("ESTADO_CIVIL")
            Me.columnTITULO = MyBase.Columns("TITULO")
            Me.columnINGRESO = MyBase.Columns("INGRESO")
            Me.columnEGRESO = MyBase.Columns("EGRESO")
            Me.columnANTIGUEDAD_RECONOCIDA = MyBase.Columns("ANTIGUEDAD_RECONOCIDA")
            Me.columnREMUNERATIVOS = MyBase.Columns("REMUNERATIVOS")
            Me.columnNO_REMUNERATIVOS = MyBase.Columns("NO REMUNERATIVOS")
            Me.columnASIGNACIONES_FAMILIARES = MyBase.Columns("ASIGNACIONES FAMILIARES")
            Me.columnRETENCIONES = MyBase.Columns("RETENCIONES")
            Me.columnIMPORTE_NETO = MyBase.Columns("IMPORTE NETO")
            Me.columnNACIMIENTO = MyBase.Columns("NACIMIENTO")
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
            Me.columnDESCRIPCION_LIQUIDACION = New Global.System.Data.DataColumn("DESCRIPCION_LIQUIDACION", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDESCRIPCION_LIQUIDACION)
            Me.columnFECHA_LIQUIDACION = New Global.System.Data.DataColumn("FECHA_LIQUIDACION", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFECHA_LIQUIDACION)
            Me.columnNOMBRE = New Global.System.Data.DataColumn("NOMBRE", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNOMBRE)
            Me.columnNUMERO_DOCUMENTO = New Global.System.Data.DataColumn("NUMERO_DOCUMENTO", GetType(Long), Nothing, Global.System.Data.MappingType.Element)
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
            Me.columnANTIGUEDAD_RECONOCIDA = New Global.System.Data.DataColumn("ANTIGUEDAD_RECONOCIDA", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnANTIGUEDAD_RECONOCIDA)
            Me.columnREMUNERATIVOS = New Global.System.Data.DataColumn("REMUNERATIVOS", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnREMUNERATIVOS)
            Me.columnNO_REMUNERATIVOS = New Global.System.Data.DataColumn("NO REMUNERATIVOS", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNO_REMUNERATIVOS)
            Me.columnASIGNACIONES_FAMILIARES = New Global.System.Data.DataColumn("ASIGNACIONES FAMILIARES", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnASIGNACIONES_FAMILIARES)
            Me.columnRETENCIONES = New Global.System.Data.DataColumn("RETENCIONES", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRETENCIONES)
            Me.columnIMPORTE_NETO = New Global.System.Data.DataColumn("IMPORTE NETO", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIMPORTE_NETO)
            Me.columnNACIMIENTO = New Global.System.Data.DataColumn("NACIMIENTO", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNACIMIENTO)
        End Sub

        Public Function NewLIBRO_SUELDOSRow() As LIBRO_SUELDOSRow
            Return CType(Me.NewRow, LIBRO_SUELDOSRow)
        End Function

        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New LIBRO_SUELDOSRow(builder)
        End Function

        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(LIBRO_SUELDOSRow)
        End Function

        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            RaiseEvent LIBRO_SUELDOSRowChanged(Me, New LIBRO_SUELDOSRowChangeEvent(CType(e.Row, LIBRO_SUELDOSRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent LIBRO_SUELDOSRowChanging(Me, New LIBRO_SUELDOSRowChangeEvent(CType(e.Row, LIBRO_SUELDOSRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent LIBRO_SUELDOSRowDeleted(Me, New LIBRO_SUELDOSRowChangeEvent(CType(e.Row, LIBRO_SUELDOSRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent LIBRO_SUELDOSRowDeleting(Me, New LIBRO_SUELDOSRowChangeEvent(CType(e.Row, LIBRO_SUELDOSRow), e.Action))
        End Sub

        Public Sub RemoveLIBRO_SUELDOSRow(ByVal row As LIBRO_SUELDOSRow)
            Me.Rows.Remove(row)
        End Sub

    End Class

    Partial Public Class LIBRO_SUELDOSRow
        Inherits Global.System.Data.DataRow

        Private tableLIBRO_SUELDOS As LIBRO_SUELDOSDataTable

        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableLIBRO_SUELDOS = CType(Me.Table, LIBRO_SUELDOSDataTable)
        End Sub

        Public Property ANIO() As Short
            Get
                Return CType(Me(Me.tableLIBRO_SUELDOS.ANIOColumn), Short)
            End Get
            Set
                Me(Me.tableLIBRO_SUELDOS.ANIOColumn) = value
            End Set
        End Property

        Public Property MES() As Short
            Get
                Return CType(Me(Me.tableLIBRO_SUELDOS.MESColumn), Short)
            End Get
            Set
                Me(Me.tableLIBRO_SUELDOS.MESColumn) = value
            End Set
        End Property

        Public Property LIQUIDACION() As Short
            Get
                Return CType(Me(Me.tableLIBRO_SUELDOS.LIQUIDACIONColumn), Short)
            End Get
            Set
                Me(Me.tableLIBRO_SUELDOS.LIQUIDACIONColumn) = value
            End Set
        End Property

        Public Property LEGAJO() As Long
            Get
                Return CType(Me(Me.tableLIBRO_SUELDOS.LEGAJOColumn), Long)
            End Get
            Set
                Me(Me.tableLIBRO_SUELDOS.LEGAJOColumn) = value
            End Set
        End Property

        Public Property CODIGO() As Integer
            Get
                Return CType(Me(Me.tableLIBRO_SUELDOS.CODIGOColumn), Integer)
            End Get
            Set
                Me(Me.tableLIBRO_SUELDOS.CODIGOColumn) = value
            End Set
        End Property

        Public Property DESCRIPCION() As String
            Get
                Return CType(Me(Me.tableLIBRO_SUELDOS.DESCRIPCIONColumn), String)
            End Get
            Set
                Me(Me.tableLIBRO_SUELDOS.DESCRIPCIONColumn) = value
            End Set
        End Property

        Public Property TIPO() As Byte
            Get
                Return CType(Me(Me.tableLIBRO_SUELDOS.TIPOColumn), Byte)
            End Get
            Set
                Me(Me.tableLIBRO_SUELDOS.TIPOColumn) = value
            End Set
        End Property

        Public Property IMPORTE() As Double
            Get
                Return CType(Me(Me.tableLIBRO_SUELDOS.IMPORTEColumn), Double)
            End Get
            Set
                Me(Me.tableLIBRO_SUELDOS.IMPORTEColumn) = value
            End Set
        End Property

        Public Property PORCENTAJE() As Double
            Get
                Return CType(Me(Me.tableLIBRO_SUELDOS.PORCENTAJEColumn), Double)
            End Get
            Set
                Me(Me.tableLIBRO_SUELDOS.PORCENTAJEColumn) = value
            End Set
        End Property

        Public Property PRECIO() As Double
            Get
                Return CType(Me(Me.tableLIBRO_SUELDOS.PRECIOColumn), Double)
            End Get
            Set
                Me(Me.tableLIBRO_SUELDOS.PRECIOColumn) = value
            End Set
        End Property

        Public Property CANTIDAD() As Double
            Get
                Return CType(Me(Me.tableLIBRO_SUELDOS.CANTIDADColumn), Double)
            End Get
            Set
                Me(Me.tableLIBRO_SUELDOS.CANTIDADColumn) = value
            End Set
        End Property

        Public Property MONTO() As Double
            Get
                Return CType(Me(Me.tableLIBRO_SUELDOS.MONTOColumn), Double)
            End Get
            Set
                Me(Me.tableLIBRO_SUELDOS.MONTOColumn) = value
            End Set
        End Property

        Public Property DESCRIPCION_LIQUIDACION() As String
            Get
                Return CType(Me(Me.tableLIBRO_SUELDOS.DESCRIPCION_LIQUIDACIONColumn), String)
            End Get
            Set
                Me(Me.tableLIBRO_SUELDOS.DESCRIPCION_LIQUIDACIONColumn) = value
            End Set
        End Property

        Public Property FECHA_LIQUIDACION() As Date
            Get
                Return CType(Me(Me.tableLIBRO_SUELDOS.FECHA_LIQUIDACIONColumn), Date)
            End Get
            Set
                Me(Me.tableLIBRO_SUELDOS.FECHA_LIQUIDACIONColumn) = value
            End Set
        End Property

        Public Property NOMBRE() As String
            Get
                Return CType(Me(Me.tableLIBRO_SUELDOS.NOMBREColumn), String)
            End Get
            Set
                Me(Me.tableLIBRO_SUELDOS.NOMBREColumn) = value
            End Set
        End Property

        Public Property NUMERO_DOCUMENTO() As Long
            Get
                Return CType(Me(Me.tableLIBRO_SUELDOS.NUMERO_DOCUMENTOColumn), Long)
            End Get
            Set
                Me(Me.tableLIBRO_SUELDOS.NUMERO_DOCUMENTOColumn) = value
            End Set
        End Property

        Public Property CUIL() As String
            Get
                Return CType(Me(Me.tableLIBRO_SUELDOS.CUILColumn), String)
            End Get
            Set
                Me(Me.tableLIBRO_SUELDOS.CUILColumn) = value
            End Set
        End Property

        Public Property SEXO() As String
            Get
                Return CType(Me(Me.tableLIBRO_SUELDOS.SEXOColumn), String)
            End Get
            Set
                Me(Me.tableLIBRO_SUELDOS.SEXOColumn) = value
            End Set
        End Property

        Public Property ESTADO_CIVIL() As String
            Get
                Return CType(Me(Me.tableLIBRO_SUELDOS.ESTADO_CIVILColumn), String)
            End Get
            Set
                Me(Me.tableLIBRO_SUELDOS.ESTADO_CIVILColumn) = value
            End Set
        End Property

        Public Property TITULO() As String
            Get
                Return CType(Me(Me.tableLIBRO_SUELDOS.TITULOColumn), String)
            End Get
            Set
                Me(Me.tableLIBRO_SUELDOS.TITULOColumn) = value
            End Set
        End Property

        Public Property INGRESO() As Date
            Get
                Return CType(Me(Me.tableLIBRO_SUELDOS.INGRESOColumn), Date)
            End Get
            Set
                Me(Me.tableLIBRO_SUELDOS.INGRESOColumn) = value
            End Set
        End Property

        Public Property EGRESO() As Date
            Get
                Return CType(Me(Me.tableLIBRO_SUELDOS.EGRESOColumn), Date)
            End Get
            Set
                Me(Me.tableLIBRO_SUELDOS.EGRESOColumn) = value
            End Set
        End Property

        Public Property ANTIGUEDAD_RECONOCIDA() As Decimal
            Get
                Return CType(Me(Me.tableLIBRO_SUELDOS.ANTIGUEDAD_RECONOCIDAColumn), Decimal)
            End Get
            Set
                Me(Me.tableLIBRO_SUELDOS.ANTIGUEDAD_RECONOCIDAColumn) = value
            End Set
        End Property

        Public Property REMUNERATIVOS() As Double
            Get
                Return CType(Me(Me.tableLIBRO_SUELDOS.REMUNERATIVOSColumn), Double)
            End Get
            Set
                Me(Me.tableLIBRO_SUELDOS.REMUNERATIVOSColumn) = value
            End Set
        End Property

        Public Property NO_REMUNERATIVOS() As Double
            Get
                Return CType(Me(Me.tableLIBRO_SUELDOS.NO_REMUNERATIVOSColumn), Double)
            End Get
            Set
                Me(Me.tableLIBRO_SUELDOS.NO_REMUNERATIVOSColumn) = value
            End Set
        End Property

        Public Property ASIGNACIONES_FAMILIARES() As Double
            Get
                Return CType(Me(Me.tableLIBRO_SUELDOS.ASIGNACIONES_FAMILIARESColumn), Double)
            End Get
            Set
                Me(Me.tableLIBRO_SUELDOS.ASIGNACIONES_FAMILIARESColumn) = value
            End Set
        End Property

        Public Property RETENCIONES() As Double
            Get
                Return CType(Me(Me.tableLIBRO_SUELDOS.RETENCIONESColumn), Double)
            End Get
            Set
                Me(Me.tableLIBRO_SUELDOS.RETENCIONESColumn) = value
            End Set
        End Property

        Public Property IMPORTE_NETO() As Double
            Get
                Return CType(Me(Me.tableLIBRO_SUELDOS.IMPORTE_NETOColumn), Double)
            End Get
            Set
                Me(Me.tableLIBRO_SUELDOS.IMPORTE_NETOColumn) = value
            End Set
        End Property

        Public Property NACIMIENTO() As Date
            Get
                Return CType(Me(Me.tableLIBRO_SUELDOS.NACIMIENTOColumn), Date)
            End Get
            Set
                Me(Me.tableLIBRO_SUELDOS.NACIMIENTOColumn) = value
            End Set
        End Property

    End Class

    Public Class LIBRO_SUELDOSRowChangeEvent
        Inherits Global.System.EventArgs

        Private eventRow As LIBRO_SUELDOSRow

        Private eventAction As Global.System.Data.DataRowAction

        Public Sub New(ByVal row As LIBRO_SUELDOSRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        Public ReadOnly Property Row() As LIBRO_SUELDOSRow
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

    Public Delegate Sub LIBRO_SUELDOSRowChangeEventHandler(ByVal sender As Object, ByVal e As LIBRO_SUELDOSRowChangeEvent)

End Class
