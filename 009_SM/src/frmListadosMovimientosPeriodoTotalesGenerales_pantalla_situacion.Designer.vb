<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmListadosMovimientosPeriodoTotalesGenerales_pantalla_situacion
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
        Me.lv = New System.Windows.Forms.ListView()
        Me.lvc = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.lvcCodigo = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.lvcDescripcion = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.dg = New System.Windows.Forms.DataGridView()
        Me.dgcOrden = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcCodigo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcDescripcion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcCantidad = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcRemunerativo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcSac = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcNoremunerativo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcAsignacionfamiliar = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcRetencion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcContribucion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcProvisionsac = New System.Windows.Forms.DataGridViewTextBoxColumn()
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
        Me.txtTotal_contribucion = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtTotal_provisionsac = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtTotal_neto = New System.Windows.Forms.Label()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.RegistrosToolStripStatusLabel = New System.Windows.Forms.ToolStripStatusLabel()
        Me.cmdSalir = New System.Windows.Forms.Button()
        CType(Me.dg, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.lv.Size = New System.Drawing.Size(973, 94)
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
        Me.dg.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dg.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dg.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dgcOrden, Me.dgcCodigo, Me.dgcDescripcion, Me.dgcCantidad, Me.dgcRemunerativo, Me.dgcSac, Me.dgcNoremunerativo, Me.dgcAsignacionfamiliar, Me.dgcRetencion, Me.dgcContribucion, Me.dgcProvisionsac})
        Me.dg.Location = New System.Drawing.Point(6, 112)
        Me.dg.Name = "dg"
        Me.dg.ReadOnly = True
        Me.dg.Size = New System.Drawing.Size(973, 338)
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
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.dgcCodigo.DataPropertyName = "CODIGO"
        Me.dgcCodigo.DefaultCellStyle = DataGridViewCellStyle1
        Me.dgcCodigo.HeaderText = "CODIGO"
        Me.dgcCodigo.Name = "dgcCodigo"
        Me.dgcCodigo.ReadOnly = True
        Me.dgcCodigo.Width = 65
        '
        'dgcDescripcion
        '
        Me.dgcDescripcion.DataPropertyName = "DESCRIPCION"
        Me.dgcDescripcion.HeaderText = "DESCRIPCION"
        Me.dgcDescripcion.Name = "dgcDescripcion"
        Me.dgcDescripcion.ReadOnly = True
        Me.dgcDescripcion.Width = 200
        '
        'dgcCantidad
        '
        DataGridViewCellStyle2.Format = "#,###,##0.00##"
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.dgcCantidad.DataPropertyName = "CANTIDAD"
        Me.dgcCantidad.DefaultCellStyle = DataGridViewCellStyle2
        Me.dgcCantidad.HeaderText = "CANTIDAD"
        Me.dgcCantidad.Name = "dgcCantidad"
        Me.dgcCantidad.ReadOnly = True
        Me.dgcCantidad.Width = 80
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
        'dgcContribucion
        '
        DataGridViewCellStyle8.Format = "#,###,##0.00"
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.dgcContribucion.DataPropertyName = "CONTRIBUCION"
        Me.dgcContribucion.DefaultCellStyle = DataGridViewCellStyle8
        Me.dgcContribucion.HeaderText = "CONTRIB."
        Me.dgcContribucion.Name = "dgcContribucion"
        Me.dgcContribucion.ReadOnly = True
        Me.dgcContribucion.Width = 80
        '
        'dgcProvisionsac
        '
        DataGridViewCellStyle9.Format = "#,###,##0.00"
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.dgcProvisionsac.DataPropertyName = "PROVISION_SAC"
        Me.dgcProvisionsac.DefaultCellStyle = DataGridViewCellStyle9
        Me.dgcProvisionsac.HeaderText = "PROVISION SAC"
        Me.dgcProvisionsac.Name = "dgcProvisionsac"
        Me.dgcProvisionsac.ReadOnly = True
        Me.dgcProvisionsac.Width = 90
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label1.BackColor = System.Drawing.Color.White
        Me.Label1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label1.ForeColor = System.Drawing.Color.Navy
        Me.Label1.Location = New System.Drawing.Point(6, 456)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(105, 42)
        Me.Label1.Text = "REMUNERATIVO"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtTotal_remunerativo
        '
        Me.txtTotal_remunerativo.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtTotal_remunerativo.BackColor = System.Drawing.SystemColors.MenuHighlight
        Me.txtTotal_remunerativo.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtTotal_remunerativo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotal_remunerativo.ForeColor = System.Drawing.Color.White
        Me.txtTotal_remunerativo.Location = New System.Drawing.Point(6, 472)
        Me.txtTotal_remunerativo.Name = "txtTotal_remunerativo"
        Me.txtTotal_remunerativo.Size = New System.Drawing.Size(105, 26)
        Me.txtTotal_remunerativo.Text = "0.00"
        Me.txtTotal_remunerativo.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label2
        '
        Me.Label2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label2.BackColor = System.Drawing.Color.White
        Me.Label2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label2.ForeColor = System.Drawing.Color.Navy
        Me.Label2.Location = New System.Drawing.Point(113, 456)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(105, 42)
        Me.Label2.Text = "SAC"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtTotal_sac
        '
        Me.txtTotal_sac.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtTotal_sac.BackColor = System.Drawing.SystemColors.MenuHighlight
        Me.txtTotal_sac.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtTotal_sac.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotal_sac.ForeColor = System.Drawing.Color.White
        Me.txtTotal_sac.Location = New System.Drawing.Point(113, 472)
        Me.txtTotal_sac.Name = "txtTotal_sac"
        Me.txtTotal_sac.Size = New System.Drawing.Size(105, 26)
        Me.txtTotal_sac.Text = "0.00"
        Me.txtTotal_sac.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label3
        '
        Me.Label3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label3.BackColor = System.Drawing.Color.White
        Me.Label3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label3.ForeColor = System.Drawing.Color.Navy
        Me.Label3.Location = New System.Drawing.Point(220, 456)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(105, 42)
        Me.Label3.Text = "NO REMUNERATIVO"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtTotal_noremunerativo
        '
        Me.txtTotal_noremunerativo.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtTotal_noremunerativo.BackColor = System.Drawing.SystemColors.MenuHighlight
        Me.txtTotal_noremunerativo.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtTotal_noremunerativo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotal_noremunerativo.ForeColor = System.Drawing.Color.White
        Me.txtTotal_noremunerativo.Location = New System.Drawing.Point(220, 472)
        Me.txtTotal_noremunerativo.Name = "txtTotal_noremunerativo"
        Me.txtTotal_noremunerativo.Size = New System.Drawing.Size(105, 26)
        Me.txtTotal_noremunerativo.Text = "0.00"
        Me.txtTotal_noremunerativo.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label4
        '
        Me.Label4.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label4.BackColor = System.Drawing.Color.White
        Me.Label4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label4.ForeColor = System.Drawing.Color.Navy
        Me.Label4.Location = New System.Drawing.Point(327, 456)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(105, 42)
        Me.Label4.Text = "ASIG. FAMILIAR"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtTotal_asignacionfamiliar
        '
        Me.txtTotal_asignacionfamiliar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtTotal_asignacionfamiliar.BackColor = System.Drawing.SystemColors.MenuHighlight
        Me.txtTotal_asignacionfamiliar.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtTotal_asignacionfamiliar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotal_asignacionfamiliar.ForeColor = System.Drawing.Color.White
        Me.txtTotal_asignacionfamiliar.Location = New System.Drawing.Point(327, 472)
        Me.txtTotal_asignacionfamiliar.Name = "txtTotal_asignacionfamiliar"
        Me.txtTotal_asignacionfamiliar.Size = New System.Drawing.Size(105, 26)
        Me.txtTotal_asignacionfamiliar.Text = "0.00"
        Me.txtTotal_asignacionfamiliar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label5
        '
        Me.Label5.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label5.BackColor = System.Drawing.Color.White
        Me.Label5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label5.ForeColor = System.Drawing.Color.Navy
        Me.Label5.Location = New System.Drawing.Point(434, 456)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(105, 42)
        Me.Label5.Text = "RETENCION"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtTotal_retencion
        '
        Me.txtTotal_retencion.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtTotal_retencion.BackColor = System.Drawing.SystemColors.MenuHighlight
        Me.txtTotal_retencion.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtTotal_retencion.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotal_retencion.ForeColor = System.Drawing.Color.White
        Me.txtTotal_retencion.Location = New System.Drawing.Point(434, 472)
        Me.txtTotal_retencion.Name = "txtTotal_retencion"
        Me.txtTotal_retencion.Size = New System.Drawing.Size(105, 26)
        Me.txtTotal_retencion.Text = "0.00"
        Me.txtTotal_retencion.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label6
        '
        Me.Label6.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label6.BackColor = System.Drawing.Color.White
        Me.Label6.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label6.ForeColor = System.Drawing.Color.Navy
        Me.Label6.Location = New System.Drawing.Point(541, 456)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(105, 42)
        Me.Label6.Text = "CONTRIBUCION"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtTotal_contribucion
        '
        Me.txtTotal_contribucion.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtTotal_contribucion.BackColor = System.Drawing.SystemColors.MenuHighlight
        Me.txtTotal_contribucion.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtTotal_contribucion.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotal_contribucion.ForeColor = System.Drawing.Color.White
        Me.txtTotal_contribucion.Location = New System.Drawing.Point(541, 472)
        Me.txtTotal_contribucion.Name = "txtTotal_contribucion"
        Me.txtTotal_contribucion.Size = New System.Drawing.Size(105, 26)
        Me.txtTotal_contribucion.Text = "0.00"
        Me.txtTotal_contribucion.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label7
        '
        Me.Label7.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label7.BackColor = System.Drawing.Color.White
        Me.Label7.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label7.ForeColor = System.Drawing.Color.Navy
        Me.Label7.Location = New System.Drawing.Point(648, 456)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(105, 42)
        Me.Label7.Text = "PROVISION SAC"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtTotal_provisionsac
        '
        Me.txtTotal_provisionsac.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtTotal_provisionsac.BackColor = System.Drawing.SystemColors.MenuHighlight
        Me.txtTotal_provisionsac.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtTotal_provisionsac.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotal_provisionsac.ForeColor = System.Drawing.Color.White
        Me.txtTotal_provisionsac.Location = New System.Drawing.Point(648, 472)
        Me.txtTotal_provisionsac.Name = "txtTotal_provisionsac"
        Me.txtTotal_provisionsac.Size = New System.Drawing.Size(105, 26)
        Me.txtTotal_provisionsac.Text = "0.00"
        Me.txtTotal_provisionsac.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label8
        '
        Me.Label8.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label8.BackColor = System.Drawing.Color.White
        Me.Label8.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label8.ForeColor = System.Drawing.Color.Navy
        Me.Label8.Location = New System.Drawing.Point(755, 456)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(105, 42)
        Me.Label8.Text = "NETO"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtTotal_neto
        '
        Me.txtTotal_neto.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtTotal_neto.BackColor = System.Drawing.SystemColors.MenuHighlight
        Me.txtTotal_neto.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtTotal_neto.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotal_neto.ForeColor = System.Drawing.Color.White
        Me.txtTotal_neto.Location = New System.Drawing.Point(755, 472)
        Me.txtTotal_neto.Name = "txtTotal_neto"
        Me.txtTotal_neto.Size = New System.Drawing.Size(105, 26)
        Me.txtTotal_neto.Text = "0.00"
        Me.txtTotal_neto.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1, Me.RegistrosToolStripStatusLabel})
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
        'frmListadosMovimientosPeriodoTotalesGenerales_pantalla_situacion
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmdSalir
        Me.ClientSize = New System.Drawing.Size(984, 562)
        Me.Controls.Add(Me.cmdSalir)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.txtTotal_neto)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.txtTotal_provisionsac)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.txtTotal_contribucion)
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
        Me.Name = "frmListadosMovimientosPeriodoTotalesGenerales_pantalla_situacion"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Totales generales por períodos agrupado por Situación de Revista"
        CType(Me.dg, System.ComponentModel.ISupportInitialize).EndInit()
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
    Friend WithEvents dgcOrden As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcCodigo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcDescripcion As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcCantidad As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcRemunerativo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcSac As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcNoremunerativo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcAsignacionfamiliar As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcRetencion As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcContribucion As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcProvisionsac As System.Windows.Forms.DataGridViewTextBoxColumn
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
    Friend WithEvents txtTotal_contribucion As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtTotal_provisionsac As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtTotal_neto As System.Windows.Forms.Label
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents RegistrosToolStripStatusLabel As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents cmdSalir As System.Windows.Forms.Button
End Class
