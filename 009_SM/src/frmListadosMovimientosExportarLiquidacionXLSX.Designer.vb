<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmListadosMovimientosExportarLiquidacionXLSX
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
        Me.components = New System.ComponentModel.Container()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.NuevaToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.GuardarToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.GuardarComoToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.EliminarToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.GenerarToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.SalirToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtPeriodo = New System.Windows.Forms.MaskedTextBox()
        Me.cmdBuscarPeriodo = New System.Windows.Forms.Button()
        Me.txtDescripcion = New System.Windows.Forms.Label()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.lvPlantillas = New System.Windows.Forms.ListView()
        Me.lvcPlantilla = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.tc = New System.Windows.Forms.TabControl()
        Me.TabPageColumnas = New System.Windows.Forms.TabPage()
        Me.TabPagePropiedades = New System.Windows.Forms.TabPage()
        Me.dgColumnas = New System.Windows.Forms.DataGridView()
        Me.dgcCampo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcLeyenda = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcTipo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcTotaliza = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.cmdAgregarCampos = New System.Windows.Forms.Button()
        Me.cmdAgregarTipoConceptos = New System.Windows.Forms.Button()
        Me.cmdAgregarTotalTipo = New System.Windows.Forms.Button()
        Me.cmdAgregarCampoCalculado = New System.Windows.Forms.Button()
        Me.cmdAgregarAutosuma = New System.Windows.Forms.Button()
        Me.cmdQuitar = New System.Windows.Forms.Button()
        Me.cmdSubir = New System.Windows.Forms.Button()
        Me.cmdBajar = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtTitulo1 = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtTitulo2 = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtTitulo3 = New System.Windows.Forms.TextBox()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.cboOrientacion = New System.Windows.Forms.ComboBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.cboTamanoPapel = New System.Windows.Forms.ComboBox()
        Me.optAjustePorcentaje = New System.Windows.Forms.RadioButton()
        Me.txtAjustarPorcentaje = New System.Windows.Forms.NumericUpDown()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.optAjustePaginas = New System.Windows.Forms.RadioButton()
        Me.txtAjustarAncho = New System.Windows.Forms.NumericUpDown()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtAjustarLargo = New System.Windows.Forms.NumericUpDown()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.cboFuente = New System.Windows.Forms.ComboBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.txtTamanoFuente = New System.Windows.Forms.NumericUpDown()
        Me.chkSombrearTitulos = New System.Windows.Forms.CheckBox()
        Me.chkSombrearIntercalado = New System.Windows.Forms.CheckBox()
        Me.chkSombrearTotales = New System.Windows.Forms.CheckBox()
        Me.chkSepararColumnas = New System.Windows.Forms.CheckBox()
        Me.chkSepararFilas = New System.Windows.Forms.CheckBox()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.cboOrden = New System.Windows.Forms.ComboBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.cboGrupo = New System.Windows.Forms.ComboBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.txtFiltro = New System.Windows.Forms.TextBox()
        Me.cmdFiltro = New System.Windows.Forms.Button()
        Me.chkTotalesFila = New System.Windows.Forms.CheckBox()
        Me.SaveDlg = New System.Windows.Forms.SaveFileDialog()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.PlantillaToolStripStatusLabel = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripProgressBar = New System.Windows.Forms.ToolStripProgressBar()
        Me.cmdSalir = New System.Windows.Forms.Button()
        Me.ToolStrip1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.tc.SuspendLayout()
        Me.TabPageColumnas.SuspendLayout()
        Me.TabPagePropiedades.SuspendLayout()
        CType(Me.dgColumnas, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox4.SuspendLayout()
        CType(Me.txtAjustarPorcentaje, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtAjustarAncho, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtAjustarLargo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox5.SuspendLayout()
        CType(Me.txtTamanoFuente, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox6.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NuevaToolStripButton, Me.ToolStripSeparator1, Me.GuardarToolStripButton, Me.GuardarComoToolStripButton, Me.ToolStripSeparator2, Me.EliminarToolStripButton, Me.ToolStripSeparator3, Me.GenerarToolStripButton, Me.ToolStripSeparator4, Me.SalirToolStripButton})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(984, 25)
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'NuevaToolStripButton
        '
        Me.NuevaToolStripButton.Image = My.Resources.Resources.document_new
        Me.NuevaToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.NuevaToolStripButton.Name = "NuevaToolStripButton"
        Me.NuevaToolStripButton.Size = New System.Drawing.Size(66, 22)
        Me.NuevaToolStripButton.Text = "&Nueva"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 25)
        '
        'GuardarToolStripButton
        '
        Me.GuardarToolStripButton.Image = My.Resources.Resources.disk_blue
        Me.GuardarToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.GuardarToolStripButton.Name = "GuardarToolStripButton"
        Me.GuardarToolStripButton.Size = New System.Drawing.Size(80, 22)
        Me.GuardarToolStripButton.Text = "&Guardar"
        '
        'GuardarComoToolStripButton
        '
        Me.GuardarComoToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.GuardarComoToolStripButton.Name = "GuardarComoToolStripButton"
        Me.GuardarComoToolStripButton.Size = New System.Drawing.Size(97, 22)
        Me.GuardarComoToolStripButton.Text = "Guardar &como"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 25)
        '
        'EliminarToolStripButton
        '
        Me.EliminarToolStripButton.Image = My.Resources.Resources.Delete
        Me.EliminarToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.EliminarToolStripButton.Name = "EliminarToolStripButton"
        Me.EliminarToolStripButton.Size = New System.Drawing.Size(87, 22)
        Me.EliminarToolStripButton.Text = "E&liminar"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 25)
        '
        'GenerarToolStripButton
        '
        Me.GenerarToolStripButton.Image = My.Resources.Resources.Excel1
        Me.GenerarToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.GenerarToolStripButton.Name = "GenerarToolStripButton"
        Me.GenerarToolStripButton.Size = New System.Drawing.Size(115, 22)
        Me.GenerarToolStripButton.Text = "&Generar XLSX"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 25)
        '
        'SalirToolStripButton
        '
        Me.SalirToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.SalirToolStripButton.Name = "SalirToolStripButton"
        Me.SalirToolStripButton.Size = New System.Drawing.Size(48, 22)
        Me.SalirToolStripButton.Text = "&Salir"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.txtDescripcion)
        Me.GroupBox2.Controls.Add(Me.cmdBuscarPeriodo)
        Me.GroupBox2.Controls.Add(Me.txtPeriodo)
        Me.GroupBox2.Controls.Add(Me.Label1)
        Me.GroupBox2.Location = New System.Drawing.Point(9, 31)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(964, 42)
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = ""
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(7, 17)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(78, 13)
        Me.Label1.Text = "Liquidación: "
        '
        'txtPeriodo
        '
        Me.txtPeriodo.Location = New System.Drawing.Point(95, 14)
        Me.txtPeriodo.Name = "txtPeriodo"
        Me.txtPeriodo.Size = New System.Drawing.Size(70, 20)
        Me.txtPeriodo.Mask = "0000/00-00"
        Me.txtPeriodo.TabIndex = 0
        '
        'cmdBuscarPeriodo
        '
        Me.cmdBuscarPeriodo.BackgroundImage = My.Resources.Resources.CP_09
        Me.cmdBuscarPeriodo.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdBuscarPeriodo.FlatAppearance.BorderSize = 0
        Me.cmdBuscarPeriodo.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdBuscarPeriodo.Location = New System.Drawing.Point(169, 15)
        Me.cmdBuscarPeriodo.Name = "cmdBuscarPeriodo"
        Me.cmdBuscarPeriodo.Size = New System.Drawing.Size(20, 18)
        Me.cmdBuscarPeriodo.TabIndex = 1
        Me.cmdBuscarPeriodo.TabStop = False
        Me.cmdBuscarPeriodo.UseVisualStyleBackColor = True
        '
        'txtDescripcion
        '
        Me.txtDescripcion.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtDescripcion.Location = New System.Drawing.Point(201, 14)
        Me.txtDescripcion.Name = "txtDescripcion"
        Me.txtDescripcion.Size = New System.Drawing.Size(748, 20)
        Me.txtDescripcion.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GroupBox3
        '
        Me.GroupBox3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.GroupBox3.Controls.Add(Me.lvPlantillas)
        Me.GroupBox3.Location = New System.Drawing.Point(9, 79)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(220, 490)
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Plantillas"
        '
        'lvPlantillas
        '
        Me.lvPlantillas.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lvPlantillas.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.lvcPlantilla})
        Me.lvPlantillas.FullRowSelect = True
        Me.lvPlantillas.GridLines = True
        Me.lvPlantillas.HideSelection = False
        Me.lvPlantillas.Location = New System.Drawing.Point(6, 19)
        Me.lvPlantillas.Name = "lvPlantillas"
        Me.lvPlantillas.Size = New System.Drawing.Size(208, 465)
        Me.lvPlantillas.UseCompatibleStateImageBehavior = False
        Me.lvPlantillas.View = System.Windows.Forms.View.Details
        Me.lvPlantillas.MultiSelect = False
        '
        'lvcPlantilla
        '
        Me.lvcPlantilla.Text = "NOMBRE"
        Me.lvcPlantilla.Width = 200
        '
        'tc
        '
        Me.tc.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tc.Controls.Add(Me.TabPagePropiedades)
        Me.tc.Controls.Add(Me.TabPageColumnas)
        Me.tc.Location = New System.Drawing.Point(235, 79)
        Me.tc.Name = "tc"
        Me.tc.SelectedIndex = 0
        Me.tc.Size = New System.Drawing.Size(738, 490)
        '
        'TabPageColumnas
        '
        Me.TabPageColumnas.Controls.Add(Me.cmdBajar)
        Me.TabPageColumnas.Controls.Add(Me.cmdSubir)
        Me.TabPageColumnas.Controls.Add(Me.cmdQuitar)
        Me.TabPageColumnas.Controls.Add(Me.cmdAgregarAutosuma)
        Me.TabPageColumnas.Controls.Add(Me.cmdAgregarCampoCalculado)
        Me.TabPageColumnas.Controls.Add(Me.cmdAgregarTotalTipo)
        Me.TabPageColumnas.Controls.Add(Me.cmdAgregarTipoConceptos)
        Me.TabPageColumnas.Controls.Add(Me.cmdAgregarCampos)
        Me.TabPageColumnas.Controls.Add(Me.dgColumnas)
        Me.TabPageColumnas.Location = New System.Drawing.Point(4, 22)
        Me.TabPageColumnas.Name = "TabPageColumnas"
        Me.TabPageColumnas.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageColumnas.Size = New System.Drawing.Size(730, 464)
        Me.TabPageColumnas.Text = "Columnas"
        Me.TabPageColumnas.UseVisualStyleBackColor = True
        '
        'TabPagePropiedades
        '
        Me.TabPagePropiedades.Controls.Add(Me.GroupBox6)
        Me.TabPagePropiedades.Controls.Add(Me.GroupBox5)
        Me.TabPagePropiedades.Controls.Add(Me.GroupBox4)
        Me.TabPagePropiedades.Controls.Add(Me.txtTitulo3)
        Me.TabPagePropiedades.Controls.Add(Me.Label5)
        Me.TabPagePropiedades.Controls.Add(Me.txtTitulo2)
        Me.TabPagePropiedades.Controls.Add(Me.Label4)
        Me.TabPagePropiedades.Controls.Add(Me.txtTitulo1)
        Me.TabPagePropiedades.Controls.Add(Me.Label3)
        Me.TabPagePropiedades.Location = New System.Drawing.Point(4, 22)
        Me.TabPagePropiedades.Name = "TabPagePropiedades"
        Me.TabPagePropiedades.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPagePropiedades.Size = New System.Drawing.Size(730, 464)
        Me.TabPagePropiedades.Text = "Propiedades"
        Me.TabPagePropiedades.UseVisualStyleBackColor = True
        '
        'dgColumnas
        '
        Me.dgColumnas.AllowUserToAddRows = False
        Me.dgColumnas.AllowUserToDeleteRows = False
        Me.dgColumnas.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgColumnas.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgColumnas.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dgcCampo, Me.dgcLeyenda, Me.dgcTipo, Me.dgcTotaliza})
        Me.dgColumnas.Location = New System.Drawing.Point(3, 3)
        Me.dgColumnas.Name = "dgColumnas"
        Me.dgColumnas.Size = New System.Drawing.Size(560, 454)
        Me.dgColumnas.MultiSelect = False
        Me.dgColumnas.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'dgcCampo
        '
        Me.dgcCampo.DataPropertyName = "CAMPO"
        Me.dgcCampo.HeaderText = "CAMPO"
        Me.dgcCampo.Name = "dgcCampo"
        Me.dgcCampo.ReadOnly = True
        Me.dgcCampo.Width = 150
        '
        'dgcLeyenda
        '
        Me.dgcLeyenda.DataPropertyName = "LEYENDA"
        Me.dgcLeyenda.HeaderText = "LEYENDA"
        Me.dgcLeyenda.Name = "dgcLeyenda"
        Me.dgcLeyenda.Width = 230
        '
        'dgcTipo
        '
        Me.dgcTipo.DataPropertyName = "TIPO"
        Me.dgcTipo.HeaderText = "TIPO"
        Me.dgcTipo.Name = "dgcTipo"
        Me.dgcTipo.ReadOnly = True
        Me.dgcTipo.Width = 130
        '
        'dgcTotaliza
        '
        Me.dgcTotaliza.DataPropertyName = "TOTALIZA"
        Me.dgcTotaliza.HeaderText = "TOTALIZA"
        Me.dgcTotaliza.Name = "dgcTotaliza"
        Me.dgcTotaliza.Width = 60
        '
        'cmdAgregarCampos
        '
        Me.cmdAgregarCampos.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdAgregarCampos.Location = New System.Drawing.Point(569, 3)
        Me.cmdAgregarCampos.Name = "cmdAgregarCampos"
        Me.cmdAgregarCampos.Size = New System.Drawing.Size(156, 27)
        Me.cmdAgregarCampos.Text = "Agregar campos"
        Me.cmdAgregarCampos.UseVisualStyleBackColor = True
        '
        'cmdAgregarTipoConceptos
        '
        Me.cmdAgregarTipoConceptos.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdAgregarTipoConceptos.Location = New System.Drawing.Point(569, 35)
        Me.cmdAgregarTipoConceptos.Name = "cmdAgregarTipoConceptos"
        Me.cmdAgregarTipoConceptos.Size = New System.Drawing.Size(156, 27)
        Me.cmdAgregarTipoConceptos.Text = "Agregar tipo de conceptos"
        Me.cmdAgregarTipoConceptos.UseVisualStyleBackColor = True
        '
        'cmdAgregarTotalTipo
        '
        Me.cmdAgregarTotalTipo.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdAgregarTotalTipo.Location = New System.Drawing.Point(569, 67)
        Me.cmdAgregarTotalTipo.Name = "cmdAgregarTotalTipo"
        Me.cmdAgregarTotalTipo.Size = New System.Drawing.Size(156, 27)
        Me.cmdAgregarTotalTipo.Text = "Agregar total por tipo"
        Me.cmdAgregarTotalTipo.UseVisualStyleBackColor = True
        '
        'cmdAgregarCampoCalculado
        '
        Me.cmdAgregarCampoCalculado.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdAgregarCampoCalculado.Location = New System.Drawing.Point(569, 99)
        Me.cmdAgregarCampoCalculado.Name = "cmdAgregarCampoCalculado"
        Me.cmdAgregarCampoCalculado.Size = New System.Drawing.Size(156, 27)
        Me.cmdAgregarCampoCalculado.Text = "Agregar campo calculado"
        Me.cmdAgregarCampoCalculado.UseVisualStyleBackColor = True
        '
        'cmdAgregarAutosuma
        '
        Me.cmdAgregarAutosuma.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdAgregarAutosuma.Location = New System.Drawing.Point(569, 131)
        Me.cmdAgregarAutosuma.Name = "cmdAgregarAutosuma"
        Me.cmdAgregarAutosuma.Size = New System.Drawing.Size(156, 27)
        Me.cmdAgregarAutosuma.Text = "Agregar autosuma"
        Me.cmdAgregarAutosuma.UseVisualStyleBackColor = True
        '
        'cmdQuitar
        '
        Me.cmdQuitar.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdQuitar.Location = New System.Drawing.Point(569, 177)
        Me.cmdQuitar.Name = "cmdQuitar"
        Me.cmdQuitar.Size = New System.Drawing.Size(156, 27)
        Me.cmdQuitar.Text = "Quitar"
        Me.cmdQuitar.UseVisualStyleBackColor = True
        '
        'cmdSubir
        '
        Me.cmdSubir.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdSubir.Location = New System.Drawing.Point(569, 209)
        Me.cmdSubir.Name = "cmdSubir"
        Me.cmdSubir.Size = New System.Drawing.Size(156, 27)
        Me.cmdSubir.Text = "Subir"
        Me.cmdSubir.UseVisualStyleBackColor = True
        '
        'cmdBajar
        '
        Me.cmdBajar.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdBajar.Location = New System.Drawing.Point(569, 241)
        Me.cmdBajar.Name = "cmdBajar"
        Me.cmdBajar.Size = New System.Drawing.Size(156, 27)
        Me.cmdBajar.Text = "Bajar"
        Me.cmdBajar.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(10, 14)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(54, 13)
        Me.Label3.Text = "Título 1:"
        '
        'txtTitulo1
        '
        Me.txtTitulo1.Location = New System.Drawing.Point(120, 11)
        Me.txtTitulo1.Name = "txtTitulo1"
        Me.txtTitulo1.Size = New System.Drawing.Size(590, 20)
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(10, 40)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(54, 13)
        Me.Label4.Text = "Título 2:"
        '
        'txtTitulo2
        '
        Me.txtTitulo2.Location = New System.Drawing.Point(120, 37)
        Me.txtTitulo2.Name = "txtTitulo2"
        Me.txtTitulo2.Size = New System.Drawing.Size(590, 20)
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(10, 66)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(54, 13)
        Me.Label5.Text = "Título 3:"
        '
        'txtTitulo3
        '
        Me.txtTitulo3.Location = New System.Drawing.Point(120, 63)
        Me.txtTitulo3.Name = "txtTitulo3"
        Me.txtTitulo3.Size = New System.Drawing.Size(590, 20)
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.Label10)
        Me.GroupBox4.Controls.Add(Me.txtAjustarLargo)
        Me.GroupBox4.Controls.Add(Me.Label9)
        Me.GroupBox4.Controls.Add(Me.txtAjustarAncho)
        Me.GroupBox4.Controls.Add(Me.optAjustePaginas)
        Me.GroupBox4.Controls.Add(Me.Label8)
        Me.GroupBox4.Controls.Add(Me.txtAjustarPorcentaje)
        Me.GroupBox4.Controls.Add(Me.optAjustePorcentaje)
        Me.GroupBox4.Controls.Add(Me.cboTamanoPapel)
        Me.GroupBox4.Controls.Add(Me.Label7)
        Me.GroupBox4.Controls.Add(Me.cboOrientacion)
        Me.GroupBox4.Controls.Add(Me.Label6)
        Me.GroupBox4.Location = New System.Drawing.Point(10, 95)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(350, 160)
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Página"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(10, 22)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(72, 13)
        Me.Label6.Text = "Orientación:"
        '
        'cboOrientacion
        '
        Me.cboOrientacion.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboOrientacion.FormattingEnabled = True
        Me.cboOrientacion.Items.AddRange(New Object() {"VERTICAL", "HORIZONTAL"})
        Me.cboOrientacion.Location = New System.Drawing.Point(110, 19)
        Me.cboOrientacion.Name = "cboOrientacion"
        Me.cboOrientacion.Size = New System.Drawing.Size(150, 21)
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(10, 49)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(36, 13)
        Me.Label7.Text = "Papel:"
        '
        'cboTamanoPapel
        '
        Me.cboTamanoPapel.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTamanoPapel.FormattingEnabled = True
        Me.cboTamanoPapel.Items.AddRange(New Object() {"OFICIO", "A4", "EJECUTIVO"})
        Me.cboTamanoPapel.Location = New System.Drawing.Point(110, 46)
        Me.cboTamanoPapel.Name = "cboTamanoPapel"
        Me.cboTamanoPapel.Size = New System.Drawing.Size(150, 21)
        '
        'optAjustePorcentaje
        '
        Me.optAjustePorcentaje.AutoSize = True
        Me.optAjustePorcentaje.Checked = True
        Me.optAjustePorcentaje.Location = New System.Drawing.Point(10, 78)
        Me.optAjustePorcentaje.Name = "optAjustePorcentaje"
        Me.optAjustePorcentaje.Size = New System.Drawing.Size(80, 17)
        Me.optAjustePorcentaje.TabStop = True
        Me.optAjustePorcentaje.Text = "Ajustar al"
        Me.optAjustePorcentaje.UseVisualStyleBackColor = True
        '
        'txtAjustarPorcentaje
        '
        Me.txtAjustarPorcentaje.Location = New System.Drawing.Point(110, 76)
        Me.txtAjustarPorcentaje.Maximum = New Decimal(New Integer() {400, 0, 0, 0})
        Me.txtAjustarPorcentaje.Minimum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.txtAjustarPorcentaje.Name = "txtAjustarPorcentaje"
        Me.txtAjustarPorcentaje.Size = New System.Drawing.Size(60, 20)
        Me.txtAjustarPorcentaje.Value = New Decimal(New Integer() {100, 0, 0, 0})
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(176, 80)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(114, 13)
        Me.Label8.Text = "% del tamaño normal"
        '
        'optAjustePaginas
        '
        Me.optAjustePaginas.AutoSize = True
        Me.optAjustePaginas.Location = New System.Drawing.Point(10, 106)
        Me.optAjustePaginas.Name = "optAjustePaginas"
        Me.optAjustePaginas.Size = New System.Drawing.Size(80, 17)
        Me.optAjustePaginas.TabStop = True
        Me.optAjustePaginas.Text = "Ajustar a"
        Me.optAjustePaginas.UseVisualStyleBackColor = True
        '
        'txtAjustarAncho
        '
        Me.txtAjustarAncho.Location = New System.Drawing.Point(110, 104)
        Me.txtAjustarAncho.Maximum = New Decimal(New Integer() {99, 0, 0, 0})
        Me.txtAjustarAncho.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.txtAjustarAncho.Name = "txtAjustarAncho"
        Me.txtAjustarAncho.Size = New System.Drawing.Size(60, 20)
        Me.txtAjustarAncho.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(176, 108)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(120, 13)
        Me.Label9.Text = "páginas de ancho por"
        '
        'txtAjustarLargo
        '
        Me.txtAjustarLargo.Location = New System.Drawing.Point(110, 130)
        Me.txtAjustarLargo.Maximum = New Decimal(New Integer() {9999, 0, 0, 0})
        Me.txtAjustarLargo.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.txtAjustarLargo.Name = "txtAjustarLargo"
        Me.txtAjustarLargo.Size = New System.Drawing.Size(60, 20)
        Me.txtAjustarLargo.Value = New Decimal(New Integer() {9999, 0, 0, 0})
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(176, 134)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(42, 13)
        Me.Label10.Text = "de alto"
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.chkSepararFilas)
        Me.GroupBox5.Controls.Add(Me.chkSepararColumnas)
        Me.GroupBox5.Controls.Add(Me.chkSombrearTotales)
        Me.GroupBox5.Controls.Add(Me.chkSombrearIntercalado)
        Me.GroupBox5.Controls.Add(Me.chkSombrearTitulos)
        Me.GroupBox5.Controls.Add(Me.txtTamanoFuente)
        Me.GroupBox5.Controls.Add(Me.Label12)
        Me.GroupBox5.Controls.Add(Me.cboFuente)
        Me.GroupBox5.Controls.Add(Me.Label11)
        Me.GroupBox5.Location = New System.Drawing.Point(370, 95)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(340, 160)
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Formato"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(10, 22)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(42, 13)
        Me.Label11.Text = "Fuente:"
        '
        'cboFuente
        '
        Me.cboFuente.FormattingEnabled = True
        Me.cboFuente.Items.AddRange(New Object() {"Arial", "Calibri", "Courier New", "Tahoma", "Times New Roman", "Verdana"})
        Me.cboFuente.Location = New System.Drawing.Point(90, 19)
        Me.cboFuente.Name = "cboFuente"
        Me.cboFuente.Size = New System.Drawing.Size(150, 21)
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(250, 22)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(42, 13)
        Me.Label12.Text = "Tamaño:"
        '
        'txtTamanoFuente
        '
        Me.txtTamanoFuente.Location = New System.Drawing.Point(300, 19)
        Me.txtTamanoFuente.Maximum = New Decimal(New Integer() {72, 0, 0, 0})
        Me.txtTamanoFuente.Minimum = New Decimal(New Integer() {6, 0, 0, 0})
        Me.txtTamanoFuente.Name = "txtTamanoFuente"
        Me.txtTamanoFuente.Size = New System.Drawing.Size(34, 20)
        Me.txtTamanoFuente.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'chkSombrearTitulos
        '
        Me.chkSombrearTitulos.AutoSize = True
        Me.chkSombrearTitulos.Location = New System.Drawing.Point(10, 48)
        Me.chkSombrearTitulos.Name = "chkSombrearTitulos"
        Me.chkSombrearTitulos.Size = New System.Drawing.Size(200, 17)
        Me.chkSombrearTitulos.Text = "Sombrear los títulos de columna"
        Me.chkSombrearTitulos.UseVisualStyleBackColor = True
        '
        'chkSombrearIntercalado
        '
        Me.chkSombrearIntercalado.AutoSize = True
        Me.chkSombrearIntercalado.Location = New System.Drawing.Point(10, 70)
        Me.chkSombrearIntercalado.Name = "chkSombrearIntercalado"
        Me.chkSombrearIntercalado.Size = New System.Drawing.Size(200, 17)
        Me.chkSombrearIntercalado.Text = "Sombrear filas intercaladas"
        Me.chkSombrearIntercalado.UseVisualStyleBackColor = True
        '
        'chkSombrearTotales
        '
        Me.chkSombrearTotales.AutoSize = True
        Me.chkSombrearTotales.Location = New System.Drawing.Point(10, 92)
        Me.chkSombrearTotales.Name = "chkSombrearTotales"
        Me.chkSombrearTotales.Size = New System.Drawing.Size(200, 17)
        Me.chkSombrearTotales.Text = "Sombrear los totales de columna"
        Me.chkSombrearTotales.UseVisualStyleBackColor = True
        '
        'chkSepararColumnas
        '
        Me.chkSepararColumnas.AutoSize = True
        Me.chkSepararColumnas.Location = New System.Drawing.Point(10, 114)
        Me.chkSepararColumnas.Name = "chkSepararColumnas"
        Me.chkSepararColumnas.Size = New System.Drawing.Size(200, 17)
        Me.chkSepararColumnas.Text = "Separar columnas con líneas"
        Me.chkSepararColumnas.UseVisualStyleBackColor = True
        '
        'chkSepararFilas
        '
        Me.chkSepararFilas.AutoSize = True
        Me.chkSepararFilas.Location = New System.Drawing.Point(10, 136)
        Me.chkSepararFilas.Name = "chkSepararFilas"
        Me.chkSepararFilas.Size = New System.Drawing.Size(200, 17)
        Me.chkSepararFilas.Text = "Separar filas con líneas"
        Me.chkSepararFilas.UseVisualStyleBackColor = True
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.chkTotalesFila)
        Me.GroupBox6.Controls.Add(Me.cmdFiltro)
        Me.GroupBox6.Controls.Add(Me.txtFiltro)
        Me.GroupBox6.Controls.Add(Me.Label15)
        Me.GroupBox6.Controls.Add(Me.cboGrupo)
        Me.GroupBox6.Controls.Add(Me.Label14)
        Me.GroupBox6.Controls.Add(Me.cboOrden)
        Me.GroupBox6.Controls.Add(Me.Label13)
        Me.GroupBox6.Location = New System.Drawing.Point(10, 262)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(700, 120)
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "Datos"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(10, 22)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(72, 13)
        Me.Label13.Text = "Ordenar por:"
        '
        'cboOrden
        '
        Me.cboOrden.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboOrden.FormattingEnabled = True
        Me.cboOrden.Items.AddRange(New Object() {"", "LEGAJO", "NOMBRE", "CUIL", "CODIGO_AREA", "DESCRIPCION_AREA", "CODIGO_CATEGORIA", "DESCRIPCION_CATEGORIA", "CODIGO_CONVENIO", "DESCRIPCION_CONVENIO", "CODIGO_SITUACION", "DESCRIPCION_SITUACION", "CODIGO_PARTICION", "CORTE_CONTROL"})
        Me.cboOrden.Location = New System.Drawing.Point(110, 19)
        Me.cboOrden.Name = "cboOrden"
        Me.cboOrden.Size = New System.Drawing.Size(220, 21)
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(350, 22)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(78, 13)
        Me.Label14.Text = "Una hoja por:"
        '
        'cboGrupo
        '
        Me.cboGrupo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboGrupo.FormattingEnabled = True
        Me.cboGrupo.Items.AddRange(New Object() {"", "LEGAJO", "NOMBRE", "CUIL", "CODIGO_AREA", "DESCRIPCION_AREA", "CODIGO_CATEGORIA", "DESCRIPCION_CATEGORIA", "CODIGO_CONVENIO", "DESCRIPCION_CONVENIO", "CODIGO_SITUACION", "DESCRIPCION_SITUACION", "CODIGO_PARTICION", "CORTE_CONTROL"})
        Me.cboGrupo.Location = New System.Drawing.Point(450, 19)
        Me.cboGrupo.Name = "cboGrupo"
        Me.cboGrupo.Size = New System.Drawing.Size(220, 21)
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(10, 52)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(42, 13)
        Me.Label15.Text = "Filtro:"
        '
        'txtFiltro
        '
        Me.txtFiltro.Location = New System.Drawing.Point(110, 49)
        Me.txtFiltro.Name = "txtFiltro"
        Me.txtFiltro.Size = New System.Drawing.Size(530, 20)
        '
        'cmdFiltro
        '
        Me.cmdFiltro.Location = New System.Drawing.Point(646, 47)
        Me.cmdFiltro.Name = "cmdFiltro"
        Me.cmdFiltro.Size = New System.Drawing.Size(24, 23)
        Me.cmdFiltro.Text = "..."
        Me.cmdFiltro.UseVisualStyleBackColor = True
        '
        'chkTotalesFila
        '
        Me.chkTotalesFila.AutoSize = True
        Me.chkTotalesFila.Location = New System.Drawing.Point(110, 80)
        Me.chkTotalesFila.Name = "chkTotalesFila"
        Me.chkTotalesFila.Size = New System.Drawing.Size(220, 17)
        Me.chkTotalesFila.Text = "Totalizar al pie de cada columna"
        Me.chkTotalesFila.UseVisualStyleBackColor = True
        '
        'SaveDlg
        '
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1, Me.PlantillaToolStripStatusLabel, Me.ToolStripProgressBar})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 578)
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
        'PlantillaToolStripStatusLabel
        '
        Me.PlantillaToolStripStatusLabel.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Left
        Me.PlantillaToolStripStatusLabel.Name = "PlantillaToolStripStatusLabel"
        Me.PlantillaToolStripStatusLabel.Size = New System.Drawing.Size(120, 17)
        Me.PlantillaToolStripStatusLabel.Text = "Plantilla nueva"
        '
        'ToolStripProgressBar
        '
        Me.ToolStripProgressBar.Name = "ToolStripProgressBar"
        Me.ToolStripProgressBar.Size = New System.Drawing.Size(300, 16)
        Me.ToolStripProgressBar.Visible = False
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
        'frmListadosMovimientosExportarLiquidacionXLSX
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmdSalir
        Me.ClientSize = New System.Drawing.Size(984, 600)
        Me.Controls.Add(Me.cmdSalir)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.tc)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Name = "frmListadosMovimientosExportarLiquidacionXLSX"
        Me.Text = "Exportar liquidación a Microsoft Excel"
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.tc.ResumeLayout(False)
        Me.tc.PerformLayout()
        Me.TabPageColumnas.ResumeLayout(False)
        Me.TabPageColumnas.PerformLayout()
        Me.TabPagePropiedades.ResumeLayout(False)
        Me.TabPagePropiedades.PerformLayout()
        CType(Me.dgColumnas, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        CType(Me.txtAjustarPorcentaje, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtAjustarAncho, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtAjustarLargo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        CType(Me.txtTamanoFuente, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents NuevaToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents GuardarToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents GuardarComoToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents EliminarToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents GenerarToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents SalirToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtPeriodo As System.Windows.Forms.MaskedTextBox
    Friend WithEvents cmdBuscarPeriodo As System.Windows.Forms.Button
    Friend WithEvents txtDescripcion As System.Windows.Forms.Label
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents lvPlantillas As System.Windows.Forms.ListView
    Friend WithEvents lvcPlantilla As System.Windows.Forms.ColumnHeader
    Friend WithEvents tc As System.Windows.Forms.TabControl
    Friend WithEvents TabPageColumnas As System.Windows.Forms.TabPage
    Friend WithEvents TabPagePropiedades As System.Windows.Forms.TabPage
    Friend WithEvents dgColumnas As System.Windows.Forms.DataGridView
    Friend WithEvents dgcCampo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcLeyenda As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcTipo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcTotaliza As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents cmdAgregarCampos As System.Windows.Forms.Button
    Friend WithEvents cmdAgregarTipoConceptos As System.Windows.Forms.Button
    Friend WithEvents cmdAgregarTotalTipo As System.Windows.Forms.Button
    Friend WithEvents cmdAgregarCampoCalculado As System.Windows.Forms.Button
    Friend WithEvents cmdAgregarAutosuma As System.Windows.Forms.Button
    Friend WithEvents cmdQuitar As System.Windows.Forms.Button
    Friend WithEvents cmdSubir As System.Windows.Forms.Button
    Friend WithEvents cmdBajar As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtTitulo1 As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtTitulo2 As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtTitulo3 As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents cboOrientacion As System.Windows.Forms.ComboBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents cboTamanoPapel As System.Windows.Forms.ComboBox
    Friend WithEvents optAjustePorcentaje As System.Windows.Forms.RadioButton
    Friend WithEvents txtAjustarPorcentaje As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents optAjustePaginas As System.Windows.Forms.RadioButton
    Friend WithEvents txtAjustarAncho As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtAjustarLargo As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents cboFuente As System.Windows.Forms.ComboBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents txtTamanoFuente As System.Windows.Forms.NumericUpDown
    Friend WithEvents chkSombrearTitulos As System.Windows.Forms.CheckBox
    Friend WithEvents chkSombrearIntercalado As System.Windows.Forms.CheckBox
    Friend WithEvents chkSombrearTotales As System.Windows.Forms.CheckBox
    Friend WithEvents chkSepararColumnas As System.Windows.Forms.CheckBox
    Friend WithEvents chkSepararFilas As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents cboOrden As System.Windows.Forms.ComboBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents cboGrupo As System.Windows.Forms.ComboBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents txtFiltro As System.Windows.Forms.TextBox
    Friend WithEvents cmdFiltro As System.Windows.Forms.Button
    Friend WithEvents chkTotalesFila As System.Windows.Forms.CheckBox
    Friend WithEvents SaveDlg As System.Windows.Forms.SaveFileDialog
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents PlantillaToolStripStatusLabel As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripProgressBar As System.Windows.Forms.ToolStripProgressBar
    Friend WithEvents cmdSalir As System.Windows.Forms.Button
End Class
