' Typed DataSet DataSetListadosMovimientos_licencias: the tables, columns and rows its callers use (no .xsd ships with the code).
Option Strict Off
Option Explicit On

Partial Public Class DataSetListadosMovimientos_licencias
    Inherits Global.System.Data.DataSet

    Private tableFILTRO_LEGAJOS As FILTRO_LEGAJOSDataTable

    Private tableLEGAJOS_LICENCIAS As LEGAJOS_LICENCIASDataTable

    Public Sub New()
        MyBase.New
        Me.BeginInit
        Me.InitClass
        Me.EndInit
    End Sub

    Public ReadOnly Property FILTRO_LEGAJOS() As FILTRO_LEGAJOSDataTable
        Get
            Return Me.tableFILTRO_LEGAJOS
        End Get
    End Property

    Public ReadOnly Property LEGAJOS_LICENCIAS() As LEGAJOS_LICENCIASDataTable
        Get
            Return Me.tableLEGAJOS_LICENCIAS
        End Get
    End Property

    Public Overrides Function Clone() As Global.System.Data.DataSet
        Dim cln As DataSetListadosMovimientos_licencias = CType(MyBase.Clone, DataSetListadosMovimientos_licencias)
        cln.InitVars
        Return cln
    End Function

    Friend Sub InitVars()
        Me.tableFILTRO_LEGAJOS = CType(MyBase.Tables("FILTRO_LEGAJOS"), FILTRO_LEGAJOSDataTable)
        If (Not (Me.tableFILTRO_LEGAJOS) Is Nothing) Then
            Me.tableFILTRO_LEGAJOS.InitVars
        End If
        Me.tableLEGAJOS_LICENCIAS = CType(MyBase.Tables("LEGAJOS_LICENCIAS"), LEGAJOS_LICENCIASDataTable)
        If (Not (Me.tableLEGAJOS_LICENCIAS) Is Nothing) Then
            Me.tableLEGAJOS_LICENCIAS.InitVars
        End If
    End Sub

    Private Sub InitClass()
        Me.DataSetName = "DataSetListadosMovimientos_licencias"
        Me.tableFILTRO_LEGAJOS = New FILTRO_LEGAJOSDataTable()
        MyBase.Tables.Add(Me.tableFILTRO_LEGAJOS)
        Me.tableLEGAJOS_LICENCIAS = New LEGAJOS_LICENCIASDataTable()
        MyBase.Tables.Add(Me.tableLEGAJOS_LICENCIAS)
    End Sub

    Partial Public Class FILTRO_LEGAJOSDataTable
        Inherits Global.System.Data.TypedTableBase(Of FILTRO_LEGAJOSRow)

        Private columnLEGAJO As Global.System.Data.DataColumn

        Private columnNOMBRE As Global.System.Data.DataColumn

        Public Sub New()
            MyBase.New
            Me.TableName = "FILTRO_LEGAJOS"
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

        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal index As Integer) As FILTRO_LEGAJOSRow
            Get
                Return CType(Me.Rows(index), FILTRO_LEGAJOSRow)
            End Get
        End Property

        Public Event FILTRO_LEGAJOSRowChanging As FILTRO_LEGAJOSRowChangeEventHandler

        Public Event FILTRO_LEGAJOSRowChanged As FILTRO_LEGAJOSRowChangeEventHandler

        Public Event FILTRO_LEGAJOSRowDeleting As FILTRO_LEGAJOSRowChangeEventHandler

        Public Event FILTRO_LEGAJOSRowDeleted As FILTRO_LEGAJOSRowChangeEventHandler

        Public Overloads Sub AddFILTRO_LEGAJOSRow(ByVal row As FILTRO_LEGAJOSRow)
            Me.Rows.Add(row)
        End Sub

        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As FILTRO_LEGAJOSDataTable = CType(MyBase.Clone, FILTRO_LEGAJOSDataTable)
            cln.InitVars
            Return cln
        End Function

        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New FILTRO_LEGAJOSDataTable()
        End Function

        Friend Sub InitVars()
            Me.columnLEGAJO = MyBase.Columns("LEGAJO")
            Me.columnNOMBRE = MyBase.Columns("NOMBRE")
        End Sub

        Private Sub InitClass()
            Me.columnLEGAJO = New Global.System.Data.DataColumn("LEGAJO", GetType(Long), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLEGAJO)
            Me.columnNOMBRE = New Global.System.Data.DataColumn("NOMBRE", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNOMBRE)
        End Sub

        Public Function NewFILTRO_LEGAJOSRow() As FILTRO_LEGAJOSRow
            Return CType(Me.NewRow, FILTRO_LEGAJOSRow)
        End Function

        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New FILTRO_LEGAJOSRow(builder)
        End Function

        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(FILTRO_LEGAJOSRow)
        End Function

        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            RaiseEvent FILTRO_LEGAJOSRowChanged(Me, New FILTRO_LEGAJOSRowChangeEvent(CType(e.Row, FILTRO_LEGAJOSRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent FILTRO_LEGAJOSRowChanging(Me, New FILTRO_LEGAJOSRowChangeEvent(CType(e.Row, FILTRO_LEGAJOSRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent FILTRO_LEGAJOSRowDeleted(Me, New FILTRO_LEGAJOSRowChangeEvent(CType(e.Row, FILTRO_LEGAJOSRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent FILTRO_LEGAJOSRowDeleting(Me, New FILTRO_LEGAJOSRowChangeEvent(CType(e.Row, FILTRO_LEGAJOSRow), e.Action))
        End Sub

        Public Sub RemoveFILTRO_LEGAJOSRow(ByVal row As FILTRO_LEGAJOSRow)
            Me.Rows.Remove(row)
        End Sub

    End Class

    Partial Public Class FILTRO_LEGAJOSRow
        Inherits Global.System.Data.DataRow

        Private tableFILTRO_LEGAJOS As FILTRO_LEGAJOSDataTable

        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableFILTRO_LEGAJOS = CType(Me.Table, FILTRO_LEGAJOSDataTable)
        End Sub

        Public Property LEGAJO() As Long
            Get
                Return CType(Me(Me.tableFILTRO_LEGAJOS.LEGAJOColumn), Long)
            End Get
            Set
                Me(Me.tableFILTRO_LEGAJOS.LEGAJOColumn) = value
            End Set
        End Property

        Public Property NOMBRE() As String
            Get
                Return CType(Me(Me.tableFILTRO_LEGAJOS.NOMBREColumn), String)
            End Get
            Set
                Me(Me.tableFILTRO_LEGAJOS.NOMBREColumn) = value
            End Set
        End Property

    End Class

    Public Class FILTRO_LEGAJOSRowChangeEvent
        Inherits Global.System.EventArgs

        Private eventRow As FILTRO_LEGAJOSRow

        Private eventAction As Global.System.Data.DataRowAction

        Public Sub New(ByVal row As FILTRO_LEGAJOSRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        Public ReadOnly Property Row() As FILTRO_LEGAJOSRow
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

    Public Delegate Sub FILTRO_LEGAJOSRowChangeEventHandler(ByVal sender As Object, ByVal e As FILTRO_LEGAJOSRowChangeEvent)

    Partial Public Class LEGAJOS_LICENCIASDataTable
        Inherits Global.System.Data.TypedTableBase(Of LEGAJOS_LICENCIASRow)

        Private columnLEGAJO As Global.System.Data.DataColumn

        Private columnDESDE As Global.System.Data.DataColumn

        Private columnHASTA As Global.System.Data.DataColumn

        Private columnTIPO As Global.System.Data.DataColumn

        Private columnCAUSAL As Global.System.Data.DataColumn

        Private columnPRESENTISMO As Global.System.Data.DataColumn

        Private columnCOMENTARIOS As Global.System.Data.DataColumn

        Public Sub New()
            MyBase.New
            Me.TableName = "LEGAJOS_LICENCIAS"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub

        Public ReadOnly Property LEGAJOColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnLEGAJO
            End Get
        End Property

        Public ReadOnly Property DESDEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDESDE
            End Get
        End Property

        Public ReadOnly Property HASTAColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnHASTA
            End Get
        End Property

        Public ReadOnly Property TIPOColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTIPO
            End Get
        End Property

        Public ReadOnly Property CAUSALColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCAUSAL
            End Get
        End Property

        Public ReadOnly Property PRESENTISMOColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPRESENTISMO
            End Get
        End Property

        Public ReadOnly Property COMENTARIOSColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCOMENTARIOS
            End Get
        End Property

        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal index As Integer) As LEGAJOS_LICENCIASRow
            Get
                Return CType(Me.Rows(index), LEGAJOS_LICENCIASRow)
            End Get
        End Property

        Public Event LEGAJOS_LICENCIASRowChanging As LEGAJOS_LICENCIASRowChangeEventHandler

        Public Event LEGAJOS_LICENCIASRowChanged As LEGAJOS_LICENCIASRowChangeEventHandler

        Public Event LEGAJOS_LICENCIASRowDeleting As LEGAJOS_LICENCIASRowChangeEventHandler

        Public Event LEGAJOS_LICENCIASRowDeleted As LEGAJOS_LICENCIASRowChangeEventHandler

        Public Overloads Sub AddLEGAJOS_LICENCIASRow(ByVal row As LEGAJOS_LICENCIASRow)
            Me.Rows.Add(row)
        End Sub

        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As LEGAJOS_LICENCIASDataTable = CType(MyBase.Clone, LEGAJOS_LICENCIASDataTable)
            cln.InitVars
            Return cln
        End Function

        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New LEGAJOS_LICENCIASDataTable()
        End Function

        Friend Sub InitVars()
            Me.columnLEGAJO = MyBase.Columns("LEGAJO")
            Me.columnDESDE = MyBase.Columns("DESDE")
            Me.columnHASTA = MyBase.Columns("HASTA")
            Me.columnTIPO = MyBase.Columns("TIPO")
            Me.columnCAUSAL = MyBase.Columns("CAUSAL")
            Me.columnPRESENTISMO = MyBase.Columns("PRESENTISMO")
            Me.columnCOMENTARIOS = MyBase.Columns("COMENTARIOS")
        End Sub

        Private Sub InitClass()
            Me.columnLEGAJO = New Global.System.Data.DataColumn("LEGAJO", GetType(Long), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLEGAJO)
            Me.columnDESDE = New Global.System.Data.DataColumn("DESDE", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDESDE)
            Me.columnHASTA = New Global.System.Data.DataColumn("HASTA", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnHASTA)
            Me.columnTIPO = New Global.System.Data.DataColumn("TIPO", GetType(Short), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTIPO)
            Me.columnCAUSAL = New Global.System.Data.DataColumn("CAUSAL", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCAUSAL)
            Me.columnPRESENTISMO = New Global.System.Data.DataColumn("PRESENTISMO", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPRESENTISMO)
            Me.columnCOMENTARIOS = New Global.System.Data.DataColumn("COMENTARIOS", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCOMENTARIOS)
        End Sub

        Public Function NewLEGAJOS_LICENCIASRow() As LEGAJOS_LICENCIASRow
            Return CType(Me.NewRow, LEGAJOS_LICENCIASRow)
        End Function

        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New LEGAJOS_LICENCIASRow(builder)
        End Function

        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(LEGAJOS_LICENCIASRow)
        End Function

        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            RaiseEvent LEGAJOS_LICENCIASRowChanged(Me, New LEGAJOS_LICENCIASRowChangeEvent(CType(e.Row, LEGAJOS_LICENCIASRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent LEGAJOS_LICENCIASRowChanging(Me, New LEGAJOS_LICENCIASRowChangeEvent(CType(e.Row, LEGAJOS_LICENCIASRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent LEGAJOS_LICENCIASRowDeleted(Me, New LEGAJOS_LICENCIASRowChangeEvent(CType(e.Row, LEGAJOS_LICENCIASRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent LEGAJOS_LICENCIASRowDeleting(Me, New LEGAJOS_LICENCIASRowChangeEvent(CType(e.Row, LEGAJOS_LICENCIASRow), e.Action))
        End Sub

        Public Sub RemoveLEGAJOS_LICENCIASRow(ByVal row As LEGAJOS_LICENCIASRow)
            Me.Rows.Remove(row)
        End Sub

    End Class

    Partial Public Class LEGAJOS_LICENCIASRow
        Inherits Global.System.Data.DataRow

        Private tableLEGAJOS_LICENCIAS As LEGAJOS_LICENCIASDataTable

        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableLEGAJOS_LICENCIAS = CType(Me.Table, LEGAJOS_LICENCIASDataTable)
        End Sub

        Public Property LEGAJO() As Long
            Get
                Return CType(Me(Me.tableLEGAJOS_LICENCIAS.LEGAJOColumn), Long)
            End Get
            Set
                Me(Me.tableLEGAJOS_LICENCIAS.LEGAJOColumn) = value
            End Set
        End Property

        Public Property DESDE() As Date
            Get
                Return CType(Me(Me.tableLEGAJOS_LICENCIAS.DESDEColumn), Date)
            End Get
            Set
                Me(Me.tableLEGAJOS_LICENCIAS.DESDEColumn) = value
            End Set
        End Property

        Public Property HASTA() As Date
            Get
                Return CType(Me(Me.tableLEGAJOS_LICENCIAS.HASTAColumn), Date)
            End Get
            Set
                Me(Me.tableLEGAJOS_LICENCIAS.HASTAColumn) = value
            End Set
        End Property

        Public Property TIPO() As Short
            Get
                Return CType(Me(Me.tableLEGAJOS_LICENCIAS.TIPOColumn), Short)
            End Get
            Set
                Me(Me.tableLEGAJOS_LICENCIAS.TIPOColumn) = value
            End Set
        End Property

        Public Property CAUSAL() As Integer
            Get
                Return CType(Me(Me.tableLEGAJOS_LICENCIAS.CAUSALColumn), Integer)
            End Get
            Set
                Me(Me.tableLEGAJOS_LICENCIAS.CAUSALColumn) = value
            End Set
        End Property

        Public Property PRESENTISMO() As Boolean
            Get
                Return CType(Me(Me.tableLEGAJOS_LICENCIAS.PRESENTISMOColumn), Boolean)
            End Get
            Set
                Me(Me.tableLEGAJOS_LICENCIAS.PRESENTISMOColumn) = value
            End Set
        End Property

        Public Property COMENTARIOS() As String
            Get
                Return CType(Me(Me.tableLEGAJOS_LICENCIAS.COMENTARIOSColumn), String)
            End Get
            Set
                Me(Me.tableLEGAJOS_LICENCIAS.COMENTARIOSColumn) = value
            End Set
        End Property

    End Class

    Public Class LEGAJOS_LICENCIASRowChangeEvent
        Inherits Global.System.EventArgs

        Private eventRow As LEGAJOS_LICENCIASRow

        Private eventAction As Global.System.Data.DataRowAction

        Public Sub New(ByVal row As LEGAJOS_LICENCIASRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        Public ReadOnly Property Row() As LEGAJOS_LICENCIASRow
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

    Public Delegate Sub LEGAJOS_LICENCIASRowChangeEventHandler(ByVal sender As Object, ByVal e As LEGAJOS_LICENCIASRowChangeEvent)

End Class
