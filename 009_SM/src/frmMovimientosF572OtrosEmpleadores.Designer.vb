<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMovimientosF572OtrosEmpleadores
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtLegajo = New System.Windows.Forms.Label()
        Me.dg = New System.Windows.Forms.DataGridView()
        Me.dgcPeriodo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcCuit = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcNombre = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcDomicilio = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcFecha = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcBruto1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcBruto2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcRetencion_ga = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgcComentarios = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cmdAgregar = New System.Windows.Forms.Button()
        Me.cmdModificar = New System.Windows.Forms.Button()
        Me.cmdBorrar = New System.Windows.Forms.Button()
        Me.cmdSalir = New System.Windows.Forms.Button()
        CType(Me.dg, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(12, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(45, 13)
        Me.Label1.TabIndex = 10
        Me.Label1.AutoSize = True
        Me.Label1.Text = "LEGAJO"
        '
        'txtLegajo
        '
        Me.txtLegajo.Location = New System.Drawing.Point(70, 15)
        Me.txtLegajo.Name = "txtLegajo"
        Me.txtLegajo.Size = New System.Drawing.Size(500, 13)
        Me.txtLegajo.TabIndex = 11
        Me.txtLegajo.AutoSize = True
        Me.txtLegajo.Text = ""
        '
        'dg
        '
        Me.dg.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dgcPeriodo, Me.dgcCuit, Me.dgcNombre, Me.dgcDomicilio, Me.dgcFecha, Me.dgcBruto1, Me.dgcBruto2, Me.dgcRetencion_ga, Me.dgcComentarios})
        Me.dg.Location = New System.Drawing.Point(12, 38)
        Me.dg.Name = "dg"
        Me.dg.Size = New System.Drawing.Size(860, 420)
        Me.dg.TabIndex = 0
        Me.dg.AllowUserToAddRows = False
        Me.dg.AllowUserToDeleteRows = False
        Me.dg.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dg.MultiSelect = False
        Me.dg.ReadOnly = True
        Me.dg.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dg.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        '
        'dgcPeriodo
        '
        Me.dgcPeriodo.Name = "dgcPeriodo"
        Me.dgcPeriodo.DataPropertyName = "PERIODO"
        Me.dgcPeriodo.ReadOnly = True
        Me.dgcPeriodo.Width = 70
        Me.dgcPeriodo.HeaderText = "PERIODO"
        '
        'dgcCuit
        '
        Me.dgcCuit.Name = "dgcCuit"
        Me.dgcCuit.DataPropertyName = "CUIT"
        Me.dgcCuit.ReadOnly = True
        Me.dgcCuit.Width = 90
        Me.dgcCuit.HeaderText = "CUIT"
        '
        'dgcNombre
        '
        Me.dgcNombre.Name = "dgcNombre"
        Me.dgcNombre.DataPropertyName = "NOMBRE"
        Me.dgcNombre.ReadOnly = True
        Me.dgcNombre.Width = 200
        Me.dgcNombre.HeaderText = "NOMBRE"
        '
        'dgcDomicilio
        '
        Me.dgcDomicilio.Name = "dgcDomicilio"
        Me.dgcDomicilio.DataPropertyName = "DOMICILIO"
        Me.dgcDomicilio.ReadOnly = True
        Me.dgcDomicilio.Width = 150
        Me.dgcDomicilio.HeaderText = "DOMICILIO"
        '
        'dgcFecha
        '
        Me.dgcFecha.Name = "dgcFecha"
        Me.dgcFecha.DataPropertyName = "FECHA"
        Me.dgcFecha.ReadOnly = True
        Me.dgcFecha.Width = 80
        Me.dgcFecha.DefaultCellStyle.Format = "dd/MM/yyyy"
        Me.dgcFecha.HeaderText = "FECHA"
        '
        'dgcBruto1
        '
        Me.dgcBruto1.Name = "dgcBruto1"
        Me.dgcBruto1.DataPropertyName = "BRUTO1"
        Me.dgcBruto1.ReadOnly = True
        Me.dgcBruto1.Width = 90
        Me.dgcBruto1.DefaultCellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.dgcBruto1.DefaultCellStyle.Format = "#,##0.00"
        Me.dgcBruto1.HeaderText = "BRUTO"
        '
        'dgcBruto2
        '
        Me.dgcBruto2.Name = "dgcBruto2"
        Me.dgcBruto2.DataPropertyName = "BRUTO2"
        Me.dgcBruto2.ReadOnly = True
        Me.dgcBruto2.Width = 90
        Me.dgcBruto2.DefaultCellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.dgcBruto2.DefaultCellStyle.Format = "#,##0.00"
        Me.dgcBruto2.HeaderText = "BRUTO PRORR."
        '
        'dgcRetencion_ga
        '
        Me.dgcRetencion_ga.Name = "dgcRetencion_ga"
        Me.dgcRetencion_ga.DataPropertyName = "RETENCION_GA"
        Me.dgcRetencion_ga.ReadOnly = True
        Me.dgcRetencion_ga.Width = 90
        Me.dgcRetencion_ga.DefaultCellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.dgcRetencion_ga.DefaultCellStyle.Format = "#,##0.00"
        Me.dgcRetencion_ga.HeaderText = "RET. GANANCIAS"
        '
        'dgcComentarios
        '
        Me.dgcComentarios.Name = "dgcComentarios"
        Me.dgcComentarios.DataPropertyName = "COMENTARIOS"
        Me.dgcComentarios.ReadOnly = True
        Me.dgcComentarios.Width = 200
        Me.dgcComentarios.HeaderText = "COMENTARIOS"
        '
        'cmdAgregar
        '
        Me.cmdAgregar.Location = New System.Drawing.Point(878, 38)
        Me.cmdAgregar.Name = "cmdAgregar"
        Me.cmdAgregar.Size = New System.Drawing.Size(99, 28)
        Me.cmdAgregar.TabIndex = 1
        Me.cmdAgregar.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdAgregar.Text = "&Agregar"
        Me.cmdAgregar.UseVisualStyleBackColor = True
        '
        'cmdModificar
        '
        Me.cmdModificar.Location = New System.Drawing.Point(878, 72)
        Me.cmdModificar.Name = "cmdModificar"
        Me.cmdModificar.Size = New System.Drawing.Size(99, 28)
        Me.cmdModificar.TabIndex = 2
        Me.cmdModificar.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdModificar.Text = "&Modificar"
        Me.cmdModificar.UseVisualStyleBackColor = True
        '
        'cmdBorrar
        '
        Me.cmdBorrar.Location = New System.Drawing.Point(878, 106)
        Me.cmdBorrar.Name = "cmdBorrar"
        Me.cmdBorrar.Size = New System.Drawing.Size(99, 28)
        Me.cmdBorrar.TabIndex = 3
        Me.cmdBorrar.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdBorrar.Text = "&Borrar"
        Me.cmdBorrar.UseVisualStyleBackColor = True
        '
        'cmdSalir
        '
        Me.cmdSalir.Location = New System.Drawing.Point(878, 430)
        Me.cmdSalir.Name = "cmdSalir"
        Me.cmdSalir.Size = New System.Drawing.Size(99, 28)
        Me.cmdSalir.TabIndex = 4
        Me.cmdSalir.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdSalir.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdSalir.Text = "&Salir"
        Me.cmdSalir.UseVisualStyleBackColor = True
        '
        'frmMovimientosF572OtrosEmpleadores
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(989, 470)
        Me.Controls.Add(Me.cmdSalir)
        Me.Controls.Add(Me.cmdBorrar)
        Me.Controls.Add(Me.cmdModificar)
        Me.Controls.Add(Me.cmdAgregar)
        Me.Controls.Add(Me.dg)
        Me.Controls.Add(Me.txtLegajo)
        Me.Controls.Add(Me.Label1)
        Me.CancelButton = Me.cmdSalir
        Me.MinimizeBox = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Name = "frmMovimientosF572OtrosEmpleadores"
        Me.Text = "F.572 - Otros empleadores"
        CType(Me.dg, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtLegajo As System.Windows.Forms.Label
    Friend WithEvents dg As System.Windows.Forms.DataGridView
    Friend WithEvents dgcPeriodo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcCuit As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcNombre As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcDomicilio As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcFecha As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcBruto1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcBruto2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcRetencion_ga As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgcComentarios As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cmdAgregar As System.Windows.Forms.Button
    Friend WithEvents cmdModificar As System.Windows.Forms.Button
    Friend WithEvents cmdBorrar As System.Windows.Forms.Button
    Friend WithEvents cmdSalir As System.Windows.Forms.Button
End Class
