Partial Class frmLegajosConceptosMensualesPorLegajo
    Inherits System.Windows.Forms.Form

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Puede modificarse usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.cmdBuscarConcepto = New System.Windows.Forms.Button()
        Me.txtDescripcion = New System.Windows.Forms.Label()
        Me.txtCodigo = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPageActivo = New System.Windows.Forms.TabPage()
        Me.txtActivo_cantidad = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cmdImprimirActivo = New System.Windows.Forms.Button()
        Me.cmdModificarActivo = New System.Windows.Forms.Button()
        Me.cmdBorrarActivo = New System.Windows.Forms.Button()
        Me.cmdNuevoActivo = New System.Windows.Forms.Button()
        Me.dgActivo = New System.Windows.Forms.DataGridView()
        Me.TabPageImporte = New System.Windows.Forms.TabPage()
        Me.txtImporte_cantidad = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.txtImporte_total = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.cmdImprimirImporte = New System.Windows.Forms.Button()
        Me.cmdModificarImporte = New System.Windows.Forms.Button()
        Me.dgImporte = New System.Windows.Forms.DataGridView()
        Me.dgcImportePeriodo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcImporteDescripcion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcImporteImporte = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcImporteComentarios = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cmdBorrarImporte = New System.Windows.Forms.Button()
        Me.cmdNuevoImporte = New System.Windows.Forms.Button()
        Me.TabPagePorcentaje = New System.Windows.Forms.TabPage()
        Me.txtPorcentaje_cantidad = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txtPorcentaje_total = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.cmdImprimirPorcentaje = New System.Windows.Forms.Button()
        Me.cmdModificarPorcentaje = New System.Windows.Forms.Button()
        Me.cmdBorrarPorcentaje = New System.Windows.Forms.Button()
        Me.cmdNuevoPorcentaje = New System.Windows.Forms.Button()
        Me.dgPorcentaje = New System.Windows.Forms.DataGridView()
        Me.dgcPorcentajePeriodo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcPorcentajeDescripcion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcPorcentajePorcentaje = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcPorcentajeComentarios = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TabPagePrecio = New System.Windows.Forms.TabPage()
        Me.txtPrecio_cantidad = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.txtPrecio_total = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.cmdImprimirPrecio = New System.Windows.Forms.Button()
        Me.cmdModificarPrecio = New System.Windows.Forms.Button()
        Me.cmdBorrarPrecio = New System.Windows.Forms.Button()
        Me.cmdNuevoPrecio = New System.Windows.Forms.Button()
        Me.dgPrecio = New System.Windows.Forms.DataGridView()
        Me.dgcPrecioPeriodo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcPrecioDescripcion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcPrecioPrecio = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcPrecioComentarios = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TabPageCantidad = New System.Windows.Forms.TabPage()
        Me.txtCantidad_cantidad = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.txtCantidad_total = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.cmdImprimirCantidad = New System.Windows.Forms.Button()
        Me.cmdModificarCantidad = New System.Windows.Forms.Button()
        Me.cmdBorrarCantidad = New System.Windows.Forms.Button()
        Me.cmdNuevoCantidad = New System.Windows.Forms.Button()
        Me.dgCantidad = New System.Windows.Forms.DataGridView()
        Me.dgcCantidadPeriodo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcCantidadDescripcion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcCantidadCantidad = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcCantidadComentarios = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TabPageMonto = New System.Windows.Forms.TabPage()
        Me.txtMonto_cantidad = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.txtMonto_total = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.cmdImprimirMonto = New System.Windows.Forms.Button()
        Me.cmdModificarMonto = New System.Windows.Forms.Button()
        Me.cmdBorrarMonto = New System.Windows.Forms.Button()
        Me.cmdNuevoMonto = New System.Windows.Forms.Button()
        Me.dgMonto = New System.Windows.Forms.DataGridView()
        Me.dgcMontoPeriodo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcMontoDescripcion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcMontoMonto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcMontoComentarios = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TabPageIncluir = New System.Windows.Forms.TabPage()
        Me.txtIncluir_cantidad = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.cmdImprimirIncluir = New System.Windows.Forms.Button()
        Me.cmdModificarIncluir = New System.Windows.Forms.Button()
        Me.cmdBorrarIncluir = New System.Windows.Forms.Button()
        Me.cmdNuevoIncluir = New System.Windows.Forms.Button()
        Me.dgIncluir = New System.Windows.Forms.DataGridView()
        Me.dgcIncluirPeriodo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcIncluirDescripcion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcIncluirIncluir = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.dgcIncluirComentarios = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TabPageValido = New System.Windows.Forms.TabPage()
        Me.txtValido_cantidad = New System.Windows.Forms.Label()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.cmdImprimirValido = New System.Windows.Forms.Button()
        Me.cmdModificarValido = New System.Windows.Forms.Button()
        Me.cmdBorrarValido = New System.Windows.Forms.Button()
        Me.cmdNuevoValido = New System.Windows.Forms.Button()
        Me.dgValido = New System.Windows.Forms.DataGridView()
        Me.dgcValidoPeriodo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcValidoDescripcion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcValidoValido = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.dgcValidoComentarios = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cmdSalir = New System.Windows.Forms.Button()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.cmdBuscarLegajo = New System.Windows.Forms.Button()
        Me.txtNombre = New System.Windows.Forms.Label()
        Me.txtLegajo = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.dgcPeriodoActivo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcDescripcionActivo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcActivoActivo = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.dgcActivoComentarios = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GroupBox1.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPageActivo.SuspendLayout()
        CType(Me.dgActivo, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.cmdBuscarConcepto)
        Me.GroupBox1.Controls.Add(Me.txtDescripcion)
        Me.GroupBox1.Controls.Add(Me.txtCodigo)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 67)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(953, 48)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        '
        'cmdBuscarConcepto
        '
        Me.cmdBuscarConcepto.BackColor = System.Drawing.Color.Transparent
        Me.cmdBuscarConcepto.BackgroundImage = My.Resources.Resources.Buscar
        Me.cmdBuscarConcepto.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdBuscarConcepto.FlatAppearance.BorderSize = 0
        Me.cmdBuscarConcepto.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdBuscarConcepto.ImageKey = "CP 09.ico"
        Me.cmdBuscarConcepto.Location = New System.Drawing.Point(151, 19)
        Me.cmdBuscarConcepto.Name = "cmdBuscarConcepto"
        Me.cmdBuscarConcepto.Size = New System.Drawing.Size(20, 18)
        Me.cmdBuscarConcepto.TabIndex = 57
        Me.cmdBuscarConcepto.TabStop = False
        Me.cmdBuscarConcepto.UseVisualStyleBackColor = False
        '
        'txtDescripcion
        '
        Me.txtDescripcion.Location = New System.Drawing.Point(182, 19)
        Me.txtDescripcion.Name = "txtDescripcion"
        Me.txtDescripcion.Size = New System.Drawing.Size(378, 20)
        Me.txtDescripcion.TabIndex = 2
        '
        'txtCodigo
        '
        Me.txtCodigo.Location = New System.Drawing.Point(75, 17)
        Me.txtCodigo.Name = "txtCodigo"
        Me.txtCodigo.Size = New System.Drawing.Size(70, 20)
        Me.txtCodigo.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(10, 20)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(40, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Código"
        '
        'TabControl1
        '
        Me.TabControl1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabControl1.Controls.Add(Me.TabPageActivo)
        Me.TabControl1.Controls.Add(Me.TabPageImporte)
        Me.TabControl1.Controls.Add(Me.TabPagePorcentaje)
        Me.TabControl1.Controls.Add(Me.TabPagePrecio)
        Me.TabControl1.Controls.Add(Me.TabPageCantidad)
        Me.TabControl1.Controls.Add(Me.TabPageMonto)
        Me.TabControl1.Controls.Add(Me.TabPageIncluir)
        Me.TabControl1.Controls.Add(Me.TabPageValido)
        Me.TabControl1.Location = New System.Drawing.Point(12, 121)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(960, 429)
        Me.TabControl1.TabIndex = 1
        Me.TabControl1.TabStop = False
        '
        'TabPageActivo
        '
        Me.TabPageActivo.Controls.Add(Me.txtActivo_cantidad)
        Me.TabPageActivo.Controls.Add(Me.Label4)
        Me.TabPageActivo.Controls.Add(Me.cmdImprimirActivo)
        Me.TabPageActivo.Controls.Add(Me.cmdModificarActivo)
        Me.TabPageActivo.Controls.Add(Me.cmdBorrarActivo)
        Me.TabPageActivo.Controls.Add(Me.cmdNuevoActivo)
        Me.TabPageActivo.Controls.Add(Me.dgActivo)
        Me.TabPageActivo.Location = New System.Drawing.Point(4, 22)
        Me.TabPageActivo.Name = "TabPageActivo"
        Me.TabPageActivo.Size = New System.Drawing.Size(952, 403)
        Me.TabPageActivo.TabIndex = 9
        Me.TabPageActivo.Text = "Activo"
        Me.TabPageActivo.UseVisualStyleBackColor = True
        '
        'txtActivo_cantidad
        '
        Me.txtActivo_cantidad.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtActivo_cantidad.BackColor = System.Drawing.SystemColors.MenuHighlight
        Me.txtActivo_cantidad.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtActivo_cantidad.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtActivo_cantidad.ForeColor = System.Drawing.Color.White
        Me.txtActivo_cantidad.Location = New System.Drawing.Point(843, 376)
        Me.txtActivo_cantidad.Name = "txtActivo_cantidad"
        Me.txtActivo_cantidad.Size = New System.Drawing.Size(99, 24)
        Me.txtActivo_cantidad.TabIndex = 79
        Me.txtActivo_cantidad.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label4
        '
        Me.Label4.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label4.BackColor = System.Drawing.Color.LightGray
        Me.Label4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Location = New System.Drawing.Point(843, 356)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(99, 44)
        Me.Label4.TabIndex = 78
        Me.Label4.Text = "CANTIDAD"
        '
        'cmdImprimirActivo
        '
        Me.cmdImprimirActivo.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdImprimirActivo.Location = New System.Drawing.Point(843, 115)
        Me.cmdImprimirActivo.Name = "cmdImprimirActivo"
        Me.cmdImprimirActivo.Size = New System.Drawing.Size(99, 28)
        Me.cmdImprimirActivo.TabIndex = 77
        Me.cmdImprimirActivo.Text = "&Imprimir"
        Me.cmdImprimirActivo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdImprimirActivo.UseVisualStyleBackColor = True
        '
        'cmdModificarActivo
        '
        Me.cmdModificarActivo.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdModificarActivo.Location = New System.Drawing.Point(843, 47)
        Me.cmdModificarActivo.Name = "cmdModificarActivo"
        Me.cmdModificarActivo.Size = New System.Drawing.Size(99, 28)
        Me.cmdModificarActivo.TabIndex = 76
        Me.cmdModificarActivo.Text = "&Modificar..."
        Me.cmdModificarActivo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdModificarActivo.UseVisualStyleBackColor = True
        '
        'cmdBorrarActivo
        '
        Me.cmdBorrarActivo.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdBorrarActivo.Location = New System.Drawing.Point(843, 81)
        Me.cmdBorrarActivo.Name = "cmdBorrarActivo"
        Me.cmdBorrarActivo.Size = New System.Drawing.Size(99, 28)
        Me.cmdBorrarActivo.TabIndex = 75
        Me.cmdBorrarActivo.Text = "&Borrar"
        Me.cmdBorrarActivo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdBorrarActivo.UseVisualStyleBackColor = True
        '
        'cmdNuevoActivo
        '
        Me.cmdNuevoActivo.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdNuevoActivo.Location = New System.Drawing.Point(843, 13)
        Me.cmdNuevoActivo.Name = "cmdNuevoActivo"
        Me.cmdNuevoActivo.Size = New System.Drawing.Size(99, 28)
        Me.cmdNuevoActivo.TabIndex = 74
        Me.cmdNuevoActivo.Text = "&Nuevo..."
        Me.cmdNuevoActivo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdNuevoActivo.UseVisualStyleBackColor = True
        '
        'dgActivo
        '
        Me.dgActivo.AllowUserToAddRows = False
        Me.dgActivo.AllowUserToDeleteRows = False
        Me.dgActivo.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgActivo.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgActivo.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dgcPeriodoActivo, Me.dgcDescripcionActivo, Me.dgcActivoActivo, Me.dgcActivoComentarios})
        Me.dgActivo.Location = New System.Drawing.Point(3, 13)
        Me.dgActivo.Name = "dgActivo"
        Me.dgActivo.ReadOnly = True
        Me.dgActivo.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgActivo.Size = New System.Drawing.Size(831, 387)
        Me.dgActivo.TabIndex = 4
        '
        'TabPageImporte
        '
        Me.TabPageImporte.Controls.Add(Me.txtImporte_cantidad)
        Me.TabPageImporte.Controls.Add(Me.Label12)
        Me.TabPageImporte.Controls.Add(Me.txtImporte_total)
        Me.TabPageImporte.Controls.Add(Me.Label10)
        Me.TabPageImporte.Controls.Add(Me.cmdImprimirImporte)
        Me.TabPageImporte.Controls.Add(Me.cmdModificarImporte)
        Me.TabPageImporte.Controls.Add(Me.dgImporte)
        Me.TabPageImporte.Controls.Add(Me.cmdBorrarImporte)
        Me.TabPageImporte.Controls.Add(Me.cmdNuevoImporte)
        Me.TabPageImporte.Location = New System.Drawing.Point(4, 22)
        Me.TabPageImporte.Name = "TabPageImporte"
        Me.TabPageImporte.Size = New System.Drawing.Size(952, 403)
        Me.TabPageImporte.TabIndex = 2
        Me.TabPageImporte.Text = "Importe"
        Me.TabPageImporte.UseVisualStyleBackColor = True
        '
        'txtImporte_cantidad
        '
        Me.txtImporte_cantidad.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtImporte_cantidad.BackColor = System.Drawing.SystemColors.MenuHighlight
        Me.txtImporte_cantidad.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtImporte_cantidad.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtImporte_cantidad.ForeColor = System.Drawing.Color.White
        Me.txtImporte_cantidad.Location = New System.Drawing.Point(850, 374)
        Me.txtImporte_cantidad.Name = "txtImporte_cantidad"
        Me.txtImporte_cantidad.Size = New System.Drawing.Size(99, 24)
        Me.txtImporte_cantidad.TabIndex = 65
        Me.txtImporte_cantidad.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label12
        '
        Me.Label12.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label12.BackColor = System.Drawing.Color.LightGray
        Me.Label12.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.Black
        Me.Label12.Location = New System.Drawing.Point(850, 354)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(99, 44)
        Me.Label12.TabIndex = 64
        Me.Label12.Text = "CANTIDAD"
        '
        'txtImporte_total
        '
        Me.txtImporte_total.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtImporte_total.BackColor = System.Drawing.SystemColors.MenuHighlight
        Me.txtImporte_total.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtImporte_total.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtImporte_total.ForeColor = System.Drawing.Color.White
        Me.txtImporte_total.Location = New System.Drawing.Point(850, 319)
        Me.txtImporte_total.Name = "txtImporte_total"
        Me.txtImporte_total.Size = New System.Drawing.Size(99, 24)
        Me.txtImporte_total.TabIndex = 63
        Me.txtImporte_total.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label10
        '
        Me.Label10.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label10.BackColor = System.Drawing.Color.LightGray
        Me.Label10.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.Black
        Me.Label10.Location = New System.Drawing.Point(850, 299)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(99, 44)
        Me.Label10.TabIndex = 61
        Me.Label10.Text = "TOTAL"
        '
        'cmdImprimirImporte
        '
        Me.cmdImprimirImporte.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdImprimirImporte.Location = New System.Drawing.Point(850, 112)
        Me.cmdImprimirImporte.Name = "cmdImprimirImporte"
        Me.cmdImprimirImporte.Size = New System.Drawing.Size(99, 28)
        Me.cmdImprimirImporte.TabIndex = 8
        Me.cmdImprimirImporte.Text = "&Imprimir"
        Me.cmdImprimirImporte.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdImprimirImporte.UseVisualStyleBackColor = True
        '
        'cmdModificarImporte
        '
        Me.cmdModificarImporte.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdModificarImporte.Location = New System.Drawing.Point(850, 44)
        Me.cmdModificarImporte.Name = "cmdModificarImporte"
        Me.cmdModificarImporte.Size = New System.Drawing.Size(99, 28)
        Me.cmdModificarImporte.TabIndex = 7
        Me.cmdModificarImporte.Text = "&Modificar..."
        Me.cmdModificarImporte.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdModificarImporte.UseVisualStyleBackColor = True
        '
        'dgImporte
        '
        Me.dgImporte.AllowUserToAddRows = False
        Me.dgImporte.AllowUserToDeleteRows = False
        Me.dgImporte.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgImporte.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgImporte.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dgcImportePeriodo, Me.dgcImporteDescripcion, Me.dgcImporteImporte, Me.dgcImporteComentarios})
        Me.dgImporte.Location = New System.Drawing.Point(11, 10)
        Me.dgImporte.Name = "dgImporte"
        Me.dgImporte.ReadOnly = True
        Me.dgImporte.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgImporte.Size = New System.Drawing.Size(834, 390)
        Me.dgImporte.TabIndex = 3
        '
        'dgcImportePeriodo
        '
        Me.dgcImportePeriodo.DataPropertyName = "PERIODO"
        Me.dgcImportePeriodo.HeaderText = "PERIODO"
        Me.dgcImportePeriodo.Name = "dgcImportePeriodo"
        Me.dgcImportePeriodo.ReadOnly = True
        '
        'dgcImporteDescripcion
        '
        Me.dgcImporteDescripcion.DataPropertyName = "DESCRIPCION"
        Me.dgcImporteDescripcion.HeaderText = "DESCRIPCION"
        Me.dgcImporteDescripcion.Name = "dgcImporteDescripcion"
        Me.dgcImporteDescripcion.ReadOnly = True
        Me.dgcImporteDescripcion.Width = 200
        '
        'dgcImporteImporte
        '
        Me.dgcImporteImporte.DataPropertyName = "IMPORTE"
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle2.Format = "#,##0.00########"
        Me.dgcImporteImporte.DefaultCellStyle = DataGridViewCellStyle2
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
        Me.dgcImporteComentarios.Width = 350
        '
        'cmdBorrarImporte
        '
        Me.cmdBorrarImporte.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdBorrarImporte.Location = New System.Drawing.Point(850, 78)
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
        Me.cmdNuevoImporte.Location = New System.Drawing.Point(850, 10)
        Me.cmdNuevoImporte.Name = "cmdNuevoImporte"
        Me.cmdNuevoImporte.Size = New System.Drawing.Size(99, 28)
        Me.cmdNuevoImporte.TabIndex = 1
        Me.cmdNuevoImporte.Text = "&Nuevo..."
        Me.cmdNuevoImporte.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdNuevoImporte.UseVisualStyleBackColor = True
        '
        'TabPagePorcentaje
        '
        Me.TabPagePorcentaje.Controls.Add(Me.txtPorcentaje_cantidad)
        Me.TabPagePorcentaje.Controls.Add(Me.Label11)
        Me.TabPagePorcentaje.Controls.Add(Me.txtPorcentaje_total)
        Me.TabPagePorcentaje.Controls.Add(Me.Label14)
        Me.TabPagePorcentaje.Controls.Add(Me.cmdImprimirPorcentaje)
        Me.TabPagePorcentaje.Controls.Add(Me.cmdModificarPorcentaje)
        Me.TabPagePorcentaje.Controls.Add(Me.cmdBorrarPorcentaje)
        Me.TabPagePorcentaje.Controls.Add(Me.cmdNuevoPorcentaje)
        Me.TabPagePorcentaje.Controls.Add(Me.dgPorcentaje)
        Me.TabPagePorcentaje.Location = New System.Drawing.Point(4, 22)
        Me.TabPagePorcentaje.Name = "TabPagePorcentaje"
        Me.TabPagePorcentaje.Size = New System.Drawing.Size(952, 403)
        Me.TabPagePorcentaje.TabIndex = 3
        Me.TabPagePorcentaje.Text = "Porcentaje"
        Me.TabPagePorcentaje.UseVisualStyleBackColor = True
        '
        'txtPorcentaje_cantidad
        '
        Me.txtPorcentaje_cantidad.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtPorcentaje_cantidad.BackColor = System.Drawing.SystemColors.MenuHighlight
        Me.txtPorcentaje_cantidad.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtPorcentaje_cantidad.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPorcentaje_cantidad.ForeColor = System.Drawing.Color.White
        Me.txtPorcentaje_cantidad.Location = New System.Drawing.Point(850, 374)
        Me.txtPorcentaje_cantidad.Name = "txtPorcentaje_cantidad"
        Me.txtPorcentaje_cantidad.Size = New System.Drawing.Size(99, 24)
        Me.txtPorcentaje_cantidad.TabIndex = 69
        Me.txtPorcentaje_cantidad.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label11
        '
        Me.Label11.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label11.BackColor = System.Drawing.Color.LightGray
        Me.Label11.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.Black
        Me.Label11.Location = New System.Drawing.Point(850, 354)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(99, 44)
        Me.Label11.TabIndex = 68
        Me.Label11.Text = "CANTIDAD"
        '
        'txtPorcentaje_total
        '
        Me.txtPorcentaje_total.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtPorcentaje_total.BackColor = System.Drawing.SystemColors.MenuHighlight
        Me.txtPorcentaje_total.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtPorcentaje_total.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPorcentaje_total.ForeColor = System.Drawing.Color.White
        Me.txtPorcentaje_total.Location = New System.Drawing.Point(850, 319)
        Me.txtPorcentaje_total.Name = "txtPorcentaje_total"
        Me.txtPorcentaje_total.Size = New System.Drawing.Size(99, 24)
        Me.txtPorcentaje_total.TabIndex = 67
        Me.txtPorcentaje_total.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label14
        '
        Me.Label14.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label14.BackColor = System.Drawing.Color.LightGray
        Me.Label14.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.Black
        Me.Label14.Location = New System.Drawing.Point(850, 299)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(99, 44)
        Me.Label14.TabIndex = 66
        Me.Label14.Text = "TOTAL"
        '
        'cmdImprimirPorcentaje
        '
        Me.cmdImprimirPorcentaje.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdImprimirPorcentaje.Location = New System.Drawing.Point(850, 112)
        Me.cmdImprimirPorcentaje.Name = "cmdImprimirPorcentaje"
        Me.cmdImprimirPorcentaje.Size = New System.Drawing.Size(99, 28)
        Me.cmdImprimirPorcentaje.TabIndex = 10
        Me.cmdImprimirPorcentaje.Text = "&Imprimir"
        Me.cmdImprimirPorcentaje.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdImprimirPorcentaje.UseVisualStyleBackColor = True
        '
        'cmdModificarPorcentaje
        '
        Me.cmdModificarPorcentaje.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdModificarPorcentaje.Location = New System.Drawing.Point(850, 44)
        Me.cmdModificarPorcentaje.Name = "cmdModificarPorcentaje"
        Me.cmdModificarPorcentaje.Size = New System.Drawing.Size(99, 28)
        Me.cmdModificarPorcentaje.TabIndex = 9
        Me.cmdModificarPorcentaje.Text = "&Modificar..."
        Me.cmdModificarPorcentaje.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdModificarPorcentaje.UseVisualStyleBackColor = True
        '
        'cmdBorrarPorcentaje
        '
        Me.cmdBorrarPorcentaje.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdBorrarPorcentaje.Location = New System.Drawing.Point(850, 78)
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
        Me.cmdNuevoPorcentaje.Location = New System.Drawing.Point(850, 10)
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
        Me.dgPorcentaje.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dgcPorcentajePeriodo, Me.dgcPorcentajeDescripcion, Me.dgcPorcentajePorcentaje, Me.dgcPorcentajeComentarios})
        Me.dgPorcentaje.Location = New System.Drawing.Point(10, 10)
        Me.dgPorcentaje.Name = "dgPorcentaje"
        Me.dgPorcentaje.ReadOnly = True
        Me.dgPorcentaje.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgPorcentaje.Size = New System.Drawing.Size(834, 390)
        Me.dgPorcentaje.TabIndex = 0
        '
        'dgcPorcentajePeriodo
        '
        Me.dgcPorcentajePeriodo.DataPropertyName = "PERIODO"
        Me.dgcPorcentajePeriodo.HeaderText = "PERIODO"
        Me.dgcPorcentajePeriodo.Name = "dgcPorcentajePeriodo"
        Me.dgcPorcentajePeriodo.ReadOnly = True
        '
        'dgcPorcentajeDescripcion
        '
        Me.dgcPorcentajeDescripcion.DataPropertyName = "DESCRIPCION"
        Me.dgcPorcentajeDescripcion.HeaderText = "DESCRIPCION"
        Me.dgcPorcentajeDescripcion.Name = "dgcPorcentajeDescripcion"
        Me.dgcPorcentajeDescripcion.ReadOnly = True
        Me.dgcPorcentajeDescripcion.Width = 200
        '
        'dgcPorcentajePorcentaje
        '
        Me.dgcPorcentajePorcentaje.DataPropertyName = "PORCENTAJE"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle3.Format = "#,##0.00########"
        Me.dgcPorcentajePorcentaje.DefaultCellStyle = DataGridViewCellStyle3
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
        Me.dgcPorcentajeComentarios.Width = 350
        '
        'TabPagePrecio
        '
        Me.TabPagePrecio.Controls.Add(Me.txtPrecio_cantidad)
        Me.TabPagePrecio.Controls.Add(Me.Label16)
        Me.TabPagePrecio.Controls.Add(Me.txtPrecio_total)
        Me.TabPagePrecio.Controls.Add(Me.Label18)
        Me.TabPagePrecio.Controls.Add(Me.cmdImprimirPrecio)
        Me.TabPagePrecio.Controls.Add(Me.cmdModificarPrecio)
        Me.TabPagePrecio.Controls.Add(Me.cmdBorrarPrecio)
        Me.TabPagePrecio.Controls.Add(Me.cmdNuevoPrecio)
        Me.TabPagePrecio.Controls.Add(Me.dgPrecio)
        Me.TabPagePrecio.Location = New System.Drawing.Point(4, 22)
        Me.TabPagePrecio.Name = "TabPagePrecio"
        Me.TabPagePrecio.Size = New System.Drawing.Size(952, 403)
        Me.TabPagePrecio.TabIndex = 4
        Me.TabPagePrecio.Text = "Precio"
        Me.TabPagePrecio.UseVisualStyleBackColor = True
        '
        'txtPrecio_cantidad
        '
        Me.txtPrecio_cantidad.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtPrecio_cantidad.BackColor = System.Drawing.SystemColors.MenuHighlight
        Me.txtPrecio_cantidad.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtPrecio_cantidad.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPrecio_cantidad.ForeColor = System.Drawing.Color.White
        Me.txtPrecio_cantidad.Location = New System.Drawing.Point(850, 376)
        Me.txtPrecio_cantidad.Name = "txtPrecio_cantidad"
        Me.txtPrecio_cantidad.Size = New System.Drawing.Size(99, 24)
        Me.txtPrecio_cantidad.TabIndex = 73
        Me.txtPrecio_cantidad.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label16
        '
        Me.Label16.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label16.BackColor = System.Drawing.Color.LightGray
        Me.Label16.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.Color.Black
        Me.Label16.Location = New System.Drawing.Point(850, 356)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(99, 44)
        Me.Label16.TabIndex = 72
        Me.Label16.Text = "CANTIDAD"
        '
        'txtPrecio_total
        '
        Me.txtPrecio_total.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtPrecio_total.BackColor = System.Drawing.SystemColors.MenuHighlight
        Me.txtPrecio_total.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtPrecio_total.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPrecio_total.ForeColor = System.Drawing.Color.White
        Me.txtPrecio_total.Location = New System.Drawing.Point(850, 321)
        Me.txtPrecio_total.Name = "txtPrecio_total"
        Me.txtPrecio_total.Size = New System.Drawing.Size(99, 24)
        Me.txtPrecio_total.TabIndex = 71
        Me.txtPrecio_total.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label18
        '
        Me.Label18.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label18.BackColor = System.Drawing.Color.LightGray
        Me.Label18.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.ForeColor = System.Drawing.Color.Black
        Me.Label18.Location = New System.Drawing.Point(850, 301)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(99, 44)
        Me.Label18.TabIndex = 70
        Me.Label18.Text = "TOTAL"
        '
        'cmdImprimirPrecio
        '
        Me.cmdImprimirPrecio.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdImprimirPrecio.Location = New System.Drawing.Point(850, 112)
        Me.cmdImprimirPrecio.Name = "cmdImprimirPrecio"
        Me.cmdImprimirPrecio.Size = New System.Drawing.Size(99, 28)
        Me.cmdImprimirPrecio.TabIndex = 12
        Me.cmdImprimirPrecio.Text = "&Imprimir"
        Me.cmdImprimirPrecio.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdImprimirPrecio.UseVisualStyleBackColor = True
        '
        'cmdModificarPrecio
        '
        Me.cmdModificarPrecio.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdModificarPrecio.Location = New System.Drawing.Point(850, 44)
        Me.cmdModificarPrecio.Name = "cmdModificarPrecio"
        Me.cmdModificarPrecio.Size = New System.Drawing.Size(99, 28)
        Me.cmdModificarPrecio.TabIndex = 11
        Me.cmdModificarPrecio.Text = "&Modificar..."
        Me.cmdModificarPrecio.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdModificarPrecio.UseVisualStyleBackColor = True
        '
        'cmdBorrarPrecio
        '
        Me.cmdBorrarPrecio.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdBorrarPrecio.Location = New System.Drawing.Point(850, 78)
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
        Me.cmdNuevoPrecio.Location = New System.Drawing.Point(850, 10)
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
        Me.dgPrecio.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dgcPrecioPeriodo, Me.dgcPrecioDescripcion, Me.dgcPrecioPrecio, Me.dgcPrecioComentarios})
        Me.dgPrecio.Location = New System.Drawing.Point(10, 10)
        Me.dgPrecio.Name = "dgPrecio"
        Me.dgPrecio.ReadOnly = True
        Me.dgPrecio.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgPrecio.Size = New System.Drawing.Size(834, 390)
        Me.dgPrecio.TabIndex = 0
        '
        'dgcPrecioPeriodo
        '
        Me.dgcPrecioPeriodo.DataPropertyName = "PERIODO"
        Me.dgcPrecioPeriodo.HeaderText = "PERIODO"
        Me.dgcPrecioPeriodo.Name = "dgcPrecioPeriodo"
        Me.dgcPrecioPeriodo.ReadOnly = True
        '
        'dgcPrecioDescripcion
        '
        Me.dgcPrecioDescripcion.DataPropertyName = "DESCRIPCION"
        Me.dgcPrecioDescripcion.HeaderText = "DESCRIPCION"
        Me.dgcPrecioDescripcion.Name = "dgcPrecioDescripcion"
        Me.dgcPrecioDescripcion.ReadOnly = True
        Me.dgcPrecioDescripcion.Width = 200
        '
        'dgcPrecioPrecio
        '
        Me.dgcPrecioPrecio.DataPropertyName = "PRECIO"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle4.Format = "#,##0.00########"
        DataGridViewCellStyle4.NullValue = Nothing
        Me.dgcPrecioPrecio.DefaultCellStyle = DataGridViewCellStyle4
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
        Me.dgcPrecioComentarios.Width = 350
        '
        'TabPageCantidad
        '
        Me.TabPageCantidad.Controls.Add(Me.txtCantidad_cantidad)
        Me.TabPageCantidad.Controls.Add(Me.Label20)
        Me.TabPageCantidad.Controls.Add(Me.txtCantidad_total)
        Me.TabPageCantidad.Controls.Add(Me.Label22)
        Me.TabPageCantidad.Controls.Add(Me.cmdImprimirCantidad)
        Me.TabPageCantidad.Controls.Add(Me.cmdModificarCantidad)
        Me.TabPageCantidad.Controls.Add(Me.cmdBorrarCantidad)
        Me.TabPageCantidad.Controls.Add(Me.cmdNuevoCantidad)
        Me.TabPageCantidad.Controls.Add(Me.dgCantidad)
        Me.TabPageCantidad.Location = New System.Drawing.Point(4, 22)
        Me.TabPageCantidad.Name = "TabPageCantidad"
        Me.TabPageCantidad.Size = New System.Drawing.Size(952, 403)
        Me.TabPageCantidad.TabIndex = 5
        Me.TabPageCantidad.Text = "Cantidad"
        Me.TabPageCantidad.UseVisualStyleBackColor = True
        '
        'txtCantidad_cantidad
        '
        Me.txtCantidad_cantidad.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtCantidad_cantidad.BackColor = System.Drawing.SystemColors.MenuHighlight
        Me.txtCantidad_cantidad.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtCantidad_cantidad.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCantidad_cantidad.ForeColor = System.Drawing.Color.White
        Me.txtCantidad_cantidad.Location = New System.Drawing.Point(850, 373)
        Me.txtCantidad_cantidad.Name = "txtCantidad_cantidad"
        Me.txtCantidad_cantidad.Size = New System.Drawing.Size(99, 24)
        Me.txtCantidad_cantidad.TabIndex = 73
        Me.txtCantidad_cantidad.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label20
        '
        Me.Label20.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label20.BackColor = System.Drawing.Color.LightGray
        Me.Label20.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.ForeColor = System.Drawing.Color.Black
        Me.Label20.Location = New System.Drawing.Point(850, 353)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(99, 44)
        Me.Label20.TabIndex = 72
        Me.Label20.Text = "CANTIDAD"
        '
        'txtCantidad_total
        '
        Me.txtCantidad_total.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtCantidad_total.BackColor = System.Drawing.SystemColors.MenuHighlight
        Me.txtCantidad_total.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtCantidad_total.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCantidad_total.ForeColor = System.Drawing.Color.White
        Me.txtCantidad_total.Location = New System.Drawing.Point(850, 318)
        Me.txtCantidad_total.Name = "txtCantidad_total"
        Me.txtCantidad_total.Size = New System.Drawing.Size(99, 24)
        Me.txtCantidad_total.TabIndex = 71
        Me.txtCantidad_total.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label22
        '
        Me.Label22.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label22.BackColor = System.Drawing.Color.LightGray
        Me.Label22.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label22.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.ForeColor = System.Drawing.Color.Black
        Me.Label22.Location = New System.Drawing.Point(850, 298)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(99, 44)
        Me.Label22.TabIndex = 70
        Me.Label22.Text = "TOTAL"
        '
        'cmdImprimirCantidad
        '
        Me.cmdImprimirCantidad.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdImprimirCantidad.Location = New System.Drawing.Point(850, 112)
        Me.cmdImprimirCantidad.Name = "cmdImprimirCantidad"
        Me.cmdImprimirCantidad.Size = New System.Drawing.Size(99, 28)
        Me.cmdImprimirCantidad.TabIndex = 13
        Me.cmdImprimirCantidad.Text = "&Imprimir"
        Me.cmdImprimirCantidad.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdImprimirCantidad.UseVisualStyleBackColor = True
        '
        'cmdModificarCantidad
        '
        Me.cmdModificarCantidad.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdModificarCantidad.Location = New System.Drawing.Point(850, 44)
        Me.cmdModificarCantidad.Name = "cmdModificarCantidad"
        Me.cmdModificarCantidad.Size = New System.Drawing.Size(99, 28)
        Me.cmdModificarCantidad.TabIndex = 12
        Me.cmdModificarCantidad.Text = "&Modificar..."
        Me.cmdModificarCantidad.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdModificarCantidad.UseVisualStyleBackColor = True
        '
        'cmdBorrarCantidad
        '
        Me.cmdBorrarCantidad.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdBorrarCantidad.Location = New System.Drawing.Point(850, 78)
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
        Me.cmdNuevoCantidad.Location = New System.Drawing.Point(850, 10)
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
        Me.dgCantidad.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dgcCantidadPeriodo, Me.dgcCantidadDescripcion, Me.dgcCantidadCantidad, Me.dgcCantidadComentarios})
        Me.dgCantidad.Location = New System.Drawing.Point(10, 10)
        Me.dgCantidad.Name = "dgCantidad"
        Me.dgCantidad.ReadOnly = True
        Me.dgCantidad.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgCantidad.Size = New System.Drawing.Size(834, 390)
        Me.dgCantidad.TabIndex = 0
        '
        'dgcCantidadPeriodo
        '
        Me.dgcCantidadPeriodo.DataPropertyName = "PERIODO"
        Me.dgcCantidadPeriodo.HeaderText = "PERIODO"
        Me.dgcCantidadPeriodo.Name = "dgcCantidadPeriodo"
        Me.dgcCantidadPeriodo.ReadOnly = True
        '
        'dgcCantidadDescripcion
        '
        Me.dgcCantidadDescripcion.DataPropertyName = "DESCRIPCION"
        Me.dgcCantidadDescripcion.HeaderText = "DESCRIPCION"
        Me.dgcCantidadDescripcion.Name = "dgcCantidadDescripcion"
        Me.dgcCantidadDescripcion.ReadOnly = True
        Me.dgcCantidadDescripcion.Width = 200
        '
        'dgcCantidadCantidad
        '
        Me.dgcCantidadCantidad.DataPropertyName = "CANTIDAD"
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle5.Format = "#,##0.00########"
        Me.dgcCantidadCantidad.DefaultCellStyle = DataGridViewCellStyle5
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
        Me.dgcCantidadComentarios.Width = 350
        '
        'TabPageMonto
        '
        Me.TabPageMonto.Controls.Add(Me.txtMonto_cantidad)
        Me.TabPageMonto.Controls.Add(Me.Label24)
        Me.TabPageMonto.Controls.Add(Me.txtMonto_total)
        Me.TabPageMonto.Controls.Add(Me.Label26)
        Me.TabPageMonto.Controls.Add(Me.cmdImprimirMonto)
        Me.TabPageMonto.Controls.Add(Me.cmdModificarMonto)
        Me.TabPageMonto.Controls.Add(Me.cmdBorrarMonto)
        Me.TabPageMonto.Controls.Add(Me.cmdNuevoMonto)
        Me.TabPageMonto.Controls.Add(Me.dgMonto)
        Me.TabPageMonto.Location = New System.Drawing.Point(4, 22)
        Me.TabPageMonto.Name = "TabPageMonto"
        Me.TabPageMonto.Size = New System.Drawing.Size(952, 403)
        Me.TabPageMonto.TabIndex = 6
        Me.TabPageMonto.Text = "Monto"
        Me.TabPageMonto.UseVisualStyleBackColor = True
        '
        'txtMonto_cantidad
        '
        Me.txtMonto_cantidad.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtMonto_cantidad.BackColor = System.Drawing.SystemColors.MenuHighlight
        Me.txtMonto_cantidad.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtMonto_cantidad.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMonto_cantidad.ForeColor = System.Drawing.Color.White
        Me.txtMonto_cantidad.Location = New System.Drawing.Point(850, 373)
        Me.txtMonto_cantidad.Name = "txtMonto_cantidad"
        Me.txtMonto_cantidad.Size = New System.Drawing.Size(99, 24)
        Me.txtMonto_cantidad.TabIndex = 73
        Me.txtMonto_cantidad.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label24
        '
        Me.Label24.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label24.BackColor = System.Drawing.Color.LightGray
        Me.Label24.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label24.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.ForeColor = System.Drawing.Color.Black
        Me.Label24.Location = New System.Drawing.Point(850, 353)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(99, 44)
        Me.Label24.TabIndex = 72
        Me.Label24.Text = "CANTIDAD"
        '
        'txtMonto_total
        '
        Me.txtMonto_total.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtMonto_total.BackColor = System.Drawing.SystemColors.MenuHighlight
        Me.txtMonto_total.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtMonto_total.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMonto_total.ForeColor = System.Drawing.Color.White
        Me.txtMonto_total.Location = New System.Drawing.Point(850, 318)
        Me.txtMonto_total.Name = "txtMonto_total"
        Me.txtMonto_total.Size = New System.Drawing.Size(99, 24)
        Me.txtMonto_total.TabIndex = 71
        Me.txtMonto_total.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label26
        '
        Me.Label26.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label26.BackColor = System.Drawing.Color.LightGray
        Me.Label26.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label26.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.ForeColor = System.Drawing.Color.Black
        Me.Label26.Location = New System.Drawing.Point(850, 298)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(99, 44)
        Me.Label26.TabIndex = 70
        Me.Label26.Text = "TOTAL"
        '
        'cmdImprimirMonto
        '
        Me.cmdImprimirMonto.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdImprimirMonto.Location = New System.Drawing.Point(850, 112)
        Me.cmdImprimirMonto.Name = "cmdImprimirMonto"
        Me.cmdImprimirMonto.Size = New System.Drawing.Size(99, 28)
        Me.cmdImprimirMonto.TabIndex = 16
        Me.cmdImprimirMonto.Text = "&Imprimir"
        Me.cmdImprimirMonto.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdImprimirMonto.UseVisualStyleBackColor = True
        '
        'cmdModificarMonto
        '
        Me.cmdModificarMonto.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdModificarMonto.Location = New System.Drawing.Point(850, 44)
        Me.cmdModificarMonto.Name = "cmdModificarMonto"
        Me.cmdModificarMonto.Size = New System.Drawing.Size(99, 28)
        Me.cmdModificarMonto.TabIndex = 15
        Me.cmdModificarMonto.Text = "&Modificar..."
        Me.cmdModificarMonto.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdModificarMonto.UseVisualStyleBackColor = True
        '
        'cmdBorrarMonto
        '
        Me.cmdBorrarMonto.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdBorrarMonto.Location = New System.Drawing.Point(850, 78)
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
        Me.cmdNuevoMonto.Location = New System.Drawing.Point(850, 10)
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
        Me.dgMonto.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dgcMontoPeriodo, Me.dgcMontoDescripcion, Me.dgcMontoMonto, Me.dgcMontoComentarios})
        Me.dgMonto.Location = New System.Drawing.Point(10, 10)
        Me.dgMonto.Name = "dgMonto"
        Me.dgMonto.ReadOnly = True
        Me.dgMonto.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgMonto.Size = New System.Drawing.Size(834, 390)
        Me.dgMonto.TabIndex = 0
        '
        'dgcMontoPeriodo
        '
        Me.dgcMontoPeriodo.DataPropertyName = "PERIODO"
        Me.dgcMontoPeriodo.HeaderText = "PERIODO"
        Me.dgcMontoPeriodo.Name = "dgcMontoPeriodo"
        Me.dgcMontoPeriodo.ReadOnly = True
        '
        'dgcMontoDescripcion
        '
        Me.dgcMontoDescripcion.DataPropertyName = "DESCRIPCION"
        Me.dgcMontoDescripcion.HeaderText = "DESCRIPCION"
        Me.dgcMontoDescripcion.Name = "dgcMontoDescripcion"
        Me.dgcMontoDescripcion.ReadOnly = True
        Me.dgcMontoDescripcion.Width = 200
        '
        'dgcMontoMonto
        '
        Me.dgcMontoMonto.DataPropertyName = "MONTO"
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle1.Format = "#,##0.00########"
        Me.dgcMontoMonto.DefaultCellStyle = DataGridViewCellStyle1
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
        Me.dgcMontoComentarios.Width = 350
        '
        'TabPageIncluir
        '
        Me.TabPageIncluir.Controls.Add(Me.txtIncluir_cantidad)
        Me.TabPageIncluir.Controls.Add(Me.Label28)
        Me.TabPageIncluir.Controls.Add(Me.cmdImprimirIncluir)
        Me.TabPageIncluir.Controls.Add(Me.cmdModificarIncluir)
        Me.TabPageIncluir.Controls.Add(Me.cmdBorrarIncluir)
        Me.TabPageIncluir.Controls.Add(Me.cmdNuevoIncluir)
        Me.TabPageIncluir.Controls.Add(Me.dgIncluir)
        Me.TabPageIncluir.Location = New System.Drawing.Point(4, 22)
        Me.TabPageIncluir.Name = "TabPageIncluir"
        Me.TabPageIncluir.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageIncluir.Size = New System.Drawing.Size(952, 403)
        Me.TabPageIncluir.TabIndex = 0
        Me.TabPageIncluir.Text = "Incluir"
        Me.TabPageIncluir.UseVisualStyleBackColor = True
        '
        'txtIncluir_cantidad
        '
        Me.txtIncluir_cantidad.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtIncluir_cantidad.BackColor = System.Drawing.SystemColors.MenuHighlight
        Me.txtIncluir_cantidad.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtIncluir_cantidad.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtIncluir_cantidad.ForeColor = System.Drawing.Color.White
        Me.txtIncluir_cantidad.Location = New System.Drawing.Point(847, 373)
        Me.txtIncluir_cantidad.Name = "txtIncluir_cantidad"
        Me.txtIncluir_cantidad.Size = New System.Drawing.Size(99, 24)
        Me.txtIncluir_cantidad.TabIndex = 73
        Me.txtIncluir_cantidad.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label28
        '
        Me.Label28.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label28.BackColor = System.Drawing.Color.LightGray
        Me.Label28.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label28.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.ForeColor = System.Drawing.Color.Black
        Me.Label28.Location = New System.Drawing.Point(847, 353)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(99, 44)
        Me.Label28.TabIndex = 72
        Me.Label28.Text = "CANTIDAD"
        '
        'cmdImprimirIncluir
        '
        Me.cmdImprimirIncluir.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdImprimirIncluir.Location = New System.Drawing.Point(847, 112)
        Me.cmdImprimirIncluir.Name = "cmdImprimirIncluir"
        Me.cmdImprimirIncluir.Size = New System.Drawing.Size(99, 28)
        Me.cmdImprimirIncluir.TabIndex = 6
        Me.cmdImprimirIncluir.Text = "&Imprimir"
        Me.cmdImprimirIncluir.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdImprimirIncluir.UseVisualStyleBackColor = True
        '
        'cmdModificarIncluir
        '
        Me.cmdModificarIncluir.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdModificarIncluir.Location = New System.Drawing.Point(847, 44)
        Me.cmdModificarIncluir.Name = "cmdModificarIncluir"
        Me.cmdModificarIncluir.Size = New System.Drawing.Size(99, 28)
        Me.cmdModificarIncluir.TabIndex = 4
        Me.cmdModificarIncluir.Text = "&Modificar..."
        Me.cmdModificarIncluir.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdModificarIncluir.UseVisualStyleBackColor = True
        '
        'cmdBorrarIncluir
        '
        Me.cmdBorrarIncluir.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdBorrarIncluir.Location = New System.Drawing.Point(847, 78)
        Me.cmdBorrarIncluir.Name = "cmdBorrarIncluir"
        Me.cmdBorrarIncluir.Size = New System.Drawing.Size(99, 28)
        Me.cmdBorrarIncluir.TabIndex = 1
        Me.cmdBorrarIncluir.Text = "&Borrar"
        Me.cmdBorrarIncluir.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdBorrarIncluir.UseVisualStyleBackColor = True
        '
        'cmdNuevoIncluir
        '
        Me.cmdNuevoIncluir.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdNuevoIncluir.Location = New System.Drawing.Point(847, 10)
        Me.cmdNuevoIncluir.Name = "cmdNuevoIncluir"
        Me.cmdNuevoIncluir.Size = New System.Drawing.Size(99, 28)
        Me.cmdNuevoIncluir.TabIndex = 0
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
        Me.dgIncluir.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dgcIncluirPeriodo, Me.dgcIncluirDescripcion, Me.dgcIncluirIncluir, Me.dgcIncluirComentarios})
        Me.dgIncluir.Location = New System.Drawing.Point(10, 10)
        Me.dgIncluir.Name = "dgIncluir"
        Me.dgIncluir.ReadOnly = True
        Me.dgIncluir.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgIncluir.Size = New System.Drawing.Size(831, 387)
        Me.dgIncluir.TabIndex = 3
        '
        'dgcIncluirPeriodo
        '
        Me.dgcIncluirPeriodo.DataPropertyName = "PERIODO"
        Me.dgcIncluirPeriodo.HeaderText = "PERIODO"
        Me.dgcIncluirPeriodo.Name = "dgcIncluirPeriodo"
        Me.dgcIncluirPeriodo.ReadOnly = True
        Me.dgcIncluirPeriodo.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        '
        'dgcIncluirDescripcion
        '
        Me.dgcIncluirDescripcion.DataPropertyName = "DESCRIPCION"
        Me.dgcIncluirDescripcion.HeaderText = "DESCRIPCION"
        Me.dgcIncluirDescripcion.Name = "dgcIncluirDescripcion"
        Me.dgcIncluirDescripcion.ReadOnly = True
        Me.dgcIncluirDescripcion.Width = 200
        '
        'dgcIncluirIncluir
        '
        Me.dgcIncluirIncluir.DataPropertyName = "INCLUIR"
        Me.dgcIncluirIncluir.HeaderText = "INCLUIR"
        Me.dgcIncluirIncluir.Name = "dgcIncluirIncluir"
        Me.dgcIncluirIncluir.ReadOnly = True
        Me.dgcIncluirIncluir.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgcIncluirIncluir.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.dgcIncluirIncluir.Width = 80
        '
        'dgcIncluirComentarios
        '
        Me.dgcIncluirComentarios.DataPropertyName = "COMENTARIOS"
        Me.dgcIncluirComentarios.HeaderText = "COMENTARIOS"
        Me.dgcIncluirComentarios.Name = "dgcIncluirComentarios"
        Me.dgcIncluirComentarios.ReadOnly = True
        Me.dgcIncluirComentarios.Width = 350
        '
        'TabPageValido
        '
        Me.TabPageValido.Controls.Add(Me.txtValido_cantidad)
        Me.TabPageValido.Controls.Add(Me.Label32)
        Me.TabPageValido.Controls.Add(Me.cmdImprimirValido)
        Me.TabPageValido.Controls.Add(Me.cmdModificarValido)
        Me.TabPageValido.Controls.Add(Me.cmdBorrarValido)
        Me.TabPageValido.Controls.Add(Me.cmdNuevoValido)
        Me.TabPageValido.Controls.Add(Me.dgValido)
        Me.TabPageValido.Location = New System.Drawing.Point(4, 22)
        Me.TabPageValido.Name = "TabPageValido"
        Me.TabPageValido.Size = New System.Drawing.Size(952, 403)
        Me.TabPageValido.TabIndex = 8
        Me.TabPageValido.Text = "Validez"
        Me.TabPageValido.UseVisualStyleBackColor = True
        '
        'txtValido_cantidad
        '
        Me.txtValido_cantidad.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtValido_cantidad.BackColor = System.Drawing.SystemColors.MenuHighlight
        Me.txtValido_cantidad.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtValido_cantidad.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtValido_cantidad.ForeColor = System.Drawing.Color.White
        Me.txtValido_cantidad.Location = New System.Drawing.Point(850, 376)
        Me.txtValido_cantidad.Name = "txtValido_cantidad"
        Me.txtValido_cantidad.Size = New System.Drawing.Size(99, 24)
        Me.txtValido_cantidad.TabIndex = 73
        Me.txtValido_cantidad.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label32
        '
        Me.Label32.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label32.BackColor = System.Drawing.Color.LightGray
        Me.Label32.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label32.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label32.ForeColor = System.Drawing.Color.Black
        Me.Label32.Location = New System.Drawing.Point(850, 356)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(99, 44)
        Me.Label32.TabIndex = 72
        Me.Label32.Text = "CANTIDAD"
        '
        'cmdImprimirValido
        '
        Me.cmdImprimirValido.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdImprimirValido.Location = New System.Drawing.Point(850, 112)
        Me.cmdImprimirValido.Name = "cmdImprimirValido"
        Me.cmdImprimirValido.Size = New System.Drawing.Size(99, 28)
        Me.cmdImprimirValido.TabIndex = 17
        Me.cmdImprimirValido.Text = "&Imprimir"
        Me.cmdImprimirValido.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdImprimirValido.UseVisualStyleBackColor = True
        '
        'cmdModificarValido
        '
        Me.cmdModificarValido.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdModificarValido.Location = New System.Drawing.Point(850, 44)
        Me.cmdModificarValido.Name = "cmdModificarValido"
        Me.cmdModificarValido.Size = New System.Drawing.Size(99, 28)
        Me.cmdModificarValido.TabIndex = 16
        Me.cmdModificarValido.Text = "&Modificar..."
        Me.cmdModificarValido.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdModificarValido.UseVisualStyleBackColor = True
        '
        'cmdBorrarValido
        '
        Me.cmdBorrarValido.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdBorrarValido.Location = New System.Drawing.Point(850, 78)
        Me.cmdBorrarValido.Name = "cmdBorrarValido"
        Me.cmdBorrarValido.Size = New System.Drawing.Size(99, 28)
        Me.cmdBorrarValido.TabIndex = 5
        Me.cmdBorrarValido.Text = "&Borrar"
        Me.cmdBorrarValido.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdBorrarValido.UseVisualStyleBackColor = True
        '
        'cmdNuevoValido
        '
        Me.cmdNuevoValido.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdNuevoValido.Location = New System.Drawing.Point(850, 10)
        Me.cmdNuevoValido.Name = "cmdNuevoValido"
        Me.cmdNuevoValido.Size = New System.Drawing.Size(99, 28)
        Me.cmdNuevoValido.TabIndex = 1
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
        Me.dgValido.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dgcValidoPeriodo, Me.dgcValidoDescripcion, Me.dgcValidoValido, Me.dgcValidoComentarios})
        Me.dgValido.Location = New System.Drawing.Point(10, 10)
        Me.dgValido.Name = "dgValido"
        Me.dgValido.ReadOnly = True
        Me.dgValido.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgValido.Size = New System.Drawing.Size(834, 390)
        Me.dgValido.TabIndex = 3
        '
        'dgcValidoPeriodo
        '
        Me.dgcValidoPeriodo.DataPropertyName = "PERIODO"
        Me.dgcValidoPeriodo.HeaderText = "PERIODO"
        Me.dgcValidoPeriodo.Name = "dgcValidoPeriodo"
        Me.dgcValidoPeriodo.ReadOnly = True
        '
        'dgcValidoDescripcion
        '
        Me.dgcValidoDescripcion.DataPropertyName = "DESCRIPCION"
        Me.dgcValidoDescripcion.HeaderText = "DESCRIPCION"
        Me.dgcValidoDescripcion.Name = "dgcValidoDescripcion"
        Me.dgcValidoDescripcion.ReadOnly = True
        Me.dgcValidoDescripcion.Width = 200
        '
        'dgcValidoValido
        '
        Me.dgcValidoValido.DataPropertyName = "VALIDO"
        Me.dgcValidoValido.HeaderText = "VALIDO"
        Me.dgcValidoValido.Name = "dgcValidoValido"
        Me.dgcValidoValido.ReadOnly = True
        Me.dgcValidoValido.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgcValidoValido.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.dgcValidoValido.Width = 80
        '
        'dgcValidoComentarios
        '
        Me.dgcValidoComentarios.DataPropertyName = "COMENTARIOS"
        Me.dgcValidoComentarios.HeaderText = "COMENTARIOS"
        Me.dgcValidoComentarios.Name = "dgcValidoComentarios"
        Me.dgcValidoComentarios.ReadOnly = True
        Me.dgcValidoComentarios.Width = 350
        '
        'cmdSalir
        '
        Me.cmdSalir.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdSalir.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdSalir.Location = New System.Drawing.Point(866, 18)
        Me.cmdSalir.Name = "cmdSalir"
        Me.cmdSalir.Size = New System.Drawing.Size(107, 28)
        Me.cmdSalir.TabIndex = 3
        Me.cmdSalir.Text = "&Salir"
        Me.cmdSalir.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdSalir.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox2.Controls.Add(Me.cmdBuscarLegajo)
        Me.GroupBox2.Controls.Add(Me.txtNombre)
        Me.GroupBox2.Controls.Add(Me.txtLegajo)
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(848, 48)
        Me.GroupBox2.TabIndex = 0
        Me.GroupBox2.TabStop = False
        '
        'cmdBuscarLegajo
        '
        Me.cmdBuscarLegajo.BackColor = System.Drawing.Color.Transparent
        Me.cmdBuscarLegajo.BackgroundImage = My.Resources.Resources.Buscar
        Me.cmdBuscarLegajo.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdBuscarLegajo.FlatAppearance.BorderSize = 0
        Me.cmdBuscarLegajo.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdBuscarLegajo.ImageKey = "CP 09.ico"
        Me.cmdBuscarLegajo.Location = New System.Drawing.Point(148, 17)
        Me.cmdBuscarLegajo.Name = "cmdBuscarLegajo"
        Me.cmdBuscarLegajo.Size = New System.Drawing.Size(20, 18)
        Me.cmdBuscarLegajo.TabIndex = 57
        Me.cmdBuscarLegajo.TabStop = False
        Me.cmdBuscarLegajo.UseVisualStyleBackColor = False
        '
        'txtNombre
        '
        Me.txtNombre.Location = New System.Drawing.Point(182, 19)
        Me.txtNombre.Name = "txtNombre"
        Me.txtNombre.Size = New System.Drawing.Size(378, 20)
        Me.txtNombre.TabIndex = 2
        '
        'txtLegajo
        '
        Me.txtLegajo.Location = New System.Drawing.Point(75, 17)
        Me.txtLegajo.Name = "txtLegajo"
        Me.txtLegajo.Size = New System.Drawing.Size(70, 20)
        Me.txtLegajo.TabIndex = 0
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(10, 20)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(39, 13)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "Legajo"
        '
        'dgcPeriodoActivo
        '
        Me.dgcPeriodoActivo.DataPropertyName = "PERIODO"
        Me.dgcPeriodoActivo.HeaderText = "PERIODO"
        Me.dgcPeriodoActivo.Name = "dgcPeriodoActivo"
        Me.dgcPeriodoActivo.ReadOnly = True
        Me.dgcPeriodoActivo.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        '
        'dgcDescripcionActivo
        '
        Me.dgcDescripcionActivo.DataPropertyName = "DESCRIPCION"
        Me.dgcDescripcionActivo.HeaderText = "DESCRIPCION"
        Me.dgcDescripcionActivo.Name = "dgcDescripcionActivo"
        Me.dgcDescripcionActivo.ReadOnly = True
        Me.dgcDescripcionActivo.Width = 200
        '
        'dgcActivoActivo
        '
        Me.dgcActivoActivo.DataPropertyName = "ACTIVO"
        Me.dgcActivoActivo.HeaderText = "ACTIVO"
        Me.dgcActivoActivo.Name = "dgcActivoActivo"
        Me.dgcActivoActivo.ReadOnly = True
        Me.dgcActivoActivo.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgcActivoActivo.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.dgcActivoActivo.Width = 80
        '
        'dgcActivoComentarios
        '
        Me.dgcActivoComentarios.DataPropertyName = "COMENTARIOS"
        Me.dgcActivoComentarios.HeaderText = "COMENTARIOS"
        Me.dgcActivoComentarios.Name = "dgcActivoComentarios"
        Me.dgcActivoComentarios.ReadOnly = True
        Me.dgcActivoComentarios.Width = 350
        '
        'frmLegajosConceptosMensualesPorLegajo
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmdSalir
        Me.ClientSize = New System.Drawing.Size(984, 562)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.cmdSalir)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.GroupBox1)
        Me.KeyPreview = True
        Me.Name = "frmLegajosConceptosMensualesPorLegajo"
        Me.Text = "Conceptos mensuales (Carga por legajo)"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPageActivo.ResumeLayout(False)
        CType(Me.dgActivo, System.ComponentModel.ISupportInitialize).EndInit()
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
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
