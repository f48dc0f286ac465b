Partial Class frmListadosMovimientosComparacionLiquidacion
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmListadosMovimientosComparacionLiquidacion))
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
        Dim DataGridViewCellStyle23 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle24 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.cmdBuscarPeriodo = New System.Windows.Forms.Button()
        Me.txtDescripcion = New System.Windows.Forms.Label()
        Me.txtPeriodo = New System.Windows.Forms.MaskedTextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.TabControl2 = New System.Windows.Forms.TabControl()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.cmdPadronImprimirAltas = New System.Windows.Forms.Button()
        Me.dgPadronAltas = New System.Windows.Forms.DataGridView()
        Me.dgcAltas_legajo_Legajo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcAltas_legajo_nombre = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcAltas_legajo_codigo_categoria = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcSituacion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcAltas_legajo_ingreso = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcAltas_legajo_egreso = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.cmdPadronImprimirBajas = New System.Windows.Forms.Button()
        Me.dgPadronBajas = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcDescripcion_situacion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TabPage7 = New System.Windows.Forms.TabPage()
        Me.cmdPadronImprimirModificaciones = New System.Windows.Forms.Button()
        Me.dgPadronModificaciones1 = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn13 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn15 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn16 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcModificaciones_descripcion_situacion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn17 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn18 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgPadronModificaciones2 = New System.Windows.Forms.DataGridView()
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.TabControl3 = New System.Windows.Forms.TabControl()
        Me.TabPage5 = New System.Windows.Forms.TabPage()
        Me.cmdConceptosImprimirAltas = New System.Windows.Forms.Button()
        Me.dgConceptos_altas2 = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn8 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column13 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column8 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column9 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column10 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column11 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgConceptos_altas1 = New System.Windows.Forms.DataGridView()
        Me.Column4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TabPage6 = New System.Windows.Forms.TabPage()
        Me.cmdConceptosImprimirBajas = New System.Windows.Forms.Button()
        Me.dgConceptos_bajas2 = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn19 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn20 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column14 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn22 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn23 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn24 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn25 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn26 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgConceptos_bajas1 = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn27 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn28 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn29 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TabPage9 = New System.Windows.Forms.TabPage()
        Me.cmdConceptosImprimirModificaciones = New System.Windows.Forms.Button()
        Me.dgConceptos_modificaciones2 = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn33 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn34 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column12 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn36 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn37 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn38 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn39 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn40 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgConceptos_modificaciones1 = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn30 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn31 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn32 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgConceptos_modificaciones3 = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn10 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn11 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn12 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cmdSalir = New System.Windows.Forms.Button()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.CompararToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.CamposToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.SalirToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.FiltroToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.GroupBox4.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabControl2.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        CType(Me.dgPadronAltas, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage4.SuspendLayout()
        CType(Me.dgPadronBajas, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage7.SuspendLayout()
        CType(Me.dgPadronModificaciones1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgPadronModificaciones2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage2.SuspendLayout()
        Me.TabControl3.SuspendLayout()
        Me.TabPage5.SuspendLayout()
        CType(Me.dgConceptos_altas2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgConceptos_altas1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage6.SuspendLayout()
        CType(Me.dgConceptos_bajas2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgConceptos_bajas1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage9.SuspendLayout()
        CType(Me.dgConceptos_modificaciones2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgConceptos_modificaciones1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgConceptos_modificaciones3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.cmdBuscarPeriodo)
        Me.GroupBox4.Controls.Add(Me.txtDescripcion)
        Me.GroupBox4.Controls.Add(Me.txtPeriodo)
        Me.GroupBox4.Controls.Add(Me.Label4)
        Me.GroupBox4.Location = New System.Drawing.Point(12, 28)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(948, 47)
        Me.GroupBox4.TabIndex = 0
        Me.GroupBox4.TabStop = False
        '
        'cmdBuscarPeriodo
        '
        Me.cmdBuscarPeriodo.BackColor = System.Drawing.Color.Transparent
        Me.cmdBuscarPeriodo.BackgroundImage = CType(resources.GetObject("cmdBuscarPeriodo.BackgroundImage"), System.Drawing.Image)
        Me.cmdBuscarPeriodo.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdBuscarPeriodo.FlatAppearance.BorderSize = 0
        Me.cmdBuscarPeriodo.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdBuscarPeriodo.ImageKey = "(ninguno)"
        Me.cmdBuscarPeriodo.Location = New System.Drawing.Point(207, 17)
        Me.cmdBuscarPeriodo.Name = "cmdBuscarPeriodo"
        Me.cmdBuscarPeriodo.Size = New System.Drawing.Size(20, 18)
        Me.cmdBuscarPeriodo.TabIndex = 13
        Me.cmdBuscarPeriodo.TabStop = False
        Me.cmdBuscarPeriodo.UseVisualStyleBackColor = False
        '
        'txtDescripcion
        '
        Me.txtDescripcion.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.txtDescripcion.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtDescripcion.ForeColor = System.Drawing.Color.DarkBlue
        Me.txtDescripcion.Location = New System.Drawing.Point(236, 16)
        Me.txtDescripcion.Name = "txtDescripcion"
        Me.txtDescripcion.Size = New System.Drawing.Size(706, 20)
        Me.txtDescripcion.TabIndex = 8
        Me.txtDescripcion.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtPeriodo
        '
        Me.txtPeriodo.Location = New System.Drawing.Point(125, 16)
        Me.txtPeriodo.Mask = "0000/00-00"
        Me.txtPeriodo.Name = "txtPeriodo"
        Me.txtPeriodo.Size = New System.Drawing.Size(76, 20)
        Me.txtPeriodo.TabIndex = 0
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(9, 19)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(110, 13)
        Me.Label4.TabIndex = 2
        Me.Label4.Text = "Período de referencia"
        '
        'TabControl1
        '
        Me.TabControl1.Alignment = System.Windows.Forms.TabAlignment.Right
        Me.TabControl1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Location = New System.Drawing.Point(12, 81)
        Me.TabControl1.Multiline = True
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(948, 473)
        Me.TabControl1.TabIndex = 66
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.TabControl2)
        Me.TabPage1.Location = New System.Drawing.Point(4, 4)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(921, 414)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Novedades del Padrón"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'TabControl2
        '
        Me.TabControl2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.TabControl2.Controls.Add(Me.TabPage3)
        Me.TabControl2.Controls.Add(Me.TabPage4)
        Me.TabControl2.Controls.Add(Me.TabPage7)
        Me.TabControl2.Location = New System.Drawing.Point(8, 6)
        Me.TabControl2.Name = "TabControl2"
        Me.TabControl2.SelectedIndex = 0
        Me.TabControl2.Size = New System.Drawing.Size(907, 402)
        Me.TabControl2.TabIndex = 0
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.cmdPadronImprimirAltas)
        Me.TabPage3.Controls.Add(Me.dgPadronAltas)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage3.Size = New System.Drawing.Size(899, 376)
        Me.TabPage3.TabIndex = 0
        Me.TabPage3.Text = "Altas"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'cmdPadronImprimirAltas
        '
        Me.cmdPadronImprimirAltas.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdPadronImprimirAltas.Location = New System.Drawing.Point(788, 342)
        Me.cmdPadronImprimirAltas.Name = "cmdPadronImprimirAltas"
        Me.cmdPadronImprimirAltas.Size = New System.Drawing.Size(105, 28)
        Me.cmdPadronImprimirAltas.TabIndex = 68
        Me.cmdPadronImprimirAltas.Text = "&Imprimir"
        Me.cmdPadronImprimirAltas.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdPadronImprimirAltas.UseVisualStyleBackColor = True
        '
        'dgPadronAltas
        '
        Me.dgPadronAltas.AllowUserToAddRows = False
        Me.dgPadronAltas.AllowUserToDeleteRows = False
        Me.dgPadronAltas.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.dgPadronAltas.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgPadronAltas.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dgcAltas_legajo_Legajo, Me.dgcAltas_legajo_nombre, Me.dgcAltas_legajo_codigo_categoria, Me.dgcSituacion, Me.dgcAltas_legajo_ingreso, Me.dgcAltas_legajo_egreso})
        Me.dgPadronAltas.Location = New System.Drawing.Point(10, 6)
        Me.dgPadronAltas.Name = "dgPadronAltas"
        Me.dgPadronAltas.ReadOnly = True
        Me.dgPadronAltas.Size = New System.Drawing.Size(886, 330)
        Me.dgPadronAltas.TabIndex = 0
        '
        'dgcAltas_legajo_Legajo
        '
        Me.dgcAltas_legajo_Legajo.DataPropertyName = "LEGAJO"
        Me.dgcAltas_legajo_Legajo.HeaderText = "LEGAJO"
        Me.dgcAltas_legajo_Legajo.Name = "dgcAltas_legajo_Legajo"
        Me.dgcAltas_legajo_Legajo.ReadOnly = True
        '
        'dgcAltas_legajo_nombre
        '
        Me.dgcAltas_legajo_nombre.DataPropertyName = "NOMBRE"
        Me.dgcAltas_legajo_nombre.HeaderText = "NOMBRE"
        Me.dgcAltas_legajo_nombre.Name = "dgcAltas_legajo_nombre"
        Me.dgcAltas_legajo_nombre.ReadOnly = True
        Me.dgcAltas_legajo_nombre.Width = 250
        '
        'dgcAltas_legajo_codigo_categoria
        '
        Me.dgcAltas_legajo_codigo_categoria.DataPropertyName = "DESCRIPCION_CATEGORIA"
        Me.dgcAltas_legajo_codigo_categoria.HeaderText = "CATEGORIA"
        Me.dgcAltas_legajo_codigo_categoria.Name = "dgcAltas_legajo_codigo_categoria"
        Me.dgcAltas_legajo_codigo_categoria.ReadOnly = True
        Me.dgcAltas_legajo_codigo_categoria.Width = 150
        '
        'dgcSituacion
        '
        Me.dgcSituacion.DataPropertyName = "DESCRIPCION_SITUACION"
        Me.dgcSituacion.HeaderText = "SITUACION"
        Me.dgcSituacion.Name = "dgcSituacion"
        Me.dgcSituacion.ReadOnly = True
        Me.dgcSituacion.Width = 130
        '
        'dgcAltas_legajo_ingreso
        '
        Me.dgcAltas_legajo_ingreso.DataPropertyName = "INGRESO"
        DataGridViewCellStyle1.Format = "d"
        DataGridViewCellStyle1.NullValue = Nothing
        Me.dgcAltas_legajo_ingreso.DefaultCellStyle = DataGridViewCellStyle1
        Me.dgcAltas_legajo_ingreso.HeaderText = "INGRESO"
        Me.dgcAltas_legajo_ingreso.Name = "dgcAltas_legajo_ingreso"
        Me.dgcAltas_legajo_ingreso.ReadOnly = True
        '
        'dgcAltas_legajo_egreso
        '
        Me.dgcAltas_legajo_egreso.DataPropertyName = "EGRESO"
        DataGridViewCellStyle2.Format = "d"
        DataGridViewCellStyle2.NullValue = Nothing
        Me.dgcAltas_legajo_egreso.DefaultCellStyle = DataGridViewCellStyle2
        Me.dgcAltas_legajo_egreso.HeaderText = "EGRESO"
        Me.dgcAltas_legajo_egreso.Name = "dgcAltas_legajo_egreso"
        Me.dgcAltas_legajo_egreso.ReadOnly = True
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.cmdPadronImprimirBajas)
        Me.TabPage4.Controls.Add(Me.dgPadronBajas)
        Me.TabPage4.Location = New System.Drawing.Point(4, 22)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage4.Size = New System.Drawing.Size(899, 426)
        Me.TabPage4.TabIndex = 1
        Me.TabPage4.Text = "Bajas"
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'cmdPadronImprimirBajas
        '
        Me.cmdPadronImprimirBajas.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdPadronImprimirBajas.Location = New System.Drawing.Point(784, 392)
        Me.cmdPadronImprimirBajas.Name = "cmdPadronImprimirBajas"
        Me.cmdPadronImprimirBajas.Size = New System.Drawing.Size(105, 28)
        Me.cmdPadronImprimirBajas.TabIndex = 69
        Me.cmdPadronImprimirBajas.Text = "&Imprimir"
        Me.cmdPadronImprimirBajas.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdPadronImprimirBajas.UseVisualStyleBackColor = True
        '
        'dgPadronBajas
        '
        Me.dgPadronBajas.AllowUserToAddRows = False
        Me.dgPadronBajas.AllowUserToDeleteRows = False
        Me.dgPadronBajas.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.dgPadronBajas.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgPadronBajas.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn1, Me.DataGridViewTextBoxColumn3, Me.DataGridViewTextBoxColumn4, Me.dgcDescripcion_situacion, Me.DataGridViewTextBoxColumn5, Me.DataGridViewTextBoxColumn6})
        Me.dgPadronBajas.Location = New System.Drawing.Point(3, 6)
        Me.dgPadronBajas.Name = "dgPadronBajas"
        Me.dgPadronBajas.ReadOnly = True
        Me.dgPadronBajas.Size = New System.Drawing.Size(886, 380)
        Me.dgPadronBajas.TabIndex = 1
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.DataPropertyName = "LEGAJO"
        Me.DataGridViewTextBoxColumn1.HeaderText = "LEGAJO"
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.ReadOnly = True
        '
        'DataGridViewTextBoxColumn3
        '
        Me.DataGridViewTextBoxColumn3.DataPropertyName = "NOMBRE"
        Me.DataGridViewTextBoxColumn3.HeaderText = "NOMBRE"
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        Me.DataGridViewTextBoxColumn3.ReadOnly = True
        Me.DataGridViewTextBoxColumn3.Width = 250
        '
        'DataGridViewTextBoxColumn4
        '
        Me.DataGridViewTextBoxColumn4.DataPropertyName = "DESCRIPCION_CATEGORIA"
        Me.DataGridViewTextBoxColumn4.HeaderText = "CATEGORIA"
        Me.DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4"
        Me.DataGridViewTextBoxColumn4.ReadOnly = True
        Me.DataGridViewTextBoxColumn4.Width = 150
        '
        'dgcDescripcion_situacion
        '
        Me.dgcDescripcion_situacion.DataPropertyName = "DESCRIPCION_SITUACION"
        Me.dgcDescripcion_situacion.HeaderText = "SITUACION"
        Me.dgcDescripcion_situacion.Name = "dgcDescripcion_situacion"
        Me.dgcDescripcion_situacion.ReadOnly = True
        Me.dgcDescripcion_situacion.Width = 130
        '
        'DataGridViewTextBoxColumn5
        '
        Me.DataGridViewTextBoxColumn5.DataPropertyName = "INGRESO"
        DataGridViewCellStyle3.Format = "d"
        DataGridViewCellStyle3.NullValue = Nothing
        Me.DataGridViewTextBoxColumn5.DefaultCellStyle = DataGridViewCellStyle3
        Me.DataGridViewTextBoxColumn5.HeaderText = "INGRESO"
        Me.DataGridViewTextBoxColumn5.Name = "DataGridViewTextBoxColumn5"
        Me.DataGridViewTextBoxColumn5.ReadOnly = True
        '
        'DataGridViewTextBoxColumn6
        '
        Me.DataGridViewTextBoxColumn6.DataPropertyName = "EGRESO"
        DataGridViewCellStyle4.Format = "d"
        DataGridViewCellStyle4.NullValue = Nothing
        Me.DataGridViewTextBoxColumn6.DefaultCellStyle = DataGridViewCellStyle4
        Me.DataGridViewTextBoxColumn6.HeaderText = "EGRESO"
        Me.DataGridViewTextBoxColumn6.Name = "DataGridViewTextBoxColumn6"
        Me.DataGridViewTextBoxColumn6.ReadOnly = True
        '
        'TabPage7
        '
        Me.TabPage7.Controls.Add(Me.cmdPadronImprimirModificaciones)
        Me.TabPage7.Controls.Add(Me.dgPadronModificaciones1)
        Me.TabPage7.Controls.Add(Me.dgPadronModificaciones2)
        Me.TabPage7.Location = New System.Drawing.Point(4, 22)
        Me.TabPage7.Name = "TabPage7"
        Me.TabPage7.Size = New System.Drawing.Size(899, 426)
        Me.TabPage7.TabIndex = 2
        Me.TabPage7.Text = "Modificaciones"
        Me.TabPage7.UseVisualStyleBackColor = True
        '
        'cmdPadronImprimirModificaciones
        '
        Me.cmdPadronImprimirModificaciones.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdPadronImprimirModificaciones.Location = New System.Drawing.Point(791, 395)
        Me.cmdPadronImprimirModificaciones.Name = "cmdPadronImprimirModificaciones"
        Me.cmdPadronImprimirModificaciones.Size = New System.Drawing.Size(105, 28)
        Me.cmdPadronImprimirModificaciones.TabIndex = 69
        Me.cmdPadronImprimirModificaciones.Text = "&Imprimir"
        Me.cmdPadronImprimirModificaciones.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdPadronImprimirModificaciones.UseVisualStyleBackColor = True
        '
        'dgPadronModificaciones1
        '
        Me.dgPadronModificaciones1.AllowUserToAddRows = False
        Me.dgPadronModificaciones1.AllowUserToDeleteRows = False
        Me.dgPadronModificaciones1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgPadronModificaciones1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn13, Me.DataGridViewTextBoxColumn15, Me.DataGridViewTextBoxColumn16, Me.dgcModificaciones_descripcion_situacion, Me.DataGridViewTextBoxColumn17, Me.DataGridViewTextBoxColumn18})
        Me.dgPadronModificaciones1.Location = New System.Drawing.Point(10, 3)
        Me.dgPadronModificaciones1.Name = "dgPadronModificaciones1"
        Me.dgPadronModificaciones1.ReadOnly = True
        Me.dgPadronModificaciones1.Size = New System.Drawing.Size(886, 265)
        Me.dgPadronModificaciones1.TabIndex = 3
        '
        'DataGridViewTextBoxColumn13
        '
        Me.DataGridViewTextBoxColumn13.DataPropertyName = "LEGAJO"
        Me.DataGridViewTextBoxColumn13.HeaderText = "LEGAJO"
        Me.DataGridViewTextBoxColumn13.Name = "DataGridViewTextBoxColumn13"
        Me.DataGridViewTextBoxColumn13.ReadOnly = True
        '
        'DataGridViewTextBoxColumn15
        '
        Me.DataGridViewTextBoxColumn15.DataPropertyName = "NOMBRE"
        Me.DataGridViewTextBoxColumn15.HeaderText = "NOMBRE"
        Me.DataGridViewTextBoxColumn15.Name = "DataGridViewTextBoxColumn15"
        Me.DataGridViewTextBoxColumn15.ReadOnly = True
        Me.DataGridViewTextBoxColumn15.Width = 250
        '
        'DataGridViewTextBoxColumn16
        '
        Me.DataGridViewTextBoxColumn16.DataPropertyName = "DESCRIPCION_CATEGORIA"
        Me.DataGridViewTextBoxColumn16.HeaderText = "CATEGORIA"
        Me.DataGridViewTextBoxColumn16.Name = "DataGridViewTextBoxColumn16"
        Me.DataGridViewTextBoxColumn16.ReadOnly = True
        Me.DataGridViewTextBoxColumn16.Width = 150
        '
        'dgcModificaciones_descripcion_situacion
        '
        Me.dgcModificaciones_descripcion_situacion.DataPropertyName = "DESCRIPCION_SITUACION"
        Me.dgcModificaciones_descripcion_situacion.HeaderText = "SITUACION"
        Me.dgcModificaciones_descripcion_situacion.Name = "dgcModificaciones_descripcion_situacion"
        Me.dgcModificaciones_descripcion_situacion.ReadOnly = True
        Me.dgcModificaciones_descripcion_situacion.Width = 120
        '
        'DataGridViewTextBoxColumn17
        '
        Me.DataGridViewTextBoxColumn17.DataPropertyName = "INGRESO"
        DataGridViewCellStyle5.Format = "d"
        DataGridViewCellStyle5.NullValue = Nothing
        Me.DataGridViewTextBoxColumn17.DefaultCellStyle = DataGridViewCellStyle5
        Me.DataGridViewTextBoxColumn17.HeaderText = "INGRESO"
        Me.DataGridViewTextBoxColumn17.Name = "DataGridViewTextBoxColumn17"
        Me.DataGridViewTextBoxColumn17.ReadOnly = True
        '
        'DataGridViewTextBoxColumn18
        '
        Me.DataGridViewTextBoxColumn18.DataPropertyName = "EGRESO"
        DataGridViewCellStyle6.Format = "d"
        DataGridViewCellStyle6.NullValue = Nothing
        Me.DataGridViewTextBoxColumn18.DefaultCellStyle = DataGridViewCellStyle6
        Me.DataGridViewTextBoxColumn18.HeaderText = "EGRESO"
        Me.DataGridViewTextBoxColumn18.Name = "DataGridViewTextBoxColumn18"
        Me.DataGridViewTextBoxColumn18.ReadOnly = True
        '
        'dgPadronModificaciones2
        '
        Me.dgPadronModificaciones2.AllowUserToAddRows = False
        Me.dgPadronModificaciones2.AllowUserToDeleteRows = False
        Me.dgPadronModificaciones2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.dgPadronModificaciones2.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgPadronModificaciones2.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column1, Me.Column2, Me.Column3})
        Me.dgPadronModificaciones2.Location = New System.Drawing.Point(13, 274)
        Me.dgPadronModificaciones2.Name = "dgPadronModificaciones2"
        Me.dgPadronModificaciones2.ReadOnly = True
        Me.dgPadronModificaciones2.Size = New System.Drawing.Size(886, 115)
        Me.dgPadronModificaciones2.TabIndex = 2
        '
        'Column1
        '
        Me.Column1.DataPropertyName = "CAMPO"
        Me.Column1.HeaderText = "CAMPO"
        Me.Column1.Name = "Column1"
        Me.Column1.ReadOnly = True
        Me.Column1.Width = 150
        '
        'Column2
        '
        Me.Column2.DataPropertyName = "VALOR_ACTUAL"
        Me.Column2.HeaderText = "PERIODO ACTUAL"
        Me.Column2.Name = "Column2"
        Me.Column2.ReadOnly = True
        Me.Column2.Width = 300
        '
        'Column3
        '
        Me.Column3.DataPropertyName = "VALOR_ANTERIOR"
        Me.Column3.HeaderText = "PERIODO DE REFERENCIA"
        Me.Column3.Name = "Column3"
        Me.Column3.ReadOnly = True
        Me.Column3.Width = 300
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.TabControl3)
        Me.TabPage2.Location = New System.Drawing.Point(4, 4)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(921, 465)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Novedades de Conceptos"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'TabControl3
        '
        Me.TabControl3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.TabControl3.Controls.Add(Me.TabPage5)
        Me.TabControl3.Controls.Add(Me.TabPage6)
        Me.TabControl3.Controls.Add(Me.TabPage9)
        Me.TabControl3.Location = New System.Drawing.Point(6, 6)
        Me.TabControl3.Name = "TabControl3"
        Me.TabControl3.SelectedIndex = 0
        Me.TabControl3.Size = New System.Drawing.Size(909, 453)
        Me.TabControl3.TabIndex = 1
        '
        'TabPage5
        '
        Me.TabPage5.Controls.Add(Me.cmdConceptosImprimirAltas)
        Me.TabPage5.Controls.Add(Me.dgConceptos_altas2)
        Me.TabPage5.Controls.Add(Me.dgConceptos_altas1)
        Me.TabPage5.Location = New System.Drawing.Point(4, 22)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage5.Size = New System.Drawing.Size(901, 427)
        Me.TabPage5.TabIndex = 0
        Me.TabPage5.Text = "Altas"
        Me.TabPage5.UseVisualStyleBackColor = True
        '
        'cmdConceptosImprimirAltas
        '
        Me.cmdConceptosImprimirAltas.Location = New System.Drawing.Point(790, 7)
        Me.cmdConceptosImprimirAltas.Name = "cmdConceptosImprimirAltas"
        Me.cmdConceptosImprimirAltas.Size = New System.Drawing.Size(105, 28)
        Me.cmdConceptosImprimirAltas.TabIndex = 69
        Me.cmdConceptosImprimirAltas.Text = "&Imprimir"
        Me.cmdConceptosImprimirAltas.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdConceptosImprimirAltas.UseVisualStyleBackColor = True
        '
        'dgConceptos_altas2
        '
        Me.dgConceptos_altas2.AllowUserToAddRows = False
        Me.dgConceptos_altas2.AllowUserToDeleteRows = False
        Me.dgConceptos_altas2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.dgConceptos_altas2.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgConceptos_altas2.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn7, Me.DataGridViewTextBoxColumn8, Me.Column13, Me.Column7, Me.Column8, Me.Column9, Me.Column10, Me.Column11})
        Me.dgConceptos_altas2.Location = New System.Drawing.Point(4, 181)
        Me.dgConceptos_altas2.Name = "dgConceptos_altas2"
        Me.dgConceptos_altas2.ReadOnly = True
        Me.dgConceptos_altas2.Size = New System.Drawing.Size(889, 240)
        Me.dgConceptos_altas2.TabIndex = 1
        '
        'DataGridViewTextBoxColumn7
        '
        Me.DataGridViewTextBoxColumn7.DataPropertyName = "LEGAJO"
        Me.DataGridViewTextBoxColumn7.HeaderText = "LEGAJO"
        Me.DataGridViewTextBoxColumn7.Name = "DataGridViewTextBoxColumn7"
        Me.DataGridViewTextBoxColumn7.ReadOnly = True
        Me.DataGridViewTextBoxColumn7.Width = 90
        '
        'DataGridViewTextBoxColumn8
        '
        Me.DataGridViewTextBoxColumn8.DataPropertyName = "NOMBRE"
        Me.DataGridViewTextBoxColumn8.HeaderText = "NOMBRE"
        Me.DataGridViewTextBoxColumn8.Name = "DataGridViewTextBoxColumn8"
        Me.DataGridViewTextBoxColumn8.ReadOnly = True
        Me.DataGridViewTextBoxColumn8.Width = 250
        '
        'Column13
        '
        Me.Column13.DataPropertyName = "DESCRIPCION_CATEGORIA"
        Me.Column13.HeaderText = "CATEGORIA"
        Me.Column13.Name = "Column13"
        Me.Column13.ReadOnly = True
        Me.Column13.Width = 120
        '
        'Column7
        '
        Me.Column7.DataPropertyName = "IMPORTE"
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle7.Format = "N2"
        DataGridViewCellStyle7.NullValue = Nothing
        Me.Column7.DefaultCellStyle = DataGridViewCellStyle7
        Me.Column7.HeaderText = "IMPORTE"
        Me.Column7.Name = "Column7"
        Me.Column7.ReadOnly = True
        Me.Column7.Width = 80
        '
        'Column8
        '
        Me.Column8.DataPropertyName = "PORCENTAJE"
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle8.Format = "N2"
        DataGridViewCellStyle8.NullValue = Nothing
        Me.Column8.DefaultCellStyle = DataGridViewCellStyle8
        Me.Column8.HeaderText = "PORCENTAJE"
        Me.Column8.Name = "Column8"
        Me.Column8.ReadOnly = True
        Me.Column8.Width = 80
        '
        'Column9
        '
        Me.Column9.DataPropertyName = "PRECIO"
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle9.Format = "N2"
        DataGridViewCellStyle9.NullValue = Nothing
        Me.Column9.DefaultCellStyle = DataGridViewCellStyle9
        Me.Column9.HeaderText = "PRECIO"
        Me.Column9.Name = "Column9"
        Me.Column9.ReadOnly = True
        Me.Column9.Width = 80
        '
        'Column10
        '
        Me.Column10.DataPropertyName = "CANTIDAD"
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle10.Format = "N2"
        DataGridViewCellStyle10.NullValue = Nothing
        Me.Column10.DefaultCellStyle = DataGridViewCellStyle10
        Me.Column10.HeaderText = "CANTIDAD"
        Me.Column10.Name = "Column10"
        Me.Column10.ReadOnly = True
        Me.Column10.Width = 80
        '
        'Column11
        '
        Me.Column11.DataPropertyName = "MONTO"
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle11.Format = "N2"
        DataGridViewCellStyle11.NullValue = Nothing
        Me.Column11.DefaultCellStyle = DataGridViewCellStyle11
        Me.Column11.HeaderText = "MONTO"
        Me.Column11.Name = "Column11"
        Me.Column11.ReadOnly = True
        Me.Column11.Width = 80
        '
        'dgConceptos_altas1
        '
        Me.dgConceptos_altas1.AllowUserToAddRows = False
        Me.dgConceptos_altas1.AllowUserToDeleteRows = False
        Me.dgConceptos_altas1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgConceptos_altas1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column4, Me.Column5, Me.Column6})
        Me.dgConceptos_altas1.Location = New System.Drawing.Point(4, 7)
        Me.dgConceptos_altas1.Name = "dgConceptos_altas1"
        Me.dgConceptos_altas1.ReadOnly = True
        Me.dgConceptos_altas1.Size = New System.Drawing.Size(589, 168)
        Me.dgConceptos_altas1.TabIndex = 0
        '
        'Column4
        '
        Me.Column4.DataPropertyName = "CODIGO"
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.Column4.DefaultCellStyle = DataGridViewCellStyle12
        Me.Column4.HeaderText = "CODIGO"
        Me.Column4.Name = "Column4"
        Me.Column4.ReadOnly = True
        Me.Column4.Width = 80
        '
        'Column5
        '
        Me.Column5.DataPropertyName = "DESCRIPCION"
        Me.Column5.HeaderText = "DESCRIPCION"
        Me.Column5.Name = "Column5"
        Me.Column5.ReadOnly = True
        Me.Column5.Width = 250
        '
        'Column6
        '
        Me.Column6.DataPropertyName = "TIPO"
        Me.Column6.HeaderText = "TIPO"
        Me.Column6.Name = "Column6"
        Me.Column6.ReadOnly = True
        Me.Column6.Width = 200
        '
        'TabPage6
        '
        Me.TabPage6.Controls.Add(Me.cmdConceptosImprimirBajas)
        Me.TabPage6.Controls.Add(Me.dgConceptos_bajas2)
        Me.TabPage6.Controls.Add(Me.dgConceptos_bajas1)
        Me.TabPage6.Location = New System.Drawing.Point(4, 22)
        Me.TabPage6.Name = "TabPage6"
        Me.TabPage6.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage6.Size = New System.Drawing.Size(901, 376)
        Me.TabPage6.TabIndex = 1
        Me.TabPage6.Text = "Bajas"
        Me.TabPage6.UseVisualStyleBackColor = True
        '
        'cmdConceptosImprimirBajas
        '
        Me.cmdConceptosImprimirBajas.Location = New System.Drawing.Point(790, 7)
        Me.cmdConceptosImprimirBajas.Name = "cmdConceptosImprimirBajas"
        Me.cmdConceptosImprimirBajas.Size = New System.Drawing.Size(105, 28)
        Me.cmdConceptosImprimirBajas.TabIndex = 70
        Me.cmdConceptosImprimirBajas.Text = "&Imprimir"
        Me.cmdConceptosImprimirBajas.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdConceptosImprimirBajas.UseVisualStyleBackColor = True
        '
        'dgConceptos_bajas2
        '
        Me.dgConceptos_bajas2.AllowUserToAddRows = False
        Me.dgConceptos_bajas2.AllowUserToDeleteRows = False
        Me.dgConceptos_bajas2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.dgConceptos_bajas2.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgConceptos_bajas2.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn19, Me.DataGridViewTextBoxColumn20, Me.Column14, Me.DataGridViewTextBoxColumn22, Me.DataGridViewTextBoxColumn23, Me.DataGridViewTextBoxColumn24, Me.DataGridViewTextBoxColumn25, Me.DataGridViewTextBoxColumn26})
        Me.dgConceptos_bajas2.Location = New System.Drawing.Point(6, 180)
        Me.dgConceptos_bajas2.Name = "dgConceptos_bajas2"
        Me.dgConceptos_bajas2.ReadOnly = True
        Me.dgConceptos_bajas2.Size = New System.Drawing.Size(889, 190)
        Me.dgConceptos_bajas2.TabIndex = 3
        '
        'DataGridViewTextBoxColumn19
        '
        Me.DataGridViewTextBoxColumn19.DataPropertyName = "LEGAJO"
        Me.DataGridViewTextBoxColumn19.HeaderText = "LEGAJO"
        Me.DataGridViewTextBoxColumn19.Name = "DataGridViewTextBoxColumn19"
        Me.DataGridViewTextBoxColumn19.ReadOnly = True
        Me.DataGridViewTextBoxColumn19.Width = 90
        '
        'DataGridViewTextBoxColumn20
        '
        Me.DataGridViewTextBoxColumn20.DataPropertyName = "NOMBRE"
        Me.DataGridViewTextBoxColumn20.HeaderText = "NOMBRE"
        Me.DataGridViewTextBoxColumn20.Name = "DataGridViewTextBoxColumn20"
        Me.DataGridViewTextBoxColumn20.ReadOnly = True
        Me.DataGridViewTextBoxColumn20.Width = 250
        '
        'Column14
        '
        Me.Column14.DataPropertyName = "DESCRIPCION_CATEGORIA"
        Me.Column14.HeaderText = "CATEGORIA"
        Me.Column14.Name = "Column14"
        Me.Column14.ReadOnly = True
        Me.Column14.Width = 120
        '
        'DataGridViewTextBoxColumn22
        '
        Me.DataGridViewTextBoxColumn22.DataPropertyName = "IMPORTE"
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle13.Format = "N2"
        DataGridViewCellStyle13.NullValue = Nothing
        Me.DataGridViewTextBoxColumn22.DefaultCellStyle = DataGridViewCellStyle13
        Me.DataGridViewTextBoxColumn22.HeaderText = "IMPORTE"
        Me.DataGridViewTextBoxColumn22.Name = "DataGridViewTextBoxColumn22"
        Me.DataGridViewTextBoxColumn22.ReadOnly = True
        Me.DataGridViewTextBoxColumn22.Width = 80
        '
        'DataGridViewTextBoxColumn23
        '
        Me.DataGridViewTextBoxColumn23.DataPropertyName = "PORCENTAJE"
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle14.Format = "N2"
        DataGridViewCellStyle14.NullValue = Nothing
        Me.DataGridViewTextBoxColumn23.DefaultCellStyle = DataGridViewCellStyle14
        Me.DataGridViewTextBoxColumn23.HeaderText = "PORCENTAJE"
        Me.DataGridViewTextBoxColumn23.Name = "DataGridViewTextBoxColumn23"
        Me.DataGridViewTextBoxColumn23.ReadOnly = True
        Me.DataGridViewTextBoxColumn23.Width = 80
        '
        'DataGridViewTextBoxColumn24
        '
        Me.DataGridViewTextBoxColumn24.DataPropertyName = "PRECIO"
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle15.Format = "N2"
        DataGridViewCellStyle15.NullValue = Nothing
        Me.DataGridViewTextBoxColumn24.DefaultCellStyle = DataGridViewCellStyle15
        Me.DataGridViewTextBoxColumn24.HeaderText = "PRECIO"
        Me.DataGridViewTextBoxColumn24.Name = "DataGridViewTextBoxColumn24"
        Me.DataGridViewTextBoxColumn24.ReadOnly = True
        Me.DataGridViewTextBoxColumn24.Width = 80
        '
        'DataGridViewTextBoxColumn25
        '
        Me.DataGridViewTextBoxColumn25.DataPropertyName = "CANTIDAD"
        DataGridViewCellStyle16.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle16.Format = "N2"
        DataGridViewCellStyle16.NullValue = Nothing
        Me.DataGridViewTextBoxColumn25.DefaultCellStyle = DataGridViewCellStyle16
        Me.DataGridViewTextBoxColumn25.HeaderText = "CANTIDAD"
        Me.DataGridViewTextBoxColumn25.Name = "DataGridViewTextBoxColumn25"
        Me.DataGridViewTextBoxColumn25.ReadOnly = True
        Me.DataGridViewTextBoxColumn25.Width = 80
        '
        'DataGridViewTextBoxColumn26
        '
        Me.DataGridViewTextBoxColumn26.DataPropertyName = "MONTO"
        DataGridViewCellStyle17.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle17.Format = "N2"
        DataGridViewCellStyle17.NullValue = Nothing
        Me.DataGridViewTextBoxColumn26.DefaultCellStyle = DataGridViewCellStyle17
        Me.DataGridViewTextBoxColumn26.HeaderText = "MONTO"
        Me.DataGridViewTextBoxColumn26.Name = "DataGridViewTextBoxColumn26"
        Me.DataGridViewTextBoxColumn26.ReadOnly = True
        Me.DataGridViewTextBoxColumn26.Width = 80
        '
        'dgConceptos_bajas1
        '
        Me.dgConceptos_bajas1.AllowUserToAddRows = False
        Me.dgConceptos_bajas1.AllowUserToDeleteRows = False
        Me.dgConceptos_bajas1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgConceptos_bajas1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn27, Me.DataGridViewTextBoxColumn28, Me.DataGridViewTextBoxColumn29})
        Me.dgConceptos_bajas1.Location = New System.Drawing.Point(5, 7)
        Me.dgConceptos_bajas1.Name = "dgConceptos_bajas1"
        Me.dgConceptos_bajas1.ReadOnly = True
        Me.dgConceptos_bajas1.Size = New System.Drawing.Size(600, 167)
        Me.dgConceptos_bajas1.TabIndex = 2
        '
        'DataGridViewTextBoxColumn27
        '
        Me.DataGridViewTextBoxColumn27.DataPropertyName = "CODIGO"
        DataGridViewCellStyle18.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.DataGridViewTextBoxColumn27.DefaultCellStyle = DataGridViewCellStyle18
        Me.DataGridViewTextBoxColumn27.HeaderText = "CODIGO"
        Me.DataGridViewTextBoxColumn27.Name = "DataGridViewTextBoxColumn27"
        Me.DataGridViewTextBoxColumn27.ReadOnly = True
        Me.DataGridViewTextBoxColumn27.Width = 80
        '
        'DataGridViewTextBoxColumn28
        '
        Me.DataGridViewTextBoxColumn28.DataPropertyName = "DESCRIPCION"
        Me.DataGridViewTextBoxColumn28.HeaderText = "DESCRIPCION"
        Me.DataGridViewTextBoxColumn28.Name = "DataGridViewTextBoxColumn28"
        Me.DataGridViewTextBoxColumn28.ReadOnly = True
        Me.DataGridViewTextBoxColumn28.Width = 250
        '
        'DataGridViewTextBoxColumn29
        '
        Me.DataGridViewTextBoxColumn29.DataPropertyName = "TIPO"
        Me.DataGridViewTextBoxColumn29.HeaderText = "TIPO"
        Me.DataGridViewTextBoxColumn29.Name = "DataGridViewTextBoxColumn29"
        Me.DataGridViewTextBoxColumn29.ReadOnly = True
        Me.DataGridViewTextBoxColumn29.Width = 200
        '
        'TabPage9
        '
        Me.TabPage9.Controls.Add(Me.cmdConceptosImprimirModificaciones)
        Me.TabPage9.Controls.Add(Me.dgConceptos_modificaciones2)
        Me.TabPage9.Controls.Add(Me.dgConceptos_modificaciones1)
        Me.TabPage9.Controls.Add(Me.dgConceptos_modificaciones3)
        Me.TabPage9.Location = New System.Drawing.Point(4, 22)
        Me.TabPage9.Name = "TabPage9"
        Me.TabPage9.Size = New System.Drawing.Size(901, 376)
        Me.TabPage9.TabIndex = 2
        Me.TabPage9.Text = "Modificaciones"
        Me.TabPage9.UseVisualStyleBackColor = True
        '
        'cmdConceptosImprimirModificaciones
        '
        Me.cmdConceptosImprimirModificaciones.Location = New System.Drawing.Point(790, 3)
        Me.cmdConceptosImprimirModificaciones.Name = "cmdConceptosImprimirModificaciones"
        Me.cmdConceptosImprimirModificaciones.Size = New System.Drawing.Size(105, 28)
        Me.cmdConceptosImprimirModificaciones.TabIndex = 70
        Me.cmdConceptosImprimirModificaciones.Text = "&Imprimir"
        Me.cmdConceptosImprimirModificaciones.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdConceptosImprimirModificaciones.UseVisualStyleBackColor = True
        '
        'dgConceptos_modificaciones2
        '
        Me.dgConceptos_modificaciones2.AllowUserToAddRows = False
        Me.dgConceptos_modificaciones2.AllowUserToDeleteRows = False
        Me.dgConceptos_modificaciones2.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgConceptos_modificaciones2.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn33, Me.DataGridViewTextBoxColumn34, Me.Column12, Me.DataGridViewTextBoxColumn36, Me.DataGridViewTextBoxColumn37, Me.DataGridViewTextBoxColumn38, Me.DataGridViewTextBoxColumn39, Me.DataGridViewTextBoxColumn40})
        Me.dgConceptos_modificaciones2.Location = New System.Drawing.Point(6, 151)
        Me.dgConceptos_modificaciones2.Name = "dgConceptos_modificaciones2"
        Me.dgConceptos_modificaciones2.ReadOnly = True
        Me.dgConceptos_modificaciones2.Size = New System.Drawing.Size(889, 189)
        Me.dgConceptos_modificaciones2.TabIndex = 5
        '
        'DataGridViewTextBoxColumn33
        '
        Me.DataGridViewTextBoxColumn33.DataPropertyName = "LEGAJO"
        Me.DataGridViewTextBoxColumn33.HeaderText = "LEGAJO"
        Me.DataGridViewTextBoxColumn33.Name = "DataGridViewTextBoxColumn33"
        Me.DataGridViewTextBoxColumn33.ReadOnly = True
        Me.DataGridViewTextBoxColumn33.Width = 90
        '
        'DataGridViewTextBoxColumn34
        '
        Me.DataGridViewTextBoxColumn34.DataPropertyName = "NOMBRE"
        Me.DataGridViewTextBoxColumn34.HeaderText = "NOMBRE"
        Me.DataGridViewTextBoxColumn34.Name = "DataGridViewTextBoxColumn34"
        Me.DataGridViewTextBoxColumn34.ReadOnly = True
        Me.DataGridViewTextBoxColumn34.Width = 250
        '
        'Column12
        '
        Me.Column12.DataPropertyName = "DESCRIPCION_CATEGORIA"
        Me.Column12.HeaderText = "CATEGORIA"
        Me.Column12.Name = "Column12"
        Me.Column12.ReadOnly = True
        Me.Column12.Width = 130
        '
        'DataGridViewTextBoxColumn36
        '
        Me.DataGridViewTextBoxColumn36.DataPropertyName = "IMPORTE"
        DataGridViewCellStyle19.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle19.Format = "N2"
        DataGridViewCellStyle19.NullValue = Nothing
        Me.DataGridViewTextBoxColumn36.DefaultCellStyle = DataGridViewCellStyle19
        Me.DataGridViewTextBoxColumn36.HeaderText = "IMPORTE"
        Me.DataGridViewTextBoxColumn36.Name = "DataGridViewTextBoxColumn36"
        Me.DataGridViewTextBoxColumn36.ReadOnly = True
        Me.DataGridViewTextBoxColumn36.Width = 80
        '
        'DataGridViewTextBoxColumn37
        '
        Me.DataGridViewTextBoxColumn37.DataPropertyName = "PORCENTAJE"
        DataGridViewCellStyle20.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle20.Format = "N2"
        DataGridViewCellStyle20.NullValue = Nothing
        Me.DataGridViewTextBoxColumn37.DefaultCellStyle = DataGridViewCellStyle20
        Me.DataGridViewTextBoxColumn37.HeaderText = "PORCENTAJE"
        Me.DataGridViewTextBoxColumn37.Name = "DataGridViewTextBoxColumn37"
        Me.DataGridViewTextBoxColumn37.ReadOnly = True
        Me.DataGridViewTextBoxColumn37.Width = 80
        '
        'DataGridViewTextBoxColumn38
        '
        Me.DataGridViewTextBoxColumn38.DataPropertyName = "PRECIO"
        DataGridViewCellStyle21.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle21.Format = "N2"
        DataGridViewCellStyle21.NullValue = Nothing
        Me.DataGridViewTextBoxColumn38.DefaultCellStyle = DataGridViewCellStyle21
        Me.DataGridViewTextBoxColumn38.HeaderText = "PRECIO"
        Me.DataGridViewTextBoxColumn38.Name = "DataGridViewTextBoxColumn38"
        Me.DataGridViewTextBoxColumn38.ReadOnly = True
        Me.DataGridViewTextBoxColumn38.Width = 80
        '
        'DataGridViewTextBoxColumn39
        '
        Me.DataGridViewTextBoxColumn39.DataPropertyName = "CANTIDAD"
        DataGridViewCellStyle22.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle22.Format = "N2"
        DataGridViewCellStyle22.NullValue = Nothing
        Me.DataGridViewTextBoxColumn39.DefaultCellStyle = DataGridViewCellStyle22
        Me.DataGridViewTextBoxColumn39.HeaderText = "CANTIDAD"
        Me.DataGridViewTextBoxColumn39.Name = "DataGridViewTextBoxColumn39"
        Me.DataGridViewTextBoxColumn39.ReadOnly = True
        Me.DataGridViewTextBoxColumn39.Width = 80
        '
        'DataGridViewTextBoxColumn40
        '
        Me.DataGridViewTextBoxColumn40.DataPropertyName = "MONTO"
        DataGridViewCellStyle23.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle23.Format = "N2"
        DataGridViewCellStyle23.NullValue = Nothing
        Me.DataGridViewTextBoxColumn40.DefaultCellStyle = DataGridViewCellStyle23
        Me.DataGridViewTextBoxColumn40.HeaderText = "MONTO"
        Me.DataGridViewTextBoxColumn40.Name = "DataGridViewTextBoxColumn40"
        Me.DataGridViewTextBoxColumn40.ReadOnly = True
        Me.DataGridViewTextBoxColumn40.Width = 80
        '
        'dgConceptos_modificaciones1
        '
        Me.dgConceptos_modificaciones1.AllowUserToAddRows = False
        Me.dgConceptos_modificaciones1.AllowUserToDeleteRows = False
        Me.dgConceptos_modificaciones1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgConceptos_modificaciones1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn30, Me.DataGridViewTextBoxColumn31, Me.DataGridViewTextBoxColumn32})
        Me.dgConceptos_modificaciones1.Location = New System.Drawing.Point(7, 3)
        Me.dgConceptos_modificaciones1.Name = "dgConceptos_modificaciones1"
        Me.dgConceptos_modificaciones1.ReadOnly = True
        Me.dgConceptos_modificaciones1.Size = New System.Drawing.Size(600, 142)
        Me.dgConceptos_modificaciones1.TabIndex = 4
        '
        'DataGridViewTextBoxColumn30
        '
        Me.DataGridViewTextBoxColumn30.DataPropertyName = "CODIGO"
        DataGridViewCellStyle24.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.DataGridViewTextBoxColumn30.DefaultCellStyle = DataGridViewCellStyle24
        Me.DataGridViewTextBoxColumn30.HeaderText = "CODIGO"
        Me.DataGridViewTextBoxColumn30.Name = "DataGridViewTextBoxColumn30"
        Me.DataGridViewTextBoxColumn30.ReadOnly = True
        Me.DataGridViewTextBoxColumn30.Width = 80
        '
        'DataGridViewTextBoxColumn31
        '
        Me.DataGridViewTextBoxColumn31.DataPropertyName = "DESCRIPCION"
        Me.DataGridViewTextBoxColumn31.HeaderText = "DESCRIPCION"
        Me.DataGridViewTextBoxColumn31.Name = "DataGridViewTextBoxColumn31"
        Me.DataGridViewTextBoxColumn31.ReadOnly = True
        Me.DataGridViewTextBoxColumn31.Width = 250
        '
        'DataGridViewTextBoxColumn32
        '
        Me.DataGridViewTextBoxColumn32.DataPropertyName = "TIPO"
        Me.DataGridViewTextBoxColumn32.HeaderText = "TIPO"
        Me.DataGridViewTextBoxColumn32.Name = "DataGridViewTextBoxColumn32"
        Me.DataGridViewTextBoxColumn32.ReadOnly = True
        Me.DataGridViewTextBoxColumn32.Width = 200
        '
        'dgConceptos_modificaciones3
        '
        Me.dgConceptos_modificaciones3.AllowUserToAddRows = False
        Me.dgConceptos_modificaciones3.AllowUserToDeleteRows = False
        Me.dgConceptos_modificaciones3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.dgConceptos_modificaciones3.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgConceptos_modificaciones3.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn10, Me.DataGridViewTextBoxColumn11, Me.DataGridViewTextBoxColumn12})
        Me.dgConceptos_modificaciones3.Location = New System.Drawing.Point(7, 346)
        Me.dgConceptos_modificaciones3.Name = "dgConceptos_modificaciones3"
        Me.dgConceptos_modificaciones3.ReadOnly = True
        Me.dgConceptos_modificaciones3.Size = New System.Drawing.Size(888, 27)
        Me.dgConceptos_modificaciones3.TabIndex = 3
        '
        'DataGridViewTextBoxColumn10
        '
        Me.DataGridViewTextBoxColumn10.DataPropertyName = "CAMPO"
        Me.DataGridViewTextBoxColumn10.HeaderText = "CAMPO"
        Me.DataGridViewTextBoxColumn10.Name = "DataGridViewTextBoxColumn10"
        Me.DataGridViewTextBoxColumn10.ReadOnly = True
        Me.DataGridViewTextBoxColumn10.Width = 200
        '
        'DataGridViewTextBoxColumn11
        '
        Me.DataGridViewTextBoxColumn11.DataPropertyName = "VALOR_ACTUAL"
        Me.DataGridViewTextBoxColumn11.HeaderText = "VALOR ACTUAL"
        Me.DataGridViewTextBoxColumn11.Name = "DataGridViewTextBoxColumn11"
        Me.DataGridViewTextBoxColumn11.ReadOnly = True
        Me.DataGridViewTextBoxColumn11.Width = 150
        '
        'DataGridViewTextBoxColumn12
        '
        Me.DataGridViewTextBoxColumn12.DataPropertyName = "VALOR_ANTERIOR"
        Me.DataGridViewTextBoxColumn12.HeaderText = "VALOR ANTERIOR"
        Me.DataGridViewTextBoxColumn12.Name = "DataGridViewTextBoxColumn12"
        Me.DataGridViewTextBoxColumn12.ReadOnly = True
        Me.DataGridViewTextBoxColumn12.Width = 150
        '
        'cmdSalir
        '
        Me.cmdSalir.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdSalir.Location = New System.Drawing.Point(849, 628)
        Me.cmdSalir.Name = "cmdSalir"
        Me.cmdSalir.Size = New System.Drawing.Size(105, 28)
        Me.cmdSalir.TabIndex = 69
        Me.cmdSalir.TabStop = False
        Me.cmdSalir.Text = "&Salir"
        Me.cmdSalir.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdSalir.UseVisualStyleBackColor = True
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CompararToolStripButton, Me.CamposToolStripButton, Me.ToolStripSeparator1, Me.FiltroToolStripButton1, Me.ToolStripSeparator2, Me.SalirToolStripButton})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(967, 25)
        Me.ToolStrip1.TabIndex = 70
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'CompararToolStripButton
        '
        Me.CompararToolStripButton.Image = CType(resources.GetObject("CompararToolStripButton.Image"), System.Drawing.Image)
        Me.CompararToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.CompararToolStripButton.Name = "CompararToolStripButton"
        Me.CompararToolStripButton.Size = New System.Drawing.Size(80, 22)
        Me.CompararToolStripButton.Text = "&Comparar"
        '
        'CamposToolStripButton
        '
        Me.CamposToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.CamposToolStripButton.Name = "CamposToolStripButton"
        Me.CamposToolStripButton.Size = New System.Drawing.Size(122, 22)
        Me.CamposToolStripButton.Text = "&Selección de campos"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 25)
        '
        'SalirToolStripButton
        '
        Me.SalirToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.SalirToolStripButton.Image = CType(resources.GetObject("SalirToolStripButton.Image"), System.Drawing.Image)
        Me.SalirToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.SalirToolStripButton.Name = "SalirToolStripButton"
        Me.SalirToolStripButton.Size = New System.Drawing.Size(33, 22)
        Me.SalirToolStripButton.Text = "&Salir"
        '
        'FiltroToolStripButton1
        '
        Me.FiltroToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.FiltroToolStripButton1.Name = "FiltroToolStripButton1"
        Me.FiltroToolStripButton1.Size = New System.Drawing.Size(122, 22)
        Me.FiltroToolStripButton1.Text = "&Selección de campos"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 25)
        '
        'frmListadosMovimientosComparacionLiquidacion
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmdSalir
        Me.ClientSize = New System.Drawing.Size(967, 567)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.cmdSalir)
        Me.Controls.Add(Me.GroupBox4)
        Me.Name = "frmListadosMovimientosComparacionLiquidacion"
        Me.Text = "Comparación de Liquidaciónes"
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabControl2.ResumeLayout(False)
        Me.TabPage3.ResumeLayout(False)
        CType(Me.dgPadronAltas, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage4.ResumeLayout(False)
        CType(Me.dgPadronBajas, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage7.ResumeLayout(False)
        CType(Me.dgPadronModificaciones1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgPadronModificaciones2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage2.ResumeLayout(False)
        Me.TabControl3.ResumeLayout(False)
        Me.TabPage5.ResumeLayout(False)
        CType(Me.dgConceptos_altas2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgConceptos_altas1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage6.ResumeLayout(False)
        CType(Me.dgConceptos_bajas2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgConceptos_bajas1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage9.ResumeLayout(False)
        CType(Me.dgConceptos_modificaciones2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgConceptos_modificaciones1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgConceptos_modificaciones3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
