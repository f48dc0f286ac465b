<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmArchivosConceptos
    Inherits System.Windows.Forms.Form

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Like every control field here, the separators are declared WithEvents so handler methods can
    ''' attach to their events through Handles clauses, and assigning a new instance moves those
    ''' handlers to it.
    ''' </summary>
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    ''' <summary>
    ''' Friend access lets any code in the same assembly reach this button and the other controls
    ''' directly.
    ''' </summary>
    Friend WithEvents RestaurarToolStripButton As System.Windows.Forms.ToolStripButton
    ''' <summary>
    ''' Each of these seven buttons is a separate field, so a handler shared by all of them must
    ''' list every one in its Handles clause.
    ''' </summary>
    Friend WithEvents cmdBuscarFuncionMonto As System.Windows.Forms.Button
    Friend WithEvents cmdBuscarFuncionCantidad As System.Windows.Forms.Button
    Friend WithEvents cmdBuscarFuncionPrecio As System.Windows.Forms.Button
    Friend WithEvents cmdBuscarFuncionPorcentaje As System.Windows.Forms.Button
    Friend WithEvents cmdBuscarFuncionImporte As System.Windows.Forms.Button
    Friend WithEvents cmdBuscarFuncionValido As System.Windows.Forms.Button
    Friend WithEvents cmdBuscarFuncionIncluir As System.Windows.Forms.Button
    ''' <summary>
    ''' CheckBox reports its state as a Boolean through Checked; CheckState can also be
    ''' Indeterminate when ThreeState is enabled.
    ''' </summary>
    Friend WithEvents chkSICOSS_Tiporem11 As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' A TabPage shows its child controls only while it belongs to a TabControl's TabPages
    ''' collection.
    ''' </summary>
    Friend WithEvents TabPageDepositosJudiciales As System.Windows.Forms.TabPage
    ''' <summary>
    ''' These text boxes expose their content as a String through Text, so any numeric use needs
    ''' explicit parsing.
    ''' </summary>
    Friend WithEvents txtNombre_judicial As System.Windows.Forms.TextBox
    Friend WithEvents txtCuenta_judicial As System.Windows.Forms.TextBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents txtCbu_judicial As System.Windows.Forms.TextBox
    Friend WithEvents Label25 As System.Windows.Forms.Label
    ''' <summary>
    ''' The grid shows columns by their DisplayIndex, not by the order of these declarations.
    ''' </summary>
    Friend WithEvents dgcCodigo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcDescripcion As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcTipo As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' A DataGridViewCheckBoxColumn expects Boolean cell values.
    ''' </summary>
    Friend WithEvents Column6 As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents Column4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcCodigo_cuenta As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcDescripcion_cuenta As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcTipo_ganancias As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcComentarios As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TabPageTC As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents Label28 As System.Windows.Forms.Label
    ''' <summary>
    ''' Despite its prefix this field is a ComboBox, so its value is read through Text, SelectedItem
    ''' or SelectedValue.
    ''' </summary>
    Friend WithEvents txtTipoConceptoTC As System.Windows.Forms.ComboBox

    ''' <summary>
    ''' Unlike the fields above, this String is not a control; it holds Nothing until assigned, so
    ''' readers must allow for that.
    ''' </summary>
    Private PathTemporal As String
End Class
