<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmListadosMovimientosLegajosLiquidacionesLegajo_pantalla
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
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

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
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
        Dim DataGridViewCellStyle23 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle24 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle25 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle26 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle27 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle28 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle29 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.dg = New System.Windows.Forms.DataGridView()
        Me.dgcPeriodo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcLiquidacion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcDescripcion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcIngreso = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcEgreso = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcSiguacion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcDescripcion_categoria = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcDescripcion_area = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcNeto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcCompromiso = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcSuma_remunerativo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcSuma_sac = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcSuma_noremunerativo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcSuma_asignacionfamiliar = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcSuma_retencion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcSuma_contribucion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcSuma_provisionsac = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.dgRecibo = New System.Windows.Forms.DataGridView()
        Me.txtTotal_compromiso = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txtTotal_provisionsac = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.txtTotal_contribucion = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.txtTotal_retencion = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txtTotal_asignacionfamiliar = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtTotal_noremunerativo = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtTotal_sac = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtTotal_remunerativo = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtTotal_neto = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.cmdSalir = New System.Windows.Forms.Button()
        Me.dgcOrden = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcCodigo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcCantidad_impresa = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcPrecio_impreso = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcRemunerativos = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcSac = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcNoremunerativos = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcAsignacionesFamiliares = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcRetenciones = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcContribuciones = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcProvision_sac = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcOtro = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcImporte = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcPorcentaje = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcPrecio2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcCantidad2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        CType(Me.dg, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgRecibo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.StatusStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'dg
        '
        Me.dg.AllowUserToAddRows = False
        Me.dg.AllowUserToDeleteRows = False
        Me.dg.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dg.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dg.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dgcPeriodo, Me.dgcLiquidacion, Me.dgcDescripcion, Me.dgcIngreso, Me.dgcEgreso, Me.dgcSiguacion, Me.dgcDescripcion_categoria, Me.dgcDescripcion_area, Me.dgcNeto, Me.dgcCompromiso, Me.dgcSuma_remunerativo, Me.dgcSuma_sac, Me.dgcSuma_noremunerativo, Me.dgcSuma_asignacionfamiliar, Me.dgcSuma_retencion, Me.dgcSuma_contribucion, Me.dgcSuma_provisionsac})
        Me.dg.Location = New System.Drawing.Point(12, 12)
        Me.dg.Name = "dg"
        Me.dg.ReadOnly = True
        Me.dg.Size = New System.Drawing.Size(962, 174)
        Me.dg.TabIndex = 73
        '
        'dgcPeriodo
        '
        Me.dgcPeriodo.DataPropertyName = "PERIODO"
        Me.dgcPeriodo.HeaderText = "PERIODO"
        Me.dgcPeriodo.Name = "dgcPeriodo"
        Me.dgcPeriodo.ReadOnly = True
        Me.dgcPeriodo.Width = 80
        '
        'dgcLiquidacion
        '
        Me.dgcLiquidacion.DataPropertyName = "LIQUIDACION"
        Me.dgcLiquidacion.HeaderText = "Nº LIQ."
        Me.dgcLiquidacion.Name = "dgcLiquidacion"
        Me.dgcLiquidacion.ReadOnly = True
        Me.dgcLiquidacion.Width = 80
        '
        'dgcDescripcion
        '
        Me.dgcDescripcion.DataPropertyName = "DESCRIPCION_LIQUIDACION"
        Me.dgcDescripcion.HeaderText = "DESC. LIQUIDACION"
        Me.dgcDescripcion.Name = "dgcDescripcion"
        Me.dgcDescripcion.ReadOnly = True
        Me.dgcDescripcion.Width = 150
        '
        'dgcIngreso
        '
        Me.dgcIngreso.DataPropertyName = "INGRESO"
        DataGridViewCellStyle1.Format = "d"
        DataGridViewCellStyle1.NullValue = Nothing
        Me.dgcIngreso.DefaultCellStyle = DataGridViewCellStyle1
        Me.dgcIngreso.HeaderText = "INGRESO"
        Me.dgcIngreso.Name = "dgcIngreso"
        Me.dgcIngreso.ReadOnly = True
        '
        'dgcEgreso
        '
        Me.dgcEgreso.DataPropertyName = "EGRESO"
        DataGridViewCellStyle2.Format = "d"
        DataGridViewCellStyle2.NullValue = Nothing
        Me.dgcEgreso.DefaultCellStyle = DataGridViewCellStyle2
        Me.dgcEgreso.HeaderText = "EGRESO"
        Me.dgcEgreso.Name = "dgcEgreso"
        Me.dgcEgreso.ReadOnly = True
        '
        'dgcSiguacion
        '
        Me.dgcSiguacion.DataPropertyName = "DESCRIPCION_SITUACION"
        Me.dgcSiguacion.HeaderText = "SITUACION"
        Me.dgcSiguacion.Name = "dgcSiguacion"
        Me.dgcSiguacion.ReadOnly = True
        '
        'dgcDescripcion_categoria
        '
        Me.dgcDescripcion_categoria.DataPropertyName = "DESCRIPCION_CATEGORIA"
        Me.dgcDescripcion_categoria.HeaderText = "CATEGORIA"
        Me.dgcDescripcion_categoria.Name = "dgcDescripcion_categoria"
        Me.dgcDescripcion_categoria.ReadOnly = True
        Me.dgcDescripcion_categoria.Width = 150
        '
        'dgcDescripcion_area
        '
        Me.dgcDescripcion_area.DataPropertyName = "DESCRIPCION_AREA"
        Me.dgcDescripcion_area.HeaderText = "AREA"
        Me.dgcDescripcion_area.Name = "dgcDescripcion_area"
        Me.dgcDescripcion_area.ReadOnly = True
        Me.dgcDescripcion_area.Width = 150
        '
        'dgcNeto
        '
        Me.dgcNeto.DataPropertyName = "NETO"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle3.Format = "#,###,##0.00"
        DataGridViewCellStyle3.NullValue = Nothing
        Me.dgcNeto.DefaultCellStyle = DataGridViewCellStyle3
        Me.dgcNeto.HeaderText = "NETO"
        Me.dgcNeto.Name = "dgcNeto"
        Me.dgcNeto.ReadOnly = True
        '
        'dgcCompromiso
        '
        Me.dgcCompromiso.DataPropertyName = "COMPROMISO"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle4.Format = "#,###,##0.00"
        Me.dgcCompromiso.DefaultCellStyle = DataGridViewCellStyle4
        Me.dgcCompromiso.HeaderText = "COMPROMISO"
        Me.dgcCompromiso.Name = "dgcCompromiso"
        Me.dgcCompromiso.ReadOnly = True
        '
        'dgcSuma_remunerativo
        '
        Me.dgcSuma_remunerativo.DataPropertyName = "REMUNERATIVO"
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle5.Format = "#,###,##0.00"
        Me.dgcSuma_remunerativo.DefaultCellStyle = DataGridViewCellStyle5
        Me.dgcSuma_remunerativo.HeaderText = "REMUNERAT."
        Me.dgcSuma_remunerativo.Name = "dgcSuma_remunerativo"
        Me.dgcSuma_remunerativo.ReadOnly = True
        '
        'dgcSuma_sac
        '
        Me.dgcSuma_sac.DataPropertyName = "SAC"
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle6.Format = "#,###,##0.00"
        Me.dgcSuma_sac.DefaultCellStyle = DataGridViewCellStyle6
        Me.dgcSuma_sac.HeaderText = "SAC"
        Me.dgcSuma_sac.Name = "dgcSuma_sac"
        Me.dgcSuma_sac.ReadOnly = True
        '
        'dgcSuma_noremunerativo
        '
        Me.dgcSuma_noremunerativo.DataPropertyName = "NOREMUNERATIVO"
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle7.Format = "#,###,##0.00"
        Me.dgcSuma_noremunerativo.DefaultCellStyle = DataGridViewCellStyle7
        Me.dgcSuma_noremunerativo.HeaderText = "NO REMUNERAT."
        Me.dgcSuma_noremunerativo.Name = "dgcSuma_noremunerativo"
        Me.dgcSuma_noremunerativo.ReadOnly = True
        Me.dgcSuma_noremunerativo.Width = 130
        '
        'dgcSuma_asignacionfamiliar
        '
        Me.dgcSuma_asignacionfamiliar.DataPropertyName = "ASIGNACIONFAMILIAR"
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle8.Format = "#,###,##0.00"
        Me.dgcSuma_asignacionfamiliar.DefaultCellStyle = DataGridViewCellStyle8
        Me.dgcSuma_asignacionfamiliar.HeaderText = "ASIG. FAM."
        Me.dgcSuma_asignacionfamiliar.Name = "dgcSuma_asignacionfamiliar"
        Me.dgcSuma_asignacionfamiliar.ReadOnly = True
        '
        'dgcSuma_retencion
        '
        Me.dgcSuma_retencion.DataPropertyName = "RETENCION"
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle9.Format = "#,###,##0.00"
        Me.dgcSuma_retencion.DefaultCellStyle = DataGridViewCellStyle9
        Me.dgcSuma_retencion.HeaderText = "RETENCION"
        Me.dgcSuma_retencion.Name = "dgcSuma_retencion"
        Me.dgcSuma_retencion.ReadOnly = True
        '
        'dgcSuma_contribucion
        '
        Me.dgcSuma_contribucion.DataPropertyName = "CONTRIBUCION"
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle10.Format = "#,###,##0.00"
        Me.dgcSuma_contribucion.DefaultCellStyle = DataGridViewCellStyle10
        Me.dgcSuma_contribucion.HeaderText = "CONTRIB."
        Me.dgcSuma_contribucion.Name = "dgcSuma_contribucion"
        Me.dgcSuma_contribucion.ReadOnly = True
        '
        'dgcSuma_provisionsac
        '
        Me.dgcSuma_provisionsac.DataPropertyName = "PROVISIONSAC"
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle11.Format = "#,###,##0.00"
        Me.dgcSuma_provisionsac.DefaultCellStyle = DataGridViewCellStyle11
        Me.dgcSuma_provisionsac.HeaderText = "PROVISION SAC"
        Me.dgcSuma_provisionsac.Name = "dgcSuma_provisionsac"
        Me.dgcSuma_provisionsac.ReadOnly = True
        Me.dgcSuma_provisionsac.Width = 120
        '
        'Label5
        '
        Me.Label5.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label5.BackColor = System.Drawing.Color.White
        Me.Label5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label5.ForeColor = System.Drawing.Color.Navy
        Me.Label5.Location = New System.Drawing.Point(12, 247)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(962, 23)
        Me.Label5.TabIndex = 10058
        Me.Label5.Text = "C O N C E P T O S"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'dgRecibo
        '
        Me.dgRecibo.AllowUserToAddRows = False
        Me.dgRecibo.AllowUserToDeleteRows = False
        Me.dgRecibo.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle12.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle12.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle12.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle12.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle12.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgRecibo.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle12
        Me.dgRecibo.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgRecibo.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dgcOrden, Me.dgcCodigo, Me.DataGridViewTextBoxColumn1, Me.dgcCantidad_impresa, Me.dgcPrecio_impreso, Me.dgcRemunerativos, Me.dgcSac, Me.dgcNoremunerativos, Me.dgcAsignacionesFamiliares, Me.dgcRetenciones, Me.dgcContribuciones, Me.dgcProvision_sac, Me.dgcOtro, Me.dgcImporte, Me.dgcPorcentaje, Me.dgcPrecio2, Me.dgcCantidad2})
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle13.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle13.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle13.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle13.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle13.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgRecibo.DefaultCellStyle = DataGridViewCellStyle13
        Me.dgRecibo.Location = New System.Drawing.Point(11, 273)
        Me.dgRecibo.Name = "dgRecibo"
        Me.dgRecibo.ReadOnly = True
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle14.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle14.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle14.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle14.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle14.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgRecibo.RowHeadersDefaultCellStyle = DataGridViewCellStyle14
        Me.dgRecibo.RowHeadersWidth = 35
        Me.dgRecibo.Size = New System.Drawing.Size(961, 259)
        Me.dgRecibo.TabIndex = 10057
        '
        'txtTotal_compromiso
        '
        Me.txtTotal_compromiso.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtTotal_compromiso.BackColor = System.Drawing.SystemColors.MenuHighlight
        Me.txtTotal_compromiso.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtTotal_compromiso.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotal_compromiso.ForeColor = System.Drawing.Color.White
        Me.txtTotal_compromiso.Location = New System.Drawing.Point(867, 205)
        Me.txtTotal_compromiso.Name = "txtTotal_compromiso"
        Me.txtTotal_compromiso.Size = New System.Drawing.Size(105, 26)
        Me.txtTotal_compromiso.TabIndex = 10055
        Me.txtTotal_compromiso.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label10
        '
        Me.Label10.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label10.BackColor = System.Drawing.Color.White
        Me.Label10.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.Navy
        Me.Label10.Location = New System.Drawing.Point(867, 189)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(105, 42)
        Me.Label10.TabIndex = 10056
        Me.Label10.Text = "COMPROMISO"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtTotal_provisionsac
        '
        Me.txtTotal_provisionsac.BackColor = System.Drawing.SystemColors.MenuHighlight
        Me.txtTotal_provisionsac.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtTotal_provisionsac.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotal_provisionsac.ForeColor = System.Drawing.Color.White
        Me.txtTotal_provisionsac.Location = New System.Drawing.Point(654, 205)
        Me.txtTotal_provisionsac.Name = "txtTotal_provisionsac"
        Me.txtTotal_provisionsac.Size = New System.Drawing.Size(105, 26)
        Me.txtTotal_provisionsac.TabIndex = 10053
        Me.txtTotal_provisionsac.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label15
        '
        Me.Label15.BackColor = System.Drawing.Color.White
        Me.Label15.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.Color.Navy
        Me.Label15.Location = New System.Drawing.Point(654, 189)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(105, 42)
        Me.Label15.TabIndex = 10054
        Me.Label15.Text = "PROVISION SAC"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtTotal_contribucion
        '
        Me.txtTotal_contribucion.BackColor = System.Drawing.SystemColors.MenuHighlight
        Me.txtTotal_contribucion.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtTotal_contribucion.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotal_contribucion.ForeColor = System.Drawing.Color.White
        Me.txtTotal_contribucion.Location = New System.Drawing.Point(547, 205)
        Me.txtTotal_contribucion.Name = "txtTotal_contribucion"
        Me.txtTotal_contribucion.Size = New System.Drawing.Size(105, 26)
        Me.txtTotal_contribucion.TabIndex = 10051
        Me.txtTotal_contribucion.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label13
        '
        Me.Label13.BackColor = System.Drawing.Color.White
        Me.Label13.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.Navy
        Me.Label13.Location = New System.Drawing.Point(547, 189)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(105, 42)
        Me.Label13.TabIndex = 10052
        Me.Label13.Text = "CONTRIBUCION"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtTotal_retencion
        '
        Me.txtTotal_retencion.BackColor = System.Drawing.SystemColors.MenuHighlight
        Me.txtTotal_retencion.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtTotal_retencion.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotal_retencion.ForeColor = System.Drawing.Color.White
        Me.txtTotal_retencion.Location = New System.Drawing.Point(440, 205)
        Me.txtTotal_retencion.Name = "txtTotal_retencion"
        Me.txtTotal_retencion.Size = New System.Drawing.Size(105, 26)
        Me.txtTotal_retencion.TabIndex = 10049
        Me.txtTotal_retencion.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.Color.White
        Me.Label11.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.Navy
        Me.Label11.Location = New System.Drawing.Point(440, 189)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(105, 42)
        Me.Label11.TabIndex = 10050
        Me.Label11.Text = "RETENCION"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtTotal_asignacionfamiliar
        '
        Me.txtTotal_asignacionfamiliar.BackColor = System.Drawing.SystemColors.MenuHighlight
        Me.txtTotal_asignacionfamiliar.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtTotal_asignacionfamiliar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotal_asignacionfamiliar.ForeColor = System.Drawing.Color.White
        Me.txtTotal_asignacionfamiliar.Location = New System.Drawing.Point(333, 205)
        Me.txtTotal_asignacionfamiliar.Name = "txtTotal_asignacionfamiliar"
        Me.txtTotal_asignacionfamiliar.Size = New System.Drawing.Size(105, 26)
        Me.txtTotal_asignacionfamiliar.TabIndex = 10047
        Me.txtTotal_asignacionfamiliar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.White
        Me.Label9.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.Navy
        Me.Label9.Location = New System.Drawing.Point(333, 189)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(105, 42)
        Me.Label9.TabIndex = 10048
        Me.Label9.Text = "ASIG. FAM."
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtTotal_noremunerativo
        '
        Me.txtTotal_noremunerativo.BackColor = System.Drawing.SystemColors.MenuHighlight
        Me.txtTotal_noremunerativo.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtTotal_noremunerativo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotal_noremunerativo.ForeColor = System.Drawing.Color.White
        Me.txtTotal_noremunerativo.Location = New System.Drawing.Point(226, 205)
        Me.txtTotal_noremunerativo.Name = "txtTotal_noremunerativo"
        Me.txtTotal_noremunerativo.Size = New System.Drawing.Size(105, 26)
        Me.txtTotal_noremunerativo.TabIndex = 10045
        Me.txtTotal_noremunerativo.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.White
        Me.Label8.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.Navy
        Me.Label8.Location = New System.Drawing.Point(226, 189)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(105, 42)
        Me.Label8.TabIndex = 10046
        Me.Label8.Text = "REM. SIN AP."
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtTotal_sac
        '
        Me.txtTotal_sac.BackColor = System.Drawing.SystemColors.MenuHighlight
        Me.txtTotal_sac.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtTotal_sac.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotal_sac.ForeColor = System.Drawing.Color.White
        Me.txtTotal_sac.Location = New System.Drawing.Point(119, 205)
        Me.txtTotal_sac.Name = "txtTotal_sac"
        Me.txtTotal_sac.Size = New System.Drawing.Size(105, 26)
        Me.txtTotal_sac.TabIndex = 10043
        Me.txtTotal_sac.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.White
        Me.Label7.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.Navy
        Me.Label7.Location = New System.Drawing.Point(119, 189)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(105, 42)
        Me.Label7.TabIndex = 10044
        Me.Label7.Text = "SAC"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtTotal_remunerativo
        '
        Me.txtTotal_remunerativo.BackColor = System.Drawing.SystemColors.MenuHighlight
        Me.txtTotal_remunerativo.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtTotal_remunerativo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotal_remunerativo.ForeColor = System.Drawing.Color.White
        Me.txtTotal_remunerativo.Location = New System.Drawing.Point(12, 205)
        Me.txtTotal_remunerativo.Name = "txtTotal_remunerativo"
        Me.txtTotal_remunerativo.Size = New System.Drawing.Size(105, 26)
        Me.txtTotal_remunerativo.TabIndex = 10041
        Me.txtTotal_remunerativo.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.White
        Me.Label6.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Navy
        Me.Label6.Location = New System.Drawing.Point(12, 189)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(105, 42)
        Me.Label6.TabIndex = 10042
        Me.Label6.Text = "REM. CON AP."
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtTotal_neto
        '
        Me.txtTotal_neto.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtTotal_neto.BackColor = System.Drawing.SystemColors.MenuHighlight
        Me.txtTotal_neto.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtTotal_neto.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotal_neto.ForeColor = System.Drawing.Color.White
        Me.txtTotal_neto.Location = New System.Drawing.Point(760, 205)
        Me.txtTotal_neto.Name = "txtTotal_neto"
        Me.txtTotal_neto.Size = New System.Drawing.Size(105, 26)
        Me.txtTotal_neto.TabIndex = 10039
        Me.txtTotal_neto.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label3
        '
        Me.Label3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label3.BackColor = System.Drawing.Color.White
        Me.Label3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Navy
        Me.Label3.Location = New System.Drawing.Point(760, 189)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(105, 42)
        Me.Label3.TabIndex = 10040
        Me.Label3.Text = "NETO"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 540)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(984, 22)
        Me.StatusStrip1.TabIndex = 10059
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(68, 17)
        Me.ToolStripStatusLabel1.Text = "ESC -> Salir"
        '
        'cmdSalir
        '
        Me.cmdSalir.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdSalir.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdSalir.Location = New System.Drawing.Point(0, 700)
        Me.cmdSalir.Name = "cmdSalir"
        Me.cmdSalir.Size = New System.Drawing.Size(100, 27)
        Me.cmdSalir.TabIndex = 10060
        Me.cmdSalir.Text = "&Salir                "
        Me.cmdSalir.UseVisualStyleBackColor = True
        '
        'dgcOrden
        '
        Me.dgcOrden.DataPropertyName = "ORDEN"
        Me.dgcOrden.HeaderText = "ORDEN"
        Me.dgcOrden.Name = "dgcOrden"
        Me.dgcOrden.ReadOnly = True
        Me.dgcOrden.Visible = False
        '
        'dgcCodigo
        '
        Me.dgcCodigo.DataPropertyName = "CODIGO"
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.dgcCodigo.DefaultCellStyle = DataGridViewCellStyle15
        Me.dgcCodigo.HeaderText = "CODIGO"
        Me.dgcCodigo.Name = "dgcCodigo"
        Me.dgcCodigo.ReadOnly = True
        Me.dgcCodigo.Width = 65
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.DataPropertyName = "DESCRIPCION"
        Me.DataGridViewTextBoxColumn1.HeaderText = "DESCRIPCION"
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.ReadOnly = True
        Me.DataGridViewTextBoxColumn1.Width = 180
        '
        'dgcCantidad_impresa
        '
        Me.dgcCantidad_impresa.DataPropertyName = "CANTIDAD_IMPRESA"
        DataGridViewCellStyle16.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle16.Format = "#,###,##0.00##"
        DataGridViewCellStyle16.NullValue = Nothing
        Me.dgcCantidad_impresa.DefaultCellStyle = DataGridViewCellStyle16
        Me.dgcCantidad_impresa.HeaderText = "CANTIDAD/%"
        Me.dgcCantidad_impresa.Name = "dgcCantidad_impresa"
        Me.dgcCantidad_impresa.ReadOnly = True
        Me.dgcCantidad_impresa.Width = 80
        '
        'dgcPrecio_impreso
        '
        Me.dgcPrecio_impreso.DataPropertyName = "PRECIO_IMPRESO"
        DataGridViewCellStyle17.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle17.Format = "#,###,##0.00##"
        Me.dgcPrecio_impreso.DefaultCellStyle = DataGridViewCellStyle17
        Me.dgcPrecio_impreso.HeaderText = "PRECIO"
        Me.dgcPrecio_impreso.Name = "dgcPrecio_impreso"
        Me.dgcPrecio_impreso.ReadOnly = True
        Me.dgcPrecio_impreso.Width = 60
        '
        'dgcRemunerativos
        '
        Me.dgcRemunerativos.DataPropertyName = "REMUNERATIVO"
        DataGridViewCellStyle18.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle18.Format = "#,###,##0.00"
        Me.dgcRemunerativos.DefaultCellStyle = DataGridViewCellStyle18
        Me.dgcRemunerativos.HeaderText = "C/APORTES"
        Me.dgcRemunerativos.Name = "dgcRemunerativos"
        Me.dgcRemunerativos.ReadOnly = True
        Me.dgcRemunerativos.Width = 80
        '
        'dgcSac
        '
        Me.dgcSac.DataPropertyName = "SAC"
        DataGridViewCellStyle19.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle19.Format = "#,###,##0.00"
        Me.dgcSac.DefaultCellStyle = DataGridViewCellStyle19
        Me.dgcSac.HeaderText = "SAC"
        Me.dgcSac.Name = "dgcSac"
        Me.dgcSac.ReadOnly = True
        Me.dgcSac.Width = 80
        '
        'dgcNoremunerativos
        '
        Me.dgcNoremunerativos.DataPropertyName = "NO_REMUNERATIVO"
        DataGridViewCellStyle20.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle20.Format = "#,###,##0.00"
        Me.dgcNoremunerativos.DefaultCellStyle = DataGridViewCellStyle20
        Me.dgcNoremunerativos.HeaderText = "S/APORTES"
        Me.dgcNoremunerativos.Name = "dgcNoremunerativos"
        Me.dgcNoremunerativos.ReadOnly = True
        Me.dgcNoremunerativos.Width = 80
        '
        'dgcAsignacionesFamiliares
        '
        Me.dgcAsignacionesFamiliares.DataPropertyName = "ASIGNACION_FAMILIAR"
        DataGridViewCellStyle21.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle21.Format = "#,###,##0.00"
        DataGridViewCellStyle21.NullValue = Nothing
        Me.dgcAsignacionesFamiliares.DefaultCellStyle = DataGridViewCellStyle21
        Me.dgcAsignacionesFamiliares.HeaderText = "A/FAMILIA"
        Me.dgcAsignacionesFamiliares.Name = "dgcAsignacionesFamiliares"
        Me.dgcAsignacionesFamiliares.ReadOnly = True
        Me.dgcAsignacionesFamiliares.Width = 90
        '
        'dgcRetenciones
        '
        Me.dgcRetenciones.DataPropertyName = "RETENCION"
        DataGridViewCellStyle22.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle22.Format = "#,###,##0.00"
        Me.dgcRetenciones.DefaultCellStyle = DataGridViewCellStyle22
        Me.dgcRetenciones.HeaderText = "RETENCIONES"
        Me.dgcRetenciones.Name = "dgcRetenciones"
        Me.dgcRetenciones.ReadOnly = True
        Me.dgcRetenciones.Width = 90
        '
        'dgcContribuciones
        '
        Me.dgcContribuciones.DataPropertyName = "CONTRIBUCION"
        DataGridViewCellStyle23.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle23.Format = "#,###,##0.00######"
        Me.dgcContribuciones.DefaultCellStyle = DataGridViewCellStyle23
        Me.dgcContribuciones.HeaderText = "CONTRIBUCIONES"
        Me.dgcContribuciones.Name = "dgcContribuciones"
        Me.dgcContribuciones.ReadOnly = True
        Me.dgcContribuciones.Width = 90
        '
        'dgcProvision_sac
        '
        Me.dgcProvision_sac.DataPropertyName = "PROVISION_SAC"
        DataGridViewCellStyle24.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle24.Format = "#,###,##0.00######"
        Me.dgcProvision_sac.DefaultCellStyle = DataGridViewCellStyle24
        Me.dgcProvision_sac.HeaderText = "PROVISION SAC"
        Me.dgcProvision_sac.Name = "dgcProvision_sac"
        Me.dgcProvision_sac.ReadOnly = True
        Me.dgcProvision_sac.Width = 120
        '
        'dgcOtro
        '
        Me.dgcOtro.DataPropertyName = "OTRO"
        DataGridViewCellStyle25.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle25.Format = "#,###,##0.00######"
        Me.dgcOtro.DefaultCellStyle = DataGridViewCellStyle25
        Me.dgcOtro.HeaderText = "OTROS"
        Me.dgcOtro.Name = "dgcOtro"
        Me.dgcOtro.ReadOnly = True
        Me.dgcOtro.Width = 90
        '
        'dgcImporte
        '
        Me.dgcImporte.DataPropertyName = "IMPORTE"
        DataGridViewCellStyle26.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle26.Format = "#,###,##0.00##"
        DataGridViewCellStyle26.NullValue = Nothing
        Me.dgcImporte.DefaultCellStyle = DataGridViewCellStyle26
        Me.dgcImporte.HeaderText = "IMPORTE"
        Me.dgcImporte.Name = "dgcImporte"
        Me.dgcImporte.ReadOnly = True
        '
        'dgcPorcentaje
        '
        Me.dgcPorcentaje.DataPropertyName = "PORCENTAJE"
        DataGridViewCellStyle27.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle27.Format = "#,###,##0.00##"
        DataGridViewCellStyle27.NullValue = Nothing
        Me.dgcPorcentaje.DefaultCellStyle = DataGridViewCellStyle27
        Me.dgcPorcentaje.HeaderText = "PORCENTAJE"
        Me.dgcPorcentaje.Name = "dgcPorcentaje"
        Me.dgcPorcentaje.ReadOnly = True
        '
        'dgcPrecio2
        '
        Me.dgcPrecio2.DataPropertyName = "PRECIO"
        DataGridViewCellStyle28.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle28.Format = "#,###,##0.00##"
        DataGridViewCellStyle28.NullValue = Nothing
        Me.dgcPrecio2.DefaultCellStyle = DataGridViewCellStyle28
        Me.dgcPrecio2.HeaderText = "PRECIO"
        Me.dgcPrecio2.Name = "dgcPrecio2"
        Me.dgcPrecio2.ReadOnly = True
        '
        'dgcCantidad2
        '
        Me.dgcCantidad2.DataPropertyName = "CANTIDAD"
        DataGridViewCellStyle29.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle29.Format = "#,###,##0.00##"
        DataGridViewCellStyle29.NullValue = Nothing
        Me.dgcCantidad2.DefaultCellStyle = DataGridViewCellStyle29
        Me.dgcCantidad2.HeaderText = "CANTIDAD"
        Me.dgcCantidad2.Name = "dgcCantidad2"
        Me.dgcCantidad2.ReadOnly = True
        '
        'frmListadosMovimientosLegajosLiquidacionesLegajo_pantalla
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmdSalir
        Me.ClientSize = New System.Drawing.Size(984, 562)
        Me.Controls.Add(Me.cmdSalir)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.dgRecibo)
        Me.Controls.Add(Me.txtTotal_compromiso)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.txtTotal_provisionsac)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.txtTotal_contribucion)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.txtTotal_retencion)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.txtTotal_asignacionfamiliar)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.txtTotal_noremunerativo)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.txtTotal_sac)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.txtTotal_remunerativo)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.txtTotal_neto)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.dg)
        Me.Name = "frmListadosMovimientosLegajosLiquidacionesLegajo_pantalla"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Liquidaciones por legajo"
        CType(Me.dg, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgRecibo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents dg As System.Windows.Forms.DataGridView
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents dgRecibo As System.Windows.Forms.DataGridView
    Friend WithEvents txtTotal_compromiso As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtTotal_provisionsac As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents txtTotal_contribucion As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents txtTotal_retencion As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents txtTotal_asignacionfamiliar As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtTotal_noremunerativo As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtTotal_sac As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtTotal_remunerativo As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtTotal_neto As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents dgcPeriodo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcLiquidacion As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcDescripcion As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcIngreso As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcEgreso As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcSiguacion As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcDescripcion_categoria As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcDescripcion_area As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcNeto As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcCompromiso As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcSuma_remunerativo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcSuma_sac As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcSuma_noremunerativo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcSuma_asignacionfamiliar As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcSuma_retencion As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcSuma_contribucion As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcSuma_provisionsac As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cmdSalir As System.Windows.Forms.Button
    Friend WithEvents dgcOrden As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcCodigo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcCantidad_impresa As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcPrecio_impreso As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcRemunerativos As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcSac As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcNoremunerativos As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcAsignacionesFamiliares As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcRetenciones As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcContribuciones As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcProvision_sac As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcOtro As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcImporte As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcPorcentaje As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcPrecio2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcCantidad2 As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
