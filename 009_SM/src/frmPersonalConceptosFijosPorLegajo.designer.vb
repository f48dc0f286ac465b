Partial Class frmPersonalConceptosFijosPorLegajo
    Inherits System.Windows.Forms.Form

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle17 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle18 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle19 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle20 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle21 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.cmdCopiarDesde = New System.Windows.Forms.Button()
        Me.cmdBuscarLegajo = New System.Windows.Forms.Button()
        Me.txtNombre = New System.Windows.Forms.Label()
        Me.txtLegajo = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPageVigencia = New System.Windows.Forms.TabPage()
        Me.dgVigencia = New System.Windows.Forms.DataGridView()
        Me.cmdModificarVigencia = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cmdNuevoVigencia = New System.Windows.Forms.Button()
        Me.cmdBorrarVigencia = New System.Windows.Forms.Button()
        Me.TabPageImporte = New System.Windows.Forms.TabPage()
        Me.cmdModificarImporte = New System.Windows.Forms.Button()
        Me.cmdBorrarImporte = New System.Windows.Forms.Button()
        Me.cmdNuevoImporte = New System.Windows.Forms.Button()
        Me.dgImporte = New System.Windows.Forms.DataGridView()
        Me.dgcImporteCodigo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcImporteDescripcion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcImporteImporte = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcImporteComentarios = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TabPagePorcentaje = New System.Windows.Forms.TabPage()
        Me.cmdModificarPorcentaje = New System.Windows.Forms.Button()
        Me.cmdBorrarPorcentaje = New System.Windows.Forms.Button()
        Me.cmdNuevoPorcentaje = New System.Windows.Forms.Button()
        Me.dgPorcentaje = New System.Windows.Forms.DataGridView()
        Me.dgcPorcentajeCodigo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcPorcentajeDescripcion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcPorcentajePorcentaje = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcPorcentajeComentarios = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TabPagePrecio = New System.Windows.Forms.TabPage()
        Me.cmdModificarPrecio = New System.Windows.Forms.Button()
        Me.cmdBorrarPrecio = New System.Windows.Forms.Button()
        Me.cmdNuevoPrecio = New System.Windows.Forms.Button()
        Me.dgPrecio = New System.Windows.Forms.DataGridView()
        Me.dgcPrecioCodigo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcPrecioDescripcion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcPrecioPrecio = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcPrecioComentarios = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column8 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TabPageCantidad = New System.Windows.Forms.TabPage()
        Me.cmdModificarCantidad = New System.Windows.Forms.Button()
        Me.cmdBorrarCantidad = New System.Windows.Forms.Button()
        Me.cmdNuevoCantidad = New System.Windows.Forms.Button()
        Me.dgCantidad = New System.Windows.Forms.DataGridView()
        Me.dgcCantidadCodigo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcCantidadDescripcion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcCantidadCantidad = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcCantidadComentarios = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column9 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column10 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TabPageMonto = New System.Windows.Forms.TabPage()
        Me.cmdModificarMonto = New System.Windows.Forms.Button()
        Me.cmdBorrarMonto = New System.Windows.Forms.Button()
        Me.cmdNuevoMonto = New System.Windows.Forms.Button()
        Me.dgMonto = New System.Windows.Forms.DataGridView()
        Me.dgcMontoCodigo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcMontoDescripcion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcMontoMonto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcMontoComentarios = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column11 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column12 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TabPageIncluir = New System.Windows.Forms.TabPage()
        Me.cmdModificarIncluir = New System.Windows.Forms.Button()
        Me.cmdBorrarIncluir = New System.Windows.Forms.Button()
        Me.cmdNuevoIncluir = New System.Windows.Forms.Button()
        Me.dgIncluir = New System.Windows.Forms.DataGridView()
        Me.dgcIncluirCodigo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcIncluirDescripcion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcIncluirIncluir = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.dgcIncluirComentarios = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column13 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column14 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TabPageValido = New System.Windows.Forms.TabPage()
        Me.cmdModificarValido = New System.Windows.Forms.Button()
        Me.cmdBorrarValido = New System.Windows.Forms.Button()
        Me.cmdNuevoValido = New System.Windows.Forms.Button()
        Me.dgValido = New System.Windows.Forms.DataGridView()
        Me.dgcValidoCodigo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcValidoDescripcion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcValidoValido = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.dgcValidoComentarios = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column15 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column16 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cmdSalir = New System.Windows.Forms.Button()
        Me.dgcVigenciaCodigo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcVigenciaDescripcion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcVigenciaDesde = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcVigenciaHasta = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcVigenciaMensaje = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcVigenciaComentarios = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GroupBox1.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPageVigencia.SuspendLayout()
        CType(Me.dgVigencia, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPageImporte.SuspendLayout()
        CType(Me.dgImporte, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPagePorcentaje.SuspendLayout()
        CType(Me.dgPorcentaje, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPagePrecio.SuspendLayout()
        CType(Me.dgPrecio, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPageCantidad.SuspendLayout()
        CType(Me.dgCantidad, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPageMonto.SuspendLayout()
        CType(Me.dgMonto, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPageIncluir.SuspendLayout()
        CType(Me.dgIncluir, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPageValido.SuspendLayout()
        CType(Me.dgValido, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.cmdCopiarDesde)
        Me.GroupBox1.Controls.Add(Me.cmdBuscarLegajo)
        Me.GroupBox1.Controls.Add(Me.txtNombre)
        Me.GroupBox1.Controls.Add(Me.txtLegajo)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Location = New System.Drawing.Point(13, 13)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(960, 42)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        '
        'cmdCopiarDesde
        '
        Me.cmdCopiarDesde.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdCopiarDesde.Location = New System.Drawing.Point(841, 10)
        Me.cmdCopiarDesde.Name = "cmdCopiarDesde"
        Me.cmdCopiarDesde.Size = New System.Drawing.Size(109, 28)
        Me.cmdCopiarDesde.TabIndex = 2
        Me.cmdCopiarDesde.Text = "&Copiar desde..."
        Me.cmdCopiarDesde.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdCopiarDesde.UseVisualStyleBackColor = True
        '
        'cmdBuscarLegajo
        '
        Me.cmdBuscarLegajo.BackColor = System.Drawing.Color.Transparent
        Me.cmdBuscarLegajo.BackgroundImage = My.Resources.Resources.Buscar
        Me.cmdBuscarLegajo.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdBuscarLegajo.FlatAppearance.BorderSize = 0
        Me.cmdBuscarLegajo.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdBuscarLegajo.ImageKey = "CP 09.ico"
        Me.cmdBuscarLegajo.Location = New System.Drawing.Point(151, 14)
        Me.cmdBuscarLegajo.Name = "cmdBuscarLegajo"
        Me.cmdBuscarLegajo.Size = New System.Drawing.Size(20, 18)
        Me.cmdBuscarLegajo.TabIndex = 56
        Me.cmdBuscarLegajo.TabStop = False
        Me.cmdBuscarLegajo.UseVisualStyleBackColor = False
        '
        'txtNombre
        '
        Me.txtNombre.Location = New System.Drawing.Point(182, 12)
        Me.txtNombre.Name = "txtNombre"
        Me.txtNombre.Size = New System.Drawing.Size(638, 20)
        Me.txtNombre.TabIndex = 2
        '
        'txtLegajo
        '
        Me.txtLegajo.Location = New System.Drawing.Point(75, 12)
        Me.txtLegajo.Name = "txtLegajo"
        Me.txtLegajo.Size = New System.Drawing.Size(70, 20)
        Me.txtLegajo.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(7, 14)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(39, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Legajo"
        '
        'TabControl1
        '
        Me.TabControl1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabControl1.Controls.Add(Me.TabPageVigencia)
        Me.TabControl1.Controls.Add(Me.TabPageImporte)
        Me.TabControl1.Controls.Add(Me.TabPagePorcentaje)
        Me.TabControl1.Controls.Add(Me.TabPagePrecio)
        Me.TabControl1.Controls.Add(Me.TabPageCantidad)
        Me.TabControl1.Controls.Add(Me.TabPageMonto)
        Me.TabControl1.Controls.Add(Me.TabPageIncluir)
        Me.TabControl1.Controls.Add(Me.TabPageValido)
        Me.TabControl1.Location = New System.Drawing.Point(13, 61)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(960, 489)
        Me.TabControl1.TabIndex = 1
        '
        'TabPageVigencia
        '
        Me.TabPageVigencia.Controls.Add(Me.dgVigencia)
        Me.TabPageVigencia.Controls.Add(Me.cmdModificarVigencia)
        Me.TabPageVigencia.Controls.Add(Me.Label2)
        Me.TabPageVigencia.Controls.Add(Me.cmdNuevoVigencia)
        Me.TabPageVigencia.Controls.Add(Me.cmdBorrarVigencia)
        Me.TabPageVigencia.Location = New System.Drawing.Point(4, 22)
        Me.TabPageVigencia.Name = "TabPageVigencia"
        Me.TabPageVigencia.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageVigencia.Size = New System.Drawing.Size(952, 463)
        Me.TabPageVigencia.TabIndex = 0
        Me.TabPageVigencia.Text = "Vigencia"
        Me.TabPageVigencia.UseVisualStyleBackColor = True
        '
        'dgVigencia
        '
        Me.dgVigencia.AllowUserToAddRows = False
        Me.dgVigencia.AllowUserToDeleteRows = False
        Me.dgVigencia.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgVigencia.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgVigencia.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dgcVigenciaCodigo, Me.dgcVigenciaDescripcion, Me.dgcVigenciaDesde, Me.dgcVigenciaHasta, Me.dgcVigenciaMensaje, Me.dgcVigenciaComentarios, Me.Column1, Me.Column2})
        Me.dgVigencia.Location = New System.Drawing.Point(6, 6)
        Me.dgVigencia.MultiSelect = False
        Me.dgVigencia.Name = "dgVigencia"
        Me.dgVigencia.ReadOnly = True
        Me.dgVigencia.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgVigencia.Size = New System.Drawing.Size(828, 451)
        Me.dgVigencia.TabIndex = 0
        '
        'cmdModificarVigencia
        '
        Me.cmdModificarVigencia.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdModificarVigencia.Location = New System.Drawing.Point(847, 41)
        Me.cmdModificarVigencia.Name = "cmdModificarVigencia"
        Me.cmdModificarVigencia.Size = New System.Drawing.Size(99, 28)
        Me.cmdModificarVigencia.TabIndex = 36
        Me.cmdModificarVigencia.Text = "&Modificar..."
        Me.cmdModificarVigencia.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdModificarVigencia.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(7, 15)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(0, 13)
        Me.Label2.TabIndex = 35
        '
        'cmdNuevoVigencia
        '
        Me.cmdNuevoVigencia.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdNuevoVigencia.Location = New System.Drawing.Point(847, 7)
        Me.cmdNuevoVigencia.Name = "cmdNuevoVigencia"
        Me.cmdNuevoVigencia.Size = New System.Drawing.Size(99, 28)
        Me.cmdNuevoVigencia.TabIndex = 33
        Me.cmdNuevoVigencia.Text = "&Nuevo..."
        Me.cmdNuevoVigencia.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdNuevoVigencia.UseVisualStyleBackColor = True
        '
        'cmdBorrarVigencia
        '
        Me.cmdBorrarVigencia.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdBorrarVigencia.Location = New System.Drawing.Point(847, 75)
        Me.cmdBorrarVigencia.Name = "cmdBorrarVigencia"
        Me.cmdBorrarVigencia.Size = New System.Drawing.Size(99, 28)
        Me.cmdBorrarVigencia.TabIndex = 34
        Me.cmdBorrarVigencia.Text = "&Borrar"
        Me.cmdBorrarVigencia.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdBorrarVigencia.UseVisualStyleBackColor = True
        '
        'TabPageImporte
        '
        Me.TabPageImporte.Controls.Add(Me.cmdModificarImporte)
        Me.TabPageImporte.Controls.Add(Me.cmdBorrarImporte)
        Me.TabPageImporte.Controls.Add(Me.cmdNuevoImporte)
        Me.TabPageImporte.Controls.Add(Me.dgImporte)
        Me.TabPageImporte.Location = New System.Drawing.Point(4, 22)
        Me.TabPageImporte.Name = "TabPageImporte"
        Me.TabPageImporte.Size = New System.Drawing.Size(952, 463)
        Me.TabPageImporte.TabIndex = 2
        Me.TabPageImporte.Text = "Importe"
        Me.TabPageImporte.UseVisualStyleBackColor = True
        '
        'cmdModificarImporte
        '
        Me.cmdModificarImporte.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdModificarImporte.Location = New System.Drawing.Point(847, 40)
        Me.cmdModificarImporte.Name = "cmdModificarImporte"
        Me.cmdModificarImporte.Size = New System.Drawing.Size(99, 28)
        Me.cmdModificarImporte.TabIndex = 4
        Me.cmdModificarImporte.Text = "&Modificar..."
        Me.cmdModificarImporte.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdModificarImporte.UseVisualStyleBackColor = True
        '
        'cmdBorrarImporte
        '
        Me.cmdBorrarImporte.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdBorrarImporte.Location = New System.Drawing.Point(847, 74)
        Me.cmdBorrarImporte.Name = "cmdBorrarImporte"
        Me.cmdBorrarImporte.Size = New System.Drawing.Size(99, 28)
        Me.cmdBorrarImporte.TabIndex = 2
        Me.cmdBorrarImporte.Text = "&Borrar"
        Me.cmdBorrarImporte.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdBorrarImporte.UseVisualStyleBackColor = True
        '
        'cmdNuevoImporte
        '
        Me.cmdNuevoImporte.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdNuevoImporte.Location = New System.Drawing.Point(847, 6)
        Me.cmdNuevoImporte.Name = "cmdNuevoImporte"
        Me.cmdNuevoImporte.Size = New System.Drawing.Size(99, 28)
        Me.cmdNuevoImporte.TabIndex = 1
        Me.cmdNuevoImporte.Text = "&Nuevo..."
        Me.cmdNuevoImporte.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdNuevoImporte.UseVisualStyleBackColor = True
        '
        'dgImporte
        '
        Me.dgImporte.AllowUserToAddRows = False
        Me.dgImporte.AllowUserToDeleteRows = False
        Me.dgImporte.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgImporte.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgImporte.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dgcImporteCodigo, Me.dgcImporteDescripcion, Me.dgcImporteImporte, Me.dgcImporteComentarios, Me.Column3, Me.Column4})
        Me.dgImporte.Location = New System.Drawing.Point(6, 6)
        Me.dgImporte.MultiSelect = False
        Me.dgImporte.Name = "dgImporte"
        Me.dgImporte.ReadOnly = True
        Me.dgImporte.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgImporte.Size = New System.Drawing.Size(828, 438)
        Me.dgImporte.TabIndex = 3
        '
        'dgcImporteCodigo
        '
        Me.dgcImporteCodigo.DataPropertyName = "CODIGO"
        Me.dgcImporteCodigo.HeaderText = "CODIGO"
        Me.dgcImporteCodigo.Name = "dgcImporteCodigo"
        Me.dgcImporteCodigo.ReadOnly = True
        '
        'dgcImporteDescripcion
        '
        Me.dgcImporteDescripcion.DataPropertyName = "DESCRIPCION"
        Me.dgcImporteDescripcion.HeaderText = "DESCRIPCION"
        Me.dgcImporteDescripcion.Name = "dgcImporteDescripcion"
        Me.dgcImporteDescripcion.ReadOnly = True
        Me.dgcImporteDescripcion.Width = 250
        '
        'dgcImporteImporte
        '
        Me.dgcImporteImporte.DataPropertyName = "IMPORTE"
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle1.Format = "#,##0.00########"
        DataGridViewCellStyle1.NullValue = Nothing
        Me.dgcImporteImporte.DefaultCellStyle = DataGridViewCellStyle1
        Me.dgcImporteImporte.HeaderText = "IMPORTE"
        Me.dgcImporteImporte.Name = "dgcImporteImporte"
        Me.dgcImporteImporte.ReadOnly = True
        '
        'dgcImporteComentarios
        '
        Me.dgcImporteComentarios.DataPropertyName = "COMENTARIOS"
        Me.dgcImporteComentarios.HeaderText = "COMENTARIOS"
        Me.dgcImporteComentarios.Name = "dgcImporteComentarios"
        Me.dgcImporteComentarios.ReadOnly = True
        Me.dgcImporteComentarios.Width = 450
        '
        'Column3
        '
        Me.Column3.DataPropertyName = "F_ALTA"
        DataGridViewCellStyle2.Format = "d"
        Me.Column3.DefaultCellStyle = DataGridViewCellStyle2
        Me.Column3.HeaderText = "F.ALTA"
        Me.Column3.Name = "Column3"
        Me.Column3.ReadOnly = True
        '
        'Column4
        '
        Me.Column4.DataPropertyName = "F_MODI"
        DataGridViewCellStyle3.Format = "d"
        Me.Column4.DefaultCellStyle = DataGridViewCellStyle3
        Me.Column4.HeaderText = "F.MODI"
        Me.Column4.Name = "Column4"
        Me.Column4.ReadOnly = True
        '
        'TabPagePorcentaje
        '
        Me.TabPagePorcentaje.Controls.Add(Me.cmdModificarPorcentaje)
        Me.TabPagePorcentaje.Controls.Add(Me.cmdBorrarPorcentaje)
        Me.TabPagePorcentaje.Controls.Add(Me.cmdNuevoPorcentaje)
        Me.TabPagePorcentaje.Controls.Add(Me.dgPorcentaje)
        Me.TabPagePorcentaje.Location = New System.Drawing.Point(4, 22)
        Me.TabPagePorcentaje.Name = "TabPagePorcentaje"
        Me.TabPagePorcentaje.Size = New System.Drawing.Size(952, 463)
        Me.TabPagePorcentaje.TabIndex = 3
        Me.TabPagePorcentaje.Text = "Porcentaje"
        Me.TabPagePorcentaje.UseVisualStyleBackColor = True
        '
        'cmdModificarPorcentaje
        '
        Me.cmdModificarPorcentaje.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdModificarPorcentaje.Location = New System.Drawing.Point(847, 40)
        Me.cmdModificarPorcentaje.Name = "cmdModificarPorcentaje"
        Me.cmdModificarPorcentaje.Size = New System.Drawing.Size(99, 28)
        Me.cmdModificarPorcentaje.TabIndex = 5
        Me.cmdModificarPorcentaje.Text = "&Modificar..."
        Me.cmdModificarPorcentaje.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdModificarPorcentaje.UseVisualStyleBackColor = True
        '
        'cmdBorrarPorcentaje
        '
        Me.cmdBorrarPorcentaje.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdBorrarPorcentaje.Location = New System.Drawing.Point(847, 74)
        Me.cmdBorrarPorcentaje.Name = "cmdBorrarPorcentaje"
        Me.cmdBorrarPorcentaje.Size = New System.Drawing.Size(99, 28)
        Me.cmdBorrarPorcentaje.TabIndex = 2
        Me.cmdBorrarPorcentaje.Text = "&Borrar"
        Me.cmdBorrarPorcentaje.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdBorrarPorcentaje.UseVisualStyleBackColor = True
        '
        'cmdNuevoPorcentaje
        '
        Me.cmdNuevoPorcentaje.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdNuevoPorcentaje.Location = New System.Drawing.Point(847, 6)
        Me.cmdNuevoPorcentaje.Name = "cmdNuevoPorcentaje"
        Me.cmdNuevoPorcentaje.Size = New System.Drawing.Size(99, 28)
        Me.cmdNuevoPorcentaje.TabIndex = 1
        Me.cmdNuevoPorcentaje.Text = "&Nuevo..."
        Me.cmdNuevoPorcentaje.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdNuevoPorcentaje.UseVisualStyleBackColor = True
        '
        'dgPorcentaje
        '
        Me.dgPorcentaje.AllowUserToAddRows = False
        Me.dgPorcentaje.AllowUserToDeleteRows = False
        Me.dgPorcentaje.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgPorcentaje.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgPorcentaje.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dgcPorcentajeCodigo, Me.dgcPorcentajeDescripcion, Me.dgcPorcentajePorcentaje, Me.dgcPorcentajeComentarios, Me.Column5, Me.Column6})
        Me.dgPorcentaje.Location = New System.Drawing.Point(6, 6)
        Me.dgPorcentaje.MultiSelect = False
        Me.dgPorcentaje.Name = "dgPorcentaje"
        Me.dgPorcentaje.ReadOnly = True
        Me.dgPorcentaje.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgPorcentaje.Size = New System.Drawing.Size(828, 438)
        Me.dgPorcentaje.TabIndex = 0
        '
        'dgcPorcentajeCodigo
        '
        Me.dgcPorcentajeCodigo.DataPropertyName = "CODIGO"
        Me.dgcPorcentajeCodigo.HeaderText = "CODIGO"
        Me.dgcPorcentajeCodigo.Name = "dgcPorcentajeCodigo"
        Me.dgcPorcentajeCodigo.ReadOnly = True
        '
        'dgcPorcentajeDescripcion
        '
        Me.dgcPorcentajeDescripcion.DataPropertyName = "DESCRIPCION"
        Me.dgcPorcentajeDescripcion.HeaderText = "DESCRIPCION"
        Me.dgcPorcentajeDescripcion.Name = "dgcPorcentajeDescripcion"
        Me.dgcPorcentajeDescripcion.ReadOnly = True
        Me.dgcPorcentajeDescripcion.Width = 250
        '
        'dgcPorcentajePorcentaje
        '
        Me.dgcPorcentajePorcentaje.DataPropertyName = "PORCENTAJE"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle4.Format = "#,##0.00########"
        Me.dgcPorcentajePorcentaje.DefaultCellStyle = DataGridViewCellStyle4
        Me.dgcPorcentajePorcentaje.HeaderText = "PORCENTAJE"
        Me.dgcPorcentajePorcentaje.Name = "dgcPorcentajePorcentaje"
        Me.dgcPorcentajePorcentaje.ReadOnly = True
        '
        'dgcPorcentajeComentarios
        '
        Me.dgcPorcentajeComentarios.DataPropertyName = "COMENTARIOS"
        Me.dgcPorcentajeComentarios.HeaderText = "COMENTARIOS"
        Me.dgcPorcentajeComentarios.Name = "dgcPorcentajeComentarios"
        Me.dgcPorcentajeComentarios.ReadOnly = True
        Me.dgcPorcentajeComentarios.Width = 450
        '
        'Column5
        '
        Me.Column5.DataPropertyName = "F_ALTA"
        DataGridViewCellStyle5.Format = "d"
        Me.Column5.DefaultCellStyle = DataGridViewCellStyle5
        Me.Column5.HeaderText = "F.ALTA"
        Me.Column5.Name = "Column5"
        Me.Column5.ReadOnly = True
        '
        'Column6
        '
        Me.Column6.DataPropertyName = "F_MODI"
        DataGridViewCellStyle6.Format = "d"
        Me.Column6.DefaultCellStyle = DataGridViewCellStyle6
        Me.Column6.HeaderText = "F.MODI"
        Me.Column6.Name = "Column6"
        Me.Column6.ReadOnly = True
        '
        'TabPagePrecio
        '
        Me.TabPagePrecio.Controls.Add(Me.cmdModificarPrecio)
        Me.TabPagePrecio.Controls.Add(Me.cmdBorrarPrecio)
        Me.TabPagePrecio.Controls.Add(Me.cmdNuevoPrecio)
        Me.TabPagePrecio.Controls.Add(Me.dgPrecio)
        Me.TabPagePrecio.Location = New System.Drawing.Point(4, 22)
        Me.TabPagePrecio.Name = "TabPagePrecio"
        Me.TabPagePrecio.Size = New System.Drawing.Size(952, 463)
        Me.TabPagePrecio.TabIndex = 4
        Me.TabPagePrecio.Text = "Precio"
        Me.TabPagePrecio.UseVisualStyleBackColor = True
        '
        'cmdModificarPrecio
        '
        Me.cmdModificarPrecio.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdModificarPrecio.Location = New System.Drawing.Point(847, 40)
        Me.cmdModificarPrecio.Name = "cmdModificarPrecio"
        Me.cmdModificarPrecio.Size = New System.Drawing.Size(99, 28)
        Me.cmdModificarPrecio.TabIndex = 6
        Me.cmdModificarPrecio.Text = "&Modificar..."
        Me.cmdModificarPrecio.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdModificarPrecio.UseVisualStyleBackColor = True
        '
        'cmdBorrarPrecio
        '
        Me.cmdBorrarPrecio.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdBorrarPrecio.Location = New System.Drawing.Point(847, 74)
        Me.cmdBorrarPrecio.Name = "cmdBorrarPrecio"
        Me.cmdBorrarPrecio.Size = New System.Drawing.Size(99, 28)
        Me.cmdBorrarPrecio.TabIndex = 2
        Me.cmdBorrarPrecio.Text = "&Borrar"
        Me.cmdBorrarPrecio.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdBorrarPrecio.UseVisualStyleBackColor = True
        '
        'cmdNuevoPrecio
        '
        Me.cmdNuevoPrecio.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdNuevoPrecio.Location = New System.Drawing.Point(847, 6)
        Me.cmdNuevoPrecio.Name = "cmdNuevoPrecio"
        Me.cmdNuevoPrecio.Size = New System.Drawing.Size(99, 28)
        Me.cmdNuevoPrecio.TabIndex = 1
        Me.cmdNuevoPrecio.Text = "&Nuevo..."
        Me.cmdNuevoPrecio.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdNuevoPrecio.UseVisualStyleBackColor = True
        '
        'dgPrecio
        '
        Me.dgPrecio.AllowUserToAddRows = False
        Me.dgPrecio.AllowUserToDeleteRows = False
        Me.dgPrecio.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgPrecio.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgPrecio.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dgcPrecioCodigo, Me.dgcPrecioDescripcion, Me.dgcPrecioPrecio, Me.dgcPrecioComentarios, Me.Column7, Me.Column8})
        Me.dgPrecio.Location = New System.Drawing.Point(6, 6)
        Me.dgPrecio.MultiSelect = False
        Me.dgPrecio.Name = "dgPrecio"
        Me.dgPrecio.ReadOnly = True
        Me.dgPrecio.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgPrecio.Size = New System.Drawing.Size(828, 438)
        Me.dgPrecio.TabIndex = 0
        '
        'dgcPrecioCodigo
        '
        Me.dgcPrecioCodigo.DataPropertyName = "CODIGO"
        Me.dgcPrecioCodigo.HeaderText = "CODIGO"
        Me.dgcPrecioCodigo.Name = "dgcPrecioCodigo"
        Me.dgcPrecioCodigo.ReadOnly = True
        '
        'dgcPrecioDescripcion
        '
        Me.dgcPrecioDescripcion.DataPropertyName = "DESCRIPCION"
        Me.dgcPrecioDescripcion.HeaderText = "DESCRIPCION"
        Me.dgcPrecioDescripcion.Name = "dgcPrecioDescripcion"
        Me.dgcPrecioDescripcion.ReadOnly = True
        Me.dgcPrecioDescripcion.Width = 250
        '
        'dgcPrecioPrecio
        '
        Me.dgcPrecioPrecio.DataPropertyName = "PRECIO"
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle7.Format = "#,##0.00########"
        Me.dgcPrecioPrecio.DefaultCellStyle = DataGridViewCellStyle7
        Me.dgcPrecioPrecio.HeaderText = "PRECIO"
        Me.dgcPrecioPrecio.Name = "dgcPrecioPrecio"
        Me.dgcPrecioPrecio.ReadOnly = True
        '
        'dgcPrecioComentarios
        '
        Me.dgcPrecioComentarios.DataPropertyName = "COMENTARIOS"
        Me.dgcPrecioComentarios.HeaderText = "COMENTARIOS"
        Me.dgcPrecioComentarios.Name = "dgcPrecioComentarios"
        Me.dgcPrecioComentarios.ReadOnly = True
        Me.dgcPrecioComentarios.Width = 450
        '
        'Column7
        '
        Me.Column7.DataPropertyName = "F_ALTA"
        DataGridViewCellStyle8.Format = "d"
        Me.Column7.DefaultCellStyle = DataGridViewCellStyle8
        Me.Column7.HeaderText = "F.ALTA"
        Me.Column7.Name = "Column7"
        Me.Column7.ReadOnly = True
        '
        'Column8
        '
        Me.Column8.DataPropertyName = "F_MODI"
        DataGridViewCellStyle11.Format = "d"
        Me.Column8.DefaultCellStyle = DataGridViewCellStyle11
        Me.Column8.HeaderText = "F.MODI"
        Me.Column8.Name = "Column8"
        Me.Column8.ReadOnly = True
        '
        'TabPageCantidad
        '
        Me.TabPageCantidad.Controls.Add(Me.cmdModificarCantidad)
        Me.TabPageCantidad.Controls.Add(Me.cmdBorrarCantidad)
        Me.TabPageCantidad.Controls.Add(Me.cmdNuevoCantidad)
        Me.TabPageCantidad.Controls.Add(Me.dgCantidad)
        Me.TabPageCantidad.Location = New System.Drawing.Point(4, 22)
        Me.TabPageCantidad.Name = "TabPageCantidad"
        Me.TabPageCantidad.Size = New System.Drawing.Size(952, 463)
        Me.TabPageCantidad.TabIndex = 5
        Me.TabPageCantidad.Text = "Cantidad"
        Me.TabPageCantidad.UseVisualStyleBackColor = True
        '
        'cmdModificarCantidad
        '
        Me.cmdModificarCantidad.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdModificarCantidad.Location = New System.Drawing.Point(847, 40)
        Me.cmdModificarCantidad.Name = "cmdModificarCantidad"
        Me.cmdModificarCantidad.Size = New System.Drawing.Size(99, 28)
        Me.cmdModificarCantidad.TabIndex = 7
        Me.cmdModificarCantidad.Text = "&Modificar..."
        Me.cmdModificarCantidad.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdModificarCantidad.UseVisualStyleBackColor = True
        '
        'cmdBorrarCantidad
        '
        Me.cmdBorrarCantidad.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdBorrarCantidad.Location = New System.Drawing.Point(847, 74)
        Me.cmdBorrarCantidad.Name = "cmdBorrarCantidad"
        Me.cmdBorrarCantidad.Size = New System.Drawing.Size(99, 28)
        Me.cmdBorrarCantidad.TabIndex = 2
        Me.cmdBorrarCantidad.Text = "&Borrar"
        Me.cmdBorrarCantidad.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdBorrarCantidad.UseVisualStyleBackColor = True
        '
        'cmdNuevoCantidad
        '
        Me.cmdNuevoCantidad.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdNuevoCantidad.Location = New System.Drawing.Point(847, 6)
        Me.cmdNuevoCantidad.Name = "cmdNuevoCantidad"
        Me.cmdNuevoCantidad.Size = New System.Drawing.Size(99, 28)
        Me.cmdNuevoCantidad.TabIndex = 1
        Me.cmdNuevoCantidad.Text = "&Nuevo..."
        Me.cmdNuevoCantidad.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdNuevoCantidad.UseVisualStyleBackColor = True
        '
        'dgCantidad
        '
        Me.dgCantidad.AllowUserToAddRows = False
        Me.dgCantidad.AllowUserToDeleteRows = False
        Me.dgCantidad.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgCantidad.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgCantidad.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dgcCantidadCodigo, Me.dgcCantidadDescripcion, Me.dgcCantidadCantidad, Me.dgcCantidadComentarios, Me.Column9, Me.Column10})
        Me.dgCantidad.Location = New System.Drawing.Point(6, 6)
        Me.dgCantidad.MultiSelect = False
        Me.dgCantidad.Name = "dgCantidad"
        Me.dgCantidad.ReadOnly = True
        Me.dgCantidad.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgCantidad.Size = New System.Drawing.Size(828, 438)
        Me.dgCantidad.TabIndex = 0
        '
        'dgcCantidadCodigo
        '
        Me.dgcCantidadCodigo.DataPropertyName = "CODIGO"
        Me.dgcCantidadCodigo.HeaderText = "CODIGO"
        Me.dgcCantidadCodigo.Name = "dgcCantidadCodigo"
        Me.dgcCantidadCodigo.ReadOnly = True
        '
        'dgcCantidadDescripcion
        '
        Me.dgcCantidadDescripcion.DataPropertyName = "DESCRIPCION"
        Me.dgcCantidadDescripcion.HeaderText = "DESCRIPCION"
        Me.dgcCantidadDescripcion.Name = "dgcCantidadDescripcion"
        Me.dgcCantidadDescripcion.ReadOnly = True
        Me.dgcCantidadDescripcion.Width = 250
        '
        'dgcCantidadCantidad
        '
        Me.dgcCantidadCantidad.DataPropertyName = "CANTIDAD"
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle12.Format = "#,##0.00########"
        Me.dgcCantidadCantidad.DefaultCellStyle = DataGridViewCellStyle12
        Me.dgcCantidadCantidad.HeaderText = "CANTIDAD"
        Me.dgcCantidadCantidad.Name = "dgcCantidadCantidad"
        Me.dgcCantidadCantidad.ReadOnly = True
        '
        'dgcCantidadComentarios
        '
        Me.dgcCantidadComentarios.DataPropertyName = "COMENTARIOS"
        Me.dgcCantidadComentarios.HeaderText = "COMENTARIOS"
        Me.dgcCantidadComentarios.Name = "dgcCantidadComentarios"
        Me.dgcCantidadComentarios.ReadOnly = True
        Me.dgcCantidadComentarios.Width = 450
        '
        'Column9
        '
        Me.Column9.DataPropertyName = "F_ALTA"
        DataGridViewCellStyle13.Format = "d"
        Me.Column9.DefaultCellStyle = DataGridViewCellStyle13
        Me.Column9.HeaderText = "F.ALTA"
        Me.Column9.Name = "Column9"
        Me.Column9.ReadOnly = True
        '
        'Column10
        '
        Me.Column10.DataPropertyName = "F_MODI"
        DataGridViewCellStyle14.Format = "d"
        Me.Column10.DefaultCellStyle = DataGridViewCellStyle14
        Me.Column10.HeaderText = "F.MODI"
        Me.Column10.Name = "Column10"
        Me.Column10.ReadOnly = True
        '
        'TabPageMonto
        '
        Me.TabPageMonto.Controls.Add(Me.cmdModificarMonto)
        Me.TabPageMonto.Controls.Add(Me.cmdBorrarMonto)
        Me.TabPageMonto.Controls.Add(Me.cmdNuevoMonto)
        Me.TabPageMonto.Controls.Add(Me.dgMonto)
        Me.TabPageMonto.Location = New System.Drawing.Point(4, 22)
        Me.TabPageMonto.Name = "TabPageMonto"
        Me.TabPageMonto.Size = New System.Drawing.Size(952, 463)
        Me.TabPageMonto.TabIndex = 6
        Me.TabPageMonto.Text = "Monto"
        Me.TabPageMonto.UseVisualStyleBackColor = True
        '
        'cmdModificarMonto
        '
        Me.cmdModificarMonto.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdModificarMonto.Location = New System.Drawing.Point(847, 40)
        Me.cmdModificarMonto.Name = "cmdModificarMonto"
        Me.cmdModificarMonto.Size = New System.Drawing.Size(99, 28)
        Me.cmdModificarMonto.TabIndex = 8
        Me.cmdModificarMonto.Text = "&Modificar..."
        Me.cmdModificarMonto.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdModificarMonto.UseVisualStyleBackColor = True
        '
        'cmdBorrarMonto
        '
        Me.cmdBorrarMonto.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdBorrarMonto.Location = New System.Drawing.Point(847, 74)
        Me.cmdBorrarMonto.Name = "cmdBorrarMonto"
        Me.cmdBorrarMonto.Size = New System.Drawing.Size(99, 28)
        Me.cmdBorrarMonto.TabIndex = 2
        Me.cmdBorrarMonto.Text = "&Borrar"
        Me.cmdBorrarMonto.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdBorrarMonto.UseVisualStyleBackColor = True
        '
        'cmdNuevoMonto
        '
        Me.cmdNuevoMonto.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdNuevoMonto.Location = New System.Drawing.Point(847, 6)
        Me.cmdNuevoMonto.Name = "cmdNuevoMonto"
        Me.cmdNuevoMonto.Size = New System.Drawing.Size(99, 28)
        Me.cmdNuevoMonto.TabIndex = 1
        Me.cmdNuevoMonto.Text = "&Nuevo..."
        Me.cmdNuevoMonto.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdNuevoMonto.UseVisualStyleBackColor = True
        '
        'dgMonto
        '
        Me.dgMonto.AllowUserToAddRows = False
        Me.dgMonto.AllowUserToDeleteRows = False
        Me.dgMonto.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgMonto.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgMonto.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dgcMontoCodigo, Me.dgcMontoDescripcion, Me.dgcMontoMonto, Me.dgcMontoComentarios, Me.Column11, Me.Column12})
        Me.dgMonto.Location = New System.Drawing.Point(6, 6)
        Me.dgMonto.MultiSelect = False
        Me.dgMonto.Name = "dgMonto"
        Me.dgMonto.ReadOnly = True
        Me.dgMonto.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgMonto.Size = New System.Drawing.Size(828, 438)
        Me.dgMonto.TabIndex = 0
        '
        'dgcMontoCodigo
        '
        Me.dgcMontoCodigo.DataPropertyName = "CODIGO"
        Me.dgcMontoCodigo.HeaderText = "CODIGO"
        Me.dgcMontoCodigo.Name = "dgcMontoCodigo"
        Me.dgcMontoCodigo.ReadOnly = True
        '
        'dgcMontoDescripcion
        '
        Me.dgcMontoDescripcion.DataPropertyName = "DESCRIPCION"
        Me.dgcMontoDescripcion.HeaderText = "DESCRIPCION"
        Me.dgcMontoDescripcion.Name = "dgcMontoDescripcion"
        Me.dgcMontoDescripcion.ReadOnly = True
        Me.dgcMontoDescripcion.Width = 250
        '
        'dgcMontoMonto
        '
        Me.dgcMontoMonto.DataPropertyName = "MONTO"
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle15.Format = "#,##0.00########"
        Me.dgcMontoMonto.DefaultCellStyle = DataGridViewCellStyle15
        Me.dgcMontoMonto.HeaderText = "MONTO"
        Me.dgcMontoMonto.Name = "dgcMontoMonto"
        Me.dgcMontoMonto.ReadOnly = True
        '
        'dgcMontoComentarios
        '
        Me.dgcMontoComentarios.DataPropertyName = "COMENTARIOS"
        Me.dgcMontoComentarios.HeaderText = "COMENTARIOS"
        Me.dgcMontoComentarios.Name = "dgcMontoComentarios"
        Me.dgcMontoComentarios.ReadOnly = True
        Me.dgcMontoComentarios.Width = 450
        '
        'Column11
        '
        Me.Column11.DataPropertyName = "F_ALTA"
        DataGridViewCellStyle16.Format = "d"
        Me.Column11.DefaultCellStyle = DataGridViewCellStyle16
        Me.Column11.HeaderText = "F.ALTA"
        Me.Column11.Name = "Column11"
        Me.Column11.ReadOnly = True
        '
        'Column12
        '
        Me.Column12.DataPropertyName = "F_MODI"
        DataGridViewCellStyle17.Format = "d"
        Me.Column12.DefaultCellStyle = DataGridViewCellStyle17
        Me.Column12.HeaderText = "F.MODI"
        Me.Column12.Name = "Column12"
        Me.Column12.ReadOnly = True
        '
        'TabPageIncluir
        '
        Me.TabPageIncluir.Controls.Add(Me.cmdModificarIncluir)
        Me.TabPageIncluir.Controls.Add(Me.cmdBorrarIncluir)
        Me.TabPageIncluir.Controls.Add(Me.cmdNuevoIncluir)
        Me.TabPageIncluir.Controls.Add(Me.dgIncluir)
        Me.TabPageIncluir.Location = New System.Drawing.Point(4, 22)
        Me.TabPageIncluir.Name = "TabPageIncluir"
        Me.TabPageIncluir.Size = New System.Drawing.Size(952, 463)
        Me.TabPageIncluir.TabIndex = 7
        Me.TabPageIncluir.Text = "Incluir"
        Me.TabPageIncluir.UseVisualStyleBackColor = True
        '
        'cmdModificarIncluir
        '
        Me.cmdModificarIncluir.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdModificarIncluir.Location = New System.Drawing.Point(847, 40)
        Me.cmdModificarIncluir.Name = "cmdModificarIncluir"
        Me.cmdModificarIncluir.Size = New System.Drawing.Size(99, 28)
        Me.cmdModificarIncluir.TabIndex = 9
        Me.cmdModificarIncluir.Text = "&Modificar..."
        Me.cmdModificarIncluir.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdModificarIncluir.UseVisualStyleBackColor = True
        '
        'cmdBorrarIncluir
        '
        Me.cmdBorrarIncluir.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdBorrarIncluir.Location = New System.Drawing.Point(847, 74)
        Me.cmdBorrarIncluir.Name = "cmdBorrarIncluir"
        Me.cmdBorrarIncluir.Size = New System.Drawing.Size(99, 28)
        Me.cmdBorrarIncluir.TabIndex = 2
        Me.cmdBorrarIncluir.Text = "&Borrar"
        Me.cmdBorrarIncluir.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdBorrarIncluir.UseVisualStyleBackColor = True
        '
        'cmdNuevoIncluir
        '
        Me.cmdNuevoIncluir.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdNuevoIncluir.Location = New System.Drawing.Point(847, 6)
        Me.cmdNuevoIncluir.Name = "cmdNuevoIncluir"
        Me.cmdNuevoIncluir.Size = New System.Drawing.Size(99, 28)
        Me.cmdNuevoIncluir.TabIndex = 1
        Me.cmdNuevoIncluir.Text = "&Nuevo..."
        Me.cmdNuevoIncluir.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdNuevoIncluir.UseVisualStyleBackColor = True
        '
        'dgIncluir
        '
        Me.dgIncluir.AllowUserToAddRows = False
        Me.dgIncluir.AllowUserToDeleteRows = False
        Me.dgIncluir.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgIncluir.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgIncluir.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dgcIncluirCodigo, Me.dgcIncluirDescripcion, Me.dgcIncluirIncluir, Me.dgcIncluirComentarios, Me.Column13, Me.Column14})
        Me.dgIncluir.Location = New System.Drawing.Point(4, 6)
        Me.dgIncluir.MultiSelect = False
        Me.dgIncluir.Name = "dgIncluir"
        Me.dgIncluir.ReadOnly = True
        Me.dgIncluir.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgIncluir.Size = New System.Drawing.Size(828, 438)
        Me.dgIncluir.TabIndex = 0
        '
        'dgcIncluirCodigo
        '
        Me.dgcIncluirCodigo.DataPropertyName = "CODIGO"
        Me.dgcIncluirCodigo.HeaderText = "CODIGO"
        Me.dgcIncluirCodigo.Name = "dgcIncluirCodigo"
        Me.dgcIncluirCodigo.ReadOnly = True
        '
        'dgcIncluirDescripcion
        '
        Me.dgcIncluirDescripcion.DataPropertyName = "DESCRIPCION"
        Me.dgcIncluirDescripcion.HeaderText = "DESCRIPCION"
        Me.dgcIncluirDescripcion.Name = "dgcIncluirDescripcion"
        Me.dgcIncluirDescripcion.ReadOnly = True
        Me.dgcIncluirDescripcion.Width = 250
        '
        'dgcIncluirIncluir
        '
        Me.dgcIncluirIncluir.DataPropertyName = "INCLUIR"
        Me.dgcIncluirIncluir.HeaderText = "INCLUIR"
        Me.dgcIncluirIncluir.Name = "dgcIncluirIncluir"
        Me.dgcIncluirIncluir.ReadOnly = True
        Me.dgcIncluirIncluir.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgcIncluirIncluir.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'dgcIncluirComentarios
        '
        Me.dgcIncluirComentarios.DataPropertyName = "COMENTARIOS"
        Me.dgcIncluirComentarios.HeaderText = "COMENTARIOS"
        Me.dgcIncluirComentarios.Name = "dgcIncluirComentarios"
        Me.dgcIncluirComentarios.ReadOnly = True
        Me.dgcIncluirComentarios.Width = 450
        '
        'Column13
        '
        Me.Column13.DataPropertyName = "F_ALTA"
        DataGridViewCellStyle18.Format = "d"
        Me.Column13.DefaultCellStyle = DataGridViewCellStyle18
        Me.Column13.HeaderText = "F.ALTA"
        Me.Column13.Name = "Column13"
        Me.Column13.ReadOnly = True
        '
        'Column14
        '
        Me.Column14.DataPropertyName = "F_MODI"
        DataGridViewCellStyle9.Format = "d"
        Me.Column14.DefaultCellStyle = DataGridViewCellStyle9
        Me.Column14.HeaderText = "F.MODI"
        Me.Column14.Name = "Column14"
        Me.Column14.ReadOnly = True
        '
        'TabPageValido
        '
        Me.TabPageValido.Controls.Add(Me.cmdModificarValido)
        Me.TabPageValido.Controls.Add(Me.cmdBorrarValido)
        Me.TabPageValido.Controls.Add(Me.cmdNuevoValido)
        Me.TabPageValido.Controls.Add(Me.dgValido)
        Me.TabPageValido.Location = New System.Drawing.Point(4, 22)
        Me.TabPageValido.Name = "TabPageValido"
        Me.TabPageValido.Size = New System.Drawing.Size(952, 463)
        Me.TabPageValido.TabIndex = 8
        Me.TabPageValido.Text = "Válido"
        Me.TabPageValido.UseVisualStyleBackColor = True
        '
        'cmdModificarValido
        '
        Me.cmdModificarValido.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdModificarValido.Location = New System.Drawing.Point(848, 42)
        Me.cmdModificarValido.Name = "cmdModificarValido"
        Me.cmdModificarValido.Size = New System.Drawing.Size(99, 28)
        Me.cmdModificarValido.TabIndex = 13
        Me.cmdModificarValido.Text = "&Modificar..."
        Me.cmdModificarValido.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdModificarValido.UseVisualStyleBackColor = True
        '
        'cmdBorrarValido
        '
        Me.cmdBorrarValido.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdBorrarValido.Location = New System.Drawing.Point(848, 76)
        Me.cmdBorrarValido.Name = "cmdBorrarValido"
        Me.cmdBorrarValido.Size = New System.Drawing.Size(99, 28)
        Me.cmdBorrarValido.TabIndex = 12
        Me.cmdBorrarValido.Text = "&Borrar"
        Me.cmdBorrarValido.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdBorrarValido.UseVisualStyleBackColor = True
        '
        'cmdNuevoValido
        '
        Me.cmdNuevoValido.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdNuevoValido.Location = New System.Drawing.Point(848, 8)
        Me.cmdNuevoValido.Name = "cmdNuevoValido"
        Me.cmdNuevoValido.Size = New System.Drawing.Size(99, 28)
        Me.cmdNuevoValido.TabIndex = 11
        Me.cmdNuevoValido.Text = "&Nuevo..."
        Me.cmdNuevoValido.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdNuevoValido.UseVisualStyleBackColor = True
        '
        'dgValido
        '
        Me.dgValido.AllowUserToAddRows = False
        Me.dgValido.AllowUserToDeleteRows = False
        Me.dgValido.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgValido.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgValido.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dgcValidoCodigo, Me.dgcValidoDescripcion, Me.dgcValidoValido, Me.dgcValidoComentarios, Me.Column15, Me.Column16})
        Me.dgValido.Location = New System.Drawing.Point(5, 8)
        Me.dgValido.MultiSelect = False
        Me.dgValido.Name = "dgValido"
        Me.dgValido.ReadOnly = True
        Me.dgValido.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgValido.Size = New System.Drawing.Size(828, 438)
        Me.dgValido.TabIndex = 10
        '
        'dgcValidoCodigo
        '
        Me.dgcValidoCodigo.DataPropertyName = "CODIGO"
        Me.dgcValidoCodigo.HeaderText = "CODIGO"
        Me.dgcValidoCodigo.Name = "dgcValidoCodigo"
        Me.dgcValidoCodigo.ReadOnly = True
        '
        'dgcValidoDescripcion
        '
        Me.dgcValidoDescripcion.DataPropertyName = "DESCRIPCION"
        Me.dgcValidoDescripcion.HeaderText = "DESCRIPCION"
        Me.dgcValidoDescripcion.Name = "dgcValidoDescripcion"
        Me.dgcValidoDescripcion.ReadOnly = True
        Me.dgcValidoDescripcion.Width = 250
        '
        'dgcValidoValido
        '
        Me.dgcValidoValido.DataPropertyName = "VALIDO"
        Me.dgcValidoValido.HeaderText = "VALIDO"
        Me.dgcValidoValido.Name = "dgcValidoValido"
        Me.dgcValidoValido.ReadOnly = True
        Me.dgcValidoValido.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgcValidoValido.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'dgcValidoComentarios
        '
        Me.dgcValidoComentarios.DataPropertyName = "COMENTARIOS"
        Me.dgcValidoComentarios.HeaderText = "COMENTARIOS"
        Me.dgcValidoComentarios.Name = "dgcValidoComentarios"
        Me.dgcValidoComentarios.ReadOnly = True
        Me.dgcValidoComentarios.Width = 450
        '
        'Column15
        '
        Me.Column15.DataPropertyName = "F_ALTA"
        DataGridViewCellStyle19.Format = "d"
        Me.Column15.DefaultCellStyle = DataGridViewCellStyle19
        Me.Column15.HeaderText = "F.ALTA"
        Me.Column15.Name = "Column15"
        Me.Column15.ReadOnly = True
        '
        'Column16
        '
        Me.Column16.DataPropertyName = "F_MODI"
        DataGridViewCellStyle20.Format = "d"
        Me.Column16.DefaultCellStyle = DataGridViewCellStyle20
        Me.Column16.HeaderText = "F.MODI"
        Me.Column16.Name = "Column16"
        Me.Column16.ReadOnly = True
        '
        'cmdSalir
        '
        Me.cmdSalir.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdSalir.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdSalir.Location = New System.Drawing.Point(858, 511)
        Me.cmdSalir.Name = "cmdSalir"
        Me.cmdSalir.Size = New System.Drawing.Size(109, 28)
        Me.cmdSalir.TabIndex = 3
        Me.cmdSalir.Text = "&Salir"
        Me.cmdSalir.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdSalir.UseVisualStyleBackColor = True
        '
        'dgcVigenciaCodigo
        '
        Me.dgcVigenciaCodigo.DataPropertyName = "CODIGO"
        Me.dgcVigenciaCodigo.HeaderText = "CODIGO"
        Me.dgcVigenciaCodigo.Name = "dgcVigenciaCodigo"
        Me.dgcVigenciaCodigo.ReadOnly = True
        '
        'dgcVigenciaDescripcion
        '
        Me.dgcVigenciaDescripcion.DataPropertyName = "DESCRIPCION"
        Me.dgcVigenciaDescripcion.HeaderText = "DESCRIPCION"
        Me.dgcVigenciaDescripcion.Name = "dgcVigenciaDescripcion"
        Me.dgcVigenciaDescripcion.ReadOnly = True
        Me.dgcVigenciaDescripcion.Width = 250
        '
        'dgcVigenciaDesde
        '
        Me.dgcVigenciaDesde.DataPropertyName = "DESDE"
        Me.dgcVigenciaDesde.HeaderText = "DESDE"
        Me.dgcVigenciaDesde.Name = "dgcVigenciaDesde"
        Me.dgcVigenciaDesde.ReadOnly = True
        '
        'dgcVigenciaHasta
        '
        Me.dgcVigenciaHasta.DataPropertyName = "HASTA"
        Me.dgcVigenciaHasta.HeaderText = "HASTA"
        Me.dgcVigenciaHasta.Name = "dgcVigenciaHasta"
        Me.dgcVigenciaHasta.ReadOnly = True
        '
        'dgcVigenciaMensaje
        '
        Me.dgcVigenciaMensaje.DataPropertyName = "MENSAJE"
        Me.dgcVigenciaMensaje.HeaderText = "MENSAJE"
        Me.dgcVigenciaMensaje.Name = "dgcVigenciaMensaje"
        Me.dgcVigenciaMensaje.ReadOnly = True
        Me.dgcVigenciaMensaje.Width = 300
        '
        'dgcVigenciaComentarios
        '
        Me.dgcVigenciaComentarios.DataPropertyName = "COMENTARIOS"
        Me.dgcVigenciaComentarios.HeaderText = "COMENTARIOS"
        Me.dgcVigenciaComentarios.Name = "dgcVigenciaComentarios"
        Me.dgcVigenciaComentarios.ReadOnly = True
        Me.dgcVigenciaComentarios.Width = 350
        '
        'Column1
        '
        Me.Column1.DataPropertyName = "F_ALTA"
        DataGridViewCellStyle10.Format = "d"
        Me.Column1.DefaultCellStyle = DataGridViewCellStyle10
        Me.Column1.HeaderText = "F.ALTA"
        Me.Column1.Name = "Column1"
        Me.Column1.ReadOnly = True
        '
        'Column2
        '
        Me.Column2.DataPropertyName = "F_MODI"
        DataGridViewCellStyle21.Format = "d"
        Me.Column2.DefaultCellStyle = DataGridViewCellStyle21
        Me.Column2.HeaderText = "F.MODI"
        Me.Column2.Name = "Column2"
        Me.Column2.ReadOnly = True
        '
        'frmPersonalConceptosFijosPorLegajo
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmdSalir
        Me.ClientSize = New System.Drawing.Size(984, 562)
        Me.Controls.Add(Me.cmdSalir)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.GroupBox1)
        Me.Name = "frmPersonalConceptosFijosPorLegajo"
        Me.Text = "Conceptos Fijos por Legajo"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPageVigencia.ResumeLayout(False)
        Me.TabPageVigencia.PerformLayout()
        CType(Me.dgVigencia, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPageImporte.ResumeLayout(False)
        CType(Me.dgImporte, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPagePorcentaje.ResumeLayout(False)
        CType(Me.dgPorcentaje, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPagePrecio.ResumeLayout(False)
        CType(Me.dgPrecio, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPageCantidad.ResumeLayout(False)
        CType(Me.dgCantidad, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPageMonto.ResumeLayout(False)
        CType(Me.dgMonto, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPageIncluir.ResumeLayout(False)
        CType(Me.dgIncluir, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPageValido.ResumeLayout(False)
        CType(Me.dgValido, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
