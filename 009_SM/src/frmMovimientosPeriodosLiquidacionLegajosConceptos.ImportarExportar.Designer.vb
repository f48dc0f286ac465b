Partial Class frmMovimientosPeriodosLiquidacionLegajosConceptos
    Inherits System.Windows.Forms.Form

    Friend WithEvents cmdImprimirValido As System.Windows.Forms.Button
    Friend WithEvents cmdModificarValido As System.Windows.Forms.Button
    Friend WithEvents cmdImportarPeriodoImporte As System.Windows.Forms.Button
    Friend WithEvents cmdExportarExcelImporte As System.Windows.Forms.Button
    Friend WithEvents SaveDlg As System.Windows.Forms.SaveFileDialog
    Friend WithEvents cmdExportarExcelPorcentaje As System.Windows.Forms.Button
    Friend WithEvents cmdExportarExcelPrecio As System.Windows.Forms.Button
    Friend WithEvents cmdExportarExcelCantidad As System.Windows.Forms.Button
    Friend WithEvents cmdExportarExcelMonto As System.Windows.Forms.Button
    Friend WithEvents cmdExportarExcelIncluir As System.Windows.Forms.Button
    Friend WithEvents cmdExportarExcelValido As System.Windows.Forms.Button
    Friend WithEvents cmdBuscarConcepto As System.Windows.Forms.Button
    Friend WithEvents cmdImportarPeriodoCantidad As System.Windows.Forms.Button
    Friend WithEvents cmdImportarPeriodoPorcentaje As System.Windows.Forms.Button
    Friend WithEvents cmdImportarPeriodoPrecio As System.Windows.Forms.Button
    Friend WithEvents cmdImportarPeriodoMonto As System.Windows.Forms.Button
    Friend WithEvents cmdImportarPeriodoIncluir As System.Windows.Forms.Button
    Friend WithEvents cmdImportarPeriodoValido As System.Windows.Forms.Button
    Friend WithEvents cmdAgregarGrupoImporte As System.Windows.Forms.Button
    Friend WithEvents cmdAgregarGrupoPorcentaje As System.Windows.Forms.Button
    Friend WithEvents cmdAgregarGrupoPrecio As System.Windows.Forms.Button
    Friend WithEvents cmdAgregarGrupoCantidad As System.Windows.Forms.Button
    Friend WithEvents cmdAgregarGrupoMonto As System.Windows.Forms.Button
    Friend WithEvents cmdAgregarGrupoIncluir As System.Windows.Forms.Button
    Friend WithEvents cmdAgregarGrupoValido As System.Windows.Forms.Button
    Friend WithEvents TabPageResumen As System.Windows.Forms.TabPage
    Friend WithEvents dgResumen As System.Windows.Forms.DataGridView
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cmdImportarExcelImporte As System.Windows.Forms.Button
    Friend WithEvents OpenDlg As System.Windows.Forms.OpenFileDialog
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents BarraToolStripProgressBar As System.Windows.Forms.ToolStripProgressBar
    Friend WithEvents cmdImportarExcelPorcentaje As System.Windows.Forms.Button
    Friend WithEvents cmdImportarExcelPrecio As System.Windows.Forms.Button
    Friend WithEvents cmdImportarCantidad As System.Windows.Forms.Button
    Friend WithEvents cmdImportarExcelMonto As System.Windows.Forms.Button
    Friend WithEvents cmdImportarExcelIncluir As System.Windows.Forms.Button
    Friend WithEvents cmdImportarExcelValido As System.Windows.Forms.Button
    Friend WithEvents TabPageActivo As System.Windows.Forms.TabPage
    Friend WithEvents cmdImportarExcelActivo As System.Windows.Forms.Button
    Friend WithEvents cmdAgregarGrupoActivo As System.Windows.Forms.Button
    Friend WithEvents cmdImportarPeriodo As System.Windows.Forms.Button
    Friend WithEvents cmdExportarExcelActivo As System.Windows.Forms.Button
End Class
