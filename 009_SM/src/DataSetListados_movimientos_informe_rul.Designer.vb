' Typed DataSet DataSetListados_movimientos_informe_rul: the tables, columns and rows its callers use (no .xsd ships with the code).
Option Strict Off
Option Explicit On

Partial Public Class DataSetListados_movimientos_informe_rul
    Inherits Global.System.Data.DataSet

    Private tableINFORME As INFORMEDataTable

    Public Sub New()
        MyBase.New
        Me.BeginInit
        Me.InitClass
        Me.EndInit
    End Sub

    Public ReadOnly Property INFORME() As INFORMEDataTable
        Get
            Return Me.tableINFORME
        End Get
    End Property

    Public Overrides Function Clone() As Global.System.Data.DataSet
        Dim cln As DataSetListados_movimientos_informe_rul = CType(MyBase.Clone, DataSetListados_movimientos_informe_rul)
        cln.InitVars
        Return cln
    End Function

    Friend Sub InitVars()
        Me.tableINFORME = CType(MyBase.Tables("INFORME"), INFORMEDataTable)
        If (Not (Me.tableINFORME) Is Nothing) Then
            Me.tableINFORME.InitVars
        End If
    End Sub

    Private Sub InitClass()
        Me.DataSetName = "DataSetListados_movimientos_informe_rul"
        Me.tableINFORME = New INFORMEDataTable()
        MyBase.Tables.Add(Me.tableINFORME)
    End Sub

    Partial Public Class INFORMEDataTable
        Inherits Global.System.Data.TypedTableBase(Of INFORMERow)

        Private columnLEGAJO As Global.System.Data.DataColumn

        Private columnNOMBRE As Global.System.Data.DataColumn

        Private columnCUIL As Global.System.Data.DataColumn

        Private columnTIPO_DOCUMENTO As Global.System.Data.DataColumn

        Private columnNUMERO_DOCUMENTO As Global.System.Data.DataColumn

        Private columnINGRESO As Global.System.Data.DataColumn

        Private columnEGRESO As Global.System.Data.DataColumn

        Private columnANTIGUEDAD_RECONOCIDA As Global.System.Data.DataColumn

        Private columnMOTIVO_BAJA As Global.System.Data.DataColumn

        Private columnCODIGO_CATEGORIA As Global.System.Data.DataColumn

        Private columnDESCRIPCION_CATEGORIA As Global.System.Data.DataColumn

        Private columnDESCRIPCION_SITUACION As Global.System.Data.DataColumn

        Private columnACTIVO As Global.System.Data.DataColumn

        Private columnPERIODO As Global.System.Data.DataColumn

        Private columnTIPO_LICENCIA As Global.System.Data.DataColumn

        Private columnLICENCIA_DESDE As Global.System.Data.DataColumn

        Private columnLICENCIA_HASTA As Global.System.Data.DataColumn

        Private columnANTIGUEDAD As Global.System.Data.DataColumn

        Private columnESTADO As Global.System.Data.DataColumn

        Private columnDESCRIPCION_TIPO_LICENCIA As Global.System.Data.DataColumn

        Public Sub New()
            MyBase.New
            Me.TableName = "INFORME"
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

        Public ReadOnly Property CUILColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCUIL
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

        Public ReadOnly Property MOTIVO_BAJAColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMOTIVO_BAJA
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

        Public ReadOnly Property DESCRIPCION_SITUACIONColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDESCRIPCION_SITUACION
            End Get
        End Property

        Public ReadOnly Property ACTIVOColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnACTIVO
            End Get
        End Property

        Public ReadOnly Property PERIODOColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPERIODO
            End Get
        End Property

        Public ReadOnly Property TIPO_LICENCIAColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTIPO_LICENCIA
            End Get
        End Property

        Public ReadOnly Property LICENCIA_DESDEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnLICENCIA_DESDE
            End Get
        End Property

        Public ReadOnly Property LICENCIA_HASTAColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnLICENCIA_HASTA
            End Get
        End Property

        Public ReadOnly Property ANTIGUEDADColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnANTIGUEDAD
            End Get
        End Property

        Public ReadOnly Property ESTADOColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnESTADO
            End Get
        End Property

        Public ReadOnly Property DESCRIPCION_TIPO_LICENCIAColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDESCRIPCION_TIPO_LICENCIA
            End Get
        End Property

        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal index As Integer) As INFORMERow
            Get
                Return CType(Me.Rows(index), INFORMERow)
            End Get
        End Property

        Public Event INFORMERowChanging As INFORMERowChangeEventHandler

        Public Event INFORMERowChanged As INFORMERowChangeEventHandler

        Public Event INFORMERowDeleting As INFORMERowChangeEventHandler

        Public Event INFORMERowDeleted As INFORMERowChangeEventHandler

        Public Overloads Sub AddINFORMERow(ByVal row As INFORMERow)
            Me.Rows.Add(row)
        End Sub

        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As INFORMEDataTable = CType(MyBase.Clone, INFORMEDataTable)
            cln.InitVars
            Return cln
        End Function

        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New INFORMEDataTable()
        End Function

        Friend Sub InitVars()
            Me.columnLEGAJO = MyBase.Columns("LEGAJO")
            Me.columnNOMBRE = MyBase.Columns("NOMBRE")
            Me.columnCUIL = MyBase.Columns("CUIL")
            Me.columnTIPO_DOCUMENTO = MyBase.Columns("TIPO_DOCUMENTO")
            Me.columnNUMERO_DOCUMENTO = MyBase.Columns("NUMERO_DOCUMENTO")
            Me.columnINGRESO = MyBase.Columns("INGRESO")
            Me.columnEGRESO = MyBase.Columns("EGRESO")
            Me.columnANTIGUEDAD_RECONOCIDA = MyBase.Columns("ANTIGUEDAD_RECONOCIDA")
            Me.columnMOTIVO_BAJA = MyBase.Columns("MOTIVO_BAJA")
            Me.columnCODIGO_CATEGORIA = MyBase.Columns("CODIGO_CATEGORIA")
            Me.columnDESCRIPCION_CATEGORIA = MyBase.Columns("DESCRIPCION_CATEGORIA")
            Me.columnDESCRIPCION_SITUACION = MyBase.Columns("DESCRIPCION_SITUACION")
            Me.columnACTIVO = MyBase.Columns("ACTIVO")
            Me.columnPERIODO = MyBase.Columns("PERIODO")
            Me.columnTIPO_LICENCIA = MyBase.Columns("TIPO_LICENCIA")
            Me.columnLICENCIA_DESDE = MyBase.Columns("LICENCIA_DESDE")
            Me.columnLICENCIA_HASTA = MyBase.Columns("LICENCIA_HASTA")
            Me.columnANTIGUEDAD = MyBase.Columns("ANTIGUEDAD")
            Me.columnESTADO = MyBase.Columns("ESTADO")
            Me.columnDESCRIPCION_TIPO_LICENCIA = MyBase.Columns("DESCRIPCION_TIPO_LICENCIA")
        End Sub

        Private Sub InitClass()
            Me.columnLEGAJO = New Global.System.Data.DataColumn("LEGAJO", GetType(Long), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLEGAJO)
            Me.columnNOMBRE = New Global.System.Data.DataColumn("NOMBRE", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNOMBRE)
            Me.columnCUIL = New Global.System.Data.DataColumn("CUIL", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCUIL)
            Me.columnTIPO_DOCUMENTO = New Global.System.Data.DataColumn("TIPO_DOCUMENTO", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTIPO_DOCUMENTO)
            Me.columnNUMERO_DOCUMENTO = New Global.System.Data.DataColumn("NUMERO_DOCUMENTO", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNUMERO_DOCUMENTO)
            Me.columnINGRESO = New Global.System.Data.DataColumn("INGRESO", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnINGRESO)
            Me.columnEGRESO = New Global.System.Data.DataColumn("EGRESO", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnEGRESO)
            Me.columnANTIGUEDAD_RECONOCIDA = New Global.System.Data.DataColumn("ANTIGUEDAD_RECONOCIDA", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnANTIGUEDAD_RECONOCIDA)
            Me.columnMOTIVO_BAJA = New Global.System.Data.DataColumn("MOTIVO_BAJA", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMOTIVO_BAJA)
            Me.columnCODIGO_CATEGORIA = New Global.System.Data.DataColumn("CODIGO_CATEGORIA", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCODIGO_CATEGORIA)
            Me.columnDESCRIPCION_CATEGORIA = New Global.System.Data.DataColumn("DESCRIPCION_CATEGORIA", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDESCRIPCION_CATEGORIA)
            Me.columnDESCRIPCION_SITUACION = New Global.System.Data.DataColumn("DESCRIPCION_SITUACION", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDESCRIPCION_SITUACION)
            Me.columnACTIVO = New Global.System.Data.DataColumn("ACTIVO", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnACTIVO)
            Me.columnPERIODO = New Global.System.Data.DataColumn("PERIODO", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPERIODO)
            Me.columnTIPO_LICENCIA = New Global.System.Data.DataColumn("TIPO_LICENCIA", GetType(Short), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTIPO_LICENCIA)
            Me.columnLICENCIA_DESDE = New Global.System.Data.DataColumn("LICENCIA_DESDE", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLICENCIA_DESDE)
            Me.columnLICENCIA_HASTA = New Global.System.Data.DataColumn("LICENCIA_HASTA", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLICENCIA_HASTA)
            Me.columnANTIGUEDAD = New Global.System.Data.DataColumn("ANTIGUEDAD", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnANTIGUEDAD)
            Me.columnESTADO = New Global.System.Data.DataColumn("ESTADO", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnESTADO)
            Me.columnDESCRIPCION_TIPO_LICENCIA = New Global.System.Data.DataColumn("DESCRIPCION_TIPO_LICENCIA", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDESCRIPCION_TIPO_LICENCIA)
        End Sub

        Public Function NewINFORMERow() As INFORMERow
            Return CType(Me.NewRow, INFORMERow)
        End Function

        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New INFORMERow(builder)
        End Function

        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(INFORMERow)
        End Function

        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            RaiseEvent INFORMERowChanged(Me, New INFORMERowChangeEvent(CType(e.Row, INFORMERow), e.Action))
        End Sub

        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent INFORMERowChanging(Me, New INFORMERowChangeEvent(CType(e.Row, INFORMERow), e.Action))
        End Sub

        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent INFORMERowDeleted(Me, New INFORMERowChangeEvent(CType(e.Row, INFORMERow), e.Action))
        End Sub

        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent INFORMERowDeleting(Me, New INFORMERowChangeEvent(CType(e.Row, INFORMERow), e.Action))
        End Sub

        Public Sub RemoveINFORMERow(ByVal row As INFORMERow)
            Me.Rows.Remove(row)
        End Sub

    End Class

    Partial Public Class INFORMERow
        Inherits Global.System.Data.DataRow

        Private tableINFORME As INFORMEDataTable

        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableINFORME = CType(Me.Table, INFORMEDataTable)
        End Sub

        Public Property LEGAJO() As Long
            Get
                Return CType(Me(Me.tableINFORME.LEGAJOColumn), Long)
            End Get
            Set
                Me(Me.tableINFORME.LEGAJOColumn) = value
            End Set
        End Property

        Public Property NOMBRE() As String
            Get
                Return CType(Me(Me.tableINFORME.NOMBREColumn), String)
            End Get
            Set
                Me(Me.tableINFORME.NOMBREColumn) = value
            End Set
        End Property

        Public Property CUIL() As String
            Get
                Return CType(Me(Me.tableINFORME.CUILColumn), String)
            End Get
            Set
                Me(Me.tableINFORME.CUILColumn) = value
            End Set
        End Property

        Public Property TIPO_DOCUMENTO() As String
            Get
                Return CType(Me(Me.tableINFORME.TIPO_DOCUMENTOColumn), String)
            End Get
            Set
                Me(Me.tableINFORME.TIPO_DOCUMENTOColumn) = value
            End Set
        End Property

        Public Property NUMERO_DOCUMENTO() As String
            Get
                Return CType(Me(Me.tableINFORME.NUMERO_DOCUMENTOColumn), String)
            End Get
            Set
                Me(Me.tableINFORME.NUMERO_DOCUMENTOColumn) = value
            End Set
        End Property

        Public Property INGRESO() As Date
            Get
                Return CType(Me(Me.tableINFORME.INGRESOColumn), Date)
            End Get
            Set
                Me(Me.tableINFORME.INGRESOColumn) = value
            End Set
        End Property

        Public Property EGRESO() As Date
            Get
                Return CType(Me(Me.tableINFORME.EGRESOColumn), Date)
            End Get
            Set
                Me(Me.tableINFORME.EGRESOColumn) = value
            End Set
        End Property

        Public Property ANTIGUEDAD_RECONOCIDA() As Decimal
            Get
                Return CType(Me(Me.tableINFORME.ANTIGUEDAD_RECONOCIDAColumn), Decimal)
            End Get
            Set
                Me(Me.tableINFORME.ANTIGUEDAD_RECONOCIDAColumn) = value
            End Set
        End Property

        Public Property MOTIVO_BAJA() As String
            Get
                Return CType(Me(Me.tableINFORME.MOTIVO_BAJAColumn), String)
            End Get
            Set
                Me(Me.tableINFORME.MOTIVO_BAJAColumn) = value
            End Set
        End Property

        Public Property CODIGO_CATEGORIA() As Integer
            Get
                Return CType(Me(Me.tableINFORME.CODIGO_CATEGORIAColumn), Integer)
            End Get
            Set
                Me(Me.tableINFORME.CODIGO_CATEGORIAColumn) = value
            End Set
        End Property

        Public Property DESCRIPCION_CATEGORIA() As String
            Get
                Return CType(Me(Me.tableINFORME.DESCRIPCION_CATEGORIAColumn), String)
            End Get
            Set
                Me(Me.tableINFORME.DESCRIPCION_CATEGORIAColumn) = value
            End Set
        End Property

        Public Property DESCRIPCION_SITUACION() As String
            Get
                Return CType(Me(Me.tableINFORME.DESCRIPCION_SITUACIONColumn), String)
            End Get
            Set
                Me(Me.tableINFORME.DESCRIPCION_SITUACIONColumn) = value
            End Set
        End Property

        Public Property ACTIVO() As Boolean
            Get
                Return CType(Me(Me.tableINFORME.ACTIVOColumn), Boolean)
            End Get
            Set
                Me(Me.tableINFORME.ACTIVOColumn) = value
            End Set
        End Property

        Public Property PERIODO() As String
            Get
                Return CType(Me(Me.tableINFORME.PERIODOColumn), String)
            End Get
            Set
                Me(Me.tableINFORME.PERIODOColumn) = value
            End Set
        End Property

        Public Property TIPO_LICENCIA() As Short
            Get
                Return CType(Me(Me.tableINFORME.TIPO_LICENCIAColumn), Short)
            End Get
            Set
                Me(Me.tableINFORME.TIPO_LICENCIAColumn) = value
            End Set
        End Property

        Public Property LICENCIA_DESDE() As Date
            Get
                Return CType(Me(Me.tableINFORME.LICENCIA_DESDEColumn), Date)
            End Get
            Set
                Me(Me.tableINFORME.LICENCIA_DESDEColumn) = value
            End Set
        End Property

        Public Property LICENCIA_HASTA() As Date
            Get
                Return CType(Me(Me.tableINFORME.LICENCIA_HASTAColumn), Date)
            End Get
            Set
                Me(Me.tableINFORME.LICENCIA_HASTAColumn) = value
            End Set
        End Property

        Public Property ANTIGUEDAD() As Integer
            Get
                Return CType(Me(Me.tableINFORME.ANTIGUEDADColumn), Integer)
            End Get
            Set
                Me(Me.tableINFORME.ANTIGUEDADColumn) = value
            End Set
        End Property

        Public Property ESTADO() As String
            Get
                Return CType(Me(Me.tableINFORME.ESTADOColumn), String)
            End Get
            Set
                Me(Me.tableINFORME.ESTADOColumn) = value
            End Set
        End Property

        Public Property DESCRIPCION_TIPO_LICENCIA() As String
            Get
                Return CType(Me(Me.tableINFORME.DESCRIPCION_TIPO_LICENCIAColumn), String)
            End Get
            Set
                Me(Me.tableINFORME.DESCRIPCION_TIPO_LICENCIAColumn) = value
            End Set
        End Property

        Public Function IsLICENCIA_DESDENull() As Boolean
            Return Me.IsNull(Me.tableINFORME.LICENCIA_DESDEColumn)
        End Function

        Public Sub SetLICENCIA_DESDENull()
            Me(Me.tableINFORME.LICENCIA_DESDEColumn) = Global.System.Convert.DBNull
        End Sub

        Public Function IsLICENCIA_HASTANull() As Boolean
            Return Me.IsNull(Me.tableINFORME.LICENCIA_HASTAColumn)
        End Function

        Public Sub SetLICENCIA_HASTANull()
            Me(Me.tableINFORME.LICENCIA_HASTAColumn) = Global.System.Convert.DBNull
        End Sub

    End Class

    Public Class INFORMERowChangeEvent
        Inherits Global.System.EventArgs

        Private eventRow As INFORMERow

        Private eventAction As Global.System.Data.DataRowAction

        Public Sub New(ByVal row As INFORMERow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        Public ReadOnly Property Row() As INFORMERow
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

    Public Delegate Sub INFORMERowChangeEventHandler(ByVal sender As Object, ByVal e As INFORMERowChangeEvent)

End Class
