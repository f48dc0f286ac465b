Partial Class frmListadosDeclaracionesJuradasDEJOS_SinANR
    Inherits System.Windows.Forms.Form

    'NOTA: el Diseñador de Windows Forms requiere el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmListadosDeclaracionesJuradasDEJOS_Mejorado))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.pnlGenerar = New System.Windows.Forms.Panel()
        Me.cmdBorrarDejos = New System.Windows.Forms.Button()
        Me.cmdGenerar = New System.Windows.Forms.Button()
        Me.cmdSalir = New System.Windows.Forms.Button()
        Me.pnlCancelar = New System.Windows.Forms.Panel()
        Me.cmdCancelar = New System.Windows.Forms.Button()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.txtLiquidacion = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtPeriodo = New System.Windows.Forms.MaskedTextBox()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.dgTrab = New System.Windows.Forms.DataGridView()
        Me.dgcIncluidos_renglon = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcIncluidos_legajo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcIncluidos_nombre = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcIncluidos_sexo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcIncluidos_numero_documento = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcIncluidos_codigo_categoria = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcIncluidos_dejos_regjub = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcIncluidos_dejos_numero_lugar_pago = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcIncluidos_dejos_codigo_funcion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcIncluidos_adherentes_os = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcIncluidos_adherentes_sf = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcIncluidos_remunerativo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcIncluidos_sac = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcIncluidos_noremunerativo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcIncluidos_apos = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcIncluidos_apju = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcIncluidos_apsf = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcIncluidos_apadhos = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcIncluidos_aporte_adhsf = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcIncluidos_apot = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcIncluidos_contju = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcIncluidos_contos = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.dgErrores = New System.Windows.Forms.DataGridView()
        Me.dgcErrores_legajo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcErrores_nombre = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcErrores_mensaje = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ProcesoToolStripStatusLabel = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ProgressToolStripProgressBar = New System.Windows.Forms.ToolStripProgressBar()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.ExportarExcelToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.DejosToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.SalirToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.SaveDlg = New System.Windows.Forms.SaveFileDialog()
        Me.lv = New System.Windows.Forms.ListView()
        Me.lvc = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.lvcLiquidacion = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.lvcDescripcion = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.lvcGrupo = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.lvcGenerado = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.lvcRecibos = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.lvcRemunerativo = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.lvcSac = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.lvcNoremunerativo = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.lvcTotalDevengado = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.lvcAporte_ju = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.lvcAporte_os = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.lvcAporte_sf = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.lvcContri_ju = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.lvcContri_os = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.lvAporte_adhos = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.lvcAporte_adhsf = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.lvcAporte_ot = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.txtTotal_ddjj = New System.Windows.Forms.Label()
        Me.txtTotal_apadhos = New System.Windows.Forms.Label()
        Me.txtTotal_otap = New System.Windows.Forms.Label()
        Me.txtTotal_apadhsf = New System.Windows.Forms.Label()
        Me.txtTotal_contju = New System.Windows.Forms.Label()
        Me.txtTotal_contos = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtTotal_apsf = New System.Windows.Forms.Label()
        Me.txtTotal_recibos = New System.Windows.Forms.Label()
        Me.txtTotal_apos = New System.Windows.Forms.Label()
        Me.txtTotal_remunerativo = New System.Windows.Forms.Label()
        Me.txtTotal_apju = New System.Windows.Forms.Label()
        Me.txtTotal_sac = New System.Windows.Forms.Label()
        Me.txtTotal_noremunerativo = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.chkControl = New System.Windows.Forms.CheckBox()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.pnlGenerar.SuspendLayout()
        Me.pnlCancelar.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        CType(Me.dgTrab, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage2.SuspendLayout()
        CType(Me.dgErrores, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.StatusStrip1.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlGenerar
        '
        Me.pnlGenerar.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlGenerar.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnlGenerar.Controls.Add(Me.cmdBorrarDejos)
        Me.pnlGenerar.Controls.Add(Me.cmdGenerar)
        Me.pnlGenerar.Controls.Add(Me.cmdSalir)
        Me.pnlGenerar.Location = New System.Drawing.Point(10, 500)
        Me.pnlGenerar.Name = "pnlGenerar"
        Me.pnlGenerar.Size = New System.Drawing.Size(969, 35)
        Me.pnlGenerar.TabIndex = 3
        '
        'cmdBorrarDejos
        '
        Me.cmdBorrarDejos.Location = New System.Drawing.Point(124, 3)
        Me.cmdBorrarDejos.Name = "cmdBorrarDejos"
        Me.cmdBorrarDejos.Size = New System.Drawing.Size(115, 28)
        Me.cmdBorrarDejos.TabIndex = 14
        Me.cmdBorrarDejos.Text = "&Borrar DDJJ"
        Me.cmdBorrarDejos.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdBorrarDejos.UseVisualStyleBackColor = True
        '
        'cmdGenerar
        '
        Me.cmdGenerar.Location = New System.Drawing.Point(2, 3)
        Me.cmdGenerar.Name = "cmdGenerar"
        Me.cmdGenerar.Size = New System.Drawing.Size(120, 28)
        Me.cmdGenerar.TabIndex = 0
        Me.cmdGenerar.Text = "Generar DDJJ"
        Me.cmdGenerar.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdGenerar.UseVisualStyleBackColor = True
        '
        'cmdSalir
        '
        Me.cmdSalir.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdSalir.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdSalir.Location = New System.Drawing.Point(861, 3)
        Me.cmdSalir.Name = "cmdSalir"
        Me.cmdSalir.Size = New System.Drawing.Size(99, 28)
        Me.cmdSalir.TabIndex = 4
        Me.cmdSalir.Text = "&Salir"
        Me.cmdSalir.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdSalir.UseVisualStyleBackColor = True
        '
        'pnlCancelar
        '
        Me.pnlCancelar.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlCancelar.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnlCancelar.Controls.Add(Me.cmdCancelar)
        Me.pnlCancelar.Location = New System.Drawing.Point(10, 500)
        Me.pnlCancelar.Name = "pnlCancelar"
        Me.pnlCancelar.Size = New System.Drawing.Size(969, 35)
        Me.pnlCancelar.TabIndex = 9
        Me.pnlCancelar.Visible = False
        '
        'cmdCancelar
        '
        Me.cmdCancelar.Location = New System.Drawing.Point(3, 3)
        Me.cmdCancelar.Name = "cmdCancelar"
        Me.cmdCancelar.Size = New System.Drawing.Size(115, 28)
        Me.cmdCancelar.TabIndex = 3
        Me.cmdCancelar.Text = "&Cancelar"
        Me.cmdCancelar.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdCancelar.UseVisualStyleBackColor = True
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "arrow")
        '
        'GroupBox4
        '
        Me.GroupBox4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox4.Controls.Add(Me.txtLiquidacion)
        Me.GroupBox4.Controls.Add(Me.Label4)
        Me.GroupBox4.Controls.Add(Me.txtPeriodo)
        Me.GroupBox4.Location = New System.Drawing.Point(10, 25)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(708, 40)
        Me.GroupBox4.TabIndex = 0
        Me.GroupBox4.TabStop = False
        '
        'txtLiquidacion
        '
        Me.txtLiquidacion.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtLiquidacion.Location = New System.Drawing.Point(156, 13)
        Me.txtLiquidacion.Name = "txtLiquidacion"
        Me.txtLiquidacion.Size = New System.Drawing.Size(540, 20)
        Me.txtLiquidacion.TabIndex = 14
        Me.txtLiquidacion.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(9, 16)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(45, 13)
        Me.Label4.TabIndex = 2
        Me.Label4.Text = "Período"
        '
        'txtPeriodo
        '
        Me.txtPeriodo.Location = New System.Drawing.Point(77, 13)
        Me.txtPeriodo.Mask = "0000/00"
        Me.txtPeriodo.Name = "txtPeriodo"
        Me.txtPeriodo.Size = New System.Drawing.Size(62, 20)
        Me.txtPeriodo.TabIndex = 0
        '
        'TabControl1
        '
        Me.TabControl1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Location = New System.Drawing.Point(10, 239)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(969, 254)
        Me.TabControl1.TabIndex = 2
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.dgTrab)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(961, 228)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Incluídos"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'dgTrab
        '
        Me.dgTrab.AllowUserToAddRows = False
        Me.dgTrab.AllowUserToDeleteRows = False
        Me.dgTrab.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgTrab.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgTrab.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dgcIncluidos_renglon, Me.dgcIncluidos_legajo, Me.dgcIncluidos_nombre, Me.dgcIncluidos_sexo, Me.dgcIncluidos_numero_documento, Me.dgcIncluidos_codigo_categoria, Me.dgcIncluidos_dejos_regjub, Me.dgcIncluidos_dejos_numero_lugar_pago, Me.dgcIncluidos_dejos_codigo_funcion, Me.dgcIncluidos_adherentes_os, Me.dgcIncluidos_adherentes_sf, Me.dgcIncluidos_remunerativo, Me.dgcIncluidos_sac, Me.dgcIncluidos_noremunerativo, Me.dgcIncluidos_apos, Me.dgcIncluidos_apju, Me.dgcIncluidos_apsf, Me.dgcIncluidos_apadhos, Me.dgcIncluidos_aporte_adhsf, Me.dgcIncluidos_apot, Me.dgcIncluidos_contju, Me.dgcIncluidos_contos})
        Me.dgTrab.Location = New System.Drawing.Point(8, 7)
        Me.dgTrab.Name = "dgTrab"
        Me.dgTrab.ReadOnly = True
        Me.dgTrab.Size = New System.Drawing.Size(950, 215)
        Me.dgTrab.TabIndex = 0
        '
        'dgcIncluidos_renglon
        '
        Me.dgcIncluidos_renglon.DataPropertyName = "RENGLON"
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.dgcIncluidos_renglon.DefaultCellStyle = DataGridViewCellStyle1
        Me.dgcIncluidos_renglon.Frozen = True
        Me.dgcIncluidos_renglon.HeaderText = "RENGLON"
        Me.dgcIncluidos_renglon.Name = "dgcIncluidos_renglon"
        Me.dgcIncluidos_renglon.ReadOnly = True
        Me.dgcIncluidos_renglon.Width = 80
        '
        'dgcIncluidos_legajo
        '
        Me.dgcIncluidos_legajo.DataPropertyName = "LEGAJO"
        Me.dgcIncluidos_legajo.Frozen = True
        Me.dgcIncluidos_legajo.HeaderText = "LEGAJO"
        Me.dgcIncluidos_legajo.Name = "dgcIncluidos_legajo"
        Me.dgcIncluidos_legajo.ReadOnly = True
        '
        'dgcIncluidos_nombre
        '
        Me.dgcIncluidos_nombre.DataPropertyName = "NOMBRE"
        Me.dgcIncluidos_nombre.Frozen = True
        Me.dgcIncluidos_nombre.HeaderText = "NOMBRE"
        Me.dgcIncluidos_nombre.Name = "dgcIncluidos_nombre"
        Me.dgcIncluidos_nombre.ReadOnly = True
        Me.dgcIncluidos_nombre.Width = 200
        '
        'dgcIncluidos_sexo
        '
        Me.dgcIncluidos_sexo.DataPropertyName = "SEXO"
        Me.dgcIncluidos_sexo.HeaderText = "SEXO"
        Me.dgcIncluidos_sexo.Name = "dgcIncluidos_sexo"
        Me.dgcIncluidos_sexo.ReadOnly = True
        '
        'dgcIncluidos_numero_documento
        '
        Me.dgcIncluidos_numero_documento.DataPropertyName = "NUMERO_DOCUMENTO"
        Me.dgcIncluidos_numero_documento.HeaderText = "Nº DOCUMENTO"
        Me.dgcIncluidos_numero_documento.Name = "dgcIncluidos_numero_documento"
        Me.dgcIncluidos_numero_documento.ReadOnly = True
        Me.dgcIncluidos_numero_documento.Width = 130
        '
        'dgcIncluidos_codigo_categoria
        '
        Me.dgcIncluidos_codigo_categoria.DataPropertyName = "CODIGO_CATEGORIA"
        Me.dgcIncluidos_codigo_categoria.HeaderText = "C. CATEGORIA"
        Me.dgcIncluidos_codigo_categoria.Name = "dgcIncluidos_codigo_categoria"
        Me.dgcIncluidos_codigo_categoria.ReadOnly = True
        Me.dgcIncluidos_codigo_categoria.Width = 110
        '
        'dgcIncluidos_dejos_regjub
        '
        Me.dgcIncluidos_dejos_regjub.DataPropertyName = "DEJOS_REGJUB"
        Me.dgcIncluidos_dejos_regjub.HeaderText = "REGIMEN"
        Me.dgcIncluidos_dejos_regjub.Name = "dgcIncluidos_dejos_regjub"
        Me.dgcIncluidos_dejos_regjub.ReadOnly = True
        '
        'dgcIncluidos_dejos_numero_lugar_pago
        '
        Me.dgcIncluidos_dejos_numero_lugar_pago.DataPropertyName = "DEJOS_NUMERO_LUGAR_PAGO"
        Me.dgcIncluidos_dejos_numero_lugar_pago.HeaderText = "Nº LUGAR P."
        Me.dgcIncluidos_dejos_numero_lugar_pago.Name = "dgcIncluidos_dejos_numero_lugar_pago"
        Me.dgcIncluidos_dejos_numero_lugar_pago.ReadOnly = True
        Me.dgcIncluidos_dejos_numero_lugar_pago.Width = 110
        '
        'dgcIncluidos_dejos_codigo_funcion
        '
        Me.dgcIncluidos_dejos_codigo_funcion.DataPropertyName = "DEJOS_CODIGO_FUNCION"
        Me.dgcIncluidos_dejos_codigo_funcion.HeaderText = "C. FUNCION"
        Me.dgcIncluidos_dejos_codigo_funcion.Name = "dgcIncluidos_dejos_codigo_funcion"
        Me.dgcIncluidos_dejos_codigo_funcion.ReadOnly = True
        '
        'dgcIncluidos_adherentes_os
        '
        Me.dgcIncluidos_adherentes_os.DataPropertyName = "ADHERENTES_OS"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.dgcIncluidos_adherentes_os.DefaultCellStyle = DataGridViewCellStyle3
        Me.dgcIncluidos_adherentes_os.HeaderText = "ADH. OS"
        Me.dgcIncluidos_adherentes_os.Name = "dgcIncluidos_adherentes_os"
        Me.dgcIncluidos_adherentes_os.ReadOnly = True
        '
        'dgcIncluidos_adherentes_sf
        '
        Me.dgcIncluidos_adherentes_sf.DataPropertyName = "ADHERENTES_SF"
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.dgcIncluidos_adherentes_sf.DefaultCellStyle = DataGridViewCellStyle5
        Me.dgcIncluidos_adherentes_sf.HeaderText = "ADH. SF."
        Me.dgcIncluidos_adherentes_sf.Name = "dgcIncluidos_adherentes_sf"
        Me.dgcIncluidos_adherentes_sf.ReadOnly = True
        '
        'dgcIncluidos_remunerativo
        '
        Me.dgcIncluidos_remunerativo.DataPropertyName = "REMUNERATIVO"
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle6.Format = "#,###,##0.00"
        Me.dgcIncluidos_remunerativo.DefaultCellStyle = DataGridViewCellStyle6
        Me.dgcIncluidos_remunerativo.HeaderText = "REMUNERATIVO"
        Me.dgcIncluidos_remunerativo.Name = "dgcIncluidos_remunerativo"
        Me.dgcIncluidos_remunerativo.ReadOnly = True
        Me.dgcIncluidos_remunerativo.Width = 120
        '
        'dgcIncluidos_sac
        '
        Me.dgcIncluidos_sac.DataPropertyName = "SAC"
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle7.Format = "#,###,##0.00"
        Me.dgcIncluidos_sac.DefaultCellStyle = DataGridViewCellStyle7
        Me.dgcIncluidos_sac.HeaderText = "SAC"
        Me.dgcIncluidos_sac.Name = "dgcIncluidos_sac"
        Me.dgcIncluidos_sac.ReadOnly = True
        '
        'dgcIncluidos_noremunerativo
        '
        Me.dgcIncluidos_noremunerativo.DataPropertyName = "NOREMUNERATIVO"
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle8.Format = "#,###,##0.00"
        Me.dgcIncluidos_noremunerativo.DefaultCellStyle = DataGridViewCellStyle8
        Me.dgcIncluidos_noremunerativo.HeaderText = "NO REMUNERAT."
        Me.dgcIncluidos_noremunerativo.Name = "dgcIncluidos_noremunerativo"
        Me.dgcIncluidos_noremunerativo.ReadOnly = True
        Me.dgcIncluidos_noremunerativo.Width = 130
        '
        'dgcIncluidos_apos
        '
        Me.dgcIncluidos_apos.DataPropertyName = "APOS"
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle9.Format = "#,###,##0.00"
        Me.dgcIncluidos_apos.DefaultCellStyle = DataGridViewCellStyle9
        Me.dgcIncluidos_apos.HeaderText = "AP. OS."
        Me.dgcIncluidos_apos.Name = "dgcIncluidos_apos"
        Me.dgcIncluidos_apos.ReadOnly = True
        '
        'dgcIncluidos_apju
        '
        Me.dgcIncluidos_apju.DataPropertyName = "APJU"
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle10.Format = "#,###,##0.00"
        Me.dgcIncluidos_apju.DefaultCellStyle = DataGridViewCellStyle10
        Me.dgcIncluidos_apju.HeaderText = "AP. JU."
        Me.dgcIncluidos_apju.Name = "dgcIncluidos_apju"
        Me.dgcIncluidos_apju.ReadOnly = True
        '
        'dgcIncluidos_apsf
        '
        Me.dgcIncluidos_apsf.DataPropertyName = "APSF"
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle11.Format = "#,###,##0.00"
        Me.dgcIncluidos_apsf.DefaultCellStyle = DataGridViewCellStyle11
        Me.dgcIncluidos_apsf.HeaderText = "AP. SF."
        Me.dgcIncluidos_apsf.Name = "dgcIncluidos_apsf"
        Me.dgcIncluidos_apsf.ReadOnly = True
        '
        'dgcIncluidos_apadhos
        '
        Me.dgcIncluidos_apadhos.DataPropertyName = "APADHOS"
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle12.Format = "#,###,##0.00"
        Me.dgcIncluidos_apadhos.DefaultCellStyle = DataGridViewCellStyle12
        Me.dgcIncluidos_apadhos.HeaderText = "AP.AHD.OS."
        Me.dgcIncluidos_apadhos.Name = "dgcIncluidos_apadhos"
        Me.dgcIncluidos_apadhos.ReadOnly = True
        Me.dgcIncluidos_apadhos.Width = 120
        '
        'dgcIncluidos_aporte_adhsf
        '
        Me.dgcIncluidos_aporte_adhsf.DataPropertyName = "APADHSF"
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle13.Format = "#,###,##0.00"
        Me.dgcIncluidos_aporte_adhsf.DefaultCellStyle = DataGridViewCellStyle13
        Me.dgcIncluidos_aporte_adhsf.HeaderText = "AP.ADH.SF."
        Me.dgcIncluidos_aporte_adhsf.Name = "dgcIncluidos_aporte_adhsf"
        Me.dgcIncluidos_aporte_adhsf.ReadOnly = True
        Me.dgcIncluidos_aporte_adhsf.Width = 120
        '
        'dgcIncluidos_apot
        '
        Me.dgcIncluidos_apot.DataPropertyName = "APOT"
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle2.Format = "#,###,##0.00"
        Me.dgcIncluidos_apot.DefaultCellStyle = DataGridViewCellStyle2
        Me.dgcIncluidos_apot.HeaderText = "OTROS AP."
        Me.dgcIncluidos_apot.Name = "dgcIncluidos_apot"
        Me.dgcIncluidos_apot.ReadOnly = True
        Me.dgcIncluidos_apot.Width = 120
        '
        'dgcIncluidos_contju
        '
        Me.dgcIncluidos_contju.DataPropertyName = "CONTJU"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle4.Format = "#,###,##0.00"
        Me.dgcIncluidos_contju.DefaultCellStyle = DataGridViewCellStyle4
        Me.dgcIncluidos_contju.HeaderText = "CONT. JU."
        Me.dgcIncluidos_contju.Name = "dgcIncluidos_contju"
        Me.dgcIncluidos_contju.ReadOnly = True
        '
        'dgcIncluidos_contos
        '
        Me.dgcIncluidos_contos.DataPropertyName = "CONTOS"
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle14.Format = "#,###,##0.00"
        Me.dgcIncluidos_contos.DefaultCellStyle = DataGridViewCellStyle14
        Me.dgcIncluidos_contos.HeaderText = "CONT. OS."
        Me.dgcIncluidos_contos.Name = "dgcIncluidos_contos"
        Me.dgcIncluidos_contos.ReadOnly = True
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.dgErrores)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(961, 228)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Errores"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'dgErrores
        '
        Me.dgErrores.AllowUserToAddRows = False
        Me.dgErrores.AllowUserToDeleteRows = False
        Me.dgErrores.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgErrores.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgErrores.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dgcErrores_legajo, Me.dgcErrores_nombre, Me.dgcErrores_mensaje})
        Me.dgErrores.Location = New System.Drawing.Point(5, 6)
        Me.dgErrores.Name = "dgErrores"
        Me.dgErrores.ReadOnly = True
        Me.dgErrores.Size = New System.Drawing.Size(950, 258)
        Me.dgErrores.TabIndex = 1
        '
        'dgcErrores_legajo
        '
        Me.dgcErrores_legajo.DataPropertyName = "LEGAJO"
        Me.dgcErrores_legajo.HeaderText = "LEGAJO"
        Me.dgcErrores_legajo.Name = "dgcErrores_legajo"
        Me.dgcErrores_legajo.ReadOnly = True
        '
        'dgcErrores_nombre
        '
        Me.dgcErrores_nombre.DataPropertyName = "NOMBRE"
        Me.dgcErrores_nombre.HeaderText = "NOMBRE"
        Me.dgcErrores_nombre.Name = "dgcErrores_nombre"
        Me.dgcErrores_nombre.ReadOnly = True
        Me.dgcErrores_nombre.Width = 200
        '
        'dgcErrores_mensaje
        '
        Me.dgcErrores_mensaje.DataPropertyName = "ERROR"
        Me.dgcErrores_mensaje.HeaderText = "ERROR"
        Me.dgcErrores_mensaje.Name = "dgcErrores_mensaje"
        Me.dgcErrores_mensaje.ReadOnly = True
        Me.dgcErrores_mensaje.Width = 1200
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1, Me.ProcesoToolStripStatusLabel, Me.ProgressToolStripProgressBar})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 540)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(984, 22)
        Me.StatusStrip1.TabIndex = 17
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(73, 17)
        Me.ToolStripStatusLabel1.Text = "ESC --> Salir"
        '
        'ProcesoToolStripStatusLabel
        '
        Me.ProcesoToolStripStatusLabel.AutoSize = False
        Me.ProcesoToolStripStatusLabel.BorderSides = CType((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.ProcesoToolStripStatusLabel.Name = "ProcesoToolStripStatusLabel"
        Me.ProcesoToolStripStatusLabel.Size = New System.Drawing.Size(200, 17)
        Me.ProcesoToolStripStatusLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ProgressToolStripProgressBar
        '
        Me.ProgressToolStripProgressBar.Name = "ProgressToolStripProgressBar"
        Me.ProgressToolStripProgressBar.Size = New System.Drawing.Size(200, 16)
        '
        'ToolStrip1
        '
        Me.ToolStrip1.GripMargin = New System.Windows.Forms.Padding(0)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ExportarExcelToolStripButton, Me.ToolStripSeparator1, Me.DejosToolStripButton, Me.ToolStripSeparator3, Me.SalirToolStripButton})
        Me.ToolStrip1.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.Flow
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        Me.ToolStrip1.Size = New System.Drawing.Size(984, 23)
        Me.ToolStrip1.TabIndex = 74
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'ExportarExcelToolStripButton
        '
        Me.ExportarExcelToolStripButton.Image = CType(resources.GetObject("ExportarExcelToolStripButton.Image"), System.Drawing.Image)
        Me.ExportarExcelToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ExportarExcelToolStripButton.Name = "ExportarExcelToolStripButton"
        Me.ExportarExcelToolStripButton.Size = New System.Drawing.Size(101, 20)
        Me.ExportarExcelToolStripButton.Text = "&Exportar Excel"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 23)
        '
        'DejosToolStripButton
        '
        Me.DejosToolStripButton.Image = CType(resources.GetObject("DejosToolStripButton.Image"), System.Drawing.Image)
        Me.DejosToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.DejosToolStripButton.Name = "DejosToolStripButton"
        Me.DejosToolStripButton.Size = New System.Drawing.Size(56, 20)
        Me.DejosToolStripButton.Text = "Dejos"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 23)
        '
        'SalirToolStripButton
        '
        Me.SalirToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.SalirToolStripButton.Image = CType(resources.GetObject("SalirToolStripButton.Image"), System.Drawing.Image)
        Me.SalirToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.SalirToolStripButton.Name = "SalirToolStripButton"
        Me.SalirToolStripButton.Size = New System.Drawing.Size(33, 19)
        Me.SalirToolStripButton.Text = "&Salir"
        '
        'lv
        '
        Me.lv.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lv.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.lvc, Me.lvcLiquidacion, Me.lvcDescripcion, Me.lvcGrupo, Me.lvcGenerado, Me.lvcRecibos, Me.lvcRemunerativo, Me.lvcSac, Me.lvcNoremunerativo, Me.lvcTotalDevengado, Me.lvcAporte_ju, Me.lvcAporte_os, Me.lvcAporte_sf, Me.lvcContri_ju, Me.lvcContri_os, Me.lvAporte_adhos, Me.lvcAporte_adhsf, Me.lvcAporte_ot})
        Me.lv.FullRowSelect = True
        Me.lv.GridLines = True
        Me.lv.HideSelection = False
        Me.lv.Location = New System.Drawing.Point(10, 71)
        Me.lv.MultiSelect = False
        Me.lv.Name = "lv"
        Me.lv.Size = New System.Drawing.Size(965, 119)
        Me.lv.SmallImageList = Me.ImageList1
        Me.lv.TabIndex = 75
        Me.lv.UseCompatibleStateImageBehavior = False
        Me.lv.View = System.Windows.Forms.View.Details
        '
        'lvc
        '
        Me.lvc.Text = ""
        Me.lvc.Width = 25
        '
        'lvcLiquidacion
        '
        Me.lvcLiquidacion.Text = "Nº LIQ."
        Me.lvcLiquidacion.Width = 50
        '
        'lvcDescripcion
        '
        Me.lvcDescripcion.Text = "DESCRIPCION"
        Me.lvcDescripcion.Width = 150
        '
        'lvcGrupo
        '
        Me.lvcGrupo.Text = "GRUPO"
        Me.lvcGrupo.Width = 150
        '
        'lvcGenerado
        '
        Me.lvcGenerado.Text = "GENERADO"
        Me.lvcGenerado.Width = 80
        '
        'lvcRecibos
        '
        Me.lvcRecibos.Text = "RECIBOS"
        Me.lvcRecibos.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lvcRemunerativo
        '
        Me.lvcRemunerativo.Text = "REMUNERAT."
        Me.lvcRemunerativo.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.lvcRemunerativo.Width = 90
        '
        'lvcSac
        '
        Me.lvcSac.Text = "SAC"
        Me.lvcSac.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.lvcSac.Width = 90
        '
        'lvcNoremunerativo
        '
        Me.lvcNoremunerativo.Text = "NO REMUNERAT."
        Me.lvcNoremunerativo.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.lvcNoremunerativo.Width = 110
        '
        'lvcTotalDevengado
        '
        Me.lvcTotalDevengado.Text = "TOTAL IPS"
        Me.lvcTotalDevengado.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.lvcTotalDevengado.Width = 100
        '
        'lvcAporte_ju
        '
        Me.lvcAporte_ju.Text = "AP. JUB."
        Me.lvcAporte_ju.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.lvcAporte_ju.Width = 90
        '
        'lvcAporte_os
        '
        Me.lvcAporte_os.Text = "AP. O.S."
        Me.lvcAporte_os.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.lvcAporte_os.Width = 90
        '
        'lvcAporte_sf
        '
        Me.lvcAporte_sf.Text = "AP. SF."
        Me.lvcAporte_sf.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.lvcAporte_sf.Width = 90
        '
        'lvcContri_ju
        '
        Me.lvcContri_ju.Text = "CONT. JU."
        Me.lvcContri_ju.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.lvcContri_ju.Width = 90
        '
        'lvcContri_os
        '
        Me.lvcContri_os.Text = "CONT. OS"
        Me.lvcContri_os.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.lvcContri_os.Width = 90
        '
        'lvAporte_adhos
        '
        Me.lvAporte_adhos.Text = "AP.ADH.OS"
        Me.lvAporte_adhos.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.lvAporte_adhos.Width = 90
        '
        'lvcAporte_adhsf
        '
        Me.lvcAporte_adhsf.Text = "AP. ADH.SF."
        Me.lvcAporte_adhsf.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.lvcAporte_adhsf.Width = 90
        '
        'lvcAporte_ot
        '
        Me.lvcAporte_ot.Text = "OTROS AP."
        Me.lvcAporte_ot.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.lvcAporte_ot.Width = 90
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel1.BackColor = System.Drawing.Color.White
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel1.Controls.Add(Me.txtTotal_ddjj)
        Me.Panel1.Controls.Add(Me.txtTotal_apadhos)
        Me.Panel1.Controls.Add(Me.txtTotal_otap)
        Me.Panel1.Controls.Add(Me.txtTotal_apadhsf)
        Me.Panel1.Controls.Add(Me.txtTotal_contju)
        Me.Panel1.Controls.Add(Me.txtTotal_contos)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.txtTotal_apsf)
        Me.Panel1.Controls.Add(Me.txtTotal_recibos)
        Me.Panel1.Controls.Add(Me.txtTotal_apos)
        Me.Panel1.Controls.Add(Me.txtTotal_remunerativo)
        Me.Panel1.Controls.Add(Me.txtTotal_apju)
        Me.Panel1.Controls.Add(Me.txtTotal_sac)
        Me.Panel1.Controls.Add(Me.txtTotal_noremunerativo)
        Me.Panel1.ForeColor = System.Drawing.Color.Navy
        Me.Panel1.Location = New System.Drawing.Point(10, 196)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(962, 26)
        Me.Panel1.TabIndex = 82
        '
        'txtTotal_ddjj
        '
        Me.txtTotal_ddjj.BackColor = System.Drawing.SystemColors.MenuHighlight
        Me.txtTotal_ddjj.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtTotal_ddjj.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotal_ddjj.ForeColor = System.Drawing.Color.White
        Me.txtTotal_ddjj.Location = New System.Drawing.Point(1527, 0)
        Me.txtTotal_ddjj.Name = "txtTotal_ddjj"
        Me.txtTotal_ddjj.Size = New System.Drawing.Size(90, 24)
        Me.txtTotal_ddjj.TabIndex = 84
        Me.txtTotal_ddjj.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtTotal_apadhos
        '
        Me.txtTotal_apadhos.BackColor = System.Drawing.SystemColors.MenuHighlight
        Me.txtTotal_apadhos.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtTotal_apadhos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotal_apadhos.ForeColor = System.Drawing.Color.White
        Me.txtTotal_apadhos.Location = New System.Drawing.Point(1255, 0)
        Me.txtTotal_apadhos.Name = "txtTotal_apadhos"
        Me.txtTotal_apadhos.Size = New System.Drawing.Size(90, 24)
        Me.txtTotal_apadhos.TabIndex = 83
        Me.txtTotal_apadhos.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtTotal_otap
        '
        Me.txtTotal_otap.BackColor = System.Drawing.SystemColors.MenuHighlight
        Me.txtTotal_otap.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtTotal_otap.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotal_otap.ForeColor = System.Drawing.Color.White
        Me.txtTotal_otap.Location = New System.Drawing.Point(1436, 0)
        Me.txtTotal_otap.Name = "txtTotal_otap"
        Me.txtTotal_otap.Size = New System.Drawing.Size(90, 24)
        Me.txtTotal_otap.TabIndex = 82
        Me.txtTotal_otap.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtTotal_apadhsf
        '
        Me.txtTotal_apadhsf.BackColor = System.Drawing.SystemColors.MenuHighlight
        Me.txtTotal_apadhsf.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtTotal_apadhsf.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotal_apadhsf.ForeColor = System.Drawing.Color.White
        Me.txtTotal_apadhsf.Location = New System.Drawing.Point(1346, 0)
        Me.txtTotal_apadhsf.Name = "txtTotal_apadhsf"
        Me.txtTotal_apadhsf.Size = New System.Drawing.Size(90, 24)
        Me.txtTotal_apadhsf.TabIndex = 81
        Me.txtTotal_apadhsf.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtTotal_contju
        '
        Me.txtTotal_contju.BackColor = System.Drawing.SystemColors.MenuHighlight
        Me.txtTotal_contju.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtTotal_contju.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotal_contju.ForeColor = System.Drawing.Color.White
        Me.txtTotal_contju.Location = New System.Drawing.Point(1075, 0)
        Me.txtTotal_contju.Name = "txtTotal_contju"
        Me.txtTotal_contju.Size = New System.Drawing.Size(90, 24)
        Me.txtTotal_contju.TabIndex = 80
        Me.txtTotal_contju.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtTotal_contos
        '
        Me.txtTotal_contos.BackColor = System.Drawing.SystemColors.MenuHighlight
        Me.txtTotal_contos.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtTotal_contos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotal_contos.ForeColor = System.Drawing.Color.White
        Me.txtTotal_contos.Location = New System.Drawing.Point(1165, 0)
        Me.txtTotal_contos.Name = "txtTotal_contos"
        Me.txtTotal_contos.Size = New System.Drawing.Size(90, 24)
        Me.txtTotal_contos.TabIndex = 79
        Me.txtTotal_contos.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label1
        '
        Me.Label1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Navy
        Me.Label1.Location = New System.Drawing.Point(3, 4)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(92, 13)
        Me.Label1.TabIndex = 71
        Me.Label1.Text = "TOTAL DEL MES"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtTotal_apsf
        '
        Me.txtTotal_apsf.BackColor = System.Drawing.SystemColors.MenuHighlight
        Me.txtTotal_apsf.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtTotal_apsf.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotal_apsf.ForeColor = System.Drawing.Color.White
        Me.txtTotal_apsf.Location = New System.Drawing.Point(985, 0)
        Me.txtTotal_apsf.Name = "txtTotal_apsf"
        Me.txtTotal_apsf.Size = New System.Drawing.Size(90, 24)
        Me.txtTotal_apsf.TabIndex = 78
        Me.txtTotal_apsf.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtTotal_recibos
        '
        Me.txtTotal_recibos.BackColor = System.Drawing.SystemColors.MenuHighlight
        Me.txtTotal_recibos.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtTotal_recibos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotal_recibos.ForeColor = System.Drawing.Color.White
        Me.txtTotal_recibos.Location = New System.Drawing.Point(454, 0)
        Me.txtTotal_recibos.Name = "txtTotal_recibos"
        Me.txtTotal_recibos.Size = New System.Drawing.Size(60, 24)
        Me.txtTotal_recibos.TabIndex = 72
        Me.txtTotal_recibos.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtTotal_apos
        '
        Me.txtTotal_apos.BackColor = System.Drawing.SystemColors.MenuHighlight
        Me.txtTotal_apos.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtTotal_apos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotal_apos.ForeColor = System.Drawing.Color.White
        Me.txtTotal_apos.Location = New System.Drawing.Point(895, 0)
        Me.txtTotal_apos.Name = "txtTotal_apos"
        Me.txtTotal_apos.Size = New System.Drawing.Size(90, 24)
        Me.txtTotal_apos.TabIndex = 77
        Me.txtTotal_apos.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtTotal_remunerativo
        '
        Me.txtTotal_remunerativo.BackColor = System.Drawing.SystemColors.MenuHighlight
        Me.txtTotal_remunerativo.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtTotal_remunerativo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotal_remunerativo.ForeColor = System.Drawing.Color.White
        Me.txtTotal_remunerativo.Location = New System.Drawing.Point(515, 0)
        Me.txtTotal_remunerativo.Name = "txtTotal_remunerativo"
        Me.txtTotal_remunerativo.Size = New System.Drawing.Size(90, 24)
        Me.txtTotal_remunerativo.TabIndex = 73
        Me.txtTotal_remunerativo.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtTotal_apju
        '
        Me.txtTotal_apju.BackColor = System.Drawing.SystemColors.MenuHighlight
        Me.txtTotal_apju.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtTotal_apju.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotal_apju.ForeColor = System.Drawing.Color.White
        Me.txtTotal_apju.Location = New System.Drawing.Point(805, 0)
        Me.txtTotal_apju.Name = "txtTotal_apju"
        Me.txtTotal_apju.Size = New System.Drawing.Size(90, 24)
        Me.txtTotal_apju.TabIndex = 76
        Me.txtTotal_apju.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtTotal_sac
        '
        Me.txtTotal_sac.BackColor = System.Drawing.SystemColors.MenuHighlight
        Me.txtTotal_sac.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtTotal_sac.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotal_sac.ForeColor = System.Drawing.Color.White
        Me.txtTotal_sac.Location = New System.Drawing.Point(605, 0)
        Me.txtTotal_sac.Name = "txtTotal_sac"
        Me.txtTotal_sac.Size = New System.Drawing.Size(90, 24)
        Me.txtTotal_sac.TabIndex = 74
        Me.txtTotal_sac.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtTotal_noremunerativo
        '
        Me.txtTotal_noremunerativo.BackColor = System.Drawing.SystemColors.MenuHighlight
        Me.txtTotal_noremunerativo.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtTotal_noremunerativo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotal_noremunerativo.ForeColor = System.Drawing.Color.White
        Me.txtTotal_noremunerativo.Location = New System.Drawing.Point(695, 0)
        Me.txtTotal_noremunerativo.Name = "txtTotal_noremunerativo"
        Me.txtTotal_noremunerativo.Size = New System.Drawing.Size(110, 24)
        Me.txtTotal_noremunerativo.TabIndex = 75
        Me.txtTotal_noremunerativo.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.chkControl)
        Me.GroupBox1.Location = New System.Drawing.Point(724, 26)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(251, 39)
        Me.GroupBox1.TabIndex = 83
        Me.GroupBox1.TabStop = False
        '
        'chkControl
        '
        Me.chkControl.AutoSize = True
        Me.chkControl.Checked = True
        Me.chkControl.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkControl.Location = New System.Drawing.Point(18, 16)
        Me.chkControl.Name = "chkControl"
        Me.chkControl.Size = New System.Drawing.Size(161, 17)
        Me.chkControl.TabIndex = 0
        Me.chkControl.Text = "Controlar integridad de datos"
        Me.ToolTip1.SetToolTip(Me.chkControl, "Recalcula los porcentajes y hace la comparación con lo que se liquidó para detect" &
        "rar inconsistencias.")
        Me.chkControl.UseVisualStyleBackColor = True
        '
        'ToolTip1
        '
        Me.ToolTip1.IsBalloon = True
        '
        'frmListadosDeclaracionesJuradasDEJOS_Mejorado
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmdSalir
        Me.ClientSize = New System.Drawing.Size(984, 562)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.lv)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.pnlGenerar)
        Me.Controls.Add(Me.pnlCancelar)
        Me.Name = "frmListadosDeclaracionesJuradasDEJOS_Mejorado"
        Me.Text = "Exportar a DEJOS"
        Me.pnlGenerar.ResumeLayout(False)
        Me.pnlCancelar.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        CType(Me.dgTrab, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage2.ResumeLayout(False)
        CType(Me.dgErrores, System.ComponentModel.ISupportInitialize).EndInit()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
