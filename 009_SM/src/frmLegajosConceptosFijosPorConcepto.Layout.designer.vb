Partial Class frmLegajosConceptosFijosPorConcepto
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle21 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle22 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle23 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle24 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle25 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle26 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle27 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle28 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle29 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle30 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle31 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle32 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle33 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle34 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle35 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle36 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle37 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle38 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle39 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle40 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle41 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle42 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.cmdBuscarConcepto = New System.Windows.Forms.Button()
        Me.txtDescripcion = New System.Windows.Forms.Label()
        Me.txtCodigo = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPageVigencia = New System.Windows.Forms.TabPage()
        Me.cmdCopiarVigencia = New System.Windows.Forms.Button()
        Me.cmdImportarExcelVigencia = New System.Windows.Forms.Button()
        Me.cmdAgregarGrupoVigencia = New System.Windows.Forms.Button()
        Me.cmdExportarExcelVigencia = New System.Windows.Forms.Button()
        Me.txtVigenciaOrderBy = New System.Windows.Forms.ComboBox()
        Me.cmdImprimirVigencia = New System.Windows.Forms.Button()
        Me.cmdEstablecerNuevaVigencia = New System.Windows.Forms.Button()
        Me.cmdModificarVigencia = New System.Windows.Forms.Button()
        Me.cmdNuevoVigencia = New System.Windows.Forms.Button()
        Me.cmdBorrarVigencia = New System.Windows.Forms.Button()
        Me.dgVigencia = New System.Windows.Forms.DataGridView()
        Me.TabPageImporte = New System.Windows.Forms.TabPage()
        Me.cmdCopiarImporte = New System.Windows.Forms.Button()
        Me.cmdImportarExcelImporte = New System.Windows.Forms.Button()
        Me.cmdAgregarGrupoImporte = New System.Windows.Forms.Button()
        Me.cmdExportarExcelImporte = New System.Windows.Forms.Button()
        Me.txtImporte_total = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txtImporteOrderBy = New System.Windows.Forms.ComboBox()
        Me.cmdImprimirImporte = New System.Windows.Forms.Button()
        Me.cmdModificarImporte = New System.Windows.Forms.Button()
        Me.dgImporte = New System.Windows.Forms.DataGridView()
        Me.cmdBorrarImporte = New System.Windows.Forms.Button()
        Me.cmdNuevoImporte = New System.Windows.Forms.Button()
        Me.TabPagePorcentaje = New System.Windows.Forms.TabPage()
        Me.cmdCopiarPorcentaje = New System.Windows.Forms.Button()
        Me.cmdImportarExcelPorcentaje = New System.Windows.Forms.Button()
        Me.cmdAgregarGrupoPorcentaje = New System.Windows.Forms.Button()
        Me.cmdExportarExcelPorcentaje = New System.Windows.Forms.Button()
        Me.txtPorcentaje_total = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtPorcentajeOrderBy = New System.Windows.Forms.ComboBox()
        Me.cmdImprimirPorcentaje = New System.Windows.Forms.Button()
        Me.cmdModificarPorcentaje = New System.Windows.Forms.Button()
        Me.cmdBorrarPorcentaje = New System.Windows.Forms.Button()
        Me.cmdNuevoPorcentaje = New System.Windows.Forms.Button()
        Me.dgPorcentaje = New System.Windows.Forms.DataGridView()
        Me.dgcPorcentajeLegajo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcPorcentajeNombre = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcPorcentajePorcentaje = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcPorcentajeComentarios = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcCategoriaPorcentaje = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcSituacionPorcentaje = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcAreaPorcentaje = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TabPagePrecio = New System.Windows.Forms.TabPage()
        Me.cmdCopiarPrecio = New System.Windows.Forms.Button()
        Me.cmdImportarExcelPrecio = New System.Windows.Forms.Button()
        Me.cmdAgregarGrupoPrecio = New System.Windows.Forms.Button()
        Me.cmdExportarExcelPrecio = New System.Windows.Forms.Button()
        Me.txtPrecio_total = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtPrecioOrderBy = New System.Windows.Forms.ComboBox()
        Me.cmdImprimirPrecio = New System.Windows.Forms.Button()
        Me.cmdModificarPrecio = New System.Windows.Forms.Button()
        Me.cmdBorrarPrecio = New System.Windows.Forms.Button()
        Me.cmdNuevoPrecio = New System.Windows.Forms.Button()
        Me.dgPrecio = New System.Windows.Forms.DataGridView()
        Me.dgcPrecioLegajo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcPrecioNombre = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcPrecioPrecio = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcPrecioComentarios = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcCategoriaPrecio = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcSituacionPrecio = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcAreaPrecio = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column8 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TabPageCantidad = New System.Windows.Forms.TabPage()
        Me.cmdCopiarCantidad = New System.Windows.Forms.Button()
        Me.cmdImportarExcelCantidad = New System.Windows.Forms.Button()
        Me.cmdAgregarGrupoCantidad = New System.Windows.Forms.Button()
        Me.cmdExportarExcelCantidad = New System.Windows.Forms.Button()
        Me.txtCantidad_total = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.txtCantidadOrderBy = New System.Windows.Forms.ComboBox()
        Me.cmdImprimirCantidad = New System.Windows.Forms.Button()
        Me.cmdModificarCantidad = New System.Windows.Forms.Button()
        Me.cmdBorrarCantidad = New System.Windows.Forms.Button()
        Me.cmdNuevoCantidad = New System.Windows.Forms.Button()
        Me.dgCantidad = New System.Windows.Forms.DataGridView()
        Me.dgcCantidadLegajo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcCantidadNombre = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcCantidadCantidad = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcCantidadComentarios = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcCategoriaCantidad = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcSituacionCantidad = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcAreaCantidad = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column9 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column10 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TabPageMonto = New System.Windows.Forms.TabPage()
        Me.cmdCopiarMonto = New System.Windows.Forms.Button()
        Me.cmdImportarExcelMonto = New System.Windows.Forms.Button()
        Me.cmdAgregarGrupoMonto = New System.Windows.Forms.Button()
        Me.cmdExportarExcelMonto = New System.Windows.Forms.Button()
        Me.txtMonto_total = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.txtMontoOrderBy = New System.Windows.Forms.ComboBox()
        Me.cmdImprimirMonto = New System.Windows.Forms.Button()
        Me.cmdModificarMonto = New System.Windows.Forms.Button()
        Me.cmdBorrarMonto = New System.Windows.Forms.Button()
        Me.cmdNuevoMonto = New System.Windows.Forms.Button()
        Me.dgMonto = New System.Windows.Forms.DataGridView()
        Me.dgcMontoLegajo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcMontoNombre = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcMontoMonto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcMontoComentarios = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcCategoriaMonto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcSituacionMonto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcAreaMonto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column11 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column12 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TabPageIncluir = New System.Windows.Forms.TabPage()
        Me.cmdCopiarIncluir = New System.Windows.Forms.Button()
        Me.cmdImportarExcelIncluir = New System.Windows.Forms.Button()
        Me.cmdAgregarGrupoIncluir = New System.Windows.Forms.Button()
        Me.cmdExportarExcelIncluir = New System.Windows.Forms.Button()
        Me.txtIncluirOrderBy = New System.Windows.Forms.ComboBox()
        Me.cmdImprimirIncluir = New System.Windows.Forms.Button()
        Me.cmdModificarIncluir = New System.Windows.Forms.Button()
        Me.cmdBorrarIncluir = New System.Windows.Forms.Button()
        Me.cmdNuevoIncluir = New System.Windows.Forms.Button()
        Me.dgIncluir = New System.Windows.Forms.DataGridView()
        Me.dgcIncluirLegajo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcIncluirNombre = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcIncluirIncluir = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.dgcIncluirComentarios = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcCategoriaIncluir = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcSituacionIncluir = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcAreaIncluir = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column13 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column14 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TabPageValido = New System.Windows.Forms.TabPage()
        Me.cmdCopiarValido = New System.Windows.Forms.Button()
        Me.cmdImportarExcelValido = New System.Windows.Forms.Button()
        Me.cmdAgregarGrupoValido = New System.Windows.Forms.Button()
        Me.cmdExportarExcelValido = New System.Windows.Forms.Button()
        Me.txtValido_cantidad = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.txtValidoOrderBy = New System.Windows.Forms.ComboBox()
        Me.cmdImprimirValido = New System.Windows.Forms.Button()
        Me.cmdModificarValido = New System.Windows.Forms.Button()
        Me.cmdBorrarValido = New System.Windows.Forms.Button()
        Me.cmdNuevoValido = New System.Windows.Forms.Button()
        Me.dgValido = New System.Windows.Forms.DataGridView()
        Me.dgcValidoLegajo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcValidoNombre = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcValidoValido = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.dgcValidoComentarios = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcCategoriaValido = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcSituacionValido = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcAreaValido = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column15 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column16 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cmdSalir = New System.Windows.Forms.Button()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripProgressBar = New System.Windows.Forms.ToolStripProgressBar()
        Me.SaveDlg = New System.Windows.Forms.SaveFileDialog()
        Me.OpenDlg = New System.Windows.Forms.OpenFileDialog()
        Me.dgcVigenciaLegajo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcVigenciaNombre = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcVigenciaDesde = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcVigenciaHasta = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcVigenciaMensaje = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcVigenciaComentarios = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcCategoriaVigencia = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcSituacionVigencia = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column17 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcAreaVigencia = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcImporteLegajo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcImporteNombre = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcImporteImporte = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcImporteComentarios = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcCategoriaImporte = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcSituacionImporte = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column18 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcAreaImporte = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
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
        Me.StatusStrip1.SuspendLayout()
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
        Me.GroupBox1.Location = New System.Drawing.Point(16, 15)
        Me.GroupBox1.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.GroupBox1.Size = New System.Drawing.Size(1280, 47)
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
        Me.cmdBuscarConcepto.Location = New System.Drawing.Point(201, 17)
        Me.cmdBuscarConcepto.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cmdBuscarConcepto.Name = "cmdBuscarConcepto"
        Me.cmdBuscarConcepto.Size = New System.Drawing.Size(27, 22)
        Me.cmdBuscarConcepto.TabIndex = 14
        Me.cmdBuscarConcepto.TabStop = False
        Me.cmdBuscarConcepto.UseVisualStyleBackColor = False
        '
        'txtDescripcion
        '
        Me.txtDescripcion.Location = New System.Drawing.Point(243, 17)
        Me.txtDescripcion.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.txtDescripcion.Name = "txtDescripcion"
        Me.txtDescripcion.Size = New System.Drawing.Size(457, 25)
        Me.txtDescripcion.TabIndex = 2
        '
        'txtCodigo
        '
        Me.txtCodigo.Location = New System.Drawing.Point(100, 16)
        Me.txtCodigo.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtCodigo.Name = "txtCodigo"
        Me.txtCodigo.Size = New System.Drawing.Size(92, 22)
        Me.txtCodigo.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(9, 18)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(52, 17)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Código"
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
        Me.TabControl1.Location = New System.Drawing.Point(16, 69)
        Me.TabControl1.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(1280, 592)
        Me.TabControl1.TabIndex = 2
        Me.TabControl1.TabStop = False
        '
        'TabPageVigencia
        '
        Me.TabPageVigencia.Controls.Add(Me.cmdCopiarVigencia)
        Me.TabPageVigencia.Controls.Add(Me.cmdImportarExcelVigencia)
        Me.TabPageVigencia.Controls.Add(Me.cmdAgregarGrupoVigencia)
        Me.TabPageVigencia.Controls.Add(Me.cmdExportarExcelVigencia)
        Me.TabPageVigencia.Controls.Add(Me.txtVigenciaOrderBy)
        Me.TabPageVigencia.Controls.Add(Me.cmdImprimirVigencia)
        Me.TabPageVigencia.Controls.Add(Me.cmdEstablecerNuevaVigencia)
        Me.TabPageVigencia.Controls.Add(Me.cmdModificarVigencia)
        Me.TabPageVigencia.Controls.Add(Me.cmdNuevoVigencia)
        Me.TabPageVigencia.Controls.Add(Me.cmdBorrarVigencia)
        Me.TabPageVigencia.Controls.Add(Me.dgVigencia)
        Me.TabPageVigencia.Location = New System.Drawing.Point(4, 25)
        Me.TabPageVigencia.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.TabPageVigencia.Name = "TabPageVigencia"
        Me.TabPageVigencia.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.TabPageVigencia.Size = New System.Drawing.Size(1272, 563)
        Me.TabPageVigencia.TabIndex = 0
        Me.TabPageVigencia.Text = "Vigencia"
        Me.TabPageVigencia.UseVisualStyleBackColor = True
        '
        'cmdCopiarVigencia
        '
        Me.cmdCopiarVigencia.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdCopiarVigencia.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCopiarVigencia.Location = New System.Drawing.Point(1128, 178)
        Me.cmdCopiarVigencia.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cmdCopiarVigencia.Name = "cmdCopiarVigencia"
        Me.cmdCopiarVigencia.Size = New System.Drawing.Size(132, 59)
        Me.cmdCopiarVigencia.TabIndex = 79
        Me.cmdCopiarVigencia.Text = "&Copiar de otro Concepto"
        Me.cmdCopiarVigencia.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdCopiarVigencia.UseVisualStyleBackColor = True
        '
        'cmdImportarExcelVigencia
        '
        Me.cmdImportarExcelVigencia.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdImportarExcelVigencia.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdImportarExcelVigencia.Location = New System.Drawing.Point(1128, 304)
        Me.cmdImportarExcelVigencia.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cmdImportarExcelVigencia.Name = "cmdImportarExcelVigencia"
        Me.cmdImportarExcelVigencia.Size = New System.Drawing.Size(132, 53)
        Me.cmdImportarExcelVigencia.TabIndex = 78
        Me.cmdImportarExcelVigencia.Text = "&Importar desde Excel"
        Me.cmdImportarExcelVigencia.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdImportarExcelVigencia.UseVisualStyleBackColor = True
        '
        'cmdAgregarGrupoVigencia
        '
        Me.cmdAgregarGrupoVigencia.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdAgregarGrupoVigencia.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdAgregarGrupoVigencia.Location = New System.Drawing.Point(1128, 138)
        Me.cmdAgregarGrupoVigencia.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cmdAgregarGrupoVigencia.Name = "cmdAgregarGrupoVigencia"
        Me.cmdAgregarGrupoVigencia.Size = New System.Drawing.Size(132, 34)
        Me.cmdAgregarGrupoVigencia.TabIndex = 77
        Me.cmdAgregarGrupoVigencia.Text = "&Agregar grupo"
        Me.cmdAgregarGrupoVigencia.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdAgregarGrupoVigencia.UseVisualStyleBackColor = True
        '
        'cmdExportarExcelVigencia
        '
        Me.cmdExportarExcelVigencia.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdExportarExcelVigencia.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdExportarExcelVigencia.Location = New System.Drawing.Point(1128, 406)
        Me.cmdExportarExcelVigencia.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cmdExportarExcelVigencia.Name = "cmdExportarExcelVigencia"
        Me.cmdExportarExcelVigencia.Size = New System.Drawing.Size(132, 34)
        Me.cmdExportarExcelVigencia.TabIndex = 76
        Me.cmdExportarExcelVigencia.Text = "&Exportar a Excel"
        Me.cmdExportarExcelVigencia.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdExportarExcelVigencia.UseVisualStyleBackColor = True
        '
        'txtVigenciaOrderBy
        '
        Me.txtVigenciaOrderBy.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtVigenciaOrderBy.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.txtVigenciaOrderBy.FormattingEnabled = True
        Me.txtVigenciaOrderBy.Items.AddRange(New Object() {"Clasificado por Nombre", "Clasificado por Orden de carga"})
        Me.txtVigenciaOrderBy.Location = New System.Drawing.Point(13, 527)
        Me.txtVigenciaOrderBy.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtVigenciaOrderBy.Name = "txtVigenciaOrderBy"
        Me.txtVigenciaOrderBy.Size = New System.Drawing.Size(1105, 24)
        Me.txtVigenciaOrderBy.TabIndex = 6
        '
        'cmdImprimirVigencia
        '
        Me.cmdImprimirVigencia.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdImprimirVigencia.Location = New System.Drawing.Point(1128, 364)
        Me.cmdImprimirVigencia.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cmdImprimirVigencia.Name = "cmdImprimirVigencia"
        Me.cmdImprimirVigencia.Size = New System.Drawing.Size(132, 34)
        Me.cmdImprimirVigencia.TabIndex = 5
        Me.cmdImprimirVigencia.Text = "&Imprimir"
        Me.cmdImprimirVigencia.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdImprimirVigencia.UseVisualStyleBackColor = True
        '
        'cmdEstablecerNuevaVigencia
        '
        Me.cmdEstablecerNuevaVigencia.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdEstablecerNuevaVigencia.Location = New System.Drawing.Point(1128, 245)
        Me.cmdEstablecerNuevaVigencia.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cmdEstablecerNuevaVigencia.Name = "cmdEstablecerNuevaVigencia"
        Me.cmdEstablecerNuevaVigencia.Size = New System.Drawing.Size(132, 52)
        Me.cmdEstablecerNuevaVigencia.TabIndex = 4
        Me.cmdEstablecerNuevaVigencia.Text = "&Establecer Vigencia Hasta"
        Me.cmdEstablecerNuevaVigencia.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdEstablecerNuevaVigencia.UseVisualStyleBackColor = True
        '
        'cmdModificarVigencia
        '
        Me.cmdModificarVigencia.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdModificarVigencia.Location = New System.Drawing.Point(1128, 54)
        Me.cmdModificarVigencia.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cmdModificarVigencia.Name = "cmdModificarVigencia"
        Me.cmdModificarVigencia.Size = New System.Drawing.Size(132, 34)
        Me.cmdModificarVigencia.TabIndex = 2
        Me.cmdModificarVigencia.Text = "&Modificar..."
        Me.cmdModificarVigencia.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdModificarVigencia.UseVisualStyleBackColor = True
        '
        'cmdNuevoVigencia
        '
        Me.cmdNuevoVigencia.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdNuevoVigencia.Location = New System.Drawing.Point(1128, 12)
        Me.cmdNuevoVigencia.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cmdNuevoVigencia.Name = "cmdNuevoVigencia"
        Me.cmdNuevoVigencia.Size = New System.Drawing.Size(132, 34)
        Me.cmdNuevoVigencia.TabIndex = 0
        Me.cmdNuevoVigencia.Text = "&Nuevo..."
        Me.cmdNuevoVigencia.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdNuevoVigencia.UseVisualStyleBackColor = True
        '
        'cmdBorrarVigencia
        '
        Me.cmdBorrarVigencia.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdBorrarVigencia.Location = New System.Drawing.Point(1128, 96)
        Me.cmdBorrarVigencia.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cmdBorrarVigencia.Name = "cmdBorrarVigencia"
        Me.cmdBorrarVigencia.Size = New System.Drawing.Size(132, 34)
        Me.cmdBorrarVigencia.TabIndex = 1
        Me.cmdBorrarVigencia.Text = "&Borrar"
        Me.cmdBorrarVigencia.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdBorrarVigencia.UseVisualStyleBackColor = True
        '
        'dgVigencia
        '
        Me.dgVigencia.AllowUserToAddRows = False
        Me.dgVigencia.AllowUserToDeleteRows = False
        Me.dgVigencia.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgVigencia.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgVigencia.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dgcVigenciaLegajo, Me.dgcVigenciaNombre, Me.dgcVigenciaDesde, Me.dgcVigenciaHasta, Me.dgcVigenciaMensaje, Me.dgcVigenciaComentarios, Me.dgcCategoriaVigencia, Me.dgcSituacionVigencia, Me.Column17, Me.dgcAreaVigencia, Me.Column1, Me.Column2})
        Me.dgVigencia.Location = New System.Drawing.Point(13, 12)
        Me.dgVigencia.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.dgVigencia.Name = "dgVigencia"
        Me.dgVigencia.ReadOnly = True
        Me.dgVigencia.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgVigencia.Size = New System.Drawing.Size(1107, 507)
        Me.dgVigencia.TabIndex = 3
        '
        'TabPageImporte
        '
        Me.TabPageImporte.Controls.Add(Me.cmdCopiarImporte)
        Me.TabPageImporte.Controls.Add(Me.cmdImportarExcelImporte)
        Me.TabPageImporte.Controls.Add(Me.cmdAgregarGrupoImporte)
        Me.TabPageImporte.Controls.Add(Me.cmdExportarExcelImporte)
        Me.TabPageImporte.Controls.Add(Me.txtImporte_total)
        Me.TabPageImporte.Controls.Add(Me.Label10)
        Me.TabPageImporte.Controls.Add(Me.txtImporteOrderBy)
        Me.TabPageImporte.Controls.Add(Me.cmdImprimirImporte)
        Me.TabPageImporte.Controls.Add(Me.cmdModificarImporte)
        Me.TabPageImporte.Controls.Add(Me.dgImporte)
        Me.TabPageImporte.Controls.Add(Me.cmdBorrarImporte)
        Me.TabPageImporte.Controls.Add(Me.cmdNuevoImporte)
        Me.TabPageImporte.Location = New System.Drawing.Point(4, 25)
        Me.TabPageImporte.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.TabPageImporte.Name = "TabPageImporte"
        Me.TabPageImporte.Size = New System.Drawing.Size(1272, 563)
        Me.TabPageImporte.TabIndex = 2
        Me.TabPageImporte.Text = "Importe"
        Me.TabPageImporte.UseVisualStyleBackColor = True
        '
        'cmdCopiarImporte
        '
        Me.cmdCopiarImporte.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdCopiarImporte.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCopiarImporte.Location = New System.Drawing.Point(1128, 180)
        Me.cmdCopiarImporte.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cmdCopiarImporte.Name = "cmdCopiarImporte"
        Me.cmdCopiarImporte.Size = New System.Drawing.Size(132, 59)
        Me.cmdCopiarImporte.TabIndex = 80
        Me.cmdCopiarImporte.Text = "&Copiar de otro Concepto"
        Me.cmdCopiarImporte.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdCopiarImporte.UseVisualStyleBackColor = True
        '
        'cmdImportarExcelImporte
        '
        Me.cmdImportarExcelImporte.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdImportarExcelImporte.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdImportarExcelImporte.Location = New System.Drawing.Point(1129, 246)
        Me.cmdImportarExcelImporte.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cmdImportarExcelImporte.Name = "cmdImportarExcelImporte"
        Me.cmdImportarExcelImporte.Size = New System.Drawing.Size(132, 53)
        Me.cmdImportarExcelImporte.TabIndex = 79
        Me.cmdImportarExcelImporte.Text = "&Importar desde Excel"
        Me.cmdImportarExcelImporte.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdImportarExcelImporte.UseVisualStyleBackColor = True
        '
        'cmdAgregarGrupoImporte
        '
        Me.cmdAgregarGrupoImporte.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdAgregarGrupoImporte.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdAgregarGrupoImporte.Location = New System.Drawing.Point(1128, 138)
        Me.cmdAgregarGrupoImporte.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cmdAgregarGrupoImporte.Name = "cmdAgregarGrupoImporte"
        Me.cmdAgregarGrupoImporte.Size = New System.Drawing.Size(132, 34)
        Me.cmdAgregarGrupoImporte.TabIndex = 78
        Me.cmdAgregarGrupoImporte.Text = "&Agregar grupo"
        Me.cmdAgregarGrupoImporte.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdAgregarGrupoImporte.UseVisualStyleBackColor = True
        '
        'cmdExportarExcelImporte
        '
        Me.cmdExportarExcelImporte.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdExportarExcelImporte.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdExportarExcelImporte.Location = New System.Drawing.Point(1128, 348)
        Me.cmdExportarExcelImporte.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cmdExportarExcelImporte.Name = "cmdExportarExcelImporte"
        Me.cmdExportarExcelImporte.Size = New System.Drawing.Size(132, 34)
        Me.cmdExportarExcelImporte.TabIndex = 77
        Me.cmdExportarExcelImporte.Text = "&Exportar a Excel"
        Me.cmdExportarExcelImporte.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdExportarExcelImporte.UseVisualStyleBackColor = True
        '
        'txtImporte_total
        '
        Me.txtImporte_total.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtImporte_total.BackColor = System.Drawing.SystemColors.MenuHighlight
        Me.txtImporte_total.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtImporte_total.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtImporte_total.ForeColor = System.Drawing.Color.White
        Me.txtImporte_total.Location = New System.Drawing.Point(1128, 474)
        Me.txtImporte_total.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.txtImporte_total.Name = "txtImporte_total"
        Me.txtImporte_total.Size = New System.Drawing.Size(132, 30)
        Me.txtImporte_total.TabIndex = 67
        Me.txtImporte_total.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label10
        '
        Me.Label10.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label10.BackColor = System.Drawing.Color.White
        Me.Label10.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.Black
        Me.Label10.Location = New System.Drawing.Point(1128, 449)
        Me.Label10.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(132, 54)
        Me.Label10.TabIndex = 66
        Me.Label10.Text = "TOTAL"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtImporteOrderBy
        '
        Me.txtImporteOrderBy.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtImporteOrderBy.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.txtImporteOrderBy.FormattingEnabled = True
        Me.txtImporteOrderBy.Items.AddRange(New Object() {"Clasificado por Nombre", "Clasificado por Orden de carga"})
        Me.txtImporteOrderBy.Location = New System.Drawing.Point(13, 530)
        Me.txtImporteOrderBy.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtImporteOrderBy.Name = "txtImporteOrderBy"
        Me.txtImporteOrderBy.Size = New System.Drawing.Size(1105, 24)
        Me.txtImporteOrderBy.TabIndex = 8
        '
        'cmdImprimirImporte
        '
        Me.cmdImprimirImporte.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdImprimirImporte.Location = New System.Drawing.Point(1128, 306)
        Me.cmdImprimirImporte.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cmdImprimirImporte.Name = "cmdImprimirImporte"
        Me.cmdImprimirImporte.Size = New System.Drawing.Size(132, 34)
        Me.cmdImprimirImporte.TabIndex = 7
        Me.cmdImprimirImporte.Text = "&Imprimir"
        Me.cmdImprimirImporte.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdImprimirImporte.UseVisualStyleBackColor = True
        '
        'cmdModificarImporte
        '
        Me.cmdModificarImporte.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdModificarImporte.Location = New System.Drawing.Point(1128, 54)
        Me.cmdModificarImporte.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cmdModificarImporte.Name = "cmdModificarImporte"
        Me.cmdModificarImporte.Size = New System.Drawing.Size(132, 34)
        Me.cmdModificarImporte.TabIndex = 6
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
        Me.dgImporte.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dgcImporteLegajo, Me.dgcImporteNombre, Me.dgcImporteImporte, Me.dgcImporteComentarios, Me.dgcCategoriaImporte, Me.dgcSituacionImporte, Me.Column18, Me.dgcAreaImporte, Me.Column3, Me.Column4})
        Me.dgImporte.Location = New System.Drawing.Point(13, 12)
        Me.dgImporte.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.dgImporte.Name = "dgImporte"
        Me.dgImporte.ReadOnly = True
        Me.dgImporte.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgImporte.Size = New System.Drawing.Size(1107, 511)
        Me.dgImporte.TabIndex = 3
        '
        'cmdBorrarImporte
        '
        Me.cmdBorrarImporte.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdBorrarImporte.Location = New System.Drawing.Point(1128, 96)
        Me.cmdBorrarImporte.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cmdBorrarImporte.Name = "cmdBorrarImporte"
        Me.cmdBorrarImporte.Size = New System.Drawing.Size(132, 34)
        Me.cmdBorrarImporte.TabIndex = 2
        Me.cmdBorrarImporte.Text = "&Borrar"
        Me.cmdBorrarImporte.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdBorrarImporte.UseVisualStyleBackColor = True
        '
        'cmdNuevoImporte
        '
        Me.cmdNuevoImporte.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdNuevoImporte.Location = New System.Drawing.Point(1128, 12)
        Me.cmdNuevoImporte.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cmdNuevoImporte.Name = "cmdNuevoImporte"
        Me.cmdNuevoImporte.Size = New System.Drawing.Size(132, 34)
        Me.cmdNuevoImporte.TabIndex = 1
        Me.cmdNuevoImporte.Text = "&Nuevo..."
        Me.cmdNuevoImporte.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdNuevoImporte.UseVisualStyleBackColor = True
        '
        'TabPagePorcentaje
        '
        Me.TabPagePorcentaje.Controls.Add(Me.cmdCopiarPorcentaje)
        Me.TabPagePorcentaje.Controls.Add(Me.cmdImportarExcelPorcentaje)
        Me.TabPagePorcentaje.Controls.Add(Me.cmdAgregarGrupoPorcentaje)
        Me.TabPagePorcentaje.Controls.Add(Me.cmdExportarExcelPorcentaje)
        Me.TabPagePorcentaje.Controls.Add(Me.txtPorcentaje_total)
        Me.TabPagePorcentaje.Controls.Add(Me.Label5)
        Me.TabPagePorcentaje.Controls.Add(Me.txtPorcentajeOrderBy)
        Me.TabPagePorcentaje.Controls.Add(Me.cmdImprimirPorcentaje)
        Me.TabPagePorcentaje.Controls.Add(Me.cmdModificarPorcentaje)
        Me.TabPagePorcentaje.Controls.Add(Me.cmdBorrarPorcentaje)
        Me.TabPagePorcentaje.Controls.Add(Me.cmdNuevoPorcentaje)
        Me.TabPagePorcentaje.Controls.Add(Me.dgPorcentaje)
        Me.TabPagePorcentaje.Location = New System.Drawing.Point(4, 25)
        Me.TabPagePorcentaje.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.TabPagePorcentaje.Name = "TabPagePorcentaje"
        Me.TabPagePorcentaje.Size = New System.Drawing.Size(1272, 563)
        Me.TabPagePorcentaje.TabIndex = 3
        Me.TabPagePorcentaje.Text = "Porcentaje"
        Me.TabPagePorcentaje.UseVisualStyleBackColor = True
        '
        'cmdCopiarPorcentaje
        '
        Me.cmdCopiarPorcentaje.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdCopiarPorcentaje.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCopiarPorcentaje.Location = New System.Drawing.Point(1131, 180)
        Me.cmdCopiarPorcentaje.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cmdCopiarPorcentaje.Name = "cmdCopiarPorcentaje"
        Me.cmdCopiarPorcentaje.Size = New System.Drawing.Size(132, 59)
        Me.cmdCopiarPorcentaje.TabIndex = 81
        Me.cmdCopiarPorcentaje.Text = "&Copiar de otro Concepto"
        Me.cmdCopiarPorcentaje.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdCopiarPorcentaje.UseVisualStyleBackColor = True
        '
        'cmdImportarExcelPorcentaje
        '
        Me.cmdImportarExcelPorcentaje.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdImportarExcelPorcentaje.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdImportarExcelPorcentaje.Location = New System.Drawing.Point(1132, 246)
        Me.cmdImportarExcelPorcentaje.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cmdImportarExcelPorcentaje.Name = "cmdImportarExcelPorcentaje"
        Me.cmdImportarExcelPorcentaje.Size = New System.Drawing.Size(132, 53)
        Me.cmdImportarExcelPorcentaje.TabIndex = 80
        Me.cmdImportarExcelPorcentaje.Text = "&Importar desde Excel"
        Me.cmdImportarExcelPorcentaje.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdImportarExcelPorcentaje.UseVisualStyleBackColor = True
        '
        'cmdAgregarGrupoPorcentaje
        '
        Me.cmdAgregarGrupoPorcentaje.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdAgregarGrupoPorcentaje.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdAgregarGrupoPorcentaje.Location = New System.Drawing.Point(1131, 138)
        Me.cmdAgregarGrupoPorcentaje.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cmdAgregarGrupoPorcentaje.Name = "cmdAgregarGrupoPorcentaje"
        Me.cmdAgregarGrupoPorcentaje.Size = New System.Drawing.Size(132, 34)
        Me.cmdAgregarGrupoPorcentaje.TabIndex = 79
        Me.cmdAgregarGrupoPorcentaje.Text = "&Agregar grupo"
        Me.cmdAgregarGrupoPorcentaje.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdAgregarGrupoPorcentaje.UseVisualStyleBackColor = True
        '
        'cmdExportarExcelPorcentaje
        '
        Me.cmdExportarExcelPorcentaje.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdExportarExcelPorcentaje.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdExportarExcelPorcentaje.Location = New System.Drawing.Point(1132, 348)
        Me.cmdExportarExcelPorcentaje.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cmdExportarExcelPorcentaje.Name = "cmdExportarExcelPorcentaje"
        Me.cmdExportarExcelPorcentaje.Size = New System.Drawing.Size(132, 34)
        Me.cmdExportarExcelPorcentaje.TabIndex = 78
        Me.cmdExportarExcelPorcentaje.Text = "&Exportar a Excel"
        Me.cmdExportarExcelPorcentaje.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdExportarExcelPorcentaje.UseVisualStyleBackColor = True
        '
        'txtPorcentaje_total
        '
        Me.txtPorcentaje_total.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtPorcentaje_total.BackColor = System.Drawing.SystemColors.MenuHighlight
        Me.txtPorcentaje_total.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtPorcentaje_total.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPorcentaje_total.ForeColor = System.Drawing.Color.White
        Me.txtPorcentaje_total.Location = New System.Drawing.Point(1132, 480)
        Me.txtPorcentaje_total.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.txtPorcentaje_total.Name = "txtPorcentaje_total"
        Me.txtPorcentaje_total.Size = New System.Drawing.Size(132, 30)
        Me.txtPorcentaje_total.TabIndex = 67
        Me.txtPorcentaje_total.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label5
        '
        Me.Label5.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label5.BackColor = System.Drawing.Color.White
        Me.Label5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Black
        Me.Label5.Location = New System.Drawing.Point(1132, 455)
        Me.Label5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(132, 54)
        Me.Label5.TabIndex = 66
        Me.Label5.Text = "TOTAL"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtPorcentajeOrderBy
        '
        Me.txtPorcentajeOrderBy.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtPorcentajeOrderBy.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.txtPorcentajeOrderBy.FormattingEnabled = True
        Me.txtPorcentajeOrderBy.Items.AddRange(New Object() {"Clasificado por Nombre", "Clasificado por Orden de carga"})
        Me.txtPorcentajeOrderBy.Location = New System.Drawing.Point(13, 530)
        Me.txtPorcentajeOrderBy.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtPorcentajeOrderBy.Name = "txtPorcentajeOrderBy"
        Me.txtPorcentajeOrderBy.Size = New System.Drawing.Size(1105, 24)
        Me.txtPorcentajeOrderBy.TabIndex = 10
        '
        'cmdImprimirPorcentaje
        '
        Me.cmdImprimirPorcentaje.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdImprimirPorcentaje.Location = New System.Drawing.Point(1132, 306)
        Me.cmdImprimirPorcentaje.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cmdImprimirPorcentaje.Name = "cmdImprimirPorcentaje"
        Me.cmdImprimirPorcentaje.Size = New System.Drawing.Size(132, 34)
        Me.cmdImprimirPorcentaje.TabIndex = 9
        Me.cmdImprimirPorcentaje.Text = "&Imprimir"
        Me.cmdImprimirPorcentaje.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdImprimirPorcentaje.UseVisualStyleBackColor = True
        '
        'cmdModificarPorcentaje
        '
        Me.cmdModificarPorcentaje.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdModificarPorcentaje.Location = New System.Drawing.Point(1129, 54)
        Me.cmdModificarPorcentaje.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cmdModificarPorcentaje.Name = "cmdModificarPorcentaje"
        Me.cmdModificarPorcentaje.Size = New System.Drawing.Size(132, 34)
        Me.cmdModificarPorcentaje.TabIndex = 8
        Me.cmdModificarPorcentaje.Text = "&Modificar..."
        Me.cmdModificarPorcentaje.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdModificarPorcentaje.UseVisualStyleBackColor = True
        '
        'cmdBorrarPorcentaje
        '
        Me.cmdBorrarPorcentaje.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdBorrarPorcentaje.Location = New System.Drawing.Point(1131, 96)
        Me.cmdBorrarPorcentaje.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cmdBorrarPorcentaje.Name = "cmdBorrarPorcentaje"
        Me.cmdBorrarPorcentaje.Size = New System.Drawing.Size(132, 34)
        Me.cmdBorrarPorcentaje.TabIndex = 2
        Me.cmdBorrarPorcentaje.Text = "&Borrar"
        Me.cmdBorrarPorcentaje.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdBorrarPorcentaje.UseVisualStyleBackColor = True
        '
        'cmdNuevoPorcentaje
        '
        Me.cmdNuevoPorcentaje.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdNuevoPorcentaje.Location = New System.Drawing.Point(1129, 12)
        Me.cmdNuevoPorcentaje.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cmdNuevoPorcentaje.Name = "cmdNuevoPorcentaje"
        Me.cmdNuevoPorcentaje.Size = New System.Drawing.Size(132, 34)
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
        Me.dgPorcentaje.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dgcPorcentajeLegajo, Me.dgcPorcentajeNombre, Me.dgcPorcentajePorcentaje, Me.dgcPorcentajeComentarios, Me.dgcCategoriaPorcentaje, Me.dgcSituacionPorcentaje, Me.dgcAreaPorcentaje, Me.Column5, Me.Column6})
        Me.dgPorcentaje.Location = New System.Drawing.Point(13, 12)
        Me.dgPorcentaje.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.dgPorcentaje.Name = "dgPorcentaje"
        Me.dgPorcentaje.ReadOnly = True
        Me.dgPorcentaje.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgPorcentaje.Size = New System.Drawing.Size(1107, 511)
        Me.dgPorcentaje.TabIndex = 0
        '
        'dgcPorcentajeLegajo
        '
        Me.dgcPorcentajeLegajo.DataPropertyName = "LEGAJO"
        Me.dgcPorcentajeLegajo.HeaderText = "LEGAJO"
        Me.dgcPorcentajeLegajo.Name = "dgcPorcentajeLegajo"
        Me.dgcPorcentajeLegajo.ReadOnly = True
        '
        'dgcPorcentajeNombre
        '
        Me.dgcPorcentajeNombre.DataPropertyName = "NOMBRE"
        Me.dgcPorcentajeNombre.HeaderText = "NOMBRE"
        Me.dgcPorcentajeNombre.Name = "dgcPorcentajeNombre"
        Me.dgcPorcentajeNombre.ReadOnly = True
        Me.dgcPorcentajeNombre.Width = 250
        '
        'dgcPorcentajePorcentaje
        '
        Me.dgcPorcentajePorcentaje.DataPropertyName = "PORCENTAJE"
        DataGridViewCellStyle21.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle21.Format = "#,##0.00########"
        Me.dgcPorcentajePorcentaje.DefaultCellStyle = DataGridViewCellStyle21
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
        'dgcCategoriaPorcentaje
        '
        Me.dgcCategoriaPorcentaje.DataPropertyName = "DESCRIPCION_CATEGORIA"
        Me.dgcCategoriaPorcentaje.HeaderText = "CATEGORIA"
        Me.dgcCategoriaPorcentaje.Name = "dgcCategoriaPorcentaje"
        Me.dgcCategoriaPorcentaje.ReadOnly = True
        Me.dgcCategoriaPorcentaje.Width = 150
        '
        'dgcSituacionPorcentaje
        '
        Me.dgcSituacionPorcentaje.DataPropertyName = "DESCRIPCION_SITUACION"
        Me.dgcSituacionPorcentaje.HeaderText = "SITUACION"
        Me.dgcSituacionPorcentaje.Name = "dgcSituacionPorcentaje"
        Me.dgcSituacionPorcentaje.ReadOnly = True
        Me.dgcSituacionPorcentaje.Width = 150
        '
        'dgcAreaPorcentaje
        '
        Me.dgcAreaPorcentaje.DataPropertyName = "DESCRIPCION_AREA"
        Me.dgcAreaPorcentaje.HeaderText = "AREA"
        Me.dgcAreaPorcentaje.Name = "dgcAreaPorcentaje"
        Me.dgcAreaPorcentaje.ReadOnly = True
        Me.dgcAreaPorcentaje.Width = 150
        '
        'Column5
        '
        Me.Column5.DataPropertyName = "F_ALTA"
        DataGridViewCellStyle22.Format = "d"
        Me.Column5.DefaultCellStyle = DataGridViewCellStyle22
        Me.Column5.HeaderText = "F.ALTA"
        Me.Column5.Name = "Column5"
        Me.Column5.ReadOnly = True
        '
        'Column6
        '
        Me.Column6.DataPropertyName = "F_MODI"
        DataGridViewCellStyle23.Format = "d"
        Me.Column6.DefaultCellStyle = DataGridViewCellStyle23
        Me.Column6.HeaderText = "F.MODIF"
        Me.Column6.Name = "Column6"
        Me.Column6.ReadOnly = True
        '
        'TabPagePrecio
        '
        Me.TabPagePrecio.Controls.Add(Me.cmdCopiarPrecio)
        Me.TabPagePrecio.Controls.Add(Me.cmdImportarExcelPrecio)
        Me.TabPagePrecio.Controls.Add(Me.cmdAgregarGrupoPrecio)
        Me.TabPagePrecio.Controls.Add(Me.cmdExportarExcelPrecio)
        Me.TabPagePrecio.Controls.Add(Me.txtPrecio_total)
        Me.TabPagePrecio.Controls.Add(Me.Label9)
        Me.TabPagePrecio.Controls.Add(Me.txtPrecioOrderBy)
        Me.TabPagePrecio.Controls.Add(Me.cmdImprimirPrecio)
        Me.TabPagePrecio.Controls.Add(Me.cmdModificarPrecio)
        Me.TabPagePrecio.Controls.Add(Me.cmdBorrarPrecio)
        Me.TabPagePrecio.Controls.Add(Me.cmdNuevoPrecio)
        Me.TabPagePrecio.Controls.Add(Me.dgPrecio)
        Me.TabPagePrecio.Location = New System.Drawing.Point(4, 25)
        Me.TabPagePrecio.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.TabPagePrecio.Name = "TabPagePrecio"
        Me.TabPagePrecio.Size = New System.Drawing.Size(1272, 563)
        Me.TabPagePrecio.TabIndex = 4
        Me.TabPagePrecio.Text = "Precio"
        Me.TabPagePrecio.UseVisualStyleBackColor = True
        '
        'cmdCopiarPrecio
        '
        Me.cmdCopiarPrecio.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdCopiarPrecio.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCopiarPrecio.Location = New System.Drawing.Point(1131, 180)
        Me.cmdCopiarPrecio.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cmdCopiarPrecio.Name = "cmdCopiarPrecio"
        Me.cmdCopiarPrecio.Size = New System.Drawing.Size(132, 59)
        Me.cmdCopiarPrecio.TabIndex = 82
        Me.cmdCopiarPrecio.Text = "&Copiar de otro Concepto"
        Me.cmdCopiarPrecio.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdCopiarPrecio.UseVisualStyleBackColor = True
        '
        'cmdImportarExcelPrecio
        '
        Me.cmdImportarExcelPrecio.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdImportarExcelPrecio.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdImportarExcelPrecio.Location = New System.Drawing.Point(1131, 246)
        Me.cmdImportarExcelPrecio.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cmdImportarExcelPrecio.Name = "cmdImportarExcelPrecio"
        Me.cmdImportarExcelPrecio.Size = New System.Drawing.Size(132, 53)
        Me.cmdImportarExcelPrecio.TabIndex = 81
        Me.cmdImportarExcelPrecio.Text = "&Importar desde Excel"
        Me.cmdImportarExcelPrecio.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdImportarExcelPrecio.UseVisualStyleBackColor = True
        '
        'cmdAgregarGrupoPrecio
        '
        Me.cmdAgregarGrupoPrecio.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdAgregarGrupoPrecio.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdAgregarGrupoPrecio.Location = New System.Drawing.Point(1131, 138)
        Me.cmdAgregarGrupoPrecio.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cmdAgregarGrupoPrecio.Name = "cmdAgregarGrupoPrecio"
        Me.cmdAgregarGrupoPrecio.Size = New System.Drawing.Size(132, 34)
        Me.cmdAgregarGrupoPrecio.TabIndex = 80
        Me.cmdAgregarGrupoPrecio.Text = "&Agregar grupo"
        Me.cmdAgregarGrupoPrecio.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdAgregarGrupoPrecio.UseVisualStyleBackColor = True
        '
        'cmdExportarExcelPrecio
        '
        Me.cmdExportarExcelPrecio.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdExportarExcelPrecio.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdExportarExcelPrecio.Location = New System.Drawing.Point(1131, 348)
        Me.cmdExportarExcelPrecio.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cmdExportarExcelPrecio.Name = "cmdExportarExcelPrecio"
        Me.cmdExportarExcelPrecio.Size = New System.Drawing.Size(132, 34)
        Me.cmdExportarExcelPrecio.TabIndex = 79
        Me.cmdExportarExcelPrecio.Text = "&Exportar a Excel"
        Me.cmdExportarExcelPrecio.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdExportarExcelPrecio.UseVisualStyleBackColor = True
        '
        'txtPrecio_total
        '
        Me.txtPrecio_total.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtPrecio_total.BackColor = System.Drawing.SystemColors.MenuHighlight
        Me.txtPrecio_total.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtPrecio_total.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPrecio_total.ForeColor = System.Drawing.Color.White
        Me.txtPrecio_total.Location = New System.Drawing.Point(1129, 480)
        Me.txtPrecio_total.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.txtPrecio_total.Name = "txtPrecio_total"
        Me.txtPrecio_total.Size = New System.Drawing.Size(132, 30)
        Me.txtPrecio_total.TabIndex = 67
        Me.txtPrecio_total.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label9
        '
        Me.Label9.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label9.BackColor = System.Drawing.Color.White
        Me.Label9.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.Black
        Me.Label9.Location = New System.Drawing.Point(1129, 455)
        Me.Label9.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(132, 54)
        Me.Label9.TabIndex = 66
        Me.Label9.Text = "TOTAL"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtPrecioOrderBy
        '
        Me.txtPrecioOrderBy.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtPrecioOrderBy.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.txtPrecioOrderBy.FormattingEnabled = True
        Me.txtPrecioOrderBy.Items.AddRange(New Object() {"Clasificado por Nombre", "Clasificado por Orden de carga"})
        Me.txtPrecioOrderBy.Location = New System.Drawing.Point(13, 530)
        Me.txtPrecioOrderBy.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtPrecioOrderBy.Name = "txtPrecioOrderBy"
        Me.txtPrecioOrderBy.Size = New System.Drawing.Size(1105, 24)
        Me.txtPrecioOrderBy.TabIndex = 12
        '
        'cmdImprimirPrecio
        '
        Me.cmdImprimirPrecio.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdImprimirPrecio.Location = New System.Drawing.Point(1131, 306)
        Me.cmdImprimirPrecio.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cmdImprimirPrecio.Name = "cmdImprimirPrecio"
        Me.cmdImprimirPrecio.Size = New System.Drawing.Size(132, 34)
        Me.cmdImprimirPrecio.TabIndex = 11
        Me.cmdImprimirPrecio.Text = "&Imprimir"
        Me.cmdImprimirPrecio.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdImprimirPrecio.UseVisualStyleBackColor = True
        '
        'cmdModificarPrecio
        '
        Me.cmdModificarPrecio.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdModificarPrecio.Location = New System.Drawing.Point(1131, 54)
        Me.cmdModificarPrecio.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cmdModificarPrecio.Name = "cmdModificarPrecio"
        Me.cmdModificarPrecio.Size = New System.Drawing.Size(132, 34)
        Me.cmdModificarPrecio.TabIndex = 10
        Me.cmdModificarPrecio.Text = "&Modificar..."
        Me.cmdModificarPrecio.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdModificarPrecio.UseVisualStyleBackColor = True
        '
        'cmdBorrarPrecio
        '
        Me.cmdBorrarPrecio.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdBorrarPrecio.Location = New System.Drawing.Point(1131, 96)
        Me.cmdBorrarPrecio.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cmdBorrarPrecio.Name = "cmdBorrarPrecio"
        Me.cmdBorrarPrecio.Size = New System.Drawing.Size(132, 34)
        Me.cmdBorrarPrecio.TabIndex = 2
        Me.cmdBorrarPrecio.Text = "&Borrar"
        Me.cmdBorrarPrecio.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdBorrarPrecio.UseVisualStyleBackColor = True
        '
        'cmdNuevoPrecio
        '
        Me.cmdNuevoPrecio.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdNuevoPrecio.Location = New System.Drawing.Point(1131, 12)
        Me.cmdNuevoPrecio.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cmdNuevoPrecio.Name = "cmdNuevoPrecio"
        Me.cmdNuevoPrecio.Size = New System.Drawing.Size(132, 34)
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
        Me.dgPrecio.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dgcPrecioLegajo, Me.dgcPrecioNombre, Me.dgcPrecioPrecio, Me.dgcPrecioComentarios, Me.dgcCategoriaPrecio, Me.dgcSituacionPrecio, Me.dgcAreaPrecio, Me.Column7, Me.Column8})
        Me.dgPrecio.Location = New System.Drawing.Point(13, 12)
        Me.dgPrecio.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.dgPrecio.Name = "dgPrecio"
        Me.dgPrecio.ReadOnly = True
        Me.dgPrecio.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgPrecio.Size = New System.Drawing.Size(1107, 511)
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
        Me.dgcPrecioNombre.Width = 250
        '
        'dgcPrecioPrecio
        '
        Me.dgcPrecioPrecio.DataPropertyName = "PRECIO"
        DataGridViewCellStyle24.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle24.Format = "#,##0.00########"
        DataGridViewCellStyle24.NullValue = Nothing
        Me.dgcPrecioPrecio.DefaultCellStyle = DataGridViewCellStyle24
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
        'dgcCategoriaPrecio
        '
        Me.dgcCategoriaPrecio.DataPropertyName = "DESCRIPCION_CATEGORIA"
        Me.dgcCategoriaPrecio.HeaderText = "CATEGORIA"
        Me.dgcCategoriaPrecio.Name = "dgcCategoriaPrecio"
        Me.dgcCategoriaPrecio.ReadOnly = True
        Me.dgcCategoriaPrecio.Width = 150
        '
        'dgcSituacionPrecio
        '
        Me.dgcSituacionPrecio.DataPropertyName = "DESCRIPCION_SITUACION"
        Me.dgcSituacionPrecio.HeaderText = "SITUACION"
        Me.dgcSituacionPrecio.Name = "dgcSituacionPrecio"
        Me.dgcSituacionPrecio.ReadOnly = True
        Me.dgcSituacionPrecio.Width = 150
        '
        'dgcAreaPrecio
        '
        Me.dgcAreaPrecio.DataPropertyName = "DESCRIPCION_AREA"
        Me.dgcAreaPrecio.HeaderText = "AREA"
        Me.dgcAreaPrecio.Name = "dgcAreaPrecio"
        Me.dgcAreaPrecio.ReadOnly = True
        Me.dgcAreaPrecio.Width = 150
        '
        'Column7
        '
        Me.Column7.DataPropertyName = "F_ALTA"
        DataGridViewCellStyle25.Format = "d"
        Me.Column7.DefaultCellStyle = DataGridViewCellStyle25
        Me.Column7.HeaderText = "F.ALTA"
        Me.Column7.Name = "Column7"
        Me.Column7.ReadOnly = True
        '
        'Column8
        '
        Me.Column8.DataPropertyName = "F_MODI"
        DataGridViewCellStyle26.Format = "d"
        Me.Column8.DefaultCellStyle = DataGridViewCellStyle26
        Me.Column8.HeaderText = "F.MODIF"
        Me.Column8.Name = "Column8"
        Me.Column8.ReadOnly = True
        '
        'TabPageCantidad
        '
        Me.TabPageCantidad.Controls.Add(Me.cmdCopiarCantidad)
        Me.TabPageCantidad.Controls.Add(Me.cmdImportarExcelCantidad)
        Me.TabPageCantidad.Controls.Add(Me.cmdAgregarGrupoCantidad)
        Me.TabPageCantidad.Controls.Add(Me.cmdExportarExcelCantidad)
        Me.TabPageCantidad.Controls.Add(Me.txtCantidad_total)
        Me.TabPageCantidad.Controls.Add(Me.Label15)
        Me.TabPageCantidad.Controls.Add(Me.txtCantidadOrderBy)
        Me.TabPageCantidad.Controls.Add(Me.cmdImprimirCantidad)
        Me.TabPageCantidad.Controls.Add(Me.cmdModificarCantidad)
        Me.TabPageCantidad.Controls.Add(Me.cmdBorrarCantidad)
        Me.TabPageCantidad.Controls.Add(Me.cmdNuevoCantidad)
        Me.TabPageCantidad.Controls.Add(Me.dgCantidad)
        Me.TabPageCantidad.Location = New System.Drawing.Point(4, 25)
        Me.TabPageCantidad.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.TabPageCantidad.Name = "TabPageCantidad"
        Me.TabPageCantidad.Size = New System.Drawing.Size(1272, 563)
        Me.TabPageCantidad.TabIndex = 5
        Me.TabPageCantidad.Text = "Cantidad"
        Me.TabPageCantidad.UseVisualStyleBackColor = True
        '
        'cmdCopiarCantidad
        '
        Me.cmdCopiarCantidad.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdCopiarCantidad.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCopiarCantidad.Location = New System.Drawing.Point(1129, 180)
        Me.cmdCopiarCantidad.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cmdCopiarCantidad.Name = "cmdCopiarCantidad"
        Me.cmdCopiarCantidad.Size = New System.Drawing.Size(132, 59)
        Me.cmdCopiarCantidad.TabIndex = 83
        Me.cmdCopiarCantidad.Text = "&Copiar de otro Concepto"
        Me.cmdCopiarCantidad.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdCopiarCantidad.UseVisualStyleBackColor = True
        '
        'cmdImportarExcelCantidad
        '
        Me.cmdImportarExcelCantidad.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdImportarExcelCantidad.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdImportarExcelCantidad.Location = New System.Drawing.Point(1129, 246)
        Me.cmdImportarExcelCantidad.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cmdImportarExcelCantidad.Name = "cmdImportarExcelCantidad"
        Me.cmdImportarExcelCantidad.Size = New System.Drawing.Size(132, 53)
        Me.cmdImportarExcelCantidad.TabIndex = 82
        Me.cmdImportarExcelCantidad.Text = "&Importar desde Excel"
        Me.cmdImportarExcelCantidad.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdImportarExcelCantidad.UseVisualStyleBackColor = True
        '
        'cmdAgregarGrupoCantidad
        '
        Me.cmdAgregarGrupoCantidad.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdAgregarGrupoCantidad.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdAgregarGrupoCantidad.Location = New System.Drawing.Point(1129, 138)
        Me.cmdAgregarGrupoCantidad.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cmdAgregarGrupoCantidad.Name = "cmdAgregarGrupoCantidad"
        Me.cmdAgregarGrupoCantidad.Size = New System.Drawing.Size(132, 34)
        Me.cmdAgregarGrupoCantidad.TabIndex = 81
        Me.cmdAgregarGrupoCantidad.Text = "&Agregar grupo"
        Me.cmdAgregarGrupoCantidad.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdAgregarGrupoCantidad.UseVisualStyleBackColor = True
        '
        'cmdExportarExcelCantidad
        '
        Me.cmdExportarExcelCantidad.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdExportarExcelCantidad.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdExportarExcelCantidad.Location = New System.Drawing.Point(1128, 348)
        Me.cmdExportarExcelCantidad.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cmdExportarExcelCantidad.Name = "cmdExportarExcelCantidad"
        Me.cmdExportarExcelCantidad.Size = New System.Drawing.Size(132, 34)
        Me.cmdExportarExcelCantidad.TabIndex = 80
        Me.cmdExportarExcelCantidad.Text = "&Exportar a Excel"
        Me.cmdExportarExcelCantidad.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdExportarExcelCantidad.UseVisualStyleBackColor = True
        '
        'txtCantidad_total
        '
        Me.txtCantidad_total.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtCantidad_total.BackColor = System.Drawing.SystemColors.MenuHighlight
        Me.txtCantidad_total.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtCantidad_total.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCantidad_total.ForeColor = System.Drawing.Color.White
        Me.txtCantidad_total.Location = New System.Drawing.Point(1132, 480)
        Me.txtCantidad_total.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.txtCantidad_total.Name = "txtCantidad_total"
        Me.txtCantidad_total.Size = New System.Drawing.Size(132, 30)
        Me.txtCantidad_total.TabIndex = 67
        Me.txtCantidad_total.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label15
        '
        Me.Label15.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label15.BackColor = System.Drawing.Color.White
        Me.Label15.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.Color.Black
        Me.Label15.Location = New System.Drawing.Point(1132, 455)
        Me.Label15.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(132, 54)
        Me.Label15.TabIndex = 66
        Me.Label15.Text = "TOTAL"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtCantidadOrderBy
        '
        Me.txtCantidadOrderBy.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtCantidadOrderBy.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.txtCantidadOrderBy.FormattingEnabled = True
        Me.txtCantidadOrderBy.Items.AddRange(New Object() {"Clasificado por Nombre", "Clasificado por Orden de carga"})
        Me.txtCantidadOrderBy.Location = New System.Drawing.Point(13, 530)
        Me.txtCantidadOrderBy.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtCantidadOrderBy.Name = "txtCantidadOrderBy"
        Me.txtCantidadOrderBy.Size = New System.Drawing.Size(1105, 24)
        Me.txtCantidadOrderBy.TabIndex = 14
        '
        'cmdImprimirCantidad
        '
        Me.cmdImprimirCantidad.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdImprimirCantidad.Location = New System.Drawing.Point(1128, 306)
        Me.cmdImprimirCantidad.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cmdImprimirCantidad.Name = "cmdImprimirCantidad"
        Me.cmdImprimirCantidad.Size = New System.Drawing.Size(132, 34)
        Me.cmdImprimirCantidad.TabIndex = 13
        Me.cmdImprimirCantidad.Text = "&Imprimir"
        Me.cmdImprimirCantidad.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdImprimirCantidad.UseVisualStyleBackColor = True
        '
        'cmdModificarCantidad
        '
        Me.cmdModificarCantidad.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdModificarCantidad.Location = New System.Drawing.Point(1129, 54)
        Me.cmdModificarCantidad.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cmdModificarCantidad.Name = "cmdModificarCantidad"
        Me.cmdModificarCantidad.Size = New System.Drawing.Size(132, 34)
        Me.cmdModificarCantidad.TabIndex = 12
        Me.cmdModificarCantidad.Text = "&Modificar..."
        Me.cmdModificarCantidad.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdModificarCantidad.UseVisualStyleBackColor = True
        '
        'cmdBorrarCantidad
        '
        Me.cmdBorrarCantidad.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdBorrarCantidad.Location = New System.Drawing.Point(1129, 96)
        Me.cmdBorrarCantidad.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cmdBorrarCantidad.Name = "cmdBorrarCantidad"
        Me.cmdBorrarCantidad.Size = New System.Drawing.Size(132, 34)
        Me.cmdBorrarCantidad.TabIndex = 2
        Me.cmdBorrarCantidad.Text = "&Borrar"
        Me.cmdBorrarCantidad.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdBorrarCantidad.UseVisualStyleBackColor = True
        '
        'cmdNuevoCantidad
        '
        Me.cmdNuevoCantidad.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdNuevoCantidad.Location = New System.Drawing.Point(1129, 12)
        Me.cmdNuevoCantidad.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cmdNuevoCantidad.Name = "cmdNuevoCantidad"
        Me.cmdNuevoCantidad.Size = New System.Drawing.Size(132, 34)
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
        Me.dgCantidad.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dgcCantidadLegajo, Me.dgcCantidadNombre, Me.dgcCantidadCantidad, Me.dgcCantidadComentarios, Me.dgcCategoriaCantidad, Me.dgcSituacionCantidad, Me.dgcAreaCantidad, Me.Column9, Me.Column10})
        Me.dgCantidad.Location = New System.Drawing.Point(13, 12)
        Me.dgCantidad.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.dgCantidad.Name = "dgCantidad"
        Me.dgCantidad.ReadOnly = True
        Me.dgCantidad.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgCantidad.Size = New System.Drawing.Size(1107, 511)
        Me.dgCantidad.TabIndex = 0
        '
        'dgcCantidadLegajo
        '
        Me.dgcCantidadLegajo.DataPropertyName = "LEGAJO"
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
        Me.dgcCantidadNombre.Width = 250
        '
        'dgcCantidadCantidad
        '
        Me.dgcCantidadCantidad.DataPropertyName = "CANTIDAD"
        DataGridViewCellStyle27.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle27.Format = "#,##0.00########"
        Me.dgcCantidadCantidad.DefaultCellStyle = DataGridViewCellStyle27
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
        'dgcCategoriaCantidad
        '
        Me.dgcCategoriaCantidad.DataPropertyName = "DESCRIPCION_CATEGORIA"
        Me.dgcCategoriaCantidad.HeaderText = "CATEGORIA"
        Me.dgcCategoriaCantidad.Name = "dgcCategoriaCantidad"
        Me.dgcCategoriaCantidad.ReadOnly = True
        Me.dgcCategoriaCantidad.Width = 150
        '
        'dgcSituacionCantidad
        '
        Me.dgcSituacionCantidad.DataPropertyName = "DESCRIPCION_SITUACION"
        Me.dgcSituacionCantidad.HeaderText = "SITUACION"
        Me.dgcSituacionCantidad.Name = "dgcSituacionCantidad"
        Me.dgcSituacionCantidad.ReadOnly = True
        Me.dgcSituacionCantidad.Width = 150
        '
        'dgcAreaCantidad
        '
        Me.dgcAreaCantidad.DataPropertyName = "DESCRIPCION_AREA"
        Me.dgcAreaCantidad.HeaderText = "AREA"
        Me.dgcAreaCantidad.Name = "dgcAreaCantidad"
        Me.dgcAreaCantidad.ReadOnly = True
        Me.dgcAreaCantidad.Width = 150
        '
        'Column9
        '
        Me.Column9.DataPropertyName = "F_ALTA"
        DataGridViewCellStyle28.Format = "d"
        Me.Column9.DefaultCellStyle = DataGridViewCellStyle28
        Me.Column9.HeaderText = "F.ALTA"
        Me.Column9.Name = "Column9"
        Me.Column9.ReadOnly = True
        '
        'Column10
        '
        Me.Column10.DataPropertyName = "F_MODI"
        DataGridViewCellStyle29.Format = "d"
        Me.Column10.DefaultCellStyle = DataGridViewCellStyle29
        Me.Column10.HeaderText = "F.MODIF."
        Me.Column10.Name = "Column10"
        Me.Column10.ReadOnly = True
        '
        'TabPageMonto
        '
        Me.TabPageMonto.Controls.Add(Me.cmdCopiarMonto)
        Me.TabPageMonto.Controls.Add(Me.cmdImportarExcelMonto)
        Me.TabPageMonto.Controls.Add(Me.cmdAgregarGrupoMonto)
        Me.TabPageMonto.Controls.Add(Me.cmdExportarExcelMonto)
        Me.TabPageMonto.Controls.Add(Me.txtMonto_total)
        Me.TabPageMonto.Controls.Add(Me.Label19)
        Me.TabPageMonto.Controls.Add(Me.txtMontoOrderBy)
        Me.TabPageMonto.Controls.Add(Me.cmdImprimirMonto)
        Me.TabPageMonto.Controls.Add(Me.cmdModificarMonto)
        Me.TabPageMonto.Controls.Add(Me.cmdBorrarMonto)
        Me.TabPageMonto.Controls.Add(Me.cmdNuevoMonto)
        Me.TabPageMonto.Controls.Add(Me.dgMonto)
        Me.TabPageMonto.Location = New System.Drawing.Point(4, 25)
        Me.TabPageMonto.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.TabPageMonto.Name = "TabPageMonto"
        Me.TabPageMonto.Size = New System.Drawing.Size(1272, 563)
        Me.TabPageMonto.TabIndex = 6
        Me.TabPageMonto.Text = "Monto"
        Me.TabPageMonto.UseVisualStyleBackColor = True
        '
        'cmdCopiarMonto
        '
        Me.cmdCopiarMonto.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdCopiarMonto.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCopiarMonto.Location = New System.Drawing.Point(1128, 180)
        Me.cmdCopiarMonto.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cmdCopiarMonto.Name = "cmdCopiarMonto"
        Me.cmdCopiarMonto.Size = New System.Drawing.Size(132, 59)
        Me.cmdCopiarMonto.TabIndex = 84
        Me.cmdCopiarMonto.Text = "&Copiar de otro Concepto"
        Me.cmdCopiarMonto.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdCopiarMonto.UseVisualStyleBackColor = True
        '
        'cmdImportarExcelMonto
        '
        Me.cmdImportarExcelMonto.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdImportarExcelMonto.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdImportarExcelMonto.Location = New System.Drawing.Point(1128, 246)
        Me.cmdImportarExcelMonto.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cmdImportarExcelMonto.Name = "cmdImportarExcelMonto"
        Me.cmdImportarExcelMonto.Size = New System.Drawing.Size(132, 53)
        Me.cmdImportarExcelMonto.TabIndex = 83
        Me.cmdImportarExcelMonto.Text = "&Importar desde Excel"
        Me.cmdImportarExcelMonto.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdImportarExcelMonto.UseVisualStyleBackColor = True
        '
        'cmdAgregarGrupoMonto
        '
        Me.cmdAgregarGrupoMonto.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdAgregarGrupoMonto.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdAgregarGrupoMonto.Location = New System.Drawing.Point(1128, 138)
        Me.cmdAgregarGrupoMonto.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cmdAgregarGrupoMonto.Name = "cmdAgregarGrupoMonto"
        Me.cmdAgregarGrupoMonto.Size = New System.Drawing.Size(132, 34)
        Me.cmdAgregarGrupoMonto.TabIndex = 82
        Me.cmdAgregarGrupoMonto.Text = "&Agregar grupo"
        Me.cmdAgregarGrupoMonto.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdAgregarGrupoMonto.UseVisualStyleBackColor = True
        '
        'cmdExportarExcelMonto
        '
        Me.cmdExportarExcelMonto.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdExportarExcelMonto.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdExportarExcelMonto.Location = New System.Drawing.Point(1128, 306)
        Me.cmdExportarExcelMonto.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cmdExportarExcelMonto.Name = "cmdExportarExcelMonto"
        Me.cmdExportarExcelMonto.Size = New System.Drawing.Size(132, 34)
        Me.cmdExportarExcelMonto.TabIndex = 81
        Me.cmdExportarExcelMonto.Text = "&Exportar a Excel"
        Me.cmdExportarExcelMonto.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdExportarExcelMonto.UseVisualStyleBackColor = True
        '
        'txtMonto_total
        '
        Me.txtMonto_total.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtMonto_total.BackColor = System.Drawing.SystemColors.MenuHighlight
        Me.txtMonto_total.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtMonto_total.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMonto_total.ForeColor = System.Drawing.Color.White
        Me.txtMonto_total.Location = New System.Drawing.Point(1129, 480)
        Me.txtMonto_total.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.txtMonto_total.Name = "txtMonto_total"
        Me.txtMonto_total.Size = New System.Drawing.Size(132, 30)
        Me.txtMonto_total.TabIndex = 67
        Me.txtMonto_total.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label19
        '
        Me.Label19.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label19.BackColor = System.Drawing.Color.White
        Me.Label19.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.ForeColor = System.Drawing.Color.Black
        Me.Label19.Location = New System.Drawing.Point(1129, 455)
        Me.Label19.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(132, 54)
        Me.Label19.TabIndex = 66
        Me.Label19.Text = "TOTAL"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtMontoOrderBy
        '
        Me.txtMontoOrderBy.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtMontoOrderBy.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.txtMontoOrderBy.FormattingEnabled = True
        Me.txtMontoOrderBy.Items.AddRange(New Object() {"Clasificado por Nombre", "Clasificado por Orden de carga"})
        Me.txtMontoOrderBy.Location = New System.Drawing.Point(13, 530)
        Me.txtMontoOrderBy.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtMontoOrderBy.Name = "txtMontoOrderBy"
        Me.txtMontoOrderBy.Size = New System.Drawing.Size(1105, 24)
        Me.txtMontoOrderBy.TabIndex = 16
        '
        'cmdImprimirMonto
        '
        Me.cmdImprimirMonto.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdImprimirMonto.Location = New System.Drawing.Point(1128, 348)
        Me.cmdImprimirMonto.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cmdImprimirMonto.Name = "cmdImprimirMonto"
        Me.cmdImprimirMonto.Size = New System.Drawing.Size(132, 34)
        Me.cmdImprimirMonto.TabIndex = 15
        Me.cmdImprimirMonto.Text = "&Imprimir"
        Me.cmdImprimirMonto.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdImprimirMonto.UseVisualStyleBackColor = True
        '
        'cmdModificarMonto
        '
        Me.cmdModificarMonto.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdModificarMonto.Location = New System.Drawing.Point(1128, 54)
        Me.cmdModificarMonto.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cmdModificarMonto.Name = "cmdModificarMonto"
        Me.cmdModificarMonto.Size = New System.Drawing.Size(132, 34)
        Me.cmdModificarMonto.TabIndex = 14
        Me.cmdModificarMonto.Text = "&Modificar..."
        Me.cmdModificarMonto.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdModificarMonto.UseVisualStyleBackColor = True
        '
        'cmdBorrarMonto
        '
        Me.cmdBorrarMonto.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdBorrarMonto.Location = New System.Drawing.Point(1128, 96)
        Me.cmdBorrarMonto.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cmdBorrarMonto.Name = "cmdBorrarMonto"
        Me.cmdBorrarMonto.Size = New System.Drawing.Size(132, 34)
        Me.cmdBorrarMonto.TabIndex = 2
        Me.cmdBorrarMonto.Text = "&Borrar"
        Me.cmdBorrarMonto.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdBorrarMonto.UseVisualStyleBackColor = True
        '
        'cmdNuevoMonto
        '
        Me.cmdNuevoMonto.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdNuevoMonto.Location = New System.Drawing.Point(1128, 12)
        Me.cmdNuevoMonto.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cmdNuevoMonto.Name = "cmdNuevoMonto"
        Me.cmdNuevoMonto.Size = New System.Drawing.Size(132, 34)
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
        Me.dgMonto.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dgcMontoLegajo, Me.dgcMontoNombre, Me.dgcMontoMonto, Me.dgcMontoComentarios, Me.dgcCategoriaMonto, Me.dgcSituacionMonto, Me.dgcAreaMonto, Me.Column11, Me.Column12})
        Me.dgMonto.Location = New System.Drawing.Point(13, 12)
        Me.dgMonto.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.dgMonto.Name = "dgMonto"
        Me.dgMonto.ReadOnly = True
        Me.dgMonto.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgMonto.Size = New System.Drawing.Size(1107, 511)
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
        Me.dgcMontoNombre.Width = 250
        '
        'dgcMontoMonto
        '
        Me.dgcMontoMonto.DataPropertyName = "MONTO"
        DataGridViewCellStyle30.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle30.Format = "#,##0.00########"
        Me.dgcMontoMonto.DefaultCellStyle = DataGridViewCellStyle30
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
        'dgcCategoriaMonto
        '
        Me.dgcCategoriaMonto.DataPropertyName = "DESCRIPCION_CATEGORIA"
        Me.dgcCategoriaMonto.HeaderText = "CATEGORIA"
        Me.dgcCategoriaMonto.Name = "dgcCategoriaMonto"
        Me.dgcCategoriaMonto.ReadOnly = True
        Me.dgcCategoriaMonto.Width = 150
        '
        'dgcSituacionMonto
        '
        Me.dgcSituacionMonto.DataPropertyName = "DESCRIPCION_SITUACION"
        Me.dgcSituacionMonto.HeaderText = "SITUACION"
        Me.dgcSituacionMonto.Name = "dgcSituacionMonto"
        Me.dgcSituacionMonto.ReadOnly = True
        Me.dgcSituacionMonto.Width = 150
        '
        'dgcAreaMonto
        '
        Me.dgcAreaMonto.DataPropertyName = "DESCRIPCION_AREA"
        Me.dgcAreaMonto.HeaderText = "AREA"
        Me.dgcAreaMonto.Name = "dgcAreaMonto"
        Me.dgcAreaMonto.ReadOnly = True
        Me.dgcAreaMonto.Width = 150
        '
        'Column11
        '
        Me.Column11.DataPropertyName = "F_ALTA"
        DataGridViewCellStyle31.Format = "d"
        Me.Column11.DefaultCellStyle = DataGridViewCellStyle31
        Me.Column11.HeaderText = "F.ALTA"
        Me.Column11.Name = "Column11"
        Me.Column11.ReadOnly = True
        '
        'Column12
        '
        Me.Column12.DataPropertyName = "F_MODI"
        DataGridViewCellStyle32.Format = "d"
        Me.Column12.DefaultCellStyle = DataGridViewCellStyle32
        Me.Column12.HeaderText = "F.MODIF"
        Me.Column12.Name = "Column12"
        Me.Column12.ReadOnly = True
        '
        'TabPageIncluir
        '
        Me.TabPageIncluir.Controls.Add(Me.cmdCopiarIncluir)
        Me.TabPageIncluir.Controls.Add(Me.cmdImportarExcelIncluir)
        Me.TabPageIncluir.Controls.Add(Me.cmdAgregarGrupoIncluir)
        Me.TabPageIncluir.Controls.Add(Me.cmdExportarExcelIncluir)
        Me.TabPageIncluir.Controls.Add(Me.txtIncluirOrderBy)
        Me.TabPageIncluir.Controls.Add(Me.cmdImprimirIncluir)
        Me.TabPageIncluir.Controls.Add(Me.cmdModificarIncluir)
        Me.TabPageIncluir.Controls.Add(Me.cmdBorrarIncluir)
        Me.TabPageIncluir.Controls.Add(Me.cmdNuevoIncluir)
        Me.TabPageIncluir.Controls.Add(Me.dgIncluir)
        Me.TabPageIncluir.Location = New System.Drawing.Point(4, 25)
        Me.TabPageIncluir.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.TabPageIncluir.Name = "TabPageIncluir"
        Me.TabPageIncluir.Size = New System.Drawing.Size(1272, 563)
        Me.TabPageIncluir.TabIndex = 9
        Me.TabPageIncluir.Text = "Incluir"
        Me.TabPageIncluir.UseVisualStyleBackColor = True
        '
        'cmdCopiarIncluir
        '
        Me.cmdCopiarIncluir.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdCopiarIncluir.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCopiarIncluir.Location = New System.Drawing.Point(1124, 175)
        Me.cmdCopiarIncluir.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cmdCopiarIncluir.Name = "cmdCopiarIncluir"
        Me.cmdCopiarIncluir.Size = New System.Drawing.Size(132, 59)
        Me.cmdCopiarIncluir.TabIndex = 85
        Me.cmdCopiarIncluir.Text = "&Copiar de otro Concepto"
        Me.cmdCopiarIncluir.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdCopiarIncluir.UseVisualStyleBackColor = True
        '
        'cmdImportarExcelIncluir
        '
        Me.cmdImportarExcelIncluir.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdImportarExcelIncluir.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdImportarExcelIncluir.Location = New System.Drawing.Point(1127, 241)
        Me.cmdImportarExcelIncluir.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cmdImportarExcelIncluir.Name = "cmdImportarExcelIncluir"
        Me.cmdImportarExcelIncluir.Size = New System.Drawing.Size(132, 53)
        Me.cmdImportarExcelIncluir.TabIndex = 84
        Me.cmdImportarExcelIncluir.Text = "&Importar desde Excel"
        Me.cmdImportarExcelIncluir.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdImportarExcelIncluir.UseVisualStyleBackColor = True
        '
        'cmdAgregarGrupoIncluir
        '
        Me.cmdAgregarGrupoIncluir.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdAgregarGrupoIncluir.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdAgregarGrupoIncluir.Location = New System.Drawing.Point(1127, 133)
        Me.cmdAgregarGrupoIncluir.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cmdAgregarGrupoIncluir.Name = "cmdAgregarGrupoIncluir"
        Me.cmdAgregarGrupoIncluir.Size = New System.Drawing.Size(132, 34)
        Me.cmdAgregarGrupoIncluir.TabIndex = 83
        Me.cmdAgregarGrupoIncluir.Text = "&Agregar grupo"
        Me.cmdAgregarGrupoIncluir.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdAgregarGrupoIncluir.UseVisualStyleBackColor = True
        '
        'cmdExportarExcelIncluir
        '
        Me.cmdExportarExcelIncluir.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdExportarExcelIncluir.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdExportarExcelIncluir.Location = New System.Drawing.Point(1127, 343)
        Me.cmdExportarExcelIncluir.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cmdExportarExcelIncluir.Name = "cmdExportarExcelIncluir"
        Me.cmdExportarExcelIncluir.Size = New System.Drawing.Size(132, 34)
        Me.cmdExportarExcelIncluir.TabIndex = 82
        Me.cmdExportarExcelIncluir.Text = "&Exportar a Excel"
        Me.cmdExportarExcelIncluir.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdExportarExcelIncluir.UseVisualStyleBackColor = True
        '
        'txtIncluirOrderBy
        '
        Me.txtIncluirOrderBy.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtIncluirOrderBy.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.txtIncluirOrderBy.FormattingEnabled = True
        Me.txtIncluirOrderBy.Items.AddRange(New Object() {"Clasificado por Nombre", "Clasificado por Orden de carga"})
        Me.txtIncluirOrderBy.Location = New System.Drawing.Point(9, 530)
        Me.txtIncluirOrderBy.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtIncluirOrderBy.Name = "txtIncluirOrderBy"
        Me.txtIncluirOrderBy.Size = New System.Drawing.Size(1105, 24)
        Me.txtIncluirOrderBy.TabIndex = 22
        '
        'cmdImprimirIncluir
        '
        Me.cmdImprimirIncluir.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdImprimirIncluir.Location = New System.Drawing.Point(1127, 302)
        Me.cmdImprimirIncluir.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cmdImprimirIncluir.Name = "cmdImprimirIncluir"
        Me.cmdImprimirIncluir.Size = New System.Drawing.Size(132, 34)
        Me.cmdImprimirIncluir.TabIndex = 21
        Me.cmdImprimirIncluir.Text = "&Imprimir"
        Me.cmdImprimirIncluir.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdImprimirIncluir.UseVisualStyleBackColor = True
        '
        'cmdModificarIncluir
        '
        Me.cmdModificarIncluir.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdModificarIncluir.Location = New System.Drawing.Point(1127, 49)
        Me.cmdModificarIncluir.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cmdModificarIncluir.Name = "cmdModificarIncluir"
        Me.cmdModificarIncluir.Size = New System.Drawing.Size(132, 34)
        Me.cmdModificarIncluir.TabIndex = 20
        Me.cmdModificarIncluir.Text = "&Modificar..."
        Me.cmdModificarIncluir.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdModificarIncluir.UseVisualStyleBackColor = True
        '
        'cmdBorrarIncluir
        '
        Me.cmdBorrarIncluir.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdBorrarIncluir.Location = New System.Drawing.Point(1127, 91)
        Me.cmdBorrarIncluir.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cmdBorrarIncluir.Name = "cmdBorrarIncluir"
        Me.cmdBorrarIncluir.Size = New System.Drawing.Size(132, 34)
        Me.cmdBorrarIncluir.TabIndex = 17
        Me.cmdBorrarIncluir.Text = "&Borrar"
        Me.cmdBorrarIncluir.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdBorrarIncluir.UseVisualStyleBackColor = True
        '
        'cmdNuevoIncluir
        '
        Me.cmdNuevoIncluir.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdNuevoIncluir.Location = New System.Drawing.Point(1127, 7)
        Me.cmdNuevoIncluir.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cmdNuevoIncluir.Name = "cmdNuevoIncluir"
        Me.cmdNuevoIncluir.Size = New System.Drawing.Size(132, 34)
        Me.cmdNuevoIncluir.TabIndex = 16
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
        Me.dgIncluir.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dgcIncluirLegajo, Me.dgcIncluirNombre, Me.dgcIncluirIncluir, Me.dgcIncluirComentarios, Me.dgcCategoriaIncluir, Me.dgcSituacionIncluir, Me.dgcAreaIncluir, Me.Column13, Me.Column14})
        Me.dgIncluir.Location = New System.Drawing.Point(9, 7)
        Me.dgIncluir.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.dgIncluir.Name = "dgIncluir"
        Me.dgIncluir.ReadOnly = True
        Me.dgIncluir.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgIncluir.Size = New System.Drawing.Size(1107, 516)
        Me.dgIncluir.TabIndex = 15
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
        Me.dgcIncluirNombre.Width = 250
        '
        'dgcIncluirIncluir
        '
        Me.dgcIncluirIncluir.DataPropertyName = "INCLUIR"
        DataGridViewCellStyle33.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle33.Format = "0.00########"
        DataGridViewCellStyle33.NullValue = False
        Me.dgcIncluirIncluir.DefaultCellStyle = DataGridViewCellStyle33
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
        Me.dgcIncluirComentarios.Width = 350
        '
        'dgcCategoriaIncluir
        '
        Me.dgcCategoriaIncluir.DataPropertyName = "DESCRIPCION_CATEGORIA"
        Me.dgcCategoriaIncluir.HeaderText = "CATEGORIA"
        Me.dgcCategoriaIncluir.Name = "dgcCategoriaIncluir"
        Me.dgcCategoriaIncluir.ReadOnly = True
        Me.dgcCategoriaIncluir.Width = 150
        '
        'dgcSituacionIncluir
        '
        Me.dgcSituacionIncluir.DataPropertyName = "DESCRIPCION_SITUACION"
        Me.dgcSituacionIncluir.HeaderText = "SITUACION"
        Me.dgcSituacionIncluir.Name = "dgcSituacionIncluir"
        Me.dgcSituacionIncluir.ReadOnly = True
        Me.dgcSituacionIncluir.Width = 150
        '
        'dgcAreaIncluir
        '
        Me.dgcAreaIncluir.DataPropertyName = "DESCRIPCION_AREA"
        Me.dgcAreaIncluir.HeaderText = "AREA"
        Me.dgcAreaIncluir.Name = "dgcAreaIncluir"
        Me.dgcAreaIncluir.ReadOnly = True
        Me.dgcAreaIncluir.Width = 150
        '
        'Column13
        '
        Me.Column13.DataPropertyName = "F_ALTA"
        DataGridViewCellStyle34.Format = "d"
        Me.Column13.DefaultCellStyle = DataGridViewCellStyle34
        Me.Column13.HeaderText = "F.ALTA"
        Me.Column13.Name = "Column13"
        Me.Column13.ReadOnly = True
        '
        'Column14
        '
        Me.Column14.DataPropertyName = "F_MODI"
        DataGridViewCellStyle35.Format = "d"
        Me.Column14.DefaultCellStyle = DataGridViewCellStyle35
        Me.Column14.HeaderText = "F.MODIF"
        Me.Column14.Name = "Column14"
        Me.Column14.ReadOnly = True
        '
        'TabPageValido
        '
        Me.TabPageValido.Controls.Add(Me.cmdCopiarValido)
        Me.TabPageValido.Controls.Add(Me.cmdImportarExcelValido)
        Me.TabPageValido.Controls.Add(Me.cmdAgregarGrupoValido)
        Me.TabPageValido.Controls.Add(Me.cmdExportarExcelValido)
        Me.TabPageValido.Controls.Add(Me.txtValido_cantidad)
        Me.TabPageValido.Controls.Add(Me.Label23)
        Me.TabPageValido.Controls.Add(Me.txtValidoOrderBy)
        Me.TabPageValido.Controls.Add(Me.cmdImprimirValido)
        Me.TabPageValido.Controls.Add(Me.cmdModificarValido)
        Me.TabPageValido.Controls.Add(Me.cmdBorrarValido)
        Me.TabPageValido.Controls.Add(Me.cmdNuevoValido)
        Me.TabPageValido.Controls.Add(Me.dgValido)
        Me.TabPageValido.Location = New System.Drawing.Point(4, 25)
        Me.TabPageValido.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.TabPageValido.Name = "TabPageValido"
        Me.TabPageValido.Size = New System.Drawing.Size(1272, 563)
        Me.TabPageValido.TabIndex = 8
        Me.TabPageValido.Text = "Valido"
        Me.TabPageValido.UseVisualStyleBackColor = True
        '
        'cmdCopiarValido
        '
        Me.cmdCopiarValido.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdCopiarValido.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCopiarValido.Location = New System.Drawing.Point(1131, 180)
        Me.cmdCopiarValido.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cmdCopiarValido.Name = "cmdCopiarValido"
        Me.cmdCopiarValido.Size = New System.Drawing.Size(132, 59)
        Me.cmdCopiarValido.TabIndex = 86
        Me.cmdCopiarValido.Text = "&Copiar de otro Concepto"
        Me.cmdCopiarValido.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdCopiarValido.UseVisualStyleBackColor = True
        '
        'cmdImportarExcelValido
        '
        Me.cmdImportarExcelValido.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdImportarExcelValido.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdImportarExcelValido.Location = New System.Drawing.Point(1128, 246)
        Me.cmdImportarExcelValido.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cmdImportarExcelValido.Name = "cmdImportarExcelValido"
        Me.cmdImportarExcelValido.Size = New System.Drawing.Size(132, 53)
        Me.cmdImportarExcelValido.TabIndex = 85
        Me.cmdImportarExcelValido.Text = "&Importar desde Excel"
        Me.cmdImportarExcelValido.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdImportarExcelValido.UseVisualStyleBackColor = True
        '
        'cmdAgregarGrupoValido
        '
        Me.cmdAgregarGrupoValido.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdAgregarGrupoValido.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdAgregarGrupoValido.Location = New System.Drawing.Point(1131, 138)
        Me.cmdAgregarGrupoValido.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cmdAgregarGrupoValido.Name = "cmdAgregarGrupoValido"
        Me.cmdAgregarGrupoValido.Size = New System.Drawing.Size(132, 34)
        Me.cmdAgregarGrupoValido.TabIndex = 84
        Me.cmdAgregarGrupoValido.Text = "&Agregar grupo"
        Me.cmdAgregarGrupoValido.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdAgregarGrupoValido.UseVisualStyleBackColor = True
        '
        'cmdExportarExcelValido
        '
        Me.cmdExportarExcelValido.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdExportarExcelValido.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdExportarExcelValido.Location = New System.Drawing.Point(1128, 348)
        Me.cmdExportarExcelValido.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cmdExportarExcelValido.Name = "cmdExportarExcelValido"
        Me.cmdExportarExcelValido.Size = New System.Drawing.Size(132, 34)
        Me.cmdExportarExcelValido.TabIndex = 83
        Me.cmdExportarExcelValido.Text = "&Exportar a Excel"
        Me.cmdExportarExcelValido.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdExportarExcelValido.UseVisualStyleBackColor = True
        '
        'txtValido_cantidad
        '
        Me.txtValido_cantidad.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtValido_cantidad.BackColor = System.Drawing.SystemColors.MenuHighlight
        Me.txtValido_cantidad.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtValido_cantidad.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtValido_cantidad.ForeColor = System.Drawing.Color.White
        Me.txtValido_cantidad.Location = New System.Drawing.Point(1131, 480)
        Me.txtValido_cantidad.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.txtValido_cantidad.Name = "txtValido_cantidad"
        Me.txtValido_cantidad.Size = New System.Drawing.Size(132, 30)
        Me.txtValido_cantidad.TabIndex = 69
        Me.txtValido_cantidad.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label23
        '
        Me.Label23.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label23.BackColor = System.Drawing.Color.White
        Me.Label23.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label23.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.ForeColor = System.Drawing.Color.Black
        Me.Label23.Location = New System.Drawing.Point(1131, 455)
        Me.Label23.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(132, 54)
        Me.Label23.TabIndex = 68
        Me.Label23.Text = "CANTIDAD"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtValidoOrderBy
        '
        Me.txtValidoOrderBy.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtValidoOrderBy.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.txtValidoOrderBy.FormattingEnabled = True
        Me.txtValidoOrderBy.Items.AddRange(New Object() {"Clasificado por Nombre", "Clasificado por Orden de carga"})
        Me.txtValidoOrderBy.Location = New System.Drawing.Point(13, 530)
        Me.txtValidoOrderBy.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtValidoOrderBy.Name = "txtValidoOrderBy"
        Me.txtValidoOrderBy.Size = New System.Drawing.Size(1105, 24)
        Me.txtValidoOrderBy.TabIndex = 23
        '
        'cmdImprimirValido
        '
        Me.cmdImprimirValido.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdImprimirValido.Location = New System.Drawing.Point(1128, 306)
        Me.cmdImprimirValido.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cmdImprimirValido.Name = "cmdImprimirValido"
        Me.cmdImprimirValido.Size = New System.Drawing.Size(132, 34)
        Me.cmdImprimirValido.TabIndex = 22
        Me.cmdImprimirValido.Text = "&Imprimir"
        Me.cmdImprimirValido.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdImprimirValido.UseVisualStyleBackColor = True
        '
        'cmdModificarValido
        '
        Me.cmdModificarValido.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdModificarValido.Location = New System.Drawing.Point(1131, 54)
        Me.cmdModificarValido.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cmdModificarValido.Name = "cmdModificarValido"
        Me.cmdModificarValido.Size = New System.Drawing.Size(132, 34)
        Me.cmdModificarValido.TabIndex = 16
        Me.cmdModificarValido.Text = "&Modificar..."
        Me.cmdModificarValido.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdModificarValido.UseVisualStyleBackColor = True
        '
        'cmdBorrarValido
        '
        Me.cmdBorrarValido.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdBorrarValido.Location = New System.Drawing.Point(1131, 96)
        Me.cmdBorrarValido.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cmdBorrarValido.Name = "cmdBorrarValido"
        Me.cmdBorrarValido.Size = New System.Drawing.Size(132, 34)
        Me.cmdBorrarValido.TabIndex = 5
        Me.cmdBorrarValido.Text = "&Borrar"
        Me.cmdBorrarValido.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdBorrarValido.UseVisualStyleBackColor = True
        '
        'cmdNuevoValido
        '
        Me.cmdNuevoValido.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdNuevoValido.Location = New System.Drawing.Point(1131, 12)
        Me.cmdNuevoValido.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cmdNuevoValido.Name = "cmdNuevoValido"
        Me.cmdNuevoValido.Size = New System.Drawing.Size(132, 34)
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
        Me.dgValido.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dgcValidoLegajo, Me.dgcValidoNombre, Me.dgcValidoValido, Me.dgcValidoComentarios, Me.dgcCategoriaValido, Me.dgcSituacionValido, Me.dgcAreaValido, Me.Column15, Me.Column16})
        Me.dgValido.Location = New System.Drawing.Point(13, 12)
        Me.dgValido.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.dgValido.Name = "dgValido"
        Me.dgValido.ReadOnly = True
        Me.dgValido.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgValido.Size = New System.Drawing.Size(1107, 511)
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
        Me.dgcValidoNombre.Width = 250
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
        Me.dgcValidoComentarios.Width = 350
        '
        'dgcCategoriaValido
        '
        Me.dgcCategoriaValido.DataPropertyName = "DESCRIPCION_CATEGORIA"
        Me.dgcCategoriaValido.HeaderText = "CATEGORIA"
        Me.dgcCategoriaValido.Name = "dgcCategoriaValido"
        Me.dgcCategoriaValido.ReadOnly = True
        Me.dgcCategoriaValido.Width = 150
        '
        'dgcSituacionValido
        '
        Me.dgcSituacionValido.DataPropertyName = "DESCRIPCION_SITUACION"
        Me.dgcSituacionValido.HeaderText = "SITUACION"
        Me.dgcSituacionValido.Name = "dgcSituacionValido"
        Me.dgcSituacionValido.ReadOnly = True
        Me.dgcSituacionValido.Width = 150
        '
        'dgcAreaValido
        '
        Me.dgcAreaValido.DataPropertyName = "DESCRIPCION_AREA"
        Me.dgcAreaValido.HeaderText = "AREA"
        Me.dgcAreaValido.Name = "dgcAreaValido"
        Me.dgcAreaValido.ReadOnly = True
        Me.dgcAreaValido.Width = 150
        '
        'Column15
        '
        Me.Column15.DataPropertyName = "F_ALTA"
        DataGridViewCellStyle36.Format = "d"
        Me.Column15.DefaultCellStyle = DataGridViewCellStyle36
        Me.Column15.HeaderText = "F.ALTA"
        Me.Column15.Name = "Column15"
        Me.Column15.ReadOnly = True
        '
        'Column16
        '
        Me.Column16.DataPropertyName = "F_MODI"
        DataGridViewCellStyle37.Format = "d"
        Me.Column16.DefaultCellStyle = DataGridViewCellStyle37
        Me.Column16.HeaderText = "F.MODIF"
        Me.Column16.Name = "Column16"
        Me.Column16.ReadOnly = True
        '
        'cmdSalir
        '
        Me.cmdSalir.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdSalir.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdSalir.Location = New System.Drawing.Point(1151, 609)
        Me.cmdSalir.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cmdSalir.Name = "cmdSalir"
        Me.cmdSalir.Size = New System.Drawing.Size(135, 34)
        Me.cmdSalir.TabIndex = 3
        Me.cmdSalir.Text = "&Salir"
        Me.cmdSalir.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdSalir.UseVisualStyleBackColor = True
        '
        'StatusStrip1
        '
        Me.StatusStrip1.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1, Me.ToolStripProgressBar})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 663)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Padding = New System.Windows.Forms.Padding(1, 0, 19, 0)
        Me.StatusStrip1.Size = New System.Drawing.Size(1312, 29)
        Me.StatusStrip1.TabIndex = 6
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Right
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(91, 24)
        Me.ToolStripStatusLabel1.Text = "ESC -> Salir"
        '
        'ToolStripProgressBar
        '
        Me.ToolStripProgressBar.Name = "ToolStripProgressBar"
        Me.ToolStripProgressBar.Size = New System.Drawing.Size(133, 23)
        Me.ToolStripProgressBar.Visible = False
        '
        'dgcVigenciaLegajo
        '
        Me.dgcVigenciaLegajo.DataPropertyName = "LEGAJO"
        Me.dgcVigenciaLegajo.HeaderText = "LEGAJO"
        Me.dgcVigenciaLegajo.Name = "dgcVigenciaLegajo"
        Me.dgcVigenciaLegajo.ReadOnly = True
        '
        'dgcVigenciaNombre
        '
        Me.dgcVigenciaNombre.DataPropertyName = "NOMBRE"
        Me.dgcVigenciaNombre.HeaderText = "NOMBRE"
        Me.dgcVigenciaNombre.Name = "dgcVigenciaNombre"
        Me.dgcVigenciaNombre.ReadOnly = True
        Me.dgcVigenciaNombre.Width = 250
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
        'dgcCategoriaVigencia
        '
        Me.dgcCategoriaVigencia.DataPropertyName = "DESCRIPCION_CATEGORIA"
        Me.dgcCategoriaVigencia.HeaderText = "CATEGORIA"
        Me.dgcCategoriaVigencia.Name = "dgcCategoriaVigencia"
        Me.dgcCategoriaVigencia.ReadOnly = True
        Me.dgcCategoriaVigencia.Width = 150
        '
        'dgcSituacionVigencia
        '
        Me.dgcSituacionVigencia.DataPropertyName = "DESCRIPCION_SITUACION"
        Me.dgcSituacionVigencia.HeaderText = "SITUACION"
        Me.dgcSituacionVigencia.Name = "dgcSituacionVigencia"
        Me.dgcSituacionVigencia.ReadOnly = True
        Me.dgcSituacionVigencia.Width = 150
        '
        'Column17
        '
        Me.Column17.DataPropertyName = "FUNCION"
        Me.Column17.HeaderText = "FUNCION"
        Me.Column17.Name = "Column17"
        Me.Column17.ReadOnly = True
        '
        'dgcAreaVigencia
        '
        Me.dgcAreaVigencia.DataPropertyName = "DESCRIPCION_AREA"
        Me.dgcAreaVigencia.HeaderText = "AREA"
        Me.dgcAreaVigencia.Name = "dgcAreaVigencia"
        Me.dgcAreaVigencia.ReadOnly = True
        Me.dgcAreaVigencia.Width = 150
        '
        'Column1
        '
        Me.Column1.DataPropertyName = "F_ALTA"
        DataGridViewCellStyle38.Format = "d"
        Me.Column1.DefaultCellStyle = DataGridViewCellStyle38
        Me.Column1.HeaderText = "F. ALTA"
        Me.Column1.Name = "Column1"
        Me.Column1.ReadOnly = True
        '
        'Column2
        '
        Me.Column2.DataPropertyName = "F_MODI"
        DataGridViewCellStyle39.Format = "d"
        Me.Column2.DefaultCellStyle = DataGridViewCellStyle39
        Me.Column2.HeaderText = "F.MODIF."
        Me.Column2.Name = "Column2"
        Me.Column2.ReadOnly = True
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
        Me.dgcImporteNombre.Width = 250
        '
        'dgcImporteImporte
        '
        Me.dgcImporteImporte.DataPropertyName = "IMPORTE"
        DataGridViewCellStyle40.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle40.Format = "#,##0.00########"
        Me.dgcImporteImporte.DefaultCellStyle = DataGridViewCellStyle40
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
        'dgcCategoriaImporte
        '
        Me.dgcCategoriaImporte.DataPropertyName = "DESCRIPCION_CATEGORIA"
        Me.dgcCategoriaImporte.HeaderText = "CATEGORIA"
        Me.dgcCategoriaImporte.Name = "dgcCategoriaImporte"
        Me.dgcCategoriaImporte.ReadOnly = True
        Me.dgcCategoriaImporte.Width = 150
        '
        'dgcSituacionImporte
        '
        Me.dgcSituacionImporte.DataPropertyName = "DESCRIPCION_SITUACION"
        Me.dgcSituacionImporte.HeaderText = "SITUACION"
        Me.dgcSituacionImporte.Name = "dgcSituacionImporte"
        Me.dgcSituacionImporte.ReadOnly = True
        Me.dgcSituacionImporte.Width = 150
        '
        'Column18
        '
        Me.Column18.DataPropertyName = "FUNCION"
        Me.Column18.HeaderText = "FUNCION"
        Me.Column18.Name = "Column18"
        Me.Column18.ReadOnly = True
        '
        'dgcAreaImporte
        '
        Me.dgcAreaImporte.DataPropertyName = "DESCRIPCION_AREA"
        Me.dgcAreaImporte.HeaderText = "AREA"
        Me.dgcAreaImporte.Name = "dgcAreaImporte"
        Me.dgcAreaImporte.ReadOnly = True
        Me.dgcAreaImporte.Width = 150
        '
        'Column3
        '
        Me.Column3.DataPropertyName = "F_ALTA"
        DataGridViewCellStyle41.Format = "d"
        Me.Column3.DefaultCellStyle = DataGridViewCellStyle41
        Me.Column3.HeaderText = "F.ALTA"
        Me.Column3.Name = "Column3"
        Me.Column3.ReadOnly = True
        '
        'Column4
        '
        Me.Column4.DataPropertyName = "F_MODI"
        DataGridViewCellStyle42.Format = "d"
        Me.Column4.DefaultCellStyle = DataGridViewCellStyle42
        Me.Column4.HeaderText = "F.MODIF."
        Me.Column4.Name = "Column4"
        Me.Column4.ReadOnly = True
        '
        'frmLegajosConceptosFijosPorConcepto
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmdSalir
        Me.ClientSize = New System.Drawing.Size(1312, 692)
        Me.Controls.Add(Me.cmdSalir)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.GroupBox1)
        Me.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Name = "frmLegajosConceptosFijosPorConcepto"
        Me.Text = "Conceptos Fijos por Concepto"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPageVigencia.ResumeLayout(False)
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
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
