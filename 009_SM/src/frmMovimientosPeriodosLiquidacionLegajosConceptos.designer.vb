Partial Class frmMovimientosPeriodosLiquidacionLegajosConceptos
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle17 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle18 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle19 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle20 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle21 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle22 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.cmdBuscarConcepto = New System.Windows.Forms.Button()
        Me.txtDescripcion = New System.Windows.Forms.Label()
        Me.txtCodigo = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPageActivo = New System.Windows.Forms.TabPage()
        Me.cmdImportarPeriodoTodo = New System.Windows.Forms.Button()
        Me.cmdImportarRecibosActivo = New System.Windows.Forms.Button()
        Me.StatusStrip3 = New System.Windows.Forms.StatusStrip()
        Me.CantidadActivoToolStripStatusLabel = New System.Windows.Forms.ToolStripStatusLabel()
        Me.cmdImportarExcelActivo = New System.Windows.Forms.Button()
        Me.cmdAgregarGrupoActivo = New System.Windows.Forms.Button()
        Me.cmdImportarPeriodo = New System.Windows.Forms.Button()
        Me.cmdExportarExcelActivo = New System.Windows.Forms.Button()
        Me.cmdImprimirActivo = New System.Windows.Forms.Button()
        Me.cmdModificarActivo = New System.Windows.Forms.Button()
        Me.cmdBorrarActivo = New System.Windows.Forms.Button()
        Me.cmdNuevoActivo = New System.Windows.Forms.Button()
        Me.dgActivo = New System.Windows.Forms.DataGridView()
        Me.dgcActivoLegajo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcActivoNombre = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcActivo_condicion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcActivo_codigo_categoria = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcActivo_Codigo_area = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcActivoComentarios = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TabPageImporte = New System.Windows.Forms.TabPage()
        Me.cmdImportarPeriodoImporteTodo = New System.Windows.Forms.Button()
        Me.cmdImportarRecibosImporte = New System.Windows.Forms.Button()
        Me.StatusStrip4 = New System.Windows.Forms.StatusStrip()
        Me.CantidadImporteToolStripStatusLabel = New System.Windows.Forms.ToolStripStatusLabel()
        Me.TotalImporteToolStripStatusLabel = New System.Windows.Forms.ToolStripStatusLabel()
        Me.cmdImportarExcelImporte = New System.Windows.Forms.Button()
        Me.cmdAgregarGrupoImporte = New System.Windows.Forms.Button()
        Me.cmdImportarPeriodoImporte = New System.Windows.Forms.Button()
        Me.cmdImprimirImporte = New System.Windows.Forms.Button()
        Me.cmdModificarImporte = New System.Windows.Forms.Button()
        Me.dgImporte = New System.Windows.Forms.DataGridView()
        Me.dgcImporteLegajo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcImporteNombre = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcImporteImporte = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcImporte_condicion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcImporte_codigo_categoria = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcImporte_codigo_area = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcImporteComentarios = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cmdBorrarImporte = New System.Windows.Forms.Button()
        Me.cmdNuevoImporte = New System.Windows.Forms.Button()
        Me.cmdExportarExcelImporte = New System.Windows.Forms.Button()
        Me.TabPagePorcentaje = New System.Windows.Forms.TabPage()
        Me.cmdImportarPeriodoPorcentajeTodo = New System.Windows.Forms.Button()
        Me.cmdImportarRecibosPorcentaje = New System.Windows.Forms.Button()
        Me.StatusStrip5 = New System.Windows.Forms.StatusStrip()
        Me.CantidadPorcentajeToolStripStatusLabel = New System.Windows.Forms.ToolStripStatusLabel()
        Me.TotalPorcentajeToolStripStatusLabel = New System.Windows.Forms.ToolStripStatusLabel()
        Me.cmdImportarExcelPorcentaje = New System.Windows.Forms.Button()
        Me.cmdAgregarGrupoPorcentaje = New System.Windows.Forms.Button()
        Me.cmdImportarPeriodoPorcentaje = New System.Windows.Forms.Button()
        Me.cmdImprimirPorcentaje = New System.Windows.Forms.Button()
        Me.cmdModificarPorcentaje = New System.Windows.Forms.Button()
        Me.cmdBorrarPorcentaje = New System.Windows.Forms.Button()
        Me.cmdNuevoPorcentaje = New System.Windows.Forms.Button()
        Me.dgPorcentaje = New System.Windows.Forms.DataGridView()
        Me.dgcPorcentajeLegajo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcPorcentajeNombre = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcPorcentajePorcentaje = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcPorcentaje_condicion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcPorcentaje_codigo_categoria = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcPorcentaje_codigo_area = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcPorcentajeComentarios = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cmdExportarExcelPorcentaje = New System.Windows.Forms.Button()
        Me.TabPagePrecio = New System.Windows.Forms.TabPage()
        Me.cmdImportarPeriodoPrecioTodo = New System.Windows.Forms.Button()
        Me.cmdImportarRecibosPrecio = New System.Windows.Forms.Button()
        Me.StatusStrip6 = New System.Windows.Forms.StatusStrip()
        Me.CantidadPrecioToolStripStatusLabel = New System.Windows.Forms.ToolStripStatusLabel()
        Me.TotalPrecioToolStripStatusLabel = New System.Windows.Forms.ToolStripStatusLabel()
        Me.cmdImportarExcelPrecio = New System.Windows.Forms.Button()
        Me.cmdAgregarGrupoPrecio = New System.Windows.Forms.Button()
        Me.cmdImportarPeriodoPrecio = New System.Windows.Forms.Button()
        Me.cmdImprimirPrecio = New System.Windows.Forms.Button()
        Me.cmdModificarPrecio = New System.Windows.Forms.Button()
        Me.cmdBorrarPrecio = New System.Windows.Forms.Button()
        Me.cmdNuevoPrecio = New System.Windows.Forms.Button()
        Me.dgPrecio = New System.Windows.Forms.DataGridView()
        Me.dgcPrecioLegajo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcPrecioNombre = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcPrecioPrecio = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcPrecio_condicion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcPrecio_codigo_categoria = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcPrecio_codigo_area = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcPrecioComentarios = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column8 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cmdExportarExcelPrecio = New System.Windows.Forms.Button()
        Me.TabPageCantidad = New System.Windows.Forms.TabPage()
        Me.cmdImportarPeriodoCantidadTodo = New System.Windows.Forms.Button()
        Me.cmdImportar_desde_tp = New System.Windows.Forms.Button()
        Me.cmdImportarRecibosCantidad = New System.Windows.Forms.Button()
        Me.StatusStrip7 = New System.Windows.Forms.StatusStrip()
        Me.CantidadCantidadToolStripStatusLabel = New System.Windows.Forms.ToolStripStatusLabel()
        Me.TotalCantidadToolStripStatusLabel3 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.cmdImportarCantidad = New System.Windows.Forms.Button()
        Me.cmdAgregarGrupoCantidad = New System.Windows.Forms.Button()
        Me.cmdImportarPeriodoCantidad = New System.Windows.Forms.Button()
        Me.cmdExportarExcelCantidad = New System.Windows.Forms.Button()
        Me.cmdImprimirCantidad = New System.Windows.Forms.Button()
        Me.cmdModificarCantidad = New System.Windows.Forms.Button()
        Me.cmdBorrarCantidad = New System.Windows.Forms.Button()
        Me.cmdNuevoCantidad = New System.Windows.Forms.Button()
        Me.dgCantidad = New System.Windows.Forms.DataGridView()
        Me.dgcCantidadLegajo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcCantidadNombre = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcCantidadCantidad = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcCantidad_condicion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcCantidad_codigo_categoria = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcCantidad_codigo_area = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcCantidadComentarios = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column9 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column10 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TabPageMonto = New System.Windows.Forms.TabPage()
        Me.cmdImportarRecibosMonto = New System.Windows.Forms.Button()
        Me.StatusStrip2 = New System.Windows.Forms.StatusStrip()
        Me.CantidadMontoToolStripStatusLabel = New System.Windows.Forms.ToolStripStatusLabel()
        Me.TotalMontoToolStripStatusLabel = New System.Windows.Forms.ToolStripStatusLabel()
        Me.cmdImportarExcelMonto = New System.Windows.Forms.Button()
        Me.cmdAgregarGrupoMonto = New System.Windows.Forms.Button()
        Me.cmdImportarPeriodoMonto = New System.Windows.Forms.Button()
        Me.cmdImprimirMonto = New System.Windows.Forms.Button()
        Me.cmdModificarMonto = New System.Windows.Forms.Button()
        Me.cmdBorrarMonto = New System.Windows.Forms.Button()
        Me.cmdNuevoMonto = New System.Windows.Forms.Button()
        Me.dgMonto = New System.Windows.Forms.DataGridView()
        Me.dgcMontoLegajo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcMontoNombre = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcMontoMonto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcMonto_condicion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcMonto_codigo_categoria = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcMonto_codigo_area = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcMontoComentarios = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column11 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column12 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cmdExportarExcelMonto = New System.Windows.Forms.Button()
        Me.TabPageIncluir = New System.Windows.Forms.TabPage()
        Me.cmdImportarRecibosIncluir = New System.Windows.Forms.Button()
        Me.StatusStrip8 = New System.Windows.Forms.StatusStrip()
        Me.CantidadIncluirToolStripStatusLabel = New System.Windows.Forms.ToolStripStatusLabel()
        Me.cmdImportarExcelIncluir = New System.Windows.Forms.Button()
        Me.cmdAgregarGrupoIncluir = New System.Windows.Forms.Button()
        Me.cmdImportarPeriodoIncluir = New System.Windows.Forms.Button()
        Me.cmdExportarExcelIncluir = New System.Windows.Forms.Button()
        Me.cmdImprimirIncluir = New System.Windows.Forms.Button()
        Me.cmdModificarIncluir = New System.Windows.Forms.Button()
        Me.cmdBorrarIncluir = New System.Windows.Forms.Button()
        Me.cmdNuevoIncluir = New System.Windows.Forms.Button()
        Me.dgIncluir = New System.Windows.Forms.DataGridView()
        Me.dgcIncluirLegajo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcIncluirNombre = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcIncluirIncluir = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.dgcIncluir_condicion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcIncluir_codigo_categoria = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcIncluir_codigo_area = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcIncluirComentarios = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column13 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column14 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TabPageValido = New System.Windows.Forms.TabPage()
        Me.cmdImportarRecibosValido = New System.Windows.Forms.Button()
        Me.StatusStrip9 = New System.Windows.Forms.StatusStrip()
        Me.CantidadValidoToolStripStatusLabel = New System.Windows.Forms.ToolStripStatusLabel()
        Me.cmdImportarExcelValido = New System.Windows.Forms.Button()
        Me.cmdAgregarGrupoValido = New System.Windows.Forms.Button()
        Me.cmdImportarPeriodoValido = New System.Windows.Forms.Button()
        Me.cmdExportarExcelValido = New System.Windows.Forms.Button()
        Me.cmdImprimirValido = New System.Windows.Forms.Button()
        Me.cmdModificarValido = New System.Windows.Forms.Button()
        Me.cmdBorrarValido = New System.Windows.Forms.Button()
        Me.cmdNuevoValido = New System.Windows.Forms.Button()
        Me.dgValido = New System.Windows.Forms.DataGridView()
        Me.dgcValidoLegajo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcValidoNombre = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcValidoValido = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.dgcValido_condicion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcValidoComentarios = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column15 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column16 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TabPageResumen = New System.Windows.Forms.TabPage()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.dgResumen = New System.Windows.Forms.DataGridView()
        Me.dgcCodigo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcDescripcion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cmdSalir = New System.Windows.Forms.Button()
        Me.SaveDlg = New System.Windows.Forms.SaveFileDialog()
        Me.OpenDlg = New System.Windows.Forms.OpenFileDialog()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.BarraToolStripProgressBar = New System.Windows.Forms.ToolStripProgressBar()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.cmdBuscarPeriodo = New System.Windows.Forms.Button()
        Me.txtPeriodo = New System.Windows.Forms.MaskedTextBox()
        Me.txtDescripcion_periodo = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.cmdImportarPeriodoMontoTodo = New System.Windows.Forms.Button()
        Me.cmdImportarPeriodoIncluirTodo = New System.Windows.Forms.Button()
        Me.cmdImportarPeriodoValidoTodo = New System.Windows.Forms.Button()
        Me.GroupBox1.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPageActivo.SuspendLayout()
        Me.StatusStrip3.SuspendLayout()
        CType(Me.dgActivo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPageImporte.SuspendLayout()
        Me.StatusStrip4.SuspendLayout()
        CType(Me.dgImporte, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPagePorcentaje.SuspendLayout()
        Me.StatusStrip5.SuspendLayout()
        CType(Me.dgPorcentaje, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPagePrecio.SuspendLayout()
        Me.StatusStrip6.SuspendLayout()
        CType(Me.dgPrecio, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPageCantidad.SuspendLayout()
        Me.StatusStrip7.SuspendLayout()
        CType(Me.dgCantidad, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPageMonto.SuspendLayout()
        Me.StatusStrip2.SuspendLayout()
        CType(Me.dgMonto, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPageIncluir.SuspendLayout()
        Me.StatusStrip8.SuspendLayout()
        CType(Me.dgIncluir, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPageValido.SuspendLayout()
        Me.StatusStrip9.SuspendLayout()
        CType(Me.dgValido, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPageResumen.SuspendLayout()
        CType(Me.dgResumen, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.StatusStrip1.SuspendLayout()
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
        Me.GroupBox1.Location = New System.Drawing.Point(12, 58)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(960, 38)
        Me.GroupBox1.TabIndex = 1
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
        Me.cmdBuscarConcepto.Location = New System.Drawing.Point(151, 14)
        Me.cmdBuscarConcepto.Name = "cmdBuscarConcepto"
        Me.cmdBuscarConcepto.Size = New System.Drawing.Size(20, 18)
        Me.cmdBuscarConcepto.TabIndex = 13
        Me.cmdBuscarConcepto.TabStop = False
        Me.cmdBuscarConcepto.UseVisualStyleBackColor = False
        '
        'txtDescripcion
        '
        Me.txtDescripcion.Location = New System.Drawing.Point(182, 14)
        Me.txtDescripcion.Name = "txtDescripcion"
        Me.txtDescripcion.Size = New System.Drawing.Size(343, 20)
        Me.txtDescripcion.TabIndex = 2
        '
        'txtCodigo
        '
        Me.txtCodigo.Location = New System.Drawing.Point(75, 13)
        Me.txtCodigo.Name = "txtCodigo"
        Me.txtCodigo.Size = New System.Drawing.Size(70, 20)
        Me.txtCodigo.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(7, 15)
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
        Me.TabControl1.Controls.Add(Me.TabPageResumen)
        Me.TabControl1.Location = New System.Drawing.Point(12, 104)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(960, 433)
        Me.TabControl1.TabIndex = 2
        Me.TabControl1.TabStop = False
        '
        'TabPageActivo
        '
        Me.TabPageActivo.Controls.Add(Me.cmdImportarPeriodoTodo)
        Me.TabPageActivo.Controls.Add(Me.cmdImportarRecibosActivo)
        Me.TabPageActivo.Controls.Add(Me.StatusStrip3)
        Me.TabPageActivo.Controls.Add(Me.cmdImportarExcelActivo)
        Me.TabPageActivo.Controls.Add(Me.cmdAgregarGrupoActivo)
        Me.TabPageActivo.Controls.Add(Me.cmdImportarPeriodo)
        Me.TabPageActivo.Controls.Add(Me.cmdExportarExcelActivo)
        Me.TabPageActivo.Controls.Add(Me.cmdImprimirActivo)
        Me.TabPageActivo.Controls.Add(Me.cmdModificarActivo)
        Me.TabPageActivo.Controls.Add(Me.cmdBorrarActivo)
        Me.TabPageActivo.Controls.Add(Me.cmdNuevoActivo)
        Me.TabPageActivo.Controls.Add(Me.dgActivo)
        Me.TabPageActivo.Location = New System.Drawing.Point(4, 22)
        Me.TabPageActivo.Name = "TabPageActivo"
        Me.TabPageActivo.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageActivo.Size = New System.Drawing.Size(952, 407)
        Me.TabPageActivo.TabIndex = 10
        Me.TabPageActivo.Text = "Activo"
        Me.TabPageActivo.UseVisualStyleBackColor = True
        '
        'cmdImportarPeriodoTodo
        '
        Me.cmdImportarPeriodoTodo.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdImportarPeriodoTodo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdImportarPeriodoTodo.Location = New System.Drawing.Point(850, 174)
        Me.cmdImportarPeriodoTodo.Name = "cmdImportarPeriodoTodo"
        Me.cmdImportarPeriodoTodo.Size = New System.Drawing.Size(99, 48)
        Me.cmdImportarPeriodoTodo.TabIndex = 93
        Me.cmdImportarPeriodoTodo.Text = "&Copiar todo"
        Me.cmdImportarPeriodoTodo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdImportarPeriodoTodo.UseVisualStyleBackColor = True
        '
        'cmdImportarRecibosActivo
        '
        Me.cmdImportarRecibosActivo.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdImportarRecibosActivo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdImportarRecibosActivo.Location = New System.Drawing.Point(850, 267)
        Me.cmdImportarRecibosActivo.Name = "cmdImportarRecibosActivo"
        Me.cmdImportarRecibosActivo.Size = New System.Drawing.Size(99, 43)
        Me.cmdImportarRecibosActivo.TabIndex = 92
        Me.cmdImportarRecibosActivo.Text = "&Importar desde Recibo"
        Me.cmdImportarRecibosActivo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdImportarRecibosActivo.UseVisualStyleBackColor = True
        '
        'StatusStrip3
        '
        Me.StatusStrip3.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CantidadActivoToolStripStatusLabel})
        Me.StatusStrip3.Location = New System.Drawing.Point(3, 380)
        Me.StatusStrip3.Name = "StatusStrip3"
        Me.StatusStrip3.Size = New System.Drawing.Size(946, 24)
        Me.StatusStrip3.TabIndex = 91
        Me.StatusStrip3.Text = "StatusStrip3"
        '
        'CantidadActivoToolStripStatusLabel
        '
        Me.CantidadActivoToolStripStatusLabel.AutoSize = False
        Me.CantidadActivoToolStripStatusLabel.Name = "CantidadActivoToolStripStatusLabel"
        Me.CantidadActivoToolStripStatusLabel.Size = New System.Drawing.Size(200, 19)
        Me.CantidadActivoToolStripStatusLabel.Text = "CANTIDAD:"
        Me.CantidadActivoToolStripStatusLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmdImportarExcelActivo
        '
        Me.cmdImportarExcelActivo.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdImportarExcelActivo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdImportarExcelActivo.Location = New System.Drawing.Point(850, 223)
        Me.cmdImportarExcelActivo.Name = "cmdImportarExcelActivo"
        Me.cmdImportarExcelActivo.Size = New System.Drawing.Size(99, 43)
        Me.cmdImportarExcelActivo.TabIndex = 87
        Me.cmdImportarExcelActivo.Text = "&Importar desde Excel"
        Me.cmdImportarExcelActivo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdImportarExcelActivo.UseVisualStyleBackColor = True
        '
        'cmdAgregarGrupoActivo
        '
        Me.cmdAgregarGrupoActivo.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdAgregarGrupoActivo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdAgregarGrupoActivo.Location = New System.Drawing.Point(850, 94)
        Me.cmdAgregarGrupoActivo.Name = "cmdAgregarGrupoActivo"
        Me.cmdAgregarGrupoActivo.Size = New System.Drawing.Size(99, 28)
        Me.cmdAgregarGrupoActivo.TabIndex = 86
        Me.cmdAgregarGrupoActivo.Text = "&Agregar grupo"
        Me.cmdAgregarGrupoActivo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdAgregarGrupoActivo.UseVisualStyleBackColor = True
        '
        'cmdImportarPeriodo
        '
        Me.cmdImportarPeriodo.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdImportarPeriodo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdImportarPeriodo.Location = New System.Drawing.Point(850, 124)
        Me.cmdImportarPeriodo.Name = "cmdImportarPeriodo"
        Me.cmdImportarPeriodo.Size = New System.Drawing.Size(99, 48)
        Me.cmdImportarPeriodo.TabIndex = 85
        Me.cmdImportarPeriodo.Text = "&Importar de otro período"
        Me.cmdImportarPeriodo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdImportarPeriodo.UseVisualStyleBackColor = True
        '
        'cmdExportarExcelActivo
        '
        Me.cmdExportarExcelActivo.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdExportarExcelActivo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdExportarExcelActivo.Location = New System.Drawing.Point(850, 346)
        Me.cmdExportarExcelActivo.Name = "cmdExportarExcelActivo"
        Me.cmdExportarExcelActivo.Size = New System.Drawing.Size(99, 28)
        Me.cmdExportarExcelActivo.TabIndex = 84
        Me.cmdExportarExcelActivo.Text = "&Exportar a Excel"
        Me.cmdExportarExcelActivo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdExportarExcelActivo.UseVisualStyleBackColor = True
        '
        'cmdImprimirActivo
        '
        Me.cmdImprimirActivo.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdImprimirActivo.Location = New System.Drawing.Point(850, 314)
        Me.cmdImprimirActivo.Name = "cmdImprimirActivo"
        Me.cmdImprimirActivo.Size = New System.Drawing.Size(99, 28)
        Me.cmdImprimirActivo.TabIndex = 83
        Me.cmdImprimirActivo.Text = "&Imprimir"
        Me.cmdImprimirActivo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdImprimirActivo.UseVisualStyleBackColor = True
        '
        'cmdModificarActivo
        '
        Me.cmdModificarActivo.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdModificarActivo.Location = New System.Drawing.Point(850, 35)
        Me.cmdModificarActivo.Name = "cmdModificarActivo"
        Me.cmdModificarActivo.Size = New System.Drawing.Size(99, 28)
        Me.cmdModificarActivo.TabIndex = 82
        Me.cmdModificarActivo.Text = "&Modificar..."
        Me.cmdModificarActivo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdModificarActivo.UseVisualStyleBackColor = True
        '
        'cmdBorrarActivo
        '
        Me.cmdBorrarActivo.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdBorrarActivo.Location = New System.Drawing.Point(850, 64)
        Me.cmdBorrarActivo.Name = "cmdBorrarActivo"
        Me.cmdBorrarActivo.Size = New System.Drawing.Size(99, 28)
        Me.cmdBorrarActivo.TabIndex = 81
        Me.cmdBorrarActivo.Text = "&Borrar"
        Me.cmdBorrarActivo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdBorrarActivo.UseVisualStyleBackColor = True
        '
        'cmdNuevoActivo
        '
        Me.cmdNuevoActivo.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdNuevoActivo.Location = New System.Drawing.Point(850, 6)
        Me.cmdNuevoActivo.Name = "cmdNuevoActivo"
        Me.cmdNuevoActivo.Size = New System.Drawing.Size(99, 28)
        Me.cmdNuevoActivo.TabIndex = 80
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
        Me.dgActivo.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dgcActivoLegajo, Me.dgcActivoNombre, Me.dgcActivo_condicion, Me.dgcActivo_codigo_categoria, Me.dgcActivo_Codigo_area, Me.dgcActivoComentarios, Me.Column1, Me.Column2})
        Me.dgActivo.Location = New System.Drawing.Point(10, 6)
        Me.dgActivo.Name = "dgActivo"
        Me.dgActivo.ReadOnly = True
        Me.dgActivo.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgActivo.Size = New System.Drawing.Size(834, 370)
        Me.dgActivo.TabIndex = 90
        '
        'dgcActivoLegajo
        '
        Me.dgcActivoLegajo.DataPropertyName = "LEGAJO"
        Me.dgcActivoLegajo.Frozen = True
        Me.dgcActivoLegajo.HeaderText = "LEGAJO"
        Me.dgcActivoLegajo.Name = "dgcActivoLegajo"
        Me.dgcActivoLegajo.ReadOnly = True
        '
        'dgcActivoNombre
        '
        Me.dgcActivoNombre.DataPropertyName = "NOMBRE"
        Me.dgcActivoNombre.Frozen = True
        Me.dgcActivoNombre.HeaderText = "NOMBRE"
        Me.dgcActivoNombre.Name = "dgcActivoNombre"
        Me.dgcActivoNombre.ReadOnly = True
        Me.dgcActivoNombre.Width = 200
        '
        'dgcActivo_condicion
        '
        Me.dgcActivo_condicion.DataPropertyName = "CONDICION"
        Me.dgcActivo_condicion.HeaderText = "CONDICION"
        Me.dgcActivo_condicion.Name = "dgcActivo_condicion"
        Me.dgcActivo_condicion.ReadOnly = True
        Me.dgcActivo_condicion.Visible = False
        '
        'dgcActivo_codigo_categoria
        '
        Me.dgcActivo_codigo_categoria.DataPropertyName = "CODIGO_CATEGORIA"
        Me.dgcActivo_codigo_categoria.HeaderText = "CATEGORIA"
        Me.dgcActivo_codigo_categoria.Name = "dgcActivo_codigo_categoria"
        Me.dgcActivo_codigo_categoria.ReadOnly = True
        Me.dgcActivo_codigo_categoria.Visible = False
        '
        'dgcActivo_Codigo_area
        '
        Me.dgcActivo_Codigo_area.DataPropertyName = "CODIGO_AREA"
        Me.dgcActivo_Codigo_area.HeaderText = "AREA"
        Me.dgcActivo_Codigo_area.Name = "dgcActivo_Codigo_area"
        Me.dgcActivo_Codigo_area.ReadOnly = True
        Me.dgcActivo_Codigo_area.Visible = False
        '
        'dgcActivoComentarios
        '
        Me.dgcActivoComentarios.DataPropertyName = "COMENTARIOS"
        Me.dgcActivoComentarios.HeaderText = "COMENTARIOS"
        Me.dgcActivoComentarios.Name = "dgcActivoComentarios"
        Me.dgcActivoComentarios.ReadOnly = True
        Me.dgcActivoComentarios.Width = 450
        '
        'Column1
        '
        Me.Column1.DataPropertyName = "F_ALTA"
        DataGridViewCellStyle1.Format = "d"
        Me.Column1.DefaultCellStyle = DataGridViewCellStyle1
        Me.Column1.HeaderText = "F.ALTA"
        Me.Column1.Name = "Column1"
        Me.Column1.ReadOnly = True
        '
        'Column2
        '
        Me.Column2.DataPropertyName = "F_MODI"
        DataGridViewCellStyle2.Format = "d"
        Me.Column2.DefaultCellStyle = DataGridViewCellStyle2
        Me.Column2.HeaderText = "F.MODI"
        Me.Column2.Name = "Column2"
        Me.Column2.ReadOnly = True
        '
        'TabPageImporte
        '
        Me.TabPageImporte.Controls.Add(Me.cmdImportarPeriodoImporteTodo)
        Me.TabPageImporte.Controls.Add(Me.cmdImportarRecibosImporte)
        Me.TabPageImporte.Controls.Add(Me.StatusStrip4)
        Me.TabPageImporte.Controls.Add(Me.cmdImportarExcelImporte)
        Me.TabPageImporte.Controls.Add(Me.cmdAgregarGrupoImporte)
        Me.TabPageImporte.Controls.Add(Me.cmdImportarPeriodoImporte)
        Me.TabPageImporte.Controls.Add(Me.cmdImprimirImporte)
        Me.TabPageImporte.Controls.Add(Me.cmdModificarImporte)
        Me.TabPageImporte.Controls.Add(Me.dgImporte)
        Me.TabPageImporte.Controls.Add(Me.cmdBorrarImporte)
        Me.TabPageImporte.Controls.Add(Me.cmdNuevoImporte)
        Me.TabPageImporte.Controls.Add(Me.cmdExportarExcelImporte)
        Me.TabPageImporte.Location = New System.Drawing.Point(4, 22)
        Me.TabPageImporte.Name = "TabPageImporte"
        Me.TabPageImporte.Size = New System.Drawing.Size(952, 407)
        Me.TabPageImporte.TabIndex = 2
        Me.TabPageImporte.Text = "Importe"
        Me.TabPageImporte.UseVisualStyleBackColor = True
        '
        'cmdImportarPeriodoImporteTodo
        '
        Me.cmdImportarPeriodoImporteTodo.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdImportarPeriodoImporteTodo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdImportarPeriodoImporteTodo.Location = New System.Drawing.Point(850, 179)
        Me.cmdImportarPeriodoImporteTodo.Name = "cmdImportarPeriodoImporteTodo"
        Me.cmdImportarPeriodoImporteTodo.Size = New System.Drawing.Size(99, 48)
        Me.cmdImportarPeriodoImporteTodo.TabIndex = 94
        Me.cmdImportarPeriodoImporteTodo.Text = "&Copiar todo"
        Me.cmdImportarPeriodoImporteTodo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdImportarPeriodoImporteTodo.UseVisualStyleBackColor = True
        '
        'cmdImportarRecibosImporte
        '
        Me.cmdImportarRecibosImporte.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdImportarRecibosImporte.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdImportarRecibosImporte.Location = New System.Drawing.Point(850, 271)
        Me.cmdImportarRecibosImporte.Name = "cmdImportarRecibosImporte"
        Me.cmdImportarRecibosImporte.Size = New System.Drawing.Size(99, 43)
        Me.cmdImportarRecibosImporte.TabIndex = 93
        Me.cmdImportarRecibosImporte.Text = "&Importar desde Recibo"
        Me.cmdImportarRecibosImporte.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdImportarRecibosImporte.UseVisualStyleBackColor = True
        '
        'StatusStrip4
        '
        Me.StatusStrip4.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CantidadImporteToolStripStatusLabel, Me.TotalImporteToolStripStatusLabel})
        Me.StatusStrip4.Location = New System.Drawing.Point(0, 383)
        Me.StatusStrip4.Name = "StatusStrip4"
        Me.StatusStrip4.Size = New System.Drawing.Size(952, 24)
        Me.StatusStrip4.TabIndex = 86
        Me.StatusStrip4.Text = "StatusStrip4"
        '
        'CantidadImporteToolStripStatusLabel
        '
        Me.CantidadImporteToolStripStatusLabel.AutoSize = False
        Me.CantidadImporteToolStripStatusLabel.Name = "CantidadImporteToolStripStatusLabel"
        Me.CantidadImporteToolStripStatusLabel.Size = New System.Drawing.Size(200, 19)
        Me.CantidadImporteToolStripStatusLabel.Text = "CANTIDAD:"
        Me.CantidadImporteToolStripStatusLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TotalImporteToolStripStatusLabel
        '
        Me.TotalImporteToolStripStatusLabel.AutoSize = False
        Me.TotalImporteToolStripStatusLabel.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Left
        Me.TotalImporteToolStripStatusLabel.Name = "TotalImporteToolStripStatusLabel"
        Me.TotalImporteToolStripStatusLabel.Size = New System.Drawing.Size(200, 19)
        Me.TotalImporteToolStripStatusLabel.Text = "TOTAL:"
        Me.TotalImporteToolStripStatusLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmdImportarExcelImporte
        '
        Me.cmdImportarExcelImporte.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdImportarExcelImporte.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdImportarExcelImporte.Location = New System.Drawing.Point(850, 226)
        Me.cmdImportarExcelImporte.Name = "cmdImportarExcelImporte"
        Me.cmdImportarExcelImporte.Size = New System.Drawing.Size(99, 43)
        Me.cmdImportarExcelImporte.TabIndex = 79
        Me.cmdImportarExcelImporte.Text = "&Importar desde Excel"
        Me.cmdImportarExcelImporte.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdImportarExcelImporte.UseVisualStyleBackColor = True
        '
        'cmdAgregarGrupoImporte
        '
        Me.cmdAgregarGrupoImporte.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdAgregarGrupoImporte.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdAgregarGrupoImporte.Location = New System.Drawing.Point(850, 100)
        Me.cmdAgregarGrupoImporte.Name = "cmdAgregarGrupoImporte"
        Me.cmdAgregarGrupoImporte.Size = New System.Drawing.Size(99, 28)
        Me.cmdAgregarGrupoImporte.TabIndex = 78
        Me.cmdAgregarGrupoImporte.Text = "&Agregar grupo"
        Me.cmdAgregarGrupoImporte.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdAgregarGrupoImporte.UseVisualStyleBackColor = True
        '
        'cmdImportarPeriodoImporte
        '
        Me.cmdImportarPeriodoImporte.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdImportarPeriodoImporte.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdImportarPeriodoImporte.Location = New System.Drawing.Point(850, 130)
        Me.cmdImportarPeriodoImporte.Name = "cmdImportarPeriodoImporte"
        Me.cmdImportarPeriodoImporte.Size = New System.Drawing.Size(99, 48)
        Me.cmdImportarPeriodoImporte.TabIndex = 75
        Me.cmdImportarPeriodoImporte.Text = "&Importar de otro período"
        Me.cmdImportarPeriodoImporte.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdImportarPeriodoImporte.UseVisualStyleBackColor = True
        '
        'cmdImprimirImporte
        '
        Me.cmdImprimirImporte.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdImprimirImporte.Location = New System.Drawing.Point(850, 317)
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
        Me.cmdModificarImporte.Location = New System.Drawing.Point(850, 39)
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
        Me.dgImporte.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dgcImporteLegajo, Me.dgcImporteNombre, Me.dgcImporteImporte, Me.dgcImporte_condicion, Me.dgcImporte_codigo_categoria, Me.dgcImporte_codigo_area, Me.dgcImporteComentarios, Me.Column3, Me.Column4})
        Me.dgImporte.Location = New System.Drawing.Point(10, 10)
        Me.dgImporte.Name = "dgImporte"
        Me.dgImporte.ReadOnly = True
        Me.dgImporte.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgImporte.Size = New System.Drawing.Size(834, 364)
        Me.dgImporte.TabIndex = 3
        '
        'dgcImporteLegajo
        '
        Me.dgcImporteLegajo.DataPropertyName = "LEGAJO"
        Me.dgcImporteLegajo.HeaderText = "LEGAJO"
        Me.dgcImporteLegajo.Name = "dgcImporteLegajo"
        Me.dgcImporteLegajo.ReadOnly = True
        '
        'dgcImporteNombre
        '
        Me.dgcImporteNombre.DataPropertyName = "NOMBRE"
        Me.dgcImporteNombre.HeaderText = "NOMBRE"
        Me.dgcImporteNombre.Name = "dgcImporteNombre"
        Me.dgcImporteNombre.ReadOnly = True
        Me.dgcImporteNombre.Width = 200
        '
        'dgcImporteImporte
        '
        Me.dgcImporteImporte.DataPropertyName = "IMPORTE"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle3.Format = "0.00########"
        Me.dgcImporteImporte.DefaultCellStyle = DataGridViewCellStyle3
        Me.dgcImporteImporte.HeaderText = "IMPORTE"
        Me.dgcImporteImporte.Name = "dgcImporteImporte"
        Me.dgcImporteImporte.ReadOnly = True
        '
        'dgcImporte_condicion
        '
        Me.dgcImporte_condicion.DataPropertyName = "CODIGO_CONDICION"
        Me.dgcImporte_condicion.HeaderText = "CONDICION"
        Me.dgcImporte_condicion.Name = "dgcImporte_condicion"
        Me.dgcImporte_condicion.ReadOnly = True
        Me.dgcImporte_condicion.Visible = False
        '
        'dgcImporte_codigo_categoria
        '
        Me.dgcImporte_codigo_categoria.DataPropertyName = "CODIGO_CATEGORIA"
        Me.dgcImporte_codigo_categoria.HeaderText = "CATEGORIA"
        Me.dgcImporte_codigo_categoria.Name = "dgcImporte_codigo_categoria"
        Me.dgcImporte_codigo_categoria.ReadOnly = True
        Me.dgcImporte_codigo_categoria.Visible = False
        '
        'dgcImporte_codigo_area
        '
        Me.dgcImporte_codigo_area.DataPropertyName = "CODIGO_AREA"
        Me.dgcImporte_codigo_area.HeaderText = "AREA"
        Me.dgcImporte_codigo_area.Name = "dgcImporte_codigo_area"
        Me.dgcImporte_codigo_area.ReadOnly = True
        Me.dgcImporte_codigo_area.Visible = False
        '
        'dgcImporteComentarios
        '
        Me.dgcImporteComentarios.DataPropertyName = "COMENTARIOS"
        Me.dgcImporteComentarios.HeaderText = "COMENTARIOS"
        Me.dgcImporteComentarios.Name = "dgcImporteComentarios"
        Me.dgcImporteComentarios.ReadOnly = True
        Me.dgcImporteComentarios.Width = 350
        '
        'Column3
        '
        Me.Column3.DataPropertyName = "F_ALTA"
        DataGridViewCellStyle4.Format = "d"
        Me.Column3.DefaultCellStyle = DataGridViewCellStyle4
        Me.Column3.HeaderText = "F.ALTA"
        Me.Column3.Name = "Column3"
        Me.Column3.ReadOnly = True
        '
        'Column4
        '
        Me.Column4.DataPropertyName = "F_MODI"
        DataGridViewCellStyle5.Format = "d"
        Me.Column4.DefaultCellStyle = DataGridViewCellStyle5
        Me.Column4.HeaderText = "F.MODI"
        Me.Column4.Name = "Column4"
        Me.Column4.ReadOnly = True
        '
        'cmdBorrarImporte
        '
        Me.cmdBorrarImporte.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdBorrarImporte.Location = New System.Drawing.Point(850, 70)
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
        Me.cmdNuevoImporte.Location = New System.Drawing.Point(850, 9)
        Me.cmdNuevoImporte.Name = "cmdNuevoImporte"
        Me.cmdNuevoImporte.Size = New System.Drawing.Size(99, 28)
        Me.cmdNuevoImporte.TabIndex = 1
        Me.cmdNuevoImporte.Text = "&Nuevo..."
        Me.cmdNuevoImporte.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdNuevoImporte.UseVisualStyleBackColor = True
        '
        'cmdExportarExcelImporte
        '
        Me.cmdExportarExcelImporte.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdExportarExcelImporte.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdExportarExcelImporte.Location = New System.Drawing.Point(850, 346)
        Me.cmdExportarExcelImporte.Name = "cmdExportarExcelImporte"
        Me.cmdExportarExcelImporte.Size = New System.Drawing.Size(99, 28)
        Me.cmdExportarExcelImporte.TabIndex = 74
        Me.cmdExportarExcelImporte.Text = "&Exportar a Excel"
        Me.cmdExportarExcelImporte.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdExportarExcelImporte.UseVisualStyleBackColor = True
        '
        'TabPagePorcentaje
        '
        Me.TabPagePorcentaje.Controls.Add(Me.cmdImportarPeriodoPorcentajeTodo)
        Me.TabPagePorcentaje.Controls.Add(Me.cmdImportarRecibosPorcentaje)
        Me.TabPagePorcentaje.Controls.Add(Me.StatusStrip5)
        Me.TabPagePorcentaje.Controls.Add(Me.cmdImportarExcelPorcentaje)
        Me.TabPagePorcentaje.Controls.Add(Me.cmdAgregarGrupoPorcentaje)
        Me.TabPagePorcentaje.Controls.Add(Me.cmdImportarPeriodoPorcentaje)
        Me.TabPagePorcentaje.Controls.Add(Me.cmdImprimirPorcentaje)
        Me.TabPagePorcentaje.Controls.Add(Me.cmdModificarPorcentaje)
        Me.TabPagePorcentaje.Controls.Add(Me.cmdBorrarPorcentaje)
        Me.TabPagePorcentaje.Controls.Add(Me.cmdNuevoPorcentaje)
        Me.TabPagePorcentaje.Controls.Add(Me.dgPorcentaje)
        Me.TabPagePorcentaje.Controls.Add(Me.cmdExportarExcelPorcentaje)
        Me.TabPagePorcentaje.Location = New System.Drawing.Point(4, 22)
        Me.TabPagePorcentaje.Name = "TabPagePorcentaje"
        Me.TabPagePorcentaje.Size = New System.Drawing.Size(952, 407)
        Me.TabPagePorcentaje.TabIndex = 3
        Me.TabPagePorcentaje.Text = "Porcentaje"
        Me.TabPagePorcentaje.UseVisualStyleBackColor = True
        '
        'cmdImportarPeriodoPorcentajeTodo
        '
        Me.cmdImportarPeriodoPorcentajeTodo.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdImportarPeriodoPorcentajeTodo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdImportarPeriodoPorcentajeTodo.Location = New System.Drawing.Point(850, 180)
        Me.cmdImportarPeriodoPorcentajeTodo.Name = "cmdImportarPeriodoPorcentajeTodo"
        Me.cmdImportarPeriodoPorcentajeTodo.Size = New System.Drawing.Size(99, 48)
        Me.cmdImportarPeriodoPorcentajeTodo.TabIndex = 95
        Me.cmdImportarPeriodoPorcentajeTodo.Text = "&Copiar todo"
        Me.cmdImportarPeriodoPorcentajeTodo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdImportarPeriodoPorcentajeTodo.UseVisualStyleBackColor = True
        '
        'cmdImportarRecibosPorcentaje
        '
        Me.cmdImportarRecibosPorcentaje.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdImportarRecibosPorcentaje.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdImportarRecibosPorcentaje.Location = New System.Drawing.Point(850, 274)
        Me.cmdImportarRecibosPorcentaje.Name = "cmdImportarRecibosPorcentaje"
        Me.cmdImportarRecibosPorcentaje.Size = New System.Drawing.Size(99, 43)
        Me.cmdImportarRecibosPorcentaje.TabIndex = 94
        Me.cmdImportarRecibosPorcentaje.Text = "&Importar desde Recibo"
        Me.cmdImportarRecibosPorcentaje.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdImportarRecibosPorcentaje.UseVisualStyleBackColor = True
        '
        'StatusStrip5
        '
        Me.StatusStrip5.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CantidadPorcentajeToolStripStatusLabel, Me.TotalPorcentajeToolStripStatusLabel})
        Me.StatusStrip5.Location = New System.Drawing.Point(0, 383)
        Me.StatusStrip5.Name = "StatusStrip5"
        Me.StatusStrip5.Size = New System.Drawing.Size(952, 24)
        Me.StatusStrip5.TabIndex = 87
        Me.StatusStrip5.Text = "StatusStrip5"
        '
        'CantidadPorcentajeToolStripStatusLabel
        '
        Me.CantidadPorcentajeToolStripStatusLabel.AutoSize = False
        Me.CantidadPorcentajeToolStripStatusLabel.Name = "CantidadPorcentajeToolStripStatusLabel"
        Me.CantidadPorcentajeToolStripStatusLabel.Size = New System.Drawing.Size(200, 19)
        Me.CantidadPorcentajeToolStripStatusLabel.Text = "CANTIDAD:"
        Me.CantidadPorcentajeToolStripStatusLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TotalPorcentajeToolStripStatusLabel
        '
        Me.TotalPorcentajeToolStripStatusLabel.AutoSize = False
        Me.TotalPorcentajeToolStripStatusLabel.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Left
        Me.TotalPorcentajeToolStripStatusLabel.Name = "TotalPorcentajeToolStripStatusLabel"
        Me.TotalPorcentajeToolStripStatusLabel.Size = New System.Drawing.Size(200, 19)
        Me.TotalPorcentajeToolStripStatusLabel.Text = "TOTAL:"
        Me.TotalPorcentajeToolStripStatusLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmdImportarExcelPorcentaje
        '
        Me.cmdImportarExcelPorcentaje.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdImportarExcelPorcentaje.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdImportarExcelPorcentaje.Location = New System.Drawing.Point(850, 230)
        Me.cmdImportarExcelPorcentaje.Name = "cmdImportarExcelPorcentaje"
        Me.cmdImportarExcelPorcentaje.Size = New System.Drawing.Size(99, 43)
        Me.cmdImportarExcelPorcentaje.TabIndex = 81
        Me.cmdImportarExcelPorcentaje.Text = "&Importar desde Excel"
        Me.cmdImportarExcelPorcentaje.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdImportarExcelPorcentaje.UseVisualStyleBackColor = True
        '
        'cmdAgregarGrupoPorcentaje
        '
        Me.cmdAgregarGrupoPorcentaje.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdAgregarGrupoPorcentaje.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdAgregarGrupoPorcentaje.Location = New System.Drawing.Point(850, 100)
        Me.cmdAgregarGrupoPorcentaje.Name = "cmdAgregarGrupoPorcentaje"
        Me.cmdAgregarGrupoPorcentaje.Size = New System.Drawing.Size(99, 28)
        Me.cmdAgregarGrupoPorcentaje.TabIndex = 80
        Me.cmdAgregarGrupoPorcentaje.Text = "&Agregar grupo"
        Me.cmdAgregarGrupoPorcentaje.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdAgregarGrupoPorcentaje.UseVisualStyleBackColor = True
        '
        'cmdImportarPeriodoPorcentaje
        '
        Me.cmdImportarPeriodoPorcentaje.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdImportarPeriodoPorcentaje.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdImportarPeriodoPorcentaje.Location = New System.Drawing.Point(850, 129)
        Me.cmdImportarPeriodoPorcentaje.Name = "cmdImportarPeriodoPorcentaje"
        Me.cmdImportarPeriodoPorcentaje.Size = New System.Drawing.Size(99, 48)
        Me.cmdImportarPeriodoPorcentaje.TabIndex = 79
        Me.cmdImportarPeriodoPorcentaje.Text = "&Importar de otro período"
        Me.cmdImportarPeriodoPorcentaje.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdImportarPeriodoPorcentaje.UseVisualStyleBackColor = True
        '
        'cmdImprimirPorcentaje
        '
        Me.cmdImprimirPorcentaje.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdImprimirPorcentaje.Location = New System.Drawing.Point(850, 318)
        Me.cmdImprimirPorcentaje.Name = "cmdImprimirPorcentaje"
        Me.cmdImprimirPorcentaje.Size = New System.Drawing.Size(99, 28)
        Me.cmdImprimirPorcentaje.TabIndex = 8
        Me.cmdImprimirPorcentaje.Text = "&Imprimir"
        Me.cmdImprimirPorcentaje.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdImprimirPorcentaje.UseVisualStyleBackColor = True
        '
        'cmdModificarPorcentaje
        '
        Me.cmdModificarPorcentaje.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdModificarPorcentaje.Location = New System.Drawing.Point(850, 40)
        Me.cmdModificarPorcentaje.Name = "cmdModificarPorcentaje"
        Me.cmdModificarPorcentaje.Size = New System.Drawing.Size(99, 28)
        Me.cmdModificarPorcentaje.TabIndex = 7
        Me.cmdModificarPorcentaje.Text = "&Modificar..."
        Me.cmdModificarPorcentaje.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdModificarPorcentaje.UseVisualStyleBackColor = True
        '
        'cmdBorrarPorcentaje
        '
        Me.cmdBorrarPorcentaje.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdBorrarPorcentaje.Location = New System.Drawing.Point(850, 70)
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
        Me.dgPorcentaje.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dgcPorcentajeLegajo, Me.dgcPorcentajeNombre, Me.dgcPorcentajePorcentaje, Me.dgcPorcentaje_condicion, Me.dgcPorcentaje_codigo_categoria, Me.dgcPorcentaje_codigo_area, Me.dgcPorcentajeComentarios, Me.Column5, Me.Column6})
        Me.dgPorcentaje.Location = New System.Drawing.Point(10, 10)
        Me.dgPorcentaje.Name = "dgPorcentaje"
        Me.dgPorcentaje.ReadOnly = True
        Me.dgPorcentaje.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgPorcentaje.Size = New System.Drawing.Size(834, 370)
        Me.dgPorcentaje.TabIndex = 0
        '
        'dgcPorcentajeLegajo
        '
        Me.dgcPorcentajeLegajo.DataPropertyName = "LEGAJO"
        Me.dgcPorcentajeLegajo.Frozen = True
        Me.dgcPorcentajeLegajo.HeaderText = "LEGAJO"
        Me.dgcPorcentajeLegajo.Name = "dgcPorcentajeLegajo"
        Me.dgcPorcentajeLegajo.ReadOnly = True
        '
        'dgcPorcentajeNombre
        '
        Me.dgcPorcentajeNombre.DataPropertyName = "NOMBRE"
        Me.dgcPorcentajeNombre.Frozen = True
        Me.dgcPorcentajeNombre.HeaderText = "NOMBRE"
        Me.dgcPorcentajeNombre.Name = "dgcPorcentajeNombre"
        Me.dgcPorcentajeNombre.ReadOnly = True
        Me.dgcPorcentajeNombre.Width = 200
        '
        'dgcPorcentajePorcentaje
        '
        Me.dgcPorcentajePorcentaje.DataPropertyName = "PORCENTAJE"
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle6.Format = "0.00########"
        Me.dgcPorcentajePorcentaje.DefaultCellStyle = DataGridViewCellStyle6
        Me.dgcPorcentajePorcentaje.HeaderText = "PORCENTAJE"
        Me.dgcPorcentajePorcentaje.Name = "dgcPorcentajePorcentaje"
        Me.dgcPorcentajePorcentaje.ReadOnly = True
        '
        'dgcPorcentaje_condicion
        '
        Me.dgcPorcentaje_condicion.DataPropertyName = "CONDICION"
        Me.dgcPorcentaje_condicion.HeaderText = "CONDICION"
        Me.dgcPorcentaje_condicion.Name = "dgcPorcentaje_condicion"
        Me.dgcPorcentaje_condicion.ReadOnly = True
        '
        'dgcPorcentaje_codigo_categoria
        '
        Me.dgcPorcentaje_codigo_categoria.DataPropertyName = "CODIGO_CATEGORIA"
        Me.dgcPorcentaje_codigo_categoria.HeaderText = "CATEGORIA"
        Me.dgcPorcentaje_codigo_categoria.Name = "dgcPorcentaje_codigo_categoria"
        Me.dgcPorcentaje_codigo_categoria.ReadOnly = True
        Me.dgcPorcentaje_codigo_categoria.Visible = False
        '
        'dgcPorcentaje_codigo_area
        '
        Me.dgcPorcentaje_codigo_area.DataPropertyName = "CODIGO_AREA"
        Me.dgcPorcentaje_codigo_area.HeaderText = "CODIGO_AREA"
        Me.dgcPorcentaje_codigo_area.Name = "dgcPorcentaje_codigo_area"
        Me.dgcPorcentaje_codigo_area.ReadOnly = True
        Me.dgcPorcentaje_codigo_area.Visible = False
        '
        'dgcPorcentajeComentarios
        '
        Me.dgcPorcentajeComentarios.DataPropertyName = "COMENTARIOS"
        Me.dgcPorcentajeComentarios.HeaderText = "COMENTARIOS"
        Me.dgcPorcentajeComentarios.Name = "dgcPorcentajeComentarios"
        Me.dgcPorcentajeComentarios.ReadOnly = True
        Me.dgcPorcentajeComentarios.Width = 350
        '
        'Column5
        '
        Me.Column5.DataPropertyName = "F_ALTA"
        DataGridViewCellStyle7.Format = "d"
        Me.Column5.DefaultCellStyle = DataGridViewCellStyle7
        Me.Column5.HeaderText = "F.ALTA"
        Me.Column5.Name = "Column5"
        Me.Column5.ReadOnly = True
        '
        'Column6
        '
        Me.Column6.DataPropertyName = "F_MODI"
        DataGridViewCellStyle8.Format = "d"
        Me.Column6.DefaultCellStyle = DataGridViewCellStyle8
        Me.Column6.HeaderText = "F.MODI"
        Me.Column6.Name = "Column6"
        Me.Column6.ReadOnly = True
        '
        'cmdExportarExcelPorcentaje
        '
        Me.cmdExportarExcelPorcentaje.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdExportarExcelPorcentaje.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdExportarExcelPorcentaje.Location = New System.Drawing.Point(850, 347)
        Me.cmdExportarExcelPorcentaje.Name = "cmdExportarExcelPorcentaje"
        Me.cmdExportarExcelPorcentaje.Size = New System.Drawing.Size(99, 28)
        Me.cmdExportarExcelPorcentaje.TabIndex = 75
        Me.cmdExportarExcelPorcentaje.Text = "&Exportar a Excel"
        Me.cmdExportarExcelPorcentaje.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdExportarExcelPorcentaje.UseVisualStyleBackColor = True
        '
        'TabPagePrecio
        '
        Me.TabPagePrecio.Controls.Add(Me.cmdImportarPeriodoPrecioTodo)
        Me.TabPagePrecio.Controls.Add(Me.cmdImportarRecibosPrecio)
        Me.TabPagePrecio.Controls.Add(Me.StatusStrip6)
        Me.TabPagePrecio.Controls.Add(Me.cmdImportarExcelPrecio)
        Me.TabPagePrecio.Controls.Add(Me.cmdAgregarGrupoPrecio)
        Me.TabPagePrecio.Controls.Add(Me.cmdImportarPeriodoPrecio)
        Me.TabPagePrecio.Controls.Add(Me.cmdImprimirPrecio)
        Me.TabPagePrecio.Controls.Add(Me.cmdModificarPrecio)
        Me.TabPagePrecio.Controls.Add(Me.cmdBorrarPrecio)
        Me.TabPagePrecio.Controls.Add(Me.cmdNuevoPrecio)
        Me.TabPagePrecio.Controls.Add(Me.dgPrecio)
        Me.TabPagePrecio.Controls.Add(Me.cmdExportarExcelPrecio)
        Me.TabPagePrecio.Location = New System.Drawing.Point(4, 22)
        Me.TabPagePrecio.Name = "TabPagePrecio"
        Me.TabPagePrecio.Size = New System.Drawing.Size(952, 407)
        Me.TabPagePrecio.TabIndex = 4
        Me.TabPagePrecio.Text = "Precio"
        Me.TabPagePrecio.UseVisualStyleBackColor = True
        '
        'cmdImportarPeriodoPrecioTodo
        '
        Me.cmdImportarPeriodoPrecioTodo.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdImportarPeriodoPrecioTodo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdImportarPeriodoPrecioTodo.Location = New System.Drawing.Point(850, 177)
        Me.cmdImportarPeriodoPrecioTodo.Name = "cmdImportarPeriodoPrecioTodo"
        Me.cmdImportarPeriodoPrecioTodo.Size = New System.Drawing.Size(99, 48)
        Me.cmdImportarPeriodoPrecioTodo.TabIndex = 96
        Me.cmdImportarPeriodoPrecioTodo.Text = "&Copiar todo"
        Me.cmdImportarPeriodoPrecioTodo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdImportarPeriodoPrecioTodo.UseVisualStyleBackColor = True
        '
        'cmdImportarRecibosPrecio
        '
        Me.cmdImportarRecibosPrecio.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdImportarRecibosPrecio.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdImportarRecibosPrecio.Location = New System.Drawing.Point(850, 275)
        Me.cmdImportarRecibosPrecio.Name = "cmdImportarRecibosPrecio"
        Me.cmdImportarRecibosPrecio.Size = New System.Drawing.Size(99, 43)
        Me.cmdImportarRecibosPrecio.TabIndex = 95
        Me.cmdImportarRecibosPrecio.Text = "&Importar desde Recibo"
        Me.cmdImportarRecibosPrecio.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdImportarRecibosPrecio.UseVisualStyleBackColor = True
        '
        'StatusStrip6
        '
        Me.StatusStrip6.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CantidadPrecioToolStripStatusLabel, Me.TotalPrecioToolStripStatusLabel})
        Me.StatusStrip6.Location = New System.Drawing.Point(0, 383)
        Me.StatusStrip6.Name = "StatusStrip6"
        Me.StatusStrip6.Size = New System.Drawing.Size(952, 24)
        Me.StatusStrip6.TabIndex = 86
        Me.StatusStrip6.Text = "StatusStrip6"
        '
        'CantidadPrecioToolStripStatusLabel
        '
        Me.CantidadPrecioToolStripStatusLabel.AutoSize = False
        Me.CantidadPrecioToolStripStatusLabel.Name = "CantidadPrecioToolStripStatusLabel"
        Me.CantidadPrecioToolStripStatusLabel.Size = New System.Drawing.Size(200, 19)
        Me.CantidadPrecioToolStripStatusLabel.Text = "CANTIDAD:"
        Me.CantidadPrecioToolStripStatusLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TotalPrecioToolStripStatusLabel
        '
        Me.TotalPrecioToolStripStatusLabel.AutoSize = False
        Me.TotalPrecioToolStripStatusLabel.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Left
        Me.TotalPrecioToolStripStatusLabel.Name = "TotalPrecioToolStripStatusLabel"
        Me.TotalPrecioToolStripStatusLabel.Size = New System.Drawing.Size(200, 19)
        Me.TotalPrecioToolStripStatusLabel.Text = "TOTAL:"
        Me.TotalPrecioToolStripStatusLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmdImportarExcelPrecio
        '
        Me.cmdImportarExcelPrecio.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdImportarExcelPrecio.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdImportarExcelPrecio.Location = New System.Drawing.Point(850, 229)
        Me.cmdImportarExcelPrecio.Name = "cmdImportarExcelPrecio"
        Me.cmdImportarExcelPrecio.Size = New System.Drawing.Size(99, 43)
        Me.cmdImportarExcelPrecio.TabIndex = 82
        Me.cmdImportarExcelPrecio.Text = "&Importar desde Excel"
        Me.cmdImportarExcelPrecio.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdImportarExcelPrecio.UseVisualStyleBackColor = True
        '
        'cmdAgregarGrupoPrecio
        '
        Me.cmdAgregarGrupoPrecio.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdAgregarGrupoPrecio.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdAgregarGrupoPrecio.Location = New System.Drawing.Point(850, 97)
        Me.cmdAgregarGrupoPrecio.Name = "cmdAgregarGrupoPrecio"
        Me.cmdAgregarGrupoPrecio.Size = New System.Drawing.Size(99, 28)
        Me.cmdAgregarGrupoPrecio.TabIndex = 81
        Me.cmdAgregarGrupoPrecio.Text = "&Agregar grupo"
        Me.cmdAgregarGrupoPrecio.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdAgregarGrupoPrecio.UseVisualStyleBackColor = True
        '
        'cmdImportarPeriodoPrecio
        '
        Me.cmdImportarPeriodoPrecio.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdImportarPeriodoPrecio.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdImportarPeriodoPrecio.Location = New System.Drawing.Point(850, 127)
        Me.cmdImportarPeriodoPrecio.Name = "cmdImportarPeriodoPrecio"
        Me.cmdImportarPeriodoPrecio.Size = New System.Drawing.Size(99, 48)
        Me.cmdImportarPeriodoPrecio.TabIndex = 80
        Me.cmdImportarPeriodoPrecio.Text = "&Importar de otro período"
        Me.cmdImportarPeriodoPrecio.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdImportarPeriodoPrecio.UseVisualStyleBackColor = True
        '
        'cmdImprimirPrecio
        '
        Me.cmdImprimirPrecio.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdImprimirPrecio.Location = New System.Drawing.Point(850, 319)
        Me.cmdImprimirPrecio.Name = "cmdImprimirPrecio"
        Me.cmdImprimirPrecio.Size = New System.Drawing.Size(99, 28)
        Me.cmdImprimirPrecio.TabIndex = 10
        Me.cmdImprimirPrecio.Text = "&Imprimir"
        Me.cmdImprimirPrecio.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdImprimirPrecio.UseVisualStyleBackColor = True
        '
        'cmdModificarPrecio
        '
        Me.cmdModificarPrecio.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdModificarPrecio.Location = New System.Drawing.Point(850, 38)
        Me.cmdModificarPrecio.Name = "cmdModificarPrecio"
        Me.cmdModificarPrecio.Size = New System.Drawing.Size(99, 28)
        Me.cmdModificarPrecio.TabIndex = 9
        Me.cmdModificarPrecio.Text = "&Modificar..."
        Me.cmdModificarPrecio.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdModificarPrecio.UseVisualStyleBackColor = True
        '
        'cmdBorrarPrecio
        '
        Me.cmdBorrarPrecio.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdBorrarPrecio.Location = New System.Drawing.Point(850, 67)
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
        Me.dgPrecio.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dgcPrecioLegajo, Me.dgcPrecioNombre, Me.dgcPrecioPrecio, Me.dgcPrecio_condicion, Me.dgcPrecio_codigo_categoria, Me.dgcPrecio_codigo_area, Me.dgcPrecioComentarios, Me.Column7, Me.Column8})
        Me.dgPrecio.Location = New System.Drawing.Point(10, 10)
        Me.dgPrecio.Name = "dgPrecio"
        Me.dgPrecio.ReadOnly = True
        Me.dgPrecio.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgPrecio.Size = New System.Drawing.Size(834, 367)
        Me.dgPrecio.TabIndex = 0
        '
        'dgcPrecioLegajo
        '
        Me.dgcPrecioLegajo.DataPropertyName = "LEGAJO"
        Me.dgcPrecioLegajo.HeaderText = "LEGAJO"
        Me.dgcPrecioLegajo.Name = "dgcPrecioLegajo"
        Me.dgcPrecioLegajo.ReadOnly = True
        '
        'dgcPrecioNombre
        '
        Me.dgcPrecioNombre.DataPropertyName = "NOMBRE"
        Me.dgcPrecioNombre.HeaderText = "NOMBRE"
        Me.dgcPrecioNombre.Name = "dgcPrecioNombre"
        Me.dgcPrecioNombre.ReadOnly = True
        Me.dgcPrecioNombre.Width = 200
        '
        'dgcPrecioPrecio
        '
        Me.dgcPrecioPrecio.DataPropertyName = "PRECIO"
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle9.Format = "0.00########"
        DataGridViewCellStyle9.NullValue = Nothing
        Me.dgcPrecioPrecio.DefaultCellStyle = DataGridViewCellStyle9
        Me.dgcPrecioPrecio.HeaderText = "PRECIO"
        Me.dgcPrecioPrecio.Name = "dgcPrecioPrecio"
        Me.dgcPrecioPrecio.ReadOnly = True
        '
        'dgcPrecio_condicion
        '
        Me.dgcPrecio_condicion.DataPropertyName = "CONDICION"
        Me.dgcPrecio_condicion.HeaderText = "CONDICION"
        Me.dgcPrecio_condicion.Name = "dgcPrecio_condicion"
        Me.dgcPrecio_condicion.ReadOnly = True
        Me.dgcPrecio_condicion.Visible = False
        '
        'dgcPrecio_codigo_categoria
        '
        Me.dgcPrecio_codigo_categoria.DataPropertyName = "CODIGO_CATEGORIA"
        Me.dgcPrecio_codigo_categoria.HeaderText = "CATEGORIA"
        Me.dgcPrecio_codigo_categoria.Name = "dgcPrecio_codigo_categoria"
        Me.dgcPrecio_codigo_categoria.ReadOnly = True
        Me.dgcPrecio_codigo_categoria.Visible = False
        '
        'dgcPrecio_codigo_area
        '
        Me.dgcPrecio_codigo_area.DataPropertyName = "CODIGO_AREA"
        Me.dgcPrecio_codigo_area.HeaderText = "AREA"
        Me.dgcPrecio_codigo_area.Name = "dgcPrecio_codigo_area"
        Me.dgcPrecio_codigo_area.ReadOnly = True
        Me.dgcPrecio_codigo_area.Visible = False
        '
        'dgcPrecioComentarios
        '
        Me.dgcPrecioComentarios.DataPropertyName = "COMENTARIOS"
        Me.dgcPrecioComentarios.HeaderText = "COMENTARIOS"
        Me.dgcPrecioComentarios.Name = "dgcPrecioComentarios"
        Me.dgcPrecioComentarios.ReadOnly = True
        Me.dgcPrecioComentarios.Width = 350
        '
        'Column7
        '
        Me.Column7.DataPropertyName = "F_ALTA"
        DataGridViewCellStyle10.Format = "d"
        Me.Column7.DefaultCellStyle = DataGridViewCellStyle10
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
        'cmdExportarExcelPrecio
        '
        Me.cmdExportarExcelPrecio.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdExportarExcelPrecio.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdExportarExcelPrecio.Location = New System.Drawing.Point(850, 349)
        Me.cmdExportarExcelPrecio.Name = "cmdExportarExcelPrecio"
        Me.cmdExportarExcelPrecio.Size = New System.Drawing.Size(99, 28)
        Me.cmdExportarExcelPrecio.TabIndex = 76
        Me.cmdExportarExcelPrecio.Text = "&Exportar a Excel"
        Me.cmdExportarExcelPrecio.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdExportarExcelPrecio.UseVisualStyleBackColor = True
        '
        'TabPageCantidad
        '
        Me.TabPageCantidad.Controls.Add(Me.cmdImportarPeriodoCantidadTodo)
        Me.TabPageCantidad.Controls.Add(Me.cmdImportar_desde_tp)
        Me.TabPageCantidad.Controls.Add(Me.cmdImportarRecibosCantidad)
        Me.TabPageCantidad.Controls.Add(Me.StatusStrip7)
        Me.TabPageCantidad.Controls.Add(Me.cmdImportarCantidad)
        Me.TabPageCantidad.Controls.Add(Me.cmdAgregarGrupoCantidad)
        Me.TabPageCantidad.Controls.Add(Me.cmdImportarPeriodoCantidad)
        Me.TabPageCantidad.Controls.Add(Me.cmdExportarExcelCantidad)
        Me.TabPageCantidad.Controls.Add(Me.cmdImprimirCantidad)
        Me.TabPageCantidad.Controls.Add(Me.cmdModificarCantidad)
        Me.TabPageCantidad.Controls.Add(Me.cmdBorrarCantidad)
        Me.TabPageCantidad.Controls.Add(Me.cmdNuevoCantidad)
        Me.TabPageCantidad.Controls.Add(Me.dgCantidad)
        Me.TabPageCantidad.Location = New System.Drawing.Point(4, 22)
        Me.TabPageCantidad.Name = "TabPageCantidad"
        Me.TabPageCantidad.Size = New System.Drawing.Size(952, 407)
        Me.TabPageCantidad.TabIndex = 5
        Me.TabPageCantidad.Text = "Cantidad"
        Me.TabPageCantidad.UseVisualStyleBackColor = True
        '
        'cmdImportarPeriodoCantidadTodo
        '
        Me.cmdImportarPeriodoCantidadTodo.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdImportarPeriodoCantidadTodo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdImportarPeriodoCantidadTodo.Location = New System.Drawing.Point(850, 177)
        Me.cmdImportarPeriodoCantidadTodo.Name = "cmdImportarPeriodoCantidadTodo"
        Me.cmdImportarPeriodoCantidadTodo.Size = New System.Drawing.Size(99, 33)
        Me.cmdImportarPeriodoCantidadTodo.TabIndex = 100
        Me.cmdImportarPeriodoCantidadTodo.Text = "&Copiar todo"
        Me.cmdImportarPeriodoCantidadTodo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdImportarPeriodoCantidadTodo.UseVisualStyleBackColor = True
        '
        'cmdImportar_desde_tp
        '
        Me.cmdImportar_desde_tp.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdImportar_desde_tp.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdImportar_desde_tp.Location = New System.Drawing.Point(850, 290)
        Me.cmdImportar_desde_tp.Name = "cmdImportar_desde_tp"
        Me.cmdImportar_desde_tp.Size = New System.Drawing.Size(99, 28)
        Me.cmdImportar_desde_tp.TabIndex = 99
        Me.cmdImportar_desde_tp.Text = "&Importar d/ TP"
        Me.cmdImportar_desde_tp.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdImportar_desde_tp.UseVisualStyleBackColor = True
        '
        'cmdImportarRecibosCantidad
        '
        Me.cmdImportarRecibosCantidad.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdImportarRecibosCantidad.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdImportarRecibosCantidad.Location = New System.Drawing.Point(850, 245)
        Me.cmdImportarRecibosCantidad.Name = "cmdImportarRecibosCantidad"
        Me.cmdImportarRecibosCantidad.Size = New System.Drawing.Size(99, 43)
        Me.cmdImportarRecibosCantidad.TabIndex = 98
        Me.cmdImportarRecibosCantidad.Text = "&Importar desde Recibo"
        Me.cmdImportarRecibosCantidad.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdImportarRecibosCantidad.UseVisualStyleBackColor = True
        '
        'StatusStrip7
        '
        Me.StatusStrip7.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CantidadCantidadToolStripStatusLabel, Me.TotalCantidadToolStripStatusLabel3})
        Me.StatusStrip7.Location = New System.Drawing.Point(0, 383)
        Me.StatusStrip7.Name = "StatusStrip7"
        Me.StatusStrip7.Size = New System.Drawing.Size(952, 24)
        Me.StatusStrip7.TabIndex = 97
        Me.StatusStrip7.Text = "StatusStrip7"
        '
        'CantidadCantidadToolStripStatusLabel
        '
        Me.CantidadCantidadToolStripStatusLabel.AutoSize = False
        Me.CantidadCantidadToolStripStatusLabel.Name = "CantidadCantidadToolStripStatusLabel"
        Me.CantidadCantidadToolStripStatusLabel.Size = New System.Drawing.Size(200, 19)
        Me.CantidadCantidadToolStripStatusLabel.Text = "CANTIDAD:"
        Me.CantidadCantidadToolStripStatusLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TotalCantidadToolStripStatusLabel3
        '
        Me.TotalCantidadToolStripStatusLabel3.AutoSize = False
        Me.TotalCantidadToolStripStatusLabel3.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Left
        Me.TotalCantidadToolStripStatusLabel3.Name = "TotalCantidadToolStripStatusLabel3"
        Me.TotalCantidadToolStripStatusLabel3.Size = New System.Drawing.Size(200, 19)
        Me.TotalCantidadToolStripStatusLabel3.Text = "TOTAL:"
        Me.TotalCantidadToolStripStatusLabel3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmdImportarCantidad
        '
        Me.cmdImportarCantidad.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdImportarCantidad.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdImportarCantidad.Location = New System.Drawing.Point(850, 212)
        Me.cmdImportarCantidad.Name = "cmdImportarCantidad"
        Me.cmdImportarCantidad.Size = New System.Drawing.Size(99, 30)
        Me.cmdImportarCantidad.TabIndex = 83
        Me.cmdImportarCantidad.Text = "&Importar d/Excel"
        Me.cmdImportarCantidad.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdImportarCantidad.UseVisualStyleBackColor = True
        '
        'cmdAgregarGrupoCantidad
        '
        Me.cmdAgregarGrupoCantidad.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdAgregarGrupoCantidad.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdAgregarGrupoCantidad.Location = New System.Drawing.Point(850, 97)
        Me.cmdAgregarGrupoCantidad.Name = "cmdAgregarGrupoCantidad"
        Me.cmdAgregarGrupoCantidad.Size = New System.Drawing.Size(99, 28)
        Me.cmdAgregarGrupoCantidad.TabIndex = 82
        Me.cmdAgregarGrupoCantidad.Text = "&Agregar grupo"
        Me.cmdAgregarGrupoCantidad.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdAgregarGrupoCantidad.UseVisualStyleBackColor = True
        '
        'cmdImportarPeriodoCantidad
        '
        Me.cmdImportarPeriodoCantidad.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdImportarPeriodoCantidad.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdImportarPeriodoCantidad.Location = New System.Drawing.Point(850, 127)
        Me.cmdImportarPeriodoCantidad.Name = "cmdImportarPeriodoCantidad"
        Me.cmdImportarPeriodoCantidad.Size = New System.Drawing.Size(99, 48)
        Me.cmdImportarPeriodoCantidad.TabIndex = 78
        Me.cmdImportarPeriodoCantidad.Text = "&Importar de otro período"
        Me.cmdImportarPeriodoCantidad.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdImportarPeriodoCantidad.UseVisualStyleBackColor = True
        '
        'cmdExportarExcelCantidad
        '
        Me.cmdExportarExcelCantidad.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdExportarExcelCantidad.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdExportarExcelCantidad.Location = New System.Drawing.Point(850, 350)
        Me.cmdExportarExcelCantidad.Name = "cmdExportarExcelCantidad"
        Me.cmdExportarExcelCantidad.Size = New System.Drawing.Size(99, 28)
        Me.cmdExportarExcelCantidad.TabIndex = 77
        Me.cmdExportarExcelCantidad.Text = "&Exportar a Excel"
        Me.cmdExportarExcelCantidad.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdExportarExcelCantidad.UseVisualStyleBackColor = True
        '
        'cmdImprimirCantidad
        '
        Me.cmdImprimirCantidad.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdImprimirCantidad.Location = New System.Drawing.Point(850, 320)
        Me.cmdImprimirCantidad.Name = "cmdImprimirCantidad"
        Me.cmdImprimirCantidad.Size = New System.Drawing.Size(99, 28)
        Me.cmdImprimirCantidad.TabIndex = 12
        Me.cmdImprimirCantidad.Text = "&Imprimir"
        Me.cmdImprimirCantidad.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdImprimirCantidad.UseVisualStyleBackColor = True
        '
        'cmdModificarCantidad
        '
        Me.cmdModificarCantidad.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdModificarCantidad.Location = New System.Drawing.Point(850, 39)
        Me.cmdModificarCantidad.Name = "cmdModificarCantidad"
        Me.cmdModificarCantidad.Size = New System.Drawing.Size(99, 28)
        Me.cmdModificarCantidad.TabIndex = 11
        Me.cmdModificarCantidad.Text = "&Modificar..."
        Me.cmdModificarCantidad.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdModificarCantidad.UseVisualStyleBackColor = True
        '
        'cmdBorrarCantidad
        '
        Me.cmdBorrarCantidad.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdBorrarCantidad.Location = New System.Drawing.Point(850, 68)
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
        Me.dgCantidad.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dgcCantidadLegajo, Me.dgcCantidadNombre, Me.dgcCantidadCantidad, Me.dgcCantidad_condicion, Me.dgcCantidad_codigo_categoria, Me.dgcCantidad_codigo_area, Me.dgcCantidadComentarios, Me.Column9, Me.Column10})
        Me.dgCantidad.Location = New System.Drawing.Point(10, 10)
        Me.dgCantidad.Name = "dgCantidad"
        Me.dgCantidad.ReadOnly = True
        Me.dgCantidad.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgCantidad.Size = New System.Drawing.Size(834, 368)
        Me.dgCantidad.TabIndex = 0
        '
        'dgcCantidadLegajo
        '
        Me.dgcCantidadLegajo.DataPropertyName = "LEGAJO"
        DataGridViewCellStyle12.NullValue = Nothing
        Me.dgcCantidadLegajo.DefaultCellStyle = DataGridViewCellStyle12
        Me.dgcCantidadLegajo.HeaderText = "LEGAJO"
        Me.dgcCantidadLegajo.Name = "dgcCantidadLegajo"
        Me.dgcCantidadLegajo.ReadOnly = True
        '
        'dgcCantidadNombre
        '
        Me.dgcCantidadNombre.DataPropertyName = "NOMBRE"
        Me.dgcCantidadNombre.HeaderText = "NOMBRE"
        Me.dgcCantidadNombre.Name = "dgcCantidadNombre"
        Me.dgcCantidadNombre.ReadOnly = True
        Me.dgcCantidadNombre.Width = 200
        '
        'dgcCantidadCantidad
        '
        Me.dgcCantidadCantidad.DataPropertyName = "CANTIDAD"
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle13.Format = "0.00########"
        Me.dgcCantidadCantidad.DefaultCellStyle = DataGridViewCellStyle13
        Me.dgcCantidadCantidad.HeaderText = "CANTIDAD"
        Me.dgcCantidadCantidad.Name = "dgcCantidadCantidad"
        Me.dgcCantidadCantidad.ReadOnly = True
        '
        'dgcCantidad_condicion
        '
        Me.dgcCantidad_condicion.DataPropertyName = "CONDICION"
        Me.dgcCantidad_condicion.HeaderText = "CONDICION"
        Me.dgcCantidad_condicion.Name = "dgcCantidad_condicion"
        Me.dgcCantidad_condicion.ReadOnly = True
        Me.dgcCantidad_condicion.Visible = False
        '
        'dgcCantidad_codigo_categoria
        '
        Me.dgcCantidad_codigo_categoria.DataPropertyName = "CODIGO_CATEGORIA"
        Me.dgcCantidad_codigo_categoria.HeaderText = "CATEGORIA"
        Me.dgcCantidad_codigo_categoria.Name = "dgcCantidad_codigo_categoria"
        Me.dgcCantidad_codigo_categoria.ReadOnly = True
        Me.dgcCantidad_codigo_categoria.Visible = False
        '
        'dgcCantidad_codigo_area
        '
        Me.dgcCantidad_codigo_area.DataPropertyName = "CODIGO_AREA"
        Me.dgcCantidad_codigo_area.HeaderText = "AREA"
        Me.dgcCantidad_codigo_area.Name = "dgcCantidad_codigo_area"
        Me.dgcCantidad_codigo_area.ReadOnly = True
        Me.dgcCantidad_codigo_area.Visible = False
        '
        'dgcCantidadComentarios
        '
        Me.dgcCantidadComentarios.DataPropertyName = "COMENTARIOS"
        Me.dgcCantidadComentarios.HeaderText = "COMENTARIOS"
        Me.dgcCantidadComentarios.Name = "dgcCantidadComentarios"
        Me.dgcCantidadComentarios.ReadOnly = True
        Me.dgcCantidadComentarios.Width = 350
        '
        'Column9
        '
        Me.Column9.DataPropertyName = "F_ALTA"
        DataGridViewCellStyle14.Format = "d"
        Me.Column9.DefaultCellStyle = DataGridViewCellStyle14
        Me.Column9.HeaderText = "F.ALTA"
        Me.Column9.Name = "Column9"
        Me.Column9.ReadOnly = True
        '
        'Column10
        '
        Me.Column10.DataPropertyName = "F_MODI"
        DataGridViewCellStyle15.Format = "d"
        Me.Column10.DefaultCellStyle = DataGridViewCellStyle15
        Me.Column10.HeaderText = "F.MODI"
        Me.Column10.Name = "Column10"
        Me.Column10.ReadOnly = True
        '
        'TabPageMonto
        '
        Me.TabPageMonto.Controls.Add(Me.cmdImportarPeriodoMontoTodo)
        Me.TabPageMonto.Controls.Add(Me.cmdImportarRecibosMonto)
        Me.TabPageMonto.Controls.Add(Me.StatusStrip2)
        Me.TabPageMonto.Controls.Add(Me.cmdImportarExcelMonto)
        Me.TabPageMonto.Controls.Add(Me.cmdAgregarGrupoMonto)
        Me.TabPageMonto.Controls.Add(Me.cmdImportarPeriodoMonto)
        Me.TabPageMonto.Controls.Add(Me.cmdImprimirMonto)
        Me.TabPageMonto.Controls.Add(Me.cmdModificarMonto)
        Me.TabPageMonto.Controls.Add(Me.cmdBorrarMonto)
        Me.TabPageMonto.Controls.Add(Me.cmdNuevoMonto)
        Me.TabPageMonto.Controls.Add(Me.dgMonto)
        Me.TabPageMonto.Controls.Add(Me.cmdExportarExcelMonto)
        Me.TabPageMonto.Location = New System.Drawing.Point(4, 22)
        Me.TabPageMonto.Name = "TabPageMonto"
        Me.TabPageMonto.Size = New System.Drawing.Size(952, 407)
        Me.TabPageMonto.TabIndex = 6
        Me.TabPageMonto.Text = "Monto"
        Me.TabPageMonto.UseVisualStyleBackColor = True
        '
        'cmdImportarRecibosMonto
        '
        Me.cmdImportarRecibosMonto.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdImportarRecibosMonto.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdImportarRecibosMonto.Location = New System.Drawing.Point(850, 277)
        Me.cmdImportarRecibosMonto.Name = "cmdImportarRecibosMonto"
        Me.cmdImportarRecibosMonto.Size = New System.Drawing.Size(99, 43)
        Me.cmdImportarRecibosMonto.TabIndex = 99
        Me.cmdImportarRecibosMonto.Text = "&Importar desde Recibo"
        Me.cmdImportarRecibosMonto.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdImportarRecibosMonto.UseVisualStyleBackColor = True
        '
        'StatusStrip2
        '
        Me.StatusStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CantidadMontoToolStripStatusLabel, Me.TotalMontoToolStripStatusLabel})
        Me.StatusStrip2.Location = New System.Drawing.Point(0, 383)
        Me.StatusStrip2.Name = "StatusStrip2"
        Me.StatusStrip2.Size = New System.Drawing.Size(952, 24)
        Me.StatusStrip2.TabIndex = 97
        Me.StatusStrip2.Text = "StatusStrip2"
        '
        'CantidadMontoToolStripStatusLabel
        '
        Me.CantidadMontoToolStripStatusLabel.AutoSize = False
        Me.CantidadMontoToolStripStatusLabel.Name = "CantidadMontoToolStripStatusLabel"
        Me.CantidadMontoToolStripStatusLabel.Size = New System.Drawing.Size(200, 19)
        Me.CantidadMontoToolStripStatusLabel.Text = "CANTIDAD:"
        Me.CantidadMontoToolStripStatusLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TotalMontoToolStripStatusLabel
        '
        Me.TotalMontoToolStripStatusLabel.AutoSize = False
        Me.TotalMontoToolStripStatusLabel.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Left
        Me.TotalMontoToolStripStatusLabel.Name = "TotalMontoToolStripStatusLabel"
        Me.TotalMontoToolStripStatusLabel.Size = New System.Drawing.Size(200, 19)
        Me.TotalMontoToolStripStatusLabel.Text = "TOTAL:"
        Me.TotalMontoToolStripStatusLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmdImportarExcelMonto
        '
        Me.cmdImportarExcelMonto.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdImportarExcelMonto.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdImportarExcelMonto.Location = New System.Drawing.Point(850, 233)
        Me.cmdImportarExcelMonto.Name = "cmdImportarExcelMonto"
        Me.cmdImportarExcelMonto.Size = New System.Drawing.Size(99, 43)
        Me.cmdImportarExcelMonto.TabIndex = 84
        Me.cmdImportarExcelMonto.Text = "&Importar desde Excel"
        Me.cmdImportarExcelMonto.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdImportarExcelMonto.UseVisualStyleBackColor = True
        '
        'cmdAgregarGrupoMonto
        '
        Me.cmdAgregarGrupoMonto.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdAgregarGrupoMonto.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdAgregarGrupoMonto.Location = New System.Drawing.Point(850, 94)
        Me.cmdAgregarGrupoMonto.Name = "cmdAgregarGrupoMonto"
        Me.cmdAgregarGrupoMonto.Size = New System.Drawing.Size(99, 28)
        Me.cmdAgregarGrupoMonto.TabIndex = 83
        Me.cmdAgregarGrupoMonto.Text = "&Agregar grupo"
        Me.cmdAgregarGrupoMonto.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdAgregarGrupoMonto.UseVisualStyleBackColor = True
        '
        'cmdImportarPeriodoMonto
        '
        Me.cmdImportarPeriodoMonto.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdImportarPeriodoMonto.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdImportarPeriodoMonto.Location = New System.Drawing.Point(850, 123)
        Me.cmdImportarPeriodoMonto.Name = "cmdImportarPeriodoMonto"
        Me.cmdImportarPeriodoMonto.Size = New System.Drawing.Size(99, 48)
        Me.cmdImportarPeriodoMonto.TabIndex = 81
        Me.cmdImportarPeriodoMonto.Text = "&Importar de otro período"
        Me.cmdImportarPeriodoMonto.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdImportarPeriodoMonto.UseVisualStyleBackColor = True
        '
        'cmdImprimirMonto
        '
        Me.cmdImprimirMonto.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdImprimirMonto.Location = New System.Drawing.Point(850, 321)
        Me.cmdImprimirMonto.Name = "cmdImprimirMonto"
        Me.cmdImprimirMonto.Size = New System.Drawing.Size(99, 28)
        Me.cmdImprimirMonto.TabIndex = 14
        Me.cmdImprimirMonto.Text = "&Imprimir"
        Me.cmdImprimirMonto.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdImprimirMonto.UseVisualStyleBackColor = True
        '
        'cmdModificarMonto
        '
        Me.cmdModificarMonto.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdModificarMonto.Location = New System.Drawing.Point(850, 38)
        Me.cmdModificarMonto.Name = "cmdModificarMonto"
        Me.cmdModificarMonto.Size = New System.Drawing.Size(99, 28)
        Me.cmdModificarMonto.TabIndex = 13
        Me.cmdModificarMonto.Text = "&Modificar..."
        Me.cmdModificarMonto.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdModificarMonto.UseVisualStyleBackColor = True
        '
        'cmdBorrarMonto
        '
        Me.cmdBorrarMonto.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdBorrarMonto.Location = New System.Drawing.Point(850, 66)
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
        Me.dgMonto.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dgcMontoLegajo, Me.dgcMontoNombre, Me.dgcMontoMonto, Me.dgcMonto_condicion, Me.dgcMonto_codigo_categoria, Me.dgcMonto_codigo_area, Me.dgcMontoComentarios, Me.Column11, Me.Column12})
        Me.dgMonto.Location = New System.Drawing.Point(10, 10)
        Me.dgMonto.Name = "dgMonto"
        Me.dgMonto.ReadOnly = True
        Me.dgMonto.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgMonto.Size = New System.Drawing.Size(834, 368)
        Me.dgMonto.TabIndex = 0
        '
        'dgcMontoLegajo
        '
        Me.dgcMontoLegajo.DataPropertyName = "LEGAJO"
        Me.dgcMontoLegajo.HeaderText = "LEGAJO"
        Me.dgcMontoLegajo.Name = "dgcMontoLegajo"
        Me.dgcMontoLegajo.ReadOnly = True
        '
        'dgcMontoNombre
        '
        Me.dgcMontoNombre.DataPropertyName = "NOMBRE"
        Me.dgcMontoNombre.HeaderText = "NOMBRE"
        Me.dgcMontoNombre.Name = "dgcMontoNombre"
        Me.dgcMontoNombre.ReadOnly = True
        Me.dgcMontoNombre.Width = 200
        '
        'dgcMontoMonto
        '
        Me.dgcMontoMonto.DataPropertyName = "MONTO"
        DataGridViewCellStyle16.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle16.Format = "0.00########"
        Me.dgcMontoMonto.DefaultCellStyle = DataGridViewCellStyle16
        Me.dgcMontoMonto.HeaderText = "MONTO"
        Me.dgcMontoMonto.Name = "dgcMontoMonto"
        Me.dgcMontoMonto.ReadOnly = True
        '
        'dgcMonto_condicion
        '
        Me.dgcMonto_condicion.DataPropertyName = "CONDICION"
        Me.dgcMonto_condicion.HeaderText = "CONDICION"
        Me.dgcMonto_condicion.Name = "dgcMonto_condicion"
        Me.dgcMonto_condicion.ReadOnly = True
        Me.dgcMonto_condicion.Visible = False
        '
        'dgcMonto_codigo_categoria
        '
        Me.dgcMonto_codigo_categoria.DataPropertyName = "CODIGO_CATEGORIA"
        Me.dgcMonto_codigo_categoria.HeaderText = "CATEGORIA"
        Me.dgcMonto_codigo_categoria.Name = "dgcMonto_codigo_categoria"
        Me.dgcMonto_codigo_categoria.ReadOnly = True
        Me.dgcMonto_codigo_categoria.Visible = False
        '
        'dgcMonto_codigo_area
        '
        Me.dgcMonto_codigo_area.DataPropertyName = "CODIGO_AREA"
        Me.dgcMonto_codigo_area.HeaderText = "AREA"
        Me.dgcMonto_codigo_area.Name = "dgcMonto_codigo_area"
        Me.dgcMonto_codigo_area.ReadOnly = True
        Me.dgcMonto_codigo_area.Visible = False
        '
        'dgcMontoComentarios
        '
        Me.dgcMontoComentarios.DataPropertyName = "COMENTARIOS"
        Me.dgcMontoComentarios.HeaderText = "COMENTARIOS"
        Me.dgcMontoComentarios.Name = "dgcMontoComentarios"
        Me.dgcMontoComentarios.ReadOnly = True
        Me.dgcMontoComentarios.Width = 350
        '
        'Column11
        '
        Me.Column11.DataPropertyName = "F_ALTA"
        DataGridViewCellStyle17.Format = "d"
        Me.Column11.DefaultCellStyle = DataGridViewCellStyle17
        Me.Column11.HeaderText = "F.ALTA"
        Me.Column11.Name = "Column11"
        Me.Column11.ReadOnly = True
        '
        'Column12
        '
        Me.Column12.DataPropertyName = "F_MODI"
        DataGridViewCellStyle18.Format = "d"
        Me.Column12.DefaultCellStyle = DataGridViewCellStyle18
        Me.Column12.HeaderText = "F.MODI"
        Me.Column12.Name = "Column12"
        Me.Column12.ReadOnly = True
        '
        'cmdExportarExcelMonto
        '
        Me.cmdExportarExcelMonto.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdExportarExcelMonto.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdExportarExcelMonto.Location = New System.Drawing.Point(850, 350)
        Me.cmdExportarExcelMonto.Name = "cmdExportarExcelMonto"
        Me.cmdExportarExcelMonto.Size = New System.Drawing.Size(99, 28)
        Me.cmdExportarExcelMonto.TabIndex = 78
        Me.cmdExportarExcelMonto.Text = "&Exportar a Excel"
        Me.cmdExportarExcelMonto.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdExportarExcelMonto.UseVisualStyleBackColor = True
        '
        'TabPageIncluir
        '
        Me.TabPageIncluir.Controls.Add(Me.cmdImportarPeriodoIncluirTodo)
        Me.TabPageIncluir.Controls.Add(Me.cmdImportarRecibosIncluir)
        Me.TabPageIncluir.Controls.Add(Me.StatusStrip8)
        Me.TabPageIncluir.Controls.Add(Me.cmdImportarExcelIncluir)
        Me.TabPageIncluir.Controls.Add(Me.cmdAgregarGrupoIncluir)
        Me.TabPageIncluir.Controls.Add(Me.cmdImportarPeriodoIncluir)
        Me.TabPageIncluir.Controls.Add(Me.cmdExportarExcelIncluir)
        Me.TabPageIncluir.Controls.Add(Me.cmdImprimirIncluir)
        Me.TabPageIncluir.Controls.Add(Me.cmdModificarIncluir)
        Me.TabPageIncluir.Controls.Add(Me.cmdBorrarIncluir)
        Me.TabPageIncluir.Controls.Add(Me.cmdNuevoIncluir)
        Me.TabPageIncluir.Controls.Add(Me.dgIncluir)
        Me.TabPageIncluir.Location = New System.Drawing.Point(4, 22)
        Me.TabPageIncluir.Name = "TabPageIncluir"
        Me.TabPageIncluir.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageIncluir.Size = New System.Drawing.Size(952, 407)
        Me.TabPageIncluir.TabIndex = 0
        Me.TabPageIncluir.Text = "Incluir"
        Me.TabPageIncluir.UseVisualStyleBackColor = True
        '
        'cmdImportarRecibosIncluir
        '
        Me.cmdImportarRecibosIncluir.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdImportarRecibosIncluir.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdImportarRecibosIncluir.Location = New System.Drawing.Point(847, 271)
        Me.cmdImportarRecibosIncluir.Name = "cmdImportarRecibosIncluir"
        Me.cmdImportarRecibosIncluir.Size = New System.Drawing.Size(99, 43)
        Me.cmdImportarRecibosIncluir.TabIndex = 100
        Me.cmdImportarRecibosIncluir.Text = "&Importar desde Recibo"
        Me.cmdImportarRecibosIncluir.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdImportarRecibosIncluir.UseVisualStyleBackColor = True
        '
        'StatusStrip8
        '
        Me.StatusStrip8.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CantidadIncluirToolStripStatusLabel})
        Me.StatusStrip8.Location = New System.Drawing.Point(3, 380)
        Me.StatusStrip8.Name = "StatusStrip8"
        Me.StatusStrip8.Size = New System.Drawing.Size(946, 24)
        Me.StatusStrip8.TabIndex = 97
        Me.StatusStrip8.Text = "StatusStrip8"
        '
        'CantidadIncluirToolStripStatusLabel
        '
        Me.CantidadIncluirToolStripStatusLabel.AutoSize = False
        Me.CantidadIncluirToolStripStatusLabel.Name = "CantidadIncluirToolStripStatusLabel"
        Me.CantidadIncluirToolStripStatusLabel.Size = New System.Drawing.Size(200, 19)
        Me.CantidadIncluirToolStripStatusLabel.Text = "CANTIDAD:"
        Me.CantidadIncluirToolStripStatusLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmdImportarExcelIncluir
        '
        Me.cmdImportarExcelIncluir.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdImportarExcelIncluir.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdImportarExcelIncluir.Location = New System.Drawing.Point(847, 228)
        Me.cmdImportarExcelIncluir.Name = "cmdImportarExcelIncluir"
        Me.cmdImportarExcelIncluir.Size = New System.Drawing.Size(99, 43)
        Me.cmdImportarExcelIncluir.TabIndex = 85
        Me.cmdImportarExcelIncluir.Text = "&Importar desde Excel"
        Me.cmdImportarExcelIncluir.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdImportarExcelIncluir.UseVisualStyleBackColor = True
        '
        'cmdAgregarGrupoIncluir
        '
        Me.cmdAgregarGrupoIncluir.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdAgregarGrupoIncluir.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdAgregarGrupoIncluir.Location = New System.Drawing.Point(849, 98)
        Me.cmdAgregarGrupoIncluir.Name = "cmdAgregarGrupoIncluir"
        Me.cmdAgregarGrupoIncluir.Size = New System.Drawing.Size(99, 28)
        Me.cmdAgregarGrupoIncluir.TabIndex = 83
        Me.cmdAgregarGrupoIncluir.Text = "&Agregar grupo"
        Me.cmdAgregarGrupoIncluir.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdAgregarGrupoIncluir.UseVisualStyleBackColor = True
        '
        'cmdImportarPeriodoIncluir
        '
        Me.cmdImportarPeriodoIncluir.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdImportarPeriodoIncluir.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdImportarPeriodoIncluir.Location = New System.Drawing.Point(849, 128)
        Me.cmdImportarPeriodoIncluir.Name = "cmdImportarPeriodoIncluir"
        Me.cmdImportarPeriodoIncluir.Size = New System.Drawing.Size(99, 48)
        Me.cmdImportarPeriodoIncluir.TabIndex = 82
        Me.cmdImportarPeriodoIncluir.Text = "&Importar de otro período"
        Me.cmdImportarPeriodoIncluir.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdImportarPeriodoIncluir.UseVisualStyleBackColor = True
        '
        'cmdExportarExcelIncluir
        '
        Me.cmdExportarExcelIncluir.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdExportarExcelIncluir.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdExportarExcelIncluir.Location = New System.Drawing.Point(847, 346)
        Me.cmdExportarExcelIncluir.Name = "cmdExportarExcelIncluir"
        Me.cmdExportarExcelIncluir.Size = New System.Drawing.Size(99, 28)
        Me.cmdExportarExcelIncluir.TabIndex = 79
        Me.cmdExportarExcelIncluir.Text = "&Exportar a Excel"
        Me.cmdExportarExcelIncluir.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdExportarExcelIncluir.UseVisualStyleBackColor = True
        '
        'cmdImprimirIncluir
        '
        Me.cmdImprimirIncluir.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdImprimirIncluir.Location = New System.Drawing.Point(847, 316)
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
        Me.cmdModificarIncluir.Location = New System.Drawing.Point(849, 38)
        Me.cmdModificarIncluir.Name = "cmdModificarIncluir"
        Me.cmdModificarIncluir.Size = New System.Drawing.Size(99, 28)
        Me.cmdModificarIncluir.TabIndex = 5
        Me.cmdModificarIncluir.Text = "&Modificar..."
        Me.cmdModificarIncluir.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdModificarIncluir.UseVisualStyleBackColor = True
        '
        'cmdBorrarIncluir
        '
        Me.cmdBorrarIncluir.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdBorrarIncluir.Location = New System.Drawing.Point(849, 68)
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
        Me.cmdNuevoIncluir.Location = New System.Drawing.Point(849, 10)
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
        Me.dgIncluir.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dgcIncluirLegajo, Me.dgcIncluirNombre, Me.dgcIncluirIncluir, Me.dgcIncluir_condicion, Me.dgcIncluir_codigo_categoria, Me.dgcIncluir_codigo_area, Me.dgcIncluirComentarios, Me.Column13, Me.Column14})
        Me.dgIncluir.Location = New System.Drawing.Point(10, 10)
        Me.dgIncluir.Name = "dgIncluir"
        Me.dgIncluir.ReadOnly = True
        Me.dgIncluir.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgIncluir.Size = New System.Drawing.Size(831, 364)
        Me.dgIncluir.TabIndex = 3
        '
        'dgcIncluirLegajo
        '
        Me.dgcIncluirLegajo.DataPropertyName = "LEGAJO"
        Me.dgcIncluirLegajo.HeaderText = "LEGAJO"
        Me.dgcIncluirLegajo.Name = "dgcIncluirLegajo"
        Me.dgcIncluirLegajo.ReadOnly = True
        '
        'dgcIncluirNombre
        '
        Me.dgcIncluirNombre.DataPropertyName = "NOMBRE"
        Me.dgcIncluirNombre.HeaderText = "NOMBRE"
        Me.dgcIncluirNombre.Name = "dgcIncluirNombre"
        Me.dgcIncluirNombre.ReadOnly = True
        Me.dgcIncluirNombre.Width = 200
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
        'dgcIncluir_condicion
        '
        Me.dgcIncluir_condicion.DataPropertyName = "CONDICION"
        Me.dgcIncluir_condicion.HeaderText = "CONDICION"
        Me.dgcIncluir_condicion.Name = "dgcIncluir_condicion"
        Me.dgcIncluir_condicion.ReadOnly = True
        Me.dgcIncluir_condicion.Visible = False
        '
        'dgcIncluir_codigo_categoria
        '
        Me.dgcIncluir_codigo_categoria.DataPropertyName = "CODIGO_CATEGORIA"
        Me.dgcIncluir_codigo_categoria.HeaderText = "CATEGORIA"
        Me.dgcIncluir_codigo_categoria.Name = "dgcIncluir_codigo_categoria"
        Me.dgcIncluir_codigo_categoria.ReadOnly = True
        Me.dgcIncluir_codigo_categoria.Visible = False
        '
        'dgcIncluir_codigo_area
        '
        Me.dgcIncluir_codigo_area.DataPropertyName = "CODIGO_AREA"
        Me.dgcIncluir_codigo_area.HeaderText = "AREA"
        Me.dgcIncluir_codigo_area.Name = "dgcIncluir_codigo_area"
        Me.dgcIncluir_codigo_area.ReadOnly = True
        Me.dgcIncluir_codigo_area.Visible = False
        '
        'dgcIncluirComentarios
        '
        Me.dgcIncluirComentarios.DataPropertyName = "COMENTARIOS"
        Me.dgcIncluirComentarios.HeaderText = "COMENTARIOS"
        Me.dgcIncluirComentarios.Name = "dgcIncluirComentarios"
        Me.dgcIncluirComentarios.ReadOnly = True
        Me.dgcIncluirComentarios.Width = 350
        '
        'Column13
        '
        Me.Column13.DataPropertyName = "F_ALTA"
        DataGridViewCellStyle19.Format = "d"
        Me.Column13.DefaultCellStyle = DataGridViewCellStyle19
        Me.Column13.HeaderText = "F.ALTA"
        Me.Column13.Name = "Column13"
        Me.Column13.ReadOnly = True
        '
        'Column14
        '
        Me.Column14.DataPropertyName = "F_MODI"
        DataGridViewCellStyle20.Format = "d"
        Me.Column14.DefaultCellStyle = DataGridViewCellStyle20
        Me.Column14.HeaderText = "F.MODI"
        Me.Column14.Name = "Column14"
        Me.Column14.ReadOnly = True
        '
        'TabPageValido
        '
        Me.TabPageValido.Controls.Add(Me.cmdImportarPeriodoValidoTodo)
        Me.TabPageValido.Controls.Add(Me.cmdImportarRecibosValido)
        Me.TabPageValido.Controls.Add(Me.StatusStrip9)
        Me.TabPageValido.Controls.Add(Me.cmdImportarExcelValido)
        Me.TabPageValido.Controls.Add(Me.cmdAgregarGrupoValido)
        Me.TabPageValido.Controls.Add(Me.cmdImportarPeriodoValido)
        Me.TabPageValido.Controls.Add(Me.cmdExportarExcelValido)
        Me.TabPageValido.Controls.Add(Me.cmdImprimirValido)
        Me.TabPageValido.Controls.Add(Me.cmdModificarValido)
        Me.TabPageValido.Controls.Add(Me.cmdBorrarValido)
        Me.TabPageValido.Controls.Add(Me.cmdNuevoValido)
        Me.TabPageValido.Controls.Add(Me.dgValido)
        Me.TabPageValido.Location = New System.Drawing.Point(4, 22)
        Me.TabPageValido.Name = "TabPageValido"
        Me.TabPageValido.Size = New System.Drawing.Size(952, 407)
        Me.TabPageValido.TabIndex = 8
        Me.TabPageValido.Text = "Válido"
        Me.TabPageValido.UseVisualStyleBackColor = True
        '
        'cmdImportarRecibosValido
        '
        Me.cmdImportarRecibosValido.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdImportarRecibosValido.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdImportarRecibosValido.Location = New System.Drawing.Point(850, 276)
        Me.cmdImportarRecibosValido.Name = "cmdImportarRecibosValido"
        Me.cmdImportarRecibosValido.Size = New System.Drawing.Size(99, 43)
        Me.cmdImportarRecibosValido.TabIndex = 101
        Me.cmdImportarRecibosValido.Text = "&Importar desde Recibo"
        Me.cmdImportarRecibosValido.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdImportarRecibosValido.UseVisualStyleBackColor = True
        '
        'StatusStrip9
        '
        Me.StatusStrip9.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CantidadValidoToolStripStatusLabel})
        Me.StatusStrip9.Location = New System.Drawing.Point(0, 383)
        Me.StatusStrip9.Name = "StatusStrip9"
        Me.StatusStrip9.Size = New System.Drawing.Size(952, 24)
        Me.StatusStrip9.TabIndex = 97
        Me.StatusStrip9.Text = "StatusStrip9"
        '
        'CantidadValidoToolStripStatusLabel
        '
        Me.CantidadValidoToolStripStatusLabel.AutoSize = False
        Me.CantidadValidoToolStripStatusLabel.Name = "CantidadValidoToolStripStatusLabel"
        Me.CantidadValidoToolStripStatusLabel.Size = New System.Drawing.Size(200, 19)
        Me.CantidadValidoToolStripStatusLabel.Text = "CANTIDAD:"
        Me.CantidadValidoToolStripStatusLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmdImportarExcelValido
        '
        Me.cmdImportarExcelValido.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdImportarExcelValido.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdImportarExcelValido.Location = New System.Drawing.Point(850, 234)
        Me.cmdImportarExcelValido.Name = "cmdImportarExcelValido"
        Me.cmdImportarExcelValido.Size = New System.Drawing.Size(99, 43)
        Me.cmdImportarExcelValido.TabIndex = 86
        Me.cmdImportarExcelValido.Text = "&Importar desde Excel"
        Me.cmdImportarExcelValido.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdImportarExcelValido.UseVisualStyleBackColor = True
        '
        'cmdAgregarGrupoValido
        '
        Me.cmdAgregarGrupoValido.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdAgregarGrupoValido.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdAgregarGrupoValido.Location = New System.Drawing.Point(850, 96)
        Me.cmdAgregarGrupoValido.Name = "cmdAgregarGrupoValido"
        Me.cmdAgregarGrupoValido.Size = New System.Drawing.Size(99, 28)
        Me.cmdAgregarGrupoValido.TabIndex = 84
        Me.cmdAgregarGrupoValido.Text = "&Agregar grupo"
        Me.cmdAgregarGrupoValido.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdAgregarGrupoValido.UseVisualStyleBackColor = True
        '
        'cmdImportarPeriodoValido
        '
        Me.cmdImportarPeriodoValido.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdImportarPeriodoValido.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdImportarPeriodoValido.Location = New System.Drawing.Point(850, 125)
        Me.cmdImportarPeriodoValido.Name = "cmdImportarPeriodoValido"
        Me.cmdImportarPeriodoValido.Size = New System.Drawing.Size(99, 48)
        Me.cmdImportarPeriodoValido.TabIndex = 83
        Me.cmdImportarPeriodoValido.Text = "&Importar de otro período"
        Me.cmdImportarPeriodoValido.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdImportarPeriodoValido.UseVisualStyleBackColor = True
        '
        'cmdExportarExcelValido
        '
        Me.cmdExportarExcelValido.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdExportarExcelValido.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdExportarExcelValido.Location = New System.Drawing.Point(850, 349)
        Me.cmdExportarExcelValido.Name = "cmdExportarExcelValido"
        Me.cmdExportarExcelValido.Size = New System.Drawing.Size(99, 28)
        Me.cmdExportarExcelValido.TabIndex = 80
        Me.cmdExportarExcelValido.Text = "&Exportar a Excel"
        Me.cmdExportarExcelValido.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdExportarExcelValido.UseVisualStyleBackColor = True
        '
        'cmdImprimirValido
        '
        Me.cmdImprimirValido.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdImprimirValido.Location = New System.Drawing.Point(850, 320)
        Me.cmdImprimirValido.Name = "cmdImprimirValido"
        Me.cmdImprimirValido.Size = New System.Drawing.Size(99, 28)
        Me.cmdImprimirValido.TabIndex = 73
        Me.cmdImprimirValido.Text = "&Imprimir"
        Me.cmdImprimirValido.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdImprimirValido.UseVisualStyleBackColor = True
        '
        'cmdModificarValido
        '
        Me.cmdModificarValido.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdModificarValido.Location = New System.Drawing.Point(850, 39)
        Me.cmdModificarValido.Name = "cmdModificarValido"
        Me.cmdModificarValido.Size = New System.Drawing.Size(99, 28)
        Me.cmdModificarValido.TabIndex = 72
        Me.cmdModificarValido.Text = "&Modificar..."
        Me.cmdModificarValido.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdModificarValido.UseVisualStyleBackColor = True
        '
        'cmdBorrarValido
        '
        Me.cmdBorrarValido.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdBorrarValido.Location = New System.Drawing.Point(850, 68)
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
        Me.dgValido.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dgcValidoLegajo, Me.dgcValidoNombre, Me.dgcValidoValido, Me.dgcValido_condicion, Me.dgcValidoComentarios, Me.Column15, Me.Column16})
        Me.dgValido.Location = New System.Drawing.Point(10, 10)
        Me.dgValido.Name = "dgValido"
        Me.dgValido.ReadOnly = True
        Me.dgValido.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgValido.Size = New System.Drawing.Size(834, 367)
        Me.dgValido.TabIndex = 3
        '
        'dgcValidoLegajo
        '
        Me.dgcValidoLegajo.DataPropertyName = "LEGAJO"
        Me.dgcValidoLegajo.HeaderText = "LEGAJO"
        Me.dgcValidoLegajo.Name = "dgcValidoLegajo"
        Me.dgcValidoLegajo.ReadOnly = True
        '
        'dgcValidoNombre
        '
        Me.dgcValidoNombre.DataPropertyName = "NOMBRE"
        Me.dgcValidoNombre.HeaderText = "NOMBRE"
        Me.dgcValidoNombre.Name = "dgcValidoNombre"
        Me.dgcValidoNombre.ReadOnly = True
        Me.dgcValidoNombre.Width = 200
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
        'dgcValido_condicion
        '
        Me.dgcValido_condicion.DataPropertyName = "CONDICION"
        Me.dgcValido_condicion.HeaderText = "CONDICION"
        Me.dgcValido_condicion.Name = "dgcValido_condicion"
        Me.dgcValido_condicion.ReadOnly = True
        Me.dgcValido_condicion.Visible = False
        '
        'dgcValidoComentarios
        '
        Me.dgcValidoComentarios.DataPropertyName = "COMENTARIOS"
        Me.dgcValidoComentarios.HeaderText = "COMENTARIOS"
        Me.dgcValidoComentarios.Name = "dgcValidoComentarios"
        Me.dgcValidoComentarios.ReadOnly = True
        Me.dgcValidoComentarios.Width = 350
        '
        'Column15
        '
        Me.Column15.DataPropertyName = "F_ALTA"
        DataGridViewCellStyle21.Format = "d"
        Me.Column15.DefaultCellStyle = DataGridViewCellStyle21
        Me.Column15.HeaderText = "F.ALTA"
        Me.Column15.Name = "Column15"
        Me.Column15.ReadOnly = True
        '
        'Column16
        '
        Me.Column16.DataPropertyName = "F_MODI"
        DataGridViewCellStyle22.Format = "d"
        Me.Column16.DefaultCellStyle = DataGridViewCellStyle22
        Me.Column16.HeaderText = "F.MODI"
        Me.Column16.Name = "Column16"
        Me.Column16.ReadOnly = True
        '
        'TabPageResumen
        '
        Me.TabPageResumen.Controls.Add(Me.Label2)
        Me.TabPageResumen.Controls.Add(Me.dgResumen)
        Me.TabPageResumen.Location = New System.Drawing.Point(4, 22)
        Me.TabPageResumen.Name = "TabPageResumen"
        Me.TabPageResumen.Size = New System.Drawing.Size(952, 407)
        Me.TabPageResumen.TabIndex = 9
        Me.TabPageResumen.Text = "Resumen"
        Me.TabPageResumen.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(10, 12)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(269, 13)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Lista de conceptos con movmientos variables cargados"
        '
        'dgResumen
        '
        Me.dgResumen.AllowUserToAddRows = False
        Me.dgResumen.AllowUserToDeleteRows = False
        Me.dgResumen.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgResumen.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgResumen.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dgcCodigo, Me.dgcDescripcion})
        Me.dgResumen.Location = New System.Drawing.Point(10, 31)
        Me.dgResumen.Name = "dgResumen"
        Me.dgResumen.ReadOnly = True
        Me.dgResumen.Size = New System.Drawing.Size(834, 372)
        Me.dgResumen.TabIndex = 0
        '
        'dgcCodigo
        '
        Me.dgcCodigo.DataPropertyName = "CODIGO"
        Me.dgcCodigo.HeaderText = "CODIGO"
        Me.dgcCodigo.Name = "dgcCodigo"
        Me.dgcCodigo.ReadOnly = True
        '
        'dgcDescripcion
        '
        Me.dgcDescripcion.DataPropertyName = "DESCRIPCION"
        Me.dgcDescripcion.HeaderText = "DESCRIPCION"
        Me.dgcDescripcion.Name = "dgcDescripcion"
        Me.dgcDescripcion.ReadOnly = True
        Me.dgcDescripcion.Width = 650
        '
        'cmdSalir
        '
        Me.cmdSalir.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdSalir.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdSalir.Location = New System.Drawing.Point(854, 10)
        Me.cmdSalir.Name = "cmdSalir"
        Me.cmdSalir.Size = New System.Drawing.Size(99, 28)
        Me.cmdSalir.TabIndex = 3
        Me.cmdSalir.TabStop = False
        Me.cmdSalir.Text = "&Salir"
        Me.cmdSalir.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdSalir.UseVisualStyleBackColor = True
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1, Me.BarraToolStripProgressBar})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 538)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(984, 24)
        Me.StatusStrip1.TabIndex = 7
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Right
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(72, 19)
        Me.ToolStripStatusLabel1.Text = "ESC -> Salir"
        '
        'BarraToolStripProgressBar
        '
        Me.BarraToolStripProgressBar.Name = "BarraToolStripProgressBar"
        Me.BarraToolStripProgressBar.Size = New System.Drawing.Size(100, 18)
        Me.BarraToolStripProgressBar.Visible = False
        '
        'GroupBox2
        '
        Me.GroupBox2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox2.Controls.Add(Me.cmdBuscarPeriodo)
        Me.GroupBox2.Controls.Add(Me.txtPeriodo)
        Me.GroupBox2.Controls.Add(Me.cmdSalir)
        Me.GroupBox2.Controls.Add(Me.txtDescripcion_periodo)
        Me.GroupBox2.Controls.Add(Me.Label8)
        Me.GroupBox2.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(960, 42)
        Me.GroupBox2.TabIndex = 0
        Me.GroupBox2.TabStop = False
        '
        'cmdBuscarPeriodo
        '
        Me.cmdBuscarPeriodo.BackColor = System.Drawing.Color.Transparent
        Me.cmdBuscarPeriodo.BackgroundImage = My.Resources.Resources.Buscar
        Me.cmdBuscarPeriodo.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdBuscarPeriodo.FlatAppearance.BorderSize = 0
        Me.cmdBuscarPeriodo.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdBuscarPeriodo.ImageKey = "CP 09.ico"
        Me.cmdBuscarPeriodo.Location = New System.Drawing.Point(169, 15)
        Me.cmdBuscarPeriodo.Name = "cmdBuscarPeriodo"
        Me.cmdBuscarPeriodo.Size = New System.Drawing.Size(20, 18)
        Me.cmdBuscarPeriodo.TabIndex = 14
        Me.cmdBuscarPeriodo.TabStop = False
        Me.cmdBuscarPeriodo.UseVisualStyleBackColor = False
        '
        'txtPeriodo
        '
        Me.txtPeriodo.Location = New System.Drawing.Point(95, 14)
        Me.txtPeriodo.Mask = "0000/00-00"
        Me.txtPeriodo.Name = "txtPeriodo"
        Me.txtPeriodo.Size = New System.Drawing.Size(70, 20)
        Me.txtPeriodo.TabIndex = 0
        '
        'txtDescripcion_periodo
        '
        Me.txtDescripcion_periodo.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.txtDescripcion_periodo.ForeColor = System.Drawing.Color.DarkBlue
        Me.txtDescripcion_periodo.Location = New System.Drawing.Point(201, 14)
        Me.txtDescripcion_periodo.Name = "txtDescripcion_periodo"
        Me.txtDescripcion_periodo.Size = New System.Drawing.Size(560, 20)
        Me.txtDescripcion_periodo.TabIndex = 3
        Me.txtDescripcion_periodo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(7, 17)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(67, 13)
        Me.Label8.TabIndex = 0
        Me.Label8.Text = "Liquidación: "
        '
        'cmdImportarPeriodoMontoTodo
        '
        Me.cmdImportarPeriodoMontoTodo.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdImportarPeriodoMontoTodo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdImportarPeriodoMontoTodo.Location = New System.Drawing.Point(850, 173)
        Me.cmdImportarPeriodoMontoTodo.Name = "cmdImportarPeriodoMontoTodo"
        Me.cmdImportarPeriodoMontoTodo.Size = New System.Drawing.Size(99, 33)
        Me.cmdImportarPeriodoMontoTodo.TabIndex = 101
        Me.cmdImportarPeriodoMontoTodo.Text = "&Copiar todo"
        Me.cmdImportarPeriodoMontoTodo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdImportarPeriodoMontoTodo.UseVisualStyleBackColor = True
        '
        'cmdImportarPeriodoIncluirTodo
        '
        Me.cmdImportarPeriodoIncluirTodo.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdImportarPeriodoIncluirTodo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdImportarPeriodoIncluirTodo.Location = New System.Drawing.Point(849, 178)
        Me.cmdImportarPeriodoIncluirTodo.Name = "cmdImportarPeriodoIncluirTodo"
        Me.cmdImportarPeriodoIncluirTodo.Size = New System.Drawing.Size(99, 33)
        Me.cmdImportarPeriodoIncluirTodo.TabIndex = 102
        Me.cmdImportarPeriodoIncluirTodo.Text = "&Copiar todo"
        Me.cmdImportarPeriodoIncluirTodo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdImportarPeriodoIncluirTodo.UseVisualStyleBackColor = True
        '
        'cmdImportarPeriodoValidoTodo
        '
        Me.cmdImportarPeriodoValidoTodo.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdImportarPeriodoValidoTodo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdImportarPeriodoValidoTodo.Location = New System.Drawing.Point(850, 175)
        Me.cmdImportarPeriodoValidoTodo.Name = "cmdImportarPeriodoValidoTodo"
        Me.cmdImportarPeriodoValidoTodo.Size = New System.Drawing.Size(99, 33)
        Me.cmdImportarPeriodoValidoTodo.TabIndex = 103
        Me.cmdImportarPeriodoValidoTodo.Text = "&Copiar todo"
        Me.cmdImportarPeriodoValidoTodo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdImportarPeriodoValidoTodo.UseVisualStyleBackColor = True
        '
        'frmMovimientosPeriodosLiquidacionLegajosConceptos
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmdSalir
        Me.ClientSize = New System.Drawing.Size(984, 562)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.TabControl1)
        Me.KeyPreview = True
        Me.Name = "frmMovimientosPeriodosLiquidacionLegajosConceptos"
        Me.Text = "Conceptos variables de legajo"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPageActivo.ResumeLayout(False)
        Me.TabPageActivo.PerformLayout()
        Me.StatusStrip3.ResumeLayout(False)
        Me.StatusStrip3.PerformLayout()
        CType(Me.dgActivo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPageImporte.ResumeLayout(False)
        Me.TabPageImporte.PerformLayout()
        Me.StatusStrip4.ResumeLayout(False)
        Me.StatusStrip4.PerformLayout()
        CType(Me.dgImporte, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPagePorcentaje.ResumeLayout(False)
        Me.TabPagePorcentaje.PerformLayout()
        Me.StatusStrip5.ResumeLayout(False)
        Me.StatusStrip5.PerformLayout()
        CType(Me.dgPorcentaje, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPagePrecio.ResumeLayout(False)
        Me.TabPagePrecio.PerformLayout()
        Me.StatusStrip6.ResumeLayout(False)
        Me.StatusStrip6.PerformLayout()
        CType(Me.dgPrecio, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPageCantidad.ResumeLayout(False)
        Me.TabPageCantidad.PerformLayout()
        Me.StatusStrip7.ResumeLayout(False)
        Me.StatusStrip7.PerformLayout()
        CType(Me.dgCantidad, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPageMonto.ResumeLayout(False)
        Me.TabPageMonto.PerformLayout()
        Me.StatusStrip2.ResumeLayout(False)
        Me.StatusStrip2.PerformLayout()
        CType(Me.dgMonto, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPageIncluir.ResumeLayout(False)
        Me.TabPageIncluir.PerformLayout()
        Me.StatusStrip8.ResumeLayout(False)
        Me.StatusStrip8.PerformLayout()
        CType(Me.dgIncluir, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPageValido.ResumeLayout(False)
        Me.TabPageValido.PerformLayout()
        Me.StatusStrip9.ResumeLayout(False)
        Me.StatusStrip9.PerformLayout()
        CType(Me.dgValido, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPageResumen.ResumeLayout(False)
        Me.TabPageResumen.PerformLayout()
        CType(Me.dgResumen, System.ComponentModel.ISupportInitialize).EndInit()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
