' Designer-side half of a Windows Forms window, holding a toolbar with Excel, select-all,
' deselect-all and exit buttons, a tab control with four pages, and four list views. Dispose
' releases the designer's component container and then always hands off to the base form's
' cleanup. WithEvents fields let event handlers bind to these controls through Handles clauses.
Imports Melrilia.Interface.Enumeraciones
Imports Melrilia.Seguridad
Imports System.Data.SqlClient
Imports Melrilia.LiquidacionSM
Imports Melrilia.CodigoStatico
Imports Melrilia.Liquidacion.SM
Imports Melrilia.Impositivas
Imports Melrilia.LiquidacionSM.Documentos
Imports Melrilia.Interface.Comun
Imports Melrilia.Interface.Seguridad
Imports Melrilia.RemuneracionSM
Imports SM.listados
Imports Melrilia.CodigoEstaticoReportesSM
Imports SM.Informes.SM

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmListadosMovimientosLiquidacionTotalesGenerales
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally guarantees the base Dispose still runs if disposing the container throws.
        Try
            ' With disposing False (finalizer path) other managed objects must not be touched, and
            ' components can be Nothing when no non-visual components were added.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Each control field is assigned at runtime, so reading one earlier yields Nothing.
    ''' </summary>
    Friend WithEvents ExcelToolStripButton As ToolStripButton
    ''' <summary>
    ''' lvPlanillas carries four column headers, while the other three list views carry three each.
    ''' </summary>
    Friend WithEvents lvPlanillas As ListView
    Friend WithEvents lvc As ColumnHeader
    Friend WithEvents lvcDescripcion_area As ColumnHeader
    Friend WithEvents lvcPlanilla As ColumnHeader
    Friend WithEvents lvcCodigo_area As ColumnHeader
    Friend WithEvents ToolStripSeparator2 As ToolStripSeparator
    Friend WithEvents SeleccionarTodoToolStripButton As ToolStripButton
    Friend WithEvents ToolStripSeparator3 As ToolStripSeparator
    Friend WithEvents SalirToolStripButton As ToolStripButton
    Friend WithEvents tc As TabControl
    Friend WithEvents TabPagePlanilla As TabPage
    Friend WithEvents TabPageArea As TabPage
    Friend WithEvents lvAreas As ListView
    Friend WithEvents lvcAreas As ColumnHeader
    Friend WithEvents lvcAreas_codigo As ColumnHeader
    Friend WithEvents lvcAreas_descripcion As ColumnHeader
    Friend WithEvents TabPageCategoria As TabPage
    Friend WithEvents lvCategorias As ListView
    ''' <summary>
    ''' ColumnHeader1 to ColumnHeader3 are lvCategorias' columns and ColumnHeader4 to ColumnHeader6
    ''' are lvSituacion's, so their names alone do not show their list view.
    ''' </summary>
    Friend WithEvents ColumnHeader1 As ColumnHeader
    Friend WithEvents ColumnHeader2 As ColumnHeader
    Friend WithEvents ColumnHeader3 As ColumnHeader
    Friend WithEvents TabPageSituacion As TabPage
    Friend WithEvents lvSituacion As ListView
    Friend WithEvents ColumnHeader4 As ColumnHeader
    Friend WithEvents ColumnHeader5 As ColumnHeader
    Friend WithEvents ColumnHeader6 As ColumnHeader
    Friend WithEvents ToolStripSeparator4 As ToolStripSeparator
    Friend WithEvents DeseleccionarTodoToolStripButton As ToolStripButton

End Class
