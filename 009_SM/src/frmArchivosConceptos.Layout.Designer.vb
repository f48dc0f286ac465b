' frmArchivosConceptos declares its controls in frmArchivosConceptos.designer.vb,
' frmArchivosConceptos.Controles.designer.vb, frmArchivosConceptos.vb and frmArchivosConceptos.Cargar.vb; this part
' creates them and lays them out (InitializeComponent is called from Sub New in frmArchivosConceptos.Cargar.vb).
' The status label is named "proceso", the key the code looks it up by.
Partial Class frmArchivosConceptos
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.FuncionesToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.CodigoFuenteToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.BackupToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.RestaurarToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.ProcesoStatusStrip = New System.Windows.Forms.StatusStrip()
        Me.Proceso = New System.Windows.Forms.ToolStripStatusLabel()
        Me.dg = New System.Windows.Forms.DataGridView()
        Me.dgcCodigo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcDescripcion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcTipo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column6 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.Column4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcCodigo_cuenta = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcDescripcion_cuenta = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcTipo_ganancias = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcComentarios = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage00 = New System.Windows.Forms.TabPage()
        Me.TabPage10 = New System.Windows.Forms.TabPage()
        Me.TabPage20 = New System.Windows.Forms.TabPage()
        Me.TabPageTC = New System.Windows.Forms.TabPage()
        Me.TabPage50 = New System.Windows.Forms.TabPage()
        Me.TabPage70 = New System.Windows.Forms.TabPage()
        Me.TabPageDejos = New System.Windows.Forms.TabPage()
        Me.TabPageDepositosJudiciales = New System.Windows.Forms.TabPage()
        Me.ShapeContainer1 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer()
        Me.LineShape1 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.LineShape2 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtCodigo = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtDescripcion = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtTipo = New System.Windows.Forms.ComboBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.txtCuenta = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtDesde = New System.Windows.Forms.MaskedTextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtHasta = New System.Windows.Forms.MaskedTextBox()
        Me.chkSAC = New System.Windows.Forms.CheckBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.lbxTipos_liquidacion = New System.Windows.Forms.CheckedListBox()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.lbxConvenios = New System.Windows.Forms.CheckedListBox()
        Me.TabControl11 = New System.Windows.Forms.TabControl()
        Me.TabPage5 = New System.Windows.Forms.TabPage()
        Me.TabPage6 = New System.Windows.Forms.TabPage()
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me.txtFormula_importe = New System.Windows.Forms.TextBox()
        Me.cmdValida_importe = New System.Windows.Forms.Button()
        Me.cmdBuscarFuncionImporte = New System.Windows.Forms.Button()
        Me.GroupBox8 = New System.Windows.Forms.GroupBox()
        Me.txtFormula_porcentaje = New System.Windows.Forms.TextBox()
        Me.cmdValida_porcentaje = New System.Windows.Forms.Button()
        Me.cmdBuscarFuncionPorcentaje = New System.Windows.Forms.Button()
        Me.chkPrint_porcentaje = New System.Windows.Forms.CheckBox()
        Me.GroupBox9 = New System.Windows.Forms.GroupBox()
        Me.txtFormula_precio = New System.Windows.Forms.TextBox()
        Me.cmdValida_precio = New System.Windows.Forms.Button()
        Me.cmdBuscarFuncionPrecio = New System.Windows.Forms.Button()
        Me.chkPrint_precio = New System.Windows.Forms.CheckBox()
        Me.GroupBox10 = New System.Windows.Forms.GroupBox()
        Me.txtFormula_cantidad = New System.Windows.Forms.TextBox()
        Me.cmdValida_cantidad = New System.Windows.Forms.Button()
        Me.cmdBuscarFuncionCantidad = New System.Windows.Forms.Button()
        Me.chkPrint_cantidad = New System.Windows.Forms.CheckBox()
        Me.GroupBox11 = New System.Windows.Forms.GroupBox()
        Me.txtFormula_monto = New System.Windows.Forms.TextBox()
        Me.cmdValida_monto = New System.Windows.Forms.Button()
        Me.cmdBuscarFuncionMonto = New System.Windows.Forms.Button()
        Me.chkRedondear_monto = New System.Windows.Forms.CheckBox()
        Me.GroupBox12 = New System.Windows.Forms.GroupBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtIncluir = New System.Windows.Forms.ComboBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtFormula_incluir = New System.Windows.Forms.TextBox()
        Me.cmdValida_inclusion = New System.Windows.Forms.Button()
        Me.cmdBuscarFuncionIncluir = New System.Windows.Forms.Button()
        Me.GroupBox13 = New System.Windows.Forms.GroupBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtValido = New System.Windows.Forms.ComboBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txtFormula_valido = New System.Windows.Forms.TextBox()
        Me.cmdValida_valides = New System.Windows.Forms.Button()
        Me.cmdBuscarFuncionValido = New System.Windows.Forms.Button()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txtMensaje_valido = New System.Windows.Forms.TextBox()
        Me.GroupBox18 = New System.Windows.Forms.GroupBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.txtTipo_ganancias = New System.Windows.Forms.ComboBox()
        Me.chkProrratear_ganacias = New System.Windows.Forms.CheckBox()
        Me.cmdValida_peso = New System.Windows.Forms.Button()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.txtTipoConceptoTC = New System.Windows.Forms.ComboBox()
        Me.GroupBox14 = New System.Windows.Forms.GroupBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.txtTipo_sicoss = New System.Windows.Forms.ComboBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.chkSICOSS_tiporemt = New System.Windows.Forms.CheckBox()
        Me.chkSICOSS_Tiporem1 = New System.Windows.Forms.CheckBox()
        Me.chkSICOSS_Tiporem2 = New System.Windows.Forms.CheckBox()
        Me.chkSICOSS_Tiporem3 = New System.Windows.Forms.CheckBox()
        Me.chkSICOSS_Tiporem4 = New System.Windows.Forms.CheckBox()
        Me.chkSICOSS_Tiporem5 = New System.Windows.Forms.CheckBox()
        Me.chkSICOSS_Tiporem6 = New System.Windows.Forms.CheckBox()
        Me.chkSICOSS_Tiporem7 = New System.Windows.Forms.CheckBox()
        Me.chkSICOSS_Tiporem8 = New System.Windows.Forms.CheckBox()
        Me.chkSICOSS_Tiporem9 = New System.Windows.Forms.CheckBox()
        Me.chkSICOSS_Tiporem11 = New System.Windows.Forms.CheckBox()
        Me.GroupBox16 = New System.Windows.Forms.GroupBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.txtResolucion = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.txtComentario = New System.Windows.Forms.TextBox()
        Me.GroupBox17 = New System.Windows.Forms.GroupBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtTipo_dejos = New System.Windows.Forms.ComboBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.txtNombre_judicial = New System.Windows.Forms.TextBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.txtCuenta_judicial = New System.Windows.Forms.TextBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.txtCbu_judicial = New System.Windows.Forms.TextBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.cmdNuevo = New System.Windows.Forms.Button()
        Me.cmdModificar = New System.Windows.Forms.Button()
        Me.cmdBorrar = New System.Windows.Forms.Button()
        Me.cmdBuscar = New System.Windows.Forms.Button()
        Me.cmdCopiar = New System.Windows.Forms.Button()
        Me.cmdExportar = New System.Windows.Forms.Button()
        Me.cmdImportar = New System.Windows.Forms.Button()
        Me.cmdValidar = New System.Windows.Forms.Button()
        Me.cmdSalir = New System.Windows.Forms.Button()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.cmdGrabar = New System.Windows.Forms.Button()
        Me.cmdCancelar = New System.Windows.Forms.Button()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.ToolStrip1.SuspendLayout()
        Me.ProcesoStatusStrip.SuspendLayout()
        CType(Me.dg, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControl1.SuspendLayout()
        Me.TabPage00.SuspendLayout()
        Me.TabPage10.SuspendLayout()
        Me.TabPage20.SuspendLayout()
        Me.TabPageTC.SuspendLayout()
        Me.TabPage50.SuspendLayout()
        Me.TabPage70.SuspendLayout()
        Me.TabPageDejos.SuspendLayout()
        Me.TabPageDepositosJudiciales.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.TabControl11.SuspendLayout()
        Me.TabPage5.SuspendLayout()
        Me.TabPage6.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        Me.GroupBox8.SuspendLayout()
        Me.GroupBox9.SuspendLayout()
        Me.GroupBox10.SuspendLayout()
        Me.GroupBox11.SuspendLayout()
        Me.GroupBox12.SuspendLayout()
        Me.GroupBox13.SuspendLayout()
        Me.GroupBox18.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox14.SuspendLayout()
        Me.GroupBox16.SuspendLayout()
        Me.GroupBox17.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FuncionesToolStripButton, Me.ToolStripSeparator1, Me.CodigoFuenteToolStripButton, Me.ToolStripSeparator2, Me.BackupToolStripButton, Me.ToolStripSeparator3, Me.RestaurarToolStripButton})
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(1264, 25)
        Me.ToolStrip1.TabIndex = 0
        '
        'FuncionesToolStripButton
        '
        Me.FuncionesToolStripButton.Name = "FuncionesToolStripButton"
        Me.FuncionesToolStripButton.Size = New System.Drawing.Size(66, 22)
        Me.FuncionesToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.FuncionesToolStripButton.Text = "&Funciones"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 25)
        '
        'CodigoFuenteToolStripButton
        '
        Me.CodigoFuenteToolStripButton.Name = "CodigoFuenteToolStripButton"
        Me.CodigoFuenteToolStripButton.Size = New System.Drawing.Size(86, 22)
        Me.CodigoFuenteToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.CodigoFuenteToolStripButton.Text = "&Código fuente"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 25)
        '
        'BackupToolStripButton
        '
        Me.BackupToolStripButton.Name = "BackupToolStripButton"
        Me.BackupToolStripButton.Size = New System.Drawing.Size(50, 22)
        Me.BackupToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.BackupToolStripButton.Text = "&Backup"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 25)
        '
        'RestaurarToolStripButton
        '
        Me.RestaurarToolStripButton.Name = "RestaurarToolStripButton"
        Me.RestaurarToolStripButton.Size = New System.Drawing.Size(100, 22)
        Me.RestaurarToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.RestaurarToolStripButton.Text = "&Restaurar backup"
        '
        'ProcesoStatusStrip
        '
        Me.ProcesoStatusStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Proceso})
        Me.ProcesoStatusStrip.Name = "ProcesoStatusStrip"
        Me.ProcesoStatusStrip.Size = New System.Drawing.Size(1264, 22)
        Me.ProcesoStatusStrip.TabIndex = 20
        '
        'Proceso
        '
        Me.Proceso.Name = "proceso"
        Me.Proceso.Size = New System.Drawing.Size(1249, 17)
        Me.Proceso.Spring = True
        Me.Proceso.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Proceso.Text = ""
        '
        'dg
        '
        Me.dg.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dgcCodigo, Me.dgcDescripcion, Me.dgcTipo, Me.Column6, Me.Column4, Me.Column5, Me.dgcCodigo_cuenta, Me.dgcDescripcion_cuenta, Me.dgcTipo_ganancias, Me.dgcComentarios, Me.Column1, Me.Column2, Me.Column3})
        Me.dg.Location = New System.Drawing.Point(12, 32)
        Me.dg.Name = "dg"
        Me.dg.Size = New System.Drawing.Size(470, 660)
        Me.dg.TabIndex = 1
        Me.dg.AllowUserToAddRows = False
        Me.dg.AllowUserToDeleteRows = False
        Me.dg.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.dg.AutoGenerateColumns = False
        Me.dg.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dg.MultiSelect = False
        Me.dg.ReadOnly = True
        Me.dg.RowHeadersVisible = False
        Me.dg.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'dgcCodigo
        '
        Me.dgcCodigo.Name = "dgcCodigo"
        Me.dgcCodigo.DataPropertyName = "CODIGO"
        Me.dgcCodigo.ReadOnly = True
        Me.dgcCodigo.Width = 60
        Me.dgcCodigo.DefaultCellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.dgcCodigo.HeaderText = "CODIGO"
        '
        'dgcDescripcion
        '
        Me.dgcDescripcion.Name = "dgcDescripcion"
        Me.dgcDescripcion.DataPropertyName = "DESCRIPCION"
        Me.dgcDescripcion.ReadOnly = True
        Me.dgcDescripcion.Width = 220
        Me.dgcDescripcion.HeaderText = "DESCRIPCION"
        '
        'dgcTipo
        '
        Me.dgcTipo.Name = "dgcTipo"
        Me.dgcTipo.DataPropertyName = "TIPO"
        Me.dgcTipo.ReadOnly = True
        Me.dgcTipo.Width = 150
        Me.dgcTipo.HeaderText = "TIPO"
        '
        'Column6
        '
        Me.Column6.Name = "Column6"
        Me.Column6.DataPropertyName = "SAC"
        Me.Column6.ReadOnly = True
        Me.Column6.Width = 40
        Me.Column6.HeaderText = "SAC"
        '
        'Column4
        '
        Me.Column4.Name = "Column4"
        Me.Column4.DataPropertyName = "PRIMER_MES_LIQUIDADO"
        Me.Column4.ReadOnly = True
        Me.Column4.Width = 80
        Me.Column4.HeaderText = "PRIMER MES LIQUIDADO"
        '
        'Column5
        '
        Me.Column5.Name = "Column5"
        Me.Column5.DataPropertyName = "ULTIMO_MES_LIQUIDADO"
        Me.Column5.ReadOnly = True
        Me.Column5.Width = 80
        Me.Column5.HeaderText = "ULTIMO MES LIQUIDADO"
        '
        'dgcCodigo_cuenta
        '
        Me.dgcCodigo_cuenta.Name = "dgcCodigo_cuenta"
        Me.dgcCodigo_cuenta.DataPropertyName = "CODIGO_CUENTA"
        Me.dgcCodigo_cuenta.ReadOnly = True
        Me.dgcCodigo_cuenta.Width = 60
        Me.dgcCodigo_cuenta.DefaultCellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.dgcCodigo_cuenta.HeaderText = "CUENTA"
        '
        'dgcDescripcion_cuenta
        '
        Me.dgcDescripcion_cuenta.Name = "dgcDescripcion_cuenta"
        Me.dgcDescripcion_cuenta.DataPropertyName = "DESCRIPCION_CUENTA"
        Me.dgcDescripcion_cuenta.ReadOnly = True
        Me.dgcDescripcion_cuenta.Width = 180
        Me.dgcDescripcion_cuenta.HeaderText = "DESCRIPCION CUENTA"
        '
        'dgcTipo_ganancias
        '
        Me.dgcTipo_ganancias.Name = "dgcTipo_ganancias"
        Me.dgcTipo_ganancias.DataPropertyName = "DESCRIPCION_TIPO_GANANCIAS"
        Me.dgcTipo_ganancias.ReadOnly = True
        Me.dgcTipo_ganancias.Width = 180
        Me.dgcTipo_ganancias.HeaderText = "TIPO GANANCIAS"
        '
        'dgcComentarios
        '
        Me.dgcComentarios.Name = "dgcComentarios"
        Me.dgcComentarios.DataPropertyName = "COMENTARIOS"
        Me.dgcComentarios.ReadOnly = True
        Me.dgcComentarios.Width = 200
        Me.dgcComentarios.HeaderText = "COMENTARIOS"
        '
        'Column1
        '
        Me.Column1.Name = "Column1"
        Me.Column1.DataPropertyName = "F_ALTA"
        Me.Column1.ReadOnly = True
        Me.Column1.Width = 110
        Me.Column1.HeaderText = "F. ALTA"
        '
        'Column2
        '
        Me.Column2.Name = "Column2"
        Me.Column2.DataPropertyName = "F_MODI"
        Me.Column2.ReadOnly = True
        Me.Column2.Width = 110
        Me.Column2.HeaderText = "F. MODIFICACION"
        '
        'Column3
        '
        Me.Column3.Name = "Column3"
        Me.Column3.DataPropertyName = "USUARIO"
        Me.Column3.ReadOnly = True
        Me.Column3.Width = 100
        Me.Column3.HeaderText = "USUARIO"
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage00)
        Me.TabControl1.Controls.Add(Me.TabPage10)
        Me.TabControl1.Controls.Add(Me.TabPage20)
        Me.TabControl1.Controls.Add(Me.TabPageTC)
        Me.TabControl1.Controls.Add(Me.TabPage50)
        Me.TabControl1.Controls.Add(Me.TabPage70)
        Me.TabControl1.Controls.Add(Me.TabPageDejos)
        Me.TabControl1.Controls.Add(Me.TabPageDepositosJudiciales)
        Me.TabControl1.Location = New System.Drawing.Point(494, 32)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.Size = New System.Drawing.Size(758, 614)
        Me.TabControl1.TabIndex = 2
        Me.TabControl1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabControl1.SelectedIndex = 0
        '
        'TabPage00
        '
        Me.TabPage00.Controls.Add(Me.GroupBox4)
        Me.TabPage00.Controls.Add(Me.GroupBox2)
        Me.TabPage00.Controls.Add(Me.GroupBox1)
        Me.TabPage00.Controls.Add(Me.ShapeContainer1)
        Me.TabPage00.Location = New System.Drawing.Point(4, 22)
        Me.TabPage00.Name = "TabPage00"
        Me.TabPage00.Size = New System.Drawing.Size(750, 588)
        Me.TabPage00.TabIndex = 0
        Me.TabPage00.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage00.UseVisualStyleBackColor = True
        Me.TabPage00.Text = "General"
        '
        'TabPage10
        '
        Me.TabPage10.Controls.Add(Me.TabControl11)
        Me.TabPage10.Location = New System.Drawing.Point(4, 22)
        Me.TabPage10.Name = "TabPage10"
        Me.TabPage10.Size = New System.Drawing.Size(750, 588)
        Me.TabPage10.TabIndex = 1
        Me.TabPage10.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage10.UseVisualStyleBackColor = True
        Me.TabPage10.Text = "Fórmulas"
        '
        'TabPage20
        '
        Me.TabPage20.Controls.Add(Me.GroupBox18)
        Me.TabPage20.Location = New System.Drawing.Point(4, 22)
        Me.TabPage20.Name = "TabPage20"
        Me.TabPage20.Size = New System.Drawing.Size(750, 588)
        Me.TabPage20.TabIndex = 2
        Me.TabPage20.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage20.UseVisualStyleBackColor = True
        Me.TabPage20.Text = "Ganancias"
        '
        'TabPageTC
        '
        Me.TabPageTC.Controls.Add(Me.GroupBox3)
        Me.TabPageTC.Location = New System.Drawing.Point(4, 22)
        Me.TabPageTC.Name = "TabPageTC"
        Me.TabPageTC.Size = New System.Drawing.Size(750, 588)
        Me.TabPageTC.TabIndex = 3
        Me.TabPageTC.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageTC.UseVisualStyleBackColor = True
        Me.TabPageTC.Text = "Tribunal de Cuentas"
        '
        'TabPage50
        '
        Me.TabPage50.Controls.Add(Me.GroupBox14)
        Me.TabPage50.Location = New System.Drawing.Point(4, 22)
        Me.TabPage50.Name = "TabPage50"
        Me.TabPage50.Size = New System.Drawing.Size(750, 588)
        Me.TabPage50.TabIndex = 4
        Me.TabPage50.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage50.UseVisualStyleBackColor = True
        Me.TabPage50.Text = "SICOSS"
        '
        'TabPage70
        '
        Me.TabPage70.Controls.Add(Me.GroupBox16)
        Me.TabPage70.Location = New System.Drawing.Point(4, 22)
        Me.TabPage70.Name = "TabPage70"
        Me.TabPage70.Size = New System.Drawing.Size(750, 588)
        Me.TabPage70.TabIndex = 5
        Me.TabPage70.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage70.UseVisualStyleBackColor = True
        Me.TabPage70.Text = "Otros"
        '
        'TabPageDejos
        '
        Me.TabPageDejos.Controls.Add(Me.GroupBox17)
        Me.TabPageDejos.Location = New System.Drawing.Point(4, 22)
        Me.TabPageDejos.Name = "TabPageDejos"
        Me.TabPageDejos.Size = New System.Drawing.Size(750, 588)
        Me.TabPageDejos.TabIndex = 6
        Me.TabPageDejos.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageDejos.UseVisualStyleBackColor = True
        Me.TabPageDejos.Text = "DEJOS"
        '
        'TabPageDepositosJudiciales
        '
        Me.TabPageDepositosJudiciales.Controls.Add(Me.txtCbu_judicial)
        Me.TabPageDepositosJudiciales.Controls.Add(Me.Label24)
        Me.TabPageDepositosJudiciales.Controls.Add(Me.txtCuenta_judicial)
        Me.TabPageDepositosJudiciales.Controls.Add(Me.Label22)
        Me.TabPageDepositosJudiciales.Controls.Add(Me.txtNombre_judicial)
        Me.TabPageDepositosJudiciales.Controls.Add(Me.Label15)
        Me.TabPageDepositosJudiciales.Controls.Add(Me.Label25)
        Me.TabPageDepositosJudiciales.Location = New System.Drawing.Point(4, 22)
        Me.TabPageDepositosJudiciales.Name = "TabPageDepositosJudiciales"
        Me.TabPageDepositosJudiciales.Size = New System.Drawing.Size(750, 588)
        Me.TabPageDepositosJudiciales.TabIndex = 7
        Me.TabPageDepositosJudiciales.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageDepositosJudiciales.UseVisualStyleBackColor = True
        Me.TabPageDepositosJudiciales.Text = "Depósitos judiciales"
        '
        'ShapeContainer1
        '
        Me.ShapeContainer1.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me.LineShape1, Me.LineShape2})
        Me.ShapeContainer1.Location = New System.Drawing.Point(3, 3)
        Me.ShapeContainer1.Name = "ShapeContainer1"
        Me.ShapeContainer1.Size = New System.Drawing.Size(744, 582)
        Me.ShapeContainer1.TabIndex = 10
        Me.ShapeContainer1.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer1.TabStop = False
        '
        'LineShape1
        '
        Me.LineShape1.Name = "LineShape1"
        Me.LineShape1.BorderColor = System.Drawing.Color.Gray
        Me.LineShape1.X1 = 6
        Me.LineShape1.X2 = 738
        Me.LineShape1.Y1 = 184
        Me.LineShape1.Y2 = 184
        '
        'LineShape2
        '
        Me.LineShape2.Name = "LineShape2"
        Me.LineShape2.BorderColor = System.Drawing.Color.Gray
        Me.LineShape2.X1 = 6
        Me.LineShape2.X2 = 738
        Me.LineShape2.Y1 = 530
        Me.LineShape2.Y2 = 530
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.chkSAC)
        Me.GroupBox1.Controls.Add(Me.txtHasta)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.txtDesde)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.txtCuenta)
        Me.GroupBox1.Controls.Add(Me.Label19)
        Me.GroupBox1.Controls.Add(Me.txtTipo)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.txtDescripcion)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.txtCodigo)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Location = New System.Drawing.Point(6, 6)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(736, 172)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.Text = "Concepto"
        Me.GroupBox1.TabStop = False
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(10, 24)
        Me.Label1.Name = "Label1"
        Me.Label1.TabIndex = 20
        Me.Label1.AutoSize = True
        Me.Label1.Text = "Código"
        '
        'txtCodigo
        '
        Me.txtCodigo.Location = New System.Drawing.Point(110, 21)
        Me.txtCodigo.Name = "txtCodigo"
        Me.txtCodigo.Size = New System.Drawing.Size(80, 20)
        Me.txtCodigo.TabIndex = 0
        Me.txtCodigo.MaxLength = 9
        Me.txtCodigo.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(10, 50)
        Me.Label2.Name = "Label2"
        Me.Label2.TabIndex = 21
        Me.Label2.AutoSize = True
        Me.Label2.Text = "Descripción"
        '
        'txtDescripcion
        '
        Me.txtDescripcion.Location = New System.Drawing.Point(110, 47)
        Me.txtDescripcion.Name = "txtDescripcion"
        Me.txtDescripcion.Size = New System.Drawing.Size(420, 20)
        Me.txtDescripcion.TabIndex = 1
        Me.txtDescripcion.MaxLength = 40
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(10, 77)
        Me.Label3.Name = "Label3"
        Me.Label3.TabIndex = 22
        Me.Label3.AutoSize = True
        Me.Label3.Text = "Tipo"
        '
        'txtTipo
        '
        Me.txtTipo.Location = New System.Drawing.Point(110, 74)
        Me.txtTipo.Name = "txtTipo"
        Me.txtTipo.Size = New System.Drawing.Size(420, 21)
        Me.txtTipo.TabIndex = 2
        Me.txtTipo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.txtTipo.FormattingEnabled = True
        '
        'Label19
        '
        Me.Label19.Location = New System.Drawing.Point(10, 104)
        Me.Label19.Name = "Label19"
        Me.Label19.TabIndex = 23
        Me.Label19.AutoSize = True
        Me.Label19.Text = "Cuenta contable"
        '
        'txtCuenta
        '
        Me.txtCuenta.Location = New System.Drawing.Point(110, 101)
        Me.txtCuenta.Name = "txtCuenta"
        Me.txtCuenta.Size = New System.Drawing.Size(420, 21)
        Me.txtCuenta.TabIndex = 3
        Me.txtCuenta.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.txtCuenta.FormattingEnabled = True
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(10, 131)
        Me.Label5.Name = "Label5"
        Me.Label5.TabIndex = 24
        Me.Label5.AutoSize = True
        Me.Label5.Text = "Vigente desde"
        '
        'txtDesde
        '
        Me.txtDesde.Location = New System.Drawing.Point(110, 128)
        Me.txtDesde.Name = "txtDesde"
        Me.txtDesde.Size = New System.Drawing.Size(60, 20)
        Me.txtDesde.TabIndex = 4
        Me.txtDesde.Mask = "0000/00"
        Me.txtDesde.PromptChar = Global.Microsoft.VisualBasic.ChrW(95)
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(190, 131)
        Me.Label6.Name = "Label6"
        Me.Label6.TabIndex = 25
        Me.Label6.AutoSize = True
        Me.Label6.Text = "hasta"
        '
        'txtHasta
        '
        Me.txtHasta.Location = New System.Drawing.Point(230, 128)
        Me.txtHasta.Name = "txtHasta"
        Me.txtHasta.Size = New System.Drawing.Size(60, 20)
        Me.txtHasta.TabIndex = 5
        Me.txtHasta.Mask = "0000/00"
        Me.txtHasta.PromptChar = Global.Microsoft.VisualBasic.ChrW(95)
        '
        'chkSAC
        '
        Me.chkSAC.Location = New System.Drawing.Point(330, 130)
        Me.chkSAC.Name = "chkSAC"
        Me.chkSAC.Size = New System.Drawing.Size(200, 17)
        Me.chkSAC.TabIndex = 6
        Me.chkSAC.AutoSize = True
        Me.chkSAC.Text = "Se computa para el SAC"
        Me.chkSAC.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.lbxTipos_liquidacion)
        Me.GroupBox2.Location = New System.Drawing.Point(6, 190)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(360, 334)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.Text = "Tipos de liquidación"
        Me.GroupBox2.TabStop = False
        '
        'lbxTipos_liquidacion
        '
        Me.lbxTipos_liquidacion.Location = New System.Drawing.Point(9, 19)
        Me.lbxTipos_liquidacion.Name = "lbxTipos_liquidacion"
        Me.lbxTipos_liquidacion.Size = New System.Drawing.Size(342, 304)
        Me.lbxTipos_liquidacion.TabIndex = 0
        Me.lbxTipos_liquidacion.CheckOnClick = True
        Me.lbxTipos_liquidacion.FormattingEnabled = True
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.lbxConvenios)
        Me.GroupBox4.Location = New System.Drawing.Point(376, 190)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(366, 334)
        Me.GroupBox4.TabIndex = 2
        Me.GroupBox4.Text = "Convenios"
        Me.GroupBox4.TabStop = False
        '
        'lbxConvenios
        '
        Me.lbxConvenios.Location = New System.Drawing.Point(9, 19)
        Me.lbxConvenios.Name = "lbxConvenios"
        Me.lbxConvenios.Size = New System.Drawing.Size(348, 304)
        Me.lbxConvenios.TabIndex = 0
        Me.lbxConvenios.CheckOnClick = True
        Me.lbxConvenios.FormattingEnabled = True
        '
        'TabControl11
        '
        Me.TabControl11.Controls.Add(Me.TabPage5)
        Me.TabControl11.Controls.Add(Me.TabPage6)
        Me.TabControl11.Location = New System.Drawing.Point(6, 6)
        Me.TabControl11.Name = "TabControl11"
        Me.TabControl11.Size = New System.Drawing.Size(738, 576)
        Me.TabControl11.TabIndex = 0
        Me.TabControl11.SelectedIndex = 0
        '
        'TabPage5
        '
        Me.TabPage5.Controls.Add(Me.GroupBox11)
        Me.TabPage5.Controls.Add(Me.GroupBox10)
        Me.TabPage5.Controls.Add(Me.GroupBox9)
        Me.TabPage5.Controls.Add(Me.GroupBox8)
        Me.TabPage5.Controls.Add(Me.GroupBox7)
        Me.TabPage5.Location = New System.Drawing.Point(4, 22)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Size = New System.Drawing.Size(730, 550)
        Me.TabPage5.TabIndex = 0
        Me.TabPage5.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage5.UseVisualStyleBackColor = True
        Me.TabPage5.Text = "Montos"
        '
        'TabPage6
        '
        Me.TabPage6.Controls.Add(Me.GroupBox13)
        Me.TabPage6.Controls.Add(Me.GroupBox12)
        Me.TabPage6.Location = New System.Drawing.Point(4, 22)
        Me.TabPage6.Name = "TabPage6"
        Me.TabPage6.Size = New System.Drawing.Size(730, 550)
        Me.TabPage6.TabIndex = 1
        Me.TabPage6.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage6.UseVisualStyleBackColor = True
        Me.TabPage6.Text = "Inclusión y validez"
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.cmdBuscarFuncionImporte)
        Me.GroupBox7.Controls.Add(Me.cmdValida_importe)
        Me.GroupBox7.Controls.Add(Me.txtFormula_importe)
        Me.GroupBox7.Location = New System.Drawing.Point(6, 4)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(716, 104)
        Me.GroupBox7.TabIndex = 0
        Me.GroupBox7.Text = "Importe"
        Me.GroupBox7.TabStop = False
        '
        'txtFormula_importe
        '
        Me.txtFormula_importe.Location = New System.Drawing.Point(9, 19)
        Me.txtFormula_importe.Name = "txtFormula_importe"
        Me.txtFormula_importe.Size = New System.Drawing.Size(590, 78)
        Me.txtFormula_importe.TabIndex = 0
        Me.txtFormula_importe.Multiline = True
        Me.txtFormula_importe.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtFormula_importe.Font = New System.Drawing.Font("Courier New", 9.0!)
        '
        'cmdValida_importe
        '
        Me.cmdValida_importe.Location = New System.Drawing.Point(608, 17)
        Me.cmdValida_importe.Name = "cmdValida_importe"
        Me.cmdValida_importe.Size = New System.Drawing.Size(100, 26)
        Me.cmdValida_importe.TabIndex = 1
        Me.cmdValida_importe.Text = "&Validar"
        Me.cmdValida_importe.UseVisualStyleBackColor = True
        '
        'cmdBuscarFuncionImporte
        '
        Me.cmdBuscarFuncionImporte.Location = New System.Drawing.Point(608, 46)
        Me.cmdBuscarFuncionImporte.Name = "cmdBuscarFuncionImporte"
        Me.cmdBuscarFuncionImporte.Size = New System.Drawing.Size(100, 26)
        Me.cmdBuscarFuncionImporte.TabIndex = 2
        Me.cmdBuscarFuncionImporte.Text = "F&unción..."
        Me.cmdBuscarFuncionImporte.UseVisualStyleBackColor = True
        '
        'GroupBox8
        '
        Me.GroupBox8.Controls.Add(Me.chkPrint_porcentaje)
        Me.GroupBox8.Controls.Add(Me.cmdBuscarFuncionPorcentaje)
        Me.GroupBox8.Controls.Add(Me.cmdValida_porcentaje)
        Me.GroupBox8.Controls.Add(Me.txtFormula_porcentaje)
        Me.GroupBox8.Location = New System.Drawing.Point(6, 112)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(716, 104)
        Me.GroupBox8.TabIndex = 1
        Me.GroupBox8.Text = "Porcentaje"
        Me.GroupBox8.TabStop = False
        '
        'txtFormula_porcentaje
        '
        Me.txtFormula_porcentaje.Location = New System.Drawing.Point(9, 19)
        Me.txtFormula_porcentaje.Name = "txtFormula_porcentaje"
        Me.txtFormula_porcentaje.Size = New System.Drawing.Size(590, 78)
        Me.txtFormula_porcentaje.TabIndex = 0
        Me.txtFormula_porcentaje.Multiline = True
        Me.txtFormula_porcentaje.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtFormula_porcentaje.Font = New System.Drawing.Font("Courier New", 9.0!)
        '
        'cmdValida_porcentaje
        '
        Me.cmdValida_porcentaje.Location = New System.Drawing.Point(608, 17)
        Me.cmdValida_porcentaje.Name = "cmdValida_porcentaje"
        Me.cmdValida_porcentaje.Size = New System.Drawing.Size(100, 26)
        Me.cmdValida_porcentaje.TabIndex = 1
        Me.cmdValida_porcentaje.Text = "&Validar"
        Me.cmdValida_porcentaje.UseVisualStyleBackColor = True
        '
        'cmdBuscarFuncionPorcentaje
        '
        Me.cmdBuscarFuncionPorcentaje.Location = New System.Drawing.Point(608, 46)
        Me.cmdBuscarFuncionPorcentaje.Name = "cmdBuscarFuncionPorcentaje"
        Me.cmdBuscarFuncionPorcentaje.Size = New System.Drawing.Size(100, 26)
        Me.cmdBuscarFuncionPorcentaje.TabIndex = 2
        Me.cmdBuscarFuncionPorcentaje.Text = "F&unción..."
        Me.cmdBuscarFuncionPorcentaje.UseVisualStyleBackColor = True
        '
        'chkPrint_porcentaje
        '
        Me.chkPrint_porcentaje.Location = New System.Drawing.Point(608, 78)
        Me.chkPrint_porcentaje.Name = "chkPrint_porcentaje"
        Me.chkPrint_porcentaje.Size = New System.Drawing.Size(100, 17)
        Me.chkPrint_porcentaje.TabIndex = 3
        Me.chkPrint_porcentaje.AutoSize = True
        Me.chkPrint_porcentaje.Text = "Imprimir"
        Me.chkPrint_porcentaje.UseVisualStyleBackColor = True
        '
        'GroupBox9
        '
        Me.GroupBox9.Controls.Add(Me.chkPrint_precio)
        Me.GroupBox9.Controls.Add(Me.cmdBuscarFuncionPrecio)
        Me.GroupBox9.Controls.Add(Me.cmdValida_precio)
        Me.GroupBox9.Controls.Add(Me.txtFormula_precio)
        Me.GroupBox9.Location = New System.Drawing.Point(6, 220)
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.Size = New System.Drawing.Size(716, 104)
        Me.GroupBox9.TabIndex = 2
        Me.GroupBox9.Text = "Precio"
        Me.GroupBox9.TabStop = False
        '
        'txtFormula_precio
        '
        Me.txtFormula_precio.Location = New System.Drawing.Point(9, 19)
        Me.txtFormula_precio.Name = "txtFormula_precio"
        Me.txtFormula_precio.Size = New System.Drawing.Size(590, 78)
        Me.txtFormula_precio.TabIndex = 0
        Me.txtFormula_precio.Multiline = True
        Me.txtFormula_precio.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtFormula_precio.Font = New System.Drawing.Font("Courier New", 9.0!)
        '
        'cmdValida_precio
        '
        Me.cmdValida_precio.Location = New System.Drawing.Point(608, 17)
        Me.cmdValida_precio.Name = "cmdValida_precio"
        Me.cmdValida_precio.Size = New System.Drawing.Size(100, 26)
        Me.cmdValida_precio.TabIndex = 1
        Me.cmdValida_precio.Text = "&Validar"
        Me.cmdValida_precio.UseVisualStyleBackColor = True
        '
        'cmdBuscarFuncionPrecio
        '
        Me.cmdBuscarFuncionPrecio.Location = New System.Drawing.Point(608, 46)
        Me.cmdBuscarFuncionPrecio.Name = "cmdBuscarFuncionPrecio"
        Me.cmdBuscarFuncionPrecio.Size = New System.Drawing.Size(100, 26)
        Me.cmdBuscarFuncionPrecio.TabIndex = 2
        Me.cmdBuscarFuncionPrecio.Text = "F&unción..."
        Me.cmdBuscarFuncionPrecio.UseVisualStyleBackColor = True
        '
        'chkPrint_precio
        '
        Me.chkPrint_precio.Location = New System.Drawing.Point(608, 78)
        Me.chkPrint_precio.Name = "chkPrint_precio"
        Me.chkPrint_precio.Size = New System.Drawing.Size(100, 17)
        Me.chkPrint_precio.TabIndex = 3
        Me.chkPrint_precio.AutoSize = True
        Me.chkPrint_precio.Text = "Imprimir"
        Me.chkPrint_precio.UseVisualStyleBackColor = True
        '
        'GroupBox10
        '
        Me.GroupBox10.Controls.Add(Me.chkPrint_cantidad)
        Me.GroupBox10.Controls.Add(Me.cmdBuscarFuncionCantidad)
        Me.GroupBox10.Controls.Add(Me.cmdValida_cantidad)
        Me.GroupBox10.Controls.Add(Me.txtFormula_cantidad)
        Me.GroupBox10.Location = New System.Drawing.Point(6, 328)
        Me.GroupBox10.Name = "GroupBox10"
        Me.GroupBox10.Size = New System.Drawing.Size(716, 104)
        Me.GroupBox10.TabIndex = 3
        Me.GroupBox10.Text = "Cantidad"
        Me.GroupBox10.TabStop = False
        '
        'txtFormula_cantidad
        '
        Me.txtFormula_cantidad.Location = New System.Drawing.Point(9, 19)
        Me.txtFormula_cantidad.Name = "txtFormula_cantidad"
        Me.txtFormula_cantidad.Size = New System.Drawing.Size(590, 78)
        Me.txtFormula_cantidad.TabIndex = 0
        Me.txtFormula_cantidad.Multiline = True
        Me.txtFormula_cantidad.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtFormula_cantidad.Font = New System.Drawing.Font("Courier New", 9.0!)
        '
        'cmdValida_cantidad
        '
        Me.cmdValida_cantidad.Location = New System.Drawing.Point(608, 17)
        Me.cmdValida_cantidad.Name = "cmdValida_cantidad"
        Me.cmdValida_cantidad.Size = New System.Drawing.Size(100, 26)
        Me.cmdValida_cantidad.TabIndex = 1
        Me.cmdValida_cantidad.Text = "&Validar"
        Me.cmdValida_cantidad.UseVisualStyleBackColor = True
        '
        'cmdBuscarFuncionCantidad
        '
        Me.cmdBuscarFuncionCantidad.Location = New System.Drawing.Point(608, 46)
        Me.cmdBuscarFuncionCantidad.Name = "cmdBuscarFuncionCantidad"
        Me.cmdBuscarFuncionCantidad.Size = New System.Drawing.Size(100, 26)
        Me.cmdBuscarFuncionCantidad.TabIndex = 2
        Me.cmdBuscarFuncionCantidad.Text = "F&unción..."
        Me.cmdBuscarFuncionCantidad.UseVisualStyleBackColor = True
        '
        'chkPrint_cantidad
        '
        Me.chkPrint_cantidad.Location = New System.Drawing.Point(608, 78)
        Me.chkPrint_cantidad.Name = "chkPrint_cantidad"
        Me.chkPrint_cantidad.Size = New System.Drawing.Size(100, 17)
        Me.chkPrint_cantidad.TabIndex = 3
        Me.chkPrint_cantidad.AutoSize = True
        Me.chkPrint_cantidad.Text = "Imprimir"
        Me.chkPrint_cantidad.UseVisualStyleBackColor = True
        '
        'GroupBox11
        '
        Me.GroupBox11.Controls.Add(Me.chkRedondear_monto)
        Me.GroupBox11.Controls.Add(Me.cmdBuscarFuncionMonto)
        Me.GroupBox11.Controls.Add(Me.cmdValida_monto)
        Me.GroupBox11.Controls.Add(Me.txtFormula_monto)
        Me.GroupBox11.Location = New System.Drawing.Point(6, 436)
        Me.GroupBox11.Name = "GroupBox11"
        Me.GroupBox11.Size = New System.Drawing.Size(716, 104)
        Me.GroupBox11.TabIndex = 4
        Me.GroupBox11.Text = "Monto del concepto"
        Me.GroupBox11.TabStop = False
        '
        'txtFormula_monto
        '
        Me.txtFormula_monto.Location = New System.Drawing.Point(9, 19)
        Me.txtFormula_monto.Name = "txtFormula_monto"
        Me.txtFormula_monto.Size = New System.Drawing.Size(590, 78)
        Me.txtFormula_monto.TabIndex = 0
        Me.txtFormula_monto.Multiline = True
        Me.txtFormula_monto.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtFormula_monto.Font = New System.Drawing.Font("Courier New", 9.0!)
        '
        'cmdValida_monto
        '
        Me.cmdValida_monto.Location = New System.Drawing.Point(608, 17)
        Me.cmdValida_monto.Name = "cmdValida_monto"
        Me.cmdValida_monto.Size = New System.Drawing.Size(100, 26)
        Me.cmdValida_monto.TabIndex = 1
        Me.cmdValida_monto.Text = "&Validar"
        Me.cmdValida_monto.UseVisualStyleBackColor = True
        '
        'cmdBuscarFuncionMonto
        '
        Me.cmdBuscarFuncionMonto.Location = New System.Drawing.Point(608, 46)
        Me.cmdBuscarFuncionMonto.Name = "cmdBuscarFuncionMonto"
        Me.cmdBuscarFuncionMonto.Size = New System.Drawing.Size(100, 26)
        Me.cmdBuscarFuncionMonto.TabIndex = 2
        Me.cmdBuscarFuncionMonto.Text = "F&unción..."
        Me.cmdBuscarFuncionMonto.UseVisualStyleBackColor = True
        '
        'chkRedondear_monto
        '
        Me.chkRedondear_monto.Location = New System.Drawing.Point(608, 78)
        Me.chkRedondear_monto.Name = "chkRedondear_monto"
        Me.chkRedondear_monto.Size = New System.Drawing.Size(100, 17)
        Me.chkRedondear_monto.TabIndex = 3
        Me.chkRedondear_monto.AutoSize = True
        Me.chkRedondear_monto.Text = "Redondear"
        Me.chkRedondear_monto.UseVisualStyleBackColor = True
        '
        'GroupBox12
        '
        Me.GroupBox12.Controls.Add(Me.cmdBuscarFuncionIncluir)
        Me.GroupBox12.Controls.Add(Me.cmdValida_inclusion)
        Me.GroupBox12.Controls.Add(Me.txtFormula_incluir)
        Me.GroupBox12.Controls.Add(Me.Label7)
        Me.GroupBox12.Controls.Add(Me.txtIncluir)
        Me.GroupBox12.Controls.Add(Me.Label8)
        Me.GroupBox12.Location = New System.Drawing.Point(6, 6)
        Me.GroupBox12.Name = "GroupBox12"
        Me.GroupBox12.Size = New System.Drawing.Size(716, 200)
        Me.GroupBox12.TabIndex = 0
        Me.GroupBox12.Text = "Inclusión"
        Me.GroupBox12.TabStop = False
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(10, 24)
        Me.Label8.Name = "Label8"
        Me.Label8.TabIndex = 10
        Me.Label8.AutoSize = True
        Me.Label8.Text = "Incluir"
        '
        'txtIncluir
        '
        Me.txtIncluir.Location = New System.Drawing.Point(110, 21)
        Me.txtIncluir.Name = "txtIncluir"
        Me.txtIncluir.Size = New System.Drawing.Size(250, 21)
        Me.txtIncluir.TabIndex = 0
        Me.txtIncluir.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.txtIncluir.FormattingEnabled = True
        Me.txtIncluir.Items.AddRange(New Object() {"NO", "SI", "MONTO <> 0", "FORMULA"})
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(10, 51)
        Me.Label7.Name = "Label7"
        Me.Label7.TabIndex = 11
        Me.Label7.AutoSize = True
        Me.Label7.Text = "Fórmula"
        '
        'txtFormula_incluir
        '
        Me.txtFormula_incluir.Location = New System.Drawing.Point(110, 48)
        Me.txtFormula_incluir.Name = "txtFormula_incluir"
        Me.txtFormula_incluir.Size = New System.Drawing.Size(490, 144)
        Me.txtFormula_incluir.TabIndex = 1
        Me.txtFormula_incluir.Multiline = True
        Me.txtFormula_incluir.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtFormula_incluir.Font = New System.Drawing.Font("Courier New", 9.0!)
        '
        'cmdValida_inclusion
        '
        Me.cmdValida_inclusion.Location = New System.Drawing.Point(608, 48)
        Me.cmdValida_inclusion.Name = "cmdValida_inclusion"
        Me.cmdValida_inclusion.Size = New System.Drawing.Size(100, 26)
        Me.cmdValida_inclusion.TabIndex = 2
        Me.cmdValida_inclusion.Text = "&Validar"
        Me.cmdValida_inclusion.UseVisualStyleBackColor = True
        '
        'cmdBuscarFuncionIncluir
        '
        Me.cmdBuscarFuncionIncluir.Location = New System.Drawing.Point(608, 77)
        Me.cmdBuscarFuncionIncluir.Name = "cmdBuscarFuncionIncluir"
        Me.cmdBuscarFuncionIncluir.Size = New System.Drawing.Size(100, 26)
        Me.cmdBuscarFuncionIncluir.TabIndex = 3
        Me.cmdBuscarFuncionIncluir.Text = "F&unción..."
        Me.cmdBuscarFuncionIncluir.UseVisualStyleBackColor = True
        '
        'GroupBox13
        '
        Me.GroupBox13.Controls.Add(Me.txtMensaje_valido)
        Me.GroupBox13.Controls.Add(Me.Label11)
        Me.GroupBox13.Controls.Add(Me.cmdBuscarFuncionValido)
        Me.GroupBox13.Controls.Add(Me.cmdValida_valides)
        Me.GroupBox13.Controls.Add(Me.txtFormula_valido)
        Me.GroupBox13.Controls.Add(Me.Label10)
        Me.GroupBox13.Controls.Add(Me.txtValido)
        Me.GroupBox13.Controls.Add(Me.Label9)
        Me.GroupBox13.Location = New System.Drawing.Point(6, 212)
        Me.GroupBox13.Name = "GroupBox13"
        Me.GroupBox13.Size = New System.Drawing.Size(716, 330)
        Me.GroupBox13.TabIndex = 1
        Me.GroupBox13.Text = "Validez"
        Me.GroupBox13.TabStop = False
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(10, 24)
        Me.Label9.Name = "Label9"
        Me.Label9.TabIndex = 10
        Me.Label9.AutoSize = True
        Me.Label9.Text = "Válido"
        '
        'txtValido
        '
        Me.txtValido.Location = New System.Drawing.Point(110, 21)
        Me.txtValido.Name = "txtValido"
        Me.txtValido.Size = New System.Drawing.Size(250, 21)
        Me.txtValido.TabIndex = 0
        Me.txtValido.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.txtValido.FormattingEnabled = True
        Me.txtValido.Items.AddRange(New Object() {"SI", "FORMULA"})
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(10, 51)
        Me.Label10.Name = "Label10"
        Me.Label10.TabIndex = 11
        Me.Label10.AutoSize = True
        Me.Label10.Text = "Fórmula"
        '
        'txtFormula_valido
        '
        Me.txtFormula_valido.Location = New System.Drawing.Point(110, 48)
        Me.txtFormula_valido.Name = "txtFormula_valido"
        Me.txtFormula_valido.Size = New System.Drawing.Size(490, 160)
        Me.txtFormula_valido.TabIndex = 1
        Me.txtFormula_valido.Multiline = True
        Me.txtFormula_valido.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtFormula_valido.Font = New System.Drawing.Font("Courier New", 9.0!)
        '
        'cmdValida_valides
        '
        Me.cmdValida_valides.Location = New System.Drawing.Point(608, 48)
        Me.cmdValida_valides.Name = "cmdValida_valides"
        Me.cmdValida_valides.Size = New System.Drawing.Size(100, 26)
        Me.cmdValida_valides.TabIndex = 2
        Me.cmdValida_valides.Text = "&Validar"
        Me.cmdValida_valides.UseVisualStyleBackColor = True
        '
        'cmdBuscarFuncionValido
        '
        Me.cmdBuscarFuncionValido.Location = New System.Drawing.Point(608, 77)
        Me.cmdBuscarFuncionValido.Name = "cmdBuscarFuncionValido"
        Me.cmdBuscarFuncionValido.Size = New System.Drawing.Size(100, 26)
        Me.cmdBuscarFuncionValido.TabIndex = 3
        Me.cmdBuscarFuncionValido.Text = "F&unción..."
        Me.cmdBuscarFuncionValido.UseVisualStyleBackColor = True
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(10, 217)
        Me.Label11.Name = "Label11"
        Me.Label11.TabIndex = 12
        Me.Label11.AutoSize = True
        Me.Label11.Text = "Mensaje"
        '
        'txtMensaje_valido
        '
        Me.txtMensaje_valido.Location = New System.Drawing.Point(110, 214)
        Me.txtMensaje_valido.Name = "txtMensaje_valido"
        Me.txtMensaje_valido.Size = New System.Drawing.Size(490, 106)
        Me.txtMensaje_valido.TabIndex = 4
        Me.txtMensaje_valido.MaxLength = 1024
        Me.txtMensaje_valido.Multiline = True
        Me.txtMensaje_valido.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        '
        'GroupBox18
        '
        Me.GroupBox18.Controls.Add(Me.cmdValida_peso)
        Me.GroupBox18.Controls.Add(Me.chkProrratear_ganacias)
        Me.GroupBox18.Controls.Add(Me.txtTipo_ganancias)
        Me.GroupBox18.Controls.Add(Me.Label20)
        Me.GroupBox18.Controls.Add(Me.Label14)
        Me.GroupBox18.Location = New System.Drawing.Point(6, 6)
        Me.GroupBox18.Name = "GroupBox18"
        Me.GroupBox18.Size = New System.Drawing.Size(736, 130)
        Me.GroupBox18.TabIndex = 0
        Me.GroupBox18.Text = "Impuesto a las ganancias"
        Me.GroupBox18.TabStop = False
        '
        'Label14
        '
        Me.Label14.Location = New System.Drawing.Point(10, 22)
        Me.Label14.Name = "Label14"
        Me.Label14.TabIndex = 10
        Me.Label14.AutoSize = True
        Me.Label14.Text = "Imputación del concepto en la liquidación del impuesto."
        '
        'Label20
        '
        Me.Label20.Location = New System.Drawing.Point(10, 51)
        Me.Label20.Name = "Label20"
        Me.Label20.TabIndex = 11
        Me.Label20.AutoSize = True
        Me.Label20.Text = "Tipo"
        '
        'txtTipo_ganancias
        '
        Me.txtTipo_ganancias.Location = New System.Drawing.Point(110, 48)
        Me.txtTipo_ganancias.Name = "txtTipo_ganancias"
        Me.txtTipo_ganancias.Size = New System.Drawing.Size(500, 21)
        Me.txtTipo_ganancias.TabIndex = 0
        Me.txtTipo_ganancias.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.txtTipo_ganancias.FormattingEnabled = True
        '
        'chkProrratear_ganacias
        '
        Me.chkProrratear_ganacias.Location = New System.Drawing.Point(110, 80)
        Me.chkProrratear_ganacias.Name = "chkProrratear_ganacias"
        Me.chkProrratear_ganacias.Size = New System.Drawing.Size(300, 17)
        Me.chkProrratear_ganacias.TabIndex = 1
        Me.chkProrratear_ganacias.AutoSize = True
        Me.chkProrratear_ganacias.Text = "Prorratear en el cálculo del impuesto"
        Me.chkProrratear_ganacias.UseVisualStyleBackColor = True
        '
        'cmdValida_peso
        '
        Me.cmdValida_peso.Location = New System.Drawing.Point(620, 46)
        Me.cmdValida_peso.Name = "cmdValida_peso"
        Me.cmdValida_peso.Size = New System.Drawing.Size(100, 26)
        Me.cmdValida_peso.TabIndex = 2
        Me.cmdValida_peso.Visible = False
        Me.cmdValida_peso.Text = "&Validar"
        Me.cmdValida_peso.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.txtTipoConceptoTC)
        Me.GroupBox3.Controls.Add(Me.Label28)
        Me.GroupBox3.Location = New System.Drawing.Point(6, 6)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(736, 60)
        Me.GroupBox3.TabIndex = 0
        Me.GroupBox3.Text = "Tribunal de Cuentas"
        Me.GroupBox3.TabStop = False
        '
        'Label28
        '
        Me.Label28.Location = New System.Drawing.Point(10, 25)
        Me.Label28.Name = "Label28"
        Me.Label28.TabIndex = 10
        Me.Label28.AutoSize = True
        Me.Label28.Text = "Tipo de concepto"
        '
        'txtTipoConceptoTC
        '
        Me.txtTipoConceptoTC.Location = New System.Drawing.Point(130, 22)
        Me.txtTipoConceptoTC.Name = "txtTipoConceptoTC"
        Me.txtTipoConceptoTC.Size = New System.Drawing.Size(480, 21)
        Me.txtTipoConceptoTC.TabIndex = 0
        Me.txtTipoConceptoTC.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.txtTipoConceptoTC.FormattingEnabled = True
        '
        'GroupBox14
        '
        Me.GroupBox14.Controls.Add(Me.chkSICOSS_Tiporem11)
        Me.GroupBox14.Controls.Add(Me.chkSICOSS_Tiporem9)
        Me.GroupBox14.Controls.Add(Me.chkSICOSS_Tiporem8)
        Me.GroupBox14.Controls.Add(Me.chkSICOSS_Tiporem7)
        Me.GroupBox14.Controls.Add(Me.chkSICOSS_Tiporem6)
        Me.GroupBox14.Controls.Add(Me.chkSICOSS_Tiporem5)
        Me.GroupBox14.Controls.Add(Me.chkSICOSS_Tiporem4)
        Me.GroupBox14.Controls.Add(Me.chkSICOSS_Tiporem3)
        Me.GroupBox14.Controls.Add(Me.chkSICOSS_Tiporem2)
        Me.GroupBox14.Controls.Add(Me.chkSICOSS_Tiporem1)
        Me.GroupBox14.Controls.Add(Me.chkSICOSS_tiporemt)
        Me.GroupBox14.Controls.Add(Me.Label16)
        Me.GroupBox14.Controls.Add(Me.Label13)
        Me.GroupBox14.Controls.Add(Me.txtTipo_sicoss)
        Me.GroupBox14.Controls.Add(Me.Label12)
        Me.GroupBox14.Location = New System.Drawing.Point(6, 6)
        Me.GroupBox14.Name = "GroupBox14"
        Me.GroupBox14.Size = New System.Drawing.Size(736, 250)
        Me.GroupBox14.TabIndex = 0
        Me.GroupBox14.Text = "SICOSS"
        Me.GroupBox14.TabStop = False
        '
        'Label12
        '
        Me.Label12.Location = New System.Drawing.Point(10, 25)
        Me.Label12.Name = "Label12"
        Me.Label12.TabIndex = 10
        Me.Label12.AutoSize = True
        Me.Label12.Text = "Tipo en SICOSS"
        '
        'txtTipo_sicoss
        '
        Me.txtTipo_sicoss.Location = New System.Drawing.Point(130, 22)
        Me.txtTipo_sicoss.Name = "txtTipo_sicoss"
        Me.txtTipo_sicoss.Size = New System.Drawing.Size(590, 21)
        Me.txtTipo_sicoss.TabIndex = 0
        Me.txtTipo_sicoss.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.txtTipo_sicoss.FormattingEnabled = True
        '
        'Label13
        '
        Me.Label13.Location = New System.Drawing.Point(10, 56)
        Me.Label13.Name = "Label13"
        Me.Label13.TabIndex = 11
        Me.Label13.AutoSize = True
        Me.Label13.Text = "Remuneraciones"
        '
        'Label16
        '
        Me.Label16.Location = New System.Drawing.Point(130, 56)
        Me.Label16.Name = "Label16"
        Me.Label16.TabIndex = 12
        Me.Label16.AutoSize = True
        Me.Label16.Text = "Marque las remuneraciones de la declaración en las que se acumula el concepto."
        '
        'chkSICOSS_tiporemt
        '
        Me.chkSICOSS_tiporemt.Location = New System.Drawing.Point(130, 82)
        Me.chkSICOSS_tiporemt.Name = "chkSICOSS_tiporemt"
        Me.chkSICOSS_tiporemt.Size = New System.Drawing.Size(180, 17)
        Me.chkSICOSS_tiporemt.TabIndex = 1
        Me.chkSICOSS_tiporemt.AutoSize = True
        Me.chkSICOSS_tiporemt.Text = "Remuneración total"
        Me.chkSICOSS_tiporemt.UseVisualStyleBackColor = True
        '
        'chkSICOSS_Tiporem1
        '
        Me.chkSICOSS_Tiporem1.Location = New System.Drawing.Point(330, 82)
        Me.chkSICOSS_Tiporem1.Name = "chkSICOSS_Tiporem1"
        Me.chkSICOSS_Tiporem1.Size = New System.Drawing.Size(180, 17)
        Me.chkSICOSS_Tiporem1.TabIndex = 2
        Me.chkSICOSS_Tiporem1.AutoSize = True
        Me.chkSICOSS_Tiporem1.Text = "Remuneración 1"
        Me.chkSICOSS_Tiporem1.UseVisualStyleBackColor = True
        '
        'chkSICOSS_Tiporem2
        '
        Me.chkSICOSS_Tiporem2.Location = New System.Drawing.Point(530, 82)
        Me.chkSICOSS_Tiporem2.Name = "chkSICOSS_Tiporem2"
        Me.chkSICOSS_Tiporem2.Size = New System.Drawing.Size(180, 17)
        Me.chkSICOSS_Tiporem2.TabIndex = 3
        Me.chkSICOSS_Tiporem2.AutoSize = True
        Me.chkSICOSS_Tiporem2.Text = "Remuneración 2"
        Me.chkSICOSS_Tiporem2.UseVisualStyleBackColor = True
        '
        'chkSICOSS_Tiporem3
        '
        Me.chkSICOSS_Tiporem3.Location = New System.Drawing.Point(130, 107)
        Me.chkSICOSS_Tiporem3.Name = "chkSICOSS_Tiporem3"
        Me.chkSICOSS_Tiporem3.Size = New System.Drawing.Size(180, 17)
        Me.chkSICOSS_Tiporem3.TabIndex = 4
        Me.chkSICOSS_Tiporem3.AutoSize = True
        Me.chkSICOSS_Tiporem3.Text = "Remuneración 3"
        Me.chkSICOSS_Tiporem3.UseVisualStyleBackColor = True
        '
        'chkSICOSS_Tiporem4
        '
        Me.chkSICOSS_Tiporem4.Location = New System.Drawing.Point(330, 107)
        Me.chkSICOSS_Tiporem4.Name = "chkSICOSS_Tiporem4"
        Me.chkSICOSS_Tiporem4.Size = New System.Drawing.Size(180, 17)
        Me.chkSICOSS_Tiporem4.TabIndex = 5
        Me.chkSICOSS_Tiporem4.AutoSize = True
        Me.chkSICOSS_Tiporem4.Text = "Remuneración 4"
        Me.chkSICOSS_Tiporem4.UseVisualStyleBackColor = True
        '
        'chkSICOSS_Tiporem5
        '
        Me.chkSICOSS_Tiporem5.Location = New System.Drawing.Point(530, 107)
        Me.chkSICOSS_Tiporem5.Name = "chkSICOSS_Tiporem5"
        Me.chkSICOSS_Tiporem5.Size = New System.Drawing.Size(180, 17)
        Me.chkSICOSS_Tiporem5.TabIndex = 6
        Me.chkSICOSS_Tiporem5.AutoSize = True
        Me.chkSICOSS_Tiporem5.Text = "Remuneración 5"
        Me.chkSICOSS_Tiporem5.UseVisualStyleBackColor = True
        '
        'chkSICOSS_Tiporem6
        '
        Me.chkSICOSS_Tiporem6.Location = New System.Drawing.Point(130, 132)
        Me.chkSICOSS_Tiporem6.Name = "chkSICOSS_Tiporem6"
        Me.chkSICOSS_Tiporem6.Size = New System.Drawing.Size(180, 17)
        Me.chkSICOSS_Tiporem6.TabIndex = 7
        Me.chkSICOSS_Tiporem6.AutoSize = True
        Me.chkSICOSS_Tiporem6.Text = "Remuneración 6"
        Me.chkSICOSS_Tiporem6.UseVisualStyleBackColor = True
        '
        'chkSICOSS_Tiporem7
        '
        Me.chkSICOSS_Tiporem7.Location = New System.Drawing.Point(330, 132)
        Me.chkSICOSS_Tiporem7.Name = "chkSICOSS_Tiporem7"
        Me.chkSICOSS_Tiporem7.Size = New System.Drawing.Size(180, 17)
        Me.chkSICOSS_Tiporem7.TabIndex = 8
        Me.chkSICOSS_Tiporem7.AutoSize = True
        Me.chkSICOSS_Tiporem7.Text = "Remuneración 7"
        Me.chkSICOSS_Tiporem7.UseVisualStyleBackColor = True
        '
        'chkSICOSS_Tiporem8
        '
        Me.chkSICOSS_Tiporem8.Location = New System.Drawing.Point(530, 132)
        Me.chkSICOSS_Tiporem8.Name = "chkSICOSS_Tiporem8"
        Me.chkSICOSS_Tiporem8.Size = New System.Drawing.Size(180, 17)
        Me.chkSICOSS_Tiporem8.TabIndex = 9
        Me.chkSICOSS_Tiporem8.AutoSize = True
        Me.chkSICOSS_Tiporem8.Text = "Remuneración 8"
        Me.chkSICOSS_Tiporem8.UseVisualStyleBackColor = True
        '
        'chkSICOSS_Tiporem9
        '
        Me.chkSICOSS_Tiporem9.Location = New System.Drawing.Point(130, 157)
        Me.chkSICOSS_Tiporem9.Name = "chkSICOSS_Tiporem9"
        Me.chkSICOSS_Tiporem9.Size = New System.Drawing.Size(180, 17)
        Me.chkSICOSS_Tiporem9.TabIndex = 10
        Me.chkSICOSS_Tiporem9.AutoSize = True
        Me.chkSICOSS_Tiporem9.Text = "Remuneración 9"
        Me.chkSICOSS_Tiporem9.UseVisualStyleBackColor = True
        '
        'chkSICOSS_Tiporem11
        '
        Me.chkSICOSS_Tiporem11.Location = New System.Drawing.Point(330, 157)
        Me.chkSICOSS_Tiporem11.Name = "chkSICOSS_Tiporem11"
        Me.chkSICOSS_Tiporem11.Size = New System.Drawing.Size(180, 17)
        Me.chkSICOSS_Tiporem11.TabIndex = 11
        Me.chkSICOSS_Tiporem11.AutoSize = True
        Me.chkSICOSS_Tiporem11.Text = "Remuneración 11"
        Me.chkSICOSS_Tiporem11.UseVisualStyleBackColor = True
        '
        'GroupBox16
        '
        Me.GroupBox16.Controls.Add(Me.txtComentario)
        Me.GroupBox16.Controls.Add(Me.Label18)
        Me.GroupBox16.Controls.Add(Me.txtResolucion)
        Me.GroupBox16.Controls.Add(Me.Label17)
        Me.GroupBox16.Controls.Add(Me.Label23)
        Me.GroupBox16.Location = New System.Drawing.Point(6, 6)
        Me.GroupBox16.Name = "GroupBox16"
        Me.GroupBox16.Size = New System.Drawing.Size(736, 260)
        Me.GroupBox16.TabIndex = 0
        Me.GroupBox16.Text = "Otros datos"
        Me.GroupBox16.TabStop = False
        '
        'Label23
        '
        Me.Label23.Location = New System.Drawing.Point(10, 22)
        Me.Label23.Name = "Label23"
        Me.Label23.TabIndex = 10
        Me.Label23.AutoSize = True
        Me.Label23.Text = "Resolución que dispone el concepto y comentarios."
        '
        'Label17
        '
        Me.Label17.Location = New System.Drawing.Point(10, 51)
        Me.Label17.Name = "Label17"
        Me.Label17.TabIndex = 11
        Me.Label17.AutoSize = True
        Me.Label17.Text = "Resolución"
        '
        'txtResolucion
        '
        Me.txtResolucion.Location = New System.Drawing.Point(110, 48)
        Me.txtResolucion.Name = "txtResolucion"
        Me.txtResolucion.Size = New System.Drawing.Size(610, 20)
        Me.txtResolucion.TabIndex = 0
        Me.txtResolucion.MaxLength = 80
        '
        'Label18
        '
        Me.Label18.Location = New System.Drawing.Point(10, 77)
        Me.Label18.Name = "Label18"
        Me.Label18.TabIndex = 12
        Me.Label18.AutoSize = True
        Me.Label18.Text = "Comentarios"
        '
        'txtComentario
        '
        Me.txtComentario.Location = New System.Drawing.Point(110, 74)
        Me.txtComentario.Name = "txtComentario"
        Me.txtComentario.Size = New System.Drawing.Size(610, 176)
        Me.txtComentario.TabIndex = 1
        Me.txtComentario.Multiline = True
        Me.txtComentario.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        '
        'GroupBox17
        '
        Me.GroupBox17.Controls.Add(Me.txtTipo_dejos)
        Me.GroupBox17.Controls.Add(Me.Label4)
        Me.GroupBox17.Controls.Add(Me.Label21)
        Me.GroupBox17.Location = New System.Drawing.Point(6, 6)
        Me.GroupBox17.Name = "GroupBox17"
        Me.GroupBox17.Size = New System.Drawing.Size(736, 80)
        Me.GroupBox17.TabIndex = 0
        Me.GroupBox17.Text = "DEJOS"
        Me.GroupBox17.TabStop = False
        '
        'Label21
        '
        Me.Label21.Location = New System.Drawing.Point(10, 22)
        Me.Label21.Name = "Label21"
        Me.Label21.TabIndex = 10
        Me.Label21.AutoSize = True
        Me.Label21.Text = "Tipo del concepto en la declaración DEJOS."
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(10, 51)
        Me.Label4.Name = "Label4"
        Me.Label4.TabIndex = 11
        Me.Label4.AutoSize = True
        Me.Label4.Text = "Tipo"
        '
        'txtTipo_dejos
        '
        Me.txtTipo_dejos.Location = New System.Drawing.Point(110, 48)
        Me.txtTipo_dejos.Name = "txtTipo_dejos"
        Me.txtTipo_dejos.Size = New System.Drawing.Size(500, 21)
        Me.txtTipo_dejos.TabIndex = 0
        Me.txtTipo_dejos.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.txtTipo_dejos.FormattingEnabled = True
        '
        'Label25
        '
        Me.Label25.Location = New System.Drawing.Point(12, 12)
        Me.Label25.Name = "Label25"
        Me.Label25.TabIndex = 10
        Me.Label25.AutoSize = True
        Me.Label25.Text = "Datos de la cuenta judicial a la que se depositan las retenciones de este concepto."
        '
        'Label15
        '
        Me.Label15.Location = New System.Drawing.Point(12, 45)
        Me.Label15.Name = "Label15"
        Me.Label15.TabIndex = 11
        Me.Label15.AutoSize = True
        Me.Label15.Text = "Nombre"
        '
        'txtNombre_judicial
        '
        Me.txtNombre_judicial.Location = New System.Drawing.Point(110, 42)
        Me.txtNombre_judicial.Name = "txtNombre_judicial"
        Me.txtNombre_judicial.Size = New System.Drawing.Size(400, 20)
        Me.txtNombre_judicial.TabIndex = 0
        Me.txtNombre_judicial.MaxLength = 64
        '
        'Label22
        '
        Me.Label22.Location = New System.Drawing.Point(12, 71)
        Me.Label22.Name = "Label22"
        Me.Label22.TabIndex = 12
        Me.Label22.AutoSize = True
        Me.Label22.Text = "Cuenta"
        '
        'txtCuenta_judicial
        '
        Me.txtCuenta_judicial.Location = New System.Drawing.Point(110, 68)
        Me.txtCuenta_judicial.Name = "txtCuenta_judicial"
        Me.txtCuenta_judicial.Size = New System.Drawing.Size(150, 20)
        Me.txtCuenta_judicial.TabIndex = 1
        Me.txtCuenta_judicial.MaxLength = 15
        '
        'Label24
        '
        Me.Label24.Location = New System.Drawing.Point(12, 97)
        Me.Label24.Name = "Label24"
        Me.Label24.TabIndex = 13
        Me.Label24.AutoSize = True
        Me.Label24.Text = "CBU"
        '
        'txtCbu_judicial
        '
        Me.txtCbu_judicial.Location = New System.Drawing.Point(110, 94)
        Me.txtCbu_judicial.Name = "txtCbu_judicial"
        Me.txtCbu_judicial.Size = New System.Drawing.Size(200, 20)
        Me.txtCbu_judicial.TabIndex = 2
        Me.txtCbu_judicial.MaxLength = 22
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.cmdSalir)
        Me.Panel1.Controls.Add(Me.cmdValidar)
        Me.Panel1.Controls.Add(Me.cmdImportar)
        Me.Panel1.Controls.Add(Me.cmdExportar)
        Me.Panel1.Controls.Add(Me.cmdCopiar)
        Me.Panel1.Controls.Add(Me.cmdBuscar)
        Me.Panel1.Controls.Add(Me.cmdBorrar)
        Me.Panel1.Controls.Add(Me.cmdModificar)
        Me.Panel1.Controls.Add(Me.cmdNuevo)
        Me.Panel1.Location = New System.Drawing.Point(494, 652)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(758, 40)
        Me.Panel1.TabIndex = 3
        Me.Panel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        '
        'cmdNuevo
        '
        Me.cmdNuevo.Location = New System.Drawing.Point(2, 5)
        Me.cmdNuevo.Name = "cmdNuevo"
        Me.cmdNuevo.Size = New System.Drawing.Size(80, 30)
        Me.cmdNuevo.TabIndex = 0
        Me.cmdNuevo.Text = "&Nuevo"
        Me.cmdNuevo.UseVisualStyleBackColor = True
        '
        'cmdModificar
        '
        Me.cmdModificar.Location = New System.Drawing.Point(86, 5)
        Me.cmdModificar.Name = "cmdModificar"
        Me.cmdModificar.Size = New System.Drawing.Size(80, 30)
        Me.cmdModificar.TabIndex = 1
        Me.cmdModificar.Text = "&Modificar"
        Me.cmdModificar.UseVisualStyleBackColor = True
        '
        'cmdBorrar
        '
        Me.cmdBorrar.Location = New System.Drawing.Point(170, 5)
        Me.cmdBorrar.Name = "cmdBorrar"
        Me.cmdBorrar.Size = New System.Drawing.Size(80, 30)
        Me.cmdBorrar.TabIndex = 2
        Me.cmdBorrar.Text = "&Borrar"
        Me.cmdBorrar.UseVisualStyleBackColor = True
        '
        'cmdBuscar
        '
        Me.cmdBuscar.Location = New System.Drawing.Point(254, 5)
        Me.cmdBuscar.Name = "cmdBuscar"
        Me.cmdBuscar.Size = New System.Drawing.Size(80, 30)
        Me.cmdBuscar.TabIndex = 3
        Me.cmdBuscar.Text = "B&uscar"
        Me.cmdBuscar.UseVisualStyleBackColor = True
        '
        'cmdCopiar
        '
        Me.cmdCopiar.Location = New System.Drawing.Point(338, 5)
        Me.cmdCopiar.Name = "cmdCopiar"
        Me.cmdCopiar.Size = New System.Drawing.Size(80, 30)
        Me.cmdCopiar.TabIndex = 4
        Me.cmdCopiar.Text = "C&opiar"
        Me.cmdCopiar.UseVisualStyleBackColor = True
        '
        'cmdExportar
        '
        Me.cmdExportar.Location = New System.Drawing.Point(422, 5)
        Me.cmdExportar.Name = "cmdExportar"
        Me.cmdExportar.Size = New System.Drawing.Size(80, 30)
        Me.cmdExportar.TabIndex = 5
        Me.cmdExportar.Text = "&Exportar"
        Me.cmdExportar.UseVisualStyleBackColor = True
        '
        'cmdImportar
        '
        Me.cmdImportar.Location = New System.Drawing.Point(506, 5)
        Me.cmdImportar.Name = "cmdImportar"
        Me.cmdImportar.Size = New System.Drawing.Size(80, 30)
        Me.cmdImportar.TabIndex = 6
        Me.cmdImportar.Text = "&Importar"
        Me.cmdImportar.UseVisualStyleBackColor = True
        '
        'cmdValidar
        '
        Me.cmdValidar.Location = New System.Drawing.Point(590, 5)
        Me.cmdValidar.Name = "cmdValidar"
        Me.cmdValidar.Size = New System.Drawing.Size(80, 30)
        Me.cmdValidar.TabIndex = 7
        Me.cmdValidar.Text = "&Validar todo"
        Me.cmdValidar.UseVisualStyleBackColor = True
        '
        'cmdSalir
        '
        Me.cmdSalir.Location = New System.Drawing.Point(674, 5)
        Me.cmdSalir.Name = "cmdSalir"
        Me.cmdSalir.Size = New System.Drawing.Size(80, 30)
        Me.cmdSalir.TabIndex = 8
        Me.cmdSalir.Text = "&Salir"
        Me.cmdSalir.UseVisualStyleBackColor = True
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.cmdCancelar)
        Me.Panel2.Controls.Add(Me.cmdGrabar)
        Me.Panel2.Location = New System.Drawing.Point(494, 652)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(758, 40)
        Me.Panel2.TabIndex = 4
        Me.Panel2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel2.Visible = False
        '
        'cmdGrabar
        '
        Me.cmdGrabar.Location = New System.Drawing.Point(566, 5)
        Me.cmdGrabar.Name = "cmdGrabar"
        Me.cmdGrabar.Size = New System.Drawing.Size(90, 30)
        Me.cmdGrabar.TabIndex = 0
        Me.cmdGrabar.Text = "&Grabar"
        Me.cmdGrabar.UseVisualStyleBackColor = True
        '
        'cmdCancelar
        '
        Me.cmdCancelar.Location = New System.Drawing.Point(662, 5)
        Me.cmdCancelar.Name = "cmdCancelar"
        Me.cmdCancelar.Size = New System.Drawing.Size(90, 30)
        Me.cmdCancelar.TabIndex = 1
        Me.cmdCancelar.Text = "&Cancelar"
        Me.cmdCancelar.UseVisualStyleBackColor = True
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.DefaultExt = "xml"
        Me.OpenFileDialog1.Filter = "XML (*.xml)|*.xml|Todos los archivos (*.*)|*.*"
        '
        'SaveFileDialog1
        '
        Me.SaveFileDialog1.DefaultExt = "xml"
        Me.SaveFileDialog1.Filter = "XML (*.xml)|*.xml|Todos los archivos (*.*)|*.*"
        '
        'frmArchivosConceptos
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1264, 714)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.dg)
        Me.Controls.Add(Me.ProcesoStatusStrip)
        Me.Controls.Add(Me.ToolStrip1)
        Me.KeyPreview = True
        Me.MinimumSize = New System.Drawing.Size(1000, 600)
        Me.Name = "frmArchivosConceptos"
        Me.Text = "Conceptos"
        CType(Me.dg, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.GroupBox17.ResumeLayout(False)
        Me.GroupBox17.PerformLayout()
        Me.GroupBox16.ResumeLayout(False)
        Me.GroupBox16.PerformLayout()
        Me.GroupBox14.ResumeLayout(False)
        Me.GroupBox14.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox18.ResumeLayout(False)
        Me.GroupBox18.PerformLayout()
        Me.GroupBox13.ResumeLayout(False)
        Me.GroupBox13.PerformLayout()
        Me.GroupBox12.ResumeLayout(False)
        Me.GroupBox12.PerformLayout()
        Me.GroupBox11.ResumeLayout(False)
        Me.GroupBox11.PerformLayout()
        Me.GroupBox10.ResumeLayout(False)
        Me.GroupBox10.PerformLayout()
        Me.GroupBox9.ResumeLayout(False)
        Me.GroupBox9.PerformLayout()
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox8.PerformLayout()
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        Me.TabPage6.ResumeLayout(False)
        Me.TabPage6.PerformLayout()
        Me.TabPage5.ResumeLayout(False)
        Me.TabPage5.PerformLayout()
        Me.TabControl11.ResumeLayout(False)
        Me.TabControl11.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.TabPageDepositosJudiciales.ResumeLayout(False)
        Me.TabPageDepositosJudiciales.PerformLayout()
        Me.TabPageDejos.ResumeLayout(False)
        Me.TabPageDejos.PerformLayout()
        Me.TabPage70.ResumeLayout(False)
        Me.TabPage70.PerformLayout()
        Me.TabPage50.ResumeLayout(False)
        Me.TabPage50.PerformLayout()
        Me.TabPageTC.ResumeLayout(False)
        Me.TabPageTC.PerformLayout()
        Me.TabPage20.ResumeLayout(False)
        Me.TabPage20.PerformLayout()
        Me.TabPage10.ResumeLayout(False)
        Me.TabPage10.PerformLayout()
        Me.TabPage00.ResumeLayout(False)
        Me.TabPage00.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.TabControl1.PerformLayout()
        Me.ProcesoStatusStrip.ResumeLayout(False)
        Me.ProcesoStatusStrip.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
