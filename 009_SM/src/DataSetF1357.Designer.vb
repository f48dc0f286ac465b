' Typed DataSet DataSetF1357: the tables, columns and rows its callers use (no .xsd ships with the code).
Option Strict Off
Option Explicit On

Partial Public Class DataSetF1357
    Inherits Global.System.Data.DataSet

    Private tablePARAMETRO_LEGAJOS As PARAMETRO_LEGAJOSDataTable

    Public Sub New()
        MyBase.New
        Me.BeginInit
        Me.InitClass
        Me.EndInit
    End Sub

    Public ReadOnly Property PARAMETRO_LEGAJOS() As PARAMETRO_LEGAJOSDataTable
        Get
            Return Me.tablePARAMETRO_LEGAJOS
        End Get
    End Property

    Public Overrides Function Clone() As Global.System.Data.DataSet
        Dim cln As DataSetF1357 = CType(MyBase.Clone, DataSetF1357)
        cln.InitVars
        Return cln
    End Function

    Friend Sub InitVars()
        Me.tablePARAMETRO_LEGAJOS = CType(MyBase.Tables("PARAMETRO_LEGAJOS"), PARAMETRO_LEGAJOSDataTable)
        If (Not (Me.tablePARAMETRO_LEGAJOS) Is Nothing) Then
            Me.tablePARAMETRO_LEGAJOS.InitVars
        End If
    End Sub

    Private Sub InitClass()
        Me.DataSetName = "DataSetF1357"
        Me.tablePARAMETRO_LEGAJOS = New PARAMETRO_LEGAJOSDataTable()
        MyBase.Tables.Add(Me.tablePARAMETRO_LEGAJOS)
    End Sub

    Partial Public Class PARAMETRO_LEGAJOSDataTable
        Inherits Global.System.Data.TypedTableBase(Of PARAMETRO_LEGAJOSRow)

        Private columnLEGAJO As Global.System.Data.DataColumn

        Public Sub New()
            MyBase.New
            Me.TableName = "PARAMETRO_LEGAJOS"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub

        Public ReadOnly Property LEGAJOColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnLEGAJO
            End Get
        End Property

        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal index As Integer) As PARAMETRO_LEGAJOSRow
            Get
                Return CType(Me.Rows(index), PARAMETRO_LEGAJOSRow)
            End Get
        End Property

        Public Event PARAMETRO_LEGAJOSRowChanging As PARAMETRO_LEGAJOSRowChangeEventHandler

        Public Event PARAMETRO_LEGAJOSRowChanged As PARAMETRO_LEGAJOSRowChangeEventHandler

        Public Event PARAMETRO_LEGAJOSRowDeleting As PARAMETRO_LEGAJOSRowChangeEventHandler

        Public Event PARAMETRO_LEGAJOSRowDeleted As PARAMETRO_LEGAJOSRowChangeEventHandler

        Public Overloads Sub AddPARAMETRO_LEGAJOSRow(ByVal row As PARAMETRO_LEGAJOSRow)
            Me.Rows.Add(row)
        End Sub

        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As PARAMETRO_LEGAJOSDataTable = CType(MyBase.Clone, PARAMETRO_LEGAJOSDataTable)
            cln.InitVars
            Return cln
        End Function

        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New PARAMETRO_LEGAJOSDataTable()
        End Function

        Friend Sub InitVars()
            Me.columnLEGAJO = MyBase.Columns("LEGAJO")
        End Sub

        Private Sub InitClass()
            Me.columnLEGAJO = New Global.System.Data.DataColumn("LEGAJO", GetType(Long), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLEGAJO)
        End Sub

        Public Function NewPARAMETRO_LEGAJOSRow() As PARAMETRO_LEGAJOSRow
            Return CType(Me.NewRow, PARAMETRO_LEGAJOSRow)
        End Function

        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New PARAMETRO_LEGAJOSRow(builder)
        End Function

        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(PARAMETRO_LEGAJOSRow)
        End Function

        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            RaiseEvent PARAMETRO_LEGAJOSRowChanged(Me, New PARAMETRO_LEGAJOSRowChangeEvent(CType(e.Row, PARAMETRO_LEGAJOSRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent PARAMETRO_LEGAJOSRowChanging(Me, New PARAMETRO_LEGAJOSRowChangeEvent(CType(e.Row, PARAMETRO_LEGAJOSRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent PARAMETRO_LEGAJOSRowDeleted(Me, New PARAMETRO_LEGAJOSRowChangeEvent(CType(e.Row, PARAMETRO_LEGAJOSRow), e.Action))
        End Sub

        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent PARAMETRO_LEGAJOSRowDeleting(Me, New PARAMETRO_LEGAJOSRowChangeEvent(CType(e.Row, PARAMETRO_LEGAJOSRow), e.Action))
        End Sub

        Public Sub RemovePARAMETRO_LEGAJOSRow(ByVal row As PARAMETRO_LEGAJOSRow)
            Me.Rows.Remove(row)
        End Sub

    End Class

    Partial Public Class PARAMETRO_LEGAJOSRow
        Inherits Global.System.Data.DataRow

        Private tablePARAMETRO_LEGAJOS As PARAMETRO_LEGAJOSDataTable

        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tablePARAMETRO_LEGAJOS = CType(Me.Table, PARAMETRO_LEGAJOSDataTable)
        End Sub

        Public Property LEGAJO() As Long
            Get
                Return CType(Me(Me.tablePARAMETRO_LEGAJOS.LEGAJOColumn), Long)
            End Get
            Set
                Me(Me.tablePARAMETRO_LEGAJOS.LEGAJOColumn) = value
            End Set
        End Property

    End Class

    Public Class PARAMETRO_LEGAJOSRowChangeEvent
        Inherits Global.System.EventArgs

        Private eventRow As PARAMETRO_LEGAJOSRow

        Private eventAction As Global.System.Data.DataRowAction

        Public Sub New(ByVal row As PARAMETRO_LEGAJOSRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        Public ReadOnly Property Row() As PARAMETRO_LEGAJOSRow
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

    Public Delegate Sub PARAMETRO_LEGAJOSRowChangeEventHandler(ByVal sender As Object, ByVal e As PARAMETRO_LEGAJOSRowChangeEvent)

End Class
