<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmListadosMovimientosPeriodosLibroSueldos_pantalla_area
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
        Me.lv = New System.Windows.Forms.ListView()
        Me.lvc = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.lvcCodigo = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.lvcDescripcion = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.dg = New System.Windows.Forms.DataGridView()
        Me.dgcPeriodo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcLiquidacion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcLegajo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcNombre = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcCuil = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcDescripcion_categoria = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcDescripcion_situacion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcDescripcion_area = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcRemunerativo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcSac = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcNoremunerativo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcAsignacionfamiliar = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcRetencion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcNeto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtTotal_remunerativo = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtTotal_sac = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtTotal_noremunerativo = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtTotal_asignacionfamiliar = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtTotal_retencion = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtTotal_neto = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.dgRecibo = New System.Windows.Forms.DataGridView()
        Me.dgcReciboOrden = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcReciboCodigo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcReciboDescripcion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcReciboCantidad = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcReciboRemunerativo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcReciboSac = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcReciboNoremunerativo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcReciboAsignacionfamiliar = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcReciboRetencion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcReciboContribucion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcReciboProvisionsac = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.RegistrosToolStripStatusLabel = New System.Windows.Forms.ToolStripStatusLabel()
        Me.cmdSalir = New System.Windows.Forms.Button()
        CType(Me.dg, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgRecibo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.StatusStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'lv
        '
        Me.lv.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lv.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.lvc, Me.lvcCodigo, Me.lvcDescripcion})
        Me.lv.FullRowSelect = True
        Me.lv.GridLines = True
        Me.lv.HideSelection = False
        Me.lv.Location = New System.Drawing.Point(6, 12)
        Me.lv.Name = "lv"
        Me.lv.Size = New System.Drawing.Size(973, 80)
        Me.lv.UseCompatibleStateImageBehavior = False
        Me.lv.View = System.Windows.Forms.View.Details
        '
        'lvc
        '
        Me.lvc.Text = ""
        Me.lvc.Width = 30
        '
        'lvcCodigo
        '
        Me.lvcCodigo.Text = "CODIGO"
        Me.lvcCodigo.Width = 100
        '
        'lvcDescripcion
        '
        Me.lvcDescripcion.Text = "DESCRIPCION"
        Me.lvcDescripcion.Width = 400
        '
        'dg
        '
        Me.dg.AllowUserToAddRows = False
        Me.dg.AllowUserToDeleteRows = False
        Me.dg.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dg.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dg.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dgcPeriodo, Me.dgcLiquidacion, Me.dgcLegajo, Me.dgcNombre, Me.dgcCuil, Me.dgcDescripcion_categoria, Me.dgcDescripcion_situacion, Me.dgcDescripcion_area, Me.dgcRemunerativo, Me.dgcSac, Me.dgcNoremunerativo, Me.dgcAsignacionfamiliar, Me.dgcRetencion, Me.dgcNeto})
        Me.dg.Location = New System.Drawing.Point(6, 98)
        Me.dg.Name = "dg"
        Me.dg.ReadOnly = True
        Me.dg.Size = New System.Drawing.Size(973, 200)
        '
        'dgcPeriodo
        '
        Me.dgcPeriodo.DataPropertyName = "PERIODO"
        Me.dgcPeriodo.HeaderText = "PERIODO"
        Me.dgcPeriodo.Name = "dgcPeriodo"
        Me.dgcPeriodo.ReadOnly = True
        Me.dgcPeriodo.Visible = False
        Me.dgcPeriodo.Width = 60
        '
        'dgcLiquidacion
        '
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.dgcLiquidacion.DataPropertyName = "LIQUIDACION"
        Me.dgcLiquidacion.DefaultCellStyle = DataGridViewCellStyle1
        Me.dgcLiquidacion.HeaderText = "Nº LIQ."
        Me.dgcLiquidacion.Name = "dgcLiquidacion"
        Me.dgcLiquidacion.ReadOnly = True
        Me.dgcLiquidacion.Visible = False
        Me.dgcLiquidacion.Width = 50
        '
        'dgcLegajo
        '
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.dgcLegajo.DataPropertyName = "LEGAJO"
        Me.dgcLegajo.DefaultCellStyle = DataGridViewCellStyle2
        Me.dgcLegajo.HeaderText = "LEGAJO"
        Me.dgcLegajo.Name = "dgcLegajo"
        Me.dgcLegajo.ReadOnly = True
        Me.dgcLegajo.Width = 60
        '
        'dgcNombre
        '
        Me.dgcNombre.DataPropertyName = "NOMBRE"
        Me.dgcNombre.HeaderText = "NOMBRE"
        Me.dgcNombre.Name = "dgcNombre"
        Me.dgcNombre.ReadOnly = True
        Me.dgcNombre.Width = 200
        '
        'dgcCuil
        '
        Me.dgcCuil.DataPropertyName = "CUIL"
        Me.dgcCuil.HeaderText = "CUIL"
        Me.dgcCuil.Name = "dgcCuil"
        Me.dgcCuil.ReadOnly = True
        Me.dgcCuil.Width = 90
        '
        'dgcDescripcion_categoria
        '
        Me.dgcDescripcion_categoria.DataPropertyName = "DESCRIPCION_CATEGORIA"
        Me.dgcDescripcion_categoria.HeaderText = "CATEGORIA"
        Me.dgcDescripcion_categoria.Name = "dgcDescripcion_categoria"
        Me.dgcDescripcion_categoria.ReadOnly = True
        Me.dgcDescripcion_categoria.Width = 120
        '
        'dgcDescripcion_situacion
        '
        Me.dgcDescripcion_situacion.DataPropertyName = "DESCRIPCION_SITUACION"
        Me.dgcDescripcion_situacion.HeaderText = "SITUACION"
        Me.dgcDescripcion_situacion.Name = "dgcDescripcion_situacion"
        Me.dgcDescripcion_situacion.ReadOnly = True
        '
        'dgcDescripcion_area
        '
        Me.dgcDescripcion_area.DataPropertyName = "DESCRIPCION_AREA"
        Me.dgcDescripcion_area.HeaderText = "AREA"
        Me.dgcDescripcion_area.Name = "dgcDescripcion_area"
        Me.dgcDescripcion_area.ReadOnly = True
        Me.dgcDescripcion_area.Width = 120
        '
        'dgcRemunerativo
        '
        DataGridViewCellStyle3.Format = "#,###,##0.00"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.dgcRemunerativo.DataPropertyName = "REMUNERATIVO"
        Me.dgcRemunerativo.DefaultCellStyle = DataGridViewCellStyle3
        Me.dgcRemunerativo.HeaderText = "REMUNERAT."
        Me.dgcRemunerativo.Name = "dgcRemunerativo"
        Me.dgcRemunerativo.ReadOnly = True
        Me.dgcRemunerativo.Width = 90
        '
        'dgcSac
        '
        DataGridViewCellStyle4.Format = "#,###,##0.00"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.dgcSac.DataPropertyName = "SAC"
        Me.dgcSac.DefaultCellStyle = DataGridViewCellStyle4
        Me.dgcSac.HeaderText = "SAC"
        Me.dgcSac.Name = "dgcSac"
        Me.dgcSac.ReadOnly = True
        Me.dgcSac.Width = 80
        '
        'dgcNoremunerativo
        '
        DataGridViewCellStyle5.Format = "#,###,##0.00"
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.dgcNoremunerativo.DataPropertyName = "NO_REMUNERATIVO"
        Me.dgcNoremunerativo.DefaultCellStyle = DataGridViewCellStyle5
        Me.dgcNoremunerativo.HeaderText = "NO REMUNERAT."
        Me.dgcNoremunerativo.Name = "dgcNoremunerativo"
        Me.dgcNoremunerativo.ReadOnly = True
        Me.dgcNoremunerativo.Width = 90
        '
        'dgcAsignacionfamiliar
        '
        DataGridViewCellStyle6.Format = "#,###,##0.00"
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.dgcAsignacionfamiliar.DataPropertyName = "ASIGNACION_FAMILIAR"
        Me.dgcAsignacionfamiliar.DefaultCellStyle = DataGridViewCellStyle6
        Me.dgcAsignacionfamiliar.HeaderText = "ASIG. FAM."
        Me.dgcAsignacionfamiliar.Name = "dgcAsignacionfamiliar"
        Me.dgcAsignacionfamiliar.ReadOnly = True
        Me.dgcAsignacionfamiliar.Width = 80
        '
        'dgcRetencion
        '
        DataGridViewCellStyle7.Format = "#,###,##0.00"
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.dgcRetencion.DataPropertyName = "RETENCION"
        Me.dgcRetencion.DefaultCellStyle = DataGridViewCellStyle7
        Me.dgcRetencion.HeaderText = "RETENCION"
        Me.dgcRetencion.Name = "dgcRetencion"
        Me.dgcRetencion.ReadOnly = True
        Me.dgcRetencion.Width = 80
        '
        'dgcNeto
        '
        DataGridViewCellStyle8.Format = "#,###,##0.00"
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.dgcNeto.DataPropertyName = "NETO"
        Me.dgcNeto.DefaultCellStyle = DataGridViewCellStyle8
        Me.dgcNeto.HeaderText = "NETO"
        Me.dgcNeto.Name = "dgcNeto"
        Me.dgcNeto.ReadOnly = True
        Me.dgcNeto.Width = 90
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label1.BackColor = System.Drawing.Color.White
        Me.Label1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label1.ForeColor = System.Drawing.Color.Navy
        Me.Label1.Location = New System.Drawing.Point(6, 304)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(105, 42)
        Me.Label1.Text = "REMUNERATIVO"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtTotal_remunerativo
        '
        Me.txtTotal_remunerativo.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtTotal_remunerativo.BackColor = System.Drawing.SystemColors.MenuHighlight
        Me.txtTotal_remunerativo.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtTotal_remunerativo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotal_remunerativo.ForeColor = System.Drawing.Color.White
        Me.txtTotal_remunerativo.Location = New System.Drawing.Point(6, 320)
        Me.txtTotal_remunerativo.Name = "txtTotal_remunerativo"
        Me.txtTotal_remunerativo.Size = New System.Drawing.Size(105, 26)
        Me.txtTotal_remunerativo.Text = "0.00"
        Me.txtTotal_remunerativo.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label2
        '
        Me.Label2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label2.BackColor = System.Drawing.Color.White
        Me.Label2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label2.ForeColor = System.Drawing.Color.Navy
        Me.Label2.Location = New System.Drawing.Point(113, 304)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(105, 42)
        Me.Label2.Text = "SAC"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtTotal_sac
        '
        Me.txtTotal_sac.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtTotal_sac.BackColor = System.Drawing.SystemColors.MenuHighlight
        Me.txtTotal_sac.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtTotal_sac.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotal_sac.ForeColor = System.Drawing.Color.White
        Me.txtTotal_sac.Location = New System.Drawing.Point(113, 320)
        Me.txtTotal_sac.Name = "txtTotal_sac"
        Me.txtTotal_sac.Size = New System.Drawing.Size(105, 26)
        Me.txtTotal_sac.Text = "0.00"
        Me.txtTotal_sac.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label3
        '
        Me.Label3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label3.BackColor = System.Drawing.Color.White
        Me.Label3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label3.ForeColor = System.Drawing.Color.Navy
        Me.Label3.Location = New System.Drawing.Point(220, 304)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(105, 42)
        Me.Label3.Text = "NO REMUNERATIVO"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtTotal_noremunerativo
        '
        Me.txtTotal_noremunerativo.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtTotal_noremunerativo.BackColor = System.Drawing.SystemColors.MenuHighlight
        Me.txtTotal_noremunerativo.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtTotal_noremunerativo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotal_noremunerativo.ForeColor = System.Drawing.Color.White
        Me.txtTotal_noremunerativo.Location = New System.Drawing.Point(220, 320)
        Me.txtTotal_noremunerativo.Name = "txtTotal_noremunerativo"
        Me.txtTotal_noremunerativo.Size = New System.Drawing.Size(105, 26)
        Me.txtTotal_noremunerativo.Text = "0.00"
        Me.txtTotal_noremunerativo.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label4
        '
        Me.Label4.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label4.BackColor = System.Drawing.Color.White
        Me.Label4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label4.ForeColor = System.Drawing.Color.Navy
        Me.Label4.Location = New System.Drawing.Point(327, 304)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(105, 42)
        Me.Label4.Text = "ASIG. FAMILIAR"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtTotal_asignacionfamiliar
        '
        Me.txtTotal_asignacionfamiliar.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtTotal_asignacionfamiliar.BackColor = System.Drawing.SystemColors.MenuHighlight
        Me.txtTotal_asignacionfamiliar.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtTotal_asignacionfamiliar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotal_asignacionfamiliar.ForeColor = System.Drawing.Color.White
        Me.txtTotal_asignacionfamiliar.Location = New System.Drawing.Point(327, 320)
        Me.txtTotal_asignacionfamiliar.Name = "txtTotal_asignacionfamiliar"
        Me.txtTotal_asignacionfamiliar.Size = New System.Drawing.Size(105, 26)
        Me.txtTotal_asignacionfamiliar.Text = "0.00"
        Me.txtTotal_asignacionfamiliar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label5
        '
        Me.Label5.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label5.BackColor = System.Drawing.Color.White
        Me.Label5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label5.ForeColor = System.Drawing.Color.Navy
        Me.Label5.Location = New System.Drawing.Point(434, 304)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(105, 42)
        Me.Label5.Text = "RETENCION"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtTotal_retencion
        '
        Me.txtTotal_retencion.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtTotal_retencion.BackColor = System.Drawing.SystemColors.MenuHighlight
        Me.txtTotal_retencion.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtTotal_retencion.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotal_retencion.ForeColor = System.Drawing.Color.White
        Me.txtTotal_retencion.Location = New System.Drawing.Point(434, 320)
        Me.txtTotal_retencion.Name = "txtTotal_retencion"
        Me.txtTotal_retencion.Size = New System.Drawing.Size(105, 26)
        Me.txtTotal_retencion.Text = "0.00"
        Me.txtTotal_retencion.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label6
        '
        Me.Label6.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label6.BackColor = System.Drawing.Color.White
        Me.Label6.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label6.ForeColor = System.Drawing.Color.Navy
        Me.Label6.Location = New System.Drawing.Point(541, 304)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(105, 42)
        Me.Label6.Text = "NETO"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtTotal_neto
        '
        Me.txtTotal_neto.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtTotal_neto.BackColor = System.Drawing.SystemColors.MenuHighlight
        Me.txtTotal_neto.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtTotal_neto.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotal_neto.ForeColor = System.Drawing.Color.White
        Me.txtTotal_neto.Location = New System.Drawing.Point(541, 320)
        Me.txtTotal_neto.Name = "txtTotal_neto"
        Me.txtTotal_neto.Size = New System.Drawing.Size(105, 26)
        Me.txtTotal_neto.Text = "0.00"
        Me.txtTotal_neto.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label9
        '
        Me.Label9.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label9.BackColor = System.Drawing.Color.White
        Me.Label9.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label9.ForeColor = System.Drawing.Color.Navy
        Me.Label9.Location = New System.Drawing.Point(6, 352)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(973, 23)
        Me.Label9.Text = "C O N C E P T O S"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'dgRecibo
        '
        Me.dgRecibo.AllowUserToAddRows = False
        Me.dgRecibo.AllowUserToDeleteRows = False
        Me.dgRecibo.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgRecibo.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgRecibo.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dgcReciboOrden, Me.dgcReciboCodigo, Me.dgcReciboDescripcion, Me.dgcReciboCantidad, Me.dgcReciboRemunerativo, Me.dgcReciboSac, Me.dgcReciboNoremunerativo, Me.dgcReciboAsignacionfamiliar, Me.dgcReciboRetencion, Me.dgcReciboContribucion, Me.dgcReciboProvisionsac})
        Me.dgRecibo.Location = New System.Drawing.Point(6, 378)
        Me.dgRecibo.Name = "dgRecibo"
        Me.dgRecibo.ReadOnly = True
        Me.dgRecibo.Size = New System.Drawing.Size(973, 256)
        '
        'dgcReciboOrden
        '
        Me.dgcReciboOrden.DataPropertyName = "ORDEN"
        Me.dgcReciboOrden.HeaderText = "ORDEN"
        Me.dgcReciboOrden.Name = "dgcReciboOrden"
        Me.dgcReciboOrden.ReadOnly = True
        Me.dgcReciboOrden.Visible = False
        '
        'dgcReciboCodigo
        '
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.dgcReciboCodigo.DataPropertyName = "CODIGO"
        Me.dgcReciboCodigo.DefaultCellStyle = DataGridViewCellStyle9
        Me.dgcReciboCodigo.HeaderText = "CODIGO"
        Me.dgcReciboCodigo.Name = "dgcReciboCodigo"
        Me.dgcReciboCodigo.ReadOnly = True
        Me.dgcReciboCodigo.Width = 65
        '
        'dgcReciboDescripcion
        '
        Me.dgcReciboDescripcion.DataPropertyName = "DESCRIPCION"
        Me.dgcReciboDescripcion.HeaderText = "DESCRIPCION"
        Me.dgcReciboDescripcion.Name = "dgcReciboDescripcion"
        Me.dgcReciboDescripcion.ReadOnly = True
        Me.dgcReciboDescripcion.Width = 200
        '
        'dgcReciboCantidad
        '
        DataGridViewCellStyle10.Format = "#,###,##0.00##"
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.dgcReciboCantidad.DataPropertyName = "CANTIDAD"
        Me.dgcReciboCantidad.DefaultCellStyle = DataGridViewCellStyle10
        Me.dgcReciboCantidad.HeaderText = "CANTIDAD"
        Me.dgcReciboCantidad.Name = "dgcReciboCantidad"
        Me.dgcReciboCantidad.ReadOnly = True
        Me.dgcReciboCantidad.Width = 80
        '
        'dgcReciboRemunerativo
        '
        DataGridViewCellStyle11.Format = "#,###,##0.00"
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.dgcReciboRemunerativo.DataPropertyName = "REMUNERATIVO"
        Me.dgcReciboRemunerativo.DefaultCellStyle = DataGridViewCellStyle11
        Me.dgcReciboRemunerativo.HeaderText = "REMUNERAT."
        Me.dgcReciboRemunerativo.Name = "dgcReciboRemunerativo"
        Me.dgcReciboRemunerativo.ReadOnly = True
        Me.dgcReciboRemunerativo.Width = 90
        '
        'dgcReciboSac
        '
        DataGridViewCellStyle12.Format = "#,###,##0.00"
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.dgcReciboSac.DataPropertyName = "SAC"
        Me.dgcReciboSac.DefaultCellStyle = DataGridViewCellStyle12
        Me.dgcReciboSac.HeaderText = "SAC"
        Me.dgcReciboSac.Name = "dgcReciboSac"
        Me.dgcReciboSac.ReadOnly = True
        Me.dgcReciboSac.Width = 80
        '
        'dgcReciboNoremunerativo
        '
        DataGridViewCellStyle13.Format = "#,###,##0.00"
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.dgcReciboNoremunerativo.DataPropertyName = "NO_REMUNERATIVO"
        Me.dgcReciboNoremunerativo.DefaultCellStyle = DataGridViewCellStyle13
        Me.dgcReciboNoremunerativo.HeaderText = "NO REMUNERAT."
        Me.dgcReciboNoremunerativo.Name = "dgcReciboNoremunerativo"
        Me.dgcReciboNoremunerativo.ReadOnly = True
        Me.dgcReciboNoremunerativo.Width = 90
        '
        'dgcReciboAsignacionfamiliar
        '
        DataGridViewCellStyle14.Format = "#,###,##0.00"
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.dgcReciboAsignacionfamiliar.DataPropertyName = "ASIGNACION_FAMILIAR"
        Me.dgcReciboAsignacionfamiliar.DefaultCellStyle = DataGridViewCellStyle14
        Me.dgcReciboAsignacionfamiliar.HeaderText = "ASIG. FAM."
        Me.dgcReciboAsignacionfamiliar.Name = "dgcReciboAsignacionfamiliar"
        Me.dgcReciboAsignacionfamiliar.ReadOnly = True
        Me.dgcReciboAsignacionfamiliar.Width = 80
        '
        'dgcReciboRetencion
        '
        DataGridViewCellStyle15.Format = "#,###,##0.00"
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.dgcReciboRetencion.DataPropertyName = "RETENCION"
        Me.dgcReciboRetencion.DefaultCellStyle = DataGridViewCellStyle15
        Me.dgcReciboRetencion.HeaderText = "RETENCION"
        Me.dgcReciboRetencion.Name = "dgcReciboRetencion"
        Me.dgcReciboRetencion.ReadOnly = True
        Me.dgcReciboRetencion.Width = 80
        '
        'dgcReciboContribucion
        '
        DataGridViewCellStyle16.Format = "#,###,##0.00"
        DataGridViewCellStyle16.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.dgcReciboContribucion.DataPropertyName = "CONTRIBUCION"
        Me.dgcReciboContribucion.DefaultCellStyle = DataGridViewCellStyle16
        Me.dgcReciboContribucion.HeaderText = "CONTRIB."
        Me.dgcReciboContribucion.Name = "dgcReciboContribucion"
        Me.dgcReciboContribucion.ReadOnly = True
        Me.dgcReciboContribucion.Width = 80
        '
        'dgcReciboProvisionsac
        '
        DataGridViewCellStyle17.Format = "#,###,##0.00"
        DataGridViewCellStyle17.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.dgcReciboProvisionsac.DataPropertyName = "PROVISION_SAC"
        Me.dgcReciboProvisionsac.DefaultCellStyle = DataGridViewCellStyle17
        Me.dgcReciboProvisionsac.HeaderText = "PROVISION SAC"
        Me.dgcReciboProvisionsac.Name = "dgcReciboProvisionsac"
        Me.dgcReciboProvisionsac.ReadOnly = True
        Me.dgcReciboProvisionsac.Width = 90
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1, Me.RegistrosToolStripStatusLabel})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 640)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(984, 22)
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(62, 17)
        Me.ToolStripStatusLabel1.Text = "ESC -> Salir"
        '
        'RegistrosToolStripStatusLabel
        '
        Me.RegistrosToolStripStatusLabel.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Left
        Me.RegistrosToolStripStatusLabel.Name = "RegistrosToolStripStatusLabel"
        Me.RegistrosToolStripStatusLabel.Size = New System.Drawing.Size(71, 17)
        Me.RegistrosToolStripStatusLabel.Text = "Registros: 0"
        '
        'cmdSalir
        '
        Me.cmdSalir.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdSalir.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdSalir.Location = New System.Drawing.Point(0, 700)
        Me.cmdSalir.Name = "cmdSalir"
        Me.cmdSalir.Size = New System.Drawing.Size(75, 23)
        Me.cmdSalir.Text = "&Salir"
        Me.cmdSalir.UseVisualStyleBackColor = True
        '
        'frmListadosMovimientosPeriodosLibroSueldos_pantalla_area
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmdSalir
        Me.ClientSize = New System.Drawing.Size(984, 662)
        Me.Controls.Add(Me.cmdSalir)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.dgRecibo)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.txtTotal_neto)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.txtTotal_retencion)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.txtTotal_asignacionfamiliar)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.txtTotal_noremunerativo)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtTotal_sac)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtTotal_remunerativo)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.dg)
        Me.Controls.Add(Me.lv)
        Me.Name = "frmListadosMovimientosPeriodosLibroSueldos_pantalla_area"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Libro de sueldos sumarizado por períodos agrupado por Area"
        CType(Me.dg, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgRecibo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lv As System.Windows.Forms.ListView
    Friend WithEvents lvc As System.Windows.Forms.ColumnHeader
    Friend WithEvents lvcCodigo As System.Windows.Forms.ColumnHeader
    Friend WithEvents lvcDescripcion As System.Windows.Forms.ColumnHeader
    Friend WithEvents dg As System.Windows.Forms.DataGridView
    Friend WithEvents dgcPeriodo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcLiquidacion As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcLegajo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcNombre As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcCuil As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcDescripcion_categoria As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcDescripcion_situacion As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcDescripcion_area As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcRemunerativo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcSac As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcNoremunerativo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcAsignacionfamiliar As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcRetencion As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcNeto As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtTotal_remunerativo As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtTotal_sac As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtTotal_noremunerativo As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtTotal_asignacionfamiliar As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtTotal_retencion As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtTotal_neto As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents dgRecibo As System.Windows.Forms.DataGridView
    Friend WithEvents dgcReciboOrden As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcReciboCodigo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcReciboDescripcion As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcReciboCantidad As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcReciboRemunerativo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcReciboSac As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcReciboNoremunerativo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcReciboAsignacionfamiliar As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcReciboRetencion As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcReciboContribucion As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcReciboProvisionsac As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents RegistrosToolStripStatusLabel As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents cmdSalir As System.Windows.Forms.Button
End Class
