' Typed DataSet DataSetMovimientosListaAcreditacionJudicialesPorLiquidacion: the tables, columns and rows its callers use (no .xsd ships with the code).
Option Strict Off
Option Explicit On

Partial Public Class DataSetMovimientosListaAcreditacionJudicialesPorLiquidacion
    Inherits Global.System.Data.DataSet

    Private tableLISTA As LISTADataTable

    Public Sub New()
        MyBase.New
        Me.BeginInit
        Me.InitClass
        Me.EndInit
    End Sub

    Public ReadOnly Property LISTA() As LISTADataTable
        Get
            Return Me.tableLISTA
        End Get
    End Property

    Public Overrides Function Clone() As Global.System.Data.DataSet
        Dim cln As DataSetMovimientosListaAcreditacionJudicialesPorLiquidacion = CType(MyBase.Clone, DataSetMovimientosListaAcreditacionJudicialesPorLiquidacion)
        cln.InitVars
        Return cln
    End Function

    Friend Sub InitVars()
        Me.tableLISTA = CType(MyBase.Tables("LISTA"), LISTADataTable)
        If (Not (Me.tableLISTA) Is Nothing) Then
            Me.tableLISTA.InitVars
        End If
    End Sub

    Private Sub InitClass()
        Me.DataSetName = "DataSetMovimientosListaAcreditacionJudicialesPorLiquidacion"
        Me.tableLISTA = New LISTADataTable()
        MyBase.Tables.Add(Me.tableLISTA)
    End Sub

    Partial Public Class LISTADataTable
        Inherits Global.System.Data.TypedTableBase(Of LISTARow)

        Private columnRENGLON As Global.System.Data.DataColumn

        Private columnLEGAJO As Global.System.Data.DataColumn

        Private columnNOMBRE As Global.System.Data.DataColumn

        Private columnCUENTA_JUDICIAL As Global.System.Data.DataColumn

        Private columnNOMBRE_JUDICIAL As Global.System.Data.DataColumn

        Private columnCODIGO_CONCEPTO As Global.System.Data.DataColumn

        Private columnDESCRIPCION_CONCEPTO As Global.System.Data.DataColumn

        Private columnCBU_JUDICIAL As Global.System.Data.DataColumn

        Private columnIMPORTE_JUDICIAL As Global.System.Data.DataColumn

        Public Sub New()
            MyBase.New
            Me.TableName = "LISTA"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub

        Public ReadOnly Property RENGLONColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnRENGLON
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

        Public ReadOnly Property CUENTA_JUDICIALColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCUENTA_JUDICIAL
            End Get
        End Property

        Public ReadOnly Property NOMBRE_JUDICIALColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNOMBRE_JUDICIAL
            End Get
        End Property

        Public ReadOnly Property CODIGO_CONCEPTOColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCODIGO_CONCEPTO
            End Get
        End Property

        Public ReadOnly Property DESCRIPCION_CONCEPTOColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDESCRIPCION_CONCEPTO
            End Get
        End Property

        Public ReadOnly Property CBU_JUDICIALColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCBU_JUDICIAL
            End Get
        End Property

        Public ReadOnly Property IMPORTE_JUDICIALColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIMPORTE_JUDICIAL
            End Get
        End Property

        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal index As Integer) As LISTARow
            Get
                Return CType(Me.Rows(index), LISTARow)
            End Get
        End Property

        Public Event LISTARowChanging As LISTARowChangeEventHandler

        Public Event LISTARowChanged As LISTARowChangeEventHandler

        Public Event LISTARowDeleting As LISTARowChangeEventHandler

        Public Event LISTARowDeleted As LISTARowChangeEventHandler

        Public Overloads Sub AddLISTARow(ByVal row As LISTARow)
            Me.Rows.Add(row)
        End Sub

        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As LISTADataTable = CType(MyBase.Clone, LISTADataTable)
            cln.InitVars
            Return cln
        End Function

        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New LISTADataTable()
        End Function

        Friend Sub InitVars()
            Me.columnRENGLON = MyBase.Columns("RENGLON")
            Me.columnLEGAJO = MyBase.Columns("LEGAJO")
            Me.columnNOMBRE = MyBase.Columns("NOMBRE")
            Me.columnCUENTA_JUDICIAL = MyBase.Columns("CUENTA_JUDICIAL")
            Me.columnNOMBRE_JUDICIAL = MyBase.Columns("NOMBRE_JUDICIAL")
            Me.columnCODIGO_CONCEPTO = MyBase.Columns("CODIGO_CONCEPTO")
            Me.columnDESCRIPCION_CONCEPTO = MyBase.Columns("DESCRIPCION_CONCEPTO")
            Me.columnCBU_JUDICIAL = MyBase.Columns("CBU_JUDICIAL")
            Me.columnIMPORTE_JUDICIAL = MyBase.Columns("IMPORTE_JUDICIAL")
        End Sub

        Private Sub InitClass()
            Me.columnRENGLON = New Global.System.Data.DataColumn("RENGLON", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRENGLON)
            Me.columnLEGAJO = New Global.System.Data.DataColumn("LEGAJO", GetType(Long), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLEGAJO)
            Me.columnNOMBRE = New Global.System.Data.DataColumn("NOMBRE", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNOMBRE)
            Me.columnCUENTA_JUDICIAL = New Global.System.Data.DataColumn("CUENTA_JUDICIAL", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCUENTA_JUDICIAL)
            Me.columnNOMBRE_JUDICIAL = New Global.System.Data.DataColumn("NOMBRE_JUDICIAL", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNOMBRE_JUDICIAL)
            Me.columnCODIGO_CONCEPTO = New Global.System.Data.DataColumn("CODIGO_CONCEPTO", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCODIGO_CONCEPTO)
            Me.columnDESCRIPCION_CONCEPTO = New Global.System.Data.DataColumn("DESCRIPCION_CONCEPTO", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDESCRIPCION_CONCEPTO)
            Me.columnCBU_JUDICIAL = New Global.System.Data.DataColumn("CBU_JUDICIAL", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCBU_JUDICIAL)
            Me.columnIMPORTE_JUDICIAL = New Global.System.Data.DataColumn("IMPORTE_JUDICIAL", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIMPORTE_JUDICIAL)
        End Sub

        Public Function NewLISTARow() As LISTARow
            Return CType(Me.NewRow, LISTARow)
        End Function

        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New LISTARow(builder)
        End Function

        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(LISTARow)
        End Function

        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            RaiseEvent LISTARowChanged(Me, New LISTARowChangeEvent(CType(e.Row, LISTARow), e.Action))
        End Sub

        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent LISTARowChanging(Me, New LISTARowChangeEvent(CType(e.Row, LISTARow), e.Action))
        End Sub

        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent LISTARowDeleted(Me, New LISTARowChangeEvent(CType(e.Row, LISTARow), e.Action))
        End Sub

        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent LISTARowDeleting(Me, New LISTARowChangeEvent(CType(e.Row, LISTARow), e.Action))
        End Sub

        Public Sub RemoveLISTARow(ByVal row As LISTARow)
            Me.Rows.Remove(row)
        End Sub

    End Class

    Partial Public Class LISTARow
        Inherits Global.System.Data.DataRow

        Private tableLISTA As LISTADataTable

        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableLISTA = CType(Me.Table, LISTADataTable)
        End Sub

        Public Property RENGLON() As Integer
            Get
                Return CType(Me(Me.tableLISTA.RENGLONColumn), Integer)
            End Get
            Set
                Me(Me.tableLISTA.RENGLONColumn) = value
            End Set
        End Property

        Public Property LEGAJO() As Long
            Get
                Return CType(Me(Me.tableLISTA.LEGAJOColumn), Long)
            End Get
            Set
                Me(Me.tableLISTA.LEGAJOColumn) = value
            End Set
        End Property

        Public Property NOMBRE() As String
            Get
                Return CType(Me(Me.tableLISTA.NOMBREColumn), String)
            End Get
            Set
                Me(Me.tableLISTA.NOMBREColumn) = value
            End Set
        End Property

        Public Property CUENTA_JUDICIAL() As String
            Get
                Return CType(Me(Me.tableLISTA.CUENTA_JUDICIALColumn), String)
            End Get
            Set
                Me(Me.tableLISTA.CUENTA_JUDICIALColumn) = value
            End Set
        End Property

        Public Property NOMBRE_JUDICIAL() As String
            Get
                Return CType(Me(Me.tableLISTA.NOMBRE_JUDICIALColumn), String)
            End Get
            Set
                Me(Me.tableLISTA.NOMBRE_JUDICIALColumn) = value
            End Set
        End Property

        Public Property CODIGO_CONCEPTO() As Integer
            Get
                Return CType(Me(Me.tableLISTA.CODIGO_CONCEPTOColumn), Integer)
            End Get
            Set
                Me(Me.tableLISTA.CODIGO_CONCEPTOColumn) = value
            End Set
        End Property

        Public Property DESCRIPCION_CONCEPTO() As String
            Get
                Return CType(Me(Me.tableLISTA.DESCRIPCION_CONCEPTOColumn), String)
            End Get
            Set
                Me(Me.tableLISTA.DESCRIPCION_CONCEPTOColumn) = value
            End Set
        End Property

        Public Property CBU_JUDICIAL() As String
            Get
                Return CType(Me(Me.tableLISTA.CBU_JUDICIALColumn), String)
            End Get
            Set
                Me(Me.tableLISTA.CBU_JUDICIALColumn) = value
            End Set
        End Property

        Public Property IMPORTE_JUDICIAL() As Double
            Get
                Return CType(Me(Me.tableLISTA.IMPORTE_JUDICIALColumn), Double)
            End Get
            Set
                Me(Me.tableLISTA.IMPORTE_JUDICIALColumn) = value
            End Set
        End Property

    End Class

    Public Class LISTARowChangeEvent
        Inherits Global.System.EventArgs

        Private eventRow As LISTARow

        Private eventAction As Global.System.Data.DataRowAction

        Public Sub New(ByVal row As LISTARow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        Public ReadOnly Property Row() As LISTARow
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

    Public Delegate Sub LISTARowChangeEventHandler(ByVal sender As Object, ByVal e As LISTARowChangeEvent)

End Class
