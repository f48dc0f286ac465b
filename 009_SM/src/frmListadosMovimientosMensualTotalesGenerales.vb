' Sets up a form where the user picks a period and checks items in four tabbed lists (planillas,
' areas, categories, situations) before sending a monthly general-totals listing to screen,
' printer or Excel. The constructor fills dtColumnasXLSX, the column layout the Excel export
' reads. On load the form moves to the top-left corner, shows the active period and liquidation,
' fills the lists through CargarLV and checks every item. If no year is active, loading stops
' early and leaves the period and lists empty.
Imports BrimeLin.Module1

Partial Public Class frmListadosMovimientosMensualTotalesGenerales
    Inherits System.Windows.Forms.Form

    Friend WithEvents SaveDlg As System.Windows.Forms.SaveFileDialog
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents ImageList2 As System.Windows.Forms.ImageList
    ''' <summary>
    ''' Shown as the active period, a dash and the liquidation number padded to two digits.
    ''' </summary>
    Friend WithEvents txtPeriodo As System.Windows.Forms.MaskedTextBox
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents PantallaToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator10 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ImpresoraToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ExcelToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents lvPlanillas As System.Windows.Forms.ListView
    Friend WithEvents lvc As System.Windows.Forms.ColumnHeader
    Friend WithEvents lvcDescripcion_area As System.Windows.Forms.ColumnHeader
    Friend WithEvents lvcPlanilla As System.Windows.Forms.ColumnHeader
    Friend WithEvents lvcCodigo_area As System.Windows.Forms.ColumnHeader
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents SeleccionarTodoToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents SalirToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents tc As System.Windows.Forms.TabControl
    Friend WithEvents TabPagePlanilla As System.Windows.Forms.TabPage
    Friend WithEvents TabPageArea As System.Windows.Forms.TabPage
    Friend WithEvents lvAreas As System.Windows.Forms.ListView
    Friend WithEvents lvcAreas As System.Windows.Forms.ColumnHeader
    Friend WithEvents lvcAreas_codigo As System.Windows.Forms.ColumnHeader
    Friend WithEvents lvcAreas_descripcion As System.Windows.Forms.ColumnHeader
    Friend WithEvents TabPageCategoria As System.Windows.Forms.TabPage
    Friend WithEvents lvCategorias As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents TabPageSituacion As System.Windows.Forms.TabPage
    Friend WithEvents lvSituacion As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader4 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader5 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader6 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents DeseleccionarTodoToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents lvcLiquidacion As System.Windows.Forms.ColumnHeader

    ''' <summary>
    ''' Copy of txtPeriodo taken at load time. It stays Nothing when no year is active.
    ''' </summary>
    Public periodo_mostrado As String

    ''' <summary>
    ''' The Excel exports write one sheet column per row of dtColumnasXLSX: the field of their
    ''' detail table, its heading, alignment and number format.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        ' A fresh table each time, so one construction yields exactly the ten rows added below and
        ' never appends to an earlier set.
        dtColumnasXLSX = New DataTable
        dtColumnasXLSX.Columns.Add("CAMPO", GetType(String))
        dtColumnasXLSX.Columns.Add("LEYENDA", GetType(String))
        dtColumnasXLSX.Columns.Add("ALINEADO", GetType(String))
        dtColumnasXLSX.Columns.Add("FORMATO", GetType(String))
        ' The code and description columns are text, so they are left-aligned and have no number
        ' format.
        dtColumnasXLSX.Rows.Add("CODIGO", "CODIGO", "IZQUIERDA", "")
        dtColumnasXLSX.Rows.Add("DESCRIPCION", "DESCRIPCION", "IZQUIERDA", "")
        ' The sections are positive;negative;zero. For example, 1234.5 shows as 1,234.50 and
        ' -1234.5 as -1,234.50. If this is applied as an Excel number format, the empty zero
        ' section leaves zero cells blank.
        dtColumnasXLSX.Rows.Add("CANTIDAD", "CANTIDAD", "DERECHA", "#,###,##0.00;-#,###,##0.00;")
        ' CAMPO must match the detail table's field name exactly; LEYENDA is only the heading
        ' text, which is why the two differ here.
        dtColumnasXLSX.Rows.Add("REMUNERATIVO", "REMUNERATIVOS", "DERECHA", "#,###,##0.00;-#,###,##0.00;")
        dtColumnasXLSX.Rows.Add("SAC", "SAC", "DERECHA", "#,###,##0.00;-#,###,##0.00;")
        dtColumnasXLSX.Rows.Add("NO_REMUNERATIVO", "NO REMUNERATIVOS", "DERECHA", "#,###,##0.00;-#,###,##0.00;")
        dtColumnasXLSX.Rows.Add("ASIGNACION_FAMILIAR", "ASIGNACIONES FAMILIARES", "DERECHA", "#,###,##0.00;-#,###,##0.00;")
        dtColumnasXLSX.Rows.Add("RETENCION", "RETENCIONES", "DERECHA", "#,###,##0.00;-#,###,##0.00;")
        dtColumnasXLSX.Rows.Add("CONTRIBUCION", "CONTRIBUCIONES", "DERECHA", "#,###,##0.00;-#,###,##0.00;")
        dtColumnasXLSX.Rows.Add("PROVISION_SAC", "PROVISION SAC", "DERECHA", "#,###,##0.00;-#,###,##0.00;")
    End Sub

    ''' <summary>
    ''' Runs once when the form first loads; it is wired through Handles MyBase.Load despite the
    ''' handler's name.
    ''' </summary>
    Private Sub frmListadosMovimientosLiquidacionListadosPorConceptosAgrupadoPlanilla_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Top = 0
        Me.Left = 0
        ' With no active year there is no period to show, so the lists are neither filled nor
        ' selected.
        If BrimeLin.Module1.ANIO_ACTIVADO = 0 Then
            Exit Sub
        End If
        ' For example, with liquidation 3 the format "00" yields "03", so the text ends in "-03".
        Me.txtPeriodo.Text = PERIODO_ACTIVO() & "-" & Format$(BrimeLin.Module1.LIQUIDACION_ACTIVADO, "00")
        Me.periodo_mostrado = Me.txtPeriodo.Text
        ' The lists must be filled first, because selecting everything only affects items that
        ' already exist; the Load event's sender and e are passed on to the button handler.
        CargarLV()
        SeleccionarTodoToolStripButton_Click(sender, e)
    End Sub

End Class
