<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmListadosDeclaracionesJuradasRegimenInformacion27260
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
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.ProcesarToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ExportarToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.MailToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.SalirToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtPeriodo = New System.Windows.Forms.Label()
        Me.tc = New System.Windows.Forms.TabControl()
        Me.TabPagePadron = New System.Windows.Forms.TabPage()
        Me.TabPageExportado = New System.Windows.Forms.TabPage()
        Me.TabPageErrores = New System.Windows.Forms.TabPage()
        Me.dgPadron = New System.Windows.Forms.DataGridView()
        Me.dgcPadron_legajo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcPadron_cuil = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcPadron_nombre = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcPadron_actividad_empleado = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcPadron_masa_salarial_total = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcPadron_masa_salarial_remunerativa = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcPadron_masa_salarial_no_remunerativa = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcPadron_alicuota_aportes = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcPadron_alicuota_contribuciones = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgExportado = New System.Windows.Forms.DataGridView()
        Me.dgcExportado_legajo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcExportado_cuil = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcExportado_nombre = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcExportado_actividad_empleado = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcExportado_masa_salarial_total = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcExportado_masa_salarial_remunerativa = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcExportado_masa_salarial_no_remunerativa = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcExportado_alicuota_aportes = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcExportado_alicuota_contribuciones = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgErrores = New System.Windows.Forms.DataGridView()
        Me.dgcErrores_legajo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcErrores_cuil = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcErrores_nombre = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcErrores_descripcion_error = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcErrores_actividad_empleado = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcErrores_masa_salarial_total = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcErrores_masa_salarial_remunerativa = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcErrores_masa_salarial_no_remunerativa = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcErrores_alicuota_aportes = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcErrores_alicuota_contribuciones = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SaveDlg = New System.Windows.Forms.SaveFileDialog()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripProgressBar = New System.Windows.Forms.ToolStripProgressBar()
        Me.MailToolStripStatusLabel = New System.Windows.Forms.ToolStripStatusLabel()
        Me.cmdSalir = New System.Windows.Forms.Button()
        Me.ToolStrip1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.tc.SuspendLayout()
        Me.TabPagePadron.SuspendLayout()
        Me.TabPageExportado.SuspendLayout()
        Me.TabPageErrores.SuspendLayout()
        CType(Me.dgPadron, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgExportado, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgErrores, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.StatusStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ProcesarToolStripButton, Me.ToolStripSeparator1, Me.ExportarToolStripButton, Me.ToolStripSeparator2, Me.MailToolStripButton, Me.ToolStripSeparator3, Me.SalirToolStripButton})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(984, 25)
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'ProcesarToolStripButton
        '
        Me.ProcesarToolStripButton.Image = My.Resources.Resources.magic_wand2
        Me.ProcesarToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ProcesarToolStripButton.Name = "ProcesarToolStripButton"
        Me.ProcesarToolStripButton.Size = New System.Drawing.Size(87, 22)
        Me.ProcesarToolStripButton.Text = "&Procesar"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 25)
        '
        'ExportarToolStripButton
        '
        Me.ExportarToolStripButton.Image = My.Resources.Resources.disk_blue
        Me.ExportarToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ExportarToolStripButton.Name = "ExportarToolStripButton"
        Me.ExportarToolStripButton.Size = New System.Drawing.Size(87, 22)
        Me.ExportarToolStripButton.Text = "&Exportar"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 25)
        '
        'MailToolStripButton
        '
        Me.MailToolStripButton.Image = My.Resources.Resources.mail2
        Me.MailToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.MailToolStripButton.Name = "MailToolStripButton"
        Me.MailToolStripButton.Size = New System.Drawing.Size(59, 22)
        Me.MailToolStripButton.Text = "&Mail"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 25)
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
        Me.Label1.Size = New System.Drawing.Size(54, 13)
        Me.Label1.Text = "Período: "
        '
        'txtPeriodo
        '
        Me.txtPeriodo.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtPeriodo.Location = New System.Drawing.Point(95, 14)
        Me.txtPeriodo.Name = "txtPeriodo"
        Me.txtPeriodo.Size = New System.Drawing.Size(70, 20)
        Me.txtPeriodo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'tc
        '
        Me.tc.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tc.Controls.Add(Me.TabPageErrores)
        Me.tc.Controls.Add(Me.TabPageExportado)
        Me.tc.Controls.Add(Me.TabPagePadron)
        Me.tc.Location = New System.Drawing.Point(9, 79)
        Me.tc.Name = "tc"
        Me.tc.SelectedIndex = 0
        Me.tc.Size = New System.Drawing.Size(964, 436)
        '
        'TabPagePadron
        '
        Me.TabPagePadron.Controls.Add(Me.dgPadron)
        Me.TabPagePadron.Location = New System.Drawing.Point(4, 22)
        Me.TabPagePadron.Name = "TabPagePadron"
        Me.TabPagePadron.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPagePadron.Size = New System.Drawing.Size(956, 410)
        Me.TabPagePadron.Text = "Padrón"
        Me.TabPagePadron.UseVisualStyleBackColor = True
        '
        'TabPageExportado
        '
        Me.TabPageExportado.Controls.Add(Me.dgExportado)
        Me.TabPageExportado.Location = New System.Drawing.Point(4, 22)
        Me.TabPageExportado.Name = "TabPageExportado"
        Me.TabPageExportado.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageExportado.Size = New System.Drawing.Size(956, 410)
        Me.TabPageExportado.Text = "Exportados"
        Me.TabPageExportado.UseVisualStyleBackColor = True
        '
        'TabPageErrores
        '
        Me.TabPageErrores.Controls.Add(Me.dgErrores)
        Me.TabPageErrores.Location = New System.Drawing.Point(4, 22)
        Me.TabPageErrores.Name = "TabPageErrores"
        Me.TabPageErrores.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageErrores.Size = New System.Drawing.Size(956, 410)
        Me.TabPageErrores.Text = "Errores"
        Me.TabPageErrores.UseVisualStyleBackColor = True
        '
        'dgPadron
        '
        Me.dgPadron.AllowUserToAddRows = False
        Me.dgPadron.AllowUserToDeleteRows = False
        Me.dgPadron.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgPadron.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgPadron.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dgcPadron_legajo, Me.dgcPadron_cuil, Me.dgcPadron_nombre, Me.dgcPadron_actividad_empleado, Me.dgcPadron_masa_salarial_total, Me.dgcPadron_masa_salarial_remunerativa, Me.dgcPadron_masa_salarial_no_remunerativa, Me.dgcPadron_alicuota_aportes, Me.dgcPadron_alicuota_contribuciones})
        Me.dgPadron.Location = New System.Drawing.Point(3, 3)
        Me.dgPadron.Name = "dgPadron"
        Me.dgPadron.ReadOnly = True
        Me.dgPadron.Size = New System.Drawing.Size(950, 404)
        '
        'dgcPadron_legajo
        '
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.dgcPadron_legajo.DataPropertyName = "LEGAJO"
        Me.dgcPadron_legajo.DefaultCellStyle = DataGridViewCellStyle1
        Me.dgcPadron_legajo.HeaderText = "LEGAJO"
        Me.dgcPadron_legajo.Name = "dgcPadron_legajo"
        Me.dgcPadron_legajo.ReadOnly = True
        Me.dgcPadron_legajo.Width = 70
        '
        'dgcPadron_cuil
        '
        Me.dgcPadron_cuil.DataPropertyName = "CUIL"
        Me.dgcPadron_cuil.HeaderText = "CUIL"
        Me.dgcPadron_cuil.Name = "dgcPadron_cuil"
        Me.dgcPadron_cuil.ReadOnly = True
        '
        'dgcPadron_nombre
        '
        Me.dgcPadron_nombre.DataPropertyName = "NOMBRE"
        Me.dgcPadron_nombre.HeaderText = "NOMBRE"
        Me.dgcPadron_nombre.Name = "dgcPadron_nombre"
        Me.dgcPadron_nombre.ReadOnly = True
        Me.dgcPadron_nombre.Width = 220
        '
        'dgcPadron_actividad_empleado
        '
        Me.dgcPadron_actividad_empleado.DataPropertyName = "ACTIVIDAD_EMPLEADO"
        Me.dgcPadron_actividad_empleado.HeaderText = "ACTIVIDAD"
        Me.dgcPadron_actividad_empleado.Name = "dgcPadron_actividad_empleado"
        Me.dgcPadron_actividad_empleado.ReadOnly = True
        Me.dgcPadron_actividad_empleado.Width = 200
        '
        'dgcPadron_masa_salarial_total
        '
        DataGridViewCellStyle2.Format = "#,###,##0.00"
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.dgcPadron_masa_salarial_total.DataPropertyName = "MASA_SALARIAL_TOTAL"
        Me.dgcPadron_masa_salarial_total.DefaultCellStyle = DataGridViewCellStyle2
        Me.dgcPadron_masa_salarial_total.HeaderText = "MASA SALARIAL TOTAL"
        Me.dgcPadron_masa_salarial_total.Name = "dgcPadron_masa_salarial_total"
        Me.dgcPadron_masa_salarial_total.ReadOnly = True
        Me.dgcPadron_masa_salarial_total.Width = 110
        '
        'dgcPadron_masa_salarial_remunerativa
        '
        DataGridViewCellStyle3.Format = "#,###,##0.00"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.dgcPadron_masa_salarial_remunerativa.DataPropertyName = "MASA_SALARIAL_REMUNERATIVA"
        Me.dgcPadron_masa_salarial_remunerativa.DefaultCellStyle = DataGridViewCellStyle3
        Me.dgcPadron_masa_salarial_remunerativa.HeaderText = "MASA REMUNERATIVA"
        Me.dgcPadron_masa_salarial_remunerativa.Name = "dgcPadron_masa_salarial_remunerativa"
        Me.dgcPadron_masa_salarial_remunerativa.ReadOnly = True
        Me.dgcPadron_masa_salarial_remunerativa.Width = 110
        '
        'dgcPadron_masa_salarial_no_remunerativa
        '
        DataGridViewCellStyle4.Format = "#,###,##0.00"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.dgcPadron_masa_salarial_no_remunerativa.DataPropertyName = "MASA_SALARIAL_NO_REMUNERATIVA"
        Me.dgcPadron_masa_salarial_no_remunerativa.DefaultCellStyle = DataGridViewCellStyle4
        Me.dgcPadron_masa_salarial_no_remunerativa.HeaderText = "MASA NO REMUNERATIVA"
        Me.dgcPadron_masa_salarial_no_remunerativa.Name = "dgcPadron_masa_salarial_no_remunerativa"
        Me.dgcPadron_masa_salarial_no_remunerativa.ReadOnly = True
        Me.dgcPadron_masa_salarial_no_remunerativa.Width = 110
        '
        'dgcPadron_alicuota_aportes
        '
        DataGridViewCellStyle5.Format = "0.00"
        Me.dgcPadron_alicuota_aportes.DataPropertyName = "ALICUOTA_APORTES"
        Me.dgcPadron_alicuota_aportes.DefaultCellStyle = DataGridViewCellStyle5
        Me.dgcPadron_alicuota_aportes.HeaderText = "% APORTES"
        Me.dgcPadron_alicuota_aportes.Name = "dgcPadron_alicuota_aportes"
        Me.dgcPadron_alicuota_aportes.ReadOnly = True
        Me.dgcPadron_alicuota_aportes.Width = 70
        '
        'dgcPadron_alicuota_contribuciones
        '
        DataGridViewCellStyle6.Format = "0.00"
        Me.dgcPadron_alicuota_contribuciones.DataPropertyName = "ALICUOTA_CONTRIBUCIONES"
        Me.dgcPadron_alicuota_contribuciones.DefaultCellStyle = DataGridViewCellStyle6
        Me.dgcPadron_alicuota_contribuciones.HeaderText = "% CONTRIB."
        Me.dgcPadron_alicuota_contribuciones.Name = "dgcPadron_alicuota_contribuciones"
        Me.dgcPadron_alicuota_contribuciones.ReadOnly = True
        Me.dgcPadron_alicuota_contribuciones.Width = 70
        '
        'dgExportado
        '
        Me.dgExportado.AllowUserToAddRows = False
        Me.dgExportado.AllowUserToDeleteRows = False
        Me.dgExportado.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgExportado.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgExportado.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dgcExportado_legajo, Me.dgcExportado_cuil, Me.dgcExportado_nombre, Me.dgcExportado_actividad_empleado, Me.dgcExportado_masa_salarial_total, Me.dgcExportado_masa_salarial_remunerativa, Me.dgcExportado_masa_salarial_no_remunerativa, Me.dgcExportado_alicuota_aportes, Me.dgcExportado_alicuota_contribuciones})
        Me.dgExportado.Location = New System.Drawing.Point(3, 3)
        Me.dgExportado.Name = "dgExportado"
        Me.dgExportado.ReadOnly = True
        Me.dgExportado.Size = New System.Drawing.Size(950, 404)
        '
        'dgcExportado_legajo
        '
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.dgcExportado_legajo.DataPropertyName = "LEGAJO"
        Me.dgcExportado_legajo.DefaultCellStyle = DataGridViewCellStyle7
        Me.dgcExportado_legajo.HeaderText = "LEGAJO"
        Me.dgcExportado_legajo.Name = "dgcExportado_legajo"
        Me.dgcExportado_legajo.ReadOnly = True
        Me.dgcExportado_legajo.Width = 70
        '
        'dgcExportado_cuil
        '
        Me.dgcExportado_cuil.DataPropertyName = "CUIL"
        Me.dgcExportado_cuil.HeaderText = "CUIL"
        Me.dgcExportado_cuil.Name = "dgcExportado_cuil"
        Me.dgcExportado_cuil.ReadOnly = True
        '
        'dgcExportado_nombre
        '
        Me.dgcExportado_nombre.DataPropertyName = "NOMBRE"
        Me.dgcExportado_nombre.HeaderText = "NOMBRE"
        Me.dgcExportado_nombre.Name = "dgcExportado_nombre"
        Me.dgcExportado_nombre.ReadOnly = True
        Me.dgcExportado_nombre.Width = 220
        '
        'dgcExportado_actividad_empleado
        '
        Me.dgcExportado_actividad_empleado.DataPropertyName = "ACTIVIDAD_EMPLEADO"
        Me.dgcExportado_actividad_empleado.HeaderText = "ACTIVIDAD"
        Me.dgcExportado_actividad_empleado.Name = "dgcExportado_actividad_empleado"
        Me.dgcExportado_actividad_empleado.ReadOnly = True
        Me.dgcExportado_actividad_empleado.Width = 200
        '
        'dgcExportado_masa_salarial_total
        '
        DataGridViewCellStyle8.Format = "#,###,##0.00"
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.dgcExportado_masa_salarial_total.DataPropertyName = "MASA_SALARIAL_TOTAL"
        Me.dgcExportado_masa_salarial_total.DefaultCellStyle = DataGridViewCellStyle8
        Me.dgcExportado_masa_salarial_total.HeaderText = "MASA SALARIAL TOTAL"
        Me.dgcExportado_masa_salarial_total.Name = "dgcExportado_masa_salarial_total"
        Me.dgcExportado_masa_salarial_total.ReadOnly = True
        Me.dgcExportado_masa_salarial_total.Width = 110
        '
        'dgcExportado_masa_salarial_remunerativa
        '
        DataGridViewCellStyle9.Format = "#,###,##0.00"
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.dgcExportado_masa_salarial_remunerativa.DataPropertyName = "MASA_SALARIAL_REMUNERATIVA"
        Me.dgcExportado_masa_salarial_remunerativa.DefaultCellStyle = DataGridViewCellStyle9
        Me.dgcExportado_masa_salarial_remunerativa.HeaderText = "MASA REMUNERATIVA"
        Me.dgcExportado_masa_salarial_remunerativa.Name = "dgcExportado_masa_salarial_remunerativa"
        Me.dgcExportado_masa_salarial_remunerativa.ReadOnly = True
        Me.dgcExportado_masa_salarial_remunerativa.Width = 110
        '
        'dgcExportado_masa_salarial_no_remunerativa
        '
        DataGridViewCellStyle10.Format = "#,###,##0.00"
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.dgcExportado_masa_salarial_no_remunerativa.DataPropertyName = "MASA_SALARIAL_NO_REMUNERATIVA"
        Me.dgcExportado_masa_salarial_no_remunerativa.DefaultCellStyle = DataGridViewCellStyle10
        Me.dgcExportado_masa_salarial_no_remunerativa.HeaderText = "MASA NO REMUNERATIVA"
        Me.dgcExportado_masa_salarial_no_remunerativa.Name = "dgcExportado_masa_salarial_no_remunerativa"
        Me.dgcExportado_masa_salarial_no_remunerativa.ReadOnly = True
        Me.dgcExportado_masa_salarial_no_remunerativa.Width = 110
        '
        'dgcExportado_alicuota_aportes
        '
        DataGridViewCellStyle11.Format = "0.00"
        Me.dgcExportado_alicuota_aportes.DataPropertyName = "ALICUOTA_APORTES"
        Me.dgcExportado_alicuota_aportes.DefaultCellStyle = DataGridViewCellStyle11
        Me.dgcExportado_alicuota_aportes.HeaderText = "% APORTES"
        Me.dgcExportado_alicuota_aportes.Name = "dgcExportado_alicuota_aportes"
        Me.dgcExportado_alicuota_aportes.ReadOnly = True
        Me.dgcExportado_alicuota_aportes.Width = 70
        '
        'dgcExportado_alicuota_contribuciones
        '
        DataGridViewCellStyle12.Format = "0.00"
        Me.dgcExportado_alicuota_contribuciones.DataPropertyName = "ALICUOTA_CONTRIBUCIONES"
        Me.dgcExportado_alicuota_contribuciones.DefaultCellStyle = DataGridViewCellStyle12
        Me.dgcExportado_alicuota_contribuciones.HeaderText = "% CONTRIB."
        Me.dgcExportado_alicuota_contribuciones.Name = "dgcExportado_alicuota_contribuciones"
        Me.dgcExportado_alicuota_contribuciones.ReadOnly = True
        Me.dgcExportado_alicuota_contribuciones.Width = 70
        '
        'dgErrores
        '
        Me.dgErrores.AllowUserToAddRows = False
        Me.dgErrores.AllowUserToDeleteRows = False
        Me.dgErrores.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgErrores.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgErrores.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dgcErrores_legajo, Me.dgcErrores_cuil, Me.dgcErrores_nombre, Me.dgcErrores_descripcion_error, Me.dgcErrores_actividad_empleado, Me.dgcErrores_masa_salarial_total, Me.dgcErrores_masa_salarial_remunerativa, Me.dgcErrores_masa_salarial_no_remunerativa, Me.dgcErrores_alicuota_aportes, Me.dgcErrores_alicuota_contribuciones})
        Me.dgErrores.Location = New System.Drawing.Point(3, 3)
        Me.dgErrores.Name = "dgErrores"
        Me.dgErrores.ReadOnly = True
        Me.dgErrores.Size = New System.Drawing.Size(950, 404)
        '
        'dgcErrores_legajo
        '
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.dgcErrores_legajo.DataPropertyName = "LEGAJO"
        Me.dgcErrores_legajo.DefaultCellStyle = DataGridViewCellStyle13
        Me.dgcErrores_legajo.HeaderText = "LEGAJO"
        Me.dgcErrores_legajo.Name = "dgcErrores_legajo"
        Me.dgcErrores_legajo.ReadOnly = True
        Me.dgcErrores_legajo.Width = 70
        '
        'dgcErrores_cuil
        '
        Me.dgcErrores_cuil.DataPropertyName = "CUIL"
        Me.dgcErrores_cuil.HeaderText = "CUIL"
        Me.dgcErrores_cuil.Name = "dgcErrores_cuil"
        Me.dgcErrores_cuil.ReadOnly = True
        '
        'dgcErrores_nombre
        '
        Me.dgcErrores_nombre.DataPropertyName = "NOMBRE"
        Me.dgcErrores_nombre.HeaderText = "NOMBRE"
        Me.dgcErrores_nombre.Name = "dgcErrores_nombre"
        Me.dgcErrores_nombre.ReadOnly = True
        Me.dgcErrores_nombre.Width = 220
        '
        'dgcErrores_descripcion_error
        '
        Me.dgcErrores_descripcion_error.DataPropertyName = "DESCRIPCION_ERROR"
        Me.dgcErrores_descripcion_error.HeaderText = "DESCRIPCION ERROR"
        Me.dgcErrores_descripcion_error.Name = "dgcErrores_descripcion_error"
        Me.dgcErrores_descripcion_error.ReadOnly = True
        Me.dgcErrores_descripcion_error.Width = 300
        '
        'dgcErrores_actividad_empleado
        '
        Me.dgcErrores_actividad_empleado.DataPropertyName = "ACTIVIDAD_EMPLEADO"
        Me.dgcErrores_actividad_empleado.HeaderText = "ACTIVIDAD"
        Me.dgcErrores_actividad_empleado.Name = "dgcErrores_actividad_empleado"
        Me.dgcErrores_actividad_empleado.ReadOnly = True
        Me.dgcErrores_actividad_empleado.Width = 200
        '
        'dgcErrores_masa_salarial_total
        '
        DataGridViewCellStyle14.Format = "#,###,##0.00"
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.dgcErrores_masa_salarial_total.DataPropertyName = "MASA_SALARIAL_TOTAL"
        Me.dgcErrores_masa_salarial_total.DefaultCellStyle = DataGridViewCellStyle14
        Me.dgcErrores_masa_salarial_total.HeaderText = "MASA SALARIAL TOTAL"
        Me.dgcErrores_masa_salarial_total.Name = "dgcErrores_masa_salarial_total"
        Me.dgcErrores_masa_salarial_total.ReadOnly = True
        Me.dgcErrores_masa_salarial_total.Width = 110
        '
        'dgcErrores_masa_salarial_remunerativa
        '
        DataGridViewCellStyle15.Format = "#,###,##0.00"
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.dgcErrores_masa_salarial_remunerativa.DataPropertyName = "MASA_SALARIAL_REMUNERATIVA"
        Me.dgcErrores_masa_salarial_remunerativa.DefaultCellStyle = DataGridViewCellStyle15
        Me.dgcErrores_masa_salarial_remunerativa.HeaderText = "MASA REMUNERATIVA"
        Me.dgcErrores_masa_salarial_remunerativa.Name = "dgcErrores_masa_salarial_remunerativa"
        Me.dgcErrores_masa_salarial_remunerativa.ReadOnly = True
        Me.dgcErrores_masa_salarial_remunerativa.Width = 110
        '
        'dgcErrores_masa_salarial_no_remunerativa
        '
        DataGridViewCellStyle16.Format = "#,###,##0.00"
        DataGridViewCellStyle16.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.dgcErrores_masa_salarial_no_remunerativa.DataPropertyName = "MASA_SALARIAL_NO_REMUNERATIVA"
        Me.dgcErrores_masa_salarial_no_remunerativa.DefaultCellStyle = DataGridViewCellStyle16
        Me.dgcErrores_masa_salarial_no_remunerativa.HeaderText = "MASA NO REMUNERATIVA"
        Me.dgcErrores_masa_salarial_no_remunerativa.Name = "dgcErrores_masa_salarial_no_remunerativa"
        Me.dgcErrores_masa_salarial_no_remunerativa.ReadOnly = True
        Me.dgcErrores_masa_salarial_no_remunerativa.Width = 110
        '
        'dgcErrores_alicuota_aportes
        '
        DataGridViewCellStyle17.Format = "0.00"
        Me.dgcErrores_alicuota_aportes.DataPropertyName = "ALICUOTA_APORTES"
        Me.dgcErrores_alicuota_aportes.DefaultCellStyle = DataGridViewCellStyle17
        Me.dgcErrores_alicuota_aportes.HeaderText = "% APORTES"
        Me.dgcErrores_alicuota_aportes.Name = "dgcErrores_alicuota_aportes"
        Me.dgcErrores_alicuota_aportes.ReadOnly = True
        Me.dgcErrores_alicuota_aportes.Width = 70
        '
        'dgcErrores_alicuota_contribuciones
        '
        DataGridViewCellStyle18.Format = "0.00"
        Me.dgcErrores_alicuota_contribuciones.DataPropertyName = "ALICUOTA_CONTRIBUCIONES"
        Me.dgcErrores_alicuota_contribuciones.DefaultCellStyle = DataGridViewCellStyle18
        Me.dgcErrores_alicuota_contribuciones.HeaderText = "% CONTRIB."
        Me.dgcErrores_alicuota_contribuciones.Name = "dgcErrores_alicuota_contribuciones"
        Me.dgcErrores_alicuota_contribuciones.ReadOnly = True
        Me.dgcErrores_alicuota_contribuciones.Width = 70
        '
        'SaveDlg
        '
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1, Me.ToolStripProgressBar, Me.MailToolStripStatusLabel})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 540)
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
        'ToolStripProgressBar
        '
        Me.ToolStripProgressBar.Name = "ToolStripProgressBar"
        Me.ToolStripProgressBar.Size = New System.Drawing.Size(300, 16)
        '
        'MailToolStripStatusLabel
        '
        Me.MailToolStripStatusLabel.Name = "MailToolStripStatusLabel"
        Me.MailToolStripStatusLabel.Size = New System.Drawing.Size(0, 17)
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
        'frmListadosDeclaracionesJuradasRegimenInformacion27260
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmdSalir
        Me.ClientSize = New System.Drawing.Size(984, 562)
        Me.Controls.Add(Me.cmdSalir)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.tc)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Name = "frmListadosDeclaracionesJuradasRegimenInformacion27260"
        Me.Text = "Régimen de información Ley 27.260"
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.tc.ResumeLayout(False)
        Me.tc.PerformLayout()
        Me.TabPagePadron.ResumeLayout(False)
        Me.TabPagePadron.PerformLayout()
        Me.TabPageExportado.ResumeLayout(False)
        Me.TabPageExportado.PerformLayout()
        Me.TabPageErrores.ResumeLayout(False)
        Me.TabPageErrores.PerformLayout()
        CType(Me.dgPadron, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgExportado, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgErrores, System.ComponentModel.ISupportInitialize).EndInit()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents ProcesarToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ExportarToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MailToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents SalirToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtPeriodo As System.Windows.Forms.Label
    Friend WithEvents tc As System.Windows.Forms.TabControl
    Friend WithEvents TabPagePadron As System.Windows.Forms.TabPage
    Friend WithEvents TabPageExportado As System.Windows.Forms.TabPage
    Friend WithEvents TabPageErrores As System.Windows.Forms.TabPage
    Friend WithEvents dgPadron As System.Windows.Forms.DataGridView
    Friend WithEvents dgcPadron_legajo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcPadron_cuil As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcPadron_nombre As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcPadron_actividad_empleado As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcPadron_masa_salarial_total As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcPadron_masa_salarial_remunerativa As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcPadron_masa_salarial_no_remunerativa As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcPadron_alicuota_aportes As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcPadron_alicuota_contribuciones As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgExportado As System.Windows.Forms.DataGridView
    Friend WithEvents dgcExportado_legajo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcExportado_cuil As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcExportado_nombre As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcExportado_actividad_empleado As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcExportado_masa_salarial_total As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcExportado_masa_salarial_remunerativa As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcExportado_masa_salarial_no_remunerativa As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcExportado_alicuota_aportes As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcExportado_alicuota_contribuciones As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgErrores As System.Windows.Forms.DataGridView
    Friend WithEvents dgcErrores_legajo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcErrores_cuil As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcErrores_nombre As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcErrores_descripcion_error As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcErrores_actividad_empleado As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcErrores_masa_salarial_total As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcErrores_masa_salarial_remunerativa As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcErrores_masa_salarial_no_remunerativa As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcErrores_alicuota_aportes As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcErrores_alicuota_contribuciones As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents SaveDlg As System.Windows.Forms.SaveFileDialog
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripProgressBar As System.Windows.Forms.ToolStripProgressBar
    Friend WithEvents MailToolStripStatusLabel As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents cmdSalir As System.Windows.Forms.Button
End Class
