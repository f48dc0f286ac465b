Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmListadosMovimientosMensualListadoConceptos

    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally makes sure the base Dispose still runs if disposing the components throws,
        ' so the form and its controls are released either way.
        Try
            ' When disposing is False the call comes from the finalizer, so managed components
            ' must not be touched. components is Nothing when the designer created no
            ' container-owned components.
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
    ''' Each field below is declared WithEvents, so any Handles clause in this partial class on one
    ''' of them is attached when the field is assigned, and it moves to the new object if the field
    ''' is ever reassigned. Friend access lets any code in the same assembly read or change these
    ''' controls directly.
    ''' </summary>
    Friend WithEvents txtCodigo As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    ''' <summary>
    ''' cmdSalir is a Button separate from SalirToolStripButton further down, so each raises its own
    ''' Click event and needs its own handler.
    ''' </summary>
    Friend WithEvents cmdSalir As System.Windows.Forms.Button
    ''' <summary>
    ''' This is also a Label, so the total is display-only and cannot be typed in.
    ''' </summary>
    Friend WithEvents txtTotal_monto As System.Windows.Forms.Label
    ''' <summary>
    ''' SaveDlg is a component, not a control, so it takes no place on the form and appears only
    ''' when its ShowDialog method is called.
    ''' </summary>
    Friend WithEvents SaveDlg As System.Windows.Forms.SaveFileDialog
    ''' <summary>
    ''' Controls that use ImageList1 pick their pictures from it by index or key, so removing or
    ''' reordering its images changes what those controls show.
    ''' </summary>
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    ''' <summary>
    ''' Only the selected TabPage of tc is visible at a time, and SelectedIndex or SelectedTab tells
    ''' which page is in front.
    ''' </summary>
    Friend WithEvents tc As System.Windows.Forms.TabControl
    Friend WithEvents TabPage As System.Windows.Forms.TabPage
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TabPageArea As System.Windows.Forms.TabPage
    ''' <summary>
    ''' A ListView shows its ColumnHeader objects as columns only in Details view, and each sub-item
    ''' is matched to a column by its position.
    ''' </summary>
    Friend WithEvents lvAreas As System.Windows.Forms.ListView
    Friend WithEvents lvcAreas As System.Windows.Forms.ColumnHeader
    Friend WithEvents lvcAreas_codigo As System.Windows.Forms.ColumnHeader
    Friend WithEvents lvcAreas_descripcion As System.Windows.Forms.ColumnHeader
    Friend WithEvents TabPageCategoria As System.Windows.Forms.TabPage
    Friend WithEvents lvCategorias As System.Windows.Forms.ListView
    ''' <summary>
    ''' These headers and ColumnHeader4 through ColumnHeader10 carry no list name, so check each
    ''' ListView's Columns collection to see which list owns each header before you edit one.
    ''' </summary>
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents TabPageSituacion As System.Windows.Forms.TabPage
    Friend WithEvents lvSituacion As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader4 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader5 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader6 As System.Windows.Forms.ColumnHeader
    Friend WithEvents TabPageLiquidacion As System.Windows.Forms.TabPage
    Friend WithEvents lvLiquidacion As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader7 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader8 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader9 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader10 As System.Windows.Forms.ColumnHeader
    Friend WithEvents TabPagePlanilla As System.Windows.Forms.TabPage
    Friend WithEvents lvPlanillas As System.Windows.Forms.ListView
    Friend WithEvents lvc As System.Windows.Forms.ColumnHeader
    Friend WithEvents lvcCodigo_area As System.Windows.Forms.ColumnHeader
    Friend WithEvents lvcDescripcion_area As System.Windows.Forms.ColumnHeader
    Friend WithEvents lvcCodigo_particion As System.Windows.Forms.ColumnHeader
    Friend WithEvents lvcDescripcion_particion As System.Windows.Forms.ColumnHeader
    Friend WithEvents lvcPlanilla As System.Windows.Forms.ColumnHeader
    Friend WithEvents lvcLiquidacion As System.Windows.Forms.ColumnHeader
    ''' <summary>
    ''' ToolStripStatusLabel1 is an item in the StatusStrip's Items collection, not a member of the
    ''' form's Controls collection.
    ''' </summary>
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    ''' <summary>
    ''' The ToolStripButtons below raise Click like buttons but are items, not Controls, so a search
    ''' of the form's Controls collection does not find them. The separators only divide the strip
    ''' visually.
    ''' </summary>
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents PantallaToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator10 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ImpresoraToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ExcelToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents SeleccionarTodoToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents SalirToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents DeseleccionarTodoToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents MailToolStripButton1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    ''' <summary>
    ''' Declaration order here does not set tab order or layout, which come from each control's
    ''' TabIndex and layout properties.
    ''' </summary>
    Friend WithEvents cmdBuscarConcepto As System.Windows.Forms.Button

End Class
