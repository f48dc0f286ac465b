' Typed DataSet DataSetEXPORTAR_EXCEL: the tables, columns and rows its callers use (no .xsd ships with the code).
Option Strict Off
Option Explicit On

Partial Public Class DataSetEXPORTAR_EXCEL
    Inherits Global.System.Data.DataSet

    Private tableCOLUMNAS As COLUMNASDataTable

    Public Sub New()
        MyBase.New
        Me.BeginInit
        Me.InitClass
        Me.EndInit
    End Sub

    Public ReadOnly Property COLUMNAS() As COLUMNASDataTable
        Get
            Return Me.tableCOLUMNAS
        End Get
    End Property

    Public Overrides Function Clone() As Global.System.Data.DataSet
        Dim cln As DataSetEXPORTAR_EXCEL = CType(MyBase.Clone, DataSetEXPORTAR_EXCEL)
        cln.InitVars
        Return cln
    End Function

    Friend Sub InitVars()
        Me.tableCOLUMNAS = CType(MyBase.Tables("COLUMNAS"), COLUMNASDataTable)
        If (Not (Me.tableCOLUMNAS) Is Nothing) Then
            Me.tableCOLUMNAS.InitVars
        End If
    End Sub

    Private Sub InitClass()
        Me.DataSetName = "DataSetEXPORTAR_EXCEL"
        Me.tableCOLUMNAS = New COLUMNASDataTable()
        MyBase.Tables.Add(Me.tableCOLUMNAS)
    End Sub

    Partial Public Class COLUMNASDataTable
        Inherits Global.System.Data.TypedTableBase(Of COLUMNASRow)

        Private columnCAMPO As Global.System.Data.DataColumn

        Private columnLEYENDA As Global.System.Data.DataColumn

        Private columnALINEADO As Global.System.Data.DataColumn

        Private columnFORMATO As Global.System.Data.DataColumn

        Public Sub New()
            MyBase.New
            Me.TableName = "COLUMNAS"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub

        Public ReadOnly Property CAMPOColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCAMPO
            End Get
        End Property

        Public ReadOnly Property LEYENDAColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnLEYENDA
            End Get
        End Property

        Public ReadOnly Property ALINEADOColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnALINEADO
            End Get
        End Property

        Public ReadOnly Property FORMATOColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnFORMATO
            End Get
        End Property

        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal index As Integer) As COLUMNASRow
            Get
                Return CType(Me.Rows(index), COLUMNASRow)
            End Get
        End Property

        Public Event COLUMNASRowChanging As COLUMNASRowChangeEventHandler

        Public Event COLUMNASRowChanged As COLUMNASRowChangeEventHandler

        Public Event COLUMNASRowDeleting As COLUMNASRowChangeEventHandler

        Public Event COLUMNASRowDeleted As COLUMNASRowChangeEventHandler

        Public Overloads Sub AddCOLUMNASRow(ByVal row As COLUMNASRow)
            Me.Rows.Add(row)
        End Sub

        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As COLUMNASDataTable = CType(MyBase.Clone, COLUMNASDataTable)
            cln.InitVars
            Return cln
        End Function

        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New COLUMNASDataTable()
        End Function

        Friend Sub InitVars()
            Me.columnCAMPO = MyBase.Columns("CAMPO")
            Me.columnLEYENDA = MyBase.Columns("LEYENDA")
            Me.columnALINEADO = MyBase.Columns("ALINEADO")
            Me.columnFORMATO = MyBase.Columns("FORMATO")
        End Sub

        Private Sub InitClass()
            Me.columnCAMPO = New Global.System.Data.DataColumn("CAMPO", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCAMPO)
            Me.columnLEYENDA = New Global.System.Data.DataColumn("LEYENDA", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLEYENDA)
            Me.columnALINEADO = New Global.System.Data.DataColumn("ALINEADO", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnALINEADO)
            Me.columnFORMATO = New Global.System.Data.DataColumn("FORMATO", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFORMATO)
        End Sub

        Public Function NewCOLUMNASRow() As COLUMNASRow
            Return CType(Me.NewRow, COLUMNASRow)
        End Function

        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New COLUMNASRow(builder)
        End Function

        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(COLUMNASRow)
        End Function

        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            RaiseEvent COLUMNASRowChanged(Me, New COLUMNASRowChangeEvent(CType(e.Row, COLUMNASRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent COLUMNASRowChanging(Me, New COLUMNASRowChangeEvent(CType(e.Row, COLUMNASRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent COLUMNASRowDeleted(Me, New COLUMNASRowChangeEvent(CType(e.Row, COLUMNASRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent COLUMNASRowDeleting(Me, New COLUMNASRowChangeEvent(CType(e.Row, COLUMNASRow), e.Action))
        End Sub

        Public Sub RemoveCOLUMNASRow(ByVal row As COLUMNASRow)
            Me.Rows.Remove(row)
        End Sub

    End Class

    Partial Public Class COLUMNASRow
        Inherits Global.System.Data.DataRow

        Private tableCOLUMNAS As COLUMNASDataTable

        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableCOLUMNAS = CType(Me.Table, COLUMNASDataTable)
        End Sub

        Public Property CAMPO() As String
            Get
                Return CType(Me(Me.tableCOLUMNAS.CAMPOColumn), String)
            End Get
            Set
                Me(Me.tableCOLUMNAS.CAMPOColumn) = value
            End Set
        End Property

        Public Property LEYENDA() As String
            Get
                Return CType(Me(Me.tableCOLUMNAS.LEYENDAColumn), String)
            End Get
            Set
                Me(Me.tableCOLUMNAS.LEYENDAColumn) = value
            End Set
        End Property

        Public Property ALINEADO() As String
            Get
                Return CType(Me(Me.tableCOLUMNAS.ALINEADOColumn), String)
            End Get
            Set
                Me(Me.tableCOLUMNAS.ALINEADOColumn) = value
            End Set
        End Property

        Public Property FORMATO() As String
            Get
                Return CType(Me(Me.tableCOLUMNAS.FORMATOColumn), String)
            End Get
            Set
                Me(Me.tableCOLUMNAS.FORMATOColumn) = value
            End Set
        End Property

    End Class

    Public Class COLUMNASRowChangeEvent
        Inherits Global.System.EventArgs

        Private eventRow As COLUMNASRow

        Private eventAction As Global.System.Data.DataRowAction

        Public Sub New(ByVal row As COLUMNASRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        Public ReadOnly Property Row() As COLUMNASRow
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

    Public Delegate Sub COLUMNASRowChangeEventHandler(ByVal sender As Object, ByVal e As COLUMNASRowChangeEvent)

End Class
