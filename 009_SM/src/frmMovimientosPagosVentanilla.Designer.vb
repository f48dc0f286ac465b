<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMovimientosPagosVentanilla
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
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.cmdReciboAnticipo = New System.Windows.Forms.Button()
        Me.lv = New System.Windows.Forms.ListView()
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.lvcNumero = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.lvcDetalle = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.lvcFecha_pago = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.lvcTipo_pago = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.lvcLegajos = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.lvcTotal = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.cmdImprimirListadoCambio = New System.Windows.Forms.Button()
        Me.cmdPlanillaFirmas = New System.Windows.Forms.Button()
        Me.cmdNuevo = New System.Windows.Forms.Button()
        Me.cmdExportarXLSX = New System.Windows.Forms.Button()
        Me.cmdModificar = New System.Windows.Forms.Button()
        Me.cmdBorrar = New System.Windows.Forms.Button()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.txtTotal = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtRegistros = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmdBorrarTodo = New System.Windows.Forms.Button()
        Me.cmdListaErrores = New System.Windows.Forms.Button()
        Me.cmdAgregarGrupo = New System.Windows.Forms.Button()
        Me.cmdQuitar = New System.Windows.Forms.Button()
        Me.cmdAgregar = New System.Windows.Forms.Button()
        Me.dg = New System.Windows.Forms.DataGridView()
        Me.dgcLegajo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcNombre = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcNumero_documento = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcImporte = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcGrupo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cmdSalir = New System.Windows.Forms.Button()
        Me.SaveFileDialogo = New System.Windows.Forms.SaveFileDialog()
        Me.SaveDlg = New System.Windows.Forms.SaveFileDialog()
        Me.txtTotal_pendiente = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.txtTotal_neto = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txtTotal_pagos = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtTotal_ventanilla = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtTotal_macro = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.cmdBuscarPeriodo = New System.Windows.Forms.Button()
        Me.txtPeriodo = New System.Windows.Forms.MaskedTextBox()
        Me.txtDescripcion_periodo = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.lvcForma_pago = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.dg, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox3.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.cmdReciboAnticipo)
        Me.GroupBox1.Controls.Add(Me.lv)
        Me.GroupBox1.Controls.Add(Me.cmdImprimirListadoCambio)
        Me.GroupBox1.Controls.Add(Me.cmdPlanillaFirmas)
        Me.GroupBox1.Controls.Add(Me.cmdNuevo)
        Me.GroupBox1.Controls.Add(Me.cmdExportarXLSX)
        Me.GroupBox1.Controls.Add(Me.cmdModificar)
        Me.GroupBox1.Controls.Add(Me.cmdBorrar)
        Me.GroupBox1.Location = New System.Drawing.Point(7, 50)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(952, 150)
        Me.GroupBox1.TabIndex = 1
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Listas"
        '
        'cmdReciboAnticipo
        '
        Me.cmdReciboAnticipo.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdReciboAnticipo.Location = New System.Drawing.Point(589, 112)
        Me.cmdReciboAnticipo.Name = "cmdReciboAnticipo"
        Me.cmdReciboAnticipo.Size = New System.Drawing.Size(113, 28)
        Me.cmdReciboAnticipo.TabIndex = 13
        Me.cmdReciboAnticipo.Text = "&Recibo de anticipo"
        Me.cmdReciboAnticipo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdReciboAnticipo.UseVisualStyleBackColor = True
        '
        'lv
        '
        Me.lv.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lv.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.lvcNumero, Me.lvcDetalle, Me.lvcForma_pago, Me.lvcFecha_pago, Me.lvcTipo_pago, Me.lvcLegajos, Me.lvcTotal})
        Me.lv.FullRowSelect = True
        Me.lv.GridLines = True
        Me.lv.HideSelection = False
        Me.lv.Location = New System.Drawing.Point(7, 20)
        Me.lv.MultiSelect = False
        Me.lv.Name = "lv"
        Me.lv.Size = New System.Drawing.Size(939, 86)
        Me.lv.TabIndex = 0
        Me.lv.UseCompatibleStateImageBehavior = False
        Me.lv.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = ""
        Me.ColumnHeader1.Width = 30
        '
        'lvcNumero
        '
        Me.lvcNumero.Text = "Nº ORDEN"
        Me.lvcNumero.Width = 100
        '
        'lvcDetalle
        '
        Me.lvcDetalle.Text = "DETALLE"
        Me.lvcDetalle.Width = 200
        '
        'lvcFecha_pago
        '
        Me.lvcFecha_pago.Text = "FECHA PAGO"
        Me.lvcFecha_pago.Width = 100
        '
        'lvcTipo_pago
        '
        Me.lvcTipo_pago.Text = "TIPO DE PAGO"
        Me.lvcTipo_pago.Width = 150
        '
        'lvcLegajos
        '
        Me.lvcLegajos.Text = "LEGAJOS"
        Me.lvcLegajos.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.lvcLegajos.Width = 80
        '
        'lvcTotal
        '
        Me.lvcTotal.Text = "TOTAL"
        Me.lvcTotal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.lvcTotal.Width = 100
        '
        'cmdImprimirListadoCambio
        '
        Me.cmdImprimirListadoCambio.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdImprimirListadoCambio.Location = New System.Drawing.Point(827, 112)
        Me.cmdImprimirListadoCambio.Name = "cmdImprimirListadoCambio"
        Me.cmdImprimirListadoCambio.Size = New System.Drawing.Size(124, 28)
        Me.cmdImprimirListadoCambio.TabIndex = 10
        Me.cmdImprimirListadoCambio.Text = "&Listado de cambio"
        Me.cmdImprimirListadoCambio.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdImprimirListadoCambio.UseVisualStyleBackColor = True
        '
        'cmdPlanillaFirmas
        '
        Me.cmdPlanillaFirmas.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdPlanillaFirmas.Location = New System.Drawing.Point(708, 113)
        Me.cmdPlanillaFirmas.Name = "cmdPlanillaFirmas"
        Me.cmdPlanillaFirmas.Size = New System.Drawing.Size(113, 28)
        Me.cmdPlanillaFirmas.TabIndex = 12
        Me.cmdPlanillaFirmas.Text = "&Planilla de firmas"
        Me.cmdPlanillaFirmas.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdPlanillaFirmas.UseVisualStyleBackColor = True
        '
        'cmdNuevo
        '
        Me.cmdNuevo.Location = New System.Drawing.Point(7, 113)
        Me.cmdNuevo.Name = "cmdNuevo"
        Me.cmdNuevo.Size = New System.Drawing.Size(102, 28)
        Me.cmdNuevo.TabIndex = 1
        Me.cmdNuevo.Text = "&Nuevo"
        Me.cmdNuevo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdNuevo.UseVisualStyleBackColor = True
        '
        'cmdExportarXLSX
        '
        Me.cmdExportarXLSX.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdExportarXLSX.Location = New System.Drawing.Point(431, 112)
        Me.cmdExportarXLSX.Name = "cmdExportarXLSX"
        Me.cmdExportarXLSX.Size = New System.Drawing.Size(152, 28)
        Me.cmdExportarXLSX.TabIndex = 11
        Me.cmdExportarXLSX.Text = "&Exportar a Microsoft Excel"
        Me.cmdExportarXLSX.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdExportarXLSX.UseVisualStyleBackColor = True
        '
        'cmdModificar
        '
        Me.cmdModificar.Location = New System.Drawing.Point(115, 113)
        Me.cmdModificar.Name = "cmdModificar"
        Me.cmdModificar.Size = New System.Drawing.Size(102, 28)
        Me.cmdModificar.TabIndex = 2
        Me.cmdModificar.Text = "&Modificar"
        Me.cmdModificar.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdModificar.UseVisualStyleBackColor = True
        '
        'cmdBorrar
        '
        Me.cmdBorrar.Location = New System.Drawing.Point(223, 113)
        Me.cmdBorrar.Name = "cmdBorrar"
        Me.cmdBorrar.Size = New System.Drawing.Size(102, 28)
        Me.cmdBorrar.TabIndex = 3
        Me.cmdBorrar.Text = "&Borrar"
        Me.cmdBorrar.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdBorrar.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox2.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox2.Controls.Add(Me.txtTotal)
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Controls.Add(Me.txtRegistros)
        Me.GroupBox2.Controls.Add(Me.Label1)
        Me.GroupBox2.Controls.Add(Me.cmdBorrarTodo)
        Me.GroupBox2.Controls.Add(Me.cmdListaErrores)
        Me.GroupBox2.Controls.Add(Me.cmdAgregarGrupo)
        Me.GroupBox2.Controls.Add(Me.cmdQuitar)
        Me.GroupBox2.Controls.Add(Me.cmdAgregar)
        Me.GroupBox2.Controls.Add(Me.dg)
        Me.GroupBox2.Location = New System.Drawing.Point(7, 202)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(952, 277)
        Me.GroupBox2.TabIndex = 4
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Detalle"
        '
        'txtTotal
        '
        Me.txtTotal.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtTotal.BackColor = System.Drawing.SystemColors.MenuHighlight
        Me.txtTotal.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtTotal.ForeColor = System.Drawing.Color.White
        Me.txtTotal.Location = New System.Drawing.Point(724, 248)
        Me.txtTotal.Name = "txtTotal"
        Me.txtTotal.Size = New System.Drawing.Size(114, 20)
        Me.txtTotal.TabIndex = 13
        Me.txtTotal.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label3
        '
        Me.Label3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label3.BackColor = System.Drawing.Color.White
        Me.Label3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label3.ForeColor = System.Drawing.Color.Navy
        Me.Label3.Location = New System.Drawing.Point(628, 248)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(95, 20)
        Me.Label3.TabIndex = 12
        Me.Label3.Text = "TOTAL"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtRegistros
        '
        Me.txtRegistros.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtRegistros.BackColor = System.Drawing.SystemColors.MenuHighlight
        Me.txtRegistros.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtRegistros.ForeColor = System.Drawing.Color.White
        Me.txtRegistros.Location = New System.Drawing.Point(87, 248)
        Me.txtRegistros.Name = "txtRegistros"
        Me.txtRegistros.Size = New System.Drawing.Size(102, 20)
        Me.txtRegistros.TabIndex = 11
        Me.txtRegistros.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label1.BackColor = System.Drawing.Color.White
        Me.Label1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label1.ForeColor = System.Drawing.Color.Navy
        Me.Label1.Location = New System.Drawing.Point(7, 248)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(78, 20)
        Me.Label1.TabIndex = 10
        Me.Label1.Text = "REGISTROS"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmdBorrarTodo
        '
        Me.cmdBorrarTodo.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdBorrarTodo.Location = New System.Drawing.Point(844, 144)
        Me.cmdBorrarTodo.Name = "cmdBorrarTodo"
        Me.cmdBorrarTodo.Size = New System.Drawing.Size(102, 44)
        Me.cmdBorrarTodo.TabIndex = 9
        Me.cmdBorrarTodo.Text = "Eliminar todos los registros"
        Me.cmdBorrarTodo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdBorrarTodo.UseVisualStyleBackColor = True
        '
        'cmdListaErrores
        '
        Me.cmdListaErrores.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdListaErrores.Location = New System.Drawing.Point(844, 196)
        Me.cmdListaErrores.Name = "cmdListaErrores"
        Me.cmdListaErrores.Size = New System.Drawing.Size(102, 44)
        Me.cmdListaErrores.TabIndex = 8
        Me.cmdListaErrores.Text = "Ver lista de errores..."
        Me.cmdListaErrores.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdListaErrores.UseVisualStyleBackColor = True
        '
        'cmdAgregarGrupo
        '
        Me.cmdAgregarGrupo.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdAgregarGrupo.Location = New System.Drawing.Point(844, 94)
        Me.cmdAgregarGrupo.Name = "cmdAgregarGrupo"
        Me.cmdAgregarGrupo.Size = New System.Drawing.Size(102, 44)
        Me.cmdAgregarGrupo.TabIndex = 7
        Me.cmdAgregarGrupo.Text = "Agregar un &grupo..."
        Me.cmdAgregarGrupo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdAgregarGrupo.UseVisualStyleBackColor = True
        '
        'cmdQuitar
        '
        Me.cmdQuitar.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdQuitar.Location = New System.Drawing.Point(844, 53)
        Me.cmdQuitar.Name = "cmdQuitar"
        Me.cmdQuitar.Size = New System.Drawing.Size(102, 28)
        Me.cmdQuitar.TabIndex = 6
        Me.cmdQuitar.Text = "&Quitar"
        Me.cmdQuitar.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdQuitar.UseVisualStyleBackColor = True
        '
        'cmdAgregar
        '
        Me.cmdAgregar.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdAgregar.Location = New System.Drawing.Point(844, 19)
        Me.cmdAgregar.Name = "cmdAgregar"
        Me.cmdAgregar.Size = New System.Drawing.Size(102, 28)
        Me.cmdAgregar.TabIndex = 5
        Me.cmdAgregar.Text = "&Agregar"
        Me.cmdAgregar.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdAgregar.UseVisualStyleBackColor = True
        '
        'dg
        '
        Me.dg.AllowUserToAddRows = False
        Me.dg.AllowUserToDeleteRows = False
        Me.dg.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dg.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dg.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dgcLegajo, Me.dgcNombre, Me.dgcNumero_documento, Me.dgcImporte, Me.dgcGrupo})
        Me.dg.Location = New System.Drawing.Point(6, 19)
        Me.dg.Name = "dg"
        Me.dg.ReadOnly = True
        Me.dg.RowHeadersWidth = 25
        Me.dg.Size = New System.Drawing.Size(832, 226)
        Me.dg.TabIndex = 0
        Me.dg.TabStop = False
        '
        'dgcLegajo
        '
        Me.dgcLegajo.DataPropertyName = "LEGAJO"
        Me.dgcLegajo.HeaderText = "LEGAJO"
        Me.dgcLegajo.Name = "dgcLegajo"
        Me.dgcLegajo.ReadOnly = True
        Me.dgcLegajo.Width = 80
        '
        'dgcNombre
        '
        Me.dgcNombre.DataPropertyName = "NOMBRE"
        Me.dgcNombre.HeaderText = "NOMBRE"
        Me.dgcNombre.Name = "dgcNombre"
        Me.dgcNombre.ReadOnly = True
        Me.dgcNombre.Width = 200
        '
        'dgcNumero_documento
        '
        Me.dgcNumero_documento.DataPropertyName = "NUMERO_DOCUMENTO"
        Me.dgcNumero_documento.HeaderText = "Nº DOCUMENTO"
        Me.dgcNumero_documento.Name = "dgcNumero_documento"
        Me.dgcNumero_documento.ReadOnly = True
        Me.dgcNumero_documento.Width = 120
        '
        'dgcImporte
        '
        Me.dgcImporte.DataPropertyName = "IMPORTE"
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle1.Format = "#,###,##0.00"
        DataGridViewCellStyle1.NullValue = Nothing
        Me.dgcImporte.DefaultCellStyle = DataGridViewCellStyle1
        Me.dgcImporte.HeaderText = "IMPORTE"
        Me.dgcImporte.Name = "dgcImporte"
        Me.dgcImporte.ReadOnly = True
        '
        'dgcGrupo
        '
        Me.dgcGrupo.DataPropertyName = "DESCRIPCION_GRUPO"
        Me.dgcGrupo.HeaderText = "GRUPO"
        Me.dgcGrupo.Name = "dgcGrupo"
        Me.dgcGrupo.ReadOnly = True
        Me.dgcGrupo.Width = 300
        '
        'cmdSalir
        '
        Me.cmdSalir.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdSalir.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdSalir.Location = New System.Drawing.Point(856, 14)
        Me.cmdSalir.Name = "cmdSalir"
        Me.cmdSalir.Size = New System.Drawing.Size(102, 28)
        Me.cmdSalir.TabIndex = 7
        Me.cmdSalir.Text = "&Salir"
        Me.cmdSalir.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdSalir.UseVisualStyleBackColor = True
        '
        'txtTotal_pendiente
        '
        Me.txtTotal_pendiente.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtTotal_pendiente.BackColor = System.Drawing.SystemColors.MenuHighlight
        Me.txtTotal_pendiente.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtTotal_pendiente.ForeColor = System.Drawing.Color.White
        Me.txtTotal_pendiente.Location = New System.Drawing.Point(810, 512)
        Me.txtTotal_pendiente.Name = "txtTotal_pendiente"
        Me.txtTotal_pendiente.Size = New System.Drawing.Size(144, 20)
        Me.txtTotal_pendiente.TabIndex = 32
        Me.txtTotal_pendiente.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label12
        '
        Me.Label12.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label12.BackColor = System.Drawing.Color.White
        Me.Label12.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label12.ForeColor = System.Drawing.Color.Navy
        Me.Label12.Location = New System.Drawing.Point(810, 494)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(144, 38)
        Me.Label12.TabIndex = 31
        Me.Label12.Text = "PAGOS PENDIENTES"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtTotal_neto
        '
        Me.txtTotal_neto.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtTotal_neto.BackColor = System.Drawing.SystemColors.MenuHighlight
        Me.txtTotal_neto.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtTotal_neto.ForeColor = System.Drawing.Color.White
        Me.txtTotal_neto.Location = New System.Drawing.Point(7, 512)
        Me.txtTotal_neto.Name = "txtTotal_neto"
        Me.txtTotal_neto.Size = New System.Drawing.Size(122, 20)
        Me.txtTotal_neto.TabIndex = 30
        Me.txtTotal_neto.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label10
        '
        Me.Label10.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label10.BackColor = System.Drawing.Color.White
        Me.Label10.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label10.ForeColor = System.Drawing.Color.Navy
        Me.Label10.Location = New System.Drawing.Point(7, 494)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(122, 38)
        Me.Label10.TabIndex = 29
        Me.Label10.Text = "TOTAL NETO"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtTotal_pagos
        '
        Me.txtTotal_pagos.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtTotal_pagos.BackColor = System.Drawing.SystemColors.MenuHighlight
        Me.txtTotal_pagos.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtTotal_pagos.ForeColor = System.Drawing.Color.White
        Me.txtTotal_pagos.Location = New System.Drawing.Point(660, 512)
        Me.txtTotal_pagos.Name = "txtTotal_pagos"
        Me.txtTotal_pagos.Size = New System.Drawing.Size(144, 20)
        Me.txtTotal_pagos.TabIndex = 28
        Me.txtTotal_pagos.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label8
        '
        Me.Label8.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label8.BackColor = System.Drawing.Color.White
        Me.Label8.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label8.ForeColor = System.Drawing.Color.Navy
        Me.Label8.Location = New System.Drawing.Point(660, 494)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(144, 38)
        Me.Label8.TabIndex = 27
        Me.Label8.Text = "TOTAL PAGOS"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtTotal_ventanilla
        '
        Me.txtTotal_ventanilla.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtTotal_ventanilla.BackColor = System.Drawing.SystemColors.MenuHighlight
        Me.txtTotal_ventanilla.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtTotal_ventanilla.ForeColor = System.Drawing.Color.White
        Me.txtTotal_ventanilla.Location = New System.Drawing.Point(364, 512)
        Me.txtTotal_ventanilla.Name = "txtTotal_ventanilla"
        Me.txtTotal_ventanilla.Size = New System.Drawing.Size(140, 20)
        Me.txtTotal_ventanilla.TabIndex = 26
        Me.txtTotal_ventanilla.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label6
        '
        Me.Label6.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label6.BackColor = System.Drawing.Color.White
        Me.Label6.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label6.ForeColor = System.Drawing.Color.Navy
        Me.Label6.Location = New System.Drawing.Point(364, 494)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(140, 38)
        Me.Label6.TabIndex = 25
        Me.Label6.Text = "PAGOS VENTANILLA"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtTotal_macro
        '
        Me.txtTotal_macro.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtTotal_macro.BackColor = System.Drawing.SystemColors.MenuHighlight
        Me.txtTotal_macro.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtTotal_macro.ForeColor = System.Drawing.Color.White
        Me.txtTotal_macro.Location = New System.Drawing.Point(510, 512)
        Me.txtTotal_macro.Name = "txtTotal_macro"
        Me.txtTotal_macro.Size = New System.Drawing.Size(144, 20)
        Me.txtTotal_macro.TabIndex = 23
        Me.txtTotal_macro.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label2
        '
        Me.Label2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label2.BackColor = System.Drawing.Color.White
        Me.Label2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label2.ForeColor = System.Drawing.Color.Navy
        Me.Label2.Location = New System.Drawing.Point(510, 494)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(144, 38)
        Me.Label2.TabIndex = 24
        Me.Label2.Text = "PAGOS MACRO"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'GroupBox3
        '
        Me.GroupBox3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox3.Controls.Add(Me.cmdBuscarPeriodo)
        Me.GroupBox3.Controls.Add(Me.txtPeriodo)
        Me.GroupBox3.Controls.Add(Me.txtDescripcion_periodo)
        Me.GroupBox3.Controls.Add(Me.Label4)
        Me.GroupBox3.Location = New System.Drawing.Point(7, 4)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(838, 42)
        Me.GroupBox3.TabIndex = 0
        Me.GroupBox3.TabStop = False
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
        Me.txtDescripcion_periodo.Size = New System.Drawing.Size(620, 20)
        Me.txtDescripcion_periodo.TabIndex = 0
        Me.txtDescripcion_periodo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(7, 17)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(67, 13)
        Me.Label4.TabIndex = 0
        Me.Label4.Text = "Liquidación: "
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 540)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(975, 22)
        Me.StatusStrip1.TabIndex = 34
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'lvcForma_pago
        '
        Me.lvcForma_pago.Text = "FORMA DE PAGO"
        Me.lvcForma_pago.Width = 150
        '
        'frmMovimientosPagosVentanilla
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmdSalir
        Me.ClientSize = New System.Drawing.Size(975, 562)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.txtTotal_pendiente)
        Me.Controls.Add(Me.cmdSalir)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.txtTotal_neto)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.txtTotal_pagos)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.txtTotal_ventanilla)
        Me.Controls.Add(Me.txtTotal_macro)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.GroupBox3)
        Me.Name = "frmMovimientosPagosVentanilla"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Pagos por ventanilla"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        CType(Me.dg, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GroupBox1 As System.windows.forms.GroupBox
    Friend WithEvents lv As System.windows.forms.ListView
    Friend WithEvents lvcDetalle As System.windows.forms.ColumnHeader
    Friend WithEvents lvcLegajos As System.windows.forms.ColumnHeader
    Friend WithEvents lvcTotal As System.windows.forms.ColumnHeader
    Friend WithEvents lvcNumero As System.windows.forms.ColumnHeader
    Friend WithEvents cmdNuevo As System.windows.forms.Button
    Friend WithEvents cmdModificar As System.windows.forms.Button
    Friend WithEvents cmdBorrar As System.windows.forms.Button
    Friend WithEvents GroupBox2 As System.windows.forms.GroupBox
    Friend WithEvents cmdQuitar As System.windows.forms.Button
    Friend WithEvents cmdAgregar As System.windows.forms.Button
    Friend WithEvents dg As System.windows.forms.DataGridView
    Friend WithEvents cmdSalir As System.windows.forms.Button
    Friend WithEvents cmdAgregarGrupo As System.windows.forms.Button
    Friend WithEvents cmdListaErrores As System.windows.forms.Button
    Friend WithEvents cmdBorrarTodo As System.windows.forms.Button
    Friend WithEvents txtRegistros As System.windows.forms.Label
    Friend WithEvents Label1 As System.windows.forms.Label
    Friend WithEvents SaveFileDialogo As System.windows.forms.SaveFileDialog
    Friend WithEvents txtTotal As System.windows.forms.Label
    Friend WithEvents Label3 As System.windows.forms.Label
    Friend WithEvents cmdImprimirListadoCambio As System.windows.forms.Button
    Friend WithEvents cmdExportarXLSX As System.windows.forms.Button
    Friend WithEvents SaveDlg As System.windows.forms.SaveFileDialog
    Friend WithEvents ColumnHeader1 As System.windows.forms.ColumnHeader
    Friend WithEvents dgcLegajo As System.windows.forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcNombre As System.windows.forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcNumero_documento As System.windows.forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcImporte As System.windows.forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcGrupo As System.windows.forms.DataGridViewTextBoxColumn
    Friend WithEvents cmdPlanillaFirmas As System.windows.forms.Button
    Friend WithEvents txtTotal_pendiente As System.windows.forms.Label
    Friend WithEvents Label12 As System.windows.forms.Label
    Friend WithEvents txtTotal_neto As System.windows.forms.Label
    Friend WithEvents Label10 As System.windows.forms.Label
    Friend WithEvents txtTotal_pagos As System.windows.forms.Label
    Friend WithEvents Label8 As System.windows.forms.Label
    Friend WithEvents txtTotal_ventanilla As System.windows.forms.Label
    Friend WithEvents Label6 As System.windows.forms.Label
    Friend WithEvents txtTotal_macro As System.windows.forms.Label
    Friend WithEvents Label2 As System.windows.forms.Label
    Friend WithEvents GroupBox3 As System.windows.forms.GroupBox
    Friend WithEvents cmdBuscarPeriodo As System.windows.forms.Button
    Friend WithEvents txtPeriodo As System.windows.forms.MaskedTextBox
    Friend WithEvents txtDescripcion_periodo As System.windows.forms.Label
    Friend WithEvents Label4 As System.windows.forms.Label
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents lvcFecha_pago As System.Windows.Forms.ColumnHeader
    Friend WithEvents cmdReciboAnticipo As System.Windows.Forms.Button
    Friend WithEvents lvcTipo_pago As System.Windows.Forms.ColumnHeader
    Friend WithEvents lvcForma_pago As System.Windows.Forms.ColumnHeader
End Class
