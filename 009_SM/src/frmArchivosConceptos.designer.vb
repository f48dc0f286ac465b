Partial Class frmArchivosConceptos
    Inherits System.Windows.Forms.Form

    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage00 As System.Windows.Forms.TabPage
    Friend WithEvents chkSAC As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents txtTipo As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtDescripcion As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtCodigo As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TabPage10 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage50 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage70 As System.Windows.Forms.TabPage
    Friend WithEvents txtHasta As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtDesde As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents TabControl11 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage5 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage6 As System.Windows.Forms.TabPage
    Friend WithEvents cmdCancelar As System.Windows.Forms.Button
    Friend WithEvents cmdGrabar As System.Windows.Forms.Button
    Friend WithEvents cmdSalir As System.Windows.Forms.Button
    Friend WithEvents cmdBuscar As System.Windows.Forms.Button
    Friend WithEvents cmdBorrar As System.Windows.Forms.Button
    Friend WithEvents cmdModificar As System.Windows.Forms.Button
    Friend WithEvents cmdNuevo As System.Windows.Forms.Button
    Friend WithEvents GroupBox11 As System.Windows.Forms.GroupBox
    Friend WithEvents cmdValida_monto As System.Windows.Forms.Button
    Friend WithEvents GroupBox10 As System.Windows.Forms.GroupBox
    Friend WithEvents chkPrint_cantidad As System.Windows.Forms.CheckBox
    Friend WithEvents cmdValida_cantidad As System.Windows.Forms.Button
    Friend WithEvents txtFormula_cantidad As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox9 As System.Windows.Forms.GroupBox
    Friend WithEvents chkPrint_precio As System.Windows.Forms.CheckBox
    Friend WithEvents cmdValida_precio As System.Windows.Forms.Button
    Friend WithEvents txtFormula_precio As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox8 As System.Windows.Forms.GroupBox
    Friend WithEvents chkPrint_porcentaje As System.Windows.Forms.CheckBox
    Friend WithEvents cmdValida_porcentaje As System.Windows.Forms.Button
    Friend WithEvents txtFormula_porcentaje As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents cmdValida_importe As System.Windows.Forms.Button
    Friend WithEvents txtFormula_importe As System.Windows.Forms.TextBox
    Friend WithEvents chkRedondear_monto As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox13 As System.Windows.Forms.GroupBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents txtMensaje_valido As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtValido As System.Windows.Forms.ComboBox
    Friend WithEvents cmdValida_valides As System.Windows.Forms.Button
    Friend WithEvents txtFormula_valido As System.Windows.Forms.TextBox

End Class
